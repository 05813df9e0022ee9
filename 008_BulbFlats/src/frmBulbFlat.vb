' Runs a form that checks a bulb flat stiffener, together with an effective width of deck plate,
' as a beam under one moment and one shear. Each input box and option button stores one field and
' calls RecalculateAll. RecalculateAll validates the inputs, pushes them into the shared
' cBulbFlatProperties object mS and has it recalculate. It then runs CodeCheck to form stresses
' and interaction ratios, DisplayData to fill the labels and text box, and finally redraws the
' section sketch. The ratios kept in the form's fields are read again by Print_Output and its
' helpers when a page is printed or previewed. Nothing is calculated until a list entry is picked,
' which the Load handler does by selecting the first one.
Option Strict Off
Option Explicit On

Imports UserData_NET

Public Class frmBulbFlat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Section being checked. A fresh object replaces it on every list pick, and it can also be set
    ''' from outside through SectionObject. RecalculateAll copies the form inputs into it before
    ''' each check.
    ''' </summary>
    Private mS As cBulbFlatProperties
    Private mTitle As String
    ''' <summary>
    ''' Guards every use of mS in RecalculateAll. It is set only when a list item is picked, so the
    ''' form calculates nothing before then.
    ''' </summary>
    Private mHaveSection As Boolean = False
    Private mFy_plate As Double
    Private mFy_BF As Double
    Private mPlateT As Double
    Private mBFcc As Double
    ''' <summary>
    ''' Holds "1993", "AISC", "DNV" or "CUSTOM", as set by the option buttons, and is handed to mS.
    ''' Only CUSTOM makes the custom Be/t box visible.
    ''' </summary>
    Private mBe_t_method As String

    Dim mBe_t_custom As Double

    ''' <summary>
    ''' Design moment in kNm as typed. Its sign matters, because a negative value switches on the
    ''' LTB check in CodeCheck and PrintCodeCheck.
    ''' </summary>
    Dim mMomentX As Double
    Dim mVshear As Double
    ''' <summary>
    ''' Web depth lost to rat holes, in mm. It is used only to reduce the shear area in CodeCheck.
    ''' </summary>
    Private mRatHole As Double
    ''' <summary>
    ''' Log of the last code check. It is emptied at the start of each RecalculateAll and appended
    ''' to the properties text box by DisplayData.
    ''' </summary>
    Private mCalcDetails As String

    Private mAppName As String
    Private mAppVersion As String
    Private mAppVersionDate As String
    Private mRegisteredUser As String
    Private mAppHelpFileName As String
    Private mHelpAboutMessage As String
    Private mAppHomeDirectory As String

    ''' <summary>
    ''' Elastic modulus, read only by DNV_7_5_LTB.
    ''' </summary>
    Dim mE_Young As Double = 210000.0#
    Dim mIR1 As Double
    Dim mIR2 As Double
    Dim mIR21 As Double
    Dim mIR22 As Double
    Dim mIR3 As Double
    Dim mIRmax As Double
    Dim mIRv As Double
    Dim mIR_LTB As Double
    ''' <summary>
    ''' Partial factor that divides the resistance in every ratio CodeCheck forms.
    ''' </summary>
    Dim mGammaM0 As Double = 1.0#
    Dim mGammaM1 As Double = 1.0#
    Dim mGammaM2 As Double = 1.1
    ''' <summary>
    ''' Unbraced length of the bulb for the LTB check. It is typed in txtLe and printed on the
    ''' sheet.
    ''' </summary>
    Dim mLe As Double
    Dim mfb1 As Double  'these are the bending stresses
    '                    ' calculted with respect to the individual plate elements.
    '                   ' for each element there will be 2 stresses.
    Dim mfb2 As Double
    Dim mfb3 As Double
    Dim mfvshear As Double
    Dim mWel_MIN As Double  'minimum section modulus to ensure maximum stress ratio.

    ''' <summary>
    ''' Setting this replaces mS but neither sets mHaveSection nor recalculates.
    ''' </summary>
    Public Property SectionObject() As cBulbFlatProperties
        Get
            SectionObject = mS
        End Get
        Set(ByVal value As cBulbFlatProperties)
            mS = value
        End Set
    End Property

    ''' <summary>
    ''' Appends one line ending in CRLF. Callers pass " " to leave a blank line in the log.
    ''' </summary>
    Private Sub AddCalcDetails(ByVal txt As String)
        mCalcDetails = mCalcDetails & txt & vbCrLf
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim AppPath As String
        Dim txt As String = ""

        Const PROGRAM_CODE As String = "Bulb flats"
        Dim MyCheck As New UserData_NET.SecurityCheck

        Try
            ' If the check reports an invalid date, End stops the whole program at once. An
            ' exception from the check is only shown, and start-up carries on with mRegisteredUser
            ' possibly unset.
            MyCheck.AppPath = Application.StartupPath
            'NOTE: the following code stops program if the date is expired
            If MyCheck.DateIsValidated = False Then End
            mRegisteredUser = MyCheck.RegisteredUser
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try

        RecordUse(PROGRAM_CODE, mRegisteredUser) 'keep track of program uses

        mTitle = "Bulb flat beam design to BS EN 1993: 1-1, 1-5"
        Me.Text = mTitle
        ' This default matches the 1993 option. The custom Be/t box stays hidden until the custom
        ' option is chosen.
        mBe_t_method = "1993"
        txtCustomB_t.Visible = False

        mAppName = My.Application.Info.ProductName
        mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        mAppVersionDate = My.Application.Info.Description

        mHelpAboutMessage = ""

        'read input files with section properties and tension/compression specifications 
        Read_Input_File("Sect_BulbFlats.dat", dlgOpen, False)
        LoadSectionsListbox(lstSections)
        ' Setting the index raises lstSections_SelectedIndexChanged, which builds mS and runs the
        ' first RecalculateAll. The list must already hold at least one section, or this
        ' assignment throws.
        lstSections.SelectedIndex = 0

        txt = "This checks the combined section of a bulb flat and "
        txt = txt & "effective deck plate area to the requirements of "
        txt = txt & "BS EN 1993-1-5 (plated structures)." & vbCrLf
        txt = txt & "The section is treated as a beam and the only stresses "
        txt = txt & "considered are those due to bending and web shear (which is taken by the bulb flat)." & vbCrLf
        txt = txt & "The major (bending) axis is y-y." & vbCrLf
        txt = txt & vbCrLf
        txt = txt & "An allowance for loss of web shear depth from rat holes etc can be made." & _
            " The web depth loss is used only for shear calculations, not section properties." & vbCrLf
        txt = txt & vbCrLf
        txt = txt & "The LTB check is to DNV-RP-C201, 2010 (7.5) but is only relevent for -ve moment which puts the bulb into compression." & vbCrLf


        Me.lblNotes.Text = txt

    End Sub

    ''' <summary>
    ''' Single entry point for every input change. The order is: validate, clear the log, copy
    ''' inputs into mS, recalculate mS, then run CodeCheck, which reads mS's moduli and fills the
    ''' log. DisplayData follows, printing mS and that log, and the sketch is drawn last. Running
    ''' DisplayData before CodeCheck would show the previous run's ratios and an empty log.
    ''' </summary>
    Private Sub RecalculateAll()

        ' Starts as False on every call, since CheckInputData can only ever set it to True.
        Dim HaveError As Boolean

        CheckInputData(HaveError)
        If HaveError = True Then Return

        mCalcDetails = ""

        mS.Fy_Plate = mFy_plate
        mS.Fy_BulbFlat = mFy_BF
        mS.PlateThickness = mPlateT
        mS.BulbFlatCentres = mBFcc
        mS.PlateBeMethod = mBe_t_method
        mS.PlateBe_t_custom = mBe_t_custom
        mS.CalculateAll()

        CodeCheck()

        DisplayData()

        ' After an error DrawSectionBMP returns Nothing, which simply clears the picture box.
        Me.picPlot.Image = DrawSectionBMP(Me.picPlot.Width, Me.picPlot.Height)


    End Sub

    ''' <summary>
    ''' Sets HaveError to True and shows a message for each rule that fails, but never sets it back
    ''' to False. Every message goes to the same label, so only the last failure stays visible. The
    ''' centres and Fy rules apply only when a plate thickness above zero is entered.
    ''' </summary>
    Private Sub CheckInputData(ByRef HaveError As Boolean)
        'Returns true if havesection is false

        DisplayError(lblError, "clear")

        If mHaveSection = False Then
            HaveError = True
            DisplayError(lblError, "Select a bulb flat shape")
        End If

        If mPlateT > 0.0# Then  'ie have a plate
            If mBFcc <= 0.0# Then
                HaveError = True
                DisplayError(lblError, "Enter bulb flat centres")
            End If

            If mFy_plate <= 0.0# Then
                HaveError = True
                DisplayError(lblError, "Enter plate Fy")
            End If

            If mFy_BF <= 0.0# Then
                HaveError = True
                DisplayError(lblError, "Enter bulb flat Fy")
            End If
        End If


        If mBe_t_method.ToUpper = "CUSTOM" Then
        End If

    End Sub

    ''' <summary>
    ''' Turns the moment and shear into stresses at the bulb, plate underside and plate top, then
    ''' into ratios against Fy over gamma, writing each to the log. Moment in kNm times 1e6 gives
    ''' N·mm, and shear in kN times 1000 gives N. With moduli and areas in mm units the results are
    ''' therefore in MPa, as the log labels say. The stresses keep their sign, but every ratio takes
    ''' the absolute value.
    ''' </summary>
    Private Sub CodeCheck()
        Dim fy_eff As Double
        'Stresses are amx at the inner and outer surfaces of each element
        'Check all. The combined AL is reduced by the rat hole.

        Dim webArea As Double

        ' The shear depth is the depth less the bulb width and the rat hole loss. mRatHole is used
        ' nowhere else, so the section properties ignore it. If the depth falls to zero or below,
        ' the shear stress becomes infinite or negative, and the shear ratio infinite or meaningless.
        webArea = mS.Thickness * (mS.Depth - mS.BulbWidth - mRatHole)
        ' The smallest modulus gives the largest bending stress magnitude. mIRmax is therefore the
        ' governing bending ratio with no plate; with a plate it is set again below, at each Fy.
        mWel_MIN = Math.Min(Math.Min(mS.ElasticModulus_Bottom, mS.ElasticModulus_usPlate), mS.ElasticModulus_Top)
        mfb1 = mMomentX * 1000000.0# / mS.ElasticModulus_Bottom
        mfb2 = mMomentX * 1000000.0# / mS.ElasticModulus_usPlate
        mfb3 = mMomentX * 1000000.0# / mS.ElasticModulus_Top
        ' Example: V = 50 kN, t = 10, Depth = 200, BulbWidth = 30 and a rat hole of 20 give
        ' webArea = 10 × 150 = 1500 mm². That makes fv = 50000 / 1500 = 33.3 MPa.
        mfvshear = mVshear * 1000.0# / webArea
        AddCalcDetails("Section stresses (MPa)")
        AddCalcDetails("fb3 (top of plate)= " & mfb3.ToString("0.0"))
        AddCalcDetails("fb2 (u/s plate)= " & mfb2.ToString("0.0"))
        AddCalcDetails("fb1 (bulb) = " & mfb1.ToString("0.0"))
        AddCalcDetails("fv web shear = " & mfvshear.ToString("0.0"))
        AddCalcDetails(" ")

        ' Example with no plate: M = -20 kNm, Fy = 355 and a smallest modulus of 100000 mm³ give
        ' |-20e6 / (355 × 100000 / 1.0)| = 0.563. This value stands only when the plate thickness
        ' is zero and is replaced below otherwise.
        mIRmax = Math.Abs(mMomentX * 1000000.0# / (mFy_BF * mWel_MIN / mGammaM0))
        mIR1 = Math.Abs(mMomentX * 1000000.0# / (mFy_BF * mS.ElasticModulus_Bottom / mGammaM0))
        ' The underside fibre is checked against both Fy values, and the worse of the two ratios
        ' is kept. This way the weaker material governs there.
        mIR21 = Math.Abs(mMomentX * 1000000.0# / (mFy_BF * mS.ElasticModulus_usPlate / mGammaM0))
        mIR22 = Math.Abs(mMomentX * 1000000.0# / (mFy_plate * mS.ElasticModulus_usPlate / mGammaM0))
        mIR2 = Math.Max(mIR21, mIR22)
        mIR3 = Math.Abs(mMomentX * 1000000.0# / (mFy_plate * mS.ElasticModulus_Top / mGammaM0))
        ' With a plate, the governing ratio is the worst of the three fibres, each against its own
        ' material's Fy. It is no longer the single minimum-modulus ratio.
        If mPlateT > 0.0# Then mIRmax = Math.Max(mIR1, Math.Max(mIR2, mIR3))

        'shear ratios
        mIRv = Math.Abs(mVshear * 1000.0# / (webArea * mFy_BF / (Math.Sqrt(3.0#) * mGammaM0)))
        ' For zero or positive moment the LTB ratio is set to zero, so the pass test and the
        ' labels are unaffected by it.
        If mMomentX < 0.0# Then  'ie -ve bending - bulb is in compression
            fy_eff = DNV_7_5_LTB()
            ' Bulb bending stress over the reduced strength fT. If fT comes back as zero, this
            ' ratio is infinite and reads as a fail.
            mIR_LTB = Math.Abs(mfb1 / fy_eff)
            AddCalcDetails("fT LTB = " & fy_eff.ToString("0.0"))
        Else
            mIR_LTB = 0.0#
            AddCalcDetails("fT LTB not considered")
        End If


        AddCalcDetails(" ")
        AddCalcDetails("Code check stress inter-action ratios 4.6 (4.14)")
        AddCalcDetails("IR3 (top of plate)= " & mIR3.ToString("0.000"))
        AddCalcDetails("IR1 (bulb) = " & mIR1.ToString("0.000"))
        AddCalcDetails("IR shear = " & mIRv.ToString("0.000"))
        AddCalcDetails("IR LTB = fb1/fT = " & mIR_LTB.ToString("0.000"))
        AddCalcDetails(" ")

    End Sub

    ''' <summary>
    ''' Returns the reduced bulb strength fT in the units of mFy_BF. It builds a torsional term J_T
    ''' and a lateral term k_E_ratio from the DNV_ geometry on mS and from mLe, then sums them. It
    ''' forms the slenderness lamda_LT = √(Fy / sum) and applies a reduction curve. If mLe is zero,
    ''' k_E_ratio divides by zero to +Infinity, lamda_LT becomes 0 and fT equals the full Fy.
    ''' </summary>
    Private Function DNV_7_5_LTB() As Double
        'this is for the bulb flat section only.
        'mLe = unbraced length.
        'LTB according to rule DNV-OS-C101 rp201, sect 7.5.
        'this is based on section 5.5 of DNV Fpso 2010 report.

        Dim Area_W As Double = mS.DNV_Aw
        Dim Area_F As Double = mS.DNV_Af
        Dim t_F As Double = mS.DNV_tf
        Dim b As Double = mS.DNV_b
        Dim e_F As Double = mS.DNV_ef
        Dim h_w As Double = mS.DNV_hw
        Dim tw As Double = mS.Thickness
        ' Square brackets let the keyword If be used as a variable name.
        Dim [If] As Double = (1.0# / 12.0#) * Area_F * b ^ 2 + e_F ^ 2 * Area_F / (1 + (Area_F / Area_W)) ' (from x of web centroid)
        Dim J_T As Double = (Area_W + ((t_F / tw) ^ 2) * Area_F) / (Area_W + (3 * Area_F)) * 0.4 * mE_Young * (tw / h_w) ^ 2
        Dim k_E_ratio As Double = (9.869604401089358 * mE_Young * [If]) / ((((Area_W / 3) + Area_F)) * (mLe ^ 2))
        Dim k_T_ratio As Double = J_T + k_E_ratio
        Dim lamda_LT As Double = Math.Sqrt(mFy_BF / k_T_ratio)
        Dim PHI_LT As Double
        Dim xx, fT As Double

        ' Slenderness up to 0.6 gives no reduction.
        If lamda_LT <= 0.6 Then
            fT = mFy_BF * 1
        Else
            ' Example lamda_LT = 1.0: xx = 0.35 × 0.4 = 0.14 and the bracket is 1 + 0.14 + 1 =
            ' 2.14. The root √(2.14² − 4) is 0.761, so fT = (2.14 − 0.761) / 2 × Fy ≈ 0.689 Fy.
            xx = 0.35 * (lamda_LT - 0.6)
            ' Guards the square root. A value at or below zero gives fT = 0.
            If ((1 + xx + lamda_LT ^ 2) ^ 2) - (4 * lamda_LT ^ 2) <= 0 Then
                fT = mFy_BF * 0.0
            Else
                fT = 1.0# / (2.0# * lamda_LT ^ 2) * (1.0# + xx + lamda_LT ^ 2 - Math.Sqrt((1.0# + xx + lamda_LT ^ 2) ^ 2 - 4.0# * lamda_LT ^ 2))
                fT = mFy_BF * fT
            End If
        End If


        Return fT
    End Function

    ''' <summary>
    ''' Each pick builds a new section object from the chosen index. The plate, Fy and method inputs
    ''' live only in the form's fields, and RecalculateAll copies them back in.
    ''' </summary>
    Private Sub lstSections_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSections.SelectedIndexChanged

        ' A blank entry returns early and leaves the previous section in place.
        If lstSections.SelectedItem = "" Then Return

        mS = New cBulbFlatProperties
        CalculateSectionProps(mS, lstSections.SelectedIndex)

        mHaveSection = True

        RecalculateAll()

    End Sub

    ''' <summary>
    ''' Shows the print dialog first. Cancelling it, or a False from AskCalcSheetData, ends without
    ''' printing. Print_Output is attached to PrintPage for this one job only and detached
    ''' afterwards, for both the printer and the preview paths.
    ''' </summary>
    Private Sub PrintOutput(ByVal IsPrintPreview As Boolean)
        Dim PrintDoc As New Printing.PrintDocument

        PrintDoc.PrintController = New Printing.StandardPrintController
        Dim Res As DialogResult = Me.dlgPrint.ShowDialog
        If Res = DialogResult.OK Then
            PrintDoc.PrinterSettings.PrinterName = Me.dlgPrint.PrinterSettings.PrinterName
            ' Margins are left 40, right 10, top 15, bottom 10, in hundredths of an inch.
            ' OriginAtMargins makes drawing coordinates start at the margin corner.
            PrintDoc.DefaultPageSettings.Margins = New Printing.Margins(40, 10, 15, 10)
            PrintDoc.OriginAtMargins = True
        Else
            PrintDoc = Nothing
            Exit Sub
        End If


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

        RemoveHandler PrintDoc.PrintPage, AddressOf Print_Output

    End Sub

    ''' <summary>
    ''' Draws one calculation sheet from the values left by the last RecalculateAll, so it prints
    ''' what the screen last showed. Content moves down the page by adding the font line height l to
    ''' y. PrintDesignLoads and PrintCodeCheck take y by reference and advance it past what they
    ''' draw. If the header routine returns False, nothing else is drawn.
    ''' </summary>
    Public Sub Print_Output(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim CT1, CT2A, CT2B, CT2C, CT3, CT4 As Integer
        Dim y As Single
        Dim CL1, CL2A, CL2B, CL2C, CL3, CL4, CL5, CL6, CL7, CL8, CL9 As Single
        Dim h, l As Single    'line height
        Dim s As Integer
        Dim F, FBold, FBU, FT As Font
        Dim rectBounds As RectangleF
        Dim sectionSize As SizeF
        Dim x As Integer
        Dim IntY As Integer
        Dim box As Rectangle
        Dim rect As Rectangle
        Dim bmp As Bitmap
        Dim h1 As Single
        Dim dblText As Double

        If PrintCalcSheetHeaderNET(mRegisteredUser, e, False) = True Then
            y = 170   'NOTE: this must be >= y in routine called above.
        Else
            Return
        End If

        box = e.MarginBounds
        ' Splits the printable width into ten equal columns. For example, a 750-wide margin box
        ' gives s = 75, which puts CL5 525 to the right of the left margin.
        s = box.Width / 10
        x = box.X
        CL1 = x + s
        CL2A = x + 2 * s
        CL2B = x + 3 * s
        CL2C = x + 4 * s
        CL3 = x + 5 * s
        CL4 = x + 6 * s
        CL5 = x + 7 * s
        CL6 = x + 8 * s
        CL7 = x + 9 * s

        F = New Font("Courier New", 10, FontStyle.Regular)
        FBold = New Font("Courier New", 10, FontStyle.Bold)
        FBU = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)

        l = F.GetHeight(e.Graphics)

        sectionSize = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        rectBounds = New RectangleF

        'Main headings
        e.Graphics.DrawString(mTitle, FBold, Brushes.Black, x, y)
        y += l

        PrintDesignLoads(e, y)
        y += 1 * l


        y += 2 * l
        e.Graphics.DrawString("Lengths    (mm)", FBold, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString(" Unbraced bulb segment", F, Brushes.Black, x, y)
        e.Graphics.DrawString("Le = " & mLe, F, Brushes.Black, CL2C, y)
        y += l
        e.Graphics.DrawString(" Bulb flat c/c = " & mS.BulbFlatCentres, F, Brushes.Black, x, y)
        y += 2 * l


        e.Graphics.DrawString("Section  ", FBold, Brushes.Black, x, y)
        rectBounds.Width = 110
        rectBounds.Height = 110
        rectBounds.X = CL5
        ' The 110 × 110 sketch sits at column CL5, starting one line above the "Section" heading.
        ' It lies beside the text rather than in its flow, so y moves on by only one line.
        rectBounds.Y = y - l
        bmp = DrawSectionBMP(rectBounds.Width, rectBounds.Height)
        e.Graphics.DrawImage(bmp, rectBounds)
        y += 1 * l

        e.Graphics.DrawString(mS.UserSectionID, F, Brushes.Black, x, y)
        y += l

        e.Graphics.DrawString("Fy of plate     (MPa) = " & mFy_plate, F, Brushes.Black, x, y)
        y += l
        e.Graphics.DrawString("Fy of bulb flat (MPa) = " & mFy_BF, F, Brushes.Black, x, y)
        y += 2 * l

        e.Graphics.DrawString("Section data", F, Brushes.Black, x, y)
        y += l
        ' The printed depth is the bulb depth plus the plate thickness.
        e.Graphics.DrawString(" Depth  = " + Format((mS.Depth + mS.PlateThickness), "0.0"), F, Brushes.Black, x, y)
        e.Graphics.DrawString(" t.web = " + Format(mS.Thickness, "0.0"), F, Brushes.Black, CL2B, y)
        y += l

        e.Graphics.DrawString(" rat hole web depth loss (shear only) mm = " + Format(mRatHole, "0"), F, Brushes.Black, x, y)
        y += l


        dblText = mS.AreaComb
        e.Graphics.DrawString(" Area = " + dblText.ToString("0"), F, Brushes.Black, x, y)
        y += l

        e.Graphics.DrawString(" Wy.el bulb = " + Format(mS.ElasticModulus_Bottom, "0"), F, Brushes.Black, x, y)
        e.Graphics.DrawString(" Wy.el plate = " + Format(mS.ElasticModulus_Top, "0"), F, Brushes.Black, CL2B, y)
        y += 2 * l

        PrintCodeCheck(e, y)

        ' The overall verdict needs all three ratios at 1.0 or less. The LTB ratio is 0 for a
        ' moment of zero or above, so it then never causes a fail.
        If mIRmax <= 1.0# And mIRv <= 1.0# And mIR_LTB <= 1.0# Then
            e.Graphics.DrawString("Section O.K.    " + "use  " & mS.UserSectionID, FBU, Brushes.Black, CL1, y)
        Else
            e.Graphics.DrawString("Section fails", FBU, Brushes.Black, CL1, y)
        End If

        h = F.GetHeight(e.Graphics)
        ' Footers are placed four lines above the bottom margin, however far the body reached.
        y = e.MarginBounds.Bottom - (4 * h)

        e.Graphics.DrawString(Footer1, F, Brushes.Black, e.MarginBounds.Left, y) : y = y + h
        e.Graphics.DrawString(Footer2, F, Brushes.Black, e.MarginBounds.Left, y) : y = y + h
        e.Graphics.DrawString(Footer3, F, Brushes.Black, e.MarginBounds.Left, y)

    End Sub

    ''' <summary>
    ''' Prints the load headings and the moment and shear values. It moves y down by every line it
    ''' uses, so the caller carries on below them. The column grid is recomputed here from the same
    ''' tenths of the width.
    ''' </summary>
    Public Sub PrintDesignLoads(ByVal e As Printing.PrintPageEventArgs, ByRef y As Single)

        Dim CT1, CT2A, CT2B, CT2C, CT3, CT4 As Integer
        Dim CL1, CL2A, CL2B, CL2C, CL3, CL4, CL5, CL6, CL7, CL8, CL9 As Single
        Dim l As Single    'line height
        Dim s As Integer
        Dim F, FBold, FBU, FT As Font
        Dim rectBounds As RectangleF
        Dim sectionSize As SizeF

        s = e.MarginBounds.Width / 10
        CT1 = e.MarginBounds.X
        CL1 = CT1 + s
        CL2A = CT1 + 2 * s
        CL2B = CT1 + 3 * s
        CL2C = CT1 + 4 * s
        CL3 = CT1 + 5 * s
        CL4 = CT1 + 6 * s
        CL5 = CT1 + 7 * s
        CL6 = CT1 + 8 * s
        CL7 = CT1 + 9 * s

        F = New Font("Courier New", 10, FontStyle.Regular)
        FBold = New Font("Courier New", 10, FontStyle.Bold)
        FBU = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)

        l = F.GetHeight(e.Graphics)

        sectionSize = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        rectBounds = New RectangleF


        'Design loads
        y += l
        e.Graphics.DrawString("Design loads ", FBold, Brushes.Black, CT1, y)
        y += l
        e.Graphics.DrawString("   kNm", F, Brushes.Black, CL2A, y)
        e.Graphics.DrawString("   kN", F, Brushes.Black, CL4, y)
        y += l
        e.Graphics.DrawString("Moment y-y (My.Ed) = " + Format(mMomentX, "##,##0.00"), F, Brushes.Black, CT1, y)
        e.Graphics.DrawString("Shear load (V.Ed)  = " + Format(mVshear, "##,##0.00"), F, Brushes.Black, CL2C, y)

        y += l
        e.Graphics.DrawString("Note.", F, Brushes.Black, CT1, y)
        y += l
        e.Graphics.DrawString("A -ve moment puts the bulb into compression and an LTB check is done using Le.", F, Brushes.Black, CT1, y)
        y += l

    End Sub

    ''' <summary>
    ''' Prints the governing bending ratio and the shear ratio, then the LTB ratio only for a
    ''' negative moment. That is the same sign test CodeCheck used, so the LTB lines appear exactly
    ''' when that ratio was computed. y is advanced for the caller.
    ''' </summary>
    Public Sub PrintCodeCheck(ByVal e As Printing.PrintPageEventArgs, ByRef y As Single)

        Dim CT1, CT2A, CT2B, CT2C, CT3, CT4 As Integer
        Dim CL1, CL2A, CL2B, CL2C, CL3, CL4, CL5, CL6, CL7, CL8, CL9 As Single
        Dim l As Single    'line height
        Dim s As Integer
        Dim F, FBold, FBU, FT As Font
        Dim rectBounds As RectangleF
        Dim sectionSize As SizeF

        s = e.MarginBounds.Width / 10
        CT1 = e.MarginBounds.X
        CL1 = CT1 + s
        CL2A = CT1 + 2 * s
        CL2B = CT1 + 3 * s
        CL2C = CT1 + 4 * s
        CL3 = CT1 + 5 * s
        CL4 = CT1 + 6 * s
        CL5 = CT1 + 7 * s
        CL6 = CT1 + 8 * s
        CL7 = CT1 + 9 * s

        F = New Font("Courier New", 10, FontStyle.Regular)
        FBold = New Font("Courier New", 10, FontStyle.Bold)
        FBU = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)

        l = F.GetHeight(e.Graphics)

        sectionSize = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        rectBounds = New RectangleF

        'OUTPUT FROM CODE CHECK
        e.Graphics.DrawString("Code check", FBold, Brushes.Black, CT1, y)
        y += l
        e.Graphics.DrawString("BS EN 1993-1-5.", F, Brushes.Black, CT1, y)
        y += l
        e.Graphics.DrawString("4.6 (4.14) = " & mIRmax.ToString("0.00"), F, Brushes.Black, CT1, y)
        y += l
        y += l
        e.Graphics.DrawString("5.2 (5.1)", F, Brushes.Black, CT1, y)
        y += l
        e.Graphics.DrawString("Shear = " & mIRv.ToString("0.00"), F, Brushes.Black, CT1, y)
        y += l
        y += l
        If mMomentX < 0.0# Then
            e.Graphics.DrawString("DNV-RP-C201, 2010, section 7.5 (LTB)", F, Brushes.Black, CT1, y)
            y += l
            e.Graphics.DrawString("fbending at 1 / fT = " & mIR_LTB.ToString("0.00"), F, Brushes.Black, CT1, y)
            y += 2 * l
        End If


    End Sub


    ''' <summary>
    ''' Returns a wid × hgt bitmap sketch of the effective plate, web, bulb and elastic neutral
    ''' axis, scaled to fit. It is used both on screen and on the printed sheet. CX and CY are never
    ''' assigned, so they stay 0 and centre the web on the translated origin. Any runtime error
    ''' jumps to L0.
    ''' </summary>
    Private Function DrawSectionBMP(ByVal wid As Integer, ByVal hgt As Integer) As Bitmap
        Dim p() As Point
        Dim pn, pnD As Pen
        Dim bm As Bitmap
        Dim gr As Graphics
        Dim LineCL, LineYY As Pen
        Dim SolidBrushNA As Brush
        Dim SolidBrushBuckle, SolidBrushTitle As Brush
        Dim SolidBrushShear1 As Brush
        Dim SolidBrushShear2 As Brush
        Dim SolidBrushConcrete As Brush
        Dim SolidBrushWhite As Brush, SolidBrush As SolidBrush
        Dim SolidBrushSlot As Brush
        Dim myFont As Font
        Dim FontHgt As Single
        Dim cR As Single, tR As Single
        Dim wi, Shift, DepthSoffit, Deck As Single
        Dim x, y As Single
        Dim w, h As Single
        Dim sin20, cos20 As Single
        Dim minx, miny, maxx, maxy As Single
        Dim cr1, cr2 As Single, Unbraced As Single
        Dim i As Short
        Dim CornerPt(0 To 6) As PointF
        Dim arcRect As RectangleF
        Dim ScaleEffective As Single  'scale to make figure max size.
        Dim ScaleHtWise As Single
        Dim scalewidWise As Single
        Dim ratio As Double
        Dim bft As Single
        Dim bb As Single
        Dim SS As Single
        Dim bbC As Single
        Dim charSize As SizeF
        Dim Dim1 As Single = 0.0# : Dim Dim2 As Single = 0
        Dim ScaledBulbRadius As Single, ScaledPX_h As Single
        Dim ScaledPX_y As Single, ScaledPX_t As Single, ScaledPX_WB As Single
        Dim CX, CY, CXB1, CXB2, CXB3, CYB1 As Single
        Dim CXB2L, CXB3L, CXBmax1, CXBmax2, CXBmax3, CXBx, CYBx As Single

        Const EPS As Double = 0.01

        bm = New Bitmap(wid, hgt)
        gr = Graphics.FromImage(bm)
        gr.Clear(Color.White)

        On Error GoTo L0

        'pens for the shape
        ReDim p(0 To 3)
        LineCL = New Pen(Color.Red, 2)
        LineCL.DashStyle = Drawing.Drawing2D.DashStyle.Dash

        pnD = New Pen(Color.DarkSlateGray, 1)

        'brushes
        myFont = New Font("Arial", 11, FontStyle.Regular)
        Dim ySpacer As Single
        FontHgt = myFont.GetHeight
        SolidBrushNA = New SolidBrush(Color.Red)
        SolidBrushConcrete = New SolidBrush(Color.Blue)
        SolidBrushTitle = New SolidBrush(Color.Black)
        SolidBrushShear1 = New SolidBrush(Color.Red)
        SolidBrushShear2 = New SolidBrush(Color.Green)
        SolidBrushWhite = New SolidBrush(Color.White)
        SolidBrushSlot = New SolidBrush(Color.DarkSlateGray)
        SolidBrushBuckle = SolidBrushSlot
        SolidBrush = New SolidBrush(Color.Red)

        'Translate origin to centre of drawing canvas
        gr.TranslateTransform(wid / 2, hgt / 2)
        gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Scale is in pixels per mm: the smaller of the height fit and width fit at 80% of the
        ' canvas. Example: hgt 200 with plate 10 + depth 190 gives 0.8, and wid 300 with an
        ' effective width of 600 gives 0.4, so 0.4 is used. With no effective width, only the
        ' height fit applies.
        ratio = 0.8
        ScaleHtWise = ratio * hgt / (mS.PlateThickness + mS.Depth)
        bb = mS.PlateWidthEffective
        If bb > 0.0# Then
            scalewidWise = CSng(ratio * wid / bb)
            If ScaleHtWise < scalewidWise Then
                ScaleEffective = ScaleHtWise
            Else
                ScaleEffective = scalewidWise
            End If
        Else
            ScaleEffective = ScaleHtWise
        End If
        Dim1 = ScaleEffective * mS.Depth
        Dim2 = ScaleEffective * mS.PlateWidthEffective
        Dim Dim3 As Single = ScaleEffective * mS.PlateThickness
        Dim Dim4 As Single = ScaleEffective * mS.Thickness
        'plate then web
        w = Dim2
        h = Dim3

        x = CX - Dim2 / 2

        ' The plate rectangle sits directly on top of the web. The web's top edge is at −Dim1/2
        ' because y grows downward.
        y = CY - Dim1 / 2 - (mS.PlateThickness * ScaleEffective)


        gr.DrawRectangle(pnD, x, y, w, h)
        gr.FillRectangle(SolidBrushSlot, x, y, w, h)
        x = CX - Dim4 / 2
        y = CY - Dim1 / 2
        w = Dim4
        h = Dim1
        gr.DrawRectangle(pnD, x, y, w, h)
        gr.FillRectangle(SolidBrushSlot, x, y, w, h)

        'OK now do the angle.
        'NOTE: that the DNV criteria is measured to the line of the
        'corner fillet at the web centre line but there is an excessively 
        'large fillet radius for bulb flats.
        '
        'Top of fillet
        p(0).X = -Dim4 / 2
        ' The bulb outline starts at the web's bottom-left corner and runs left by BulbHeight,
        ' then up by twice BulbRadius. It closes back at the web face, BulbWidth above the bottom.
        p(0).Y = Dim1 / 2
        p(1).X = -Dim4 / 2 - mS.BulbHeight * ScaleEffective
        p(1).Y = p(0).Y
        p(2).X = p(1).X
        p(2).Y = p(1).Y - (2 * mS.BulbRadius * ScaleEffective)
        p(3).X = p(0).X
        p(3).Y = p(0).Y - (mS.BulbWidth * ScaleEffective)
        gr.DrawPolygon(pnD, p)
        gr.FillPolygon(SolidBrushSlot, p)
        ' This circle of radius BulbRadius is centred on the outer edge p(1).X and spans the
        ' height from p(2) to the bottom, rounding off the bulb's outer end.
        x = p(1).X - mS.BulbRadius * ScaleEffective
        y = p(2).Y
        w = 2 * mS.BulbRadius * ScaleEffective
        h = w
        gr.DrawEllipse(pnD, x, y, w, h)
        gr.FillEllipse(SolidBrushSlot, x, y, w, h)

        'now do the CL's
        charSize = gr.MeasureString("X", myFont)
        x = -wid / 10.0#
        w = -x
        ' The neutral axis sits ElasticNAoffsetFromBase above the web bottom. It is drawn across
        ' the middle fifth of the canvas, from −wid/10 to +wid/10.
        y = Dim1 / 2 - (mS.ElasticNAoffsetFromBase * ScaleEffective)
        h = y
        gr.DrawLine(LineCL, x, y, w, h)
        ' The left "y" is shifted one character width left of the line start, and the right one
        ' begins at the line end. Both are centred vertically on the axis.
        x = x - charSize.Width
        y = Dim1 / 2 - (mS.ElasticNAoffsetFromBase * ScaleEffective) - FontHgt / 2
        gr.DrawString("y", myFont, SolidBrush, x, y)
        gr.DrawString("y", myFont, SolidBrush, w, y)


        ' Normal exit, which skips the error block below.
        Return bm

L0:
        ' Reached only through On Error. After the message the function runs off its end and
        ' returns Nothing.
        MsgBox("In DrawSectionBMP. ERROR", MsgBoxStyle.Critical)


    End Function

    ''' <summary>
    ''' Rebuilds the properties text box from mS and the code check log, then fills the summary
    ''' labels. The checks block is shown when either the bending or the shear ratio is above zero.
    ''' When both are zero, as with zero moment and zero shear, the ratio labels are blanked and -99
    ''' hides the pass/fail markers.
    ''' </summary>
    Private Sub DisplayData()
        Dim txt As String
        Dim dblP1 As Double
        txt = ""

        txt = "Bulb flat section properties" + vbCrLf
        txt = txt + "Bulb flat = " + mS.ID + vbCrLf
        txt = txt + "D = " + CStr(mS.Depth) + vbCrLf
        txt = txt + "t = " + CStr(mS.Thickness) + vbCrLf
        txt = txt + vbCrLf + "Combined properties" + vbCrLf
        txt = txt + "Combined section " + mS.UserSectionID + vbCrLf

        dblP1 = mS.PlateThickness
        txt = txt + "Plate thickness = " & dblP1.ToString("0.0") + vbCrLf

        dblP1 = mS.Be_t_calculated
        txt = txt + "Be/t calculated = " & dblP1.ToString("0.0") + vbCrLf

        dblP1 = mS.Be_t_used
        txt = txt + "Be/t used = " & dblP1.ToString("0.0") + vbCrLf

        dblP1 = mS.PlateWidthEffective
        txt = txt + "Plate effective width = " & dblP1.ToString("0.0") + vbCrLf

        dblP1 = mS.Fy_Plate
        txt = txt + "Plate Fy = " & dblP1.ToString("0.0") + vbCrLf

        dblP1 = mS.Fy_BulbFlat
        txt = txt + "Bulb flat Fy = " & dblP1.ToString("0.0") + vbCrLf

        dblP1 = mS.IxxComb
        txt = txt + "Iyy     = " & dblP1.ToString("0.0") + vbCrLf

        dblP1 = mS.ElasticModulus_Top
        txt = txt + "Wel.y top = " & dblP1.ToString("0.0") + vbCrLf

        dblP1 = mS.ElasticModulus_Bottom
        txt = txt + "Wel.y bulb = " & dblP1.ToString("0.0") + vbCrLf

        txt = txt + vbCrLf

        txt = txt + mCalcDetails

        txtOutProps.Text = txt

        'slightly more info for common section properties
        lblProp1.Text = mS.ID

        dblP1 = mS.PlateWidthEffective
        lblProp2.Text = dblP1.ToString("0")

        lblProp3.Text = mS.PlateThickness
        'Display checks

        If mIRmax > 0.0# Or mIRv > 0.0# Then
            lblCC1.Visible = True
            lblCC2.Visible = True
            lblCC3.Visible = True

            lblProp4.Text = mIRmax.ToString("0.00")

            lblProp7.Text = mIRv.ToString("0.00")
            lblProp8.Text = mIR_LTB.ToString("0.00")

            'set colour of fail / pass
            DisplayPassFail(lblPassFail1, mIRmax)
            DisplayPassFail(lblPassFail2, mIRv)
            DisplayPassFail(lblPassFail3, mIR_LTB)
        Else

            lblCC1.Visible = False
            lblCC2.Visible = False
            lblCC3.Visible = False
            lblProp4.Text = " "
            lblProp5.Text = " "
            lblProp6.Text = " "
            lblProp7.Text = " "
            lblProp8.Text = " "
            DisplayPassFail(lblPassFail1, -99)
            DisplayPassFail(lblPassFail2, -99)
            DisplayPassFail(lblPassFail3, -99)

        End If

    End Sub


    ''' <summary>
    ''' Passing "clear" in any letter case hides the label. Any other text shows it, replacing the
    ''' previous message.
    ''' </summary>
    Private Sub DisplayError(ByRef lbl As Label, ByRef txt As String)
        With lbl
            If UCase(txt) = "CLEAR" Then
                lbl.Visible = False
            Else
                lbl.Visible = True
                lbl.Text = txt
            End If
        End With

    End Sub

    Private Sub DisplayWarning(ByRef lbl As Label, ByRef txt As String)
        With lbl
            If UCase(txt) = "CLEAR" Then
                lbl.Visible = False
            Else
                lbl.Visible = True
                lbl.Text = txt
            End If
        End With

    End Sub

    ''' <summary>
    ''' -99 is a sentinel that hides the marker. Otherwise a ratio up to 1.0 inclusive shows an
    ''' empty green box, and anything above shows a red X.
    ''' </summary>
    Private Sub DisplayPassFail(ByRef lbl As Label, ByRef IR As Double)

        If IR = -99 Then
            lbl.Visible = False
        Else
            lbl.Visible = True
            If IR <= 1.0# Then
                lbl.BackColor = Color.Lime
                lbl.Text = ""
            Else
                lbl.BackColor = Color.Red
                lbl.Text = "X"
            End If
        End If
    End Sub

    Private Sub txtPlateThickness_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlateThickness.TextChanged
        ' Val reads the leading number and gives 0 for blank or non-numeric text. Clearing this
        ' box therefore sets the thickness to 0, which also turns off the plate checks in
        ' CheckInputData.
        mPlateT = Val(txtPlateThickness.Text)
        RecalculateAll()
    End Sub

    Private Sub txtBFcentres_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBFcentres.TextChanged
        ' A zero from Val here fails validation whenever a plate thickness is entered.
        mBFcc = Val(txtBFcentres.Text)
        RecalculateAll()
    End Sub

    Private Sub txtCustomB_t_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomB_t.TextChanged
        mBe_t_custom = Val(txtCustomB_t.Text)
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


    Private Sub optAISC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAISC.CheckedChanged
        ' CheckedChanged also fires when this button is unchecked. The method is then left as it
        ' was but RecalculateAll still runs, so switching options recalculates twice.
        If optAISC.Checked = True Then mBe_t_method = "AISC"
        RecalculateAll()
        txtCustomB_t.Visible = False
    End Sub

    Private Sub opt1993_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt1993.CheckedChanged
        If opt1993.Checked = True Then mBe_t_method = "1993"
        RecalculateAll()
        txtCustomB_t.Visible = False
    End Sub

    Private Sub optDNV_203_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDNV_203.CheckedChanged
        If optDNV_203.Checked = True Then mBe_t_method = "DNV"
        RecalculateAll()
        txtCustomB_t.Visible = False
    End Sub

    Private Sub optCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCustom.CheckedChanged
        ' The custom box is made visible even when this handler runs because the button was
        ' unchecked.
        If optCustom.Checked = True Then mBe_t_method = "CUSTOM"
        RecalculateAll()
        txtCustomB_t.Visible = True
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        EndProgram()
    End Sub

    Private Sub txtLe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLe.TextChanged
        ' Le feeds only the LTB check, so changing it alters the results only for a negative
        ' moment.
        mLe = Val(txtLe.Text)
        RecalculateAll()
    End Sub
    Private Sub txtMxx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMxx.TextChanged
        ' The sign is kept, so a leading minus gives negative bending and brings in the LTB check.
        mMomentX = Val(txtMxx.Text)
        RecalculateAll()
    End Sub
    Private Sub txtVshear_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVshear.TextChanged
        mVshear = Val(txtVshear.Text)
        RecalculateAll()
    End Sub


    Private Sub cmdAnalyse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalyse.Click
        ' Opens the analysis form without blocking, passing the current mS. It supplies its own
        ' modulus value rather than mE_Young.
        Dim FF As New frmBeamAnalysisUnits

        With FF
            .CallingForm = Me
            .CallingObject = Me
            .RegisteredUser = mRegisteredUser
            .Units = "UK"
            .BeamSection = mS
            .AllowSummaryPrintout = True
            .YoungsModulus = 210000000.0#
            .Show()
        End With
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
    Private Sub txtRatHole_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRatHole.TextChanged
        ' Changes only the shear area in CodeCheck. The section properties and the sketch are
        ' unaffected.
        mRatHole = Val(txtRatHole.Text)
        RecalculateAll()
    End Sub
End Class
