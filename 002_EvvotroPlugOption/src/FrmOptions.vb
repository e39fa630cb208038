' Shows an options dialog in which the caller sets every caption, label, button text and plug-in
' info line, plus a pipe-separated list of language names, through write-only properties before
' the form loads, since Load is the only place they are copied into the controls. Load also picks
' the icon and picture from the Goe flag and preselects the combo entry that matches the current
' language code. OK maps the chosen entry back to a code and stores it in FrmLangueCourante, which
' the caller reads after the dialog closes, while Cancel leaves it unchanged. FrmVisible is true
' from Load until FormClosed.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Win32
Imports System.Drawing

Friend Class FrmOptions
    Inherits System.Windows.Forms.Form


#Region "Variables"
	''' <summary>
	''' Set in Load and cleared in FormClosed, so FrmVisible tells a caller whether the dialog is
	''' currently open.
	''' </summary>
	Private m_Visible As Boolean 'flag indiquant si la boîte de dialogue est visible
	Private m_PlugInfos As String
	Private m_ByCompany As String
	Private m_RunningUnder As String
	Private m_CurrentPart As String
    Private m_Caption As String
	Private m_Langage As String
	Private m_CmdOk As String
	Private m_CmdCancel As String
	Private m_ComboLangue As String
    ''' <summary>
    ''' Language code, where 2, 3, 4, 5, 6 and 15 pair with combo indices 0 to 5 in both Load and
    ''' CmdOk_Click, so the two mappings must change together.
    ''' </summary>
    Private m_LangueCourante As Short
    ''' <summary>
    ''' Chooses which icon and picture Load shows.
    ''' </summary>
    Private m_Goe As Boolean
#End Region

#Region "Properties"

    Public ReadOnly Property FrmVisible() As Boolean
        Get
            FrmVisible = m_Visible
        End Get
    End Property

	Public Property FrmLangueCourante() As Short
		Get
            FrmLangueCourante = m_LangueCourante
		End Get
		Set(ByVal Value As Short)
            m_LangueCourante = Value
		End Set
	End Property


    Public WriteOnly Property FrmComboLangue() As String
        Set(ByVal Value As String)
            m_ComboLangue = Value
        End Set
    End Property


    Public WriteOnly Property FrmGoe() As Boolean
        Set(ByVal Value As Boolean)
            m_Goe = Value
        End Set
    End Property


    Public WriteOnly Property FrmCancel() As String
        Set(ByVal Value As String)
            m_CmdCancel = Value
        End Set
    End Property


    Public WriteOnly Property FrmOk() As String
        Set(ByVal Value As String)
            m_CmdOk = Value
        End Set
	End Property


    Public WriteOnly Property FrmLangage() As String
        Set(ByVal Value As String)
            m_Langage = Value
        End Set
	End Property


	Public WriteOnly Property FrmCaption() As String
		Set(ByVal Value As String)
            m_Caption = Value
		End Set
    End Property

    Public WriteOnly Property FrmPlugInfos() As String
        Set(ByVal Value As String)
            m_PlugInfos = Value
        End Set
    End Property

    Public WriteOnly Property FrmPlugCompany() As String
        Set(ByVal Value As String)
            m_ByCompany = Value
        End Set
    End Property


    Public WriteOnly Property FrmPlugUnder() As String
        Set(ByVal Value As String)
            m_RunningUnder = Value
        End Set
    End Property


    Public WriteOnly Property FrmPlugPart() As String
        Set(ByVal Value As String)
            m_CurrentPart = Value
        End Set
    End Property
#End Region

#Region "Evènements"

    ''' <summary>
    ''' Closes without touching m_LangueCourante, so the caller keeps the code it passed in.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' Translates the combo index into a language code, for example index 5 becomes 15; if no entry
    ''' is selected (index -1), no case matches and the stored code becomes 0.
    ''' </summary>
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        Dim Langue As Short

        Select Case ChoixLangue.SelectedIndex
            Case 0 'Français
                Langue = 2
            Case 1 'Anglais
                Langue = 3
            Case 2 'Allemand
                Langue = 4
            Case 3 'Italien
                Langue = 5
            Case 4 'Espagnol
                Langue = 6
            Case 5 ' Portugais
                Langue = 15
        End Select

        m_LangueCourante = Langue

        Me.Close()

    End Sub


    Private Sub FrmOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim lRow As Short
        Dim i As Short
        Dim sTmp() As String

        m_Visible = True

        '*****************************************************

        Me.Picture1.Image = Me.ImageList1.Images.Item(0)

        ' Errors loading the icon or image are ignored: the picture keeps image 0 set just above
        ' and the form keeps its current icon.
        On Error Resume Next

        If m_Goe = True Then

            Me.Icon = My.Resources.Resources.Goelan16x16
            Me.Picture1.Image = Me.ImageList1.Images.Item(2)

        Else

            Me.Icon = My.Resources.Resources._16x16_Aldaria
            Me.Picture1.Image = Me.ImageList1.Images.Item(1)

        End If

        ' Turns normal error raising back on so failures while filling the controls are not
        ' hidden.
        On Error GoTo 0
        '**************************************************************************

        Me.Text = m_Caption
        Me.Label1.Text = m_Langage

        Me.EvvotroPluginInfos.Text = m_PlugInfos
        Me.ByCompany.Text = m_ByCompany
        Me.RunningUnder.Text = m_RunningUnder
        Me.CurrentPart.Text = m_CurrentPart

        Me.ChoixLangue.Items.Clear()
        ' Items are added in list order, for example "Français|English" gives indices 0 and 1, so
        ' the caller's list must follow the same order as the code mappings.
        sTmp = Split(m_ComboLangue, "|")
        If UBound(sTmp) > -1 Then
            For lRow = 0 To UBound(sTmp)
                Me.ChoixLangue.Items.Add(sTmp(lRow))
            Next lRow
        End If

        ' Reverse mapping; an unlisted code leaves i at 0, so the first entry is preselected, and
        ' the list needs at least i + 1 items.
        Select Case m_LangueCourante
            Case 2 'Français
                i = 0
            Case 3 'Anglais
                i = 1
            Case 4 'Allemand
                i = 2
            Case 5 'Italien
                i = 3
            Case 6 'Espagnol
                i = 4
            Case 15 'Portugais
                i = 5
        End Select

        Me.ChoixLangue.SelectedIndex = i

        Me.CmdOk.Text = m_CmdOk
        Me.CmdCancel.Text = m_CmdCancel

    End Sub


    ''' <summary>
    ''' Only the visibility flag is reset; the chosen language stays readable after closing.
    ''' </summary>
    Private Sub FrmOptions_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        m_Visible = False

    End Sub
#End Region
End Class
