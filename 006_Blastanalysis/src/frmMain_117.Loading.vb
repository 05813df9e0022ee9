' Sets up and drives the main blast-analysis form: on load it runs the licence step, reads the
' section table, fills the combo boxes and sets default material and tab state. The loading and
' mass-pattern routines then turn the chosen support and load case into the factor fields that the
' analysis reads. SetLoadFactors stores the loading index in mLoading before anything else, and
' SetMassFactors chooses its factors from that stored value, so the loading must be set before a
' mass pattern. The check routines validate the load-time data and report the first problem they
' find through DisplayError on the loading error label.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMain_117
    Inherits System.Windows.Forms.Form

#Region "Form load (and disabled! form unload)    "
	Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'Step one. Check that the user is an allowed user.
        'If trial has expired then exit the app.
        Dim objectSecurityCheck As UserData_NET.SecurityCheck = New UserData_NET.SecurityCheck()
        Dim licenceExpired As Boolean = True
        ' While this flag stays False the SecurityCheck path below runs; if it were True, the jump
        ' to l7 would skip the check and use the fixed user name instead.
        licenceExpired = False  'Comment out for no licence check
		If licenceExpired Then mRegisteredUser = "BelsaFen" : GoTo l7
		Dim ok As Boolean = False
		SecurityCheck(ok)
		' End stops the whole process at once, so no form closing events run when the check fails.
		If Not ok Then End 'The application quits
		mRegisteredUser = RegisteredUser
		' Client and licence file name are copied only when the licence data file exists, so
		' otherwise these fields keep their earlier values.
		If System.IO.File.Exists(LicenceDataFileName) Then
			mClient = Client
			mLicenceDataFileName = LicenceDataFileName
		End If
l7:
		Call RecordUse("BlastAnalysis", mRegisteredUser)
		Dim error_Renamed As Boolean
		' The section table must load before the sections list is filled; if it can't be read, the
		' application ends after the message.
		ReadInputFilePermissableShapes("SECT_UK.DAT", dlgOpen, "I [ ", error_Renamed)
		If error_Renamed Then MsgBox("Cannot open file SECT_UK.DAT", MsgBoxStyle.Critical, "File Error") : End
        LoadSectionsListbox(lstSections)
        ' Selecting index 0 needs the list to hold at least one section, which the successful file
        ' read above is expected to provide.
        lstSections.SelectedIndex = 0
        cboSection.Text = "British"
        mAppVersionDate = My.Application.Info.Description
        mAppName = My.Application.Info.ProductName
        mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision


        mAppAboutMessage = "Blast uses the Biggs method to analyse dynamic loads."
		mAppHelpFile = My.Application.Info.DirectoryPath + "\blast.chm"
		' The SDOF print menus and the force panel stay off until there are results to show.
		mnuPrintSDOF.Enabled = False
		mnuPrintSDOFtable.Enabled = False
		lblProceed.Visible = False
		pnlForce.Visible = False
        
        'Initialise the section data cboSection
        With cboSection
            .Items.Add("British")
            .Items.Add("European")
            .Items.Add("American")
            .Items.Add("Australian")
            .Items.Add("Your data file")
        End With

        'Initialise the code data
        With cboCodeToUse
            .Items.Add("AISC 2010 LRFD")
            .Items.Add("AISC 2010 ASD")
            .Text = "Select code"
        End With
        mBeamCheckCode = "AISC2005LRFD"

        With cboBeamShearCheck
            .Items.Add("AISC 2010 LRFD")
            .Items.Add("AISC 2010  ASD")
            .Text = "Select code"
        End With

        cboPlot.Text = CBO_ST_DISP
        cboPlot.Items.Add(CBO_ST_DISP)
        cboPlot.Items.Add(CBO_ST_VEL)
        cboPlot.Items.Add(CBO_ST_ACCEL)
        cboPlot.Items.Add(CBO_ST_REACT)
		' -1 means no loading or mass pattern is chosen yet; SetMassFactors reports an error for
		' any loading value it doesn't match, including -1.
		mLoading = -1
		mMassPattern = -1
		' These three defaults match case 0 (gravity down) of GravityEffect.
		mMassAsGravityLoad = True 'make false if the participating mass is to be incl'd w/o g
		BlastWithGravity = True ' make false if the the blast case incl's mg eccentricity
		mBlastDirection = BL_DOWN ' ' set respective codes
		' Default yield strength and Young's modulus are copied into their text boxes so the
		' screen matches the stored values.
		mFy = 355
		mEyoung = 205000
		mWebReduction = 0
        txtFy_0.Text = CStr(mFy)
        txtFy_1.Text = CStr(mFy)
        txtStructure_3.Text = CStr(mEyoung)
		' Only the first tab starts enabled, so the user has to work through the input tabs in
		' order.
		With SSTabMain
            SSTabMain.TabPages(0).Enabled = True

            SSTabMain.TabPages(1).Enabled = False ' Section
            SSTabMain.TabPages(2).Enabled = False
            SSTabMain.TabPages(3).Enabled = False
            SSTabMain.TabPages(4).Enabled = False ' Final data check
			.SelectedIndex = 0
		End With
		SSTabBeamDesign.SelectedIndex = 0
		Dim text_Renamed As String = "General notes." & vbCrLf
		text_Renamed = text_Renamed & "1.  The blast force to be applied is the TOTAL blast load on the beam, i.e. blast pressure * loaded area." & vbCrLf & vbCrLf
		text_Renamed = text_Renamed & "2.  Always run a number of analyses to allow for:-" & vbCrLf
        text_Renamed = text_Renamed & "       maximum and minimum participating masses" & vbCrLf
		text_Renamed = text_Renamed & "       a range of possible load application times." & vbCrLf
		lblInfo.Text = text_Renamed
        fraDuctilityCheck.Text = "Post yield design check"
        'Initialise grding
        SetupgrdSDOF()
        

    End Sub
#End Region

#Region "hsc* events"
	''' <summary>
	''' Moves a red marker along the bending-moment plot and shows the position and the positive and
	''' negative moments there. The scroll value is a 1-based node index that runs up to
	''' UBound(mNodeCoords).
	''' </summary>
	Private Sub hscBMD_Change(ByVal newScrollValue As Integer)
		''used to locate spec' point on sdof
		Dim maxIndex As Integer
		Dim bm As Bitmap
		Dim g As Graphics
		Dim xPic As Single
		
		maxIndex = UBound(mNodeCoords)
		
		With picBMDCursor
			bm = New Bitmap(.Width, .Height, Imaging.PixelFormat.Format32bppPArgb)
			g = Graphics.FromImage(bm)
			g.Clear(Color.White)
			
			' Maps index 1 to the left edge and maxIndex to the full width; e.g. with maxIndex 20
			' and width 200, value 11 gives 10/19*200, about 105.3.
			xPic = CSng((newScrollValue - 1) / (maxIndex - 1) * .Width)
			
			xPic = Math.Min(xPic, CSng(.Width - 5))
			g.DrawLine(Pens.Red, xPic, 0, xPic, .Height)
			
			.Image = bm
		End With
		
		' Uses the same fraction scaled by mSpan*0.001; e.g. mSpan 6000 at value 11 of 20 shows
		' 3.16.
		lblBMDOut_0.Text = " " & Format((newScrollValue - 1) / (maxIndex - 1) * mSpan * 0.001, "0.00")
		' The moment arrays are indexed with the raw scroll value, so they must use the same
		' 1-based node numbering.
		lblBMDOut_1.Text = " " & Format(mBMposPlot(newScrollValue), "0.0")
		lblBMDOut_2.Text = " " & Format(mBMnegPlot(newScrollValue), "0.0")
		
	End Sub
	
	'UPGRADE_WARNING: Event lstSections.DblClick may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub lstSections_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSections.DoubleClick
		' Double-clicking a section does the same as pressing the first apply-section button.
		cmdApplySectionData_0_Click()
	End Sub
#End Region

#Region "mnu side menu - prints and runs"
    Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub
    Sub mnuPrintScreen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintScreen.Click
        ' The print job is set with all options off, so only the captured screen image is printed.
        SetPrintJob(False, False, False, False, False)
        mPrintScreenImage = New Bitmap(Me.Width, Me.Height)
        ' Copies whatever is on screen over the form's rectangle, so any window lying on top of
        ' the form is captured as well.
        Graphics.FromImage(mPrintScreenImage).CopyFromScreen(Me.Location, Point.Empty, Me.Size)
        PrintReport(False)
    End Sub
    ''' <summary>
    ''' Handles both the menu item and the calculation-details button.
    ''' </summary>
    Sub mnuViewDataM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewDataM.Click, cmdViewCalcDetails.Click
        With frmCodeData
            .Text = "Calculation details"
            .Show()
            ' The size is set after Show, so the window opens and then takes its 1100 x 300 size.
            .Width = 1100
            .Height = 300
            .txtData.Text = mCalcDetails
        End With
    End Sub
#End Region

#Region "*Effect, set* routines"

    ''' <summary>
    ''' Maps the gravity option index to the mass-as-load flag, the gravity-with-blast flag and the
    ''' blast direction; an index other than 0, 1 or 2 leaves all three as they were.
    ''' </summary>
    Private Sub GravityEffect(ByVal index As Short)
        Select Case index
            Case 0 'gravity down
                mMassAsGravityLoad = True
                BlastWithGravity = True
                mBlastDirection = BL_DOWN
            Case 1 'gravity up
                mMassAsGravityLoad = True
                BlastWithGravity = False
                mBlastDirection = BL_UP
            Case 2 'gravity OFF
                mMassAsGravityLoad = False
                BlastWithGravity = False
                mBlastDirection = BL_HORIZ
        End Select
    End Sub

    ''' <summary>
    ''' Index 11 is the user-defined SDOF case: it shows the user SDOF frame and hides the proceed
    ''' button and its error label, and every other index does the reverse. SetLoadFactors still
    ''' runs for 11, but only to record mLoading.
    ''' </summary>
    Private Sub SetLoading(ByVal index As Short)
        '' calls code to SET various loading factors, KL
        If index = 11 Then
            mUserSDOF = True
            fraUserSDOF.Visible = True
            cmdProceed.Visible = False
            lblErrorProceed.Visible = False
        Else
            mUserSDOF = False
            fraUserSDOF.Visible = False
            cmdProceed.Visible = True
            lblErrorProceed.Visible = True
        End If
        SetLoadFactors(index)
    End Sub

    ''' <summary>
    ''' Chooses the load factors (elastic, elasto-plastic, plastic), the beam loading type and the
    ''' support text for each support and load case. It also ticks the matching mass option and
    ''' calls its handler directly, so that handler runs even when the button was already checked
    ''' and no change event fires. All mass options are enabled first, and the cantilever-only
    ''' option is hidden, so each case starts from the same state.
    ''' </summary>
    Private Sub SetLoadFactors(ByRef Index As Short)
        'sets KL values. Controls Rm and Km values
        optMass_0.Enabled = True
        optMass_1.Enabled = True
        optMass_2.Enabled = True
        optMass_3.Visible = False
        ' Stored before the cases run so that the mass handlers called below see the new loading.
        mLoading = Index
        Select Case Index
            ' The pin-pin cases set no elasto-plastic factor, so mKlElastoPlastic keeps whatever
            ' value an earlier selection gave it.
            Case PP_UDL
                mKlElastic = 0.64
                mKlPlastic = 0.5
                optMass_0.Checked = True
                optMass_0_CheckedChanged()
                mBeamLoading = MASS_UDL
                mBeamSupports = "pin-pin"
            Case PP_CENTRE
                mKlElastic = 1
                mKlPlastic = 1
                optMass_1.Checked = True
                optMass_1_CheckedChanged()
                mBeamLoading = MASS_CENTRAL
                mBeamSupports = "pin-pin"
            Case PP_THIRD
                mKlElastic = 0.87
                mKlPlastic = 1
                optMass_2.Checked = True
                optMass_2_CheckedChanged()
                mBeamLoading = MASS_THIRD
                mBeamSupports = "pin-pin"
            Case PF_UDL
                mKlElastic = 0.58
                mKlElastoPlastic = 0.64
                mKlPlastic = 0.5
                optMass_0.Checked = True
                optMass_0_CheckedChanged()
                mBeamLoading = MASS_UDL
                mBeamSupports = "pin-fix"
            Case PF_CENTRE
                mKlElastic = 1
                mKlElastoPlastic = 1
                mKlPlastic = 1
                optMass_1.Checked = True
                optMass_1_CheckedChanged()
                mBeamLoading = MASS_CENTRAL
                mBeamSupports = "pin-fix"
            Case PF_THIRD
                mKlElastic = 0.81
                mKlElastoPlastic = 0.87
                mKlPlastic = 1
                optMass_2.Checked = True
                optMass_2_CheckedChanged()
                mBeamLoading = MASS_THIRD
                mBeamSupports = "pin-fix"
            Case FF_UDL
                mKlElastic = 0.53
                mKlElastoPlastic = 0.64
                mKlPlastic = 0.5
                optMass_0.Checked = True
                optMass_0_CheckedChanged()
                mBeamLoading = MASS_UDL
                mBeamSupports = "fix-fix"
            ' As with pin-pin, this case leaves mKlElastoPlastic unchanged.
            Case FF_CENTRE
                mKlElastic = 1
                mKlPlastic = 1
                optMass_1.Enabled = True
                optMass_1.Checked = True
                optMass_1_CheckedChanged()
                mBeamLoading = MASS_CENTRAL
                mBeamSupports = "fix-fix"
            Case FF_THIRD
                mKlElastic = 0.8
                mKlElastoPlastic = 0.87
                mKlPlastic = 1
                optMass_2.Checked = True
                optMass_2_CheckedChanged()
                mBeamLoading = MASS_THIRD
                mBeamSupports = "fix-fix"
            Case CA_END
                mKlElastic = 1
                mKlElastoPlastic = 1
                mKlPlastic = 1
                ' Cantilever cases allow only the UDL or the end-mass option: the centre and
                ' third-point options are disabled and the end option is shown.
                optMass_1.Enabled = False
                optMass_2.Enabled = False
                optMass_3.Visible = True
                optMass_3.Checked = True
                optMass_3_CheckedChanged()
                mBeamLoading = MASS_END
                mBeamSupports = "free-fix"
            ' For a cantilever UDL the UDL mass option is ticked and its handler runs before the
            ' other options are disabled; the end option is shown but not ticked.
            Case CA_UDL
                mKlElastic = 0.4
                mKlElastoPlastic = 0.5
                mKlPlastic = 0.5
                optMass_0.Checked = True
                optMass_0_CheckedChanged()
                optMass_1.Enabled = False
                optMass_2.Enabled = False
                optMass_3.Visible = True
                mBeamLoading = MASS_UDL
                mBeamSupports = "free-fix"
            ' Nothing is set for the user SDOF case beyond mLoading above.
            Case 11
                ' User defined SDOF
        End Select
    End Sub

    ''' <summary>
    ''' Chooses the mass factors (elastic, elasto-plastic, plastic) from two keys: the mass pattern
    ''' passed in and the loading already stored in mLoading. An unmatched loading shows a message
    ''' and leaves the factors as they were, while an unknown mass pattern also closes the form.
    ''' </summary>
    Private Sub SetMassFactors(ByRef Index As Short)
        'calls code to SET strain mass factors, KM
        mMassPattern = Index
        Select Case Index
            Case 0 'udl
                mBeamMass = MASS_UDL
                Select Case mLoading
                    Case PP_UDL
                        mKmElastic = 0.5
                        mKmElastoPlastic = 0.33 '(0.33)
                        mKmPlastic = 0.33
                    Case PP_CENTRE
                        mKmElastic = 0.49
                        mKmElastoPlastic = 0.33
                        mKmPlastic = 0.33
                    Case PP_THIRD
                        mKmElastic = 0.52
                        mKmElastoPlastic = 0.56
                        mKmPlastic = 0.56
                    Case PF_UDL
                        mKmElastic = 0.45
                        mKmElastoPlastic = 0.5
                        mKmPlastic = 0.33
                    Case PF_CENTRE
                        mKmElastic = 0.43
                        mKmElastoPlastic = 0.49
                        mKmPlastic = 0.33
                    Case PF_THIRD
                        mKmElastic = 0.45
                        mKmElastoPlastic = 0.52
                        mKmPlastic = 0.56
                    Case FF_UDL
                        mKmElastic = 0.41
                        mKmElastoPlastic = 0.5
                        mKmPlastic = 0.33
                    Case FF_CENTRE
                        mKmElastic = 0.37
                        mKmElastoPlastic = 0.33
                        mKmPlastic = 0.33
                    Case FF_THIRD
                        mKmElastic = 0.41
                        mKmElastoPlastic = 0.52
                        mKmPlastic = 0.56
                    Case CA_END
                        mKmElastic = 0.24
                        mKmElastoPlastic = 0.33
                        mKmPlastic = 0.33
                    Case CA_UDL
                        mKmElastic = 0.26
                        mKmElastoPlastic = 0.33
                        mKmPlastic = 0.33
                    Case Else
                        ' Reached when mLoading is still -1 or holds any other value not listed.
                        MsgBox("Loading pattern not selected (index 0)", MsgBoxStyle.Critical, "ERROR")
                End Select

            ' Every listed loading gives factors of 1 for a central mass; the cantilever loadings
            ' are not listed, so they fall to the error message.
            Case 1 'centre load
                mBeamMass = MASS_CENTRAL
                Select Case mLoading
                    Case PP_UDL
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case PP_CENTRE
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case PP_THIRD
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case PF_UDL
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case PF_CENTRE
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case PF_THIRD
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case FF_UDL
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case FF_CENTRE
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case FF_THIRD
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case Else
                        MsgBox("Loading pattern not selected (index 1)", MsgBoxStyle.Critical, "ERROR")
                End Select

            ' The cantilever loadings are not listed here either, so a third-point mass with a
            ' cantilever loading shows the error.
            Case 2 'third point load
                mBeamMass = MASS_THIRD
                Select Case mLoading
                    Case PP_UDL
                        mKmElastic = 0.76
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case PP_CENTRE
                        mKmElastic = 0.76
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case PP_THIRD
                        mKmElastic = 0.76
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case PF_UDL
                        mKmElastic = 0.67
                        mKmElastoPlastic = 0.76
                        mKmPlastic = 1
                    Case PF_CENTRE
                        mKmElastic = 0.67
                        mKmElastoPlastic = 0.76
                        mKmPlastic = 1
                    Case PF_THIRD
                        mKmElastic = 0.67
                        mKmElastoPlastic = 0.76
                        mKmPlastic = 1
                    Case FF_UDL
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case FF_CENTRE
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case FF_THIRD
                        mKmElastic = 0.64
                        mKmElastoPlastic = 0.76
                        mKmPlastic = 1
                    Case Else
                        MsgBox("Loading pattern not selected (index 2)", MsgBoxStyle.Critical, "ERROR")
                End Select

            ' The loading is offset by 9, so only mLoading 9 and 10 are accepted; both give
            ' factors of 1.
            Case 3 'cantilever
                mBeamMass = MASS_END
                Select Case mLoading - 9
                    Case 0
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case 1
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case Else
                        MsgBox("Fall through in optMass, cantilever", MsgBoxStyle.Critical, "ERROR")
                End Select

                'the mass pattern
            Case Else
                MsgBox("Fall through in optMass", MsgBoxStyle.Critical, "ERROR")
                Me.Close()
        End Select
        'debugging prints
        Debug.Print("// mloading= " & CStr(mLoading))
        Debug.Print(" mbeammass= " & mBeamMass)
        Debug.Print(" mKmelastic = " & mKmElastic)
        Debug.Print(" mKmelastoplastic = " & mKmElastoPlastic)
        Debug.Print(" mKmplastic = " & mKmPlastic)
    End Sub

    ''' <summary>
    ''' Older mass-factor table keyed on the raw loading numbers 0 to 7. The centre and third-point
    ''' branches subtract 1 and 2, so they accept only loadings 1, 4, 7 and 2, 5. Several cases
    ''' don't assign mKmElastoPlastic, so it keeps its earlier value in those cases.
    ''' </summary>
    Private Sub SetMassFactors_old(ByRef Index As Object)
        mMassPattern = CShort(Index)
        Select Case Index
            Case 0 'udl
                mBeamMass = MASS_UDL
                Select Case mLoading
                    Case 0
                        mKmElastic = 0.5
                        mKmPlastic = 0.33
                    Case 1
                        mKmElastic = 0.49
                        mKmPlastic = 0.33
                    Case 2
                        mKmElastic = 0.52
                        mKmPlastic = 0.56
                    Case 3
                        mKmElastic = 0.45
                        mKmElastoPlastic = 0.5
                        mKmPlastic = 0.33
                    Case 4
                        mKmElastic = 0.43
                        mKmElastoPlastic = 0.49
                        mKmPlastic = 0.33
                    Case 5
                        mKmElastic = 0.45
                        mKmElastoPlastic = 0.52
                        mKmPlastic = 0.56
                    Case 6
                        mKmElastic = 0.41
                        mKmElastoPlastic = 0.5
                        mKmPlastic = 0.33
                    Case 7
                        mKmElastic = 0.37
                        mKmPlastic = 0.33
                    Case Else
                        MsgBox("Loading pattern not selected", MsgBoxStyle.Critical, "ERROR")
                End Select
            Case 1 'centre load
                mBeamMass = MASS_CENTRAL

                Select Case mLoading - 1
                    Case 0
                        mKmElastic = 1
                        mKmPlastic = 1
                    Case 3
                        mKmElastic = 1
                        mKmElastoPlastic = 1
                        mKmPlastic = 1
                    Case 6
                        mKmElastic = 1
                        mKmPlastic = 1
                    Case Else
                        MsgBox("Loading pattern not selected", MsgBoxStyle.Critical, "ERROR")
                End Select
            Case 2 'third point load
                mBeamMass = MASS_THIRD

                Select Case mLoading - 2
                    Case 0
                        mKmElastic = 0.76
                        mKmPlastic = 1
                    Case 3
                        mKmElastic = 0.67
                        mKmElastoPlastic = 0.76
                        mKmPlastic = 1
                    Case Else
                        MsgBox("Loading pattern not selected", MsgBoxStyle.Critical, "ERROR")
                End Select
            Case Else
                MsgBox("Fall through in optMass", MsgBoxStyle.Critical, "ERROR")
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Checks the simple pulse data and stops at the first failure, setting DataError and showing
    ''' the message; the label is cleared first so an earlier error doesn't stay visible.
    ''' </summary>
    Private Sub CheckLoadingData(ByRef DataError As Boolean)

        DataError = False
        DisplayError(lblErrorLoading, "clear")

        If mt1 >= mt2 Then
            DataError = True
            DisplayError(lblErrorLoading, "t1>= t2")
            Exit Sub
        End If
        If mfmax = 0 Then
            DataError = True
            DisplayError(lblErrorLoading, "Fmax not set")
            Exit Sub
        End If
        ' The second time pair is checked only when a nonzero Fmin and positive t3 and t4 are all
        ' given; e.g. t2 = 10, t3 = 5, t4 = 20 with Fmin = -50 reports "t3 <= t2".
        If (Math.Abs(mfmin) > 0) And (mt3 > 0) And (mt4 > 0) Then
            If mt3 <= mt2 Then
                DataError = True
                DisplayError(lblErrorLoading, "t3 <= t2")
                Exit Sub
            End If
            If mt4 <= mt3 Then
                DataError = True
                DisplayError(lblErrorLoading, "t4 <= t3")
                Exit Sub
            End If
            If mfmin = 0 Then
                DataError = True
                DisplayError(lblErrorLoading, "Fmin not set")
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the tabulated load history, which keeps times in column 1 and forces in column 2
    ''' and is read from row 1. Index 0 is never examined.
    ''' </summary>
    Private Sub CheckLoadingDataArray(ByRef DataError As Boolean)
        Dim i As Short
        Dim isAllT_zero As Short
        Dim isAllF_zero As Short
        Dim j As Short
        DataError = False
        DisplayError(lblErrorLoading, "clear")
        'check t values for zero values at start
        isAllT_zero = 0
        ' The flag becomes 1 when any time is nonzero, so the error is raised only if every time
        ' is zero; the force check below works the same way.
        For i = 1 To UBound(mLoadTimeHistory, 1)
            If Math.Abs(mLoadTimeHistory(i, 1)) > 0 Then isAllT_zero = 1
        Next i
        If isAllT_zero = 0 Then
            DataError = True
            DisplayError(lblErrorLoading, "t values are all zero")
            Exit Sub
        End If
        'check F values for zero values at start
        isAllF_zero = 0
        For i = 1 To UBound(mLoadTimeHistory, 1)
            If Math.Abs(mLoadTimeHistory(i, 2)) > 0 Then isAllF_zero = 1
        Next i
        If isAllF_zero = 0 Then
            DataError = True
            DisplayError(lblErrorLoading, "F values are all zero")
            Exit Sub
        End If

        ' Times must strictly increase; e.g. times 0, 5, 5 stop at j = 2 and show "t (2) >= t
        ' (3)".
        For j = 1 To (UBound(mLoadTimeHistory, 1) - 1)
            If mLoadTimeHistory(j, 1) >= mLoadTimeHistory(j + 1, 1) Then
                DataError = True
                DisplayError(lblErrorLoading, "t (" & j & ") >= t (" & j + 1 & ")")
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' The word "clear" in any letter case resets the label to plain; any other text is shown on
    ''' red with a sunken border.
    ''' </summary>
    Private Sub DisplayError(ByRef lbl As Label, ByRef txt As String)
        ' Make the error text easier to see.
        If UCase(txt) = "CLEAR" Then
            lbl.BackColor = System.Drawing.SystemColors.Control
            lbl.BorderStyle = System.Windows.Forms.BorderStyle.None
            lbl.Text = ""
        Else
            lbl.BackColor = Color.Red
            lbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl.Text = txt
        End If
    End Sub

    ''' <summary>
    ''' Works like DisplayError but uses a fixed highlight colour with black text; clearing doesn't
    ''' reset the text colour.
    ''' </summary>
    Private Sub DisplayWarning(ByRef lbl As Label, ByRef txt As String)
        ' Make the text easier to see.
        If UCase(txt) = "CLEAR" Then
            lbl.BackColor = System.Drawing.SystemColors.Control
            lbl.BorderStyle = System.Windows.Forms.BorderStyle.None
            lbl.Text = ""
        Else
            lbl.BackColor = ColorTranslator.FromOle(&H80FFFF)
            lbl.ForeColor = System.Drawing.Color.Black
            lbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            lbl.Text = txt
        End If
    End Sub

#End Region
	
	Private Sub SSTabSection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTabSection.SelectedIndexChanged
		
		' Register the section tab in use.
		Static ct As Short = SSTabSection.SelectedIndex
		
		' Set the focus.
		Select Case SSTabSection.SelectedIndex
            ' The first tab needs no focus change; tabs 1 and 2 put the cursor in their first
            ' input box.
            Case 0
            Case 1
                txtSection_0.Focus()
            Case 2
                txtcoverPlate_0.Focus()
		End Select
		
		ct = SSTabSection.SelectedIndex
	End Sub
	
	''' <summary>
	''' Copies one structure text box into its field, chosen by index. Val reads only the leading
	''' number, so non-numeric text gives 0. Index 2 and any index above 4 change nothing.
	''' </summary>
	Private Sub StructureInput(ByVal Index As Short)
		
		Select Case Index
			Case 0
				mSpan = Val(txtStructure_0.Text)
			Case 1
				mMassTotal = Val(txtStructure_1.Text)
			Case 2
			Case 3
				mEyoung = Val(txtStructure_3.Text)
			Case 4
				' Damping is entered as a percentage, so 5 is stored as 0.05.
				mDampingRatio = Val(txtStructure_4.Text) / 100
		End Select
	End Sub

End Class
