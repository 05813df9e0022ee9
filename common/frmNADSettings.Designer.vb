<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNADSettings
    Inherits System.Windows.Forms.Form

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
        Me.lblGammaM0 = New System.Windows.Forms.Label()
        Me.txtGammaM0 = New System.Windows.Forms.TextBox()
        Me.lblGammaM1 = New System.Windows.Forms.Label()
        Me.txtGammaM1 = New System.Windows.Forms.TextBox()
        Me.lblGammaMj = New System.Windows.Forms.Label()
        Me.txtGammaMj = New System.Windows.Forms.TextBox()
        Me.lblNeta = New System.Windows.Forms.Label()
        Me.txtNeta = New System.Windows.Forms.TextBox()
        Me.lblaLT_a = New System.Windows.Forms.Label()
        Me.txtaLT_a = New System.Windows.Forms.TextBox()
        Me.lblaLT_b = New System.Windows.Forms.Label()
        Me.txtaLT_b = New System.Windows.Forms.TextBox()
        Me.lblaLT_c = New System.Windows.Forms.Label()
        Me.txtaLT_c = New System.Windows.Forms.TextBox()
        Me.lblaLT_d = New System.Windows.Forms.Label()
        Me.txtaLT_d = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblGammaM0
        '
        Me.lblGammaM0.AutoSize = True
        Me.lblGammaM0.Location = New System.Drawing.Point(12, 18)
        Me.lblGammaM0.Name = "lblGammaM0"
        Me.lblGammaM0.Text = "ɣM0  (6.1, cross-sections)"
        '
        'txtGammaM0
        '
        Me.txtGammaM0.Location = New System.Drawing.Point(220, 15)
        Me.txtGammaM0.Name = "txtGammaM0"
        Me.txtGammaM0.Size = New System.Drawing.Size(80, 20)
        Me.txtGammaM0.TabIndex = 0
        '
        'lblGammaM1
        '
        Me.lblGammaM1.AutoSize = True
        Me.lblGammaM1.Location = New System.Drawing.Point(12, 46)
        Me.lblGammaM1.Name = "lblGammaM1"
        Me.lblGammaM1.Text = "ɣM1  (6.1, member buckling)"
        '
        'txtGammaM1
        '
        Me.txtGammaM1.Location = New System.Drawing.Point(220, 43)
        Me.txtGammaM1.Name = "txtGammaM1"
        Me.txtGammaM1.Size = New System.Drawing.Size(80, 20)
        Me.txtGammaM1.TabIndex = 1
        '
        'lblGammaMj
        '
        Me.lblGammaMj.AutoSize = True
        Me.lblGammaMj.Location = New System.Drawing.Point(12, 74)
        Me.lblGammaMj.Name = "lblGammaMj"
        Me.lblGammaMj.Text = "ɣMj  (joints)"
        '
        'txtGammaMj
        '
        Me.txtGammaMj.Location = New System.Drawing.Point(220, 71)
        Me.txtGammaMj.Name = "txtGammaMj"
        Me.txtGammaMj.Size = New System.Drawing.Size(80, 20)
        Me.txtGammaMj.TabIndex = 2
        '
        'lblNeta
        '
        Me.lblNeta.AutoSize = True
        Me.lblNeta.Location = New System.Drawing.Point(12, 102)
        Me.lblNeta.Name = "lblNeta"
        Me.lblNeta.Text = "η  (6.2.6 (6), shear area)"
        '
        'txtNeta
        '
        Me.txtNeta.Location = New System.Drawing.Point(220, 99)
        Me.txtNeta.Name = "txtNeta"
        Me.txtNeta.Size = New System.Drawing.Size(80, 20)
        Me.txtNeta.TabIndex = 3
        '
        'lblaLT_a
        '
        Me.lblaLT_a.AutoSize = True
        Me.lblaLT_a.Location = New System.Drawing.Point(12, 130)
        Me.lblaLT_a.Name = "lblaLT_a"
        Me.lblaLT_a.Text = "αLT curve a  (Table 6.3)"
        '
        'txtaLT_a
        '
        Me.txtaLT_a.Location = New System.Drawing.Point(220, 127)
        Me.txtaLT_a.Name = "txtaLT_a"
        Me.txtaLT_a.Size = New System.Drawing.Size(80, 20)
        Me.txtaLT_a.TabIndex = 4
        '
        'lblaLT_b
        '
        Me.lblaLT_b.AutoSize = True
        Me.lblaLT_b.Location = New System.Drawing.Point(12, 158)
        Me.lblaLT_b.Name = "lblaLT_b"
        Me.lblaLT_b.Text = "αLT curve b"
        '
        'txtaLT_b
        '
        Me.txtaLT_b.Location = New System.Drawing.Point(220, 155)
        Me.txtaLT_b.Name = "txtaLT_b"
        Me.txtaLT_b.Size = New System.Drawing.Size(80, 20)
        Me.txtaLT_b.TabIndex = 5
        '
        'lblaLT_c
        '
        Me.lblaLT_c.AutoSize = True
        Me.lblaLT_c.Location = New System.Drawing.Point(12, 186)
        Me.lblaLT_c.Name = "lblaLT_c"
        Me.lblaLT_c.Text = "αLT curve c"
        '
        'txtaLT_c
        '
        Me.txtaLT_c.Location = New System.Drawing.Point(220, 183)
        Me.txtaLT_c.Name = "txtaLT_c"
        Me.txtaLT_c.Size = New System.Drawing.Size(80, 20)
        Me.txtaLT_c.TabIndex = 6
        '
        'lblaLT_d
        '
        Me.lblaLT_d.AutoSize = True
        Me.lblaLT_d.Location = New System.Drawing.Point(12, 214)
        Me.lblaLT_d.Name = "lblaLT_d"
        Me.lblaLT_d.Text = "αLT curve d"
        '
        'txtaLT_d
        '
        Me.txtaLT_d.Location = New System.Drawing.Point(220, 211)
        Me.txtaLT_d.Name = "txtaLT_d"
        Me.txtaLT_d.Size = New System.Drawing.Size(80, 20)
        Me.txtaLT_d.TabIndex = 7
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(144, 249)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(225, 249)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        '
        'frmNADSettings
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 289)
        Me.Controls.Add(Me.lblGammaM0)
        Me.Controls.Add(Me.txtGammaM0)
        Me.Controls.Add(Me.lblGammaM1)
        Me.Controls.Add(Me.txtGammaM1)
        Me.Controls.Add(Me.lblGammaMj)
        Me.Controls.Add(Me.txtGammaMj)
        Me.Controls.Add(Me.lblNeta)
        Me.Controls.Add(Me.txtNeta)
        Me.Controls.Add(Me.lblaLT_a)
        Me.Controls.Add(Me.txtaLT_a)
        Me.Controls.Add(Me.lblaLT_b)
        Me.Controls.Add(Me.txtaLT_b)
        Me.Controls.Add(Me.lblaLT_c)
        Me.Controls.Add(Me.txtaLT_c)
        Me.Controls.Add(Me.lblaLT_d)
        Me.Controls.Add(Me.txtaLT_d)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNADSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NAD settings, EN 1993-1-1"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblGammaM0 As System.Windows.Forms.Label
    Friend WithEvents txtGammaM0 As System.Windows.Forms.TextBox
    Friend WithEvents lblGammaM1 As System.Windows.Forms.Label
    Friend WithEvents txtGammaM1 As System.Windows.Forms.TextBox
    Friend WithEvents lblGammaMj As System.Windows.Forms.Label
    Friend WithEvents txtGammaMj As System.Windows.Forms.TextBox
    Friend WithEvents lblNeta As System.Windows.Forms.Label
    Friend WithEvents txtNeta As System.Windows.Forms.TextBox
    Friend WithEvents lblaLT_a As System.Windows.Forms.Label
    Friend WithEvents txtaLT_a As System.Windows.Forms.TextBox
    Friend WithEvents lblaLT_b As System.Windows.Forms.Label
    Friend WithEvents txtaLT_b As System.Windows.Forms.TextBox
    Friend WithEvents lblaLT_c As System.Windows.Forms.Label
    Friend WithEvents txtaLT_c As System.Windows.Forms.TextBox
    Friend WithEvents lblaLT_d As System.Windows.Forms.Label
    Friend WithEvents txtaLT_d As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
