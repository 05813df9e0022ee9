Option Strict Off
Option Explicit On

''' <summary>
''' AISC 360-10 (2010) check of a doubly symmetric I section or a channel, LRFD or ASD: axial
''' (D2 tension, E3 compression), flexure about x (F2 yielding and lateral-torsional buckling, F3
''' flange local buckling) and y (F6), shear (G2) and combined forces (H1-1). Units N, mm.
''' With UsePhi False the nominal strengths are used (phi = omega = 1), as usual for blast.
''' </summary>
Friend Class cAisc2005RunBLAST
    Public IsLRFD As Boolean = True
    Public UsePhi As Boolean = True
    Public Fy As Double
    Public E As Double = 200000
    Public IsChannel As Boolean
    'Section: depth, flange breadth and thickness, web thickness, root radius, area, inertias,
    'plastic (Zx, Zy) and elastic (Sx, Sy) moduli as AISC names them, torsion and warping constants
    Public D, bf, tf, tw, r, A, Ix, Iy, Zx, Zy, Sx, Sy, J, Cw As Double
    'Required strengths: axial (compression +ve), moments, shear; lengths; moment factors
    Public Pu, Mux, Muy, Vu As Double
    Public Lcx, Lcy, Lb As Double
    Public Cmx As Double = 1
    Public Cmy As Double = 1
    Public Cb As Double = 1

    'Results: 0 axial, 1 flexure x, 2 shear, 3 combined; available strengths
    Public Clause(3) As String
    Public Ratio(3) As Double
    Public Pc, Mcx, Mcy, Vc As Double
    Public Details As String
    Public Errors As New List(Of String)
    Public Warnings As New List(Of String)

    Private Function Available(ByVal Rn As Double, ByVal phi As Double, ByVal omega As Double) As Double
        If Not UsePhi Then Return Rn
        Return IIf(IsLRFD, phi * Rn, Rn / omega)
    End Function

    Public Sub Run()
        Dim s As String = "AISC 360-10 " & IIf(IsLRFD, "LRFD", "ASD") & IIf(UsePhi, "", " (phi = omega = 1)") & vbCrLf
        Errors.Clear() : Warnings.Clear()
        If Fy <= 0 Or A <= 0 Or Ix <= 0 Then
            Errors.Add("Section or Fy not set")
            Exit Sub
        End If
        Dim rx As Double = Math.Sqrt(Ix / A), ry As Double = Math.Sqrt(Iy / A)
        Dim rootEFy As Double = Math.Sqrt(E / Fy)
        Dim h As Double = D - 2 * tf - 2 * r
        Dim lamF As Double = IIf(IsChannel, bf, bf / 2) / tf
        If lamF > 0.56 * rootEFy Then Warnings.Add("B4.1: slender flange in compression, Q not taken")
        If h / tw > 1.49 * rootEFy And Pu > 0 Then Warnings.Add("B4.1: slender web in compression, Q not taken")

        'axial
        If Pu >= 0 Then
            Dim KLr As Double = Math.Max(Lcx / rx, Lcy / ry)
            Dim Fcr As Double
            If KLr <= 0 Then
                Fcr = Fy
            Else
                Dim Fe As Double = Math.PI ^ 2 * E / KLr ^ 2
                Fcr = IIf(Fy / Fe <= 2.25, 0.658 ^ (Fy / Fe) * Fy, 0.877 * Fe)
            End If
            If KLr > 200 Then Warnings.Add("E2: KL/r = " & Format(KLr, "0") & " > 200")
            Pc = Available(Fcr * A, 0.9, 1.67)
            Clause(0) = "E3 compression"
            s = s & "E3: KL/r = " & Format(KLr, "0.0") & ", Fcr = " & Format(Fcr, "0.0") & " N/mm2, Pc = " & Format(Pc / 1000, "0.0") & " kN" & vbCrLf
        Else
            Pc = Available(Fy * A, 0.9, 1.67)
            Clause(0) = "D2 tension"
            s = s & "D2: Pc = Fy.Ag = " & Format(Pc / 1000, "0.0") & " kN" & vbCrLf
        End If
        Ratio(0) = Math.Abs(Pu) / Pc

        'flexure about x: F2 (yielding, LTB), F3 (flange local buckling)
        Dim Mp As Double = Fy * Zx
        Dim h0 As Double = D - tf
        Dim c As Double = IIf(IsChannel And Cw > 0, h0 / 2 * Math.Sqrt(Iy / Cw), 1)
        Dim rts As Double = Math.Sqrt(Math.Sqrt(Iy * Cw) / Sx)
        Dim Lp As Double = 1.76 * ry * rootEFy
        Dim jc As Double = J * c / (Sx * h0)
        Dim Lr As Double = 1.95 * rts * E / (0.7 * Fy) * Math.Sqrt(jc + Math.Sqrt(jc ^ 2 + 6.76 * (0.7 * Fy / E) ^ 2))
        Dim Mn As Double
        If Lb <= Lp Then
            Mn = Mp
        ElseIf Lb <= Lr Then
            Mn = Math.Min(Mp, Cb * (Mp - (Mp - 0.7 * Fy * Sx) * (Lb - Lp) / (Lr - Lp)))
        Else
            Dim Fcr As Double = Cb * Math.PI ^ 2 * E / (Lb / rts) ^ 2 * Math.Sqrt(1 + 0.078 * jc * (Lb / rts) ^ 2)
            Mn = Math.Min(Mp, Fcr * Sx)
        End If
        s = s & "F2: Mp = Fy.Zx = " & Format(Mp / 1000000.0#, "0.0") & " kNm, Lp = " & Format(Lp, "0") & " mm, Lr = " & Format(Lr, "0") & " mm, Lb = " & Format(Lb, "0") & " mm, Cb = " & Cb & ", Mn = " & Format(Mn / 1000000.0#, "0.0") & " kNm" & vbCrLf
        Dim lamP As Double = 0.38 * rootEFy, lamR As Double = 1.0 * rootEFy
        If lamF > lamP And Not IsChannel Then
            Dim Mflb As Double = IIf(lamF <= lamR, Mp - (Mp - 0.7 * Fy * Sx) * (lamF - lamP) / (lamR - lamP), 0.9 * E * Math.Min(0.76, Math.Max(0.35, 4 / Math.Sqrt(h / tw))) * Sx / lamF ^ 2)
            s = s & "F3: bf/2tf = " & Format(lamF, "0.00") & " > " & Format(lamP, "0.00") & ", Mn = " & Format(Mflb / 1000000.0#, "0.0") & " kNm" & vbCrLf
            Mn = Math.Min(Mn, Mflb)
        End If
        Mcx = Available(Mn, 0.9, 1.67)
        'flexure about y
        Mcy = Available(Math.Min(Fy * Zy, 1.6 * Fy * Sy), 0.9, 1.67)
        Clause(1) = "F2 flexure (x)"
        'second order amplification B1 = Cm / (1 - alpha Pr / Pe1)
        Dim alpha As Double = IIf(IsLRFD, 1, 1.6)
        Dim B1x As Double = 1, B1y As Double = 1
        If Pu > 0 And Lcx > 0 Then B1x = Math.Max(1, Cmx / (1 - alpha * Pu / (Math.PI ^ 2 * E * Ix / Lcx ^ 2)))
        If Pu > 0 And Lcy > 0 Then B1y = Math.Max(1, Cmy / (1 - alpha * Pu / (Math.PI ^ 2 * E * Iy / Lcy ^ 2)))
        Ratio(1) = B1x * Math.Abs(Mux) / Mcx
        s = s & "Mcx = " & Format(Mcx / 1000000.0#, "0.0") & " kNm, Mcy = " & Format(Mcy / 1000000.0#, "0.0") & " kNm, B1x = " & Format(B1x, "0.000") & ", B1y = " & Format(B1y, "0.000") & vbCrLf

        'shear G2 (web)
        Dim Aw As Double = D * tw
        Dim Cv As Double = 1, phiV As Double = 0.9, omV As Double = 1.67
        If h / tw <= 2.24 * rootEFy And Not IsChannel Then
            phiV = 1.0 : omV = 1.5
        ElseIf h / tw > 1.37 * Math.Sqrt(5) * rootEFy Then
            Cv = 1.51 * 5 * E / ((h / tw) ^ 2 * Fy)
        ElseIf h / tw > 1.1 * Math.Sqrt(5) * rootEFy Then
            Cv = 1.1 * Math.Sqrt(5) * rootEFy / (h / tw)
        End If
        Vc = Available(0.6 * Fy * Aw * Cv, phiV, omV)
        Clause(2) = "G2 shear"
        Ratio(2) = Math.Abs(Vu) / Vc
        s = s & "G2: h/tw = " & Format(h / tw, "0.0") & ", Cv = " & Format(Cv, "0.000") & ", Vc = " & Format(Vc / 1000, "0.0") & " kN" & vbCrLf

        'combined H1-1
        Dim pr As Double = Ratio(0)
        Dim mr As Double = B1x * Math.Abs(Mux) / Mcx + B1y * Math.Abs(Muy) / Mcy
        If pr >= 0.2 Then
            Ratio(3) = pr + 8 / 9 * mr
            Clause(3) = "H1-1a combined"
        Else
            Ratio(3) = pr / 2 + mr
            Clause(3) = "H1-1b combined"
        End If
        For i As Integer = 0 To 3
            s = s & Clause(i) & ": ratio = " & Format(Ratio(i), "0.000") & vbCrLf
        Next
        Details = s
    End Sub
End Class
