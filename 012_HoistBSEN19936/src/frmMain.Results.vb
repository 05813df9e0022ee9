' Computes the crane beam's factored support reactions and serviceability deflections, writes them
' to the calc details log, shows them on the form's result labels and prints the output.
' GetDisplacementsReactions reads span, load and section fields set elsewhere on the form. It
' writes mReaction1, mReaction2, mDeflection1 and mDeflection2, which DisplayResults then reads,
' so it must run first. ClearResults hides and blanks the same labels that DisplayResults fills
' and re-shows. DisplayPassFail turns each interaction ratio into a green or red marker.
Option Strict Off
Option Explicit On

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	Private Sub GetDisplacementsReactions()
		'Calculate reactions and displacements
		Dim WTotal As Double
		Dim Ra1_trolley As Double
		Dim Ra_tip As Double
		Dim Reaction1_SelfWeight As Double
		Dim Span2_SelfWeightCantTip As Double
		Dim y1, yTotal As Double
		Dim ybeam1 As Double
		Dim M2tip As Double
		Dim R1 As Double
		Dim c1, c2 As Double

		WTotal = mTrolleyWeight + mSWL

		If mIsSimple Then
			'1 span
			'Self weight
			mBeamSW_kg = mBeamSW_kg * (mSpan1 + 2 * mEndDistanceXe) / 1000 'Beam self weight kg/m to kg
			' Takes half the factored total beam weight, with the end overhangs included. For
			' example, 0.5 N/mm over 4000 + 2×100 mm gives 1.35×0.5×4200/2 = 1417.5 N.
			Reaction1_SelfWeight = 1.35 * mBeamSW_N * (mSpan1 + 2 * mEndDistanceXe) / 2 'Parrabola

			'Trolley at midspan or as close to as possible
			ybeam1 = mFzTotal * (mSpan1 - (mWheelCentres / 2)) / mSpan1
			yTotal = mFzTotal - ybeam1

			mReaction1 = (mFzTotal * (mSpan1 - (mWheelCentres / 2)) / mSpan1) + Reaction1_SelfWeight
			' With the trolley placed symmetrically the two reactions are equal, so reaction 2 is
			' copied.
			mReaction2 = mReaction1

		Else
			'2 spans (or Giraders)
			'Self weight
			mBeamSW_kg = mBeamSW_kg * (mSpan1 + mSpan2 + 2 * mEndDistanceXe) / 1000 'Beam self weight kg/m to kg
			' First moment about support 1 of a uniform load running from -Xe to L1+L2+Xe.
			' Dividing it by L1 gives the self-weight reaction at support 2.
			c1 = (((mSpan1 + mSpan2 + mEndDistanceXe) ^ 2) - (mEndDistanceXe ^ 2)) / 2
			Span2_SelfWeightCantTip = 1.35 * mBeamSW_N * c1 / mSpan1
			' Reaction 1 is the factored total weight minus the support 2 share found by moments.
			Reaction1_SelfWeight = 1.35 * mBeamSW_N * (mSpan1 + mSpan2 + 2 * mEndDistanceXe) - Span2_SelfWeightCantTip 'Parrabola reaction at bearing 1 in span 1 self wt

			'Ra,b for trolley in span 1
			ybeam1 = mFzTotal * (mSpan1 - (mWheelCentres / 2)) / mSpan1
			yTotal = mFzTotal - ybeam1

			'Trolley and tip loads in span1 and 2
			y1 = -mFzTotal * (mSpan2 - (mWheelCentres / 2)) / mSpan1
			R1 = mFzTotal * (mSpan1 + mSpan2 - (mWheelCentres / 2)) / mSpan1
			Ra1_trolley = mFzTotal * (mSpan1 - (mWheelCentres / 2)) / mSpan1 + Reaction1_SelfWeight
			Ra_tip = y1 + Reaction1_SelfWeight
			' The case with the larger magnitude governs, even if it is the uplift case, because
			' the end restraint must resist either direction.
			If Math.Abs(Ra1_trolley) > Math.Abs(Ra_tip) Then '*** Which reaction is critical for end restraint
				mReaction1 = Ra1_trolley
			Else
				mReaction1 = Ra_tip
			End If
			' Reaction 2 always uses the tip-load case, which gives the largest downward load on
			' the middle support.
			mReaction2 = mFzTotal * (mSpan1 + mSpan2 - (mWheelCentres / 2)) / mSpan1 + Span2_SelfWeightCantTip
		End If

		'Deflections
		mDeflection1 = WTotal * (mSpan1 ^ 3) / (48 * mE_Young * mS.Imajor)
		' c2 is the moment the tip load puts on support 2, with the load offset Xw/2 in from the
		' tip.
		c2 = WTotal * (mSpan2 - (mWheelCentres / 2))
		M2tip = c2 * mSpan1 / (3 * mE_Young * mS.Imajor)
		c1 = M2tip * mSpan2
		' Tip deflection is the rotation at support 2 times L2, plus the cantilever's own bending
		' W·a³/(3EI). It is computed even for a single span but is only reported when
		' mIsCantilever is set.
		mDeflection2 = c1 + (WTotal * (mSpan2 - (mWheelCentres / 2)) ^ 3 / (3 * mE_Young * mS.Imajor))

		'Write to details file
        AddCalcDetails("Beam reactions  ULS (kN)")
		' Two-span beams that are not cantilevers get no reaction lines here.
		If mIsSimple Then
            AddCalcDetails("Trolley in span 1.")
            AddCalcDetails("Reaction (max).  Beam weight = " & Format(Reaction1_SelfWeight * N_kN, "0.00") & "  Load = " & Format(ybeam1 * N_kN, "0.00"))
            AddCalcDetails("Reaction (min).  Beam weight = " & Format(Reaction1_SelfWeight * N_kN, "0.00") & "  Load = " & Format(yTotal * N_kN, "0.00"))
		ElseIf mIsCantilever Then
            AddCalcDetails("Trolley in span 1 at R1.")
            AddCalcDetails("Reaction 1.  Beam weight = " & Format(Reaction1_SelfWeight * N_kN, "0.00") & "  Load = " & Format(ybeam1 * N_kN, "0.00"))
            AddCalcDetails("Reaction 2.  Beam weight = " & Format(Span2_SelfWeightCantTip * N_kN, "0.00") & "  Load = " & Format(yTotal * N_kN, "0.00"))
            AddCalcDetails("Trolley at span 2 tip, load at (span2 - Xw/2).")
            AddCalcDetails("Reaction 1.  Beam weight = " & Format(Reaction1_SelfWeight * N_kN, "0.00") & "  Load = " & Format(y1 * N_kN, "0.00"))
            AddCalcDetails("Reaction 2.  Beam weight = " & Format(Span2_SelfWeightCantTip * N_kN, "0.00") & "  Load = " & Format(R1 * N_kN, "0.00"))
		End If
        AddCalcDetails("")
        AddCalcDetails("Beam SLS (serviceability) displacements  (mm)")
        AddCalcDetails("Trolley mid span 1.  Displacement = " & Format(mDeflection1, "0.00"))
		' The L/500 limit for span 1 and the L/250 limit for the cantilever are the same tests
		' DisplayResults uses to colour the labels yellow.
		If mDeflection1 > mSpan1 / 500 Then
            AddCalcDetails("Warning. 1993-6, table 7.2 c)  d.pay > L/500 )")
		End If
		If mIsCantilever Then
            AddCalcDetails("Trolley at span 2 tip, load at (span2 - Xw/2).  Load displacement = " & Format(mDeflection2, "0.00"))
			If mDeflection2 > mSpan2 / 250 Then
                AddCalcDetails("Warning. 1993-6, table 7.2 c)  d.pay > L/250 )")
			End If
		End If

	End Sub

	''' <summary>
	''' Restores the blank, hidden state so stale values never show after the inputs change.
	''' </summary>
	Private Sub ClearResults()
		lblResults1.Text = ""
		lblResults2.Text = ""
		lblResults3.Text = ""
		lblResults4.Text = ""
		lblResults5.Text = ""
		lblResults6.Text = ""
		lblResults7.Text = ""
		lblResults8.Text = ""
		lblResults8.BackColor = System.Drawing.SystemColors.Control
		lblResults9.Text = ""
		lblResults10.Text = ""
		lblResults10.BackColor = System.Drawing.SystemColors.Control
		lblIR1.Visible = False
		lblIR2.Visible = False
		lblIR3.Visible = False
		lblIR4.Visible = False
		lblIR5.Visible = False
		lblIR20.Visible = False
		lblIR21.Visible = False
		lblIR22.Visible = False
		lblIR23.Visible = False
		lblIR24.Visible = False
		lblIR6.Visible = False
		lblIR7.Visible = False
		lblIR8.Visible = False
		lblIR9.Visible = False
		lblIR10.Visible = False
		lblIR11.Visible = False
		lblIR12.Visible = False
		lblIR13.Visible = False
		lblIR14.Visible = False
		lblPassFail_span_6_7.Visible = False
		lblPassFail_end_6_7.Visible = False
		lblPassFail_7_5_1.Visible = False
		lblPassFail_7_5_2.Visible = False
		lblPassFail_span_A_1.Visible = False
		lblPassFail_end_A_1.Visible = False
	End Sub

	''' <summary>
	''' Re-shows every ratio label first, then hides the second-span rows again for non-cantilever
	''' beams.
	''' </summary>
	Private Sub DisplayResults()
		lblIR1.Visible = True
		lblIR2.Visible = True
		lblIR3.Visible = True
		lblIR4.Visible = True
		lblIR5.Visible = True
		lblIR20.Visible = True
		lblIR21.Visible = True
		lblIR22.Visible = True
		lblIR23.Visible = True
		lblIR24.Visible = True

		lblIR6.Visible = True
		lblIR7.Visible = True
		lblIR8.Visible = True
		lblIR9.Visible = True
		lblIR10.Visible = True
		lblIR11.Visible = True
		lblIR12.Visible = True
		lblIR13.Visible = True
		lblIR14.Visible = True

		lblResults1.Text = "Total ULS load Fz.Ed  (kN)"
		' Converts the load by dividing by 1000 instead of using N_kN.
		lblResults2.Text = Format(mFzTotal / 1000, "0.00")
		lblResults3.Text = "ULS reaction 1 (max) (kN)"
		lblResults4.Text = Format(mReaction1 * N_kN, "0.00")
		lblResults5.Text = "ULS reaction 2 (max) (kN)"
		lblResults6.Text = Format(mReaction2 * N_kN, "0.00")
		lblResults7.Text = "SLS deflection span 1 (mm)"
		lblResults8.Text = Format(mDeflection1, "0.00")
		If mDeflection1 > mSpan1 / 500 Then
			lblResults8.BackColor = System.Drawing.Color.Yellow
            DisplayWarning(lblError, "Table 7.2 c)    delta.pay > L/500")
		Else
			lblResults8.BackColor = System.Drawing.SystemColors.Control
		End If
		If mIsCantilever Then
			lblResults9.Text = "SLS deflection span 2 (tip) (mm)"
			lblResults10.Text = Format(mDeflection2, "0.00")
			If mDeflection2 > mSpan2 / 250 Then
				lblResults10.BackColor = System.Drawing.Color.Yellow
                DisplayWarning(lblError, "Table 7.2 c)    delta.pay > L/250")
			Else
				lblResults10.BackColor = System.Drawing.SystemColors.Control
			End If
		Else
			lblResults9.Text = ""
			lblResults10.Text = ""
		End If

		'End
		If mFlangeEndCheckNotRequired Then
			' The end check can be marked as not required, in which case the value is blanked.
			lblIR4.Text = "End check not required."
			lblIR3.Text = ""
		Else
			lblIR4.Text = "End.    Fz.Ed / Ff.Rd ="       '7.2.2
			lblIR3.Text = Format(mIRflangeSpan, "0.00")
		End If

		'6.7
		lblIR3.Text = Format(mIRflangeSpan, "0.00")
		DisplayPassFail(lblPassFail_span_6_7, mIRflangeSpan)
		lblIR5.Text = Format(mIRflangeEnd, "0.00")
		DisplayPassFail(lblPassFail_end_6_7, mIRflangeEnd)

		'Shear check
		lblIR22.Text = Format(mIR_7_5_1, "0.00")
		DisplayPassFail(lblPassFail_7_5_1, mIR_7_5_1)
		If mIsCantilever Then
			lblIR24.Text = Format(mIR_7_5_2, "0.00")
			DisplayPassFail(lblPassFail_7_5_2, mIR_7_5_2)
		Else
			lblIR23.Visible = False
			lblIR24.Visible = False
			lblPassFail_7_5_2.Visible = False
		End If

		'End A1                        '7.3+7.4
		Dim IR As Double
		' The lateral torsional buckling check adds the major-axis and minor-axis ratios. For
		' example, 0.62 + 0.25 = 0.87 passes.
		IR = mIR_LTB_Myy1 + mIR_LTB_Mzz1
		lblIR8.Text = Format(mIR_LTB_Myy1, "0.00") & "    +"
		lblIR9.Text = Format(mIR_LTB_Mzz1, "0.00") & "    ="
		lblIR10.Text = Format(IR, "0.00")
		DisplayPassFail(lblPassFail_span_A_1, IR)
		If mIsCantilever Then
			IR = mIR_LTB_Myy2 + mIR_LTB_Mzz2
			lblIR12.Text = Format(mIR_LTB_Myy2, "0.00") & "    +"
			lblIR13.Text = Format(mIR_LTB_Mzz2, "0.00") & "    ="
			lblIR14.Text = Format(IR, "0.00")
			DisplayPassFail(lblPassFail_end_A_1, IR)
		Else
			lblIR11.Visible = False
			lblIR12.Visible = False
			lblIR13.Visible = False
			lblIR14.Visible = False
			lblPassFail_end_A_1.Visible = False
		End If
	End Sub

	''' <summary>
	''' A value of -99 means the check was not run, so the marker is hidden.
	''' </summary>
	Private Sub DisplayPassFail(ByRef lbl As System.Windows.Forms.Label, ByRef IR As Double)
		If IR = -99 Then
			lbl.Visible = False
		Else
			lbl.Visible = True
			' A ratio of exactly 1.00 still passes, while 1.01 shows a red X.
			If IR <= 1 Then
				lbl.BackColor = System.Drawing.Color.Lime
				lbl.Text = ""
			Else
				lbl.BackColor = System.Drawing.Color.Red
				lbl.Text = "X"
			End If
		End If
	End Sub


	Private Sub PrintOutput()
        Dim prtdoc As New Printing.PrintDocument
        ' StandardPrintController prints without the page-progress status dialog.
        prtdoc.PrintController = New Printing.StandardPrintController
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            prtdoc.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            ' Margins are in hundredths of an inch. OriginAtMargins moves the drawing origin to
            ' the top-left margin corner.
            prtdoc.DefaultPageSettings.Margins = New Printing.Margins(40, 10, 15, 10)
            prtdoc.OriginAtMargins = True
        Else
            prtdoc = Nothing
            Exit Sub
        End If
        ' Exits before the handler is attached, so a cancelled data prompt leaves nothing to
        ' detach.
        If Not General1.AskCalcSheetData() Then Exit Sub
        AddHandler prtdoc.PrintPage, AddressOf Print_Output
        If mIsPrintPreview Then
            PrintPreviewDialog1.Document = prtdoc
            PrintPreviewDialog1.UseAntiAlias = True
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Else
            prtdoc.Print()
        End If

        ' Detaches Print_Output once preview or printing returns, leaving the document with no
        ' handler.
        RemoveHandler prtdoc.PrintPage, AddressOf Print_Output
    End Sub
End Class
