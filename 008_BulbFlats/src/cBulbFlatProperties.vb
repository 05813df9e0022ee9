''' <summary>
''' Holds the dimensions and yield strengths of a bulb flat stiffener and its attached plate, and
''' computes combined elastic and plastic bending properties about the x axis. Callers set the
''' inputs through the properties, run CalculateAll, and then read the results from the read-only
''' properties. The bulb is split into simple shapes: a web rectangle over the full depth, a 2R-wide
''' block, a round part of area πR²/2, and a triangle. Every lever arm is measured from the base,
''' which is the bulb end, and the plate sits on top of the flat between mDepth and mDepth + plate
''' thickness.
''' </summary>
Public Class cBulbFlatProperties
    Private m_ID As String
    'section
    Private mDepth, mThickness, mBulbHeight, mBulbWidth, mBulbRadius, mAreaBF As Double
    Private mOffset_x, mOffset_y, mIxxBF, mIyyBF As Double
    Private mWelxxBF, mWelyyBF, mRxx, mRyy As Double
    Private mBFcentres As Double
    Private mPlateThickness As Double
    ''' <summary>
    ''' Default effective-width rule. CalculateBeff compares it in upper case, so "dnv" and "DNV"
    ''' pick the same branch.
    ''' </summary>
    Private mB_t_Method As String = "1993"
    Private mBe_t_used, mBe_t_calc, mPlate2Beff As Double
    Private mPlate_Fy, mBF_Fy, mBF_cc As Double
    ''' <summary>
    ''' Elastic modulus used only in the AISC and DNV slenderness terms, where it is divided by or
    ''' into the plate yield stress. The plate and bulb yield stresses must be in the same units.
    ''' </summary>
    Private mE_Young As Double = 210000
    Private mUnits As String = "mm"
    Private mSpan As Double
    'combined properties
    Private mAreaComb As Double
    Private mIxxComb As Double
    Private mIyyComb As Double
    Private mWplxxComb As Double
    Private mPlasticMomentX As Double
    Private mElasticModX_plate As Double
    Private mElasticModX_Bulb As Double
    Private mElasticModX_flat As Double
    Private mNAoffset_base As Double
    'DNV section stuff
    Private mDNV_tf As Double
    Private mDNV_Af As Double
    Private mDNV_ef As Double
    Private mDNV_b As Double
    Private mDNV_Aw As Double
    Private mDNV_hw As Double
    'other stuff
    Private mCalcDetails As String = ""

    ''' <summary>
    ''' MemberwiseClone makes a shallow copy. Every field is a Double or an immutable String, so
    ''' changing the copy's inputs does not affect the source.
    ''' </summary>
    Public Function CopySection() As cBulbFlatProperties
        CopySection = MemberwiseClone()
    End Function

    ''' <summary>
    ''' The order is required. CalculateBeff sets mPlate2Beff, which both later steps read, so
    ''' running them first would use an out-of-date plate width.
    ''' </summary>
    Public Sub CalculateAll()
        CalculateBeff()
        ElasticIxxComb()
        PlasticModulusX()

    End Sub

    Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal Value As String)
            m_ID = Value
        End Set
    End Property
    Property Depth() As Double
        Get
            Return mDepth
        End Get
        Set(ByVal Value As Double)
            mDepth = Value
        End Set
    End Property

    Property Thickness() As Double
        Get
            Return mThickness
        End Get
        Set(ByVal Value As Double)
            mThickness = Value
        End Set
    End Property

    Property BulbHeight() As Double
        Get
            Return mBulbHeight
        End Get
        Set(ByVal Value As Double)
            mBulbHeight = Value
        End Set
    End Property
    Property BulbWidth() As Double
        Get
            Return mBulbWidth
        End Get
        Set(ByVal Value As Double)
            mBulbWidth = Value
        End Set
    End Property
    Property BulbRadius() As Double
        Get
            Return mBulbRadius
        End Get
        Set(ByVal Value As Double)
            mBulbRadius = Value
        End Set
    End Property
    Property AreaBF() As Double
        Get
            Return mAreaBF
        End Get
        Set(ByVal Value As Double)
            mAreaBF = Value
        End Set
    End Property

    Property OffsetX() As Double
        Get
            Return mOffset_x
        End Get
        Set(ByVal Value As Double)
            mOffset_x = Value
        End Set
    End Property

    Property OffsetY() As Double
        Get
            Return mOffset_y
        End Get
        Set(ByVal Value As Double)
            mOffset_y = Value
        End Set
    End Property
    Property IxxBF() As Double
        Get
            Return mIxxBF
        End Get
        Set(ByVal Value As Double)
            mIxxBF = Value
        End Set
    End Property
    Property IyyBF() As Double
        Get
            Return mIyyBF
        End Get
        Set(ByVal Value As Double)
            mIyyBF = Value
        End Set
    End Property
    Property WelxxBF() As Double
        Get
            Return mWelxxBF
        End Get
        Set(ByVal Value As Double)
            mWelxxBF = Value
        End Set
    End Property
    Property WelyyBF() As Double
        Get
            Return mWelyyBF
        End Get
        Set(ByVal Value As Double)
            mWelyyBF = Value
        End Set
    End Property
    Property RadiusGyration_xx() As Double
        Get
            Return mRxx
        End Get
        Set(ByVal Value As Double)
            mRxx = Value
        End Set
    End Property
    Property RadiusGyration_yy() As Double
        Get
            Return mRyy
        End Get
        Set(ByVal Value As Double)
            mRyy = Value
        End Set
    End Property

    Property PlateThickness() As Double
        Get
            Return mPlateThickness
        End Get
        Set(ByVal value As Double)
            mPlateThickness = value
        End Set
    End Property
    Property PlateBeMethod() As String
        Get
            Return mB_t_Method
        End Get
        Set(ByVal value As String)
            mB_t_Method = value
        End Set
    End Property
    ''' <summary>
    ''' Writes straight into mBe_t_calc. With PlateBeMethod "CUSTOM", or any unrecognised method,
    ''' CalculateBeff leaves this value untouched and only applies the spacing cap to it.
    ''' </summary>
    WriteOnly Property PlateBe_t_custom() As Double
        Set(ByVal value As Double)
            mBe_t_calc = value
        End Set

    End Property
    ''' <summary>
    ''' Half-width ratio be/t for one side of the stiffener, before the spacing cap is applied.
    ''' </summary>
    ReadOnly Property Be_t_calculated() As Double
        Get
            Return mBe_t_calc
        End Get
    End Property
    ''' <summary>
    ''' The calculated ratio after it is limited to half the stiffener spacing divided by the plate
    ''' thickness.
    ''' </summary>
    ReadOnly Property Be_t_used() As Double
        Get
            Return mBe_t_used
        End Get
    End Property

    Property Fy_Plate() As Double
        Get
            Return mPlate_Fy
        End Get
        Set(ByVal Value As Double)
            mPlate_Fy = Value
        End Set
    End Property

    Property Fy_BulbFlat() As Double
        Get
            Return mBF_Fy
        End Get
        Set(ByVal Value As Double)
            mBF_Fy = Value
        End Set
    End Property

    Property BulbFlatCentres() As Double
        Get
            Return mBF_cc
        End Get
        Set(ByVal Value As Double)
            mBF_cc = Value
        End Set
    End Property

    ''' <summary>
    ''' The width is rounded to whole units and the thickness uses default formatting. For example,
    ''' ID "BF1", width 450.4 and thickness 12 give "BF1 plus effective plate: 450 x 12".
    ''' </summary>
    ReadOnly Property UserSectionID() As String
        Get
            Return m_ID & " plus effective plate: " & mPlate2Beff.ToString("0") & " x " & mPlateThickness
        End Get
    End Property

    ReadOnly Property Units() As String
        Get
            Return mUnits
        End Get
    End Property
    Property PlateWidthEffective() As Double
        Get
            Return mPlate2Beff
        End Get
        Set(ByVal Value As Double)
            mPlate2Beff = Value
        End Set
    End Property

    ''' <summary>
    ''' Any value set here is overwritten by ElasticIxxComb on the next CalculateAll.
    ''' </summary>
    Property AreaComb() As Double
        Get
            Return mAreaComb
        End Get
        Set(ByVal Value As Double)
            mAreaComb = Value
        End Set
    End Property

    ReadOnly Property IxxComb() As Double
        Get
            Return mIxxComb
        End Get
    End Property
    ReadOnly Property PlasticModX() As Double
        Get
            Return mWplxxComb
        End Get
    End Property
    ReadOnly Property PlasticMomentX() As Double
        Get
            Return mPlasticMomentX
        End Get
    End Property

    ''' <summary>
    ''' Section modulus to the outer face of the plate. The other two moduli use the plate underside
    ''' and the base.
    ''' </summary>
    ReadOnly Property ElasticModulus_Top() As Double
        Get
            Return mElasticModX_plate
        End Get
    End Property
    ReadOnly Property ElasticModulus_usPlate() As Double
        Get
            Return mElasticModX_flat
        End Get
    End Property
    ReadOnly Property ElasticModulus_Bottom() As Double
        Get
            Return mElasticModX_Bulb
        End Get
    End Property
    ReadOnly Property ElasticNAoffsetFromBase() As Double
        Get
            Return mNAoffset_base
        End Get
    End Property
#Region "DNV properties"
    ''' <summary>
    ''' Text built up by AddCalcDetails. It is empty until something is appended.
    ''' </summary>
    ReadOnly Property CalculationDetails() As String
        Get

            Return mCalcDetails
        End Get
    End Property
    ReadOnly Property DNV_tf() As Double
        Get
            Return mDNV_tf
        End Get
    End Property
    ReadOnly Property DNV_Af() As Double
        Get
            Return mDNV_Af
        End Get
    End Property
    ReadOnly Property DNV_ef() As Double
        Get
            Return mDNV_ef
        End Get
    End Property
    ReadOnly Property DNV_b() As Double
        Get
            Return mDNV_b
        End Get
    End Property
    ReadOnly Property DNV_Aw() As Double
        Get
            Return mDNV_Aw
        End Get
    End Property
    ReadOnly Property DNV_hw() As Double
        Get
            Return mDNV_hw
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Each branch produces be/t for one side of the stiffener. The two width functions return a
    ''' full width, hence the factor 0.5 and the division by plate thickness.
    ''' </summary>
    Private Sub CalculateBeff()
        Select Case mB_t_Method.ToUpper
            Case "AISC"
                ' For example, E = 210000 and Fy = 355 give 0.38 × √591.5 ≈ 9.24.
                mBe_t_calc = 0.38 * Math.Sqrt(mE_Young / mPlate_Fy)
            Case "1993"
                mBe_t_calc = 0.5 * Be2_1993_1_5_elastic() / mPlateThickness
            Case "DNV"
                mBe_t_calc = 0.5 * Be2_DNV_C201() / mPlateThickness
            Case "CUSTOM"
        End Select
        ' The effective half-width can never exceed half the spacing. With 600 spacing and a 10
        ' plate the cap is 30, so fully effective plate gives 2·beff = 10 × 2 × 30 = 600.
        mBe_t_used = Math.Min(0.5 * mBF_cc / mPlateThickness, mBe_t_calc)
        mPlate2Beff = mPlateThickness * 2 * mBe_t_used
        ' Keeps a negative ratio, such as a negative custom value, from producing a negative plate
        ' area downstream.
        If mPlate2Beff <= 0.0 Then mPlate2Beff = 0.0

    End Sub
    Private Function Be2_DNV_C201() As Double
        Dim Cxs, lamda_p As Double
        ' Plate slenderness from spacing over thickness. For spacing 600, t = 10, Fy = 355 and E =
        ' 210000: 0.525 × 60 × √(355/210000) ≈ 1.295.
        lamda_p = 0.525 * mBF_cc / mPlateThickness * Math.Sqrt(mPlate_Fy / mE_Young)

        ' Below 0.673 the plate is fully effective, so Cxs = 1 and the whole spacing counts.
        If lamda_p <= 0.673 Then
            Cxs = 1.0
        Else
            ' Continuing the example, (1.295 − 0.22) / 1.295² ≈ 0.641, so the function returns
            ' about 0.641 × 600 ≈ 385.
            Cxs = (lamda_p - 0.22) / lamda_p ^ 2
        End If


        Return Cxs * mBF_cc

    End Function
    Private Function Be2_1993_1_5_elastic() As Double
        'effective width BF
        'use to find the effective width for the plate.  The entire non-effective area is subtracted
        'from the bulb/flat determinan because the bulb/flat is no longer contact with this part of the plate.
        'In reality this is conservative

        Dim k_sigma_plate As Double = 4 '4.0=simplified approach in code, 4+2(1+psi)^3+2(1+psi) = rigorous approach
        Dim psi_user As Double = 1
        ' Slenderness is (s/t) / (28.4 ε √k) with ε = √(235/Fy). For s = 600, t = 10 and Fy = 355:
        ' ε ≈ 0.814 and 28.4 × 0.814 × 2 ≈ 46.2, so λ ≈ 60 / 46.2 ≈ 1.30.
        Dim lambda_p As Double = mBF_cc / mPlateThickness / (28.4 * Math.Sqrt(235 / mPlate_Fy) * Math.Sqrt(k_sigma_plate))
        Dim rho As Double
        Select Case lambda_p
            Case Is <= 0.673
                rho = 1.0
            Case Is > 0.673
                ' With psi fixed at 1, the subtracted term is 0.22, the same constant as the DNV
                ' branch. The example gives (1.30 − 0.22) / 1.69 ≈ 0.64, so about 384 of the 600
                ' spacing is effective.
                rho = (lambda_p - 0.055 * (3 + psi_user)) / lambda_p ^ 2

        End Select
        Return rho * mBF_cc
    End Function
    Private Function Be2_1993_1_5_plastic() As Double
        'euro code plate buckling

        Dim kp As Double
        Dim kt As Double
        Dim k_sigma_plate As Double = 4 '4.0=simplified approach in code, 4+2(1+psi)^3+2(1+psi) = rigorous approach
        Dim psi_user As Double = 1

        Dim lambda_p As Double = mBF_cc / mThickness / (28.4 * Math.Sqrt(235 / mPlate_Fy) * Math.Sqrt(k_sigma_plate))
        Dim rho_p As Double

        Select Case lambda_p
            Case Is <= 0.673
                rho_p = 1.0
            Case Is > 0.673
                rho_p = (lambda_p - 0.055 * (3 + psi_user)) / lambda_p ^ 2

        End Select
        Dim fy_flat As Double = 4000
        Dim fy_p As Double = 0.85 * fy_flat
        Dim fy_t As Double = 0.5 * fy_flat

        Dim lambda_p_p As Double = mBF_cc / fy_p
        Dim lambda_p_t As Double = mBF_cc / fy_t

        '---webs
        Select Case lambda_p_p
            Case Is <= 0.02
                kp = 1.0
            Case Is <= 0.7
                kp = 1.0 / (1.0 + 6.4 * lambda_p_p ^ 2)
            Case Else
                kp = 1.0 / (5.9 * lambda_p_p)
        End Select
        'tension flange
        If lambda_p_t <= 0.02 Then
            kt = 1.0
        ElseIf lambda_p_p <= 0.7 Then
            kt = 1.0 / (1 + 6 * (lambda_p_t - 1 / (2500 * lambda_p_t)) + 1.6 * lambda_p_p ^ 2)
        Else
            kt = 1.0 / (8.6 * lambda_p_p)
        End If
        Return Math.Min(kt, kp) * rho_p * mBF_cc


    End Function
    ''' <summary>
    ''' Finds the plastic neutral axis, which splits the area in half, and then sums each part's
    ''' area times its distance to that axis to get the plastic modulus.
    ''' </summary>
    Private Sub PlasticModulusX()
        Dim hw, bwflange, tw, b, R, theta, r_offset As Double
        Dim hw_dep, bflange_dep, bweb_dep, circle_dep As Double
        Dim Aw, Af, bf1, Aquarter_circle As Double
        Dim NA_dep As Double

        hw = mBulbHeight
        bwflange = mBulbWidth
        tw = mThickness
        r_offset = mBulbRadius
        R = r_offset
        ' 12° in radians. The tangent adds R·tan12° to the straight part of the bulb height to
        ' give the triangle's height.
        theta = 0.20943951023931953 ' 12 degrees
        Dim hflange As Double = (hw - R + R * Math.Tan(theta))
        'effective plate width transformed to the bulb flat yield strength
        b = mPlate2Beff * mPlate_Fy / mBF_Fy
        'distances for Ixx and depth of plastic neutral axis
        hw_dep = mDepth / 2
        bflange_dep = 2 * R + 1.0 / 3 * (bwflange - 2 * R)
        bweb_dep = R
        circle_dep = R
        'areas with bounding distances
        Aw = mDepth * tw
        ' This is a triangle with height hflange and base (bwflange - 2R) along the depth. Its
        ' centroid sits one third of that base beyond 2R, matching bflange_dep.
        Af = 1 / 2 * hflange * (bwflange - 2 * R)
        bf1 = (hw - R) * 2 * R
        Aquarter_circle = Math.PI / 2 * R ^ 2
        Dim Apc As Double = b * mPlateThickness
        Dim Atotal As Double = Aw + Af + bf1 + Aquarter_circle + Apc

        Dim mom_plate_comp, mom_web, mom_flange, mom_bweb, mom_circle, mom_plate_tens As Double
        Dim dist_base As Double
        ' If the plate alone holds at least half the transformed area, the axis lies in the plate.
        ' For example, a 600 × 10 plate (6000) against a 9000 total puts it 4500 / 600 = 7.5 below
        ' the plate's outer face.
        If Apc >= 1 / 2 * Atotal Then
            'plastic neutral axis in the plate
            NA_dep = 1 / 2 * Atotal / b
            mom_plate_comp = b * NA_dep * NA_dep / 2
            dist_base = mDepth + mPlateThickness - NA_dep
            mom_web = Aw * (dist_base - hw_dep)
            mom_flange = Af * (dist_base - bflange_dep)
            mom_bweb = bf1 * (dist_base - bweb_dep)
            mom_circle = Aquarter_circle * (dist_base - circle_dep)
            ' This is the part of the plate below the axis, between the axis and the top of the
            ' flat.
            mom_plate_tens = b * (mPlateThickness - NA_dep) * (mPlateThickness - NA_dep) / 2
        Else
            'plastic neutral axis in the flat
            NA_dep = (1 / 2 * Atotal - Apc) / tw
            ' The plate area acts at its centroid, t/2 above the top of the flat plus NA_dep. The
            ' web strip above the axis acts at half its own depth.
            mom_plate_comp = Apc * (NA_dep + mPlateThickness / 2) + tw * NA_dep * NA_dep / 2
            dist_base = mDepth - NA_dep
            ' The web below the axis, measured from the base up to the axis.
            mom_web = tw * dist_base ^ 2 / 2
            mom_flange = Af * (dist_base - bflange_dep)
            mom_bweb = bf1 * (dist_base - bweb_dep)
            mom_circle = Aquarter_circle * (dist_base - circle_dep)
            mom_plate_tens = 0
        End If

        mWplxxComb = mom_plate_comp + mom_web + mom_flange + mom_bweb + mom_circle + mom_plate_tens
        mPlasticMomentX = mBF_Fy * mWplxxComb

    End Sub
    ''' <summary>
    ''' Elastic transformed-area calculation that uses the plate width without yield scaling. It
    ''' sets the combined area, the neutral-axis height, Ixx, three section moduli and the DNV
    ''' idealisation.
    ''' </summary>
    Private Sub ElasticIxxComb()

        Dim hw, bwflange, tw, b, R, theta, r_offset As Double
        Dim hw_dep, bflange_dep, bweb_dep As Double
        Dim Aw, Af, bf1, Aquarter_circle As Double

        hw = mBulbHeight
        bwflange = mBulbWidth
        tw = mThickness
        b = mPlate2Beff
        r_offset = mBulbRadius
        R = r_offset
        theta = 0.20943951023931953 ' 12 degrees
        Dim hflange As Double = (hw - R + R * Math.Tan(theta))
        'distances for Ixx and depth of plastic neutral axis
        hw_dep = mDepth / 2
        bflange_dep = 2 * R + 1.0 / 3 * (bwflange - 2 * R)
        bweb_dep = R
        'areas with bounding distances
        Dim Dist_plate As Double = mDepth + mPlateThickness / 2
        Aw = mDepth * tw
        Af = 1 / 2 * hflange * (bwflange - 2 * R)
        bf1 = (hw - R) * 2 * R
        Aquarter_circle = Math.PI / 2 * R ^ 2
        Dim Apc As Double

        ' A zero or negative effective width gives no plate area and no plate inertia, leaving the
        ' bare bulb flat.
        If b > 0 Then
            Apc = b * mPlateThickness
        Else
            Apc = 0
        End If
        mAreaComb = Aw + Af + bf1 + Aquarter_circle + Apc
        'Neutral axis
        Dim base_First_moment_A As Double = (Aw * hw_dep + Af * bflange_dep + bf1 * bweb_dep + Aquarter_circle * bweb_dep + Apc * Dist_plate)
        ' The neutral-axis height above the base is the first moment of area about the base
        ' divided by the total area.
        mNAoffset_base = base_First_moment_A / mAreaComb
        'local distances from combined NA
        Dim daw As Double = hw_dep - mNAoffset_base
        Dim daf As Double = bflange_dep - mNAoffset_base
        Dim dbf As Double = bweb_dep - mNAoffset_base
        Dim dc As Double = bweb_dep - mNAoffset_base
        Dim dap As Double = Dist_plate - mNAoffset_base
        'elastic moments of inertia
        Dim Ixxaw As Double = tw * mDepth ^ 3 / 12
        ' The triangle's own-centroid inertia is base × height³ / 36, with its (bwflange − 2R)
        ' dimension lying along the depth.
        Dim Ixxaf As Double = hflange * (bwflange - 2 * r_offset) ^ 3 / 36
        Dim Ixxbf As Double = (hw - r_offset) * (2 * r_offset) ^ 3 / 12
        ' πR⁴/8 is the inertia of a half-disc about its diameter. It is shifted using the same
        ' lever arm R as the 2R block.
        Dim Ixxc As Double = Math.PI * r_offset ^ 4 / 8
        Dim Ixxp As Double
        If b > 0 Then
            Ixxp = b * mPlateThickness ^ 3 / 12
        Else
            Ixxp = 0
        End If
        'parallel axis theorem
        mIxxComb = Ixxaw + Aw * daw ^ 2
        mIxxComb += Ixxaf + Af * daf ^ 2
        mIxxComb += Ixxbf + bf1 * dbf ^ 2
        mIxxComb += Ixxc + Aquarter_circle * dc ^ 2
        mIxxComb += Ixxp + Apc * dap ^ 2
        'elastic modulus
        mElasticModX_plate = mIxxComb / (mDepth + mPlateThickness - mNAoffset_base)
        mElasticModX_flat = mIxxComb / (mDepth - mNAoffset_base)
        mElasticModX_Bulb = mIxxComb / mNAoffset_base
        'DNV
        mDNV_tf = (Af + bf1 + Aquarter_circle) / hw
        mDNV_b = hw + mThickness
        mDNV_Af = Af + bf1 + Aquarter_circle + mThickness * mDNV_tf
        ' This reduces to hw / 2, the offset from the web centreline to the centre of a flange of
        ' width hw + thickness.
        mDNV_ef = (mDNV_b / 2) - (mThickness / 2)
        mDNV_Aw = mThickness * (mDepth - mDNV_tf)
        mDNV_hw = mDepth - mDNV_tf

    End Sub

    ''' <summary>
    ''' Each call appends one line ending in CRLF to the text returned by CalculationDetails.
    ''' </summary>
    Private Sub AddCalcDetails(ByVal txt As String)
        mCalcDetails &= txt & vbCrLf
    End Sub

End Class
