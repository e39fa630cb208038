' Example: a host form holding Choix_Evvotro_Fic; it shows the file names that each launch event
' brings.
Module ExempleChoix

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to the control's events.
    ''' </summary>
    Private WithEvents Choix As New Choix_Evvotro_Fic.Choix_Evvotro_Fic
    Private ReadOnly Resultat As New System.Windows.Forms.Label

    Sub Main()
        Dim Fenetre As New System.Windows.Forms.Form
        Fenetre.Text = "Choix_Evvotro_Fic"
        ' Mono's fonts scale the control while it is built; setting its width lays it out again.
        Choix.Width = 600
        Fenetre.Controls.Add(Choix)
        Fenetre.Controls.Add(Resultat)
        ' The window is 50 px taller than the control, which leaves room for the result label.
        Fenetre.ClientSize = New System.Drawing.Size(Choix.Width, Choix.Height + 50)
        ' The label sits under the control, inset 3 px on each side.
        Resultat.SetBounds(3, Choix.Bottom, Choix.Width - 6, 45)

        ' Filters use the file dialog format: a description, then "|", then patterns separated by
        ' ";".
        Choix.FilterOutFile = "Fichiers EVVOTRO (*.EVVOTRO)|*.EVVOTRO"
        Choix.FilterUpdateFile = "Fichiers EVVOTRO ou TopGmi|*.EVVOTRO;*.TopGmi"
        Choix.FicDefaut = "piece.evvotro"
        Choix.MajLegende = "Mettre à jour un fichier existant"
        Choix.TitreMessageBox = "EVVOTRO"
        Choix.CheminFichierIncorrect = "Ce dossier n'existe pas."
        Choix.FichierIncorrect = "Nom de fichier incorrect."
        Choix.TextFichierExistant = "Ce fichier existe déjà. Le remplacer ?"

        System.Windows.Forms.Application.Run(Fenetre)
    End Sub

    ''' <summary>
    ''' This event is raised with the single file to write, its extension already completed.
    ''' </summary>
    Private Sub Choix_LanceTraitementEvvotro(ByVal Sender As Object, ByVal e As Choix_Evvotro_Fic.Choix_Evvotro_Fic.LanceTraitementEvvotroEventArgs) Handles Choix.LanceTraitementEvvotro
        Resultat.Text = "Fichier à écrire : " & e.FicEvvotro
    End Sub

    ''' <summary>
    ''' In update mode, the event carries the file to write and the reference file it is updated
    ''' from.
    ''' </summary>
    Private Sub Choix_LanceTraitementMajEvvotro(ByVal Sender As Object, ByVal e As Choix_Evvotro_Fic.Choix_Evvotro_Fic.LanceTraitementMajEvvotroEventArgs) Handles Choix.LanceTraitementMajEvvotro
        Resultat.Text = "Fichier à écrire : " & e.FicEvvotroOut & vbCrLf & "Mis à jour depuis : " & e.FicEvvotroRef
    End Sub

End Module
