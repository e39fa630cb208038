<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmOptions
	Inherits System.Windows.Forms.Form

#Region "Code généré par le Concepteur Windows Form "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'Cet appel est requis par le Concepteur Windows Form.
		InitializeComponent()
	End Sub

	'Form remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer

	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents ChoixLangue As System.Windows.Forms.ComboBox
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents CmdCancel As System.Windows.Forms.Button
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents EvvotroPluginInfos As System.Windows.Forms.Label
	Public WithEvents ByCompany As System.Windows.Forms.Label
	Public WithEvents RunningUnder As System.Windows.Forms.Label
	Public WithEvents CurrentPart As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Line3 As System.Windows.Forms.Label
	Public WithEvents Line4 As System.Windows.Forms.Label
	'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
	'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOptions))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.ChoixLangue = New System.Windows.Forms.ComboBox
Me.CmdOk = New System.Windows.Forms.Button
Me.CmdCancel = New System.Windows.Forms.Button
Me.Frame1 = New System.Windows.Forms.GroupBox
Me.Picture1 = New System.Windows.Forms.PictureBox
Me.EvvotroPluginInfos = New System.Windows.Forms.Label
Me.ByCompany = New System.Windows.Forms.Label
Me.RunningUnder = New System.Windows.Forms.Label
Me.CurrentPart = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me.Line1 = New System.Windows.Forms.Label
Me.Line2 = New System.Windows.Forms.Label
Me.Line3 = New System.Windows.Forms.Label
Me.Line4 = New System.Windows.Forms.Label
Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
Me.Frame1.SuspendLayout()
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'ChoixLangue
'
Me.ChoixLangue.BackColor = System.Drawing.SystemColors.Window
Me.ChoixLangue.Cursor = System.Windows.Forms.Cursors.Default
Me.ChoixLangue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.ChoixLangue.ForeColor = System.Drawing.SystemColors.WindowText
Me.ChoixLangue.Location = New System.Drawing.Point(120, 104)
Me.ChoixLangue.Name = "ChoixLangue"
Me.ChoixLangue.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ChoixLangue.Size = New System.Drawing.Size(177, 21)
Me.ChoixLangue.TabIndex = 8
'
'CmdOk
'
Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
Me.CmdOk.Location = New System.Drawing.Point(0, 136)
Me.CmdOk.Name = "CmdOk"
Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CmdOk.Size = New System.Drawing.Size(81, 25)
Me.CmdOk.TabIndex = 7
Me.CmdOk.Text = "CmdOk"
Me.CmdOk.UseVisualStyleBackColor = False
'
'CmdCancel
'
Me.CmdCancel.BackColor = System.Drawing.SystemColors.Control
Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Default
Me.CmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
Me.CmdCancel.Location = New System.Drawing.Point(328, 136)
Me.CmdCancel.Name = "CmdCancel"
Me.CmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CmdCancel.Size = New System.Drawing.Size(81, 25)
Me.CmdCancel.TabIndex = 6
Me.CmdCancel.Text = "CmdCancel"
Me.CmdCancel.UseVisualStyleBackColor = False
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.Picture1)
Me.Frame1.Controls.Add(Me.EvvotroPluginInfos)
Me.Frame1.Controls.Add(Me.ByCompany)
Me.Frame1.Controls.Add(Me.RunningUnder)
Me.Frame1.Controls.Add(Me.CurrentPart)
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(0, 0)
Me.Frame1.Name = "Frame1"
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(409, 89)
Me.Frame1.TabIndex = 0
Me.Frame1.TabStop = False
'
'Picture1
'
Me.Picture1.BackColor = System.Drawing.SystemColors.Window
Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
Me.Picture1.Location = New System.Drawing.Point(334, 15)
Me.Picture1.Name = "Picture1"
Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Picture1.Size = New System.Drawing.Size(65, 65)
Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
Me.Picture1.TabIndex = 1
Me.Picture1.TabStop = False
'
'EvvotroPluginInfos
'
Me.EvvotroPluginInfos.BackColor = System.Drawing.SystemColors.Control
Me.EvvotroPluginInfos.Cursor = System.Windows.Forms.Cursors.Default
Me.EvvotroPluginInfos.ForeColor = System.Drawing.SystemColors.ControlText
Me.EvvotroPluginInfos.Location = New System.Drawing.Point(8, 8)
Me.EvvotroPluginInfos.Name = "EvvotroPluginInfos"
Me.EvvotroPluginInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.EvvotroPluginInfos.Size = New System.Drawing.Size(329, 17)
Me.EvvotroPluginInfos.TabIndex = 5
Me.EvvotroPluginInfos.Text = "EvvotroPluginInfos"
'
'ByCompany
'
Me.ByCompany.BackColor = System.Drawing.SystemColors.Control
Me.ByCompany.Cursor = System.Windows.Forms.Cursors.Default
Me.ByCompany.ForeColor = System.Drawing.SystemColors.ControlText
Me.ByCompany.Location = New System.Drawing.Point(8, 24)
Me.ByCompany.Name = "ByCompany"
Me.ByCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ByCompany.Size = New System.Drawing.Size(329, 17)
Me.ByCompany.TabIndex = 4
Me.ByCompany.Text = "ByCompany"
'
'RunningUnder
'
Me.RunningUnder.BackColor = System.Drawing.SystemColors.Control
Me.RunningUnder.Cursor = System.Windows.Forms.Cursors.Default
Me.RunningUnder.ForeColor = System.Drawing.SystemColors.ControlText
Me.RunningUnder.Location = New System.Drawing.Point(8, 40)
Me.RunningUnder.Name = "RunningUnder"
Me.RunningUnder.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.RunningUnder.Size = New System.Drawing.Size(329, 17)
Me.RunningUnder.TabIndex = 3
Me.RunningUnder.Text = "RunningUnder"
'
'CurrentPart
'
Me.CurrentPart.BackColor = System.Drawing.SystemColors.Control
Me.CurrentPart.Cursor = System.Windows.Forms.Cursors.Default
Me.CurrentPart.ForeColor = System.Drawing.SystemColors.ControlText
Me.CurrentPart.Location = New System.Drawing.Point(8, 56)
Me.CurrentPart.Name = "CurrentPart"
Me.CurrentPart.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CurrentPart.Size = New System.Drawing.Size(329, 25)
Me.CurrentPart.TabIndex = 2
Me.CurrentPart.Text = "CurrentPart"
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(8, 104)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(105, 17)
Me.Label1.TabIndex = 9
Me.Label1.Text = "Label1"
'
'Line1
'
Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
Me.Line1.Location = New System.Drawing.Point(0, 96)
Me.Line1.Name = "Line1"
Me.Line1.Size = New System.Drawing.Size(408, 1)
Me.Line1.TabIndex = 10
'
'Line2
'
Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
Me.Line2.Location = New System.Drawing.Point(0, 128)
Me.Line2.Name = "Line2"
Me.Line2.Size = New System.Drawing.Size(408, 1)
Me.Line2.TabIndex = 11
'
'Line3
'
Me.Line3.BackColor = System.Drawing.SystemColors.WindowText
Me.Line3.Location = New System.Drawing.Point(408, 96)
Me.Line3.Name = "Line3"
Me.Line3.Size = New System.Drawing.Size(1, 32)
Me.Line3.TabIndex = 12
'
'Line4
'
Me.Line4.BackColor = System.Drawing.SystemColors.WindowText
Me.Line4.Location = New System.Drawing.Point(0, 96)
Me.Line4.Name = "Line4"
Me.Line4.Size = New System.Drawing.Size(1, 32)
Me.Line4.TabIndex = 13
'
'ImageList1
'
Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
Me.ImageList1.Images.SetKeyName(0, "default.bmp")
Me.ImageList1.Images.SetKeyName(1, "Aldaria.bmp")
Me.ImageList1.Images.SetKeyName(2, "Goelan.bmp")
'
'FrmOptions
'
Me.AcceptButton = Me.CmdOk
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(410, 162)
Me.Controls.Add(Me.ChoixLangue)
Me.Controls.Add(Me.CmdOk)
Me.Controls.Add(Me.CmdCancel)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.Line1)
Me.Controls.Add(Me.Line2)
Me.Controls.Add(Me.Line3)
Me.Controls.Add(Me.Line4)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(3, 22)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "FrmOptions"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Form1"
Me.Frame1.ResumeLayout(False)
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
#End Region 
End Class
