<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNorsokPunch
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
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
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuFile_3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuPrintOutputM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuHelp_4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents cmdCalcDetails As System.Windows.Forms.Button
    Public WithEvents lblGammam As System.Windows.Forms.Label
    Public WithEvents lbl_brace_f_2 As System.Windows.Forms.Label
    Public WithEvents lbl_brace_f_1 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
	Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
	Friend WithEvents mnuPrintMSWord As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuMRU As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents cmdHelp_Mip As System.Windows.Forms.Button
#End Region

	Private mChordFy As Double
	Private mChordD As Double
	Private mChordT As Double
	Private mChordFut As Double
	Private mBraceT As Double
	Private mBraceD As Double
	Private mBraceFy As Double
	Private mChordCanL As Double
	Private mChordTcan As Double
	Private mChordTnom As Double
	Private mHaveChordCan As Boolean
	Private mTheta As Double
	Private mGap As Double
	Private mBeta As Double
	Private mTau As Double
	Private mGamma As Double
	Private mLength As Double
	Private mJointType As String
	Private mBetaInvalid As Boolean
	Private mGammaInvalid As Boolean
	Private mThetaInvalid As Boolean
	Private mChordMip As Double
	Private mChordAx As Double
	Private mChordMop As Double
	Private mBraceMop As Double
	Private mBraceAx As Double
	Private mBraceMip As Double
	Private mBraceAx_perp As Double
	Private mMysd As Double
	Private mNsd As Double
	Private mMzsd As Double
	Private mChordfip As Double
	Private mChordfa As Double
	Private mChordfop As Double
	Private mChord_A As Double
	Private mBracefip As Double
	Private mBracefa As Double
	Private mBracefop As Double
	Private mChordFmin As Double
	Private mQuip As Double
	Private mQuT As Double
	Private mQuC As Double
	Private mQuop As Double
	Private mQgap As Double
	Private mQbeta As Double
	Private mQfax As Double
	Private mQfaxt As Double
	Private mQfip As Double
	Private mQfop As Double
	Private mMrd_ip As Double
	Private mNrd_T As Double
	Private mNrd_C As Double
	Private mMrd_op As Double
	Private mGammaMat As Double
	Private mCanFactor As Double
	Private mHaveALSload As Boolean = False
	Private ir5 As Double
	Private ir5_1 As Double
	Private mIR3 As Double
	Private mIR1 As Double
	Private mIR2 As Double
	Private ir4 As Double
	Private ir5_2 As Double
	Private ir_olap As Double
	Private mflagFut As Boolean
	Private mTitle As String
	Private mobjWord As Object
	Private mobjDoc As Object
	Private mVersionDate As String
	Private mAppName As String
	Private mVersion As String
	Private mAppAboutMessage As String
	Private mHelpFile As String
	Private mUserSetA As Boolean
	Private mCalcDetails As String
	Private Const mE_Young As Integer = 210000
	Private Const mGshear As Integer = 80000
	Private Const mPi As Double = 3.14159265
	Private mFooter2 As String
	Private mFooter1 As String
	Private mFooter3 As String
	Private mchrGamma As String = "Ɣ"
	Private mchrTheta As String = "Ɵ"
	Private mchrBeta As String = "β"
	Private mchrtau As String = "τ"
End Class
