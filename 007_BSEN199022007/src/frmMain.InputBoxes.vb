' Event handlers for the main form's input panel turn edits to option buttons, text boxes, shape
' buttons and menu items into form-level fields, then push them to the calculation through
' PassInputData or InputData(index). Every text box here routes KeyPress to General1.KeyPress_TAB,
' focus changes to Got_focus_txt/Lost_focus_txt, and TextChanged either to InputData with a fixed
' index (0 to 13 for txtInput_n, 20 for txtLcrT, 21 for txtVyEd) or to a field plus PassInputData.
' The option-button and Fy handlers return at once while IsInitialising is set, so filling
' controls during setup does not recalculate. The shape buttons reload lstSections and record
' mSelectedShape, which the reverse-order button reuses.
Imports WinExtendedControls
Imports common.LimitState_ULS
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        mCrun.PrintOutput(PrintDialog1, PrintPreviewDialog1, True)
    End Sub
    ''' <summary>
    ''' Word output goes entirely through mCrun.PrintOutputWord; this form passes it no dialogs or
    ''' options.
    ''' </summary>
    Private Sub mnuPrintWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintMSWord.Click
        mCrun.PrintOutputWord()
    End Sub

    ''' <summary>
    ''' mRolled and mWelded are always set as an opposite pair. CheckedChanged fires on the button
    ''' that loses its check as well as the one that gains it, so the Checked test makes only the
    ''' newly selected button write state, and PassInputData runs once per switch.
    ''' </summary>
    Private Sub optManufacture_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optManufacture_0.CheckedChanged
        ' While IsInitialising is true, setting the option buttons programmatically must not write
        ' fields or recalculate, so the handler leaves at once.
        If IsInitialising Then Exit Sub
        If optManufacture_0.Checked Then
            mRolled = True
            mWelded = False
            Me.PassInputData()
        End If
    End Sub
    ''' <summary>
    ''' Mirror of optManufacture_0: selecting this button sets welded and clears rolled, then
    ''' recalculates once.
    ''' </summary>
    Private Sub optManufacture_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optManufacture_1.CheckedChanged
        If IsInitialising Then Exit Sub
        If optManufacture_1.Checked Then
            mRolled = False
            mWelded = True
            Me.PassInputData()
        End If
    End Sub
    ''' <summary>
    ''' Both hydro option buttons drive the single flag mApplyHydrostaticLoad; this one sets it
    ''' True, and only when it becomes checked.
    ''' </summary>
    Private Sub optHydro_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHydro_0.CheckedChanged
        If IsInitialising Then Exit Sub
        If optHydro_0.Checked Then
            mApplyHydrostaticLoad = True
            Me.PassInputData()
        End If
    End Sub
    ''' <summary>
    ''' Sets mApplyHydrostaticLoad False when this button becomes checked; the Checked filter again
    ''' stops the unchecking event from recalculating twice.
    ''' </summary>
    Private Sub optHydro_1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHydro_1.CheckedChanged
        If IsInitialising Then Exit Sub
        If optHydro_1.Checked Then
            mApplyHydrostaticLoad = False
            Me.PassInputData()
        End If
    End Sub

    ''' <summary>
    ''' Typing a yield strength moves the check to a user value: mGrade becomes "n.a." and mIsUserFy
    ''' becomes True before the new mFy is passed on.
    ''' </summary>
    Private Sub txt_Fy_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.TextChanged
        If IsInitialising Then Exit Sub
        mGrade = "n.a."
        mIsUserFy = True
        ' Val reads only the leading number, so "275abc" gives 275, while "" or "abc" gives 0, and
        ' 0 is then passed on as Fy.
        mFy = Val(txt_Fy.Text)
        Me.PassInputData()
    End Sub
    ''' <summary>
    ''' Entering the Fy box enables lbl_Fy_set and disables lblGeneral_0, as well as running the
    ''' shared focus helper.
    ''' </summary>
    Private Sub txt_Fy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.Enter
        Call General1.Got_focus_txt(txt_Fy)
        lbl_Fy_set.Enabled = True
        lblGeneral_0.Enabled = False
    End Sub
    ''' <summary>
    ''' Keystrokes go to General1.KeyPress_TAB, the same helper that every text box in this file
    ''' uses.
    ''' </summary>
    Private Sub txt_Fy_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt_Fy.KeyPress
        Call General1.KeyPress_TAB(eventArgs)
    End Sub
    Private Sub txt_Fy_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.Leave
        Call General1.Lost_focus_txt(txt_Fy)
    End Sub
    ''' <summary>
    ''' Each txtInput_n box has the same four handlers; only the index given to InputData tells
    ''' which input changed, so it has to match the box.
    ''' </summary>
    Private Sub txtInput_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' VB relaxed delegate conversion lets this handler leave out the sender and event-argument
    ''' parameters that GotFocus supplies.
    ''' </summary>
    Private Sub txtInput_0_GotFocus() Handles txtInput_0.GotFocus
        Call General1.Got_focus_txt(txtInput_0)
    End Sub
    Private Sub txtInput_0_LostFocus() Handles txtInput_0.LostFocus
        Call General1.Lost_focus_txt(txtInput_0)
    End Sub
    ''' <summary>
    ''' TextChanged fires on every keystroke and on any programmatic change to Text, so InputData(0)
    ''' runs once per edit, with no IsInitialising check here.
    ''' </summary>
    Private Sub txtInput_0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_0.TextChanged
        Me.InputData(0)
    End Sub
    Private Sub txtInput_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_1.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_1_GotFocus() Handles txtInput_1.GotFocus
        Call General1.Got_focus_txt(txtInput_1)
    End Sub
    Private Sub txtInput_1_LostFocus() Handles txtInput_1.LostFocus
        Call General1.Lost_focus_txt(txtInput_1)
    End Sub
    Private Sub txtInput_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_1.TextChanged
        Me.InputData(1)
    End Sub
    Private Sub txtInput_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_2.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_2_GotFocus() Handles txtInput_2.GotFocus
        Call General1.Got_focus_txt(txtInput_2)
    End Sub
    Private Sub txtInput_2_LostFocus() Handles txtInput_2.LostFocus
        Call General1.Lost_focus_txt(txtInput_2)
    End Sub
    Private Sub txtInput_2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_2.TextChanged
        Me.InputData(2)
    End Sub
    ''' <summary>
    ''' Index 3 follows the same scheme; the parameterless signature relies on relaxed delegate
    ''' conversion, as in the focus handlers.
    ''' </summary>
    Private Sub txtInput_3_TextChanged() Handles txtInput_3.TextChanged
        Me.InputData(3)
    End Sub
    Private Sub txtInput_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_3.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_3_GotFocus() Handles txtInput_3.GotFocus
        Call General1.Got_focus_txt(txtInput_3)
    End Sub
    Private Sub txtInput_3_LostFocus() Handles txtInput_3.LostFocus
        Call General1.Lost_focus_txt(txtInput_3)
    End Sub
    Private Sub txtInput_4_TextChanged() Handles txtInput_4.TextChanged
        Me.InputData(4)
    End Sub
    Private Sub txtInput_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_4.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_4_GotFocus() Handles txtInput_4.GotFocus
        Call General1.Got_focus_txt(txtInput_4)
    End Sub
    Private Sub txtInput_4_LostFocus() Handles txtInput_4.LostFocus
        Call General1.Lost_focus_txt(txtInput_4)
    End Sub
    Private Sub txtInput_5_TextChanged() Handles txtInput_5.TextChanged
        Me.InputData(5)
    End Sub
    Private Sub txtInput_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_5.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_5_GotFocus() Handles txtInput_5.GotFocus
        Call General1.Got_focus_txt(txtInput_5)
    End Sub
    Private Sub txtInput_5_LostFocus() Handles txtInput_5.LostFocus
        Call General1.Lost_focus_txt(txtInput_5)
    End Sub
    ''' <summary>
    ''' txtLcrT reports index 20, outside the 0 to 13 run used by txtInput_n, so InputData has to
    ''' handle that index as well.
    ''' </summary>
    Private Sub txtLcrT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLcrT.TextChanged
        Me.InputData(20)
    End Sub
    Private Sub txtLcrT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLcrT.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtLcrT_GotFocus() Handles txtLcrT.GotFocus
        Call General1.Got_focus_txt(txtLcrT)
    End Sub
    Private Sub txtLcrT_LostFocus() Handles txtLcrT.LostFocus
        Call General1.Lost_focus_txt(txtLcrT)
    End Sub
    ''' <summary>
    ''' Index 6 continues the txtInput run after txtLcrT's handlers; the index, not the order in
    ''' this file, ties a box to its input.
    ''' </summary>
    Private Sub txtInput_6_TextChanged() Handles txtInput_6.TextChanged
        Me.InputData(6)
    End Sub
    Private Sub txtInput_6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_6.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_6_GotFocus() Handles txtInput_6.GotFocus
        Call General1.Got_focus_txt(txtInput_6)
    End Sub
    Private Sub txtInput_6_LostFocus() Handles txtInput_6.LostFocus
        Call General1.Lost_focus_txt(txtInput_6)
    End Sub
    Private Sub txtInput_7_TextChanged() Handles txtInput_7.TextChanged
        Me.InputData(7)
    End Sub
    Private Sub txtInput_7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_7.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_7_GotFocus() Handles txtInput_7.GotFocus
        Call General1.Got_focus_txt(txtInput_7)
    End Sub
    Private Sub txtInput_7_LostFocus() Handles txtInput_7.LostFocus
        Call General1.Lost_focus_txt(txtInput_7)
    End Sub
    Private Sub txtInput_8_TextChanged() Handles txtInput_8.TextChanged
        Me.InputData(8)
    End Sub
    Private Sub txtInput_8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_8.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_8_GotFocus() Handles txtInput_8.GotFocus
        Call General1.Got_focus_txt(txtInput_8)
    End Sub
    Private Sub txtInput_8_LostFocus() Handles txtInput_8.LostFocus
        Call General1.Lost_focus_txt(txtInput_8)
    End Sub
    Private Sub txtInput_9_TextChanged() Handles txtInput_9.TextChanged
        Me.InputData(9)
    End Sub
    Private Sub txtInput_9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_9.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_9_GotFocus() Handles txtInput_9.GotFocus
        Call General1.Got_focus_txt(txtInput_9)
    End Sub
    Private Sub txtInput_9_LostFocus() Handles txtInput_9.LostFocus
        Call General1.Lost_focus_txt(txtInput_9)
    End Sub
    ''' <summary>
    ''' Index 10 follows the same pattern as the boxes above.
    ''' </summary>
    Private Sub txtInput_10_TextChanged() Handles txtInput_10.TextChanged
        Me.InputData(10)
    End Sub
    Private Sub txtInput_10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_10.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_10_GotFocus() Handles txtInput_10.GotFocus
        Call General1.Got_focus_txt(txtInput_10)
    End Sub
    Private Sub txtInput_10_LostFocus() Handles txtInput_10.LostFocus
        Call General1.Lost_focus_txt(txtInput_10)
    End Sub
    Private Sub txtInput_11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_11.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_11_GotFocus() Handles txtInput_11.GotFocus
        Call General1.Got_focus_txt(txtInput_11)
    End Sub
    Private Sub txtInput_11_LostFocus() Handles txtInput_11.LostFocus
        Call General1.Lost_focus_txt(txtInput_11)
    End Sub
    ''' <summary>
    ''' From txtInput_11 on, TextChanged handlers take full parameters; InputData(11) gets only the
    ''' index either way.
    ''' </summary>
    Private Sub txtInput_11_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_11.TextChanged
        Me.InputData(11)
    End Sub
    Private Sub txtInput_12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_12.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_12_GotFocus() Handles txtInput_12.GotFocus
        Call General1.Got_focus_txt(txtInput_12)
    End Sub
    Private Sub txtInput_12_LostFocus() Handles txtInput_12.LostFocus
        Call General1.Lost_focus_txt(txtInput_12)
    End Sub
    Private Sub txtInput_12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_12.TextChanged
        Me.InputData(12)
    End Sub
    Private Sub txtInput_13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_13.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_13_GotFocus() Handles txtInput_13.GotFocus
        Call General1.Got_focus_txt(txtInput_13)
    End Sub
    Private Sub txtInput_13_LostFocus() Handles txtInput_13.LostFocus
        Call General1.Lost_focus_txt(txtInput_13)
    End Sub
    Private Sub txtInput_13_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_13.TextChanged
        Me.InputData(13)
    End Sub
    ''' <summary>
    ''' txtVyEd shares the keystroke and focus helpers with the other boxes but reports index 21 on
    ''' change.
    ''' </summary>
    Private Sub txtVyEd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVyEd.KeyPress
        Call General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtVyEd_GotFocus() Handles txtVyEd.GotFocus
        Call General1.Got_focus_txt(txtVyEd)
    End Sub
    Private Sub txtVyEd_LostFocus() Handles txtVyEd.LostFocus
        Call General1.Lost_focus_txt(txtVyEd)
    End Sub
    ''' <summary>
    ''' Index 21 is distinct from txtLcrT's 20, so InputData can tell the two apart.
    ''' </summary>
    Private Sub txtVyEd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVyEd.TextChanged
        Me.InputData(21)
    End Sub
    ''' <summary>
    ''' The button's only action is to set mCrun.DataDisplayContents to "codedata"; any change in
    ''' what is shown has to come from mCrun.
    ''' </summary>
    Private Sub cmdViewCalcData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewCalcData.Click
        mCrun.DataDisplayContents = "codedata"
    End Sub
    ''' <summary>
    ''' The CHS boxes skip InputData and write straight into a field before PassInputData. Val makes
    ''' an empty or non-numeric box 0, and there is no IsInitialising check here.
    ''' </summary>
    Private Sub txtCHSinput_0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCHSinput_0.TextChanged
        mCmyBSEN19902 = Val(txtCHSinput_0.Text)
        PassInputData()
    End Sub
    Private Sub txtCHSInput_0_GotFocus() Handles txtCHSinput_0.GotFocus
        Call General1.Got_focus_txt(txtCHSinput_0)
    End Sub
    Private Sub txtCHSInput_0_LostFocus() Handles txtCHSinput_0.LostFocus
        Call General1.Lost_focus_txt(txtCHSinput_0)
    End Sub
    ''' <summary>
    ''' Same route as txtCHSinput_0, but it fills mCmzBSEN19902.
    ''' </summary>
    Private Sub txtCHSinput_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCHSinput_1.TextChanged
        mCmzBSEN19902 = Val(txtCHSinput_1.Text)
        PassInputData()
    End Sub
    Private Sub txtCHSInput_1_GotFocus() Handles txtCHSinput_1.GotFocus
        Call General1.Got_focus_txt(txtCHSinput_1)
    End Sub
    Private Sub txtCHSInput_1_LostFocus() Handles txtCHSinput_1.LostFocus
        Call General1.Lost_focus_txt(txtCHSinput_1)
    End Sub
    ''' <summary>
    ''' A new frmPlotSection is created and shown on each click, so several plot windows can be open
    ''' at once.
    ''' </summary>
    Private Sub cmdViewSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewSection.Click
        Dim frm As New frmPlotSection()

        ' For shape "O" both axis labels are two spaces, and for any other shape they are "yy" and
        ' "zz". The labels are written onto mS itself, not only onto the plot form.
        If mS.Shape = "O" Then
            mS.AxisMajor = "  "
            mS.AxisMinor = "  "
        Else
            mS.AxisMajor = "yy"
            mS.AxisMinor = "zz"
        End If
        With frm
            ' The plot form is given mS after the axis labels are set, and it takes its title from
            ' mS.UserDescription.
            .SectionObject = mS
            .Text = mS.UserDescription
            .Show()
            .BringToFront()
        End With
    End Sub
    Private Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        Call General1.ShowHelpFile(Me, mAppHelpFileName)
    End Sub
    Private Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        Call General1.DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mAppHelpAboutMessage, mRegisteredUser)
    End Sub
    ''' <summary>
    ''' The open dialog accepts any file. RestoreData runs only on OK, and unlike Save, this path
    ''' does not add the file to m_MruList.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        With dlgOpen
            .Title = "Open existing data file"
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Call Me.RestoreData(.FileName)
            End If
        End With
    End Sub
    ''' <summary>
    ''' No filter is set here, so the save dialog keeps whatever filter it already has; the path
    ''' goes to the MRU list only after SaveData returns.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        With dlgSave
            .Title = "Save code check data"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Call SaveData(.FileName)
                m_MruList.Add(.FileName)
            End If
        End With
    End Sub
    ''' <summary>
    ''' LoadSectionsListBoxByShape fills lstSections and returns the number of sections it found.
    ''' mSelectedShape changes only when that count is above zero, so a shape with no sections
    ''' leaves the previous selection for the reverse button.
    ''' </summary>
    Private Sub cmdShape_I_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShape_I.Click
        Dim secs As Integer
        secs = LoadSectionsListBoxByShape("I", lstSections, mReverseOrder)
        If secs = 0 Then
            MsgBox("No I shape sections found.", MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "I"
        End If
    End Sub

    ''' <summary>
    ''' The channel button uses shape code "[", which is also the value stored in mSelectedShape.
    ''' </summary>
    Private Sub cmdShape_C_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShape_C.Click
        Dim secs As Integer
        secs = LoadSectionsListBoxByShape("[", lstSections, mReverseOrder)
        If secs = 0 Then
            MsgBox("No Channel shape sections found.", MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "["
        End If
    End Sub
    ''' <summary>
    ''' Rectangular hollow sections use code "[]", distinct from the channel code "[".
    ''' </summary>
    Private Sub cmdShape_RHS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShape_RHS.Click
        Dim secs As Integer
        secs = LoadSectionsListBoxByShape("[]", lstSections, mReverseOrder)
        If secs = 0 Then
            MsgBox("No RHS/HSS shape sections found.", MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "[]"
        End If
    End Sub
    ''' <summary>
    ''' Circular hollow sections use code "O", the same code cmdViewSection_Click tests when it
    ''' blanks the axis labels.
    ''' </summary>
    Private Sub cmdShape_CHS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShape_CHS.Click
        Dim secs As Integer
        secs = LoadSectionsListBoxByShape("O", lstSections, mReverseOrder)
        If secs = 0 Then
            MsgBox("No CHS/Pipe shape sections found.", MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "O"
        End If
    End Sub
    ''' <summary>
    ''' "ALL" is passed as the shape code to list every section; if none are found the earlier
    ''' selection stays.
    ''' </summary>
    Private Sub cmdShape_All_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShape_All.Click
        Dim secs As Integer
        secs = LoadSectionsListBoxByShape("ALL", lstSections, mReverseOrder)
        If secs = 0 Then
            MsgBox("No sections found.", MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "ALL"
        End If
    End Sub
    ''' <summary>
    ''' The order flag is flipped first and the list is then rebuilt for the last shape that loaded
    ''' successfully; the returned count is ignored. Until a shape button succeeds, mSelectedShape
    ''' keeps whatever value it started with.
    ''' </summary>
    Private Sub cmdShape_reverse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShape_reverse.Click
        mReverseOrder = Not (mReverseOrder)
        Call LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)
    End Sub
    ''' <summary>
    ''' A new frmSpanAnalysis is shown before its properties are set, so it becomes visible and is
    ''' then set up: this form as CallingForm, IsCalledFromExe True, units fixed to "SI" with the
    ''' units frame hidden, and both "use value" buttons made visible.
    ''' </summary>
    Private Sub cmdContinuousBeam_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdContinuousBeam.Click
        Dim frm As New frmSpanAnalysis
        frm.Show()
        frm.CallingForm = Me
        frm.IsCalledFromExe = True
        frm.Units = "SI"
        frm.fraUnits.Visible = False
        frm.cmdUseMomentValue.Visible = True
        frm.cmdUseShearValue.Visible = True
    End Sub
    ''' <summary>
    ''' My.Forms returns the default instance of the form, so repeated clicks reuse one window
    ''' instead of creating new ones; CallingForm is assigned after Show, as in
    ''' cmdContinuousBeam_Click.
    ''' </summary>
    Private Sub mnuResistanceFactors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuResistanceFactors.Click
        My.Forms.frm19902_Resistance_gammas.Show()
        My.Forms.frm19902_Resistance_gammas.CallingForm = Me
    End Sub
End Class
