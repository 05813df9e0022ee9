Partial Class frmAngleSection
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents txtFy As System.Windows.Forms.TextBox
    Public WithEvents lstGrade As System.Windows.Forms.ListBox
	Public WithEvents txtInput_1 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_2 As System.Windows.Forms.TextBox
	Public WithEvents txtInput_7 As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblLine1 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblGen_3 As System.Windows.Forms.Label
	Public WithEvents lblGen_2 As System.Windows.Forms.Label
	Public WithEvents lblGen_1 As System.Windows.Forms.Label
	Public WithEvents lblGen_0 As System.Windows.Forms.Label
	Public WithEvents lblGen_4 As System.Windows.Forms.Label
	Public WithEvents lblGen_5 As System.Windows.Forms.Label
	Public WithEvents lblGen_6 As System.Windows.Forms.Label
	Public WithEvents _lblGen_7 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_0 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_1 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_2 As System.Windows.Forms.Label
	Public WithEvents _lblGen_8 As System.Windows.Forms.Label
	Public WithEvents _lblGen_9 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_3 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_4 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_5 As System.Windows.Forms.Label
	Public WithEvents lblGeneral_6 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_7 As System.Windows.Forms.Label
	Public WithEvents lblSetFy As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents picSection As System.Windows.Forms.PictureBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_10 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_9 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_8 As System.Windows.Forms.Label
    Public WithEvents lblShowFy As System.Windows.Forms.Label
    Public WithEvents lblGrade As System.Windows.Forms.Label
    Public WithEvents lblSection As System.Windows.Forms.Label
#End Region 
End Class
