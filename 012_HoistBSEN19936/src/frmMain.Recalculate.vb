' Form logic for a monorail runway beam check. Assigning a section through SectionObject, or
' finishing a section edit that was not cancelled, runs RecalculateAll. RecalculateAll validates
' the input, starts the calc-details text and works out the beam self weight, then calls the load
' and stress steps in a fixed order. Each step reads the m-prefixed form fields the one before it
' set; for example, GetWheelLoading sets the wheel count and serviceability wheel load that
' GetFlangeLocalStresses needs. Load runs the licence check, fills the hoist-class and
' section-library lists and reads the default section file before any calculation can run.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Math

Imports SecureOnCloudClient

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form





    'EN 1991-3: Hoists and cranes

    'service level values (used in serviceability checks)


    Dim WithEvents m_MruList As cMruList

    ''' <summary>
    ''' Storing a new section updates the section label with its description and flange and web
    ''' thicknesses, then recalculates every result at once.
    ''' </summary>
    Public WriteOnly Property SectionObject() As cSectionProperties
        Set(ByVal Value As cSectionProperties)
            mS = Value
            lblSection.Text = mS.UserDescription & "   tf = " & mS.Tflange & "   tw = " & mS.tweb
            RecalculateAll()
        End Set
    End Property


    ''' <summary>
    ''' cmdUserSection_Click reads this flag to decide whether to recalculate after the section
    ''' editor is shown.
    ''' </summary>
    Public WriteOnly Property UserSectionCancelled() As Boolean
        Set(ByVal Value As Boolean)
            mUserSectionCancelled = Value
        End Set
    End Property

    Private Sub cmdDefinitions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefinitions.Click
        frmDefinitions.Show()
    End Sub

    Private Sub cmdUserSection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUserSection.Click
        'Edit the current user section

        With frmUserSection
            ' Hides the unit choice, the C, CHS and RHS shape options and one input field in the
            ' shared editor, so only I-section input is offered here.
            .fraUnits.Visible = False
            .optShape_C.Visible = False
            .optShape_CHS.Visible = False
            .optShape_RHS.Visible = False
            .lbldescP.Visible = False
            .txtIn_12.Visible = False

            ' Passes this form as CallingObject to the editor.
            .CallingObject = Me

            .Show()
        End With

        If Not mUserSectionCancelled Then
            RecalculateAll()
        End If

    End Sub

    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Saves the selected section-library name in the per-user application settings under the
        ' BSEN1993_6 key.
        SaveSetting("BSEN1993_6", "Sectionfile", "datafile", Me.Combo_sect.Text)

    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The client is unregistered only when a licence data file was found at load time. Any
        ' exception is shown and then ends the application.
        If File.Exists(mLicenceDataFileName) Then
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

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim bError As Boolean

        Dim blnTesting As Boolean

        blnTesting = True
        blnTesting = False


        ' While blnTesting is True, the security check is skipped and a fixed user name is used.
        ' It is always False when this test is reached.
        If blnTesting Then
            mRegisteredUser = "ExampleEngineering"
        Else
            Dim bSuccess As Boolean = False
            ' SecurityCheck reports through bSuccess. On failure the process ends before any form
            ' setup.
            SecurityCheck(bSuccess)
            If Not bSuccess Then
                End
            End If
            mRegisteredUser = RegisteredUser
            ' The client and licence file name are kept only when the licence file exists.
            ' FormClosing checks the same condition before unregistering.
            If File.Exists(LicenceDataFileName) Then
                mClient = Client
                mLicenceDataFileName = LicenceDataFileName
            End If
        End If
        RecordUse("RunwayBSEN1993_6", mRegisteredUser)
        mHelpFile = "runway.hlp"


        mAppName = "Runway beam - BS EN 1993-6:2007"
        ' Builds the version text as major.minor.build.revision from the assembly information.
        mVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        mVersionDate = My.Application.Info.Description
        mAppAboutMessage = ""

        mTitle = "Monorail Runway beam - BS EN 1993-6:2007"
        Me.Text = mTitle

        m_MruList = New cMruList("BSEN1993_6", "frmMainMRU", mnuFileM, 5)

        Dim strMessage As String

        strMessage = "Note. The 5% lateral load (1991-3, 2.5.1.2(2)) to the bottom flange is incorporated." & vbNewLine
        strMessage = strMessage & "Beam self weight is included in stresses and reactions." & vbNewLine

        lblNotes.Text = strMessage

        ' mHoistClass runs from 1 to 4. The combo item at index i is "HC" followed by i+1, and
        ' GetWheelLoading picks its factors from this value.
        mHoistClass = 1
        cboHoistClass.Items.Add("HC1")
        cboHoistClass.Items.Add("HC2")
        cboHoistClass.Items.Add("HC3")
        cboHoistClass.Items.Add("HC4")

        Combo_sect.Items.Add("British")
        Combo_sect.Items.Add("European")
        Combo_sect.Items.Add("American")
        Combo_sect.Items.Add("Australian")
        Combo_sect.Items.Add("Japanese")


        ' The UK section file is the default library. If it cannot be read, the application ends.
        Read_Input_File("Sect_UK.dat", dlgOpen, bError)
        If bError Then
            End
        End If

        LoadSectionsListBoxByShape("I", lstSections, False)

        lstSections.SelectedIndex = 0


        ' Default flag values and LTB length factors, set after the section list is filled.
        mIsFlangeParallel = True
        mIsRolled = True
        mSpan1_K_LTB = 1.0
        mSpan2_K_LTB = 2.0

        ' Sample input values, filled in only in testing mode.
        If blnTesting Then

            txtTrolleyWeight.Text = "10"
            txtSWL.Text = "50"
            txtHoistVelocity.Text = "0.1"
            txtWheelCentres.Text = "500"
            txtWheelDistance.Text = "20"
            txtEndStopDistance.Text = "150"
            txtFy.Text = "460"
            txtSpan1.Text = "5000"
            txtSpan2.Text = "1000"

        End If

    End Sub

    Private Sub Combo_sect_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo_sect.SelectedIndexChanged
        Dim strFilename As String
        Dim iNum As Integer
        Dim bError As Boolean
        strFilename = ""
        ' Maps the chosen library name to a data file. A read error shows a warning and returns,
        ' leaving the current list as it was.
        strFilename = SectionsListBoxSelected(Combo_sect.Text, dlgOpen)
        Read_Input_File(strFilename, dlgOpen, bError)
        If bError Then
            MessageBox.Show("The section data file could not be read.", mTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        mSelectedShape = "I"

        mReverseOrder = False

        ' Reloads the list with I-shaped sections in normal order.
        iNum = LoadSectionsListBoxByShape(mSelectedShape, lstSections, mReverseOrder)
    End Sub


    Private Sub RecalculateAll()
        Dim bError As Boolean
        ' DataCheck sets bError. Invalid input disables printing and clears the results instead of
        ' running the calculation.
        DataCheck(bError)

        If bError Then
            Me.mnuPrintOutputM.Enabled = False
            ClearResults()
        Else

            ' Warns only when wheel centres are set and below 1.5 flange widths. For example, with
            ' b = 150 the limit is 225, so Xw = 200 triggers it.
            If mWheelCentres > 0 And mWheelCentres < 1.5 * mS.Bflange Then
                DisplayWarning(Me.lblError, "Trolley wheels Xw < 1.5b (5.8(3)). Flange stresses are superimposed")
            End If

            'Calc details
            mCalcDetails = ""
            AddCalcDetails(mTitle)

            AddCalcDetails("Trolley self weight    (kN) = " & mTrolleyWeight * N_kN)

            AddCalcDetails("Safe Working load (SWL)  (kN) = " & mSWL * N_kN)

            AddCalcDetails("Hoisting velocity  (m/s) = " & mHoistVelocity)
            AddCalcDetails("Hoist class = HC" & mHoistClass)
            AddCalcDetails("Section = " & mS.UserDescription)


            If mIsFlangeParallel Then
                AddCalcDetails("Flange is parallel")
            Else
                AddCalcDetails("Flange is tapered")
            End If

            AddCalcDetails("")

            If mIsSimple Then
                AddCalcDetails("Beam is simply supported, span1 (mm) = " & mSpan1)
            Else
                'cantilevered beam
                AddCalcDetails("Beam cantilevered. span1 = " & mSpan1 & "  Span2 = " & mSpan2 & "  (mm)")
            End If

            If mHaveEndSupport Then
                AddCalcDetails("Beam has flange end support (fig 6.2)")
            Else
                AddCalcDetails("No flange end support (fig 6.2)")
            End If

            AddCalcDetails("")

            'Beam self weight
            mBeamSW_kg = mS.Area / 1000000 * 7850
            ' kg/m × 9.81 / 1000 gives N per mm, matching the mm spans; for example, 39.25 kg/m
            ' gives about 0.385 N/mm.
            mBeamSW_N = mBeamSW_kg * 9.81 / 1000

            picBeam.Image = DrawBeamBMP(picBeam.Width, picBeam.Height)

            ' Order matters: wheel loads feed the flange stresses, and the later steps read fields
            ' set by the earlier ones.
            GetWheelLoading()

            GetFlangeLocalStresses()

            GetBeamStresses()

            GetFlangeLocalResistance()

            GetLTB_Assessment()

            GetDisplacementsReactions()

            DisplayResults()

            mnuPrintOutputM.Enabled = True
        End If


    End Sub

    Private Sub GetWheelLoading()
        '------------------------------------------
        'Assign wheel loading. Vertical and lateral load   (working stress)
        '------------------------------------------
        AddCalcDetails("Wheel loading")

        ' Zero wheel centres means a single pair of wheels, so 2 wheels. Any other value means two
        ' pairs, so 4 wheels sharing the load.
        If mWheelCentres = 0 Then
            mWheelNumber = 2
        Else
            'mWheelNumber = 8 for unlikely occurrence of 2 crane loads
            mWheelNumber = 4
        End If
        ' serviceability values (not factored)
        mFzTotal_ser = mTrolleyWeight + mSWL 'SLS. Total vertical load (both sides)
        ' Serviceability load per wheel. For example, trolley 10 plus SWL 50 over 4 wheels gives
        ' 15.
        mFzWheel_ser = mFzTotal_ser / mWheelNumber

        ' Serviceability lateral load is 5% of the total vertical load, with no factor applied.
        mFyTotal_ser = 0.05 * mFzTotal_ser

        '---------------------------------------
        'EN 1991-3: Hoists and cranes
        'Ref 2.4 and 2.5 Hoist Classifications. 
        'and Annex A.
        '---------------------------------------
        Dim dBeta2, dphi2Min As Double

        ' Hoist class sets β2 and φ2,min. If mHoistClass were outside 1 to 4, both would stay 0
        ' and φ2 would become 0.
        Select Case mHoistClass
            Case 1
                dBeta2 = 0.17
                dphi2Min = 1.05
            Case 2
                dBeta2 = 0.34
                dphi2Min = 1.1
            Case 3
                dBeta2 = 0.51
                dphi2Min = 1.15
            Case 4
                dBeta2 = 0.68
                dphi2Min = 1.2
        End Select

        ' φ2 = φ2,min + β2·v. For example, HC2 at 0.5 m/s gives 1.1 + 0.34 × 0.5 = 1.27.
        mPhi2 = dphi2Min + dBeta2 * mHoistVelocity


        mGammaG = 1.35

        '--ULS gravity loading
        mFzTotal = mGammaG * (mTrolleyWeight + mPhi2 * mSWL) 'ULS. Total vertical load (both sides) Fz.Tot.Ed

        ' Example: trolley 10, SWL 50, HC1, v = 0.1 gives φ2 = 1.067 and FzTotal = 1.35 × (10 +
        ' 53.35) ≈ 85.52, so about 21.38 per wheel over 4 wheels.
        mFzWheel = mFzTotal / mWheelNumber

        'Horizontal transverse load Fy (2.5 EN 1991-3)
        mFyTotal = 0.05 * mGammaG * (mTrolleyWeight + mSWL)
        '----------------------------------------------------------

        AddCalcDetails("There are " & mWheelNumber & " wheels")

        AddCalcDetails("EN 1991-3 Tables 2.4 and 2.5 sets " & mchrPhi & " dynamic factors")
        AddCalcDetails("EN 1991-3 Annex A sets " & mchrGamma & "G as 1.35")
        AddCalcDetails("EN 1991-3 clause 2.5 sets horizontal load (5% vert)")

        AddCalcDetails("Dynamic factors ")
        AddCalcDetails(mchrPhi & "2 min = " & dphi2Min)
        AddCalcDetails(mchrBeta & "2   = " & dBeta2)
        AddCalcDetails(mchrPhi & "2  = " & mPhi2)

        AddCalcDetails("Total ULS vertical load Fz.tot.Ed = 1.35*(Trolley + " & Format(mPhi2, "0.000") & " * SWL)")
        AddCalcDetails("Fz.tot.Ed (kN) = " & Format((mFzTotal * N_kN), "0.00"))
        AddCalcDetails("Individual wheel load Fz.Ed = " & Format(mFzWheel * N_kN, "0.00"))

        AddCalcDetails("Total ULS transverse load Fy.Ed (1991-3 2.5) = 5% of 1.35*(Trolley + SWL)")
        AddCalcDetails("Horizontal flange load Fy.Ed = " & Format(mFyTotal * N_kN, "0.00") & vbNewLine)

        '-------------------------------------------------

    End Sub

    Private Sub GetFlangeLocalStresses()
        'Local transverse load distribution and bending stresses to flange

        '-------------------------------------------------------------------
        ' 1 Flange (parallel) (table 6.7)
        '-------------------------------------------------------------------
        Dim cx0, cx1, cx2, cy0, cy1, cy2, cy_end As Double
        ' Euler's number rounded to six decimals, used for the exponential terms below.
        Dim e As Double = 2.718282

        Dim wheelFactor As Double 'reduce stress if Xw < 1.5b
        ' μ = 2n/(b − tw). For example, n = 20, b = 150 and tw = 8 give 40/142 ≈ 0.282.
        Dim mu As Double = 2 * mWheelDistance / (mS.Bflange - mS.tweb)
        ' The coefficient set depends on whether the flange is parallel or tapered. cy2 is zero in
        ' both sets.
        If mIsFlangeParallel Then
            cx0 = 0.05 - 0.58 * mu + 0.148 * e ^ (3.015 * mu)
            cx1 = 2.23 - 1.49 * mu + 1.39 * e ^ (-18.33 * mu)
            cx2 = 0.73 - 1.58 * mu + 2.91 * e ^ (-6 * mu)
            cy0 = -2.11 + 1.977 * mu + 0.0076 * e ^ (6.53 * mu)
            cy1 = 10.108 - 7.408 * mu - 10.108 * e ^ (-1.364 * mu)
            cy2 = 0
            'tapered flange (5.9) note 8.
        Else

            cx0 = -0.981 - 1.479 * mu + 1.12 * e ^ (1.322 * mu)
            cx1 = 1.81 - 1.15 * mu + 1.06 * e ^ (-7.7 * mu)
            cx2 = 1.99 - 2.81 * mu + 0.84 * e ^ (-4.69 * mu)
            cy0 = -1.096 + 1.095 * mu + 0.192 * e ^ (-6 * mu)
            cy1 = 3.965 - 4.835 * mu - 3.965 * e ^ (-2.675 * mu)
            cy2 = 0
        End If

        ' cy_end does not depend on whether the flange is parallel or tapered.
        cy_end = 5.6 - 3.225 * mu - 2.8 * mu ^ 3

        ' Apply superposition of adjacent wheel effects
        ' 5.8 (3)(i)
        Dim pw As Double ' pw = wheel centres Xw
        pw = mWheelCentres
        Dim ratio_pw_b As Double
        ratio_pw_b = pw / mS.Bflange
        ' k is 1 for two wheels or for Xw/b > 1.5. Otherwise k = (3 − Xw/b)·2/3, which goes from 2
        ' at Xw/b = 0 down to 1 at 1.5. For example, Xw/b = 1.2 gives k = 1.2.
        If mWheelNumber = 2 Then
            wheelFactor = 1 'normal case.
        Else
            If ratio_pw_b > 1.5 Then
                wheelFactor = 1
            Else
                wheelFactor = (3 - ratio_pw_b) * 2 / 3
            End If
        End If

        ' Column 1 holds x-direction factors and column 2 holds y-direction factors. Rows 0 to 2
        ' are scaled by k.
        mStressFactors(0, 1) = wheelFactor * cx0 'cx0
        mStressFactors(1, 1) = wheelFactor * cx1 'cx1
        mStressFactors(2, 1) = wheelFactor * cx2 'cx2
        mStressFactors(3, 1) = cy_end 'cx_hat

        mStressFactors(0, 2) = wheelFactor * cy0 'cy0
        mStressFactors(1, 2) = wheelFactor * cy1 'cy1
        mStressFactors(2, 2) = wheelFactor * cy2 'cy2
        mStressFactors(3, 2) = cy_end 'cy_hat

        ' Keeps k for use outside this routine.
        mK_superimposed = wheelFactor

        'sigma_y.ed.end.ser (5.8 (6)

        mf_oxEdser = Math.Max(cx1, cx2) * wheelFactor * mFzWheel_ser / mS.Tflange ^ 2
        mf_oyEdser = wheelFactor * cy0 * mFzWheel_ser / mS.Tflange ^ 2

        ' Here cy_end is multiplied by wheelFactor, while the cx_hat and cy_hat entries stored above
        ' are not.
        mf_oyendEdser = wheelFactor * cy_end * mFzWheel_ser / mS.Tflange ^ 2

        'Display
        AddCalcDetails("5.8 Local bending stresses in bottom flange.")

        AddCalcDetails("Use SLS as these stresses are used in 7.5")

        AddCalcDetails("Edge distance, n = " & mWheelDistance)
        AddCalcDetails("To account for case of Xw<1.5b (Xw/b<1.5) use multiplier k (1<=k<=2) to linearly superimpose stresses")
        AddCalcDetails("stress superposition. Xw/b = " & Format(ratio_pw_b, "0.00") & "    k =" & Format(wheelFactor, "0.000"))

        AddCalcDetails("ratio " & mchrMu & " (5.7) = " & Format(mu, "0.000"))

        AddCalcDetails("k*cx0 = " & Format(wheelFactor * cx0, "0.000") & "   k*cx1 = " & Format(wheelFactor * cx1, "0.000") & "   k*cx2 = " & Format(wheelFactor * cx2, "0.000"))
        AddCalcDetails("k*cy0 = " & Format(wheelFactor * cy0, "0.000") & "   k*cy1 = " & Format(wheelFactor * cy1, "0.000") & "   k*cy2 = " & Format(wheelFactor * cy2, "0.000"))


        ' Divides by 1000 for display in kN.
        AddCalcDetails("Get superimposed stresses using service level Fz loads.  Fz.Sd (kN) = " & (mFzWheel_ser / 1000).ToString("0.00"))
        Dim strSigma As String
        ' The per-point stresses are recomputed from the stored factors for display only; they are
        ' not stored in fields.
        strSigma = mchrSigma & "_x.Ed.0 = " & Format(mStressFactors(0, 1) * mFzWheel_ser / mS.Tflange ^ 2, "0.00") & "   " & mchrSigma & "_x.Ed.1 = " & Format(mStressFactors(1, 1) * mFzWheel_ser / mS.Tflange ^ 2, "0.00") & "   "
        strSigma = strSigma & mchrSigma & "_x.Ed.2 = " & Format(mStressFactors(2, 1) * mFzWheel_ser / mS.Tflange ^ 2, "0.00")
        AddCalcDetails(strSigma)

        strSigma = mchrSigma & "_y.Ed.0 = " & Format(mStressFactors(0, 2) * mFzWheel_ser / mS.Tflange ^ 2, "0.00") & "   " & mchrSigma & "_y.Ed.1 = " & Format(mStressFactors(1, 2) * mFzWheel_ser / mS.Tflange ^ 2, "0.00") & "   "
        strSigma = strSigma & mchrSigma & "_y.Ed.2 = " & Format(mStressFactors(2, 2) * mFzWheel_ser / mS.Tflange ^ 2, "0.00")
        AddCalcDetails(strSigma)

        AddCalcDetails("Maximum induced stresses")

        AddCalcDetails(mchrSigma & "_ox.Ed.ser = k*cx1 Fz/t^2 = " & Format(mf_oxEdser, "0.00"))
        AddCalcDetails(mchrSigma & "_oy.Ed.ser = k*cy0 Fz/t^2 = " & Format(mf_oyEdser, "0.00"))
        AddCalcDetails(mchrSigma & "_oy end.Ed.ser = (5.8) = " & Format(mf_oyendEdser, "0.00") & vbNewLine)

    End Sub
End Class
