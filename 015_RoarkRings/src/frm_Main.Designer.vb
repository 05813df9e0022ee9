<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.fra_roark = New System.Windows.Forms.GroupBox()
        Me.img_roark11 = New System.Windows.Forms.PictureBox()
        Me.img_roark0 = New System.Windows.Forms.PictureBox()
        Me.img_roark1 = New System.Windows.Forms.PictureBox()
        Me.img_roark2 = New System.Windows.Forms.PictureBox()
        Me.img_roark3 = New System.Windows.Forms.PictureBox()
        Me.img_roark4 = New System.Windows.Forms.PictureBox()
        Me.img_roark5 = New System.Windows.Forms.PictureBox()
        Me.img_roark6 = New System.Windows.Forms.PictureBox()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.fra_roark_combs = New System.Windows.Forms.GroupBox()
        Me.img_roark12 = New System.Windows.Forms.PictureBox()
        Me.img_roark7 = New System.Windows.Forms.PictureBox()
        Me.img_roark9 = New System.Windows.Forms.PictureBox()
        Me.img_roark8 = New System.Windows.Forms.PictureBox()
        Me.img_roark10 = New System.Windows.Forms.PictureBox()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.fra_2D = New System.Windows.Forms.GroupBox()
        Me.img_2D0 = New System.Windows.Forms.PictureBox()
        Me.img_2D1 = New System.Windows.Forms.PictureBox()
        Me.img_2D2 = New System.Windows.Forms.PictureBox()
        Me.img_2D3 = New System.Windows.Forms.PictureBox()
        Me.img_2D4 = New System.Windows.Forms.PictureBox()
        Me.img_2D5 = New System.Windows.Forms.PictureBox()
        Me.txt_Phi = New System.Windows.Forms.TextBox()
        Me.txt_phase = New System.Windows.Forms.TextBox()
        Me.txt_theta = New System.Windows.Forms.TextBox()
        Me.txt_W = New System.Windows.Forms.TextBox()
        Me.lbl_Phi = New System.Windows.Forms.Label()
        Me.lbl_warn = New System.Windows.Forms.Label()
        Me.lbl_phase = New System.Windows.Forms.Label()
        Me.lbl_theta = New System.Windows.Forms.Label()
        Me.lbl_W = New System.Windows.Forms.Label()
        Me.txt_degrees = New System.Windows.Forms.TextBox()
        Me.cmd_to_geometry = New System.Windows.Forms.Button()
        Me.Cmd_add = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdLoadCaseDelete = New System.Windows.Forms.Button()
        Me.cmdLoadCaseDeleteAll = New System.Windows.Forms.Button()
        Me.cmdLoadsRestore = New System.Windows.Forms.Button()
        Me.cmdLoadsSave = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Pic_comb = New System.Windows.Forms.PictureBox()
        Me.Pic_sel_case = New System.Windows.Forms.PictureBox()
        Me.lbl_Sel_Case = New System.Windows.Forms.Label()
        Me.lbl_comb = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFileM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubar = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecentFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaddleSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuHelp_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBatchMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdloading = New System.Windows.Forms.DataGridView()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.fra_roark.SuspendLayout()
        CType(Me.img_roark11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.fra_roark_combs.SuspendLayout()
        CType(Me.img_roark12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_roark10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me.fra_2D.SuspendLayout()
        CType(Me.img_2D0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_2D1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_2D2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_2D3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_2D4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_2D5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_comb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_sel_case, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        CType(Me.grdloading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 27)
        Me.SSTab1.Location = New System.Drawing.Point(10, 50)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(225, 416)
        Me.SSTab1.TabIndex = 24
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage0.Controls.Add(Me.fra_roark)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 31)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(217, 381)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Roark cases"
        '
        'fra_roark
        '
        Me.fra_roark.BackColor = System.Drawing.SystemColors.Control
        Me.fra_roark.Controls.Add(Me.img_roark11)
        Me.fra_roark.Controls.Add(Me.img_roark0)
        Me.fra_roark.Controls.Add(Me.img_roark1)
        Me.fra_roark.Controls.Add(Me.img_roark2)
        Me.fra_roark.Controls.Add(Me.img_roark3)
        Me.fra_roark.Controls.Add(Me.img_roark4)
        Me.fra_roark.Controls.Add(Me.img_roark5)
        Me.fra_roark.Controls.Add(Me.img_roark6)
        Me.fra_roark.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fra_roark.Location = New System.Drawing.Point(13, 15)
        Me.fra_roark.Name = "fra_roark"
        Me.fra_roark.Padding = New System.Windows.Forms.Padding(0)
        Me.fra_roark.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fra_roark.Size = New System.Drawing.Size(190, 349)
        Me.fra_roark.TabIndex = 24
        Me.fra_roark.TabStop = False
        '
        'img_roark11
        '
        Me.img_roark11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark11.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark11.Image = CType(resources.GetObject("img_roark11.Image"), System.Drawing.Image)
        Me.img_roark11.Location = New System.Drawing.Point(101, 261)
        Me.img_roark11.Name = "img_roark11"
        Me.img_roark11.Size = New System.Drawing.Size(82, 82)
        Me.img_roark11.TabIndex = 0
        Me.img_roark11.TabStop = False
        '
        'img_roark0
        '
        Me.img_roark0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark0.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark0.Image = CType(resources.GetObject("img_roark0.Image"), System.Drawing.Image)
        Me.img_roark0.Location = New System.Drawing.Point(6, 9)
        Me.img_roark0.Name = "img_roark0"
        Me.img_roark0.Size = New System.Drawing.Size(82, 82)
        Me.img_roark0.TabIndex = 1
        Me.img_roark0.TabStop = False
        '
        'img_roark1
        '
        Me.img_roark1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark1.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark1.Image = CType(resources.GetObject("img_roark1.Image"), System.Drawing.Image)
        Me.img_roark1.Location = New System.Drawing.Point(102, 9)
        Me.img_roark1.Name = "img_roark1"
        Me.img_roark1.Size = New System.Drawing.Size(82, 82)
        Me.img_roark1.TabIndex = 2
        Me.img_roark1.TabStop = False
        '
        'img_roark2
        '
        Me.img_roark2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark2.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark2.Image = CType(resources.GetObject("img_roark2.Image"), System.Drawing.Image)
        Me.img_roark2.Location = New System.Drawing.Point(6, 93)
        Me.img_roark2.Name = "img_roark2"
        Me.img_roark2.Size = New System.Drawing.Size(82, 82)
        Me.img_roark2.TabIndex = 3
        Me.img_roark2.TabStop = False
        '
        'img_roark3
        '
        Me.img_roark3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark3.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark3.Image = CType(resources.GetObject("img_roark3.Image"), System.Drawing.Image)
        Me.img_roark3.Location = New System.Drawing.Point(102, 93)
        Me.img_roark3.Name = "img_roark3"
        Me.img_roark3.Size = New System.Drawing.Size(82, 82)
        Me.img_roark3.TabIndex = 4
        Me.img_roark3.TabStop = False
        '
        'img_roark4
        '
        Me.img_roark4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark4.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark4.Image = CType(resources.GetObject("img_roark4.Image"), System.Drawing.Image)
        Me.img_roark4.Location = New System.Drawing.Point(6, 177)
        Me.img_roark4.Name = "img_roark4"
        Me.img_roark4.Size = New System.Drawing.Size(82, 82)
        Me.img_roark4.TabIndex = 5
        Me.img_roark4.TabStop = False
        '
        'img_roark5
        '
        Me.img_roark5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark5.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark5.Image = CType(resources.GetObject("img_roark5.Image"), System.Drawing.Image)
        Me.img_roark5.Location = New System.Drawing.Point(102, 177)
        Me.img_roark5.Name = "img_roark5"
        Me.img_roark5.Size = New System.Drawing.Size(82, 82)
        Me.img_roark5.TabIndex = 6
        Me.img_roark5.TabStop = False
        '
        'img_roark6
        '
        Me.img_roark6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark6.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark6.Image = CType(resources.GetObject("img_roark6.Image"), System.Drawing.Image)
        Me.img_roark6.Location = New System.Drawing.Point(6, 261)
        Me.img_roark6.Name = "img_roark6"
        Me.img_roark6.Size = New System.Drawing.Size(82, 82)
        Me.img_roark6.TabIndex = 7
        Me.img_roark6.TabStop = False
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage1.Controls.Add(Me.fra_roark_combs)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 31)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(217, 381)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Roark Combs."
        '
        'fra_roark_combs
        '
        Me.fra_roark_combs.BackColor = System.Drawing.SystemColors.Control
        Me.fra_roark_combs.Controls.Add(Me.img_roark12)
        Me.fra_roark_combs.Controls.Add(Me.img_roark7)
        Me.fra_roark_combs.Controls.Add(Me.img_roark9)
        Me.fra_roark_combs.Controls.Add(Me.img_roark8)
        Me.fra_roark_combs.Controls.Add(Me.img_roark10)
        Me.fra_roark_combs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fra_roark_combs.Location = New System.Drawing.Point(13, 15)
        Me.fra_roark_combs.Name = "fra_roark_combs"
        Me.fra_roark_combs.Padding = New System.Windows.Forms.Padding(0)
        Me.fra_roark_combs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fra_roark_combs.Size = New System.Drawing.Size(190, 349)
        Me.fra_roark_combs.TabIndex = 25
        Me.fra_roark_combs.TabStop = False
        '
        'img_roark12
        '
        Me.img_roark12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark12.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark12.Image = CType(resources.GetObject("img_roark12.Image"), System.Drawing.Image)
        Me.img_roark12.Location = New System.Drawing.Point(7, 179)
        Me.img_roark12.Name = "img_roark12"
        Me.img_roark12.Size = New System.Drawing.Size(82, 82)
        Me.img_roark12.TabIndex = 0
        Me.img_roark12.TabStop = False
        '
        'img_roark7
        '
        Me.img_roark7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark7.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark7.Image = CType(resources.GetObject("img_roark7.Image"), System.Drawing.Image)
        Me.img_roark7.Location = New System.Drawing.Point(6, 93)
        Me.img_roark7.Name = "img_roark7"
        Me.img_roark7.Size = New System.Drawing.Size(82, 82)
        Me.img_roark7.TabIndex = 1
        Me.img_roark7.TabStop = False
        '
        'img_roark9
        '
        Me.img_roark9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark9.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark9.Image = CType(resources.GetObject("img_roark9.Image"), System.Drawing.Image)
        Me.img_roark9.Location = New System.Drawing.Point(102, 93)
        Me.img_roark9.Name = "img_roark9"
        Me.img_roark9.Size = New System.Drawing.Size(82, 82)
        Me.img_roark9.TabIndex = 2
        Me.img_roark9.TabStop = False
        '
        'img_roark8
        '
        Me.img_roark8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark8.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark8.Image = CType(resources.GetObject("img_roark8.Image"), System.Drawing.Image)
        Me.img_roark8.Location = New System.Drawing.Point(6, 9)
        Me.img_roark8.Name = "img_roark8"
        Me.img_roark8.Size = New System.Drawing.Size(82, 82)
        Me.img_roark8.TabIndex = 3
        Me.img_roark8.TabStop = False
        '
        'img_roark10
        '
        Me.img_roark10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_roark10.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_roark10.Image = CType(resources.GetObject("img_roark10.Image"), System.Drawing.Image)
        Me.img_roark10.Location = New System.Drawing.Point(102, 9)
        Me.img_roark10.Name = "img_roark10"
        Me.img_roark10.Size = New System.Drawing.Size(82, 82)
        Me.img_roark10.TabIndex = 4
        Me.img_roark10.TabStop = False
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage2.Controls.Add(Me.fra_2D)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 31)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(217, 381)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "2D analysis"
        '
        'fra_2D
        '
        Me.fra_2D.BackColor = System.Drawing.SystemColors.Control
        Me.fra_2D.Controls.Add(Me.img_2D0)
        Me.fra_2D.Controls.Add(Me.img_2D1)
        Me.fra_2D.Controls.Add(Me.img_2D2)
        Me.fra_2D.Controls.Add(Me.img_2D3)
        Me.fra_2D.Controls.Add(Me.img_2D4)
        Me.fra_2D.Controls.Add(Me.img_2D5)
        Me.fra_2D.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fra_2D.Location = New System.Drawing.Point(13, 15)
        Me.fra_2D.Name = "fra_2D"
        Me.fra_2D.Padding = New System.Windows.Forms.Padding(0)
        Me.fra_2D.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fra_2D.Size = New System.Drawing.Size(190, 349)
        Me.fra_2D.TabIndex = 26
        Me.fra_2D.TabStop = False
        '
        'img_2D0
        '
        Me.img_2D0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_2D0.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_2D0.Image = CType(resources.GetObject("img_2D0.Image"), System.Drawing.Image)
        Me.img_2D0.Location = New System.Drawing.Point(6, 9)
        Me.img_2D0.Name = "img_2D0"
        Me.img_2D0.Size = New System.Drawing.Size(82, 82)
        Me.img_2D0.TabIndex = 0
        Me.img_2D0.TabStop = False
        '
        'img_2D1
        '
        Me.img_2D1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_2D1.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_2D1.Image = CType(resources.GetObject("img_2D1.Image"), System.Drawing.Image)
        Me.img_2D1.Location = New System.Drawing.Point(102, 9)
        Me.img_2D1.Name = "img_2D1"
        Me.img_2D1.Size = New System.Drawing.Size(82, 82)
        Me.img_2D1.TabIndex = 1
        Me.img_2D1.TabStop = False
        '
        'img_2D2
        '
        Me.img_2D2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_2D2.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_2D2.Image = CType(resources.GetObject("img_2D2.Image"), System.Drawing.Image)
        Me.img_2D2.Location = New System.Drawing.Point(6, 93)
        Me.img_2D2.Name = "img_2D2"
        Me.img_2D2.Size = New System.Drawing.Size(82, 82)
        Me.img_2D2.TabIndex = 2
        Me.img_2D2.TabStop = False
        '
        'img_2D3
        '
        Me.img_2D3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_2D3.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_2D3.Image = CType(resources.GetObject("img_2D3.Image"), System.Drawing.Image)
        Me.img_2D3.Location = New System.Drawing.Point(102, 93)
        Me.img_2D3.Name = "img_2D3"
        Me.img_2D3.Size = New System.Drawing.Size(82, 82)
        Me.img_2D3.TabIndex = 3
        Me.img_2D3.TabStop = False
        '
        'img_2D4
        '
        Me.img_2D4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_2D4.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_2D4.Image = CType(resources.GetObject("img_2D4.Image"), System.Drawing.Image)
        Me.img_2D4.Location = New System.Drawing.Point(6, 177)
        Me.img_2D4.Name = "img_2D4"
        Me.img_2D4.Size = New System.Drawing.Size(82, 82)
        Me.img_2D4.TabIndex = 4
        Me.img_2D4.TabStop = False
        '
        'img_2D5
        '
        Me.img_2D5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_2D5.Cursor = System.Windows.Forms.Cursors.Default
        Me.img_2D5.Image = CType(resources.GetObject("img_2D5.Image"), System.Drawing.Image)
        Me.img_2D5.Location = New System.Drawing.Point(102, 177)
        Me.img_2D5.Name = "img_2D5"
        Me.img_2D5.Size = New System.Drawing.Size(82, 82)
        Me.img_2D5.TabIndex = 5
        Me.img_2D5.TabStop = False
        '
        'txt_Phi
        '
        Me.txt_Phi.AcceptsReturn = True
        Me.txt_Phi.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Phi.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_Phi.Enabled = False
        Me.txt_Phi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_Phi.Location = New System.Drawing.Point(398, 96)
        Me.txt_Phi.MaxLength = 0
        Me.txt_Phi.Name = "txt_Phi"
        Me.txt_Phi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_Phi.Size = New System.Drawing.Size(57, 20)
        Me.txt_Phi.TabIndex = 27
        Me.txt_Phi.Text = " "
        '
        'txt_phase
        '
        Me.txt_phase.AcceptsReturn = True
        Me.txt_phase.BackColor = System.Drawing.SystemColors.Window
        Me.txt_phase.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_phase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_phase.Location = New System.Drawing.Point(398, 120)
        Me.txt_phase.MaxLength = 0
        Me.txt_phase.Name = "txt_phase"
        Me.txt_phase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_phase.Size = New System.Drawing.Size(57, 20)
        Me.txt_phase.TabIndex = 28
        '
        'txt_theta
        '
        Me.txt_theta.AcceptsReturn = True
        Me.txt_theta.BackColor = System.Drawing.SystemColors.Window
        Me.txt_theta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_theta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_theta.Location = New System.Drawing.Point(398, 72)
        Me.txt_theta.MaxLength = 0
        Me.txt_theta.Name = "txt_theta"
        Me.txt_theta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_theta.Size = New System.Drawing.Size(57, 20)
        Me.txt_theta.TabIndex = 26
        Me.txt_theta.Text = " "
        '
        'txt_W
        '
        Me.txt_W.AcceptsReturn = True
        Me.txt_W.BackColor = System.Drawing.SystemColors.Window
        Me.txt_W.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_W.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_W.Location = New System.Drawing.Point(397, 48)
        Me.txt_W.MaxLength = 0
        Me.txt_W.Name = "txt_W"
        Me.txt_W.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_W.Size = New System.Drawing.Size(57, 20)
        Me.txt_W.TabIndex = 25
        Me.txt_W.Text = " "
        '
        'lbl_Phi
        '
        Me.lbl_Phi.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_Phi.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Phi.Enabled = False
        Me.lbl_Phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Phi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_Phi.Location = New System.Drawing.Point(259, 96)
        Me.lbl_Phi.Name = "lbl_Phi"
        Me.lbl_Phi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Phi.Size = New System.Drawing.Size(132, 20)
        Me.lbl_Phi.TabIndex = 33
        Me.lbl_Phi.Text = "Phi              (deg)"
        '
        'lbl_warn
        '
        Me.lbl_warn.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_warn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_warn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_warn.ForeColor = System.Drawing.Color.White
        Me.lbl_warn.Location = New System.Drawing.Point(253, 196)
        Me.lbl_warn.Name = "lbl_warn"
        Me.lbl_warn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_warn.Size = New System.Drawing.Size(252, 20)
        Me.lbl_warn.TabIndex = 32
        Me.lbl_warn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_phase
        '
        Me.lbl_phase.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_phase.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_phase.Location = New System.Drawing.Point(259, 120)
        Me.lbl_phase.Name = "lbl_phase"
        Me.lbl_phase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_phase.Size = New System.Drawing.Size(132, 20)
        Me.lbl_phase.TabIndex = 31
        Me.lbl_phase.Text = "Phase angle (deg) "
        '
        'lbl_theta
        '
        Me.lbl_theta.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_theta.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_theta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_theta.Location = New System.Drawing.Point(259, 72)
        Me.lbl_theta.Name = "lbl_theta"
        Me.lbl_theta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_theta.Size = New System.Drawing.Size(132, 20)
        Me.lbl_theta.TabIndex = 30
        Me.lbl_theta.Text = "Theta          (deg)"
        '
        'lbl_W
        '
        Me.lbl_W.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_W.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_W.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_W.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_W.Location = New System.Drawing.Point(259, 48)
        Me.lbl_W.Name = "lbl_W"
        Me.lbl_W.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_W.Size = New System.Drawing.Size(132, 20)
        Me.lbl_W.TabIndex = 29
        Me.lbl_W.Text = "Load    (kN, kNm)"
        '
        'txt_degrees
        '
        Me.txt_degrees.AcceptsReturn = True
        Me.txt_degrees.BackColor = System.Drawing.SystemColors.Window
        Me.txt_degrees.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_degrees.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_degrees.Location = New System.Drawing.Point(369, 283)
        Me.txt_degrees.MaxLength = 0
        Me.txt_degrees.Name = "txt_degrees"
        Me.txt_degrees.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_degrees.Size = New System.Drawing.Size(34, 20)
        Me.txt_degrees.TabIndex = 36
        Me.txt_degrees.TabStop = False
        Me.txt_degrees.Text = " "
        '
        'cmd_to_geometry
        '
        Me.cmd_to_geometry.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_to_geometry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_to_geometry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_to_geometry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_to_geometry.Location = New System.Drawing.Point(256, 251)
        Me.cmd_to_geometry.Name = "cmd_to_geometry"
        Me.cmd_to_geometry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_to_geometry.Size = New System.Drawing.Size(247, 25)
        Me.cmd_to_geometry.TabIndex = 35
        Me.cmd_to_geometry.Text = "Proceed to geometry input"
        Me.cmd_to_geometry.UseVisualStyleBackColor = True
        '
        'Cmd_add
        '
        Me.Cmd_add.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd_add.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd_add.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_add.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd_add.Location = New System.Drawing.Point(256, 223)
        Me.Cmd_add.Name = "Cmd_add"
        Me.Cmd_add.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd_add.Size = New System.Drawing.Size(246, 25)
        Me.Cmd_add.TabIndex = 34
        Me.Cmd_add.Text = "Add case to combination"
        Me.Cmd_add.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(405, 286)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(67, 16)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = " degrees"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(262, 286)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(102, 16)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Calculate at every"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(253, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(265, 38)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Note. For load cases with UDLs, the W is the total applied load, equal to :-  (1 " & _
            "or 2).R.w.sin(theta)."
        '
        'cmdLoadCaseDelete
        '
        Me.cmdLoadCaseDelete.AutoSize = True
        Me.cmdLoadCaseDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoadCaseDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadCaseDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadCaseDelete.Location = New System.Drawing.Point(362, 444)
        Me.cmdLoadCaseDelete.Name = "cmdLoadCaseDelete"
        Me.cmdLoadCaseDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadCaseDelete.Size = New System.Drawing.Size(74, 23)
        Me.cmdLoadCaseDelete.TabIndex = 45
        Me.cmdLoadCaseDelete.Text = "Delete case"
        Me.ToolTip1.SetToolTip(Me.cmdLoadCaseDelete, "Select row by clicking on left cell ")
        Me.cmdLoadCaseDelete.UseVisualStyleBackColor = True
        '
        'cmdLoadCaseDeleteAll
        '
        Me.cmdLoadCaseDeleteAll.AutoSize = True
        Me.cmdLoadCaseDeleteAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoadCaseDeleteAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadCaseDeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadCaseDeleteAll.Location = New System.Drawing.Point(442, 444)
        Me.cmdLoadCaseDeleteAll.Name = "cmdLoadCaseDeleteAll"
        Me.cmdLoadCaseDeleteAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadCaseDeleteAll.Size = New System.Drawing.Size(63, 23)
        Me.cmdLoadCaseDeleteAll.TabIndex = 43
        Me.cmdLoadCaseDeleteAll.Text = "Delete all"
        Me.cmdLoadCaseDeleteAll.UseVisualStyleBackColor = True
        '
        'cmdLoadsRestore
        '
        Me.cmdLoadsRestore.AutoSize = True
        Me.cmdLoadsRestore.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoadsRestore.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadsRestore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadsRestore.Location = New System.Drawing.Point(301, 444)
        Me.cmdLoadsRestore.Name = "cmdLoadsRestore"
        Me.cmdLoadsRestore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadsRestore.Size = New System.Drawing.Size(55, 23)
        Me.cmdLoadsRestore.TabIndex = 42
        Me.cmdLoadsRestore.Text = "Restore"
        Me.cmdLoadsRestore.UseVisualStyleBackColor = True
        '
        'cmdLoadsSave
        '
        Me.cmdLoadsSave.AutoSize = True
        Me.cmdLoadsSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLoadsSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadsSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadsSave.Location = New System.Drawing.Point(253, 444)
        Me.cmdLoadsSave.Name = "cmdLoadsSave"
        Me.cmdLoadsSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadsSave.Size = New System.Drawing.Size(44, 23)
        Me.cmdLoadsSave.TabIndex = 41
        Me.cmdLoadsSave.Text = "Save"
        Me.cmdLoadsSave.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(257, 310)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(246, 18)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Loading combination data"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Pic_comb
        '
        Me.Pic_comb.BackColor = System.Drawing.Color.White
        Me.Pic_comb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pic_comb.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pic_comb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pic_comb.Location = New System.Drawing.Point(524, 269)
        Me.Pic_comb.Name = "Pic_comb"
        Me.Pic_comb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pic_comb.Size = New System.Drawing.Size(193, 193)
        Me.Pic_comb.TabIndex = 47
        Me.Pic_comb.TabStop = False
        '
        'Pic_sel_case
        '
        Me.Pic_sel_case.BackColor = System.Drawing.Color.White
        Me.Pic_sel_case.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pic_sel_case.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pic_sel_case.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pic_sel_case.Location = New System.Drawing.Point(524, 50)
        Me.Pic_sel_case.Name = "Pic_sel_case"
        Me.Pic_sel_case.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pic_sel_case.Size = New System.Drawing.Size(193, 193)
        Me.Pic_sel_case.TabIndex = 46
        Me.Pic_sel_case.TabStop = False
        '
        'lbl_Sel_Case
        '
        Me.lbl_Sel_Case.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_Sel_Case.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Sel_Case.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Sel_Case.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sel_Case.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Sel_Case.Location = New System.Drawing.Point(524, 29)
        Me.lbl_Sel_Case.Name = "lbl_Sel_Case"
        Me.lbl_Sel_Case.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Sel_Case.Size = New System.Drawing.Size(189, 18)
        Me.lbl_Sel_Case.TabIndex = 49
        Me.lbl_Sel_Case.Text = " L  o  a  d          C  a  s  e"
        Me.lbl_Sel_Case.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_comb
        '
        Me.lbl_comb.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_comb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_comb.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_comb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_comb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_comb.Location = New System.Drawing.Point(524, 248)
        Me.lbl_comb.Name = "lbl_comb"
        Me.lbl_comb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_comb.Size = New System.Drawing.Size(193, 18)
        Me.lbl_comb.TabIndex = 48
        Me.lbl_comb.Text = "C  o  m  b  i   n  a  t  i  o n"
        Me.lbl_comb.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileM, Me.mnuSaddleSupport, Me.mnuExit, Me.mnuHelpM, Me.mnuBatchMode})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1281, 24)
        Me.MainMenu1.TabIndex = 50
        '
        'mnuFileM
        '
        Me.mnuFileM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpen, Me.mnuFileSave, Me.mnubar, Me.mnuFileExit, Me.ToolStripMenuItem1, Me.RecentFilesToolStripMenuItem})
        Me.mnuFileM.Name = "mnuFileM"
        Me.mnuFileM.Size = New System.Drawing.Size(43, 20)
        Me.mnuFileM.Text = "&File  "
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = CType(resources.GetObject("mnuFileOpen.Image"), System.Drawing.Image)
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Size = New System.Drawing.Size(178, 22)
        Me.mnuFileOpen.Text = "Open loading data.."
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Image = CType(resources.GetObject("mnuFileSave.Image"), System.Drawing.Image)
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Size = New System.Drawing.Size(178, 22)
        Me.mnuFileSave.Text = "Save loading data .."
        '
        'mnubar
        '
        Me.mnubar.Name = "mnubar"
        Me.mnubar.Size = New System.Drawing.Size(175, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(178, 22)
        Me.mnuFileExit.Text = "Exit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(175, 6)
        '
        'RecentFilesToolStripMenuItem
        '
        Me.RecentFilesToolStripMenuItem.Name = "RecentFilesToolStripMenuItem"
        Me.RecentFilesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.RecentFilesToolStripMenuItem.Text = "Recent files"
        '
        'mnuSaddleSupport
        '
        Me.mnuSaddleSupport.Name = "mnuSaddleSupport"
        Me.mnuSaddleSupport.Size = New System.Drawing.Size(126, 20)
        Me.mnuSaddleSupport.Text = "&Pipe saddle support "
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(38, 20)
        Me.mnuExit.Text = "&Exit"
        '
        'mnuHelpM
        '
        Me.mnuHelpM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me._mnuHelp_3, Me.mnuHelpAbout})
        Me.mnuHelpM.Name = "mnuHelpM"
        Me.mnuHelpM.Size = New System.Drawing.Size(56, 20)
        Me.mnuHelpM.Text = "&Help    "
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Image = CType(resources.GetObject("mnuHelpContents.Image"), System.Drawing.Image)
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(122, 22)
        Me.mnuHelpContents.Text = "&Contents"
        '
        '_mnuHelp_3
        '
        Me._mnuHelp_3.Name = "_mnuHelp_3"
        Me._mnuHelp_3.Size = New System.Drawing.Size(119, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(122, 22)
        Me.mnuHelpAbout.Text = "&About    "
        '
        'mnuBatchMode
        '
        Me.mnuBatchMode.Name = "mnuBatchMode"
        Me.mnuBatchMode.Size = New System.Drawing.Size(83, 20)
        Me.mnuBatchMode.Text = "Batch mode"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(163, 16)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Select load case(s):-"
        '
        'grdloading
        '
        Me.grdloading.AllowUserToAddRows = False
        Me.grdloading.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlDark
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdloading.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdloading.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdloading.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdloading.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdloading.Location = New System.Drawing.Point(257, 331)
        Me.grdloading.MultiSelect = False
        Me.grdloading.Name = "grdloading"
        Me.grdloading.Size = New System.Drawing.Size(246, 108)
        Me.grdloading.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.grdloading, """Double click on a column header to expand the grid. Then again to restore.")
        '
        'dlgOpen
        '
        Me.dlgOpen.FileName = "dlgOpenFile"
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
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.ShowAlways = True
        '
        'frm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1281, 482)
        Me.Controls.Add(Me.grdloading)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Pic_comb)
        Me.Controls.Add(Me.Pic_sel_case)
        Me.Controls.Add(Me.lbl_Sel_Case)
        Me.Controls.Add(Me.lbl_comb)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.cmdLoadCaseDelete)
        Me.Controls.Add(Me.cmdLoadCaseDeleteAll)
        Me.Controls.Add(Me.cmdLoadsRestore)
        Me.Controls.Add(Me.cmdLoadsSave)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_degrees)
        Me.Controls.Add(Me.cmd_to_geometry)
        Me.Controls.Add(Me.Cmd_add)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Phi)
        Me.Controls.Add(Me.txt_phase)
        Me.Controls.Add(Me.txt_theta)
        Me.Controls.Add(Me.txt_W)
        Me.Controls.Add(Me.lbl_Phi)
        Me.Controls.Add(Me.lbl_warn)
        Me.Controls.Add(Me.lbl_phase)
        Me.Controls.Add(Me.lbl_theta)
        Me.Controls.Add(Me.lbl_W)
        Me.Controls.Add(Me.SSTab1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Main"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Form1"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.fra_roark.ResumeLayout(False)
        CType(Me.img_roark11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark6, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.fra_roark_combs.ResumeLayout(False)
        CType(Me.img_roark12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_roark10, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me.fra_2D.ResumeLayout(False)
        CType(Me.img_2D0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_2D1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_2D2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_2D3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_2D4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_2D5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_comb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_sel_case, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.grdloading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents fra_roark As System.Windows.Forms.GroupBox
	Public WithEvents img_roark11 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark0 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark1 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark2 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark3 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark4 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark5 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark6 As System.Windows.Forms.PictureBox
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents fra_roark_combs As System.Windows.Forms.GroupBox
	Public WithEvents img_roark12 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark7 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark9 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark8 As System.Windows.Forms.PictureBox
	Public WithEvents img_roark10 As System.Windows.Forms.PictureBox
	Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents fra_2D As System.Windows.Forms.GroupBox
	Public WithEvents img_2D0 As System.Windows.Forms.PictureBox
	Public WithEvents img_2D1 As System.Windows.Forms.PictureBox
	Public WithEvents img_2D2 As System.Windows.Forms.PictureBox
	Public WithEvents img_2D3 As System.Windows.Forms.PictureBox
	Public WithEvents img_2D4 As System.Windows.Forms.PictureBox
	Public WithEvents img_2D5 As System.Windows.Forms.PictureBox
	Public WithEvents txt_Phi As System.Windows.Forms.TextBox
	Public WithEvents txt_phase As System.Windows.Forms.TextBox
	Public WithEvents txt_theta As System.Windows.Forms.TextBox
	Public WithEvents txt_W As System.Windows.Forms.TextBox
	Public WithEvents lbl_Phi As System.Windows.Forms.Label
	Public WithEvents lbl_warn As System.Windows.Forms.Label
	Public WithEvents lbl_phase As System.Windows.Forms.Label
	Public WithEvents lbl_theta As System.Windows.Forms.Label
	Public WithEvents lbl_W As System.Windows.Forms.Label
	Public WithEvents txt_degrees As System.Windows.Forms.TextBox
	Public WithEvents cmd_to_geometry As System.Windows.Forms.Button
	Public WithEvents Cmd_add As System.Windows.Forms.Button
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents cmdLoadCaseDelete As System.Windows.Forms.Button
	Public WithEvents cmdLoadCaseDeleteAll As System.Windows.Forms.Button
	Public WithEvents cmdLoadsRestore As System.Windows.Forms.Button
	Public WithEvents cmdLoadsSave As System.Windows.Forms.Button
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Pic_comb As System.Windows.Forms.PictureBox
	Public WithEvents Pic_sel_case As System.Windows.Forms.PictureBox
	Public WithEvents lbl_Sel_Case As System.Windows.Forms.Label
	Public WithEvents lbl_comb As System.Windows.Forms.Label
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnubar As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaddleSupport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuHelp_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents grdloading As System.Windows.Forms.DataGridView
	Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
	Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
	Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RecentFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuBatchMode As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
