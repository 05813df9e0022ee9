' Runs one Eurocode 3 steel member check and shows the result on screen, on paper and in Word.
' InputData stores the section, material choice, effective lengths, moment and buckling factors,
' partial factors and design loads in fields, then calls RecalculateAll. RecalculateAll validates
' the input, settles the yield stress, builds a new cEurocode3_2005 object, runs its CodeCheck and
' fills frmMain. The display routines pick interaction ratios from that check object by section
' class and load-combination id, collect them in mcolIRs and set mCodeCheckPassed. The print and
' Word routines read the same fields, check object and pass flag, so they show current results
' only after RecalculateAll has completed a run.
Option Explicit On
Imports System.Math
Imports UserDataUIClass
Imports SectionPropertiesClass
Imports General1
Imports System.Drawing.Printing
Imports System.Drawing.Font
Imports System.Windows.Forms

''' <summary>
''' All state lives in the fields below and persists between calls. A new InputData call overwrites
''' the inputs and, through RecalculateAll, replaces the check object. When RecalculateAll exits
''' early, the results already on frmMain stay as they are.
''' </summary>
Class cEurocode3_2005_Run

    Private mRegisteredUser                         ' Registered user
    ''' <summary>
    ''' Replaced by a new instance in CreateCodeCheckObject on every run that gets that far, so no
    ''' result carries over from one run to the next. It is Nothing until the first such run, and
    ''' every display, print and Word routine reads it without a test, so they need at least one
    ''' completed RecalculateAll.
    ''' </summary>
    Private WithEvents mCC As cEurocode3_2005
    Private mHaveClassInputError As Boolean

    ''' <summary>
    ''' Set by InputData. RecalculateAll may replace it with the copy returned by CopySection before
    ''' converting inch units. CreateCodeCheckObject writes its Fabricated flag from mWelded before
    ''' assigning it to the check object.
    ''' </summary>
    Private mS As cSectionProperties
    ''' <summary>
    ''' When True, mFy is taken as entered after a range test in RecalculateAll. When False,
    ''' RecalculateAll overwrites mFy with a value looked up from mGrade and the governing plate
    ''' thickness.
    ''' </summary>
    Private mIsUserFy As Boolean
    ''' <summary>
    ''' Yield stress in MPa as printed. This is the value passed to the check object and returned by
    ''' YieldStress, so after a table lookup it no longer equals what InputData received.
    ''' </summary>
    Private mFy As Double
    Private mFu As Double
    Private mGrade As String
    Private mCmLT As Double
    ''' <summary>
    ''' The equivalent moment factors and the C1, C2 and kc buckling factors go straight to the
    ''' check object and are echoed on the printouts. Only C1 is tested here, and it must exceed
    ''' 0.5.
    ''' </summary>
    Private mCmy As Double
    Private mCmz As Double
    Private mC1LTB As Double
    Private mC2LTB As Double
    Private mkcLTB As Double
    Private mkLTB As Double
    ''' <summary>
    ''' Effective lengths share units with the section's radii of gyration. Ly/iy and Lz/iz are
    ''' formed by direct division, both for the 180 slenderness warning and for the printed output.
    ''' </summary>
    Private mLb As Double
    Private mLcolMajor As Double
    Private mLcolMinor As Double
    Private mLcolTorFlex As Double
    Private mSteelThicknesscode As String
    ''' <summary>
    ''' These two switches reach the check object as Use_6_3_1_2__4_COL and Use_6_3_2_2__4_LTB. How
    ''' they change the result is decided inside the check object.
    ''' </summary>
    Private mIs_Use_6322_4 As Boolean = False
    Private mIs_Use_6312_4 As Boolean = False
    ''' <summary>
    ''' Design actions as entered, in kN for forces and kNm for moments according to the printed
    ''' labels. They keep their sign here and in the printouts. CreateCodeCheckObject scales them to
    ''' N and N·mm and drops the sign of the two moments.
    ''' </summary>
    Private mNed As Double
    Private mMyed As Double
    Private mMzed As Double
    Private mVed As Double
    Private mVyEd As Double
    Private mRolled As Boolean
    Private mWelded As Boolean
    Private mFr As Double
    Private mWebStiffCentres As Double
    ''' <summary>
    ''' Partial factors and the alpha values for lateral torsional buckling are only stored here and
    ''' copied unchanged into the check object. The printouts read γM0, γM1 and η back from the
    ''' check object rather than from these fields.
    ''' </summary>
    Private mGammaM0 As Double
    Private mGammaM1 As Double
    Private mGammaMj As Double
    Private mNeta As Double
    Private mAlphaLT_a As Double
    Private mAlphaLT_b As Double
    Private mAlphaLT_c As Double
    Private mAlphaLT_d As Double
    ''' <summary>
    ''' Cleared at the start of each RecalculateAll run that passes the input checks. It is filled
    ''' from the check object's CalcDetails after CodeCheck, and DataDisplayContents "CODEDATA"
    ''' shows it.
    ''' </summary>
    Private mCalcDetails As String ' Holds calc detail text
    ''' <summary>
    ''' Written only by the results routines. When every design load is zero, DisplayResults skips
    ''' DisplayCodeCheckResults, so the flag keeps its value from the previous run, or False before
    ''' any run. The printed and Word verdicts read it as it stands.
    ''' </summary>
    Private mCodeCheckPassed As Boolean
    ''' <summary>
    ''' Rebuilt as a new Collection each time DisplayCodeCheckResults runs and keyed by description,
    ''' so each key may appear once per run. It is Nothing before the first display.
    ''' </summary>
    Private mcolIRs As Collection
    Private mShearBucklingCheckRequired As Boolean
    Private mLTBcheckNotRequired As Boolean = False
    Private mColBucklingNotRequired As Boolean = False
    ''' <summary>
    ''' Greek sigma used as a label prefix in DisplayCodeCheckResults_old.
    ''' </summary>
    Private mchrSigma As String = "σ"

    '--------------------------------------------------------------------------------------- Printing & Word Stuff

    ' Printing header info
    Private Const mUnits As String = "UK"
    Private mFooter1 As String   ' Line 1 
    Private mFooter2 As String   ' Line 2 
    Private mFooter3 As String   ' Line 3 
    ' Word vars
    Private mobjWord
    ''' <summary>
    ''' Late-bound Word automation objects set by PrintOutputWord. The Word helper routines type
    ''' through mobjWord.selection, so they must run after it has been created.
    ''' </summary>
    Private mobjDoc


    ' ================================================================================================================
    '
    '   PROPERTIES
    '
    ' ================================================================================================================

    ' Return the name of the chosen code
    ReadOnly Property CodeCheckUsed As String
        Get
            ' Fixed identifier for this check routine, independent of any input.
            Return "EC3_2005"
        End Get
    End Property
    ''' <summary>
    ''' Works as a command rather than a stored value. The text is upper-cased first, so "CODEDATA"
    ''' in any case opens a window with the latest calculation details. "REVISIONRECORD" does
    ''' nothing, and any other text is ignored.
    ''' </summary>
    WriteOnly Property DataDisplayContents As String
        Set(value As String)
            Select Case UCase(value)

                Case "REVISIONRECORD"

                Case "CODEDATA"
                    DisplayData(mCalcDetails, "Code check detail calculations")

            End Select
        End Set
    End Property
    ''' <summary>
    ''' Passed to the printed calc-sheet header in Print_Output.
    ''' </summary>
    Property RegisteredUser As String
        Get
            Return mRegisteredUser
        End Get
        Set(value As String)
            mRegisteredUser = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the collection itself, so what a caller holds is replaced by a new collection on the
    ''' next display run.
    ''' </summary>
    ReadOnly Property InteractionRatios() As Collection
        Get
            Return mcolIRs
        End Get
    End Property
    WriteOnly Property CodeCheckClassError As String
        Set(value As String)
            mHaveClassInputError = value
        End Set

    End Property
    ''' <summary>
    ''' Returns the yield stress used by the check. After a table lookup in RecalculateAll this may
    ''' differ from the Fy given to InputData.
    ''' </summary>
    ReadOnly Property YieldStress As Double
        Get
            YieldStress = mFy
        End Get
    End Property
    ''' <summary>
    ''' These public wrappers let another print handler draw single blocks of this sheet. y is
    ''' passed by reference and comes back positioned below the block just drawn.
    ''' </summary>
    Public Sub PrintDesignLoads(ByVal e As PrintPageEventArgs, ByRef y As Single)
        PrintLoadData(e, y)
    End Sub

    Public Sub PrintSectionProperties(ByVal e As PrintPageEventArgs, ByRef y As Single)
        PrintSectionData(e, y)
    End Sub
    Public Sub PrintcodeCheckInteractionRatios(ByVal e As PrintPageEventArgs, ByRef y As Single)
        PrintcodeCheckResults(e, y)
    End Sub
    ''' <summary>
    ''' Opens a new, non-modal editor window on every call, so repeated requests leave several
    ''' windows open side by side.
    ''' </summary>
    Private Sub DisplayData(ByRef txt As String, ByRef caption_ As String)
        Dim f As New frmMainTextEditor
        f.Text = caption_
        f.rtbDoc.Text = txt
        f.Show()
    End Sub

    ' ===============================================================================================================
    '
    '   INPUT DATA
    '
    ' ===============================================================================================================

    Public Sub InputData(ByRef SectionObject As cSectionProperties, ByVal IsUserFy As Boolean, ByVal Fy As Double, _
                         ByVal Grade As String, cMlt As Double, ByVal Cmy As Double, ByVal Cmz As Double, _
                         ByVal Rolled As Boolean, ByVal Welded As Boolean, ByVal Lb As Double, _
                         ByVal Lcolmajor As Double, ByVal Lcolminor As Double, ByVal LcolTorsion As Double, _
                         ByVal Nsd As Double, ByVal MySd As Double, ByVal MzSd As Double, _
                         ByVal VSd As Double, ByVal VyEd As Double, _
                         ByVal C1LTB As Double, ByVal C2LTB As Double, ByVal kcLTB As Double, ByVal kLTB As Double, _
                         ByVal GammaM0 As Double, _
                         ByVal GammaM1 As Double, ByVal Neta As Double, _
                          ByVal aLT_a As Double, ByVal aLT_b As Double, ByVal aLT_c As Double, ByVal aLT_d As Double, _
                         ByVal SteelThicknessCode As String, _
                         ByVal Use_6312_4 As Boolean, _
                         ByVal Use_6322_4 As Boolean)


        ' Inputs are stored as given, with no checks here. Validation, unit conversion and the
        ' yield lookup all happen in RecalculateAll, which is called at the end so that every
        ' InputData call ends in a fresh check and display.
        mS = SectionObject
        mIsUserFy = IsUserFy
        mFy = Fy
        mGrade = Grade
        mCmLT = cMlt
        mCmy = Cmy
        mCmz = Cmz

        ' Rolled and Welded are kept as separate flags. Only Welded decides the section's
        ' Fabricated flag in CreateCodeCheckObject.
        mRolled = Rolled
        mWelded = Welded

        mLb = Lb
        mLcolMajor = Lcolmajor
        mLcolMinor = Lcolminor
        mLcolTorFlex = LcolTorsion

        mNed = Nsd
        mMyed = MySd
        mMzed = MzSd
        mVed = VSd
        mVyEd = VyEd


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

        mIs_Use_6312_4 = Use_6312_4
        mIs_Use_6322_4 = Use_6322_4


        RecalculateAll()

    End Sub
    ' ==================================================================================================================================
    '
    '
    '   ROUTINES
    '
    '
    ' ==================================================================================================================================

    Private Sub ClearWarningMessage(ByRef lbl)
        lbl.BackColor = System.Drawing.SystemColors.Control
        lbl.ForeColor = Color.Black
        lbl.Caption = ""
        lbl.Visible = False

    End Sub
    ''' <summary>
    ''' Shows the label and paints it yellow with the message, replacing any earlier text.
    ''' </summary>
    Private Sub ShowWarning(ByRef lbl As Windows.Forms.Label, ByRef s As String)
        lbl.Visible = True
        lbl.BackColor = Color.FromArgb(255, 255, 0)
        lbl.Text = s

    End Sub
    ''' <summary>
    ''' Section data and warnings are refreshed on every run. The ratio block is refreshed only when
    ''' some design load is non-zero. The capacity labels are always written from the check object
    ''' afterwards.
    ''' </summary>
    Private Sub DisplayResults()

        Call DisplaySectionData()
        Call DisplayWarnings()

        ' Page 2
        If (Math.Abs(mNed) > 0# Or (Math.Abs(mMyed) > 0 Or Math.Abs(mMzed) > 0 Or Math.Abs(mVed) > 0 Or Math.Abs(mVyEd) > 0)) Then
            Call DisplayCodeCheckResults()
        End If
        With frmMain

            .Fyield = mFy
            .lblCapacities.Visible = True
            .lblCapacities_1.Visible = True

            ' CInt turns the section classes into whole numbers for display.
            .lbl_add_data_1.Text = "Section class.y-y = " & CInt(mCC.SectionClassMajor)
            .lbl_add_data_2.Text = "Section class.z-z = " & CInt(mCC.SectionClassMinor)
            .lbl_add_data_3.Text = "Section class.used = " & CInt(mCC.SectionClassUsed)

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
            .lblSecRd_8.Text = "Vz.Rd = " & Format(mCC.VczRd, "0.00")
            .lblSecRd_9.Text = "Vy.Rd = " & Format(mCC.VcyRd, "0.00")


        End With
    End Sub

    ''' <summary>
    ''' Both lists are cleared first, then filled with the check object's errors and warnings, and
    ''' two slenderness checks are added on top. A beep sounds only when the check object reported
    ''' errors.
    ''' </summary>
    Private Sub DisplayWarnings()
        Dim s As String
        Dim EN0001 As Double
        Dim EN0002 As Double
        Dim msg As cMessage
        Dim col As Collection

        msg = New cMessage
        col = New Collection

        With frmMain

            DisplayListWarning(.lstWarnings, "CLEAR")
            DisplayListError(.lstErrors, "CLEAR")


            ' Each item is taken as a cMessage. The Collection created above is simply replaced by
            ' the check object's own errors collection, and then by its warnings collection.
            col = mCC.ErrorsCollection
            For Each msg In col
                DisplayListError(.lstErrors, msg.Message)
            Next

            If col.Count > 0 Then Beep()

            col = mCC.WarningsCollection
            For Each msg In col
                DisplayListWarning(.lstWarnings, msg.Message)
            Next

            ' Checks
            EN0001 = 180 ' EN 10025-2:2004 -5%
            ' Slenderness warning: with Ly = 6000 and iy = 30, 6000 / 30 = 200 > 180, so "Ly/iy =
            ' 200 > 180" is listed. A ratio of exactly 180 gives no warning.
            If ((mLcolMajor / mS.rmajor) > EN0001) Then
                DisplayListWarning(.lstWarnings, "Ly/iy = " & Format((mLcolMajor / mS.rmajor), "###0") & " > " & EN0001)
            End If

            EN0002 = 180 ' EN 10025-2:2004 -5%
            ' The same rule for the minor axis, using Lz and iz.
            If ((mLcolMinor / mS.rminor) > EN0002) Then
                DisplayListWarning(.lstWarnings, "Lz/iz = " & Format((mLcolMinor / mS.rminor), "###0") & " > " & EN0002)
            End If

        End With

    End Sub
    ''' <summary>
    ''' Writes the section geometry and properties into frmMain labels. The geometry rows depend on
    ''' whether the shape is a round tube ("O") or a flanged or box shape.
    ''' </summary>
    Private Sub DisplaySectionData()
        Dim s As String
        Dim fmt As String = "00.00E+00"

        With frmMain
            .lblsection.Text = mS.ID
            '
            ' Fy
            .lblGrade.Text = mGrade
            ' Shows the Fy held by the check object, which equals mFy after RecalculateAll has
            ' run.
            .lbl_Fy.Text = Format(mCC.Fy, "0")

            ' All four shape images are hidden first, so only the one matching the current shape
            ' ends up visible. Shapes other than "I", "[", "[]" and "O" leave none visible.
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
            ' Round tubes have only a diameter and a wall thickness, so D/t takes the place of the
            ' flange data. For D = 219.1 and t = 8, D/t shows as 27.4.
            If (mS.Shape = "O") Then
                s = "D = " & mS.Depth
                .lbl_sec_data_1.Text = s
                s = "t = " & mS.tweb
                .lbl_sec_data_2.Text = s
                s = "D / t  = " & Format((mS.Depth / mS.tweb), "##.#")
                .lbl_sec_data_3.Text = s
            Else
                s = "D = " & mS.Depth
                .lbl_sec_data_1.Text = s
                s = "B = " & mS.Bflange
                .lbl_sec_data_2.Text = s
                s = "T = " & mS.Tflange
                .lbl_sec_data_3.Text = s
                s = "tw = " & mS.tweb
                .lbl_sec_data_4.Text = s
            End If

            s = "Area = " & Format(mS.Area, fmt)
            .lbl_sec_data_5.Text = s
            s = "Iy = " & Format(mS.Ixx, fmt)
            .lbl_sec_data_6.Text = s

            s = "Iz = " & Format(mS.Iyy, fmt)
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
            ' Mass per metre from a steel density of 7850 kg/m³ with the area in mm²: 6000 mm² ×
            ' 7850 / 1,000,000 = 47.1 kg/m.
            s = "section weight = " & Format(mS.Area * 7850 / 1000000, "######.0") & " kg/m"
            .lbl_sec_data_13.Text = s

            ' Elastic moduli go to the Wel row and plastic moduli to the Wpl row labelled above,
            ' y-y first and then z-z.
            s = Format(mS.Zxx, fmt)
            .lbl_sec_data_11.Text = s
            s = Format(mS.Zyy, fmt)
            .lbl_sec_data_12.Text = s

            s = Format(mS.Sxx, fmt)
            .lbl_sec_data_14.Text = s
            s = Format(mS.Syy, fmt)
            .lbl_sec_data_15.Text = s




        End With
    End Sub
    ''' <summary>
    ''' Shows both shear ratios with their own pass marks. Neither ratio is added to mcolIRs or used
    ''' in the overall pass test.
    ''' </summary>
    Private Sub DisplayShear()

        With frmMain

            .lbl_res_0.Text = "6.2.6 Shear"
            .lbl_res_1.Text = "Vz.Ed / Vz.Rd = "
            .lbl_res_2.Text = Format(mCC.ir6_17_Z, "0.00")
            PassFail(.lblPass_Fail_0, mCC.ir6_17_Z)


            .lbl_res_3.Text = "Vy.Ed / Vy.Rd = "
            .lblVy_IR.Text = Format(mCC.ir6_17_Y, "0.00")
            PassFail(.lblPass_Fail_Vy, mCC.ir6_17_Y)


        End With
    End Sub
    ''' <summary>
    ''' The cross-section check shown depends on the section class held by the section object.
    ''' Classes 1 and 2 sum ir1 to ir3 under (6.2); classes 3 and 4 sum ir21 to ir23 under (6.42) or
    ''' (6.43). Any other class value writes nothing and adds no ratio.
    ''' </summary>
    Private Sub Display_621()
        Dim sumIRs As Double

        With frmMain


            Select Case mS.SectionClass
                Case 1, 2
                    ' Example: ir1 = 0.30, ir2 = 0.45 and ir3 = 0.10 give 0.85, displayed as
                    ' "0.85" with a green pass mark.
                    sumIRs = mCC.ir1 + mCC.ir2 + mCC.ir3
                    AddInteractionRatio(mcolIRs, "6.2.1", sumIRs, "(6.2)")
                    ' Page 2
                    .lbl_res_4.Text = "6.2.1 General"
                    .lbl_res_5.Text = "(6.2) Local yield, conservative approximation"
                    .lbl_res_6.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_7.Text = Format(mCC.ir2, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir3, "0.00") & " = "
                    .lbl_res_9.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_1, sumIRs)

                Case 3
                    ' Class 3 and class 4 both report the sum of the axial and the two bending
                    ' terms, under different clause references.
                    sumIRs = mCC.ir21 + mCC.ir22 + mCC.ir23
                    AddInteractionRatio(mcolIRs, "6.2.9.2", sumIRs, "(6.42)")
                    ' Page 2
                    .lbl_res_4.Text = ""
                    .lbl_res_5.Text = "6.2.9.2 Class 3 section (6.42) "
                    .lbl_res_6.Text = Format(mCC.ir21, "0.00") & " + "
                    .lbl_res_7.Text = Format(mCC.ir22, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir23, "0.00") & " = "
                    .lbl_res_9.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_1, sumIRs)

                Case 4
                    sumIRs = mCC.ir21 + mCC.ir22 + mCC.ir23
                    AddInteractionRatio(mcolIRs, "6.2.9.3", sumIRs, "(6.43)")
                    ' Page 2
                    .lbl_res_4.Text = ""
                    .lbl_res_5.Text = "6.2.9.3 Class 4 section (6.43) "
                    .lbl_res_6.Text = Format(mCC.ir21, "0.00") & " + "
                    .lbl_res_7.Text = Format(mCC.ir22, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir23, "0.00") & " = "
                    .lbl_res_9.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_1, sumIRs)

            End Select
        End With

    End Sub
    ''' <summary>
    ''' Fills the results page. The shear and cross-section rows come first, then the rows chosen by
    ''' the check object's load-combination id, and finally mCodeCheckPassed is set. mcolIRs is
    ''' recreated first so that ratios from an earlier run never mix in.
    ''' </summary>
    Private Sub DisplayCodeCheckResults()
        Dim sumIRs As Double
        Dim sumIRs2 As Double


        mcolIRs = New Collection
        ' The check object chooses the combination. Ids not listed below write nothing to the
        ' combination rows, so those labels keep their text from the previous run.
        Dim LoadingID As Integer = mCC.LoadCombination
        Dim LoadingDesc As String = mCC.LoadCombinationDescription

        With frmMain

            Call DisplayShear()
            Call Display_621()


            ' Ids 1 to 3, 8 to 12, 20 and 21 fill rows 10 to 15 and the second pass mark without
            ' adding to mcolIRs. Ids 4 to 7 fill rows 16 to 25 and the third and fourth pass
            ' marks, and they do add their ratios.
            Select Case LoadingID

                Case 20 ' "1.35G + 1.5Q + 0.9 * (My + Mz)"
                    .lbl_res_10.Text = LoadingDesc
                    .lbl_res_11.Text = "(6.5) + (6.12Y) + (6.12Z)"
                    ' Example: ir6_5 = 0.20, ir6_12_Y = 0.50 and ir6_12_Z = 0.25 sum to 0.95,
                    ' which passes.
                    sumIRs = mCC.ir6_5 + mCC.ir6_12_Y + mCC.ir6_12_Z
                    .lbl_res_12.Text = mCC.ir6_5.ToString("0.00")
                    .lbl_res_13.Text = mCC.ir6_12_Y.ToString("0.00") & " +"
                    .lbl_res_14.Text = mCC.ir6_12_Z.ToString("0.00") & " ="
                    .lbl_res_15.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)

                Case 21  ' "1.35G + 1.5Q + 0.6 * (My + Mz)" 
                    .lbl_res_10.Text = LoadingDesc
                    ' This combination has no axial term, so only the two bending ratios are
                    ' summed.
                    .lbl_res_11.Text = "(6.12Y) + (6.12Z)"
                    sumIRs = mCC.ir6_12_Y + mCC.ir6_12_Z
                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = mCC.ir6_12_Y.ToString("0.00") & " +"
                    .lbl_res_14.Text = mCC.ir6_12_Z.ToString("0.00") & " ="
                    .lbl_res_15.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)

                Case 1  ' Comb 1.35 G + 1.5Q + 0.5 (My.Ed + Mz.Ed) + N.Ed"
                    .lbl_res_10.Text = LoadingDesc
                    .lbl_res_11.Text = "(6.5) + (6.54) + (6.12Z)"
                    sumIRs = mCC.ir6_5 + mCC.ir6_54 + mCC.ir6_12_Z
                    .lbl_res_12.Text = mCC.ir6_5.ToString("0.00") & " +"
                    .lbl_res_13.Text = mCC.ir6_54.ToString("0.00") & " +"
                    .lbl_res_14.Text = mCC.ir6_12_Z.ToString("0.00") & " ="
                    .lbl_res_15.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)

                Case 2 ' Comb 1.35 G + 0.75Q"
                    .lbl_res_10.Text = LoadingDesc
                    .lbl_res_11.Text = "(6.41)"
                    sumIRs = mCC.ir21 + mCC.ir22
                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = mCC.ir21.ToString("0.00") & " +"
                    .lbl_res_14.Text = mCC.ir22.ToString("0.00") & " ="
                    .lbl_res_15.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)

                ' Tension only: the ratio is N.Ed / Nt.Rd under (6.5).
                Case 3 ' 1.35G + 1.5Q - 
                    .lbl_res_10.Text = LoadingDesc
                    .lbl_res_11.Text = "(6.5)"
                    sumIRs = mCC.ir6_5
                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = " Nt.Ed/"
                    .lbl_res_14.Text = "Nt.Rd"
                    .lbl_res_15.Text = " = " + Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)

                Case 4, 5

                    ' The two member buckling interaction sums are formed separately, and the
                    ' larger one later governs.
                    sumIRs = mCC.ir4 + mCC.ir5 + mCC.ir6
                    AddInteractionRatio(mcolIRs, "6.3.3 1", sumIRs, "(6.61)")

                    .lbl_res_16.Text = "6.3.3 Bending and axial (6.61)"
                    .lbl_res_17.Text = Format(mCC.ir4, "0.00") & " + "
                    .lbl_res_18.Text = Format(mCC.ir5, "0.00") & " + "
                    .lbl_res_19.Text = Format(mCC.ir6, "0.00") & " = "
                    .lbl_res_20.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_3, sumIRs)


                    sumIRs2 = mCC.ir7 + mCC.ir8 + mCC.IR9
                    AddInteractionRatio(mcolIRs, "6.3.3 2", sumIRs2, "(6.62)")

                    .lbl_res_21.Text = "6.3.3 Bending and axial (6.62)"
                    .lbl_res_22.Text = Format(mCC.ir7, "0.00") & " + "
                    .lbl_res_23.Text = Format(mCC.ir8, "0.00") & " + "
                    .lbl_res_24.Text = Format(mCC.IR9, "0.00") & " = "
                    .lbl_res_25.Text = Format(sumIRs2, "0.00")
                    PassFail(.lblPass_Fail_4, sumIRs2)
                    ' Example: sums of 0.82 and 0.91 give sumIRs = 0.91. Because sumIRs2 is also
                    ' tested below, the overall result is the same as testing both sums.
                    sumIRs = Max(sumIRs, sumIRs2)
                Case 6, 7

                    ' When the check object requires column buckling, both axes are checked with
                    ' (6.46). Otherwise only the cross-section compression check (6.9) applies and
                    ' sumIRs2 stays 0.
                    If mCC.c6_3_1_2_ColumnBucklingCheckIsRequired Then
                        sumIRs = mCC.ir6_46_Y
                        AddInteractionRatio(mcolIRs, "6.46Y", sumIRs, "(6.46)")

                        .lbl_res_16.Text = "6.3.1.1 Compression (6.46)"
                        .lbl_res_17.Text = ""
                        .lbl_res_18.Text = "N.Ed /"
                        .lbl_res_19.Text = "Ncy.Rd"
                        .lbl_res_20.Text = " = " & sumIRs.ToString("0.00")
                        PassFail(.lblPass_Fail_3, sumIRs)

                        sumIRs2 = mCC.ir6_46_Z
                        AddInteractionRatio(mcolIRs, "6.46Z", sumIRs2, "(6.46Z)")

                        .lbl_res_21.Text = "6.3.1.1 Compression (6.46)"
                        .lbl_res_22.Text = ""
                        .lbl_res_23.Text = "N.Ed /"
                        .lbl_res_24.Text = "Ncz.Rd="
                        .lbl_res_25.Text = " = " & Format(sumIRs2, "0.00")
                        PassFail(.lblPass_Fail_4, sumIRs2)
                        sumIRs = Max(sumIRs, sumIRs2)

                    Else ' Not required
                        sumIRs = mCC.ir6_9
                        AddInteractionRatio(mcolIRs, "6.9", sumIRs, "(6.9)")

                        .lbl_res_16.Text = "6.2.4 Compression (6.9)"
                        .lbl_res_17.Text = ""
                        .lbl_res_18.Text = "N.Ed /"
                        .lbl_res_19.Text = "N.Rd"
                        .lbl_res_20.Text = " = " & Format(sumIRs, "0.00")
                        PassFail(.lblPass_Fail_3, sumIRs)

                    End If

                Case 8 ' "1.35G + 1.5Q + 0.9Mz + 0.5 My # 6.2.9.1 (6.54) + (6.12Z)"
                    .lbl_res_10.Text = LoadingDesc
                    .lbl_res_11.Text = "(6.54) + (6.12Z)"
                    sumIRs = mCC.ir6_54 + mCC.ir6_12_Z
                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = mCC.ir6_54.ToString("0.00") & " +"
                    .lbl_res_14.Text = mCC.ir6_12_Z.ToString("0.00") & " ="
                    .lbl_res_15.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)

                Case 9 ' "1.35G + 1.5Q + 0.9 My + 0.5 MZ # 6.2.9.1 (6.41)"
                    .lbl_res_10.Text = LoadingDesc
                    .lbl_res_11.Text = "(6.41)"
                    sumIRs = mCC.ir21 + mCC.ir22
                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = mCC.ir21.ToString("0.00") & " +"
                    .lbl_res_14.Text = mCC.ir22.ToString("0.00") & " ="
                    .lbl_res_15.Text = Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)

                Case 10  ' "1.35G + 1.5Q - 0.9MySd"
                    .lbl_res_10.Text = LoadingDesc
                    .lbl_res_11.Text = "(6.54)"
                    sumIRs = mCC.ir6_54
                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = "M.Ed/"
                    .lbl_res_14.Text = "Mb.Rd"
                    .lbl_res_15.Text = " = " + Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)


                ' Ids 11 and 12 each check a single bending axis with (6.12), z-z for 11 and y-y
                ' for 12.
                Case 11
                    .lbl_res_10.Text = LoadingDesc
                    .lbl_res_11.Text = "(6.12)"
                    sumIRs = mCC.ir6_12_Z
                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = "Mz.Ed/"
                    .lbl_res_14.Text = "Mcz.Rd"
                    .lbl_res_15.Text = " = " + Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)


                Case 12
                    .lbl_res_10.Text = LoadingDesc
                    .lbl_res_11.Text = "(6.12)"
                    sumIRs = mCC.ir6_12_Y
                    .lbl_res_12.Text = ""
                    .lbl_res_13.Text = "My.Ed/"
                    .lbl_res_14.Text = "Mcy.Rd"
                    .lbl_res_15.Text = " = " + Format(sumIRs, "0.00")
                    PassFail(.lblPass_Fail_2, sumIRs)

            End Select
        End With

        ' Only sumIRs, sumIRs2 and, for class 3 and above, the (6.42)/(6.44) sum decide mCodeCheckPassed. The shear
        ' ratios and the 6.2.1 sum get their own pass/fail marks but do not enter this test. For
        ' loadings that set only one ratio, sumIRs2 stays 0, so the result rests on sumIRs alone.
        If sumIRs <= 1 And sumIRs2 <= 1 Then
            ' Example: a class 3 section with sumIRs = 0.80 and ir21 + ir22 + ir23 = 1.05 fails
            ' overall, even though its combination row shows a pass mark. The class 3 and 4 test
            ' always sums three terms, including for combinations whose row shows only ir21 +
            ' ir22.
            If mS.SectionClass <= 2 Then
                mCodeCheckPassed = True
            ElseIf mCC.ir21 + mCC.ir22 + mCC.ir23 <= 1 Then
                mCodeCheckPassed = True
            Else
                mCodeCheckPassed = False
            End If
        Else
            mCodeCheckPassed = False


        End If

    End Sub
    ''' <summary>
    ''' An alternative results layout that branches on the sign of the axial load instead of the
    ''' load-combination id. Negative N gets local yield, tension and bending-with-axial rows. Zero
    ''' N depends on shape and class. Positive N gets local yield, bending-with-axial and both
    ''' member buckling rows. The check passes only when all five sums are at most 1, and any sum a
    ''' branch does not compute stays 0.
    ''' </summary>
    Private Sub DisplayCodeCheckResults_old()

        Dim sum621 As Double = 0.0#, sum627 As Double = 0.0#, sum631 As Double = 0.0#, sum632 As Double = 0.0#
        Dim sum65 As Double = 0.0#
        mcolIRs = New Collection
        ' These hold the two shear ratios only for their pass marks; they do not enter the final
        ' test.
        Dim xx As Double  ' Final IR for variation 1
        Dim yy As Double ' Final IR for variation 2

        With frmMain

            .lbl_res_0.Text = "6.2.6 Shear"
            .lbl_res_1.Text = "Vz.Ed / Vz.Rd = "
            .lbl_res_2.Text = Format(mCC.ir6_17_Z, "0.00")
            xx = mCC.ir6_17_Z
            PassFail(.lblPass_Fail_0, xx)


            .lbl_res_3.Text = "Vy.Ed / Vy.Rd = "
            .lblVy_IR.Text = Format(mCC.ir6_17_Y, "0.00")
            yy = mCC.ir6_17_Y
            PassFail(.lblPass_Fail_Vy, yy)


            ' A negative axial load is treated as tension here and shown under 6.2.3 with ratio
            ' (6.5).
            If mNed < 0 Then
                sum621 = mCC.ir1 + mCC.ir2 + mCC.ir3
                AddInteractionRatio(mcolIRs, "6.2.1", sum621, "(6.2)")
                ' Page 2

                .lbl_res_4.Text = "6.2.1 General"
                .lbl_res_5.Text = "(6.2) Local yield"
                .lbl_res_6.Text = Format(mCC.ir1, "0.00") & " + "
                .lbl_res_7.Text = Format(mCC.ir2, "0.00") & " + "
                .lbl_res_8.Text = Format(mCC.ir3, "0.00") & " = "
                .lbl_res_9.Text = Format(sum621, "0.00")
                PassFail(.lblPass_Fail_1, sum621)


                .lbl_res_10.Text = "6.2.3  Tension"
                .lbl_res_11.Text = "(6.5)"
                sum65 = mCC.ir6_5
                AddInteractionRatio(mcolIRs, "6.2.3", sum65, "(6.5)")
                .lbl_res_12.Text = " N.Ed / "
                .lbl_res_13.Text = "Nt.Rd"
                .lbl_res_14.Text = ""
                .lbl_res_15.Text = Format(sum65, "0.00")
                PassFail(.lblPass_Fail_2, sum65)


                .lbl_res_16.Text = "6.2.9 Bending and axial force. (" & mCC.EqYield & ")"


                sum627 = mCC.ir21 + mCC.ir22 + mCC.ir23
                AddInteractionRatio(mcolIRs, "6.2.9", sum627, "(6.41)")
                ' When the check object reports equation 6.41, two terms are shown. Otherwise a
                ' single stress ratio fx.Ed / Fy is shown, while sum627 still holds all three
                ' terms.
                If mCC.EqYield = "6.41" Then
                    .lbl_res_17.Text = Format(mCC.ir21, "0.00") & " + "
                    .lbl_res_18.Text = Format(mCC.ir22, "0.00") & " = "
                    .lbl_res_20.Text = Format(sum627, "0.00")
                Else
                    .lbl_res_17.Text = "fx.Ed / Fy"
                    .lbl_res_18.Text = ""
                    .lbl_res_19.Text = " = "
                    .lbl_res_20.Text = Format(mCC.ir21, "0.00")
                End If

                ' The pass mark here follows ir21 alone, while sum627 is the value that enters the
                ' final test.
                PassFail(.lblPass_Fail_3, mCC.ir21)

            ElseIf mNed = 0 Then

                ' With zero axial load, hollow box and round sections are checked according to
                ' section class. All other shapes go to the member buckling checks (6.61) and
                ' (6.62).
                If (mS.Shape = "[]" Or mS.Shape = "O") Then
                    If mS.SectionClass <= 2 Then
                        sum621 = mCC.ir1 + mCC.ir2 + mCC.ir3
                        AddInteractionRatio(mcolIRs, "6.2.1", sum621, "(6.2)")
                        ' Page 2

                        .lbl_res_4.Text = "6.2.1 General"
                        .lbl_res_5.Text = "(6.2) Local yield"
                        .lbl_res_6.Text = Format(mCC.ir1, "0.00") & " + "
                        .lbl_res_7.Text = Format(mCC.ir2, "0.00") & " + "
                        .lbl_res_8.Text = Format(mCC.ir3, "0.00") & " = "
                        .lbl_res_9.Text = Format(sum621, "0.00")
                        PassFail(.lblPass_Fail_1, sum621)

                        sum627 = mCC.ir21 + mCC.ir22
                        AddInteractionRatio(mcolIRs, "6.2.9", sum627, "(6.41)")

                        .lbl_res_10.Text = "6.2.9  Bending and axial"
                        .lbl_res_11.Text = "(6.41)"
                        .lbl_res_13.Text = Format(mCC.ir21, "0.00") & " + "
                        .lbl_res_14.Text = Format(mCC.ir22, "0.00") & " = "
                        .lbl_res_15.Text = Format(sum627, "0.00")
                        PassFail(.lblPass_Fail_2, sum627)


                    ElseIf mS.SectionClass = 3 Then


                        sum621 = mCC.ir1 + mCC.ir2 + mCC.ir3
                        AddInteractionRatio(mcolIRs, "6.2.1", sum621, "(6.2)")
                        ' Page 2

                        .lbl_res_4.Text = "6.2.1 General"
                        .lbl_res_5.Text = "(6.2) Local yield"
                        .lbl_res_6.Text = Format(mCC.ir1, "0.00") & " + "
                        .lbl_res_7.Text = Format(mCC.ir2, "0.00") & " + "
                        .lbl_res_8.Text = Format(mCC.ir3, "0.00") & " = "
                        .lbl_res_9.Text = Format(sum621, "0.00")
                        PassFail(.lblPass_Fail_1, sum621)

                        ' Class 3 hollow sections use the single stress ratio ir21 as (6.42).
                        sum627 = mCC.ir21
                        AddInteractionRatio(mcolIRs, "6.2.9", sum627, "(6.42)")

                        .lbl_res_10.Text = "6.2.9  Bending and axial (class 3)"
                        .lbl_res_11.Text = "(6.42)"
                        .lbl_res_12.Text = ""
                        .lbl_res_13.Text = mchrSigma & "x.Ed /"
                        .lbl_res_14.Text = " fy = "
                        .lbl_res_15.Text = Format(sum627, "0.00")
                        PassFail(.lblPass_Fail_2, sum627)
                    Else
                        sum627 = mCC.ir21 + mCC.ir22 + mCC.ir23
                        AddInteractionRatio(mcolIRs, "6.2.9", sum627, "(6.44)")

                        .lbl_res_10.Text = "6.2.9  Bending and axial  (class 4)"
                        .lbl_res_11.Text = "(6.44)"
                        .lbl_res_12.Text = mCC.ir21.ToString("0.00") & " + "
                        .lbl_res_13.Text = mCC.ir22.ToString("0.00") & " + "
                        .lbl_res_14.Text = mCC.ir23.ToString("0.00") & " = "
                        .lbl_res_15.Text = Format(sum627, "0.00")
                        PassFail(.lblPass_Fail_2, sum627)
                    End If
                Else
                    sum621 = mCC.ir1 + mCC.ir2 + mCC.ir3
                    AddInteractionRatio(mcolIRs, "6.2.1", sum621, "(6.2)")
                    ' Page 2

                    .lbl_res_4.Text = "6.2.1 General"
                    .lbl_res_5.Text = "(6.2) Local yield"
                    .lbl_res_6.Text = Format(mCC.ir1, "0.00") & " + "
                    .lbl_res_7.Text = Format(mCC.ir2, "0.00") & " + "
                    .lbl_res_8.Text = Format(mCC.ir3, "0.00") & " = "
                    .lbl_res_9.Text = Format(sum621, "0.00")
                    PassFail(.lblPass_Fail_1, sum621)


                    sum631 = mCC.ir4 + mCC.ir5 + mCC.ir6
                    AddInteractionRatio(mcolIRs, "6.3.3 1", sum631, "(6.61)")

                    .lbl_res_16.Text = "6.3.3 Bending and axial (6.61)"
                    .lbl_res_17.Text = Format(mCC.ir4, "0.00") & " + "
                    .lbl_res_18.Text = Format(mCC.ir5, "0.00") & " + "
                    .lbl_res_19.Text = Format(mCC.ir6, "0.00") & " = "
                    .lbl_res_20.Text = Format(sum631, "0.00")
                    PassFail(.lblPass_Fail_3, sum631)


                    sum632 = mCC.ir7 + mCC.ir8 + mCC.IR9
                    AddInteractionRatio(mcolIRs, "6.3.3 2", sum632, "(6.62)")

                    .lbl_res_21.Text = "6.3.3 Bending and axial (6.62)"
                    .lbl_res_22.Text = Format(mCC.ir7, "0.00") & " + "
                    .lbl_res_23.Text = Format(mCC.ir8, "0.00") & " + "
                    .lbl_res_24.Text = Format(mCC.IR9, "0.00") & " = "
                    .lbl_res_25.Text = Format(sum632, "0.00")
                    PassFail(.lblPass_Fail_4, sum632)
                End If

            Else

                sum621 = mCC.ir1 + mCC.ir2 + mCC.ir3
                AddInteractionRatio(mcolIRs, "6.2.1", sum621, "(6.2)")
                ' Page 2

                .lbl_res_4.Text = "6.2.1 General"
                .lbl_res_5.Text = "(6.2) Local yield"
                .lbl_res_6.Text = Format(mCC.ir1, "0.00") & " + "
                .lbl_res_7.Text = Format(mCC.ir2, "0.00") & " + "
                .lbl_res_8.Text = Format(mCC.ir3, "0.00") & " = "
                .lbl_res_9.Text = Format(sum621, "0.00")
                PassFail(.lblPass_Fail_1, sum621)


                .lbl_res_10.Text = "6.2.9 Bending and axial force. "
                .lbl_res_11.Text = "(" & mCC.EqYield & ")"



                sum627 = mCC.ir21 + mCC.ir22 + mCC.ir23
                ' Recorded with reference "(6.41)" whichever equation the check object used.
                AddInteractionRatio(mcolIRs, "6.2.9", sum627, "(6.41)")
                If mCC.EqYield = "6.41" Then
                    .lbl_res_13.Text = Format(mCC.ir21, "0.00") & " + "
                    .lbl_res_14.Text = Format(mCC.ir22, "0.00") & " = "
                    .lbl_res_15.Text = Format(sum627, "0.00")
                Else
                    .lbl_res_12.Text = Format(mCC.ir21, "0.00") & " + "
                    .lbl_res_13.Text = Format(mCC.ir22, "0.00") & " + "
                    .lbl_res_14.Text = Format(mCC.ir23, "0.00") & " = "
                    .lbl_res_15.Text = Format(sum627, "0.00")
                End If
                PassFail(.lblPass_Fail_2, sum627)

                sum631 = mCC.ir4 + mCC.ir5 + mCC.ir6
                AddInteractionRatio(mcolIRs, "6.3.3 1", sum631, "(6.61)")

                .lbl_res_16.Text = "6.3.3 Bending and axial (6.61)"
                .lbl_res_17.Text = Format(mCC.ir4, "0.00") & " + "
                .lbl_res_18.Text = Format(mCC.ir5, "0.00") & " + "
                .lbl_res_19.Text = Format(mCC.ir6, "0.00") & " = "
                .lbl_res_20.Text = Format(sum631, "0.00")
                PassFail(.lblPass_Fail_3, sum631)


                sum632 = mCC.ir7 + mCC.ir8 + mCC.IR9
                AddInteractionRatio(mcolIRs, "6.3.3 2", sum632, "(6.62)")

                .lbl_res_21.Text = "6.3.3 Bending and axial (6.62)"
                .lbl_res_22.Text = Format(mCC.ir7, "0.00") & " + "
                .lbl_res_23.Text = Format(mCC.ir8, "0.00") & " + "
                .lbl_res_24.Text = Format(mCC.IR9, "0.00") & " = "
                .lbl_res_25.Text = Format(sum632, "0.00")
                PassFail(.lblPass_Fail_4, sum632)

            End If

        End With

        ' Example: sum621 = 0.90 with sum631 = 1.02 fails, even if every other sum passes.
        If sum621 <= 1 And sum627 <= 1 And sum631 <= 1 And sum632 <= 1 And sum65 <= 1 Then
            mCodeCheckPassed = True
        Else

            mCodeCheckPassed = False

        End If


    End Sub
    ''' <summary>
    ''' The sentinel text "CLEAR", in any letter case, resets the label. Any other text replaces the
    ''' label's content with a yellow, boxed message.
    ''' </summary>
    Private Sub DisplayErrorMessage(ByRef lbl As Windows.Forms.Label, ByRef txt As String)
        If UCase(txt) = "CLEAR" Then
            lbl.BackColor = System.Drawing.SystemColors.Control
            lbl.BorderStyle = Windows.Forms.BorderStyle.None
            lbl.Text = ""
        Else
            lbl.BackColor = Color.Yellow
            lbl.ForeColor = Color.Black
            lbl.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
            lbl.Text = txt
        End If

    End Sub
    ''' <summary>
    ''' Unlike DisplayErrorMessage, each message is appended with a line break, so warnings
    ''' accumulate until a "CLEAR" call.
    ''' </summary>
    Private Sub DisplayWarning(ByRef lbl As Windows.Forms.Label, ByRef txt As String)
        If UCase(txt) = "CLEAR" Then
            lbl.BackColor = System.Drawing.SystemColors.Control
            lbl.BorderStyle = Windows.Forms.BorderStyle.None
            lbl.Text = ""
        Else
            lbl.BackColor = Color.Yellow
            lbl.ForeColor = Color.Black
            lbl.BorderStyle = Windows.Forms.BorderStyle.Fixed3D
            lbl.Text = lbl.Text & txt & vbCrLf
        End If
    End Sub
    ''' <summary>
    ''' Clears the error list and tests input the check object relies on; only C1 is tested.
    ''' DataError comes back True when a test fails, so RecalculateAll can stop before any
    ''' calculation.
    ''' </summary>
    Private Sub CheckInputData(ByRef DataError As Boolean)
        DataError = False
        DisplayListError(frmMain.lstErrors, "clear")

        ' Boundary: C1 = 0.5 is rejected and C1 = 0.51 is accepted.
        If mC1LTB <= 0.5 Then
            DisplayListError(frmMain.lstErrors, "C1 is <= 0.5")
            DataError = True
            Beep()
        End If


    End Sub
    ''' <summary>
    ''' The order matters: input checks, unit conversion, yield resolution, a new check object,
    ''' CodeCheck, copying the calculation text and finally display. Display reads the check object
    ''' and so must come last. Any early exit leaves the previous check object and screen content
    ''' unchanged.
    ''' </summary>
    Sub RecalculateAll()
        Dim DataError As Boolean
        Dim msg As String = ""
        Dim Yield As New cSteelYield

        ' Clearing here means errors from the last run disappear even when this run stops at its
        ' first test.
        DisplayListError(frmMain.lstErrors, "CLEAR")


        Call CheckInputData(DataError)
        If DataError = True Then Exit Sub

        ' Clear data display and warnings
        mCalcDetails = ""

        Dim NADerror As String = ""
        ' Sections held in inches are converted before the yield lookup, which takes mm, and
        ' before the check object receives mS. A copy is converted, so the caller's section
        ' keeps its units.
        If mS.Units = "inch" Then mS = mS.CopySection() : mS.ConvertUnits(NADerror)

        If mIsUserFy = True Then
            ' The accepted user range is above 100 and up to 800: 100 is rejected, 355 and 800 are
            ' accepted, and 800.5 is rejected.
            If mFy <= 100 Or mFy > 800 Then
                DisplayListError(frmMain.lstErrors, "Fy is < 100  or > 800")
                Exit Sub
            End If
        Else ' Lookup the yield based on the material grade and the min thickness

            Yield = New cSteelYield
            Yield.OutputUnits = mUnits
            Yield.Grade = mGrade
            ' The thickness that governs the yield lookup is the wall for round tubes and the
            ' flange for all other shapes. It is converted to Single for cSteelYield.
            Select Case mS.Shape
                Case "O"
                    Yield.thickness = CSng(mS.tweb)
                Case Else
                    Yield.thickness = CSng(mS.Tflange)

            End Select

            ' The code string picks the thickness table. Any other string shows a message but
            ' continues with mFy as passed to InputData, which then meets the zero test below.
            Select Case mSteelThicknesscode

                Case "US"
                    mFy = Yield.FyByMaterialCode("AISC")

                Case "EN"

                    mFy = Yield.FyByMaterialCode("EN10025")

                Case "BS"

                    mFy = Yield.FyByMaterialCode("BS5950_2000")

                Case "NK"

                    mFy = Yield.FyByMaterialCode("NORSOK")

                Case Else
                    MsgBox("Steel Fy by thickness not set.", MsgBoxStyle.Critical)

            End Select

            ' A zero from the lookup means no table value exists for that grade and thickness. The
            ' run stops here, before the check object is built.
            If mFy = 0 Then
                msg = "A steel thickness is greater then EN 10025-2:2019 Table 7." & vbCrLf & _
                      " Specify your design value of Fy in the User Fy input box"
                MsgBox(msg, MsgBoxStyle.Critical, "Steel thickness error")
                Exit Sub

            End If


        End If
        Call CreateCodeCheckObject()

        ' CodeCheck must run before CalcDetails or any result property is read.
        Call mCC.CodeCheck()
        mCalcDetails = mCC.CalcDetails


        Call DisplayResults()

    End Sub

    ''' <summary>
    ''' Builds a new check object each run and copies every stored input into it, converting loads
    ''' from kN and kNm to N and N·mm. The section's Fabricated flag is set first so the check
    ''' object sees it alongside Rolled and Welded.
    ''' </summary>
    Private Sub CreateCodeCheckObject()

        mCC = New cEurocode3_2005

        If mWelded Then mS.Fabricated = True Else mS.Fabricated = False
        With mCC

            ' The section is assigned after the unit conversion and the Fabricated flag, so both
            ' are in place when CodeCheck runs.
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
            .LcolTorsion = mLcolTorFlex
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

            ' Axial force: 250 kN becomes 250,000 N. Unlike the moments, its sign is kept, so
            ' compression and tension both pass through.
            .Pdaxial = mNed * 1000
            ' Moments need 1,000,000 because two scalings apply: kilonewtons to newtons and metres
            ' to millimetres. 1 kNm = 1000 N × 1000 mm. The check's ratios are written for positive
            ' moments, so a moment of either sign goes in as its magnitude.
            .MdMajor = Math.Abs(mMyed) * 1000000.0#
            .MdMinor = Math.Abs(mMzed) * 1000000.0#
            ' Shear forces are scaled by 1000 like the axial force and also keep their sign.
            .VSd = mVed * 1000.0#
            .VyEd = mVyEd * 1000

            .Use_6_3_1_2__4_COL = mIs_Use_6312_4
            .Use_6_3_2_2__4_LTB = mIs_Use_6322_4

        End With

    End Sub

    '
    '   INPUT DATA
    '
    Public Sub SaveInputData(ByVal fname As String)
        ' Writes a plain-text record: two header lines starting with "*", the section ID and
        ' properties one per line, then labelled lines for lengths, loads and Fy. FreeFile
        ' supplies an unused file number for this output.
        Dim s As String
        Dim fil As Short
        fil = FreeFile()
        FileOpen(fil, fname, OpenMode.Output)
        With mS

            PrintLine(fil, "* file = " & fname)
            PrintLine(fil, "* data -EC3 ")
            PrintLine(fil, .ID)
            ' TAB(11) places the rolled flag from column 11 on the descriptor line.
            PrintLine(fil, .Descriptor, TAB(11), mRolled)
            PrintLine(fil, .Shape)
            PrintLine(fil, .Depth)
            PrintLine(fil, .Bflange)
            PrintLine(fil, .Tflange)
            PrintLine(fil, .tweb)
            PrintLine(fil, .Area)
            PrintLine(fil, .Ixx)
            PrintLine(fil, .Iyy)
            PrintLine(fil, .Sxx)
            PrintLine(fil, .Syy)
            PrintLine(fil, .Jtorsion)
            PrintLine(fil, .Iwarping)

        End With

        PrintLine(fil, "Lb     = " & mLb)
        PrintLine(fil, "Lyy    = " & mLcolMajor)
        PrintLine(fil, "Lzz    = " & mLcolMinor)
        ' Writes the label with no value after it.
        PrintLine(fil, "ASF    = ")

        PrintLine(fil, "* loads ")
        PrintLine(fil, "Nsd    = " & mNed)
        PrintLine(fil, "MySd   = " & mMyed)
        PrintLine(fil, "MzSd   = " & mMzed)
        PrintLine(fil, "Vsd    = " & mVed)


        ' The Fy written is the one in use after any table lookup, which is not necessarily the
        ' entered value.
        PrintLine(fil, "Fy     = " & mFy)
        FileClose(fil)

    End Sub
    '
    '   PRINTOUT
    '
    Public Sub PrintOutput(ByVal dlgPrint As PrintDialog, ByVal dlgPrintPreview As PrintPreviewDialog, _
                           ByVal IsPrintPreview As Boolean)

        ' Asks for a printer, then either shows a preview or prints directly. Cancelling either
        ' the printer dialog or the calc-sheet data prompt stops before any page handler is
        ' attached.
        Dim pd As Drawing.Printing.PrintDocument
        Dim Response As DialogResult

        Dim blnBack As Boolean


        pd = New Drawing.Printing.PrintDocument

        pd.PrintController = New Drawing.Printing.StandardPrintController  ' this stops the printing dialog box

        Response = dlgPrint.ShowDialog
        If Response = DialogResult.OK Then
            pd.PrinterSettings.PrinterName = dlgPrint.PrinterSettings.PrinterName
            ' Margins are given in hundredths of an inch.
            pd.DefaultPageSettings.Margins = New Drawing.Printing.Margins(40, 10, 15, 10)
            pd.OriginAtMargins = True
        Else
            pd = Nothing
            Exit Sub

        End If


        If Not General1.AskCalcSheetData() Then Exit Sub
        ' The handler is attached for this call only and detached after the preview closes or
        ' Print returns, so repeated calls never stack handlers.
        AddHandler pd.PrintPage, AddressOf Print_Output

        If IsPrintPreview Then
            ' The preview renders its pages through the same PrintPage handler, so the handler can
            ' be removed only after ShowDialog returns.
            dlgPrintPreview.Document = pd
            dlgPrintPreview.UseAntiAlias = True
            dlgPrintPreview.WindowState = FormWindowState.Maximized
            dlgPrintPreview.ShowDialog()
        Else
            pd.Print()
        End If
        RemoveHandler pd.PrintPage, AddressOf Print_Output

    End Sub

    ''' <summary>
    ''' Draws one page: header, title, loads, section data, resistances, code check results and
    ''' three footer lines. HasMorePages is never set, so the output is always a single page. Each
    ''' block takes y by reference and returns it below itself, so the call order sets the layout.
    ''' </summary>
    Public Sub Print_Output(ByVal sender As System.Object, ByVal e As Drawing.Printing.PrintPageEventArgs)

        ' This handler is for all codes

        ' Font Suff
        Dim printFont As Font
        Dim printFontB As Font
        Dim lineheight As Single
        Dim footerlineheight As Single

        ' Print coords
        Dim startpoint As SizeF
        Dim colWidth As Integer
        ' Cols
        Dim col1 As Integer, col2 As Single, col3 As Single, col4 As Single, _
            col5 As Single, col6 As Single, col7 As Single, col8 As Single, _
            col9 As Single, col10 As Single
        ' Starting y for the first line, placed below the header area drawn by
        ' PrintCalcSheetHeaderNET.
        Dim ydefault As Single = 170

        ' When the header routine returns False, nothing else is drawn on the page.
        If General1.PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then

        Else
            Exit Sub
        End If

        ' Column PrintFont and spacing
        colWidth = e.MarginBounds.Width / 10
        col1 = e.MarginBounds.X

        col2 = col1 + colWidth
        col3 = col1 + 2 * colWidth
        col4 = col1 + 3 * colWidth
        col5 = col1 + 4 * colWidth
        col6 = col1 + 5 * colWidth
        col7 = col1 + 6 * colWidth
        col8 = col1 + 7 * colWidth
        col9 = col1 + 8 * colWidth
        col10 = col1 + 9 * colWidth

        ' Courier New is fixed-width, which keeps hand-padded labels such as "Nt.Rd   =" aligned.
        printFont = New Font("Courier New", 10, FontStyle.Regular)
        printFontB = New Font("Courier New", 10, FontStyle.Bold)
        lineheight = printFont.GetHeight(e.Graphics)
        startpoint.Height = e.MarginBounds.Y
        startpoint.Width = e.MarginBounds.X


        Dim Y As Single = ydefault

        e.Graphics.DrawString(mCC.Title, printFontB, Brushes.Black, col1, Y)
        Y = Y + lineheight

        PrintLoadData(e, Y)

        PrintSectionData(e, Y)

        PrintDesignResistances(e, Y)

        PrintcodeCheckResults(e, Y)



        footerlineheight = printFont.GetHeight(e.Graphics)
        ' Footers are placed from the bottom margin upward: the start is four line heights up and
        ' three lines are drawn, leaving one spare line.
        Y = e.MarginBounds.Bottom - 4 * footerlineheight

        e.Graphics.DrawString(General1.Footer1, printFont, Brushes.Black, e.MarginBounds.Left, Y)
        Y = Y + footerlineheight
        e.Graphics.DrawString(General1.Footer2, printFont, Brushes.Black, e.MarginBounds.Left, Y)
        Y = Y + footerlineheight
        e.Graphics.DrawString(General1.Footer3, printFont, Brushes.Black, e.MarginBounds.Left, Y)

        ' Fonts are created per page and disposed here; each helper does the same with its own
        ' fonts.
        printFont.Dispose()
        printFontB.Dispose()
    End Sub
    ''' <summary>
    ''' Prints the resistances in three columns (col1, col4 and col7), then leaves a blank line. The
    ''' values are read from the check object and only formatted here.
    ''' </summary>
    Private Sub PrintDesignResistances(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)
        ' Cols
        Dim colWidth As Integer
        Dim col1 As Integer, col2 As Single, col3 As Single, col4 As Single, _
            col5 As Single, col6 As Single, col7 As Single, col8 As Single, _
            col9 As Single, col10 As Single

        Dim printFont As Font
        Dim printFontB As Font
        Dim lineheight As Single
        Dim startpoint As SizeF


        ' Column PrintFont and spacing
        colWidth = e.MarginBounds.Width / 10
        col1 = e.MarginBounds.X

        col2 = col1 + colWidth
        col3 = col1 + 2 * colWidth
        col4 = col1 + 3 * colWidth
        col5 = col1 + 4 * colWidth
        col6 = col1 + 5 * colWidth
        col7 = col1 + 6 * colWidth
        col8 = col1 + 7 * colWidth
        col9 = col1 + 8 * colWidth
        col10 = col1 + 9 * colWidth

        printFont = New Font("Courier New", 10, FontStyle.Regular)
        printFontB = New Font("Courier New", 10, FontStyle.Bold)
        lineheight = printFont.GetHeight(e.Graphics)
        startpoint.Height = e.MarginBounds.Y
        startpoint.Width = e.MarginBounds.X

        e.Graphics.DrawString("Section Design Resistances   (kN, kNm)", printFontB, Brushes.Black, col1, y)
        y = y + lineheight
        e.Graphics.DrawString("Nt.Rd   = " & Format(mCC.NtRd, "0.00"), printFont, Brushes.Black, col1, y)
        e.Graphics.DrawString("Nby.Rd  = " & Format(mCC.NbyRd, "0.00"), printFont, Brushes.Black, col4, y)
        e.Graphics.DrawString("Nbz.Rd  = " & Format(mCC.NbzRd, "0.00"), printFont, Brushes.Black, col7, y)
        y = y + lineheight
        e.Graphics.DrawString("Mply.Rd = " & Format(mCC.MplyRd, "0.00"), printFont, Brushes.Black, col1, y)
        e.Graphics.DrawString("Mplz.Rd = " & Format(mCC.MplzRd, "0.00"), printFont, Brushes.Black, col4, y)
        e.Graphics.DrawString("Mby.Rd  = " & Format(mCC.MbyRd, "0.00"), printFont, Brushes.Black, col7, y)
        y = y + lineheight
        e.Graphics.DrawString("Mcy.Rd  = " & Format(mCC.McyRd, "0.00"), printFont, Brushes.Black, col1, y)
        e.Graphics.DrawString("Mcz.Rd  = " & Format(mCC.MczRd, "0.00"), printFont, Brushes.Black, col4, y)
        y = y + lineheight
        e.Graphics.DrawString("Vz.Rd   = " & Format(mCC.VczRd, "0.00"), printFont, Brushes.Black, col1, y)
        e.Graphics.DrawString("Vy.Rd   = " & Format(mCC.VcyRd, "0.00"), printFont, Brushes.Black, col4, y)
        y = y + 2 * lineheight
        printFont.Dispose()
        printFontB.Dispose()
    End Sub
    ''' <summary>
    ''' Prints the factors used and notes when column or lateral torsional buckling may be ignored.
    ''' It then prints the shear ratios, a class 3 or 4 cross-section line, the combination rows
    ''' from PrintIRs and finally the verdict.
    ''' </summary>
    Private Sub PrintcodeCheckResults(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)

        ' Cols
        Dim colWidth As Integer
        Dim col1 As Integer, col2 As Single, col3 As Single, col4 As Single, _
           col5 As Single, col6 As Single, col7 As Single, col8 As Single, _
           col9 As Single, col10 As Single

        Dim printFont As Font
        Dim printFontB As Font
        Dim printFontI As Font
        Dim printFontBU As Font
        Dim lineheight As Single
        Dim txt As String
        Dim IR_y As Double
        Dim IR_z As Double
        Dim IR_LTB_1 As Double
        Dim IR_LTB_2 As Double
        Dim IR_final As Double
        Dim startpoint As SizeF
        Dim IRsum As Double


        ' Column PrintFont and spacing
        colWidth = e.MarginBounds.Width / 10
        col1 = e.MarginBounds.X

        col2 = col1 + colWidth
        col3 = col1 + 2 * colWidth
        col4 = col1 + 3 * colWidth
        col5 = col1 + 4 * colWidth
        col6 = col1 + 5 * colWidth
        col7 = col1 + 6 * colWidth
        col8 = col1 + 7 * colWidth
        col9 = col1 + 8 * colWidth
        col10 = col1 + 9 * colWidth

        printFont = New Font("Courier New", 10, FontStyle.Regular)
        printFontB = New Font("Courier New", 10, FontStyle.Bold)
        printFontI = New Font("Courier New", 10, FontStyle.Italic)
        printFontBU = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)
        lineheight = printFont.GetHeight(e.Graphics)
        startpoint.Height = e.MarginBounds.Y
        startpoint.Width = e.MarginBounds.X

        e.Graphics.DrawString("Code check results", printFontB, Brushes.Black, col1, y)
        y = y + lineheight

        e.Graphics.DrawString("NAD factors:", printFont, Brushes.Black, col1, y)
        ' The factors are read back from the check object, so they show what the check actually
        ' used.
        e.Graphics.DrawString("ɣ.M0 = " & Format(mCC.GammaM0, "0.00"), printFont, Brushes.Black, col4, y)
        e.Graphics.DrawString("ɣ.M1 = " & Format(mCC.GammaM1, "0.00"), printFont, Brushes.Black, col6, y)
        e.Graphics.DrawString("ɳ = " & Format(mCC.Neta, "0.00"), printFont, Brushes.Black, col8, y)
        y = y + lineheight

        e.Graphics.DrawString("Equivalent moment factors:", printFont, Brushes.Black, col1, y)
        e.Graphics.DrawString("CmLT = " & mCmLT, printFont, Brushes.Black, col4, y)
        e.Graphics.DrawString("Cmy = " & mCmy, printFont, Brushes.Black, col6, y)
        e.Graphics.DrawString("Cmz = " & mCmz, printFont, Brushes.Black, col8, y)
        y = y + lineheight

        e.Graphics.DrawString("Buckling moment factors:", printFont, Brushes.Black, col1, y)
        e.Graphics.DrawString("C1 = " & mC1LTB, printFont, Brushes.Black, col4, y)
        e.Graphics.DrawString("C2 = " & mC2LTB, printFont, Brushes.Black, col6, y)
        e.Graphics.DrawString("kc = " & mkcLTB, printFont, Brushes.Black, col8, y)
        y = y + lineheight

        If mCC.c6_3_1_2_ColumnBucklingCheckIsRequired = False Then
            e.Graphics.DrawString("6.3.1.2(4) Col buckling effects may be ignored", printFont, Brushes.Black, col1, y)
            y = y + lineheight
        End If

        If (mCC.c6_3_2_2_LTBcheckIsRequired = False) Then
            e.Graphics.DrawString("6.3.2.2(4) LTB effects may be ignored", printFont, Brushes.Black, col1, y)
            y = y + lineheight
        End If


        ' Calc single value Ints Shear
        y = y + lineheight
        e.Graphics.DrawString("6.2.6 Shear", printFontI, Brushes.Black, col1, y)
        y = y + lineheight
        e.Graphics.DrawString("Vz.Ed / Vz.Rd = " & Format(mCC.ir6_17_Z, "0.00"), printFont, Brushes.Black, col1, y)
        e.Graphics.DrawString("Vy.Ed / Vy.Rd = " & Format(mCC.ir6_17_Y, "0.00"), printFont, Brushes.Black, col6, y)

        y = y + 2 * lineheight


        ' For class 3 and 4 sections only ir21 is printed; classes 1 and 2 print nothing here.
        Select Case mS.SectionClass

            Case 3 ' Elastic slenderness
                e.Graphics.DrawString("6.2.9.2 Class 3 cross-section", printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.42)", printFont, Brushes.Black, col1, y)
                txt = Format(mCC.ir21, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + 2 * lineheight

            Case 4 ' Non elastic slenderness
                e.Graphics.DrawString("6.2.9.3 Class 4 cross-section", printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.43)", printFont, Brushes.Black, col1, y)
                txt = Format(mCC.ir21, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + 2 * lineheight

        End Select

        PrintIRs(e, y)

        ' Print the final passed or not
        y = y + 2 * lineheight
        ' The verdict comes from mCodeCheckPassed as last set by the screen routine; it is not
        ' recomputed for printing.
        If mCodeCheckPassed Then
            e.Graphics.DrawString("Section O.K.    use  " & mS.UserDescription, printFontBU, Brushes.Black, col5, y)
        Else
            e.Graphics.DrawString("Section fails", printFontBU, Brushes.Black, col5, y)
        End If

        printFont.Dispose()
        printFontB.Dispose()
        printFontI.Dispose()
        printFontBU.Dispose()
    End Sub
    ''' <summary>
    ''' Prints the combination-specific ratios using the same case list as DisplayCodeCheckResults,
    ''' recomputing each sum locally. It changes neither mcolIRs nor mCodeCheckPassed, and ids not
    ''' listed print nothing.
    ''' </summary>
    Private Sub PrintIRs(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)

        ' Cols
        Dim colWidth As Integer
        Dim col1 As Integer, col2 As Single, col3 As Single, col4 As Single, _
           col5 As Single, col6 As Single, col7 As Single, col8 As Single, _
           col9 As Single, col10 As Single

        Dim printFont As Font
        Dim printFontB As Font
        Dim printFontI As Font
        Dim printFontBU As Font
        Dim lineheight As Single
        Dim startpoint As SizeF
        Dim txt As String
        Dim IRsum As Double


        ' Column PrintFont and spacing
        colWidth = e.MarginBounds.Width / 10
        col1 = e.MarginBounds.X

        col2 = col1 + colWidth
        col3 = col1 + 2 * colWidth
        col4 = col1 + 3 * colWidth
        col5 = col1 + 4 * colWidth
        col6 = col1 + 5 * colWidth
        col7 = col1 + 6 * colWidth
        col8 = col1 + 7 * colWidth
        col9 = col1 + 8 * colWidth
        col10 = col1 + 9 * colWidth

        printFont = New Font("Courier New", 10, FontStyle.Regular)
        printFontB = New Font("Courier New", 10, FontStyle.Bold)
        printFontI = New Font("Courier New", 10, FontStyle.Italic)
        printFontBU = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)
        lineheight = printFont.GetHeight(e.Graphics)
        startpoint.Height = e.MarginBounds.Y
        startpoint.Width = e.MarginBounds.X



        ' Loading descriptionand axial design load
        Dim LoadingID As Integer = mCC.LoadCombination
        Dim LoadingDesc As String = mCC.LoadCombinationDescription

        Select Case LoadingID '

            Case 20 '"1.35G + 1.5Q + 0.9 * (My + Mz)"
                e.Graphics.DrawString("Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.5)+(6.12Y)+(6.12Z)", printFontI, Brushes.Black, col1, y)
                ' Example: 0.20, 0.50 and 0.25 print as "0.20 + 0.50 + 0.25 = 0.95" at col6.
                Dim IR As Double = mCC.ir6_5 + mCC.ir6_12_Y + mCC.ir6_12_Z
                txt = Format(mCC.ir6_5, "0.00") & " + " & Format(mCC.ir6_12_Y, "0.00") & " + " & _
                      Format(mCC.ir6_12_Z, "0.00") & " = " & Format(IR, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight

            Case 21 ' "1.35G + 1.5Q + 0.6 * (My + Mz)" 
                e.Graphics.DrawString("Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.12Y)+(6.12Z)", printFontI, Brushes.Black, col1, y)
                Dim IR As Double = mCC.ir6_12_Y + mCC.ir6_12_Z
                txt = Format(mCC.ir6_12_Y, "0.00") & " + " & Format(mCC.ir6_12_Z, "0.00") & " = " & _
                      Format(IR, "0.00")
                txt = Format(txt, "")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight

            Case 1 ' Comb 1.35 G + 1.5Q + 0.5 (My.Ed + Mz.Ed) + N.Ed"
                e.Graphics.DrawString("Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.5)+(6.54)+(6.12)", printFontI, Brushes.Black, col1, y)
                Dim IR As Double = mCC.ir6_5 + mCC.ir6_54 + mCC.ir6_12_Z
                txt = Format(mCC.ir6_5, "0.00") & " + " & Format(mCC.ir6_54, "0.00") & " + " & Format(mCC.ir6_12_Z, "0.00") & " = " & Format(IR, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight

            Case 2 ' Comb 1.35 G + 0.75Q"
                e.Graphics.DrawString("6.2.9.1 Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.41)", printFontI, Brushes.Black, col1, y)
                Dim IR As Double = mCC.ir21 + mCC.ir22
                txt = Format(mCC.ir21, "0.00") & " + " & Format(mCC.ir22, "0.00") & " = " & Format(IR, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight

            Case 3 ' 1.35G + 1.5Q - 
                e.Graphics.DrawString("Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.5)    Nt.Ed/Nt.Rd", printFontI, Brushes.Black, col1, y)
                Dim IR As Double = mCC.ir6_5
                txt = Format(IR, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight

            Case 4, 5 ' 4.Bending about the major and minor axes"
                e.Graphics.DrawString("6.3.3 Bending and axial", printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                txt = "CmLT = " & Format(mCmLT, "0.00") & "    Cmy = " & Format(mCmy, "0.00") & "    Cmz = " & Format(mCmz, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col1, y)
                y = y + 2 * lineheight

                Dim IR_A As Double = mCC.ir4 + mCC.ir5 + mCC.ir6
                e.Graphics.DrawString(" (6.61)", printFont, Brushes.Black, col1, y)
                txt = Format(mCC.ir4, "0.00") & " + " & Format(mCC.ir5, "0.00") & " + " & Format(mCC.ir6, "0.00") & _
                      " = " & Format(IR_A, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight

                Dim IR_B As Double = mCC.ir7 + mCC.ir8 + mCC.IR9
                e.Graphics.DrawString(" (6.62)", printFont, Brushes.Black, col1, y)
                txt = Format(mCC.ir7, "0.00") & " + " & Format(mCC.ir8, "0.00") & " + " & Format(mCC.IR9, "0.00") & _
                      " = " & Format(IR_B, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight

                ' The governing value is the larger of (6.61) and (6.62), as on screen.
                IRsum = Max(IR_A, IR_B)


            Case 6, 7

                ' Without a column buckling requirement only (6.9) is printed; otherwise (6.46) is
                ' printed for both axes.
                If mCC.c6_3_1_2_ColumnBucklingCheckIsRequired = False Then
                    IRsum = mCC.ir6_9
                    e.Graphics.DrawString("6.2.4 Compression (6.9))", printFont, Brushes.Black, col1, y)
                    y = y + lineheight
                    e.Graphics.DrawString("(6.9)   N.Ed / Nc.Rd", printFont, Brushes.Black, col1, y)
                    txt = Format(mCC.ir6_9, "0.00")
                    e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                    y = y + lineheight

                Else ' Must do two cases 
                    Dim IR1 As Double = mCC.ir6_46_Y
                    e.Graphics.DrawString("6.3.1.1 Compression (6.46)", printFont, Brushes.Black, col1, y)
                    y = y + lineheight
                    e.Graphics.DrawString("N.Ed / Ncy.Rd", printFont, Brushes.Black, col1, y)
                    Dim IR_ As Double = mCC.ir6_46_Y
                    txt = IR_.ToString("0.00")
                    e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                    y = y + lineheight

                    Dim IR2 As Double = mCC.ir6_46_Z
                    e.Graphics.DrawString("6.3.1.1 Compression (6.46)", printFont, Brushes.Black, col1, y)
                    y = y + lineheight
                    e.Graphics.DrawString("N.Ed / Ncz.Rd", printFont, Brushes.Black, col1, y)
                    IR_ = mCC.ir6_46_Z
                    txt = IR_.ToString("0.00")
                    e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                    y = y + lineheight

                    IRsum = Max(IR1, IR2)

                End If

            Case 8 ' "1.35G + 1.5Q + 0.9MySd + 0.5Mz # 6.2.9.1 (6.54z) + (6.12sigy.sig)"
                e.Graphics.DrawString("Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.54) + (6.12)", printFontI, Brushes.Black, col1, y)
                Dim IR As Double = mCC.ir6_54 + mCC.ir6_12_Z
                txt = Format(mCC.ir6_54, "0.00") & " + " _
                        & Format(mCC.ir6_12_Z, "0.00") & " = " & Format(IR, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight


            Case 9 ' "1.35G + 1.5Q + 0.9 My + 0.5 MZ # 6.2.9.1 (6.41)"
                e.Graphics.DrawString("Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.41)", printFontI, Brushes.Black, col1, y)
                Dim IR As Double = mCC.ir21 + mCC.ir22
                txt = Format(mCC.ir21, "0.00") & " + " & Format(mCC.ir22, "0.00") & " = " & Format(IR, "0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight


            Case 10  ' "1.35G + 1.5Q - 0.9MySd"
                e.Graphics.DrawString("Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.54)  M.Ed / Mb.Rd", printFontI, Brushes.Black, col1, y)
                Dim IR As Double = mCC.ir6_54
                txt = IR.ToString("0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight


            Case 11

                e.Graphics.DrawString("Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.12)  Mz.Ed / Mcz.Rd ", printFontI, Brushes.Black, col1, y)
                Dim IR As Double = mCC.ir6_12_Z
                txt = IR.ToString("0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight


            Case 12
                e.Graphics.DrawString("Loading is " & LoadingDesc, printFontI, Brushes.Black, col1, y)
                y = y + lineheight
                e.Graphics.DrawString("(6.12)  My.Ed / Mcy.Rd", printFontI, Brushes.Black, col1, y)
                Dim IR As Double = mCC.ir6_12_Y
                txt = IR.ToString("0.00")
                e.Graphics.DrawString(txt, printFont, Brushes.Black, col6, y)
                y = y + lineheight

        End Select

        printFont.Dispose()
        printFontB.Dispose()
        printFontI.Dispose()
        printFontBU.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the section description with its welded or rolled state and Fy, then geometry,
    ''' properties and slenderness. Round tubes get a shorter layout with one set of values for both
    ''' axes.
    ''' </summary>
    Private Sub PrintSectionData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)

        ' Cols

        Dim colWidth As Integer
        Dim col1 As Integer, col2 As Single, col3 As Single, col4 As Single, _
           col5 As Single, col6 As Single, col7 As Single, col8 As Single, _
           col9 As Single, col10 As Single

        Dim printFont As Font
        Dim printFontB As Font
        Dim lineheight As Single
        Dim startpoint As SizeF
        Dim txt As String
        Dim Mass As Double


        ' Column PrintFont and spacing
        colWidth = e.MarginBounds.Width / 10
        col1 = e.MarginBounds.X

        col2 = col1 + colWidth
        col3 = col1 + 2 * colWidth
        col4 = col1 + 3 * colWidth
        col5 = col1 + 4 * colWidth
        col6 = col1 + 5 * colWidth
        col7 = col1 + 6 * colWidth
        col8 = col1 + 7 * colWidth
        col9 = col1 + 8 * colWidth
        col10 = col1 + 9 * colWidth

        printFont = New Font("Courier New", 10, FontStyle.Regular)
        printFontB = New Font("Courier New", 10, FontStyle.Bold)
        lineheight = printFont.GetHeight(e.Graphics)
        startpoint.Height = e.MarginBounds.Y
        startpoint.Width = e.MarginBounds.X


        ' The same density rule as on screen: 6000 mm² gives 47.1 kg/m, printed with format "0" as
        ' 47.
        Mass = mS.Area * 7850 / 1000000

        ' Grade etc
        e.Graphics.DrawString("Section data ", printFontB, Brushes.Black, col1, y)
        ' Fabricated was set from mWelded in CreateCodeCheckObject, so this line reflects the
        ' welded input of the last run.
        If mS.Fabricated Then
            txt = mS.UserDescription & "  welded"
        Else
            txt = mS.UserDescription & "  rolled"
        End If

        With mS
            ' The mass appears on this line only when the user supplied Fy; the grade line leaves
            ' it out.
            If mIsUserFy Then
                txt = txt & "    Fy =" & Format(mFy, "0.0 MPa") & "     w = " & Format(Mass, "0") & " kg/m"
            Else
                txt = txt & "    Grade : " & mGrade & "    Fy =" & Format(mFy, "0.0 MPa")
            End If
            e.Graphics.DrawString(txt, printFont, Brushes.Black, col3, y)
            y = y + lineheight

            If .Shape = "O" Then
                e.Graphics.DrawString("Dia  = " & Format(.Depth, "0.0"), printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("t.wall = " & Format(.tweb, "0.0"), printFont, Brushes.Black, col4, y)
                e.Graphics.DrawString("D / t = " & Format((.Depth / .tweb), "####.#"), printFont, Brushes.Black, col6, y)
                y = y + lineheight

                e.Graphics.DrawString("Area = " & Format(mS.Area, "###,### ") & "  mm2", printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("w = " & Format(Mass, "0"), printFont, Brushes.Black, col4, y)
                y = y + lineheight
                e.Graphics.DrawString("Ix,y = " & Format(mS.Ixx, "###0.0 "), printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("rx,y = " & Format(mS.rxx, "###0.0 "), printFont, Brushes.Black, col4, y)
                y = y + lineheight
                e.Graphics.DrawString("Wel.y,z   = " & Format(mS.Zxx, "###,###,###") & "  mm3", printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Wpl.y,z  = " & Format(mS.Sxx, "###,###,###") & "  mm3", printFont, Brushes.Black, col4, y)
                y = y + lineheight
                e.Graphics.DrawString("iy    = " & Format(.rmajor, "###0.0 "), printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Ly-y  = " & mLcolMajor, printFont, Brushes.Black, col4, y)
                ' Ly/iy is formed as in the warning check, so 6000 / 30 prints as 200.0.
                e.Graphics.DrawString("Ly/iy = " & Format((mLcolMajor / .rmajor), "###0.0 "), printFont, Brushes.Black, col7, y)
                y = y + lineheight
                e.Graphics.DrawString("iz    = " & Format(.rminor, "###0.0 "), printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Lz-z  = " & mLcolMinor, printFont, Brushes.Black, col4, y)
                e.Graphics.DrawString("Lz/iz = " & Format((mLcolMinor / .rminor), "###0.0 "), printFont, Brushes.Black, col7, y)
                y = y + lineheight


            Else 'RHS, Channel,- I , L, flat
                e.Graphics.DrawString("D = " & Format(mS.Depth, "0.0"), printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Bf = " & Format(mS.Bflange, "0.0"), printFont, Brushes.Black, col3, y)
                e.Graphics.DrawString("Tf = " & Format(mS.Tflange, "0.0"), printFont, Brushes.Black, col5, y)
                e.Graphics.DrawString("tw = " & Format(mS.tweb, "0.0"), printFont, Brushes.Black, col7, y)
                y = y + lineheight

                e.Graphics.DrawString("Area = " & Format(mS.Area, "###,### ") & " mm2", printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("w = " & Format(Mass, "0 kg/m"), printFont, Brushes.Black, col5, y)
                y = y + lineheight

                e.Graphics.DrawString("J = " & Format(mS.Jtorsion, "00.00E+00") & " mm4", printFont, Brushes.Black, col1, y)
                y = y + lineheight

                e.Graphics.DrawString("Iy      = " & Format(mS.Imajor, "###,### ") & " mm4", printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Iz = " & Format(mS.Iminor, "###,### ") & " mm4", printFont, Brushes.Black, col5, y)
                y = y + lineheight


                e.Graphics.DrawString("Wel.y   = " & Format(mS.Wely, "###,###,###") & "  mm3", printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Wel.z  = " & Format(mS.Welz, "###,###,###") & "  mm3", printFont, Brushes.Black, col5, y)
                y = y + lineheight

                e.Graphics.DrawString("Wpl.y   = " & Format(mS.Wply, "###,###,###") & "  mm3", printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Wpl.z  = " & Format(mS.Wplz, "###,###,###") & "  mm3", printFont, Brushes.Black, col5, y)

                y = y + lineheight
                e.Graphics.DrawString("Iw      =" & Format(mS.Iwarping, "00.00E+00") & " mm6", printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Lb    = " & mLb, printFont, Brushes.Black, col5, y)

                y = y + lineheight

                e.Graphics.DrawString("iy    = " & Format(.rmajor, "###0.0 "), printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Ly-y  = " & mLcolMajor, printFont, Brushes.Black, col4, y)
                e.Graphics.DrawString("Ly/iy = " & Format((mLcolMajor / .rmajor), "###0.0 "), printFont, Brushes.Black, col7, y)
                y = y + lineheight
                e.Graphics.DrawString("iz    = " & Format(.rminor, "###0.0 "), printFont, Brushes.Black, col1, y)
                e.Graphics.DrawString("Lz-z  = " & mLcolMinor, printFont, Brushes.Black, col4, y)
                e.Graphics.DrawString("Lz/iz = " & Format((mLcolMinor / .rminor), "###0.0 "), printFont, Brushes.Black, col7, y)
                y = y + lineheight


                If mS.Shape <> "O" Then
                    ' A stiffener spacing of 0 is printed as an unstiffened web.
                    If mS.WebStiffenerCentres = 0 Then
                        e.Graphics.DrawString(" Web unstiffened", printFont, Brushes.Black, col1, y)
                    Else
                        e.Graphics.DrawString(" Web stiffeners at " & mS.WebStiffenerCentres & " centres", printFont, Brushes.Black, col1, y)
                    End If
                End If
            End If
        End With
        y = y + 2 * lineheight
        printFont.Dispose()
        printFontB.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the loads exactly as entered, with their signs and in kN and kNm, not the scaled
    ''' magnitudes given to the check object.
    ''' </summary>
    Private Sub PrintLoadData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef y As Single)


        ' Cols
        Dim colWidth As Integer
        Dim col1 As Integer, col2 As Single, col3 As Single, col4 As Single, _
           col5 As Single, col6 As Single, col7 As Single, col8 As Single, _
           col9 As Single, col10 As Single

        Dim printFont As Font
        Dim printFontB As Font
        Dim lineheight As Single
        Dim startpoint As SizeF


        ' Column PrintFont and spacing
        colWidth = e.MarginBounds.Width / 10
        col1 = e.MarginBounds.X

        col2 = col1 + colWidth
        col3 = col1 + 2 * colWidth
        col4 = col1 + 3 * colWidth
        col5 = col1 + 4 * colWidth
        col6 = col1 + 5 * colWidth
        col7 = col1 + 6 * colWidth
        col8 = col1 + 7 * colWidth
        col9 = col1 + 8 * colWidth
        col10 = col1 + 9 * colWidth

        printFont = New Font("Courier New", 10, FontStyle.Regular)
        printFontB = New Font("Courier New", 10, FontStyle.Bold)
        lineheight = printFont.GetHeight(e.Graphics)
        startpoint.Height = e.MarginBounds.Y
        startpoint.Width = e.MarginBounds.X


        ' Design Loads
        y = y + lineheight
        e.Graphics.DrawString("Design loads (limit state)", printFontB, Brushes.Black, col1, y)
        y = y + lineheight
        e.Graphics.DrawString("kN", printFont, Brushes.Black, col3, y)
        e.Graphics.DrawString("kNm", printFont, Brushes.Black, col7, y)
        y = y + lineheight
        e.Graphics.DrawString("Axial load (N.Ed) = " & Format(mNed, "##,##0.00"), printFont, Brushes.Black, col1, y)
        y = y + lineheight
        e.Graphics.DrawString("Shear (Vz.Ed)     = " & Format(mVed, "##,##0.00"), printFont, Brushes.Black, col1, y)
        e.Graphics.DrawString("Moment y-y (My.Ed) = " & Format(mMyed, "##,##0.00"), printFont, Brushes.Black, col5, y)
        y = y + lineheight
        e.Graphics.DrawString("Shear (Vy.Ed)     = " & Format(mVyEd, "##,##0.00"), printFont, Brushes.Black, col1, y)
        e.Graphics.DrawString("Moment z-z (Mz.Ed) = " & Format(mMzed, "##,##0.00"), printFont, Brushes.Black, col5, y)
        y = y + 2 * lineheight

        printFont.Dispose()
        printFontB.Dispose()
    End Sub

    ''' <summary>
    ''' Starts Word through late-bound automation and opens a new document from toolkit.dot in the
    ''' application folder. It writes a header through PrintCalcSheetHeaderMSWord, then types loads,
    ''' section data, results and footers at the current selection. Because all typing goes to the
    ''' same selection, the call order below sets the document order.
    ''' </summary>
    Public Sub PrintOutputWord()

        ' This routine is for all the codes

        ' Vars
        Dim strFooter1 As String = Nothing
        Dim strFooter2 As String = Nothing
        Dim strFooter3 As String = Nothing

        ' Instantiate Word object
        mobjWord = CreateObject("Word.application", "")
        If mobjWord IsNot Nothing Then mobjWord.Visible = True
        ' Open template
        mobjDoc = mobjWord.Documents.Add(My.Application.Info.DirectoryPath & "\toolkit.dot")

        ' Do header elements
        Dim Cancelled As Boolean
        ' The header routine returns Cancelled, strFooter1, strFooter2 and strFooter3 through its
        ' arguments.
        Call PrintCalcSheetHeaderMSWord(mobjWord, frmMain.RegisteredUser, Cancelled, strFooter1, strFooter2, strFooter3, "")

        ' A cancelled header closes the new document without writing any results.
        If Cancelled Then
            mobjDoc.Close()
        Else

            With mobjWord.selection

                ' Clears inherited tab stops and sets the base font before any text is typed.
                .Paragraphs(1).tabstops.clearall
                .Font.Name = "arial"
                .Font.SIZE = 10
                .typetext(vbCrLf)

                .typetext(mCC.Title & vbCrLf)
                .typetext(vbCrLf)

                PrintDesignLoadsWord()

                ' Section Data
                PrintSectionDataWord()

                ' Code check results
                PrintCodeCheckResultsWord()

                ' The three footer lines are typed after the results, so they appear at the end
                ' of the typed text.
                .typetext(strFooter1)
                .typeparagraph

                .typetext(strFooter2)
                .typeparagraph

                .typetext(strFooter3)


            End With
        End If


    End Sub

    ' =================================================================================================
    '   Routines and functions
    ' =================================================================================================
    Public Sub PrintDesignLoadsWord()
        ' Types the design loads block. SameUnits is fixed at True, so the metric labels are
        ' always used.
        Dim UOM1 As String
        Dim UOM2 As String
        Dim UOM3 As String
        Dim IRsum As Double
        Dim tot As Double    ' Total of any variable

        Dim objSel As Object
        Dim imp As String

        Dim PrintFont As Object

        ' Do the codes we are using have the same units.
        Dim SameUnits As Boolean = True
        If SameUnits Then
            UOM3 = "m"
            UOM1 = "kN"
            UOM2 = "kn-m"
        Else
            UOM3 = "ft"
            UOM1 = "kip"
            UOM2 = "kip-in"
        End If


        objSel = mobjWord.selection
        objSel.font.bold = True
        objSel.typetext("Design loads" & vbCrLf)
        objSel.font.bold = False

        ' Word tab stop positions are in points; 72 points is one inch.
        objSel.Paragraphs.tabstops.Add(position:=72)
        objSel.Paragraphs.tabstops.Add(position:=288)

        If SameUnits Then
            objSel.typetext(vbTab & UOM1 & vbTab & "       kN-m" & vbCrLf)
        Else
            objSel.typetext(vbTab & UOM1 & vbTab & "       kip-in" & vbCrLf)
        End If
        objSel.typetext(" Axial load (N.Ed)  = " & Format(mNed, "##,##0.00") & vbTab)
        objSel.typetext(" Moment y-y (My.Ed) = " & Format(mMyed, "##,##0.00") & vbCrLf)
        ' Check that this is not just vect sum
        If mS.Shape = "O" Then
            objSel.typetext(" Shear (vect sum) = " & Format(mVed, "##,##0.00") & vbTab)
        Else
            objSel.typetext(" Shear load (Vz.Ed) = " & Format(mVed, "##,##0.00") & vbTab)
        End If
        objSel.typetext(" Moment z-z (Mz.Ed) = " & Format(mMzed, "##,##0.00") & vbCrLf & vbCrLf)

        objSel = Nothing

    End Sub


    ''' <summary>
    ''' Types the effective lengths, then the section description, fabrication state, Fy and
    ''' geometry, using the same shape split as the printout.
    ''' </summary>
    Private Sub PrintSectionDataWord()

        Dim UOM1 As String
        Dim UOM2 As String
        Dim UOM3 As String
        Dim UOM4 As String
        Dim UOM5 As String
        Dim UOM6 As String
        Dim UOM7 As String
        Dim IRsum As Double
        Dim tot As Double    ' Total of any variable
        Dim Mass As Double    ' Total of any variable
        Dim objSel As Object
        Dim imp As String
        Dim fy As String
        Dim txt As String

        Dim PrintFont As Object
        Dim SameUnits As Boolean = True
        If SameUnits Then
            UOM3 = "mm"
            UOM1 = " mm2"
            UOM2 = " mm3"
            UOM4 = " mm4"
            UOM5 = " mm6"
            fy = " MPa"
            ' Mass from the area in mm² and 7850 kg/m³: 6000 mm² gives 47 kg/m after format "0".
            txt = "w = " & Format(mS.Area / 1000000 * 7850, "0") & " kg/m"
        Else
            UOM3 = "in"
            UOM1 = " in2"
            UOM2 = " in3"
            UOM4 = " in4"
            UOM5 = " in6"
            fy = " ksi"
            txt = "w = " & Format(mS.Area / 144 * 7.85 * 62.5, "0") & " lb/ft"
        End If

        objSel = mobjWord.selection
        objSel.typeparagraph
        ' Grade etc
        objSel.font.bold = True
        ' Grade etc
        objSel.typetext("Effective lengths " & vbCrLf)
        objSel.font.bold = False
        ' Tab stops are cleared before new ones are added, so each block gets only its own
        ' positions.
        objSel.Paragraphs(1).tabstops.clearall
        objSel.Paragraphs.tabstops.Add(position:=100)
        objSel.Paragraphs.tabstops.Add(position:=230)
        objSel.typetext(" Lb = " & mLb & vbTab & "Ly = " & mLcolMajor & vbTab & "Lz = " & mLcolMinor & vbCrLf & vbCrLf)

        objSel.Paragraphs(1).tabstops.clearall
        objSel.Paragraphs.tabstops.Add(position:=150)
        objSel.Paragraphs.tabstops.Add(position:=260)
        objSel.Paragraphs.tabstops.Add(position:=360)


        objSel.font.bold = True
        objSel.typetext("Section Data " & vbCrLf)
        objSel.font.bold = False
        ' Grade etc
        objSel.typetext(mS.UserDescription & vbTab)
        If mS.Fabricated Then
            objSel.typetext("welded" & vbTab)
        Else
            objSel.typetext("rolled" & vbTab)
        End If
        If mIsUserFy Then
            objSel.typetext("Fy =" & Format(mFy, "0.0") & fy & vbCrLf)
        Else
            objSel.typetext("Grade : " & mGrade & vbTab & "Fy =" & Format(mFy, "0.0") & fy & vbCrLf)
        End If


        If mS.Shape = "O" Then
            objSel.typetext("Dia  = " & Format(mS.Depth, "0.0") & vbTab)
            objSel.typetext("t.wall = " & Format(mS.tweb, "0.00") & vbTab & "D / t = " & Format((mS.Depth / mS.tweb), "####.#") & vbCrLf)
            objSel.typetext("Area = " & Format(mS.Area, "###,###.0 ") & UOM1 & vbTab & txt & vbCrLf)
            objSel.typetext("Elastic Mod = " & Format(mS.Zxx, "###,###,###") & vbTab)
            objSel.typetext("Plastic Mod = " & Format(mS.Sxx, "###,###,###") & UOM2 & vbCrLf)
        Else

            objSel.typetext("D = " & Format(mS.Depth, "0.0") & vbTab)
            objSel.typetext("Bf = " & Format(mS.Bflange, "0.0") & vbTab)
            objSel.typetext("Tf = " & Format(mS.Tflange, "0.0") & vbTab)
            objSel.typetext("tw = " & Format(mS.tweb, "0.0") & vbCrLf)
            objSel.typetext("Area = " & Format(mS.Area, "###,### ") & UOM1 & vbTab & "J = " & Format(mS.Jtorsion, "0.00") & UOM4 & vbCrLf)
            ' "scientific" is a named VB format that gives a mantissa and an exponent.
            objSel.typetext("Iy = " & Format(mS.Imajor, "scientific") & UOM4 & vbTab)
            objSel.typetext("Iz = " & Format(mS.Iminor, "scientific") & UOM4 & vbCrLf)


            objSel.typetext("Wel.y = " & Format(mS.Wely, "###,###,###") & vbTab & vbTab)
            objSel.typetext("Wpl.y= " & Format(mS.Wply, "###,###,###") & "  " & UOM2 & vbCrLf)

            objSel.typetext("Wel.z = " & Format(mS.Welz, "##,###,###") & vbTab & vbTab)
            objSel.typetext("Wpl.z = " & Format(mS.Wplz, "##,###,###") & "  " & UOM2 & vbCrLf)
        End If
        objSel.typetext("iy = " & Format(mS.rmajor, "0.0 ") & vbTab)
        objSel.typetext("iz = " & Format(mS.rminor, "0.0 ") & UOM3 & vbCrLf)

        objSel.typetext("Ly/iy = " & Format((mLcolMajor / mS.rmajor), "###0.0 ") & vbTab)
        objSel.typetext("Lz/iz = " & Format((mLcolMinor / mS.rminor), "###0.0 ") & vbCrLf)

        If mS.Shape <> "O" Then
            objSel.typetext("Cw =" & CSng(mS.Iwarping) & UOM5 & vbCrLf)
            If mS.WebStiffenerCentres = 0 Then
                objSel.typetext("Web unstiffened" & vbCrLf)
            Else
                objSel.typetext("Web stiffeners at " & mS.WebStiffenerCentres & " centres" & vbCrLf)
            End If
        Else

        End If

        objSel = Nothing

    End Sub

    ''' <summary>
    ''' Types the factors, the z shear ratio and rows chosen by the sign of the axial load, as in
    ''' DisplayCodeCheckResults_old. It ends with the verdict from mCodeCheckPassed, which comes
    ''' from the screen routine rather than from these rows.
    ''' </summary>
    Private Sub PrintCodeCheckResultsWord()

        Dim UOM1 As String
        Dim UOM2 As String
        Dim UOM3 As String
        Dim UOM4 As String
        Dim UOM5 As String
        Dim IRsum As Double
        Dim IR_63_1 As Double
        Dim IR_T As Double
        Dim IR_63_4 As Double
        Dim fname As String
        Dim objSel As Object
        Dim imp As String

        Dim PrintFont As Object

        objSel = mobjWord.selection
        objSel.font.bold = True
        objSel.typetext(vbCrLf & "Code check results" & vbCrLf)
        objSel.font.bold = False

        Dim line As String
        ' NAD values
        line = "NAD material factors:     " & vbTab & "ɣ.M0 = " & Format(mCC.GammaM0, "##0.00") & _
            vbTab & "ɣ.M1 = " & Format(mCC.GammaM1, "##0.00") & vbTab & "ɳ = " & Format(mCC.Neta, "##0.00")
        objSel.typetext(line & vbCrLf)
        line = "Equivalent moment factors:  " & vbTab & "CmLT  = " & mCmLT & vbTab & "Cmy = " & mCmy & vbTab & "CMz = " & mCmz
        objSel.typetext(line & vbCrLf)
        line = "Buckling moment factors:    " & vbTab & "C1  = " & mC1LTB & vbTab & "C2 = " _
               & mC2LTB & vbTab & "kc = " & mkcLTB
        objSel.typetext(line & vbCrLf)

        ' End of NAD values


        objSel.typetext(vbCrLf)
        ' Calc single value Ints Shear
        objSel.typetext("6.2.6 Shear" & vbCrLf)

        objSel.typetext("V.Ed / Vc.Rd = " & Format(mCC.ir6_17_Z, "0.00") & vbCrLf)


        objSel.typetext(vbCrLf)
        ' Negative N is handled as tension: local yield, (6.5), then bending with axial force.
        If mNed < 0 Then
            objSel.typetext("6.2.1 General" & vbCrLf)
            objSel.typetext("(6.2) Local yield" & vbTab)
            IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
            objSel.typetext(Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " + " & _
                  Format(mCC.ir3, "0.00") & " = " & Format(IR_63_1, "0.00") & vbCrLf)

            objSel.typetext(vbCrLf)
            objSel.typetext("6.2.3  Tension" & vbCrLf)
            IR_T = mCC.ir6_5
            objSel.typetext("N.Ed / Nt.Rd =   " & Format(IR_T, "0.00") & vbCrLf)
            objSel.typetext(vbCrLf)
            objSel.typetext("6.2.9 Bending and axial force. " & vbCrLf)

            objSel.typetext("(" & mCC.EqYield & ")" & vbTab)
            IR_63_1 = mCC.ir21 + mCC.ir22 + mCC.ir23
            If mCC.EqYield = "6.41" Then
                objSel.typetext(Format(mCC.ir21, "0.00") & " + " & Format(mCC.ir22, "0.00") & " = " & Format(IR_63_1, "0.00") & vbCrLf)
            Else
                objSel.typetext(Format(mCC.ir21, "0.00") & " + " & Format(mCC.ir22, "0.00") & " + " _
                        & Format(mCC.ir23, "0.00") & " = " & Format(IR_63_1, "0.00") & vbCrLf)
            End If


        ElseIf mNed = 0 Then

            objSel.typetext("6.2.1 General" & vbCrLf)
            objSel.typetext("(6.2) Local yield" & vbTab)
            IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
            objSel.typetext(Format(mCC.ir1, "0.00") & "+ " & Format(mCC.ir2, "0.00") & " + " & _
                  Format(mCC.ir3, "0.00") & " = " & Format(IR_63_1, "0.00") & vbCrLf)

            ' With zero axial load, the (6.54) row appears only when the check object says lateral
            ' torsional buckling must be checked.
            If mCC.c6_3_2_2_LTBcheckIsRequired Then


                objSel.typetext("6.3.2  Uniform members in bending" & vbCrLf)

                objSel.typetext("(6.54)" & vbTab)
                IR_T = mCC.ir6_54
                objSel.typetext("My.Ed / Mb.Rd = " & Format(IR_T, "0.00") & vbCrLf)

                objSel.typetext(vbCrLf)

            End If

        Else

            objSel.typetext("6.2.1 General" & vbCrLf)
            objSel.typetext("(6.2) Local yield" & vbTab)
            IR_63_1 = mCC.ir1 + mCC.ir2 + mCC.ir3
            objSel.typetext(Format(mCC.ir1, "0.00") & " + " & Format(mCC.ir2, "0.00") & " + " & _
                  Format(mCC.ir3, "0.00") & " = " & Format(IR_63_1, "0.00") & vbCrLf)

            objSel.typetext(vbCrLf)
            objSel.typetext("6.2.9 Bending and axial force. " & vbCrLf)
            objSel.typetext("(" & mCC.EqYield & ")" & vbTab)
            IR_63_1 = mCC.ir21 + mCC.ir22 + mCC.ir23
            If mCC.EqYield = "6.41" Then
                objSel.typetext(Format(mCC.ir21, "0.00") & " + " & Format(mCC.ir22, "0.00") & " = " & Format(IR_63_1, "0.00") & vbCrLf)
            Else
                objSel.typetext(Format(mCC.ir21, "0.00") & " + " & Format(mCC.ir22, "0.00") & " + " _
                        & Format(mCC.ir23, "0.00") & " = " & Format(IR_63_1, "0.00") & vbCrLf)
            End If
            objSel.typetext(vbCrLf)

            objSel.typetext("6.3.3 Bending and axial" & vbTab)

            objSel.typetext("  CmLT = " & Format(mCmLT, "0.00") & "    Cmy = " & Format(mCmy, "0.00") & "    Cmz = " & Format(mCmz, _
                   "0.00") & vbCrLf)

            objSel.typetext(vbCrLf)

            objSel.typetext("  (6.61)" & vbTab)
            IRsum = mCC.ir4 + mCC.ir5 + mCC.ir6
            objSel.typetext(Format(mCC.ir4, "0.00") & " + " & Format(mCC.ir5, "0.00") & " + " & Format(mCC.ir6, "0.00") & _
                            " = " & Format(IRsum, "0.00") & vbCrLf)
            objSel.typetext("  (6.62)" & vbTab)
            IR_63_4 = mCC.ir7 + mCC.ir8 + mCC.IR9
            objSel.typetext(Format(mCC.ir7, "0.00") & " + " & Format(mCC.ir8, "0.00") & " + " & Format(mCC.IR9, "0.00") & _
                            " = " & Format(IR_63_4, "0.00") & vbCrLf)

        End If

        objSel.typetext(vbCrLf)

        objSel.typetext(vbCrLf)
        If mCodeCheckPassed Then
            objSel.font.bold = True
            objSel.font.underline = True
            objSel.typetext("Section O.K.    use  " & mS.UserDescription & vbCrLf)
            objSel.font.underline = False
            objSel.font.bold = False
        Else

            objSel.font.bold = True
            objSel.typetext("Section fails" & vbCrLf)
            objSel.font.bold = False
        End If

        objSel.typetext(vbCrLf)
        objSel = Nothing
    End Sub

    ''' <summary>
    ''' The limit is inclusive: a ratio of 1.00 passes with a green, blank label. A ratio of 1.004
    ''' shows as "1.00" in its row yet gets a red X, because the test uses the unrounded value.
    ''' </summary>
    Private Sub PassFail(ByRef lbl As Windows.Forms.Label, ByRef IR As Double)  ' Routine

        lbl.Visible = True
        If IR <= 1 Then
            lbl.BackColor = Color.Lime
            lbl.Text = ""
        Else
            lbl.BackColor = Color.Red
            lbl.Text = "X"
        End If
    End Sub

    ''' <summary>
    ''' Shown modally, so control returns only when the settings form closes.
    ''' </summary>
    Sub ShowfrmSettings()
        frmNADSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' "CLEAR" in any letter case empties and hides the list and its caption; CheckInputData passes
    ''' it as "clear". Any other text makes both visible and appends one item, so a message equal to
    ''' "clear" can never be shown.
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
                .ForeColor = Color.Black
                .Visible = True
                .Items.Add(txt)
            End If
        End With

    End Sub
    ''' <summary>
    ''' The same sentinel rule applies to the warnings list and its caption label.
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
                .ForeColor = Color.Black
                .Visible = True
                .Items.Add(txt)
            End If
        End With


    End Sub
    ''' <summary>
    ''' Wraps a ratio with its description and clause reference and adds it keyed by the
    ''' description. Collection.Add raises an error for a key already present, so each description
    ''' may be used only once per rebuilt collection.
    ''' </summary>
    Private Sub AddInteractionRatio(ByRef IRcol As Collection, ByRef Desc As String, ByRef v As Double, ByRef ref As String)

        Dim obj As cInteractionRatio

        obj = New cInteractionRatio
        With obj
            .Description = Desc
            .Value = v
            .Reference = ref
        End With
        IRcol.Add(obj, obj.Description)
    End Sub

End Class
