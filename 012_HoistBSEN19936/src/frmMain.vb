#Region "Option Statements"
Option Explicit On
#End Region

#Region "Imports Statements"
Imports System.IO
Imports System.Math
Imports SecureOnCloudClient
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Designer Declarations"
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnuBar As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintOutputM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents cmdDefinitions As System.Windows.Forms.Button
    Public WithEvents picBeam As System.Windows.Forms.PictureBox
    Public WithEvents cmdUserSection As System.Windows.Forms.Button
    Public WithEvents lstWarnings As System.Windows.Forms.ListBox
    Public WithEvents lstErrors As System.Windows.Forms.ListBox
    Public WithEvents cmdViewCalcDetails As System.Windows.Forms.Button
    Public WithEvents txtSpan2_K_LTB As System.Windows.Forms.TextBox
    Public WithEvents optWelded As System.Windows.Forms.RadioButton
    Public WithEvents optRolled As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMRU As System.Windows.Forms.ToolStripMenuItem
#End Region

#Region "General Declarations"

#Region "Boolean Declarations"
    Private IsInitialising As Boolean
    Private mUserSectionCancelled As Boolean '	= True if user cancels dialogs when opening User Sections or User Bolts. Prevents section being added to lstSections.
    Private mIsFlangeParallel As Boolean '	= True if beam section has parallel sided flanges; False if beam is a rolled I or H section.
    Private mIsRolled As Boolean '	    = True if beam section is rolled I or H; False if other section (eg plate girder)
    ''' <summary>
    ''' This flag and mIsCantilever describe the same choice and must always be set as opposites.
    ''' Updating one without the other leaves the span type ambiguous.
    ''' </summary>
    Private mIsSimple As Boolean '	    = True if span type is simple; False if span type is cantilever
    Private mIsCantilever As Boolean '    = True if span type is cantilever; False if span type is simple
    Private mHaveEndSupport As Boolean '	= True if there is support at one end of the beam
#End Region

#Region "Integer Declarations"
    Private mHoistClass As Short
    Private mIsPrintPreview As Boolean '   = True if Print preview is requested
#End Region

#Region "Double Declarations"
    Private mTrolleyWeight As Double
    Private mSWL As Double
    Private mHoistVelocity As Double
    Private mWheelDistance As Double
    Private mWheelCentres As Double
    Private mWheelNumber As Double
    Private mEndDistanceXe As Double
    Private mFy As Double
    Private mLb As Double
    Private mSpan1 As Double '; span 1 in m
    Private mSpan2 As Double '; span 2 in m
    Private mSpan1_K_LTB As Double '; span 1 value of correction factor used in calculation of slenderness of LTB
    Private mSpan2_K_LTB As Double '; span 2 value of correction factor used in calculation of slenderness of LTB
    Private mSpan1_Lc As Double '; span 1 corrected length used in calculation of slenderness of LTB according to quidance in table 5 of BSEN 1993-6:2007
    Private mSpan2_Lc As Double '; span 2 corrected length used in calculation of slenderness of LTB according to quidance in table 5 of BSEN 1993-6:2007
    ''' <summary>
    ''' For example, span 1 Lc = 4.2 m and span 2 Lc = 5.0 m give 5.0 m. The longer corrected length
    ''' governs slenderness.
    ''' </summary>
    Private mSpan_Lc As Double '; maximum of span_1_Lc and span_2_Lc, an intermediate variable used in calculation
    Private mReaction1 As Double '; maximum end reaction in kN from end 1
    Private mReaction2 As Double '; maximum end reaction in kN from end 2
    Private mDeflection1 As Double '; deflection at end 1 of beam due to self weight in mm
    Private mDeflection2 As Double '; deflection at end 2 of beam due to self weight in mm
    Private mBeamWeightkg As Double '; self weight of beam in kg per metre
    Private mGammaG As Double
    Private mPhi2 As Double
    Private mFzTotal As Double '; total load (kN)
    ''' <summary>
    ''' For example, 40 kN total on 4 wheels gives 10 kN per wheel. mWheelNumber is a Double, so a
    ''' zero count gives Infinity or NaN rather than raising an exception.
    ''' </summary>
    Private mFzWheel As Double '; maximum wheel load in Z direction (kN) = mFzTotal / mWheelNumber
    Private mFyTotal As Double '; total side load (kN)
    Private mFzTotal_ser As Double '; total load (kN) for serviceability limit state
    Private mFzWheel_ser As Double '; maximum wheel load in Z direction (kN) = mFzTotal / mWheelNumber for serviceability limit state
    Private mFyTotal_ser As Double '; total side load (kN) for serviceability limit state
    ''' <summary>
    ''' Visual Basic bounds are upper indices, so this is a 4 × 3 array, with the first index 0 to 3
    ''' and the second 0 to 2.
    ''' </summary>
    Private mStressFactors(3, 2) As Double '; Array of stress factors R() & M() required to calculate local flange shear stress
    Private mK_superimposed As Double '; value for superimposed bending from 6.5.2(2)
    Private mf_oxEdser As Double '; normal bending stress (N/mm^2)
    Private mf_oyEdser As Double '; bending stress due to lateral load (N/mm^2)
    Private mf_oyendEdser As Double '; bending stress at end of beam due to lateral loading (N/mm^2)
    Private mf_xEd1_ser As Double '; stress due to primary bending moment at the section considered, about x-x (N/mm^2)
    Private mf_yEd1_ser As Double '; local bending stress (N/mm^2)
    Private mf_xEd2_ser As Double '; stress due to secondary bending moment at the section considered, about x-x (N/mm^2)
    Private mf_yEd2_ser As Double '; local bending stress (N/mm^2)
    Private mTor_Ed1_ser As Double '; stress due to primary torsional moment at the section considered (N/mm^2)
    Private mTor_Ed2_ser As Double '; stress due to secondary torsional moment at the section considered (N/mm^2)
    Private mEquivStress1 As Double '; equivalent stress (N/mm^2) at end 1
    Private mEquivStress2 As Double '; equivalent stress (N/mm^2) at end 2
    Private mMyy1_Ed As Double '; applied bending moment at end 1 about y-y axis (kNm)
    Private mMyy2_Ed As Double '; applied bending moment at end 2 about y-y axis (kNm)
    ''' <summary>
    ''' For example, 30 kNm at end 1 and 45 kNm at end 2 give 45 kNm.
    ''' </summary>
    Private mMyymax_Ed As Double '; maximum of mMyy1_Ed & mMyy2_Ed (kNm)
    Private mMzz1_Ed As Double '; applied bending moment at end 1 about z-z axis (kNm)
    Private mMzz2_Ed As Double '; applied bending moment at end 2 about z-z axis (kNm)
    Private mMzzmax_Ed As Double '; maximum of mMzz1_Ed & mMzz2_Ed (kNm)
#End Region
#End Region

#Region "Const Declarations"
    ''' <summary>
    ''' Held as Integer, so the value is exact. Stresses built from it are in N/mm², matching the
    ''' stress fields above.
    ''' </summary>
    Private Const mE_Young As Integer = 205000 '; Young's Modulus of Steel in N/mm²
    Private Const mG_shear As Integer = 80000 '; Shear Modulus of Steel in N/mm²
    ''' <summary>
    ''' Short holds only whole numbers, so a fractional partial factor would need a floating-point
    ''' type here. At 1, dividing a resistance by this factor leaves it unchanged.
    ''' </summary>
    Private Const mGammaM0 As Short = 1 ';          Partial factor for Resistance of cross-section according to UK NA 3.3.4
    Private Const mGammaM1 As Short = 1 ';          Partial factor for Resistance of member to instability according to UK NA 3.4.7
    ''' <summary>
    ''' Multiply a force in N by this to get kN, e.g. 12500 N × 0.001 = 12.5 kN.
    ''' </summary>
    Private Const N_kN As Double = 0.001# '       = scale factor for units conversion from N to kN
    ''' <summary>
    ''' Multiply a moment in Nmm by this to get kNm, e.g. 45,000,000 Nmm × 0.000001 = 45 kNm.
    ''' </summary>
    Private Const Nmm_kNm As Double = 0.000001# ' = scale factor for units conversion from Nmm to kNm
#End Region

#Region "MRU List"
#End Region

#Region "App Path and Size and Message Strings"
    Private mAppName As String
    Private mVersionDate As String
    Private mVersion As String
    Private mAppAboutMessage As String
    Private mHelpFile As String
#End Region

#Region "Display String Declarations"
    Private mCalcDetails As String '	        = Run summary for all checks
    Private mTitle As String '		    = Run title
#End Region

#Region "Selected Section Declarations"
    Private mS As cSectionProperties '              Instance of the cSectionProperties class which stores the shape & section properties    
    ''' <summary>
    ''' Holds "ALL" until another shape is selected.
    ''' </summary>
    Private mSelectedShape As String = "ALL"
    Private mBeamSW_kg As Double '                  = self-weight of beam in kg / m
    Private mBeamSW_N As Double '                   = self-weight of beam in N / m
    ''' <summary>
    ''' Starts False, so sections are listed in their original order until the user reverses it.
    ''' </summary>
    Private mReverseOrder As Boolean = False '              = True for reversed order Section listing. False for the original order

#End Region

#Region "Utilisation Ratios and Intermediate Results"
    Private mFfRd_end As Double '		        = design plastic shear strength in N/mm² at end of span
    Private mFfRd_span As Double '		    = design plastic shear strength in N/mm² at centreof span
    Private mFlangeEndCheckNotRequired As Boolean '	= True if capacity check for local flange shear not required
    Private mChiLT As Double '		            = stability factor
    Private mMy_Rd As Double '		            = resistance moment to yield (elastic) about y-y axis (kNm)
    Private mMz_Rd As Double '		            = resistance moment to yield (elastic) about z-z axis (kNm)
    Private mIRflangeSpan As Double '	        = utilisation ratio for local shear check of flange at span
    Private mIRflangeEnd As Double '	        = utilisation ratio for local shear check of flange at end
    Private mIR_LTB_Myy1 As Double ' = utilisation ratio for bending and torsion moment about y-y axis at end 1 for LTB from section (41) of Eurocode 3: Part 1-1
    Private mIR_LTB_Mzz1 As Double ' = utilisation ratio for bending and torsion moment about z-z axis at end 1 for LTB from section (41) of Eurocode 3: Part 1-1
    Private mIR_LTB_Myy2 As Double ' = utilisation ratio for bending and torsion moment about y-y axis at end 2 for LTB from section (41) of Eurocode 3: Part 1-1
    Private mIR_LTB_Mzz2 As Double ' = utilisation ratio for bending and torsion moment about Z-z axis at end 2 for LTB from section (41) of Eurocode 3: Part 1-1
    Private mIR_7_5_1 As Double '		        = utilisation ratio for bending, stress from self weight, stress from moments due to lateral loading and stress from superimposed bending and torsion 6.7.
    Private mIR_7_5_2 As Double '		        = utilisation ratio for bending, stress from self weight, stress from moments due to lateral loading and stress from superimposed bending and torsion 6.7.
    Private mIR_7_5_shear As Double '           = utilisation ratio for bending, stress from self weight, stress from moments due to lateral loading and stress from superimposed bending and torsion 6.7.
#End Region

#Region "SecureOnCloud Declarations"
    Private mClient As SecureOnCloudClient.SOCClient
#End Region

#Region "Licence Data"
    Private mLicenceDataFileName As String
    Private mRegisteredUser As String
#End Region

#Region "Rough calcs"
    ''' <summary>
    ''' This character is U+0263, the Latin letter gamma, not the Greek γ (U+03B3). A text search
    ''' for the Greek letter will not find it.
    ''' </summary>
    Private mchrGamma As String = "ɣ"
    Private mchrPhi As String = "Φ"
    Private mchrMu As String = "μ"
    Private mchrBeta As String = "β"
    Private mchrSigma As String = "σ"
    Private mchrTau As String = "τ"
#End Region

#Region "Constructor and Dispose"
    ''' <summary>
    ''' Marked as non-user code, so the debugger steps over it when Just My Code is enabled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base Form must be constructed before any designer code creates controls on it.
        MyBase.New()
        ' The flag is True only while InitializeComponent runs. Setting initial control values
        ' there can raise WithEvents handlers, and this lets those handlers tell designer setup
        ' apart from user input.
        IsInitialising = True
        InitializeComponent()
        ' Cleared only after every control exists. A handler that sees False can therefore read
        ' any other control on the form.
        IsInitialising = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose. On the finalizer path
        ' (Disposing = False) other objects may already be collected and must not be touched.
        If Disposing Then
            If Not components Is Nothing Then
                ' The designer places non-control components such as the tooltip in this
                ' container. The Nothing check covers a form with no such components.
                components.Dispose()
            End If
        End If
        ' Always called, whichever path is taken, so the base Form releases its window handle and
        ' child controls.
        MyBase.Dispose(Disposing)
    End Sub
#End Region

End Class
