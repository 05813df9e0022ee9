Option Strict Off
Option Explicit On

''' <summary>
''' Prying action on a tee or angle flange in tension, AISC ASD 9th edition (1989) method, in kip, in,
''' ksi: b' = b - d/2, a' = a + d/2 (a not over 1.25 b), rho = b'/a', delta = 1 - d'/p,
''' tc = sqrt(8 B b' / (p Fy)), alpha' = ((tc/t)^2 - 1) / (delta (1 + rho)) held to 0..1,
''' allowable T = B (t/tc)^2 (1 + delta alpha') (B when alpha' &lt; 0), prying Q there = B delta alpha' rho (t/tc)^2,
''' and the flange thickness needed for T with that alpha'.
''' </summary>
Friend Class frmBoltPryingForces_89
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Boxes 0 to 8 follow the Captions order, and Calculate reads them as v(0) = T through v(8) =
    ''' B.
    ''' </summary>
    Friend txtInput(8) As TextBox
    ''' <summary>
    ''' lblOut(0) also shows the input error messages.
    ''' </summary>
    Friend lblOut(7) As Label
    Friend lblPassFail As Label
    Private ReadOnly Captions() As String = {"Tension per bolt T (kip)", "b, bolt line to face of stem (in)", "a, bolt line to flange edge (in)", _
        "p, flange length per bolt (in)", "Bolt diameter d (in)", "Hole diameter d' (in)", "Flange thickness t (in)", "Flange Fy (ksi)", "Allowable bolt tension B (kip)"}
    ''' <summary>
    ''' On an early exit, Calculate returns before assigning these, so they keep the values from the
    ''' last complete calculation.
    ''' </summary>
    Public Tc, AlphaP, Tallow, Q, Treq As Double

    Public Sub New()
        MyBase.New()
        For i As Integer = 0 To 8
            Dim l As New Label With {.Text = Captions(i)} : l.SetBounds(8, 10 + 26 * i, 220, 17)
            txtInput(i) = New TextBox With {.TextAlign = HorizontalAlignment.Right} : txtInput(i).SetBounds(232, 8 + 26 * i, 80, 20)
            AddHandler txtInput(i).TextChanged, AddressOf Input_TextChanged
            AddHandler txtInput(i).Enter, Sub(s, e) Got_focus_txt(CType(s, TextBox))
            AddHandler txtInput(i).Leave, Sub(s, e) Lost_focus_txt(CType(s, TextBox))
            Me.Controls.AddRange(New Control() {l, txtInput(i)})
        Next
        For i As Integer = 0 To 7
            lblOut(i) = New Label : lblOut(i).SetBounds(330, 10 + 24 * i, 260, 17) : Me.Controls.Add(lblOut(i))
        Next
        lblPassFail = New Label : lblPassFail.SetBounds(330, 206, 120, 17) : Me.Controls.Add(lblPassFail)
        Me.ClientSize = New Size(600, 250)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.Text = "Bolt prying forces, AISC ASD 1989"
    End Sub

    Private Sub Input_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Calculate()
    End Sub

    Private Sub Calculate()
        Dim v(8) As Double
        For i As Integer = 0 To 8
            v(i) = Val(txtInput(i).Text)
        Next
        For i As Integer = 0 To 7
            lblOut(i).Text = ""
        Next
        lblPassFail.Text = ""
        For i As Integer = 0 To 8
            ' Every input must be above zero; the first one that is not is named and the
            ' calculation stops.
            If v(i) <= 0 Then lblOut(0).Text = "Enter: " & Captions(i) : Exit Sub
        Next
        ' a is limited to 1.25 b. For example, b = 1.5 in and a = 2.5 in give a = 1.875 in.
        Dim T As Double = v(0), bl As Double = v(1), a As Double = Math.Min(v(2), 1.25 * v(1)), p As Double = v(3)
        Dim d As Double = v(4), dh As Double = v(5), tf As Double = v(6), Fy As Double = v(7), B As Double = v(8)
        ' With dh >= p, delta would be zero or negative.
        If dh >= p Then lblOut(0).Text = "The hole is wider than the flange length per bolt." : Exit Sub
        Dim bp As Double = bl - d / 2, ap As Double = a + d / 2
        Dim rho As Double = bp / ap, delta As Double = 1 - dh / p
        ' For example, B = 20, b' = 1.25, p = 3.5 and Fy = 36 give 200 / 126 = 1.587, so tc =
        ' 1.260 in.
        Tc = Math.Sqrt(8 * B * bp / (p * Fy))
        ' This is negative when t exceeds tc; the allowable T is then simply B and alpha' is set
        ' to 0.
        AlphaP = ((Tc / tf) ^ 2 - 1) / (delta * (1 + rho))
        If AlphaP < 0 Then
            Tallow = B : AlphaP = 0
        Else
            AlphaP = Math.Min(AlphaP, 1.0)
            Tallow = B * (tf / Tc) ^ 2 * (1 + delta * AlphaP)
        End If
        ' Q is zero whenever alpha' is 0.
        Q = B * delta * AlphaP * rho * (tf / Tc) ^ 2
        ' This uses the applied T rather than B, with the alpha' found above.
        Treq = Math.Sqrt(8 * T * bp / (p * Fy * (1 + delta * AlphaP)))
        lblOut(0).Text = "b' = " & Format(bp, "0.000") & " in   a' = " & Format(ap, "0.000") & " in"
        lblOut(1).Text = "rho = " & Format(rho, "0.000") & "   delta = " & Format(delta, "0.000")
        lblOut(2).Text = "tc = " & Format(Tc, "0.000") & " in"
        lblOut(3).Text = "alpha' = " & Format(AlphaP, "0.000")
        lblOut(4).Text = "Allowable T = " & Format(Tallow, "0.00") & " kip"
        lblOut(5).Text = "Prying force q at allowable T = " & Format(Q, "0.00") & " kip"
        lblOut(6).Text = "Flange t needed = " & Format(Treq, "0.000") & " in"
        lblOut(7).Text = "T / allowable T = " & Format(T / Tallow, "0.000")
        ' The check passes at equality, when T / allowable T is exactly 1.
        lblPassFail.Text = If(T <= Tallow, "PASS", "FAIL")
        lblPassFail.BackColor = If(T <= Tallow, Color.LightGreen, Color.Red)
    End Sub

End Class
