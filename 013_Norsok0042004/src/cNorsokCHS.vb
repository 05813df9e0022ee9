' Checks a circular hollow steel member against the NORSOK N-004 design rules. Callers set the
' section, column lengths, moment factors, yield stress, design loads and, optionally, hydrostatic
' pressure and ring stiffener sizes through write-only properties, then call CodeCheck. CodeCheck
' turns the loads into elastic stresses and derives elastic and characteristic buckling stresses.
' It then picks a material factor and computes the basic resistances. After that it follows either
' the hydrostatic path (hoop buckling, ring check, combined hydro equations) or the plain path
' (combined loads and shear interaction). Results come back through read-only resistances, the ir
' ratios, the equation labels in the message strings, and a text log in CalcDetails. The private
' routines share all intermediate values through the m-prefixed fields, so the order in which
' CodeCheck calls them matters.
Option Strict On

Friend Class cNorsokCHS
    Event InputDataError(ByRef Description As String)
#Region "Constants, strings, variables"
    '        ALS...   NOT DEFINED IN CODE/SPECIFIC.....PROBABLY NOT NEEDED
    ' Warping effects NOT DEFINED IN CODE/SPECIFIC.....PROBABLY NOT NEEDED

    Public Property HaveALSload() As Boolean
        Get
            ' When true, every resistance uses a factor of 1.0: the computed material factor, and
            ' also the fixed 1.15 used for tension and shear.
            Return mHaveALSload
        End Get
        Set(ByVal value As Boolean)
            mHaveALSload = value
        End Set
    End Property

    Public WriteOnly Property Section() As cSectionProperties
        Set(ByVal value As cSectionProperties)
            ' The section supplies depth, wall thickness, area, radii of gyration and section
            ' moduli. It is read without a null test, so it must be set before CodeCheck.
            mS = value
        End Set
    End Property
    Public ReadOnly Property YoungsModulus() As Double
        Get
            Return mE_Young
        End Get
    End Property
    Public WriteOnly Property LcolY() As Double
        Set(ByVal value As Double)
            ' Compared with the radius of gyration to get slenderness. A zero length skips moment
            ' amplification in the combined checks. Because the shell length takes the smaller of
            ' the two column lengths, a zero here also makes that length zero, which falls in the
            ' mu < 1.5 case.
            mLcolY = value
        End Set
    End Property
    Public WriteOnly Property LcolZ() As Double
        Set(ByVal value As Double)
            mLcolZ = value
        End Set
    End Property
    Public WriteOnly Property Cmy() As Double
        Set(ByVal value As Double)
            ' Multiplies the major-axis moment or bending stress in the amplified combined
            ' equations. The minor-axis factor below does the same for the other axis.
            mCmy = value
        End Set
    End Property
    Public WriteOnly Property Cmz() As Double
        Set(ByVal value As Double)
            mCmz = value
        End Set
    End Property
    Public Property Fy() As Double
        Get
            Return mFy
        End Get
        Set(ByVal value As Double)
            mFy = value
        End Set
    End Property
    Public WriteOnly Property Pdaxial() As Double
        Set(ByVal value As Double)
            ' Design axial force in kN. Both the plain and the hydro combined checks treat a
            ' negative value as tension and zero or positive as compression.
            mNsd = value
        End Set
    End Property
    Public WriteOnly Property MdMinor() As Double
        Set(ByVal value As Double)
            ' Minor-axis design moment in kNm. It becomes Mz.Sd and, through Welz, the minor
            ' bending stress.
            mMzsd = value
        End Set
    End Property
    Public WriteOnly Property MdMajor() As Double
        Set(ByVal value As Double)
            ' Major-axis design moment in kNm. It becomes My.Sd and, through Wely, the major
            ' bending stress.
            mMysd = value
        End Set
    End Property
    Public WriteOnly Property MdTorsion() As Double
        Set(ByVal value As Double)
            ' Design torsion in kNm. On the plain path any nonzero value, of either sign, sends
            ' the shear interaction to the torsion-reduced form.
            mMtsd = value
        End Set
    End Property
    Public WriteOnly Property VSd() As Double
        Set(ByVal value As Double)
            mVsd = value
        End Set
    End Property
    Public WriteOnly Property ApplyHydrostaticLoad() As Boolean
        Set(ByVal value As Boolean)
            ' Chooses between the hydrostatic path and the plain path in CodeCheck. It also
            ' decides whether ring spacing may shorten the shell length.
            mApplyHydro = value
        End Set
    End Property
    Public WriteOnly Property HydrostaticPressure() As Double
        Set(ByVal value As Double)
            ' Factored pressure in kPa. It is divided by 1000 to get MPa for the hoop stress, and
            ' multiplied by the end area in square metres to get the cap force in kN.
            mHydroPressure = value
        End Set
    End Property
    Public WriteOnly Property HydrostaticCapForceInNsd() As Boolean
        Set(ByVal value As Boolean)
            ' When true, the cap force is taken as already inside N.Sd, so CodeCheck zeroes the
            ' separate cap force and the hydro checks use method B. When false, CodeCheck computes
            ' the cap force itself, overwriting any value set through HydrostaticCapForce.
            mHydroCapForceInNsd = value
        End Set
    End Property
    Public WriteOnly Property RingType() As String
        Set(ByVal value As String)
            ' Compared case-insensitively with "EXT". Any other value is handled as an internal
            ' ring, both for the required inertia and for the ring weight perimeters.
            mRingType = value
        End Set
    End Property
    Public WriteOnly Property RingSpacing() As Double
        Set(ByVal value As Double)
            ' Ring spacing limits the shell length for hoop buckling on the hydro path. It also
            ' caps the effective shell width in the ring check and enters the required ring
            ' inertia linearly.
            mRingSpacing = value
        End Set
    End Property

    Public WriteOnly Property RingWebT() As Double
        Set(ByVal value As Double)
            mRingtw = value
        End Set
    End Property
    Public WriteOnly Property RingWebD() As Double
        Set(ByVal value As Double)
            mRingWebD = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeT() As Double
        Set(ByVal value As Double)
            mRingTf = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeB() As Double
        Set(ByVal value As Double)
            mRingBf = value
        End Set
    End Property
    Public ReadOnly Property RingExists() As Boolean
        Get
            ' Only the web thickness decides here. CodeCheck also needs a positive web depth
            ' before it runs the ring check.
            If mRingtw > 0 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    Public ReadOnly Property Title() As String
        Get
            Return mTitle
        End Get
    End Property
    Public ReadOnly Property CalcDetails() As String
        Get
            Return mCalcDetails
        End Get
    End Property

    Public ReadOnly Property GammaM() As Double
        Get
            ' Value from the last run: 1.0 for ALS loads, otherwise 1.15 to 1.45 from the
            ' slenderness found in cfnc6_3_7.
            Return mGammaM
        End Get
    End Property
    Public ReadOnly Property NtRd() As Double
        Get
            ' After a hydro run this is the hoop-reduced tension resistance from c6_3_9_Hydro, not
            ' the plain value.
            Return mNtRd
        End Get
    End Property
    Public ReadOnly Property NcRd() As Double
        Get
            ' On the hydro path this is overwritten by the tension or compression hydro routines
            ' with fcl.Rd or fch.Rd based values.
            Return mNcRd
        End Get
    End Property
    Public ReadOnly Property NcyRd() As Double
        Get
            Return mNcyRd
        End Get
    End Property
    Public ReadOnly Property NczRd() As Double
        Get
            Return mNczRd
        End Get
    End Property
    Public ReadOnly Property MbendRd() As Double
        Get
            ' After a hydro run this is the reduced bending resistance from c6_3_9_Hydro, based on
            ' fmh.Rd and Wely.
            Return mMyRd
        End Get
    End Property

    Public ReadOnly Property MtorsionRd() As Double
        Get
            Return mMtRd
        End Get
    End Property

    Public ReadOnly Property VRd() As Double
        Get
            Return mVRd
        End Get
    End Property

    Public ReadOnly Property RingIc() As Double
        Get
            ' Required ring inertia from the last ring check. It is only written when the ring
            ' check runs, so otherwise it keeps its earlier value.
            Return mIcRing
        End Get
    End Property

    Public Property HydrostaticCapForce() As Double
        Get
            ' Cap force in kN. On the hydro path CodeCheck sets it to zero or recomputes it, so a
            ' value set here is only kept when hydro is off.
            Return mHydroCapForce
        End Get
        Set(ByVal value As Double)
            mHydroCapForce = value
        End Set
    End Property

    'Checks to see if the hydro check of equation 6.41 was used.
    Public ReadOnly Property Hydro_6_41_Used() As Boolean
        Get
            Return mChecking_6_41
        End Get
    End Property
    Public ReadOnly Property ir1() As Double
        Get
            ' The ir values are interaction ratios. CodeCheck resets them to zero, the chosen path
            ' fills some of them, and SetIRlimits caps all of them at 99.99 at the end.
            Return mIR1
        End Get
    End Property
    Public ReadOnly Property ir2() As Double
        Get
            Return mIR2
        End Get
    End Property
    Public ReadOnly Property ir3() As Double
        Get
            Return mIR3
        End Get
    End Property
    Public ReadOnly Property ir4() As Double
        Get
            Return mIR4
        End Get
    End Property
    Public ReadOnly Property ir5() As Double
        Get
            Return mIR5
        End Get
    End Property
    Public ReadOnly Property ir6() As Double
        Get
            Return mIR6
        End Get
    End Property
    Public ReadOnly Property ir7() As Double
        Get
            Return mIR7
        End Get
    End Property
    Public ReadOnly Property ir8() As Double
        Get
            Return mIR8
        End Get
    End Property
    Public ReadOnly Property ir9() As Double
        Get
            Return mIR9
        End Get
    End Property
    Public ReadOnly Property ir10() As Double
        Get
            Return mIR10
        End Get
    End Property
    Public ReadOnly Property ir11() As Double
        Get
            Return mIR11
        End Get
    End Property
    Public ReadOnly Property ir12() As Double
        Get
            Return mIR12
        End Get
    End Property
    Public ReadOnly Property ir20() As Double
        Get
            Return mIR20
        End Get
    End Property
    Public ReadOnly Property ir21() As Double
        Get
            Return mIR21
        End Get
    End Property
    Public ReadOnly Property ir22() As Double
        Get
            Return mIR22
        End Get
    End Property
    Public ReadOnly Property ir23() As Double
        Get
            Return mIR23
        End Get
    End Property
    Public ReadOnly Property msg1() As String
        Get
            ' The message fields hold the label of the equation each combined check used, such as
            ' "(6.31)". CodeCheck resets them to empty at the start of each run.
            Return mMsg1
        End Get
    End Property
    Public ReadOnly Property Msg2() As String
        Get
            Return mMsg2
        End Get
    End Property
    Public ReadOnly Property Msg3() As String
        Get
            Return mMsg3
        End Get
    End Property
    Public ReadOnly Property Msg4() As String
        Get
            Return mMsg4
        End Get
    End Property
    Public ReadOnly Property Msg5() As String
        Get
            Return mMsg5
        End Get
    End Property

    Public ReadOnly Property PassBackValue1() As Double
        Get
            ' Same value as RingIc.
            Return mIcRing
        End Get
    End Property
    Public ReadOnly Property PassBackValue2() As Double
        Get
            ' Elastic hoop buckling stress fhe in MPa from the last run.
            Return mfhe
        End Get
    End Property
    Public ReadOnly Property PassBackValue3() As String
        Get
            Return "Passback value 3"
        End Get
    End Property
    Public ReadOnly Property PassBackValue4() As String
        Get
            Return "Passback value 4"
        End Get
    End Property
    Public ReadOnly Property PassBackValue5() As String
        Get
            Return "Passback value 5"
        End Get
    End Property
#Region "Variables"
    ''' <summary>
    ''' Set by Check_6_41 only when both of its conditions hold. It is cleared at the start of
    ''' CodeCheck and whenever the conditions fail.
    ''' </summary>
    Private mChecking_6_41 As Boolean
    Private mS As cSectionProperties
    Private mLcolY As Double
    Private mLcolZ As Double
    ''' <summary>
    ''' Shell length for hoop buckling: the shorter column length, further cut to the ring spacing
    ''' when hydro applies and rings are spaced.
    ''' </summary>
    Private mLstiffeners As Double
    Private mCmy As Double
    Private mCmz As Double
    Private mFy As Double
    Private mNsd As Double
    Private mMzsd As Double
    Private mMysd As Double
    Private mMtsd As Double
    Private mVsd As Double
    Private mHydroPressure As Double
    Private mHydroCapForceInNsd As Boolean
    Private mHydroCapForce As Double
    Private mRingSpacing As Double
    Private mRingType As String
    Private mRingTf As Double
    Private mRingtw As Double
    Private mRingWebD As Double
    Private mRingBf As Double
    Private mApplyHydro As Boolean
    Private mHaveALSload As Boolean
    Private mAvshear As Double
    Private mVRd As Double
    Private mNtRd As Double
    Private mNcRd As Double
    Private mNcyRd As Double
    Private mNczRd As Double
    Private mMyRd As Double
    Private mMzRd As Double
    Private mMtRd As Double
    Private mNbyRd As Double
    Private mNbzRd As Double
    ''' <summary>
    ''' Inertia of the ring plus its effective shell strip about their combined neutral axis, in the
    ''' section's length units to the fourth power.
    ''' </summary>
    Private mRingI As Double
    Private mRingWeight As Double
    Private mIcRing As Double
    Private mfcle As Double      'Elastic Local Buckling Strength, Uniaxial Compression (N/mm2 or MPa)
    Private mfhe As Double       'Elastic Hoop Buckling Stress
    Private mfcl As Double       'Characteristic compressive resistance
    Private mfclRd As Double     'Design resistance of shell in compression with hydro
    Private mfm As Double        'Char Bending Resistance, shell
    Private mfh As Double        'Char hoop buckling resistance without hydro pressure
    Private mfhRd As Double      'Design Hoop Buckling Resistance
    Private mfthRd As Double     'Design hoop/tension resistance of shell, with Hydro
    Private mfmhRd As Double     'Design hoop/bending resistance 6.36
    Private mfaSd As Double      'Section stress, axial, from axial load only. Actually this is negative at compression = - mnsd*1000/area
    Private mfmySd As Double     'Bending stress, major axis
    Private mfmzSd As Double     'Bending stress, minor axis
    ''' <summary>
    ''' Hoop stress from the hydrostatic pressure, in MPa.
    ''' </summary>
    Private mfpSd As Double
    ''' <summary>
    ''' Torsional shear stress in the wall, in MPa, used to reduce fm in the torsion shear check.
    ''' </summary>
    Private mfvxx As Double
    Private mfcapSd As Double    'Element hydro cap force. +ve in tension
    Private mGammaM As Double    'Same value used for everything
    Private Const mcvL As Short = 1  'Conversion from mm to M. AS / Norsok full of references to mm so convert at last minute
    Private Const mcvW As Short = 1
    Private mTitle As String
    Private mIR2 As Double
    Private mIR1 As Double
    Private mIR3 As Double
    Private mIR5 As Double
    Private mIR4 As Double
    Private mIR6 As Double
    Private mIR8 As Double
    Private mIR7 As Double
    Private mIR9 As Double
    Private mIR11 As Double
    Private mIR10 As Double
    Private mIR12 As Double
    Private mIR22 As Double
    Private mIR20 As Double
    Private mIR21 As Double
    Private mIR23 As Double
    Private mCalcDetails As String
    Private mMsg4 As String
    Private mMsg2 As String
    Private mMsg1 As String
    Private mMsg3 As String
    Private mMsg5 As String
    ''' <summary>
    ''' E and G are fixed for steel.
    ''' </summary>
    Private Const mE_Young As Integer = 210000   '"Youngs Modulus For steel (MPa)
    Private Const mGshear As Integer = 80769     'G Shear Modulus for steel (MPa)
    ''' <summary>
    ''' Pi to eight decimals, used in place of Math.PI in every formula here.
    ''' </summary>
    Private Const mPi As Double = 3.14159265

    Private mchrGamma As String = "ɣ"        'Character "gamma".
    Private Sub AddCalcDetails(ByRef s As String)
        ' Every routine reports through this append, one line per call. CodeCheck empties the log
        ' before each run, so it holds only the latest check.
        mCalcDetails = mCalcDetails & s & vbCrLf
    End Sub
#End Region
#End Region
    Sub New()
        ' The title is fixed at construction and is not written into the log, which adds its own
        ' heading line.
        mTitle = "NORSOK N-004 Rev 2  2004"
    End Sub
    ''' <summary>
    ''' Runs the whole check in a fixed order. The cap force must be set before GetElasticStresses,
    ''' because fcap.Sd is derived from it. The stresses and buckling stresses must exist before the
    ''' material factor, which uses them. GammaM must be set before compression and bending, which
    ''' divide by it. The ratio, message and flag fields are cleared here, so none keeps its value
    ''' from an earlier run on the same instance.
    ''' </summary>
    Public Sub CodeCheck()
        Dim DataError As Boolean
        ' As shown, CheckInputData always clears the flag, so the check always proceeds.
        CheckInputData(DataError)
        If DataError = True Then
            'Don't run the code.
        Else
            mCalcDetails = ""
            mIR1 = 0 : mIR2 = 0 : mIR3 = 0 : mIR4 = 0 : mIR5 = 0 : mIR6 = 0 : mIR7 = 0 : mIR8 = 0 : mIR9 = 0
            mIR10 = 0 : mIR11 = 0 : mIR12 = 0 : mIR20 = 0 : mIR21 = 0 : mIR22 = 0 : mIR23 = 0
            mMsg1 = "" : mMsg2 = "" : mMsg3 = "" : mMsg4 = "" : mMsg5 = "" : mChecking_6_41 = False
            Me.AddCalcDetails("NORSOK N-004 Rev 2 Oct 2004")
            Me.AddCalcDetails("Section = " & mS.ID)
            Me.AddCalcDetails("Steel yield = " & CStr(mFy))
            Me.AddCalcDetails("Design loads.")
            Me.AddCalcDetails("N.Sd (kN) = " & CStr(mNsd))
            Me.AddCalcDetails("My.Sd (kN) = " & CStr(mMysd))
            Me.AddCalcDetails("Mz.Sd (kN) = " & CStr(mMzsd))
            Me.AddCalcDetails("Mt.Sd (kN) = " & CStr(mMtsd))
            Me.AddCalcDetails("Vz.Sd (kN) = " & CStr(mVsd))
            If mApplyHydro Then
                Me.AddCalcDetails("Factored hydrostatic pressure:-")
                Me.AddCalcDetails("p.Sd (kPa, kN/m2) = " & Format(mHydroPressure, "0.00"))
                If mHydroCapForceInNsd = True Then
                    ' A zero cap force makes fcap.Sd zero, so the cap is not counted a second time
                    ' on top of N.Sd.
                    mHydroCapForce = 0
                    Me.AddCalcDetails("Cap load is included in N.Sd (and fa.Sd)")
                Else
                    ' Pressure in kPa times the end area in square metres gives kN. For example,
                    ' 500 kPa on a 1000 mm tube gives 500 × 0.7854 × 1.0 = 392.7 kN.
                    mHydroCapForce = mHydroPressure * mPi / 4 * (mS.Depth / 1000) ^ 2
                    Me.AddCalcDetails("Cap load is not included in N.Sd (or fa.Sd)")
                    Me.AddCalcDetails("Cap load (kN) = " & Format(mHydroCapForce, "0.000"))
                End If
            Else
                Me.AddCalcDetails("Hydro load not applied")
            End If
            Me.AddCalcDetails(" ")

            ' The stresses must exist before the material factor. fcap.Sd uses the cap force set
            ' just above.
            GetElasticStresses()
            GetElasticBucklingStresses()
            c6_3_7_materialfactor()
            ' fh.Rd needs the material factor, so it is computed after it. The hoop and hydro
            ' routines below divide by it.
            mfhRd = mfh / mGammaM
            Me.AddCalcDetails("6.3.6.   ")
            Me.AddCalcDetails("fh.Rd = " & Format(mfhRd, "0.00") & vbCrLf)
            ' Tension, compression and bending run on both paths. The hydro routines later
            ' overwrite Nt.Rd, Nc.Rd and M.Rd with hydro-reduced values.
            c6_3_2_tension()
            c6_3_3_compression()
            c6_3_4_bending()
            ' Shear and torsion ratios IR10 and IR12 are set here on both paths.
            c6_3_5_shear()
            If mApplyHydro Then
                c6_3_6_1_HoopBuckling()
                ' Both web thickness and web depth must be positive. A ring with only a thickness
                ' is skipped even though RingExists reports true.
                If mRingtw > 0 And mRingWebD > 0 Then
                    c6_3_6_2_RingStiff()
                End If
                c6_3_9_Hydro()
            Else
                ' The plain path needs fm from bending and V.Rd from shear, which have already
                ' run.
                c6_3_8_NoHydro()
                c6_3_8_4_shear()
            End If
            ' Runs last so every ratio written by either path is capped before it is read.
            SetIRlimits()
        End If
    End Sub

    Private Sub GetElasticBucklingStresses()
        Me.AddCalcDetails("Elastic buckling stresses")
        'Shape related elastic buckling properties are stored in the various
        'geometry derived classes
        'First, get the ones which only depend on geoetry and material, and
        'not the applied stresses
        Dim c As Double = 0.3
        Dim Dt As Double            'Diameter/thickness ratio
        ' fcle = 2·0.3·E·t/D in MPa. For D = 1000 mm and t = 10 mm this is 0.6 × 210000 × 0.01 =
        ' 1260 MPa.
        mfcle = 2 * c * mE_Young * mS.tweb / mS.Depth  '(eq 6.4)
        'all elastic stresses are stored in MPa


        Dt = mS.Depth / mS.tweb
        'All unsupported lengths (eg mLcolY, etc are preset to zero if they don't exist (eg a simple node with no length)
        'Ring spacing is set equal to zero if rings are not present.
        mLstiffeners = Math.Min(mLcolY, mLcolZ)
        ' Ring spacing shortens the length only on the hydro path. A zero spacing means no rings
        ' and is ignored.
        If mApplyHydro And mRingSpacing > 0 Then
            mLstiffeners = Math.Min(mLstiffeners, mRingSpacing)
        End If

        'From Norsok (6.5.3)
        Dim mu As Double = mLstiffeners / (mS.Depth) * System.Math.Sqrt(2 * Dt)
        Dim Cd As Double
        ' The four ranges cover every real mu, so only NaN falls through, leaving Cd at zero.
        ' Example: D/t = 100 with L = 10000 mm and D = 1000 mm gives mu = 10 × sqrt(200) = 141.4.
        ' That is below 160 but not below 82.5, so case b) gives Cd = 0.0044 + 0.21 × 10^6 / (4 ×
        ' 10^8) = 0.004925.
        If mu >= 1.6 * Dt Then
            Cd = 0.44 / Dt                                      'a)
        ElseIf mu >= 0.825 * Dt Then
            Cd = 0.44 / Dt + 0.21 * Dt ^ 3 / mu ^ 4        'b)
        ElseIf mu >= 1.5 Then
            Cd = 0.737 / (mu - 0.579)                      'c)
        ElseIf mu < 1.5 Then
            Cd = 0.8                                           'd)
        Else
            MsgBox("cNorsokCHS, fall through in GetElasticBucklingStresses, mu")
        End If
        ' With Cd = 0.004925 and D/t = 100, fhe = 2 × 0.004925 × 210000 / 100 ≈ 20.7 MPa.
        mfhe = 2 * Cd * mE_Young / Dt   'Table 2 and equation 6.16
        'Calculate the buckling stress.
        mfcl = fnc_fcl()           'In Norsok section 6.3.3 as 'fcl' or fc in EC3
        'Hoop stress
        Select Case mfhe
            ' For fy = 355 the bounds are 866.2 and 195.25 MPa, so fhe = 20.7 MPa takes the last
            ' case and fh = fhe. An fhe of 400 MPa would instead give 0.7 × 355 × (400/355)^0.4 ≈
            ' 260.6 MPa.
            Case Is > 2.44 * mFy
                mfh = mFy
            Case Is > 0.55 * mFy
                mfh = 0.7 * mFy * ((mfhe / (mFy)) ^ 0.4)    '(eq 6.19)
            Case Is <= 0.55 * mFy
                mfh = mfhe
            Case Else
                MsgBox("cNorsokCHS, Fallthrough in GetElasticStresses, fh")
        End Select
        Me.AddCalcDetails("fcle = " & Format(mfcle, "0.00"))
        Me.AddCalcDetails("fhe = " & Format(mfhe, "0.00") & "   (6.20)")         'eq 6.20
        Me.AddCalcDetails("fh = " & Format(mfh, "0.00") & "   fhe/fy =" & Format(mfh / mFy, "0.00"))
        Me.AddCalcDetails("mu = " & Format(mu, "0.00") & "   L = " & CStr(mLstiffeners) & "    Ch = " & Format(Cd, "0.0000")) 'equation 6.17
        Me.AddCalcDetails("fcl = " & Format(mfcl, "0.00") & vbCrLf)
    End Sub

    Private Sub c6_3_7_materialfactor()
        ' For ALS loads the factor is fixed at 1.0. Otherwise it depends on the elastic and
        ' buckling stresses, so this must run after both of those routines.
        If mHaveALSload Then
            'prepare for output in code check...
            Me.AddCalcDetails("6.3.7.   ")
            Me.AddCalcDetails("The design loads are ALS (accidental).")
            Me.AddCalcDetails(mchrGamma & ".M = 1.0 for all calculations" & vbCrLf)
            mGammaM = 1
        Else
            'Calculate the material factor
            mGammaM = cfnc6_3_7()
        End If
    End Sub
    Private Function cfnc6_3_7() As Double
        Dim GammaM As Double
        Dim lamda_s_ As Double
        Dim fa As Double
        ' Reduced slenderness for the axial part (fy over fcle) and for the hoop part (fy over
        ' fhe).
        Dim LambdaM As Double = Math.Pow(mFy / mfcle, 0.5)
        Dim LambdaH As Double = Math.Pow(mFy / mfhe, 0.5)
        ' fa.Sd is added with its sign, so a negative axial stress lowers the combined compressive
        ' stress used here.
        fa = mfaSd + Math.Sqrt(mfmySd ^ 2 + mfmzSd ^ 2)
        ' The axial part is weighted by fa/fcl and the hoop part by (fp/fh)^2. With no pressure
        ' the hoop part is zero and only the axial part counts.
        lamda_s_ = fa * LambdaM / mfcl + (mfpSd / mfh) ^ 2 * LambdaH
        Me.AddCalcDetails("6.3.7 Material factor")
        Me.AddCalcDetails("fc.Sd = " & Format(fa, "0.00") & "   fp.Sd = " & Format(mfpSd, "0.00"))
        ' The factor rises linearly from 1.15 at 0.5 to 1.45 at 1.0. For example, lambda_s = 0.75
        ' gives 0.85 + 0.45 = 1.30. Only NaN reaches the message box, leaving the result at zero.
        Select Case lamda_s_
            Case Is < 0.5
                GammaM = 1.15
            Case Is <= 1
                GammaM = 0.85 + 0.6 * lamda_s_
            Case Is > 1
                GammaM = 1.45
            Case Else
                MsgBox("NorsokCHS, fallthrough in GetGammaM")
        End Select
        Me.AddCalcDetails("LambdaS_ = " & Format(lamda_s_, "0.000"))
        Me.AddCalcDetails("fnc GammaM = " & Format(GammaM, "0.00") & vbCrLf)
        Return GammaM
    End Function

    Private Sub c6_3_2_tension()
        'check 6.3.2 tension
        Dim GammaM As Double
        ' Tension uses its own fixed factor rather than the computed GammaM.
        If mHaveALSload Then
            GammaM = 1.0#                     '6.3.2
        Else
            GammaM = 1.15                     '6.3.2
        End If
        ' Area in mm² times fy in MPa times 0.001 gives kN. For example, 19750 mm² at 355 MPa
        ' gives 7011.25 kN, and 7011.25 / 1.15 = 6096.7 kN.
        mNtRd = mS.Area * mFy * 0.001 / GammaM          'Eq 6.1
        ' Logged only on the plain path, since the hydro path replaces Nt.Rd and logs its own
        ' value.
        If mApplyHydro = False Then
            Me.AddCalcDetails("6.3.2 Axial tension")
            Me.AddCalcDetails("Nt.Rd =" & Format(mNtRd, "0.00") & "    gamma=" & GammaM & vbCrLf)
        End If

    End Sub

    Private Sub c6_3_3_compression()
        'Axial compression, hydrostatic not used
        Dim lamY As Double
        Dim lamZ As Double
        Dim lambdaBar As Double
        Dim FcmajorAxis As Double
        Dim FcMinorAxis As Double
        Dim FcReduced As Double
        'Calculate the reduced yield stress.
        'uses functions for other calculations
        lamY = mLcolY / (mPi * mS.ryy) * Math.Sqrt(mfcl / mE_Young)   'There are f = mfcl on both sides of the equation
        lamZ = mLcolZ / (mPi * mS.ryy) * Math.Sqrt(mfcl / mE_Young)   'There are f = mfcl on both sides of the equation
        ' The larger slenderness sets Nc.Rd, while Ncy.Rd and Ncz.Rd each use their own
        ' slenderness.
        lambdaBar = Math.Max(lamY, lamZ)
        FcReduced = fnc_fc(lambdaBar)
        FcmajorAxis = fnc_fc(lamY)
        FcMinorAxis = fnc_fc(lamZ)
        ' All three resistances divide by the computed GammaM, so the material factor must already
        ' be set.
        mNcRd = mS.Area * FcReduced * 0.001 / mGammaM
        mNcyRd = mS.Area * FcmajorAxis * 0.001 / mGammaM
        mNczRd = mS.Area * FcMinorAxis * 0.001 / mGammaM
        If mApplyHydro = False Then
            Me.AddCalcDetails("6.3.3 Axial compression")
            Me.AddCalcDetails("fy/fcle = " & Format(mFy / mfcle, "0.000"))
            Me.AddCalcDetails("lam_y =" & Format(lamY, "0.00") & "     lam_z =" & Format(lamZ, "0.00"))
            Me.AddCalcDetails("lambda_ =" & Format(lambdaBar, "0.00"))
            Me.AddCalcDetails("fc =" & Format(FcReduced, "0.00"))
            Me.AddCalcDetails("Nc.Rd =" & Format(mNcRd, "0.00") & "    gamma=" & Me.mGammaM & vbCrLf)
        End If
    End Sub

    Private Function fnc_fc(ByRef lambdabar As Double) As Double      'Eq 6.8, 6.10
        ' At or below 1.34 the parabola applies, above it the 0.9/λ² curve. At 1.34 they give
        ' 0.497 and 0.501 of fcl, so the switch is nearly continuous. λ = 1.0 gives 0.72 × fcl.
        If lambdabar <= 1.34 Then
            Return (1 - 0.28 * (lambdabar ^ 2)) * mfcl
        Else
            Return (0.9 / (lambdabar ^ 2)) * mfcl
        End If
    End Function
    Private Function fnc_fcl() As Double      'Eq 6.14, 6.15
        ' Depends on fcle, which GetElasticBucklingStresses sets just before calling this. Example
        ' with fy = 355: D = 508 mm and t = 12.7 mm give fcle = 3150 MPa and a ratio of 0.113, so
        ' fcl = fy. D = 1000 mm and t = 10 mm give a ratio of 0.282, so fcl = (1.047 − 0.077) ×
        ' 355 ≈ 344.3 MPa.
        If mFy / mfcle <= 0.17 Then
            Return mFy
        ElseIf mFy / mfcle <= 1.911 Then
            Return (1.047 - 0.274 * mFy / mfcle) * mFy
        Else
            Return mfcle
        End If
    End Function

    Private Sub c6_3_4_bending()

        Dim Resistance_class As Double
        Dim Eq As String
        ' For fy = 355 and D/t = 40 this is 355 × 40 / 210000 = 0.0676. That value selects (6.11)
        ' with factor 1.13 − 2.58 × 0.0676 = 0.956.
        Resistance_class = mFy * mS.Depth / (mE_Young * mS.tweb)   'for determining classification of cross section (eq 6.3)
        'It’s in the "RIGHT" circular hollow section if ≤0.0517 (eq 7.2 and Table 2)

        Select Case Resistance_class
            Case Is < 0.0517
                mfm = mS.Sxx / mS.Zxx * mFy
                Eq = "(6.10)"
            Case Is <= 0.1034
                mfm = (1.13 - 2.58 * Resistance_class) * mS.Sxx / mS.Zxx * mFy
                Eq = "(6.11)"
            ' The upper bound is 120 fy/E, which is 0.2029 for fy = 355.
            Case Is <= 120 * mFy / mE_Young
                mfm = (0.94 - 0.76 * Resistance_class) * mS.Syy / mS.Zxx * mFy
                Eq = "(6.12)"
            Case Is > 120 * mFy / mE_Young
                MsgBox("D/t * fy/E > 120. fm set = 10 MPa")
                mfm = 10
            ' Only NaN reaches this case, and End stops the whole application.
            Case Else
                MsgBox("NorsokCHS, Fall through in c6_3_4_bending", , "ERROR")
                End
        End Select

        ' fm in MPa times the modulus in mm³ times 10^-6 gives kNm.
        mMyRd = mfm * mS.Zxx * 0.000001 / mGammaM   'Eq 6.7 - convert m to mm
        ' The same resistance is used about both axes.
        mMzRd = mMyRd
        If mApplyHydro = False Then
            Me.AddCalcDetails("6.3.4 Bending")
            Me.AddCalcDetails("120 fy/E = " & Format(120 * mFy / mE_Young, "0.0000"))
            Me.AddCalcDetails("fyD/Et = " & Format(Resistance_class, "0.0000"))
            Me.AddCalcDetails("Z/W   = " & Format(mS.Sxx / mS.Zxx, "0.000"))
            Me.AddCalcDetails("fm = " & Format(mfm, "0.00"))
            Me.AddCalcDetails("M.Rd = " & Format(mMyRd, "0.00"))
            Me.AddCalcDetails("use eq. " & Eq & vbCrLf)
        End If
    End Sub
    Private Sub c6_3_5_shear()
        'See equation 6.9, tau .Rd for solid cross section eq 6.21
        Dim GammaM As Double
        If mHaveALSload Then
            GammaM = 1.0#                     '6.3.2
        Else
            GammaM = 1.15                     '6.3.2
        End If
        ' Gives kN. For example, 19750 mm² at 355 MPa with 1.15 gives 7011.25 / (3.464 × 1.15) ≈
        ' 1760 kN.
        mVRd = mS.Area * mFy * 0.001 / (2 * Math.Sqrt(3) * GammaM)  'Eq 6.9
        ' A resistance of zero or less, from zero area or yield, gives a ratio of 99.99 instead of
        ' a division.
        If mVRd > 0 Then
            mIR10 = mVsd / mVRd
        Else
            mIR10 = 99.99
        End If
        Me.AddCalcDetails("6.3.5 Shear")
        Me.AddCalcDetails("V.Rd = " & Format(mVRd, "0.00") & "    gamma=" & CStr(GammaM))
        Me.AddCalcDetails("V.Sd/V.Rd = " & Format(mIR10, "0.00") & vbCrLf)

        'torsion Eq 6.9 (simplified version)
        mMtRd = 2 * (mS.Imajor + mS.Iminor) * mFy * 0.000001 / (mS.Depth * Math.Sqrt(3) * GammaM)
        ' The torsion resistance is 2(Imajor + Iminor)/D times fy/√3, scaled by 10^-6 to kNm. The
        ' sign of the torsion does not matter because its absolute value is compared.
        If mMtRd > 0 Then
            mIR12 = Math.Abs(mMtsd) / mMtRd
        Else
            mIR12 = 99.99
        End If
        Me.AddCalcDetails("6.3.5 Torsion")
        Me.AddCalcDetails("Mt.Rd = " & Format(mMtRd, "0.00"))
        Me.AddCalcDetails("Mt.Sd/Mt.Rd = " & Format(mIR12, "0.00") & vbCrLf)
    End Sub

#Region "Subroutines for circular hollow sections under net internal overpressure"  'and axial tension

    Private Sub c6_3_6_1_HoopBuckling()
        'Hoop buckling
        mIR21 = (mfpSd / mfhRd)

        ' Capped at 99 here as well as later by SetIRlimits. A zero fh.Rd with positive pressure
        ' gives infinity, which this cap also catches. For example, fp.Sd = 25 MPa against fh.Rd =
        ' 18 MPa gives 1.39.
        If mIR21 > 99 Then
            mIR21 = 99
        End If
        'fp is found in GetElasticStresses...

        Me.AddCalcDetails("6.3.6 Hydrostatic pressure")
        Me.AddCalcDetails("eq (6.15)")
        Me.AddCalcDetails("fp.Sd/fh.Rd = " & Format(mIR21, "0.00"))
    End Sub

    ''' <summary>
    ''' Ring design to supress hoop buckling. Ref N-004, 6.3.6.2
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c6_3_6_2_RingStiff()
        Dim B As Double             'Width of shell acting with the ring
        Dim w As Double             'Area of ring and shell
        Dim Y As Double             'Distance to the neutral axis
        Dim Ix01 As Double
        Dim Ix02 As Double
        Dim Ix03 As Double
        Dim Ix04 As Double
        Dim Ix05 As Double
        Dim Ix06 As Double
        Dim Ix07 As Double
        Dim Ix08 As Double
        Me.AddCalcDetails("6.3.6.2 Ring design")
        Me.AddCalcDetails("web depth = " & Format(mRingWebD * mcvL, "0.00") & "    web thickness = " & Format(mRingtw * mcvL, "0.00"))
        Me.AddCalcDetails("flange width = " & Format(mRingBf * mcvL, "0.00") & "    flange thickness = " & Format(mRingTf * mcvL, "0.00"))
        '  The shell actively resists the hoop buckling and bending. NORSOK
        '  restricts the amount of the cylinder used (ref 6.5.4).

        B = 1.1 * Math.Sqrt(mS.Depth * mS.tweb)

        Me.AddCalcDetails("calculated shell width = " & Format(B * mcvL, "0.0"))
        ' The effective shell width 1.1·sqrt(D·t) gives 110 mm for D = 1000 mm and t = 10 mm. It
        ' is then cut to the ring spacing if that is smaller.
        If B > mRingSpacing Then
            B = mRingSpacing 'Limit B to space between rings.
        End If
        Me.AddCalcDetails("shell width used = " & Format(B * mcvL, "0.0") & "   (<=ring spacing/2)")

        w = B * mS.tweb + mRingWebD * mRingtw + mRingBf * mRingTf '1. Area total
        '2. First moments of area
        Ix01 = (B * mS.tweb ^ 2) / 2            'For wall
        ' Distances are measured from the shell face away from the ring. The wall centroid sits at
        ' t/2, the web at t + d/2 and the flange at t + d + tf/2.
        Ix02 = mRingtw * mRingWebD * (mRingWebD / 2 + mS.tweb)
        Ix03 = mRingBf * mRingTf * (mS.tweb + mRingWebD + mRingTf / 2)
        Y = (Ix01 + Ix02 + Ix03) / w        '3. Y bar
        Debug.Print("ring area = " & w & "   xbar = " & Y)

        '4. Inertia
        Ix04 = (B * mS.tweb ^ 3 / 12) + (B * mS.tweb * (Y - mS.tweb / 2) ^ 2)     'Wall
        ' Parallel-axis sums: each part adds its own inertia plus its area times the square of its
        ' centroid's distance from the neutral axis Y.
        Ix05 = (mRingtw * mRingWebD ^ 3) / 12
        Ix06 = mRingtw * mRingWebD * (mRingWebD / 2 + mS.tweb - Y) ^ 2          'Web
        Ix07 = (mRingBf * mRingTf ^ 3) / 12
        Ix08 = mRingBf * mRingTf * (mRingTf / 2 + mRingWebD + mS.tweb - Y) ^ 2  'Flange
        Debug.Print("wall I = " & Format(Ix04, "0.00"))
        Debug.Print("web I = " & Format(Ix05 + Ix06, "0.00"))
        Debug.Print("flange I = " & Format(Ix07 + Ix08, "0.00"))
        ' Combined inertia of shell strip, web and flange about their shared neutral axis. It is
        ' the denominator of the ratio below.
        mRingI = Ix04 + Ix05 + Ix06 + Ix07 + Ix08

        ' An external ring uses a diameter shifted by the neutral-axis distance, while an internal
        ' ring uses the shell depth directly.
        If UCase(mRingType) = "EXT" Then
            'Ext code: (Ext: The ring circumference is larger than the mS.Depth - tmax
            '(same as internal pressure)
            Dim Dnew As Double
            ' For example, D = 1000, t = 10 and Y = 60 give 1000 − 20 + 120 = 1100.
            Dnew = mS.Depth - (2 * mS.tweb) + (2 * Y)
            ' Required inertia t·Lr·D²·fhe/(8E). It grows linearly with ring spacing and with fhe,
            ' and with the square of the diameter.
            mIcRing = (1 / 8) * mS.tweb * mRingSpacing * (Dnew ^ 2) * mfhe / mE_Young
            '(6.21)
            Debug.Print("Dnew = " & Format(Dnew, "0.00"))
        Else
            'Int Code
            mIcRing = (0.125 * mfhe * mS.tweb * (mRingSpacing) * (mS.Depth ^ 2)) / mE_Young
            '(6.21)
        End If
        'Ring check.
        Me.AddCalcDetails("Ring I = " & Format(mRingI * mcvL, "0.00E+00"))
        Me.AddCalcDetails("Required ring Ic = " & Format(mIcRing * mcvL, "0.00E+00"))
        ' Required over provided inertia. A zero provided inertia gives infinity, which the cap
        ' just below limits to 99.99.
        mIR20 = mIcRing / mRingI
        Me.AddCalcDetails("Ratio Ic/I (<=1?)  = " & Format(mIR20, "0.00"))
        If mIR20 > 99.99 Then
            mIR20 = 99.99
        End If
        Dim RingWeight1 As Double
        Dim RingWeight2 As Double
        Dim RingPerimeter1 As Double
        Dim RingPerimeter2 As Double
        Const Density = 0.00000785 'kg/mm
        'Ring weight
        If UCase(mRingType) = "EXT" Then
            ' Each perimeter uses the diameter through the centre of that part: D ± d for the web
            ' and D ± (2d + tf) for the flange, with plus for external rings and minus for
            ' internal ones.
            RingPerimeter1 = (mS.Depth + mRingWebD)
        Else
            RingPerimeter1 = (mS.Depth - mRingWebD)
        End If
        RingWeight1 = mRingWebD * mRingtw * mPi * RingPerimeter1 * Density
        If UCase(mRingType) = "EXT" Then
            RingPerimeter2 = (mS.Depth + 2 * mRingWebD + mRingTf)
        Else
            RingPerimeter2 = (mS.Depth - 2 * mRingWebD - mRingTf)
        End If
        RingWeight2 = mRingTf * mRingBf * mPi * RingPerimeter2 * Density

        ' Each weight is part area times π times its centre diameter times the density constant.
        mRingWeight = RingWeight1 + RingWeight2
        Me.AddCalcDetails("weight of a ring (web+flange) = " & Format(mRingWeight * mcvL, "0.00") & " kg" & vbCrLf)

        'Pass critical ring data to interface
        Me.AddCalcDetails("eq (6.21)")

        Me.AddCalcDetails("Lr = " & CStr(mLstiffeners))
        Me.AddCalcDetails("Ic ring = " & Format(mIcRing, "#,0.00") & vbCrLf)
    End Sub

    Private Sub c6_3_8_NoHydro()

        Dim Ne As Double
        Dim NeZ As Double
        Dim M1 As Double
        Dim M23 As Double
        Dim Ncl As Double

        Me.AddCalcDetails("6.3.8 Combined loads without hydrostatic")
        ' A negative N.Sd is taken as tension. Its ratio is raised to the power 1.75 and added to
        ' the resultant moment ratio.
        If mNsd < 0 Then            'Tension
            Me.AddCalcDetails("6.3.8.1 Tension")
            Me.AddCalcDetails("N.Sd/Nt.Rd = " & Format(-mNsd / mNtRd, "0.00"))    'mNsd negative in tension
            Me.AddCalcDetails("My.Sd/M.Rd = " & Format(mMysd / mMyRd, "0.00"))
            Me.AddCalcDetails("Mz.Sd/M.Rd = " & Format(mMzsd / mMyRd, "0.00"))
            ' For example, a tension ratio of 0.5 becomes 0.5^1.75 ≈ 0.297.
            mIR1 = (-mNsd / mNtRd) ^ 1.75  'Nsd tension is negative.
            mIR2 = Math.Sqrt(mMysd ^ 2 + mMzsd ^ 2) / mMyRd
            Me.AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
            Me.AddCalcDetails("IR moment = " & Format(mIR2, "0.00"))
            Me.AddCalcDetails("Total(6.26) = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)

        Else
            ' Axial compression, hydrostatic not used
            Me.AddCalcDetails("6.3.8.2 Compression")
            '    #######Use calculations for mNcRd from previous code
            Ncl = mfcl * mS.Area * 0.001 / mGammaM  'Eq 6.1
            '   There are three equations 6.26 to 6.28
            mIR1 = mNsd / mNcRd                         'mNcRD = fcl.Ax / gammam
            ' A zero column length skips amplification and uses the factored moment directly.
            If mLcolY = 0 Then
                M1 = mCmy * mMysd
            Else
                ' Ne grows with area and falls with the square of slenderness. The moment is
                ' amplified by 1/(1 − N.Sd/Ne), so N.Sd near Ne makes the term very large.
                Ne = 2072.616919492145 * mS.Area / ((mLcolY / mS.ryy) ^ 2) '(eq. 6.6)
                M1 = mCmy * mMysd / (1 - (mNsd / Ne))
            End If
            If mLcolZ = 0 Then
                M23 = mCmz * mMzsd
            Else
                NeZ = 2072.616919492145 * mS.Area / ((mLcolZ / mS.ryy) ^ 2) '(eq. 6.6)
                M23 = mCmz * mMzsd / (1 - (mNsd / NeZ))
            End If
            ' Resultant of the two amplified moments, divided by the bending resistance.
            mIR2 = (1 / mMyRd) * (Math.Sqrt(M1 ^ 2 + M23 ^ 2))
            Me.AddCalcDetails("Eq 6.27")
            Me.AddCalcDetails("kLy/iy = " & Format(mLcolY / mS.ryy, "0.00") & "     kLz/iz = " & Format(mLcolZ / mS.ryy, "0.00"))
            Me.AddCalcDetails("Ney = " & Format(Ne, "0.00") & "     Nez = " & Format(NeZ, "0.00"))
            Me.AddCalcDetails("N.Sd/Nc.Rd = " & Format(mNsd / mNcRd, "0.00"))
            Me.AddCalcDetails("My term = " & Format(M1, "0.00"))
            Me.AddCalcDetails("Mz term = " & Format(M23, "0.00"))
            Me.AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
            Me.AddCalcDetails("IR moment = " & Format(mIR2, "0.00") & vbCrLf)
            Me.AddCalcDetails("Total(6.27) = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)

            'Check eq 6.28....
            mIR4 = mNsd / Ncl
            ' Eq 6.28 pairs N.Sd over Ncl, which has no column reduction, with the unamplified
            ' resultant moment.
            mIR5 = Math.Sqrt(mMysd ^ 2 + mMzsd ^ 2) / mMyRd
            Me.AddCalcDetails("Eq 6.28")
            Me.AddCalcDetails("Ncl.Rd = " & Format(Ncl, "0.00"))
            Me.AddCalcDetails("N.Sd/Ncl.Rd = " & Format(mIR4, "0.00"))
            Me.AddCalcDetails("My term = " & Format(mMysd / mMyRd, "0.00"))
            Me.AddCalcDetails("Mz term = " & Format(mMzsd / mMyRd, "0.00"))
            Me.AddCalcDetails("IR axial  = " & Format(mIR4, "0.00"))
            Me.AddCalcDetails("IR moment = " & Format(mIR5, "0.00") & vbCrLf)
            Me.AddCalcDetails("Total(6.28) = " & Format(mIR4 + mIR5, "0.00") & vbCrLf)
        End If
    End Sub
    Private Sub c6_3_9_Hydro()
        ' Axial compression, hydrostatic used. 
        ' Calculate the various combined case.
        'In von misses stress case, yield stress is replaced by maximum stress using 2.35*p*D/(2*t)
        'Also the equations tensile/axial stress and shear stress value are replaced by
        '(1+v)p/2 and p*D/2*t respectively ..... (1+v) = 1 has been assumed.
        Me.AddCalcDetails("6.3.9 Combined loads with hydrostatic")

        'The next few lines for the B & γ interaction equation factors
        ' Table 6.2 Designation for the different parameter
        Dim B As Double
        Dim Neta As Double
        Dim f As Double
        ' Example: fp.Sd/fh.Rd = 0.5 and fh/fy = 0.8 give B = 0.5 and Neta = 1.8.
        B = Math.Min(mfpSd / mfhRd, 1)                           ' 6.37
        Neta = 5 - (4 * mfh / mFy)                                ' 6.38
        ' With those values f = sqrt(1 + 0.0225 − 0.5^3.6) − 0.15 ≈ 0.82. Since B is capped at 1,
        ' the smallest f is sqrt(0.09) − 0.3 = 0, which makes both fth.Rd and fmh.Rd zero.
        f = Math.Sqrt(1 + 0.09 * (B ^ 2) - (B ^ (2 * Neta))) - 0.3 * B    ' 6.33

        ' The hoop reduction f scales the yield and bending strengths. fcl is only divided by the
        ' material factor.
        mfthRd = (mFy / mGammaM) * f                    ' 6.35
        mfmhRd = (mfm / mGammaM) * f                    ' 6.36
        mfclRd = mfcl / mGammaM                         ' 6.40


        ' These overwrite the plain tension and bending resistances computed earlier in the run.
        mNtRd = mfthRd * mS.Area / 1000
        mMyRd = mfmhRd * mS.Wely / 1000000.0#

        mMzRd = mMyRd
        Me.AddCalcDetails("(6.15) fh.Rd = " & Format(mfhRd, "0.00"))
        Me.AddCalcDetails("(6.37) B      = " & Format(B, "0.00") & "   neta = " & Format(Neta, "0.00"))
        Me.AddCalcDetails("(6.35) fth.Rd = " & Format(mfthRd, "0.00"))
        Me.AddCalcDetails("(6.36) fmh.Rd = " & Format(mfmhRd, "0.00"))
        Me.AddCalcDetails("(6.40) fcl.Rd = " & Format(mfclRd, "0.00") & vbCrLf)
        ' A negative N.Sd takes the tension routines. The cap flag picks method A when the cap is
        ' separate and method B when it is already in N.Sd.
        If mNsd < 0 Then
            If mHydroCapForceInNsd = False Then
                Call c6_3_9_1_MethodA(B)
            Else
                Call c6_3_9_1_MethodB(B)
            End If
            ' On the tension branch Nc.Rd becomes fcl.Rd times area. The compression branches set
            ' it from fch.Rd instead.
            mNcRd = mfclRd * mS.Area / 1000
        Else
            If mHydroCapForceInNsd = False Then
                Call c6_3_9_2_MethodA(B)
            Else
                Call c6_3_9_2_MethodB(B)
            End If
        End If
        Me.AddCalcDetails(" ")
        Me.AddCalcDetails("Section resistances in the presence of hydrostatic load")
        Me.AddCalcDetails("Nt.Rd    = " & Format(mNtRd, "0.00"))
        Me.AddCalcDetails("Nc.Rd  = " & Format(mNcRd, "0.00"))
        Me.AddCalcDetails("Ncy.Rd  = " & Format(mNcyRd, "0.00"))
        Me.AddCalcDetails("Ncz.Rd  = " & Format(mNczRd, "0.00"))
        Me.AddCalcDetails("My.Rd = " & Format(mMyRd, "0.00"))
        Me.AddCalcDetails("Mz.Rd = " & Format(mMzRd, "0.00"))
        Me.AddCalcDetails(" ")
    End Sub

    Private Sub c6_3_9_1_MethodA(ByRef B As Double)
        '  Hydrostatic pressure and axial load combined. p and shell expnasion not included in axial load
        Dim NsdComp As Double
        Dim fqSdNoHydro As Double
        Dim mIR9 As Double
        Me.AddCalcDetails("6.3.9.1 Tension, method A (cap forces not in axial load)")
        Me.AddCalcDetails("fh.Rd = " & Format(mfhRd, "0.00") & "     fmh.Rd = " & Format(mfmhRd, "0.00"))
        ' fq.Sd here is fcap.Sd, a positive stress, and it is compared with the magnitude of
        ' fa.Sd.
        fqSdNoHydro = mfcapSd
        Me.AddCalcDetails("fq.Sd = " & Format(fqSdNoHydro, "0.00") & "    fa.Sd = " & Format(mfaSd, "0.00"))
        NsdComp = Math.Sqrt(mfmySd ^ 2 + mfmzSd ^ 2)

        ' If |fa.Sd| exceeds the cap stress, the net |fa.Sd| − fq.Sd is checked against fth.Rd by
        ' (6.34). Otherwise fa.Sd + fq.Sd is checked against fcl.Rd by (6.39), and the 6.41 check
        ' follows.
        If Math.Abs(mfaSd) > fqSdNoHydro Then        'Normally abs(mfaSd) > fqSdNoHydro
            mMsg2 = "(6.34)"
            If mfthRd = 0 Then
                mIR1 = 99.99
            Else
                mIR1 = (Math.Abs(mfaSd) - fqSdNoHydro) / mfthRd
            End If
            If mfmhRd = 0 Then
                mIR2 = 99.99
            Else
                mIR2 = NsdComp / mfmhRd
            End If
            Me.AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
            Me.AddCalcDetails("IR moment = " & Format(mIR2, "0.00"))
            Me.AddCalcDetails(" (6.34) = " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)

        Else        'Normally, mfaSd = -ve (in compression)
            mMsg2 = "(6.39)"
            If mfclRd = 0 Then
                mIR1 = 99.99
            Else
                mIR1 = Math.Abs(mfaSd + fqSdNoHydro) / mfclRd
            End If
            If mfmhRd = 0 Then
                mIR2 = 99.99
            Else
                mIR2 = NsdComp / mfmhRd
            End If
            Me.AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
            Me.AddCalcDetails("IR moment = " & Format(mIR2, "0.00"))
            Me.AddCalcDetails(" (6.39) = " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)
            mIR9 = NsdComp + fqSdNoHydro + mfaSd 'mfp is positive, mfq, and fa are negative.
            Check_6_41(mIR9)
        End If

    End Sub

    Private Sub c6_3_9_1_MethodB(ByRef B As Double)
        Dim NsdComp As Double
        Dim mIR9 As Double
        Dim fqSdNoHydro As Double
        Me.AddCalcDetails("6.3.9.1 Tension, method B (cap forces in axial load)")
        Me.AddCalcDetails("equation (6.42)")
        '  Hydrostatic pressure and axial load combined. p and shell expansion included in axial load (large internal pressure))
        Me.AddCalcDetails("fh.Rd = " & Format(mfhRd, "0.00") & "     fmh.Rd = " & Format(mfmhRd, "0.00"))
        mMsg2 = "(6.42)"
        ' With the cap inside N.Sd, fa.Sd is already the net axial stress, so its magnitude goes
        ' straight against fth.Rd.
        fqSdNoHydro = mfaSd
        If mfthRd > 0 Then
            mIR1 = Math.Abs(fqSdNoHydro) / mfthRd  'Normally We have abs(fqSdNoHydro) > fthRd
        Else
            mIR1 = 99.99
        End If
        If mfmhRd > 0 Then
            mIR2 = Math.Sqrt(mfmySd ^ 2 + mfmzSd ^ 2) / mfmhRd
        Else
            mIR2 = 99.99
        End If

        Me.AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
        Me.AddCalcDetails("IR moment = " & Format(mIR2, "0.00"))
        Me.AddCalcDetails(" (6.42) = " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)

    End Sub

    Private Sub c6_3_9_2_MethodA(ByRef B As Double)

        '  Comression only. Axial load contains internal pressure etc.
        Dim R As Double
        Dim NqSd As Double
        Dim NsdComp As Double       'Same as eq.6.41
        Dim lamyATD As Double
        Dim lamzATD As Double
        Dim NsdyATD As Double
        Dim NszATD As Double
        Dim M123End As Double   ' Max Moments in x X y direction (bending)  At the End node
        Dim M23ATD As Double ' moment in bending for eq 67 (ATD)

        Me.AddCalcDetails("6.3.9.2 Compression (Method A)")

        NqSd = mfcapSd
        NsdComp = Math.Sqrt(mfmySd ^ 2 + mfmzSd ^ 2)
        ' R is fch.Rd at the larger slenderness. The two later calls give the per-axis values used
        ' for Ncy.Rd and Ncz.Rd.
        R = Me.fncFchRd(NqSd)                                             'R is fch.Rd
        Me.AddCalcDetails("fch.Rd (6.47, 48) = " & Format(R, "0.00"))
        mNcRd = R * mS.Area / 1000

        lamyATD = mLcolY / (mPi * mS.ryy) * Math.Sqrt(mfcl / mE_Young)
        lamzATD = mLcolZ / (mPi * mS.ryy) * Math.Sqrt(mfcl / mE_Young)
        ' 6.48
        mNcyRd = fncFchRd(NqSd, lamyATD) * mS.Area / 1000
        mNczRd = fncFchRd(NqSd, lamzATD) * mS.Area / 1000
        mMsg2 = "(6.43)"
        If R > 0 Then
            ' The axial term keeps the sign of fa.Sd.
            mIR1 = mfaSd / R
        Else
            mIR1 = 99.99
        End If
        If mLcolY > 0 Then
            ' Here the elastic buckling value is a stress in MPa, since it is compared with fa.Sd.
            ' The plain path uses a constant a thousand times smaller and multiplies it by area to
            ' get kN.
            NsdyATD = 2072616.919492145 / ((mLcolY / mS.ryy) ^ 2)
            M23ATD = mCmy * mfmySd / (1 - (mfaSd / NsdyATD))
        Else
            M23ATD = mCmy * mfmySd
        End If
        If mLcolZ > 0 Then
            NszATD = 2072616.919492145 / ((mLcolZ / mS.ryy) ^ 2)
            M123End = mCmz * mfmzSd / (1 - (mfaSd / NszATD))
        Else
            M123End = mCmz * mfmzSd
        End If
        If mfmhRd > 0 Then
            mIR2 = (1 / mfmhRd) * Math.Sqrt(M23ATD ^ 2 + M123End ^ 2)
        Else
            mIR2 = 99.99
        End If
        mMsg3 = "(6.44)"
        If mfclRd > 0 Then
            ' (6.44) adds the cap stress to fa.Sd and uses the unamplified resultant bending
            ' stress.
            mIR4 = (mfaSd + NqSd) / mfclRd
        Else
            mIR4 = 99.99
        End If
        If mfmhRd > 0 Then
            mIR5 = NsdComp / mfmhRd
        Else
            mIR5 = 99.99
        End If
        Me.AddCalcDetails("Eq (6.43)")
        Me.AddCalcDetails("fq.Sd = " & Format(NqSd, "0.00"))
        Me.AddCalcDetails("fa.Sd / fch.Rd = " & Format(mIR1, "0.00") & "  Cmy term = " & Format(M23ATD, "0.00") & "  Cmz term = " & Format(M123End, "0.00"))
        Me.AddCalcDetails(" (6.43)  " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00"))
        Me.AddCalcDetails("Eq (6.44)")
        Me.AddCalcDetails("(fa.Sd + fq.Sd) / fcl.Rd  = " & Format(mIR4, "0.00") & "  moment term = " & Format(mIR5, "0.00"))
        Me.AddCalcDetails(" (6.44)  " & Format(mIR4, "0.00") & " + " & Format(mIR5, "0.00") & " = " & Format(mIR4 + mIR5, "0.00"))
        Dim mIR9 As Double
        mIR9 = NsdComp + NqSd + mfaSd 'fa.Sd is negative and NqSd + NsdComp are positive
        Check_6_41(mIR9)
    End Sub

    Private Sub c6_3_9_2_MethodB(ByRef B As Double)
        '  Compression only. Axial load does not contains internal pressure etc.
        'End node member
        Dim R As Double             'R for equation (6.47)
        Dim NqSd As Double
        Dim Nsd As Double
        Dim NsdComp As Double
        Dim lamyATD As Double
        Dim lamzATD As Double
        Dim NsdyATD As Double
        Dim NszATD As Double
        Dim M23ATD As Double
        Dim M123End As Double

        Me.AddCalcDetails("6.3.9.2 Compression (Method B)")


        NqSd = mfcapSd
        Nsd = mfaSd
        R = fncFchRd(NqSd)
        mNcRd = R * mS.Area / 1000                                                '(eq 6.47)
        lamyATD = (mLcolY / (mPi * mS.ryy)) * Math.Sqrt(mfcl / mE_Young)
        lamzATD = (mLcolZ / (mPi * mS.ryy)) * Math.Sqrt(mfcl / mE_Young)
        mNcyRd = fncFchRd(NqSd, lamyATD) * mS.Area / 1000
        mNczRd = fncFchRd(NqSd, lamzATD) * mS.Area / 1000
        NsdComp = Math.Sqrt(mfmySd ^ 2 + mfmzSd ^ 2)
        ' Case (a) applies when fa.Sd exceeds the cap stress: the excess drives the (6.50) column
        ' terms and amplification. Otherwise only (6.51) runs, and IR1 and IR2 keep their reset
        ' value of zero.
        If Nsd > NqSd Then
            mMsg2 = "(6.50)"
            If R > 0 Then
                mIR1 = (Nsd - NqSd) / R
            Else
                mIR1 = 99.99
            End If
            If mLcolY > 0 Then
                NsdyATD = 2072616.919492145 / ((mLcolY / mS.ryy) ^ 2)
                M23ATD = mCmy * mfmySd / (1 - ((Nsd - NqSd) / NsdyATD))
            Else
                M23ATD = mCmy * mfmySd
            End If
            If mLcolZ > 0 Then
                NszATD = 2072616.919492145 / ((mLcolZ / mS.ryy) ^ 2)
                M123End = mCmz * mfmzSd / (1 - ((Nsd - NqSd) / NszATD))
            Else
                M123End = mCmz * mfmzSd
            End If
            If mfmhRd > 0 Then
                mIR2 = (1 / mfmhRd) * Math.Sqrt(M23ATD ^ 2 + M123End ^ 2)
            Else
                mIR2 = 99.99
            End If
            mMsg3 = "(6.51)"
            If mfclRd > 0 Then
                mIR4 = (Nsd) / mfclRd
            Else
                mIR4 = 99.99
            End If
            If mfmhRd > 0 Then
                mIR5 = NsdComp / mfmhRd
            Else
                mIR5 = 99.99
            End If
            Me.AddCalcDetails("(a) fa.Sd > fq.Sd ")
            Me.AddCalcDetails("Eq (6.50)")
            Me.AddCalcDetails("(fac.Sd - fq.Sd) / fch.Rd = " & Format(mIR1, "0.00") & "  Cmy term = " & Format(M23ATD, "0.00") & "  Cmz term = " & Format(M123End, "0.00"))
            Me.AddCalcDetails(" (6.50)  " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00"))
            Me.AddCalcDetails("Eq (6.51)")
            Me.AddCalcDetails("fac.Sd / fcl.Rd  = " & Format(mIR4, "0.00") & "  moment term = " & Format(mIR5, "0.00"))
            Me.AddCalcDetails(" (6.51)  " & Format(mIR4, "0.00") & " + " & Format(mIR5, "0.00") & " = " & Format(mIR4 + mIR5, "0.00"))
        Else
            mMsg3 = "(6.51)"
            mIR4 = Nsd / mfclRd
            If mfmhRd > 0 Then
                mIR5 = NsdComp / mfmhRd
            Else
                mIR5 = 99.99
            End If
            Me.AddCalcDetails("(b) fa.Sd <= fq.Sd ")
            Me.AddCalcDetails("Eq (6.51)")
            Me.AddCalcDetails("fac.Sd / fcl.Rd = " & Format(mIR4, "0.00") & "    moment term = " & Format(mIR5, "0.00"))
            Me.AddCalcDetails(" (6.51)  " & Format(mIR4, "0.00") & " + " & Format(mIR5, "0.00") & " = " & Format(mIR4 + mIR5, "0.00"))
        End If
        ' Capability check.
        Dim NsdAbs As Double
        ' The resultant bending stress plus fa.Sd, without the cap stress, is passed to the 6.41
        ' check.
        NsdAbs = NsdComp + Nsd
        Check_6_41(NsdAbs)

    End Sub
#End Region

    Private Sub c6_3_8_4_shear()
        Dim fm2 As Double
        Dim sig As Double
        Dim M2 As Double
        Dim Mm As Double
        Dim mMy As Double
        Dim mMz As Double
        Dim fd As Double
        Dim MTerm As Double
        Dim VTerm As Double

        ' Design yield stress, used to scale the torsional shear stress.
        fd = mFy / mGammaM
        ' Torsion reduces fm by sqrt(1 − 3(τ/fd)²). For example, τ/fd = 0.3 gives sqrt(0.73) ≈
        ' 0.854 × fm. Once 3(τ/fd)² reaches 1 the reduced strength is zero.
        If 3 * (mfvxx / fd) ^ 2 >= 1 Then
            fm2 = 0
        Else
            fm2 = mfm * Math.Sqrt(1 - 3 * (mfvxx / (fd)) ^ 2)
        End If
        ' Bending resistances in kNm from Zyy, without and with the torsion reduction.
        Mm = mS.Zyy * mfm * 0.000001 / mGammaM          'pg 46
        M2 = mS.Zyy * fm2 * 0.000001 / mGammaM
        ' Resultant design moment from both axes, in kNm.
        sig = Math.Sqrt(mMysd ^ 2 + mMzsd ^ 2)
        ' Any nonzero torsion moment, of either sign, selects this branch. Zero torsion uses
        ' 6.3.8.3.
        If Math.Abs(mMtsd) > 0 Then                          ' Torsion  (no interaction check)
            Me.AddCalcDetails("6.3.8.4 Shear interaction")
            mMsg1 = "(6.33)"
            If M2 > 0 Then
                MTerm = sig / M2
            Else
                MTerm = 99.0#
                Me.AddCalcDetails("3*(t T.Sd/fd)^2 is > 1.0, fm,Red set equal to zero")
            End If
            ' A ratio of 0.6 gives sqrt(0.8) ≈ 0.894, and ratios below 0.4 give more than 1, which
            ' is capped at 1. Ratios of 1.4 or more use 0.001, so the quotient becomes large and
            ' is then capped at 99.
            If (mVsd / mVRd) < 1.4 Then
                VTerm = Math.Min(1, Math.Sqrt(1.4 - (mVsd / mVRd)))
            Else
                VTerm = 0.001
            End If

            'Maximum allowanc is 99.0
            mIR11 = Math.Min(99, MTerm / VTerm)  'Interaction Ratio for shear only (common for 6.31, 6.32, 6.33)

            Me.AddCalcDetails("fd = " & Format(fd, "0.00") & "    fm = " & Format(mfm, "0.00") & "     fm,Red = " & Format(fm2, "0.00"))
            Me.AddCalcDetails("Mred.Rd = " & Format(M2, "0.00"))

        Else
            Me.AddCalcDetails("6.3.8.3 Shear interaction")
            ' Without torsion, the shear interaction applies only from V.Sd/V.Rd of 0.4 upward.
            ' Below that, (6.32) uses the moment ratio alone.
            If (mVsd / mVRd) >= 0.4 And mVRd > 0 Then
                mMsg1 = "(6.31)"
                If Mm > 0 Then
                    MTerm = sig / Mm
                Else
                    MTerm = 99.0#
                End If
                If (mVsd / mVRd) < 1.4 Then
                    VTerm = Math.Sqrt(1.4 - (mVsd / mVRd))
                Else
                    VTerm = 0.001
                End If
                'Maximum allowance is 99.0
                mIR11 = Math.Min(99, MTerm / VTerm)  'Interaction Ratio for shear only (common for 6.31, 6.32, 6.33)
                Me.AddCalcDetails("V.Sd / V.Rd >= 0.4, use (6.31)")
            Else
                mMsg1 = "(6.32)"
                If Mm > 0 Then
                    MTerm = sig / Mm
                Else
                    MTerm = 99
                End If
                VTerm = 0
                mIR11 = Math.Min(99, MTerm)
                Me.AddCalcDetails("V.Sd / V.Rd < 0.4, use (6.32). No interaction with Moment")
            End If
        End If
        Me.AddCalcDetails("M term = " & Format(MTerm, "0.00"))
        Me.AddCalcDetails("V term = " & Format(VTerm, "0.00"))
        Me.AddCalcDetails("IR shear  = " & Format(mIR11, "0.00") & vbCrLf)

    End Sub

    Private Function fncFchRd(ByRef fqSd As Double, Optional ByRef lam As Double = -1) As Double
        Dim lambdaBar As Double
        Dim A As Double
        Dim fch As Double
        ' A negative lam, the default, means the slenderness is taken from the longer column
        ' length. Callers pass a per-axis slenderness otherwise.
        If lam < 0 Then
            lambdaBar = Math.Max(mLcolY, mLcolZ) / (mPi * mS.ryy) * Math.Sqrt(mfcl / mE_Young)
        Else
            lambdaBar = lam
        End If
        ' For example, λ = 1 gives A = 0.72.
        A = 1 - 0.28 * lambdaBar ^ 2        'equation 6.49
        ' A cap stress of half fcl or more is treated as local buckling and returns 0.001 MPa.
        ' That keeps later divisions finite but drives their ratios very high.
        If fqSd / mfcl >= 0.5 Then            ' Local buckling
            Me.AddCalcDetails("eq (6.48),  fq.Sd/ fcl >= 0.5, local buckling failure")
            Me.AddCalcDetails("fch.Rd is set equal to 0.001 MPa")
            fch = 0.001
        ElseIf (lambdaBar) < 1.34 * Math.Sqrt(1 / (1 - (2 * fqSd) / mfcl)) Then
            ' The switch slenderness grows with the cap stress. fq.Sd/fcl = 0.25 moves it from
            ' 1.34 to 1.34 × sqrt(2) ≈ 1.90. With zero cap stress the parabola here reduces to (1
            ' − 0.28λ²)·fcl/γ.
            fch = 0.5 * (mfcl) / mGammaM * (A - (2 * fqSd) / (mfcl) + Math.Sqrt((A ^ 2) + 1.12 * (lambdaBar ^ 2) * fqSd / (mfcl)))  'J.2
        Else
            ' Beyond the switch, the 0.9/λ² curve applies and is divided by the material factor.
            fch = 0.9 * (mfcl) / ((lambdaBar ^ 2) * mGammaM)      ' J.3
        End If
        fncFchRd = fch
        Me.AddCalcDetails("Lbar = " & Format(lambdaBar, "0.00") & "      fq.Sd = " & Format(fqSd, "0.00"))
        Me.AddCalcDetails("fch.Rd = " & Format(fch, "0.00"))
        Return fncFchRd
    End Function

    Public Sub RingStiffenerDesign(ByRef h As Double, ByRef tw As Double, ByRef B As Double, ByRef Tf As Double)
        'Ring stiffener design criteria
        ' Width (bf), Thickness (tf), Inertia (I)
    End Sub

    Private Sub CheckInputData(ByRef DataError As Boolean)
        'Input data error checking.
        DataError = False
    End Sub

    Private Sub GetElasticStresses()
        'Read in the axial stress in MPa 
        'input values are in kN so read in the values and then convert to Mpa
        '(This reduces the chance of getting the conversion factor wrong...or
        'using conversions for mixed up units (eg mm) for M, etc).
        mfaSd = mNsd * 1000 / mS.Area                'Compressive stress (-ve)
        ' kNm times 10^6 gives Nmm, and dividing by the modulus in mm³ gives MPa. For example, 500
        ' kNm on 5×10^6 mm³ gives 100 MPa.
        mfmySd = mMysd * 1000000.0# / mS.Wely        'x1000 for kNm, x 1000000 for meter to mm
        mfmzSd = mMzsd * 1000000.0# / mS.Welz
        ' Thin-wall torsion T/(2πr²t) with r = D/2. For example, 50 kNm on D = 1000 and t = 10
        ' gives 5×10^7 / (2π × 250000 × 10) ≈ 3.18 MPa.
        mfvxx = mMtsd * 1000000 / (2 * mPi * ((mS.Depth / 2) ^ 2) * mS.tweb)
        ' Hoop stress p·D/(2t), with kPa divided by 1000 to give MPa. For example, 500 kPa with D
        ' = 1000 and t = 10 gives 25 MPa.
        mfpSd = mHydroPressure / 1000 * mS.Depth / (2 * mS.tweb)
        ' Cap force in kN times 1000 over area in mm² gives MPa. It is zero whenever CodeCheck
        ' zeroed the cap force.
        mfcapSd = mHydroCapForce * 1000 / mS.Area

        Me.AddCalcDetails("Section elastic stresses  (MPa, N/mm2)")
        Me.AddCalcDetails("fa.Sd = " & Format(mfaSd, "0.00"))
        Me.AddCalcDetails("fby.Sd = " & Format(mfmySd, "0.00"))
        Me.AddCalcDetails("fbz.Sd = " & Format(mfmzSd, "0.00"))
        Me.AddCalcDetails("ftor.Sd = " & Format(mfvxx, "0.00"))
        Me.AddCalcDetails("fp.Sd  = " & Format(mfpSd, "0.00"))
        Me.AddCalcDetails("fcap.Sd  = " & Format(mfcapSd, "0.00") & vbCrLf)
    End Sub

    Private Sub PassSectionData()
        Me.AddCalcDetails("Section = " & mS.ID)
        Me.AddCalcDetails("Descriptor = " & mS.Descriptor)
        Me.AddCalcDetails("Shape = " & mS.Shape)
        Me.AddCalcDetails("Depth = " & mS.Depth)
        Me.AddCalcDetails("Bf     = " & mS.Bflange)
        Me.AddCalcDetails("Tf     = " & mS.Tflange)
        Me.AddCalcDetails("tw     = " & mS.tweb)
        Me.AddCalcDetails("Area = " & mS.Area)
        Me.AddCalcDetails("Ixx    = " & mS.Ixx)
        Me.AddCalcDetails("Iyy    = " & mS.Iyy)
        Me.AddCalcDetails("Sxx    = " & mS.Sxx)
        Me.AddCalcDetails("Syy    = " & mS.Syy)
        Me.AddCalcDetails("Jtor   = " & mS.Jtorsion)
        Me.AddCalcDetails("Iwarp = " & mS.Iwarping)
        Me.AddCalcDetails("rx     = " & Format(mS.rxx, "0.00"))
        Me.AddCalcDetails("ry     = " & Format(mS.ryy, "0.00"))
        Me.AddCalcDetails("rt     = " & Format(mS.rt, "0.00"))
        Me.AddCalcDetails("Zxx    = " & Format(mS.Zxx, "0.00"))
        Me.AddCalcDetails("Zyy    = " & Format(mS.Zyy, "0.00"))
        Me.AddCalcDetails("Steel Fy  = " & Format(mFy, "0.00"))

    End Sub

    Private Sub SetIRlimits()
        ' Infinite ratios from a zero divisor are capped as well. NaN fails the comparison and is
        ' left as it is.
        If mIR1 > 99.99 Then
            mIR1 = 99.99
        End If
        If mIR2 > 99.99 Then
            mIR2 = 99.99
        End If
        If mIR3 > 99.99 Then
            mIR3 = 99.99
        End If
        If mIR4 > 99.99 Then
            mIR4 = 99.99
        End If
        If mIR5 > 99.99 Then
            mIR5 = 99.99
        End If
        If mIR6 > 99.99 Then
            mIR6 = 99.99
        End If
        If mIR7 > 99.99 Then
            mIR7 = 99.99
        End If
        If mIR8 > 99.99 Then
            mIR8 = 99.99
        End If
        If mIR9 > 99.99 Then
            mIR9 = 99.99
        End If
        If mIR10 > 99.99 Then
            mIR10 = 99.99
        End If
        If mIR11 > 99.99 Then
            mIR11 = 99.99
        End If
        If mIR12 > 99.99 Then
            mIR12 = 99.99
        End If
        If mIR20 > 99.99 Then
            mIR20 = 99.99
        End If
        If mIR21 > 99.99 Then
            mIR21 = 99.99
        End If
        If mIR22 > 99.99 Then
            mIR22 = 99.99
        End If
        If mIR23 > 99.99 Then
            mIR23 = 99.99
        End If
    End Sub

    ''' <summary>
    ''' Writes IR7 and IR8 when the condition holds. Otherwise they and the flag are reset to zero and False.
    ''' </summary>
    Private Sub Check_6_41(ByRef fcsd As Double)
        '6.3.9.2 (Method A) limited safe space equations 6.41 and 6.43....
        '6.3.9.2 (Method B) is not checked due to inaccuracies, pg 48
        Me.AddCalcDetails("Check fcSd > 0.5 * mfhe / GammaM And mfcle > 0.5 * mfhe (6.41)")
        ' Both conditions below must hold for IR7 and IR8 to be written.
        Me.AddCalcDetails("fcsd = " & Format(fcsd, "0.00") & "   0.5*fhe/GammaM = " & Format(0.5 * mfhe / mGammaM, "0.00"))
        Me.AddCalcDetails("fcle = " & Format(mfcle, "0.00") & "   0.5*fhe = " & Format(0.5 * mfhe, "0.00"))
        ' Both conditions must hold. Otherwise IR7 and IR8 are set to zero.
        If fcsd > 0.5 * mfhe / mGammaM And mfcle > 0.5 * mfhe Then
            ' Set back to False below when the condition does not hold.
            mChecking_6_41 = True
            ' IR7 places fc.Sd between 0.5·fhe/γ and fcle/γ: it is 0 at the lower bound and 1 at
            ' the upper. With fhe = 20.7, fcle = 1260 and γ = 1.15 the bounds are 9.0 and 1095.7
            ' MPa, so fc.Sd = 100 gives (100 − 9.0)/(1095.7 − 9.0) ≈ 0.084.
            mIR7 = (fcsd - 0.5 * mfhe / mGammaM) / (mfcle / mGammaM - 0.5 * mfhe / mGammaM)
            ' IR8 squares the hoop stress over fhe/γ. For example, 25 MPa against 18.0 MPa gives
            ' 1.389² ≈ 1.93.
            mIR8 = (mfpSd / (mfhe / mGammaM)) ^ 2
            Me.AddCalcDetails("fcSd > 0.5 * mfcle / GammaM And mfcle > 0.5 * mfhe (6.41)")
            Me.AddCalcDetails(" (6.41)   " & Format(mIR7, "0.00") & "  + " & Format(mIR8, "0.00") & " = " & Format(mIR7 + mIR8, "0.00"))
        Else
            mChecking_6_41 = False
            mIR7 = 0
            mIR8 = 0
        End If


    End Sub
End Class
