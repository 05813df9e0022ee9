Option Strict Off
Option Explicit On

''' <summary>2-D analysis: the node deflections and rotations.</summary>
Public Class frm_deflections
    Inherits System.Windows.Forms.Form

    Public WithEvents grdDeflections As System.Windows.Forms.DataGridView
    Public WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button

    Public Sub New()
        grdDeflections = New System.Windows.Forms.DataGridView
        lblMax = New System.Windows.Forms.Label
        cmdClose = New System.Windows.Forms.Button
        With grdDeflections
            .Location = New Point(8, 8)
            .Size = New Size(430, 360)
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            .AllowUserToAddRows = False
            .ReadOnly = True
            .RowHeadersVisible = False
            .ColumnCount = 5
            .Columns(0).Name = "Node"
            .Columns(1).Name = "Angle (deg)"
            .Columns(2).Name = "dx (mm)"
            .Columns(3).Name = "dy (mm)"
            .Columns(4).Name = "rotation (rad)"
        End With
        lblMax.Location = New Point(8, 376) : lblMax.Size = New Size(340, 18) : lblMax.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        cmdClose.Text = "Close" : cmdClose.Location = New Point(358, 374) : cmdClose.Size = New Size(80, 24)
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right : cmdClose.DialogResult = DialogResult.OK
        Me.ClientSize = New Size(446, 404)
        Me.Controls.Add(grdDeflections)
        Me.Controls.Add(lblMax)
        Me.Controls.Add(cmdClose)
        Me.AcceptButton = cmdClose
        Me.Text = "Ring deflections (x right, y up)"
    End Sub

    Private Sub frm_deflections_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts at 0, so the label reads 0.0000 mm when every deflection is zero.
        Dim dmax As Double = 0
        grdDeflections.Rows.Clear()
        ' The arrays must reach index no_points because the rows use 1..no_points; otherwise the
        ' grid stays empty and lblMax keeps its text.
        If delta_x Is Nothing OrElse UBound(delta_x) < no_points Then Exit Sub
        For i As Integer = 1 To no_points
            ' The Node column is the loop index i; delta_z holds the rotation, shown to six
            ' places.
            grdDeflections.Rows.Add(i, Format(ResultAngle(i) * 180 / Math.PI, "0.0"), Format(delta_x(i), "0.0000"), Format(delta_y(i), "0.0000"), Format(delta_z(i), "0.000000"))
            ' Only the in-plane resultant is compared and the rotation is left out: dx = 3 and dy
            ' = -4 mm give 5 mm.
            dmax = Math.Max(dmax, Math.Sqrt(delta_x(i) ^ 2 + delta_y(i) ^ 2))
        Next i
        lblMax.Text = "Largest deflection = " & Format(dmax, "0.0000") & " mm"
    End Sub
End Class
