Imports System.IO
Imports System.Windows.Forms
Imports Choix_Evvotro_Fic
Imports Xunit

Public Class ChoixEvvotroFicTests
    Implements IDisposable

    Private ReadOnly Fenetre As New Form
    Private ReadOnly Choix As New Choix_Evvotro_Fic.Choix_Evvotro_Fic
    ''' <summary>
    ''' Each test instance gets its own new temporary folder, so files written by one test never
    ''' affect another.
    ''' </summary>
    Private ReadOnly Dossier As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly Minuteur As New Timer With {.Interval = 50}
    Private ReadOnly Recus As New List(Of String)

    ' What the timer answers to a modal window: a message box gets Reponse, a file dialog NomFichier
    ' (Nothing cancels it). Each one seen is noted in Vus.
    Private Reponse As DialogResult = DialogResult.Yes
    Private NomFichier As String
    Private ReadOnly Vus As New List(Of String)

    Public Sub New()
        Fenetre.Controls.Add(Choix)
        Choix.TitreMessageBox = "Titre"
        Choix.CheminFichierIncorrect = "Chemin incorrect"
        Choix.FichierIncorrect = "Fichier incorrect"
        Choix.TextFichierExistant = "Fichier existant"
        Choix.FilterOutFile = "Fichiers EVVOTRO|*.EVVOTRO"
        Choix.FilterUpdateFile = "Fichiers EVVOTRO|*.EVVOTRO"
        AddHandler Choix.LanceTraitementEvvotro, Sub(s, e) Recus.Add(e.FicEvvotro)
        AddHandler Choix.LanceTraitementMajEvvotro, Sub(s, e) Recus.Add(e.FicEvvotroOut & "|" & e.FicEvvotroRef)
        AddHandler Minuteur.Tick, AddressOf Repond
        ' The window is shown so the control is created. The timer then answers every modal window
        ' the test triggers.
        Fenetre.Show()
        Minuteur.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Minuteur.Dispose()
        Fenetre.Close()
    End Sub

    Private Sub Repond(ByVal sender As Object, ByVal e As EventArgs)
        ' The last open form is the topmost one. The test's own window is a plain Form, so it is
        ' skipped.
        Dim Modale As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If Modale.GetType() Is GetType(Form) Then Exit Sub
        If Modale.GetType().Name = "MessageBoxForm" Then
            ' Mono's message box keeps its text in this field.
            Vus.Add(Modale.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Modale))
            Modale.DialogResult = Reponse
        Else
            ' The editable combo box is the file dialog's name field. Its proposed text is noted
            ' in Vus before it is replaced.
            Dim Nom As Control = Modale.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            Vus.Add(Nom.Text)
            Nom.Text = NomFichier
            CType(If(NomFichier Is Nothing, Modale.CancelButton, Modale.AcceptButton), Button).PerformClick()
        End If
    End Sub

    Private Sub Clique(ByVal NomControle As String, ByVal Methode As String, ByVal Argument As EventArgs)
        ' OnClick and OnMouseUp are protected on Control, so reflection calls them to act as a
        ' user's click.
        GetType(Control).GetMethod(Methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Choix.Controls(NomControle), {Argument})
    End Sub

    Private Sub Lance(ByVal Sortie As String, Optional ByVal Maj As String = "")
        Choix.Controls("Text1").Text = Sortie
        Choix.Controls("Text2").Text = Maj
        ' The OK picture launches on mouse up, not on click.
        Clique("_Picture2_0", "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ' The path as typed, the way the system writes it.
    Private Function Tape(ByVal Nom As String) As String
        ' The separator is joined by hand, so a name that is itself a path stays as typed.
        Tape = Dossier & Path.DirectorySeparatorChar & Nom
    End Function

    <Fact>
    Public Sub SaveFile_KeepsOnlyAnEvvotroOrTopGmiName()
        Choix.FicDefaut = "piece.evvotro"
        NomFichier = Path.Combine(Dossier, "sortie.topgmi")
        Clique("SaveFile", "OnClick", EventArgs.Empty)
        Assert.Equal({NomFichier, NomFichier}, {Choix.FicSauve, Choix.Controls("Text1").Text})

        Choix.FilterOutFile = "Tous|*.*"
        NomFichier = Path.Combine(Dossier, "notes.txt")
        Clique("SaveFile", "OnClick", EventArgs.Empty)
        ' The save dialog proposed FicDefaut without its extension both times. A .topgmi name is
        ' kept even under an EVVOTRO filter, while a .txt name clears FicSauve and Text1.
        Assert.Equal({Nothing, ""}, {Choix.FicSauve, Choix.Controls("Text1").Text})
        Assert.Equal({"piece", "piece"}, Vus)
    End Sub

    <Fact>
    Public Sub OpenFile_KeepsOnlyAnEvvotroOrTopGmiName()
        Choix.CheckMaj = 1
        NomFichier = Path.Combine(Dossier, "ref.EVVOTRO")
        File.WriteAllText(NomFichier, "[FTE")
        Clique("OpenFile", "OnClick", EventArgs.Empty)
        Assert.Equal({NomFichier, NomFichier}, {Choix.FicMaj, Choix.Controls("Text2").Text})

        NomFichier = Nothing
        ' Cancelling the open dialog clears both FicMaj and Text2.
        Clique("OpenFile", "OnClick", EventArgs.Empty)
        Assert.Equal({Nothing, ""}, {Choix.FicMaj, Choix.Controls("Text2").Text})
    End Sub

    <Fact>
    Public Sub CheckMaj_ShowsTheUpdateFieldAndTellsTheHost()
        Dim Valeurs As New List(Of Short)
        ' OptionMajActive reports each change of CheckMaj with its new value.
        AddHandler Choix.OptionMajActive, Sub(s, e) Valeurs.Add(e.Valeur)
        Choix.MajLegende = "Mise à jour"
        Choix.CheckMaj = 1
        Assert.Equal({True, True}, {Choix.Controls("Text2").Visible, Choix.Controls("OpenFile").Visible})
        Choix.CheckMaj = 0
        Assert.Equal({False, False}, {Choix.Controls("Text2").Visible, Choix.Controls("OpenFile").Visible})
        Assert.Equal({1S, 0S}, {Valeurs.First(), Valeurs.Last()})
        Assert.Equal("Mise à jour", Choix.Controls("Check1").Text)
    End Sub

    <Fact>
    Public Sub Launch_RaisesTheEventWithTheCompletedNames()
        ' A name picked in the save dialog, then OK.
        NomFichier = Tape("sortie")
        Clique("SaveFile", "OnClick", EventArgs.Empty)
        Clique("_Picture2_0", "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Choix.CheckMaj = 1
        Lance(Tape("sortie2.evvotro"), Tape("ref.evvotro"))
        ' A name without an extension gets .EVVOTRO from the filter at launch. In update mode, the
        ' event carries both names.
        Assert.Equal({Tape("sortie.EVVOTRO"), Tape("sortie2.evvotro") & "|" & Tape("ref.evvotro")}, Recus)
        ' Launching only raises events; no file is written.
        Assert.Empty(Directory.GetFiles(Dossier))
    End Sub

    <Fact>
    Public Sub Launch_CompletesTheExtensionFromTheFilter()
        Dim Noms As New List(Of String)
        ' The entry with a "|" switches the output filter partway through. A name already ending
        ' in the filter's extension, in any case, is kept. Any other name, a bare ".evvotro"
        ' included, gets the extension as the filter writes it.
        For Each Nom As String In {"a", "b.evvotro", ".evvotro", "Fichiers TopGmi|*.TopGmi", "c", "d.TOPGMI", ".topgmi"}
            If Nom.Contains("|") Then
                Choix.FilterOutFile = Nom
            Else
                Lance(Tape(Nom))
                Noms.Add(Path.GetFileName(Choix.Controls("Text1").Text))
            End If
        Next
        Assert.Equal({"a.EVVOTRO", "b.evvotro", ".evvotro.EVVOTRO", "c.TopGmi", "d.TOPGMI", ".topgmi.TopGmi"}, Noms)
    End Sub

    <Fact>
    Public Sub Launch_WrongFolderOrNoName_ShowsItsMessageAndRaisesNothing()
        Lance(Tape(Path.Combine("absent", "x.evvotro")))
        Lance(Tape(""))
        ' A missing folder shows CheminFichierIncorrect and an empty name shows FichierIncorrect.
        ' Neither raises an event.
        Assert.Equal({"Chemin incorrect", "Fichier incorrect"}, Vus)
        Assert.Empty(Recus)
    End Sub

    <Fact>
    Public Sub Launch_ExistingFileAnsweredNo_RaisesNothing()
        File.WriteAllText(Path.Combine(Dossier, "x.EVVOTRO"), "[FTE")
        ' Answering No to the overwrite question stops the launch and leaves the existing file as
        ' it was.
        Reponse = DialogResult.No
        Lance(Tape("x.EVVOTRO"))
        Assert.Equal({"Fichier existant"}, Vus)
        Assert.Empty(Recus)
        Assert.True(File.Exists(Path.Combine(Dossier, "x.EVVOTRO")))
    End Sub

    <Fact>
    Public Sub Launch_UpdateOfItselfAnsweredYes_KeepsTheReferenceForTheHost()
        File.WriteAllText(Tape("ref.EVVOTRO"), "[FTE")
        Choix.CheckMaj = 1
        ' Output and reference are the same file. With the default Yes answer, the event is raised
        ' and the file's content stays unchanged.
        Lance(Tape("ref.EVVOTRO"), Tape("ref.EVVOTRO"))
        Assert.Equal({Tape("ref.EVVOTRO") & "|" & Tape("ref.EVVOTRO")}, Recus)
        Assert.Equal("[FTE", File.ReadAllText(Tape("ref.EVVOTRO")))
    End Sub

    <Fact>
    Public Sub OkPicture_ShowsOnlyWhenTheNeededFieldsAreFilled()
        Dim Ok As Control = Choix.Controls("_Picture2_0")
        Choix.Controls("Text1").Text = "a"
        Assert.True(Ok.Visible)
        Choix.CheckMaj = 1
        ' With CheckMaj on, the OK picture also needs Text2 filled before it shows.
        Assert.False(Ok.Visible)
        Choix.Controls("Text2").Text = "b"
        Choix.Width = 700
        Assert.True(Ok.Visible)
        Choix.Controls("Text1").Text = ""
        Assert.False(Ok.Visible)
    End Sub

End Class
