Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		mSelectedShape = "ALL"
		mReverseOrder = False
		IsInitialising = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		IsInitialising = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
#End Region
	Public WithEvents mnufileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNADSettings As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuprintM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnu_calc As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAppxK As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWebTransverse As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRingStiffenerDesign As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCHSjoints As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuHelp_2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents lstWarnings As System.Windows.Forms.ListBox
	Public WithEvents lstErrors As System.Windows.Forms.ListBox
	Public WithEvents Lbl_LstWarnings As System.Windows.Forms.Label
	Public WithEvents lbl_lstErrors As System.Windows.Forms.Label
	Public WithEvents fraMessages As System.Windows.Forms.GroupBox
	Public WithEvents cmdViewCalcData As System.Windows.Forms.Button
	Public WithEvents _Frame1_2 As System.Windows.Forms.GroupBox
	Public WithEvents lblCapacities_1 As System.Windows.Forms.Label
	Public WithEvents lblCapacities As System.Windows.Forms.Label
	Public WithEvents lblWaveDataError_1 As System.Windows.Forms.Label
	Public WithEvents lblWaveDataError_0 As System.Windows.Forms.Label
	Public WithEvents _Frame1_3 As System.Windows.Forms.GroupBox
	Public WithEvents optManufacture_0 As System.Windows.Forms.RadioButton
	Public WithEvents optManufacture_1 As System.Windows.Forms.RadioButton
	Public WithEvents fraManufacture As System.Windows.Forms.Panel
	Public WithEvents lstSections As System.Windows.Forms.ListBox
	Public WithEvents cmdUserSection As System.Windows.Forms.Button
	Public WithEvents Combo_sect As System.Windows.Forms.ComboBox
	Public WithEvents _lblLine_5 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_19 As System.Windows.Forms.Label
	Public WithEvents lblsection As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_18 As System.Windows.Forms.Label
	Public WithEvents lblGrade As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_22 As System.Windows.Forms.Label
	Public WithEvents lbl_Fy As System.Windows.Forms.Label
	Public WithEvents _Frame1_1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCalcCm As System.Windows.Forms.Button
	Public WithEvents txtCHSinput_0 As System.Windows.Forms.TextBox
	Public WithEvents txtCHSinput_1 As System.Windows.Forms.TextBox
	Public WithEvents _lblLine_4 As System.Windows.Forms.Label
	Public WithEvents _lblLine_3 As System.Windows.Forms.Label
	Public WithEvents _lblGeneral_26 As System.Windows.Forms.Label
	Public WithEvents _lblCHS_0 As System.Windows.Forms.Label
	Public WithEvents _lblCHS_1 As System.Windows.Forms.Label
	Public WithEvents _lblCHS_2 As System.Windows.Forms.Label
	Public WithEvents fraCHSdata As System.Windows.Forms.Panel
	Public WithEvents cmdSN003 As System.Windows.Forms.Button
	Public WithEvents lstSteel As System.Windows.Forms.ListBox
	Public WithEvents optHydro_0 As System.Windows.Forms.RadioButton
	Public WithEvents optHydro_1 As System.Windows.Forms.RadioButton
	Public WithEvents cmdHydroData As System.Windows.Forms.Button
	Public WithEvents fraHydrostatic As System.Windows.Forms.GroupBox
End Class
