Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

''' <summary>
''' One member code check for frmMain: the AISC 1989 ASD base code ("CodeRun(1)") for I, channel,
''' box and tube, with the API RP2A-WSD 22nd edition amendments for tubulars ("CodeRun(2)", 3.2 and
''' 3.3, including hydrostatic pressure). InputData stores the inputs and recalculates at once,
''' writing frmMain's result labels, errors and warnings.
''' Units: "UK" loads kN, kN-m, lengths m, Fy N/mm2; "US" kip, kip-ft, ft, ksi. The section is in
''' mm or inch (its Units). The clauses are evaluated in kip, inch and ksi.
''' </summary>
Public Class cApiAiscWsdRun

    ''' <summary>
    ''' Elastic modulus in ksi. Every clause below works in kip, inch and ksi, so this value needs
    ''' no unit conversion.
    ''' </summary>
    Private Const E As Double = 29000.0         'ksi
    ''' <summary>
    ''' Multiplying N/mm2 by this gives ksi, and dividing converts back. For example, 355 N/mm2 ×
    ''' (1/6.894757) ≈ 51.49 ksi.
    ''' </summary>
    Private Const MPa_ksi As Double = 1 / 6.894757

    Private mRegisteredUser As String = ""
    Private mUseAPIforCHS As Boolean
    Private mHydroDataLoaded, mApplyAPIhydrostatic As Boolean
    ''' <summary>
    ''' Defaults to True, so the hydrostatic end-force term (0.5 fh) is added to the combined checks
    ''' unless the caller turns it off.
    ''' </summary>
    Private mAddHydroEndForce As Boolean = True
    Private mWaveL, mWaveH, mSWD, mMemberDepth, mRingSpacing As Double
    Private mRingType As String = ""
    Private mRingtw, mRingWebD, mRingTf, mRingBf As Double

    Private mS As cSectionProperties
    Private mIsUserFy As Boolean
    Private mGrade As String
    ''' <summary>
    ''' These hold the raw inputs in the load units named by mUnits. RecalculateAll converts them to
    ''' kip, inch and ksi into locals, so these values are never changed.
    ''' </summary>
    Private mFyIn, mCb, mCmx, mCmy, mASF, mLb, mLcolx, mLcoly, mPax, mMx, mMy, mVy As Double
    Private mUnits As String = "UK"
    Private mCalcDetails As String = ""
    Private mErrors As New List(Of String)
    Private mWarnings As New List(Of String)
    ''' <summary>
    ''' Lines of the calculation trace, added through Detail. DisplayResults joins them with vbCrLf
    ''' into mCalcDetails, but only when no error was found.
    ''' </summary>
    Private mLines As New List(Of String)

    ' results (ksi, in)
    Private Fy, fa, Fa_, fbx, fby, Fbx_, Fby_, Fex, Fey, fv, Fv_, Cc, KLrx, KLry, Lc, rT As Double
    ''' <summary>
    ''' The H1/H2 ratios plus the axial, shear and hydrostatic ratios. mMaxRatio is the largest of
    ''' the ratios that govern.
    ''' </summary>
    Private mH1_1, mH1_2, mH1_3, mAxialRatio, mShearRatio, mHydroRatio, mMaxRatio As Double
    Private mHaveHydro As Boolean
    ''' <summary>
    ''' Hydrostatic and tubular results in ksi, except Hz, which is in ft. They are only meaningful
    ''' when mHaveHydro is True or the shape is "O".
    ''' </summary>
    Private fh, Fhe, Fhc, Fha, Fxe, Fxc, Hz As Double
    Private mClassText As String = ""

#Region "Properties"
    Public Property RegisteredUser() As String
        Get
            Return mRegisteredUser
        End Get
        Set(ByVal value As String)
            mRegisteredUser = value
        End Set
    End Property
    Public WriteOnly Property UseAPIforCHS() As Boolean
        Set(ByVal value As Boolean)
            mUseAPIforCHS = value
        End Set
    End Property
    Public WriteOnly Property HydroDataLoaded() As Boolean
        Set(ByVal value As Boolean)
            mHydroDataLoaded = value
        End Set
    End Property
    Public WriteOnly Property ApplyAPIhydrostatic() As Boolean
        Set(ByVal value As Boolean)
            mApplyAPIhydrostatic = value
        End Set
    End Property
    Public WriteOnly Property AddHydrostaticEndForce() As Boolean
        Set(ByVal value As Boolean)
            mAddHydroEndForce = value
        End Set
    End Property
    Public WriteOnly Property WaveLength() As Double
        Set(ByVal value As Double)
            mWaveL = value
        End Set
    End Property
    Public WriteOnly Property WaveHeight() As Double
        Set(ByVal value As Double)
            mWaveH = value
        End Set
    End Property
    Public WriteOnly Property StillWaterDepth() As Double
        Set(ByVal value As Double)
            mSWD = value
        End Set
    End Property
    Public WriteOnly Property MemberDepth() As Double
        Set(ByVal value As Double)
            mMemberDepth = value
        End Set
    End Property
    Public WriteOnly Property RingSpacing() As Double
        Set(ByVal value As Double)
            mRingSpacing = value
        End Set
    End Property
    Public WriteOnly Property RingType() As String
        Set(ByVal value As String)
            mRingType = value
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
    ''' <summary>"codedata" shows the calculation details of the last check.</summary>
    Public WriteOnly Property DataDisplayContents() As String
        Set(ByVal value As String)
            ' The comparison is case-insensitive. Any other value does nothing.
            If UCase(value) = "CODEDATA" Then
                Dim frm As New frmCodeData
                frm.Show()
                frm.BringToFront()
                ' Shows whatever the last InputData left in mCalcDetails. After an error, that is
                ' the error list rather than the trace.
                frm.txtData.Text = mCalcDetails
                frm.Text = "Code check detail calculations"
            End If
        End Set
    End Property
    Public ReadOnly Property CalculationDetails() As String
        Get
            Return mCalcDetails
        End Get
    End Property
    ''' <summary>The largest ratio of the check (0 when the input has an error).</summary>
    Public ReadOnly Property MaxRatio() As Double
        Get
            Return mMaxRatio
        End Get
    End Property
    Public ReadOnly Property HaveInputError() As Boolean
        Get
            ' This also turns True when the buckling error (fa at or above F'e) is added late in
            ' RecalculateAll, after the ratios were already computed.
            Return mErrors.Count > 0
        End Get
    End Property
#End Region

    ''' <summary>Stores the inputs (units as the class header) and runs the check.</summary>
    Public Sub InputData(ByVal s As cSectionProperties, ByVal IsUserFy As Boolean, ByVal Fyield As Double, ByVal Grade As String, _
                         ByVal Cb As Double, ByVal Cmx As Double, ByVal Cmy As Double, ByVal AllowSF As Double, _
                         ByVal Lb As Double, ByVal Lcolx As Double, ByVal Lcoly As Double, _
                         ByVal Pax As Double, ByVal Mx As Double, ByVal My As Double, ByVal Vy As Double, ByVal LoadUnits As String)
        ' Each input is only stored here. Nothing is validated until RecalculateAll runs.
        mS = s : mIsUserFy = IsUserFy : mGrade = Grade : mCb = Cb : mCmx = Cmx : mCmy = Cmy : mASF = AllowSF
        ' Upper-cased so that "us" and "Us" also select US units. See IsUK.
        mUnits = UCase(LoadUnits)
        mFyIn = Fyield : mLb = Lb : mLcolx = Lcolx : mLcoly = Lcoly : mPax = Pax : mMx = Mx : mMy = My : mVy = Vy
        ' The order matters. RecalculateAll fills the fields and lists, and DisplayResults then
        ' reads them, builds mCalcDetails and zeroes mMaxRatio on error. So MaxRatio and
        ' CalculationDetails are final only after both calls.
        RecalculateAll()
        DisplayResults()
    End Sub

    Private ReadOnly Property IsUK() As Boolean
        Get
            ' Anything other than "US", including an empty string, is treated as UK units.
            Return mUnits <> "US"
        End Get
    End Property
    ''' <summary>Section dimension to inch.</summary>
    Private Function SecIn(ByVal v As Double, ByVal power As Integer) As Double
        ' Only the exact text "inch" is taken as inches. Every other Units value is divided as mm.
        If mS.Units = "inch" Then Return v
        ' The power selects length, area or modulus. For example, an area of 645.16 mm2 with power
        ' 2 gives 645.16 / 25.4^2 = 1.0 in2.
        Return v / 25.4 ^ power
    End Function
    ''' <summary>Stress in ksi to the units shown (N/mm2 or ksi), formatted.</summary>
    Private Function Sout(ByVal ksi As Double) As String
        ' UK output converts ksi back to N/mm2 with one decimal. US output stays in ksi with two
        ' decimals.
        If IsUK Then Return Format(ksi / MPa_ksi, "0.0") & " N/mm2"
        Return Format(ksi, "0.00") & " ksi"
    End Function

    Private Sub Detail(ByVal line As String)
        mLines.Add(line)
    End Sub

    Private Sub RecalculateAll()
        ' Every result is reset on each run, so a run that stops early leaves zero ratios and no
        ' stale messages.
        mErrors.Clear() : mWarnings.Clear() : mLines.Clear()
        mH1_1 = 0 : mH1_2 = 0 : mH1_3 = 0 : mAxialRatio = 0 : mShearRatio = 0 : mHydroRatio = 0 : mMaxRatio = 0
        mHaveHydro = False : Fxe = 0 : Fxc = 0 : fh = 0 : mClassText = ""
        ' Without a section the check stops here. DisplayResults then exits on the error before it
        ' reads mS.
        If mS Is Nothing Then mErrors.Add("No section selected.") : Exit Sub
        ' ---- input in kip, inch ----
        Dim lenF As Double = If(IsUK, 1 / 0.0254, 12.0)              'm or ft to inch
        ' Converts kN to kip. The sign is kept, and a positive value means compression. That sign
        ' later picks the H1 (compression) or H2 (tension) branch.
        Dim P As Double = If(IsUK, mPax / 4.448222, mPax)            'kip, + compression
        ' Converts kN-m to kip-in by ×1000 (to kN-mm), then /4.448222, then /25.4. For example,
        ' 100 kN-m becomes 885.07 kip-in. Math.Abs drops the sign, so the moment direction plays
        ' no part in the checks.
        Dim Mxk As Double = Math.Abs(If(IsUK, mMx * 1000 / 4.448222 / 25.4, mMx * 12))   'kip-in
        Dim Myk As Double = Math.Abs(If(IsUK, mMy * 1000 / 4.448222 / 25.4, mMy * 12))
        ' Shear is also taken as an absolute value, so fv is never negative.
        Dim V As Double = Math.Abs(If(IsUK, mVy / 4.448222, mVy))
        Dim Lb As Double = mLb * lenF, KLx As Double = mLcolx * lenF, KLy As Double = mLcoly * lenF

        ' Every section property is brought to inches: lengths with power 1, area with power 2 and
        ' moduli with power 3.
        Dim d As Double = SecIn(mS.Depth, 1), bf As Double = SecIn(mS.Bflange1, 1), tf As Double = SecIn(mS.Tflange1, 1)
        Dim tw As Double = SecIn(mS.tweb, 1), A As Double = SecIn(mS.Area, 2)
        Dim Sx As Double = SecIn(mS.Zmajor, 3), Sy As Double = SecIn(mS.Zminor, 3)
        Dim rx As Double = SecIn(mS.rxx, 1), ry As Double = SecIn(mS.ryy, 1)
        rT = SecIn(mS.rt, 1)
        Dim shp As String = mS.Shape
        ' The API clauses apply only to circular tubes, and only when the caller enabled them. Any
        ' other shape always follows AISC alone.
        Dim isAPI As Boolean = (shp = "O" And mUseAPIforCHS)

        ' ---- Fy ----
        If mIsUserFy Then
            ' A user Fy is entered in N/mm2 for UK and in ksi for US.
            Fy = If(IsUK, mFyIn * MPa_ksi, mFyIn)
        Else
            Dim grades As New cSteelYield
            grades.Grade = mGrade
            ' The governing thickness passed for the grade lookup is the larger of flange and web,
            ' in mm. Inch sections are scaled by 25.4 first.
            grades.thickness = If(mS.Units = "inch", 25.4, 1.0) * Math.Max(mS.Tflange1, mS.tweb)
            ' The grade yield comes back in N/mm2 and is converted to ksi, whatever the load
            ' units.
            Fy = grades.FyByMaterialCode("BS4360") * MPa_ksi
        End If

        ' ---- input errors (the check stops) ----
        If Fy <= 0 Then mErrors.Add("Fy is zero: choose a steel grade or type Fy.")
        ' These checks matter because Cb, Cm and the factor are used as divisors or multipliers
        ' below. A zero would give infinite or zero allowables.
        If mCb <= 0 Then mErrors.Add("Cb must be greater than 0.")
        If mCmx <= 0 Or mCmy <= 0 Then mErrors.Add("Cmx and Cmy must be greater than 0.")
        If mASF <= 0 Then mErrors.Add("The allowable stress factor must be greater than 0.")
        If A <= 0 Or rx <= 0 Or ry <= 0 Then mErrors.Add("The section has no area or radius of gyration.")
        ' All input errors are collected before stopping, so the user sees them all at once. The
        ' results fields keep the values from the earlier run, but DisplayResults does not show
        ' them when errors exist.
        If mErrors.Count > 0 Then Exit Sub

        Detail("Code check to " & If(isAPI, "API RP2A-WSD 22nd Ed. 2014 (tubulars) + AISC 1989 ASD", "AISC 1989 ASD (9th Ed.)"))
        Detail("Section " & mS.ID & "  shape " & shp & If(mS.Fabricated, "  welded", "  rolled"))
        Detail("Fy = " & Sout(Fy) & If(mIsUserFy, " (user)", " (grade " & mGrade & ")") & "   allowable stress factor = " & mASF)

        ' ---- axial: E2 (API 3.2.2 for D/t >= 60 with Fxc/Fxe for Fy) ----
        fa = P / A
        ' The governing slenderness is the larger of the two axes. Each axis ratio is also kept
        ' for its own F'e.
        KLrx = KLx / rx : KLry = KLy / ry
        Dim KLr As Double = Math.Max(KLrx, KLry)
        ' FyCol replaces Fy in the column curve. It differs from Fy only for API tubes with D/t of
        ' 60 or more.
        Dim FyCol As Double = Fy
        Dim Dt As Double = 0
        If shp = "O" Then
            ' For a tube, Depth is the diameter and tweb is the wall thickness.
            Dt = d / tw
            Fxe = 0.6 * E / Dt                                                    'API 3.2.2-3, C = 0.3
            ' For example, D/t = 80 with Fy = 36 gives (1.64 − 0.23 × 80^0.25) × 36 ≈ 34.28 ksi.
            ' The limit Fxe = 0.6 × 29000 / 80 = 217.5 ksi does not govern, so Fxc ≈ 34.28 ksi.
            Fxc = If(Dt <= 60, Fy, Math.Min((1.64 - 0.23 * Dt ^ 0.25) * Fy, Fxe))     'API 3.2.2-4
            If isAPI And Dt >= 60 Then FyCol = Math.Min(Fxe, Fxc)
            Detail("D/t = " & Format(Dt, "0.0") & "  Fxe = 0.6 E t/D = " & Sout(Fxe) & "  Fxc = " & Sout(Fxc))
            If Dt > 300 Then mWarnings.Add("D/t exceeds 300 (API 3.2.2).")
        End If
        ' Cc is the slenderness at which the elastic and inelastic curves meet. For example, FyCol
        ' = 36 gives sqrt(2π² × 29000 / 36) ≈ 126.1.
        Cc = Math.Sqrt(2 * Math.PI ^ 2 * E / FyCol)
        If KLr <= Cc Then
            ' With Cc = 126.1 and KL/r = 80, the ratio is 0.634. The numerator is (1 − 0.201) × 36
            ' = 28.76 and the factor of safety is 1.667 + 0.238 − 0.032 = 1.873, so Fa ≈ 15.36
            ' ksi.
            Fa_ = (1 - KLr ^ 2 / (2 * Cc ^ 2)) * FyCol / (5.0 / 3 + 3 * KLr / (8 * Cc) - KLr ^ 3 / (8 * Cc ^ 3))   'E2-1
        Else
            Fa_ = 12 * Math.PI ^ 2 * E / (23 * KLr ^ 2)                                                          'E2-2
        End If
        ' Slenderness above 200 only warns. The check still runs with the E2-2 value.
        If KLr > 200 Then mWarnings.Add("KL/r exceeds 200 (B7).")
        ' The allowable stress factor scales every allowable stress. With a factor of 1.33, each
        ' allowable rises by a third.
        Fa_ *= mASF
        ' The floor of 0.000001 keeps a zero effective length from dividing by zero. It yields a
        ' very large F'e instead.
        Fex = 12 * Math.PI ^ 2 * E / (23 * Math.Max(KLrx, 0.000001) ^ 2) * mASF
        Fey = 12 * Math.PI ^ 2 * E / (23 * Math.Max(KLry, 0.000001) ^ 2) * mASF
        Detail("KLx/rx = " & Format(KLrx, "0.0") & "  KLy/ry = " & Format(KLry, "0.0") & "  Cc = " & Format(Cc, "0.0") & "  Fa (E2) = " & Sout(Fa_))

        ' ---- bending: F1, F2, F3 (API 3.2.3 for tubulars) ----
        fbx = Mxk / Sx : fby = Myk / Sy
        ' sqrt(Fy) is in ksi units, which the AISC width-thickness limits below (65/√Fy, 95/√Fy
        ' and so on) expect.
        Dim rf As Double = Math.Sqrt(Fy)
        Select Case shp
            Case "I", "["
                ' For an I-section, half the flange width is used; for a channel, the full flange
                ' width.
                Dim bt As Double = If(shp = "I", bf / (2 * tf), bf / tf)
                ' Tension is clipped to zero, so under tension the web limit uses its largest
                ' value, 640/√Fy.
                Dim faFy As Double = Math.Max(fa, 0) / Fy
                Dim webLim As Double = If(faFy <= 0.16, 640 / rf * (1 - 3.74 * faFy), 257 / rf)
                Dim webOK As Boolean = (d / tw <= webLim)
                Dim compact As Boolean = (bt <= 65 / rf) And webOK
                Dim kc As Double = 1.0
                Dim h As Double = d - 2 * tf
                ' kc stays 1.0 for rolled sections and for welded webs with h/tw of 70 or less.
                If mS.Fabricated And h / tw > 70 Then kc = 4.05 / (h / tw) ^ 0.46
                Dim ncLim As Double = If(mS.Fabricated, 95 / Math.Sqrt(Fy / kc), 95 / rf)
                Dim Af As Double = bf * tf
                ' Lc is the smaller of the two lateral-bracing limits. For example, bf = 8 in and
                ' Fy = 36 give 76 × 8 / 6 ≈ 101.3 in for the first limit.
                Lc = Math.Min(76 * bf / rf, 20000 / (d / Af * Fy))                          'F1-2
                If Lb <= Lc Then
                    If compact Then
                        Fbx_ = 0.66 * Fy : mClassText = "compact, F1-1"
                    ElseIf bt <= ncLim And webOK And shp = "I" Then
                        If mS.Fabricated Then
                            Fbx_ = Fy * (0.79 - 0.002 * bt * Math.Sqrt(Fy / kc)) : mClassText = "non-compact flange, F1-4"
                        Else
                            Fbx_ = Fy * (0.79 - 0.002 * bt * rf) : mClassText = "non-compact flange, F1-3"
                        End If
                    Else
                        Fbx_ = 0.6 * Fy : mClassText = "non-compact, F1-5"
                    End If
                Else
                    Dim Fb18 As Double = 12000 * mCb / (Lb * d / Af)                            'F1-8
                    Dim Fb67 As Double = 0
                    ' Without rT, or for a channel, Fb67 stays 0, so F1-8 alone sets the
                    ' allowable.
                    If rT > 0 And shp = "I" Then
                        Dim lr As Double = Lb / rT
                        ' Two slenderness limits on Lb/rT split the range into three parts: 0.6 Fy
                        ' up to the first, F1-6 up to the second and F1-7 beyond.
                        If lr <= Math.Sqrt(102000 * mCb / Fy) Then
                            Fb67 = 0.6 * Fy
                        ElseIf lr <= Math.Sqrt(510000 * mCb / Fy) Then
                            Fb67 = (2.0 / 3 - Fy * lr ^ 2 / (1530000 * mCb)) * Fy                   'F1-6
                        Else
                            Fb67 = 170000 * mCb / lr ^ 2                                          'F1-7
                        End If
                    End If
                    ' The larger of F1-6/F1-7 and F1-8 is taken, then capped at 0.6 Fy.
                    Fbx_ = Math.Min(Math.Max(Fb67, Fb18), 0.6 * Fy)
                    mClassText = "Lb > Lc: F1-6/F1-7 = " & Sout(Fb67) & ", F1-8 = " & Sout(Fb18)
                End If
                ' Minor-axis bending uses the same flange slenderness bt, with the F2-1 and F2-3
                ' cases open only to I-sections.
                If shp = "I" And bt <= 65 / rf Then
                    Fby_ = 0.75 * Fy                                                            'F2-1
                ElseIf shp = "I" And bt <= 95 / rf Then
                    Fby_ = Fy * (1.075 - 0.005 * bt * rf)                                       'F2-3
                Else
                    Fby_ = 0.6 * Fy                                                             'F2-2
                End If
                Detail("bf/2tf = " & Format(bt, "0.00") & "  d/tw = " & Format(d / tw, "0.0") & "  Lc = " & Format(Lc, "0.0") & " in  Lb = " & Format(Lb, "0.0") & " in  rT = " & Format(rT, "0.000") & " in  Cb = " & mCb)
            Case "[]"
                ' For a box, the clear flange width between the webs is divided by the flange
                ' thickness.
                Dim bt As Double = (bf - 2 * tw) / tf
                Lc = Math.Max(1200 * bf / Fy, 1950 * bf / Fy)
                ' Every condition must hold for 0.66 Fy. Otherwise the box takes 0.6 Fy.
                If bt <= 190 / rf And d <= 6 * bf And tf <= 2 * tw And Lb <= Lc Then
                    Fbx_ = 0.66 * Fy : mClassText = "compact box, F3-1"
                Else
                    Fbx_ = 0.6 * Fy : mClassText = "box, F3-3"
                End If
                ' Boxes and tubes use the same allowable about both axes.
                Fby_ = Fbx_
            Case "O"
                If isAPI Then
                    ' The API limits scale with 1/Fy. For example, Fy = 36 ksi puts the steps at
                    ' D/t = 41.7 and 83.3.
                    If Dt <= 1500 / Fy Then
                        Fbx_ = 0.75 * Fy : mClassText = "API 3.2.3-1"
                    ElseIf Dt <= 3000 / Fy Then
                        Fbx_ = (0.84 - 1.74 * Fy * Dt / E) * Fy : mClassText = "API 3.2.3-2"
                    Else
                        Fbx_ = (0.72 - 0.58 * Fy * Dt / E) * Fy : mClassText = "API 3.2.3-3"
                    End If
                ElseIf Dt <= 3300 / Fy Then
                    Fbx_ = 0.66 * Fy : mClassText = "compact tube, F3-1"
                Else
                    Fbx_ = 0.6 * Fy : mClassText = "tube, F3-3"
                End If
                Fby_ = Fbx_
            Case Else
                ' Any other shape code gets 0.6 Fy about both axes with no slenderness check.
                Fbx_ = 0.6 * Fy : Fby_ = 0.6 * Fy : mClassText = "F1-5"
        End Select
        ' The allowable stress factor is applied once, after every shape case.
        Fbx_ *= mASF : Fby_ *= mASF
        Detail("Fbx = " & Sout(Fbx_) & " (" & mClassText & ")   Fby = " & Sout(Fby_))

        ' ---- shear: F4 (API 3.2.4 for tubulars) ----
        Select Case shp
            Case "O"
                ' For a tube, half the gross area is taken to carry the shear.
                fv = V / (0.5 * A) : Fv_ = 0.4 * Fy
            Case Else
                Dim h As Double = d - 2 * tf
                ' A box has two webs, so its shear area is 2 × d × tw.
                Dim nw As Integer = If(shp = "[]", 2, 1)
                fv = V / (nw * d * tw)
                If h / tw <= 380 / rf Then
                    Fv_ = 0.4 * Fy                                                              'F4-1
                Else
                    ' Cv first comes from the elastic expression with k = 5.34. Above 0.8, the
                    ' inelastic expression replaces it.
                    Dim Cv As Double = 45000 * 5.34 / (Fy * (h / tw) ^ 2)
                    If Cv > 0.8 Then Cv = 190 / (h / tw) * Math.Sqrt(5.34 / Fy)
                    ' Fv never exceeds 0.4 Fy, whichever Cv applies.
                    Fv_ = Math.Min(Fy * Cv / 2.89, 0.4 * Fy)                                    'F4-2
                End If
        End Select
        Fv_ *= mASF
        ' Fv_ is at least a positive multiple of Fy here, so this division is defined.
        mShearRatio = fv / Fv_
        Detail("fv = " & Sout(fv) & "  Fv = " & Sout(Fv_) & "  fv/Fv = " & Format(mShearRatio, "0.000"))

        ' ---- combined: H1 / H2 (API 3.3.1 for tubulars) ----
        If fa >= 0 Then
            mAxialRatio = fa / Fa_
            If isAPI Then
                Dim fbr As Double = Math.Sqrt(fbx ^ 2 + fby ^ 2)
                ' For API tubes, the two amplified moments are added as a vector and divided by
                ' Fbx_, which equals Fby_ for a tube.
                mH1_1 = fa / Fa_ + Math.Sqrt((mCmx * fbx / (1 - fa / Fex)) ^ 2 + (mCmy * fby / (1 - fa / Fey)) ^ 2) / Fbx_
                ' The axial term uses the local-buckling-limited stress min(Fxe, Fxc) once D/t
                ' reaches 60, matching FyCol.
                mH1_2 = fa / (0.6 * If(Dt >= 60, Math.Min(Fxe, Fxc), Fy) * mASF) + fbr / Fbx_
                mH1_3 = fa / Fa_ + fbr / Fbx_
            Else
                ' If fa reaches F'e, (1 − fa/F'e) becomes zero or negative. The next line then
                ' flags an error.
                mH1_1 = fa / Fa_ + mCmx * fbx / ((1 - fa / Fex) * Fbx_) + mCmy * fby / ((1 - fa / Fey) * Fby_)
                mH1_2 = fa / (0.6 * Fy * mASF) + fbx / Fbx_ + fby / Fby_
                mH1_3 = fa / Fa_ + fbx / Fbx_ + fby / Fby_
            End If
            ' The ratios above are already set. DisplayResults still treats this as an input error
            ' and reports MaxRatio as 0.
            If fa > 0 And (fa >= Fex Or fa >= Fey) Then mErrors.Add("fa exceeds F'e: the member buckles (H1-1 not valid).")
        Else
            ' tension, H2-1
            mAxialRatio = -fa / (0.6 * Fy * mASF)
            mH1_3 = mAxialRatio + If(shp = "O" And isAPI, Math.Sqrt(fbx ^ 2 + fby ^ 2) / Fbx_, fbx / Fbx_ + fby / Fby_)
        End If
        ' In tension, or when fa/Fa ≤ 0.15, only H1-3/H2-1 governs. Otherwise H1-1 and H1-2
        ' govern, and H1-3 is left out of the maximum.
        Dim useH13 As Boolean = (fa < 0) Or (fa >= 0 And fa / Fa_ <= 0.15)
        Detail("fa = " & Sout(fa) & "  fbx = " & Sout(fbx) & "  fby = " & Sout(fby) & "  F'ex = " & Sout(Fex) & "  F'ey = " & Sout(Fey))
        If useH13 Then
            Detail(If(fa < 0, "H2-1", "fa/Fa <= 0.15: H1-3") & " = " & Format(mH1_3, "0.000"))
            mMaxRatio = Math.Max(mH1_3, mShearRatio)
        Else
            Detail("H1-1 = " & Format(mH1_1, "0.000") & "  H1-2 = " & Format(mH1_2, "0.000"))
            mMaxRatio = Math.Max(Math.Max(mH1_1, mH1_2), mShearRatio)
        End If
        ' The axial ratio on its own is always part of the maximum.
        mMaxRatio = Math.Max(mMaxRatio, mAxialRatio)

        ' ---- hydrostatic pressure: API 3.2.5 and 3.3.4 ----
        If isAPI And mApplyAPIhydrostatic Then
            ' The check is skipped with a warning when wave data are missing. A zero wavelength
            ' would otherwise divide by zero in k.
            If Not mHydroDataLoaded Or mWaveL <= 0 Then
                mWarnings.Add("Hydrostatic check: no wave data entered (Hydro data).")
            Else
                mHaveHydro = True
                ' UK wave data in metres are converted to feet. US data are already in feet.
                Dim ftIn As Double = If(IsUK, 1 / 0.3048, 1.0)                       'm or ft to ft
                ' Wave number, k = 2π/L in 1/ft.
                Dim k As Double = 2 * Math.PI / (mWaveL * ftIn)
                Dim dd As Double = mSWD * ftIn, z As Double = mMemberDepth * ftIn
                ' Head at the member depth z. At the still-water surface (z = 0), the cosh terms
                ' cancel and Hz = H/2.
                Hz = z + mWaveH * ftIn / 2 * Math.Cosh(k * (dd - z)) / Math.Cosh(k * dd)        'API 3.2.5-1, ft
                ' lb/ft² divided by 144 gives psi, and by 1000 more gives ksi. For example, Hz =
                ' 100 ft gives 6400/144000 ≈ 0.044 ksi.
                Dim ph As Double = 64.0 * Hz / 144000.0                                         'ksi, seawater 64 lb/ft3
                ' Hoop stress, pD/2t, with D and t in inches.
                fh = ph * d / (2 * tw)
                ' L: the ring spacing (mm or in), or without rings the unbraced length
                Dim Lr As Double = If(mRingSpacing > 0, mRingSpacing * If(IsUK, 1 / 25.4, 1.0), Lb)
                Dim M As Double = Lr / d * Math.Sqrt(2 * d / tw)
                Dim Ch As Double
                ' The four branches follow M, from long (M ≥ 1.6 D/t) down to very short (M <
                ' 1.5), which takes Ch = 0.8.
                If M >= 1.6 * Dt Then
                    Ch = 0.44 / Dt
                ElseIf M >= 0.825 * Dt Then
                    Ch = 0.44 / Dt + 0.21 * Dt ^ 3 / M ^ 4
                ElseIf M >= 1.5 Then
                    Ch = 0.737 / (M - 0.579)
                Else
                    Ch = 0.8
                End If
                Fhe = 2 * Ch * E / Dt                                                           'API 3.2.5-4
                ' The critical hoop stress follows Fhe in four ranges, split at 0.55, 1.6 and 6.2
                ' times Fy. Above 6.2 Fy it is capped at Fy.
                If Fhe <= 0.55 * Fy Then
                    Fhc = Fhe
                ElseIf Fhe <= 1.6 * Fy Then
                    Fhc = 0.45 * Fy + 0.18 * Fhe
                ElseIf Fhe < 6.2 * Fy Then
                    Fhc = 1.31 * Fy / (1.15 + Fy / Fhe)
                Else
                    Fhc = Fy
                End If
                ' The base safety factor of 2.0 is divided by the allowable stress factor. For
                ' example, a factor of 1.33 gives about 1.5.
                Dim SFh As Double = 2.0 / mASF, SFx As Double = 2.0 / mASF
                Fha = Fhc / SFh
                Dim Faa As Double = Fxc / SFx
                Dim fb As Double = Math.Sqrt(fbx ^ 2 + fby ^ 2)
                ' endF is added into the axial terms below, or in tension subtracted from them.
                Dim endF As Double = If(mAddHydroEndForce, 0.5 * fh, 0)
                Dim ratio As Double = fh / Fha                                                  'API 3.2.5-3
                If fa < 0 Then
                    ' In tension, aa is the net axial-plus-bending stress over Fy times 1.67
                    ' divided by the allowable stress factor, and bb is fh/Fha.
                    Dim aa As Double = (-fa + fb - endF) * 1.67 / mASF / Fy, bb As Double = fh * SFh / Fhc
                    ratio = Math.Max(ratio, aa ^ 2 + bb ^ 2 + 2 * 0.3 * Math.Abs(aa) * bb)       'API 3.3.4-1
                Else
                    Dim fx As Double = fa + fb + endF
                    ratio = Math.Max(ratio, (fa + endF) / Faa + fb / Fbx_)                       'API 3.3.4-3
                    ' The interaction is applied only when the total axial stress fx exceeds half
                    ' of Fha.
                    If fx > 0.5 * Fha Then ratio = Math.Max(ratio, (fx - 0.5 * Fha) / (Faa - 0.5 * Fha) + (fh / Fha) ^ 2)   'API 3.3.4-4
                End If
                mHydroRatio = ratio
                ' The hydrostatic ratio joins the maximum only when the check ran.
                mMaxRatio = Math.Max(mMaxRatio, ratio)
                Detail("Hz = " & Format(Hz, "0.00") & " ft  fh = pD/2t = " & Sout(fh) & "  M = " & Format(M, "0.00") & "  Ch = " & Format(Ch, "0.0000"))
                Detail("Fhe = " & Sout(Fhe) & "  Fhc = " & Sout(Fhc) & "  Fha = Fhc/SFh = " & Sout(Fha) & "  hydrostatic ratio = " & Format(ratio, "0.000"))
                If mRingSpacing > 0 And mRingWebD > 0 Then
                    ' API 3.2.5-8: required Ic = t L D^2 Fhe / (8 E); the ring with a shell width 1.1 sqrt(D t)
                    Dim tr As Double = SecIn(mRingtw, 1), hr As Double = SecIn(mRingWebD, 1)
                    ' The effective shell width, 1.1√(D t), acts with the ring.
                    Dim bfr As Double = SecIn(mRingBf, 1), tfr As Double = SecIn(mRingTf, 1), be As Double = 1.1 * Math.Sqrt(d * tw)
                    Dim Ireq As Double = tw * Lr * d ^ 2 * Fhe / (8 * E)
                    ' plates (area, centre from the shell's mid-surface): shell strip, web, flange
                    Dim pa() As Double = {be * tw, tr * hr, bfr * tfr}, py() As Double = {0, tw / 2 + hr / 2, tw / 2 + hr + tfr / 2}
                    Dim pi0() As Double = {be * tw ^ 3 / 12, tr * hr ^ 3 / 12, bfr * tfr ^ 3 / 12}
                    ' Neutral axis of the shell strip, web and flange, measured from the shell
                    ' mid-surface. Their offsets are 0, tw/2 + hr/2 and tw/2 + hr + tfr/2.
                    Dim yc As Double = (pa(0) * py(0) + pa(1) * py(1) + pa(2) * py(2)) / (pa(0) + pa(1) + pa(2))
                    Dim Ir As Double = 0
                    For j As Integer = 0 To 2
                        ' Parallel-axis theorem: each plate's own inertia plus its area times its
                        ' offset from yc squared.
                        Ir += pi0(j) + pa(j) * (py(j) - yc) ^ 2
                    Next
                    Detail("Ring: required Ic = " & Format(Ireq, "0.0") & " in4, ring with shell " & Format(Ir, "0.0") & " in4")
                    ' A ring that is too small only warns. It does not change any ratio.
                    If Ir < Ireq Then mWarnings.Add("Ring stiffener inertia is less than API 3.2.5-8 requires.")
                End If
            End If
        End If
        Detail("Maximum ratio = " & Format(mMaxRatio, "0.000") & If(mMaxRatio <= 1, "  PASS", "  FAIL"))
    End Sub

    ''' <summary>Writes the results to frmMain.</summary>
    Private Sub DisplayResults()
        ' Uses the default instance of frmMain, so the results always go to that one form.
        Dim f As frmMain = frmMain
        f.lstErrors.Items.Clear()
        f.lstWarnings.Items.Clear()
        For Each s As String In mErrors
            f.lstErrors.Items.Add(s)
        Next
        For Each s As String In mWarnings
            f.lstWarnings.Items.Add(s)
        Next
        ' With errors, no labels are written, and the calculation details hold the error messages.
        If mErrors.Count > 0 Then
            f.HaveInvalidData = True
            mMaxRatio = 0
            mCalcDetails = String.Join(vbCrLf, mErrors)
            Exit Sub
        End If
        mCalcDetails = String.Join(vbCrLf, mLines)
        ' Fy and Fbx as used, in the input units (the web check takes Fy from frmMain)
        f.Fyield = If(IsUK, Fy / MPa_ksi, Fy)
        f.FbxAllow = If(IsUK, Fbx_ / MPa_ksi, Fbx_)
        f.lblCodeCheck_0.Text = "fa = " & Sout(fa)
        ' In tension, the allowable shown is Ft = 0.6 Fy times the factor instead of Fa.
        f.lblCodeCheck_1.Text = If(fa >= 0, "Fa = " & Sout(Fa_), "Ft = " & Sout(0.6 * Fy * mASF))
        f.lblCodeCheck_2.Text = "fbx = " & Sout(fbx)
        f.lblCodeCheck_3.Text = "Fbx = " & Sout(Fbx_)
        f.lblCodeCheck_4.Text = "fby = " & Sout(fby)
        f.lblCodeCheck_5.Text = "Fby = " & Sout(Fby_)
        f.lblCodeCheck_6.Text = "KLx/rx = " & Format(KLrx, "0.0")
        f.lblCodeCheck_7.Text = "KLy/ry = " & Format(KLry, "0.0")
        f.lblCodeCheck_8.Text = "Cc = " & Format(Cc, "0.0")
        f.lblCodeCheck_9.Text = "F'ex = " & Sout(Fex)
        f.lblCodeCheck_10.Text = "F'ey = " & Sout(Fey)
        f.lblCodeCheck_11.Text = "Fy = " & Sout(Fy)
        f.lbl_res_9.Text = "Fbx: " & mClassText
        If mS.Shape = "I" Or mS.Shape = "[" Then
            ' Lc is held in inches and converted to metres (×0.0254) or feet (÷12) for display.
            f.lblCodeCheck_12.Text = "Lc = " & Format(Lc * If(IsUK, 0.0254, 1 / 12.0), "0.000") & If(IsUK, " m", " ft")
            ' rT is shown from the section's own value and units, not from the inch value used in
            ' the check.
            f.lblCodeCheck_13.Text = "rT = " & Format(mS.rt, "0.00") & If(mS.Units = "inch", " in", " mm")
        End If
        If mS.Shape = "O" Then
            f.lblCodeCheck_15.Text = "Fxe = " & Sout(Fxe)
            f.lblCodeCheck_16.Text = "Fxc = " & Sout(Fxc)
        End If
        If mHaveHydro Then
            f.lblCodeCheck_17.Text = "Hz = " & Format(Hz, "0.00") & " ft"
            f.lblCodeCheck_18.Text = "fh = " & Sout(fh)
            f.lblCodeCheck_19.Text = "Fhe = " & Sout(Fhe)
            f.lblCodeCheck_20.Text = "Fhc = " & Sout(Fhc)
            f.lblCodeCheck_21.Text = "Fha = " & Sout(Fha)
        End If
        f.lblShear_0.Text = "fv = " & Sout(fv)
        f.lblShear_1.Text = "Fv = " & Sout(Fv_)
        f.lblShear_2.Text = "fv/Fv = " & Format(mShearRatio, "0.000")

        ' In tension, the tension ratio is shown in place of fa/Fa.
        f.lbl_res_1.Text = "fa/Fa = " & Format(If(fa >= 0, fa / Fa_, mAxialRatio), "0.000")
        If fa >= 0 Then
            f.lbl_res_2.Text = "H1-1 = " & Format(mH1_1, "0.000")
            f.lbl_res_3.Text = "H1-2 = " & Format(mH1_2, "0.000")
        End If
        f.lbl_res_4.Text = If(fa < 0, "H2-1 = ", "H1-3 = ") & Format(mH1_3, "0.000")
        f.lbl_res_5.Text = "fv/Fv = " & Format(mShearRatio, "0.000")
        If mHaveHydro Then f.lbl_res_6.Text = "Hydrostatic = " & Format(mHydroRatio, "0.000")
        f.lbl_res_7.Text = "Max ratio = " & Format(mMaxRatio, "0.000")
        If fa >= 0 And fa / Fa_ > 0.15 Then
            f.lbl_res_8.Text = "fa/Fa > 0.15: H1-1 and H1-2 govern"
        Else
            f.lbl_res_8.Text = If(fa < 0, "Tension: H2-1 governs", "fa/Fa <= 0.15: H1-3 governs")
        End If
        PassFail(f.lblPass_Fail_0, mAxialRatio)
        PassFail(f.lblPass_Fail_1, If(fa >= 0 And fa / Fa_ > 0.15, Math.Max(mH1_1, mH1_2), mH1_3))
        PassFail(f.lblPass_Fail_2, mShearRatio)
        If mHaveHydro Then PassFail(f.lblPass_Fail_3, mHydroRatio)
        PassFail(f.lblPass_Fail_5, mMaxRatio)
    End Sub

    Private Sub PassFail(ByVal lbl As Label, ByVal ratio As Double)
        lbl.Visible = True
        ' A ratio of exactly 1.0 passes.
        If ratio <= 1.0 Then
            lbl.Text = "PASS" : lbl.BackColor = System.Drawing.Color.LightGreen
        Else
            lbl.Text = "FAIL" : lbl.BackColor = System.Drawing.Color.Red
        End If
    End Sub

#Region "Printing"
    Public Sub PrintOutput(ByVal dlgPrint As PrintDialog, ByVal dlgPrintPreview As PrintPreviewDialog, ByVal IsPrintPreview As Boolean)
        Dim doc As New PrintDocument
        doc.PrintController = New StandardPrintController
        ' If the print dialog is cancelled, the sheet data are never asked for.
        If dlgPrint.ShowDialog() <> DialogResult.OK Then Exit Sub
        doc.PrinterSettings.PrinterName = dlgPrint.PrinterSettings.PrinterName
        doc.DefaultPageSettings.Margins = New Margins(40, 10, 15, 10)
        doc.OriginAtMargins = True
        If Not AskCalcSheetData() Then Exit Sub
        ' The handler is attached only for this document. It is removed after the preview or print
        ' has returned, so calls do not pile up handlers.
        AddHandler doc.PrintPage, AddressOf Print_Output
        If IsPrintPreview Then
            dlgPrintPreview.Document = doc
            dlgPrintPreview.WindowState = FormWindowState.Maximized
            dlgPrintPreview.ShowDialog()
        Else
            doc.Print()
        End If
        RemoveHandler doc.PrintPage, AddressOf Print_Output
    End Sub

    ''' <summary>One page: header, loads, section, and the calculation lines with the verdict.</summary>
    Public Sub Print_Output(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' The page body is drawn only if the shared header routine succeeds.
        If Not PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then Exit Sub
        Dim font As New Font("Courier New", 9, FontStyle.Regular)
        Dim bold As New Font("Courier New", 9, FontStyle.Bold)
        Dim h As Single = font.GetHeight(e.Graphics)
        ' The body starts at y = 170, below the header.
        Dim x As Single = e.MarginBounds.X, y As Single = 170
        Dim g As Graphics = e.Graphics
        g.DrawString("API RP2A 22Ed 2014 + AISC 1989 (Allowable stress) member check", bold, Brushes.Black, x, y) : y += 2 * h
        g.DrawString("Design loads (" & If(IsUK, "kN, kN-m, m", "kip, kip-ft, ft") & ")", bold, Brushes.Black, x, y) : y += h
        g.DrawString("P = " & mPax & "   Mx = " & mMx & "   My = " & mMy & "   V = " & mVy, font, Brushes.Black, x, y) : y += h
        g.DrawString("Lb = " & mLb & "   KLx = " & mLcolx & "   KLy = " & mLcoly & "   Cb = " & mCb & "   Cmx = " & mCmx & "   Cmy = " & mCmy, font, Brushes.Black, x, y) : y += 2 * h
        If mS IsNot Nothing Then
            g.DrawString("Section " & mS.UserDescription & "  (" & mS.Units & ")", bold, Brushes.Black, x, y) : y += h
            g.DrawString("D = " & Format(mS.Depth, "0.0") & "  B = " & Format(mS.Bflange1, "0.0") & "  T = " & Format(mS.Tflange1, "0.0") & "  t = " & Format(mS.tweb, "0.0") & "  A = " & Format(mS.Area, "0.0") & "  Sx = " & Format(mS.Zmajor, "0") & "  Sy = " & Format(mS.Zminor, "0"), font, Brushes.Black, x, y) : y += 2 * h
        End If
        g.DrawString("Calculation", bold, Brushes.Black, x, y) : y += h
        ' Each trace line from the last run is drawn one line apart. After an error, these are the
        ' error messages.
        For Each s As String In mCalcDetails.Split(New String() {vbCrLf}, StringSplitOptions.None)
            g.DrawString(s, font, Brushes.Black, x, y) : y += h
        Next
        ' The footers are placed four lines above the bottom margin, whatever the body's length.
        y = e.MarginBounds.Bottom - 4 * h
        g.DrawString(Footer1, font, Brushes.Black, x, y) : y += h
        g.DrawString(Footer2, font, Brushes.Black, x, y) : y += h
        g.DrawString(Footer3, font, Brushes.Black, x, y)
        ' The output is always a single page.
        e.HasMorePages = False
    End Sub
#End Region

End Class
