' Holds the form's code-check inputs and starts a code check with them. Most setters either write
' a value into an input text box or store it in a form field. Setting SectionObject or calling
' RunCodeCheck goes through PassInputData, which does nothing while the form is initialising or
' loading. Otherwise it clears the display, shows or enables frames for the section shape, and
' builds a new run object: NORSOK for shape "O", Eurocode 3 for any other shape. Every run reads
' the stored fields at that moment, so they must be set before the section is assigned or a check
' is requested.
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports Microsoft.Win32
Imports UserData_NET

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
    Public WithEvents lbl_res_34 As System.Windows.Forms.Label

    ' MRU file list  - NB WithEvents enables us to handle events
    Private WithEvents m_MruList As cMruList

    ''' <summary>
    ''' Writes the magnitude rounded to two decimals, so -12.346 becomes "-12.35" and then 12.35 in
    ''' the box. The sign is always dropped.
    ''' </summary>
    Public WriteOnly Property MomentMajor() As Double
        Set(ByVal Value As Double)
            txtInput_8.Text = CStr(System.Math.Abs(CDbl(Format(Value, "#0.00"))))
        End Set
    End Property

    Public WriteOnly Property MomentMinor() As Double
        Set(ByVal Value As Double)
            txtInput_9.Text = CStr(System.Math.Abs(CDbl(Format(Value, "#0.00"))))
        End Set
    End Property

    ''' <summary>
    ''' Returns the object built by the most recent run. It is replaced on every PassInputData pass
    ''' that reaches a run.
    ''' </summary>
    Public ReadOnly Property CodeCheckObject() As Object
        Get
            Return mCrun
        End Get
    End Property

    Public WriteOnly Property Cmy_N() As Double
        Set(ByVal Value As Double)
            txtCHSinput_0.Text = CStr(Value)
        End Set
    End Property

    Public WriteOnly Property Cmz_N() As Double
        Set(ByVal Value As Double)
            txtCHSinput_1.Text = CStr(Value)
        End Set
    End Property

    Public Property GammaM0() As Double
        Get
            Return mGammaM0
        End Get
        Set(ByVal Value As Double)
            mGammaM0 = Value
        End Set
    End Property

    Public Property GammaM1() As Double
        Get
            Return mGammaM1
        End Get
        Set(ByVal Value As Double)
            mGammaM1 = Value
        End Set
    End Property

    Public WriteOnly Property GammaM5() As Double
        Set(ByVal Value As Double)
            mGammaM5 = Value
        End Set
    End Property

    Public Property Neta() As Double
        Get
            Return mNeta
        End Get
        Set(ByVal Value As Double)
            mNeta = Value
        End Set
    End Property

    Public WriteOnly Property aLT_a() As Double
        Set(ByVal Value As Double)
            mAlphaLT_a = Value
        End Set
    End Property

    Public WriteOnly Property aLT_b() As Double
        Set(ByVal Value As Double)
            mAlphaLT_b = Value
        End Set
    End Property

    Public WriteOnly Property aLT_c() As Double
        Set(ByVal Value As Double)
            mAlphaLT_c = Value
        End Set
    End Property

    Public WriteOnly Property aLT_d() As Double
        Set(ByVal Value As Double)
            mAlphaLT_d = Value
        End Set
    End Property


    ''' <summary>
    ''' cMlt and BetaMlt both write txtInput_0; Cmy/BetaMy and Cmz/BetaMz share boxes the same way,
    ''' so whichever setter runs last decides the text.
    ''' </summary>
    Public WriteOnly Property cMlt() As Double
        Set(ByVal Value As Double)
            txtInput_0.Text = CStr(Value)
        End Set
    End Property


    Public WriteOnly Property Cmy() As Double
        Set(ByVal Value As Double)
            txtInput_1.Text = CStr(Value)
        End Set
    End Property

    Public WriteOnly Property Cmz() As Double
        Set(ByVal Value As Double)
            txtInput_2.Text = CStr(Value)
        End Set
    End Property

    Public WriteOnly Property BetaMlt() As Double
        Set(ByVal Value As Double)
            txtInput_0.Text = CStr(Value)
        End Set
    End Property

    Public WriteOnly Property BetaMy() As Double
        Set(ByVal Value As Double)
            txtInput_1.Text = CStr(Value)
        End Set
    End Property

    Public WriteOnly Property BetaMz() As Double
        Set(ByVal Value As Double)
            txtInput_2.Text = CStr(Value)
        End Set
    End Property

    Public WriteOnly Property C1LTB() As Double
        Set(ByVal Value As Double)
            txtInput_11.Text = CStr(Value)
        End Set
    End Property

    Public WriteOnly Property C2LTB() As Double
        Set(ByVal Value As Double)
            txtInput_12.Text = CStr(Value)
        End Set
    End Property

    Public WriteOnly Property HydrostaticPressure() As Double
        Set(ByVal Value As Double)
            mHydroPressure = Value
        End Set
    End Property

    Public WriteOnly Property HydrostaticCapForceInNsd() As Boolean
        Set(ByVal Value As Boolean)
            mHydroCapForceInNsd = Value
        End Set
    End Property

    Public WriteOnly Property RingType() As String
        Set(ByVal Value As String)
            mRingType = Value
        End Set
    End Property

    Public WriteOnly Property RingSpacing() As Double
        Set(ByVal Value As Double)
            mRingSpacing = Value
        End Set
    End Property

    Public WriteOnly Property RingWebT() As Double
        Set(ByVal Value As Double)
            mRingtw = Value
        End Set
    End Property

    Public WriteOnly Property RingWebD() As Double
        Set(ByVal Value As Double)
            mRingWebD = Value
        End Set
    End Property

    Public WriteOnly Property RingFlangeT() As Double
        Set(ByVal Value As Double)
            mRingTf = Value
        End Set
    End Property

    Public WriteOnly Property RingFlangeB() As Double
        Set(ByVal Value As Double)
            mRingBf = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a section re-runs the check straight away, so the loads, lengths, factors and ring
    ''' data must already be stored. PassInputData reads Shape from the section, so it needs a
    ''' section object when a run is reached.
    ''' </summary>
    Public Property SectionObject() As cSectionProperties
        Get
            Return mS
        End Get
        Set(ByVal value As cSectionProperties)
            mS = value
            PassInputData()
        End Set
    End Property

    Public WriteOnly Property UserSectionCancelled() As Boolean
        Set(ByVal Value As Boolean)
            ' The flag is the inverse of the value: a cancelled user section (True) leaves
            ' mIsUserSection False.
            mIsUserSection = Not Value
        End Set
    End Property


    Public WriteOnly Property DataDisplayContents() As String
        Set(ByVal Value As String)
            Select Case UCase(Value)
                Case "REVISIONRECORD"
                Case "CODEDATA"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' CBool on a string accepts "True", "False" or numeric text; any other text throws
    ''' InvalidCastException.
    ''' </summary>
    Public WriteOnly Property CodeCheckClassError() As String
        Set(ByVal Value As String)
            mHaveClassInputError = CBool(Value)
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
        Set(ByVal Value As String)
            mRegisteredUser = Value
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

    ''' <summary>
    ''' The length fields are narrowed to Single here, so callers get about seven significant
    ''' digits.
    ''' </summary>
    Public ReadOnly Property BeamLb() As Single
        Get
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
            Return mFy
        End Get
        Set(ByVal Value As Double)
            mFy = Value
        End Set
    End Property

    ''' <summary>
    ''' Public entry that re-runs the check on the current section and stored inputs without
    ''' assigning a new section.
    ''' </summary>
    Public Sub RunCodeCheck()
        PassInputData()
    End Sub

    Private Sub PassInputData()

        ' Setters called while controls are still being built stop here, so no run object is
        ' created or replaced.
        If IsInitialising Then Exit Sub

        ' The frame state is reset before the shape is checked. After this, ring and hydrostatic
        ' input is enabled only for shape "O", and the manufacture frame is shown only for other
        ' shapes.
        DisplayClear()
        fraManufacture.Visible = False
        fraHydrostatic.Enabled = False

        ' While the form is loading, only the display clearing above happens; mCrun keeps its
        ' previous value.
        If Not (mLoadingForm) Then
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

            If (mS.Shape = "O") Then
                RunNORSOK()
            Else
                RunEC3()
            End If

            ' Both branches leave a fresh mCrun here, so the registered user is copied onto
            ' whichever run type was just built.
            mCrun.registereduser = mRegisteredUser

        End If

    End Sub

    Private Sub RunNORSOK()

        ' A new run object is made each time, so nothing from an earlier check carries over.
        mCrun = New cNorsok2004run

        With mCrun

            .ApplyHydrostaticLoad = mApplyHydro
            ' The cap force below is pressure × π/4 × D², with D in metres. For example, an
            ' inch-unit Depth of 20 becomes 508 mm, then 0.508 m, giving about 0.2027 × the
            ' pressure.
            .HydrostaticPressure = mHydroPressure
            ' End-cap force (kN) on the outer circle, which the run shows with the pressure. The
            ' depth is taken in mm (inches times 25.4).
            .HydrostaticCapForce = mHydroPressure * Math.PI / 4 * (mS.Depth * IIf(mS.Units = "inch", 25.4, 1) / 1000) ^ 2
            .HydrostaticCapForceInNsd = mHydroCapForceInNsd

            ' Ring stiffener data is passed before InputData, so it is already on the run object
            ' when the section and loads arrive.
            .RingSpacing = mRingSpacing
            .RingType = mRingType
            .RingWebT = mRingtw
            .RingWebD = mRingWebD
            .RingFlangeT = mRingTf
            .RingFlangeB = mRingBf

            ' Arguments are positional: section, yield choice, grade, buckling lengths, the six
            ' load or moment fields and the CHS moment factors, then a fixed "UK" string and the
            ' thickness code.
            .InputData(mS, mIsUserFy, mFy, mGrade, mLcolMajor, mLcolMinor,
                       mNsd, mMysd, mMzsd, mMtsd, mVsd, mCmy_N, mCmz_N, "UK",
                       mSteelThicknesscode)
        End With

    End Sub

    ''' <summary>
    ''' Runs the Eurocode 3 path for every shape other than "O".
    ''' </summary>
    Private Sub RunEC3()

        ' The rolled flag is copied onto the section as its inverse before the run, so the section
        ' object passed to InputData carries the current manufacture choice.
        If mRolled Then
            mS.Fabricated = False
        Else
            mS.Fabricated = True
        End If

        mCrun = New cEurocode3_2005_Run

        ' This method also checks the loading flag itself. A call made during loading still
        ' replaces mCrun, but the new object gets no input data.
        If mLoadingForm = False Then
            With mCrun
                ' Unlike the NORSOK call, this passes the moment factors, lateral-torsional
                ' buckling inputs, partial factors and the four alpha values stored by the setters
                ' above.
                .InputData(mS, mIsUserFy, mFy, mGrade, mCmLT, mCmy, mCmz,
                           mRolled, mWelded, mLb, mLcolMajor, mLcolMinor,
                           mNsd, mMysd, mMzsd, mVsd, mC1LTB, mC2LTB,
                           mkcLTB, mkLTB, mGammaM0, mGammaM1, mNeta,
                           mAlphaLT_a, mAlphaLT_b, mAlphaLT_c, mAlphaLT_d,
                           mSteelThicknesscode)
            End With
        End If

    End Sub

End Class
