Imports System.Text

''' <summary>
''' CSA S16-09 factored resistances and interaction checks of one member, in N, mm and MPa:
''' class of section (Tables 1 and 2), tension 13.2, compression 13.3, shear 13.4, bending 13.5
''' (laterally supported) and 13.6 (laterally unsupported), axial and bending 13.8 / 13.9. phi = 0.90.
''' Set the inputs, call Calculate, read the results; Details holds the calculation as text.
''' </summary>
Public Class cCSA_S16_09
    ''' <summary>
    ''' Every factored resistance in this class uses this single factor: Cr, Cr0, Tr, Mr, the 13.6
    ''' moment and Vr.
    ''' </summary>
    Public Const Phi As Double = 0.9
    Private Const E As Double = 200000.0
    Private Const G As Double = 77000.0

    ' inputs: section in mm, Fy MPa, lengths mm, Cf N (negative in tension), moments N mm, Vf N
    Public S As cSectionProperties
    ''' <summary>
    ''' Cf is split by sign at the start of Calculate. The exponent n is read by CrOf and has no
    ''' default here, so it must be set before Calculate. Kx and Ky scale only the slenderness
    ''' ratios, while Cex and Cey use Lx and Ly directly.
    ''' </summary>
    Public Fy, n, Omega1x, Omega1y, Omega2, Lb, Lx, Ly, Lz, Kx, Ky, Cf, Mfx, Mfy, Vf As Double
    Public Braced As Boolean

    ' results
    Public ClassCompression, ClassFlexure As Integer
    Public FlangeRatio, WebRatio, SlenderX, SlenderY As Double
    Public Fex, Fey, Fet, Fe, Lambda, LambdaY As Double
    Public Crx, Cry, Crt, Cr, Cr0, Tr As Double
    Public Mpx, Mpy, Mrx, Mry, Mux, MrxLTB As Double
    Public HasLTB As Boolean
    Public Aw, kv, Fs, Vr As Double
    Public Cex, Cey, U1x, U1y, Beta, Coef As Double
    ''' <summary>Rows 0-4 of the check: caption, three terms, their sum; Applies False where a row does not apply.</summary>
    Public Caption(4) As String, Term(4, 2) As Double, Total(4) As Double, Applies(4) As Boolean
    ''' <summary>
    ''' Calculate stops at the first error it adds, so results computed after that point keep the
    ''' values from the last full run or from the reset.
    ''' </summary>
    Public Errors As New List(Of String)
    Public Warnings As New List(Of String)
    Public Details As New StringBuilder

    Public ReadOnly Property YoungsModulus() As Double
        Get
            Return E
        End Get
    End Property

    Private Sub Note(ByVal text As String)
        Details.AppendLine(text)
    End Sub
    ''' <summary>
    ''' Euler returns PositiveInfinity when there is no length, and this prints it as "infinite"
    ''' instead of a symbol. Otherwise the default pattern gives three decimals, e.g. 0.12345 shows
    ''' as "0.123".
    ''' </summary>
    Private Shared Function F(ByVal v As Double, Optional ByVal fmt As String = "0.000") As String
        If Double.IsInfinity(v) Then Return "infinite"
        Return Format(v, fmt)
    End Function

    ''' <summary>Class 1, 2, 3 or 4 of an element ratio against the three limits of Table 2.</summary>
    Private Shared Function ClassOf(ByVal ratio As Double, ByVal limits() As Double) As Integer
        For i As Integer = 0 To 2
            If ratio <= limits(i) Then Return i + 1
        Next
        Return 4
    End Function

    ''' <summary>13.3.1: Cr = phi A Fy (1 + lambda^2n)^(-1/n), lambda = sqrt(Fy/Fe).</summary>
    Private Function CrOf(ByVal fe_ As Double) As Double
        ' An infinite Fe gives lambda 0, so Cr becomes phi A Fy. With Fe = Fy and n = 1.34, lambda
        ' is 1 and the factor is 2^(-0.746) ≈ 0.596.
        Dim lam As Double = Math.Sqrt(Fy / fe_)
        Return Phi * S.Area * Fy * (1 + lam ^ (2 * n)) ^ (-1 / n)
    End Function

    Private Shared Function Euler(ByVal slenderness As Double) As Double
        ' A slenderness of 0 means no length was given, so that buckling mode can never govern the
        ' minimum taken for Fe.
        If slenderness <= 0 Then Return Double.PositiveInfinity
        Return Math.PI ^ 2 * E / slenderness ^ 2
    End Function

    Public Sub Calculate()
        Errors.Clear() : Warnings.Clear() : Details.Length = 0
        For k As Integer = 0 To 4
            Caption(k) = "" : Applies(k) = False : Total(k) = 0
            Term(k, 0) = 0 : Term(k, 1) = 0 : Term(k, 2) = 0
        Next
        Dim sh As String = S.Shape
        ' The shape test runs before anything else, and Case Else below is reached only by "O".
        If sh <> "I" And sh <> "[" And sh <> "[]" And sh <> "O" Then Errors.Add("Shape " & sh & " is not covered by this check") : Exit Sub
        If Fy <= 0 Then Errors.Add("Fy must be greater than zero") : Exit Sub
        If S.Area <= 0 Then Errors.Add("The section has no area") : Exit Sub
        Dim A As Double = S.Area
        ' For example, Cf = -500 gives Tf 500 and Cc 0, while Cf = 500 gives Cc 500 and Tf 0. Only
        ' one of the two can be non-zero, and Tf > 0 later selects the tension rows.
        Dim Tf As Double = Math.Max(-Cf, 0)
        Dim Cc As Double = Math.Max(Cf, 0)
        ' Only magnitudes are checked, so the sign of a moment or shear never changes a result.
        Dim mx As Double = Math.Abs(Mfx), my As Double = Math.Abs(Mfy), v As Double = Math.Abs(Vf)
        Note("Calculation in N, mm, MPa.  E = 200000 MPa, G = 77000 MPa, phi = 0.90")
        Note("Fy = " & F(Fy, "0.0") & " MPa    A = " & F(A, "0") & " mm2")

        ' Class of section, Table 1 (axial compression) and Table 2 (flexure)
        Dim rf As Double = Math.Sqrt(Fy)
        ' The web limits of Table 2 shrink as axial load rises. For example, p = 0.5 scales the
        ' first limit by 1 - 0.195 = 0.805.
        Dim p As Double = Cc / (Phi * A * Fy)              'Cf / phi Cy
        Dim flangeF(), webF() As Double, flangeC, webC As Double
        webF = New Double() {1100 / rf * (1 - 0.39 * p), 1700 / rf * (1 - 0.61 * p), 1900 / rf * (1 - 0.65 * p)}
        webC = 670 / rf
        Select Case sh
            Case "I", "["
                FlangeRatio = If(sh = "I", S.Bflange / 2, S.Bflange) / S.Tflange
                WebRatio = (S.Depth - S.Tflange1 - S.Tflange2) / S.tweb
                flangeF = New Double() {145 / rf, 170 / rf, 200 / rf}
                flangeC = 200 / rf
            Case "[]"
                FlangeRatio = (S.Bflange - 4 * S.Tflange) / S.Tflange
                WebRatio = (S.Depth - 4 * S.tweb) / S.tweb
                flangeF = New Double() {420 / rf, 525 / rf, 670 / rf}
                flangeC = 670 / rf
            Case Else
                ' For "O", FlangeRatio holds D/t with limits in Fy rather than sqrt(Fy). WebRatio
                ' is set to 0, so the Table 1 web test at the compression class always passes.
                FlangeRatio = S.Depth / S.tweb
                WebRatio = 0
                flangeF = New Double() {13000 / Fy, 18000 / Fy, 66000 / Fy}
                flangeC = 23000 / Fy
        End Select
        SlenderX = If(Lx > 0, Kx * Lx / S.rxx, 0)
        SlenderY = If(Ly > 0, Ky * Ly / S.ryy, 0)
        ' The flexural class is the worse of flange and web. For "O", the web term is fixed at 1
        ' so only D/t counts.
        ClassFlexure = Math.Max(ClassOf(FlangeRatio, flangeF), If(sh = "O", 1, ClassOf(WebRatio, webF)))
        ' Table 1 only separates class 4 from the rest, so 3 here stands for "Class 1 to 3".
        ClassCompression = If(FlangeRatio <= flangeC And WebRatio <= webC, 3, 4)
        Note("")
        Note("Class of section (Tables 1 and 2)")
        If sh = "O" Then
            Note("  D/t = " & F(FlangeRatio, "0.00") & "   Table 1 limit 23000/Fy = " & F(flangeC, "0.00") & "   Table 2 limits 13000/Fy, 18000/Fy, 66000/Fy = " & F(flangeF(0), "0.00") & ", " & F(flangeF(1), "0.00") & ", " & F(flangeF(2), "0.00"))
        Else
            Note("  flange b/t = " & F(FlangeRatio, "0.00") & "   Table 1 limit " & F(flangeC, "0.00") & "   Table 2 limits " & F(flangeF(0), "0.00") & ", " & F(flangeF(1), "0.00") & ", " & F(flangeF(2), "0.00"))
            Note("  web h/w = " & F(WebRatio, "0.00") & "   Table 1 limit 670/sqrt(Fy) = " & F(webC, "0.00") & "   Table 2 limits (Cf/phiCy = " & F(p, "0.000") & ") " & F(webF(0), "0.00") & ", " & F(webF(1), "0.00") & ", " & F(webF(2), "0.00"))
        End If
        Note("  axial compression: " & If(ClassCompression = 4, "Class 4", "Class 1 to 3") & "    flexure: Class " & ClassFlexure)
        ' Class 4 in flexure always stops the check. Class 4 in compression stops it only when
        ' there is compressive force.
        If ClassFlexure = 4 Or (ClassCompression = 4 And Cc > 0) Then
            Errors.Add("Class 4 section (S16-09 Tables 1 and 2): its effective properties (13.3.5, 13.5(c)) are not calculated")
            Exit Sub
        End If

        ' 13.3 compression: flexural buckling about both axes, torsional / flexural-torsional buckling
        Fex = Euler(SlenderX) : Fey = Euler(SlenderY) : Fet = Double.PositiveInfinity
        Dim r0sq As Double = S.rxx ^ 2 + S.ryy ^ 2
        If Lz > 0 And (sh = "I" Or sh = "[") Then
            Dim x0 As Double = If(sh = "[", S.ShearCentreChannelMajor, 0)
            r0sq += x0 ^ 2
            Dim fez As Double = (Math.PI ^ 2 * E * S.Iwarping / Lz ^ 2 + G * S.Jtorsion) / (A * r0sq)
            If sh = "I" Then
                Fet = fez
            Else
                ' singly symmetric about x-x (13.3.2): Fexz with Omega = 1 - x0^2/r0^2
                Dim om As Double = 1 - x0 ^ 2 / r0sq
                ' This is the smaller root of the quadratic coupling flexural x-x and torsional
                ' buckling. It is always at or below both Fex and fez.
                Fet = (Fex + fez) / (2 * om) * (1 - Math.Sqrt(1 - 4 * Fex * fez * om / (Fex + fez) ^ 2))
            End If
        End If
        Fe = Math.Min(Math.Min(Fex, Fey), Fet)
        ' LambdaY is kept apart from Lambda because Beta in 13.8.2 uses the y-axis value only.
        Lambda = Math.Sqrt(Fy / Fe) : LambdaY = Math.Sqrt(Fy / Fey)
        Crx = CrOf(Fex) : Cry = CrOf(Fey) : Crt = CrOf(Fet) : Cr = CrOf(Fe)
        ' Cr0 is the squash load with no buckling and is used only in the braced cross-section
        ' row.
        Cr0 = Phi * A * Fy
        Tr = Phi * A * Fy
        Note("")
        Note("Compression 13.3   n = " & F(n, "0.00"))
        Note("  KxLx/rx = " & F(SlenderX, "0.0") & "   Fex = pi^2 E/(KL/r)^2 = " & F(Fex, "0.0") & " MPa   Crx = " & F(Crx / 1000.0, "0.0") & " kN")
        Note("  KyLy/ry = " & F(SlenderY, "0.0") & "   Fey = " & F(Fey, "0.0") & " MPa   Cry = " & F(Cry / 1000.0, "0.0") & " kN")
        If sh = "I" Or sh = "[" Then Note("  Lz = " & F(Lz, "0") & " mm   " & If(sh = "I", "Fez", "Fexz") & " = " & F(Fet, "0.0") & " MPa   Cr = " & F(Crt / 1000.0, "0.0") & " kN")
        Note("  Fe = " & F(Fe, "0.0") & " MPa   lambda = sqrt(Fy/Fe) = " & F(Lambda, "0.000") & "   Cr = phi A Fy (1 + lambda^2n)^(-1/n) = " & F(Cr / 1000.0, "0.0") & " kN")
        Note("Tension 13.2(a)(i)   Tr = phi A Fy = " & F(Tr / 1000.0, "0.0") & " kN (gross section yield)")
        ' Slenderness limits only add warnings, and the calculation goes on.
        If Cc > 0 And Math.Max(SlenderX, SlenderY) > 200 Then Warnings.Add("KL/r = " & F(Math.Max(SlenderX, SlenderY), "0") & " exceeds 200 for a compression member (10.4.2.1)")
        If Tf > 0 And Math.Max(SlenderX, SlenderY) > 300 Then Warnings.Add("L/r = " & F(Math.Max(SlenderX, SlenderY), "0") & " exceeds 300 for a tension member (10.4.2.2)")

        ' 13.5 laterally supported, 13.6 laterally unsupported
        If ClassFlexure <= 2 Then
            ' Class 1 or 2 uses Smajor and Sminor, and class 3 uses Zmajor and Zminor. Mpx
            ' therefore holds whichever moment the class allows, and 13.6 uses it as Mp or My.
            Mpx = S.Smajor * Fy : Mpy = S.Sminor * Fy
        Else
            Mpx = S.Zmajor * Fy : Mpy = S.Zminor * Fy
        End If
        Mrx = Phi * Mpx : Mry = Phi * Mpy
        Note("")
        Note("Bending 13.5   " & If(ClassFlexure <= 2, "Class 1, 2: Mr = phi Z Fy", "Class 3: Mr = phi S Fy"))
        Note("  Mrx = " & F(Mrx / 1000000.0, "0.00") & " kNm   Mry = " & F(Mry / 1000000.0, "0.00") & " kNm")
        HasLTB = (sh = "I" Or sh = "[") And Lb > 0
        MrxLTB = Mrx
        If HasLTB Then
            ' Any omega2 above 2.5 is capped at 2.5.
            Dim w2 As Double = Math.Min(Omega2, 2.5)
            Mux = w2 * Math.PI / Lb * Math.Sqrt(E * S.Iyy * G * S.Jtorsion + (Math.PI * E / Lb) ^ 2 * S.Iyy * S.Iwarping)
            ' For example, Mpx 100 kNm and Mux 200 kNm gives 1.15 × 0.9 × 100 × 0.86 = 89.0 kNm,
            ' which is under the 90 cap. Mux 50 kNm falls below 67 and gives 0.9 × 50 = 45 kNm.
            If Mux > 0.67 * Mpx Then
                MrxLTB = Math.Min(1.15 * Phi * Mpx * (1 - 0.28 * Mpx / Mux), Phi * Mpx)
            Else
                MrxLTB = Phi * Mux
            End If
            Note("Bending 13.6   L = " & F(Lb, "0") & " mm   omega2 = " & F(w2, "0.00"))
            Note("  Mu = omega2 pi/L sqrt(E Iy G J + (pi E/L)^2 Iy Cw) = " & F(Mux / 1000000.0, "0.00") & " kNm   " & If(ClassFlexure <= 2, "Mp", "My") & " = " & F(Mpx / 1000000.0, "0.00") & " kNm")
            Note("  " & If(Mux > 0.67 * Mpx, "Mu > 0.67Mp: Mr = 1.15 phi Mp (1 - 0.28 Mp/Mu) <= phi Mp", "Mu <= 0.67Mp: Mr = phi Mu") & " = " & F(MrxLTB / 1000000.0, "0.00") & " kNm")
        End If

        ' 13.4 shear
        Dim h, aStf As Double
        ' A stiffener spacing of 0 means an unstiffened web, which gives kv = 5.34 and no
        ' tension-field term.
        aStf = S.WebStiffenerCentres
        Select Case sh
            Case "I", "["
                h = S.Depth - S.Tflange1 - S.Tflange2
                ' A fabricated web uses the clear height between flanges, and a rolled one uses
                ' the full depth.
                Aw = If(S.Fabricated, h, S.Depth) * S.tweb
            Case "[]"
                h = S.Depth - S.Tflange1 - S.Tflange2
                ' Both box webs carry shear. Stiffeners are ignored by setting the spacing to 0.
                Aw = 2 * h * S.tweb : aStf = 0
            Case Else
                ' A round tube takes half its area as the shear area. It has no web buckling
                ' check, so Fs is always 0.66 Fy.
                h = 0 : Aw = A / 2
        End Select
        If sh = "O" Then
            kv = 0 : Fs = 0.66 * Fy
        Else
            Dim hw As Double = h / S.tweb
            ' For example, a/h = 2 gives 5.34 + 4/4 = 6.34, and a/h = 0.5 gives 4 + 5.34/0.25 =
            ' 25.36.
            If aStf > 0 Then kv = If(aStf / h < 1, 4 + 5.34 / (aStf / h) ^ 2, 5.34 + 4 / (aStf / h) ^ 2) Else kv = 5.34
            If hw <= 439 * Math.Sqrt(kv / Fy) Then
                Fs = 0.66 * Fy
            ElseIf hw <= 502 * Math.Sqrt(kv / Fy) Then
                Fs = 290 * Math.Sqrt(Fy * kv) / hw
            Else
                Dim fcr As Double = If(hw <= 621 * Math.Sqrt(kv / Fy), 290 * Math.Sqrt(Fy * kv) / hw, 180000 * kv / hw ^ 2)
                ' The tension-field addition applies only to stiffened webs past the 502 limit.
                Fs = fcr + If(aStf > 0, (0.5 * Fy - 0.866 * fcr) / Math.Sqrt(1 + (aStf / h) ^ 2), 0)
            End If
        End If
        Vr = Phi * Aw * Fs
        Note("")
        Note("Shear 13.4   Aw = " & F(Aw, "0") & " mm2   kv = " & F(kv, "0.00") & "   Fs = " & F(Fs, "0.0") & " MPa   Vr = phi Aw Fs = " & F(Vr / 1000.0, "0.0") & " kN")

        ' 13.8 axial compression and bending, 13.9 axial tension and bending
        Dim isI12 As Boolean = sh = "I" And ClassFlexure <= 2
        Coef = If(isI12, 0.85, 1.0)
        ' For example, LambdaY 0.5 gives 0.8, and any LambdaY from 0.625 up gives the cap of 0.85.
        Beta = If(isI12, Math.Min(0.6 + 0.4 * LambdaY, 0.85), 1.0)
        ' A zero length gives an infinite Ce, so U1 becomes equal to omega1.
        Cex = If(Lx > 0, Math.PI ^ 2 * E * S.Ixx / Lx ^ 2, Double.PositiveInfinity)
        Cey = If(Ly > 0, Math.PI ^ 2 * E * S.Iyy / Ly ^ 2, Double.PositiveInfinity)
        Note("")
        If Tf > 0 Then
            Dim zx As Double = If(ClassFlexure <= 2, S.Smajor, S.Zmajor)
            SetRow(0, "13.9(a)  Tf/Tr + Mfx/Mrx + Mfy/Mry", Tf / Tr, mx / Mrx, my / Mry)
            ' The third term is negative, so axial tension reduces the total of this row.
            SetRow(1, "13.9(b)  Mfx/Mrx + Mfy/Mry - Tf Z/(Mrx A)", mx / MrxLTB, my / Mry, -Tf * zx / (MrxLTB * A))
            SetRow(4, "13.2  Tf/Tr", Tf / Tr, 0, 0)
            Note("Tension and bending 13.9 (Mrx of 13.6 where it applies in (b))")
        Else
            ' This check exits before U1 is computed, so 1 - Cf/Ce is never zero or negative
            ' there.
            If Cc >= Cex Or Cc >= Cey Then
                Errors.Add("Cf is not less than the Euler load Ce (13.8.4): the member is unstable")
                Exit Sub
            End If
            ' For example, omega1 0.6 with Cf/Ce = 0.25 gives U1 = 0.6 / 0.75 = 0.8.
            U1x = Omega1x / (1 - Cc / Cex) : U1y = Omega1y / (1 - Cc / Cey)
            Note("Compression and bending " & If(isI12, "13.8.2 (Class 1 and 2 I-shaped)", "13.8.3"))
            Note("  Cex = " & F(Cex / 1000.0, "0.0") & " kN   Cey = " & F(Cey / 1000.0, "0.0") & " kN   U1 = omega1/(1 - Cf/Ce): U1x = " & F(U1x) & "   U1y = " & F(U1y))
            Note("  factor on the x-x term " & F(Coef, "0.00") & "   beta = " & If(isI12, "0.6 + 0.4 lambda_y <= 0.85 = ", "") & F(Beta))
            ' Row 0 exists only for braced members and raises U1 to at least 1. Row 1 below keeps
            ' U1 as computed, even below 1.
            If Braced Then SetRow(0, "(a) Cross-sectional strength", Cc / Cr0, Coef * Math.Max(U1x, 1) * mx / Mrx, Beta * Math.Max(U1y, 1) * my / Mry)
            SetRow(1, "(b) Overall member strength", Cc / Cr, Coef * U1x * mx / Mrx, Beta * U1y * my / Mry)
            ' Here only the x-x U1 has the floor of 1, and the moment resistance is the 13.6
            ' value.
            If HasLTB Then SetRow(2, "(c) Lateral-torsional buckling strength", Cc / Cr, Coef * Math.Max(U1x, 1) * mx / MrxLTB, Beta * U1y * my / Mry)
            If isI12 Then SetRow(3, "(d) Mfx/Mrx + Mfy/Mry", mx / MrxLTB, my / Mry, 0)
            SetRow(4, "13.3  Cf/Cr", Cc / Cr, 0, 0)
        End If
        ' Only rows that were set are written to Details, in row order 0 to 4.
        For k As Integer = 0 To 4
            If Applies(k) Then Note("  " & Caption(k) & ":  " & F(Term(k, 0)) & " + " & F(Term(k, 1)) & " + " & F(Term(k, 2)) & " = " & F(Total(k)))
        Next
        Note("Shear  Vf/Vr = " & F(v / Vr))
    End Sub

    Private Sub SetRow(ByVal k As Integer, ByVal text As String, ByVal t0 As Double, ByVal t1 As Double, ByVal t2 As Double)
        ' Total is the plain sum of the three terms, and this class does not compare it against
        ' any limit.
        Caption(k) = text : Applies(k) = True
        Term(k, 0) = t0 : Term(k, 1) = t1 : Term(k, 2) = t2
        Total(k) = t0 + t1 + t2
    End Sub
End Class
