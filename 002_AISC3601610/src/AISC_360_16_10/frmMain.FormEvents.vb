Imports System.IO
Imports System.Drawing.Printing

Namespace AISC_360_16_10
Partial Public Class frmMain

    ''' <summary>
    ''' These fields hold the parsed screen inputs in screen units (ft, kip and kip-ft for US; m, kN
    ''' and kNm for SI). txtInput_TextChanged refreshes them on any edit, and RunAISC converts them
    ''' to inch and kip.
    ''' </summary>
    Private mCb As Single = 1
    Private mCm As Single = 1
    Private mLcolz As Single
    Private mP As Single
    Private mMx As Single
    Private mMy As Single
    Private mV As Single
    Private mMz As Single
    Private mLv As Single
    ''' <summary>
    ''' Holds "US" or "SI". optUnits_CheckedChanged compares the new choice against it to know which
    ''' units the boxes are in now.
    ''' </summary>
    Private mUnits As String = "US"
    ''' <summary>
    ''' Index into ReportLines of the next line to print, carried from one PrintPage call to the
    ''' next. It is reset to 0 before a job and after the last page.
    ''' </summary>
    Private mPrintLine As Integer

#Region "Start and close"

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' While mLoadingForm is True, the TextChanged events raised by the default values below
        ' only store fields and do not run the check.
        mLoadingForm = True
        mAppName = My.Application.Info.ProductName
        ' Builds the version as Major.Minor.Build from the assembly information.
        mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        mAppVersionDate = My.Application.Info.Description
        mAppHomeDirectory = My.Application.Info.DirectoryPath
        mAppHelpFileName = mAppHomeDirectory & "\Aisc360.chm"
        RecordUse("AISC_360_16_10", mRegisteredUser)
        Me.Text = mAppName

        ' the ASTM grades, A992 (the W shape grade) first chosen
        Dim objSteel As New cSteelYield
        ' The steel list must be filled before the saved grade is looked up further down.
        objSteel.LoadListBoxAISC(lstSteel)
        mSectData.LoadSectionFiles(Combo_sect)

        ' Box order as RunAISC uses it: 0 is Cb, 1 is Cm, 3 is Lb, 4 and 5 are the x and y column
        ' lengths, 7 is axial load, 8 and 9 are the x and y moments, and 10 is shear.
        txtInput_0.Text = "1.00"
        txtInput_1.Text = "1.00"
        txtInput_3.Text = "10"
        txtInput_4.Text = "10"
        txtInput_5.Text = "10"
        txt_KzL.Text = "10"
        txtInput_7.Text = "0"
        txtInput_8.Text = "0.00"
        txtInput_9.Text = "0.00"
        txtInput_10.Text = "0"
        txtMz_Torsion.Text = "0"
        txtG5_Lv.Text = "0"
        optManufacture_0.Checked = True
        optBendingFlange_0.Checked = True

        ' Each GetSetting falls back to its default on first use. Checking a button fires its
        ' CheckedChanged handler. If optUnits_1 becomes checked here while mUnits is still "US",
        ' the unit handler converts the default lengths above to metres.
        If GetSetting("AISC_360_16_10", "Startup", "Units", "US") = "US" Then optUnits_0.Checked = True Else optUnits_1.Checked = True
        If GetSetting("AISC_360_16_10", "Startup", "Spec", "16") = "16" Then optSpec_1.Checked = True Else optSpec_2.Checked = True
        If GetSetting("AISC_360_16_10", "Startup", "Method", "LRFD") = "LRFD" Then optDesign_0.Checked = True Else optDesign_1.Checked = True
        ' Set directly because the option handlers fire only when a check state actually changes.
        mUseSpec_1 = optSpec_1.Checked
        mDesignMethod = If(optDesign_0.Checked, "LRFD", "ASD")
        SetScreenForUnits()
        ' FindStringExact gives -1 when the saved grade is not in the list, and Math.Max then
        ' selects the first grade. The selection fires lstSteel_SelectedIndexChanged, which only
        ' sets lblGrade while no section is loaded.
        lstSteel.SelectedIndex = Math.Max(0, lstSteel.FindStringExact(GetSetting("AISC_360_16_10", "Startup", "Steel", "A992")))
        mLoadingForm = False

        ' Done after mLoadingForm is cleared, because the chain it starts reads the file, fills
        ' lstSections and sets SectionObject with all inputs already in place.
        Combo_sect.SelectedIndex = Math.Max(0, Combo_sect.FindStringExact(GetSetting("AISC_360_16_10", "Startup", "SectionFile", "American")))
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unregistering runs only when the licence data file exists.
        If File.Exists(mLicenceDataFileName) Then
            Try
                If mClient IsNot Nothing Then
                    mClient.Unregister()
                End If
            Catch ex As Exception
                ' End stops the process at once, so on this path FormClosed and its settings save
                ' do not run.
                MessageBox.Show("FormClosing event. Exception: " & ex.Message, "Licence Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves exactly what frmMain_Load reads back. Spec is stored as "16" or "10", and Load
        ' treats anything other than "16" as 360-10. The grade comes from lblGrade, so the last
        ' grade applied is restored by an exact match.
        SaveSetting("AISC_360_16_10", "Startup", "Units", mUnits)
        SaveSetting("AISC_360_16_10", "Startup", "Spec", If(optSpec_1.Checked, "16", "10"))
        SaveSetting("AISC_360_16_10", "Startup", "Method", mDesignMethod)
        SaveSetting("AISC_360_16_10", "Startup", "Steel", lblGrade.Text)
        SaveSetting("AISC_360_16_10", "Startup", "SectionFile", Combo_sect.Text)
    End Sub

    Private Sub mnufileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufileExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Section and steel"

    Private Sub Combo_sect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_sect.SelectedIndexChanged
        ' The call may use dlgOpen to find the file. When no name comes back, the section list is
        ' left as it was.
        Dim fname As String = mSectData.SectionsListBoxSelected(Combo_sect.Text, dlgOpen)
        Dim bError As Boolean
        If fname = "" Then Exit Sub
        mSectData.Read_Input_File(fname, dlgOpen, bError)
        If bError Then Exit Sub
        ' Fills the list with sections of mSelectedShape, in mReverseOrder. Selecting index 0
        ' fires lstSections_SelectedIndexChanged for the first section.
        If mSectData.LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder) > 0 Then lstSections.SelectedIndex = 0
    End Sub

    Private Sub lstSections_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSections.SelectedIndexChanged
        ' The index is -1 while the list is cleared or refilled.
        If lstSections.SelectedIndex < 0 Then Exit Sub
        ' the list shows each section's ID, its table name with a trailing space
        Dim s As cSectionProperties = mSectData.SectionByID(Trim(lstSections.Text))
        ' Everything after a section choice goes through the SectionObject property.
        SectionObject = s
    End Sub

    Private Sub ShowSectionName(ByVal s As cSectionProperties)
        lblsection.Text = s.ID
        Lbl_sec_data_19.Text = s.Shape & "  (" & s.Units & ")"
        ' Called at the start of each RunAISC, so the fabricated flag and Fy always follow the
        ' current option buttons and grade.
        s.Fabricated = optManufacture_1.Checked
        GetFy(s)
    End Sub

    ''' <summary>Fy of the chosen grade for the section's thickest plate, in ksi.</summary>
    Private Sub GetFy(ByVal s As cSectionProperties)
        ' Needs both a section and a grade.
        If s Is Nothing Or lstSteel.SelectedIndex < 0 Then Exit Sub
        Dim objSteel As New cSteelYield
        ' Fy depends on the thickest plate of the two flanges and the web. Inch sections are
        ' turned into mm, so a 0.75 in flange is passed as 19.05 mm.
        Dim t As Double = Math.Max(Math.Max(s.Tflange1, s.Tflange2), s.tweb)
        If s.Units = "inch" Then t = t * 25.4
        objSteel.OutputUnits = "US"
        objSteel.Grade = lstSteel.Text
        objSteel.thickness = t
        ' Because OutputUnits is "US", mFy is always in ksi whatever the screen units are. RunAISC
        ' passes it unconverted, and only the label is shown in MPa for SI.
        mFy = objSteel.FyByMaterialCode("AISC")
        lblGrade.Text = lstSteel.Text
        If mUnits = "US" Then
            lbl_Fy.Text = Format(mFy, "0.0") & " ksi"
        Else
            lbl_Fy.Text = Format(mFy * New cCodeUnitConvert().ksi_MPa, "0") & " MPa"
        End If
    End Sub

    Private Sub lstSteel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSteel.SelectedIndexChanged
        ' lblGrade is updated even without a section, so FormClosed saves the choice.
        lblGrade.Text = lstSteel.Text
        If mS Is Nothing Then Exit Sub
        GetFy(mS)
        RunCodeCheck()
    End Sub

    Private Sub cmdUserSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserSection.Click
        frmUserSection.CallingObject = Me
        frmUserSection.Show()
        ' Set after Show, in the lengths the user form should work in.
        frmUserSection.CodeCheckUnits = If(mUnits = "US", "in", "mm")
    End Sub

    Private Sub cmdViewSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewSection.Click
        If mS Is Nothing Then Exit Sub
        ' Each click opens a separate plot window for the current section.
        Dim newForm As New frmPlotSection
        newForm.SectionObject = mS
        newForm.Text = mS.ID
        newForm.Show()
    End Sub

    Private Sub cmdDisplaySectProps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplaySectProps.Click
        If mS Is Nothing Then Exit Sub
        frmCodeData.txtData.Text = mSectData.ReturnSectionProperties(mS)
        frmCodeData.Show()
    End Sub

    Private Sub optManufacture_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optManufacture_0.CheckedChanged, optManufacture_1.CheckedChanged
        ' CheckedChanged fires for both buttons of a pair, one unchecking and one checking.
        ' Ignoring the unchecked sender makes the check run once. The option handlers below follow
        ' the same rule.
        If Not CType(sender, RadioButton).Checked Or mS Is Nothing Then Exit Sub
        ' Copied to the section at once so the rerun uses it; ShowSectionName copies it again on
        ' every run.
        mS.Fabricated = optManufacture_1.Checked
        RunCodeCheck()
    End Sub

    Private Sub optBendingFlange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optBendingFlange_0.CheckedChanged, optBendingFlange_1.CheckedChanged
        If Not CType(sender, RadioButton).Checked Or mS Is Nothing Then Exit Sub
        RunCodeCheck()
    End Sub

#End Region

#Region "Options and inputs"

    Private Sub optSpec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSpec_1.CheckedChanged, optSpec_2.CheckedChanged
        ' optSpec_1 is AISC 360-16 and optSpec_2 is 360-10.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        mUseSpec_1 = optSpec_1.Checked
        If mS IsNot Nothing Then RunCodeCheck()
    End Sub

    Private Sub optDesign_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDesign_0.CheckedChanged, optDesign_1.CheckedChanged
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        mDesignMethod = If(optDesign_0.Checked, "LRFD", "ASD")
        ' The marker shows when non-standard factors are set for the method now chosen: phi for
        ' LRFD, Omega for ASD.
        Me.lblPhiNonstandard.Visible = If(mDesignMethod = "LRFD", mPhiNonstandard, mOmegaNonstandard)
        If mS IsNot Nothing Then RunCodeCheck()
    End Sub

    ''' <summary>US: ft, kip, kip-ft; SI: m, kN, kNm. The typed values are converted to the new units.</summary>
    Private Sub optUnits_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUnits_0.CheckedChanged, optUnits_1.CheckedChanged
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        Dim newUnits As String = If(optUnits_0.Checked, "US", "SI")
        ' Comparing with mUnits keeps the boxes from being converted twice into the same units.
        If newUnits = mUnits Then Exit Sub
        Dim cv As New cCodeUnitConvert
        Dim fL As Double, fF As Double, fM As Double
        If newUnits = "SI" Then
            ' Each factor converts from the old units to the new. For example, 10 ft times
            ' foot_metre gives 3.048 m.
            fL = cv.foot_metre : fF = cv.kip_kN : fM = cv.kipft_kNm
        Else
            fL = cv.metre_foot : fF = cv.kN_kip : fM = cv.kNm_kipft
        End If
        ' Keeping the old flag and restoring it means a switch made during frmMain_Load leaves
        ' loading in force.
        Dim wasLoading As Boolean = mLoadingForm
        ' Without this, every rewritten box would run the check while the other boxes still held
        ' the old units.
        mLoadingForm = True
        For Each t As TextBox In New TextBox() {txtInput_3, txtInput_4, txtInput_5, txt_KzL, txtG5_Lv}
            ' Lengths and forces are rounded to three decimals on each switch. For example, 1 m
            ' becomes 3.281 ft and then returns as 1 m.
            t.Text = Format(Val(t.Text) * fL, "0.###")
        Next
        For Each t As TextBox In New TextBox() {txtInput_7, txtInput_10}
            t.Text = Format(Val(t.Text) * fF, "0.###")
        Next
        For Each t As TextBox In New TextBox() {txtInput_8, txtInput_9, txtMz_Torsion}
            t.Text = Format(Val(t.Text) * fM, "0.00")
        Next
        ' The fields already hold the converted values, because TextChanged reparses every box
        ' even while loading.
        mUnits = newUnits
        SetScreenForUnits()
        ' Refreshes lbl_Fy so it is shown in ksi or MPa to match the new units.
        If mS IsNot Nothing Then GetFy(mS)
        mLoadingForm = wasLoading
        If mS IsNot Nothing Then RunCodeCheck()
    End Sub

    Private Sub SetScreenForUnits()
        ' Also rereads mUnits from the button, so the call in frmMain_Load sets it even when no
        ' change event fired.
        mUnits = If(optUnits_0.Checked, "US", "SI")
        lblUnits_0.Text = If(mUnits = "US", "ft", "m")
        lblUnits_1.Text = If(mUnits = "US", "kip", "kN")
        lblUnits_2.Text = If(mUnits = "US", "kip-ft", "kNm")
    End Sub

    Private Sub txtInput_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.GotFocus, txtInput_1.GotFocus, txtInput_3.GotFocus, txtInput_4.GotFocus, txtInput_5.GotFocus, txtInput_7.GotFocus, txtInput_8.GotFocus, txtInput_9.GotFocus, txtInput_10.GotFocus, txt_KzL.GotFocus, txtMz_Torsion.GotFocus, txtG5_Lv.GotFocus
        Got_focus_txt(CType(sender, TextBox))
    End Sub

    Private Sub txtInput_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.LostFocus, txtInput_1.LostFocus, txtInput_3.LostFocus, txtInput_4.LostFocus, txtInput_5.LostFocus, txtInput_7.LostFocus, txtInput_8.LostFocus, txtInput_9.LostFocus, txtInput_10.LostFocus, txt_KzL.LostFocus, txtMz_Torsion.LostFocus, txtG5_Lv.LostFocus
        Lost_focus_txt(CType(sender, TextBox))
    End Sub

    Private Sub txtInput_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress, txtInput_1.KeyPress, txtInput_3.KeyPress, txtInput_4.KeyPress, txtInput_5.KeyPress, txtInput_7.KeyPress, txtInput_8.KeyPress, txtInput_9.KeyPress, txtInput_10.KeyPress, txt_KzL.KeyPress, txtMz_Torsion.KeyPress, txtG5_Lv.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.TextChanged, txtInput_1.TextChanged, txtInput_3.TextChanged, txtInput_4.TextChanged, txtInput_5.TextChanged, txtInput_7.TextChanged, txtInput_8.TextChanged, txtInput_9.TextChanged, txtInput_10.TextChanged, txt_KzL.TextChanged, txtMz_Torsion.TextChanged, txtG5_Lv.TextChanged
        ' Every edit reparses all twelve boxes, so the fields always match the screen. Val turns
        ' text that is not a number into 0.
        mCb = Val(txtInput_0.Text)
        mCm = Val(txtInput_1.Text)
        mLb = Val(txtInput_3.Text)
        mLcolx = Val(txtInput_4.Text)
        mLcoly = Val(txtInput_5.Text)
        mLcolz = Val(txt_KzL.Text)
        mP = Val(txtInput_7.Text)
        mMx = Val(txtInput_8.Text)
        mMy = Val(txtInput_9.Text)
        mV = Val(txtInput_10.Text)
        mMz = Val(txtMz_Torsion.Text)
        mLv = Val(txtG5_Lv.Text)
        ' The check runs only after loading and once a section exists.
        If Not mLoadingForm And mS IsNot Nothing Then RunCodeCheck()
    End Sub

    Private Sub lbl_KzL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_KzL.Click
        MsgBox("Effective length for torsional and flexural-torsional buckling, chapter E4." & vbCrLf &
               "AISC 360-16 calls it Lc.z (= Kz.Lz); AISC 360-10 writes Kz.L." & vbCrLf &
               "Lz is the laterally unbraced length for twisting; Kz = 1.0 for pinned ends is conservative.", MsgBoxStyle.Information, lbl_KzL.Text)
    End Sub

#End Region

#Region "Code check"

    ''' <summary>Runs cAISC2016 on the section (in inch) with the inputs converted to kip, inch and ksi, and fills the results.</summary>
    Private Sub RunAISC()
        ' Refreshes the labels, Fy and the fabricated flag before the check is set up.
        ShowSectionName(mS)         'a table section, or one frmUserSection hands over
        Dim cv As New cCodeUnitConvert
        Dim fL As Double, fF As Double, fM As Double, fS As Double
        ' The factors take screen values to inch, kip and kip-in. For US, 100 kip-ft times 12
        ' gives 1200 kip-in. fS is used only to show ksi stresses as MPa.
        If mUnits = "US" Then
            fL = 12 : fF = 1 : fM = 12 : fS = 1
        Else
            fL = cv.metre_inch : fF = cv.kN_kip : fM = cv.kNm_kipin : fS = cv.ksi_MPa
        End If
        ' The check works on a converted copy, so mS keeps its own units for the labels, plots and
        ' later runs.
        Dim s As cSectionProperties = mS.CopySection()
        s.ConvertUnits("mm_in")
        Dim c As New cAISC2016
        ' Stored before Codecheck runs, so More Data and the reports show this run even when it
        ' ends with errors.
        mCrun = c
        With c
            .DesignBasis_LRFDorASD = mDesignMethod
            .Spec2010 = Not mUseSpec_1
            .Section = s
            .Fy = mFy
            .Lb = mLb * fL : .Lcolx = mLcolx * fL : .Lcoly = mLcoly * fL : .Lcolz = mLcolz * fL : .Lv = mLv * fL
            ' Cb and Cm have no units and pass through unchanged.
            .Cb = mCb : .Cm = mCm
            .Paxial = mP * fF : .Vshear = mV * fF
            .Mxx = mMx * fM : .Myy = mMy * fM : .Torsion = mMz * fM
            ' On a one-line If, all the statements joined by colons depend on the condition, so
            ' the four factors are set together or not at all.
            If mPhiNonstandard Then .PhiAISC_t = mPhi_t : .PhiAISC_c = mPhi_c : .PhiAISC_b = mPhi_b : .PhiAISC_v = mPhi_v
            If mOmegaNonstandard Then .Omega_t = mOmega_t : .Omega_c = mOmega_c : .Omega_b = mOmega_b : .Omega_v = mOmega_v
            .InputUnits = mUnits
            .Codecheck()
        End With

        lstErrors.Items.Clear()
        lstWarnings.Items.Clear()
        For Each m As String In c.Errors : lstErrors.Items.Add(m) : Next
        For Each m As String In c.Warnings : lstWarnings.Items.Add(m) : Next
        ' With errors, the result labels keep the text from the last good run.
        If c.Errors.Count > 0 Then
            Me.HaveInvalidData = True
            Exit Sub
        End If

        Const f2 As String = "0.00"
        Const fm1 As String = "0.0"
        lbl_res_1.Text = Format(c.FlangeRatio, f2)
        lbl_res_2.Text = Format(c.FlangeLp, "0.0") & " / " & Format(c.FlangeLr, "0.0")
        lbl_res_3.Text = c.FlangeClass
        lbl_res_4.Text = Format(c.WebRatio, f2)
        lbl_res_5.Text = Format(c.WebLp, "0.0") & " / " & Format(c.WebLr, "0.0")
        lbl_res_6.Text = c.WebClass
        ' Both length and radius are in inch here, so the slenderness ratio has no units.
        lbl_res_7.Text = Format(c.Lcolx / s.rxx, "0.0")
        lbl_res_8.Text = Format(c.Lcoly / s.ryy, "0.0")
        ' Very large elastic stresses are capped at 99999 ksi before conversion. Fez of 1E+29 or
        ' more is shown as "-".
        lbl_res_9.Text = Format(Math.Min(c.Fex, 99999) * fS, "0") & " / " & Format(Math.Min(c.Fey, 99999) * fS, "0")
        lbl_res_10.Text = If(c.Fez < 1.0E+29, Format(c.Fez * fS, "0.0"), "-")
        lbl_res_11.Text = Format(Math.Min(c.Fe, 99999) * fS, "0.0")
        lbl_res_12.Text = Format(c.Fcr * fS, "0.0")
        lbl_res_13.Text = Format(c.Pn / fF, "0.0")
        lbl_res_14.Text = c.CompEqn
        ' Capacities and lengths go back to screen units by dividing by fM and fL. rts stays in
        ' inch.
        lbl_add_data_1.Text = Format(c.Mp / fM, fm1)
        lbl_add_data_2.Text = Format(c.My / fM, fm1)
        lbl_add_data_3.Text = Format(c.Lp / fL, f2)
        lbl_add_data_4.Text = Format(c.Lr / fL, f2)
        lbl_add_data_5.Text = Format(c.rts, f2)
        lbl_add_data_6.Text = c.FlexEqnX
        lbl_add_data_7.Text = c.FlexEqnY

        ' For ASD the label shows 1/v. A stored factor of 0.6 is therefore shown as Omega = 1.67.
        Dim pre As String = If(mDesignMethod = "LRFD", mchrPhi & " = ", mchrOmega & " = ")
        For Each pair As Object() In New Object() {New Object() {lblPhiOmega_0, c.phi_t}, New Object() {lblPhiOmega_1, c.phi_c}, New Object() {lblPhiOmega_2, c.phi_b}, New Object() {lblPhiOmega_3, c.phi_vUsed}, New Object() {lblPhiOmega_4, c.phi_tor}}
            ' Each pair holds a label and its factor. The Object is turned back into a Double
            ' here.
            Dim v As Double = pair(1)
            CType(pair(0), Label).Text = pre & Format(If(mDesignMethod = "LRFD", v, 1 / v), f2)
        Next

        ' A negative Paxial is tension: its size is shown with " T", and the ratio uses the
        ' absolute value.
        lblCodeCheck_0.Text = Format(Math.Abs(c.Paxial) / fF, "0.0") & If(c.Paxial < 0, " T", "")
        lblCodeCheck_1.Text = Format(c.Pc / fF, "0.0")
        lblCodeCheck_2.Text = Format(Math.Abs(c.Paxial) / c.Pc, "0.000")
        DisplayPassFail(lblPass_Fail_0, Math.Abs(c.Paxial) / c.Pc)
        lblCodeCheck_3.Text = Format(c.B1_Mux / fM, fm1)
        lblCodeCheck_4.Text = Format(c.Mcx / fM, fm1)
        lblCodeCheck_5.Text = Format(Math.Abs(c.B1_Mux) / c.Mcx, "0.000")
        DisplayPassFail(lblPass_Fail_1, Math.Abs(c.B1_Mux) / c.Mcx)
        lblCodeCheck_6.Text = Format(c.B1_Muy / fM, fm1)
        lblCodeCheck_7.Text = Format(c.Mcy / fM, fm1)
        lblCodeCheck_8.Text = Format(Math.Abs(c.B1_Muy) / c.Mcy, "0.000")
        DisplayPassFail(lblPass_Fail_2, Math.Abs(c.B1_Muy) / c.Mcy)
        lblShear_0.Text = Format(Math.Abs(c.Vshear) / fF, "0.0")
        lblShear_1.Text = Format(c.Vc / fF, "0.0")
        lblShear_2.Text = Format(c.ir10, "0.000")
        lblShear_3.Text = c.Vc_eqn
        DisplayPassFail(lblPass_Fail_3, c.ir10)
        ' The torsion rows are filled only when there is a torsion capacity. Otherwise they keep
        ' their earlier text, as do the Pe1 rows when the member is not in compression.
        If c.Tc > 0 Then
            lblCodeCheck_9.Text = Format(Math.Abs(c.Torsion) / fM, fm1)
            lblCodeCheck_10.Text = Format(c.Tc / fM, fm1)
            lblCodeCheck_11.Text = Format(c.irTorsion, "0.000")
            DisplayPassFail(lblPass_Fail_5, c.irTorsion)
        End If
        If c.Paxial > 0 Then
            lblCodeCheck_12.Text = Format(c.Pe1x / fF, "0")
            lblCodeCheck_14.Text = Format(c.Pe1y / fF, "0")
        End If
        lblCodeCheck_13.Text = Format(c.B1_x, "0.000")
        lblCodeCheck_15.Text = Format(c.B1_y, "0.000")
        lblCodeCheck_16.Text = Format(c.Cb, f2)
        lblCodeCheck_17.Text = Format(c.Cm, f2)
        lblCodeCheck_18.Text = c.CodeCheckEquation
        lblCodeCheck_19.Text = Format(c.ir1, "0.000")
        lblCodeCheck_20.Text = Format(c.ir2, "0.000")
        lblCodeCheck_21.Text = Format(c.irTotal, "0.000")
        DisplayPassFail(lblPass_Fail_4, c.irTotal)
        lblCodeCheck_22.Text = If(mUseSpec_1, "AISC 360-16", "AISC 360-10")
        lblCodeCheck_23.Text = mDesignMethod
        lblCodeCheck_24.Text = If(mUnits = "US", "kip, ft, ksi", "kN, m, MPa")

        lblMemberStresses_0.Text = Format(c.FcActual * fS, "0.0")
        lblMemberStresses_1.Text = Format(c.FbxTopActual * fS, "0.0")
        lblMemberStresses_2.Text = Format(c.FbxBottomActual * fS, "0.0")
        lblMemberStresses_3.Text = Format(c.FbyActual * fS, "0.0")
        lblMemberStresses_4.Text = Format(c.FvActual * fS, "0.0")
        lblMemberStresses_5.Text = Format(c.FvTorsion * fS, "0.0")
        ' fmax adds the magnitudes of the axial stress, the larger x bending stress and the y
        ' bending stress; fmin subtracts the bending parts from the axial stress. For fc = 10, fbx
        ' = ±15, fby = 5 and Fy = 50 ksi, the ratios are 30/50 = 0.600 and -10/50 = -0.200.
        Dim fmax As Double = Math.Abs(c.FcActual) + Math.Max(Math.Abs(c.FbxTopActual), Math.Abs(c.FbxBottomActual)) + Math.Abs(c.FbyActual)
        Dim fmin As Double = Math.Abs(c.FcActual) - Math.Max(Math.Abs(c.FbxTopActual), Math.Abs(c.FbxBottomActual)) - Math.Abs(c.FbyActual)
        lblYieldRatioMax.Text = Format(fmax / c.Fy, "0.000")
        lblYieldRatioMin.Text = Format(fmin / c.Fy, "0.000")
        ' Shear from load and torsion is compared with 0.6 Fy. For 6 + 3 ksi with Fy = 50, the
        ' ratio is 9/30 = 0.300.
        lblYieldRatioShear.Text = Format((c.FvActual + c.FvTorsion) / (0.6 * c.Fy), "0.000")
        lblStressRatio1.Visible = True
        lblStressRatio2.Visible = True
        lblStressRatio3.Visible = True
    End Sub

    Private Sub DisplayPassFail(ByVal lbl As Label, ByVal ratio As Double)
        lbl.Visible = True
        ' A ratio of exactly 1.000 passes. A NaN ratio fails the comparison, so it shows Fail.
        If ratio <= 1.0# Then
            lbl.Text = "Pass"
            lbl.ForeColor = Color.Green
        Else
            lbl.Text = "Fail"
            lbl.ForeColor = Color.Red
        End If
    End Sub

    Private Sub cmdMoreData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoreData.Click
        ' mCrun stays Nothing until the first run.
        If mCrun Is Nothing Then Exit Sub
        ' Chooses which contents CalculationDetails returns.
        mCrun.DataDisplayContents = "codedata"
        frmCodeData.txtData.Text = mCrun.CalculationDetails
        frmCodeData.Show()
    End Sub

#End Region

#Region "Menus"

    Private Sub mnuFactors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFactors.Click
        frmAISC360_phi_omega.DesignMethod_ASD_LRFD = mDesignMethod
        frmAISC360_phi_omega.Show()
    End Sub

    Private Sub mnuTorsionUBChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTorsionUBChannel.Click
        Dim frm As New frmTorsionDev
        frm.Show()
    End Sub

    Private Sub cmdGetCb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetCb.Click
        ' A separate window that is not modal. Its OK button writes Cb into txtInput_0, which
        ' reruns the check.
        Dim frm As New frmGetCb
        frm.Show()
    End Sub

    ''' <summary>The batch form works in m and kN: the screen goes to SI units first.</summary>
    Private Sub cmdBatchAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBatchAnalysis.Click
        If mS Is Nothing Then Exit Sub
        ' When the screen was in US units, this converts the boxes and fields to m and kN first,
        ' so the values passed below are already SI.
        optUnits_1.Checked = True
        With frmBatchAnalysis
            .Show()
            .Fy = mFy
            .BeamLb = mLb
            .Col_KLx = mLcolx
            .col_KLy = mLcoly
            .Beam_Cb = mCb
            ' The single Cm input is used for both column axes.
            .Col_Cmx = mCm
            .col_Cmy = mCm
            .BeamSection = mS
        End With
    End Sub

    Private Sub mnuAngleSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAngleSection.Click
        ' the angle form takes kip-in (US) or kNm, so US kip-ft moments are multiplied by 12
        Dim fM As Double = If(mUnits = "US", 12, 1)
        With frmAngleSection
            .Show()
            .CheckToAISC_WSD = (mDesignMethod = "ASD")
            .ASF = 1
            ' The angle form names the SI option "UK".
            .UnitsToUse = If(mUnits = "US", "US", "UK")
            .Pax = mP
            .Mxx = mMx * fM
            .Myy = mMy * fM
            .Fv_ = mV
        End With
    End Sub

    Private Sub mnuAPIjoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAPIjoints.Click
        frmApiPunchWSD_2014.Show()
        frmApiPunchWSD_2014.RegisteredUser = mRegisteredUser
    End Sub

    ''' <summary>Web yielding and crippling (J10.2, J10.3) of the I section, Fy in ksi, LRFD or ASD as on this screen.</summary>
    Private Sub mnuWebCrippling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWebCrippling.Click
        ' OrElse keeps Shape from being read when there is no section.
        If mS Is Nothing OrElse mS.Shape <> "I" Then
            MsgBox("Web crippling applies to I sections.", MsgBoxStyle.Information, mAppName)
            Exit Sub
        End If
        With frmAISCwebCrushing
            .Units_US_UK = If(mUnits = "US", "US", "UK")
            .Section = mS
            .Fy = mFy
            ' A checked mnuSetFactors stands for LRFD factors here. The menu item is clicked only
            ' when it disagrees with mDesignMethod, so it ends up matching.
            If .mnuSetFactors.Checked <> (mDesignMethod = "LRFD") Then .mnuSetFactors.PerformClick()
            .DesignCode_1989_360 = "360"
            .Show()
        End With
    End Sub

    Private Sub mnuChaptK_joints360_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChaptK_joints360_16.Click
        Dim frm As New frmChapterK
        frm.Edition = "360-16"
        frm.DesignMethod = mDesignMethod
        frm.Show()
    End Sub

    Private Sub mnuChaptK_joints_360_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChaptK_joints_360_10.Click
        Dim frm As New frmChapterK
        frm.Edition = "360-10"
        frm.DesignMethod = mDesignMethod
        frm.Show()
    End Sub

    Private Sub mnuConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConvert.Click
        frm_convert_units.Show()
    End Sub

    Private Sub mnu_calc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_calc.Click
        GetCalculator()
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowHelpFile(Me, mAppHelpFileName)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, "Member checks to AISC 360-16 and 360-10, LRFD and ASD.", mRegisteredUser)
    End Sub

#End Region

#Region "Print and Word"

    ''' <summary>The calc sheet body: inputs, the check's calculation details and the results.</summary>
    Private Function ReportLines() As List(Of String)
        ' Rebuilt on every call, which means every printed page, from the labels as they stand at
        ' that moment.
        Dim l As New List(Of String)
        Dim c As cAISC2016 = mCrun
        l.Add(mAppName & "   " & lblCodeCheck_22.Text & "  " & mDesignMethod)
        l.Add("Section " & lblsection.Text & "   steel " & lblGrade.Text & "  Fy = " & lbl_Fy.Text)
        l.Add("Lb = " & txtInput_3.Text & "  Lc.x = " & txtInput_4.Text & "  Lc.y = " & txtInput_5.Text & "  " & lbl_KzL.Text & " = " & txt_KzL.Text & "  (" & lblUnits_0.Text & ")")
        l.Add("Pr = " & txtInput_7.Text & " " & lblUnits_1.Text & "  Mr.x = " & txtInput_8.Text & "  Mr.y = " & txtInput_9.Text & " " & lblUnits_2.Text & "  Vr = " & txtInput_10.Text & "  Tr = " & txtMz_Torsion.Text & "  Cb = " & txtInput_0.Text & "  Cm = " & txtInput_1.Text)
        l.Add("")
        ' Splitting on CR-LF and on a bare LF keeps each detail line separate.
        ' StringSplitOptions.None keeps the blank lines.
        If c IsNot Nothing Then l.AddRange(c.CalculationDetails.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None))
        l.Add("")
        l.Add("Axial " & lblCodeCheck_2.Text & "  bending x " & lblCodeCheck_5.Text & "  bending y " & lblCodeCheck_8.Text & "  shear " & lblShear_2.Text & "  " & lblCodeCheck_18.Text & " = " & lblCodeCheck_21.Text & "  " & lblPass_Fail_4.Text)
        Return l
    End Function

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        PrintOutput(False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        PrintOutput(True)
    End Sub

    Private Sub PrintOutput(ByVal isPreview As Boolean)
        Dim prtdoc As New PrintDocument
        prtdoc.PrintController = New StandardPrintController
        ' The printer dialog is shown only for real printing. Preview goes straight to the calc
        ' sheet questions.
        If Not isPreview Then
            PrintDialog1.Document = prtdoc
            If PrintDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        End If
        ' Asked after the printer choice; cancelling it prints nothing.
        If Not General1.AskCalcSheetData() Then Exit Sub
        ' Each job starts from the first report line.
        mPrintLine = 0
        AddHandler prtdoc.PrintPage, AddressOf PrintPage
        If isPreview Then
            PrintPreviewDialog1.Document = prtdoc
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Else
            prtdoc.Print()
        End If
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim f As New Font("Courier New", 8)
        Dim y As Single
        If mPrintLine = 0 Then
            ' Page one gets the full header, and cancelling it ends the page with nothing more
            ' printed. Later pages get the continuation header.
            If Not General1.PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then Exit Sub
        Else
            General1.PrintCalcSheetContinuationHeaderNET(e, False)
        End If
        y = 180
        Dim lines As List(Of String) = ReportLines()
        ' Four line heights above the bottom margin are kept free for the three footer lines.
        Dim bottom As Single = e.MarginBounds.Bottom - 4 * f.GetHeight(e.Graphics)
        While mPrintLine < lines.Count And y < bottom
            e.Graphics.DrawString(lines(mPrintLine), f, Brushes.Black, e.MarginBounds.Left, y)
            y += f.GetHeight(e.Graphics)
            mPrintLine += 1
        End While
        e.HasMorePages = mPrintLine < lines.Count
        If Not e.HasMorePages Then
            ' Reset on the last page so that a preview that renders again, or the next job, starts
            ' from the first line.
            mPrintLine = 0
            y = bottom
            e.Graphics.DrawString(General1.Footer1, f, Brushes.Black, e.MarginBounds.Left, y) : y += f.GetHeight(e.Graphics)
            e.Graphics.DrawString(General1.Footer2, f, Brushes.Black, e.MarginBounds.Left, y) : y += f.GetHeight(e.Graphics)
            e.Graphics.DrawString(General1.Footer3, f, Brushes.Black, e.MarginBounds.Left, y)
        End If
    End Sub

    Private Sub mnuPrintWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintWord.Click
        ' Word is driven late-bound through COM, so every member call on objWord and doc is
        ' resolved at run time.
        Dim objWord As Object = CreateObject("Word.Application")
        Dim cancelled As Boolean, ft1 As String = "", ft2 As String = "", ft3 As String = ""
        objWord.Visible = True
        Dim doc As Object = objWord.Documents.Add()
        PrintCalcSheetHeaderMSWord(objWord, mRegisteredUser, cancelled, ft1, ft2, ft3, "")
        If cancelled Then
            ' Cancelling the header closes the new document without saving it.
            doc.Close(False)
            Exit Sub
        End If
        With objWord.Selection
            .Font.Name = "Courier New"
            .Font.Size = 9
            For Each l As String In ReportLines()
                .TypeText(l)
                .TypeParagraph()
            Next
            ' The three footer lines are typed after the body of the report.
            .TypeText(ft1) : .TypeParagraph()
            .TypeText(ft2) : .TypeParagraph()
            .TypeText(ft3) : .TypeParagraph()
        End With
    End Sub

#End Region

End Class
End Namespace
