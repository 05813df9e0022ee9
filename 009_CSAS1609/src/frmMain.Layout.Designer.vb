' The layout of frmMain, which the first commit declares but does not lay out: every declared control,
' written plainly, one line a control, with the few controls the code uses and never declares.
Partial Friend Class frmMain
    Private components As System.ComponentModel.IContainer
    Public WithEvents lbl_w1x, lbl_w1y, lbl_w2 As System.Windows.Forms.Label
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog

    Private Shared Function Place(Of T As Control)(ByVal c As T, ByVal parent As Control, ByVal name As String, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As T
        c.Name = name
        c.Text = text
        c.SetBounds(x, y, w, h)
        parent.Controls.Add(c)
        Return c
    End Function
    Private Shared Function Lbl(ByVal p As Control, ByVal name As String, ByVal text As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal w As Integer = 90, Optional ByVal h As Integer = 16) As Label
        Return Place(New Label, p, name, text, x, y, w, h)
    End Function
    Private Shared Function Txt(ByVal p As Control, ByVal name As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal w As Integer = 80) As TextBox
        Return Place(New TextBox, p, name, "", x, y, w, 20)
    End Function
    Private Shared Function Btn(ByVal p As Control, ByVal name As String, ByVal text As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal w As Integer = 120, Optional ByVal tag As String = "") As Button
        Dim b As Button = Place(New Button, p, name, text, x, y, w, 24)
        b.Tag = tag
        Return b
    End Function
    Private Shared Function Opt(ByVal p As Control, ByVal name As String, ByVal text As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal w As Integer = 120) As RadioButton
        Return Place(New RadioButton, p, name, text, x, y, w, 20)
    End Function
    Private Shared Function Lst(ByVal p As Control, ByVal name As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As ListBox
        Dim l As ListBox = Place(New ListBox, p, name, "", x, y, w, h)
        l.IntegralHeight = False
        l.HorizontalScrollbar = True
        Return l
    End Function
    Private Shared Function Pnl(ByVal p As Control, ByVal name As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As Panel
        Dim f As Panel = Place(New Panel, p, name, "", x, y, w, h)
        f.BorderStyle = BorderStyle.FixedSingle
        Return f
    End Function
    Private Shared Function Mnu(ByVal name As String, ByVal text As String, ByVal ParamArray items() As ToolStripItem) As ToolStripMenuItem
        Dim m As New ToolStripMenuItem(text) With {.Name = name}
        m.DropDownItems.AddRange(items)
        Return m
    End Function

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SuspendLayout()
        Me.Text = "CSA S16-09  capacity loads and code check."
        Me.ClientSize = New Size(1204, 712)
        Me.StartPosition = FormStartPosition.CenterScreen
        PrintDialog1 = New PrintDialog : PrintPreviewDialog1 = New PrintPreviewDialog
        dlgOpen = New OpenFileDialog : dlgSave = New SaveFileDialog
        ' menus
        mnuOpen = Mnu("mnuOpen", "&Open...") : mnuSave = Mnu("mnuSave", "&Save...") : ToolStripMenuItem1 = New ToolStripSeparator
        mnufileExit = Mnu("mnufileExit", "E&xit") : mnuMRUbar = New ToolStripSeparator : mnuMRU = Mnu("mnuMRU", "Recent files") : mnuMRU.Enabled = False
        mnuFileM = Mnu("mnuFileM", "&File", mnuOpen, mnuSave, ToolStripMenuItem1, mnufileExit, mnuMRUbar, mnuMRU)
        mnuPrint = Mnu("mnuPrint", "&Print...") : mnuPrintPreview = Mnu("mnuPrintPreview", "Print pre&view...") : mnuPrintMSWord = Mnu("mnuPrintMSWord", "To MS &Word")
        mnuprintM = Mnu("mnuprintM", "&Print", mnuPrint, mnuPrintPreview, mnuPrintMSWord)
        mnu_calc = Mnu("mnu_calc", "&Calculator")
        mnuHelp = Mnu("mnuHelp", "&Help contents") : mnuHelp_2 = New ToolStripSeparator : mnuHelpAbout = Mnu("mnuHelpAbout", "&About")
        mnuHelpM = Mnu("mnuHelpM", "&Help", mnuHelp, mnuHelp_2, mnuHelpAbout)
        MainMenu1 = New MenuStrip With {.Name = "MainMenu1"}
        MainMenu1.Items.AddRange(New ToolStripItem() {mnuFileM, mnuprintM, mnu_calc, mnuHelpM})
        ' section table, shape filters, section list, manufacture
        Frame3 = Place(New GroupBox, Me, "Frame3", "Section", 8, 28, 260, 310)
        Combo_sect = Place(New ComboBox, Frame3, "Combo_sect", "", 8, 18, 244, 21)
        Label5 = Lbl(Frame3, "Label5", "Filter the list by shape", 8, 44, 244)
        cmdShape_I = Btn(Frame3, "cmdShape_I", "I", 8, 60, 38, "I")
        cmdShape_C = Btn(Frame3, "cmdShape_C", "C", 48, 60, 38, "[")
        cmdShape_RHS = Btn(Frame3, "cmdShape_RHS", "RHS", 88, 60, 38, "[]")
        cmdShape_CHS = Btn(Frame3, "cmdShape_CHS", "CHS", 128, 60, 38, "O")
        cmdShape_All = Btn(Frame3, "cmdShape_All", "All", 168, 60, 38, "ALL")
        cmdShape_reverse = Btn(Frame3, "cmdShape_reverse", "Rev.", 208, 60, 44)
        lstSections = Lst(Frame3, "lstSections", 8, 88, 244, 160)
        cmdUserSection = Btn(Frame3, "cmdUserSection", "User section", 8, 252, 120)
        cmdViewSection = Btn(Frame3, "cmdViewSection", "View section", 132, 252, 120)
        Label6 = Lbl(Frame3, "Label6", "Manufacture", 8, 284, 80)
        fraRolledWelded = Place(New Panel, Frame3, "fraRolledWelded", "", 90, 280, 165, 24)
        optManufacture_0 = Opt(fraRolledWelded, "optManufacture_0", "Rolled", 0, 2, 70) : optManufacture_0.Checked = True
        optManufacture_1 = Opt(fraRolledWelded, "optManufacture_1", "Welded", 75, 2, 80)
        ' steel code, grade, user Fy and units
        Frame2 = Pnl(Me, "Frame2", 8, 342, 260, 112)
        lblGeneral_1 = Lbl(Frame2, "lblGeneral_1", "Steel code", 4, 2, 120)
        lblGeneral_0 = Lbl(Frame2, "lblGeneral_0", "Grade", 132, 2, 120)
        lstSteel = Lst(Frame2, "lstSteel", 4, 18, 124, 60)
        lstSteelGrade = Lst(Frame2, "lstSteelGrade", 132, 18, 120, 60)
        lbl_Fy_set = Lbl(Frame2, "lbl_Fy_set", "Specify Fy yourself   (MPa)", 4, 86, 172)
        txt_Fy = Txt(Frame2, "txt_Fy", 180, 84, 70)
        fraUnits = Pnl(Me, "fraUnits", 8, 458, 260, 30)
        Label2 = Lbl(fraUnits, "Label2", "Units", 4, 6, 40)
        optUnits_0 = Opt(fraUnits, "optUnits_0", "US (kip, ft)", 48, 4, 100)
        optUnits_1 = Opt(fraUnits, "optUnits_1", "SI (kN, mm)", 150, 4, 100) : optUnits_1.Checked = True
        lblLine = Lbl(Me, "lblLine", "", 8, 494, 560, 1) : lblLine.BackColor = Color.Gray
        ' omega factors, lengths with K factors, braced frame
        lbl_w1x = Lbl(Me, "lbl_w1x", "ω1x", 276, 32, 36) : txtInput_0 = Txt(Me, "txtInput_0", 314, 30, 50)
        lbl_w1y = Lbl(Me, "lbl_w1y", "ω1y", 372, 32, 36) : txtInput_1 = Txt(Me, "txtInput_1", 410, 30, 50)
        lbl_w2 = Lbl(Me, "lbl_w2", "ω2", 468, 32, 36) : txtInput_2 = Txt(Me, "txtInput_2", 506, 30, 50)
        cmdGetOmega = Btn(Me, "cmdGetOmega", "Get ω", 276, 56, 90)
        Frame7 = Pnl(Me, "Frame7", 276, 86, 290, 190)
        lblGeneral_7 = Lbl(Frame7, "lblGeneral_7", "Lengths  (mm)", 4, 4, 200)
        _lblGeneral_8 = Lbl(Frame7, "_lblGeneral_8", "Lb  laterally unsupported", 4, 26, 190) : txtInput_3 = Txt(Frame7, "txtInput_3", 200, 24)
        Label1 = Lbl(Frame7, "Label1", "Kx", 4, 50, 30) : txtCol_Kx = Txt(Frame7, "txtCol_Kx", 36, 48, 50)
        _lblGeneral_9 = Lbl(Frame7, "_lblGeneral_9", "Lx  x-x", 92, 50, 100) : txtInput_4 = Txt(Frame7, "txtInput_4", 200, 48)
        Label3 = Lbl(Frame7, "Label3", "Ky", 4, 74, 30) : txtCol_Ky = Txt(Frame7, "txtCol_Ky", 36, 72, 50)
        lblGeneral_10 = Lbl(Frame7, "lblGeneral_10", "Ly  y-y", 92, 74, 100) : txtInput_5 = Txt(Frame7, "txtInput_5", 200, 72)
        Label4 = Lbl(Frame7, "Label4", "Lz  torsional", 4, 98, 190) : txtInput_6 = Txt(Frame7, "txtInput_6", 200, 96)
        optBraced = Opt(Frame7, "optBraced", "Braced frame", 4, 122, 120) : optBraced.Checked = True
        optUnBraced = Opt(Frame7, "optUnBraced", "Unbraced frame", 130, 122, 130)
        imgShape_0 = Place(New PictureBox, Frame7, "imgShape_0", "", 4, 146, 40, 40)
        imgShape_1 = Place(New PictureBox, Frame7, "imgShape_1", "", 4, 146, 40, 40)
        imgShape_2 = Place(New PictureBox, Frame7, "imgShape_2", "", 4, 146, 40, 40)
        imgShape_3 = Place(New PictureBox, Frame7, "imgShape_3", "", 4, 146, 40, 40)
        cmdReset = Btn(Frame7, "cmdReset", "Reset", 200, 150, 80)
        ' factored loads
        Frame6 = Pnl(Me, "Frame6", 276, 282, 290, 140)
        lblGeneral_13 = Lbl(Frame6, "lblGeneral_13", "Factored loads (Cf negative in tension)", 4, 4, 280)
        lblGeneral_12 = Lbl(Frame6, "lblGeneral_12", "", 4, 26, 190) : txtInput_7 = Txt(Frame6, "txtInput_7", 200, 24)
        lblGeneral_14 = Lbl(Frame6, "lblGeneral_14", "", 4, 50, 190) : txtInput_8 = Txt(Frame6, "txtInput_8", 200, 48)
        lblGeneral_15 = Lbl(Frame6, "lblGeneral_15", "", 4, 74, 190) : txtInput_9 = Txt(Frame6, "txtInput_9", 200, 72)
        lblGeneral_16 = Lbl(Frame6, "lblGeneral_16", "", 4, 98, 190, 32) : txtInput_10 = Txt(Frame6, "txtInput_10", 200, 96)
        cmd_calc_loads = Btn(Me, "cmd_calc_loads", "Beam loads", 276, 430, 140)
        cmdContinuousBeam = Btn(Me, "cmdContinuousBeam", "Continuous beam", 426, 430, 140)
        ' factored resistances, class and slenderness, other data
        Frame5 = Place(New GroupBox, Me, "Frame5", "Factored resistances", 576, 28, 300, 326)
        lblCapacities = Lbl(Frame5, "lblCapacities", "φ = 0.90", 8, 18, 280)
        lbl_Px = Lbl(Frame5, "lbl_Px", "Cr  x-x  (13.3)", 8, 40, 130) : lbl_Px_dat = Lbl(Frame5, "lbl_Px_dat", "", 140, 40, 80) : lblGeneral_24 = Lbl(Frame5, "lblGeneral_24", "", 224, 40, 60)
        lbl_Py = Lbl(Frame5, "lbl_Py", "Cr  y-y  (13.3)", 8, 60, 130) : lbl_Py_dat = Lbl(Frame5, "lbl_Py_dat", "", 140, 60, 80) : lblGeneral_25 = Lbl(Frame5, "lblGeneral_25", "", 224, 60, 60)
        lbl_Pz = Lbl(Frame5, "lbl_Pz", "Cr  torsional", 8, 80, 130) : lbl_Pz_dat = Lbl(Frame5, "lbl_Pz_dat", "", 140, 80, 80) : lblGeneral_26 = Lbl(Frame5, "lblGeneral_26", "", 224, 80, 60)
        lbl_Pyz = Lbl(Frame5, "lbl_Pyz", "Cr  member", 8, 100, 130) : lbl_Pyz_dat = Lbl(Frame5, "lbl_Pyz_dat", "", 140, 100, 80) : lblGeneral_27 = Lbl(Frame5, "lblGeneral_27", "", 224, 100, 60)
        lbl_Tr = Lbl(Frame5, "lbl_Tr", "Tr  (13.2)", 8, 120, 130) : lbl_Tr_dat = Lbl(Frame5, "lbl_Tr_dat", "", 140, 120, 80) : lblGeneral_28 = Lbl(Frame5, "lblGeneral_28", "", 224, 120, 60)
        lbl_Mx = Lbl(Frame5, "lbl_Mx", "Mrx  (13.5 / 13.6)", 8, 140, 130) : lbl_Mx_dat = Lbl(Frame5, "lbl_Mx_dat", "", 140, 140, 80) : lblGeneral_29 = Lbl(Frame5, "lblGeneral_29", "", 224, 140, 60)
        lbl_My = Lbl(Frame5, "lbl_My", "Mry  (13.5)", 8, 160, 130) : lbl_My_dat = Lbl(Frame5, "lbl_My_dat", "", 140, 160, 80) : lblGeneral_30 = Lbl(Frame5, "lblGeneral_30", "", 224, 160, 60)
        lbl_Pv = Lbl(Frame5, "lbl_Pv", "Vr  (13.4)", 8, 180, 130) : lbl_Pv_dat = Lbl(Frame5, "lbl_Pv_dat", "", 140, 180, 80) : lblGeneral_31 = Lbl(Frame5, "lblGeneral_31", "", 224, 180, 60)
        lbl_axial_SL = Lbl(Frame5, "lbl_axial_SL", "Class of section and slenderness", 8, 206, 280)
        lblMemberStresses_0 = Lbl(Frame5, "lblMemberStresses_0", "", 8, 224, 280)
        lblMemberStresses_1 = Lbl(Frame5, "lblMemberStresses_1", "", 8, 242, 280)
        lblMemberStresses_2 = Lbl(Frame5, "lblMemberStresses_2", "", 8, 260, 280)
        lblMemberStresses_3 = Lbl(Frame5, "lblMemberStresses_3", "", 8, 278, 280)
        lblMemberStresses_4 = Lbl(Frame5, "lblMemberStresses_4", "", 8, 296, 280)
        Label57 = Lbl(Me, "Label57", "Other data", 576, 360, 300)
        lbl_add_data_1 = Lbl(Me, "lbl_add_data_1", "", 576, 378, 300) : lbl_add_data_2 = Lbl(Me, "lbl_add_data_2", "", 576, 396, 300)
        lbl_add_data_3 = Lbl(Me, "lbl_add_data_3", "", 576, 414, 300) : lbl_add_data_4 = Lbl(Me, "lbl_add_data_4", "", 576, 432, 300)
        lbl_add_data_5 = Lbl(Me, "lbl_add_data_5", "", 576, 450, 300) : lbl_add_data_6 = Lbl(Me, "lbl_add_data_6", "", 576, 468, 300)
        lbl_add_data_7 = Lbl(Me, "lbl_add_data_7", "", 576, 486, 300) : lbl_add_data_8 = Lbl(Me, "lbl_add_data_8", "", 576, 504, 300)
        ' the section shown and its properties
        Label26 = Lbl(Me, "Label26", "Section", 8, 524, 60) : lblsection = Lbl(Me, "lblsection", "", 70, 524, 200)
        Label23 = Lbl(Me, "Label23", "Grade", 276, 524, 50) : lblGrade = Lbl(Me, "lblGrade", "", 328, 524, 100)
        Label30 = Lbl(Me, "Label30", "Fy", 436, 524, 30) : lbl_Fy = Lbl(Me, "lbl_Fy", "", 468, 524, 100)
        _lblGeneral_20 = Lbl(Me, "_lblGeneral_20", "Section properties", 8, 544, 140)
        _lblGeneral_21 = Lbl(Me, "_lblGeneral_21", "", 150, 544, 420)
        lblLine3 = Lbl(Me, "lblLine3", "", 8, 562, 860, 1) : lblLine3.BackColor = Color.Gray
        lbl_sec_data_0 = Lbl(Me, "lbl_sec_data_0", "", 8, 568, 185) : lbl_sec_data_1 = Lbl(Me, "lbl_sec_data_1", "", 198, 568, 185) : lbl_sec_data_2 = Lbl(Me, "lbl_sec_data_2", "", 388, 568, 185)
        lbl_sec_data_3 = Lbl(Me, "lbl_sec_data_3", "", 8, 586, 185) : lbl_sec_data_4 = Lbl(Me, "lbl_sec_data_4", "", 198, 586, 185) : lbl_sec_data_5 = Lbl(Me, "lbl_sec_data_5", "", 388, 586, 185)
        lbl_sec_data_6 = Lbl(Me, "lbl_sec_data_6", "", 8, 604, 185) : lbl_sec_data_7 = Lbl(Me, "lbl_sec_data_7", "", 198, 604, 185) : lbl_sec_data_8 = Lbl(Me, "lbl_sec_data_8", "", 388, 604, 185)
        lbl_sec_data_9 = Lbl(Me, "lbl_sec_data_9", "", 8, 622, 185) : lbl_sec_data_10 = Lbl(Me, "lbl_sec_data_10", "", 198, 622, 185) : lbl_sec_data_11 = Lbl(Me, "lbl_sec_data_11", "", 388, 622, 185)
        lbl_sec_data_12 = Lbl(Me, "lbl_sec_data_12", "", 8, 640, 185) : lbl_sec_data_13 = Lbl(Me, "lbl_sec_data_13", "", 198, 640, 185) : lbl_sec_data_14 = Lbl(Me, "lbl_sec_data_14", "", 388, 640, 185)
        lbl_sec_data_15 = Lbl(Me, "lbl_sec_data_15", "", 8, 658, 185) : lbl_sec_data_16 = Lbl(Me, "lbl_sec_data_16", "", 198, 658, 185)
        ' the code check: five interaction rows (caption, three terms, sum, pass/fail), U1 and the like, shear
        Frame4 = Place(New GroupBox, Me, "Frame4", "Code check  CSA S16-09", 884, 28, 312, 460)
        lblCodeCheck_0 = Lbl(Frame4, "lblCodeCheck_0", "", 8, 20, 296) : lblPass_Fail_0 = Lbl(Frame4, "lblPass_Fail_0", "", 288, 36, 16)
        lblCodeCheck_1 = Lbl(Frame4, "lblCodeCheck_1", "", 8, 36, 70) : lblCodeCheck_2 = Lbl(Frame4, "lblCodeCheck_2", "", 80, 36, 70) : lblCodeCheck_3 = Lbl(Frame4, "lblCodeCheck_3", "", 152, 36, 70) : lblCodeCheck_4 = Lbl(Frame4, "lblCodeCheck_4", "", 224, 36, 60)
        lblCodeCheck_5 = Lbl(Frame4, "lblCodeCheck_5", "", 8, 64, 296) : lblPass_Fail_1 = Lbl(Frame4, "lblPass_Fail_1", "", 288, 80, 16)
        lblCodeCheck_6 = Lbl(Frame4, "lblCodeCheck_6", "", 8, 80, 70) : lblCodeCheck_7 = Lbl(Frame4, "lblCodeCheck_7", "", 80, 80, 70) : lblCodeCheck_8 = Lbl(Frame4, "lblCodeCheck_8", "", 152, 80, 70) : lblCodeCheck_9 = Lbl(Frame4, "lblCodeCheck_9", "", 224, 80, 60)
        lblCodeCheck_10 = Lbl(Frame4, "lblCodeCheck_10", "", 8, 108, 296) : lblPass_Fail_2 = Lbl(Frame4, "lblPass_Fail_2", "", 288, 124, 16)
        lblCodeCheck_11 = Lbl(Frame4, "lblCodeCheck_11", "", 8, 124, 70) : lblCodeCheck_12 = Lbl(Frame4, "lblCodeCheck_12", "", 80, 124, 70) : lblCodeCheck_13 = Lbl(Frame4, "lblCodeCheck_13", "", 152, 124, 70) : lblCodeCheck_14 = Lbl(Frame4, "lblCodeCheck_14", "", 224, 124, 60)
        lblCodeCheck_15 = Lbl(Frame4, "lblCodeCheck_15", "", 8, 152, 296) : lblPass_Fail_3 = Lbl(Frame4, "lblPass_Fail_3", "", 288, 168, 16)
        lblCodeCheck_16 = Lbl(Frame4, "lblCodeCheck_16", "", 8, 168, 70) : lblCodeCheck_17 = Lbl(Frame4, "lblCodeCheck_17", "", 80, 168, 70) : lblCodeCheck_18 = Lbl(Frame4, "lblCodeCheck_18", "", 152, 168, 70) : lblCodeCheck_19 = Lbl(Frame4, "lblCodeCheck_19", "", 224, 168, 60)
        lblCodeCheck_20 = Lbl(Frame4, "lblCodeCheck_20", "", 8, 196, 296) : lblPass_Fail_4 = Lbl(Frame4, "lblPass_Fail_4", "", 288, 212, 16)
        lblCodeCheck_21 = Lbl(Frame4, "lblCodeCheck_21", "", 8, 212, 70) : lblCodeCheck_22 = Lbl(Frame4, "lblCodeCheck_22", "", 80, 212, 70) : lblCodeCheck_23 = Lbl(Frame4, "lblCodeCheck_23", "", 152, 212, 70) : lblCodeCheck_24 = Lbl(Frame4, "lblCodeCheck_24", "", 224, 212, 60)
        lbl_res_1 = Lbl(Frame4, "lbl_res_1", "", 8, 244, 145) : lbl_res_2 = Lbl(Frame4, "lbl_res_2", "", 158, 244, 145)
        lbl_res_3 = Lbl(Frame4, "lbl_res_3", "", 8, 262, 145) : lbl_res_4 = Lbl(Frame4, "lbl_res_4", "", 158, 262, 145)
        lbl_res_5 = Lbl(Frame4, "lbl_res_5", "", 8, 280, 145) : lbl_res_6 = Lbl(Frame4, "lbl_res_6", "", 158, 280, 145)
        lbl_res_7 = Lbl(Frame4, "lbl_res_7", "", 8, 298, 145) : lbl_res_8 = Lbl(Frame4, "lbl_res_8", "", 158, 298, 145)
        lbl_res_9 = Lbl(Frame4, "lbl_res_9", "", 8, 316, 145) : lbl_res_10 = Lbl(Frame4, "lbl_res_10", "", 158, 316, 145)
        lbl_res_11 = Lbl(Frame4, "lbl_res_11", "", 8, 334, 145) : lbl_res_12 = Lbl(Frame4, "lbl_res_12", "", 158, 334, 145)
        lbl_res_13 = Lbl(Frame4, "lbl_res_13", "", 8, 352, 145) : lbl_res_14 = Lbl(Frame4, "lbl_res_14", "", 158, 352, 145)
        lblShear_0 = Lbl(Frame4, "lblShear_0", "", 8, 378, 296) : lblPass_Fail_5 = Lbl(Frame4, "lblPass_Fail_5", "", 288, 394, 16)
        lblShear_1 = Lbl(Frame4, "lblShear_1", "", 8, 394, 90) : lblShear_2 = Lbl(Frame4, "lblShear_2", "", 100, 394, 90) : lblShear_3 = Lbl(Frame4, "lblShear_3", "", 192, 394, 90)
        cmdMoreData = Btn(Frame4, "cmdMoreData", "Calculation details", 8, 424, 150)
        ' errors and warnings
        fraMessages = Place(New GroupBox, Me, "fraMessages", "Messages", 884, 494, 312, 212)
        lbl_lstErrors = Lbl(fraMessages, "lbl_lstErrors", "Errors", 8, 16, 280)
        lstErrors = Lst(fraMessages, "lstErrors", 8, 32, 296, 70)
        Lbl_LstWarnings = Lbl(fraMessages, "Lbl_LstWarnings", "Warnings", 8, 106, 280)
        lstWarnings = Lst(fraMessages, "lstWarnings", 8, 122, 296, 82)
        Me.Controls.Add(MainMenu1)
        Me.MainMenuStrip = MainMenu1
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
