Namespace AISC_360_16_10
Partial Class frmTorsionDev
     Inherits System.Windows.Forms.Form

    Public WithEvents _mnuHelp_2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents lstErrors As System.Windows.Forms.ListBox
    Public WithEvents lstWarnings As System.Windows.Forms.ListBox
    Public WithEvents lbl_lstErrors As System.Windows.Forms.Label
    Public WithEvents Lbl_LstWarnings As System.Windows.Forms.Label
    Public WithEvents fraMessages As System.Windows.Forms.GroupBox
    Public WithEvents cmdViewSection As System.Windows.Forms.Button
    Public WithEvents cmdDisplaySectProps As System.Windows.Forms.Button
    Public WithEvents cboSectionFile As System.Windows.Forms.ComboBox
    Public WithEvents _lblLine_5 As System.Windows.Forms.Label
    Public WithEvents _lblLine_4 As System.Windows.Forms.Label
    Public WithEvents Lbl_sec_data_19 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents lblsection As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents lblGrade As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents lbl_Fy As System.Windows.Forms.Label
    Public WithEvents lstSteel As System.Windows.Forms.ListBox
    Public WithEvents optUnits_1 As System.Windows.Forms.RadioButton
    Public WithEvents optUnits_0 As System.Windows.Forms.RadioButton
    Public WithEvents txtInput_0 As System.Windows.Forms.TextBox
    Public WithEvents txt_Lb_LTB As System.Windows.Forms.TextBox
    Public WithEvents lstSteelGrade As System.Windows.Forms.ListBox
    Public WithEvents txt_Fy As System.Windows.Forms.TextBox
    Public WithEvents cmdReset As System.Windows.Forms.Button
    Public WithEvents _lblLine_3 As System.Windows.Forms.Label
    Public WithEvents _lblLine_2 As System.Windows.Forms.Label
    Public WithEvents _lblLine_1 As System.Windows.Forms.Label
    Public WithEvents _lblLine_0 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents imgShape_0 As System.Windows.Forms.PictureBox
    Public WithEvents imgShape_1 As System.Windows.Forms.PictureBox
    Public WithEvents imgShape_3 As System.Windows.Forms.PictureBox
    Public WithEvents imgShape_2 As System.Windows.Forms.PictureBox
    Public WithEvents lblGeneral_0 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_3 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_4 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_7 As System.Windows.Forms.Label
    Public WithEvents lblBeamLength As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_1 As System.Windows.Forms.Label
    Public WithEvents lbl_Fy_set As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
End Class
End Namespace
