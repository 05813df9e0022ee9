' Holds the main form's controls and state for a steel member code check: the section object,
' design lengths, yield stress, resistance and safety factors, wave and ring data, app details and
' a licensing client. Callers supply inputs mostly through write-only properties. Assigning
' SectionObject, or calling RunCodeCheck, runs PassInputData. PassInputData clears every result
' label and pass/fail marker, then adjusts the inputs that depend on the section shape and calls
' RunAISC. Any field RunAISC reads must already be set when SectionObject is assigned, because
' that setter starts the check at once.
Imports System.ComponentModel
Imports System.Resources
Imports SecureOnCloudClient

Namespace AISC_360_16_10
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Effective length input for the z-z / torsional buckling check; PassInputData relabels it for
    ''' non-tube shapes according to mUseSpec_1.
    ''' </summary>
    Public WithEvents txt_KzL As System.Windows.Forms.TextBox
    Public WithEvents lbl_KzL As System.Windows.Forms.Label
    ''' <summary>
    ''' Torsion moment input, enabled only for "O" and "[]" shapes; for any other shape
    ''' PassInputData disables it and forces it to 0.
    ''' </summary>
    Public WithEvents txtMz_Torsion As System.Windows.Forms.TextBox
    Public WithEvents lblMz_Torsion As System.Windows.Forms.Label
    Friend WithEvents mnuChaptK_joints_360_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChaptK_joints360_16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents optSpec_2 As System.Windows.Forms.RadioButton
    Friend WithEvents optSpec_1 As System.Windows.Forms.RadioButton
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdGetCb As System.Windows.Forms.Button
    Friend WithEvents mnuTorsionUBChannel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtG5_Lv As System.Windows.Forms.TextBox
    Public WithEvents lblG5_Lv As System.Windows.Forms.Label

    ''' <summary>
    ''' Filled by the MomentMajor and MomentMinor setters as text with two decimals.
    ''' </summary>
    Public WithEvents txtInput_8 As System.Windows.Forms.TextBox
    Public WithEvents txtInput_9 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The result, code-check, shear, phi/omega, stress and additional-data labels below are all
    ''' blanked at the start of each PassInputData, so a check that stops early shows no stale
    ''' values.
    ''' </summary>
    Public WithEvents lblMemberStresses_5 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_1 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_2 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_3 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_4 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_5 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_6 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_7 As System.Windows.Forms.Label
    Public WithEvents lblYieldRatioShear As System.Windows.Forms.Label
    Public WithEvents lblMemberStresses_0 As System.Windows.Forms.Label
    Public WithEvents lblMemberStresses_1 As System.Windows.Forms.Label
    Public WithEvents lblMemberStresses_2 As System.Windows.Forms.Label
    Public WithEvents lblMemberStresses_3 As System.Windows.Forms.Label
    Public WithEvents lblMemberStresses_4 As System.Windows.Forms.Label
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
    Public WithEvents lbl_res_11 As System.Windows.Forms.Label
    Public WithEvents lbl_res_13 As System.Windows.Forms.Label
    Public WithEvents lbl_res_12 As System.Windows.Forms.Label
    Public WithEvents lbl_res_14 As System.Windows.Forms.Label
    Public WithEvents lblShear_3 As System.Windows.Forms.Label
    Public WithEvents lblShear_0 As System.Windows.Forms.Label
    Public WithEvents lblShear_1 As System.Windows.Forms.Label
    Public WithEvents lblShear_2 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_20 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_21 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_22 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_23 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_24 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_5 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_4 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_3 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_2 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_1 As System.Windows.Forms.Label
    Public WithEvents lblCodeCheck_0 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_4 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_3 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_1 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_2 As System.Windows.Forms.Label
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
    Public WithEvents lblPass_Fail_0 As System.Windows.Forms.Label
    Friend WithEvents lblPhiOmega_4 As System.Windows.Forms.Label
    Friend WithEvents lblPhiOmega_3 As System.Windows.Forms.Label
    Friend WithEvents lblPhiOmega_2 As System.Windows.Forms.Label
    Friend WithEvents lblPhiOmega_1 As System.Windows.Forms.Label
    Friend WithEvents lblPhiOmega_0 As System.Windows.Forms.Label
    Friend WithEvents lblStressRatio2 As System.Windows.Forms.Label
    Friend WithEvents lblStressRatio1 As System.Windows.Forms.Label
    Public WithEvents lblYieldRatioMin As System.Windows.Forms.Label
    Public WithEvents lblYieldRatioMax As System.Windows.Forms.Label
    Friend WithEvents lblStressRatio3 As System.Windows.Forms.Label
    Friend WithEvents lblPhiNonstandard As System.Windows.Forms.Label

    ''' <summary>
    ''' Section being checked; PassInputData reads its Shape and symmetry whenever mLoadingForm is
    ''' False, so it must be assigned before a check runs outside form loading.
    ''' </summary>
    Private mS As cSectionProperties
    ''' <summary>
    ''' Late-bound code-check object, exposed read-only through CodeCheckObject.
    ''' </summary>
    Private mCrun As Object

    Private mUserSectionCancelled As Boolean
    ''' <summary>
    ''' While True, PassInputData only clears the outputs and skips the shape logic and RunAISC;
    ''' this keeps a half-built form from running a check.
    ''' </summary>
    Private mLoadingForm As Boolean
    ''' <summary>
    ''' Stored as Single although Fyield takes a Double, so the value is narrowed on assignment.
    ''' </summary>
    Private mFy As Single
    ''' <summary>
    ''' Lateral-torsional and column lengths, read back through BeamLb, BeamLcolMajor and
    ''' BeamLcolMinor.
    ''' </summary>
    Private mLb As Single
    Private mLcolx As Single
    Private mLcoly As Single
    ''' <summary>
    ''' Selects which wording PassInputData gives the KzL label for non-tube shapes.
    ''' </summary>
    Private mUseSpec_1 As Boolean
    ''' <summary>
    ''' Compared exactly with "LRFD" and "ASD" in PhiOmegaNonStandard; any other value changes
    ''' neither non-standard flag.
    ''' </summary>
    Private mDesignMethod As String

    ''' <summary>
    ''' Wave, water depth, member depth and ring stiffener data are stored here by the write-only
    ''' setters below.
    ''' </summary>
    Private mWaveL As Single 'wave properties
    Private mWaveH As Single
    Private mSWD As Single
    Private mMemberDepth As Single
    Private mRingSpacing As Single
    Private mRingType As String
    Private mRingTf As Single
    Private mRingtw As Single
    Private mRingWebD As Single
    Private mRingBf As Single
    ''' <summary>
    ''' Hydrodynamic switches, set through HydroDataLoaded and AddHydrostaticEndForce.
    ''' </summary>
    Private mHaveHydroData As Boolean
    Private mAddHydroEndForce As Boolean

    Private WithEvents m_MruList As cMruList
    ''' <summary>
    ''' Marks user-overridden factors: one flag applies to LRFD phi and one to ASD omega, and
    ''' PhiOmegaNonStandard sets only the one matching mDesignMethod.
    ''' </summary>
    Private mPhiNonstandard As Boolean
    Private mOmegaNonstandard As Boolean
    ''' <summary>
    ''' Resistance factors (phi) and safety factors (omega) for tension, compression, bending and
    ''' shear, each stored as given by its setter with no range checks.
    ''' </summary>
    Private mPhi_t As Single
    Private mPhi_c As Single
    Private mPhi_b As Single
    Private mPhi_v As Single
    Private mOmega_t As Single
    Private mOmega_c As Single
    Private mOmega_b As Single
    Private mOmega_v As Single

    Private mAppName As String
    Private mAppVersion As String
    Private mAppVersionDate As String
    Private mAppHelpFileName As String
    Private mRegisteredUser As String
    Private mAppHomeDirectory As String

    ''' <summary>
    ''' Licensing client and its data file name, supplied by the host through write-only properties.
    ''' </summary>
    Private mClient As SOCClient
    Private mLicenceDataFileName As String

    Public WriteOnly Property Client As SOCClient
        Set(value As SOCClient)
            mClient = value
        End Set
    End Property

    Public WriteOnly Property LicenceDataFile As String
        Set(value As String)
            mLicenceDataFileName = value
        End Set
    End Property

    Public ReadOnly Property HomeDirectory As String
        Get
            Return mAppHomeDirectory
        End Get
    End Property

    Public ReadOnly Property AppVersionDate As String
        Get
            Return mAppVersionDate
        End Get
    End Property

    Public ReadOnly Property AppVersion As String
        Get
            Return mAppVersion
        End Get
    End Property

    Public ReadOnly Property AppName As String
        Get
            Return mAppName
        End Get
    End Property

    Public Property RegisteredUser As String
        Get
            Return mRegisteredUser
        End Get
        Set(value As String)
            mRegisteredUser = value
        End Set
    End Property


    Public ReadOnly Property AppHelpFile As String
        Get
            Return mAppHelpFileName
        End Get
    End Property

    ''' <summary>
    ''' Inverts the flag onto the print menu: True disables printing and False enables it;
    ''' PassInputData sets it False at the start of every run.
    ''' </summary>
    Public WriteOnly Property HaveInvalidData As Boolean
        Set(value As Boolean)
            Select Case value
                Case True
                    Me.mnuprintM.Enabled = False
                Case False
                    Me.mnuprintM.Enabled = True
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the section and immediately runs PassInputData, so each assignment
    ''' refreshes the results; the getter returns the field by assigning to the property name.
    ''' </summary>
    Public Property SectionObject As cSectionProperties
        Get
            SectionObject = mS
        End Get
        Set(value As cSectionProperties)
            mS = value
            PassInputData()
        End Set
    End Property

    Public WriteOnly Property UserSectionCancelled As Boolean
        Set(value As Boolean)
            mUserSectionCancelled = value
        End Set
    End Property

    ''' <summary>
    ''' Formats with "#0.00", keeping at least one integer digit and two decimals, e.g. 7.5 gives
    ''' "7.50" and 0.5 gives "0.50".
    ''' </summary>
    Public WriteOnly Property MomentMajor As Double
        Set(value As Double)
            Me.txtInput_8.Text = Format(value, "#0.00")
        End Set
    End Property

    Public WriteOnly Property MomentMinor As Double
        Set(value As Double)
            Me.txtInput_9.Text = Format(value, "#0.00")
        End Set
    End Property

    Public WriteOnly Property Fyield As Double
        Set(value As Double)
            mFy = value
        End Set
    End Property

    ''' <summary>
    ''' The flag that changes is picked by mDesignMethod at the moment of the call, e.g. with "ASD"
    ''' only mOmegaNonstandard moves; the notice label follows the value whatever the method is.
    ''' </summary>
    Public WriteOnly Property PhiOmegaNonStandard As Boolean
        Set(value As Boolean)

            Select Case value
                Case True
                    If mDesignMethod = "LRFD" Then mPhiNonstandard = True
                    If mDesignMethod = "ASD" Then mOmegaNonstandard = True
                    Me.lblPhiNonstandard.Visible = True
                Case False
                    If mDesignMethod = "LRFD" Then mPhiNonstandard = False
                    If mDesignMethod = "ASD" Then mOmegaNonstandard = False
                    Me.lblPhiNonstandard.Visible = False

            End Select

        End Set
    End Property

    ''' <summary>
    ''' Per-action factor setters; they only store the value and trigger no recalculation.
    ''' </summary>
    Public WriteOnly Property PhiAISC_t As Single
        Set(value As Single)
            mPhi_t = value
        End Set
    End Property
    Public WriteOnly Property PhiAISC_c As Single
        Set(value As Single)
            mPhi_c = value
        End Set
    End Property
    Public WriteOnly Property PhiAISC_b As Single
        Set(value As Single)
            mPhi_b = value
        End Set
    End Property
    Public WriteOnly Property PhiAISC_v As Single
        Set(value As Single)
            mPhi_v = value
        End Set
    End Property
    Public WriteOnly Property Omega_t As Single
        Set(value As Single)
            mOmega_t = value
        End Set
    End Property
    Public WriteOnly Property Omega_c As Single
        Set(value As Single)
            mOmega_c = value
        End Set
    End Property
    Public WriteOnly Property Omega_b As Single
        Set(value As Single)
            mOmega_b = value
        End Set
    End Property
    Public WriteOnly Property Omega_v As Single
        Set(value As Single)
            mOmega_v = value
        End Set
    End Property
    ''' <summary>
    ''' Hydro and ring setters also only store values; any effect on results waits for the next
    ''' PassInputData.
    ''' </summary>
    Public WriteOnly Property HydroDataLoaded As Boolean
        Set(value As Boolean)
            mHaveHydroData = value
        End Set
    End Property
    Public WriteOnly Property AddHydrostaticEndForce As Boolean
        Set(value As Boolean)
            mAddHydroEndForce = value
        End Set
    End Property
    Public WriteOnly Property WaveLength As Single
        Set(value As Single)
            mWaveL = value
        End Set
    End Property
    Public WriteOnly Property WaveHeight As Single
        Set(value As Single)
            mWaveH = value
        End Set
    End Property
    Public WriteOnly Property StillWaterDepth As Single
        Set(value As Single)
            mSWD = value
        End Set
    End Property
    Public WriteOnly Property MemberDepth As Single
        Set(value As Single)
            mMemberDepth = value
        End Set
    End Property
    Public WriteOnly Property RingSpacing As Single
        Set(value As Single)
            mRingSpacing = value
        End Set
    End Property
    Public WriteOnly Property RingType As String
        Set(value As String)
            mRingType = value
        End Set
    End Property

    Public WriteOnly Property RingWebT As Single
        Set(value As Single)
            mRingtw = value
        End Set
    End Property

    Public WriteOnly Property RingWebD As Single
        Set(value As Single)
            mRingWebD = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeT As Single
        Set(value As Single)
            mRingTf = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeB As Single
        Set(value As Single)
            mRingBf = value
        End Set
    End Property

    ''' <summary>
    ''' Returned as Object, so callers reach its members late-bound.
    ''' </summary>
    Public ReadOnly Property CodeCheckObject() As Object
        Get
            Return mCrun
        End Get
    End Property

    Public ReadOnly Property BeamLb As Single
        Get
            Return mLb
        End Get
    End Property

    Public ReadOnly Property BeamLcolMajor As Single
        Get
            Return mLcolx
        End Get
    End Property

    Public ReadOnly Property BeamLcolMinor As Single
        Get
            Return mLcoly
        End Get
    End Property

    ''' <summary>
    ''' Public entry that reruns the whole clear-and-check sequence without reassigning the section.
    ''' </summary>
    Public Sub RunCodeCheck()

        PassInputData()

    End Sub

    ''' <summary>
    ''' Resets every result display, then, unless the form is loading, prepares the shape-dependent
    ''' inputs and calls RunAISC; clearing comes first so that any output left afterwards was
    ''' written by this run.
    ''' </summary>
    Private Sub PassInputData()

        ' Re-enables printing before the new results are produced.
        Me.HaveInvalidData = False
        ' Pass/fail markers are hidden rather than blanked, so the check must make them visible
        ' again for each result it reports.
        lblPass_Fail_0.Visible = False
        lblPass_Fail_1.Visible = False
        lblPass_Fail_2.Visible = False
        lblPass_Fail_3.Visible = False
        lblPass_Fail_4.Visible = False
        lblPass_Fail_5.Visible = False
        lbl_res_1.Text = ""
        lbl_res_2.Text = ""
        lbl_res_3.Text = ""
        lbl_res_4.Text = ""
        lbl_res_5.Text = ""
        lbl_res_6.Text = ""
        lbl_res_7.Text = ""
        lbl_res_8.Text = ""
        lbl_res_9.Text = ""
        lbl_res_10.Text = ""
        lbl_res_11.Text = ""
        lbl_res_12.Text = ""
        lbl_res_13.Text = ""
        lbl_res_14.Text = ""
        lblCodeCheck_0.Text = ""
        lblCodeCheck_1.Text = ""
        lblCodeCheck_2.Text = ""
        lblCodeCheck_3.Text = ""
        lblCodeCheck_4.Text = ""
        lblCodeCheck_5.Text = ""
        lblCodeCheck_6.Text = ""
        lblCodeCheck_7.Text = ""
        lblCodeCheck_8.Text = ""
        lblCodeCheck_9.Text = ""
        lblCodeCheck_10.Text = ""
        lblCodeCheck_11.Text = ""
        lblCodeCheck_12.Text = ""
        lblCodeCheck_13.Text = ""
        lblCodeCheck_14.Text = ""
        lblCodeCheck_15.Text = ""
        lblCodeCheck_16.Text = ""
        lblCodeCheck_17.Text = ""
        lblCodeCheck_18.Text = ""
        lblCodeCheck_19.Text = ""
        lblCodeCheck_20.Text = ""
        lblCodeCheck_21.Text = ""
        lblCodeCheck_22.Text = ""
        lblCodeCheck_23.Text = ""
        lblCodeCheck_24.Text = ""
        lblShear_0.Text = ""
        lblShear_1.Text = ""
        lblShear_2.Text = ""
        lblShear_3.Text = ""
        lblPhiOmega_0.Text = ""
        lblPhiOmega_1.Text = ""
        lblPhiOmega_2.Text = ""
        lblPhiOmega_3.Text = ""
        lblPhiOmega_4.Text = ""
        lblMemberStresses_0.Text = ""
        lblMemberStresses_1.Text = ""
        lblMemberStresses_2.Text = ""
        lblMemberStresses_3.Text = ""
        lblMemberStresses_4.Text = ""
        lblMemberStresses_5.Text = ""
        lblYieldRatioShear.Text = ""
        lblYieldRatioMax.Text = ""
        lblYieldRatioMin.Text = ""
        ' Stress-ratio labels are hidden, like the pass/fail markers, rather than cleared.
        lblStressRatio1.Visible = False
        lblStressRatio2.Visible = False
        lblStressRatio3.Visible = False

        lbl_add_data_1.Text = ""
        lbl_add_data_2.Text = ""
        lbl_add_data_3.Text = ""
        lbl_add_data_4.Text = ""
        lbl_add_data_5.Text = ""
        lbl_add_data_6.Text = ""
        lbl_add_data_7.Text = ""

        ' During loading the section may not be ready, so everything that reads mS is inside this
        ' test.
        If Not mLoadingForm Then

            ' Selects on a Boolean; Shape must equal "O" or "[]" exactly, so any other string,
            ' including a different case, takes the non-tube branch.
            Select Case mS.Shape = "O" Or mS.Shape = "[]"
                Case True
                    txtMz_Torsion.Enabled = True
                    txtMz_Torsion.Enabled = True
                    lblMz_Torsion.Enabled = True
                Case False
                    txtMz_Torsion.Enabled = False
                    ' The integer 0 is converted implicitly to the text "0", so the torsion input
                    ' reads zero for shapes that cannot take torsion here.
                    txtMz_Torsion.Text = 0
                    lblMz_Torsion.Enabled = False
                    ' Only the non-tube branch updates this label, so for "O" and "[]" shapes it
                    ' keeps its previous wording.
                    If mUseSpec_1 Then
                        lbl_KzL.Text = "Lc.z  col z-z (E4.)"
                    Else
                        lbl_KzL.Text = "Kz.L  col LTB (E4.)"
                    End If
            End Select

            Select Case mS.IsSingleSymmetricI
                Case True
                    fraSingleSymBendingC.Enabled = True
                    ' The checked radio button is written to the section before RunAISC:
                    ' optBendingFlange_0 gives 1 and anything else gives 2.
                    Select Case optBendingFlange_0.Checked
                        Case True
                            mS.CompressionFlangeIs = 1
                        Case False
                            mS.CompressionFlangeIs = 2
                    End Select
                Case False
                    fraSingleSymBendingC.Enabled = False
            End Select

            ' Runs last, after the torsion input and compression flange have been set from the
            ' current section.
            RunAISC()

        End If

    End Sub

End Class
End Namespace
