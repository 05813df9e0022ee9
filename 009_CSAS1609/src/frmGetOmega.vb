''' <summary>
''' The moment gradient factors from the moments along the member: omega1 (S16-09 13.8.5) from the end
''' moments and the loading between supports, omega2 (13.6) from the end moments, or 1.0 when a
''' moment within the length is larger than the larger end moment. "Use" sends a value back to frmMain.
''' </summary>
Public Class frmGetOmega
    Private mOmega1, mOmega2 As Double

    ''' <summary>kappa = M1/M2, the smaller over the larger end moment, positive in double curvature.</summary>
    Private Sub Recalculate() Handles txtM1.TextChanged, txtM2.TextChanged, optDouble.CheckedChanged, cboLoading.SelectedIndexChanged, _
            txtMmax.TextChanged
        Dim m1 As Double = Math.Abs(Val(txtM1.Text)), m2 As Double = Math.Abs(Val(txtM2.Text))
        Dim kappa As Double = 0
        If Math.Max(m1, m2) > 0 Then kappa = Math.Min(m1, m2) / Math.Max(m1, m2) * If(optDouble.Checked, 1, -1)
        Select Case cboLoading.SelectedIndex
            Case 1 : mOmega1 = 1.0
            Case 2 : mOmega1 = 0.85
            Case Else : mOmega1 = Math.Max(0.6 - 0.4 * kappa, 0.4)
        End Select
        Dim mmax As Double = Math.Abs(Val(txtMmax.Text))
        If mmax > Math.Max(m1, m2) Then
            mOmega2 = 1.0
        Else
            mOmega2 = 1.75 + 1.05 * kappa + 0.3 * kappa ^ 2
        End If
        mOmega2 = Math.Min(mOmega2, 2.5)
        lblKappa.Text = "κ = " & Format(kappa, "0.000")
        lblOmega1.Text = "ω1 = " & Format(mOmega1, "0.000")
        lblOmega2.Text = "ω2 = " & Format(mOmega2, "0.000")
    End Sub

    Private Sub cmdUse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOmega1x.Click, cmdOmega1y.Click, cmdOmega2.Click
        If sender Is cmdOmega1x Then frmMain.Omega1x = mOmega1
        If sender Is cmdOmega1y Then frmMain.Omega1y = mOmega1
        If sender Is cmdOmega2 Then frmMain.Omega2 = mOmega2
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
