Option Strict Off
Option Explicit On

''' <summary>
''' Stiffened plate: a bulb flat stiffener with its effective plate flange (DNV-RP-C201, 7.3),
''' checked for bending stress, web shear and stiffener torsional buckling (DNV-RP-C201, 7.5).
''' </summary>
Public Class frmC201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The current bulb flat with its plate. A new object replaces it on each list pick, and it is
    ''' only read once mHaveSection is True.
    ''' </summary>
    Private mS As cBulbFlatProperties
    Private mTitle As String
    Private mHaveSection As Boolean = False
    Private mFy_plate As Double
    Private mFy_BF As Double
    Private mPlateT As Double
    ''' <summary>
    ''' Stiffener spacing in mm, passed to mS as BulbFlatCentres.
    ''' </summary>
    Private mBFcc As Double
    Private mSpan As Double
    ''' <summary>
    ''' Distance between tripping brackets as typed; a value of 0 or less means none, and mLt_used
    ''' then takes the span.
    ''' </summary>
    Private mLt As Double
    Private mLt_used As Double
    ''' <summary>
    ''' Design moment in kNm and shear in kN as typed; CodeCheck keeps their signs.
    ''' </summary>
    Dim mM1Sd As Double
    Dim mVshear As Double
    ''' <summary>
    ''' Web depth in mm lost to the rat hole; it is taken off the shear depth only, not off the
    ''' section properties.
    ''' </summary>
    Private mRatHole As Double
    ''' <summary>
    ''' Text built up by AddCalcDetails during CodeCheck and shown by CalcReport; it is cleared at
    ''' the start of each full recalculation that passes the checks.
    ''' </summary>
    Private mCalcDetails As String = ""

    Private mAppName As String
    Private mAppVersion As String
    Private mAppVersionDate As String
    Private mRegisteredUser As String = ""
    Private mHelpAboutMessage As String

    ''' <summary>
    ''' E and G in MPa (N/mm^2), to match the stresses and dimensions in mm.
    ''' </summary>
    Dim mE_Young As Double = 210000.0#
    ''' <summary>
    ''' With E = 210000, G = E/(2(1 + 0.3)) comes to about 80770 MPa in the torsional buckling
    ''' check.
    ''' </summary>
    Dim mPoisson As Double = 0.3
    ''' <summary>Material factor for stiffened plates, DNV-RP-C201 section 7.</summary>
    Dim mGammaM As Double = 1.15
    Dim mfb_plate As Double    'bending stress at the top of the plate
    Dim mfb_stiff As Double    'bending stress at the plate / stiffener junction
    Dim mfb_flange As Double   'bending stress at the bulb (stiffener flange)
    ''' <summary>
    ''' Average web shear stress in MPa; it is only reported, and the shear check itself uses V/Vrd.
    ''' </summary>
    Dim mfvshear As Double
    Dim mfT As Double          'torsional buckling strength 7.5
    Dim mVrd As Double
    Dim mWebShearDepth As Double
    ''' <summary>
    ''' Interaction ratios, each a stress or force over its design strength; 1.0 or less passes in
    ''' DisplayPassFail.
    ''' </summary>
    Dim mIR_plate As Double
    Dim mIR_stiff As Double
    Dim mIR_flange As Double
    ''' <summary>
    ''' The largest of the three bending ratios; mGoverns records which one it is.
    ''' </summary>
    Dim mIRmax As Double
    Dim mIRv As Double
    Dim mIR_T As Double
    Dim mGoverns As String = ""

    ''' <summary>
    ''' Calls append in run order, so the report lists the stresses, then the torsional buckling
    ''' working, then the ratios.
    ''' </summary>
    Private Sub AddCalcDetails(ByVal txt As String)
        mCalcDetails = mCalcDetails & txt & vbCrLf
    End Sub

    Private Sub frmC201_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lFileError As Boolean = False

        mTitle = "Stiffened plate, bulb flat stiffeners to DNV-RP-C201"
        Me.Text = mTitle

        ' The version is joined as major.minor.build.revision for the About box, and the assembly
        ' Description is passed on as the version date text.
        mAppName = My.Application.Info.ProductName
        mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        mAppVersionDate = My.Application.Info.Description
        mHelpAboutMessage = "Bulb flat stiffener with effective plate flange to DNV-RP-C201 (7.3 effective width, 7.5 torsional buckling)."

        ' The table is looked for beside the program's own file, whatever the current directory is.
        modBulbFlatPropertiesData.Read_Input_File(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(frmC201).Assembly.Location), "Sect_BulbFlats.dat"), dlgOpen, lFileError)
        ' Without the table there is nothing to list, so loading stops here with no section and no
        ' results.
        If lFileError = True Then
            DisplayError(lblError, "No bulb flat data file")
            Return
        End If
        modBulbFlatPropertiesData.LoadSectionsListbox(lstSections)
        ' This raises SelectedIndexChanged, which loads the first section and recalculates.
        lstSections.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Order matters: the inputs are checked, copied into mS and mS recalculates; CodeCheck then
    ''' uses its moduli, and only after that are the labels and sketch refreshed.
    ''' </summary>
    Private Sub RecalculateAll()

        Dim HaveError As Boolean

        ' A failed check clears the results and skips the rest, so mS is not used here before a
        ' section exists.
        CheckInputData(HaveError)
        If HaveError = True Then
            ClearResults()
            Return
        End If

        ' Cleared only after the checks pass, so after a good run CalcReport shows that run's
        ' working alone.
        mCalcDetails = ""

        ' The plate effective width is always to DNV-RP-C201 7.3 here.
        mS.Fy_Plate = mFy_plate
        mS.Fy_BulbFlat = mFy_BF
        mS.PlateThickness = mPlateT
        mS.BulbFlatCentres = mBFcc
        mS.PlateBeMethod = "DNV"
        ' Runs after the plate and yield values above are set, since CodeCheck next reads the
        ' moduli that mS holds.
        mS.CalculateAll()

        CodeCheck()

        DisplayData()

        ' The sketch is redrawn at the picture box size on every recalculation, which means on
        ' every keystroke in an input box.
        Me.picPlot.Image = DrawSectionBMP(Me.picPlot.Width, Me.picPlot.Height)

    End Sub

    ''' <summary>
    ''' Shows the first error found in lblError and returns HaveError True.
    ''' </summary>
    Private Sub CheckInputData(ByRef HaveError As Boolean)
        Dim txt As String = ""

        ' Clears any earlier message first, so correcting an input hides its error at once.
        DisplayError(lblError, "clear")

        ' ElseIf stops at the first failure, so mS.Depth is only read once a section exists;
        ' HaveError is only ever set True here, so the caller's flag must start False.
        If mHaveSection = False Then
            txt = "Select a bulb flat shape"
        ElseIf mPlateT <= 0.0# Then
            txt = "Enter plate thickness"
        ElseIf mBFcc <= 0.0# Then
            txt = "Enter bulb flat centres"
        ElseIf mFy_plate <= 0.0# Then
            txt = "Enter plate Fy"
        ElseIf mFy_BF <= 0.0# Then
            txt = "Enter bulb flat Fy"
        ElseIf mSpan <= 0.0# Then
            txt = "Enter the span l"
        ElseIf mS.Depth - mS.BulbWidth - mRatHole <= 0.0# Then
            txt = "Rat hole leaves no web for shear"
        End If

        If txt <> "" Then
            HaveError = True
            DisplayError(lblError, txt)
        End If

        ' Without tripping brackets the torsional buckling length is the span.
        If mLt > 0.0# Then
            ' Runs even when an input error was found, so mLt_used always follows the latest span
            ' and bracket values.
            mLt_used = mLt
        Else
            mLt_used = mSpan
        End If

    End Sub

    Private Sub CodeCheck()
        ' Design strengths: 355 MPa over a gammaM of 1.15 gives about 308.7 MPa.
        Dim fyd_plate As Double = mFy_plate / mGammaM
        Dim fyd_BF As Double = mFy_BF / mGammaM
        Dim webarea As Double

        ' kNm times 1e6 gives Nmm, and divided by a modulus in mm^3 gives MPa. The stresses keep
        ' the sign of the moment: +ve puts the bulb in tension and the plate in compression.
        mfb_plate = -mM1Sd * 1000000.0# / mS.ElasticModulus_Top
        mfb_stiff = -mM1Sd * 1000000.0# / mS.ElasticModulus_usPlate
        ' With M = 10 kNm and a bulb modulus of 100000 mm^3, fb = 1E7/1E5 = 100 MPa, in tension at
        ' the bulb.
        mfb_flange = mM1Sd * 1000000.0# / mS.ElasticModulus_Bottom

        ' The web depth for shear is the flat between the plate and the bulb, less the rat hole.
        mWebShearDepth = mS.Depth - mS.BulbWidth - mRatHole
        ' Example: t = 10, D = 200, bulb width 30 and a rat hole of 40 give a depth of 130 mm and
        ' Aw = 1300 mm^2.
        webarea = mS.Thickness * mWebShearDepth
        ' V in kN times 1000 gives N, and N over mm^2 gives MPa: 50 kN on 1300 mm^2 gives about
        ' 38.5 MPa.
        mfvshear = mVshear * 1000.0# / webarea
        ' Shear resistance in kN, with gammaM already inside fyd_BF: 1300 x 308.7 / 1.732 / 1000
        ' is about 231.7 kN, so V = 50 kN gives a ratio near 0.22.
        mVrd = webarea * fyd_BF / Math.Sqrt(3.0#) / 1000.0#

        AddCalcDetails("Section stresses (MPa), +ve tension")
        AddCalcDetails("M1,Sd = " & mM1Sd.ToString("0.00") & " kNm,  V = " & mVshear.ToString("0.00") & " kN")
        AddCalcDetails("fb (top of plate) = " & mfb_plate.ToString("0.0"))
        AddCalcDetails("fb (plate / stiffener) = " & mfb_stiff.ToString("0.0"))
        AddCalcDetails("fb (bulb) = " & mfb_flange.ToString("0.0"))
        AddCalcDetails("web shear depth = " & mS.Depth.ToString("0.0") & " - " & mS.BulbWidth.ToString("0.0") & " - " & mRatHole.ToString("0.0") & " = " & mWebShearDepth.ToString("0.0") & " mm")
        AddCalcDetails("fv web shear = " & mfvshear.ToString("0.0"))
        AddCalcDetails(" ")

        ' The plate/stiffener junction is checked against the weaker of the two steels.
        mIR_plate = Math.Abs(mfb_plate) / fyd_plate
        mIR_stiff = Math.Abs(mfb_stiff) / Math.Min(fyd_plate, fyd_BF)
        mIR_flange = Math.Abs(mfb_flange) / fyd_BF
        ' The strict > keeps the earlier check on a tie, so plate wins over stiffener and
        ' stiffener over flange when the ratios are equal.
        mIRmax = mIR_plate
        mGoverns = "plate"
        If mIR_stiff > mIRmax Then
            mIRmax = mIR_stiff
            mGoverns = "stiffener"
        End If
        If mIR_flange > mIRmax Then
            mIRmax = mIR_flange
            mGoverns = "flange"
        End If

        ' Uses the absolute V, so the sign of the typed shear does not change the check.
        mIRv = Math.Abs(mVshear) / mVrd

        ' Called after the stress lines are written and before the ratio lines, which fixes where
        ' its working sits in the report; it needs mLt_used from CheckInputData.
        mfT = DNV_7_5_TorsionalBuckling()
        ' Only a bulb in compression can trip: Ms1,Rd = Wes fT / gammaM.
        If mfb_flange < 0.0# Then
            ' fT is a characteristic strength, so gammaM is applied here: fT = 300 MPa gives 260.9
            ' MPa, and a bulb stress of -150 MPa gives a ratio of 0.575.
            mIR_T = Math.Abs(mfb_flange) / (mfT / mGammaM)
        Else
            ' A zero ratio shows as a pass in DisplayPassFail.
            mIR_T = 0.0#
        End If

        AddCalcDetails("Code check ratios, gammaM = " & mGammaM.ToString("0.00"))
        AddCalcDetails("plate: |fb| / (fy.plate/gammaM) = " & mIR_plate.ToString("0.000"))
        AddCalcDetails("stiffener: |fb| / (fy.min/gammaM) = " & mIR_stiff.ToString("0.000"))
        AddCalcDetails("flange: |fb| / (fy.bf/gammaM) = " & mIR_flange.ToString("0.000"))
        AddCalcDetails("Vrd = Aw fy/(sqrt(3) gammaM) = " & mVrd.ToString("0.0") & " kN")
        AddCalcDetails("IR shear = " & mIRv.ToString("0.000"))
        If mfb_flange < 0.0# Then
            AddCalcDetails("IR torsional buckling = |fb bulb| / (fT/gammaM) = " & mIR_T.ToString("0.000"))
        Else
            AddCalcDetails("Bulb in tension: torsional buckling not considered")
        End If
        AddCalcDetails(" ")

    End Sub

    ''' <summary>
    ''' Torsional buckling strength fT of the bulb flat, DNV-RP-C201 7.5.2, with the bulb taken as
    ''' the equivalent flange of cBulbFlatProperties (DNV_*) and lT the distance between tripping
    ''' brackets.
    ''' </summary>
    Private Function DNV_7_5_TorsionalBuckling() As Double
        Dim Area_W As Double = mS.DNV_Aw
        Dim Area_F As Double = mS.DNV_Af
        Dim t_F As Double = mS.DNV_tf
        Dim b As Double = mS.DNV_b
        Dim e_F As Double = mS.DNV_ef
        Dim h_w As Double = mS.DNV_hw
        Dim tw As Double = mS.Thickness
        ' Shear modulus from E and Poisson's ratio, in MPa like E.
        Dim G As Double = mE_Young / (2.0# * (1.0# + mPoisson))
        ' beta is held at 1.0, so the torsional term carries no extra factor.
        Dim beta As Double = 1.0#
        ' Iz: flange lateral inertia about the web centre line (7.5.2).
        Dim Iz As Double = (1.0# / 12.0#) * Area_F * b ^ 2 + e_F ^ 2 * Area_F / (1.0# + (Area_F / Area_W))
        ' Torsional part of the elastic buckling stress; it falls with the square of tw/hw, so a
        ' slender web lowers it quickly.
        Dim f_ET_torsion As Double = beta * (Area_W + ((t_F / tw) ^ 2) * Area_F) / (Area_W + (3.0# * Area_F)) * G * (tw / h_w) ^ 2
        ' Lateral part, which grows with Iz and falls with the square of mLt_used, so doubling the
        ' bracket spacing quarters it.
        Dim f_ET_lateral As Double = (Math.PI ^ 2 * mE_Young * Iz) / (((Area_W / 3.0#) + Area_F) * (mLt_used ^ 2))
        Dim f_ET As Double = f_ET_torsion + f_ET_lateral
        ' Reduced slenderness: a fy of 355 and an fET of 1000 MPa give about 0.596, under the 0.6
        ' limit, so fT = fy.
        Dim lamda_T As Double = Math.Sqrt(mFy_BF / f_ET)
        Dim mu, fT As Double

        ' At lamda T = 0.6 the formula below gives mu = 0 and fT = fy as well, so the two branches
        ' meet without a step.
        If lamda_T <= 0.6 Then
            fT = mFy_BF
        Else
            mu = 0.35 * (lamda_T - 0.6)
            ' Example: lamda T = 1.0 gives mu = 0.14 and fT = fy (2.14 - sqrt(2.14^2 - 4))/2,
            ' which is about 0.689 fy.
            fT = mFy_BF * (1.0# + mu + lamda_T ^ 2 - Math.Sqrt((1.0# + mu + lamda_T ^ 2) ^ 2 - 4.0# * lamda_T ^ 2)) / (2.0# * lamda_T ^ 2)
        End If

        AddCalcDetails("DNV-RP-C201 7.5.2 torsional buckling, lT = " & mLt_used.ToString("0") & " mm")
        AddCalcDetails("Aw = " & Area_W.ToString("0") & "  Af = " & Area_F.ToString("0") & "  tf = " & t_F.ToString("0.0") & "  b = " & b.ToString("0.0") & "  ef = " & e_F.ToString("0.0") & "  hw = " & h_w.ToString("0.0"))
        AddCalcDetails("Iz = " & Iz.ToString("0") & " mm4")
        AddCalcDetails("fET = " & f_ET_torsion.ToString("0.0") & " + " & f_ET_lateral.ToString("0.0") & " = " & f_ET.ToString("0.0") & " MPa")
        AddCalcDetails("lamda T = " & lamda_T.ToString("0.000") & "  fT = " & fT.ToString("0.0") & " MPa")
        AddCalcDetails(" ")

        Return fT
    End Function

    Private Sub lstSections_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSections.SelectedIndexChanged

        ' An empty entry returns before any section is built, leaving the previous mS and results
        ' in place.
        If lstSections.SelectedItem = "" Then Return

        ' A new object each time, so no value from the shape picked before carries over;
        ' RecalculateAll copies the plate and yield values in again.
        mS = New cBulbFlatProperties
        ' The list index is passed as the row to read, so list rows and table rows are tied by
        ' position.
        modBulbFlatPropertiesData.CalculateSectionProps(mS, lstSections.SelectedIndex)

        mHaveSection = True

        RecalculateAll()

    End Sub

    ''' <summary>
    ''' Returns only the title and a prompt when no section is chosen; otherwise it returns the
    ''' section data followed by the working from the last full run.
    ''' </summary>
    Private Function CalcReport() As String
        Dim txt As String

        txt = mTitle & vbCrLf & vbCrLf
        If mHaveSection = False Then Return txt & "Select a bulb flat shape" & vbCrLf
        txt = txt & "Bulb flat = " & mS.ID & vbCrLf
        txt = txt & "D = " & CStr(mS.Depth) & "  t = " & CStr(mS.Thickness) & vbCrLf
        txt = txt & "Span l = " & mSpan.ToString("0") & " mm,  lT = " & mLt_used.ToString("0") & " mm" & vbCrLf
        txt = txt & vbCrLf & "Combined section " & mS.UserSectionID & vbCrLf
        txt = txt & "Plate thickness = " & mS.PlateThickness.ToString("0.0") & vbCrLf
        txt = txt & "Bulb flat centres s = " & mS.BulbFlatCentres.ToString("0") & vbCrLf
        txt = txt & "Effective width se (DNV-RP-C201 7.3) = " & mS.PlateWidthEffective.ToString("0.0") & vbCrLf
        txt = txt & "Plate Fy = " & mS.Fy_Plate.ToString("0.0") & ",  bulb flat Fy = " & mS.Fy_BulbFlat.ToString("0.0") & vbCrLf
        txt = txt & "Area = " & mS.AreaComb.ToString("0") & vbCrLf
        txt = txt & "NA from bulb edge = " & mS.ElasticNAoffsetFromBase.ToString("0.0") & vbCrLf
        txt = txt & "Ixx = " & mS.IxxComb.ToString("0") & vbCrLf
        txt = txt & "Wel top of plate = " & mS.ElasticModulus_Top.ToString("0") & vbCrLf
        txt = txt & "Wel u/s plate = " & mS.ElasticModulus_usPlate.ToString("0") & vbCrLf
        txt = txt & "Wel bulb = " & mS.ElasticModulus_Bottom.ToString("0") & vbCrLf
        txt = txt & vbCrLf & mCalcDetails
        Return txt
    End Function

    Private Sub DisplayData()

        lblProp1.Text = mS.ID
        lblProp2.Text = mS.PlateWidthEffective.ToString("0")
        ' Ixx is shown in units of 1E6 mm^4, so 45000000 reads as 45.00.
        lblProp3.Text = (mS.IxxComb / 1000000.0#).ToString("0.00")

        lblCodeOut1.Text = mIRmax.ToString("0.00")
        lblCC4.Text = "plate " & mIR_plate.ToString("0.00") & ",  stiffener " & mIR_stiff.ToString("0.00") & ",  flange " & mIR_flange.ToString("0.00")
        lblCodeOut2.Text = mIRv.ToString("0.00")
        lblCC5.Text = "Vrd = " & mVrd.ToString("0.0") & " kN,  web depth " & mWebShearDepth.ToString("0") & " mm"
        ' Shows 0.00 when the bulb is in tension, since CodeCheck then sets the ratio to zero.
        lblCodeOut3.Text = mIR_T.ToString("0.00")
        If mfb_flange < 0.0# Then
            lblCC6.Text = "fT = " & mfT.ToString("0") & " MPa,  lT = " & mLt_used.ToString("0") & " mm"
        Else
            lblCC6.Text = "bulb in tension (fT = " & mfT.ToString("0") & " MPa)"
        End If

        ' One marker for each check: bending, web shear and torsional buckling.
        DisplayPassFail(lblPassFail1, mIRmax)
        DisplayPassFail(lblPassFail2, mIRv)
        DisplayPassFail(lblPassFail3, mIR_T)

    End Sub

    Private Sub ClearResults()
        lblCodeOut1.Text = ""
        lblCodeOut2.Text = ""
        lblCodeOut3.Text = ""
        lblCC4.Text = ""
        lblCC5.Text = ""
        lblCC6.Text = ""
        ' -99 hides each marker; the section labels lblProp1 to lblProp3 stay as they are.
        DisplayPassFail(lblPassFail1, -99)
        DisplayPassFail(lblPassFail2, -99)
        DisplayPassFail(lblPassFail3, -99)
    End Sub

    ''' <summary>
    ''' "clear" is matched without regard to case. Any other text is shown as the message.
    ''' </summary>
    Private Sub DisplayError(ByRef lbl As Label, ByRef txt As String)
        ' Hiding also empties the text, which Print_Output relies on to tell valid input from an
        ' error.
        If UCase(txt) = "CLEAR" Then
            lbl.Visible = False
            lbl.Text = ""
        Else
            lbl.Visible = True
            lbl.Text = txt
        End If
    End Sub

    Private Sub DisplayPassFail(ByRef lbl As Label, ByRef IR As Double)
        ' -99 hides the marker instead of colouring it.
        If IR = -99 Then
            lbl.Visible = False
        Else
            lbl.Visible = True
            ' Exactly 1.0 passes, because the limit is inclusive.
            If IR <= 1.0# Then
                lbl.BackColor = Color.Lime
                lbl.Text = ""
            Else
                lbl.BackColor = Color.Red
                lbl.Text = "X"
            End If
        End If
    End Sub

    Private Function DrawSectionBMP(ByVal wid As Integer, ByVal hgt As Integer) As Bitmap
        Dim p(0 To 3) As PointF
        Dim bm As New Bitmap(wid, hgt)
        Dim gr As Graphics = Graphics.FromImage(bm)
        Dim pnD As New Pen(Color.DarkSlateGray, 1)
        Dim LineCL As New Pen(Color.Red, 2)
        Dim SolidBrushSlot As New SolidBrush(Color.DarkSlateGray)
        Dim myFont As New Font("Arial", 8, FontStyle.Regular)
        Dim sc, scW, Dim1, Dim2, Dim3, Dim4 As Single
        Dim x, y, w, h As Single

        gr.Clear(Color.White)
        LineCL.DashStyle = Drawing2D.DashStyle.Dash
        'origin at the centre of the canvas
        gr.TranslateTransform(wid / 2, hgt / 2)
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' The figure fills 80% of the canvas, at the smaller of the height and width scales.
        sc = CSng(0.8 * hgt / (mS.PlateThickness + mS.Depth))
        If mS.PlateWidthEffective > 0.0# Then
            scW = CSng(0.8 * wid / mS.PlateWidthEffective)
            If scW < sc Then sc = scW
        End If
        Dim1 = sc * mS.Depth
        Dim2 = sc * mS.PlateWidthEffective
        Dim3 = sc * mS.PlateThickness
        Dim4 = sc * mS.Thickness

        'effective plate, above the web
        x = -Dim2 / 2 : y = -Dim1 / 2 - Dim3 : w = Dim2 : h = Dim3
        gr.FillRectangle(SolidBrushSlot, x, y, w, h)
        gr.DrawRectangle(pnD, x, y, w, h)
        'web
        x = -Dim4 / 2 : y = -Dim1 / 2 : w = Dim4 : h = Dim1
        gr.FillRectangle(SolidBrushSlot, x, y, w, h)
        gr.DrawRectangle(pnD, x, y, w, h)
        'bulb at the bottom of the web, to its left
        p(0) = New PointF(-Dim4 / 2, Dim1 / 2)
        p(1) = New PointF(-Dim4 / 2 - CSng(mS.BulbHeight) * sc, p(0).Y)
        p(2) = New PointF(p(1).X, p(1).Y - CSng(2 * mS.BulbRadius) * sc)
        p(3) = New PointF(p(0).X, p(0).Y - CSng(mS.BulbWidth) * sc)
        gr.FillPolygon(SolidBrushSlot, p)
        gr.DrawPolygon(pnD, p)
        ' A circle of diameter 2 x BulbRadius, centred on the bulb's outer edge and spanning the
        ' same height as that edge.
        w = CSng(2 * mS.BulbRadius) * sc
        gr.FillEllipse(SolidBrushSlot, p(1).X - w / 2, p(2).Y, w, w)

        'elastic neutral axis, measured up from the bulb edge
        y = Dim1 / 2 - CSng(mS.ElasticNAoffsetFromBase) * sc
        ' The line stops short of the canvas edges, at plus and minus wid/2.5 from the centre,
        ' which leaves room for the y label at the left.
        gr.DrawLine(LineCL, -wid / 2.5F, y, wid / 2.5F, y)
        gr.DrawString("y", myFont, Brushes.Red, -wid / 2.0F, y - myFont.GetHeight / 2)

        Return bm
    End Function

    Private Sub PrintOutput(ByVal IsPrintPreview As Boolean)
        Dim PrintDoc As New Printing.PrintDocument

        ' StandardPrintController prints without the progress dialog.
        PrintDoc.PrintController = New Printing.StandardPrintController
        ' The preview goes to the default printer; only Print asks which printer.
        If IsPrintPreview = False Then
            If Me.dlgPrint.ShowDialog <> DialogResult.OK Then Exit Sub
            PrintDoc.PrinterSettings.PrinterName = Me.dlgPrint.PrinterSettings.PrinterName
        End If
        ' Margins are in hundredths of an inch: left 40, right 10, top 15 and bottom 10; with
        ' OriginAtMargins, drawing starts at the top left margin.
        PrintDoc.DefaultPageSettings.Margins = New Printing.Margins(40, 10, 15, 10)
        PrintDoc.OriginAtMargins = True

        ' Asked after the printer is chosen; a False answer cancels both print and preview.
        If Not AskCalcSheetData() Then Exit Sub
        AddHandler PrintDoc.PrintPage, AddressOf Print_Output

        If IsPrintPreview = True Then
            dlgPrintPreview.Document = PrintDoc
            dlgPrintPreview.UseAntiAlias = True
            dlgPrintPreview.WindowState = FormWindowState.Maximized
            dlgPrintPreview.ShowDialog()
        Else
            PrintDoc.Print()
        End If

        ' PrintDoc is local, so the handler is taken off once the dialog or the print call
        ' returns.
        RemoveHandler PrintDoc.PrintPage, AddressOf Print_Output

    End Sub

    ''' <summary>
    ''' Draws a single page: HasMorePages is never set, so printing ends after this call.
    ''' </summary>
    Public Sub Print_Output(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim y As Single
        Dim CL2B, CL2C, CL5 As Single
        Dim h, l As Single    'line height
        Dim s As Integer
        Dim x As Integer
        Dim F, FBold, FBU As Font
        Dim rectBounds As RectangleF
        Dim box As Rectangle

        ' When the shared header routine returns False, none of this sheet is drawn.
        If PrintCalcSheetHeaderNET(mRegisteredUser, e, False) = True Then
            y = 170   'NOTE: this must be >= y in routine called above.
        Else
            Return
        End If

        box = e.MarginBounds
        ' Columns sit at 3, 4 and 7 tenths of the margin width: a 750 wide box gives s = 75 and
        ' columns 225, 300 and 525 in from x.
        s = box.Width / 10
        x = box.X
        CL2B = x + 3 * s
        CL2C = x + 4 * s
        CL5 = x + 7 * s

        F = New Font("Courier New", 10, FontStyle.Regular)
        FBold = New Font("Courier New", 10, FontStyle.Bold)
        FBU = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)
        l = F.GetHeight(e.Graphics)

        e.Graphics.DrawString(mTitle, FBold, Brushes.Black, x, y)
        y += 2 * l

        ' A non-empty lblError marks invalid input, since DisplayError clears it to empty when the
        ' checks pass.
        If mHaveSection = False OrElse lblError.Text <> "" Then
            e.Graphics.DrawString("No valid input: " & lblError.Text, F, Brushes.Black, x, y)
            Return
        End If

        'Design loads
        e.Graphics.DrawString("Design loads (ULS)", FBold, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString("M1,Sd (kNm) = " & Format(mM1Sd, "##,##0.00"), F, Brushes.Black, x, y)
        e.Graphics.DrawString("V.Ed (kN) = " & Format(mVshear, "##,##0.00"), F, Brushes.Black, CL2C, y)
        y += l
        e.Graphics.DrawString("+ve moment puts the bulb in tension, -ve in compression (torsional buckling).", F, Brushes.Black, x, y)
        y += 2 * l

        e.Graphics.DrawString("Lengths    (mm)", FBold, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString(" Span l = " & mSpan, F, Brushes.Black, x, y)
        e.Graphics.DrawString("lT = " & mLt_used, F, Brushes.Black, CL2C, y)
        y += l
        e.Graphics.DrawString(" Bulb flat c/c = " & mS.BulbFlatCentres, F, Brushes.Black, x, y)
        y += 2 * l

        e.Graphics.DrawString("Section  ", FBold, Brushes.Black, x, y)
        ' The 110 x 110 sketch sits in the right column, with its top one line above the heading.
        rectBounds = New RectangleF(CL5, y - l, 110, 110)
        e.Graphics.DrawImage(DrawSectionBMP(rectBounds.Width, rectBounds.Height), rectBounds)
        y += l
        e.Graphics.DrawString(mS.UserSectionID, F, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString("Fy of plate     (MPa) = " & mFy_plate, F, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString("Fy of bulb flat (MPa) = " & mFy_BF, F, Brushes.Black, x, y)
        y += 2 * l
        e.Graphics.DrawString(" Depth  = " + Format((mS.Depth + mS.PlateThickness), "0.0"), F, Brushes.Black, x, y)
        e.Graphics.DrawString(" t.web = " + Format(mS.Thickness, "0.0"), F, Brushes.Black, CL2B, y)
        y += l
        e.Graphics.DrawString(" se (DNV-RP-C201 7.3) = " + Format(mS.PlateWidthEffective, "0"), F, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString(" rat hole web depth loss (shear only) mm = " + Format(mRatHole, "0"), F, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString(" Area = " + Format(mS.AreaComb, "0") + "   Ixx = " + Format(mS.IxxComb, "0"), F, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString(" Wel bulb = " + Format(mS.ElasticModulus_Bottom, "0"), F, Brushes.Black, x, y)
        e.Graphics.DrawString(" Wel plate = " + Format(mS.ElasticModulus_Top, "0"), F, Brushes.Black, CL2C, y)
        y += 2 * l

        'code check
        e.Graphics.DrawString("Code check  DNV-RP-C201, gammaM = " & mGammaM.ToString("0.00"), FBold, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString("Stress / (fy/gammaM) = " & mIRmax.ToString("0.00") & "  (" & lblCC4.Text & ")", F, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString("Web shear V/Vrd = " & mIRv.ToString("0.00") & "  (" & lblCC5.Text & ")", F, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString("Torsional buckling 7.5 = " & mIR_T.ToString("0.00") & "  (" & lblCC6.Text & ")", F, Brushes.Black, x, y)
        y += 2 * l

        ' O.K. only when all three ratios are 1.0 or less, the same limit that DisplayPassFail
        ' uses.
        If mIRmax <= 1.0# And mIRv <= 1.0# And mIR_T <= 1.0# Then
            e.Graphics.DrawString("Section O.K.    " + "use  " & mS.UserSectionID, FBU, Brushes.Black, x, y)
        Else
            e.Graphics.DrawString("Section fails", FBU, Brushes.Black, x, y)
        End If

        h = F.GetHeight(e.Graphics)
        ' The footers start four line heights above the bottom margin, which leaves one blank line
        ' below the three footers.
        y = e.MarginBounds.Bottom - (4 * h)
        e.Graphics.DrawString(Footer1, F, Brushes.Black, e.MarginBounds.Left, y) : y = y + h
        e.Graphics.DrawString(Footer2, F, Brushes.Black, e.MarginBounds.Left, y) : y = y + h
        e.Graphics.DrawString(Footer3, F, Brushes.Black, e.MarginBounds.Left, y)

    End Sub

    Private Sub txtPlateThickness_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlateThickness.TextChanged
        ' Val gives 0 for blank or non-numeric text, and CheckInputData then reports it as a
        ' missing thickness.
        mPlateT = Val(txtPlateThickness.Text)
        RecalculateAll()
    End Sub

    Private Sub txtBFcentres_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBFcentres.TextChanged
        mBFcc = Val(txtBFcentres.Text)
        RecalculateAll()
    End Sub

    Private Sub txtPlateFy_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlateFy.TextChanged
        mFy_plate = Val(txtPlateFy.Text)
        RecalculateAll()
    End Sub

    Private Sub txtBF_Fy_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBF_Fy.TextChanged
        mFy_BF = Val(txtBF_Fy.Text)
        RecalculateAll()
    End Sub

    Private Sub txtSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpan.TextChanged
        mSpan = Val(txtSpan.Text)
        RecalculateAll()
    End Sub

    Private Sub txt_Lt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lt.TextChanged
        ' A blank box or 0 means no bracket spacing, and CheckInputData falls back to the span.
        mLt = Val(txt_Lt.Text)
        RecalculateAll()
    End Sub

    Private Sub txtM1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtM1.TextChanged
        ' No range check: 0 or a negative moment is accepted, and the sign decides whether the
        ' bulb can trip.
        mM1Sd = Val(txtM1.Text)
        RecalculateAll()
    End Sub

    Private Sub txtVshear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVshear.TextChanged
        mVshear = Val(txtVshear.Text)
        RecalculateAll()
    End Sub

    Private Sub txtRatHole_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRatHole.TextChanged
        ' A rat hole of 0 is allowed; only one that uses up the whole flat is rejected.
        mRatHole = Val(txtRatHole.Text)
        RecalculateAll()
    End Sub

    Private Sub cmdViewCalcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewCalcs.Click
        ' Each click opens a new modeless window, so several reports can be open at once, each
        ' holding CalcReport as it was at that moment.
        Dim f As New frmCodeData
        f.Text = "Calculation details - " & mTitle
        f.txtData.Text = CalcReport()
        f.Show()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        EndProgram()
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        PrintOutput(False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        PrintOutput(True)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mHelpAboutMessage, mRegisteredUser)
    End Sub
End Class
