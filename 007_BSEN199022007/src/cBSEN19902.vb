Option Explicit On
''' <summary>
''' Tubular (CHS) member code check to BS EN ISO 19902:2007 clause 13: tension, compression
''' (column and local buckling), bending, beam and torsional shear, hoop buckling under hydrostatic
''' pressure, ring stiffeners, and the combined checks of 13.3 (no hydrostatic pressure) and 13.4
''' (with hydrostatic pressure). Each action has its own partial resistance factor γR.
''' Units: section in mm, loads in kN and kN.m (axial load + compression), stresses in MPa,
''' wave and depth data in m. Results are utilisations, γR × stress / strength.
''' </summary>
Friend Class cBSEN19902

#Region "Class Variables"
    ''' <summary>
    ''' Section geometry in mm. CodeCheck reads Depth and tweb as the tube diameter D and wall
    ''' thickness t, plus Area, Zxx, Sxx, rxx and ryy, so it must be set before CodeCheck runs.
    ''' </summary>
    Private mS As cSectionProperties
    ''' <summary>
    ''' Effective lengths in mm. A value of zero makes fnc_fe return 0, so no amplification is
    ''' applied for that axis, and gives λ = 0, so fc equals fyc.
    ''' </summary>
    Private mLcolY, mLcolZ As Double
    Private mCmy, mCmz As Double
    Private mFy As Double
    ''' <summary>
    ''' Design actions: axial in kN (positive is compression), moments in kN.m and shear in kN. The
    ''' sign of mPd alone chooses the tension or compression branch of 13.3 and 13.4. Zero takes the
    ''' compression branch.
    ''' </summary>
    Private mPd, mMdy, mMdz, mMdtor, mVd As Double
    Private mHaveALSload As Boolean
    ''' <summary>
    ''' True routes CodeCheck through 13.2.6 and 13.4. False routes it through 13.3, and mIR15 and
    ''' mIR20 are then left out of the pass test.
    ''' </summary>
    Private mApplyHydro As Boolean
    ''' <summary>
    ''' Wave length and height, still water depth and member depth, all in m. A wave length of zero
    ''' or less drops the wave term, so the head equals the member depth.
    ''' </summary>
    Private mWaveL, mWaveH, mSWD, mMemberDepth As Double
    Private mGammafG1 As Double
    Private mCapForceIsInPd As Boolean
    ''' <summary>
    ''' Each utilisation multiplies its stress ratio by one of these factors, so a factor of 1.0
    ''' gives the plain stress/strength ratio.
    ''' </summary>
    Private mGammaRt, mGammaRc, mGammaRb, mGammaRv, mGammaRh As Double
    ''' <summary>
    ''' Spacing of ring stiffeners in mm. Zero makes hoop buckling use the larger effective length
    ''' as L, and makes the required ring inertia Ic zero.
    ''' </summary>
    Private mRingSpacing As Double, mRingType As String = "INT"
    ''' <summary>
    ''' Ring web thickness, web depth, flange thickness and flange width in mm. The ring is checked
    ''' only when both web thickness and web depth are above zero.
    ''' </summary>
    Private mRingtw, mRingWebD, mRingTf, mRingBf As Double

    ''' <summary>
    ''' Both collections hold cMessage objects. CodeCheck does not clear them, so repeated calls on
    ''' one instance append to the same collections.
    ''' </summary>
    Private mErrors As New Collection
    Private mWarnings As New Collection
    ''' <summary>
    ''' Rebuilt by each CodeCheck call. AddCalcDetails appends one line at a time.
    ''' </summary>
    Private mCalcDetails As String = ""

    'stresses (MPa)
    Private mfa, mfmy, mfmz, mfbres, mfvb, mfvt As Double
    ''' <summary>
    ''' Strengths and stresses found during the check: elastic local buckling, local buckling
    ''' strength, bending strength, elastic hoop buckling, hoop strength and hoop stress, all in
    ''' MPa.
    ''' </summary>
    Private mfxe, mfyc, mfb, mfhe, mfh, mfsh As Double
    ''' <summary>
    ''' Set only on the hydrostatic route: design head in m and factored pressure in kPa.
    ''' </summary>
    Private mHz, mP As Double

    'ratios
    Private mIR1, mIR2, mIR3, mIR4, mIR5, mIR6 As Double
    Private mIR10, mIR11, mIR15, mIR20 As Double
    ''' <summary>
    ''' Only Check_13_4_18 sets this, to True. Nothing in this class sets it back to False, so it
    ''' stays True for later calls on the same instance.
    ''' </summary>
    Private mHydro_13_4_17_Used As Boolean
    Private mRingExists As Boolean
    Private mPasses As Boolean
#End Region

#Region "Class Constants"
    ''' <summary>
    ''' N/mm², which equals MPa, so stresses and E share units in every ratio.
    ''' </summary>
    Private Const mE_Young As Integer = 210000  'N/mm2
    Private Const mCx As Double = 0.3           'elastic critical buckling coefficient (13.2.3.3)
    ''' <summary>
    ''' With gravity this gives 1025 × 9.81 = 10055.25 Pa per metre of head, which CodeCheck later
    ''' divides by 1000 to get kPa.
    ''' </summary>
    Private Const mRhoWater As Double = 1025    'sea water kg/m3
    Private Const mGravity As Double = 9.81
    Private Const mTitle As String = "BS EN ISO 19902:2007"
    ''' <summary>
    ''' Greek letters used only in the text of the calculation report.
    ''' </summary>
    Private mchrGamma As String = "Ɣ", mchrLambda As String = "λ", mchrMu As String = "μ", mchrSigma As String = "σ"
#End Region

#Region "Properties"
    ''' <summary>
    ''' Inputs are write-only properties. CodeCheck reads only what has been set, and any unset
    ''' numeric input is 0.
    ''' </summary>
    Public WriteOnly Property Section As cSectionProperties
        Set(ByVal value As cSectionProperties)
            mS = value
        End Set
    End Property
    ''' <summary>
    ''' kN with compression positive. GetElasticStresses converts it to MPa through × 1000 / Area.
    ''' </summary>
    Public WriteOnly Property Pdaxial As Double
        Set(ByVal value As Double)
            mPd = value
        End Set
    End Property
    Public WriteOnly Property MdMajor As Double
        Set(ByVal value As Double)
            mMdy = value
        End Set
    End Property
    Public WriteOnly Property MdMinor As Double
        Set(ByVal value As Double)
            mMdz = value
        End Set
    End Property
    Public WriteOnly Property MdTorsion As Double
        Set(ByVal value As Double)
            mMdtor = value
        End Set
    End Property
    ''' <summary>
    ''' Only the magnitude is used. GetElasticStresses takes Abs before finding τb.
    ''' </summary>
    Public WriteOnly Property VSd As Double
        Set(ByVal value As Double)
            mVd = value
        End Set
    End Property
    Public WriteOnly Property HaveALSload As Boolean
        Set(ByVal value As Boolean)
            mHaveALSload = value
        End Set
    End Property
    Public WriteOnly Property ApplyHydrostaticLoad As Boolean
        Set(ByVal value As Boolean)
            mApplyHydro = value
        End Set
    End Property
    ''' <summary>
    ''' Used to form the wave number 2π / L. Zero or less turns off the wave contribution to the
    ''' head.
    ''' </summary>
    Public WriteOnly Property WaveLength As Double
        Set(ByVal value As Double)
            mWaveL = value
        End Set
    End Property
    Public WriteOnly Property WaveHeight As Double
        Set(ByVal value As Double)
            mWaveH = value
        End Set
    End Property
    Public WriteOnly Property StillWaterDepth As Double
        Set(ByVal value As Double)
            mSWD = value
        End Set
    End Property
    ''' <summary>Depth of the member below still water level (m, positive down).</summary>
    Public WriteOnly Property MemberDepth As Double
        Set(ByVal value As Double)
            mMemberDepth = value
        End Set
    End Property
    ''' <summary>
    ''' Load factor that multiplies the hydrostatic pressure, so 1.0 gives the unfactored pressure.
    ''' </summary>
    Public WriteOnly Property GammafG1 As Double
        Set(ByVal value As Double)
            mGammafG1 = value
        End Set
    End Property
    ''' <summary>True: the design axial load includes the capped-end hydrostatic force (method B).</summary>
    Public WriteOnly Property HydrostaticCapForceIsInPd As Boolean
        Set(ByVal value As Boolean)
            mCapForceIsInPd = value
        End Set
    End Property
    Public WriteOnly Property GammaRt As Double
        Set(ByVal value As Double)
            mGammaRt = value
        End Set
    End Property
    Public WriteOnly Property GammaRc As Double
        Set(ByVal value As Double)
            mGammaRc = value
        End Set
    End Property
    Public WriteOnly Property GammaRb As Double
        Set(ByVal value As Double)
            mGammaRb = value
        End Set
    End Property
    Public WriteOnly Property GammaRv As Double
        Set(ByVal value As Double)
            mGammaRv = value
        End Set
    End Property
    Public WriteOnly Property GammaRh As Double
        Set(ByVal value As Double)
            mGammaRh = value
        End Set
    End Property
    Public WriteOnly Property RingSpacing As Double
        Set(ByVal value As Double)
            mRingSpacing = value
        End Set
    End Property
    ''' <summary>"INT" (internal, the default) or "EXT" (external).</summary>
    Public WriteOnly Property RingType As String
        Set(ByVal value As String)
            mRingType = value
        End Set
    End Property
    Public WriteOnly Property RingWebT As Double
        Set(ByVal value As Double)
            mRingtw = value
        End Set
    End Property
    Public WriteOnly Property RingWebD As Double
        Set(ByVal value As Double)
            mRingWebD = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeT As Double
        Set(ByVal value As Double)
            mRingTf = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeB As Double
        Set(ByVal value As Double)
            mRingBf = value
        End Set
    End Property
    Public WriteOnly Property Cmy As Double
        Set(ByVal value As Double)
            mCmy = value
        End Set
    End Property
    Public WriteOnly Property Cmz As Double
        Set(ByVal value As Double)
            mCmz = value
        End Set
    End Property
    ''' <summary>Effective (buckling) length about y-y, K L in mm.</summary>
    Public WriteOnly Property LcolY As Double
        Set(ByVal value As Double)
            mLcolY = value
        End Set
    End Property
    Public WriteOnly Property LcolZ As Double
        Set(ByVal value As Double)
            mLcolZ = value
        End Set
    End Property
    ''' <summary>
    ''' The only input that can also be read back.
    ''' </summary>
    Public Property Fy As Double
        Get
            Fy = mFy
        End Get
        Set(ByVal value As Double)
            mFy = value
        End Set
    End Property

    Public ReadOnly Property Title As String
        Get
            Title = mTitle
        End Get
    End Property
    Public ReadOnly Property CalcDetails As String
        Get
            CalcDetails = mCalcDetails
        End Get
    End Property
    Public ReadOnly Property ErrorsCollection As Collection
        Get
            ErrorsCollection = mErrors
        End Get
    End Property
    Public ReadOnly Property WarningsCollection As Collection
        Get
            WarningsCollection = mWarnings
        End Get
    End Property

    ''' <summary>
    ''' The stress getters return the values from the last CodeCheck call, in MPa. The axial stress
    ''' is negative for tension.
    ''' </summary>
    Public ReadOnly Property StressD_fdax As Double
        Get
            StressD_fdax = mfa
        End Get
    End Property
    Public ReadOnly Property StressD_fdmy As Double
        Get
            StressD_fdmy = mfmy
        End Get
    End Property
    Public ReadOnly Property StressD_fdmz As Double
        Get
            StressD_fdmz = mfmz
        End Get
    End Property
    Public ReadOnly Property StressD_fdbres As Double
        Get
            StressD_fdbres = mfbres
        End Get
    End Property
    Public ReadOnly Property StressD_fdvb As Double
        Get
            StressD_fdvb = mfvb
        End Get
    End Property
    Public ReadOnly Property StressD_fdvt As Double
        Get
            StressD_fdvt = mfvt
        End Get
    End Property

    ''' <summary>Axial term of (13.3-2), (13.3-7), (13.4-12) or (13.4-19).</summary>
    Public ReadOnly Property ir1 As Double
        Get
            ir1 = mIR1
        End Get
    End Property
    ''' <summary>Bending term of (13.3-2), (13.3-7), (13.4-12) or (13.4-19).</summary>
    Public ReadOnly Property ir2 As Double
        Get
            ir2 = mIR2
        End Get
    End Property
    ''' <summary>Axial term of the local strength check (13.3-8) or (13.4-20).</summary>
    Public ReadOnly Property ir3 As Double
        Get
            ir3 = mIR3
        End Get
    End Property
    ''' <summary>Bending term of (13.3-8) or (13.4-20).</summary>
    Public ReadOnly Property ir4 As Double
        Get
            ir4 = mIR4
        End Get
    End Property
    ''' <summary>Axial term of (13.4-18).</summary>
    Public ReadOnly Property ir5 As Double
        Get
            ir5 = mIR5
        End Get
    End Property
    ''' <summary>Hoop term of (13.4-18).</summary>
    Public ReadOnly Property ir6 As Double
        Get
            ir6 = mIR6
        End Get
    End Property
    ''' <summary>Beam shear (13.2-17).</summary>
    Public ReadOnly Property ir10 As Double
        Get
            ir10 = mIR10
        End Get
    End Property
    ''' <summary>Torsional shear (13.2-19).</summary>
    Public ReadOnly Property ir11 As Double
        Get
            ir11 = mIR11
        End Get
    End Property
    ''' <summary>Hoop buckling γR,h σh / fh.</summary>
    Public ReadOnly Property ir15 As Double
        Get
            ir15 = mIR15
        End Get
    End Property
    ''' <summary>Ring stiffener, required Ic / ring I.</summary>
    Public ReadOnly Property ir20 As Double
        Get
            ir20 = mIR20
        End Get
    End Property
    Public ReadOnly Property Hydro_13_4_17_Used As Boolean
        Get
            Hydro_13_4_17_Used = mHydro_13_4_17_Used
        End Get
    End Property
    ''' <summary>Factored hydrostatic pressure p (kPa), (13.2-20).</summary>
    Public ReadOnly Property HydroDesignPressure As Double
        Get
            HydroDesignPressure = mP
        End Get
    End Property
    ''' <summary>Design hydrostatic head Hz (m).</summary>
    Public ReadOnly Property HydroHz As Double
        Get
            HydroHz = mHz
        End Get
    End Property
    Public ReadOnly Property RingExists As Boolean
        Get
            RingExists = mRingExists
        End Get
    End Property
    ''' <summary>
    ''' Set at the end of CodeCheck from the capped ratios. The ring ratio counts only when the
    ''' hydrostatic route is on.
    ''' </summary>
    Public ReadOnly Property MemberPassesUnityChecks As Boolean
        Get
            MemberPassesUnityChecks = mPasses
        End Get
    End Property
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Order matters. GetElasticStresses must run first because every later step reads mfa, mfmy,
    ''' mfmz or mfbres. Local buckling sets mfyc before column buckling uses it. Bending sets mfb
    ''' before the combined checks. The hydrostatic step sets mfh, mfsh and mfhe before 13.4 reads
    ''' them.
    ''' </summary>
    Public Sub CodeCheck()
        mCalcDetails = ""
        AddCalcDetails(mTitle & "   clause 13, tubular members")
        AddCalcDetails("Section = " & mS.ID & "    D = " & mS.Depth & "    t = " & mS.tweb & "    D/t = " & Format(mS.Depth / mS.tweb, "0.0"))
        AddCalcDetails("fy = " & mFy & "    E = " & mE_Young)
        AddCalcDetails(mchrGamma & "R,t = " & mGammaRt & "   " & mchrGamma & "R,c = " & mGammaRc & "   " & mchrGamma & "R,b = " & mGammaRb & _
                       "   " & mchrGamma & "R,v = " & mGammaRv & "   " & mchrGamma & "R,h = " & mGammaRh)
        AddCalcDetails("Design loads:  P (kN, + compression) = " & mPd & "   My = " & mMdy & "   Mz = " & mMdz & "   Mvt = " & mMdtor & "   V = " & mVd & vbCrLf)

        GetElasticStresses()
        c13_2_3_3_LocalBuckling()
        c13_2_4_Bending()
        c13_2_5_Shear()

        If mApplyHydro Then
            c13_2_6_Hydrostatic()
            c13_4_CombinedWithHydro()
        Else
            c13_3_CombinedNoHydro()
        End If

        ' Caps every ratio at 99.99 before the pass test, so a huge or divide-by-zero ratio still
        ' reads as a failure above 1.0.
        SetIRlimits()

        'all unity checks
        mPasses = Math.Max(mIR10, mIR11) <= 1.0 And mIR1 + mIR2 <= 1.0 And mIR3 + mIR4 <= 1.0
        ' Hoop buckling and the ring ratio join the test only on the hydrostatic route. mIR20
        ' stays 0 when no ring exists.
        If mApplyHydro Then mPasses = mPasses And mIR15 <= 1.0 And mIR20 <= 1.0
        ' The interaction of (13.4-18) counts only once Check_13_4_18 has actually applied it.
        If mHydro_13_4_17_Used Then mPasses = mPasses And mIR5 + mIR6 <= 1.0
        AddCalcDetails(vbCrLf & IIf(mPasses, "All unity checks <= 1.0", "A unity check exceeds 1.0"))
    End Sub
#End Region

#Region "Private Methods"
    Private Sub GetElasticStresses()
        Dim D As Double = mS.Depth, t As Double = mS.tweb
        ' Polar moment of the tube. For example, D = 500 and t = 20 give π/32 × (500⁴ − 460⁴) ≈
        ' 1.740E9 mm⁴.
        Dim Ip As Double = Math.PI / 32 * (D ^ 4 - (D - 2 * t) ^ 4)

        ' kN × 1000 gives N, and N / mm² gives MPa. For example, P = 1000 kN on 30000 mm² gives
        ' 33.3 MPa. A negative P gives a negative (tensile) stress.
        mfa = mPd * 1000 / mS.Area
        ' kN.m × 10⁶ gives N.mm, and N.mm / mm³ gives MPa. Both moments use Zxx, treating the
        ' section as having one elastic modulus about every axis, as a circular tube does.
        mfmy = mMdy * 10 ^ 6 / mS.Zxx
        mfmz = mMdz * 10 ^ 6 / mS.Zxx
        ' Bending of a round tube is combined as a vector, so σb = √(σb,y² + σb,z²). For example,
        ' 30 and 40 give 50.
        mfbres = Math.Sqrt(mfmy ^ 2 + mfmz ^ 2)
        mfvb = 2 * Math.Abs(mVd) * 1000 / mS.Area                 'beam shear 2V/A
        ' With Ip = 1.740E9 mm⁴, D = 500 mm and Mvt = 100 kN.m, this gives 1E8 × 500 / 3.48E9 ≈
        ' 14.37 MPa.
        mfvt = Math.Abs(mMdtor) * 10 ^ 6 * D / (2 * Ip)           'torsion Mvt D/(2 Ip)

        AddCalcDetails("Design stresses (MPa)")
        AddCalcDetails(mchrSigma & "a = " & Format(mfa, "0.00") & "   " & mchrSigma & "b,y = " & Format(mfmy, "0.00") & _
                       "   " & mchrSigma & "b,z = " & Format(mfmz, "0.00") & "   " & mchrSigma & "b = " & Format(mfbres, "0.00"))
        AddCalcDetails("τb = 2V/A = " & Format(mfvb, "0.00") & "   τt = Mvt D/(2Ip) = " & Format(mfvt, "0.00") & vbCrLf)
    End Sub

    Private Sub c13_2_3_3_LocalBuckling()
        'elastic local buckling stress and local buckling strength
        mfxe = 2 * mCx * mE_Young * mS.tweb / mS.Depth
        ' For example, D = 500, t = 20 gives fxe = 2 × 0.3 × 210000 × 20/500 = 5040 and fy/fxe =
        ' 355/5040 = 0.070, so fyc = fy. D = 1000, t = 10 gives fxe = 1260 and a ratio of 0.282,
        ' so fyc = (1.047 − 0.077) × 355 ≈ 344.3.
        If mFy / mfxe <= 0.17 Then
            mfyc = mFy
        Else
            mfyc = (1.047 - 0.274 * mFy / mfxe) * mFy
        End If
        AddCalcDetails("13.2.3.3 Local buckling")
        AddCalcDetails("fxe = 2 Cx E t/D = " & Format(mfxe, "0.00") & "   fy/fxe = " & Format(mFy / mfxe, "0.000"))
        AddCalcDetails("fyc = " & Format(mfyc, "0.00") & vbCrLf)
    End Sub

    ''' <summary>Column buckling strength fc (13.2.3.2) for slenderness λ.</summary>
    Private Function fnc_fc(ByVal lambda As Double) As Double
        ' The two branches almost meet at λ = 1.34: the first gives 0.5008 fyc and the second
        ' 0.5012 fyc.
        If lambda <= 1.34 Then
            fnc_fc = (1 - 0.278 * lambda ^ 2) * mfyc
        Else
            fnc_fc = 0.9 / lambda ^ 2 * mfyc
        End If
    End Function

    ''' <summary>λ = K L/(π r) (fyc/E)^0.5.</summary>
    Private Function fnc_lambda(ByVal Lcol As Double, ByVal r As Double) As Double
        ' For example, K L = 10000 mm, r = 170 mm and fyc = 355 give 10000/534.1 × 0.0411 ≈ 0.770,
        ' so fnc_fc returns (1 − 0.278 × 0.593) × 355 ≈ 296.5 MPa.
        fnc_lambda = Lcol / (Math.PI * r) * Math.Sqrt(mfyc / mE_Young)
    End Function

    ''' <summary>Euler stress π²E/(K L/r)²; 0 when no length is given (no amplification).</summary>
    Private Function fnc_fe(ByVal Lcol As Double, ByVal r As Double) As Double
        ' For example, K L/r = 10000/170 = 58.8 gives π² × 210000 / 3460 ≈ 599 MPa.
        If Lcol > 0 Then fnc_fe = Math.PI ^ 2 * mE_Young / (Lcol / r) ^ 2 Else fnc_fe = 0
    End Function

    ''' <summary>Cm σb / (1 − σc/fe), the amplified bending stress of 13.3.3 and 13.4.3.</summary>
    Private Function fnc_Amplified(ByVal Cm As Double, ByVal fb As Double, ByVal fc As Double, ByVal fe As Double) As Double
        ' With no Euler stress, only Cm is applied. When the axial stress reaches fe, the divisor
        ' would be zero or negative, so an error is recorded and a large stress is returned
        ' instead. Otherwise Cm = 0.85, σb = 100, σc = 33.3 and fe = 599 give 85 / 0.944 ≈ 90.0.
        If fe <= 0 Then
            fnc_Amplified = Cm * fb
        ElseIf fc >= fe Then
            mErrors.Add(NewMessage("Axial stress >= Euler stress fe: member unstable"))
            fnc_Amplified = 99.99 * mfb
        Else
            fnc_Amplified = Cm * fb / (1 - fc / fe)
        End If
    End Function

    Private Sub c13_2_4_Bending()
        ' The D/t slenderness term fy D/(E t). For example, fy = 355, D = 500, t = 20 gives
        ' 177500/4200000 = 0.0423, which is under 0.0517, so fb = (Zp/Ze) fy.
        Dim r As Double = mFy * mS.Depth / (mE_Young * mS.tweb)
        Dim Zratio As Double = mS.Sxx / mS.Zxx
        Dim Msg As String
        If r <= 0.0517 Then
            mfb = Zratio * mFy
            Msg = "fyD/Et <= 0.0517"
        ElseIf r <= 0.1034 Then
            mfb = (1.13 - 2.58 * r) * Zratio * mFy
            Msg = "0.0517 < fyD/Et <= 0.1034"
        Else
            mfb = (0.94 - 0.76 * r) * Zratio * mFy
            Msg = "0.1034 < fyD/Et <= 120 fy/E"
            ' Only a warning: fb is still computed from the last branch and the check carries on.
            If r > 120 * mFy / mE_Young Then mWarnings.Add(NewMessage("fyD/Et > 120 fy/E, outside 13.2.4"))
        End If
        AddCalcDetails("13.2.4 Bending")
        AddCalcDetails("fyD/Et = " & Format(r, "0.0000") & "  (" & Msg & ")   Zp/Ze = " & Format(Zratio, "0.000"))
        AddCalcDetails("fb = " & Format(mfb, "0.00") & vbCrLf)
    End Sub

    Private Sub c13_2_5_Shear()
        ' For example, fy = 355 gives fv ≈ 205.0 MPa.
        Dim fv As Double = mFy / Math.Sqrt(3)
        mIR10 = mGammaRv * mfvb / fv
        mIR11 = mGammaRv * mfvt / fv
        AddCalcDetails("13.2.5 Shear   fv = fy/" & ChrW(8730) & "3 = " & Format(fv, "0.00"))
        AddCalcDetails("(13.2-17) beam shear       Um,b = " & mchrGamma & "R,v τb/fv = " & Format(mIR10, "0.00"))
        AddCalcDetails("(13.2-19) torsional shear  Um,t = " & mchrGamma & "R,v τt/fv = " & Format(mIR11, "0.00") & vbCrLf)
    End Sub

    Private Sub c13_3_CombinedNoHydro()
        ' Tension is P < 0. mfa is then negative, so −mfa is the positive tensile stress set
        ' against ft = fy.
        If mPd < 0 Then
            '13.3.2 axial tension and bending, ft = fy
            mIR1 = mGammaRt * -mfa / mFy
            mIR2 = mGammaRb * mfbres / mfb
            AddCalcDetails("13.3.2 Axial tension and bending")
            AddCalcDetails("(13.3-2) " & mchrGamma & "R,t " & mchrSigma & "t/fy + " & mchrGamma & "R,b " & mchrSigma & "b/fb = " & _
                           Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00"))
        Else
            '13.3.3 axial compression and bending
            Dim sc As Double = mfa
            ' Each axis uses its own length and radius of gyration. The larger slenderness gives
            ' the single column strength fc.
            Dim ly As Double = fnc_lambda(mLcolY, mS.rxx), lz As Double = fnc_lambda(mLcolZ, mS.ryy)
            Dim fc As Double = fnc_fc(Math.Max(ly, lz))
            Dim fey As Double = fnc_fe(mLcolY, mS.rxx), fez As Double = fnc_fe(mLcolZ, mS.ryy)
            ' Each axis is amplified separately by its own Cm and Euler stress, and then the two
            ' are combined as a vector for (13.3-7).
            Dim by As Double = fnc_Amplified(mCmy, mfmy, sc, fey), bz As Double = fnc_Amplified(mCmz, mfmz, sc, fez)

            mIR1 = mGammaRc * sc / fc
            mIR2 = mGammaRb / mfb * Math.Sqrt(by ^ 2 + bz ^ 2)
            ' The local strength check uses fyc and unamplified bending, unlike the column check
            ' just above.
            mIR3 = mGammaRc * sc / mfyc
            mIR4 = mGammaRb * mfbres / mfb

            AddCalcDetails("13.2.3.2 Column buckling")
            AddCalcDetails(mchrLambda & "y = " & Format(ly, "0.000") & "   " & mchrLambda & "z = " & Format(lz, "0.000") & "   fc = " & Format(fc, "0.00"))
            AddCalcDetails("fe,y = " & Format(fey, "0.00") & "   fe,z = " & Format(fez, "0.00") & "   Cmy = " & mCmy & "   Cmz = " & mCmz & vbCrLf)
            AddCalcDetails("13.3.3 Axial compression and bending")
            AddCalcDetails("(13.3-7) " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00"))
            AddCalcDetails("(13.3-8) " & Format(mIR3, "0.00") & " + " & Format(mIR4, "0.00") & " = " & Format(mIR3 + mIR4, "0.00"))
        End If
    End Sub

    Private Sub c13_2_6_Hydrostatic()
        Dim D As Double = mS.Depth, t As Double = mS.tweb
        Dim L, mu, Ch As Double

        '13.2.6.1 design head and pressure (depth positive down)
        If mWaveL > 0 Then
            ' k is the wave number, 2π / wave length, in 1/m.
            Dim k As Double = 2 * Math.PI / mWaveL
            ' Head is depth plus half the wave height, decayed with depth. For example, SWD = 50,
            ' depth = 20, L = 100, H = 10 give k = 0.0628 and a cosh ratio of 3.369/11.592 =
            ' 0.291, so Hz = 20 + 5 × 0.291 ≈ 21.45 m.
            mHz = mMemberDepth + mWaveH / 2 * Math.Cosh(k * (mSWD - mMemberDepth)) / Math.Cosh(k * mSWD)
        Else
            mHz = mMemberDepth
        End If
        ' ρ g Hz is in Pa, and /1000 gives kPa. For example, γf,G1 = 1.0 and Hz = 21.45 give about
        ' 215.7 kPa.
        mP = mGammafG1 * mRhoWater * mGravity * mHz / 1000    'kPa
        ' kPa / 1000 gives MPa. For example, p = 215.7 kPa with D = 500 and t = 20 gives 0.2157 ×
        ' 500/40 ≈ 2.70 MPa.
        mfsh = mP / 1000 * D / (2 * t)                         'hoop stress σh = pD/2t

        '13.2.6.2 hoop buckling, L between rings or the member length
        If mRingSpacing > 0 Then L = mRingSpacing Else L = Math.Max(mLcolY, mLcolZ)
        ' μ grows with L. For example, L = 10000, D = 500, t = 20 gives 20 × √50 ≈ 141.4.
        mu = L / D * Math.Sqrt(2 * D / t)
        ' Ch is chosen from μ against D/t. In the example D/t = 25, so μ = 141.4 ≥ 40 takes the
        ' first branch: Ch = 0.44 × 20/500 = 0.0176.
        If mu >= 1.6 * D / t Then
            Ch = 0.44 * t / D
        ElseIf mu >= 0.825 * D / t Then
            Ch = 0.44 * t / D + 0.21 * (D / t) ^ 3 / mu ^ 4
        ElseIf mu >= 1.5 Then
            Ch = 0.737 / (mu - 0.579)
        Else
            Ch = 0.8
        End If
        mfhe = 2 * Ch * mE_Young * t / D
        ' Elastic hoop buckling above 2.44 fy is capped at fy. Between 0.55 and 2.44 fy it follows
        ' the power curve, still capped at fy. Below that the elastic value is used.
        If mfhe > 2.44 * mFy Then
            mfh = mFy
        ElseIf mfhe > 0.55 * mFy Then
            mfh = Math.Min(0.7 * mFy * (mfhe / mFy) ^ 0.4, mFy)
        Else
            mfh = mfhe
        End If
        mIR15 = mGammaRh * mfsh / mfh

        AddCalcDetails(vbCrLf & "13.2.6 Hydrostatic pressure")
        AddCalcDetails("Hz = " & Format(mHz, "0.00") & " m    (13.2-20) p = " & mchrGamma & "f,G1 " & ChrW(961) & "w g Hz = " & Format(mP, "0.00") & " kPa")
        AddCalcDetails(mchrSigma & "h = pD/2t = " & Format(mfsh, "0.00"))
        AddCalcDetails("L = " & L & "   " & mchrMu & " = " & Format(mu, "0.00") & "   Ch = " & Format(Ch, "0.0000"))
        AddCalcDetails("fhe = " & Format(mfhe, "0.00") & "   fh = " & Format(mfh, "0.00"))
        AddCalcDetails("13.2.6.2 hoop buckling " & mchrGamma & "R,h " & mchrSigma & "h/fh = " & Format(mIR15, "0.00"))

        ' Both web dimensions must be positive. A flange is optional, and its terms are zero when
        ' omitted.
        mRingExists = mRingtw > 0 And mRingWebD > 0
        If mRingExists Then c13_2_6_3_Rings()
    End Sub

    Private Sub c13_2_6_3_Rings()
        'composite ring: shell effective width 1.1 (Dt)^0.5 (not over the ring spacing), web, flange
        Dim t As Double = mS.tweb
        ' Effective shell width 1.1 √(D t). For example, D = 500, t = 20 gives 110 mm. It is cut
        ' down to the ring spacing when the spacing is smaller.
        Dim h As Double = 1.1 * Math.Sqrt(mS.Depth * t)
        If mRingSpacing > 0 And h > mRingSpacing Then h = mRingSpacing
        Dim Ac, xbar, Iring, Ic, Dr As Double
        Ac = h * t + mRingWebD * mRingtw + mRingBf * mRingTf
        'centroid measured from the shell face away from the ring
        xbar = (h * t * t / 2 + mRingtw * mRingWebD * (t + mRingWebD / 2) + mRingBf * mRingTf * (t + mRingWebD + mRingTf / 2)) / Ac
        ' Parallel-axis sum for the shell strip, the web and the flange about the composite
        ' centroid xbar.
        Iring = h * t ^ 3 / 12 + h * t * (xbar - t / 2) ^ 2 _
              + mRingtw * mRingWebD ^ 3 / 12 + mRingtw * mRingWebD * (t + mRingWebD / 2 - xbar) ^ 2 _
              + mRingBf * mRingTf ^ 3 / 12 + mRingBf * mRingTf * (t + mRingWebD + mRingTf / 2 - xbar) ^ 2
        'external rings: D to the centroid of the composite ring
        If UCase(mRingType) = "EXT" Then Dr = mS.Depth - 2 * t + 2 * xbar Else Dr = mS.Depth
        ' Uses mfhe from c13_2_6_Hydrostatic, so this must run after it. A ring spacing of zero
        ' makes Ic, and therefore the ratio, zero.
        Ic = t * mRingSpacing * Dr ^ 2 * mfhe / (8 * mE_Young)
        mIR20 = Ic / Iring

        AddCalcDetails("13.2.6.3 Ring stiffeners (" & mRingType & ")  Lr = " & mRingSpacing)
        AddCalcDetails("shell width = " & Format(h, "0.0") & "   ring I = " & Format(Iring, "0.00E+00") & "   D used = " & Format(Dr, "0.0"))
        AddCalcDetails("(13.2-33) Ic = t Lr D" & ChrW(178) & " fhe/8E = " & Format(Ic, "0.00E+00") & "   Ic/I = " & Format(mIR20, "0.00"))
        'ring proportions
        If mRingWebD / mRingtw > 1.1 * Math.Sqrt(mE_Young / mFy) Then mWarnings.Add(NewMessage("Ring web h/tw > 1.1 (E/fy)^0.5"))
        ' The flange ratio is tested only when a flange thickness is given, which avoids dividing
        ' by zero.
        If mRingTf > 0 And mRingBf / mRingTf > 0.3 * Math.Sqrt(mE_Young / mFy) Then mWarnings.Add(NewMessage("Ring flange b/tf > 0.3 (E/fy)^0.5"))
    End Sub

    Private Sub c13_4_CombinedWithHydro()
        Dim B, eta, aa, fth, fbh, sq, sx As Double
        ' B is the hoop utilisation, capped at 1.0, which reduces axial and bending strengths
        ' below.
        B = Math.Min(mGammaRh * mfsh / mfh, 1.0)
        ' η = 5 − 4 fh/fy, so fh = fy gives η = 1.
        eta = 5 - 4 * mfh / mFy
        ' For example, B = 0.5 and η = 1 give √(1 + 0.0225 − 0.25) − 0.15 ≈ 0.729, so ft,h and
        ' fb,h are about 73% of fy and fb.
        aa = Math.Sqrt(1 + 0.09 * B ^ 2 - B ^ (2 * eta)) - 0.3 * B
        fth = mFy * aa
        fbh = mfb * aa
        ' Axial compression that the end-cap pressure adds, taken as half the hoop stress.
        sq = 0.5 * mfsh             'capped-end axial compressive stress

        AddCalcDetails(vbCrLf & "13.4 Combined forces with hydrostatic pressure")
        AddCalcDetails("B = " & Format(B, "0.000") & "   " & ChrW(951) & " = " & Format(eta, "0.000") & "   ft,h = " & Format(fth, "0.00") & "   fb,h = " & Format(fbh, "0.00"))
        AddCalcDetails(mchrSigma & "q = 0.5 " & mchrSigma & "h = " & Format(sq, "0.00") & IIf(mCapForceIsInPd, "   (cap force in P, method B)", "   (cap force not in P, method A)"))

        If mPd < 0 Then
            '13.4.2 axial tension, bending and hydrostatic pressure
            Dim stc As Double = -mfa
            ' When the cap force is not already in P (method A), it is subtracted from the tension
            ' here.
            If Not mCapForceIsInPd Then stc = stc - sq
            mIR2 = mGammaRb * mfbres / fbh
            ' Net tension uses ft,h. Otherwise the cap stress has turned the member into net
            ' compression, which is checked against fyc, and (13.4-18) may also apply.
            If stc >= 0 Then
                mIR1 = mGammaRt * stc / fth
                AddCalcDetails("13.4.2 (13.4-12) " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00"))
            Else
                'the capped-end stress exceeds the tension: net compression
                mIR1 = mGammaRc * -stc / mfyc
                AddCalcDetails("13.4.2 net compression " & Format(-stc, "0.00") & "   " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00"))
                ' Total longitudinal compression: the net axial compression plus the resultant
                ' bending.
                sx = -stc + mfbres
                Check_13_4_18(sx)
            End If
        Else
            '13.4.3 axial compression, bending and hydrostatic pressure
            Dim sc As Double = mfa
            ' Method A keeps the column stress as P/A and adds σq for local buckling. Method B
            ' removes σq from the column stress because it is already in P.
            Dim scol As Double = sc                   'stress for column buckling
            Dim sloc As Double = sc + sq              'stress for local buckling
            If mCapForceIsInPd Then
                scol = sc - sq
                sloc = sc
            End If
            Dim ly As Double = fnc_lambda(mLcolY, mS.rxx), lz As Double = fnc_lambda(mLcolZ, mS.ryy)
            ' The column strength with hydrostatic pressure depends on the governing slenderness
            ' and on σq.
            Dim fch As Double = fnc_fch(Math.Max(ly, lz), sq)
            Dim fey As Double = fnc_fe(mLcolY, mS.rxx), fez As Double = fnc_fe(mLcolZ, mS.ryy)
            ' When the column stress is not compressive, mIR1 and mIR2 keep their earlier values.
            If scol > 0 Then
                Dim by As Double = fnc_Amplified(mCmy, mfmy, scol, fey), bz As Double = fnc_Amplified(mCmz, mfmz, scol, fez)
                mIR1 = mGammaRc * scol / fch
                mIR2 = mGammaRb / fbh * Math.Sqrt(by ^ 2 + bz ^ 2)
            End If
            mIR3 = mGammaRc * sloc / mfyc
            mIR4 = mGammaRb * mfbres / fbh
            AddCalcDetails(mchrLambda & " = " & Format(Math.Max(ly, lz), "0.000") & "   fc,h = " & Format(fch, "0.00"))
            AddCalcDetails("13.4.3 (13.4-19) " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00"))
            AddCalcDetails("13.4.3 (13.4-20) " & Format(mIR3, "0.00") & " + " & Format(mIR4, "0.00") & " = " & Format(mIR3 + mIR4, "0.00"))
            ' Longitudinal compression for (13.4-18) is the local-buckling axial stress plus the
            ' resultant bending.
            sx = sloc + mfbres
            Check_13_4_18(sx)
        End If
    End Sub

    ''' <summary>Column buckling strength under hydrostatic pressure fc,h (13.4.3).</summary>
    Private Function fnc_fch(ByVal lambda As Double, ByVal sq As Double) As Double
        ' q is the capped-end stress as a fraction of fyc.
        Dim q As Double = sq / mfyc
        Dim a As Double = 1 - 0.278 * lambda ^ 2
        ' At 2q ≥ 1 the buckling formulas no longer apply. An error is recorded and a tiny
        ' strength is returned, so mIR1 becomes large and SetIRlimits caps it at 99.99.
        If 2 * q >= 1 Then
            mErrors.Add(NewMessage("2 " & mchrSigma & "q/fyc >= 1: local buckling under hydrostatic pressure"))
            fnc_fch = 0.001
        ElseIf lambda < 1.34 / Math.Sqrt(1 - 2 * q) Then
            fnc_fch = 0.5 * mfyc * (a - 2 * q + Math.Sqrt(a ^ 2 + 1.12 * lambda ^ 2 * q))
        Else
            fnc_fch = 0.9 * mfyc / lambda ^ 2
        End If
    End Function

    ''' <summary>(13.4-18), needed when σx > 0.5 fhe/γR,h and fxe/γR,c > 0.5 fhe/γR,h.</summary>
    Private Sub Check_13_4_18(ByVal sx As Double)
        ' Threshold of half the elastic hoop buckling stress, divided by γR,h.
        Dim lim As Double = 0.5 * mfhe / mGammaRh
        AddCalcDetails(mchrSigma & "x = " & Format(sx, "0.00") & "   0.5 fhe/" & mchrGamma & "R,h = " & Format(lim, "0.00") & "   fxe/" & mchrGamma & "R,c = " & Format(mfxe / mGammaRc, "0.00"))
        ' (13.4-18) applies only when both σx and fxe/γR,c exceed the threshold. Otherwise mIR5
        ' and mIR6 keep their earlier values.
        If sx > lim And mfxe / mGammaRc > lim Then
            mHydro_13_4_17_Used = True
            ' Fraction of the range from the threshold up to fxe/γR,c that σx uses.
            mIR5 = (sx - lim) / (mfxe / mGammaRc - lim)
            mIR6 = (mGammaRh * mfsh / mfhe) ^ 2
            AddCalcDetails("(13.4-18) " & Format(mIR5, "0.00") & " + " & Format(mIR6, "0.00") & " = " & Format(mIR5 + mIR6, "0.00"))
        End If
    End Sub

    Private Sub SetIRlimits()
        ' The 99.99 cap limits the number shown in reports. Any capped ratio still fails the unity
        ' test in CodeCheck.
        If mIR1 > 99.99 Then mIR1 = 99.99
        If mIR2 > 99.99 Then mIR2 = 99.99
        If mIR3 > 99.99 Then mIR3 = 99.99
        If mIR4 > 99.99 Then mIR4 = 99.99
        If mIR5 > 99.99 Then mIR5 = 99.99
        If mIR6 > 99.99 Then mIR6 = 99.99
        If mIR10 > 99.99 Then mIR10 = 99.99
        If mIR11 > 99.99 Then mIR11 = 99.99
        If mIR15 > 99.99 Then mIR15 = 99.99
        If mIR20 > 99.99 Then mIR20 = 99.99
    End Sub

    ''' <summary>
    ''' Wraps text in a cMessage for the error and warning collections.
    ''' </summary>
    Private Function NewMessage(ByVal txt As String) As cMessage
        NewMessage = New cMessage
        NewMessage.Message = txt
    End Function

    Private Sub AddCalcDetails(ByVal s As String)
        ' Each entry becomes its own line. Entries that start or end with vbCrLf leave blank lines
        ' between report sections.
        mCalcDetails = mCalcDetails & s & vbCrLf
    End Sub
#End Region

End Class
