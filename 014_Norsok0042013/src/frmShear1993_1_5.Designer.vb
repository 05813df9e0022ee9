<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShear1993_1_5
    Inherits System.Windows.Forms.Form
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
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents pic6c As System.Windows.Forms.PictureBox
    Public WithEvents pic6b As System.Windows.Forms.PictureBox
    Public WithEvents pic6a As System.Windows.Forms.PictureBox
    Public WithEvents pic5b As System.Windows.Forms.PictureBox
    Public WithEvents pic5a As System.Windows.Forms.PictureBox
    Public WithEvents chkNoStiffeners As System.Windows.Forms.CheckBox
    Public WithEvents cmdCalcDetails As System.Windows.Forms.Button
    Public WithEvents cboSection8 As System.Windows.Forms.ComboBox
    Public WithEvents txtCend As System.Windows.Forms.TextBox
    Public WithEvents txtAspacing As System.Windows.Forms.TextBox
    Public WithEvents txtSbearing As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents cmd_5a As System.Windows.Forms.Button
    Public WithEvents cmd_5b As System.Windows.Forms.Button
    Public WithEvents cmd_5c As System.Windows.Forms.Button
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmd_6c As System.Windows.Forms.Button
    Public WithEvents cmd_6b As System.Windows.Forms.Button
    Public WithEvents cmd_6a As System.Windows.Forms.Button
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents txtfyf As System.Windows.Forms.TextBox
    Public WithEvents txtfyw As System.Windows.Forms.TextBox
    Public WithEvents txtNed As System.Windows.Forms.TextBox
    Public WithEvents txtMed As System.Windows.Forms.TextBox
    Public WithEvents txtFed As System.Windows.Forms.TextBox
    Public WithEvents lblSection5_1 As System.Windows.Forms.Label
    Public WithEvents lblRes8_1 As System.Windows.Forms.Label
    Public WithEvents lblRes8_2 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail8_1 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents lblRes5 As System.Windows.Forms.Label
    Public WithEvents lblRes6 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail3 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail2 As System.Windows.Forms.Label
    Public WithEvents lblError As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail1 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents lblRes4 As System.Windows.Forms.Label
    Public WithEvents lblRes3 As System.Windows.Forms.Label
    Public WithEvents lblRes2 As System.Windows.Forms.Label
    Public WithEvents lblRes1 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents lblSection As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShear1993_1_5))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_5a = New System.Windows.Forms.Button
        Me.cmd_5b = New System.Windows.Forms.Button
        Me.cmd_5c = New System.Windows.Forms.Button
        Me.cmd_6c = New System.Windows.Forms.Button
        Me.cmd_6b = New System.Windows.Forms.Button
        Me.cmd_6a = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintMSWord = New System.Windows.Forms.ToolStripMenuItem
        Me.pic6c = New System.Windows.Forms.PictureBox
        Me.pic6b = New System.Windows.Forms.PictureBox
        Me.pic6a = New System.Windows.Forms.PictureBox
        Me.pic5b = New System.Windows.Forms.PictureBox
        Me.pic5a = New System.Windows.Forms.PictureBox
        Me.chkNoStiffeners = New System.Windows.Forms.CheckBox
        Me.cmdCalcDetails = New System.Windows.Forms.Button
        Me.cboSection8 = New System.Windows.Forms.ComboBox
        Me.txtCend = New System.Windows.Forms.TextBox
        Me.txtAspacing = New System.Windows.Forms.TextBox
        Me.txtSbearing = New System.Windows.Forms.TextBox
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Label15 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtfyf = New System.Windows.Forms.TextBox
        Me.txtfyw = New System.Windows.Forms.TextBox
        Me.txtNed = New System.Windows.Forms.TextBox
        Me.txtMed = New System.Windows.Forms.TextBox
        Me.txtFed = New System.Windows.Forms.TextBox
        Me.lblSection5_1 = New System.Windows.Forms.Label
        Me.lblRes8_1 = New System.Windows.Forms.Label
        Me.lblRes8_2 = New System.Windows.Forms.Label
        Me.lblPass_Fail8_1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblRes5 = New System.Windows.Forms.Label
        Me.lblRes6 = New System.Windows.Forms.Label
        Me.lblPass_Fail3 = New System.Windows.Forms.Label
        Me.lblPass_Fail2 = New System.Windows.Forms.Label
        Me.lblError = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblPass_Fail1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblRes4 = New System.Windows.Forms.Label
        Me.lblRes3 = New System.Windows.Forms.Label
        Me.lblRes2 = New System.Windows.Forms.Label
        Me.lblRes1 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblSection = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.dlgPrintPreview = New System.Windows.Forms.PrintPreviewDialog
        Me.Label17 = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.txtVed = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.MainMenu1.SuspendLayout()
        CType(Me.pic6c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic6b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic6a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic5b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic5a, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_5a
        '
        Me.cmd_5a.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_5a.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_5a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_5a.Image = CType(resources.GetObject("cmd_5a.Image"), System.Drawing.Image)
        Me.cmd_5a.Location = New System.Drawing.Point(6, 8)
        Me.cmd_5a.Name = "cmd_5a"
        Me.cmd_5a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_5a.Size = New System.Drawing.Size(67, 52)
        Me.cmd_5a.TabIndex = 34
        Me.cmd_5a.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_5a, " a) No end post ")
        Me.cmd_5a.UseVisualStyleBackColor = False
        '
        'cmd_5b
        '
        Me.cmd_5b.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_5b.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_5b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_5b.Image = CType(resources.GetObject("cmd_5b.Image"), System.Drawing.Image)
        Me.cmd_5b.Location = New System.Drawing.Point(77, 8)
        Me.cmd_5b.Name = "cmd_5b"
        Me.cmd_5b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_5b.Size = New System.Drawing.Size(67, 52)
        Me.cmd_5b.TabIndex = 35
        Me.cmd_5b.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_5b, " b) Rigid end post")
        Me.cmd_5b.UseVisualStyleBackColor = False
        '
        'cmd_5c
        '
        Me.cmd_5c.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_5c.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_5c.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_5c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_5c.Image = CType(resources.GetObject("cmd_5c.Image"), System.Drawing.Image)
        Me.cmd_5c.Location = New System.Drawing.Point(148, 8)
        Me.cmd_5c.Name = "cmd_5c"
        Me.cmd_5c.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_5c.Size = New System.Drawing.Size(67, 52)
        Me.cmd_5c.TabIndex = 36
        Me.cmd_5c.Text = "Use section 9.3 manually"
        Me.ToolTip1.SetToolTip(Me.cmd_5c, " c) Non-rigid end post. Not covered by this application ")
        Me.cmd_5c.UseVisualStyleBackColor = False
        '
        'cmd_6c
        '
        Me.cmd_6c.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_6c.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_6c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_6c.Image = CType(resources.GetObject("cmd_6c.Image"), System.Drawing.Image)
        Me.cmd_6c.Location = New System.Drawing.Point(150, 8)
        Me.cmd_6c.Name = "cmd_6c"
        Me.cmd_6c.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_6c.Size = New System.Drawing.Size(67, 52)
        Me.cmd_6c.TabIndex = 39
        Me.cmd_6c.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_6c, " Type (c) ")
        Me.cmd_6c.UseVisualStyleBackColor = False
        '
        'cmd_6b
        '
        Me.cmd_6b.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_6b.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_6b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_6b.Image = CType(resources.GetObject("cmd_6b.Image"), System.Drawing.Image)
        Me.cmd_6b.Location = New System.Drawing.Point(77, 8)
        Me.cmd_6b.Name = "cmd_6b"
        Me.cmd_6b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_6b.Size = New System.Drawing.Size(67, 52)
        Me.cmd_6b.TabIndex = 38
        Me.cmd_6b.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_6b, " Type (b) ")
        Me.cmd_6b.UseVisualStyleBackColor = False
        '
        'cmd_6a
        '
        Me.cmd_6a.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_6a.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_6a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_6a.Image = CType(resources.GetObject("cmd_6a.Image"), System.Drawing.Image)
        Me.cmd_6a.Location = New System.Drawing.Point(6, 8)
        Me.cmd_6a.Name = "cmd_6a"
        Me.cmd_6a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_6a.Size = New System.Drawing.Size(67, 52)
        Me.cmd_6a.TabIndex = 37
        Me.cmd_6a.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmd_6a, " Type (a) ")
        Me.cmd_6a.UseVisualStyleBackColor = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.PrintOutputToolStripMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(470, 24)
        Me.MainMenu1.TabIndex = 54
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuExit.Text = "Exit"
        '
        'PrintOutputToolStripMenuItem
        '
        Me.PrintOutputToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuPrintPreview, Me.mnuPrintMSWord})
        Me.PrintOutputToolStripMenuItem.Name = "PrintOutputToolStripMenuItem"
        Me.PrintOutputToolStripMenuItem.Size = New System.Drawing.Size(85, 20)
        Me.PrintOutputToolStripMenuItem.Text = "Print Output"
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
        'mnuPrintMSWord
        '
        Me.mnuPrintMSWord.Image = CType(resources.GetObject("mnuPrintMSWord.Image"), System.Drawing.Image)
        Me.mnuPrintMSWord.Name = "mnuPrintMSWord"
        Me.mnuPrintMSWord.Size = New System.Drawing.Size(143, 22)
        Me.mnuPrintMSWord.Text = "To MS Word"
        '
        'pic6c
        '
        Me.pic6c.BackColor = System.Drawing.Color.White
        Me.pic6c.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic6c.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic6c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pic6c.Image = CType(resources.GetObject("pic6c.Image"), System.Drawing.Image)
        Me.pic6c.Location = New System.Drawing.Point(469, 256)
        Me.pic6c.Name = "pic6c"
        Me.pic6c.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic6c.Size = New System.Drawing.Size(64, 54)
        Me.pic6c.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic6c.TabIndex = 53
        Me.pic6c.TabStop = False
        Me.pic6c.Visible = False
        '
        'pic6b
        '
        Me.pic6b.BackColor = System.Drawing.Color.White
        Me.pic6b.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic6b.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic6b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pic6b.Image = CType(resources.GetObject("pic6b.Image"), System.Drawing.Image)
        Me.pic6b.Location = New System.Drawing.Point(468, 328)
        Me.pic6b.Name = "pic6b"
        Me.pic6b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic6b.Size = New System.Drawing.Size(64, 54)
        Me.pic6b.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic6b.TabIndex = 52
        Me.pic6b.TabStop = False
        Me.pic6b.Visible = False
        '
        'pic6a
        '
        Me.pic6a.BackColor = System.Drawing.Color.White
        Me.pic6a.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic6a.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic6a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pic6a.Image = CType(resources.GetObject("pic6a.Image"), System.Drawing.Image)
        Me.pic6a.Location = New System.Drawing.Point(474, 169)
        Me.pic6a.Name = "pic6a"
        Me.pic6a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic6a.Size = New System.Drawing.Size(64, 54)
        Me.pic6a.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic6a.TabIndex = 51
        Me.pic6a.TabStop = False
        Me.pic6a.Visible = False
        '
        'pic5b
        '
        Me.pic5b.BackColor = System.Drawing.Color.White
        Me.pic5b.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic5b.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic5b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pic5b.Image = CType(resources.GetObject("pic5b.Image"), System.Drawing.Image)
        Me.pic5b.Location = New System.Drawing.Point(474, 87)
        Me.pic5b.Name = "pic5b"
        Me.pic5b.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic5b.Size = New System.Drawing.Size(64, 54)
        Me.pic5b.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic5b.TabIndex = 50
        Me.pic5b.TabStop = False
        Me.pic5b.Visible = False
        '
        'pic5a
        '
        Me.pic5a.BackColor = System.Drawing.Color.White
        Me.pic5a.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic5a.Cursor = System.Windows.Forms.Cursors.Default
        Me.pic5a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pic5a.Image = CType(resources.GetObject("pic5a.Image"), System.Drawing.Image)
        Me.pic5a.Location = New System.Drawing.Point(474, 30)
        Me.pic5a.Name = "pic5a"
        Me.pic5a.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pic5a.Size = New System.Drawing.Size(64, 54)
        Me.pic5a.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic5a.TabIndex = 49
        Me.pic5a.TabStop = False
        Me.pic5a.Visible = False
        '
        'chkNoStiffeners
        '
        Me.chkNoStiffeners.BackColor = System.Drawing.SystemColors.Control
        Me.chkNoStiffeners.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNoStiffeners.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNoStiffeners.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoStiffeners.Location = New System.Drawing.Point(6, 251)
        Me.chkNoStiffeners.Name = "chkNoStiffeners"
        Me.chkNoStiffeners.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoStiffeners.Size = New System.Drawing.Size(154, 16)
        Me.chkNoStiffeners.TabIndex = 7
        Me.chkNoStiffeners.TabStop = False
        Me.chkNoStiffeners.Text = "No stiffeners "
        Me.chkNoStiffeners.UseVisualStyleBackColor = False
        '
        'cmdCalcDetails
        '
        Me.cmdCalcDetails.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalcDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCalcDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalcDetails.Location = New System.Drawing.Point(246, 468)
        Me.cmdCalcDetails.Name = "cmdCalcDetails"
        Me.cmdCalcDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCalcDetails.Size = New System.Drawing.Size(211, 23)
        Me.cmdCalcDetails.TabIndex = 33
        Me.cmdCalcDetails.Text = "View calculation details"
        Me.cmdCalcDetails.UseVisualStyleBackColor = True
        '
        'cboSection8
        '
        Me.cboSection8.BackColor = System.Drawing.SystemColors.Window
        Me.cboSection8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSection8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSection8.Location = New System.Drawing.Point(243, 318)
        Me.cboSection8.Name = "cboSection8"
        Me.cboSection8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSection8.Size = New System.Drawing.Size(214, 21)
        Me.cboSection8.TabIndex = 31
        Me.cboSection8.Text = "Select utilization"
        '
        'txtCend
        '
        Me.txtCend.AcceptsReturn = True
        Me.txtCend.BackColor = System.Drawing.SystemColors.Window
        Me.txtCend.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCend.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCend.Location = New System.Drawing.Point(147, 198)
        Me.txtCend.MaxLength = 0
        Me.txtCend.Name = "txtCend"
        Me.txtCend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCend.Size = New System.Drawing.Size(67, 20)
        Me.txtCend.TabIndex = 6
        '
        'txtAspacing
        '
        Me.txtAspacing.AcceptsReturn = True
        Me.txtAspacing.BackColor = System.Drawing.SystemColors.Window
        Me.txtAspacing.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAspacing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAspacing.Location = New System.Drawing.Point(147, 272)
        Me.txtAspacing.MaxLength = 0
        Me.txtAspacing.Name = "txtAspacing"
        Me.txtAspacing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAspacing.Size = New System.Drawing.Size(67, 20)
        Me.txtAspacing.TabIndex = 8
        '
        'txtSbearing
        '
        Me.txtSbearing.AcceptsReturn = True
        Me.txtSbearing.BackColor = System.Drawing.SystemColors.Window
        Me.txtSbearing.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSbearing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSbearing.Location = New System.Drawing.Point(147, 223)
        Me.txtSbearing.MaxLength = 0
        Me.txtSbearing.Name = "txtSbearing"
        Me.txtSbearing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSbearing.Size = New System.Drawing.Size(67, 20)
        Me.txtSbearing.TabIndex = 7
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 21)
        Me.SSTab1.Location = New System.Drawing.Point(234, 199)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(229, 95)
        Me.SSTab1.TabIndex = 17
        Me.SSTab1.TabStop = False
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.Controls.Add(Me.Label15)
        Me._SSTab1_TabPage0.Controls.Add(Me.cmd_5a)
        Me._SSTab1_TabPage0.Controls.Add(Me.cmd_5b)
        Me._SSTab1_TabPage0.Controls.Add(Me.cmd_5c)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 25)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(221, 66)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "End supports (5.2)"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(54, 87)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(142, 19)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Figure 5.1, types (a), (b), (c)"
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.Controls.Add(Me.cmd_6c)
        Me._SSTab1_TabPage1.Controls.Add(Me.cmd_6b)
        Me._SSTab1_TabPage1.Controls.Add(Me.cmd_6a)
        Me._SSTab1_TabPage1.Controls.Add(Me.Label14)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 25)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(221, 66)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Transverse forces (6.0)"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(54, 87)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(151, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Figure 6.1, types (a), (b), (c)"
        '
        'txtfyf
        '
        Me.txtfyf.AcceptsReturn = True
        Me.txtfyf.BackColor = System.Drawing.SystemColors.Window
        Me.txtfyf.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfyf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfyf.Location = New System.Drawing.Point(321, 105)
        Me.txtfyf.MaxLength = 0
        Me.txtfyf.Name = "txtfyf"
        Me.txtfyf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfyf.Size = New System.Drawing.Size(64, 20)
        Me.txtfyf.TabIndex = 5
        Me.txtfyf.Text = "Text1"
        '
        'txtfyw
        '
        Me.txtfyw.AcceptsReturn = True
        Me.txtfyw.BackColor = System.Drawing.SystemColors.Window
        Me.txtfyw.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfyw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfyw.Location = New System.Drawing.Point(321, 84)
        Me.txtfyw.MaxLength = 0
        Me.txtfyw.Name = "txtfyw"
        Me.txtfyw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfyw.Size = New System.Drawing.Size(64, 20)
        Me.txtfyw.TabIndex = 4
        Me.txtfyw.Text = "Text1"
        '
        'txtNed
        '
        Me.txtNed.AcceptsReturn = True
        Me.txtNed.BackColor = System.Drawing.SystemColors.Window
        Me.txtNed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNed.Location = New System.Drawing.Point(147, 84)
        Me.txtNed.MaxLength = 0
        Me.txtNed.Name = "txtNed"
        Me.txtNed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNed.Size = New System.Drawing.Size(67, 20)
        Me.txtNed.TabIndex = 0
        Me.txtNed.Text = "txtNed"
        '
        'txtMed
        '
        Me.txtMed.AcceptsReturn = True
        Me.txtMed.BackColor = System.Drawing.SystemColors.Window
        Me.txtMed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMed.Location = New System.Drawing.Point(147, 105)
        Me.txtMed.MaxLength = 0
        Me.txtMed.Name = "txtMed"
        Me.txtMed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMed.Size = New System.Drawing.Size(67, 20)
        Me.txtMed.TabIndex = 1
        Me.txtMed.Text = "txtMed"
        '
        'txtFed
        '
        Me.txtFed.AcceptsReturn = True
        Me.txtFed.BackColor = System.Drawing.SystemColors.Window
        Me.txtFed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFed.Location = New System.Drawing.Point(147, 126)
        Me.txtFed.MaxLength = 0
        Me.txtFed.Name = "txtFed"
        Me.txtFed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFed.Size = New System.Drawing.Size(67, 20)
        Me.txtFed.TabIndex = 2
        Me.txtFed.Text = "txtFed"
        '
        'lblSection5_1
        '
        Me.lblSection5_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblSection5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSection5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSection5_1.Location = New System.Drawing.Point(243, 372)
        Me.lblSection5_1.Name = "lblSection5_1"
        Me.lblSection5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSection5_1.Size = New System.Drawing.Size(214, 31)
        Me.lblSection5_1.TabIndex = 48
        '
        'lblRes8_1
        '
        Me.lblRes8_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblRes8_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRes8_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRes8_1.Location = New System.Drawing.Point(9, 474)
        Me.lblRes8_1.Name = "lblRes8_1"
        Me.lblRes8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRes8_1.Size = New System.Drawing.Size(124, 13)
        Me.lblRes8_1.TabIndex = 47
        '
        'lblRes8_2
        '
        Me.lblRes8_2.BackColor = System.Drawing.SystemColors.Control
        Me.lblRes8_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRes8_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRes8_2.Location = New System.Drawing.Point(141, 474)
        Me.lblRes8_2.Name = "lblRes8_2"
        Me.lblRes8_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRes8_2.Size = New System.Drawing.Size(49, 13)
        Me.lblRes8_2.TabIndex = 46
        '
        'lblPass_Fail8_1
        '
        Me.lblPass_Fail8_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPass_Fail8_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPass_Fail8_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPass_Fail8_1.ForeColor = System.Drawing.Color.White
        Me.lblPass_Fail8_1.Location = New System.Drawing.Point(198, 471)
        Me.lblPass_Fail8_1.Name = "lblPass_Fail8_1"
        Me.lblPass_Fail8_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPass_Fail8_1.Size = New System.Drawing.Size(16, 16)
        Me.lblPass_Fail8_1.TabIndex = 45
        Me.lblPass_Fail8_1.Text = " "
        Me.lblPass_Fail8_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblPass_Fail8_1.Visible = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(9, 450)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(115, 16)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "Results: Section 8"
        '
        'lblRes5
        '
        Me.lblRes5.BackColor = System.Drawing.SystemColors.Control
        Me.lblRes5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRes5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRes5.Location = New System.Drawing.Point(9, 414)
        Me.lblRes5.Name = "lblRes5"
        Me.lblRes5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRes5.Size = New System.Drawing.Size(124, 16)
        Me.lblRes5.TabIndex = 43
        Me.lblRes5.Text = "5"
        '
        'lblRes6
        '
        Me.lblRes6.BackColor = System.Drawing.SystemColors.Control
        Me.lblRes6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRes6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRes6.Location = New System.Drawing.Point(141, 414)
        Me.lblRes6.Name = "lblRes6"
        Me.lblRes6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRes6.Size = New System.Drawing.Size(52, 16)
        Me.lblRes6.TabIndex = 42
        Me.lblRes6.Text = "6"
        '
        'lblPass_Fail3
        '
        Me.lblPass_Fail3.BackColor = System.Drawing.SystemColors.Control
        Me.lblPass_Fail3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPass_Fail3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPass_Fail3.ForeColor = System.Drawing.Color.White
        Me.lblPass_Fail3.Location = New System.Drawing.Point(198, 414)
        Me.lblPass_Fail3.Name = "lblPass_Fail3"
        Me.lblPass_Fail3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPass_Fail3.Size = New System.Drawing.Size(16, 16)
        Me.lblPass_Fail3.TabIndex = 41
        Me.lblPass_Fail3.Text = " "
        Me.lblPass_Fail3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPass_Fail2
        '
        Me.lblPass_Fail2.BackColor = System.Drawing.SystemColors.Control
        Me.lblPass_Fail2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPass_Fail2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPass_Fail2.ForeColor = System.Drawing.Color.White
        Me.lblPass_Fail2.Location = New System.Drawing.Point(198, 393)
        Me.lblPass_Fail2.Name = "lblPass_Fail2"
        Me.lblPass_Fail2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPass_Fail2.Size = New System.Drawing.Size(16, 16)
        Me.lblPass_Fail2.TabIndex = 40
        Me.lblPass_Fail2.Text = " "
        Me.lblPass_Fail2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblError
        '
        Me.lblError.BackColor = System.Drawing.SystemColors.Control
        Me.lblError.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblError.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblError.Location = New System.Drawing.Point(237, 285)
        Me.lblError.Name = "lblError"
        Me.lblError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblError.Size = New System.Drawing.Size(226, 19)
        Me.lblError.TabIndex = 32
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 321)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(229, 16)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Section 8    Flange induced buckling"
        '
        'lblPass_Fail1
        '
        Me.lblPass_Fail1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPass_Fail1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPass_Fail1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPass_Fail1.ForeColor = System.Drawing.Color.White
        Me.lblPass_Fail1.Location = New System.Drawing.Point(198, 372)
        Me.lblPass_Fail1.Name = "lblPass_Fail1"
        Me.lblPass_Fail1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPass_Fail1.Size = New System.Drawing.Size(16, 16)
        Me.lblPass_Fail1.TabIndex = 29
        Me.lblPass_Fail1.Text = " "
        Me.lblPass_Fail1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(9, 183)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(142, 16)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Geometry"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 201)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(133, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "End distance          C     mm"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 275)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(139, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Stiffener spacing           mm. "
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 226)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(136, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Bearing length        Ss    mm"
        '
        'lblRes4
        '
        Me.lblRes4.BackColor = System.Drawing.SystemColors.Control
        Me.lblRes4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRes4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRes4.Location = New System.Drawing.Point(141, 393)
        Me.lblRes4.Name = "lblRes4"
        Me.lblRes4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRes4.Size = New System.Drawing.Size(52, 16)
        Me.lblRes4.TabIndex = 22
        Me.lblRes4.Text = "4"
        '
        'lblRes3
        '
        Me.lblRes3.BackColor = System.Drawing.SystemColors.Control
        Me.lblRes3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRes3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRes3.Location = New System.Drawing.Point(9, 393)
        Me.lblRes3.Name = "lblRes3"
        Me.lblRes3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRes3.Size = New System.Drawing.Size(124, 16)
        Me.lblRes3.TabIndex = 21
        Me.lblRes3.Text = "3"
        '
        'lblRes2
        '
        Me.lblRes2.BackColor = System.Drawing.SystemColors.Control
        Me.lblRes2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRes2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRes2.Location = New System.Drawing.Point(141, 372)
        Me.lblRes2.Name = "lblRes2"
        Me.lblRes2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRes2.Size = New System.Drawing.Size(52, 16)
        Me.lblRes2.TabIndex = 20
        Me.lblRes2.Text = "2"
        '
        'lblRes1
        '
        Me.lblRes1.BackColor = System.Drawing.SystemColors.Control
        Me.lblRes1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRes1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRes1.Location = New System.Drawing.Point(9, 372)
        Me.lblRes1.Name = "lblRes1"
        Me.lblRes1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRes1.Size = New System.Drawing.Size(124, 16)
        Me.lblRes1.TabIndex = 19
        Me.lblRes1.Text = "1"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(9, 351)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(184, 16)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Results : Sections 5 && 6"
        '
        'lblSection
        '
        Me.lblSection.BackColor = System.Drawing.SystemColors.Control
        Me.lblSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSection.Location = New System.Drawing.Point(66, 33)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSection.Size = New System.Drawing.Size(220, 16)
        Me.lblSection.TabIndex = 16
        Me.lblSection.Text = "Label8"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(261, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "fyf     MPa"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(261, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "fyw   MPa"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(217, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Co-incident loads at point of interest"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(55, 16)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Section "
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(133, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Axial:            Ned         kN"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(136, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Moment:       Med        kN-m"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(133, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Shear:          Fed (Fs)   kN"
        '
        'dlgPrint
        '
        Me.dlgPrint.UseEXDialog = True
        '
        'dlgPrintPreview
        '
        Me.dlgPrintPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.dlgPrintPreview.Enabled = True
        Me.dlgPrintPreview.Icon = CType(resources.GetObject("dlgPrintPreview.Icon"), System.Drawing.Icon)
        Me.dlgPrintPreview.Name = "PrintPreviewDialog1"
        Me.dlgPrintPreview.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(233, 181)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(222, 13)
        Me.Label17.TabIndex = 55
        Me.Label17.Text = "Select support or transverse loading condition"
        '
        'txtVed
        '
        Me.txtVed.AcceptsReturn = True
        Me.txtVed.BackColor = System.Drawing.SystemColors.Window
        Me.txtVed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVed.Location = New System.Drawing.Point(147, 148)
        Me.txtVed.MaxLength = 0
        Me.txtVed.Name = "txtVed"
        Me.txtVed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVed.Size = New System.Drawing.Size(67, 20)
        Me.txtVed.TabIndex = 3
        Me.txtVed.Text = "txtVed"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(72, 151)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(70, 15)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "Ved         kN"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(222, 150)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 13)
        Me.Label19.TabIndex = 58
        Me.Label19.Text = "(Used in 7.1(1))"
        '
        'frmShear1993_1_5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(470, 504)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtVed)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.pic6c)
        Me.Controls.Add(Me.pic6b)
        Me.Controls.Add(Me.pic6a)
        Me.Controls.Add(Me.pic5b)
        Me.Controls.Add(Me.pic5a)
        Me.Controls.Add(Me.chkNoStiffeners)
        Me.Controls.Add(Me.cmdCalcDetails)
        Me.Controls.Add(Me.cboSection8)
        Me.Controls.Add(Me.txtCend)
        Me.Controls.Add(Me.txtAspacing)
        Me.Controls.Add(Me.txtSbearing)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.txtfyf)
        Me.Controls.Add(Me.txtfyw)
        Me.Controls.Add(Me.txtNed)
        Me.Controls.Add(Me.txtMed)
        Me.Controls.Add(Me.txtFed)
        Me.Controls.Add(Me.lblSection5_1)
        Me.Controls.Add(Me.lblRes8_1)
        Me.Controls.Add(Me.lblRes8_2)
        Me.Controls.Add(Me.lblPass_Fail8_1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lblRes5)
        Me.Controls.Add(Me.lblRes6)
        Me.Controls.Add(Me.lblPass_Fail3)
        Me.Controls.Add(Me.lblPass_Fail2)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblPass_Fail1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblRes4)
        Me.Controls.Add(Me.lblRes3)
        Me.Controls.Add(Me.lblRes2)
        Me.Controls.Add(Me.lblRes1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblSection)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 57)
        Me.Name = "frmShear1993_1_5"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "BS EN 1993-1-5:2006"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.pic6c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic6b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic6a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic5b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic5a, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PrintOutputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintMSWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Public WithEvents txtVed As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
#End Region
End Class
