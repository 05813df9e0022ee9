Partial Class frmMain
	Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		mSelectedShape = "ALL"
		mReverseOrder = False
		mClient = Nothing
		IsInitializing = True
		InitializeComponent()
		IsInitializing = False
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuFile_5 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuprintM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnu_calc As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDent As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuBoltPrying As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuDeflection As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAngleSection As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuAPIpunch As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuHelp_2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents cmdMoreData As System.Windows.Forms.Button
	Public WithEvents lstErrors As System.Windows.Forms.ListBox
	Public WithEvents lstWarnings As System.Windows.Forms.ListBox
	Public WithEvents lbl_lstErrors As System.Windows.Forms.Label
	Public WithEvents Lbl_LstWarnings As System.Windows.Forms.Label
	Public WithEvents fraMessages As System.Windows.Forms.GroupBox
	Public WithEvents lbl_res_4 As System.Windows.Forms.Label
	Public WithEvents lbl_res_5 As System.Windows.Forms.Label
	Public WithEvents lbl_res_7 As System.Windows.Forms.Label
	Public WithEvents lbl_res_8 As System.Windows.Forms.Label
	Public WithEvents lbl_res_9 As System.Windows.Forms.Label
	Public WithEvents lbl_res_10 As System.Windows.Forms.Label
	Public WithEvents lbl_res_1 As System.Windows.Forms.Label
	Public WithEvents lbl_res_2 As System.Windows.Forms.Label
	Public WithEvents lbl_res_3 As System.Windows.Forms.Label
	Public WithEvents lbl_res_6 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_4 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_3 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_2 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_1 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_0 As System.Windows.Forms.Label
	Public WithEvents lblPass_Fail_4 As System.Windows.Forms.Label
	Public WithEvents lblPass_Fail_3 As System.Windows.Forms.Label
	Public WithEvents lblShear_3 As System.Windows.Forms.Label
	Public WithEvents lblShear_4 As System.Windows.Forms.Label
	Public WithEvents lblPass_Fail_0 As System.Windows.Forms.Label
	Public WithEvents lblPass_Fail_1 As System.Windows.Forms.Label
	Public WithEvents lblPass_Fail_2 As System.Windows.Forms.Label
	Public WithEvents lblShear_0 As System.Windows.Forms.Label
	Public WithEvents lblShear_2 As System.Windows.Forms.Label
	Public WithEvents lblShear_1 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_9 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_8 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_7 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_6 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_5 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_14 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_13 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_12 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_11 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_10 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_19 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_18 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_17 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_16 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_15 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_20 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_21 As System.Windows.Forms.Label
	Public WithEvents lblCodeCheck_22 As System.Windows.Forms.Label
End Class
