' Writes the check's Q factors, member loads and joint geometry as text into Word, recomputes the
' whole joint check, draws a schematic of the brace on the chord, and handles the chord-can toggle
' and the details button. Both Word routines type at the current selection of mobjWord, so their
' output appears in the order they are called. Recalculate_All clears the mCalcDetails log, sets
' the material factor and the chord thickness, and stops if CheckInputData raises its stopper
' flag. Otherwise it runs the stress calculation, the code check and the display, in that order.
' The details button shows the log left by the last recalculation.
Option Strict Off
Option Explicit On
Imports UserData_NET
Partial Friend Class frmNorsokPunch
	Inherits System.Windows.Forms.Form

	Private Sub PrintQfactorsWord()
		
		' print designloads
		With mobjWord.selection
			.font.Bold = True
			.typetext("Q factors" & vbCrLf)
			.font.Bold = False
			' Both branches print A. When the user set A, a note follows after two blank lines.
			If mUserSetA = False Then
                .typetext("chord stress ratio  A = " & Format(mChord_A, "##0.00") & vbCrLf)
			Else
                .typetext("chord stress ratio  A = " & Format(mChord_A, "##0.00") & vbCrLf)
				.typetext(vbCrLf & vbCrLf & "(A has been set by user)" & vbCrLf)
			End If
			.typetext("Qu(T) = " & Format(mQuT, "##0.00") & vbTab)
			.typetext("Qu(C) = " & Format(mQuC, "##0.00") & vbCrLf)
			.typetext("Qu(ip) = " & Format(mQuip, "##0.00") & vbTab)
			.typetext("Qu(op) = " & Format(mQuop, "##0.00") & vbCrLf)
			.typetext("Qf(Ax) = " & Format(mQfax, "#0.00") & vbTab)
			.typetext("Qf(ip) = " & Format(mQfip, "#0.00") & vbTab)
			.typetext("Qf(op) = " & Format(mQfop, "#0.00") & vbCrLf)
			
			.typetext("Q(beta) = " & Format(mQbeta, "#0.00") & vbTab)
			.typetext("Q(gap)   (K joints only) = " & Format(mQgap, "##0.00") & vbCrLf)
			.typetext(vbCrLf) ' blank line
		End With
	End Sub
	
	Private Sub PrintDesignLoadsWord()
		' print designloads
		With mobjWord.selection
			.font.Bold = True
			.typetext("Member data" & vbCrLf)
			.font.Bold = False
			' Seven tab stops, 50 apart, line up the label column and the six value columns typed
			' below.
			.Paragraphs.tabstops.Add(position:=50)
			.Paragraphs.tabstops.Add(position:=100)
			.Paragraphs.tabstops.Add(position:=150)
			.Paragraphs.tabstops.Add(position:=200)
			.Paragraphs.tabstops.Add(position:=250)
			.Paragraphs.tabstops.Add(position:=300)
			.Paragraphs.tabstops.Add(position:=350)
			
			.typetext("" & vbTab & " Dia" & vbTab & " t" & vbTab & " Fy" & vbTab)
			.typetext(" Pax" & vbTab & " Mip" & vbTab & " Mop" & vbCrLf)
			
			.typetext("" & vbTab & "mm" & vbTab & "mm" & vbTab & "MPa" & vbTab)
			.typetext("kN" & vbTab & "kNm" & vbTab & "kNm" & vbCrLf)
			
			' chord data Ax, Mip, Mop are zero if user set A factor
            .typetext("Chord" & vbTab)
            .typetext(mChordD & vbTab & mChordTnom & vbTab & mChordFy & vbTab)
			' When A was set by the user, the chord loads are left out and only a line break ends
			' the row.
			If mUserSetA = False Then
                .typetext(mChordAx & vbTab & mChordMip & vbTab & mChordMop & vbCrLf)
			Else
				.typetext(vbCrLf)
			End If
			
			.typetext("Brace" & vbTab)
            .typetext(mBraceD & vbTab & mBraceT & vbTab & mBraceFy & vbTab)
            .typetext(mBraceAx & vbTab & mBraceMip & vbTab & mBraceMop & vbCrLf & vbCrLf)
			
            .typetext("Axial load N.Sd : compression is positive." & vbCrLf)
			.typetext(vbCrLf)

            If mHaveChordCan = True Then
                .typetext("Chord can used   (mm).")
                .typetext("Can T = " & mChordTcan & vbTab & "Effective total distance Lc = " & mChordCanL & vbCrLf)
                .typetext("r + (1-r)[Tn/Tc]^0.5 = " & Format(mCanFactor, "0.00") & vbCrLf)
                .typetext(vbCrLf) ' blank line
            End If

			' geometry
			.font.Bold = True
			.typetext("Joint geometry" & vbCrLf)
			.font.Bold = False
            ' mTheta is held in radians and shown in degrees, e.g. 0.7854 * 180 / pi gives 45.0.
            .typetext(mchrTheta & "  (deg) = " & Format(mTheta * 180 / mPi, "##0.0") & vbTab)
            .typetext("gap   (mm) = " & Format(mGap, "##0.0") & vbTab)
            .typetext("joint type   = " & mJointType & vbCrLf)
            .typetext(mchrtau & "   (t/T) = " & Format(mTau, "##0.00") & vbTab)
            .typetext(mchrBeta & " (d/D) = " & Format(mBeta, "##0.00") & vbTab)
            .typetext(mchrGamma & " (D/2T) = " & Format(mGamma, "##0.00") & vbCrLf & vbCrLf)
			
			' Each raised flag appends a warning marker for that parameter after the geometry
			' lines.
			If mBetaInvalid = True Then .typetext("* " & mchrBeta & " is outside limits")
			If mGammaInvalid = True Then .typetext("* " & mchrGamma & " is outside limits")
            If mThetaInvalid = True Then .typetext("* " & mchrTheta & " is outside limits")
		End With
		
	End Sub
	
    Private Sub Recalculate_All()
        Dim stopper As Boolean
        ' The log is cleared first, so the details window shows only this run.
        mCalcDetails = ""

        AddCalcDetails(My.Application.Info.ProductName)

        ' Accidental limit state loads use a material factor of 1.00. All other loads use 1.15.
        If mHaveALSload = True Then
            mGammaMat = 1
        Else
            mGammaMat = 1.15
        End If
        AddCalcDetails(mchrGamma & "M = " & Format(mGammaMat, "0.00"))

        AddCalcDetails("Chord")
        AddCalcDetails(" dia = " & mChordD & "    Tnom = " & mChordTnom & "    Tcan = " & mChordTcan)

        AddCalcDetails("Brace")
        AddCalcDetails(" dia = " & mBraceD & "    T = " & mBraceT)
        AddCalcDetails("")

        ' mChordT is chosen before the checks and calculations run: the can thickness when a can
        ' is used, otherwise the nominal thickness.
        If mHaveChordCan = True Then
            AddCalcDetails("Using T = Tc")
            mChordT = mChordTcan
        Else
            mChordT = mChordTnom
        End If

        CheckInputData(stopper)
        ' On failure the routine exits before the error label is cleared, so whatever
        ' CheckInputData left there stays on screen.
        If stopper = True Then Exit Sub

        lblerror.BackColor = System.Drawing.SystemColors.Control
        lblerror.Text = ""
        lblerror.Visible = False

        Calc_member_stresses()
        CodeCheck()
        Display_results()

    End Sub
	
	''' <summary>
	''' Builds a new bitmap with the chord as a centred rectangle and the brace as a four-point
	''' polygon on top of it, then swaps the bitmap into the PictureBox.
	''' </summary>
	Private Sub Draw_geometry(ByVal pic As System.Windows.Forms.PictureBox)
        Dim surface As Bitmap
        Dim GR As Graphics
        Dim chord As Rectangle
        Dim chordBrush, WhiteBrush As SolidBrush
        Dim Gridpen, bracepen As Pen
        Dim picWidth, picHeight As Long
        Dim chordthkInPixels, bracethkInPixels As Double
        Dim ybraceoffset As Double
        Dim ybraceVoffset As Double
        Dim hbrace, wbraceangle As Double
        Dim myPoints() As Point
        Dim textFont As Font
        Dim w0 As Double
        Dim x0, y0 As Long
        Dim ex As Exception

        ' A zero chord diameter would divide by zero in the pixel scale below, so nothing is drawn
        ' and the old image stays.
        If mChordD = 0 Then Exit Sub

        surface = New Bitmap(pic.Width, pic.Height, Imaging.PixelFormat.Format32bppPArgb)
        GR = Graphics.FromImage(surface)
        GR.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        GR.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        GR.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        Gridpen = New Pen(Color.DarkSlateGray, 1)
        bracepen = New Pen(Color.Black, 1)
        textFont = New Font("Arial", 10, FontStyle.Regular)
        chordBrush = New SolidBrush(Color.DarkSlateGray)
        WhiteBrush = New SolidBrush(Color.Gray)
        ReDim myPoints(3)
        ' default to landscape
        picWidth = pic.Width
        picHeight = pic.Height
        ' The origin moves to the picture centre, so all coordinates below are relative to it.
        GR.TranslateTransform(picWidth / 2, picHeight / 2)

        x0 = (-0.5 * GR.MeasureString("Chord", textFont).Width)
        ' The label sits near the bottom edge at 0.9 of the half height, minus the text height.
        y0 = (0.9 * picHeight / 2 - GR.MeasureString("Chord", textFont).Height)
        GR.DrawString("Chord", textFont, Brushes.Black, x0, y0)

        chord.Height = (0.25 * picHeight)
        chord.Width = (0.6 * picWidth)

        chord.X = (-chord.Width / 2)
        chord.Y = (-chord.Height / 2)
        GR.FillRectangle(chordBrush, chord)
        ' Pixels per millimetre of chord diameter. For example, a 200 px picture gives a chord 50
        ' px high, and with D = 1000 the scale is 0.05.
        wbraceangle = (chord.Height / mChordD)

        ybraceoffset = (0.28 * picHeight)

        ' At theta = 0, Sin and Tan would be zero, so the brace gets no width and no offset.
        If mTheta = 0 Then
            hbrace = 0
            ybraceVoffset = 0
        Else
            ' The brace footprint on the chord is d / sin(theta), scaled. Its horizontal lean over
            ' the drawn height is offset / tan(theta). At 90 degrees the lean is about zero and
            ' the brace stands upright.
            hbrace = (wbraceangle * mBraceD / Math.Sin(mTheta))
            ybraceVoffset = (ybraceoffset / Math.Tan(mTheta))
        End If
        Try
            ' Foot corners are mirrored about x = 0 on the chord's top edge. The top corners are
            ' shifted by the lean, which gives a parallelogram.
            myPoints(0).X = -hbrace / 2
            myPoints(0).Y = chord.Y
            myPoints(1).X = myPoints(0).X + ybraceVoffset
            myPoints(1).Y = chord.Y - ybraceoffset
            myPoints(2).X = myPoints(1).X + hbrace
            myPoints(2).Y = chord.Y - ybraceoffset
            myPoints(3).X = -myPoints(0).X
            myPoints(3).Y = chord.Y

            GR.FillPolygon(WhiteBrush, myPoints)
            ' The previous image is disposed after the swap so bitmaps do not pile up. This is
            ' skipped if it is the same object.
            Dim oldImage As Image = pic.Image
            pic.Image = surface
            If oldImage IsNot Nothing AndAlso oldImage IsNot surface Then oldImage.Dispose()
        Catch ex
            ' If drawing fails, the new bitmap is freed unless the PictureBox already holds it.
            If pic.Image IsNot surface Then surface.Dispose()
        Finally
            ' Drawing tools are always freed. The surface is not, because the PictureBox keeps it
            ' on success.
            GR.Dispose()
            Gridpen.Dispose()
            bracepen.Dispose()
            textFont.Dispose()
            chordBrush.Dispose()
            WhiteBrush.Dispose()
        End Try

    End Sub

    Private Sub chkchordCan_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkchordCan.CheckStateChanged
        ' Only the Checked and Unchecked states change anything. The can thickness and length
        ' inputs are visible only while a can is used.
        Select Case chkchordCan.CheckState

            Case CheckState.Checked
                mHaveChordCan = True
                lblCan_0.Visible = True
                txtInput_3.Visible = True
                lblCan_1.Visible = True
                txtInput_15.Visible = True

            Case CheckState.Unchecked
                mHaveChordCan = False
                lblCan_0.Visible = False
                txtInput_3.Visible = False
                lblCan_1.Visible = False
                txtInput_15.Visible = False
        End Select
        ' Each toggle recalculates, because the chord thickness used depends on the can setting.
        Recalculate_All()
    End Sub

    Private Sub cmdCalcDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcDetails.Click
        ' allow copy to clipboard
        Dim F As New frmCodeData
        With F
            .txtData.Text = mCalcDetails
            .Text = "6.4 tubular joints data"
            .Show()
            .BringToFront()
        End With
    End Sub
End Class
