' Lays out the tubular joint strength results held in this form's fields in two ways: as a page
' drawn by a print-page handler, and as text typed into a Word document through late-bound
' automation. Both outputs read the same fields: member data, geometry ratios, Q factors,
' resistance factors, capacities and utilisation ratios. Those fields must already hold calculated
' values before either method runs. The page output positions text on a ten-column grid. The Word
' output types at the current selection and calls other methods of the form between its own lines,
' so the order of those calls sets the order of sections in the document.
Partial Public Class frmJointPunch1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles one print-page event and draws the whole sheet on that page. HasMorePages is left at
    ''' its default, so everything goes on a single page.
    ''' </summary>
    Public Sub Print_Output(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim yPos As Single

        ' If the shared header routine returns False, the handler draws nothing more. Otherwise
        ' the body starts at y = 180 page units, below the area the header is expected to occupy.
        If General1.PrintCalcSheetHeaderNET(frmMain.RegisteredUser, e, False) = True Then
            yPos = 180
        Else
            Exit Sub
        End If

        ' Splits the margin width into ten equal columns. The Double result of "/" is rounded into
        ' an Integer. For example, a margin width of 650 gives Wcol = 65, so col3 = X + 195.
        Dim Wcol As Integer = e.MarginBounds.Width / 10
        Dim startX As Integer = e.MarginBounds.X
        Dim col1 As Single = startX + Wcol
        Dim col2 As Single = startX + 2 * Wcol
        Dim col3 As Single = startX + 3 * Wcol
        Dim col4 As Single = startX + 4 * Wcol
        Dim col5 As Single = startX + 5 * Wcol
        Dim col6 As Single = startX + 6 * Wcol
        Dim col7 As Single = startX + 7 * Wcol
        Dim col8 As Single = startX + 8 * Wcol
        Dim col9 As Single = startX + 9 * Wcol


        ' A fixed-pitch font keeps padded labels such as "Pd  T       = " lined up, so their
        ' equals signs fall in the same place.
        Dim PrintFont As New Font("Courier New", 10, FontStyle.Regular)
        Dim PrintFontB As New Font("Courier New", 10, FontStyle.Bold)
        Dim PrintFontBU As New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)
        ' Every vertical step below is a multiple of this height, measured on the printer's
        ' Graphics.
        Dim lineHeight As Single = PrintFont.GetHeight(e.Graphics)
        Dim PrintArea As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        e.Graphics.DrawString("BS EN ISO 19902:2007 :  14 Strength of tubular joints", PrintFontB, Brushes.Black, startX, yPos)

        yPos += 2 * lineHeight

        e.Graphics.DrawString("Member data", PrintFontB, Brushes.Black, startX, yPos)

        yPos += lineHeight

        ' Column headings go on one row and their units on the next, both using the same col1 to
        ' col6 positions as the chord and brace rows.
        e.Graphics.DrawString("Dia", PrintFont, Brushes.Black, col1, yPos)
        e.Graphics.DrawString("t", PrintFont, Brushes.Black, col2, yPos)
        e.Graphics.DrawString("Fy", PrintFont, Brushes.Black, col3, yPos)
        e.Graphics.DrawString("Pax", PrintFont, Brushes.Black, col4, yPos)
        e.Graphics.DrawString("Mip", PrintFont, Brushes.Black, col5, yPos)
        e.Graphics.DrawString("Mop", PrintFont, Brushes.Black, col6, yPos)

        yPos += lineHeight
        e.Graphics.DrawString(" mm", PrintFont, Brushes.Black, col1, yPos)
        e.Graphics.DrawString(" mm", PrintFont, Brushes.Black, col2, yPos)
        e.Graphics.DrawString(" MPa", PrintFont, Brushes.Black, col3, yPos)
        e.Graphics.DrawString(" kN", PrintFont, Brushes.Black, col4, yPos)
        e.Graphics.DrawString(" kNm", PrintFont, Brushes.Black, col5, yPos)
        e.Graphics.DrawString(" kNm", PrintFont, Brushes.Black, col6, yPos)

        yPos += lineHeight

        e.Graphics.DrawString("Chord", PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString(mChordD, PrintFont, Brushes.Black, col1, yPos)
        e.Graphics.DrawString(mChordTnom, PrintFont, Brushes.Black, col2, yPos)
        e.Graphics.DrawString(mChordFy, PrintFont, Brushes.Black, col3, yPos)
        ' When mUserSetA is True, only diameter, thickness and yield are printed for the chord,
        ' and its load cells stay blank.
        If mUserSetA = False Then
            e.Graphics.DrawString(mChordPc, PrintFont, Brushes.Black, col4, yPos)
            e.Graphics.DrawString(mChordMcip, PrintFont, Brushes.Black, col5, yPos)
            e.Graphics.DrawString(mChordMcop, PrintFont, Brushes.Black, col6, yPos)
        Else

        End If


        yPos += lineHeight

        e.Graphics.DrawString("Brace", PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString(mBraceD, PrintFont, Brushes.Black, col1, yPos)
        e.Graphics.DrawString(mBraceT, PrintFont, Brushes.Black, col2, yPos)
        e.Graphics.DrawString(mBraceFy, PrintFont, Brushes.Black, col3, yPos)
        e.Graphics.DrawString(mBracePb, PrintFont, Brushes.Black, col4, yPos)
        e.Graphics.DrawString(mBraceMbipb, PrintFont, Brushes.Black, col5, yPos)
        e.Graphics.DrawString(mBraceMbopb, PrintFont, Brushes.Black, col6, yPos)

        yPos += lineHeight

        e.Graphics.DrawString("Axial load P : compression is positive.", PrintFont, Brushes.Black, startX, yPos)

        yPos += 2 * lineHeight

        ' The chord can block appears only when mHaveChordCan is set. It adds three text lines
        ' plus a blank line, which pushes every later section down.
        If mHaveChordCan = True Then
            e.Graphics.DrawString("Chord can used   (mm).", PrintFont, Brushes.Black, startX, yPos)
            yPos += lineHeight
            e.Graphics.DrawString("Can T = " & mChordTcan, PrintFont, Brushes.Black, startX, yPos)
            e.Graphics.DrawString("Effective total distance Lc = " & mChordCanL, PrintFont, Brushes.Black, col3, yPos)
            yPos += lineHeight
            ' mCanFactor is shown to two decimals.
            e.Graphics.DrawString("r + (1-r)[Tn/Tc]^0.5 = " & Format(mCanFactor, "0.00"), PrintFont, Brushes.Black, startX, yPos)
            yPos += 2 * lineHeight
        End If


        e.Graphics.DrawString("Joint geometry", PrintFontB, Brushes.Black, startX, yPos)

        yPos += lineHeight

        ' mTheta is held in radians and converted for display. For example, mTheta = mPi/4 prints
        ' as 45.0.
        e.Graphics.DrawString(mchrTheta & "     (deg) = " & Format(mTheta * 180 / mPi, "##0.0"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString("gap   (mm) = " & Format(mGap, "##0.0"), PrintFont, Brushes.Black, col3, yPos)
        e.Graphics.DrawString("joint type   = " & mJointType, PrintFont, Brushes.Black, col6, yPos)

        yPos += lineHeight

        e.Graphics.DrawString(mchrtau & "  (t/T) = " & Format(mTau, "##0.00"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString(mchrBeta & " (d/D) = " & Format(mBeta, "##0.00"), PrintFont, Brushes.Black, col3, yPos)
        e.Graphics.DrawString(mchrGamma & " (D/2T) = " & Format(mGamma, "##0.00"), PrintFont, Brushes.Black, col6, yPos)

        yPos += lineHeight

        ' Each invalid flag that is set adds its own warning line, so zero to three lines may
        ' appear here.
        If mBetaInvalid = True Then
            e.Graphics.DrawString("* " & mchrBeta & " is outside limits", PrintFont, Brushes.Black, startX, yPos)
            yPos += lineHeight
        End If

        If mGammaInvalid = True Then
            e.Graphics.DrawString("* " & mchrGamma & " is outside limits", PrintFont, Brushes.Black, startX, yPos)
            yPos += lineHeight
        End If

        If mThetaInvalid = True Then
            e.Graphics.DrawString("* " & mchrTheta & " is outside limits", PrintFont, Brushes.Black, startX, yPos)
            yPos += lineHeight
        End If


        yPos += lineHeight

        e.Graphics.DrawString("Q factors", PrintFontB, Brushes.Black, startX, yPos)

        yPos += lineHeight

        e.Graphics.DrawString("Qu(T) = " & Format(mQuT, "##0.00"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString("Qu(C) = " & Format(mQuC, "##0.00"), PrintFont, Brushes.Black, col3, yPos)
        yPos += lineHeight
        e.Graphics.DrawString("Qu(ip) = " & Format(mQuip, "##0.00"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString("Qu(op) = " & Format(mQuop, "##0.00"), PrintFont, Brushes.Black, col3, yPos)
        yPos += lineHeight
        ' The Qf values use "#0.00", so a value below 1 still shows a leading zero, such as 0.85.
        e.Graphics.DrawString("Qf(Ax) = " & Format(mQfax, "#0.00"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString("Qf(ip) = " & Format(mQfip, "#0.00"), PrintFont, Brushes.Black, col3, yPos)
        e.Graphics.DrawString("Qf(op) = " & Format(mQfop, "#0.00"), PrintFont, Brushes.Black, col6, yPos)

        yPos += lineHeight
        e.Graphics.DrawString("Q(beta) = " & Format(mQbeta, "##0.00"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString("Q(gap)   (K joints only) = " & Format(mQgap, "##0.00"), PrintFont, Brushes.Black, col3, yPos)

        yPos += 2 * lineHeight

        e.Graphics.DrawString("Joint capacities", PrintFontB, Brushes.Black, startX, yPos)
        yPos += lineHeight

        ' The padding spaces in each label line up the three equals signs in the fixed-pitch font.
        e.Graphics.DrawString("Joint resistance factor " & mchrGamma & "Rj             = " & Format(mGammaRj, "0.000"), PrintFont, Brushes.Black, startX, yPos)
        yPos += lineHeight
        e.Graphics.DrawString("Joint material factor " & mchrGamma & "Rq               = " & Format(mGammaRq, "0.000"), PrintFont, Brushes.Black, startX, yPos)
        yPos += lineHeight
        e.Graphics.DrawString("Joint partial resistance factor " & mchrGamma & "Zj   = " & Format(mGammaZj, "0.000"), PrintFont, Brushes.Black, startX, yPos)

        yPos += 2 * lineHeight

        e.Graphics.DrawString("Pd  T       = " & Format(mPd_T, "##0.0"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString("kN", PrintFont, Brushes.Black, col3, yPos)

        yPos += lineHeight

        e.Graphics.DrawString("Pd  C       = " & Format(mPd_C, "##0.0"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString("kN", PrintFont, Brushes.Black, col3, yPos)

        yPos += lineHeight

        e.Graphics.DrawString("Md  ip      = " & Format(mMd_ipb, "##0.0"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString("kN-m", PrintFont, Brushes.Black, col3, yPos)

        yPos += lineHeight

        e.Graphics.DrawString("Md  op      = " & Format(mMd_opb, "##0.0"), PrintFont, Brushes.Black, startX, yPos)
        e.Graphics.DrawString("kN-m", PrintFont, Brushes.Black, col3, yPos)

        yPos += 2 * lineHeight

        e.Graphics.DrawString("Code check results", PrintFontB, Brushes.Black, startX, yPos)
        yPos += lineHeight

        ' Uj is the sum of the three interaction ratios. For example, 0.40 + 0.25 + 0.10 gives
        ' SumU = 0.75.
        Dim SumU As Double = mIR1 + mIR2 + mIR3
        e.Graphics.DrawString("14.3.6 strength check", PrintFont, Brushes.Black, startX, yPos)
        yPos += lineHeight
        e.Graphics.DrawString("Uj = " & Format(mIR1, "#0.00") & " + " & Format(mIR2, "#0.00") & " + " & Format(mIR3, "#0.00") & " = " & Format(SumU, "#0.00"), PrintFont, Brushes.Black, startX, yPos)
        yPos += 2 * lineHeight

        e.Graphics.DrawString("14.3-12 all joints: Uj <= " & mIR14_3_12, PrintFont, Brushes.Black, startX, yPos)
        ' The comparison includes equality, so SumU exactly at the limit is reported O.K. With a
        ' limit of 1.0, the example 0.75 passes.
        If SumU <= mIR14_3_12 Then
            e.Graphics.DrawString(" Joint  O.K ", PrintFontBU, Brushes.Black, col5, yPos)
        Else
            e.Graphics.DrawString(" Joint  FAILS", PrintFontBU, Brushes.Black, col5, yPos)
        End If
        yPos += 2 * lineHeight

        ' mUbrace is printed without formatting. The second limit, mIR14_3_13, is shown to two
        ' decimals and checked against the same SumU. The two verdicts are independent, so one can
        ' pass while the other fails.
        e.Graphics.DrawString("14.3-13 all critical joints, Ub = " & mUbrace, PrintFont, Brushes.Black, startX, yPos)
        yPos += lineHeight
        e.Graphics.DrawString("Uj <= Ub / " & mchrGamma & "zj  = " & Format(mIR14_3_13, "0.00"), PrintFont, Brushes.Black, startX, yPos)
        If SumU <= mIR14_3_13 Then
            e.Graphics.DrawString(" Joint  O.K ", PrintFontBU, Brushes.Black, col5, yPos)
        Else
            e.Graphics.DrawString(" Joint  FAILS", PrintFontBU, Brushes.Black, col5, yPos)
        End If

        ' A four-line gap separates the results from the three shared footer lines.
        yPos += 4 * lineHeight

        e.Graphics.DrawString(General1.Footer1, PrintFont, Brushes.Black, startX, yPos)
        yPos += lineHeight
        e.Graphics.DrawString(General1.Footer2, PrintFont, Brushes.Black, startX, yPos)
        yPos += lineHeight
        e.Graphics.DrawString(General1.Footer3, PrintFont, Brushes.Black, startX, yPos)
        yPos += lineHeight
        ' The fonts created for this page are released here. The stock black brush is shared and
        ' is not disposed.
        PrintFont.Dispose()
        PrintFontB.Dispose()
        PrintFontBU.Dispose()


    End Sub
    ''' <summary>
    ''' Writes the same results into Word through late-bound automation. The Word application and
    ''' document objects are kept in the form fields mobjWord and mobjDoc. The new document is based
    ''' on the toolkit.dot template in the application folder.
    ''' </summary>
    Public Sub PrintOutputWord()

        mobjWord = CreateObject("Word.application")

        If Not mobjWord Is Nothing Then
            mobjWord.Visible = True
        End If
        mobjDoc = mobjWord.Documents.Add(My.Application.Info.DirectoryPath & "\toolkit.dot")

        Dim bError As Boolean
        Dim strData As String
        Dim strQAQC As String
        Dim strQASTR As String


        ' strData, strQAQC and strQASTR are not assigned anywhere else in this method. The closing
        ' lines therefore type whatever this call leaves in them, and bError decides whether the
        ' body is written at all.
        General1.PrintCalcSheetHeaderMSWord(mobjWord, frmMain.RegisteredUser, bError, strData, strQAQC, strQASTR, "")

        ' On a header error the document is closed and nothing further is typed.
        If bError Then
            mobjDoc.Close()
        Else
            ' All text goes in at the Word selection. The helper calls inside this block write
            ' between these lines, so moving a call moves its section in the document.
            With mobjWord.Selection
                ' Clearing the paragraph's tab stops leaves the vbTab before each unit to fall on
                ' Word's default stops.
                .Paragraphs(1).tabstops.clearall
                .font.Name = "arial"
                .font.Size = 10
                .typetext(vbCrLf)
                .typetext("BS EN ISO 19902:2007 :  14 Strength of tubular joints" & vbCrLf)
                .typetext(vbCrLf)

                PrintDesignLoadsWord()
                PrintQfactorsWord()

                ' Bold is switched on only for the heading and switched off before the body text
                ' that follows.
                .font.Bold = True
                .typetext("Joint capacities" & vbCrLf)
                .font.Bold = False

                .typetext("Joint resistance factor  ")
                ' PrintGammaWord receives the text that follows the gamma symbol. For example,
                ' mGammaRj = 1.05 passes "R,j = 1.050" plus a line break.
                PrintGammaWord("R,j = " & Format(mGammaRj, "##0.000") & vbCrLf)
                .typetext("Joint material factor  ")
                PrintGammaWord("R,q = " & Format(mGammaRq, "##0.000") & vbCrLf)
                .typetext("Joint partial resistance factor  ")
                PrintGammaWord("Z,j = " & Format(mGammaZj, "##0.000") & vbCrLf)




                .typetext(vbCrLf)

                ' A tab separates each value from its unit so the units sit in a column.
                .typetext("Pd T      = " & Format(mPd_T, "##0.0") & vbTab & "kN" & vbCrLf)
                .typetext("Pd C      = " & Format(mPd_C, "##0.0") & vbTab & "kN" & vbCrLf)
                .typetext("Md (ip)  = " & Format(mMd_ipb, "##0.0") & vbTab & "kN-m" & vbCrLf)
                .typetext("Md (op)  = " & Format(mMd_opb, "##0.0") & vbTab & "kN-m" & vbCrLf)
                .typetext(vbCrLf)


                PrintCodeCheckWord()


                .typetext(vbCrLf & vbCrLf)
                ' The QA strings follow after two blank lines. The last one has no trailing line
                ' break.
                .typetext(strData & vbCrLf)
                .typetext(strQAQC & vbCrLf)
                .typetext(strQASTR)

            End With
        End If

    End Sub


End Class
