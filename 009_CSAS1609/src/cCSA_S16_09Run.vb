Imports System.Drawing.Printing

''' <summary>
''' Runs the CSA S16-09 check of frmMain's member: takes the inputs in the form's units (US: kip,
''' inch, kip-inch, ksi; UK: kN, mm, kNm, MPa), has cCSA_S16_09 compute in N and mm, and fills
''' frmMain's labels and lists with the results in the form's units. Shows, prints or exports the
''' calculation details.
''' </summary>
Friend Class cCSA_S16_09Run
    Private mRegisteredUser As String
    Private mCC As New cCSA_S16_09
    Private mS As cSectionProperties
    Private mUnits As String
    Private mGrade As String
    Private mCalcDetails As String = ""
    Private mPrintLines() As String
    Private mPrintLine As Integer
    ' factors from the form's units to N, mm, N mm, MPa; moments are shown in kip-ft (US) or kNm
    Private mForce, mLength, mMomentIn, mMomentOut, mStress As Double

    Public Property RegisteredUser() As String
        Get
            Return mRegisteredUser
        End Get
        Set(ByVal value As String)
            mRegisteredUser = value
        End Set
    End Property

    ''' <summary>"codedata" shows the calculation details in a window.</summary>
    Public WriteOnly Property DataDisplayContents() As String
        Set(ByVal value As String)
            If UCase(value) = "CODEDATA" Then
                Dim frm As New frmCodeData
                frm.Show()
                frm.txtData.Text = mCalcDetails
                frm.Text = "CSA S16-09 code check detail calculations"
            End If
        End Set
    End Property

    Public Sub InputData(ByRef SectionObject As cSectionProperties, ByVal IsUserFy As Boolean, ByVal Fy As Double, ByVal Grade As String, _
            ByVal Omega1x As Single, ByVal Omega1y As Single, ByVal Omega2 As Single, ByVal IsBraced As Boolean, _
            ByVal Lb As Double, ByVal Lcolx As Double, ByVal Lcoly As Double, ByVal Lcolz As Double, ByVal Kx As Double, ByVal Ky As Double, _
            ByVal Cf As Double, ByVal Mfx As Double, ByVal Mfy As Double, ByVal Vf As Double, ByVal LoadUnits As String, ByVal SteelThicknessCode As String)
        ' The form's units set every conversion factor: "US" selects kip, inch, ksi factors to N,
        ' mm, MPa, and any other value is treated as metric with kN→N and kNm→N mm. For example,
        ' US Mfx = 120 kip-in becomes 120 × 112984.83 ≈ 13.56e6 N mm, and dividing by mMomentOut
        ' gives 10.00 kip-ft for display.
        mUnits = UCase(LoadUnits)
        If mUnits = "US" Then
            mForce = 4448.2216 : mLength = 25.4 : mMomentIn = 112984.83 : mMomentOut = 1355817.9 : mStress = 6.894757
            ' The caller's section object is converted to the form's length system before it is
            ' kept as mS, so DisplaySectionData can print its properties without further scaling
            ' for US.
            SectionObject.ConvertUnits("mm_in")
        Else
            mForce = 1000.0 : mLength = 1.0 : mMomentIn = 1000000.0 : mMomentOut = 1000000.0 : mStress = 1.0
            SectionObject.ConvertUnits("in_mm")
        End If
        mS = SectionObject
        mGrade = Grade
        ' The checker gets the object returned by CopySection, converted with "in_mm", so the
        ' calculation runs in mm while mS stays in the form's units.
        Dim sec As cSectionProperties = mS.CopySection()
        sec.ConvertUnits("in_mm")
        With mCC
            .S = sec
            If IsUserFy Then
                ' A user yield strength arrives in ksi or MPa, for example 50 ksi × 6.894757 ≈
                ' 344.7 MPa.
                .Fy = Fy * mStress
            Else
                Dim sy As New cSteelYield
                sy.Grade = Grade
                ' The grade table is entered with the thicker of flange and web, taken from the mm
                ' copy.
                sy.thickness = Math.Max(sec.Tflange, sec.tweb)
                Select Case SteelThicknessCode
                    Case "US" : .Fy = sy.FyByMaterialCode("AISC")
                    Case "EN" : .Fy = sy.FyByMaterialCode("EN10025")
                    Case "BS" : .Fy = sy.FyByMaterialCode("BS5950_2000")
                End Select
                ' The looked-up yield is written back to the form in its own stress unit.
                frmMain.Fyield = .Fy / mStress
            End If
            ' 13.3.1: n = 1.34 for rolled shapes, 2.24 for welded (three-plate, or stress-relieved HSS)
            .n = If(sec.Fabricated, 2.24, 1.34)
            .Omega1x = Omega1x : .Omega1y = Omega1y : .Omega2 = Omega2 : .Braced = IsBraced
            .Lb = Lb * mLength : .Lx = Lcolx * mLength : .Ly = Lcoly * mLength : .Lz = Lcolz * mLength
            .Kx = Kx : .Ky = Ky
            .Cf = Cf * mForce : .Mfx = Mfx * mMomentIn : .Mfy = Mfy * mMomentIn : .Vf = Vf * mForce
            .Calculate()
        End With
        ' Moments in the header are converted from input units to kip-ft or kNm through N mm,
        ' while Cf and Vf are printed as entered; the checker's own detail text follows a blank
        ' line.
        mCalcDetails = "CSA S16-09 member check    " & mS.UserDescription & "    grade " & Grade & vbCrLf & _
            "Inputs (" & If(mUnits = "US", "kip, ft, kip-ft", "kN, mm, kNm") & "): Cf = " & Cf & "   Mfx = " & Format(Mfx * mMomentIn / mMomentOut, "0.00") & "   Mfy = " & Format(Mfy * mMomentIn / mMomentOut, "0.00") & "   Vf = " & Vf & vbCrLf & _
            "omega1x = " & Omega1x & "   omega1y = " & Omega1y & "   omega2 = " & Omega2 & "   Kx = " & Kx & "   Ky = " & Ky & "   " & If(IsBraced, "braced frame", "unbraced frame") & vbCrLf & vbCrLf & _
            mCC.Details.ToString()
        ' Errors and then warnings are appended after the details, so the shown, printed and Word
        ' outputs all carry them.
        For Each m As String In mCC.Errors
            mCalcDetails &= "ERROR: " & m & vbCrLf
        Next
        For Each m As String In mCC.Warnings
            mCalcDetails &= "Warning: " & m & vbCrLf
        Next
        ' The form is refreshed only after mCalcDetails is complete.
        DisplayResults()
    End Sub

    ''' <summary>
    ''' Infinite results are shown as "n.a." rather than as a formatted infinity.
    ''' </summary>
    Private Function Num(ByVal v As Double, Optional ByVal fmt As String = "0.00") As String
        If Double.IsInfinity(v) Then Return "n.a."
        Return Format(v, fmt)
    End Function

    Private Sub DisplayResults()
        ' Unit captions follow mUnits, so they stay consistent with the factors chosen in
        ' InputData.
        Dim fu As String = If(mUnits = "US", "kip", "kN"), mu As String = If(mUnits = "US", "kip-ft", "kNm")
        Dim su As String = If(mUnits = "US", "ksi", "MPa"), lu As String = If(mUnits = "US", "in", "mm")
        With frmMain
            DisplayList(.lstErrors, .lbl_lstErrors, mCC.Errors)
            DisplayList(.lstWarnings, .Lbl_LstWarnings, mCC.Warnings)
            ' Any checker error marks the form's data as invalid.
            .HaveInvalidData = mCC.Errors.Count > 0
            .lblsection.Text = mS.UserDescription
            .lblGrade.Text = mGrade
            .lbl_Fy.Text = Num(mCC.Fy / mStress, "0.0") & " " & su
            .lblMemberStresses_0.Text = "Axial compression (Table 1): " & If(mCC.ClassCompression = 4, "Class 4", "Class 1 - 3")
            .lblMemberStresses_1.Text = "Flexure (Table 2): Class " & mCC.ClassFlexure
            .lblMemberStresses_2.Text = If(mS.Shape = "O", "D/t = ", "Flange b/t = ") & Num(mCC.FlangeRatio) & If(mS.Shape = "O", "", "    web h/w = " & Num(mCC.WebRatio))
            .lblMemberStresses_3.Text = "KxLx/rx = " & Num(mCC.SlenderX, "0.0") & "    KyLy/ry = " & Num(mCC.SlenderY, "0.0")
            .lblMemberStresses_4.Text = "n = " & Num(mCC.n) & If(mS.Fabricated, "  (welded)", "  (rolled)")
            DisplaySectionData(lu)
            ' All capacity labels are blanked first, so an error run or a section without
            ' lateral-torsional buckling leaves no values from a previous run on screen.
            For Each l As Label In New Label() {.lbl_Px_dat, .lbl_Py_dat, .lbl_Pz_dat, .lbl_Pyz_dat, .lbl_Tr_dat, .lbl_Mx_dat, .lbl_My_dat, .lbl_Pv_dat, _
                    .lbl_add_data_1, .lbl_add_data_2, .lbl_add_data_3, .lbl_add_data_4, .lbl_add_data_5, .lbl_add_data_6, .lbl_add_data_7, .lbl_add_data_8}
                l.Text = ""
            Next
            ' With errors, only classification and section data are shown and the capacities and
            ' interaction checks are skipped.
            If mCC.Errors.Count > 0 Then Exit Sub
            .lbl_Px_dat.Text = Num(mCC.Crx / mForce, "0.0")
            .lbl_Py_dat.Text = Num(mCC.Cry / mForce, "0.0")
            ' The torsional capacity is replaced by "n.a." whenever the torsional buckling stress
            ' Fet is infinite.
            .lbl_Pz_dat.Text = If(Double.IsInfinity(mCC.Fet), "n.a.", Num(mCC.Crt / mForce, "0.0"))
            .lbl_Pyz_dat.Text = Num(mCC.Cr / mForce, "0.0")
            .lbl_Tr_dat.Text = Num(mCC.Tr / mForce, "0.0")
            ' Mx shows MrxLTB, the moment resistance including lateral-torsional buckling, while
            ' lbl_add_data_5 shows the laterally supported value.
            .lbl_Mx_dat.Text = Num(mCC.MrxLTB / mMomentOut, "0.00")
            .lbl_My_dat.Text = Num(mCC.Mry / mMomentOut, "0.00")
            .lbl_Pv_dat.Text = Num(mCC.Vr / mForce, "0.0")
            .lbl_add_data_1.Text = "Fex = " & Num(mCC.Fex / mStress, "0.0") & "   Fey = " & Num(mCC.Fey / mStress, "0.0") & " " & su
            .lbl_add_data_2.Text = "Fe (torsional) = " & Num(mCC.Fet / mStress, "0.0") & " " & su
            .lbl_add_data_3.Text = "λ = " & Num(mCC.Lambda, "0.000") & "    λy = " & Num(mCC.LambdaY, "0.000")
            .lbl_add_data_4.Text = "Cr (λ = 0) = " & Num(mCC.Cr0 / mForce, "0.0") & " " & fu
            .lbl_add_data_5.Text = "Mrx laterally supported (13.5) = " & Num(mCC.Mrx / mMomentOut) & " " & mu
            ' Mu is shown only when lateral-torsional buckling applies; otherwise the label keeps
            ' the blank set above.
            If mCC.HasLTB Then .lbl_add_data_6.Text = "Mu (13.6) = " & Num(mCC.Mux / mMomentOut) & " " & mu
            ' The caption follows the flexure class: class 1–2 label the value Mp, and higher
            ' classes label it My.
            .lbl_add_data_7.Text = If(mCC.ClassFlexure <= 2, "Mp = ", "My = ") & Num(mCC.Mpx / mMomentOut) & " " & mu
            ' An area needs the length factor squared, for example 645.16 mm² per in² for US.
            .lbl_add_data_8.Text = "Fs = " & Num(mCC.Fs / mStress, "0.0") & " " & su & "    Aw = " & Num(mCC.Aw / mLength ^ 2, "0.0") & " " & lu & "²"
            ' The amplification results U1x, U1y, Cex, Cey, the x-x factor and β are written only
            ' when Cf is zero or more.
            If mCC.Cf >= 0 Then
                .lbl_res_1.Text = "U1x = " & Num(mCC.U1x, "0.000")
                .lbl_res_2.Text = "U1y = " & Num(mCC.U1y, "0.000")
                .lbl_res_3.Text = "Cex = " & Num(mCC.Cex / mForce, "0.0")
                .lbl_res_4.Text = "Cey = " & Num(mCC.Cey / mForce, "0.0")
                .lbl_res_5.Text = "x-x factor = " & Num(mCC.Coef)
                .lbl_res_6.Text = "β = " & Num(mCC.Beta, "0.000")
            End If
            .lbl_res_7.Text = "ω1x = " & Num(mCC.Omega1x)
            .lbl_res_8.Text = "ω1y = " & Num(mCC.Omega1y)
            ' ω2 is displayed capped at 2.5.
            .lbl_res_9.Text = "ω2 = " & Num(Math.Min(mCC.Omega2, 2.5))
            .lbl_res_10.Text = If(mCC.Braced, "Braced frame", "Unbraced frame")
            ' There is one row per interaction check k = 0 to 4, with the columns caption, three
            ' terms, total and pass/fail marker, matching the checker's Term(k, 0..2) and
            ' Total(k).
            Dim labels()() As Label = {New Label() {.lblCodeCheck_0, .lblCodeCheck_1, .lblCodeCheck_2, .lblCodeCheck_3, .lblCodeCheck_4, .lblPass_Fail_0}, _
                New Label() {.lblCodeCheck_5, .lblCodeCheck_6, .lblCodeCheck_7, .lblCodeCheck_8, .lblCodeCheck_9, .lblPass_Fail_1}, _
                New Label() {.lblCodeCheck_10, .lblCodeCheck_11, .lblCodeCheck_12, .lblCodeCheck_13, .lblCodeCheck_14, .lblPass_Fail_2}, _
                New Label() {.lblCodeCheck_15, .lblCodeCheck_16, .lblCodeCheck_17, .lblCodeCheck_18, .lblCodeCheck_19, .lblPass_Fail_3}, _
                New Label() {.lblCodeCheck_20, .lblCodeCheck_21, .lblCodeCheck_22, .lblCodeCheck_23, .lblCodeCheck_24, .lblPass_Fail_4}}
            ' The governing ratio starts at 0 and takes the largest total of the checks that
            ' apply, so rows where Applies(k) is false never govern.
            Dim governing As Double = 0
            For k As Integer = 0 To 4
                If mCC.Applies(k) Then
                    labels(k)(0).Text = mCC.Caption(k)
                    labels(k)(1).Text = Num(mCC.Term(k, 0)) & " +"
                    labels(k)(2).Text = Num(mCC.Term(k, 1)) & " +"
                    labels(k)(3).Text = Num(mCC.Term(k, 2)) & " ="
                    labels(k)(4).Text = Num(mCC.Total(k))
                    PassFail(labels(k)(5), mCC.Total(k))
                    governing = Math.Max(governing, mCC.Total(k))
                End If
            Next
            ' Shear is checked on the absolute value of Vf, so a negative shear gives the same
            ' ratio; a zero Vr makes the ratio infinite, and that is shown as "n.a." with a red X.
            Dim vRatio As Double = Math.Abs(mCC.Vf) / mCC.Vr
            .lblShear_0.Text = "Shear 13.4   Vf/Vr"
            .lblShear_1.Text = "Vf = " & Num(Math.Abs(mCC.Vf) / mForce, "0.0")
            .lblShear_2.Text = "Vr = " & Num(mCC.Vr / mForce, "0.0")
            .lblShear_3.Text = Num(vRatio)
            PassFail(.lblPass_Fail_5, vRatio)
            ' The governing ratio shown is the larger of the worst interaction total and the shear
            ' ratio.
            .lbl_res_11.Text = "Governing ratio = " & Num(Math.Max(governing, vRatio))
        End With
    End Sub

    Private Sub DisplaySectionData(ByVal lu As String)
        With frmMain
            ' mS is already in the form's length system, so US values print unscaled, while metric
            ' section properties are scaled to 10⁶, 10³ or 10⁹ multiples to keep the numbers
            ' short.
            ._lblGeneral_21.Text = If(lu = "in", "(in, in², in⁴, in³, in⁶)", "(mm, mm², 10⁶ mm⁴, 10³ mm³, 10⁹ mm⁶)")
            Dim i4 As Double = If(lu = "in", 1, 1000000.0), i3 As Double = If(lu = "in", 1, 1000.0), i6 As Double = If(lu = "in", 1, 1000000000.0)
            .lbl_sec_data_0.Text = "d = " & Num(mS.Depth, "0.0#")
            .lbl_sec_data_1.Text = "b = " & Num(mS.Bflange, "0.0#")
            .lbl_sec_data_2.Text = "tf = " & Num(mS.Tflange, "0.0##")
            .lbl_sec_data_3.Text = "w = " & Num(mS.tweb, "0.0##")
            .lbl_sec_data_4.Text = "A = " & Num(mS.Area, "0.0#")
            ' For example, Ix = 100,000,000 mm⁴ prints as 100.0 under the 10⁶ mm⁴ heading.
            .lbl_sec_data_5.Text = "Ix = " & Num(mS.Ixx / i4, "0.0##")
            .lbl_sec_data_6.Text = "Iy = " & Num(mS.Iyy / i4, "0.0##")
            .lbl_sec_data_7.Text = "Sx = " & Num(mS.Zmajor / i3, "0.0#")
            .lbl_sec_data_8.Text = "Sy = " & Num(mS.Zminor / i3, "0.0#")
            .lbl_sec_data_9.Text = "Zx = " & Num(mS.Smajor / i3, "0.0#")
            .lbl_sec_data_10.Text = "Zy = " & Num(mS.Sminor / i3, "0.0#")
            .lbl_sec_data_11.Text = "rx = " & Num(mS.rxx, "0.0#")
            .lbl_sec_data_12.Text = "ry = " & Num(mS.ryy, "0.0#")
            .lbl_sec_data_13.Text = "J = " & Num(mS.Jtorsion / i3, "0.0##")
            .lbl_sec_data_14.Text = "Cw = " & Num(mS.Iwarping / i6, "0.0##")
            .lbl_sec_data_15.Text = "Shape " & mS.Shape
            .lbl_sec_data_16.Text = If(mS.Fabricated, "Welded", "Rolled")
        End With
    End Sub

    ''' <summary>Green for a ratio up to 1, red with an X above.</summary>
    Private Sub PassFail(ByVal lbl As Label, ByVal ratio As Double)
        lbl.Visible = True
        ' A ratio of exactly 1 passes.
        If ratio <= 1 Then
            lbl.BackColor = Color.Lime : lbl.Text = ""
        Else
            lbl.BackColor = Color.Red : lbl.Text = "X"
        End If
    End Sub

    Private Sub DisplayList(ByVal lst As ListBox, ByVal caption As Label, ByVal items As List(Of String))
        lst.Items.Clear()
        For Each m As String In items
            lst.Items.Add(m)
        Next
        ' An empty list hides both the box and its caption.
        lst.Visible = items.Count > 0
        caption.Visible = items.Count > 0
    End Sub

    Public Sub PrintOutput(ByVal dlgPrint As PrintDialog, ByVal dlgPrintPreview As PrintPreviewDialog, ByVal IsPrintPreview As Boolean)
        Dim doc As New PrintDocument()
        ' StandardPrintController prints without the progress dialog.
        doc.PrintController = New StandardPrintController()
        ' the calc-sheet data is asked for here: a dialog opened inside PrintPage would crash the preview
        If Not AskCalcSheetData() Then Exit Sub
        If dlgPrint.ShowDialog() <> DialogResult.OK Then Exit Sub
        doc.PrinterSettings.PrinterName = dlgPrint.PrinterSettings.PrinterName
        ' Margins are in hundredths of an inch, and OriginAtMargins makes drawing coordinates
        ' start at the top-left margin.
        doc.DefaultPageSettings.Margins = New Margins(40, 10, 15, 10)
        doc.OriginAtMargins = True
        ' Page numbering restarts here, because Print_Output treats mPrintLine = 0 as the first
        ' page and prints the full header on it.
        mPrintLine = 0
        AddHandler doc.PrintPage, AddressOf Print_Output
        If IsPrintPreview Then
            dlgPrintPreview.Document = doc
            dlgPrintPreview.WindowState = FormWindowState.Maximized
            dlgPrintPreview.ShowDialog()
        Else
            doc.Print()
        End If
        ' The handler is detached after printing or preview, so a later call does not attach
        ' Print_Output twice to the same event.
        RemoveHandler doc.PrintPage, AddressOf Print_Output
    End Sub

    ''' <summary>The calculation details under the calc-sheet header, continued on further pages as needed.</summary>
    Sub Print_Output(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim font As New Font("Courier New", 8, FontStyle.Regular)
        Dim lineHeight As Single = font.GetHeight(e.Graphics)
        Dim y As Single
        If mPrintLine = 0 Then
            ' On the first page the details are split into lines; CR characters are removed first
            ' so CRLF breaks split cleanly on LF.
            mPrintLines = mCalcDetails.Replace(vbCr, "").Split(CChar(vbLf))
            ' If the header routine returns False, the page ends here with no body, and
            ' HasMorePages keeps its default of no further page.
            If Not PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then Exit Sub
            ' The body starts below the full header on page one and below the shorter continuation
            ' header on later pages.
            y = 170
        Else
            PrintCalcSheetContinuationHeaderNET(e, False)
            y = 180
        End If
        ' Four line heights are kept free at the bottom for the three footer lines.
        Dim bottom As Single = e.MarginBounds.Bottom - 4 * lineHeight
        Do While mPrintLine < mPrintLines.Length And y + lineHeight < bottom
            e.Graphics.DrawString(mPrintLines(mPrintLine), font, Brushes.Black, e.MarginBounds.Left, y)
            y += lineHeight
            mPrintLine += 1
        Loop
        y = bottom
        For Each footer As String In New String() {Footer1, Footer2, Footer3}
            e.Graphics.DrawString(footer, font, Brushes.Black, e.MarginBounds.Left, y)
            y += lineHeight
        Next
        ' mPrintLine carries the next unprinted line across PrintPage calls; it is reset to 0
        ' after the last page so a preview followed by a print starts again from page one.
        e.HasMorePages = mPrintLine < mPrintLines.Length
        If Not e.HasMorePages Then mPrintLine = 0
    End Sub

    ''' <summary>The calculation details typed into a Word document under the calc-sheet header.</summary>
    Public Sub Print_OutputWord()
        ' Word is driven late-bound through COM, so it must be installed; the application is made
        ' visible before the document is built.
        Dim word As Object = CreateObject("Word.Application")
        Dim cancelled As Boolean
        Dim f1 As String = "", f2 As String = "", f3 As String = ""
        word.Visible = True
        Dim doc As Object = word.Documents.Add()
        PrintCalcSheetHeaderMSWord(word, mRegisteredUser, cancelled, f1, f2, f3, "")
        ' If the header step is cancelled, only the new document is closed and Word stays open.
        If cancelled Then doc.Close() : Exit Sub
        With word.Selection
            .Font.Name = "Courier New"
            .Font.Size = 9
            For Each line As String In mCalcDetails.Replace(vbCr, "").Split(CChar(vbLf))
                .TypeText(line)
                .TypeParagraph()
            Next
            ' The three footer strings are typed after the details as the header call leaves them.
            .TypeText(f1) : .TypeParagraph()
            .TypeText(f2) : .TypeParagraph()
            .TypeText(f3)
        End With
    End Sub
End Class
