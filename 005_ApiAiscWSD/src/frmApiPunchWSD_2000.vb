Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' The opening screen: API RP2A-WSD 21st edition (2000), 4.3.1 simple tubular joints, K, T/Y and X
''' (without diaphragms) joints, checked by punching shear (4.3.1a) and by nominal loads (4.3.1b).
''' frmApiPunchWSD_3_2000 (4.3.4 load transfer across chords) reads its data from this form's default
''' instance, and chains its print and Word output to this form's.
''' Units: mm, N/mm2, kN, kNm, degrees. Axial loads are positive in tension.
''' </summary>
Friend Class frmApiPunchWSD_2000
	Inherits System.Windows.Forms.Form

	Private mChordD As Double ' chord diameter
	Private mChordT As Double ' chord thickness
	Private mChordFy As Double ' chord yield
	Private mChordFut As Double ' chord tensile
	Private mChordFyc As Double ' Fyc, the lesser of Fy and 2/3 Fu
	Private mBraceD As Double
	Private mBraceT As Double
	Private mThetaDeg As Double
	Private mTheta As Double ' radians
	Private mGap As Double
	Private mAllow_SF As Double ' allowable stress factor, e.g. 1.33 with environmental loads

	' index 0 axial, 1 in-plane bending, 2 out-of-plane bending
	Private mChordLoad(2) As Double
	Private mBraceLoad(2) As Double
	Private mChordf(2) As Double ' chord nominal stresses
	Private mBracef(2) As Double ' brace nominal stresses
	Private mQq(2) As Double ' Table 4.3.1-1
	Private mQu(2) As Double ' Table 4.3.1-2
	Private mQf(2) As Double
	Private mVp(2) As Double ' acting punching shear, 4.3.1-1
	Private mVpa(2) As Double ' allowable punching shear, 4.3.1-2
	Private mVpRatio(2) As Double
	Private mCap(2) As Double ' Pa (4.3.1-4a) in kN, Ma (4.3.1-4b) in kNm
	Private mLoadRatio(2) As Double
	Private mIR(3) As Double ' 4.3.1-3a and -3b for punching shear, then for nominal loads
	Private mBeta As Double
	Private mGamma As Double
	Private mTau As Double
	Private mQbeta As Double
	Private mQg As Double
	Private mHaveResults As Boolean

	Private ReadOnly mLambda() As Double = {0.03, 0.045, 0.021} ' Qf factor lambda, axial, IPB, OPB
	Private ReadOnly mLoadName() As String = {"Axial", "In-plane", "Out-of-plane"}

	Private mRegisteredUser As String = ""
	Private mobjWord As Object
	Private mobjDoc As Object
	Private mIsPrintPreview As Boolean
	Private IsInitializing As Boolean

	Const mPi As Double = Math.PI

	Private Structure SheetLine
		Dim Text As String
		Dim Bold As Boolean
	End Structure

	Public WriteOnly Property RegisteredUser() As String
		Set(ByVal Value As String)
			mRegisteredUser = Value
		End Set
	End Property

	Private Sub ReadInputs()
		mChordD = Val(txtInput_0.Text)
		mChordT = Val(txtInput_1.Text)
		mChordFy = Val(txtInput_2.Text)
		mChordFut = Val(txtInput_3.Text)
		mChordLoad(0) = Val(txtInput_4.Text)
		mChordLoad(1) = Val(txtInput_5.Text)
		mChordLoad(2) = Val(txtInput_6.Text)
		mBraceD = Val(txtInput_7.Text)
		mBraceT = Val(txtInput_8.Text)
		mBraceLoad(0) = Val(txtInput_10.Text)
		mBraceLoad(1) = Val(txtInput_11.Text)
		mBraceLoad(2) = Val(txtInput_12.Text)
		mThetaDeg = Val(txtInput_13.Text)
		mTheta = mPi / 180 * mThetaDeg
		mGap = Val(txtInput_14.Text)
		mAllow_SF = Val(txtInput_15.Text)
	End Sub

	''' <summary>The first missing or inconsistent input, or "" when the check can run.</summary>
	Private Function CheckInputData() As String
		If mChordD <= 0 Or mChordT <= 0 Then Return "Chord data incomplete"
		If mChordFy <= 0 Then Return "No chord Fy"
		If mBraceD <= 0 Or mBraceT <= 0 Then Return "Brace data incomplete"
		If mThetaDeg <= 0 Then Return "No theta"
		If mThetaDeg > 90 Then Return "Theta is more than 90 degrees"
		If mAllow_SF <= 0 Then Return "No allowable stress factor"
		If 2 * mChordT >= mChordD Then Return "Chord thickness too large"
		If 2 * mBraceT >= mBraceD Then Return "Brace thickness too large"
		If mBraceD > mChordD Then Return "Brace is larger than chord"
		Return ""
	End Function

	Private Sub Recalculate_All()
		If IsInitializing Then Exit Sub
		ReadInputs()
		Dim msg As String = CheckInputData()
		mHaveResults = (msg = "")
		If mHaveResults Then
			lblerror.BackColor = System.Drawing.SystemColors.Control
			lblerror.Text = ""
			CodeCheck()
		Else
			lblerror.BackColor = System.Drawing.Color.Red
			lblerror.Text = msg
		End If
		Display_results()
	End Sub

	Private Sub CodeCheck()
		Dim i As Integer
		Dim sinT As Double = Math.Sin(mTheta)

		' Fyc: the chord yield, or 2/3 of its tensile strength if less (4.3.1).
		mChordFyc = mChordFy
		If mChordFut > 0 And 2 / 3 * mChordFut < mChordFy Then mChordFyc = 2 / 3 * mChordFut

		mBeta = mBraceD / mChordD
		mGamma = mChordD / (2 * mChordT)
		mTau = mBraceT / mChordT

		' nominal stresses, N/mm2, from kN and kNm
		Dim Ac As Double = mPi / 4 * (mChordD ^ 2 - (mChordD - 2 * mChordT) ^ 2)
		Dim Zc As Double = mPi / 32 * (mChordD ^ 4 - (mChordD - 2 * mChordT) ^ 4) / mChordD
		Dim Ab As Double = mPi / 4 * (mBraceD ^ 2 - (mBraceD - 2 * mBraceT) ^ 2)
		Dim Zb As Double = mPi / 32 * (mBraceD ^ 4 - (mBraceD - 2 * mBraceT) ^ 4) / mBraceD
		mChordf(0) = 1000 * mChordLoad(0) / Ac
		mChordf(1) = 1000000 * mChordLoad(1) / Zc
		mChordf(2) = 1000000 * mChordLoad(2) / Zc
		mBracef(0) = 1000 * mBraceLoad(0) / Ab
		mBracef(1) = 1000000 * mBraceLoad(1) / Zb
		mBracef(2) = 1000000 * mBraceLoad(2) / Zb

		' Qbeta and Qg, notes to Tables 4.3.1-1 and 4.3.1-2
		If mBeta > 0.6 Then
			mQbeta = 0.3 / (mBeta * (1 - 0.833 * mBeta))
		Else
			mQbeta = 1.0
		End If
		If mGamma <= 20 Then
			mQg = 1.8 - 0.1 * mGap / mChordT
		Else
			mQg = 1.8 - 4 * mGap / mChordD
		End If
		If mQg < 1 Then mQg = 1

		' Qq (Table 4.3.1-1) and Qu (Table 4.3.1-2) for the brace axial load
		If optJoint_0.Checked Then ' K
			mQq(0) = (1.1 + 0.2 / mBeta) * mQg
			mQu(0) = (3.4 + 19 * mBeta) * mQg
		ElseIf optJoint_2.Checked Then ' X without diaphragms; no axial load is taken as compression
			mQq(0) = (0.75 + 0.2 / mBeta) * mQbeta
			If mBraceLoad(0) > 0 Then
				mQu(0) = 3.4 + 19 * mBeta
			Else
				mQu(0) = (3.4 + 13 * mBeta) * mQbeta
			End If
		Else ' T and Y
			mQq(0) = 1.1 + 0.2 / mBeta
			mQu(0) = 3.4 + 19 * mBeta
		End If
		mQq(1) = 3.72 + 0.67 / mBeta
		mQq(2) = (1.37 + 0.67 / mBeta) * mQbeta
		mQu(1) = 3.4 + 19 * mBeta
		mQu(2) = (3.4 + 7 * mBeta) * mQbeta

		' Qf = 1 - lambda gamma A^2, A = chord nominal stress / allowable (0.6 Fyc, times the
		' allowable stress factor); Qf = 1 when all extreme fibre stresses in the chord are tensile.
		Dim fb As Double = Math.Sqrt(mChordf(1) ^ 2 + mChordf(2) ^ 2)
		Dim A As Double = Math.Sqrt(mChordf(0) ^ 2 + fb ^ 2) / (0.6 * mChordFyc * mAllow_SF)
		For i = 0 To 2
			If mChordf(0) - fb >= 0 Then
				mQf(i) = 1.0
			Else
				mQf(i) = 1 - mLambda(i) * mGamma * A ^ 2
			End If
		Next

		' 4.3.1a punching shear: Vp = tau f sin(theta) (4.3.1-1), Vpa = Qq Qf Fyc / (0.6 gamma)
		' (4.3.1-2), not more than the chord's allowable shear 0.4 Fyc.
		For i = 0 To 2
			mVp(i) = mTau * Math.Abs(mBracef(i)) * sinT
			mVpa(i) = mQq(i) * mQf(i) * mChordFyc / (0.6 * mGamma)
			If mVpa(i) > 0.4 * mChordFyc Then mVpa(i) = 0.4 * mChordFyc
			mVpa(i) = mVpa(i) * mAllow_SF
			mVpRatio(i) = Ratio(mVp(i), mVpa(i))
		Next

		' 4.3.1b nominal loads: Pa = Qu Qf Fyc T^2 / (1.7 sin(theta)) (4.3.1-4a), Ma = Pa 0.8 d
		' (4.3.1-4b).
		Dim Pbase As Double = mChordFyc * mChordT ^ 2 / (1.7 * sinT)
		mCap(0) = mQu(0) * mQf(0) * Pbase / 1000 * mAllow_SF
		mCap(1) = mQu(1) * mQf(1) * Pbase * 0.8 * mBraceD / 1000000 * mAllow_SF
		mCap(2) = mQu(2) * mQf(2) * Pbase * 0.8 * mBraceD / 1000000 * mAllow_SF
		For i = 0 To 2
			mLoadRatio(i) = Ratio(Math.Abs(mBraceLoad(i)), mCap(i))
		Next

		' interaction, 4.3.1-3a and 4.3.1-3b, for punching shear and then for nominal loads
		mIR(0) = mVpRatio(1) ^ 2 + mVpRatio(2)
		mIR(1) = mVpRatio(0) + ArcSinTerm(mVpRatio(1), mVpRatio(2))
		mIR(2) = mLoadRatio(1) ^ 2 + mLoadRatio(2)
		mIR(3) = mLoadRatio(0) + ArcSinTerm(mLoadRatio(1), mLoadRatio(2))
	End Sub

	''' <summary>Acting over allowable; an allowable of zero or less (Qf at or below 0) fails at 99.99.</summary>
	Private Function Ratio(ByVal acting As Double, ByVal allowable As Double) As Double
		If allowable <= 0 Then Return 99.99
		Return acting / allowable
	End Function

	''' <summary>(2/pi) arcsin of the root sum of squares of the bending ratios; beyond 1 the sum itself.</summary>
	Private Function ArcSinTerm(ByVal ipb As Double, ByVal opb As Double) As Double
		Dim s As Double = Math.Sqrt(ipb ^ 2 + opb ^ 2)
		If s >= 1 Then Return s
		Return 2 / mPi * Math.Asin(s)
	End Function

	Private Sub Display_results()
		Dim i As Integer
		Dim q() As System.Windows.Forms.Label = {Lbl_q_0, Lbl_q_1, Lbl_q_2, Lbl_q_3, Lbl_q_4, Lbl_q_5}
		Dim qu() As System.Windows.Forms.Label = {lblmQuax, lblmQuip, lblmQuop}
		Dim vp() As System.Windows.Forms.Label = {lbl_vp_0, lbl_vp_1, lbl_vp_2}
		Dim vpa() As System.Windows.Forms.Label = {lbl_cap_0, lbl_cap_1, lbl_cap_2}
		Dim vr() As System.Windows.Forms.Label = {lbl_vr_0, lbl_vr_1, lbl_vr_2}
		Dim ld() As System.Windows.Forms.Label = {lbl_load_0, lbl_load_1, lbl_load_2}
		Dim cap() As System.Windows.Forms.Label = {lbl_cap_3, lbl_cap_4, lbl_cap_5}
		Dim nr() As System.Windows.Forms.Label = {lbl_nr_0, lbl_nr_1, lbl_nr_2}
		Dim cf() As System.Windows.Forms.Label = {lbl_chord_f_0, lbl_chord_f_1, lbl_chord_f_2}
		Dim bf() As System.Windows.Forms.Label = {lbl_brace_f_0, lbl_brace_f_1, lbl_brace_f_2}
		Dim ir() As System.Windows.Forms.Label = {lblIR1, lblIR2, lblIR3, lblIR4}
		Dim pf() As System.Windows.Forms.Label = {lblPass_Fail_0, lblPass_Fail_1, lblPass_Fail_2, lblPass_Fail_3}

		' The load-transfer screen reads Qf(axial) from Lbl_q_3 and Qu(axial) from lblmQuax with Val,
		' so these hold the bare number.
		For i = 0 To 2
			q(i).Text = IIf(mHaveResults, Format(mQq(i), "0.000"), "")
			q(i + 3).Text = IIf(mHaveResults, Format(mQf(i), "0.000"), "")
			qu(i).Text = IIf(mHaveResults, Format(mQu(i), "0.000"), "")
			vp(i).Text = IIf(mHaveResults, Format(mVp(i), "0.00"), "")
			vpa(i).Text = IIf(mHaveResults, Format(mVpa(i), "0.00"), "")
			vr(i).Text = IIf(mHaveResults, Format(mVpRatio(i), "0.000"), "")
			ld(i).Text = IIf(mHaveResults, Format(Math.Abs(mBraceLoad(i)), "0.0"), "")
			cap(i).Text = IIf(mHaveResults, Format(mCap(i), "0.0"), "")
			nr(i).Text = IIf(mHaveResults, Format(mLoadRatio(i), "0.000"), "")
			cf(i).Text = IIf(mHaveResults, Format(mChordf(i), "0.0"), "")
			bf(i).Text = IIf(mHaveResults, Format(mBracef(i), "0.0"), "")
		Next
		lbl_sym_0.Text = IIf(mHaveResults, "β = " & Format(mBeta, "0.000"), "")
		lbl_sym_1.Text = IIf(mHaveResults, "γ = " & Format(mGamma, "0.00"), "")
		lbl_sym_2.Text = IIf(mHaveResults, "τ = " & Format(mTau, "0.000"), "")
		Lbl_q_6.Text = IIf(mHaveResults, "Qβ = " & Format(mQbeta, "0.000"), "")
		Lbl_q_7.Text = IIf(mHaveResults And optJoint_0.Checked, "Qg = " & Format(mQg, "0.000"), "")
		lblFyc.Text = IIf(mHaveResults, "Fyc = " & Format(mChordFyc, "0.0") & " N/mm²", "")
		For i = 0 To 3
			ir(i).Text = IIf(mHaveResults, Format(mIR(i), "0.000"), "")
			pf(i).Visible = mHaveResults
			If mIR(i) <= 1 Then
				pf(i).BackColor = System.Drawing.Color.Lime
				pf(i).Text = ""
			Else
				pf(i).BackColor = System.Drawing.Color.Red
				pf(i).Text = "X"
			End If
		Next
	End Sub

	Private Function JointName() As String
		If optJoint_0.Checked Then Return "K, gap g = " & mGap & " mm"
		If optJoint_2.Checked Then Return "X, without diaphragms"
		Return "T / Y"
	End Function

	Private Function OkFails(ByVal ir As Double) As String
		If ir <= 1 Then Return "Joint  O.K"
		Return "Joint  FAILS"
	End Function

	''' <summary>The calculation sheet of this screen, one entry a line, for the printer and for Word.</summary>
	Private Function SheetLines() As List(Of SheetLine)
		Dim s As New List(Of SheetLine)
		Dim i As Integer
		Dim row As String
		Dim head As String = "".PadRight(22) & "Axial".PadLeft(12) & "In-plane".PadLeft(12) & "Out-of-plane".PadLeft(14)

		Add(s, "API RP2A-WSD 21st edition (2000)  4.3.1 Simple tubular joints", True)
		Add(s, "Joint type: " & JointName())
		Add(s, "Chord  D = " & mChordD & "  T = " & mChordT & "  Fy = " & mChordFy & "  Fu = " & mChordFut & "  Fyc = " & Format(mChordFyc, "0.0") & " N/mm2")
		Add(s, "Brace  d = " & mBraceD & "  t = " & mBraceT & "  theta = " & mThetaDeg & " deg    (mm)")
		Add(s, "beta = " & Format(mBeta, "0.000") & "  gamma = " & Format(mGamma, "0.00") & "  tau = " & Format(mTau, "0.000") & "  Qbeta = " & Format(mQbeta, "0.000") & IIf(optJoint_0.Checked, "  Qg = " & Format(mQg, "0.000"), ""))
		Add(s, "Allowable stress factor = " & Format(mAllow_SF, "0.00"))
		Add(s, "")
		Add(s, "Loads kN, kNm (T +)".PadRight(22) & head.Substring(22), True)
		Add(s, Cols("Chord", mChordLoad, "0.0"))
		Add(s, Cols("Brace", mBraceLoad, "0.0"))
		Add(s, "Nominal stress N/mm2")
		Add(s, Cols("Chord", mChordf, "0.0"))
		Add(s, Cols("Brace", mBracef, "0.0"))
		Add(s, "")
		Add(s, "Q factors".PadRight(22) & head.Substring(22), True)
		Add(s, Cols("Qq (Table 4.3.1-1)", mQq, "0.000"))
		Add(s, Cols("Qf", mQf, "0.000"))
		Add(s, Cols("Qu (Table 4.3.1-2)", mQu, "0.000"))
		Add(s, "")
		Add(s, "4.3.1a Punching shear".PadRight(22) & head.Substring(22), True)
		Add(s, Cols("Vp  (4.3.1-1)  N/mm2", mVp, "0.00"))
		Add(s, Cols("Vpa (4.3.1-2)  N/mm2", mVpa, "0.00"))
		Add(s, Cols("Vp / Vpa", mVpRatio, "0.000"))
		Add(s, "Interaction (4.3.1-3a) = " & Format(mIR(0), "0.000") & "    " & OkFails(mIR(0)))
		Add(s, "Interaction (4.3.1-3b) = " & Format(mIR(1), "0.000") & "    " & OkFails(mIR(1)))
		Add(s, "")
		Add(s, "4.3.1b Nominal loads".PadRight(22) & head.Substring(22), True)
		row = "Load  kN, kNm".PadRight(22)
		For i = 0 To 2
			row = row & Format(Math.Abs(mBraceLoad(i)), "0.0").PadLeft(IIf(i = 2, 14, 12))
		Next
		Add(s, row)
		Add(s, Cols("Pa, Ma (4.3.1-4a,b)", mCap, "0.0"))
		Add(s, Cols("Load / capacity", mLoadRatio, "0.000"))
		Add(s, "Interaction (4.3.1-3a) = " & Format(mIR(2), "0.000") & "    " & OkFails(mIR(2)))
		Add(s, "Interaction (4.3.1-3b) = " & Format(mIR(3), "0.000") & "    " & OkFails(mIR(3)))
		Return s
	End Function

	Private Sub Add(ByVal s As List(Of SheetLine), ByVal text As String, Optional ByVal bold As Boolean = False)
		Dim l As SheetLine
		l.Text = text
		l.Bold = bold
		s.Add(l)
	End Sub

	Private Function Cols(ByVal title As String, ByVal v() As Double, ByVal fmt As String) As String
		Return title.PadRight(22) & Format(v(0), fmt).PadLeft(12) & Format(v(1), fmt).PadLeft(12) & Format(v(2), fmt).PadLeft(14)
	End Function

	''' <summary>
	''' Draws this screen's calculation sheet from the calc-sheet header down and returns in yPos the
	''' y where it stopped. Called from frmApiPunchWSD_3_2000 (lblPrintingFromXchord = "T"), it leaves
	''' the footers to that form, which prints its section below on the same page.
	''' </summary>
	Public Sub Print_Output(ByRef yPos As Single, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
		If Not PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then
			e.Cancel = True
			Exit Sub
		End If
		Dim LeftMargin As Integer = e.MarginBounds.X
		Dim TextPrintFont As New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
		Dim BoldPrintFont As New System.Drawing.Font("Courier New", 10, FontStyle.Bold)
		Dim thisPx As Single = TextPrintFont.GetHeight(e.Graphics)

		yPos = 160 ' below the calc-sheet header box
		For Each l As SheetLine In SheetLines()
			e.Graphics.DrawString(l.Text, If(l.Bold, BoldPrintFont, TextPrintFont), System.Drawing.Brushes.Black, LeftMargin, yPos)
			yPos = yPos + thisPx
		Next
		yPos = yPos + thisPx

		If lblPrintingFromXchord.Text = "T" Then Exit Sub

		yPos = yPos + thisPx
		e.Graphics.DrawString(Footer1, TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, yPos)
		yPos = yPos + thisPx
		e.Graphics.DrawString(Footer2, TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, yPos)
		yPos = yPos + thisPx
		e.Graphics.DrawString(Footer3, TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, yPos)
		yPos = yPos + thisPx
	End Sub

	Private Sub PrtDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
		Dim yPos As Single
		Print_Output(yPos, e)
	End Sub

	Private Sub PrintOutput()
		If Not mHaveResults Then
			MsgBox("There are no results to print.", MsgBoxStyle.Exclamation, Me.Text)
			Exit Sub
		End If
		Dim PrtDoc As New System.Drawing.Printing.PrintDocument
		If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
		PrtDoc.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
		PrtDoc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(50, 10, 10, 10)
		PrtDoc.OriginAtMargins = True
		If Not AskCalcSheetData() Then Exit Sub
		AddHandler PrtDoc.PrintPage, AddressOf Me.PrtDoc_PrintPage
		If mIsPrintPreview Then
			PrintPreviewDialog1.Document = PrtDoc
			PrintPreviewDialog1.WindowState = FormWindowState.Maximized
			PrintPreviewDialog1.ShowDialog()
		Else
			PrtDoc.Print()
		End If
		RemoveHandler PrtDoc.PrintPage, AddressOf Me.PrtDoc_PrintPage
	End Sub

	''' <summary>
	''' Types this screen's calculation sheet into a new Word document. Called from
	''' frmApiPunchWSD_3_2000 (lblPrintingFromXchord = "T"), it hands that form the Word object
	''' (WordObject) so that it types its section after this one, and leaves the footers to it.
	''' </summary>
	Public Sub APIpunchWSDPrintOutputWord()
		mobjWord = CreateObject("Word.application")
		If Not mobjWord Is Nothing Then
			mobjWord.Visible = True
		End If
		mobjDoc = mobjWord.Documents.Add(My.Application.Info.DirectoryPath & "\toolkit.dot")
		If lblPrintingFromXchord.Text = "T" Then frmApiPunchWSD_3_2000.WordObject = mobjWord

		With mobjWord.Selection
			.font.Name = "Courier New"
			.font.Size = 10
			For Each l As SheetLine In SheetLines()
				.font.Bold = l.Bold
				.typetext(l.Text & vbCrLf)
			Next
			.font.Bold = False
			.typetext(vbCrLf)
			If lblPrintingFromXchord.Text <> "T" Then
				.typetext(Footer1 & vbCrLf)
				.typetext(Footer2 & vbCrLf)
				.typetext(Footer3 & vbCrLf)
			End If
		End With
	End Sub

	Private Sub DisplayThisScreenHelp()
		Dim HelpStr As String
		HelpStr = "The screen checks a simple tubular joint to" & vbCrLf
		HelpStr = HelpStr & "API RP2A-WSD 21st edition (2000), clause 4.3.1:" & vbCrLf
		HelpStr = HelpStr & "punching shear (4.3.1a) and nominal loads (4.3.1b)" & vbCrLf
		HelpStr = HelpStr & "for K, T / Y and X joints without diaphragms." & vbCrLf & vbCrLf
		HelpStr = HelpStr & "Units are mm, N/mm², kN and kNm; axial loads are" & vbCrLf
		HelpStr = HelpStr & "positive in tension. The gap is used for K joints only." & vbCrLf
		HelpStr = HelpStr & "Enter 1.33 as the allowable stress factor where the" & vbCrLf
		HelpStr = HelpStr & "one third increase applies." & vbCrLf & vbCrLf
		HelpStr = HelpStr & "'Load transfer, X joint' opens the clause 4.3.4" & vbCrLf
		HelpStr = HelpStr & "check, which uses the data of this screen."
		MsgBox(HelpStr, MsgBoxStyle.OkOnly, "API punch - Help")
	End Sub

	Private Sub txtInput_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.TextChanged, txtInput_1.TextChanged, txtInput_2.TextChanged, txtInput_3.TextChanged, txtInput_4.TextChanged, txtInput_5.TextChanged, txtInput_6.TextChanged, txtInput_7.TextChanged, txtInput_8.TextChanged, txtInput_10.TextChanged, txtInput_11.TextChanged, txtInput_12.TextChanged, txtInput_13.TextChanged, txtInput_14.TextChanged, txtInput_15.TextChanged
		Recalculate_All()
	End Sub
	Private Sub txtInput_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.Enter, txtInput_1.Enter, txtInput_2.Enter, txtInput_3.Enter, txtInput_4.Enter, txtInput_5.Enter, txtInput_6.Enter, txtInput_7.Enter, txtInput_8.Enter, txtInput_10.Enter, txtInput_11.Enter, txtInput_12.Enter, txtInput_13.Enter, txtInput_14.Enter, txtInput_15.Enter
		Got_focus_txt(sender)
	End Sub
	Private Sub txtInput_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInput_0.Leave, txtInput_1.Leave, txtInput_2.Leave, txtInput_3.Leave, txtInput_4.Leave, txtInput_5.Leave, txtInput_6.Leave, txtInput_7.Leave, txtInput_8.Leave, txtInput_10.Leave, txtInput_11.Leave, txtInput_12.Leave, txtInput_13.Leave, txtInput_14.Leave, txtInput_15.Leave
		Lost_focus_txt(sender)
	End Sub
	Private Sub txtInput_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress, txtInput_1.KeyPress, txtInput_2.KeyPress, txtInput_3.KeyPress, txtInput_4.KeyPress, txtInput_5.KeyPress, txtInput_6.KeyPress, txtInput_7.KeyPress, txtInput_8.KeyPress, txtInput_10.KeyPress, txtInput_11.KeyPress, txtInput_12.KeyPress, txtInput_13.KeyPress, txtInput_14.KeyPress, txtInput_15.KeyPress
		KeyPress_TAB(e)
	End Sub
	Private Sub optJoint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJoint_0.CheckedChanged, optJoint_1.CheckedChanged, optJoint_2.CheckedChanged
		Recalculate_All()
	End Sub

	Private Sub mnuXchord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuXchord.Click
		frmApiPunchWSD_3_2000.Show()
		frmApiPunchWSD_3_2000.StartUpMain()
	End Sub
	Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
		mIsPrintPreview = False
		PrintOutput()
	End Sub
	Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
		mIsPrintPreview = True
		PrintOutput()
	End Sub
	Private Sub mnuPrintMSWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintMSWord.Click
		If Not mHaveResults Then
			MsgBox("There are no results to print.", MsgBoxStyle.Exclamation, Me.Text)
			Exit Sub
		End If
		APIpunchWSDPrintOutputWord()
	End Sub
	Private Sub mnuHelpProg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpProg.Click
		DisplayThisScreenHelp()
	End Sub
	Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
		Me.Close()
	End Sub
End Class
