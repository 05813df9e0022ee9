Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    '   Last updated 10 Nov 2016
    '===================================================================================================
    ' frmMain.frm
    ' Interface to the "New" PipeSteelCode class (cPipeSteelCode_6)
    ' for WORKING SOIL STRESS safe load and code check.
    '   The "base code" is AISC-89 ASD), designated "CodeRun(1)".
    '   Applies "API-RP2A_22ED_2014" ASD API amendments and some API specific pipeline 
    '   amendments to SHS are in 'CodeRun(2)'.
    '
    '   Note1:
    '   Properties of the generated "cCodeRun" object are retrieved in this progam  
    '   by changing the Run.CodeNumberToUse and reading the cCodeRun properties.
    '
    '   Note 2:
    '   The "base code" is AISC89 WSD ("empirical interaction relationship 
    '   ...for combined axial and bending, Ref 'H1-2').
    '
    '   Note 3:  This "new" project uses the UK/k to convert to METRIC.
    '   The AISC-89 csteelFy values are constants - see "modMain.FyDefault_89(i)".
    '
    '   March 22, 2004
    '   ---------------
    '   'BRACING'  ADDED HFactor TO FORMULA 'H1-7' and 'H1-8'
    '   (WAS 'H1-8' AND 'H1-9' IN LRFD CODE).
    '
    '***************************************************************************************************
    '   AISC89ASD APPLICATION
    '   Revised:    18 May 2004 
    '   Revised:    10 Sept 2004 	- add US/SI units
    '               13 Oct 2011     -   make sure US allowable stress (C1.5.1) is correctly coded.
    '   Revised:    2015	- convert to VB2010 express and set up with license client
    '==========================================================
    '   Revised:    11 Nov 2019	- add AISC substitution code to list of sections
    Private Sub RestoreData(ByVal fname As String)

        Dim s As New cSectionProperties
        Dim fnum As Short = FreeFile()
        Dim line, msg As String
        FileOpen(fnum, fname, OpenMode.Input)
        Try
        line = LineInput(fnum)
        ' The first line is only a format marker and needs to contain "AISC 9th". Answering Yes
        ' reads the rest in the same fixed order anyway, so a file from another layout fills the
        ' fields with the wrong lines.
        If InStr(line, "AISC 9th") <= 0 Then
            msg = "This data file is not compatible with this application." & vbCrLf
            msg = msg & "Do you wish to continue?" & vbCrLf
            Dim iRtn As DialogResult = MessageBox.Show(msg, "DATA WARNING", MessageBoxButtons.YesNo)
            If iRtn = DialogResult.No Then
                FileClose(fnum)
                Exit Sub
            End If
        End If

        ' The read order is the file layout: one value per line, with no keys. A file with fewer
        ' lines than are read here raises an end-of-file error partway through, leaving the values
        ' read so far already assigned.
        With s
            .UserDescription = LineInput(fnum).Trim
            .ID = LineInput(fnum).Trim
            .Shape = LineInput(fnum).Trim
            .Depth = LineInput(fnum).Trim
            .Bflange1 = LineInput(fnum).Trim
            .Bflange2 = LineInput(fnum).Trim
            .Tflange1 = LineInput(fnum).Trim
            .Tflange2 = LineInput(fnum).Trim
            .tweb = LineInput(fnum).Trim
            ' The stored Area through Fabricated lines are assigned after this call, so any of
            ' those values this call sets are replaced by the file values.
            s.SetDimensionsByShape(s.Shape, s.Depth, s.Bflange1, _
                              s.Tflange1, s.Bflange2, s.Tflange2, s.tweb)

            .Area = LineInput(fnum).Trim
            .Ixx = LineInput(fnum).Trim
            .Iyy = LineInput(fnum).Trim
            .Zmajor = LineInput(fnum).Trim
            .Zminor = LineInput(fnum).Trim
            .Smajor = LineInput(fnum).Trim
            .Sminor = LineInput(fnum).Trim
            .Jtorsion = LineInput(fnum).Trim
            .Iwarping = LineInput(fnum).Trim
            .WebStiffenerCentres = LineInput(fnum).Trim
            .rsc_y = LineInput(fnum).Trim
            .Fabricated = LineInput(fnum).Trim
        End With

        'Load other INPUT data:
        mFy = LineInput(fnum).Trim
        mCb = LineInput(fnum).Trim
        mCmx = LineInput(fnum).Trim
        mCmy = LineInput(fnum).Trim
        mLb = LineInput(fnum).Trim
        mLcolx = LineInput(fnum).Trim
        mLcoly = LineInput(fnum).Trim
        mPax = LineInput(fnum).Trim
        mMx = LineInput(fnum).Trim
        mMy = LineInput(fnum).Trim
        mVy = LineInput(fnum).Trim
        mLoadUnits = LineInput(fnum).Trim
        mDesignMethod = LineInput(fnum).Trim
        mAllowSF = LineInput(fnum).Trim
        Catch
            FileClose(fnum)
            Throw
        End Try

        FileClose(fnum)
        m_MruList.Add(fname)

        Me.Text = Me.mTitle & "   File: " & System.IO.Path.GetFileName(fname)

        'Complete the data for the section object (rxx, ryy, etc):
        s.rxx = Math.Sqrt(s.Ixx / s.Area)
        s.ryy = Math.Sqrt(s.Iyy / s.Area)
        ' Only "US" gives inch units. "UK" and any other stored value give mm.
        If mLoadUnits = "US" Then
            s.Units = "inch"
        Else
            s.Units = "mm"
        End If

        'Copy the restored section to the shared main/usersection property:
        mS = s.CopySection()
        ' The restored mFy stays in use instead of a value from the grade list until a grade is
        ' picked again.
        mIsUserFy = True

        If mS.Fabricated Then
            optIsWelded.Checked = True
        Else
            optIsRolled.Checked = True
        End If

        ' The m fields already hold the restored values, so the final PassInputData sees them even
        ' if setting these boxes also runs the change handlers.
        txtInput_0.Text = CStr(mCb)
        txtInput_1.Text = CStr(mCmx)
        txtInput_2.Text = CStr(mCmy)
        txtInput_3.Text = CStr(mLb)
        txtInput_4.Text = CStr(mLcolx)
        txtInput_5.Text = CStr(mLcoly)
        txtInput_6.Text = CStr(mAllowSF)
        txtInput_7.Text = CStr(mPax)
        txtInput_8.Text = CStr(mMx)
        txtInput_9.Text = CStr(mMy)
        txtInput_10.Text = CStr(mVy)
        ' txt_Fy is not refilled, so the restored mFy reaches the check only through mIsUserFy.
        PassInputData()

    End Sub
    ''' <summary>
    ''' Lengths, loads and the allowable stress factor are reset, but Cb, Cmx and Cmy in boxes 0 to
    ''' 2 keep their values.
    ''' </summary>
    Private Sub cmdReset_Click() Handles cmdReset.Click
        txtInput_3.Text = ""
        txtInput_4.Text = ""
        txtInput_5.Text = ""
        ' 1.0 matches the mAllowSF default set in frmMain_Load.
        txtInput_6.Text = "1.0"
        txtInput_7.Text = ""
        txtInput_8.Text = ""
        txtInput_9.Text = ""
        txtInput_10.Text = ""
        txtInput_3.Focus()
    End Sub

#Region "User Section"
    Private Sub cmdUserSection_Click() Handles cmdUserSection.Click
        With frmUserSection
            .CallingObject = Me
            ' The units frame is disabled so the user section is entered in the units this form is
            ' already using.
            .fraUnits.Enabled = False
            .Show()
        End With

        'Only do this if cmd_cancel was NOT clicked:
        If Not Me.mUserSectionCancelled Then PassInputData()
    End Sub

#End Region
#Region "Combo_sect and List Box"
    Private Sub Combo_sect_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_sect.SelectedIndexChanged
        ' The data file is read before the list box is filled, so the list is built from the newly
        ' chosen tables.
        If IsInitializing Then Exit Sub
        'SORT OUT THE SECTION LISTS AND DATA FILE HERE:
        Dim sDatafileName As String = ""
        Dim ans As Integer
        Dim bError As Boolean
        '1. GET THE DATA FILENAME FOR THE CHOSEN LISTED SECTION:
        sDatafileName = SectionsListBoxSelected(Combo_sect.Text, dlgOpen)
        '2. READ THE DATA FILE FOR THE CHOSEN SECTION LIST:
        ' (Reading the data input file here reduces the number of
        '   MULTIPLE ACTIONS to one - see later) 
        Read_Input_File(sDatafileName, dlgOpen, bError)
        If bError Then
            MessageBox.Show("The section data file could not be read.", mTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' 3. LOAD THE LISTBOXES FOR THE CHOSEN TABLES
        Me.mSelectedShape = "ALL"
        Me.mReverseOrder = False
        ans = LoadSectionsListBoxByShape(Me.mSelectedShape, lstSections, Me.mReverseOrder)
    End Sub


#End Region
#Region "Load and Close Form"

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Revised 27Mar2015 to use Register classes for control of the licence.

        'Unregister:
        If System.IO.File.Exists(Me.mLicenceDataFileName) Then
            Try
                If Not mClient Is Nothing Then
                    mClient.Unregister()
                Else
                End If
            Catch ex As Exception
                MessageBox.Show("FormClosing event. Exception: " & ex.Message, "Licence Client", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If
    End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim s As String, isOK As Boolean
        Dim sy As cSteelYield
        If IsInitializing Then Exit Sub

        isOK = True
        ' isOK is always False at this point, so Main runs on every load, before any other setup
        ' in this form.
        isOK = False
        If Not isOK Then
            '   This Main is not called automatically because SubMain line was 
            '   left in the modMain file and the startup object was set to this
            '   form (frmMain) in project/properties/Application.
            '   i.e. We have to call it here
            Call Main()
        End If

        ' mLoadingForm stays True through the default setup below and is cleared just before the
        ' first section is selected.
        Me.mLoadingForm = True
        RecordUse("Api22_Aisc89 WSD", mRegisteredUser)

        mAppName = My.Application.Info.ProductName
        mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor _
                        & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        mAppVersionDate = My.Application.Info.Description
        mAppHelpFileName = My.Application.Info.DirectoryPath & "\" & _
                            "Api22_Aisc89_help.chm"
        mAppHelpFileNamePDF = My.Application.Info.DirectoryPath & "\" & _
                            "Api22_Aisc89_help.pdf"

        '   Uses the cMruList class for the list of recent files on the File menu.
        mTitle = "API RP2A 22Ed 2014 + AISC 1989 (Allowable stress)  Safe load and code check. ver " _
                    & mAppVersion
        Me.Text = Me.mTitle
        ' The recent-file list holds at most 5 entries under the "API_AISC_WSD2" key. This is a
        ' different key from the one used for the section and grade settings.
        m_MruList = New cMruList("API_AISC_WSD2", "frmMain", Me.mnuFileM, 5)

        mTubularsToAPI = True
        mApplyAPIhydro = False
        mHaveHydroData = False
        mAddHydroEndForce = True

        'Assign preliminary values to the SteelCode properties (from variable defaults):
        mDesignMethod = "ASD"
        ' This is a placeholder only. A grade or a typed Fy replaces it before it is used in a
        ' check.
        mFy = 1.0
        mCb = 1.0
        mCmx = 0.85
        mCmy = 0.85
        mAllowSF = 1.0
        mIsRolled = True
        mPax = 0
        mMx = 0
        mMy = 0
        mVy = 0

        ' "#0.00" shows 0.85 as "0.85" and 1 as "1.00". "#0.0" shows the safety factor as "1.0".
        txtInput_0.Text = Format(mCb, "#0.00")
        txtInput_1.Text = Format(mCmx, "#0.00")
        txtInput_2.Text = Format(mCmy, "#0.00")
        txtInput_6.Text = Format(mAllowSF, "#0.0")

        'Look up the steel grade (and code, if any):
        mLoadUnits = "UK"
        mGrade = "43"
        lblGrade.Text = mGrade
        sy = New cSteelYield
        sy.LoadListBoxBS4360(lstSteelGrade)

        'NOW PICK UP THE LAST-USED SECTION AND DATA FILES FOR THE SHAPES COMBO  
        '   AND GET THE RIGHT LIST FOR 'SHAPE' SIDE: 
        '   1. Fill only the SHAPES LIST COMBO box: 
        '   LOAD THE SECTIONS AND LISTS FOR THE  -
        '   (A) SECTION  (3 files "0i_...") AND 
        ' "JUST DO IT" -  
        '   (i.e. load the list of sections and select a shape - a consequence
        '   of using a GENERIC array for the sections in SectionPropertiesData.bas ,
        '    and taking all the data off each list when changed by the user
        '   OR changing the data selection on the combo box or either list box.

        'THEN GET THE LAST DATA INPUT FILE USED (taken from registry entry),
        ' and locate the right section in the "AISC" list control.

        LoadSectionFiles((Combo_sect))
        ' With no stored setting the "American" tables are used.
        s = GetSetting("API_AISC_WSD1", "Sectionfile", "datafile", "American") 'default to 'AISC Table1'
        ' "Your data file" is never restored as the list choice, and the "American" tables are
        ' used instead.
        If s = "Your data file" Then s = "American"
        Combo_sect.Text = s


        'Make the user choose a section immediately.
        Me.mLoadingForm = False
        'Select a section at random (the first one will do):
        lstSections.SelectedIndex = 0

    End Sub

    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The grade index and the section table name are stored under "API_AISC_WSD1". The
        ' Sectionfile key is read back in frmMain_Load.
        SaveSetting("API_AISC_WSD1", "SteelGrade", "idx", lstSteelGrade.SelectedIndex)
        SaveSetting("API_AISC_WSD1", "Sectionfile", "datafile", Combo_sect.Text)
    End Sub

#End Region

    Private Sub lstSections_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSections.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        ' With Option Strict Off, a missing selection compares equal to "" and exits here.
        If lstSections.SelectedItem = "" Then Exit Sub

        mS = New cSectionProperties
        ' If the lookup throws, mS stays the blank section created above, and PassInputData still
        ' runs with it.
        Try
            mS = SectionByID(Trim(lstSections.SelectedItem.ToString))
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation)
        End Try
        PassInputData()
    End Sub

#Region "Load steel (material) grade properties"
    Private Sub lstSteelGrade_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSteelGrade.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        ' Clearing txt_Fy raises txt_Fy_TextChanged, which sets mIsUserFy True, mGrade to "n.a.",
        ' mFy to 0 and runs PassInputData. The lines below undo the flag and the grade, so they
        ' must stay after this one.
        txt_Fy.Text = ""
        lbl_set_Fy.Enabled = False
        lblGen_1.Enabled = True
        mIsUserFy = False
        mGrade = lstSteelGrade.Text
        lblGrade.Text = mGrade
        PassInputData()

    End Sub
#End Region

    Public Sub mnu_calc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_calc.Click
        GetCalculator()
    End Sub

    Private Sub mnuAngleSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAngleSection.Click
        With frmAngleSection
            ' The form is shown before its inputs are set, and it always gets "UK" units and the
            ' current ASF and loads, whatever mLoadUnits is.
            .Show()
            .CheckToAISC_WSD = True
            .UnitsToUse = "UK"
            .ASF = mAllowSF
            .Pax = mPax
            .Mxx = mMx
            .Myy = mMy
            .Fv_ = mVy
            .txtInput_3.Focus()
        End With
    End Sub

    Public Sub mnuAPIpunch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAPIpunch.Click
        frmApiPunchWSD_2014.Show()
        frmApiPunchWSD_2014.RegisteredUser = mRegisteredUser
    End Sub

    Public Sub mnuBoltPrying_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBoltPrying.Click
        frmBoltPryingForces_89.Show()
    End Sub

    Public Sub mnuDeflection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDeflection.Click

    End Sub

    Public Sub mnuDent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDent.Click
        ' Only shape "O" (CHS) is accepted. Other shapes stop here with an error message.
        If mS.Shape <> "O" Then
            MsgBox("Section must be a tubular (CHS)", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
    End Sub

    Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

#Region "User defined fy value"
    Private Sub optRT_C_F1_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRT_C_F1_1.CheckedChanged
        'called each time the radio button value is Checked...
        PassInputData()
    End Sub

    Private Sub optRT_F1_3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRT_F1_3.CheckedChanged
        If IsInitializing Then Exit Sub
        PassInputData()
    End Sub

    Private Sub txt_Fy_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.TextChanged
        If IsInitializing Then Exit Sub
        ' A typed Fy no longer belongs to any grade, so the grade label shows "n.a.".
        mGrade = "n.a."        'is a string property
        mIsUserFy = True
        ' Val reads the leading number and ignores the rest, so "" gives 0 and "275abc" gives 275.
        ' Val always uses "." as the decimal point, whatever the regional settings.
        mFy = Val(txt_Fy.Text)
        PassInputData()
    End Sub

    Private Sub txt_Fy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.Enter
        lbl_set_Fy.Enabled = True
        Got_focus_txt(txt_Fy)
    End Sub

    Private Sub txt_Fy_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt_Fy.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txt_Fy_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.Leave
        Lost_focus_txt(txt_Fy)
    End Sub
#End Region

#Region "Input data changes"
    Private Sub txt_Input(ByVal index As Short)
        If IsInitializing Then Exit Sub
        'txtInput(i) is a flag to say that one has changed.
        '   Update all the values ALWAYS for simplicity
        '   The supplied value does not need to be converted and is
        '   just the value in what ever units are turned on.
        '=================================================================
        Select Case index
            Case 0
                mCb = Val(txtInput_0.Text)
            Case 1
                mCmx = Val(txtInput_1.Text)
            Case 2
                mCmy = Val(txtInput_2.Text)
            Case 3
                mLb = Val(txtInput_3.Text)
            Case 4
                mLcolx = Val(txtInput_4.Text)
            Case 5
                mLcoly = Val(txtInput_5.Text)
            Case 6
                mAllowSF = Val(txtInput_6.Text)
            Case 7
                mPax = Val(txtInput_7.Text)
            Case 8
                mMx = Val(txtInput_8.Text)
            Case 9
                mMy = Val(txtInput_9.Text)
            Case 10
                mVy = Val(txtInput_10.Text)
        End Select
        ' Every edit re-runs the whole check, so results always follow the last keystroke.
        PassInputData()
    End Sub

    Private Sub DisplayWarning(ByRef obj As System.Windows.Forms.Label, ByRef sWarning As String)
        With obj
            .BackColor = System.Drawing.Color.Yellow
            .ForeColor = System.Drawing.Color.Black
            .Text = sWarning
        End With
    End Sub

    Private Sub optHydro_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHydro_0.CheckedChanged
        If optHydro_0.Checked Then
            mApplyAPIhydro = True
        Else
            mApplyAPIhydro = False
        End If
        PassInputData()
    End Sub

    Private Sub optHydro_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHydro_1.CheckedChanged
        If IsInitializing Then Exit Sub
        If optHydro_1.Checked Then
            mApplyAPIhydro = False
        Else
            mApplyAPIhydro = False
        End If
        PassInputData()
    End Sub

    Private Sub optIsRolled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIsRolled.CheckedChanged
        If IsInitializing Then Exit Sub
        ' Unchecking does nothing here. The partner button's handler sets the flag, so one switch
        ' runs PassInputData twice.
        If optIsRolled.Checked Then
            mIsRolled = True
        End If
        PassInputData()
    End Sub

    Private Sub optIsWelded_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIsWelded.CheckedChanged
        ' This mirrors optIsRolled: only the newly checked button changes mIsRolled.
        If optIsWelded.Checked Then
            mIsRolled = False
        End If
        PassInputData()
    End Sub

    Private Sub txtInput_0_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.GotFocus
        Got_focus_txt(txtInput_0)
    End Sub
    Private Sub txtInput_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_0_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.LostFocus
        Lost_focus_txt(txtInput_0)
    End Sub
    Private Sub txtInput_0_TextChanged() Handles txtInput_0.TextChanged
        txt_Input(0)
    End Sub

    Private Sub txtInput_1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_1.GotFocus
        Got_focus_txt(txtInput_1)
    End Sub
    Private Sub txtInput_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_1.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_1.LostFocus
        Lost_focus_txt(txtInput_1)
    End Sub
    Private Sub txtInput_1_TextChanged() Handles txtInput_1.TextChanged
        txt_Input(1)
    End Sub

    Private Sub txtInput_2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_2.GotFocus
        Got_focus_txt(txtInput_2)
    End Sub
    Private Sub txtInput_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_2.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_2.LostFocus
        Lost_focus_txt(txtInput_2)
    End Sub
    Private Sub txtInput_2_TextChanged() Handles txtInput_2.TextChanged
        txt_Input(2)
    End Sub

    Private Sub txtInput_3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_3.GotFocus
        Got_focus_txt(txtInput_3)
    End Sub
    Private Sub txtInput_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_3.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_3.LostFocus
        Lost_focus_txt(txtInput_3)
    End Sub
    Private Sub txtInput_3_TextChanged() Handles txtInput_3.TextChanged
        txt_Input(3)
    End Sub

    Private Sub txtInput_4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_4.GotFocus
        Got_focus_txt(txtInput_4)
    End Sub
    Private Sub txtInput_4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_4.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_4.LostFocus
        Lost_focus_txt(txtInput_4)
    End Sub
    Private Sub txtInput_4_TextChanged() Handles txtInput_4.TextChanged
        txt_Input(4)
    End Sub

    Private Sub txtInput_5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_5.GotFocus
        Got_focus_txt(txtInput_5)
    End Sub
    Private Sub txtInput_5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_5.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_5_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_5.LostFocus
        Lost_focus_txt(txtInput_5)
    End Sub
    Private Sub txtInput_5_TextChanged() Handles txtInput_5.TextChanged
        txt_Input(5)
    End Sub

    Private Sub txtInput_6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_6.GotFocus
        Got_focus_txt(txtInput_6)
    End Sub
    Private Sub txtInput_6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_6.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_6_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_6.LostFocus
        Lost_focus_txt(txtInput_6)
    End Sub
    Private Sub txtInput_6_TextChanged() Handles txtInput_6.TextChanged
        txt_Input(6)
    End Sub

    Private Sub txtInput_7_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_7.GotFocus
        Got_focus_txt(txtInput_7)
    End Sub
    Private Sub txtInput_7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_7.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_7_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_7.LostFocus
        Lost_focus_txt(txtInput_7)
    End Sub
    Private Sub txtInput_7_TextChanged() Handles txtInput_7.TextChanged
        txt_Input(7)
    End Sub

    Private Sub txtInput_8_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_8.GotFocus
        Got_focus_txt(txtInput_8)
    End Sub
    Private Sub txtInput_8_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_8.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_8_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_8.LostFocus
        Lost_focus_txt(txtInput_8)
    End Sub
    Private Sub txtInput_8_TextChanged() Handles txtInput_8.TextChanged
        txt_Input(8)
    End Sub

    Private Sub txtInput_9_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_9.GotFocus
        Got_focus_txt(txtInput_9)
    End Sub
    Private Sub txtInput_9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_9.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_9_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_9.LostFocus
        Lost_focus_txt(txtInput_9)
    End Sub
    Private Sub txtInput_9_TextChanged() Handles txtInput_9.TextChanged
        txt_Input(9)
    End Sub

    Private Sub txtInput_10_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_10.GotFocus
        Got_focus_txt(txtInput_10)
    End Sub
    Private Sub txtInput_10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_10.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_10_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_10.LostFocus
        Lost_focus_txt(txtInput_10)
    End Sub
    Private Sub txtInput_10_TextChanged() Handles txtInput_10.TextChanged
        txt_Input(10)
    End Sub

#End Region

#Region "Printing output"
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' False prints directly. True in mnuPrintPreview_Click opens the preview dialog instead.
        mCrun.PrintOutput(dlgPrint, dlgPrintPreview, False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        mCrun.PrintOutput(dlgPrint, dlgPrintPreview, True)
    End Sub
#End Region

    Private Sub cmdViewSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewSection.Click
        Dim frm1 As New frmPlotSection
        With frm1
            .SectionObject = mS
            .Text = mS.UserDescription
            .Show()
            .BringToFront()
        End With
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mAppAboutMessage, mRegisteredUser)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowHelpFile(Me, mAppHelpFileName)
    End Sub
    Private Sub mnuPdfHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPdfHelp.Click
        ShowHelpFile(Me, mAppHelpFileNamePDF)
    End Sub


    Private Sub mnuWebLoads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWebLoads.Click
        Dim con As New cCodeUnitConvert()
        Dim MPA_ksi As Double = con.MPa_ksi

        If mS.Shape = "I" Then
            With frmAISCwebCrushing
                .Units_US_UK = "UK"
                .Section = mS
                ' In any units other than "US", mFy is converted with MPa_ksi before it is passed,
                ' because the web form is given a ksi value here.
                If mLoadUnits <> "US" Then
                    .Fy = mFy * MPA_ksi
                Else
                    .Fy = mFy
                End If
                .DesignCode_1989_360 = "1989"
                .mnuSetFactors.Visible = False
                .Show()
            End With
        Else
            MsgBox("Cannot open web check as the selected section is not an I shape.", MsgBoxStyle.Exclamation, "Section Shape")
        End If
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        'Open a PREVIOUSLY SAVED Model data file.
        'Restoredata is called
        'to open the file and pass the data to the current model.
        With dlgOpen
            .Title = "Open existing data file"
            .Filter = "All files (*.*)|*.*"
            ' Any file can be picked. RestoreData checks the header line before using it.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then RestoreData(.FileName)
        End With
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        'SaveData is called to save the code check data to the chosen file.
        With dlgSave
            .Title = "Save code check data"
            ' The file goes on the recent list only after a save that was not cancelled.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                SaveData(.FileName)
                m_MruList.Add(.FileName)
            End If
        End With
    End Sub

End Class
