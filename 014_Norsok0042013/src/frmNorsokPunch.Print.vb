' Lays out the results of a tubular joint check, headed Norsok N-004 6.4, in two forms: drawn onto
' a printed page through GDI+, and typed into a Word document through late-bound automation. Both
' paths only read the form's fields (member data, geometry ratios, Q factors, capacities and the
' three ratios mIR1 to mIR3) and never set them. Print_Output is a page handler that places text
' on a grid of ten equal columns across the margin and steps y down by the font's line height.
' PrintOutputWord starts Word and stores it in mobjWord, which the Word helper routines then type
' into at the current selection, so they only work after it has run. Both outputs end with a
' pass/fail verdict from the sum of the three ratios and three footer lines.
Partial Friend Class frmNorsokPunch
    Inherits System.Windows.Forms.Form


    Public Sub Print_Output(ByVal sender As System.Object, _
                ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' this handles the printing of the results , in a nice format on the printing sheet
        ' it adds headings and footers on each page.
        '--------------------------------------------------------------------------------

        Dim nCharsWide As Integer
        Dim HeaderFont As System.Drawing.Font
        Dim normalfont As System.Drawing.Font
        Dim myfont As System.Drawing.Font
        Dim lineheight As Single
        Dim Location As SizeF
        Dim Totalfactor As Double
        Dim Str As String
        Dim col0 As Integer
        Dim col1, col2, col3, col4, col5, col6, col7, col8, col9, y As Single


        ' If the shared header routine returns False, nothing else is drawn. Otherwise the body
        ' starts at a fixed y of 180, which leaves room for whatever the header drew.
        If Not General1.PrintCalcSheetHeaderNET(frmMain.RegisteredUser, e, False) Then Exit Sub
        y = 180

        ' Divides the printable width into ten equal columns. For example, a MarginBounds width of
        ' 650 gives 65, so with X = 100 the columns start at 100, 165, 230 and so on up to col9 =
        ' 685.
        nCharsWide = CInt(e.MarginBounds.Width / 10) ' allow for font

        col0 = e.MarginBounds.X
        col1 = col0 + nCharsWide
        col2 = col0 + 2 * nCharsWide
        col3 = col0 + 3 * nCharsWide
        col4 = col0 + 4 * nCharsWide
        col5 = col0 + 5 * nCharsWide
        col6 = col0 + 6 * nCharsWide
        col7 = col0 + 7 * nCharsWide
        col8 = col0 + 8 * nCharsWide
        col9 = col0 + 9 * nCharsWide

        ' All three fonts are the fixed-width Courier New, so labels padded with spaces line up
        ' within a column. They are disposed at the end of the method, so a run that leaves
        ' through the early Exit Sub never creates them.
        normalfont = New Font("Courier New", 10, FontStyle.Regular)
        HeaderFont = New Font("Courier New", 10, FontStyle.Bold)
        myfont = New Font("Courier New", 10, FontStyle.Bold Or FontStyle.Underline)

        ' A single line height taken from the regular font drives every vertical step, including
        ' the bold lines.
        lineheight = normalfont.GetHeight(e.Graphics)


        Location = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        e.Graphics.DrawString("Norsok N-004 Rev 3 2013 :  6.4 Tubular joints", HeaderFont, Brushes.Black, col0, y)
        y = y + 2 * lineheight

        '------------------------------------
        '  print loads 
        '-------------------------------------------
        e.Graphics.DrawString("Member data", HeaderFont, Brushes.Black, col0, y)
        y = y + lineheight
        e.Graphics.DrawString("Dia", normalfont, Brushes.Black, col1, y)
        e.Graphics.DrawString("t", normalfont, Brushes.Black, col2, y)
        e.Graphics.DrawString("Fy", normalfont, Brushes.Black, col3, y)
        e.Graphics.DrawString("Pax", normalfont, Brushes.Black, col4, y)
        e.Graphics.DrawString("Mip", normalfont, Brushes.Black, col5, y)
        e.Graphics.DrawString("Mop", normalfont, Brushes.Black, col6, y)

        y = y + lineheight
        e.Graphics.DrawString(" mm", normalfont, Brushes.Black, col1, y)
        e.Graphics.DrawString(" mm", normalfont, Brushes.Black, col2, y)
        e.Graphics.DrawString(" MPa", normalfont, Brushes.Black, col3, y)
        e.Graphics.DrawString(" kN", normalfont, Brushes.Black, col4, y)
        e.Graphics.DrawString(" kNm", normalfont, Brushes.Black, col5, y)
        e.Graphics.DrawString(" kNm", normalfont, Brushes.Black, col6, y)

        y = y + lineheight
        e.Graphics.DrawString("Chord", normalfont, Brushes.Black, col0, y)
        ' Chord and brace values are drawn directly, with no Format call. Their printed form
        ' therefore depends on how those fields turn into text.
        e.Graphics.DrawString(mChordD, normalfont, Brushes.Black, col1, y)
        e.Graphics.DrawString(mChordTnom, normalfont, Brushes.Black, col2, y)
        e.Graphics.DrawString(mChordFy, normalfont, Brushes.Black, col3, y)
        ' Chord loads are only printed when chord parameter A was computed. When the user has set
        ' A, the chord row shows its geometry and yield strength but leaves the load columns
        ' blank.
        If Not mUserSetA Then
            e.Graphics.DrawString(mChordAx, normalfont, Brushes.Black, col4, y)
            e.Graphics.DrawString(mChordMip, normalfont, Brushes.Black, col5, y)
            e.Graphics.DrawString(mChordMop, normalfont, Brushes.Black, col6, y)
        Else

        End If


        y = y + lineheight
        e.Graphics.DrawString("Brace", normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString(mBraceD, normalfont, Brushes.Black, col1, y)
        e.Graphics.DrawString(mBraceT, normalfont, Brushes.Black, col2, y)
        e.Graphics.DrawString(mBraceFy, normalfont, Brushes.Black, col3, y)
        e.Graphics.DrawString(mBraceAx, normalfont, Brushes.Black, col4, y)
        e.Graphics.DrawString(mBraceMip, normalfont, Brushes.Black, col5, y)
        e.Graphics.DrawString(mBraceMop, normalfont, Brushes.Black, col6, y)

        y = y + lineheight
        e.Graphics.DrawString("Axial load P : compression is positive.", normalfont, Brushes.Black, col0, y)
        '-------------------------------------
        ' chord can geometry
        '----------------------------
        y = y + 2 * lineheight
        ' The chord can block adds three lines only when a can is used. Everything below it moves
        ' down by that amount.
        If mHaveChordCan Then
            e.Graphics.DrawString("Chord can used   (mm).", normalfont, Brushes.Black, col0, y)
            y = y + lineheight
            e.Graphics.DrawString("Can T = " & CStr(mChordTcan), normalfont, Brushes.Black, col0, y)
            e.Graphics.DrawString("Effective total distance Lc = " & CStr(mChordCanL), normalfont, Brushes.Black, col3, y)
            y = y + lineheight
            e.Graphics.DrawString("r + (1-r)[Tn/Tc]^0.5 = " & Format(mCanFactor, "0.00"), normalfont, Brushes.Black, col0, y)
            y = y + lineheight
        End If
        '-------------------------
        ' joint geometry
        '----------------------
        e.Graphics.DrawString("Joint geometry", HeaderFont, Brushes.Black, col0, y)
        y = y + lineheight
        ' mTheta is held in radians and converted here for display. For example, mTheta = 0.7854
        ' with mPi = 3.14159 prints as 45.0.
        e.Graphics.DrawString(mchrTheta & "  (deg) = " & Format(mTheta * 180.0 / mPi, "##0.0"), normalfont, Brushes.Black, col0, y)

        e.Graphics.DrawString("gap   (mm) = " & Format(mGap, "##0.0"), normalfont, Brushes.Black, col3, y)
        e.Graphics.DrawString("joint type   = " & mJointType, normalfont, Brushes.Black, col6, y)

        y = y + lineheight

        e.Graphics.DrawString(mchrtau & "   (t/T) = " & Format(mTau, "##0.00"), normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString(mchrBeta & " (d/D) = " & Format(mBeta, "##0.00"), normalfont, Brushes.Black, col3, y)
        e.Graphics.DrawString(mchrGamma & " (D/2T) = " & Format(mGamma, "##0.00"), normalfont, Brushes.Black, col6, y)

        y = y + lineheight
        ' Each out-of-limits flag adds its own warning line and pushes the following sections
        ' down. With all three flags set, three extra lines appear.
        If mBetaInvalid Then
            e.Graphics.DrawString("* " & mchrBeta & " is outside limits", normalfont, Brushes.Black, col0, y)
            y = y + lineheight
        End If
        If mGammaInvalid Then
            e.Graphics.DrawString("* " & mchrGamma & " is outside limits", normalfont, Brushes.Black, col0, y)
            y = y + lineheight
        End If
        If mThetaInvalid Then
            e.Graphics.DrawString("* " & mchrTheta & " is outside limits", normalfont, Brushes.Black, col0, y)
            y = y + lineheight
        End If


        y = y + lineheight
        e.Graphics.DrawString("Q factors", HeaderFont, Brushes.Black, col0, y)
        y = y + lineheight

        ' The second step leaves a blank line between the Q factors heading and its first value.
        y = y + lineheight
        ' A is printed the same way in both branches. When the user set it, a note is added at
        ' column 4 on the same line.
        If Not mUserSetA Then
            e.Graphics.DrawString("chord parameter A = " & Format(mChord_A, "##0.00"), normalfont, Brushes.Black, col0, y)
        Else
            e.Graphics.DrawString("chord parameter A = " & Format(mChord_A, "##0.00"), normalfont, Brushes.Black, col0, y)
            e.Graphics.DrawString("(A has been set by user)", normalfont, Brushes.Black, col4, y)
        End If

        y = y + lineheight
        e.Graphics.DrawString("Qu(T) = " & Format(mQuT, "##0.00"), normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString("Qu(C) = " & Format(mQuC, "##0.00"), normalfont, Brushes.Black, col3, y)

        y = y + lineheight
        e.Graphics.DrawString("Qu(ip) = " & Format(mQuip, "##0.00"), normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString("Qu(op) = " & Format(mQuop, "##0.00"), normalfont, Brushes.Black, col3, y)

        y = y + lineheight
        e.Graphics.DrawString("Qf(Ax) = " & Format(mQfax, "#0.00"), normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString("Qf(ip) = " & Format(mQfip, "#0.00"), normalfont, Brushes.Black, col3, y)
        e.Graphics.DrawString("Qf(op) = " & Format(mQfop, "#0.00"), normalfont, Brushes.Black, col6, y)

        y = y + lineheight
        e.Graphics.DrawString("Q(beta) = " & Format(mQbeta, "##0.00"), normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString("Q(gap)   (K joints only) = " & Format(mQgap, "##0.00"), normalfont, Brushes.Black, col3, y)
        '-------------------------------
        ' print capacities
        '---------------------------------------

        y = y + 2 * lineheight
        e.Graphics.DrawString("Joint capacities", HeaderFont, Brushes.Black, col0, y)

        y = y + lineheight



        ' Only the wording of the material factor line depends on the load category. The value
        ' shown is mGammaMat in both cases.
        If mHaveALSload Then
            e.Graphics.DrawString("Material factor. Loads are ALS/SLS.  " & mchrGamma & "M  = " & Format(mGammaMat, "##0.000"), normalfont, Brushes.Black, col0, y)
        Else
            e.Graphics.DrawString("Material factor. Loads are ULS. " & mchrGamma & "M  = " & Format(mGammaMat, "##0.000"), normalfont, Brushes.Black, col0, y)

        End If

        y = y + 2 * lineheight
        e.Graphics.DrawString("Nt.Rd       = " & Format(mNrd_T, "##0.0"), normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString("kN", normalfont, Brushes.Black, col3, y)

        y = y + lineheight
        e.Graphics.DrawString("Nc.Rd       = " & Format(mNrd_C, "##0.0"), normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString("kN", normalfont, Brushes.Black, col3, y)

        y = y + lineheight
        e.Graphics.DrawString("My.Rd (ip)  = " & Format(mMrd_ip, "##0.0"), normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString("kN-m", normalfont, Brushes.Black, col3, y)

        y = y + lineheight
        e.Graphics.DrawString("Mz.Rd (op)  = " & Format(mMrd_op, "##0.0"), normalfont, Brushes.Black, col0, y)
        e.Graphics.DrawString("kN-m", normalfont, Brushes.Black, col3, y)
        '------------------------------
        ' print results of code checks
        '----------------------------------
        y = y + 2 * lineheight
        e.Graphics.DrawString("Code check results", HeaderFont, Brushes.Black, col0, y)
        y = y + lineheight


        ' The check passes when the three ratios add up to at most 1. For example, 0.40 + 0.35 +
        ' 0.20 = 0.95 prints "Joint OK", while 0.50 + 0.40 + 0.20 = 1.10 prints "Joint FAILS".
        Totalfactor = mIR1 + mIR2 + mIR3


        e.Graphics.DrawString("6.4.3.6 Strength Check", normalfont, Brushes.Black, col0, y)
        y = y + lineheight
        e.Graphics.DrawString("(6.57)", normalfont, Brushes.Black, col0, y)
        y = y + lineheight

        Str = Format(mIR1, "#0.00") & " + " & _
              Format(mIR2, "#0.00") & " + " & _
              Format(mIR3, "#0.00") & " = " & _
              Format(Totalfactor, "#0.00")
        e.Graphics.DrawString(Str, normalfont, Brushes.Black, col0, y)

        ' The comparison uses the full-precision sum, not the rounded text. A sum of 1.004 shows
        ' as 1.00 but still fails.
        If Totalfactor <= 1.0# Then
            e.Graphics.DrawString(" Joint  OK ", myfont, Brushes.Black, col5, y)
        Else
            e.Graphics.DrawString(" Joint  FAILS ", myfont, Brushes.Black, col5, y)
        End If


        '---------------------------------------------
        ' print off footers
        '--------------------------------------
        y = y + 4 * lineheight
        ' e.HasMorePages is never set, so the whole report, footers included, is drawn on this
        ' single page.
        e.Graphics.DrawString(General1.Footer1, normalfont, Brushes.Black, col0, y)
        y = y + lineheight
        e.Graphics.DrawString(General1.Footer2, normalfont, Brushes.Black, col0, y)
        y = y + lineheight
        e.Graphics.DrawString(General1.Footer3, normalfont, Brushes.Black, col0, y)
        y = y + lineheight

        normalfont.Dispose()
        HeaderFont.Dispose()
        myfont.Dispose()


    End Sub


    '=============================================================================================
    ' output section word
    '============================================================================================
    Public Sub PrintOutputWord()
        ' prints output to word document
        ' uses toolkit.dot in the application directory

        Dim WordMacroExits As Boolean
        Dim strFooter1 As String
        Dim strFooter2 As String
        Dim strFooter3 As String


        Dim oFont As Object
        Dim oSelection As Object


        ' Word is started through late binding, so every member call on mobjWord and mobjDoc is
        ' resolved at run time. If Word is not installed, the failure shows up here or at the
        ' first member access.
        mobjWord = CreateObject("Word.application")

        If Not (mobjWord Is Nothing) Then
            mobjWord.Visible = True
        End If

        ' The new document is based on toolkit.dot in the application folder. The text that
        ' follows goes into this document through Word's current selection.
        mobjDoc = mobjWord.Documents.Add((My.Application.Info.DirectoryPath & "\toolkit.dot"))


        ' now print off the data , loads , joint geometry , Q factors, failure modes, code checks


        Call General1.PrintCalcSheetHeaderMSWord(mobjWord, frmMain.RegisteredUser, WordMacroExits, strFooter1, strFooter2, strFooter3, "")
        ' When the header routine signals an exit, the new document is closed and the field
        ' cleared before any results are typed. mobjWord itself stays assigned.
        If WordMacroExits Then
            mobjDoc.Close()
            mobjDoc = Nothing

            Exit Sub
        End If
        '--------------------------------------------------
        ' output starts here
        '------------------------------------------------
        oSelection = mobjWord.selection
        ' Clears the tab stops on the current paragraph and sets the font for the text typed after
        ' it: Arial 10.
        oSelection.Paragraphs(1).tabstops.clearall()
        oFont = oSelection.font
        oFont.Name = "arial"
        oFont = oSelection.font
        oFont.SIZE = 10

        oSelection.typetext(vbCrLf)
        oSelection.typetext("Norsok N-004 Rev 3 2013 :  6.4 Tubular joints" & vbCrLf)
        oSelection.typetext(vbCrLf)

        ' The loads section comes first, then the Q factors section, each through its own routine.
        ' Both are called after the selection and font are set up here.
        Call PrintDesignLoadsWord()

        Call PrintQfactorsWord()

        '------------------------
        ' print capacities
        '---------------------------------------------------
        oFont = oSelection.font
        oFont.Bold = True
        oSelection.typetext("Joint capacities" & vbCrLf)
        oFont = oSelection.font
        oFont.Bold = False

        ' Unlike the printed page, this line does not say whether the loads are ALS/SLS or ULS.
        oSelection.typetext("Material factor " & mchrGamma & "M   = " & Format(mGammaMat, "##0.000") & vbCrLf)

        ' A tab separates each value from its unit so the units line up at Word's tab positions.
        oSelection.typetext("Nt.Rd       = " & Format(mNrd_T, "##0.0") & vbTab & "kN" & vbCrLf)

        oSelection.typetext("Nc.Rd       = " & Format(mNrd_C, "##0.0") & vbTab & "kN" & vbCrLf)

        oSelection.typetext("My.Rd (ip)  = " & Format(mMrd_ip, "##0.0") & vbTab & "kN-m" & vbCrLf)

        oSelection.typetext("Mz.Rd (op)  = " & Format(mMrd_op, "##0.0") & vbTab & "kN-m" & vbCrLf)

        oSelection.typetext(vbCrLf)

        ' PrintCodeCheckWord resets bold and underline before it returns, so the footers below are
        ' typed in plain text.
        Call PrintCodeCheckWord()

        '-----------------------------
        ' print off the footers
        '-----------------------------------
        oSelection.typetext(vbCrLf & vbCrLf)

        oSelection.typetext(strFooter1 & vbCrLf)
        oSelection.typetext(strFooter2 & vbCrLf)
        oSelection.typetext(strFooter3)

        oSelection = Nothing

    End Sub
    ''' <summary>
    ''' Types the code check heading, the ratio sum and the verdict at Word's current selection. It
    ''' relies on mobjWord already holding the running Word instance set up by PrintOutputWord.
    ''' </summary>
    Private Sub PrintCodeCheckWord()
        Dim oFont As Object
        Dim oSelection As Object
        Dim Totalfactor As Double
        oSelection = mobjWord.selection
        oFont = oSelection.font
        oFont.Bold = True

        oSelection.typetext("Code check results" & vbCrLf)
        oFont = oSelection.font
        oFont.Bold = False

        oSelection.typetext(vbCrLf)


        ' Uses the same pass rule as the printed page: the sum of mIR1, mIR2 and mIR3 must be 1 or
        ' less.
        Totalfactor = mIR1 + mIR2 + mIR3

        oSelection.typetext("6.4.3.6 strength check" & vbCrLf)
        oSelection.typetext("(6.57)" & vbCrLf)

        oSelection.typetext(Format(mIR1, "#0.00") & " + " & _
                            Format(mIR2, "#0.00") & " + " & _
                            Format(mIR3, "#0.00") & " = " & _
                            Format(Totalfactor, "#0.00") & vbCrLf)

        oFont = oSelection.font
        ' Bold is turned on before the branch, so whichever verdict is typed comes out bold.
        oFont.Bold = True

        If Totalfactor <= 1.0# Then
            ' In the pass case the four tabs are typed before underline is switched on. Only the
            ' "Joint O.K" text is underlined, not the leading white space.
            oSelection.typetext("" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & "")
            oFont = oSelection.font

            oFont.underline = True

            oSelection.typetext("Joint  O.K ")
        Else
            ' The fail verdict is typed as tabs and text in one call, so it is bold but not
            ' underlined.
            oSelection.typetext("" & Chr(9) & Chr(9) & Chr(9) & Chr(9) & " Joint  FAILS")
        End If
        ' Both bold and underline are switched off after either branch, so later text in the
        ' document starts in plain style.
        oFont = oSelection.font
        oFont.Bold = False
        oFont = oSelection.font
        oFont.underline = False


        oSelection = Nothing

    End Sub

End Class
