Imports System.IO
Imports Xunit

Public Class RenbeNiaTests

    Private ReadOnly Fichier As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName, "test.ini")

    Private Function Ouvre(Optional ByVal Texte As String = Nothing) As RenbeNia.RenbeNia
        If Texte IsNot Nothing Then File.WriteAllText(Fichier, Texte)
        Ouvre = New RenbeNia.RenbeNia
        Ouvre.AffecteFicIni(Fichier)
        Ouvre.Lecture_Fichier_INI()
    End Function

    ' The file's lines, blank ones left out.
    Private Function Lignes() As String()
        Lignes = File.ReadAllLines(Fichier).Where(Function(l) l <> "").ToArray()
    End Function

    <Fact>
    Public Sub Open_CreatesAMissingFileWithItsHeader()
        Ouvre()
        Assert.Equal({"Initialisation file, please do not edit", "---------------------------------------------------"}, Lignes())
    End Sub

    <Fact>
    Public Sub Integers_ReturnTheDefaultOnceThenTheStoredValue()
        Dim Ini As RenbeNia.RenbeNia = Ouvre()
        Assert.Equal(4S, Ini.GetIntegerIniValue("NbTrous", 4))
        Assert.Contains("NbTrous=4", Lignes())
        Ini.PutIntegerIniValue("NbTrous", 12)
        Assert.Contains("NbTrous=12", Lignes())
        Assert.Equal(12S, Ouvre().GetIntegerIniValue("NbTrous", 4))
    End Sub

    <Fact>
    Public Sub Strings_ReturnTheDefaultOnceThenTheStoredValue()
        Dim Ini As RenbeNia.RenbeNia = Ouvre()
        Assert.Equal("mm", Ini.GetStringIniValue("Unite", "mm"))
        Assert.Contains("Unite=mm", Lignes())
        Ini.PutStringIniValue("Unite", "pouce")
        Assert.Contains("Unite=pouce", Lignes())
        Assert.Equal("pouce", Ouvre().GetStringIniValue("Unite", "mm"))
    End Sub

    <Fact>
    Public Sub Colours_ReadAllThreeKeysWritingTheMissingOnes()
        Dim Rouge As Single = 255, Vert As Single = 128, Bleu As Single = 0
        Ouvre("[CONFIG]" & vbCrLf & "Vert=7" & vbCrLf).GetINICouleurRGB("Rouge", "Vert", "Bleu", Rouge, Vert, Bleu)
        Assert.Equal({255.0F, 7.0F, 0.0F}, {Rouge, Vert, Bleu})
        Assert.Equal({"[CONFIG]", "Vert=7", "Rouge=255", "Bleu=0"}, Lignes())

        Ouvre().PutINICouleurRGB("Rouge", "Vert", "Bleu", 10, 20, 30)
        Ouvre().GetINICouleurRGB("Rouge", "Vert", "Bleu", Rouge, Vert, Bleu)
        Assert.Equal({10.0F, 20.0F, 30.0F}, {Rouge, Vert, Bleu})
    End Sub

    <Fact>
    Public Sub CommentLines_AreLeftOut()
        Assert.Equal("b", Ouvre("#Clef=a" & vbCrLf & "[CONFIG]" & vbCrLf & "Clef=b" & vbCrLf).GetStringIniValue("Clef", "c"))
        Assert.Equal("c", Ouvre("[CONFIG]" & vbCrLf & "#Clef=a" & vbCrLf).GetStringIniValue("Clef", "c"))
    End Sub

    <Fact>
    Public Sub ChangedKey_StaysOneLine()
        Ouvre("[CONFIG]" & vbCrLf & "A=1" & vbCrLf & "B=2" & vbCrLf).PutIntegerIniValue("A", 5)
        Assert.Equal({"[CONFIG]", "A=5", "B=2"}, Lignes())
    End Sub

    <Fact>
    Public Sub NewKey_LandsBeforeTheNextSection()
        Ouvre("[CONFIG]" & vbCrLf & "A=1" & vbCrLf & "[AUTRE]" & vbCrLf & "X=9" & vbCrLf).PutStringIniValue("B", "deux")
        Assert.Equal({"[CONFIG]", "A=1", "B=deux", "[AUTRE]", "X=9"}, Lignes())
    End Sub

    <Fact>
    Public Sub KeyInALongerKeyOrALaterSection_IsNotTheKey()
        Dim Ini As RenbeNia.RenbeNia = Ouvre("[CONFIG]" & vbCrLf & "MaxA=9" & vbCrLf & "[AUTRE]" & vbCrLf & "B=8" & vbCrLf)
        Assert.Equal(1S, Ini.GetIntegerIniValue("A", 1))
        Ini.PutStringIniValue("B", "deux")
        Assert.Equal({"[CONFIG]", "MaxA=9", "A=1", "B=deux", "[AUTRE]", "B=8"}, Lignes())
    End Sub

    <Fact>
    Public Sub FileWithoutConfig_GetsTheSection()
        Ouvre("[AUTRE]" & vbCrLf & "X=9" & vbCrLf).PutIntegerIniValue("A", 1)
        Assert.Equal({"[AUTRE]", "X=9", "[CONFIG]", "A=1"}, Lignes())
    End Sub

End Class
