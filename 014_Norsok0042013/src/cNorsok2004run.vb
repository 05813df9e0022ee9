' Runs a NORSOK_N004 code check on a steel member and shows the outcome in three places: on the
' main form, on a printed calculation sheet and in a Word document. Callers first set the
' hydrostatic, ring, material-factor and ALS options through the write-only properties, then call
' InputData, which stores the section, loads and lengths and runs RecalculateAll. RecalculateAll
' validates the input, resolves Fy, builds a fresh cNorsokCHS checker held in mCC, runs its
' CodeCheck and refreshes the form. The display, print and Word routines all read their results
' from that checker, so a successful recalculation has to come first. Only tubular sections (shape
' "O") get result panels and result pages. SaveInputData and RestoreInputData write and read a
' line-oriented text file of the section and loads.
Imports System.IO
Imports ceEquations
Imports UserData_NET.CUserData

Friend Class cNorsok2004run
    ''' <summary>
    ''' Passed to the printed calculation-sheet header routine by Print_Output. It is set only
    ''' through the RegisteredUser property.
    ''' </summary>
    Private mRegisteredUser As String
    'code check and calculation details textbox
    Private mCC As Object
    Private mHaveClassInputError As Boolean
    'input values

    Private mS As cSectionProperties
    ''' <summary>
    ''' When True, Fy comes from the user and is only range-checked. When False, RecalculateAll
    ''' replaces Fy with a table value looked up from grade and thickness.
    ''' </summary>
    Private mIsUserFy As Boolean
    Private mInputunits As String
    ''' <summary>
    ''' Yield strength. RecalculateAll may overwrite it from the steel table, RestoreInputData may
    ''' load it from file, and CreateCodeCheckObject copies it into the checker.
    ''' </summary>
    Private mFy As Double
    Private mFu As Double
    Private mGrade As String
    ''' <summary>
    ''' Selects the material table in RecalculateAll: "US", "EN", "BS" or "NK". Any other value
    ''' shows a message box and leaves mFy as it was.
    ''' </summary>
    Private mSteelThicknessCode As String
    Private mLb As Double
    ''' <summary>
    ''' Buckling lengths about the major and minor axes. They are passed to the checker as LcolY and
    ''' LcolZ and are divided by the radii for the slenderness warnings and printouts.
    ''' </summary>
    Private mLcolMajor As Double
    Private mLcolMinor As Double
    ''' <summary>
    ''' Design axial force. A strictly negative value routes every display and print path to the
    ''' tension clauses; zero and positive values go to compression.
    ''' </summary>
    Private mNsd As Double
    Private mMysd As Double
    Private mMzsd As Double
    Private mMtsd As Double
    Private mVux As Double
    ''' <summary>
    ''' Shear load. Only a positive value counts toward the any-load test in DisplayResults.
    ''' </summary>
    Private mVsd As Double
    ''' <summary>
    ''' Set from the file flag in RestoreInputData. mRolled is written back by SaveInputData at
    ''' column 11 of the descriptor line.
    ''' </summary>
    Private mRolled As Boolean
    Private mWelded As Boolean
    ''' <summary>
    ''' Moment factors. CheckInputData accepts only values above 0 and up to 1, and the compression
    ''' clauses print them.
    ''' </summary>
    Private mCmy As Double
    Private mCmz As Double
    'safety factors
    Private mGammaM0 As Double
    Private mGammaM1 As Double
    Private mGammaM As Double
    Private mUseALSgammaM As Boolean
    Private mHaveHydroData As Boolean
    ''' <summary>
    ''' Hydrostatic pressure. It is forwarded to the checker only while mApplyHydro is True;
    ''' otherwise the checker receives 0. The form labels it in kPa.
    ''' </summary>
    Private mHydroPressure As Double
    ''' <summary>
    ''' Ring stiffener spacing and geometry. These values are forwarded unchanged to the checker and
    ''' echoed in the hydro section-data lines.
    ''' </summary>
    Private mRingSpacing As Double
    ''' <summary>
    ''' The section-data printouts describe a ring as internal for "INT" and external for "EXT". Any
    ''' other value prints no placement line.
    ''' </summary>
    Private mRingType As String
    Private mRingTf As Double
    Private mRingtw As Double
    Private mRingWebD As Double
    Private mRingBf As Double
    ''' <summary>
    ''' Master switch for hydrostatic checking. It picks the hydro layouts in display and print,
    ''' gates the pressure sent to the checker, and requires a positive pressure in RecalculateAll.
    ''' </summary>
    Private mApplyHydro As Boolean
    ''' <summary>
    ''' True means N.Sd already contains the member-end cap load, reported as Method B. False is
    ''' reported as Method A, with mHydroCapForce shown separately.
    ''' </summary>
    Private mHydroCapForceInNsd As Boolean

    Private mHydroCapForce As Double
    ''' <summary>
    ''' False by default, which gives ULS wording. True switches headings and factor wording to ALS
    ''' / SLS, and the value is also passed to the checker.
    ''' </summary>
    Private mHaveALSload As Boolean = False
    ''' <summary>
    ''' Word application and document objects, created through late-bound COM in PrintOutputWord.
    ''' </summary>
    Private mobjWord, mobjDoc As Object
    ''' <summary>
    ''' Gamma symbol placed in front of material-factor labels on the form and in the reports.
    ''' </summary>
    Private mchrGamma As String = "Ɣ"
    ''' <summary>
    ''' Calculation text copied from the checker after a run and shown by DataDisplayContents
    ''' "CODEDATA". RecalculateAll clears it only after the data check passes, so a later Fy or
    ''' pressure error leaves it empty. A failed data check leaves the previous text in place.
    ''' </summary>
    Private mCalcDetails As String
    Private mVersion, mVersionDate As String
    Private mAppName As String
    Private mAppAboutMessage As String

    ''' <summary>
    ''' Set by RingWebT when a positive web thickness arrives. It controls only the ring lines in
    ''' the section-data printouts; the result pages test the checker's own RingExists instead.
    ''' </summary>
    Private mRingExists As Boolean = False
    Const mGravity As Double = 9.81
    ''' <summary>
    ''' Returned by YoungsModulus. It is held as Integer and widened to Double when read.
    ''' </summary>
    Const mE_Young As Integer = 210000
    ''' <summary>
    ''' Footer text for the Word output. PrintOutputWord hands these fields to the header routine
    ''' and types them at the end of the document.
    ''' </summary>
    Private mFooter2 As String
    Private mFooter1 As String
    Private mFooter3 As String
    Public Property HaveALSload() As Boolean
        Get
            Return mHaveALSload
        End Get
        Set(ByVal Value As Boolean)
            mHaveALSload = Value
        End Set
    End Property
    ''' <summary>
    ''' Fixed identifier of the code check this class runs.
    ''' </summary>
    Public ReadOnly Property CodeCheckUsed() As String
        Get
            CodeCheckUsed = "NORSOK_N004"
        End Get
    End Property

    Public ReadOnly Property YoungsModulus() As Double
        Get
            YoungsModulus = mE_Young
        End Get
    End Property
    ''' <summary>
    ''' These setters only store the factors. Nothing here recalculates, so a new value takes effect
    ''' on the next RecalculateAll.
    ''' </summary>
    Public WriteOnly Property GammaM() As Double
        Set(ByVal value As Double)
            mGammaM = value
        End Set
    End Property

    Public WriteOnly Property GammaM0() As Double
        Set(ByVal value As Double)
            mGammaM0 = value
        End Set
    End Property


    Public WriteOnly Property GammaM1() As Double
        Set(ByVal value As Double)
            mGammaM1 = value
        End Set
    End Property
    ''' <summary>
    ''' Setting True alone starts no check. RecalculateAll rejects it later unless
    ''' HydrostaticPressure is above zero.
    ''' </summary>
    Public WriteOnly Property ApplyHydrostaticLoad() As Boolean
        Set(ByVal value As Boolean)
            mApplyHydro = value
        End Set
    End Property


    Public WriteOnly Property HydrostaticPressure() As Double
        Set(ByVal value As Double)
            mHydroPressure = value
        End Set
    End Property

    Public WriteOnly Property HydrostaticCapForceInNsd() As Boolean
        Set(ByVal value As Boolean)
            mHydroCapForceInNsd = value
        End Set
    End Property
    ''' <summary>
    ''' Shown on the form and typed in Word as the cap load. The printed sheet shows the checker's
    ''' HydrostaticCapForce instead.
    ''' </summary>
    Public WriteOnly Property HydrostaticCapForce() As Double
        Set(ByVal value As Double)
            mHydroCapForce = value
        End Set
    End Property
    Public WriteOnly Property RingType() As String
        Set(ByVal value As String)
            mRingType = value
        End Set
    End Property

    ''' <summary>
    ''' Printed as Lr, in mm, in the hydro section-data lines, and passed to the checker.
    ''' </summary>
    Public WriteOnly Property RingSpacing() As Double
        Set(ByVal value As Double)
            mRingSpacing = value
        End Set
    End Property

    Public WriteOnly Property RingWebT() As Double
        Set(ByVal value As Double)
            mRingtw = value
            ' Only a positive thickness marks a ring as present. Zero or negative leaves the
            ' current flag as it is.
            If value > 0 Then mRingExists = True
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

    ''' <summary>
    ''' Works as a command; the value is compared case-insensitively. "CODEDATA" opens a window with
    ''' the last calculation details. "REVISIONRECORD" and any other value do nothing.
    ''' </summary>
    Public WriteOnly Property DataDisplayContents() As String
        Set(ByVal value As String)
            Select Case UCase(value)
                Case Is = "REVISIONRECORD"
                Case Is = "CODEDATA"
                    ShowfrmCodeData(mCalcDetails, "Code check detail calculations")
            End Select
        End Set
    End Property
    Public Property RegisteredUser() As String
        Get
            Return mRegisteredUser
        End Get
        Set(ByVal Value As String)
            mRegisteredUser = Value
        End Set
    End Property
    Public WriteOnly Property CodeCheckClassError() As String
        Set(ByVal Value As String)
            mHaveClassInputError = Value
        End Set
    End Property
    ''' <summary>
    ''' Creates a new non-modal frmCodeData on each call, brings it to the front, then fills its
    ''' text box and caption.
    ''' </summary>
    Private Sub ShowfrmCodeData(ByRef txt As String, ByRef caption_ As String)
        Dim frmData As New frmCodeData
        With frmData
            .Show()
            .BringToFront()
            .txtData.Text = txt
            .Text = caption_
        End With
    End Sub

    ''' <summary>
    ''' Stores all member data and recalculates at once, so every call refreshes the form.
    ''' Hydrostatic, ring, factor and ALS settings are not parameters here. Set them through the
    ''' properties before calling, or the check runs with whatever values they last held.
    ''' </summary>
    Public Sub InputData(ByRef SectionObject As cSectionProperties, ByVal IsUserFy As Boolean, ByVal Fy As Double, ByVal Grade As String, _
    ByVal Lcolmajor As Double, ByVal Lcolminor As Double, ByVal Nsd As Double, ByVal MySd As Double, _
    ByVal MzSd As Double, ByVal MtSd As Double, ByVal VSd As Double, ByVal Cmy As Double, ByVal Cmz As Double, _
    ByRef InputUnits As String, ByRef SteelThicknessCode As String)

        mS = SectionObject
        mIsUserFy = IsUserFy
        mFy = Fy
        mGrade = Grade
        mLcolMajor = Lcolmajor
        mLcolMinor = Lcolminor
        mNsd = Nsd
        mMysd = MySd
        mMzsd = MzSd
        mMtsd = MtSd
        mVsd = VSd
        mCmy = Cmy
        mCmz = Cmz
        mInputunits = InputUnits
        mSteelThicknessCode = SteelThicknessCode
        RecalculateAll()
    End Sub
    ''' <summary>
    ''' Refreshes the main form from the current section and mCC. It must follow a RecalculateAll
    ''' that built and ran the checker, because the section-data labels and the tube result labels
    ''' read mCC directly.
    ''' </summary>
    Private Sub DisplayResults()


        DisplaySectionData()
        ' Warnings are rebuilt from scratch on every refresh, so messages from an earlier input
        ' disappear.
        DisplayListWarning(frmMain.lstWarnings, "CLEAR")
        ' Slenderness warning: length 6000 over radius 20 gives 300, which is above 250, so a
        ' message is listed. The warning never stops the check.
        If mLcolMajor / mS.rmajor > 250 Then DisplayListWarning(frmMain.lstWarnings, "Ly/iy > 250")
        If mLcolMinor / mS.rminor > 250 Then DisplayListWarning(frmMain.lstWarnings, "Lz/iz > 250")


        ' Result panels are filled only when at least one load is nonzero. Shear counts only when
        ' positive. With no load at all, the result labels keep whatever they showed before.
        If Math.Abs(mNsd) > 0 Or Math.Abs(mMysd) > 0 Or Math.Abs(mMzsd) > 0 Or mVsd > 0 Or Math.Abs(mMtsd) > 0 Then
            If mS.Shape = "O" Then
                DisplayCodeCheckResultsCHS()
            Else

            End If
        End If



        With frmMain
            .Fyield = mFy
            If mS.Shape <> "O" Then

            Else
                ' For tubes, the generic capacity labels are hidden and the resistance labels show
                ' the checker's values to two decimals.
                .lblCapacities.Visible = False
                .lblCapacities_1.Visible = False
                .lblSecRd_0.Text = "Section Resistances kN, kNm"
                .lblSecRd_1.Text = "Nt.Rd   = " & Format(mCC.NtRd, "0.00")
                .lblSecRd_2.Text = "Ncy.Rd = " & Format(mCC.NcyRd, "0.00")
                .lblSecRd_3.Text = "Ncz.Rd = " & Format(mCC.NczRd, "0.00")

                .lblSecRd_4.Text = "M.Rd     = " & Format(mCC.MbendRd, "0.00")
                .lblSecRd_5.Text = "Mt.Rd   = " & Format(mCC.MtorsionRd, "0.00")
                .lblSecRd_6.Text = "V.Rd      = " & Format(mCC.VRd, "0.00")


                .lblSecRd_7.Text = "Material factor :"
                .lblSecRd_8.Text = mchrGamma & "M  = " & Format(mCC.GammaM, "0.000")

                ' The hydro summary appears whenever the stored pressure is positive, whether or
                ' not mApplyHydro is set.
                If mHydroPressure > 0 Then
                    .lbl_add_data_1.Text = "Hydro p.Sd (kPa) = " & Format(mHydroPressure, "0.00")
                    .lbl_add_data_2.Text = "Cap load  (kN) = " & Format(mHydroCapForce, "0.00")
                    If mHydroCapForceInNsd Then
                        .lbl_add_data_3.Text = "Cap load is in N.Sd"
                    Else
                        .lbl_add_data_3.Text = "Cap load is not in N.Sd"
                    End If
                End If


            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes section identity, shape picture and geometric properties to the main form. It reads
    ''' mCC.Fy, so the checker must already exist.
    ''' </summary>
    Private Sub DisplaySectionData()
        Dim strLine As String
        Dim fmt As String = "00.00E+00"

        With frmMain
            .lblsection.Text = mS.ID
            .lblGrade.Text = mGrade
            .lbl_Fy.Text = mCC.Fy

            ' All four shape pictures are hidden first, so one shows for I, [, [] or O and none
            ' for any other shape.
            .imgShape_0.Visible = False
            .imgShape_1.Visible = False
            .imgShape_2.Visible = False
            .imgShape_3.Visible = False
            Select Case mS.Shape
                Case Is = "I"
                    .imgShape_0.Visible = True
                Case Is = "["
                    .imgShape_1.Visible = True
                Case Is = "[]"
                    .imgShape_2.Visible = True
                Case Is = "O"
                    .imgShape_3.Visible = True
            End Select


            .lbl_sec_data_0.Text = "Moduli         y-y                  z-z"
            .lbl_sec_data_16.Text = "Wel"
            .lbl_sec_data_17.Text = "Zpl"

            ' Tubes show diameter, wall thickness and their ratio. Other shapes show depth, flange
            ' width, flange thickness and web thickness.
            If mS.Shape = "O" Then
                strLine = "D = " & mS.Depth
                .lbl_sec_data_1.Text = strLine
                strLine = "t = " & mS.tweb
                .lbl_sec_data_2.Text = strLine
                strLine = "D / t  = " & Format(mS.Depth / mS.tweb, "##.#")
                .lbl_sec_data_3.Text = strLine


            Else
                strLine = "D = " & mS.Depth
                .lbl_sec_data_1.Text = strLine
                strLine = "B = " & mS.Bflange
                .lbl_sec_data_2.Text = strLine
                strLine = "T = " & mS.Tflange
                .lbl_sec_data_3.Text = strLine
                strLine = "tw = " & mS.tweb
                .lbl_sec_data_4.Text = strLine

            End If

            strLine = "Area = " & Format(mS.Area, fmt)
            .lbl_sec_data_5.Text = strLine
            ' Iy is taken from Ixx and Iz from Iyy, the same pairing SaveInputData writes.
            strLine = "Iy = " & Format(mS.Ixx, fmt)
            .lbl_sec_data_6.Text = strLine
            strLine = "Iz = " & Format(mS.Iyy, fmt)
            .lbl_sec_data_7.Text = strLine
            If mS.Shape = "I" Or mS.Shape = "[" Then
                strLine = "iy = " & Format(mS.rxx, "####.## ")
                .lbl_sec_data_8.Text = strLine
                strLine = "iz = " & Format(mS.ryy, "####.## ")
                .lbl_sec_data_9.Text = strLine
            Else
                strLine = "ry = " & Format(mS.rxx, "####.## ")
                .lbl_sec_data_8.Text = strLine
                strLine = "rz = " & Format(mS.ryy, "####.## ")
                .lbl_sec_data_9.Text = strLine
            End If
            ' Area in mm2 times 7850, divided by 1,000,000, gives kg per metre. For example,
            ' 10,000 mm2 gives 78.5.
            strLine = "section weight = " & Format((mS.Area * 7850) / 1000000, "0.0") & " kg/m"
            .lbl_sec_data_13.Text = strLine

            ' Zxx and Zyy fill labels 11 and 12, and Sxx and Syy fill labels 14 and 15, under the
            ' column headings set above.
            strLine = Format(mS.Zxx, fmt)
            .lbl_sec_data_11.Text = strLine
            strLine = Format(mS.Zyy, fmt)
            .lbl_sec_data_12.Text = strLine
            strLine = Format(mS.Sxx, fmt)
            .lbl_sec_data_14.Text = strLine
            strLine = Format(mS.Syy, fmt)
            .lbl_sec_data_15.Text = strLine


        End With
    End Sub

    ''' <summary>
    ''' Fills the tube result panel from mCC. The layout depends on two switches: mApplyHydro, and
    ''' the sign of mNsd, where negative means tension. Each displayed ratio or sum gets a PassFail
    ''' indicator that turns red above 1.
    ''' </summary>
    Private Sub DisplayCodeCheckResultsCHS()
        Dim temp, sum1, sum2, sum3, sum4, sum5 As Double

        With frmMain
            ' With hydro, the shear rows show only V.Sd/V.Rd. Without hydro, the interaction ratio
            ' follows, captioned according to whether the checker set msg1 to "(6.32)".
            If mApplyHydro Then
                .lbl_res_0.Text = "6.3.5 Shear"
                .lbl_res_1.Text = "V.Sd / V.Rd            = "
                .lbl_res_2.Text = Format(mCC.ir10, "0.00")
            Else
                .lbl_res_0.Text = "6.3.5 Shear, 6.3.8.4 Shear interaction"
                .lbl_res_1.Text = "V.Sd / V.Rd            = "
                .lbl_res_2.Text = Format(mCC.ir10, "0.00")
                If mCC.msg1 = "(6.32)" Then
                    .lbl_res_3.Text = "M.Sd / M.Rd  " & mCC.msg1 & "   =  " & Format(mCC.ir11, "0.00")
                Else
                    .lbl_res_3.Text = mCC.msg1 & "  M term / V term   =  " & Format(mCC.ir11, "0.00")
                End If
            End If
            ' One indicator covers both shear ratios by taking the larger. For example, 0.4 and
            ' 1.2 give 1.2, so it shows red. ir11 still counts in the hydro layout, where it is
            ' not displayed.
            PassFail(.lblPass_Fail_0, Math.Max(mCC.ir10, mCC.ir11))
            ' Strictly negative N.Sd selects tension. Zero falls into the compression branch.
            If mNsd < 0 Then
                If Not mApplyHydro Then
                    .lbl_res_4.Text = "6.3.8.1 Axial tension and bending"
                    .lbl_res_5.Text = "(6.26)  No hydrostatic"
                    ' The sum is shown as a + b = total. For example, 0.62 + 0.25 = 0.87, which
                    ' passes.
                    temp = mCC.ir1 + mCC.ir2
                    .lbl_res_6.Text = ""
                    .lbl_res_7.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir2, "0.00") & " = "
                    .lbl_res_9.Text = Format(temp, "0.00")

                    PassFail(.lblPass_Fail_1, temp)
                Else 'hydro
                    ' Hydro tension adds a separate hoop-buckling row, ir21, with its own
                    ' indicator.
                    .lbl_res_4.Text = "6.3.9.1 Axial tension and bending"
                    ' Method A when the cap load is outside N.Sd, Method B when it is included.
                    ' Msg2 supplies the clause tag in front.
                    If Not mHydroCapForceInNsd Then
                        .lbl_res_5.Text = mCC.Msg2 & " Hydrostatic, method A"
                    Else
                        .lbl_res_5.Text = mCC.Msg2 & " Hydrostatic, method B"
                    End If

                    temp = mCC.ir1 + mCC.ir2
                    .lbl_res_6.Text = ""
                    .lbl_res_7.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir2, "0.00") & " = "
                    .lbl_res_9.Text = Format(temp, "0.00")
                    PassFail(.lblPass_Fail_1, temp)


                    .lbl_res_11.Text = "6.3.6.1 Hoop buckling (6.15)"

                    sum1 = mCC.ir21
                    .lbl_res_12.Text = "(6.15)   "
                    .lbl_res_13.Text = "fp.Sd  /"
                    .lbl_res_14.Text = "fh.Rd ="
                    .lbl_res_15.Text = Format(sum1, "0.00")
                    PassFail(.lblPass_Fail_2, sum1)

                End If
            Else 'compression
                ' Compression without hydro has two interaction rows, ir1 + ir2 and ir4 + ir5,
                ' each with its own indicator.
                If Not mApplyHydro Then
                    .lbl_res_4.Text = "6.8.3.2 Axial compression and bending"
                    .lbl_res_5.Text = "(6.27) No hydrostatic"
                    temp = mCC.ir1 + mCC.ir2
                    .lbl_res_6.Text = ""
                    .lbl_res_7.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir2, "0.00") & " = "
                    .lbl_res_9.Text = Format(temp, "0.00")
                    PassFail(.lblPass_Fail_1, temp)

                    .lbl_res_11.Text = "(6.28)"
                    sum2 = mCC.ir4 + mCC.ir5
                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = Format(mCC.ir4, "0.00") & " + "
                    .lbl_res_14.Text = Format(mCC.ir5, "0.00") & " = "
                    .lbl_res_15.Text = Format(sum2, "0.00")
                    PassFail(.lblPass_Fail_2, sum2)

                Else 'code check with hydro

                    .lbl_res_4.Text = "6.3.9.2 Axial compression and bending"

                    If Not mHydroCapForceInNsd Then
                        .lbl_res_5.Text = " Hydrostatic, method A"
                    Else
                        .lbl_res_5.Text = " Hydrostatic, method B"
                    End If

                    ' The first hydro compression row is filled only when its sum is positive.
                    ' Otherwise its labels and indicator are left as they were.
                    temp = mCC.ir1 + mCC.ir2
                    If temp > 0 Then
                        .lbl_res_6.Text = mCC.Msg2

                        .lbl_res_7.Text = Format(mCC.ir1, "0.00") & " + "
                        .lbl_res_8.Text = Format(mCC.ir2, "0.00") & " = "
                        .lbl_res_9.Text = Format(temp, "0.00")
                        PassFail(.lblPass_Fail_1, temp)
                    End If
                    ' Msg3 supplies the caption of the second interaction row.
                    .lbl_res_11.Text = mCC.Msg3

                    sum2 = mCC.ir4 + mCC.ir5

                    .lbl_res_13.Text = Format(mCC.ir4, "0.00") & " + "
                    .lbl_res_14.Text = Format(mCC.ir5, "0.00") & " = "
                    .lbl_res_15.Text = Format(sum2, "0.00")
                    PassFail(.lblPass_Fail_2, sum2)

                    .lbl_res_16.Text = "6.3.6.1 Hoop buckling"
                    sum3 = mCC.ir21
                    .lbl_res_17.Text = "(6.15)   "
                    .lbl_res_18.Text = "fp.Sd /"
                    .lbl_res_19.Text = "fh.Rd = "
                    .lbl_res_20.Text = Format(sum3, "0.00")
                    PassFail(.lblPass_Fail_3, sum3)


                End If
            End If
            ' The torsion ratio is shown on every layout.
            .lbl_res_21.Text = "(6.14) Torsion"
            .lbl_res_22.Text = "Mt.Sd/"
            .lbl_res_23.Text = "Mt.Rd = "
            .lbl_res_24.Text = Format(mCC.ir12, "0.00")

            PassFail(.lblPass_Fail_4, mCC.ir12)

            ' The (6.41) row appears only when the checker reports that it used that check.
            If mCC.Hydro_6_41_Used Then
                sum5 = mCC.ir7 + mCC.ir8
                .lbl_res_34.Text = "fc.Sd > 0.5*fhe/gM, fcle > 0.5*fhe"
                .lbl_res_26.Text = "(6.41)"
                .lbl_res_27.Text = Format(mCC.ir7, "0.00") & " + "
                .lbl_res_28.Text = Format(mCC.ir8, "0.00") & " = "
                .lbl_res_29.Text = Format(sum5, "0.00")
                PassFail(.lblPass_Fail_5, sum5)
            End If
            ' The ring ratio row appears only for a positive ratio. A value of 0 is treated as no
            ' ring result.
            temp = mCC.ir20
            If temp > 0 Then

                .lbl_res_30.Text = "(6.3.6.2)"
                .lbl_res_31.Text = "Ic/Iring"
                .lbl_res_32.Text = "="
                .lbl_res_33.Text = Format(temp, "#0.00")
                PassFail(.lblPass_Fail_6, temp)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Clears the error list, then flags input the check cannot accept: Cm factors outside (0, 1],
    ''' D/t above 120, or thickness below 6. Each failure adds its own message, so several can show
    ''' at once. DataError is ByRef and tells RecalculateAll to stop.
    ''' </summary>
    Private Sub CheckInputData(ByRef DataError As Boolean)

        DataError = False
        DisplayListError(frmMain.lstErrors, "CLEAR")
        ' Cm equal to 1.0 passes, while 0 or 1.05 fails.
        If mCmz <= 0 Or mCmy <= 0 Or mCmz > 1 Or mCmy > 1 Then
            DisplayListError(frmMain.lstErrors, "Cm(z,y) is  < 0   or > 1.0")
            DataError = True
        End If
        'hydro
        If mS.Depth / mS.tweb > 120 Then
            Beep()
            DisplayListError(frmMain.lstErrors, "D/t > 120")


            DataError = True
        End If
        If mS.tweb < 6 Then
            Beep()
            DisplayListError(frmMain.lstErrors, "t < 6mm")
            DataError = True
        End If
        If mS.Shape = "O" Then
        End If
        ' A final beep sounds for any error, on top of those from the geometric checks.
        If DataError Then Beep()
    End Sub
    ''' <summary>
    ''' Runs the whole check in a fixed order: input checks, Fy resolution, then the hydro-pressure
    ''' rule. Only when none of these sets DataError is a new checker built, run and displayed. An
    ''' early exit leaves the previous mCC and the form results in place.
    ''' </summary>
    Public Sub RecalculateAll()


        Dim DataError As Boolean
        Dim SteelYieldObj As New cSteelYield
        ' The limits below and cNorsokCHS work in mm, so a section held in inches is checked as a
        ' copy converted to mm; the caller's section keeps its units.
        If mS.Units = "inch" Then mS = mS.CopySection() : mS.ConvertUnits("in_mm")
        ' A failure here exits before mCalcDetails is cleared, so the previous details remain.
        CheckInputData(DataError)
        If DataError Then Exit Sub
        mCalcDetails = ""

        'Set Fy
        If mIsUserFy Then 'user defined Fy by user input
            ' User Fy must be above 100 and at most 800, so 100 fails and 800 passes. The error is
            ' listed, but the exit waits until after the hydro check so both messages can show.
            If mFy <= 100 Or mFy > 800 Then
                DisplayListError(frmMain.lstErrors, "Fy is < 100   or > 800")
                DataError = True
            End If
        Else
            SteelYieldObj = New cSteelYield


            ' The table lookup needs a grade and a governing thickness: wall thickness for tubes,
            ' flange thickness for other shapes.
            SteelYieldObj.OutputUnits = "UK"
            SteelYieldObj.Grade = mGrade
            If mS.Shape = "O" Then
                SteelYieldObj.thickness = mS.tweb
            Else
                SteelYieldObj.thickness = mS.Tflange

            End If
            ' Thickness is scaled by 25.4 whenever the section units are not "mm". For example,
            ' 0.5 becomes 12.7.
            If mS.Units <> "mm" Then
                SteelYieldObj.thickness = SteelYieldObj.thickness * 25.4
            End If

            ' The code picks the material table. An unmatched code shows a message, keeps the
            ' previous mFy, and the check still goes on.
            Select Case mSteelThicknessCode
                Case Is = "US"
                    mFy = SteelYieldObj.FyByMaterialCode("AISC")
                Case Is = "EN"
                    mFy = SteelYieldObj.FyByMaterialCode("EN10025")
                Case Is = "BS"
                    mFy = SteelYieldObj.FyByMaterialCode("BS5950_2000")
                Case Is = "NK"
                    mFy = SteelYieldObj.FyByMaterialCode("NORSOK")
                Case Else
                    MsgBox("Steel Fy by thickness not set.", MsgBoxStyle.Critical)

            End Select
        End If
        'hydro check needs hydro pressure as input
        If mApplyHydro And mHydroPressure <= 0 Then
            DisplayListError(frmMain.lstErrors, "Hydro check but no hydro load applied")
            DataError = True
        End If
        If DataError Then Exit Sub
        ' Reached only with no errors. The checker is built, run and its details copied before
        ' DisplayResults reads from it.
        CreateCodeCheckObject()
        mCC.CodeCheck()
        mCalcDetails = mCC.CalcDetails

        DisplayResults()

    End Sub
    ''' <summary>
    ''' Builds a fresh cNorsokCHS and copies every input into it, so no results carry over from an
    ''' earlier run. Fy is copied as RecalculateAll resolved it.
    ''' </summary>
    Private Sub CreateCodeCheckObject()
        mCC = New cNorsokCHS

        With mCC

            .Section = mS
            .Pdaxial = mNsd
            .MdMajor = mMysd
            .MdMinor = mMzsd
            .MdTorsion = mMtsd
            .VSd = mVsd
            .HaveALSload = mHaveALSload
            .ApplyHydrostaticLoad = mApplyHydro
            ' Pressure goes to the checker as 0 when hydro is off, even if a pressure is stored.
            If mApplyHydro Then
                .HydrostaticPressure = mHydroPressure
            Else
                .HydrostaticPressure = 0
            End If
            .HydrostaticCapForceInNsd = mHydroCapForceInNsd

            .HydrostaticCapForce = mHydroCapForce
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
    ''' Reads a file in the layout SaveInputData writes, back into the current section object and
    ''' mFy, then shows the section name and Fy on the form. Only ID, rolled flag, shape, section
    ''' values and Fy are kept; the length and load lines are read past. Finally closes the file
    ''' even if a read fails.
    ''' </summary>
    Public Sub RestoreInputData(ByVal fname As String)
        Dim Unit As Short
        Dim LineIn As String
        Dim i As Short

        Unit = FreeFile()
        FileOpen(Unit, fname, OpenMode.Input)
        Try
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The first two lines are the "*" header lines written by SaveInputData and are discarded.
        LineIn = LineInput(Unit)

        LineIn = LineInput(Unit)
        LineIn = LineInput(Unit)
        mS.ID = RTrim(LTrim(LineIn)) 'name
        LineIn = LineInput(Unit)
        'rolled/welded
        Select Case UCase(RTrim(LTrim(Mid(LineIn, 11, 20))))
            Case Is = "TRUE"
                mRolled = True
                mWelded = False
                frmMain.optManufacture_0.Checked = True
                frmMain.optManufacture_1.Checked = False
            Case Is = "FALSE"
                mRolled = False
                mWelded = True
                frmMain.optManufacture_0.Checked = False
                frmMain.optManufacture_1.Checked = True

        End Select
        'shape
        LineIn = LineInput(Unit)
        mS.Shape = RTrim(LTrim(LineIn))

        'section dimensions and properties
        LineIn = LineInput(Unit)
        ' Val reads the leading number, so a blank or non-numeric line gives 0.
        mS.Depth = Val(LineIn)
        LineIn = LineInput(Unit)
        mS.Bflange = Val(LineIn)
        LineIn = LineInput(Unit)
        mS.Tflange = Val(LineIn)
        LineIn = LineInput(Unit)
        mS.tweb = Val(LineIn)
        LineIn = LineInput(Unit)
        mS.Area = Val(LineIn)
        LineIn = LineInput(Unit)
        ' These values are saved from Ixx and Iyy but read back into Imajor and Iminor.
        mS.Imajor = Val(LineIn)
        LineIn = LineInput(Unit)
        mS.Iminor = Val(LineIn)
        LineIn = LineInput(Unit)
        mS.Sxx = Val(LineIn)
        LineIn = LineInput(Unit)
        mS.Syy = Val(LineIn)
        LineIn = LineInput(Unit)
        mS.Jtorsion = Val(LineIn)

        LineIn = LineInput(Unit)
        mS.Iwarping = Val(LineIn)
        ' After the fixed block, lines starting with "*" are skipped and the rest are counted. The
        ' first eight are passed over; the ninth and any later ones set mFy from column 10. In the
        ' saved layout, Lb, Lyy, Lzz, ASF, Nsd, MySd, MzSd and Vsd come first, and the ninth line
        ' is "Fy     = value", whose value starts at column 10.
        i = 0
        Do While True
L0:
            LineIn = LineInput(Unit)
            If (Left(LTrim(LineIn), 1) = "*") Then GoTo L0
            If i <= 7 Then
                i = i + 1
            ElseIf i = 8 Then
                mFy = Val(Mid(LineIn, 10, 20))
            End If

            ' EOF is tested after each counted line, so the loop stops after the last one.
            If EOF(Unit) Then Exit Do
        Loop

        Finally
            FileClose(Unit)
        End Try
        ' The restored Fy goes to the enabled text box and the label. No recalculation is started
        ' here.
        frmMain.lblsection.Text = mS.ID
        frmMain.txt_Fy.Enabled = True
        frmMain.txt_Fy.Text = mFy
        frmMain.lbl_Fy.Text = mFy


    End Sub
    ''' <summary>
    ''' Writes plain text in this order: two "*" header lines, section ID, the descriptor with the
    ''' rolled flag at column 11, shape, eleven section values one per line, then lengths and loads
    ''' as "name = value", with Fy last. RestoreInputData depends on this order, with Fy as the
    ''' ninth non-"*" line after the section block.
    ''' </summary>
    Public Sub SaveInputData(ByVal fname As String)
        Dim Unit As Short
        Dim Section As cSectionProperties
        ' Writes the section held in mS, which may be the mm copy made by RecalculateAll.
        Section = mS

        Unit = FreeFile()
        FileOpen(Unit, fname, OpenMode.Output)
        PrintLine(Unit, "* file = " & fname)
        PrintLine(Unit, "* data - AISC/API - LRFD ")

        PrintLine(Unit, Section.ID)

        PrintLine(Unit, Section.Descriptor, TAB(11), mRolled)

        PrintLine(Unit, Section.Shape)
        PrintLine(Unit, Section.Depth)
        PrintLine(Unit, Section.Bflange)
        PrintLine(Unit, Section.Tflange)
        PrintLine(Unit, Section.tweb)
        PrintLine(Unit, Section.Area)
        PrintLine(Unit, Section.Ixx)
        PrintLine(Unit, Section.Iyy)
        PrintLine(Unit, Section.Sxx)
        PrintLine(Unit, Section.Syy)
        PrintLine(Unit, Section.Jtorsion)
        PrintLine(Unit, Section.Iwarping)
        ' Clears only the local reference; mS is untouched.
        Section = Nothing
        PrintLine(Unit, "Lb     = " & mLb)
        PrintLine(Unit, "Lyy    = " & mLcolMajor)
        PrintLine(Unit, "Lzz    = " & mLcolMinor)
        ' Written with no value. On restore it is still one of the eight counted lines before Fy.
        PrintLine(Unit, "ASF    = ")
        'loads
        PrintLine(Unit, "* loads ")
        PrintLine(Unit, "Nsd    = " & mNsd)
        PrintLine(Unit, "MySd   = " & mMysd)
        PrintLine(Unit, "MzSd   = " & mMzsd)
        PrintLine(Unit, "Vsd    = " & mVsd)

        PrintLine(Unit, "Fy     = " & mFy)
        FileClose(Unit)

    End Sub


    ''' <summary>
    ''' Prints or previews the calculation sheet. Cancelling the printer dialog or AskCalcSheetData
    ''' stops before anything is drawn. Print_Output is attached for this job only and removed once
    ''' preview or printing returns.
    ''' </summary>
    Public Sub PrintOutput(ByVal dlgPrint As PrintDialog, ByVal dlgPrintPreview As PrintPreviewDialog, ByVal IsPrintPreview As Boolean)
        Dim objDocument As New System.Drawing.Printing.PrintDocument()

        ' StandardPrintController sends pages without the default printing-progress dialog.
        Dim ImagePrintProcessController As New System.Drawing.Printing.StandardPrintController()
        objDocument.PrintController = ImagePrintProcessController

        If dlgPrint.ShowDialog() = Windows.Forms.DialogResult.OK Then
            objDocument.PrinterSettings.PrinterName = dlgPrint.PrinterSettings.PrinterName
            ' Margins are in hundredths of an inch: 40 left, 10 right, 15 top, 10 bottom.
            objDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(40, 10, 15, 10)
            objDocument.OriginAtMargins = True
        Else
            objDocument = Nothing
            Exit Sub

        End If

        ' Asked only after a printer has been chosen; a False answer quits.
        If Not AskCalcSheetData() Then Exit Sub
        AddHandler objDocument.PrintPage, AddressOf Print_Output
        If IsPrintPreview = True Then
            dlgPrintPreview.Document = objDocument
            dlgPrintPreview.UseAntiAlias = True
            dlgPrintPreview.WindowState = FormWindowState.Maximized

            ' While the preview shows, the dialog raises PrintPage to render the sheet through
            ' Print_Output.
            dlgPrintPreview.ShowDialog()
        Else

            objDocument.Print()
        End If
        RemoveHandler objDocument.PrintPage, AddressOf Print_Output


    End Sub
    ''' <summary>
    ''' PrintPage handler that draws the whole sheet on one page: header, title, loads, section
    ''' data, tube results, then three footer lines. HtCntr is passed ByRef to each helper, which
    ''' advances it, so the call order is the page order.
    ''' </summary>
    Sub Print_Output(ByVal sender As [Object], ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Head As Boolean


        'Set margin bounds
        Dim lineHeight As Single
        Dim HtCntr As Single
        Dim fontName As System.Drawing.Font
        Dim BoldFont As System.Drawing.Font
        Dim tagWidth As Integer


        ' If the header routine returns False, nothing else is drawn. Otherwise the body starts
        ' 170 units down, below the header.
        Head = PrintCalcSheetHeaderNET(mRegisteredUser, e, False)
        If Head Then HtCntr = 170 Else Exit Sub

        ' Ten equal columns span the margin width. For example, a width of 750 gives 75, so
        ' tag3Left lies 225 right of the margin. Assigning to Integer rounds the quotient.
        tagWidth = e.MarginBounds.Width / 10
        Dim tag0Left, tag1Left, tag2Left, tag3Left, tag4Left, tag5Left As Single
        Dim tag6Left, tag7Left, tag8Left, tag9Left As Single
        tag0Left = e.MarginBounds.X
        tag1Left = tag0Left + tagWidth
        tag2Left = tag0Left + tagWidth * 2
        tag3Left = tag0Left + tagWidth * 3
        tag4Left = tag0Left + tagWidth * 4
        tag5Left = tag0Left + tagWidth * 5
        tag6Left = tag0Left + tagWidth * 6
        tag7Left = tag0Left + tagWidth * 7
        tag8Left = tag0Left + tagWidth * 8
        tag9Left = tag0Left + tagWidth * 9

        fontName = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
        BoldFont = New System.Drawing.Font("Courier New", 10, FontStyle.Bold)
        lineHeight = fontName.GetHeight(e.Graphics)
        Dim x As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        ' The title text comes from the checker, so mCC must exist before printing.
        e.Graphics.DrawString("Code check to " & mCC.Title, BoldFont, System.Drawing.Brushes.Black, tag0Left, HtCntr)
        HtCntr = HtCntr + lineHeight

        PrintLoadData(e, HtCntr)
        PrintSectionData(e, HtCntr)
        If mS.Shape = "O" Then
            PrintCodeCheckResultsCHS(e, HtCntr)
        Else

        End If

        lineHeight = fontName.GetHeight(e.Graphics)
        ' Footers are placed four line heights above the bottom margin, however far the body
        ' reached.
        HtCntr = e.MarginBounds.Bottom - (4 * lineHeight)

        e.Graphics.DrawString(Footer1, fontName, System.Drawing.Brushes.Black, e.MarginBounds.Left, HtCntr)
        HtCntr = HtCntr + lineHeight
        e.Graphics.DrawString(Footer2, fontName, System.Drawing.Brushes.Black, e.MarginBounds.Left, HtCntr)
        HtCntr = HtCntr + lineHeight
        e.Graphics.DrawString(Footer3, fontName, System.Drawing.Brushes.Black, e.MarginBounds.Left, HtCntr)
        fontName.Dispose()
        BoldFont.Dispose()



    End Sub

    ''' <summary>
    ''' Draws resistances, shear, torsion and the axial and bending clauses for a tube, then the
    ''' overall verdict. Ratios are gathered in sum1 to sum5; the hydro routine fills its share by
    ''' reference. The section passes only when every sum and ir10, ir11 and ir21 are at most 1.
    ''' </summary>
    Private Sub PrintCodeCheckResultsCHS(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)

        Dim temp As Double
        Dim sum1, sum2, sum3, sum4, sum5 As Double
        Dim tagWidth As Integer

        tagWidth = e.MarginBounds.Width / 10
        Dim tag0Left, tag1Left, tag2Left, tag3Left, tag4Left, tag5Left As Single
        Dim tag6Left, tag7Left, tag8Left, tag9Left As Single
        tag0Left = e.MarginBounds.X
        tag1Left = tag0Left + tagWidth
        tag2Left = tag0Left + tagWidth * 2
        tag3Left = tag0Left + tagWidth * 3
        tag4Left = tag0Left + tagWidth * 4
        tag5Left = tag0Left + tagWidth * 5
        tag6Left = tag0Left + tagWidth * 6
        tag7Left = tag0Left + tagWidth * 7
        tag8Left = tag0Left + tagWidth * 8
        tag9Left = tag0Left + tagWidth * 9

        Dim fontName, BoldFont, ItalicFont, BoldUnderline As Font
        fontName = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
        BoldFont = New System.Drawing.Font("Courier New", 10, FontStyle.Bold)
        ItalicFont = New System.Drawing.Font("Courier New", 10, FontStyle.Italic)
        BoldUnderline = New System.Drawing.Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)
        Dim lineHeight As Single

        lineHeight = fontName.GetHeight(e.Graphics)
        Dim x As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        ' Sums start at 0, so clauses not printed on this path count as passing.
        sum1 = 0
        sum2 = 0
        sum3 = 0
        sum4 = 0
        sum5 = 0


        e.Graphics.DrawString("Section Design Resistances   (kN, kNm)", BoldFont, System.Drawing.Brushes.Black, tag0Left, y)
        y = y + lineHeight
        e.Graphics.DrawString("Nt.Rd  = " & Format(mCC.NtRd, "0.00"), fontName, System.Drawing.Brushes.Black, tag0Left, y)
        e.Graphics.DrawString("Ncy.Rd = " & Format(mCC.NcyRd, "0.00"), fontName, System.Drawing.Brushes.Black, tag3Left, y)
        e.Graphics.DrawString("Ncz.Rd = " & Format(mCC.NczRd, "0.00"), fontName, System.Drawing.Brushes.Black, tag6Left, y)

        y = y + lineHeight
        e.Graphics.DrawString("M.Rd   = " & Format(mCC.MbendRd, "0.00"), fontName, System.Drawing.Brushes.Black, tag0Left, y)
        e.Graphics.DrawString("Mt.Rd  = " & Format(mCC.MtorsionRd, "0.00"), fontName, System.Drawing.Brushes.Black, tag3Left, y)

        e.Graphics.DrawString("V.Rd   = " & Format(mCC.VRd, "0.00"), fontName, System.Drawing.Brushes.Black, tag6Left, y)
        y = y + (2 * lineHeight)
        e.Graphics.DrawString("Code check results", BoldFont, System.Drawing.Brushes.Black, tag0Left, y)
        y = y + lineHeight
        ' The wording of the factor line depends on the load category. The value printed is always
        ' mCC.GammaM.
        If mHaveALSload Then
            e.Graphics.DrawString("Load case is ALS or SLS and  " & mchrGamma & ".M is either 1.0 or from 6.3.7/1.15 (= " & Format(mCC.GammaM, "0.00") & ")", fontName, System.Drawing.Brushes.Black, tag0Left, y)
        Else
            e.Graphics.DrawString("Load case is ULS and  " & mchrGamma & ".M is either 1.15 or from 6.3.7 (= " & Format(mCC.GammaM, "0.00") & ")", fontName, System.Drawing.Brushes.Black, tag0Left, y)
        End If

        y = y + (2 * lineHeight)

        If mApplyHydro Then
            e.Graphics.DrawString("6.3.5 Shear", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)
        Else
            e.Graphics.DrawString("6.3.5 Shear, 6.3.8.3,4 Shear interaction", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)

        End If
        y = y + lineHeight
        ' Both branches print the same shear line. Only without hydro is the interaction ratio
        ' added, captioned according to whether msg1 is "(6.32)".
        If mApplyHydro Then
            e.Graphics.DrawString("(6.13)", fontName, System.Drawing.Brushes.Black, tag0Left, y)
            e.Graphics.DrawString(" V.Sd / Vpl.Rd  = " & Format(mCC.ir10, "0.00"), fontName, System.Drawing.Brushes.Black, tag2Left, y)
            e.Graphics.DrawString(mCC.msg1, fontName, System.Drawing.Brushes.Black, tag5Left, y)
        Else
            e.Graphics.DrawString("(6.13)", fontName, System.Drawing.Brushes.Black, tag0Left, y)
            e.Graphics.DrawString(" V.Sd / Vpl.Rd  = " & Format(mCC.ir10, "0.00"), fontName, System.Drawing.Brushes.Black, tag2Left, y)
            e.Graphics.DrawString(mCC.msg1, fontName, System.Drawing.Brushes.Black, tag5Left, y)
            If mCC.msg1 = "(6.32)" Then
                e.Graphics.DrawString("M.Sd / M.Rd     = " & Format(mCC.ir11, "0.00"), fontName, System.Drawing.Brushes.Black, tag6Left, y)


            Else
                e.Graphics.DrawString("M term / V term = " & Format(mCC.ir11, "0.00"), fontName, System.Drawing.Brushes.Black, tag6Left, y)
            End If
        End If

        y = y + lineHeight
        ' The torsion ratio goes into sum4 so it takes part in the verdict.
        sum4 = mCC.ir12
        e.Graphics.DrawString("(6.14) ", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)
        e.Graphics.DrawString("Mt.Sd / Mt.Rd = " & Format(mCC.ir12, "0.00"), fontName, System.Drawing.Brushes.Black, tag2Left, y)

        y = y + (2 * lineHeight)

        ' Hydro covers both signs of N.Sd inside the called routine.
        If mApplyHydro Then ' Nsd>0 or Nsd <0
            PrintCodeCheckResultsCHShydro(e, y, sum1, sum2, sum3, sum4, sum5)
        Else
            ' Without hydro, tension fills sum1 only. Compression prints the Cm factors and fills
            ' sum1 from (6.27) and sum2 from (6.28).
            If mNsd < 0 Then
                e.Graphics.DrawString("6.3.8.1 axial tension and bending without hydrostatic loading", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)

                y = y + lineHeight
                sum1 = mCC.ir1 + mCC.ir2
                e.Graphics.DrawString("(6.26)", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)
                e.Graphics.DrawString(Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00"), fontName, System.Drawing.Brushes.Black, tag2Left, y)

            Else 'compression
                e.Graphics.DrawString("6.8.3.2  axial compression and bending without hydrostatic load", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)

                y = y + lineHeight
                e.Graphics.DrawString("Cmy = " & Format(mCmy, "0.00") & "       Cmz = " & Format(mCmz, "0.00"), fontName, System.Drawing.Brushes.Black, tag0Left, y)

                y = y + lineHeight

                sum1 = mCC.ir1 + mCC.ir2
                e.Graphics.DrawString("(6.27)", fontName, System.Drawing.Brushes.Black, tag0Left, y)

                Dim str As String
                str = Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00")
                e.Graphics.DrawString(str, fontName, System.Drawing.Brushes.Black, tag2Left, y)

                y = y + lineHeight
                sum2 = mCC.ir4 + mCC.ir5
                e.Graphics.DrawString("(6.28)", fontName, System.Drawing.Brushes.Black, tag0Left, y)
                Dim strLine2 As String = Format(mCC.ir4, "0.00") & " + " & Format(mCC.ir5, "0.00") & " = " & Format(sum2, "0.00")
                e.Graphics.DrawString(strLine2, fontName, System.Drawing.Brushes.Black, tag2Left, y)

            End If
        End If
        y = y + 3 * lineHeight


        ' For example, sums of 0.9 and 0.95 with torsion 0.1, ir10 0.3, ir11 0.5 and ir21 0 give
        ' O.K. Any single value of 1.01 gives fails. ir21 counts even without hydro.
        If sum1 <= 1 And sum2 <= 1 And sum3 <= 1 And sum4 <= 1 And sum5 <= 1 And mCC.ir10 <= 1 And mCC.ir11 <= 1 And mCC.ir21 <= 1 Then

            e.Graphics.DrawString("Section O.K.    use  " + mS.ID, BoldUnderline, System.Drawing.Brushes.Black, tag4Left, y)

        Else
            e.Graphics.DrawString("Section fails", BoldFont, System.Drawing.Brushes.Black, tag4Left, y)

        End If
        fontName.Dispose()
        BoldFont.Dispose()
        ItalicFont.Dispose()
        BoldUnderline.Dispose()


    End Sub
    ''' <summary>
    ''' Prints the hydrostatic clauses and fills sum1, sum2, sum3 and sum5 for the caller's verdict.
    ''' sum4 becomes the larger of the torsion and ring ratios when the checker reports a ring.
    ''' </summary>
    Private Sub PrintCodeCheckResultsCHShydro(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single, ByRef sum1 As Double, ByRef sum2 As Double, ByRef sum3 As Double, ByRef sum4 As Double, ByRef sum5 As Double)

        Dim strLine As String

        Dim tagWidth As Integer

        tagWidth = e.MarginBounds.Width / 10
        Dim tag0Left, tag1Left, tag2Left, tag3Left, tag4Left, tag5Left As Single
        Dim tag6Left, tag7Left, tag8Left, tag9Left As Single
        tag0Left = e.MarginBounds.X
        tag1Left = tag0Left + tagWidth
        tag2Left = tag0Left + tagWidth * 2
        tag3Left = tag0Left + tagWidth * 3
        tag4Left = tag0Left + tagWidth * 4
        tag5Left = tag0Left + tagWidth * 5
        tag6Left = tag0Left + tagWidth * 6
        tag7Left = tag0Left + tagWidth * 7
        tag8Left = tag0Left + tagWidth * 8
        tag9Left = tag0Left + tagWidth * 9

        Dim fontName, BoldFont, ItalicFont, BoldUnderline As Font
        fontName = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
        BoldFont = New System.Drawing.Font("Courier New", 10, FontStyle.Bold)
        ItalicFont = New System.Drawing.Font("Courier New", 10, FontStyle.Italic)
        BoldUnderline = New System.Drawing.Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)
        Dim lineHeight As Single

        lineHeight = fontName.GetHeight(e.Graphics)
        Dim x As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        ' Tension prints the method and the Msg2 row. Compression prints the method, the Cm
        ' factors, the Msg2 row only when its sum is positive, and the Msg3 row.
        If mNsd < 0 Then 'hydro tension
            e.Graphics.DrawString(" 6.3.9.1 axial tension and bending with hydrostatic loading.", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)
            If Not mHydroCapForceInNsd Then
                strLine = "Method A"
            Else
                strLine = "Method B"
            End If
            y = y + lineHeight
            e.Graphics.DrawString(strLine, ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)

            y = y + 2 * lineHeight

            sum1 = mCC.ir1 + mCC.ir2
            e.Graphics.DrawString(mCC.Msg2, ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)
            strLine = Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00")
            e.Graphics.DrawString(strLine, fontName, System.Drawing.Brushes.Black, tag2Left, y)

        Else 'compression


            e.Graphics.DrawString("6.3.9.2 axial compression and bending with hydrostatic loading.", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)
            If Not mHydroCapForceInNsd Then
                strLine = "Method A"
            Else
                strLine = "Method B"
            End If
            y = y + lineHeight
            e.Graphics.DrawString(strLine, ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)
            y = y + lineHeight

            e.Graphics.DrawString("Cmy = " & Format(mCmy, "0.00") & "       Cmz = " & Format(mCmz, "0.00"), fontName, System.Drawing.Brushes.Black, tag0Left, y)
            y = y + lineHeight
            ' sum1 is assigned even when its row is hidden. A value of 0 or less still passes the
            ' caller's verdict.
            sum1 = mCC.ir1 + mCC.ir2
            sum2 = mCC.ir4 + mCC.ir5

            If sum1 > 0 Then
                e.Graphics.DrawString(mCC.Msg2, fontName, System.Drawing.Brushes.Black, tag0Left, y)
                strLine = Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00")
                e.Graphics.DrawString(strLine, fontName, System.Drawing.Brushes.Black, tag2Left, y)
                y = y + lineHeight
            End If

            e.Graphics.DrawString(mCC.Msg3, fontName, System.Drawing.Brushes.Black, tag0Left, y)

            strLine = Format(mCC.ir4, "0.00") & " + " & Format(mCC.ir5, "0.00") & " = " & Format(sum2, "0.00")
            e.Graphics.DrawString(strLine, fontName, System.Drawing.Brushes.Black, tag2Left, y)

        End If

        y = y + lineHeight

        ' The (6.41) row and sum5 are produced only when the checker used that check. Otherwise
        ' sum5 keeps the caller's 0.
        If mCC.Hydro_6_41_Used Then ' code checking for hydro
            sum5 = mCC.ir7 + mCC.ir8
            e.Graphics.DrawString("fc.Sd > 0.5 * fhe / " + mchrGamma + ".M & fcle > 0.5 * fhe", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)
            y = y + lineHeight
            e.Graphics.DrawString("(6.41)", fontName, System.Drawing.Brushes.Black, tag0Left, y)
            strLine = Format(mCC.ir7, "0.00") & " + " & Format(mCC.ir8, "0.00") & " = " & Format(sum5, "0.00")
            e.Graphics.DrawString(strLine, fontName, System.Drawing.Brushes.Black, tag2Left, y)
            y = y + lineHeight
        End If

        y = y + lineHeight
        e.Graphics.DrawString("6.3.6.1 hoop buckling", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)

        y = y + lineHeight
        ' The hoop-buckling ratio becomes sum3 for both signs of N.Sd.
        sum3 = mCC.ir21

        e.Graphics.DrawString("(6.15)", fontName, System.Drawing.Brushes.Black, tag0Left, y)
        strLine = "fp.Sd/fh.Rd  = " + Format(sum3, "0.00")
        e.Graphics.DrawString(strLine, fontName, System.Drawing.Brushes.Black, tag2Left, y)
        y = y + (2 * lineHeight)
        e.Graphics.DrawString("6.3.6.2 Ring stiffener design", ItalicFont, System.Drawing.Brushes.Black, tag0Left, y)
        y = y + lineHeight
        ' Ring lines follow the checker's RingExists, not the local mRingExists set by RingWebT.
        If mCC.RingExists Then
            sum4 = Math.Max(sum4, mCC.ir20)
            e.Graphics.DrawString("(6.21)", fontName, System.Drawing.Brushes.Black, tag0Left, y)
            strLine = "Ic/Iring  = " & Format(mCC.ir20, "0.00")


        Else
            strLine = "No rings used"
        End If
        e.Graphics.DrawString(strLine, fontName, System.Drawing.Brushes.Black, tag2Left, y)
        y = y + lineHeight
        fontName.Dispose()
        BoldFont.Dispose()
        ItalicFont.Dispose()
        BoldUnderline.Dispose()


    End Sub
    ''' <summary>
    ''' Prints Fy, dimensions, weight, properties and slenderness, then hydro and ring details when
    ''' hydro is on. The dimension line uses tube labels whatever the shape. Advances y for
    ''' PrintCodeCheckResultsCHS, which draws next.
    ''' </summary>
    Private Sub PrintSectionData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        Dim strline As String
        Dim tagWidth As Integer
        Dim fontName As Font
        Dim lineHeight As Single
        Dim BoldFont As Font
        Dim w As Double
        tagWidth = e.MarginBounds.Width / 10
        Dim tag0Left, tag1Left, tag2Left, tag3Left, tag4Left, tag5Left As Single
        Dim tag6Left, tag7Left, tag8Left, tag9Left As Single
        tag0Left = e.MarginBounds.X
        tag1Left = tag0Left + tagWidth
        tag2Left = tag0Left + tagWidth * 2
        tag3Left = tag0Left + tagWidth * 3
        tag4Left = tag0Left + tagWidth * 4
        tag5Left = tag0Left + tagWidth * 5
        tag6Left = tag0Left + tagWidth * 6
        tag7Left = tag0Left + tagWidth * 7
        tag8Left = tag0Left + tagWidth * 8
        tag9Left = tag0Left + tagWidth * 9

        fontName = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
        BoldFont = New System.Drawing.Font("Courier New", 10, FontStyle.Bold)
        lineHeight = fontName.GetHeight(e.Graphics)
        Dim x As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        Dim s As cSectionProperties
        s = mS
        ' Weight in kg per metre, worked the same way as on the form: 10,000 mm2 gives 78.5,
        ' printed as 79.
        w = (mS.Area * 7850) / 1000000
        e.Graphics.DrawString("Section data ", BoldFont, System.Drawing.Brushes.Black, tag0Left, y)
        ' Grade is left out when Fy was entered by the user.
        If mIsUserFy Then
            strline = "    Fy =" & Format(mFy, "0.0 MPa")
        Else
            strline = "    Grade : " & mGrade & "    Fy =" & Format(mFy, "0.0 MPa")
        End If
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag2Left, y)
        y = y + lineHeight
        strline = "Dia  = " & Format(s.Depth, "0.0")
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag0Left, y)
        strline = "t.wall = " & Format(s.tweb, "0.0")
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag3Left, y)
        strline = "D / t = " & Format(s.Depth / s.tweb, "####.#")
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag5Left, y)
        y = y + lineHeight

        strline = "Area = " & Format(mS.Area, "###,### ") & "  mm2"
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag0Left, y)
        strline = "w = " & Format(w, "0")
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag3Left, y)
        y = y + lineHeight
        strline = "Ix,y = " & Format(mS.Ixx, "###0.0 ")
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag0Left, y)
        y = y + lineHeight
        strline = "Wel.y,z = " & Format(s.Wely, "###,###,###") & "  mm3"
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag0Left, y)
        strline = "Wpl.y,z = " & Format(s.Wply, "###,###,###") & "  mm3"
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag3Left, y)
        y = y + lineHeight
        strline = "iy    = " & Format(s.rmajor, "###0.0 ")
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag0Left, y)
        strline = "k.Ly  = " & mLcolMajor
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag3Left, y)
        ' Slenderness is length over radius: 6000 over 150 prints 40.0.
        strline = "k.Ly/iy = " & Format(mLcolMajor / s.rmajor, "###0.0 ")
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag6Left, y)
        y = y + lineHeight
        strline = "iz    = " & Format(s.rminor, "###0.0 ")
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag0Left, y)
        strline = "k.Lz  = " & mLcolMinor
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag3Left, y)
        strline = "k.Lz/iz = " & Format(mLcolMinor / s.rminor, "###0.0 ")
        e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag6Left, y)

        y = y + lineHeight
        ' Hydro lines always print the ring spacing. Placement and ring dimensions follow only
        ' when RingWebT set a positive thickness.
        If mApplyHydro Then 'hydro
            strline = "6.3.6 Hydrostatic pressure,   Ring spacing Lr = " & Format(mRingSpacing, "0.00") & "  mm"
            e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag0Left, y)
            y = y + lineHeight

            If mRingExists Then
                Select Case mRingType
                    Case Is = "INT"
                        e.Graphics.DrawString("Ring is internal.", fontName, System.Drawing.Brushes.Black, tag0Left, y)
                    Case Is = "EXT"
                        e.Graphics.DrawString("Ring is external.", fontName, System.Drawing.Brushes.Black, tag0Left, y)

                End Select

                y = y + lineHeight
                strline = "web H =" & mRingWebD & "    web T =" & mRingtw & "    flange B =" & mRingBf & "    flange T =" & mRingTf
                e.Graphics.DrawString(strline, fontName, System.Drawing.Brushes.Black, tag0Left, y)

            End If
            y = y + lineHeight
        End If


        s = Nothing
        y = y + lineHeight
        fontName.Dispose()
        BoldFont.Dispose()

    End Sub
    ''' <summary>
    ''' Prints the load block under a ULS or ALS/SLS heading, with kN and kNm column captions, then
    ''' the hydrostatic notes. A blank line comes before and after, and y is advanced for the
    ''' section block.
    ''' </summary>
    Private Sub PrintLoadData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        Dim tagWidth As Integer
        Dim fontName, BoldFont As Font
        Dim strline, units As String
        Dim lineHeight As Single

        Dim tag0Left, tag1Left, tag2Left, tag3Left, tag4Left, tag5Left As Single
        Dim tag6Left, tag7Left, tag8Left, tag9Left As Single

        tagWidth = e.MarginBounds.Width / 10

        tag0Left = e.MarginBounds.X
        tag1Left = tag0Left + tagWidth
        tag2Left = tag0Left + tagWidth * 2
        tag3Left = tag0Left + tagWidth * 3
        tag4Left = tag0Left + tagWidth * 4
        tag5Left = tag0Left + tagWidth * 5
        tag6Left = tag0Left + tagWidth * 6
        tag7Left = tag0Left + tagWidth * 7
        tag8Left = tag0Left + tagWidth * 8
        tag9Left = tag0Left + tagWidth * 9


        fontName = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
        BoldFont = New System.Drawing.Font("Courier New", 10, FontStyle.Bold)

        lineHeight = fontName.GetHeight(e.Graphics)


        Dim x As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        units = " m"
        y = y + lineHeight
        If mHaveALSload Then
            e.Graphics.DrawString("Design loads (ALS / SLS)", BoldFont, System.Drawing.Brushes.Black, tag0Left, y)
        Else
            e.Graphics.DrawString("Design loads (ULS)", BoldFont, System.Drawing.Brushes.Black, tag0Left, y)
        End If
        y = y + lineHeight

        e.Graphics.DrawString("kN", fontName, System.Drawing.Brushes.Black, tag2Left, y)
        e.Graphics.DrawString("kNm", fontName, System.Drawing.Brushes.Black, tag6Left, y)
        y = y + lineHeight

        e.Graphics.DrawString("Axial load  (N.Sd)  = " & Format(mNsd, "##,##0.00"), fontName, System.Drawing.Brushes.Black, tag0Left, y)
        e.Graphics.DrawString("Moment y-y  (My.Sd) = " & Format(mMysd, "##,##0.00"), fontName, System.Drawing.Brushes.Black, tag4Left, y)
        y = y + lineHeight


        e.Graphics.DrawString("Shear (vect sum)    = " & Format(mVsd, "##,##0.00"), fontName, System.Drawing.Brushes.Black, tag0Left, y)
        e.Graphics.DrawString("Moment z-z  (Mz.Sd) = " & Format(mMzsd, "##,##0.00"), fontName, System.Drawing.Brushes.Black, tag4Left, y)
        y = y + lineHeight

        e.Graphics.DrawString("Moment x-x  (Mt.Sd) = " & Format(mMtsd, "##,##0.00"), fontName, System.Drawing.Brushes.Black, tag4Left, y)
        y = y + lineHeight


        ' The hydrostatic lines depend on a tube with positive pressure and on mApplyHydro.
        If mS.Shape = "O" And mHydroPressure > 0 And mApplyHydro Then
            e.Graphics.DrawString(" Hydrostatic pressure (p.Sd) = " & Format(mHydroPressure, "##,##0.00"), fontName, System.Drawing.Brushes.Black, tag0Left, y)
            y = y + lineHeight
            If mHydroCapForceInNsd Then
                e.Graphics.DrawString(" N.Sd includes the member end hydrostatic cap load.", fontName, System.Drawing.Brushes.Black, tag0Left, y)
                y = y + lineHeight
                e.Graphics.DrawString(" Code check uses section 6.3.9, Method B", fontName, System.Drawing.Brushes.Black, tag0Left, y)
                y = y + lineHeight
            Else
                ' The cap load shown here comes from the checker. The Word version prints the
                ' stored mHydroCapForce instead.
                e.Graphics.DrawString(" N.Sd excludes the member end hydrostatic cap load of " & Format(mCC.HydrostaticCapForce, "0.00") & " kN", fontName, System.Drawing.Brushes.Black, tag0Left, y)
                y = y + lineHeight
                e.Graphics.DrawString(" Code check uses section 6.3.9, Method A", fontName, System.Drawing.Brushes.Black, tag0Left, y)
                y = y + lineHeight
            End If
        End If
        y = y + lineHeight
        fontName.Dispose()
        BoldFont.Dispose()
    End Sub


    ''' <summary>
    ''' Builds the same report in Word by typing at the selection of a new document created from
    ''' toolkit.dot in the application folder. Each helper types at the current insertion point, so
    ''' the call order is the document order. The title text is fixed here, whereas the printed
    ''' sheet reads it from the checker.
    ''' </summary>
    Public Sub PrintOutputWord()

        Dim Cancelled As Boolean



        ' Word is started through late-bound COM and made visible, so the user sees the document
        ' being built.
        mobjWord = CreateObject("Word.application")
        If Not mobjWord Is Nothing Then
            mobjWord.Visible = True
        End If
        mobjDoc = mobjWord.Documents.Add(My.Application.Info.DirectoryPath & "\toolkit.dot")
        PrintCalcSheetHeaderMSWord(mobjWord, frmMain.RegisteredUser, Cancelled, mFooter1, mFooter2, mFooter3, "")
        ' Cancelled starts False and is not assigned here, so this branch runs only if the header
        ' call changes it by reference. The document is then closed and nothing more is written.
        If Cancelled Then
            mobjDoc.Close()
            mobjDoc = Nothing
            Exit Sub

        End If
        With mobjWord

            With .selection
                ' Tab stops are cleared and Arial 10 is set before any text, so the helpers start
                ' from a known format.
                .Paragraphs(1).tabstops.clearall()
                .font.Name = "arial"
                .font.SIZE = 10
                .typetext("Code check to NORSOK N-004 rev 2 2004" & vbCrLf & vbCrLf)
                PrintLoadDataWord()
                PrintSectionDataWord()
                PrintDesignResistancesWord()


                If mS.Shape = "O" Then
                    PrintCodeCheckResultsCHSWord()
                Else

                End If


                .typetext(mFooter1)
                .typeparagraph()
                .typetext(mFooter2)
                .typeparagraph()
                .typetext(mFooter3)


            End With

        End With

    End Sub
    ''' <summary>
    ''' Writes the load block. The hydrostatic lines here follow mApplyHydro only, while the printed
    ''' version also needs positive pressure and a tube.
    ''' </summary>
    Private Sub PrintLoadDataWord()

        With mobjWord.selection
            .Font.Bold = True
            If mHaveALSload Then
                .typetext("Design loads (ALS / SLS)" & vbCrLf)
            Else
                .typetext("Design loads (ULS)" & vbCrLf)
            End If
            .Font.Bold = False
            ' Tab stops at 72 and 288 points put the kN and kN-m captions and values into two
            ' columns.
            .Paragraphs.tabstops.Add(position:=72)
            .Paragraphs.tabstops.Add(position:=288)
            .typetext(vbTab & "kN" & vbTab & "       kN-m" & vbCrLf)

            .typetext(" Axial load (N.Sd)  = " & Format(mNsd, "##,##0.00") & vbTab)
            .typetext(" Moment y-y (My.Sd) = " & Format(mMysd, "##,##0.00") & vbCrLf)
            ' The shear label depends on the shape, and the torsion line is typed only for tubes.
            If mS.Shape = "O" Then
                .typetext(" Shear (vect sum) = " & Format(mVsd, "##,##0.00") & vbTab)
            Else
                .typetext(" Shear load (Vy.Sd) = " & Format(mVsd, "##,##0.00") & vbTab)
            End If
            .typetext(" Moment z-z (Mz.Sd) = " & Format(mMzsd, "##,##0.00") & vbCrLf)
            If mS.Shape = "O" Then
                .typetext(" Moment x-x (Mt.Sd) = " & Format(mMtsd, "##,##0.00") & vbCrLf)

            End If
            .typetext(vbCrLf)

            If mApplyHydro Then
                If mHydroCapForceInNsd Then
                    .typetext(" N.Sd includes the member end hydrostatic cap load." & vbCrLf)
                    .typetext(" Code check uses section 6.3.9, Method B")
                Else
                    .typetext(" N.Sd excludes the member end hydrostatic cap load of " & Format(mHydroCapForce, "0.00") & " kN" & vbCrLf)
                    .typetext(" Code check uses section 6.3.9, Method A")
                End If
                .typetext(vbCrLf & vbCrLf)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Types Fy, weight and, for tubes, dimensions, properties, slenderness and hydro ring details.
    ''' Fy is read from the checker here, while the printed sheet uses mFy. CreateCodeCheckObject
    ''' copies mFy into the checker, so the two agree after a run.
    ''' </summary>
    Private Sub PrintSectionDataWord()

        Dim w As Double

        w = (mS.Area * 7850) / 1000000
        With mobjWord.selection
            .typeparagraph()
            .font.Bold = True
            .typetext("Section data " & vbCrLf)
            .font.Bold = False
            .Paragraphs(1).tabstops.clearall()
            .Paragraphs.tabstops.Add(position:=100)
            .Paragraphs.tabstops.Add(position:=230)
            .Paragraphs.tabstops.Add(position:=360)
            ' With a user Fy the line starts with a tab and no ID. With a table Fy it starts with
            ' the section ID and the grade.
            If mIsUserFy Then
                .typetext(vbTab & "Fy =" & mCC.Fy & " MPa" & vbTab & "w = " & Format(w, "0") & " kg/m")
            Else
                .typetext(mS.ID & vbTab & "Grade = " & mGrade & vbTab & "Fy =" & mCC.Fy & " MPa" & vbTab & "w = " & Format(w, "0") & " kg/m")
            End If


            .typetext(vbCrLf & vbCrLf)

            If mS.Shape = "O" Then

                .typetext(" Dia = " & mS.Depth & vbTab)
                .typetext("t =" & mS.tweb & vbTab & "D/t = " & Format(mS.Depth / mS.tweb, "0.00") & vbCrLf)
                .typetext(" Area = " & Format(mS.Area, "###,### ") & "   mm2" & vbTab & vbTab & "Iy,z = " & Format(mS.Imajor, "###,### ") & "  mm4" & vbCrLf)
                .typetext("Wel.y,z  = " & Format(mS.Wely, "###,###,###") & vbTab & vbTab & "Wpl.y,z  = " & Format(mS.Wply, "###,###,###") & "  mm3" & vbCrLf)

                .typetext("iy    = " & Format(mS.rmajor, "###0.0 ") & vbTab & "Ly-y  = " & mLcolMajor & vbTab & "Ly/iy = " & Format(mLcolMajor / mS.rmajor, "###0.0 ") & vbCrLf)
                .typetext("iz    = " & Format(mS.rminor, "###0.0 ") & vbTab & "Lz-z  = " & mLcolMinor & vbTab & "Lz/iz = " & Format(mLcolMinor / mS.rminor, "###0.0 ") & vbCrLf)


                'hydro
                If mApplyHydro Then
                    .typetext(" 6.3.6 Hydrostatic pressure,   Ring spacing Lr = " & Format(mRingSpacing, "0.00") & "  mm" & vbCrLf)

                    ' Ring details follow the local mRingExists flag. A type other than INT or EXT
                    ' gives no placement text, but the dimensions are still typed.
                    If mRingExists Then
                        Select Case mRingType
                            Case Is = "INT"
                                .typetext("Ring is internal.")
                            Case Is = "EXT"
                                .typetext("Ring is external.")

                        End Select

                        .typetext("      web H =" & mRingWebD & "      web T =" & mRingtw & "       flange B =" & mRingBf & "      flange T =" & mRingTf)

                    End If
                End If
            Else 'I or C Section

            End If
            .typetext(vbCrLf)


        End With
    End Sub
    ''' <summary>
    ''' Types the checker's six resistances in two rows, using tab stops at 150 and 300 points.
    ''' </summary>
    Private Sub PrintDesignResistancesWord()
        With mobjWord
            With .selection
                .typeparagraph()
                .font.Bold = True
                .typetext("Section Design Resistances   (kN, kNm)" & vbCrLf)
                .font.Bold = False
                .Paragraphs(1).tabstops.clearall()
                .Paragraphs.tabstops.Add(position:=150)
                .Paragraphs.tabstops.Add(position:=300)
                .typetext("Nt.Rd   = " & Format(mCC.NtRd, "0.00") & vbTab & "Ncy.Rd  = " & Format(mCC.NcyRd, "0.00") & vbTab & "Ncz.Rd  = " & Format(mCC.NczRd, "0.00") & vbCrLf)

                .typetext("M.Rd = " & Format(mCC.MbendRd, "0.00") & vbTab & "Mt.Rd = " & Format(mCC.MtorsionRd, "0.00") & vbTab & "V.Rd  = " & Format(mCC.VRd, "0.00") & vbCrLf)
                .typetext(vbCrLf)

            End With

        End With
    End Sub


    ''' <summary>
    ''' Word counterpart of PrintCodeCheckResultsCHS, with the same sums and the same pass rule. The
    ''' O.K. line names the section by UserDescription rather than ID.
    ''' </summary>
    Private Sub PrintCodeCheckResultsCHSWord()

        Dim sum1, sum2, sum3, sum4, sum5 As Double
        sum1 = 0
        sum2 = 0
        sum3 = 0
        sum4 = 0
        sum5 = 0

        With mobjWord.selection
            .font.Bold = True
            .typetext("Code check results" & vbCrLf)
            .font.Bold = False
            If mHaveALSload Then
                .typetext("Load case is ALS or SLS and  " & mchrGamma & ".M is either 1.0 or from 6.3.7/1.15 (= " & Format(mCC.GammaM, "0.00") & ")" & vbCrLf)
            Else
                .typetext("Load case is ULS and  " & mchrGamma & ".M is either 1.15 or from 6.3.7 (= " & Format(mCC.GammaM, "0.00") & ")" & vbCrLf)
            End If
            .typetext(vbCrLf)

            .font.italic = True
            If mApplyHydro Then
                .typetext("6.3.5 Shear" & vbCrLf)
            Else
                .typetext("6.3.5 Shear, 6.3.8.3 Shear interaction" & vbCrLf)
            End If
            .font.italic = False
            ' The shear line is the same in both branches. Without hydro, a second line gives the
            ' interaction ratio, captioned by msg1.
            If mApplyHydro Then
                .typetext("(6.13)" & vbTab & " V.Sd / Vpl.Rd  = " & Format(mCC.ir10, "0.00") & vbTab & mCC.msg1 & vbCrLf)
            Else
                .typetext("(6.13)" & vbTab & " V.Sd / Vpl.Rd  = " & Format(mCC.ir10, "0.00") & vbTab & mCC.msg1 & vbCrLf)
                If mCC.msg1 = "(6.32)" Then
                    .typetext("M.Sd / M.Rd     = " & Format(mCC.ir11, "0.00") & vbCrLf)

                Else
                    .typetext("M term / V term = " & Format(mCC.ir11, "0.00") & vbCrLf)
                End If
            End If
            ' The torsion ratio seeds sum4. The hydro routine may raise it to the ring ratio.
            sum4 = mCC.ir12
            .typetext("(6.14)  Torsion " & vbTab)
            .typetext("Mt.Sd / Mt.Rd = " & Format(mCC.ir12, "0.00") & vbCrLf)
            .typetext(vbCrLf)

            If mApplyHydro Then ' Nsd>0 or Nsd <0
                PrintCodeCheckResultsCHShydroWord(sum1, sum2, sum3, sum4, sum5)

            Else
                If mNsd < 0 Then ' tension

                    .font.italic = True
                    .typetext("6.3.8.1 axial tension and bending without hydrostatic loading" & vbCrLf)
                    .font.italic = False
                    sum1 = mCC.ir1 + mCC.ir2
                    .typetext("(6.26)" & vbTab & Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00") & vbCrLf)

                Else ' compression
                    .font.italic = True
                    .typetext("6.8.3.2  axial compression and bending without hydrostatic load" & vbCrLf)
                    .font.italic = False

                    .typetext("Cmy = " & Format(mCmy, "0.00") & vbTab & "Cmz = " & Format(mCmz, "0.00") & vbCrLf)
                    .typetext(vbCrLf)
                    sum1 = mCC.ir1 + mCC.ir2
                    .typetext("(6.27)" & vbTab & Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00") & vbCrLf)
                    .typetext(vbCrLf)
                    sum2 = mCC.ir4 + mCC.ir5
                    .typetext("(6.28)" & vbTab & Format(mCC.ir4, "0.00") & " + " & Format(mCC.ir5, "0.00") & " = " & Format(sum2, "0.00") & vbCrLf)
                    .typetext(vbCrLf)
                End If
            End If
            .typetext(vbCrLf & vbCrLf)
            .typetext(vbTab)

            ' Same test as the printed verdict: every sum and ir10, ir11 and ir21 must be at most
            ' 1.
            If (sum1 <= 1 And sum2 <= 1 And sum3 <= 1 And sum4 <= 1 And sum5 <= 1) And _
               mCC.ir10 <= 1 And mCC.ir11 <= 1 And mCC.ir21 <= 1 Then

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
    ''' Types the tension or compression clauses with hydrostatic loading, the optional (6.41) row,
    ''' hoop buckling and the ring result. It fills sum1, sum2, sum3 and sum5 by reference for the
    ''' caller's verdict.
    ''' </summary>
    Private Sub PrintCodeCheckResultsCHShydroWord(ByRef sum1 As Double, ByRef sum2 As Double, ByRef sum3 As Double, ByRef sum4 As Double, ByRef sum5 As Double)


        With mobjWord.selection

            If mNsd < 0 Then 'hydro tension

                .font.italic = True
                .typetext("6.3.9.1 axial tension and bending with hydrostatic loading.")
                If Not mHydroCapForceInNsd Then
                    .typetext("   Method A")
                Else
                    .typetext("   Method B")
                End If
                .font.italic = False
                .typetext(vbCrLf & vbCrLf)
                sum1 = mCC.ir1 + mCC.ir2
                .typetext(mCC.Msg2 & vbCrLf)

                .typetext(Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00") & vbCrLf)

            Else 'compression


                .font.italic = True
                .typetext("6.3.9.2 axial compression and bending with hydrostatic loading.")
                If Not mHydroCapForceInNsd Then
                    .typetext("  Method A.")
                Else
                    .typetext("  Method B.")
                End If

                .font.italic = False

                .typetext(vbCrLf)

                .typetext("Cmy = " & Format(mCmy, "0.00") & vbTab & "Cmz = " & Format(mCmz, "0.00") & vbCrLf)

                .typetext(vbCrLf)
                sum1 = mCC.ir1 + mCC.ir2
                sum2 = mCC.ir4 + mCC.ir5

                ' The Msg2 row is typed only for a positive sum, but sum1 is set either way.
                If sum1 > 0 Then
                    .typetext(mCC.Msg2 & vbTab)
                    .typetext(Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " = " & Format(sum1, "0.00") & vbCrLf)
                End If
                .typetext(mCC.Msg3 & vbTab)
                .typetext(Format(mCC.ir4, "0.00") & " + " & Format(mCC.ir5, "0.00") & " = " & Format(sum2, "0.00") & vbCrLf)

            End If
            If mCC.Hydro_6_41_Used Then ' code checking for hydro
                .typetext(vbCrLf)
                sum5 = mCC.ir7 + mCC.ir8
                .font.italic = True
                .typetext("fc.Sd > 0.5 * fhe / " + mchrGamma + ".M & fcle > 0.5 * fhe" & vbCrLf)
                .font.italic = False
                .typetext("(6.41)" & vbTab & Format(mCC.ir7, "0.00") & " + ")
                .typetext(Format(mCC.ir8, "0.00") & " = ")
                .typetext(Format(sum5, "0.00") & vbCrLf)
            End If
            .typetext(vbCrLf)

            .font.italic = True
            .typetext("6.3.6.1 hoop buckling" & vbCrLf)
            .font.italic = False
            sum3 = mCC.ir21

            .typetext("(6.15)" & vbTab & "fp.Sd/fh.Rd  = " & Format(sum3, "0.00") & vbCrLf)

            .typetext(vbCrLf)
            .font.italic = True
            .typetext("6.3.6.2 Ring stiffener design" & vbCrLf)
            .font.italic = False

            ' The ring ratio replaces the torsion ratio in sum4 only when the checker reports a
            ' ring and the ring ratio is larger.
            If mCC.RingExists Then
                sum4 = Math.Max(sum4, mCC.ir20)
                .typetext("(6.21)" & vbTab & "Ic/Iring  = " & Format(mCC.ir20, "0.00") & vbCrLf)
            Else

                .typetext("No rings used" & vbCrLf)
            End If
        End With


    End Sub
    ''' <summary>
    ''' Marks a label as pass or fail. A ratio of 1 or less gives a blank lime label; above 1 gives
    ''' a red X. So 1.00 passes and 1.01 fails.
    ''' </summary>
    Private Sub PassFail(ByRef lbl As Windows.Forms.Label, ByRef IR As Double)
        With lbl
            .Visible = True
            If IR <= 1 Then
                .BackColor = System.Drawing.Color.Lime
                .Text = ""
            Else
                .BackColor = System.Drawing.Color.Red
                .Text = "X"
            End If
        End With
    End Sub
    ''' <summary>
    ''' The text "CLEAR", in any letter case, empties and hides the error list and its caption. Any
    ''' other text is appended and makes both visible, so messages build up until the next clear.
    ''' </summary>
    Private Sub DisplayListError(ByRef lst As Windows.Forms.ListBox, ByRef txt As String)
        With lst
            If UCase(txt) = "CLEAR" Then
                frmMain.lbl_lstErrors.Visible = False
                .BackColor = System.Drawing.SystemColors.Control
                .Visible = False
                .Items.Clear()
            Else
                frmMain.lbl_lstErrors.Visible = True
                .BackColor = System.Drawing.Color.White
                .ForeColor = System.Drawing.Color.Black
                .Visible = True
                .Items.Add(txt)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same protocol as DisplayListError, applied to the warnings list and its caption.
    ''' </summary>
    Private Sub DisplayListWarning(ByRef lst As Windows.Forms.ListBox, ByRef txt As String)
        With lst
            If UCase(txt) = "CLEAR" Then
                frmMain.Lbl_LstWarnings.Visible = False
                .BackColor = System.Drawing.SystemColors.Control
                .Visible = False
                .Items.Clear()
            Else
                frmMain.Lbl_LstWarnings.Visible = True
                .BackColor = System.Drawing.Color.White
                .ForeColor = System.Drawing.Color.Black
                .Visible = True
                .Items.Add(txt)
            End If
        End With
    End Sub


End Class
