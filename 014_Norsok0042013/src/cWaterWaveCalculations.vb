''' <summary>
''' Computes regular-wave kinematics at one point, using either linear (Airy) theory or fifth-order
''' Stokes theory. The caller sets wave height, period, still-water depth and the point's horizontal
''' and vertical position through the write-only properties, then calls CalculateWaveData. It reads
''' the outputs from the read-only properties, which return the fields last written by the
''' calculation. If no theory has been chosen, the calculation first runs GetWaveTheory, which
''' validates the inputs and picks a theory from the dimensionless steepness and depth. The Stokes
''' path solves for its expansion parameter and kd iteratively, builds coefficient tables from sinh
''' and cosh of kd, and sums five harmonics. Breaking or non-convergence is reported through the
''' error flag and message, and questionable validity through the warning flag and message.
''' </summary>
Friend Class cWaterWaveCalculations

    ' class properties
    Private mHaveInputDataError As Boolean
    Private mInputDataError As String
    ''' <summary>
    ''' A warning does not stop the calculation: GetWaveTheory still selects a theory after setting
    ''' it.
    ''' </summary>
    Private mHaveInputDataWarning As Boolean
    Private mInputDataWarning As String

    'input properties
    Private mWavePeriod As Double
    Private mWaveHeight As Double
    Private mStillWaterDepth As Double
    ''' <summary>
    ''' The horizontal position is turned into a phase by multiplying it by the wave number, so zero
    ''' lies under the crest, where the elevation cosine is 1.
    ''' </summary>
    Private mUpos As Double = 0
    ''' <summary>
    ''' The vertical position is measured upward from the seabed: it is compared with elevation plus
    ''' depth, and the hydrostatic term uses depth minus this value.
    ''' </summary>
    Private mVpos As Double = 0

    ' calculated properties
    Private mWaveTheory As String
    Private mWaveLength As Double
    Private mUvel As Double
    Private mVvel As Double
    Private mUaccn As Double
    Private mVaccn As Double
    Private mPressure As Double
    Private mSurfaceSlope As Double
    Private mCelerity As Double
    ''' <summary>
    ''' When this is true, the velocity, acceleration and pressure fields are not written on that
    ''' call.
    ''' </summary>
    Private mPointIsAboveSurface As Boolean
    ''' <summary>
    ''' This is written only by the Stokes path and holds the first-order amplitude parameter solved
    ''' in CalcLambda_kd.
    ''' </summary>
    Private mStokesLambda As Double

    Private mDensitySeaWater As Double = 1025
    ''' <summary>
    ''' The value is zero until it is set or until GetWaveTheory runs, and zero sends
    ''' CalculateWaveData through theory selection.
    ''' </summary>
    Private mWaveTheoryToUse As Short
    'Wave Theory Constants.
    Private Const conAIRY As Short = 1
    Private Const conSTOKES As Short = 2

    'Calculation variables
    Private mGravity As Double = 9.81
    Private Const mPi As Double = 3.14159
    Public WriteOnly Property Gravity() As Double
        Set(ByVal Value As Double)
            mGravity = Value
        End Set
    End Property
    Public WriteOnly Property DensitySeaWater() As Double
        Set(ByVal value As Double)
            mDensitySeaWater = value
        End Set
    End Property
    Public WriteOnly Property WavePeriod() As Double
        Set(ByVal Value As Double)
            mWavePeriod = Value
        End Set
    End Property
    Public WriteOnly Property WaveHeight() As Double
        Set(ByVal Value As Double)
            mWaveHeight = Value
        End Set
    End Property
    Public WriteOnly Property StillWaterDepth() As Double
        Set(ByVal Value As Double)
            mStillWaterDepth = Value
        End Set
    End Property
    Public WriteOnly Property Uposition() As Double
        Set(ByVal Value As Double)
            mUpos = Value
        End Set
    End Property
    Public WriteOnly Property Vposition() As Double
        Set(ByVal Value As Double)
            mVpos = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this forces a theory and skips the validation in GetWaveTheory. A value other than 1
    ''' or 2 leaves the theory name unchanged and makes CalculateWaveData select a theory itself.
    ''' </summary>
    Public WriteOnly Property WaveTheoryToUse() As Short
        Set(ByVal Value As Short)
            mWaveTheoryToUse = Value
            Select Case mWaveTheoryToUse
                Case conAIRY
                    mWaveTheory = "Airy"
                Case conSTOKES
                    mWaveTheory = "Stokes 5th"
            End Select
        End Set
    End Property
    Public ReadOnly Property HaveInputDataError() As Boolean
        Get
            Return mHaveInputDataError
        End Get
    End Property
    Public ReadOnly Property InputDataErrorMessage() As String
        Get
            Return mInputDataError
        End Get
    End Property
    Public ReadOnly Property HaveInputDataWarning() As Boolean
        Get
            Return mHaveInputDataWarning
        End Get
    End Property
    Public ReadOnly Property InputDataWarningMessage() As String
        Get
            Return mInputDataWarning
        End Get
    End Property
    Public ReadOnly Property WaveTheory() As String
        Get
            Return mWaveTheory
        End Get
    End Property
    Public ReadOnly Property WaveLength() As Double
        Get
            Return mWaveLength
        End Get
    End Property
    Public ReadOnly Property Uvelocity() As Double
        Get
            Return mUvel
        End Get
    End Property
    Public ReadOnly Property Vvelocity() As Double
        Get
            Return mVvel
        End Get
    End Property
    Public ReadOnly Property Uacceleration() As Double
        Get
            Return mUaccn
        End Get
    End Property
    Public ReadOnly Property Vacceleration() As Double
        Get
            Return mVaccn
        End Get
    End Property
    Public ReadOnly Property Pressure() As Double
        Get
            Return mPressure
        End Get
    End Property
    Public ReadOnly Property SurfaceSlope() As Double
        Get
            Return mSurfaceSlope
        End Get
    End Property
    Public ReadOnly Property Celerity() As Double
        Get
            Return mCelerity
        End Get
    End Property
    Public ReadOnly Property PointIsAboveSurface() As Boolean
        Get
            Return mPointIsAboveSurface
        End Get
    End Property
    Public ReadOnly Property StokesLambda() As Double
        Get
            Return mStokesLambda
        End Get
    End Property
    ''' <summary>
    ''' Validates the inputs and chooses a theory from H/gT² and d/gT². Example: H=10, T=12, d=50
    ''' and g=9.81 give gT²=1412.64, H/gT²=0.00708 and d/gT²=0.0354. H/d is 0.2, so no error or
    ''' warning is raised. Because d/gT² is at most 0.04 and 0.00708 exceeds 0.033×0.0354=0.00117,
    ''' Stokes 5th is chosen.
    ''' </summary>
    Public Sub GetWaveTheory()

        Dim aa_g_tt As Double
        Dim dd_g_tt As Double

        ' Only the flag is reset here, so the message text from an earlier failure remains until a
        ' new error overwrites it.
        mHaveInputDataError = False
        ' Each of the three inputs must be strictly positive. Zero or a negative value marks the
        ' input invalid before any division by period or depth happens.
        If mWaveHeight > 0 And mWavePeriod > 0 And mStillWaterDepth > 0 Then
        Else
            mHaveInputDataError = True
            mInputDataError = "Incomplete wave input, Height, period, SWdepth"
            mWaveTheory = "Invalid"
            Exit Sub
        End If

        ' Both ratios are dimensionless, so the selection limits below do not depend on the unit
        ' system as long as gravity matches the other inputs.
        aa_g_tt = mWaveHeight / (mGravity * mWavePeriod * mWavePeriod)
        dd_g_tt = mStillWaterDepth / (mGravity * mWavePeriod * mWavePeriod)

        'Check for breaking waves
        If aa_g_tt > 0.025 Then
            ' Only the first limit exceeded in this chain is reported, in the order deep-water
            ' steepness, then H/d, then depth ratio.
            mHaveInputDataError = True
            mInputDataError = "H/gT2 > 0.025, deep water breaking limit"
        ElseIf mWaveHeight / mStillWaterDepth > 0.78 Then
            mHaveInputDataError = True
            mInputDataError = "H/d > 0.78, breaking limit"
        ElseIf dd_g_tt > 1 Then
            mHaveInputDataError = True
            mInputDataError = "d/gT2 > 1, no solution"
        End If

        If mHaveInputDataError Then
            mWaveTheory = "Invalid"
            Exit Sub
        End If

        ' The warning flag is reset only after the error checks pass, so an early exit leaves it
        ' as it was.
        mHaveInputDataWarning = False

        ' Check for outside bounds for Stokes validity
        If aa_g_tt > 0.023 Then
            mHaveInputDataWarning = True
            mInputDataWarning = "** Wave is above H/gT2  Stokes 5th bounds."
        ElseIf mWaveHeight / mStillWaterDepth > 0.275 Then
            mHaveInputDataWarning = True
            mInputDataWarning = "** Wave is outside H/D Stokes 5th bounds."
        End If

        If dd_g_tt <= 0.04 Then
            If aa_g_tt <= 0.033 * dd_g_tt Then
                mWaveTheory = "Airy"
                mWaveTheoryToUse = conAIRY
            Else
                mWaveTheory = "Stokes 5th"
                mWaveTheoryToUse = conSTOKES
            End If
        ElseIf dd_g_tt > 0.04 Then
            ' A point exactly on the boundary counts as Airy in both depth ranges.
            If aa_g_tt <= 0.0013 + 0.0117 * (dd_g_tt - 0.04) Then
                mWaveTheory = "Airy"
                mWaveTheoryToUse = conAIRY
            Else
                mWaveTheory = "Stokes 5th"
                mWaveTheoryToUse = conSTOKES
            End If
        End If

    End Sub
    ''' <summary>
    ''' Dispatches on the chosen theory. With no theory set, it runs selection and calls itself once
    ''' more. That second call always lands on Airy or Stokes, because GetWaveTheory either sets one
    ''' of them or marks the inputs invalid, which exits here.
    ''' </summary>
    Public Sub CalculateWaveData()

        Select Case mWaveTheoryToUse
            Case conAIRY
                Call Airy()
            Case conSTOKES
                Call Stokes5th()
            Case Else
                ' An invalid result leaves every output field holding its previous value.
                GetWaveTheory()
                If UCase(mWaveTheory) = "INVALID" Then
                    Exit Sub
                End If
                CalculateWaveData()
        End Select
    End Sub
    ''' <summary>
    ''' Computes the linear-theory results at phase k·x. Time is fixed at zero, so the crest is at
    ''' x=0. The surface elevation is (H/2)cos(kx) and the slope is its x-derivative.
    ''' </summary>
    Private Sub Airy()
        'theta = wt
        Dim wt As Double
        Dim h_2 As Double

        mWaveLength = AiryWaveLength()
        mCelerity = mWaveLength / mWavePeriod
        Dim k As Double = 2 * mPi / mWaveLength
        ' kx is in radians, for example x=L/4 gives a phase of π/2, where the elevation is zero
        ' and the slope is at its steepest.
        wt = k * mUpos
        'get  h/2
        h_2 = mWaveHeight / 2 * Math.Cos(wt)
        'get surface slope
        mSurfaceSlope = -k * mWaveHeight / 2 * Math.Sin(wt)

        ' A point exactly on the local free surface counts as above it and gets no kinematics.
        If mVpos < (h_2 + mStillWaterDepth) Then
            mPointIsAboveSurface = False
            calcAiryData(wt, k, mVpos, mStillWaterDepth, mWaveHeight, mWaveLength, mWavePeriod, mUvel, mVvel, mUaccn, mVaccn, mPressure)
        Else
            mPointIsAboveSurface = True
        End If

    End Sub
    ''' <summary>
    ''' Linear-theory velocities, accelerations and pressure at height v_pos above the seabed. Every
    ''' argument is ByRef, so the calls in Airy write the results straight into the class fields.
    ''' </summary>
    Private Sub calcAiryData(ByRef theta As Double, ByRef k As Double, ByRef v_pos As Double, ByRef D As Double, ByRef h As Double, _
                           ByRef length As Double, ByRef t As Double, ByRef u As Double, ByRef v As Double, ByRef u_dot As Double, ByRef v_dot As Double, ByRef Pressure As Double)
        Dim h_2 As Double
        Dim Density As Double
        Density = mDensitySeaWater
        Dim g As Double
        g = mGravity
        Dim kv As Double
        Dim kd As Double
        kv = (2 * mPi * v_pos) / length
        kd = (2 * mPi * D) / length
        ' The velocity amplitude is ωH/2 = πH/T, scaled by the depth attenuation
        ' cosh(ks)/sinh(kd).
        u = ((mPi * h) / t) * CosH(k * v_pos) / SinH(k * D) * Math.Cos(theta)
        v = ((mPi * h) / t) * SinH(k * v_pos) / SinH(k * D) * Math.Sin(theta)
        ' The acceleration amplitude is written as gπH/L with cosh/cosh. This equals ω times the
        ' velocity amplitude through the dispersion relation ω² = gk·tanh(kd), so it stays
        ' consistent only because the wavelength came from AiryWaveLength. kv and kd equal k·v_pos
        ' and k·D, because k = 2π/L.
        u_dot = g * mPi * h / length * CosH(kv) / CosH(kd) * Math.Sin(theta)
        v_dot = -g * mPi * h / length * SinH(kv) / CosH(kd) * Math.Cos(theta)
        h_2 = (h / 2) * Math.Cos(theta)
        ' Pressure is the dynamic term ρgη·cosh(ks)/cosh(kd) plus the hydrostatic ρg(D−s). At the
        ' seabed, where s=0, it is ρgD + ρgη/cosh(kd).
        Pressure = ((Density * g * h_2) * CosH(kv)) / CosH(kd) - (Density * g * (v_pos - D))

    End Sub
    ''' <summary>
    ''' Solves the linear dispersion relation L = (gT²/2π)·tanh(2πd/L) by damped fixed-point
    ''' iteration, starting from the deep-water length.
    ''' </summary>
    Private Function AiryWaveLength() As Double

        Dim Linitial As Double
        Dim NewL As Double
        Dim ratio As Double
        Dim i As Short

        Linitial = (mGravity * mWavePeriod ^ 2) / (2 * mPi)
        ratio = 0.0001
        i = 0
        Do
            NewL = (mGravity * mWavePeriod ^ 2) / (2 * mPi)
            NewL = NewL * TanH((2 * mPi * mStillWaterDepth) / Linitial)
            ' The iteration stops when the new length is within 0.01% of the trial length.
            ' Example: T=12, d=50 gives a start of 224.8, a first new length of about 198.9 and a
            ' next trial of about 211.9.
            If NewL > (1 - ratio) * Linitial And NewL <= (1 + ratio) * Linitial Then
                Linitial = NewL : Exit Do
            Else
                ' The trial moves to the average of the old and new lengths, which damps the
                ' oscillation a plain fixed-point step would show.
                Linitial = (Linitial + NewL) / 2
            End If
        Loop
        Linitial = NewL
        AiryWaveLength = Linitial

    End Function
    ''' <summary>
    ''' Fifth-order Stokes calculation. It first solves the expansion parameter and kd, then derives
    ''' the wavelength, wave number and celerity. The A coefficients feed the velocity potential
    ''' terms and the B coefficients feed the surface elevation terms, which are evaluated at theta
    ''' = beta·x.
    ''' </summary>
    Private Sub Stokes5th()

        Dim a11 As Double
        Dim a13 As Double
        Dim a15 As Double
        Dim a22 As Double
        Dim a24 As Double
        Dim a33 As Double
        Dim a35 As Double
        Dim a44 As Double
        Dim a55 As Double

        Dim b22 As Double
        Dim b24 As Double
        Dim b33 As Double
        Dim b35 As Double
        Dim b44 As Double
        Dim b55 As Double

        Dim c1 As Double
        Dim c2 As Double
        Dim c3 As Double
        Dim c4 As Double

        Dim lambda As Double
        Dim k_d As Double
        Dim beta As Double
        Dim k As Double

        Dim phi(5) As Double
        Dim eta(5) As Double
        Dim theta As Double
        Dim y As Double

        CalcLambda_kd(mWaveHeight, mWavePeriod, mStillWaterDepth, lambda, k_d)
        ' A non-positive kd is the failure signal from CalcLambda_kd. That routine has already set
        ' the error flag, and every output keeps its previous value.
        If k_d <= 0 Then
            Exit Sub
        End If

        ' kd is wave number times depth, so L = 2πd/kd.
        mWaveLength = (1 / k_d) * 2 * mPi * mStillWaterDepth
        mStokesLambda = lambda

        ' beta is the wave number, and it converts the dimensionless eta terms to lengths and
        ' positions to phases.
        beta = k_d / mStillWaterDepth
        Call CalcCcoeffs(k_d, c1, c2, c3, c4)

        Call calc_celerity(lambda, beta, mStillWaterDepth, c1, c2, mCelerity)
        ' This uses the same formula as calc_k, computed inline.
        k = ((lambda ^ 2) * c3 + (lambda ^ 4) * c4) / beta

        Call CalcAcoeffs(k_d, a11, a13, a15, a22, a24, a33, a35, a44, a55)
        Call calc_phi(lambda, beta, Celerity, a11, a13, a15, a22, a24, a33, a35, a44, a55, phi)

        Call CalcBcoeffs(k_d, b22, b24, b33, b35, b44, b55)
        Call calc_eta(lambda, beta, b22, b24, b33, b35, b44, b55, eta)

        ' The arrays phi and eta are declared with bounds 0 to 5. Only indices 1 to 5 are filled
        ' and read.
        theta = beta * mUpos
        Call calc_y(eta, beta, theta, y, mSurfaceSlope)
        If mVpos < (y + mStillWaterDepth) Then
            mPointIsAboveSurface = False
            calcStokesData(phi, theta, beta, mVpos, mStillWaterDepth, mCelerity, k, mUvel, mVvel, mUaccn, mVaccn, mPressure)
        Else
            mPointIsAboveSurface = True
        End If

    End Sub
    ''' <summary>
    ''' Solves two coupled unknowns with nested loops. The inner Newton loop finds lambda from the
    ''' height condition λ + B33λ³ + (B35+B55)λ⁵ = kH/2 at the current kd. The outer loop then
    ''' updates kd from the dispersion relation (2π)²d/(gT²) = kd·tanh(kd)·(1 + C1λ² + C2λ⁴).
    ''' </summary>
    Private Sub CalcLambda_kd(ByRef h As Double, ByRef t As Double, ByRef D As Double, Optional ByRef lambda As Double = Nothing, Optional ByRef k_d As Double = Nothing)
        Dim B22, B24, B33, B35, B44, B55 As Double
        Dim C1, C2, C3, C4 As Double
        Dim i, j As Short
        Dim ratio As Double
        Dim a As Double
        Dim kd2 As Double
        Dim X_Lamb0, X_Lamb1, F_Lamb, Kd, Y_guess, X_LambdaN As Double

        ratio = 0.0001

        '  Calc initial kd from deep water wavelength
        Y_guess = (2 * mPi) * (2 * mPi) * D / (mGravity * t ^ 2)
        ' The starting kd is the deep-water value ω²d/g. Example: T=12, d=50 gives
        ' 39.478×50/1412.64 = 1.397. Values below 1 are raised to 1.
        kd2 = Y_guess
        If (kd2 < 1) Then
            kd2 = 1
        End If

        i = 0
        Do
            k_d = kd2
            i = i + 1

            Call CalcBcoeffs(kd2, B22, B24, B33, B35, B44, B55)
            Call CalcCcoeffs(kd2, C1, C2, C3, C4)
            ' The right-hand side kH/2 is written as 0.5·(H/D)·kd. It also serves as the Newton
            ' start value, because lambda equals it to first order.
            X_Lamb0 = 0.5 * h / D * kd2

            j = 0
            X_Lamb1 = X_Lamb0
            Do
                j = j + 1
                ' F is the residual of the height condition and a is its derivative with respect
                ' to lambda, so the next line is a standard Newton step.
                F_Lamb = X_Lamb1 + B33 * X_Lamb1 ^ 3 + (B35 + B55) * X_Lamb1 ^ 5 - X_Lamb0
                a = 1 + 3 * B33 * (X_Lamb1 ^ 2) + 5 * (B35 + B55) * (X_Lamb1 ^ 4)
                X_LambdaN = X_Lamb1 - F_Lamb / a
                ' Convergence is a relative 0.01% test. It compares the step's result with its
                ' input, so a lambda of exactly zero can never satisfy it.
                If X_LambdaN < (1 + ratio) * X_Lamb1 And X_LambdaN > (1 - ratio) * X_Lamb1 Then
                    Exit Do
                End If
                X_Lamb1 = X_LambdaN
                If j > 30 Then
                    ' This calculation is abandoned and reported as an input data error. It
                    ' happens after more than 30 Newton steps for lambda.
                    MsgBox("CalcLambda_kd, after 20 j<= 30")
                    mHaveInputDataError = True
                    mInputDataError = "CalcLambda_kd, lambda did not converge"
                    k_d = 0
                    Exit Sub
                End If
            Loop
            X_Lamb1 = X_LambdaN

            ' Rearranges the dispersion relation to give kd from the current tanh and lambda
            ' terms.
            Kd = Y_guess / (TanH(kd2) * (1 + C1 * X_Lamb1 ^ 2 + C2 * (X_Lamb1 ^ 4)))
            If (Kd < (1 + ratio) * kd2 And Kd > (1 - ratio) * kd2) Then
                Exit Do
            End If
            ' If no convergence is reached, the outer update averages the old and new kd, in the
            ' same damped way as AiryWaveLength.
            kd2 = (kd2 + Kd) / 2
            ' The outer kd loop behaves the same way: after more than 30 passes the message is
            ' shown and the calculation ends with an input data error.
            If i > 30 Then
                MsgBox("CalcLambda_kd, after 30, i<= 30")
                mHaveInputDataError = True
                mInputDataError = "CalcLambda_kd, kd did not converge"
                k_d = 0
                Exit Sub
            End If
        Loop
        lambda = X_Lamb1
        k_d = kd2

    End Sub
    ''' <summary>
    ''' Fifth-order celerity c = sqrt(g·tanh(βd)/β · (1 + C1λ² + C2λ⁴)). This is the linear deep-
    ''' and shallow-water form with a second- and fourth-order correction.
    ''' </summary>
    Private Sub calc_celerity(ByRef lambda As Double, ByRef beta As Double, ByRef D As Double, ByRef C1 As Double, ByRef C2 As Double, ByRef Celerity As Double)
        Dim g As Double
        Dim b As Double
        g = mGravity
        b = g * TanH(beta * D)
        b = b / beta
        b = b * (1 + (lambda ^ 2) * C1 + (lambda ^ 4) * C2)
        b = Math.Sqrt(b)
        Celerity = b
    End Sub
    ''' <summary>
    ''' Fills the nine potential coefficients from powers of sinh and cosh of kd. The denominators
    ''' contain sinh powers, (6ch²−1) and (8ch⁴−11ch²+3) = (8ch²−3)(ch²−1). Since cosh is at least
    ''' 1, these vanish only at kd=0, which Stokes5th excludes by exiting on non-positive kd.
    ''' </summary>
    Private Sub CalcAcoeffs(ByRef k_d As Double, ByRef A11 As Double, ByRef A13 As Double, ByRef A15 As Double, ByRef A22 As Double, ByRef A24 As Double, ByRef A33 As Double, ByRef A35 As Double, ByRef A44 As Double, ByRef A55 As Double)
        Dim sh, ch As Double
        Dim sh2, sh4, sh5, sh7, sh10, sh11, sh13 As Double
        Dim ch2, ch4, ch6, ch8, ch10, ch12 As Double
        Dim x As Double
        Dim y As Double

        ' The powers are built by repeated multiplication, so one sinh and one cosh evaluation
        ' serve every coefficient.
        sh = SinH(k_d)
        ch = CosH(k_d)

        sh2 = sh * sh
        sh4 = sh2 * sh2
        sh5 = sh4 * sh
        sh7 = sh5 * sh2
        sh10 = sh5 * sh5
        sh11 = sh10 * sh
        sh13 = sh11 * sh2

        ch2 = ch * ch
        ch4 = ch2 * ch2
        ch6 = ch4 * ch2
        ch8 = ch6 * ch2
        ch10 = ch8 * ch2
        ch12 = ch10 * ch2

        ' A11
        x = 1
        y = sh
        A11 = x / y

        'A13
        x = -(ch2) * (5 * ch2 + 1)
        y = 8 * sh5
        A13 = x / y

        'A15
        x = -(1184 * ch10 - 1440 * ch8 - 1992 * ch6 + 2641 * ch4 - 249 * ch2 + 18)
        y = 1536 * sh11

        A15 = x / y

        'A22
        x = 3
        y = 8 * sh4
        A22 = x / y

        'A24
        x = 192 * ch8 - 424 * ch6 - 312 * ch4 + 480 * ch2 - 17
        y = 768 * sh10
        A24 = x / y

        'A33
        x = 13 - 4 * ch2
        y = 64 * sh7

        A33 = x / y

        'A35
        x = 512 * ch12 + 4224 * ch10 - 6800 * ch8 - 12808 * ch6 + 16704 * ch4 - 3154 * ch2 + 107
        y = 4096 * sh13 * (6 * ch2 - 1)
        A35 = x / y

        'A44
        x = 80 * ch6 - 816 * ch4 + 1338 * ch2 - 197
        y = 1536 * sh10 * (6 * ch2 - 1)
        A44 = x / y
        'A55
        x = -(2880 * ch10 - 72480 * ch8 + 324000 * ch6 - 432000 * ch4 + 163470 * ch2 - 16245)

        ' At kd near zero this denominator tends to zero and A55 grows without bound, so
        ' shallow-water inputs make the fifth harmonic dominate.
        y = 61440 * sh11 * (6 * ch2 - 1) * (8 * ch4 - 11 * ch2 + 3)
        A55 = x / y

    End Sub
    ''' <summary>
    ''' Fills the six surface-elevation coefficients. CalcLambda_kd also uses B33, B35 and B55 in
    ''' its height condition, so any change here moves the lambda solution as well.
    ''' </summary>
    Private Sub CalcBcoeffs(ByRef k_d As Double, ByRef B22 As Double, ByRef B24 As Double, ByRef B33 As Double, ByRef B35 As Double, ByRef B44 As Double, ByRef B55 As Double)
        Dim sh3, sh6, sh9, sh10, sh12 As Double
        Dim ch2, ch4, ch6, ch8, ch10, ch12, ch14, ch16 As Double
        Dim x As Double
        Dim y As Double
        Dim ch, sh As Double

        sh = SinH(k_d)
        ch = CosH(k_d)

        sh3 = sh ^ 3
        sh6 = sh ^ 6
        sh9 = sh ^ 9
        sh10 = sh ^ 10
        sh12 = sh ^ 12

        ch2 = ch * ch

        ch4 = ch ^ 4
        ch6 = ch ^ 6
        ch8 = ch ^ 8
        ch10 = ch ^ 10
        ch12 = ch ^ 12
        ch14 = ch ^ 14
        ch16 = ch ^ 16
        'B22
        x = (2 * ch2 + 1) * ch
        y = 4 * sh3
        B22 = x / y

        'B24
        x = ch * (272 * ch8 - 504 * ch6 - 192 * ch4 + 322 * ch2 + 21)
        y = 384 * sh9
        B24 = x / y

        'B33
        x = 3 * (8 * ch6 + 1)
        y = 64 * sh6
        B33 = x / y

        'B35
        x = 88128 * ch14 - 208224 * ch12 + 70848 * ch10 + 54000 * ch8 - 21816 * ch6 + 6264 * ch4 - 54 * ch2 - 81
        y = 12288 * sh12 * (6 * ch2 - 1)
        B35 = x / y

        'B44
        x = ch * (768 * ch10 - 448 * ch8 - 48 * ch6 + 48 * ch4 + 106 * ch2 - 21)
        y = 384 * sh9 * (6 * ch2 - 1)
        B44 = x / y

        'B55
        x = 192000 * ch16 - 262720 * ch14 + 83680 * ch12 + 20160 * ch10 - 7280 * ch8 + 7160 * ch6 - 1800 * ch4 - 1050 * ch2 + 225
        y = 12288 * sh10 * (6 * ch2 - 1) * (8 * ch4 - 11 * ch2 + 3)
        B55 = x / y

    End Sub
    ''' <summary>
    ''' Fills the four coefficients used by the dispersion relation (C1, C2), by the celerity, and
    ''' by the k term in Stokes5th (C3, C4).
    ''' </summary>
    Private Sub CalcCcoeffs(ByRef k_d As Double, ByRef C1 As Double, ByRef C2 As Double, ByRef C3 As Double, ByRef C4 As Double)
        Dim sh3, sh4, sh6, sh9, sh10 As Double
        Dim ch2, ch4, ch6, ch8, ch10, ch12, ch14, ch16 As Double
        Dim x As Double
        Dim y As Double
        Dim ch, sh As Double

        sh = SinH(k_d)
        ch = CosH(k_d)

        sh3 = sh * sh * sh
        sh4 = sh3 * sh
        sh6 = sh3 * sh3
        sh9 = sh6 * sh3
        sh10 = sh9 * sh

        ch2 = ch * ch

        ch4 = ch2 * ch2
        ch6 = ch4 * ch2
        ch8 = ch4 * ch4
        ch10 = ch8 * ch2
        ch12 = ch8 * ch4
        ch14 = ch10 * ch4
        ch16 = ch14 * ch2

        'C1
        x = 8 * ch4 - 8 * ch2 + 9
        y = 8 * sh4
        C1 = x / y

        'C2
        x = 3840 * ch12 - 4096 * ch10 - 2592 * ch8 - 1008 * ch6 + 5944 * ch4 - 1830 * ch2 + 147
        y = 512 * sh10 * (6 * ch2 - 1)
        C2 = x / y
        'C3
        x = -1
        y = 4 * sh * ch

        C3 = x / y
        'C4
        x = 12 * ch8 + 36 * ch6 - 162 * ch4 + 141 * ch2 - 27
        y = 192 * ch * sh9

        C4 = x / y
    End Sub
    ''' <summary>
    ''' Five-harmonic kinematics at phase theta and height s above the seabed. Velocities are c
    ''' times the sum over n of n phi_n cosh(n beta s) times cos or sin(n theta). Ju and Jv are
    ''' the matching sums with sin and cos swapped and n^2 weights, and they give the spatial gradients.
    ''' </summary>
    Private Sub calcStokesData(ByRef phi() As Double, ByRef theta As Double, ByRef beta As Double, ByRef s As Double, ByRef D As Double, ByRef Celerity As Double, ByRef k As Double, ByRef u As Double, ByRef v As Double, ByRef u_dot As Double, ByRef v_dot As Double, ByRef Pressure As Double)
        'Calc velocity and accn components, plus pressure

        Dim g, Density, Ce As Double
        ' The per-harmonic terms are kept separate so each sum can be checked term by term.
        Dim u1, u2, u3, u4, u5, v1, v2, v3, v4, v5 As Double
        Dim u1v, u2v, u3v, u4v, u5v, v1p, v2p, v3p, v4p, v5p As Double
        Dim Ju, Jv As Double
        Dim dudx, dudy, dvdx, dvdy, conv_u, conv_v As Double
        Dim phi1, phi2, phi3, phi4, phi5 As Double
        Dim zz, Pressure_dyn As Double
        Dim u_dot1, u_dot2, u_dot3, u_dot4, u_dot5 As Double
        Dim v_dot1, v_dot2, v_dot3, v_dot4, v_dot5 As Double

        phi1 = phi(1)
        phi2 = phi(2)
        phi3 = phi(3)
        phi4 = phi(4)
        phi5 = phi(5)

        g = mGravity
        Density = mDensitySeaWater
        Ce = Celerity

        'Velocities
        u1 = 1 * phi1 * CosH(1 * beta * s) * Math.Cos(1 * theta)
        u2 = 2 * phi2 * CosH(2 * beta * s) * Math.Cos(2 * theta)
        u3 = 3 * phi3 * CosH(3 * beta * s) * Math.Cos(3 * theta)
        u4 = 4 * phi4 * CosH(4 * beta * s) * Math.Cos(4 * theta)
        u5 = 5 * phi5 * CosH(5 * beta * s) * Math.Cos(5 * theta)
        u = (u1 + u2 + u3 + u4 + u5) * Ce

        v1 = 1 * phi1 * SinH(1 * beta * s) * Math.Sin(1 * theta)
        v2 = 2 * phi2 * SinH(2 * beta * s) * Math.Sin(2 * theta)
        v3 = 3 * phi3 * SinH(3 * beta * s) * Math.Sin(3 * theta)
        v4 = 4 * phi4 * SinH(4 * beta * s) * Math.Sin(4 * theta)
        v5 = 5 * phi5 * SinH(5 * beta * s) * Math.Sin(5 * theta)
        v = (v1 + v2 + v3 + v4 + v5) * Ce

        u1v = 1 * phi1 * CosH(1 * beta * s) * Math.Sin(1 * theta)
        u2v = 2 * phi2 * CosH(2 * beta * s) * Math.Sin(2 * theta)
        u3v = 3 * phi3 * CosH(3 * beta * s) * Math.Sin(3 * theta)
        u4v = 4 * phi4 * CosH(4 * beta * s) * Math.Sin(4 * theta)
        u5v = 5 * phi5 * CosH(5 * beta * s) * Math.Sin(5 * theta)
        Ju = u1v + 2 * u2v + 3 * u3v + 4 * u4v + 5 * u5v

        v1p = 1 * phi1 * SinH(1 * beta * s) * Math.Cos(1 * theta)
        v2p = 2 * phi2 * SinH(2 * beta * s) * Math.Cos(2 * theta)
        v3p = 3 * phi3 * SinH(3 * beta * s) * Math.Cos(3 * theta)
        v4p = 4 * phi4 * SinH(4 * beta * s) * Math.Cos(4 * theta)
        v5p = 5 * phi5 * SinH(5 * beta * s) * Math.Cos(5 * theta)
        Jv = v1p + 2 * v2p + 3 * v3p + 4 * v4p + 5 * v5p

        ' With x-derivatives taken as beta·d/dθ, these four gradients give the convective
        ' accelerations u·∂u/∂x + v·∂u/∂y and u·∂v/∂x + v·∂v/∂y.
        dudx = -Ce * beta * Ju
        dudy = Ce * beta * Jv
        dvdx = Ce * beta * Jv
        dvdy = Ce * beta * Ju
        conv_u = u * dudx + v * dudy
        conv_v = u * dvdx + v * dvdy

        'Accelerations
        u_dot1 = 1 * phi1 * CosH(1 * beta * s) * Math.Sin(1 * theta)
        u_dot2 = 4 * phi2 * CosH(2 * beta * s) * Math.Sin(2 * theta)
        u_dot3 = 9 * phi3 * CosH(3 * beta * s) * Math.Sin(3 * theta)
        u_dot4 = 16 * phi4 * CosH(4 * beta * s) * Math.Sin(4 * theta)
        u_dot5 = 25 * phi5 * CosH(5 * beta * s) * Math.Sin(5 * theta)
        ' The total acceleration is the n²-weighted local term plus the convective term built
        ' above.
        u_dot = (u_dot1 + u_dot2 + u_dot3 + u_dot4 + u_dot5) * Ce * Ce * beta + conv_u

        v_dot1 = 1 * phi1 * SinH(1 * beta * s) * Math.Cos(1 * theta)
        v_dot2 = 4 * phi2 * SinH(2 * beta * s) * Math.Cos(2 * theta)
        v_dot3 = 9 * phi3 * SinH(3 * beta * s) * Math.Cos(3 * theta)
        v_dot4 = 16 * phi4 * SinH(4 * beta * s) * Math.Cos(4 * theta)
        v_dot5 = 25 * phi5 * SinH(5 * beta * s) * Math.Cos(5 * theta)
        v_dot = -Ce * Ce * beta * (v_dot1 + v_dot2 + v_dot3 + v_dot4 + v_dot5) + conv_v

        'Pressure {sum dynamic and hydrostatic}
        Pressure_dyn = -u * Ce
        ' After expanding the three steps, the pressure is ρg(D−s) + ρcu − ρ(u²+v²)/2. This is
        ' Bernoulli's equation in the frame moving with the wave. In VB, 1 / 2 is floating
        ' division and gives 0.5.
        zz = Ce * Ce
        Pressure_dyn = Pressure_dyn / zz + 1 / 2 * (u * u / zz + v * v / zz)
        Pressure_dyn = 1 - s / D - zz / g / D * Pressure_dyn
        Pressure = Density * g * D * Pressure_dyn

    End Sub
    Private Sub calc_k(ByRef lambda As Double, ByRef beta As Double, ByRef D As Double, ByRef C3 As Double, ByRef C4 As Double, ByRef k As Double)

        k = ((lambda ^ 2) * C3 + (lambda ^ 4) * C4) / beta

    End Sub
    ''' <summary>
    ''' Each harmonic collects the lambda powers of matching parity: order 1 takes λ, λ³ and λ⁵,
    ''' order 2 takes λ² and λ⁴, and orders 4 and 5 take a single term.
    ''' </summary>
    Private Sub calc_phi(ByRef lambda As Double, ByRef beta As Double, ByRef Celerity As Double, ByRef A11 As Double, ByRef A13 As Double, ByRef A15 As Double, ByRef A22 As Double, _
                         ByRef A24 As Double, ByRef A33 As Double, ByRef A35 As Double, ByRef A44 As Double, ByRef A55 As Double, ByRef phi() As Double)

        Dim lambda2, lambda3, lambda4, lambda5 As Double

        lambda2 = lambda * lambda
        lambda3 = lambda2 * lambda
        lambda4 = lambda3 * lambda
        lambda5 = lambda4 * lambda
        phi(1) = (lambda * A11 + lambda3 * A13 + lambda5 * A15)
        phi(2) = (lambda2 * A22 + lambda4 * A24)
        phi(3) = (lambda3 * A33 + lambda5 * A35)
        phi(4) = (lambda4 * A44)
        phi(5) = (lambda5 * A55)

    End Sub
    ''' <summary>
    ''' Builds the five elevation amplitudes with the same parity pattern as calc_phi, then divides
    ''' them by beta to turn them into lengths. The first-order amplitude is λ/β.
    ''' </summary>
    Private Sub calc_eta(ByRef lambda As Double, ByRef beta As Double, ByRef B22 As Double, ByRef B24 As Double, ByRef B33 As Double, ByRef B35 As Double, ByRef B44 As Double, _
                         ByRef B55 As Double, ByRef eta() As Double)

        Dim I As Short
        Dim lambda2, lambda3, lambda4, lambda5 As Double

        lambda2 = lambda * lambda
        lambda3 = lambda2 * lambda
        lambda4 = lambda3 * lambda
        lambda5 = lambda4 * lambda

        eta(1) = lambda
        eta(2) = lambda2 * B22 + lambda4 * B24
        eta(3) = lambda3 * B33 + lambda5 * B35
        eta(4) = lambda4 * B44
        eta(5) = lambda5 * B55

        For I = 1 To 5
            eta(I) = eta(I) / beta
        Next I

    End Sub
    ''' <summary>
    ''' Surface elevation is Σ eta_n·cos(nθ) above still water. The slope is its x-derivative, −β·Σ
    ''' n·eta_n·sin(nθ), which is why the final multiply by beta is applied once after the loop.
    ''' </summary>
    Private Sub calc_y(ByRef eta() As Double, ByRef beta As Double, ByRef theta As Double, ByRef Y As Double, ByRef slope As Double)
        'Calc surface elevation & slope at theta = beta * U-pos
        'theta = angle
        'slope = surface slope
        Dim I As Short

        Y = 0
        slope = 0
        For I = 1 To 5
            Y = Y + eta(I) * Math.Cos(I * theta)
            slope = slope - (I * eta(I)) * Math.Sin(I * theta)
        Next I
        slope = slope * beta
    End Sub
    ''' <summary>
    ''' Exponential form of the hyperbolic sine. If an error is raised during evaluation, the
    ''' handler exits with the function's default value of zero.
    ''' </summary>
    Private Function SinH(ByRef X As Double) As Double
        On Error GoTo L0
        SinH = (Math.Exp(X) - Math.Exp(-X)) / 2
        On Error GoTo 0 : Exit Function
L0:
        Exit Function
    End Function
    ''' <summary>
    ''' Hyperbolic tangent as the ratio of the exponential forms of sinh and cosh, with the same
    ''' error handler pattern.
    ''' </summary>
    Private Function TanH(ByRef X As Double) As Double
        On Error GoTo L0
        TanH = (Math.Exp(X) - Math.Exp(-X)) / (Math.Exp(X) + Math.Exp(-X))
        On Error GoTo 0 : Exit Function
L0:
        Exit Function
    End Function
    Private Function CosH(ByRef X As Double) As Double
        On Error GoTo L0
        CosH = (Math.Exp(X) + Math.Exp(-X)) / 2
        On Error GoTo 0 : Exit Function
L0:
        Exit Function
    End Function

End Class
