<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJointPunch1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _mnuFile_3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintMSWord As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintOutputM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuHelp_4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents cmdCalcDetails As System.Windows.Forms.Button
    Public WithEvents txtCalcDetails As System.Windows.Forms.TextBox
    Public WithEvents fraDetails As System.Windows.Forms.GroupBox
    Public WithEvents lbl_IRout_9 As System.Windows.Forms.Label
    Public WithEvents lbl_IRout_8 As System.Windows.Forms.Label
    Public WithEvents lbl_IRout_7 As System.Windows.Forms.Label
    Public WithEvents lbl_IRout_6 As System.Windows.Forms.Label
    Public WithEvents lbl_IRout_5 As System.Windows.Forms.Label
    Public WithEvents lbl_IRout_4 As System.Windows.Forms.Label
    Public WithEvents lbl_IRout_3 As System.Windows.Forms.Label
    Public WithEvents lbl_IRout_2 As System.Windows.Forms.Label
    Public WithEvents lbl_IRout_1 As System.Windows.Forms.Label
    Public WithEvents lbl_IRout_0 As System.Windows.Forms.Label
    Public WithEvents lbl_sym_2 As System.Windows.Forms.Label
    Public WithEvents lbl_sym_1 As System.Windows.Forms.Label
    Public WithEvents lbl_sym_0 As System.Windows.Forms.Label
    Public WithEvents lbl_IR_3 As System.Windows.Forms.Label
    Public WithEvents lbl_IR_2 As System.Windows.Forms.Label
    Public WithEvents lbl_IR_1 As System.Windows.Forms.Label
    Public WithEvents lbl_IR_0 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_3 As System.Windows.Forms.Label
    Public WithEvents lbl_cap_3 As System.Windows.Forms.Label
    Public WithEvents lbl_cap_2 As System.Windows.Forms.Label
    Public WithEvents lbl_cap_1 As System.Windows.Forms.Label
    Public WithEvents Lbl_q_5 As System.Windows.Forms.Label
    Public WithEvents Lbl_q_3 As System.Windows.Forms.Label
    Public WithEvents Lbl_q_2 As System.Windows.Forms.Label
    Public WithEvents Lbl_q_1 As System.Windows.Forms.Label
    Public WithEvents Lbl_q_0 As System.Windows.Forms.Label
    Public WithEvents _Lbl_q_h_1 As System.Windows.Forms.Label
    Public WithEvents _Lbl_q_h_0 As System.Windows.Forms.Label
    Public WithEvents lbl_chord_A As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_2 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_1 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_0 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents _Label29_0 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_8 As System.Windows.Forms.Label
    Public WithEvents _Label29_1 As System.Windows.Forms.Label
    Public WithEvents Lbl_q_6 As System.Windows.Forms.Label
    Public WithEvents Lbl_q_7 As System.Windows.Forms.Label
    Public WithEvents lbl_cap_0 As System.Windows.Forms.Label
    Public WithEvents img_gamma As System.Windows.Forms.PictureBox
    Public WithEvents img_beta As System.Windows.Forms.PictureBox
    Public WithEvents img_tor As System.Windows.Forms.PictureBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents _lbl_Muj_2 As System.Windows.Forms.Label
    Public WithEvents _lbl_Muj_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_Muj_0 As System.Windows.Forms.Label
    Public WithEvents _lbl_stresses_4 As System.Windows.Forms.Label
    Public WithEvents _lbl_Puj_2 As System.Windows.Forms.Label
    Public WithEvents _lbl_Puj_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_Puj_0 As System.Windows.Forms.Label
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
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents txtInput_17 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_16 As System.Windows.Forms.TextBox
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
    Public WithEvents lblGammaZj As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_3 As System.Windows.Forms.Label
    Public WithEvents lblCan_1 As System.Windows.Forms.Label
    Public WithEvents lblerror As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_0 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_1 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_5 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_6 As System.Windows.Forms.Label
    Public WithEvents _lblGeneral_7 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents _Label11_0 As System.Windows.Forms.Label
    Public WithEvents lblCan_0 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Public WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuMRU As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuResistanceFactors As System.Windows.Forms.ToolStripMenuItem

    Private mChordD As Double
    Private mChordT As Double
    Private mChordFy As Double
    Private mBraceD As Double
    Private mBraceT As Double
    Private mBraceFy As Double
    Private mChordTcan As Double
    Private mChordCanL As Double
    Private mChordTnom As Double
    Private mHaveChordCan As Boolean
    Private mTheta As Double
    Private mGap As Double
    Private mBeta As Double
    Private mTau As Double
    Private mGamma As Double
    Private mJointType As String
    Private mBetaInvalid As Boolean
    Private mGammaInvalid As Boolean
    Private mThetaInvalid As Boolean
    Private mChordPc As Double
    Private mChordMcip As Double
    Private mChordMcop As Double
    Private mBracePb As Double
    Private mBraceMbipb As Double
    Private mBraceMbopb As Double
    Private mUbrace As Double
    Private mGammaZj As Double
    Private mPy As Double
    Private mMp_ipb As Double
    Private mMp_opb As Double
    Private mChordfa As Double
    Private mChordfip As Double
    Private mChordfop As Double
    Private mBracefa As Double
    Private mBracefip As Double
    Private mBracefop As Double
    Private mChordFmin As Double
    Private mQuT As Double
    Private mQuC As Double
    Private mQuip As Double
    Private mQuop As Double
    Private mQgap As Double
    Private mQbeta As Double
    Private mQfax As Double
    Private mQfip As Double
    Private mQfop As Double
    Private mChord_qA_ax As Double
    Private mChord_qA_m As Double
    Private mPuj_T As Double
    Private mPuj_C As Double
    Private mMuj_ip As Double
    Private mMuj_op As Double
    Private mPd_T As Double
    Private mPd_C As Double
    Private mMd_ipb As Double
    Private mMd_opb As Double
    Private mGammaRj As Double
    Private mGammaRq As Double
    Private mCanFactor As Double
    Private mIR1 As Double
    Private mIR2 As Double
    Private mIR3 As Double
    Private mIR14_3_12 As Double
    Private mIR14_3_13 As Double
    Private mflagFut As Boolean
    Private mobjWord As Object
    Private mobjDoc As Object
    Private mAppName As String
    Private mVersion As String
    Private mVersionDate As String
    Private mAppAboutMessage As String
    Private mHelpFile As String
    Private mUserSetA As Boolean
    Private mCalcDetails As String
    Private Const mE_Young As Integer = 210000
    Private Const mGshear As Integer = 80000
    Private Const mPi As Double = 3.141592653589793
    Private mchrGamma As String = "Ɣ"
    Private mchrTheta As String = "Ɵ"
    Private mchrBeta As String = "β"
    Private mchrtau As String = "τ"
End Class
