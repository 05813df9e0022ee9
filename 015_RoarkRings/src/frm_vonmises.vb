' A form that finds the von Mises stress around a circular tubular forming the ring's inner or
' outer flange, for a chosen section angle and six load components. Each text box writes its value
' into a field as soon as its text changes. The enter button checks the flange choice and the
' angle, then calc_stresses_vm works out the tube's properties, resolves the loads onto the
' section axes, and fills the four stress arrays at equally spaced points around the tube. Results
' go to labels and a grid, and mHaveResults is set, which the print, preview and Word menus
' require. Printing is a page handler that draws a summary page first, then table pages that
' resume at a stored index.
Option Strict Off
Option Explicit On
Partial Public Class frm_vonmises
    Inherits System.Windows.Forms.Form
    ' This calculates the von Mises stress in the tubular
    ' forming the inner or outer circular flange.  The ring is either 2D or 3D and
    ' has a single stresslift.

    Private A_tube As Double ' tubular area (mm2)
    Private R_tube As Double ' outer radius of tubular (mm)
    Private T_tube As Double ' thickness of tubular (mm)
    Private I_tube As Double ' second moment of area of tubular (Ixx=Iyy for round tubulars)  (mm4)
    ' axial direction
    Private My_vm As Double ' moment about y axis ( +ve for compression on +ve x axis)  (kN)
    Private Vz_vm As Double ' shear force along z axis +ve in +ve z direction (kN)
    Private Fx_vm As Double ' axial force +ve in compression (kN)
    Private theta_vm As Double ' angle at which stress required (rad)
    ' transverse dimension
    Private Vy_vm As Double ' shear force along y axis (kN)
    Private Mx_vm As Double ' twisting moment about x axis (kNm)
    Private Mz_vm As Double ' moment about z axis (kN)
    ' Combined direct and bending stresses max at point on axial diameter on +ve x axis
    Private V_0 As Double ' combined shear about axis of symmetry about 0-180 deg (kN)
    Private M_0 As Double ' combined moment about axis of symmetry at 0-180 deg (kn)
    Private M_90 As Double ' combined moment about axis of symmetry at 90-270 deg (kN)
    Private V_90 As Double 'combined shear about axis of symmetry 90-270 deg (kN)
    ' Combined shear and torsional stresses
    Private f1_vm() As Double  ' axial stress  f1(i)
    Private f2_vm() As Double ' tangential stress  f2(i)
    Private f3_vm() As Double ' shear stress  f3(i)
    Private f_vm() As Double ' von mises stress
    Private max_f_vm As Double ' maximum von mises stress
    ' loads are in kN
    Private mPi As Double ' pi
    ''' <summary>
    ''' mPageNumber picks the page type in PrintOutput: 0 means the summary page, anything else a
    ''' table page; ResetPageCounters zeroes it at the start of each print run.
    ''' </summary>
    Private mIsPrintPreview As Boolean
    Private mPageNumber As Short
    Private mPageCount As Short
    ''' <summary>
    ''' Late-bound automation objects for the Word report, left Object so their members resolve at
    ''' run time under Option Strict Off.
    ''' </summary>
    Private mobjWord As Object
    Private mobjDoc As Object
    ''' <summary>
    ''' Set only at the end of calc_stresses_vm and never cleared after Load; all three output menus
    ''' refuse to run while it is False.
    ''' </summary>
    Private mHaveResults As Boolean
    ''' <summary>
    ''' mcvP turns kN into N and mcvM turns kNm into Nmm, so dividing by mm² or mm⁴ gives N/mm², the
    ''' MPa shown in the output.
    ''' </summary>
    Private mcvP As Single = 1000
    Private mcvM As Single = 1000000
    Private mchrTheta As String = "Ɵ"

    ''' <summary>
    ''' Builds every stress result from the form's fields and the ring arrays, then writes labels
    ''' and grid; it reads mPi, so Load must have run first.
    ''' </summary>
    Private Sub calc_stresses_vm()

        Dim VV As Double
        Dim MM As Double
        Dim Taxial As Double
        Dim Tbend As Double
        Dim Tshear As Double
        Dim Ttorsion As Double

        Dim list() As Integer
        Dim line As String

        ' ReDim without Preserve discards the previous run's values, so each run starts with
        ' zeroed arrays of size no_points + 1.
        ReDim f1_vm(no_points)
        ReDim f2_vm(no_points)
        ReDim f3_vm(no_points)
        ReDim f_vm(no_points)

        ' The inner tube's outer radius is the ring's outer radius less the outer flange thickness
        ' and web height; if neither option is checked, R_tube and T_tube keep their previous
        ' values.
        With gcRing
            If True = opt_Inner.Checked Then
                R_tube = .OuterRadius - .OuterFlangeThickness - .WebHeight
                T_tube = .InnerFlangeThickness
            ElseIf True = opt_Outer.Checked Then
                R_tube = .OuterRadius
                T_tube = .OuterFlangeThickness
            End If
        End With
        ' Annulus area π(R² − (R−T)²); for R = 500 and T = 20 this is π·19600 ≈ 61,575 mm².
        A_tube = mPi * (R_tube ^ 2 - (R_tube - T_tube) ^ 2)
        ' Second moment of the annulus, π/4·(R⁴ − (R−T)⁴); for R = 500, T = 20 it is about 7.40e9
        ' mm⁴, equal about y and z for a round tube.
        I_tube = mPi / 4 * (R_tube ^ 4 - (R_tube - T_tube) ^ 4)

        Dim theta_2 As Double
        Dim V0ty As Double, V0tz As Double
        Dim V90ty As Double, V90tz As Double
        Dim M0My As Double, M0Mz As Double
        Dim M90My As Double, M90Mz As Double
        ' Shifting θ back by 90° makes cos(θ₂) = sin θ and sin(θ₂) = −cos θ, so the z loads are
        ' resolved onto the same two axes as the y loads.
        theta_2 = theta_vm - mPi / 2.0#
        V0ty = Vy_vm * System.Math.Cos(theta_vm)
        V0tz = Vz_vm * System.Math.Cos(theta_2)
        ' V_0 = Vy·cosθ + Vz·sinθ; with θ = 30°, Vy = 10, Vz = 0 this gives V_0 = 8.66 kN and,
        ' below, V_90 = 5.0 kN.
        V_0 = V0ty + V0tz
        V90ty = Vy_vm * System.Math.Sin(theta_vm)
        V90tz = Vz_vm * System.Math.Sin(theta_2)
        V_90 = V90ty + V90tz
        M0My = My_vm * System.Math.Cos(theta_vm)
        M0Mz = Mz_vm * System.Math.Cos(theta_2)
        ' The moments are resolved the same way as the shears: M_0 = My·cosθ + Mz·sinθ and M_90 =
        ' My·sinθ − Mz·cosθ.
        M_0 = M0My + M0Mz
        M90My = My_vm * System.Math.Sin(theta_vm)
        M90Mz = Mz_vm * System.Math.Sin(theta_2)
        M_90 = M90My + M90Mz

        ' Torsional component of shear
        Ttorsion = Mx_vm * mcvM / (A_tube * (R_tube - T_tube / 2.0#))
        ' maximum von Mises
        max_f_vm = 0.0#
        ' max_f_vm was zeroed just above, so it ends as the largest value of this run only.
        Dim i As Short
        ' Both branches compute the same angles starting at 0; they differ only in index base,
        ' which must match how f_axbi_ and f_axbo_ were filled.
        If A_2D Then
            For i = 1 To no_points
                If True = opt_Inner.Checked Then
                    ' f1 is taken directly from the ring analysis at the same point index; no
                    ' stress is computed for it here.
                    f1_vm(i) = f_axbi_(i)
                Else
                    f1_vm(i) = f_axbo_(i)
                End If
                ' total axial stress in cross section,
                ' axial load plus local ring moment plus global ring moment
                ' tension +ve
                Taxial = -Fx_vm * mcvP / A_tube
                ' M_0 acts with lever arm R·sinφ and M_90 with R·cosφ, so at φ = 0 only M_90
                ' contributes. With M_90 = 10 kNm, R = 500 and I = 7.40e9, Tshear =
                ' −10e6·500/7.40e9 ≈ −0.68 MPa. The minus signs keep the tension-positive
                ' convention.
                Tbend = -M_0 * mcvM * R_tube * System.Math.Sin((i - 1) * step_phase) / I_tube
                Tshear = -M_90 * mcvM * R_tube * System.Math.Cos((i - 1) * step_phase) / I_tube
                ' f2 sums the direct stress with both bending terms, and the same Taxial applies
                ' at every point.
                f2_vm(i) = Taxial + Tbend + Tshear
                ' transverse shear stress
                VV = V_0 * mcvP / A_tube * System.Math.Sin((i - 1) * step_phase)
                ' Shear flow is spread as load over area times the matching sine or cosine; V_0 =
                ' 8.66 kN at φ = 90° gives 8660/61575 ≈ 0.14 MPa.
                MM = V_90 * mcvP / A_tube * System.Math.Cos((i - 1) * step_phase)
                ' The torsion term is the same at every point. Mx = 10 kNm with A = 61575 and mean
                ' radius 490 gives 1e7/(61575·490) ≈ 0.33 MPa.
                f3_vm(i) = Ttorsion + VV + MM
                ' Plane-stress von Mises with f1 and f2 as the two normal stresses and f3 as the
                ' shear; f1 = 100, f2 = 50, f3 = 0 gives √7500 ≈ 86.6 MPa.
                f_vm(i) = System.Math.Sqrt(f1_vm(i) ^ 2 - f1_vm(i) * f2_vm(i) + f2_vm(i) ^ 2 + 3 * f3_vm(i) ^ 2)
                ' The square root is never negative, so the Abs calls do not change the
                ' comparison; max_f_vm keeps the peak value.
                If System.Math.Abs(f_vm(i)) > System.Math.Abs(max_f_vm) Then max_f_vm = System.Math.Abs(f_vm(i))
            Next i
        Else
            ' 3D
            For i = 0 To no_points - 1
                ' Same sequence as the 2D branch, with the point angle i·step_phase taken straight
                ' from the zero-based index.
                If True = opt_Inner.Checked Then
                    f1_vm(i) = f_axbi_(i)
                Else
                    f1_vm(i) = f_axbo_(i)
                End If
                ' total axial stress in cross section,
                ' axial load plus local ring moment plus global ring moment
                ' tension +ve
                Taxial = -Fx_vm * mcvP / A_tube
                Tbend = -M_0 * mcvM * R_tube * System.Math.Sin(i * step_phase) / I_tube
                Tshear = -M_90 * mcvM * R_tube * System.Math.Cos(i * step_phase) / I_tube
                f2_vm(i) = Taxial + Tbend + Tshear
                ' transverse shear stress
                VV = V_0 * mcvP / A_tube * System.Math.Sin(i * step_phase)
                MM = V_90 * mcvP / A_tube * System.Math.Cos(i * step_phase)
                f3_vm(i) = Ttorsion + VV + MM
                f_vm(i) = System.Math.Sqrt(f1_vm(i) ^ 2 - f1_vm(i) * f2_vm(i) + f2_vm(i) ^ 2 + 3 * f3_vm(i) ^ 2)
                If System.Math.Abs(f_vm(i)) > System.Math.Abs(max_f_vm) Then max_f_vm = System.Math.Abs(f_vm(i))
            Next i
        End If

        ' Output results to screen

        lbl_results1.Text = "D  = " & Format(2.0# * R_tube, "0,0.00")
        lbl_results2.Text = "tw = " & Format(T_tube, "0,0.00")
        lbl_results3.Text = "Area    = " & Format(A_tube, "0,0.00")
        lbl_results4.Text = "I (Y,Z) = " & Format(I_tube, "0,0.E-00")

        ' These are the resolved section forces from the top of this method, not the raw inputs.
        lbl_forces1.Text = "V 0   = " & Format(V_0, "0,0.0")
        lbl_forces2.Text = "V 90 = " & Format(V_90, "0,0.0")
        lbl_forces3.Text = "M 0-180   = " & Format(M_0, "0,0.0")
        lbl_forces4.Text = "M 90-270 = " & Format(M_90, "0,0.0")
        lbl_max_f_vm.Text = Format(max_f_vm, "0.00")

        ' set the result display heading for tabulated results
        ReDim list(5)
        list(0) = 35
        list(1) = 120
        list(2) = 200
        list(3) = 250

        ' Builds one tab-separated text line per 3D point; nothing after the loop reads line.
        If A_2D Then
            For i = 1 To no_points
            Next i
        Else
            For i = 0 To no_points - 1
                line = Format(i * step_phase * 180 / mPi, " 0") & vbTab
                line = line & Format(f1_vm(i), "0.00") & vbTab
                line = line & Format(f2_vm(i), "0.00") & vbTab
                line = line & Format(f3_vm(i), "0.00") & vbTab
                line = line & Format(f_vm(i), "0.00") & vbTab
            Next i
        End If

        'Reset sum in grid
        Me.grdVonMisesResults.Rows.Clear()

        ' input data into grid
        If A_2D Then
            ' Rows are inserted at i−1 (2D) or i (3D), so the grid always starts at row 0 with
            ' angle 0 and lists points in angle order.
            For i = 1 To no_points
                Me.grdVonMisesResults.Rows.Insert(i - 1, Format((i - 1) * step_phase * 180 / mPi, " 0"), Format(f1_vm(i), "0.00"), Format(f2_vm(i), "0.00"), Format(f3_vm(i), "0.00"), Format(f_vm(i), "0.00"))
            Next i
        Else
            For i = 0 To no_points - 1
                Me.grdVonMisesResults.Rows.Insert(i, Format(i * step_phase * 180 / mPi, " 0"), Format(f1_vm(i), "0.00"), Format(f2_vm(i), "0.00"), Format(f3_vm(i), "0.00"), Format(f_vm(i), "0.00"))
            Next i
        End If

        ' Setting the flag last means a run that throws part way leaves the output menus blocked.
        mHaveResults = True

    End Sub

    ''' <summary>
    ''' Checks run in order: a flange option chosen, that flange having positive width and
    ''' thickness, then θ within 0–2π. Only when all pass are the stresses computed.
    ''' </summary>
    Private Sub cmd_enter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_enter.Click
        lbl_error.BackColor = System.Drawing.SystemColors.Control
        lbl_error.Text = ""

        ' Both option buttons can be unchecked, for example before the user picks one, so this
        ' case must be rejected before the Select below.
        If (opt_Inner.Checked = False) And (opt_Outer.Checked = False) Then
            lbl_error.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            lbl_error.Text = "No flange selected"
            Exit Sub
        End If

        ' Select Case True runs the first case whose option is checked; Exit Select skips to the
        ' angle check when the flange is present.
        Select Case True
            Case opt_Inner.Checked
                If gcRing.InnerFlangeWidth > 0 And gcRing.InnerFlangeThickness > 0 Then
                    Exit Select
                Else
                    'inner flange does not exist
                    lbl_error.BackColor = System.Drawing.Color.Red
                    lbl_error.Text = "No inner flange"
                    Exit Sub
                End If
            Case opt_Outer.Checked
                If gcRing.OuterFlangeWidth > 0 And gcRing.OuterFlangeThickness > 0 Then
                    Exit Select
                Else
                    'outer flange does not exist
                    lbl_error.BackColor = System.Drawing.Color.Red
                    lbl_error.Text = "No outer flange"
                    Exit Sub
                End If
        End Select

        'check the input data
        If theta_vm < 0 Or theta_vm > 2 * mPi Then
            ' theta_vm is already in radians, so 360° (exactly 2π) is accepted and 361° or any
            ' negative angle is rejected.
            lbl_error.BackColor = System.Drawing.Color.Red
            lbl_error.Text = "Theta must be between 0 and 360 deg"
            Exit Sub
        End If

        ' perform the analysis if correct input
        calc_stresses_vm()

    End Sub

    ''' <summary>
    ''' Hiding keeps the form instance and its fields, so the next Show finds the last inputs and
    ''' results.
    ''' </summary>
    Private Sub cmd_return_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_return.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' mPi must be set here before any calculation, because A_tube and I_tube would be 0 without
    ''' it.
    ''' </summary>
    Private Sub frm_vonmises_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Initialisations
        mPi = System.Math.PI

        SetupgrdVonMises()
        ' Labels the angle box with the theta character held in mchrTheta, which the reports also
        ' use.
        _lbl_input_0.Text = mchrTheta & "     (Deg)"

        mHaveResults = False

    End Sub

    ''' <summary>
    ''' Defines the five columns that calc_stresses_vm fills, in the order angle, f1, f2, f3, von
    ''' Mises.
    ''' </summary>
    Private Sub SetupgrdVonMises()

        Me.grdVonMisesResults.ColumnCount = 5
        With Me.grdVonMisesResults
            .RowHeadersVisible = False
            .Columns(0).Name = "Angle"
            .Columns(1).Name = "f1"
            .Columns(2).Name = "f2"
            .Columns(3).Name = "f3"
            .Columns(4).Name = "von Mises"

            .Columns(0).Width = 40
            .Columns(1).Width = 60
            .Columns(2).Width = 60
            .Columns(3).Width = 60
            .Columns(4).Width = 90
        End With

    End Sub
    ''' <summary>
    ''' Passing "CLEAR" in any letter case hides and resets the label; any other text is shown in
    ''' white on red.
    ''' </summary>
    Private Sub DisplayWarning(ByRef lbl As System.Windows.Forms.Label, ByVal txt As String)

        With lbl
            If UCase(txt) = "CLEAR" Then
                .Visible = False
                .BackColor = System.Drawing.SystemColors.Control
                .Visible = False
                .Text = ""
            Else
                .Visible = True
                .BackColor = System.Drawing.Color.Red
                .ForeColor = System.Drawing.Color.White
                .Visible = True
                .Text = txt
            End If
        End With

    End Sub
    ''' <summary>
    ''' Shows a printer dialog, asks for calc-sheet data, then prints or previews with PrintOutput
    ''' drawing each page. Cancelling either dialog ends the method before any handler is attached.
    ''' </summary>
    Private Sub PrintOutputReport(ByVal IsPreview As Boolean)
        ' From http://www.codeproject.com/KB/vb/VBNetPrintingTutorial.aspx
        Dim mPrintDoc As Printing.PrintDocument
        mPrintDoc = New Printing.PrintDocument
        ' StandardPrintController prints without the default status dialog.
        mPrintDoc.PrintController = New Printing.StandardPrintController

        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            mPrintDoc.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            ' Margins are in hundredths of an inch. With OriginAtMargins set, drawing coordinates
            ' start at the margin corner.
            mPrintDoc.DefaultPageSettings.Margins = New Printing.Margins(40, 10, 10, 10)
            mPrintDoc.OriginAtMargins = True
        Else
            mPrintDoc = Nothing
            Exit Sub
        End If

        ' Declining the calc-sheet prompt ends the method before any handler is attached, so
        ' nothing is printed.
        If Not General1.AskCalcSheetData() Then Exit Sub
        ' BeginPrint fires before the first PrintPage of every run, including the preview's own
        ' Print button, so the page counters are always fresh.
        AddHandler mPrintDoc.PrintPage, AddressOf PrintOutput
        AddHandler mPrintDoc.BeginPrint, AddressOf ResetPageCounters

        If IsPreview Then
            PrintPreviewDialog1.Document = mPrintDoc
            PrintPreviewDialog1.UseAntiAlias = True
            PrintPreviewDialog1.WindowState = System.Windows.Forms.FormWindowState.Maximized
            ' ShowDialog blocks until the preview closes, so the handlers below are removed only
            ' after all rendering is done.
            PrintPreviewDialog1.ShowDialog()
        Else
            mPrintDoc.Print()
        End If

        ' Removing the handlers ends this document's link to the page and counter routines once
        ' printing or preview is finished.
        RemoveHandler mPrintDoc.PrintPage, AddressOf PrintOutput
        RemoveHandler mPrintDoc.BeginPrint, AddressOf ResetPageCounters
    End Sub
    ''' <summary>
    ''' The counters are reset at the start of every print run, also when the preview's own Print
    ''' button runs it again, so PrintOutput begins with the summary page every time.
    ''' </summary>
    Private Sub ResetPageCounters(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        mPageNumber = 0
        mPageCount = 0
    End Sub
    ''' <summary>
    ''' Called once per page. The first call draws the summary and asks for more pages; each later
    ''' call draws table rows from lngPrintStartPosition until the page fills.
    ''' </summary>
    Private Sub PrintOutput(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim LeftMargin As Integer = e.MarginBounds.X
        ' The printable width is cut into ten equal columns; the table uses Left3, Left5, Left7
        ' and Left9, at 20, 40, 60 and 80 % across.
        Dim w As Integer = e.MarginBounds.Width / 10

        Dim Left2 As Single = LeftMargin + w
        Dim Left3 As Single = LeftMargin + 2 * w
        Dim Left4 As Single = LeftMargin + 3 * w
        Dim Left5 As Single = LeftMargin + 4 * w
        Dim Left6 As Single = LeftMargin + 5 * w
        Dim Left7 As Single = LeftMargin + 6 * w
        Dim Left8 As Single = LeftMargin + 7 * w
        Dim Left9 As Single = LeftMargin + 8 * w
        Dim Left10 As Single = LeftMargin + 9 * w

        Dim stPrintFont As System.Drawing.Font
        Dim stPrintBoldFont As System.Drawing.Font
        Dim stFontHeight As Single

        Dim rectPrintArea As RectangleF
        Dim sizePrintArea As SizeF
        Dim bPrintingStartedOnNewPage As Boolean
        ' Static, so the next row to print survives between PrintPage calls; it is reset to 0 only
        ' when the summary page is drawn.
        Static lngPrintStartPosition As Integer

        Dim X1 As Double
        Dim X2 As Double
        Dim X3 As Double
        Dim X4 As Double
        Dim iStart As Short, iEnd As Short
        Dim lngLoop As Integer
        Dim yPosition As Single

        stPrintFont = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Regular)
        stPrintBoldFont = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Bold)
        ' Every y step below is one line height of this font, measured for the printer's Graphics.
        stFontHeight = stPrintFont.GetHeight(e.Graphics)

        ' set the area over which to print the document (with whitespace around the area)
        sizePrintArea = New Drawing.SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        rectPrintArea = New RectangleF()

        ' mPageNumber is 0 only after ResetPageCounters, so each print run starts with the summary
        ' page.
        If mPageNumber = 0 Then
            lngPrintStartPosition = 0
            ' The shared header routine reports whether printing began; on False the fonts are
            ' freed and HasMorePages stays False, which ends the run.
            bPrintingStartedOnNewPage = General1.PrintCalcSheetHeaderNET(ROARK1.RegisteredUser, e, False)
            If bPrintingStartedOnNewPage Then
                yPosition = 180.0#
            Else
                stPrintFont.Dispose() : stPrintBoldFont.Dispose()
                Exit Sub
            End If
            e.Graphics.DrawString("Calculate von Mises stresses in tubular", stPrintBoldFont, System.Drawing.Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + 3 * stFontHeight

            ' The section picture goes at a fixed spot and size to the right of the text, taken
            ' from one of two other forms depending on A_2D.
            rectPrintArea.X = 525 : rectPrintArea.Y = 210
            rectPrintArea.Width = 150 : rectPrintArea.Height = 150
            If (A_2D) Then
                e.Graphics.DrawImage(frm_section.Pic_draw.Image, rectPrintArea)
            Else
                e.Graphics.DrawImage(frm_geometry.Pic_draw.Image, rectPrintArea)
            End If

            e.Graphics.DrawString("Tubular properties  (mm)", stPrintBoldFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            If True = opt_Inner.Checked Then
                e.Graphics.DrawString(" tubular is part of inner flange", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            Else
                e.Graphics.DrawString(" tubular is part of outer flange", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            End If
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString(" diameter = " & Format(2.0# * R_tube, "0.0"), stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString(" tw       = " & Format(T_tube, "0.0"), stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight

            e.Graphics.DrawString(" area     = " & Format(A_tube, "0,0.0"), stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString(" I (y,z)  = " & Format(I_tube, "0,0.0e-00"), stPrintFont, Brushes.Black, LeftMargin, yPosition)
            ' Five lines of gap leave room before the load block below.
            yPosition = yPosition + 5 * stFontHeight

            e.Graphics.DrawString("Tubular loads", stPrintBoldFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            ' Forces sit at the left margin and moments at Left5, giving two columns of three
            ' lines.
            e.Graphics.DrawString("Fx = " & Format(Fx_vm, "0.0"), stPrintFont, Brushes.Black, LeftMargin, yPosition)
            e.Graphics.DrawString("Mx = " & Format(Mx_vm, "0.0"), stPrintFont, Brushes.Black, Left5, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("Vy = " & Format(Vy_vm, "0.0"), stPrintFont, Brushes.Black, LeftMargin, yPosition)
            e.Graphics.DrawString("My = " & Format(My_vm, "0.0"), stPrintFont, Brushes.Black, Left5, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("Vz = " & Format(Vz_vm, "0.0"), stPrintFont, Brushes.Black, LeftMargin, yPosition)
            e.Graphics.DrawString("Mz = " & Format(Mz_vm, "0.0"), stPrintFont, Brushes.Black, Left5, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("Angle between ring 0-180 (deg) axis and " & _
                "tubular Y-Y axis :", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            ' theta_vm is stored in radians and printed in degrees, so 1.5708 prints as 90.0.
            e.Graphics.DrawString(mchrTheta & " = " & Format(theta_vm * 180 / mPi, "0.0") & "  deg", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight

            e.Graphics.DrawString("Stresses", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("f1 = combination of axial and bending stresses from ring analysis", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("f2 = combination of axial and bending stresses in tubular (P/A, M/Z)", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("f3 = shear in tubular from torsion (Mx) and shears, Vy and Vz.", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("von Mises ={ f1^2 - f1.f2 + f2^2 + 3.f3^2 }^0.5", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + 2 * stFontHeight

            ' The same peak as the on-screen label, here in bold.
            e.Graphics.DrawString("Maximum stress  (MPa) = " & Format(max_f_vm, "0.00"), stPrintBoldFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight

            ' Advancing the page number and setting HasMorePages makes the next call draw the
            ' table.
            mPageNumber = mPageNumber + 1
            e.HasMorePages = True
        Else
            ' Each table page gets the continuation header and repeats the column headings.
            General1.PrintCalcSheetContinuationHeaderNET(e, False)
            yPosition = 180
            e.Graphics.DrawString("Stresses in tubular (MPa)", stPrintBoldFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("Stresses  (tension =+ve)", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("Angle is measured clockwise from 12 o'clock (up the page)", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            yPosition = yPosition + stFontHeight
            e.Graphics.DrawString("Angle", stPrintFont, Brushes.Black, LeftMargin, yPosition)
            e.Graphics.DrawString("f1", stPrintFont, Brushes.Black, Left3, yPosition)
            e.Graphics.DrawString("f2", stPrintFont, Brushes.Black, Left5, yPosition)
            e.Graphics.DrawString("f3", stPrintFont, Brushes.Black, Left7, yPosition)
            e.Graphics.DrawString("von Mises", stPrintFont, Brushes.Black, Left9, yPosition)
            yPosition = yPosition + stFontHeight
            ' units are MPa
            If A_2D Then
                ' The 2D arrays start at slot 1, so a start position of 0 from the first page is
                ' raised to 1.
                If lngPrintStartPosition < 1 Then
                    iStart = 1
                Else
                    iStart = lngPrintStartPosition
                End If
                iEnd = no_points
            Else
                iStart = lngPrintStartPosition
                iEnd = no_points - 1
            End If
            ' Rows are drawn until the last point or until the page fills, whichever comes first.
            For lngLoop = iStart To iEnd
                X1 = Len(Format(f1_vm(lngLoop), "0.00"))
                X2 = Len(Format(f2_vm(lngLoop), "0.00"))
                X3 = Len(Format(f3_vm(lngLoop), "0.00"))
                X4 = Len(Format(f_vm(lngLoop), "0.00"))
                If A_2D Then
                    ' 2D slot i holds the point at angle (i−1)·step_phase, so slot 1 prints as 0°.
                    e.Graphics.DrawString(Format((lngLoop - 1) * step_phase * 180 / mPi, "##0"), stPrintFont, Brushes.Black, LeftMargin, yPosition)
                Else
                    e.Graphics.DrawString(Format(lngLoop * step_phase * 180 / mPi, "##0"), stPrintFont, Brushes.Black, LeftMargin, yPosition)
                End If
                e.Graphics.DrawString(Format(f1_vm(lngLoop), "###0.0"), stPrintFont, Brushes.Black, Left3, yPosition)
                e.Graphics.DrawString(Format(f2_vm(lngLoop), "###0.0"), stPrintFont, Brushes.Black, Left5, yPosition)
                e.Graphics.DrawString(Format(f3_vm(lngLoop), "###0.0"), stPrintFont, Brushes.Black, Left7, yPosition)
                e.Graphics.DrawString(Format(f_vm(lngLoop), "###0.0"), stPrintFont, Brushes.Black, Left9, yPosition)
                yPosition = yPosition + stFontHeight
                ' Breaking at 90 % of the bottom margin leaves space under the last row. The next
                ' index is saved so the following page carries on without repeating or skipping a
                ' row.
                If (yPosition >= (e.MarginBounds.Bottom * 0.9)) Then
                    e.HasMorePages = True
                    lngPrintStartPosition = lngLoop + 1
                    mPageCount = mPageCount + 1
                    stPrintFont.Dispose() : stPrintBoldFont.Dispose()
                    Exit Sub
                End If
            Next lngLoop
            ' Reached only when the loop finished every point, so this is the last page.
            e.HasMorePages = False
        End If
        stPrintFont.Dispose() : stPrintBoldFont.Dispose()

    End Sub
    ''' <summary>
    ''' Each box's text goes into its field on every change. Val reads the leading numeric part of
    ''' the text and gives 0 for empty or non-numeric text, so a blank box counts as zero.
    ''' </summary>
    Private Sub txt_input(ByVal index As Short)
        ' convert text to degrees
        Select Case index
            Case 0
                ' The angle is typed in degrees and stored in radians; 90 becomes 1.5708.
                theta_vm = Val(txt_input0.Text) * mPi / 180.0#
            Case 1
                Fx_vm = Val(txt_input1.Text)
            Case 2
                Vy_vm = Val(txt_input2.Text)
            Case 3
                Vz_vm = Val(txt_input3.Text)
            Case 4
                Mx_vm = Val(txt_input4.Text)
            Case 5
                My_vm = Val(txt_input5.Text)
            Case 6
                Mz_vm = Val(txt_input6.Text)
        End Select

    End Sub
    ''' <summary>
    ''' Builds the same report as the printed pages in a new Word document made from the toolkit.dot
    ''' template in the program folder. Text is typed at the selection, with the table after a
    ''' break.
    ''' </summary>
    Private Sub mPrintOutputWord()
        Dim bUserCancelled As Boolean

        'dim and set a reference to Microsoft Word.
        mobjWord = CreateObject("Word.application", "")

        ' Showing the application lets the user watch the report build and keep the document
        ' afterwards.
        If Not mobjWord Is Nothing Then
            mobjWord.Visible = True
        End If
        mobjDoc = mobjWord.Documents.Add(My.Application.Info.DirectoryPath & "\toolkit.dot")
        ' The header routine sets bUserCancelled when its file dialog is cancelled; the new
        ' document is then closed without output.
        General1.PrintCalcSheetHeaderMSWord(mobjWord, ROARK1.RegisteredUser, bUserCancelled, Footer1, Footer2, Footer3, "")

        If bUserCancelled Then
            'User pressed cancel in file dialog, exit this routine
            mobjDoc.Close()
            mobjDoc = Nothing
            Exit Sub
        End If

        If IsNothing(gcRing.OuterRadius) Then
            MsgBox("There are no results to print.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim k As Short
        Dim j As Short
        Dim i As Short
        Dim X1, X2, X3, X4 As Double
        ' j..k is the same index range calc_stresses_vm filled: 1..no_points for 2D and
        ' 0..no_points-1 for 3D.
        If A_2D Then
            j = 1
            k = no_points
        Else
            j = 0
            k = no_points - 1
        End If

        With mobjWord.Selection
            ' Tab stops are cleared and set again before each block, so each block's columns line
            ' up only with its own stops.
            .Paragraphs(1).tabstops.clearall()

            .font.Name = "arial"
            .font.SIZE = 10

            .typetext(vbNewLine)
            .font.Bold = True
            .typetext("Calculate von Mises stresses in tubular" & vbNewLine & vbNewLine)
            .font.Bold = False
            .typetext(vbNewLine)
            .typetext(vbNewLine)
            .typetext("Definition diagram" & vbNewLine)
            .typetext(vbNewLine)

            ' The diagram is pasted through the system clipboard, so anything the user had copied
            ' there is replaced.
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetImage(Image1.Image)

            .Paste()

            .typetext(vbNewLine)
            .typetext(vbNewLine)

            .Paragraphs(1).tabstops.clearall()
            .Paragraphs.tabstops.Add(position:=75)
            .font.Bold = True
            .typetext("Tubular properties  (mm)" & vbNewLine)
            .font.Bold = False

            If True = opt_Inner.Checked Then
                .typetext(" tubular is part of inner flange" & vbNewLine)
            Else
                .typetext(" tubular is part of outer flange" & vbNewLine)
            End If
            .typetext(" diameter" & vbTab & " = " & Format(2.0# * R_tube, "0.0") & vbNewLine)
            .typetext(" tw      " & vbTab & " = " & Format(T_tube, "0.0") & vbNewLine)
            .typetext(" area    " & vbTab & " = " & Format(A_tube, "0,0.0") & vbNewLine)
            .typetext(" I (y,z) " & vbTab & " = " & Format(I_tube, "0,0.0e-00") & vbNewLine)

            .typetext(vbNewLine)

            .Paragraphs(1).tabstops.clearall()
            .Paragraphs.tabstops.Add(position:=100)
            .font.Bold = True
            .typetext("Tubular loads" & vbNewLine)
            .font.Bold = False
            ' One tab between force and moment lines them up at the single stop set just above.
            .typetext("Fx = " & Format(Fx_vm, "0.0") & vbTab & "Mx = " & Format(Mx_vm, "0.0") & vbNewLine)
            .typetext("Vy = " & Format(Vy_vm, "0.0") & vbTab & "My = " & Format(My_vm, "0.0") & vbNewLine)
            .typetext("Vz = " & Format(Vz_vm, "0.0") & vbTab & "Mz = " & Format(Mz_vm, "0.0") & vbNewLine)
            .typetext("Angle between ring 0-180 (deg) axis and " & _
                "tubular Y-Y axis :" & vbNewLine)
            ' Printed in degrees, converted from the stored radians the same way as on the paper
            ' report.
            .typetext(mchrTheta & " = " & Format(theta_vm * 180 / mPi, "0.0") & "  deg" & vbNewLine)

            .typetext(vbNewLine)
            .typetext("Stresses" & vbNewLine)
            .typetext("f1 = combination of axial and bending stresses from ring analysis" & vbNewLine)
            .typetext("f2 = combination of axial and bending stresses in tubular (P/A,M/Z)" & vbNewLine)
            .typetext("f3 = shear in tubular from torsion (Mx) and shears, Vy and Vz." & vbNewLine)
            .typetext("von Mises ={ f1^2 - f1.f2 + f2^2 + 3.f3^2 }^0.5" & vbNewLine)
            .typetext(vbNewLine)
            .font.Bold = True
            .typetext("Maximum stress  (MPa) = " & Format(max_f_vm, "0.00") & vbNewLine)
            .font.Bold = False
            'tab is not required with tab stops defined

            .typetext(vbNewLine)
            .typetext(vbNewLine)

            .InsertBreak(Type:=7)
            .Paragraphs(1).tabstops.clearall()
            ' Four stops give five columns for angle, f1, f2, f3 and von Mises, matching the
            ' heading typed below.
            .Paragraphs.tabstops.Add(position:=50)
            .Paragraphs.tabstops.Add(position:=100)
            .Paragraphs.tabstops.Add(position:=150)
            .Paragraphs.tabstops.Add(position:=200)

            .font.Bold = True
            .typetext("Stresses in tubular (MPa)" & vbNewLine)
            .font.Bold = False
            .typetext("Stresses  (tension =+ve)" & vbNewLine)
            .typetext("Angle is measured clockwise from 12 o'clock (up the page)" & vbNewLine)
            .typetext("Angle" & vbTab & "f1" & vbTab & "f2" & vbTab & "f3" & vbTab & "Von Mises" & vbNewLine)
            ' Each row starts with a new line, so the heading line above ends without an extra
            ' blank row.
            For i = j To k
                X1 = Len(Format(f1_vm(i), "0.00"))
                X2 = Len(Format(f2_vm(i), "0.00"))
                X3 = Len(Format(f3_vm(i), "0.00"))
                X4 = Len(Format(f_vm(i), "0.00"))
                .typetext(vbNewLine)
                If A_2D Then
                    ' As on paper, 2D slot i prints the angle (i−1)·step_phase so both layouts
                    ' start at 0°.
                    .typetext(Format((i - 1) * step_phase * 180 / mPi, "##0") & vbTab)
                Else
                    .typetext(Format(i * step_phase * 180 / mPi, "##0") & vbTab)
                End If
                .typetext(Format(f1_vm(i), "###0.0") & vbTab)
                .typetext(Format(f2_vm(i), "###0.0") & vbTab)
                .typetext(Format(f3_vm(i), "###0.0") & vbTab)
                .typetext(Format(f_vm(i), "###0.0"))

            Next i
        End With
    End Sub

    ''' <summary>
    ''' Enter, Leave and KeyPress for all seven input boxes go to the same shared routines, so every
    ''' box behaves alike.
    ''' </summary>
    Private Sub txt_input0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input0.Enter
        General1.Got_focus_txt(txt_input0)
    End Sub

    Private Sub txt_input0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input0.Leave
        General1.Lost_focus_txt(txt_input0)
    End Sub
    Private Sub txt_input0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_input0.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' TextChanged keeps the matching field in step with the box, so the enter button always
    ''' computes from what is shown.
    ''' </summary>
    Private Sub txt_input0_TextChanged() Handles txt_input0.TextChanged
        txt_input(0)
    End Sub
    Private Sub txt_input1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input1.Enter
        General1.Got_focus_txt(txt_input1)
    End Sub

    Private Sub txt_input1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input1.Leave
        General1.Lost_focus_txt(txt_input1)
    End Sub
    Private Sub txt_input1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_input1.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    Private Sub txt_input1_TextChanged() Handles txt_input1.TextChanged
        txt_input(1)
    End Sub
    Private Sub txt_input2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input2.Enter
        General1.Got_focus_txt(txt_input2)
    End Sub

    Private Sub txt_input2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input2.Leave
        General1.Lost_focus_txt(txt_input2)
    End Sub
    Private Sub txt_input2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_input2.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txt_input2_TextChanged() Handles txt_input2.TextChanged
        txt_input(2)
    End Sub
    Private Sub txt_input3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input3.Enter
        General1.Got_focus_txt(txt_input3)
    End Sub

    Private Sub txt_input3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input3.Leave
        General1.Lost_focus_txt(txt_input3)
    End Sub
    Private Sub txt_input3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_input3.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    Private Sub txt_input3_TextChanged() Handles txt_input3.TextChanged
        txt_input(3)
    End Sub
    Private Sub txt_input4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input4.Enter
        General1.Got_focus_txt(txt_input4)
    End Sub

    Private Sub txt_input4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input4.Leave
        General1.Lost_focus_txt(txt_input4)
    End Sub
    Private Sub txt_input4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_input4.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    Private Sub txt_input4_TextChanged() Handles txt_input4.TextChanged
        txt_input(4)
    End Sub
    Private Sub txt_input5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input5.Enter
        General1.Got_focus_txt(txt_input5)
    End Sub

    Private Sub txt_input5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input5.Leave
        General1.Lost_focus_txt(txt_input5)
    End Sub
    Private Sub txt_input5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_input5.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txt_input5_TextChanged() Handles txt_input5.TextChanged
        txt_input(5)
    End Sub
    Private Sub txt_input6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input6.Enter
        General1.Got_focus_txt(txt_input6)
    End Sub

    Private Sub txt_input6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_input6.Leave
        General1.Lost_focus_txt(txt_input6)
    End Sub
    Private Sub txt_input6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_input6.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    Private Sub txt_input6_TextChanged() Handles txt_input6.TextChanged
        txt_input(6)
    End Sub
    ''' <summary>
    ''' Clears any old warning, then shows a red warning and stops if no calculation has run yet.
    ''' </summary>
    Private Sub mnuPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrinter.Click
        ' Print to paper printer

        DisplayWarning(Me.lbl_error, "CLEAR")
        If Not mHaveResults Then
            DisplayWarning(Me.lbl_error, "No results generated yet.")
            Exit Sub
        End If
        If Not mHaveResults Then
            MsgBox("There are no stresses to print.", MsgBoxStyle.Information, "ERROR")
            Exit Sub
        End If

        ' False sends the pages straight to the printer chosen in the dialog.
        PrintOutputReport(False)

    End Sub
    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        ' Print Preview print output

        DisplayWarning(Me.lbl_error, "CLEAR")
        If Not mHaveResults Then
            DisplayWarning(Me.lbl_error, "No results generated yet.")
            Exit Sub
        End If
        If Not mHaveResults Then
            MsgBox("There are no stresses to print.", MsgBoxStyle.Information, "ERROR")
            Exit Sub
        End If

        ' True opens the pages in a maximised preview window instead of printing.
        PrintOutputReport(True)

    End Sub
    Private Sub ToMSWordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToMSWordToolStripMenuItem.Click
        ' Print output to MS Word

        DisplayWarning(Me.lbl_error, "CLEAR")
        If Not mHaveResults Then
            DisplayWarning(Me.lbl_error, "No results generated yet.")
            Exit Sub
        End If
        If Not mHaveResults Then
            MsgBox("There are no stresses to print.", MsgBoxStyle.Information, "ERROR")
            Exit Sub
        End If

        ' Runs only after a calculation has set mHaveResults, so the Word report has values to
        ' show.
        mPrintOutputWord()
    End Sub
    ''' <summary>
    ''' Hides like the return button, so the form's inputs and results stay available.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Hide()
    End Sub
End Class
