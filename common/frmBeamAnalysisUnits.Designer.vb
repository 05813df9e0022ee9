<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBeamAnalysisUnits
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
        Me.fraSection = New System.Windows.Forms.GroupBox()
        Me.lblSection = New System.Windows.Forms.Label()
        Me.optAxis_0 = New System.Windows.Forms.RadioButton()
        Me.optAxis_1 = New System.Windows.Forms.RadioButton()
        Me.fraBeam = New System.Windows.Forms.GroupBox()
        Me.lblSpan = New System.Windows.Forms.Label()
        Me.txtSpan = New System.Windows.Forms.TextBox()
        Me.lblLeftSupport = New System.Windows.Forms.Label()
        Me.cboLeftSupport = New System.Windows.Forms.ComboBox()
        Me.lblRightSupport = New System.Windows.Forms.Label()
        Me.cboRightSupport = New System.Windows.Forms.ComboBox()
        Me.chkSelfWeight = New System.Windows.Forms.CheckBox()
        Me.lblLoads = New System.Windows.Forms.Label()
        Me.dgvLoads = New System.Windows.Forms.DataGridView()
        Me.colType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colW1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colW2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdAnalyse = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdPrintPreview = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblError = New System.Windows.Forms.Label()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.picDiagrams = New System.Windows.Forms.PictureBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.fraSection.SuspendLayout()
        Me.fraBeam.SuspendLayout()
        CType(Me.dgvLoads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDiagrams, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraSection
        '
        Me.fraSection.Controls.Add(Me.lblSection)
        Me.fraSection.Controls.Add(Me.optAxis_0)
        Me.fraSection.Controls.Add(Me.optAxis_1)
        Me.fraSection.Location = New System.Drawing.Point(8, 8)
        Me.fraSection.Name = "fraSection"
        Me.fraSection.Size = New System.Drawing.Size(400, 110)
        Me.fraSection.Text = "Section"
        '
        'lblSection
        '
        Me.lblSection.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.lblSection.Location = New System.Drawing.Point(8, 18)
        Me.lblSection.Name = "lblSection"
        Me.lblSection.Size = New System.Drawing.Size(250, 86)
        '
        'optAxis_0
        '
        Me.optAxis_0.Checked = True
        Me.optAxis_0.Location = New System.Drawing.Point(266, 24)
        Me.optAxis_0.Name = "optAxis_0"
        Me.optAxis_0.Size = New System.Drawing.Size(128, 20)
        Me.optAxis_0.Text = "Major axis (Ixx)"
        '
        'optAxis_1
        '
        Me.optAxis_1.Location = New System.Drawing.Point(266, 48)
        Me.optAxis_1.Name = "optAxis_1"
        Me.optAxis_1.Size = New System.Drawing.Size(128, 20)
        Me.optAxis_1.Text = "Minor axis (Iyy)"
        '
        'fraBeam
        '
        Me.fraBeam.Controls.Add(Me.lblSpan)
        Me.fraBeam.Controls.Add(Me.txtSpan)
        Me.fraBeam.Controls.Add(Me.lblLeftSupport)
        Me.fraBeam.Controls.Add(Me.cboLeftSupport)
        Me.fraBeam.Controls.Add(Me.lblRightSupport)
        Me.fraBeam.Controls.Add(Me.cboRightSupport)
        Me.fraBeam.Controls.Add(Me.chkSelfWeight)
        Me.fraBeam.Location = New System.Drawing.Point(8, 124)
        Me.fraBeam.Name = "fraBeam"
        Me.fraBeam.Size = New System.Drawing.Size(400, 104)
        Me.fraBeam.Text = "Beam"
        '
        'lblSpan
        '
        Me.lblSpan.Location = New System.Drawing.Point(8, 22)
        Me.lblSpan.Name = "lblSpan"
        Me.lblSpan.Size = New System.Drawing.Size(120, 20)
        Me.lblSpan.Text = "Span (m)"
        '
        'txtSpan
        '
        Me.txtSpan.Location = New System.Drawing.Point(130, 20)
        Me.txtSpan.Name = "txtSpan"
        Me.txtSpan.Size = New System.Drawing.Size(80, 20)
        '
        'lblLeftSupport
        '
        Me.lblLeftSupport.Location = New System.Drawing.Point(8, 48)
        Me.lblLeftSupport.Name = "lblLeftSupport"
        Me.lblLeftSupport.Size = New System.Drawing.Size(120, 20)
        Me.lblLeftSupport.Text = "Left end support"
        '
        'cboLeftSupport
        '
        Me.cboLeftSupport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLeftSupport.Items.AddRange(New Object() {"Pinned", "Fixed", "Free"})
        Me.cboLeftSupport.Location = New System.Drawing.Point(130, 46)
        Me.cboLeftSupport.Name = "cboLeftSupport"
        Me.cboLeftSupport.Size = New System.Drawing.Size(80, 21)
        Me.cboLeftSupport.SelectedIndex = 0
        '
        'lblRightSupport
        '
        Me.lblRightSupport.Location = New System.Drawing.Point(8, 74)
        Me.lblRightSupport.Name = "lblRightSupport"
        Me.lblRightSupport.Size = New System.Drawing.Size(120, 20)
        Me.lblRightSupport.Text = "Right end support"
        '
        'cboRightSupport
        '
        Me.cboRightSupport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRightSupport.Items.AddRange(New Object() {"Pinned", "Fixed", "Free"})
        Me.cboRightSupport.Location = New System.Drawing.Point(130, 72)
        Me.cboRightSupport.Name = "cboRightSupport"
        Me.cboRightSupport.Size = New System.Drawing.Size(80, 21)
        Me.cboRightSupport.SelectedIndex = 0
        '
        'chkSelfWeight
        '
        Me.chkSelfWeight.Location = New System.Drawing.Point(230, 20)
        Me.chkSelfWeight.Name = "chkSelfWeight"
        Me.chkSelfWeight.Size = New System.Drawing.Size(160, 20)
        Me.chkSelfWeight.Text = "Include self weight"
        '
        'lblLoads
        '
        Me.lblLoads.Location = New System.Drawing.Point(8, 234)
        Me.lblLoads.Name = "lblLoads"
        Me.lblLoads.Size = New System.Drawing.Size(400, 18)
        Me.lblLoads.Text = "Loads (downwards +ve; a, b from the left end)"
        '
        'dgvLoads
        '
        Me.dgvLoads.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colType, Me.colW1, Me.colW2, Me.colA, Me.colB})
        Me.dgvLoads.Location = New System.Drawing.Point(8, 254)
        Me.dgvLoads.Name = "dgvLoads"
        Me.dgvLoads.RowHeadersWidth = 24
        Me.dgvLoads.Size = New System.Drawing.Size(400, 150)
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Items.AddRange(New Object() {"Point", "UDL", "Linear"})
        Me.colType.Name = "colType"
        Me.colType.Width = 70
        '
        'colW1
        '
        Me.colW1.HeaderText = "P or w1"
        Me.colW1.Name = "colW1"
        Me.colW1.Width = 75
        '
        'colW2
        '
        Me.colW2.HeaderText = "w2"
        Me.colW2.Name = "colW2"
        Me.colW2.Width = 75
        '
        'colA
        '
        Me.colA.HeaderText = "a"
        Me.colA.Name = "colA"
        Me.colA.Width = 70
        '
        'colB
        '
        Me.colB.HeaderText = "b"
        Me.colB.Name = "colB"
        Me.colB.Width = 70
        '
        'cmdAnalyse
        '
        Me.cmdAnalyse.Location = New System.Drawing.Point(8, 412)
        Me.cmdAnalyse.Name = "cmdAnalyse"
        Me.cmdAnalyse.Size = New System.Drawing.Size(94, 26)
        Me.cmdAnalyse.Text = "Analyse"
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(110, 412)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(94, 26)
        Me.cmdPrint.Text = "Print"
        '
        'cmdPrintPreview
        '
        Me.cmdPrintPreview.Location = New System.Drawing.Point(212, 412)
        Me.cmdPrintPreview.Name = "cmdPrintPreview"
        Me.cmdPrintPreview.Size = New System.Drawing.Size(94, 26)
        Me.cmdPrintPreview.Text = "Preview"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(314, 412)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(94, 26)
        Me.cmdClose.Text = "Close"
        '
        'lblError
        '
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(8, 444)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(400, 32)
        '
        'lblResults
        '
        Me.lblResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblResults.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.lblResults.Location = New System.Drawing.Point(8, 480)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.Size = New System.Drawing.Size(400, 130)
        '
        'picDiagrams
        '
        Me.picDiagrams.BackColor = System.Drawing.Color.White
        Me.picDiagrams.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picDiagrams.Location = New System.Drawing.Point(416, 14)
        Me.picDiagrams.Name = "picDiagrams"
        Me.picDiagrams.Size = New System.Drawing.Size(470, 596)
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
        'frmBeamAnalysisUnits
        '
        Me.ClientSize = New System.Drawing.Size(894, 618)
        Me.Controls.Add(Me.fraSection)
        Me.Controls.Add(Me.fraBeam)
        Me.Controls.Add(Me.lblLoads)
        Me.Controls.Add(Me.dgvLoads)
        Me.Controls.Add(Me.cmdAnalyse)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdPrintPreview)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.picDiagrams)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmBeamAnalysisUnits"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Beam analysis"
        Me.fraSection.ResumeLayout(False)
        Me.fraBeam.ResumeLayout(False)
        Me.fraBeam.PerformLayout()
        CType(Me.dgvLoads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDiagrams, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraSection As System.Windows.Forms.GroupBox
    Friend WithEvents lblSection As System.Windows.Forms.Label
    Friend WithEvents optAxis_0 As System.Windows.Forms.RadioButton
    Friend WithEvents optAxis_1 As System.Windows.Forms.RadioButton
    Friend WithEvents fraBeam As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpan As System.Windows.Forms.Label
    Friend WithEvents txtSpan As System.Windows.Forms.TextBox
    Friend WithEvents lblLeftSupport As System.Windows.Forms.Label
    Friend WithEvents cboLeftSupport As System.Windows.Forms.ComboBox
    Friend WithEvents lblRightSupport As System.Windows.Forms.Label
    Friend WithEvents cboRightSupport As System.Windows.Forms.ComboBox
    Friend WithEvents chkSelfWeight As System.Windows.Forms.CheckBox
    Friend WithEvents lblLoads As System.Windows.Forms.Label
    Friend WithEvents dgvLoads As System.Windows.Forms.DataGridView
    Friend WithEvents colType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colW1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colW2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdAnalyse As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents picDiagrams As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
End Class
