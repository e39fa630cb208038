<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class EvvotroPlugOption
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	'UPGRADE_NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Public ToolTip1 As System.Windows.Forms.ToolTip
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(EvvotroPlugOption))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'EvvotroPlugOption
        '
        Me.ClientSize = New System.Drawing.Size(49, 48)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BackgroundImage = CType(resources.GetObject("EvvotroPlugOption.BackgroundImage"), System.Drawing.Image)
        Me.Name = "EvvotroPlugOption"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
