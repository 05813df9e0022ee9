<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApiPunchWSD_3_2000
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
	Public WithEvents mnuPrintpreview As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpProg As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents txt_P As System.Windows.Forms.TextBox
	Public WithEvents txt_L As System.Windows.Forms.TextBox
	Public WithEvents cmd_return As System.Windows.Forms.Button
	Public WithEvents txt_Tcan As System.Windows.Forms.TextBox
	Public WithEvents txt_Tchord As System.Windows.Forms.TextBox
	Public WithEvents lbl_text_2 As System.Windows.Forms.Label
	Public WithEvents lbl_text_1 As System.Windows.Forms.Label
	Public WithEvents lbl_text_0 As System.Windows.Forms.Label
	Public WithEvents lbl_pass_fail As System.Windows.Forms.Label
	Public WithEvents lbl_P_out_4 As System.Windows.Forms.Label
	Public WithEvents lbl_warning As System.Windows.Forms.Label
	Public WithEvents lbl_P_out_3 As System.Windows.Forms.Label
	Public WithEvents lbl_P_out_2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lbl_P_out_1 As System.Windows.Forms.Label
	Public WithEvents lbl_P_out_0 As System.Windows.Forms.Label
	Public WithEvents lbl_P As System.Windows.Forms.Label
	Public WithEvents lbl_error As System.Windows.Forms.Label
	Public WithEvents lbl_L As System.Windows.Forms.Label
	Public WithEvents lbl_D As System.Windows.Forms.Label
	Public WithEvents _lbl_t_1 As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents _lbl_t_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApiPunchWSD_3_2000))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.MainMenu1 = New System.Windows.Forms.MenuStrip
Me.mnuFileM = New System.Windows.Forms.ToolStripMenuItem
Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
Me.mnuPrintM = New System.Windows.Forms.ToolStripMenuItem
Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
Me.mnuPrintpreview = New System.Windows.Forms.ToolStripMenuItem
Me.mnuPrintMSWord = New System.Windows.Forms.ToolStripMenuItem
Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
Me.mnuHelpM = New System.Windows.Forms.ToolStripMenuItem
Me.mnuHelpProg = New System.Windows.Forms.ToolStripMenuItem
Me.txt_P = New System.Windows.Forms.TextBox
Me.txt_L = New System.Windows.Forms.TextBox
Me.cmd_return = New System.Windows.Forms.Button
Me.txt_Tcan = New System.Windows.Forms.TextBox
Me.txt_Tchord = New System.Windows.Forms.TextBox
Me.lbl_text_2 = New System.Windows.Forms.Label
Me.lbl_text_1 = New System.Windows.Forms.Label
Me.lbl_text_0 = New System.Windows.Forms.Label
Me.lbl_pass_fail = New System.Windows.Forms.Label
Me.lbl_P_out_4 = New System.Windows.Forms.Label
Me.lbl_warning = New System.Windows.Forms.Label
Me.lbl_P_out_3 = New System.Windows.Forms.Label
Me.lbl_P_out_2 = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me.lbl_P_out_1 = New System.Windows.Forms.Label
Me.lbl_P_out_0 = New System.Windows.Forms.Label
Me.lbl_P = New System.Windows.Forms.Label
Me.lbl_error = New System.Windows.Forms.Label
Me.lbl_L = New System.Windows.Forms.Label
Me.lbl_D = New System.Windows.Forms.Label
Me._lbl_t_1 = New System.Windows.Forms.Label
Me.Image1 = New System.Windows.Forms.PictureBox
Me._lbl_t_0 = New System.Windows.Forms.Label
Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
Me.MainMenu1.SuspendLayout()
CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'MainMenu1
'
Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileM, Me.mnuPrintM, Me.mnuExit, Me.mnuHelpM})
Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
Me.MainMenu1.Name = "MainMenu1"
Me.MainMenu1.Size = New System.Drawing.Size(505, 24)
Me.MainMenu1.TabIndex = 23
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
'mnuPrintM
'
Me.mnuPrintM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuPrintpreview, Me.mnuPrintMSWord})
Me.mnuPrintM.Name = "mnuPrintM"
Me.mnuPrintM.Size = New System.Drawing.Size(92, 20)
Me.mnuPrintM.Text = "Print output   "
'
'mnuPrint
'
Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
Me.mnuPrint.Name = "mnuPrint"
Me.mnuPrint.Size = New System.Drawing.Size(143, 22)
Me.mnuPrint.Text = "Print"
'
'mnuPrintpreview
'
Me.mnuPrintpreview.Image = CType(resources.GetObject("mnuPrintpreview.Image"), System.Drawing.Image)
Me.mnuPrintpreview.Name = "mnuPrintpreview"
Me.mnuPrintpreview.Size = New System.Drawing.Size(143, 22)
Me.mnuPrintpreview.Text = "Print preview"
'
'mnuPrintMSWord
'
Me.mnuPrintMSWord.Name = "mnuPrintMSWord"
Me.mnuPrintMSWord.Size = New System.Drawing.Size(143, 22)
Me.mnuPrintMSWord.Text = "MS Word"
'
'mnuExit
'
Me.mnuExit.Name = "mnuExit"
Me.mnuExit.Size = New System.Drawing.Size(37, 20)
Me.mnuExit.Text = "Exit"
'
'mnuHelpM
'
Me.mnuHelpM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpProg})
Me.mnuHelpM.Name = "mnuHelpM"
Me.mnuHelpM.Size = New System.Drawing.Size(44, 20)
Me.mnuHelpM.Text = "Help"
'
'mnuHelpProg
'
Me.mnuHelpProg.Name = "mnuHelpProg"
Me.mnuHelpProg.Size = New System.Drawing.Size(120, 22)
Me.mnuHelpProg.Text = "Program"
'
'txt_P
'
Me.txt_P.AcceptsReturn = True
Me.txt_P.BackColor = System.Drawing.SystemColors.Window
Me.txt_P.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txt_P.ForeColor = System.Drawing.SystemColors.WindowText
Me.txt_P.Location = New System.Drawing.Point(156, 141)
Me.txt_P.MaxLength = 0
Me.txt_P.Name = "txt_P"
Me.txt_P.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txt_P.Size = New System.Drawing.Size(70, 20)
Me.txt_P.TabIndex = 3
Me.txt_P.Text = " "
'
'txt_L
'
Me.txt_L.AcceptsReturn = True
Me.txt_L.BackColor = System.Drawing.SystemColors.Window
Me.txt_L.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txt_L.ForeColor = System.Drawing.SystemColors.WindowText
Me.txt_L.Location = New System.Drawing.Point(156, 117)
Me.txt_L.MaxLength = 0
Me.txt_L.Name = "txt_L"
Me.txt_L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txt_L.Size = New System.Drawing.Size(70, 20)
Me.txt_L.TabIndex = 2
Me.txt_L.Text = " "
'
'cmd_return
'
Me.cmd_return.BackColor = System.Drawing.SystemColors.Control
Me.cmd_return.Cursor = System.Windows.Forms.Cursors.Default
Me.cmd_return.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmd_return.Location = New System.Drawing.Point(378, 348)
Me.cmd_return.Name = "cmd_return"
Me.cmd_return.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmd_return.Size = New System.Drawing.Size(109, 25)
Me.cmd_return.TabIndex = 4
Me.cmd_return.Text = "Done"
Me.cmd_return.UseVisualStyleBackColor = True
'
'txt_Tcan
'
Me.txt_Tcan.AcceptsReturn = True
Me.txt_Tcan.BackColor = System.Drawing.SystemColors.Window
Me.txt_Tcan.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txt_Tcan.ForeColor = System.Drawing.SystemColors.WindowText
Me.txt_Tcan.Location = New System.Drawing.Point(156, 69)
Me.txt_Tcan.MaxLength = 0
Me.txt_Tcan.Name = "txt_Tcan"
Me.txt_Tcan.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txt_Tcan.Size = New System.Drawing.Size(70, 20)
Me.txt_Tcan.TabIndex = 0
Me.txt_Tcan.Text = " "
'
'txt_Tchord
'
Me.txt_Tchord.AcceptsReturn = True
Me.txt_Tchord.BackColor = System.Drawing.SystemColors.Window
Me.txt_Tchord.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txt_Tchord.ForeColor = System.Drawing.SystemColors.WindowText
Me.txt_Tchord.Location = New System.Drawing.Point(156, 93)
Me.txt_Tchord.MaxLength = 0
Me.txt_Tchord.Name = "txt_Tchord"
Me.txt_Tchord.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txt_Tchord.Size = New System.Drawing.Size(70, 20)
Me.txt_Tchord.TabIndex = 1
Me.txt_Tchord.Text = " "
'
'lbl_text_2
'
Me.lbl_text_2.BackColor = System.Drawing.SystemColors.Control
Me.lbl_text_2.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_text_2.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_text_2.Location = New System.Drawing.Point(174, 300)
Me.lbl_text_2.Name = "lbl_text_2"
Me.lbl_text_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_text_2.Size = New System.Drawing.Size(76, 16)
Me.lbl_text_2.TabIndex = 21
'
'lbl_text_1
'
Me.lbl_text_1.BackColor = System.Drawing.SystemColors.Control
Me.lbl_text_1.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_text_1.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_text_1.Location = New System.Drawing.Point(174, 276)
Me.lbl_text_1.Name = "lbl_text_1"
Me.lbl_text_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_text_1.Size = New System.Drawing.Size(223, 16)
Me.lbl_text_1.TabIndex = 20
Me.lbl_text_1.Text = "P2 = Pa (eq 4.3.1-4a) using can thickness Tc"
'
'lbl_text_0
'
Me.lbl_text_0.BackColor = System.Drawing.SystemColors.Control
Me.lbl_text_0.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_text_0.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_text_0.Location = New System.Drawing.Point(174, 252)
Me.lbl_text_0.Name = "lbl_text_0"
Me.lbl_text_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_text_0.Size = New System.Drawing.Size(223, 16)
Me.lbl_text_0.TabIndex = 19
Me.lbl_text_0.Text = "P1 = Pa (eq 4.3.1-4a) using chord thickness T"
'
'lbl_pass_fail
'
Me.lbl_pass_fail.BackColor = System.Drawing.SystemColors.Control
Me.lbl_pass_fail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
Me.lbl_pass_fail.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_pass_fail.ForeColor = System.Drawing.Color.White
Me.lbl_pass_fail.Location = New System.Drawing.Point(174, 324)
Me.lbl_pass_fail.Name = "lbl_pass_fail"
Me.lbl_pass_fail.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_pass_fail.Size = New System.Drawing.Size(16, 16)
Me.lbl_pass_fail.TabIndex = 18
Me.lbl_pass_fail.Text = " "
Me.lbl_pass_fail.TextAlign = System.Drawing.ContentAlignment.TopCenter
Me.lbl_pass_fail.Visible = False
'
'lbl_P_out_4
'
Me.lbl_P_out_4.BackColor = System.Drawing.SystemColors.Control
Me.lbl_P_out_4.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_P_out_4.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_P_out_4.Location = New System.Drawing.Point(12, 354)
Me.lbl_P_out_4.Name = "lbl_P_out_4"
Me.lbl_P_out_4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_P_out_4.Size = New System.Drawing.Size(157, 19)
Me.lbl_P_out_4.TabIndex = 17
'
'lbl_warning
'
Me.lbl_warning.BackColor = System.Drawing.SystemColors.Control
Me.lbl_warning.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_warning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lbl_warning.ForeColor = System.Drawing.Color.White
Me.lbl_warning.Location = New System.Drawing.Point(12, 198)
Me.lbl_warning.Name = "lbl_warning"
Me.lbl_warning.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_warning.Size = New System.Drawing.Size(226, 19)
Me.lbl_warning.TabIndex = 16
Me.lbl_warning.Text = " "
Me.lbl_warning.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'lbl_P_out_3
'
Me.lbl_P_out_3.BackColor = System.Drawing.SystemColors.Control
Me.lbl_P_out_3.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_P_out_3.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_P_out_3.Location = New System.Drawing.Point(12, 324)
Me.lbl_P_out_3.Name = "lbl_P_out_3"
Me.lbl_P_out_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_P_out_3.Size = New System.Drawing.Size(157, 19)
Me.lbl_P_out_3.TabIndex = 15
'
'lbl_P_out_2
'
Me.lbl_P_out_2.BackColor = System.Drawing.SystemColors.Control
Me.lbl_P_out_2.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_P_out_2.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_P_out_2.Location = New System.Drawing.Point(12, 300)
Me.lbl_P_out_2.Name = "lbl_P_out_2"
Me.lbl_P_out_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_P_out_2.Size = New System.Drawing.Size(118, 19)
Me.lbl_P_out_2.TabIndex = 14
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Label1.Location = New System.Drawing.Point(9, 231)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(82, 13)
Me.Label1.TabIndex = 13
Me.Label1.Text = "Results"
'
'lbl_P_out_1
'
Me.lbl_P_out_1.BackColor = System.Drawing.SystemColors.Control
Me.lbl_P_out_1.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_P_out_1.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_P_out_1.Location = New System.Drawing.Point(12, 276)
Me.lbl_P_out_1.Name = "lbl_P_out_1"
Me.lbl_P_out_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_P_out_1.Size = New System.Drawing.Size(118, 19)
Me.lbl_P_out_1.TabIndex = 12
'
'lbl_P_out_0
'
Me.lbl_P_out_0.BackColor = System.Drawing.SystemColors.Control
Me.lbl_P_out_0.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_P_out_0.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_P_out_0.Location = New System.Drawing.Point(12, 252)
Me.lbl_P_out_0.Name = "lbl_P_out_0"
Me.lbl_P_out_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_P_out_0.Size = New System.Drawing.Size(121, 19)
Me.lbl_P_out_0.TabIndex = 11
'
'lbl_P
'
Me.lbl_P.BackColor = System.Drawing.SystemColors.Control
Me.lbl_P.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_P.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_P.Location = New System.Drawing.Point(9, 144)
Me.lbl_P.Name = "lbl_P"
Me.lbl_P.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_P.Size = New System.Drawing.Size(142, 16)
Me.lbl_P.TabIndex = 10
Me.lbl_P.Text = "Applied load        P applied"
'
'lbl_error
'
Me.lbl_error.BackColor = System.Drawing.SystemColors.Control
Me.lbl_error.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_error.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lbl_error.ForeColor = System.Drawing.Color.White
Me.lbl_error.Location = New System.Drawing.Point(282, 198)
Me.lbl_error.Name = "lbl_error"
Me.lbl_error.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_error.Size = New System.Drawing.Size(190, 19)
Me.lbl_error.TabIndex = 9
Me.lbl_error.Text = "Label1"
Me.lbl_error.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'lbl_L
'
Me.lbl_L.BackColor = System.Drawing.SystemColors.Control
Me.lbl_L.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_L.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_L.Location = New System.Drawing.Point(9, 120)
Me.lbl_L.Name = "lbl_L"
Me.lbl_L.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_L.Size = New System.Drawing.Size(142, 16)
Me.lbl_L.TabIndex = 8
Me.lbl_L.Text = "Length                              L"
'
'lbl_D
'
Me.lbl_D.BackColor = System.Drawing.SystemColors.Control
Me.lbl_D.Cursor = System.Windows.Forms.Cursors.Default
Me.lbl_D.ForeColor = System.Drawing.SystemColors.WindowText
Me.lbl_D.Location = New System.Drawing.Point(9, 39)
Me.lbl_D.Name = "lbl_D"
Me.lbl_D.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lbl_D.Size = New System.Drawing.Size(160, 19)
Me.lbl_D.TabIndex = 7
Me.lbl_D.Text = " "
'
'_lbl_t_1
'
Me._lbl_t_1.BackColor = System.Drawing.SystemColors.Control
Me._lbl_t_1.Cursor = System.Windows.Forms.Cursors.Default
Me._lbl_t_1.ForeColor = System.Drawing.SystemColors.WindowText
Me._lbl_t_1.Location = New System.Drawing.Point(9, 69)
Me._lbl_t_1.Name = "_lbl_t_1"
Me._lbl_t_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lbl_t_1.Size = New System.Drawing.Size(142, 16)
Me._lbl_t_1.TabIndex = 6
Me._lbl_t_1.Text = "Can thickness                Tc"
'
'Image1
'
Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
Me.Image1.Location = New System.Drawing.Point(240, 30)
Me.Image1.Name = "Image1"
Me.Image1.Size = New System.Drawing.Size(254, 154)
Me.Image1.TabIndex = 22
Me.Image1.TabStop = False
'
'_lbl_t_0
'
Me._lbl_t_0.BackColor = System.Drawing.SystemColors.Control
Me._lbl_t_0.Cursor = System.Windows.Forms.Cursors.Default
Me._lbl_t_0.ForeColor = System.Drawing.SystemColors.WindowText
Me._lbl_t_0.Location = New System.Drawing.Point(9, 93)
Me._lbl_t_0.Name = "_lbl_t_0"
Me._lbl_t_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lbl_t_0.Size = New System.Drawing.Size(144, 19)
Me._lbl_t_0.TabIndex = 5
Me._lbl_t_0.Text = "Nominal chord thickness  T"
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
'frmApiPunchWSD_3_2000
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(505, 384)
Me.ControlBox = False
Me.Controls.Add(Me.txt_P)
Me.Controls.Add(Me.txt_L)
Me.Controls.Add(Me.cmd_return)
Me.Controls.Add(Me.txt_Tcan)
Me.Controls.Add(Me.txt_Tchord)
Me.Controls.Add(Me.lbl_text_2)
Me.Controls.Add(Me.lbl_text_1)
Me.Controls.Add(Me.lbl_text_0)
Me.Controls.Add(Me.lbl_pass_fail)
Me.Controls.Add(Me.lbl_P_out_4)
Me.Controls.Add(Me.lbl_warning)
Me.Controls.Add(Me.lbl_P_out_3)
Me.Controls.Add(Me.lbl_P_out_2)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.lbl_P_out_1)
Me.Controls.Add(Me.lbl_P_out_0)
Me.Controls.Add(Me.lbl_P)
Me.Controls.Add(Me.lbl_error)
Me.Controls.Add(Me.lbl_L)
Me.Controls.Add(Me.lbl_D)
Me.Controls.Add(Me._lbl_t_1)
Me.Controls.Add(Me.Image1)
Me.Controls.Add(Me._lbl_t_0)
Me.Controls.Add(Me.MainMenu1)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.ForeColor = System.Drawing.SystemColors.WindowText
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(79, 140)
Me.Name = "frmApiPunchWSD_3_2000"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Load transfer across chords"
Me.MainMenu1.ResumeLayout(False)
Me.MainMenu1.PerformLayout()
CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
	Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
	Friend WithEvents mnuPrintMSWord As System.Windows.Forms.ToolStripMenuItem
#End Region 
End Class
