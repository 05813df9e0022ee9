' Prints a one-page calculation sheet for a hoist runway beam, checks the beam inputs, switches
' between simple and cantilever span layouts, and shows errors or warnings on labels and lists.
' Print_Output reads the form's input and result fields and draws them as text rows, advancing a
' running Y position one text height per row. It also draws a scaled beam-and-wheel sketch built
' by DrawBeamBMP. The printed results are only meaningful once the fields have been calculated.
' SetSpan sets the mIsSimple/mIsCantilever flags that the printing, sketch and DataCheck all
' branch on, then triggers a full recalculation.
Imports HoistBSEN1993_6.modGeneral
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    'details input at the start, ie before Section is chosen
    'details for the flange local stress check 7.5
    'flange resistance details
    Private Sub Print_Output(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' PrintPage handler that draws the whole sheet in one pass; it never sets e.HasMorePages,
        ' so everything must fit on a single page.
        Dim LineSpacing As Integer
        Dim TextFontTitle, TextFontBold, TextFontUnderline, TextSymbolFont As Font
        Dim TextHeight As Single
        Dim mstrPrintLine As String
        Dim PrintRectangle As Rectangle
        Dim mmargin As SizeF
        ' Sums of the two LTB interaction ratios for each span; for a simple span IR_span2 is
        ' replaced by IR_span1 before the final pass/fail test.
        Dim IR_span1, IR_span2 As Double
        'calc text tabs
        Dim leftMargin As Integer 'initial left margin
        ' Nine tab stops at equal steps of a tenth of the printable width, e.g. margin X 100 and
        ' width 650 give a step of 65 and Col5_tab = 100 + 325 = 425.
        Dim Col1_tab, Col2_tab, Col3_tab, Col4_tab, Col5_tab, Col6_tab As Single
        Dim Col7_tab, Col8_tab, Col9_tab As Single
        Dim CurrentYPoint As Single
        'add a header

        If Not General1.PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then Exit Sub
        ' Fixed starting height that leaves the top of the page for the header; it does not depend
        ' on the margins.
        CurrentYPoint = 180
        PrintRectangle = e.MarginBounds  'Retrieves the rectangular area that represents
        'the portion of the page inside the margins.

        'the text font
        LineSpacing = CInt(PrintRectangle.Width / 10)

        leftMargin = PrintRectangle.X

        Col1_tab = leftMargin + LineSpacing
        Col2_tab = leftMargin + 2 * LineSpacing
        Col3_tab = leftMargin + 3 * LineSpacing
        Col4_tab = leftMargin + 4 * LineSpacing
        Col5_tab = leftMargin + 5 * LineSpacing
        Col6_tab = leftMargin + 6 * LineSpacing
        Col7_tab = leftMargin + 7 * LineSpacing
        Col8_tab = leftMargin + 8 * LineSpacing
        Col9_tab = leftMargin + 9 * LineSpacing
        TextFontTitle = New Font("Courier New", 10, FontStyle.Regular)
        TextFontBold = New Font("Courier New", 10, FontStyle.Bold)
        TextFontUnderline = New Font("Courier New", 10, FontStyle.Underline Or FontStyle.Bold)
        TextSymbolFont = New Font("Symbol", 10, FontStyle.Regular)

        ' Every row advance uses the height of the regular font, including the rows drawn in bold.
        TextHeight = TextFontTitle.GetHeight(e.Graphics)

        'start printing the text

        mmargin = New SizeF(CSng(e.MarginBounds.X), CSng(e.MarginBounds.Y))

        'text font
        e.Graphics.DrawString(mTitle, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)

        ' Y is advanced before each row is drawn; a double advance leaves a blank row before a
        ' heading.
        CurrentYPoint = CurrentYPoint + 2 * TextHeight
        e.Graphics.DrawString("Hoist data", TextFontBold, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        ' mSWL is multiplied by N_kN so the value matches the kN unit in the label.
        mstrPrintLine = " SWL   = " & Format(mSWL * N_kN, "0.0") & " kN"
        e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        ' A positive mWheelCentres is read as a 4-wheeled trolley, and the wheel spacing goes on
        ' the same row at column 5; zero or less prints the 2-wheeled text.
        If mWheelCentres > 0 Then
            mstrPrintLine = " Trolley is 4 wheeled and weighs " & Format(mTrolleyWeight * N_kN, "0.0 ") & " kN."
            e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
            mstrPrintLine = "  Wheels at " & CStr(mWheelCentres) & " mm c/c longitudinally."
            e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, Col5_tab, CurrentYPoint)
            ' Both branches advance exactly one row, so the following lines land at the same
            ' height either way.
            CurrentYPoint = CurrentYPoint + TextHeight
        Else
            mstrPrintLine = " Trolley is 2 wheeled and weighs " & Format(mTrolleyWeight * N_kN, "0.0 ") & " kN."
            e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
            CurrentYPoint = CurrentYPoint + TextHeight
        End If

        e.Graphics.DrawString(" Wheel flange edge distance n (mm) = " & CStr(mWheelDistance), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Wheel end distance Xe (mm) = " & CStr(mEndDistanceXe), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        ' The end-support note shares the Xe row, placed at column 5.
        If mHaveEndSupport Then
            e.Graphics.DrawString(" Flange ends are supported (fig 6.2)", TextFontTitle, Brushes.Black, Col5_tab, CurrentYPoint)
        Else
            e.Graphics.DrawString(" Flange ends are not supported (fig 6.2)", TextFontTitle, Brushes.Black, Col5_tab, CurrentYPoint)
        End If

        CurrentYPoint = CurrentYPoint + TextHeight
        ' The character from Chr(&HD8) is drawn in the regular Courier font as the label for
        ' mPhi2, not in the symbol font.
        mstrPrintLine = " Hoist speed = " & CStr(mHoistVelocity) & " m/s.   Hoist class = HC" & CStr(mHoistClass) & ".     " & Chr(&HD8) & "2 = " & Format(mPhi2, "0.00")
        e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        mstrPrintLine = " Total vertical load (trolley+hook load, ULS).     Fz(total) = " _
        & Format(mFzTotal * N_kN, "0.00") & " kN"
        e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        ' The label spells out the formula, but the printed value is mFyTotal as already stored;
        ' nothing here recomputes it.
        mstrPrintLine = " Transverse load (ULS) (1991-3 2.5.1.2) Fy.Ed = 5% * 1.35*(Trolley + SWL) = " _
        & Format(mFyTotal * N_kN, "0.00") & " kN"
        e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + 2 * TextHeight
        e.Graphics.DrawString("Beam data", TextFontBold, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Section  " & mS.UserDescription, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        e.Graphics.DrawString("Fy (MPa) " & CStr(mFy), TextFontTitle, Brushes.Black, Col5_tab, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" D = " & CStr(mS.Depth), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        e.Graphics.DrawString("Bf = " & CStr(mS.Bflange), TextFontTitle, Brushes.Black, Col2_tab, CurrentYPoint)
        e.Graphics.DrawString("Tf = " & CStr(mS.Tflange), TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
        e.Graphics.DrawString("tw = " & CStr(mS.tweb), TextFontTitle, Brushes.Black, Col6_tab, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Compression flange buckling lengths (k.LTB * span).", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight

        ' A second buckling length is printed only for cantilevers, where span 2 exists.
        If mIsCantilever Then
            mstrPrintLine = " Span 1 = " & Format(mSpan1_Lc, "0.0") _
            & "    Span 2 = " & Format(mSpan2_Lc, " 0.0")
            e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        Else
            e.Graphics.DrawString(" Span 1 = " & Format(mSpan1_Lc, "0.0"), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        End If

        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" ULS max/min reactions under dynamic loads and beam self weight (kN)", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        ' R1 and R2 are indented to columns 1 and 3 and converted from N to kN like the other
        ' loads.
        e.Graphics.DrawString("R1 = " & Format(mReaction1 * N_kN, "0.0"), TextFontTitle, Brushes.Black, Col1_tab, CurrentYPoint)
        e.Graphics.DrawString("R2 = " & Format(mReaction2 * N_kN, "0.0"), TextFontTitle, Brushes.Black, Col3_tab, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        ' The sketch is placed at column 6 with its top at the current row, 200 wide and 200/5 =
        ' 40 high; Y is not advanced for it, so the span rows below print to its left.
        Dim theRectangle As Rectangle
        theRectangle.X = CInt(Col6_tab)
        theRectangle.Y = CInt(CurrentYPoint)

        theRectangle.Width = 200
        theRectangle.Height = CInt(theRectangle.Width / 5)

        ' Using disposes the sketch bitmap once it has been drawn onto the page.
        Using beamBMP As Bitmap = DrawBeamBMP(CDbl(theRectangle.Width), CDbl(theRectangle.Height))
            e.Graphics.DrawImage(beamBMP, theRectangle)
        End Using

        ' Select Case True runs the first case whose flag is set; if neither flag is set, no span
        ' length row is printed.
        Select Case True
            Case mIsSimple
                e.Graphics.DrawString(" span 1 = " & Format(mSpan1, "#####") & " mm", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
                CurrentYPoint = CurrentYPoint + TextHeight

            Case mIsCantilever
                e.Graphics.DrawString(" span 1 = " & Format(mSpan1, "#####") & " mm", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
                CurrentYPoint = CurrentYPoint + TextHeight
                e.Graphics.DrawString(" span 2 = " & Format(mSpan2, "#####") & " mm", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
                CurrentYPoint = CurrentYPoint + TextHeight

        End Select
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Max deflection under static load (SLS)", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        ' Shows deflection as a fraction of span, e.g. a 6000 mm span with 12 mm deflection prints
        ' span/500.
        mstrPrintLine = " Span 1 = " & Format(mDeflection1, "0.00") & " mm    (span/" & Format(mSpan1 / mDeflection1, "0") & ")"
        e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        ' The span 2 deflection shares the span 1 row at column 5 and appears only for
        ' cantilevers.
        If mIsCantilever Then
            mstrPrintLine = "Span 2 = " & Format(mDeflection2, "0.00") & " mm     (span 2/" & Format(mSpan2 / mDeflection2, "###0") & ")"
            e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, Col5_tab, CurrentYPoint)
        End If

        CurrentYPoint = CurrentYPoint + 2 * TextHeight
        e.Graphics.DrawString("6.7 Resistance of flange to wheel loads.", TextFontBold, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Ff.Rd remote from beam end  (kN) = " & Format(mFfRd_span * N_kN, "0.0"), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        ' The empty Then branch means the beam-end resistance is printed only when the end check
        ' is required.
        If mFlangeEndCheckNotRequired Then
        Else
            e.Graphics.DrawString("Ff.Rd beam end (kN) = " & Format(mFfRd_end * N_kN, "0.0"), TextFontTitle, Brushes.Black, Col5_tab, CurrentYPoint)
        End If

        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Interaction ratio(s). Includes superposition when wheel spacing < 1.5B", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Fz.Ed/Ff.Rd remote = " & Format(mIRflangeSpan, "0.000"), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        ' When the end check is skipped, an explanation replaces the end ratio in the same column.
        If mFlangeEndCheckNotRequired Then
            e.Graphics.DrawString("End check not required as Xe > 2*sqr(2)*(m+n).", TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
        Else
            e.Graphics.DrawString("Fz.Ed/Ff.Rd beam end = " & Format(mIRflangeEnd, "0.00"), TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
        End If

        CurrentYPoint = CurrentYPoint + 2 * TextHeight
        e.Graphics.DrawString("7.5 Stress check. Includes superposition when wheel spacing < 1.5B", TextFontBold, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight

        ' mchrGamma, mchrSigma and mchrTau are set elsewhere and drawn in the regular font, so
        ' they must be characters that font can show.
        e.Graphics.DrawString(" Flange local stresses due to wheel loads.   Note   " & mchrGamma & "M.ser=1", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight

        e.Graphics.DrawString(" " & mchrSigma & "_ox.Ed  = " & Format(mf_oxEdser, "##0.0"), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        e.Graphics.DrawString(mchrSigma & "_oy.Ed  = " & Format(mf_oyEdser, "##0.0"), TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Check stress state at midspan of span 1 and also at R2 for cantilevers.", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Span 1. " & mchrSigma & "_x.Ed.ser = " & Format(mf_xEd1_ser, "0.00"), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        ' The transverse stress is printed as an absolute value here, whereas the σ_oy.Ed row
        ' above shows it with its sign.
        e.Graphics.DrawString(mchrSigma & "_y.Ed.ser = " & Format(Math.Abs(mf_oyEdser), "0.00"), TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
        e.Graphics.DrawString(mchrTau & "_Ed.ser = " & Format(mTor_Ed2_ser, "0.0"), TextFontTitle, Brushes.Black, Col7_tab, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" (7.2d) = " & Format(mEquivStress1, "0.00"), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        e.Graphics.DrawString("IR = (7.2d)/fy = " & Format(mIR_7_5_1, "0.00"), TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
        ' ToString with the same pattern gives the same two-decimal result as Format on the
        ' neighbouring rows.
        e.Graphics.DrawString("IR = (7.2b)/fy = " & mIR_7_5_shear.ToString("0.00"), TextFontTitle, Brushes.Black, Col7_tab, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        ' The span 2 stress rows, and their extra Y advances, appear only for cantilevers, so the
        ' rest of the page shifts down by two rows in that case.
        If mIsCantilever Then
            e.Graphics.DrawString(" Span 2. " & mchrSigma & "_x.Ed.ser = " & Format(mf_xEd2_ser, "0.00"), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
            e.Graphics.DrawString(mchrSigma & "_y.Ed.ser = " & Format(Math.Abs(mf_oyEdser), "0.00"), TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
            CurrentYPoint = CurrentYPoint + TextHeight
            e.Graphics.DrawString(" (7.2d) = " & Format(mEquivStress2, "0.00"), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
            e.Graphics.DrawString("IR = (7.2d)/fy = " & Format(mIR_7_5_2, "0.00"), TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
            CurrentYPoint = CurrentYPoint + TextHeight
        End If
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString("Annex A Lateral Torsional Buckling check", TextFontBold, Brushes.Black, leftMargin, CurrentYPoint)

        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" Ignore the torsion component as the structural model is to ", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" use the bottom flange to take the lateral load, see 5.6.2 (4).", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(" The value of Mz.Rd used in IRs below is halved to account for this.", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)


        CurrentYPoint = CurrentYPoint + 2 * TextHeight
        e.Graphics.DrawString(" Resistance moments for beam (from 1993-1-1)", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        ' The resistance moments are printed without conversion, while the design moments below
        ' are multiplied by Nmm_kNm.
        e.Graphics.DrawString(" Mb.Rd = " & Format(mMy_Rd, "0.00") & "   Mz.Rd (100%) = " & Format(mMz_Rd, "0.00"), TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight

        e.Graphics.DrawString(" Design moments. Span 1", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        e.Graphics.DrawString("My.Ed = " & Format(mMyy1_Ed * Nmm_kNm, "0.00"), TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
        e.Graphics.DrawString("Mz.Ed = " & Format(mMzz1_Ed * Nmm_kNm, "0.00"), TextFontTitle, Brushes.Black, Col6_tab, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        If mIsCantilever Then
            e.Graphics.DrawString(" Design moments. Span 2", TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
            e.Graphics.DrawString("My.Ed = " & Format(mMyy2_Ed * Nmm_kNm, "0.00"), TextFontTitle, Brushes.Black, Col4_tab, CurrentYPoint)
            e.Graphics.DrawString("Mz.Ed = " & Format(mMzz2_Ed * Nmm_kNm, "0.00"), TextFontTitle, Brushes.Black, Col6_tab, CurrentYPoint)
        End If

        CurrentYPoint = CurrentYPoint + 2 * TextHeight
        ' Both sums are formed whatever the span type; the span 2 fields are overwritten for
        ' simple spans below.
        IR_span1 = mIR_LTB_Myy1 + mIR_LTB_Mzz1
        IR_span2 = mIR_LTB_Myy2 + mIR_LTB_Mzz2
        mstrPrintLine = " Span 1. (A.1)   " & Format(mIR_LTB_Myy1, "0.00") & " + " & Format(mIR_LTB_Mzz1, "0.00") & " = " _
        & Format(IR_span1, "0.00")
        e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        If mIsCantilever Then

            mstrPrintLine = " Span 2. (A.1)   " & Format(mIR_LTB_Myy2, "0.00") & " + " & Format(mIR_LTB_Mzz2, "0.00") & " = " _
            & Format(IR_span2, "0.00")
            e.Graphics.DrawString(mstrPrintLine, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        End If

        CurrentYPoint = CurrentYPoint + 2 * TextHeight
        ' For a simple span the span 1 values stand in for span 2 so the pass test ignores span 2
        ' fields; this writes to the field mIR_7_5_2, so it keeps the copied value after printing.
        If mIsSimple Then
            IR_span2 = IR_span1
            mIR_7_5_2 = mIR_7_5_1
        End If

        ' The section passes only if every ratio is at most 1, e.g. ratios of 0.95 and 1.02 print
        ' FAILS. mIRflangeEnd is always part of the test, even when the end check was not
        ' required.
        If mIRflangeSpan <= 1 And mIRflangeEnd <= 1 And IR_span1 <= 1 And IR_span2 <= 1 And mIR_7_5_1 <= 1 And mIR_7_5_2 <= 1 And mIR_7_5_shear <= 1 Then
            ' A pass is underlined and bold with the section name; a failure is plain text.
            e.Graphics.DrawString(" Section  " & mS.UserDescription & "    OK", TextFontUnderline, Brushes.Black, Col3_tab, CurrentYPoint)
        Else
            e.Graphics.DrawString(" Section FAILS", TextFontTitle, Brushes.Black, Col3_tab, CurrentYPoint)
        End If

        CurrentYPoint = CurrentYPoint + TextHeight

        'footers
        CurrentYPoint = CurrentYPoint + TextHeight
        ' The three footer lines come from General1 and follow the result row after one blank row.
        e.Graphics.DrawString(General1.Footer1, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(General1.Footer2, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        CurrentYPoint = CurrentYPoint + TextHeight
        e.Graphics.DrawString(General1.Footer3, TextFontTitle, Brushes.Black, leftMargin, CurrentYPoint)
        ' All four fonts are disposed here; the early exit above happens before any were created.
        TextFontTitle.Dispose()
        TextFontBold.Dispose()
        TextFontUnderline.Dispose()
        TextSymbolFont.Dispose()
    End Sub
    ''' <summary>
    ''' Returns a new bitmap sketch of the beam, supports and wheels; the caller owns it and must
    ''' dispose it, as Print_Output does with Using.
    ''' </summary>
    Private Function DrawBeamBMP(ByVal wid As Double, ByVal hgt As Double) As Bitmap
        Dim myScale As Double, wheel_rad As Single
        Dim myGr As Graphics
        Dim myBM As New Bitmap(CInt(wid), CInt(hgt), Imaging.PixelFormat.Format32bppPArgb)
        'clear the bitmap
        myGr = Graphics.FromImage(myBM)
        myGr.Clear(Color.White)

        Dim myPen As New Pen(Color.Black, 2.0F)

        ' The origin moves to mid-height, so y is measured from the centre line and negative y
        ' lies above it, since y grows downward.
        myGr.TranslateTransform(0, CSng(hgt / 2))

        Dim myRect As Rectangle
        Dim xscale, zscale As Double
        ' Fits the beam length plus Xe at each end into 90% of the width and the depth into 70% of
        ' the height, then keeps the smaller scale for both, e.g. wid 200, span 6000, Xe 500 gives
        ' 180/7000 ≈ 0.0257; hgt 40, depth 300 gives 28/300 ≈ 0.093; the scale is 0.0257.
        If mIsSimple Then
            xscale = 0.9 * wid / (mSpan1 + 2 * mEndDistanceXe)
        Else
            xscale = 0.9 * wid / (mSpan1 + mSpan2 + 2 * mEndDistanceXe)
        End If
        zscale = 0.7 * hgt / mS.Depth
        myScale = Math.Min(xscale, zscale)

        ' Used as the wheel's diameter, one third of the scaled depth, rounded by CShort, e.g.
        ' 0.0257 × 300 / 3 ≈ 2.6 gives 3 pixels.
        wheel_rad = CShort(myScale * mS.Depth / 3)

        'draw beam
        Dim myLeft As Single = CSng(0.05 * wid)
        ' The beam always runs from 5% to 95% of the width; only its depth uses myScale, and
        ' myBottom is the upper edge on the bitmap because it is negative.
        Dim myBottom As Single = CSng(-myScale * mS.Depth / 2)
        Dim myRight As Single = CSng(wid - 0.05 * wid)
        Dim myTop As Single = CSng(myScale * mS.Depth / 2)

        myRect.X = CInt(myLeft)
        myRect.Y = CInt(myBottom)
        myRect.Width = CInt(myRight - myLeft)
        myRect.Height = CInt(myTop - myBottom)

        myGr.FillRectangle(Brushes.LightGray, myRect)

        myGr.DrawRectangle(Pens.Black, myRect)

        ' An inner outline inset 2 pixels at top and bottom gives the look of the two flanges.
        myRect.Y = myRect.Y + 2
        myRect.Height = myRect.Height - 4

        myGr.DrawRectangle(Pens.Black, myRect)


        'draw the supports
        Dim boxwidth As Single = 3
        ' Each support is a 3 by 9 pixel block sitting on the upper edge, the first at the scaled
        ' Xe from the beam's left end.
        myLeft = CSng(0.05 * wid + myScale * mEndDistanceXe - boxwidth / 2)
        myBottom = CSng(-myScale * mS.Depth / 2 - 3 * boxwidth)

        myRect.X = CInt(myLeft)
        myRect.Y = CInt(myBottom)
        myRect.Width = CInt(boxwidth)
        myRect.Height = CInt(3 * boxwidth)

        myGr.FillRectangle(Brushes.Black, myRect)

        ' The second support is moved along by the scaled span 1 from the first one.
        myRect.X = CInt(myRect.X + myScale * mSpan1 - boxwidth / 2)
        myGr.FillRectangle(Brushes.Black, myRect)


        'draw wheels
        myLeft = CSng(0.05 * wid + myScale * mEndDistanceXe)
        ' The wheel centre height lies inside the beam, half a wheel plus 3 pixels above its lower
        ' edge.
        myBottom = CSng(myScale * mS.Depth / 2 - wheel_rad / 2 - boxwidth)

        myRect.X = CInt(myLeft - wheel_rad / 2)
        myRect.Y = CInt(myBottom - wheel_rad / 2)
        myRect.Width = CInt(wheel_rad)
        myRect.Height = myRect.Width

        myGr.DrawEllipse(myPen, myRect)

        'second wheel
        myLeft = CSng(myLeft + myScale * mWheelCentres)
        myRect.X = CInt(myLeft - wheel_rad / 2)
        myGr.DrawEllipse(myPen, myRect)

        'third wheel
        myLeft = CSng(wid - 0.05 * wid)
        myLeft = CSng(myLeft - myScale * mEndDistanceXe)
        myRect.X = CInt(myLeft - wheel_rad / 2)
        myGr.DrawEllipse(myPen, myRect)

        'fourth wheel
        myLeft = CSng(myLeft - myScale * mWheelCentres)
        myRect.X = CInt(myLeft - wheel_rad / 2)
        myGr.DrawEllipse(myPen, myRect)

        'draw axles
        myLeft = CSng(0.05 * wid + myScale * mEndDistanceXe)
        myBottom = myBottom
        myRight = CSng(myLeft + myScale * mWheelCentres)
        myTop = myBottom

        ' Each axle is a horizontal line at wheel-centre height joining the two wheels of a pair,
        ' since myTop equals myBottom.
        myGr.DrawLine(myPen, myLeft, myBottom, myRight, myTop)


        myLeft = CSng(wid - 0.05 * wid)
        myLeft = CSng(myLeft - myScale * mEndDistanceXe)
        myRight = CSng(myLeft - myScale * mWheelCentres)


        myGr.DrawLine(myPen, myLeft, myBottom, myRight, myTop)

        ' The pen and Graphics are disposed here, while the bitmap is returned to the caller.
        myPen.Dispose()
        myGr.Dispose()
        Return myBM
    End Function
    ''' <summary>
    ''' The label is cleared first, then every test runs; each failure overwrites the label, so only
    ''' the last failing message shows. HaveError is only ever set to True here, so the caller must
    ''' pass it in as False.
    ''' </summary>
    Private Sub DataCheck(ByRef HaveError As Boolean)
        DisplayError(lblError, "CLEAR")

        ' Tested only once span 1 is positive; equal spacing and span also counts as an error.
        If (mSpan1 > 0) And mWheelCentres >= mSpan1 Then
            DisplayError(lblError, "Trolley wheels c/c > span 1")
            HaveError = True
        End If

        If mEndDistanceXe <= 0 Then
            DisplayError(lblError, "End stop distance Xe <=0")
            HaveError = True
        End If

        If Not mIsSimple And Not mIsCantilever Then
            DisplayError(lblError, "Span type not set")
            HaveError = True
        End If
        If mSpan2 <= 0 And mIsCantilever Then
            DisplayError(lblError, "Cantilever span (2) is Zero")
            HaveError = True
        End If
        If mSpan1 <= 0 Then
            DisplayError(lblError, "Span 1 not set")
            HaveError = True
        End If
        If mSpan1_K_LTB <= 0 Then
            DisplayError(lblError, "Span 1 K_LTB <= zero")
            HaveError = True
        End If
        ' Checked even for simple spans, so the hidden span 2 factor must still hold a positive
        ' value.
        If mSpan2_K_LTB <= 0 Then
            DisplayError(lblError, "Span 2 K_LTB <= zero")
            HaveError = True
        End If
        ' Yield strengths from 100 to 1000 MPa inclusive are accepted.
        If mFy < 100 Then
            DisplayError(lblError, "Fy < 100 MPa")
            HaveError = True
        End If
        If mFy > 1000 Then
            DisplayError(lblError, "Fy > 1000 MPa")
            HaveError = True
        End If
        ' Only sections whose Shape is "I" are accepted; the rejected shape is shown in the
        ' message.
        If mS.Shape <> "I" Then
            DisplayError(lblError, "Invalid section shape  ( " & mS.Shape & " )")
            HaveError = True
        End If
    End Sub
    ''' <summary>
    ''' Index 0 selects a simple span and 1 a cantilever; any other value leaves the flags and span
    ''' 2 controls as they were, but still shows span 1 and recalculates.
    ''' </summary>
    Private Sub SetSpan(ByRef Index As Short)

        lblSpan1.Visible = True
        txtSpan1.Visible = True
        Select Case Index
            Case 0
                mIsSimple = True
                mIsCantilever = False
                picSpanSS.Visible = True
                picSpanCant.Visible = False
                lblSpan2.Visible = False
                txtSpan2.Visible = False
                lblspan2_K_LTB.Visible = False
                txtSpan2_K_LTB.Visible = False

            Case 1
                mIsSimple = False
                mIsCantilever = True
                picSpanSS.Visible = False
                picSpanCant.Visible = True
                lblSpan2.Visible = True
                txtSpan2.Visible = True
                lblspan2_K_LTB.Visible = True
                txtSpan2_K_LTB.Visible = True
        End Select

        ' Recalculating after the flags change keeps the results in step with the chosen span
        ' type.
        RecalculateAll()
    End Sub
#Region "Calculation Detail Routines"
    ''' <summary>
    ''' Any text equal to "CLEAR" in any letter case hides the label instead of showing it. Clearing
    ''' resets only the back colour and visibility; the text, colours and bold font stay until the
    ''' next message.
    ''' </summary>
    Private Sub DisplayError(ByRef lbl As Label, ByRef txt As String)
        If UCase(txt) = "CLEAR" Then
            With lbl
                .BackColor = System.Drawing.SystemColors.Control
                .Visible = False
            End With

        Else
            With lbl
                .BorderStyle = BorderStyle.None
                .BackColor = Color.Red
                .ForeColor = Color.White
                ' A new bold Font is built from the label's current font when it is not already bold.
                If .Font.Style <> FontStyle.Bold Then .Font = New Font(lbl.Font, FontStyle.Bold)
                .Visible = True
                .Text = txt
            End With

        End If
    End Sub
    ''' <summary>
    ''' Same show/hide rule as DisplayError, but with a sunken border, pale yellow back colour,
    ''' black text and a regular font.
    ''' </summary>
    Private Sub DisplayWarning(ByRef lbl As Label, ByRef txt As String)
        If UCase(txt) = "CLEAR" Then
            With lbl
                .BackColor = System.Drawing.SystemColors.Control
                .Visible = False
            End With
        Else
            With lbl
                .BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                .BackColor = ColorTranslator.FromOle(&H80FFFF) ' RGB(255, 255, 128) '
                .ForeColor = Color.Black
                ' The font is replaced only when it is not already regular, so repeated warnings
                ' do not build a new Font each time.
                If .Font.Style <> FontStyle.Regular Then .Font = New Font(lbl.Font, FontStyle.Regular)
                .Visible = True
                .Text = txt

            End With
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Appends one line, ending in CRLF, to mCalcDetails; nothing here resets it, so the text grows
    ''' with every call.
    ''' </summary>
    Private Sub AddCalcDetails(ByRef s As String)
        mCalcDetails = mCalcDetails & s & vbCrLf
    End Sub

    ''' <summary>
    ''' A "CLEAR" hides the list and empties it; any other text is added as a new item, so messages
    ''' build up until the next clear.
    ''' </summary>
    Private Sub DisplayListError(ByRef lst As ListBox, ByRef txt As String)
        If UCase(txt) = "CLEAR" Then
            With lst
                .BackColor = System.Drawing.SystemColors.Control
                .Visible = False
                .Items.Clear()
            End With
        Else
            With lst
                .BackColor = Color.White
                .ForeColor = Color.Black
                .Visible = True
                .Items.Add(txt)
            End With
        End If
    End Sub
End Class
