Option Strict Off
Option Explicit On

Namespace AISC_360_16_10

    ''' <summary>
    ''' Torsion of open I and channel sections to AISC Design Guide 9 (kip, inch, ksi): the twist
    ''' angle and its derivatives from G.J.θ'' - E.Cw.θ'''' = -m(z), solved exactly (A + Bz +
    ''' C.cosh(z/a) + D.sinh(z/a) + particular part) for ten support and load cases, then the pure
    ''' torsion, warping shear and warping normal stresses, added to the bending stresses at each
    ''' check point.
    ''' </summary>
    Public Class cTorsionDG9

        Public Const E As Double = 29000.0#
        Public Const G As Double = 11200.0#

        ''' <summary>The ten cases: supports at z = 0 and z = L and the load.</summary>
        Public Shared ReadOnly CaseText As String() = {"",
            "1. Twist fixed, free to warp at z = 0; free end, T at z = L (pure torsion)",
            "2. Twist fixed, free to warp at z = 0; end z = L held against warping, T at z = L",
            "3. Pinned ends (twist fixed, free to warp); T at z = aL",
            "4. Pinned ends; T as a uniform distributed torque",
            "5. Fixed ends (twist and warping fixed); T at z = aL",
            "6. Fixed ends; T as a uniform distributed torque",
            "7. As 1 but the support fixed against warping; T at the free end",
            "8. Cantilever, fixed support; T as a uniform distributed torque",
            "9. Fixed at z = 0, pinned at z = L; T as a uniform distributed torque",
            "10. Pinned ends; T as a linearly varying torque, zero at z = 0"}

        ' ---- inputs ----
        Public Section As cSectionProperties
        Public LoadCase As Integer = 3
        Public L As Double
        Public Torque As Double        'concentrated torque, or the total of a distributed one
        Public Alpha As Double = 0.5

        ' ---- results ----
        Public a As Double, Wno As Double, Sw As Double, SwWeb As Double, e0 As Double
        Public Errors As New List(Of String)

        Private mSeg As Integer
        Private mZp As Double
        Private mM0 As Double, mM1 As Double
        Private mX() As Double          'A, B, C, D of each segment

        Private ReadOnly Property GJ As Double
            Get
                Return G * Section.Jtorsion
            End Get
        End Property

        ''' <summary>Warping properties and the solution; False with Errors filled on bad data.</summary>
        Public Function Solve() As Boolean
            Dim s As cSectionProperties = Section
            Errors.Clear()
            If s.Shape <> "I" And s.Shape <> "[" Then Errors.Add("DG9 here covers I and channel sections only")
            If s.Jtorsion <= 0 Or s.Iwarping <= 0 Then Errors.Add("J and Cw must be greater than zero")
            If L <= 0 Then Errors.Add("Span must be greater than zero")
            If LoadCase < 1 Or LoadCase > 10 Then Errors.Add("Choose a load case")
            If Errors.Count > 0 Then Return False

            SectionTorsionProperties()

            ' loads: concentrated at mZp (two segments) or distributed m0 + m1.z
            mSeg = 1 : mM0 = 0 : mM1 = 0 : mZp = 0
            Select Case LoadCase
                Case 3, 5
                    If Alpha <= 0 Or Alpha >= 1 Then
                        Errors.Add("aL must lie inside the span")
                        Return False
                    End If
                    mSeg = 2 : mZp = Alpha * L
                Case 4, 6, 8, 9
                    mM0 = Torque / L
                Case 10
                    mM1 = 2 * Torque / L ^ 2
            End Select

            Dim n As Integer = 4 * mSeg
            Dim m(n - 1, n) As Double
            Dim r As Integer = 0
            Dim last As Integer = mSeg - 1
            Dim tEnd As Double = If(LoadCase = 1 Or LoadCase = 2 Or LoadCase = 7, Torque, 0)
            ' z = 0
            Select Case LoadCase
                Case 1, 2, 3, 4, 10
                    Eq(m, r, 0, 0, 0, 0) : Eq(m, r, 0, 0, 2, 0)
                Case Else
                    Eq(m, r, 0, 0, 0, 0) : Eq(m, r, 0, 0, 1, 0)
            End Select
            ' z = L
            Select Case LoadCase
                Case 1, 7, 8
                    Eq(m, r, last, L, 2, 0) : Eq(m, r, last, L, 4, tEnd)
                Case 2
                    Eq(m, r, last, L, 1, 0) : Eq(m, r, last, L, 4, tEnd)
                Case 3, 4, 9, 10
                    Eq(m, r, last, L, 0, 0) : Eq(m, r, last, L, 2, 0)
                Case 5, 6
                    Eq(m, r, last, L, 0, 0) : Eq(m, r, last, L, 1, 0)
            End Select
            ' continuity and the torque step at the load
            If mSeg = 2 Then
                For k As Integer = 0 To 2
                    Joint(m, r, k, 0)
                Next
                Joint(m, r, 4, Torque)
            End If
            mX = Gauss(m, n)
            Return True
        End Function

        ''' <summary>Wno, Sw (flange and web), e0 and a = sqrt(E.Cw/GJ) of the section (DG9 / thin-walled theory).</summary>
        Public Sub SectionTorsionProperties()
            Dim s As cSectionProperties = Section
            Dim h As Double = s.Depth - s.Tflange1
            If s.Shape = "I" Then
                e0 = 0
                Wno = h * s.Bflange1 / 4
                Sw = h * s.Bflange1 ^ 2 * s.Tflange1 / 16
                SwWeb = 0
            Else
                Dim b As Double = s.Bflange1 - s.tweb / 2
                e0 = 3 * b ^ 2 * s.Tflange1 / (6 * b * s.Tflange1 + h * s.tweb)
                Wno = h * Math.Max(b - e0, e0) / 2
                Sw = s.Tflange1 * h * (b - e0) ^ 2 / 4
                SwWeb = s.Tflange1 * h * Math.Abs((b - e0) ^ 2 - e0 ^ 2) / 4
            End If
            a = Math.Sqrt(E * s.Iwarping / GJ)
        End Sub

        ''' <summary>Coefficients of A, B, C, D and the particular part of θ (k = 0..3 derivative) or of the torque (k = 4).</summary>
        Private Sub Terms(ByVal z As Double, ByVal k As Integer, ByRef c() As Double, ByRef p As Double)
            Dim ch As Double = Math.Cosh(z / a), sh As Double = Math.Sinh(z / a)
            c = New Double(3) {}
            Select Case k
                Case 0
                    c(0) = 1 : c(1) = z : c(2) = ch : c(3) = sh
                    p = -(mM0 * z ^ 2 / 2 + mM1 * z ^ 3 / 6) / GJ
                Case 1
                    c(1) = 1 : c(2) = sh / a : c(3) = ch / a
                    p = -(mM0 * z + mM1 * z ^ 2 / 2) / GJ
                Case 2
                    c(2) = ch / a ^ 2 : c(3) = sh / a ^ 2
                    p = -(mM0 + mM1 * z) / GJ
                Case 3
                    c(2) = sh / a ^ 3 : c(3) = ch / a ^ 3
                    p = -mM1 / GJ
                Case 4
                    ' T = GJ.θ' - E.Cw.θ''': the hyperbolic terms cancel (a^2 = E.Cw/GJ)
                    c(1) = GJ
                    p = -(mM0 * z + mM1 * z ^ 2 / 2) + E * Section.Iwarping * mM1 / GJ
            End Select
        End Sub

        Private Sub Eq(ByVal m(,) As Double, ByRef r As Integer, ByVal seg As Integer, ByVal z As Double, ByVal k As Integer, ByVal value As Double)
            Dim c() As Double = Nothing, p As Double
            Terms(z, k, c, p)
            For j As Integer = 0 To 3
                m(r, 4 * seg + j) = c(j)
            Next
            m(r, m.GetUpperBound(1)) = value - p
            r += 1
        End Sub

        ''' <summary>Left segment minus right segment at the load point equals the step (the torque drops by T there).</summary>
        Private Sub Joint(ByVal m(,) As Double, ByRef r As Integer, ByVal k As Integer, ByVal stepValue As Double)
            Dim c() As Double = Nothing, p As Double
            Terms(mZp, k, c, p)
            For j As Integer = 0 To 3
                m(r, j) = c(j)
                m(r, 4 + j) = -c(j)
            Next
            m(r, m.GetUpperBound(1)) = stepValue
            r += 1
        End Sub

        Private Shared Function Gauss(ByVal m(,) As Double, ByVal n As Integer) As Double()
            For col As Integer = 0 To n - 1
                Dim piv As Integer = col
                For i As Integer = col + 1 To n - 1
                    If Math.Abs(m(i, col)) > Math.Abs(m(piv, col)) Then piv = i
                Next
                For j As Integer = 0 To n
                    Dim t As Double = m(col, j) : m(col, j) = m(piv, j) : m(piv, j) = t
                Next
                For i As Integer = 0 To n - 1
                    If i <> col And m(i, col) <> 0 Then
                        Dim f As Double = m(i, col) / m(col, col)
                        For j As Integer = col To n
                            m(i, j) -= f * m(col, j)
                        Next
                    End If
                Next
            Next
            Dim x(n - 1) As Double
            For i As Integer = 0 To n - 1
                x(i) = m(i, n) / m(i, i)
            Next
            Return x
        End Function

        ''' <summary>θ (k = 0) and its derivatives (k = 1, 2, 3) at z.</summary>
        Public Function Theta(ByVal z As Double, ByVal k As Integer) As Double
            Dim seg As Integer = If(mSeg = 2 And z > mZp, 1, 0)
            Dim c() As Double = Nothing, p As Double
            Terms(z, k, c, p)
            Return mX(4 * seg) * c(0) + mX(4 * seg + 1) * c(1) + mX(4 * seg + 2) * c(2) + mX(4 * seg + 3) * c(3) + p
        End Function

        ''' <summary>DG9 stresses at z: warping normal, pure torsion shear in flange and web, warping shear in flange and web.</summary>
        Public Sub Stresses(ByVal z As Double, ByRef sigmaW As Double, ByRef tauTf As Double, ByRef tauTw As Double, ByRef tauWf As Double, ByRef tauWw As Double)
            sigmaW = E * Wno * Math.Abs(Theta(z, 2))
            tauTf = G * Section.Tflange1 * Math.Abs(Theta(z, 1))
            tauTw = G * Section.tweb * Math.Abs(Theta(z, 1))
            tauWf = E * Sw * Math.Abs(Theta(z, 3)) / Section.Tflange1
            tauWw = E * SwWeb * Math.Abs(Theta(z, 3)) / Section.tweb
        End Sub

    End Class
End Namespace
