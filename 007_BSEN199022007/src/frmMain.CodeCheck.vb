' This partial form is the public interface through which callers push section, load,
' partial-factor, hydrostatic and ring data into the form, and read back a few results. Most
' setters only store a value in a field or write it into an input text box. Setting the
' GammaRt…GammaRh factors, SectionObject, or HydroDataLoaded while optHydro_0 is checked also
' reruns the check through PassInputData. PassInputData clears the display and rearranges labels
' and controls depending on whether the section shape is "O". It then sends tube sections to
' RunBSEN19902 and every other shape to RunEC3. Because several setters start a run, mS must
' already hold a section before any of them fire.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports UserData_NET

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtInput_13 As System.Windows.Forms.TextBox
    Public WithEvents lblPass_Fail_Vy As System.Windows.Forms.Label
    Public WithEvents lblSecRd_9 As System.Windows.Forms.Label
    Public WithEvents txtLcrT As System.Windows.Forms.TextBox
    Public WithEvents lblLcrT As System.Windows.Forms.Label
    Public WithEvents txtVyEd As System.Windows.Forms.TextBox
    Public WithEvents lblVyEd As System.Windows.Forms.Label

    ''' <summary>
    ''' Declared WithEvents so that handlers with Handles clauses elsewhere in the class can receive
    ''' its events.
    ''' </summary>
    Private WithEvents m_MruList As cMruList

    Public WriteOnly Property Client() As SecureOnCloudClient.SOCClient
        Set(ByVal value As SecureOnCloudClient.SOCClient)
            mClient = value
        End Set
    End Property

    Public WriteOnly Property LicenceDataFile() As String
        Set(ByVal value As String)
            mLicenceDataFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Public entry point for rerunning the check with the values already held. It goes through the
    ''' same IsInitialising guard as the setters.
    ''' </summary>
    Public Sub RunCodeCheck()
        PassInputData()
    End Sub
    Public WriteOnly Property MomentMajor() As Double
        Set(value As Double)
            ' Format rounds to two decimals, CDbl turns the text back into a number, and Math.Abs
            ' drops the sign. For example, -12.346 becomes "-12.35", then 12.35. With Option
            ' Strict Off the Double is implicitly converted to text for the box. Setting this does
            ' not rerun the check.
            Me.txtInput_8.Text = Math.Abs(CDbl(Format(value, "#0.00")))
        End Set
    End Property
    Public WriteOnly Property MomentMinor() As Double
        Set(value As Double)
            ' Same rounding and sign removal as MomentMajor, written to the minor-axis moment box.
            Me.txtInput_9.Text = Math.Abs(CDbl(Format(value, "#0.00")))
        End Set
    End Property
    Public WriteOnly Property GammaRt() As Double
        Set(ByVal value As Double)
            ' The factor is stored before PassInputData so that the run started on the next line
            ' already uses it. Setting all five resistance factors one after another therefore
            ' runs the check five times, unless IsInitialising is true.
            mGammaRt = value
            PassInputData()
        End Set
    End Property
    Public WriteOnly Property GammaRc() As Double
        Set(ByVal value As Double)
            mGammaRc = value
            PassInputData()
        End Set
    End Property


    Public WriteOnly Property GammaRb() As Double
        Set(ByVal value As Double)
            mGammaRb = value
            PassInputData()
        End Set
    End Property
    Public WriteOnly Property GammaRv() As Double
        Set(ByVal value As Double)
            mGammaRv = value
            PassInputData()
        End Set
    End Property
    Public WriteOnly Property GammaRh() As Double
        Set(ByVal value As Double)
            mGammaRh = value
            PassInputData()
        End Set
    End Property

    ''' <summary>
    ''' Unlike most factors here, GammaM0 and GammaM1 can also be read back by callers.
    ''' </summary>
    Public Property GammaM0() As Double
        Get
            Return mGammaM0
        End Get
        Set(ByVal value As Double)
            mGammaM0 = value
        End Set
    End Property
    Public Property GammaM1() As Double
        Get
            Return mGammaM1
        End Get
        Set(ByVal value As Double)
            mGammaM1 = value
        End Set
    End Property
    ''' <summary>
    ''' Stored only. The next run triggered by another setter or by RunCodeCheck picks it up.
    ''' </summary>
    Public WriteOnly Property GammaM5() As Double
        Set(ByVal value As Double)
            mGammaM5 = value
        End Set
    End Property
    Public WriteOnly Property GammaMj() As Double
        Set(ByVal value As Double)
            mGammaMj = value
        End Set
    End Property
    Public WriteOnly Property Neta() As Double
        Set(ByVal value As Double)
            mNeta = value
        End Set
    End Property
    Public WriteOnly Property aLT_a() As Double
        Set(ByVal value As Double)
            mAlphaLT_a = value
        End Set
    End Property
    Public WriteOnly Property aLT_b() As Double
        Set(ByVal value As Double)
            mAlphaLT_b = value
        End Set
    End Property
    Public WriteOnly Property aLT_c() As Double
        Set(ByVal value As Double)
            mAlphaLT_c = value
        End Set
    End Property
    Public WriteOnly Property aLT_d() As Double
        Set(ByVal value As Double)
            mAlphaLT_d = value
        End Set
    End Property

    Public WriteOnly Property cMlt() As Double
        Set(ByVal value As Double)
            ' Option Strict Off lets the Double be converted implicitly to text, using the current
            ' culture's number format.
            Me.txtInput_0.Text = value
        End Set
    End Property
    Public WriteOnly Property Cmy() As Double
        Set(ByVal value As Double)
            Me.txtInput_1.Text = value
        End Set
    End Property
    Public WriteOnly Property Cmz() As Double
        Set(ByVal value As Double)
            Me.txtInput_2.Text = value
        End Set
    End Property
    Public WriteOnly Property C1LTB() As Double
        Set(ByVal value As Double)
            Me.txtInput_11.Text = value
        End Set
    End Property
    Public WriteOnly Property C2LTB() As Double
        Set(ByVal value As Double)
            Me.txtInput_12.Text = value
        End Set

    End Property

    Public WriteOnly Property Cmy_N() As Double
        Set(ByVal value As Double)
            ' The _N coefficients go into the CHS input boxes rather than into the txtInput boxes
            ' used by Cmy and Cmz.
            Me.txtCHSinput_0.Text = value
        End Set
    End Property
    Public WriteOnly Property Cmz_N() As Double
        Set(ByVal value As Double)
            Me.txtCHSinput_1.Text = value
        End Set
    End Property

    Public WriteOnly Property HydroDataLoaded() As Boolean
        Set(ByVal value As Boolean)
            ' Records whether hydro data exists. The wave and ring values are set through
            ' their own properties; new data reruns the check when hydrostatic load is applied.
            mHaveHydroData = value
            ' Reruns only when hydrostatic loading is selected in optHydro_0. Otherwise the flag
            ' is just recorded.
            If optHydro_0.Checked Then PassInputData()
        End Set
    End Property

    Public WriteOnly Property WaveLength() As Single
        Set(ByVal value As Single)
            ' The wave, depth and ring setters below only store their values and start no run.
            ' Setting them before HydroDataLoaded lets that setter's run see them.
            mWaveL = value
        End Set
    End Property
    Public WriteOnly Property WaveHeight() As Single
        Set(ByVal value As Single)
            mWaveH = value
        End Set
    End Property
    Public WriteOnly Property StillWaterDepth() As Single
        Set(ByVal value As Single)
            mSWD = value
        End Set
    End Property
    Public WriteOnly Property MemberDepth() As Single
        Set(ByVal value As Single)
            mMemberDepth = value
        End Set
    End Property
    Public WriteOnly Property GammafG1() As Single
        Set(ByVal value As Single)
            mGammafG1 = value
        End Set
    End Property
    Public WriteOnly Property HydroCapForceIsInPd() As Boolean
        Set(ByVal value As Boolean)
            mHydroEndForceIsInPd = value
        End Set
    End Property

    Public WriteOnly Property RingSpacing() As Single
        Set(ByVal value As Single)
            mRingSpacing = value
        End Set
    End Property
    ''' <summary>
    ''' The ring type text is stored exactly as passed, with no validation or case change.
    ''' </summary>
    Public WriteOnly Property RingType() As String
        Set(ByVal value As String)
            mRingType = value
        End Set
    End Property
    Public WriteOnly Property RingWebT() As Single
        Set(ByVal value As Single)
            mRingtw = value
        End Set
    End Property
    Public WriteOnly Property RingWebD() As Single
        Set(ByVal value As Single)
            mRingWebD = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeT() As Single
        Set(ByVal value As Single)
            mRingTf = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeB() As Single
        Set(ByVal value As Single)
            mRingBf = value
        End Set
    End Property

    Public Property SectionObject() As cSectionProperties
        Get
            Return mS
        End Get
        Set(ByVal value As cSectionProperties)
            ' Any Units value other than "mm" causes ConvertUnits("in_mm") to be called on the
            ' object just stored. The check that follows then works on the section after that
            ' conversion.
            mS = value
            If mS.Units <> "mm" Then
                mS.ConvertUnits("in_mm")
            End If
            ' The section is assigned and converted first, because PassInputData reads mS.Shape
            ' straight away.
            PassInputData()
        End Set
    End Property


    Public WriteOnly Property UserSectionCancelled() As Boolean
        Set(ByVal value As Boolean)
            mUserSectionCancelled = value
        End Set
    End Property

    Public WriteOnly Property DataDisplayContents() As String
        Set(ByVal value As String)
            ' The value is upper-cased first, so matching the keywords ignores case.
            Select Case VB.UCase(value)
                Case "REVISIONRECORD"

                Case "CODEDATA"
            End Select
        End Set
    End Property
    Public Property Version() As String
        Get
            Return mAppVersion
        End Get
        Set(ByVal value As String)
            mAppVersion = value
        End Set
    End Property
    Public WriteOnly Property VersionDate() As String
        Set(ByVal value As String)
            mAppVersionDate = value
        End Set
    End Property
    Public WriteOnly Property AppAboutMessage() As String
        Set(ByVal value As String)
            mAppHelpAboutMessage = value
        End Set
    End Property

    Public Property RegisteredUser() As String
        Get
            Return mRegisteredUser
        End Get
        Set(ByVal value As String)
            mRegisteredUser = value
        End Set
    End Property

    ''' <summary>
    ''' Records a class-input error flag supplied by the caller. It is stored only and does not
    ''' rerun the check.
    ''' </summary>
    Public WriteOnly Property CodeCheckClassError() As Boolean
        Set(ByVal value As Boolean)
            mHaveClassInputError = value
        End Set
    End Property


    ''' <summary>
    ''' Returns mCrun typed as Object, so callers either cast it or rely on late binding, which
    ''' Option Strict Off permits.
    ''' </summary>
    Public ReadOnly Property CodeCheckObject() As Object
        Get
            Return mCrun
        End Get
    End Property
    ''' <summary>
    ''' Returns the stored lengths as they stand. They are not recalculated when read.
    ''' </summary>
    Public ReadOnly Property BeamLb() As Single
        Get
            Return mLb
        End Get
    End Property
    Public ReadOnly Property BeamLcolMajor() As Single
        Get
            Return mLcolMajor
        End Get
    End Property
    Public ReadOnly Property BeamLcolMinor() As Single
        Get
            Return mLcolMinor
        End Get
    End Property

    ''' <summary>
    ''' The yield strength is stored only and does not trigger a run.
    ''' </summary>
    Public Property Fyield() As Double
        Get
            Return mFy
        End Get
        Set(ByVal value As Double)
            mFy = value
        End Set
    End Property
    
    Private Sub PassInputData()
        ' Exits before DisplayClear, so while initialising, the earlier display and control states
        ' stay untouched.
        If IsInitialising Then Exit Sub 'Re-entrant check
        ' Clears earlier results first, so output from a previous shape or input set is not left
        ' beside the new run.
        DisplayClear()

        ' Shape "O" is the round tube. For it, the hydrostatic and CHS controls are turned on,
        ' txtInput_3 and its label are hidden, the torsion box is enabled and the settings menu is
        ' disabled. The Else branch sets each of these the opposite way.
        If mS.Shape = "O" Then
            Me.fraHydrostatic.Enabled = True
            Me.fraCHSdata.Visible = True
            Me.cmdHydroData.Enabled = True
            Me.optHydro_0.Enabled = True
            Me.optHydro_1.Enabled = True
            Me.lblGeneral_8.Visible = False
            Me.txtInput_3.Visible = False
            Me.lblGeneral_25.Enabled = True
            Me.txtInput_6.Enabled = True
            Me.mnuSettings.Enabled = False

            ' The tube layout labels the loads as P, My-y, Mz-z and Mx-x, and labels the shear as
            ' a vector sum. This is why the separate Vy.Ed box is hidden below.
            Me.lblGeneral_12.Text = "Axial load     P       kN"
            Me.lblGeneral_14.Text = "Moment     My-y    kN-m"
            Me.lblGeneral_15.Text = "Moment     Mz-z    kN-m"
            Me.lblGeneral_25.Text = "Torsion      Mx-x    kN-m"
            Me.lblGeneral_2.Text = "Shear         V         kN    (vector sum)"

            ' The Vy.Ed shear and LcrT inputs apply only to the non-tube layout. They are hidden
            ' for tubes and shown again in the Else branch.
            Me.lblVyEd.Visible = False
            Me.txtVyEd.Visible = False
            Me.lblLcrT.Visible = False
            Me.txtLcrT.Visible = False
        Else
            Me.fraHydrostatic.Enabled = False
            Me.fraCHSdata.Visible = False
            Me.cmdHydroData.Enabled = False
            Me.optHydro_0.Enabled = False
            Me.optHydro_1.Enabled = False
            Me.lblGeneral_8.Visible = True
            Me.txtInput_3.Visible = True
            Me.lblGeneral_25.Enabled = False
            Me.txtInput_6.Enabled = False
            Me.mnuSettings.Enabled = True

            ' The Eurocode-style labels N.Ed, My.Ed, Mz.Ed and Vz.Ed are used for every shape
            ' other than "O".
            Me.lblGeneral_12.Text = "Axial load   N.Ed   kN"
            Me.lblGeneral_14.Text = "Major axis My.Ed    kN-m"
            Me.lblGeneral_15.Text = "Minor axis Mz.Ed    kN-m"
            Me.lblGeneral_25.Text = "Torsion"
            Me.lblGeneral_2.Text = "Shear (z)   Vz.Ed     kN"

            Me.lblVyEd.Visible = True
            Me.txtVyEd.Visible = True
            Me.lblLcrT.Visible = True
            Me.txtLcrT.Visible = True
        End If
        Select Case mS.Shape
            Case "O" 'round tube
            Case Else
        End Select

        ' The hydrostatic controls are set again to the same states as above, just before
        ' dispatching. "O" runs RunBSEN19902 and any other shape string runs RunEC3, so exactly
        ' one calculation runs per call.
        If mS.Shape = "O" Then
            Me.fraHydrostatic.Enabled = True
            Me.cmdHydroData.Enabled = True
            Me.optHydro_0.Enabled = True
            Me.optHydro_1.Enabled = True

            RunBSEN19902()
        Else
            Me.fraHydrostatic.Enabled = False
            Me.cmdHydroData.Enabled = False
            Me.optHydro_0.Enabled = False
            Me.optHydro_1.Enabled = False

            RunEC3()
        End If

    End Sub

End Class
