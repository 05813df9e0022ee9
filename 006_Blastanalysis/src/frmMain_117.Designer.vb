Partial Class frmMain_117
    Inherits System.Windows.Forms.Form

    Public WithEvents lblVer103_2 As System.Windows.Forms.Label
    Public WithEvents lblVer103_3 As System.Windows.Forms.Label
    Public WithEvents lblVer103_4 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents lblVer103_5 As System.Windows.Forms.Label
    Public WithEvents lblVer103_6 As System.Windows.Forms.Label
    Public WithEvents lblVer103_7 As System.Windows.Forms.Label
    Public WithEvents fraVer1_0_3 As System.Windows.Forms.GroupBox
    Public WithEvents _SSTabBeamDesign_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmdCopyBMD As System.Windows.Forms.Button
    Public WithEvents cmdBMDcaveat As System.Windows.Forms.Button
    Public WithEvents txtCodeCheckIn_12 As System.Windows.Forms.TextBox
    Public WithEvents lblCodeCheckReaction2Min As System.Windows.Forms.Label
    Public WithEvents lblCodeCheckReaction1Min As System.Windows.Forms.Label
    Public WithEvents lblCodeCheckReaction2Max As System.Windows.Forms.Label
    Public WithEvents lblCodeCheckReaction1Max As System.Windows.Forms.Label
    Public WithEvents fracodeCheckReactions As System.Windows.Forms.GroupBox
    Public WithEvents lstErrors As System.Windows.Forms.ListBox
    Public WithEvents lstWarnings As System.Windows.Forms.ListBox
    Public WithEvents lbl_lstErrors As System.Windows.Forms.Label
    Public WithEvents Lbl_LstWarnings As System.Windows.Forms.Label
    Public WithEvents fraMessages As System.Windows.Forms.GroupBox
    Public WithEvents chkAISCphi As System.Windows.Forms.CheckBox
    Public WithEvents cboCodeToUse As System.Windows.Forms.ComboBox
    Public WithEvents txtCodeCheckIn_0 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_1 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_2 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_3 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_4 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_5 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_6 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_7 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_8 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_9 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_10 As System.Windows.Forms.TextBox
    Public WithEvents txtCodeCheckIn_11 As System.Windows.Forms.TextBox
    Public WithEvents hscBMD As System.Windows.Forms.HScrollBar
    Public WithEvents picBMDCursor As System.Windows.Forms.PictureBox
    Public WithEvents picBMD As System.Windows.Forms.PictureBox
    Public WithEvents lblLineBMD_1 As System.Windows.Forms.Label
    Public WithEvents lblLineBMD_0 As System.Windows.Forms.Label
    Public WithEvents lblBMDOut_0 As System.Windows.Forms.Label
    Public WithEvents lblBMDOut_1 As System.Windows.Forms.Label
    Public WithEvents lblBMDOut_2 As System.Windows.Forms.Label
    Public WithEvents _lblBMD_4 As System.Windows.Forms.Label
    Public WithEvents _lblBMD_5 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    'Laid out in the plainest way: each frame's controls in rows, each tab's frames side by side.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSDOFPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSDOFPrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintSDOF = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSDOFtablePrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSDOFtablePrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintSDOFtable = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBeamCheckPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBeamCheckPrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintBeamCheck = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAISCPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAISCPrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAISC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintCodeCheck = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDuctPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDuctPrintPreview = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintDuctility = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuViewDataM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuHelp_2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditM = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.cmdProceed = New System.Windows.Forms.Button
        Me.optLoad_10 = New System.Windows.Forms.RadioButton
        Me.optLoad_9 = New System.Windows.Forms.RadioButton
        Me.optLoad_8 = New System.Windows.Forms.RadioButton
        Me.optLoad_0 = New System.Windows.Forms.RadioButton
        Me.optLoad_1 = New System.Windows.Forms.RadioButton
        Me.optLoad_2 = New System.Windows.Forms.RadioButton
        Me.optLoad_5 = New System.Windows.Forms.RadioButton
        Me.optLoad_4 = New System.Windows.Forms.RadioButton
        Me.optLoad_3 = New System.Windows.Forms.RadioButton
        Me.optLoad_7 = New System.Windows.Forms.RadioButton
        Me.optLoad_6 = New System.Windows.Forms.RadioButton
        Me.optLoad_11 = New System.Windows.Forms.RadioButton
        Me._frageneral_1 = New System.Windows.Forms.GroupBox
        Me.txtUserSDOF_0 = New System.Windows.Forms.TextBox
        Me.txtUserSDOF_1 = New System.Windows.Forms.TextBox
        Me.txtUserSDOF_2 = New System.Windows.Forms.TextBox
        Me.txtUserSDOF_3 = New System.Windows.Forms.TextBox
        Me.txtUserSDOF_4 = New System.Windows.Forms.TextBox
        Me.cmdUserSDOF = New System.Windows.Forms.Button
        Me.txtUserSDOF_5 = New System.Windows.Forms.TextBox
        Me._lblUserSDOF_0 = New System.Windows.Forms.Label
        Me._lblUserSDOF_1 = New System.Windows.Forms.Label
        Me._lblUserSDOF_2 = New System.Windows.Forms.Label
        Me._lblUserSDOF_3 = New System.Windows.Forms.Label
        Me._lblUserSDOF_4 = New System.Windows.Forms.Label
        Me.lblUserSDOFerror = New System.Windows.Forms.Label
        Me._lblUserSDOF_5 = New System.Windows.Forms.Label
        Me.fraUserSDOF = New System.Windows.Forms.GroupBox
        Me.txtLoadF_5 = New System.Windows.Forms.TextBox
        Me.txtLoadT_5 = New System.Windows.Forms.TextBox
        Me.txtLoadF_4 = New System.Windows.Forms.TextBox
        Me.txtLoadT_4 = New System.Windows.Forms.TextBox
        Me.txtLoadT_1 = New System.Windows.Forms.TextBox
        Me.txtLoadF_1 = New System.Windows.Forms.TextBox
        Me.txtLoadT_2 = New System.Windows.Forms.TextBox
        Me.txtLoadF_2 = New System.Windows.Forms.TextBox
        Me.txtLoadT_3 = New System.Windows.Forms.TextBox
        Me.txtLoadF_3 = New System.Windows.Forms.TextBox
        Me.cmdLoadingHistory = New System.Windows.Forms.Button
        Me._lblLoad_7 = New System.Windows.Forms.Label
        Me._lblLoad_0 = New System.Windows.Forms.Label
        Me._lblLoad_1 = New System.Windows.Forms.Label
        Me._lblLoad_2 = New System.Windows.Forms.Label
        Me._lblLoad_3 = New System.Windows.Forms.Label
        Me._lblLoad_4 = New System.Windows.Forms.Label
        Me._lblLoad_5 = New System.Windows.Forms.Label
        Me._lblLoad_6 = New System.Windows.Forms.Label
        Me.lblProceed = New System.Windows.Forms.Label
        Me.lblErrorLoading = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lblErrorProceed = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me._frageneral_0 = New System.Windows.Forms.GroupBox
        Me.SSTabMain_TabPage0 = New System.Windows.Forms.TabPage
        Me.optMass_3 = New System.Windows.Forms.RadioButton
        Me.optMass_0 = New System.Windows.Forms.RadioButton
        Me.optMass_1 = New System.Windows.Forms.RadioButton
        Me.optMass_2 = New System.Windows.Forms.RadioButton
        Me._frageneral_3 = New System.Windows.Forms.GroupBox
        Me.cmdApplyStructureData = New System.Windows.Forms.Button
        Me.picSection = New System.Windows.Forms.PictureBox
        Me.lblSectProp_10 = New System.Windows.Forms.Label
        Me.lblSectProp_9 = New System.Windows.Forms.Label
        Me.lblSectProp_3 = New System.Windows.Forms.Label
        Me.lblSectProp_0 = New System.Windows.Forms.Label
        Me.lblSectProp_2 = New System.Windows.Forms.Label
        Me.lblSectProp_1 = New System.Windows.Forms.Label
        Me.lblSectProp_4 = New System.Windows.Forms.Label
        Me.lblSectProp_5 = New System.Windows.Forms.Label
        Me.lblSectProp_6 = New System.Windows.Forms.Label
        Me.lblSectProp_7 = New System.Windows.Forms.Label
        Me.lblSectProp_8 = New System.Windows.Forms.Label
        Me._frageneral_5 = New System.Windows.Forms.GroupBox
        Me.txtStructure_4 = New System.Windows.Forms.TextBox
        Me.txtStructure_3 = New System.Windows.Forms.TextBox
        Me.txtStructure_0 = New System.Windows.Forms.TextBox
        Me.txtStructure_1 = New System.Windows.Forms.TextBox
        Me._lblStructure_8 = New System.Windows.Forms.Label
        Me._lblStructure_6 = New System.Windows.Forms.Label
        Me._lblStructure_0 = New System.Windows.Forms.Label
        Me._lblStructure_1 = New System.Windows.Forms.Label
        Me._lblStructure_2 = New System.Windows.Forms.Label
        Me._frageneral_2 = New System.Windows.Forms.GroupBox
        Me.optGravityEffect_2 = New System.Windows.Forms.RadioButton
        Me.optGravityEffect_1 = New System.Windows.Forms.RadioButton
        Me.optGravityEffect_0 = New System.Windows.Forms.RadioButton
        Me._frageneral_4 = New System.Windows.Forms.GroupBox
        Me.cmdHelp_Fy = New System.Windows.Forms.Button
        Me.cboSection = New System.Windows.Forms.ComboBox
        Me.lstSections = New System.Windows.Forms.ListBox
        Me.cmdApplySectionData_0 = New System.Windows.Forms.Button
        Me.chkAddCoverPlate_0 = New System.Windows.Forms.CheckBox
        Me.txtFy_0 = New System.Windows.Forms.TextBox
        Me.chkStrainEffects_0 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._lblgeneral_2 = New System.Windows.Forms.Label
        Me._frageneral_7 = New System.Windows.Forms.GroupBox
        Me._SSTabSection_TabPage0 = New System.Windows.Forms.TabPage
        Me.cmdApplySectionData_1 = New System.Windows.Forms.Button
        Me.chkAddCoverPlate_1 = New System.Windows.Forms.CheckBox
        Me.txtFy_1 = New System.Windows.Forms.TextBox
        Me.chkStrainEffects_1 = New System.Windows.Forms.CheckBox
        Me._lblSect_4 = New System.Windows.Forms.Label
        Me._lblSect_3 = New System.Windows.Forms.Label
        Me._lblSect_2 = New System.Windows.Forms.Label
        Me._lblSect_1 = New System.Windows.Forms.Label
        Me._lblSect_0 = New System.Windows.Forms.Label
        Me._lblgeneral_3 = New System.Windows.Forms.Label
        Me._frageneral_6 = New System.Windows.Forms.GroupBox
        Me._SSTabSection_TabPage1 = New System.Windows.Forms.TabPage
        Me.lblgeneral_0 = New System.Windows.Forms.Label
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me._lblgeneral_1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._frageneral_8 = New System.Windows.Forms.GroupBox
        Me._SSTabSection_TabPage2 = New System.Windows.Forms.TabPage
        Me.SSTabSection = New System.Windows.Forms.TabControl
        Me.lblErrorStructure = New System.Windows.Forms.Label
        Me._frageneral_9 = New System.Windows.Forms.GroupBox
        Me.SSTabMain_TabPage1 = New System.Windows.Forms.TabPage
        Me.lblResultsSection_0 = New System.Windows.Forms.Label
        Me.lblResultsSection_1 = New System.Windows.Forms.Label
        Me.lblResultsSection_2 = New System.Windows.Forms.Label
        Me.lblResultsSection_3 = New System.Windows.Forms.Label
        Me.lblResultsSection_4 = New System.Windows.Forms.Label
        Me.lblResultsSection_5 = New System.Windows.Forms.Label
        Me.fraSectionData = New System.Windows.Forms.GroupBox
        Me.lblResultsGen_0 = New System.Windows.Forms.Label
        Me.lblResultsGen_1 = New System.Windows.Forms.Label
        Me.lblResultsGen_2 = New System.Windows.Forms.Label
        Me.lblResultsGen_3 = New System.Windows.Forms.Label
        Me.lblResultsGen_4 = New System.Windows.Forms.Label
        Me.lblResultsGen_5 = New System.Windows.Forms.Label
        Me.lblResultsGen_6 = New System.Windows.Forms.Label
        Me.lblResultsGen_7 = New System.Windows.Forms.Label
        Me.lblResultsGen_8 = New System.Windows.Forms.Label
        Me.lblResultsGen_9 = New System.Windows.Forms.Label
        Me.lblResultsGen_10 = New System.Windows.Forms.Label
        Me.lblResultsGen_11 = New System.Windows.Forms.Label
        Me.lblResultsGen_12 = New System.Windows.Forms.Label
        Me.lblResultsGen_13 = New System.Windows.Forms.Label
        Me.fraStructureData = New System.Windows.Forms.GroupBox
        Me.lblResultsText_12 = New System.Windows.Forms.Label
        Me.lblResultsText_11 = New System.Windows.Forms.Label
        Me.lblResultsText_10 = New System.Windows.Forms.Label
        Me.lblResultsText_0 = New System.Windows.Forms.Label
        Me.lblResultsText_1 = New System.Windows.Forms.Label
        Me.lblResultsText_2 = New System.Windows.Forms.Label
        Me.lblResultsText_3 = New System.Windows.Forms.Label
        Me.lblResultsText_4 = New System.Windows.Forms.Label
        Me.lblResultsText_5 = New System.Windows.Forms.Label
        Me.lblResultsText_6 = New System.Windows.Forms.Label
        Me.lblResultsText_7 = New System.Windows.Forms.Label
        Me.lblResultsText_8 = New System.Windows.Forms.Label
        Me.lblResultsText_9 = New System.Windows.Forms.Label
        Me.fraResponseData = New System.Windows.Forms.GroupBox
        Me.txtDisplayResults = New System.Windows.Forms.RichTextBox
        Me.cmdPlotDLF = New System.Windows.Forms.Button
        Me.cmdViewCalcDetails = New System.Windows.Forms.Button
        Me.SSTabMain_TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdCopyResult = New System.Windows.Forms.Button
        Me.cmdCopyForce = New System.Windows.Forms.Button
        Me.cboPlot = New System.Windows.Forms.ComboBox
        Me.fraPlots = New System.Windows.Forms.Panel
        Me.SSTabMain_TabPage3 = New System.Windows.Forms.TabPage
        Me.chkBeamCheckPhi = New System.Windows.Forms.CheckBox
        Me.txtBeamCheckFy = New System.Windows.Forms.TextBox
        Me.cmdBeamcheckviewCalcDetails = New System.Windows.Forms.Button
        Me.cboBeamShearCheck = New System.Windows.Forms.ComboBox
        Me.cmdCheckBeamShear = New System.Windows.Forms.Button
        Me.lstCapacity = New System.Windows.Forms.ListBox
        Me.cmdViewDuctility = New System.Windows.Forms.Button
        Me.cmdRunDuctility = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblCodeClause_6 = New System.Windows.Forms.Label
        Me.lblCodeOut_6 = New System.Windows.Forms.Label
        Me.lblPassFail_6 = New System.Windows.Forms.Label
        Me.lblPassFail_5 = New System.Windows.Forms.Label
        Me.lblPassFail_4 = New System.Windows.Forms.Label
        Me.lblCodeOut_5 = New System.Windows.Forms.Label
        Me.lblCodeClause_4 = New System.Windows.Forms.Label
        Me.lblCodeClause_5 = New System.Windows.Forms.Label
        Me.lblCodeOut_4 = New System.Windows.Forms.Label
        Me.fraDuctilityCheck = New System.Windows.Forms.Panel
        Me.lblBeamTabBlastUP = New System.Windows.Forms.Label
        Me.lblLine = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblVer103_9 = New System.Windows.Forms.Label
        Me.lblVer103_8 = New System.Windows.Forms.Label
        Me.lblPassFailBeamShear_1 = New System.Windows.Forms.Label
        Me.lblPassFailBeamShear_0 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblBeamCheckTitle = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblVer103_0 = New System.Windows.Forms.Label
        Me.lblVer103_1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblVer103_h_0 = New System.Windows.Forms.Label
        Me.lblVer103_h_1 = New System.Windows.Forms.Label
        Me.lblVer103_h_2 = New System.Windows.Forms.Label
        Me._lblBMD_6 = New System.Windows.Forms.Label
        Me.fraBMD = New System.Windows.Forms.GroupBox
        Me.cmdRunCodeCheck = New System.Windows.Forms.Button
        Me.cmdViewCodeCheck = New System.Windows.Forms.Button
        Me.lblPassFail_3 = New System.Windows.Forms.Label
        Me.lblPassFail_2 = New System.Windows.Forms.Label
        Me.lblPassFail_1 = New System.Windows.Forms.Label
        Me.lblPassFail_0 = New System.Windows.Forms.Label
        Me.lblCodeOut_3 = New System.Windows.Forms.Label
        Me.lblCodeOut_2 = New System.Windows.Forms.Label
        Me.lblCodeOut_1 = New System.Windows.Forms.Label
        Me.lblCodeOut_0 = New System.Windows.Forms.Label
        Me.lblCodeClause_0 = New System.Windows.Forms.Label
        Me.lblCodeClause_1 = New System.Windows.Forms.Label
        Me.lblCodeClause_2 = New System.Windows.Forms.Label
        Me.lblCodeClause_3 = New System.Windows.Forms.Label
        Me.fraCodeCheck = New System.Windows.Forms.GroupBox
        Me.lbl5950In_12 = New System.Windows.Forms.Label
        Me._lblgeneral_5 = New System.Windows.Forms.Label
        Me.lblCodeError = New System.Windows.Forms.Label
        Me.lblCodeWarning = New System.Windows.Forms.Label
        Me.lbl5950In_0 = New System.Windows.Forms.Label
        Me.lbl5950In_1 = New System.Windows.Forms.Label
        Me.lbl5950In_2 = New System.Windows.Forms.Label
        Me.lbl5950In_3 = New System.Windows.Forms.Label
        Me.lbl5950In_4 = New System.Windows.Forms.Label
        Me.lbl5950In_5 = New System.Windows.Forms.Label
        Me.lbl5950In_6 = New System.Windows.Forms.Label
        Me.lbl5950In_7 = New System.Windows.Forms.Label
        Me.lbl5950In_8 = New System.Windows.Forms.Label
        Me.lbl5950In_9 = New System.Windows.Forms.Label
        Me.lbl5950In_10 = New System.Windows.Forms.Label
        Me.lbl5950In_11 = New System.Windows.Forms.Label
        Me.lblWarningResponse = New System.Windows.Forms.Label
        Me.fraBS5950 = New System.Windows.Forms.GroupBox
        Me._SSTabBeamDesign_TabPage1 = New System.Windows.Forms.TabPage
        Me.SSTabBeamDesign = New System.Windows.Forms.TabControl
        Me.SSTabMain_TabPage4 = New System.Windows.Forms.TabPage
        Me.SSTabMain = New System.Windows.Forms.TabControl
        Me.dlgPrintPreview = New System.Windows.Forms.PrintPreviewDialog
        Me.mnuSDOFMSWord = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSDOFtableMSWord = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBeamcheckMSWord = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDuctMSWord = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAISCMSWord = New System.Windows.Forms.ToolStripMenuItem
        Me.grdSDOF = New System.Windows.Forms.DataGridView
        Me.lblX_1 = New System.Windows.Forms.Label
        Me.lblY_1 = New System.Windows.Forms.Label
        Me.lblY_0 = New System.Windows.Forms.Label
        Me.lblX_0 = New System.Windows.Forms.Label
        Me._lblgeneral_4 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.optF_Useforce = New System.Windows.Forms.RadioButton
        Me.optF_Useblast = New System.Windows.Forms.RadioButton
        Me.pnlForce = New System.Windows.Forms.Panel
        Me.txtForceT = New System.Windows.Forms.TextBox
        Me.lblForceT = New System.Windows.Forms.Label
        Me.txtForceF = New System.Windows.Forms.TextBox
        Me.lblForceF = New System.Windows.Forms.Label
        Me.lblSDOFperiod = New System.Windows.Forms.Label
        Me.lblForcingWarning = New System.Windows.Forms.Label
        Me.lblResultsText_13 = New System.Windows.Forms.Label
        Me.lblVer103_2 = New System.Windows.Forms.Label
        Me.lblVer103_3 = New System.Windows.Forms.Label
        Me.lblVer103_4 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblVer103_5 = New System.Windows.Forms.Label
        Me.lblVer103_6 = New System.Windows.Forms.Label
        Me.lblVer103_7 = New System.Windows.Forms.Label
        Me.fraVer1_0_3 = New System.Windows.Forms.GroupBox
        Me._SSTabBeamDesign_TabPage0 = New System.Windows.Forms.TabPage
        Me.cmdCopyBMD = New System.Windows.Forms.Button
        Me.cmdBMDcaveat = New System.Windows.Forms.Button
        Me.txtCodeCheckIn_12 = New System.Windows.Forms.TextBox
        Me.lblCodeCheckReaction2Min = New System.Windows.Forms.Label
        Me.lblCodeCheckReaction1Min = New System.Windows.Forms.Label
        Me.lblCodeCheckReaction2Max = New System.Windows.Forms.Label
        Me.lblCodeCheckReaction1Max = New System.Windows.Forms.Label
        Me.fracodeCheckReactions = New System.Windows.Forms.GroupBox
        Me.lstErrors = New System.Windows.Forms.ListBox
        Me.lstWarnings = New System.Windows.Forms.ListBox
        Me.lbl_lstErrors = New System.Windows.Forms.Label
        Me.Lbl_LstWarnings = New System.Windows.Forms.Label
        Me.fraMessages = New System.Windows.Forms.GroupBox
        Me.chkAISCphi = New System.Windows.Forms.CheckBox
        Me.cboCodeToUse = New System.Windows.Forms.ComboBox
        Me.txtCodeCheckIn_0 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_1 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_2 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_3 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_4 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_5 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_6 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_7 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_8 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_9 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_10 = New System.Windows.Forms.TextBox
        Me.txtCodeCheckIn_11 = New System.Windows.Forms.TextBox
        Me.hscBMD = New System.Windows.Forms.HScrollBar
        Me.picBMDCursor = New System.Windows.Forms.PictureBox
        Me.picBMD = New System.Windows.Forms.PictureBox
        Me.lblLineBMD_1 = New System.Windows.Forms.Label
        Me.lblLineBMD_0 = New System.Windows.Forms.Label
        Me.lblBMDOut_0 = New System.Windows.Forms.Label
        Me.lblBMDOut_1 = New System.Windows.Forms.Label
        Me.lblBMDOut_2 = New System.Windows.Forms.Label
        Me._lblBMD_4 = New System.Windows.Forms.Label
        Me._lblBMD_5 = New System.Windows.Forms.Label
        Me.picLoadHistory = New System.Windows.Forms.PictureBox
        Me.picResults_0 = New System.Windows.Forms.PictureBox
        Me.picResults_1 = New System.Windows.Forms.PictureBox
        Me.txtSection_4 = New System.Windows.Forms.TextBox
        Me.txtSection_3 = New System.Windows.Forms.TextBox
        Me.txtSection_2 = New System.Windows.Forms.TextBox
        Me.txtSection_1 = New System.Windows.Forms.TextBox
        Me.txtSection_0 = New System.Windows.Forms.TextBox
        Me.txtcoverPlate_0 = New System.Windows.Forms.TextBox
        Me.txtcoverPlate_1 = New System.Windows.Forms.TextBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.SSTabMain.Controls.Add(Me.SSTabMain_TabPage0) : Me.SSTabMain_TabPage0.Text = "Loading"
        Me.SSTabMain.Controls.Add(Me.SSTabMain_TabPage1) : Me.SSTabMain_TabPage1.Text = "Structure"
        Me.SSTabMain.Controls.Add(Me.SSTabMain_TabPage2) : Me.SSTabMain_TabPage2.Text = "Results"
        Me.SSTabMain.Controls.Add(Me.SSTabMain_TabPage3) : Me.SSTabMain_TabPage3.Text = "Plots"
        Me.SSTabMain.Controls.Add(Me.SSTabMain_TabPage4) : Me.SSTabMain_TabPage4.Text = "Beam design"
        Me.SSTabSection.Controls.Add(Me._SSTabSection_TabPage0) : Me._SSTabSection_TabPage0.Text = "Section from file"
        Me.SSTabSection.Controls.Add(Me._SSTabSection_TabPage1) : Me._SSTabSection_TabPage1.Text = "User section"
        Me.SSTabSection.Controls.Add(Me._SSTabSection_TabPage2) : Me._SSTabSection_TabPage2.Text = "Cover plate"
        Me.SSTabBeamDesign.Controls.Add(Me._SSTabBeamDesign_TabPage0) : Me._SSTabBeamDesign_TabPage0.Text = "BMD, code check"
        Me.SSTabBeamDesign.Controls.Add(Me._SSTabBeamDesign_TabPage1) : Me._SSTabBeamDesign_TabPage1.Text = "Beam check"
        Place(Me.optLoad_0, "optLoad_0", Me._frageneral_1, "Pin-pin, UDL", 6, 18, 190, 20)
        Place(Me.optLoad_1, "optLoad_1", Me._frageneral_1, "Pin-pin, central load", 6, 42, 190, 20)
        Place(Me.optLoad_2, "optLoad_2", Me._frageneral_1, "Pin-pin, third point loads", 6, 66, 190, 20)
        Place(Me.optLoad_3, "optLoad_3", Me._frageneral_1, "Pin-fixed, UDL", 6, 90, 190, 20)
        Place(Me.optLoad_4, "optLoad_4", Me._frageneral_1, "Pin-fixed, central load", 6, 114, 190, 20)
        Place(Me.optLoad_5, "optLoad_5", Me._frageneral_1, "Pin-fixed, third point loads", 6, 138, 190, 20)
        Place(Me.optLoad_6, "optLoad_6", Me._frageneral_1, "Fixed-fixed, UDL", 6, 162, 190, 20)
        Place(Me.optLoad_7, "optLoad_7", Me._frageneral_1, "Fixed-fixed, central load", 6, 186, 190, 20)
        Place(Me.optLoad_8, "optLoad_8", Me._frageneral_1, "Fixed-fixed, third point loads", 6, 210, 190, 20)
        Place(Me.optLoad_9, "optLoad_9", Me._frageneral_1, "Cantilever, end load", 6, 234, 190, 20)
        Place(Me.optLoad_10, "optLoad_10", Me._frageneral_1, "Cantilever, UDL", 6, 258, 190, 20)
        Place(Me.optLoad_11, "optLoad_11", Me._frageneral_1, "User defined SDOF", 6, 282, 190, 20)
        Place(Me._frageneral_1, "_frageneral_1", Me.SSTabMain_TabPage0, "Supports and loading", 6, 4, 202, 310)
        Place(Me._lblLoad_7, "_lblLoad_7", Me.Frame1, "Total blast force on the beam against time", 6, 18, 300, 17)
        Place(Me.lblProceed, "lblProceed", Me.Frame1, "", 6, 39, 30, 17)
        Place(Me._lblLoad_1, "_lblLoad_1", Me.Frame1, "t (s)", 42, 39, 70, 17)
        Place(Me._lblLoad_2, "_lblLoad_2", Me.Frame1, "F (kN)", 118, 39, 70, 17)
        Place(Me._lblLoad_3, "_lblLoad_3", Me.Frame1, "1", 6, 60, 30, 17)
        Place(Me.txtLoadT_1, "txtLoadT_1", Me.Frame1, "", 42, 60, 70, 20)
        Place(Me.txtLoadF_1, "txtLoadF_1", Me.Frame1, "", 118, 60, 70, 20)
        Place(Me._lblLoad_4, "_lblLoad_4", Me.Frame1, "2", 6, 84, 30, 17)
        Place(Me.txtLoadT_2, "txtLoadT_2", Me.Frame1, "", 42, 84, 70, 20)
        Place(Me.txtLoadF_2, "txtLoadF_2", Me.Frame1, "", 118, 84, 70, 20)
        Place(Me._lblLoad_5, "_lblLoad_5", Me.Frame1, "3", 6, 108, 30, 17)
        Place(Me.txtLoadT_3, "txtLoadT_3", Me.Frame1, "", 42, 108, 70, 20)
        Place(Me.txtLoadF_3, "txtLoadF_3", Me.Frame1, "", 118, 108, 70, 20)
        Place(Me._lblLoad_6, "_lblLoad_6", Me.Frame1, "4", 6, 132, 30, 17)
        Place(Me.txtLoadT_4, "txtLoadT_4", Me.Frame1, "", 42, 132, 70, 20)
        Place(Me.txtLoadF_4, "txtLoadF_4", Me.Frame1, "", 118, 132, 70, 20)
        Place(Me._lblLoad_0, "_lblLoad_0", Me.Frame1, "5", 6, 156, 30, 17)
        Place(Me.txtLoadT_5, "txtLoadT_5", Me.Frame1, "", 42, 156, 70, 20)
        Place(Me.txtLoadF_5, "txtLoadF_5", Me.Frame1, "", 118, 156, 70, 20)
        Place(Me.cmdLoadingHistory, "cmdLoadingHistory", Me.Frame1, "Apply loading", 6, 180, 120, 23)
        Place(Me.lblErrorLoading, "lblErrorLoading", Me.Frame1, "", 132, 180, 170, 17)
        Place(Me.picLoadHistory, "picLoadHistory", Me.Frame1, "", 6, 207, 300, 140)
        Place(Me.Frame1, "Frame1", Me.SSTabMain_TabPage0, "Blast load history", 214, 4, 312, 355)
        Place(Me._lblUserSDOF_0, "_lblUserSDOF_0", Me.fraUserSDOF, "Mass (kg)", 6, 18, 160, 17)
        Place(Me.txtUserSDOF_0, "txtUserSDOF_0", Me.fraUserSDOF, "", 172, 18, 70, 20)
        Place(Me._lblUserSDOF_1, "_lblUserSDOF_1", Me.fraUserSDOF, "Stiffness (N/m)", 6, 42, 160, 17)
        Place(Me.txtUserSDOF_1, "txtUserSDOF_1", Me.fraUserSDOF, "", 172, 42, 70, 20)
        Place(Me._lblUserSDOF_2, "_lblUserSDOF_2", Me.fraUserSDOF, "Damping (%)", 6, 66, 160, 17)
        Place(Me.txtUserSDOF_2, "txtUserSDOF_2", Me.fraUserSDOF, "", 172, 66, 70, 20)
        Place(Me._lblUserSDOF_3, "_lblUserSDOF_3", Me.fraUserSDOF, "Elastic load limit +ve (N)", 6, 90, 160, 17)
        Place(Me.txtUserSDOF_3, "txtUserSDOF_3", Me.fraUserSDOF, "", 172, 90, 70, 20)
        Place(Me._lblUserSDOF_4, "_lblUserSDOF_4", Me.fraUserSDOF, "Elastic load limit -ve (N)", 6, 114, 160, 17)
        Place(Me.txtUserSDOF_4, "txtUserSDOF_4", Me.fraUserSDOF, "", 172, 114, 70, 20)
        Place(Me._lblUserSDOF_5, "_lblUserSDOF_5", Me.fraUserSDOF, "Time step (s)", 6, 138, 160, 17)
        Place(Me.txtUserSDOF_5, "txtUserSDOF_5", Me.fraUserSDOF, "", 172, 138, 70, 20)
        Place(Me.lblSDOFperiod, "lblSDOFperiod", Me.fraUserSDOF, "", 6, 162, 236, 17)
        Place(Me.optF_Useblast, "optF_Useblast", Me.fraUserSDOF, "Use blast", 6, 183, 110, 20)
        Place(Me.optF_Useforce, "optF_Useforce", Me.fraUserSDOF, "Use forcing", 122, 183, 120, 20)
        Place(Me.lblForceF, "lblForceF", Me.pnlForce, "Force F (N)", 6, 4, 90, 17)
        Place(Me.txtForceF, "txtForceF", Me.pnlForce, "", 102, 4, 60, 20)
        Place(Me.lblForceT, "lblForceT", Me.pnlForce, "Duration T (s)", 6, 28, 90, 17)
        Place(Me.txtForceT, "txtForceT", Me.pnlForce, "", 102, 28, 60, 20)
        Place(Me.pnlForce, "pnlForce", Me.fraUserSDOF, "", 6, 207, 168, 56)
        Place(Me.lblForcingWarning, "lblForcingWarning", Me.fraUserSDOF, "", 6, 267, 236, 30)
        Place(Me.cmdUserSDOF, "cmdUserSDOF", Me.fraUserSDOF, "Run SDOF", 6, 301, 100, 23)
        Place(Me.lblUserSDOFerror, "lblUserSDOFerror", Me.fraUserSDOF, "", 112, 301, 130, 17)
        Place(Me.fraUserSDOF, "fraUserSDOF", Me.SSTabMain_TabPage0, "User defined SDOF", 6, 363, 248, 332)
        Place(Me.lblInfo, "lblInfo", Me._frageneral_0, "", 6, 18, 300, 100)
        Place(Me._frageneral_0, "_frageneral_0", Me.SSTabMain_TabPage0, "Notes", 260, 363, 312, 126)
        Place(Me.cmdProceed, "cmdProceed", Me.SSTabMain_TabPage0, "Proceed", 6, 699, 120, 23)
        Place(Me.lblErrorProceed, "lblErrorProceed", Me.SSTabMain_TabPage0, "", 132, 699, 300, 17)
        Place(Me.optMass_0, "optMass_0", Me._frageneral_3, "UDL", 6, 18, 110, 20)
        Place(Me.optMass_1, "optMass_1", Me._frageneral_3, "Central point", 6, 42, 110, 20)
        Place(Me.optMass_2, "optMass_2", Me._frageneral_3, "Third points", 6, 66, 110, 20)
        Place(Me.optMass_3, "optMass_3", Me._frageneral_3, "Cant. end", 6, 90, 110, 20)
        Place(Me._frageneral_3, "_frageneral_3", Me.SSTabMain_TabPage1, "Mass", 6, 4, 122, 118)
        Place(Me._lblStructure_0, "_lblStructure_0", Me._frageneral_2, "Span (mm)", 6, 18, 120, 17)
        Place(Me.txtStructure_0, "txtStructure_0", Me._frageneral_2, "", 132, 18, 70, 20)
        Place(Me._lblStructure_1, "_lblStructure_1", Me._frageneral_2, "Total mass (kg)", 6, 42, 120, 17)
        Place(Me.txtStructure_1, "txtStructure_1", Me._frageneral_2, "", 132, 42, 70, 20)
        Place(Me._lblStructure_2, "_lblStructure_2", Me._frageneral_2, "E (N/mm2)", 6, 66, 120, 17)
        Place(Me.txtStructure_3, "txtStructure_3", Me._frageneral_2, "", 132, 66, 70, 20)
        Place(Me._lblStructure_6, "_lblStructure_6", Me._frageneral_2, "Damping (%)", 6, 90, 120, 17)
        Place(Me.txtStructure_4, "txtStructure_4", Me._frageneral_2, "", 132, 90, 70, 20)
        Place(Me.cmdApplyStructureData, "cmdApplyStructureData", Me._frageneral_2, "Apply structure", 6, 114, 120, 23)
        Place(Me._lblStructure_8, "_lblStructure_8", Me._frageneral_2, "", 132, 114, 70, 17)
        Place(Me.lblErrorStructure, "lblErrorStructure", Me._frageneral_2, "", 6, 141, 196, 17)
        Place(Me._frageneral_2, "_frageneral_2", Me.SSTabMain_TabPage1, "Structure", 134, 4, 208, 166)
        Place(Me.optGravityEffect_0, "optGravityEffect_0", Me._frageneral_4, "Gravity acts with the blast (down)", 6, 18, 200, 20)
        Place(Me.optGravityEffect_1, "optGravityEffect_1", Me._frageneral_4, "Gravity against the blast (up)", 6, 42, 200, 20)
        Place(Me.optGravityEffect_2, "optGravityEffect_2", Me._frageneral_4, "No gravity (horizontal blast)", 6, 66, 200, 20)
        Place(Me._frageneral_4, "_frageneral_4", Me.SSTabMain_TabPage1, "Gravity", 348, 4, 212, 94)
        Place(Me._lblgeneral_2, "_lblgeneral_2", Me._frageneral_7, "Section table", 6, 18, 90, 17)
        Place(Me.cboSection, "cboSection", Me._frageneral_7, "", 102, 18, 150, 21)
        Place(Me.lstSections, "lstSections", Me._frageneral_7, "", 6, 43, 246, 120)
        Place(Me.Label1, "Label1", Me._frageneral_7, "Fy (N/mm2)", 6, 167, 90, 17)
        Place(Me.txtFy_0, "txtFy_0", Me._frageneral_7, "", 102, 167, 60, 20)
        Place(Me.cmdHelp_Fy, "cmdHelp_Fy", Me._frageneral_7, "?", 168, 167, 24, 23)
        Place(Me.chkAddCoverPlate_0, "chkAddCoverPlate_0", Me._frageneral_7, "Add cover plate", 6, 194, 200, 20)
        Place(Me.chkStrainEffects_0, "chkStrainEffects_0", Me._frageneral_7, "Include strain rate effects", 6, 218, 200, 20)
        Place(Me.cmdApplySectionData_0, "cmdApplySectionData_0", Me._frageneral_7, "Apply section", 6, 242, 120, 23)
        Place(Me._frageneral_7, "_frageneral_7", Me._SSTabSection_TabPage0, "Sections", 6, 4, 258, 273)
        Place(Me._lblSect_0, "_lblSect_0", Me._frageneral_6, "Depth D (mm)", 6, 18, 120, 17)
        Place(Me.txtSection_0, "txtSection_0", Me._frageneral_6, "", 132, 18, 60, 20)
        Place(Me._lblSect_1, "_lblSect_1", Me._frageneral_6, "Breadth B (mm)", 6, 42, 120, 17)
        Place(Me.txtSection_1, "txtSection_1", Me._frageneral_6, "", 132, 42, 60, 20)
        Place(Me._lblSect_2, "_lblSect_2", Me._frageneral_6, "Flange tf (mm)", 6, 66, 120, 17)
        Place(Me.txtSection_2, "txtSection_2", Me._frageneral_6, "", 132, 66, 60, 20)
        Place(Me._lblSect_3, "_lblSect_3", Me._frageneral_6, "Web tw (mm)", 6, 90, 120, 17)
        Place(Me.txtSection_3, "txtSection_3", Me._frageneral_6, "", 132, 90, 60, 20)
        Place(Me._lblSect_4, "_lblSect_4", Me._frageneral_6, "Root radius r (mm)", 6, 114, 120, 17)
        Place(Me.txtSection_4, "txtSection_4", Me._frageneral_6, "", 132, 114, 60, 20)
        Place(Me._lblgeneral_3, "_lblgeneral_3", Me._frageneral_6, "Fy (N/mm2)", 6, 138, 120, 17)
        Place(Me.txtFy_1, "txtFy_1", Me._frageneral_6, "", 132, 138, 60, 20)
        Place(Me.chkAddCoverPlate_1, "chkAddCoverPlate_1", Me._frageneral_6, "Add cover plate", 6, 162, 200, 20)
        Place(Me.chkStrainEffects_1, "chkStrainEffects_1", Me._frageneral_6, "Include strain rate effects", 6, 186, 200, 20)
        Place(Me.cmdApplySectionData_1, "cmdApplySectionData_1", Me._frageneral_6, "Apply section", 6, 210, 120, 23)
        Place(Me._frageneral_6, "_frageneral_6", Me._SSTabSection_TabPage1, "User section", 6, 4, 212, 241)
        Place(Me.lblgeneral_0, "lblgeneral_0", Me._frageneral_8, "Plate width (mm)", 6, 18, 140, 17)
        Place(Me.txtcoverPlate_0, "txtcoverPlate_0", Me._frageneral_8, "", 152, 18, 60, 20)
        Place(Me._lblgeneral_1, "_lblgeneral_1", Me._frageneral_8, "Plate thickness (mm)", 6, 42, 140, 17)
        Place(Me.txtcoverPlate_1, "txtcoverPlate_1", Me._frageneral_8, "", 152, 42, 60, 20)
        Place(Me.Label2, "Label2", Me._frageneral_8, "The plate is added to the loaded flange.", 6, 66, 206, 30)
        Place(Me.Image2, "Image2", Me._frageneral_8, "", 6, 100, 206, 60)
        Place(Me._frageneral_8, "_frageneral_8", Me._SSTabSection_TabPage2, "Cover plate", 6, 4, 218, 168)
        Place(Me.SSTabSection, "SSTabSection", Me._frageneral_9, "", 6, 18, 278, 311)
        Place(Me._frageneral_9, "_frageneral_9", Me.SSTabMain_TabPage1, "Section", 6, 174, 290, 337)
        Place(Me.picSection, "picSection", Me._frageneral_5, "", 6, 18, 200, 120)
        Place(Me.lblSectProp_0, "lblSectProp_0", Me._frageneral_5, "", 6, 142, 200, 17)
        Place(Me.lblSectProp_1, "lblSectProp_1", Me._frageneral_5, "", 6, 163, 200, 17)
        Place(Me.lblSectProp_2, "lblSectProp_2", Me._frageneral_5, "", 6, 184, 200, 17)
        Place(Me.lblSectProp_3, "lblSectProp_3", Me._frageneral_5, "", 6, 205, 200, 17)
        Place(Me.lblSectProp_4, "lblSectProp_4", Me._frageneral_5, "", 6, 226, 200, 17)
        Place(Me.lblSectProp_5, "lblSectProp_5", Me._frageneral_5, "", 6, 247, 200, 17)
        Place(Me.lblSectProp_6, "lblSectProp_6", Me._frageneral_5, "", 6, 268, 200, 17)
        Place(Me.lblSectProp_7, "lblSectProp_7", Me._frageneral_5, "", 6, 289, 200, 17)
        Place(Me.lblSectProp_8, "lblSectProp_8", Me._frageneral_5, "", 6, 310, 200, 17)
        Place(Me.lblSectProp_9, "lblSectProp_9", Me._frageneral_5, "", 6, 331, 200, 17)
        Place(Me.lblSectProp_10, "lblSectProp_10", Me._frageneral_5, "", 6, 352, 200, 17)
        Place(Me._frageneral_5, "_frageneral_5", Me.SSTabMain_TabPage1, "Section properties", 302, 174, 212, 377)
        Place(Me.lblResultsSection_0, "lblResultsSection_0", Me.fraSectionData, "", 6, 18, 200, 17)
        Place(Me.lblResultsSection_1, "lblResultsSection_1", Me.fraSectionData, "", 6, 39, 200, 17)
        Place(Me.lblResultsSection_2, "lblResultsSection_2", Me.fraSectionData, "", 6, 60, 200, 17)
        Place(Me.lblResultsSection_3, "lblResultsSection_3", Me.fraSectionData, "", 6, 81, 200, 17)
        Place(Me.lblResultsSection_4, "lblResultsSection_4", Me.fraSectionData, "", 6, 102, 200, 17)
        Place(Me.lblResultsSection_5, "lblResultsSection_5", Me.fraSectionData, "", 6, 123, 200, 17)
        Place(Me.fraSectionData, "fraSectionData", Me.SSTabMain_TabPage2, "Section", 6, 4, 212, 148)
        Place(Me.lblResultsGen_0, "lblResultsGen_0", Me.fraStructureData, "", 6, 18, 200, 17)
        Place(Me.lblResultsGen_1, "lblResultsGen_1", Me.fraStructureData, "", 6, 39, 200, 17)
        Place(Me.lblResultsGen_2, "lblResultsGen_2", Me.fraStructureData, "", 6, 60, 200, 17)
        Place(Me.lblResultsGen_3, "lblResultsGen_3", Me.fraStructureData, "", 6, 81, 200, 17)
        Place(Me.lblResultsGen_4, "lblResultsGen_4", Me.fraStructureData, "", 6, 102, 200, 17)
        Place(Me.lblResultsGen_5, "lblResultsGen_5", Me.fraStructureData, "", 6, 123, 200, 17)
        Place(Me.lblResultsGen_6, "lblResultsGen_6", Me.fraStructureData, "", 6, 144, 200, 17)
        Place(Me.lblResultsGen_7, "lblResultsGen_7", Me.fraStructureData, "", 6, 165, 200, 17)
        Place(Me.lblResultsGen_8, "lblResultsGen_8", Me.fraStructureData, "", 6, 186, 200, 17)
        Place(Me.lblResultsGen_9, "lblResultsGen_9", Me.fraStructureData, "", 6, 207, 200, 17)
        Place(Me.lblResultsGen_10, "lblResultsGen_10", Me.fraStructureData, "", 6, 228, 200, 17)
        Place(Me.lblResultsGen_11, "lblResultsGen_11", Me.fraStructureData, "", 6, 249, 200, 17)
        Place(Me.lblResultsGen_12, "lblResultsGen_12", Me.fraStructureData, "", 6, 270, 200, 17)
        Place(Me.lblResultsGen_13, "lblResultsGen_13", Me.fraStructureData, "", 6, 291, 200, 17)
        Place(Me.fraStructureData, "fraStructureData", Me.SSTabMain_TabPage2, "Structure", 224, 4, 212, 316)
        Place(Me.lblResultsText_0, "lblResultsText_0", Me.fraResponseData, "", 6, 18, 220, 17)
        Place(Me.lblResultsText_1, "lblResultsText_1", Me.fraResponseData, "", 6, 39, 220, 17)
        Place(Me.lblResultsText_2, "lblResultsText_2", Me.fraResponseData, "", 6, 60, 220, 17)
        Place(Me.lblResultsText_3, "lblResultsText_3", Me.fraResponseData, "", 6, 81, 220, 17)
        Place(Me.lblResultsText_4, "lblResultsText_4", Me.fraResponseData, "", 6, 102, 220, 17)
        Place(Me.lblResultsText_5, "lblResultsText_5", Me.fraResponseData, "", 6, 123, 220, 17)
        Place(Me.lblResultsText_6, "lblResultsText_6", Me.fraResponseData, "", 6, 144, 220, 17)
        Place(Me.lblResultsText_7, "lblResultsText_7", Me.fraResponseData, "", 6, 165, 220, 17)
        Place(Me.lblResultsText_8, "lblResultsText_8", Me.fraResponseData, "", 6, 186, 220, 17)
        Place(Me.lblResultsText_9, "lblResultsText_9", Me.fraResponseData, "", 6, 207, 220, 17)
        Place(Me.lblResultsText_10, "lblResultsText_10", Me.fraResponseData, "", 6, 228, 220, 17)
        Place(Me.lblResultsText_11, "lblResultsText_11", Me.fraResponseData, "", 6, 249, 220, 17)
        Place(Me.lblResultsText_12, "lblResultsText_12", Me.fraResponseData, "", 6, 270, 220, 17)
        Place(Me.lblResultsText_13, "lblResultsText_13", Me.fraResponseData, "", 6, 291, 220, 17)
        Place(Me.fraResponseData, "fraResponseData", Me.SSTabMain_TabPage2, "Response", 442, 4, 232, 316)
        Place(Me.txtDisplayResults, "txtDisplayResults", Me.SSTabMain_TabPage2, "", 6, 324, 640, 150)
        Place(Me.cmdPlotDLF, "cmdPlotDLF", Me.SSTabMain_TabPage2, "Plot DLF functions", 6, 478, 140, 23)
        Place(Me.cmdViewCalcDetails, "cmdViewCalcDetails", Me.SSTabMain_TabPage2, "View calculation details", 152, 478, 160, 23)
        Place(Me.lblWarningResponse, "lblWarningResponse", Me.SSTabMain_TabPage2, "", 318, 478, 300, 30)
        Place(Me.cboPlot, "cboPlot", Me.fraPlots, "", 6, 4, 120, 21)
        Place(Me.cmdCopyResult, "cmdCopyResult", Me.fraPlots, "Copy response", 132, 4, 100, 23)
        Place(Me.cmdCopyForce, "cmdCopyForce", Me.fraPlots, "Copy force", 238, 4, 100, 23)
        Place(Me._lblgeneral_4, "_lblgeneral_4", Me.fraPlots, "Response", 6, 31, 300, 17)
        Place(Me.Label4, "Label4", Me.fraPlots, "Applied force", 312, 31, 300, 17)
        Place(Me.picResults_0, "picResults_0", Me.fraPlots, "", 6, 52, 300, 200)
        Place(Me.picResults_1, "picResults_1", Me.fraPlots, "", 312, 52, 300, 200)
        Place(Me.lblX_0, "lblX_0", Me.fraPlots, "", 6, 256, 145, 17)
        Place(Me.lblY_0, "lblY_0", Me.fraPlots, "", 157, 256, 145, 17)
        Place(Me.lblX_1, "lblX_1", Me.fraPlots, "", 308, 256, 145, 17)
        Place(Me.lblY_1, "lblY_1", Me.fraPlots, "", 459, 256, 145, 17)
        Place(Me.grdSDOF, "grdSDOF", Me.fraPlots, "", 6, 277, 606, 160)
        Place(Me.fraPlots, "fraPlots", Me.SSTabMain_TabPage3, "", 6, 4, 618, 445)
        Place(Me.picBMD, "picBMD", Me.fraBMD, "", 6, 18, 300, 120)
        Place(Me.picBMDCursor, "picBMDCursor", Me.fraBMD, "", 6, 142, 300, 10)
        Place(Me.hscBMD, "hscBMD", Me.fraBMD, "", 6, 156, 300, 17)
        Place(Me._lblBMD_4, "_lblBMD_4", Me.fraBMD, "x (m)", 6, 177, 60, 17)
        Place(Me.lblBMDOut_0, "lblBMDOut_0", Me.fraBMD, "", 72, 177, 60, 17)
        Place(Me._lblBMD_5, "_lblBMD_5", Me.fraBMD, "+BM (kNm)", 138, 177, 60, 17)
        Place(Me.lblBMDOut_1, "lblBMDOut_1", Me.fraBMD, "", 204, 177, 60, 17)
        Place(Me._lblBMD_6, "_lblBMD_6", Me.fraBMD, "-BM (kNm)", 6, 198, 60, 17)
        Place(Me.lblBMDOut_2, "lblBMDOut_2", Me.fraBMD, "", 72, 198, 60, 17)
        Place(Me.cmdCopyBMD, "cmdCopyBMD", Me.fraBMD, "Copy", 138, 198, 60, 23)
        Place(Me.cmdBMDcaveat, "cmdBMDcaveat", Me.fraBMD, "Caveat", 204, 198, 60, 23)
        Place(Me.lblLineBMD_0, "lblLineBMD_0", Me.fraBMD, "", 6, 225, 145, 17)
        Place(Me.lblLineBMD_1, "lblLineBMD_1", Me.fraBMD, "", 157, 225, 145, 17)
        Place(Me.lblVer103_h_0, "lblVer103_h_0", Me.fraBMD, "", 6, 246, 300, 17)
        Place(Me.lblVer103_h_1, "lblVer103_h_1", Me.fraBMD, "", 6, 267, 300, 17)
        Place(Me.lblVer103_h_2, "lblVer103_h_2", Me.fraBMD, "", 6, 288, 300, 17)
        Place(Me.lblVer103_0, "lblVer103_0", Me.fraBMD, "", 6, 309, 145, 17)
        Place(Me.lblVer103_1, "lblVer103_1", Me.fraBMD, "", 157, 309, 145, 17)
        Place(Me.Label12, "Label12", Me.fraBMD, "", 6, 330, 145, 17)
        Place(Me.Label13, "Label13", Me.fraBMD, "", 157, 330, 145, 17)
        Place(Me.fraBMD, "fraBMD", Me._SSTabBeamDesign_TabPage0, "Bending moment diagram", 6, 4, 312, 355)
        Place(Me.cboCodeToUse, "cboCodeToUse", Me.fraCodeCheck, "", 6, 18, 140, 21)
        Place(Me.chkAISCphi, "chkAISCphi", Me.fraCodeCheck, "Use phi", 152, 18, 120, 20)
        Place(Me.txtCodeCheckIn_0, "txtCodeCheckIn_0", Me.fraCodeCheck, "", 6, 43, 45, 20)
        Place(Me.txtCodeCheckIn_1, "txtCodeCheckIn_1", Me.fraCodeCheck, "", 57, 43, 45, 20)
        Place(Me.txtCodeCheckIn_2, "txtCodeCheckIn_2", Me.fraCodeCheck, "", 108, 43, 45, 20)
        Place(Me.txtCodeCheckIn_3, "txtCodeCheckIn_3", Me.fraCodeCheck, "", 159, 43, 45, 20)
        Place(Me.txtCodeCheckIn_4, "txtCodeCheckIn_4", Me.fraCodeCheck, "", 210, 43, 45, 20)
        Place(Me.txtCodeCheckIn_5, "txtCodeCheckIn_5", Me.fraCodeCheck, "", 261, 43, 45, 20)
        Place(Me.txtCodeCheckIn_6, "txtCodeCheckIn_6", Me.fraCodeCheck, "", 312, 43, 45, 20)
        Place(Me.txtCodeCheckIn_7, "txtCodeCheckIn_7", Me.fraCodeCheck, "", 6, 67, 45, 20)
        Place(Me.txtCodeCheckIn_8, "txtCodeCheckIn_8", Me.fraCodeCheck, "", 57, 67, 45, 20)
        Place(Me.txtCodeCheckIn_9, "txtCodeCheckIn_9", Me.fraCodeCheck, "", 108, 67, 45, 20)
        Place(Me.txtCodeCheckIn_10, "txtCodeCheckIn_10", Me.fraCodeCheck, "", 159, 67, 45, 20)
        Place(Me.txtCodeCheckIn_11, "txtCodeCheckIn_11", Me.fraCodeCheck, "", 210, 67, 45, 20)
        Place(Me.txtCodeCheckIn_12, "txtCodeCheckIn_12", Me.fraCodeCheck, "", 261, 67, 45, 20)
        Place(Me.cmdRunCodeCheck, "cmdRunCodeCheck", Me.fraCodeCheck, "Run check", 6, 91, 100, 23)
        Place(Me.cmdViewCodeCheck, "cmdViewCodeCheck", Me.fraCodeCheck, "View details", 112, 91, 100, 23)
        Place(Me.lblCodeClause_0, "lblCodeClause_0", Me.fraCodeCheck, "", 6, 118, 140, 17)
        Place(Me.lblCodeOut_0, "lblCodeOut_0", Me.fraCodeCheck, "", 152, 118, 140, 17)
        Place(Me.lblPassFail_0, "lblPassFail_0", Me.fraCodeCheck, "", 298, 118, 50, 17)
        Place(Me.lblCodeClause_1, "lblCodeClause_1", Me.fraCodeCheck, "", 6, 139, 140, 17)
        Place(Me.lblCodeOut_1, "lblCodeOut_1", Me.fraCodeCheck, "", 152, 139, 140, 17)
        Place(Me.lblPassFail_1, "lblPassFail_1", Me.fraCodeCheck, "", 298, 139, 50, 17)
        Place(Me.lblCodeClause_2, "lblCodeClause_2", Me.fraCodeCheck, "", 6, 160, 140, 17)
        Place(Me.lblCodeOut_2, "lblCodeOut_2", Me.fraCodeCheck, "", 152, 160, 140, 17)
        Place(Me.lblPassFail_2, "lblPassFail_2", Me.fraCodeCheck, "", 298, 160, 50, 17)
        Place(Me.lblCodeClause_3, "lblCodeClause_3", Me.fraCodeCheck, "", 6, 181, 140, 17)
        Place(Me.lblCodeOut_3, "lblCodeOut_3", Me.fraCodeCheck, "", 152, 181, 140, 17)
        Place(Me.lblPassFail_3, "lblPassFail_3", Me.fraCodeCheck, "", 298, 181, 50, 17)
        Place(Me.lblCodeError, "lblCodeError", Me.fraCodeCheck, "", 6, 202, 170, 17)
        Place(Me.lblCodeWarning, "lblCodeWarning", Me.fraCodeCheck, "", 182, 202, 170, 17)
        Place(Me.lblCodeCheckReaction1Max, "lblCodeCheckReaction1Max", Me.fracodeCheckReactions, "", 6, 18, 160, 17)
        Place(Me.lblCodeCheckReaction2Max, "lblCodeCheckReaction2Max", Me.fracodeCheckReactions, "", 172, 18, 160, 17)
        Place(Me.lblCodeCheckReaction1Min, "lblCodeCheckReaction1Min", Me.fracodeCheckReactions, "", 6, 39, 160, 17)
        Place(Me.lblCodeCheckReaction2Min, "lblCodeCheckReaction2Min", Me.fracodeCheckReactions, "", 172, 39, 160, 17)
        Place(Me.fracodeCheckReactions, "fracodeCheckReactions", Me.fraCodeCheck, "Reactions (kN)", 6, 223, 338, 64)
        Place(Me.fraCodeCheck, "fraCodeCheck", Me._SSTabBeamDesign_TabPage0, "AISC 2010 member check", 324, 4, 363, 295)
        Place(Me.lblVer103_2, "lblVer103_2", Me.fraVer1_0_3, "Member check inputs, row 1:", 6, 18, 200, 17)
        Place(Me.lblVer103_3, "lblVer103_3", Me.fraVer1_0_3, "Pu (kN, compression +ve),", 6, 39, 200, 17)
        Place(Me.lblVer103_4, "lblVer103_4", Me.fraVer1_0_3, "Mux, Muy (kNm), Vu (kN),", 6, 60, 200, 17)
        Place(Me.lblVer103_5, "lblVer103_5", Me.fraVer1_0_3, "Lcx, Lcy, Lb (mm).", 6, 81, 200, 17)
        Place(Me.lblVer103_6, "lblVer103_6", Me.fraVer1_0_3, "Row 2: Cmx, Cmy, Cb,", 6, 102, 200, 17)
        Place(Me.lblVer103_7, "lblVer103_7", Me.fraVer1_0_3, "Fy, E (N/mm2), tension flange", 6, 123, 200, 17)
        Place(Me.Label14, "Label14", Me.fraVer1_0_3, "restrained (1 yes, 0 no).", 6, 144, 200, 17)
        Place(Me.Label15, "Label15", Me.fraVer1_0_3, "", 6, 165, 200, 17)
        Place(Me.Label16, "Label16", Me.fraVer1_0_3, "", 6, 186, 200, 17)
        Place(Me.Label17, "Label17", Me.fraVer1_0_3, "", 6, 207, 200, 17)
        Place(Me.Label18, "Label18", Me.fraVer1_0_3, "", 6, 228, 200, 17)
        Place(Me.fraVer1_0_3, "fraVer1_0_3", Me._SSTabBeamDesign_TabPage0, "Notes", 6, 363, 212, 253)
        Place(Me.Label19, "Label19", Me.fraDuctilityCheck, "Post yield design check", 6, 4, 200, 17)
        Place(Me.cmdRunDuctility, "cmdRunDuctility", Me.fraDuctilityCheck, "Run check", 6, 25, 100, 23)
        Place(Me.cmdViewDuctility, "cmdViewDuctility", Me.fraDuctilityCheck, "View details", 112, 25, 100, 23)
        Place(Me.lstCapacity, "lstCapacity", Me.fraDuctilityCheck, "", 6, 52, 206, 60)
        Place(Me.lblCodeClause_4, "lblCodeClause_4", Me.fraDuctilityCheck, "", 6, 116, 90, 17)
        Place(Me.lblCodeOut_4, "lblCodeOut_4", Me.fraDuctilityCheck, "", 102, 116, 70, 17)
        Place(Me.lblPassFail_4, "lblPassFail_4", Me.fraDuctilityCheck, "", 178, 116, 40, 17)
        Place(Me.lblCodeClause_5, "lblCodeClause_5", Me.fraDuctilityCheck, "", 6, 137, 90, 17)
        Place(Me.lblCodeOut_5, "lblCodeOut_5", Me.fraDuctilityCheck, "", 102, 137, 70, 17)
        Place(Me.lblPassFail_5, "lblPassFail_5", Me.fraDuctilityCheck, "", 178, 137, 40, 17)
        Place(Me.lblCodeClause_6, "lblCodeClause_6", Me.fraDuctilityCheck, "", 6, 158, 90, 17)
        Place(Me.lblCodeOut_6, "lblCodeOut_6", Me.fraDuctilityCheck, "", 102, 158, 70, 17)
        Place(Me.lblPassFail_6, "lblPassFail_6", Me.fraDuctilityCheck, "", 178, 158, 40, 17)
        Place(Me.fraDuctilityCheck, "fraDuctilityCheck", Me._SSTabBeamDesign_TabPage0, "Post yield design check", 224, 363, 224, 183)
        Place(Me.lbl_lstErrors, "lbl_lstErrors", Me.fraMessages, "Errors", 6, 18, 200, 17)
        Place(Me.lstErrors, "lstErrors", Me.fraMessages, "", 6, 39, 200, 60)
        Place(Me.Lbl_LstWarnings, "Lbl_LstWarnings", Me.fraMessages, "Warnings", 6, 103, 200, 17)
        Place(Me.lstWarnings, "lstWarnings", Me.fraMessages, "", 6, 124, 200, 60)
        Place(Me.fraMessages, "fraMessages", Me._SSTabBeamDesign_TabPage0, "Messages", 454, 363, 212, 192)
        Place(Me.lblBeamCheckTitle, "lblBeamCheckTitle", Me.fraBS5950, "Beam check", 6, 18, 300, 17)
        Place(Me.lblBeamTabBlastUP, "lblBeamTabBlastUP", Me.fraBS5950, "", 312, 18, 300, 17)
        Place(Me.cboBeamShearCheck, "cboBeamShearCheck", Me.fraBS5950, "", 6, 39, 140, 21)
        Place(Me.chkBeamCheckPhi, "chkBeamCheckPhi", Me.fraBS5950, "Use phi", 152, 39, 120, 20)
        Place(Me.Label3, "Label3", Me.fraBS5950, "Fy (N/mm2)", 278, 39, 80, 17)
        Place(Me.txtBeamCheckFy, "txtBeamCheckFy", Me.fraBS5950, "", 364, 39, 60, 20)
        Place(Me.cmdCheckBeamShear, "cmdCheckBeamShear", Me.fraBS5950, "Check beam", 6, 64, 120, 23)
        Place(Me.cmdBeamcheckviewCalcDetails, "cmdBeamcheckviewCalcDetails", Me.fraBS5950, "View calculation details", 132, 64, 160, 23)
        Place(Me.Label5, "Label5", Me.fraBS5950, "", 6, 91, 150, 17)
        Place(Me.lbl5950In_0, "lbl5950In_0", Me.fraBS5950, "", 162, 91, 100, 17)
        Place(Me.Label6, "Label6", Me.fraBS5950, "", 268, 91, 150, 17)
        Place(Me.lbl5950In_1, "lbl5950In_1", Me.fraBS5950, "", 424, 91, 100, 17)
        Place(Me.Label7, "Label7", Me.fraBS5950, "", 6, 112, 150, 17)
        Place(Me.lbl5950In_2, "lbl5950In_2", Me.fraBS5950, "", 162, 112, 100, 17)
        Place(Me.Label8, "Label8", Me.fraBS5950, "", 268, 112, 150, 17)
        Place(Me.lbl5950In_3, "lbl5950In_3", Me.fraBS5950, "", 424, 112, 100, 17)
        Place(Me.Label9, "Label9", Me.fraBS5950, "", 6, 133, 150, 17)
        Place(Me.lbl5950In_4, "lbl5950In_4", Me.fraBS5950, "", 162, 133, 100, 17)
        Place(Me.Label10, "Label10", Me.fraBS5950, "", 268, 133, 150, 17)
        Place(Me.lbl5950In_5, "lbl5950In_5", Me.fraBS5950, "", 424, 133, 100, 17)
        Place(Me.Label11, "Label11", Me.fraBS5950, "", 6, 154, 150, 17)
        Place(Me.lbl5950In_6, "lbl5950In_6", Me.fraBS5950, "", 162, 154, 100, 17)
        Place(Me.Label20, "Label20", Me.fraBS5950, "", 268, 154, 150, 17)
        Place(Me.lbl5950In_7, "lbl5950In_7", Me.fraBS5950, "", 424, 154, 100, 17)
        Place(Me.Label21, "Label21", Me.fraBS5950, "", 6, 175, 150, 17)
        Place(Me.lbl5950In_8, "lbl5950In_8", Me.fraBS5950, "", 162, 175, 100, 17)
        Place(Me.lblVer103_8, "lblVer103_8", Me.fraBS5950, "", 268, 175, 150, 17)
        Place(Me.lbl5950In_9, "lbl5950In_9", Me.fraBS5950, "", 424, 175, 100, 17)
        Place(Me.lblVer103_9, "lblVer103_9", Me.fraBS5950, "", 6, 196, 150, 17)
        Place(Me.lbl5950In_10, "lbl5950In_10", Me.fraBS5950, "", 162, 196, 100, 17)
        Place(Me._lblgeneral_5, "_lblgeneral_5", Me.fraBS5950, "", 268, 196, 150, 17)
        Place(Me.lbl5950In_11, "lbl5950In_11", Me.fraBS5950, "", 424, 196, 100, 17)
        Place(Me.lblLine, "lblLine", Me.fraBS5950, "", 6, 217, 150, 17)
        Place(Me.lbl5950In_12, "lbl5950In_12", Me.fraBS5950, "", 162, 217, 100, 17)
        Place(Me.lblPassFailBeamShear_0, "lblPassFailBeamShear_0", Me.fraBS5950, "", 6, 238, 250, 17)
        Place(Me.lblPassFailBeamShear_1, "lblPassFailBeamShear_1", Me.fraBS5950, "", 262, 238, 250, 17)
        Place(Me.fraBS5950, "fraBS5950", Me._SSTabBeamDesign_TabPage1, "Beam check", 6, 4, 618, 263)
        Place(Me.SSTabBeamDesign, "SSTabBeamDesign", Me.SSTabMain_TabPage4, "", 6, 4, 701, 650)

        Me.mnuFileM.Text = "&File" : Me.mnuFileM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintScreen, Me.mnuFileExit})
        Me.mnuPrintScreen.Text = "Print &screen" : Me.mnuFileExit.Text = "E&xit"
        Me.mnuEditM.Text = "&Edit" : Me.mnuEditM.DropDownItems.Add(Me.mnuEditCopy) : Me.mnuEditCopy.Text = "&Copy"
        Me.mnuViewDataM.Text = "&View calculation details"
        Me.mnuPrintM.Text = "&Print" : Me.mnuPrintM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrintSDOF, Me.mnuPrintSDOFtable, Me.mnuPrintBeamCheck, Me.mnuPrintCodeCheck, Me.mnuPrintDuctility})
        Me.mnuPrintSDOF.Text = "SDOF results" : Me.mnuPrintSDOF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSDOFPrint, Me.mnuSDOFPrintPreview, Me.mnuSDOFMSWord})
        Me.mnuPrintSDOFtable.Text = "SDOF table" : Me.mnuPrintSDOFtable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSDOFtablePrint, Me.mnuSDOFtablePrintPreview, Me.mnuSDOFtableMSWord})
        Me.mnuPrintBeamCheck.Text = "Beam check" : Me.mnuPrintBeamCheck.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBeamCheckPrint, Me.mnuBeamCheckPrintPreview, Me.mnuBeamcheckMSWord})
        Me.mnuPrintCodeCheck.Text = "Code check" : Me.mnuPrintCodeCheck.DropDownItems.Add(Me.mnuAISC)
        Me.mnuAISC.Text = "AISC 2010" : Me.mnuAISC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAISCPrint, Me.mnuAISCPrintPreview, Me.mnuAISCMSWord})
        Me.mnuPrintDuctility.Text = "Ductility check" : Me.mnuPrintDuctility.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDuctPrint, Me.mnuDuctPrintPreview, Me.mnuDuctMSWord})
        For Each m As System.Windows.Forms.ToolStripMenuItem In New System.Windows.Forms.ToolStripMenuItem() {Me.mnuSDOFPrint, Me.mnuSDOFtablePrint, Me.mnuBeamCheckPrint, Me.mnuAISCPrint, Me.mnuDuctPrint}
            m.Text = "Print"
        Next
        For Each m As System.Windows.Forms.ToolStripMenuItem In New System.Windows.Forms.ToolStripMenuItem() {Me.mnuSDOFPrintPreview, Me.mnuSDOFtablePrintPreview, Me.mnuBeamCheckPrintPreview, Me.mnuAISCPrintPreview, Me.mnuDuctPrintPreview}
            m.Text = "Print preview"
        Next
        For Each m As System.Windows.Forms.ToolStripMenuItem In New System.Windows.Forms.ToolStripMenuItem() {Me.mnuSDOFMSWord, Me.mnuSDOFtableMSWord, Me.mnuBeamcheckMSWord, Me.mnuAISCMSWord, Me.mnuDuctMSWord}
            m.Text = "MS Word"
        Next
        Me.mnuHelpM.Text = "&Help" : Me.mnuHelpM.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp, Me._mnuHelp_2, Me.mnuHelpAbout})
        Me.mnuHelp.Text = "&Help" : Me.mnuHelpAbout.Text = "&About"
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileM, Me.mnuEditM, Me.mnuViewDataM, Me.mnuPrintM, Me.mnuHelpM})
        Place(Me.SSTabMain, "SSTabMain", Me, "", 0, 24, 721, 756)
        Me.txtDisplayResults.ReadOnly = True
        Me.lblInfo.AutoSize = False
        Me.fraUserSDOF.Visible = False
        Me.optF_Useblast.Checked = True
        Me.optGravityEffect_0.Checked = True
        Me.grdSDOF.AllowUserToAddRows = False
        Me.grdSDOF.ReadOnly = True
        Me.dlgPrint.Document = Me.PrintDocument1
        Me.dlgPrintPreview.Document = Me.PrintDocument1
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.ClientSize = New System.Drawing.Size(721, 780)
        Me.Text = "Blast analysis"
    End Sub

    Private Sub Place(ByVal c As System.Windows.Forms.Control, ByVal name As String, ByVal parent As System.Windows.Forms.Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
        c.Name = name
        c.Text = text
        c.SetBounds(x, y, w, h)
        parent.Controls.Add(c)
    End Sub
End Class
