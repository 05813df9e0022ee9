Partial Class frm_struct
  Inherits System.Windows.Forms.Form

  Public WithEvents mnuFileOpenanode As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuBar As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnu_calc As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnu_exit As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents _mnuHelp_2 As System.Windows.Forms.ToolStripSeparator
  Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
  Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
  Public WithEvents txt_theta As System.Windows.Forms.TextBox
  Public WithEvents chk_anode As System.Windows.Forms.CheckBox
  Public WithEvents txt_dbl_2 As System.Windows.Forms.TextBox
  Public WithEvents txt_dbl_1 As System.Windows.Forms.TextBox
  Public WithEvents opt_orient_1 As System.Windows.Forms.RadioButton
  Public WithEvents opt_orient_0 As System.Windows.Forms.RadioButton
  Public WithEvents Frame2 As System.Windows.Forms.GroupBox
  Public WithEvents txt_dbl_0 As System.Windows.Forms.TextBox
  Public WithEvents opt_a_1 As System.Windows.Forms.RadioButton
  Public WithEvents opt_a_0 As System.Windows.Forms.RadioButton
  Public WithEvents txt_anode_d As System.Windows.Forms.TextBox
  Public WithEvents Label4 As System.Windows.Forms.Label
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents Frame1 As System.Windows.Forms.GroupBox
  Public WithEvents txt_c_2 As System.Windows.Forms.TextBox
  Public WithEvents txt_c_1 As System.Windows.Forms.TextBox
  Public WithEvents txt_c_0 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_7 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_6 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_5 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_4 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_3 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_2 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_1 As System.Windows.Forms.TextBox
  Public WithEvents txt_a_in_0 As System.Windows.Forms.TextBox
  Public WithEvents _lbl_general_13 As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public WithEvents Label6 As System.Windows.Forms.Label
  Public WithEvents _lbl_general_23 As System.Windows.Forms.Label
  Public WithEvents _lbl_general_22 As System.Windows.Forms.Label
  Public WithEvents _lbl_general_21 As System.Windows.Forms.Label
End Class
