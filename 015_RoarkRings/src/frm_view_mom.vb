Option Strict Off
Option Explicit On

''' <summary>The forces round the ring: moment, hoop force and shear at each angle.</summary>
Public Class frm_view_mom
    Inherits System.Windows.Forms.Form

    Public WithEvents grdForces As System.Windows.Forms.DataGridView
    Public WithEvents lblMax As System.Windows.Forms.Label

    Public Sub New()
        grdForces = New System.Windows.Forms.DataGridView
        lblMax = New System.Windows.Forms.Label
        With grdForces
            .Location = New Point(8, 8)
            .Size = New Size(420, 380)
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            .AllowUserToAddRows = False
            .ReadOnly = True
            .RowHeadersVisible = False
            .ColumnCount = 4
            .Columns(0).Name = "Angle (deg)"
            .Columns(1).Name = "M (kNm)"
            .Columns(2).Name = "N (kN)"
            .Columns(3).Name = "V (kN)"
        End With
        With lblMax
            .Location = New Point(8, 394)
            .Size = New Size(420, 40)
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        End With
        Me.ClientSize = New Size(436, 440)
        Me.Controls.Add(grdForces)
        Me.Controls.Add(lblMax)
        Me.Text = "Ring forces (+ve M gives tension on the inside, +ve N is tension)"
    End Sub

    Private Sub frm_view_mom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim first, last As Integer
        grdForces.Rows.Clear()
        ' With moment_tot Nothing the grid stays empty and lblMax is not set.
        If moment_tot Is Nothing Then Exit Sub
        ' Same indexing as the stress table: 1..no_points for A_2D and 0..no_points - 1 otherwise,
        ' so both list no_points rows when the arrays are long enough.
        If A_2D Then first = 1 : last = no_points Else first = 0 : last = no_points - 1
        ' Clipped at UBound(moment_tot); axial_tot, shear_tot and ResultAngle are read at the same
        ' indices.
        For i As Integer = first To Math.Min(last, UBound(moment_tot))
            grdForces.Rows.Add(Format(ResultAngle(i) * 180 / Math.PI, "0.0"), Format(moment_tot(i), "0.000"), Format(axial_tot(i), "0.000"), Format(shear_tot(i), "0.000"))
        Next i
        ' The maxima come from Max_moment_kNm, Max_axial and Max_shear as they stand, not from the
        ' rows listed above.
        lblMax.Text = "Maximum moment = " & Format(Max_moment_kNm, "0.000") & " kNm" & vbCrLf & _
            "Maximum hoop force = " & Format(Max_axial, "0.000") & " kN,  maximum shear = " & Format(Max_shear, "0.000") & " kN"
    End Sub
End Class
