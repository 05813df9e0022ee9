' Lets calling code feed design values into the form, and read application and beam data back out.
' Most setters either write the value straight into an input text box or store it in a private
' field. Assigning SectionObject, or calling RunCodeCheck, runs PassInputData. That routine sets
' up the input frames for the section's shape, then runs one of two checks. Shape "O" shows the
' CHS frame, enables the hydrostatic frame and calls RunNORSOK. Any other shape hides the CHS
' frame, shows the manufacture frame and calls RunEC3. Because the SectionObject setter starts a
' run at once, setting it before or after the other properties decides which values are in place
' when that run begins.
Option Explicit On
Option Infer Off

Imports VB = Microsoft.VisualBasic

Imports System.Math
Imports UserData_NET
Imports SecureOnCloudClient
Imports System.Windows.Forms

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents lbl_res_34 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_Vy As System.Windows.Forms.Label
    Public WithEvents lblVy_IR As System.Windows.Forms.Label
    Public WithEvents lblSecRd_9 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Write-only, so the client can be handed in but never read back through this property.
    ''' </summary>
    Public WriteOnly Property Client() As SecureOnCloudClient.SOCClient
        Set(ByVal value As SecureOnCloudClient.SOCClient)
            mClient = value
        End Set
    End Property


    '  Variables to hold the data passed to the classes


    '  Application data

#End Region


    Public WriteOnly Property MomentMajor() As Double
        Set(ByVal value As Double)
            ' Format rounds the value to two decimals, and Abs then drops its sign, so -1234.567
            ' is shown as 1234.57. Only the magnitude of the moment reaches txtInput_8.
            txtInput_8.Text = CStr(System.Math.Abs(CDbl(Format(value, "#0.00"))))
        End Set
    End Property
    Public WriteOnly Property MomentMinor() As Double
        Set(ByVal value As Double)
            ' Same rounding and sign removal as MomentMajor, applied to txtInput_9.
            txtInput_9.Text = CStr(System.Math.Abs(CDbl(Format(value, "#0.00"))))
        End Set
    End Property
    Public ReadOnly Property CodeCheckObject() As Object
        Get
            Return mCrun
        End Get
    End Property

    ''' <summary>
    ''' The Cmy_N and Cmz_N values go to txtCHSinput_0 and txtCHSinput_1, the boxes used by the
    ''' circular hollow section inputs.
    ''' </summary>
    Public WriteOnly Property Cmy_N() As Double
        Set(ByVal value As Double)
            txtCHSinput_0.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property Cmz_N() As Double
        Set(ByVal value As Double)
            txtCHSinput_1.Text = CStr(value)
        End Set
    End Property
    Public Property GammaM0() As Double
        Get
            GammaM0 = mGammaM0
        End Get
        Set(ByVal value As Double)
            mGammaM0 = value
        End Set
    End Property
    Public Property GammaM1() As Double
        Get
            GammaM1 = mGammaM1
        End Get
        Set(ByVal value As Double)
            mGammaM1 = value
        End Set
    End Property
    Public WriteOnly Property GammaM5() As Double
        Set(ByVal value As Double)
            mGammaM5 = value
        End Set
    End Property

    ''' <summary>
    ''' Neta, GammaM0 and GammaM1 can be read back, while GammaM5 and the aLT_ factors are
    ''' write-only and only kept in fields.
    ''' </summary>
    Public Property Neta() As Double
        Get
            Neta = mNeta
        End Get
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
            ' cMlt and BetaMlt both write txtInput_0, so whichever of the two is set last is the
            ' value the form holds.
            txtInput_0.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property Cmy() As Double
        Set(ByVal value As Double)
            ' Cmy and BetaMy share txtInput_1 in the same way, so the later assignment overwrites
            ' the earlier one.
            txtInput_1.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property Cmz() As Double
        Set(ByVal value As Double)
            ' Cmz and BetaMz share txtInput_2, so the last one set wins.
            txtInput_2.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property BetaMlt() As Double
        Set(ByVal value As Double)
            txtInput_0.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property BetaMy() As Double
        Set(ByVal value As Double)
            txtInput_1.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property BetaMz() As Double
        Set(ByVal value As Double)
            txtInput_2.Text = CStr(value)
        End Set
    End Property

    Public WriteOnly Property C1LTB() As Double
        Set(ByVal value As Double)
            txtInput_11.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property C2LTB() As Double
        Set(ByVal value As Double)
            txtInput_12.Text = CStr(value)
        End Set
    End Property

    Public WriteOnly Property HydrostaticPressure() As Double
        Set(ByVal value As Double)
            ' The hydrostatic and ring values are stored only in fields and are not written to any
            ' control by these setters.
            mHydroPressure = value
        End Set
    End Property
    Public WriteOnly Property HydrostaticCapForceInNsd() As Boolean
        Set(ByVal value As Boolean)
            mHydroCapForceInNsd = value
        End Set
    End Property
    Public WriteOnly Property RingType() As String
        Set(ByVal value As String)
            mRingType = value
        End Set
    End Property
    Public WriteOnly Property RingSpacing() As Double
        Set(ByVal value As Double)
            mRingSpacing = value
        End Set
    End Property
    Public WriteOnly Property RingWebT() As Double
        Set(ByVal value As Double)
            mRingtw = value
        End Set
    End Property
    Public WriteOnly Property RingWebD() As Double
        Set(ByVal value As Double)
            mRingWebD = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeT() As Double
        Set(ByVal value As Double)
            mRingTf = value
        End Set
    End Property
    Public WriteOnly Property RingFlangeB() As Double
        Set(ByVal value As Double)
            mRingBf = value
        End Set
    End Property

    Public Property SectionObject() As cSectionProperties
        Get
            Return mS
        End Get
        Set(ByVal value As cSectionProperties)
            ' The field is assigned before PassInputData runs, because that routine reads mS.Shape
            ' to pick the layout and the check.
            mS = value
            PassInputData()
        End Set
    End Property

    Public WriteOnly Property UserSectionCancelled() As Boolean
        Set(ByVal value As Boolean)
            ' The flag is inverted: a True "cancelled" value means the section is not a user
            ' section.
            mIsUserSection = Not value
        End Set
    End Property
    Public WriteOnly Property DataDisplayContents() As String
        Set(ByVal value As String)
            ' UCase makes the match case-insensitive. Neither branch stores anything, and values
            ' that match no case are ignored as well.
            Select Case UCase(value)
                Case "REVISIONRECORD"
                    'Do Nothing
                Case "CODEDATA"
                    'Do Nothing
            End Select
        End Set
    End Property
    Public WriteOnly Property CodeCheckClassError() As String  ' Because COM code does not allow invalid data types
        Set(ByVal value As String)
            ' CBool accepts "True", "False" or numeric text such as "0". Any other text throws an
            ' InvalidCastException.
            mHaveClassInputError = CBool(value)
        End Set
    End Property
    Public ReadOnly Property AppVersionDate() As String
        Get
            Return mAppVersionDate
        End Get
    End Property

    Public ReadOnly Property AppVersion() As String
        Get
            Return mAppVersion
        End Get
    End Property

    Public ReadOnly Property AppName() As String
        Get
            Return mAppName
        End Get
    End Property

    Public Property RegisteredUser() As String
        Get
            Return mRegisteredUser
        End Get
        Set(ByVal value As String)
            mRegisteredUser = value
        End Set
    End Property

    Public ReadOnly Property AppHelpFile() As String
        Get
            Return mAppHelpFileName
        End Get
    End Property

    Public ReadOnly Property AppAboutMessage() As String
        Get
            Return mAppAboutMessage
        End Get
    End Property
    Public WriteOnly Property LicenceDataFile() As String
        Set(ByVal value As String)
            mLicenceDataFileName = value
        End Set
    End Property

    Public ReadOnly Property BeamLb() As Single
        Get
            ' The stored lengths are narrowed to Single on the way out, so callers get less
            ' precision than the fields hold.
            Return CSng(mLb)
        End Get
    End Property
    Public ReadOnly Property BeamLcolMajor() As Single
        Get
            Return CSng(mLcolMajor)
        End Get
    End Property
    Public ReadOnly Property BeamLcolMinor() As Single
        Get
            Return CSng(mLcolMinor)
        End Get
    End Property
    Public Property Fyield() As Double
        Get
            Fyield = mFy
        End Get
        Set(ByVal Value As Double)
            mFy = Value
        End Set
    End Property
    Public Sub RunCodeCheck()
        ' A public way to repeat the same run that assigning SectionObject triggers.
        PassInputData()
    End Sub
    Private Sub PassInputData()
        ' While the form is initialising nothing runs, not even the display clear.
        If IsInitialising Then Exit Sub
        ' Earlier results are cleared before the frames are set up again, so stale values from a
        ' previous shape are not left on screen.
        DisplayClear()


        ' These defaults are set for every shape. Only the "O" branch turns hydrostatic input back
        ' on, and only the other branch shows the manufacture frame again.
        fraManufacture.Visible = False
        fraHydrostatic.Enabled = False


        ' While mLoadingForm is set, the routine stops after clearing and the defaults: no check
        ' runs and the registered user is not copied.
        If Not mLoadingForm Then
            Select Case mS.Shape
                Case "O"
                    fraCHSdata.Visible = True
                    lblGeneral_25.Enabled = True
                    txtInput_6.Enabled = True
                    fraHydrostatic.Enabled = True

                Case Else
                    fraCHSdata.Visible = False
                    lblGeneral_25.Enabled = False
                    txtInput_6.Enabled = False
                    fraManufacture.Visible = True
            End Select

            ' The same shape test as the Select above, so the frames shown always match the check
            ' that is run.
            If mS.Shape = "O" Then
                RunNORSOK()
            Else
                RunEC3()

            End If
            ' The registered user is copied to mCrun after whichever check has run.
            mCrun.registereduser = mRegisteredUser
        End If
    End Sub
End Class
