<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frm_vonmises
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
    Public WithEvents mnuPrinter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents opt_Outer As System.Windows.Forms.RadioButton
    Public WithEvents opt_Inner As System.Windows.Forms.RadioButton
    Public WithEvents txt_input0 As System.Windows.Forms.TextBox
    Public WithEvents txt_input1 As System.Windows.Forms.TextBox
    Public WithEvents txt_input2 As System.Windows.Forms.TextBox
    Public WithEvents txt_input3 As System.Windows.Forms.TextBox
    Public WithEvents txt_input4 As System.Windows.Forms.TextBox
    Public WithEvents txt_input5 As System.Windows.Forms.TextBox
    Public WithEvents txt_input6 As System.Windows.Forms.TextBox
    Public WithEvents cmd_enter As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _lbl_input_0 As System.Windows.Forms.Label
    Public WithEvents _lbl_input_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_input_2 As System.Windows.Forms.Label
    Public WithEvents _lbl_input_3 As System.Windows.Forms.Label
    Public WithEvents _lbl_input_4 As System.Windows.Forms.Label
    Public WithEvents _lbl_input_5 As System.Windows.Forms.Label
    Public WithEvents _lbl_input_6 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmd_return As System.Windows.Forms.Button
    Public WithEvents lbl_max_f_vm As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lbl_forces4 As System.Windows.Forms.Label
    Public WithEvents lbl_forces3 As System.Windows.Forms.Label
    Public WithEvents lbl_forces2 As System.Windows.Forms.Label
    Public WithEvents lbl_forces1 As System.Windows.Forms.Label
    Public WithEvents _lbl_forces_0 As System.Windows.Forms.Label
    Public WithEvents lbl_results4 As System.Windows.Forms.Label
    Public WithEvents lbl_results3 As System.Windows.Forms.Label
    Public WithEvents lbl_results2 As System.Windows.Forms.Label
    Public WithEvents lbl_results1 As System.Windows.Forms.Label
    Public WithEvents _lbl_results_0 As System.Windows.Forms.Label
    Public WithEvents Image3 As System.Windows.Forms.PictureBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lbl_error As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_vonmises))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFileM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrinter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToMSWordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.opt_Outer = New System.Windows.Forms.RadioButton()
        Me.opt_Inner = New System.Windows.Forms.RadioButton()
        Me.txt_input0 = New System.Windows.Forms.TextBox()
        Me.txt_input1 = New System.Windows.Forms.TextBox()
        Me.txt_input2 = New System.Windows.Forms.TextBox()
        Me.txt_input3 = New System.Windows.Forms.TextBox()
        Me.txt_input4 = New System.Windows.Forms.TextBox()
        Me.txt_input5 = New System.Windows.Forms.TextBox()
        Me.txt_input6 = New System.Windows.Forms.TextBox()
        Me.cmd_enter = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._lbl_input_0 = New System.Windows.Forms.Label()
        Me._lbl_input_1 = New System.Windows.Forms.Label()
        Me._lbl_input_2 = New System.Windows.Forms.Label()
        Me._lbl_input_3 = New System.Windows.Forms.Label()
        Me._lbl_input_4 = New System.Windows.Forms.Label()
        Me._lbl_input_5 = New System.Windows.Forms.Label()
        Me._lbl_input_6 = New System.Windows.Forms.Label()
        Me.cmd_return = New System.Windows.Forms.Button()
        Me.lbl_max_f_vm = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl_forces4 = New System.Windows.Forms.Label()
        Me.lbl_forces3 = New System.Windows.Forms.Label()
        Me.lbl_forces2 = New System.Windows.Forms.Label()
        Me.lbl_forces1 = New System.Windows.Forms.Label()
        Me._lbl_forces_0 = New System.Windows.Forms.Label()
        Me.lbl_results4 = New System.Windows.Forms.Label()
        Me.lbl_results3 = New System.Windows.Forms.Label()
        Me.lbl_results2 = New System.Windows.Forms.Label()
        Me.lbl_results1 = New System.Windows.Forms.Label()
        Me._lbl_results_0 = New System.Windows.Forms.Label()
        Me.Image3 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_error = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdVonMisesResults = New System.Windows.Forms.DataGridView()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.MainMenu1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdVonMisesResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileM, Me.mnuPrintM})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(771, 24)
        Me.MainMenu1.TabIndex = 29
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
        Me.mnuFileExit.Size = New System.Drawing.Size(152, 22)
        Me.mnuFileExit.Text = "Return"
        '
        'mnuPrintM
        '
        Me.mnuPrintM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrinter, Me.mnuPrintPreview, Me.ToMSWordToolStripMenuItem})
        Me.mnuPrintM.Name = "mnuPrintM"
        Me.mnuPrintM.Size = New System.Drawing.Size(92, 20)
        Me.mnuPrintM.Text = "Print output   "
        '
        'mnuPrinter
        '
        Me.mnuPrinter.Image = CType(resources.GetObject("mnuPrinter.Image"), System.Drawing.Image)
        Me.mnuPrinter.Name = "mnuPrinter"
        Me.mnuPrinter.Size = New System.Drawing.Size(152, 22)
        Me.mnuPrinter.Text = "Printer"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Image = CType(resources.GetObject("mnuPrintPreview.Image"), System.Drawing.Image)
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.Size = New System.Drawing.Size(152, 22)
        Me.mnuPrintPreview.Text = "Print preview"
        '
        'ToMSWordToolStripMenuItem
        '
        Me.ToMSWordToolStripMenuItem.Image = CType(resources.GetObject("ToMSWordToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ToMSWordToolStripMenuItem.Name = "ToMSWordToolStripMenuItem"
        Me.ToMSWordToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ToMSWordToolStripMenuItem.Text = "To MS Word"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opt_Outer)
        Me.Frame1.Controls.Add(Me.opt_Inner)
        Me.Frame1.Controls.Add(Me.txt_input0)
        Me.Frame1.Controls.Add(Me.txt_input1)
        Me.Frame1.Controls.Add(Me.txt_input2)
        Me.Frame1.Controls.Add(Me.txt_input3)
        Me.Frame1.Controls.Add(Me.txt_input4)
        Me.Frame1.Controls.Add(Me.txt_input5)
        Me.Frame1.Controls.Add(Me.txt_input6)
        Me.Frame1.Controls.Add(Me.cmd_enter)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me._lbl_input_0)
        Me.Frame1.Controls.Add(Me._lbl_input_1)
        Me.Frame1.Controls.Add(Me._lbl_input_2)
        Me.Frame1.Controls.Add(Me._lbl_input_3)
        Me.Frame1.Controls.Add(Me._lbl_input_4)
        Me.Frame1.Controls.Add(Me._lbl_input_5)
        Me.Frame1.Controls.Add(Me._lbl_input_6)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 78)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(179, 265)
        Me.Frame1.TabIndex = 26
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Actions on the tubular "
        '
        'opt_Outer
        '
        Me.opt_Outer.BackColor = System.Drawing.SystemColors.Control
        Me.opt_Outer.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_Outer.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt_Outer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_Outer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt_Outer.Location = New System.Drawing.Point(93, 45)
        Me.opt_Outer.Name = "opt_Outer"
        Me.opt_Outer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt_Outer.Size = New System.Drawing.Size(52, 16)
        Me.opt_Outer.TabIndex = 44
        Me.opt_Outer.TabStop = True
        Me.opt_Outer.Text = "Outer"
        Me.opt_Outer.UseVisualStyleBackColor = False
        '
        'opt_Inner
        '
        Me.opt_Inner.BackColor = System.Drawing.SystemColors.Control
        Me.opt_Inner.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt_Inner.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt_Inner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opt_Inner.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt_Inner.Location = New System.Drawing.Point(18, 43)
        Me.opt_Inner.Name = "opt_Inner"
        Me.opt_Inner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt_Inner.Size = New System.Drawing.Size(60, 21)
        Me.opt_Inner.TabIndex = 43
        Me.opt_Inner.TabStop = True
        Me.opt_Inner.Text = "Inner"
        Me.opt_Inner.UseVisualStyleBackColor = False
        '
        'txt_input0
        '
        Me.txt_input0.AcceptsReturn = True
        Me.txt_input0.BackColor = System.Drawing.SystemColors.Window
        Me.txt_input0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_input0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_input0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_input0.Location = New System.Drawing.Point(84, 202)
        Me.txt_input0.MaxLength = 0
        Me.txt_input0.Name = "txt_input0"
        Me.txt_input0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_input0.Size = New System.Drawing.Size(61, 20)
        Me.txt_input0.TabIndex = 6
        Me.txt_input0.Text = " "
        '
        'txt_input1
        '
        Me.txt_input1.AcceptsReturn = True
        Me.txt_input1.BackColor = System.Drawing.SystemColors.Window
        Me.txt_input1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_input1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_input1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_input1.Location = New System.Drawing.Point(84, 76)
        Me.txt_input1.MaxLength = 0
        Me.txt_input1.Name = "txt_input1"
        Me.txt_input1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_input1.Size = New System.Drawing.Size(61, 20)
        Me.txt_input1.TabIndex = 0
        Me.txt_input1.Text = " "
        '
        'txt_input2
        '
        Me.txt_input2.AcceptsReturn = True
        Me.txt_input2.BackColor = System.Drawing.SystemColors.Window
        Me.txt_input2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_input2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_input2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_input2.Location = New System.Drawing.Point(84, 97)
        Me.txt_input2.MaxLength = 0
        Me.txt_input2.Name = "txt_input2"
        Me.txt_input2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_input2.Size = New System.Drawing.Size(61, 20)
        Me.txt_input2.TabIndex = 1
        Me.txt_input2.Text = " "
        '
        'txt_input3
        '
        Me.txt_input3.AcceptsReturn = True
        Me.txt_input3.BackColor = System.Drawing.SystemColors.Window
        Me.txt_input3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_input3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_input3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_input3.Location = New System.Drawing.Point(84, 118)
        Me.txt_input3.MaxLength = 0
        Me.txt_input3.Name = "txt_input3"
        Me.txt_input3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_input3.Size = New System.Drawing.Size(61, 20)
        Me.txt_input3.TabIndex = 2
        Me.txt_input3.Text = " "
        '
        'txt_input4
        '
        Me.txt_input4.AcceptsReturn = True
        Me.txt_input4.BackColor = System.Drawing.SystemColors.Window
        Me.txt_input4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_input4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_input4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_input4.Location = New System.Drawing.Point(84, 139)
        Me.txt_input4.MaxLength = 0
        Me.txt_input4.Name = "txt_input4"
        Me.txt_input4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_input4.Size = New System.Drawing.Size(61, 20)
        Me.txt_input4.TabIndex = 3
        Me.txt_input4.Text = " "
        '
        'txt_input5
        '
        Me.txt_input5.AcceptsReturn = True
        Me.txt_input5.BackColor = System.Drawing.SystemColors.Window
        Me.txt_input5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_input5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_input5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_input5.Location = New System.Drawing.Point(84, 160)
        Me.txt_input5.MaxLength = 0
        Me.txt_input5.Name = "txt_input5"
        Me.txt_input5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_input5.Size = New System.Drawing.Size(61, 20)
        Me.txt_input5.TabIndex = 4
        Me.txt_input5.Text = " "
        '
        'txt_input6
        '
        Me.txt_input6.AcceptsReturn = True
        Me.txt_input6.BackColor = System.Drawing.SystemColors.Window
        Me.txt_input6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt_input6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_input6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_input6.Location = New System.Drawing.Point(84, 181)
        Me.txt_input6.MaxLength = 0
        Me.txt_input6.Name = "txt_input6"
        Me.txt_input6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_input6.Size = New System.Drawing.Size(61, 20)
        Me.txt_input6.TabIndex = 5
        Me.txt_input6.Text = " "
        '
        'cmd_enter
        '
        Me.cmd_enter.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_enter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_enter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_enter.Location = New System.Drawing.Point(21, 229)
        Me.cmd_enter.Name = "cmd_enter"
        Me.cmd_enter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_enter.Size = New System.Drawing.Size(118, 22)
        Me.cmd_enter.TabIndex = 7
        Me.cmd_enter.Text = "Enter input data"
        Me.cmd_enter.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(6, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(170, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Tubular is part of which flange?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        '_lbl_input_0
        '
        Me._lbl_input_0.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_input_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_input_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_input_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_input_0.Location = New System.Drawing.Point(15, 205)
        Me._lbl_input_0.Name = "_lbl_input_0"
        Me._lbl_input_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_input_0.Size = New System.Drawing.Size(67, 19)
        Me._lbl_input_0.TabIndex = 41
        Me._lbl_input_0.Text = "Theta (deg)"
        '
        '_lbl_input_1
        '
        Me._lbl_input_1.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_input_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_input_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_input_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_input_1.Location = New System.Drawing.Point(15, 79)
        Me._lbl_input_1.Name = "_lbl_input_1"
        Me._lbl_input_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_input_1.Size = New System.Drawing.Size(67, 19)
        Me._lbl_input_1.TabIndex = 40
        Me._lbl_input_1.Text = "Fx    (kN)"
        '
        '_lbl_input_2
        '
        Me._lbl_input_2.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_input_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_input_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_input_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_input_2.Location = New System.Drawing.Point(15, 100)
        Me._lbl_input_2.Name = "_lbl_input_2"
        Me._lbl_input_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_input_2.Size = New System.Drawing.Size(67, 19)
        Me._lbl_input_2.TabIndex = 39
        Me._lbl_input_2.Text = "Vy    (kN)"
        '
        '_lbl_input_3
        '
        Me._lbl_input_3.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_input_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_input_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_input_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_input_3.Location = New System.Drawing.Point(15, 121)
        Me._lbl_input_3.Name = "_lbl_input_3"
        Me._lbl_input_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_input_3.Size = New System.Drawing.Size(67, 19)
        Me._lbl_input_3.TabIndex = 38
        Me._lbl_input_3.Text = "Vz    (kN)"
        '
        '_lbl_input_4
        '
        Me._lbl_input_4.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_input_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_input_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_input_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_input_4.Location = New System.Drawing.Point(15, 142)
        Me._lbl_input_4.Name = "_lbl_input_4"
        Me._lbl_input_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_input_4.Size = New System.Drawing.Size(67, 19)
        Me._lbl_input_4.TabIndex = 37
        Me._lbl_input_4.Text = "Mx   (kNm)"
        '
        '_lbl_input_5
        '
        Me._lbl_input_5.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_input_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_input_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_input_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_input_5.Location = New System.Drawing.Point(15, 163)
        Me._lbl_input_5.Name = "_lbl_input_5"
        Me._lbl_input_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_input_5.Size = New System.Drawing.Size(67, 19)
        Me._lbl_input_5.TabIndex = 36
        Me._lbl_input_5.Text = "My   (kNm)"
        '
        '_lbl_input_6
        '
        Me._lbl_input_6.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_input_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_input_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_input_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_input_6.Location = New System.Drawing.Point(15, 184)
        Me._lbl_input_6.Name = "_lbl_input_6"
        Me._lbl_input_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_input_6.Size = New System.Drawing.Size(67, 19)
        Me._lbl_input_6.TabIndex = 35
        Me._lbl_input_6.Text = "Mz   (kNm)"
        '
        'cmd_return
        '
        Me.cmd_return.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_return.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_return.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_return.Location = New System.Drawing.Point(669, 436)
        Me.cmd_return.Name = "cmd_return"
        Me.cmd_return.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_return.Size = New System.Drawing.Size(85, 22)
        Me.cmd_return.TabIndex = 0
        Me.cmd_return.Text = "Return"
        Me.cmd_return.UseVisualStyleBackColor = True
        '
        'lbl_max_f_vm
        '
        Me.lbl_max_f_vm.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_max_f_vm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_max_f_vm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_max_f_vm.Location = New System.Drawing.Point(619, 408)
        Me.lbl_max_f_vm.Name = "lbl_max_f_vm"
        Me.lbl_max_f_vm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_max_f_vm.Size = New System.Drawing.Size(101, 16)
        Me.lbl_max_f_vm.TabIndex = 25
        Me.lbl_max_f_vm.Text = " "
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(445, 384)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(235, 16)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Compressive f1 and f2 stresses are negative"
        '
        'lbl_forces4
        '
        Me.lbl_forces4.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_forces4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_forces4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_forces4.Location = New System.Drawing.Point(196, 330)
        Me.lbl_forces4.Name = "lbl_forces4"
        Me.lbl_forces4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_forces4.Size = New System.Drawing.Size(124, 13)
        Me.lbl_forces4.TabIndex = 23
        '
        'lbl_forces3
        '
        Me.lbl_forces3.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_forces3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_forces3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_forces3.Location = New System.Drawing.Point(196, 315)
        Me.lbl_forces3.Name = "lbl_forces3"
        Me.lbl_forces3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_forces3.Size = New System.Drawing.Size(124, 15)
        Me.lbl_forces3.TabIndex = 22
        '
        'lbl_forces2
        '
        Me.lbl_forces2.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_forces2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_forces2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_forces2.Location = New System.Drawing.Point(196, 300)
        Me.lbl_forces2.Name = "lbl_forces2"
        Me.lbl_forces2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_forces2.Size = New System.Drawing.Size(124, 15)
        Me.lbl_forces2.TabIndex = 21
        '
        'lbl_forces1
        '
        Me.lbl_forces1.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_forces1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_forces1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_forces1.Location = New System.Drawing.Point(196, 285)
        Me.lbl_forces1.Name = "lbl_forces1"
        Me.lbl_forces1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_forces1.Size = New System.Drawing.Size(124, 15)
        Me.lbl_forces1.TabIndex = 20
        '
        '_lbl_forces_0
        '
        Me._lbl_forces_0.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_forces_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_forces_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_forces_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_forces_0.Location = New System.Drawing.Point(196, 267)
        Me._lbl_forces_0.Name = "_lbl_forces_0"
        Me._lbl_forces_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_forces_0.Size = New System.Drawing.Size(100, 16)
        Me._lbl_forces_0.TabIndex = 19
        Me._lbl_forces_0.Text = "Resolved forces"
        '
        'lbl_results4
        '
        Me.lbl_results4.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_results4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_results4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_results4.Location = New System.Drawing.Point(196, 246)
        Me.lbl_results4.Name = "lbl_results4"
        Me.lbl_results4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_results4.Size = New System.Drawing.Size(124, 13)
        Me.lbl_results4.TabIndex = 18
        '
        'lbl_results3
        '
        Me.lbl_results3.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_results3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_results3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_results3.Location = New System.Drawing.Point(196, 231)
        Me.lbl_results3.Name = "lbl_results3"
        Me.lbl_results3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_results3.Size = New System.Drawing.Size(124, 13)
        Me.lbl_results3.TabIndex = 17
        '
        'lbl_results2
        '
        Me.lbl_results2.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_results2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_results2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_results2.Location = New System.Drawing.Point(196, 216)
        Me.lbl_results2.Name = "lbl_results2"
        Me.lbl_results2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_results2.Size = New System.Drawing.Size(124, 13)
        Me.lbl_results2.TabIndex = 16
        '
        'lbl_results1
        '
        Me.lbl_results1.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_results1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_results1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_results1.Location = New System.Drawing.Point(196, 201)
        Me.lbl_results1.Name = "lbl_results1"
        Me.lbl_results1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_results1.Size = New System.Drawing.Size(124, 13)
        Me.lbl_results1.TabIndex = 15
        '
        '_lbl_results_0
        '
        Me._lbl_results_0.BackColor = System.Drawing.SystemColors.Control
        Me._lbl_results_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lbl_results_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_results_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lbl_results_0.Location = New System.Drawing.Point(196, 183)
        Me._lbl_results_0.Name = "_lbl_results_0"
        Me._lbl_results_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lbl_results_0.Size = New System.Drawing.Size(144, 18)
        Me._lbl_results_0.TabIndex = 14
        Me._lbl_results_0.Text = "Tubular properties"
        '
        'Image3
        '
        Me.Image3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(15, 351)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(102, 102)
        Me.Image3.TabIndex = 27
        Me.Image3.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(140, 412)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(255, 27)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Von Mises stress =  ( f1^2- f1.f2 + f2^2 +3.f3^2 )^0.5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(140, 392)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(175, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "f3 = tubular shear (Vy + Vz + Mx)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(140, 373)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(195, 18)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "f2 = tubular longitudinal (Fx + My, Mz). "
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(140, 354)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(308, 18)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "f1 = ring circumferential (bending + axial). From Roark analysis." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(445, 408)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(169, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Maximum von Mises stress (MPa)"
        '
        'lbl_error
        '
        Me.lbl_error.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_error.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_error.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_error.ForeColor = System.Drawing.Color.White
        Me.lbl_error.Location = New System.Drawing.Point(417, 441)
        Me.lbl_error.Name = "lbl_error"
        Me.lbl_error.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_error.Size = New System.Drawing.Size(239, 16)
        Me.lbl_error.TabIndex = 2
        Me.lbl_error.Text = " "
        Me.lbl_error.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(375, 27)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(379, 154)
        Me.Image1.TabIndex = 28
        Me.Image1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(3, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(277, 30)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Use this screen to calculate the von Mises stresses in the wall of a tubular whic" & _
            "h forms the inner or outer flange."
        '
        'grdVonMisesResults
        '
        Me.grdVonMisesResults.AllowUserToAddRows = False
        Me.grdVonMisesResults.AllowUserToDeleteRows = False
        Me.grdVonMisesResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdVonMisesResults.Location = New System.Drawing.Point(417, 195)
        Me.grdVonMisesResults.Name = "grdVonMisesResults"
        Me.grdVonMisesResults.ReadOnly = True
        Me.grdVonMisesResults.Size = New System.Drawing.Size(337, 148)
        Me.grdVonMisesResults.TabIndex = 30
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
        'frm_vonmises
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(771, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.grdVonMisesResults)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmd_return)
        Me.Controls.Add(Me.lbl_max_f_vm)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbl_forces4)
        Me.Controls.Add(Me.lbl_forces3)
        Me.Controls.Add(Me.lbl_forces2)
        Me.Controls.Add(Me.lbl_forces1)
        Me.Controls.Add(Me._lbl_forces_0)
        Me.Controls.Add(Me.lbl_results4)
        Me.Controls.Add(Me.lbl_results3)
        Me.Controls.Add(Me.lbl_results2)
        Me.Controls.Add(Me.lbl_results1)
        Me.Controls.Add(Me._lbl_results_0)
        Me.Controls.Add(Me.Image3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_error)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(80, 124)
        Me.Name = "frm_vonmises"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Von Mises stresses"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdVonMisesResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdVonMisesResults As System.Windows.Forms.DataGridView
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ToMSWordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
