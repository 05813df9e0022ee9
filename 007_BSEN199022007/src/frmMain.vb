#Region "Imports statements"
Imports ExtendedRichTextBox.RichTextBoxExtensions
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' ToolTip1 is Public and not WithEvents, so a Handles clause cannot bind to its events;
    ''' handlers would have to be attached with AddHandler.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Like ToolTip1, the file dialogs are Public without WithEvents, so other classes can reach
    ''' them and their events are not available to Handles clauses.
    ''' </summary>
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' mnuMRU is a menu item and m_MruList a separate object, so each must be kept up to date on
    ''' its own.
    ''' </summary>
    Friend WithEvents mnuMRU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdShape_reverse As System.Windows.Forms.Button
    Friend WithEvents cmdShape_All As System.Windows.Forms.Button
    Friend WithEvents cmdShape_CHS As System.Windows.Forms.Button
    Friend WithEvents cmdShape_RHS As System.Windows.Forms.Button
    Friend WithEvents cmdShape_C As System.Windows.Forms.Button
    Friend WithEvents cmdShape_I As System.Windows.Forms.Button
    Friend WithEvents cmdContinuousBeam As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mnuResistanceFactors As System.Windows.Forms.ToolStripMenuItem

#Region "Member Variable declarations"
	''' <summary>
	''' Boolean fields start False in VB, so this flag reads False until code sets it. Events fired
	''' before it is raised are not suppressed by it.
	''' </summary>
	Private IsInitialising As Boolean 'Flag for controls that may fire events during initialisation of Form (i.e. DefaultValue="" will cause immediate firing of events like Change, Click etc.)
	Private mTitle As String
	Private mLoadingForm As Boolean
	''' <summary>
	''' Starts False, like the other Boolean fields here.
	''' </summary>
	Private mKeyInputError As Boolean ' enables program end when save is requested but the relevant input boxes have not been validated.

	Private mS As cSectionProperties
	Private mHaveClassInputError As Boolean
	Private mUserDataFile As Boolean ' was program called from the UserData file?
	Private mUserSectionCancelled As Boolean ' has the userprofile been used to get the section but the cancel button has been pressed.

	Private mIsUserFy As Boolean
	Private mFy As Double
	Private mGrade As String
	Private mSteelThicknessCode As String

	Private mCmLT As Double
	''' <summary>
	''' This pair is held apart from mCmyBSEN19902 and mCmzBSEN19902. Setting one pair leaves the
	''' other unchanged, so each check must read the pair meant for it.
	''' </summary>
	Private mCmy As Double ' Moment coefficient used in BS 5950 for moment interaction calcs
	Private mCmz As Double ' Moment coefficient used in BS 5950 for moment interaction calcs
	Private mC1LTB As Double ' Moment coefficient used in BS 5950 for moment interaction calcs
	Private mC2LTB As Double ' Moment coefficient used in BS 5950 for moment interaction calcs
	Private mkcLTB As Double ' Moment coefficient used in BS 5950 for moment interaction calcs
	Private mkLTB As Double ' Moment coefficient used in BS 5950 for moment interaction calcs

	Private mCmyBSEN19902 As Double ' Moment coefficient used in BS EN 1993-1-1:2005 for moment interaction calcs
	Private mCmzBSEN19902 As Double ' Moment coefficient used in BS EN 1993-1-1:2005 for moment interaction calcs

	''' <summary>
	''' mRolled and mWelded are two independent flags rather than one, so both True or both False at
	''' once can be held. Code reading them should not assume exactly one is set.
	''' </summary>
	Private mRolled As Boolean
	Private mWelded As Boolean
	''' <summary>
	''' Member lengths start at 0.0 like the loads. A zero length is held as a value, with no
	''' separate flag for "not entered".
	''' </summary>
	Private mLb As Double 'length of beam between lateral restraints or un-until point
	Private mLcolMajor As Double 'length in Major axis of column (used for compression checks)
	Private mLcolMinor As Double 'length in minor axis of column (used for compression checks)
	Private mLcolTorFlex As Double 'length in torsional flexural buckling of a column (used for compression checks)

	''' <summary>
	''' Force and moment fields start at 0.0. A value never entered is therefore indistinguishable
	''' from a real zero load.
	''' </summary>
	Private mNsd As Double 'Maximum normal force (compresion or tension) within the member section
	Private mMysd As Double 'maximum moment in the major axis of the member (used for class determination). The value can be an estimate of the maximum moment obtained as CmLT*Mb_rd
	Private mMzsd As Double 'maximum moment in the minor axis of the member (used for class determination). The value can be an estimate of the maximum moment obtained as CmLT*Mb_rd
	Private mMvtsd As Double 'maximum torsional moment in the member section
	Private mVsd As Double
	Private mVyEd As Double

	''' <summary>
	''' Both flags start False, so neither adjustment is recorded until code sets it. Each must be
	''' cleared again before a new calculation that does not apply it.
	''' </summary>
	Private mIs_Use_6322_4 As Boolean 'Is design moment adjusted because of significant shear area (6.2.2.4)
	Private mIs_Use_6312_4 As Boolean 'Is design moment adjusted to account for hole in section (6.3.1.2)

	Private mCalcDetails As String
	''' <summary>
	''' Partial factors are Doubles that start at 0.0 until assigned. Used as divisors before that,
	''' they give Infinity (or NaN for 0/0) rather than raising an exception, so an unset factor
	''' shows up as a strange result, not an error.
	''' </summary>
	Private mGammaMj As Double
	Private mGammaM0 As Double 'material factor used for checking yielding within member cross sections
	Private mGammaM1 As Double ' material factor used for checking instability failures within the member
	Private mNeta As Double
	Private mAlphaLT_a As Double
	Private mAlphaLT_b As Double
	Private mAlphaLT_c As Double
	Private mAlphaLT_d As Double
	Private mGammaM5 As Double
	Private mGammaRt As Double
	Private mGammaRc As Double
	Private mGammaRb As Double
	Private mGammaRv As Double
	Private mGammafG1 As Double
	Private mGammaRh As Double ' Partial load factors for Hydrostatic loads (BS EN 1993-1-6:2007 Table 4.1)
	''' <summary>
	''' Wave, depth and ring dimensions are Single (about 7 significant digits), while forces and
	''' moments are Double. Mixing them widens the Single and keeps its rounding: 0.1F becomes
	''' 0.100000001490116 as a Double.
	''' </summary>
	Private mWaveL As Single
	Private mWaveH As Single
	Private mSWD As Single
	Private mMemberDepth As Single
	Private mRingSpacing As Single
	''' <summary>
	''' String fields such as mRingType start as Nothing, not as an empty string. Calling a method
	''' on one before it is assigned raises NullReferenceException.
	''' </summary>
	Private mRingType As String
	Private mRingtw As Single
	Private mRingWebD As Single
	Private mRingTf As Single
	Private mRingBf As Single
	''' <summary>
	''' Three separate hydrostatic flags start False. Applying the load, having its data and where
	''' the end force sits are tracked independently, so no one flag implies another.
	''' </summary>
	Private mApplyHydrostaticLoad As Boolean
	Private mHaveHydroData As Boolean
	Private mHydroEndForceIsInPd As Boolean

	''' <summary>
	''' Application text fields start as Nothing until assigned, like the other String fields.
	''' </summary>
	Private mAppName As String
	Private mAppVersion As String
	Private mAppVersionDate As String
	Private mAppHelpAboutMessage As String
	Private mAppHelpFileName As String
	Private mRegisteredUser As String
	Private mAppHomeDirectory As String

	''' <summary>
	''' Calls through this Object field are bound at run time, so the compiler cannot check member
	''' names or argument types against it.
	''' </summary>
	Private mCrun As Object ' Crystal report object
	Private mLoadUnits As String

	Private mSelectedShape As String

	''' <summary>
	''' One flag covers the order of the list boxes, so setting it affects every list that reads it,
	''' not one list alone.
	''' </summary>
	Private mReverseOrder As Boolean ' Flag for reversing order of list boxes

	''' <summary>
	''' mClient starts as Nothing, like every reference field here, until an instance is assigned.
	''' </summary>
	Private mClient As SecureOnCloudClient.SOCClient
	Private mLicenceDataFileName As String

#End Region

End Class
