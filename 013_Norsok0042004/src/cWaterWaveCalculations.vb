' Calculates regular-wave kinematics at one point. It checks height, period and depth against
' breaking and range limits, then picks linear (Airy) or fifth-order Stokes theory from the
' dimensionless ratios H/gT² and d/gT². It then returns the surface slope, particle velocities,
' accelerations and pressure. Callers set inputs through write-only properties, call GetWaveTheory
' or CalculateWaveData, and read results from read-only properties, while the methods share state
' through the class fields. The vertical coordinate is measured up from the seabed, and phase
' comes only from the horizontal position, θ = k·x.
Imports System.Math

''' <summary>
''' Inputs, flags and results all live in fields. When the point lies above the wave surface only
''' the above-surface flag is updated, so velocity, acceleration and pressure keep their values from
''' the previous calculation.
''' </summary>
Friend Class cWaterWaveCalculations
    Private mHaveInputDataError As Boolean
    Private mInputDataError As String
    Private mHaveInputDataWarning As Boolean
    Private mInputDataWarning As String
    Private mWavePeriod As Double
    Private mWaveHeight As Double
    Private mStillWaterDepth As Double
    ''' <summary>
    ''' Horizontal position of the point; it sets the phase, so 0 lies under a crest in both
    ''' theories.
    ''' </summary>
    Private mUpos As Double = 0
    ''' <summary>
    ''' Vertical position measured from the seabed, so the still-water level sits at
    ''' mStillWaterDepth.
    ''' </summary>
    Private mVpos As Double = 0
    Private mWaveTheory As String
    Private mWaveLength As Double
    Private mUvel As Double
    Private mVvel As Double
    Private mUaccn As Double
    Private mVaccn As Double
    Private mPressure As Double
    Private mSurfaceSlope As Double
    Private mCelerity As Double
    Private mPointIsAboveSurface As Boolean
    Private mStokesLambda As Double
    Private mDensitySeaWater As Double = 1025
    ''' <summary>
    ''' 1 selects Airy and 2 selects Stokes; any other value, including the default 0, makes
    ''' CalculateWaveData choose the theory itself.
    ''' </summary>
    Private mWaveTheoryToUse As Short
    Private Const conAIRY As Short = 1
    Private Const conSTOKES As Short = 2
    Private mGravity As Double = 9.81    'Default is metric value, but override if necessary
    Private Const mPi As Double = 3.14159 'Use constant value to round down last digit
    ''' <summary>
    ''' Gravity must match the units of height, depth and period, because every dimensionless ratio
    ''' and the dispersion relation use it directly.
    ''' </summary>
    Public WriteOnly Property Gravity() As Double
        Set(ByVal value As Double)
            mGravity = value
        End Set
    End Property
    ''' <summary>
    ''' Density only scales the pressure results.
    ''' </summary>
    Public WriteOnly Property DensitySeaWater() As Double
        Set(ByVal value As Double)
            mDensitySeaWater = value
        End Set
    End Property
    Public WriteOnly Property WavePeriod() As Double
        Set(ByVal value As Double)
            mWavePeriod = value
        End Set
    End Property
    Public WriteOnly Property WaveHeight() As Double
        Set(ByVal value As Double)
            mWaveHeight = value
        End Set
    End Property
    Public WriteOnly Property StillWaterDepth() As Double
        Set(ByVal value As Double)
            mStillWaterDepth = value
        End Set
    End Property
    Public WriteOnly Property Uposition() As Double
        Set(ByVal value As Double)
            mUpos = value
        End Set
    End Property
    Public WriteOnly Property Vposition() As Double
        Set(ByVal value As Double)
            mVpos = value
        End Set
    End Property
    Public WriteOnly Property WaveTheoryToUse() As Short
        Set(ByVal value As Short)
            mWaveTheoryToUse = value
            ' Values other than the two constants leave the theory name unchanged, so WaveTheory
            ' may still show the name from an earlier call.
            Select Case mWaveTheoryToUse
                Case conAIRY : mWaveTheory = "Airy"
                Case conSTOKES : mWaveTheory = "Stokes 5th"
            End Select
        End Set
    End Property
    Public ReadOnly Property HaveInputDataError() As Boolean
        Get
            HaveInputDataError = mHaveInputDataError
        End Get
    End Property
    Public ReadOnly Property InputDataErrorMessage() As String
        Get
            InputDataErrorMessage = mInputDataError
        End Get
    End Property
    Public ReadOnly Property HaveInputDataWarning() As Boolean
        Get
            HaveInputDataWarning = mHaveInputDataWarning
        End Get
    End Property
    Public ReadOnly Property InputDataWarningMessage() As String
        Get
            InputDataWarningMessage = mInputDataWarning
        End Get
    End Property
    Public ReadOnly Property WaveTheory() As String
        Get
            WaveTheory = mWaveTheory
        End Get
    End Property
    Public ReadOnly Property WaveLength() As Double
        Get
            WaveLength = mWaveLength
        End Get
    End Property
    Public ReadOnly Property Uvelocity() As Double
        Get
            Uvelocity = mUvel
        End Get
    End Property
    Public ReadOnly Property Vvelocity() As Double
        Get
            Vvelocity = mVvel
        End Get
    End Property
    Public ReadOnly Property Uacceleration() As Double
        Get
            Uacceleration = mUaccn
        End Get
    End Property
    Public ReadOnly Property Vacceleration() As Double
        Get
            Vacceleration = mVaccn
        End Get
    End Property
    Public ReadOnly Property Pressure() As Double
        Get
            Pressure = mPressure
        End Get
    End Property
    Public ReadOnly Property SurfaceSlope() As Double
        Get
            SurfaceSlope = mSurfaceSlope
        End Get
    End Property
    Public ReadOnly Property Celerity() As Double
        Get
            Celerity = mCelerity
        End Get
    End Property
    Public ReadOnly Property PointIsAboveSurface() As Boolean
        Get
            PointIsAboveSurface = mPointIsAboveSurface
        End Get
    End Property
    Public ReadOnly Property StokesLambda() As Double
        Get
            StokesLambda = mStokesLambda
        End Get
    End Property
    ''' <summary>
    ''' Scales height and depth by gT², rejects waves past the breaking limits, and raises
    ''' Stokes-range warnings. It chooses Airy on or below a dividing line in the (d/gT², H/gT²)
    ''' plane and Stokes 5th above it. Example: H=10, T=12, d=100 and g=9.81 give gT²=1412.64,
    ''' H/gT²≈0.00708 and d/gT²≈0.0708. The Airy limit there is 0.0013+0.0117×0.0308≈0.00166, so
    ''' Stokes 5th is chosen.
    ''' </summary>
    Public Sub GetWaveTheory()
        '   This subroutine determines the regularity band for the wave in question.
        Dim wt As String
        Dim height_divided_gT2 As Double
        Dim SWL_divided_gT2 As Double
        ' Only the error flag is cleared here; the warning flag is cleared further down, so an
        ' early exit leaves the previous warning in place.
        mHaveInputDataError = False
        ' All three inputs must be strictly positive, because the ratios below divide by the
        ' period squared and by the depth.
        If mWaveHeight > 0 And mWavePeriod > 0 And mStillWaterDepth > 0 Then
            'Calculate dimensional parameters
        Else
            mHaveInputDataError = True
            mInputDataError = "Incomplete wave input, Height, period, SWdepth"
            Exit Sub
        End If
        ' The checks run in order and only the first failing one is reported: H/gT² above 0.025,
        ' then H/d above 0.78, then d/gT² above 1.
        height_divided_gT2 = mWaveHeight / (mGravity * mWavePeriod * mWavePeriod)
        SWL_divided_gT2 = mStillWaterDepth / (mGravity * mWavePeriod * mWavePeriod)
        ' Check wave parameters are within the bounds for the methods here

        If height_divided_gT2 > 0.025 Then 'height too big
            mHaveInputDataError = True
            mInputDataError = "H/gT2 > 0.025, deep water breaking limit"
        ElseIf ((mWaveHeight / mStillWaterDepth > 0.78)) Then 'breaking limit, Bj RP-E305
            mHaveInputDataError = True
            mInputDataError = "H/d > 0.78, breaking limit"
        ElseIf SWL_divided_gT2 > 1 Then 'too deep
            mHaveInputDataError = True
            mInputDataError = "d/gT2 > 1, no solution"
        End If
        ' On a limit failure the theory name becomes "Invalid", which CalculateWaveData tests
        ' before calculating; mWaveTheoryToUse is left as it was.
        If mHaveInputDataError Then
            wt = "Invalid"
            mWaveTheory = wt
            Exit Sub
        End If
        mHaveInputDataWarning = False
        ' Warnings do not block the calculation. They use tighter limits (0.023 and 0.275) than
        ' the errors, so a wave can pass validation and still be flagged.
        If height_divided_gT2 > 0.023 Then 'height too big
            mHaveInputDataWarning = True
            mInputDataWarning = "** Wave is above H/gT2  Stokes 5th bounds."
        ElseIf (mWaveHeight / mStillWaterDepth > 0.275) Then 'breaking limit, Bj RP-E305
            mHaveInputDataWarning = True
            mInputDataWarning = "** Wave is outside H/D Stokes 5th bounds."
        End If


        ' Up to d/gT²=0.04 the Airy limit is proportional to d/gT²; beyond that it is a line with
        ' intercept 0.0013. At 0.04 the two pieces give 0.00132 and 0.0013, so they nearly meet.
        ' Example: H=1, T=10, d=50 give H/gT²≈0.00102 and d/gT²≈0.051, which is below the limit
        ' 0.00143, so Airy is used.
        If SWL_divided_gT2 <= 0.04 Then
            If height_divided_gT2 <= 0.033 * SWL_divided_gT2 Then
                wt = "Airy"
                mWaveTheoryToUse = conAIRY
            Else
                wt = "Stokes 5th"
                mWaveTheoryToUse = conSTOKES
            End If
        ElseIf SWL_divided_gT2 > 0.04 Then
            If height_divided_gT2 <= 0.0013 + 0.0117 * (SWL_divided_gT2 - 0.04) Then
                wt = "Airy"
                mWaveTheoryToUse = conAIRY
            Else
                wt = "Stokes 5th"
                mWaveTheoryToUse = conSTOKES
            End If
        End If
        ' Storing a theory number in mWaveTheoryToUse is what lets the recursive call in
        ' CalculateWaveData reach Airy or Stokes5th.
        mWaveTheory = wt
    End Sub
    ''' <summary>
    ''' Runs the selected theory. With no valid selection it first classifies the wave, then calls
    ''' itself again, and that call dispatches on the theory number GetWaveTheory stored.
    ''' </summary>
    Public Sub CalculateWaveData()
        Select Case mWaveTheoryToUse
            Case conAIRY
                Airy()
            Case conSTOKES
                Stokes5th()
            Case Else
                GetWaveTheory()
                ' UCase makes the test independent of case; it matches the "Invalid" name that a
                ' limit failure sets.
                If UCase(mWaveTheory) <> "INVALID" Then CalculateWaveData()
        End Select
    End Sub
    ''' <summary>
    ''' Linear theory: finds the wavelength by iteration and sets celerity to L/T. It then computes
    ''' surface elevation and slope at x, and the kinematics only when the point is below that
    ''' surface.
    ''' </summary>
    Private Sub Airy()
        '       This procedure calculates the water particle velocities,
        '       accelerations, pressures and surface using the Airy (linear)
        '       wave theory
        '       Parameters used:
        '                       The wave height and period
        '                       The still water depth
        '                       The spatial and temporal position of interest
        Dim k As Double, theta As Double, y0 As Double
        Dim wave_length As Double

        '       First calculate wave length using AIRY equation
        mWaveLength = AiryWaveLength()
        '       Define the wave celerity
        mCelerity = mWaveLength / mWavePeriod

        '       Establish the phase
        k = 2 * mPi / mWaveLength
        ' Phase depends on position alone, so a caller represents time by shifting Uposition.
        theta = k * mUpos

        '       Calculate surface values
        y0 = mWaveHeight / 2 * Cos(theta)
        ' The slope is the x-derivative of the elevation H/2·cos(kx).
        mSurfaceSlope = -k * mWaveHeight / 2 * Sin(theta)

        '       Calculate wave data if vertical point is under surface
        If mVpos < y0 + mStillWaterDepth Then
            mPointIsAboveSurface = False
            ' The fields are passed ByRef, so the results are written straight into mUvel, mVvel,
            ' mUaccn, mVaccn and mPressure.
            calcAiryData(theta, k, mVpos, mStillWaterDepth, mWaveHeight, mWaveLength, mWavePeriod, mUvel, mVvel, mUaccn, mVaccn, mPressure)
        Else
            mPointIsAboveSurface = True
        End If

    End Sub

    ''' <summary>
    ''' Evaluates linear velocities (amplitude πH/T), accelerations (amplitude gπH/L) and pressure
    ''' at height v_pos above the seabed. Depth decay comes from cosh and sinh of k·v_pos relative
    ''' to the depth D.
    ''' </summary>
    Private Sub calcAiryData(ByRef theta As Double, ByRef k As Double, ByRef v_pos As Double, ByRef D As Double, ByRef h As Double, ByRef length As Double, ByRef t As Double, ByRef u As Double, ByRef v As Double, ByRef u_dot As Double, ByRef v_dot As Double, ByRef Pressure As Double)
        Dim y0 As Double
        Dim temp_D As Double
        Dim temp_g As Double
        Dim p_k_y As Double
        Dim p_k_d As Double
        temp_D = mDensitySeaWater
        temp_g = mGravity
        ' These equal k·v_pos and k·D, because k arrives as 2π/L.
        p_k_y = 2 * mPi * v_pos / length
        p_k_d = 2 * mPi * D / length

        u = mPi * h / t * CosH(k * v_pos) / SinH(k * D) * Cos(theta)
        v = mPi * h / t * SinH(k * v_pos) / SinH(k * D) * Sin(theta)
        u_dot = temp_g * mPi * h / length * CosH(p_k_y) / CosH(p_k_d) * Sin(theta)
        v_dot = -temp_g * mPi * h / length * SinH(p_k_y) / CosH(p_k_d) * Cos(theta)

        y0 = h / 2 * Cos(theta)

        ' Dynamic pressure times the depth decay, plus hydrostatic pressure below still water.
        ' Example: at v_pos=D the decay is 1, so the pressure is ρg·y0; at the seabed it is ρgD
        ' plus ρg·y0/cosh(kD).
        Pressure = temp_D * temp_g * y0 * CosH(p_k_y) / CosH(p_k_d) - temp_D * temp_g * (v_pos - D)

    End Sub
    ''' <summary>
    ''' Solves the linear dispersion relation L = gT²/(2π)·tanh(2πd/L) by damped fixed-point
    ''' iteration, starting from the deep-water length.
    ''' </summary>
    Private Function AiryWaveLength() As Double
        '       This function estimates the L/D value using the Airy equation.
        '       For shallow water stable solution starting point is imprtant
        Dim i As Short
        Dim L0 As Double
        Dim Ltilda As Double
        Dim Lguess As Double
        Dim Lerrormax As Double

        ' Relative tolerance: the loop ends once the new guess is within 0.01% of the current
        ' trial.
        Lerrormax = 0.0001

        ' Deep-water length; tanh is below 1, so each guess is shorter than this. Example: T=10 s
        ' gives L0≈156.1 m.
        L0 = mGravity * (mWavePeriod) ^ 2 / (2 * mPi)
        Ltilda = L0
        i = 0
        ' The exit depends on convergence alone. Example with d=50: 2πd/L0≈2.012 and tanh≈0.965,
        ' so Lguess≈150.7 and the next trial is the average, 153.4.
        Do
            Lguess = mGravity * (mWavePeriod) ^ 2 / (2 * mPi) * TanH(2 * mPi * mStillWaterDepth / Ltilda)
            If Lguess > (1 - Lerrormax) * Ltilda And Lguess <= (1 + Lerrormax) * Ltilda Then Exit Do
            ' Averaging the old trial and the new guess damps the back-and-forth that plain
            ' substitution shows in shallow water.
            Ltilda = (Ltilda + Lguess) / 2
        Loop
        'otherwise, we go for the Airy distance
        Ltilda = Lguess
        ' The last guess is returned rather than the trial; at exit the two differ by less than
        ' 0.01%.
        AiryWaveLength = Ltilda

    End Function

    ''' <summary>
    ''' Fifth-order Stokes: solves for the perturbation parameter λ and for kd, then derives
    ''' wavelength, wave number and celerity. It builds the potential and elevation amplitudes from
    ''' the coefficient tables, then sums the harmonics at the point.
    ''' </summary>
    Private Sub Stokes5th()
        '       This procedure calculates the water particle velocities,
        '       accelerations, pressures and surface using the Stokes 5th
        '       wave theory
        '       Parameters used:
        '                       The wave height and period
        '                       The still water depth
        '                       The spatial and temporal position of interest
        '       Require also: Arrays of phi and eta from Stokes 5th

        Dim k As Double, AA11 As Double, AA13 As Double, AA15 As Double
        Dim g As Double, AA22 As Double, AA24 As Double, AA33 As Double
        Dim AA35 As Double, AA44 As Double, AA55 As Double
        Dim theta As Double, Lambda As Double, Kdk As Double
        Dim beta As Double, BB22 As Double, BB24 As Double, BB33 As Double
        Dim C1 As Double, BB35 As Double, BB44 As Double, BB55 As Double
        Dim phi(5) As Double, C2 As Double, eta(5) As Double, Y As Double
        Dim C3 As Double, C4 As Double
        Dim k_star As Double
        Dim KK_star As Double
        'Be sure to use the correct lmabda and kdk calculations
        CalcLambda_kd(mWaveHeight, mWavePeriod, mStillWaterDepth, Lambda, Kdk)
        ' From kd = 2πd/L it follows that L = 2πd/kd.
        mWaveLength = 1 / Kdk * 2 * mPi * mStillWaterDepth
        mStokesLambda = Lambda
        ' beta is the wave number k, recovered as kd divided by depth.
        beta = Kdk / mStillWaterDepth
        ' C1 and C2 feed the celerity; C3 and C4 feed KK_star.
        CalcCcoeffs(Kdk, C1, C2, C3, C4)
        ' The celerity must exist before calcStokesData, which uses it as the velocity scale for
        ' every harmonic.
        calc_celerity(Lambda, beta, mStillWaterDepth, C1, C2, mCelerity)
        KK_star = (Lambda ^ 2 * C3 + Lambda ^ 4 * C4) / beta
        CalcAcoeffs(Kdk, AA11, AA13, AA15, AA22, AA24, AA33, AA35, AA44, AA55)
        ' phi and eta are filled at indices 1 to 5, one per harmonic; index 0 is left at zero.
        calc_phi(Lambda, beta, Celerity, AA11, AA13, AA15, AA22, AA24, AA33, AA35, AA44, AA55, phi)
        CalcBcoeffs(Kdk, BB22, BB24, BB33, BB35, BB44, BB55)
        calc_eta(Lambda, beta, BB22, BB24, BB33, BB35, BB44, BB55, eta)

        ' Phase comes from position only, theta = kx, as in Airy.
        theta = beta * mUpos
        ' Y is the elevation above still water and mSurfaceSlope its x-derivative; both are
        ' written directly through ByRef.
        calc_y(eta, beta, theta, Y, mSurfaceSlope)

        ' Same above-surface test as Airy, using the fifth-order elevation.
        If mVpos < Y + mStillWaterDepth Then
            mPointIsAboveSurface = False
            calcStokesData(phi, theta, beta, mVpos, mStillWaterDepth, mCelerity, KK_star, mUvel, mVvel, mUaccn, mVaccn, mPressure)
        Else
            mPointIsAboveSurface = True
        End If

    End Sub
    ''' <summary>
    ''' Finds λ and kd by nested iteration. For a trial kd, Newton's method solves λ + B33λ³ +
    ''' (B35+B55)λ⁵ = kd·H/(2d). The dispersion relation then gives a new kd =
    ''' (4π²d/gT²)/(tanh(kd)(1+C1λ²+C2λ⁴)). Trials are averaged until kd changes by less than 0.01%.
    ''' </summary>
    Private Sub CalcLambda_kd(ByRef h As Double, ByRef t As Double, ByRef D As Double, Optional ByRef lambda As Double = 0, Optional ByRef k_d As Double = 0)
        '####################################################
        'calc_lambda_kd
        '####################################################
        '   This routine calculates wavelength "lambda" and "k*d" using the
        '   values of wave height "h", and wave period "t" and still water depth "D".

        Dim Y_guess As Double
        Dim X_old As Double
        Dim X_next As Double
        Dim i As Short
        Dim j As Short
        Dim C As Double, b As Double, alpha As Double, e As Double, m As Double
        Dim n As Double, p As Double, s1 As Double, r1 As Double, kd2 As Double
        Dim AA As Double, B2 As Double, Kd As Double, ff As Double, f_prime As Double
        Dim conv_error As Double
        conv_error = 0.0001
        ' Deep-water kd, ω²d/g, which also stays fixed as the numerator of the dispersion update.
        ' Example: T=12 and d=100 give about 2.795.
        Y_guess = 4 * mPi ^ 2 * D / (mGravity * t ^ 2)
        kd2 = Y_guess
        ' The outer iteration starts no lower than kd = 1.
        If kd2 < 1 Then kd2 = 1
        i = 0
        Do
            k_d = kd2
            i = i + 1
            ' The outputs land in order, so C, b, alpha, e, m and n receive B22, B24, B33, B35,
            ' B44 and B55; the Newton step uses alpha, e and n.
            CalcBcoeffs(kd2, C, b, alpha, e, m, n)
            ' p and s1 receive C1 and C2 for the dispersion update.
            CalcCcoeffs(kd2, p, s1, r1, B2)
            ' The right-hand side kH/2, written as (H/2d)·kd. Example: H=10, d=100 and kd=2.795
            ' give 0.1397, which is also the Newton start value.
            AA = 0.5 * h / D * kd2
            j = 0
            X_old = AA
            '       Newton convergence method
            Do
                j = j + 1
                ' ff is the residual of the height polynomial and f_prime its derivative in λ.
                ff = X_old + alpha * X_old ^ 3 + (e + n) * X_old ^ 5 - AA
                f_prime = 1 + 3 * alpha * X_old ^ 2 + 5 * (e + n) * X_old ^ 4
                X_next = X_old - (ff / f_prime)
                If (X_next < (1 + conv_error) * X_old) And (X_next > (1 - conv_error) * X_old) Then Exit Do
                X_old = X_next
                ' More than 30 Newton steps shows a message box, and End then stops the whole
                ' application.
                If j <= 30 Then
                Else
                    MsgBox("CalcLambda_kd, after 20 j<= 30")
                    End
                End If
            Loop
            ' λ for this kd trial is the converged Newton value.
            X_old = X_next

            ' The dispersion relation rearranged for kd at the current λ.
            Kd = Y_guess / (TanH(kd2) * (1 + p * X_old ^ 2 + s1 * X_old ^ 4))
            If Kd < (1 + conv_error) * kd2 And Kd > (1 - conv_error) * kd2 Then
                Exit Do
            Else
                ' An averaged update, capped after 30 trials in the same way as the inner loop.
                kd2 = (kd2 + Kd) / 2
                If i <= 30 Then
                Else
                    MsgBox("CalcLambda_kd, after 30, i<= 30")
                    End
                End If
            End If
        Loop
        ' lambda receives λ; k_d receives the last trial, which is within 0.01% of the value the
        ' relation gave.
        lambda = X_old
        k_d = kd2
    End Sub
    ''' <summary>
    ''' Fifth-order celerity c = sqrt(g·tanh(kd)/k·(1+C1λ²+C2λ⁴)); with λ=0 it reduces to the linear
    ''' result.
    ''' </summary>
    Private Sub calc_celerity(ByRef lambda As Double, ByRef beta As Double, ByRef D As Double, ByRef C1 As Double, ByRef C2 As Double, ByRef Celerity As Double)
        Dim Gu1 As Double
        Dim t As Double
        Dim g As Double = mGravity
        '####################################################
        'calc_celerity
        '####################################################
        'This routine calculates the wave celerity, "Celerity".
        t = beta * D
        ' beta·D equals kd, since beta = kd/D.
        Gu1 = g * TanH(t)
        Celerity = Sqrt(Gu1 / beta * (1 + lambda ^ 2 * C1 + lambda ^ 4 * C2))

    End Sub
    ''' <summary>
    ''' Evaluates the nine potential coefficients A11 to A55 from s = sinh(kd) and c = cosh(kd),
    ''' using precomputed powers.
    ''' </summary>
    Private Sub CalcAcoeffs(ByRef k_d As Double, ByRef A11 As Double, ByRef A13 As Double, ByRef A15 As Double, ByRef A22 As Double, ByRef A24 As Double, ByRef A33 As Double, ByRef A35 As Double, ByRef A44 As Double, ByRef A55 As Double)
        Dim b As Double, d As Double, e As Double, f As Double, g As Double
        Dim i As Double, j As Double, k As Double, m As Double
        Dim s As Double, T1 As Double
        Dim u As Double, v As Double, w As Double, x As Double, y As Double, o As Double
        '####################################################
        'CalcAcoeffs
        '####################################################
        'This routine calculates the coeffcients denoted "A". Thewaves velocity
        'potential includes the function phi(X,Y). See Below.
        s = SinH(k_d)
        b = CosH(k_d)
        ' The powers are T1=s², u=s⁴, v=s⁵, x=s⁷, y=s¹⁰, w=s¹¹ and o=s¹³; below, i=c², j=c⁴, k=c⁶,
        ' m=c⁸, d=c¹⁰ and e=c¹².
        T1 = s * s
        u = T1 * T1
        v = u * s
        x = v * T1
        y = v * v
        w = y * s
        o = w * T1
        i = b * b
        j = i * i
        k = j * i
        m = k * i
        d = m * i
        e = d * i
        f = 1
        g = s
        ' Each coefficient is f/g, with f and g reused as numerator and denominator; A11 is
        ' 1/sinh(kd).
        A11 = f / g
        f = -i * (5 * i + 1)
        g = 8 * v
        A13 = f / g
        f = -(1184 * d - 1440 * m - 1992 * k + 2641 * j - 249 * i + 18)
        g = 1536 * w
        A15 = f / g
        f = 3
        g = 8 * u
        A22 = f / g
        f = 192 * m - 424 * k - 312 * j + 480 * i - 17
        g = 768 * y
        A24 = f / g
        f = 13 - 4 * i
        g = 64 * x
        A33 = f / g
        f = 512 * e + 4224 * d - 6800 * m - 12808 * k + 16704 * j - 3154 * i + 107
        ' The factor 6c²−1 appears in A35, A44 and A55, and 8c⁴−11c²+3 = (8c²−3)(c²−1) appears in
        ' A55. Both are positive for any kd > 0.
        g = 4096 * o * (6 * i - 1)
        A35 = f / g
        f = 80 * k - 816 * j + 1338 * i - 197
        g = 1536 * y * (6 * i - 1)
        A44 = f / g
        f = -(2880 * d - 72480 * m + 324000 * k - 432000 * j + 163470 * i - 16245)
        g = 61440 * w * (6 * i - 1) * (8 * j - 11 * i + 3)
        A55 = f / g

    End Sub
    ''' <summary>
    ''' Elevation coefficients B22 to B55 from sinh and cosh of kd.
    ''' </summary>
    Private Sub CalcBcoeffs(ByRef k_d As Double, ByRef B22 As Double, ByRef B24 As Double, ByRef B33 As Double, ByRef B35 As Double, ByRef B44 As Double, ByRef B55 As Double)
        Dim b As Double, d As Double, e As Double, f As Double, g As Double
        Dim i As Double, j As Double, k As Double, m As Double, n As Double
        Dim p As Double, q As Double, r As Double, s As Double, T1 As Double
        Dim u As Double, v As Double, w As Double
        '####################################################
        'CalcBcoeffs
        '####################################################
        'This routine calculates the coeffcients denoted "B".

        s = SinH(k_d)
        b = CosH(k_d)
        ' d, j, m, p and q are s³, s⁶, s⁹, s¹⁰ and s¹²; f up to w are the even powers c² to c¹⁶.
        d = s ^ 3
        j = s ^ 6
        m = s ^ 9
        p = s ^ 10
        q = s ^ 12
        f = b * b
        g = b ^ 4
        i = b ^ 6
        k = b ^ 8
        e = b ^ 10
        n = b ^ 12
        v = b ^ 14
        w = b ^ 16
        ' B22 = c(2c²+1)/(4s³).
        r = 2 * f + 1
        T1 = 4 * d
        B22 = (r * b) / T1

        r = b * (272 * k - 504 * i - 192 * g + 322 * f + 21)
        T1 = 384 * m
        B24 = r / T1

        r = 3 * (8 * i + 1)
        T1 = 64 * j
        B33 = r / T1
        u = (88128 * v - 208224 * n + 70848 * e + 54000 * k - 21816 * i + 6264 * g - 54 * f - 81)
        ' Uses the same 6c²−1 and 8c⁴−11c²+3 factors as the A coefficients, so these denominators
        ' stay nonzero for kd > 0.
        T1 = 12288 * q * (6 * f - 1)
        B35 = u / T1
        r = b * (768 * e - 448 * k - 48 * i + 48 * g + 106 * f - 21)
        T1 = 384 * m * (6 * f - 1)
        B44 = r / T1
        r = 192000 * w - 262720 * v + 83680 * n + 20160 * e - 7280 * k + 7160 * i - 1800 * g - 1050 * f + 225
        T1 = 12288 * p * (6 * f - 1) * (8 * g - 11 * f + 3)
        B55 = r / T1
    End Sub
    ''' <summary>
    ''' Dispersion-related coefficients C1 to C4 from sinh and cosh of kd.
    ''' </summary>
    Private Sub CalcCcoeffs(ByRef k_d As Double, ByRef C1 As Double, ByRef C2 As Double, ByRef C3 As Double, ByRef C4 As Double)
        Dim b As Double, d As Double, e As Double, f As Double, g As Double
        Dim i As Double, j As Double, k As Double, m As Double, n As Double
        Dim p As Double, q As Double, r As Double, s As Double, T1 As Double
        Dim u As Double, v As Double
        '####################################################
        'CalcCcoeffs
        '####################################################
        'This routine calculates the coeffcients denoted "C". The dispersion
        s = SinH(k_d)
        b = CosH(k_d)

        ' The powers are d=s³, e=s⁴, f=s⁶, g=s⁹ and m=s¹⁰; below, k=c², i=c⁴, j=c⁶, p=c⁸, n=c¹⁰
        ' and q=c¹².
        d = s * s * s
        e = d * s
        f = d * d
        g = f * d
        m = g * s
        k = b * b
        i = k * k
        j = i * k
        p = i * i
        n = p * k
        q = p * i
        r = n * i
        v = r * k
        ' C1 = (8c⁴ − 8c² + 9)/(8s⁴).
        u = 8 * i - 8 * k + 9
        T1 = 8 * e
        C1 = u / T1
        u = 3840 * q - 4096 * n - 2592 * p - 1008 * j + 5944 * i - 1830 * k + 147
        T1 = 512 * m * (6 * k - 1)
        C2 = u / T1
        u = -1
        ' C3 = −1/(4sc).
        T1 = 4 * s * b
        C3 = u / T1
        u = 12 * p + 36 * j - 162 * i + 141 * k - 27
        T1 = 192 * b * g
        C4 = u / T1
    End Sub
    ''' <summary>
    ''' Sums the five harmonics at height s above the seabed. phi holds dimensionless amplitudes
    ''' scaled by the celerity, giving u = c·Σ n·φn·cosh(nβs)·cos(nθ) and v = c·Σ
    ''' n·φn·sinh(nβs)·sin(nθ).
    ''' </summary>
    Private Sub calcStokesData(ByRef phi() As Double, ByRef theta As Double, ByRef beta As Double, _
    ByRef s As Double, ByRef D As Double, ByRef Celerity As Double, ByRef k As Double, ByRef u As Double, ByRef v As Double, ByRef u_dot As Double, _
    ByRef v_dot As Double, ByRef Pressure As Double)
        'this procedure calculates the velocities, pressures etc for a given phase position
        Dim dphi1dx As Double, dphi2dx As Double, dphi3dx As Double, dphi4dx As Double
        Dim dphi5dx As Double, dphi1dy As Double, dphi2dy As Double, dphi3dy As Double
        Dim dphi4dy As Double, dphi5dy As Double, Ux As Double, Uy As Double, Vx As Double
        Dim Vy As Double, Uxdot As Double, Uydot As Double, Vxdot As Double, Vydot As Double
        Dim Temp_rho As Double, Temp_g As Double
        Dim Eta As Double, AA As Double, Temp_var As Double
        Dim Gamma As Double

        'calculate temp values for g & rho.
        Temp_g = mGravity
        'Obtain the required velocity potential values
        dphi1dx = phi(1)
        dphi2dx = phi(2)
        dphi3dx = phi(3)
        dphi4dx = phi(4)
        dphi5dx = phi(5)

        Temp_rho = mDensitySeaWater
        AA = Celerity
        'clarification:
        'phi1d1, 2, 3 etc = phi1', phi2', phi3'....
        'not the real diff of X with respect to y
        'rather the diff calculated assuming a constant value of celerity AA
        'These expressions for U and V were obtained from Chakrabarti (1987)
        Ux = 1 * dphi1dx * CosH(1 * beta * s) * Cos(1 * theta)
        Ux = Ux + (2 * dphi2dx) * CosH(2 * beta * s) * Cos(2 * theta)
        Ux = Ux + (3 * dphi3dx) * CosH(3 * beta * s) * Cos(3 * theta)
        Ux = Ux + (4 * dphi4dx) * CosH(4 * beta * s) * Cos(4 * theta)
        Ux = Ux + (5 * dphi5dx) * CosH(5 * beta * s) * Cos(5 * theta)
        ' AA is the celerity, which converts the dimensionless sum into a velocity.
        u = Ux * AA

        Uy = 1 * dphi1dx * SinH(1 * beta * s) * Sin(1 * theta)
        Uy = Uy + (2 * dphi2dx) * SinH(2 * beta * s) * Sin(2 * theta)
        Uy = Uy + (3 * dphi3dx) * SinH(3 * beta * s) * Sin(3 * theta)
        Uy = Uy + (4 * dphi4dx) * SinH(4 * beta * s) * Sin(4 * theta)
        Uy = Uy + (5 * dphi5dx) * SinH(5 * beta * s) * Sin(5 * theta)
        v = Uy * AA

        ' Vx and Vy repeat the same n-weighted sums with sin and cos exchanged; they feed the
        ' velocity-product part of the accelerations.
        Vx = 1 * dphi1dx * CosH(1 * beta * s) * Sin(1 * theta)
        Vx = Vx + (2 * dphi2dx) * CosH(2 * beta * s) * Sin(2 * theta)
        Vx = Vx + (3 * dphi3dx) * CosH(3 * beta * s) * Sin(3 * theta)
        Vx = Vx + (4 * dphi4dx) * CosH(4 * beta * s) * Sin(4 * theta)
        Vx = Vx + (5 * dphi5dx) * CosH(5 * beta * s) * Sin(5 * theta)

        Vy = 1 * dphi1dx * SinH(1 * beta * s) * Cos(1 * theta)
        Vy = Vy + (2 * dphi2dx) * SinH(2 * beta * s) * Cos(2 * theta)
        Vy = Vy + (3 * dphi3dx) * SinH(3 * beta * s) * Cos(3 * theta)
        Vy = Vy + (4 * dphi4dx) * SinH(4 * beta * s) * Cos(4 * theta)
        Vy = Vy + (5 * dphi5dx) * SinH(5 * beta * s) * Cos(5 * theta)


        'Vars below are the vel components of the displacement from the
        'mean water level to the point in question
        Uxdot = -AA * beta * Vx
        Uydot = AA * beta * Vy
        Vxdot = AA * beta * Vy
        Vydot = AA * beta * Vx

        'Uxdot is the accn of water in the X direction
        Uxdot = u * Uxdot + v * Vxdot
        ' After this line Uxdot = cβ(v·Vy − u·Vx) and Vxdot = cβ(u·Vy + v·Vx); the n²-weighted
        ' local terms are added next.
        Vxdot = u * Uydot + v * Vydot
        'UXdotdot is the acceleration of water in the X direction
        Uydot = 1 * dphi1dx * CosH(1 * beta * s) * Sin(1 * theta)
        Uydot = Uydot + (4 * dphi2dx) * CosH(2 * beta * s) * Sin(2 * theta)
        Uydot = Uydot + (9 * dphi3dx) * CosH(3 * beta * s) * Sin(3 * theta)
        Uydot = Uydot + (16 * dphi4dx) * CosH(4 * beta * s) * Sin(4 * theta)
        Uydot = Uydot + (25 * dphi5dx) * CosH(5 * beta * s) * Sin(5 * theta)
        'vydotdot is the acceleration of water in the Y direction
        Uxdot = (Uydot * AA) * AA * beta + Uxdot
        ' Uydot is reused to hold the sinh–cos sum with n² weights, which is scaled by c²β and
        ' subtracted for the vertical result.
        Uydot = 1 * dphi1dx * SinH(1 * beta * s) * Cos(1 * theta)
        Uydot = Uydot + (4 * dphi2dx) * SinH(2 * beta * s) * Cos(2 * theta)
        Uydot = Uydot + (9 * dphi3dx) * SinH(3 * beta * s) * Cos(3 * theta)
        Uydot = Uydot + (16 * dphi4dx) * SinH(4 * beta * s) * Cos(4 * theta)
        Uydot = Uydot + (25 * dphi5dx) * SinH(5 * beta * s) * Cos(5 * theta)

        Vxdot = (-AA * AA * beta) * Uydot + Vxdot

        'Stuff in this bit is used to calculate the pressure
        Temp_var = -u * AA
        ' Eta is reused here as c², not as a surface elevation.
        Eta = AA * AA
        Gamma = Temp_var / Eta + 0.5 * ((u * u) / Eta + (v * v) / Eta)
        ' This works out to P = ρg(D − s) + ρcu − ρ(u² + v²)/2: hydrostatic pressure below still
        ' water plus the velocity terms. Example: at the still-water level with u = v = 0 the
        ' pressure is 0.
        Gamma = 1 - (s / D) - ((Eta / Temp_g / D) * Gamma)
        Pressure = Temp_rho * Temp_g * D * Gamma

        'Assign variables values
        u_dot = Uxdot
        v_dot = Vxdot


    End Sub
    ''' <summary>
    ''' Returns (λ²C3 + λ⁴C4)/β, the same expression Stokes5th computes inline for KK_star.
    ''' </summary>
    Private Sub calc_k(ByRef lambda As Double, ByRef beta As Double, ByRef D As Double, ByRef C3 As Double, ByRef C4 As Double, ByRef k As Double)
        '#####################################################################################################################################################################
        'calc_k
        '#####################################################################################################################################################################
        'This routine calculates the wave number inferred from the dispersion
        'relation, "k".

        Dim t As Double

        t = (lambda ^ 2 * C3 + lambda ^ 4 * C4) / beta
        k = t

    End Sub
    Private Sub calc_phi(
    ByRef lambda As Double, ByRef beta As Double, _
    ByRef Celerity As Double, _
    ByRef A11 As Double, ByRef A13 As Double, ByRef A15 As Double, _
    ByRef A22 As Double, ByRef A24 As Double, _
    ByRef A33 As Double, ByRef A35 As Double, _
    ByRef A44 As Double, _
    ByRef A55 As Double, ByRef phi() As Double)

        'This routine calculates the velocity potential, "phi(X,Y)".
        Dim lam2 As Double, lam3 As Double, lam4 As Double, lam5 As Double

        lam2 = lambda ^ 2
        lam3 = lam2 * lambda
        lam4 = lam3 * lambda
        lam5 = lam4 * lambda
        ' Harmonic n collects its λⁿ and λⁿ⁺² terms up to fifth order, so phi(4) and phi(5) each
        ' have a single term.
        phi(1) = lambda * A11 + lam3 * A13 + lam5 * A15
        phi(2) = lam2 * A22 + lam4 * A24
        phi(3) = lam3 * A33 + lam5 * A35
        phi(4) = lam4 * A44
        phi(5) = lam5 * A55

    End Sub
    Private Sub calc_eta(
    ByRef lambda As Double, ByRef beta As Double, _
    ByRef B22 As Double, ByRef B24 As Double, _
    ByRef B33 As Double, ByRef B35 As Double, _
    ByRef B44 As Double, _
    ByRef B55 As Double, _
    ByRef eta() As Double)

        'This routine calculates the surface elevation, "eta", using the
        'wave length,"lambda", and wave number "beta".  The expressions of eta are
        'neither dimensionless nor dimensional.
        Dim lam2 As Double, lam3 As Double, lam4 As Double, lam5 As Double, i As Short

        lam2 = lambda ^ 2
        lam3 = lam2 * lambda
        lam4 = lam3 * lambda
        lam5 = lam4 * lambda

        ' Before scaling, the first-harmonic elevation amplitude is λ itself.
        eta(1) = lambda
        eta(2) = lam2 * B22 + lam4 * B24
        eta(3) = lam3 * B33 + lam5 * B35
        eta(4) = lam4 * B44
        eta(5) = lam5 * B55

        ' Dividing by beta turns the k-scaled amplitudes into lengths. Example: λ=0.14 and β=0.028
        ' per metre give a first-harmonic amplitude of 5 m.
        For i = 1 To 5
            eta(i) = eta(i) / beta
        Next i

    End Sub

    ''' <summary>
    ''' Sums the five harmonics into the elevation Y above still water and its x-derivative; eta
    ''' must already be in length units from calc_eta.
    ''' </summary>
    Private Sub calc_y(ByRef eta() As Double, ByRef beta As Double, ByRef theta As Double, ByRef Y As Double, ByRef slope As Double)
        Dim i As Short

        'This routine calculates the surface elevation, called "Y", using the
        'phase angle "theta" wave length,"lambda", and wave number "beta".  The expression for Y
        'is dimensional.
        Y = 0
        slope = 0

        For i = 1 To 5
            Y = Y + eta(i) * Cos(i * theta)
            slope = slope - i * eta(i) * Sin(i * theta)
        Next i
        ' Multiplying by beta converts the derivative in θ into one in x, since θ = βx.
        slope = slope * beta

    End Sub
    ''' <summary>
    ''' Built from Exp; if an error is raised, the handler exits and the result stays at its default
    ''' of 0.
    ''' </summary>
    Private Function SinH(ByRef X As Double) As Double
        'This function calculates the hyperbolic sine function, "SinH(X)".

            On Error GoTo L0
            SinH = (System.Math.Exp(X) - System.Math.Exp(-X)) / 2
            On Error GoTo 0
            Exit Function
L0:
            Exit Function
    End Function

    Private Function TanH(ByRef X As Double) As Double
        'This FUNCTION calculates the hyperbolic tangent function, "TanH(X)".

            On Error GoTo L0
            ' tanh = (eˣ − e⁻ˣ)/(eˣ + e⁻ˣ), which lies between −1 and 1; the dispersion iterations
            ' rely on it staying below 1 for finite depth.
            TanH = (System.Math.Exp(X) - System.Math.Exp(-X)) / (System.Math.Exp(X) + System.Math.Exp(-X))
            On Error GoTo 0
            Exit Function
L0:
            Exit Function
    End Function
    Private Function CosH(ByRef X As Double) As Double
        'This FUNCTION calculates the hyperbolic cosine function, "CosH(X)".

            On Error GoTo L0
            CosH = (System.Math.Exp(X) + System.Math.Exp(-X)) / 2
            On Error GoTo 0
            Exit Function
L0:
            Exit Function
    End Function

End Class
