' Event handlers and run routines for the main form of a steel member check that combines BS EN
' ISO 19902 with BS EN 1993-1-1. frmMain_Load starts the licence client, sets default factors and
' grade, loads the section files and restores the last one from the registry. It holds
' mLoadingForm True during that setup, so RunBSEN19902 and RunEC3 exit early until it ends. Each
' run routine builds a fresh run object in mCrun and feeds it the shared form fields. The buttons
' open helper forms and then call PassInputData again.
Option Strict Off
Option Explicit On

Imports UserData_NET.modUserInfo
Imports SecureOnCloudClient

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Opens the beam analysis form with the current section and run object, converting area and
	''' second moments to metres. For example, 10 in² becomes 10 × 0.00064516 = 0.0064516 m², and a
	''' second moment in in⁴ is multiplied by that factor twice. Units other than inch, mm or m
	''' leave the section properties unset.
	''' </summary>
	Private Sub cmdBeamAnalysis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBeamAnalysis.Click
		Dim myEC3 As New BS_EN_19902_2007.cEurocode3_2005
		Dim frm As New frmBeamAnalysisUnits
		With frm
			.CallingObject = mCrun
			.RegisteredUser = mCrun.RegisteredUser
			.BeamSection = mS
			.Units = "UK"
			.AllowSummaryPrintout = False
			.YoungsModulus = myEC3.YoungsModulus * 1000#
			'Pass section props
			Select Case mS.Units
				Case "inch"
					.SectionArea = mS.Area * 0.00064516
					.SectionIxx = mS.Ixx * 0.00064516 * 0.00064516
					.SectionIyy = mS.Iyy * 0.00064516 * 0.00064516
				Case "mm"
					' mm² converts to m² by dividing by 10^6, and mm⁴ converts to m⁴ by dividing
					' by 10^12; for example, 5000 mm² gives 0.005 m².
					.SectionArea = mS.Area / 1000000.0#
					.SectionIxx = mS.Ixx / 1000000000000.0#
					.SectionIyy = mS.Iyy / 1000000000000.0#
				Case "m"
					.SectionArea = mS.Area
					.SectionIxx = mS.Ixx
					.SectionIyy = mS.Iyy
			End Select

			'Show form
			.Show()
		End With

	End Sub

	Private Sub cmd_test_sec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_test_sec.Click


	End Sub

	''' <summary>
	''' Shows the factor form modally with the main form's icon; nothing is read back from it
	''' afterwards.
	''' </summary>
	Private Sub cmdBetaFactors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBetaFactors.Click
		frmCm_EC3_2005.Icon = Me.Icon
		frmCm_EC3_2005.ShowDialog()
	End Sub

	''' <summary>
	''' Builds a new BS EN 19902 run object and loads it with the current inputs. The object is
	''' replaced even while the form is loading, but no data are passed until loading has finished.
	''' </summary>
	Private Sub RunBSEN19902()

		mCrun = New cBSEN19902run
		If mLoadingForm = True Then Exit Sub

		' Applying hydrostatic load needs hydro data; without it the run stops after a critical
		' message, and mCrun stays a fresh object with no input.
		If mApplyHydrostaticLoad = True And mHaveHydroData = False Then
			MsgBox("No hydro data available.", MsgBoxStyle.Critical, "ERROR")
			Exit Sub
		End If

		With mCrun
			'Pass RegisteredUser
			.registereduser = mRegisteredUser
			'pass design data
			If mS.Shape = "O" Then
				' Wave, hydrostatic and ring stiffener data are passed only for sections of shape
				' O; other shapes leave these properties as the new run object starts.
				.HydroDataLoaded = mHaveHydroData
				.ApplyHydrostatic = mApplyHydrostaticLoad
				.WaveLength = mWaveL
				.WaveHeight = mWaveH
				.StillWaterDepth = mSWD
				.MemberDepth = mMemberDepth

				.GammafG1 = mGammafG1

				.RingSpacing = mRingSpacing
				'If Not transverse then save the stiffener data
				.RingType = mRingType
				.RingWebT = mRingtw
				.RingWebD = mRingWebD
				.RingFlangeT = mRingTf
				.RingFlangeB = mRingBf
				.HydrostaticEndForceIsInPd = mHydroEndForceIsInPd
				.Gammart = mGammaRt
				.Gammarc = mGammaRc
				.Gammarb = mGammaRb
				.Gammarv = mGammaRv
				.Gammarh = mGammaRh
			End If
		End With



		With mCrun
			' The section, yield and load data and the BS EN 19902 moment factors go across
			' together, with "UK" load units and the "EN" code fixed.
			Call .InputData(mS, mIsUserFy, mFy, mGrade, mLcolMajor, mLcolMinor, mNsd, mMysd, mMzsd, mMvtsd, mVsd, mCmyBSEN19902, mCmzBSEN19902, "UK", "EN")
		End With

	End Sub

	''' <summary>
	''' Unregisters the licence client on closing, but only when the licence data file exists. Any
	''' exception is shown, and End then stops the application at once.
	''' </summary>
	Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

		If System.IO.File.Exists(mLicenceDataFileName) Then
			'Unregister worksheet
			Try
				If mClient IsNot Nothing Then
					mClient.Unregister()
				End If

			Catch ex As Exception
				MessageBox.Show("FormClosing event. Exception: " & ex.Message, "Licence Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End
			End Try


		End If

	End Sub

	'edit 301107
	Private Sub RunEC3()
		'2005
		mCrun = New cEurocode3_2005_Run
		' Uses the same loading guard as RunBSEN19902: during load a new Eurocode run object is
		' created but receives no input.
		If mLoadingForm = True Then Exit Sub
		' All buckling, lateral torsional buckling and partial factor fields go across in one
		' InputData call, with no branch on section shape.
		With mCrun
			'Pass RegisteredUser
			.registereduser = mRegisteredUser
			'pass design data
            Call .InputData(mS, mIsUserFy, mFy, mGrade, mCmLT, mCmy, mCmz, _
                            mRolled, mWelded, mLb, mLcolMajor, mLcolMinor, mLcolTorFlex, _
                            mNsd, mMysd, mMzsd, mVsd, _
                            mVyEd, mC1LTB, mC2LTB, mkcLTB, mkLTB, mGammaM0, mGammaM1, mNeta, mAlphaLT_a, mAlphaLT_b, mAlphaLT_c, mAlphaLT_d, mSteelThicknessCode, mIs_Use_6312_4, mIs_Use_6322_4)

		End With
	End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If IsInitialising = True Then Exit Sub

        ' While mLoadingForm is True the run routines return early, so any run requested during
        ' this setup passes no data.
        mLoadingForm = True

        Dim fBypassLicenceCheck As Boolean = True
        fBypassLicenceCheck = False

        'Start the licence client. if this is first call then show registration form
		If fBypassLicenceCheck = False Then
            modBSEN19902.Main()
		End If

        'Record use of software
        General1.RecordUse("BS_EN_19902_2007", mRegisteredUser)
		GetNADsettings()

		mTitle = "BS EN ISO 19902:2007 + BS EN 1993-1-1:2005"


		Me.Text = mTitle

		m_MruList = New cMruList("BSEN_19902", "frmMainMRU", mnuFileM, 5)

		'get data from App class
        mAppName = My.Application.Info.ProductName

		mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
		mAppVersionDate = My.Application.Info.Description
		mAppHelpFileName = My.Application.Info.DirectoryPath & "\bsen19902-2007.chm"
		mAppHomeDirectory = My.Application.Info.DirectoryPath


		mAppHelpAboutMessage = ""
		'end get data from app class

		mCmLT = 1.0
		' Sets the defaults: moment factors of 0.9 for the Eurocode check and 0.85 for the BS EN
		' 19902 check, plus C1 = 1.132 and C2 = 0.45.
		mCmy = 0.9
		mCmz = 0.9
		mCmyBSEN19902 = 0.85
		mCmzBSEN19902 = 0.85
		mC1LTB = 1.132
		mC2LTB = 0.45
		mkcLTB = 1.0
		mkLTB = 1.0
		mNeta = 1.0
		mRolled = True
		mWelded = False

		' Only these six factors are written to text boxes, formatted to two decimals; for
		' example, 1.132 shows as 1.13.
		txtInput_0.Text = Format(mCmLT, "0.00")
		txtInput_1.Text = Format(mCmy, "0.00")
		txtInput_2.Text = Format(mCmz, "0.00")
		txtInput_11.Text = Format(mC1LTB, "0.00")
		txtInput_12.Text = Format(mC2LTB, "0.00")
		txtInput_13.Text = Format(mkcLTB, "0.00")

		''set default grade
		mGrade = "S275"
		mLoadUnits = "UK"
		'get some default user input values
		mNsd = 0.0
		mMysd = 0.0
		mMzsd = 0.0
		mVsd = 0.0
		mMvtsd = 0.0
		mLb = 0.0
		mLcolMajor = 0.0
		mLcolMinor = 0.0

		'load steel yield data
		Dim cSteelyield1 As New cSteelYield
		' Fills the grade list from EN 10025 yield data, then selects the default S275.
		cSteelyield1.LoadListBoxEN10025(lstSteelGrade)
		lstSteelGrade.SelectedItem = mGrade
		mSteelThicknessCode = "EN"

		Call LoadSectionFiles((Combo_sect))

        'Load last datafile from registry
        Dim datafile As String = GetSetting("BSEN_19902", "Sectionfile", "datafile", "British")
        ' A missing registry value, or the stored placeholder text, falls back to the British
        ' section file.
        If datafile = "Your data file" Then datafile = "British" 'set dummy default value
        Combo_sect.Text = datafile
		' Loading ends before the first section is selected, so the run routines work normally
		' from that selection on.
		mLoadingForm = False

        'Select first viewable section
        lstSections.SelectedIndex = 0

    End Sub

	''' <summary>
	''' Reloads the section list when another section file is chosen: the combo text is resolved to
	''' a file name and the file is read. On a read error a warning is shown and the list is left as
	''' it was; otherwise every shape is listed in normal order.
	''' </summary>
	Private Sub Combo_sect_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_sect.SelectedIndexChanged
		If IsInitialising = True Then Exit Sub

		Dim newdatafile As String = ""
		Dim bError As Boolean

        newdatafile = SectionsListBoxSelected(Combo_sect.Text, dlgOpen)

        Read_Input_File(newdatafile, dlgOpen, bError)
        If bError Then
            MessageBox.Show("The section data file could not be read.", mTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        mSelectedShape = "ALL"

		mReverseOrder = False
        Dim i As Integer = LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)

    End Sub

	Private Sub cmdCalcCm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcCm.Click
		' Opens the Cm factor dialog modally, seeded with the axial force, area, buckling lengths
		' and radii of gyration of the current section. The plot frame is hidden only after the
		' dialog closes, and the inputs are then passed on again.
		With frmCmFactorsNorsok
			.NcSd = mNsd
			.Area = mS.Area
			.kLy = mLcolMajor
			.kLz = mLcolMinor
			.iy = mS.rmajor
			.iz = mS.rminor
			.ShowDialog()
			.fraMomentPlot.Visible = False
		End With
		Call PassInputData()
	End Sub

	Private Sub cmdHydroData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHydroData.Click
		' Hydro data are entered in the current load units, and the inputs are passed on again
		' once the modal dialog closes.
		frmHydroData.InputUnits = mLoadUnits
		frmHydroData.ShowDialog()
		Call PassInputData()
	End Sub

	Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
		' Clears only the load and length inputs; the moment and buckling factor boxes keep their
		' values, and focus returns to the axial force box.
		txtInput_3.Text = "" 'Nsd
		txtInput_4.Text = "" 'Mysd
		txtInput_5.Text = "" 'Mzsd
		txtInput_7.Text = "" 'Vsd
		txtInput_8.Text = "" 'Lb
		txtInput_9.Text = "" 'Lmajor
		txtInput_10.Text = "" 'Lminor

		txtInput_3.Focus()

	End Sub

	Private Sub cmdSN003_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSN003.Click
		' The form opens modeless, and its icon is set after Show.
		frmC1C2.Show()
		frmC1C2.Icon = Me.Icon
	End Sub

	Private Sub cmdUserSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUserSection.Click
		' The user section form is shown modeless with unit selection disabled. Input is passed on
		' only when mUserSectionCancelled is False at the moment Show returns.
		With frmUserSection
			.CallingObject = Me
			.fraUnits.Enabled = False ''do not allow use of select unit system when set from here
			.Show()
		End With

		If mUserSectionCancelled = False Then Call PassInputData()
	End Sub

	''' <summary>
	''' Stores the chosen section file name, which frmMain_Load restores on the next start.
	''' </summary>
	Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		'save current datafile
		SaveSetting("BSEN_19902", "Sectionfile", "datafile", Combo_sect.Text)
	End Sub

End Class
