Public Class cEurocode3_2005
    Public Event InputDataError(ByRef Description As String)
    '
    Sub New()

    End Sub
    '
    Private mS As cSectionProperties
    ''' <summary>
    ''' Keyed "1" for the top flange, "2" for the bottom flange, "3" for the web and, for "[]" only,
    ''' "4" for the second web. SetSectionElements rebuilds it on each classification. Later code
    ''' also reads it by position, which matches the keys because the elements are added in key
    ''' order.
    ''' </summary>
    Private mcElements As Collection
    ''' <summary>
    ''' The Rolled and Welded setters keep these two flags opposite. ShearAreaAv, the buckling
    ''' curves, the LTB imperfection factor and λ̄LT,0 all branch on mIsRolled.
    ''' </summary>
    Private mIsRolled As Boolean
    Private mWelded As Boolean
    '
    Private mLb As Double
    Private mLcolY As Double
    Private mLcolZ As Double
    '
    Private mCmy As Double
    Private mCmz As Double
    Private mCmLT As Double
    '
    Private mC1LTB As Double
    Private mC2LTB As Double
    '
    Private mkcLTB As Double = 1.0#    'optional value
    Private mkLTB As Double
    '
    Private mFy As Double
    ''' <summary>
    ''' Strength used only by the (6.42) and (6.44) yield checks. CodeCheck sets it to mFy and
    ''' lowers it only for a class 4 circular hollow section.
    ''' </summary>
    Private mFyCode As Double

    Private mFu As Double
    '
    Private mNed As Double
    ''' <summary>
    ''' Forces are held in N and moments in N·mm. A negative mNed is treated as tension and a
    ''' positive one as compression everywhere in CodeCheck.
    ''' </summary>
    Private mMzed As Double
    Private mMyed As Double
    Private mMtsd As Double
    Private mVed As Double
    '
    Private mfbzz As Double
    Private mfax As Double
    Private mfbyy As Double
    Private mFv As Double
    Private mAvshear As Double
    '
    Private mVcRd As Double
    Private mVplRd As Double
    '
    Private mNtRd As Double
    Private mNplRd As Double
    Private mNcRd As Double
    Private mMcyRd As Double
    Private mMplyRd As Double
    Private mMnyRd As Double
    Private mMczRd As Double
    Private mMplzRd As Double
    Private mMnzRd As Double
    Private mMvRd As Double
    '
    Private mNbyRd As Double
    Private mNbzRd As Double
    Private mMbRd As Double

    Private mLambdaBarY As Double
    Private mLambdaBarZ As Double
    Private mChiY As Double
    Private mChiZ As Double
    Private mChiLT As Double
    Private mEpsilon As Double
    Private mSectionClassMajor As Short
    Private mSectionClassMinor As Short
    Private mSectionClassification As Short
    ''' <summary>
    ''' Eccentricity terms added to the moments in (6.44), (6.61) and (6.62). Every assignment in
    ''' the class sets them to zero, so the N·e terms add nothing.
    ''' </summary>
    Private mEny As Double
    Private mEnz As Double
    Private mShearBucklingCheckRequired As Boolean
    Private mLTBcheckNotRequired As Boolean
    Private mTitle As String = "BS EN 1993-1-1:2005"
    Private mEqLTB As String
    Private mEqColBuckl As String
    Private mEqYield As String
    '
    'ir = interaction ratio
    Private mIR2 As Double
    ''' <summary>
    ''' mIR1–mIR3 hold the (6.2) terms, mIR21–mIR23 the 6.2.9 terms, mIR4–mIR6 the (6.61) terms and
    ''' mIR7–mIR9 the (6.62) terms. Most are capped at 99 or 99.99, so a zero resistance, which
    ''' gives Infinity in Double division, still reports a finite ratio.
    ''' </summary>
    Private mIR1 As Double
    Private mIR3 As Double
    Private mIR5 As Double
    Private mIR4 As Double
    Private mIR6 As Double
    Private mIR8 As Double
    Private mIR7 As Double
    Private mIR9 As Double
    '
    Private mIR22 As Double
    Private mIR21 As Double
    Private mIR23 As Double
    '
    Private mIR6_17 As Double
    Private mIR6_5 As Double
    Private mIR6_54 As Double
    Private mCalcDetails As String
    Private mcErrors As New Collection
    Private mcWarnings As New Collection

    ''' <summary>
    ''' Young's and shear moduli are in N/mm², so lengths must be in mm and forces in N for the
    ''' formulas to agree.
    ''' </summary>
    Private Const mE_Young As Integer = 210000 '     N/mm2
    Private Const mGshear As Integer = 80769   '    N/mm2
    Private Const mPi As Double = 3.141592653589793 'Pi.Value
    ''' <summary>
    ''' Internal values stay in N and N·mm. These factors convert only at the public getters and in
    ''' the CalcDetails text.
    ''' </summary>
    Private Const mkNToN As Double = 1000.0#
    Private Const mNTokN As Double = 0.001
    Private Const mkNmToNmm As Double = 1000000.0#
    Private Const mNmmTokNm As Double = 0.000001
    '
    Private mGammaM0 As Double
    ''' <summary>
    ''' Both partial factors must be set before CodeCheck because they divide every resistance. At
    ''' the default of 0 the Double divisions give Infinity rather than raising an exception.
    ''' </summary>
    Private mGammaM1 As Double
    ''' <summary>
    ''' C_6_2_6_Shear overwrites η on every run (1.2 for fy ≤ 460, otherwise 1). A value set through
    ''' Neta therefore does not survive a CodeCheck.
    ''' </summary>
    Private mNeta As Double
    '
    Private mchrPhi As Object = "Φ"c
    Private mchrGamma As String = "ɣ"
    Private mchrLambda As String = "λ"
    Private mchrOmega As String = "Ω"
    Private mchrBeta As String = "β"
    Private mchrSigma As String = "σ"
    Private mchrRho As String = "ρ"
    Private mchrChi As String = "χ"
    Private mchralpha As String = "α"
    Private mchrNeta As String = "η"
    '

    Public Property GammaM0 As Double
        Get
            Return mGammaM0
        End Get
        Set(value As Double)
            mGammaM0 = value
        End Set
    End Property
    Public Property GammaM1 As Double
        Get
            Return mGammaM1
        End Get
        Set(value As Double)
            mGammaM1 = value
        End Set
    End Property
    '
    Public Property Neta As Double
        Get
            Return mNeta
        End Get
        Set(value As Double)
            mNeta = value
        End Set
    End Property
    ''' <summary>
    ''' LTB imperfection factors. C_6_3_2_LTB picks one of them by shape, by rolled or welded and by
    ''' the depth-to-width ratio, and CodeCheck prints all four.
    ''' </summary>
    Public WriteOnly Property aLT_a As Double
        Set(value As Double)
            mAlphaLT_a = value
        End Set
    End Property
    Public WriteOnly Property aLT_b As Double
        Set(value As Double)
            mAlphaLT_b = value
        End Set
    End Property
    Public WriteOnly Property aLT_c As Double
        Set(value As Double)
            mAlphaLT_c = value
        End Set
    End Property
    Public WriteOnly Property aLT_d As Double
        Set(value As Double)
            mAlphaLT_d = value
        End Set
    End Property
    Dim mAlphaLT_a As Double
    Dim mAlphaLT_b As Double
    Dim mAlphaLT_c As Double
    Dim mAlphaLT_d As Double
    '
    Public WriteOnly Property Section As cSectionProperties
        Set(value As cSectionProperties)
            ' Must be set before CodeCheck. CodeCheck writes the effective area, the effective
            ' moduli, EffSxx and SectionClass onto this object.
            mS = value
        End Set
    End Property
    '
    Public ReadOnly Property YoungsModulus As Double
        Get
            Return mE_Young
        End Get
    End Property
    '
    Public WriteOnly Property Rolled As Boolean
        Set(value As Boolean)
            ' Rolled and Welded each set both flags, so whichever setter runs last decides.
            mIsRolled = value
            mWelded = Not value
        End Set
    End Property
    '
    Public WriteOnly Property Welded As Boolean
        Set(value As Boolean)
            mWelded = value
            mIsRolled = Not value
        End Set
    End Property
    '
    Public WriteOnly Property Lb As Double
        Set(value As Double)
            ' Lateral-torsional buckling length in mm. A value of 0 skips the Mcr calculation,
            ' sets Mb.Rd to Mpl.y.Rd and leaves LTB not required.
            mLb = value
        End Set
    End Property
    ''' <summary>
    ''' Flexural buckling lengths in mm about y-y and z-z. A value of 0 gives λ̄ = 0, and chiAxial
    ''' then caps χ at 1.
    ''' </summary>
    Public WriteOnly Property LcolY As Double
        Set(value As Double)
            mLcolY = value
        End Set
    End Property
    Public WriteOnly Property LcolZ As Double
        Set(value As Double)
            mLcolZ = value
        End Set
    End Property

    ''' <summary>
    ''' CmLT enters fnckzy through (CmLT − 0.25) in a denominator. The value must be set, and 0.25
    ''' itself makes kzy undefined.
    ''' </summary>
    Public WriteOnly Property cMlt As Double
        Set(value As Double)
            mCmLT = value
        End Set
    End Property

    ''' <summary>
    ''' Cmz scales both candidate kzz expressions in fnckzz linearly.
    ''' </summary>
    Public WriteOnly Property Cmz As Double
        Set(value As Double)
            mCmz = value
        End Set
    End Property

    ''' <summary>
    ''' Cmy scales both candidate kyy expressions in fnckyy linearly.
    ''' </summary>
    Public WriteOnly Property Cmy As Double
        Set(value As Double)
            mCmy = value
        End Set
    End Property

    ''' <summary>
    ''' C1 and C2 for Mcr in M_cr_LTB_F4. C2 multiplies a load height taken as half the section
    ''' depth, and C1 scales the whole Mcr, so C1 left at 0 gives Mcr = 0.
    ''' </summary>
    Public WriteOnly Property C1LTB As Double
        Set(value As Double)
            mC1LTB = value
        End Set
    End Property

    Public WriteOnly Property C2LTB As Double
        Set(value As Double)
            mC2LTB = value
        End Set
    End Property
    '
    Public WriteOnly Property kcLTB As Double
        Set(value As Double)
            mkcLTB = value
        End Set
    End Property
    '
    Public WriteOnly Property kLTB As Double
        Set(value As Double)
            mkLTB = value
        End Set
    End Property
    '
    Public Property Fy As Double
        Get
            Return mFy
        End Get
        Set(value As Double)
            mFy = value
        End Set
    End Property
    Public Property Fu As Double
        Get
            Return mFu
        End Get
        Set(value As Double)
            mFu = value
        End Set
    End Property
    ''' <summary>
    ''' Axial force in N. A negative value is tension and makes CodeCheck skip the 6.3.3
    ''' interaction.
    ''' </summary>
    Public WriteOnly Property Pdaxial As Double
        Set(value As Double)
            mNed = value
        End Set
    End Property
    ''' <summary>
    ''' Moment in N·mm. The sign matters: classification and the class 4 reductions test for values
    ''' greater than zero.
    ''' </summary>
    Public WriteOnly Property MdMinor As Double
        Set(value As Double)
            mMzed = value
        End Set
    End Property
    ''' <summary>
    ''' Moment in N·mm. Only a positive value triggers the class 4 Weff,y reduction, and the LTB
    ''' ratio uses the signed value.
    ''' </summary>
    Public WriteOnly Property MdMajor As Double
        Set(value As Double)
            mMyed = value
        End Set
    End Property
    Public WriteOnly Property MdTorsion As Double
        Set(value As Double)
            mMtsd = value
        End Set
    End Property
    ''' <summary>
    ''' Shear perpendicular to the flanges (z direction), in N. It drives Vpl.Rd, the 6.2.8 moment
    ''' reduction and the z ratio in C_6_2_6_ShearY.
    ''' </summary>
    Public WriteOnly Property VSd As Double
        Set(value As Double)
            mVed = value
        End Set
    End Property
    Public ReadOnly Property Title As String
        Get
            Return mTitle
        End Get
    End Property
    ''' <summary>
    ''' Rebuilt from empty on every CodeCheck by AddCalcDetails, one line per call.
    ''' </summary>
    Public ReadOnly Property CalcDetails As String
        Get
            Return mCalcDetails
        End Get
    End Property
    '
    Public ReadOnly Property SectionClassMajor As Short
        Get
            Return mSectionClassMajor
        End Get
    End Property
    Public ReadOnly Property SectionClassMinor As Short
        Get
            Return mSectionClassMinor
        End Get
    End Property
    ''' <summary>
    ''' Class for the applied load combination. It picks the modulus used for resistances and LTB
    ''' and selects (6.41), (6.42) or (6.44); 0 means no N, My or Mz.
    ''' </summary>
    Public ReadOnly Property SectionClassUsed As Short
        Get
            Return mSectionClassification
        End Get
    End Property
    Public ReadOnly Property c6_3_2_4_LTBcheckNotRequired As Boolean
        Get
            Return mLTBcheckNotRequired
        End Get
    End Property

    Public ReadOnly Property c6_2_6_WebBucklingCheckRequired As Boolean
        Get
            Return mShearBucklingCheckRequired
        End Get
    End Property
    '
    ' Resistance properties
    Public ReadOnly Property NcRd As Double
        Get
            ' The getters convert N to kN (and N·mm to kNm below). They return whatever the last
            ' CodeCheck left, or 0 before any run.
            Return mNcRd * mNTokN
        End Get
    End Property
    Public ReadOnly Property NbyRd As Double
        Get
            Return mNbyRd * mNTokN
        End Get
    End Property
    Public ReadOnly Property NbzRd As Double
        Get
            Return mNbzRd * mNTokN
        End Get
    End Property
    Public ReadOnly Property NtRd As Double
        Get
            Return mNtRd * mNTokN
        End Get
    End Property
    '
    Public ReadOnly Property McyRd As Double
        Get
            Return mMcyRd * mNmmTokNm
        End Get
    End Property
    Public ReadOnly Property MczRd As Double
        Get
            Return mMczRd * mNmmTokNm
        End Get
    End Property
    Public ReadOnly Property MplyRd As Double
        Get
            Return mMplyRd * mNmmTokNm
        End Get
    End Property
    Public ReadOnly Property MplzRd As Double
        Get
            Return mMplzRd * mNmmTokNm
        End Get
    End Property
    Public ReadOnly Property Chi_LT As Double
        Get
            Return mChiLT
        End Get
    End Property
    '
    Public ReadOnly Property MbyRd As Double
        Get
            ' Mb.Rd is the value left by whichever ran last of C_6_3_2_LTB, the non-I branch of
            ' CodeCheck or C_6_3_2_2_4_Exemption.
            Return mMbRd * mNmmTokNm
        End Get
    End Property
    '
    Public ReadOnly Property VplRd As Double
        Get
            Return mVplRd * mNTokN
        End Get
    End Property
    '
    Public ReadOnly Property VcRd As Double
        Get
            ' Vc.Rd equals Vpl.Rd unless the web exceeds the hw/tw limit in C_6_2_6_Shear. In that
            ' case it is the web buckling resistance Vba.Rd.
            Return mVcRd * mNTokN
        End Get
    End Property
    '
    ' Which equation is the code check
    Public ReadOnly Property EqYield As String
        Get
            ' Set to "6.41", "6.42" or "6.44" by section class. For class 0 no case assigns it, so
            ' it keeps its previous value.
            Return mEqYield
        End Get
    End Property
    '
    Public ReadOnly Property EqColBuckl As String
        Get
            Return mEqColBuckl
        End Get
    End Property
    '
    Public ReadOnly Property EqLTB As String
        Get
            Return mEqLTB
        End Get
    End Property
    Public ReadOnly Property ElasticStress_fby As Double
        Get
            Return mfbyy
        End Get
    End Property
    Public ReadOnly Property ElasticStress_fbz As Double
        Get
            Return mfbzz
        End Get
    End Property
    Public ReadOnly Property ElasticStress_fax As Double
        Get
            Return mfax
        End Get
    End Property
    ''' <summary>
    ''' Returns V.Ed/Av set in C_6_2_6_Shear, in N/mm².
    ''' </summary>
    Public ReadOnly Property ElasticStress_fv As Double
        Get
            Return mFv
        End Get
    End Property
    '
    Public ReadOnly Property ir1 As Double
        Get
            Return mIR1
        End Get
    End Property
    Public ReadOnly Property ir2 As Double
        Get
            Return mIR2
        End Get
    End Property
    Public ReadOnly Property ir3 As Double
        Get
            Return mIR3
        End Get
    End Property
    Public ReadOnly Property ir4 As Double
        Get
            Return mIR4
        End Get
    End Property
    Public ReadOnly Property ir5 As Double
        Get
            Return mIR5
        End Get
    End Property
    Public ReadOnly Property ir6 As Double
        Get
            Return mIR6
        End Get
    End Property
    Public ReadOnly Property ir7 As Double
        Get
            Return mIR7
        End Get
    End Property
    Public ReadOnly Property ir8 As Double
        Get
            Return mIR8
        End Get
    End Property
    Public ReadOnly Property IR9 As Double
        Get
            Return mIR9
        End Get
    End Property
    Public ReadOnly Property ir21 As Double
        Get
            Return mIR21
        End Get
    End Property
    Public ReadOnly Property ir22 As Double
        Get
            Return mIR22
        End Get
    End Property
    Public ReadOnly Property ir23 As Double
        Get
            Return mIR23
        End Get
    End Property
    '
    Public ReadOnly Property ir6_5 As Double
        Get
            Return mIR6_5
        End Get
    End Property
    '
    Public ReadOnly Property ir6_17 As Double
        Get
            Return mIR6_17
        End Get
    End Property
    '
    Public ReadOnly Property ir6_54 As Double
        Get
            Return mIR6_54
        End Get
    End Property
    Public ReadOnly Property WarningsCollection As Collection
        Get
            ' Warnings accumulate across CodeCheck calls on the same instance, because CodeCheck
            ' clears only the calculation text.
            Return mcWarnings
        End Get
    End Property
    Public ReadOnly Property ErrorsCollection As Collection
        Get
            Return mcErrors
        End Get
    End Property
    Public ReadOnly Property PassBackValue1 As String
        Get
            Return "Passback value 1"
        End Get
    End Property
    Public ReadOnly Property PassBackValue2 As String
        Get
            Return "Passback value 2"
        End Get
    End Property
    Public ReadOnly Property PassBackValue3 As String
        Get
            Return "Passback value 3"
        End Get
    End Property
    Public ReadOnly Property PassBackValue4 As String
        Get
            Return "Passback value 4"
        End Get
    End Property
    Public ReadOnly Property PassBackValue5 As String
        Get
            Return "Passback value 5"
        End Get
    End Property
    '
    ' ---- EN 1993-1-1 members used by the 2013 run (NORSOK N-004 Rev3 edition) ----
    Private mLcolTorsion As Double
    Private mVyEd As Double
    Private mUse6312_4 As Boolean = False
    Private mUse6322_4 As Boolean = False
    Private mLTB_6322_4 As Boolean
    ''' <summary>
    ''' Both flags default to True and are reassigned by the exemption routines on every CodeCheck.
    ''' </summary>
    Private mColBucklingRequired As Boolean = True
    Private mLTBRequired As Boolean = True
    Private mVcyRd As Double
    Private mIR6_9 As Double
    Private mIR6_12_Y As Double
    Private mIR6_12_Z As Double
    Private mIR6_17_Y As Double
    Private mIR6_17_Z As Double
    Private mIR6_46_Y As Double
    Private mIR6_46_Z As Double
    Private mLoadCombination As Integer
    Private mLoadCombinationDescription As String = ""
    ''' <summary>
    ''' Buckling length for torsional and torsional-flexural buckling (6.3.1.4), in mm. 0 leaves
    ''' the check out.
    ''' </summary>
    Public WriteOnly Property LcolTorsion As Double
        Set(value As Double)
            mLcolTorsion = value
        End Set
    End Property
    ''' <summary>
    ''' Shear parallel to the flanges (y direction), in N.
    ''' </summary>
    Public WriteOnly Property VyEd As Double
        Set(value As Double)
            mVyEd = value
        End Set
    End Property
    ''' <summary>
    ''' True applies 6.3.1.2(4): buckling is ignored where λ̄ ≤ 0.2 or N.Ed/Ncr ≤ 0.04.
    ''' </summary>
    Public WriteOnly Property Use_6_3_1_2__4_COL As Boolean
        Set(value As Boolean)
            mUse6312_4 = value
        End Set
    End Property
    ''' <summary>
    ''' True applies 6.3.2.2(4): LTB is ignored where λ̄LT ≤ λ̄LT,0 or M.Ed/Mcr ≤ λ̄LT,0².
    ''' </summary>
    Public WriteOnly Property Use_6_3_2_2__4_LTB As Boolean
        Set(value As Boolean)
            mUse6322_4 = value
        End Set
    End Property
    Public ReadOnly Property c6_3_1_2_ColumnBucklingCheckIsRequired As Boolean
        Get
            Return mColBucklingRequired
        End Get
    End Property
    Public ReadOnly Property c6_3_2_2_LTBcheckIsRequired As Boolean
        Get
            Return mLTBRequired
        End Get
    End Property
    Public ReadOnly Property VczRd As Double
        Get
            ' Same value as VcRd: the z-direction shear resistance from C_6_2_6_Shear.
            Return mVcRd * mNTokN
        End Get
    End Property
    Public ReadOnly Property VcyRd As Double
        Get
            Return mVcyRd * mNTokN
        End Get
    End Property
    Public ReadOnly Property ir6_9 As Double
        Get
            Return mIR6_9
        End Get
    End Property
    Public ReadOnly Property ir6_12_Y As Double
        Get
            Return mIR6_12_Y
        End Get
    End Property
    Public ReadOnly Property ir6_12_Z As Double
        Get
            Return mIR6_12_Z
        End Get
    End Property
    Public ReadOnly Property ir6_17_Y As Double
        Get
            Return mIR6_17_Y
        End Get
    End Property
    Public ReadOnly Property ir6_17_Z As Double
        Get
            Return mIR6_17_Z
        End Get
    End Property
    Public ReadOnly Property ir6_46_Y As Double
        Get
            Return mIR6_46_Y
        End Get
    End Property
    Public ReadOnly Property ir6_46_Z As Double
        Get
            Return mIR6_46_Z
        End Get
    End Property
    ''' <summary>
    ''' The load case found by CodeCheck, which selects the checks the run shows:
    ''' 0 shear only, 3 tension, 20 tension + bending, 1 tension + bending with LTB,
    ''' 12 My, 10 My with LTB, 11 Mz, 21 My + Mz, 8 My + Mz with LTB,
    ''' 6 compression (buckling), 7 compression (buckling ignored, 6.3.1.2(4)),
    ''' 4 compression + bending with LTB, 5 compression + bending (6.61/6.62),
    ''' 9 compression + uniaxial bending and 2 compression + biaxial bending, cross-section (6.41)
    ''' where 6.3.1.2(4) and 6.3.2.2(4) let the member checks be ignored.
    ''' </summary>
    Public ReadOnly Property LoadCombination As Integer
        Get
            Return mLoadCombination
        End Get
    End Property
    Public ReadOnly Property LoadCombinationDescription As String
        Get
            Return mLoadCombinationDescription
        End Get
    End Property
    '
    Private Sub C_6_2_6_ShearY()
        ' 6.2.6 for the shear parallel to the flanges, Vy.Ed. Av by 6.2.6 (3).
        Dim Avy As Double
        Select Case mS.Shape
            Case "I", "["
                ' (d) load parallel to flanges: A − Σ(hw·tw)
                Avy = mS.Area - (mS.Depth - 2.0# * mS.Tflange) * mS.tweb
            Case "[]"
                If mIsRolled Then
                    ' (f) rolled hollow section, load parallel to width: A·b/(b + h)
                    Avy = (mS.Area * mS.Bflange) / (mS.Bflange + mS.Depth)
                Else
                    Avy = mS.Area - 2.0# * (mS.Depth - 2.0# * mS.Tflange) * mS.tweb
                End If
            ' Other shapes, including the circular "O" section, use the same 2A/π as ShearAreaAv.
            Case Else
                Avy = 2.0# * mS.Area / mPi
        End Select
        mVcyRd = Avy * (mFy / Math.Sqrt(3.0#)) / mGammaM0
        ' Both ratios use absolute shear, so direction does not matter. Infinity from a zero
        ' resistance is capped at 99.99 below.
        mIR6_17_Y = Math.Abs(mVyEd) / mVcyRd
        mIR6_17_Z = Math.Abs(mVed) / mVcRd
        If (mIR6_17_Y > 99.99) Then mIR6_17_Y = 99.99
        If (mIR6_17_Z > 99.99) Then mIR6_17_Z = 99.99
        AddCalcDetails("6.2.6 - Shear, y direction (parallel to flanges)")
        AddCalcDetails(" Vy.Ed = " & Format(mVyEd * mNTokN, "0.00") & "   shear area Av.y = " & Format(Avy, "0.0"))
        AddCalcDetails(" Vc.y.Rd = Vpl.y.Rd (kN) = " & Format(mVcyRd * mNTokN, "0.0"))
        AddCalcDetails(" Vy.Ed/Vc.y.Rd = " & Format(mIR6_17_Y, "0.00") & "    Vz.Ed/Vc.z.Rd = " & Format(mIR6_17_Z, "0.00"))
        AddCalcDetails("")
    End Sub
    '
    Private Sub C_6_3_1_4_TorsionalBuckling(ByRef NcrT As Double)
        ' 6.3.1.4 torsional (I) and torsional-flexural (channel) buckling, for open sections only.
        ' Ncr,T = (G·It + π²·E·Iw/LT²)/i0², i0² = iy² + iz² + y0². For a channel the shear centre
        ' lies on the axis of symmetry (y-y), y0 from it to the centroid, and the mode couples
        ' with flexure about y-y: Ncr,TF = [Ncr,y + Ncr,T − √((Ncr,y + Ncr,T)² − 4β·Ncr,y·Ncr,T)]/(2β),
        ' β = 1 − (y0/i0)². χ by the z-z curve (6.3.1.4 (2)); Nb.z.Rd takes the lower value.
        Dim y0 As Double = 0.0#
        Dim i0sq As Double
        Dim NcrY As Double
        Dim beta As Double
        Dim lambdaT As Double
        Dim chiT As Double
        Dim NbTRd As Double
        ' NcrT is ByRef and goes back to CodeCheck for C_6_3_1_2_4_Exemption. Every early exit
        ' leaves it at 0, which that routine reads as "no torsional mode".
        NcrT = 0.0#
        If (mLcolTorsion <= 0.0# Or (mS.Shape <> "I" And mS.Shape <> "[")) Then Exit Sub
        AddCalcDetails("6.3.1.4 Torsional and torsional-flexural buckling")
        If (mS.Shape = "[") Then
            ' bp and hp are the flange width and section depth measured to the centre lines of the
            ' adjoining plates (web centre line, flange mid-thickness).
            Dim bp As Double = mS.Bflange - mS.tweb / 2.0#
            Dim hp As Double = mS.Depth - mS.Tflange
            ' centroid and shear centre from the web centre line, on either side of it
            y0 = bp ^ 2.0# * mS.Tflange / (2.0# * bp * mS.Tflange + hp * mS.tweb) _
                 + 3.0# * bp ^ 2.0# * mS.Tflange / (6.0# * bp * mS.Tflange + hp * mS.tweb)
        End If
        i0sq = mS.rxx ^ 2.0# + mS.ryy ^ 2.0# + y0 ^ 2.0#
        NcrT = (mGshear * mS.Jtorsion + Math.PI ^ 2.0# * mE_Young * mS.Iwarping / mLcolTorsion ^ 2.0#) / i0sq
        AddCalcDetails(" Lcr.T = " & Format(mLcolTorsion, "0.00") & "   i0 = " & Format(Math.Sqrt(i0sq), "0.00") & "   y0 = " & Format(y0, "0.00"))
        AddCalcDetails(" Ncr.T (kN) = " & Format(NcrT * mNTokN, "0.00"))
        ' Coupling with y-y flexure needs Lcr,y. With LcolY = 0 the channel keeps the uncoupled
        ' Ncr,T.
        If (mS.Shape = "[" And mLcolY > 0.0#) Then
            NcrY = Math.PI ^ 2.0# * mE_Young * mS.Imajor / mLcolY ^ 2.0#
            beta = 1.0# - y0 ^ 2.0# / i0sq
            ' This is the smaller root of the quadratic, so for 0 < β ≤ 1 Ncr,TF is not above the
            ' lower of Ncr,y and Ncr,T.
            NcrT = ((NcrY + NcrT) - Math.Sqrt((NcrY + NcrT) ^ 2.0# - 4.0# * beta * NcrY * NcrT)) / (2.0# * beta)
            AddCalcDetails(" Ncr.y (kN) = " & Format(NcrY * mNTokN, "0.00") & "   " & mchrBeta & " = " & Format(beta, "0.000"))
            AddCalcDetails(" Ncr.TF (kN) = " & Format(NcrT * mNTokN, "0.00"))
        End If
        ' λ̄T uses the effective area. Passing "Z" to chiAxial selects the z-z buckling curve for
        ' the shape.
        lambdaT = Math.Sqrt(mS.EffArea * mFy / NcrT)
        chiT = chiAxial(lambdaT, "Z")
        NbTRd = (chiT * mS.EffArea * mFy) / mGammaM1
        AddCalcDetails(" " & mchrLambda & " bar(T) = " & Format(lambdaT, "0.00") & "    X (T) = " & Format(chiT, "0.00"))
        AddCalcDetails(" Nb.T.Rd = " & Format(NbTRd * mNTokN, "0.00"))
        ' The torsional result replaces Nb.z.Rd only when it is lower, so Nb.z.Rd ends as the
        ' minimum of the two modes, and mChiZ is updated with it.
        If (NbTRd < mNbzRd) Then
            mNbzRd = NbTRd
            mChiZ = chiT
            AddCalcDetails(" torsional mode governs, Nbz.Rd = " & Format(mNbzRd * mNTokN, "0.00"))
        End If
        AddCalcDetails("")
    End Sub
    '
    Private Sub C_6_3_1_2_4_Exemption(ByVal NcrT As Double)
        ' 6.3.1.2 (4): where λ̄ ≤ 0.2 or N.Ed/Ncr ≤ 0.04 buckling may be ignored, and only the
        ' cross-section checks apply (χ = 1). Ncr = Aeff·fy/λ̄² for each axis.
        Dim exY As Boolean
        Dim exZ As Boolean
        Dim exT As Boolean = True
        ' N.Ed/Ncr is formed as N.Ed·λ̄²/(Aeff·fy) without computing Ncr. Example: λ̄ = 0.5 and
        ' N.Ed/(Aeff·fy) = 0.1 give 0.025 ≤ 0.04, so the axis is exempt even though λ̄ > 0.2. A
        ' tension force gives a negative ratio and so always counts as exempt.
        exY = (mLambdaBarY <= 0.2) OrElse (mNed * mLambdaBarY ^ 2.0# / (mS.EffArea * mFy) <= 0.04)
        exZ = (mLambdaBarZ <= 0.2) OrElse (mNed * mLambdaBarZ ^ 2.0# / (mS.EffArea * mFy) <= 0.04)
        ' Aeff·fy/Ncr,T equals λ̄T², so the first test is λ̄T ≤ 0.2. When no torsional check ran
        ' (NcrT = 0), exT stays True.
        If (NcrT > 0.0#) Then
            exT = (mS.EffArea * mFy / NcrT <= 0.04) OrElse (mNed / NcrT <= 0.04)
        End If
        ' Buckling is flagged as not required only when the option is on and all three modes are
        ' exempt. With the option on, each exempt axis still gets χ = 1 below, even if another
        ' axis is not exempt.
        mColBucklingRequired = Not (mUse6312_4 And exY And exZ And exT)
        If (mUse6312_4) Then
            AddCalcDetails("6.3.1.2 (4)  " & mchrLambda & "bar <= 0.2 or N.Ed/Ncr <= 0.04, buckling may be ignored")
            If (exY) Then
                mChiY = 1.0#
                ' Replaces the resistances from C_6_3_1_CompressionBuckling and
                ' C_6_3_1_4_TorsionalBuckling, so this call must come after both. γM1 is still the
                ' divisor, not γM0.
                mNbyRd = mS.EffArea * mFy / mGammaM1
                AddCalcDetails(" y-y: buckling ignored, Nby.Rd = " & Format(mNbyRd * mNTokN, "0.00"))
            End If
            ' z-z is reset only if the torsional mode is also exempt, because both feed the same
            ' Nb.z.Rd.
            If (exZ And exT) Then
                mChiZ = 1.0#
                mNbzRd = mS.EffArea * mFy / mGammaM1
                AddCalcDetails(" z-z: buckling ignored, Nbz.Rd = " & Format(mNbzRd * mNTokN, "0.00"))
            End If
            AddCalcDetails("")
        End If
    End Sub
    '
    Private Sub C_6_3_2_2_4_Exemption()
        ' 6.3.2.2 (4): LTB may be ignored where λ̄LT ≤ λ̄LT,0 or M.Ed/Mcr ≤ λ̄LT,0²; then χLT = 1.
        Dim Wy As Double
        ' Non-I, non-channel sections and Lb = 0 never need LTB. mLTB_6322_4 comes from
        ' C_6_3_2_LTB, which must run first in CodeCheck.
        If (mS.Shape <> "I" And mS.Shape <> "[") Or (mLb = 0.0#) Then
            mLTBRequired = False
        ElseIf (mUse6322_4 And mLTB_6322_4) Then
            mLTBRequired = False
            ' Class 0 (unloaded) falls into the first case and uses Wpl,y.
            Select Case mSectionClassification
                Case Is <= 2
                    Wy = mS.Wply
                Case 3
                    Wy = mS.Wely
                Case Else
                    Wy = mS.Weffy
            End Select
            mChiLT = 1.0#
            ' Replaces the χLT-reduced Mb.Rd that C_6_3_2_LTB computed. The signed My.Ed ratio is
            ' capped at 99.
            mMbRd = Wy * mFy / mGammaM1
            mIR6_54 = mMyed / mMbRd
            If (mIR6_54 > 99.0#) Then mIR6_54 = 99.0#
            AddCalcDetails("6.3.2.2 (4) applied, LTB ignored: X_LT = 1,  Mb.Rd = " & Format(mMbRd * mNmmTokNm, "0.00") & vbNewLine)
        Else
            mLTBRequired = True
        End If
    End Sub
    '
    Private Sub SetMemberRatios()
        ' Single-action ratios (6.9), (6.12), (6.46), then the load case that picks the checks.
        Dim hasMy As Boolean = (mMyed <> 0.0#)
        ' Any nonzero moment counts, whatever its sign.
        Dim hasMz As Boolean = (mMzed <> 0.0#)
        ' The single-action ratios use absolute values, except (6.46). That ratio is computed for
        ' compression only and set to 0 for tension or zero force.
        mIR6_9 = Math.Abs(mNed) / mNcRd
        mIR6_12_Y = Math.Abs(mMyed) / mMcyRd
        mIR6_12_Z = Math.Abs(mMzed) / mMczRd
        If (mNed > 0.0#) Then
            mIR6_46_Y = mNed / mNbyRd
            mIR6_46_Z = mNed / mNbzRd
        Else
            mIR6_46_Y = 0.0#
            mIR6_46_Z = 0.0#
        End If
        If (mIR6_9 > 99.99) Then mIR6_9 = 99.99
        If (mIR6_12_Y > 99.99) Then mIR6_12_Y = 99.99
        If (mIR6_12_Z > 99.99) Then mIR6_12_Z = 99.99
        If (mIR6_46_Y > 99.99) Then mIR6_46_Y = 99.99
        If (mIR6_46_Z > 99.99) Then mIR6_46_Z = 99.99
        '
        Dim ltb As Boolean = hasMy And mLTBRequired
        ' LTB matters only with a major-axis moment and when C_6_3_2_2_4_Exemption left
        ' mLTBRequired True. Example: N.Ed > 0 with My only, buckling and LTB both required, gives
        ' code 4. With both exemptions in force and a class 2 section the same load gives code 9.
        If (mNed < 0.0#) Then
            If Not (hasMy Or hasMz) Then
                SetLoadCombination(3, "Tension (6.2.3)")
            ElseIf ltb Then
                SetLoadCombination(1, "Tension + bending, LTB")
            Else
                SetLoadCombination(20, "Tension + bending")
            End If
        ElseIf (mNed = 0.0#) Then
            If (hasMy And hasMz) Then
                If ltb Then
                    SetLoadCombination(8, "Biaxial bending, LTB")
                Else
                    SetLoadCombination(21, "Biaxial bending")
                End If
            ElseIf hasMy Then
                If ltb Then
                    SetLoadCombination(10, "Bending y-y, LTB (6.3.2)")
                Else
                    SetLoadCombination(12, "Bending y-y (6.2.5)")
                End If
            ElseIf hasMz Then
                SetLoadCombination(11, "Bending z-z (6.2.5)")
            Else
                SetLoadCombination(0, "Shear only")
            End If
        Else
            If Not (hasMy Or hasMz) Then
                If mColBucklingRequired Then
                    SetLoadCombination(6, "Compression (6.3.1)")
                Else
                    SetLoadCombination(7, "Compression, buckling ignored (6.3.1.2(4))")
                End If
            ElseIf (Not mColBucklingRequired) And (Not ltb) And (mSectionClassification <= 2) Then
                If (hasMy And hasMz) Then
                    SetLoadCombination(2, "Compression + biaxial bending (6.2.9.1)")
                Else
                    SetLoadCombination(9, "Compression + bending (6.2.9.1)")
                End If
            ElseIf ltb Then
                SetLoadCombination(4, "Compression + bending, LTB (6.3.3)")
            Else
                SetLoadCombination(5, "Compression + bending (6.3.3)")
            End If
        End If
        AddCalcDetails("Loading: " & mLoadCombinationDescription)
        AddCalcDetails(" (6.9) N.Ed/Nc.Rd = " & Format(mIR6_9, "0.00") & "   (6.46) N.Ed/Nby.Rd = " & Format(mIR6_46_Y, "0.00") & "   N.Ed/Nbz.Rd = " & Format(mIR6_46_Z, "0.00"))
        AddCalcDetails(" (6.12) My.Ed/Mc.y.Rd = " & Format(mIR6_12_Y, "0.00") & "   Mz.Ed/Mc.z.Rd = " & Format(mIR6_12_Z, "0.00") & vbNewLine)
    End Sub
    '
    Private Sub SetLoadCombination(ByVal code As Integer, ByVal desc As String)
        ' Only records the code and text. The checks themselves are run elsewhere in CodeCheck.
        mLoadCombination = code
        mLoadCombinationDescription = desc
    End Sub
    '
    '******************************************************************************
    Public Sub CodeCheck()
        '
        Dim isError As Boolean
        '
        mCalcDetails = ""
        If (isError) Then
            Exit Sub
        End If
        ' Preconditions: Section, Fy and both partial factors must be set. With Fy = 0, ε becomes
        ' Infinity and every resistance is 0.
        AddCalcDetails(mTitle)
        '
        AddCalcDetails("Design loads")
        AddCalcDetails("N.Ed = " & Format(mNed * mNTokN, "0.00"))
        AddCalcDetails("My.Ed = " & Format(mMyed * mNmmTokNm, "0.00"))
        AddCalcDetails("Mz.Ed = " & Format(mMzed * mNmmTokNm, "0.00"))
        AddCalcDetails("Vz.Ed = " & Format(mVed * mNTokN, "0.00"))
        '
        mEpsilon = System.Math.Sqrt(235.0# / mFy)
        AddCalcDetails("Section = " & mS.ID)
        If (mS.Shape = "O") Then
            AddCalcDetails("D = " & Format(mS.Depth, "0.00") & "   Tw = " & Format(mS.tweb, "0.00"))
        Else
            AddCalcDetails("D = " & Format(mS.Depth, "0.00") & "   B = " & Format(mS.Bflange, "0.00"))
            AddCalcDetails("Tf = " & Format(mS.Tflange, "0.00") & "   Tw = " & Format(mS.tweb, "0.00"))
        End If
        AddCalcDetails("Fy  = " & mFy)
        AddCalcDetails("epsilon = " & Format(mEpsilon, "0.000") & vbNewLine)
        AddCalcDetails("NAD values")
        AddCalcDetails(mchrGamma & "M0 = " & Format(mGammaM0, "0.000"))
        AddCalcDetails(mchrGamma & "M1 = " & Format(mGammaM1, "0.000"))
        AddCalcDetails("6.3.2.2 (2) Table 6.3")
        AddCalcDetails("a  = " & Format(mAlphaLT_a, "0.000"))
        AddCalcDetails("b  = " & Format(mAlphaLT_b, "0.000"))
        AddCalcDetails("c  = " & Format(mAlphaLT_c, "0.000"))
        AddCalcDetails("d  = " & Format(mAlphaLT_d, "0.000") & vbNewLine)
        '
        mFyCode = mFy
        ' Elastic stresses come first because SetSectionElements and ReducedSectionProperties read
        ' mfax.
        ElasticStresses()
        Select Case mS.Shape
            Case "O"
                SectionCompactnessCHS()
                ' A class 4 circular section gets no reduced properties. Instead the lower
                ' strength mFyCode is used in the (6.42) and (6.44) checks.
                If (mSectionClassMajor = 4) Then
                    'A004-415
                    mFyCode = 21150.0# * mS.tweb / mS.Depth
                    AddCalcDetails("CHS is slender, reduce Fy for code check.")
                    AddCalcDetails("Fy reduced to = " & Format(mFyCode, "0.00"))
                End If
                ' Circular sections skip C_5_5_Classification, so the effective properties are
                ' reset to gross elastic values here.
                mS.EffArea = mS.Area
                mS.Weffy = mS.Wely
                mS.Weffz = mS.Welz
                ' As in C_5_5_Classification, no N, My or Mz gives class 0. Otherwise the single
                ' d/t class is used for any load.
                If (Math.Abs(mNed) = 0.0# And mMzed = 0.0# And mMyed = 0.0#) Then
                    mSectionClassification = 0
                Else
                    mSectionClassification = mSectionClassMajor
                End If
                AddCalcDetails(" Section class. for applied loading =" & mSectionClassification)
            Case Else
                C_5_5_Classification()
        End Select
        mS.SectionClass = mSectionClassification
        ' Weff,y for EN 1993-1-5 (4.14), read as EffSxx by the web/transverse-force form
        mS.EffSxx = mS.Weffy
        '
        C_6_2_6_Shear()
        ' C_6_2_6_Shear, just above, sets Vpl.Rd and Vc.Rd. Both this call and the 6.2.8 moment
        ' reduction in C_6_2_ResistanceOfCrossSections read them, so the order must stay.
        C_6_2_6_ShearY()
        '
        C_6_2_ResistanceOfCrossSections()
        '
        C_6_3_1_CompressionBuckling()
        ' Flexural buckling runs first, then the torsional mode can lower Nb.z.Rd, then the
        ' exemption can raise either resistance back to the cross-section value. Reordering these
        ' calls changes the result.
        Dim NcrT As Double
        ' NcrT carries the torsional or torsional-flexural critical force to the exemption. It
        ' stays 0 when that check does not run.
        C_6_3_1_4_TorsionalBuckling(NcrT)
        C_6_3_1_2_4_Exemption(NcrT)
        If (mS.Shape = "I" Or mS.Shape = "[") Then
            C_6_3_2_LTB()
        Else
            AddCalcDetails("6.3.2 Uniform members in bending")
            AddCalcDetails(" Section ( " & mS.Shape & " ) is not susceptible to LTB (6.3.2.1 (2))")
            AddCalcDetails(" X_LT = 1.0 (6.55)" & vbNewLine)
            mLTBcheckNotRequired = True
            mMbRd = (mS.Weffy * mFy) / mGammaM0
        End If
        C_6_3_2_2_4_Exemption()
        SetMemberRatios()
        '
        'A004-4
        If (mNed < 0.0#) Then
            ' For tension the member interaction is skipped, so mIR4–mIR9 keep the values from the
            ' previous call (0 on a new instance).
            GoTo exitSub
        End If
        C_6_3_3_BendingAndCompression()
exitSub:
    End Sub
    '
    Private Sub C_6_3_3_BendingAndCompression()
        ' kyy and kzz come from the Annex B functions and kyz follows from kzz by class. The kzy
        ' used in (6.62) is the value returned by fnckzy.
        Dim kyy, kyz, kzy, kzz As Double
        AddCalcDetails("6.3.3 Uniform members in bending and compression")
        AddCalcDetails("Use Annex B to calculate kyy, kyz, kzy, kzz")
        kyy = fnckyy()

        kzz = fnckzz()
        If (mSectionClassification <= 2) Then
            kyz = 0.6 * kzz
        Else
            kyz = kzz
        End If
        If (mSectionClassification <= 2) Then
            kzy = 0.6 * kyy
        Else
            kzy = 0.8 * kyy
        End If
        '
        kzy = fnckzy()  'diag 6.24
        '
        'Eq (6.61)
        mIR4 = mNed / mNbyRd
        ' Both equations add N.Ed·e_N to the moments. N.Ed is signed here, and this routine is
        ' reached only with N.Ed ≥ 0. Example: N.Ed/Nb.y.Rd = 0.4, kyy = 1.1, My.Ed/Mb.Rd = 0.5,
        ' kyz = 0.6 and Mz.Ed/Mc.z.Rd = 0.2 give a (6.61) sum of 0.4 + 0.55 + 0.12 = 1.07.
        mIR5 = (kyy * (mMyed + Math.Abs(mNed) * mEny)) / mMbRd
        ' The y terms divide by Mb.Rd, which already includes χLT; the z terms divide by Mc,z,Rd.
        mIR6 = (kyz * (mMzed + Math.Abs(mNed) * mEnz)) / mMczRd
        'Eq (6.62)
        mIR7 = mNed / mNbzRd
        mIR8 = (kzy * (mMyed + Math.Abs(mNed) * mEny)) / mMbRd
        mIR9 = (kzz * (mMzed + Math.Abs(mNed) * mEnz)) / mMczRd
        '
        AddCalcDetails("CmLT = " & Format(mCmLT, "0.00") & "     Cmy = " & Format(mCmy, "0.00") & "     Cmz = " & Format(mCmz, "0.00"))
        '
        AddCalcDetails("kyy = " & Format(kyy, "0.00") & "     kyz = " & Format(kyz, "0.00"))
        AddCalcDetails("kzy = " & Format(kzy, "0.00") & "     kzz = " & Format(kzz, "0.00"))
        AddCalcDetails("Eq (6.61)")
        AddCalcDetails("Axial IR = " & Format(mIR4, "0.00"))
        AddCalcDetails("My   IR = " & Format(mIR5, "0.00"))
        AddCalcDetails("Mz   IR = " & Format(mIR6, "0.00"))
        ' The sums are printed before capping, so the text can show uncapped values while the
        ' properties return capped ones.
        AddCalcDetails("Sum IR = " & Format(mIR4 + mIR5 + mIR6, "0.00"))
        AddCalcDetails("Eq (6.62)")
        AddCalcDetails("Axial IR = " & Format(mIR7, "0.00"))
        AddCalcDetails("My   IR = " & Format(mIR8, "0.00"))
        AddCalcDetails("Mz   IR = " & Format(mIR9, "0.00"))
        AddCalcDetails("Sum IR = " & Format(mIR7 + mIR8 + mIR9, "0.00"))

        ' The caps apply after the text is written.
        If (mIR4 > 99.0#) Then mIR4 = 99.0#
        If (mIR5 > 99.0#) Then mIR5 = 99.0#
        If (mIR6 > 99.0#) Then mIR6 = 99.0#
        ' Negative (6.62) terms are also reported as 99, while negative (6.61) terms keep their
        ' sign.
        If (mIR7 > 99.0# Or mIR7 < 0) Then mIR7 = 99.0#
        If (mIR8 > 99.0# Or mIR8 < 0) Then mIR8 = 99.0#
        If (mIR9 > 99.0# Or mIR9 < 0) Then mIR9 = 99.0#
    End Sub
    '
    Private Function fnckyy() As Double
        Dim ans1 As Double
        Dim ans2 As Double

        ' Class 1–2 uses the plastic form and class 3–4 the elastic form; the smaller of the two
        ' expressions acts as the cap. Example: Cmy = 0.9, λ̄y = 0.8 and N.Ed/Nb.y.Rd = 0.5 give
        ' 0.9·1.3 = 1.17 against 0.9·1.4 = 1.26, so kyy = 1.17.
        If (mSectionClassification <= 2) Then
            ans1 = mCmy * (1.0# + (mLambdaBarY - 0.2) * mNed / mNbyRd)
            ans2 = mCmy * (1.0# + 0.8 * mNed / mNbyRd)
        Else
            ans1 = mCmy * (1.0# + 0.6 * (mLambdaBarY) * mNed / mNbyRd)
            ans2 = mCmy * (1.0# + 0.6 * mNed / mNbyRd)
        End If
        fnckyy = Math.Min(ans1, ans2)
    End Function
    '
    Private Function fnckzz() As Double
        Dim ans1 As Double
        Dim ans2 As Double
        'A004-417
        If (mSectionClassification <= 2) Then
            If (mS.Shape = "[]") Then
                ans1 = mCmz * (1.0# + (mLambdaBarZ - 0.2) * mNed / mNbzRd)
                ans2 = mCmz * (1.0# + 0.8 * mNed / mNbzRd)
            Else
                ans1 = mCmz * (1.0# + (2.0# * mLambdaBarZ - 0.6) * mNed / mNbzRd)
                ans2 = mCmz * (1.0# + 1.4 * mNed / mNbzRd)
            End If
        Else
            ans1 = mCmz * (1.0# + 0.6 * (mLambdaBarZ) * mNed / mNbzRd)
            ans2 = mCmz * (1.0# + 0.6 * mNed / mNbzRd)
        End If
        fnckzz = Math.Min(ans1, ans2)
    End Function
    '
    Private Function fnckzy() As Double
        Dim ans1 As Double
        Dim ans2 As Double
        Dim kzy As Double
        'A004-417
        If (mSectionClassification <= 2) Then
            ' For class 1–2 with λ̄z ≥ 0.4 the larger of the two reductions is used; below 0.4 the
            ' result is capped by 0.6 + λ̄z. Example: CmLT = 0.6, λ̄z = 1.2 and N.Ed/Nb.z.Rd = 0.5
            ' give 1 − 0.1·1.2/0.35·0.5 = 0.829 and 1 − 0.1/0.35·0.5 = 0.857, so kzy = 0.857.
            If (mLambdaBarZ >= 0.4) Then
                ans1 = 1.0# - 0.1 * mLambdaBarZ / (mCmLT - 0.25) * mNed / mNbzRd
                ans2 = 1.0# - 0.1 / (mCmLT - 0.25) * mNed / mNbzRd
                kzy = Math.Max(ans1, ans2)
            Else
                ans1 = 0.6 + mLambdaBarZ
                ans2 = 1.0# - 0.1 * mLambdaBarZ / (mCmLT - 0.25) * mNed / mNbzRd
                kzy = Math.Min(ans1, ans2)
            End If
        Else
            ' Class 3–4 uses the same shape with the 0.1 coefficient halved to 0.05.
            ans1 = 1.0# - 0.05 * mLambdaBarZ / (mCmLT - 0.25) * mNed / mNbzRd
            ans2 = 1.0# - 0.05 / (mCmLT - 0.25) * mNed / mNbzRd
            kzy = Math.Max(ans1, ans2)
        End If
        fnckzy = kzy
    End Function
    '
    Private Sub C_6_3_2_LTB_6322only()

        Dim LambdaBar_LT As Double
        Dim alpha_LT As Double
        Dim phi_LT As Double
        Dim Mcr As Double
        Dim Wy As Double
        Dim d_b_ratio As Double

        AddCalcDetails("6.3.2 Uniform members in bending")
        'A004-4
        mLTBcheckNotRequired = False
        If (mLb = 0.0#) Then
            mLTBcheckNotRequired = True
            mMbRd = mMplyRd
            AddCalcDetails("Lcr.LTB=0, no LTB check required" & vbNewLine)
            AddWarning("Note: Lcr.LTB = 0")
            'A004-415
            mIR6_54 = 0
        Else
            'A004-46
            Select Case mSectionClassification
                Case Is <= 2
                    Wy = mS.Wply
                Case 3
                    Wy = mS.Wely
                Case 4
                    Wy = mS.Weffy
            End Select
            'A004-417
            Select Case mS.Shape
                Case "["
                    Mcr = M_cr_LTB_F4()
                    LambdaBar_LT = (Wy * mFy / Mcr) ^ 0.5    '6.56
                    AddCalcDetails(" Mcr = " & Format(Mcr * mNmmTokNm, "0.00") & "    LambdaBarLT = " & Format(LambdaBar_LT, "0.00"))
                Case Else
                    Mcr = M_cr_LTB_F4()
                    LambdaBar_LT = (Wy * mFy / Mcr) ^ 0.5    '6.56
                    AddCalcDetails(" Mcr = " & Format(Mcr * mNmmTokNm, "0.00") & "    LambdaBarLT = " & Format(LambdaBar_LT, "0.00"))
            End Select
            'A004-47
            'A004-418
            d_b_ratio = (mS.Depth / mS.Bflange)
            Select Case mS.Shape
                Case "I"
                    If (mIsRolled) Then
                        If (d_b_ratio <= 2) Then
                            alpha_LT = 0.21
                        Else
                            alpha_LT = 0.34
                        End If
                    Else
                        If (d_b_ratio <= 2) Then
                            alpha_LT = 0.49
                        Else
                            alpha_LT = 0.76
                        End If
                    End If
                Case Else 'A004-415
                    alpha_LT = 0.76
            End Select
            'A004-47
            'A004-419
            phi_LT = (0.5 * (1.0# + (alpha_LT * (LambdaBar_LT - 0.2)) + (LambdaBar_LT ^ 2.0#)))
            mChiLT = 1.0# / (phi_LT + Math.Sqrt(phi_LT ^ 2.0# - LambdaBar_LT ^ 2.0#))
            mChiLT = Math.Min(Math.Min(mChiLT, 1.0#), 1.0# / LambdaBar_LT ^ 2.0#)
            mMbRd = mChiLT * Wy * mFy / mGammaM1
            mIR6_54 = mMyed / mMbRd
            AddCalcDetails("xxxxx" & " f_LT = " & Format(alpha_LT, "0.00") & "      phi_LT = " & Format(phi_LT, "0.00"))
            AddCalcDetails(" X_LT = " & Format(mChiLT, "0.00") & "     X_LT * fy = " & Format(mChiLT * mFy, "0.00"))
            AddCalcDetails(" Wy = " & Format(Wy, "0.00"))
            AddCalcDetails(" Mb.Rd = " & Format(mMbRd * mNmmTokNm, "0.00"))
            AddCalcDetails(" My.Ed/Mb.Rd = " & Format(mIR6_54, "0.00") & vbNewLine)
            If (mIR6_54 > 99.0#) Then mIR6_54 = 99.0#
        End If
    End Sub

    Private Sub C_6_3_2_LTB_2008_nu()

        Dim LambdaBar_LT As Double
        Dim alpha_LT As Double
        Dim phi_LT As Double
        Dim Mcr As Double
        Dim Wy As Double
        Dim LambdaLT_0 As Double
        Dim Beta As Double
        Dim d_b_ratio As Double

        AddCalcDetails("6.3.2 Uniform members in bending")
        'A004-4
        mLTBcheckNotRequired = False
        If (mLb = 0.0#) Then
            mLTBcheckNotRequired = True
            mMbRd = mMplyRd
            AddCalcDetails("Lcr.LTB=0, no LTB check required" & vbNewLine)
            AddWarning("Note: Lcr.LTB = 0")
            'A004-415
            mIR6_54 = 0
        Else
            'A004-46
            Select Case mSectionClassification
                Case Is <= 2
                    Wy = mS.Wply
                Case 3
                    Wy = mS.Wely
                Case 4
                    Wy = mS.Weffy
            End Select
            'A004-417
            Select Case mS.Shape
                Case "["
                    Mcr = M_cr_LTB_F4()
                    LambdaBar_LT = (Wy * mFy / Mcr) ^ 0.5    '6.56
                    AddCalcDetails(" Mcr = " & Format(Mcr * mNmmTokNm, "0.00") & "    LambdaBarLT = " & Format(LambdaBar_LT, "0.00"))
                Case Else
                    Mcr = M_cr_LTB_F4()
                    LambdaBar_LT = (Wy * mFy / Mcr) ^ 0.5    '6.56
                    AddCalcDetails(" Mcr = " & Format(Mcr * mNmmTokNm, "0.00") & "    LambdaBarLT = " & Format(LambdaBar_LT, "0.00"))
            End Select
            'A004-418
            If (mIsRolled) Then
                LambdaLT_0 = 0.4
                Beta = 0.75
            Else
                LambdaLT_0 = 0.2
                Beta = 1
            End If
            AddCalcDetails(" LambdaLT_0 =" & Format(LambdaLT_0, "0.00") & "     Beta = " & Beta)
            '6.3.2.2 (4) 
            If (LambdaBar_LT <= LambdaLT_0 Or mMyed / Mcr <= LambdaLT_0 ^ 2.0#) Then
                mLTBcheckNotRequired = True
                mMbRd = mMplyRd
                AddCalcDetails("6.3.2.2 (4)")
                AddCalcDetails(" Lambda_bar_LT =" & Format(LambdaBar_LT, "0.00") & " <= " & LambdaLT_0 & " , no LTB check required")
                AddCalcDetails(" OR My.ED/Mcr =" & Format(mMyed / Mcr, "0.00") & " <= " & Format(LambdaLT_0 ^ 2.0#, "0.00") & " , no LTB check required")
            End If
            d_b_ratio = (mS.Depth / mS.Bflange)
            Select Case mS.Shape
                Case "I"
                    If (mIsRolled) Then
                        If (d_b_ratio <= 2) Then
                            alpha_LT = mAlphaLT_a
                        Else
                            alpha_LT = mAlphaLT_b
                        End If
                    Else
                        If (d_b_ratio <= 2) Then
                            alpha_LT = mAlphaLT_c
                        Else
                            alpha_LT = mAlphaLT_d
                        End If
                    End If
                Case Else 'A004-415
                    alpha_LT = mAlphaLT_d
            End Select
            'A004-419
            phi_LT = (0.5 * (1.0# + (alpha_LT * (LambdaBar_LT - LambdaLT_0)) + (Beta * LambdaBar_LT ^ 2.0#)))
            mChiLT = 1.0# / (phi_LT + Math.Sqrt(phi_LT ^ 2.0# - Beta * LambdaBar_LT ^ 2.0#))
            mChiLT = Math.Min(Math.Min(mChiLT, 1.0#), 1.0# / LambdaBar_LT ^ 2.0#)
            mMbRd = mChiLT * Wy * mFy / mGammaM1
            mIR6_54 = mMyed / mMbRd
            AddCalcDetails(" f_LT = " & Format(alpha_LT, "0.00") & "      phi_LT = " & Format(phi_LT, "0.00"))
            AddCalcDetails(" X_LT = " & Format(mChiLT, "0.00") & "     X_LT * fy = " & Format(mChiLT * mFy, "0.00"))
            AddCalcDetails(" Wy = " & Format(Wy, "0.00"))
            AddCalcDetails(" Mb.Rd = " & Format(mMbRd * mNmmTokNm, "0.00"))
            AddCalcDetails(" My.Ed/Mb.Rd = " & Format(mIR6_54, "0.00") & vbNewLine)
            If (mIR6_54 > 99.0#) Then mIR6_54 = 99.0#
        End If
    End Sub

    Private Sub C_6_3_2_LTB()
        '
        Dim LambdaBar_LT As Double
        Dim alpha_LT As Double
        Dim phi_LT As Double
        Dim Mcr As Double
        Dim Wy As Double
        Dim LambdaLT_0 As Double
        Dim Beta As Double
        Dim d_b_ratio As Double
        '
        Dim chiLT As Double
        Dim factor_Chi_LT_modification As Double
        '
        AddCalcDetails("6.3.2 Uniform members in bending")
        'A004-4
        mLTBcheckNotRequired = False
        ' Lb = 0 means there is no LTB length: Mb.Rd becomes Mpl,y,Rd, the ratio is 0 and a
        ' warning is added.
        If (mLb = 0.0#) Then
            mLTBcheckNotRequired = True
            mMbRd = mMplyRd
            AddCalcDetails("Lcr.LTB=0, no LTB check required" & vbNewLine)
            AddWarning("Note: Lcr.LTB = 0")
            'A004-415
            mIR6_54 = 0
        Else
            'A004-46
            Select Case mSectionClassification
                ' Class 0 falls into the first case and uses Wpl,y; only class 3 and class 4 move
                ' to Wel,y and Weff,y.
                Case Is <= 2
                    Wy = mS.Wply
                Case 3
                    Wy = mS.Wely
                Case 4
                    Wy = mS.Weffy
            End Select
            'A004-417
            Select Case mS.Shape
                Case "["
                    ' Both shape branches compute Mcr the same way, and λ̄LT = √(Wy·fy/Mcr).
                    ' Example: Wy·fy = 300 kNm and Mcr = 300 kNm give λ̄LT = 1.0.
                    Mcr = M_cr_LTB_F4()
                    LambdaBar_LT = (Wy * mFy / Mcr) ^ 0.5    '6.56
                    AddCalcDetails(" Mcr = " & Format(Mcr * mNmmTokNm, "0.00") & "    " & mchrLambda & "BarLT = " & Format(LambdaBar_LT, "0.00"))
                Case Else
                    Mcr = M_cr_LTB_F4()
                    LambdaBar_LT = (Wy * mFy / Mcr) ^ 0.5    '6.56
                    AddCalcDetails(" Mcr = " & Format(Mcr * mNmmTokNm, "0.00") & "    " & mchrLambda & "LT = " & Format(LambdaBar_LT, "0.00"))
            End Select
            'A004-47
            'A004-418
            If (mIsRolled) Then
                ' Rolled sections use λ̄LT,0 = 0.4 and β = 0.75; welded ones use 0.2 and 1.0.
                ' Channels are set to 0.2 and 1.0 whether rolled or welded.
                LambdaLT_0 = 0.4
                Beta = 0.75
            Else
                LambdaLT_0 = 0.2
                Beta = 1
            End If
            If (mS.Shape = "[") Then
                LambdaLT_0 = 0.2
                Beta = 1.0#
            End If
            AddCalcDetails(" " & mchrLambda & "LT_0 =" & Format(LambdaLT_0, "0.00") & "     " & mchrBeta & " = " & Beta)
            '6.3.2.2 (4) 
            mLTB_6322_4 = False
            ' Only the flag and text change here; χLT and Mb.Rd are still calculated below and
            ' overwrite mMbRd. The exemption itself is applied later by C_6_3_2_2_4_Exemption when
            ' Use_6_3_2_2__4_LTB is set. My.Ed/Mcr uses the signed moment, so a negative My.Ed
            ' passes this test whenever Mcr is positive.
            If (LambdaBar_LT <= LambdaLT_0 Or mMyed / Mcr <= LambdaLT_0 ^ 2.0#) Then
                mLTB_6322_4 = True
                mLTBcheckNotRequired = True
                mMbRd = mMplyRd
                AddCalcDetails("6.3.2.2 (4)")
                AddCalcDetails(" " & mchrLambda & "bar_LT =" & Format(LambdaBar_LT, "0.00") & " <= " & LambdaLT_0 & " , no LTB check required")
                AddCalcDetails(" OR My.ED/Mcr =" & Format(mMyed / Mcr, "0.00") & " <= " & Format(LambdaLT_0 ^ 2.0#, "0.00") & " , no LTB check required")
            End If
            d_b_ratio = (mS.Depth / mS.Bflange)
            Select Case mS.Shape
                Case "I"
                    If (mIsRolled) Then
                        If (d_b_ratio <= 2) Then
                            alpha_LT = mAlphaLT_b
                        Else
                            alpha_LT = mAlphaLT_c
                        End If
                    Else
                        If (d_b_ratio <= 2) Then
                            alpha_LT = mAlphaLT_c
                        Else
                            alpha_LT = mAlphaLT_d
                        End If
                    End If
                Case Else 'A004-415
                    alpha_LT = mAlphaLT_d
            End Select

            'A004-419
            phi_LT = (0.5 * (1.0# + (alpha_LT * (LambdaBar_LT - LambdaLT_0)) + (Beta * LambdaBar_LT ^ 2.0#)))
            ' Example for a rolled I: λ̄LT = 1.0, αLT = 0.34, λ̄LT,0 = 0.4 and β = 0.75 give ΦLT =
            ' 0.5(1 + 0.204 + 0.75) = 0.977. Then χLT = 1/(0.977 + √(0.955 − 0.75)) = 0.700, and
            ' the 1/λ̄LT² cap of 1.0 does not govern.
            chiLT = (1.0# / (phi_LT + Math.Sqrt(phi_LT ^ 2.0# - Beta * LambdaBar_LT ^ 2.0#)))
            mChiLT = (Math.Min(Math.Min(chiLT, 1.0#), 1.0# / LambdaBar_LT ^ 2.0#))
            'Factor_Chi_LT_modification
            If (mS.Shape = "I") Then
                ' Example: kc = 0.94 and λ̄LT = 1.0 give f = 1 − 0.5·0.06·(1 − 2·0.04) = 0.972, so
                ' χLT rises from 0.700 to 0.720. With the default kc = 1, f is 1 and nothing
                ' changes.
                factor_Chi_LT_modification = 1.0# - 0.5 * (1.0# - mkcLTB) * (1.0# - 2.0# * (LambdaBar_LT - 0.8) ^ 2.0#)
                mChiLT = mChiLT / Math.Min(factor_Chi_LT_modification, 1.0#)
            End If
            ' χLT/f can exceed 1, so the final cap is applied after the modification.
            mChiLT = Math.Min(mChiLT, 1.0#)
            mMbRd = (mChiLT * Wy * mFy) / mGammaM1
            ' The ratio uses the signed My.Ed; only values above 99 are capped.
            mIR6_54 = mMyed / mMbRd
            AddCalcDetails(" " & mchralpha & "_LT = " & Format(alpha_LT, "0.00") & "      " & mchrPhi & "_LT = " & Format(phi_LT, "0.00"))
            If (mS.Shape = "I") Then
                AddCalcDetails(" 6.3.2.3 (2), f calculated = " & Format(factor_Chi_LT_modification, "0.00") & "   f used = " & Format(Math.Min(factor_Chi_LT_modification, 1.0#), "0.00") _
                               & "    kc = " & mkcLTB)
            End If
            AddCalcDetails(" X_LT calculated = " & Format(chiLT, "0.00") & " ,   1/X_LT^2 = " & (1.0# / LambdaBar_LT ^ 2.0#).ToString("0.00"))
            AddCalcDetails(" X_LT used = " & Format(mChiLT, "0.00") & " ,    X_LT * fy = " & Format(mChiLT * mFy, "0.00"))
            AddCalcDetails(" Wy = " & Format(Wy, "0.00"))
            AddCalcDetails(" Mb.Rd = " & Format(mMbRd * mNmmTokNm, "0.00"))
            AddCalcDetails(" My.Ed/Mb.Rd = " & Format(mIR6_54, "0.00") & vbNewLine)
            'A004-415
            If (mIR6_54 > 99.0#) Then mIR6_54 = 99.0#
        End If
    End Sub

    Private Function M_cr_LTB_F1() As Double
        Dim C1 As Double
        Dim root_Thing As Double
        Dim second_Thing As Double
        Dim third_Thing As Double

        If (mLb = 0.0#) Then
            M_cr_LTB_F1 = 100.0# * mMplzRd
        Else
            C1 = 2072616.924228765 * mS.Iminor / mLb ^ 2.0#
            second_Thing = mS.Iwarping / mS.Iminor
            'A004-4
            third_Thing = ((mLb ^ 2.0#) * mGshear * mS.Jtorsion) / (2072616.924228765 * mS.Iminor)
            'A004-416
            root_Thing = C1 * (second_Thing + third_Thing) ^ 0.5
            M_cr_LTB_F1 = root_Thing
        End If
    End Function

    ''' <summary>
    ''' Returns the elastic critical moment used for λ̄LT. It needs mC1LTB, mC2LTB and mkLTB set,
    ''' with the section's Iminor, Iwarping and Jtorsion in mm units.
    ''' </summary>
    Private Function M_cr_LTB_F4() As Double
        'A004-4
        Dim C1 As Double
        Dim root_Thing As Double
        Dim second_Thing As Double
        Dim third_Thing As Double
        Dim Zg As Double = 0.0#
        '
        C1 = 1.0#
        ' The load height for the C2 term is fixed at half the section depth. The local C1 is
        ' fixed at 1, so the Iw/Iz term is scaled by kLTB² alone.
        Zg = mS.Depth / 2.0#

        'A004-solve for general case
        If (mLb = 0.0#) Then
            ' Lb = 0 returns 100·Mpl,z,Rd in place of an Mcr.
            M_cr_LTB_F4 = 100.0# * mMplzRd
        Else
            'A004-416
            second_Thing = ((mC1LTB * Math.PI ^ 2.0# * mE_Young * mS.Iminor) / (mkLTB * mLb) ^ 2.0#)
            'A004-416
            third_Thing = ((mkLTB / C1) ^ 2.0#) * mS.Iwarping / mS.Iminor
            'A004-416
            Dim fourth_thing As Double = ((mkLTB * mLb) ^ 2.0# * mGshear * mS.Jtorsion) / (2072616.924228765 * mS.Iminor) _
                                         + ((mC2LTB * Zg) ^ 2.0#)
            ' Mcr is the leading factor C1·π²·E·Iz/(kLTB·Lb)² times (√(term) − C2·zg). With C2 = 0
            ' the second part is just the square root of the warping and torsion terms.
            root_Thing = second_Thing * ((third_Thing + fourth_thing) ^ 0.5 - mC2LTB * Zg)
            M_cr_LTB_F4 = root_Thing
        End If
    End Function

    Private Sub C_6_3_1_CompressionBuckling()
        Dim lambda_p As Double
        AddCalcDetails("6.3.1 Uniform members in compression")
        '
        'A004-4
        'A004-40
        lambda_p = 93.9 * mEpsilon
        ' λ̄ = (Lcr/i)·√(Aeff/A)/λ1, with rxx taken as the y-y radius and ryy as z-z. Example: fy
        ' = 355, Lcr,y = 5000, rxx = 100 and Aeff = A give λ1 = 76.4 and λ̄y = 50/76.4 = 0.654.
        mLambdaBarY = (mLcolY / mS.rxx) * Math.Sqrt(mS.EffArea / mS.Area) / lambda_p
        mChiY = chiAxial(mLambdaBarY, "Y")

        'A004-40
        mNbyRd = (mChiY * mS.EffArea * mFy) / mGammaM1
        'A004-40
        mLambdaBarZ = (mLcolZ / mS.ryy) * Math.Sqrt(mS.EffArea / mS.Area) / lambda_p
        mChiZ = chiAxial(mLambdaBarZ, "Z")

        'A004-40
        mNbzRd = (mChiZ * mS.EffArea * mFy) / mGammaM1
        '
        AddCalcDetails(" Lcr.y = " & Format(mLcolY, "0.00") & ".   Lcr.z = " & Format(mLcolZ, "0.00"))
        AddCalcDetails(" " & mchrLambda & " bar(y) = " & Format(mLambdaBarY, "0.00") & ".   " & mchrLambda & " bar(z) = " & Format(mLambdaBarZ, "0.00"))
        AddCalcDetails(" X (y) = " & Format(mChiY, "0.00") & "    X (z) = " & Format(mChiZ, "0.00"))
        AddCalcDetails(" Nby.Rd = " & Format(mNbyRd * mNTokN, "0.00"))
        AddCalcDetails(" Nbz.Rd = " & Format(mNbzRd * mNTokN, "0.00"))
        AddCalcDetails(" ")
        '
    End Sub
    '
    Private Function chiAxial(ByRef lambdabar As Double, _
                            ByRef axis As String) As Double
        Dim phi As Double
        Dim alpha As Double
        Dim chi As Double
        Dim curve As String
        '
        curve = AxialBucklingCurve(axis)
        ' Curves a0 to d map to α = 0.13, 0.21, 0.34, 0.49 and 0.76. An unknown curve shows a
        ' message box and leaves α at 0. Example: curve b at λ̄ = 1.0 gives Φ = 1.136 and χ =
        ' 1/(1.136 + 0.539) = 0.597.
        Select Case UCase(curve)
            Case "A0"
                alpha = 0.13
            Case "A"
                alpha = 0.21
            Case "B"
                alpha = 0.34
            Case "C"
                alpha = 0.49
            Case "D"
                alpha = 0.76
            Case Else
                MsgBox("chiAxial, alpha not set")
        End Select
        'A004-417
        phi = 0.5 * (1.0# + alpha * (lambdabar - 0.2) + lambdabar ^ 2.0#)
        'A004-417
        chi = 1.0# / (phi + ((phi ^ 2.0#) - lambdabar ^ 2.0#) ^ 0.5)
        AddCalcDetails(" buckling about " & axis & "    curve " & curve)
        ' Only the χ ≤ 1 cap is applied here. At λ̄ = 0 the formula gives about 1.07, which the
        ' cap brings to 1.
        chiAxial = Math.Min(chi, 1.0#)
    End Function
    '
    Private Function AxialBucklingCurve(ByRef axis As String) As String
        'A004-418
        Dim isRolled As Boolean = True
        ' Maps shape, rolled or welded, flange thickness, depth-to-width ratio and fy ≥ 460 to a
        ' curve letter per axis. The axis must be "Y" or "Z". An unknown shape shows a message box
        ' and returns an empty string.
        Dim curve As String = ""
        Select Case mS.Shape
            Case "I"
                If Not mIsRolled Then
                    If axis = "Y" Then
                        If mS.Tflange <= 40.0# Then
                            curve = "B"
                        Else
                            curve = "C"
                        End If
                    ElseIf axis = "Z" Then
                        If mS.Tflange <= 40.0# Then
                            curve = "C"
                        Else
                            curve = "D"
                        End If
                    End If
                ElseIf mIsRolled = isRolled Then
                    If (axis = "Y") Then
                        If (mS.Depth / mS.Bflange) > 1.2 Then
                            If (mS.Tflange <= 40.0#) Then
                                If (mFy >= 460) Then
                                    curve = "A0"
                                Else
                                    curve = "A"
                                End If
                            Else
                                If (mFy >= 460) Then
                                    curve = "A"
                                Else
                                    curve = "B"
                                End If
                            End If
                        Else
                            If (mS.Tflange <= 100.0#) Then
                                If (mFy >= 460) Then
                                    curve = "A"
                                Else
                                    curve = "B"
                                End If
                            Else
                                If (mFy >= 460) Then
                                    curve = "C"
                                Else
                                    curve = "D"
                                End If
                            End If
                        End If
                    ElseIf (axis = "Z") Then
                        If (mS.Depth / mS.Bflange) > 1.2 Then
                            If (mS.Tflange <= 40.0#) Then
                                If (mFy >= 460) Then
                                    curve = "A0"
                                Else
                                    curve = "B"
                                End If
                            Else
                                If (mFy >= 460) Then
                                    curve = "A"
                                Else
                                    curve = "C"
                                End If
                            End If
                        Else
                            If (mS.Tflange <= 100.0#) Then
                                If (mFy >= 460) Then
                                    curve = "A"
                                Else
                                    curve = "C"
                                End If
                            Else
                                If (mFy >= 460) Then
                                    curve = "C"
                                Else
                                    curve = "D"
                                End If
                            End If
                        End If
                    End If
                End If
            Case "[]"
                If mIsRolled Then
                    If (mFy >= 460) Then
                        curve = "A0"
                    Else
                        curve = "A"
                    End If
                Else
                    ' Welded boxes get curve c when the relevant plate width-to-thickness ratio is
                    ' below 30, and curve b otherwise.
                    Select Case axis
                        Case "Y"
                            If (mS.Bflange / mS.Tflange < 30.0#) Then
                                curve = "C"
                            Else
                                curve = "B"
                            End If
                        Case "Z"
                            If (mS.Depth / mS.tweb < 30) Then
                                curve = "C"
                            Else
                                curve = "B"
                            End If
                    End Select
                End If
            Case "["
                curve = "C"
            Case "O"
                If (mFy >= 460.0#) Then
                    curve = "A0"
                Else
                    curve = "A"
                End If
            Case Else
                MsgBox("Axialbucklingcurve, fall through")
        End Select
        '
        AxialBucklingCurve = curve
    End Function
    '
    Private Sub C_6_2_ResistanceOfCrossSections()
        ' Computes the cross-section resistances, reduces Mc,y,Rd for high shear and runs the
        ' (6.2) and 6.2.9 yield checks. It needs mVplRd from C_6_2_6_Shear and the effective
        ' properties from classification.
        Dim a As Double
        Dim d As Double
        Dim Vratio As Double
        AddCalcDetails("6.2 Resistance of cross-sections")
        'A004-405
        AddCalcDetails("6.2.3 Tension")
        ' Tension resistance uses the gross area. (6.5) takes |N.Ed|, so it is evaluated for
        ' compression as well.
        mNtRd = (mS.Area * mFy) / mGammaM0
        mIR6_5 = Math.Abs(mNed) / mNtRd
        If (mIR6_5 > 99.0#) Then mIR6_5 = 99.0#
        AddCalcDetails(" Nt.Rd = " & Format(mNtRd * mNTokN, "0.00"))
        'A004-406
        AddCalcDetails("6.2.4 Compression")
        ' Nc.Rd uses Aeff, which equals the gross area except for class 4. mNplRd takes the same
        ' value and is the divisor for n in (6.2) and (6.41).
        mNcRd = mS.EffArea * mFy / mGammaM0
        mNplRd = mNcRd
        AddCalcDetails(" Nc.Rd = " & Format(mNcRd * mNTokN, "0.00"))
        '
        AddCalcDetails("6.2.5 Bending moment")
        'A004-420
        mMczRd = (mS.Wplz * mFy / mGammaM0)
        mMplzRd = (mS.Wplz * mFy / mGammaM0)
        mMplyRd = (mS.Wply * mFy / mGammaM0)
        ' Class 1–2 uses Wpl. Classes 3 and 4 use Weff, which classification leaves equal to Wel
        ' except for class 4, so class 3 gets the elastic modulus.
        Select Case mSectionClassMajor
            Case 1, 2
                mMcyRd = (mS.Wply * mFy / mGammaM0)
            Case Else
                mMcyRd = (mS.Weffy * mFy / mGammaM0)
        End Select
        AddCalcDetails(" Mc.y.Rd = " & Format(mMcyRd * mNmmTokNm, "0.00"))
        Select Case mSectionClassMinor
            Case 1, 2
                mMczRd = (mS.Wplz * mFy / mGammaM0)
            Case Else
                mMczRd = (mS.Weffz * mFy / mGammaM0)
        End Select
        AddCalcDetails(" Mc.z.Rd = " & Format(mMczRd * mNmmTokNm, "0.00"))

        'A004-4
        If (mS.Shape <> "O") Then
            'A004-408
            AddCalcDetails("6.2.8 Bending and shear")
            'A004-406
            Vratio = mVed / mVplRd
            'A004-406
            If (Vratio > 0.5) Then
                AddCalcDetails(" V.Ed/Vpl.Rd =" & Format(Vratio, "0.00") & " > 0.5, reduce Mc.y.Rd")
                ' Example: V.Ed/Vpl.Rd = 0.75 gives ρ = (1.5 − 1)² = 0.25, and Mc,y,Rd drops by
                ' 0.25·fy·tw·(D − Tf)²/4. A ratio of 1 or more gives ρ ≥ 1, which sets the moment
                ' to 10% and adds a warning.
                a = (2.0# * mVed / mVplRd - 1.0#) ^ 2.0#
                If (mS.Shape = "[]") Then
                    ' Box sections have two webs, so the web thickness term is doubled.
                    d = 2.0# * mS.tweb
                Else
                    d = mS.tweb
                End If
                If (a >= 1.0#) Then
                    mMvRd = 0.1 * mMcyRd
                    AddWarning("Ve/Vpl is high, McyRd greatly reduced")
                Else
                    mMvRd = mMcyRd - a * mFy * d * (mS.Depth - mS.Tflange) ^ 2.0# / 4.0#
                End If
                ' Taking the minimum means the reduction can never raise Mc,y,Rd.
                mMcyRd = Math.Min(mMvRd, mMcyRd)
                AddCalcDetails(" " & mchrRho & " = " & Format(a, "0.00") & "    (1 - " & mchrRho & ") = " & Format(1.0# - a, "0.00"))
                AddCalcDetails(" Mc.y.Rd reduced to " & Format(mMcyRd * mNmmTokNm, "0.00"))
            Else
                AddCalcDetails(" V.Ed/Vpl.Rd <= 0.5, do not reduce Mc.y.Rd")
            End If
        End If

        AddCalcDetails(" ")
        'A004-4
        AddCalcDetails(" Check yield state equations")
        AddCalcDetails("6.2.1 General.")
        Eq_6_2()
        AddCalcDetails("Eq 6.2.")

        AddCalcDetails(" N IR = " & Format(mIR1, "0.00"))
        AddCalcDetails(" My  IR = " & Format(mIR2, "0.00"))
        AddCalcDetails(" Mz  IR = " & Format(mIR3, "0.00"))
        AddCalcDetails(" Sum IR  = " & Format(mIR1 + mIR2 + mIR3, "0.00") & vbNewLine)
        'A004-4
        AddCalcDetails("6.2.9 Bending and axial force")
        '-- 6.41, 6.44
        Select Case mSectionClassification
            ' Class 0 matches no case, so mIR21–mIR23 keep their previous values and no yield
            ' equation is recorded.
            Case Is <= 2
                mMnyRd = fncMny_Rd()
                mMnzRd = fncMnz_Rd()
                AddCalcDetails(" Mny.Rd = " & Format(mMnyRd * mNmmTokNm, "0.00"))
                AddCalcDetails(" Mnz.Rd = " & Format(mMnzRd * mNmmTokNm, "0.00"))
                mEqYield = "6.41"
                AddCalcDetails("6.41 ")
                Eq_6_41()
                AddCalcDetails(" My IR = " & Format(mIR21, "0.00"))
                AddCalcDetails("  Mz IR = " & Format(mIR22, "0.00"))
            Case 3
                Eq_6_42()
                mEqYield = "6.42"
                AddCalcDetails("6.42")
                AddCalcDetails(" N IR = " & Format(mIR21, "0.00"))
                AddCalcDetails(" My IR = " & Format(mIR22, "0.00"))
                AddCalcDetails(" Mz IR = " & Format(mIR23, "0.00"))
            Case 4
                Eq_6_44()
                mEqYield = "6.44"
                AddCalcDetails("Eq 6.44")
                AddCalcDetails(" N IR = " & Format(mIR21, "0.00"))
                AddCalcDetails(" My IR = " & Format(mIR22, "0.00"))
                AddCalcDetails(" Mz IR = " & Format(mIR23, "0.00"))
        End Select
        '
        AddCalcDetails(" Sum IR  = " & Format(mIR21 + mIR22 + mIR23, "0.00"))
        AddCalcDetails(" ")
        '
    End Sub
    '
    Private Sub Eq_6_44()
        Dim root_Thing As Double
        '

        'clause 6.2.9 ultimate limit state design axial - bending interaction

        'Eq (6.44)
        root_Thing = mFyCode / mGammaM1
        ' (6.44) uses γM1 and the reduced strength mFyCode for the axial and z terms. The y term
        ' divides by the already-computed Mc,y,Rd, which used fy and γM0.
        mIR21 = Math.Abs(mNed) / (mS.EffArea * root_Thing)
        mIR22 = (mMyed + Math.Abs(mNed) * mEny) / mMcyRd
        mIR23 = (mMzed + Math.Abs(mNed) * mEnz) / (mS.Weffz * root_Thing)
        If (mIR21 > 99.99) Then mIR21 = 99.99
        If (mIR22 > 99.99) Then mIR22 = 99.99
        If (mIR23 > 99.99) Then mIR23 = 99.99
    End Sub
    '
    Private Sub Eq_6_42()
        Dim root_Thing As Double
        '
        'Clause 6.2.9.1 yield sigma
        root_Thing = mFyCode / mGammaM0
        ' (6.42) checks gross-section elastic terms against mFyCode/γM0; the moment terms keep
        ' their sign.
        mIR21 = Math.Abs(mNed) / (mS.Area * root_Thing)
        mIR22 = mMyed / mMcyRd
        mIR23 = mMzed / (mS.Welz * root_Thing)
        If (mIR21 > 99.99) Then mIR21 = 99.99
        If (mIR22 > 99.99) Then mIR22 = 99.99
        If (mIR23 > 99.99) Then mIR23 = 99.99
    End Sub
    '
    Private Sub Eq_6_41()
        Dim alpha As Double
        Dim beta As Double
        Dim n As Double
        Dim mny As Double
        Dim mnz As Double
        '
        'Clause 6.2.9.1(5 and 6)
        mIR21 = 0
        mIR22 = 0
        mIR23 = 0
        'Eq (6.41)
        n = Math.Abs(mNed) / mNplRd
        Select Case mS.Shape
            Case "I"
                alpha = 2.0
                beta = Math.Max(1.0, 5.0 * n)
            Case "["
                alpha = 2.0
                beta = Math.Max(1.0, 5.0 * n)
            Case "[]"
                alpha = Math.Min(6.0, 1.66 / (1.0# - 1.13 * n ^ 2.0#))
                beta = alpha
            Case "O"
                alpha = 2.0
                beta = 2.0
        End Select
        '
        AddCalcDetails("Eq 6.41   n = " & Format(n, "0.000") & ".     " & mchralpha & " = " & Format(alpha, "0.000") & "    " & mchrBeta & " = " & Format(beta, "0.000"))
        '
        If (mMnyRd <= 0) Then
            ' A reduced resistance that fncMny_Rd floored at 0 (n ≥ 1) reports 99 for that term.
            mIR21 = 99.0#
            AddCalcDetails("My term. Mny.Sd <= 0")
        Else
            ' In (6.41), mIR21 holds the My term and mIR22 the Mz term. In (6.42) and (6.44),
            ' mIR21 is the axial term.
            mny = Math.Abs(mMyed) / mMnyRd
            mIR21 = (mny) ^ alpha
            AddCalcDetails("My term = " & Format(mny, "0.000") & ".   (My term )^ " & mchralpha & " = " & Format(mIR21, "0.00000"))
        End If
        '
        If (mMnzRd <= 0) Then
            mIR22 = 99.0#
            AddCalcDetails("Mz term. Mnz.Sd <= 0")
        Else
            mnz = mMzed / mMnzRd
            mIR22 = (mnz ^ beta)
            AddCalcDetails("Mz term = " & Format(mnz, "0.000") & ".   (Mz term )^ " & mchrBeta & " = " & Format(mIR22, "0.00000"))
        End If
        '
        If (mIR21 > 99.99) Then mIR21 = 99.99
        If (mIR22 > 99.99) Then mIR22 = 99.99
        mIR23 = 0
    End Sub
    '
    Private Sub Eq_6_2()
        'A004-404
        mIR1 = Math.Abs(mNed) / mNplRd
        ' (6.2) is the linear sum N/Npl + My/Mc,y + Mz/Mc,z, with the moment ratios keeping their
        ' sign.
        mIR2 = mMyed / mMcyRd
        mIR3 = mMzed / mMczRd
        If (mIR1 > 99.99) Then mIR1 = 99.99
        If (mIR2 > 99.99) Then mIR2 = 99.99
        If (mIR3 > 99.99) Then mIR3 = 99.99
    End Sub

    Private Function fncMny_Rd() As Double
        Dim a As Double
        Dim n As Double
        Dim MpNyRd As Double

        'A004-407
        n = Math.Abs(mNed) / mNcRd
        AddCalcDetails("Npl.y.Rd = " & Format(mNplRd * mNTokN, "0.000"))
        AddCalcDetails("N.Ed/Npl.Rd = " & Format(n, "0.000"))
        Select Case mS.Shape
            Case "I", "["
                ' Example: A = 10000, b = 200 and tf = 15 give a = min(0.5, 4000/10000) = 0.4.
                ' With n = 0.3 the factor is 0.7/0.8 = 0.875, so Mny.Rd = 0.875·Mpl.y.Rd.
                a = Math.Min(0.5, (mS.Area - 2.0# * mS.Bflange * mS.Tflange) / mS.Area)
                'A004-4
                MpNyRd = mMplyRd * (1.0# - n) / (1.0# - 0.5 * a)
                MpNyRd = Math.Min(mMplyRd, MpNyRd)
                AddCalcDetails("6.2.9.1, (6.36)")
                AddCalcDetails("a = " & Format(a, "0.000") & "   (1-n)/(1-0.5*a) = " & Format((1.0# - n) / (1.0# - 0.5 * a), "0.000"))
            Case "[]"
                'A004-415
                a = Math.Min(0.5, (mS.Area - 2.0# * mS.Bflange * mS.Tflange) / mS.Area)
                MpNyRd = Math.Min(mMplyRd * (1.0# - n) / (1.0# - 0.5 * a), mMplyRd)
                AddCalcDetails("6.2.9.1, (6.39)")
                AddCalcDetails("a = " & Format(a, "0.000") & "   (1-n)/(1-0.5*a) = " & Format((1.0# - n) / (1.0# - 0.5 * a), "0.000"))
            Case "O"
                If (n = 0.0#) Then
                    MpNyRd = mMplyRd
                Else
                    MpNyRd = Math.Min(mMplyRd, 1.04 * mMplyRd * (1.0# - n ^ 1.7))
                End If
        End Select
        AddCalcDetails("Mpl.y.Rd = " & Format(mMplyRd * mNmmTokNm, "0.000") & "   Mny.Rd = " & Format(MpNyRd * mNmmTokNm, "0.000"))
        ' Floored at zero, because once n exceeds 1 the reduced moment would be negative.
        fncMny_Rd = Math.Max(0.0#, MpNyRd)
    End Function

    Private Function fncMnz_Rd() As Double
        Dim a As Double
        Dim n As Double
        Dim mpnzrd As Double

        'A004-407
        n = Math.Abs(mNed) / mNplRd
        Select Case mS.Shape
            Case "I", "["
                ' No reduction applies until n exceeds a. Example: a = 0.4 and n = 0.6 give 1 −
                ' (0.2/0.6)² = 0.889 of Mpl,z,Rd.
                a = Math.Min(0.5, (mS.Area - 2.0# * mS.Bflange * mS.Tflange) / mS.Area)
                'Eq (6.37)
                If (n <= a) Then
                    mpnzrd = mMplzRd
                Else
                    mpnzrd = mMplzRd * (1.0# - ((n - a) / (1.0# - a)) ^ 2.0#)
                End If
            Case "[]"
                a = Math.Min(0.5, (mS.Area - 2.0# * (mS.Depth - 2.0# * mS.Tflange) * mS.tweb) / mS.Area)
                mpnzrd = Math.Min(mMplzRd * (1.0# - n) / (1.0# - 0.5 * a), mMplzRd)
            Case "O"
                If (n = 0.0#) Then
                    mpnzrd = mMplzRd
                Else
                    'Eq (6.40)
                    mpnzrd = Math.Min(mMplzRd, 1.04 * mMplzRd * (1.0# - n ^ 1.7))
                End If
        End Select
        fncMnz_Rd = Math.Max(0.0#, mpnzrd)
    End Function
    '
    Private Sub C_6_2_6_Shear()
        '
        Dim hwtlim As Double
        Dim Xw As Double
        Dim Vba_Rd As Double
        Dim hw As Double
        Dim hwt As Double
        Dim Tbw As Double
        Dim Lambda_w As Double
        Dim kt As Double
        Dim sigmaE As Double
        Dim Ac As Double

        '
        AddCalcDetails("6.2.6 - Shear")
        ' η is reset from fy on every run.
        If (mFy <= 460) Then
            mNeta = 1.2
        Else
            mNeta = 1
        End If
        '
        Ac = ShearAreaAv()
        ' mFv is the mean shear stress V.Ed/Av, with Av from ShearAreaAv. It is also the value
        ' behind ElasticStress_fv.
        mFv = mVed / Ac
        mVplRd = Ac * (mFy / Math.Sqrt(3.0#)) / mGammaM0
        AddCalcDetails(" shear area Av = " & Format(Ac, "0.0"))
        AddCalcDetails(" Vpl.Rd  (kN) = " & Format(mVplRd * mNTokN, "0.0"))
        mVcRd = mVplRd
        'A004-415
        If (mS.Shape <> "O") Then
            hw = mS.Depth - 2.0# * mS.Tflange
            hwt = hw / mS.tweb
            AddCalcDetails(" check web buckling to BS EN 1993-1-5")
            AddCalcDetails(" Vb.Rd = Vbw.Rd (assume flanges are fully utilized)")
            ' The hw/tw limit is 72ε/η without stiffeners and 31ε√kτ/η with stiffeners at
            ' WebStiffenerCentres. Example: fy = 355 and η = 1.2 give 72·0.814/1.2 = 48.8, so a
            ' web with hw/tw = 370/9 = 41.1 needs no check.
            If (mS.WebStiffenerCentres > 0) Then
                AddCalcDetails(" web stiffs at " & Format(mS.WebStiffenerCentres, "0.0") & "  mm c/c")
                hwtlim = (31.0# * mEpsilon) * Math.Sqrt(KtShear(mS.WebStiffenerCentres, hw)) / mNeta
            Else
                hwtlim = (72.0# * mEpsilon) / mNeta
            End If
            mShearBucklingCheckRequired = False
            If (hwt > hwtlim) Then
                mShearBucklingCheckRequired = True
            End If
            If (mShearBucklingCheckRequired) Then
                AddWarning(" web hw/t = " & Format(hwt, "0.0") & "> hw/t lim =" & Format(hwtlim, "0.00"))
                AddCalcDetails(" web hw/t = " & Format(hwt, "0.0") & "> hw/t lim =" & Format(hwtlim, "0.00") & "  Check web buckling.")
                AddCalcDetails(" " & mchrNeta & "  = " & Format(mNeta, "0.000"))
                Tbw = mNeta * mFy * hw * mS.tweb / (Math.Sqrt(3.0#) * mGammaM1)
                kt = KtShear(mS.WebStiffenerCentres, hw)
                ' λ̄w = 0.76·√(fy/(kτ·σE)). The χw branches differ for stiffened and unstiffened
                ' webs, and χw is capped by η in Vba.Rd.
                sigmaE = (190000.0#) * (mS.tweb / hw) ^ 2.0#
                Lambda_w = 0.76 * Math.Sqrt(mFy / (kt * sigmaE))
                If (mS.WebStiffenerCentres > 0) Then
                    If (Lambda_w < 0.83) Then
                        Xw = mNeta
                    ElseIf (Lambda_w < 1.08) Then
                        Xw = 0.83 / Lambda_w
                    Else
                        Xw = 1.37 / (0.7 + Lambda_w)
                    End If
                Else
                    If (Lambda_w < 0.83) Then
                        Xw = mNeta
                    Else
                        Xw = 0.83 / Lambda_w
                    End If
                End If
                AddCalcDetails(" EN 1993-1-5, Annex A,   kt = " & Format(kt, "0.00") & "     " & mchrSigma & "E = " & Format(sigmaE, "0.00"))
                AddCalcDetails(" EN 1993-1-5 5.3(3) (5.3).   " & mchrLambda & "bar_w = " & Format(Lambda_w, "0.00") & "     Xw = " & Format(Xw, "0.00"))
                ' The buckled-web resistance replaces Vc.Rd, so it is the value used for the 6.2.6
                ' ratio and by C_6_2_6_ShearY.
                Vba_Rd = Math.Min(Xw, mNeta) * mFy * hw * mS.tweb / (Math.Sqrt(3.0#) * mGammaM1)
                AddCalcDetails(" Vba.Rd  (kN) = " & Format(Vba_Rd * mNTokN, "0.0") & vbNewLine)
                mVcRd = Vba_Rd
            Else
                AddCalcDetails(" web hw/t = " & Format(hwt, "0.0") & "< hw/t lim =" & Format(hwtlim, "0.00") & "  Check not required.")
            End If
        Else
            mVcRd = mVplRd
        End If
        '
        AddCalcDetails(" Vc.Rd  (kN) = " & Format(mVcRd * mNTokN, "0.0"))
        '
        mIR6_17 = mVed / mVcRd
        ' The ratio uses the signed V.Ed and is capped at 99.99 only after printing.
        AddCalcDetails(" Ved/Vc.Rd = " & Format(mIR6_17, "0.00"))
        If (mIR6_17 > 99.99) Then mIR6_17 = 99.99
        AddCalcDetails("")

    End Sub
    '
    Private Function ShearAreaAv() As Double
        Dim Av As Double
        Select Case mS.Shape
            Case "I", "["
                If mIsRolled Then
                    Av = mS.Area - 2.0# * mS.Bflange * mS.Tflange + (mS.tweb + 2.0# * mS.radius) * mS.Tflange
                Else
                    Av = (mS.Depth - 2.0# * mS.Tflange) * mS.tweb
                End If
            Case "[]"
                If mIsRolled Then 'eg RHS
                    Av = (mS.Area * mS.Depth) / (mS.Bflange + mS.Depth)
                Else 'CFRHS
                    Av = (mS.Depth - 2.0# * mS.Tflange) * 2.0# * mS.tweb
                End If
            Case "O"
                Av = 2.0# * mS.Area / mPi
            Case Else
                MsgBox("Fall through in calculating shear area")
        End Select
        ShearAreaAv = Av
    End Function
    '
    Private Function KtShear(ByRef A As Double, ByRef hw As Double) As Double
        Dim kt As Double
        ' kτ comes from the stiffener spacing A against the web depth hw; A ≤ 0 means unstiffened
        ' (5.34). Example: A = 1000 and hw = 500 give A/hw = 2 ≥ 1, so kτ = 5.34 + 4·0.25 = 6.34.
        If A > 0.0# Then
            If (A / hw) < 1.0# Then
                kt = 4.0# + 5.34 * (hw / A) ^ 2.0#
            Else
                kt = 5.34 + 4.0# * (hw / A) ^ 2.0#
            End If
        Else
            kt = 5.34
        End If
        KtShear = kt
    End Function
    '
    Private Sub C_5_5_Classification()

        Dim c As cElement
        Dim classMajorMax As Double
        Dim classMinorMax As Double

        AddCalcDetails("Section 5.5 Classification of cross-sections")
        AddCalcDetails("Class = 0 means section is in tension or is not loaded.")
        SetSectionElements()
        SetElementClassMajor()
        SetElementClassMinor()

        classMajorMax = 0.0#
        classMinorMax = 0.0#
        c = New cElement
        ' The worst (largest) element class on each axis becomes the section class for that axis.
        For Each c In mcElements
            classMajorMax = Math.Max(classMajorMax, c.ClassMajor)
            classMinorMax = Math.Max(classMinorMax, c.ClassMinor)
        Next
        mSectionClassMajor = classMajorMax
        mSectionClassMinor = classMinorMax
        AddCalcDetails(" Section class, major axis (y-y) =" & mSectionClassMajor)
        AddCalcDetails(" Section class, minor axis (z-z) =" & mSectionClassMinor)
        ' No load gives class 0. N or a positive My with Mz = 0 gives the major class, and a
        ' positive Mz alone gives the minor class. Any other mix, such as a negative Mz alone,
        ' takes the worse of the two.
        If (Math.Abs(mNed) = 0.0# And mMzed = 0 And mMyed = 0) Then
            mSectionClassification = 0
        ElseIf (Math.Abs(mNed) > 0.0# Or mMyed > 0.0#) And mMzed = 0.0# Then
            mSectionClassification = classMajorMax
        ElseIf (Math.Abs(mNed) = 0 And mMyed = 0.0# And mMzed > 0.0#) Then
            mSectionClassification = classMinorMax
        Else
            mSectionClassification = Math.Max(classMajorMax, classMinorMax)
        End If
        AddCalcDetails(" Section class. for applied loading =" & mSectionClassification)
        'Reduced section properties
        mS.EffArea = mS.Area
        ' Effective values start as gross elastic values and are reduced only for class 4.
        mS.Weffy = mS.Wely
        mS.Weffz = mS.Welz
        If (mSectionClassification = 4) Then 'want reduced section properties
            ReducedSectionProperties()
        End If
        AddCalcDetails("")
        '
    End Sub
    '
    Private Sub PassSectionData()
        '
        AddCalcDetails("Section = " & mS.ID)
        AddCalcDetails("Descriptor = " & mS.Descriptor)
        AddCalcDetails("Shape = " & mS.Shape)
        AddCalcDetails("Depth = " & mS.Depth)
        AddCalcDetails("Bf     = " & mS.Bflange)
        AddCalcDetails("Tf     = " & mS.Tflange)
        AddCalcDetails("tw     = " & mS.tweb)
        '
        AddCalcDetails("Area = " & mS.Area)
        AddCalcDetails("Ixx    = " & mS.Ixx)
        AddCalcDetails("Iyy    = " & mS.Iyy)
        AddCalcDetails("Sxx    = " & mS.Sxx)
        AddCalcDetails("Syy    = " & mS.Syy)
        AddCalcDetails("Jtor   = " & mS.Jtorsion)
        AddCalcDetails("Iwarp = " & mS.Iwarping)
        '
        AddCalcDetails("rx     = " & Format(mS.rxx, "0.00"))
        AddCalcDetails("ry     = " & Format(mS.ryy, "0.00"))
        AddCalcDetails("rt     = " & Format(mS.rt, "0.00"))
        AddCalcDetails("Zxx    = " & Format(mS.Zxx, "0.00"))
        AddCalcDetails("Zyy    = " & Format(mS.Zyy, "0.00"))
        '
        AddCalcDetails("Steel Fy  = " & Format(mFy, "0.00"))
        AddCalcDetails("Steel Fu  = " & Format(mFu, "0.00"))

    End Sub
    '
    Private Sub CheckInputData_nu(ByRef DataError As Boolean)
        '
        DataError = False
    End Sub
    '
    Private Sub AddCalcDetails(ByRef s As String)
        '
        mCalcDetails = mCalcDetails & s & vbNewLine
    End Sub
    '
    Private Sub ElasticStresses()
        '
        Dim fv As Double
        '
        mfax = mNed / mS.Area
        ' Elastic stresses in N/mm², with signs kept. The local fv is only printed;
        ' ElasticStress_fv returns mFv, which C_6_2_6_Shear sets later.
        mfbyy = mMyed / mS.Wely
        mfbzz = mMzed / mS.Welz
        fv = mVed / ShearAreaAv()
        AddCalcDetails("Section elastic stresses")
        AddCalcDetails("fax = " & Format(mfax, "0.00"))
        AddCalcDetails("fby = " & Format(mfbyy, "0.00"))
        AddCalcDetails("fbz = " & Format(mfbzz, "0.00"))
        AddCalcDetails("fv = " & Format(fv, "0.00") & vbNewLine)
    End Sub
    '
    Private Function WebAlpha(ByRef fw As Double) As Double
        '
        ' A004-415
        Dim alpha As Double
        ' α is clamped to 0.1–1. Example: fw = 0 gives 0.5 (pure bending), and fw = fy/γM0 gives
        ' 1.0 (full compression).
        alpha = 0.5 * (1.0# + mGammaM0 * fw / mFy)
        If (alpha < 0.1) Then alpha = 0.1
        If (alpha > 1.0#) Then alpha = 1.0#
        WebAlpha = alpha
        '
    End Function
    '
    Private Sub SectionCompactnessCHS()
        Dim d_t_ratio As Double
        ' Limits scale with ε². Example: fy = 355 gives ε² = 0.662, so class 1 runs up to d/t =
        ' 33.1, class 2 up to 46.3 and class 3 up to 59.6.
        d_t_ratio = mS.Depth / mS.tweb
        'Clause 5.5
        If (d_t_ratio <= 50.0# * mEpsilon ^ 2.0#) Then
            mSectionClassMajor = 1
        ElseIf (d_t_ratio <= 70.0# * mEpsilon ^ 2.0#) Then
            mSectionClassMajor = 2
        ElseIf (d_t_ratio <= 90.0# * mEpsilon ^ 2.0#) Then
            mSectionClassMajor = 3
        Else
            mSectionClassMajor = 4
        End If
        mSectionClassMinor = mSectionClassMajor
    End Sub

    ''' <summary>
    ''' Example: α = 1 gives 396ε/12 = 33ε and α = 0.5 gives 36ε/0.5 = 72ε, so the limit rises as
    ''' less of the web is compressed.
    ''' </summary>
    Private Function WebClass1(ByRef alpha As Double) As Double
        'return a limit to element compactness. Table 5.2
        ' A004-415
        If (alpha > 0.5) Then
            WebClass1 = 396.0# * mEpsilon / (13.0# * alpha - 1.0#)
        Else
            WebClass1 = 36.0# * mEpsilon / alpha
        End If
    End Function

    ''' <summary>
    ''' Example: α = 1 gives 456ε/12 = 38ε and α = 0.5 gives 41.5ε/0.5 = 83ε.
    ''' </summary>
    Private Function WebClass2(ByRef alpha As Double) As Double
        'return a limit to element compactness. Table 5.2
        ' A004-415
        If (alpha > 0.5) Then
            WebClass2 = 456.0# * mEpsilon / (13.0# * alpha - 1.0#)
        Else
            WebClass2 = 41.5 * mEpsilon / alpha
        End If
    End Function

    Private Function WebClass3(ByVal fmax As Double, ByVal fmin As Double) As Double
        'return a limit to element compactness. Table 5.2
        ' A004-415
        Dim psi As Double
        Dim web3 As Double
        psi = WebPsi(fmax, fmin)
        ' Example: ψ = 1 gives 42ε, and ψ = −1 gives 62ε·2·1 = 124ε.
        If (psi > -1.0#) Then
            web3 = (42.0# * mEpsilon / (0.67 + 0.33 * psi))
        ElseIf (psi <= -1.0#) Then
            web3 = (62.0# * mEpsilon * (1.0# - psi) * Math.Sqrt(-psi))
        Else
            web3 = (99.0#)
        End If
        WebClass3 = web3
    End Function
    Private Function WebPsi(ByVal fmax As Double, ByVal fmin As Double) As Double
        Dim psi As Double
        ' No stress gives ψ = −1. A non-positive fmax gives −10, which WebClass3 handles with its
        ' ψ ≤ −1 formula.
        If fmax = 0.0# And fmin = 0.0# Then
            psi = -1.0#
            AddCalcDetails("no web stress. psi set as" & Format(psi, "0.00"))
        ElseIf fmax <= 0.0# Then
            psi = -10.0#
            AddCalcDetails("web in tension. psi set as" & Format(psi, "0.00"))
        ElseIf fmax < 0.0# And fmin < 0.0# Then
            psi = -10.0#
            AddCalcDetails("web in tension. set psi as" & Format(psi, "0.00"))
        Else
            ' fmax is positive here, so ψ takes the sign of fmin; ψ = 1 means uniform compression.
            psi = fmin / fmax
            AddCalcDetails("web fmin=" & Format(fmin, "0.00"))
            AddCalcDetails("web fmax=" & Format(fmax, "0.00"))
            AddCalcDetails("web psi=" & Format(psi, "0.00"))
        End If
        WebPsi = psi
    End Function

    ''' <summary>
    ''' Outstand flange limits are 9ε, 10ε and 14ε for classes 1–3. Internal compression parts use
    ''' 33ε, 38ε and 42ε below.
    ''' </summary>
    Private Function FlangeOutClass1() As Double
        'A004-415
        Return 9.0# * mEpsilon
    End Function

    Private Function FlangeOutClass2() As Double
        'A004-415
        Return 10.0# * mEpsilon
    End Function

    Private Function FlangeOutClass3() As Double
        'A004-415
        Return 14.0# * mEpsilon
    End Function

    Private Function FlangeInternalClass1() As Double
        'A004-415
        Return 33.0# * mEpsilon
    End Function

    Private Function FlangeInternalClass2() As Double
        'A004-415
        Return 38.0# * mEpsilon
    End Function

    Private Function FlangeInternalClass3() As Double
        'A004-415
        Return 42.0# * mEpsilon
    End Function

    ''' <summary>
    ''' psi is ByRef, so the clamps to −3 and −1 write back into the caller's variable. Example: ψ ≥
    ''' 1 gives 0.43, and ψ = 0 with maximum compression at the tip gives 0.57.
    ''' </summary>
    Private Function KthetaOutstand(ByRef MaxCompressionAtTip As Boolean, ByRef psi As Double) As Double
        Dim Ktheta As Double
        If (psi < -3.0#) Then psi = -3.0#
        If (psi >= 1.0#) Then
            Ktheta = 0.43
        Else
            If (MaxCompressionAtTip) Then
                Ktheta = 0.57 - 0.21 * psi + 0.07 * psi ^ 2.0#
            Else
                If (psi < -1.0#) Then psi = -1.0#
                Select Case psi
                    Case Is <= -1.0#
                        Ktheta = 1.7 - 5.0# * psi + 17.1 * psi ^ 2.0#
                    Case Is > -1.0#
                        Ktheta = (0.578) / (psi + 0.34)
                    Case Else
                        Ktheta = -99.0#
                End Select
            End If
        End If
        KthetaOutstand = Ktheta
    End Function

    ''' <summary>
    ''' psi is ByRef and is clamped to the range −3 to 1 in place. Example: ψ = 0.5 gives 8.2/1.55 =
    ''' 5.29, ψ = 1 gives 4.0 and ψ = −1 gives 23.9.
    ''' </summary>
    Private Function KthetaInternal(ByRef psi As Double) As Double
        Dim theta As Double
        If (psi < -3.0#) Then psi = -3.0#
        If (psi > 1.0#) Then psi = 1.0#
        Select Case psi
            Case Is >= 1.0#
                theta = 4.0#
            Case Is > 0.0#
                theta = 8.2 / (1.05 + psi)
            Case 0.0#
                theta = 7.81
            Case Is > -1.0#
                theta = 7.81 - 6.29 * psi + 9.78 * psi ^ 2.0#
            Case -1.0#
                theta = 23.9
            Case Is >= -3.0#
                theta = 5.98 * (1.0# - psi) ^ 2.0#
            Case Else
                theta = -99#
        End Select
        KthetaInternal = theta
    End Function

    ''' <summary>
    ''' Internal elements use ρ = (λ̄p − 0.055(3 + ψ))/λ̄p² above λ̄p = 0.673; outstands use (λ̄p −
    ''' 0.188)/λ̄p² above 0.748. Both are capped at 1. Example: an internal element with λ̄p = 1.0
    ''' and ψ = 1 gives 1 − 0.22 = 0.78.
    ''' </summary>
    Private Function RhoClass4(ByRef IsInternalElement As Boolean, _
                            ByRef lambdaP As Double, ByRef psi As Double) As Double
        ' A004-417
        If (IsInternalElement) Then
            If (3.0# + psi < 0.0#) Then psi = -3.0#
            If (lambdaP <= 0.673) Then
                RhoClass4 = 1.0#
            Else
                RhoClass4 = Math.Min((lambdaP - 0.055 * (3.0# + psi)) / lambdaP ^ 2.0#, 1.0#)
            End If
        Else
            If (lambdaP <= 0.748) Then
                RhoClass4 = 1.0#
            Else
                RhoClass4 = Math.Min((lambdaP - 0.188) / lambdaP ^ 2.0#, 1.0#)
            End If
        End If
    End Function

    ''' <summary>
    ''' For negative ψ only the compressed width b̄/(1 − ψ) is reduced, split 0.4/0.6, and bt is the
    ''' tension width. For positive ψ, be = ρb̄ is split into 2be/(5 − ψ) and the rest. Example: ψ =
    ''' 1, ρ = 0.78 and b̄ = 400 give be = 312 and be1 = be2 = 156. Unmatched cases set bt to −99.
    ''' </summary>
    Private Sub BeffInternalClass4(ByRef rho As Double, ByRef psi As Double, _
                            ByRef bbar As Double, ByRef be1 As Double, _
                            ByRef be2 As Double, ByRef bt As Double)
        '
        Dim be As Double
        Dim beta As Double

        Select Case psi
            Case Is < 0 And psi >= -1.0#
                beta = bbar / (1.0# - psi)
                be = rho * beta
                bt = bbar - beta
                be1 = 0.4 * be
                be2 = 0.6 * be
            Case Is > 0 And psi <= 1.0#
                be = rho * bbar
                bt = 0
                be1 = 2.0# * be / (5.0# - psi)
                be2 = be - be1
            Case Else
                bt = -99

        End Select
        '
    End Sub
    '
    Private Sub BeffOutstandClass4(ByRef rho As Double, ByRef psi As Double, _
                            ByRef bbar As Double, ByRef beff As Double, _
                            ByRef bt As Double)
        ' For non-negative ψ, beff = ρ·b̄. For negative ψ, beff = ρ·b̄/(1 − ψ), and bt is the part
        ' in tension.
        Dim beta As Double
        Dim be As Double
        be = bbar
        Select Case psi
            Case Is >= 0 And psi <= 1.0#
                beff = rho * be
                bt = 0
            Case Is < 0 And psi >= -1.0#
                beta = be / (1.0# - psi)
                beff = rho * be / (1.0# - psi)
                bt = bbar - beta
            Case Else
                bt = -99
        End Select
        '
    End Sub

    ''' <summary>
    ''' Each reduction runs only for a positive axial stress or positive moment. A negative My or Mz
    ''' leaves Weff at the elastic value set by classification.
    ''' </summary>
    Private Sub ReducedSectionProperties()
        '

        'Get reduced Z and A values for class 4 for axial and biaxial loading
        'axial loading
        If (mfax > 0.0#) Then 'may not know the signs
            AddCalcDetails("Calculating Reduced area Aeff")
            ReducedArea()
        End If
        'major axis bending
        If (mMyed > 0.0#) Then
            AddCalcDetails("Calculating Weff.y for bending (only)")
            ReducedZmajor()
        End If
        'minor axis bending
        If (mMzed > 0.0#) Then
            AddCalcDetails("Calculating Weff.z for bending (only)")
            ReducedZminor()
        End If
        'bending (major and minor) and axial loading
        AddCalcDetails("Reduced area (axial loading), Aeff =" & Format(mS.EffArea, "0.0") & "    [" & Format(mS.Area, "0.0") & "]")
        AddCalcDetails("Reduced major axis bending,  Weff.y =" & Format(mS.Weffy, "0.0") & "    [" & Format(mS.Wely, "0.0") & "]")
        AddCalcDetails("Reduced minor axis bending,  Weff.z =" & Format(mS.Weffz, "0.0") & "    [" & Format(mS.Welz, "0.0") & "]")

    End Sub

    Private Sub SetSectionElements()
        Dim udl As cElement
        Dim udr As cElement
        Dim Web1 As cElement
        Dim Web2 As cElement
        Dim s1max As Double
        Dim s1min As Double
        Dim s2max As Double
        Dim s2min As Double
        Dim s3max As Double
        Dim s3min As Double
        Dim s4max As Double
        Dim s4min As Double
        Dim s5max As Double
        Dim s5min As Double
        Dim s6max As Double
        Dim s6min As Double
        Dim sw1max As Double
        Dim sw1min As Double
        Dim sw2max As Double
        Dim sw2min As Double
        Dim s2m As Double
        Dim s1m As Double
        Dim s4m As Double
        Dim s5m As Double
        Dim weby As Double
        Dim webz As Double
        'Elements 1=top flange  2=bottom flange  3=web  4=second web (RHS)
        If mS.Shape = "O" Then
            Exit Sub
            'nothing to do because the CHS classification has already been calculated
        Else
            ' weby is the extreme-fibre major-axis stress, and s1m and s2m are the minor-axis
            ' stresses on each side. s4m and s5m scale them to the element ends by the ratio of
            ' element length to full dimension.
            weby = (mMyed / mS.Wely)
            webz = (mMyed / mS.Wely)
            s2m = mMzed / mS.WelzLeft
            s1m = mMzed / mS.WelzRight
            '
            If (mS.Shape = "[]") Then
                s4m = (weby * (mS.Depth - 3.0# * mS.Tflange)) / mS.Depth
                s5m = (s1m * (mS.Bflange - 3.0# * mS.tweb)) / mS.Bflange
            Else
                s4m = (weby * (mS.Depth - 2.0# * mS.Tflange)) / mS.Depth
                s5m = (s1m * (mS.Bflange - 2.0# * mS.tweb)) / mS.Bflange
            End If
            'Setting individual element stresses.
            s1max = (mfax + weby - s2m)
            ' Each element's stresses add or subtract bending terms to mfax, with positive mfax
            ' meaning compression.
            s1min = (mfax + weby + s1m)
            s2max = (mfax - webz - s2m)
            s2min = (mfax - webz + s1m)
            s3max = (mfax + s4m)
            s3min = (mfax - s4m)
            ' A004-4
            s6max = (mfax + s4m - s2m)
            s6min = (mfax - s4m - s2m)
            s4max = (mfax + weby - s5m)
            s4min = (mfax + weby + s5m)
            s5max = (mfax - webz - s5m)
            s5min = (mfax - webz + s5m)
            sw1max = (mfax + s4m - s2m)
            sw2max = (mfax + s4m + s1m)
            sw1min = (mfax - s4m - s2m)
            sw2min = (mfax - s4m + s1m)
            ' Elements are added with keys "1" to "4" in order, so ReducedArea and ReducedZmajor
            ' and ReducedZminor can also fetch them by position.
            mcElements = New Collection

            'assume flange 1 in compression
            udl = New cElement
            udl.Length = mS.Bflange1
            If (mS.Shape = "[]") Then
                If (mIsRolled) Then
                    udl.Breadth = mS.Bflange - 3.0# * mS.tweb
                Else
                    udl.Breadth = mS.Bflange - 2.0# * mS.tweb
                End If
            Else
                If (mS.Shape = "I") Then
                    udl.Breadth = (mS.Bflange1 - mS.tweb - 2.0# * mS.radius) / 2.0#
                Else
                    udl.Breadth = mS.Bflange1 - mS.tweb - mS.radius
                End If
            End If
            udl.thickness = mS.Tflange1
            'assume flange 1 in compression
            If (mS.Shape = "I") Then
                udl.Stress1 = (s1max + s1min) / 2.0#
                udl.Stress2 = s1min
            ElseIf (mS.Shape = "[") Then
                udl.Stress1 = s1max
                udl.Stress2 = s1min
            ElseIf (mS.Shape = "[]") Then
                udl.Stress1 = s4max
                udl.Stress2 = s4min
            End If
            If (mS.Shape = "[]") Then
                udl.Internal = True
            Else
                udl.Outstand = True
            End If
            'Add an element to the collection
            mcElements.Add(udl, "1")

            udr = New cElement
            udr.Length = mS.Bflange2

            'assume flange 2 in compression
            If (mS.Shape = "[]") Then
                If (mIsRolled) Then
                    udr.Breadth = mS.Bflange - 3.0# * mS.tweb
                Else
                    udr.Breadth = mS.Bflange - 2.0# * mS.tweb
                End If
            ElseIf (mS.Shape = "I") Then
                udr.Breadth = (mS.Bflange2 - mS.tweb - 2.0# * mS.radius) / 2.0#
            Else
                udr.Breadth = mS.Bflange1 - mS.tweb - mS.radius

            End If

            udr.thickness = mS.Tflange2
            If (mS.Shape = "I") Then
                udr.Stress1 = (s2max + s2min) / 2.0#
                udr.Stress2 = s2min
            ElseIf (mS.Shape = "[") Then
                udr.Stress1 = s2max
                udr.Stress2 = s2min
            ElseIf (mS.Shape = "[]") Then
                udr.Stress1 = s5max
                udr.Stress2 = s5min
            End If
            If (mS.Shape = "[]") Then
                udr.Internal = True
            Else
                udr.Outstand = True
            End If
            'Add an element to the collection
            mcElements.Add(udr, "2")
            'new element
            Web1 = New cElement
            ' note web depth between flanges
            Web1.Length = mS.Depth - mS.Tflange1 - mS.Tflange2
            ' Webs run between flanges less both root radii, except for a rolled box, which uses D
            ' − 3Tf.
            If mS.Shape = "[]" And mIsRolled Then
                Web1.Breadth = mS.Depth - 3.0# * mS.Tflange
            Else
                Web1.Breadth = mS.Depth - 2.0# * mS.Tflange - 2.0# * mS.radius
            End If
            Web1.thickness = mS.tweb
            If (mS.Shape = "I") Then
                Web1.Stress1 = s3max
                Web1.Stress2 = s3min
            ElseIf (mS.Shape = "[") Then
                Web1.Stress1 = s6max
                Web1.Stress2 = s6min
            ElseIf (mS.Shape = "[]") Then
                Web1.Stress1 = sw1max
                Web1.Stress2 = sw1min
            End If
            Web1.Internal = True

            'Add an element to the collection
            mcElements.Add(Web1, "3")
            'for RHS only
            If mS.Shape = "[]" Then
                Web2 = New cElement
                Web2.Length = mS.Depth - mS.Tflange1 - mS.Tflange2

                If mS.Shape = "[]" And mIsRolled Then
                    Web2.Breadth = mS.Depth - 3.0# * mS.Tflange
                Else
                    Web2.Breadth = mS.Depth - 2.0# * mS.Tflange
                End If
                Web2.thickness = mS.tweb
                Web2.Stress1 = sw2max
                Web2.Stress2 = sw2min
                Web2.Internal = True

                'Add an element to the collection
                mcElements.Add(Web2, "4")
            End If
        End If
    End Sub

    Private Sub SetElementClassMajor()
        'classify the cross-section elements (class 1 2 3 4) under bending in major axis
        Dim udl As cElement
        '
        AddCalcDetails("Classification for major axis bending.")
        udl = New cElement
        udl = mcElements.Item("1")
        'Check top flange
        SetElementFlangeMajor(udl)
        AddCalcDetails(" top flange, class = " & udl.ClassMajor)
        '
        udl = mcElements.Item("2")
        'A004-42
        SetElementFlangeMajor(udl)
        AddCalcDetails(" bottom flange, class = " & udl.ClassMajor)
        '
        udl = mcElements.Item("3")
        'Now check web
        SetElementWebMajor(udl)
        AddCalcDetails(" web, class = " & udl.ClassMajor)
        '
        If (mS.Shape = "[]") Then
            udl = mcElements.Item("4")
            'Now check web
            SetElementWebMajor(udl)
            AddCalcDetails(" RHS web2, class = " & udl.ClassMajor)
        End If
    End Sub

    Private Sub SetElementClassMinor()
        'classify the cross-section elements (class 1 2 3 4) under bending in minor axis
        Dim udm As cElement
        udm = New cElement
        AddCalcDetails("Classification for minor axis bending.")

        'A004-415
        If mS.Shape = "I" Or mS.Shape = "[" Then
            mcElements.Item("1").ClassMinor = mcElements.Item("1").ClassMajor
            mcElements.Item("2").ClassMinor = mcElements.Item("2").ClassMajor
            AddCalcDetails(" flange1, class = " & mcElements.Item("1").ClassMajor)
            AddCalcDetails(" flange2, class = " & mcElements.Item("2").ClassMajor)
        ElseIf mS.Shape = "[]" Then
            ' In minor bending a box's plates swap roles: elements 3 and 4 are classified as
            ' compressed flanges, and elements 1 and 2 as webs.
            udm = mcElements.Item("3")
            SetElementFlangeMinor(udm)
            AddCalcDetails(" RHS top flange, class = " & udm.ClassMinor)
            udm = mcElements.Item("4")
            SetElementFlangeMinor(udm)
            AddCalcDetails(" RHS bottom flange, class = " & udm.ClassMinor)
        End If
        Select Case mS.Shape
            Case "I", "["
                Dim udmm = mcElements.Item("3")
                udmm.ClassMinor = 1
                AddCalcDetails(" I,[ web, class = " & udmm.ClassMinor)
                udmm = Nothing
            Case "[]"
                udm = mcElements.Item("1")
                'Now check web
                SetElementWebMinor(udm)
                AddCalcDetails(" RHS web1, class = " & udm.ClassMinor)
                udm = mcElements.Item("2")
                'Now check web
                SetElementWebMinor(udm)
                AddCalcDetails(" RHS web2, class = " & udm.ClassMinor)
        End Select
    End Sub

    Private Sub SetElementFlangeMajor(ByRef obj As cElement)
        Dim elem As cElement
        elem = obj
        'classify flange
        Select Case mS.Shape
            Case "I", "["
                ' Example: c/t = 8 with ε = 0.814 gives 9ε = 7.33 and 10ε = 8.14, so the flange is
                ' class 2.
                Dim c_t As Object = (elem.Breadth / elem.thickness)
                If c_t <= FlangeOutClass1() Then
                    elem.ClassMajor = 1
                ElseIf c_t <= FlangeOutClass2() Then
                    elem.ClassMajor = 2
                ElseIf c_t <= FlangeOutClass3() Then
                    elem.ClassMajor = 3
                Else
                    elem.ClassMajor = 4
                End If
            Case "[]"
                Dim c_t As Object = (elem.Breadth / elem.thickness)
                If c_t <= FlangeInternalClass1() Then
                    elem.ClassMajor = 1
                ElseIf c_t <= FlangeInternalClass2() Then
                    elem.ClassMajor = 2
                ElseIf c_t <= FlangeInternalClass3() Then
                    elem.ClassMajor = 3
                Else
                    elem.ClassMajor = 4
                End If
            Case Else
                MsgBox("Fall through in SetElementFlangeMajor")
        End Select
        elem = Nothing
    End Sub


    Private Sub SetElementWebMajor(ByRef elem As cElement)
        Dim b As Double
        Dim c_t As Single
        Dim fm As Double
        Dim alpha As Double
        'A004-4
        b = elem.Breadth
        'A004-415
        Select Case mS.Shape
            Case "I"
                ' fw is the mean web stress from axial force, plus minor-axis bending for channels
                ' and boxes. WebAlpha turns it into α for the class 1 and 2 limits, while the
                ' class 3 limit uses the element's own stress ratio.
                fm = mNed / (b * mS.tweb)
            Case "["
                fm = mNed / (b * mS.tweb) + mMzed / mS.WelzLeft
            Case "[]"
                fm = (mNed / (2.0# * b * mS.tweb)) + mMzed / (b * mS.tweb * (mS.Bflange - mS.tweb))
            Case Else
                MsgBox("cEurocode3, sub SetElementWebMajor.-fall through fw")
        End Select
        alpha = WebAlpha(fm)
        AddCalcDetails("Web, major axis.")
        AddCalcDetails(" For class 1, 2 webs, alpha = 0.5 * (1 + GammaM0 * fw / mFy)")
        AddCalcDetails(" fw= mean web stress = " & Format(fm, "0.00") & "   alpha= " & Format(alpha, "0.00"))
        With elem
            ' c/t is held as Single and each limit is cast to Single, so the comparisons are made
            ' in single precision.
            c_t = (.Breadth / .thickness)
            'Clause 5.5.2 (Class 1)
            If (c_t <= CSng(WebClass1(alpha))) Then
                .ClassMajor = 1

            ElseIf (c_t <= CSng(WebClass2(alpha))) Then
                .ClassMajor = 2

            ElseIf c_t <= CSng(WebClass3(.StressMax, .StressMin)) Then
                .ClassMajor = 3
            Else
                .ClassMajor = 4
            End If
        End With
    End Sub

    Private Sub SetElementFlangeMinor(ByRef obj As cElement)
        Dim elem As cElement
        elem = obj
        'classify flange
        Select Case mS.Shape
            Case "I", "["
                Dim cptt As Object = elem.Breadth / elem.thickness
                If cptt <= FlangeOutClass1() Then
                    elem.ClassMinor = 1
                ElseIf cptt <= FlangeOutClass2() Then
                    elem.ClassMinor = 2
                ElseIf cptt <= FlangeOutClass3() Then
                    elem.ClassMinor = 3
                Else
                    elem.ClassMinor = 4
                End If
            Case "[]"
                Dim cptt As Object = elem.Breadth / elem.thickness
                If cptt <= FlangeInternalClass1() Then
                    elem.ClassMinor = 1
                ElseIf cptt <= FlangeInternalClass2() Then
                    elem.ClassMinor = 2
                ElseIf cptt <= FlangeInternalClass3() Then
                    elem.ClassMinor = 3
                Else
                    elem.ClassMinor = 4
                End If
        End Select
        elem = Nothing
    End Sub

    Private Sub SetElementWebMinor(ByRef obj As cElement)
        '
        Dim alpha As Double
        ' Minor-axis webs take α = 0.5, which gives the pure-bending limits 72ε and 83ε.
        alpha = 0.5

        AddCalcDetails("Web, minor axis. Axial load has been assigned to")
        AddCalcDetails("major axis web. Alpha(minor axis) is 0.5, pure bending.")
        '
        Dim cpp As Single = obj.Breadth / obj.thickness
        If cpp <= CSng(WebClass1(alpha)) Then
            obj.ClassMinor = 1
        ElseIf cpp <= CSng(WebClass2(alpha)) Then
            obj.ClassMinor = 2
        ElseIf cpp <= CSng(WebClass3(obj.StressMax, obj.StressMin)) Then
            obj.ClassMinor = 3
        Else
            obj.ClassMinor = 4
        End If
    End Sub

    Private Function Class4OutEffectiveBreadth(ByRef e As cElement) As Double
        Dim Ktheta As Double
        Dim lambdaP As Double
        Dim rho As Double
        Dim beff As Double
        Dim bt As Double
        Dim fractioncompressionatTip As Double
        '
        AddCalcDetails("Class 4 Outstand element in pure compression, fmax=fmin=1")
        ' Below the class 3 limit the full breadth stays effective. Otherwise kσ = 0.43 for
        ' uniform compression (ψ = 1) and beff = ρ·b.
        If (e.Breadth / e.thickness < FlangeOutClass3()) Then
            Class4OutEffectiveBreadth = e.Breadth
        Else
            'A004-425, table 4.2
            fractioncompressionatTip = 1.0#
            Ktheta = KthetaOutstand(True, fractioncompressionatTip)
            lambdaP = fncLambdaP(e, Ktheta)
            rho = RhoClass4(False, lambdaP, fractioncompressionatTip)
            BeffOutstandClass4(rho, fractioncompressionatTip, CDbl(e.Breadth), beff, bt)
            Class4OutEffectiveBreadth = beff
        End If
    End Function

    ''' <summary>
    ''' The full breadth stays effective below WebClass3(1, 1), which is 42ε. Example: ε = 0.814 and
    ''' b/t = 40 &gt; 34.2 give kσ = 4, λ̄p = 40/(28.4·0.814·2) = 0.865 and ρ = (0.865 − 0.22)/0.748
    ''' = 0.862, so 86% of the breadth is effective.
    ''' </summary>
    Private Function Class4IntEffectiveBreadth(ByRef e As cElement) As Double
        Dim beff_1 As Double
        Dim beff_2 As Double
        Dim bt As Double
        Dim Ktheta As Double
        Dim lambdaP As Double
        Dim rho As Double
        Dim psi As Double
        '
        AddCalcDetails("Class 4 Internal element in pure compression, fmax=fmin=1")
        '
        If (e.Breadth / e.thickness < WebClass3(1.0, 1.0)) Then
            Class4IntEffectiveBreadth = e.Breadth
        Else
            'A004-423
            psi = 1.0#
            Ktheta = KthetaInternal(psi)

            lambdaP = fncLambdaP(e, Ktheta)
            rho = RhoClass4(True, lambdaP, psi)
            BeffInternalClass4(rho, psi, CDbl(e.Breadth), beff_1, beff_2, bt)
            Class4IntEffectiveBreadth = beff_1 + beff_2
        End If
    End Function

    Private Function fncLambdaP(ByRef e As cElement, ByRef ktheta As Double) As Double
        ' λ̄p = (b/t)/(28.4ε√kσ), which needs thickness and kσ above zero.
        fncLambdaP = (e.Breadth / e.thickness) / (28.4 * mEpsilon * Math.Sqrt(ktheta))
    End Function

    Private Sub ReducedArea()
        '
        Dim Area As Double
        Dim ae1 As Double
        Dim web_a As Double
        Dim ae2 As Double
        Dim Aee As Double
        Dim widthEft As Double
        Dim e As cElement
        '
        Select Case mS.Shape
            Case "I", "["
                'top flange
                e = mcElements.Item(1)
                widthEft = e.Breadth
                widthEft = Math.Min(widthEft, Class4OutEffectiveBreadth(e))
                ae1 = widthEft * (e.thickness)
                If (mS.Shape = "I") Then
                    ae1 = 2.0# * ae1
                    'A004-4
                    Area = 2 * e.Breadth * e.thickness
                End If
                ae2 = ae1
                Area = 2.0# * ae1
                AddCalcDetails(" effective area of flanges = " & Format(ae1 + ae2, "0.0") & "     [" & Format(Area, "0.0") & "]")
                'web 1
                e = mcElements.Item(3)
                widthEft = Math.Min(e.Breadth, Class4IntEffectiveBreadth(e))
                web_a = widthEft * (e.thickness)
                AddCalcDetails(" effective area of web = " & Format(web_a, "0.0") & "     [" & Format(e.Breadth * e.thickness, "0.0") & "]")
                '
                Aee = ae1 + ae2 + web_a
            Case "[]"
                Dim i As Short
                'A004-424
                Dim bti As Double
                Dim ibti As Double
                'A004-4
                Area = mS.Area

                ' For a box, each plate's ineffective breadth times its thickness is subtracted
                ' from the gross area.
                For i = 1 To 4
                    e = mcElements.Item(i)
                    widthEft = Math.Min(e.Breadth, Class4IntEffectiveBreadth(e))
                    ibti = e.Breadth - widthEft
                    bti = ibti * e.thickness
                    Area = Area - bti
                    AddCalcDetails(" element (i) = " & i & "  compression breadth =" & Format(e.Breadth, "0.0"))
                    AddCalcDetails(" effective breadth  =" & Format(widthEft, "0.0") & " ineffective breadth =" & Format(ibti, "0.0"))
                Next
                Aee = Area
        End Select
        mS.EffArea = Aee
        'Define eccentricities e_N,y and e_N,z
        mEny = 0.0#
        mEnz = 0.0#
    End Sub

    Private Sub ReducedZmajor()
        Dim elmax As cElement
        Dim bFlange As Double
        Dim be1 As Double
        Dim be2 As Double
        Dim s1 As Double
        Dim s2 As Double
        Dim Ktheta As Double
        Dim lambdaP As Double
        Dim rho As Double
        Dim btp As Double
        '
        elmax = mcElements.Item(1)
        ' The compression flange is reduced first. The web stresses are then recomputed on a trial
        ' section with that flange, so the web reduction sees the shifted neutral axis.
        bFlange = elmax.Breadth
        '
        If mS.Shape = "[]" Then
            If (mIsRolled) Then
                bFlange = Math.Min(bFlange, Class4IntEffectiveBreadth(elmax) + 3.0# * mS.tweb)
            Else
                bFlange = Math.Min(bFlange, Class4IntEffectiveBreadth(elmax) + 2.0# * mS.tweb)
            End If
        Else
            bFlange = Math.Min(bFlange, Class4OutEffectiveBreadth(elmax) + mS.tweb)
        End If
        If (mS.Shape = "I") Then bFlange = 2 * bFlange
        'A004-424
        Dim toS As New cSectionProperties
        Dim dbl As Double
        If mS.Shape = "[]" Then
            dbl = 2.0# * mS.tweb
        Else
            dbl = mS.tweb
        End If
        ' The trial section has shape "I" with the reduced top flange and the full bottom flange.
        ' For a box the web thickness is doubled to stand for both webs.
        toS.SetDimensionsByShape("I", mS.Depth, bFlange, mS.Tflange, mS.Bflange, mS.Tflange, dbl)
        ' s1 and s2 scale the extreme-fibre stresses M/Z by the ratio of distances from xbar to
        ' each flange's inner face and to the outer fibre, giving the stresses at the web ends. s2
        ' carries the opposite sign.
        s1 = mMyed / toS.Zxxt * (toS.Depth - toS.xbar - toS.Tflange1) / (toS.Depth - toS.xbar)
        s2 = -mMyed / toS.Zxxb * (toS.xbar - toS.Tflange2) / toS.xbar
        AddCalcDetails(" comp. flange Beff = " & Format(bFlange, "0.0"))

        'element stresses based on reduced flange
        elmax = mcElements.Item(3)
        elmax.Stress1 = s1
        elmax.Stress2 = s2

        Dim psi As Double
        ' psi is ByRef in KthetaInternal, so it may be clamped there before RhoClass4 and
        ' BeffInternalClass4 use it.
        psi = elmax.StressMin / elmax.StressMax
        Ktheta = KthetaInternal(psi)
        lambdaP = fncLambdaP(elmax, Ktheta)
        rho = RhoClass4(True, lambdaP, psi)
        'A004-422
        BeffInternalClass4(rho, psi, CDbl(elmax.Breadth), be1, be2, btp)
        AddCalcDetails(" Weff.y - web, for reduced flange")
        AddCalcDetails(" ktheta = " & Format(Ktheta, "0.00") & "   rho = " & Format(rho, "0.00"))
        AddCalcDetails(" be1 = " & Format(be1, "0.0") & "   be2 = " & Format(be2, "0.0") & "   bt = " & Format(btp, "0.0"))
        AddCalcDetails(" stresses, f1 = " & Format(s1, "0.0") & "  f2 = " & Format(s2, "0.0"))

        Dim rp As New cSectionProperties
        rp.ReducedSection(mS.Shape, mS.Depth, bFlange, mS.Tflange, mS.Bflange, mS.Tflange, _
                          mS.tweb, be1, be2, btp)
        AddCalcDetails(" Ieff.y = " & Format(rp.Imajor, "0.0"))
        ' Only the top-fibre modulus of the reduced section is kept as Weff,y.
        mS.Weffy = rp.Zxxt
    End Sub

    Private Sub ReducedZminor()
        '
        Dim elmin As cElement
        Dim bFlange As Double
        Dim be1 As Double
        Dim be2 As Double
        Dim s1 As Double
        Dim s2 As Double
        Dim Ktheta As Double
        Dim lambdaP As Double
        Dim rho As Double
        Dim btp As Double
        Dim psi As Double
        Select Case mS.Shape
            Case "I", "["
                elmin = mcElements.Item(1)
                psi = 0
                Ktheta = 1.7
                lambdaP = fncLambdaP(elmin, Ktheta)
                rho = RhoClass4(False, lambdaP, psi)
                BeffOutstandClass4(rho, psi, CDbl(elmin.Breadth), be1, btp)
                Dim bt As Double
                bt = Math.Min(elmin.Breadth, be1)
                If (mS.Shape = "I") Then bt = 2 * bt
                Dim rp As cSectionProperties
                rp = New cSectionProperties
                rp.SetDimensionsByShape(mS.Shape, mS.Depth, bt, mS.Tflange, bt, mS.Tflange, mS.tweb)
                mS.Weffz = rp.Zyy
                mEnz = 0.0#
            Case "[]"
                ' A box in minor bending is the major case with the axes swapped: element 4 is
                ' reduced as the compression flange, and element 1 becomes the web of the rotated
                ' trial section.
                elmin = mcElements.Item(4)
                If mIsRolled Then
                    bFlange = Math.Min(elmin.Breadth, Class4IntEffectiveBreadth(elmin)) + 3.0# * mS.tweb
                Else
                    bFlange = Math.Min(elmin.Breadth, Class4IntEffectiveBreadth(elmin)) + 2.0# * mS.tweb
                End If

                Dim toS As New cSectionProperties

                toS.SetDimensionsByShape("I", mS.Bflange, bFlange, mS.tweb, mS.Depth, mS.tweb, 2.0# * mS.Tflange)
                s1 = mMzed / toS.Zxxt * (toS.Depth - toS.xbar - toS.Tflange1) / (toS.Depth - toS.xbar)
                s2 = -mMzed / toS.Zxxb * (toS.xbar - toS.Tflange2) / toS.xbar
                elmin = mcElements.Item(1)
                'element stresses based on reduced flange
                elmin.Stress1 = s1
                elmin.Stress2 = s2

                psi = elmin.StressMin / elmin.StressMax
                Ktheta = KthetaInternal(psi)
                lambdaP = fncLambdaP(elmin, Ktheta)
                rho = RhoClass4(True, lambdaP, psi)
                BeffInternalClass4(rho, psi, CDbl(elmin.Breadth), be1, be2, btp)
                AddCalcDetails(" RHS z-z - web, for reduced flange")
                AddCalcDetails(" ktheta = " & Format(Ktheta, "0.00") & "   rho = " & Format(rho, "0.00") & "   Bbar = " & Format(elmin.Breadth, "0.00"))
                AddCalcDetails(" be1 = " & Format(be1, "0.0") & "   be2 = " & Format(be2, "0.0") & "   bt = " & Format(btp, "0.0"))
                AddCalcDetails(" stresses, f1 = " & Format(s1, "0.0") & "  f2 = " & Format(s2, "0.0"))

                Dim rp As cSectionProperties

                rp = New cSectionProperties
                rp.ReducedSection(mS.Shape, mS.Bflange, bFlange, mS.tweb, mS.Depth, mS.tweb, _
                                  mS.Tflange, be1, be2, btp)
                mS.Weffz = rp.Zxxt
        End Select
    End Sub
    '
    Private Sub AddWarning(ByRef wng As String)
        ' Each warning is wrapped in a cMessage and appended to WarningsCollection.
        Dim mcWarning As New cMessage
        mcWarning.Message = wng
        mcWarnings.Add(mcWarning)
    End Sub
    '
    Private Sub AddError(ByRef e As String)
        Dim mcError As New cMessage
        mcError.Message = e
        mcErrors.Add(mcError)
    End Sub
End Class
