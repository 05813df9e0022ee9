' Manages the main form's persisted state and user input: it loads the partial factors from the
' registry, saves a design to a plain text file and restores it, reopens recent files, and reacts
' to list, option and menu events. Each path ends the same way. User edits, list picks and
' restored files first update the form's module fields (mS, mFy, the moment factors, lengths and
' loads), then call PassInputData so the results are recomputed from those fields. SaveData and
' RestoreData share one line-per-value file layout, so their field order must stay identical.
' Event handlers return early while IsInitialising is set, and InputData returns early while
' mLoadingForm is set, so controls being filled do not trigger partial recalculations.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Norsok004_2013.modProgramInfo
Imports Norsok004_2013.General1
Imports Norsok004_2013.modCodeCheck_AS4100
Imports Norsok004_2013.modDeclarations
Imports System.IO
Imports Norsok004_2013.cSteelYield
Imports Norsok004_2013.basUserAccess

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Private Subroutines"
	''' <summary>
	''' Reads seven design factors from the registry, under application "EC3_2005" and section
	''' "NAD", using the keys named below. Any stored value that Val reads as zero, including a key
	''' never written or text that is not a number, is replaced by the default, and that default is
	''' written back. For example, a stored "1.1" gives mGammaM0 = 1.1, while a stored "0" resets it
	''' to 1 and saves "1".
	''' </summary>
	Private Sub GetNADsettings_nu()
        ' EN1993-1-1 recommends a range of values for GammaM0
        ' So we provide general settings for users but store them in the registry
        ' so EXPERT users can customise them to their own application.
        ' we could have made this available to all users via the GUI but
        ' it is hard to control so might as well leave it hidden

        Dim Value As Double

        Value = Val(GetSetting("EC3_2005", "NAD", "GammaM0", ""))
        If Value = 0 Then 'set/reset it to default value or maybe the first time used
            mGammaM0 = 1
            SaveSetting("EC3_2005", "NAD", "GammaM0", CStr(mGammaM0))
        Else
            mGammaM0 = Value
        End If

        Value = Val(GetSetting("EC3_2005", "NAD", "GammaM1", ""))
        If Value = 0 Then 'set/reset it to default value
            mGammaM1 = 1
            SaveSetting("EC3_2005", "NAD", "GammaM1", CStr(mGammaM1))
        Else
            mGammaM1 = Value
        End If

        ' The registry key is GammaMj, but the value is held in mGammaM5.
        Value = Val(GetSetting("EC3_2005", "NAD", "GammaMj", ""))
        If Value = 0 Then 'set/reset it to default value
            mGammaM5 = 1
            SaveSetting("EC3_2005", "NAD", "GammaMj", CStr(mGammaM5))
        Else
            mGammaM5 = Value
        End If


        Value = Val(GetSetting("EC3_2005", "NAD", "Neta", ""))
        If Value = 0 Then 'set/reset it to default value
            mNeta = 1.2
            SaveSetting("EC3_2005", "NAD", "Neta", CStr(mNeta))
        Else
            mNeta = Value
        End If

        Value = Val(GetSetting("EC3_2005", "NAD", "aLT_a", ""))
        If Value = 0 Then 'set/reset it to default value
            mAlphaLT_a = 0.21
            SaveSetting("EC3_2005", "NAD", "aLT_a", CStr(mAlphaLT_a))
        Else
            mAlphaLT_a = Value
        End If
        Value = Val(GetSetting("EC3_2005", "NAD", "aLT_b", ""))
        If Value = 0 Then 'set/reset it to default value
            mAlphaLT_b = 0.34
            SaveSetting("EC3_2005", "NAD", "aLT_b", CStr(mAlphaLT_b))
        Else
            mAlphaLT_b = Value
        End If
        Value = Val(GetSetting("EC3_2005", "NAD", "aLT_c", ""))
        If Value = 0 Then 'set/reset it to default value
            mAlphaLT_c = 0.49
            SaveSetting("EC3_2005", "NAD", "aLT_c", CStr(mAlphaLT_c))
        Else
            mAlphaLT_c = Value
        End If
        Value = Val(GetSetting("EC3_2005", "NAD", "aLT_d", ""))
        If Value = 0 Then 'set/reset it to default value
            mAlphaLT_d = 0.76
            SaveSetting("EC3_2005", "NAD", "aLT_d", CStr(mAlphaLT_d))
        Else
            mAlphaLT_d = Value
        End If
    End Sub


    ''' <summary>
    ''' Writes the header "NorsokN004" and then one value per line: 21 section fields followed by 20
    ''' design values. RestoreData reads them back positionally, so any field added or moved here
    ''' must be changed there in the same place.
    ''' </summary>
    Private Sub SaveData(ByVal fname As String)
        ' FreeFile returns a file number that is not in use, for the legacy VB file functions
        ' below.
        Dim hFile As Short = FreeFile()
        FileOpen(hFile, fname, OpenMode.Output)
        PrintLine(hFile, "NorsokN004")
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
            PrintLine(hFile, .AISCtorsion_Eo)
            PrintLine(hFile, .Fabricated)
        End With
        PrintLine(hFile, mFy)
        PrintLine(hFile, mCmLT)
        PrintLine(hFile, mCmy)
        PrintLine(hFile, mCmz)
        PrintLine(hFile, mC1LTB)
        PrintLine(hFile, mC2LTB)
        PrintLine(hFile, mLb)
        PrintLine(hFile, mLcolMajor)
        PrintLine(hFile, mLcolMinor)
        PrintLine(hFile, mNsd)
        PrintLine(hFile, mMysd)
        PrintLine(hFile, mMzsd)
        PrintLine(hFile, mVsd)
        PrintLine(hFile, mLoadUnits)
        PrintLine(hFile, mSteelThicknesscode)
        PrintLine(hFile, mCmy_N)
        PrintLine(hFile, mCmz_N)
        PrintLine(hFile, mMtsd)
        PrintLine(hFile, mVyEd)
        PrintLine(hFile, mLcolTorFlex)

        ' The file is closed before the name goes into the recent-files list, so reopening it from
        ' that list finds it complete.
        FileClose(hFile)

        m_MruList.Add(fname)
        Me.Text = mTitle & "   File: " & Path.GetFileName(fname)

    End Sub

    ''' <summary>
    ''' Rebuilds a design from a file written by SaveData. Values are read into tmpSection and the
    ''' module fields, and mS is replaced only after every line has been read. Any read error closes
    ''' the file and is rethrown to the caller.
    ''' </summary>
    Private Sub RestoreData(ByVal fname As String)

        Dim hFile As Short
        Dim tmpSection As New cSectionProperties
        hFile = FreeFile()
        Dim Test As String

        FileOpen(hFile, fname, OpenMode.Input)
        Try

        'check if correct material file
        Test = LineInput(hFile)
        ' The header only needs to contain the marker text. If it does not, the file is closed and
        ' nothing on the form or in mS is changed.
        If InStr(Test, "NorsokN004") <= 0 Then
            Dim msg As String
            msg = "This file is not compatible with Norsok N004." & vbNewLine

            MsgBox(msg, vbCritical + vbOKOnly, "WRONG DATA")

            FileClose(hFile)
            Exit Sub
        End If

        ' Text lines are assigned directly to the properties, so the conversion to each property's
        ' type is left to Option Strict Off.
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
            'Calculate R1 value for flanges or indicate welded section
            'Since section is not filled in combo (it is user defined)
            'we must calculate the other section values that obtain using combo box
            tmpSection.SetDimensionsByShape(tmpSection.Shape, tmpSection.Depth, tmpSection.Bflange1, tmpSection.Tflange1, tmpSection.Bflange2, tmpSection.Tflange2, tmpSection.tweb)
            ' The stored Area and the inertia and modulus values are read after
            ' SetDimensionsByShape runs, so the file's values are the ones kept.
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
            .AISCtorsion_Eo = LineInput(hFile).Trim
            .Fabricated = LineInput(hFile).Trim
        End With

        ' These lines are read in exactly the order SaveData wrote them, from mFy through mCmz_N.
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
        ' Mt, Vy.Ed and Lcr.T come last; older files end before them.
        If Not EOF(hFile) Then
            mMtsd = LineInput(hFile).Trim
            mVyEd = LineInput(hFile).Trim
            mLcolTorFlex = LineInput(hFile).Trim
        End If
        Catch
            FileClose(hFile)
            Throw
        End Try
        ' The file is closed and the name recorded only on the success path; the early exit above
        ' and the Catch block close it themselves.
        FileClose(hFile)
        m_MruList.Add(fname)
        Me.Text = mTitle & "   File: " & Path.GetFileName(fname)

        'Other section properties are cross referenced with the given dimensions
        tmpSection.rxx = Math.Sqrt(tmpSection.Ixx / tmpSection.Area)
        ' Radii of gyration are recalculated as sqrt(I/A) instead of being read from the file. For
        ' example, Iyy = 400 and Area = 100 give ryy = 2.
        tmpSection.ryy = Math.Sqrt(tmpSection.Iyy / tmpSection.Area)

        ' Only the exact text "US" selects inches; any other load-unit code selects millimetres.
        If mLoadUnits = "US" Then
            tmpSection.Units = "inch"
        Else
            tmpSection.Units = "mm"
        End If
        ' mS receives a copy of the section, so tmpSection is not shared with the rest of the
        ' form.
        mS = tmpSection.CopySection()
        ' Marks the yield strength as user-supplied. Choosing a steel grade in lstSteelGrade
        ' clears this flag again.
        mIsUserFy = True

        ' If this changes the check state, the option's CheckedChanged handler runs; for
        ' optManufacture_0 that sets mRolled and recalculates, unless the form is initialising.
        If mS.Fabricated Then
            optManufacture_1.Checked = True
        Else
            optManufacture_0.Checked = True
        End If

        'Load the display with the passed values
        txtInput_0.Text = mCmLT
        ' Only the text boxes are refilled here. mFy, mLoadUnits and mSteelThicknesscode stay in
        ' their fields without being shown in these boxes.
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
        txtInput_6.Text = mMtsd
        txtShearVy.Text = mVyEd
        txtLcrT.Text = mLcolTorFlex

        ' Recalculates once, after every restored field is in place.
        Call PassInputData()


    End Sub

    ''' <summary>
    ''' Reopens a file picked from the recent-files list. RestoreData adds the name to the list
    ''' again when the load succeeds.
    ''' </summary>
    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile

        RestoreData(file_name)

    End Sub
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Replaces mS with the database section matching the trimmed list text. A blank selection is
    ''' ignored.
    ''' </summary>
    Private Sub lstSections_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSections.SelectedIndexChanged
        If IsInitialising Then
            Exit Sub
        End If

        If lstSections.SelectedItem = "" Then Exit Sub

        ' mS is reset before the lookup, so if SectionByID throws, mS stays as an empty section.
        ' The full exception text is then shown and PassInputData still runs.
        mS = New cSectionProperties

        Try    'To trap for any error occuring in reading databases

            mS = SectionByID(Trim(lstSections.SelectedItem.ToString))

        Catch myex As Exception

            MsgBox(myex.ToString, vbExclamation)

        End Try


        PassInputData()
    End Sub

    ''' <summary>
    ''' Maps the standard list index to a thickness code: 0 is "US", 1 is "EN", 2 is "BS", 3 is
    ''' "NK". It then reloads the grade list from the matching table. Any other index leaves both
    ''' the code and the grade list unchanged.
    ''' </summary>
    Private Sub lstSteel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSteel.SelectedIndexChanged

        If IsInitialising Then
            Exit Sub
        End If

        Dim tmpSteel As New cSteelYield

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

        ' Selecting the first grade normally raises lstSteelGrade_SelectedIndexChanged, which
        ' clears the user Fy and recalculates for that grade.
        lstSteelGrade.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Called when a grade is chosen. It drops any user-entered yield strength, including the one
    ''' flagged by RestoreData, records the grade text in mGrade and on lblGrade, and recalculates.
    ''' </summary>
    Private Sub lstSteelGrade_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSteelGrade.SelectedIndexChanged

        If IsInitialising Then
            Exit Sub
        End If

        txt_Fy.Text = ""
        mIsUserFy = False 'IMPORTANT!!!
        lbl_Fy_set.Enabled = False
        lblGeneral_0.Enabled = True


        '--Always lt Or equal to 16mm ie the lowest thickness
        'BE CAREFUL OF THE TORSION!!!
        mGrade = lstSteelGrade.Text
        lblGrade.Text = mGrade

        PassInputData()

    End Sub


    Public Sub mnu_calc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu_calc.Click
        Call GetCalculator()
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnufileExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Opens the transverse web check with the current section, the gamma factors, Neta and the
    ''' design loads. A circular hollow section (Shape "O") is rejected first because it has no web.
    ''' </summary>
    Public Sub mnuWebTransverse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWebTransverse.Click

        Dim msg As String
        If mS.Shape = "O" Then
            msg = "Current section is CHS." & vbNewLine
            msg = msg & "Web check is not applicable." & vbNewLine
            MsgBox(msg, vbCritical + vbOKOnly, "ERROR")
            Exit Sub
        End If
        With frmShear1993_1_5

            .Section = mS
            .GammaM0 = mGammaM0
            .GammaM1 = mGammaM1
            .Neta = mNeta
            .Fed = mVsd
            .Med = mMysd
            .Ned = mNsd
            ' The single yield value shown in lbl_Fy is used for both web and flange.
            .fyweb = Val(lbl_Fy.Text)
            .fyflange = Val(lbl_Fy.Text)
            .Show()

        End With

    End Sub

    ''' <summary>
    ''' Copies one text box into its module field, chosen by Index, then recalculates. Val keeps
    ''' only the leading number, so "250kN" stores 250 and non-numeric text stores 0. Index 7 with
    ''' "250" sets mNsd = 250. Indices 14 to 16, or any index not listed, change no field but still
    ''' trigger PassInputData.
    ''' </summary>
    Private Sub InputData(ByVal Index As Short)


        'If data is being loaded then exit sub
        If mLoadingForm Then Exit Sub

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
            ' mkcLTB is set here, but SaveData does not write it, so it is not kept in saved
            ' files.
            Case 13
                mkcLTB = Val(txtInput_13.Text)

            Case 17
                mVyEd = Val(txtShearVy.Text)

            Case 18
                mLcolTorFlex = Val(txtLcrT.Text)

        End Select

        PassInputData()

    End Sub

    ''' <summary>
    ''' Print and print preview make the same mCrun.PrintOutput call and differ only in the final
    ''' flag.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrint.Click
        mCrun.PrintOutput(PrintDialog1, PrintPreviewDialog1, False)

    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrintPreview.Click
        mCrun.PrintOutput(PrintDialog1, PrintPreviewDialog1, True)

    End Sub

    Private Sub mnuPrintWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrintMSWord.Click

        mCrun.PrintOutputWord()

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button being cleared and the button being set. Acting only
    ''' when Checked means one recalculation per change of choice.
    ''' </summary>
    Private Sub optHydro_0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optHydro_0.CheckedChanged
        If IsInitialising Then Exit Sub
        If optHydro_0.Checked Then
            mApplyHydro = True
            Call PassInputData()
        End If
    End Sub

    Private Sub optHydro_1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optHydro_1.CheckedChanged
        If IsInitialising Then Exit Sub
        If optHydro_1.Checked Then
            mApplyHydro = False
            Call PassInputData()
        End If
    End Sub

    ''' <summary>
    ''' Sets the rolled and welded flags as an exclusive pair, then recalculates.
    ''' </summary>
    Private Sub optManufacture_0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optManufacture_0.CheckedChanged
        If IsInitialising Then Exit Sub
        If optManufacture_0.Checked Then
            mRolled = True
            mWelded = False
            Call PassInputData()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sets fixed partial factors for a limit state: "ULS" gives 1.15 and "ALS" gives 1.0, with
    ''' Neta 1.2 in both. These values replace the ones GetNADsettings_nu loaded for the same
    ''' fields. Any other code shows a message and leaves every factor unchanged.
    ''' </summary>
    Private Sub SetGammaFactors(ByVal code As String)
        Select Case code
            Case "ULS"
                mGammaM0 = 1.15
                mGammaM1 = 1.15
                mNeta = 1.2
                mHaveALSLoad = False
            Case "ALS"
                mGammaM0 = 1
                mGammaM1 = 1
                mNeta = 1.2
                mHaveALSLoad = True
            Case Else
                MsgBox("Fall through in SetGammaFactor", vbCritical, "ERROR")
        End Select

    End Sub

End Class
