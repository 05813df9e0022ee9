Partial Class frmMain
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents txtEndStopDistance As System.Windows.Forms.TextBox
	Public WithEvents optFlangeTaper As System.Windows.Forms.RadioButton
	Public WithEvents optFlangeParallel As System.Windows.Forms.RadioButton
	Public WithEvents fraFlanges As System.Windows.Forms.GroupBox
	Public WithEvents lstSections As System.Windows.Forms.ListBox
	Public WithEvents Combo_sect As System.Windows.Forms.ComboBox
	Public WithEvents txtSpan1 As System.Windows.Forms.TextBox
	Public WithEvents txtSpan2 As System.Windows.Forms.TextBox
	Public WithEvents txtSpan1_K_LTB As System.Windows.Forms.TextBox
	Public WithEvents chkEndStop As System.Windows.Forms.CheckBox
	Public WithEvents picSpanCant As System.Windows.Forms.PictureBox
	Public WithEvents picSpanSS As System.Windows.Forms.PictureBox
	Public WithEvents optSpanSimple As System.Windows.Forms.RadioButton
	Public WithEvents optSpanCantilever As System.Windows.Forms.RadioButton
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents txtFy As System.Windows.Forms.TextBox
	Public WithEvents txtWheelDistance As System.Windows.Forms.TextBox
	Public WithEvents txtHoistVelocity As System.Windows.Forms.TextBox
	Public WithEvents cboHoistClass As System.Windows.Forms.ComboBox
	Public WithEvents txtWheelCentres As System.Windows.Forms.TextBox
	Public WithEvents txtTrolleyWeight As System.Windows.Forms.TextBox
	Public WithEvents txtSWL As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents lblSection As System.Windows.Forms.Label
	Public WithEvents lblNotes As System.Windows.Forms.Label
	Public WithEvents lblPassFail_7_5_2 As System.Windows.Forms.Label
	Public WithEvents lblPassFail_7_5_1 As System.Windows.Forms.Label
	Public WithEvents lblIR24 As System.Windows.Forms.Label
	Public WithEvents lblIR23 As System.Windows.Forms.Label
	Public WithEvents lblIR22 As System.Windows.Forms.Label
	Public WithEvents lblIR21 As System.Windows.Forms.Label
	Public WithEvents lblIR20 As System.Windows.Forms.Label
	Public WithEvents lblPassFail_end_A_1 As System.Windows.Forms.Label
	Public WithEvents lblIR14 As System.Windows.Forms.Label
	Public WithEvents lblIR13 As System.Windows.Forms.Label
	Public WithEvents lblIR12 As System.Windows.Forms.Label
	Public WithEvents lblIR11 As System.Windows.Forms.Label
	Public WithEvents lblPassFail_span_A_1 As System.Windows.Forms.Label
	Public WithEvents lblIR10 As System.Windows.Forms.Label
	Public WithEvents lblIR9 As System.Windows.Forms.Label
	Public WithEvents lblIR8 As System.Windows.Forms.Label
	Public WithEvents lblIR7 As System.Windows.Forms.Label
	Public WithEvents lblIR6 As System.Windows.Forms.Label
	Public WithEvents lblPassFail_end_6_7 As System.Windows.Forms.Label
	Public WithEvents lblIR5 As System.Windows.Forms.Label
	Public WithEvents lblIR4 As System.Windows.Forms.Label
	Public WithEvents lblPassFail_span_6_7 As System.Windows.Forms.Label
	Public WithEvents lblIR3 As System.Windows.Forms.Label
	Public WithEvents lblIR2 As System.Windows.Forms.Label
	Public WithEvents lblIR1 As System.Windows.Forms.Label
	Public WithEvents lblResults9 As System.Windows.Forms.Label
#End Region 
End Class
