Option Strict Off
Option Explicit On

''' <summary>frmMain's layout and the controls and fields its code uses but no file declared.</summary>
Partial Class frmMain

    Private components As System.ComponentModel.IContainer
    Private IsInitializing As Boolean
    Private mClient As SecureOnCloudClient.SOCClient
    Private mS As cSectionProperties
    Private mCrun As cApiAiscWsdRun
    Private mSelectedShape As String
    Private mReverseOrder, mLoadingForm, mUserSectionCancelled As Boolean
    Private mTitle, mLicenceDataFileName, mAppHelpFileName, mAppHelpFileNamePDF, mAppHomeDirectory As String
    Private mAppName, mAppVersion, mAppVersionDate, mAppAboutMessage, mRegisteredUser As String
    Private mAddHydroEndForce, mApplyAPIhydro, mHaveHydroData, mIsRolled, mIsUserFy, mTubularsToAPI As Boolean
    Private mAllowSF, mCb, mCmx, mCmy, mFbxAllow, mFy, mLb, mLcolx, mLcoly, mMx, mMy, mPax, mVy As Double
    Private mMemberDepth, mRingBf, mRingSpacing, mRingTf, mRingWebD, mRingtw, mSWD, mWaveH, mWaveL As Double
    Private mDesignMethod, mGrade, mLoadUnits, mRingType As String

    Public WithEvents Combo_sect As System.Windows.Forms.ComboBox
    Public WithEvents lstSections As System.Windows.Forms.ListBox
    Public WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents lblGrade As System.Windows.Forms.Label
    Public WithEvents optIsRolled As System.Windows.Forms.RadioButton
    Public WithEvents optIsWelded As System.Windows.Forms.RadioButton
    Public WithEvents cmdUserSection As System.Windows.Forms.Button
    Public WithEvents cmdBatchAnalysis As System.Windows.Forms.Button
    Public WithEvents lblCodeCheck_23 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_24 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_5 As System.Windows.Forms.Label

    Private Function NewLabel(ByVal parent As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As Label
        Dim l As New Label With {.Text = text}
        l.SetBounds(x, y, w, 17)
        parent.Controls.Add(l)
        Return l
    End Function

    Private Function NewButton(ByVal parent As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As Button
        Dim b As New Button With {.Text = text}
        b.SetBounds(x, y, w, 24)
        parent.Controls.Add(b)
        Return b
    End Function

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        ' ---- menus ----
        Me.MainMenu1 = New MenuStrip
        Me.mnuFileM = New ToolStripMenuItem("&File") : Me.mnuOpen = New ToolStripMenuItem("&Open...") : Me.mnuSave = New ToolStripMenuItem("&Save...")
        Me._mnuFile_5 = New ToolStripSeparator : Me.mnuFileExit = New ToolStripMenuItem("E&xit")
        Me.mnuFileM.DropDownItems.AddRange(New ToolStripItem() {mnuOpen, mnuSave, _mnuFile_5, mnuFileExit})
        Me.mnuprintM = New ToolStripMenuItem("&Print") : Me.mnuPrint = New ToolStripMenuItem("&Print...") : Me.mnuPrintPreview = New ToolStripMenuItem("Print pre&view...")
        Me.mnuprintM.DropDownItems.AddRange(New ToolStripItem() {mnuPrint, mnuPrintPreview})
        Dim tools As New ToolStripMenuItem("&Tools")
        Me.mnuWebLoads = New ToolStripMenuItem("&Web crippling / yielding (AISC 1989)...") : Me.mnuBoltPrying = New ToolStripMenuItem("&Bolt prying forces (AISC 1989)...")
        Me.mnuAngleSection = New ToolStripMenuItem("Single &angle (AISC 1989)...") : Me.mnuAPIpunch = New ToolStripMenuItem("API &joint punching shear (22nd Ed)...")
        Me.mnuDent = New ToolStripMenuItem("&Dented tube") : Me.mnuDeflection = New ToolStripMenuItem("D&eflection")
        tools.DropDownItems.AddRange(New ToolStripItem() {mnuWebLoads, mnuBoltPrying, mnuAngleSection, mnuAPIpunch, mnuDent, mnuDeflection})
        Me.mnu_calc = New ToolStripMenuItem("&Calculator")
        Me.mnuHelpM = New ToolStripMenuItem("&Help") : Me.mnuHelp = New ToolStripMenuItem("&Help (chm)") : Me.mnuPdfHelp = New ToolStripMenuItem("Help (&pdf)")
        Me._mnuHelp_2 = New ToolStripSeparator : Me.mnuHelpAbout = New ToolStripMenuItem("&About")
        Me.mnuHelpM.DropDownItems.AddRange(New ToolStripItem() {mnuHelp, mnuPdfHelp, _mnuHelp_2, mnuHelpAbout})
        Me.MainMenu1.Items.AddRange(New ToolStripItem() {mnuFileM, mnuprintM, tools, mnu_calc, mnuHelpM})
        Me.dlgPrint = New PrintDialog : Me.dlgPrintPreview = New PrintPreviewDialog
        Me.dlgOpen = New OpenFileDialog : Me.dlgSave = New SaveFileDialog

        ' ---- sections ----
        Me.Label4 = NewLabel(Me, "Section tables", 8, 30, 250)
        Me.Combo_sect = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList} : Me.Combo_sect.SetBounds(8, 48, 250, 21)
        Me.lstSections = New ListBox : Me.lstSections.SetBounds(8, 74, 250, 212)
        Me.Controls.AddRange(New Control() {Combo_sect, lstSections})
        Me.cmdShape_I = NewButton(Me, "I", 8, 290, 40) : Me.cmdShape_C = NewButton(Me, "[", 50, 290, 40) : Me.cmdShape_RHS = NewButton(Me, "RHS", 92, 290, 40)
        Me.cmdShape_CHS = NewButton(Me, "CHS", 134, 290, 40) : Me.cmdShape_All = NewButton(Me, "All", 176, 290, 40) : Me.cmdShape_reverse = NewButton(Me, "Rev", 218, 290, 40)
        Me.cmdUserSection = NewButton(Me, "User section...", 8, 318, 124) : Me.cmdViewSection = NewButton(Me, "View section...", 134, 318, 124)
        Me.optIsRolled = New RadioButton With {.Text = "Rolled", .Checked = True} : Me.optIsRolled.SetBounds(8, 346, 90, 20)
        Me.optIsWelded = New RadioButton With {.Text = "Welded"} : Me.optIsWelded.SetBounds(100, 346, 90, 20)
        Me.Controls.AddRange(New Control() {optIsRolled, optIsWelded})
        Me.lblLine_0 = NewLabel(Me, "", 8, 370, 250) : Me._lblLine_1 = NewLabel(Me, "", 8, 370, 0) : Me._lblLine_2 = NewLabel(Me, "", 8, 370, 0) : Me._lblLine_3 = NewLabel(Me, "", 8, 370, 0)
        Me.lblLine_0.Height = 2 : Me.lblLine_0.BorderStyle = BorderStyle.Fixed3D
        Me.imgShape_0 = New PictureBox With {.Visible = False} : Me.imgShape_1 = New PictureBox With {.Visible = False}
        Me.imgShape_2 = New PictureBox With {.Visible = False} : Me.imgShape_3 = New PictureBox With {.Visible = False}
        Me.Controls.AddRange(New Control() {imgShape_0, imgShape_1, imgShape_2, imgShape_3})

        Me.fraRT = New GroupBox With {.Text = "rT in F1-6 / F1-7 (I sections)"} : Me.fraRT.SetBounds(8, 376, 250, 66)
        Me.optRT_F1_3 = New RadioButton With {.Text = "Flange + 1/3 compression web", .Checked = True} : Me.optRT_F1_3.SetBounds(8, 18, 236, 20)
        Me.optRT_C_F1_1 = New RadioButton With {.Text = "From Mcr with torsion, for Lb"} : Me.optRT_C_F1_1.SetBounds(8, 40, 236, 20)
        Me.fraRT.Controls.AddRange(New Control() {optRT_F1_3, optRT_C_F1_1})
        Me.fraHydrostatic = New GroupBox With {.Text = "API hydrostatic pressure (CHS)", .Visible = False} : Me.fraHydrostatic.SetBounds(8, 446, 250, 74)
        Me.optHydro_0 = New RadioButton With {.Text = "Apply"} : Me.optHydro_0.SetBounds(8, 18, 110, 20)
        Me.optHydro_1 = New RadioButton With {.Text = "Do not apply", .Checked = True} : Me.optHydro_1.SetBounds(120, 18, 120, 20)
        Me.cmdHydroData = New Button With {.Text = "Hydro data..."} : Me.cmdHydroData.SetBounds(8, 42, 120, 24)
        Me.fraHydrostatic.Controls.AddRange(New Control() {optHydro_0, optHydro_1, cmdHydroData})
        Me.Controls.AddRange(New Control() {fraRT, fraHydrostatic})

        ' ---- material and design data ----
        Me.Frame1 = New GroupBox With {.Text = "Material, lengths and loads"} : Me.Frame1.SetBounds(266, 30, 310, 490)
        Me.lblGen_1 = NewLabel(Frame1, "Steel grade (BS 4360)", 8, 18, 140)
        Me.lstSteelGrade = New ListBox : Me.lstSteelGrade.SetBounds(8, 36, 80, 56) : Me.Frame1.Controls.Add(lstSteelGrade)
        Me.lblGrade = NewLabel(Frame1, "", 96, 36, 60)
        Me.lbl_set_Fy = NewLabel(Frame1, "or user Fy (N/mm2)", 96, 62, 120)
        Me.txt_Fy = New TextBox : Me.txt_Fy.SetBounds(220, 60, 80, 20) : Me.Frame1.Controls.Add(txt_Fy)
        Dim boxes() As TextBox = {New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox}
        Me.txtInput_0 = boxes(0) : Me.txtInput_1 = boxes(1) : Me.txtInput_2 = boxes(2) : Me.txtInput_3 = boxes(3) : Me.txtInput_4 = boxes(4) : Me.txtInput_5 = boxes(5)
        Me.txtInput_6 = boxes(6) : Me.txtInput_7 = boxes(7) : Me.txtInput_8 = boxes(8) : Me.txtInput_9 = boxes(9) : Me.txtInput_10 = boxes(10)
        Dim captions() As String = {"Cb", "Cmx", "Cmy", "Lb, unbraced length (m)", "KLx, column length x-x (m)", "KLy, column length y-y (m)", _
                                    "Allowable stress factor", "Axial load P (kN, + compression)", "Moment Mx (kN-m)", "Moment My (kN-m)", "Shear Vy (kN)"}
        Dim lbls(10) As Label
        For i As Integer = 0 To 10
            lbls(i) = NewLabel(Frame1, captions(i), 8, 102 + 26 * i, 206)
            boxes(i).SetBounds(220, 100 + 26 * i, 80, 20)
            boxes(i).TextAlign = HorizontalAlignment.Right
            Me.Frame1.Controls.Add(boxes(i))
        Next
        Me._lblGen_2 = lbls(0) : Me._lblGen_3 = lbls(1) : Me._lblGen_4 = lbls(2) : Me._lblGen_5 = lbls(3) : Me._lblGen_6 = lbls(4) : Me._lblGen_7 = lbls(5)
        Me._lblGen_8 = lbls(6) : Me._lblGen_9 = lbls(7) : Me._lblGen_10 = lbls(8) : Me._lblGen_11 = lbls(9) : Me._lblGen_12 = lbls(10)
        Me._lblGen_13 = NewLabel(Frame1, "Units: kN, kN-m, m, N/mm2", 8, 392, 290)
        Me._lblGen_14 = NewLabel(Frame1, "", 8, 410, 0) : Me._lblGen_15 = NewLabel(Frame1, "", 8, 410, 0)
        Me._lblGen_16 = NewLabel(Frame1, "", 8, 410, 0) : Me._lblGen_17 = NewLabel(Frame1, "", 8, 410, 0)
        Me.cmdReset = NewButton(Frame1, "Reset", 8, 416, 140) : Me.cmd_calc_loads = NewButton(Frame1, "Beam loads...", 156, 416, 144)
        Me.cmdContinuousBeam = NewButton(Frame1, "Continuous beam...", 8, 446, 140) : Me.cmdBatchAnalysis = NewButton(Frame1, "Batch analysis...", 156, 446, 144)
        Me.Controls.Add(Frame1)

        ' ---- results ----
        Dim cc(24) As Label
        For i As Integer = 0 To 24
            cc(i) = NewLabel(Me, "", 584 + 160 * (i Mod 2), 30 + 18 * (i \ 2), 158)
        Next
        Me.lblCodeCheck_0 = cc(0) : Me.lblCodeCheck_1 = cc(1) : Me.lblCodeCheck_2 = cc(2) : Me.lblCodeCheck_3 = cc(3) : Me.lblCodeCheck_4 = cc(4)
        Me.lblCodeCheck_5 = cc(5) : Me.lblCodeCheck_6 = cc(6) : Me.lblCodeCheck_7 = cc(7) : Me.lblCodeCheck_8 = cc(8) : Me.lblCodeCheck_9 = cc(9)
        Me.lblCodeCheck_10 = cc(10) : Me.lblCodeCheck_11 = cc(11) : Me.lblCodeCheck_12 = cc(12) : Me.lblCodeCheck_13 = cc(13) : Me.lblCodeCheck_14 = cc(14)
        Me.lblCodeCheck_15 = cc(15) : Me.lblCodeCheck_16 = cc(16) : Me.lblCodeCheck_17 = cc(17) : Me.lblCodeCheck_18 = cc(18) : Me.lblCodeCheck_19 = cc(19)
        Me.lblCodeCheck_20 = cc(20) : Me.lblCodeCheck_21 = cc(21) : Me.lblCodeCheck_22 = cc(22) : Me.lblCodeCheck_23 = cc(23) : Me.lblCodeCheck_24 = cc(24)
        Me.lblShear_0 = NewLabel(Me, "", 584, 264, 158) : Me.lblShear_1 = NewLabel(Me, "", 744, 264, 158)
        Me.lblShear_2 = NewLabel(Me, "", 584, 282, 158) : Me.lblShear_3 = NewLabel(Me, "", 744, 282, 158) : Me.lblShear_4 = NewLabel(Me, "", 584, 300, 0)
        Dim r(10) As Label
        For i As Integer = 1 To 10
            r(i) = NewLabel(Me, "", 584, 290 + 18 * i, 240)
        Next
        Me.lbl_res_1 = r(1) : Me.lbl_res_2 = r(2) : Me.lbl_res_3 = r(3) : Me.lbl_res_4 = r(4) : Me.lbl_res_5 = r(5)
        Me.lbl_res_6 = r(6) : Me.lbl_res_7 = r(7) : Me.lbl_res_8 = r(8) : Me.lbl_res_9 = r(9) : Me.lbl_res_10 = r(10)
        Me.lbl_res_8.Width = 318 : Me.lbl_res_9.Width = 318 : Me.lbl_res_9.Height = 34
        ' pass/fail beside fa/Fa, the governing interaction, shear, hydrostatic, (spare), maximum
        Me.lblPass_Fail_0 = NewLabel(Me, "", 830, 308, 60) : Me.lblPass_Fail_1 = NewLabel(Me, "", 830, 326, 60) : Me.lblPass_Fail_2 = NewLabel(Me, "", 830, 380, 60)
        Me.lblPass_Fail_3 = NewLabel(Me, "", 830, 398, 60) : Me.lblPass_Fail_4 = NewLabel(Me, "", 830, 434, 0) : Me.lblPass_Fail_5 = NewLabel(Me, "", 830, 416, 60)
        Me.cmdMoreData = NewButton(Me, "View calculation details", 584, 496, 180)

        Me.fraMessages = New GroupBox With {.Text = "Messages"} : Me.fraMessages.SetBounds(8, 526, 894, 110)
        Me.lbl_lstErrors = NewLabel(fraMessages, "Errors", 8, 16, 200) : Me.Lbl_LstWarnings = NewLabel(fraMessages, "Warnings", 452, 16, 200)
        Me.lstErrors = New ListBox With {.ForeColor = Color.Red} : Me.lstErrors.SetBounds(8, 34, 434, 68)
        Me.lstWarnings = New ListBox : Me.lstWarnings.SetBounds(452, 34, 434, 68)
        Me.fraMessages.Controls.AddRange(New Control() {lstErrors, lstWarnings})
        Me.Controls.Add(fraMessages)

        Me.Controls.Add(MainMenu1)
        Me.MainMenuStrip = MainMenu1
        Me.ClientSize = New Size(910, 644)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Text = "API RP2A 22Ed 2014 + AISC 1989 (Allowable stress)"
    End Sub

End Class
