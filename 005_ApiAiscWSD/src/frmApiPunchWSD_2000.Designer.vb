<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApiPunchWSD_2000
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		IsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		IsInitializing = False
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
	Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintMSWord As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintOutputM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuXchord As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpProg As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_0 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_1 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_2 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_3 As System.Windows.Forms.Label
	Public WithEvents txtInput_0 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_1 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_2 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_3 As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_5 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_6 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_7 As System.Windows.Forms.Label
	Public WithEvents Label11_0 As System.Windows.Forms.Label
	Public WithEvents txtInput_7 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_8 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_13 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_14 As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents optJoint_0 As System.Windows.Forms.RadioButton
	Public WithEvents optJoint_1 As System.Windows.Forms.RadioButton
	Public WithEvents optJoint_2 As System.Windows.Forms.RadioButton
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents txtInput_15 As System.Windows.Forms.TextBox
	Public WithEvents lblerror As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Pic_geom As System.Windows.Forms.PictureBox
	Public WithEvents fraLoading As System.Windows.Forms.GroupBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents lblLoads_0 As System.Windows.Forms.Label
	Public WithEvents lblLoads_1 As System.Windows.Forms.Label
	Public WithEvents lblLoads_2 As System.Windows.Forms.Label
	Public WithEvents txtInput_4 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_10 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_5 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_11 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_6 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_12 As System.Windows.Forms.TextBox
	Public WithEvents fraStresses As System.Windows.Forms.GroupBox
	Public WithEvents lbl_stresses_0 As System.Windows.Forms.Label
	Public WithEvents lbl_stresses_4 As System.Windows.Forms.Label
	Public WithEvents lbl_stresses_1 As System.Windows.Forms.Label
	Public WithEvents lbl_chord_f_0 As System.Windows.Forms.Label
	Public WithEvents lbl_brace_f_0 As System.Windows.Forms.Label
	Public WithEvents lbl_stresses_2 As System.Windows.Forms.Label
	Public WithEvents lbl_chord_f_1 As System.Windows.Forms.Label
	Public WithEvents lbl_brace_f_1 As System.Windows.Forms.Label
	Public WithEvents lbl_stresses_3 As System.Windows.Forms.Label
	Public WithEvents lbl_chord_f_2 As System.Windows.Forms.Label
	Public WithEvents lbl_brace_f_2 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Lbl_q_h_0 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_h_1 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_h_2 As System.Windows.Forms.Label
	Public WithEvents lbl_h_3 As System.Windows.Forms.Label
	Public WithEvents lbl_h_4 As System.Windows.Forms.Label
	Public WithEvents lbl_h_5 As System.Windows.Forms.Label
	Public WithEvents lbl_h_6 As System.Windows.Forms.Label
	Public WithEvents lbl_h_7 As System.Windows.Forms.Label
	Public WithEvents lbl_h_8 As System.Windows.Forms.Label
	Public WithEvents lbl_units_0 As System.Windows.Forms.Label
	Public WithEvents lbl_units_1 As System.Windows.Forms.Label
	Public WithEvents lblRow_0 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_0 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_3 As System.Windows.Forms.Label
	Public WithEvents lblmQuax As System.Windows.Forms.Label
	Public WithEvents lbl_vp_0 As System.Windows.Forms.Label
	Public WithEvents lbl_cap_0 As System.Windows.Forms.Label
	Public WithEvents lbl_vr_0 As System.Windows.Forms.Label
	Public WithEvents lbl_load_0 As System.Windows.Forms.Label
	Public WithEvents lbl_cap_3 As System.Windows.Forms.Label
	Public WithEvents lbl_nr_0 As System.Windows.Forms.Label
	Public WithEvents lblRow_1 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_1 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_4 As System.Windows.Forms.Label
	Public WithEvents lblmQuip As System.Windows.Forms.Label
	Public WithEvents lbl_vp_1 As System.Windows.Forms.Label
	Public WithEvents lbl_cap_1 As System.Windows.Forms.Label
	Public WithEvents lbl_vr_1 As System.Windows.Forms.Label
	Public WithEvents lbl_load_1 As System.Windows.Forms.Label
	Public WithEvents lbl_cap_4 As System.Windows.Forms.Label
	Public WithEvents lbl_nr_1 As System.Windows.Forms.Label
	Public WithEvents lblRow_2 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_2 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_5 As System.Windows.Forms.Label
	Public WithEvents lblmQuop As System.Windows.Forms.Label
	Public WithEvents lbl_vp_2 As System.Windows.Forms.Label
	Public WithEvents lbl_cap_2 As System.Windows.Forms.Label
	Public WithEvents lbl_vr_2 As System.Windows.Forms.Label
	Public WithEvents lbl_load_2 As System.Windows.Forms.Label
	Public WithEvents lbl_cap_5 As System.Windows.Forms.Label
	Public WithEvents lbl_nr_2 As System.Windows.Forms.Label
	Public WithEvents lbl_sym_0 As System.Windows.Forms.Label
	Public WithEvents lbl_sym_1 As System.Windows.Forms.Label
	Public WithEvents lbl_sym_2 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_6 As System.Windows.Forms.Label
	Public WithEvents Lbl_q_7 As System.Windows.Forms.Label
	Public WithEvents lblFyc As System.Windows.Forms.Label
	Public WithEvents lbl_ir_0 As System.Windows.Forms.Label
	Public WithEvents lblIR1 As System.Windows.Forms.Label
	Public WithEvents lblPass_Fail_0 As System.Windows.Forms.Label
	Public WithEvents lbl_ir_1 As System.Windows.Forms.Label
	Public WithEvents lblIR2 As System.Windows.Forms.Label
	Public WithEvents lblPass_Fail_1 As System.Windows.Forms.Label
	Public WithEvents lbl_ir_2 As System.Windows.Forms.Label
	Public WithEvents lblIR3 As System.Windows.Forms.Label
	Public WithEvents lblPass_Fail_2 As System.Windows.Forms.Label
	Public WithEvents lbl_ir_3 As System.Windows.Forms.Label
	Public WithEvents lblIR4 As System.Windows.Forms.Label
	Public WithEvents lblPass_Fail_3 As System.Windows.Forms.Label
	Public WithEvents lblPrintingFromXchord As System.Windows.Forms.Label
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
	Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApiPunchWSD_2000))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFileM = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuPrintMSWord = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuPrintOutputM = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuXchord = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelpProg = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuHelpM = New System.Windows.Forms.ToolStripMenuItem
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblGeneral_0 = New System.Windows.Forms.Label
		Me.lblGeneral_1 = New System.Windows.Forms.Label
		Me.lblGeneral_2 = New System.Windows.Forms.Label
		Me.lblGeneral_3 = New System.Windows.Forms.Label
		Me.txtInput_0 = New System.Windows.Forms.TextBox
		Me.txtInput_1 = New System.Windows.Forms.TextBox
		Me.txtInput_2 = New System.Windows.Forms.TextBox
		Me.txtInput_3 = New System.Windows.Forms.TextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.lblGeneral_5 = New System.Windows.Forms.Label
		Me.lblGeneral_6 = New System.Windows.Forms.Label
		Me.lblGeneral_7 = New System.Windows.Forms.Label
		Me.Label11_0 = New System.Windows.Forms.Label
		Me.txtInput_7 = New System.Windows.Forms.TextBox
		Me.txtInput_8 = New System.Windows.Forms.TextBox
		Me.txtInput_13 = New System.Windows.Forms.TextBox
		Me.txtInput_14 = New System.Windows.Forms.TextBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.optJoint_0 = New System.Windows.Forms.RadioButton
		Me.optJoint_1 = New System.Windows.Forms.RadioButton
		Me.optJoint_2 = New System.Windows.Forms.RadioButton
		Me.Label10 = New System.Windows.Forms.Label
		Me.txtInput_15 = New System.Windows.Forms.TextBox
		Me.lblerror = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Pic_geom = New System.Windows.Forms.PictureBox
		Me.fraLoading = New System.Windows.Forms.GroupBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.lblLoads_0 = New System.Windows.Forms.Label
		Me.lblLoads_1 = New System.Windows.Forms.Label
		Me.lblLoads_2 = New System.Windows.Forms.Label
		Me.txtInput_4 = New System.Windows.Forms.TextBox
		Me.txtInput_10 = New System.Windows.Forms.TextBox
		Me.txtInput_5 = New System.Windows.Forms.TextBox
		Me.txtInput_11 = New System.Windows.Forms.TextBox
		Me.txtInput_6 = New System.Windows.Forms.TextBox
		Me.txtInput_12 = New System.Windows.Forms.TextBox
		Me.fraStresses = New System.Windows.Forms.GroupBox
		Me.lbl_stresses_0 = New System.Windows.Forms.Label
		Me.lbl_stresses_4 = New System.Windows.Forms.Label
		Me.lbl_stresses_1 = New System.Windows.Forms.Label
		Me.lbl_chord_f_0 = New System.Windows.Forms.Label
		Me.lbl_brace_f_0 = New System.Windows.Forms.Label
		Me.lbl_stresses_2 = New System.Windows.Forms.Label
		Me.lbl_chord_f_1 = New System.Windows.Forms.Label
		Me.lbl_brace_f_1 = New System.Windows.Forms.Label
		Me.lbl_stresses_3 = New System.Windows.Forms.Label
		Me.lbl_chord_f_2 = New System.Windows.Forms.Label
		Me.lbl_brace_f_2 = New System.Windows.Forms.Label
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Lbl_q_h_0 = New System.Windows.Forms.Label
		Me.Lbl_q_h_1 = New System.Windows.Forms.Label
		Me.Lbl_q_h_2 = New System.Windows.Forms.Label
		Me.lbl_h_3 = New System.Windows.Forms.Label
		Me.lbl_h_4 = New System.Windows.Forms.Label
		Me.lbl_h_5 = New System.Windows.Forms.Label
		Me.lbl_h_6 = New System.Windows.Forms.Label
		Me.lbl_h_7 = New System.Windows.Forms.Label
		Me.lbl_h_8 = New System.Windows.Forms.Label
		Me.lbl_units_0 = New System.Windows.Forms.Label
		Me.lbl_units_1 = New System.Windows.Forms.Label
		Me.lblRow_0 = New System.Windows.Forms.Label
		Me.Lbl_q_0 = New System.Windows.Forms.Label
		Me.Lbl_q_3 = New System.Windows.Forms.Label
		Me.lblmQuax = New System.Windows.Forms.Label
		Me.lbl_vp_0 = New System.Windows.Forms.Label
		Me.lbl_cap_0 = New System.Windows.Forms.Label
		Me.lbl_vr_0 = New System.Windows.Forms.Label
		Me.lbl_load_0 = New System.Windows.Forms.Label
		Me.lbl_cap_3 = New System.Windows.Forms.Label
		Me.lbl_nr_0 = New System.Windows.Forms.Label
		Me.lblRow_1 = New System.Windows.Forms.Label
		Me.Lbl_q_1 = New System.Windows.Forms.Label
		Me.Lbl_q_4 = New System.Windows.Forms.Label
		Me.lblmQuip = New System.Windows.Forms.Label
		Me.lbl_vp_1 = New System.Windows.Forms.Label
		Me.lbl_cap_1 = New System.Windows.Forms.Label
		Me.lbl_vr_1 = New System.Windows.Forms.Label
		Me.lbl_load_1 = New System.Windows.Forms.Label
		Me.lbl_cap_4 = New System.Windows.Forms.Label
		Me.lbl_nr_1 = New System.Windows.Forms.Label
		Me.lblRow_2 = New System.Windows.Forms.Label
		Me.Lbl_q_2 = New System.Windows.Forms.Label
		Me.Lbl_q_5 = New System.Windows.Forms.Label
		Me.lblmQuop = New System.Windows.Forms.Label
		Me.lbl_vp_2 = New System.Windows.Forms.Label
		Me.lbl_cap_2 = New System.Windows.Forms.Label
		Me.lbl_vr_2 = New System.Windows.Forms.Label
		Me.lbl_load_2 = New System.Windows.Forms.Label
		Me.lbl_cap_5 = New System.Windows.Forms.Label
		Me.lbl_nr_2 = New System.Windows.Forms.Label
		Me.lbl_sym_0 = New System.Windows.Forms.Label
		Me.lbl_sym_1 = New System.Windows.Forms.Label
		Me.lbl_sym_2 = New System.Windows.Forms.Label
		Me.Lbl_q_6 = New System.Windows.Forms.Label
		Me.Lbl_q_7 = New System.Windows.Forms.Label
		Me.lblFyc = New System.Windows.Forms.Label
		Me.lbl_ir_0 = New System.Windows.Forms.Label
		Me.lblIR1 = New System.Windows.Forms.Label
		Me.lblPass_Fail_0 = New System.Windows.Forms.Label
		Me.lbl_ir_1 = New System.Windows.Forms.Label
		Me.lblIR2 = New System.Windows.Forms.Label
		Me.lblPass_Fail_1 = New System.Windows.Forms.Label
		Me.lbl_ir_2 = New System.Windows.Forms.Label
		Me.lblIR3 = New System.Windows.Forms.Label
		Me.lblPass_Fail_2 = New System.Windows.Forms.Label
		Me.lbl_ir_3 = New System.Windows.Forms.Label
		Me.lblIR4 = New System.Windows.Forms.Label
		Me.lblPass_Fail_3 = New System.Windows.Forms.Label
		Me.lblPrintingFromXchord = New System.Windows.Forms.Label
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
		Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
		Me.MainMenu1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.fraLoading.SuspendLayout()
		Me.fraStresses.SuspendLayout()
		Me.Frame3.SuspendLayout()
		CType(Me.Pic_geom, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileM, Me.mnuPrintOutputM, Me.mnuXchord, Me.mnuHelpM})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(724, 24)
		Me.MainMenu1.TabIndex = 0
		'
		'mnuFileM
		'
		Me.mnuFileM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExit})
		Me.mnuFileM.Name = "mnuFileM"
		Me.mnuFileM.Text = "File"
		'
		'mnuFileExit
		'
		Me.mnuFileExit.Name = "mnuFileExit"
		Me.mnuFileExit.Text = "Exit"
		'
		'mnuPrintOutputM
		'
		Me.mnuPrintOutputM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuPrintPreview, Me.mnuPrintMSWord})
		Me.mnuPrintOutputM.Name = "mnuPrintOutputM"
		Me.mnuPrintOutputM.Text = "Print output   "
		'
		'mnuPrint
		'
		Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
		Me.mnuPrint.Name = "mnuPrint"
		Me.mnuPrint.Text = "Print"
		'
		'mnuPrintPreview
		'
		Me.mnuPrintPreview.Image = CType(resources.GetObject("mnuPrintPreview.Image"), System.Drawing.Image)
		Me.mnuPrintPreview.Name = "mnuPrintPreview"
		Me.mnuPrintPreview.Text = "Print preview"
		'
		'mnuPrintMSWord
		'
		Me.mnuPrintMSWord.Name = "mnuPrintMSWord"
		Me.mnuPrintMSWord.Text = "MS Word"
		'
		'mnuXchord
		'
		Me.mnuXchord.Name = "mnuXchord"
		Me.mnuXchord.Text = "Load transfer, X joint"
		'
		'mnuHelpM
		'
		Me.mnuHelpM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpProg})
		Me.mnuHelpM.Name = "mnuHelpM"
		Me.mnuHelpM.Text = "Help"
		'
		'mnuHelpProg
		'
		Me.mnuHelpProg.Name = "mnuHelpProg"
		Me.mnuHelpProg.Text = "Program"
		'
		'Frame2
		'
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Controls.Add(Me.lblGeneral_0)
		Me.Frame2.Controls.Add(Me.lblGeneral_1)
		Me.Frame2.Controls.Add(Me.lblGeneral_2)
		Me.Frame2.Controls.Add(Me.lblGeneral_3)
		Me.Frame2.Controls.Add(Me.txtInput_0)
		Me.Frame2.Controls.Add(Me.txtInput_1)
		Me.Frame2.Controls.Add(Me.txtInput_2)
		Me.Frame2.Controls.Add(Me.txtInput_3)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Controls.Add(Me.lblGeneral_5)
		Me.Frame2.Controls.Add(Me.lblGeneral_6)
		Me.Frame2.Controls.Add(Me.lblGeneral_7)
		Me.Frame2.Controls.Add(Me.Label11_0)
		Me.Frame2.Controls.Add(Me.txtInput_7)
		Me.Frame2.Controls.Add(Me.txtInput_8)
		Me.Frame2.Controls.Add(Me.txtInput_13)
		Me.Frame2.Controls.Add(Me.txtInput_14)
		Me.Frame2.Controls.Add(Me.Frame1)
		Me.Frame2.Controls.Add(Me.Label10)
		Me.Frame2.Controls.Add(Me.txtInput_15)
		Me.Frame2.Controls.Add(Me.lblerror)
		Me.Frame2.Location = New System.Drawing.Point(4, 28)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(560, 160)
		Me.Frame2.TabIndex = 1
		Me.Frame2.Text = "Joint data"
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(80, 16)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Chord"
		'
		'lblGeneral_0
		'
		Me.lblGeneral_0.Location = New System.Drawing.Point(12, 40)
		Me.lblGeneral_0.Name = "lblGeneral_0"
		Me.lblGeneral_0.Size = New System.Drawing.Size(96, 16)
		Me.lblGeneral_0.TabIndex = 2
		Me.lblGeneral_0.Text = "Diameter D (mm)"
		'
		'lblGeneral_1
		'
		Me.lblGeneral_1.Location = New System.Drawing.Point(12, 64)
		Me.lblGeneral_1.Name = "lblGeneral_1"
		Me.lblGeneral_1.Size = New System.Drawing.Size(96, 16)
		Me.lblGeneral_1.TabIndex = 3
		Me.lblGeneral_1.Text = "Thickness T (mm)"
		'
		'lblGeneral_2
		'
		Me.lblGeneral_2.Location = New System.Drawing.Point(12, 88)
		Me.lblGeneral_2.Name = "lblGeneral_2"
		Me.lblGeneral_2.Size = New System.Drawing.Size(96, 16)
		Me.lblGeneral_2.TabIndex = 4
		Me.lblGeneral_2.Text = "Fy (N/mm²)"
		'
		'lblGeneral_3
		'
		Me.lblGeneral_3.Location = New System.Drawing.Point(12, 112)
		Me.lblGeneral_3.Name = "lblGeneral_3"
		Me.lblGeneral_3.Size = New System.Drawing.Size(96, 16)
		Me.lblGeneral_3.TabIndex = 5
		Me.lblGeneral_3.Text = "Fu (N/mm²)"
		'
		'txtInput_0
		'
		Me.txtInput_0.AcceptsReturn = True
		Me.txtInput_0.MaxLength = 0
		Me.txtInput_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_0.Location = New System.Drawing.Point(110, 37)
		Me.txtInput_0.Name = "txtInput_0"
		Me.txtInput_0.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_0.TabIndex = 6
		'
		'txtInput_1
		'
		Me.txtInput_1.AcceptsReturn = True
		Me.txtInput_1.MaxLength = 0
		Me.txtInput_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_1.Location = New System.Drawing.Point(110, 61)
		Me.txtInput_1.Name = "txtInput_1"
		Me.txtInput_1.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_1.TabIndex = 7
		'
		'txtInput_2
		'
		Me.txtInput_2.AcceptsReturn = True
		Me.txtInput_2.MaxLength = 0
		Me.txtInput_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_2.Location = New System.Drawing.Point(110, 85)
		Me.txtInput_2.Name = "txtInput_2"
		Me.txtInput_2.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_2.TabIndex = 8
		'
		'txtInput_3
		'
		Me.txtInput_3.AcceptsReturn = True
		Me.txtInput_3.MaxLength = 0
		Me.txtInput_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_3.Location = New System.Drawing.Point(110, 109)
		Me.txtInput_3.Name = "txtInput_3"
		Me.txtInput_3.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_3.TabIndex = 9
		'
		'Label5
		'
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(195, 18)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(80, 16)
		Me.Label5.TabIndex = 10
		Me.Label5.Text = "Brace"
		'
		'lblGeneral_5
		'
		Me.lblGeneral_5.Location = New System.Drawing.Point(195, 40)
		Me.lblGeneral_5.Name = "lblGeneral_5"
		Me.lblGeneral_5.Size = New System.Drawing.Size(93, 16)
		Me.lblGeneral_5.TabIndex = 11
		Me.lblGeneral_5.Text = "Diameter d (mm)"
		'
		'lblGeneral_6
		'
		Me.lblGeneral_6.Location = New System.Drawing.Point(195, 64)
		Me.lblGeneral_6.Name = "lblGeneral_6"
		Me.lblGeneral_6.Size = New System.Drawing.Size(93, 16)
		Me.lblGeneral_6.TabIndex = 12
		Me.lblGeneral_6.Text = "Thickness t (mm)"
		'
		'lblGeneral_7
		'
		Me.lblGeneral_7.Location = New System.Drawing.Point(195, 88)
		Me.lblGeneral_7.Name = "lblGeneral_7"
		Me.lblGeneral_7.Size = New System.Drawing.Size(93, 16)
		Me.lblGeneral_7.TabIndex = 13
		Me.lblGeneral_7.Text = "Angle θ (deg)"
		'
		'Label11_0
		'
		Me.Label11_0.Location = New System.Drawing.Point(195, 112)
		Me.Label11_0.Name = "Label11_0"
		Me.Label11_0.Size = New System.Drawing.Size(93, 16)
		Me.Label11_0.TabIndex = 14
		Me.Label11_0.Text = "Gap g (mm), K"
		'
		'txtInput_7
		'
		Me.txtInput_7.AcceptsReturn = True
		Me.txtInput_7.MaxLength = 0
		Me.txtInput_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_7.Location = New System.Drawing.Point(290, 37)
		Me.txtInput_7.Name = "txtInput_7"
		Me.txtInput_7.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_7.TabIndex = 15
		'
		'txtInput_8
		'
		Me.txtInput_8.AcceptsReturn = True
		Me.txtInput_8.MaxLength = 0
		Me.txtInput_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_8.Location = New System.Drawing.Point(290, 61)
		Me.txtInput_8.Name = "txtInput_8"
		Me.txtInput_8.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_8.TabIndex = 16
		'
		'txtInput_13
		'
		Me.txtInput_13.AcceptsReturn = True
		Me.txtInput_13.MaxLength = 0
		Me.txtInput_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_13.Location = New System.Drawing.Point(290, 85)
		Me.txtInput_13.Name = "txtInput_13"
		Me.txtInput_13.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_13.TabIndex = 17
		'
		'txtInput_14
		'
		Me.txtInput_14.AcceptsReturn = True
		Me.txtInput_14.MaxLength = 0
		Me.txtInput_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_14.Location = New System.Drawing.Point(290, 109)
		Me.txtInput_14.Name = "txtInput_14"
		Me.txtInput_14.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_14.TabIndex = 18
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me.optJoint_0)
		Me.Frame1.Controls.Add(Me.optJoint_1)
		Me.Frame1.Controls.Add(Me.optJoint_2)
		Me.Frame1.Location = New System.Drawing.Point(375, 14)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(170, 78)
		Me.Frame1.TabIndex = 19
		Me.Frame1.Text = "Joint type"
		'
		'optJoint_0
		'
		Me.optJoint_0.Location = New System.Drawing.Point(10, 16)
		Me.optJoint_0.Name = "optJoint_0"
		Me.optJoint_0.Size = New System.Drawing.Size(150, 18)
		Me.optJoint_0.TabIndex = 1
		Me.optJoint_0.Text = "K"
		'
		'optJoint_1
		'
		Me.optJoint_1.Checked = True
		Me.optJoint_1.Location = New System.Drawing.Point(10, 35)
		Me.optJoint_1.Name = "optJoint_1"
		Me.optJoint_1.Size = New System.Drawing.Size(150, 18)
		Me.optJoint_1.TabIndex = 2
		Me.optJoint_1.Text = "T / Y"
		'
		'optJoint_2
		'
		Me.optJoint_2.Location = New System.Drawing.Point(10, 54)
		Me.optJoint_2.Name = "optJoint_2"
		Me.optJoint_2.Size = New System.Drawing.Size(155, 18)
		Me.optJoint_2.TabIndex = 3
		Me.optJoint_2.Text = "X, without diaphragms"
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(375, 100)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(118, 16)
		Me.Label10.TabIndex = 20
		Me.Label10.Text = "Allowable stress factor"
		'
		'txtInput_15
		'
		Me.txtInput_15.AcceptsReturn = True
		Me.txtInput_15.MaxLength = 0
		Me.txtInput_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_15.Location = New System.Drawing.Point(495, 97)
		Me.txtInput_15.Name = "txtInput_15"
		Me.txtInput_15.Size = New System.Drawing.Size(50, 20)
		Me.txtInput_15.TabIndex = 21
		Me.txtInput_15.Text = "1"
		'
		'lblerror
		'
		Me.lblerror.BackColor = System.Drawing.SystemColors.Control
		Me.lblerror.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblerror.ForeColor = System.Drawing.Color.White
		Me.lblerror.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblerror.Location = New System.Drawing.Point(375, 128)
		Me.lblerror.Name = "lblerror"
		Me.lblerror.Size = New System.Drawing.Size(170, 22)
		Me.lblerror.TabIndex = 22
		Me.lblerror.Text = ""
		'
		'Label21
		'
		Me.Label21.Location = New System.Drawing.Point(570, 12)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(150, 16)
		Me.Label21.TabIndex = 2
		Me.Label21.Text = "Joint geometry"
		'
		'Pic_geom
		'
		Me.Pic_geom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Pic_geom.Image = CType(resources.GetObject("Pic_geom.Image"), System.Drawing.Image)
		Me.Pic_geom.TabStop = False
		Me.Pic_geom.Location = New System.Drawing.Point(570, 32)
		Me.Pic_geom.Name = "Pic_geom"
		Me.Pic_geom.Size = New System.Drawing.Size(149, 154)
		Me.Pic_geom.TabIndex = 3
		'
		'fraLoading
		'
		Me.fraLoading.Controls.Add(Me.Label13)
		Me.fraLoading.Controls.Add(Me.Label17)
		Me.fraLoading.Controls.Add(Me.lblLoads_0)
		Me.fraLoading.Controls.Add(Me.lblLoads_1)
		Me.fraLoading.Controls.Add(Me.lblLoads_2)
		Me.fraLoading.Controls.Add(Me.txtInput_4)
		Me.fraLoading.Controls.Add(Me.txtInput_10)
		Me.fraLoading.Controls.Add(Me.txtInput_5)
		Me.fraLoading.Controls.Add(Me.txtInput_11)
		Me.fraLoading.Controls.Add(Me.txtInput_6)
		Me.fraLoading.Controls.Add(Me.txtInput_12)
		Me.fraLoading.Location = New System.Drawing.Point(4, 192)
		Me.fraLoading.Name = "fraLoading"
		Me.fraLoading.Size = New System.Drawing.Size(397, 116)
		Me.fraLoading.TabIndex = 4
		Me.fraLoading.Text = "Loads (axial: tension +)"
		'
		'Label13
		'
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.Location = New System.Drawing.Point(110, 18)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(65, 16)
		Me.Label13.TabIndex = 1
		Me.Label13.Text = "Chord"
		'
		'Label17
		'
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.Location = New System.Drawing.Point(230, 18)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(65, 16)
		Me.Label17.TabIndex = 2
		Me.Label17.Text = "Brace"
		'
		'lblLoads_0
		'
		Me.lblLoads_0.Location = New System.Drawing.Point(12, 40)
		Me.lblLoads_0.Name = "lblLoads_0"
		Me.lblLoads_0.Size = New System.Drawing.Size(96, 16)
		Me.lblLoads_0.TabIndex = 3
		Me.lblLoads_0.Text = "Axial (kN)"
		'
		'lblLoads_1
		'
		Me.lblLoads_1.Location = New System.Drawing.Point(12, 64)
		Me.lblLoads_1.Name = "lblLoads_1"
		Me.lblLoads_1.Size = New System.Drawing.Size(96, 16)
		Me.lblLoads_1.TabIndex = 4
		Me.lblLoads_1.Text = "In-plane (kNm)"
		'
		'lblLoads_2
		'
		Me.lblLoads_2.Location = New System.Drawing.Point(12, 88)
		Me.lblLoads_2.Name = "lblLoads_2"
		Me.lblLoads_2.Size = New System.Drawing.Size(96, 16)
		Me.lblLoads_2.TabIndex = 5
		Me.lblLoads_2.Text = "Out-of-plane (kNm)"
		'
		'txtInput_4
		'
		Me.txtInput_4.AcceptsReturn = True
		Me.txtInput_4.MaxLength = 0
		Me.txtInput_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_4.Location = New System.Drawing.Point(110, 37)
		Me.txtInput_4.Name = "txtInput_4"
		Me.txtInput_4.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_4.TabIndex = 6
		'
		'txtInput_10
		'
		Me.txtInput_10.AcceptsReturn = True
		Me.txtInput_10.MaxLength = 0
		Me.txtInput_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_10.Location = New System.Drawing.Point(230, 37)
		Me.txtInput_10.Name = "txtInput_10"
		Me.txtInput_10.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_10.TabIndex = 7
		'
		'txtInput_5
		'
		Me.txtInput_5.AcceptsReturn = True
		Me.txtInput_5.MaxLength = 0
		Me.txtInput_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_5.Location = New System.Drawing.Point(110, 61)
		Me.txtInput_5.Name = "txtInput_5"
		Me.txtInput_5.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_5.TabIndex = 8
		'
		'txtInput_11
		'
		Me.txtInput_11.AcceptsReturn = True
		Me.txtInput_11.MaxLength = 0
		Me.txtInput_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_11.Location = New System.Drawing.Point(230, 61)
		Me.txtInput_11.Name = "txtInput_11"
		Me.txtInput_11.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_11.TabIndex = 9
		'
		'txtInput_6
		'
		Me.txtInput_6.AcceptsReturn = True
		Me.txtInput_6.MaxLength = 0
		Me.txtInput_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_6.Location = New System.Drawing.Point(110, 85)
		Me.txtInput_6.Name = "txtInput_6"
		Me.txtInput_6.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_6.TabIndex = 10
		'
		'txtInput_12
		'
		Me.txtInput_12.AcceptsReturn = True
		Me.txtInput_12.MaxLength = 0
		Me.txtInput_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txtInput_12.Location = New System.Drawing.Point(230, 85)
		Me.txtInput_12.Name = "txtInput_12"
		Me.txtInput_12.Size = New System.Drawing.Size(65, 20)
		Me.txtInput_12.TabIndex = 11
		'
		'fraStresses
		'
		Me.fraStresses.Controls.Add(Me.lbl_stresses_0)
		Me.fraStresses.Controls.Add(Me.lbl_stresses_4)
		Me.fraStresses.Controls.Add(Me.lbl_stresses_1)
		Me.fraStresses.Controls.Add(Me.lbl_chord_f_0)
		Me.fraStresses.Controls.Add(Me.lbl_brace_f_0)
		Me.fraStresses.Controls.Add(Me.lbl_stresses_2)
		Me.fraStresses.Controls.Add(Me.lbl_chord_f_1)
		Me.fraStresses.Controls.Add(Me.lbl_brace_f_1)
		Me.fraStresses.Controls.Add(Me.lbl_stresses_3)
		Me.fraStresses.Controls.Add(Me.lbl_chord_f_2)
		Me.fraStresses.Controls.Add(Me.lbl_brace_f_2)
		Me.fraStresses.Location = New System.Drawing.Point(405, 192)
		Me.fraStresses.Name = "fraStresses"
		Me.fraStresses.Size = New System.Drawing.Size(314, 116)
		Me.fraStresses.TabIndex = 5
		Me.fraStresses.Text = "Nominal stresses (N/mm²)"
		'
		'lbl_stresses_0
		'
		Me.lbl_stresses_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_stresses_0.Location = New System.Drawing.Point(110, 18)
		Me.lbl_stresses_0.Name = "lbl_stresses_0"
		Me.lbl_stresses_0.Size = New System.Drawing.Size(80, 16)
		Me.lbl_stresses_0.TabIndex = 1
		Me.lbl_stresses_0.Text = "Chord"
		'
		'lbl_stresses_4
		'
		Me.lbl_stresses_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_stresses_4.Location = New System.Drawing.Point(210, 18)
		Me.lbl_stresses_4.Name = "lbl_stresses_4"
		Me.lbl_stresses_4.Size = New System.Drawing.Size(80, 16)
		Me.lbl_stresses_4.TabIndex = 2
		Me.lbl_stresses_4.Text = "Brace"
		'
		'lbl_stresses_1
		'
		Me.lbl_stresses_1.Location = New System.Drawing.Point(12, 40)
		Me.lbl_stresses_1.Name = "lbl_stresses_1"
		Me.lbl_stresses_1.Size = New System.Drawing.Size(90, 16)
		Me.lbl_stresses_1.TabIndex = 3
		Me.lbl_stresses_1.Text = "Axial"
		'
		'lbl_chord_f_0
		'
		Me.lbl_chord_f_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_chord_f_0.Location = New System.Drawing.Point(110, 40)
		Me.lbl_chord_f_0.Name = "lbl_chord_f_0"
		Me.lbl_chord_f_0.Size = New System.Drawing.Size(80, 16)
		Me.lbl_chord_f_0.TabIndex = 4
		Me.lbl_chord_f_0.Text = ""
		'
		'lbl_brace_f_0
		'
		Me.lbl_brace_f_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_brace_f_0.Location = New System.Drawing.Point(210, 40)
		Me.lbl_brace_f_0.Name = "lbl_brace_f_0"
		Me.lbl_brace_f_0.Size = New System.Drawing.Size(80, 16)
		Me.lbl_brace_f_0.TabIndex = 5
		Me.lbl_brace_f_0.Text = ""
		'
		'lbl_stresses_2
		'
		Me.lbl_stresses_2.Location = New System.Drawing.Point(12, 64)
		Me.lbl_stresses_2.Name = "lbl_stresses_2"
		Me.lbl_stresses_2.Size = New System.Drawing.Size(90, 16)
		Me.lbl_stresses_2.TabIndex = 6
		Me.lbl_stresses_2.Text = "In-plane"
		'
		'lbl_chord_f_1
		'
		Me.lbl_chord_f_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_chord_f_1.Location = New System.Drawing.Point(110, 64)
		Me.lbl_chord_f_1.Name = "lbl_chord_f_1"
		Me.lbl_chord_f_1.Size = New System.Drawing.Size(80, 16)
		Me.lbl_chord_f_1.TabIndex = 7
		Me.lbl_chord_f_1.Text = ""
		'
		'lbl_brace_f_1
		'
		Me.lbl_brace_f_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_brace_f_1.Location = New System.Drawing.Point(210, 64)
		Me.lbl_brace_f_1.Name = "lbl_brace_f_1"
		Me.lbl_brace_f_1.Size = New System.Drawing.Size(80, 16)
		Me.lbl_brace_f_1.TabIndex = 8
		Me.lbl_brace_f_1.Text = ""
		'
		'lbl_stresses_3
		'
		Me.lbl_stresses_3.Location = New System.Drawing.Point(12, 88)
		Me.lbl_stresses_3.Name = "lbl_stresses_3"
		Me.lbl_stresses_3.Size = New System.Drawing.Size(90, 16)
		Me.lbl_stresses_3.TabIndex = 9
		Me.lbl_stresses_3.Text = "Out-of-plane"
		'
		'lbl_chord_f_2
		'
		Me.lbl_chord_f_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_chord_f_2.Location = New System.Drawing.Point(110, 88)
		Me.lbl_chord_f_2.Name = "lbl_chord_f_2"
		Me.lbl_chord_f_2.Size = New System.Drawing.Size(80, 16)
		Me.lbl_chord_f_2.TabIndex = 10
		Me.lbl_chord_f_2.Text = ""
		'
		'lbl_brace_f_2
		'
		Me.lbl_brace_f_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_brace_f_2.Location = New System.Drawing.Point(210, 88)
		Me.lbl_brace_f_2.Name = "lbl_brace_f_2"
		Me.lbl_brace_f_2.Size = New System.Drawing.Size(80, 16)
		Me.lbl_brace_f_2.TabIndex = 11
		Me.lbl_brace_f_2.Text = ""
		'
		'Frame3
		'
		Me.Frame3.Controls.Add(Me.Lbl_q_h_0)
		Me.Frame3.Controls.Add(Me.Lbl_q_h_1)
		Me.Frame3.Controls.Add(Me.Lbl_q_h_2)
		Me.Frame3.Controls.Add(Me.lbl_h_3)
		Me.Frame3.Controls.Add(Me.lbl_h_4)
		Me.Frame3.Controls.Add(Me.lbl_h_5)
		Me.Frame3.Controls.Add(Me.lbl_h_6)
		Me.Frame3.Controls.Add(Me.lbl_h_7)
		Me.Frame3.Controls.Add(Me.lbl_h_8)
		Me.Frame3.Controls.Add(Me.lbl_units_0)
		Me.Frame3.Controls.Add(Me.lbl_units_1)
		Me.Frame3.Controls.Add(Me.lblRow_0)
		Me.Frame3.Controls.Add(Me.Lbl_q_0)
		Me.Frame3.Controls.Add(Me.Lbl_q_3)
		Me.Frame3.Controls.Add(Me.lblmQuax)
		Me.Frame3.Controls.Add(Me.lbl_vp_0)
		Me.Frame3.Controls.Add(Me.lbl_cap_0)
		Me.Frame3.Controls.Add(Me.lbl_vr_0)
		Me.Frame3.Controls.Add(Me.lbl_load_0)
		Me.Frame3.Controls.Add(Me.lbl_cap_3)
		Me.Frame3.Controls.Add(Me.lbl_nr_0)
		Me.Frame3.Controls.Add(Me.lblRow_1)
		Me.Frame3.Controls.Add(Me.Lbl_q_1)
		Me.Frame3.Controls.Add(Me.Lbl_q_4)
		Me.Frame3.Controls.Add(Me.lblmQuip)
		Me.Frame3.Controls.Add(Me.lbl_vp_1)
		Me.Frame3.Controls.Add(Me.lbl_cap_1)
		Me.Frame3.Controls.Add(Me.lbl_vr_1)
		Me.Frame3.Controls.Add(Me.lbl_load_1)
		Me.Frame3.Controls.Add(Me.lbl_cap_4)
		Me.Frame3.Controls.Add(Me.lbl_nr_1)
		Me.Frame3.Controls.Add(Me.lblRow_2)
		Me.Frame3.Controls.Add(Me.Lbl_q_2)
		Me.Frame3.Controls.Add(Me.Lbl_q_5)
		Me.Frame3.Controls.Add(Me.lblmQuop)
		Me.Frame3.Controls.Add(Me.lbl_vp_2)
		Me.Frame3.Controls.Add(Me.lbl_cap_2)
		Me.Frame3.Controls.Add(Me.lbl_vr_2)
		Me.Frame3.Controls.Add(Me.lbl_load_2)
		Me.Frame3.Controls.Add(Me.lbl_cap_5)
		Me.Frame3.Controls.Add(Me.lbl_nr_2)
		Me.Frame3.Controls.Add(Me.lbl_sym_0)
		Me.Frame3.Controls.Add(Me.lbl_sym_1)
		Me.Frame3.Controls.Add(Me.lbl_sym_2)
		Me.Frame3.Controls.Add(Me.Lbl_q_6)
		Me.Frame3.Controls.Add(Me.Lbl_q_7)
		Me.Frame3.Controls.Add(Me.lblFyc)
		Me.Frame3.Controls.Add(Me.lbl_ir_0)
		Me.Frame3.Controls.Add(Me.lblIR1)
		Me.Frame3.Controls.Add(Me.lblPass_Fail_0)
		Me.Frame3.Controls.Add(Me.lbl_ir_1)
		Me.Frame3.Controls.Add(Me.lblIR2)
		Me.Frame3.Controls.Add(Me.lblPass_Fail_1)
		Me.Frame3.Controls.Add(Me.lbl_ir_2)
		Me.Frame3.Controls.Add(Me.lblIR3)
		Me.Frame3.Controls.Add(Me.lblPass_Fail_2)
		Me.Frame3.Controls.Add(Me.lbl_ir_3)
		Me.Frame3.Controls.Add(Me.lblIR4)
		Me.Frame3.Controls.Add(Me.lblPass_Fail_3)
		Me.Frame3.Location = New System.Drawing.Point(4, 312)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(715, 180)
		Me.Frame3.TabIndex = 6
		Me.Frame3.Text = "Results, API RP2A-WSD 2000  4.3.1"
		'
		'Lbl_q_h_0
		'
		Me.Lbl_q_h_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lbl_q_h_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Lbl_q_h_0.Location = New System.Drawing.Point(105, 18)
		Me.Lbl_q_h_0.Name = "Lbl_q_h_0"
		Me.Lbl_q_h_0.Size = New System.Drawing.Size(50, 16)
		Me.Lbl_q_h_0.TabIndex = 1
		Me.Lbl_q_h_0.Text = "Qq"
		'
		'Lbl_q_h_1
		'
		Me.Lbl_q_h_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lbl_q_h_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Lbl_q_h_1.Location = New System.Drawing.Point(160, 18)
		Me.Lbl_q_h_1.Name = "Lbl_q_h_1"
		Me.Lbl_q_h_1.Size = New System.Drawing.Size(50, 16)
		Me.Lbl_q_h_1.TabIndex = 2
		Me.Lbl_q_h_1.Text = "Qf"
		'
		'Lbl_q_h_2
		'
		Me.Lbl_q_h_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Lbl_q_h_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Lbl_q_h_2.Location = New System.Drawing.Point(215, 18)
		Me.Lbl_q_h_2.Name = "Lbl_q_h_2"
		Me.Lbl_q_h_2.Size = New System.Drawing.Size(50, 16)
		Me.Lbl_q_h_2.TabIndex = 3
		Me.Lbl_q_h_2.Text = "Qu"
		'
		'lbl_h_3
		'
		Me.lbl_h_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_h_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_h_3.Location = New System.Drawing.Point(275, 18)
		Me.lbl_h_3.Name = "lbl_h_3"
		Me.lbl_h_3.Size = New System.Drawing.Size(60, 16)
		Me.lbl_h_3.TabIndex = 4
		Me.lbl_h_3.Text = "Vp"
		'
		'lbl_h_4
		'
		Me.lbl_h_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_h_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_h_4.Location = New System.Drawing.Point(340, 18)
		Me.lbl_h_4.Name = "lbl_h_4"
		Me.lbl_h_4.Size = New System.Drawing.Size(60, 16)
		Me.lbl_h_4.TabIndex = 5
		Me.lbl_h_4.Text = "Vpa"
		'
		'lbl_h_5
		'
		Me.lbl_h_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_h_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_h_5.Location = New System.Drawing.Point(405, 18)
		Me.lbl_h_5.Name = "lbl_h_5"
		Me.lbl_h_5.Size = New System.Drawing.Size(55, 16)
		Me.lbl_h_5.TabIndex = 6
		Me.lbl_h_5.Text = "Vp/Vpa"
		'
		'lbl_h_6
		'
		Me.lbl_h_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_h_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_h_6.Location = New System.Drawing.Point(470, 18)
		Me.lbl_h_6.Name = "lbl_h_6"
		Me.lbl_h_6.Size = New System.Drawing.Size(70, 16)
		Me.lbl_h_6.TabIndex = 7
		Me.lbl_h_6.Text = "P, M"
		'
		'lbl_h_7
		'
		Me.lbl_h_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_h_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_h_7.Location = New System.Drawing.Point(545, 18)
		Me.lbl_h_7.Name = "lbl_h_7"
		Me.lbl_h_7.Size = New System.Drawing.Size(75, 16)
		Me.lbl_h_7.TabIndex = 8
		Me.lbl_h_7.Text = "Pa, Ma"
		'
		'lbl_h_8
		'
		Me.lbl_h_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_h_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_h_8.Location = New System.Drawing.Point(625, 18)
		Me.lbl_h_8.Name = "lbl_h_8"
		Me.lbl_h_8.Size = New System.Drawing.Size(55, 16)
		Me.lbl_h_8.TabIndex = 9
		Me.lbl_h_8.Text = "ratio"
		'
		'lbl_units_0
		'
		Me.lbl_units_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_units_0.Location = New System.Drawing.Point(275, 34)
		Me.lbl_units_0.Name = "lbl_units_0"
		Me.lbl_units_0.Size = New System.Drawing.Size(125, 14)
		Me.lbl_units_0.TabIndex = 10
		Me.lbl_units_0.Text = "N/mm²"
		'
		'lbl_units_1
		'
		Me.lbl_units_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_units_1.Location = New System.Drawing.Point(470, 34)
		Me.lbl_units_1.Name = "lbl_units_1"
		Me.lbl_units_1.Size = New System.Drawing.Size(150, 14)
		Me.lbl_units_1.TabIndex = 11
		Me.lbl_units_1.Text = "kN, kNm"
		'
		'lblRow_0
		'
		Me.lblRow_0.Location = New System.Drawing.Point(12, 50)
		Me.lblRow_0.Name = "lblRow_0"
		Me.lblRow_0.Size = New System.Drawing.Size(90, 16)
		Me.lblRow_0.TabIndex = 12
		Me.lblRow_0.Text = "Axial"
		'
		'Lbl_q_0
		'
		Me.Lbl_q_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Lbl_q_0.Location = New System.Drawing.Point(105, 50)
		Me.Lbl_q_0.Name = "Lbl_q_0"
		Me.Lbl_q_0.Size = New System.Drawing.Size(50, 16)
		Me.Lbl_q_0.TabIndex = 13
		Me.Lbl_q_0.Text = ""
		'
		'Lbl_q_3
		'
		Me.Lbl_q_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Lbl_q_3.Location = New System.Drawing.Point(160, 50)
		Me.Lbl_q_3.Name = "Lbl_q_3"
		Me.Lbl_q_3.Size = New System.Drawing.Size(50, 16)
		Me.Lbl_q_3.TabIndex = 14
		Me.Lbl_q_3.Text = ""
		'
		'lblmQuax
		'
		Me.lblmQuax.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblmQuax.Location = New System.Drawing.Point(215, 50)
		Me.lblmQuax.Name = "lblmQuax"
		Me.lblmQuax.Size = New System.Drawing.Size(50, 16)
		Me.lblmQuax.TabIndex = 15
		Me.lblmQuax.Text = ""
		'
		'lbl_vp_0
		'
		Me.lbl_vp_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_vp_0.Location = New System.Drawing.Point(275, 50)
		Me.lbl_vp_0.Name = "lbl_vp_0"
		Me.lbl_vp_0.Size = New System.Drawing.Size(60, 16)
		Me.lbl_vp_0.TabIndex = 16
		Me.lbl_vp_0.Text = ""
		'
		'lbl_cap_0
		'
		Me.lbl_cap_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_cap_0.Location = New System.Drawing.Point(340, 50)
		Me.lbl_cap_0.Name = "lbl_cap_0"
		Me.lbl_cap_0.Size = New System.Drawing.Size(60, 16)
		Me.lbl_cap_0.TabIndex = 17
		Me.lbl_cap_0.Text = ""
		'
		'lbl_vr_0
		'
		Me.lbl_vr_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_vr_0.Location = New System.Drawing.Point(405, 50)
		Me.lbl_vr_0.Name = "lbl_vr_0"
		Me.lbl_vr_0.Size = New System.Drawing.Size(55, 16)
		Me.lbl_vr_0.TabIndex = 18
		Me.lbl_vr_0.Text = ""
		'
		'lbl_load_0
		'
		Me.lbl_load_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_load_0.Location = New System.Drawing.Point(470, 50)
		Me.lbl_load_0.Name = "lbl_load_0"
		Me.lbl_load_0.Size = New System.Drawing.Size(70, 16)
		Me.lbl_load_0.TabIndex = 19
		Me.lbl_load_0.Text = ""
		'
		'lbl_cap_3
		'
		Me.lbl_cap_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_cap_3.Location = New System.Drawing.Point(545, 50)
		Me.lbl_cap_3.Name = "lbl_cap_3"
		Me.lbl_cap_3.Size = New System.Drawing.Size(75, 16)
		Me.lbl_cap_3.TabIndex = 20
		Me.lbl_cap_3.Text = ""
		'
		'lbl_nr_0
		'
		Me.lbl_nr_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_nr_0.Location = New System.Drawing.Point(625, 50)
		Me.lbl_nr_0.Name = "lbl_nr_0"
		Me.lbl_nr_0.Size = New System.Drawing.Size(55, 16)
		Me.lbl_nr_0.TabIndex = 21
		Me.lbl_nr_0.Text = ""
		'
		'lblRow_1
		'
		Me.lblRow_1.Location = New System.Drawing.Point(12, 68)
		Me.lblRow_1.Name = "lblRow_1"
		Me.lblRow_1.Size = New System.Drawing.Size(90, 16)
		Me.lblRow_1.TabIndex = 22
		Me.lblRow_1.Text = "In-plane"
		'
		'Lbl_q_1
		'
		Me.Lbl_q_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Lbl_q_1.Location = New System.Drawing.Point(105, 68)
		Me.Lbl_q_1.Name = "Lbl_q_1"
		Me.Lbl_q_1.Size = New System.Drawing.Size(50, 16)
		Me.Lbl_q_1.TabIndex = 23
		Me.Lbl_q_1.Text = ""
		'
		'Lbl_q_4
		'
		Me.Lbl_q_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Lbl_q_4.Location = New System.Drawing.Point(160, 68)
		Me.Lbl_q_4.Name = "Lbl_q_4"
		Me.Lbl_q_4.Size = New System.Drawing.Size(50, 16)
		Me.Lbl_q_4.TabIndex = 24
		Me.Lbl_q_4.Text = ""
		'
		'lblmQuip
		'
		Me.lblmQuip.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblmQuip.Location = New System.Drawing.Point(215, 68)
		Me.lblmQuip.Name = "lblmQuip"
		Me.lblmQuip.Size = New System.Drawing.Size(50, 16)
		Me.lblmQuip.TabIndex = 25
		Me.lblmQuip.Text = ""
		'
		'lbl_vp_1
		'
		Me.lbl_vp_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_vp_1.Location = New System.Drawing.Point(275, 68)
		Me.lbl_vp_1.Name = "lbl_vp_1"
		Me.lbl_vp_1.Size = New System.Drawing.Size(60, 16)
		Me.lbl_vp_1.TabIndex = 26
		Me.lbl_vp_1.Text = ""
		'
		'lbl_cap_1
		'
		Me.lbl_cap_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_cap_1.Location = New System.Drawing.Point(340, 68)
		Me.lbl_cap_1.Name = "lbl_cap_1"
		Me.lbl_cap_1.Size = New System.Drawing.Size(60, 16)
		Me.lbl_cap_1.TabIndex = 27
		Me.lbl_cap_1.Text = ""
		'
		'lbl_vr_1
		'
		Me.lbl_vr_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_vr_1.Location = New System.Drawing.Point(405, 68)
		Me.lbl_vr_1.Name = "lbl_vr_1"
		Me.lbl_vr_1.Size = New System.Drawing.Size(55, 16)
		Me.lbl_vr_1.TabIndex = 28
		Me.lbl_vr_1.Text = ""
		'
		'lbl_load_1
		'
		Me.lbl_load_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_load_1.Location = New System.Drawing.Point(470, 68)
		Me.lbl_load_1.Name = "lbl_load_1"
		Me.lbl_load_1.Size = New System.Drawing.Size(70, 16)
		Me.lbl_load_1.TabIndex = 29
		Me.lbl_load_1.Text = ""
		'
		'lbl_cap_4
		'
		Me.lbl_cap_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_cap_4.Location = New System.Drawing.Point(545, 68)
		Me.lbl_cap_4.Name = "lbl_cap_4"
		Me.lbl_cap_4.Size = New System.Drawing.Size(75, 16)
		Me.lbl_cap_4.TabIndex = 30
		Me.lbl_cap_4.Text = ""
		'
		'lbl_nr_1
		'
		Me.lbl_nr_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_nr_1.Location = New System.Drawing.Point(625, 68)
		Me.lbl_nr_1.Name = "lbl_nr_1"
		Me.lbl_nr_1.Size = New System.Drawing.Size(55, 16)
		Me.lbl_nr_1.TabIndex = 31
		Me.lbl_nr_1.Text = ""
		'
		'lblRow_2
		'
		Me.lblRow_2.Location = New System.Drawing.Point(12, 86)
		Me.lblRow_2.Name = "lblRow_2"
		Me.lblRow_2.Size = New System.Drawing.Size(90, 16)
		Me.lblRow_2.TabIndex = 32
		Me.lblRow_2.Text = "Out-of-plane"
		'
		'Lbl_q_2
		'
		Me.Lbl_q_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Lbl_q_2.Location = New System.Drawing.Point(105, 86)
		Me.Lbl_q_2.Name = "Lbl_q_2"
		Me.Lbl_q_2.Size = New System.Drawing.Size(50, 16)
		Me.Lbl_q_2.TabIndex = 33
		Me.Lbl_q_2.Text = ""
		'
		'Lbl_q_5
		'
		Me.Lbl_q_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Lbl_q_5.Location = New System.Drawing.Point(160, 86)
		Me.Lbl_q_5.Name = "Lbl_q_5"
		Me.Lbl_q_5.Size = New System.Drawing.Size(50, 16)
		Me.Lbl_q_5.TabIndex = 34
		Me.Lbl_q_5.Text = ""
		'
		'lblmQuop
		'
		Me.lblmQuop.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblmQuop.Location = New System.Drawing.Point(215, 86)
		Me.lblmQuop.Name = "lblmQuop"
		Me.lblmQuop.Size = New System.Drawing.Size(50, 16)
		Me.lblmQuop.TabIndex = 35
		Me.lblmQuop.Text = ""
		'
		'lbl_vp_2
		'
		Me.lbl_vp_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_vp_2.Location = New System.Drawing.Point(275, 86)
		Me.lbl_vp_2.Name = "lbl_vp_2"
		Me.lbl_vp_2.Size = New System.Drawing.Size(60, 16)
		Me.lbl_vp_2.TabIndex = 36
		Me.lbl_vp_2.Text = ""
		'
		'lbl_cap_2
		'
		Me.lbl_cap_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_cap_2.Location = New System.Drawing.Point(340, 86)
		Me.lbl_cap_2.Name = "lbl_cap_2"
		Me.lbl_cap_2.Size = New System.Drawing.Size(60, 16)
		Me.lbl_cap_2.TabIndex = 37
		Me.lbl_cap_2.Text = ""
		'
		'lbl_vr_2
		'
		Me.lbl_vr_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_vr_2.Location = New System.Drawing.Point(405, 86)
		Me.lbl_vr_2.Name = "lbl_vr_2"
		Me.lbl_vr_2.Size = New System.Drawing.Size(55, 16)
		Me.lbl_vr_2.TabIndex = 38
		Me.lbl_vr_2.Text = ""
		'
		'lbl_load_2
		'
		Me.lbl_load_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_load_2.Location = New System.Drawing.Point(470, 86)
		Me.lbl_load_2.Name = "lbl_load_2"
		Me.lbl_load_2.Size = New System.Drawing.Size(70, 16)
		Me.lbl_load_2.TabIndex = 39
		Me.lbl_load_2.Text = ""
		'
		'lbl_cap_5
		'
		Me.lbl_cap_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_cap_5.Location = New System.Drawing.Point(545, 86)
		Me.lbl_cap_5.Name = "lbl_cap_5"
		Me.lbl_cap_5.Size = New System.Drawing.Size(75, 16)
		Me.lbl_cap_5.TabIndex = 40
		Me.lbl_cap_5.Text = ""
		'
		'lbl_nr_2
		'
		Me.lbl_nr_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lbl_nr_2.Location = New System.Drawing.Point(625, 86)
		Me.lbl_nr_2.Name = "lbl_nr_2"
		Me.lbl_nr_2.Size = New System.Drawing.Size(55, 16)
		Me.lbl_nr_2.TabIndex = 41
		Me.lbl_nr_2.Text = ""
		'
		'lbl_sym_0
		'
		Me.lbl_sym_0.Location = New System.Drawing.Point(12, 108)
		Me.lbl_sym_0.Name = "lbl_sym_0"
		Me.lbl_sym_0.Size = New System.Drawing.Size(88, 16)
		Me.lbl_sym_0.TabIndex = 42
		Me.lbl_sym_0.Text = ""
		'
		'lbl_sym_1
		'
		Me.lbl_sym_1.Location = New System.Drawing.Point(102, 108)
		Me.lbl_sym_1.Name = "lbl_sym_1"
		Me.lbl_sym_1.Size = New System.Drawing.Size(88, 16)
		Me.lbl_sym_1.TabIndex = 43
		Me.lbl_sym_1.Text = ""
		'
		'lbl_sym_2
		'
		Me.lbl_sym_2.Location = New System.Drawing.Point(192, 108)
		Me.lbl_sym_2.Name = "lbl_sym_2"
		Me.lbl_sym_2.Size = New System.Drawing.Size(88, 16)
		Me.lbl_sym_2.TabIndex = 44
		Me.lbl_sym_2.Text = ""
		'
		'Lbl_q_6
		'
		Me.Lbl_q_6.Location = New System.Drawing.Point(282, 108)
		Me.Lbl_q_6.Name = "Lbl_q_6"
		Me.Lbl_q_6.Size = New System.Drawing.Size(88, 16)
		Me.Lbl_q_6.TabIndex = 45
		Me.Lbl_q_6.Text = ""
		'
		'Lbl_q_7
		'
		Me.Lbl_q_7.Location = New System.Drawing.Point(372, 108)
		Me.Lbl_q_7.Name = "Lbl_q_7"
		Me.Lbl_q_7.Size = New System.Drawing.Size(88, 16)
		Me.Lbl_q_7.TabIndex = 46
		Me.Lbl_q_7.Text = ""
		'
		'lblFyc
		'
		Me.lblFyc.Location = New System.Drawing.Point(462, 108)
		Me.lblFyc.Name = "lblFyc"
		Me.lblFyc.Size = New System.Drawing.Size(150, 16)
		Me.lblFyc.TabIndex = 47
		Me.lblFyc.Text = ""
		'
		'lbl_ir_0
		'
		Me.lbl_ir_0.Location = New System.Drawing.Point(12, 132)
		Me.lbl_ir_0.Name = "lbl_ir_0"
		Me.lbl_ir_0.Size = New System.Drawing.Size(160, 16)
		Me.lbl_ir_0.TabIndex = 48
		Me.lbl_ir_0.Text = "Punching shear (4.3.1-3a)"
		'
		'lblIR1
		'
		Me.lblIR1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblIR1.Location = New System.Drawing.Point(182, 132)
		Me.lblIR1.Name = "lblIR1"
		Me.lblIR1.Size = New System.Drawing.Size(50, 16)
		Me.lblIR1.TabIndex = 49
		Me.lblIR1.Text = ""
		'
		'lblPass_Fail_0
		'
		Me.lblPass_Fail_0.BackColor = System.Drawing.SystemColors.Control
		Me.lblPass_Fail_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPass_Fail_0.ForeColor = System.Drawing.Color.White
		Me.lblPass_Fail_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblPass_Fail_0.Visible = False
		Me.lblPass_Fail_0.Location = New System.Drawing.Point(242, 132)
		Me.lblPass_Fail_0.Name = "lblPass_Fail_0"
		Me.lblPass_Fail_0.Size = New System.Drawing.Size(16, 16)
		Me.lblPass_Fail_0.TabIndex = 50
		Me.lblPass_Fail_0.Text = " "
		'
		'lbl_ir_1
		'
		Me.lbl_ir_1.Location = New System.Drawing.Point(12, 154)
		Me.lbl_ir_1.Name = "lbl_ir_1"
		Me.lbl_ir_1.Size = New System.Drawing.Size(160, 16)
		Me.lbl_ir_1.TabIndex = 51
		Me.lbl_ir_1.Text = "Punching shear (4.3.1-3b)"
		'
		'lblIR2
		'
		Me.lblIR2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblIR2.Location = New System.Drawing.Point(182, 154)
		Me.lblIR2.Name = "lblIR2"
		Me.lblIR2.Size = New System.Drawing.Size(50, 16)
		Me.lblIR2.TabIndex = 52
		Me.lblIR2.Text = ""
		'
		'lblPass_Fail_1
		'
		Me.lblPass_Fail_1.BackColor = System.Drawing.SystemColors.Control
		Me.lblPass_Fail_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPass_Fail_1.ForeColor = System.Drawing.Color.White
		Me.lblPass_Fail_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblPass_Fail_1.Visible = False
		Me.lblPass_Fail_1.Location = New System.Drawing.Point(242, 154)
		Me.lblPass_Fail_1.Name = "lblPass_Fail_1"
		Me.lblPass_Fail_1.Size = New System.Drawing.Size(16, 16)
		Me.lblPass_Fail_1.TabIndex = 53
		Me.lblPass_Fail_1.Text = " "
		'
		'lbl_ir_2
		'
		Me.lbl_ir_2.Location = New System.Drawing.Point(372, 132)
		Me.lbl_ir_2.Name = "lbl_ir_2"
		Me.lbl_ir_2.Size = New System.Drawing.Size(160, 16)
		Me.lbl_ir_2.TabIndex = 54
		Me.lbl_ir_2.Text = "Nominal loads (4.3.1-3a)"
		'
		'lblIR3
		'
		Me.lblIR3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblIR3.Location = New System.Drawing.Point(542, 132)
		Me.lblIR3.Name = "lblIR3"
		Me.lblIR3.Size = New System.Drawing.Size(50, 16)
		Me.lblIR3.TabIndex = 55
		Me.lblIR3.Text = ""
		'
		'lblPass_Fail_2
		'
		Me.lblPass_Fail_2.BackColor = System.Drawing.SystemColors.Control
		Me.lblPass_Fail_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPass_Fail_2.ForeColor = System.Drawing.Color.White
		Me.lblPass_Fail_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblPass_Fail_2.Visible = False
		Me.lblPass_Fail_2.Location = New System.Drawing.Point(602, 132)
		Me.lblPass_Fail_2.Name = "lblPass_Fail_2"
		Me.lblPass_Fail_2.Size = New System.Drawing.Size(16, 16)
		Me.lblPass_Fail_2.TabIndex = 56
		Me.lblPass_Fail_2.Text = " "
		'
		'lbl_ir_3
		'
		Me.lbl_ir_3.Location = New System.Drawing.Point(372, 154)
		Me.lbl_ir_3.Name = "lbl_ir_3"
		Me.lbl_ir_3.Size = New System.Drawing.Size(160, 16)
		Me.lbl_ir_3.TabIndex = 57
		Me.lbl_ir_3.Text = "Nominal loads (4.3.1-3b)"
		'
		'lblIR4
		'
		Me.lblIR4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblIR4.Location = New System.Drawing.Point(542, 154)
		Me.lblIR4.Name = "lblIR4"
		Me.lblIR4.Size = New System.Drawing.Size(50, 16)
		Me.lblIR4.TabIndex = 58
		Me.lblIR4.Text = ""
		'
		'lblPass_Fail_3
		'
		Me.lblPass_Fail_3.BackColor = System.Drawing.SystemColors.Control
		Me.lblPass_Fail_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lblPass_Fail_3.ForeColor = System.Drawing.Color.White
		Me.lblPass_Fail_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblPass_Fail_3.Visible = False
		Me.lblPass_Fail_3.Location = New System.Drawing.Point(602, 154)
		Me.lblPass_Fail_3.Name = "lblPass_Fail_3"
		Me.lblPass_Fail_3.Size = New System.Drawing.Size(16, 16)
		Me.lblPass_Fail_3.TabIndex = 59
		Me.lblPass_Fail_3.Text = " "
		'
		'lblPrintingFromXchord
		'
		Me.lblPrintingFromXchord.Visible = False
		Me.lblPrintingFromXchord.Location = New System.Drawing.Point(4, 496)
		Me.lblPrintingFromXchord.Name = "lblPrintingFromXchord"
		Me.lblPrintingFromXchord.Size = New System.Drawing.Size(20, 10)
		Me.lblPrintingFromXchord.TabIndex = 7
		Me.lblPrintingFromXchord.Text = ""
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
		'frmApiPunchWSD_2000
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(724, 498)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Label21)
		Me.Controls.Add(Me.Pic_geom)
		Me.Controls.Add(Me.fraLoading)
		Me.Controls.Add(Me.fraStresses)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.lblPrintingFromXchord)
		Me.Controls.Add(Me.MainMenu1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MainMenuStrip = Me.MainMenu1
		Me.MaximizeBox = False
		Me.Name = "frmApiPunchWSD_2000"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "API RP2A-WSD 21st edition (2000), simple tubular joints"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.fraLoading.ResumeLayout(False)
		Me.fraLoading.PerformLayout()
		Me.fraStresses.ResumeLayout(False)
		Me.fraStresses.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		CType(Me.Pic_geom, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
