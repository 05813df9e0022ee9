<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalcSheetData
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cboProject As System.Windows.Forms.ComboBox
	Public WithEvents cboSubject As System.Windows.Forms.ComboBox
	Public WithEvents cmd_clear_footnotes As System.Windows.Forms.Button
	Public WithEvents cmd_clear As System.Windows.Forms.Button
	Public WithEvents txtFootNote_3 As System.Windows.Forms.TextBox
	Public WithEvents txtFootNote_2 As System.Windows.Forms.TextBox
	Public WithEvents txtFootNote_1 As System.Windows.Forms.TextBox
	Public WithEvents cmd_cancel As System.Windows.Forms.Button
	Public WithEvents cmd_print As System.Windows.Forms.Button
	Public WithEvents txtin_4 As System.Windows.Forms.TextBox
	Public WithEvents txtin_3 As System.Windows.Forms.TextBox
	Public WithEvents txtin_1 As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.cboProject = New System.Windows.Forms.ComboBox
		Me.cboSubject = New System.Windows.Forms.ComboBox
		Me.cmd_clear_footnotes = New System.Windows.Forms.Button
		Me.cmd_clear = New System.Windows.Forms.Button
		Me.txtFootNote_3 = New System.Windows.Forms.TextBox
		Me.txtFootNote_2 = New System.Windows.Forms.TextBox
		Me.txtFootNote_1 = New System.Windows.Forms.TextBox
		Me.cmd_cancel = New System.Windows.Forms.Button
		Me.cmd_print = New System.Windows.Forms.Button
		Me.txtin_4 = New System.Windows.Forms.TextBox
		Me.txtin_3 = New System.Windows.Forms.TextBox
		Me.txtin_1 = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cboProject.BackColor = System.Drawing.SystemColors.Window
		Me.cboProject.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboProject.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboProject.Location = New System.Drawing.Point(74, 36)
		Me.cboProject.Name = "cboProject"
		Me.cboProject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboProject.Size = New System.Drawing.Size(253, 21)
		Me.cboProject.TabIndex = 20
		Me.cboSubject.BackColor = System.Drawing.SystemColors.Window
		Me.cboSubject.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboSubject.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboSubject.Location = New System.Drawing.Point(72, 79)
		Me.cboSubject.Name = "cboSubject"
		Me.cboSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboSubject.Size = New System.Drawing.Size(253, 21)
		Me.cboSubject.TabIndex = 22
		Me.cmd_clear_footnotes.BackColor = System.Drawing.SystemColors.Control
		Me.cmd_clear_footnotes.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmd_clear_footnotes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmd_clear_footnotes.Location = New System.Drawing.Point(360, 175)
		Me.cmd_clear_footnotes.Name = "cmd_clear_footnotes"
		Me.cmd_clear_footnotes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmd_clear_footnotes.Size = New System.Drawing.Size(85, 21)
		Me.cmd_clear_footnotes.TabIndex = 38
		Me.cmd_clear_footnotes.Text = "clear footnotes"
		Me.cmd_clear_footnotes.UseVisualStyleBackColor = True
		Me.cmd_clear.BackColor = System.Drawing.SystemColors.Control
		Me.cmd_clear.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmd_clear.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmd_clear.Location = New System.Drawing.Point(179, 9)
		Me.cmd_clear.Name = "cmd_clear"
		Me.cmd_clear.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmd_clear.Size = New System.Drawing.Size(89, 22)
		Me.cmd_clear.TabIndex = 37
		Me.cmd_clear.Text = "Clear all data"
		Me.cmd_clear.UseVisualStyleBackColor = True
		Me.txtFootNote_3.AcceptsReturn = True
		Me.txtFootNote_3.BackColor = System.Drawing.SystemColors.Window
		Me.txtFootNote_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFootNote_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFootNote_3.Location = New System.Drawing.Point(19, 241)
		Me.txtFootNote_3.MaxLength = 70
		Me.txtFootNote_3.Name = "txtFootNote_3"
		Me.txtFootNote_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFootNote_3.Size = New System.Drawing.Size(430, 20)
		Me.txtFootNote_3.TabIndex = 27
		Me.txtFootNote_3.Text = " "
		Me.txtFootNote_2.AcceptsReturn = True
		Me.txtFootNote_2.BackColor = System.Drawing.SystemColors.Window
		Me.txtFootNote_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFootNote_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFootNote_2.Location = New System.Drawing.Point(19, 219)
		Me.txtFootNote_2.MaxLength = 70
		Me.txtFootNote_2.Name = "txtFootNote_2"
		Me.txtFootNote_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFootNote_2.Size = New System.Drawing.Size(430, 20)
		Me.txtFootNote_2.TabIndex = 26
		Me.txtFootNote_2.Text = " "
		Me.txtFootNote_1.AcceptsReturn = True
		Me.txtFootNote_1.BackColor = System.Drawing.SystemColors.Window
		Me.txtFootNote_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFootNote_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFootNote_1.Location = New System.Drawing.Point(19, 196)
		Me.txtFootNote_1.MaxLength = 70
		Me.txtFootNote_1.Name = "txtFootNote_1"
		Me.txtFootNote_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFootNote_1.Size = New System.Drawing.Size(430, 20)
		Me.txtFootNote_1.TabIndex = 25
		Me.txtFootNote_1.Text = " "
		Me.cmd_cancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmd_cancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmd_cancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmd_cancel.Location = New System.Drawing.Point(259, 273)
		Me.cmd_cancel.Name = "cmd_cancel"
		Me.cmd_cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmd_cancel.Size = New System.Drawing.Size(89, 27)
		Me.cmd_cancel.TabIndex = 30
		Me.cmd_cancel.Text = "Cancel print"
		Me.cmd_cancel.UseVisualStyleBackColor = True
		Me.cmd_print.BackColor = System.Drawing.SystemColors.Control
		Me.cmd_print.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmd_print.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmd_print.Location = New System.Drawing.Point(123, 273)
		Me.cmd_print.Name = "cmd_print"
		Me.cmd_print.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmd_print.Size = New System.Drawing.Size(89, 27)
		Me.cmd_print.TabIndex = 29
		Me.cmd_print.Text = "Print"
		Me.cmd_print.UseVisualStyleBackColor = True
		Me.txtin_4.AcceptsReturn = True
		Me.txtin_4.BackColor = System.Drawing.Color.White
		Me.txtin_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtin_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtin_4.Location = New System.Drawing.Point(19, 145)
		Me.txtin_4.MaxLength = 0
		Me.txtin_4.Name = "txtin_4"
		Me.txtin_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtin_4.Size = New System.Drawing.Size(426, 20)
		Me.txtin_4.TabIndex = 24
		Me.txtin_4.Text = " "
		Me.txtin_3.AcceptsReturn = True
		Me.txtin_3.BackColor = System.Drawing.SystemColors.Window
		Me.txtin_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtin_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtin_3.Location = New System.Drawing.Point(398, 81)
		Me.txtin_3.MaxLength = 0
		Me.txtin_3.Name = "txtin_3"
		Me.txtin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtin_3.Size = New System.Drawing.Size(49, 20)
		Me.txtin_3.TabIndex = 23
		Me.txtin_3.Text = " "
		Me.txtin_1.AcceptsReturn = True
		Me.txtin_1.BackColor = System.Drawing.SystemColors.Window
		Me.txtin_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtin_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtin_1.Location = New System.Drawing.Point(378, 31)
		Me.txtin_1.MaxLength = 0
		Me.txtin_1.Name = "txtin_1"
		Me.txtin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtin_1.Size = New System.Drawing.Size(69, 20)
		Me.txtin_1.TabIndex = 21
		Me.txtin_1.Text = " "
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Location = New System.Drawing.Point(18, 177)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(355, 14)
		Me.Label1.TabIndex = 36
		Me.Label1.Text = "Foot notes , 3 lines printed beneath results ( max 70 characters per line)."
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label6.Location = New System.Drawing.Point(19, 129)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(265, 17)
		Me.Label6.TabIndex = 35
		Me.Label6.Text = "Title, printed immediately above calculations."
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label5.Location = New System.Drawing.Point(334, 82)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(49, 17)
		Me.Label5.TabIndex = 34
		Me.Label5.Text = "Calcs by"
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(12, 83)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(61, 18)
		Me.Label4.TabIndex = 33
		Me.Label4.Text = "SUBJECT "
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(333, 36)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(50, 16)
		Me.Label3.TabIndex = 32
		Me.Label3.Text = "JOB No"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label2.Location = New System.Drawing.Point(12, 35)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(61, 16)
		Me.Label2.TabIndex = 31
		Me.Label2.Text = "PROJECT"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 309)
		Me.Controls.Add(cboProject)
		Me.Controls.Add(cboSubject)
		Me.Controls.Add(cmd_clear_footnotes)
		Me.Controls.Add(cmd_clear)
		Me.Controls.Add(txtFootNote_3)
		Me.Controls.Add(txtFootNote_2)
		Me.Controls.Add(txtFootNote_1)
		Me.Controls.Add(cmd_cancel)
		Me.Controls.Add(cmd_print)
		Me.Controls.Add(txtin_4)
		Me.Controls.Add(txtin_3)
		Me.Controls.Add(txtin_1)
		Me.Controls.Add(Label1)
		Me.Controls.Add(Label6)
		Me.Controls.Add(Label5)
		Me.Controls.Add(Label4)
		Me.Controls.Add(Label3)
		Me.Controls.Add(Label2)
        Me.Name = "frmCalcSheetData"
        Me.Text = "Form1"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
