Option Strict Off
Option Explicit On

''' <summary>
''' The Roark path's ring section screen: frm_section's section input and sketch (Pic_draw), with
''' an Analyse button that runs the Roark ring formulas on comb_ and opens the result plots.
''' </summary>
Public Class frm_geometry
    Inherits frm_section

    Friend WithEvents cmdAnalyse As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Me.Text = "Ring geometry - Roark analysis"
        Frame1.Text = "Ring input data  (Roark analysis)"
        cmdAnalyse = New System.Windows.Forms.Button
        With cmdAnalyse
            .Name = "cmdAnalyse"
            .Text = "Analyse"
            .Location = cmd_to_analysis.Location
            .Size = cmd_to_analysis.Size
            .Anchor = cmd_to_analysis.Anchor
            .Font = cmd_to_analysis.Font
        End With
        cmd_to_analysis.Parent.Controls.Add(cmdAnalyse)
        cmd_to_analysis.Visible = False
        cmdAnalyse.BringToFront()
    End Sub

    Private Sub cmdAnalyse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnalyse.Click
        If warn_calc_beam_factor Then Exit Sub
        If Not RoarkAnalysis() Then
            lbl_warning.Text = "No section generated yet."
            lbl_warning.BackColor = Color.Red
            lbl_warning.ForeColor = Color.White
            lbl_warning.Visible = True
            Exit Sub
        End If
        lbl_warning.Visible = False
        frm_plots.Show()
        Me.Hide()
    End Sub
End Class
