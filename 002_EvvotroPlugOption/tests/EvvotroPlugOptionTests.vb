Imports System.Windows.Forms
Imports Evvotro_Plug_Option
Imports Xunit

Public Class EvvotroPlugOptionTests

    Private ReadOnly Options As New EvvotroPlugOption

    ''' <summary>
    ''' The timer handler sets these two while the dialog is open. The tests read them after
    ''' AfficheOptions returns.
    ''' </summary>
    Private Dialogue As Form
    Private EntreeInitiale As Integer

    ' Opens the dialog; a timer chooses the entry (-1 for none), runs Lit while the dialog is open, and
    ' clicks the button, as a user would.
    Private Sub Affiche(ByVal LangueCourante As Short, ByVal Entree As Integer, ByVal Bouton As String, Optional ByVal Lit As Action = Nothing)
        Options.ComboLangue = "Français|English|Deutsch|Italiano|Español|Português"
        Options.LangueCourante = LangueCourante
        ' A Windows Forms timer ticks through the message loop that keeps running while the dialog
        ' is open, so the handler acts before AfficheOptions returns.
        Dim Minuteur As New Timer With {.Interval = 50}
        AddHandler Minuteur.Tick, Sub()
                                      Dialogue = Application.OpenForms("FrmOptions")
                                      ' Until the dialog appears in OpenForms, each tick does
                                      ' nothing and the timer keeps running.
                                      If Dialogue Is Nothing Then Exit Sub
                                      ' The timer is stopped before anything else, so a later tick
                                      ' cannot click a second time.
                                      Minuteur.Stop()
                                      Dim Choix As ComboBox = CType(Dialogue.Controls("ChoixLangue"), ComboBox)
                                      ' The entry is read before it is changed, so a test can
                                      ' check which entry the given code preselected.
                                      EntreeInitiale = Choix.SelectedIndex
                                      If Entree >= 0 Then Choix.SelectedIndex = Entree
                                      If Lit IsNot Nothing Then Lit()
                                      CType(Dialogue.Controls(Bouton), Button).PerformClick()
                                  End Sub
        Minuteur.Start()
        Options.AfficheOptions()
        Minuteur.Dispose()
    End Sub

    <Fact>
    Public Sub AfficheOptions_Ok_ReturnsTheCodeOfTheChosenEntry()
        ' Code 3 preselects entry 1, and OK on entry 5 returns 15, so codes and entry indexes
        ' differ.
        Affiche(3, 5, "CmdOk")
        Assert.Equal(1, EntreeInitiale)
        Assert.Equal(15S, Options.LangueCourante)
    End Sub

    <Fact>
    Public Sub Cancel_ReturnsTheCodeGiven()
        ' Cancel leaves LangueCourante at the code passed in, even though entry 0 was picked.
        Affiche(4, 0, "CmdCancel")
        Assert.Equal(4S, Options.LangueCourante)
    End Sub

    <Fact>
    Public Sub UnknownCode_SelectsTheFirstEntry()
        ' An unknown code selects entry 0, and OK then returns that entry's code, 2.
        Affiche(99, -1, "CmdOk")
        Assert.Equal(0, EntreeInitiale)
        Assert.Equal(2S, Options.LangueCourante)
    End Sub

    <Fact>
    Public Sub Texts_ReachTheDialog()
        Options.BdlgCaption = "Options"
        Options.Langage = "Langue"
        Options.PlugInfos = "Infos"
        Options.PlugCompany = "Société"
        Options.PlugUnder = "Hôte"
        Options.PlugPart = "Pièce"
        Options.BoutonOk = "Valider"
        Options.BoutonCancel = "Annuler"
        Dim Textes As New List(Of String)
        Dim Titre As String = Nothing
        Dim NbEntrees As Integer
        Affiche(6, -1, "CmdCancel", Sub()
                                         For Each Nom As String In {"Label1", "EvvotroPluginInfos", "ByCompany", "RunningUnder", "CurrentPart", "CmdOk", "CmdCancel"}
                                             ' Find with True searches nested containers too, so
                                             ' the lookup reaches controls wherever they sit in
                                             ' the dialog.
                                             Textes.Add(Dialogue.Controls.Find(Nom, True)(0).Text)
                                         Next
                                         Titre = Dialogue.Text
                                         NbEntrees = CType(Dialogue.Controls("ChoixLangue"), ComboBox).Items.Count
                                     End Sub)

        Assert.Equal({"Langue", "Infos", "Société", "Hôte", "Pièce", "Valider", "Annuler"}, Textes)
        Assert.Equal("Options", Titre)
        Assert.Equal(6, NbEntrees)
        ' Code 6 preselects entry 4.
        Assert.Equal(4, EntreeInitiale)
    End Sub

End Class
