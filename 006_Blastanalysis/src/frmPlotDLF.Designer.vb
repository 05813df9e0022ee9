<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlotDLF
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
	Public WithEvents picDLF3 As System.Windows.Forms.PictureBox
	Public WithEvents picDLF2 As System.Windows.Forms.PictureBox
	Public WithEvents picDLF1 As System.Windows.Forms.PictureBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPlotDLF))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.picDLF3 = New System.Windows.Forms.PictureBox
		Me.picDLF2 = New System.Windows.Forms.PictureBox
		Me.picDLF1 = New System.Windows.Forms.PictureBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.Text = "Form1"
		Me.ClientSize = New System.Drawing.Size(951, 545)
		Me.Location = New System.Drawing.Point(4, 30)
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmPlotDLF"
		Me.picDLF3.BackColor = System.Drawing.Color.White
		Me.picDLF3.Size = New System.Drawing.Size(467, 267)
		Me.picDLF3.Location = New System.Drawing.Point(3, 273)
		Me.picDLF3.TabIndex = 2
		Me.picDLF3.Dock = System.Windows.Forms.DockStyle.None
		Me.picDLF3.CausesValidation = True
		Me.picDLF3.Enabled = True
		Me.picDLF3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDLF3.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDLF3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDLF3.TabStop = True
		Me.picDLF3.Visible = True
		Me.picDLF3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.picDLF3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picDLF3.Name = "picDLF3"
		Me.picDLF2.BackColor = System.Drawing.Color.White
		Me.picDLF2.Size = New System.Drawing.Size(467, 267)
		Me.picDLF2.Location = New System.Drawing.Point(477, 3)
		Me.picDLF2.TabIndex = 1
		Me.picDLF2.Dock = System.Windows.Forms.DockStyle.None
		Me.picDLF2.CausesValidation = True
		Me.picDLF2.Enabled = True
		Me.picDLF2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDLF2.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDLF2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDLF2.TabStop = True
		Me.picDLF2.Visible = True
		Me.picDLF2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.picDLF2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picDLF2.Name = "picDLF2"
		Me.picDLF1.BackColor = System.Drawing.Color.White
		Me.picDLF1.Size = New System.Drawing.Size(467, 267)
		Me.picDLF1.Location = New System.Drawing.Point(3, 3)
		Me.picDLF1.TabIndex = 0
		Me.picDLF1.Dock = System.Windows.Forms.DockStyle.None
		Me.picDLF1.CausesValidation = True
		Me.picDLF1.Enabled = True
		Me.picDLF1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDLF1.Cursor = System.Windows.Forms.Cursors.Default
		Me.picDLF1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picDLF1.TabStop = True
		Me.picDLF1.Visible = True
		Me.picDLF1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
		Me.picDLF1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picDLF1.Name = "picDLF1"
		Me.Label2.Text = "These are plots of the functions used to get the DLF for values of td/T."
		Me.Label2.Size = New System.Drawing.Size(160, 58)
		Me.Label2.Location = New System.Drawing.Point(504, 327)
		Me.Label2.TabIndex = 4
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Enabled = True
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.Label1.Text = "Dynamic load factors"
		Me.Label1.Size = New System.Drawing.Size(157, 16)
		Me.Label1.Location = New System.Drawing.Point(504, 303)
		Me.Label1.TabIndex = 3
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Enabled = True
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Controls.Add(picDLF3)
		Me.Controls.Add(picDLF2)
		Me.Controls.Add(picDLF1)
		Me.Controls.Add(Label2)
		Me.Controls.Add(Label1)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
