' Sets up the main window. The constructor gives the form's calculation fields their default
' values and marks the form as initialising while the designer code creates the controls, then
' clears that mark. Every control is declared WithEvents, so handlers in the partial class can
' attach through Handles clauses. Dispose releases the designer's component container and then
' disposes the base form.
Imports UserData
Imports UserData.clsUserData
Imports SecureOnCloudClient

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        ' The fields are filled before InitializeComponent runs, so any event raised while the
        ' controls are created finds them already assigned rather than Nothing or zero.
        mS = New cSectionProperties
        ' Both options start switched off.
        mIs_Use_6322_4 = False
        mIs_Use_6312_4 = False
        'partial safety factor
        mGammaRt = 1.05
        ' Most factors are 1.05. The exceptions are mGammaRc at 1.18, mGammafG1 at 1.3 and
        ' mGammaRh at 1.25, so changing one factor leaves the others untouched.
        mGammaRc = 1.18
        mGammaRb = 1.05
        mGammaRv = 1.05
        mGammafG1 = 1.3
        mGammaRh = 1.25
        ' The shape selection starts at "ALL" and ordering starts as not reversed. Later code can
        ' change either.
        mSelectedShape = "ALL"
        mReverseOrder = False
        ' No client exists at construction, and mClient stays Nothing until code assigns it.
        mClient = Nothing
        ' IsInitialising is True only while InitializeComponent runs. Code that reads the flag
        ' during control creation therefore sees True, and afterwards sees False.
        IsInitialising = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        IsInitialising = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The designer's components are released only when Disposing is True, which is the
        ' explicit Dispose path. MyBase.Dispose runs on both paths so that the base form's own
        ' cleanup is never skipped.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Each control is Public WithEvents. InitializeComponent creates and assigns it, and
    ''' reassigning one of these fields detaches handlers from the old control and attaches them to
    ''' the new one.
    ''' </summary>
    Public WithEvents _mnufile_6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnufileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintMSWord As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuprintM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTubularJoints As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu_calc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAppxK As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWebTransverse As System.Windows.Forms.ToolStripMenuItem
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
    Public WithEvents lbl_res_36 As System.Windows.Forms.Label
    Public WithEvents lbl_res_35 As System.Windows.Forms.Label
    Public WithEvents lbl_res_34 As System.Windows.Forms.Label
    Public WithEvents lbl_res_33 As System.Windows.Forms.Label
    Public WithEvents lbl_res_32 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_5 As System.Windows.Forms.Label
    Public WithEvents lbl_res_31 As System.Windows.Forms.Label
    Public WithEvents lbl_res_30 As System.Windows.Forms.Label
    Public WithEvents lbl_res_27 As System.Windows.Forms.Label
    Public WithEvents lbl_res_28 As System.Windows.Forms.Label
    Public WithEvents lbl_res_29 As System.Windows.Forms.Label
    Public WithEvents lblVy_IR As System.Windows.Forms.Label
    Public WithEvents _Frame1_2 As System.Windows.Forms.GroupBox
    Public WithEvents lblSecRd_0 As System.Windows.Forms.Label
    Public WithEvents _Frame1_3 As System.Windows.Forms.GroupBox
    Public WithEvents optManufacture_0 As System.Windows.Forms.RadioButton
    Public WithEvents optManufacture_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Frame2_1 As System.Windows.Forms.Panel
    Public WithEvents lstSections As System.Windows.Forms.ListBox
    Public WithEvents cmdUserSection As System.Windows.Forms.Button
    Public WithEvents cmd_test_sec As System.Windows.Forms.Button
    Public WithEvents Combo_sect As System.Windows.Forms.ComboBox
    Public WithEvents _lblLine_6 As System.Windows.Forms.Label
    Public WithEvents _lblLine_5 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_19 As System.Windows.Forms.Label
    Public WithEvents lblsection As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_18 As System.Windows.Forms.Label
    Public WithEvents lblGrade As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_22 As System.Windows.Forms.Label
    Public WithEvents lbl_Fy As System.Windows.Forms.Label
    Public WithEvents _Frame1_1 As System.Windows.Forms.GroupBox
    Public WithEvents txtCHSinput_1 As System.Windows.Forms.TextBox
    Public WithEvents txtCHSinput_0 As System.Windows.Forms.TextBox
    Public WithEvents cmdCalcCm As System.Windows.Forms.Button
    Public WithEvents _lblLine_4 As System.Windows.Forms.Label
    Public WithEvents _lblLine_3 As System.Windows.Forms.Label
    Public WithEvents _lblCHS_2 As System.Windows.Forms.Label
    Public WithEvents _lblCHS_1 As System.Windows.Forms.Label
#End Region
End Class
