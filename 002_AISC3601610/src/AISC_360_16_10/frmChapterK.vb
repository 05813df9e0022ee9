Namespace AISC_360_16_10
    ''' <summary>
    ''' HSS-to-HSS branch connections under branch axial load, AISC 360-16 section K3 (Tables K3.1,
    ''' K3.3) or 360-10 section K2 (Tables K2.1, K2.2), the edition set by the caller: round and
    ''' rectangular chords, T/Y, cross (X) and gapped K connections; chord plastification, shear
    ''' yielding (punching), sidewall local yielding and local yielding of the branch. Works in kip,
    ''' inch, ksi; metric inputs (mm, kN, kNm, MPa) are converted.
    ''' </summary>
    Public Class frmChapterK
        Inherits System.Windows.Forms.Form

        Friend WithEvents optRound As New RadioButton With {.Text = "Round HSS", .Checked = True}
        Friend WithEvents optRect As New RadioButton With {.Text = "Rectangular HSS"}
        Friend WithEvents optT As New RadioButton With {.Text = "T / Y", .Checked = True}
        Friend WithEvents optX As New RadioButton With {.Text = "Cross (X)"}
        Friend WithEvents optK As New RadioButton With {.Text = "K, gapped"}
        Friend WithEvents optUS As New RadioButton With {.Text = "in, kip, ksi", .Checked = True}
        Friend WithEvents optSI As New RadioButton With {.Text = "mm, kN, MPa"}
        ''' <summary>Chord D (round) or H, chord B, t, Fy; branch Db or Hb, Bb, tb, Fyb, angle; gap; Pr, chord Pro, Mro.</summary>
        Friend txtIn(12) As TextBox
        Friend txtResults As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Font = New Font("Courier New", 8)}
        Friend lblPassFail As New Label

        ''' <summary>
        ''' Setting this to any text other than "360-16" selects the 360-10 tables. Calculate
        ''' compares against that exact string.
        ''' </summary>
        Private mEdition As String = "360-16"
        Private mDesignMethod As String = "LRFD"
        ''' <summary>
        ''' Ratio is the largest demand/capacity ratio of the last Calculate. Capacities holds one
        ''' design capacity per limit state, in the order they were checked. Both are reset at the
        ''' start of each Calculate.
        ''' </summary>
        Public Ratio As Double
        Public Capacities As New List(Of Double)

        Public WriteOnly Property Edition As String
            Set(value As String)
                mEdition = value
                Me.Text = "HSS connections, chapter K, AISC " & value
                ' Each property setter recalculates at once, so results always match the last
                ' edition and method set.
                Calculate()
            End Set
        End Property

        Public WriteOnly Property DesignMethod As String
            Set(value As String)
                mDesignMethod = value
                Calculate()
            End Set
        End Property

        Public Sub New()
            Me.ClientSize = New Size(620, 420)
            Me.Text = "HSS connections, chapter K"
            Dim g1 As New GroupBox With {.Text = "Chord"} : g1.SetBounds(8, 8, 130, 64)
            optRound.SetBounds(8, 18, 115, 18) : optRect.SetBounds(8, 40, 115, 18)
            g1.Controls.AddRange(New Control() {optRound, optRect})
            Dim g2 As New GroupBox With {.Text = "Connection"} : g2.SetBounds(144, 8, 130, 86)
            optT.SetBounds(8, 18, 115, 18) : optX.SetBounds(8, 40, 115, 18) : optK.SetBounds(8, 62, 115, 18)
            g2.Controls.AddRange(New Control() {optT, optX, optK})
            Dim g3 As New GroupBox With {.Text = "Units"} : g3.SetBounds(8, 74, 130, 64)
            optUS.SetBounds(8, 18, 115, 18) : optSI.SetBounds(8, 40, 115, 18)
            g3.Controls.AddRange(New Control() {optUS, optSI})
            Me.Controls.AddRange(New Control() {g1, g2, g3})
            Dim names As String() = {"Chord D or H (in plane)", "Chord B (rect.)", "Chord t", "Chord Fy", "Branch Db or Hb", "Branch Bb (rect.)", "Branch tb", "Branch Fyb",
                                     "Angle chord-branch (deg)", "Gap g (K)", "Branch Pr (+ comp.)", "Chord Pro (+ comp.)", "Chord Mro"}
            Dim defaults As String() = {"", "", "", "", "", "", "", "", "90", "0", "0", "0", "0"}
            For i As Integer = 0 To 12
                Dim l As New Label With {.Text = names(i)}
                l.SetBounds(290, 10 + i * 23, 150, 16)
                txtIn(i) = New TextBox With {.Text = defaults(i)}
                txtIn(i).SetBounds(444, 8 + i * 23, 70, 20)
                AddHandler txtIn(i).TextChanged, AddressOf Input_Changed
                AddHandler txtIn(i).Enter, Sub(s, e) Got_focus_txt(CType(s, TextBox))
                AddHandler txtIn(i).Leave, Sub(s, e) Lost_focus_txt(CType(s, TextBox))
                Me.Controls.Add(l)
                Me.Controls.Add(txtIn(i))
            Next
            lblPassFail.SetBounds(8, 146, 270, 16)
            txtResults.SetBounds(8, 310, 604, 102)
            Me.Controls.AddRange(New Control() {lblPassFail, txtResults})
            txtResults.Height = 102
            txtResults.Top = 310
        End Sub

        ''' <summary>
        ''' One handled button per option group is enough. Checking optRect, optK or optSI unchecks
        ''' a handled button, which raises its CheckedChanged. The text boxes are wired to this
        ''' handler in the constructor.
        ''' </summary>
        Private Sub Input_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles optRound.CheckedChanged, optT.CheckedChanged, optX.CheckedChanged, optUS.CheckedChanged
            Calculate()
        End Sub

        ''' <summary>
        ''' This returns phi for LRFD and 1/Omega for ASD, so AddState's fac * Pn gives either
        ''' phi.Pn or Pn/Omega. For example, Omega = 1.67 gives a factor of about 0.599.
        ''' </summary>
        Private Function Factor(ByVal phi As Double, ByVal omega As Double) As Double
            Return If(mDesignMethod = "LRFD", phi, 1 / omega)
        End Function

        ''' <summary>The limit states of the chosen connection; the governing ratio Pr / capacity.</summary>
        Public Sub Calculate()
            ' Calculate can be reached from the property setters or option events. It exits while
            ' the constructor's loop has not yet created the last input box.
            If txtIn(12) Is Nothing Then Exit Sub
            Dim cv As New cCodeUnitConvert
            ' Each input is multiplied by its factor, so every formula below works in kip, inch
            ' and ksi. In the US option all four factors are 1.
            Dim fL As Double = If(optUS.Checked, 1, cv.mm_inch), fF As Double = If(optUS.Checked, 1, cv.kN_kip)
            Dim fS As Double = If(optUS.Checked, 1, cv.MPa_ksi), fM As Double = If(optUS.Checked, 1, cv.kNm_kipin)
            Dim v(12) As Double
            For i As Integer = 0 To 12
                v(i) = Val(txtIn(i).Text)
            Next
            Dim D As Double = v(0) * fL, B As Double = v(1) * fL, t As Double = v(2) * fL, Fy As Double = v(3) * fS
            Dim Db As Double = v(4) * fL, Bb As Double = v(5) * fL, tb As Double = v(6) * fL, Fyb As Double = v(7) * fS
            ' The angle is converted to radians. A zero or blank angle is caught by the check
            ' below, since every capacity divides by its sine.
            Dim th As Double = v(8) * Math.PI / 180, gap As Double = v(9) * fL
            Dim Pr As Double = v(10) * fF, Pro As Double = v(11) * fF, Mro As Double = v(12) * fM
            Dim round As Boolean = optRound.Checked
            Dim s16 As Boolean = mEdition = "360-16"
            Dim tbl As String = If(round, If(s16, "Table K3.1", "Table K2.1"), If(s16, "Table K3.3", "Table K2.2"))
            Dim sb As New System.Text.StringBuilder
            Capacities.Clear()
            Ratio = 0
            lblPassFail.Text = ""
            ' B and Bb are required only for rectangular chords. Gap, Pr, Pro and Mro may stay at
            ' zero.
            If D <= 0 Or t <= 0 Or Fy <= 0 Or Db <= 0 Or tb <= 0 Or th <= 0 Or (Not round And (B <= 0 Or Bb <= 0)) Then
                txtResults.Text = "Enter the chord and branch dimensions, Fy and the angle."
                Exit Sub
            End If
            ' A blank branch Fy takes the chord Fy.
            If Fyb <= 0 Then Fyb = Fy
            Dim sn As Double = Math.Sin(th)
            sb.AppendLine("AISC " & mEdition & " " & mDesignMethod & "  " & tbl & "  (kip, in, ksi)")

            ' chord stress utilisation U and Qf
            Dim fc As Double = If(mDesignMethod = "LRFD", Fy, 0.6 * Fy)
            ' ag and sc are the chord area and elastic section modulus. For a round chord they use
            ' the thin-wall mean diameter D − t. For a box chord they use the gross section
            ' bending with D as its depth. Example: B = D = 10, t = 0.5 gives ag = 19 and sc =
            ' 3439/60 ≈ 57.3.
            Dim ag As Double, sc As Double
            If round Then
                ag = Math.PI * (D - t) * t
                sc = Math.PI * (D - t) ^ 2 * t / 4
            Else
                ag = 2 * t * (B + D) - 4 * t ^ 2
                sc = (B * D ^ 3 - (B - 2 * t) * (D - 2 * t) ^ 3) / (6 * D)
            End If
            ' Example for LRFD with Fy = 50, ag = 19, Pro = 200 and Mro = 0: U = 200/950 ≈ 0.211.
            Dim U As Double = Math.Abs(Pro / (fc * ag) + Mro / (fc * sc))
            Dim beta As Double = If(round, Db / D, Bb / B)
            ' The average of branch width and depth over B is used in place of beta only for the
            ' gapped K connection.
            Dim betaEff As Double = (Bb + Db) / (2 * B)
            Dim qf As Double = 1
            ' Qf is reduced only when the chord is in compression (positive Pro). Chord tension
            ' leaves Qf = 1. Example: a round chord with U = 0.211 gives Qf = 1 − 0.3 × 0.211 ×
            ' 1.211 ≈ 0.923.
            If Pro > 0 Then
                If round Then
                    qf = 1 - 0.3 * U * (1 + U)
                Else
                    qf = Math.Min(1, 1.3 - 0.4 * U / If(optK.Checked, betaEff, beta))
                End If
            End If
            sb.AppendLine("U = " & Format(U, "0.000") & "  Qf = " & Format(qf, "0.000") & "  beta = " & Format(beta, "0.000"))

            If round Then
                Dim gamma As Double = D / (2 * t)
                Dim pn As Double
                If optT.Checked Then
                    pn = Fy * t ^ 2 * (3.1 + 15.6 * beta ^ 2) * gamma ^ 0.2 * qf / sn
                    AddState(sb, "Chord plastification (T/Y)", pn, Factor(0.9, 1.67), Pr)
                ElseIf optX.Checked Then
                    pn = Fy * t ^ 2 * (5.7 / (1 - 0.81 * beta)) * qf / sn
                    AddState(sb, "Chord plastification (X)", pn, Factor(0.9, 1.67), Pr)
                Else
                    ' A larger gap-to-thickness ratio makes the exponential grow. The correction
                    ' term then shrinks, and Qg tends toward gamma^0.2.
                    Dim qg As Double = gamma ^ 0.2 * (1 + 0.024 * gamma ^ 1.2 / (Math.Exp(0.5 * gap / t - 1.33) + 1))
                    pn = Fy * t ^ 2 * (2.0 + 11.33 * Db / D) * qg * qf / sn
                    AddState(sb, "Chord plastification (K gap), Qg = " & Format(qg, "0.000"), pn, Factor(0.9, 1.67), Pr)
                End If
                ' Punching is checked only when the branch fits inside the chord's inner diameter
                ' D − 2t.
                If Db < D - 2 * t Then
                    ' At a 90 degree angle, (1 + sin)/(2 sin²) equals 1. This leaves 0.6 Fy t π
                    ' Db.
                    pn = 0.6 * Fy * t * Math.PI * Db * (1 + sn) / (2 * sn ^ 2)
                    AddState(sb, "Shear yielding (punching)", pn, Factor(0.95, 1.58), Pr)
                End If
                ' The slenderness warnings are printed only; they do not change Ratio or the
                ' pass/fail result.
                If D / t > If(optX.Checked, 40, 50) Then sb.AppendLine("Warning: D/t beyond the limit of applicability")
            Else
                Dim gamma As Double = B / (2 * t)
                ' lend is the branch footprint along the chord, Db / sin θ, and eta relates it to
                ' the chord width.
                Dim lend As Double = Db / sn
                Dim eta As Double = lend / B
                Dim pn As Double
                If optK.Checked Then
                    pn = Fy * t ^ 2 * (9.8 * betaEff * gamma ^ 0.5) * qf / sn
                    AddState(sb, "Chord wall plastification (K gap)", pn, Factor(0.9, 1.67), Pr)
                    ' The effective branch width is capped at Bb. Example: B/t = 20 with equal Fy
                    ' and thickness gives 10/20 × Bb = 0.5 Bb.
                    Dim beoi As Double = Math.Min(Bb, 10 / (B / t) * (Fy * t / (Fyb * tb)) * Bb)
                    pn = Fyb * tb * (2 * Db + Bb + beoi - 4 * tb)
                    AddState(sb, "Local yielding of the branch", pn, Factor(0.95, 1.58), Pr)
                Else
                    ' The checks below depend on beta ranges. Example: with gamma = 10 the
                    ' punching limit 1 − 1/gamma is 0.9. A beta of 0.95 then gets neither punching
                    ' nor sidewall yielding, only branch local yielding.
                    If beta <= 0.85 Then
                        pn = Fy * t ^ 2 * (2 * eta / (1 - beta) + 4 / Math.Sqrt(1 - beta)) * qf / sn
                        AddState(sb, "Chord wall plastification", pn, Factor(1.0, 1.5), Pr)
                    End If
                    If beta > 0.85 And beta <= 1 - 1 / gamma Then
                        Dim beop As Double = Math.Min(beta, 5 * beta / gamma)
                        pn = 0.6 * Fy * t * B * (2 * eta + 2 * beop) / sn
                        AddState(sb, "Shear yielding (punching)", pn, Factor(0.95, 1.58), Pr)
                    End If
                    If beta >= 0.99 Then
                        ' Both sidewalls act, over lend plus five times 1.5t.
                        pn = 2 * Fy * t * (5 * 1.5 * t + lend) / sn
                        AddState(sb, "Local yielding of the chord sidewalls", pn, Factor(1.0, 1.5), Pr)
                    End If
                    If beta > 0.85 Then
                        Dim beoi As Double = Math.Min(Bb, 10 / (B / t) * (Fy * t / (Fyb * tb)) * Bb)
                        pn = Fyb * tb * (2 * Db + 2 * beoi - 4 * tb)
                        AddState(sb, "Local yielding of the branch (uneven load)", pn, Factor(0.95, 1.58), Pr)
                    End If
                End If
                If B / t > 35 Then sb.AppendLine("Warning: B/t beyond the limit of applicability")
            End If
            sb.AppendLine("Governing ratio = " & Format(Ratio, "0.000"))
            txtResults.Text = sb.ToString()
            ' A ratio of exactly 1 counts as a pass.
            lblPassFail.Text = "Ratio " & Format(Ratio, "0.000") & If(Ratio <= 1, "  Pass", "  Fail")
            lblPassFail.ForeColor = If(Ratio <= 1, Color.Green, Color.Red)
        End Sub

        Private Sub AddState(ByVal sb As System.Text.StringBuilder, ByVal name As String, ByVal pn As Double, ByVal fac As Double, ByVal pr As Double)
            Dim pc As Double = fac * pn
            Capacities.Add(pc)
            ' The absolute value of Pr is used, so a branch in tension is checked against the same
            ' capacity as one in compression.
            Dim r As Double = Math.Abs(pr) / pc
            ' Ratio keeps the largest value across all AddState calls. It relies on Calculate
            ' having reset it to zero first.
            Ratio = Math.Max(Ratio, r)
            sb.AppendLine(String.Format("{0,-45} Pn = {1,9:0.00}  {2} = {3,9:0.00}  ratio {4,6:0.000}", name, pn, If(mDesignMethod = "LRFD", "phi.Pn", "Pn/Om"), pc, r))
        End Sub
    End Class
End Namespace
