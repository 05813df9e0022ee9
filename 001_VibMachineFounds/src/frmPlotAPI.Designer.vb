<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlotAPI
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuPlotType_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuPlotType_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPlotTypeM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuRotateM_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	
	Public WithEvents cmdPlanes As System.Windows.Forms.Button
	Public WithEvents cmdPlot_0 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_1 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_2 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_3 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_4 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_5 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_6 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_7 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_8 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_9 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_10 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_11 As System.Windows.Forms.Button
	Public WithEvents txtRotn_0 As System.Windows.Forms.TextBox
	Public WithEvents txtRotn_1 As System.Windows.Forms.TextBox
	Public WithEvents txtRotn_2 As System.Windows.Forms.TextBox
	Public WithEvents cmdPlot_12 As System.Windows.Forms.Button
	Public WithEvents txtThetaIncrement As System.Windows.Forms.TextBox
	Public WithEvents chkPlot_0 As System.Windows.Forms.CheckBox
	Public WithEvents cmdPlot_14 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_13 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_15 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_16 As System.Windows.Forms.Button
	Public WithEvents cmdPlot_17 As System.Windows.Forms.Button
	Public WithEvents _lblPlanes_1 As System.Windows.Forms.Label
	Public WithEvents _lblPlanes_0 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdRotationPointApply As System.Windows.Forms.Button
	Public WithEvents cmdRotationPointCancel As System.Windows.Forms.Button
	Public WithEvents txtRotationPoint As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents fraRotationPoint As System.Windows.Forms.GroupBox
	Public WithEvents chkPlot_2 As System.Windows.Forms.CheckBox
	Public WithEvents Timer0 As System.Windows.Forms.Timer
	Public WithEvents picPlot As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents Timer2 As System.Windows.Forms.Timer
	Friend WithEvents Timer3 As System.Windows.Forms.Timer
	Friend WithEvents Timer4 As System.Windows.Forms.Timer
	Friend WithEvents Timer5 As System.Windows.Forms.Timer
	Friend WithEvents Timer6 As System.Windows.Forms.Timer
	Friend WithEvents Timer7 As System.Windows.Forms.Timer
	Friend WithEvents Timer8 As System.Windows.Forms.Timer
	Friend WithEvents Timer9 As System.Windows.Forms.Timer
	Friend WithEvents Timer10 As System.Windows.Forms.Timer
	Friend WithEvents Timer11 As System.Windows.Forms.Timer
    Public WithEvents chkPlot_1 As System.Windows.Forms.CheckBox
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents chkHiLightShape As System.Windows.Forms.CheckBox
    Friend WithEvents cmdHelpPlot As System.Windows.Forms.Button
    '  You can modify the procedures in this area with
    '  the Windows Form Designer.  Do not modify them
    '  with the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlotAPI))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPlot_12 = New System.Windows.Forms.Button
        Me.cmdPlot_14 = New System.Windows.Forms.Button
        Me.cmdPlot_13 = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFileM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPlotTypeM = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuPlotType_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuPlotType_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuRotateM_0 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cmdHelpPlot = New System.Windows.Forms.Button
        Me.chkHiLightShape = New System.Windows.Forms.CheckBox
        Me.chkPlot_1 = New System.Windows.Forms.CheckBox
        Me.chkPlot_2 = New System.Windows.Forms.CheckBox
        Me.cmdPlanes = New System.Windows.Forms.Button
        Me.cmdPlot_0 = New System.Windows.Forms.Button
        Me.cmdPlot_1 = New System.Windows.Forms.Button
        Me.cmdPlot_2 = New System.Windows.Forms.Button
        Me.cmdPlot_3 = New System.Windows.Forms.Button
        Me.cmdPlot_4 = New System.Windows.Forms.Button
        Me.cmdPlot_5 = New System.Windows.Forms.Button
        Me.cmdPlot_6 = New System.Windows.Forms.Button
        Me.cmdPlot_7 = New System.Windows.Forms.Button
        Me.cmdPlot_8 = New System.Windows.Forms.Button
        Me.cmdPlot_9 = New System.Windows.Forms.Button
        Me.cmdPlot_10 = New System.Windows.Forms.Button
        Me.cmdPlot_11 = New System.Windows.Forms.Button
        Me.txtRotn_0 = New System.Windows.Forms.TextBox
        Me.txtRotn_1 = New System.Windows.Forms.TextBox
        Me.txtRotn_2 = New System.Windows.Forms.TextBox
        Me.txtThetaIncrement = New System.Windows.Forms.TextBox
        Me.chkPlot_0 = New System.Windows.Forms.CheckBox
        Me.cmdPlot_15 = New System.Windows.Forms.Button
        Me.cmdPlot_16 = New System.Windows.Forms.Button
        Me.cmdPlot_17 = New System.Windows.Forms.Button
        Me._lblPlanes_1 = New System.Windows.Forms.Label
        Me._lblPlanes_0 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraRotationPoint = New System.Windows.Forms.GroupBox
        Me.cmdRotationPointApply = New System.Windows.Forms.Button
        Me.cmdRotationPointCancel = New System.Windows.Forms.Button
        Me.txtRotationPoint = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Timer0 = New System.Windows.Forms.Timer(Me.components)
        Me.picPlot = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer11 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.MainMenu1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fraRotationPoint.SuspendLayout()
        CType(Me.picPlot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPlot_12
        '
        Me.cmdPlot_12.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_12.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_12.Location = New System.Drawing.Point(14, 282)
        Me.cmdPlot_12.Name = "cmdPlot_12"
        Me.cmdPlot_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_12.Size = New System.Drawing.Size(46, 23)
        Me.cmdPlot_12.TabIndex = 17
        Me.cmdPlot_12.Text = "Iso"
        Me.ToolTip1.SetToolTip(Me.cmdPlot_12, " Angles set to 45 ")
        Me.cmdPlot_12.UseVisualStyleBackColor = True
        '
        'cmdPlot_14
        '
        Me.cmdPlot_14.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_14.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_14.Location = New System.Drawing.Point(13, 254)
        Me.cmdPlot_14.Name = "cmdPlot_14"
        Me.cmdPlot_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_14.Size = New System.Drawing.Size(94, 23)
        Me.cmdPlot_14.TabIndex = 14
        Me.cmdPlot_14.Text = "User angles"
        Me.ToolTip1.SetToolTip(Me.cmdPlot_14, " Enter rotation angles and press this to re-plot ")
        Me.cmdPlot_14.UseVisualStyleBackColor = True
        '
        'cmdPlot_13
        '
        Me.cmdPlot_13.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_13.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_13.Location = New System.Drawing.Point(61, 282)
        Me.cmdPlot_13.Name = "cmdPlot_13"
        Me.cmdPlot_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_13.Size = New System.Drawing.Size(46, 23)
        Me.cmdPlot_13.TabIndex = 13
        Me.cmdPlot_13.Text = "Sanity"
        Me.ToolTip1.SetToolTip(Me.cmdPlot_13, " Angles set to zero ")
        Me.cmdPlot_13.UseVisualStyleBackColor = True
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileM, Me.mnuPlotTypeM, Me._mnuRotateM_0, Me.mnuPrintM, Me.mnuClose})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(709, 24)
        Me.MainMenu1.TabIndex = 11
        '
        'mnuFileM
        '
        Me.mnuFileM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExit})
        Me.mnuFileM.Name = "mnuFileM"
        Me.mnuFileM.Size = New System.Drawing.Size(37, 20)
        Me.mnuFileM.Text = "File"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuFileExit.Text = "Exit"
        '
        'mnuPlotTypeM
        '
        Me.mnuPlotTypeM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuPlotType_0, Me._mnuPlotType_1})
        Me.mnuPlotTypeM.Name = "mnuPlotTypeM"
        Me.mnuPlotTypeM.Size = New System.Drawing.Size(72, 20)
        Me.mnuPlotTypeM.Text = "Plot type  "
        Me.mnuPlotTypeM.Visible = False
        '
        '_mnuPlotType_0
        '
        Me._mnuPlotType_0.Checked = True
        Me._mnuPlotType_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me._mnuPlotType_0.Name = "_mnuPlotType_0"
        Me._mnuPlotType_0.Size = New System.Drawing.Size(120, 22)
        Me._mnuPlotType_0.Text = "Wire line"
        '
        '_mnuPlotType_1
        '
        Me._mnuPlotType_1.Name = "_mnuPlotType_1"
        Me._mnuPlotType_1.Size = New System.Drawing.Size(120, 22)
        Me._mnuPlotType_1.Text = "Shaded"
        '
        '_mnuRotateM_0
        '
        Me._mnuRotateM_0.Name = "_mnuRotateM_0"
        Me._mnuRotateM_0.Size = New System.Drawing.Size(95, 20)
        Me._mnuRotateM_0.Text = "Rotation point"
        Me._mnuRotateM_0.Visible = False
        '
        'mnuPrintM
        '
        Me.mnuPrintM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuPrintPreview})
        Me.mnuPrintM.Name = "mnuPrintM"
        Me.mnuPrintM.Size = New System.Drawing.Size(44, 20)
        Me.mnuPrintM.Text = "Print"
        '
        'mnuPrint
        '
        Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(143, 22)
        Me.mnuPrint.Text = "Print"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Image = CType(resources.GetObject("mnuPrintPreview.Image"), System.Drawing.Image)
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.Size = New System.Drawing.Size(143, 22)
        Me.mnuPrintPreview.Text = "Print preview"
        '
        'mnuClose
        '
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(37, 20)
        Me.mnuClose.Text = "Exit"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Frame1.Controls.Add(Me.cmdHelpPlot)
        Me.Frame1.Controls.Add(Me.chkHiLightShape)
        Me.Frame1.Controls.Add(Me.chkPlot_1)
        Me.Frame1.Controls.Add(Me.chkPlot_2)
        Me.Frame1.Controls.Add(Me.cmdPlanes)
        Me.Frame1.Controls.Add(Me.cmdPlot_0)
        Me.Frame1.Controls.Add(Me.cmdPlot_1)
        Me.Frame1.Controls.Add(Me.cmdPlot_2)
        Me.Frame1.Controls.Add(Me.cmdPlot_3)
        Me.Frame1.Controls.Add(Me.cmdPlot_4)
        Me.Frame1.Controls.Add(Me.cmdPlot_5)
        Me.Frame1.Controls.Add(Me.cmdPlot_6)
        Me.Frame1.Controls.Add(Me.cmdPlot_7)
        Me.Frame1.Controls.Add(Me.cmdPlot_8)
        Me.Frame1.Controls.Add(Me.cmdPlot_9)
        Me.Frame1.Controls.Add(Me.cmdPlot_10)
        Me.Frame1.Controls.Add(Me.cmdPlot_11)
        Me.Frame1.Controls.Add(Me.txtRotn_0)
        Me.Frame1.Controls.Add(Me.txtRotn_1)
        Me.Frame1.Controls.Add(Me.txtRotn_2)
        Me.Frame1.Controls.Add(Me.cmdPlot_12)
        Me.Frame1.Controls.Add(Me.txtThetaIncrement)
        Me.Frame1.Controls.Add(Me.chkPlot_0)
        Me.Frame1.Controls.Add(Me.cmdPlot_14)
        Me.Frame1.Controls.Add(Me.cmdPlot_13)
        Me.Frame1.Controls.Add(Me.cmdPlot_15)
        Me.Frame1.Controls.Add(Me.cmdPlot_16)
        Me.Frame1.Controls.Add(Me.cmdPlot_17)
        Me.Frame1.Controls.Add(Me._lblPlanes_1)
        Me.Frame1.Controls.Add(Me._lblPlanes_0)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 21)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(124, 544)
        Me.Frame1.TabIndex = 9
        Me.Frame1.TabStop = False
        '
        'cmdHelpPlot
        '
        Me.cmdHelpPlot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelpPlot.Location = New System.Drawing.Point(56, 10)
        Me.cmdHelpPlot.Name = "cmdHelpPlot"
        Me.cmdHelpPlot.Size = New System.Drawing.Size(18, 20)
        Me.cmdHelpPlot.TabIndex = 12
        Me.cmdHelpPlot.Text = "?"
        Me.cmdHelpPlot.UseVisualStyleBackColor = True
        Me.cmdHelpPlot.Visible = False
        '
        'chkHiLightShape
        '
        Me.chkHiLightShape.AutoSize = True
        Me.chkHiLightShape.Location = New System.Drawing.Point(9, 484)
        Me.chkHiLightShape.Name = "chkHiLightShape"
        Me.chkHiLightShape.Size = New System.Drawing.Size(103, 17)
        Me.chkHiLightShape.TabIndex = 45
        Me.chkHiLightShape.Text = "Show the shape"
        Me.chkHiLightShape.UseVisualStyleBackColor = True
        '
        'chkPlot_1
        '
        Me.chkPlot_1.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlot_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPlot_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlot_1.Location = New System.Drawing.Point(6, 56)
        Me.chkPlot_1.Name = "chkPlot_1"
        Me.chkPlot_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPlot_1.Size = New System.Drawing.Size(112, 24)
        Me.chkPlot_1.TabIndex = 44
        Me.chkPlot_1.Text = "Solid plot equipt."
        Me.chkPlot_1.UseVisualStyleBackColor = False
        '
        'chkPlot_2
        '
        Me.chkPlot_2.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlot_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPlot_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlot_2.Location = New System.Drawing.Point(6, 80)
        Me.chkPlot_2.Name = "chkPlot_2"
        Me.chkPlot_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPlot_2.Size = New System.Drawing.Size(112, 18)
        Me.chkPlot_2.TabIndex = 2
        Me.chkPlot_2.Text = "Solid plot founds."
        Me.chkPlot_2.UseVisualStyleBackColor = False
        '
        'cmdPlanes
        '
        Me.cmdPlanes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlanes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlanes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlanes.Location = New System.Drawing.Point(9, 507)
        Me.cmdPlanes.Name = "cmdPlanes"
        Me.cmdPlanes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlanes.Size = New System.Drawing.Size(102, 22)
        Me.cmdPlanes.TabIndex = 43
        Me.cmdPlanes.Text = "Clear planes"
        Me.cmdPlanes.UseVisualStyleBackColor = True
        '
        'cmdPlot_0
        '
        Me.cmdPlot_0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_0.Image = CType(resources.GetObject("cmdPlot_0.Image"), System.Drawing.Image)
        Me.cmdPlot_0.Location = New System.Drawing.Point(49, 312)
        Me.cmdPlot_0.Name = "cmdPlot_0"
        Me.cmdPlot_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_0.Size = New System.Drawing.Size(25, 25)
        Me.cmdPlot_0.TabIndex = 32
        Me.cmdPlot_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_0.UseVisualStyleBackColor = False
        '
        'cmdPlot_1
        '
        Me.cmdPlot_1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_1.Image = CType(resources.GetObject("cmdPlot_1.Image"), System.Drawing.Image)
        Me.cmdPlot_1.Location = New System.Drawing.Point(86, 339)
        Me.cmdPlot_1.Name = "cmdPlot_1"
        Me.cmdPlot_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_1.Size = New System.Drawing.Size(25, 25)
        Me.cmdPlot_1.TabIndex = 31
        Me.cmdPlot_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_1.UseVisualStyleBackColor = False
        '
        'cmdPlot_2
        '
        Me.cmdPlot_2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_2.Image = CType(resources.GetObject("cmdPlot_2.Image"), System.Drawing.Image)
        Me.cmdPlot_2.Location = New System.Drawing.Point(49, 367)
        Me.cmdPlot_2.Name = "cmdPlot_2"
        Me.cmdPlot_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_2.Size = New System.Drawing.Size(25, 25)
        Me.cmdPlot_2.TabIndex = 30
        Me.cmdPlot_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_2.UseVisualStyleBackColor = False
        '
        'cmdPlot_3
        '
        Me.cmdPlot_3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_3.Image = CType(resources.GetObject("cmdPlot_3.Image"), System.Drawing.Image)
        Me.cmdPlot_3.Location = New System.Drawing.Point(10, 339)
        Me.cmdPlot_3.Name = "cmdPlot_3"
        Me.cmdPlot_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_3.Size = New System.Drawing.Size(25, 25)
        Me.cmdPlot_3.TabIndex = 29
        Me.cmdPlot_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_3.UseVisualStyleBackColor = False
        '
        'cmdPlot_4
        '
        Me.cmdPlot_4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_4.Image = CType(resources.GetObject("cmdPlot_4.Image"), System.Drawing.Image)
        Me.cmdPlot_4.Location = New System.Drawing.Point(36, 339)
        Me.cmdPlot_4.Name = "cmdPlot_4"
        Me.cmdPlot_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_4.Size = New System.Drawing.Size(25, 25)
        Me.cmdPlot_4.TabIndex = 28
        Me.cmdPlot_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_4.UseVisualStyleBackColor = False
        '
        'cmdPlot_5
        '
        Me.cmdPlot_5.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_5.Image = CType(resources.GetObject("cmdPlot_5.Image"), System.Drawing.Image)
        Me.cmdPlot_5.Location = New System.Drawing.Point(62, 339)
        Me.cmdPlot_5.Name = "cmdPlot_5"
        Me.cmdPlot_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_5.Size = New System.Drawing.Size(22, 25)
        Me.cmdPlot_5.TabIndex = 27
        Me.cmdPlot_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_5.UseVisualStyleBackColor = False
        '
        'cmdPlot_6
        '
        Me.cmdPlot_6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_6.Image = CType(resources.GetObject("cmdPlot_6.Image"), System.Drawing.Image)
        Me.cmdPlot_6.Location = New System.Drawing.Point(13, 180)
        Me.cmdPlot_6.Name = "cmdPlot_6"
        Me.cmdPlot_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_6.Size = New System.Drawing.Size(31, 25)
        Me.cmdPlot_6.TabIndex = 26
        Me.cmdPlot_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_6.UseVisualStyleBackColor = False
        '
        'cmdPlot_7
        '
        Me.cmdPlot_7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_7.Image = CType(resources.GetObject("cmdPlot_7.Image"), System.Drawing.Image)
        Me.cmdPlot_7.Location = New System.Drawing.Point(43, 180)
        Me.cmdPlot_7.Name = "cmdPlot_7"
        Me.cmdPlot_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_7.Size = New System.Drawing.Size(31, 25)
        Me.cmdPlot_7.TabIndex = 25
        Me.cmdPlot_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_7.UseVisualStyleBackColor = False
        '
        'cmdPlot_8
        '
        Me.cmdPlot_8.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_8.Image = CType(resources.GetObject("cmdPlot_8.Image"), System.Drawing.Image)
        Me.cmdPlot_8.Location = New System.Drawing.Point(73, 180)
        Me.cmdPlot_8.Name = "cmdPlot_8"
        Me.cmdPlot_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_8.Size = New System.Drawing.Size(31, 25)
        Me.cmdPlot_8.TabIndex = 24
        Me.cmdPlot_8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_8.UseVisualStyleBackColor = False
        '
        'cmdPlot_9
        '
        Me.cmdPlot_9.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_9.Image = CType(resources.GetObject("cmdPlot_9.Image"), System.Drawing.Image)
        Me.cmdPlot_9.Location = New System.Drawing.Point(13, 204)
        Me.cmdPlot_9.Name = "cmdPlot_9"
        Me.cmdPlot_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_9.Size = New System.Drawing.Size(31, 25)
        Me.cmdPlot_9.TabIndex = 23
        Me.cmdPlot_9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_9.UseVisualStyleBackColor = False
        '
        'cmdPlot_10
        '
        Me.cmdPlot_10.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_10.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_10.Image = CType(resources.GetObject("cmdPlot_10.Image"), System.Drawing.Image)
        Me.cmdPlot_10.Location = New System.Drawing.Point(43, 204)
        Me.cmdPlot_10.Name = "cmdPlot_10"
        Me.cmdPlot_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_10.Size = New System.Drawing.Size(31, 25)
        Me.cmdPlot_10.TabIndex = 22
        Me.cmdPlot_10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_10.UseVisualStyleBackColor = False
        '
        'cmdPlot_11
        '
        Me.cmdPlot_11.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_11.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_11.Image = CType(resources.GetObject("cmdPlot_11.Image"), System.Drawing.Image)
        Me.cmdPlot_11.Location = New System.Drawing.Point(73, 204)
        Me.cmdPlot_11.Name = "cmdPlot_11"
        Me.cmdPlot_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_11.Size = New System.Drawing.Size(31, 25)
        Me.cmdPlot_11.TabIndex = 21
        Me.cmdPlot_11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPlot_11.UseVisualStyleBackColor = False
        '
        'txtRotn_0
        '
        Me.txtRotn_0.AcceptsReturn = True
        Me.txtRotn_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtRotn_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRotn_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRotn_0.Location = New System.Drawing.Point(13, 231)
        Me.txtRotn_0.MaxLength = 0
        Me.txtRotn_0.Name = "txtRotn_0"
        Me.txtRotn_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRotn_0.Size = New System.Drawing.Size(31, 20)
        Me.txtRotn_0.TabIndex = 20
        '
        'txtRotn_1
        '
        Me.txtRotn_1.AcceptsReturn = True
        Me.txtRotn_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtRotn_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRotn_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRotn_1.Location = New System.Drawing.Point(43, 231)
        Me.txtRotn_1.MaxLength = 0
        Me.txtRotn_1.Name = "txtRotn_1"
        Me.txtRotn_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRotn_1.Size = New System.Drawing.Size(31, 20)
        Me.txtRotn_1.TabIndex = 19
        '
        'txtRotn_2
        '
        Me.txtRotn_2.AcceptsReturn = True
        Me.txtRotn_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtRotn_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRotn_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRotn_2.Location = New System.Drawing.Point(73, 231)
        Me.txtRotn_2.MaxLength = 0
        Me.txtRotn_2.Name = "txtRotn_2"
        Me.txtRotn_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRotn_2.Size = New System.Drawing.Size(31, 20)
        Me.txtRotn_2.TabIndex = 18
        '
        'txtThetaIncrement
        '
        Me.txtThetaIncrement.AcceptsReturn = True
        Me.txtThetaIncrement.BackColor = System.Drawing.SystemColors.Window
        Me.txtThetaIncrement.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtThetaIncrement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtThetaIncrement.Location = New System.Drawing.Point(70, 153)
        Me.txtThetaIncrement.MaxLength = 0
        Me.txtThetaIncrement.Name = "txtThetaIncrement"
        Me.txtThetaIncrement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtThetaIncrement.Size = New System.Drawing.Size(34, 20)
        Me.txtThetaIncrement.TabIndex = 16
        Me.txtThetaIncrement.Text = "5"
        '
        'chkPlot_0
        '
        Me.chkPlot_0.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlot_0.Checked = True
        Me.chkPlot_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlot_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPlot_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlot_0.Location = New System.Drawing.Point(6, 31)
        Me.chkPlot_0.Name = "chkPlot_0"
        Me.chkPlot_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPlot_0.Size = New System.Drawing.Size(112, 27)
        Me.chkPlot_0.TabIndex = 15
        Me.chkPlot_0.Text = "Slab nodes / Piles"
        Me.chkPlot_0.UseVisualStyleBackColor = False
        '
        'cmdPlot_15
        '
        Me.cmdPlot_15.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_15.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_15.Location = New System.Drawing.Point(11, 126)
        Me.cmdPlot_15.Name = "cmdPlot_15"
        Me.cmdPlot_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_15.Size = New System.Drawing.Size(36, 20)
        Me.cmdPlot_15.TabIndex = 12
        Me.cmdPlot_15.Text = "X-Y"
        Me.cmdPlot_15.UseVisualStyleBackColor = True
        '
        'cmdPlot_16
        '
        Me.cmdPlot_16.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_16.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_16.Location = New System.Drawing.Point(47, 126)
        Me.cmdPlot_16.Name = "cmdPlot_16"
        Me.cmdPlot_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_16.Size = New System.Drawing.Size(36, 20)
        Me.cmdPlot_16.TabIndex = 11
        Me.cmdPlot_16.Text = "X-Z"
        Me.cmdPlot_16.UseVisualStyleBackColor = True
        '
        'cmdPlot_17
        '
        Me.cmdPlot_17.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlot_17.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlot_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlot_17.Location = New System.Drawing.Point(83, 126)
        Me.cmdPlot_17.Name = "cmdPlot_17"
        Me.cmdPlot_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPlot_17.Size = New System.Drawing.Size(36, 20)
        Me.cmdPlot_17.TabIndex = 10
        Me.cmdPlot_17.Text = "Y-Z"
        Me.cmdPlot_17.UseVisualStyleBackColor = True
        '
        '_lblPlanes_1
        '
        Me._lblPlanes_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblPlanes_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPlanes_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPlanes_1.Location = New System.Drawing.Point(6, 422)
        Me._lblPlanes_1.Name = "_lblPlanes_1"
        Me._lblPlanes_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPlanes_1.Size = New System.Drawing.Size(113, 59)
        Me._lblPlanes_1.TabIndex = 42
        Me._lblPlanes_1.Text = "Use right mouse click to select a node and highlight common planes."
        '
        '_lblPlanes_0
        '
        Me._lblPlanes_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblPlanes_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPlanes_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPlanes_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPlanes_0.Location = New System.Drawing.Point(6, 407)
        Me._lblPlanes_0.Name = "_lblPlanes_0"
        Me._lblPlanes_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPlanes_0.Size = New System.Drawing.Size(112, 16)
        Me._lblPlanes_0.TabIndex = 41
        Me._lblPlanes_0.Text = "Planes and shape"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(13, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(61, 19)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Inc (deg)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Plot"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(88, 19)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Planes"
        '
        'fraRotationPoint
        '
        Me.fraRotationPoint.BackColor = System.Drawing.SystemColors.Control
        Me.fraRotationPoint.Controls.Add(Me.cmdRotationPointApply)
        Me.fraRotationPoint.Controls.Add(Me.cmdRotationPointCancel)
        Me.fraRotationPoint.Controls.Add(Me.txtRotationPoint)
        Me.fraRotationPoint.Controls.Add(Me.Label8)
        Me.fraRotationPoint.Controls.Add(Me.Label7)
        Me.fraRotationPoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraRotationPoint.Location = New System.Drawing.Point(208, 42)
        Me.fraRotationPoint.Name = "fraRotationPoint"
        Me.fraRotationPoint.Padding = New System.Windows.Forms.Padding(0)
        Me.fraRotationPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraRotationPoint.Size = New System.Drawing.Size(121, 106)
        Me.fraRotationPoint.TabIndex = 3
        Me.fraRotationPoint.TabStop = False
        Me.fraRotationPoint.Text = " Rotation point"
        Me.fraRotationPoint.Visible = False
        '
        'cmdRotationPointApply
        '
        Me.cmdRotationPointApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRotationPointApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRotationPointApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRotationPointApply.Location = New System.Drawing.Point(63, 78)
        Me.cmdRotationPointApply.Name = "cmdRotationPointApply"
        Me.cmdRotationPointApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRotationPointApply.Size = New System.Drawing.Size(49, 22)
        Me.cmdRotationPointApply.TabIndex = 8
        Me.cmdRotationPointApply.Text = "Apply"
        Me.cmdRotationPointApply.UseVisualStyleBackColor = False
        '
        'cmdRotationPointCancel
        '
        Me.cmdRotationPointCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRotationPointCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRotationPointCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRotationPointCancel.Location = New System.Drawing.Point(9, 78)
        Me.cmdRotationPointCancel.Name = "cmdRotationPointCancel"
        Me.cmdRotationPointCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRotationPointCancel.Size = New System.Drawing.Size(49, 22)
        Me.cmdRotationPointCancel.TabIndex = 6
        Me.cmdRotationPointCancel.Text = "Cancel"
        Me.cmdRotationPointCancel.UseVisualStyleBackColor = False
        '
        'txtRotationPoint
        '
        Me.txtRotationPoint.AcceptsReturn = True
        Me.txtRotationPoint.BackColor = System.Drawing.SystemColors.Window
        Me.txtRotationPoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRotationPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRotationPoint.Location = New System.Drawing.Point(51, 21)
        Me.txtRotationPoint.MaxLength = 0
        Me.txtRotationPoint.Name = "txtRotationPoint"
        Me.txtRotationPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRotationPoint.Size = New System.Drawing.Size(67, 20)
        Me.txtRotationPoint.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(103, 31)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "(enter 0 (zero)  to use point 0,0,0)"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(49, 19)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Node"
        '
        'picPlot
        '
        Me.picPlot.BackColor = System.Drawing.Color.White
        Me.picPlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPlot.Cursor = System.Windows.Forms.Cursors.Cross
        Me.picPlot.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPlot.Location = New System.Drawing.Point(136, 27)
        Me.picPlot.Name = "picPlot"
        Me.picPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPlot.Size = New System.Drawing.Size(540, 540)
        Me.picPlot.TabIndex = 0
        Me.picPlot.TabStop = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'frmPlotAPI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(709, 590)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.fraRotationPoint)
        Me.Controls.Add(Me.picPlot)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(180, 129)
        Me.Name = "frmPlotAPI"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmplot3objects"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.fraRotationPoint.ResumeLayout(False)
        Me.fraRotationPoint.PerformLayout()
        CType(Me.picPlot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
