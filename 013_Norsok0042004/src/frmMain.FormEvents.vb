' Handles the main form's events for a steel member check to NORSOK N-004 and EN 1993-1-1. On load
' it reads partial and imperfection factors from saved settings, sets the design defaults, fills
' the steel and section-file lists and restores the last choices; the close event saves those
' choices. Other handlers clear the output fields, open helper forms and reload the sections list
' when the section file changes. SaveData writes the current section and design values to a text
' file in a fixed line order, then adds the file to the recent-files list.
Option Explicit On
Imports System.IO

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the output area to a blank state: the pass/fail marks and the error and warning
    ''' lists are hidden, the lists are emptied, and the result, section, additional-data and
    ''' resistance labels get empty text.
    ''' </summary>
    Private Sub DisplayClear()
        'clear down all output text fields
        Me.lblPass_Fail_0.Visible = False
        Me.lblPass_Fail_1.Visible = False
        Me.lblPass_Fail_2.Visible = False
        Me.lblPass_Fail_3.Visible = False
        Me.lblPass_Fail_4.Visible = False
        Me.lblPass_Fail_5.Visible = False
        Me.lblPass_Fail_6.Visible = False
        Me.lbl_lstErrors.Visible = False
        ' The list colour goes back to the system control colour, so a colour set for an earlier
        ' result does not carry over.
        With Me.lstErrors
            .BackColor = System.Drawing.SystemColors.Control
            .Visible = False
            .Items.Clear()
        End With
        Me.Lbl_LstWarnings.Visible = False
        With Me.lstWarnings
            .BackColor = System.Drawing.SystemColors.Control
            .Visible = False
            .Items.Clear()
        End With
        Me.lbl_res_0.Text = "" 'Nsd
        Me.lbl_res_1.Text = "" 'Nc.Rd
        Me.lbl_res_2.Text = ""
        Me.lbl_res_3.Text = ""
        Me.lbl_res_4.Text = "" 'Msdy
        Me.lbl_res_5.Text = "" 'NeyRd
        Me.lbl_res_6.Text = "" 'Mny.Rd
        Me.lbl_res_7.Text = ""
        Me.lbl_res_8.Text = ""
        Me.lbl_res_9.Text = "" 'Msdz
        Me.lbl_res_10.Text = "" 'NezRd
        Me.lbl_res_11.Text = "" 'Mnz.Rd
        Me.lbl_res_12.Text = "" 'Cm
        Me.lbl_res_13.Text = "" 'MzEdII
        Me.lbl_res_14.Text = "" 'Combined Buckling ratio
        Me.lbl_res_15.Text = "" 'V.Ed
        Me.lbl_res_16.Text = "" 'V.pl.Rd
        Me.lbl_res_17.Text = ""
        Me.lbl_res_18.Text = ""
        Me.lbl_res_19.Text = ""
        Me.lbl_res_20.Text = "" 'VEd/Vpl.Rd
        Me.lbl_res_21.Text = "" 'LT Moment
        Me.lbl_res_22.Text = ""

        Me.lbl_res_23.Text = ""
        Me.lbl_res_24.Text = "" 'Kyy
        Me.lbl_res_25.Text = "" 'Kyz
        Me.lbl_res_26.Text = "" 'Kzy
        Me.lbl_res_27.Text = "" 'Nsd/NeyRkTF
        Me.lbl_res_28.Text = "" ' (MyEdII + Nsd*eNy)/MnyTFRk
        Me.lbl_res_29.Text = "" 'Nsd/NezRkTF
        Me.lbl_res_30.Text = "" 'MzEdII+Nsd*ez
        Me.lbl_res_31.Text = "" 'MnzTFRk
        Me.lbl_res_32.Text = "" 'CmLT
        Me.lbl_res_33.Text = "" 'T&F buckling moment
        Me.lbl_res_34.Text = "" 'Combined Buckling Ratio

        Me.lbl_sec_data_0.Text = "" 'Section description
        Me.lbl_sec_data_1.Text = ""
        Me.lbl_sec_data_2.Text = ""
        Me.lbl_sec_data_3.Text = ""
        Me.lbl_sec_data_4.Text = ""
        Me.lbl_sec_data_5.Text = ""
        Me.lbl_sec_data_6.Text = ""
        Me.lbl_sec_data_7.Text = ""
        Me.lbl_sec_data_8.Text = ""
        Me.lbl_sec_data_9.Text = "" 'Gr
        Me.lbl_sec_data_10.Text = "" 'b/tf
        Me.lbl_sec_data_11.Text = "" 'Yield
        Me.lbl_sec_data_12.Text = "" 'Epsilon
        Me.lbl_sec_data_13.Text = "" 'class 1,2,3 section properties.
        Me.lbl_sec_data_14.Text = "" 'class 4 section properties.
        Me.lbl_sec_data_15.Text = ""
        ' The capacity headings are hidden rather than blanked, unlike the labels above.
        Me.lblCapacities.Visible = False
        Me.lblCapacities_1.Visible = False

        lbl_add_data_1.Text = ""
        lbl_add_data_2.Text = ""
        lbl_add_data_3.Text = ""
        lbl_add_data_4.Text = ""
        lbl_add_data_5.Text = ""
        lbl_add_data_6.Text = ""
        lbl_add_data_7.Text = ""
        lbl_add_data_8.Text = ""
        lbl_add_data_9.Text = ""

        Me.lblSecRd_0.Text = ""
        Me.lblSecRd_1.Text = ""
        Me.lblSecRd_2.Text = ""
        Me.lblSecRd_3.Text = ""
        Me.lblSecRd_4.Text = ""
        Me.lblSecRd_5.Text = ""
        Me.lblSecRd_6.Text = ""
        Me.lblSecRd_7.Text = ""
        Me.lblSecRd_8.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the beam analysis form with the area and second moments in metre units, whatever units
    ''' mS uses, and with Units set to "UK".
    ''' </summary>
    Private Sub cmdBeamAnalysis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBeamAnalysis.Click
        Dim NCrun2004 As New cNorsok2004run
        Dim frmBA As New frmBeamAnalysisUnits
        With frmBA
            .CallingObject = mCrun
            .RegisteredUser = mCrun.RegisteredUser
            .BeamSection = mS
            .Units = "UK"
            ' The Young's modulus of a new cNorsok2004run is multiplied by 1000 before it is
            ' handed over.
            .YoungsModulus = NCrun2004.YoungsModulus * 1000
            Select Case mS.Units
                Case "inch"
                    ' 0.00064516 is 0.0254 squared, which turns in² into m². In⁴ needs that factor
                    ' twice. For example, 100 in² becomes 0.064516 m².
                    .SectionArea = mS.Area * 0.00064516
                    .SectionIxx = mS.Ixx * 0.00064516 * 0.00064516
                    .SectionIyy = mS.Iyy * 0.00064516 * 0.00064516
                Case "mm"
                    ' mm² values are divided by 1e6 and mm⁴ values by 1e12, so 5000 mm² becomes
                    ' 0.005 m².
                    .SectionArea = mS.Area / 1000000
                    .SectionIxx = mS.Ixx / 1000000000000.0#
                    .SectionIyy = mS.Iyy / 1000000000000.0#
                ' Metre values pass unchanged. Any other unit string matches no case, so the area
                ' and second moments are not set.
                Case "m"
                    .SectionArea = mS.Area
                    .SectionIxx = mS.Ixx
                    .SectionIyy = mS.Iyy
            End Select
            .Show()
        End With
    End Sub

    Private Sub cmdBetaFactors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBetaFactors.Click
        frmCm_EC3_2005.Show()
    End Sub

    Private Sub cmdCalcCm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcCm.Click
        ' Hands the axial force, the area, both buckling lengths and both radii of gyration to the
        ' Cm factor form, then waits for that form to close.
        With frmCmFactorsNorsok
            .NcSd = mNsd
            .Area = mS.Area
            .kLy = mLcolMajor
            .kLz = mLcolMinor
            .iy = mS.rmajor
            .iz = mS.rminor
            .ShowDialog()
            .fraMomentPlot.Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Only inputs 3 to 5 and 7 to 10 are blanked. Boxes 0 to 2, 6 and 11 to 13 keep their values,
    ''' including the moment factors set at load.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
        txtInput_3.Text = ""
        txtInput_4.Text = ""
        txtInput_5.Text = ""
        txtInput_7.Text = ""
        txtInput_8.Text = ""
        txtInput_9.Text = ""
        txtInput_10.Text = ""
        txtInput_3.Focus()
    End Sub

    Private Sub cmdSN003_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSN003.Click
        frmC1C2.Show()
        ' The icon is copied after Show, onto the default instance of frmC1C2.
        frmC1C2.Icon = Me.Icon
    End Sub

    Private Sub cmdUserSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUserSection.Click
        With frmUserSection
            .CallingObject = Me

            .fraUnits.Enabled = False 'make Units frame insensitive - prevents user click.
            .Show()
        End With
        ' Show does not wait for the user, so PassInputData runs only if mIsUserSection is already
        ' True when Show returns.
        If mIsUserSection = True Then
            PassInputData()
        End If
    End Sub

    Private Sub Combo_sect_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_sect.SelectedIndexChanged
        Dim fnam As String = ""
        Dim bError As Boolean
        ' Nothing happens while IsInitialising is True.
        If IsInitialising Then Exit Sub
        ' The file name comes from SectionsListBoxSelected for the chosen entry. bError reports
        ' whether the read failed.
        fnam = SectionsListBoxSelected(Combo_sect.Text, dlgOpen)
        Read_Input_File(fnam, dlgOpen, bError)
        ' After a failed read the sections list is left as it was.
        If bError Then
            MessageBox.Show("The section data file could not be read.", mTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' After a good read the shape filter resets to all shapes in normal order, then the list
        ' reloads.
        mSelectedShape = "ALL"
        mReverseOrder = False
        LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)
    End Sub

    ''' <summary>
    ''' Stores the steel code index and the section file name under NORSOK_N004. frmMain_Load reads
    ''' both back with the same keys.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveSetting("NORSOK_N004", "SteelCode", "idx", lstSteel.SelectedIndex)
        SaveSetting("NORSOK_N004", "Sectionfile", "datafile", Combo_sect.Text)
    End Sub

    ''' <summary>
    ''' Runs the startup routine, records use and reads the saved factors. It then sets version and
    ''' help details, the design defaults and the input boxes, and finally the steel and section
    ''' lists. mLoadingForm stays True until the section file name has been restored.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim idx As Integer
        If IsInitialising Then Exit Sub
        mLoadingForm = True
        Dim Start As Boolean
        Start = True
        Start = False

        If Start = False Then Main()

        General1.RecordUse("Norsok_004_EC3_2005", mRegisteredUser)

        ' Factors come from saved settings before the defaults below are assigned.
        Call GetNADsettings()

        mAppName = My.Application.Info.ProductName
        With Me
            .mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        End With
        mAppVersionDate = My.Application.Info.Description
        ' The help file is looked for in the application directory.
        mAppHelpFileName = My.Application.Info.DirectoryPath & "\" & "NorsokN004-2004.chm"
        mAppHomeDirectory = My.Application.Info.DirectoryPath

        mTitle = "Norsok N-004 Rev2 Oct 2004 + BS EN 1993-1-1:2005"
        Me.Text = mTitle

        'Load MRU list
        m_MruList = New cMruList("NORSOK_N004", "frmMainMRU", mnuFileM, 5)

        ' Defaults for a new session: grade, moment factors, lateral torsional buckling factors
        ' and rolled section type.
        mGrade = "S235"
        mCmLT = 1.0#
        mCmy = 0.9
        mCmz = 0.9
        mC1LTB = 1.132
        mC2LTB = 0.45
        mkcLTB = 1.0#
        mkLTB = 1.0#
        mNeta = 1.0#
        'Code NORSOK N-004 may allow you to use Cm values other than what you would like to use them.
        mCmy_N = 0.85
        mCmz_N = 0.85
        mRolled = True
        mWelded = False
        mLoadUnits = "UK"

        ' The boxes show the defaults to two decimals; for example, mCmy 0.9 displays as 0.90.
        txtInput_0.Text = Format(mCmLT, "0.00")
        txtInput_1.Text = Format(mCmy, "0.00")
        txtInput_2.Text = Format(mCmz, "0.00")
        txtInput_11.Text = Format(mC1LTB, "0.00")
        txtInput_12.Text = Format(mC2LTB, "0.00")
        txtInput_13.Text = Format(mkcLTB, "0.00")
        txtCHSinput_0.Text = Format(mCmy_N, "0.00")
        txtCHSinput_1.Text = Format(mCmz_N, "0.00")
        ' Forces, moments, shear and lengths all start at zero.
        mNsd = 0
        mMysd = 0
        mMzsd = 0
        mMtsd = 0
        mVsd = 0
        mLb = 0
        mLcolMajor = 0
        mLcolMinor = 0
        mSteelThicknesscode = "EN"

        'load combo box for the steel grade
        Dim SY As New cSteelYield
        SY.LoadListBoxSteelCodes(lstSteel, True)
        ' Val turns the stored text into an index. The index is 0 when no setting exists.
        idx = Val(GetSetting("NORSOK_N004", "SteelCode", "idx", "0"))
        Me.lstSteel.SelectedIndex = idx
        Me.lstSteelGrade.SelectedIndex = 0

        LoadSectionFiles(Combo_sect)
        Dim cfile As String = GetSetting("NORSOK_N004", "Sectionfile", "datafile", "British")
        ' A saved choice of "Your data file" is replaced by British, so startup falls back to that
        ' file instead.
        If cfile = "Your data file" Then cfile = "British"
        Combo_sect.Text = cfile 'sets the file name loaded by above
        mLoadingForm = False

        ' The first section is selected after mLoadingForm is cleared.
        lstSections.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Reads eight factors stored under EC3_2005 NAD. Val gives 0 for a missing or non-numeric
    ''' entry, and a Double compared with Nothing is compared with 0. So a missing, unreadable or
    ''' zero entry takes the default, and that default is saved back. For example, with no GammaM0
    ''' entry, mGammaM0 becomes 1.0 and "1" is written to the settings.
    ''' </summary>
    Private Sub GetNADsettings()
        Dim i As Double
        i = Val(GetSetting("EC3_2005", "NAD", "GammaM0", ""))
        If i = Nothing Then
            mGammaM0 = 1.0
            SaveSetting("EC3_2005", "NAD", "GammaM0", CStr(mGammaM0))
        Else
            mGammaM0 = i
        End If
        i = Val(GetSetting("EC3_2005", "NAD", "GammaM1", ""))
        If i = Nothing Then
            mGammaM1 = 1.0
            SaveSetting("EC3_2005", "NAD", "GammaM1", CStr(mGammaM1))
        Else
            mGammaM1 = i
        End If
        ' The GammaMj setting fills mGammaM5.
        i = Val(GetSetting("EC3_2005", "NAD", "GammaMj", ""))
        If i = Nothing Then
            mGammaM5 = 1.0
            SaveSetting("EC3_2005", "NAD", "GammaMj", CStr(mGammaM5))
        Else
            mGammaM5 = i
        End If
        i = Val(GetSetting("EC3_2005", "NAD", "Neta", ""))
        If i = Nothing Then
            mNeta = 1.2
            SaveSetting("EC3_2005", "NAD", "Neta", CStr(mNeta))
        Else
            mNeta = i
        End If
        ' The imperfection factors for curves a to d default to 0.21, 0.34, 0.49 and 0.76.
        i = Val(GetSetting("EC3_2005", "NAD", "aLT_a", ""))
        If i = Nothing Then
            mAlphaLT_a = 0.21
            SaveSetting("EC3_2005", "NAD", "aLT_a", CStr(mAlphaLT_a))
        Else
            mAlphaLT_a = i
        End If
        i = Val(GetSetting("EC3_2005", "NAD", "aLT_b", ""))
        If i = Nothing Then
            mAlphaLT_b = 0.34
            SaveSetting("EC3_2005", "NAD", "aLT_b", CStr(mAlphaLT_b))
        Else
            mAlphaLT_b = i
        End If
        i = Val(GetSetting("EC3_2005", "NAD", "aLT_c", ""))
        If i = Nothing Then
            mAlphaLT_c = 0.49
            SaveSetting("EC3_2005", "NAD", "aLT_c", CStr(mAlphaLT_c))
        Else
            mAlphaLT_c = i
        End If
        i = Val(GetSetting("EC3_2005", "NAD", "aLT_d", ""))
        If i = Nothing Then
            mAlphaLT_d = 0.76
            SaveSetting("EC3_2005", "NAD", "aLT_d", CStr(mAlphaLT_d))
        Else
            mAlphaLT_d = i
        End If
    End Sub


    ''' <summary>
    ''' Writes a NorsokN004 header line, then 21 section property lines, then 18 design value lines,
    ''' one value per line. The order of the PrintLine calls is the file layout, so moving or
    ''' inserting a line changes the meaning of every line after it.
    ''' </summary>
    Private Sub SaveData(ByVal fname As String)

        'Opens the input data file and save the data to it.
        Dim F As Short = FreeFile()
        Dim S As cSectionProperties
        ' Output mode replaces any existing file of that name.
        FileOpen(F, fname, OpenMode.Output)
        PrintLine(F, "NorsokN004")
        'Save Output section properties.

        S = mS
        With S
            PrintLine(F, .UserDescription)
            PrintLine(F, .ID)
            PrintLine(F, .Shape)
            PrintLine(F, .Depth)
            PrintLine(F, .Bflange1)
            PrintLine(F, .Bflange2)
            PrintLine(F, .Tflange1)
            PrintLine(F, .Tflange2)
            PrintLine(F, .tweb)
            PrintLine(F, .Area)
            PrintLine(F, .Ixx)
            PrintLine(F, .Iyy)
            PrintLine(F, .Zmajor)
            PrintLine(F, .Zminor)
            PrintLine(F, .Smajor)
            PrintLine(F, .Sminor)
            PrintLine(F, .Jtorsion)
            PrintLine(F, .Iwarping)
            PrintLine(F, .WebStiffenerCentres)
            PrintLine(F, .rsc_y)
            PrintLine(F, .Fabricated)
        End With

        ' The design inputs follow the section block, with mMtsd last, after mCmy_N and mCmz_N.
        PrintLine(F, mFy)
        PrintLine(F, mCmLT)
        PrintLine(F, mCmy)
        PrintLine(F, mCmz)
        PrintLine(F, mC1LTB)
        PrintLine(F, mC2LTB)
        PrintLine(F, mLb)
        PrintLine(F, mLcolMajor)
        PrintLine(F, mLcolMinor)
        PrintLine(F, mNsd)
        PrintLine(F, mMysd)
        PrintLine(F, mMzsd)
        PrintLine(F, mVsd)
        PrintLine(F, mLoadUnits)
        PrintLine(F, mSteelThicknesscode)
        PrintLine(F, mCmy_N)
        PrintLine(F, mCmz_N)
        PrintLine(F, mMtsd)

        FileClose(F)

        ' The file joins the recent-files list, and the title shows its name, only after the file
        ' has been closed.
        m_MruList.Add(fname)
        'only called once because this sub is called by several others
        'when Saveas is run.
        Me.Text = mTitle & "   File: " & System.IO.Path.GetFileName(fname)


    End Sub

End Class
