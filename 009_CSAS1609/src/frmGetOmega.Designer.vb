<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetOmega
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.Label1 = New Label With {.Text = "End moments: M1 (smaller)", .Location = New Point(12, 15), .Size = New Size(170, 16)}
        Me.txtM1 = New TextBox With {.Name = "txtM1", .Location = New Point(190, 12), .Size = New Size(70, 20)}
        Me.Label2 = New Label With {.Text = "M2 (larger)", .Location = New Point(12, 41), .Size = New Size(170, 16)}
        Me.txtM2 = New TextBox With {.Name = "txtM2", .Location = New Point(190, 38), .Size = New Size(70, 20)}
        Me.optSingle = New RadioButton With {.Text = "Single curvature", .Location = New Point(12, 64), .Size = New Size(130, 20), .Checked = True}
        Me.optDouble = New RadioButton With {.Name = "optDouble", .Text = "Double curvature", .Location = New Point(145, 64), .Size = New Size(130, 20)}
        Me.Label3 = New Label With {.Text = "Loads between supports (13.8.5)", .Location = New Point(12, 92), .Size = New Size(250, 16)}
        Me.cboLoading = New ComboBox With {.Name = "cboLoading", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(12, 110), .Size = New Size(250, 21)}
        Me.cboLoading.Items.AddRange(New Object() {"None: ω1 = 0.6 - 0.4κ ≥ 0.4", "Distributed or a series of point loads: ω1 = 1.0", "Concentrated load or moment: ω1 = 0.85"})
        Me.Label4 = New Label With {.Text = "Largest moment within the length, optional: ω2 = 1.0 when it exceeds M2 (13.6)", .Location = New Point(12, 140), .Size = New Size(260, 44)}
        Me.txtMmax = New TextBox With {.Name = "txtMmax", .Location = New Point(12, 186), .Size = New Size(60, 20)}
        Me.lblKappa = New Label With {.Name = "lblKappa", .Location = New Point(12, 216), .Size = New Size(120, 16)}
        Me.lblOmega1 = New Label With {.Name = "lblOmega1", .Location = New Point(12, 236), .Size = New Size(120, 16)}
        Me.lblOmega2 = New Label With {.Name = "lblOmega2", .Location = New Point(12, 256), .Size = New Size(120, 16)}
        Me.cmdOmega1x = New Button With {.Name = "cmdOmega1x", .Text = "Use as ω1x", .Location = New Point(150, 212), .Size = New Size(120, 24)}
        Me.cmdOmega1y = New Button With {.Name = "cmdOmega1y", .Text = "Use as ω1y", .Location = New Point(150, 238), .Size = New Size(120, 24)}
        Me.cmdOmega2 = New Button With {.Name = "cmdOmega2", .Text = "Use as ω2", .Location = New Point(150, 264), .Size = New Size(120, 24)}
        Me.cmdClose = New Button With {.Name = "cmdClose", .Text = "Close", .Location = New Point(150, 296), .Size = New Size(120, 24)}
        Me.cboLoading.SelectedIndex = 0
        Me.Controls.AddRange(New Control() {Label1, txtM1, Label2, txtM2, optSingle, optDouble, Label3, cboLoading, Label4, txtMmax, _
            lblKappa, lblOmega1, lblOmega2, cmdOmega1x, cmdOmega1y, cmdOmega2, cmdClose})
        Me.ClientSize = New Size(284, 330)
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.Name = "frmGetOmega"
        Me.Text = "Moment gradient factors ω1, ω2"
    End Sub

    Friend WithEvents Label1, Label2, Label3, Label4, lblKappa, lblOmega1, lblOmega2 As Label
    Friend WithEvents txtM1, txtM2, txtMmax As TextBox
    Friend WithEvents optSingle, optDouble As RadioButton
    Friend WithEvents cboLoading As ComboBox
    Friend WithEvents cmdOmega1x, cmdOmega1y, cmdOmega2, cmdClose As Button
End Class
