<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmHydroData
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
	Public WithEvents cmdAPI As System.Windows.Forms.Button
	Public WithEvents txtAPI_3 As System.Windows.Forms.TextBox
	Public WithEvents txtAPI_2 As System.Windows.Forms.TextBox
	Public WithEvents txtAPI_1 As System.Windows.Forms.TextBox
	Public WithEvents txtAPI_0 As System.Windows.Forms.TextBox
	Public WithEvents _lblAPI_3 As System.Windows.Forms.Label
	Public WithEvents _lblAPI_2 As System.Windows.Forms.Label
	Public WithEvents _lblAPI_1 As System.Windows.Forms.Label
	Public WithEvents _lblAPI_0 As System.Windows.Forms.Label
	Public WithEvents lblTheory As System.Windows.Forms.Label
	Public WithEvents _fraHydro_2 As System.Windows.Forms.GroupBox
	Public WithEvents txtHydroPresUnfact As System.Windows.Forms.TextBox
	Public WithEvents txtLoadFactor As System.Windows.Forms.TextBox
	Public WithEvents _lblCHS_4 As System.Windows.Forms.Label
	Public WithEvents lblLoadFactor As System.Windows.Forms.Label
	Public WithEvents _fraHydro_0 As System.Windows.Forms.GroupBox
	Public WithEvents optCapForce_0 As System.Windows.Forms.RadioButton
	Public WithEvents optCapForce_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optCapLoad_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optCapLoad_1 As System.Windows.Forms.RadioButton
	Public WithEvents txtCapLoad As System.Windows.Forms.TextBox
	Public WithEvents _lblCap_1 As System.Windows.Forms.Label
	Public WithEvents Frame5 As System.Windows.Forms.Panel
	Public WithEvents _lblCap_0 As System.Windows.Forms.Label
	Public WithEvents _fraHydro_3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents txtRingInput_4 As System.Windows.Forms.TextBox
	Public WithEvents optRingType_1 As System.Windows.Forms.RadioButton
	Public WithEvents optRingType_0 As System.Windows.Forms.RadioButton
	Public WithEvents txtRingInput_0 As System.Windows.Forms.TextBox
	Public WithEvents txtRingInput_1 As System.Windows.Forms.TextBox
	Public WithEvents txtRingInput_2 As System.Windows.Forms.TextBox
	Public WithEvents txtRingInput_3 As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_6 As System.Windows.Forms.Label
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_18 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_19 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_20 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_7 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHydroData))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._fraHydro_2 = New System.Windows.Forms.GroupBox
        Me.cmdAPI = New System.Windows.Forms.Button
        Me.txtAPI_3 = New System.Windows.Forms.TextBox
        Me.txtAPI_2 = New System.Windows.Forms.TextBox
        Me.txtAPI_1 = New System.Windows.Forms.TextBox
        Me.txtAPI_0 = New System.Windows.Forms.TextBox
        Me._lblAPI_3 = New System.Windows.Forms.Label
        Me._lblAPI_2 = New System.Windows.Forms.Label
        Me._lblAPI_1 = New System.Windows.Forms.Label
        Me._lblAPI_0 = New System.Windows.Forms.Label
        Me.lblTheory = New System.Windows.Forms.Label
        Me._fraHydro_0 = New System.Windows.Forms.GroupBox
        Me.txtHydroPresUnfact = New System.Windows.Forms.TextBox
        Me.txtLoadFactor = New System.Windows.Forms.TextBox
        Me._lblCHS_4 = New System.Windows.Forms.Label
        Me.lblLoadFactor = New System.Windows.Forms.Label
        Me._fraHydro_3 = New System.Windows.Forms.GroupBox
        Me.optCapForce_0 = New System.Windows.Forms.RadioButton
        Me.optCapForce_1 = New System.Windows.Forms.RadioButton
        Me.Frame5 = New System.Windows.Forms.Panel
        Me._optCapLoad_0 = New System.Windows.Forms.RadioButton
        Me._optCapLoad_1 = New System.Windows.Forms.RadioButton
        Me.txtCapLoad = New System.Windows.Forms.TextBox
        Me._lblCap_1 = New System.Windows.Forms.Label
        Me._lblCap_0 = New System.Windows.Forms.Label
        Me.cmdApply = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.txtRingInput_4 = New System.Windows.Forms.TextBox
        Me.optRingType_1 = New System.Windows.Forms.RadioButton
        Me.optRingType_0 = New System.Windows.Forms.RadioButton
        Me.txtRingInput_0 = New System.Windows.Forms.TextBox
        Me.txtRingInput_1 = New System.Windows.Forms.TextBox
        Me.txtRingInput_2 = New System.Windows.Forms.TextBox
        Me.txtRingInput_3 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me._lblGeneral_6 = New System.Windows.Forms.Label
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._lblGeneral_18 = New System.Windows.Forms.Label
        Me._lblGeneral_19 = New System.Windows.Forms.Label
        Me._lblGeneral_20 = New System.Windows.Forms.Label
        Me._lblGeneral_7 = New System.Windows.Forms.Label
        Me._fraHydro_2.SuspendLayout()
        Me._fraHydro_0.SuspendLayout()
        Me._fraHydro_3.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_fraHydro_2
        '
        Me._fraHydro_2.BackColor = System.Drawing.SystemColors.Control
        Me._fraHydro_2.Controls.Add(Me.cmdAPI)
        Me._fraHydro_2.Controls.Add(Me.txtAPI_3)
        Me._fraHydro_2.Controls.Add(Me.txtAPI_2)
        Me._fraHydro_2.Controls.Add(Me.txtAPI_1)
        Me._fraHydro_2.Controls.Add(Me.txtAPI_0)
        Me._fraHydro_2.Controls.Add(Me._lblAPI_3)
        Me._fraHydro_2.Controls.Add(Me._lblAPI_2)
        Me._fraHydro_2.Controls.Add(Me._lblAPI_1)
        Me._fraHydro_2.Controls.Add(Me._lblAPI_0)
        Me._fraHydro_2.Controls.Add(Me.lblTheory)
        Me._fraHydro_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraHydro_2.Location = New System.Drawing.Point(9, 78)
        Me._fraHydro_2.Name = "_fraHydro_2"
        Me._fraHydro_2.Padding = New System.Windows.Forms.Padding(0)
        Me._fraHydro_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraHydro_2.Size = New System.Drawing.Size(259, 98)
        Me._fraHydro_2.TabIndex = 29
        Me._fraHydro_2.TabStop = False
        Me._fraHydro_2.Text = "Get pressure from wave (API method) "
        '
        'cmdAPI
        '
        Me.cmdAPI.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAPI.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAPI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAPI.Location = New System.Drawing.Point(161, 71)
        Me.cmdAPI.Name = "cmdAPI"
        Me.cmdAPI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAPI.Size = New System.Drawing.Size(91, 22)
        Me.cmdAPI.TabIndex = 34
        Me.cmdAPI.Text = "Apply  wave"
        Me.cmdAPI.UseVisualStyleBackColor = False
        '
        'txtAPI_3
        '
        Me.txtAPI_3.AcceptsReturn = True
        Me.txtAPI_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtAPI_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAPI_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAPI_3.Location = New System.Drawing.Point(210, 49)
        Me.txtAPI_3.MaxLength = 0
        Me.txtAPI_3.Name = "txtAPI_3"
        Me.txtAPI_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAPI_3.Size = New System.Drawing.Size(42, 20)
        Me.txtAPI_3.TabIndex = 33
        '
        'txtAPI_2
        '
        Me.txtAPI_2.AcceptsReturn = True
        Me.txtAPI_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAPI_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAPI_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAPI_2.Location = New System.Drawing.Point(71, 49)
        Me.txtAPI_2.MaxLength = 0
        Me.txtAPI_2.Name = "txtAPI_2"
        Me.txtAPI_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAPI_2.Size = New System.Drawing.Size(42, 20)
        Me.txtAPI_2.TabIndex = 32
        '
        'txtAPI_1
        '
        Me.txtAPI_1.AcceptsReturn = True
        Me.txtAPI_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAPI_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAPI_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAPI_1.Location = New System.Drawing.Point(210, 19)
        Me.txtAPI_1.MaxLength = 0
        Me.txtAPI_1.Name = "txtAPI_1"
        Me.txtAPI_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAPI_1.Size = New System.Drawing.Size(42, 20)
        Me.txtAPI_1.TabIndex = 31
        '
        'txtAPI_0
        '
        Me.txtAPI_0.AcceptsReturn = True
        Me.txtAPI_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtAPI_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAPI_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAPI_0.Location = New System.Drawing.Point(71, 23)
        Me.txtAPI_0.MaxLength = 0
        Me.txtAPI_0.Name = "txtAPI_0"
        Me.txtAPI_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAPI_0.Size = New System.Drawing.Size(42, 20)
        Me.txtAPI_0.TabIndex = 30
        '
        '_lblAPI_3
        '
        Me._lblAPI_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblAPI_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAPI_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAPI_3.Location = New System.Drawing.Point(146, 53)
        Me._lblAPI_3.Name = "_lblAPI_3"
        Me._lblAPI_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAPI_3.Size = New System.Drawing.Size(50, 16)
        Me._lblAPI_3.TabIndex = 39
        Me._lblAPI_3.Text = "period (s)"
        '
        '_lblAPI_2
        '
        Me._lblAPI_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblAPI_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAPI_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAPI_2.Location = New System.Drawing.Point(8, 53)
        Me._lblAPI_2.Name = "_lblAPI_2"
        Me._lblAPI_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAPI_2.Size = New System.Drawing.Size(57, 16)
        Me._lblAPI_2.TabIndex = 38
        Me._lblAPI_2.Text = "Height (m)"
        '
        '_lblAPI_1
        '
        Me._lblAPI_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblAPI_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAPI_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAPI_1.Location = New System.Drawing.Point(146, 19)
        Me._lblAPI_1.Name = "_lblAPI_1"
        Me._lblAPI_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAPI_1.Size = New System.Drawing.Size(61, 31)
        Me._lblAPI_1.TabIndex = 37
        Me._lblAPI_1.Text = "Depth to member (m)"
        '
        '_lblAPI_0
        '
        Me._lblAPI_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblAPI_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAPI_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAPI_0.Location = New System.Drawing.Point(8, 19)
        Me._lblAPI_0.Name = "_lblAPI_0"
        Me._lblAPI_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAPI_0.Size = New System.Drawing.Size(57, 28)
        Me._lblAPI_0.TabIndex = 36
        Me._lblAPI_0.Text = "Still water depth  (m)"
        '
        'lblTheory
        '
        Me.lblTheory.BackColor = System.Drawing.SystemColors.Control
        Me.lblTheory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTheory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTheory.Location = New System.Drawing.Point(8, 71)
        Me.lblTheory.Name = "lblTheory"
        Me.lblTheory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTheory.Size = New System.Drawing.Size(143, 20)
        Me.lblTheory.TabIndex = 35
        '
        '_fraHydro_0
        '
        Me._fraHydro_0.BackColor = System.Drawing.SystemColors.Control
        Me._fraHydro_0.Controls.Add(Me.txtHydroPresUnfact)
        Me._fraHydro_0.Controls.Add(Me.txtLoadFactor)
        Me._fraHydro_0.Controls.Add(Me._lblCHS_4)
        Me._fraHydro_0.Controls.Add(Me.lblLoadFactor)
        Me._fraHydro_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraHydro_0.Location = New System.Drawing.Point(9, 9)
        Me._fraHydro_0.Name = "_fraHydro_0"
        Me._fraHydro_0.Padding = New System.Windows.Forms.Padding(0)
        Me._fraHydro_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraHydro_0.Size = New System.Drawing.Size(259, 64)
        Me._fraHydro_0.TabIndex = 26
        Me._fraHydro_0.TabStop = False
        Me._fraHydro_0.Text = "Hydrostatic pressure"
        '
        'txtHydroPresUnfact
        '
        Me.txtHydroPresUnfact.AcceptsReturn = True
        Me.txtHydroPresUnfact.BackColor = System.Drawing.SystemColors.Window
        Me.txtHydroPresUnfact.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHydroPresUnfact.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHydroPresUnfact.Location = New System.Drawing.Point(207, 18)
        Me.txtHydroPresUnfact.MaxLength = 0
        Me.txtHydroPresUnfact.Name = "txtHydroPresUnfact"
        Me.txtHydroPresUnfact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHydroPresUnfact.Size = New System.Drawing.Size(46, 20)
        Me.txtHydroPresUnfact.TabIndex = 40
        '
        'txtLoadFactor
        '
        Me.txtLoadFactor.AcceptsReturn = True
        Me.txtLoadFactor.BackColor = System.Drawing.SystemColors.Window
        Me.txtLoadFactor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadFactor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadFactor.Location = New System.Drawing.Point(207, 39)
        Me.txtLoadFactor.MaxLength = 0
        Me.txtLoadFactor.Name = "txtLoadFactor"
        Me.txtLoadFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadFactor.Size = New System.Drawing.Size(46, 20)
        Me.txtLoadFactor.TabIndex = 27
        Me.txtLoadFactor.Text = "1.2"
        '
        '_lblCHS_4
        '
        Me._lblCHS_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblCHS_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCHS_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCHS_4.Location = New System.Drawing.Point(3, 18)
        Me._lblCHS_4.Name = "_lblCHS_4"
        Me._lblCHS_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCHS_4.Size = New System.Drawing.Size(199, 16)
        Me._lblCHS_4.TabIndex = 41
        Me._lblCHS_4.Text = "Unfactored hydrostatic pressure   p  (kPa)  "
        '
        'lblLoadFactor
        '
        Me.lblLoadFactor.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoadFactor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadFactor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoadFactor.Location = New System.Drawing.Point(3, 39)
        Me.lblLoadFactor.Name = "lblLoadFactor"
        Me.lblLoadFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoadFactor.Size = New System.Drawing.Size(199, 16)
        Me.lblLoadFactor.TabIndex = 28
        Me.lblLoadFactor.Text = "Load factor applied to all hydrostatic loads"
        '
        '_fraHydro_3
        '
        Me._fraHydro_3.BackColor = System.Drawing.SystemColors.Control
        Me._fraHydro_3.Controls.Add(Me.optCapForce_0)
        Me._fraHydro_3.Controls.Add(Me.optCapForce_1)
        Me._fraHydro_3.Controls.Add(Me.Frame5)
        Me._fraHydro_3.Controls.Add(Me._lblCap_0)
        Me._fraHydro_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._fraHydro_3.Location = New System.Drawing.Point(9, 180)
        Me._fraHydro_3.Name = "_fraHydro_3"
        Me._fraHydro_3.Padding = New System.Windows.Forms.Padding(0)
        Me._fraHydro_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraHydro_3.Size = New System.Drawing.Size(259, 85)
        Me._fraHydro_3.TabIndex = 17
        Me._fraHydro_3.TabStop = False
        Me._fraHydro_3.Text = "Application of hydrostatic end cap load"
        '
        'optCapForce_0
        '
        Me.optCapForce_0.BackColor = System.Drawing.SystemColors.Control
        Me.optCapForce_0.Checked = True
        Me.optCapForce_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCapForce_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCapForce_0.Location = New System.Drawing.Point(15, 42)
        Me.optCapForce_0.Name = "optCapForce_0"
        Me.optCapForce_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCapForce_0.Size = New System.Drawing.Size(184, 20)
        Me.optCapForce_0.TabIndex = 24
        Me.optCapForce_0.TabStop = True
        Me.optCapForce_0.Text = "No  (code check uses Method A)"
        Me.optCapForce_0.UseVisualStyleBackColor = False
        '
        'optCapForce_1
        '
        Me.optCapForce_1.BackColor = System.Drawing.SystemColors.Control
        Me.optCapForce_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCapForce_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCapForce_1.Location = New System.Drawing.Point(15, 60)
        Me.optCapForce_1.Name = "optCapForce_1"
        Me.optCapForce_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCapForce_1.Size = New System.Drawing.Size(184, 20)
        Me.optCapForce_1.TabIndex = 23
        Me.optCapForce_1.TabStop = True
        Me.optCapForce_1.Text = "Yes (code check uses Method B)"
        Me.optCapForce_1.UseVisualStyleBackColor = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me._optCapLoad_0)
        Me.Frame5.Controls.Add(Me._optCapLoad_1)
        Me.Frame5.Controls.Add(Me.txtCapLoad)
        Me.Frame5.Controls.Add(Me._lblCap_1)
        Me.Frame5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 86)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(248, 65)
        Me.Frame5.TabIndex = 18
        Me.Frame5.Visible = False
        '
        '_optCapLoad_0
        '
        Me._optCapLoad_0.BackColor = System.Drawing.SystemColors.Control
        Me._optCapLoad_0.Checked = True
        Me._optCapLoad_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCapLoad_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optCapLoad_0.Location = New System.Drawing.Point(8, 19)
        Me._optCapLoad_0.Name = "_optCapLoad_0"
        Me._optCapLoad_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCapLoad_0.Size = New System.Drawing.Size(237, 13)
        Me._optCapLoad_0.TabIndex = 21
        Me._optCapLoad_0.TabStop = True
        Me._optCapLoad_0.Text = "maximum value, based on 0.5*fp.Sd * Area"
        Me._optCapLoad_0.UseVisualStyleBackColor = False
        Me._optCapLoad_0.Visible = False
        '
        '_optCapLoad_1
        '
        Me._optCapLoad_1.BackColor = System.Drawing.SystemColors.Control
        Me._optCapLoad_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCapLoad_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optCapLoad_1.Location = New System.Drawing.Point(8, 38)
        Me._optCapLoad_1.Name = "_optCapLoad_1"
        Me._optCapLoad_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCapLoad_1.Size = New System.Drawing.Size(181, 24)
        Me._optCapLoad_1.TabIndex = 20
        Me._optCapLoad_1.TabStop = True
        Me._optCapLoad_1.Text = "the value given  here  -->    (kN) "
        Me._optCapLoad_1.UseVisualStyleBackColor = False
        Me._optCapLoad_1.Visible = False
        '
        'txtCapLoad
        '
        Me.txtCapLoad.AcceptsReturn = True
        Me.txtCapLoad.BackColor = System.Drawing.SystemColors.Window
        Me.txtCapLoad.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCapLoad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCapLoad.Location = New System.Drawing.Point(187, 42)
        Me.txtCapLoad.MaxLength = 0
        Me.txtCapLoad.Name = "txtCapLoad"
        Me.txtCapLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCapLoad.Size = New System.Drawing.Size(57, 20)
        Me.txtCapLoad.TabIndex = 19
        Me.txtCapLoad.Visible = False
        '
        '_lblCap_1
        '
        Me._lblCap_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblCap_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCap_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCap_1.Location = New System.Drawing.Point(0, 0)
        Me._lblCap_1.Name = "_lblCap_1"
        Me._lblCap_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCap_1.Size = New System.Drawing.Size(218, 16)
        Me._lblCap_1.TabIndex = 22
        Me._lblCap_1.Text = "What is the (unfactored) cap load ? "
        Me._lblCap_1.Visible = False
        '
        '_lblCap_0
        '
        Me._lblCap_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblCap_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCap_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblCap_0.Location = New System.Drawing.Point(8, 23)
        Me._lblCap_0.Name = "_lblCap_0"
        Me._lblCap_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCap_0.Size = New System.Drawing.Size(244, 16)
        Me._lblCap_0.TabIndex = 25
        Me._lblCap_0.Text = "Is end cap force included in the axial load N.Sd ?"
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(435, 276)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(82, 22)
        Me.cmdApply.TabIndex = 14
        Me.cmdApply.Text = "Apply data"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(279, 276)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(82, 22)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txtRingInput_4)
        Me.Frame3.Controls.Add(Me.optRingType_1)
        Me.Frame3.Controls.Add(Me.optRingType_0)
        Me.Frame3.Controls.Add(Me.txtRingInput_0)
        Me.Frame3.Controls.Add(Me.txtRingInput_1)
        Me.Frame3.Controls.Add(Me.txtRingInput_2)
        Me.Frame3.Controls.Add(Me.txtRingInput_3)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me._lblGeneral_6)
        Me.Frame3.Controls.Add(Me.Image2)
        Me.Frame3.Controls.Add(Me.Image1)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me._lblGeneral_18)
        Me.Frame3.Controls.Add(Me._lblGeneral_19)
        Me.Frame3.Controls.Add(Me._lblGeneral_20)
        Me.Frame3.Controls.Add(Me._lblGeneral_7)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(279, 9)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(238, 256)
        Me.Frame3.TabIndex = 7
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Ring data (if rings are used)"
        '
        'txtRingInput_4
        '
        Me.txtRingInput_4.AcceptsReturn = True
        Me.txtRingInput_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtRingInput_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRingInput_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRingInput_4.Location = New System.Drawing.Point(135, 90)
        Me.txtRingInput_4.MaxLength = 0
        Me.txtRingInput_4.Name = "txtRingInput_4"
        Me.txtRingInput_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRingInput_4.Size = New System.Drawing.Size(57, 20)
        Me.txtRingInput_4.TabIndex = 2
        Me.txtRingInput_4.Text = " "
        '
        'optRingType_1
        '
        Me.optRingType_1.BackColor = System.Drawing.SystemColors.Control
        Me.optRingType_1.Checked = True
        Me.optRingType_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRingType_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRingType_1.Location = New System.Drawing.Point(135, 69)
        Me.optRingType_1.Name = "optRingType_1"
        Me.optRingType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRingType_1.Size = New System.Drawing.Size(61, 16)
        Me.optRingType_1.TabIndex = 0
        Me.optRingType_1.TabStop = True
        Me.optRingType_1.Text = "Internal"
        Me.optRingType_1.UseVisualStyleBackColor = False
        '
        'optRingType_0
        '
        Me.optRingType_0.BackColor = System.Drawing.SystemColors.Control
        Me.optRingType_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optRingType_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optRingType_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRingType_0.Location = New System.Drawing.Point(45, 69)
        Me.optRingType_0.Name = "optRingType_0"
        Me.optRingType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optRingType_0.Size = New System.Drawing.Size(64, 16)
        Me.optRingType_0.TabIndex = 1
        Me.optRingType_0.TabStop = True
        Me.optRingType_0.Text = "External"
        Me.optRingType_0.UseVisualStyleBackColor = False
        '
        'txtRingInput_0
        '
        Me.txtRingInput_0.AcceptsReturn = True
        Me.txtRingInput_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtRingInput_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRingInput_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRingInput_0.Location = New System.Drawing.Point(136, 116)
        Me.txtRingInput_0.MaxLength = 0
        Me.txtRingInput_0.Name = "txtRingInput_0"
        Me.txtRingInput_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRingInput_0.Size = New System.Drawing.Size(57, 20)
        Me.txtRingInput_0.TabIndex = 3
        Me.txtRingInput_0.Text = " "
        '
        'txtRingInput_1
        '
        Me.txtRingInput_1.AcceptsReturn = True
        Me.txtRingInput_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtRingInput_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRingInput_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRingInput_1.Location = New System.Drawing.Point(136, 137)
        Me.txtRingInput_1.MaxLength = 0
        Me.txtRingInput_1.Name = "txtRingInput_1"
        Me.txtRingInput_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRingInput_1.Size = New System.Drawing.Size(57, 20)
        Me.txtRingInput_1.TabIndex = 4
        Me.txtRingInput_1.Text = " "
        '
        'txtRingInput_2
        '
        Me.txtRingInput_2.AcceptsReturn = True
        Me.txtRingInput_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtRingInput_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRingInput_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRingInput_2.Location = New System.Drawing.Point(136, 158)
        Me.txtRingInput_2.MaxLength = 0
        Me.txtRingInput_2.Name = "txtRingInput_2"
        Me.txtRingInput_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRingInput_2.Size = New System.Drawing.Size(57, 20)
        Me.txtRingInput_2.TabIndex = 5
        Me.txtRingInput_2.Text = " "
        '
        'txtRingInput_3
        '
        Me.txtRingInput_3.AcceptsReturn = True
        Me.txtRingInput_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtRingInput_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRingInput_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRingInput_3.Location = New System.Drawing.Point(136, 179)
        Me.txtRingInput_3.MaxLength = 0
        Me.txtRingInput_3.Name = "txtRingInput_3"
        Me.txtRingInput_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRingInput_3.Size = New System.Drawing.Size(57, 20)
        Me.txtRingInput_3.TabIndex = 6
        Me.txtRingInput_3.Text = " "
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(129, 205)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(106, 28)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Leave flange data blank for no flange."
        '
        '_lblGeneral_6
        '
        Me._lblGeneral_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblGeneral_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGeneral_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGeneral_6.Location = New System.Drawing.Point(9, 93)
        Me._lblGeneral_6.Name = "_lblGeneral_6"
        Me._lblGeneral_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGeneral_6.Size = New System.Drawing.Size(103, 13)
        Me._lblGeneral_6.TabIndex = 15
        Me._lblGeneral_6.Text = "Ring spacing  (mm)"
        '
        'Image2
        '
        Me.Image2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(12, 207)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(105, 31)
        Me.Image2.TabIndex = 17
        Me.Image2.TabStop = False
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(93, 21)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(69, 43)
        Me.Image1.TabIndex = 18
        Me.Image1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(30, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 19)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Ring type"
        '
        '_lblGeneral_18
        '
        Me._lblGeneral_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblGeneral_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGeneral_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblGeneral_18.Location = New System.Drawing.Point(8, 116)
        Me._lblGeneral_18.Name = "_lblGeneral_18"
        Me._lblGeneral_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGeneral_18.Size = New System.Drawing.Size(121, 17)
        Me._lblGeneral_18.TabIndex = 11
        Me._lblGeneral_18.Text = "web depth       (mm)"
        '
        '_lblGeneral_19
        '
        Me._lblGeneral_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblGeneral_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGeneral_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblGeneral_19.Location = New System.Drawing.Point(8, 137)
        Me._lblGeneral_19.Name = "_lblGeneral_19"
        Me._lblGeneral_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGeneral_19.Size = New System.Drawing.Size(121, 17)
        Me._lblGeneral_19.TabIndex = 10
        Me._lblGeneral_19.Text = "web thickness (mm)"
        '
        '_lblGeneral_20
        '
        Me._lblGeneral_20.BackColor = System.Drawing.SystemColors.Control
        Me._lblGeneral_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGeneral_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblGeneral_20.Location = New System.Drawing.Point(9, 158)
        Me._lblGeneral_20.Name = "_lblGeneral_20"
        Me._lblGeneral_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGeneral_20.Size = New System.Drawing.Size(121, 17)
        Me._lblGeneral_20.TabIndex = 9
        Me._lblGeneral_20.Text = "flange width     (mm)"
        '
        '_lblGeneral_7
        '
        Me._lblGeneral_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblGeneral_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblGeneral_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblGeneral_7.Location = New System.Drawing.Point(8, 179)
        Me._lblGeneral_7.Name = "_lblGeneral_7"
        Me._lblGeneral_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblGeneral_7.Size = New System.Drawing.Size(113, 17)
        Me._lblGeneral_7.TabIndex = 8
        Me._lblGeneral_7.Text = "flange thick.    (mm)"
        '
        'frmHydroData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(531, 312)
        Me.ControlBox = False
        Me.Controls.Add(Me._fraHydro_2)
        Me.Controls.Add(Me._fraHydro_0)
        Me.Controls.Add(Me._fraHydro_3)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Frame3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(367, 156)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHydroData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Hydrostatic data"
        Me._fraHydro_2.ResumeLayout(False)
        Me._fraHydro_2.PerformLayout()
        Me._fraHydro_0.ResumeLayout(False)
        Me._fraHydro_0.PerformLayout()
        Me._fraHydro_3.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
