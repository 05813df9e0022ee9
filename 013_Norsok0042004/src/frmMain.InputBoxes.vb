Option Strict Off
Option Explicit On
Imports System.IO
Imports vb = Microsoft.VisualBasic

''' <summary>
''' frmMain's handlers for the inputs, lists, shape filters, buttons and menus its designer
''' declares, written as 014's frmMain.FilesAndMenus.vb and frmMain.InputBoxes.vb handle the
''' same controls (the 2004 form has no ULS/ALS choice, continuous beam, Vy or torsional
''' buckling length inputs).
''' </summary>
Partial Friend Class frmMain

    ''' <summary>
    ''' Index selects which input box feeds which variable (0 CmLT, 1 Cmy, 2 Cmz, 3 Lb, 4 Ly, 5 Lz,
    ''' 6 Mt.Sd, 7 N.Sd, 8 My.Sd, 9 Mz.Sd, 10 V.Sd, 11 C1, 12 C2, 13 kc), then the check runs again.
    ''' </summary>
    Private Sub InputData(ByVal Index As Short)

        'If data is being loaded then exit sub
        If mLoadingForm Then Exit Sub

        ' Each case overwrites one field with Val of its box. Val reads only the leading number,
        ' with a period as the decimal sign, so "2.5 kN" gives 2.5, "1,5" gives 1, and "abc" or an
        ' empty box gives 0. An index with no case, such as 14, changes nothing but still
        ' recalculates below.
        Select Case Index
            Case 0
                mCmLT = Val(txtInput_0.Text)
            Case 1
                mCmy = Val(txtInput_1.Text)
            Case 2
                mCmz = Val(txtInput_2.Text)
            Case 3
                mLb = Val(txtInput_3.Text)
            Case 4
                mLcolMajor = Val(txtInput_4.Text)
            Case 5
                mLcolMinor = Val(txtInput_5.Text)
            Case 6
                mMtsd = Val(txtInput_6.Text)
            Case 7
                mNsd = Val(txtInput_7.Text)
            Case 8
                mMysd = Val(txtInput_8.Text)
            Case 9
                mMzsd = Val(txtInput_9.Text)
            Case 10
                mVsd = Val(txtInput_10.Text)
            Case 11
                mC1LTB = Val(txtInput_11.Text)
            Case 12
                mC2LTB = Val(txtInput_12.Text)
            Case 13
                mkcLTB = Val(txtInput_13.Text)
        End Select

        ' Runs on every call that gets past the loading guard, so each keystroke in any numbered
        ' box triggers a full check with the current field values.
        PassInputData()

    End Sub

    ''' <summary>
    ''' Mid is 1-based and "txtInput_" is nine characters, so Mid(name, 10) keeps only the digits.
    ''' For example, "txtInput_10" gives "10", then InputData(10), and mVsd is set. A box renamed
    ''' without a numeric tail would make CShort throw here.
    ''' </summary>
    Private Sub txtInput_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtInput_0.TextChanged, txtInput_1.TextChanged, txtInput_2.TextChanged, txtInput_3.TextChanged, txtInput_4.TextChanged, txtInput_5.TextChanged, txtInput_6.TextChanged, txtInput_7.TextChanged, txtInput_8.TextChanged, txtInput_9.TextChanged, txtInput_10.TextChanged, txtInput_11.TextChanged, txtInput_12.TextChanged, txtInput_13.TextChanged
        ' The box's name ends in its index, e.g. "txtInput_10".
        InputData(CShort(Mid(CType(eventSender, TextBox).Name, 10)))
    End Sub

    Private Sub txtInput_GotFocus(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtInput_0.GotFocus, txtInput_1.GotFocus, txtInput_2.GotFocus, txtInput_3.GotFocus, txtInput_4.GotFocus, txtInput_5.GotFocus, txtInput_6.GotFocus, txtInput_7.GotFocus, txtInput_8.GotFocus, txtInput_9.GotFocus, txtInput_10.GotFocus, txtInput_11.GotFocus, txtInput_12.GotFocus, txtInput_13.GotFocus
        Got_focus_txt(CType(eventSender, TextBox))
    End Sub

    Private Sub txtInput_LostFocus(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtInput_0.LostFocus, txtInput_1.LostFocus, txtInput_2.LostFocus, txtInput_3.LostFocus, txtInput_4.LostFocus, txtInput_5.LostFocus, txtInput_6.LostFocus, txtInput_7.LostFocus, txtInput_8.LostFocus, txtInput_9.LostFocus, txtInput_10.LostFocus, txtInput_11.LostFocus, txtInput_12.LostFocus, txtInput_13.LostFocus
        Lost_focus_txt(CType(eventSender, TextBox))
    End Sub

    ''' <summary>
    ''' txt_Fy is in this list too, so the yield box gets the same key handling as the numbered
    ''' inputs.
    ''' </summary>
    Private Sub txtInput_KeyPress(ByVal eventSender As Object, ByVal eventArgs As KeyPressEventArgs) Handles txtInput_0.KeyPress, txtInput_1.KeyPress, txtInput_2.KeyPress, txtInput_3.KeyPress, txtInput_4.KeyPress, txtInput_5.KeyPress, txtInput_6.KeyPress, txtInput_7.KeyPress, txtInput_8.KeyPress, txtInput_9.KeyPress, txtInput_10.KeyPress, txtInput_11.KeyPress, txtInput_12.KeyPress, txtInput_13.KeyPress, txt_Fy.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txt_Fy_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txt_Fy.TextChanged
        ' This handler is guarded by IsInitialising, not by mLoadingForm as the numbered boxes
        ' are.
        If IsInitialising Then Exit Sub
        ' A typed Fy overrides the grade's.
        mGrade = "n.a."
        ' Any change of text marks Fy as typed, even clearing the box. Clearing gives mFy = 0
        ' through Val.
        mIsUserFy = True
        mFy = Val(txt_Fy.Text)
        PassInputData()
    End Sub

    Private Sub txt_Fy_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txt_Fy.Enter
        Got_focus_txt(txt_Fy)
        ' Focusing the box swaps which label is enabled even if nothing is typed. Choosing a grade
        ' swaps them back.
        lbl_Fy_set.Enabled = True
        lblGeneral_0.Enabled = False
    End Sub

    Private Sub txt_Fy_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txt_Fy.Leave
        Lost_focus_txt(txt_Fy)
    End Sub

    Private Sub txtCHSinput_0_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtCHSinput_0.TextChanged
        ' The two CHS boxes have neither an IsInitialising nor an mLoadingForm guard, so they
        ' recalculate on every text change, including those RestoreData makes.
        mCmy_N = Val(txtCHSinput_0.Text)
        PassInputData()
    End Sub

    Private Sub txtCHSinput_1_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtCHSinput_1.TextChanged
        mCmz_N = Val(txtCHSinput_1.Text)
        PassInputData()
    End Sub

    Private Sub optManufacture_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optManufacture_0.CheckedChanged, optManufacture_1.CheckedChanged
        If IsInitialising Then Exit Sub
        ' Both buttons of the pair raise the event; only the one being checked acts.
        If Not CType(eventSender, RadioButton).Checked Then Exit Sub
        ' Both flags are read from the pair after the change, so with one button checked they are
        ' opposite. For example, checking optManufacture_1 gives mRolled False and mWelded True.
        mRolled = optManufacture_0.Checked
        mWelded = optManufacture_1.Checked
        PassInputData()
    End Sub

    Private Sub optHydro_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optHydro_0.CheckedChanged, optHydro_1.CheckedChanged
        If IsInitialising Then Exit Sub
        If Not CType(eventSender, RadioButton).Checked Then Exit Sub
        ' mApplyHydro is True only while optHydro_0 is the checked button.
        mApplyHydro = optHydro_0.Checked
        PassInputData()
    End Sub

    Private Sub lstSteel_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles lstSteel.SelectedIndexChanged
        If IsInitialising Then Exit Sub

        ' tmpSteel serves only to fill lstSteelGrade with the grades of the chosen standard.
        Dim tmpSteel As New cSteelYield
        ' The list order is that of cSteelYield.LoadListBoxSteelCodes: US, EN, BS, NORSOK.
        Select Case lstSteel.SelectedIndex
            Case 0
                mSteelThicknesscode = "US"
                tmpSteel.LoadListBoxAISC(lstSteelGrade)
            Case 1
                mSteelThicknesscode = "EN"
                tmpSteel.LoadListBoxEN10025(lstSteelGrade)
            Case 2
                mSteelThicknesscode = "BS"
                tmpSteel.LoadListBoxBS5950_2000(lstSteelGrade)
            Case 3
                mSteelThicknesscode = "NK"
                tmpSteel.LoadListBoxNorsok(lstSteelGrade)
        End Select

        ' This handler never calls PassInputData itself. Setting the index hands over to
        ' lstSteelGrade_SelectedIndexChanged, which recalculates when the index actually changes.
        ' An index outside 0 to 3 leaves the code and list unchanged but still reselects the first
        ' grade.
        lstSteelGrade.SelectedIndex = 0
    End Sub

    Private Sub lstSteelGrade_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles lstSteelGrade.SelectedIndexChanged
        If IsInitialising Then Exit Sub

        ' When the box held text, clearing it raises txt_Fy_TextChanged, which sets mGrade to
        ' "n.a.", mIsUserFy True and mFy 0, then recalculates. The lines below must follow this so
        ' the flag ends False and mGrade ends as the list text.
        txt_Fy.Text = ""
        ' The grade decides Fy from here on.
        mIsUserFy = False
        lbl_Fy_set.Enabled = False
        lblGeneral_0.Enabled = True

        ' mGrade takes the list text, replacing the "n.a." that clearing txt_Fy may have just set.
        mGrade = lstSteelGrade.Text
        lblGrade.Text = mGrade

        PassInputData()
    End Sub

    Private Sub lstSections_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles lstSections.SelectedIndexChanged
        If IsInitialising Then Exit Sub
        ' With Option Strict Off, a missing selection (Nothing) compares equal to "". So no
        ' selection and an empty item both leave the section unchanged.
        If lstSections.SelectedItem = "" Then Exit Sub

        ' mS is replaced before the lookup. If SectionByID throws, the message is shown and the
        ' check runs on the empty section rather than the previous one.
        mS = New cSectionProperties
        Try
            mS = SectionByID(Trim(lstSections.SelectedItem.ToString))
        Catch myex As Exception
            MsgBox(myex.ToString, vbExclamation)
        End Try

        PassInputData()
    End Sub

    Private Sub cmdShape_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdShape_I.Click, cmdShape_C.Click, cmdShape_RHS.Click, cmdShape_CHS.Click, cmdShape_All.Click
        ' These defaults serve cmdShape_All, which no case matches. For example, cmdShape_CHS
        ' gives shape "O" and, with no matches, the message "No CHS/Pipe shape sections found."
        Dim shape As String = "ALL", name As String = "sections"
        Select Case True
            Case eventSender Is cmdShape_I : shape = "I" : name = "I shape sections"
            Case eventSender Is cmdShape_C : shape = "[" : name = "Channel shape sections"
            Case eventSender Is cmdShape_RHS : shape = "[]" : name = "RHS/HSS shape sections"
            Case eventSender Is cmdShape_CHS : shape = "O" : name = "CHS/Pipe shape sections"
        End Select
        ' The filter changes only when sections were found, so a later reverse lists the last
        ' shape that had sections.
        If LoadSectionsListBoxByShape(shape, lstSections, mReverseOrder) = 0 Then
            MsgBox("No " & name & " found.", vb.MsgBoxStyle.Information, "Shape not found")
        Else
            ' Only a nonzero count records the shape that cmdShape_reverse_Click reloads.
            mSelectedShape = shape
        End If
    End Sub

    Private Sub cmdShape_reverse_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdShape_reverse.Click
        'Reverse the display order, ie. largest first then smallest.
        mReverseOrder = Not mReverseOrder
        ' The returned count is ignored here. The list is reloaded in the flipped order for the
        ' last recorded shape.
        LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)
    End Sub

    Private Sub cmdHydroData_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdHydroData.Click
        ' ShowDialog is modal, so the recalculation runs only after the hydro form closes, however
        ' it was closed.
        frmHydroData.ShowDialog()
        PassInputData()
    End Sub

    Private Sub cmdViewCalcData_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdViewCalcData.Click
        mCrun.DataDisplayContents = "codedata"
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPrint.Click
        ' The two print handlers differ only in the last argument: False here, True from the
        ' preview menu.
        mCrun.PrintOutput(PrintDialog1, PrintPreviewDialog1, False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPrintPreview.Click
        mCrun.PrintOutput(PrintDialog1, PrintPreviewDialog1, True)
    End Sub

    Private Sub mnuPrintMSWord_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPrintMSWord.Click
        mCrun.PrintOutputWord()
    End Sub

    Private Sub mnuNADSettings_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuNADSettings.Click
        ' The settings form stores the values, hands them to this form and runs the check again.
        frmNADSettings.ShowDialog()
    End Sub

    Private Sub mnuCHSjoints_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCHSjoints.Click
        ' Each click creates a new form and shows it modeless, so several joint forms can be open
        ' at once and none blocks this form.
        Dim frmChs As New frmNorsokPunch
        frmChs.Show()
    End Sub

    Private Sub mnuWebTransverse_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuWebTransverse.Click
        ' A CHS has no web for this check.
        If mS.Shape = "O" Then
            MsgBox("Current section is CHS." & vbNewLine & "Web check is not applicable." & vbNewLine, vbCritical + vbOKOnly, "ERROR")
            Exit Sub
        End If
        ' The web form receives the current partial factors and the design forces, with mVsd as
        ' Fed, mMysd as Med and mNsd as Ned, as they stand when the menu is clicked.
        With frmShear1993_1_5
            .Section = mS
            .GammaM0 = mGammaM0
            .GammaM1 = mGammaM1
            .Neta = mNeta
            .Fed = mVsd
            .Med = mMysd
            .Ned = mNsd
            ' Web and flange both take the yield value shown in lbl_Fy rather than mFy. Val gives
            ' 0 if the label is not numeric.
            .fyweb = Val(lbl_Fy.Text)
            .fyflange = Val(lbl_Fy.Text)
            .Show()
        End With
    End Sub

    Private Sub mnu_calc_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnu_calc.Click
        GetCalculator()
    End Sub

    Private Sub mnuHelp_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuHelp.Click
        ShowHelpFile(Me, mAppHelpFileName)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mAppAboutMessage, mRegisteredUser)
    End Sub

    Private Sub mnufileExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnufileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuOpen_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuOpen.Click
        With dlgOpen
            .Title = "Open existing data file"
            ' Every file is offered, so a wrong file is caught only by the marker check in
            ' RestoreData.
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog() = DialogResult.OK Then RestoreData(.FileName)
        End With
    End Sub

    Private Sub mnuSave_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSave.Click
        With dlgSave
            .Title = "Save code check data"
            ' No filter is set here, so the dialog keeps whatever filter it already has.
            If .ShowDialog() = DialogResult.OK Then SaveData(.FileName)
        End With
    End Sub

    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        ' This goes through the same RestoreData, so a recent file that fails to open or lacks the
        ' marker fails the same way as one chosen from the Open dialog.
        RestoreData(file_name)
    End Sub

    ''' <summary>
    ''' Reads a file written by SaveData, in the same order, and runs the check on it.
    ''' </summary>
    Private Sub RestoreData(ByVal fname As String)

        ' The same free file number must reach every LineInput and FileClose below.
        Dim hFile As Short = FreeFile()
        Dim tmpSection As New cSectionProperties

        ' The file is opened before the Try, so one that cannot be opened throws before there is
        ' anything to close.
        FileOpen(hFile, fname, OpenMode.Input)
        Try

        'check if correct material file
        If InStr(LineInput(hFile), "NorsokN004") <= 0 Then
            MsgBox("This file is not compatible with Norsok N004." & vbNewLine, vbCritical + vbOKOnly, "WRONG DATA")
            ' The explicit close is needed because Exit Sub skips the FileClose after the Try.
            ' Nothing has been assigned yet, so the form keeps its current data.
            FileClose(hFile)
            Exit Sub
        End If

        ' The section is built in tmpSection and reaches mS only after the whole file is read, so
        ' a failed read leaves mS as it was. The m-fields further down are assigned directly, so
        ' any read before a failure keep their new values.
        With tmpSection
            .UserDescription = LineInput(hFile).Trim
            .ID = LineInput(hFile).Trim
            .Shape = LineInput(hFile).Trim
            .Depth = LineInput(hFile).Trim
            .Bflange1 = LineInput(hFile).Trim
            .Bflange2 = LineInput(hFile).Trim
            .Tflange1 = LineInput(hFile).Trim
            .Tflange2 = LineInput(hFile).Trim
            .tweb = LineInput(hFile).Trim
            ' The other section values follow from the dimensions; the stored ones below replace
            ' those the call also sets.
            .SetDimensionsByShape(.Shape, .Depth, .Bflange1, .Tflange1, .Bflange2, .Tflange2, .tweb)
            ' Each LineInput takes the next line, so one missing or extra line in the file shifts
            ' every later field.
            .Area = LineInput(hFile).Trim
            .Ixx = LineInput(hFile).Trim
            .Iyy = LineInput(hFile).Trim
            .Zmajor = LineInput(hFile).Trim
            .Zminor = LineInput(hFile).Trim
            .Smajor = LineInput(hFile).Trim
            .Sminor = LineInput(hFile).Trim
            .Jtorsion = LineInput(hFile).Trim
            .Iwarping = LineInput(hFile).Trim
            .WebStiffenerCentres = LineInput(hFile).Trim
            .rsc_y = LineInput(hFile).Trim
            .Fabricated = LineInput(hFile).Trim
        End With

        mFy = LineInput(hFile).Trim
        mCmLT = LineInput(hFile).Trim
        mCmy = LineInput(hFile).Trim
        mCmz = LineInput(hFile).Trim
        mC1LTB = LineInput(hFile).Trim
        mC2LTB = LineInput(hFile).Trim
        mLb = LineInput(hFile).Trim
        mLcolMajor = LineInput(hFile).Trim
        mLcolMinor = LineInput(hFile).Trim
        mNsd = LineInput(hFile).Trim
        mMysd = LineInput(hFile).Trim
        mMzsd = LineInput(hFile).Trim
        mVsd = LineInput(hFile).Trim
        mLoadUnits = LineInput(hFile).Trim
        mSteelThicknesscode = LineInput(hFile).Trim
        mCmy_N = LineInput(hFile).Trim
        mCmz_N = LineInput(hFile).Trim
        ' Mt comes last; older files end before it.
        If Not EOF(hFile) Then mMtsd = LineInput(hFile).Trim
        Catch
            ' Reading past the end of a short file throws. Any exception closes the file and is
            ' rethrown, and neither caller shown here catches it.
            FileClose(hFile)
            Throw
        End Try
        FileClose(hFile)
        ' The recent-file list and the title change only after the whole file has been read and
        ' closed.
        m_MruList.Add(fname)
        Me.Text = mTitle & "   File: " & Path.GetFileName(fname)

        ' Radii of gyration come from the stored values. For example, Ixx 8000 and Area 20 give
        ' rxx = √400 = 20.
        tmpSection.rxx = Math.Sqrt(tmpSection.Ixx / tmpSection.Area)
        tmpSection.ryy = Math.Sqrt(tmpSection.Iyy / tmpSection.Area)
        ' Any units text other than "US", an empty line included, sets the section to mm.
        If mLoadUnits = "US" Then
            tmpSection.Units = "inch"
        Else
            tmpSection.Units = "mm"
        End If
        ' mS takes the result of CopySection rather than tmpSection itself.
        mS = tmpSection.CopySection()
        ' The stored Fy is kept; choosing a steel grade clears this again.
        mIsUserFy = True

        ' Checking a button raises optManufacture_CheckedChanged, which, unless IsInitialising,
        ' sets mRolled and mWelded and recalculates. If that button is already checked, no event
        ' fires.
        If mS.Fabricated Then
            optManufacture_1.Checked = True
        Else
            optManufacture_0.Checked = True
        End If

        'Load the display with the passed values
        txtInput_0.Text = mCmLT
        ' Each assignment that changes a box's text raises its TextChanged handler. Unless
        ' mLoadingForm is set, InputData reads the box back through Val and recalculates, so one
        ' restore may run the check many times.
        txtInput_1.Text = mCmy
        txtInput_2.Text = mCmz
        txtInput_11.Text = mC1LTB
        txtInput_12.Text = mC2LTB
        txtInput_3.Text = mLb
        txtInput_4.Text = mLcolMajor
        txtInput_5.Text = mLcolMinor
        txtInput_7.Text = mNsd
        txtInput_8.Text = mMysd
        txtInput_9.Text = mMzsd
        txtInput_10.Text = mVsd
        txtCHSinput_0.Text = mCmy_N
        txtCHSinput_1.Text = mCmz_N
        ' If the file ends before Mt, mMtsd keeps its value from before the restore, and that
        ' value is shown here.
        txtInput_6.Text = mMtsd

        ' This final call runs with every restored value in place, whatever checks the text events
        ' have already run.
        PassInputData()

    End Sub

End Class
