' Windows form that checks a girder web for shear buckling at end supports, resistance to
' transverse forces, interaction with bending and axial load, and flange induced buckling, and
' labels its results with BS EN 1993-1-5:2006 clause numbers. Callers set the section, partial
' factors and loads through the write-only properties. The text boxes feed geometry, yield
' strengths and loads into member fields, converting kN to N and kNm to Nmm on every edit. Each
' check button passes a code to RunApp, which resets the calculation log and routes to Run5 or
' Run6. These fill shared fields such as mKf, mLeff, mVbwRd and the Neta ratios in a fixed order
' before the result labels are refreshed. Section 8 runs separately from its combo box, and the
' stored results feed a text log, a printed calc sheet and a Word document.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
''' <summary>
''' All calculation state lives in the member fields below, so the checks depend on the order RunApp
''' sets; calling a SectionX routine on its own reuses whatever earlier runs left in those fields.
''' </summary>
Friend Class frmShear1993_1_5
    'MEMBER VARIABLES
    Dim mCC As Object
    ''' <summary>
    ''' Must be assigned through the Section property before any run, since nearly every formula
    ''' reads flange, web and depth values from it.
    ''' </summary>
    Dim mS As cSectionProperties

    Dim mGammaM0 As Single 'member safety factor - yield
    Dim mGammaM1 As Single 'member safety factor - buckling
    ''' <summary>
    ''' Factor used in the 5.1 slenderness limits, as the plateau value of Chi_w and in the Vb.Rd
    ''' upper limit.
    ''' </summary>
    Dim mNeta As Single

    ''' <summary>
    ''' When this is 5, Section6_0 also runs Section5_1, so the end-stiffener message is refreshed
    ''' for the "5a" patch-load path.
    ''' </summary>
    Dim mRunningSection As Short 'used to keep track of which section controlling this forms functions

    'Section 5
    Dim mNoStiffeners As Boolean 'Indicates there are no stiffeners at the the point of interest
    ''' <summary>
    ''' Also chooses which figure and which result lines Print_Output and PrintOutputWord emit.
    ''' </summary>
    Dim mCalledFrom As String 'The sub-division of section 5 or section 6 being calculated

    'Geometry
    Dim mHw As Single ' height of web, (used in cKt)
    ''' <summary>
    ''' Kept at zero whenever the no-stiffeners box is checked; fncKt and Section5_1 treat zero as
    ''' an unstiffened web.
    ''' </summary>
    Dim mAspacing As Single  'Stiffener spacing
    Dim mCend As Single  'distance from end (start) of beam
    Dim mSs As Single  'Stiff bearing length

    'Section 6 materials
    Dim mFy As Single 'Probably only need mfyw (Web yield strength
    Dim mfyw As Single 'Web yield strength
    Dim mfyf As Single 'Flange yield strength


    'Section 6 loads
    Dim mFed As Single
    Dim mVed As Single
    Dim mMed As Single
    Dim mNed As Single

    'calculated in section 6
    Dim mEpsilon As Single 'yield ratio
    ''' <summary>
    ''' Set by Section6_0 from mLeff; its denominator gives mNeta2.
    ''' </summary>
    Dim mFrd As Single 'F.Rd

    ''' <summary>
    ''' Computed in Section5_4 and again in Section7, so both checks see a value consistent with the
    ''' current inputs.
    ''' </summary>
    Dim mVbwRd As Single 'used in 5.2 and 7.1(1)
    'results
    Dim mNeta1 As Double
    Dim mNeta2 As Double
    Dim mNeta3 As Double

    ''' <summary>
    ''' Interaction results from Section7; mIR7_1 stays zero when its applicability test fails.
    ''' </summary>
    Dim mIR7_1 As Double
    Dim mIR7_2 As Double

    ''' <summary>
    ''' Only Section8 writes this, so it stays zero until the combo box selection has been made.
    ''' </summary>
    Dim mIR8 As Double

    'Messages
    Dim mIRmessage5_1 As String

    'Sub-section variables
    Dim mEndType As String 'Section 5.2.b or c
    ''' <summary>
    ''' Read by fnc6_5_ly to choose between the formula for types a/b and the one for type c, so
    ''' Run6 sets it before Section6_0 runs.
    ''' </summary>
    Dim mLoadType As String 'transverse loads (a),(b),(c) for type of loading in section 6.1

    ''' <summary>
    ''' Buckling coefficient chosen by Run6 and read by Section6_4 and the type c branch of
    ''' fnc6_5_ly.
    ''' </summary>
    Dim mKf As Single
    ''' <summary>
    ''' Effective loaded length written by Section6_4 and consumed by Section6_0 for F.Rd.
    ''' </summary>
    Dim mLeff As Single
    ''' <summary>
    ''' Coefficient picked from the combo box index in Section8.
    ''' </summary>
    Dim mk8_1 As Single

    'CONSTANTS
    Const mEyoung As Integer = 210000 'Eyoung (MPa) Used in webs
    ''' <summary>
    ''' Forces are held internally in N; dividing a kN entry by this gives N (250 kN becomes 250000
    ''' N) and multiplying by it turns N back into kN for display.
    ''' </summary>
    Const mcvP As Double = 1 / 1000 ' convert into N
    Const mcvF As Double = 1000 ' mcvP * mcvF
    ''' <summary>
    ''' Equals 1e-6, mapping kNm to Nmm and back; a 150 kNm entry is stored as 150000000 Nmm.
    ''' </summary>
    Const mcvM As Double = 1 / 1000 ^ 2 ' mcvP * mcvM

    'Calc details string
    Dim mCalcDetails As String

    'Print to screen
    Dim mFooter1 As String
    Dim mFooter2 As String
    Dim mFooter3 As String

    Const mUnits As String = "UK"
    ''' <summary>
    ''' Symbol placed in front of the interaction labels written to the calc details.
    ''' </summary>
    Dim mchrNeta As String = "ƞ"

    'MS Word output
    Dim mobjWord As Object
    Dim mobjDoc As Object


    ''' <summary>
    ''' Sets the clear web depth between flanges as well: a 400 mm deep section with 12 mm flanges
    ''' gives mHw = 376 mm.
    ''' </summary>
    Public WriteOnly Property Section() As cSectionProperties
        Set(ByVal Value As cSectionProperties)
            mS = Value

            mHw = mS.Depth - 2 * mS.Tflange
            lblSection.Text = Value.UserDescription

        End Set
    End Property


    Public WriteOnly Property GammaM0() As Double
        Set(ByVal Value As Double)
            mGammaM0 = Value
        End Set
    End Property

    Public WriteOnly Property GammaM1() As Double
        Set(ByVal Value As Double)
            mGammaM1 = Value
        End Set
    End Property
    Public WriteOnly Property Neta() As Double
        Set(ByVal Value As Double)
            mNeta = Value
        End Set
    End Property


    ''' <summary>
    ''' Only the text box is written; its TextChanged handler then converts the value to N and
    ''' stores it in mFed, and the same path is used for Ved, Med and Ned.
    ''' </summary>
    Public WriteOnly Property Fed() As Double
        Set(ByVal Value As Double)
            txtFed.Text = Value


        End Set
    End Property
    Public WriteOnly Property Ved() As Double
        Set(ByVal Value As Double)
            'Value needs to be converted to N for use in calcs
            txtVed.Text = Value

        End Set
    End Property

    Public WriteOnly Property Med() As Double
        Set(ByVal Value As Double)
            txtMed.Text = Value
        End Set
    End Property

    Public WriteOnly Property Ned() As Double
        Set(ByVal Value As Double)

            txtNed.Text = Value
        End Set
    End Property


    ''' <summary>
    ''' Writes the field directly and through the text box, whose TextChanged handler stores the
    ''' same parsed value again.
    ''' </summary>
    Public WriteOnly Property fyweb() As Double
        Set(ByVal Value As Double)
            mfyw = Value
            txtfyw.Text = Value
        End Set
    End Property

    Public WriteOnly Property fyflange() As Double
        Set(ByVal Value As Double)
            mfyf = Value
            txtfyf.Text = Value
        End Set
    End Property


    ''' <summary>
    ''' Entry point for every check button: CalledFrom is one of "5a", "5b", "6a", "6b" or "6c" and,
    ''' together with the selected tab, decides which chain of section routines runs.
    ''' </summary>
    Private Sub RunApp(ByRef CalledFrom As String)
        ' The log is restarted on every run, so the calc details only describe the latest check.
        mCalcDetails = ""

        AddCalcDetails("BS EN 1993-1-5:2006")
        AddCalcDetails("Section = " & mS.UserDescription)
        AddCalcDetails("Loads")

        ' Loads are held in N and Nmm, so they are scaled back to kN and kNm for the log.
        AddCalcDetails("Ned = " & mNed * mcvP)
        AddCalcDetails("Med = " & mMed * mcvM)
        AddCalcDetails("Fed = " & mFed * mcvP)

        AddCalcDetails("Materials")

        AddCalcDetails("fyf = " & mfyf)
        AddCalcDetails("fyw = " & mfyw)

        AddCalcDetails("geometry")
        AddCalcDetails("Stiffener spacing, a = " & mAspacing)
        AddCalcDetails("End distance, C   = " & mCend)
        AddCalcDetails("Bearing length, Ss   = " & mSs & vbCrLf)


        ' Clears any yellow error from a previous run before the new inputs are checked.
        DisplayErrorMessage(lblError, "CLEAR")

        ClearResults()

        ' Everything downstream that uses mFy or mEpsilon therefore follows the flange strength,
        ' not the web one.
        mFy = mfyf 'assume section is orientated such that web is parallel to applied Mz
        ' With fy = 355 MPa this gives Sqrt(235/355), about 0.814; at 235 MPa it is exactly 1.
        mEpsilon = Sqrt(235 / mFy)

        'Sectionn 5.0
        mCalledFrom = CalledFrom 'used for print function
        ' The first tab holds the end-support checks; any other tab runs the transverse-force
        ' checks.
        If SSTab1.SelectedIndex = 0 Then
            'Section 5.0). End Supports
            mRunningSection = 5
            Select Case CalledFrom
                Case "5a"
                    ' The "5a" end case is worked as a patch load; with mRunningSection = 5,
                    ' Section6_0 also produces the 5.1 end-stiffener message.
                    Run6("c")
                Case "5b"
                    Run5("b")
                Case "5c"
            End Select


        Else
            '6.0 - Transverse forces
            mRunningSection = 6
            Select Case CalledFrom
                Case "6a"
                    Run6("a")
                Case "6b"
                    Run6("b")
                Case "6c"
                    Run6("c")

                Case Else
                    ' Reached only for a code not listed above; no calculation runs.
                    MsgBox("RunApp table 6.1: mLoadType not set")
            End Select
        End If

    End Sub



    ''' <summary>
    ''' Rigid end post path: records the end type for fnc5_2VbwRd, runs the section 5 chain and
    ''' shows mNeta3 against a limit of 1.
    ''' </summary>
    Private Sub Run5(ByRef EndType As String)

        If EndType = "b" Then 'section 5.2 Figure 5.2 b,c


            mEndType = EndType


            'Section 5.5
            Section5_0()
        Else
            MsgBox("RunApp: mEndType not set")
        End If
        ' Results are cleared after the calculation so only the section 5.5 ratio is shown in the
        ' first result row.
        ClearResults()

        lblRes1.Text = "Section 5.5    (5.10)  = "
        lblRes2.Text = Format(mNeta3, "0.00")
        PassFail(lblPass_Fail1, mNeta3, 1)
    End Sub


    ''' <summary>
    ''' Picks kF and mLoadType for the chosen loading case, then runs 6.4/6.6 and the section 7
    ''' interactions in that order, because Section7 reads mNeta2 produced by Section6_0.
    ''' </summary>
    Private Sub Run6(ByRef LoadType As String)


        'Section 6.1
        If LoadType = "a" Then
            'Single loads near support'
            mLoadType = "a"

            'Params
            If mNoStiffeners Then
                mKf = 6
            Else
                ' With hw = 400 and a = 800 this gives 6 + 2*(0.5)^2 = 6.5.
                mKf = 6 + 2 * (mHw / mAspacing) ^ 2
            End If


        ElseIf LoadType = "b" Then
            'Single loads away from support
            mLoadType = "b"

            'Parameters
            If mNoStiffeners Then
                mKf = 3.5
            Else
                ' Same stiffener term as type a on a base of 3.5; hw = 400 and a = 800 give 4.0.
                mKf = 3.5 + 2 * (mHw / mAspacing) ^ 2
            End If

        ElseIf LoadType = "c" Then
            'Patch loads

            If mSs < 0 Then
                ' A negative Ss or C stops the run before mLoadType or mKf change; the result
                ' labels stay blank from RunApp's ClearResults.
                DisplayErrorMessage(lblError, "Bearing length Ss < zero")
                Exit Sub
            End If
            If mCend < 0 Then
                DisplayErrorMessage(lblError, "End distance C < zero")
                Exit Sub
            End If

            ' Set only after both inputs pass, so fnc6_5_ly sees type c only for a valid patch
            ' load.
            mLoadType = "c"

            'Simplified method
            mKf = 2 + 6 * (mSs + mCend) / mHw
            ' The cap keeps kF at 6: Ss = 100, C = 50 and hw = 400 give 2 + 6*150/400 = 4.25, but
            ' Ss + C = 300 would give 6.5 and is cut back to 6.
            If mKf > 6 Then mKf = 6
        Else
            MsgBox("RunApp: mLoadType not set")
        End If

        'Section 6.6(1)
        Section6_0()

        'Section 7.1 (1) and (2)
        Section7()

        ' Clears labels left over from earlier runs before the section 6 and section 7 rows are
        ' written.
        ClearResults()

        lblRes1.Text = "Section 6.6   (6.14)  = "
        lblRes2.Text = Format(mNeta2, "0.00")
        PassFail(lblPass_Fail1, mNeta2, 1)

        'Display Section 7 results
        DisplaySection7()

    End Sub

    ''' <summary>
    ''' Blanks all six result labels and hides the three pass/fail indicators; Section8's own labels
    ''' are not touched.
    ''' </summary>
    Private Sub ClearResults()


        lblRes1.Text = ""
        lblRes2.Text = ""
        lblRes3.Text = ""
        lblRes4.Text = ""
        lblRes5.Text = ""
        lblRes6.Text = ""
        lblPass_Fail1.Visible = False
        lblPass_Fail2.Visible = False
        lblPass_Fail3.Visible = False
    End Sub

    ''' <summary>
    ''' The 7.2 ratio is compared with 1.4 rather than 1, matching the way mIR7_2 adds mNeta2 and
    ''' 0.8 times mNeta1.
    ''' </summary>
    Private Sub DisplaySection7()

        lblRes3.Text = "Section 7.1    (7.1)  = "
        lblRes4.Text = Format(mIR7_1, "0.00")
        PassFail(lblPass_Fail2, mIR7_1, 1)

        lblRes5.Text = "Section 7.2    (7.2)  = "
        lblRes6.Text = Format(mIR7_2, "0.00")
        PassFail(lblPass_Fail3, mIR7_2, 1.4)

    End Sub

    'Section 5.0
    Private Sub Section5_0()


        ' Order matters: Section5_1 writes the end-stiffener message and Section5_4 then computes
        ' the shear resistances and mNeta3.
        Section5_1()
        Section5_4()


    End Sub

    ''' <summary>
    ''' Compares the web slenderness hw/tw with a limit that depends on whether stiffeners exist,
    ''' and stores the verdict as a one-line message for the screen and both printouts.
    ''' </summary>
    Private Sub Section5_1()
        'Support conditions -  section 5.2 - Applicable to Mz

        Dim Kt As Single
        Dim m As String 'message string

        'This is printed in section 6 as well'
        AddCalcDetails("5.1 (2)")

        ' Kt is only used in the stiffened branch, but it is logged either way.
        Kt = fncKt()

        AddCalcDetails("Epsilon = " & Format(mEpsilon, "0.000"))
        AddCalcDetails("Kt, Appendix A (A.3) = " & Format(Kt, "0.00"))

        Dim RHS_2 As Double

        ' The test uses mAspacing rather than mNoStiffeners; checking the box forces mAspacing to
        ' zero, so both agree.
        If mAspacing = 0 Then
            AddCalcDetails("No stiffeners detected")

            ' With Neta = 1.2 and Epsilon = 1 the limit is 72/1.2 = 60, so a 400/8 web (hw/t = 50)
            ' needs no end stiffeners.
            RHS_2 = (72 / mNeta) * mEpsilon
            If (mHw / mS.tweb) > RHS_2 Then
                AddCalcDetails("hw/t = " & Format(mHw / mS.tweb, "0.00") & " > " & Format(RHS_2, "0.00"))
                AddCalcDetails("End stiffeners should be provided" & vbCrLf)
                m = "5.1 (2). hw/t = " & Format(mHw / mS.tweb, "0.00") & " > " & Format(RHS_2, "0.00") & ".  End stiffeners should be provided"

            Else
                AddCalcDetails("hw/t = " & Format(mHw / mS.tweb, "0.00") & " < " & Format(RHS_2, "0.00") & "  Stiffeners not required" & vbCrLf)
                m = "5.1 (2). hw/t = " & Format(mHw / mS.tweb, "0.00") & " < " & Format(RHS_2, "0.00") & ".  End stiffeners not required"

            End If
        Else
            AddCalcDetails("Stiffeners detected at " & mAspacing & " c/c")

            ' With a = 800 and hw = 400, Kt = 6.34 and Sqrt(Kt) is about 2.52, so Neta = 1.2 and
            ' Epsilon = 1 give a limit of about 65.1.
            RHS_2 = (31 / mNeta) * mEpsilon * Sqrt(Kt)
            If (mHw / mS.tweb) > RHS_2 Then
                AddCalcDetails("hw/t = " & Format(mHw / mS.tweb, "0.00") & " > " & Format(RHS_2, "0.00"))
                AddCalcDetails("End stiffeners should be provided" & vbCrLf)
                m = "5.1 (2). hw/t = " & Format(mHw / mS.tweb, "0.00") & " > " & Format(RHS_2, "0.00") & ".  End stiffeners should be provided"


            Else
                AddCalcDetails("hw/t = " & Format(mHw / mS.tweb, "0.00") & " < " & Format(RHS_2, "0.00") & "  Stiffeners not required" & vbCrLf)
                m = "5.1 (2). hw/t = " & Format(mHw / mS.tweb, "0.00") & " < " & Format(RHS_2, "0.00") & "  End stiffeners not required"

            End If

        End If
        ' Kept in a field because Print_Output and PrintOutputWord print it later; section 6 runs
        ' do not refresh it, so it keeps its last value there.
        mIRmessage5_1 = m
        lblSection5_1.Text = m


    End Sub


    ''' <summary>
    ''' Builds Vb.Rd from a web part and a flange part, caps it, and divides the design force by it
    ''' to give mNeta3.
    ''' </summary>
    Private Sub Section5_4()
        'Support conditions -  section 5.2 - Applicable to Mz
        Dim a As Single 'Stiffener spacing, mm

        Dim Vbf_Rd As Single
        Dim RHS_1 As Single
        Dim Vb_Rd As Single
        Dim Mfrd As Single

        ' Also writes Lambda_w and Chi_w to the log.
        mVbwRd = fnc5_2VbwRd()

        ' With no stiffeners the spacing is taken as ten times the section depth. The first Vbf_Rd
        ' value below is the length c: a = 800, bf = 200, tf = 12, tw = 8, hw = 376 and equal
        ' yields give 800*(0.25 + 0.0407), about 232.6 mm.
        If Not mNoStiffeners Then
            a = mAspacing
        Else
            a = 10 * mS.Depth
        End If

        'Section 5.4 - VbfRd
        Vbf_Rd = a * (0.25 + 1.6 * mS.Bflange * (mS.Tflange ^ 2) * mfyf / (mS.tweb * (mHw ^ 2) * mfyw))

        'Section 5.4 Mf.Rd - moment of resistance of the cross-section consisting only of the effective areas of the flanges.
        Mfrd = fnc5_4_Mfrd()

        'VbfRd (5.10) Used in 7.1 (1)
        Vbf_Rd = mS.Bflange * (mS.Tflange ^ 2) * mfyf / (Vbf_Rd * mGammaM1) * (1 - (mMed / Mfrd) ^ 2)
        ' Vbf_Rd is then overwritten with the flange contribution; its factor 1 - (Med/Mfrd)^2
        ' turns negative once Med exceeds Mfrd, and this clamp turns that into no flange help
        ' rather than a reduction.
        If Vbf_Rd < 0 Then Vbf_Rd = 0

        'Vb.Rd
        Vb_Rd = mVbwRd + Vbf_Rd

        'Additional UL check '
        RHS_1 = mNeta * mfyw * mHw * mS.tweb / (Sqrt(3) * mGammaM1)
        ' Upper limit on the summed resistance, using Neta, fyw and the web area.
        If Vb_Rd > RHS_1 Then Vb_Rd = RHS_1

        'Calculate Neta_3. (used in section 7)
        mNeta3 = mFed / Vb_Rd


        ' mNeta3 above is mFed divided by Vb.Rd, so this check uses the F.Ed entry, not V.Ed.
        AddCalcDetails("Section 5.4")
        AddCalcDetails("Vbw.Rd  kN = " & Format(mVbwRd * mcvP, "0.00"))
        AddCalcDetails("Vbf.Rd  kN = " & Format(Vbf_Rd * mcvP, "0.00"))
        AddCalcDetails("Vb.Rd limit kN = " & Format(RHS_1 * mcvP, "0.00"))
        AddCalcDetails("Vb.Rd used  kN  = " & Format(Vb_Rd * mcvP, "0.00") & vbCrLf)

        AddCalcDetails("Section 5.5")
        AddCalcDetails("Neta3 = " & Format(mNeta3, "0.00") & vbCrLf)

    End Sub

    ''' <summary>
    ''' Returns the web contribution to shear resistance in N: an elastic buckling stress gives
    ''' Lambda_w, which selects the reduction factor Chi_w, applied to the web shear yield capacity.
    ''' </summary>
    Private Function fnc5_2VbwRd() As Double
        Dim Chiw As Single
        Dim Kt As Single

        Dim lambda_w As Single
        Dim sigmaE As Single

        ' Kt depends on stiffener spacing relative to hw, see fncKt.
        Kt = fncKt()

        ' For tw = 8 and hw = 400, (8/400)^2 = 0.0004, so sigmaE = 76 MPa.
        sigmaE = 190000 * (mS.tweb / mHw) ^ 2
        ' Continuing the example with Kt = 5.34 and fyw = 355: 355/(76*5.34) is about 0.875, whose
        ' root times 0.76 gives Lambda_w of about 0.711.
        lambda_w = 0.76 * Sqrt(mfyw / (sigmaE * Kt))

        ' With Neta = 1.2 the plateau ends at 0.83/1.2, about 0.692, so Lambda_w = 0.711 falls in
        ' the middle band and Chi_w = 0.83/0.711, about 1.17.
        If lambda_w < 0.83 / mNeta Then
            Chiw = mNeta
        ElseIf lambda_w < 1.08 Then
            Chiw = 0.83 / lambda_w
        Else
            'see commentary 7.1 (3)
            If UCase(mEndType) = "B" Then
                ' Applied only when mEndType is "b" in any case; mEndType is assigned only in
                ' Run5, so the section 7 path uses whatever Run5 last stored.
                Chiw = 1.37 / (0.7 + lambda_w)

            Else
                Chiw = 0.83 / lambda_w
            End If
        End If

        AddCalcDetails("Neta = " & Format(mNeta, "0.00"))
        AddCalcDetails("Lambda_w = " & Format(lambda_w, "0.00"))
        AddCalcDetails("Chi_w = " & Format(Chiw, "0.00") & vbCrLf)


        ' With mm and MPa inputs the result is in N, matching the other force fields.
        Return (Chiw * mfyw * mHw * mS.tweb / (Sqrt(3) * mGammaM1))


    End Function

    ''' <summary>
    ''' Shear buckling coefficient: 5.34 without stiffeners, otherwise one of two expressions chosen
    ''' by the aspect ratio a/hw.
    ''' </summary>
    Private Function fncKt() As Double
        Dim ReturnValue As Double

        If mAspacing = 0 Or mNoStiffeners Then
            ReturnValue = 5.34
        Else
            If mAspacing / mHw >= 1 Then
                ' Widely spaced stiffeners: a = 800, hw = 400 gives 5.34 + 4*0.25 = 6.34.
                ReturnValue = 5.34 + 4 * (mHw / mAspacing) ^ 2
            Else
                ' Close stiffeners: a = 300, hw = 400 gives 4 + 5.34*(1.333)^2, about 13.49.
                ReturnValue = 4 + 5.34 * (mHw / mAspacing) ^ 2

            End If
        End If

        Return ReturnValue
    End Function


    ''' <summary>
    ''' Flange-only moment resistance: an effective flange width times thickness and yield, times
    ''' the lever arm between flange centroids, reduced for axial force and divided by GammaM0.
    ''' </summary>
    Private Function fnc5_4_Mfrd() As Double
        Dim beff As Single
        Dim alpha As Single
        Dim Mfrd As Single


        'From section 4.4, figure 4.1
        beff = 15 * mEpsilon * mS.Tflange
        ' The effective width is the smaller of 15*Epsilon*tf and the real width: Epsilon = 0.814
        ' and tf = 12 give about 146.5 mm, so a 200 mm flange is cut to that.
        If mS.Bflange < beff Then
            beff = mS.Bflange
        End If
        'Single value for mid-zone
        Mfrd = beff * mS.Tflange * mfyf * (mS.Depth - mS.Tflange)

        ' mNed is stored as an absolute value, so alpha never exceeds 1; it falls below zero once
        ' Ned*GammaM0 exceeds 2*bf*tf*fyw, which makes Mfrd negative.
        alpha = 1 - mNed * mGammaM0 / (2 * mS.Bflange * mS.Tflange * mfyw)
        Mfrd = Mfrd * alpha

        ' Result is in Nmm, comparable with mMed.
        Mfrd = Mfrd / mGammaM0
        Return (Mfrd)

    End Function


    ''' <summary>
    ''' Resistance to transverse force: F.Rd = fyw*Leff*tw/GammaM1 and mNeta2 = F.Ed/F.Rd, with Leff
    ''' supplied by Section6_4.
    ''' </summary>
    Private Sub Section6_0()

        ' Only the "5a" path sets mRunningSection to 5; this brings the 5.1 stiffener message into
        ' that run.
        If mRunningSection = 5 Then Section5_1()

        'Section 6.4
        Section6_4()

        'Section 6.6
        mFrd = mfyw * mLeff * mS.tweb / mGammaM1
        ' Continuing the Section6_4 example, Leff of about 159.9 mm, tw = 8, fyw = 355 and GammaM1
        ' = 1 give F.Rd of about 454 kN.
        mNeta2 = mFed / mFrd

        AddCalcDetails("6.6 Verification")
        AddCalcDetails("F.Rd kN = " & Format(mFrd * mcvP, "0.00"))
        AddCalcDetails("Neta2 = " & Format(mNeta2, "0.00") & vbCrLf)

    End Sub

    ''' <summary>
    ''' Computes the critical force from kF, then the slenderness Lambda_F from the yield load over
    ''' ly, and the reduction Chi_F; their product with ly is stored in mLeff.
    ''' </summary>
    Private Sub Section6_4()
        Dim Fcr As Single
        Dim lambda_f As Single
        Dim ChiF As Double

        Dim lyF As Single


        'Sect 6 1 - Buckling stress'Section 6.1 - EXPLANATION OF ONE WEB SINGLE LOADS - From commentary 
        Fcr = 0.9 * mKf * mEyoung * mS.tweb ^ 3 / mHw
        'Effective length for section 8
        lyF = fnc6_5_ly()

        'Section 6.4 - Reduction factor
        lambda_f = Sqrt(lyF * mS.tweb * mfyw / Fcr)
        ' Worked through: kF = 6, tw = 8, hw = 400 give Fcr = 0.9*6*210000*512/400, about 1451520;
        ' ly = 200 gives 200*8*355 = 568000, so Lambda_F is about 0.626 and Chi_F about 0.80.
        ChiF = 0.5 / lambda_f
        'Section 6.4
        If ChiF > 1 Then ChiF = 1

        'Effective length calculation'
        mLeff = ChiF * lyF

        ' mLeff, set just above, is the only value Section6_0 reads back from this routine.
        AddCalcDetails("6.4 ChiF")

        AddCalcDetails("kF = " & Format(mKf, "0.00"))
        AddCalcDetails("Fcr MPa = " & Format(Fcr, "0.00"))
        AddCalcDetails("ly (from 6.5) mm = " & Format(lyF, "0.00"))
        AddCalcDetails("Lambda_F = " & Format(lambda_f, "0.00"))
        AddCalcDetails("Chi_F = " & Format(ChiF, "0.00") & vbCrLf)
    End Sub


    ''' <summary>
    ''' Loaded length ly: for load types a and b a stiff bearing spread through the flanges, for
    ''' type c the smaller of two expressions built on a length limited by Ss + C.
    ''' </summary>
    Private Function fnc6_5_ly() As Single

        Dim bearing_1 As Single
        Dim bearing_2 As Single
        Dim bearing_3 As Single
        Dim bearing_4 As Single

        Dim ReturnValue As Single

        'Flanges with slender outstand geometry
        Dim a_bar As Single
        Dim sf As Single 'flanges equal and flange has zero distortional restraint.

        ' Flange width over web thickness; 200/8 gives 25.
        a_bar = mS.Bflange / mS.tweb
        ' Held at zero, so the sf term adds nothing in any expression below.
        sf = 0

        ' mLoadType must already be set by Run6; any value other than a or b takes the type c
        ' branch.
        If UCase(mLoadType) = "A" Or UCase(mLoadType) = "B" Then

            'Eq 6.4
            bearing_1 = mSs + 2 * mS.Tflange * (1 + Sqrt(a_bar + sf))

            'However, if the flange has vertical edges with stiffeners ..
            If mAspacing > 0 Then
                'Hence
                If bearing_1 > mAspacing Then bearing_1 = mAspacing
            End If
            ' Example: Ss = 100, tf = 12, a_bar = 25 gives 100 + 24*(1 + 5) = 244 mm, cut to the
            ' stiffener spacing when that is smaller.
            ReturnValue = bearing_1

            'Section 6.1 EXPLANATION ONE WEB LOADS-from commentary

        Else 'Type (c)

            'section 6.5 Expressions (6.1), (6.2), (6.3)
            bearing_1 = mKf * mEyoung * mS.tweb ^ 2 / (2 * (mfyw * mHw))
            ' kF = 4.25, tw = 8, fyw = 355, hw = 400 give about 201 mm, which Ss + C = 150 cuts to
            ' 150.
            If bearing_1 > mSs + mCend Then bearing_1 = mSs + mCend


            bearing_2 = bearing_1 + mS.Tflange * Sqrt(a_bar / 2 + (bearing_1 / mS.Tflange) ^ 2 + sf)
            bearing_3 = bearing_1 + mS.Tflange * Sqrt(a_bar + sf)

            ' With that 150 mm, tf = 12 and a_bar = 25, bearing_2 is about 305.9 and bearing_3 is
            ' 210, so ly = 210 mm.
            If bearing_2 < bearing_3 Then
                bearing_4 = bearing_2
            Else
                bearing_4 = bearing_3
            End If

            ReturnValue = bearing_4
        End If
        Return ReturnValue
    End Function

    ''' <summary>
    ''' Combines bending with shear (7.1) and with transverse force (7.2); it reads mNeta2, so
    ''' Section6_0 must have run first.
    ''' </summary>
    Private Sub Section7()

        Dim Mf_Rd As Single
        Dim Mpl_Rd As Single

        Dim eN As Double

        ' Recomputed here because the section 6 path never runs Section5_4; this appends another
        ' set of Chi_w lines to the log.
        mVbwRd = fnc5_2VbwRd()

        Mf_Rd = fnc5_4_Mfrd()


        'SECTION 7.1 (1) - Should be checked if shear resistance is governed by section ??  7.1 (3)(a)
        Mpl_Rd = mS.Wply * mfyw
        ' temp1 is Med/Mpl.Rd and temp2 is V.Ed/Vbw.Rd; this check uses the V.Ed entry, unlike
        ' section 5.5 which uses F.Ed.
        Dim temp1 As Single = (mMed / Mpl_Rd)
        Dim temp2 As Single = mVed / mVbwRd
        ' Example: temp1 = 0.6, Mf/Mpl = 0.5, temp2 = 0.75 gives 0.6 + 0.5*(0.5)^2 = 0.725.
        If temp2 > 0.5 And temp1 >= Mf_Rd / Mpl_Rd Then

            mIR7_1 = temp1 + (1 - Mf_Rd / Mpl_Rd) * (2 * temp2 - 1) ^ 2
        Else
            ' When shear is at most half the web resistance, or moment is below the flange-only
            ' share, the interaction is not applied and 0 is reported.
            mIR7_1 = 0
        End If

        AddCalcDetails("7.1 (1) Interaction")
        AddCalcDetails("Mpl.Rd  kNm = " & Format(Mpl_Rd * mcvM, "0.00"))
        AddCalcDetails("Mf.Rd   kNm = " & Format(Mf_Rd * mcvM, "0.00"))
        AddCalcDetails(mchrNeta & "_bar1 = " & Format(temp1, "0.00"))
        AddCalcDetails(mchrNeta & "_bar3 = " & Format(temp2, "0.00"))
        AddCalcDetails("(7.1)  = " & Format(mIR7_1, "0.00") & vbCrLf)

        'SECTION 7.2 (1) - Should be checked if shear resistance ie governed by section???? 7.2(5)(content of section 5 tables
        eN = 0
        ' With eN fixed at 0 this is Ned over the effective area plus Med over the effective
        ' modulus, each divided by fy and multiplied by GammaM0.
        mNeta1 = mNed * mGammaM0 / (mFy * mS.EffArea) + (mMed + mNed * eN) * mGammaM0 / (mFy * mS.EffSxx)
        ' Example: mNeta2 = 0.6 and mNeta1 = 0.5 give 1.0, which passes against the 1.4 limit used
        ' in DisplaySection7.
        mIR7_2 = mNeta2 + 0.8 * mNeta1

        AddCalcDetails("7.2 (1) Interaction")
        AddCalcDetails(mchrNeta & "1 (4.14) = " & Format(mNeta1, "0.00"))
        AddCalcDetails(mchrNeta & "2 + 0.8*" & mchrNeta & "1 = " & Format(mIR7_2, "0.00") & vbCrLf)
    End Sub

    ''' <summary>
    ''' Flange induced buckling check run from the combo box: hw/tw is divided by a limit built from
    ''' k, E/fyf and the web to flange area ratio, so a ratio above 1 fails.
    ''' </summary>
    Private Sub Section8()
        'IR8 = Flange induced buckling'
        Dim Aw As Single
        Dim Afc As Single
        Dim IR8RHS As Single

        ' Nothing happens until an item is chosen.
        If cboSection8.SelectedIndex < 0 Then Exit Sub

        ' Index order must match the items added in the Load handler.
        Select Case cboSection8.SelectedIndex
            Case 0 ' "plastic rotation utilized (k=0.3)"
                mk8_1 = 0.3
            Case 1 '"plastic moment utilized (k=0.4)"
                mk8_1 = 0.4
            Case 2 '"elastic moment utilized (k=0.55)"
                mk8_1 = 0.55
        End Select

        'Calc c & (8.1)
        Aw = mS.tweb * mHw
        Afc = mS.Tflange * mS.Bflange
        ' Example: k = 0.3, fyf = 355, Aw = 8*376 = 3008, Afc = 12*200 = 2400 give 177.5*1.12,
        ' about 198.7, and hw/tw = 47 gives a ratio of about 0.24.
        IR8RHS = mk8_1 * mEyoung / mfyf * Sqrt(Aw / Afc)

        mIR8 = (mHw / mS.tweb) / IR8RHS


        ' The log is restarted, so after a section 8 check the calc details show only these lines.
        mCalcDetails = ""
        AddCalcDetails("8 (1) Flange induced buckling")
        AddCalcDetails("Aw = " & Format(Aw, "0.00"))
        AddCalcDetails("Afc = " & Format(Afc, "0.00"))
        AddCalcDetails("RHS of (8.1) = " & Format(IR8RHS, "0.00"))
        AddCalcDetails("hw/tw = " & Format(mHw / mS.tweb, "0.00"))
        AddCalcDetails("IR (8.1) LHS/RHS  = " & Format(mIR8, "0.00") & vbCrLf)


        'Display results
        lblRes8_1.Text = "(8.1) as Ratio   = "
        lblRes8_2.Text = Format(mIR8, "0.00")
        PassFail(lblPass_Fail8_1, mIR8, 1)
    End Sub

    ''' <summary>
    ''' Builds a print job, asks for a printer, then prints or previews one sheet drawn by
    ''' Print_Output.
    ''' </summary>
    Private Sub PrintOutput(ByVal IsPrintPreview As Boolean)

        Dim prtSett As New System.Drawing.Printing.PrintDocument
        ' StandardPrintController prints without the page-progress dialog that the default
        ' controller shows.
        prtSett.PrintController = New System.Drawing.Printing.StandardPrintController

        If dlgPrint.ShowDialog() = DialogResult.OK Then
            prtSett.PrinterSettings.PrinterName = dlgPrint.PrinterSettings.PrinterName
            'Need to set margins here to avoid overprinting to left edge of printable area and overlapping after printing
            'Setting margin to zero will throw an exception with prtsett.print
            'Lines are drawn outside margins hence they have default margins
            prtSett.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(40, 10, 15, 10)
            ' Drawing coordinates then start at the margin corner instead of the page edge.
            prtSett.OriginAtMargins = True 'Allows you to use the pmb and pmr cls

        Else
            ' Cancelling the printer dialog ends here without printing.
            prtSett = Nothing
            Exit Sub

        End If

        ' The run also stops when AskCalcSheetData returns False.
        If Not AskCalcSheetData() Then Exit Sub
        ' The page handler is attached only for this call and detached after printing or preview
        ' returns.
        AddHandler prtSett.PrintPage, AddressOf Print_Output

        If IsPrintPreview Then
            dlgPrintPreview.Document = prtSett
            dlgPrintPreview.UseAntiAlias = True
            dlgPrintPreview.WindowState = FormWindowState.Maximized
            dlgPrintPreview.ShowDialog()
        Else
            prtSett.Print()
        End If
        RemoveHandler prtSett.PrintPage, AddressOf Print_Output

    End Sub

    ''' <summary>
    ''' Draws a single calc sheet; it never sets HasMorePages, so everything must fit on one page
    ''' below the header.
    ''' </summary>
    Public Sub Print_Output(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)


        Dim NewPageY As Single
        Dim line_space As Single

        Dim colWidth As Integer
        Dim posnMargin As Integer
        Dim col2 As Single
        Dim col3 As Single
        Dim col4 As Single
        Dim col5 As Single
        Dim col6 As Single
        Dim col7 As Single
        Dim col8 As Single
        Dim col9 As Single
        Dim col10 As Single

        Dim objFont As Font
        Dim objFontBold As Font

        ' The body is drawn only when the shared header routine reports success.
        If General1.PrintCalcSheetHeaderNET(My.Forms.frmMain.RegisteredUser, e, False) = True Then

            ' First body line sits 170 units down, below the header drawn above it.
            NewPageY = 170

            ' Splits the printable width into ten equal columns; unit labels are aligned on col3
            ' or col5.
            colWidth = CInt(e.MarginBounds.Width / 10)
            posnMargin = e.MarginBounds.X

            col2 = posnMargin + 1 * colWidth
            col3 = posnMargin + 2 * colWidth
            col4 = posnMargin + 3 * colWidth
            col5 = posnMargin + 4 * colWidth
            col6 = posnMargin + 5 * colWidth
            col7 = posnMargin + 6 * colWidth
            col8 = posnMargin + 7 * colWidth
            col9 = posnMargin + 8 * colWidth
            col10 = posnMargin + 9 * colWidth


            'fonts
            objFont = New Font("Courier New", 10, FontStyle.Regular)
            objFontBold = New Font("Courier New", 10, FontStyle.Bold)

            ' Every line advance uses the regular font's height on this Graphics.
            line_space = objFont.GetHeight(e.Graphics)

            e.Graphics.DrawString("BS EN 1993-1-5:2006", objFont, Brushes.Black, posnMargin, NewPageY)
            NewPageY = NewPageY + 2 * line_space

            e.Graphics.DrawString("Design loads", objFontBold, Brushes.Black, posnMargin, NewPageY)
            NewPageY = NewPageY + 1 * line_space
            e.Graphics.DrawString(" Axial load (N.Ed)  = " & Format(mNed * mcvP, "##,##0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
            e.Graphics.DrawString("kN", objFont, Brushes.Black, col5, NewPageY)
            NewPageY = NewPageY + 1 * line_space
            e.Graphics.DrawString(" Moment y-y (My.Ed) = " & Format(mMed * mcvM, "##,##0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
            e.Graphics.DrawString("kN-m", objFont, Brushes.Black, col5, NewPageY)
            NewPageY = NewPageY + 1 * line_space
            e.Graphics.DrawString(" Shear      (F.Ed)  = " & Format(mFed * mcvP, "##,##0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
            e.Graphics.DrawString("kN", objFont, Brushes.Black, col5, NewPageY)
            NewPageY = NewPageY + 2 * line_space


            e.Graphics.DrawString("Material", objFontBold, Brushes.Black, posnMargin, NewPageY)
            NewPageY = NewPageY + 1 * line_space
            e.Graphics.DrawString(" fyf = " & Format(mfyf, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
            e.Graphics.DrawString("MPa", objFont, Brushes.Black, col3, NewPageY)
            NewPageY = NewPageY + 1 * line_space
            e.Graphics.DrawString(" fyw = " & Format(mfyw, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
            e.Graphics.DrawString("MPa", objFont, Brushes.Black, col3, NewPageY)
            NewPageY = NewPageY + 1 * line_space
            e.Graphics.DrawString(" fy  = " & Format(mFy, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
            e.Graphics.DrawString("MPa", objFont, Brushes.Black, col3, NewPageY)
            NewPageY = NewPageY + 2 * line_space

            e.Graphics.DrawString("Geometry", objFontBold, Brushes.Black, posnMargin, NewPageY)
            NewPageY = NewPageY + 1 * line_space
            e.Graphics.DrawString(" End distance    C  = " & Format(mCend, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
            NewPageY = NewPageY + 1 * line_space
            e.Graphics.DrawString(" Bearing length  Ss = " & Format(mSs, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
            NewPageY = NewPageY + 1 * line_space
            If mNoStiffeners Then

                e.Graphics.DrawString(" No stiffeners", objFont, Brushes.Black, posnMargin, NewPageY)
            Else
                e.Graphics.DrawString(" Stiffeners at " & mAspacing & " c/c", objFont, Brushes.Black, posnMargin, NewPageY)
            End If

            NewPageY = NewPageY + 2 * line_space

            Dim scale_pic As Short
            ' The figure is drawn at twice the button width and twice the image height.
            scale_pic = 2
            Select Case mCalledFrom
                Case "5a" ' Figure 5.2(a)
                    e.Graphics.DrawImage(cmd_5a.Image, posnMargin, NewPageY, scale_pic * cmd_5a.Width, scale_pic * cmd_5a.Image.Height)
                Case "5b" 'Figure 5.2 (b) -rigid end post
                    e.Graphics.DrawImage(cmd_5b.Image, posnMargin, NewPageY, scale_pic * cmd_5b.Width, scale_pic * cmd_5b.Image.Height)
                Case "6a" 'F6.1 (i)
                    e.Graphics.DrawImage(cmd_6a.Image, posnMargin, NewPageY, scale_pic * cmd_6a.Width, scale_pic * cmd_6a.Image.Height)
                Case "6b" 'F6.1 (ii)
                    e.Graphics.DrawImage(cmd_6b.Image, posnMargin, NewPageY, scale_pic * cmd_6b.Width, scale_pic * cmd_6b.Image.Height)
                Case "6c" 'F6.1 (iii)
                    e.Graphics.DrawImage(cmd_6c.Image, posnMargin, NewPageY, scale_pic * cmd_6c.Width, scale_pic * cmd_6c.Image.Height)

            End Select

            ' A fixed seven lines are skipped after the figure whatever its drawn height.
            NewPageY = NewPageY + 7 * line_space

            'Calc Sheet Title
            e.Graphics.DrawString("Code checks", objFontBold, Brushes.Black, posnMargin, NewPageY)
            NewPageY = NewPageY + 1 * line_space

            'Results
            e.Graphics.DrawString(mIRmessage5_1, objFont, Brushes.Black, posnMargin, NewPageY)
            NewPageY = NewPageY + 1 * line_space

            ' "5a" shows the section 6 and 7 rows because RunApp works that case through
            ' Run6("c").
            Select Case mCalledFrom
                Case "5a", "6a", "6b", "6c"


                    'Sect 6.6
                    e.Graphics.DrawString("Section 6.6     (6.14)  = " & Format(mNeta2, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
                    NewPageY = NewPageY + 1 * line_space
                    ' Sect 7.1
                    e.Graphics.DrawString("Section 7.1     (7.1)   = " & Format(mIR7_1, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
                    NewPageY = NewPageY + 1 * line_space
                    'Sect 7.2
                    e.Graphics.DrawString("Section 7.2     (7.2)   = " & Format(mIR7_2, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
                    NewPageY = NewPageY + 1 * line_space
                Case "5b"
                    e.Graphics.DrawString("Section 5.5     (5.10)  = " & Format(mNeta3, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
                    NewPageY = NewPageY + 1 * line_space

            End Select

            'Sect 8
            e.Graphics.DrawString("Section 8 as IR (8.1)   = " & Format(mIR8, "0.00"), objFont, Brushes.Black, posnMargin, NewPageY)
            ' The section 8 line above is printed on every sheet; mIR8 stays zero until the combo
            ' box check has run.
            NewPageY = NewPageY + 1 * line_space


        End If


    End Sub

    ''' <summary>
    ''' Writes the same calc sheet into a new Word document through late-bound automation, pasting
    ''' the load case figure through the clipboard.
    ''' </summary>
    Private Sub PrintOutputWord()

        ' Set by PrintCalcSheetHeaderMSWord; when it comes back True the document is closed and
        ' nothing more is written.
        Dim blnMissing As Boolean

        'Objects
        mobjWord = CreateObject("Word.application", "") 'try with server plus 2010 version updated 23/8/12
        'Open up Word

        If Not mobjWord Is Nothing Then
            'Start Word up
            mobjWord.Visible = True
        End If

        'create document
        mobjDoc = mobjWord.Documents.Add(My.Application.Info.DirectoryPath & "\toolkit.dot")

        'Set up the page and and print the header
        PrintCalcSheetHeaderMSWord(mobjWord, My.Forms.frmMain.RegisteredUser, blnMissing, mFooter1, mFooter2, mFooter3, "")


        If blnMissing Then
            'no user selected'
            mobjDoc.Close()
            mobjDoc = Nothing
            Exit Sub
        End If

        'Calc Sheet Header'
        Dim objSelection
        ' All text below is typed at the current Word selection, so the order of these calls is
        ' the order on the page.
        objSelection = mobjWord.Selection

        'Set the document font
        objSelection.font.Name = "arial"
        objSelection.font.SIZE = 10

        'Calc Sheet Header
        objSelection.typetext(vbCrLf)
        objSelection.typetext("BS EN 1993-1-5:2006" & vbCrLf)
        objSelection.typetext(vbCrLf)

        'Set tabs at 1cm and 3cm
        objSelection.Paragraphs(1).tabstops.clearall()
        ' Word measures tab stop positions in points.
        objSelection.Paragraphs.tabstops.Add(Position:=72) '1/2.54
        objSelection.Paragraphs.tabstops.Add(Position:=216) '3/2.54

        objSelection.font.Bold = True
        objSelection.typetext("Design loads" & vbCrLf)
        objSelection.font.Bold = False

        objSelection.typetext(" Axial load " & vbTab & "(N.Ed)   = " & Format(mNed * mcvP, "##,##0.00") & vbTab & "kN" & vbCrLf)
        objSelection.typetext(" Moment y-y " & vbTab & "(My.Ed) = " & Format(mMed * mcvM, "##,##0.00") & vbTab & "kN-m" & vbCrLf)
        objSelection.typetext(" Shear      " & vbTab & "(F.Ed)   = " & Format(mFed * mcvP, "##,##0.00") & vbTab & "kN" & vbCrLf)

        objSelection.typetext(vbCrLf)

        objSelection.font.Bold = True
        objSelection.typetext("Material" & vbCrLf)
        objSelection.font.Bold = False
        objSelection.typetext(" fyf = " & Format(mfyf, "0.00") & vbTab & "MPa" & vbCrLf)
        objSelection.typetext(" fyw = " & Format(mfyw, "0.00") & vbTab & "MPa" & vbCrLf)
        objSelection.typetext(" fy  = " & Format(mFy, "0.00") & vbTab & "MPa" & vbCrLf)

        objSelection.typetext(vbCrLf)

        'Geometry'
        objSelection.font.Bold = True
        objSelection.typetext("Geometry" & vbCrLf)
        objSelection.font.Bold = False
        objSelection.typetext(" End distance    C  = " & Format(mCend, "0.00") & vbCrLf)
        objSelection.typetext(" Bearing length  Ss = " & Format(mSs, "0.00") & vbCrLf)
        If mNoStiffeners Then

            objSelection.typetext(" No stiffeners" & vbCrLf)

        Else
            objSelection.typetext(" Stiffeners at " & mAspacing & " c/c" & vbCrLf)
        End If

        objSelection.typetext(vbCrLf)

        ' The clipboard is cleared and then loaded with the picture box image matching
        ' mCalledFrom, which pastespecial below inserts.
        My.Computer.Clipboard.Clear()
        Select Case mCalledFrom
            Case "5a" ' Figure 5.2(a)
                My.Computer.Clipboard.SetImage(Me.pic5a.Image)
            Case "5b" 'Figure 5.2 (b) -rigid end post
                My.Computer.Clipboard.SetImage(Me.pic5b.Image)
            Case "6a" 'F6.1 (i)
                My.Computer.Clipboard.SetImage(Me.pic6a.Image)
            Case "6b" 'F6.1 (ii)
                My.Computer.Clipboard.SetImage(Me.pic6b.Image)
            Case "6c" 'F6.1 (iii)
                My.Computer.Clipboard.SetImage(Me.pic6c.Image)
        End Select

        objSelection.pastespecial()

        Dim i As Short
        ' Five blank paragraphs leave room after the pasted figure.
        For i = 1 To 5
            objSelection.typetext(vbCrLf)
        Next i

        'Calc Sheet Title
        objSelection.font.Bold = True
        objSelection.typetext("Code checks" & vbCrLf)
        objSelection.font.Bold = False
        ' Tab stops are reset for the results block so the equation labels line up.
        objSelection.Paragraphs(1).tabstops.clearall()
        objSelection.Paragraphs.tabstops.Add(Position:=90.0)
        objSelection.Paragraphs.tabstops.Add(Position:=216) '3/2.54

        'Results
        objSelection.typetext(mIRmessage5_1 & vbCrLf)

        ' Same case split as Print_Output: section 6 and 7 rows for "5a" and the 6 cases, the 5.5
        ' row for "5b".
        Select Case mCalledFrom
            Case "5a", "6a", "6b", "6c"
                ' Sect 6.6
                objSelection.typetext("Section 6.6  " & vbTab & "(6.14)  = " & Format(mNeta2, "0.00") & vbCrLf)
                'Sect 7.1
                objSelection.typetext("Section 7.1  " & vbTab & "(7.1)    = " & Format(mIR7_1, "0.00") & vbCrLf)
                'Sect 7.2
                objSelection.typetext("Section 7.2  " & vbTab & "(7.2)    = " & Format(mIR7_2, "0.00") & vbCrLf)

            Case "5b"
                'Sect 5.5
                objSelection.typetext("Section 5.5  " & vbTab & "(5.10)  = " & Format(mNeta3, "0.00") & vbCrLf)
        End Select

        'Sect 8
        objSelection.typetext("Section 8 as IR " & vbTab & "(8.1)   = " & Format(mIR8, "0.00") & vbCrLf)

        ' Only the selection reference is released; Word and the document stay open for the user.
        objSelection = Nothing
    End Sub



    ''' <summary>
    ''' Appends one line with CRLF to the log that cmdCalcDetails shows.
    ''' </summary>
    Private Sub AddCalcDetails(ByRef v As String)
        mCalcDetails = mCalcDetails & v & vbCrLf
    End Sub


    ''' <summary>
    ''' Section 8 runs only from here, not from RunApp.
    ''' </summary>
    Private Sub cboSection8_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSection8.SelectedIndexChanged
        Section8()
    End Sub


    ''' <summary>
    ''' Keeps mNoStiffeners, mAspacing and the enabled state of the spacing box in step; Run6,
    ''' fncKt, Section5_4 and both printouts read these fields.
    ''' </summary>
    Private Sub chkNoStiffeners_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNoStiffeners.CheckStateChanged

        If chkNoStiffeners.CheckState = System.Windows.Forms.CheckState.Unchecked Then

            mNoStiffeners = False

            txtAspacing.Enabled = True
            ' The spacing is re-read when the box is unchecked. Checking the box sets mAspacing
            ' to 0, so no check uses a spacing typed before.
            mAspacing = Val(txtAspacing.Text)
        Else
            mNoStiffeners = True
            mAspacing = 0
            txtAspacing.Enabled = False
        End If

    End Sub

    Private Sub cmd_5a_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_5a.Click
        RunApp("5a")
    End Sub


    Private Sub cmd_5b_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_5b.Click
        RunApp("5b")
    End Sub

    Private Sub cmd_5c_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_5c.Click

    End Sub


    Private Sub cmd_6a_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_6a.Click

        RunApp("6a")

    End Sub

    Private Sub cmd_6b_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_6b.Click

        RunApp("6b")
    End Sub


    Private Sub cmd_6c_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_6c.Click

        RunApp("6c")

    End Sub


    ''' <summary>
    ''' Shows the accumulated log in a separate form; the text is whatever the last RunApp or
    ''' Section8 left.
    ''' </summary>
    Private Sub cmdCalcDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcDetails.Click

        With My.Forms.frmCodeData
            .txtData.Text = mCalcDetails
            .Show()
            .BringToFront()
        End With


    End Sub

    Private Sub frmShear1993_1_5_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ClearResults()

        ' The order of these items fixes the index values Section8 maps to k.
        cboSection8.Items.Add("plastic rotation utilized (k=0.3)")
        cboSection8.Items.Add("plastic moment utilized   (k=0.4)")
        cboSection8.Items.Add("elastic moment utilized   (k=0.55)")

        ' The handler is also called directly because setting a state the box already has raises
        ' no CheckStateChanged event, and the fields must still start as unstiffened.
        chkNoStiffeners.CheckState = System.Windows.Forms.CheckState.Checked
        chkNoStiffeners_CheckStateChanged(chkNoStiffeners, New System.EventArgs())
    End Sub

    Private Sub txtAspacing_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAspacing.Enter
        Got_focus_txt(Me.txtAspacing)
    End Sub

    Private Sub txtAspacing_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAspacing.Leave
        Lost_focus_txt(Me.txtAspacing)
    End Sub

    Private Sub txtAspacing_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAspacing.KeyPress
        KeyPress_TAB(e)

    End Sub

    ''' <summary>
    ''' Val reads the leading number and returns 0 for text that does not start with one, so an
    ''' empty box gives zero spacing.
    ''' </summary>
    Private Sub txtAspacing_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAspacing.TextChanged

        mAspacing = Val(txtAspacing.Text)

    End Sub


    Private Sub txtCend_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCend.Enter
        Got_focus_txt(Me.txtCend)
    End Sub

    Private Sub txtCend_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCend.Leave
        Lost_focus_txt(Me.txtCend)
    End Sub

    Private Sub txtCend_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCend.KeyPress
        KeyPress_TAB(e)

    End Sub

    ''' <summary>
    ''' Run6 rejects a negative value when the type c patch load is run.
    ''' </summary>
    Private Sub txtCend_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCend.TextChanged
        mCend = Val(txtCend.Text)

    End Sub

    Private Sub txtfyf_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfyf.Enter
        Got_focus_txt(Me.txtfyf)
    End Sub

    Private Sub txtfyf_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfyf.Leave
        Lost_focus_txt(Me.txtfyf)
    End Sub

    Private Sub txtfyf_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfyf.KeyPress
        KeyPress_TAB(e)

    End Sub

    Private Sub txtfyf_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfyf.TextChanged

        mfyf = Val(txtfyf.Text)

    End Sub

    Private Sub txtfyw_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfyw.Enter
        Got_focus_txt(Me.txtfyw)
    End Sub

    Private Sub txtfyw_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfyw.Leave
        Lost_focus_txt(Me.txtfyw)
    End Sub

    Private Sub txtfyw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfyw.KeyPress
        KeyPress_TAB(e)

    End Sub

    Private Sub txtfyw_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfyw.TextChanged

        mfyw = Val(txtfyw.Text)

    End Sub

    Private Sub txtFed_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFed.Enter
        Got_focus_txt(Me.txtFed)
    End Sub

    Private Sub txtFed_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFed.Leave
        Lost_focus_txt(Me.txtFed)
    End Sub

    Private Sub txtFed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFed.KeyPress
        KeyPress_TAB(e)

    End Sub

    ''' <summary>
    ''' Entered in kN and stored in N: 250 becomes 250000.
    ''' </summary>
    Private Sub txtFed_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFed.TextChanged


        mFed = Val(txtFed.Text) / mcvP

    End Sub


    Private Sub txtVed_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVed.Enter
        Got_focus_txt(Me.txtVed)
    End Sub

    Private Sub txtVed_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVed.Leave
        Lost_focus_txt(Me.txtVed)
    End Sub

    Private Sub txtVed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVed.KeyPress
        KeyPress_TAB(e)

    End Sub

    Private Sub txtVed_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVed.TextChanged


        ' V.Ed is read only by the 7.1 interaction in Section7.
        mVed = Val(txtVed.Text) / mcvP

    End Sub

    Private Sub txtMed_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMed.Enter
        Got_focus_txt(Me.txtMed)
    End Sub

    Private Sub txtMed_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMed.Leave
        Lost_focus_txt(Me.txtMed)
    End Sub

    Private Sub txtMed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMed.KeyPress
        KeyPress_TAB(e)

    End Sub

    Private Sub txtMed_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMed.TextChanged

        ' Entered in kNm and stored in Nmm: 150 becomes 150000000.
        mMed = Val(txtMed.Text) / mcvM

    End Sub

    Private Sub txtNed_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNed.Enter
        Got_focus_txt(Me.txtNed)
    End Sub

    Private Sub txtNed_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNed.Leave
        Lost_focus_txt(Me.txtNed)
    End Sub

    Private Sub txtNed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNed.KeyPress
        KeyPress_TAB(e)

    End Sub

    Private Sub txtNed_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNed.TextChanged

        ' The absolute value is stored, so a sign typed for the axial force has no effect on any
        ' check.
        mNed = Math.Abs(Val(txtNed.Text)) / mcvP


    End Sub

    Private Sub txtSbearing_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSbearing.Enter
        Got_focus_txt(Me.txtSbearing)
    End Sub

    Private Sub txtSbearing_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSbearing.Leave
        Lost_focus_txt(Me.txtSbearing)
    End Sub

    Private Sub txtSbearing_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSbearing.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtSbearing_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSbearing.TextChanged

        ' Run6 rejects a negative value when the type c patch load is run.
        mSs = Val(txtSbearing.Text)

    End Sub


    ''' <summary>
    ''' Shows the indicator, green when IR is at or below the limit and red otherwise; the text is
    ''' blanked only on a pass.
    ''' </summary>
    Private Sub PassFail(ByRef c As Control, ByRef IR As Double, ByRef IRlimit As Single)
        c.Visible = True
        If IR <= IRlimit Then
            c.BackColor = Color.Lime
            c.Text = ""

        Else
            c.BackColor = Color.Red
        End If

    End Sub
    ''' <summary>
    ''' The word "CLEAR", in any case, resets the label; any other text is shown on a yellow,
    ''' bordered label.
    ''' </summary>
    Private Sub DisplayErrorMessage(ByRef lbl As Label, ByRef txt As String)

        If UCase(txt) = "CLEAR" Then
            lbl.BackColor = SystemColors.Control
            lbl.BorderStyle = System.Windows.Forms.BorderStyle.None
            lbl.Text = ""
        Else
            lbl.BackColor = Color.Yellow
            lbl.ForeColor = Color.Black

            lbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl.Text = txt

        End If

    End Sub


    Private Sub mnuExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Prints with whatever results the last runs left in the fields; nothing is recalculated.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        PrintOutput(False)

    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click

        PrintOutput(True)

    End Sub

    ''' <summary>
    ''' Writes the Word sheet from the stored results; nothing is recalculated.
    ''' </summary>
    Private Sub mnuPrintMSWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintMSWord.Click
        PrintOutputWord()


    End Sub

End Class
