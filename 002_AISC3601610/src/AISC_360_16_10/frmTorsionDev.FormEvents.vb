Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Namespace AISC_360_16_10
Partial Public Class frmTorsionDev
    Inherits System.Windows.Forms.Form
    '===========================================================
    Private Sub frmTorsionDev_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim Success As Boolean
        Dim strText As String
        Dim objSteel As cSteelYield
        Dim errmsg As String = ""
        '
        mLoadingForm = True
        '************************
        'for paid-for stuff
        Success = True
        '************************
        'for free stuff
        Success = False
        '************************
        mAppName = My.Application.Info.ProductName
        mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        mAppVersionDate = My.Application.Info.Description
        'UPGRADE_WARNING: App property App.Path was upgraded to My.Application.Info.DirectoryPath which has a different behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        mAppHomeDirectory = My.Application.Info.DirectoryPath
        'UPGRADE_WARNING: App property App.Path was upgraded to My.Application.Info.DirectoryPath which has a different behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        mAppHelpFileName = My.Application.Info.DirectoryPath & "\Aisc360.chm"
        '
        mTitle = "AISC 360-16 Torsion DG9"
        Text = mTitle
        '
        'setup the mru files (this also selects the most-recently-used at startup)
        m_MruList = New cMruList("AISC_360Torsion", "frmMainMRU", mnuFileM, 5)

        'multi-functional globals
        mDesignMethod = "LRFD"
        ' Placeholders of 1. Fy is replaced by GetFy once a grade is selected.
        mFy = 1 : mCb = 1 : mCmx = 1 : mCmy = 1
        mIsRolled = True : mIsWelded = False

        'persistent values for input and output
        txtInput_0.Text = Format(mCb, "0.00")

        mnuFactors.Text = "Set " & mchrPhi
        lblPhiNonstandard.Visible = False
        lblPhiNonstandard.Text = mchrPhi & " changed"
        ToolTip1.SetToolTip(lblPhiNonstandard, "Warning: One or more " & mchrPhi & " values are not their AISC 360 value ")

        'phi and omega defaults
        mPhi_t = 0.9 : mPhi_c = 0.9 : mPhi_b = 0.9 : mPhi_v = 0.9
        ' The defaults pair each phi of 0.9 with an Omega of 1.67, which is about 1.5 / 0.9.
        mOmega_t = 1.67 : mOmega_c = 1.67 : mOmega_b = 1.67 : mOmega_v = 1.67

        'load units
        i = Val(GetSetting("AISC_360Torsion", "Units", "idx", "0"))
        ' Only 0 (imperial) and 1 (metric) are recognised. Any other stored value leaves
        ' mLoadUnits and both option buttons at their designer state.
        Select Case i
            Case 0 'imperial
                mLoadUnits = "US"
                optUnits_0.Checked = True
            Case 1 'metric
                mLoadUnits = "UK"
                optUnits_1.Checked = True
        End Select
        'set screen input/output for current units
        SetScreenForUnits()

        objSteel = New cSteelYield()
        'load standard listboxes
        'loading fy listbox
        objSteel.LoadListBoxSteelCodes(lstSteel, False)
        'get the last saved item and set it if it exists
        i = Val(GetSetting("AISC_360Torsion", "SteelCode", "idx", "0"))
        ' A closed form with nothing selected saves SelectedIndex as -1, so that is raised to 0
        ' here. An index past the end of the list throws and is reported by the Catch below.
        If i < 0 Then i = 0
        Try
            ' Selecting a steel code runs lstSteel_SelectedIndexChanged, which fills lstSteelGrade
            ' for that code unless IsInitialising is set.
            lstSteel.SelectedIndex = i
        Catch excpt As Exception
            MsgBox(errmsg & vbCrLf & excpt.ToString)
        End Try
        ' Lets queued messages, including the list events raised above, be handled while
        ' mLoadingForm is still True.
        Application.DoEvents()

        'the form has finished loading, so the grade selection may now fire its event
        mLoadingForm = False
        Try
            ' Runs after mLoadingForm is cleared so the grade handler is no longer blocked. The
            ' grade list was filled and set to index 0 while loading, so this assignment may not
            ' count as a change. For that reason the grade and Fy are also set directly below.
            lstSteelGrade.SelectedIndex = 0
        Catch excpt As Exception
            MsgBox(errmsg & vbCrLf & excpt.ToString)
        End Try

        'set up section file and load sectiondata
        mSectPropsData.LoadSectionFiles(cboSectionFile)

        strText = GetSetting("AISC_360Torsion", "Sectionfile", "datafile", "American")
        ' A user data file is never selected automatically at startup; the built-in file is used
        ' instead.
        If strText = "Your data file" Then strText = "American"
        ' Assigning the text of a listed entry selects it, which runs
        ' cboSectionFile_SelectedIndexChanged to read the file and fill cboSections before the
        ' first section is picked.
        cboSectionFile.Text = strText

        cboSections.SelectedIndex = 0

        ' Set directly because lstSteelGrade_SelectedIndexChanged returned early while
        ' mLoadingForm was True.
        mGrade = lstSteelGrade.Text
        GetFy()
        lblGrade.Text = mGrade
        lbl_Fy.Text = mFy.ToString("0.0")

        Setup_lsvLoadCases()

        SetUp_dgv_output(dgvResults)
        SetUp_dgv_output(dgvTop10)

    End Sub
    '===========================================================
    Private Sub frmTorsionDev_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'save choice of units to registry
        Dim idx As Short
        ' Any state other than optUnits_0 checked is saved as metric (1).
        If optUnits_0.Checked Then
            idx = 0
        Else
            idx = 1
        End If
        SaveSetting("AISC_360Torsion", "Units", "idx", CStr(idx))
        ' This may be -1 if nothing is selected. The form load clamps it back to 0.
        SaveSetting("AISC_360Torsion", "SteelCode", "idx", CStr(lstSteel.SelectedIndex))
        SaveSetting("AISC_360Torsion", "Sectionfile", "datafile", cboSectionFile.Text)
        '***************************************************************************************

    End Sub
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'If applcation.exe is shut down (i.e via windows ALT+F4 or X in corner of application),

        'only unregister if there is a current ID contained in the UDF.
        If System.IO.File.Exists(mLicenceDataFileName) Then
            Try
                If Not mClient Is Nothing Then
                    mClient.Unregister()
                Else
                End If
            Catch ex As Exception
                MessageBox.Show("FormClosing event. Exception: " & ex.Message, "Licence Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If
    End Sub
    Private Sub cmdDisplaySectProps_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplaySectProps.Click
        With frmCodeData
            .txtData.Text = mSectPropsData.ReturnSectionProperties(mS)
            .Text = "Section properties"
            .Show()
            .BringToFront()
        End With
    End Sub

    Private Sub cmdViewSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewSection.Click
        ' A new plot form is made on each click, so several sections can be plotted side by side.
        ' The properties form above is a single shared instance.
        Dim newForm As New frmPlotSection
        With newForm
            .SectionObject = mS
            .Text = mS.UserDescription
            .Show()
            .BringToFront()
        End With
    End Sub
    ''' <summary>
    ''' Both grids must already have at least six columns; columns 0 to 5 are set here.
    ''' </summary>
    Private Sub SetUp_dgv_output(ByRef dgv As DataGridView)
        With dgv
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            .RowHeadersVisible = False
            .Columns(1).HeaderText = mchrSigma & "w + " & mchrSigma & "b" ' ksi
            .Columns(2).HeaderText = "Flange" & vbCrLf & mchrtau & "t+" & mchrtau & "w+" & mchrtau & "b" ' ksi
            .Columns(3).HeaderText = "Web" & vbCrLf & mchrtau & "t+" & mchrtau & "w+" & mchrtau & "b" ' ksi
            .Columns(4).HeaderText = "IR max"
            .Columns(0).Width = 60        'code check label
            .Columns(1).Width = 75
            .Columns(2).Width = 75
            .Columns(3).Width = 75
            .Columns(4).Width = 40               'Max IR
            .Columns(5).Width = 25               'Pass Fail
        End With
    End Sub
    Private Sub Setup_lsvLoadCases()
        Try
            'set up load cases listview
            lsvLoadCases.View = View.SmallIcon
            lsvLoadCases.LargeImageList = imgListLoadCases
            lsvLoadCases.SmallImageList = imgListLoadCases
            ' Item 0 is not a load case. The selection handler ignores index 0, so case N sits at
            ' index N and uses image N.
            lsvLoadCases.Items.Add("Support conditions ", 0)
            lsvLoadCases.Items.Add("Case 1. Point torque applied at the free end", 1)
            lsvLoadCases.Items.Add("Case 2. T applied to member end, which can rotate about Z.", 2)
            lsvLoadCases.Items.Add("Case 3.                                                     ", 3)
            lsvLoadCases.Items.Add("Case 4. T as a UDL.                                        ", 4)
            lsvLoadCases.Items.Add("Case 5.                                                    ", 5)
            lsvLoadCases.Items.Add("Case 6.                                                    ", 6)
            lsvLoadCases.Items.Add("Case 7. As for 1 but fixed support.                        ", 7)
            lsvLoadCases.Items.Add("Case 8.                                                     ", 8)
            lsvLoadCases.Items.Add("Case 9.                                                     ", 9)
            lsvLoadCases.Items.Add("Case 10. T as linearly varying distributed load. ", 10)
        Catch ex As Exception
            MessageBox.Show("error : " & ex.Message)
        End Try
    End Sub

    Private Sub cboSections_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSections.SelectedIndexChanged
        ' With Option Strict Off, a Nothing SelectedItem also compares equal to "" and is skipped
        ' here.
        If cboSections.SelectedItem = "" Then
            'do nothing as a section has not been selected
        Else
            ' The section is replaced before GetFy runs so that Fy is worked out for the newly
            ' chosen section.
            SetSections()
            GetFy()
            DisplaySectionData()
        End If
    End Sub
    '***********************
    Private Sub SetSections()
        'set the 'mS' section from the db
        mS = New cSectionProperties
        ' If the lookup throws, mS stays as the blank cSectionProperties created just above, not
        ' the section chosen before.
        Try
            'get the section data from the database with the correct ID
            mS = mSectPropsData.SectionByID(Trim(cboSections.SelectedItem.ToString))
        Catch ex As Exception
            MsgBox(ex.ToString, vbExclamation)
        End Try
    End Sub
    '==========================================================================================
    Private Sub lstSteel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSteel.SelectedIndexChanged
        'loads grades into lstbox on user changing steel code

        If IsInitialising Then
            Exit Sub
        End If
        Dim objSteel As New cSteelYield
        Dim i As Integer

        ' Positions 0, 1 and 2 must match the order in which LoadListBoxSteelCodes fills lstSteel.
        ' Any other index leaves the grade list as it was.
        Select Case lstSteel.SelectedIndex
            Case 0
                mSteelThicknessCode = "US"
                objSteel.LoadListBoxAISC(lstSteelGrade)
            Case 1
                mSteelThicknessCode = "EN"
                objSteel.LoadListBoxEN10025(lstSteelGrade)
            Case 2
                mSteelThicknessCode = "BS"
                objSteel.LoadListBoxBS5950_2000(lstSteelGrade)
        End Select

        ' Selecting the first grade runs lstSteelGrade_SelectedIndexChanged, so Fy follows the new
        ' code, except while the form is loading.
        lstSteelGrade.SelectedIndex = 0

    End Sub

    Private Sub lstSteelGrade_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSteelGrade.SelectedIndexChanged
        'set the new value of fy to use for calculations
        'user has selected a new grade instead on entering their own fy
        '-----------------------------------------------------------------
        If IsInitialising Then Exit Sub
        If mLoadingForm Then Exit Sub
        '
        txt_Fy.Text = "" 'this line cannot be relocated to a more logical position as its apperance is only to force a change of blue
        mIsUserFy = False 'm.._user_fy is set to true by a user entering their own fy on the screen
        lbl_Fy_set.Enabled = False
        lblGeneral_0.Enabled = True
        '
        mGrade = lstSteelGrade.Text
        lblGrade.Text = mGrade

        ' This must come after the clear of txt_Fy above. Clearing it fires txt_Fy_TextChanged,
        ' which sets mFy to 0, mGrade to "n.a." and mIsUserFy to True. The lines above and GetFy
        ' here overwrite all three.
        GetFy()
    End Sub

    Private Sub mnu_calc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_calc.Click
        General1.GetCalculator()
    End Sub

    Private Sub mnuConvert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuConvert.Click
        'convert units
        frm_convert_units.Show()
    End Sub

    Private Sub mnuFactors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFactors.Click
        frmAISC360_phi_omega.DesignMethod_ASD_LRFD = mDesignMethod
        frmAISC360_phi_omega.Show()
    End Sub

    Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnufileExit.Click
        Me.Close()
    End Sub

    Private Sub txt_Fy_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.TextChanged
        ' user forcing new steel strength

        If IsInitialising Then Exit Sub
        ' Any typed Fy overrides the grade, so the grade is shown as not applicable until a grade
        ' is chosen again.
        mGrade = "n.a."
        lblGrade.Text = ""
        mIsUserFy = True
        ' Val reads only the leading number and gives 0 for text with no number. For example
        ' "50ksi" gives 50 and "" gives 0.
        mFy = Val(txt_Fy.Text)
        lbl_Fy.Text = CStr(mFy)

    End Sub

    Private Sub txt_Fy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.Enter
        General1.Got_focus_txt(txt_Fy)
        lbl_Fy_set.Enabled = True
    End Sub

    Private Sub txt_Fy_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.Leave
        General1.Lost_focus_txt(txt_Fy)
    End Sub

    Private Sub txt_Fy_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt_Fy.KeyPress
        General1.KeyPress_TAB(eventArgs)
    End Sub

    Private Sub optUnits_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optUnits_0.CheckedChanged
        '
        If IsInitialising Then Exit Sub
        '
        If optUnits_0.Checked Then
            mLoadUnits = "US"
            GetInputLoadFactors()
            DisplaySectionData()
            SetScreenForUnits()
        End If
    End Sub

    Private Sub optUnits_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optUnits_1.CheckedChanged
        '
        If IsInitialising Then Exit Sub
        '
        If optUnits_1.Checked Then
            mLoadUnits = "UK"
            GetInputLoadFactors()
            DisplaySectionData()
            SetScreenForUnits()

        End If
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        PrintOutput(False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        PrintOutput(True)
    End Sub
    Private Sub mnuPrintWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub cmdMoreData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        mCrun.DataDisplayContents = "codedata"

    End Sub

    Private Sub txtInput_0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_0.GotFocus
        General1.Got_focus_txt(txtInput_0)
    End Sub

    Private Sub txtInput_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_0_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_0.LostFocus
        General1.Lost_focus_txt(txtInput_0)
    End Sub
    ''' <summary>
    ''' The number passed to InputTextChanged identifies which input changed. Each text box must
    ''' keep its own number.
    ''' </summary>
    Private Sub txtInput_0_TextChanged() Handles txtInput_0.TextChanged
        InputTextChanged(0)
    End Sub

    Private Sub txt_Lb_LTB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lb_LTB.GotFocus
        General1.Got_focus_txt(txt_Lb_LTB)
    End Sub

    Private Sub txt_Lb_LTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Lb_LTB.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txt_Lb_LTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Lb_LTB.LostFocus
        General1.Lost_focus_txt(txt_Lb_LTB)
    End Sub

    Private Sub txt_Lb_LTB_TextChanged() Handles txt_Lb_LTB.TextChanged
        InputTextChanged(3)
    End Sub

    Private Sub txtMz_Torsion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        InputTextChanged(12)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        frmTorsionHelp.Show() 'This must always come before other form specific code
    End Sub
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        'displays the applications version number
        'handles label with id : lblVersion, for the number
        'handles label with id : lblVersionDate, for the date
        General1.DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mAppAboutMessage, mRegisteredUser)
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ' Let the user select the file to open

        dlgOpen.Title = "Open existing data file"
        dlgOpen.Filter = "All files (*.*)|*.*"
        'Display the File Open dialog
        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileRead(dlgOpen.FileName)
        End If
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        'opens a file dialog to allow a user to enter a file name to save
        'writes the details of the current load case analysis to that file
        dlgSave.Title = "Save code check data"

        'Display the File Save dialog
        If dlgSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileSave(dlgSave.FileName)
            're-order mru list
            m_MruList.Add(dlgSave.FileName)
        End If
    End Sub
    Private Sub optDesignLRFD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDesignLRFD.CheckedChanged
        If IsInitialising Then Exit Sub
        ' Both design option buttons raise this event on a switch, so SetScreenForDesignMethod
        ' runs twice, once from each handler.
        If optDesignLRFD.Checked Then
            mDesignMethod = "LRFD"
        End If
        SetScreenForDesignMethod()
    End Sub

    Private Sub optDesignASD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDesignASD.CheckedChanged
        If IsInitialising Then Exit Sub
        If optDesignASD.Checked Then
            mDesignMethod = "ASD"
        End If
        SetScreenForDesignMethod()
    End Sub
    '*************************************
    Private Sub cmdShape_I_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShape_I.Click
        Dim iSectionsFound As Integer
        iSectionsFound = mSectPropsData.LoadSectionsComboBoxByShape("I", cboSections, mReverseOrder)
        ' When no sections of this shape are found, mSelectedShape keeps its previous value, so
        ' the reverse button reloads the earlier shape.
        If iSectionsFound = 0 Then
            MsgBox("No I shape sections found.", MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "I"
        End If
    End Sub

    Private Sub cmdShape_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShape_C.Click
        Dim iSectionsFound As Integer
        iSectionsFound = mSectPropsData.LoadSectionsComboBoxByShape("[", cboSections, mReverseOrder)
        If iSectionsFound = 0 Then
            MsgBox("No Channel shape sections found.", MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "["
        End If
    End Sub

    '*************************************
    Private Sub cmdShape_reverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShape_reverse.Click
        Dim iSectionsFound As Integer
        ' Reloads the current shape filter in the opposite order. After a new section file this is
        ' "ALL".
        mReverseOrder = Not mReverseOrder

        iSectionsFound = mSectPropsData.LoadSectionsComboBoxByShape(mSelectedShape, cboSections, mReverseOrder)

    End Sub

    Private Sub cboSectionFile_SelectedIndexChanged() Handles cboSectionFile.SelectedIndexChanged
        'setup section file and load sectiondata

        mSectionDataFile = mSectPropsData.SectionsListBoxSelected(cboSectionFile.Text, dlgOpen)

        Dim bError As Boolean
        mSectPropsData.Read_Input_File(mSectionDataFile, dlgOpen, bError)
        If bError Then
            MessageBox.Show("The section data file could not be read.", mTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'reset shape save seed
        mSelectedShape = "ALL"
        mReverseOrder = False
        Dim NumSectionsFound As Integer

        'load sections combobox using parameters set above
        NumSectionsFound = mSectPropsData.LoadSectionsComboBoxByShape(mSelectedShape, cboSections, mReverseOrder)
        cboSections.SelectedIndex = 0

        SaveSetting("SpanAnalysis", "Sectionfile", "datafile", cboSectionFile.Text)

    End Sub

    Private Sub txtTorque_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTorque.Enter
        General1.Got_focus_txt(txtTorque)
        lbl_Fy_set.Enabled = True
    End Sub

    Private Sub txtTorque_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTorque.Leave
        General1.Lost_focus_txt(txtTorque)
    End Sub

    Private Sub txtTorque_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTorque.KeyPress
        General1.KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtTorque_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTorque.TextChanged
        InputTextChanged(1)
    End Sub

    Private Sub txtAlphaL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlphaL.Enter
        General1.Got_focus_txt(txtAlphaL)
        lbl_Fy_set.Enabled = True
    End Sub

    Private Sub txtAlphaL_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAlphaL.Leave
        General1.Lost_focus_txt(txtAlphaL)
    End Sub

    Private Sub txtAlphaL_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtAlphaL.KeyPress
        General1.KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtAlphaL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAlphaL.TextChanged
        InputTextChanged(2)
    End Sub

    Private Sub txtSpan_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan.Enter
        General1.Got_focus_txt(txtSpan)
        lbl_Fy_set.Enabled = True
    End Sub

    Private Sub txtSpan_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan.Leave
        General1.Lost_focus_txt(txtSpan)
    End Sub

    Private Sub txtSpan_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan.KeyPress
        General1.KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txtSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpan.TextChanged
        InputTextChanged(4)
    End Sub

    Private Sub btnRunCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunCheck.Click
        mUseCheckPointsTable = True
        RunCheck()
    End Sub

    Private Sub btnDGVdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDGVdelete.Click
        'delete selected rows from the datagrid view
        For Each r As DataGridViewRow In Me.dgvFlexPoints.SelectedRows
            ' Removing the uncommitted new row throws. The exception is swallowed so that the
            ' other selected rows are still deleted.
            Try
                Me.dgvFlexPoints.Rows.Remove(r)
            Catch ex As Exception
            End Try
        Next r
    End Sub

    Private Sub btnDGVsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveCheckPointsCollection()
    End Sub

    Private Sub lsvLoadCases_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvLoadCases.SelectedIndexChanged
        'display the load case and set appropriate screen controls
        'handles grpLoadCase which frames the component controls
        'handles lsvLoadCases which is contained in the grpLoadCase frame
        'handles lblLoadCases which appears on screen if no load cases is selected


        If lsvLoadCases.FocusedItem.Index > 0 Then
            'load up appropriate load case picture
            mLoadCase = lsvLoadCases.FocusedItem.Index
            ' The picture is taken by list position, so the order of items in lsvLoadCases must
            ' match the order of images in imgListLoadCases.
            picLoadcase.Image = imgListLoadCases.Images(lsvLoadCases.FocusedItem.Index)
            lblLoadCase.Visible = False
            lblSelectedCase.Text = "Case " & mLoadCase

            ' Cases 3 and 5 take a user alpha L. Cases 1 and 7 fix it at 1 and lock it. For the
            ' other cases the box is locked but keeps whatever value it last held.
            Select Case CInt(mLoadCase)
                Case 3, 5
                    lblAlphaL.Enabled = True
                    txtAlphaL.Enabled = True

                Case 1, 7
                    ' Option Strict Off turns the integer into the text "1".
                    txtAlphaL.Text = 1
                    lblAlphaL.Enabled = False
                    txtAlphaL.Enabled = False

                Case Else 'other
                    lblAlphaL.Enabled = False
                    txtAlphaL.Enabled = False

            End Select

        End If

    End Sub
    Private Sub cmdUserSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUserSection.Click
        'open and fill the user member properties form
        frmUserSection.CallingObject = Me
        frmUserSection.Show()
        frmUserSection.optShape_CHS.Enabled = False
        frmUserSection.optShape_RHS.Enabled = False
        frmUserSection.optSymmetry_1.Enabled = False
        ' The unit strings must match the values of mLoadUnits: "US" gives inches, and anything
        ' else gives millimetres.
        If mLoadUnits = "US" Then
            frmUserSection.CodeCheckUnits = "in"
        Else
            frmUserSection.CodeCheckUnits = "mm"
        End If
    End Sub

    Private Sub btnRun2Danalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun2Danalysis.Click
        'set command for RunCheck() to fill the check points table
        'If this is not being used, then fill the 1-d array of loading and vee
        mUseCheckPointsTable = False
        Run2D()
        ' The code check of the 2D analysis is enabled only after Run2D has been started once.
        btnAnalyse2D.Enabled = True
    End Sub

    Private Sub btnAnalyse2D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalyse2D.Click
        Run2DAnalysisCheck()
    End Sub

    Private Sub btnHelp2D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp2D.Click
        Dim s As String

        s = "Press the 'Run 2D analysis' button to see the analysis form." & vbCrLf
        s &= "Enter the (non-torsional) beam loading and when done press the 'Code check results' button. This will then display the output." & vbCrLf
        s &= "It is not necessary to close the 2D analysis form before pressing the 'Code check the analysis' button."
        MsgBox(s, MsgBoxStyle.Information, "Help on 2D")

    End Sub

    Private Sub dgvTop10_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvTop10.SortCompare
        ' ROW sort compare is not allowed in DataGridView, only by column
        ' This code (SortCompare) makes the whole column name return as the
        ' "sort value" for all rows. The code block sorts whatever was
        ' passed to it in the SortCompare event.

        e.SortResult = CSng(e.CellValue1).CompareTo(CInt(e.CellValue2))
        ' Handled makes the grid use SortResult instead of its own comparison.
        e.Handled = True
    End Sub

    Private Sub dgvResults_SortCompare(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewSortCompareEventArgs) Handles dgvResults.SortCompare
        ' ROW sort compare is not allowed in DataGridView, only by column
        ' This code (SortCompare) makes the whole column name return as the
        ' "sort value" for all rows. The code block sorts whatever was
        ' passed to it in the SortCompare event.

        e.SortResult = CSng(e.CellValue1).CompareTo(CInt(e.CellValue2))
        e.Handled = True
    End Sub

    Private Sub dgvTop10_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTop10.CellContentClick
        ' The collapsed and expanded sizes share a bottom edge at 261 px (0 + 261 and 82 + 179),
        ' so the grid grows upward only.
        mTop10Expanded = Not mTop10Expanded

        With dgvTop10
            'bring the chosen dgv to the front above the other one
            .BringToFront()

            'set the heights for toggle up/down
            If mTop10Expanded Then
                .Top = 0

                .Height = 261
            Else
                .Top = 82
                .Height = 179
            End If
        End With
    End Sub

    Private Sub dgvFlexPoints_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFlexPoints.CellContentClick
        mFlexPointsExpanded = Not mFlexPointsExpanded
        With dgvFlexPoints
            'bring the chosen dgv to the front above the other one
            .BringToFront()

            'set the heights for toggle up/down
            If mFlexPointsExpanded Then
                .Top = 0

                .Height = 260
            Else
                .Top = 60
                .Height = 161
            End If
        End With
    End Sub

    Private Sub dgvResults_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResults.CellContentClick
        mResultsExpanded = Not mResultsExpanded

        With dgvResults
            'bring the chosen dgv to the front above the other one
            .BringToFront()

            'set the heights for toggle up/down
            If mResultsExpanded Then
                ' Both states end at 622 px (36 + 586 and 416 + 206), so the grid grows upward
                ' only.
                .Top = 36
                .Height = 586
            Else
                .Top = 416
                .Height = 206
            End If
        End With
    End Sub
End Class
End Namespace
