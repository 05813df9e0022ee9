' Checks the punch-joint inputs, computes the clause-by-clause factors, and handles the form's
' file and control events. CheckInputData and CheckDataValidity report problems on the shared
' lblerror label. The clause routines write results into form fields and append a running text log
' to mCalcDetails. c14_3_4_chord_Qf calls CalcChordRepresentativeStrength before forming its
' ratios, and c14_3_5_XY_cans scales mPuj_C and mPuj_T, which must already be set when it runs.
' SaveDataFile and OpenDataFile share one line-ordered text format, so their sequences must change
' together.
Imports System.Math

Partial Public Class frmJointPunch1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three flags are cleared on each call. Because the tests form one ElseIf chain, only the
    ''' first failure is flagged and shown. For example, beta = 0.15 sets mBetaInvalid, and gamma
    ''' and theta are then not checked at all.
    ''' </summary>
    Private Sub CheckDataValidity()
        mBetaInvalid = False
        mGammaInvalid = False
        mThetaInvalid = False

        If mBeta < 0.2 Or mBeta > 1.0 Then
            mBetaInvalid = True
            DisplayWarning("beta is outside validity range, see 14.3.1    Beta = " & Format(mBeta, "0.00"))
        ElseIf mGamma < 10.0 Or mGamma > 50.0 Then
            mGammaInvalid = True
            DisplayWarning("gamma is outside validity range, see 14.3.1    Gamma = " & Format(mGamma, "0.00"))
        ElseIf mTheta * 180.0 / mPi < 30.0 Or mTheta * 180.0 / mPi > 90.0 Then
            mThetaInvalid = True
            DisplayWarning("theta is outside validity range, see 14.3.1    Theta = " & Format(mTheta * 180.0 / mPi, "0.00"))
        ElseIf mBraceFy > 500 Then
            DisplayWarning("Brace Fy > 500")
        ElseIf mChordFy > 500 Then
            DisplayWarning("Chord Fy > 500")
        End If

    End Sub
    ''' <summary>
    ''' Each call adds one line ending in CRLF, so passing "" adds a blank line to the log.
    ''' </summary>
    Private Sub AddCalcDetails(ByRef t As String)
        mCalcDetails = mCalcDetails & t & vbCrLf
    End Sub
    ''' <summary>
    ''' The first block stops at the first missing dimension and leaves the Sub before any ratio is
    ''' formed. The later checks are separate Ifs, so they all run. Each DisplayError overwrites the
    ''' label, so only the last failing message stays visible, but HaveError stays True.
    ''' </summary>
    Private Sub CheckInputData(ByRef HaveError As Boolean)

        HaveError = False
        If mChordD = 0 Or mChordTnom = 0 Then
            DisplayError("Chord data incomplete") : HaveError = True
        ElseIf mHaveChordCan And mChordTcan = 0 Then
            DisplayError("Chord can data incomplete") : HaveError = True
        ElseIf mBraceD = 0 Or mBraceT = 0 Then
            DisplayError("Brace data incomplete") : HaveError = True
        End If
        If HaveError Then Exit Sub

        If mTheta = 0 Then DisplayError("Brace angle not entered") : HaveError = True
        If mJointType = "" Then DisplayError("Joint type not selected") : HaveError = True
        If mChordFy <= 0 Then DisplayError("Chord Fy  <= zero") : HaveError = True
        If mBraceFy <= 0 Then DisplayError("Brace Fy <= zero") : HaveError = True

        If mChordD < mBraceD Then DisplayError("Chord dia < Brace dia") : HaveError = True

        ' Because the test is >=, a ratio of exactly 120 is rejected, for example D = 1200 with T
        ' = 10.
        If mChordD / mChordT >= 120.0 Then
            DisplayError("Chord D/t >120, cannot calculate fm") : HaveError = True
        End If

    End Sub
    ''' <summary>
    ''' Errors show white on red, and warnings below show black on yellow. Both write to the same
    ''' label, so the latest call wins.
    ''' </summary>
    Private Sub DisplayError(ByRef t As String)
        lblerror.Visible = True
        lblerror.BackColor = Color.Red
        lblerror.ForeColor = Color.White
        lblerror.Text = t
    End Sub
    Private Sub DisplayWarning(ByRef t As String)
        lblerror.Visible = True
        lblerror.BackColor = Color.Yellow
        lblerror.ForeColor = Color.Black
        lblerror.Text = t
    End Sub
    Private Sub c14_3_4_chord_Qf()
        Dim t1, t2, t3, C2, C3, C5, C6 As Double
        AddCalcDetails("14.3.4 Chord Qf")

        CalcChordRepresentativeStrength()

        ' C2 and C5 weight the axial and moment terms by joint type. An unmatched type gives zero
        ' for both, so qA_ax becomes 0 and mQfax becomes 1.
        Select Case mJointType
            Case "T/Y"
                C2 = 25.0 : C5 = 11.0
            Case "X", "X with"
                C2 = 20.0 : C5 = 22.0
            Case "K"
                C2 = 14.0 : C5 = 43.0
            Case Else
                C2 = 0 : C5 = 0
        End Select

        ' The moment-based qA uses these fixed coefficients whatever the joint type.
        C3 = 25.0 : C6 = 43.0

        ' Worked example for T/Y with Pc/Py = 0.4 and no moments: t1 = 25 × 0.16 = 4, so qA_ax = 2
        ' × mGammaRq. With mGammaRq = 1, Qfa = 1 − 0.03 × 4 = 0.88.
        t1 = C2 * (mChordPc / mPy) ^ 2
        t2 = C5 * (mChordMcip / mMp_ipb) ^ 2
        t3 = C5 * (mChordMcop / mMp_opb) ^ 2

        mChord_qA_ax = Sqrt(t1 + t2 + t3) * mGammaRq

        t1 = C3 * (mChordPc / mPy) ^ 2
        t2 = C6 * (mChordMcip / mMp_ipb) ^ 2
        t3 = C6 * (mChordMcop / mMp_opb) ^ 2

        mChord_qA_m = Sqrt(t1 + t2 + t3) * mGammaRq
        AddCalcDetails("qA_ax = " & mChord_qA_ax.ToString("0.000"))
        AddCalcDetails("qA_mom = " & mChord_qA_m.ToString("0.000"))

        ' Nothing here bounds the results, so a large qA gives a Qf below zero.
        mQfax = 1 - 0.03 * mChord_qA_ax ^ 2
        mQfip = 1 - 0.045 * mChord_qA_m ^ 2
        mQfop = 1 - 0.021 * mChord_qA_m ^ 2
        If mHaveChordCan Then
            AddCalcDetails("Qf calculated using chord can properties" & vbCrLf)
        End If

        AddCalcDetails("Qfa  = " & Format(mQfax, "0.000"))
        AddCalcDetails("Qfip = " & Format(mQfip, "0.000"))
        AddCalcDetails("Qfop = " & Format(mQfop, "0.000") & vbCrLf)

    End Sub
    Private Sub c14_3_3_strength_Qu()
        Dim t1, t2, tmax, tmin As Double

        AddCalcDetails("14.3.3 Strength factor Qu")
        AddCalcDetails("Table 14.3-1")

        ' Example: beta = 0.8 gives 0.8 × (1 − 0.6664) = 0.2669, so Qbeta = 0.3 / 0.2669 ≈ 1.124.
        ' For beta ≤ 0.6, Qbeta stays at 1.
        If mBeta <= 0.6 Then mQbeta = 1.0 Else mQbeta = 0.3 / (mBeta * (1.0 - 0.833 * mBeta))

        AddCalcDetails("Qbeta = " & Format(mQbeta, "0.0000"))

        'g/T
        t1 = mGap / mChordT
        ' t2 is the brace-to-chord ratio of thickness times yield, logged below as phi.
        t2 = mBraceT * mBraceFy / (mChordT * mChordFy)

        ' Max(t1, 2) stops the square root from using a value below 2, and the outer Max keeps
        ' tmax at 1.0 or more. Example: gamma = 25 and g/T = 4 give 1.9 − 0.7 × 0.2 × 2 = 1.62.
        tmax = Max(1.9 - 0.7 * mGamma ^ -0.5 * Max(t1, 2.0) ^ 0.5, 1.0)
        tmin = 0.13 + 0.65 * t2 * mGamma ^ 0.5

        ' A negative gap gives g/T below zero. Between −2 and +2, Qg is interpolated in a straight
        ' line from tmin to tmax.
        If t1 >= 2.0 Then
            mQgap = tmax
        ElseIf t1 <= -2.0 Then
            mQgap = tmin
        Else 'can only be between -2 and 2
            mQgap = LinearInterp(-2.0, tmin, 2.0, tmax, t1)
        End If

        AddCalcDetails("Qg    gap = " & mGap)
        AddCalcDetails("g/T = " & Format(t1, "0.000") & "     Qg for g/T > 2 = " & Format(tmax, "0.000") & _
                        "     Qg for g/T < -2 = " & Format(tmin, "0.000"))
        AddCalcDetails("Qg  =  " & Format(mQgap, "0.000"))

        AddCalcDetails("phi  =  " & Format(t2, "0.000"))
        AddCalcDetails("")

        ' Only the K case applies Qg, and it uses the same expression for tension and compression.
        ' "X with" shares the X formulas.
        Select Case mJointType
            Case "K"
                mQuT = (1.9 + 19.0 * mBeta) * mQbeta ^ 0.5 * mQgap
                mQuC = (1.9 + 19.0 * mBeta) * mQbeta ^ 0.5 * mQgap
                mQuip = 4.5 * mBeta * mGamma ^ 0.5
            Case "T/Y"
                mQuT = 30.0 * mBeta
                mQuC = (1.9 + 19.0 * mBeta) * mQbeta ^ 0.5
                mQuip = 4.5 * mBeta * mGamma ^ 0.5
            Case "X", "X with"
                ' The two branches meet at beta = 0.9, where 23 × 0.9 = 20.7, so QuT has no jump
                ' there.
                If mBeta <= 0.9 Then
                    mQuT = 23.0 * mBeta
                Else
                    mQuT = 20.7 + (mBeta - 0.9) * (17.0 * mGamma - 220)
                End If
                mQuC = (2.8 + (12.0 + 0.1 * mGamma) * mBeta) * mQbeta
                mQuip = 4.5 * mBeta * mGamma ^ 0.5
            Case Else
                ' An unrecognised joint type shows a message and then terminates the whole
                ' application.
                MsgBox("Fall through in Qu, sub Calc_member_cap")
                End
        End Select
        ' The out-of-plane factor takes the same form for every recognised joint type.
        mQuop = 3.2 * mGamma ^ (0.5 * mBeta ^ 2)

        AddCalcDetails("Qu T  =  " & Format(mQuT, "0.000"))
        AddCalcDetails("Qu C  =  " & Format(mQuC, "0.000"))
        AddCalcDetails("Qu ip =  " & Format(mQuip, "0.000"))
        AddCalcDetails("Qu op =  " & Format(mQuop, "0.000") & vbCrLf)

    End Sub
    ''' <summary>
    ''' Only "T/Y" and "X" reach the can logic. Any other type, including "X with", gets a factor of
    ''' 1 and leaves mPuj and mPd untouched.
    ''' </summary>
    Private Sub c14_3_5_XY_cans()
        Dim t1 As Double
        If mJointType = "T/Y" Or mJointType = "X" Then
            AddCalcDetails("14.3.5 Design axial resistance for X & Y joints with cans")
            AddCalcDetails("Basic axial resistances (14.3.-1)")
            AddCalcDetails("Puj (C) = " & Format(mPuj_C, "0.000"))
            AddCalcDetails("Puj (T) = " & Format(mPuj_T, "0.000"))

            If mHaveChordCan Then
                'can represents extension through the two punch days,
                'so modify the factor "r" which allows for the length of the can compared
                'to the overall chord diameter (legs could still extend beyond the can and its
                'different properties).
                If mBeta <= 0.9 Then
                    'From issue 04.05
                    t1 = mChordCanL / (2.5 * mChordD)
                Else
                    ' Example: beta = 0.8, Lc = 2000 and D = 1000 take the other branch, giving r
                    ' = 2000 / 2500 = 0.8. With Tn/Tc = 0.5, the factor is 0.8 + 0.2 × 0.25 =
                    ' 0.85.
                    t1 = (4.0 * mBeta - 3.0) * mChordCanL / (1.5 * mChordD)
                End If
                ' Capping r at 1 makes the factor exactly 1 for a long enough can.
                If t1 > 1.0 Then AddCalcDetails(" r > 1. Let r = 1") : t1 = 1.0
                mCanFactor = t1 + (1.0 - t1) * (mChordTnom / mChordTcan) ^ 2

                AddCalcDetails("r = " & Format(t1, "0.000") & "  Tn/Tc = " & Format(mChordTnom / mChordT, "0.00"))
                AddCalcDetails("Chord length Lc = " & mChordCanL)
                AddCalcDetails("Can factor = " & Format(mCanFactor, "0.000") & vbCrLf)

                mPuj_T = mPuj_T * mCanFactor
                mPuj_C = mPuj_C * mCanFactor
                ' The design resistances are divided again by mGammaRj only on this branch, after
                ' the can factor has been applied.
                mPd_T = mPuj_T / mGammaRj
                mPd_C = mPuj_C / mGammaRj

                AddCalcDetails("(14.3-11) Can axial resistances (= representative strength * can factor)")
                AddCalcDetails("Puj (C) = " & Format(mPuj_C, "0.000"))
                AddCalcDetails("Puj (T) = " & Format(mPuj_T, "0.000") & vbCrLf)
            Else
                AddCalcDetails("No can specified")
                mCanFactor = 1.0
            End If
        Else
            mCanFactor = 1.0
        End If
    End Sub
    ''' <summary>
    ''' The output is line-ordered: the file name, a header, the joint type, then eighteen values
    ''' with theta written in degrees. OpenDataFile reads them back purely by position.
    ''' </summary>
    Private Sub SaveDataFile(ByRef fname As String)
        ' Save load data to specified file.
        Dim data_file As Short

        ' Open the data file.
        data_file = FreeFile()
        FileOpen(data_file, fname, OpenMode.Output)

        ' Save the results.
        PrintLine(data_file, fname)
        PrintLine(data_file, "BS EN ISO 19902 punch input")
        PrintLine(data_file, mJointType)
        PrintLine(data_file, mChordD)
        PrintLine(data_file, mChordTnom)
        PrintLine(data_file, mChordFy)
        PrintLine(data_file, mChordPc)
        PrintLine(data_file, mChordMcip)
        PrintLine(data_file, mChordMcop)
        PrintLine(data_file, mBraceD)
        PrintLine(data_file, mBraceT)
        PrintLine(data_file, mBraceFy)
        PrintLine(data_file, mBracePb)
        PrintLine(data_file, mBraceMbipb)
        PrintLine(data_file, mBraceMbopb)
        PrintLine(data_file, Format(mTheta * 180 / mPi, "0.0"))
        PrintLine(data_file, mGap)
        PrintLine(data_file, mChordCanL)
        PrintLine(data_file, mUbrace)
        ' The last two values use WriteLine, not PrintLine, so their formatting differs from the
        ' lines above.
        WriteLine(data_file, mGammaZj) 'Added v1.5.0.0
        WriteLine(data_file, mChordTcan)
        FileClose(data_file)

        ' Add to MRU list.
        m_MruList.Add(fname)
    End Sub
    ''' <summary>
    ''' Selecting a recent-file entry reloads it through the same path as File Open.
    ''' </summary>
    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        OpenDataFile(file_name)
    End Sub
    ''' <summary>
    ''' The first two lines, the file name and the header, are read and discarded. Each remaining
    ''' line goes into a text box, which raises its TextChanged event, so the form's inputs update
    ''' as the file is read.
    ''' </summary>
    Private Sub OpenDataFile(ByRef fname As String)
        ' Read data file
        Dim data_file As Short
        Dim temp As String

        data_file = FreeFile()
        FileOpen(data_file, fname, OpenMode.Input)

        Try
        temp = LineInput(data_file)
        temp = LineInput(data_file)

        temp = LineInput(data_file)
        mJointType = temp
        ' An unknown joint type leaves the option buttons unchanged, although mJointType already
        ' holds the text read.
        Select Case mJointType
            Case "K"
                optJoint_0.Checked = True
            Case "T/Y"
                optJoint_1.Checked = True
            Case "X"
                optJoint_2.Checked = True
            Case "X with"
                optJoint_3.Checked = True
            Case Else
                ' No selection.
        End Select

        temp = LineInput(data_file)
        txtInput_0.Text = temp
        temp = LineInput(data_file)
        txtInput_1.Text = temp
        temp = LineInput(data_file)
        txtInput_2.Text = temp

        temp = LineInput(data_file)
        txtInput_4.Text = temp
        temp = LineInput(data_file)
        txtInput_5.Text = temp
        temp = LineInput(data_file)
        txtInput_6.Text = temp
        temp = LineInput(data_file)
        txtInput_7.Text = temp
        temp = LineInput(data_file)
        txtInput_8.Text = temp
        temp = LineInput(data_file)
        txtInput_9.Text = temp
        temp = LineInput(data_file)
        txtInput_10.Text = temp
        temp = LineInput(data_file)
        txtInput_11.Text = temp
        temp = LineInput(data_file)
        txtInput_12.Text = temp
        temp = LineInput(data_file)
        txtInput_13.Text = temp
        temp = LineInput(data_file)
        txtInput_14.Text = temp
        temp = LineInput(data_file)
        txtInput_15.Text = temp
        temp = LineInput(data_file)
        txtInput_16.Text = temp
        temp = LineInput(data_file)
        txtInput_17.Text = temp
        temp = LineInput(data_file)
        ' The eighteenth value, the chord can thickness, is read last into txtInput_3.
        txtInput_3.Text = temp

        ' Add to MRU list.
        m_MruList.Add(fname)
        Catch ex As Exception
            ' If reading fails partway through, the boxes already filled keep their new text.
            ' Finally closes the file in every case.
            DisplayError("Data file could not be read")
        Finally
            FileClose(data_file)
        End Try
    End Sub
    Private Sub DisplayPassFail(ByRef lbl As System.Windows.Forms.Label, ByRef IR_actual As Double, ByRef IR_limit As Double)
        ' −99 acts as a marker that hides the label. A ratio equal to the limit counts as a pass.
        If IR_actual = -99.0 Then
            lbl.Visible = False
        Else
            lbl.Visible = True
            If IR_actual <= IR_limit Then
                lbl.BackColor = Color.Lime
                lbl.Text = ""
            Else
                lbl.BackColor = Color.Red
                lbl.Text = "X"
            End If
        End If

    End Sub
    Private Sub PrintGammaWord(ByRef s As String)

        ' The letter g is typed in the Symbol font so it appears as gamma, two points larger. The
        ' font and size are then restored before the following text.
        With mobjWord.Selection
            .font.Name = "symbol"
            .font.SIZE = .font.SIZE + 2
            .typetext("g")
            .font.Name = "arial"
            .font.SIZE = .font.SIZE - 2
            .typetext(s)
        End With

    End Sub
    Private Sub mnuFileOpen_Click() Handles mnuFileOpen.Click
        With dlgOpen
            .Title = "Open existing load data file"
            .Filter = "All files (*.*)|*.*"
            ' The file is read only when the dialog returns OK. Cancelling leaves all inputs as
            ' they are.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then OpenDataFile(.FileName)
        End With
    End Sub
    Private Sub mnuFileSave_Click() Handles mnuFileSave.Click
        With dlgSave
            .Title = "Save load data"

            ' As with Open, the file is written only after OK.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then SaveDataFile(.FileName)

        End With
    End Sub
    Private Sub optJoint_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optJoint_0.CheckedChanged
        ' CheckedChanged also fires when a button is cleared, so the joint type is set and
        ' everything recalculated only for the button that became checked.
        If optJoint_0.Checked Then mJointType = "K" : Recalculate_All()
    End Sub
    Private Sub optJoint_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optJoint_1.CheckedChanged
        If optJoint_1.Checked Then mJointType = "T/Y" : Recalculate_All()
    End Sub
    Private Sub optJoint_2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optJoint_2.CheckedChanged
        If optJoint_2.Checked Then mJointType = "X" : Recalculate_All()
    End Sub
    Private Sub optJoint_3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optJoint_3.CheckedChanged
    End Sub
    ''' <summary>
    ''' Each text box follows the same pattern: shared helpers handle Tab, focus and loss of focus,
    ''' and TextChanged passes the box's index to InputData.
    ''' </summary>
    Private Sub txtInput_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_0_GotFocus() Handles txtInput_0.GotFocus
        Got_focus_txt(txtInput_0)
    End Sub
    Private Sub txtInput_0_LostFocus() Handles txtInput_0.LostFocus
        Lost_focus_txt(txtInput_0)
    End Sub
    Private Sub txtInput_0_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_0.TextChanged
        InputData(0)
    End Sub
    Private Sub txtInput_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_1.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_1_GotFocus() Handles txtInput_1.GotFocus
        Got_focus_txt(txtInput_1)
    End Sub
    Private Sub txtInput_1_LostFocus() Handles txtInput_1.LostFocus
        Lost_focus_txt(txtInput_1)
    End Sub
    Private Sub txtInput_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_1.TextChanged
        InputData(1)
    End Sub
    Private Sub txtInput_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_2.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_2_GotFocus() Handles txtInput_2.GotFocus
        Got_focus_txt(txtInput_2)
    End Sub
    Private Sub txtInput_2_LostFocus() Handles txtInput_2.LostFocus
        Lost_focus_txt(txtInput_2)
    End Sub
    Private Sub txtInput_2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput_2.TextChanged
        InputData(2)
    End Sub
    Private Sub txtInput_3_TextChanged() Handles txtInput_3.TextChanged
        InputData(3)
    End Sub
    Private Sub txtInput_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_3.KeyPress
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
    Private Sub txtInput_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_4.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtInput_4_GotFocus() Handles txtInput_4.GotFocus
        Got_focus_txt(txtInput_4)
    End Sub
    Private Sub txtInput_4_LostFocus() Handles txtInput_4.LostFocus
        Lost_focus_txt(txtInput_4)
    End Sub
End Class
