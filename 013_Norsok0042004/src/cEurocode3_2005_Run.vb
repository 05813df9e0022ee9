''' <summary>
''' Runs one Eurocode 3 (2005) member check and presents its results. InputData stores the section,
''' material, lengths, factors and loads in fields and calls RecalculateAll at once. RecalculateAll
''' validates the input, settles the yield stress, builds a fresh cEurocode3_2005 object in mCC,
''' runs its CodeCheck and then refreshes frmMain. The printed sheet and the Word document read the
''' shared state afterwards: mCC, the possibly converted section mS, the load fields and
''' mCodeCheckPassed. So they assume a completed recalculation has run first. The results take one
''' of three layouts, chosen by the sign of the axial load: negative (tension), zero, or positive
''' (compression with member buckling checks).
''' </summary>
Class cEurocode3_2005_Run

    'code check run Eurocode 3 2005

    Private mRegisteredUser ' = frmMain.RegisteredUser

    ''' <summary>
    ''' A new instance replaces this on every successful RecalculateAll, through
    ''' CreateCodeCheckObject. Every display, print and Word routine reads results from it, so
    ''' calling them before the first recalculation meets a Nothing reference.
    ''' </summary>
    Private WithEvents mCC As cEurocode3_2005

    Private mHaveClassInputError As Boolean

    ''' <summary>
    ''' Section under check. RecalculateAll may swap it for a converted copy, and
    ''' CreateCodeCheckObject sets its Fabricated flag. When the section is not in inches, mS is the
    ''' caller's own object, so that flag change is visible to the caller.
    ''' </summary>
    Private mS As cSectionProperties
    ''' <summary>
    ''' When True, mFy is taken as given and only range-checked. When False, RecalculateAll
    ''' overwrites mFy with the result of the grade-and-thickness lookup.
    ''' </summary>
    Private mIsUserFy As Boolean
    Private mFy As Double
    Private mFu As Double
    Private mGrade As String
    ''' <summary>
    ''' Equivalent moment factors, passed straight to the check object on each run and echoed
    ''' unchanged on the printed and Word results.
    ''' </summary>
    Private mCmLT As Double
    Private mCmy As Double
    Private mCmz As Double
    ''' <summary>
    ''' C1 must be greater than 0.5, or CheckInputData rejects the run before anything is
    ''' calculated.
    ''' </summary>
    Private mC1LTB As Double
    Private mC2LTB As Double
    Private mkcLTB As Double

    Private mkLTB As Double

    ''' <summary>
    ''' Buckling length and column lengths about each axis. The column lengths are divided by the
    ''' section radii of gyration for the slenderness warnings and for the printed Ly/iy and Lz/iz
    ''' values.
    ''' </summary>
    Private mLb As Double
    Private mLcolMajor As Double
    Private mLcolMinor As Double
    Private mSteelThicknesscode As String
    ''' <summary>
    ''' Design loads as entered, in kN and kNm. The sign of mNed selects the result layout
    ''' everywhere in this class. Moments are sent to the check as magnitudes, but they are
    ''' displayed and saved with their sign.
    ''' </summary>
    Private mNed As Double
    Private mMyed As Double
    Private mMzed As Double
    Private mVed As Double
    Private mRolled As Boolean
    Private mWelded As Boolean
    Private mFr As Double 'residual stress for buckling curve selection RHS
    Private mWebStiffCentres As Double

    ''' <summary>
    ''' Partial factors and national annex values, copied into mCC on each run. The printouts read
    ''' gamma and eta back from mCC rather than from these fields.
    ''' </summary>
    Private mGammaM0 As Double
    Private mGammaM1 As Double
    Private mGammaMj As Double
    Private mNeta As Double
    Private mAlphaLT_a As Double 'National annex factors
    Private mAlphaLT_b As Double
    Private mAlphaLT_c As Double
    Private mAlphaLT_d As Double

    ''' <summary>
    ''' Detailed calculation text, copied from mCC after each CodeCheck and shown when
    ''' DataDisplayContents is set to CODEDATA. It is cleared as soon as a run passes
    ''' CheckInputData, even if the run later stops on an out-of-range Fy.
    ''' </summary>
    Private mCalcDetails As String

    ''' <summary>
    ''' Set only by DisplayCodeCheckResults. Both print paths read it to choose between the "Section
    ''' O.K." line and the "Section fails" line.
    ''' </summary>
    Private mCodeCheckPassed As Boolean
    ''' <summary>
    ''' Holds one entry per clause, keyed by its description. It stays Nothing until the first run
    ''' that has some load, and it is replaced with a new Collection on each later results refresh.
    ''' </summary>
    Private mcolIRs As Collection

    Private mFooter1 As String
    Private mFooter2 As String
    Private mFooter3 As String

    ''' <summary>
    ''' Handed to cSteelYield as OutputUnits before the yield stress is looked up by grade and
    ''' thickness.
    ''' </summary>
    Private Const mUnits As String = "UK" 'force kN force consistent units

    ''' <summary>
    ''' Late-bound Word application and document. PrintOutputWord creates them. The three Word
    ''' section writers type at mobjWord's current selection, so they rely on PrintOutputWord having
    ''' run first.
    ''' </summary>
    Private mobjWord As Object
    Private mobjDoc As Object


    ''' <summary>
    ''' Fixed tag that tells callers which code check this run object performs.
    ''' </summary>
    Public ReadOnly Property CodeCheckUsed() As String
        Get
            CodeCheckUsed = "EC3_2005"
        End Get
    End Property


    ''' <summary>
    ''' Write-only trigger. Setting it to CODEDATA, in any letter case, opens a window with the
    ''' stored calculation details. REVISIONRECORD and any other value do nothing.
    ''' </summary>
    Public WriteOnly Property DataDisplayContents() As String

        Set(ByVal DataType As String)
            Select Case UCase(DataType)
                Case "REVISIONRECORD"
                Case "CODEDATA"
                    DisplayData(mCalcDetails, "Code check detail calculations")
            End Select

        End Set

    End Property

    Public Property RegisteredUser() As String
        Get
            RegisteredUser = mRegisteredUser
        End Get
        Set(ByVal value As String)
            mRegisteredUser = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the collection itself, not a copy. The next results refresh assigns a new
    ''' Collection, so a reference held by a caller keeps the older ratios.
    ''' </summary>
    Public ReadOnly Property InteractionRatios() As Collection
        Get
            InteractionRatios = mcolIRs
        End Get

    End Property
    ''' <summary>
    ''' The String value is converted to Boolean on assignment. Text such as "True", "False" or a
    ''' number converts; other text raises a cast error.
    ''' </summary>
    Public WriteOnly Property CodeCheckClassError() As String
        'If true error in section (slenderness or class 4 section) or user input error
        Set(ByVal value As String)
            mHaveClassInputError = value
        End Set
    End Property

    ''' <summary>
    ''' After a run with IsUserFy False, this is the value from the grade-and-thickness lookup, not
    ''' the Fy that was passed to InputData.
    ''' </summary>
    Public ReadOnly Property YieldStress() As Double
        'allows front end to check <16mm Fy of S275 if user Fy given by user
        Get
            YieldStress = mFy
        End Get
    End Property

    ''' <summary>
    ''' Public wrappers let another page handler place these blocks. y is passed by reference, so
    ''' each block moves the caller's vertical position down by the height it drew.
    ''' </summary>
    Public Sub PrintDesignLoads(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        PrintLoadData(e, y)
    End Sub
    Public Sub PrintSectionProperties(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        PrintSectionData(e, y)

    End Sub
    Public Sub PrintcodeCheckInteractionRatios(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        PrintcodeCheckResults(e, y)
    End Sub

    ''' <summary>
    ''' Opens a new modeless frmCodeData window on each call. Clearing the local reference does not
    ''' close the form, so every call leaves another window open.
    ''' </summary>
    Private Sub DisplayData(ByRef txt As String, ByRef caption_ As String)
        Dim frmData As New frmCodeData
        With frmData
            .Show()
            .Text = caption_
            .txtData.Text = txt
            .BringToFront()
        End With
        frmData = Nothing
    End Sub

    ''' <summary>
    ''' Copies every argument into its field and then runs RecalculateAll, so one call both sets up
    ''' and performs the check. When IsUserFy is False, the Fy argument is only a starting value,
    ''' because the recalculation replaces it from the steel tables.
    ''' </summary>
    Public Sub InputData(ByRef SectionObject As cSectionProperties, ByVal IsUserFy As Boolean, ByVal Fy As Double _
                       , ByVal Grade As String _
                       , ByVal cMlt As Double, ByVal Cmy As Double, ByVal Cmz As Double, ByVal Rolled As Boolean _
                       , ByVal Welded As Boolean, ByVal Lb As Double, ByVal Lcolmajor As Double, ByVal Lcolminor As Double, ByVal Nsd As Double _
                       , ByVal MySd As Double, ByVal MzSd As Double, ByVal VSd As Double, ByVal C1LTB As Double, ByVal C2LTB As Double _
                       , ByVal kcLTB As Double, ByVal kLTB As Double, ByVal GammaM0 As Double _
                       , ByVal GammaM1 As Double, ByVal Neta As Double _
                       , ByVal aLT_a As Double, ByVal aLT_b As Double, ByVal aLT_c As Double, ByVal aLT_d As Double _
                       , ByVal SteelThicknessCode As String)

        mS = SectionObject
        mIsUserFy = IsUserFy
        mFy = Fy
        mGrade = Grade
        mCmLT = cMlt
        mCmy = Cmy
        mCmz = Cmz
        mRolled = Rolled
        mWelded = Welded
        mLb = Lb
        mLcolMajor = Lcolmajor
        mLcolMinor = Lcolminor
        mNed = Nsd
        mMyed = MySd
        mMzed = MzSd
        mVed = VSd

        mC1LTB = C1LTB
        mC2LTB = C2LTB
        mkcLTB = kcLTB
        mkLTB = kLTB


        mGammaM0 = GammaM0
        mGammaM1 = GammaM1

        mNeta = Neta

        mAlphaLT_a = aLT_a
        mAlphaLT_b = aLT_b
        mAlphaLT_c = aLT_c
        mAlphaLT_d = aLT_d

        mSteelThicknesscode = SteelThicknessCode

        RecalculateAll()

    End Sub


    Private Sub ClearWarningMessage(ByRef lbl)
        lbl.BackColor = System.Drawing.SystemColors.Control
        lbl.ForeColor = Color.Black
        lbl.Caption = ""
        lbl.Visible = False
    End Sub

    Private Sub ShowWarning(ByRef lbl As Label, ByRef s As String)
        lbl.Visible = True
        lbl.BackColor = Color.FromArgb(255, 255, 0)
        lbl.Text = s
    End Sub

    ''' <summary>
    ''' Refreshes the main form from the check just run. The section panel comes first, then the
    ''' error and warning lists, then the ratio panel when there is load. Last come the fixed labels
    ''' for Fy, section classes, elastic stresses and resistances.
    ''' </summary>
    Private Sub DisplayResults()

        DisplaySectionData()
        DisplayWarnings()

        ' The results panel, mcolIRs and mCodeCheckPassed are refreshed only when there is an
        ' axial load, moment or shear of either sign. Otherwise they keep whatever
        ' the last run that met this test left.
        If Math.Abs(mNed) > 0.0 Or Math.Abs(mMyed) > 0 Or Math.Abs(mMzed) > 0 Or Math.Abs(mVed) > 0 Then DisplayCodeCheckResults()
        ' Unlike the ratio panel, these labels are rewritten on every call. With all loads zero
        ' they show this run's classes and resistances next to ratios left from an earlier run.
        With frmMain


            .Fyield = mFy
            .lblCapacities.Visible = True
            .lblCapacities_1.Visible = True

            .lbl_add_data_1.Text = "Section class.y-y = " & CStr(mCC.SectionClassMajor)
            .lbl_add_data_2.Text = "Section class.z-z = " & CStr(mCC.SectionClassMinor)
            .lbl_add_data_3.Text = "Section class.used = " & CStr(mCC.SectionClassUsed)
            .lbl_add_data_4.Text = "Section elastic stresses"
            .lbl_add_data_5.Text = " axial = " & Format(mCC.ElasticStress_fax, "0.00")
            .lbl_add_data_6.Text = " bend y-y = " & Format(mCC.ElasticStress_fby, "0.00")
            .lbl_add_data_7.Text = " bend z-z = " & Format(mCC.ElasticStress_fbz, "0.00")
            .lbl_add_data_8.Text = " shear = " & Format(mCC.ElasticStress_fv, "0.00")

            .lblSecRd_1.Text = "Nt.Rd = " & Format(mCC.NtRd, "0.00")
            .lblSecRd_2.Text = "Nby.Rd = " & Format(mCC.NbyRd, "0.00")
            .lblSecRd_3.Text = "Nbz.Rd = " & Format(mCC.NbzRd, "0.00")

            .lblSecRd_4.Text = "Mply.Rd = " & Format(mCC.MplyRd, "0.00")
            .lblSecRd_5.Text = "Mplz.Rd = " & Format(mCC.MplzRd, "0.00")
            .lblSecRd_6.Text = "Mby.Rd = " & Format(mCC.MbyRd, "0.00")
            .lblSecRd_7.Text = "Mcy.Rd = " & Format(mCC.McyRd, "0.00")

            .lblSecRd_8.Text = "V.Rd = " & Format(mCC.VcRd, "0.00")

        End With

    End Sub

    ''' <summary>
    ''' Rebuilds both message lists. The check object's errors are listed first, then its warnings,
    ''' then this class's own slenderness warnings for each axis.
    ''' </summary>
    Private Sub DisplayWarnings()


        Dim objMessage As cMessage
        Dim colMessages As Collection

        objMessage = New cMessage()
        colMessages = New Collection()

        With frmMain
            ' Both lists are emptied first, so messages from a previous run do not stay on screen.
            DisplayListWarning(.lstWarnings, "CLEAR")
            DisplayListError(.lstErrors, "CLEAR")

            colMessages = mCC.ErrorsCollection
            For Each objMessage In colMessages
                DisplayListError(.lstErrors, objMessage.Message)
            Next objMessage
            ' One beep for the whole batch of errors, not one per message.
            If colMessages.Count > 0 Then Beep()

            colMessages = mCC.WarningsCollection
            For Each objMessage In colMessages
                DisplayListWarning(.lstWarnings, objMessage.Message)
            Next objMessage

            ' The 180 limit is tested on each axis separately. For example, Ly = 6000 with iy = 30
            ' gives 200, which is listed as "Ly/iy = 200 > 180". Lz/iz is tested the same way
            ' below.
            Dim MaxSlenderness As Double
            MaxSlenderness = 180.0#
            If mLcolMajor / mS.rmajor > MaxSlenderness Then
                DisplayListWarning(.lstWarnings, "Ly/iy = " & Format(mLcolMajor / mS.rmajor, "###0") & " > " & CStr(MaxSlenderness))
            End If
            MaxSlenderness = 180.0#
            If mLcolMinor / mS.rminor > MaxSlenderness Then
                DisplayListWarning(.lstWarnings, "Lz/iz = " & Format(mLcolMinor / mS.rminor, "###0") & " > " & CStr(MaxSlenderness))
            End If
        End With

    End Sub
    ''' <summary>
    ''' Writes the section panel from mS. It shows the section ID, grade, Fy from the check object,
    ''' a shape picture, dimensions, area, second moments, radii, weight per metre, and elastic and
    ''' plastic moduli.
    ''' </summary>
    Private Sub DisplaySectionData()

        Dim f As String
        Dim s As String

        ' Scientific format with two digits before the point and two after. For example, 12345678
        ' shows as 12.35E+06.
        f = "00.00E+00"

        With frmMain

            .lblsection.Text = mS.ID

            .lblGrade.Text = mGrade
            .lbl_Fy.Text = Format(mCC.Fy, "0")

            ' All four shape pictures are hidden first and then only the one matching mS.Shape is
            ' shown. Any other shape code leaves all four hidden.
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
            .lbl_sec_data_16.Text = "Wel"
            .lbl_sec_data_17.Text = "Wpl"

            ' Tubes ("O") hold their wall thickness in tweb, so the third line shows D/t. On this
            ' path lbl_sec_data_4 is not rewritten and keeps any earlier text.
            If mS.Shape = "O" Then

                s = "D = " & CStr(mS.Depth)
                .lbl_sec_data_1.Text = s
                s = "t = " & CStr(mS.tweb)
                .lbl_sec_data_2.Text = s
                s = "D / t  = " & Format(mS.Depth / mS.tweb, "##.#")
                .lbl_sec_data_3.Text = s

            Else

                s = "D = " & CStr(mS.Depth)
                .lbl_sec_data_1.Text = s
                s = "B = " & CStr(mS.Bflange)
                .lbl_sec_data_2.Text = s
                s = "T = " & CStr(mS.Tflange)
                .lbl_sec_data_3.Text = s
                s = "tw = " & CStr(mS.tweb)
                .lbl_sec_data_4.Text = s


            End If
            s = "Area = " & Format(mS.Area, f)
            .lbl_sec_data_5.Text = s

            s = "Iy = " & Format(mS.Ixx, f)
            .lbl_sec_data_6.Text = s
            s = "Iz = " & Format(mS.Iyy, f)
            .lbl_sec_data_7.Text = s

            If mS.Shape = "I" Or mS.Shape = "[" Then
                s = "iy = " & Format(mS.rxx, "####.## ")
                .lbl_sec_data_8.Text = s
                s = "iz = " & Format(mS.ryy, "####.## ")
                .lbl_sec_data_9.Text = s
            Else
                s = "ry = " & Format(mS.rxx, "####.## ")
                .lbl_sec_data_8.Text = s
                s = "rz = " & Format(mS.ryy, "####.## ")
                .lbl_sec_data_9.Text = s
            End If


            ' Area in mm2 times 7850 kg/m3, divided by 1,000,000, gives kg per metre. For example,
            ' 10000 mm2 gives 78.5 kg/m.
            s = "section weight = " & Format(mS.Area * 7850.0# / 1000000.0#, "######.0") & " kg/m"
            .lbl_sec_data_13.Text = s


            ' Zxx and Zyy fill the Wel row, and Sxx and Syy fill the Wpl row, under the y-y and
            ' z-z headings set above.
            s = Format(mS.Zxx, f)
            .lbl_sec_data_11.Text = s
            s = Format(mS.Zyy, f)
            .lbl_sec_data_12.Text = s

            s = Format(mS.Sxx, f)
            .lbl_sec_data_14.Text = s
            s = Format(mS.Syy, f)
            .lbl_sec_data_15.Text = s


        End With 'frmmain

        Exit Sub
    End Sub

    ''' <summary>
    ''' Fills the results panel from mCC in one of three layouts chosen by the sign of mNed. It adds
    ''' each summed ratio to a fresh mcolIRs and then sets mCodeCheckPassed from the sums kept in
    ''' the locals.
    ''' </summary>
    Private Sub DisplayCodeCheckResults()

        ' A ratio that the taken branch never sets stays 0, so it cannot fail the final test. For
        ' example, on the tension branch IR_63_3 and IR_63_4 remain 0.
        Dim IR_63_II, IR_63_1, IR_63_3, IR_63_4 As Double
        Dim IR_V, IR_T As Double
        IR_63_1 = 0.0
        IR_63_3 = 0.0
        IR_V = 0.0
        IR_T = 0.0
        ' A new collection on each run keeps the clause keys unique. Collection.Add with a key
        ' already present raises an error.
        mcolIRs = New Collection

        With frmMain
            .lbl_res_0.Text = "6.2.6 Shear"
            .lbl_res_1.Text = "V.Ed / Vc.Rd = "
            .lbl_res_2.Text = Format(mCC.ir6_17, "0.00")
            ' The shear ratio is shown and flagged, but it is not one of the sums tested for
            ' mCodeCheckPassed at the end.
            IR_V = mCC.ir6_17
            PassFail(.lblPass_Fail_0, IR_V)

            ' A negative mNed gives the tension layout: local yield, then 6.2.3 tension, then
            ' combined bending and axial force, then an informal LTB line when mCC says LTB
            ' applies.
            If mNed < 0 Then
                'tension unity checks
                IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
                ' The local yield ratio is the sum of three terms. For example, 0.30 + 0.25 + 0.10
                ' = 0.65, which passes.
                Call AddInteractionRatio(mcolIRs, "6.2.1", IR_63_1, "(6.2)")


                .lbl_res_4.Text = "6.2.1 General"
                .lbl_res_5.Text = "(6.2) Local yield"
                .lbl_res_6.Text = Format(mCC.ir1, "0.00") & " + "
                .lbl_res_7.Text = Format(mCC.ir2, "0.00") & " + "
                .lbl_res_8.Text = Format(mCC.ir3, "0.00") & " = "
                .lbl_res_9.Text = Format(IR_63_1, "0.00")
                PassFail(.lblPass_Fail_1, IR_63_1)

                .lbl_res_10.Text = "6.2.3  Tension"
                .lbl_res_11.Text = "(6.5)"
                IR_T = mCC.ir6_5
                Call AddInteractionRatio(mcolIRs, "6.2.3", IR_T, "(6.5)")
                .lbl_res_12.Text = " N.Ed /"
                .lbl_res_13.Text = "Nt.Rd"
                .lbl_res_14.Text = ""
                .lbl_res_15.Text = Format(IR_T, "0.00")
                PassFail(.lblPass_Fail_2, IR_T)

                .lbl_res_16.Text = "6.2.9 Bending and axial force. (" & mCC.EqYield & ")"
                ' The total always includes ir23, even when equation 6.41 is reported and only two
                ' terms are displayed.
                IR_63_II = mCC.ir21 + mCC.ir22 + mCC.ir23
                ' Stored under reference "(6.41)" whichever equation mCC.EqYield reports.
                Call AddInteractionRatio(mcolIRs, "6.2.9", IR_63_II, "(6.41)")


                If mCC.EqYield = "6.41" Then
                    'zero tension flange
                    .lbl_res_17.Text = Format(mCC.ir21, "0.00") & " + "
                    .lbl_res_18.Text = Format(mCC.ir22, "0.00") & " = "

                    .lbl_res_20.Text = Format(IR_63_II, "0.00")


                Else
                    .lbl_res_17.Text = Format(mCC.ir21, "0.00") & " + "
                    .lbl_res_18.Text = Format(mCC.ir22, "0.00") & " + "
                    .lbl_res_19.Text = Format(mCC.ir23, "0.00") & " = "

                    .lbl_res_20.Text = Format(IR_63_II, "0.00")
                End If

                PassFail(.lblPass_Fail_3, IR_63_II)

                If mCC.c6_3_2_4_LTBcheckNotRequired = False Then
                    'LTB can't be checked in bending alone - doesn't matter for tension
                    'as mcc.ir6_54 set to huge negative number
                    .lbl_res_21.Text = "LTB bending alone (informal check)"
                    .lbl_res_22.Text = "My.Ed/"
                    .lbl_res_23.Text = "Mby.Rd"
                    .lbl_res_24.Text = " = "
                    .lbl_res_25.Text = Format(mCC.ir6_54, "0.00")
                    PassFail(.lblPass_Fail_4, mCC.ir6_54)
                    ' On this branch the LTB ratio goes into mcolIRs and sets its own pass/fail
                    ' label, but it is not part of the final pass test.
                    Call AddInteractionRatio(mcolIRs, "6.3.2.4", mCC.ir6_54, "(6.54)")

                End If


            Else
                '        'calculate N.Ed values and display
                If mNed = 0 Then

                    'tension unity checks
                    IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
                    Call AddInteractionRatio(mcolIRs, "6.2.1", IR_63_1, "(6.2)")


                    .lbl_res_4.Text = "6.2.1 General"
                    .lbl_res_5.Text = "(6.2) Local yield"
                    .lbl_res_6.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_7.Text = Format(mCC.ir2, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir3, "0.00") & " = "
                    .lbl_res_9.Text = Format(IR_63_1, "0.00")
                    PassFail(.lblPass_Fail_1, IR_63_1)

                    ' With no axial load, the second row becomes the lateral-torsional buckling
                    ' check when mCC says it is needed. Its ratio goes through IR_T, so on this
                    ' branch it does count toward the pass test.
                    If mCC.c6_3_2_4_LTBcheckNotRequired = False Then
                        .lbl_res_10.Text = "6.3.2  Uniform members in bending"
                        .lbl_res_11.Text = "(6.54)"
                        IR_T = mCC.ir6_54
                        Call AddInteractionRatio(mcolIRs, "6.3.2", mCC.ir6_54, "(6.54)")
                        .lbl_res_12.Text = "My.Ed/"
                        .lbl_res_13.Text = "Mb.Rd"
                        .lbl_res_14.Text = ""
                        .lbl_res_15.Text = Format(IR_T, "0.00") 'always is Mrdx only
                        PassFail(.lblPass_Fail_2, IR_T)

                    Else
                        ' Only this label is written on this path. The result labels further down
                        ' are not cleared here and keep whatever an earlier layout put in them.
                        .lbl_res_10.Text = "LTB check not required"
                    End If

                Else 'mNed > 0

                    'tension unity checks
                    IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
                    Call AddInteractionRatio(mcolIRs, "6.2.1", IR_63_1, "(6.2)")


                    .lbl_res_4.Text = "6.2.1 General"
                    .lbl_res_5.Text = "(6.2) Local yield"
                    .lbl_res_6.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_7.Text = Format(mCC.ir2, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir3, "0.00") & " = "
                    .lbl_res_9.Text = Format(IR_63_1, "0.00")

                    PassFail(.lblPass_Fail_1, IR_63_1)

                    ' Compression layout. The combined bending and axial check moves up to the
                    ' second row, and rows four and five carry the member buckling checks (6.61)
                    ' and (6.62).
                    .lbl_res_10.Text = "6.2.9 Bending and axial force. "
                    .lbl_res_11.Text = "(" & mCC.EqYield & ")"
                    IR_63_II = mCC.ir21 + mCC.ir22 + mCC.ir23
                    Call AddInteractionRatio(mcolIRs, "6.2.9", IR_63_II, "(6.41)")
                    If mCC.EqYield = "6.41" Then
                        'zero tension flange
                        .lbl_res_12.Text = Format(mCC.ir21, "0.00") & " + "
                        .lbl_res_13.Text = Format(mCC.ir22, "0.00") & " = "

                        .lbl_res_15.Text = Format(IR_63_II, "0.00")


                    Else
                        .lbl_res_12.Text = Format(mCC.ir21, "0.00") & " + "
                        .lbl_res_13.Text = Format(mCC.ir22, "0.00") & " + "
                        .lbl_res_14.Text = Format(mCC.ir23, "0.00") & " = "

                        .lbl_res_15.Text = Format(IR_63_II, "0.00")
                    End If

                    PassFail(.lblPass_Fail_2, IR_63_II)

                    ' Each buckling ratio is the sum of three terms from mCC. For example, 0.50 +
                    ' 0.30 + 0.05 = 0.85 for (6.61).
                    IR_63_3 = mCC.ir4 + mCC.ir5 + mCC.ir6
                    ' The suffixes 1 and 2 keep the two 6.3.3 keys distinct in the collection.
                    Call AddInteractionRatio(mcolIRs, "6.3.3 1", IR_63_3, "(6.61)")
                    .lbl_res_16.Text = "6.3.3 Bending and axial (6.61)"
                    .lbl_res_17.Text = Format(mCC.ir4, "0.00") & " + "
                    .lbl_res_18.Text = Format(mCC.ir5, "0.00") & " + "
                    .lbl_res_19.Text = Format(mCC.ir6, "0.00") & " = "
                    .lbl_res_20.Text = Format(IR_63_3, "0.00")
                    PassFail(.lblPass_Fail_3, IR_63_3)

                    IR_63_4 = mCC.ir7 + mCC.ir8 + mCC.IR9
                    Call AddInteractionRatio(mcolIRs, "6.3.3 2", IR_63_4, "(6.62)")
                    .lbl_res_21.Text = "6.3.3 Bending and axial (6.62)"
                    .lbl_res_22.Text = Format(mCC.ir7, "0.00") & " + "
                    .lbl_res_23.Text = Format(mCC.ir8, "0.00") & " + "
                    .lbl_res_24.Text = Format(mCC.IR9, "0.00") & " = "
                    .lbl_res_25.Text = Format(IR_63_4, "0.00")
                    PassFail(.lblPass_Fail_4, IR_63_4)

                End If


            End If 'mNed < 0

        End With

        ' Passes only when every sum tested here is at most 1.0, so a ratio of exactly 1.00
        ' passes. The shear ratio and the tension-branch LTB ratio are not tested.
        If IR_63_1 <= 1.0 And IR_63_II <= 1.0 And IR_63_3 <= 1.0 And IR_63_4 <= 1.0 And IR_T <= 1.0 Then

            mCodeCheckPassed = True
        Else

            mCodeCheckPassed = False


        End If


    End Sub

    ''' <summary>
    ''' Passing CLEAR, in any letter case, resets the label to the plain control look instead of
    ''' displaying that word. Any other text is shown on a yellow, sunken label.
    ''' </summary>
    Private Sub DisplayErrorMessage(ByRef lbl As Label, ByRef txt As String)
        If UCase(txt) = "CLEAR" Then
            lbl.BackColor = System.Drawing.SystemColors.Control
            lbl.BorderStyle = BorderStyle.None
            lbl.Text = ""
        Else
            lbl.BackColor = System.Drawing.Color.Yellow
            lbl.ForeColor = Color.Black
            lbl.BorderStyle = BorderStyle.Fixed3D
            lbl.Text = txt
        End If
    End Sub
    ''' <summary>
    ''' Same clear-or-show behaviour as DisplayErrorMessage, for a warning label.
    ''' </summary>
    Private Sub DisplayWarning(ByRef lbl As Label, ByRef txt As String)
        If UCase(txt) = "CLEAR" Then
            lbl.BackColor = System.Drawing.SystemColors.Control
            lbl.BorderStyle = BorderStyle.None
            lbl.Text = ""
        Else
            lbl.BackColor = System.Drawing.Color.Yellow
            lbl.ForeColor = Color.Black
            lbl.BorderStyle = BorderStyle.Fixed3D
            lbl.Text = txt
        End If
    End Sub

    ''' <summary>
    ''' Clears the error list and checks the one input rule enforced here. DataError is reset to
    ''' False first, so a passing call reports no error even if an earlier call failed.
    ''' </summary>
    Private Sub CheckInputData(ByRef DataError)
        DataError = False

        DisplayListError(frmMain.lstErrors, "clear")
        'intercepts need to be within sensible bounds
        'gradients also

        'dimensions > 0 : section exists
        'stresses < yield: 
        If mC1LTB <= 0.5 Then
            ' Exactly 0.5 is rejected as well as anything below it.
            DisplayListError(frmMain.lstErrors, "C1 is <= 0.5")

            DataError = True
            Beep()
        End If

    End Sub

    ''' <summary>
    ''' Runs the whole pipeline: validate, settle Fy, rebuild and run the check object, store its
    ''' details and refresh the display. A C1 failure changes nothing else. An out-of-range user Fy
    ''' stops after mCalcDetails has been cleared, leaving mCC and the display from the previous
    ''' run.
    ''' </summary>
    Public Sub RecalculateAll()
        Dim DataError As Boolean

        Dim mySteel As New cSteelYield


        ' The list is cleared here and again inside CheckInputData, so only this run's messages
        ' can appear.
        DisplayListError(frmMain.lstErrors, "CLEAR")
        CheckInputData(DataError)


        If DataError = True Then

        Else

            mCalcDetails = ""

            Dim Message As String
            Message = ""
            ' A copy of the section is converted, so from here on mS holds metric values, as
            ' the yield lookup by thickness needs, and the caller's section keeps its units.
            If mS.Units = "inch" Then mS = mS.CopySection() : mS.ConvertUnits(Message)

            If mIsUserFy Then
                'get Fy <16mm from user

                If mFy <= 100 Or mFy > 800 Then
                    ' The accepted range excludes 100 itself but includes 800. For example, 100 is
                    ' rejected and 800 is accepted.
                    DisplayListError(frmMain.lstErrors, "Fy is < 100  or > 800")

                    ' Returning here skips the check, so the results on screen are still the
                    ' previous run's, shown next to this error.
                    Exit Sub

                End If

            Else

                mySteel = New cSteelYield
                mySteel.OutputUnits = mUnits
                mySteel.Grade = mGrade

                ' The thickness used for the lookup is the wall (held in tweb) for tubes, and the
                ' flange thickness for every other shape.
                Select Case mS.Shape
                    Case "O"
                        mySteel.thickness = mS.tweb
                    Case Else

                        mySteel.thickness = mS.Tflange
                End Select


                ' The thickness code selects which material table cSteelYield reads. An
                ' unrecognised code shows an error box, but the run carries on with mFy unchanged.
                Select Case mSteelThicknesscode


                    Case "US"
                        mFy = mySteel.FyByMaterialCode("AISC")

                    Case "EN"
                        mFy = mySteel.FyByMaterialCode("EN10025")
                    Case "BS"
                        mFy = mySteel.FyByMaterialCode("BS5950_2000")

                    Case "NK"
                        mFy = mySteel.FyByMaterialCode("NORSOK")

                    Case Else
                        MsgBox("Steel Fy by thickness not set.", MsgBoxStyle.Critical)

                End Select

            End If


            ' The check object is rebuilt before CodeCheck, so it works from this run's section,
            ' factors and loads.
            CreateCodeCheckObject()
            mCC.CodeCheck()

            ' Kept on this class so DataDisplayContents can show the details without going back to
            ' mCC.
            mCalcDetails = mCC.CalcDetails

            DisplayResults()


        End If


    End Sub

    ''' <summary>
    ''' Replaces mCC with a new instance and copies every stored input into it. RecalculateAll calls
    ''' CodeCheck afterwards.
    ''' </summary>
    Private Sub CreateCodeCheckObject()

        'create new object : CodeCheckEC to avoid continual adding to collection every run
        mCC = New cEurocode3_2005


        ' The section's Fabricated flag follows the welded input. The printed and Word section
        ' data read it to write "welded" or "rolled".
        If mWelded Then
            mS.Fabricated = True
        Else
            mS.Fabricated = False
        End If

        With mCC

            .Section = mS
            .Rolled = mRolled
            .Welded = mWelded

            .GammaM0 = mGammaM0
            .GammaM1 = mGammaM1
            .aLT_a = mAlphaLT_a
            .aLT_b = mAlphaLT_b
            .aLT_c = mAlphaLT_c
            .aLT_d = mAlphaLT_d

            .Lb = mLb
            .LcolY = mLcolMajor
            .LcolZ = mLcolMinor

            .cMlt = mCmLT
            .Cmy = mCmy
            .Cmz = mCmz

            .C1LTB = mC1LTB
            .C2LTB = mC2LTB
            .kcLTB = mkcLTB

            .kLTB = mkLTB

            .Neta = mNeta

            .Fy = mFy
            .Fu = mFu

            ' Loads arrive in kN and kNm, as the printed sheet labels them, and go to the check
            ' object multiplied up to N and Nmm to match the section data in mm. For example, 250
            ' kN gives 250000 and 120 kNm gives 120000000. The check's ratios are written for
            ' positive moments, so a moment of either sign goes in as its magnitude.
            .Pdaxial = mNed * 1000#
            .MdMajor = Math.Abs(mMyed) * 1000000#
            .MdMinor = Math.Abs(mMzed) * 1000000#
            .VSd = mVed * 1000#

        End With

    End Sub

    ''' <summary>
    ''' Writes a plain text record: two lines starting with *, then the section geometry and
    ''' properties one value per line, then labelled lengths, loads and Fy. The section written is
    ''' mS, so after an inch section has been run the saved properties are the converted ones.
    ''' </summary>
    Public Sub SaveInputData(ByVal fname As String)

        Dim f As Short
        Dim s As String, si As cSectionProperties
        ' FreeFile returns a file number not already in use, so other open files are not
        ' disturbed.
        f = FreeFile()
        si = mS


        FileOpen(f, fname, OpenMode.Output)

        PrintLine(f, "* file = " & fname)
        PrintLine(f, "* data -EC3 ")
        PrintLine(f, si.ID)
        ' The descriptor and the rolled flag share one line, with the flag starting at column 11.
        PrintLine(f, si.Descriptor, TAB(11), mRolled)
        PrintLine(f, si.Shape)
        PrintLine(f, si.Depth)
        PrintLine(f, si.Bflange)
        PrintLine(f, si.Tflange)
        PrintLine(f, si.tweb)

        PrintLine(f, si.Area)
        PrintLine(f, si.Ixx)
        PrintLine(f, si.Iyy)
        PrintLine(f, si.Sxx)
        PrintLine(f, si.Syy)
        PrintLine(f, si.Jtorsion)
        PrintLine(f, si.Iwarping)

        si = Nothing


        PrintLine(f, "Lb     = " & CStr(mLb))
        PrintLine(f, "Lyy    = " & CStr(mLcolMajor))
        PrintLine(f, "Lzz    = " & CStr(mLcolMinor))
        PrintLine(f, "ASF    = ")

        PrintLine(f, "* loads ")
        PrintLine(f, "Nsd    = " & CStr(mNed))
        PrintLine(f, "MySd   = " & CStr(mMyed))
        PrintLine(f, "MzSd   = " & CStr(mMzed))
        PrintLine(f, "Vsd    = " & CStr(mVed))
        PrintLine(f, "Fy     = " & CStr(mFy))

        FileClose(f)

    End Sub

    ''' <summary>
    ''' Asks for a printer, sets the margins, and then prints or previews the sheet through
    ''' Print_Output. Cancel in the printer dialog or in the calc-sheet prompt returns without
    ''' drawing anything.
    ''' </summary>
    Public Sub PrintOutput(ByVal dlgPrint As System.Windows.Forms.PrintDialog, ByVal dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog _
                  , ByVal IsPrintPreview As Boolean)

        Dim docToPrint As New System.Drawing.Printing.PrintDocument

        ' StandardPrintController prints without showing the default printing-status dialog.
        docToPrint.PrintController = New System.Drawing.Printing.StandardPrintController()

        If dlgPrint.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            docToPrint.PrinterSettings.PrinterName = dlgPrint.PrinterSettings.PrinterName
            ' Margins are in hundredths of an inch, in the order left, right, top, bottom: 0.40,
            ' 0.10, 0.15 and 0.10 inch.
            docToPrint.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(40, 10, 15, 10)
            ' With OriginAtMargins set, drawing coordinates start at the top-left margin corner
            ' rather than the paper edge.
            docToPrint.OriginAtMargins = True
        Else


            docToPrint = Nothing
            Exit Sub
        End If

        ' The calc-sheet data is asked for before the pages are drawn: a dialog opened from inside
        ' PrintPage while a preview paints crashes Mono.
        If Not General1.AskCalcSheetData() Then Exit Sub
        ' The page handler is attached only after the calc-sheet data is confirmed. It is detached
        ' once the preview window closes or printing returns.
        AddHandler docToPrint.PrintPage, AddressOf Print_Output

        If IsPrintPreview = True Then
            dlgPrintPreview.Document = docToPrint
            dlgPrintPreview.UseAntiAlias = True
            dlgPrintPreview.WindowState = FormWindowState.Maximized
            dlgPrintPreview.ShowDialog()
        Else
            docToPrint.Print()
        End If

        RemoveHandler docToPrint.PrintPage, AddressOf Print_Output


    End Sub
    ''' <summary>
    ''' Draws the whole calculation sheet on one page, since HasMorePages is never set. The order is
    ''' title, loads, section data, resistances and ratios, then three footer lines.
    ''' </summary>
    Public Sub Print_Output(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim TAB1 As Integer
        Dim font10 As Font
        Dim font10B As Font
        Dim line_height As Single
        Dim y As Single
        Dim X1 As Single
        Dim X2 As Single
        Dim X3 As Single
        Dim X4 As Single
        Dim X5 As Single
        Dim X6 As Single
        Dim X7 As Single
        Dim X8 As Single
        Dim X9 As Single
        Dim X0 As Single

        ' If the header routine returns False, nothing else is drawn. Otherwise the body starts
        ' 170 units down, below the header.
        If General1.PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then
            y = 170
        Else
            Exit Sub
        End If

        ' The printable width is split into ten equal columns. For example, a width of 750 gives
        ' TAB1 = 75 and X3 = X0 + 225.
        TAB1 = e.MarginBounds.Width / 10.0
        X0 = e.MarginBounds.X
        X1 = X0 + TAB1
        X2 = X0 + 2 * TAB1
        X3 = X0 + 3 * TAB1
        X4 = X0 + 4 * TAB1
        X5 = X0 + 5 * TAB1
        X6 = X0 + 6 * TAB1
        X7 = X0 + 7 * TAB1
        X8 = X0 + 8 * TAB1
        X9 = X0 + 9 * TAB1

        'Left Top. The standard margin on a sheet is 1" (96 units on the PageUnit) on the left, right, top and bottom.
        font10 = New Font("Courier New", 10, FontStyle.Regular)
        font10B = New Font("Courier New", 10, FontStyle.Bold)

        line_height = font10.GetHeight(e.Graphics)
        Dim size1 As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        e.Graphics.DrawString(mCC.Title, font10B, Brushes.Black, X0, y)
        y = y + line_height

        ' Each block moves y forward by reference, so the call order sets the vertical layout of
        ' the page.
        Call PrintLoadData(e, y)
        Call PrintSectionData(e, y)
        Call PrintDesignResistances(e, y)
        Call PrintcodeCheckResults(e, y)

        line_height = font10.GetHeight(e.Graphics)

        ' The footer is placed four lines above the bottom margin, whatever height the body
        ' reached.
        y = e.MarginBounds.Bottom - (4.0 * line_height)
        'footer
        e.Graphics.DrawString(General1.Footer1, font10, System.Drawing.Brushes.Black, (e.MarginBounds.Left), y)
        y = y + line_height
        e.Graphics.DrawString(General1.Footer2, font10, System.Drawing.Brushes.Black, (e.MarginBounds.Left), y)
        y = y + line_height
        e.Graphics.DrawString(General1.Footer3, font10, System.Drawing.Brushes.Black, (e.MarginBounds.Left), y)
        font10.Dispose()
        font10B.Dispose()

    End Sub
    ''' <summary>
    ''' Prints the nine design resistances from mCC in three rows at columns 0, 3 and 6 of the
    ''' ten-column grid, then leaves a blank line.
    ''' </summary>
    Private Sub PrintDesignResistances(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)

        Dim tb1 As Integer
        Dim X0 As Integer
        Dim X1, X2, X3, X4, X5, X6, X7, X8, X9 As Single
        Dim line_height As Single
        Dim font10 As Font
        Dim font10B As Font
        Dim size1 As SizeF

        tb1 = e.MarginBounds.Width / 10.0#
        X0 = e.MarginBounds.X
        X1 = X0 + tb1
        X2 = X0 + (2 * tb1)
        X3 = X0 + (3 * tb1)
        X4 = X0 + (4 * tb1)
        X5 = X0 + (5 * tb1)
        X6 = X0 + (6 * tb1)
        X7 = X0 + (7 * tb1)
        X8 = X0 + (8 * tb1)
        X9 = X0 + (9 * tb1)

        'Left Top. The standard margin on a sheet is 1" (96 units on the PageUnit) on the left, right, top and bottom.
        font10 = New Font("Courier New", 10, FontStyle.Regular)
        font10B = New Font("Courier New", 10, FontStyle.Bold)

        line_height = font10.GetHeight(e.Graphics)
        size1 = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        e.Graphics.DrawString("Section Design Resistances   (kN, kNm)", font10B, Brushes.Black, X0, y) : y = y + line_height

        e.Graphics.DrawString("Nt.Rd   = " & Format(mCC.NtRd, "0.00"), font10, Brushes.Black, X0, y)
        e.Graphics.DrawString("Nby.Rd  = " & Format(mCC.NbyRd, "0.00"), font10, Brushes.Black, X3, y)
        e.Graphics.DrawString("Nbz.Rd  = " & Format(mCC.NbzRd, "0.00"), font10, Brushes.Black, X6, y)
        y = y + line_height
        e.Graphics.DrawString("Mply.Rd = " & Format(mCC.MplyRd, "0.00"), font10, Brushes.Black, X0, y)
        e.Graphics.DrawString("Mplz.Rd = " & Format(mCC.MplzRd, "0.00"), font10, Brushes.Black, X3, y)
        e.Graphics.DrawString("Mby.Rd  = " & Format(mCC.MbyRd, "0.00"), font10, Brushes.Black, X6, y)
        y = y + line_height
        e.Graphics.DrawString("Mcy.Rd  = " & Format(mCC.McyRd, "0.00"), font10, Brushes.Black, X0, y)
        e.Graphics.DrawString("Mcz.Rd  = " & Format(mCC.MczRd, "0.00"), font10, Brushes.Black, X3, y)
        e.Graphics.DrawString("V.Rd    = " & Format(mCC.VcRd, "0.00"), font10, Brushes.Black, X6, y)
        y = y + (2 * line_height)
        font10.Dispose()
        font10B.Dispose()


    End Sub

    ''' <summary>
    ''' Prints the factors, shear and local yield for every case. It then prints the same three
    ''' sign-of-mNed branches as the screen panel, and finally the verdict line.
    ''' </summary>
    Private Sub PrintcodeCheckResults(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        Dim tb1 As Integer
        Dim X0 As Integer
        Dim X1, X2, X3, X4, X5, X6, X7, X8, X9 As Single
        Dim line_height As Single
        Dim font10 As Font
        Dim font10B As Font
        Dim font10I As Font
        Dim font10BU As Font
        Dim IR_63_1, IR_63_2, IR_63_3, IR_63_4, IR_T As Double
        Dim str1 As String
        Dim size1 As SizeF

        tb1 = e.MarginBounds.Width / 10.0#
        X0 = e.MarginBounds.X
        X1 = X0 + tb1
        X2 = X0 + (2 * tb1)
        X3 = X0 + (3 * tb1)
        X4 = X0 + (4 * tb1)
        X5 = X0 + (5 * tb1)
        X6 = X0 + (6 * tb1)
        X7 = X0 + (7 * tb1)
        X8 = X0 + (8 * tb1)
        X9 = X0 + (9 * tb1)

        'Left Top. The standard margin on a sheet is 1" (96 units on the PageUnit) on the left, right, top and bottom.
        font10 = New Font("Courier New", 10, FontStyle.Regular)
        font10B = New Font("Courier New", 10, FontStyle.Bold)
        font10I = New Font("Courier New", 10, FontStyle.Italic)
        font10BU = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)

        line_height = font10.GetHeight(e.Graphics)
        size1 = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        e.Graphics.DrawString("Code check results", font10B, Brushes.Black, X0, y) : y = y + line_height

        e.Graphics.DrawString("NAD factors:", font10, Brushes.Black, X0, y)
        e.Graphics.DrawString("ɣ.M0 = " & Format(mCC.GammaM0, "0.00"), font10, Brushes.Black, X3, y)
        e.Graphics.DrawString("ɣ.M1 = " & Format(mCC.GammaM1, "0.00"), font10, Brushes.Black, X5, y)
        e.Graphics.DrawString("ɳ = " & Format(mCC.Neta, "0.00"), font10, Brushes.Black, X7, y)
        y = y + line_height

        e.Graphics.DrawString("Equivalent moment factors:", font10, Brushes.Black, X0, y)
        e.Graphics.DrawString("CmLT = " & CStr(mCmLT), font10, Brushes.Black, X3, y)
        e.Graphics.DrawString("Cmy = " & CStr(mCmy), font10, Brushes.Black, X5, y)
        e.Graphics.DrawString("Cmz = " & CStr(mCmz), font10, Brushes.Black, X7, y)

        y = y + line_height

        e.Graphics.DrawString("Buckling moment factors:", font10, Brushes.Black, X0, y)
        e.Graphics.DrawString("C1 = " & CStr(mC1LTB), font10, Brushes.Black, X3, y)
        e.Graphics.DrawString("C2 = " & CStr(mC2LTB), font10, Brushes.Black, X5, y)
        e.Graphics.DrawString("kc = " & CStr(mkcLTB), font10, Brushes.Black, X7, y)

        y = y + (2.0 * line_height)

        e.Graphics.DrawString("6.2.6 Shear", font10I, Brushes.Black, X0, y) : y = y + line_height
        e.Graphics.DrawString("V.Ed / Vc.Rd = " & Format(mCC.ir6_17, "0.00"), font10, Brushes.Black, X0, y)

        y = y + (2.0 * line_height)

        e.Graphics.DrawString("6.2.1 General", font10I, Brushes.Black, X0, y) : y = y + line_height

        ' Local yield is printed for every sign of mNed here, before the branch.
        IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
        e.Graphics.DrawString("(6.2) Local yield", font10, Brushes.Black, X0, y)
        str1 = Format(mCC.ir1, "0.00") & " + " & _
            Format(mCC.ir2, "0.00") & " + " & Format(mCC.ir3, "0.00") & _
            " = " & Format(IR_63_1, "0.00")
        e.Graphics.DrawString(str1, font10, Brushes.Black, X5, y)

        y = y + (2.0 * line_height)

        ' Tension prints 6.2.3 and 6.2.9. The 6.2.9 line here always shows three terms, even when
        ' equation 6.41 is reported.
        If mNed < 0 Then

            e.Graphics.DrawString("6.2.3  Tension", font10I, Brushes.Black, X0, y) : y = y + line_height
            IR_T = mCC.ir6_5
            e.Graphics.DrawString("(6.5)", font10, Brushes.Black, X0, y)
            e.Graphics.DrawString("N.Ed / Nt.Rd = " & Format(IR_T, "0.00"), font10, Brushes.Black, X5, y)

            y = y + (2.0 * line_height)

            e.Graphics.DrawString("6.2.9 Bending and axial force. ", font10I, Brushes.Black, X0, y) : y = y + line_height
            IR_63_1 = mCC.ir21 + mCC.ir22 + mCC.ir23
            e.Graphics.DrawString("(" & mCC.EqYield & ")", font10, Brushes.Black, X0, y)
            str1 = Format(mCC.ir21, "0.00") & " + " & _
                Format(mCC.ir22, "0.00") & " + " & Format(mCC.ir23, "0.00") & _
                " = " & Format(IR_63_1, "0.00")
            e.Graphics.DrawString(str1, font10, Brushes.Black, X5, y)
            y = y + line_height

        ElseIf mNed = 0 Then

            ' With no axial load, only the LTB line is added, and only when mCC says it is needed.
            If mCC.c6_3_2_4_LTBcheckNotRequired = False Then

                e.Graphics.DrawString("6.3.2  Uniform members in bending", font10I, Brushes.Black, X0, y) : y = y + line_height
                e.Graphics.DrawString(" (6.54)", font10, Brushes.Black, X0, y)

                IR_T = mCC.ir6_54

                e.Graphics.DrawString("My.Ed / Mb.Rd =    " & Format(IR_T, "0.00"), font10, Brushes.Black, X5, y) 'always is Mrdx only
                y = y + line_height

            End If

        Else


            ' Compression prints 6.2.9, then the moment factors, then the two member buckling sums
            ' (6.61) and (6.62).
            e.Graphics.DrawString("6.2.9 Bending and axial force. ", font10I, Brushes.Black, X0, y) : y = y + line_height
            e.Graphics.DrawString(" (" & mCC.EqYield & ")", font10, Brushes.Black, X0, y)  'always is Mrdx only
            IR_63_2 = mCC.ir21 + mCC.ir22 + mCC.ir23


            ' For equation 6.41 only two terms are printed, but the total still includes ir23.
            If mCC.EqYield = "6.41" Then


                str1 = Format(mCC.ir21, "0.00") & " + " & _
                    Format(mCC.ir22, "0.00") & " = " & Format(IR_63_2, "0.00")
                e.Graphics.DrawString(str1, font10, Brushes.Black, X5, y)
            Else
                str1 = Format(mCC.ir21, "0.00") & " + " & _
                    Format(mCC.ir22, "0.00") & " + " & Format(mCC.ir23, "0.00") & _
                    " = " & Format(IR_63_2, "0.00")
                e.Graphics.DrawString(str1, font10, Brushes.Black, X5, y)


            End If
            y = y + (2.0 * line_height)


            e.Graphics.DrawString("6.3.3 Bending and axial", font10I, Brushes.Black, X0, y) : y = y + line_height
            str1 = "CmLT = " & Format(mCmLT, "0.00") & _
                 "    Cmy = " & Format(mCmy, "0.00") & "    Cmz = " & Format(mCmz, "0.00")
            e.Graphics.DrawString(str1, font10, Brushes.Black, X0, y) : y = y + (2.0 * line_height)

            IR_63_3 = mCC.ir4 + mCC.ir5 + mCC.ir6
            e.Graphics.DrawString(" (6.61)", font10, Brushes.Black, X0, y)
            str1 = Format(mCC.ir4, "0.00") & " + " & _
                Format(mCC.ir5, "0.00") & " + " & Format(mCC.ir6, "0.00") & _
               " = " & Format(IR_63_3, "0.00")
            e.Graphics.DrawString(str1, font10, Brushes.Black, X5, y)
            y = y + line_height

            IR_63_4 = mCC.ir7 + mCC.ir8 + mCC.IR9
            e.Graphics.DrawString(" (6.62)", font10, Brushes.Black, X0, y)
            str1 = Format(mCC.ir7, "0.00") & " + " & _
                Format(mCC.ir8, "0.00") & " + " & Format(mCC.IR9, "0.00") & _
                " = " & Format(IR_63_4, "0.00")
            e.Graphics.DrawString(str1, font10, Brushes.Black, X5, y)
            y = y + line_height

        End If
        y = y + (2.0 * line_height)

        ' The verdict comes from mCodeCheckPassed, set by the last results refresh, not from the
        ' sums worked out in this routine.
        If mCodeCheckPassed Then


            e.Graphics.DrawString("Section O.K.    use  " & mS.UserDescription, font10BU, Brushes.Black, X4, y)
        Else

            e.Graphics.DrawString("Section fails", font10BU, Brushes.Black, X4, y)
        End If
        font10.Dispose()
        font10B.Dispose()
        font10I.Dispose()
        font10BU.Dispose()

    End Sub


    ''' <summary>
    ''' Prints the section heading, the description with welded or rolled and Fy, and the
    ''' shape-specific geometry and properties. It then prints the slenderness for both axes and,
    ''' for shapes other than tubes, the web stiffener spacing.
    ''' </summary>
    Private Sub PrintSectionData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)


        Dim tb1 As Integer
        Dim X0 As Integer
        Dim X1, X2, X3, X4, X5, X6, X7, X8, X9 As Single
        Dim line_height As Single
        Dim font10 As Font
        Dim font10B As Font
        Dim str1 As String
        Dim size1 As SizeF
        Dim s As cSectionProperties
        Dim Wt As Double

        tb1 = e.MarginBounds.Width / 10.0#
        X0 = e.MarginBounds.X
        X1 = X0 + tb1
        X2 = X0 + (2 * tb1)
        X3 = X0 + (3 * tb1)
        X4 = X0 + (4 * tb1)
        X5 = X0 + (5 * tb1)
        X6 = X0 + (6 * tb1)
        X7 = X0 + (7 * tb1)
        X8 = X0 + (8 * tb1)
        X9 = X0 + (9 * tb1)

        font10 = New Font("Courier New", 10, FontStyle.Regular)
        font10B = New Font("Courier New", 10, FontStyle.Bold)

        line_height = font10.GetHeight(e.Graphics)
        size1 = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)


        ' Same weight formula as the screen: Area in mm2 times 7850, divided by 1,000,000, in
        ' kg/m.
        Wt = mS.Area * 7850.0# / 1000000.0

        e.Graphics.DrawString("Section data ", font10B, Brushes.Black, X0, y)
        s = mS

        If mS.Fabricated Then
            str1 = mS.UserDescription & "  welded"

        Else
            str1 = mS.UserDescription & "  rolled"

        End If

        With s
            ' With a user Fy, the weight is added to this line. With a graded Fy, the grade is
            ' shown instead.
            If mIsUserFy Then


                str1 = str1 & "    Fy =" & Format(mFy, "0.0 MPa") & "     w = " & Format(Wt, "0") & " kg/m"
            Else
                str1 = str1 & "    Grade : " & mGrade & "    Fy =" & Format(mFy, "0.0 MPa")
            End If

            e.Graphics.DrawString(str1, font10, Brushes.Black, X2, y) : y = y + line_height


            ' For tubes, one value is printed for both axes, as the "y,z" labels show.
            If .Shape = "O" Then

                e.Graphics.DrawString("Dia  = " & Format(.Depth, "0.0"), font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("t.wall = " & Format(.tweb, "0.0"), font10, Brushes.Black, X3, y)
                e.Graphics.DrawString("D / t = " & Format(.Depth / .tweb, "####.#"), font10, Brushes.Black, X5, y)
                y = y + line_height
                e.Graphics.DrawString("Area = " & Format(mS.Area, "###,### ") & "  mm2", font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("w = " & Format(Wt, "0"), font10, Brushes.Black, X3, y)
                y = y + line_height

                e.Graphics.DrawString("Ix,y = " & Format(mS.Ixx, "###0.0 "), font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("rx,y = " & Format(mS.rxx, "###0.0 "), font10, Brushes.Black, X3, y)
                y = y + line_height
                e.Graphics.DrawString("Wel.y,z   = " & Format(mS.Zxx, "###,###,###") & "  mm3", font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("Wpl.y,z  = " & Format(mS.Sxx, "###,###,###") & "  mm3", font10, Brushes.Black, X3, y)
                y = y + line_height

                e.Graphics.DrawString("iy    = " & Format(.rmajor, "###0.0 "), font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("Ly-y  = " & CStr(mLcolMajor), font10, Brushes.Black, X3, y)
                e.Graphics.DrawString("Ly/iy = " & Format(mLcolMajor / .rmajor, "###0.0 "), font10, Brushes.Black, X6, y)
                y = y + line_height

                e.Graphics.DrawString("iz    = " & Format(.rminor, "###0.0 "), font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("Lz-z  = " & CStr(mLcolMinor), font10, Brushes.Black, X3, y)
                e.Graphics.DrawString("Lz/iz = " & Format(mLcolMinor / .rminor, "###0.0 "), font10, Brushes.Black, X6, y)
                y = y + line_height


            Else

                e.Graphics.DrawString("D = " & Format(mS.Depth, "0.0"), font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("Bf = " & Format(mS.Bflange, "0.0"), font10, Brushes.Black, X2, y)
                e.Graphics.DrawString("Tf = " & Format(mS.Tflange, "0.0"), font10, Brushes.Black, X4, y)
                e.Graphics.DrawString("tw = " & Format(mS.tweb, "0.0"), font10, Brushes.Black, X6, y)
                y = y + line_height
                e.Graphics.DrawString("Area = " & Format(mS.Area, "###,### ") & " mm2", font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("w = " & Format(Wt, "0 kg/m"), font10, Brushes.Black, X4, y)
                y = y + line_height
                e.Graphics.DrawString("J = " & Format(.Jtorsion, "00.00E+00") & " mm4", font10, Brushes.Black, X0, y)
                y = y + line_height

                e.Graphics.DrawString("Iy      = " & Format(.Imajor, "###,### ") & " mm4", font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("Iz = " & Format(.Iminor, "###,### ") & " mm4", font10, Brushes.Black, X4, y)

                y = y + line_height
                e.Graphics.DrawString("Wel.y   = " & Format(.Wely, "###,###,###") & "  mm3", font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("Wel.z  = " & Format(.Welz, "###,###,###") & "  mm3", font10, Brushes.Black, X4, y)
                y = y + line_height
                e.Graphics.DrawString("Wpl.y   = " & Format(.Wply, "###,###,###") & "  mm3", font10, Brushes.Black, X0, y)

                e.Graphics.DrawString("Wpl.z  = " & Format(.Wplz, "###,###,###") & "  mm3", font10, Brushes.Black, X4, y)
                y = y + line_height
                e.Graphics.DrawString("Iw      =" & Format(.Iwarping, "00.00E+00") & " mm6", font10, Brushes.Black, X0, y)

                e.Graphics.DrawString("Lb    = " & CStr(mLb), font10, Brushes.Black, X4, y)
                y = y + line_height

                e.Graphics.DrawString("iy    = " & Format(.rmajor, "###0.0 "), font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("Ly-y  = " & CStr(mLcolMajor), font10, Brushes.Black, X3, y)
                e.Graphics.DrawString("Ly/iy = " & Format(mLcolMajor / .rmajor, "###0.0 "), font10, Brushes.Black, X6, y)
                y = y + line_height

                e.Graphics.DrawString("iz    = " & Format(.rminor, "###0.0 "), font10, Brushes.Black, X0, y)
                e.Graphics.DrawString("Lz-z  = " & CStr(mLcolMinor), font10, Brushes.Black, X3, y)
                e.Graphics.DrawString("Lz/iz = " & Format(mLcolMinor / .rminor, "###0.0 "), font10, Brushes.Black, X6, y)
                y = y + line_height

                ' Inside this branch the shape is never "O", so one of the two stiffener lines is
                ' always printed. Zero centres means unstiffened.
                If mS.Shape <> "O" Then
                    If mS.WebStiffenerCentres = 0 Then

                        e.Graphics.DrawString(" Web unstiffened", font10, Brushes.Black, X0, y)

                    Else

                        e.Graphics.DrawString(" Web stiffeners at " & CStr(mS.WebStiffenerCentres) & " centres", font10, Brushes.Black, X0, y)

                    End If

                End If


            End If

        End With
        y = y + (2.0 * line_height)
        font10.Dispose()
        font10B.Dispose()

    End Sub
    ''' <summary>
    ''' Leaves a blank line and then prints the four design loads as entered, two per row under the
    ''' kN and kNm headings. Moments print with their sign, and the shear label changes to a vector
    ''' sum for tubes.
    ''' </summary>
    Private Sub PrintLoadData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)

        Dim tb1 As Integer
        Dim X0 As Integer
        Dim X1, X2, X3, X4, X5, X6, X7, X8, X9 As Single
        Dim line_height As Single
        Dim font10 As Font
        Dim font10B As Font

        Dim size1 As SizeF

        tb1 = e.MarginBounds.Width / 10.0#
        X0 = e.MarginBounds.X
        X1 = X0 + tb1
        X2 = X0 + (2 * tb1)
        X3 = X0 + (3 * tb1)
        X4 = X0 + (4 * tb1)
        X5 = X0 + (5 * tb1)
        X6 = X0 + (6 * tb1)
        X7 = X0 + (7 * tb1)
        X8 = X0 + (8 * tb1)
        X9 = X0 + (9 * tb1)

        'Left Top. The standard margin on a sheet is 1" (96 units on the PageUnit) on the left, right, top and bottom.
        font10 = New Font("Courier New", 10, FontStyle.Regular)
        font10B = New Font("Courier New", 10, FontStyle.Bold)

        line_height = font10.GetHeight(e.Graphics)
        size1 = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        y = y + line_height

        e.Graphics.DrawString("Design loads (limit state)", font10B, Brushes.Black, X0, y)
        y = y + line_height
        e.Graphics.DrawString("kN", font10, Brushes.Black, X2, y)
        e.Graphics.DrawString("kNm", font10, Brushes.Black, X6, y)
        y = y + line_height

        e.Graphics.DrawString("Axial load (N.Ed)  = " & Format(mNed, "##,##0.00"), font10, Brushes.Black, X0, y)
        e.Graphics.DrawString("Moment x-x (My.Ed) = " & Format(mMyed, "##,##0.00"), font10, Brushes.Black, X4, y)
        y = y + line_height
        If mS.Shape = "O" Then
            e.Graphics.DrawString("Shear (vect sum)   = " & Format(mVed, "##,##0.00"), font10, Brushes.Black, X0, y)
        Else
            e.Graphics.DrawString("Shear load (Vy.Ed) = " & Format(mVed, "##,##0.00"), font10, Brushes.Black, X0, y)

        End If

        e.Graphics.DrawString("Moment z-z (Mz.Ed) = " & Format(mMzed, "##,##0.00"), font10, Brushes.Black, X4, y)
        y = y + (2.0 * line_height)
        font10.Dispose()
        font10B.Dispose()

    End Sub

    ''' <summary>
    ''' Starts Word through late-bound automation and opens a new document from toolkit.dot in the
    ''' application folder. The shared header routine fills the header and returns the footer text.
    ''' The title, loads, section data and results are then typed at the cursor.
    ''' </summary>
    Public Sub PrintOutputWord()


        Dim sFooter1 As String = Nothing
        Dim sFooter2 As String = Nothing
        Dim sFooter3 As String = Nothing

        mobjWord = CreateObject("Word.application")
        If Not mobjWord Is Nothing Then mobjWord.Visible = True
        ' The template path is built from the application's own folder, so toolkit.dot has to sit
        ' beside the executable.
        mobjDoc = mobjWord.Documents.Add(My.Application.Info.DirectoryPath & "\toolkit.dot")

        'header and footer
        Dim Cancelled As Boolean

        Call General1.PrintCalcSheetHeaderMSWord(mobjWord, frmMain.RegisteredUser, Cancelled, sFooter1, sFooter2, sFooter3, "")

        ' When the header routine leaves Cancelled True, the new document is closed and no
        ' calculation sheet is written.
        If Cancelled Then
            mobjDoc.Close()
        Else

            Dim selobj

            selobj = mobjWord.selection

            selobj.Paragraphs(1).tabstops.clearall

            selobj.font.Name = "arial"
            selobj.font.SIZE = 10

            selobj.typetext(vbCrLf)
            selobj.typetext(mCC.Title & vbCrLf)
            selobj.typetext(vbCrLf)


            ' The order here is the order the sections appear in the document. The footer strings
            ' are typed last, after the results.
            Call PrintDesignLoadsWord()
            Call PrintSectionDataWord()
            Call PrintCodeCheckResultsWord()

            selobj.typetext(sFooter1)
            selobj.typeparagraph()
            selobj.typetext(sFooter2)
            selobj.typeparagraph()
            selobj.typetext(sFooter3)

            selobj = Nothing

        End If

    End Sub


    ''' <summary>
    ''' isMetric is fixed at True, so only the metric labels are ever typed.
    ''' </summary>
    Public Sub PrintDesignLoadsWord()
        Dim selobj As Object

        Dim Lng As String
        Dim Frc As String
        Dim mom As String

        Dim isMetric As Boolean

        'is metric parameter gets updated by print header functionality
        isMetric = True

        If isMetric Then


            Lng = "m"
            Frc = "kN"
            mom = "kn-m"

        Else
            Lng = "ft"
            Frc = "kip"
            mom = "kip-in"

        End If

        selobj = mobjWord.selection

        selobj.font.Bold = True

        selobj.typetext("Design loads" & vbCrLf)

        selobj.font.Bold = False

        ' Word tab stops are in points. 72 and 288 are one and four inches, which sets the second
        ' column where the moments line up.
        selobj.Paragraphs.tabstops.Add(position:=72)
        selobj.Paragraphs.tabstops.Add(position:=288)


        isMetric = True

        If isMetric Then
            selobj.typetext(vbTab & Frc & vbTab & "       kN-m" & vbCrLf)
        Else
            selobj.typetext(vbTab & Frc & vbTab & "       kip-in" & vbCrLf)

        End If

        selobj.typetext(" Axial load (N.Ed)  = " & Format(mNed, "##,##0.00") & vbTab)
        selobj.typetext(" Moment y-y (My.Ed) = " & Format(mMyed, "##,##0.00") & vbCrLf)

        If mS.Shape = "O" Then
            selobj.typetext(" Shear (vect sum) = " & Format(mVed, "##,##0.00") & vbTab)

        Else
            selobj.typetext(" Shear load (Vz.Ed) = " & Format(mVed, "##,##0.00") & vbTab)


        End If

        selobj.typetext(" Moment z-z (Mz.Ed) = " & Format(mMzed, "##,##0.00") & vbCrLf & vbCrLf)


        selobj = Nothing
    End Sub

    ''' <summary>
    ''' Types the effective lengths and then the section data, using units from the metric branch,
    ''' since isMetric is fixed at True.
    ''' </summary>
    Private Sub PrintSectionDataWord()
        Dim Lng As String
        Dim Stress As String
        Dim Aunit As String
        Dim SecModUnit As String
        Dim AxInerUnit As String
        Dim Warp As String
        Dim Wt As String
        Dim isMetric As Boolean

        Dim selobj


        isMetric = True
        If isMetric Then

            Lng = "mm"
            Aunit = " mm2"
            SecModUnit = " mm3"
            AxInerUnit = " mm4"
            Warp = " mm6"
            Stress = " MPa"
            ' Area divided by 1,000,000 gives m2, and times 7850 kg/m3 gives kg/m. For example,
            ' 5000 mm2 gives 39 kg/m.
            Wt = "w = " & Format(mS.Area / 1000000 * 7850, "0") & " kg/m"

        Else
            Lng = "in"
            Aunit = " in2"
            SecModUnit = " in3"
            AxInerUnit = " in4"
            Warp = " in6"
            Stress = " ksi"
            Wt = "w = " & Format(mS.Area / 144# * 7.85 * 62.5, "0") & " lb/ft"

        End If


        selobj = mobjWord.selection
        selobj.typeparagraph()

        selobj.font.Bold = True

        selobj.typetext("Effective lengths " & vbCrLf)

        selobj.font.Bold = False

        ' Tab stops are cleared and set again before each block, so each block lines up on its
        ' own. The lengths use 100 and 230 points, and the section data uses 150, 260 and 360.
        selobj.Paragraphs(1).tabstops.clearall

        selobj.Paragraphs.tabstops.Add(position:=100)
        selobj.Paragraphs.tabstops.Add(position:=230)

        selobj.typetext(" Lb = " & CStr(mLb) & vbTab & "Ly = " & CStr(mLcolMajor) & vbTab & "Lz = " & CStr(mLcolMinor) & vbCrLf & vbCrLf)

        selobj.Paragraphs(1).tabstops.clearall

        selobj.Paragraphs.tabstops.Add(position:=150)
        selobj.Paragraphs.tabstops.Add(position:=260)
        selobj.Paragraphs.tabstops.Add(position:=360)


        selobj.font.Bold = True

        selobj.typetext("Section Data " & vbCrLf)

        selobj.font.Bold = False


        selobj.typetext(mS.UserDescription & vbTab)
        If mS.Fabricated Then
            selobj.typetext("welded" & vbTab)

        Else
            selobj.typetext("rolled" & vbTab)

        End If

        If mIsUserFy Then

            selobj.typetext("Fy =" & Format(mFy, "0.0") & Stress & vbCrLf)

        Else
            selobj.typetext("Grade : " & mGrade & vbTab & "Fy =" & Format(mFy, "0.0") & Stress & vbCrLf)


        End If

        With mS

            If .Shape = "O" Then

                selobj.typetext("Dia  = " & Format(.Depth, "0.0") & vbTab)
                selobj.typetext("t.wall = " & Format(.tweb, "0.00") & vbTab & "D / t = " & Format(.Depth / .tweb, "####.#") & vbCrLf)
                selobj.typetext("Area = " & Format(.Area, "###,###.0 ") & Aunit & vbTab & Wt & vbCrLf)

                selobj.typetext("Elastic Mod = " & Format(.Zxx, "###,###,###") & vbTab)
                selobj.typetext("Plastic Mod = " & Format(.Sxx, "###,###,###") & SecModUnit & vbCrLf)

            Else

                selobj.typetext("D = " & Format(.Depth, "0.0") & vbTab)

                selobj.typetext("Bf = " & Format(.Bflange, "0.0") & vbTab)
                selobj.typetext("Tf = " & Format(.Tflange, "0.0") & vbTab)
                selobj.typetext("tw = " & Format(.tweb, "0.0") & vbCrLf)
                selobj.typetext("Area = " & Format(.Area, "###,### ") & Aunit & vbTab & "J = " & Format(.Jtorsion, "0.00") & AxInerUnit & vbCrLf)

                ' The named Scientific format gives two decimals and an exponent. For example,
                ' 12300000 appears as 1.23E+07.
                selobj.typetext("Iy = " & Format(.Imajor, "scientific") & AxInerUnit & vbTab)
                selobj.typetext("Iz = " & Format(.Iminor, "scientific") & AxInerUnit & vbCrLf)
                selobj.typetext("Wel.y = " & Format(.Wely, "###,###,###") & vbTab & vbTab)
                selobj.typetext("Wpl.y= " & Format(.Wply, "###,###,###") & "  " & SecModUnit & vbCrLf)

                selobj.typetext("Wel.z = " & Format(.Welz, "##,###,###") & vbTab & vbTab)
                selobj.typetext("Wpl.z = " & Format(.Wplz, "##,###,###") & "  " & SecModUnit & vbCrLf)

            End If


            selobj.typetext("iy = " & Format(.rmajor, "0.0 ") & vbTab)
            selobj.typetext("iz = " & Format(.rminor, "0.0 ") & Lng & vbCrLf)
            selobj.typetext("Ly/iy = " & Format(mLcolMajor / .rmajor, "###0.0 ") & vbTab)
            selobj.typetext("Lz/iz = " & Format(mLcolMinor / .rminor, "###0.0 ") & vbCrLf)

            If mS.Shape <> "O" Then


                selobj.typetext("Cw =" & CStr(.Iwarping) & Warp & vbCrLf)

                If mS.WebStiffenerCentres = 0 Then


                    selobj.typetext("Web unstiffened" & vbCrLf)
                Else

                    selobj.typetext("Web stiffeners at " & CStr(mS.WebStiffenerCentres) & " centres" & vbCrLf)

                End If

            End If

        End With
        selobj = Nothing

    End Sub


    ''' <summary>
    ''' Mirrors PrintcodeCheckResults for Word, except that the local yield line is typed inside
    ''' each of the three sign-of-mNed branches rather than once before them.
    ''' </summary>
    Private Sub PrintCodeCheckResultsWord()

        'code check details
        Dim IR_63_1, IR_63_3, IR_63_4 As Double
        Dim IR_T As Double
        Dim str1 As String


        Dim selobj
        selobj = mobjWord.selection

        selobj.font.Bold = True

        selobj.typetext(vbCrLf & "Code check results" & vbCrLf)

        selobj.font.Bold = False

        str1 = "NAD material factors:     " & vbTab & _
         "ɣ.M0 = " & Format(mCC.GammaM0, "##0.00") & vbTab & "ɣ.M1 = " & _
         Format(mCC.GammaM1, "##0.00") & vbTab & "ɳ = " & _
         Format(mCC.Neta, "##0.00")

        selobj.typetext(str1 & vbCrLf)

        str1 = "Equivalent moment factors:  " & vbTab & _
            "CmLT  = " & (mCmLT) & vbTab & "Cmy = " & (mCmy) & vbTab & "CMz = " & (mCmz)

        selobj.typetext(str1 & vbCrLf)

        str1 = "Buckling moment factors:    " & vbTab & _
            "C1  = " & (mC1LTB) & vbTab & "C2 = " & (mC2LTB) & vbTab & "kc = " & (mkcLTB)

        selobj.typetext(str1 & vbCrLf)

        '   code 2005
        'shear
        selobj.typetext(vbCrLf)

        selobj.typetext("6.2.6 Shear" & vbCrLf)
        selobj.typetext("V.Ed / Vc.Rd = " & Format(mCC.ir6_17, "0.00") & vbCrLf)

        selobj.typetext(vbCrLf)

        If mNed < 0 Then
            'tension unity checks
            selobj.typetext("6.2.1 General" & vbCrLf)

            selobj.typetext("(6.2) Local yield" & vbTab)
            IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
            selobj.typetext(Format(mCC.ir1, "0.00") & " + " & _
                Format(mCC.ir2, "0.00") & " + " & Format(mCC.ir3, "0.00") & _
                " = " & Format(IR_63_1, "0.00") & vbCrLf)

            selobj.typetext(vbCrLf)

            selobj.typetext("6.2.3  Tension" & vbCrLf)
            IR_T = mCC.ir6_5
            selobj.typetext("N.Ed / Nt.Rd =   " & Format(IR_T, "0.00") & vbCrLf)
            selobj.typetext(vbCrLf)

            selobj.typetext("6.2.9 Bending and axial force. " & vbCrLf)
            selobj.typetext("(" & mCC.EqYield & ")" & vbTab)

            IR_63_1 = mCC.ir21 + mCC.ir22 + mCC.ir23

            ' For equation 6.41 only two terms are typed, but the total still includes ir23.
            If mCC.EqYield = "6.41" Then
                selobj.typetext(Format(mCC.ir21, "0.00") & " + " & _
                    Format(mCC.ir22, "0.00") & " = " & Format(IR_63_1, "0.00") & vbCrLf)

            Else
                selobj.typetext(Format(mCC.ir21, "0.00") & " + " & _
                    Format(mCC.ir22, "0.00") & " + " & Format(mCC.ir23, "0.00") & _
                    " = " & Format(IR_63_1, "0.00") & vbCrLf)

            End If

        ElseIf mNed = 0 Then

            'm only

            selobj.typetext("6.2.1 General" & vbCrLf)

            selobj.typetext("(6.2) Local yield" & vbTab)
            IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
            selobj.typetext(Format(mCC.ir1, "0.00") & "+ " & _
                Format(mCC.ir2, "0.00") & " + " & Format(mCC.ir3, "0.00") & _
                " = " & Format(IR_63_1, "0.00") & vbCrLf)


            If mCC.c6_3_2_4_LTBcheckNotRequired = False Then

                selobj.typetext("6.3.2  Uniform members in bending" & vbCrLf)
                selobj.typetext("(6.54)" & vbTab)
                IR_T = mCC.ir6_54

                selobj.typetext("My.Ed / Mb.Rd = " & Format(IR_T, "0.00") & vbCrLf) 'always is Mrdx only
                selobj.typetext(vbCrLf)


            End If

        Else
            ' m and n


            selobj.typetext("6.2.1 General" & vbCrLf)

            selobj.typetext("(6.2) Local yield" & vbTab)
            IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
            selobj.typetext(Format(mCC.ir1, "0.00") & " + " & _
                Format(mCC.ir2, "0.00") & " + " & Format(mCC.ir3, "0.00") & _
                " = " & Format(IR_63_1, "0.00") & vbCrLf)
            selobj.typetext(vbCrLf)

            selobj.typetext("6.2.9 Bending and axial force. " & vbCrLf)
            selobj.typetext("(" & mCC.EqYield & ")" & vbTab)
            IR_63_1 = mCC.ir21 + mCC.ir22 + mCC.ir23
            If mCC.EqYield = "6.41" Then


                selobj.typetext(Format(mCC.ir21, "0.00") & " + " & _
                    Format(mCC.ir22, "0.00") & " = " & Format(IR_63_1, "0.00") & vbCrLf)
            Else
                selobj.typetext(Format(mCC.ir21, "0.00") & " + " & _
                    Format(mCC.ir22, "0.00") & " + " & Format(mCC.ir23, "0.00") & _
                    " = " & Format(IR_63_1, "0.00") & vbCrLf)

            End If


            selobj.typetext(vbCrLf)


            selobj.typetext("6.3.3 Bending and axial" & vbTab)
            selobj.typetext("  CmLT = " & Format(mCmLT, "0.00") & _
                "    Cmy = " & Format(mCmy, "0.00") & "    Cmz = " & Format(mCmz, "0.00") & vbCrLf)
            selobj.typetext(vbCrLf)

            selobj.typetext("  (6.61)" & vbTab)
            IR_63_3 = mCC.ir4 + mCC.ir5 + mCC.ir6
            selobj.typetext(Format(mCC.ir4, "0.00") & " + " & _
                Format(mCC.ir5, "0.00") & " + " & Format(mCC.ir6, "0.00") & _
                " = " & Format(IR_63_3, "0.00") & vbCrLf)

            selobj.typetext("  (6.62)" & vbTab)
            IR_63_4 = mCC.ir7 + mCC.ir8 + mCC.IR9
            selobj.typetext(Format(mCC.ir7, "0.00") & " + " & _
                Format(mCC.ir8, "0.00") & " + " & Format(mCC.IR9, "0.00") & _
                " = " & Format(IR_63_4, "0.00") & vbCrLf)
        End If


        selobj.typetext(vbCrLf)
        selobj.typetext(vbCrLf)

        ' The verdict uses mCodeCheckPassed from the last results refresh. Bold and underline are
        ' switched off again afterwards, so later typing is plain.
        If mCodeCheckPassed Then

            selobj.font.Bold = True
            selobj.font.underline = True
            selobj.typetext("Section O.K.    use  " & mS.UserDescription & vbCrLf)
            selobj.font.underline = False
            selobj.font.Bold = False

        Else

            selobj.font.Bold = True

            selobj.typetext("Section fails" & vbCrLf)
            selobj.font.Bold = False
        End If

        selobj.typetext(vbCrLf)


        selobj = Nothing


    End Sub
    ''' <summary>
    ''' Shows a blank green label for a ratio up to and including 1.0, and a red label with X above
    ''' that. A ratio of 1.004 is shown as 1.00 in the panel but is still flagged red.
    ''' </summary>
    Private Sub PassFail(ByRef lbl As Label, ByRef IR As Double)

        lbl.Visible = True
        If IR <= 1.0 Then

            lbl.BackColor = System.Drawing.Color.Lime
            lbl.Text = ""
        Else

            lbl.BackColor = System.Drawing.Color.Red
            lbl.Text = "X"

        End If

    End Sub

    Public Sub ShowfrmSettings()
        frmNADSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passing CLEAR, in any letter case, hides and empties the error list and its caption label.
    ''' Any other text is appended and makes both visible.
    ''' </summary>
    Private Sub DisplayListError(ByRef lst As ListBox, ByRef txt As String)
        With lst
            If UCase(txt) = "CLEAR" Then
                frmMain.lbl_lstErrors.Visible = False
                .BackColor = System.Drawing.SystemColors.Control
                .Visible = False
                .Items.Clear()
            Else
                frmMain.lbl_lstErrors.Visible = True
                .BackColor = System.Drawing.Color.White
                .ForeColor = Color.Black
                .Visible = True
                .Items.Add(txt)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Same clear-or-append behaviour as DisplayListError, for the warnings list and its caption
    ''' label.
    ''' </summary>
    Private Sub DisplayListWarning(ByRef lst As ListBox, ByRef txt As String)
        With lst
            If UCase(txt) = "CLEAR" Then
                frmMain.Lbl_LstWarnings.Visible = False
                .BackColor = System.Drawing.SystemColors.Control
                .Visible = False
                .Items.Clear()
            Else
                frmMain.Lbl_LstWarnings.Visible = True
                .BackColor = System.Drawing.Color.White
                .ForeColor = Color.Black
                .Visible = True
                .Items.Add(txt)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Adds a cInteractionRatio keyed by its description. Collection.Add raises an error if the key
    ''' is already present, so each clause label can appear only once per collection.
    ''' </summary>
    Private Sub AddInteractionRatio(ByRef IRcol As Collection, ByRef Desc As String, ByRef v As Double, ByRef ref As String)

        Dim objRatio As New cInteractionRatio

        objRatio.Description = Desc
        objRatio.Value = v
        objRatio.Reference = ref

        IRcol.Add(objRatio, objRatio.Description)

    End Sub

End Class
