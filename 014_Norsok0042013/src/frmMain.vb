' Declares the main form's designer-managed controls and the private fields that keep its working
' state for the life of each form instance. The state groups cover loading and input-error flags,
' section and steel-grade choices, code factors, applied design actions, hydrostatic and
' ring-stiffener settings, application details and a licence client. Fields start at their type
' defaults: numbers at 0, Booleans at False, and strings and objects at Nothing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' These three are Public and lack WithEvents, so no Handles clause can bind their events, and
	''' code outside the form can reach them.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	''' <summary>
	''' WithEvents lets methods attach to these controls through Handles clauses, and assigning a
	''' new instance to the field moves those handlers to it.
	''' </summary>
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
	Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
	Friend WithEvents mnuPrintMSWord As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuMRU As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents cmdShape_reverse As System.Windows.Forms.Button
	Friend WithEvents cmdShape_All As System.Windows.Forms.Button
	Friend WithEvents cmdShape_CHS As System.Windows.Forms.Button
	Friend WithEvents cmdShape_RHS As System.Windows.Forms.Button
	Friend WithEvents cmdShape_C As System.Windows.Forms.Button
	Friend WithEvents cmdShape_I As System.Windows.Forms.Button
	Friend WithEvents cmdContinuousBeam As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents GroupBoxLoads As System.Windows.Forms.GroupBox
	Friend WithEvents optALS_SLS As System.Windows.Forms.RadioButton
	Friend WithEvents optULS As System.Windows.Forms.RadioButton
	Friend WithEvents cmdHelpGammaFactors As System.Windows.Forms.Button
	Friend WithEvents fra_6322_4 As System.Windows.Forms.GroupBox
	Friend WithEvents opt6322_4_off As System.Windows.Forms.RadioButton
	Friend WithEvents opt6322_4_on As System.Windows.Forms.RadioButton
	Friend WithEvents fra_6312_4 As System.Windows.Forms.GroupBox
	Friend WithEvents opt6312_4_off As System.Windows.Forms.RadioButton
	Friend WithEvents opt6312_4_on As System.Windows.Forms.RadioButton

	''' <summary>
	''' Starts False, so any check against it reads False until code sets it.
	''' </summary>
	Private IsInitialising As Boolean

	Private mTitle As String
	Private mLoadingForm As Boolean
	Private mKeyInputError As Boolean
	Private mS As cSectionProperties
	''' <summary>
	''' Typed As Object, so any member access through it is late-bound and resolved only at run
	''' time, which needs Option Strict Off to compile.
	''' </summary>
	Private mCrun As Object
	Private mHaveClassInputError As Boolean
	Private mNewSection As Boolean
	Private mUserDataFile As Boolean

	Private mSteelThicknesscode As String

	Private mIsUserSection As Boolean
	Private mUserSectionCancelled As Boolean
	Private mIsUserFy As Boolean
	Private mFy As Double
	Private mGrade As String

	'Code variables
	Private mCmLT As Double, mCmy As Double, mCmz As Double
	Private mC1LTB As Double, mC2LTB As Double, mkcLTB As Double, mkLTB As Double
	Private mCmy_N As Double, mCmz_N As Double

	Private mLoadUnits As String
	''' <summary>
	''' As Object, it can hold a value of any type, and value types are boxed when stored here.
	''' </summary>
	Private mAllowableStress As Object

	Private mRolled As Boolean
	Private mWelded As Boolean

	Private mLb As Double


	Private mLcolMajor As Double
	Private mLcolMinor As Double
	Private mLcolTorFlex As Double


	Private mNsd As Double
	Private mMysd As Double
	Private mMzsd As Double
	Private mMtsd As Double
	Private mVsd As Double

	''' <summary>
	''' Like the other Double fields, it reads 0 until assigned, so a calculation that uses it unset
	''' works with 0 rather than failing.
	''' </summary>
	Private mVyEd As Double

	Private mGammaM0 As Double
	Private mGammaM1 As Double
	Private mNeta As Double
	Private mAlphaLT_a As Double
	Private mAlphaLT_b As Double
	Private mAlphaLT_c As Double
	Private mAlphaLT_d As Double
	Private mGammaM5 As Double
	Private mGammaM As Double
	Private mGammaMj As Double
	Private mPsiVec As Double

	Private mIs_Use_6322_4 As Boolean
	Private mIs_Use_6312_4 As Boolean
	Private mHaveALSLoad As Boolean

	Private mCalcDetails As String
	Private mWebStiffCentres As Double


	'Hydrostatic
	Private mHydroPressure As Double
	Private mHydroCapForceInNsd As Boolean
	Private mHydroCapForce As Double
	Private mApplyHydro As Boolean

	'Ring Stiffener
	Private mRingSpacing As Double
	Private mRingType As String
	Private mRingTf As Double
	Private mRingtw As Double
	Private mRingWebD As Double
	Private mRingBf As Double

	'Application specific property variables
	Private mAppName As String
	Private mAppVersion As String
	Private mAppVersionDate As String
	Private mAppAboutMessage As String
	Private mAppHelpFileName As String
	Private mRegisteredUser As String

	Private mAppHomeDirectory As String
	Private mchrGamma As String

	Private mSelectedShape As String
	Private mReverseOrder As Boolean

	''' <summary>
	''' Holds Nothing until an instance is assigned, so calling a member through it first raises a
	''' NullReferenceException.
	''' </summary>
	Private mClient As SecureOnCloudClient.SOCClient
	Private mLicenceDataFileName As String


End Class
