Imports System.Windows.Forms
Imports TrousRapportRtf
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test, so every test starts with an empty Arbre whose
''' counters start at 1.
''' </summary>
Public Class TrousRapportRtfTests

    Private ReadOnly Arbre As New ArbreTrousRapport

    Private Function Noeud(ByVal Clef As String) As TreeNode
        ' Find with True searches every level of the tree. If no node has the key, the (0) throws
        ' IndexOutOfRangeException.
        Noeud = CType(Arbre.Controls("ListeTrous"), TreeView).Nodes.Find(Clef, True)(0)
    End Function

    <Fact>
    Public Sub Tree_HoldsHolesAndTheirTypedChildren()
        Dim Trou1 As String = Arbre.AjouteTrouRoot("Trou 1")
        Dim Trou2 As String = Arbre.AjouteTrouRoot("Trou 2")
        Dim Percage As String = Arbre.AjoutePercage("Perçage", Trou2)
        Dim Diam As String = Arbre.AjoutePercageDiam("Diamètre 8", Percage)

        ' Roots and children count in separate sequences: the child of a child is Child_Hole_2,
        ' not a third child of the root.
        Assert.Equal({"Root_Hole_1", "Root_Hole_2", "Child_Hole_1", "Child_Hole_2"}, {Trou1, Trou2, Percage, Diam})
        Assert.Equal(2, CType(Arbre.Controls("ListeTrous"), TreeView).Nodes.Count)
        ' FullPath joins the node texts with the TreeView's default backslash separator.
        Assert.Equal("Trou 2\Perçage\Diamètre 8", Noeud(Diam).FullPath)
        Assert.Equal({29, 31}, {Noeud(Trou1).ImageIndex, Noeud(Trou1).SelectedImageIndex})
    End Sub

    <Fact>
    Public Sub Report_ShowsRtfOrPlainTextUntilCleared()
        Dim Rapport As RichTextBox = CType(Arbre.Controls("Rapport"), RichTextBox)
        Arbre.FormatRtf = 1
        Arbre.TexteRapport = "{\rtf1\ansi {\b Rapport}\par Trou 1\par}"
        Arbre.RempliTexteRapport()
        ' The RTF is rendered, so only its text remains, with its paragraphs split by vbLf.
        ' TrimEnd drops the final break.
        Assert.Equal("Rapport" & vbLf & "Trou 1", Rapport.Text.TrimEnd())

        Arbre.FormatRtf = 0
        Arbre.TexteRapport = "{\rtf1 plain}"
        Arbre.RempliTexteRapport()
        ' With FormatRtf 0, the RTF source shows unchanged.
        Assert.Equal("{\rtf1 plain}", Rapport.Text)

        Arbre.AjouteTrouRoot("Trou 1")
        Arbre.InitArbreEtRapport()
        Assert.Equal("", Rapport.Text)
        Assert.Equal(0, CType(Arbre.Controls("ListeTrous"), TreeView).Nodes.Count)
    End Sub

    <Fact>
    Public Sub Resize_SplitsTheWidthBetweenTreeAndReport()
        Arbre.Size = New System.Drawing.Size(597, 300)
        Dim Liste As Control = Arbre.Controls("ListeTrous")
        Dim Rapport As Control = Arbre.Controls("Rapport")
        ' At 597 px wide, the tree takes 265 px. The report starts 7 px later, at 272, and is 321
        ' px wide, so it ends at 593.
        Assert.Equal({265, 272, 321}, {Liste.Width, Rapport.Left, Rapport.Width})
        Assert.Equal({300, 300}, {Liste.Height, Rapport.Height})
    End Sub

    <Fact>
    Public Sub InitArbre_RestartsTheCounters()
        Arbre.AjouteTrouChild("Info", Arbre.AjouteTrouRoot("Trou 1"))
        Arbre.InitArbre()
        Dim Trou As String = Arbre.AjouteTrouRoot("Trou 1")
        ' InitArbre alone restarts both counters, so the numbering begins again at Root_Hole_1 and
        ' Child_Hole_1.
        Assert.Equal({"Root_Hole_1", "Child_Hole_1"}, {Trou, Arbre.AjouteTrouChild("Info", Trou)})
    End Sub

    <Fact>
    Public Sub Children_TakeTheirKeysIconAndTheOneTwoSlotsLaterWhenSelected()
        Dim Trou As String = Arbre.AjouteTrouRoot("Trou 1")
        Dim Lamage As TreeNode = Noeud(Arbre.AjouteLamage("Lamage", Trou))
        Dim Vide As TreeNode = Noeud(Arbre.AjouteTrouChild("Info", Trou))
        ' A lamage child gets icon 32 and a plain child gets icon 50. Each is shown with the image
        ' two slots later when selected.
        Assert.Equal({32, 34}, {Lamage.ImageIndex, Lamage.SelectedImageIndex})
        Assert.Equal({50, 52}, {Vide.ImageIndex, Vide.SelectedImageIndex})
    End Sub

    <Fact>
    Public Sub Child_UnderAKeyNeverReturned_Throws()
        Arbre.AjouteTrouRoot("Trou 1")
        ' A parent key that was never returned throws instead of adding the node anywhere.
        Assert.Throws(Of IndexOutOfRangeException)(Function() Arbre.AjouteTrou("Trou", "Root_Hole_9"))
    End Sub

    <Fact>
    Public Sub FormatRtf_KeepsOnly1()
        Arbre.FormatRtf = 1
        Assert.Equal(1S, Arbre.FormatRtf)
        Arbre.FormatRtf = 2
        ' Any value other than 1 reads back as 0.
        Assert.Equal(0S, Arbre.FormatRtf)
    End Sub

    <Fact>
    Public Sub Coordinates_AreFormattedOrAddedAsGiven()
        Dim Trou As String = Arbre.AjouteTrouRoot("Trou 1")
        Dim Centre As String = Arbre.AjouteTrouCentre("Centre", Trou)
        Dim Normal As String = Arbre.AjouteTrouNormal("Normale", Trou)
        Arbre.AjouteTrouCoordNormal(Centre, Normal, {3, 1.23456, -12.5}, {0, 0.5, 1}, {"X", "Y", "Z"}, {"NX", "NY", "NZ"})
        ' The first call formats the numbers after their labels, and the second adds its texts
        ' unchanged. Both append three texts under Centre and three under Normale.
        Arbre.AjouteTrouCoordNormal2(Centre, Normal, "x 1,5", "y", "z", "nx", "ny", "nz 0")

        Dim Textes As New List(Of String)
        For Each Enfant As TreeNode In Noeud(Centre).Nodes
            Textes.Add(Enfant.Text)
        Next
        For Each Enfant As TreeNode In Noeud(Normal).Nodes
            Textes.Add(Enfant.Text)
        Next
        Assert.Equal({"X 3.0", "Y 1.235", "Z -12.5", "x 1,5", "y", "z", "NX 0.0", "NY 0.5", "NZ 1.0", "nx", "ny", "nz 0"}, Textes)
    End Sub

End Class
