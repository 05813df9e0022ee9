' Main window of a desktop tool that runs a steel member capacity and code check, holding the
' inputs in form-level fields and feeding them to a cCSA_S16_09Run calculator. Load runs the
' licence check, sets default inputs, restores the saved steel code and section file, and then
' clears mLoadingForm. Property setters and input changes go through PassInputData, which blanks
' every result label and then calls RunS16_09. RunS16_09 builds a fresh calculator from the
' current fields, but only once loading has finished. SaveData and RestoreData use a
' line-per-value text file, and Close writes the user's choices back to the settings store.
Option Strict Off
Option Explicit On
Imports SecureOnCloudClient
Imports UserData_NET

Imports S16_09Utility
Imports CSA_S16_09.CSA_S16_09Utility
Imports S16_09Utility.CSA_S16_09Run
Imports CSA_S16_09.modMainRest
Imports CSA_S16_09.modSecurityCheck

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
    Public WithEvents cmdViewSection As System.Windows.Forms.Button
    Friend WithEvents mnuPrintMSWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMRU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdShape_reverse As System.Windows.Forms.Button
    Friend WithEvents cmdShape_All As System.Windows.Forms.Button
    Friend WithEvents cmdShape_CHS As System.Windows.Forms.Button
    Friend WithEvents cmdShape_RHS As System.Windows.Forms.Button
    Friend WithEvents cmdShape_C As System.Windows.Forms.Button
    Friend WithEvents cmdShape_I As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdContinuousBeam As System.Windows.Forms.Button
    ''' <summary>
    ''' Declared WithEvents so that picking a recent-file entry raises OpenFile, which
    ''' m_MruList_OpenFile handles.
    ''' </summary>
    Private WithEvents m_MruList As cMruList

#Region "Properties"

    ''' <summary>
    ''' Turns printing on or off according to whether the inputs are valid: True disables mnuprintM
    ''' and False enables it again.
    ''' </summary>
    Public WriteOnly Property HaveInvalidData() As Boolean
        Set(ByVal value As Boolean)
            Const TRUE_VALUE As Boolean = True
            Const FALSE_VALUE As Boolean = False
            Dim Value_Renamed As Boolean = TRUE_VALUE

            ' VB names are not case-sensitive, so Value here is the setter's parameter, not
            ' Value_Renamed.
            Select Case Value
                Case FALSE_VALUE
                    mnuprintM.Enabled = True
                Case TRUE_VALUE
                    mnuprintM.Enabled = False
            End Select
        End Set
    End Property

    Public ReadOnly Property HomeDirectory() As String
        Get
            Return mAppHomeDirectory
        End Get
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
    Public WriteOnly Property MomentMajor() As Double
        Set(ByVal Value As Double)
            ' Rounds to two decimals, converts back to Double and drops the sign, so the box
            ' always shows a magnitude. For example, -12.3 is formatted as "-12.30", becomes
            ' -12.3, then 12.3, and shows as "12.3" without the trailing zero.
            txtInput_8.Text = Math.Abs(CDbl(Format(Value, "#0.00")))
        End Set
    End Property
    Public WriteOnly Property MomentMinor() As Double
        Set(ByVal Value As Double)
            txtInput_9.Text = Math.Abs(CDbl(Format(Value, "#0.00")))
        End Set
    End Property

    Public Property SectionObject() As cSectionProperties
        Get
            SectionObject = mS
        End Get
        Set(ByVal Value As cSectionProperties)
            ' Storing a new section reruns the check immediately, unless the form is still
            ' loading.
            mS = Value
            PassInputData()
        End Set
    End Property

    Public WriteOnly Property UserSectionCancelled() As Boolean
        Set(ByVal Value As Boolean)
            mUserSectionCancelled = Value
        End Set
    End Property

    Public WriteOnly Property Omega1x() As Double
        Set(ByVal Value As Double)
            ' Stored as Single, so precision beyond Single is lost before the value is shown with
            ' two decimals and passed to the calculator.
            mOmega1x = CSng(Value)
            txtInput_0.Text = Format(mOmega1x, "0.00")
            PassInputData()
        End Set
    End Property
    Public WriteOnly Property Omega1y() As Double
        Set(ByVal Value As Double)
            mOmega1y = CSng(Value)
            txtInput_1.Text = Format(mOmega1y, "0.00")
            PassInputData()
        End Set
    End Property
    Public WriteOnly Property Omega2() As Double
        Set(ByVal Value As Double)
            mOmega2 = CSng(Value)
            txtInput_2.Text = Format(mOmega2, "0.00")
            PassInputData()
        End Set
    End Property
    Public ReadOnly Property CodeCheckObject() As Object
        Get
            ' Returns the calculator built by the most recent RunS16_09. Because each run replaces
            ' it, callers should read results after the inputs have settled.
            CodeCheckObject = mCrun
        End Get
    End Property
    Public ReadOnly Property BeamLb() As Single
        Get
            Return CSng(mLb)
        End Get
    End Property
    Public ReadOnly Property BeamLcolMajor() As Single
        Get
            Return CSng(mLcolx)
        End Get
    End Property
    Public ReadOnly Property BeamLcolMinor() As Single
        Get
            Return CSng(mLcoly)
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


#End Region

#Region "Form Events"

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Unregisters only when the licence data file exists, the same condition Load uses before
        ' it assigns mClient.
        If IO.File.Exists(mLicenceDataFileName) = True Then
            Try
                If mClient IsNot Nothing Then
                    mClient.Unregister()
                Else
                    'Client already un-registered from form close event in CSCSChoice
                End If
            Catch exc As Exception
                ' If unregistering fails, the message is shown and End then stops the whole
                ' application at once, without running the rest of the close sequence.
                MessageBox.Show("FormClosing event. Exception: " & exc.Message, "Licence Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If

    End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim SteelCodeIdx As Short
        Dim uc As New SecurityCheck
        Dim fName As String
        Dim isDemo As Boolean = False

        ' While this flag is True, PassInputData clears the result labels but skips the
        ' calculation, so the partly set-up defaults below never reach the calculator.
        mLoadingForm = True

#If DEMO = 1 Then
        isDemo = True
#Else
        isDemo = False
#End If

        If isDemo Then
            mRegisteredUser = "BelsaFen"
        Else
            Dim Result As Boolean = False
            ' SecurityCheck sets Result by reference. A False result ends the program before any
            ' form setup takes place.
            modSecurityCheck.SecurityCheck(Result)
            If Result = False Then
                End
            End If
            mRegisteredUser = modSecurityCheck.RegisteredUser
            If System.IO.File.Exists(modSecurityCheck.LicenceDataFileName) = True Then
                ' The licence client is kept only when a licence data file is present, and
                ' FormClosing later relies on that.
                mClient = modSecurityCheck.Client
                mLicenceDataFileName = modSecurityCheck.LicenceDataFileName
            End If
        End If

        RecordUse("CSA_S16_09", mRegisteredUser)

        mAppName = My.Application.Info.ProductName
        mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        mAppVersionDate = My.Application.Info.Description
        ' The help file is expected to sit next to the executable.
        mAppHelpFileName = My.Application.Info.DirectoryPath & "\CSAS1609.chm"

        mHelpAboutMessage = ""
        mCaption = "CSA S16-09  capacity loads and code check."
        Me.Text = mCaption

        m_MruList = New cMruList("CSA_S16_09", "frmMainMRU", mnuFileM, 5)

        lbl_w1x.Text = "ω1x"
        lbl_w1y.Text = "ω1y"
        lbl_w2.Text = "ω2"
        cmdGetOmega.Text = "Get ω"

        mLoadUnits = "UK"
        SetScreenForUnits()

        ' Default inputs include grade 43, a yield of 1.0, all three omega factors at 1, a rolled
        ' and braced section, zero minor moment and effective length factors of 1.0. The text
        ' boxes are filled from these values just below.
        mGrade = CStr(43)
        mFy = 1.0#
        mOmega1x = 1
        mOmega1y = 1
        mOmega2 = 1
        mIsRolled = True
        mIsWelded = False
        mMfx = 0.0#
        mIsBraced = True
        mLcol_Kx = 1.0#
        mLcol_Ky = 1.0#

        txtInput_0.Text = Format(mOmega1x, "0.00")
        txtInput_1.Text = Format(mOmega1y, "0.00")
        txtInput_2.Text = Format(mOmega2, "0.00")
        txtCol_Kx.Text = Format(mLcol_Kx, "0.00")
        txtCol_Ky.Text = Format(mLcol_Ky, "0.00")

        Dim Ysteel As New cSteelYield
        Ysteel.LoadListBoxSteelCodes(lstSteel, False)

        ' Reads the steel code index saved by FormClosed. If the setting is missing, the default
        ' "0" selects the first entry, and a negative value is raised to 0.
        SteelCodeIdx = Val(GetSetting("CSA_S16_09", "SteelCode", "idx", "0"))
        If SteelCodeIdx < 0 Then SteelCodeIdx = 0
        lstSteel.SelectedIndex = SteelCodeIdx

        lstSteelGrade.SelectedIndex = 0

        LoadSectionFiles(Combo_sect)

        'See what section database file name is saved in the registry

        fName = GetSetting("CSA_S16_09", "Sectionfile", "datafile", "American")
        ' "Your data file" is never restored as the startup choice; it falls back to the
        ' "American" section data.
        If fName = "Your data file" Then
            fName = "American"
        End If
        Combo_sect.Text = fName
        ' The flag is cleared before the first section is selected, so any PassInputData call
        ' reached from that selection runs the calculation.
        mLoadingForm = False
        lstSections.SelectedIndex = 0


    End Sub

    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '***********************************************************
        'Write out user settings - window, units, codes
        Dim Idx As Short        'Listbox index
        'Save the user setting for units

        If optUnits_0.Checked Then
            ' Index 0 stands for the optUnits_0 option; every other state is saved as 1.
            Idx = 0
        Else
            Idx = 1
        End If
        ' The same application name and section/key pairs are used when reading the settings back,
        ' so renaming any of them would lose the stored choices.
        SaveSetting("CSA_S16_09", "Units", "idx", CStr(Idx))

        'Save steel code setting
        SaveSetting("CSA_S16_09", "SteelCode", "idx", CStr(lstSteel.SelectedIndex))

        'Save data file name
        SaveSetting("CSA_S16_09", "Sectionfile", "datafile", Combo_sect.Text)

    End Sub


#End Region
   
    Private Sub PassInputData()

        'Existing error
        HaveInvalidData = False 'clears any existing data errors

        'Clear any messages
        lblPass_Fail_0.Visible = False
        ' All pass/fail flags and result labels are blanked first, so results from an earlier
        ' input set can never appear next to changed inputs.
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

        lblMemberStresses_0.Text = ""
        lblMemberStresses_1.Text = ""
        lblMemberStresses_2.Text = ""
        lblMemberStresses_3.Text = ""
        lblMemberStresses_4.Text = ""

        If mLoadingForm = False Then
            ' The calculation runs only after Load has finished, and each call rebuilds mCrun from
            ' scratch.
            RunS16_09()
        End If

    End Sub

    Private Sub RunS16_09()

        'mCrun will do all the calcs
        If mIsRolled = True Then
            ' Fabricated is always the opposite of mIsRolled and is written onto the shared
            ' section object before each run.
            mS.Fabricated = False
        Else
            mS.Fabricated = True
        End If

        ' A new calculator is created on every run, so no results from a previous run carry over.
        mCrun = New cCSA_S16_09Run
        'Assign the registered user
        mCrun.RegisteredUser = mRegisteredUser

        'this line pass data to the class
        mCrun.InputData(mS, mIsUserFy, mFy, mGrade, mOmega1x, mOmega1y, mOmega2, mIsBraced, mLb, mLcolx, mLcoly, mLcolz, mLcol_Kx, mLcol_Ky, mCf, mMfx, mMfy, mVf, mLoadUnits, mSteelThicknessCode)

    End Sub

    ''' <summary>
    ''' Writes a plain text file with one value per line. The file starts with the identifier
    ''' "CSA_S16", then the section properties, then the check inputs. Because the file has no keys,
    ''' its layout is fixed only by this order, and any reader must use exactly the same sequence.
    ''' </summary>
    Private Sub SaveData(ByVal fname As String)

        Dim FF As Short
        Dim s As cSectionProperties
        Dim buf As String

        FF = CShort(FreeFile())
        ' OpenMode.Output creates the file or replaces an existing one.
        FileOpen(FF, fname, OpenMode.Output)
        'Write the identifier
        buf = "CSA_S16"
        PrintLine(FF, buf)

        'Save the "current" section object
        s = mS
        PrintLine(FF, s.UserDescription)
        PrintLine(FF, s.ID)
        PrintLine(FF, s.Shape)
        PrintLine(FF, s.Depth)
        PrintLine(FF, s.Bflange1)
        PrintLine(FF, s.Bflange2)
        PrintLine(FF, s.Tflange1)
        PrintLine(FF, s.Tflange2)
        PrintLine(FF, s.tweb)
        PrintLine(FF, s.Area)
        PrintLine(FF, s.Ixx)
        PrintLine(FF, s.Iyy)
        PrintLine(FF, s.Zmajor)
        PrintLine(FF, s.Zminor)
        PrintLine(FF, s.Smajor)
        PrintLine(FF, s.Sminor)
        PrintLine(FF, s.Jtorsion)
        PrintLine(FF, s.Iwarping)
        PrintLine(FF, s.WebStiffenerCentres)
        PrintLine(FF, s.rsc_y)
        PrintLine(FF, s.Fabricated)
        ' This releases only the local reference. mS still holds the current section.
        s = Nothing

        'save the code check variables
        PrintLine(FF, mFy.ToString("0.00"))
        PrintLine(FF, mOmega1x)
        PrintLine(FF, mOmega1y)
        PrintLine(FF, mOmega2)
        PrintLine(FF, mLb)
        PrintLine(FF, mLcol_Kx)
        PrintLine(FF, mLcolx)
        PrintLine(FF, mLcol_Ky)
        PrintLine(FF, mLcoly)
        PrintLine(FF, mLcolz)

        PrintLine(FF, mCf)
        PrintLine(FF, mMfx)
        PrintLine(FF, mMfy)
        PrintLine(FF, mVf)
        ' The unit system is stored with the data so the values that precede it can be read in the
        ' right units.
        PrintLine(FF, mLoadUnits)
        PrintLine(FF, mSteelThicknessCode)

        FileClose(FF)
    End Sub

    ''' <summary>
    ''' Choosing a recent-file entry reloads that file through RestoreData.
    ''' </summary>
    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        'Open a Mru file
        RestoreData(file_name)

    End Sub

End Class
