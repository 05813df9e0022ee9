' Drives a tubular-member code check for one set of inputs. Callers set the partial factors and
' the hydrostatic, wave and ring-stiffener data through the write-only properties, then call
' InputData. InputData stores section, yield, lengths and design actions and runs RecalculateAll.
' RecalculateAll validates the inputs, settles the yield stress from the user value or from a
' grade-and-thickness lookup, builds a fresh cBSEN19902 from the stored fields, runs its CodeCheck
' and fills frmMain. The print-page handler and the late-bound Word output later read the same
' fields and that last cBSEN19902 instance, so they need a completed run first.
Option Strict Off
Option Explicit On

Imports BS_EN_19902_2007.General1
Imports System.Windows.Forms
Imports System.Drawing.Printing

Friend Class cBSEN19902run

    ''' <summary>
    ''' Held as Object and converted with CStr when read through RegisteredUser; it is passed
    ''' unchanged to the printed calc-sheet header routine.
    ''' </summary>
    Private mRegisteredUser As Object
    ''' <summary>
    ''' Result object of the most recent run. A new instance replaces it each time RecalculateAll
    ''' gets past validation. The screen, print and Word routines read ratios, stresses and flags
    ''' from it, so at least one completed run must come before any of them.
    ''' </summary>
    Private mCC As cBSEN19902
    Private mHaveClassInputError As Boolean
    ''' <summary>
    ''' Section whose dimensions and properties feed validation, the yield lookup, the code check
    ''' and every output routine; RestoreInputData overwrites its fields from file.
    ''' </summary>
    Private mS As cSectionProperties

    ''' <summary>
    ''' True when mFy comes from the user and must lie above 100 and at most 800; False when
    ''' RecalculateAll looks it up from grade, thickness and mSteelThicknessCode.
    ''' </summary>
    Private mIsUserFy As Boolean
    Private mInputunits As String
    ''' <summary>
    ''' Yield stress handed to the code check. It is either the user's value or the table result
    ''' from RecalculateAll, and RestoreInputData can also overwrite it.
    ''' </summary>
    Private mFy As Double
    Private mFu As Double
    Private mGrade As String
    ''' <summary>
    ''' Selects the yield table in RecalculateAll: "US", "EN", "BS" or "NK". Any other value raises
    ''' a message box and leaves mFy as it was.
    ''' </summary>
    Private mSteelThicknessCode As String
    Private mLb As Double
    ''' <summary>
    ''' Buckling lengths about the two axes. DisplayWarnings divides them by rmajor and rminor for
    ''' the slenderness warning, and the print routines show them as k.L values.
    ''' </summary>
    Private mLcolMajor As Double
    Private mLcolMinor As Double
    ''' <summary>
    ''' Design actions copied from InputData, with their signs kept. A negative mPd selects the
    ''' tension checks; zero or positive selects compression. While all of them stay zero,
    ''' DisplayResults skips the unity-check panel unless hydrostatic load is both applied and
    ''' loaded.
    ''' </summary>
    Private mPd As Double = 0.0
    Private mMdy As Double = 0.0
    Private mMdz As Double = 0.0
    Private mMdtor As Double = 0.0
    Private mVd As Double = 0.0
    ''' <summary>
    ''' Set only by RestoreInputData from the saved rolled flag; SaveInputData writes mRolled back
    ''' out.
    ''' </summary>
    Private mRolled As Boolean
    Private mWelded As Boolean
    ''' <summary>
    ''' Moment factors that CheckInputData requires to lie above 0 and at most 1.0; they are printed
    ''' with the compression checks.
    ''' </summary>
    Private mCmy As Double
    Private mCmz As Double

    ''' <summary>
    ''' Wave and depth data, passed to each new code check and printed with a metre label when
    ''' hydrostatic load applies.
    ''' </summary>
    Private mWaveL As Single
    Private mWaveH As Single
    Private mSWD As Single
    Private mMemberDepth As Single
    Private mHaveHydroData As Boolean
    Private mApplyHydrostaticLoad As Boolean
    ''' <summary>
    ''' A Single that holds a Boolean. Assigning True stores -1 and False stores 0, so every reader
    ''' tests it with &lt;&gt; 0 rather than comparing with 1.
    ''' </summary>
    Private mHydroCapForceIsInPd As Single
    Private mGammafG1 As Single
    ''' <summary>
    ''' Resistance partial factors, copied unchanged into every new cBSEN19902 by
    ''' CreateCodeCheckObject.
    ''' </summary>
    Private mGammaRt As Double
    Private mGammaRc As Double
    Private mGammaRb As Double
    Private mGammaRv As Double
    Private mGammaRh As Double
    ''' <summary>
    ''' Ring stiffener geometry. The properties take Double but these fields are Single, so values
    ''' are narrowed on assignment before being passed to the code check and printed.
    ''' </summary>
    Private mRingSpacing As Single
    Private mRingType As String
    Private mRingtw As Single
    Private mRingWebD As Single
    Private mRingTf As Single
    Private mRingBf As Single

    ''' <summary>
    ''' Late-bound Word application and document. Option Strict Off lets their members be called
    ''' without a compile-time type.
    ''' </summary>
    Private mobjWord As Object
    Private mobjDoc As Object

    ''' <summary>
    ''' Detailed calculation text of the last validated run, shown through DataDisplayContents
    ''' "CODEDATA". RecalculateAll empties it once validation passes.
    ''' </summary>
    Private mCalcDetails As String
    Private mVersion As String
    Private mVersionDate As String
    Private mAppName As String
    Private mAppAboutMessage As String
    ''' <summary>
    ''' Becomes True the first time RingWebT receives a positive value, and this class never sets it
    ''' back to False. It decides whether ring type and dimensions are printed.
    ''' </summary>
    Private mRingExists As Boolean = False
    Private Const mGravity As Double = 9.81
    ''' <summary>
    ''' Integer constant, returned as Double through YoungsModulus.
    ''' </summary>
    Private Const mE_Young As Integer = 210000
    ''' <summary>
    ''' Passed to the Word header routine along with the registered user, then typed as the closing
    ''' lines of the Word sheet.
    ''' </summary>
    Private mFooter2 As String
    Private mFooter1 As String
    Private mFooter3 As String

#Region "properties"
    ''' <summary>
    ''' Write-only resistance factors. Only CreateCodeCheckObject reads them, so they must be set
    ''' before InputData or RecalculateAll to take effect in that run.
    ''' </summary>
    Public WriteOnly Property GammaRt As Double
        Set(value As Double)
            mGammaRt = value
        End Set
    End Property
    Public WriteOnly Property GammaRc As Double
        Set(value As Double)
            mGammaRc = value
        End Set
    End Property
    Public WriteOnly Property GammaRb As Double
        Set(value As Double)
            mGammaRb = value
        End Set
    End Property
    Public WriteOnly Property GammaRv As Double
        Set(value As Double)
            mGammaRv = value
        End Set
    End Property

    Public WriteOnly Property GammaRh As Double
        Set(value As Double)
            mGammaRh = value
        End Set
    End Property
    ''' <summary>
    ''' Fixed identifier of the check this class performs; it does not depend on any state.
    ''' </summary>
    Public ReadOnly Property CodeCheckUsed As String
        Get
            CodeCheckUsed = "BSEN19902"

        End Get
    End Property

    Public ReadOnly Property YoungsModulus As Double
        Get
            YoungsModulus = mE_Young
        End Get
    End Property
    ''' <summary>
    ''' With ApplyHydrostatic, this lets DisplayResults show the unity checks even when every design
    ''' action is zero. Only ApplyHydrostatic is passed on to the code check itself.
    ''' </summary>
    Public WriteOnly Property HydroDataLoaded() As Boolean
        Set(ByVal Value As Boolean)
            mHaveHydroData = Value
        End Set
    End Property
    ''' <summary>
    ''' Besides reaching the code check, this flag switches every print and Word routine between the
    ''' hydrostatic and the plain 13.3 layouts.
    ''' </summary>
    Public WriteOnly Property ApplyHydrostatic As Boolean
        Set(value As Boolean)
            mApplyHydrostaticLoad = value
        End Set
    End Property
    Public WriteOnly Property WaveLength() As Single
        Set(ByVal Value As Single)
            mWaveL = Value
        End Set
    End Property
    Public WriteOnly Property WaveHeight() As Single
        Set(ByVal Value As Single)
            mWaveH = Value
        End Set
    End Property
    Public WriteOnly Property StillWaterDepth() As Single
        Set(ByVal Value As Single)
            mSWD = Value
        End Set
    End Property
    Public WriteOnly Property MemberDepth() As Single
        Set(ByVal Value As Single)
            mMemberDepth = Value
        End Set
    End Property
    Public WriteOnly Property GammafG1 As Single
        Set(ByVal Value As Single)
            mGammafG1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores a Boolean in the Single field mHydroCapForceIsInPd; see that field for how True is
    ''' held.
    ''' </summary>
    Public WriteOnly Property HydrostaticEndForceIsInPd As Boolean
        Set(ByVal value As Boolean)
            mHydroCapForceIsInPd = value
        End Set
    End Property

    Public WriteOnly Property RingType As String
        Set(ByVal value As String)
            mRingType = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts Double but stores into a Single field, so the spacing keeps only Single precision.
    ''' </summary>
    Public WriteOnly Property RingSpacing As Double
        Set(value As Double)
            mRingSpacing = value
        End Set
    End Property

    ''' <summary>
    ''' A positive web thickness also marks a ring as present. Zero or a negative value stores the
    ''' thickness but leaves mRingExists as it was, so 10 followed by 0 still reads as a ring.
    ''' </summary>
    Public WriteOnly Property RingWebT As Double
        Set(ByVal value As Double)
            mRingtw = value
            If value > 0 Then
                mRingExists = True
            End If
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
    ''' The value is compared in upper case. "CODEDATA" opens a window with the calculation text of
    ''' the last run; other values open nothing.
    ''' </summary>
    Public WriteOnly Property DataDisplayContents As String
        Set(ByVal Value As String)
            Select Case UCase(Value)
                Case "REVISIONRECORD"
                Case "CODEDATA"
                    ShowfrmCodeData(mCalcDetails, "Code check detail calculations")
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Stored as Object so it can go straight to the print header routine; Get returns it through
    ''' CStr.
    ''' </summary>
    Public Property RegisteredUser() As String
        Set(ByVal Value As String)
            mRegisteredUser = Value
        End Set
        Get
            RegisteredUser = CStr(mRegisteredUser)
        End Get

    End Property
    Public WriteOnly Property CodeCheckClassError As Boolean
        Set(ByVal value As Boolean)
            mHaveClassInputError = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Creates a new non-modal frmCodeData on every call, so several can be open at once. Text and
    ''' caption are filled after Show and BringToFront.
    ''' </summary>
    Private Sub ShowfrmCodeData(ByRef txt As String, ByRef caption_ As String)
        Dim frm As New frmCodeData
        With frm
            .Show()
            .BringToFront()
            .txtData.Text = txt
            .Text = caption_
        End With
    End Sub

    ''' <summary>
    ''' Stores every argument in its field and runs RecalculateAll at once, so hydrostatic, ring and
    ''' partial-factor properties must already be set. Nsd, MySd, MzSd, MtSd and VSd become mPd,
    ''' mMdy, mMdz, mMdtor and mVd.
    ''' </summary>
    Public Sub InputData(ByRef SectionObject As cSectionProperties, ByVal IsUserFy As Boolean, ByVal Fy As Double, ByVal Grade As String, ByVal Lcolmajor As Double, _
                         ByVal Lcolminor As Double, ByVal Nsd As Double, ByVal MySd As Double, ByVal MzSd As Double, ByVal MtSd As Double, ByVal VSd As Double, _
                         ByVal Cmy As Double, ByVal Cmz As Double, ByVal InputUnits As String, ByVal SteelThicknessCode As String)
        mS = SectionObject
        mIsUserFy = IsUserFy
        mFy = Fy
        mGrade = Grade
        mLcolMajor = Lcolmajor
        mLcolMinor = Lcolminor
        mPd = Nsd
        mMdy = MySd
        mMdz = MzSd
        mMdtor = MtSd
        mVd = VSd
        mCmy = Cmy
        mCmz = Cmz
        mInputunits = InputUnits
        mSteelThicknessCode = SteelThicknessCode
        RecalculateAll()
    End Sub

    ''' <summary>
    ''' Refreshes frmMain from mCC after a successful run, in this order: section panel, error and
    ''' warning lists, unity checks, then the stress summary and hydrostatic notes.
    ''' </summary>
    Private Sub DisplayResults()

        DisplaySectionData()
        DisplayWarnings()
        'is there something to code check?

        If Math.Abs(mPd) > 0.0 Or Math.Abs(mMdy) > 0.0 Or Math.Abs(mMdz) > 0.0 Or Math.Abs(mVd) > 0.0 _
                Or Math.Abs(mMdtor) > 0.0 Or (mApplyHydrostaticLoad And mHaveHydroData) Then
            ' Reached when any design action is non-zero in either sign, or when hydrostatic load
            ' is both requested and loaded. Otherwise the result labels keep whatever an earlier
            ' run wrote.
            DisplayCodeCheckResultsCHS()
        End If
        With frmMain
            .Fyield = mFy 'display steel yield used

            .lblCapacities.Visible = False
            .lblCapacities_1.Visible = False
            .lbl_add_data_1.Text = ""
            .lbl_add_data_2.Text = ""
            .lbl_add_data_3.Text = ""
            .lbl_add_data_4.Text = "Section elastic stresses"
            ' Elastic stresses come from the code check and show two decimals. These labels are
            ' rewritten on every run, even when the unity checks are skipped.
            .lbl_add_data_5.Text = " axial = " & Format(mCC.StressD_fdax, "0.00")
            .lbl_add_data_6.Text = " bend y-y = " & Format(mCC.StressD_fdmy, "0.00")
            .lbl_add_data_7.Text = " bend z-z = " & Format(mCC.StressD_fdmz, "0.00")
            .lbl_add_data_8.Text = " bend max = " & Format(mCC.StressD_fdbres, "0.00")
            .lbl_add_data_9.Text = " shear beam = " & Format(mCC.StressD_fdvb, "0.00")
            .lbl_add_data_10.Text = " shear torsion = " & Format(mCC.StressD_fdvt, "0.00")

            ' The nine capacity labels are set to a single space, so this check shows no capacity
            ' table.
            .lblSecRd_0.Text = " "
            .lblSecRd_1.Text = " "
            .lblSecRd_2.Text = " "
            .lblSecRd_3.Text = " "
            .lblSecRd_4.Text = " "
            .lblSecRd_5.Text = " "
            .lblSecRd_6.Text = " "
            .lblSecRd_7.Text = " "
            .lblSecRd_8.Text = " "

            ' A positive design pressure from the code check means hydrostatic loading took part.
            ' Zero or below leaves the three labels blank, as cleared above.
            If mCC.HydroDesignPressure > 0 Then
                .lbl_add_data_1.Text = "Hydrostatic load applied"
                .lbl_add_data_2.Text = "(13.2-20) p (kPa) = " & Format(mCC.HydroDesignPressure, "0.00")
                If mHydroCapForceIsInPd <> 0 Then
                    .lbl_add_data_3.Text = "Cap load is in P"
                Else
                    .lbl_add_data_3.Text = "Cap load is not in P"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes section geometry and properties to frmMain. All four shape pictures are hidden first,
    ''' then only the one for "I", "[", "[]" or "O" is shown; any other shape code leaves all four
    ''' hidden.
    ''' </summary>
    Private Sub DisplaySectionData()

        ' Scientific format for the larger properties (area, second moments, moduli), where fixed
        ' decimals would be unreadable.
        Dim forma As String = "00.00E+00"
        Dim txt As String

        With frmMain
            .lblsection.Text = mS.ID
            .lblGrade.Text = mGrade
            .lbl_Fy.Text = CStr(mCC.Fy)
            .imgShape_0.Visible = False
            .imgShape_1.Visible = False
            .imgShape_2.Visible = False
            .imgShape_3.Visible = False
            Select Case mS.Shape
                Case "I"
                    .imgShape_0.Visible = True
                Case "["
                    .imgShape_1.Visible = True
                Case "[]"
                    .imgShape_2.Visible = True
                Case "O"
                    .imgShape_3.Visible = True
            End Select

            .lbl_sec_data_0.Text = "Moduli         y-y                  z-z"
            .lbl_sec_data_16.Text = "Ze"
            .lbl_sec_data_17.Text = "Zp"
            ' Tubular sections show diameter, wall thickness and D/t; every other shape shows
            ' depth, flange width, flange thickness and web thickness. For D = 500 and t = 10, D/t
            ' is 50.
            If mS.Shape = "O" Then
                txt = "D = " & CStr(mS.Depth)
                .lbl_sec_data_1.Text = txt
                txt = "t = " & CStr(mS.tweb)
                .lbl_sec_data_2.Text = txt
                txt = "D / t  = " & Format(mS.Depth / mS.tweb, "##.#")
                .lbl_sec_data_3.Text = txt
            Else
                txt = "D = " & CStr(mS.Depth)
                .lbl_sec_data_1.Text = txt
                txt = "B = " & CStr(mS.Bflange)
                .lbl_sec_data_2.Text = txt
                txt = "T = " & CStr(mS.Tflange)
                .lbl_sec_data_3.Text = txt
                txt = "tw = " & CStr(mS.tweb)
                .lbl_sec_data_4.Text = txt
            End If
            txt = "Area = " & Format(mS.Area, forma)
            .lbl_sec_data_5.Text = txt
            ' Iy is filled from Ixx and Iz from Iyy, so the section's x-x axis is reported here as
            ' y-y.
            txt = "Iy = " & Format(mS.Ixx, forma)
            .lbl_sec_data_6.Text = txt
            txt = "Iz = " & Format(mS.Iyy, forma)
            .lbl_sec_data_7.Text = txt
            ' Only the label names change with shape: iy/iz for "I" and "[", ry/rz otherwise. The
            ' values are rxx and ryy in both cases.
            If mS.Shape = "I" Or mS.Shape = "[" Then
                txt = "iy = " & Format(mS.rxx, "####.## ")
                .lbl_sec_data_8.Text = txt
                txt = "iz = " & Format(mS.ryy, "####.## ")
                .lbl_sec_data_9.Text = txt
            Else
                txt = "ry = " & Format(mS.rxx, "####.## ")
                .lbl_sec_data_8.Text = txt
                txt = "rz = " & Format(mS.ryy, "####.## ")
                .lbl_sec_data_9.Text = txt
            End If

            ' Area times 7850, divided by 1,000,000, gives the kg/m figure; an area of 10,000
            ' gives 78.5 kg/m.
            txt = "section weight = " & Format(mS.Area * 7850.0 / 1000000.0, "0.0") & " kg/m"
            .lbl_sec_data_13.Text = txt
            ' Elastic moduli Zxx and Zyy fill the Ze row; plastic moduli Sxx and Syy fill the Zp
            ' row.
            txt = Format(mS.Zxx, forma)
            .lbl_sec_data_11.Text = txt
            txt = Format(mS.Zyy, forma)
            .lbl_sec_data_12.Text = txt
            txt = Format(mS.Sxx, forma)
            .lbl_sec_data_14.Text = txt
            txt = Format(mS.Syy, forma)
            .lbl_sec_data_15.Text = txt
        End With
    End Sub

    ''' <summary>
    ''' Fills the results panel from the unity ratios in mCC. The shear row always appears. The
    ''' interaction rows depend on the sign of mPd and on the hydrostatic flag, and the (13.4-18)
    ''' and ring rows depend on values from the code check.
    ''' </summary>
    Private Sub DisplayCodeCheckResultsCHS()
        Dim sum As Double
        With frmMain
            .lbl_res_0.Text = "13.2.5 Shear"

            ' section shear
            .lbl_res_1.Text = "(13.2-17)   Um,b       = "
            .lbl_res_2.Text = Format(mCC.ir10, "0.00")
            .lbl_res_3.Text = "(13.2-19)   Um,t       = "
            .lblVy_IR.Text = Format(mCC.ir11, "0.00")
            ' One indicator covers both shear ratios by judging the larger one; 0.62 and 1.04 give
            ' 1.04, which fails.
            PassFail(.lblPass_Fail_0, Math.Max(mCC.ir10, mCC.ir11))

            ' Only a strictly negative axial force counts as tension; zero falls into the
            ' compression branch.
            If mPd < 0 Then 'member in tension
                If Not mApplyHydrostaticLoad Then
                    ' code checks for axial tension and bending
                    .lbl_res_4.Text = "13.3.2 Axial Tension and bending"
                    .lbl_res_5.Text = "(13.3-2)"

                    ' The interaction is shown and judged as the plain sum of two terms; 0.55 +
                    ' 0.30 = 0.85 passes.
                    sum = mCC.ir1 + mCC.ir2
                    .lbl_res_6.Text = ""
                    .lbl_res_7.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir2, "0.00") & " = "
                    .lbl_res_9.Text = Format(sum, "0.00")
                    PassFail(.lblPass_Fail_1, sum)

                Else

                    .lbl_res_4.Text = "13.4.2 Axial, Tension, bend && hydro"
                    sum = mCC.ir1 + mCC.ir2
                    .lbl_res_5.Text = "(13.4-12)"

                    .lbl_res_7.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir2, "0.00") & " = "
                    .lbl_res_9.Text = Format(sum, "0.00")
                    PassFail(.lblPass_Fail_1, sum)

                    .lbl_res_16.Text = "13.2.6.2 Hoop buckling"
                    ' Hoop buckling appears only with hydrostatic load, and ir15 is judged
                    ' directly against 1.0 rather than summed.
                    Dim fphb_Rd As Double = mCC.ir15
                    .lbl_res_17.Text = "(13.2-22)"
                    .lbl_res_18.Text = "fh*gR,h/"
                    .lbl_res_19.Text = "fh ="
                    .lbl_res_20.Text = Format(fphb_Rd, "0.00")
                    PassFail(.lblPass_Fail_3, fphb_Rd)


                End If

            Else 'member in compression
                If Not mApplyHydrostaticLoad Then
                    ' code checks for compression and bending
                    .lbl_res_4.Text = "13.3.3 Axial compression and bending"
                    .lbl_res_5.Text = "(13.3-7)"
                    ' Two interaction equations follow, each with its own indicator, so either can
                    ' fail while the other passes.
                    sum = mCC.ir1 + mCC.ir2
                    .lbl_res_6.Text = ""
                    .lbl_res_7.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir2, "0.00") & " = "
                    .lbl_res_9.Text = Format(sum, "0.00")
                    PassFail(.lblPass_Fail_1, sum)

                    .lbl_res_11.Text = "(13.3-8)"
                    sum = mCC.ir3 + mCC.ir4

                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = Format(mCC.ir3, "0.00") & " + "
                    .lbl_res_14.Text = Format(mCC.ir4, "0.00") & " = "
                    .lbl_res_15.Text = Format(sum, "0.00")
                    PassFail(.lblPass_Fail_2, sum)
                Else
                    ' The hydrostatic compression case uses the same two-sum layout with different
                    ' equation labels, plus the hoop buckling row.
                    .lbl_res_4.Text = "13.4.3 Axial Comp, bend && hydro"
                    sum = mCC.ir1 + mCC.ir2
                    .lbl_res_5.Text = "(13.4-19)"
                    .lbl_res_7.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir2, "0.00") & " = "
                    .lbl_res_9.Text = Format(sum, "0.00")
                    PassFail(.lblPass_Fail_1, sum)

                    .lbl_res_11.Text = "(13.4-20)"
                    sum = mCC.ir3 + mCC.ir4
                    .lbl_res_13.Text = Format(mCC.ir3, "0.00") & " + "
                    .lbl_res_14.Text = Format(mCC.ir4, "0.00") & " = "
                    .lbl_res_15.Text = Format(sum, "0.00")
                    PassFail(.lblPass_Fail_2, sum)

                    .lbl_res_16.Text = "13.2.6.2 Hoop buckling"
                    Dim fhb_Rd As Double = mCC.ir15
                    .lbl_res_17.Text = "(13.2-31) "
                    .lbl_res_18.Text = "fh*gR,h/"
                    .lbl_res_19.Text = "fh = "
                    .lbl_res_20.Text = Format(fhb_Rd, "0.00")
                    PassFail(.lblPass_Fail_3, fhb_Rd)

                End If
            End If

            ' Shown only when mCC.Hydro_13_4_17_Used is set. The sum ir5 + ir6 is judged against
            ' 1.0 like the other rows.
            If mCC.Hydro_13_4_17_Used Then
                Dim ir_Value_Hydro As Double
                ir_Value_Hydro = mCC.ir5 + mCC.ir6
                .lbl_res_27.Text = "fx > 0.5*fhe/gR,h, fxe/gR,c > 0.5*fhe/gR,h"
                .lbl_res_28.Text = "(13.4-18)"

                .lbl_res_29.Text = Format(mCC.ir5, "0.00") & " + "
                .lbl_res_30.Text = Format(mCC.ir6, "0.00") & " = "
                .lbl_res_31.Text = Format(ir_Value_Hydro, "0.00")
                PassFail(.lblPass_Fail_5, ir_Value_Hydro)


            End If

            ' A ring ratio of zero or less means no ring result is shown and the row keeps its
            ' previous text; positive values are judged against 1.0.
            Dim ring_ir As Double = mCC.ir20
            If ring_ir > 0 Then
                .lbl_res_32.Text = "(13.2-33,34)"
                .lbl_res_34.Text = "Ic/Iring"
                .lbl_res_35.Text = "="
                .lbl_res_36.Text = Format(ring_ir, "#0.00")
                PassFail(.lblPass_Fail_6, ring_ir)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears the error list, then flags Cm values outside the range above 0 to 1.0 and a D/t above
    ''' 120. Each failure adds a line and sets DataError, and a beep follows if any failed. D = 1000
    ''' with t = 8 gives 125 and is rejected; exactly 120 passes.
    ''' </summary>
    Private Sub CheckInputData(ByRef DataError As Boolean)
        DataError = False

        DisplayListError(frmMain.lstErrors, "CLEAR")
        ' A Cm of exactly 1.0 is accepted and exactly 0 is rejected.
        If mCmz <= 0.0 Or mCmy <= 0.0 Or mCmz > 1.0 Or mCmy > 1.0 Then
            DisplayListError(frmMain.lstErrors, "Cm(z,y) is  < 0   or > 1.0")
            DataError = True
        End If
        If mS.Depth / mS.tweb > 120 Then
            DisplayListError(frmMain.lstErrors, "D/t > 120")
            DataError = True
        End If

        If mS.tweb < 6 Then

        End If
        If mS.Shape = "O" Then

        End If
        If DataError Then Beep()
    End Sub


    ''' <summary>
    ''' Runs validation, yield selection, code check and display in that order. mFy must be final
    ''' before CreateCodeCheckObject copies it, and mCC must be rebuilt before DisplayResults reads
    ''' it.
    ''' </summary>
    Public Sub RecalculateAll()
        Dim DataError As Boolean

        Dim st As New cSteelYield

        ' On an input error the method returns before mCalcDetails is cleared (a user Fy error:
        ' just after) and before the display is redrawn, so the previous results stay on screen.
        CheckInputData(DataError)
        If DataError Then Exit Sub
        mCalcDetails = ""
        If mIsUserFy Then
            ' The user yield must be above 100 and at most 800; 100 itself is rejected, 800 is
            ' accepted.
            If mFy <= 100 Or mFy > 800 Then
                DisplayListError(frmMain.lstErrors, "Fy is < 100   or > 800")
                DataError = True
            End If
        Else 'get Fy by grade and thickness
            st = New cSteelYield
            st.OutputUnits = "UK"
            st.Grade = mGrade
            'set thickness for chosen section - web if box or chs section
            Select Case mS.Shape
                Case "O"
                    st.thickness = CSng(mS.tweb)
                Case Else
                    st.thickness = CSng(mS.Tflange)
            End Select
            ' The thickness is multiplied by 25.4 whenever the section's units are anything but
            ' "mm", so 0.5 becomes 12.7.
            If mS.Units <> "mm" Then st.thickness *= 25.4
            'get input data steel type code
            '----------------------------------------------------------
            Select Case mSteelThicknessCode   'check user input
                Case "US"
                    mFy = st.FyByMaterialCode("AISC")

                Case "EN"
                    mFy = st.FyByMaterialCode("EN10025")

                Case "BS"
                    mFy = st.FyByMaterialCode("BS5950_2000")

                Case "NK"
                    mFy = st.FyByMaterialCode("NORSOK")

                Case Else
                    ' An unknown code only shows a message. The run continues with mFy unchanged
                    ' from its last value.
                    MsgBox("Steel Fy by thickness not set.", MsgBoxStyle.Critical)
            End Select
        End If
        If DataError Then Exit Sub

        ' A new object is built on every run, so no result from an earlier check carries into this
        ' one.
        CreateCodeCheckObject()

        mCC.CodeCheck()

        mCalcDetails = mCC.CalcDetails
        DisplayResults()


        '------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Copies the input fields into a fresh cBSEN19902. HaveALSload is always False, and the Single
    ''' hydrostatic cap flag is turned back into a Boolean by testing &lt;&gt; 0.
    ''' </summary>
    Private Sub CreateCodeCheckObject()
        mCC = New cBSEN19902
        With mCC
            .Section = mS
            .Pdaxial = mPd
            .MdMajor = mMdy
            .MdMinor = mMdz
            .MdTorsion = mMdtor
            .VSd = mVd
            .HaveALSload = False
            .ApplyHydrostaticLoad = mApplyHydrostaticLoad
            .WaveLength = mWaveL
            .WaveHeight = mWaveH
            .StillWaterDepth = mSWD
            .MemberDepth = mMemberDepth
            .GammafG1 = mGammafG1
            .ApplyHydrostaticLoad = mApplyHydrostaticLoad
            .HydrostaticCapForceIsInPd = (mHydroCapForceIsInPd <> 0)
            .GammaRt = mGammaRt
            .GammaRc = mGammaRc
            .GammaRb = mGammaRb
            .GammaRv = mGammaRv
            .GammaRh = mGammaRh
            .RingSpacing = mRingSpacing
            .RingType = mRingType
            .RingWebT = mRingtw
            .RingWebD = mRingWebD
            .RingFlangeT = mRingTf
            .RingFlangeB = mRingBf
            .Cmy = mCmy
            .Cmz = mCmz
            .LcolY = mLcolMajor
            .LcolZ = mLcolMinor
            .Fy = mFy
        End With
    End Sub
    ''' <summary>
    ''' Reads a file laid out by SaveInputData: two header lines, section ID, the rolled line, shape
    ''' code, four dimensions and seven section properties, each parsed with Val, which gives 0 for
    ''' non-numeric text. It then scans the rest for the yield stress and pushes ID and Fy to
    ''' frmMain. Lengths and loads in the file are not restored.
    ''' </summary>
    Public Sub RestoreInputData(ByVal fname As String)
        ' Input Buffer format:
        ' Control buffer
        Dim buf As String
        Dim IFile As Short          ' Integer for file id
        Dim i As Short

        IFile = FreeFile()
        FileOpen(IFile, fname, OpenMode.Input)
        ' The two header lines are read and discarded whatever they contain; they are not checked
        ' for the "*" marker.
        buf = LineInput(IFile)

        buf = LineInput(IFile)

        buf = LineInput(IFile)             ' section name
        mS.ID = RTrim(LTrim(buf))
        buf = LineInput(IFile)
        ' section description
        buf = RTrim(LTrim(Mid(buf, 11, 20)))
        Select Case UCase(buf)
            Case "TRUE"
                mRolled = True
                mWelded = False
                frmMain.optManufacture_0.Checked = True
                frmMain.optManufacture_1.Checked = False
            Case "FALSE"
                mRolled = False
                mWelded = True
                frmMain.optManufacture_0.Checked = False
                frmMain.optManufacture_1.Checked = True
        End Select
        buf = LineInput(IFile)          ' shape code
        mS.Shape = RTrim(LTrim(buf))

        ' Dimensions come in the saved order: depth, flange width, flange thickness, web
        ' thickness.
        buf = LineInput(IFile)
        mS.Depth = Val(buf)
        buf = LineInput(IFile)
        mS.Bflange = Val(buf)
        buf = LineInput(IFile)
        mS.Tflange = Val(buf)
        buf = LineInput(IFile)
        mS.tweb = Val(buf)

        buf = LineInput(IFile)
        mS.Area = Val(buf)
        buf = LineInput(IFile)
        ' The lines SaveInputData wrote from Ixx and Iyy are read back into Imajor and Iminor.
        mS.Imajor = Val(buf)
        buf = LineInput(IFile)
        mS.Iminor = Val(buf)
        buf = LineInput(IFile)
        mS.Sxx = Val(buf)
        buf = LineInput(IFile)
        mS.Syy = Val(buf)
        buf = LineInput(IFile)
        mS.Jtorsion = Val(buf)
        buf = LineInput(IFile)
        mS.Iwarping = Val(buf)


        '--------------------
        ' user defined Fy
        i = 0
        ' Lines starting with "*" are skipped and not counted. The first eight other lines are
        ' skipped too. From the ninth on, every such line sets mFy, so the last one wins; with
        ' eight or fewer such lines mFy keeps its earlier value.
        Do
            buf = LineInput(IFile)
            If Left(LTrim(buf), 1) = "*" Then
            Else
                If i <= 7 Then
                    i = i + 1                          'ignore up to line 8
                ElseIf i = 8 Then

                    ' In SaveInputData's layout the eight counted lines are Lb, Lyy, Lzz, ASF,
                    ' Nsd, MySd, MzSd and Vsd, which makes the Fy line ninth. Its prefix "Fy     =
                    ' " is nine characters long, so the number starts at column 10.
                    mFy = Val(Mid(buf, 10, 20))
                End If
            End If

        Loop Until EOF(IFile)

        FileClose(IFile)

        ' The Fy text box is enabled and both Fy displays are set from the restored value.
        frmMain.lblsection.Text = mS.ID
        frmMain.txt_Fy.Enabled = True
        frmMain.txt_Fy.Text = CStr(mFy)
        frmMain.lbl_Fy.Text = CStr(mFy)
    End Sub
    ''' <summary>
    ''' Overwrites the file with two "*" comment lines, the section block, lengths, a "* loads"
    ''' marker and the design actions, ending with the yield stress. This order must stay matched to
    ''' RestoreInputData's fixed reads and its count of eight non-comment lines before Fy.
    ''' </summary>
    Public Sub SaveInputData(ByVal fname As String)
        Dim ifile As Short
        ifile = FreeFile()

        FileOpen(ifile, fname, OpenMode.Output)
        With mS
            PrintLine(ifile, "* file = " & fname)

            PrintLine(ifile, "* data - AISC/API - LRFD ")

            PrintLine(ifile, .ID)

            ' TAB(11) puts the rolled flag at column 11, where RestoreInputData reads it with
            ' Mid(buf, 11, 20).
            PrintLine(ifile, .Descriptor, TAB(11), mRolled)
            PrintLine(ifile, .Shape)                          ' shape code

            PrintLine(ifile, .Depth)
            PrintLine(ifile, .Bflange)
            PrintLine(ifile, .Tflange)
            PrintLine(ifile, .tweb)
            PrintLine(ifile, .Area)
            PrintLine(ifile, .Ixx)
            PrintLine(ifile, .Iyy)
            PrintLine(ifile, .Sxx)
            PrintLine(ifile, .Syy)
            PrintLine(ifile, .Jtorsion)
            PrintLine(ifile, .Iwarping)
        End With

        PrintLine(ifile, "Lb     = " & CStr(mLb))
        PrintLine(ifile, "Lyy    = " & CStr(mLcolMajor))
        PrintLine(ifile, "Lzz    = " & CStr(mLcolMinor))
        ' ASF is written with no value, but it still counts as one of the lines RestoreInputData
        ' skips before Fy.
        PrintLine(ifile, "ASF    = ")
        PrintLine(ifile, "* loads ")

        PrintLine(ifile, "Nsd    = " & CStr(mPd))
        PrintLine(ifile, "MySd   = " & CStr(mMdy))
        PrintLine(ifile, "MzSd   = " & CStr(mMdz))
        PrintLine(ifile, "Vsd    = " & CStr(mVd))
        PrintLine(ifile, "Fy     = " & CStr(mFy))

        FileClose(ifile)
    End Sub

    ''' <summary>
    ''' Lets the user pick a printer, asks for calc-sheet details, then previews or prints through
    ''' Print_Output. Cancelling either dialog returns before the page handler is attached, so
    ''' nothing needs removing on that path.
    ''' </summary>
    Public Sub PrintOutput(ByVal dlgPrint As PrintDialog, ByVal dlgPrintPreview As PrintPreviewDialog, ByVal IsPrintPreview As Boolean)
        Dim newprint As New PrintDocument
        newprint.PrintController = New StandardPrintController
        'allow user to change printer
        If dlgPrint.ShowDialog() = DialogResult.OK Then
            newprint.PrinterSettings.PrinterName = dlgPrint.PrinterSettings.PrinterName
            ' Margins are in hundredths of an inch: left 40, top 15, right and bottom 10.
            newprint.DefaultPageSettings.Margins = New Printing.Margins(40, 10, 15, 10)
            newprint.OriginAtMargins = True
        Else
            newprint = Nothing
            Exit Sub
        End If
        If Not AskCalcSheetData() Then Exit Sub
        ' print page handler
        AddHandler newprint.PrintPage, AddressOf Print_Output

        ' preview or print
        If IsPrintPreview Then
            dlgPrintPreview.Document = newprint
            dlgPrintPreview.UseAntiAlias = True
            dlgPrintPreview.WindowState = FormWindowState.Maximized
            dlgPrintPreview.ShowDialog()

        Else
            newprint.Print()
        End If

        ' remove handler so can repeat printing
        RemoveHandler newprint.PrintPage, AddressOf Print_Output

    End Sub

    ''' <summary>
    ''' PrintPage handler for a single sheet. It draws the header, then the load, section and result
    ''' blocks, each moving y down through its ByRef argument, then three footer lines.
    ''' e.HasMorePages is never set, so the output is always one page.
    ''' </summary>
    Public Sub Print_Output(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim s As Integer, y, dy As Single, h As Single
        Dim font As Font, font_bold As Font

        ' When the header routine returns False the page body is not drawn. On True the body
        ' starts 170 units down.
        If General1.PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then
            y = 170
        Else
            Exit Sub
        End If

        ' The printable width is split into ten equal columns. With 750 units of width, w = 75 and
        ' w_4 sits 300 units right of the margin start.
        Dim w As Integer = e.MarginBounds.Width / 10
        s = e.MarginBounds.X       'start of co-ordinates
        Dim w_1 As Single = s + w
        Dim w_2 As Single = s + 2 * w
        Dim w_3 As Single = s + 3 * w
        Dim w_4 As Single = s + 4 * w
        Dim w_5 As Single = s + 5 * w
        Dim w_6 As Single = s + 6 * w
        Dim w_7 As Single = s + 7 * w
        Dim w_8 As Single = s + 8 * w
        Dim w_9 As Single = s + 9 * w
        font = New Font("Courier New", 10, FontStyle.Regular)
        font_bold = New Font("Courier New", 10, FontStyle.Bold)
        h = font.GetHeight(e.Graphics)
        'set print location
        Dim pt As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)


        e.Graphics.DrawString("Code check to " & mCC.Title, font_bold, System.Drawing.Brushes.Black, s, y)
        y += h

        PrintLoadData(e, y)
        PrintSectionData(e, y)
        PrintCodeCheckResultsCHS(e, y)

        'print footer
        h = font.GetHeight(e.Graphics)
        ' The footer position ignores y and always starts four line heights above the bottom
        ' margin.
        y = e.MarginBounds.Bottom - 4 * h
        e.Graphics.DrawString(General1.Footer1, font, Brushes.Black, e.MarginBounds.Left, y)
        y += h
        e.Graphics.DrawString(General1.Footer2, font, Brushes.Black, e.MarginBounds.Left, y)
        y += h

        e.Graphics.DrawString(General1.Footer3, font, Brushes.Black, e.MarginBounds.Left, y)
    End Sub

    ''' <summary>
    ''' Prints the design stresses and both shear ratios, then either the hydrostatic block or the
    ''' plain tension or compression interactions, then a verdict line. The verdict comes from
    ''' mCC.MemberPassesUnityChecks, not from the sums drawn here.
    ''' </summary>
    Private Sub PrintCodeCheckResultsCHS(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        Dim s As Integer
        Dim dy As Single, h As Single
        Dim font As Font, font_italic As Font, font_bold_underline As Font, font_bold As Font
        Dim w As Integer = e.MarginBounds.Width / 10
        s = e.MarginBounds.X       'start of co-ordinates
        Dim w_1 As Single = s + w
        Dim w_2 As Single = s + 2 * w
        Dim w_3 As Single = s + 3 * w
        Dim w_4 As Single = s + 4 * w
        Dim w_5 As Single = s + 5 * w
        Dim w_6 As Single = s + 6 * w
        Dim w_7 As Single = s + 7 * w
        Dim w_8 As Single = s + 8 * w
        Dim w_9 As Single = s + 9 * w
        font = New Font("Courier New", 10, FontStyle.Regular)
        font_bold = New Font("Courier New", 10, FontStyle.Bold)
        font_italic = New Font("Courier New", 10, FontStyle.Italic)
        font_bold_underline = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)

        h = font.GetHeight(e.Graphics)
        'set print location
        Dim pt As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        ' Filled by the branches below, or by the hydrostatic printer through ByRef; they are used
        ' only for the drawn text.
        Dim sum1 As Double = 0.0
        Dim sum2 As Double = 0.0
        Dim sum3 As Double = 0.0
        Dim sum4 As Double = 0.0
        Dim sum5 As Double = 0.0

        e.Graphics.DrawString("Section stress under design loads   (MPa)", font_bold, Brushes.Black, s, y)
        y += h
        e.Graphics.DrawString("fax  = " & Format(mCC.StressD_fdax, "0.00"), font, Brushes.Black, s, y)
        e.Graphics.DrawString("fmy = " & Format(mCC.StressD_fdmy, "0.00"), font, Brushes.Black, w_4, y)
        e.Graphics.DrawString("fmz = " & Format(mCC.StressD_fdmz, "0.00"), font, Brushes.Black, w_6, y)

        y += h
        e.Graphics.DrawString("fv, b  = " & Format(mCC.StressD_fdvb, "0.00"), font, Brushes.Black, s, y)
        e.Graphics.DrawString("fv, t  = " & Format(mCC.StressD_fdvt, "0.00"), font, Brushes.Black, w_4, y)

        y += 2 * h

        e.Graphics.DrawString("Code check results", font_bold, Brushes.Black, s, y)
        y += h
        e.Graphics.DrawString("13.2.5 Shear", font_italic, Brushes.Black, s, y)
        y += h
        e.Graphics.DrawString("(13.2-17)", font, Brushes.Black, s, y)
        e.Graphics.DrawString("Um, b  = " & Format(mCC.ir10, "0.00"), font, Brushes.Black, w_2, y)
        y += h
        e.Graphics.DrawString("(13.2-19)", font, Brushes.Black, s, y)
        e.Graphics.DrawString("Um, t  = " & Format(mCC.ir11, "0.00"), font, Brushes.Black, w_2, y)
        y += 2 * h
        ' Hydrostatic loading replaces the 13.3 interaction block entirely, for tension and
        ' compression alike.
        If mApplyHydrostaticLoad Then
            PrintCodeCheckResultsCHShydro(e, y, sum1, sum2, sum3, sum4, sum5)
            y += h
        Else

            ' Only a strictly negative axial force takes the tension branch, matching the screen
            ' display.
            If mPd < 0 Then 'member in tension

                ' code checks for axial tension and bending
                e.Graphics.DrawString("13.3.2 Axial Tension and bending without hydro", font_italic, Brushes.Black, s, y)
                y += h
                sum1 = mCC.ir1 + mCC.ir2
                e.Graphics.DrawString("(13.3-2)    ", font, Brushes.Black, s, y)
                Dim txt As String = Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00")
                e.Graphics.DrawString(txt, font, Brushes.Black, w_1, y)

            Else 'member in compression

                ' code checks for compression and bending
                e.Graphics.DrawString("13.3.3  Axial Compression and bending without hydro", font_italic, Brushes.Black, s, y)
                y += h
                ' Cm values are printed only in the compression branch, where the bending terms
                ' use them.
                e.Graphics.DrawString("Cmy = " & Format(mCmy, "0.00") & "       Cmz = " & Format(mCmz, "0.00"), font, Brushes.Black, s, y)
                y += h
                sum1 = mCC.ir1 + mCC.ir2
                e.Graphics.DrawString("(13.3-7)", font, Brushes.Black, s, y)
                Dim txt As String = Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00")
                e.Graphics.DrawString(txt, font, Brushes.Black, w_1, y)
                y += h
                sum2 = mCC.ir3 + mCC.ir4
                e.Graphics.DrawString("(13.3-8)", font, Brushes.Black, s, y)
                txt = Format(mCC.ir3, "0.00") & " + " & Format(mCC.ir4, "0.00") & " = " & Format(sum2, "0.00")
                e.Graphics.DrawString(txt, font, Brushes.Black, w_1, y)
                y += h
            End If
        End If
        ' output summary of results
        y += 2 * h

        If mCC.MemberPassesUnityChecks Then
            e.Graphics.DrawString("Section O.K.    use  " & mS.UserDescription, font_bold_underline, Brushes.Black, w_4, y)
        Else
            e.Graphics.DrawString("Section fails", font_bold_underline, Brushes.Black, w_4, y)
        End If

    End Sub

    ''' <summary>
    ''' Draws the 13.4 interaction checks for hydrostatic loading, always followed by hoop buckling
    ''' and the ring stiffener result. It hands its sums back through the ByRef arguments.
    ''' </summary>
    Private Sub PrintCodeCheckResultsCHShydro(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single, ByRef sum1 As Double, ByRef sum2 As Double, ByRef sum3 As Double, ByRef sum4 As Double, ByRef sum5 As Double)
        Dim s As Integer, h As Single
        Dim font As Font, font_italic As Font, font_bold_underline As Font
        Dim w As Integer = e.MarginBounds.Width / 10
        s = e.MarginBounds.X       'start of co-ordinates
        Dim w_1 As Single = s + w
        Dim w_2 As Single = s + 2 * w
        Dim w_3 As Single = s + 3 * w
        Dim w_4 As Single = s + 4 * w
        Dim w_5 As Single = s + 5 * w
        Dim w_6 As Single = s + 6 * w
        Dim w_7 As Single = s + 7 * w
        Dim w_8 As Single = s + 8 * w
        Dim w_9 As Single = s + 9 * w
        font = New Font("Courier New", 10, FontStyle.Regular)
        font_italic = New Font("Courier New", 10, FontStyle.Italic)
        font_bold_underline = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)

        h = font.GetHeight(e.Graphics)
        'set print location
        Dim pt As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        If mPd < 0 Then  'member in tension
            ' code checks for axial tension, bending and hydrostatic
            e.Graphics.DrawString("13.4.2 axial tension and bending with hydrostatic loading.", font_italic, Brushes.Black, s, y)
            y += h
            ' Tells the reader whether the axial load already contains the end cap force, using
            ' the <> 0 test on the Single flag.
            If mHydroCapForceIsInPd <> 0 Then
                e.Graphics.DrawString("  hydro end load is in design axial load", font_italic, Brushes.Black, s, y)
            Else
                e.Graphics.DrawString("  hydro end load is not in design axial load", font_italic, Brushes.Black, s, y)
            End If
            y += h
            sum1 = mCC.ir1 + mCC.ir2
            e.Graphics.DrawString("(13.4-12)", font, Brushes.Black, s, y)
            Dim txt As String = Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00")
            e.Graphics.DrawString(txt, font_italic, Brushes.Black, w_1, y)
            y += h
        Else

            ' code checks for axial compression and bending
            Dim txt As String
            txt = "Cmy = " & Format(mCmy, "0.00") & "       Cmz = " & Format(mCmz, "0.00")
            e.Graphics.DrawString(txt, font, Brushes.Black, s, y)
            y += h
            e.Graphics.DrawString("13.4.3 axial compression and bending with hydrostatic loading.", font_italic, Brushes.Black, s, y)
            y += h
            If mHydroCapForceIsInPd <> 0 Then
                e.Graphics.DrawString("  hydro end load is in design axial load", font_italic, Brushes.Black, s, y)
            Else
                e.Graphics.DrawString("  hydro end load is not in design axial load", font_italic, Brushes.Black, s, y)
            End If
            y += h
            sum1 = mCC.ir1 + mCC.ir2
            sum2 = mCC.ir3 + mCC.ir4
            ' (13.4-19) is drawn only when its sum is positive; (13.4-20) is always drawn.
            If sum1 > 0 Then
                e.Graphics.DrawString("(13.4-19)", font, Brushes.Black, s, y)
                txt = Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00")
                e.Graphics.DrawString(txt, font, Brushes.Black, w_2, y)
                y += h
            End If
            e.Graphics.DrawString("(13.4-20)", font, Brushes.Black, s, y)
            txt = Format(mCC.ir3, "0.00") & " + " & Format(mCC.ir4, "0.00") & " = " & Format(sum2, "0.00")
            e.Graphics.DrawString(txt, font, Brushes.Black, w_2, y)
            y += h
        End If
        ' 13.4.2 7 0r 13.4.3 (8)
        If mCC.Hydro_13_4_17_Used Then
            ' This extra interaction appears only when the code check sets Hydro_13_4_17_Used,
            ' separated from the rows above by a blank line.
            y += h
            sum5 = mCC.ir5 + mCC.ir6
            e.Graphics.DrawString("fx > 0.5 * fhe / gR,h & fxe/gR,c > 0.5 * fhe/gR,h", font_italic, Brushes.Black, s, y)
            y += h
            e.Graphics.DrawString("(13.4-18)", font, Brushes.Black, s, y)
            Dim txt As String
            txt = Format(mCC.ir5, "0.00") & " + " & Format(mCC.ir6, "0.00") & " = " & Format(sum5, "0.00")
            e.Graphics.DrawString(txt, font, Brushes.Black, w_2, y)
            y += h
        End If

        y += h
        e.Graphics.DrawString("13.2.6.2 hoop buckling", font_italic, Brushes.Black, s, y)
        y += h

        sum3 = mCC.ir15
        e.Graphics.DrawString("(13.2-22)", font, Brushes.Black, s, y)
        e.Graphics.DrawString("fp /(gM,h * fh.Rd)  = " & Format(sum3, "0.00"), font, Brushes.Black, w_2, y)
        y += h
        y += h
        e.Graphics.DrawString("13.2.6.3 Ring stiffener design", font_italic, Brushes.Black, s, y)
        y += h
        ' Ring presence here comes from the code check object, not from this class's mRingExists.
        If mCC.RingExists Then
            sum4 = mCC.ir20
            e.Graphics.DrawString("(13.2-33,34)", font, Brushes.Black, s, y)
            e.Graphics.DrawString("Ic/Iring  = " & Format(sum4, "0.00"), font, Brushes.Black, w_2, y)
        Else
            e.Graphics.DrawString("No rings used", font, Brushes.Black, s, y)
        End If
        y += 2 * h

    End Sub

    ''' <summary>
    ''' Prints yield, geometry, properties and slenderness as for a tubular section: Depth is
    ''' labelled Dia, tweb is the wall, and one set of moduli stands for both axes. Ring data
    ''' follows when hydrostatic load is applied.
    ''' </summary>
    Private Sub PrintSectionData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        Dim s As Integer
        Dim dy As Single, h As Single
        Dim font As Font, font_bold As Font

        Dim w As Integer = e.MarginBounds.Width / 10
        s = e.MarginBounds.X       'start of co-ordinates
        Dim w_1 As Single = s + w
        Dim w_2 As Single = s + 2 * w
        Dim w_3 As Single = s + 3 * w
        Dim w_4 As Single = s + 4 * w
        Dim w_5 As Single = s + 5 * w
        Dim w_6 As Single = s + 6 * w
        Dim w_7 As Single = s + 7 * w
        Dim w_8 As Single = s + 8 * w
        Dim w_9 As Single = s + 9 * w
        font = New Font("Courier New", 10, FontStyle.Regular)
        font_bold = New Font("Courier New", 10, FontStyle.Bold)
        h = font.GetHeight(e.Graphics)
        'set print location
        Dim pt As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        Dim wght As Double = mS.Area * 7850.0 / 1000000
        With mS
            ' print section data
            e.Graphics.DrawString("Section data ", font_bold, Brushes.Black, s, y)
            Dim txt As String

            ' The grade is printed only when the yield came from a table lookup.
            If mIsUserFy Then
                txt = "    Fy =" & Format(mFy, "0.0 MPa")
            Else
                txt = "    Grade : " & mGrade & "    Fy =" & Format(mFy, "0.0 MPa")
            End If
            e.Graphics.DrawString(txt, font, Brushes.Black, w_2, y)
            y += h
            e.Graphics.DrawString("Dia  = " & Format(.Depth, "0.0"), font, Brushes.Black, s, y)
            e.Graphics.DrawString("t.wall = " & Format(.tweb, "0.0"), font, Brushes.Black, w_3, y)
            e.Graphics.DrawString("D / t = " & Format(.Depth / .tweb, "####.#"), font, Brushes.Black, w_5, y)
            y += h
            e.Graphics.DrawString("Area = " & Format(mS.Area, "###,### "), font, Brushes.Black, s, y)
            e.Graphics.DrawString("w = " & Format(wght, "0"), font, Brushes.Black, w_3, y)
            y += h

            e.Graphics.DrawString("Ix,y = " & Format(mS.Ixx, "###0.0 "), font, Brushes.Black, s, y)
            e.Graphics.DrawString("rx,y = " & Format(mS.rxx, "###0.0 "), font, Brushes.Black, w_3, y)
            y += h

            e.Graphics.DrawString("Ze.y,z = " & Format(mS.Zxx, "###,###,###") & "  mm3", font, Brushes.Black, s, y)
            e.Graphics.DrawString("Zp.y,z = " & Format(mS.Sxx, "###,###,###") & "  mm3", font, Brushes.Black, w_3, y)
            y += h
            e.Graphics.DrawString("ry    = " & Format(.rmajor, "###0.0 "), font, Brushes.Black, s, y)
            e.Graphics.DrawString("k.Ly  = " & CStr(mLcolMajor), font, Brushes.Black, w_3, y)
            ' Slenderness is length over radius of gyration; k.Ly = 12000 and ry = 120 print
            ' 100.0.
            e.Graphics.DrawString("k.Ly/ry = " & Format(mLcolMajor / .rmajor, "###0.0 "), font, Brushes.Black, w_6, y)
            y += h
            e.Graphics.DrawString("rz    = " & Format(.rminor, "###0.0 "), font, Brushes.Black, s, y)
            e.Graphics.DrawString("k.Lz  = " & CStr(mLcolMinor), font, Brushes.Black, w_3, y)
            e.Graphics.DrawString("k.Lz/rz = " & Format(mLcolMinor / .rminor, "###0.0 "), font, Brushes.Black, w_6, y)
            y += h

            ' Ring spacing prints whenever hydrostatic load applies; type and dimensions print
            ' only once a positive ring web thickness has been set.
            If mApplyHydrostaticLoad Then 'output some ring data if ring stiffeners
                ' ring properties
                txt = "13.2.6.3 Ring stiffener,   Ring spacing Lr = " & Format(mRingSpacing, "0.00") & "  mm"
                e.Graphics.DrawString(txt, font, Brushes.Black, s, y)
                y += h
                If mRingExists Then

                    ' A ring type other than "INT" or "EXT" prints no type text, but the line
                    ' advance after it still happens.
                    Select Case mRingType
                        Case "INT"
                            e.Graphics.DrawString("Ring is internal.", font, Brushes.Black, s, y)
                        Case "EXT"
                            e.Graphics.DrawString("Ring is external.", font, Brushes.Black, s, y)
                    End Select
                    y += h
                    txt = "web H =" & mRingWebD & "    web T =" & mRingtw & _
                          "    flange B =" & mRingBf & "    flange T =" & mRingTf
                    e.Graphics.DrawString(txt, font, Brushes.Black, s, y)
                End If
                y += h
            End If

        End With
        y += h
    End Sub

    ''' <summary>
    ''' Prints the design actions under kN and kNm headings. With hydrostatic load it also prints
    ''' water and wave data, the design head and pressure from the code check, and whether the end
    ''' cap load is part of the axial load.
    ''' </summary>
    Private Sub PrintLoadData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        Dim s As Integer
        Dim font As Font, font_bold As Font
        Dim w As Integer = e.MarginBounds.Width / 10
        s = e.MarginBounds.X       'start of co-ordinates
        Dim w_1 As Single = s + w
        Dim w_2 As Single = s + 2 * w
        Dim w_3 As Single = s + 3 * w
        Dim w_4 As Single = s + 4 * w
        Dim w_5 As Single = s + 5 * w
        Dim w_6 As Single = s + 6 * w
        Dim w_7 As Single = s + 7 * w
        Dim w_8 As Single = s + 8 * w
        Dim w_9 As Single = s + 9 * w
        font = New Font("Courier New", 10, FontStyle.Regular)
        font_bold = New Font("Courier New", 10, FontStyle.Bold)
        Dim h As Single = font.GetHeight(e.Graphics)
        'set print location
        Dim pt As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        Dim units_m As String = " m"
        'print loads 
        y += h
        e.Graphics.DrawString("Design loads (limit state)", font_bold, Brushes.Black, s, y)
        y += h
        e.Graphics.DrawString("kN", font, Brushes.Black, w_2, y)
        e.Graphics.DrawString("kNm", font, Brushes.Black, w_6, y)
        y += h
        ' Design values are printed as stored, with their sign, so a tension load shows as
        ' negative.
        e.Graphics.DrawString("Axial load   = " & Format(mPd, "##,##0.00"), font, Brushes.Black, s, y)

        e.Graphics.DrawString("Moment y-y  = " & Format(mMdy, "##,##0.00"), font, Brushes.Black, w_4, y)
        y += h
        e.Graphics.DrawString("Shear (vect sum)   = " & Format(mVd, "##,##0.00"), font, Brushes.Black, s, y)
        e.Graphics.DrawString("Moment z-z  = " & Format(mMdz, "##,##0.00"), font, Brushes.Black, w_4, y)
        y += h
        e.Graphics.DrawString("Moment x-x  = " & Format(mMdtor, "##,##0.00"), font, Brushes.Black, w_4, y)
        y += h

        If mApplyHydrostaticLoad Then
            y += h
            e.Graphics.DrawString("Still water depth = " & CStr(mSWD) & units_m, font, Brushes.Black, s, y)
            e.Graphics.DrawString("Depth to member = " & CStr(mMemberDepth) & units_m, font, Brushes.Black, w_3, y)
            y += h
            e.Graphics.DrawString("Wave height = " & CStr(mWaveH) & units_m, font, Brushes.Black, s, y)
            e.Graphics.DrawString("wave length = " & CStr(mWaveL) & units_m, font, Brushes.Black, w_3, y)
            y += h
            e.Graphics.DrawString("Design head Hz (m) = " & Format(mCC.HydroHz, "0.00"), font, Brushes.Black, s, y)
            y += h
            Dim txt As String = "Hydrostatic pressure (13.2-20) (kPa) = " & Format(mCC.HydroDesignPressure, "##,##0.00")
            e.Graphics.DrawString(txt, font, Brushes.Black, s, y)
            y += h
            If mHydroCapForceIsInPd <> 0 Then
                e.Graphics.DrawString(" Axial load includes the member end hydrostatic cap load.", font, Brushes.Black, s, y)
                y += h
            Else
                e.Graphics.DrawString(" Axial load excludes the member end hydrostatic cap load", font, Brushes.Black, s, y)
                y += h
            End If


        End If

        y += h
    End Sub

    ''' <summary>
    ''' Starts Word through COM automation and creates a document from toolkit.dot in the
    ''' application folder. After the header routine runs, the sheet is typed at the current
    ''' selection: loads, section, stresses, results, then the three footers.
    ''' </summary>
    Public Sub PrintOutputWord()
        Dim cancelled As Boolean
        mobjWord = CreateObject("Word.application")

        If Not mobjWord Is Nothing Then
            ' set visible
            mobjWord.Visible = True
        End If

        ' The template path is built from the program's own folder, so toolkit.dot has to sit
        ' beside the executable.
        mobjDoc = mobjWord.Documents.Add(My.Application.Info.DirectoryPath & "\toolkit.dot")

        ' print appropriate header
        Call PrintCalcSheetHeaderMSWord(mobjWord, frmMain.RegisteredUser, cancelled, mFooter1, mFooter2, mFooter3, "")

        ' When the header routine sets cancelled, the document is closed and nothing more is typed.
        ' The sheet body is typed only when cancelled is False.
        If cancelled Then
            mobjDoc.Close()
            Exit Sub
        Else   ' print data and code check
            With mobjWord.Selection()

                ' clear the tab stops but not the indents
                .Paragraphs(1).tabstops.clearall()
                ' Body text is set to Arial 10 before typing. Later routines switch bold and
                ' italic on this same selection and restore them themselves.
                .font.Name = "arial"
                .font.SIZE = 10
                '--------------------------
                .typetext("Code check to BS EN ISO 19902:2007" & vbCrLf)
                Call PrintLoadDataWord()
                Call PrintSectionDataWord()
                Call PrintSectionStressesWord()
                Call PrintCodeCheckResultsCHSWord()
                '--------------------------------------
                .typetext(mFooter1)
                .typeparagraph()
                .typetext(mFooter2)
                .typeparagraph()
                .typetext(mFooter3)
            End With
        End If

    End Sub
    ''' <summary>
    ''' Types the design actions in two tab columns. Word tab positions are in points, so 72 is one
    ''' inch and 18 * 16 is 288. Hydrostatic lines follow only when hydrostatic load is applied.
    ''' </summary>
    Private Sub PrintLoadDataWord()
        With mobjWord.Selection()
            .font.Bold = True
            .typetext(vbCrLf & "Design loads (limit state)" & vbCrLf)
            .font.Bold = False
            .Paragraphs.tabstops.Add(position:=72)
            .Paragraphs.tabstops.Add(position:=18 * 16)
            .typetext(vbTab & "kN" & vbTab & "       " & "kN-m" & vbCrLf)

            .typetext(" Axial load   = " & Format(mPd, "##,##0.00") & vbTab)
            .typetext(" Moment y-y   = " & Format(mMdy, "##,##0.00") & vbCrLf)
            .typetext(" Shear (vect sum) = " & Format(mVd, "##,##0.00") & vbTab)
            ' The two trailing tabs push Moment x-x into the second column on a line of its own.
            .typetext(" Moment z-z   = " & Format(mMdz, "##,##0.00") & vbCrLf & vbTab & vbTab)
            .typetext(" Moment x-x   = " & Format(mMdtor, "##,##0.00") & vbCrLf)

            .typetext(vbCrLf)

            If mApplyHydrostaticLoad Then
                .typetext(" Still water depth (m) = " & mSWD & "    Depth to member (m) = " & mMemberDepth & vbCrLf)
                .typetext(" Wave height (m)       = " & Format(mWaveH, "0.00") & "   Length (m) = " & Format(mWaveL, "0.00") & vbCrLf)
                .typetext(" Hydrostatic pressure (13.2-20)  (kPa) = " & Format(mCC.HydroDesignPressure, "##,##0.00"))
                .typetext("    Hz (m) = " & Format(mCC.HydroHz, "0.00") & vbCrLf)
                If mHydroCapForceIsInPd <> 0 Then
                    .typetext("Axial load includes the member end hydrostatic cap load." & vbCrLf)
                Else
                    .typetext(" Axial load excludes the member end hydrostatic cap load" & vbCrLf)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Types yield, weight, tubular geometry, moduli and slenderness. It uses mCC.Fy rather than
    ''' mFy, and Wely and Wply rather than the Zxx and Sxx of the printed page. Three fresh tab
    ''' stops set the column layout.
    ''' </summary>
    Private Sub PrintSectionDataWord()
        Dim wght As Double = mS.Area * 7850.0 / 1000000
        With mobjWord.Selection()
            ' print section data
            .typeparagraph()
            .font.Bold = True
            .typetext("Section data " & vbCrLf)
            .font.Bold = False
            .Paragraphs(1).tabstops.clearall()
            .Paragraphs.tabstops.Add(position:=125)
            .Paragraphs.tabstops.Add(position:=255)
            .Paragraphs.tabstops.Add(position:=415)
            If mIsUserFy Then
                .typetext(vbTab & "Fy =" & mCC.Fy & " MPa" & vbTab & "w = " & Format(wght, "0") & " kg/m")
            Else
                ' A table-derived yield adds the section ID and grade before Fy.
                .typetext(mS.ID & vbTab & "Grade = " & mGrade & vbTab & "Fy =" & mCC.Fy & " MPa" & vbTab & "w = " & Format(wght, "0") & " kg/m")
            End If
            .typetext(vbCrLf)
            .typetext(" Dia = " & mS.Depth & vbTab)
            .typetext("t =" & mS.tweb & vbTab & "D/t = " & Format(mS.Depth / mS.tweb, "0.00") & vbCrLf)
            .typetext(" Area = " & Format(mS.Area, "###,### ") & "   mm2" & vbTab & vbTab & "Iy,z = " & Format(mS.Imajor, "###,### ") & "  mm4" & vbCrLf)
            .typetext("Ze y,z  = " & Format(mS.Wely, "###,###,###") & vbTab & vbTab & "Zp y,z  = " & Format(mS.Wply, "###,###,###") & "  mm3" & vbCrLf)
            .typetext("iy    = " & Format(mS.rmajor, "###0.0 ") & vbTab & "Ly-y  = " & mLcolMajor & vbTab & "Ly/ry = " & Format(mLcolMajor / mS.rmajor, "###0.0 ") & vbCrLf)
            .typetext("rz    = " & Format(mS.rminor, "###0.0 ") & vbTab & "Lz-z  = " & mLcolMinor & vbTab & "Lz/rz = " & Format(mLcolMinor / mS.rminor, "###0.0 ") & vbCrLf)

            If mApplyHydrostaticLoad Then 'output some ring data if ring stiffeners
                .typetext("13.2.6.3 Ring stiffener,   spacing Lr = " & Format(mRingSpacing, "0.00") & "  mm" & vbCrLf)
                ' Ring details are typed only once mRingExists has been set by a positive web
                ' thickness.
                If mRingExists Then
                    Select Case mRingType
                        Case "INT"
                            .typetext("Ring is internal.")
                        Case "EXT"
                            .typetext("Ring is external.")
                    End Select
                    .typetext("web H =" & mRingWebD & "      web T =" & mRingtw & _
                              "      flange B =" & mRingBf & "      flange T =" & mRingTf)
                End If
            End If
            .typetext(vbCrLf)

            .typetext(vbCrLf)
        End With
    End Sub
    ''' <summary>
    ''' Types the five design stresses from the code check in three columns, at tab stops of 150 and
    ''' 300 points.
    ''' </summary>
    Private Sub PrintSectionStressesWord()
        With mobjWord.Selection()
            .typeparagraph()
            .font.Bold = True
            .typetext("Section stresses under design loads  (MPa)" & vbCrLf)
            .font.Bold = False
            .Paragraphs(1).tabstops.clearall()
            .Paragraphs.tabstops.Add(position:=150)
            .Paragraphs.tabstops.Add(position:=300)
            .typetext("fax  = " & Format(mCC.StressD_fdax, "0.00") & vbTab & "fmy = " & Format(mCC.StressD_fdmy, "0.00") & vbTab & "fmz = " & Format(mCC.StressD_fdmz, "0.00") & vbCrLf)
            .typetext("fv, b  = " & Format(mCC.StressD_fdvb, "0.00") & vbTab & "fv, t  = " & Format(mCC.StressD_fdvt, "0.00") & vbCrLf)
            .typetext(vbCrLf)
        End With
    End Sub
    ''' <summary>
    ''' Word counterpart of PrintCodeCheckResultsCHS with the same branching: shear always, then the
    ''' hydrostatic block or the 13.3 checks by the sign of mPd, then a verdict from
    ''' mCC.MemberPassesUnityChecks.
    ''' </summary>
    Private Sub PrintCodeCheckResultsCHSWord()
        Dim sum1 As Double = 0.0
        Dim sum2 As Double = 0.0
        Dim sum3 As Double = 0.0
        Dim sum4 As Double = 0.0
        Dim sum5 As Double = 0.0

        With mobjWord.Selection()
            .font.Bold = True
            .typetext("Code check results" & vbCrLf)
            .font.Bold = False
            .font.italic = True
            .typetext("13.2.5 Shear" & vbCrLf)
            .font.italic = False
            .typetext("(13.2-17)" & vbTab & " Um, b  = " & Format(mCC.ir10, "0.00") & vbCrLf)
            .typetext("(13.2-19)" & vbTab & " Um, t  = " & Format(mCC.ir11, "0.00") & vbCrLf)
            .typetext(vbCrLf)

            If mApplyHydrostaticLoad Then
                PrintCodeCheckResultsCHShydroWord(sum1, sum2, sum3, sum4, sum5)
            Else
                If mPd < 0 Then 'member in tension
                    .font.italic = True
                    .typetext("13.3.2 Axial Tension and bending without hydro" & vbCrLf)
                    .font.italic = False
                    ' code checks for axial tension and bending
                    sum1 = mCC.ir1 + mCC.ir2
                    .typetext("(13.3-2)    ")

                    .typetext(Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00") & vbCrLf)
                Else 'member in compression
                    .typetext(vbCrLf)
                    .font.italic = True
                    .typetext("13.3.3  Axial Compression and bending without hydro" & vbCrLf)
                    .font.italic = False
                    .typetext(vbCrLf)
                    ' code checks for compression and bending
                    .typetext("Cmy = " & Format(mCmy, "0.00") & "       Cmz = " & Format(mCmz, "0.00") & vbCrLf)
                    .typetext(vbCrLf)
                    sum1 = mCC.ir1 + mCC.ir2
                    .typetext("(13.3-7)" & vbTab)
                    .typetext(Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00") & vbCrLf)
                    sum2 = mCC.ir3 + mCC.ir4
                    .typetext("(13.3-8)" & vbTab)
                    .typetext(Format(mCC.ir3, "0.00") & " + " & Format(mCC.ir4, "0.00") & " = " & Format(sum2, "0.00") & vbCrLf)
                    .typetext(vbCrLf)

                End If
            End If
            ' output summary of results
            .typetext(vbCrLf)
            .typetext(vbCrLf)
            .typetext(vbTab)
            ' The pass line is bold and underlined and names the section's user description; the
            ' fail line is bold only.
            If mCC.MemberPassesUnityChecks Then
                .font.Bold = True
                .font.underline = True
                .typetext("Section O.K.    use  " & mS.UserDescription & vbCrLf)
                .font.underline = False
                .font.Bold = False
            Else
                .font.Bold = True
                .typetext("Section fails" & vbCrLf)
                .font.Bold = False

            End If
        End With

    End Sub

    ''' <summary>
    ''' Word counterpart of PrintCodeCheckResultsCHShydro. Unlike that routine, it types (13.4-19)
    ''' whatever its sum. Italic is switched on for each heading and off again before the numbers.
    ''' </summary>
    Private Sub PrintCodeCheckResultsCHShydroWord(ByRef sum1 As Double, ByRef sum2 As Double, ByRef sum3 As Double, ByRef sum4 As Double, ByRef sum5 As Double)
        Dim t As Short = 25

        With mobjWord.Selection()

            If mPd < 0 Then  'member in tension
                ' code checks for axial tension, bending and hydrostatic
                .font.italic = True
                .typetext("13.4.2 axial tension and bending with hydrostatic loading." & vbCrLf)
                If mHydroCapForceIsInPd <> 0 Then
                    .typetext("  hydro end load is in design axial load" & vbCrLf)
                Else
                    .typetext("  hydro end load is not in design axial load" & vbCrLf)
                End If
                .font.italic = False
                sum1 = mCC.ir1 + mCC.ir2
                .typetext("(13.4-12)" & vbTab)
                .typetext(Format(mCC.ir1, "0.00") & " + ")
                .typetext(Format(mCC.ir2, "0.00") & " = ")
                .typetext(Format(sum1, "0.00") & vbCrLf)
            Else

                ' code checks for axial compression and bending
                .font.italic = True
                .typetext("13.4.3 axial compression and bending with hydrostatic loading." & vbCrLf)

                If mHydroCapForceIsInPd <> 0 Then
                    .typetext("  hydro end load is in design axial load" & vbCrLf)
                Else
                    .typetext("  hydro end load is not in design axial load" & vbCrLf)
                End If
                .font.italic = False
                .typetext(vbCrLf)
                .typetext("Cmy = " & Format(mCmy, "0.00") & "       Cmz = " & Format(mCmz, "0.00") & vbCrLf)
                .typetext(vbCrLf)
                sum1 = mCC.ir1 + mCC.ir2
                sum2 = mCC.ir3 + mCC.ir4
                .typetext("(13.4-19)" & vbTab)
                .typetext(Format(mCC.ir1, "0.00") & " + ")
                .typetext(Format(mCC.ir2, "0.00") & " = ")
                .typetext(Format(sum1, "0.00") & vbCrLf)

                .typetext("(13.4-20)" & vbTab)
                .typetext(Format(mCC.ir3, "0.00") & " + ")
                .typetext(Format(mCC.ir4, "0.00") & " = ")
                .typetext(Format(sum2, "0.00") & vbCrLf)

            End If
            ' 13.4.2 7 0r 13.4.3 (8)
            If mCC.Hydro_13_4_17_Used Then
                .typetext(vbCrLf)
                sum5 = mCC.ir5 + mCC.ir6
                .font.italic = True
                .typetext("fx > 0.5 * fhe / gR,h & fxe/gR,c > 0.5 * fhe/gR,h" & vbCrLf)
                .font.italic = False
                .typetext("(13.4-18)" & vbTab & Format(mCC.ir5, "0.00") & " + ")
                .typetext(Format(mCC.ir6, "0.00") & " = ")
                .typetext(Format(sum5, "0.00") & vbCrLf)
            End If
            .typetext(vbCrLf)
            .font.italic = True
            .typetext("13.2.6.2 hoop buckling" & vbCrLf)
            .font.italic = False
            sum3 = mCC.ir15
            .typetext("(13.2-22)" & vbTab & "fp /(gM,h * fh.Rd)  = " & Format(sum3, "0.00") & vbCrLf)
            .typetext(vbCrLf)

            .font.italic = True
            .typetext("13.2.6.3 Ring stiffener design" & vbCrLf)
            .font.italic = False
            ' As on the printed page, ring presence is read from the code check object.
            If mCC.RingExists Then
                sum4 = mCC.ir20
                .typetext("(13.2-33,34)" & vbTab & "Ic/Iring  = " & Format(sum4, "0.00") & vbCrLf)

            Else
                .typetext("No rings used" & vbCrLf)
            End If
        End With
    End Sub


    ''' <summary>
    ''' Shows the label and colours it by the ratio: 1.0 or below is lime with no text, above 1.0 is
    ''' red with an X. A ratio of 1.00 passes and 1.001 fails.
    ''' </summary>
    Private Sub PassFail(ByRef lbl As Label, ByRef IR As Double)
        With lbl
            .Visible = True
            If IR <= 1.0 Then
                .BackColor = System.Drawing.Color.Lime
                .Text = ""             ' pass
            Else
                .BackColor = System.Drawing.Color.Red
                .Text = "X"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds both lists from the current code check: its errors first, with a beep if any, then
    ''' its warnings. The local slenderness and thickness warnings come last.
    ''' </summary>
    Private Sub DisplayWarnings()
        Dim s As New cMessage
        Dim warnings As New Collection
        Dim Ly_r_limit As Double, Lz_r_limit As Double

        With frmMain
            DisplayListWarning(.lstWarnings, "CLEAR")
            DisplayListError(.lstErrors, "CLEAR")

            warnings = mCC.ErrorsCollection 'error collection
            For Each s In warnings
                DisplayListError(.lstErrors, s.Message)
            Next
            If warnings.Count > 0 Then Beep()
            ' now get code check warnings
            warnings = mCC.WarningsCollection     ' warnings collection from code check
            For Each s In warnings
                DisplayListWarning(.lstWarnings, s.Message)
            Next
            ' Length over radius above 200 about either axis gives a warning without stopping;
            ' 30000 / 120 = 250 lists "Ly/iy = 250 > 200".
            Ly_r_limit = 200
            If mLcolMajor / mS.rmajor > Ly_r_limit Then
                DisplayListWarning(.lstWarnings, "Ly/iy = " & Format(mLcolMajor / mS.rmajor, "###0") & " > " & Ly_r_limit)
            End If
            Lz_r_limit = 200
            If mLcolMinor / mS.rminor > Lz_r_limit Then
                DisplayListWarning(.lstWarnings, "Lz/iz = " & Format(mLcolMinor / mS.rminor, "###0") & " > " & Lz_r_limit)
            End If

            ' A wall or web thickness below 6 gives only a warning, never an input error.
            If mS.tweb < 6 Then
                DisplayListWarning(.lstWarnings, "t < 6mm")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Passing "CLEAR" in any letter case empties and hides the list and its caption. Any other
    ''' text is appended and makes both visible, so a message reading "clear" cannot be shown.
    ''' </summary>
    Private Sub DisplayListError(ByRef lst As ListBox, ByRef txt As String)
        With lst
            If UCase(txt) = "CLEAR" Then
                frmMain.lbl_lstErrors.Visible = False
                .BackColor = SystemColors.Control
                .Visible = False
                .Items.Clear()
            Else
                frmMain.lbl_lstErrors.Visible = True
                .BackColor = Color.White        'reset colour
                .ForeColor = Color.Black
                .Visible = True
                .Items.Add(txt)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same contract as DisplayListError, applied to the warnings list and its caption label.
    ''' </summary>
    Private Sub DisplayListWarning(ByRef lst As ListBox, ByRef txt As String)
        With lst
            If UCase(txt) = "CLEAR" Then
                frmMain.Lbl_LstWarnings.Visible = False
                .BackColor = SystemColors.Control
                .Visible = False
                .Items.Clear()
            Else
                frmMain.Lbl_LstWarnings.Visible = True
                .BackColor = Color.White        'reset colour
                .ForeColor = Color.Black
                .Visible = True
                .Items.Add(txt)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Types a gamma by switching to the Symbol font, where "g" shows as γ, then restores Arial
    ''' before typing the suffix. The +2 and -2 cancel, so the selection's size is unchanged
    ''' afterwards.
    ''' </summary>
    Private Sub PrintGammaWord(ByRef s As String)
        With mobjWord.Selection
            .font.Name = "symbol"
            .font.SIZE = .font.SIZE + 2
            .typetext("g")
            .font.Name = "arial"
            .font.SIZE = .font.SIZE - 2
            .typetext(s)
        End With

    End Sub

End Class
