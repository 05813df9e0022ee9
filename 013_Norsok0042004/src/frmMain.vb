Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports System.IO.File
Imports System.IO
Imports Microsoft.Win32


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	' Norsok N-004 Annex C 2004
	' Updated code May 1998 to latest table in new S3 version of N-004
	' Generic Dependent Fy
	' This version for SI units.
	'
	' This code includes n = no for local member strength Md calcs (NetAreaReduction_noShear)
	'        does not include n = 0.6 factor for high shear local strength checks.
	'
	' SI units and notes .... Version SI 2.0 January 2000
	' Add formb() function  to permit changing section form between 'L ,LA, T, U and Channel for axial checks
	' SI  version - July 1998
	' No changes needed for buckling to handle 'L' and 'U' sections because only Pc capacity is used.
	' Updated with capability for 'L' and 'U' separation of width = t distance, and apply n = 0.6 factor for shear.
	' Version 1.0.1.1 - "U" and "L" fatigue added to stress concentration factor procedure
	' Version 1.0.2.1 - "L" bending checks added.
	' August 1999
	' Version 1.0.3.1 - Plate checks added
	' Sept. 20, 1999 changed "Lb" threshold to > (Pi * phiSD) not >= so that LOM > 0 needed. (Torsion capacity) and for fatigue (phiSD)
	' This requires that Lcol > 0 before Ngue is calculated.
	'
	' Dec. 1999 - Added external pressure, hydrostatic pressure fields on frame 7 for the plate capacity check.
	'           - updated the lstSPS.AddItem line to show same as other options. (Chords/stiffened legs)
	'           - Plate capacity always with unstiffened panels - code forces unstiffened data into the
	'             stiffened fields and the bshould use same as stiffened - "SPS"
	'           - Version 1.0.3.3
	' JANUARY, 2000 ring stiffener expansion
	' Version 1.0.4.0
	' NO BEAM ANALYSIS CHANGES,
	'
	' Changes for "L" and "U" sections worked out.
	' All elements of code look for sMat$ = "I-Shape" or "C-Shape" and process Mxx and Vy data as needed.
	' All capacity checks switch the Rx and Ry information in code so that section properties
	' for the minor axis bending go with the downstream equations as if "I" or "Channel" sections.
	' The only exceptions are the Torsion and Bending Capacity calcs with Area and ZZy and Ry required.
	' This keeps the calcs clearer and less cluttered.
	' The input procedure is straightforward just need to remember to pickup the input fields accordingly.
	'
	' Buckling Checks (in Clspb.vb) are different for a rolled versus welded section
	'
	' Jan 31, 2009 version 4.6.  Error in calculation of C1LTB (pg. 192) may have escaped notice for many years.
	' Per Eq. 7.4.38 and 7.4.40 the terms "My/Mmax" and "Mz/Mmax should be the absolute value. Earlier code had
	' neg terms and when (Mx/1.25Mp) was negative largest value of C2LTB was near 2.0 at (-0.25 Mx/Mp).  With the
	' correct abs. value the highest C2LTB is 1.0 and that occurs when Mx/Mp = 0.0.
	' NOTE: This change may cause some alterations in calculated 1670 values.
	'
	' This version is for Beam Bending checks against yield strength using envelope option only
	'
	' 2004 - Norsok N-004 code update - see notes at GammaM5 to M0 and GammaM5 to M1 when Ngue and Nc is < 1.0
	'  Beta factors added for LTB calcs and rolled/welded section checks.
	' Nov, 2007 Dec. 2007 - Feb. 2008 - CHS (Tubular) checks for axial and bending added
	'  New Fy selection logic put in place to accomodate CHS sections in Table 1 of Norsok N-004.
	'  Fy seems to be the actual Fy for thickness less than t = 16 mm (5/8"), but then for thickness >= 16 it seems no
	'  differention between sizes, whether t is 20 mm or 100 mm the value for Fy = 355.
	' Also included probable buckling checks in the written output, green book equations etc. for tubular sections.
	' Base friction shear force also included in Mt,Sd calculation.
	' Service checks removed from all calcs.
	' This version 6.0
	' Version 6.1 program ready to send out to beta testers.   Will not work for built up box or plate girders
	' Dec. 16, 2008
	' Corrected shearstress input by removing 'Const' from its declaration
	' Also correct dCapacitY$ declaration for results in Form6
	' 1:15 pm, Dec. 16, 08 - Removed dCapacity$ for modautos to avoid error. 
	' Jan. 08, 2010  corrected issues with user section data with diff. thickness for top and bottom - fixed.
	' Posted June, 2011

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ToolTip1 is Public and not WithEvents, so no Handles clause can bind its events, and any
	''' code holding a reference to this form can reach it.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' dlgOpen and dlgSave are Public and not WithEvents, so other code can set their paths and
	''' filters, but their events cannot be wired through Handles on these fields.
	''' </summary>
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	Friend WithEvents mnuPrintMSWord As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuMRU As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' The shape filter and reverse-order buttons are WithEvents, so their Click handlers can be
	''' bound here by Handles.
	''' </summary>
	Friend WithEvents cmdShape_reverse As System.Windows.Forms.Button
	Friend WithEvents cmdShape_All As System.Windows.Forms.Button
	Friend WithEvents cmdShape_CHS As System.Windows.Forms.Button
	Friend WithEvents cmdShape_RHS As System.Windows.Forms.Button
	Friend WithEvents cmdShape_C As System.Windows.Forms.Button
	Friend WithEvents cmdShape_I As System.Windows.Forms.Button

	''' <summary>
	''' Like every Boolean field here, this starts False, so any check of it made before it is set
	''' reads as not initialising.
	''' </summary>
	Private IsInitialising As Boolean

	Dim mTitle As String
	''' <summary>
	''' Starts False until set, so a test of it made before it is set behaves as if the form has
	''' finished loading.
	''' </summary>
	Dim mLoadingForm As Boolean
	' variables to save data for N-S003 check
	Dim mKeyInputError As Boolean
	Dim mS As cSectionProperties
	''' <summary>
	''' Declared as Object, so under Option Strict Off its members are bound at run time. A wrong
	''' member name or argument type fails only when the call runs, and it holds Nothing until
	''' assigned.
	''' </summary>
	Dim mCrun As Object 'cCrun
	
	''' <summary>
	''' The error and mode flags below all start False. A path that never sets one sees the default,
	''' not a value left from an earlier run of the same path.
	''' </summary>
	Dim mHaveClassInputError As Boolean
	Dim mNewSection As Boolean
	Dim mUserDataFile As Boolean
	Dim mSteelThicknesscode As String ' p15.5.6
	Dim mIsUserSection As Boolean
	Dim mUserSectionCancelled As Boolean
	Dim mIsUserFy As Boolean 'User override for Yield strength
	''' <summary>
	''' A Double field starts at 0.0. If it is divided into before it is set, the result is Infinity
	''' (for example 355 / 0.0) or NaN (0.0 / 0.0), not an exception, so a bad value can reach the
	''' output silently.
	''' </summary>
	Dim mFy As Double
	Dim mGrade As String
	
	''' <summary>
	''' The moment factors start at 0.0, and nothing in these declarations forces them to be set
	''' before use.
	''' </summary>
	Dim mCmLT As Double
	Dim mCmy As Double
	Dim mCmz As Double
	Dim mC1LTB As Double ' used for User section LTB check
	Dim mC2LTB As Double ' used for User section LTB check
	Dim mkcLTB As Double ' used for User section LTB check
	Dim mkLTB As Double ' used for User section LTB check as kLT
	Dim mCmy_N As Double
	Dim mCmz_N As Double
	' line from clspb.cls Beam checks
	Dim mLoadUnits As String
	'UPGRADE_NOTE: Variant was upgraded to Object which has a new behavior.
	Dim mAllowableStress As Object
	''' <summary>
	''' These are two separate flags, so the declarations do not stop both being True or both False.
	''' A check of one alone does not tell you the state of the other.
	''' </summary>
	Dim mRolled As Boolean
	Dim mWelded As Boolean
	''' <summary>
	''' The lengths below are kept as separate fields, so setting one does not update the others.
	''' </summary>
	Dim mLb As Double
	Dim mLcolMajor As Double ' Dec. 23, 02
	Dim mLcolMinor As Double ' Dec. 23, 02
	''' <summary>
	''' The design action fields all start at 0.0. A check that runs before they are read from input
	''' sees a zero load, not an error.
	''' </summary>
	Dim mNsd As Double
	Dim mMysd As Double
	Dim mMzsd As Double
	Dim mMtsd As Double
	Dim mVsd As Double
	''' <summary>
	''' The partial factors start at 0.0. If one is used as a divisor before it is set, the result
	''' is Infinity, not a thrown error.
	''' </summary>
	Dim mGammaM0 As Double
	Dim mGammaM1 As Double
	Dim mNeta As Double
	Dim mAlphaLT_a As Double
	Dim mAlphaLT_b As Double
	Dim mAlphaLT_c As Double
	Dim mAlphaLT_d As Double
	Dim mGammaM5 As Double
	Dim mGammaM As Double
	Dim mGammaMj As Double 'joints values
	Dim mPsiVec As Double
	
	' to store calc details for calcs form.
	Dim mCalcDetails As String
	' 02 project variables
	Dim mWebStiffCentres As Double
	''' <summary>
	''' The pressure value and the two hydrostatic flags are separate fields. A pressure can be held
	''' while mApplyHydro is False, and the flags start False.
	''' </summary>
	Dim mHydroPressure As Double
	Dim mHydroCapForceInNsd As Boolean
	Dim mApplyHydro As Boolean
	''' <summary>
	''' The ring stiffener dimensions start at 0.0, and mRingType starts as Nothing until assigned.
	''' </summary>
	Dim mRingSpacing As Double
	Dim mRingType As String ' given in frmRingStiffeners form.
	Dim mRingTf As Double
	Dim mRingtw As Double
	Dim mRingWebD As Double ' for CH shapes only
	Dim mRingBf As Double
	
	' module values
	Private mAppName As String
	''' <summary>
	''' These strings start as Nothing, not an empty string. Concatenation with &amp; treats Nothing
	''' as empty, but calling a method such as .Length or .Trim on one before it is set throws
	''' NullReferenceException.
	''' </summary>
	Private mAppVersion As String
	Private mAppVersionDate As String
	Private mAppAboutMessage As String
	Private mAppHelpFileName As String
	Private mRegisteredUser As String 'used in About Box - see frmAbout.frm
	
	' to set initial input directories for Open and Save As commands
	'   this is set in Public Function FindUserDataDir
	Private mAppHomeDirectory As String
	
	' initial settings for input file
	' private variable sSelectedShape that has the values:  Must change if more shapes are added
	' "IPE-Shape"
	' "WF-Shape"
	' "IPE22-Shape"
	' "IPE24-Shape"
	' "HE.M-Shape"
	' sMat$ = "Rolled-C" or
	' sMat$ = "Built-UpC" or any other option in listbox1
	Private mSelectedShape As String
	
	''' <summary>
	''' Starts False, and it is only a flag, so list order follows it only where code reads it.
	''' </summary>
	Private mReverseOrder As Boolean
	
End Class
