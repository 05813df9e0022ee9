''' <summary>
''' Single-angle member check: the AISC ASD 1989 single-angle specification (or LRFD 2000 when IsLRFD),
''' bending resolved to the principal axes (section 5.3). Works in kip, inch, ksi: the caller converts.
''' Moments Mx, My are about the geometric axes (x-x parallel to leg B); P is + compression; lengths
''' Lw, Lz are the effective lengths for buckling about w-w and z-z, Lb the unbraced length for
''' lateral-torsional buckling.
''' </summary>
Public Class CAngleCodeCheck

    Private Const E As Double = 29000.0

    Public IsLRFD As Boolean
    Public Cb As Double = 1.0
    Public ASF As Double = 1.0
    Public Muu, Mvv As Double
    Public Q, KLr, Cc, Fa, fa_, Fob, Fbw, Fbz, fbw_, fbz_, Fewp, Fezp, fv, Fv_ As Double
    Public AxialRatio, BendingRatio, ShearRatio, Interaction As Double
    Public InteractionFormula As String = ""
    Public CalculationDetails As String = ""

    Private Function LocalFb(ByVal bt As Double, ByVal Fy As Double) As Double
        ' 5.1.1 (ASD) local buckling at a toe in compression
        If bt <= 65 / Math.Sqrt(Fy) Then Return 0.66 * Fy
        If bt <= 76 / Math.Sqrt(Fy) Then Return 0.6 * Fy
        Return Q * 0.6 * Fy
    End Function

    Public Sub Calculate(ByVal s As cSectionAngle, ByVal Fy As Double, ByVal P As Double, ByVal Mx As Double, ByVal My As Double, _
                         ByVal V As Double, ByVal Lb As Double, ByVal Lw As Double, ByVal Lz As Double)
        Dim sb As New System.Text.StringBuilder
        Dim t As Double = s.thickness, bt As Double = Math.Max(s.Depth, s.Breadth) / t
        Muu = Mx * Math.Cos(s.theta) + My * Math.Sin(s.theta)
        Mvv = -Mx * Math.Sin(s.theta) + My * Math.Cos(s.theta)
        sb.AppendLine(If(IsLRFD, "AISC LRFD single-angle specification (2000)", "AISC ASD single-angle specification (1989)"))
        sb.AppendLine("theta = " & Format(s.theta * 180 / Math.PI, "0.00") & " deg   Mw = Mx cos(theta) + My sin(theta) = " & Format(Muu, "0.00") & "   Mz = " & Format(Mvv, "0.00") & " kip-in")

        ' 4: local buckling factor Q and compression
        Dim rf As Double = Math.Sqrt(Fy)
        If bt <= 76 / rf Then
            Q = 1.0
        ElseIf bt < 155 / rf Then
            Q = 1.34 - 0.00447 * bt * rf
        Else
            Q = 15500 / (Fy * bt ^ 2)
        End If
        KLr = Math.Max(Lw / s.ruu, Lz / s.rvv)
        If IsLRFD Then
            Dim lc As Double = KLr / Math.PI * Math.Sqrt(Fy / E)
            Dim Fcr As Double = If(lc * Math.Sqrt(Q) <= 1.5, Q * 0.658 ^ (Q * lc ^ 2) * Fy, 0.877 / lc ^ 2 * Fy)
            Fa = 0.9 * Fcr
        Else
            Cc = Math.Sqrt(2 * Math.PI ^ 2 * E / (Q * Fy))
            If KLr <= Cc Then
                Fa = Q * (1 - KLr ^ 2 / (2 * Cc ^ 2)) * Fy / (5.0 / 3 + 3 * KLr / (8 * Cc) - KLr ^ 3 / (8 * Cc ^ 3))
            Else
                Fa = 12 * Math.PI ^ 2 * E / (23 * KLr ^ 2)
            End If
            Fa *= ASF
        End If
        fa_ = P / s.Area
        AxialRatio = Math.Abs(fa_) / If(P >= 0, Fa, If(IsLRFD, 0.9 * Fy, 0.6 * Fy * ASF))
        sb.AppendLine("b/t = " & Format(bt, "0.00") & "  Q = " & Format(Q, "0.000") & "  KL/r = " & Format(KLr, "0.0") & "  fa = " & Format(fa_, "0.00") & "  Fa = " & Format(Fa, "0.00") & " ksi")

        ' 5.3.2 major axis: lateral-torsional buckling, Mob (LRFD 2000 5-6 with beta_w; 5-5 for equal legs)
        ' beta_w is + with the short leg's tip in compression: the moment's sense is not known here, so
        ' the long leg's (-), the smaller Mob, is taken
        Dim bw As Double = -Math.Abs(s.BetaW())
        Dim Mob As Double = 4.9 * E * s.Ivv * Cb / Lb ^ 2 * (Math.Sqrt(bw ^ 2 + 0.052 * (Lb * t / s.rvv) ^ 2) + bw)
        If s.Depth = s.Breadth Then Mob = 0.46 * E * s.Breadth ^ 2 * t ^ 2 * Cb / Lb        'equal legs (5-5)
        Dim Zw As Double = Math.Min(Math.Min(s.Zuu1, s.Zuu2), s.Zuu3)
        Dim Zz As Double = Math.Min(Math.Min(s.Zvv1, s.Zvv2), s.Zvv3)
        Fob = Mob / Zw
        Dim Fltb As Double
        If IsLRFD Then
            Dim My_ As Double = Fy * Zw
            Dim Mn As Double = If(Mob <= My_, (0.92 - 0.17 * Mob / My_) * Mob, Math.Min((1.92 - 1.17 * Math.Sqrt(My_ / Mob)) * My_, 1.5 * My_))
            Fltb = 0.9 * Mn / Zw
            Dim Floc As Double = If(bt <= 0.54 * Math.Sqrt(E / Fy), 1.5 * Fy, If(bt <= 0.91 * Math.Sqrt(E / Fy), Fy * (1.25 - 0.49 * bt * Math.Sqrt(Fy / E)), Q * Fy))
            Fbw = Math.Min(Fltb, 0.9 * Floc) : Fbz = 0.9 * Floc
        Else
            If Fob <= Fy Then
                Fltb = (0.55 - 0.1 * Fob / Fy) * Fob                                   '5-3a
            Else
                Fltb = Math.Min((0.95 - 0.5 * Math.Sqrt(Fy / Fob)) * Fy, 0.66 * Fy)    '5-3b
            End If
            Fbw = Math.Min(Fltb, LocalFb(bt, Fy)) * ASF
            Fbz = LocalFb(bt, Fy) * ASF                                                  '5.3.1
        End If
        fbw_ = Math.Abs(Muu) / Zw : fbz_ = Math.Abs(Mvv) / Zz
        BendingRatio = fbw_ / Fbw + fbz_ / Fbz
        sb.AppendLine("beta_w = " & Format(bw, "0.00") & "  Mob = " & Format(Mob, "0.0") & " kip-in  Fob = " & Format(Fob, "0.00") & "  Fbw = " & Format(Fbw, "0.00") & "  Fbz = " & Format(Fbz, "0.00") & " ksi")
        sb.AppendLine("fbw = Mw/Sw = " & Format(fbw_, "0.00") & "  fbz = Mz/Sz = " & Format(fbz_, "0.00") & " ksi")

        ' 3: shear on one leg
        fv = 1.5 * Math.Abs(V) / (Math.Max(s.Depth, s.Breadth) * t)
        Fv_ = If(IsLRFD, 0.9 * 0.6 * Fy, 0.4 * Fy * ASF)
        ShearRatio = fv / Fv_

        ' 6: combined
        Fewp = 12 * Math.PI ^ 2 * E / (23 * (Lw / s.ruu) ^ 2) * ASF
        Fezp = 12 * Math.PI ^ 2 * E / (23 * (Lz / s.rvv) ^ 2) * ASF
        If IsLRFD Then
            If AxialRatio >= 0.2 Then
                Interaction = AxialRatio + 8.0 / 9 * BendingRatio : InteractionFormula = "(6-1a)"
            Else
                Interaction = AxialRatio / 2 + BendingRatio : InteractionFormula = "(6-1b)"
            End If
        ElseIf P > 0 And AxialRatio > 0.15 Then
            Interaction = AxialRatio + fbw_ / ((1 - fa_ / Fewp) * Fbw) + fbz_ / ((1 - fa_ / Fezp) * Fbz) : InteractionFormula = "(6-1a)"
        Else
            Interaction = AxialRatio + BendingRatio : InteractionFormula = If(P > 0, "(6-1b)", "(6-2)")
        End If
        sb.AppendLine("fv = " & Format(fv, "0.00") & "  Fv = " & Format(Fv_, "0.00") & " ksi   interaction " & InteractionFormula & " = " & Format(Interaction, "0.000"))
        CalculationDetails = sb.ToString
    End Sub

End Class
