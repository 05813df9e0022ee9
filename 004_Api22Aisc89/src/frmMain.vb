Option Strict On


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Needed to  define contents of this project here
    'Sent from form_load of frmBeamDesign_.frm
    'Used to for verison.registered.user.local files
    Public WriteOnly Property Client() As SecureOnCloudClient.SOCClient
        Set(ByVal Value As SecureOnCloudClient.SOCClient)
            mClient = Value
        End Set
    End Property
    'Name of u/r/l file
    'Sent from for form_load of frmBeamDesign_.frm
    Public WriteOnly Property LicenceDataFile() As String
        Set(ByVal Value As String)
            mLicenceDataFileName = Value
        End Set
    End Property
    Public ReadOnly Property LoadUnits() As String
        Get
            Return "UK"
        End Get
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
        Set(ByVal value As String)
            mRegisteredUser = value
        End Set
    End Property
    Public ReadOnly Property AppHelpFile() As String
        Get
            Return mAppHelpFileName
        End Get
    End Property

    'sent from batch analysis via
    Public WriteOnly Property MomentMajor() As Double
        Set(value As Double)
            mMx = value
            ' The text box is updated together with the field so the display matches the value
            ' used by the next run. CStr formats using the current culture.
            txtInput_8.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property MomentMinor() As Double
        Set(value As Double)
            mMy = value
            txtInput_9.Text = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' used to enable/disable batch analyisis form invalid data
    ''' </summary>
    Public WriteOnly Property HaveInvalidData() As Boolean
        'sent from this class
        Set(ByVal value As Boolean)
            ' Invalid data disables the print menu item, and valid data re-enables it.
            Select Case value
                Case False
                    mnuprintM.Enabled = True
                Case True
                    mnuprintM.Enabled = False
            End Select
        End Set
    End Property
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmdViewSection As System.Windows.Forms.Button
    Friend WithEvents mnuWebLoads As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdShape_reverse As System.Windows.Forms.Button
    Friend WithEvents cmdShape_All As System.Windows.Forms.Button
    Friend WithEvents cmdShape_CHS As System.Windows.Forms.Button
    Friend WithEvents cmdShape_RHS As System.Windows.Forms.Button
    Friend WithEvents cmdShape_C As System.Windows.Forms.Button
    Friend WithEvents cmdShape_I As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdContinuousBeam As System.Windows.Forms.Button
    Friend WithEvents mnuPdfHelp As System.Windows.Forms.ToolStripMenuItem
    'sent via frmBatchAnalysis1
    Public WriteOnly Property HydroDataLoaded() As Boolean
        Set(value As Boolean)
            mHaveHydroData = value
        End Set
    End Property
    'used in api
    Public WriteOnly Property WaveLength() As Double
        Set(ByVal value As Double)
            mWaveL = value
        End Set
    End Property
    Public WriteOnly Property WaveHeight() As Double
        Set(ByVal value As Double)
            mWaveH = value
        End Set
    End Property
    Public WriteOnly Property StillWaterDepth() As Double
        Set(ByVal value As Double)
            mSWD = value
        End Set
    End Property
    Public WriteOnly Property MemberDepth() As Double
        Set(ByVal value As Double)
            mMemberDepth = value
        End Set
    End Property
    Public WriteOnly Property RingSpacing() As Double
        Set(ByVal value As Double)
            mRingSpacing = value
        End Set
    End Property
    Public WriteOnly Property RingType() As String
        Set(ByVal value As String)
            mRingType = value
        End Set
    End Property
    ' //-------- Ring stiffeners --------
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
    Public WriteOnly Property RingFlangeB() As String
        Set(ByVal value As String)
            ' CDbl throws an InvalidCastException when the string is not numeric in the current
            ' culture.
            mRingBf = CDbl(value)
        End Set
    End Property
    'bolean set when user adds a hydrostatic end force
    Public WriteOnly Property AddHydrostaticEndForce() As Boolean
        Set(value As Boolean)
            mAddHydroEndForce = value
        End Set
    End Property

    'copy of the currently selected section
    Public Property SectionObject() As cSectionProperties
        Get
            Return mS
        End Get
        Set(ByVal Value As cSectionProperties)
            ' mS is assigned before PassInputData because that method reads mS to rebuild the run
            ' object and clear the result labels.
            mS = Value
            PassInputData()
        End Set
    End Property

    'Sent from frmUserSections.frm with the appropriate mShape section stored
    Public WriteOnly Property UserSectionCancelled() As Boolean
        Set(ByVal Value As Boolean)
            mUserSectionCancelled = Value
        End Set
    End Property

    Public WriteOnly Property Fyield() As Double
        Set(ByVal Value As Double)
            mFy = Value
        End Set
    End Property

    Public WriteOnly Property FbxAllow() As Double
        Set(ByVal Value As Double)
            mFbxAllow = Value
        End Set
    End Property
    ''' <summary>
    ''' This returns the current mCrun, which PassInputData replaces each time. A reference taken
    ''' earlier will not see later inputs.
    ''' </summary>
    Public ReadOnly Property CodeCheckObject() As Object
        Get
            Return mCrun
        End Get
    End Property
    ''' <summary>
    ''' CSng narrows the stored Double to Single precision.
    ''' </summary>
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

    ''' <summary>
    ''' It converts section area and Ixx into the load unit system before showing the units form
    ''' modelessly.
    ''' </summary>
    Private Sub cmd_calc_loads_Click() Handles cmd_calc_loads.Click
        'Moved to local routine note that this is where the initial
        'LoadDataObject contnts was introcued and assigned with
        'assignLoadData_Click()
        Dim loUnits As New cAiscWSDUnits
        Dim frm As New frmBeamAnalysisUnits
        With frm
            .CallingObject = mCrun
            ' This reads mCrun, so PassInputData must already have created the run object or this
            ' line throws a NullReferenceException.
            .RegisteredUser = mCrun.RegisteredUser
            .BeamSection = mS
            .Units = mLoadUnits
            ' Only "US" and "UK" set Young's modulus, area and Ixx. Any other mLoadUnits value, or
            ' a section unit other than inch, mm or m, leaves those properties unset on the form.
            Select Case mLoadUnits
                Case "US"
                    .YoungsModulus = loUnits.YoungsModulus
                    Select Case mS.Units
                        Case "inch"
                            .SectionArea = mS.Area
                            .SectionIxx = mS.Ixx
                        Case "mm"
                            ' 645.16 is 25.4 squared and 416231.4256 is 25.4 to the fourth power,
                            ' so this converts mm² to in² and mm⁴ to in⁴. For example, 6452 mm² /
                            ' 645.16 gives about 10.0 in².
                            .SectionArea = mS.Area / 645.16
                            .SectionIxx = mS.Ixx / 416231.4255999999
                        Case "m"
                            .SectionArea = mS.Area / 1568.16
                            .SectionIxx = mS.Ixx / 2459125.7856000005
                    End Select
                Case "UK"
                    .YoungsModulus = loUnits.YoungsModulus * 6895.0
                    Select Case mS.Units
                        Case "inch"
                            ' 0.00064516 is 0.0254 squared and 4.1623e-7 is 0.0254 to the fourth
                            ' power, giving m² and m⁴ from inch units.
                            .SectionArea = mS.Area * 0.00064516
                            .SectionIxx = mS.Ixx * 4.162314255999999E-07
                        Case "mm"
                            ' 1 m² is 1e6 mm² and 1 m⁴ is 1e12 mm⁴. For example, 6452 mm² becomes
                            ' 0.006452 m².
                            .SectionArea = mS.Area / 1000000.0
                            .SectionIxx = mS.Ixx / 1.0E+12
                        Case "m"
                            .SectionArea = mS.Area
                            .SectionIxx = mS.Ixx
                    End Select
            End Select
            .Show()
        End With
    End Sub
#Region "Menu code"
    Private Sub cmd_test_sec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
#End Region
#Region "Batch Analysis"
    Private Sub cmdBatchAnalysis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBatchAnalysis.Click
        Dim frm As frmBatchAnalysis
        ' frmBatchAnalysis here is the default form instance, so repeated clicks reuse the same
        ' window.
        frm = frmBatchAnalysis
        frm.Show()
        With frm
            .BeamSection = mS
            .Fy = mFy
            .BeamLb = mLb
            .Col_KLx = mLcolx
            .col_KLy = mLcoly
            .Beam_Cb = mCb
            .Col_Cmx = mCmx
            .col_Cmy = mCmy
            .AllowStressFactor = mAllowSF
        End With

    End Sub
    Private Sub cmdHydroData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHydroData.Click
        ' ShowDialog blocks until the dialog closes. PassInputData then rebuilds the run so any
        ' values set on this form while the dialog was open are applied.
        frmHydroData.ShowDialog()
        PassInputData()
    End Sub
    Private Sub cmdMoreData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMoreData.Click
        mCrun.DataDisplayContents = "codedata"
    End Sub
    Private Sub PassInputData()
        'This subroutine is entered from the class frmBeamAnalysisUnits.
        'Rules Followed
        ' 1. Class variables are declare as 'm' & class varible type : mS as cSection shape
        ' 2. Class level properites from methodds are cPR following by the Method name
        '       public mProp_Fy
        With Me
            ' This is skipped while the form is loading, so setters that call this method during
            ' start-up do not touch controls or mS before they are ready.
            If mLoadingForm = False Then
                '-------IMPORTANT
                'Clear all data from display labels
                HaveInvalidData = False ' flag to turn on and off mnuPrintPreview
                'Clear the headers on all  four tab pages when section is changed
                .lblPass_Fail_0.Visible = False
                .lblPass_Fail_1.Visible = False
                .lblPass_Fail_2.Visible = False
                .lblPass_Fail_3.Visible = False
                .lblPass_Fail_4.Visible = False
                .lblPass_Fail_5.Visible = False
                .lbl_res_1.Text = ""
                .lbl_res_2.Text = ""
                .lbl_res_3.Text = ""
                .lbl_res_4.Text = ""
                .lbl_res_5.Text = ""
                .lbl_res_6.Text = ""
                .lbl_res_7.Text = ""
                .lbl_res_8.Text = ""
                .lbl_res_9.Text = ""
                .lbl_res_10.Text = ""
                .lblCodeCheck_0.Text = ""
                .lblCodeCheck_1.Text = ""
                .lblCodeCheck_2.Text = ""
                .lblCodeCheck_3.Text = ""
                .lblCodeCheck_4.Text = ""
                .lblCodeCheck_5.Text = "" '----->not a code check label
                .lblCodeCheck_6.Text = ""
                .lblCodeCheck_7.Text = ""
                .lblCodeCheck_8.Text = ""
                .lblCodeCheck_9.Text = ""
                .lblCodeCheck_10.Text = ""
                .lblCodeCheck_11.Text = ""
                .lblCodeCheck_12.Text = ""
                .lblCodeCheck_13.Text = ""
                .lblCodeCheck_14.Text = ""
                .lblCodeCheck_15.Text = ""
                .lblCodeCheck_16.Text = ""
                .lblCodeCheck_17.Text = ""
                .lblCodeCheck_18.Text = ""
                .lblCodeCheck_19.Text = ""
                .lblCodeCheck_20.Text = ""
                .lblCodeCheck_21.Text = ""
                .lblCodeCheck_22.Text = ""
                .lblCodeCheck_23.Text = ""
                .lblCodeCheck_24.Text = ""
                .lblShear_0.Text = ""
                .lblShear_1.Text = ""
                .lblShear_2.Text = ""
                .lblShear_3.Text = ""
                .lblShear_0.Text = ""
                If mS.Shape = "I" Then
                    'turn on the rt routine
                    .fraRT.Visible = True
                Else
                    .fraRT.Visible = False
                End If
                'Turn off Ry for now unless tube is input.
                .fraRT.Visible = False
                ' The earlier fraRT settings are overridden from here on. Tubes ("O") show the
                ' hydrostatic frame and keep fraRT hidden. I-beams get fraRT enabled, and every
                ' other shape shows fraRT disabled.
                .fraHydrostatic.Visible = False
                If mS.Shape = "O" Then
                    .fraHydrostatic.Visible = True
                    .fraHydrostatic.Enabled = True
                Else
                    If mS.Shape = "I" Then
                        .fraRT.Visible = True
                        .fraRT.Enabled = True
                    Else
                        .fraRT.Visible = True
                        .fraRT.Enabled = False
                    End If
                End If
                '----------- Write location of augmented data to class variables
                If mIsRolled = True Then
                    mS.Fabricated = False
                Else
                    mS.Fabricated = True
                End If
                ' rt is only computed for I-beams and channels, and all other shapes get 0. The
                ' AISC WSD variant depends on mLb, so mLb must be current before this method runs.
                If mS.Shape = "I" Then
                    If .optRT_F1_3.Checked = True Then
                        mS.rt = mS.rtSymmetricIbeam()
                    Else
                        mS.rt = mS.rtAISC_WSD_SymmetricIbeam(mLb)

                    End If
                ElseIf mS.Shape = "[" Then
                    mS.rt = mS.rtSymmetricChannel
                Else
                    mS.rt = 0
                End If
                'In the new cApiCodeChecks class the individual units Fxx
                'design strengths will be divided in to .us .si, .mm divided when
                'the class is initially created with the passed in boolean load units
                'mDesignMethod is passed to the method Inputdata(..., mGrade)
                'and is used to set the class designMethod property in the InputData method
                mCrun = New cApiAiscWsdRun
                With mCrun
                    'Writes this class variable RegisteredUser from APp path file in
                    'frmMain.Form_Load() to the public property RegisteredUser
                    .RegisteredUser = mRegisteredUser
                    .UseAPIforCHS = mTubularsToAPI
                    ' Hydro and ring-stiffener data reach the run only for tubes checked to API.
                    ' Otherwise the new run object keeps its own defaults.
                    If mS.Shape = "O" And mTubularsToAPI = True Then
                        .HydroDataLoaded = mHaveHydroData
                        .ApplyAPIhydrostatic = mApplyAPIhydro
                        .WaveLength = mWaveL '// feet (in.si, in.us) or meters (m.si)
                        .WaveHeight = mWaveH '// feet (in.si, in.us) or meters (m.si)
                        .StillWaterDepth = mSWD '// feet (in.si, in.us) or meters (m.si)
                        .MemberDepth = mMemberDepth '// feet (in.si, in.us) or meters (m.si)
                        .RingSpacing = mRingSpacing '// feet (in.si, in.us) or meters (m.si)
                        .RingType = mRingType '// inside/alternating/outside ("I", "A", "O");
                        ' //-------- Ring stiffeners --------
                        .RingWebT = mRingtw '// inch (in.us) or millimeters (in.si, m.si)
                        .RingWebD = mRingWebD '// inch (in.us) or millimeters (in.si, m.si)
                        .RingFlangeT = mRingTf '// inch (in.us) or millimeters (in.si, m.si)
                        .RingFlangeB = mRingBf '// inch (in.us) or millimeters (in.si, m.si)
                        .AddHydrostaticEndForce = mAddHydroEndForce
                    End If
                End With
                ' The arguments are positional, so this order must match the InputData signature
                ' exactly. Hydro properties are assigned above so they are already in place when
                ' this runs.
                mCrun.InputData(mS, mIsUserFy, mFy, mGrade, mCb, mCmx, mCmy, mAllowSF, mLb, mLcolx, mLcoly, mPax, mMx, mMy, mVy, mLoadUnits)
            End If
        End With
    End Sub
#End Region
#Region "Section Data Base menu"
#End Region
#Region "Batch Analyis Code"
    ''' <summary>
    ''' The file has no field names, so the sequence of these PrintLine calls is the file format.
    ''' Inserting, removing or reordering a line shifts every value after it.
    ''' </summary>
    Private Sub SaveData(ByVal fname As String)
        Dim file_num As Short
        With Me
            file_num = CShort(FreeFile())
            FileOpen(file_num, fname, OpenMode.Output)

            ' The header line joins "AISC 9th" with the design method. The method is written again
            ' near the end.
            PrintLine(file_num, "AISC 9th" & mDesignMethod)
            'Write the section data
            Dim loSect As cSectionProperties = mS
            PrintLine(file_num, loSect.UserDescription)
            PrintLine(file_num, loSect.ID)
            PrintLine(file_num, loSect.Shape)
            PrintLine(file_num, loSect.Depth)
            PrintLine(file_num, loSect.Bflange1)
            PrintLine(file_num, loSect.Bflange2)
            PrintLine(file_num, loSect.Tflange1)
            PrintLine(file_num, loSect.Tflange2)
            PrintLine(file_num, loSect.tweb)
            PrintLine(file_num, loSect.Area)
            PrintLine(file_num, loSect.Ixx)
            PrintLine(file_num, loSect.Iyy)
            PrintLine(file_num, loSect.Zmajor)
            PrintLine(file_num, loSect.Zminor)
            PrintLine(file_num, loSect.Smajor)
            PrintLine(file_num, loSect.Sminor)
            PrintLine(file_num, loSect.Jtorsion)
            PrintLine(file_num, loSect.Iwarping)
            PrintLine(file_num, loSect.WebStiffenerCentres)
            PrintLine(file_num, loSect.rsc_y)
            ' Booleans are written as True or False.
            PrintLine(file_num, loSect.Fabricated) 'Add fabricated = True
            ' This only clears the local reference, and mS still holds the section.
            loSect = Nothing
            'Write the definitions on same line
            PrintLine(file_num, mFy)
            PrintLine(file_num, mCb)
            PrintLine(file_num, mCmx)
            PrintLine(file_num, mCmy)
            PrintLine(file_num, mLb)
            PrintLine(file_num, mLcolx)
            PrintLine(file_num, mLcoly)
            PrintLine(file_num, mPax)
            PrintLine(file_num, mMx)
            PrintLine(file_num, mMy)
            PrintLine(file_num, mVy)
            PrintLine(file_num, mLoadUnits)
            PrintLine(file_num, mDesignMethod)
            PrintLine(file_num, mAllowSF)
            FileClose(file_num)
            'In older format there was no notification that data file was saved
            m_MruList.Add(fname)
            ' Only the file name, without its folder, is shown in the title.
            .Text = mTitle & "   File: " & System.IO.Path.GetFileName(fname)
        End With
    End Sub


#End Region
#Region "MRU Routines"
    Private WithEvents m_MruList As cMruList
    ''' <summary>
    ''' Choosing an MRU entry reloads that file through RestoreData.
    ''' </summary>
    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        RestoreData(file_name)
    End Sub

#End Region

End Class
