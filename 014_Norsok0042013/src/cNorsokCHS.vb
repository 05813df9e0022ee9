Option Explicit On 
Friend Class cNorsokCHS
    '---------------------------------------------------------------------------------------------------------------------------
    '		class:		 NorsokCHS
    '		module:		 Norsok2004
    '---------------------------------------------------------------------------------------------------------------------------

#Region "Class Variables ---------------------------------------------------------------------------------------------"

    ' Class Variables -------------------------------------------------------

    '-------- class events -------------------
    Public Event InputDataError(ByRef Description As String)

    '--------- object type class objects --------------------------
    Private mS As cSectionProperties

    '---------- Value type class variables ------------------------
    Private mLcolY, mLcolZ, mLstiffeners As Double 'Column length, and buckling length of stiffeners (and ring spacing if hydro is involved)
    Private mCmy, mCmz As Double 'Elastic buckling factors
    Private mFy As Double 'Yield stress
    Private mNsd, mMzsd, mMysd, mMtsd, mVsd As Double 'axial, Mz,
    Private mHydroPressure As Double 'Factored hydrostatic pressure (kPa) may vary with depth
    Private mHydroCapForceInNsd As Boolean 'True if the Nsd value includes the effect of the hydro cap force. See NORSOK N-004 Oct 2013 6.3.6.1
    Private mHydroCapForce As Double 'Hydrostatic cap force (deducts from Nsd)
    Private mRingSpacing As Double, mRingType As String 'internal or external ring eg 'INT', 'EXT'
    Private mRingTf, mRingtw, mRingWebD, mRingBf As Double 'Ring dimensions if they exist
    Private mApplyHydro As Boolean 'hydrostatic
    Private mHaveALSload As Boolean ' == True If the current loads are Accidental Limit State (ALS). Note that if they are ULS set this to False

    'Passback values
    Private mAvshear As Double 'shear area  (=A/2)
    Private mVRd As Double ' shear resistance
    Private mNtRd, mNcRd, mNcyRd, mNczRd As Double ' Tension and compression resistance
    Private mMyRd, mMzRd, mMtRd, mMredRd As Double ' Bending resistance, torsional resistance
    Private mNbyRd, mNbzRd As Double ' Flexural buckling resistance. Not needed here but must pass back as zero's
    Private mRingI As Double 'Ring I, calculated from webs and flanges
    Private mRingWeight As Double 'Ring weight (kg)
    Private mIcRing As Double

    'Stresses
    Private mfcle As Double
    Private mfhe As Double
    Private mfcl As Double
    Private mfclRd As Double
    Private mfm As Double
    Private mfh As Double
    Private mfhRd As Double
    Private mfthRd, mfmhRd As Double
    Private mfaSd, mfmySd, mfmzSd, mfpSd, mfvxx As Double
    Private mfcapSd As Double

    Private mGammaM As Double  'material factor


    Private Const mcvL As Short = 1 'unit conversions Imperial to metric
    Private Const mcvW As Short = 1

    Private mTitle As String = "NORSOK N-004 Rev 3  2013" 'checking standard.

    'Ratios
    Private mIR2 As Double
    Private mIR1 As Double
    Private mIR3 As Double
    Private mIR5 As Double
    Private mIR4 As Double
    Private mIR6 As Double
    Private mIR8 As Double
    Private mIR7 As Double
    Private mIR9 As Double
    Private mIR11, mIR10 As Double
    Private mIR12 As Double
    Private mIR22 As Double
    Private mIR20 As Double
    Private mIR21 As Double

    Private mIR23 As Double
    Private mCalcDetails As String

    'Messages
    Private mMsg4 As String
    Private mMsg2 As String
    Private mMsg1 As String
    Private mMsg3 As String
    Private mMsg5 As String

    Private mChecking_6_41 As Boolean 'true if the checks of equation 6.41 needed
#End Region

#Region "Class Constants --------------------------------------------------------------------------------------------------"

    'These are Class constants. eg formula constants E_Young that will never change
    Private Const mE_Young As Integer = 210000 'Elastic modulus N/mm2
    Private Const mGshear As Integer = 80769  'shear modulus (=E/2.6)
    Private Const mPi As Double = 3.14159265  'Pi
    Private mchrMu As String = "μ", mchrGamma As String = "Ɣ", mchrLambda As String = "λ" 'math symbols
#End Region


#Region "Properties ---------------------------------------------------------------------------------------------------------"
    'class properties 


    '---------- Class property statements for accessing the above variables from outside the class ------
    ''' <summary>
    ''' Set if working with Accidental Limit State (ALS) loads.
    ''' </summary>
    Public Property HaveALSload As Boolean
        Get
            HaveALSload = mHaveALSload
        End Get
        Set(ByVal value As Boolean)
            mHaveALSload = value
        End Set
    End Property

    Public WriteOnly Property Section As cSectionProperties
        Set(ByVal Value As cSectionProperties)
            mS = Value
        End Set
    End Property
    Public ReadOnly Property YoungsModulus As Double
        'Youngs modulus (elastic modulus) N/mm2
        Get
            YoungsModulus = mE_Young
        End Get
    End Property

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

    ''' <summary>
    ''' Yield stress in MPa, used as N/mm² with section data in mm.
    ''' </summary>
    Public Property Fy As Double
        Get
            Fy = mFy
        End Get
        Set(ByVal value As Double)
            mFy = value
        End Set
    End Property

    ''' <summary>
    ''' Axial force in kN. Positive is compression and negative is tension; N.Sd &lt; 0 selects the
    ''' tension checks.
    ''' </summary>
    Public WriteOnly Property Pdaxial As Double
        Set(ByVal value As Double)
            mNsd = value
        End Set
    End Property

    Public WriteOnly Property MdMinor As Double
        Set(ByVal value As Double)
            mMzsd = value
        End Set
    End Property
    ''' <summary>
    ''' Moment in kN·m, as are MdMinor and MdTorsion.
    ''' </summary>
    Public WriteOnly Property MdMajor As Double
        Set(ByVal value As Double)
            mMysd = value
        End Set
    End Property
    Public WriteOnly Property MdTorsion As Double
        Set(ByVal value As Double)
            mMtsd = value
        End Set
    End Property
    Public WriteOnly Property VSd As Double
        Set(ByVal value As Double)
            mVsd = value
        End Set
    End Property

    ''' <summary>
    ''' Apply factored hydrostatic pressure
    ''' </summary>
    Public WriteOnly Property ApplyHydrostaticLoad As Boolean
        Set(ByVal value As Boolean)
            mApplyHydro = value
        End Set
    End Property
    ''' <summary>
    ''' Factored pressure in kPa.
    ''' </summary>
    Public WriteOnly Property HydrostaticPressure As Double
        Set(ByVal value As Double)
            mHydroPressure = value
        End Set
    End Property
    Public WriteOnly Property HydrostaticCapForceInNsd As Boolean
        'True if the Nsd value includes the effect of the hydro cap force. See NORSOK N-004 Oct 2013 6.3.6.1
        Set(ByVal value As Boolean)
            mHydroCapForceInNsd = value
        End Set
    End Property


    Public Property HydrostaticCapForce As Double
        'Hydrostatic cap force (deducts from Nsd)
        Get
            Return mHydroCapForce
        End Get
        Set(ByVal value As Double)
            mHydroCapForce = value
        End Set
    End Property


    Public WriteOnly Property RingType As String 'defaults to INT (internal) can be set to EXT (external)
        Set(ByVal value As String)
            mRingType = value
        End Set
    End Property
    ''' <summary>
    ''' When hydro is applied and the spacing is above zero, this also shortens the buckling length
    ''' in GetElasticBucklingStresses.
    ''' </summary>
    Public WriteOnly Property RingSpacing As Double 'Ring spacing
        Set(ByVal value As Double)
            mRingSpacing = value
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

    ''' <summary>
    ''' Returns true if the ring web thickness is set, false otherwise
    ''' </summary>
    Public ReadOnly Property RingExists As Boolean
        Get
            'Return true if the ring web thickness is set, false otherwise
            If mRingtw > 0 Then
                RingExists = True
            Else
                RingExists = False
            End If
            
        End Get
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


    'Readonly properties necessary to pass back data
    Public ReadOnly Property GammaM As Double
        Get
            ' For ALS loads this is already divided by 1.15. It is not the factor used for
            ' tension, shear and torsion.
            GammaM = mGammaM
        End Get
    End Property


    Public ReadOnly Property NtRd As Double
        Get
            NtRd = mNtRd
        End Get
    End Property
    Public ReadOnly Property NcRd As Double
        Get
            NcRd = mNcRd
        End Get
    End Property
    Public ReadOnly Property NcyRd As Double
        Get
            NcyRd = mNcyRd
        End Get
    End Property
    Public ReadOnly Property NczRd As Double
        Get
            NczRd = mNczRd
        End Get
    End Property
    ''' <summary>
    ''' After a hydrostatic run this returns the pressure-reduced value, as NtRd and NcRd do.
    ''' </summary>
    Public ReadOnly Property MbendRd As Double
        Get
            MbendRd = mMyRd
        End Get
    End Property
    Public ReadOnly Property MtorsionRd As Double
        Get
            MtorsionRd = mMtRd
        End Get
    End Property
    Public ReadOnly Property VRd As Double
        Get
            VRd = mVRd
        End Get
    End Property

    Public ReadOnly Property RingIc As Double
        Get
            RingIc = mIcRing
        End Get
    End Property

    Public ReadOnly Property ir1 As Double

        Get
            ir1 = mIR1
        End Get
    End Property

    Public ReadOnly Property ir2 As Double

        Get
            ir2 = mIR2
        End Get
    End Property

    Public ReadOnly Property ir3 As Double

        Get
            ir3 = mIR3
        End Get
    End Property

    Public ReadOnly Property ir4 As Double

        Get
            ir4 = mIR4
        End Get
    End Property

    Public ReadOnly Property ir5 As Double

        Get
            ir5 = mIR5
        End Get
    End Property

    Public ReadOnly Property ir6 As Double

        Get
            ir6 = mIR6
        End Get
    End Property
    Public ReadOnly Property ir7 As Double

        Get
            ir7 = mIR7
        End Get
    End Property
    Public ReadOnly Property ir8 As Double

        Get
            ir8 = mIR8
        End Get
    End Property
    Public ReadOnly Property ir9 As Double

        Get
            ir9 = mIR9
        End Get
    End Property

    Public ReadOnly Property ir10 As Double

        Get
            ir10 = mIR10
        End Get
    End Property
    Public ReadOnly Property ir11 As Double

        Get
            ir11 = mIR11
        End Get
    End Property
    Public ReadOnly Property ir12 As Double

        Get
            ir12 = mIR12
        End Get
    End Property

    Public ReadOnly Property ir20() As Double
        Get
            ir20 = mIR20
        End Get
    End Property
    Public ReadOnly Property ir21() As Double
        Get
            ir21 = mIR21
        End Get
    End Property
    Public ReadOnly Property ir22() As Double
        Get
            ir22 = mIR22
        End Get
    End Property
    Public ReadOnly Property ir23() As Double
        Get
            ir23 = mIR23
        End Get
    End Property

    Public ReadOnly Property msg1 As String
        Get
            msg1 = mMsg1
        End Get
    End Property

    Public ReadOnly Property Msg2 As String
        Get
            Msg2 = mMsg2
        End Get
    End Property

    Public ReadOnly Property Msg3 As String
        Get

            Msg3 = mMsg3
        End Get
    End Property

    Public ReadOnly Property Msg4 As String
        Get
            Msg4 = mMsg4
        End Get
    End Property
    Public ReadOnly Property Msg5 As String
        Get
            Msg5 = mMsg5
        End Get
    End Property

    ''' <summary>
    ''' Required ring Ic in mm⁴, set only when the ring check runs.
    ''' </summary>
    Public ReadOnly Property PassBackValue1 As Double
        Get
            PassBackValue1 = mIcRing
        End Get
    End Property
    ''' <summary>
    ''' fhe in MPa.
    ''' </summary>
    Public ReadOnly Property PassBackValue2 As Double
        Get
            PassBackValue2 = mfhe
        End Get
    End Property
    Public ReadOnly Property PassBackValue3 As String
        Get
            PassBackValue3 = "Passback value 3"
        End Get
    End Property

    Public ReadOnly Property PassBackValue4 As String
        Get
            PassBackValue4 = "Passback value 4"
        End Get
    End Property
    Public ReadOnly Property PassBackValue5 As String
        Get
            PassBackValue5 = "Passback value 5"
        End Get
    End Property
    Public ReadOnly Property Hydro_6_41_Used As Boolean
        Get
            'If the check is made to eq 6.41 then mChecking_6_41 is true.
            Hydro_6_41_Used = mChecking_6_41
        End Get
    End Property
#End Region

#Region "Public Methods -------------------------------------------------------------------------------------"
    Public Sub CodeCheck()
        'This is NORSOK Code Check 

        Dim DataError As Boolean


        '------------------ Method calls to codify      ----------------------------------------------
        CheckInputData(DataError)
        If DataError = True Then Exit Sub

        ' The report text, ratio, message and flag fields are cleared here, so no field keeps its
        ' value from an earlier run on this object.
        mCalcDetails = ""
        mIR1 = 0 : mIR2 = 0 : mIR3 = 0 : mIR4 = 0 : mIR5 = 0 : mIR6 = 0 : mIR7 = 0 : mIR8 = 0 : mIR9 = 0
        mIR10 = 0 : mIR11 = 0 : mIR12 = 0 : mIR20 = 0 : mIR21 = 0 : mIR22 = 0 : mIR23 = 0
        mMsg1 = "" : mMsg2 = "" : mMsg3 = "" : mMsg4 = "" : mMsg5 = "" : mChecking_6_41 = False
        AddCalcDetails("NORSOK N-004 Rev 3 Oct 2013")
        AddCalcDetails("Section = " & mS.ID)


        AddCalcDetails("Steel yield = " & mFy)

        'Show the loads
        AddCalcDetails("Design loads.")
        AddCalcDetails("N.Sd (kN) = " & mNsd)
        AddCalcDetails("My.Sd (kN) = " & mMysd)
        AddCalcDetails("Mz.Sd (kN) = " & mMzsd)
        AddCalcDetails("Mt.Sd (kN) = " & mMtsd)
        AddCalcDetails("Vz.Sd (kN) = " & mVsd)

        If mApplyHydro = True Then
            'signify that the issue of hydro is considered
            AddCalcDetails("Factored hydrostatic pressure:-")
            AddCalcDetails("p.Sd (kPa, kN/m2) = " & Format(mHydroPressure, "0.00"))
            If mHydroCapForceInNsd = True Then
                AddCalcDetails("Cap load is included in N.Sd (and fa.Sd)")
            Else
                AddCalcDetails("Cap load is not included in N.Sd (or fa.Sd)")
                AddCalcDetails("Cap load (kN) = " & Format(mHydroCapForce, "0.000"))
            End If

        Else
            AddCalcDetails("Hydro load not applied")
        End If

        AddCalcDetails(" ")


        ' This must run before c6_3_7_materialfactor, which reads fa.Sd, the bending stresses and
        ' fp.Sd set here.
        GetElasticStresses()
        ' This must also run before the material factor, because λs divides by fcle, fcl, fh and
        ' fhe, all set here.
        GetElasticBucklingStresses()

        '------------------------------------------------------------------------------------------------------------------------
        '------------------ Material factor
        '-------------------------------------------------------------------------------------------------------------------
        'Using 6.3.7 Resistance factor
        c6_3_7_materialfactor()


        'Using 6.3.6   "
        mfhRd = mfh / mGammaM
        AddCalcDetails("6.3.6.   ")
        AddCalcDetails("fh.Rd = " & Format(mfhRd, "0.00") & vbCrLf)

        '---------------------------------------------------------------------------------------------------------------------
        '----------------------------------------    TENSION    6.3.2-----------------------------------
        c6_3_2_tension()

        '----------------------------------------------------------------------------------------------------------------
        '----------------------------- COMPRESSION 6.3.3  -------------------------------------------------
        c6_3_3_compression()

        '-----------------------------------------------------------------------------------------------------------------
        '----------------------------------------------   bending  6.3.4   ------------------------------------------
        c6_3_4_bending()

        '--------------------------------------------------------------------------------------------------------------------
        '----------------------------------------  SHEAR  6.3.5   ----------------------------
        c6_3_5_shear()


        If mApplyHydro = True Then

            '(6.15) The hoop buckling stress
            c6_3_6_1_HoopBuckling()

            'if there are rings then call the ring design check
            If mRingtw > 0 And mRingWebD > 0 Then
                ' The ring check needs both a web thickness and a web depth, while RingExists
                ' tests only the thickness.
                c6_3_6_2_RingStiff()
            End If

            ' This runs after the hoop and ring checks. It overwrites Nt.Rd and M.Rd from the
            ' tension and bending steps, and it replaces Nc.Rd as well: by fcl.Rd × A in tension,
            ' or by fch.Rd × A in compression.
            c6_3_9_Hydro()
        Else

            '-------------------------------------------------------------------
            '----------------------------- 6.3.8 Combined Loads without hydrostatic load---------
            '-------------------------------------------------------------------
            c6_3_8_NoHydro()

            '----------------------------------------------------------------------------------------------------------------------------
            '-------------------- For bending moment and transverse shear eq 6.31 to eq 6.33
            c6_3_8_4_shear()

        End If

        'Return IR values within the UR bounds
        SetIRlimits()


    End Sub


    '------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------
    '----------------------- Module calls follow -----------------------------------------------
    '------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------

    Private Sub GetElasticBucklingStresses()
        'Calculates elastic buckling stresses (similar to Cork II code checks)
        Dim mu, Ch As Double

        AddCalcDetails("Elastic buckling stresses")

        'parameter from literature for elastic buckling stress from axial load
        mu = 0.3
        ' fcle = 0.6 × E × t/D. Example D = 1000 mm and t = 20 mm: 0.6 × 210000/50 = 2520 MPa.
        mfcle = 2 * mu * mE_Young * mS.tweb / mS.Depth

        ' ab is D/t, so D = 1000 and t = 20 give 50.
        Dim ab As Double = mS.Depth / mS.tweb

        'NORSOK C 3.6.4, refer to note that follows eq C.5  ... With ringstiffeners (ie using mRingsSpacing)
        mLstiffeners = Math.Min(mLcolY, mLcolZ)
        If mApplyHydro = True And mRingSpacing > 0 Then mLstiffeners = Math.Min(mLstiffeners, mRingSpacing)


        'parameter from literature for elastic buckling stress from hoop stress
        Dim lamda As Double = mLstiffeners / mS.Depth * ((2 * ab) ^ 0.5)


        ' Example L = 3000 and D/t = 50: λ = 3000/1000 × √100 = 30. The band limits are 1.6 × 50 =
        ' 80 and 0.825 × 50 = 41.25, so the 1.5 band applies. Then Ch = 0.737/(30 − 0.579) ≈
        ' 0.0251 and fhe = 2 × 0.0251 × 210000/50 ≈ 210 MPa. Cases are tested top down, so the
        ' thresholds must stay in descending order.
        Select Case lamda
            Case Is >= (1.6 * ab)
                Ch = 0.44 / ab
            Case Is >= (0.825 * ab)
                Ch = 0.44 / ab + 0.21 * (ab ^ 3) / (lamda ^ 4)
            Case Is >= 1.5
                Ch = 0.737 / (lamda - 0.579)
            Case Is < 1.5
                Ch = 0.8
            ' Only NaN fails every comparison, for example when depth and thickness are both zero.
            Case Else
                MsgBox("cNorsokCHS, fall through in GetElasticBucklingStresses, mu")
        End Select


        'elastic circumferential buckling stress
        mfhe = 2 * Ch * mE_Young / ab


        'Elastic local buckling stress
        'cork code CK.E10.3.2
        mfcl = fnc_fcl()


        '-----------------------------------------------------------------------------------------------------
        'Calculate the actual circumferntial stress.
        'TS100, 3A.2.7.1
        'Must be the INELASTIC circumferntial stress

        Select Case mfhe
            ' The three bands meet almost exactly: 0.7 × 2.44^0.4 ≈ 1.000 and 0.7 × 0.55^0.4 ≈
            ' 0.551, so fh does not jump at either limit. Example fy = 355 and fhe = 210.4: 210.4
            ' > 0.55 × 355 = 195.3, so fh = 0.7 × 355 × (210.4/355)^0.4 ≈ 201.6 MPa.
            Case Is > (2.44 * mFy)
                'problem should not be studied with this code
                mfh = mFy
            Case Is > (0.55 * mFy)
                mfh = 0.7 * mFy * ((mfhe / mFy) ^ 0.4)
            Case Is <= (0.55 * mFy)
                mfh = mfhe    'remains elastic
            Case Else
                MsgBox("cNorsokCHS, Fallthrough in GetElasticStresses, fh")
        End Select


        AddCalcDetails("fcle = " & Format(mfcle, "0.00"))
        AddCalcDetails("fhe = " & Format(mfhe, "0.00") & "   (6.20)")
        AddCalcDetails("fh = " & Format(mfh, "0.00") & "   fhe/fy =" & Format(mfh / mFy, "0.00"))
        AddCalcDetails(mchrMu & " = " & Format(lamda, "0.00") & "   L = " & mLstiffeners & "    Ch = " & Format(Ch, "0.0000"))
        AddCalcDetails("fcl = " & Format(mfcl, "0.00") & vbCrLf)


    End Sub

    Private Sub c6_3_7_materialfactor()
        Dim gammaMcalc As Double
        If mHaveALSload = True Then
            'Loads are Accidental Limit State, ALS
            gammaMcalc = cfnc6_3_7()
            ' For ALS the 6.3.7 factor is divided by 1.15. Example λs = 0.8: 0.85 + 0.6 × 0.8 =
            ' 1.33, and 1.33/1.15 ≈ 1.16.
            mGammaM = gammaMcalc / 1.15
            AddCalcDetails("The design loads are ALS (accidental) or SLS (service).")
            AddCalcDetails(mchrGamma & "M = Value from clause 6.3.7 / 1.15  for Compression, Bending, Hydro")
            AddCalcDetails(mchrGamma & "M = " & gammaMcalc.ToString("0.00") & "/ 1.15 = " & mGammaM.ToString("0.00") & vbCrLf)

        Else

            'loads are ultimate (ULS)
            mGammaM = cfnc6_3_7()
            AddCalcDetails("The design loads are ULS (ultimate).")
            AddCalcDetails(mchrGamma & "M = " & mGammaM.ToString("0.00") & " for Compression, Bending, Hydro" & vbCrLf)

        End If
    End Sub

    ''' <summary>
    ''' Returns γM between 1.15 and 1.45. fc.Sd adds the signed axial stress to the resultant
    ''' bending stress, so tension (negative N.Sd) lowers λs.
    ''' </summary>
    Private Function cfnc6_3_7() As Double
        'returns the value of GammaM used in checks
        Dim fc_Sd, fp_Sd, fR_Sd, lamda_s As Double

        '' If the loads are ULS then the value of GammaM is cfnc6_3_7() 
        '' If the lods are ALS or SLS then the value of GammaM is cfnc6_3_7()/1.15

        '      where lamdas = fc.Sd(fy/fcle)^0.5 + (fp.Sd/fh)^2*(fy/fhe)^0.5
        'Equation 6.3.7
        fc_Sd = mfaSd + (mfmySd ^ 2 + mfmzSd ^ 2) ^ 0.5  'note that this is simplified and not as conservative as on p 132  NORSOK N1

        ' Needs mfcle, mfcl, mfh and mfhe to be non-zero. fp.Sd comes from HydrostaticPressure
        ' whether or not ApplyHydrostaticLoad is set, so a pressure left on the object still
        ' raises γM.
        lamda_s = (mFy / mfcle) ^ 0.5 * fc_Sd / mfcl + (mfpSd / mfh) ^ 2 * (mFy / mfhe) ^ 0.5

        AddCalcDetails("6.3.7 Material factor")
        AddCalcDetails("fc.Sd = " & Format(fc_Sd, "0.00") & "   fp.Sd = " & Format(mfpSd, "0.00"))

        ' The bands join: 0.85 + 0.6 × 0.5 = 1.15 and 0.85 + 0.6 × 1 = 1.45, so γM is continuous
        ' in λs.
        Select Case lamda_s
            Case Is < 0.5
                cfnc6_3_7 = 1.15
            Case Is <= 1
                cfnc6_3_7 = 0.85 + 0.6 * lamda_s
            Case Is > 1
                cfnc6_3_7 = 1.45
            Case Else
                MsgBox("NorsokCHS, fallthrough in GetGammaM")
        End Select
        AddCalcDetails(mchrLambda & ".s = " & Format(lamda_s, "0.000"))

    End Function


    Private Sub c6_3_2_tension()
        '------------------------------------------------------------------------------------------------------------------------------
        '--------------------------------------------------------------------------------------------------------------------------------
        'Calculates the tension resistance factor NtRd

        'Tension resistace 6.3.2 eq (6.7)
        Dim mGammaM2 As Double
        Dim pad As Double

        ' Tension, shear and torsion use their own factor, not mGammaM from 6.3.7.
        If mHaveALSload = True Then
            mGammaM2 = 1.0    'this "pads" the gammaM/1.15 value
        Else
            mGammaM2 = 1.15   'This is the one defined in the code
        End If

        ' mm² × MPa × 10^-3 gives kN. Example D = 1000 and t = 20: A = π(500² − 480²) ≈ 61575 mm².
        ' With fy = 355 that is 21859 kN, and 21859/1.15 ≈ 19008 kN.
        mNtRd = mS.Area * mFy * (10 ^ -3) / mGammaM2

        ' This report is skipped under hydrostatic load because c6_3_9_Hydro replaces Nt.Rd and
        ' reports its own value.
        If mApplyHydro = False Then
            AddCalcDetails("6.3.2 Axial tension")
            AddCalcDetails("Nt.Rd =" & Format(mNtRd, "0.00") & "    " & mchrGamma & "M = " & mGammaM2.ToString("0.00") & vbCrLf)

        End If

    End Sub

    Private Sub c6_3_3_compression()
        '----------------------------------------------------------------------------------------------------
        '------------------------------------------------------------------------------------------------------
        'Calculates the compression resistance for buckling about y-y and z-z then selects the most onerous (largest)

        'temp vars
        Dim Lcr_yy, Lcr_zz, Lcr_ As Double
        Dim fcL, fcLy, fcLz As Double

        'note raw length data in meters is passed here
        Dim Lambdayy, Lambdazz, Lambda_ As Double

        ' fcl takes the place of fy here. Only the ratio of length to ryy enters, so both must be
        ' in the same unit.
        Lambdayy = (mLcolY / (Math.PI * mS.ryy) * (mfcl / mE_Young) ^ 0.5)
        Lambdazz = (mLcolZ / (Math.PI * mS.ryy) * (mfcl / mE_Young) ^ 0.5)
        ' fnc_fc falls as slenderness rises, so the larger λ makes Nc.Rd equal to the smaller of
        ' Ncy.Rd and Ncz.Rd.
        Lambda_ = Math.Max(Lambdayy, Lambdazz)

        ' compression resistance 6.3.3 eq (6.26) 
        'returns N/mm2 or MPa
        fcL = fnc_fc(Lambda_)
        fcLy = fnc_fc(Lambdayy)
        fcLz = fnc_fc(Lambdazz)

        'return NcRd in kN
        mNcRd = mS.Area * fcL * 0.001 / mGammaM
        mNcyRd = mS.Area * fcLy * 0.001 / mGammaM
        mNczRd = mS.Area * fcLz * 0.001 / mGammaM

        If mApplyHydro = False Then
            'Display outcomes
            AddCalcDetails("6.3.3 Axial compression")
            AddCalcDetails("fcl = " & Format(mfcl, "0.00"))
            AddCalcDetails("fy/fcle = " & Format(mFy / mfcle, "0.000"))
            AddCalcDetails(mchrLambda & "_y =" & Format(Lambdayy, "0.00") & "     " & mchrLambda & "_z =" & Format(Lambdazz, "0.00"))
            AddCalcDetails(mchrLambda & "_ =" & Format(Lambda_, "0.00"))
            AddCalcDetails("fc =" & Format(fcL, "0.00"))
            AddCalcDetails("Nc.Rd =" & Format(mNcRd, "0.00") & "    " & mchrGamma & "M =" & mGammaM.ToString("0.00") & vbCrLf)
        End If
    End Sub
    ''' <summary>
    ''' The result is fc before γM. The two branches meet near 1.34: 1 − 0.28 × 1.34² ≈ 0.497 and
    ''' 0.9/1.34² ≈ 0.501. Example λ = 1: fc = 0.72 fcl.
    ''' </summary>
    Private Function fnc_fc(ByRef lambdabar As Double) As Double
        '----------------------------------------------------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------------------------------------------
        'This function returns fc  (6.27)
        'given lambda_bar (modified normalised local slenderness) of a cylindrical shell

        'return value in N/mm2
        If lambdabar <= 1.34 Then
            fnc_fc = (1 - 0.28 * lambdabar ^ 2) * mfcl
        Else
            fnc_fc = 0.9 / lambdabar ^ 2 * mfcl
        End If

    End Function

    ''' <summary>
    ''' This reads mfcle, so it must follow the fcle calculation. Both limits are continuous: at
    ''' 0.17, 1.047 − 0.274 × 0.17 ≈ 1.000, and at 1.911, 1.047 − 0.274 × 1.911 ≈ 0.523, which
    ''' equals 1/1.911. Example D/t = 50 and fy = 355: fy/fcle = 355/2520 = 0.141, so fcl = fy.
    ''' </summary>
    Private Function fnc_fcl() As Double
        '-------------------------------------------------------------------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------------------------------------------------
        'determines fcl given the other input data
        'relationship  (from CORK code CK.E10.3.2)
        If mFy / mfcle <= 0.17 Then
            fnc_fcl = mFy
        ElseIf mFy / mfcle <= 1.911 Then   'TS100, 3A.2.5.2, assumed 
            fnc_fcl = (1.047 - 0.274 * mFy / mfcle) * mFy
        Else
            fnc_fcl = mfcle 'remains elastic
        End If


    End Function

    Private Sub c6_3_4_bending()
        '-----------------------------------------------------------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------------------------------
        ' Bending resistance about the minor and major axii 6.3.4
        'Implicitly assumed compression resistance is adequate.


        'set dimensionless equivalent slenderness variable
        Dim ov_t_ As Double
        Dim Msg As String

        ' Example fy = 355 and D/t = 50: 355 × 50/210000 = 0.0845, which falls in the (6.11) band.
        ' That gives fm = (1.13 − 2.58 × 0.0845) × Z/W × fy ≈ 0.912 × Z/W × fy. The upper limit
        ' 120 fy/E is 0.203 for fy = 355. Cases are tested top down, so the limits must rise in
        ' order.
        ov_t_ = mFy * mS.Depth / (mE_Young * mS.tweb)

        'bending moment resistance 6.3.4 eq (6.10) to eq (6.12)
        'returns N/mm2 = MPa

        Select Case ov_t_
            Case Is < 0.0517
                mfm = (mS.Sxx / mS.Zxx) * mFy
                Msg = "(6.10)"
            Case Is <= 0.1034
                mfm = (1.13 - 2.58 * ov_t_) * mS.Sxx / mS.Zxx * mFy
                Msg = "(6.11)"
            Case Is <= 120 * mFy / mE_Young
                mfm = (0.94 - 0.76 * ov_t_) * mS.Syy / mS.Zxx * mFy
                Msg = "(6.12)"
            Case Is > 120 * mFy / mE_Young
                'Beyond the scope of the code. fm set = 10 N/mm2
                MsgBox("D/t * fy/E > 120. fm set = 10 MPa")
                mfm = 10  'a small value
            Case Else
                ' Only NaN reaches this case, and End then terminates the whole application rather
                ' than returning.
                MsgBox("NorsokCHS, Fall through in c6_3_4_bending", , "ERROR")
                End
        End Select


        'return kN.m
        mMyRd = mfm * (mS.Zxx) * (10 ^ -6) / mGammaM
        'same for mMzrd
        mMzRd = mMyRd

        If mApplyHydro = False Then
            AddCalcDetails("6.3.4 Bending")
            AddCalcDetails("120 fy/E = " & Format(120 * mFy / mE_Young, "0.0000"))
            AddCalcDetails("fyD/Et = " & Format(ov_t_, "0.0000"))
            AddCalcDetails("Z/W   = " & Format(mS.Sxx / mS.Zxx, "0.000"))
            AddCalcDetails("fm = " & Format(mfm, "0.00"))
            AddCalcDetails("M.Rd = " & Format(mMyRd, "0.00"))
            AddCalcDetails("use eq. " & Msg & vbCrLf)
        End If
    End Sub


    Private Sub c6_3_5_shear()
        '----------------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------
        'Calculates the shear resistance
        Dim GammaM2 As Double
        If mHaveALSload = True Then
            GammaM2 = 1.0    'this "pads" the gammaM/1.15 value
        Else
            GammaM2 = 1.15   'This is the one defined in the code
        End If
    
        'In kN
        mVRd = mS.Area * mFy * (10 ^ -3) / (2 * 3 ^ 0.5 * GammaM2)

        ' The shear area is A/2, hence the factor 2√3. Example A = 61575, fy = 355 and γ = 1.15:
        ' 21859/(3.464 × 1.15) ≈ 5487 kN. A zero area gives V.Rd = 0, and the ratio then takes the
        ' 99.99 sentinel instead of dividing.
        If mVRd > 0 Then
            mIR10 = mVsd / mVRd
        Else
            mIR10 = 99.99
        End If

        AddCalcDetails("6.3.5 Shear")
        AddCalcDetails("V.Rd = " & Format(mVRd, "0.00") & "    " & mchrGamma & "M =" & GammaM2.ToString("0.00"))
        AddCalcDetails("V.Sd/V.Rd (6.13) = " & Format(mIR10, "0.00") & vbCrLf)

        '------------------------------------------------------------------
        '------------------ Torsion 6.3.5
        Dim Ipp As Double

        'polar moment of inertia (inner diameter is outer minus twice the thickness tw)
        Ipp = (Math.PI / 32) * ((mS.Depth ^ 4) - (mS.Depth - 2 * mS.tweb) ^ 4)
        ' This equals Ip/(D/2) × fy/√3/γ. mm⁴ × MPa/mm × 10^-6 gives kN·m.
        mMtRd = 2 * Ipp * mFy * 10 ^ -6 / (mS.Depth * 3 ^ 0.5 * GammaM2)
        'dimensioned kN.m

        If mMtRd > 0 Then
            mIR12 = Math.Abs(mMtsd) / mMtRd
        Else
            mIR12 = 99.99
        End If

        AddCalcDetails("6.3.5 Torsion")
        AddCalcDetails("Mt.Rd = " & Format(mMtRd, "0.00") & "    " & mchrGamma & "M =" & GammaM2.ToString("0.00"))
        AddCalcDetails("Mt.Sd/Mt.Rd (6.14) = " & Format(mIR12, "0.00") & vbCrLf)


    End Sub
    '-------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------------------------------------
    '--------------------------------------------------------  HOOP stress 6.3.6   ----------------------
    '----------------------------------------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------------------------------------
    Private Sub c6_3_6_1_HoopBuckling()
        'Hoop buckling check

        mIR21 = mfpSd / mfhRd
        '-----------------------------------------------------------------------------------------------------------------------------
        If mIR21 > 99.0# Then mIR21 = 99.0#

        AddCalcDetails("6.3.6 Hydrostatic pressure")
        AddCalcDetails("eq (6.15)")

        AddCalcDetails("fp.Sd/fh.Rd = " & Format(mIR21, "0.00"))


    End Sub
    Private Sub c6_3_6_2_RingStiff()
        'Ring stiffened cylindrical shell NORSOK 6.3.6.2
        'This sub calculates the IR for ring design

        Dim h = (1.1 * Math.Sqrt(mS.Depth * mS.tweb))
        AddCalcDetails("6.3.6.2 Ring design")
        AddCalcDetails("web depth = " & Format(mRingWebD * mcvL, "0.00") & "    web thickness = " & Format(mRingtw * mcvL, "0.00"))
        AddCalcDetails("flange width = " & Format(mRingBf * mcvL, "0.00") & "    flange thickness = " & Format(mRingTf * mcvL, "0.00"))
        AddCalcDetails("calculated shell width = " & Format(h * mcvL, "0.0"))
        ' The effective shell width is 1.1√(D t); example D = 1000 and t = 20 give 155.6 mm. It is
        ' capped at the ring spacing.
        If h > mRingSpacing Then h = mRingSpacing
        AddCalcDetails("shell width used = " & Format(h * mcvL, "0.0") & "   (<=ring spacing/2)")

        '
        'calculate ring section area, its centroid and moment of inertia
        'sum of parts
        Dim Ac, xbar, Ixc, Ixwb, Ixfl As Double
        Dim IxwbShift, IxflShift As Double
        Dim Izc, Izwb, Izfl As Double
        Ac = (h * mS.tweb) + (mRingWebD * mRingtw) + (mRingBf * mRingTf)
        'x centroid by summation of moments
        Izc = (h * mS.tweb ^ 2) / 2
        Izwb = (mRingtw * mRingWebD * (mRingWebD / 2 + mS.tweb))  'centroids added
        Izfl = (mRingBf * mRingTf * (mS.tweb + mRingWebD + mRingTf / 2))  'centroids added
        xbar = (Izc + Izwb + Izfl) / Ac
        Debug.Print("ring area = " & Ac & "   xbar = " & xbar)
        'moments of inertia about the centroid, using the transfer of axis theorem for the web and flange
        Ixc = (h * mS.tweb ^ 3) / 12 + (h * mS.tweb * (xbar - mS.tweb / 2) ^ 2)
        Ixwb = (mRingtw * mRingWebD ^ 3) / 12
        IxwbShift = mRingtw * mRingWebD * (mRingWebD / 2 + mS.tweb - xbar) ^ 2
        Ixfl = (mRingBf * mRingTf ^ 3) / 12
        IxflShift = mRingBf * mRingTf * (mRingTf / 2 + mRingWebD + mS.tweb - xbar) ^ 2
        Debug.Print("wall I = " & Format(Ixc, "0.00"))
        Debug.Print("web I = " & Format(Ixwb + IxwbShift, "0.00"))
        Debug.Print("flange I = " & Format(Ixfl + IxflShift, "0.00"))
        mRingI = Ixc + Ixwb + IxwbShift + Ixfl + IxflShift

        If UCase(mRingType) = "EXT" Then
            'ring external based on new depth assumption Do the new calc for depth
            Dim DD As Double
            ' For an external ring the diameter is taken to the centroid of the ring and shell: D
            ' − 2t + 2x̄.
            DD = mS.Depth - (2 * mS.tweb) + (2 * xbar)
            ' Required Ic = fhe × t × spacing × D²/(8E). Example fhe = 210.4, t = 20, spacing 3000
            ' and D = 1000: 0.125 × 20 × 3000 × 1000² × 210.4/210000 ≈ 7.5E+06 mm⁴.
            mIcRing = 0.125 * mS.tweb * mRingSpacing * DD ^ 2 * mfhe / mE_Young  'Resistance Icr
            Debug.Print("Dnew = " & Format(DD, "0.00"))

        Else
            'ring internal
            mIcRing = 0.125 * mfhe * mS.tweb * mRingSpacing * mS.Depth ^ 2 / mE_Young  '(6-20)
        End If

        AddCalcDetails("Ring I = " & Format(mRingI * mcvL, "0.00E+00"))
        AddCalcDetails("Required ring Ic = " & Format(mIcRing * mcvL, "0.00E+00"))
        mIR20 = mIcRing / mRingI

        AddCalcDetails("Ratio Ic/I (<=1?)  = " & Format(mIR20, "0.00"))
        If mIR20 > 99.99 Then mIR20 = 99.99

        'Calculate weight of ring if this is required for the buoyancy calc
        'constants
        Dim t, d, w As Double
        ' Density 7850 kg/m³ expressed per mm³, because ring dimensions are in mm.
        t = 0.00000785 '7850 kg/m3 = 7.85E-06 kg/mm3
        'web
        If UCase(mRingType) = "EXT" Then
            d = (mS.Depth + mRingWebD)
        Else
            d = mS.Depth - mRingWebD
        End If
        w = mRingWebD * mRingtw * mPi * (d) * t
        ' flange
        If UCase(mRingType) = "EXT" Then
            d = (mS.Depth + (2 * mRingWebD) + mRingTf)
        Else
            d = (mS.Depth - (2 * mRingWebD) - mRingTf)
        End If
        Dim wt As Double
        wt = mRingTf * mRingBf * mPi * (d) * t
        mRingWeight = w + wt
        AddCalcDetails("weight of a ring (web+flange) = " & Format(mRingWeight * mcvL, "0.00") & " kg" & vbCrLf)

        AddCalcDetails("eq (6.21)")
        AddCalcDetails("Lr = " & mLstiffeners)
        AddCalcDetails("Ic ring = " & Format(mIcRing, "#,0.00") & vbCrLf)


    End Sub
    '-------------------------------------------------------------------
    '----------------------------- 6.3.8 Combined Loads ---------------------------------------------------------------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------------------------------------------------------

    Private Sub c6_3_8_NoHydro()
        'Combined loads 6.3.8 
        ' NOTE: THIS BIT IS ONLY VALID FOR THE CASE OF NO HYDROSTATIC LOADING

        Dim McR As Double


        AddCalcDetails("6.3.8 Combined loads without hydrostatic")

        '----------------------------------------------------------------------------------------------------------------------------------------------
        'Axial tension
        If mNsd < 0 Then

            AddCalcDetails("6.3.8.1 Tension")
            AddCalcDetails("N.Sd/Nt.Rd = " & Format(-mNsd / mNtRd, "0.00"))
            AddCalcDetails("My.Sd/M.Rd = " & Format(mMysd / mMyRd, "0.00"))
            AddCalcDetails("Mz.Sd/M.Rd = " & Format(mMzsd / mMyRd, "0.00"))

            'McR is the resistance moment:
            'Mred.Rd if there is torsion or shear, otherwise M.Rd
            If Math.Abs(mMtsd) > 0 Or mVsd > 0 Then
                ' Torsion of either sign, or positive shear, switches to the reduced moment; negative
                ' shear is treated as none. When fm,Red is 0, McR is zero and the moment ratio is
                ' infinite, which SetIRlimits caps at 99.99.
                McR = fmred_6_3_8_4() * mS.Zyy * (10 ^ -6) / mGammaM
            Else
                McR = mMyRd
            End If


            ' N.Sd is negative in tension, so −N.Sd is the tension force. Example N.Sd = −5000 and
            ' Nt.Rd = 19008: 0.263^1.75 ≈ 0.097.
            mIR1 = (-mNsd / mNtRd) ^ 1.75
            mIR2 = ((mMysd ^ 2 + mMzsd ^ 2) ^ 0.5) / McR
            AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
            AddCalcDetails("IR moment = " & Format(mIR2, "0.00"))
            AddCalcDetails("Total(6.26) = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)

            '----------------------------------------------------------------------------------------------------------------------------------------------
            '----------------------------------------------------------------------------------
            'Compression eq (6.27) and eq (6.28)
        Else
            ' N.Sd = 0 also takes this branch.
            AddCalcDetails("6.3.8.2 Compression")

            Dim Ncl As Double
            ' Ncl.Rd uses fcl with no column reduction, so (6.28) checks local buckling only.
            Ncl = mfcl * mS.Area * 0.001 / mGammaM

            mIR1 = mNsd / mNcRd

            Dim N_y, N_z As Double
            Dim Nsd_y, Nsd_z As Double
            ' A zero column length skips moment amplification. Otherwise the moment is scaled by
            ' 1/(1 − N.Sd/Ne).
            If mLcolY = 0 Then
                Nsd_y = mCmy * mMysd
            Else
                N_y = 2072.616919492145 * mS.Area / (((mLcolY / mS.ryy)) ^ 2)  'calc Euler load
                Nsd_y = mCmy * mMysd / (1 - mNsd / N_y)
            End If


            If mLcolZ = 0 Then
                Nsd_z = mCmz * mMzsd
            Else
                N_z = 2072.616919492145 * mS.Area / (((mLcolZ / mS.ryy)) ^ 2)  'calc Euler load
                Nsd_z = mCmz * mMzsd / (1 - mNsd / N_z)
            End If

            ''Beam-column approach (incuding local buckling stress)
            'Eqs (6.27) and (6.28)
            mIR2 = ((1 / mMyRd)) * Math.Sqrt((Nsd_y ^ 2) + (Nsd_z ^ 2))

            AddCalcDetails("Eq 6.27")
            AddCalcDetails("kLy/iy = " & Format(mLcolY / mS.ryy, "0.00") & _
            "     kLz/iz = " & Format(mLcolZ / mS.ryy, "0.00"))
            AddCalcDetails("Ney = " & Format(N_y, "0.00") & "     Nez = " & Format(N_z, "0.00"))
            AddCalcDetails("N.Sd/Nc.Rd = " & Format(mNsd / mNcRd, "0.00"))
            AddCalcDetails("My term = " & Format(Nsd_y, "0.00"))
            AddCalcDetails("Mz term = " & Format(Nsd_z, "0.00"))
            AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
            AddCalcDetails("IR moment = " & Format(mIR2, "0.00") & vbCrLf)
            AddCalcDetails("Total(6.27) = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)


            'Local buckling resistance eq (6.28)
            mIR4 = mNsd / Ncl
            mIR5 = ((mMysd ^ 2 + mMzsd ^ 2) ^ 0.5) / mMyRd

            AddCalcDetails("Eq 6.28")
            AddCalcDetails("Ncl.Rd = " & Format(Ncl, "0.00"))
            AddCalcDetails("N.Sd/Ncl.Rd = " & Format(mIR4, "0.00"))
            AddCalcDetails("My term = " & Format(mMysd / mMyRd, "0.00"))
            AddCalcDetails("Mz term = " & Format(mMzsd / mMyRd, "0.00"))
            AddCalcDetails("IR axial  = " & Format(mIR4, "0.00"))
            AddCalcDetails("IR moment = " & Format(mIR5, "0.00") & vbCrLf)
            AddCalcDetails("Total(6.28) = " & Format(mIR4 + mIR5, "0.00") & vbCrLf)


        End If
    End Sub

    Private Sub c6_3_9_Hydro()
        'Combined loads 6.3.9  with hydro

        '-------------- Constants ---------------------
        Dim B, neta As Double
        '----------------------------------------------------

        AddCalcDetails("6.3.9 Combined loads with hydrostatic")

        ' B is capped at 1. At B = 1 the factor aa is √0.09 − 0.3 = 0, which leaves no axial or
        ' bending resistance.
        B = Math.Min(mfpSd / mfhRd, 1)
        neta = 5 - 4 * mfh / mFy

        Dim aa As Double
        ' Example with fp.Sd = 12.5 and fh.Rd = 175.3: B = 0.071 and η = 2.73, so B^(2η) ≈ 0. That
        ' gives aa ≈ 1.0002 − 0.021 ≈ 0.979, and fth.Rd = 355/1.15 × 0.979 ≈ 302 MPa.
        aa = Math.Pow((1 + 0.09 * B ^ 2 - B ^ (2 * neta)), 0.5) - 0.3 * B

        mfthRd = mFy / mGammaM * aa   'eq (6.35)
        mfmhRd = mfm / mGammaM * aa   'eq (6.36)

        mfclRd = mfcl / mGammaM

        ' These replace the values from c6_3_2_tension and c6_3_4_bending. Tension here uses
        ' mGammaM rather than the separate tension factor, and bending uses Wely.
        mNtRd = mfthRd * mS.Area / 1000      ' tension
        mMyRd = mfmhRd * mS.Wely / 1000 ^ 2   'moment
        mMzRd = mMyRd


        AddCalcDetails("(6.15) fh.Rd = " & Format(mfhRd, "0.00"))
        AddCalcDetails("(6.37) B      = " & Format(B, "0.00") & "   neta = " & Format(neta, "0.00"))
        AddCalcDetails("(6.35) fth.Rd = " & Format(mfthRd, "0.00"))
        AddCalcDetails("(6.36) fmh.Rd = " & Format(mfmhRd, "0.00"))
        AddCalcDetails("(6.40) fcl.Rd = " & Format(mfclRd, "0.00") & vbCrLf)

        'The code is different depending on whether it is tension or compression that controls.
        If mNsd < 0 Then
            If mHydroCapForceInNsd = False Then
                c6_3_9_1_MethodA(B)
            Else
                c6_3_9_1_MethodB(B)
            End If

            ' In tension Nc.Rd becomes fcl.Rd × A, while Ncy.Rd and Ncz.Rd keep the values from
            ' c6_3_3_compression.
            mNcRd = mfclRd * mS.Area / 1000

        Else
            If mHydroCapForceInNsd = False Then
                c6_3_9_2_MethodA(B)
            Else
                c6_3_9_2_MethodB(B)
            End If
        End If

        AddCalcDetails(" ")
        AddCalcDetails("Section resistances in the presence of hydrostatic load")
        AddCalcDetails("Nt.Rd    = " & Format(mNtRd, "0.00"))
        AddCalcDetails("Nc.Rd  = " & Format(mNcRd, "0.00"))
        AddCalcDetails("Ncy.Rd  = " & Format(mNcyRd, "0.00"))
        AddCalcDetails("Ncz.Rd  = " & Format(mNczRd, "0.00"))

        AddCalcDetails("My.Rd = " & Format(mMyRd, "0.00"))
        AddCalcDetails("Mz.Rd = " & Format(mMzRd, "0.00"))
        AddCalcDetails(" ")

        '--------------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    Private Sub c6_3_9_1_MethodA(ByRef B As Double)
        'NORSOK N-004           CAP FORCE NOT INCLUDED IN N.Sd
        'Tension

        'Constants
        Dim fqsd, fhh, beta As Double


        AddCalcDetails("6.3.9.1 Tension, method A (cap forces not in axial load)")
        AddCalcDetails("fh.Rd = " & Format(mfhRd, "0.00") & "     fmh.Rd = " & Format(mfmhRd, "0.00"))

        fqsd = mfcapSd

        AddCalcDetails("fq.Sd = " & Format(fqsd, "0.00") & "    fa.Sd = " & Format(mfaSd, "0.00"))

        'fhh simplifies the equations
        fhh = (mfmySd ^ 2 + mfmzSd ^ 2) ^ 0.5

        ' Here the cap stress offsets axial tension. Example fa.Sd = −80, fq.Sd = 10: (80 −
        ' 10)/fth.Rd. When the cap stress outweighs the tension, the net compression is checked
        ' against fcl.Rd instead.
        If Math.Abs(mfaSd) > fqsd Then
            'Tension is max.

            mMsg2 = "(6.34)"
            If mfthRd = 0 Then
                mIR1 = 99.99
            Else
                mIR1 = (Math.Abs(mfaSd) - fqsd) / mfthRd
            End If
            If mfmhRd = 0 Then
                mIR2 = 99.99
            Else
                mIR2 = (fhh) / mfmhRd
            End If

            AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
            AddCalcDetails("IR moment = " & Format(mIR2, "0.00"))
            AddCalcDetails(" (6.34) = " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)

        Else
            'COMPRESSION is max.
            'using equation (6.39)
            mMsg2 = "(6.39)"
            If mfclRd = 0 Then
                mIR1 = 99.99
            Else
                mIR1 = Math.Abs(mfaSd + fqsd) / mfclRd  'Compression
            End If
            If mfmhRd = 0 Then
                mIR2 = 99.99
            Else
                mIR2 = (fhh) / mfmhRd
            End If
            AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
            AddCalcDetails("IR moment = " & Format(mIR2, "0.00"))
            AddCalcDetails(" (6.39) = " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)


            'check of equation 6.41
            Check_6_41(fhh + fqsd + mfaSd)

        End If

    End Sub

    Private Sub c6_3_9_1_MethodB(ByRef B As Double)
        'NORSOK N-004        eq (6.42) CAP force is included in N.Sd
        'Variables
        Dim fa As Double


        AddCalcDetails("6.3.9.1 Tension, method B (cap forces in axial load)")

        'eq (6.42)
        AddCalcDetails("equation (6.42)")
        AddCalcDetails("fh.Rd = " & Format(mfhRd, "0.00") & "     fmh.Rd = " & Format(mfmhRd, "0.00"))

        mMsg2 = "(6.42)"

        ' The cap force is already in N.Sd, so fa.Sd is used without subtracting fq.Sd.
        fa = mfaSd

        If mfthRd > 0 Then
            mIR1 = Math.Abs(fa) / mfthRd

        Else
            mIR1 = 99.99
        End If
        If mfmhRd > 0 Then
            mIR2 = (mfmySd ^ 2 + mfmzSd ^ 2) ^ 0.5 / mfmhRd
        Else
            mIR2 = 99.99
        End If
        AddCalcDetails("IR axial  = " & Format(mIR1, "0.00"))
        AddCalcDetails("IR moment = " & Format(mIR2, "0.00"))

        AddCalcDetails(" (6.42) = " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00") & vbCrLf)

    End Sub

    Private Sub c6_3_9_2_MethodA(ByRef B As Double)
        'Compression - Method A  (cap forces not in axial load)

        AddCalcDetails("6.3.9.2 Compression (Method A)")

        'cap forces are not included in axial load
        Dim fcaSd, fchRd As Double
        Dim fqSd As Double

        fqSd = mfcapSd

        'resultant bending stress
        fcaSd = (mfmySd ^ 2 + mfmzSd ^ 2) ^ 0.5

        'fch.Rd is calculated using eq (6.47) and eq (6.48)
        fchRd = fncFchRd(fqSd)
        AddCalcDetails("fch.Rd (6.47, 48) = " & Format(fchRd, "0.00"))

        mNcRd = fchRd * mS.Area / 1000         'Compression
        '''''''''''''''''''''''''''''''''''''''''''' 
        ' Lambda y & z for Ncy.Rd and Ncz.Rd
        Dim ly As Double
        Dim lz As Double
        ly = (mLcolY / (mPi * mS.ryy) * (mfcl / mE_Young) ^ 0.5)
        lz = (mLcolZ / (mPi * mS.ryy) * (mfcl / mE_Young) ^ 0.5)
        mNcyRd = fncFchRd(fqSd, ly) * mS.Area / 1000
        mNczRd = fncFchRd(fqSd, lz) * mS.Area / 1000

        '(1)
        '-----------------------------------------------------------------
        'UR for axial and bending, Eq (6.43)
        '-----------------------------------------------------------------
        mMsg2 = "(6.43)"
        If fchRd > 0 Then
            mIR1 = mfaSd / fchRd
        Else
            mIR1 = 99.99
        End If

        Dim NeyRd, NezRd, CmyRd, CmzRd As Double

        If mLcolY > 0 Then
            ' NeyRd here is a stress, compared directly with fa.Sd. Its constant is 1000 times the
            ' one in c6_3_8_NoHydro, where the result is multiplied by area to give kN.
            NeyRd = 2072616.919492145 / (((mLcolY / mS.ryy)) ^ 2)
            CmyRd = mCmy * mfmySd / (1 - (mfaSd) / NeyRd)

        Else
            CmyRd = mCmy * mfmySd
        End If

        If mLcolZ > 0 Then
            NezRd = 2072616.919492145 / (((mLcolZ / mS.ryy)) ^ 2)
            CmzRd = mCmz * mfmzSd / (1 - (mfaSd) / NezRd)
        Else
            CmzRd = mCmz * mfmzSd
        End If

        If mfmhRd > 0 Then
            mIR2 = (1 / (mfmhRd)) * Math.Sqrt((CmyRd ^ 2) + (CmzRd ^ 2))
        Else
            mIR2 = 99.99
        End If


        '(2)
        '-----------------------------------------------------
        'UR for bending and axial forces
        '-------------------------------------
        mMsg3 = "(6.44)"
        If mfclRd > 0 Then
            ' The local check adds the cap stress fq.Sd to fa.Sd.
            mIR4 = (mfaSd + fqSd) / mfclRd    ' axial load UR
        Else
            mIR4 = 99.99
        End If
        If mfmhRd > 0 Then
            mIR5 = (fcaSd) / mfmhRd    ' moment UR
        Else
            mIR5 = 99.99
        End If

        AddCalcDetails("Eq (6.43)")
        AddCalcDetails("fq.Sd = " & Format(fqSd, "0.00"))
        AddCalcDetails("fa.Sd / fch.Rd = " & Format(mIR1, "0.00") & "  Cmy term = " & Format(CmyRd, "0.00") & "  Cmz term = " & Format(CmzRd, "0.00"))
        AddCalcDetails(" (6.43)  " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00"))

        AddCalcDetails("Eq (6.44)")
        AddCalcDetails("(fa.Sd + fq.Sd) / fcl.Rd  = " & Format(mIR4, "0.00") & "  moment term = " & Format(mIR5, "0.00"))
        AddCalcDetails(" (6.44)  " & Format(mIR4, "0.00") & " + " & Format(mIR5, "0.00") & " = " & Format(mIR4 + mIR5, "0.00"))


        'Check of eq (6.41)
        Dim fcSd As Double
        ' (6.41) is tested with the total compressive stress: bending plus cap plus axial.
        fcSd = fcaSd + fqSd + mfaSd

        Check_6_41(fcSd)
    End Sub

    Private Sub c6_3_9_2_MethodB(ByRef B As Double)
        'Compression - Method B  (cap forces in axial load)

        Dim fchaSd, fqSd, fchRd As Double
        Dim NeyRd, NezRd As Double
        Dim CmyRd, CmzRd As Double

        Dim fmyx As Double

        AddCalcDetails("6.3.9.2 Compression (Method B)")

        'cap forces are  included in axial load

        'cache the cap force
        fqSd = mfcapSd
        fchaSd = mfaSd

        fchRd = fncFchRd(fqSd)

        mNcRd = fchRd * mS.Area / 1000 'Compression

        '''''''''''''''''''''''''''''''''''''''''''' 
        ' Lambda y & z for Ncy.Rd and Ncz.Rd
        Dim ly, lz As Double
        ly = (mLcolY / (mPi * mS.ryy) * (mfcl / mE_Young) ^ 0.5)
        lz = (mLcolZ / (mPi * mS.ryy) * (mfcl / mE_Young) ^ 0.5)
        mNcyRd = fncFchRd(fqSd, ly) * mS.Area / 1000
        mNczRd = fncFchRd(fqSd, lz) * mS.Area / 1000

        'resultant bending stress
        fmyx = (mfmySd ^ 2 + mfmzSd ^ 2) ^ 0.5

        ' Case (a) checks flexural buckling on fa.Sd less the cap stress and local buckling on the
        ' full fa.Sd. Case (b) makes only the local check.
        If fchaSd > fqSd Then

            '--------------------------------------------------------------------------------------------
            ' Method B, case (a)
            ' UR for flexural axial and bending moment
            ' Bending moment has Cmy, Cmz factors on it  (6.50)
            '--------------------------------------------------------------------------------------------
            mMsg2 = "(6.50)"
            If fchRd > 0 Then

                mIR1 = (fchaSd - fqSd) / fchRd
            Else
                mIR1 = 99.99
            End If

            If mLcolY > 0 Then
                NeyRd = 2072616.919492145 / (((mLcolY / mS.ryy)) ^ 2)
                ' The amplification uses fa.Sd less the cap stress, matching the flexural term
                ' above it.
                CmyRd = mCmy * mfmySd / (1 - (fchaSd - fqSd) / NeyRd)

            Else
                CmyRd = mCmy * mfmySd
            End If

            If mLcolZ > 0 Then
                NezRd = 2072616.919492145 / (((mLcolZ / mS.ryy)) ^ 2)
                CmzRd = mCmz * mfmzSd / (1 - (fchaSd - fqSd) / NezRd)
            Else
                CmzRd = mCmz * mfmzSd
            End If

            If mfmhRd > 0 Then
                mIR2 = (1 / mfmhRd) * Math.Sqrt((CmyRd ^ 2) + (CmzRd ^ 2))
            Else
                mIR2 = 99.99
            End If

            '(2)
            '-----------------------------------------------------
            'UR for bending and axial forces and axial cap force
            '-----------------------------------------------------
            mMsg3 = "(6.51)"
            If mfclRd > 0 Then
                mIR4 = (fchaSd) / mfclRd
            Else
                mIR4 = 99.99
            End If

            If mfmhRd > 0 Then
                mIR5 = (fmyx) / mfmhRd
            Else
                mIR5 = 99.99
            End If

            AddCalcDetails("(a) fa.Sd > fq.Sd ")
            AddCalcDetails("Eq (6.50)")
            AddCalcDetails("(fac.Sd - fq.Sd) / fch.Rd = " & Format(mIR1, "0.00") & "  Cmy term = " & Format(CmyRd, "0.00") & "  Cmz term = " & Format(CmzRd, "0.00"))
            AddCalcDetails(" (6.50)  " & Format(mIR1, "0.00") & " + " & Format(mIR2, "0.00") & " = " & Format(mIR1 + mIR2, "0.00"))

            AddCalcDetails("Eq (6.51)")
            AddCalcDetails("fac.Sd / fcl.Rd  = " & Format(mIR4, "0.00") & "  moment term = " & Format(mIR5, "0.00"))
            AddCalcDetails(" (6.51)  " & Format(mIR4, "0.00") & " + " & Format(mIR5, "0.00") & " = " & Format(mIR4 + mIR5, "0.00"))

        Else
            '--------------------------------------------------------------------------------------------
            ' Method B, case (b)
            ' UR for axial and bending moment (6.51)
            '--------------------------------------------------------------------------------------------
            mMsg3 = "(6.51)"

            mIR4 = fchaSd / mfclRd

            If mfmhRd > 0 Then
                mIR5 = (fmyx) / mfmhRd
            Else
                mIR5 = 99.99
            End If

            AddCalcDetails("(b) fa.Sd <= fq.Sd ")
            AddCalcDetails("Eq (6.51)")
            AddCalcDetails("fac.Sd / fcl.Rd = " & Format(mIR4, "0.00") & "    moment term = " & Format(mIR5, "0.00"))
            AddCalcDetails(" (6.51)  " & Format(mIR4, "0.00") & " + " & Format(mIR5, "0.00") & " = " & Format(mIR4 + mIR5, "0.00"))

        End If

        'Check equation 6.41
        Check_6_41(fmyx + fchaSd)

    End Sub

    ''' <summary>
    ''' fm,Red = fm √(1 − 3(τ/fd)²), and it is zero once τ reaches fd/√3. Example τ = 3.18 and fd =
    ''' 308.7: 3 × 0.0103² ≈ 0.0003, so fm,Red ≈ 0.9998 fm.
    ''' </summary>
    Private Function fmred_6_3_8_4()
        'Calculates fm.Red
        Dim GammaM2 As Double
        Dim fd, fmyx_ As Double


        fd = mFy / mGammaM
        If 3 * (mfvxx / fd) ^ 2 >= 1 Then
            fmred_6_3_8_4 = 0.0
        Else
            fmred_6_3_8_4 = mfm * Math.Sqrt(1 - 3 * (mfvxx / fd) ^ 2)
        End If


    End Function

    Private Sub c6_3_8_4_shear()
        '--------------------------------------------------------------------------------------------------
        '---------------------------------------------------------------------------------------------------

        Dim fd, fmyx, fmyx_Rd As Double
        Dim fmRed As Double
        Dim mVshearSD As Double


        fmRed = fmred_6_3_8_4()

        'Moment resistance 
        mMredRd = fmRed * mS.Zyy * (10 ^ -6) / mGammaM

        'fd is a design stress related to the yield stress
        fd = mFy / mGammaM


        Dim ImRd As Double
        Dim AddedM As Double
        Dim ImRd11 As Double
        Dim VRd As Double
        Dim ToughG10 As Double

        'moment resistance without reduction
        ImRd = mfm * mS.Zyy * (10 ^ -6) / mGammaM

        'Used for comparing the M.Sd with mMredRd
        AddedM = (mMysd ^ 2 + mMzsd ^ 2) ^ 0.5    'resultant total moment
        AddCalcDetails("6.3.8.3 and 6.3.8.4 Shear interaction")
        AddCalcDetails("M.Sd = (My.Sd^2 + Mz.Sd^2)^0.5 = " & AddedM.ToString("0.00") & vbCrLf)

        'Mred.Rd (lateral shear stress and torsion)
        If Math.Abs(mMtsd) > 0 Then
            AddCalcDetails("6.3.8.4 Shear interaction")
            mMsg1 = "(6.33)"

            If mMredRd > 0 Then
                ImRd11 = AddedM / mMredRd
            Else
                ImRd11 = 99
                AddCalcDetails("3*(t T.Sd/fd)^2 is > 1.0, fm,Red set equal to zero")

            End If
            ' (1.4 − V.Sd/V.Rd)^0.5 equals 1 at the 0.4 limit, so (6.31) and (6.32) agree there.
            ' Example V.Sd/V.Rd = 0.6: √0.8 ≈ 0.894, which raises the moment ratio by about 12%.
            ' From 1.4 upward the divisor is 0.001, driving the ratio to the cap of 99.
            If mVsd / mVRd < 1.4 Then
                mVshearSD = Math.Min(1, (1.4 - mVsd / mVRd) ^ 0.5)
            Else
                mVshearSD = 0.001
            End If

            mIR11 = Math.Min(99, ImRd11 / mVshearSD)

            

            AddCalcDetails("fd = " & Format(fd, "0.00") & "    fm = " & Format(mfm, "0.00") & "     fm,Red = " & Format(fmRed, "0.00"))
            AddCalcDetails("Mred.Rd = " & Format(mMredRd, "0.00"))
            AddCalcDetails("M.Sd/M.Red.Rd = " & Format(ImRd11, "0.00"))

            AddCalcDetails("(1.4-V.Sd/v.Rd)^0.5 = " & Format(mVshearSD, "0.00"))


            AddCalcDetails("IR shear (6.33) = " & Format(mIR11, "0.00") & vbCrLf)

        Else
            AddCalcDetails("6.3.8.3 Shear interaction")

            ' VB's And evaluates both sides, and dividing a Double by zero gives Infinity or NaN
            ' rather than an error. So it is the mVRd > 0 test that sends a zero V.Rd to (6.32).
            If mVsd / mVRd >= 0.4 And mVRd > 0 Then
                mMsg1 = "(6.31)"
                If ImRd > 0 Then
                    ImRd11 = AddedM / ImRd
                Else
                    ImRd11 = 99
                End If
                If mVsd / mVRd < 1.4 Then
                    mVshearSD = (1.4 - mVsd / mVRd) ^ 0.5
                Else
                    mVshearSD = 0.001
                End If

                mIR11 = Math.Min(99, ImRd11 / mVshearSD)
                AddCalcDetails("V.Sd / V.Rd >= 0.4, use (6.31)")
                AddCalcDetails("M.Sd/M.Rd = " & Format(ImRd11, "0.00"))
                AddCalcDetails("(1.4-V.Sd/v.Rd)^0.5 = " & Format(mVshearSD, "0.00"))

                AddCalcDetails("IR shear (6.31) = " & Format(mIR11, "0.00") & vbCrLf)

            Else
                mMsg1 = "(6.32)"
                If ImRd > 0 Then
                    ImRd11 = AddedM / ImRd
                Else
                    ImRd11 = 99 'some larger value, eg 99
                End If
                mVshearSD = 0
                mIR11 = Math.Min(99, ImRd11)
                AddCalcDetails("V.Sd / V.Rd < 0.4, use (6.32). No interaction with Moment")
                AddCalcDetails("M.Sd/M.Rd = " & Format(ImRd11, "0.00"))
                AddCalcDetails("IR shear (6.32) = " & Format(mIR11, "0.00") & vbCrLf)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This returns fch.Rd already divided by γM, unlike fnc_fc. lam = −1 means no slenderness was
    ''' given, and the longer column length is then used. Any lam ≥ 0 is taken as given. Each call
    ''' appends its own Lbar and fch.Rd lines, so the compression methods report three sets:
    ''' overall, then y, then z.
    ''' </summary>
    Private Function fncFchRd(ByRef fqSd As Double, Optional ByRef lam As Double = -1) As Double
        ' The one and only function for calculating stress resistance for elementary axial compression

        Dim fRd, fRd01, lambda_bar As Double

        'IF NO LAMBDA IS PASSED, use the larger column length

        If lam < 0 Then
            lambda_bar = Math.Max(mLcolY, mLcolZ) / (mPi * mS.ryy) * (mfcl / mE_Young) ^ 0.5
        Else
            lambda_bar = lam
        End If

        ' With fq.Sd = 0, (6.47) reduces to fRd01 × fcl/γM, the same as (6.27). The slenderness
        ' limit is then 1.34 and it rises with fq.Sd, e.g. 1.34 × √2 ≈ 1.90 at fq.Sd/fcl = 0.25.
        fRd01 = 1 - 0.28 * lambda_bar ^ 2

        ' At fq.Sd/fcl ≥ 0.5 the term 1/(1 − 2 fq/fcl) has no finite positive value, so fch.Rd is
        ' set to 0.001 MPa instead.
        If fqSd / mfcl >= 0.5 Then
            AddCalcDetails("eq (6.48),  fq.Sd/ fcl >= 0.5, local buckling failure")
            AddCalcDetails("fch.Rd is set equal to 0.001 MPa")
            '
            fRd = 0.001
        ElseIf lambda_bar < 1.34 * ((1 / (1 - 2 * fqSd / mfcl)) ^ 0.5) Then
            'eq (6.47)
            fRd = ((mfcl / mGammaM) / 2) * ((fRd01 - (2 * fqSd / mfcl) + (fRd01 ^ 2 + (1.12 * lambda_bar ^ 2 * fqSd / mfcl)) ^ 0.5))


        Else
            'eq (6.48)
            fRd = 0.9 * mfcl / (lambda_bar ^ 2 * mGammaM)
        End If

        fncFchRd = fRd
        AddCalcDetails("Lbar = " & Format(lambda_bar, "0.00") & "      fq.Sd = " & Format(fqSd, "0.00"))
        AddCalcDetails("fch.Rd = " & Format(fRd, "0.00"))

    End Function

    Public Sub RingStiffenerDesign(ByRef h As Double, ByRef tw As Double, ByRef B As Double, ByRef Tf As Double)
        'Unused at present
    End Sub
#End Region


#Region "Private Methods ------------------------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Every line is appended with CR LF, so one run builds one growing string.
    ''' </summary>
    Private Sub AddCalcDetails(ByRef s As String)
        mCalcDetails = mCalcDetails & s & vbCrLf
    End Sub

    Private Sub CheckInputData(ByRef DataError As Boolean)
        DataError = False
    End Sub


    ''' <summary>
    ''' Loads come in kN and kN·m and section data in mm, giving stresses in MPa. fp.Sd = p ×
    ''' D/(2t), with p in kPa divided by 1000; example 500 kPa and D/t = 50: 0.5 × 25 = 12.5 MPa. A
    ''' zero area or modulus gives Infinity or NaN rather than an error.
    ''' </summary>
    Private Sub GetElasticStresses()
        'Calculate elastic stresses
        mfaSd = mNsd * 1000 / mS.Area
        mfmySd = mMysd * 10 ^ 6 / mS.Wely
        mfmzSd = mMzsd * 10 ^ 6 / mS.Welz

        ' Thin-wall torsional shear is Mt/(2π r² t). Example Mt = 100 kN·m, D = 1000 and t = 20:
        ' 10^8/(2π × 500² × 20) ≈ 3.18 MPa.
        mfvxx = mMtsd * 10 ^ 6 / (2 * mPi * (mS.Depth / 2) ^ 2 * mS.tweb)
        'eq (6.19) mfpSd
        mfpSd = mHydroPressure / 1000 * mS.Depth / (2 * mS.tweb)
        ' This is read even when HydrostaticCapForceInNsd is True; method B compression compares
        ' it with fa.Sd and passes it to fncFchRd.
        mfcapSd = mHydroCapForce * 1000 / mS.Area


        AddCalcDetails("Section elastic stresses  (MPa, N/mm2)")
        AddCalcDetails("fa.Sd = " & Format(mfaSd, "0.00"))
        AddCalcDetails("fby.Sd = " & Format(mfmySd, "0.00"))
        AddCalcDetails("fbz.Sd = " & Format(mfmzSd, "0.00"))
        AddCalcDetails("ftor.Sd = " & Format(mfvxx, "0.00"))
        AddCalcDetails("fp.Sd  = " & Format(mfpSd, "0.00"))
        AddCalcDetails("fcap.Sd  = " & Format(mfcapSd, "0.00") & vbCrLf)

    End Sub

    Private Sub PassSectionData()
        AddCalcDetails("Section = " & mS.ID)
        AddCalcDetails("Descriptor = " & mS.Descriptor)
        AddCalcDetails("Shape = " & mS.Shape)
        AddCalcDetails("Depth = " & mS.Depth)
        AddCalcDetails("Bf     = " & mS.Bflange)
        AddCalcDetails("Tf     = " & mS.Tflange)
        AddCalcDetails("tw     = " & mS.tweb)

        AddCalcDetails("Area = " & mS.Area)
        AddCalcDetails("Ixx    = " & mS.Ixx)
        AddCalcDetails("Iyy    = " & mS.Iyy)
        AddCalcDetails("Sxx    = " & mS.Sxx)
        AddCalcDetails("Syy    = " & mS.Syy)
        AddCalcDetails("Jtor   = " & mS.Jtorsion)
        AddCalcDetails("Iwarp = " & mS.Iwarping)
        AddCalcDetails("rx     = " & Format(mS.rxx, "0.00"))
        AddCalcDetails("ry     = " & Format(mS.ryy, "0.00"))
        AddCalcDetails("rt     = " & Format(mS.rt, "0.00"))
        AddCalcDetails("Zxx    = " & Format(mS.Zxx, "0.00"))
        AddCalcDetails("Zyy    = " & Format(mS.Zyy, "0.00"))
        AddCalcDetails("Steel Fy  = " & Format(mFy, "0.00"))
    End Sub

    ''' <summary>
    ''' Only upper bounds are enforced, so negative ratios from negative loads pass through. The
    ''' sentinels of 99 and 99.99 set in other steps fall within this cap.
    ''' </summary>
    Private Sub SetIRlimits()
        'Return IR values within the UR bounds
        If mIR1 > 99.99 Then mIR1 = 99.99
        If mIR2 > 99.99 Then mIR2 = 99.99
        If mIR3 > 99.99 Then mIR3 = 99.99
        If mIR4 > 99.99 Then mIR4 = 99.99
        If mIR5 > 99.99 Then mIR5 = 99.99
        If mIR6 > 99.99 Then mIR6 = 99.99
        If mIR7 > 99.99 Then mIR7 = 99.99
        If mIR8 > 99.99 Then mIR8 = 99.99
        If mIR9 > 99.99 Then mIR9 = 99.99
        If mIR10 > 99.99 Then mIR10 = 99.99
        If mIR11 > 99.99 Then mIR11 = 99.99
        If mIR12 > 99.99 Then mIR12 = 99.99

        If mIR20 > 99.99 Then mIR20 = 99.99
        If mIR21 > 99.99 Then mIR21 = 99.99
        If mIR22 > 99.99 Then mIR22 = 99.99
        If mIR23 > 99.99 Then mIR23 = 99.99
    End Sub

    Private Sub Check_6_41(ByRef fcsd As Double)

        'Check the case of (6.41):
        'fcSd > 0.5 * fhe / GammaM  And fcle > 0.5 * fhe
        AddCalcDetails("Check fcSd > 0.5 * mfhe / " & mchrGamma & "M And mfcle > 0.5 * mfhe (6.41)")
        AddCalcDetails("fcsd = " & Format(fcsd, "0.00") & "   0.5*fhe/" & mchrGamma & "M = " & Format(0.5 * mfhe / mGammaM, "0.00"))
        AddCalcDetails("fcle = " & Format(mfcle, "0.00") & "   0.5*fhe = " & Format(0.5 * mfhe, "0.00"))

        If fcsd > 0.5 * mfhe / mGammaM And mfcle > 0.5 * mfhe Then
            mChecking_6_41 = True
            ' The test mfcle > 0.5 fhe keeps the denominator here positive.
            mIR7 = (fcsd - 0.5 * mfhe / mGammaM) / (mfcle / mGammaM - 0.5 * mfhe / mGammaM)
            mIR8 = (mfpSd / (mfhe / mGammaM)) ^ 2

            AddCalcDetails("fcSd > 0.5 * mfcle / " & mchrGamma & " And mfcle > 0.5 * mfhe (6.41)")
            AddCalcDetails(" (6.41)   " & Format(mIR7, "0.00") & "  + " & Format(mIR8, "0.00") & " = " & Format(mIR7 + mIR8, "0.00"))
        End If
    End Sub

#End Region

End Class
