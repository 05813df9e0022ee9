Option Strict Off
Option Explicit On

''' <summary>The stresses at the inner and outer face round the ring (f_axbi_, f_axbo_) and their extremes.</summary>
Public Class frm_RingStresses
    Inherits System.Windows.Forms.Form

    Public WithEvents grdStresses As System.Windows.Forms.DataGridView
    Public WithEvents lblInner As System.Windows.Forms.Label
    Public WithEvents lblOuter As System.Windows.Forms.Label

    Public Sub New()
        grdStresses = New System.Windows.Forms.DataGridView
        lblInner = New System.Windows.Forms.Label
        lblOuter = New System.Windows.Forms.Label
        With grdStresses
            .Location = New Point(8, 8)
            .Size = New Size(330, 360)
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            .AllowUserToAddRows = False
            .ReadOnly = True
            .RowHeadersVisible = False
            .ColumnCount = 3
            .Columns(0).Name = "Angle (deg)"
            .Columns(1).Name = "Inner (MPa)"
            .Columns(2).Name = "Outer (MPa)"
        End With
        lblInner.Location = New Point(8, 374) : lblInner.Size = New Size(330, 18) : lblInner.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        lblOuter.Location = New Point(8, 394) : lblOuter.Size = New Size(330, 18) : lblOuter.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.ClientSize = New Size(346, 420)
        Me.Controls.Add(grdStresses)
        Me.Controls.Add(lblInner)
        Me.Controls.Add(lblOuter)
        Me.Text = "Ring stresses, N/A +/- k.M.c/I (tension +ve)"
    End Sub

    Private Sub frm_RingStresses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim first, last, i As Integer
        Dim iMin, iMax, oMin, oMax As Double
        grdStresses.Rows.Clear()
        ' When f_axbi_ is Nothing the grid stays empty and the labels keep their current text.
        If f_axbi_ Is Nothing Then Exit Sub
        ' Rows come from 1..no_points when A_2D is set and from 0..no_points - 1 otherwise; with
        ' no_points = 36, both give 36 rows.
        If A_2D Then first = 1 : last = no_points Else first = 0 : last = no_points - 1
        ' Any real stress replaces these start values on the first row; if the loop runs no rows,
        ' the labels show these extremes.
        iMin = Double.MaxValue : iMax = Double.MinValue : oMin = Double.MaxValue : oMax = Double.MinValue
        ' The upper bound is clipped to UBound(f_axbi_) so f_axbi_ is not read past its end;
        ' f_axbo_ and ResultAngle are read at the same indices.
        For i = first To Math.Min(last, UBound(f_axbi_))
            ' ResultAngle is in radians and 180/pi turns it to degrees, so pi/2 shows as 90.0.
            grdStresses.Rows.Add(Format(ResultAngle(i) * 180 / Math.PI, "0.0"), Format(f_axbi_(i), "0.00"), Format(f_axbo_(i), "0.00"))
            ' Extremes keep their signs, so with tension positive, a negative min is the largest
            ' compression.
            iMin = Math.Min(iMin, f_axbi_(i)) : iMax = Math.Max(iMax, f_axbi_(i))
            oMin = Math.Min(oMin, f_axbo_(i)) : oMax = Math.Max(oMax, f_axbo_(i))
        Next i
        lblInner.Text = "Inner face: max " & Format(iMax, "0.00") & ", min " & Format(iMin, "0.00") & " MPa"
        lblOuter.Text = "Outer face: max " & Format(oMax, "0.00") & ", min " & Format(oMin, "0.00") & " MPa"
    End Sub
End Class
