<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpanAnalysis
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraUnits = New System.Windows.Forms.GroupBox()
        Me.optUnits_0 = New System.Windows.Forms.RadioButton()
        Me.optUnits_1 = New System.Windows.Forms.RadioButton()
        Me.lblE = New System.Windows.Forms.Label()
        Me.txtE = New System.Windows.Forms.TextBox()
        Me.lblLeftSupport = New System.Windows.Forms.Label()
        Me.cboLeftSupport = New System.Windows.Forms.ComboBox()
        Me.lblSpans = New System.Windows.Forms.Label()
        Me.dgvSpans = New System.Windows.Forms.DataGridView()
        Me.colLength = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRightSupport = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.lblLoads = New System.Windows.Forms.Label()
        Me.dgvLoads = New System.Windows.Forms.DataGridView()
        Me.colSpan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colW1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colW2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdAnalyse = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdPrintPreview = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUseMomentValue = New System.Windows.Forms.Button()
        Me.cmdUseShearValue = New System.Windows.Forms.Button()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.picDiagrams = New System.Windows.Forms.PictureBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.fraUnits.SuspendLayout()
        CType(Me.dgvSpans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLoads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDiagrams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraUnits
        '
        Me.fraUnits.Controls.Add(Me.optUnits_0)
        Me.fraUnits.Controls.Add(Me.optUnits_1)
        Me.fraUnits.Location = New System.Drawing.Point(8, 8)
        Me.fraUnits.Size = New System.Drawing.Size(400, 48)
        Me.fraUnits.Text = "Units"
        Me.fraUnits.Name = "fraUnits"
        '
        'optUnits_0
        '
        Me.optUnits_0.Checked = True
        Me.optUnits_0.Location = New System.Drawing.Point(10, 18)
        Me.optUnits_0.Size = New System.Drawing.Size(150, 22)
        Me.optUnits_0.Text = "SI (kN, m)"
        Me.optUnits_0.Name = "optUnits_0"
        '
        'optUnits_1
        '
        Me.optUnits_1.Location = New System.Drawing.Point(170, 18)
        Me.optUnits_1.Size = New System.Drawing.Size(150, 22)
        Me.optUnits_1.Text = "US (kips, ft)"
        Me.optUnits_1.Name = "optUnits_1"
        '
        'lblE
        '
        Me.lblE.Location = New System.Drawing.Point(8, 66)
        Me.lblE.Size = New System.Drawing.Size(150, 20)
        Me.lblE.Text = "E (N/mm2)"
        Me.lblE.Name = "lblE"
        '
        'txtE
        '
        Me.txtE.Location = New System.Drawing.Point(160, 64)
        Me.txtE.Size = New System.Drawing.Size(80, 20)
        Me.txtE.Text = "210000"
        Me.txtE.Name = "txtE"
        '
        'lblLeftSupport
        '
        Me.lblLeftSupport.Location = New System.Drawing.Point(8, 92)
        Me.lblLeftSupport.Size = New System.Drawing.Size(150, 20)
        Me.lblLeftSupport.Text = "Left end support"
        Me.lblLeftSupport.Name = "lblLeftSupport"
        '
        'cboLeftSupport
        '
        Me.cboLeftSupport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLeftSupport.Items.AddRange(New Object() {"Pinned", "Fixed", "Free"})
        Me.cboLeftSupport.Location = New System.Drawing.Point(160, 90)
        Me.cboLeftSupport.Size = New System.Drawing.Size(80, 21)
        Me.cboLeftSupport.SelectedIndex = 0
        Me.cboLeftSupport.Name = "cboLeftSupport"
        '
        'lblSpans
        '
        Me.lblSpans.Location = New System.Drawing.Point(8, 118)
        Me.lblSpans.Size = New System.Drawing.Size(400, 18)
        Me.lblSpans.Text = "Spans, left to right (I in cm4)"
        Me.lblSpans.Name = "lblSpans"
        '
        'dgvSpans
        '
        Me.dgvSpans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colLength, Me.colI, Me.colRightSupport})
        Me.dgvSpans.Location = New System.Drawing.Point(8, 138)
        Me.dgvSpans.RowHeadersWidth = 24
        Me.dgvSpans.Size = New System.Drawing.Size(400, 120)
        Me.dgvSpans.Name = "dgvSpans"
        '
        'colLength
        '
        Me.colLength.HeaderText = "Length (m)"
        Me.colLength.Width = 100
        Me.colLength.Name = "colLength"
        '
        'colI
        '
        Me.colI.HeaderText = "I (cm4)"
        Me.colI.Width = 110
        Me.colI.Name = "colI"
        '
        'colRightSupport
        '
        Me.colRightSupport.HeaderText = "Support at right end"
        Me.colRightSupport.Items.AddRange(New Object() {"Pinned", "Fixed", "Free"})
        Me.colRightSupport.Width = 140
        Me.colRightSupport.Name = "colRightSupport"
        '
        'lblLoads
        '
        Me.lblLoads.Location = New System.Drawing.Point(8, 264)
        Me.lblLoads.Size = New System.Drawing.Size(400, 18)
        Me.lblLoads.Text = "Loads, kN or kN/m (downwards +ve; a, b in m from the span's left end)"
        Me.lblLoads.Name = "lblLoads"
        '
        'dgvLoads
        '
        Me.dgvLoads.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSpan, Me.colType, Me.colW1, Me.colW2, Me.colA, Me.colB})
        Me.dgvLoads.Location = New System.Drawing.Point(8, 284)
        Me.dgvLoads.RowHeadersWidth = 24
        Me.dgvLoads.Size = New System.Drawing.Size(400, 140)
        Me.dgvLoads.Name = "dgvLoads"
        '
        'colSpan
        '
        Me.colSpan.HeaderText = "Span"
        Me.colSpan.Width = 45
        Me.colSpan.Name = "colSpan"
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Items.AddRange(New Object() {"Point", "UDL", "Linear"})
        Me.colType.Width = 65
        Me.colType.Name = "colType"
        '
        'colW1
        '
        Me.colW1.HeaderText = "P or w1"
        Me.colW1.Width = 65
        Me.colW1.Name = "colW1"
        '
        'colW2
        '
        Me.colW2.HeaderText = "w2"
        Me.colW2.Width = 65
        Me.colW2.Name = "colW2"
        '
        'colA
        '
        Me.colA.HeaderText = "a"
        Me.colA.Width = 55
        Me.colA.Name = "colA"
        '
        'colB
        '
        Me.colB.HeaderText = "b"
        Me.colB.Width = 55
        Me.colB.Name = "colB"
        '
        'cmdAnalyse
        '
        Me.cmdAnalyse.Location = New System.Drawing.Point(8, 430)
        Me.cmdAnalyse.Size = New System.Drawing.Size(94, 26)
        Me.cmdAnalyse.Text = "Analyse"
        Me.cmdAnalyse.Name = "cmdAnalyse"
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(110, 430)
        Me.cmdPrint.Size = New System.Drawing.Size(94, 26)
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.Name = "cmdPrint"
        '
        'cmdPrintPreview
        '
        Me.cmdPrintPreview.Location = New System.Drawing.Point(212, 430)
        Me.cmdPrintPreview.Size = New System.Drawing.Size(94, 26)
        Me.cmdPrintPreview.Text = "Preview"
        Me.cmdPrintPreview.Name = "cmdPrintPreview"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(314, 430)
        Me.cmdClose.Size = New System.Drawing.Size(94, 26)
        Me.cmdClose.Text = "Close"
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdUseMomentValue
        '
        Me.cmdUseMomentValue.Location = New System.Drawing.Point(8, 460)
        Me.cmdUseMomentValue.Size = New System.Drawing.Size(196, 26)
        Me.cmdUseMomentValue.Text = "Use moment value"
        Me.cmdUseMomentValue.Visible = False
        Me.cmdUseMomentValue.Name = "cmdUseMomentValue"
        '
        'cmdUseShearValue
        '
        Me.cmdUseShearValue.Location = New System.Drawing.Point(212, 460)
        Me.cmdUseShearValue.Size = New System.Drawing.Size(196, 26)
        Me.cmdUseShearValue.Text = "Use shear value"
        Me.cmdUseShearValue.Visible = False
        Me.cmdUseShearValue.Name = "cmdUseShearValue"
        '
        'lblError
        '
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(8, 490)
        Me.lblError.Size = New System.Drawing.Size(400, 30)
        Me.lblError.Name = "lblError"
        '
        'lblResults
        '
        Me.lblResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResults.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.lblResults.Location = New System.Drawing.Point(8, 522)
        Me.lblResults.Size = New System.Drawing.Size(400, 130)
        Me.lblResults.Name = "lblResults"
        '
        'picDiagrams
        '
        Me.picDiagrams.BackColor = System.Drawing.Color.White
        Me.picDiagrams.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picDiagrams.Location = New System.Drawing.Point(416, 14)
        Me.picDiagrams.Size = New System.Drawing.Size(470, 638)
        Me.picDiagrams.Name = "picDiagrams"
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'frmSpanAnalysis
        '
        Me.ClientSize = New System.Drawing.Size(894, 660)
        Me.Controls.Add(Me.fraUnits)
        Me.Controls.Add(Me.lblE)
        Me.Controls.Add(Me.txtE)
        Me.Controls.Add(Me.lblLeftSupport)
        Me.Controls.Add(Me.cboLeftSupport)
        Me.Controls.Add(Me.lblSpans)
        Me.Controls.Add(Me.dgvSpans)
        Me.Controls.Add(Me.lblLoads)
        Me.Controls.Add(Me.dgvLoads)
        Me.Controls.Add(Me.cmdAnalyse)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdPrintPreview)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUseMomentValue)
        Me.Controls.Add(Me.cmdUseShearValue)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.picDiagrams)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSpanAnalysis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Continuous beam analysis"
        Me.fraUnits.ResumeLayout(False)
        CType(Me.dgvSpans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLoads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDiagrams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents fraUnits As System.Windows.Forms.GroupBox
    Friend WithEvents optUnits_0 As System.Windows.Forms.RadioButton
    Friend WithEvents optUnits_1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblE As System.Windows.Forms.Label
    Friend WithEvents txtE As System.Windows.Forms.TextBox
    Friend WithEvents lblLeftSupport As System.Windows.Forms.Label
    Friend WithEvents cboLeftSupport As System.Windows.Forms.ComboBox
    Friend WithEvents lblSpans As System.Windows.Forms.Label
    Friend WithEvents dgvSpans As System.Windows.Forms.DataGridView
    Friend WithEvents colLength As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRightSupport As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents lblLoads As System.Windows.Forms.Label
    Friend WithEvents dgvLoads As System.Windows.Forms.DataGridView
    Friend WithEvents colSpan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colW1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colW2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdAnalyse As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents cmdUseMomentValue As System.Windows.Forms.Button
    Public WithEvents cmdUseShearValue As System.Windows.Forms.Button
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents picDiagrams As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
End Class
