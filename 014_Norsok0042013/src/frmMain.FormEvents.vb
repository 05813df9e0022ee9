' Wires the main form's events to the steel member checks: loading defaults, clearing results,
' opening helper forms and building the calculation object for either the NORSOK or the Eurocode 3
' check. The methods share the form's module fields: section data in mS, loads, lengths, factors
' and the current run object in mCrun. RunNORSOK and RunEC3 each replace mCrun with a new run
' object and pass those fields to it through InputData. frmMain_Load fills the fields with
' defaults and restores the steel code and section file that frmMain_FormClosed saved to the
' registry. While it runs, mLoadingForm is True, which stops RunEC3 from sending input.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports ExtendedRichTextBox

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces mCrun with a new NORSOK run object, so no setting from an earlier run carries over.
    ''' </summary>
    Private Sub RunNORSOK()

        mCrun = New cNorsok2004run

        ' The hydrostatic and ring stiffener properties are set before InputData is called, so
        ' they are already on the object when it receives the section and loads.
        mCrun.ApplyHydrostaticLoad = mApplyHydro
        mCrun.HydrostaticPressure = mHydroPressure
        ' End-cap force is the circle area from Depth in mm (inches times 25.4) converted to m,
        ' times the pressure. Example: Depth 1000 gives PI * 1.0 ^ 2 / 4 = 0.785 m2 times mHydroPressure.
        mCrun.HydrostaticCapForce = PI * (mS.Depth * IIf(mS.Units = "inch", 25.4, 1) / 1000) ^ 2 / 4 * mHydroPressure
        mCrun.HydrostaticCapForceInNsd = mHydroCapForceInNsd

        ' Ring stiffener geometry is copied as it stands: web thickness and depth, flange
        ' thickness and breadth, with the spacing and ring type.
        mCrun.RingSpacing = mRingSpacing
        mCrun.RingType = mRingType
        mCrun.RingWebT = mRingtw
        mCrun.RingWebD = mRingWebD
        mCrun.RingFlangeT = mRingTf
        mCrun.RingFlangeB = mRingBf

        mCrun.HaveALSload = mHaveALSLoad

        ' Load units go in as the fixed string "UK", not as mLoadUnits, and the Cm factors used
        ' are the NORSOK pair mCmy_N and mCmz_N.
        mCrun.InputData(mS, mIsUserFy, mFy, mGrade, _
                                mLcolMajor, mLcolMinor, mNsd, mMysd, _
                                mMzsd, mMtsd, mVsd, mCmy_N, mCmz_N, "UK", _
                                mSteelThicknesscode)


    End Sub

    ''' <summary>
    ''' Sets up a new Eurocode 3 run object and gives it every Eurocode input field, including the
    ''' lateral torsional buckling factors and the imperfection factors for each buckling curve.
    ''' </summary>
    Private Sub RunEC3()

        ' The fabricated flag is the inverse of mRolled: a rolled section is not fabricated, and
        ' any other state counts as fabricated.
        If mRolled = True Then
            mS.Fabricated = False
        Else
            mS.Fabricated = True
        End If

        mCrun = New cEurocode3_2005_Run

        ' mCrun is still replaced while the form is loading, but it gets no input until
        ' mLoadingForm is False.
        If mLoadingForm = False Then

            mCrun.InputData(mS, mIsUserFy, mFy, mGrade, _
                                mCmLT, mCmy, mCmz, mRolled, mWelded, _
                                mLb, mLcolMajor, mLcolMinor, mLcolTorFlex, mNsd, _
                                mMysd, mMzsd, mVsd, mVyEd, mC1LTB, mC2LTB, _
                                mkcLTB, mkLTB, mGammaM0, mGammaM1, _
                                mNeta, mAlphaLT_a, mAlphaLT_b, mAlphaLT_c, _
                                mAlphaLT_d, mSteelThicknesscode, mIs_Use_6312_4, mIs_Use_6322_4)

        End If

    End Sub

    ''' <summary>
    ''' Blanks every result, section data, added data and resistance label and hides the pass/fail
    ''' and capacity labels, so no value from an earlier check stays on screen.
    ''' </summary>
    Private Sub DisplayClear()

        'Clearing labels

        lblPass_Fail_0.Visible = False
        lblPass_Fail_1.Visible = False
        lblPass_Fail_2.Visible = False
        lblPass_Fail_3.Visible = False
        lblPass_Fail_4.Visible = False
        lblPass_Fail_5.Visible = False
        lblPass_Fail_6.Visible = False
        lblPass_Fail_Vy.Visible = False

        lbl_lstErrors.Visible = False
        ' Puts the error and warning lists back to the default control colour, hides them and
        ' empties them, with their captions hidden as well.
        With lstErrors
            .BackColor = SystemColors.Control
            .Visible = False
            .Items.Clear()
        End With

        Lbl_LstWarnings.Visible = False
        With lstWarnings
            .BackColor = SystemColors.Control
            .Visible = False
            .Items.Clear()
        End With

        'Clear the results labels

        lbl_res_0.Text = ""
        lbl_res_1.Text = ""
        lbl_res_2.Text = ""
        lbl_res_3.Text = ""
        lblVy_IR.Text = ""

        lbl_res_4.Text = ""
        lbl_res_5.Text = ""
        lbl_res_6.Text = ""
        lbl_res_7.Text = ""
        lbl_res_8.Text = ""
        lbl_res_9.Text = ""
        lbl_res_10.Text = ""
        lbl_res_11.Text = ""
        lbl_res_12.Text = ""
        lbl_res_13.Text = ""
        lbl_res_14.Text = ""
        lbl_res_15.Text = ""
        lbl_res_16.Text = ""
        lbl_res_17.Text = ""
        lbl_res_18.Text = ""
        lbl_res_19.Text = ""
        lbl_res_20.Text = ""
        lbl_res_21.Text = ""
        lbl_res_22.Text = ""
        lbl_res_23.Text = ""
        lbl_res_24.Text = ""
        lbl_res_25.Text = ""
        lbl_res_26.Text = ""
        lbl_res_27.Text = ""
        lbl_res_28.Text = ""
        lbl_res_29.Text = ""
        lbl_res_30.Text = ""
        lbl_res_31.Text = ""
        lbl_res_32.Text = ""
        lbl_res_33.Text = ""
        lbl_res_34.Text = ""

        lbl_sec_data_0.Text = ""
        lbl_sec_data_1.Text = ""
        lbl_sec_data_2.Text = ""
        lbl_sec_data_3.Text = ""
        lbl_sec_data_4.Text = ""
        lbl_sec_data_5.Text = ""
        lbl_sec_data_6.Text = ""
        lbl_sec_data_7.Text = ""
        lbl_sec_data_8.Text = ""
        lbl_sec_data_9.Text = ""
        lbl_sec_data_10.Text = ""
        lbl_sec_data_11.Text = ""
        lbl_sec_data_12.Text = ""
        lbl_sec_data_13.Text = ""
        lbl_sec_data_14.Text = ""
        lbl_sec_data_15.Text = ""

        lblCapacities.Visible = False
        lblCapacities_1.Visible = False

        lbl_add_data_1.Text = ""
        lbl_add_data_2.Text = ""
        lbl_add_data_3.Text = ""
        lbl_add_data_4.Text = ""
        lbl_add_data_5.Text = ""
        lbl_add_data_6.Text = ""
        lbl_add_data_7.Text = ""
        lbl_add_data_8.Text = ""
        lbl_add_data_9.Text = ""

        lblSecRd_0.Text = ""
        lblSecRd_1.Text = ""
        lblSecRd_2.Text = ""
        lblSecRd_3.Text = ""
        lblSecRd_4.Text = ""
        lblSecRd_5.Text = ""
        lblSecRd_6.Text = ""
        lblSecRd_7.Text = ""
        lblSecRd_8.Text = ""

    End Sub

    ''' <summary>
    ''' Opens the beam analysis form without blocking and gives it the current run object, the
    ''' section and its properties in SI units.
    ''' </summary>
    Private Sub cmdBeamAnalysis_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdBeamAnalysis.Click

        ' This local NORSOK object is only used to read Young's modulus.
        Dim RunNorsok As New cNorsok2004run
        Dim frmBeamAnalysis As New frmBeamAnalysisUnits

        With frmBeamAnalysis
            .CallingObject = mCrun
            .RegisteredUser = mCrun.RegisteredUser
            'pass the current section properties to form
            .BeamSection = mS
            .Units = "UK"

            .YoungsModulus = RunNorsok.YoungsModulus * 1000 'kN/mm2 to N/mm2
            ' Each case converts to m2 and m4. One square inch is 0.00064516 m2, and the
            ' fourth-moment factor is that value squared. In mm, 1,000,000 mm2 gives 1 m2. For any
            ' other unit string, the area and inertia values are not set.
            Select Case mS.Units

                Case "inch"
                    .SectionArea = mS.Area * 0.00064516 'm2
                    .SectionIxx = mS.Ixx * 0.00064516 ^ 2 'm4
                    .SectionIyy = mS.Iyy * 0.00064516 ^ 2 'm4

                Case "mm"

                    .SectionArea = mS.Area / 1000 ^ 2     'm2
                    .SectionIxx = mS.Ixx / 1000 ^ 4       'm4
                    .SectionIyy = mS.Iyy / 1000 ^ 4       'm4

                Case "m"

                    .SectionArea = mS.Area
                    .SectionIxx = mS.Ixx
                    .SectionIyy = mS.Iyy

            End Select

            .Show()


        End With

    End Sub

    Private Sub cmdBetaFactors_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdBetaFactors.Click

        frmCm_EC3_2005.Show()

    End Sub

    ''' <summary>
    ''' Passes the axial load, area, effective lengths and radii of gyration to the NORSOK Cm form.
    ''' ShowDialog blocks, so the moment plot frame is hidden only after the dialog closes, and that
    ''' takes effect the next time the form is shown.
    ''' </summary>
    Private Sub cmdCalcCm_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdCalcCm.Click

        With frmCmFactorsNorsok     'form loading
            .NcSd = mNsd
            .Area = mS.Area

            .kLy = mLcolMajor
            .kLz = mLcolMinor

            .iy = mS.rmajor
            .iz = mS.rminor

            .ShowDialog()
            .fraMomentPlot.Visible = False
        End With


    End Sub

    ''' <summary>
    ''' Clears only the load, length and shear inputs. The Cm, C1, C2 and kc boxes keep their
    ''' values. Focus then goes back to the first cleared box.
    ''' </summary>
    Private Sub cmdReset_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdReset.Click

        txtInput_3.Text = ""
        txtInput_4.Text = ""
        txtInput_5.Text = ""
        txtInput_7.Text = ""
        txtInput_8.Text = ""
        txtInput_9.Text = ""
        txtInput_10.Text = ""
        txtInput_6.Text = ""
        txtShearVy.Text = ""
        txtLcrT.Text = ""

        txtInput_3.Focus()

    End Sub

    Private Sub cmdSN003_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSN003.Click
        frmC1C2.Show()
        frmC1C2.Icon = Me.Icon
    End Sub

    ''' <summary>
    ''' Show does not block, so mIsUserSection is tested straight away. It holds its value from
    ''' before the user works in the section form.
    ''' </summary>
    Private Sub cmdUserSection_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdUserSection.Click

        With frmUserSection         'form loading
            .CallingObject = Me
            .fraUnits.Enabled = False
            .Show()
        End With

        If mIsUserSection Then Call PassInputData()

    End Sub

    Private Sub Combo_sect_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles Combo_sect.SelectedIndexChanged

        ' Stops the handler from reading files while the form is still being built.
        If IsInitialising Then Exit Sub

        Dim datafilenm As String = ""
        Dim nrow As Integer
        Dim bError As Boolean

        ' Maps the chosen file name to a path and reads it. If the read fails, a warning is shown
        ' and the sections list keeps its current contents.
        datafilenm = SectionsListBoxSelected(Combo_sect.Text, dlgOpen)

        Call Read_Input_File(datafilenm, dlgOpen, bError)
        If bError Then
            MessageBox.Show("The section data file could not be read.", mTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' After a successful read, the shape filter goes back to all shapes in normal order before
        ' the list is refilled.
        mSelectedShape = "ALL"
        mReverseOrder = False

        nrow = LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)

    End Sub

    ''' <summary>
    ''' Saves the steel code index and the section file name under the same registry keys that
    ''' frmMain_Load reads back.
    ''' </summary>
    Private Sub frmMain_FormClosed(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'save the values to the registry
        SaveSetting("NORSOK_N004", "SteelCode", "idx", lstSteel.SelectedIndex)
        SaveSetting("NORSOK_N004", "Sectionfile", "datafile", Combo_sect.Text)

    End Sub

    Private Sub frmMain_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Unregisters the licence client only when the licence data file exists. If unregistering
        ' throws, the message is shown and End stops the application at once.
        If File.Exists(mLicenceDataFileName) Then
            Try
                'unregister in ANY case  
                If Not (mClient Is Nothing) Then
                    mClient.Unregister()
                End If

            Catch ex As Exception
                MessageBox.Show("FormClosing event. Exception: " & ex.Message, "Licence Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If

    End Sub

    Private Sub frmMain_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load

        Dim index As Integer
        Dim is_Local_Use As Boolean

        If IsInitialising Then Exit Sub

        mLoadingForm = True

        ' The flag is overwritten with False, so modNorsok004.Main runs on every load.
        is_Local_Use = True 'To determine whether local use or other

        is_Local_Use = False

        'LOAD CALC SHEET FUNCTIONS ##################################
        If Not is_Local_Use Then

            Call modNorsok004.Main()

        End If

        ' Records use under this product key and the registered user before any defaults are set.
        RecordUse("Norsok_004_r3_2013_EC3_2005", mRegisteredUser)

        'SET ALPHA LT BUCKLING CURVE FACTORS #########################
        'Table 6.16
        mAlphaLT_a = 0.21
        mAlphaLT_b = 0.34
        mAlphaLT_c = 0.49
        mAlphaLT_d = 0.76

        ' The gamma factors start at their ULS values.
        SetGammaFactors("ULS")

        'APPLICATION INFO##############################################

        mAppName = My.Application.Info.ProductName
        ' Builds the version as Major.Minor.Build.Revision, for example 1.2.0.5. The assembly
        ' description is used as the version date.
        mAppVersion = My.Application.Info.Version.Major & "." & _
                      My.Application.Info.Version.Minor & "." & _
                      My.Application.Info.Version.Build & "." & _
                      My.Application.Info.Version.Revision
        mAppVersionDate = My.Application.Info.Description

        mAppHelpFileName = My.Application.Info.DirectoryPath & "\" & "NorsokN004-2013.chm"
        mAppHomeDirectory = My.Application.Info.DirectoryPath

        mTitle = "Norsok N-004 Rev3 Oct 2013 + BS EN 1993-1-1:2005"
        Me.Text = mTitle

        'Initialisation of variables

        'Initialise MRU
        m_MruList = New cMruList("NORSOK_N004", "frmMainMRU", mnuFileM, 5)

        'Cm factors for beams subjected to combined axial compression and major axis bending - special analysis
        'Can be set by the user


        mGrade = "S235"
        mCmLT = 1
        mCmy = 0.9
        mCmz = 0.9
        mC1LTB = 1.132
        mC2LTB = 0.45
        mkcLTB = 1
        mkLTB = 1
        mNeta = 1
        mCmy_N = 0.85
        mCmz_N = 0.85
        mRolled = True
        mWelded = False
        mLoadUnits = "UK"

        'UPDATE DISPLAY
        txtInput_0.Text = VB.Format(mCmLT, "0.00")
        txtInput_1.Text = VB.Format(mCmy, "0.00")
        txtInput_2.Text = VB.Format(mCmz, "0.00")
        txtInput_11.Text = VB.Format(mC1LTB, "0.00")
        txtInput_12.Text = VB.Format(mC2LTB, "0.00")
        txtInput_13.Text = VB.Format(mkcLTB, "0.00")

        txtCHSinput_0.Text = VB.Format(mCmy_N, "0.00")
        txtCHSinput_1.Text = VB.Format(mCmz_N, "0.00")

        ' All loads and effective lengths start at zero until the user enters them.
        mNsd = 0
        mMysd = 0
        mMzsd = 0
        mMtsd = 0
        mVsd = 0
        mLb = 0
        mLcolMajor = 0
        mLcolMinor = 0


        mSteelThicknesscode = "EN"

        Dim SY As New cSteelYield
        Call SY.LoadListBoxSteelCodes(lstSteel, True)
        ' Val turns the stored text into a number, defaulting to 0. A negative stored index is
        ' clamped to 0 before it is selected.
        index = Val(GetSetting("NORSOK_N004", "SteelCode", "idx", "0"))

        If index < 0 Then index = 0

        lstSteel.SelectedIndex = index

        'initial selected grading in case
        lstSteelGrade.SelectedIndex = 0



        'section data files
        Call LoadSectionFiles(Combo_sect)
        ' Falls back to "British" when no file was saved. The "Your data file" entry is also
        ' replaced by "British", because a user-defined file name is not restored on load.
        Dim datafile As String = GetSetting("NORSOK_N004", "Sectionfile", "datafile", "British")

        'in case of user defined name of file
        If datafile = "Your data file" Then datafile = "British"

        Combo_sect.Text = datafile

        ' Cleared before the first section is selected, so that from here on RunEC3 passes input
        ' to the run object.
        mLoadingForm = False

        lstSections.SelectedIndex = 0

    End Sub

End Class
