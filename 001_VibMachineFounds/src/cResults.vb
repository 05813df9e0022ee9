''' <summary>
''' The rigid-block analysis of the foundation with its equipment: six degrees of freedom at the
''' combined centre of gravity (1 X, 2 Y, 3 Z, 4 rotation about X, 5 about Y, 6 about Z), the mass
''' matrix from cMassObjectSum, the stiffness of the soil or pile springs moved to the centre of
''' gravity, natural frequencies and mode shapes (K phi = w² M phi), and the steady-state response
''' to harmonic loads with modal damping. Indices start at 1.
''' </summary>
Friend Class cResults
    Public PileGroup As cPileGroup
    Public MassSum As cMassObjectSum
    Public Damping As Double
    Public Stiffness(6, 6) As Double
    Public MassDiag(6) As Double
    ''' <summary>Natural frequencies in cycles per second, lowest first.</summary>
    Public NaturalFrequency(6) As Double
    ''' <summary>Mode shapes (dof, mode), each scaled so its largest term is 1.</summary>
    Public ModeShape(6, 6) As Double
    ''' <summary>Distinct forcing frequencies (cycles per second) and the complex response at the centre of gravity to the loads at each.</summary>
    Public ForcingFrequency As New List(Of Double)
    Public ResponseRe As New List(Of Double())
    Public ResponseIm As New List(Of Double())
    Public SoilPressureStatic As Double
    Public SoilPressureDynamic As Double

    Private mPhi(6, 6) As Double   ' mass-normalised modes
    Private mOmega(6) As Double
    Private mTwoPi As Double

    Public Sub New(ByVal sum As cMassObjectSum)
        MassSum = sum
        MassDiag(1) = sum.Mass : MassDiag(2) = sum.Mass : MassDiag(3) = sum.Mass
        MassDiag(4) = sum.IxxMassCoG : MassDiag(5) = sum.IyyMassCoG : MassDiag(6) = sum.IzzMassCoG
    End Sub

    ''' <summary>Adds springs acting at the point (x, y, z): K += T' k T, T taking the centre of gravity's motion to the point.</summary>
    Public Sub AddSpring(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal kx As Double, ByVal ky As Double, ByVal kz As Double, ByVal krx As Double, ByVal kry As Double, ByVal krz As Double)
        Dim T(,) As Double = Transfer(x, y, z)
        Dim k() As Double = {0, kx, ky, kz, krx, kry, krz}
        For i As Integer = 1 To 6
            For j As Integer = 1 To 6
                For m As Integer = 1 To 6
                    Stiffness(i, j) += T(m, i) * k(m) * T(m, j)
                Next
            Next
        Next
    End Sub

    ''' <summary>Motion of the point (x, y, z) of the rigid block from the motion q of the centre of gravity: u = u + theta x r.</summary>
    Friend Function Transfer(ByVal x As Double, ByVal y As Double, ByVal z As Double) As Double(,)
        Dim rx As Double = x - MassSum.XCoordinate
        Dim ry As Double = y - MassSum.YCoordinate
        Dim rz As Double = z - MassSum.ZCoordinate
        Dim T(6, 6) As Double
        For i As Integer = 1 To 6
            T(i, i) = 1
        Next
        T(1, 5) = rz : T(1, 6) = -ry
        T(2, 4) = -rz : T(2, 6) = rx
        T(3, 4) = ry : T(3, 5) = -rx
        Return T
    End Function

    ''' <summary>Natural frequencies and modes; returns an error text, or "" when solved.</summary>
    Public Function Solve(ByVal twoPi As Double) As String
        mTwoPi = twoPi
        For i As Integer = 1 To 6
            If MassDiag(i) <= 0 Then Return "The mass and its moments of inertia must be greater than zero."
        Next
        Dim A(6, 6), V(6, 6) As Double
        For i As Integer = 1 To 6
            For j As Integer = 1 To 6
                A(i, j) = Stiffness(i, j) / Math.Sqrt(MassDiag(i) * MassDiag(j))
            Next
        Next
        Jacobi(A, V)
        Dim order As Integer() = {0, 1, 2, 3, 4, 5, 6}
        Array.Sort(order, 1, 6, Comparer(Of Integer).Create(Function(a1, b1) A(a1, a1).CompareTo(A(b1, b1))))
        For m As Integer = 1 To 6
            Dim lam As Double = A(order(m), order(m))
            If lam <= 0 Then Return "The springs do not restrain every movement of the block (a natural frequency is zero)."
            mOmega(m) = Math.Sqrt(lam)
            NaturalFrequency(m) = mOmega(m) / twoPi
            Dim big As Double = 0
            For i As Integer = 1 To 6
                mPhi(i, m) = V(i, order(m)) / Math.Sqrt(MassDiag(i))
                If Math.Abs(mPhi(i, m)) > Math.Abs(big) Then big = mPhi(i, m)
            Next
            For i As Integer = 1 To 6
                ModeShape(i, m) = mPhi(i, m) / big
            Next
        Next
        Return ""
    End Function

    ''' <summary>Cyclic Jacobi rotations: A becomes diagonal (the eigenvalues), V holds the eigenvectors in its columns.</summary>
    Private Shared Sub Jacobi(ByVal A(,) As Double, ByVal V(,) As Double)
        For i As Integer = 1 To 6
            For j As Integer = 1 To 6
                V(i, j) = If(i = j, 1, 0)
            Next
        Next
        For sweep As Integer = 1 To 100
            Dim off As Double = 0, total As Double = 0
            For i As Integer = 1 To 6
                For j As Integer = 1 To 6
                    total += A(i, j) ^ 2
                    If i <> j Then off += A(i, j) ^ 2
                Next
            Next
            If off <= 1.0E-24 * total Then Exit For
            For p As Integer = 1 To 5
                For q As Integer = p + 1 To 6
                    If A(p, q) = 0 Then Continue For
                    Dim theta As Double = (A(q, q) - A(p, p)) / (2 * A(p, q))
                    Dim t As Double = Math.Sign(theta) / (Math.Abs(theta) + Math.Sqrt(theta * theta + 1))
                    If theta = 0 Then t = 1
                    Dim c As Double = 1 / Math.Sqrt(t * t + 1), s As Double = t * c
                    For k As Integer = 1 To 6
                        Dim akp As Double = A(k, p), akq As Double = A(k, q)
                        A(k, p) = c * akp - s * akq : A(k, q) = s * akp + c * akq
                    Next
                    For k As Integer = 1 To 6
                        Dim apk As Double = A(p, k), aqk As Double = A(q, k)
                        A(p, k) = c * apk - s * aqk : A(q, k) = s * apk + c * aqk
                    Next
                    For k As Integer = 1 To 6
                        Dim vkp As Double = V(k, p), vkq As Double = V(k, q)
                        V(k, p) = c * vkp - s * vkq : V(k, q) = s * vkp + c * vkq
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Steady-state response to the six load components (forces and moments about the centre of
    ''' gravity) of amplitude amp, phase phaseDeg and frequency freq (cycles per second). Components
    ''' at the same frequency act together; each distinct frequency gives one response.
    ''' q = sum over modes of phi (phi' F) / (w² - W² + 2 i z w W).
    ''' </summary>
    Public Sub ForcedResponse(ByVal amp() As Double, ByVal phaseDeg() As Double, ByVal freq() As Double)
        ForcingFrequency.Clear() : ResponseRe.Clear() : ResponseIm.Clear()
        For c As Integer = 1 To 6
            If amp(c) <> 0 AndAlso Not ForcingFrequency.Contains(freq(c)) Then ForcingFrequency.Add(freq(c))
        Next
        For Each f As Double In ForcingFrequency
            Dim W As Double = mTwoPi * f
            Dim FRe(6), FIm(6), qRe(6), qIm(6) As Double
            For c As Integer = 1 To 6
                If amp(c) <> 0 AndAlso freq(c) = f Then
                    FRe(c) = amp(c) * Math.Cos(phaseDeg(c) * Math.PI / 180)
                    FIm(c) = amp(c) * Math.Sin(phaseDeg(c) * Math.PI / 180)
                End If
            Next
            For m As Integer = 1 To 6
                Dim pRe As Double = 0, pIm As Double = 0
                For i As Integer = 1 To 6
                    pRe += mPhi(i, m) * FRe(i) : pIm += mPhi(i, m) * FIm(i)
                Next
                ' 1 / (a + i b) = (a - i b) / (a² + b²)
                Dim a As Double = mOmega(m) ^ 2 - W ^ 2, b As Double = 2 * Damping * mOmega(m) * W
                Dim d As Double = a * a + b * b
                For i As Integer = 1 To 6
                    qRe(i) += mPhi(i, m) * (pRe * a + pIm * b) / d
                    qIm(i) += mPhi(i, m) * (pIm * a - pRe * b) / d
                Next
            Next
            ResponseRe.Add(qRe) : ResponseIm.Add(qIm)
        Next
    End Sub

    ''' <summary>Displacement amplitude in direction dir (1 X, 2 Y, 3 Z) of the point (x, y, z): the sum over the forcing frequencies.</summary>
    Public Function Amplitude(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal dir As Integer) As Double
        Dim T(,) As Double = Transfer(x, y, z)
        Dim total As Double = 0
        For g As Integer = 0 To ForcingFrequency.Count - 1
            Dim re As Double = 0, im As Double = 0
            For j As Integer = 1 To 6
                re += T(dir, j) * ResponseRe(g)(j) : im += T(dir, j) * ResponseIm(g)(j)
            Next
            total += Math.Sqrt(re * re + im * im)
        Next
        Return total
    End Function

    ''' <summary>Amplitude of the centre of gravity's movement dof (1 to 6): the sum over the forcing frequencies.</summary>
    Public Function AmplitudeCoG(ByVal dof As Integer) As Double
        Dim total As Double = 0
        For g As Integer = 0 To ForcingFrequency.Count - 1
            total += Math.Sqrt(ResponseRe(g)(dof) ^ 2 + ResponseIm(g)(dof) ^ 2)
        Next
        Return total
    End Function
End Class
