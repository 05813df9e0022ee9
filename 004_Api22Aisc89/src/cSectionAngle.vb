''' <summary>
''' A single angle, legs D (long, vertical) and B (horizontal), thickness t, square corners. Principal
''' axes w-w (major, Iuu) at theta (rad) to the leg B and z-z (minor, Ivv). Points: 1 = tip of leg D,
''' 2 = tip of leg B, 3 = heel. Zuu/Zvv are the elastic moduli at those points (units as given).
''' </summary>
Public Class cSectionAngle

    Public ID As String = ""
    Public Depth, Breadth, thickness As Double
    Public Area, xbar, ybar, Ixx, Iyy, Ixy, theta, Iuu, Ivv, ruu, rvv As Double
    Public Zuu1, Zuu2, Zuu3, Zvv1, Zvv2, Zvv3 As Double
    ''' <summary>Distances of points 1..3 from the w-w axis (v) and from the z-z axis (u).</summary>
    Public v(3), u(3) As Double

    Public Sub SetDimensions(ByVal D As Double, ByVal B As Double, ByVal t As Double)
        Depth = D : Breadth = B : thickness = t
        ID = "L " & D & " x " & B & " x " & t
        Dim a1 As Double = D * t, a2 As Double = (B - t) * t
        Area = a1 + a2
        xbar = (a1 * t / 2 + a2 * (B + t) / 2) / Area
        ybar = (a1 * D / 2 + a2 * t / 2) / Area
        Ixx = t * D ^ 3 / 12 + a1 * (D / 2 - ybar) ^ 2 + (B - t) * t ^ 3 / 12 + a2 * (t / 2 - ybar) ^ 2
        Iyy = D * t ^ 3 / 12 + a1 * (t / 2 - xbar) ^ 2 + t * (B - t) ^ 3 / 12 + a2 * ((B + t) / 2 - xbar) ^ 2
        Ixy = a1 * (t / 2 - xbar) * (D / 2 - ybar) + a2 * ((B + t) / 2 - xbar) * (t / 2 - ybar)
        theta = 0.5 * Math.Atan2(-2 * Ixy, Ixx - Iyy)
        Dim R As Double = Math.Sqrt(((Ixx - Iyy) / 2) ^ 2 + Ixy ^ 2)
        Iuu = (Ixx + Iyy) / 2 + R
        Ivv = (Ixx + Iyy) / 2 - R
        ruu = Math.Sqrt(Iuu / Area)
        rvv = Math.Sqrt(Ivv / Area)
        Dim px() As Double = {0, 0, B, 0}, py() As Double = {0, D, 0, 0}
        For i As Integer = 1 To 3
            u(i) = (px(i) - xbar) * Math.Cos(theta) + (py(i) - ybar) * Math.Sin(theta)
            v(i) = -(px(i) - xbar) * Math.Sin(theta) + (py(i) - ybar) * Math.Cos(theta)
        Next
        Zuu1 = Iuu / Math.Abs(v(1)) : Zuu2 = Iuu / Math.Abs(v(2)) : Zuu3 = Iuu / Math.Abs(v(3))
        Zvv1 = Ivv / Math.Abs(u(1)) : Zvv2 = Ivv / Math.Abs(u(2)) : Zvv3 = Ivv / Math.Abs(u(3))
    End Sub

    ''' <summary>
    ''' beta_w of the single-angle specification: (1/Iw) integral of z (w^2 + z^2) dA - 2 z0, over the leg
    ''' centre lines (z0: the heel, the shear centre). 0 for equal legs.
    ''' </summary>
    Public Function BetaW() As Double
        Dim n As Integer = 400, s As Double = 0
        Dim t As Double = thickness
        For leg As Integer = 0 To 1
            Dim L As Double = If(leg = 0, Depth - t / 2, Breadth - t / 2)
            For k As Integer = 0 To n - 1
                Dim c As Double = (k + 0.5) / n * L
                Dim x As Double = If(leg = 0, t / 2, t / 2 + c), y As Double = If(leg = 0, t / 2 + c, t / 2)
                Dim w As Double = (x - xbar) * Math.Cos(theta) + (y - ybar) * Math.Sin(theta)
                Dim z As Double = -(x - xbar) * Math.Sin(theta) + (y - ybar) * Math.Cos(theta)
                s += z * (w ^ 2 + z ^ 2) * t * L / n
            Next
        Next
        Dim z0 As Double = -(t / 2 - xbar) * Math.Sin(theta) + (t / 2 - ybar) * Math.Cos(theta)
        Return s / Iuu - 2 * z0
    End Function

End Class
