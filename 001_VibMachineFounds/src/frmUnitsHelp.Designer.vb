<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnitsHelp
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
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents lblHelp As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnitsHelp))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
		Me.lblHelp = New System.Windows.Forms.Label()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(485, 24)
		Me.MainMenu1.TabIndex = 1
		'
		'mnuExit
		'
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(37, 20)
		Me.mnuExit.Text = "Exit"
		'
		'lblHelp
		'
		Me.lblHelp.BackColor = System.Drawing.SystemColors.Control
		Me.lblHelp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHelp.Location = New System.Drawing.Point(9, 30)
		Me.lblHelp.Name = "lblHelp"
		Me.lblHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHelp.Size = New System.Drawing.Size(463, 514)
		Me.lblHelp.TabIndex = 0
		Me.lblHelp.Text = "Label1"
		'
		'frmUnitsHelp
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(485, 553)
		Me.Controls.Add(Me.lblHelp)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(10, 56)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmUnitsHelp"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Units Help"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
