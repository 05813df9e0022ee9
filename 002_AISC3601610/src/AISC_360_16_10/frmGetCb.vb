Namespace AISC_360_16_10
    ''' <summary>
    ''' Cb of chapter F (F1-1) from the moment diagram of the unbraced segment: the largest moment
    ''' and those at its quarter, centre and three-quarter points (absolute values); OK writes Cb
    ''' back to frmMain.
    ''' </summary>
    Public Class frmGetCb
        Inherits System.Windows.Forms.Form

        Friend WithEvents txtMmax As New TextBox
        Friend WithEvents txtMA As New TextBox
        Friend WithEvents txtMB As New TextBox
        Friend WithEvents txtMC As New TextBox
        Friend WithEvents cmdOK As New Button
        Friend lblCb As New Label
        ''' <summary>
        ''' Starts at 1 so that OK before any valid entry sends 1.00, and it is set back to 1
        ''' whenever the moments give no usable denominator.
        ''' </summary>
        Private mCb As Double = 1

        Public ReadOnly Property Cb As Double
            Get
                Return mCb
            End Get
        End Property

        Public Sub New()
            Me.Text = "Cb (F1-1)"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.ClientSize = New Size(260, 176)
            ' The names and boxes arrays pair by index: row i puts names(i) beside boxes(i), 24
            ' pixels below the row before, so both arrays must keep the same order.
            Dim names As String() = {"Mmax", "MA  (quarter point)", "MB  (centre)", "MC  (three-quarter point)"}
            Dim boxes As TextBox() = {txtMmax, txtMA, txtMB, txtMC}
            For i As Integer = 0 To 3
                Dim l As New Label With {.Text = names(i)}
                l.SetBounds(8, 10 + i * 24, 150, 16)
                boxes(i).SetBounds(170, 8 + i * 24, 80, 20)
                Me.Controls.Add(l)
                Me.Controls.Add(boxes(i))
            Next
            lblCb.SetBounds(8, 110, 242, 16)
            cmdOK.Text = "OK" : cmdOK.SetBounds(170, 140, 80, 24)
            Me.Controls.AddRange(New Control() {lblCb, cmdOK})
        End Sub

        ''' <summary>Cb = 12.5 Mmax / (2.5 Mmax + 3 MA + 4 MB + 3 MC).</summary>
        Private Sub Moment_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMmax.TextChanged, txtMA.TextChanged, txtMB.TextChanged, txtMC.TextChanged
            ' Val reads only the leading number of the text, and text that is not a number gives
            ' 0. Math.Abs makes the signs of the moments irrelevant, so sagging and hogging values
            ' count the same.
            Dim mmax As Double = Math.Abs(Val(txtMmax.Text))
            Dim d As Double = 2.5 * mmax + 3 * Math.Abs(Val(txtMA.Text)) + 4 * Math.Abs(Val(txtMB.Text)) + 3 * Math.Abs(Val(txtMC.Text))
            ' With absolute values, d can only be zero or less when every box reads 0, so in
            ' practice the test turns on Mmax alone.
            If mmax <= 0 Or d <= 0 Then
                lblCb.Text = "Mmax must be greater than zero"
                mCb = 1
                Exit Sub
            End If
            ' For a uniform moment with Mmax = MA = MB = MC = 100, d = 250 + 300 + 400 + 300 =
            ' 1250, so Cb = 1250 / 1250 = 1.000.
            mCb = 12.5 * mmax / d
            lblCb.Text = "Cb = " & Format(mCb, "0.000")
        End Sub

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            ' Writes to the Cb box of the default frmMain, rounded to two decimals. That raises
            ' its TextChanged handler, which stores the value in that form's mCb and reruns the
            ' check when a section is loaded.
            frmMain.txtInput_0.Text = Format(mCb, "0.00")
            Me.Close()
        End Sub
    End Class
End Namespace
