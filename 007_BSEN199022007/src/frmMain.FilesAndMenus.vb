' Reads design factors from the registry (writing defaults back when needed), turns list and text
' box edits into form fields, clears the result display, saves and reloads a one-value-per-line
' data file, and handles menu commands. Input handlers update fields such as mS, mLb or mNsd and
' then call PassInputData, so each edit passes through that one routine. SaveData and RestoreData
' share one fixed line order, and RestoreData fills a local section before handing it to mS and
' refilling the text boxes. Menu handlers open other forms, passing the current section and
' factors to the web check, and MRU picks go to RestoreData.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each factor is read from the "EC3_2005"/"NAD" registry section and parsed with Val. A
    ''' missing key gives "" and Val gives 0, so the default is used and saved. For example, no
    ''' GammaM0 stored gives mGammaM0 = 1, and 1 is written back. A stored 0 or non-numeric text
    ''' also parses to 0, so it is replaced by the default the same way.
    ''' </summary>
    Private Sub GetNADsettings()
        Dim istore As Double

        istore = VB.Val(GetSetting("EC3_2005", "NAD", "GammaM0", ""))
        If istore = 0 Then
            mGammaM0 = 1
            SaveSetting("EC3_2005", "NAD", "GammaM0", mGammaM0)
        Else
            mGammaM0 = istore
        End If

        istore = VB.Val(GetSetting("EC3_2005", "NAD", "GammaM1", ""))
        If istore = 0 Then
            mGammaM1 = 1
            SaveSetting("EC3_2005", "NAD", "GammaM1", mGammaM1)
        Else
            mGammaM1 = istore
        End If

        ' The registry key is "GammaMj" but the value goes into mGammaM5. Both the read and the
        ' save-back use that same key.
        istore = VB.Val(GetSetting("EC3_2005", "NAD", "GammaMj", ""))
        If istore = 0 Then
            mGammaM5 = 1
            SaveSetting("EC3_2005", "NAD", "GammaMj", mGammaM5)
        Else
            mGammaM5 = istore
        End If

        istore = VB.Val(GetSetting("EC3_2005", "NAD", "Neta", ""))
        If istore = 0 Then
            mNeta = 1.2
            SaveSetting("EC3_2005", "NAD", "Neta", mNeta)
        Else
            mNeta = istore
        End If

        ' The four lateral-torsional alpha values follow the same rule. Their defaults are 0.21,
        ' 0.34, 0.49 and 0.76 for keys aLT_a to aLT_d.
        istore = VB.Val(GetSetting("EC3_2005", "NAD", "aLT_a", ""))
        If istore = 0 Then
            mAlphaLT_a = 0.21
            SaveSetting("EC3_2005", "NAD", "aLT_a", mAlphaLT_a)
        Else
            mAlphaLT_a = istore
        End If

        istore = VB.Val(GetSetting("EC3_2005", "NAD", "aLT_b", ""))
        If istore = 0 Then
            mAlphaLT_b = 0.34
            SaveSetting("EC3_2005", "NAD", "aLT_b", mAlphaLT_b)
        Else
            mAlphaLT_b = istore
        End If

        istore = VB.Val(GetSetting("EC3_2005", "NAD", "aLT_c", ""))
        If istore = 0 Then
            mAlphaLT_c = 0.49
            SaveSetting("EC3_2005", "NAD", "aLT_c", mAlphaLT_c)
        Else
            mAlphaLT_c = istore
        End If

        istore = VB.Val(GetSetting("EC3_2005", "NAD", "aLT_d", ""))
        If istore = 0 Then
            mAlphaLT_d = 0.76
            SaveSetting("EC3_2005", "NAD", "aLT_d", mAlphaLT_d)
        Else
            mAlphaLT_d = istore
        End If

    End Sub

    Private Sub lstSections_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSections.SelectedIndexChanged
        ' The IsInitialising guard keeps this handler from acting while the form is still being
        ' set up.
        If IsInitialising Then Exit Sub

        ' An item with empty text leaves before any lookup, so mS keeps its current section.
        If lstSections.SelectedItem = "" Then Exit Sub

        ' mS gets a blank section first. If SectionByID throws, the message is shown and
        ' PassInputData then works on that blank section, not on the one selected before.
        mS = New cSectionProperties

        Try
            mS = SectionByID(Trim(lstSections.SelectedItem.ToString))
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation)
        End Try

        PassInputData()

    End Sub

    Private Sub lstSteelGrade_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSteelGrade.SelectedIndexChanged
        ' A grade change drops any user-entered Fy. The box is blanked and mIsUserFy is cleared
        ' before the new grade is stored and passed on.
        If IsInitialising Then Exit Sub

        txt_Fy.Text = ""                        'Blank any input Fy value
        mIsUserFy = False
        lbl_Fy_set.Enabled = False              'Blank asterisk on input Fy
        lblGeneral_0.Enabled = True             'Brown out Fy text
        mGrade = lstSteelGrade.Text
        lblGrade.Text = mGrade

        PassInputData()

    End Sub
    ''' <summary>
    ''' Index picks which text box feeds which field. 0 to 13 match txtInput_0 to txtInput_13, 20
    ''' reads txtLcrT and 21 reads txtVyEd. Any other index changes no field but still reaches
    ''' PassInputData. Val takes the leading number only, so "12.5m" gives 12.5 and "" gives 0.
    ''' </summary>
    Private Sub InputData(ByVal Index As Short)
        If IsInitialising Then Exit Sub
        Select Case Index
            Case 0
                'Cm LTB
                mCmLT = VB.Val(txtInput_0.Text)
            Case 1
                'Cm Axial y-y
                mCmy = VB.Val(txtInput_1.Text)
            Case 2
                'Cm Axial z-z
                mCmz = VB.Val(txtInput_2.Text)
            Case 3
                'Lb
                mLb = VB.Val(txtInput_3.Text)
            Case 4
                'Lcr(Major)
                mLcolMajor = VB.Val(txtInput_4.Text)
            Case 5
                'Lcr(Minor)
                mLcolMinor = VB.Val(txtInput_5.Text)
            Case 6
                'Mvtsd
                mMvtsd = VB.Val(txtInput_6.Text)
            Case 7
                'Nsd
                mNsd = VB.Val(txtInput_7.Text)
            Case 8
                'Mysd
                mMysd = VB.Val(txtInput_8.Text)
            Case 9
                'Mzsd
                mMzsd = VB.Val(txtInput_9.Text)
            Case 10
                'Vsd
                mVsd = VB.Val(txtInput_10.Text)
            Case 11
                'C1LTB
                mC1LTB = VB.Val(txtInput_11.Text)
            Case 12
                'C2LTB
                mC2LTB = VB.Val(txtInput_12.Text)
            Case 13
                'kcLTB
                mkcLTB = VB.Val(txtInput_13.Text)

            Case 20
                'Lcr(tension flange)
                mLcolTorFlex = VB.Val(txtLcrT.Text)
            Case 21
                'Vyed
                mVyEd = VB.Val(txtVyEd.Text)
        End Select

        PassInputData()
    End Sub

    ''' <summary>
    ''' Hides every pass/fail label and both message lists, and blanks the result, section-data,
    ''' additional-data and section-resistance labels.
    ''' </summary>
    Private Sub DisplayClear()

        lblPass_Fail_0.Visible = False
        lblPass_Fail_1.Visible = False
        lblPass_Fail_2.Visible = False
        lblPass_Fail_3.Visible = False
        lblPass_Fail_4.Visible = False
        lblPass_Fail_5.Visible = False
        lblPass_Fail_6.Visible = False
        lblPass_Fail_Vy.Visible = False
        lbl_lstErrors.Visible = False

        With lstErrors
            ' The list background is set back to the system control colour and its items are
            ' removed, so nothing from an earlier run carries over.
            .BackColor = SystemColors.Control
            .Visible = False
            .Items.Clear()
        End With

        Lbl_LstWarnings.Visible = False
        With lstWarnings
            .BackColor = SystemColors.Control
            .Visible = False
            .Items.Clear()
        End With

        lbl_res_0.Text = ""
        lbl_res_1.Text = ""
        lbl_res_2.Text = ""
        lbl_res_3.Text = ""
        lbl_res_4.Text = ""
        lbl_res_5.Text = ""
        lbl_res_6.Text = ""
        lbl_res_7.Text = ""
        lbl_res_8.Text = ""
        lbl_res_9.Text = ""
        lbl_res_10.Text = ""
        lbl_res_11.Text = ""
        lbl_res_12.Text = ""
        lbl_res_13.Text = ""
        lbl_res_14.Text = ""
        lbl_res_15.Text = ""
        lbl_res_16.Text = ""
        lbl_res_17.Text = ""
        lbl_res_18.Text = ""
        lbl_res_19.Text = ""
        lbl_res_20.Text = ""
        lbl_res_21.Text = ""
        lbl_res_22.Text = ""
        lbl_res_23.Text = ""
        lbl_res_24.Text = ""
        lbl_res_25.Text = ""

        lblVy_IR.Text = ""

        lbl_res_27.Text = ""

        lbl_res_28.Text = ""
        lbl_res_29.Text = ""
        lbl_res_30.Text = ""
        lbl_res_31.Text = ""

        lbl_res_32.Text = ""
        lbl_res_33.Text = ""
        lbl_res_34.Text = ""
        lbl_res_35.Text = ""
        lbl_res_36.Text = ""

        lbl_sec_data_0.Text = ""
        lbl_sec_data_1.Text = ""
        lbl_sec_data_2.Text = ""
        lbl_sec_data_3.Text = ""
        lbl_sec_data_4.Text = ""
        lbl_sec_data_5.Text = ""
        lbl_sec_data_6.Text = ""
        lbl_sec_data_7.Text = ""
        lbl_sec_data_8.Text = ""
        lbl_sec_data_9.Text = ""
        lbl_sec_data_10.Text = ""
        lbl_sec_data_11.Text = ""
        lbl_sec_data_12.Text = ""
        lbl_sec_data_13.Text = ""
        lbl_sec_data_14.Text = ""
        lbl_sec_data_15.Text = ""
        lbl_sec_data_16.Text = ""
        lbl_sec_data_17.Text = ""

        lblCapacities.Visible = False
        lblCapacities_1.Visible = False

        lbl_add_data_0.Text = ""
        lbl_add_data_1.Text = ""
        lbl_add_data_2.Text = ""
        lbl_add_data_3.Text = ""
        lbl_add_data_4.Text = ""
        lbl_add_data_5.Text = ""
        lbl_add_data_6.Text = ""
        lbl_add_data_7.Text = ""
        lbl_add_data_8.Text = ""
        lbl_add_data_9.Text = ""
        lbl_add_data_10.Text = ""

        lblSecRd_0.Text = ""
        lblSecRd_1.Text = ""
        lblSecRd_2.Text = ""
        lblSecRd_3.Text = ""
        lblSecRd_4.Text = ""
        lblSecRd_5.Text = ""
        lblSecRd_6.Text = ""
        lblSecRd_7.Text = ""
        lblSecRd_8.Text = ""
        lblSecRd_9.Text = ""

    End Sub
    ''' <summary>
    ''' Writes one value per line under a "BSEN_19902" marker line, in the order RestoreData
    ''' expects. Only the values listed here are kept; mkcLTB and mVyEd are not written.
    ''' </summary>
    Private Sub SaveData(ByVal fname As String)
        Dim iFile As Short
        Dim s As cSectionProperties

        ' FreeFile supplies a file number not in use. Output mode creates the file or truncates an
        ' existing one.
        iFile = FreeFile()
        FileOpen(iFile, fname, OpenMode.Output)
        PrintLine(iFile, "BSEN_19902")
        ' The section lines must stay in exactly this order, because RestoreData reads them back
        ' by position with no labels.
        s = mS
        PrintLine(iFile, s.UserDescription)
        PrintLine(iFile, s.ID)
        PrintLine(iFile, s.Shape)
        PrintLine(iFile, s.Depth)
        PrintLine(iFile, s.Bflange1)
        PrintLine(iFile, s.Bflange2)
        PrintLine(iFile, s.Tflange1)
        PrintLine(iFile, s.Tflange2)
        PrintLine(iFile, s.tweb)
        PrintLine(iFile, s.Area)
        PrintLine(iFile, s.Ixx)
        PrintLine(iFile, s.Iyy)
        PrintLine(iFile, s.Zmajor)
        PrintLine(iFile, s.Zminor)
        PrintLine(iFile, s.Smajor)
        PrintLine(iFile, s.Sminor)
        PrintLine(iFile, s.Jtorsion)
        PrintLine(iFile, s.Iwarping)
        PrintLine(iFile, s.WebStiffenerCentres)
        PrintLine(iFile, s.AISCtorsion_Eo)
        PrintLine(iFile, s.Fabricated)

        ' Only the local reference is dropped here. mS still holds the section.
        s = Nothing

        PrintLine(iFile, mFy)                       'Fy
        PrintLine(iFile, mCmLT)                     'Cm LTB
        PrintLine(iFile, mCmy)                      'Cm Axial y-y
        PrintLine(iFile, mCmz)                      'Cm axial z-z
        PrintLine(iFile, mC1LTB)                    'C1 LTB
        PrintLine(iFile, mC2LTB)                    'C2 LTB
        PrintLine(iFile, mLb)                       'Lb
        PrintLine(iFile, mLcolMajor)                'Lcr,major
        PrintLine(iFile, mLcolMinor)                'Lcr,minor
        PrintLine(iFile, mNsd)                      'Nsd
        PrintLine(iFile, mMysd)                     'Mysd
        PrintLine(iFile, mMzsd)                     'Mzsd
        PrintLine(iFile, mVsd)                      'Vsd
        ' The load units written here decide the section's Units on reload ("US" means inch). The
        ' thickness code is restored alongside it.
        PrintLine(iFile, mLoadUnits)
        PrintLine(iFile, mSteelThicknessCode)
        PrintLine(iFile, mCmyBSEN19902)             'Cmy
        PrintLine(iFile, mCmzBSEN19902)             'Cmz
        PrintLine(iFile, mMvtsd)                    'Mt

        FileClose(iFile)

        ' The MRU entry and window title are updated only after the file has been written and
        ' closed.
        m_MruList.Add(fname)

        Me.Text = mTitle & "   File: " & System.IO.Path.GetFileName(fname)
    End Sub
    ''' <summary>
    ''' Reads the file in the same order SaveData writes it. With Option Strict Off, each trimmed
    ''' line is converted implicitly to the type of its target. The section is built in the local s
    ''' and reaches mS only at the end, so a read that fails leaves mS as it was.
    ''' </summary>
    Private Sub RestoreData(ByVal fname As String)
        Dim sFile As Short
        Dim s As cSectionProperties

        Dim sLine As String

        Dim sMessage As String

        s = New cSectionProperties

        sFile = FreeFile()
        FileOpen(sFile, fname, OpenMode.Input)
        Try

        sLine = LineInput(sFile)

        ' The first line must contain the marker. If it does not, the file is closed and nothing
        ' is loaded.
        If InStr(sLine, "BSEN_19902") <= 0 Then
            sMessage = "This file is not compatible with BS EN 19902." & vbCrLf
            MsgBox(sMessage, MsgBoxStyle.Critical, "WRONG DATA")
            FileClose(sFile)
            Exit Sub
        End If

        With s
            .UserDescription = LineInput(sFile).Trim
            .ID = LineInput(sFile).Trim
            .Shape = LineInput(sFile).Trim
            .Depth = LineInput(sFile).Trim
            .Bflange1 = LineInput(sFile).Trim
            .Bflange2 = LineInput(sFile).Trim
            .Tflange1 = LineInput(sFile).Trim
            .Tflange2 = LineInput(sFile).Trim
            .tweb = LineInput(sFile).Trim
            ' SetDimensionsByShape runs once the shape and plate sizes are read. The stored Area,
            ' inertias and moduli are read after it, so the saved values replace anything it sets
            ' for them.
            s.SetDimensionsByShape(s.Shape, s.Depth, s.Bflange1, s.Tflange1, s.Bflange2, s.Tflange2, s.tweb)
            .Area = LineInput(sFile).Trim
            .Ixx = LineInput(sFile).Trim
            .Iyy = LineInput(sFile).Trim
            .Zmajor = LineInput(sFile).Trim
            .Zminor = LineInput(sFile).Trim
            .Smajor = LineInput(sFile).Trim
            .Sminor = LineInput(sFile).Trim
            .Jtorsion = LineInput(sFile).Trim
            .Iwarping = LineInput(sFile).Trim
            .WebStiffenerCentres = LineInput(sFile).Trim
            .AISCtorsion_Eo = LineInput(sFile).Trim
            .Fabricated = LineInput(sFile).Trim
        End With


        ' A line that cannot convert to its field's type, such as a blank line read into a numeric
        ' field, throws. The throw lands in the Catch below.
        mFy = LineInput(sFile).Trim
        mCmLT = LineInput(sFile).Trim
        mCmy = LineInput(sFile).Trim
        mCmz = LineInput(sFile).Trim
        mC1LTB = LineInput(sFile).Trim
        mC2LTB = LineInput(sFile).Trim
        mLb = LineInput(sFile).Trim
        mLcolMajor = LineInput(sFile).Trim
        mLcolMinor = LineInput(sFile).Trim
        mNsd = LineInput(sFile).Trim
        mMysd = LineInput(sFile).Trim
        mMzsd = LineInput(sFile).Trim
        mVsd = LineInput(sFile).Trim

        mLoadUnits = LineInput(sFile).Trim
        mSteelThicknessCode = LineInput(sFile).Trim
        mCmyBSEN19902 = LineInput(sFile).Trim
        mCmzBSEN19902 = LineInput(sFile).Trim
        ' Mt comes last; older files end before it.
        If Not EOF(sFile) Then mMvtsd = LineInput(sFile).Trim

        Catch
            ' The file is closed before the exception is rethrown to the caller. The MRU list,
            ' title, mS and text boxes are then left untouched.
            FileClose(sFile)
            Throw
        End Try
        FileClose(sFile)

        m_MruList.Add(fname)

        Me.Text = mTitle & "   File: " & System.IO.Path.GetFileName(fname)

        s.rxx = Math.Sqrt(s.Ixx / s.Area)
        s.ryy = Math.Sqrt(s.Iyy / s.Area)

        ' Only the exact text "US" selects inch. Any other stored unit text gives mm.
        If mLoadUnits = "US" Then
            s.Units = "inch"
        Else
            s.Units = "mm"
        End If

        ' mS receives the result of CopySection, not the local s itself.
        mS = s.CopySection

        ' The loaded Fy counts as user-set. This is the opposite of the grade handler, which
        ' clears the flag.
        mIsUserFy = True

        ' The manufacture radio buttons are set from the loaded Fabricated value.
        If mS.Fabricated Then
            optManufacture_1.Checked = True
        Else
            optManufacture_0.Checked = True
        End If

        ' txtInput_13 is not refilled and keeps whatever it showed before the load.
        txtInput_0.Text = CStr(mCmLT)
        txtInput_1.Text = CStr(mCmy)
        txtInput_2.Text = CStr(mCmz)

        txtInput_11.Text = CStr(mC1LTB)
        txtInput_12.Text = CStr(mC2LTB)
        txtInput_3.Text = CStr(mLb)
        txtInput_4.Text = CStr(mLcolMajor)
        txtInput_5.Text = CStr(mLcolMinor)
        txtInput_7.Text = CStr(mNsd)
        txtInput_8.Text = CStr(mMysd)
        txtInput_9.Text = CStr(mMzsd)
        txtInput_10.Text = CStr(mVsd)
        txtInput_6.Text = CStr(mMvtsd)

        txtCHSinput_0.Text = CStr(mCmyBSEN19902)
        txtCHSinput_1.Text = CStr(mCmzBSEN19902)

        ' One PassInputData call runs after every field and text box holds the loaded values.
        PassInputData()

    End Sub
    ''' <summary>
    ''' An MRU pick reloads that path through RestoreData, so a read failure rethrown there surfaces
    ''' in this handler.
    ''' </summary>
    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        RestoreData(file_name)
    End Sub

    Private Sub mnu_calc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_calc.Click
        GetCalculator()
    End Sub
    Private Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnufileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSettings.Click
        ' The settings form opens modally, so this handler waits until it closes.
        frmNADSettings.ShowDialog()
    End Sub


    Public Sub mnuTubularJoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTubularJoints.Click

        ' The joint form opens modelessly, and the main form stays usable.
        frmJointPunch1.Show()

    End Sub
    Private Sub mnuWebTransverse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWebTransverse.Click
        Dim sMessage As String

        ' Shape "O" marks a CHS section. The web check is refused for it and the shear form is not
        ' opened.
        If mS.Shape = "O" Then
            sMessage = "Current section is CHS." & vbCrLf
            sMessage = sMessage & "Web check is not applicable." & vbCrLf
            MsgBox(sMessage, MsgBoxStyle.Critical, "ERROR")
            Exit Sub
        End If

        ' The shear form receives the current section, the partial factors, Neta and the shear,
        ' major-axis moment and axial force.
        With frmShear1993_1_5
            .Section = mS
            .GammaM0 = mGammaM0
            .GammaM1 = mGammaM1
            .Neta = mNeta
            .Fed = mVsd
            .Med = mMysd
            .Ned = mNsd
            ' Web and flange yield strengths both come from the displayed Fy label. Val turns
            ' non-numeric label text into 0.
            .fyweb = VB.Val(lbl_Fy.Text)
            .fyflange = VB.Val(lbl_Fy.Text)
            .Show()
        End With

    End Sub
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        ' Printing is handed to mCrun with the form's print and preview dialogs.
        mCrun.PrintOutput(PrintDialog1, PrintPreviewDialog1, False)

    End Sub

End Class
