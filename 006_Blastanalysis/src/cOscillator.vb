Option Strict Off
Option Explicit On

''' <summary>
''' Single degree of freedom oscillator (Biggs): equivalent mass, elastic - perfectly plastic
''' resistance and viscous damping under a force history, integrated in time by the central
''' difference method. Units N, kg, m, s.
''' </summary>
Friend Class cOscillator
    'Equivalent masses KLM.M for the elastic, elasto-plastic and plastic ranges (kg)
    Public MassElastic As Double
    Public MassElastoPlastic As Double
    Public MassPlastic As Double
    'Equivalent elastic stiffness KE (N/m)
    Public Stiffness As Double
    'Resistance at the end of the elastic range, and the ultimate resistances +ve and -ve (N)
    Public ResistanceElastic As Double
    Public ResistanceMaxC As Double
    Public ResistanceMaxT As Double
    Public DampingRatio As Double
    Public TimeStep As Double
    Public EndTime As Double
    'Constant force acting throughout, e.g. gravity (N); the oscillator starts at rest under it
    Public StaticLoad As Double

    Private mT() As Double
    Private mF() As Double

    ''' <summary>Rows 1..n of the table: column 1 t (s), column 2 F (N).</summary>
    Public Sub SetLoadHistory(ByVal lth(,) As Double)
        Dim n As Integer = UBound(lth, 1)
        ReDim mT(n - 1), mF(n - 1)
        For i As Integer = 1 To n
            mT(i - 1) = lth(i, 1) : mF(i - 1) = lth(i, 2)
        Next
    End Sub

    Public ReadOnly Property LoadDuration() As Double
        Get
            Return mT(UBound(mT))
        End Get
    End Property

    ''' <summary>Natural period from the elastic mass and the stiffness.</summary>
    Public ReadOnly Property Period() As Double
        Get
            Return 2 * Math.PI * Math.Sqrt(MassElastic / Stiffness)
        End Get
    End Property

    ''' <summary>Linear between the points, rising from zero at t = 0 to the first point, zero after the last.</summary>
    Public Function Force(ByVal t As Double) As Double
        Dim n As Integer = UBound(mT)
        If t > mT(n) Then Return 0
        If t <= mT(0) Then
            If mT(0) <= 0 Then Return mF(0)
            Return mF(0) * t / mT(0)
        End If
        For i As Integer = 1 To n
            If t <= mT(i) Then Return mF(i - 1) + (mF(i) - mF(i - 1)) * (t - mT(i - 1)) / (mT(i) - mT(i - 1))
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Integrates from rest at the static position. When TimeStep or EndTime is 0 they are set
    ''' from the period (T/100, and the load duration plus 2T, at least 3T). Returns rows 0..n of
    ''' t, F(t), acceleration, velocity, displacement, plastic displacement, resistance (columns 1-7).
    ''' </summary>
    Public Function Run() As Double(,)
        Dim Tp As Double = Period
        If EndTime <= 0 Then EndTime = Math.Max(3 * Tp, LoadDuration + 2 * Tp)
        If TimeStep <= 0 Then
            'T/100, and a tenth of the shortest interval of the load table
            TimeStep = Tp / 100
            For i As Integer = 1 To UBound(mT)
                If mT(i) - mT(i - 1) > 0 Then TimeStep = Math.Min(TimeStep, (mT(i) - mT(i - 1)) / 10)
            Next
            If mT(0) > 0 Then TimeStep = Math.Min(TimeStep, mT(0) / 10)
            TimeStep = Math.Max(TimeStep, EndTime / 20000)
        End If
        Dim dt As Double = TimeStep
        Dim n As Integer = CInt(Math.Ceiling(EndTime / dt))
        Dim res(n, 7) As Double
        Dim K As Double = Stiffness
        Dim c As Double = 2 * DampingRatio * Math.Sqrt(K * MassElastic)
        Dim yp As Double = 0
        Dim y As Double = Math.Max(-ResistanceMaxT, Math.Min(ResistanceMaxC, StaticLoad)) / K
        Dim yPrev, yNext, R, F, M, v, a As Double
        'start from rest: y(-1) = y(0) - dt v + dt^2 a / 2
        F = Force(0) + StaticLoad
        R = Resist(y, yp)
        M = Mass(R)
        a = (F - R) / M
        yPrev = y + dt * dt * a / 2
        For i As Integer = 0 To n
            Dim t As Double = i * dt
            F = Force(t) + StaticLoad
            R = Resist(y, yp)
            M = Mass(R)
            yNext = (F - R + 2 * M / dt ^ 2 * y - (M / dt ^ 2 - c / (2 * dt)) * yPrev) / (M / dt ^ 2 + c / (2 * dt))
            v = (yNext - yPrev) / (2 * dt)
            a = (F - R - c * v) / M
            res(i, 1) = t : res(i, 2) = Force(t) : res(i, 3) = a : res(i, 4) = v
            res(i, 5) = y : res(i, 6) = yp : res(i, 7) = R
            yPrev = y : y = yNext
        Next
        Return res
    End Function

    'Elastic - perfectly plastic resistance; yp moves when a limit is passed
    Private Function Resist(ByVal y As Double, ByRef yp As Double) As Double
        Dim R As Double = Stiffness * (y - yp)
        If R > ResistanceMaxC Then
            R = ResistanceMaxC : yp = y - R / Stiffness
        ElseIf R < -ResistanceMaxT Then
            R = -ResistanceMaxT : yp = y - R / Stiffness
        End If
        Return R
    End Function

    Private Function Mass(ByVal R As Double) As Double
        If R >= ResistanceMaxC Or R <= -ResistanceMaxT Then Return MassPlastic
        If Math.Abs(R) > ResistanceElastic Then Return MassElastoPlastic
        Return MassElastic
    End Function
End Class
