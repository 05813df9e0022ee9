<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCm_EC3_2005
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCm_EC3_2005))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraLoadType = New System.Windows.Forms.GroupBox
		Me.optLoadType_0 = New System.Windows.Forms.RadioButton
		Me.optLoadType_1 = New System.Windows.Forms.RadioButton
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.optBeta_2 = New System.Windows.Forms.RadioButton
		Me.optBeta_1 = New System.Windows.Forms.RadioButton
		Me.optBeta_0 = New System.Windows.Forms.RadioButton
		Me.Label1 = New System.Windows.Forms.Label
		Me.cmdExit_2 = New System.Windows.Forms.Button
		Me.cmdExit_1 = New System.Windows.Forms.Button
		Me.cmdExit_0 = New System.Windows.Forms.Button
		Me.picMoments = New System.Windows.Forms.PictureBox
		Me.txtMoments_2 = New System.Windows.Forms.TextBox
		Me.txtMoments_1 = New System.Windows.Forms.TextBox
		Me.txtMoments_0 = New System.Windows.Forms.TextBox
		Me.fraLoaded = New System.Windows.Forms.GroupBox
		Me.optLoaded_1 = New System.Windows.Forms.RadioButton
		Me.optLoaded_0 = New System.Windows.Forms.RadioButton
		Me._lblDesMom_1 = New System.Windows.Forms.Label
		Me.lblBeta = New System.Windows.Forms.Label
		Me.lblError = New System.Windows.Forms.Label
		Me.lblMoments_2 = New System.Windows.Forms.Label
		Me.lblMoments_1 = New System.Windows.Forms.Label
		Me.lblMoments_0 = New System.Windows.Forms.Label
		Me.fraLoadType.SuspendLayout()
		Me.Frame2.SuspendLayout()
		CType(Me.picMoments, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraLoaded.SuspendLayout()
		Me.SuspendLayout()
		Me.fraLoadType.BackColor = System.Drawing.SystemColors.Control
		Me.fraLoadType.Controls.Add(Me.optLoadType_0)
		Me.fraLoadType.Controls.Add(Me.optLoadType_1)
		Me.fraLoadType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraLoadType.Location = New System.Drawing.Point(12, 142)
		Me.fraLoadType.Name = "fraLoadType"
		Me.fraLoadType.Padding = New System.Windows.Forms.Padding(0)
		Me.fraLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraLoadType.Size = New System.Drawing.Size(216, 70)
		Me.fraLoadType.TabIndex = 36
		Me.fraLoadType.TabStop = False
		Me.fraLoadType.Text = "Type of loading "
		Me.optLoadType_0.BackColor = System.Drawing.SystemColors.Control
		Me.optLoadType_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.optLoadType_0.Checked = True
		Me.optLoadType_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optLoadType_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optLoadType_0.Location = New System.Drawing.Point(19, 18)
		Me.optLoadType_0.Name = "optLoadType_0"
		Me.optLoadType_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optLoadType_0.Size = New System.Drawing.Size(163, 18)
		Me.optLoadType_0.TabIndex = 23
		Me.optLoadType_0.TabStop = True
		Me.optLoadType_0.Text = "uniformly distributed load"
		Me.optLoadType_0.UseVisualStyleBackColor = False
		Me.optLoadType_1.BackColor = System.Drawing.SystemColors.Control
		Me.optLoadType_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.optLoadType_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optLoadType_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optLoadType_1.Location = New System.Drawing.Point(18, 41)
		Me.optLoadType_1.Name = "optLoadType_1"
		Me.optLoadType_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optLoadType_1.Size = New System.Drawing.Size(163, 19)
		Me.optLoadType_1.TabIndex = 22
		Me.optLoadType_1.TabStop = True
		Me.optLoadType_1.Text = "concentrated (point) load"
		Me.optLoadType_1.UseVisualStyleBackColor = False
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.optBeta_2)
		Me.Frame2.Controls.Add(Me.optBeta_1)
		Me.Frame2.Controls.Add(Me.optBeta_0)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(12, 7)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(216, 76)
		Me.Frame2.TabIndex = 34
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Cm to calculate (Annex B, Table B.3)"
		Me.optBeta_2.BackColor = System.Drawing.SystemColors.Control
		Me.optBeta_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.optBeta_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBeta_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBeta_2.Location = New System.Drawing.Point(145, 18)
		Me.optBeta_2.Name = "optBeta_2"
		Me.optBeta_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBeta_2.Size = New System.Drawing.Size(47, 18)
		Me.optBeta_2.TabIndex = 19
		Me.optBeta_2.TabStop = True
		Me.optBeta_2.Text = "Cmz"
		Me.optBeta_2.UseVisualStyleBackColor = False
		Me.optBeta_1.BackColor = System.Drawing.SystemColors.Control
		Me.optBeta_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.optBeta_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBeta_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBeta_1.Location = New System.Drawing.Point(78, 18)
		Me.optBeta_1.Name = "optBeta_1"
		Me.optBeta_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBeta_1.Size = New System.Drawing.Size(45, 18)
		Me.optBeta_1.TabIndex = 18
		Me.optBeta_1.TabStop = True
		Me.optBeta_1.Text = "Cmy"
		Me.optBeta_1.UseVisualStyleBackColor = False
		Me.optBeta_0.BackColor = System.Drawing.SystemColors.Control
		Me.optBeta_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.optBeta_0.Checked = True
		Me.optBeta_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optBeta_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optBeta_0.Location = New System.Drawing.Point(6, 18)
		Me.optBeta_0.Name = "optBeta_0"
		Me.optBeta_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optBeta_0.Size = New System.Drawing.Size(55, 18)
		Me.optBeta_0.TabIndex = 17
		Me.optBeta_0.TabStop = True
		Me.optBeta_0.Text = "CmLT"
		Me.optBeta_0.UseVisualStyleBackColor = False
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(9, 42)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(163, 28)
		Me.Label1.TabIndex = 24
		Me.Label1.Text = "Note that if member has a sway mode then Cmy = Cmz = 0.9"
		Me.cmdExit_2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit_2.Location = New System.Drawing.Point(153, 425)
		Me.cmdExit_2.Name = "cmdExit_2"
		Me.cmdExit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit_2.Size = New System.Drawing.Size(65, 23)
		Me.cmdExit_2.TabIndex = 32
		Me.cmdExit_2.Text = "Apply"
		Me.cmdExit_2.UseVisualStyleBackColor = True
		Me.cmdExit_1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit_1.Location = New System.Drawing.Point(153, 401)
		Me.cmdExit_1.Name = "cmdExit_1"
		Me.cmdExit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit_1.Size = New System.Drawing.Size(65, 23)
		Me.cmdExit_1.TabIndex = 31
		Me.cmdExit_1.Text = "Calculate"
		Me.cmdExit_1.UseVisualStyleBackColor = True
		Me.cmdExit_0.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit_0.Location = New System.Drawing.Point(153, 377)
		Me.cmdExit_0.Name = "cmdExit_0"
		Me.cmdExit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit_0.Size = New System.Drawing.Size(65, 23)
		Me.cmdExit_0.TabIndex = 30
		Me.cmdExit_0.Text = "Cancel"
		Me.cmdExit_0.UseVisualStyleBackColor = True
		Me.picMoments.BackColor = System.Drawing.Color.White
		Me.picMoments.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picMoments.Cursor = System.Windows.Forms.Cursors.Default
		Me.picMoments.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picMoments.Location = New System.Drawing.Point(21, 322)
		Me.picMoments.Name = "picMoments"
		Me.picMoments.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picMoments.Size = New System.Drawing.Size(120, 120)
		Me.picMoments.TabIndex = 29
		Me.picMoments.TabStop = False
		Me.txtMoments_2.AcceptsReturn = True
		Me.txtMoments_2.BackColor = System.Drawing.SystemColors.Window
		Me.txtMoments_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMoments_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMoments_2.Location = New System.Drawing.Point(118, 285)
		Me.txtMoments_2.MaxLength = 0
		Me.txtMoments_2.Name = "txtMoments_2"
		Me.txtMoments_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMoments_2.Size = New System.Drawing.Size(73, 20)
		Me.txtMoments_2.TabIndex = 27
		Me.txtMoments_1.AcceptsReturn = True
		Me.txtMoments_1.BackColor = System.Drawing.SystemColors.Window
		Me.txtMoments_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMoments_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMoments_1.Location = New System.Drawing.Point(118, 263)
		Me.txtMoments_1.MaxLength = 0
		Me.txtMoments_1.Name = "txtMoments_1"
		Me.txtMoments_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMoments_1.Size = New System.Drawing.Size(73, 20)
		Me.txtMoments_1.TabIndex = 25
		Me.txtMoments_0.AcceptsReturn = True
		Me.txtMoments_0.BackColor = System.Drawing.SystemColors.Window
		Me.txtMoments_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMoments_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMoments_0.Location = New System.Drawing.Point(118, 239)
		Me.txtMoments_0.MaxLength = 0
		Me.txtMoments_0.Name = "txtMoments_0"
		Me.txtMoments_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMoments_0.Size = New System.Drawing.Size(73, 20)
		Me.txtMoments_0.TabIndex = 23
		Me.fraLoaded.BackColor = System.Drawing.SystemColors.Control
		Me.fraLoaded.Controls.Add(Me.optLoaded_1)
		Me.fraLoaded.Controls.Add(Me.optLoaded_0)
		Me.fraLoaded.Controls.Add(Me._lblDesMom_1)
		Me.fraLoaded.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraLoaded.Location = New System.Drawing.Point(12, 82)
		Me.fraLoaded.Name = "fraLoaded"
		Me.fraLoaded.Padding = New System.Windows.Forms.Padding(0)
		Me.fraLoaded.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraLoaded.Size = New System.Drawing.Size(216, 57)
		Me.fraLoaded.TabIndex = 22
		Me.fraLoaded.TabStop = False
		Me.optLoaded_1.BackColor = System.Drawing.SystemColors.Control
		Me.optLoaded_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.optLoaded_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optLoaded_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optLoaded_1.Location = New System.Drawing.Point(136, 33)
		Me.optLoaded_1.Name = "optLoaded_1"
		Me.optLoaded_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optLoaded_1.Size = New System.Drawing.Size(46, 16)
		Me.optLoaded_1.TabIndex = 1
		Me.optLoaded_1.TabStop = True
		Me.optLoaded_1.Text = "No"
		Me.optLoaded_1.UseVisualStyleBackColor = False
		Me.optLoaded_0.BackColor = System.Drawing.SystemColors.Control
		Me.optLoaded_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.optLoaded_0.Checked = True
		Me.optLoaded_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optLoaded_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optLoaded_0.Location = New System.Drawing.Point(132, 12)
		Me.optLoaded_0.Name = "optLoaded_0"
		Me.optLoaded_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optLoaded_0.Size = New System.Drawing.Size(50, 16)
		Me.optLoaded_0.TabIndex = 2
		Me.optLoaded_0.TabStop = True
		Me.optLoaded_0.Text = "Yes"
		Me.optLoaded_0.UseVisualStyleBackColor = False
		Me._lblDesMom_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblDesMom_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblDesMom_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._lblDesMom_1.Location = New System.Drawing.Point(8, 12)
		Me._lblDesMom_1.Name = "_lblDesMom_1"
		Me._lblDesMom_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblDesMom_1.Size = New System.Drawing.Size(97, 41)
		Me._lblDesMom_1.TabIndex = 4
		Me._lblDesMom_1.Text = "Is member loaded between points of lateral support ?"
		Me.lblBeta.BackColor = System.Drawing.SystemColors.Control
		Me.lblBeta.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBeta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBeta.Location = New System.Drawing.Point(150, 322)
		Me.lblBeta.Name = "lblBeta"
		Me.lblBeta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBeta.Size = New System.Drawing.Size(67, 16)
		Me.lblBeta.TabIndex = 35
		Me.lblBeta.Text = "Cm ="
		Me.lblError.BackColor = System.Drawing.SystemColors.Control
		Me.lblError.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblError.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblError.ForeColor = System.Drawing.Color.Red
		Me.lblError.Location = New System.Drawing.Point(150, 343)
		Me.lblError.Name = "lblError"
		Me.lblError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblError.Size = New System.Drawing.Size(66, 30)
		Me.lblError.TabIndex = 33
		Me.lblError.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblError.Visible = False
		Me.lblMoments_2.BackColor = System.Drawing.SystemColors.Control
		Me.lblMoments_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMoments_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblMoments_2.Location = New System.Drawing.Point(14, 288)
		Me.lblMoments_2.Name = "lblMoments_2"
		Me.lblMoments_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMoments_2.Size = New System.Drawing.Size(97, 14)
		Me.lblMoments_2.TabIndex = 28
		Me.lblMoments_2.Text = "Moment at end 2"
		Me.lblMoments_1.BackColor = System.Drawing.SystemColors.Control
		Me.lblMoments_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMoments_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblMoments_1.Location = New System.Drawing.Point(14, 266)
		Me.lblMoments_1.Name = "lblMoments_1"
		Me.lblMoments_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMoments_1.Size = New System.Drawing.Size(97, 14)
		Me.lblMoments_1.TabIndex = 26
		Me.lblMoments_1.Text = "Moment at centre"
		Me.lblMoments_0.BackColor = System.Drawing.SystemColors.Control
		Me.lblMoments_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMoments_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lblMoments_0.Location = New System.Drawing.Point(14, 242)
		Me.lblMoments_0.Name = "lblMoments_0"
		Me.lblMoments_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMoments_0.Size = New System.Drawing.Size(97, 14)
		Me.lblMoments_0.TabIndex = 24
		Me.lblMoments_0.Text = "Moment at end 1"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(238, 467)
		Me.Controls.Add(Me.fraLoadType)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.cmdExit_2)
		Me.Controls.Add(Me.cmdExit_1)
		Me.Controls.Add(Me.cmdExit_0)
		Me.Controls.Add(Me.picMoments)
		Me.Controls.Add(Me.txtMoments_2)
		Me.Controls.Add(Me.txtMoments_1)
		Me.Controls.Add(Me.txtMoments_0)
		Me.Controls.Add(Me.fraLoaded)
		Me.Controls.Add(Me.lblBeta)
		Me.Controls.Add(Me.lblError)
		Me.Controls.Add(Me.lblMoments_2)
		Me.Controls.Add(Me.lblMoments_1)
		Me.Controls.Add(Me.lblMoments_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(442, 106)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmCm_EC3_2005"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Cm factors (BS EN 1993, EC3)"
		Me.fraLoadType.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		CType(Me.picMoments, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraLoaded.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents fraLoadType As System.Windows.Forms.GroupBox
	Public WithEvents optLoadType_0 As System.Windows.Forms.RadioButton
	Public WithEvents optLoadType_1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents optBeta_2 As System.Windows.Forms.RadioButton
	Public WithEvents optBeta_1 As System.Windows.Forms.RadioButton
	Public WithEvents optBeta_0 As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents cmdExit_2 As System.Windows.Forms.Button
	Public WithEvents cmdExit_1 As System.Windows.Forms.Button
	Public WithEvents cmdExit_0 As System.Windows.Forms.Button
	Public WithEvents picMoments As System.Windows.Forms.PictureBox
	Public WithEvents txtMoments_2 As System.Windows.Forms.TextBox
	Public WithEvents txtMoments_1 As System.Windows.Forms.TextBox
	Public WithEvents txtMoments_0 As System.Windows.Forms.TextBox
	Public WithEvents fraLoaded As System.Windows.Forms.GroupBox
	Public WithEvents optLoaded_1 As System.Windows.Forms.RadioButton
	Public WithEvents optLoaded_0 As System.Windows.Forms.RadioButton
	Public WithEvents _lblDesMom_1 As System.Windows.Forms.Label
	Public WithEvents lblBeta As System.Windows.Forms.Label
	Public WithEvents lblError As System.Windows.Forms.Label
	Public WithEvents lblMoments_2 As System.Windows.Forms.Label
	Public WithEvents lblMoments_1 As System.Windows.Forms.Label
	Public WithEvents lblMoments_0 As System.Windows.Forms.Label
#End Region
End Class
