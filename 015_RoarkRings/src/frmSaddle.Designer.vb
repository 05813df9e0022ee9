<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaddle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaddle))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me._mnuFileM_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDone = New System.Windows.Forms.Button()
        Me.txtInput_3 = New System.Windows.Forms.TextBox()
        Me.txtInput_2 = New System.Windows.Forms.TextBox()
        Me.txtInput_1 = New System.Windows.Forms.TextBox()
        Me.txtInput_0 = New System.Windows.Forms.TextBox()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblGeneral_8 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.lblResult = New System.Windows.Forms.Label()
        Me.lblGeneral_7 = New System.Windows.Forms.Label()
        Me.lblGeneral_6 = New System.Windows.Forms.Label()
        Me.lblGeneral_5 = New System.Windows.Forms.Label()
        Me.lblGeneral_4 = New System.Windows.Forms.Label()
        Me.lblGeneral_3 = New System.Windows.Forms.Label()
        Me.lblGeneral_2 = New System.Windows.Forms.Label()
        Me.lblGeneral_1 = New System.Windows.Forms.Label()
        Me.lblGeneral_0 = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.mnuPrintM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuFileM_0, Me.mnuPrintM})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(478, 24)
        Me.MainMenu1.TabIndex = 18
        '
        '_mnuFileM_0
        '
        Me._mnuFileM_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExit})
        Me._mnuFileM_0.Name = "_mnuFileM_0"
        Me._mnuFileM_0.Size = New System.Drawing.Size(37, 20)
        Me._mnuFileM_0.Text = "File"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(152, 22)
        Me.mnuFileExit.Text = "Exit"
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDone.Location = New System.Drawing.Point(341, 267)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(112, 22)
        Me.cmdDone.TabIndex = 34
        Me.cmdDone.Text = "Done"
        Me.cmdDone.UseVisualStyleBackColor = True
        '
        'txtInput_3
        '
        Me.txtInput_3.AcceptsReturn = True
        Me.txtInput_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtInput_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInput_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInput_3.Location = New System.Drawing.Point(164, 137)
        Me.txtInput_3.MaxLength = 0
        Me.txtInput_3.Name = "txtInput_3"
        Me.txtInput_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInput_3.Size = New System.Drawing.Size(85, 20)
        Me.txtInput_3.TabIndex = 26
        Me.txtInput_3.Text = " "
        '
        'txtInput_2
        '
        Me.txtInput_2.AcceptsReturn = True
        Me.txtInput_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtInput_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInput_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInput_2.Location = New System.Drawing.Point(164, 113)
        Me.txtInput_2.MaxLength = 0
        Me.txtInput_2.Name = "txtInput_2"
        Me.txtInput_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInput_2.Size = New System.Drawing.Size(85, 20)
        Me.txtInput_2.TabIndex = 24
        Me.txtInput_2.Text = " "
        '
        'txtInput_1
        '
        Me.txtInput_1.AcceptsReturn = True
        Me.txtInput_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtInput_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInput_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInput_1.Location = New System.Drawing.Point(164, 89)
        Me.txtInput_1.MaxLength = 0
        Me.txtInput_1.Name = "txtInput_1"
        Me.txtInput_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInput_1.Size = New System.Drawing.Size(85, 20)
        Me.txtInput_1.TabIndex = 22
        Me.txtInput_1.Text = " "
        '
        'txtInput_0
        '
        Me.txtInput_0.AcceptsReturn = True
        Me.txtInput_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtInput_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInput_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInput_0.Location = New System.Drawing.Point(164, 65)
        Me.txtInput_0.MaxLength = 0
        Me.txtInput_0.Name = "txtInput_0"
        Me.txtInput_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInput_0.Size = New System.Drawing.Size(85, 20)
        Me.txtInput_0.TabIndex = 20
        Me.txtInput_0.Text = " "
        '
        'lblError
        '
        Me.lblError.BackColor = System.Drawing.SystemColors.Control
        Me.lblError.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.ForeColor = System.Drawing.Color.White
        Me.lblError.Location = New System.Drawing.Point(290, 207)
        Me.lblError.Name = "lblError"
        Me.lblError.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblError.Size = New System.Drawing.Size(160, 19)
        Me.lblError.TabIndex = 33
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblGeneral_8
        '
        Me.lblGeneral_8.BackColor = System.Drawing.SystemColors.Control
        Me.lblGeneral_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGeneral_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGeneral_8.Location = New System.Drawing.Point(293, 171)
        Me.lblGeneral_8.Name = "lblGeneral_8"
        Me.lblGeneral_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGeneral_8.Size = New System.Drawing.Size(157, 28)
        Me.lblGeneral_8.TabIndex = 32
        Me.lblGeneral_8.Text = "Note  **:   fmax is independent of saddle length."
        '
        'Image1
        '
        Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(262, 64)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(204, 104)
        Me.Image1.TabIndex = 35
        Me.Image1.TabStop = False
        '
        'lblResult
        '
        Me.lblResult.BackColor = System.Drawing.SystemColors.Control
        Me.lblResult.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResult.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResult.Location = New System.Drawing.Point(17, 267)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResult.Size = New System.Drawing.Size(250, 19)
        Me.lblResult.TabIndex = 31
        '
        'lblGeneral_7
        '
        Me.lblGeneral_7.BackColor = System.Drawing.SystemColors.Control
        Me.lblGeneral_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGeneral_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGeneral_7.Location = New System.Drawing.Point(14, 237)
        Me.lblGeneral_7.Name = "lblGeneral_7"
        Me.lblGeneral_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGeneral_7.Size = New System.Drawing.Size(375, 16)
        Me.lblGeneral_7.TabIndex = 30
        Me.lblGeneral_7.Text = "if D/t>100 then k = 0.02 - 0.00012(B-90)  else k = 0.03 - 0.00017(B-90)"
        '
        'lblGeneral_6
        '
        Me.lblGeneral_6.BackColor = System.Drawing.SystemColors.Control
        Me.lblGeneral_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGeneral_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGeneral_6.Location = New System.Drawing.Point(14, 216)
        Me.lblGeneral_6.Name = "lblGeneral_6"
        Me.lblGeneral_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGeneral_6.Size = New System.Drawing.Size(124, 16)
        Me.lblGeneral_6.TabIndex = 29
        Me.lblGeneral_6.Text = "fmax = k. P/t^2. ln(R/t)"
        '
        'lblGeneral_5
        '
        Me.lblGeneral_5.BackColor = System.Drawing.SystemColors.Control
        Me.lblGeneral_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGeneral_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGeneral_5.Location = New System.Drawing.Point(14, 171)
        Me.lblGeneral_5.Name = "lblGeneral_5"
        Me.lblGeneral_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGeneral_5.Size = New System.Drawing.Size(250, 40)
        Me.lblGeneral_5.TabIndex = 28
        Me.lblGeneral_5.Text = "fmax is the maximum stress in the pipe wall. It occurs at about 15deg above the s" & _
    "addle tips and is almost entirely due to  circumferential bending."
        '
        'lblGeneral_4
        '
        Me.lblGeneral_4.BackColor = System.Drawing.SystemColors.Control
        Me.lblGeneral_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGeneral_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGeneral_4.Location = New System.Drawing.Point(17, 36)
        Me.lblGeneral_4.Name = "lblGeneral_4"
        Me.lblGeneral_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGeneral_4.Size = New System.Drawing.Size(256, 16)
        Me.lblGeneral_4.TabIndex = 27
        Me.lblGeneral_4.Text = "Pipe on supports. Roark 6th Ed., Art 12.7"
        '
        'lblGeneral_3
        '
        Me.lblGeneral_3.BackColor = System.Drawing.SystemColors.Control
        Me.lblGeneral_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGeneral_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGeneral_3.Location = New System.Drawing.Point(14, 141)
        Me.lblGeneral_3.Name = "lblGeneral_3"
        Me.lblGeneral_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGeneral_3.Size = New System.Drawing.Size(144, 16)
        Me.lblGeneral_3.TabIndex = 25
        Me.lblGeneral_3.Text = "Saddle angle      B  (deg)"
        '
        'lblGeneral_2
        '
        Me.lblGeneral_2.BackColor = System.Drawing.SystemColors.Control
        Me.lblGeneral_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGeneral_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGeneral_2.Location = New System.Drawing.Point(14, 117)
        Me.lblGeneral_2.Name = "lblGeneral_2"
        Me.lblGeneral_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGeneral_2.Size = New System.Drawing.Size(135, 16)
        Me.lblGeneral_2.TabIndex = 23
        Me.lblGeneral_2.Text = "Support reaction   P (kN)"
        '
        'lblGeneral_1
        '
        Me.lblGeneral_1.BackColor = System.Drawing.SystemColors.Control
        Me.lblGeneral_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGeneral_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGeneral_1.Location = New System.Drawing.Point(14, 93)
        Me.lblGeneral_1.Name = "lblGeneral_1"
        Me.lblGeneral_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGeneral_1.Size = New System.Drawing.Size(135, 16)
        Me.lblGeneral_1.TabIndex = 21
        Me.lblGeneral_1.Text = "Tubular thickness  t  (mm)"
        '
        'lblGeneral_0
        '
        Me.lblGeneral_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblGeneral_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGeneral_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGeneral_0.Location = New System.Drawing.Point(14, 69)
        Me.lblGeneral_0.Name = "lblGeneral_0"
        Me.lblGeneral_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGeneral_0.Size = New System.Drawing.Size(150, 17)
        Me.lblGeneral_0.TabIndex = 19
        Me.lblGeneral_0.Text = "Tubular diameter   D (mm)"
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
        'mnuPrintM
        '
        Me.mnuPrintM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuPrintPreview})
        Me.mnuPrintM.Name = "mnuPrintM"
        Me.mnuPrintM.Size = New System.Drawing.Size(83, 20)
        Me.mnuPrintM.Text = "Print output"
        '
        'mnuPrint
        '
        Me.mnuPrint.Image = CType(resources.GetObject("mnuPrint.Image"), System.Drawing.Image)
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(152, 22)
        Me.mnuPrint.Text = "Print"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Image = CType(resources.GetObject("mnuPrintPreview.Image"), System.Drawing.Image)
        Me.mnuPrintPreview.Name = "mnuPrintPreview"
        Me.mnuPrintPreview.Size = New System.Drawing.Size(152, 22)
        Me.mnuPrintPreview.Text = "Print preview"
        '
        'frmSaddle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 299)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.txtInput_3)
        Me.Controls.Add(Me.txtInput_2)
        Me.Controls.Add(Me.txtInput_1)
        Me.Controls.Add(Me.txtInput_0)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.lblGeneral_8)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.lblResult)
        Me.Controls.Add(Me.lblGeneral_7)
        Me.Controls.Add(Me.lblGeneral_6)
        Me.Controls.Add(Me.lblGeneral_5)
        Me.Controls.Add(Me.lblGeneral_4)
        Me.Controls.Add(Me.lblGeneral_3)
        Me.Controls.Add(Me.lblGeneral_2)
        Me.Controls.Add(Me.lblGeneral_1)
        Me.Controls.Add(Me.lblGeneral_0)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSaddle"
        Me.Text = "Pipe saddle support"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents _mnuFileM_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmdDone As System.Windows.Forms.Button
    Public WithEvents txtInput_3 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_2 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_1 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_0 As System.Windows.Forms.TextBox
    Public WithEvents lblError As System.Windows.Forms.Label
    Public WithEvents lblGeneral_8 As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents lblResult As System.Windows.Forms.Label
    Public WithEvents lblGeneral_7 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_6 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_5 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_4 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_3 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_2 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_1 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_0 As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuPrintM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
End Class
