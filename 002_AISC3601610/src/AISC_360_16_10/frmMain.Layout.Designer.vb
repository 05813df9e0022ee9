Namespace AISC_360_16_10
Partial Class frmMain

    Private components As System.ComponentModel.IContainer
    Private IsInitialising As Boolean
    Private mSectData As cSectionPropertiesData
    Private mchrOmega As String
    Private mchrPhi As String
    Private mSelectedShape As String
    Private mReverseOrder As Boolean
    Private rs As cResizer

    ' Controls the code uses that the first commit never declared: the member inputs (Lb, Lc.x, Lc.y,
    ' P, V), the LRFD/ASD choice, the tools menu and print preview.
    Public WithEvents txtInput_3 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_4 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_5 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_7 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_10 As System.Windows.Forms.TextBox
    Friend WithEvents lblUnits_0 As System.Windows.Forms.Label
    Friend WithEvents lblUnits_1 As System.Windows.Forms.Label
    Friend WithEvents lblUnits_2 As System.Windows.Forms.Label
    Friend WithEvents fraDesign As System.Windows.Forms.Panel
    Public WithEvents optDesign_0 As System.Windows.Forms.RadioButton
    Public WithEvents optDesign_1 As System.Windows.Forms.RadioButton
    Friend WithEvents fraUnits As System.Windows.Forms.Panel
    Friend WithEvents mnuToolsM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog

    ' result grid position inside Frame5
    Private mResultCell As Integer

    Private Function Lbl(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, Optional ByVal text As String = "") As Label
        Dim l As New Label
        l.Location = New Point(x, y) : l.Size = New Size(w, 16) : l.Text = text
        parent.Controls.Add(l)
        Return l
    End Function

    Private Function Txt(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal caption As String) As TextBox
        If caption <> "" Then Lbl(parent, 8, y + 3, x - 10, caption)
        Dim t As New TextBox
        t.Location = New Point(x, y) : t.Size = New Size(70, 20)
        parent.Controls.Add(t)
        Return t
    End Function

    Private Function Opt(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal text As String) As RadioButton
        Dim o As New RadioButton
        o.Location = New Point(x, y) : o.Size = New Size(w, 18) : o.Text = text
        parent.Controls.Add(o)
        Return o
    End Function

    Private Function Cmd(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal text As String) As Button
        Dim b As New Button
        b.Location = New Point(x, y) : b.Size = New Size(w, 24) : b.Text = text
        parent.Controls.Add(b)
        Return b
    End Function

    ''' <summary>A result value in the next cell of Frame5's three-column grid, with its caption.</summary>
    Private Function Res(ByVal caption As String) As Label
        Dim x As Integer = 8 + (mResultCell Mod 3) * 230, y As Integer = 20 + (mResultCell \ 3) * 17
        mResultCell += 1
        Lbl(Frame5, x, y, 106, caption)
        Return Lbl(Frame5, x + 106, y, 122)
    End Function

    Private Function Mnu(ByVal parent As ToolStripMenuItem, ByVal text As String) As ToolStripMenuItem
        Dim m As New ToolStripMenuItem(text)
        If parent IsNot Nothing Then parent.DropDownItems.Add(m)
        Return m
    End Function

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SuspendLayout()
        Me.Font = New Font("Microsoft Sans Serif", 8.25!)
        Me.ClientSize = New Size(1330, 640)
        Me.Text = "AISC 360-16 / 360-10"
        Me.Name = "frmMain"
        Me.dlgOpen = New OpenFileDialog
        Me.PrintDialog1 = New PrintDialog
        Me.PrintPreviewDialog1 = New PrintPreviewDialog

        ' ---- menus ----
        Me.MainMenu1 = New MenuStrip
        Me.mnuFileM = Mnu(Nothing, "&File")
        Me.mnufileExit = Mnu(mnuFileM, "E&xit")
        Me.mnuprintM = Mnu(Nothing, "&Print")
        Me.mnuPrint = Mnu(mnuprintM, "&Print")
        Me.mnuPrintPreview = Mnu(mnuprintM, "Print pre&view")
        Me.mnuPrintWord = Mnu(mnuprintM, "To MS &Word")
        Me.mnuToolsM = Mnu(Nothing, "&Tools")
        Me.mnuFactors = Mnu(mnuToolsM, "Set " & mchrPhi & " / " & mchrOmega & " factors")
        Me.mnu_calc = Mnu(mnuToolsM, "&Calculator")
        Me.mnuConvert = Mnu(mnuToolsM, "&Units converter")
        Me.mnuTorsionUBChannel = Mnu(mnuToolsM, "Torsion of I and channel sections (DG9)")
        Me.mnuWebCrippling = Mnu(mnuToolsM, "Web crippling (J10)")
        Me.mnuAngleSection = Mnu(mnuToolsM, "Single angle")
        Me.mnuAPIjoints = Mnu(mnuToolsM, "API tubular joints")
        Me.mnuChaptK_joints360_16 = Mnu(mnuToolsM, "Chapter K HSS joints 360-16")
        Me.mnuChaptK_joints_360_10 = Mnu(mnuToolsM, "Chapter K HSS joints 360-10")
        Me.mnuHelpM = Mnu(Nothing, "&Help")
        Me.mnuHelp = Mnu(mnuHelpM, "&Help")
        Me._mnuHelp_2 = New ToolStripSeparator
        Me.mnuHelpM.DropDownItems.Add(Me._mnuHelp_2)
        Me.mnuHelpAbout = Mnu(mnuHelpM, "&About")
        Me.MainMenu1.Items.AddRange(New ToolStripItem() {mnuFileM, mnuprintM, mnuToolsM, mnuHelpM})

        ' ---- section and steel ----
        Me.Frame3 = New GroupBox With {.Text = "Section and steel", .Location = New Point(8, 30), .Size = New Size(300, 600)}
        Me.Combo_sect = New ComboBox With {.Location = New Point(8, 20), .Size = New Size(284, 21), .DropDownStyle = ComboBoxStyle.DropDownList}
        Frame3.Controls.Add(Combo_sect)
        Me.lstSections = New ListBox With {.Location = New Point(8, 46), .Size = New Size(284, 186)}
        Frame3.Controls.Add(lstSections)
        Me.cmdUserSection = Cmd(Frame3, 8, 236, 140, "User section")
        Me.cmdViewSection = Cmd(Frame3, 152, 236, 140, "View section")
        Me.cmdDisplaySectProps = Cmd(Frame3, 8, 264, 140, "Section properties")
        Me.fraRolledWelded = New Panel With {.Location = New Point(152, 262), .Size = New Size(140, 40)}
        Frame3.Controls.Add(fraRolledWelded)
        Me.optManufacture_0 = Opt(fraRolledWelded, 0, 0, 130, "Rolled")
        Me.optManufacture_1 = Opt(fraRolledWelded, 0, 20, 130, "Welded")
        Me.Label23 = Lbl(Frame3, 8, 306, 60, "Section:")
        Me.lblsection = Lbl(Frame3, 70, 306, 222)
        Me.Label26 = Lbl(Frame3, 8, 324, 60, "Shape:")
        Me.Lbl_sec_data_19 = Lbl(Frame3, 70, 324, 222)
        Me._lblLine_4 = Lbl(Frame3, 8, 344, 284) : _lblLine_4.BorderStyle = BorderStyle.Fixed3D : _lblLine_4.Height = 2
        Me.lstSteel = New ListBox With {.Location = New Point(8, 352), .Size = New Size(140, 160)}
        Frame3.Controls.Add(lstSteel)
        Me.Label30 = Lbl(Frame3, 152, 352, 50, "Grade:")
        Me.lblGrade = Lbl(Frame3, 204, 352, 88)
        Lbl(Frame3, 152, 372, 50, "Fy:")
        Me.lbl_Fy = Lbl(Frame3, 204, 372, 88)
        Me._lblLine_5 = Lbl(Frame3, 8, 516, 284) : _lblLine_5.BorderStyle = BorderStyle.Fixed3D : _lblLine_5.Height = 2
        Me.fraSingleSymBendingC = New GroupBox With {.Text = "Singly symmetric I: flange in compression", .Location = New Point(8, 522), .Size = New Size(284, 66)}
        Frame3.Controls.Add(fraSingleSymBendingC)
        Me.optBendingFlange_0 = Opt(fraSingleSymBendingC, 8, 18, 260, "Flange 1 (top)")
        Me.optBendingFlange_1 = Opt(fraSingleSymBendingC, 8, 40, 260, "Flange 2 (bottom)")

        ' ---- member, loads and options ----
        Me.Frame4 = New GroupBox With {.Text = "Member and loads", .Location = New Point(314, 30), .Size = New Size(300, 600)}
        Me.Panel2 = New Panel With {.Location = New Point(8, 16), .Size = New Size(284, 22)}
        Frame4.Controls.Add(Panel2)
        Me.Label5 = Lbl(Panel2, 0, 3, 50, "Spec:")
        Me.optSpec_1 = Opt(Panel2, 52, 2, 110, "AISC 360-16")
        Me.optSpec_2 = Opt(Panel2, 164, 2, 110, "AISC 360-10")
        Me.fraDesign = New Panel With {.Location = New Point(8, 40), .Size = New Size(284, 22)}
        Frame4.Controls.Add(fraDesign)
        Me.optDesign_0 = Opt(fraDesign, 52, 2, 110, "LRFD")
        Me.optDesign_1 = Opt(fraDesign, 164, 2, 110, "ASD")
        Me.fraUnits = New Panel With {.Location = New Point(8, 64), .Size = New Size(284, 22)}
        Frame4.Controls.Add(fraUnits)
        Me.optUnits_0 = Opt(fraUnits, 52, 2, 110, "US (ft, kip)")
        Me.optUnits_1 = Opt(fraUnits, 164, 2, 110, "SI (m, kN)")
        Me.txtInput_3 = Txt(Frame4, 150, 94, "Lb  unbraced length")
        Me.txtInput_4 = Txt(Frame4, 150, 118, "Lc.x  col x-x")
        Me.txtInput_5 = Txt(Frame4, 150, 142, "Lc.y  col y-y")
        Me.txt_KzL = Txt(Frame4, 150, 166, "")
        Me.lbl_KzL = Lbl(Frame4, 8, 169, 140, "Lc.z  col z-z (E4.)")
        Me.lblUnits_0 = Lbl(Frame4, 224, 118, 60)
        Me.txtInput_0 = Txt(Frame4, 150, 190, "Cb  (F1-1)")
        Me.cmdGetCb = Cmd(Frame4, 224, 188, 68, "Cb...")
        Me.txtInput_1 = Txt(Frame4, 150, 214, "Cm  (App. 8 B1)")
        Me.Label6 = Lbl(Frame4, 8, 242, 284, "Loads (compression +ve)")
        Me.txtInput_7 = Txt(Frame4, 150, 262, "Pr  axial")
        Me.lblUnits_1 = Lbl(Frame4, 224, 265, 60)
        Me.txtInput_8 = Txt(Frame4, 150, 286, "Mr.x  major moment")
        Me.lblUnits_2 = Lbl(Frame4, 224, 289, 60)
        Me.txtInput_9 = Txt(Frame4, 150, 310, "Mr.y  minor moment")
        Me.txtInput_10 = Txt(Frame4, 150, 334, "Vr  shear (y)")
        Me.txtMz_Torsion = Txt(Frame4, 150, 358, "")
        Me.lblMz_Torsion = Lbl(Frame4, 8, 361, 140, "Tr  torsion (O, [])")
        Me.txtG5_Lv = Txt(Frame4, 150, 382, "")
        Me.lblG5_Lv = Lbl(Frame4, 8, 385, 140, "Lv  (G5, round HSS)")
        Me.cmdMoreData = Cmd(Frame4, 8, 416, 140, "Calculation details")
        Me.cmdBatchAnalysis = Cmd(Frame4, 152, 416, 140, "Batch analysis")
        Me.lblPhiNonstandard = Lbl(Frame4, 8, 446, 284, "Non-standard " & mchrPhi & " / " & mchrOmega & " factors in use")
        Me.lblPhiNonstandard.ForeColor = Color.Red : Me.lblPhiNonstandard.Visible = False
        Me.fraMessages = New GroupBox With {.Text = "Messages", .Location = New Point(8, 466), .Size = New Size(284, 128)}
        Frame4.Controls.Add(fraMessages)
        Me.lbl_lstErrors = Lbl(fraMessages, 8, 16, 130, "Errors")
        Me.Lbl_LstWarnings = Lbl(fraMessages, 144, 16, 130, "Warnings")
        Me.lstErrors = New ListBox With {.Location = New Point(8, 34), .Size = New Size(130, 86), .HorizontalScrollbar = True}
        Me.lstWarnings = New ListBox With {.Location = New Point(144, 34), .Size = New Size(132, 86), .HorizontalScrollbar = True}
        fraMessages.Controls.Add(lstErrors) : fraMessages.Controls.Add(lstWarnings)

        ' ---- results ----
        Me.Frame5 = New GroupBox With {.Text = "Results", .Location = New Point(620, 30), .Size = New Size(700, 600)}
        Me.lbl_res_1 = Res("flange b/t") : Me.lbl_res_2 = Res("  lp / lr") : Me.lbl_res_3 = Res("  class")
        Me.lbl_res_4 = Res("web h/tw") : Me.lbl_res_5 = Res("  lp / lr") : Me.lbl_res_6 = Res("  class")
        Me.lbl_res_7 = Res("Lc.x/rx") : Me.lbl_res_8 = Res("Lc.y/ry") : Me.lbl_res_9 = Res("Fe x / y")
        Me.lbl_res_10 = Res("Fez (E4)") : Me.lbl_res_11 = Res("Fe used") : Me.lbl_res_12 = Res("Fcr")
        Me.lbl_res_13 = Res("Pn") : Me.lbl_res_14 = Res("compression eqn")
        Me.lbl_add_data_1 = Res("Mp") : Me.lbl_add_data_2 = Res("My") : Me.lbl_add_data_3 = Res("Lp")
        Me.lbl_add_data_4 = Res("Lr") : Me.lbl_add_data_5 = Res("rts") : Me.lbl_add_data_6 = Res("flexure x")
        Me.lbl_add_data_7 = Res("flexure y")
        Me.lblPhiOmega_0 = Res("tension") : Me.lblPhiOmega_1 = Res("compression")
        Me.lblPhiOmega_2 = Res("bending") : Me.lblPhiOmega_3 = Res("shear") : Me.lblPhiOmega_4 = Res("torsion")
        Me.lblCodeCheck_0 = Res("Pr") : Me.lblCodeCheck_1 = Res("Pc") : Me.lblCodeCheck_2 = Res("Pr/Pc")
        Me.lblPass_Fail_0 = Res("axial")
        Me.lblCodeCheck_3 = Res("Mr.x (B1)") : Me.lblCodeCheck_4 = Res("Mc.x") : Me.lblCodeCheck_5 = Res("Mr.x/Mc.x")
        Me.lblPass_Fail_1 = Res("bending x")
        Me.lblCodeCheck_6 = Res("Mr.y (B1)") : Me.lblCodeCheck_7 = Res("Mc.y") : Me.lblCodeCheck_8 = Res("Mr.y/Mc.y")
        Me.lblPass_Fail_2 = Res("bending y")
        Me.lblShear_0 = Res("Vr") : Me.lblShear_1 = Res("Vc") : Me.lblShear_2 = Res("Vr/Vc") : Me.lblShear_3 = Res("shear eqn")
        Me.lblPass_Fail_3 = Res("shear")
        Me.lblCodeCheck_9 = Res("Tr") : Me.lblCodeCheck_10 = Res("Tc") : Me.lblCodeCheck_11 = Res("Tr/Tc")
        Me.lblPass_Fail_5 = Res("torsion")
        Me.lblCodeCheck_12 = Res("Pe1.x") : Me.lblCodeCheck_13 = Res("B1.x") : Me.lblCodeCheck_14 = Res("Pe1.y")
        Me.lblCodeCheck_15 = Res("B1.y") : Me.lblCodeCheck_16 = Res("Cb") : Me.lblCodeCheck_17 = Res("Cm")
        Me.lblCodeCheck_18 = Res("combined eqn") : Me.lblCodeCheck_19 = Res("axial term") : Me.lblCodeCheck_20 = Res("moment term")
        Me.lblCodeCheck_21 = Res("combined ratio") : Me.lblPass_Fail_4 = Res("combined")
        Me.lblCodeCheck_22 = Res("specification") : Me.lblCodeCheck_23 = Res("design basis") : Me.lblCodeCheck_24 = Res("units")
        Me.lblMemberStresses_0 = Res("fa") : Me.lblMemberStresses_1 = Res("fbx top") : Me.lblMemberStresses_2 = Res("fbx bottom")
        Me.lblMemberStresses_3 = Res("fby") : Me.lblMemberStresses_4 = Res("fv") : Me.lblMemberStresses_5 = Res("fv torsion")
        Me.lblYieldRatioMax = Res("") : Me.lblStressRatio1 = Frame5.Controls(Frame5.Controls.Count - 2) : lblStressRatio1.Text = "max stress / Fy"
        Me.lblYieldRatioMin = Res("") : Me.lblStressRatio2 = Frame5.Controls(Frame5.Controls.Count - 2) : lblStressRatio2.Text = "min stress / Fy"
        Me.lblYieldRatioShear = Res("") : Me.lblStressRatio3 = Frame5.Controls(Frame5.Controls.Count - 2) : lblStressRatio3.Text = "shear / 0.6Fy"

        Me.Controls.Add(Frame3)
        Me.Controls.Add(Frame4)
        Me.Controls.Add(Frame5)
        Me.Controls.Add(MainMenu1)
        Me.MainMenuStrip = MainMenu1
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
End Namespace
