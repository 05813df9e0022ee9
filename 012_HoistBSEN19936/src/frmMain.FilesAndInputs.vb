' Saves the hoist beam inputs to a text file with one value per line, loads them back, and keeps
' the module-level input fields in step with the form's controls. SaveData and RestoreData share
' one fixed field order: a marker line, then the section properties held in mS, then the load,
' span and material fields, with the section radius last. Each input handler converts its
' control's text into the matching field and then calls RecalculateAll, so the fields hold the
' current inputs whenever a recalculation runs. RestoreData sets every field before it touches any
' control, because setting a control fires those same handlers.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing
Imports Microsoft.Win32

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "SAVE/RETRIEVE DATA"

    ''' <summary>
    ''' Writes one value per line in exactly the order RestoreData reads them back; adding, removing
    ''' or reordering a PrintLine here needs the same change there, or every later field is read
    ''' into the wrong variable.
    ''' </summary>
    Private Sub SaveData(ByVal fname As String)
        Dim hFile As Short

        ' FreeFile returns a file number not currently in use, and OpenMode.Output creates the
        ' file or overwrites its existing content.
        hFile = FreeFile()
        FileOpen(hFile, fname, OpenMode.Output)

        'This is used to verify that a file is BS_EN_1993_6 format in the RestoreData routine
        PrintLine(hFile, "BSEN_1993_6")

        ' Twenty section values; Depth through tweb must stay directly after Shape because
        ' RestoreData rebuilds the dimensions from them before it reads the derived properties.
        With mS
            PrintLine(hFile, .UserDescription)
            PrintLine(hFile, .ID)
            PrintLine(hFile, .Shape)
            PrintLine(hFile, .Depth)
            PrintLine(hFile, .Bflange1)
            PrintLine(hFile, .Bflange2)
            PrintLine(hFile, .Tflange1)
            PrintLine(hFile, .Tflange2)
            PrintLine(hFile, .tweb)
            PrintLine(hFile, .Area)
            PrintLine(hFile, .Ixx)
            PrintLine(hFile, .Iyy)
            PrintLine(hFile, .Zmajor)
            PrintLine(hFile, .Zminor)
            PrintLine(hFile, .Smajor)
            PrintLine(hFile, .Sminor)
            PrintLine(hFile, .Jtorsion)
            PrintLine(hFile, .Iwarping)
            PrintLine(hFile, .WebStiffenerCentres)
            PrintLine(hFile, .rsc_y)
        End With

        ' Trolley weight and SWL are written as held internally, that is, already multiplied by
        ' 1000 by their TextChanged handlers.
        PrintLine(hFile, mTrolleyWeight)
        PrintLine(hFile, mSWL)
        PrintLine(hFile, mHoistVelocity)
        PrintLine(hFile, mHoistClass)
        PrintLine(hFile, mIsSimple)
        PrintLine(hFile, mIsCantilever)
        PrintLine(hFile, mSpan1)
        PrintLine(hFile, mSpan2)
        PrintLine(hFile, mSpan1_K_LTB)
        PrintLine(hFile, mSpan2_K_LTB)
        PrintLine(hFile, mFy)
        PrintLine(hFile, mWheelCentres)
        PrintLine(hFile, mEndDistanceXe)
        PrintLine(hFile, mHaveEndSupport)
        PrintLine(hFile, mWheelDistance)
        PrintLine(hFile, mIsFlangeParallel)
        PrintLine(hFile, mIsRolled)
        ' The radius goes last so that RestoreData can treat it as optional and stop at end of
        ' file without it.
        PrintLine(hFile, mS.radius)

        FileClose(hFile)

        ' The title shows only the file name, so a path ending in \beam1.txt displays "File:
        ' beam1.txt" after mTitle.
        Me.Text = mTitle & "   File: " & Path.GetFileName(fname)
    End Sub

    ''' <summary>
    ''' Loads a file written by SaveData into a new section object and the input fields, then pushes
    ''' the values into the controls and recalculates. mS is replaced only after the whole file has
    ''' been read, but the load and span fields read before a failure keep their new values.
    ''' </summary>
    Private Sub RestoreData(ByVal fname As String)
        Dim s As String

        Dim hFile As Short
        Dim st1 As String
        ' Values go into this separate instance so that mS is untouched if the format check fails
        ' or a read throws.
        Dim sec As New cSectionProperties()

        '--- Check to see if this is BS_EN_1993_6 file:
        hFile = FreeFile()
        ' The file is opened before the Try, so a missing or locked file throws straight to the
        ' caller with no file left open.
        FileOpen(hFile, fname, OpenMode.Input)
        Try
        st1 = LineInput(hFile)
        ' InStr finds the marker anywhere in the first line, so a line such as "xBSEN_1993_6x"
        ' also passes; on failure nothing has been changed and the file is closed before
        ' returning.
        If InStr(st1, "BSEN_1993_6") <= 0 Then

            s = "This file is not compatible with BS EN 1993-6." & vbCrLf
            MsgBox(s, MsgBoxStyle.Critical, "WRONG FORMAT")
            FileClose(hFile)

            Return

        End If

        ' Each LineInput consumes exactly one line and Trim removes padding; with Option Strict
        ' Off the string is converted implicitly to each property's type.
        With sec
            .UserDescription = LineInput(hFile).Trim
            .ID = LineInput(hFile).Trim
            .Shape = LineInput(hFile).Trim
            .Depth = LineInput(hFile).Trim
            .Bflange1 = LineInput(hFile).Trim
            .Bflange2 = LineInput(hFile).Trim
            .Tflange1 = LineInput(hFile).Trim
            .Tflange2 = LineInput(hFile).Trim
            .tweb = LineInput(hFile).Trim

            ' Called with the seven dimension values before the stored properties are read, so if
            ' this call sets any of Area through rsc_y, the values saved in the file then
            ' overwrite them.
            sec.SetDimensionsByShape(sec.Shape, sec.Depth, sec.Bflange1, sec.Tflange1, sec.Bflange2, sec.Tflange2, sec.tweb)

            .Area = LineInput(hFile).Trim
            .Ixx = LineInput(hFile).Trim
            .Iyy = LineInput(hFile).Trim
            .Zmajor = LineInput(hFile).Trim()
            .Zminor = LineInput(hFile).Trim()
            .Smajor = LineInput(hFile).Trim
            .Sminor = LineInput(hFile).Trim
            .Jtorsion = LineInput(hFile).Trim
            .Iwarping = LineInput(hFile).Trim()
            .WebStiffenerCentres = LineInput(hFile).Trim()
            .rsc_y = LineInput(hFile).Trim()
        End With
        ' These assignments follow SaveData's order after the section block; a file with too few
        ' lines makes LineInput throw past end of file, which the Catch below handles.
        mTrolleyWeight = LineInput(hFile).Trim()
        mSWL = LineInput(hFile).Trim()
        mHoistVelocity = LineInput(hFile).Trim()
        ' The text is parsed as a Double first and then converted, so a line such as "3" or "3.0"
        ' yields class 3.
        mHoistClass = CShort(CDbl(LineInput(hFile).Trim()))
        mIsSimple = LineInput(hFile).Trim()
        mIsCantilever = LineInput(hFile).Trim()
        mSpan1 = LineInput(hFile).Trim()
        mSpan2 = LineInput(hFile).Trim()
        mSpan1_K_LTB = LineInput(hFile).Trim()
        mSpan2_K_LTB = LineInput(hFile).Trim()
        mFy = LineInput(hFile).Trim()
        mWheelCentres = LineInput(hFile).Trim()
        mEndDistanceXe = LineInput(hFile).Trim()
        mHaveEndSupport = LineInput(hFile).Trim()
        mWheelDistance = LineInput(hFile).Trim()
        mIsFlangeParallel = LineInput(hFile).Trim()
        mIsRolled = LineInput(hFile).Trim()
        ' Radius is read only when a line remains; otherwise sec.radius keeps the value the new
        ' cSectionProperties instance started with.
        If Not EOF(hFile) Then sec.radius = LineInput(hFile).Trim()

        Catch
            ' Closes the file on any read error and rethrows the same exception, so the caller
            ' still sees the failure.
            FileClose(hFile)
            Throw
        End Try
        FileClose(hFile)

        ' Only files that passed the marker check and were read completely reach the recent-files
        ' list.
        m_MruList.Add(fname)

        ' Radii of gyration come from r = sqrt(I / A); for example, Ixx = 1.0E8 and Area = 10000
        ' give rxx = 100.
        sec.rxx = Math.Sqrt(sec.Ixx / sec.Area)
        sec.ryy = Math.Sqrt(sec.Iyy / sec.Area)
        sec.Units = "mm"

        ' mS is set only here, after the radii and units have been filled in, so the label below
        ' describes the restored section.
        mS = sec.CopySection()
        lblSection.Text = mS.UserDescription & "   b = " & mS.Bflange & "   tf = " & mS.Tflange & "   tw = " & mS.tweb


        ' The stored weights were multiplied by 1000 on entry, so dividing here shows the figure
        ' as typed (5000 shows as 5); setting Text fires the TextChanged handler, which multiplies
        ' it back to 5000.
        txtTrolleyWeight.Text = mTrolleyWeight / 1000
        txtSWL.Text = mSWL / 1000
        txtHoistVelocity.Text = mHoistVelocity
        ' The combo is indexed from 0 while classes start at 1, so class 1 selects index 0; the
        ' SelectedIndexChanged handler adds the 1 back.
        cboHoistClass.SelectedIndex = mHoistClass - 1

        ' Checking one option button clears its partner, and each option handler acts only on the
        ' button that becomes checked.
        If mIsSimple Then
            optSpanSimple.Checked = True
        Else
            optSpanCantilever.Checked = True
        End If

        txtSpan1.Text = mSpan1
        txtSpan2.Text = mSpan2
        txtSpan1_K_LTB.Text = mSpan1_K_LTB
        txtSpan2_K_LTB.Text = mSpan2_K_LTB
        txtFy.Text = mFy
        txtWheelCentres.Text = mWheelCentres
        txtEndStopDistance.Text = mEndDistanceXe
        If mHaveEndSupport Then
            chkEndStop.Checked = True
        Else
            chkEndStop.Checked = False
        End If
        txtWheelDistance.Text = mWheelDistance
        If mIsFlangeParallel Then
            optFlangeParallel.Checked = True
        Else
            optFlangeTaper.Checked = True
        End If
        If mIsRolled Then
            optRolled.Checked = True
        Else
            optWelded.Checked = True
        End If

        ' Uses the same title format as SaveData, and is reached only after a successful load.
        Me.Text = mTitle & "   File: " & Path.GetFileName(fname)

        ' The control handlers may already have recalculated while the controls were being filled;
        ' this final call runs once with every restored value in place.
        RecalculateAll()
    End Sub

    ' Handler for clicking on the most recently used files in the list.
    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        ' Any exception from RestoreData, such as one for a file that no longer exists, propagates
        ' out of this handler.
        RestoreData(file_name)
    End Sub

#End Region

#Region "DATA INPUT CALCULATIONS AND VALIDATION"

    ''' <summary>
    ''' Shows the warning list box and appends one message per call; passing "CLEAR" in any letter
    ''' case instead hides the box and empties it, so a fresh set of warnings starts with a "CLEAR"
    ''' call.
    ''' </summary>
    Private Sub DisplayListWarning(ByRef lst As ListBox, ByRef txt As String)
        With lst
            If UCase(txt) = "CLEAR" Then
                .BackColor = System.Drawing.SystemColors.Control
                .Visible = False
                .Items.Clear()
            Else
                .BackColor = System.Drawing.Color.White
                .ForeColor = System.Drawing.Color.Black
                .Visible = True
                .Items.Add(txt)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the shared frmCodeData window with the text held in mCalcDetails at the time of the
    ''' click; this handler does not refresh the window if the inputs change later.
    ''' </summary>
    Private Sub cmdViewCalcDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewCalcDetails.Click

        With frmCodeData
            .Show()
            .Width = 700
            .Text = "Calculation details"
            .txtData.Text = mCalcDetails
            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' The combo index starts at 0 while hoist classes start at 1, so index 2 stores class 3.
    ''' </summary>
    Private Sub cboHoistClass_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHoistClass.SelectedIndexChanged
        If IsInitialising = True Then Exit Sub

        mHoistClass = cboHoistClass.SelectedIndex + 1
        RecalculateAll()
    End Sub

    ''' <summary>
    ''' Selecting a section in the list discards the current mS, including any section loaded from a
    ''' file, and builds a new one from the selected index before recalculating.
    ''' </summary>
    Private Sub lstSections_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSections.SelectedIndexChanged
        mS = New cSectionProperties()

        With lstSections
            ' CalculateSectionProps receives the new mS, the list index and an empty string; the
            ' label then shows the description, flange width and both thicknesses.
            CalculateSectionProps(mS, .SelectedIndex, "")

            lblSection.Text = mS.UserDescription & "   b = " & mS.Bflange & "   tf = " & mS.Tflange & "   tw = " & mS.tweb
        End With
        RecalculateAll()
    End Sub

    ''' <summary>
    ''' Closes this form and then frmDefinitions.
    ''' </summary>
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
        frmDefinitions.Close()
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, mAppName, mVersion, mVersionDate, mAppAboutMessage, mRegisteredUser)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both option buttons when the choice changes; acting only on the one
    ''' that became checked avoids a second recalculation. eventSender.Checked is resolved
    ''' late-bound under Option Strict Off.
    ''' </summary>
    Private Sub optFlangeParallel_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFlangeParallel.CheckedChanged
        If IsInitialising = True Then Exit Sub

        If eventSender.Checked Then
            mIsFlangeParallel = True
            RecalculateAll()
        End If
    End Sub

    Private Sub optFlangeTaper_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFlangeTaper.CheckedChanged
        If IsInitialising = True Then Exit Sub

        If eventSender.Checked Then
            mIsFlangeParallel = False
            RecalculateAll()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same pattern as the flange options, setting mIsRolled for the rolled choice.
    ''' </summary>
    Private Sub optRolled_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRolled.CheckedChanged
        If IsInitialising = True Then Exit Sub

        If eventSender.Checked Then
            If optRolled.Checked = True Then mIsRolled = True
            RecalculateAll()
        End If
    End Sub

    ''' <summary>
    ''' Sets mIsRolled to False when welded is chosen; this handler has no IsInitialising check, so
    ''' it also runs while the form initialises.
    ''' </summary>
    Private Sub optWelded_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWelded.CheckedChanged
        If eventSender.Checked Then
            mIsRolled = False
            RecalculateAll()
        End If
    End Sub

    ''' <summary>
    ''' Passes 1 to SetSpan for the cantilever arrangement and 0 for the simple one, and only from
    ''' the button that became checked.
    ''' </summary>
    Private Sub optSpanCantilever_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSpanCantilever.CheckedChanged
        If eventSender.Checked Then SetSpan(1)
    End Sub

    Private Sub optSpanSimple_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSpanSimple.CheckedChanged
        If eventSender.Checked Then SetSpan(0)
    End Sub

    ''' <summary>
    ''' Every input box routes its key presses and focus changes through the same three shared
    ''' helpers, so they all behave alike.
    ''' </summary>
    Private Sub txtSpan1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan1.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtSpan1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan1.TextChanged
        If IsInitialising = True Then Exit Sub

        ' Val reads the leading number and ignores the rest, so "12.5m" gives 12.5, "2,5" gives 2
        ' and an empty box gives 0, all without raising an error.
        mSpan1 = Val(txtSpan1.Text)
        RecalculateAll()
    End Sub

    Private Sub txtSpan1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan1.Enter
        Got_focus_txt(txtSpan1)
    End Sub

    Private Sub txtSpan1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan1.Leave
        Lost_focus_txt(txtSpan1)
    End Sub

    Private Sub txtSpan2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan2.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' Updates mSpan2 and recalculates on every change, including during initialisation, because
    ''' this handler has no IsInitialising check.
    ''' </summary>
    Private Sub txtSpan2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan2.TextChanged
        mSpan2 = Val(txtSpan2.Text)
        RecalculateAll()
    End Sub

    Private Sub txtSpan2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan2.Enter
        Got_focus_txt(txtSpan2)
    End Sub

    Private Sub txtSpan2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan2.Leave
        Lost_focus_txt(txtSpan2)
    End Sub

    Private Sub txtSpan1_K_LTB_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan1_K_LTB.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtSpan1_K_LTB_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan1_K_LTB.TextChanged
        If IsInitialising = True Then Exit Sub

        mSpan1_K_LTB = Val(txtSpan1_K_LTB.Text)
        RecalculateAll()
    End Sub

    Private Sub txtSpan1_K_LTB_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan1_K_LTB.Enter
        Got_focus_txt(txtSpan1_K_LTB)
    End Sub

    Private Sub txtSpan1_K_LTB_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan1_K_LTB.Leave
        Lost_focus_txt(txtSpan1_K_LTB)
    End Sub

    Private Sub txtSpan2_K_LTB_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSpan2_K_LTB.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtSpan2_K_LTB_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan2_K_LTB.TextChanged
        If IsInitialising = True Then Exit Sub

        mSpan2_K_LTB = Val(txtSpan2_K_LTB.Text)
        RecalculateAll()
    End Sub

    Private Sub txtSpan2_K_LTB_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan2_K_LTB.Enter
        Got_focus_txt(txtSpan2_K_LTB)
    End Sub

    Private Sub txtSpan2_K_LTB_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSpan2_K_LTB.Leave
        Lost_focus_txt(txtSpan2_K_LTB)
    End Sub

    Private Sub txtEndStopDistance_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEndStopDistance.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtEndStopDistance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndStopDistance.TextChanged
        mEndDistanceXe = Val(txtEndStopDistance.Text)
        RecalculateAll()
    End Sub

    Private Sub txtEndStopDistance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndStopDistance.Enter
        Got_focus_txt(txtEndStopDistance)
    End Sub

    Private Sub txtEndStopDistance_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndStopDistance.Leave
        Lost_focus_txt(txtEndStopDistance)
    End Sub

    Private Sub txtFy_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFy.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtFy_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFy.TextChanged
        mFy = Val(txtFy.Text)
        RecalculateAll()
    End Sub

    Private Sub txtFy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFy.Enter
        Got_focus_txt(txtFy)
    End Sub

    Private Sub txtFy_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFy.Leave
        Lost_focus_txt(txtFy)
    End Sub

    Private Sub txtHoistVelocity_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHoistVelocity.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtHoistVelocity_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHoistVelocity.TextChanged
        mHoistVelocity = Val(txtHoistVelocity.Text)
        RecalculateAll()
    End Sub

    Private Sub txtHoistVelocity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHoistVelocity.Enter
        Got_focus_txt(txtHoistVelocity)
    End Sub

    Private Sub txtHoistVelocity_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHoistVelocity.Leave
        Lost_focus_txt(txtHoistVelocity)
    End Sub

    Private Sub txtSWL_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSWL.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtSWL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSWL.TextChanged
        ' The typed value is stored multiplied by 1000, so 2.5 becomes 2500; RestoreData divides
        ' by 1000 when it fills the box.
        mSWL = Val(txtSWL.Text) * 1000
        RecalculateAll()
    End Sub

    Private Sub txtSWL_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSWL.Enter
        Got_focus_txt(txtSWL)
    End Sub

    Private Sub txtSWL_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSWL.Leave
        Lost_focus_txt(txtSWL)
    End Sub

    Private Sub txtTrolleyWeight_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrolleyWeight.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' Uses the same scaling as the SWL box: 5 typed becomes 5000.
    ''' </summary>
    Private Sub txtTrolleyWeight_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrolleyWeight.TextChanged
        mTrolleyWeight = Val(txtTrolleyWeight.Text) * 1000
        RecalculateAll()
    End Sub

    Private Sub txtTrolleyWeight_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrolleyWeight.Enter
        Got_focus_txt(txtTrolleyWeight)
    End Sub

    Private Sub txtTrolleyWeight_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrolleyWeight.Leave
        Lost_focus_txt(txtTrolleyWeight)
    End Sub

    Private Sub txtWheelCentres_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWheelCentres.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtWheelCentres_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWheelCentres.TextChanged
        mWheelCentres = Val(txtWheelCentres.Text)
        RecalculateAll()
    End Sub

    Private Sub txtWheelCentres_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWheelCentres.Enter
        Got_focus_txt(txtWheelCentres)
    End Sub

    Private Sub txtWheelCentres_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWheelCentres.Leave
        Lost_focus_txt(txtWheelCentres)
    End Sub

    Private Sub txtWheelDistance_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWheelDistance.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtWheelDistance_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWheelDistance.TextChanged
        mWheelDistance = Val(txtWheelDistance.Text)
        RecalculateAll()
    End Sub

    Private Sub txtWheelDistance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWheelDistance.Enter
        Got_focus_txt(txtWheelDistance)
    End Sub

    Private Sub txtWheelDistance_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWheelDistance.Leave
        Lost_focus_txt(txtWheelDistance)
    End Sub

    Private Sub chkEndStop_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEndStop.CheckStateChanged
        ' Any state other than Checked, including Indeterminate, counts as no end support.
        If chkEndStop.CheckState = System.Windows.Forms.CheckState.Checked Then
            mHaveEndSupport = True
        Else
            mHaveEndSupport = False
        End If
        RecalculateAll()
    End Sub

#End Region

    ''' <summary>
    ''' mIsPrintPreview is set to False before PrintOutput runs; the preview menu sets it to True,
    ''' and that is the only difference between the two commands.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        mIsPrintPreview = False
        PrintOutput()
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        mIsPrintPreview = True
        PrintOutput()
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        With dlgOpen
            .Title = "Open existing data file"
            ' The filter accepts any file, so the marker check in RestoreData is what rejects
            ' files not written by SaveData.
            .Filter = "All files (*.*)|*.*"

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                RestoreData(.FileName)
            End If
        End With
    End Sub

End Class
