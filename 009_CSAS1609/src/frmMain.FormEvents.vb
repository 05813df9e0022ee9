' Handles the main form's events for a CSA S16-09 member check: text boxes, lists and option
' buttons write into the form's fields (the section mS, mFy, the omegas, lengths, K factors,
' forces, units and flags), and nearly every change ends with PassInputData so the current values
' are passed on. Most handlers first test IsInitialising and do nothing while it is set.
' RestoreData and RestoreInputData read line-ordered text files into the same fields and then set
' the controls, whose change events feed back through these handlers. mLoadUnits governs the
' captions and the factor of 12 between typed feet or kip-ft and stored inches or kip-in, and
' mIsUserFy records whether mFy comes from typing or a file rather than from a picked grade.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    '-----------------------------------------------------------------------------------
    'CLASS: frmMain
    '****************************************************************************
    '                     CSA S16-09 Steel Code ---- Nodal values
    '****************************************************************************

    Private Sub RestoreData(ByVal fname As String)

        ' Reads a saved input file line by line into a local section and the form's fields, then
        ' pushes them into the controls and calls PassInputData. The order of reads is the file
        ' layout: a header line, the section's text and dimension lines, its property lines, then
        ' Fy, the omegas, lengths, K factors, forces, units and thickness code. This local mS
        ' hides the form's mS until the form's copy is taken further down.
        Dim mS As New cSectionProperties
        Dim fileDescription, s As String
        Dim p() As Integer
        Dim fnum As Short

        ' FreeFile gives an unused file number. Every exit path closes it: the format check closes
        ' before Exit Sub, the Catch closes before rethrowing, and the normal path closes after
        ' the Try.
        fnum = FreeFile()
        FileOpen(fnum, fname, OpenMode.Input)
        Try

        s = LineInput(fnum)
        ' InStr returns 0 when the marker is absent, so any first line containing CSA_S16 anywhere
        ' passes.
        If InStr(s, "CSA_S16") <= 0 Then
            fileDescription = "This is incompatible with CSA S16-09." & vbCrLf
            MsgBox(fileDescription, MsgBoxStyle.Critical, "WRONG FORMAT")
            ReDim p(0)
            p(0) = fnum
            FileClose(p)
            Exit Sub
        End If

        With mS
            .UserDescription = LineInput(fnum).Trim
            .ID = LineInput(fnum).Trim
            .Shape = LineInput(fnum).Trim
            .Depth = LineInput(fnum).Trim
            .Bflange1 = LineInput(fnum).Trim
            .Bflange2 = LineInput(fnum).Trim
            .Tflange1 = LineInput(fnum).Trim
            .Tflange2 = LineInput(fnum).Trim
            .tweb = LineInput(fnum).Trim
            ' Called after the dimension lines and before the property lines, so the stored Area,
            ' Ixx and the other properties are assigned after it runs.
            mS.SetDimensionsByShape(mS.Shape, mS.Depth, mS.Bflange1, mS.Tflange1, mS.Bflange2, mS.Tflange2, mS.tweb)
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

        mFy = LineInput(fnum).Trim

        ' CDbl follows the current culture and throws on blank or non-numeric text, unlike the Val
        ' used when typing, so a bad omega line aborts the restore.
        mOmega1x = CSng(CDbl(LineInput(fnum).Trim))
        mOmega1y = CSng(CDbl(LineInput(fnum).Trim))
        mOmega2 = CSng(CDbl(LineInput(fnum).Trim))
        mLb = LineInput(fnum).Trim
        mLcol_Kx = LineInput(fnum).Trim
        mLcolx = LineInput(fnum).Trim
        mLcol_Ky = LineInput(fnum).Trim
        mLcoly = LineInput(fnum).Trim
        mLcolz = LineInput(fnum).Trim
        mCf = LineInput(fnum).Trim
        mMfx = LineInput(fnum).Trim
        mMfy = LineInput(fnum).Trim
        mVf = LineInput(fnum).Trim
        ' mLoadUnits decides below which units button is checked and whether the shown lengths and
        ' moments are divided by 12.
        mLoadUnits = LineInput(fnum).Trim
        mSteelThicknessCode = LineInput(fnum).Trim
        Catch
            FileClose(fnum)
            Throw
        End Try
        ReDim p(0)
        p(0) = fnum
        FileClose(p)

        ' Reached only after a complete read, because a failing read is rethrown above.
        m_MruList.Add(fname)

        ' Radii of gyration come from the stored properties, e.g. Ixx 100 and Area 4 give rxx 5.
        mS.rxx = Math.Sqrt(mS.Ixx / mS.Area)
        mS.ryy = Math.Sqrt(mS.Iyy / mS.Area)

        ' The Fy read from the file stays in force until a grade is picked (set before the unit
        ' buttons, whose handlers run the check and would put the grade's Fy in its place).
        mIsUserFy = True
        ' Any value other than "US" is treated as metric. Checking a button runs its
        ' CheckedChanged handler, which sets mLoadUnits and relabels the screen.
        If (mLoadUnits = "US") Then
            mS.Units = "inch"
            optUnits_0.Checked = True
        Else
            mS.Units = "mm"
            optUnits_1.Checked = True
        End If

        Me.mS = mS.CopySection()

        ' Checking a manufacture button runs its handler, which sets mIsRolled and mIsWelded from
        ' this choice.
        If Me.mS.Fabricated = True Then
            optManufacture_1.Checked = True
        Else
            optManufacture_0.Checked = True
        End If


        ' Each assignment raises TextChanged, which reparses through InputData and calls
        ' PassInputData; the division by 12 below is undone there, e.g. stored mLb 240 shows as 20
        ' and is read back as 240.
        txtInput_0.Text = mOmega1x
        txtInput_1.Text = mOmega1y
        txtInput_2.Text = mOmega2
        ' US lengths and moments are stored in inches and kip-in, and typed in feet and kip-ft.
        Dim u As Double = If(mLoadUnits = "US", 12, 1)
        txtInput_3.Text = mLb / u
        txtCol_Kx.Text = mLcol_Kx
        txtInput_4.Text = mLcolx / u
        txtCol_Ky.Text = mLcol_Ky
        txtInput_5.Text = mLcoly / u
        txtInput_6.Text = mLcolz / u
        txtInput_7.Text = mCf
        txtInput_8.Text = mMfx / u
        txtInput_9.Text = mMfy / u
        txtInput_10.Text = mVf

        ' Final push once all fields and controls are in place.
        PassInputData()

    End Sub

    '------------------------------------------------------------------------
    Private Sub cmd_calc_loads_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_calc_loads.Click
        ' S is created only to read its YoungsModulus for the analysis form.
        Dim S As New cCSA_S16_09

        Dim frmNew As New frmBeamAnalysisUnits

        With frmNew
            .CallingForm = Me
            .CallingObject = mCrun 'Me you can replace with an object
            .RegisteredUser = mCrun.RegisteredUser
            .Units = mLoadUnits
            .BeamSection = mS
            .AllowSummaryPrintout = True

            ' US converts the modulus as noted, UK multiplies it by 1000, and any other units
            ' string leaves YoungsModulus unset. BeamSection receives the form's mS, and the
            ' window is shown modeless, so this handler returns at once.
            Select Case mLoadUnits
                Case "US"
                    .YoungsModulus = S.YoungsModulus * 1 / 6.8948        'MPa to ksi
                Case "UK"
                    .YoungsModulus = S.YoungsModulus * 1000
            End Select
            .Show()

        End With

    End Sub
    '------------------------------------------------------------------------
    Private Sub cmdGetOmega_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGetOmega.Click

        frmGetOmega.Show()

    End Sub
    '------------------------------------------------------------------------
    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
        ' Clears only the length and force boxes; the omegas and K factors keep their text. Each
        ' clear fires TextChanged, so InputData sets the matching field to 0.
        txtInput_3.Text = ""
        txtInput_4.Text = ""
        txtInput_5.Text = ""
        txtInput_6.Text = ""
        txtInput_7.Text = ""
        txtInput_8.Text = ""
        txtInput_9.Text = ""
        txtInput_10.Text = ""
        txtInput_3.Focus()
    End Sub

    Private Sub cmdUserSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUserSection.Click
        ' Gives frmUserSection a reference back to this form and disables its units frame before
        ' showing it.
        frmUserSection.CallingObject = Me
        frmUserSection.fraUnits.Enabled = False
        frmUserSection.Show()
        If Not mUserSectionCancelled Then
            PassInputData()
        End If
    End Sub


#Region "Shape Manager"
    '----------------------------------------------------------------------------------------------------
    Private Sub Combo_sect_SelectedIndexChanged() Handles Combo_sect.SelectedIndexChanged

        If IsInitialising Then Exit Sub
        Dim i As Integer
        Dim strSection As String = ""
        ' Loads the section data file chosen by the combo text, then lists every shape in normal
        ' order into lstSections.
        strSection = modSectionPropertiesData.SectionsListBoxSelected(Combo_sect.Text, dlgOpen)
        modSectionPropertiesData.Read_Input_File(strSection, dlgOpen)

        mSelectedShape = "ALL"
        mReverseOrder = False
        i = modSectionPropertiesData.LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)

    End Sub
    Private Sub CmdMoreData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoreData.Click
        mCrun.DataDisplayContents = "codedata"
    End Sub


    Private Sub lstSections_SelectedIndexChanged() Handles lstSections.SelectedIndexChanged

        If IsInitialising Then Exit Sub
        ' Leaves when no item is selected, so the current section stays.
        If lstSections.SelectedItem = "" Then Exit Sub

        ' A fresh section is set first: if SectionByID throws, the error is shown and
        ' PassInputData still runs with this blank section.
        mS = New CSA_S16_09.cSectionProperties

        Try
            mS = modSectionPropertiesData.SectionByID(Trim(lstSections.SelectedItem.ToString))
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation)
        End Try

        PassInputData()

    End Sub
    Private Sub lstSteel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSteel.SelectedIndexChanged
        If IsInitialising Then Exit Sub
        Dim S As New cSteelYield
        Dim i As Integer

        ' The chosen standard sets mSteelThicknessCode, which is also read back by RestoreData,
        ' and reloads the grade list. An index outside 0 to 2 changes neither.
        Select Case lstSteel.SelectedIndex

            Case 0 'AISC
                mSteelThicknessCode = "US"
                S.LoadListBoxAISC(lstSteelGrade)
            Case 1  'EN
                mSteelThicknessCode = "EN"
                S.LoadListBoxEN10025(lstSteelGrade)
            Case 2  'BS
                mSteelThicknessCode = "BS"
                S.LoadListBoxBS5950_2000(lstSteelGrade)
        End Select
        ' Makes the first grade current; when this changes the index,
        ' lstSteelGrade_SelectedIndexChanged applies it.
        lstSteelGrade.SelectedIndex = 0

    End Sub

    Private Sub lstSteelGrade_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSteelGrade.SelectedIndexChanged
        'Called from:   lstSteelGrade.Click
        '-----------------------------------------------------------------------
        If IsInitialising Then Exit Sub

        ' Order matters: clearing txt_Fy raises txt_Fy_TextChanged, which marks Fy as user-set,
        ' sets mGrade to "n.a." and mFy to 0. The lines after undo the flag and the grade so the
        ' picked grade governs.
        txt_Fy.Text = ""
        mIsUserFy = False
        Me.lbl_Fy_set.Enabled = False
        lblGeneral_0.Enabled = True
        mGrade = lstSteelGrade.Text
        lblGrade.Text = mGrade
        PassInputData()



    End Sub
#End Region
#Region "Basic Controls"
    '----------------------------------------------------------------------------------------------------
    Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnufileExit.Click
        Me.Close()
    End Sub

    Private Sub mnu_calc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_calc.Click

        Call General1.GetCalculator()

    End Sub
    '-------------------------------------------------------------------------------------------------
    Private Sub optBraced_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optBraced.CheckedChanged

        If IsInitialising Then Exit Sub
        ' Radio buttons raise CheckedChanged on both the cleared and the newly set button, so only
        ' the checked one acts.
        If eventSender.Checked Then

            mIsBraced = True
            PassInputData()
        End If
    End Sub
    Private Sub optUnBraced_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optUnBraced.CheckedChanged
        If IsInitialising Then Exit Sub
        If eventSender.Checked Then

            Me.mIsBraced = False
            PassInputData()
        End If
    End Sub


#End Region

#Region "Text and Fy"
    '----------------------------------------------------------------------------------------
    Private Sub txt_Fy_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.TextChanged
        If IsInitialising Then Exit Sub

        ' Typing an Fy overrides any grade. Val reads leading digits, so "355abc" gives 355 and
        ' non-numeric text gives 0. No conversion is done: the number is taken in the unit shown
        ' by lbl_Fy_set.
        Me.mGrade = "n.a."
        mIsUserFy = True
        mFy = Val(txt_Fy.Text)
        PassInputData()

    End Sub
    Private Sub txt_Fy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.Enter
        Call Got_focus_txt(txt_Fy)
        ' The user-Fy label is enabled as soon as the box gets focus; picking a grade disables it
        ' again.
        lbl_Fy_set.Enabled = True
    End Sub
    Private Sub txt_Fy_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txt_Fy.KeyPress
        Call KeyPress_TAB(eventArgs)

    End Sub
    Private Sub txt_Fy_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Fy.Leave
        Call Lost_focus_txt(txt_Fy)
    End Sub
    '------------------------------------------------------------------------

    Private Sub txtCol_Kx_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCol_Kx.KeyPress
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txtCol_Kx_GotFocus() Handles txtCol_Kx.GotFocus
        Call Got_focus_txt(txtCol_Kx)
    End Sub

    Private Sub txtCol_Kx_LostFocus() Handles txtCol_Kx.LostFocus
        Call Lost_focus_txt(txtCol_Kx)
    End Sub

    Private Sub txtCol_Kx_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCol_Kx.TextChanged
        ' There is no IsInitialising guard here, so setting this text during start-up or a restore
        ' also updates mLcol_Kx and calls PassInputData.
        mLcol_Kx = Val(txtCol_Kx.Text)
        PassInputData()
    End Sub

    Private Sub txtCol_Ky_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCol_Ky.KeyPress
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txtCol_Ky_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCol_Ky.TextChanged
        ' Like Kx, this runs without an IsInitialising guard.
        mLcol_Ky = Val(txtCol_Ky.Text)
        PassInputData()
    End Sub

    Private Sub txtCol_Ky_GotFocus() Handles txtCol_Ky.GotFocus
        Call Got_focus_txt(txtCol_Ky)
    End Sub

    Private Sub txtCol_Ky_LostFocus() Handles txtCol_Ky.LostFocus
        Call Lost_focus_txt(txtCol_Ky)
    End Sub
#End Region

#Region "Input"
    '----------------------------------------------------------------------------------------------------
    Private Sub InputData(ByVal Index As Short)

        ' Index matches the suffix of txtInput_N; each TextChanged handler passes its own number.
        If IsInitialising Then Exit Sub

        ' Omegas are stored as Single, Cf and Vf are not scaled, and US lengths and moments are
        ' multiplied by 12, e.g. 20 typed in txtInput_3 gives mLb 240.
        Select Case Index
            Case 0
                mOmega1x = CSng(Val(txtInput_0.Text))
            Case 1
                mOmega1y = CSng(Val(txtInput_1.Text))
            Case 2
                mOmega2 = CSng(Val(txtInput_2.Text))
            Case 3
                If Me.mLoadUnits = "US" Then
                    Me.mLb = Val(txtInput_3.Text) * 12
                Else
                    Me.mLb = Val(txtInput_3.Text)
                End If
            Case 4
                If Me.mLoadUnits = "US" Then
                    Me.mLcolx = Val(txtInput_4.Text) * 12
                Else
                    Me.mLcolx = Val(txtInput_4.Text)
                End If
            Case 5
                If Me.mLoadUnits = "US" Then
                    Me.mLcoly = Val(txtInput_5.Text) * 12
                Else
                    Me.mLcoly = Val(txtInput_5.Text)
                End If
            Case 6
                If Me.mLoadUnits = "US" Then
                    Me.mLcolz = Val(txtInput_6.Text) * 12
                Else
                    Me.mLcolz = Val(txtInput_6.Text)
                End If
            Case 7
                Me.mCf = Val(txtInput_7.Text)
            Case 8
                If Me.mLoadUnits = "US" Then
                    Me.mMfx = Val(txtInput_8.Text) * 12
                Else
                    Me.mMfx = Val(txtInput_8.Text)
                End If
            Case 9
                If Me.mLoadUnits = "US" Then
                    Me.mMfy = Val(txtInput_9.Text) * 12
                Else
                    Me.mMfy = Val(txtInput_9.Text)
                End If
            Case 10
                Me.mVf = Val(txtInput_10.Text)
        End Select

        ' Every index, including one outside 0 to 10, ends with PassInputData.
        PassInputData()

    End Sub

    Public Function RestoreInputData(ByVal fname As String) As Boolean
        ' Reads a section-and-Fy file with a fixed line layout, fills a new mS and mFy and returns
        ' True, or returns False after a message when the marker line does not match. Errors while
        ' reading close the file and propagate to the caller.
        Dim flangeWidth, flangeThickness, depth, webThickness As Double
        Dim fr As String
        Dim i As Short
        Dim fnum As Short
        Dim p() As Integer

        fnum = FreeFile()
        FileOpen(fnum, fname, OpenMode.Input)
        Try

        fr = LineInput(fnum)

        'Skip first line - it does not have any data
        fr = LineInput(fnum)
        ' The trimmed second line must equal the marker; a mismatch closes the file and jumps past
        ' all assignments, leaving mS and the controls untouched.
        If Trim(fr) <> "* data - AISC/API - LRFD" Then
            RestoreInputData = False
            MsgBox("File is incompatible with this application", MsgBoxStyle.Critical, "DATA ERROR")
            ReDim p(0)
            p(0) = fnum
            FileClose(p)
            GoTo quit_sub
        End If
        ' True is set before the reads; a later read error is rethrown instead of returning.
        RestoreInputData = True

        Me.Text = "AISC / API LRFD Code check.       File: " & fname

        mS = New cSectionProperties

        'Read Section Properties First
        'Section ID and description
        fr = LineInput(fnum)
        mS.ID = RTrim(LTrim(fr))

        'Shape and Manufacture
        fr = LineInput(fnum)
        ' Fixed columns: the shape is in the first 10 characters and the fabricated flag in
        ' characters 11 to 30. Flag text other than TRUE or FALSE in any case leaves Fabricated
        ' and both buttons as they were.
        mS.Shape = Trim(Microsoft.VisualBasic.Left(fr, 10))
        Dim temp As String = Trim(Microsoft.VisualBasic.Mid(fr, 11, 20))

        Select Case UCase(temp)
            Case "FALSE"
                mS.Fabricated = False
                optManufacture_0.Checked = True
                optManufacture_1.Checked = False
            Case "TRUE"
                mS.Fabricated = True
                optManufacture_0.Checked = False
                optManufacture_1.Checked = True
        End Select

        fr = LineInput(fnum)
        depth = Val(fr)
        fr = LineInput(fnum)
        flangeWidth = Val(fr)
        fr = LineInput(fnum)
        flangeThickness = Val(fr)
        fr = LineInput(fnum)
        webThickness = Val(fr)

        ' For "[]" a zero flange thickness takes the web thickness, e.g. flange 0 and web 8 give
        ' flange thickness 8.
        If mS.Shape = "[]" Then
            If flangeThickness = 0 Then flangeThickness = webThickness
        End If

        ' The four values fill SetDimensionsByShape's argument slots in order: the depth, both
        ' flange widths, both flange thicknesses, and the fourth value the web thickness.
        mS.SetDimensionsByShape(mS.Shape, depth, flangeWidth, flangeThickness, flangeWidth, flangeThickness, webThickness)

        'mS.Area
        fr = LineInput(fnum)
        mS.Area = Val(fr)

        'mS.Ixx
        fr = LineInput(fnum)
        mS.Ixx = Val(fr)
        'mS.Iyy
        fr = LineInput(fnum)
        mS.Iyy = Val(fr)
        'mS.Sxx
        fr = LineInput(fnum)
        mS.Sxx = Val(fr)
        'mS.Syy
        fr = LineInput(fnum)
        mS.Syy = Val(fr)

        fr = LineInput(fnum)
        mS.Jtorsion = Val(fr)

        fr = LineInput(fnum)
        mS.Iwarping = Val(fr)

        'Now read section properties
        i = 0
        ' Lines starting with "*" after leading spaces are skipped and not counted. The counter
        ' skips the first eleven other lines; the twelfth and every later one set mFy from
        ' characters 10 to 29, so the last such line wins.
        Do While Not EOF(fnum)
            fr = LineInput(fnum)
            If Microsoft.VisualBasic.Left(LTrim(fr), 1) = "*" Then GoTo L13
            If i <= 10 Then i += 1 : GoTo L13
            If i = 11 Then
                mFy = Val(Microsoft.VisualBasic.Mid(fr, 10, 20))
            End If
L13:
        Loop
        Catch
            FileClose(fnum)
            Throw
        End Try

        ReDim p(0)
        p(0) = fnum
        FileClose(p)
        ' The file's Fy is marked user-set, so it stands until a grade is picked.
        mIsUserFy = True

        lblsection.Text = mS.ID
        txt_Fy.Enabled = True
        txt_Fy.Text = mFy
        lbl_Fy.Text = mFy

        SectionObject = mS

quit_sub:
    End Function

    ''' <summary>
    ''' Captions change only for "US" or "UK", in any case because of UCase; any other value leaves
    ''' them as they are, and PassInputData runs either way. Only labels change here: stored values
    ''' and text boxes keep their numbers.
    ''' </summary>
    Private Sub SetScreenForUnits()
        'loads strings for UK or US units

        Dim s = UCase(mLoadUnits)

        Select Case s
            Case "US"
                lbl_Fy_set.Text = "Specify Fy yourself" & "   " & "(ksi)"
                lblGeneral_7.Text = "Lengths" & "  " & "(feet)"
                lblGeneral_12.Text = "Axial  " & "Cf" & "  kip"
                lblGeneral_14.Text = "Mf x-x     kip-ft"
                lblGeneral_15.Text = "Mf y-y     kip-ft"
                lblGeneral_16.Text = "Shear  Vf  kip" & "    " & "(vector sum for tubulars)"

                lblGeneral_24.Text = "kip"
                lblGeneral_25.Text = "kip"
                lblGeneral_26.Text = "kip"
                lblGeneral_27.Text = "kip"
                lblGeneral_28.Text = "kip"
                lblGeneral_29.Text = "kip-ft"
                lblGeneral_30.Text = "kip-ft"
                lblGeneral_31.Text = "kip"

            Case "UK"

                lbl_Fy_set.Text = "Specify Fy yourself" & "   " & "(MPa)"
                lblGeneral_7.Text = "Lengths" & "  " & "(mm)"
                lblGeneral_12.Text = "Axial  " & "Cf" & "  kN"
                lblGeneral_14.Text = "Mf x-x     kNm"
                lblGeneral_15.Text = "Mf y-y     kNm"
                lblGeneral_16.Text = "Shear  Vf  kN" & "    " & "(vector sum for tubulars)"

                lblGeneral_24.Text = "kN"
                lblGeneral_25.Text = "kN"
                lblGeneral_26.Text = "kN"
                lblGeneral_27.Text = "kN"
                lblGeneral_28.Text = "kN"
                lblGeneral_29.Text = "kNm"
                lblGeneral_30.Text = "kNm"
                lblGeneral_31.Text = "kN"

        End Select

        PassInputData()

    End Sub
#End Region

    '----------------------------------------------------------------------------------------------------
    Private Sub cmdViewSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewSection.Click
        ' Each click opens a new plot window for the form's current mS, titled with its
        ' description.
        Dim frm As New frmPlotSection
        With frm
            .SectionObject = Me.mS
            .Text = Me.mS.UserDescription
            .Show()
            .BringToFront()
        End With

    End Sub

    ''' <summary>
    ''' mLoadUnits is set before SetScreenForUnits, which reads it.
    ''' </summary>
    Private Sub optUnits_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUnits_0.CheckedChanged
        If IsInitialising Then Exit Sub
        If optUnits_0.Checked Then
            Me.mLoadUnits = "US"
            SetScreenForUnits()
        End If

    End Sub

    Private Sub optUnits_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUnits_1.CheckedChanged
        If IsInitialising Then Exit Sub
        If optUnits_1.Checked Then
            Me.mLoadUnits = "UK"
            SetScreenForUnits()
        End If
    End Sub

    ''' <summary>
    ''' The two manufacture flags are kept opposite; only the newly checked button updates them.
    ''' </summary>
    Private Sub optManufacture_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optManufacture_0.CheckedChanged
        If IsInitialising Then Exit Sub
        If optManufacture_0.Checked Then
            mIsRolled = True
            mIsWelded = False
            PassInputData()
        End If

    End Sub

    Private Sub optManufacture_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optManufacture_1.CheckedChanged
        If IsInitialising Then Exit Sub
        If optManufacture_1.Checked Then
            mIsRolled = False
            mIsWelded = True
            PassInputData()
        End If
    End Sub


    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        ' The last argument chooses preview (True) or direct print (False).
        mCrun.PrintOutput(PrintDialog1, PrintPreviewDialog1, False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        mCrun.PrintOutput(PrintDialog1, PrintPreviewDialog1, True)
    End Sub

    Private Sub mnuPrintMSWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintMSWord.Click
        mCrun.Print_OutputWord()
    End Sub

    '---------------------------------------------------------------------------

    Private Sub txtInput_0_TextChanged() Handles txtInput_0.TextChanged
        ' Routes the edit to InputData, which checks IsInitialising.
        Call InputData(0)
    End Sub
    Private Sub txtInput_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        Call KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_0_GotFocus() Handles txtInput_0.GotFocus
        Call Got_focus_txt(txtInput_0)
    End Sub
    Private Sub txtInput_0_LostFocus() Handles txtInput_0.LostFocus
        Call Lost_focus_txt(txtInput_0)
    End Sub

    Private Sub txtInput_1_TextChanged() Handles txtInput_1.TextChanged
        Call InputData(1)
    End Sub
    Private Sub txtInput_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_1.KeyPress
        Call KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_1_GotFocus() Handles txtInput_1.GotFocus
        Call Got_focus_txt(txtInput_1)
    End Sub
    Private Sub txtInput_1_LostFocus() Handles txtInput_1.LostFocus
        Call Lost_focus_txt(txtInput_1)
    End Sub

End Class
