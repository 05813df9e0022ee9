Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents lblGeneral_12 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_14 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_15 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_13 As System.Windows.Forms.Label
    Public WithEvents lblGeneral_2 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_1 As System.Windows.Forms.Label
    Public WithEvents lbl_Fy_set As System.Windows.Forms.Label
    Public WithEvents imgShape_0 As System.Windows.Forms.PictureBox
    Public WithEvents _Frame1_0 As System.Windows.Forms.GroupBox
End Class
