Partial Friend Class frmMain
    ' The form's state: the chosen section, the run that checks it, and the inputs as InputData stores them.
    Private IsInitialising As Boolean
    ''' <summary>
    ''' mS and mCrun hold the section being checked and the run object that computes and displays
    ''' its results.
    ''' </summary>
    Private mS As cSectionProperties
    Private mCrun As cCSA_S16_09Run
    Private mClient As SecureOnCloudClient.SOCClient
    Private mSelectedShape As String
    Private mReverseOrder, mLoadingForm, mUserSectionCancelled As Boolean
    Private mCaption, mLicenceDataFileName, mAppHelpFileName, mAppHomeDirectory As String
    Private mAppName, mAppVersion, mAppVersionDate, mHelpAboutMessage, mRegisteredUser As String
    Private mIsBraced, mIsRolled, mIsUserFy, mIsWelded As Boolean
    Private mCf, mFy, mLb, mLcol_Kx, mLcol_Ky, mLcolx, mLcoly, mLcolz, mMfx, mMfy, mVf As Double
    ''' <summary>
    ''' The omega factors are kept as Single, matching the types of the run's InputData parameters.
    ''' </summary>
    Private mOmega1x, mOmega1y, mOmega2 As Single
    Private mGrade, mLoadUnits, mSteelThicknessCode As String

    ' txtInput_0 and _1 have their own handlers in frmMain.FormEvents.vb; the index is the number in the box's name.
    Private Sub txtInput_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtInput_2.TextChanged, txtInput_3.TextChanged, txtInput_4.TextChanged, txtInput_5.TextChanged, txtInput_6.TextChanged, txtInput_7.TextChanged, txtInput_8.TextChanged, txtInput_9.TextChanged, txtInput_10.TextChanged
        ' The box index is taken from the control's name: "txtInput_" is nine characters, so Mid
        ' from position 10 turns "txtInput_10" into 10.
        InputData(CShort(Mid(sender.Name, 10)))
    End Sub
    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtInput_2.GotFocus, txtInput_3.GotFocus, txtInput_4.GotFocus, txtInput_5.GotFocus, txtInput_6.GotFocus, txtInput_7.GotFocus, txtInput_8.GotFocus, txtInput_9.GotFocus, txtInput_10.GotFocus
        Got_focus_txt(sender)
    End Sub
    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtInput_2.LostFocus, txtInput_3.LostFocus, txtInput_4.LostFocus, txtInput_5.LostFocus, txtInput_6.LostFocus, txtInput_7.LostFocus, txtInput_8.LostFocus, txtInput_9.LostFocus, txtInput_10.LostFocus
        Lost_focus_txt(sender)
    End Sub
    Private Sub txtInput_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtInput_2.KeyPress, txtInput_3.KeyPress, txtInput_4.KeyPress, txtInput_5.KeyPress, txtInput_6.KeyPress, txtInput_7.KeyPress, txtInput_8.KeyPress, txtInput_9.KeyPress, txtInput_10.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpen.Click
        With dlgOpen
            .Title = "Open existing data file"
            .Filter = "All files (*.*)|*.*"
            ' The open filter accepts any file, and whatever is chosen goes straight to
            ' RestoreData.
            If .ShowDialog() = DialogResult.OK Then RestoreData(.FileName)
        End With
    End Sub
    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSave.Click
        With dlgSave
            .Title = "Save code check data"
            If .ShowDialog() = DialogResult.OK Then
                SaveData(.FileName)
                ' A file enters the recent-files list only after a confirmed save.
                m_MruList.Add(.FileName)
            End If
        End With
    End Sub

    Private Sub cmdShape_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShape_I.Click, cmdShape_C.Click, cmdShape_RHS.Click, cmdShape_CHS.Click, cmdShape_All.Click
        ' Each shape button's Tag holds the shape code used to filter the sections list.
        Dim shape As String = CStr(sender.Tag)
        If LoadSectionsListBoxByShape(shape, lstSections, mReverseOrder) = 0 Then
            MsgBox("No " & sender.Text & " sections found.", MsgBoxStyle.Information, "Shape not found")
        Else
            ' The shape is remembered only when sections were found, so the reverse button reloads
            ' the last shape that produced a list.
            mSelectedShape = shape
        End If
    End Sub
    Private Sub cmdShape_reverse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdShape_reverse.Click
        ' The reverse button toggles the order and reloads the remembered shape.
        mReverseOrder = Not mReverseOrder
        LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)
    End Sub

    Private Sub cmdContinuousBeam_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdContinuousBeam.Click
        Dim frm As New frmSpanAnalysis
        frm.Show()
        ' The span form is shown first and then configured to work in this form's units, with its
        ' unit choice hidden and its buttons that send values back made visible.
        frm.CallingForm = Me
        frm.IsCalledFromExe = True
        frm.Units = mLoadUnits
        frm.fraUnits.Visible = False
        frm.cmdUseMomentValue.Visible = True
        frm.cmdUseShearValue.Visible = True
    End Sub
    ''' <summary>The span form's "use value" buttons call this after setting a moment or shear.</summary>
    Public Sub RunCodeCheck()
        PassInputData()
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp.Click
        ShowHelpFile(Me, mAppHelpFileName)
    End Sub
    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mHelpAboutMessage, mRegisteredUser)
    End Sub
End Class
