<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_plots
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
    Public WithEvents mnuResults_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuResults_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuResults_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuResults_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuResultsM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents cmdDisplacements As System.Windows.Forms.Button
    Public WithEvents cmdForces As System.Windows.Forms.Button
    Public WithEvents cmdViewStresses As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents fraView As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents lbl_deflect_shape As System.Windows.Forms.Label
    Public WithEvents fraNotes As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lbl_moment As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lbl_axial As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lbl_shear As System.Windows.Forms.Label
    Public WithEvents fraMax As System.Windows.Forms.GroupBox
    Public WithEvents Pic_shear As System.Windows.Forms.PictureBox
    Public WithEvents cmdReturnToGeometry As System.Windows.Forms.Button
    Public WithEvents Pic_axial As System.Windows.Forms.PictureBox
    Public WithEvents Pic_moment As System.Windows.Forms.PictureBox
    Public WithEvents Pic_load As System.Windows.Forms.PictureBox
    Public WithEvents lblShear As System.Windows.Forms.Label
    Public WithEvents lblHoop As System.Windows.Forms.Label
    Public WithEvents lblMoment As System.Windows.Forms.Label
    Public WithEvents lblLoad As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_plots))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuResultsM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuResults_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuResults_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuResults_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuResults_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.fraView = New System.Windows.Forms.GroupBox
        Me.cmdDisplacements = New System.Windows.Forms.Button
        Me.cmdForces = New System.Windows.Forms.Button
        Me.cmdViewStresses = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.fraNotes = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lbl_deflect_shape = New System.Windows.Forms.Label
        Me.fraMax = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbl_moment = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbl_axial = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbl_shear = New System.Windows.Forms.Label
        Me.Pic_shear = New System.Windows.Forms.PictureBox
        Me.ContextMenuStripShear = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdReturnToGeometry = New System.Windows.Forms.Button
        Me.Pic_axial = New System.Windows.Forms.PictureBox
        Me.ContextMenuStripAxial = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.Pic_moment = New System.Windows.Forms.PictureBox
        Me.ContextMenuStripMoment = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Pic_load = New System.Windows.Forms.PictureBox
        Me.ContextMenuStripLoad = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblShear = New System.Windows.Forms.Label
        Me.lblHoop = New System.Windows.Forms.Label
        Me.lblMoment = New System.Windows.Forms.Label
        Me.lblLoad = New System.Windows.Forms.Label
        Me.MainMenu1.SuspendLayout()
        Me.fraView.SuspendLayout()
        Me.fraNotes.SuspendLayout()
        Me.fraMax.SuspendLayout()
        CType(Me.Pic_shear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripShear.SuspendLayout()
        CType(Me.Pic_axial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripAxial.SuspendLayout()
        CType(Me.Pic_moment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripMoment.SuspendLayout()
        CType(Me.Pic_load, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripLoad.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultsM})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(732, 24)
        Me.MainMenu1.TabIndex = 22
        '
        'mnuResultsM
        '
        Me.mnuResultsM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResults_1, Me.mnuResults_2, Me.mnuResults_3, Me.mnuResults_4})
        Me.mnuResultsM.Name = "mnuResultsM"
        Me.mnuResultsM.Size = New System.Drawing.Size(56, 20)
        Me.mnuResultsM.Text = "Results"
        '
        'mnuResults_1
        '
        Me.mnuResults_1.Image = CType(resources.GetObject("mnuResults_1.Image"), System.Drawing.Image)
        Me.mnuResults_1.Name = "mnuResults_1"
        Me.mnuResults_1.Size = New System.Drawing.Size(165, 22)
        Me.mnuResults_1.Text = "View/save results"
        '
        'mnuResults_2
        '
        Me.mnuResults_2.Name = "mnuResults_2"
        Me.mnuResults_2.Size = New System.Drawing.Size(165, 22)
        Me.mnuResults_2.Text = "Ring data"
        '
        'mnuResults_3
        '
        Me.mnuResults_3.Name = "mnuResults_3"
        Me.mnuResults_3.Size = New System.Drawing.Size(165, 22)
        Me.mnuResults_3.Text = "Plot shear factors"
        '
        'mnuResults_4
        '
        Me.mnuResults_4.Name = "mnuResults_4"
        Me.mnuResults_4.Size = New System.Drawing.Size(165, 22)
        Me.mnuResults_4.Text = "Section stresses"
        '
        'fraView
        '
        Me.fraView.BackColor = System.Drawing.SystemColors.Control
        Me.fraView.Controls.Add(Me.cmdDisplacements)
        Me.fraView.Controls.Add(Me.cmdForces)
        Me.fraView.Controls.Add(Me.cmdViewStresses)
        Me.fraView.Controls.Add(Me.Label5)
        Me.fraView.Controls.Add(Me.Label4)
        Me.fraView.Controls.Add(Me.Label2)
        Me.fraView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraView.Location = New System.Drawing.Point(3, 123)
        Me.fraView.Name = "fraView"
        Me.fraView.Padding = New System.Windows.Forms.Padding(0)
        Me.fraView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraView.Size = New System.Drawing.Size(211, 104)
        Me.fraView.TabIndex = 21
        Me.fraView.TabStop = False
        Me.fraView.Text = "View "
        '
        'cmdDisplacements
        '
        Me.cmdDisplacements.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDisplacements.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDisplacements.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDisplacements.Location = New System.Drawing.Point(149, 69)
        Me.cmdDisplacements.Name = "cmdDisplacements"
        Me.cmdDisplacements.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisplacements.Size = New System.Drawing.Size(20, 20)
        Me.cmdDisplacements.TabIndex = 27
        Me.cmdDisplacements.UseVisualStyleBackColor = True
        '
        'cmdForces
        '
        Me.cmdForces.BackColor = System.Drawing.SystemColors.Control
        Me.cmdForces.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdForces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdForces.Location = New System.Drawing.Point(149, 43)
        Me.cmdForces.Name = "cmdForces"
        Me.cmdForces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdForces.Size = New System.Drawing.Size(20, 20)
        Me.cmdForces.TabIndex = 26
        Me.cmdForces.UseVisualStyleBackColor = True
        '
        'cmdViewStresses
        '
        Me.cmdViewStresses.BackColor = System.Drawing.SystemColors.Control
        Me.cmdViewStresses.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdViewStresses.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdViewStresses.Location = New System.Drawing.Point(149, 17)
        Me.cmdViewStresses.Name = "cmdViewStresses"
        Me.cmdViewStresses.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdViewStresses.Size = New System.Drawing.Size(20, 20)
        Me.cmdViewStresses.TabIndex = 25
        Me.cmdViewStresses.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(133, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Displacements (2D only)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Internal forces"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(104, 19)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Stresses in ring"
        '
        'fraNotes
        '
        Me.fraNotes.BackColor = System.Drawing.SystemColors.Control
        Me.fraNotes.Controls.Add(Me.Label1)
        Me.fraNotes.Controls.Add(Me.Label8)
        Me.fraNotes.Controls.Add(Me.Label9)
        Me.fraNotes.Controls.Add(Me.lbl_deflect_shape)
        Me.fraNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNotes.Location = New System.Drawing.Point(3, 249)
        Me.fraNotes.Name = "fraNotes"
        Me.fraNotes.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNotes.Size = New System.Drawing.Size(211, 154)
        Me.fraNotes.TabIndex = 16
        Me.fraNotes.TabStop = False
        Me.fraNotes.Text = "Notes"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(165, 15)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Right click on plots to copy "
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(6, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(192, 29)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Bending moment diagram is plotted on tension side of ring"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(6, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(196, 29)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Hoop force plotted with compression on  inside of ring."
        '
        'lbl_deflect_shape
        '
        Me.lbl_deflect_shape.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_deflect_shape.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_deflect_shape.ForeColor = System.Drawing.Color.Blue
        Me.lbl_deflect_shape.Location = New System.Drawing.Point(6, 90)
        Me.lbl_deflect_shape.Name = "lbl_deflect_shape"
        Me.lbl_deflect_shape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_deflect_shape.Size = New System.Drawing.Size(193, 28)
        Me.lbl_deflect_shape.TabIndex = 17
        Me.lbl_deflect_shape.Text = "-----    Deflected shape (plotted radially)               2D analysis o" & _
            "nly"
        '
        'fraMax
        '
        Me.fraMax.BackColor = System.Drawing.SystemColors.Control
        Me.fraMax.Controls.Add(Me.Label3)
        Me.fraMax.Controls.Add(Me.lbl_moment)
        Me.fraMax.Controls.Add(Me.Label6)
        Me.fraMax.Controls.Add(Me.lbl_axial)
        Me.fraMax.Controls.Add(Me.Label7)
        Me.fraMax.Controls.Add(Me.lbl_shear)
        Me.fraMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMax.Location = New System.Drawing.Point(3, 27)
        Me.fraMax.Name = "fraMax"
        Me.fraMax.Padding = New System.Windows.Forms.Padding(0)
        Me.fraMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMax.Size = New System.Drawing.Size(211, 88)
        Me.fraMax.TabIndex = 9
        Me.fraMax.TabStop = False
        Me.fraMax.Text = "Maxima"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(76, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Moment        ="
        '
        'lbl_moment
        '
        Me.lbl_moment.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_moment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_moment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_moment.Location = New System.Drawing.Point(84, 18)
        Me.lbl_moment.Name = "lbl_moment"
        Me.lbl_moment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_moment.Size = New System.Drawing.Size(121, 19)
        Me.lbl_moment.TabIndex = 14
        Me.lbl_moment.Text = " "
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(6, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(76, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Hoop force   ="
        '
        'lbl_axial
        '
        Me.lbl_axial.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_axial.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_axial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_axial.Location = New System.Drawing.Point(84, 39)
        Me.lbl_axial.Name = "lbl_axial"
        Me.lbl_axial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_axial.Size = New System.Drawing.Size(122, 17)
        Me.lbl_axial.TabIndex = 12
        Me.lbl_axial.Text = " "
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(6, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(76, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Radial shear = "
        '
        'lbl_shear
        '
        Me.lbl_shear.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_shear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_shear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_shear.Location = New System.Drawing.Point(84, 60)
        Me.lbl_shear.Name = "lbl_shear"
        Me.lbl_shear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_shear.Size = New System.Drawing.Size(122, 17)
        Me.lbl_shear.TabIndex = 10
        Me.lbl_shear.Text = " "
        '
        'Pic_shear
        '
        Me.Pic_shear.BackColor = System.Drawing.Color.White
        Me.Pic_shear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pic_shear.ContextMenuStrip = Me.ContextMenuStripShear
        Me.Pic_shear.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pic_shear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pic_shear.Location = New System.Drawing.Point(216, 264)
        Me.Pic_shear.Name = "Pic_shear"
        Me.Pic_shear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pic_shear.Size = New System.Drawing.Size(193, 193)
        Me.Pic_shear.TabIndex = 8
        Me.Pic_shear.TabStop = False
        '
        'ContextMenuStripShear
        '
        Me.ContextMenuStripShear.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem2})
        Me.ContextMenuStripShear.Name = "ContextMenuStripShear"
        Me.ContextMenuStripShear.Size = New System.Drawing.Size(103, 26)
        '
        'CopyToolStripMenuItem2
        '
        Me.CopyToolStripMenuItem2.Name = "CopyToolStripMenuItem2"
        Me.CopyToolStripMenuItem2.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem2.Text = "Copy"
        '
        'cmdReturnToGeometry
        '
        Me.cmdReturnToGeometry.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReturnToGeometry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReturnToGeometry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReturnToGeometry.Location = New System.Drawing.Point(6, 420)
        Me.cmdReturnToGeometry.Name = "cmdReturnToGeometry"
        Me.cmdReturnToGeometry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReturnToGeometry.Size = New System.Drawing.Size(207, 25)
        Me.cmdReturnToGeometry.TabIndex = 6
        Me.cmdReturnToGeometry.Text = "Return to geometry screen"
        Me.cmdReturnToGeometry.UseVisualStyleBackColor = True
        '
        'Pic_axial
        '
        Me.Pic_axial.BackColor = System.Drawing.Color.White
        Me.Pic_axial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pic_axial.ContextMenuStrip = Me.ContextMenuStripAxial
        Me.Pic_axial.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pic_axial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pic_axial.Location = New System.Drawing.Point(418, 264)
        Me.Pic_axial.Name = "Pic_axial"
        Me.Pic_axial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pic_axial.Size = New System.Drawing.Size(193, 193)
        Me.Pic_axial.TabIndex = 4
        Me.Pic_axial.TabStop = False
        '
        'ContextMenuStripAxial
        '
        Me.ContextMenuStripAxial.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem3})
        Me.ContextMenuStripAxial.Name = "ContextMenuStripAxial"
        Me.ContextMenuStripAxial.Size = New System.Drawing.Size(103, 26)
        '
        'CopyToolStripMenuItem3
        '
        Me.CopyToolStripMenuItem3.Name = "CopyToolStripMenuItem3"
        Me.CopyToolStripMenuItem3.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem3.Text = "Copy"
        '
        'Pic_moment
        '
        Me.Pic_moment.BackColor = System.Drawing.Color.White
        Me.Pic_moment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pic_moment.ContextMenuStrip = Me.ContextMenuStripMoment
        Me.Pic_moment.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pic_moment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pic_moment.Location = New System.Drawing.Point(419, 48)
        Me.Pic_moment.Name = "Pic_moment"
        Me.Pic_moment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pic_moment.Size = New System.Drawing.Size(193, 193)
        Me.Pic_moment.TabIndex = 1
        Me.Pic_moment.TabStop = False
        '
        'ContextMenuStripMoment
        '
        Me.ContextMenuStripMoment.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem1})
        Me.ContextMenuStripMoment.Name = "ContextMenuStripMoment"
        Me.ContextMenuStripMoment.Size = New System.Drawing.Size(103, 26)
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem1.Text = "Copy"
        '
        'Pic_load
        '
        Me.Pic_load.BackColor = System.Drawing.Color.White
        Me.Pic_load.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pic_load.ContextMenuStrip = Me.ContextMenuStripLoad
        Me.Pic_load.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pic_load.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Pic_load.Location = New System.Drawing.Point(217, 48)
        Me.Pic_load.Name = "Pic_load"
        Me.Pic_load.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pic_load.Size = New System.Drawing.Size(192, 193)
        Me.Pic_load.TabIndex = 0
        Me.Pic_load.TabStop = False
        '
        'ContextMenuStripLoad
        '
        Me.ContextMenuStripLoad.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem})
        Me.ContextMenuStripLoad.Name = "ContextMenuStripLoad"
        Me.ContextMenuStripLoad.Size = New System.Drawing.Size(103, 26)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(102, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'lblShear
        '
        Me.lblShear.BackColor = System.Drawing.SystemColors.Control
        Me.lblShear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblShear.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblShear.Location = New System.Drawing.Point(216, 248)
        Me.lblShear.Name = "lblShear"
        Me.lblShear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblShear.Size = New System.Drawing.Size(193, 17)
        Me.lblShear.TabIndex = 7
        Me.lblShear.Text = " Radial shear diagram"
        Me.lblShear.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHoop
        '
        Me.lblHoop.BackColor = System.Drawing.SystemColors.Control
        Me.lblHoop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHoop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHoop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHoop.Location = New System.Drawing.Point(417, 249)
        Me.lblHoop.Name = "lblHoop"
        Me.lblHoop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHoop.Size = New System.Drawing.Size(193, 17)
        Me.lblHoop.TabIndex = 5
        Me.lblHoop.Text = "Hoop (axial) force diagram.  "
        Me.lblHoop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMoment
        '
        Me.lblMoment.BackColor = System.Drawing.SystemColors.Control
        Me.lblMoment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMoment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMoment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMoment.Location = New System.Drawing.Point(419, 32)
        Me.lblMoment.Name = "lblMoment"
        Me.lblMoment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMoment.Size = New System.Drawing.Size(193, 17)
        Me.lblMoment.TabIndex = 3
        Me.lblMoment.Text = "Bending moment  diagram"
        Me.lblMoment.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLoad
        '
        Me.lblLoad.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoad.Location = New System.Drawing.Point(217, 32)
        Me.lblLoad.Name = "lblLoad"
        Me.lblLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoad.Size = New System.Drawing.Size(192, 17)
        Me.lblLoad.TabIndex = 2
        Me.lblLoad.Text = "Loading diagram  (kN, kNm)"
        Me.lblLoad.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frm_plots
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(732, 538)
        Me.Controls.Add(Me.fraView)
        Me.Controls.Add(Me.fraNotes)
        Me.Controls.Add(Me.fraMax)
        Me.Controls.Add(Me.Pic_shear)
        Me.Controls.Add(Me.cmdReturnToGeometry)
        Me.Controls.Add(Me.Pic_axial)
        Me.Controls.Add(Me.Pic_moment)
        Me.Controls.Add(Me.Pic_load)
        Me.Controls.Add(Me.lblShear)
        Me.Controls.Add(Me.lblHoop)
        Me.Controls.Add(Me.lblMoment)
        Me.Controls.Add(Me.lblLoad)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(8, 53)
        Me.Name = "frm_plots"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Results plots"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.fraView.ResumeLayout(False)
        Me.fraNotes.ResumeLayout(False)
        Me.fraMax.ResumeLayout(False)
        CType(Me.Pic_shear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripShear.ResumeLayout(False)
        CType(Me.Pic_axial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripAxial.ResumeLayout(False)
        CType(Me.Pic_moment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripMoment.ResumeLayout(False)
        CType(Me.Pic_load, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripLoad.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStripShear As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripAxial As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripMoment As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripLoad As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
