' Lets the user choose the output file of an EVVOTRO or TOPGMI processing run and, when the check
' box is ticked, an update file to work from. The host fills in message texts, dialog filters and
' a default name through write-only properties, then listens for the launch events. The save and
' open buttons run file dialogs and clear any choice that doesn't end in TOPGMI or EVVOTRO. Each
' edit of the two text boxes re-runs VerifEtatTextes, which swaps _Picture2_2 for the clickable
' _Picture2_0 once the needed fields are filled. A left click on _Picture2_0 runs
' DetermineTypeTraitement, which checks the folder and name, adds the extension, asks before
' reusing an existing file, checks that the file can be written and raises one of the two launch
' events.
Option Strict Off
Option Explicit On

Public Class Choix_Evvotro_Fic
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Raised by DetermineTypeTraitement when the box is unchecked, with the completed output path
    ''' only.
    ''' </summary>
    Event LanceTraitementEvvotro(ByVal Sender As Object, ByVal e As LanceTraitementEvvotroEventArgs)
    ''' <summary>
    ''' Raised instead for any other box state, with the completed output path and the text of
    ''' Text2.
    ''' </summary>
    Event LanceTraitementMajEvvotro(ByVal Sender As Object, ByVal e As LanceTraitementMajEvvotroEventArgs)
    ''' <summary>
    ''' Raised by each run of Check1_CheckedChanged, including the direct calls from Load and
    ''' CheckMaj, so a host can get it twice for one change of state.
    ''' </summary>
    Event OptionMajActive(ByVal Sender As Object, ByVal e As OptionMajActiveEventArgs)

#Region "Variables Privees"
    ''' <summary>
    ''' Default output name; the save dialog is only given this name with its extension removed.
    ''' </summary>
    Private m_FicDefaut As String
    ''' <summary>
    ''' Names as returned by the dialogs, or empty after a rejected choice; the launch events use
    ''' the text boxes instead, which DetermineTypeTraitement may have extended.
    ''' </summary>
    Private m_SaveEvvotroFileName As String
    Private m_MajEvvotroFileName As String
    Private m_LegendCheckMaj As String
    ''' <summary>
    ''' Message texts and title for the MsgBox calls in DetermineTypeTraitement; they are Nothing
    ''' until the host sets them.
    ''' </summary>
    Private m_FichierExistant As String
    Private m_FichierIncorrect As String
    Private m_CheminFichierIncorrect As String
    Private m_Titre As String
    ''' <summary>
    ''' 1 means checked at load; this value only changes through the CheckMaj setter, not when the
    ''' user clicks the box.
    ''' </summary>
    Private m_CheckValue As Short
    ''' <summary>
    ''' Filters for the save and open dialogs.
    ''' </summary>
    Private m_FilterOutFile As String
    Private m_FilterUpdateFile As String
#End Region

#Region "Donnees Publiques"
    Public WriteOnly Property TextFichierExistant() As String
        Set(ByVal Value As String)
            m_FichierExistant = Value
        End Set
    End Property
    Public WriteOnly Property TitreMessageBox() As String
        Set(ByVal Value As String)
            m_Titre = Value
        End Set
    End Property
    Public WriteOnly Property CheminFichierIncorrect() As String
        Set(ByVal Value As String)
            m_CheminFichierIncorrect = Value
        End Set
    End Property
    Public WriteOnly Property FichierIncorrect() As String
        Set(ByVal Value As String)
            m_FichierIncorrect = Value
        End Set
    End Property
    Public WriteOnly Property MajLegende() As String
        Set(ByVal Value As String)
            m_LegendCheckMaj = Value
            ' The caption is applied at once, so this works whether it is set before or after
            ' Load.
            Check1.Text = m_LegendCheckMaj
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Besides filtering the save dialog, the ending of this string (.TOPGMI or .EVVOTRO) picks the
    ''' extension that DetermineTypeTraitement appends.
    ''' </summary>
    Public WriteOnly Property FilterOutFile() As String
        Set(ByVal Value As String)
            m_FilterOutFile = Value
        End Set
    End Property
    Public WriteOnly Property FilterUpdateFile() As String
        Set(ByVal Value As String)
            m_FilterUpdateFile = Value
        End Set
    End Property
    ''' <summary>
    ''' Given as a full name; SaveFile_Click removes its extension before offering it.
    ''' </summary>
    Public WriteOnly Property FicDefaut() As String
        Set(ByVal Value As String)
            m_FicDefaut = Value
        End Set
    End Property
    ''' <summary>
    ''' Name last returned by the save dialog, not the path completed by DetermineTypeTraitement.
    ''' </summary>
    Public ReadOnly Property FicSauve() As String
        Get
            FicSauve = m_SaveEvvotroFileName
        End Get
    End Property
    Public ReadOnly Property FicMaj() As String
        Get
            FicMaj = m_MajEvvotroFileName
        End Get
    End Property
    Public Property CheckMaj() As Short
        Get
            CheckMaj = m_CheckValue
        End Get
        Set(ByVal Value As Short)
            m_CheckValue = Value
            ' Option Strict Off lets the Short go straight into CheckState: 0 unchecked, 1
            ' checked, 2 indeterminate.
            Check1.CheckState = m_CheckValue
            ' Called directly so the field layout, the button image and OptionMajActive follow the
            ' value even when CheckState was already equal and no CheckedChanged fired.
            Check1_CheckedChanged(Check1, New System.EventArgs())
        End Set
    End Property
#End Region


    Private Sub UserControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts with the not-ready image; VerifEtatTextes, reached through Check1_CheckedChanged
        ' below, then picks the right one.
        _Picture2_2.Visible = True
        Me.Text1.Text = vbNullString
        Me.Text2.Text = vbNullString
        Me.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' Any value other than 1, including 2, starts unchecked here, while the CheckMaj setter
        ' passes 2 through as indeterminate.
        If m_CheckValue <> 1 Then
            Me.Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
        Else
            Me.Check1.CheckState = System.Windows.Forms.CheckState.Checked
        End If
        Check1_CheckedChanged(Check1, New System.EventArgs())
        Me.Refresh()
    End Sub

    'Retire l'extension d'un nom de fichier
    Private Function EnleveExtension(ByRef NomFichier As String) As String
        Dim AncArret As Short
        AncArret = 1
        Dim NomFic As String
        ' Scans from the end for the last "."; AncArret counts from the end. Example:
        ' "rapport.evvotro" (11) finds the dot at 4 and keeps Mid(1, 7) = "rapport".
        For AncArret = 1 To Len(NomFichier)
            If Mid(NomFichier, Len(NomFichier) - (AncArret - 1), 1) = "." Then Exit For
        Next AncArret
        ' With no dot the loop ends at Len + 1, so the whole name is kept; for an empty name the
        ' loop never runs and the result is empty.
        If AncArret > Len(NomFichier) Then AncArret = 0

        NomFic = Mid(NomFichier, 1, ((Len(NomFichier)) - AncArret))
        EnleveExtension = NomFic
    End Function

    'Permet de choisir un fichier de mise à jour 
    Private Sub OpenFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenFile.Click
        With CommonDialog1Open
            .FileName = vbNullString
            .Filter = m_FilterUpdateFile
            .ShowDialog()
            ' Setting Text2 fires Text2_TextChanged, so the button image is checked again both
            ' here and after a clear below.
            Text2.Text = .FileName
            m_MajEvvotroFileName = .FileName
        End With


        ' A cancelled dialog leaves FileName empty, so the choice is cleared like any name not
        ' ending in TOPGMI or EVVOTRO, case ignored.
        If UCase(m_MajEvvotroFileName).EndsWith("TOPGMI") = False And UCase(m_MajEvvotroFileName).EndsWith("EVVOTRO") = False Then
            m_MajEvvotroFileName = vbNullString
            Me.Text2.Text = vbNullString
            Exit Sub
        End If
    End Sub

    'Permet de choisir le fichier à sauver/sortir
    Private Sub SaveFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveFile.Click
        Dim FicVide As String = vbNullString
        If m_FicDefaut <> vbNullString Then
            FicVide = EnleveExtension(m_FicDefaut)
        End If

        'saisie du nom de fichier EVVOTRO à créer
        With CommonDialog1Save
            ' Because the default name has no extension, a cancel returns that bare name and the
            ' check below clears it.
            .FileName = FicVide
            .Filter = m_FilterOutFile
            ' There is no overwrite prompt here; DetermineTypeTraitement asks with the host's own
            ' message once the extension is final.
            .OverwritePrompt = False
            .ShowDialog()
            Text1.Text = .FileName
            m_SaveEvvotroFileName = .FileName
        End With

        'vérifie que l'extension saisie est correct (si non à la fin du fichier)
        If UCase(Me.m_SaveEvvotroFileName).EndsWith("TOPGMI") = False And UCase(Me.m_SaveEvvotroFileName).EndsWith("EVVOTRO") = False Then
            Me.m_SaveEvvotroFileName = vbNullString
            Me.Text1.Text = vbNullString
            Exit Sub
        End If

    End Sub
    'Permets d'activer le bouton ok si les champs nécessaires sont renseignés
    Private Sub VerifEtatTextes()
        ' Unchecked: only the output name is needed. Indeterminate matches neither test and leaves
        ' the images as they are.
        If (Check1.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
            If Len(Me.Text1.Text) > 0 Then
                Me._Picture2_2.Visible = False
                Me._Picture2_0.Visible = True
            Else
                Me._Picture2_2.Visible = True
                Me._Picture2_0.Visible = False
            End If
        End If

        If (Check1.CheckState = System.Windows.Forms.CheckState.Checked) Then
            ' Checked: the output name and the update file are both needed before processing can
            ' start.
            If Len(Me.Text1.Text) > 0 And Len(Me.Text2.Text) > 0 Then
                Me._Picture2_2.Visible = False
                Me._Picture2_0.Visible = True
            Else
                Me._Picture2_2.Visible = True
                Me._Picture2_0.Visible = False
            End If
        End If
    End Sub

    'Fonction de vérification de données fichier (extension)
    Private Sub DetermineTypeTraitement()
        Dim FicExt As String = "EVVOTRO"
        Dim FicExt2 As String = "TOPGMI"
        Dim FicOrig2 As String
        Dim Chemin As String
        Dim APos As Short
        Dim NumFic As Short
        Dim Reponse As MsgBoxResult
        Dim Existant As Boolean

        ' Splits the typed path so the folder and the file name can be checked apart. Example:
        ' "C:\Out\x.evvotro" gives Chemin "C:\Out\" and FicOrig2 "x.evvotro".
        Dim TabSaisie As String() = Split(Me.Text1.Text, System.IO.Path.DirectorySeparatorChar)
        Chemin = vbNullString
        ' After this loop APos equals UBound, the index of the last piece; with no separator the
        ' loop doesn't run, APos stays 0 and Chemin stays empty, which fails the folder test.
        For APos = 0 To (UBound(TabSaisie) - 1)
            Chemin = Chemin + TabSaisie(APos) + System.IO.Path.DirectorySeparatorChar
        Next
        FicOrig2 = TabSaisie(APos)

        If Not System.IO.Directory.Exists(Chemin) Then
            Reponse = MsgBox(m_CheminFichierIncorrect, MsgBoxStyle.Exclamation, m_Titre)
            Exit Sub
        End If

        ' In VB an empty string equals Nothing, so a path ending in the separator, such as
        ' "C:\Out\", is stopped here.
        If (FicOrig2 = Nothing) Then
            Reponse = MsgBox(m_FichierIncorrect, MsgBoxStyle.Exclamation, m_Titre)
            Exit Sub
        End If

        ' ".TOPGMI" has 7 characters, so names up to 7 long always get the extension: "rapport"
        ' becomes "rapport.TopGmi" and ".topgmi" becomes ".topgmi.TopGmi", while "a.topgmi" is
        ' kept.
        If UCase(m_FilterOutFile).EndsWith(".TOPGMI") Then
            If Len(FicOrig2) > 7 Then
                If Not UCase(FicOrig2).EndsWith(".TOPGMI") Then
                    FicOrig2 = FicOrig2 + ".TopGmi"
                End If
            Else
                FicOrig2 = FicOrig2 + ".TopGmi"
            End If
        End If

        ' Same rule for ".EVVOTRO" (8 characters): "a.evvotro" is kept, ".evvotro" becomes ".evvotro.EVVOTRO".
        If UCase(m_FilterOutFile).EndsWith(".EVVOTRO") Then
            If Len(FicOrig2) > 8 Then
                If Not UCase(FicOrig2).EndsWith(".EVVOTRO") Then
                    FicOrig2 = FicOrig2 + ".EVVOTRO"
                End If
            Else
                FicOrig2 = FicOrig2 + ".EVVOTRO"
            End If
        End If

        ' Writing back fires Text1_TextChanged; the events below send this completed path.
        Me.Text1.Text = Chemin + FicOrig2

        Existant = System.IO.File.Exists(Text1.Text)
        If Existant Then
            ' Yes goes on with the existing file; No stops without raising anything.
            Reponse = MsgBox(m_FichierExistant, MsgBoxStyle.Information + MsgBoxStyle.YesNo, m_Titre)
            If Reponse = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' Write probe: opening for append creates the file or keeps its content, and only a file
        ' the probe created is deleted, so an existing one (maybe the update's reference) is left whole.
        On Error GoTo LabError
        NumFic = FreeFile()
        FileOpen(NumFic, Text1.Text, OpenMode.Append)
        FileClose(NumFic)
        If Not Existant Then Kill(Text1.Text)
        On Error GoTo 0

        ' Unchecked runs the plain processing; checked or indeterminate runs the update with Text2
        ' as the reference file.
        If Check1.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            RaiseEvent LanceTraitementEvvotro(Me, New LanceTraitementEvvotroEventArgs(Text1.Text))
        Else
            RaiseEvent LanceTraitementMajEvvotro(Me, New LanceTraitementMajEvvotroEventArgs(Text1.Text, Text2.Text))
        End If
        ' Leaves before the handler so a successful run never shows the error message.
        Exit Sub

LabError:
        Reponse = MsgBox(m_FichierIncorrect, MsgBoxStyle.Exclamation, m_Titre)
        ' The error can come from FileOpen or Kill, so the file number is closed here too; On
        ' Error GoTo 0 then restores normal error raising.
        FileClose(NumFic)
        Err.Clear()
        On Error GoTo 0
    End Sub


    Private Sub _Picture2_0_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _Picture2_0.MouseDown
        ' MouseButtons.Left is &H100000, so integer division gives 1 for the left button alone;
        ' right gives 2 and left plus right gives 3, which are ignored.
        Dim Button As Short = eventArgs.Button \ &H100000
        If Button = 1 Then
            ' Shows the pressed image while the button is held down.
            _Picture2_0.Visible = False
            _Picture2_1.Visible = True
        End If
    End Sub

    Private Sub _Picture2_0_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _Picture2_0.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        If Button = 1 Then
            _Picture2_0.Visible = True
            _Picture2_1.Visible = False
            ' Processing starts when the button is released, not when it is pressed.
            DetermineTypeTraitement()
        End If
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        VerifEtatTextes()
    End Sub
    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
        VerifEtatTextes()
    End Sub

    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        Dim CheckState As Short = Check1.CheckState

        ' The update file field and its button appear only when the box is fully checked.
        If CheckState = System.Windows.Forms.CheckState.Checked Then
            Text2.Visible = True
            OpenFile.Visible = True
        Else
            Text2.Visible = False
            OpenFile.Visible = False
        End If

        VerifEtatTextes()

        ' Valeur carries the state as a Short: 0, 1 or 2.
        RaiseEvent OptionMajActive(Me, New OptionMajActiveEventArgs(CheckState))
    End Sub

    Private Sub UserControl1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Fixed margins: with a width of 400, the text boxes get 353, the buttons sit at left 363
        ' and the images at x 355, y 77.
        Text1.Width = Me.Width - 47
        Me.SaveFile.Left = Me.Text1.Width + 10
        Text2.Width = Me.Width - 47
        Me.OpenFile.Left = Me.Text2.Width + 10
        Dim Position As Point = New Point(Me.Width - 45, 77)
        _Picture2_0.Location = Position
        _Picture2_0.Visible = False
        _Picture2_1.Location = Position
        _Picture2_1.Visible = False
        _Picture2_2.Location = Position
        ' The images are placed again, then shown as the filled fields call for.
        _Picture2_2.Visible = True
        VerifEtatTextes()
        ' The separator line is made wider than the control by 63.
        Line1.Width = Me.Width + 63

    End Sub

    ''' <summary>
    ''' Carries the check box state from Check1_CheckedChanged.
    ''' </summary>
    Public NotInheritable Class OptionMajActiveEventArgs
        Inherits System.EventArgs
        Public Valeur As Short
        ''' <summary>
        ''' ByRef only copies the value into the field; the caller's variable is not changed.
        ''' </summary>
        Public Sub New(ByRef Valeur As Short)
            Me.Valeur = Valeur
        End Sub
    End Class

    ''' <summary>
    ''' Carries the completed output path and the update file text from Text2.
    ''' </summary>
    Public NotInheritable Class LanceTraitementMajEvvotroEventArgs
        Inherits System.EventArgs
        Public FicEvvotroOut As String
        Public FicEvvotroRef As String
        Public Sub New(ByRef FicEvvotroOut As String, ByRef FicEvvotroRef As String)
            Me.FicEvvotroOut = FicEvvotroOut
            Me.FicEvvotroRef = FicEvvotroRef
        End Sub
    End Class

    ''' <summary>
    ''' Carries the completed output path for the plain processing.
    ''' </summary>
    Public NotInheritable Class LanceTraitementEvvotroEventArgs
        Inherits System.EventArgs
        Public FicEvvotro As String
        Public Sub New(ByRef FicEvvotro As String)
            Me.FicEvvotro = FicEvvotro
        End Sub
    End Class
End Class
