<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Choix_Evvotro_Fic
#Region "Code generé par le Concepteur Windows Form "
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents Check1 As System.Windows.Forms.CheckBox
	Friend WithEvents OpenFile As System.Windows.Forms.PictureBox
	Friend WithEvents Text2 As System.Windows.Forms.TextBox
	Friend WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents CommonDialog1Save As System.Windows.Forms.SaveFileDialog
	Public WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFile As System.Windows.Forms.PictureBox
	Friend WithEvents _Picture2_2 As System.Windows.Forms.PictureBox
	Friend WithEvents _Picture2_1 As System.Windows.Forms.PictureBox
	Friend WithEvents _Picture2_0 As System.Windows.Forms.PictureBox
	Friend WithEvents Line1 As System.Windows.Forms.Label
    'UserControl1 de remplacement à l'aide du Concepteur Windows Form.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
    End Sub
    'UserControl1 remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Choix_Evvotro_Fic))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Check1 = New System.Windows.Forms.CheckBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.Line1 = New System.Windows.Forms.Label
        Me.OpenFile = New System.Windows.Forms.PictureBox
        Me.SaveFile = New System.Windows.Forms.PictureBox
        Me._Picture2_2 = New System.Windows.Forms.PictureBox
        Me._Picture2_1 = New System.Windows.Forms.PictureBox
        Me._Picture2_0 = New System.Windows.Forms.PictureBox
        CType(Me.OpenFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SaveFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Picture2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Picture2_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Picture2_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.SystemColors.Control
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.Location = New System.Drawing.Point(3, 2)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(529, 17)
        Me.Check1.TabIndex = 9
        Me.Check1.Text = "Check1"
        Me.Check1.UseVisualStyleBackColor = False
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(3, 21)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(529, 20)
        Me.Text2.TabIndex = 10
        Me.Text2.Text = "Text2"
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(3, 53)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(529, 20)
        Me.Text1.TabIndex = 12
        Me.Text1.Text = "Text1"
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(-5, 45)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(592, 1)
        Me.Line1.TabIndex = 17
        '
        'OpenFile
        '
        Me.OpenFile.BackColor = System.Drawing.SystemColors.Control
        Me.OpenFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.OpenFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.OpenFile.Image = CType(resources.GetObject("OpenFile.Image"), System.Drawing.Image)
        Me.OpenFile.Location = New System.Drawing.Point(539, 21)
        Me.OpenFile.Name = "OpenFile"
        Me.OpenFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OpenFile.Size = New System.Drawing.Size(24, 24)
        Me.OpenFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OpenFile.TabIndex = 11
        Me.OpenFile.TabStop = False
        '
        'SaveFile
        '
        Me.SaveFile.BackColor = System.Drawing.SystemColors.Control
        Me.SaveFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SaveFile.Image = My.Resources.Resources.floppy
        Me.SaveFile.Location = New System.Drawing.Point(539, 53)
        Me.SaveFile.Name = "SaveFile"
        Me.SaveFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveFile.Size = New System.Drawing.Size(24, 20)
        Me.SaveFile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SaveFile.TabIndex = 13
        Me.SaveFile.TabStop = False
        '
        '_Picture2_2
        '
        Me._Picture2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Picture2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture2_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture2_2.Image = My.Resources.Resources.Cancel
        Me._Picture2_2.Location = New System.Drawing.Point(451, 77)
        Me._Picture2_2.Name = "_Picture2_2"
        Me._Picture2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture2_2.Size = New System.Drawing.Size(39, 25)
        Me._Picture2_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._Picture2_2.TabIndex = 16
        Me._Picture2_2.TabStop = False
        Me._Picture2_2.Visible = False
        '
        '_Picture2_1
        '
        Me._Picture2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Picture2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture2_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture2_1.Image = My.Resources.Resources.Ok_actif
        Me._Picture2_1.Location = New System.Drawing.Point(491, 77)
        Me._Picture2_1.Name = "_Picture2_1"
        Me._Picture2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture2_1.Size = New System.Drawing.Size(40, 25)
        Me._Picture2_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._Picture2_1.TabIndex = 15
        Me._Picture2_1.TabStop = False
        Me._Picture2_1.Visible = False
        '
        '_Picture2_0
        '
        Me._Picture2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Picture2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture2_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture2_0.Image = My.Resources.Resources.ok_repos
        Me._Picture2_0.Location = New System.Drawing.Point(531, 77)
        Me._Picture2_0.Name = "_Picture2_0"
        Me._Picture2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture2_0.Size = New System.Drawing.Size(39, 25)
        Me._Picture2_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._Picture2_0.TabIndex = 14
        Me._Picture2_0.TabStop = False
        Me._Picture2_0.Visible = False
        '
        'Choix_Evvotro_Fic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.OpenFile)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.SaveFile)
        Me.Controls.Add(Me._Picture2_2)
        Me.Controls.Add(Me._Picture2_1)
        Me.Controls.Add(Me._Picture2_0)
        Me.Controls.Add(Me.Line1)
        Me.Name = "Choix_Evvotro_Fic"
        Me.Size = New System.Drawing.Size(576, 107)
        CType(Me.OpenFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SaveFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Picture2_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Picture2_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Picture2_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
