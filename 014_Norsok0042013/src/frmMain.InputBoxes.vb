' Routes the main form's user input into the form's shared fields and on to the calculation
' routines. Each text box, option button and command handler updates fields such as mFy, mGrade,
' mRolled/mWelded, mCmy_N, mHaveALSLoad and the mIs_Use_ flags, then calls PassInputData. The
' numbered input boxes instead pass a fixed field index to InputData. Focus and key handlers send
' every box through the shared Got_focus_txt, Lost_focus_txt and KeyPress_TAB helpers. The shape
' buttons reload lstSections and store the chosen shape code in mSelectedShape, so the reverse
' button can reload the same filter later.
Option Strict Off
Option Explicit On

Imports UserDataClass_NS
Imports vb = Microsoft.VisualBasic

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Variables used in frmMain

    Public WithEvents txtLcrT As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Routed to InputData with index 17; like txtLcrT, it has focus and TextChanged handlers but
    ''' no KeyPress handler in this file.
    ''' </summary>
    Public WithEvents txtShearVy As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Declared WithEvents so its events can be handled on this form; in this file, names are added
    ''' to it only after a successful save.
    ''' </summary>
    Private WithEvents m_MruList As cMruList


    ''' <summary>
    ''' The handler acts only when the button becomes checked, so unchecking it leaves
    ''' mRolled/mWelded unchanged and does not call PassInputData a second time.
    ''' </summary>
    Private Sub optManufacture_1_CheckedChanged(eventSender As Object, eventArgs As EventArgs) Handles optManufacture_1.CheckedChanged
        ' The IsInitialising guard stops control values set during form setup from rewriting the
        ' manufacture flags or calling PassInputData.
        If IsInitialising Then Exit Sub
        Dim value As Boolean
        value = optManufacture_1.Checked
        If value = True Then
            mRolled = False
            mWelded = True
            PassInputData()
        End If
    End Sub

    ''' <summary>
    ''' Typing any yield strength marks it as user-supplied and sets the grade to "n.a.". Val reads
    ''' the leading numeric text: "355" gives 355, "355abc" gives 355, and "abc" or an empty box
    ''' gives 0. So mFy can briefly be 0 while the user is typing.
    ''' </summary>
    Private Sub txt_Fy_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles txt_Fy.TextChanged
        If IsInitialising Then Exit Sub
        mGrade = "n.a."
        mIsUserFy = True
        mFy = Val(txt_Fy.Text)
        PassInputData()
    End Sub

    ''' <summary>
    ''' On entry, lbl_Fy_set is enabled and lblGeneral_0 is disabled; the Leave handler does not
    ''' restore either label.
    ''' </summary>
    Private Sub txt_Fy_Enter(eventSender As Object, eventArgs As EventArgs) Handles txt_Fy.Enter
        Got_focus_txt(txt_Fy)
        lbl_Fy_set.Enabled = True
        lblGeneral_0.Enabled = False
    End Sub

    ''' <summary>
    ''' Every key press in the input boxes goes through KeyPress_TAB with the live event args, so
    ''' any change it makes to them affects the key the box receives.
    ''' </summary>
    Private Sub txt_Fy_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles txt_Fy.KeyPress
        KeyPress_TAB(eventArgs)
    End Sub

    Private Sub txt_Fy_Leave(eventSender As Object, eventArgs As EventArgs) Handles txt_Fy.Leave
        Lost_focus_txt(txt_Fy)
    End Sub

    Private Sub txtInput_0_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' The numbered boxes use GotFocus/LostFocus, while txt_Fy uses Enter/Leave. For each box, the
    ''' four handlers differ only in the control and the index.
    ''' </summary>
    Private Sub txtInput_0_GotFocus() Handles txtInput_0.GotFocus
        Got_focus_txt(txtInput_0)
    End Sub

    Private Sub txtInput_0_LostFocus() Handles txtInput_0.LostFocus
        Lost_focus_txt(txtInput_0)
    End Sub

    ''' <summary>
    ''' Box n maps to InputData(n) for n from 0 to 13. There is no IsInitialising check here, so
    ''' text set while the form is loading also reaches InputData.
    ''' </summary>
    Private Sub txtInput_0_TextChanged(sender As Object, e As System.EventArgs) Handles txtInput_0.TextChanged
        InputData(0)
    End Sub

    Private Sub txtInput_1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_1.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_1_GotFocus() Handles txtInput_1.GotFocus
        Got_focus_txt(txtInput_1)
    End Sub

    Private Sub txtInput_1_LostFocus() Handles txtInput_1.LostFocus
        Lost_focus_txt(txtInput_1)
    End Sub

    Private Sub txtInput_1_TextChanged(sender As Object, e As System.EventArgs) Handles txtInput_1.TextChanged
        InputData(1)
    End Sub

    Private Sub txtInput_2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_2.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_2_GotFocus() Handles txtInput_2.GotFocus
        Got_focus_txt(txtInput_2)
    End Sub

    Private Sub txtInput_2_LostFocus() Handles txtInput_2.LostFocus
        Lost_focus_txt(txtInput_2)
    End Sub

    Private Sub txtInput_2_TextChanged(sender As Object, e As System.EventArgs) Handles txtInput_2.TextChanged
        InputData(2)
    End Sub

    ''' <summary>
    ''' This parameterless signature still binds to TextChanged because Visual Basic allows the
    ''' event arguments to be omitted.
    ''' </summary>
    Private Sub txtInput_3_TextChanged() Handles txtInput_3.TextChanged
        InputData(3)
    End Sub

    Private Sub txtInput_3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_3.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_3_GotFocus() Handles txtInput_3.GotFocus
        Got_focus_txt(txtInput_3)
    End Sub

    Private Sub txtInput_3_LostFocus() Handles txtInput_3.LostFocus
        Lost_focus_txt(txtInput_3)
    End Sub

    Private Sub txtInput_4_TextChanged() Handles txtInput_4.TextChanged
        InputData(4)
    End Sub

    Private Sub txtInput_4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_4.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_4_GotFocus() Handles txtInput_4.GotFocus
        Got_focus_txt(txtInput_4)
    End Sub

    Private Sub txtInput_4_LostFocus() Handles txtInput_4.LostFocus
        Lost_focus_txt(txtInput_4)
    End Sub

    Private Sub txtInput_5_TextChanged() Handles txtInput_5.TextChanged
        InputData(5)
    End Sub

    Private Sub txtInput_5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_5.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_5_GotFocus() Handles txtInput_5.GotFocus
        Got_focus_txt(txtInput_5)
    End Sub

    Private Sub txtInput_5_LostFocus() Handles txtInput_5.LostFocus
        Lost_focus_txt(txtInput_5)
    End Sub

    Private Sub txtInput_6_TextChanged() Handles txtInput_6.TextChanged
        InputData(6)
    End Sub

    Private Sub txtInput_6_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_6.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_6_GotFocus() Handles txtInput_6.GotFocus
        Got_focus_txt(txtInput_6)
    End Sub

    Private Sub txtInput_6_LostFocus() Handles txtInput_6.LostFocus
        Lost_focus_txt(txtInput_6)
    End Sub

    Private Sub txtInput_7_TextChanged() Handles txtInput_7.TextChanged
        InputData(7)
    End Sub

    Private Sub txtInput_7_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_7.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_7_GotFocus() Handles txtInput_7.GotFocus
        Got_focus_txt(txtInput_7)
    End Sub

    Private Sub txtInput_7_LostFocus() Handles txtInput_7.LostFocus
        Lost_focus_txt(txtInput_7)
    End Sub

    Private Sub txtInput_8_TextChanged() Handles txtInput_8.TextChanged
        InputData(8)
    End Sub

    Private Sub txtInput_8_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_8.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_8_GotFocus() Handles txtInput_8.GotFocus
        Got_focus_txt(txtInput_8)
    End Sub

    Private Sub txtInput_8_LostFocus() Handles txtInput_8.LostFocus
        Lost_focus_txt(txtInput_8)
    End Sub

    Private Sub txtInput_9_TextChanged() Handles txtInput_9.TextChanged
        InputData(9)
    End Sub

    Private Sub txtInput_9_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_9.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_9_GotFocus() Handles txtInput_9.GotFocus
        Got_focus_txt(txtInput_9)
    End Sub

    Private Sub txtInput_9_LostFocus() Handles txtInput_9.LostFocus
        Lost_focus_txt(txtInput_9)
    End Sub

    Private Sub txtInput_10_TextChanged() Handles txtInput_10.TextChanged
        InputData(10)
    End Sub

    Private Sub txtInput_10_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_10.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_10_GotFocus() Handles txtInput_10.GotFocus
        Got_focus_txt(txtInput_10)
    End Sub

    Private Sub txtInput_10_LostFocus() Handles txtInput_10.LostFocus
        Lost_focus_txt(txtInput_10)
    End Sub

    Private Sub txtInput_11_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_11.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_11_GotFocus() Handles txtInput_11.GotFocus
        Got_focus_txt(txtInput_11)
    End Sub

    Private Sub txtInput_11_LostFocus() Handles txtInput_11.LostFocus
        Lost_focus_txt(txtInput_11)
    End Sub

    Private Sub txtInput_11_TextChanged(sender As Object, e As System.EventArgs) Handles txtInput_11.TextChanged
        InputData(11)
    End Sub

    Private Sub txtInput_12_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_12.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_12_GotFocus() Handles txtInput_12.GotFocus
        Got_focus_txt(txtInput_12)
    End Sub

    Private Sub txtInput_12_LostFocus() Handles txtInput_12.LostFocus
        Lost_focus_txt(txtInput_12)
    End Sub

    Private Sub txtInput_12_TextChanged(sender As Object, e As System.EventArgs) Handles txtInput_12.TextChanged
        InputData(12)
    End Sub

    Private Sub txtInput_13_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_13.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_13_GotFocus() Handles txtInput_13.GotFocus
        Got_focus_txt(txtInput_13)
    End Sub

    Private Sub txtInput_13_LostFocus() Handles txtInput_13.LostFocus
        Lost_focus_txt(txtInput_13)
    End Sub

    Private Sub txtInput_13_TextChanged(sender As Object, e As System.EventArgs) Handles txtInput_13.TextChanged
        InputData(13)
    End Sub

    Private Sub txtLcrT_GotFocus() Handles txtLcrT.GotFocus
        Got_focus_txt(txtLcrT)
    End Sub

    Private Sub txtLcrT_LostFocus() Handles txtLcrT.LostFocus
        Lost_focus_txt(txtLcrT)
    End Sub

    ''' <summary>
    ''' The index is 18, not the next number after 13; the mapping is fixed by the value passed
    ''' here.
    ''' </summary>
    Private Sub txtLcrT_TextChanged(sender As Object, e As System.EventArgs) Handles txtLcrT.TextChanged
        InputData(18)
    End Sub

    Private Sub txtShearVy_GotFocus() Handles txtShearVy.GotFocus
        Got_focus_txt(txtShearVy)
    End Sub

    Private Sub txtShearVy_LostFocus() Handles txtShearVy.LostFocus
        Lost_focus_txt(txtShearVy)
    End Sub

    ''' <summary>
    ''' This box uses index 17; the fixed number is what tells InputData which field is meant.
    ''' </summary>
    Private Sub txtShearVy_TextChanged(sender As Object, e As System.EventArgs) Handles txtShearVy.TextChanged
        InputData(17)
    End Sub

    ''' <summary>
    ''' Only sets mCrun.DataDisplayContents to the string "codedata"; nothing else is called here.
    ''' </summary>
    Private Sub cmdViewCalcData_Click(sender As Object, e As System.EventArgs) Handles cmdViewCalcData.Click

        mCrun.DataDisplayContents = "codedata"

    End Sub

    ''' <summary>
    ''' These two boxes skip the IsInitialising check and write directly to mCmy_N and mCmz_N. Val
    ''' rules apply, so empty text gives 0 and PassInputData runs on every keystroke.
    ''' </summary>
    Private Sub txtCHSinput_0_TextChanged(sender As Object, e As System.EventArgs) Handles txtCHSinput_0.TextChanged
        mCmy_N = Val(txtCHSinput_0.Text)
        PassInputData()
    End Sub

    Private Sub txtCHSinput_1_TextChanged(sender As Object, e As System.EventArgs) Handles txtCHSinput_1.TextChanged
        mCmz_N = Val(txtCHSinput_1.Text)
        PassInputData()
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the settings form closes. Unlike the hydro button, no PassInputData
    ''' follows it.
    ''' </summary>
    Private Sub mnuNADSettings_Click(sender As Object, e As System.EventArgs) Handles mnuNADSettings.Click
        frmNADSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' A new window is created on each click and shown modelessly, so several can be open at once.
    ''' HaveALSload receives a copy of the Boolean at open time, so later ULS/ALS changes do not
    ''' reach a window that is already open.
    ''' </summary>
    Private Sub mnuCHSjoints_Click(sender As Object, e As System.EventArgs) Handles mnuCHSjoints.Click
        Dim frmChs As frmNorsokPunch
        frmChs = New frmNorsokPunch
        frmChs.HaveALSload = mHaveALSLoad
        frmChs.Show()
    End Sub

    Private Sub mnuHelpAbout_Click(sender As Object, e As System.EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mAppAboutMessage, mRegisteredUser)
    End Sub

    Private Sub mnuHelp_Click(sender As Object, e As System.EventArgs) Handles mnuHelp.Click
        ShowHelpFile(Me, mAppHelpFileName)
    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so PassInputData runs only after the hydro dialog is closed, whatever
    ''' button closed it.
    ''' </summary>
    Private Sub cmdHydroData_Click(sender As Object, e As System.EventArgs) Handles cmdHydroData.Click
        frmHydroData.ShowDialog()
        PassInputData()
    End Sub

    ''' <summary>
    ''' Each shape button passes its code ("I", "[", "[]", "O" or "ALL") and the current
    ''' mReverseOrder. When the count is 0, mSelectedShape keeps its previous value, so the reverse
    ''' button goes on using the last filter that found sections.
    ''' </summary>
    Private Sub cmdShape_I_Click(sender As Object, e As System.EventArgs) Handles cmdShape_I.Click
        Dim mIcount As Integer
        mIcount = LoadSectionsListBoxByShape("I", lstSections, mReverseOrder)
        If mIcount = 0 Then
            MsgBox("No I shape sections found.", vb.MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "I"
        End If
    End Sub

    Private Sub cmdShape_C_Click(sender As Object, e As System.EventArgs) Handles cmdShape_C.Click
        Dim mCount As Integer
        mCount = LoadSectionsListBoxByShape("[", lstSections, mReverseOrder)
        If mCount = 0 Then
            MsgBox("No Channel shape sections found.", vb.MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "["
        End If
    End Sub

    ''' <summary>
    ''' RHS/HSS sections use the code "[]"; this is the code stored for the reverse button to reuse.
    ''' </summary>
    Private Sub cmdShape_RHS_Click(sender As Object, e As System.EventArgs) Handles cmdShape_RHS.Click
        Dim mCount As Integer
        mCount = LoadSectionsListBoxByShape("[]", lstSections, mReverseOrder)
        If mCount = 0 Then
            MsgBox("No RHS/HSS shape sections found.", vb.MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "[]"
        End If
    End Sub

    ''' <summary>
    ''' CHS/pipe sections use the code "O".
    ''' </summary>
    Private Sub cmdShape_CHS_Click(sender As Object, e As System.EventArgs) Handles cmdShape_CHS.Click
        Dim mCount As Integer
        mCount = LoadSectionsListBoxByShape("O", lstSections, mReverseOrder)
        If mCount = 0 Then
            MsgBox("No CHS/Pipe shape sections found.", vb.MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "O"
        End If
    End Sub

    ''' <summary>
    ''' "ALL" is passed as the shape code; the list is filtered only by what
    ''' LoadSectionsListBoxByShape does with that code.
    ''' </summary>
    Private Sub cmdShape_All_Click(sender As Object, e As System.EventArgs) Handles cmdShape_All.Click
        Dim mCount As Integer
        mCount = LoadSectionsListBoxByShape("ALL", lstSections, mReverseOrder)
        If mCount = 0 Then
            MsgBox("No sections found.", vb.MsgBoxStyle.Information, "Shape not found")
        Else
            mSelectedShape = "ALL"
        End If
    End Sub

    ''' <summary>
    ''' The flag is toggled before the reload so the new order is used; two clicks restore the
    ''' original order. The returned count is not checked, so an empty result gives no message here.
    ''' </summary>
    Private Sub cmdShape_reverse_Click(sender As Object, e As System.EventArgs) Handles cmdShape_reverse.Click
        'Reverse the display order, ie. largest first then smallest.
        Dim mCount As Integer
        mReverseOrder = Not mReverseOrder
        mCount = LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)
    End Sub

    ''' <summary>
    ''' Show is modeless and returns at once, but it raises the form's Load event before returning.
    ''' Any Load code in frmSpanAnalysis therefore runs before CallingForm, IsCalledFromExe, Units
    ''' and the button visibility are assigned.
    ''' </summary>
    Private Sub cmdContinuousBeam_Click(sender As Object, e As System.EventArgs) Handles cmdContinuousBeam.Click
        Dim frmCB As frmSpanAnalysis
        frmCB = New frmSpanAnalysis()
        frmCB.Show()
        frmCB.CallingForm = Me
        frmCB.IsCalledFromExe = True
        frmCB.Units = "SI"
        frmCB.fraUnits.Visible = False
        frmCB.cmdUseMomentValue.Visible = True
        frmCB.cmdUseShearValue.Visible = True
    End Sub

    ''' <summary>
    ''' RestoreData runs only when the dialog returns OK, so Cancel leaves all current input as it
    ''' is. Opened files are not added to m_MruList.
    ''' </summary>
    Private Sub mnuOpen_Click(sender As Object, e As System.EventArgs) Handles mnuOpen.Click
        With Me.dlgOpen
            .Title = "Open existing data file"
            .Filter = "All files (*.*)|*.*"
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                RestoreData(.FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' SaveData runs before the MRU add, so if SaveData throws, the file name is not added to the
    ''' list.
    ''' </summary>
    Private Sub mnuSave_Click(sender As Object, e As System.EventArgs) Handles mnuSave.Click
        With Me.dlgSave
            .Title = "Save code check data"
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                SaveData(.FileName)
                m_MruList.Add(.FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both buttons when the selection moves. Acting only on Checked means
    ''' one of these two handlers does the work per switch. SetGammaFactors runs before
    ''' PassInputData, so the new factors are already in place when it runs.
    ''' </summary>
    Private Sub optULS_CheckedChanged(sender As Object, e As System.EventArgs) Handles optULS.CheckedChanged
        If Me.optULS.Checked Then
            SetGammaFactors("ULS")
            mHaveALSLoad = False
            PassInputData()
        End If
    End Sub

    ''' <summary>
    ''' ALS and SLS share this single button; both use the "ALS" factors and set mHaveALSLoad to
    ''' True, which later new punch-check windows receive.
    ''' </summary>
    Private Sub optALS_SLS_CheckedChanged(sender As Object, e As System.EventArgs) Handles optALS_SLS.CheckedChanged
        If Me.optALS_SLS.Checked Then
            SetGammaFactors("ALS")
            mHaveALSLoad = True
            PassInputData()
        End If
    End Sub

    ''' <summary>
    ''' The factor values appear here only as text; the values in use are set by SetGammaFactors, so
    ''' this message must be kept in step by hand. mchrGamma supplies the gamma symbol in each line.
    ''' </summary>
    Private Sub cmdHelpGammaFactors_Click(sender As Object, e As System.EventArgs) Handles cmdHelpGammaFactors.Click
        Dim mMessage As String
        mMessage = "Selecting the load state also selects the " & mchrGamma & ".M factors." & vb.vbNewLine & vb.vbNewLine
        mMessage = mMessage & "For ULS the values given in N-004 Section 6.1 are used." & vb.vbNewLine
        mMessage = mMessage & "(" & mchrGamma & ".M0 = " & mchrGamma & ".M1 = 1.15  &  Sec 6.3.7)" & vb.vbNewLine & vb.vbNewLine
        mMessage = mMessage & "For ALS/SLS the values given in N-004 Section 9.1 are used.  " & vb.vbNewLine
        mMessage = mMessage & "(" & mchrGamma & ".M0 = " & mchrGamma & ".M1 = 1.0  &  Sec 6.3.7/1.15)" & vb.vbNewLine & vb.vbNewLine
        MsgBox(mMessage, vb.MsgBoxStyle.Information, "Help")
    End Sub

    ''' <summary>
    ''' Unlike the paired ULS/ALS handlers, this one acts on both checked and unchecked changes, so
    ''' the flag always equals Checked and PassInputData runs on each change of this button.
    ''' </summary>
    Private Sub opt6312_4_on_CheckedChanged(sender As Object, e As System.EventArgs) Handles opt6312_4_on.CheckedChanged
        If opt6312_4_on.Checked Then
            mIs_Use_6312_4 = True
        Else
            mIs_Use_6312_4 = False
        End If
        PassInputData()
    End Sub

    ''' <summary>
    ''' Same pattern as the 6.3.12 option: the flag follows Checked directly, and PassInputData runs
    ''' on every change.
    ''' </summary>
    Private Sub opt6322_4on_CheckedChanged(sender As Object, e As System.EventArgs) Handles opt6322_4_on.CheckedChanged
        If opt6322_4_on.Checked Then
            mIs_Use_6322_4 = True
        Else
            mIs_Use_6322_4 = False
        End If
        PassInputData()
    End Sub

    ''' <summary>
    ''' Each frame's visibility is flipped on its own, so a double-click keeps whatever relation the
    ''' two frames had: both shown, both hidden, or one of each.
    ''' </summary>
    Private Sub _Frame1_3_DoubleClick(sender As Object, e As System.EventArgs) Handles _Frame1_3.DoubleClick
        fra_6312_4.Visible = Not fra_6312_4.Visible
        fra_6322_4.Visible = Not fra_6322_4.Visible
    End Sub

End Class
