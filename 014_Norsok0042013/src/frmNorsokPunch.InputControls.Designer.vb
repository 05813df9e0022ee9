Partial Class frmNorsokPunch
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

    Public WithEvents lbl_brace_f_0 As System.Windows.Forms.Label
    Public WithEvents _lbl_stresses_4 As System.Windows.Forms.Label
    Public WithEvents lbl_chord_f_2 As System.Windows.Forms.Label
    Public WithEvents lbl_chord_f_1 As System.Windows.Forms.Label
    Public WithEvents lbl_chord_f_0 As System.Windows.Forms.Label
    Public WithEvents _lbl_stresses_3 As System.Windows.Forms.Label
    Public WithEvents _lbl_stresses_2 As System.Windows.Forms.Label
    Public WithEvents _lbl_stresses_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_stresses_0 As System.Windows.Forms.Label
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents txtInput_4 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_5 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_6 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_10 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_11 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_12 As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents fraLoading As System.Windows.Forms.GroupBox
    Public WithEvents txtInput_15 As System.Windows.Forms.TextBox
    Public WithEvents chkchordCan As System.Windows.Forms.CheckBox
    Public WithEvents optJoint_3 As System.Windows.Forms.RadioButton
    Public WithEvents optJoint_0 As System.Windows.Forms.RadioButton
    Public WithEvents optJoint_1 As System.Windows.Forms.RadioButton
    Public WithEvents optJoint_2 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtInput_0 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_1 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_2 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_7 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_8 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_9 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_13 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_14 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_3 As System.Windows.Forms.TextBox
    Public WithEvents Pic_geom As System.Windows.Forms.PictureBox
#End Region
End Class
