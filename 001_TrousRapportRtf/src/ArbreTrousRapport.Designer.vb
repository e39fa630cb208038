<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ArbreTrousRapport
    Inherits System.Windows.Forms.UserControl
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        UserControl_Initialize()
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArbreTrousRapport))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Rapport = New System.Windows.Forms.RichTextBox
        Me.ListeTrous = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'Rapport
        '
        Me.Rapport.BackColor = System.Drawing.Color.White
        Me.Rapport.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Rapport.Location = New System.Drawing.Point(272, 0)
        Me.Rapport.Name = "Rapport"
        Me.Rapport.ReadOnly = True
        Me.Rapport.Size = New System.Drawing.Size(321, 377)
        Me.Rapport.TabIndex = 1
        Me.Rapport.Text = "Rapport"
        '
        'ListeTrous
        '
        Me.ListeTrous.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListeTrous.ImageIndex = 0
        Me.ListeTrous.ImageList = Me.ImageList1
        Me.ListeTrous.Indent = 22
        Me.ListeTrous.Location = New System.Drawing.Point(0, 0)
        Me.ListeTrous.Name = "ListeTrous"
        Me.ListeTrous.SelectedImageIndex = 0
        Me.ListeTrous.Size = New System.Drawing.Size(265, 377)
        Me.ListeTrous.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(192, Byte))
        Me.ImageList1.Images.SetKeyName(0, "Trou")
        Me.ImageList1.Images.SetKeyName(1, "Trou_on")
        Me.ImageList1.Images.SetKeyName(2, "Trou_on_2")
        Me.ImageList1.Images.SetKeyName(3, "NbTrous")
        Me.ImageList1.Images.SetKeyName(4, "NbTrous_on")
        Me.ImageList1.Images.SetKeyName(5, "NbTrous_on_2")
        Me.ImageList1.Images.SetKeyName(6, "AnglePointe")
        Me.ImageList1.Images.SetKeyName(7, "AnglePointe_on")
        Me.ImageList1.Images.SetKeyName(8, "AnglePointe_on_2")
        Me.ImageList1.Images.SetKeyName(9, "AnglePointeold")
        Me.ImageList1.Images.SetKeyName(10, "AnglePointeold_on")
        Me.ImageList1.Images.SetKeyName(11, "AnglePointeold_on_2")
        Me.ImageList1.Images.SetKeyName(12, "NbTrousold")
        Me.ImageList1.Images.SetKeyName(13, "NbTrousold_on")
        Me.ImageList1.Images.SetKeyName(14, "PercDim")
        Me.ImageList1.Images.SetKeyName(15, "PercDim_on")
        Me.ImageList1.Images.SetKeyName(16, "PercFim_on_2")
        Me.ImageList1.Images.SetKeyName(17, "PercProf")
        Me.ImageList1.Images.SetKeyName(18, "PercProf_on")
        Me.ImageList1.Images.SetKeyName(19, "PercProf_on_2")
        Me.ImageList1.Images.SetKeyName(20, "PercDiam")
        Me.ImageList1.Images.SetKeyName(21, "PercDiam_on")
        Me.ImageList1.Images.SetKeyName(22, "PercDiam_on_2")
        Me.ImageList1.Images.SetKeyName(23, "Informations")
        Me.ImageList1.Images.SetKeyName(24, "Informations_on")
        Me.ImageList1.Images.SetKeyName(25, "Informations_on_2")
        Me.ImageList1.Images.SetKeyName(26, "Taraudage")
        Me.ImageList1.Images.SetKeyName(27, "Taraudage_on")
        Me.ImageList1.Images.SetKeyName(28, "Taraudage_on_2")
        Me.ImageList1.Images.SetKeyName(29, "Racine")
        Me.ImageList1.Images.SetKeyName(30, "Racine_on")
        Me.ImageList1.Images.SetKeyName(31, "Racine_on_2")
        Me.ImageList1.Images.SetKeyName(32, "Lamage")
        Me.ImageList1.Images.SetKeyName(33, "Lamage_on")
        Me.ImageList1.Images.SetKeyName(34, "Lamage_on_2")
        Me.ImageList1.Images.SetKeyName(35, "Percage")
        Me.ImageList1.Images.SetKeyName(36, "Percage_on")
        Me.ImageList1.Images.SetKeyName(37, "Percge_on_2")
        Me.ImageList1.Images.SetKeyName(38, "Normal")
        Me.ImageList1.Images.SetKeyName(39, "Normal_on")
        Me.ImageList1.Images.SetKeyName(40, "Normal_on_2")
        Me.ImageList1.Images.SetKeyName(41, "Position")
        Me.ImageList1.Images.SetKeyName(42, "Position_on")
        Me.ImageList1.Images.SetKeyName(43, "Position_on_2")
        Me.ImageList1.Images.SetKeyName(44, "CentreOld")
        Me.ImageList1.Images.SetKeyName(45, "CentreOld_on")
        Me.ImageList1.Images.SetKeyName(46, "CentreOld_on_2")
        Me.ImageList1.Images.SetKeyName(47, "Centre")
        Me.ImageList1.Images.SetKeyName(48, "Centre_on")
        Me.ImageList1.Images.SetKeyName(49, "Centre_on_2")
        Me.ImageList1.Images.SetKeyName(50, "empty")
        Me.ImageList1.Images.SetKeyName(51, "empty_on")
        Me.ImageList1.Images.SetKeyName(52, "empty_on_2")
        Me.ImageList1.Images.SetKeyName(53, "4502_16.bmp")
        Me.ImageList1.Images.SetKeyName(54, "4502_16_on")
        Me.ImageList1.Images.SetKeyName(55, "4502_16_on_2")
        '
        'ArbreTrousRapport
        '
        Me.Controls.Add(Me.Rapport)
        Me.Controls.Add(Me.ListeTrous)
        Me.Name = "ArbreTrousRapport"
        Me.Size = New System.Drawing.Size(597, 379)
        Me.ResumeLayout(False)

    End Sub
    'UPGRADE_WARNING: La déclaration de "Dispose" remplace un membre "Dispose" dans la classe de base. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="ABED9605-9A56-4CDD-BEF2-5938BD49F1F3"'
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Friend WithEvents Rapport As System.Windows.Forms.RichTextBox
    Friend WithEvents ListeTrous As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
#End Region
End Class
