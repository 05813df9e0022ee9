Namespace AISC_360_16_10
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        mSectData = New cSectionPropertiesData()
        mUseSpec_1 = True
        mchrOmega = "Ω"
        mchrPhi = "Φ"
        mPhiNonstandard = False
        mOmegaNonstandard = False
        mSelectedShape = "ALL"
        mReverseOrder = False
        mClient = Nothing
        rs = New cResizer()
        IsInitialising = True
        InitializeComponent()
        IsInitialising = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents mnufileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFactors As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintWord As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuprintM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu_calc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWebCrippling As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAngleSection As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAPIjoints As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuConvert As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuHelp_2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents Frame5 As System.Windows.Forms.GroupBox
    Public WithEvents lstErrors As System.Windows.Forms.ListBox
    Public WithEvents lstWarnings As System.Windows.Forms.ListBox
    Public WithEvents lbl_lstErrors As System.Windows.Forms.Label
    Public WithEvents Lbl_LstWarnings As System.Windows.Forms.Label
    Public WithEvents fraMessages As System.Windows.Forms.GroupBox
    Public WithEvents cmdMoreData As System.Windows.Forms.Button
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents cmdViewSection As System.Windows.Forms.Button
    Public WithEvents cmdDisplaySectProps As System.Windows.Forms.Button
    Public WithEvents optManufacture_0 As System.Windows.Forms.RadioButton
    Public WithEvents optManufacture_1 As System.Windows.Forms.RadioButton
    Public WithEvents fraRolledWelded As System.Windows.Forms.Panel
    Public WithEvents lstSections As System.Windows.Forms.ListBox
    Public WithEvents cmdUserSection As System.Windows.Forms.Button
    Public WithEvents Combo_sect As System.Windows.Forms.ComboBox
    Public WithEvents _lblLine_5 As System.Windows.Forms.Label
    Public WithEvents _lblLine_4 As System.Windows.Forms.Label
    Public WithEvents Lbl_sec_data_19 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents lblsection As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents lblGrade As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents lbl_Fy As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents cmdBatchAnalysis As System.Windows.Forms.Button
    Public WithEvents optBendingFlange_1 As System.Windows.Forms.RadioButton
    Public WithEvents optBendingFlange_0 As System.Windows.Forms.RadioButton
    Public WithEvents fraSingleSymBendingC As System.Windows.Forms.GroupBox
    Public WithEvents lstSteel As System.Windows.Forms.ListBox
    Public WithEvents optUnits_1 As System.Windows.Forms.RadioButton
    Public WithEvents optUnits_0 As System.Windows.Forms.RadioButton
    Public WithEvents txtInput_0 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_1 As System.Windows.Forms.TextBox
End Class
End Namespace
