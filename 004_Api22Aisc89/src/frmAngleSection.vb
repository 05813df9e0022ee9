' A Windows form for checking a single angle section under one of two design methods. It collects
' loads, effective lengths and steel data, then shows the results in three ways: on screen, on a
' printed calculation sheet and in a text viewer. Input boxes 0 to 10 and the two unit option
' buttons each pass their events to shared handlers, either by index or by control, so every box
' behaves alike. The print page handler reads the private fields and properties of mS and mA, so
' these must hold values before a print or preview is started. Two flags choose between the ASD
' and LRFD wording in the printed and help text.
Partial Friend Class frmAngleSection
    Inherits System.Windows.Forms.Form

    Private mA As CAngleCodeCheck
    Private mS As cSectionAngle
    ''' <summary>
    ''' Design method flags. The printed title, the results block and the help text test only the
    ''' WSD flag, while the picture placement in the print tests only the LRFD flag.
    ''' </summary>
    Private mCodeCheckToAISC_WSD As Boolean
    Private mCodeCheckToAISC_LRFD As Boolean
    ''' <summary>
    ''' The grade is printed only when mUserSetFy is False; mFy is printed in both cases.
    ''' </summary>
    Private mGrade As String
    Private mFy As Single
    ''' <summary>
    ''' These are printed as Lw, Lb and Lz. mLu is divided by ruu and mLv by rvv to give the printed
    ''' slenderness ratios.
    ''' </summary>
    Private mLu As Single
    Private mLb As Single
    Private mLv As Single
    ''' <summary>
    ''' Design loads are printed with two decimals under kN and kN-m headings when mUnits is "UK",
    ''' and under kip and kip-in headings otherwise.
    ''' </summary>
    Private mMy As Double
    Private mPax As Double
    Private mMx As Double
    Private mFv As Double
    ''' <summary>
    ''' Only the exact value "UK" selects metric unit labels and the kg/m weight; any other value
    ''' gives imperial labels and lb/ft.
    ''' </summary>
    Private mUnits As String

    ''' <summary>
    ''' Used to turn mS.theta from radians into degrees for the print; with this value, 0.7854 rad
    ''' prints as 45.00.
    ''' </summary>
    Const mPi As Double = 3.1416

    ''' <summary>
    ''' Chooses the Section data layout in the print: Fy alone when True, or grade plus Fy when
    ''' False.
    ''' </summary>
    Private mUserSetFy As Boolean

    Private mAppVersionDate As String
    Private mRegisteredUser As String

    Private mAppName As String
    Private mAppVersion As String
    Private mAppAboutMessage As String

#Region "Printing"

    ''' <summary>
    ''' Draws the whole calculation sheet on one page. It places a header, then the loads, the
    ''' principal-axis moments, the lengths, the section properties and the section moduli at points
    ''' 1 to 3. After that come the method-specific results, the section picture and a three-line
    ''' footer. Positions come from a running y and ten equal columns across the margin width.
    ''' </summary>
    Private Sub PrintCommonNET(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim y As Single
        Dim LineHeightNormal As Single
        Dim FontSMALL As Font
        Dim FontTITLE As Font
        Dim Units1 As String
        Dim U1 As String
        Dim U2 As String
        Dim U3 As String
        Dim Fy_units As String
        Dim weight As String
        Dim colUnits As Integer
        Dim HeaderOK As Boolean

        Dim x1 As Integer
        Dim x2 As Single
        Dim x3 As Single
        Dim x4 As Single
        Dim x5 As Single
        Dim x6 As Single
        Dim x7 As Single
        Dim x8 As Single
        Dim x9 As Single
        Dim x10 As Single

        ' If the shared header routine reports failure, the page is left without any of this
        ' form's content.
        HeaderOK = PrintCalcSheetHeaderNET(mRegisteredUser, e, False)

        ' The body starts at a fixed 180 units down the page, leaving room for the header above
        ' it.
        If HeaderOK = True Then
            y = 180
        Else
            Exit Sub
        End If

        ' The weight uses the area in the chosen units. Metric: 1000 mm2 / 1,000,000 × 7850 =
        ' 7.85, printed as "8" kg/m. Imperial: 3 in2 / 144 × 7.85 × 62.5 ≈ 10.2, printed as "10"
        ' lb/ft. The "0" format rounds to whole numbers.
        If mUnits = "UK" Then
            Units1 = "mm"
            U1 = "mm2"
            U2 = "mm3"
            U3 = "mm4"
            Fy_units = " MPa"
            weight = "w = " & Format(mS.Area / (1000 * 1000) * 7850, "0") & " kg/m"
        Else
            Units1 = "in"
            U1 = "in2"
            U2 = "in3"
            U3 = "in4"
            Fy_units = " ksi"
            weight = "w = " & Format(mS.Area / (144) * 7.85 * 62.5, "0") & " lb/ft"
        End If

        ' The margin width is split into ten columns, and the Integer assignment rounds the width.
        ' For example, a width of 650 with margin X 100 gives colUnits 65, x3 = 230 and x10 = 685.
        colUnits = e.MarginBounds.Width / 10
        x1 = e.MarginBounds.X
        x2 = x1 + colUnits
        x3 = x1 + 2 * colUnits
        x4 = x1 + 3 * colUnits
        x5 = x1 + 4 * colUnits
        x6 = x1 + 5 * colUnits

        x7 = x1 + 6 * colUnits
        x8 = x1 + 7 * colUnits
        x9 = x1 + 8 * colUnits
        x10 = x1 + 9 * colUnits

        ' The fonts are created for each page and disposed at the end of this handler. The line
        ' height for the small font sets every vertical step.
        FontSMALL = New Font("Courier New", 10, FontStyle.Regular)
        FontTITLE = New Font("Courier New", 10, FontStyle.Bold)
        LineHeightNormal = FontSMALL.GetHeight(e.Graphics)
        ' Any state where the WSD flag is False prints the LRFD title.
        If mCodeCheckToAISC_WSD = True Then
            e.Graphics.DrawString("Code check single angle to AISC ASD  : 1989", FontTITLE, Brushes.Black, x1, y)
        Else
            e.Graphics.DrawString("Code check single angle to AISC LRFD Single angles : 2000", FontTITLE, Brushes.Black, x1, y)
        End If
        y = y + 2 * LineHeightNormal
        e.Graphics.DrawString("Design loads", FontTITLE, Brushes.Black, x1, y)

        If mUnits = "UK" Then
            e.Graphics.DrawString("kN", FontSMALL, Brushes.Black, x3, y)
            e.Graphics.DrawString("kN-m", FontSMALL, Brushes.Black, x7, y)
        Else
            e.Graphics.DrawString("kip", FontSMALL, Brushes.Black, x3, y)
            e.Graphics.DrawString("kip-in", FontSMALL, Brushes.Black, x7, y)
        End If
        y = y + LineHeightNormal
        e.Graphics.DrawString("Axial load (Fx) = " & Format(mPax, "##,##0.00"), FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString("Moment x-x (Mx) = " & Format(mMx, "##,##0.00"), FontSMALL, Brushes.Black, x6, y)
        y = y + LineHeightNormal
        e.Graphics.DrawString("Shear load  (y) = " & Format(mFv, "##,##0.00"), FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString("Moment y-y (My) = " & Format(mMy, "##,##0.00"), FontSMALL, Brushes.Black, x6, y)

        y = y + 2 * LineHeightNormal
        ' The moments shown next are Mw-w and Mz-z, read from mA as Muu and Mvv. They are printed
        ' beside theta so the geometric-to-principal resolution can be followed on the sheet.
        e.Graphics.DrawString("Moments resolved about principal axes." & "     Theta = " & Format(mS.theta * 180 / mPi, "0.00"), FontSMALL, Brushes.Black, x1, y)
        y = y + LineHeightNormal
        e.Graphics.DrawString("Mw-w = " & Format(mA.Muu, "##,##0.00"), FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString("Mz-z = " & Format(mA.Mvv, "##,##0.00"), FontSMALL, Brushes.Black, x5, y)

        y = y + 2 * LineHeightNormal
        e.Graphics.DrawString("Effective lengths", FontTITLE, Brushes.Black, x1, y)
        y = y + LineHeightNormal
        ' The lengths are joined to the text with default number formatting, so they print with
        ' whatever decimals they hold.
        e.Graphics.DrawString("Lb = " & mLb, FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString("Lw = " & mLu, FontSMALL, Brushes.Black, x3, y)
        e.Graphics.DrawString("Lz = " & mLv, FontSMALL, Brushes.Black, x5, y)

        y = y + 2 * LineHeightNormal
        e.Graphics.DrawString("Section data", FontTITLE, Brushes.Black, x1, y)
        y = y + LineHeightNormal
        ' With a user-set Fy, the yield value takes column x5. Otherwise the grade sits at x5 and
        ' Fy moves to x7.
        If mUserSetFy = True Then
            e.Graphics.DrawString(mS.ID, FontSMALL, Brushes.Black, x1, y)
            e.Graphics.DrawString("Fy =" & mFy & " " & Fy_units, FontSMALL, Brushes.Black, x5, y)
        Else
            e.Graphics.DrawString(mS.ID, FontSMALL, Brushes.Black, x1, y)
            e.Graphics.DrawString("Grade " & mGrade, FontSMALL, Brushes.Black, x5, y)
            e.Graphics.DrawString("Fy =" & mFy & " " & Fy_units, FontSMALL, Brushes.Black, x7, y)
        End If

        y = y + LineHeightNormal
        e.Graphics.DrawString("D    = " & Format(mS.Depth, "0.00"), FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString("B  = " & Format(mS.Breadth, "0.00"), FontSMALL, Brushes.Black, x3, y)
        e.Graphics.DrawString("tw = " & Format(mS.thickness, "0.00"), FontSMALL, Brushes.Black, x5, y)
        e.Graphics.DrawString("Area = " & Format(mS.Area, "#,0.000") & "   " & U1, FontSMALL, Brushes.Black, x7, y)
        y = y + LineHeightNormal
        e.Graphics.DrawString("Iw   = " & Format(mS.Iuu, "0.000"), FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString("Iz  = " & Format(mS.Ivv, "0.000") & "    " & U3, FontSMALL, Brushes.Black, x5, y)
        y = y + LineHeightNormal
        e.Graphics.DrawString("rw   = " & Format(mS.ruu, "0.00"), FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString("rz  = " & Format(mS.rvv, "0.00") & "    " & Units1, FontSMALL, Brushes.Black, x5, y)
        y = y + LineHeightNormal
        ' These are slenderness ratios: for example, Lw = 100 with rw = 2.00 prints 50.00.
        e.Graphics.DrawString("Lw/rw = " & Format(mLu / mS.ruu, "0.00"), FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString("Lz/rz = " & Format(mLv / mS.rvv, "0.00"), FontSMALL, Brushes.Black, x5, y)

        y = y + 2 * LineHeightNormal
        e.Graphics.DrawString("Points", FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString("1", FontSMALL, Brushes.Black, x3, y)
        e.Graphics.DrawString("2", FontSMALL, Brushes.Black, x5, y)
        e.Graphics.DrawString("3", FontSMALL, Brushes.Black, x7, y)
        y = y + LineHeightNormal
        ' For an equal-leg angle, only two Sw values are printed, for points 1 and 2. An unequal
        ' angle also prints the point 3 value. Sz always prints all three.
        If mS.Depth = mS.Breadth Then
            e.Graphics.DrawString("Sw", FontSMALL, Brushes.Black, x1, y)
            e.Graphics.DrawString(Format(mS.Zuu1, "#,0.000"), FontSMALL, Brushes.Black, x3, y)
            e.Graphics.DrawString(Format(mS.Zuu2, "#,0.000"), FontSMALL, Brushes.Black, x5, y)
            e.Graphics.DrawString(U2, FontSMALL, Brushes.Black, x8, y)
        Else
            e.Graphics.DrawString("Sw", FontSMALL, Brushes.Black, x1, y)
            e.Graphics.DrawString(Format(mS.Zuu1, "#,0.000"), FontSMALL, Brushes.Black, x3, y)
            e.Graphics.DrawString(Format(mS.Zuu2, "#,0.000"), FontSMALL, Brushes.Black, x5, y)
            e.Graphics.DrawString(Format(mS.Zuu3, "#,0.000"), FontSMALL, Brushes.Black, x7, y)
            e.Graphics.DrawString(U2, FontSMALL, Brushes.Black, x8, y)
        End If
        y = y + LineHeightNormal
        e.Graphics.DrawString("Sz", FontSMALL, Brushes.Black, x1, y)
        e.Graphics.DrawString(Format(mS.Zvv1, "#,0.000"), FontSMALL, Brushes.Black, x3, y)
        e.Graphics.DrawString(Format(mS.Zvv2, "#,0.000"), FontSMALL, Brushes.Black, x5, y)
        e.Graphics.DrawString(Format(mS.Zvv3, "#,0.000"), FontSMALL, Brushes.Black, x7, y)
        e.Graphics.DrawString(U2, FontSMALL, Brushes.Black, x8, y)

        y = y + 2 * LineHeightNormal

        ' The results block starts at the current y and follows the same WSD flag as the title.
        If mCodeCheckToAISC_WSD = True Then
            PrintOutput_WSD(y, e)
        Else
            PrintOutput_LRFD(y, e)
        End If

        y = y + 2 * LineHeightNormal
        ' Under LRFD the picture is drawn at x6 at the running y. Otherwise it sits at x8, halfway
        ' down the margin area, so it does not depend on the length of the results block.
        If mCodeCheckToAISC_LRFD = True Then
            e.Graphics.DrawImage(picSection.Image, x6, y)
        Else
            e.Graphics.DrawImage(picSection.Image, x8, CInt(0.5 * e.MarginBounds.Height))
        End If

        ' The footer is anchored four lines above the bottom margin, whatever the length of the
        ' body. Its three lines fill the lowest three of those four steps.
        y = e.MarginBounds.Bottom - 4 * LineHeightNormal

        e.Graphics.DrawString(Footer1, FontSMALL, Brushes.Black, x1, y) : y = y + LineHeightNormal
        e.Graphics.DrawString(Footer2, FontSMALL, Brushes.Black, x1, y) : y = y + LineHeightNormal
        e.Graphics.DrawString(Footer3, FontSMALL, Brushes.Black, x1, y)
        FontSMALL.Dispose()
        FontTITLE.Dispose()

    End Sub

#End Region

    ''' <summary>
    ''' Shows a message in the error label. The word CLEAR, in any case, resets it.
    ''' </summary>
    Private Sub DisplayError(ByRef t As String)

        ' Clearing restores the background and empties the text but leaves Visible and ForeColor
        ' as they were, so the next error only needs to set them again.
        If UCase(t) = "CLEAR" Then
            lblError.BackColor = System.Drawing.SystemColors.Control
            lblError.Text = ""
        Else
            lblError.Visible = True
            lblError.BackColor = System.Drawing.Color.Red
            lblError.ForeColor = System.Drawing.Color.White
            lblError.Text = t

        End If

    End Sub

    ''' <summary>
    ''' Builds the help text. Only the first paragraph depends on the WSD flag; the notes on
    ''' geometric-axis input and on points 1 and 2 are shared.
    ''' </summary>
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click

        Dim s As String

        If mCodeCheckToAISC_WSD = True Then
            s = "This program checks single angle sections" & vbNewLine
            s = s & "to the requirements of AISC - WSD 9th Ed." & vbNewLine
            s = s & "Allowable bending stress in section 5 are " & vbNewLine
            s = s & "calculated using section 5.3 Bending about" & vbNewLine
            s = s & "Principal Axes." & vbNewLine & vbNewLine
        Else
            s = "This program checks single angle sections" & vbNewLine
            s = s & "to the requirements of AISC - LRFD Nov 2000." & vbNewLine
            s = s & "The moment capacities of section 5 are " & vbNewLine
            s = s & "calculated using section 5.3 Bending about" & vbNewLine
            s = s & "Principal Axes." & vbNewLine & vbNewLine
        End If

        s = s & "Moments are input as about the geometric axes x-x" & vbNewLine
        s = s & "and y-y." & vbNewLine
        s = s & "The program resolves these to be about the " & vbNewLine
        s = s & "principal axes and code checks the section" & vbNewLine
        s = s & "about these axes." & vbNewLine & vbNewLine
        s = s & "The points 1 and 2 are the tips of the long " & vbNewLine
        s = s & "and short legs respectively." & vbNewLine & vbNewLine
        MsgBox(s, MsgBoxStyle.Information, "Program help")

    End Sub

    ''' <summary>
    ''' Printing and preview share one routine; the argument is False to print directly and True to
    ''' show a preview.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        PrintOutputNET(False)

    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click

        PrintOutputNET(True)

    End Sub

    ''' <summary>
    ''' Both unit buttons route to one handler with their index, 0 or 1. CheckedChanged fires for
    ''' the button being cleared as well as the one being set.
    ''' </summary>
    Private Sub optUnits_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUnits_0.CheckedChanged
        optUnits_CheckedChanged(0)
    End Sub

    Private Sub optUnits_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUnits_1.CheckedChanged
        optUnits_CheckedChanged(1)
    End Sub

    ''' <summary>
    ''' Each input box from 0 to 10 wires the same four events. Enter and Leave pass the control
    ''' itself, KeyPress passes the key event arguments, and TextChanged passes the box index. A new
    ''' box needs all four handlers to match the others.
    ''' </summary>
    Private Sub txtInput_0_Enter() Handles txtInput_0.Enter
        Got_focus_txt(txtInput_0)
    End Sub

    Private Sub txtInput_0_Leave() Handles txtInput_0.Leave
        Lost_focus_txt(txtInput_0)
    End Sub
    ''' <summary>
    ''' Key handling for every box goes through the same shared routine, so changes there affect all
    ''' eleven inputs.
    ''' </summary>
    Private Sub txtInput_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_0_TextChanged() Handles txtInput_0.TextChanged
        txtInput_TextChanged(0)
    End Sub

    Private Sub txtInput_1_Enter() Handles txtInput_1.Enter
        Got_focus_txt(txtInput_1)
    End Sub

    Private Sub txtInput_1_Leave() Handles txtInput_1.Leave
        Lost_focus_txt(txtInput_1)
    End Sub

    Private Sub txtInput_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_1.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_1_TextChanged() Handles txtInput_1.TextChanged
        txtInput_TextChanged(1)
    End Sub
    Private Sub txtInput_2_Enter() Handles txtInput_2.Enter
        Got_focus_txt(txtInput_2)
    End Sub

    Private Sub txtInput_2_Leave() Handles txtInput_2.Leave
        Lost_focus_txt(txtInput_2)
    End Sub

    Private Sub txtInput_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_2.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_2_TextChanged() Handles txtInput_2.TextChanged
        txtInput_TextChanged(2)
    End Sub

    Private Sub txtInput_3_Enter() Handles txtInput_3.Enter
        Got_focus_txt(txtInput_3)
    End Sub

    Private Sub txtInput_3_Leave() Handles txtInput_3.Leave
        Lost_focus_txt(txtInput_3)
    End Sub

    Private Sub txtInput_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_3.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_3_TextChanged() Handles txtInput_3.TextChanged
        txtInput_TextChanged(3)
    End Sub

    Private Sub txtInput_4_Enter() Handles txtInput_4.Enter
        Got_focus_txt(txtInput_4)

    End Sub

    Private Sub txtInput_4_Leave() Handles txtInput_4.Leave
        Lost_focus_txt(txtInput_4)

    End Sub

    Private Sub txtInput_4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_4.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_4_TextChanged() Handles txtInput_4.TextChanged
        txtInput_TextChanged(4)
    End Sub

    Private Sub txtInput_5_Enter() Handles txtInput_5.Enter
        Got_focus_txt(txtInput_5)

    End Sub

    Private Sub txtInput_5_Leave() Handles txtInput_5.Leave
        Lost_focus_txt(txtInput_5)

    End Sub

    Private Sub txtInput_5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_5.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_5_TextChanged() Handles txtInput_5.TextChanged
        txtInput_TextChanged(5)
    End Sub

    Private Sub txtInput_6_Enter() Handles txtInput_6.Enter
        Got_focus_txt(txtInput_6)

    End Sub

    Private Sub txtInput_6_Leave() Handles txtInput_6.Leave
        Lost_focus_txt(txtInput_6)

    End Sub

    Private Sub txtInput_6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_6.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_6_TextChanged() Handles txtInput_6.TextChanged
        txtInput_TextChanged(6)
    End Sub

    Private Sub txtInput_7_Enter() Handles txtInput_7.Enter
        Got_focus_txt(txtInput_7)

    End Sub

    Private Sub txtInput_7_Leave() Handles txtInput_7.Leave
        Lost_focus_txt(txtInput_7)

    End Sub

    Private Sub txtInput_7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_7.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_7_TextChanged() Handles txtInput_7.TextChanged
        txtInput_TextChanged(7)
    End Sub

    Private Sub txtInput_8_Enter() Handles txtInput_8.Enter
        Got_focus_txt(txtInput_8)

    End Sub

    Private Sub txtInput_8_Leave() Handles txtInput_8.Leave
        Lost_focus_txt(txtInput_8)

    End Sub

    Private Sub txtInput_8_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_8.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_8_TextChanged() Handles txtInput_8.TextChanged
        txtInput_TextChanged(8)
    End Sub

    Private Sub txtInput_9_Enter() Handles txtInput_9.Enter
        Got_focus_txt(txtInput_9)

    End Sub

    Private Sub txtInput_9_Leave() Handles txtInput_9.Leave
        Lost_focus_txt(txtInput_9)

    End Sub

    Private Sub txtInput_9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_9.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_9_TextChanged() Handles txtInput_9.TextChanged
        txtInput_TextChanged(9)
    End Sub

    ''' <summary>
    ''' Box 10 is the highest index wired; txtInput_TextChanged receives values from 0 to 10.
    ''' </summary>
    Private Sub txtInput_10_Enter() Handles txtInput_10.Enter
        Got_focus_txt(txtInput_10)

    End Sub

    Private Sub txtInput_10_Leave() Handles txtInput_10.Leave
        Lost_focus_txt(txtInput_10)

    End Sub

    Private Sub txtInput_10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_10.KeyPress
        KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_10_TextChanged() Handles txtInput_10.TextChanged
        txtInput_TextChanged(10)
    End Sub

    ''' <summary>
    ''' Opens the calculation detail text only when mA has been set. A new viewer form is created on
    ''' each click, so repeated clicks open several windows.
    ''' </summary>
    Private Sub cmdViewCalcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewCalcs.Click
        If mA Is Nothing Then Exit Sub
        Dim f As New frmMainTextEditor
        With f
            ' The form is shown before its text is filled; the rich text box receives
            ' mA.CalculationDetails as plain text.
            .Show()
            .BringToFront()
            .rtbDoc.Text = mA.CalculationDetails
        End With

    End Sub

    ''' <summary>
    ''' The about box receives the application name, version, version date, message and registered
    ''' user held in this form's fields.
    ''' </summary>
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mAppAboutMessage, mRegisteredUser)
    End Sub

End Class
