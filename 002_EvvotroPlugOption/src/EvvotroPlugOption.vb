' A host configures this control with captions, labels, plug-in details and the current language
' through its properties, then calls AfficheOptions to show the options dialog. AfficheOptions
' copies every stored value into a new FrmOptions once, right before showing it, so properties
' must be set first. The dialog runs modally. Its chosen language is then copied back into
' m_LangueCourante. LangueCourante is the only property the host can read back.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
<System.Drawing.ToolboxBitmapAttribute(GetType(EvvotroPlugOption), "EvvotroPlugOption.ToolboxBitmap"), System.Runtime.InteropServices.ProgIdAttribute("EvvotroPlugOption_NET.EvvotroPlugOption")> Public Class EvvotroPlugOption
	Inherits System.Windows.Forms.UserControl

    Private m_Visible As Boolean

    Private m_PlugInfos, m_ByCompany, m_RunningUnder, m_CurrentPart As String
    Private m_Caption, m_Langage As String
    Private m_CmdOk, m_CmdCancel, m_ComboLangue As String
    ''' <summary>
    ''' Serves as both input and output: AfficheOptions passes it to the dialog and then overwrites
    ''' it with the dialog's value.
    ''' </summary>
    Private m_LangueCourante As Short

    Private m_GOE As Boolean    'Running under goelan


    ''' <summary>
    ''' Readable, unlike the other properties, so the host can fetch the language picked in the
    ''' dialog after AfficheOptions returns.
    ''' </summary>
    Property LangueCourante() As Short
        Get
            LangueCourante = m_LangueCourante
        End Get
        Set(ByVal strLangage As Short)
            m_LangueCourante = strLangage
        End Set
    End Property

    WriteOnly Property ComboLangue() As String
        Set(ByVal strComboLanguage As String)
            m_ComboLangue = strComboLanguage
        End Set
    End Property

    WriteOnly Property BoutonCancel() As String
        Set(ByVal strCmdCancel As String)
            m_CmdCancel = strCmdCancel
        End Set
    End Property

    WriteOnly Property BoutonOk() As String
        Set(ByVal strCmdOk As String)
            m_CmdOk = strCmdOk
        End Set
    End Property

    WriteOnly Property Langage() As String
        Set(ByVal strLangage As String)
            m_Langage = strLangage
        End Set
    End Property

    WriteOnly Property BdlgCaption() As String
        Set(ByVal strCaption As String)
            m_Caption = strCaption
        End Set
    End Property

    WriteOnly Property PlugInfos() As String
        Set(ByVal strInfos As String)
            m_PlugInfos = strInfos
        End Set
    End Property

    WriteOnly Property PlugCompany() As String
        Set(ByVal strByCompany As String)
            m_ByCompany = strByCompany
        End Set
    End Property

    WriteOnly Property PlugUnder() As String
        Set(ByVal strRunningUnder As String)
            m_RunningUnder = strRunningUnder
        End Set
    End Property

    WriteOnly Property PlugPart() As String
        Set(ByVal strCurrentPart As String)
            m_CurrentPart = strCurrentPart
        End Set
    End Property

    WriteOnly Property RunUnderGoelan() As Boolean
        Set(ByVal Value As Boolean)
            m_GOE = Value
        End Set
    End Property

    ''' <summary>
    ''' Later property changes do not reach a dialog that is already open, because the values are
    ''' copied only at this point.
    ''' </summary>
    Public Sub AfficheOptions()
        Dim OptionFrm As FrmOptions
        OptionFrm = New FrmOptions

        OptionFrm.FrmCancel = m_CmdCancel
        OptionFrm.FrmCaption = m_Caption
        OptionFrm.FrmComboLangue = m_ComboLangue
        OptionFrm.FrmLangage = m_Langage
        OptionFrm.FrmLangueCourante = m_LangueCourante
        OptionFrm.FrmOk = m_CmdOk
        OptionFrm.FrmPlugCompany = m_ByCompany
        OptionFrm.FrmPlugInfos = m_PlugInfos
        OptionFrm.FrmPlugPart = m_CurrentPart
        OptionFrm.FrmPlugUnder = m_RunningUnder
        OptionFrm.FrmGoe = m_GOE
        ' Blocks until the form is closed.
        OptionFrm.ShowDialog()

        ' The condition is tested after the body, so messages are pumped at least once, and then
        ' until the form reports FrmVisible as false.
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While OptionFrm.FrmVisible

        ' Read only after the dialog has closed, so it holds the user's final choice, or the value
        ' passed in if nothing changed it.
        m_LangueCourante = OptionFrm.FrmLangueCourante 'Get new language setting

        ' A form shown with ShowDialog is not disposed when it closes.
        OptionFrm.Dispose()

    End Sub
End Class
