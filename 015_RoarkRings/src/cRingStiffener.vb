Option Strict Off
Option Explicit On

''' <summary>
''' A ring stiffener's cross-section: an outer flange, a web and an inner flange, each a
''' rectangle, stacked radially in from OuterRadius (mm). StiffenerShape "1" is the web alone
''' (a slab), "13a" has no outer flange, "13b" no inner flange, "15" both. Calculate gives the
''' area, the centroidal I, the radius to the centroid, the section moduli and the curved-beam
''' factors k_i and k_o (the Winkler stress at the inner and outer face over Mc/I).
''' </summary>
Public Class cRingStiffener
    Public OuterRadius As Double
    Public OuterFlangeWidth As Double
    Public OuterFlangeThickness As Double
    Public WebHeight As Double
    Public WebThickness As Double
    Public InnerFlangeWidth As Double
    Public InnerFlangeThickness As Double
    Public StiffenerShape As String = "15"

    Public AreaXSA As Double
    Public Icentroidal As Double
    Public RadiusToCentroid As Double
    Public InnerRadius As Double
    ''' <summary>Distances from the centroid to the outer and inner faces (mm).</summary>
    Public c_out As Double
    Public c_in As Double
    Public Z_out As Double
    Public Z_in As Double
    ''' <summary>R/c: radius to the centroid over the distance from the centroid to the inner face.</summary>
    Public R_over_c As Double
    Public k_in As Double
    Public k_out As Double
    Public NeutralAxisRadius As Double
    Public CalculationDetails As String = ""
    Private mB(), mR1(), mR2() As Double

    ''' <summary>
    ''' Shear stress factor Q/(I.b) (1/mm2) at radius r (mm): Q is the first moment about the
    ''' centroid of the section outside r, b the width at r; the shear stress is V.Q/(I.b).
    ''' </summary>
    Public Function ShearFactor(ByVal r As Double) As Double
        Dim Q, width As Double
        If mB Is Nothing Or Icentroidal <= 0 Then Return 0
        For i As Integer = 0 To 2
            If mB(i) > 0 And mR2(i) > mR1(i) Then
                Dim lo As Double = Math.Max(mR1(i), r)
                If mR2(i) > lo Then Q += mB(i) * (mR2(i) - lo) * ((mR2(i) + lo) / 2 - RadiusToCentroid)
                If r >= mR1(i) And r <= mR2(i) Then width = Math.Max(width, mB(i))
            End If
        Next i
        If width <= 0 Then Return 0
        Return Q / (Icentroidal * width)
    End Function

    ''' <summary>False when the dimensions give no section (no area, or the section reaches past the centre).</summary>
    Public Function Calculate() As Boolean
        Dim b(2), r1(2), r2(2) As Double
        Dim i As Integer
        Dim sumA, sumAr, sumI, sumLn As Double

        ' The flanges that the shape has; the others count as absent whatever was typed.
        Dim wo As Double = OuterFlangeWidth, tout As Double = OuterFlangeThickness
        Dim wi As Double = InnerFlangeWidth, tin As Double = InnerFlangeThickness
        If StiffenerShape = "1" Or StiffenerShape = "13a" Then wo = 0 : tout = 0
        If StiffenerShape = "1" Or StiffenerShape = "13b" Then wi = 0 : tin = 0

        ' Rectangles from the outside in: outer flange, web, inner flange (r1 inner, r2 outer radius)
        b(0) = wo : r2(0) = OuterRadius : r1(0) = r2(0) - tout
        b(1) = WebThickness : r2(1) = r1(0) : r1(1) = r2(1) - WebHeight
        b(2) = wi : r2(2) = r1(1) : r1(2) = r2(2) - tin
        InnerRadius = r1(2)
        mB = b : mR1 = r1 : mR2 = r2

        AreaXSA = 0 : Icentroidal = 0 : RadiusToCentroid = 0
        For i = 0 To 2
            If b(i) > 0 And r2(i) > r1(i) Then
                sumA += b(i) * (r2(i) - r1(i))
                sumAr += b(i) * (r2(i) - r1(i)) * (r1(i) + r2(i)) / 2
            End If
        Next i
        If sumA <= 0 Or InnerRadius <= 0 Then
            CalculationDetails = "No section: enter the dimensions and the outer radius."
            Return False
        End If
        AreaXSA = sumA
        RadiusToCentroid = sumAr / sumA
        For i = 0 To 2
            If b(i) > 0 And r2(i) > r1(i) Then
                Dim h As Double = r2(i) - r1(i)
                Dim d As Double = (r1(i) + r2(i)) / 2 - RadiusToCentroid
                sumI += b(i) * h ^ 3 / 12 + b(i) * h * d ^ 2
                sumLn += b(i) * Math.Log(r2(i) / r1(i))
            End If
        Next i
        Icentroidal = sumI
        c_out = OuterRadius - RadiusToCentroid
        c_in = RadiusToCentroid - InnerRadius
        Z_out = Icentroidal / c_out
        Z_in = Icentroidal / c_in
        R_over_c = RadiusToCentroid / c_in

        ' Winkler curved beam: neutral axis at rn = A / sum(b ln(r2/r1)), e = R - rn;
        ' stress at radius r is M (rn - r) / (A e r), against M c / I for a straight beam.
        NeutralAxisRadius = AreaXSA / sumLn
        Dim e As Double = RadiusToCentroid - NeutralAxisRadius
        If e > 0 Then
            k_in = ((NeutralAxisRadius - InnerRadius) / (AreaXSA * e * InnerRadius)) / (c_in / Icentroidal)
            k_out = ((OuterRadius - NeutralAxisRadius) / (AreaXSA * e * OuterRadius)) / (c_out / Icentroidal)
        Else
            k_in = 1 : k_out = 1
        End If

        Dim s As New System.Text.StringBuilder
        s.AppendLine("Ring stiffener section, shape " & StiffenerShape)
        s.AppendLine("Outer radius            R_out (mm) = " & Format(OuterRadius, "0.0"))
        s.AppendLine("Outer flange  width x thickness (mm) = " & Format(wo, "0.0") & " x " & Format(tout, "0.0"))
        s.AppendLine("Web           height x thickness (mm) = " & Format(WebHeight, "0.0") & " x " & Format(WebThickness, "0.0"))
        s.AppendLine("Inner flange  width x thickness (mm) = " & Format(wi, "0.0") & " x " & Format(tin, "0.0"))
        s.AppendLine("Inner radius            R_in  (mm) = " & Format(InnerRadius, "0.0"))
        s.AppendLine()
        s.AppendLine("Area                    A   (mm2) = " & Format(AreaXSA, "0.0"))
        s.AppendLine("Radius to centroid      R    (mm) = " & Format(RadiusToCentroid, "0.00"))
        s.AppendLine("Centroidal I            I   (mm4) = " & Format(Icentroidal, "0.000E+00"))
        s.AppendLine("Centroid to outer face  c_o  (mm) = " & Format(c_out, "0.00"))
        s.AppendLine("Centroid to inner face  c_i  (mm) = " & Format(c_in, "0.00"))
        s.AppendLine("Section modulus outer   Z_o (mm3) = " & Format(Z_out, "0.000E+00"))
        s.AppendLine("Section modulus inner   Z_i (mm3) = " & Format(Z_in, "0.000E+00"))
        s.AppendLine("R/c                               = " & Format(R_over_c, "0.000"))
        s.AppendLine()
        s.AppendLine("Curved beam (Winkler): rn = A / sum(b.ln(r2/r1)) = " & Format(NeutralAxisRadius, "0.00") & " mm,  e = R - rn = " & Format(e, "0.0000") & " mm")
        s.AppendLine("  k_i = [(rn - R_in)/(A.e.R_in)] / (c_i/I) = " & Format(k_in, "0.000"))
        s.AppendLine("  k_o = [(R_out - rn)/(A.e.R_out)] / (c_o/I) = " & Format(k_out, "0.000"))
        CalculationDetails = s.ToString
        Return True
    End Function
End Class
