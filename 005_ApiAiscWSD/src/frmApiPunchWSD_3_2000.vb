' Checks load transfer across a chord for an X joint. Angle, factors, chord diameter and strengths
' come from the opening form frmApiPunchWSD_2000, while chord thickness T, can thickness Tc,
' length L and applied load come from this screen's text boxes. Every text change stores the
' parsed value in a field and calls re_calc_x, which validates the fields and only then runs
' calc_P. calc_P fills the result fields that the paper and Word reports read, so those reports
' show the most recent successful calculation. Both reports first have the opening form write its
' own output while lblPrintingFromXchord is set to "T", then add this screen's section.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmApiPunchWSD_3_2000
	Inherits System.Windows.Forms.Form
	' WordObject - The word object variable must be set before word output can be
	'       saved to Microsoft Word.

	Private mP_applied As Double ' applied load
	Private mChord_x_T As Double ' main chord thick
	Private mChord_x_Tc As Double ' can thick
	Private mChord_L As Double ' chord length

	Dim mChordFmin As Double ' minimum of Fy and (2/3 Fu)
	Dim mChordFy As Double ' chord yield
	Dim mChordD As Double ' chord diameter
	Dim mChordFut As Double ' chord tensile

	''' <summary>
	''' Brace angle in radians, converted from the degree value on the opening form; it feeds
	''' Math.Sin in calc_P.
	''' </summary>
	Private mTheta As Double
	''' <summary>
	''' Factor read from the opening form's lblmQuax label; it multiplies both capacities.
	''' </summary>
	Private mQuax As Double
	''' <summary>
	''' Allowable load from the interpolated or long-can case, already scaled by mAllow_SF.
	''' </summary>
	Private mPxAllow As Double
	Dim mP_1 As Double ' load capacity using chord thick
	Dim mP_2 As Double ' load capacity using can thick
	Private mIR_x As Double ' interaction ratio
	''' <summary>
	''' Factor read from the opening form's Lbl_q_3 label; it also multiplies both capacities.
	''' </summary>
	Dim mQfax As Double
	''' <summary>
	''' Name of the equation that calc_P picked, shown on screen and in both reports.
	''' </summary>
	Private mEq4_3_4_1 As String

	Private mAllow_SF As Double ' allowable stress factor

	Private mobjWord As Object
	Private mobjDoc As Object
	''' <summary>
	''' Set by the print menu handlers just before PrintOutput, to choose preview or direct print.
	''' </summary>
	Private mIsPrintPreview As Boolean
	Private mCallingForm As Object

	Private IsInitializing As Boolean
	Dim mVersionDate, mAppName, mVersion, mAboutMessage As String

	Const mPi As Double = Math.PI ' 180 degrees in radians

	Public WriteOnly Property WordObject() As Object
		Set(ByVal Value As Object)
			' Set value to module level private variable.
			mobjWord = Value
		End Set
	End Property

	Private Sub calc_P()
		' Example: Quax = 1, Qfax = 1, Fmin = 345, T = 20 and theta of 90 degrees give 345 x 400 /
		' 1.7 / 1000 = 81.18.
		mP_1 = mQuax * mQfax * mChordFmin * (mChord_x_T ^ 2) / (1.7 * Math.Sin(mTheta)) / 1000 ' in kN
		' P2 uses the same expression with Tc in place of T, so the two differ only by the ratio
		' of squared thicknesses; T = 20 and Tc = 30 give P2 = 2.25 x P1.
		mP_2 = mQuax * mQfax * mChordFmin * (mChord_x_Tc ^ 2) / (1.7 * Math.Sin(mTheta)) / 1000 ' in kN
		' Cans longer than 2.5 D use P2 alone. Otherwise capacity runs linearly from P1 at L = 0
		' to P2 at L = 2.5 D. For example, D = 1000, L = 1250, P1 = 81.18 and P2 = 180 give 81.18
		' + 1250 x 98.82 / 2500 = 130.59 before the factor.
		If mChord_L > 2.5 * mChordD Then
			mPxAllow = mP_2 * mAllow_SF
			mEq4_3_4_1 = "4.3.4-1b"
		Else
			mPxAllow = (mP_1 + mChord_L * (mP_2 - mP_1) / (2.5 * mChordD)) * mAllow_SF
			mEq4_3_4_1 = "4.3.4-1a"
		End If

		' A ratio above 1 means the applied load exceeds the allowable; 100 / 130.59 gives 0.77.
		mIR_x = mP_applied / mPxAllow

		lbl_P_out_0.Text = ("P1 = " & Format(mP_1, "#,0.00")) ' to 2 dp
		lbl_P_out_1.Text = ("P2 = " & Format(mP_2, "#,0.00"))
		lbl_P_out_2.Text = ("P allow = " & Format(mPxAllow, "#,0.00"))
		lbl_P_out_3.Text = ("P applied  /  P allow = " & Format(mIR_x, "0.00"))

		lbl_P_out_4.Text = ("Allowable stress factor = " & Format(mAllow_SF, "0.00"))

		lbl_text_2.Text = (mEq4_3_4_1)
		lbl_pass_fail.Visible = True

		' A ratio of exactly 1 still shows green with no mark.
		If mIR_x <= 1 Then
			lbl_pass_fail.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 0)) ' green

			lbl_pass_fail.Text = ""
		Else
			lbl_pass_fail.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)) ' red

			lbl_pass_fail.Text = "X"
		End If

	End Sub
	Private Sub cmd_return_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_return.Click
		Me.Close()
	End Sub
	''' <summary>
	''' All opening-form values are read here, so changes made on that form only reach this screen
	''' when StartUpMain runs again.
	''' </summary>
	Private Sub frmApiPunchWSD_3_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		StartUpMain()
	End Sub

	''' <summary>
	''' Highlights the box that has focus; Lost_Focus puts back a white background.
	''' </summary>
	Private Sub Got_Focus(ByRef obj As System.Windows.Forms.Control)
		obj.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0FFFF)
	End Sub
	Private Sub Lost_Focus(ByRef obj As System.Windows.Forms.Control)
		obj.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 255))
	End Sub

	''' <summary>
	''' Copies opening-form values into fields, then fills txt_Tchord, whose TextChanged handler
	''' stores T and recalculates.
	''' </summary>
	Public Sub StartUpMain()
		Const AppName As String = "API RP2A WSD, Joint Crushing"
		Const Version As String = "1.0.0"
		Const VersionDate As String = "5 Oct 1997"
		Const AboutMessage As String = ""

		Dim callingForm As frmApiPunchWSD_2000

		mAppName = AppName
		mVersion = Version
		mVersionDate = VersionDate
		mAboutMessage = AboutMessage

		'** Start setting some more variables to use in calculation

		callingForm = frmApiPunchWSD_2000
		' Converts degrees to radians, so 45 gives 0.7854. Val returns 0 for blank or non-numeric
		' text, which re_calc_x reports as no theta.
		mTheta = mPi / 180 * Val(callingForm.txtInput_13.Text)
		mQfax = Val(callingForm.Lbl_q_3.Text)
		mQuax = Val(callingForm.lblmQuax.Text) ' get from opening screen using Public var
		mAllow_SF = Val(callingForm.txtInput_15.Text)


		' these have loaded opening form variables
		mChordD = Val(callingForm.txtInput_0.Text)
		mChordFy = Val(callingForm.txtInput_2.Text)
		mChordFut = Val(callingForm.txtInput_3.Text)

		' Fmin is the smaller of Fy and two-thirds of Fu: Fy = 345 with Fu = 450 gives 300. When
		' the two are equal, the else branch gives the same value.
		If mChordFy < 2 / 3 * mChordFut Then
			mChordFmin = mChordFy
		Else
			mChordFmin = 2 / 3 * mChordFut
		End If

		' Must come after the strengths are set, because this assignment fires
		' txt_Tchord_TextChanged and so a recalculation. CStr(Val()) keeps only the leading
		' number, so "20 mm" becomes "20".
		txt_Tchord.Text = CStr(Val(callingForm.txtInput_1.Text))
		lbl_D.Text = ("Chord diameter = " & Val(callingForm.txtInput_0.Text))

		callingForm = Nothing
		' Recalculates even when the text above was unchanged and no TextChanged event fired.
		re_calc_x()
	End Sub

	Private Sub DisplayThisScreenHelp()
		Dim HelpStr As String

		HelpStr = "The screen calculates the load transfer" & vbCrLf
		HelpStr = HelpStr + "across chords provisions, clause 4.3.4." & vbCrLf & vbCrLf
		HelpStr = HelpStr + "Data entered on the opening screen are used," & vbCrLf
		HelpStr = HelpStr + "and you can return to that screen to make" & vbCrLf
		HelpStr = HelpStr + "amendments as required." & vbCrLf & vbCrLf
		HelpStr = HelpStr + "This screen copies the chord thickness from" & vbCrLf
		HelpStr = HelpStr + "the opening screen as T." & vbCrLf
		HelpStr = HelpStr + "The program will not run until it has sufficient" & vbCrLf
		HelpStr = HelpStr + "input data." & vbCrLf & vbCrLf
		HelpStr = HelpStr + "The joint type should be set as X" & vbCrLf
		MsgBox(HelpStr, MsgBoxStyle.OkOnly, "API punch - Help")
	End Sub
	''' <summary>
	''' Cancelling the printer dialog, or a False result from AskCalcSheetData, ends without
	''' printing.
	''' </summary>
	Private Sub PrintOutput()
		Dim PrtDoc As New System.Drawing.Printing.PrintDocument
		If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			PrtDoc.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
			' Margins are in hundredths of an inch, with a wider left edge.
			PrtDoc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(50, 10, 10, 10)
			PrtDoc.OriginAtMargins = True
		Else
			PrtDoc = Nothing
			Exit Sub
		End If
		If Not AskCalcSheetData() Then Exit Sub
		' Specify the function of the printDocument object which controls printing.
		AddHandler PrtDoc.PrintPage, AddressOf Me.print_output
		' Controls printing.
		If mIsPrintPreview Then
			PrintPreviewDialog1.Document = PrtDoc
			PrintPreviewDialog1.WindowState = FormWindowState.Maximized
			PrintPreviewDialog1.ShowDialog()
		Else
			' ShowDialog and Print both return only after the pages are rendered, so the handler
			' is removed afterwards and repeated menu use never attaches print_output twice.
			PrtDoc.Print()
		End If
		'Gets rid of the handler added by the current procedure.
		RemoveHandler PrtDoc.PrintPage, AddressOf Me.print_output
	End Sub
	''' <summary>
	''' Runs for each page. It sets the opening form's flag, lets that form draw its report first,
	''' then clears the flag before drawing this section.
	''' </summary>
	Private Sub print_output(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
		'code to copy variables to be printed to make shift form variables
		frmApiPunchWSD_2000.lblPrintingFromXchord.Text = "T"

		Dim thisPx As Single
		Dim LeftMargin As Integer
		Dim PrintDistance As Integer
		Dim PrintX(9) As Single
		' Vertical position on the page; it is handed to the opening form's Print_Output, then
		' advanced by line heights as each row here is drawn.
		Dim carry_on As Single
		Dim TextPrintFont As System.Drawing.Font
		Dim BoldPrintFont As System.Drawing.Font

		' call original print-out so as to add to it
		frmApiPunchWSD_2000.Print_Output(carry_on, e)

		' reset original form's variable lblPrintingFromXchord.Text to ""
		frmApiPunchWSD_2000.lblPrintingFromXchord.Text = ""

		' Splits the printable width into tenths for column starts. A 700-unit width gives 70, so
		' PrintX(2) is the left margin + 210 and PrintX(4) is the left margin + 350.
		PrintDistance = CInt(e.MarginBounds.Width / 10)
		LeftMargin = e.MarginBounds.X

		PrintX(0) = LeftMargin + PrintDistance
		PrintX(1) = LeftMargin + 2 * PrintDistance
		PrintX(2) = LeftMargin + 3 * PrintDistance
		PrintX(3) = LeftMargin + 4 * PrintDistance
		PrintX(4) = LeftMargin + 5 * PrintDistance
		PrintX(5) = LeftMargin + 6 * PrintDistance
		PrintX(6) = LeftMargin + 7 * PrintDistance
		PrintX(7) = LeftMargin + 8 * PrintDistance
		PrintX(8) = LeftMargin + 9 * PrintDistance

		TextPrintFont = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
		BoldPrintFont = New System.Drawing.Font("Courier New", 10, FontStyle.Bold)
		' line height of the text font
		thisPx = TextPrintFont.GetHeight(e.Graphics) ' set at 10 point courier

		e.Graphics.DrawString("Clause 4.3.4. Load Transfer Across Chord.", BoldPrintFont, System.Drawing.Brushes.Black, LeftMargin, carry_on)
		carry_on = carry_on + (2 * thisPx)

		e.Graphics.DrawString("Qu(ax)   = " + Format(mQuax, "0.00"), TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, carry_on)
		e.Graphics.DrawString("T   = " + CStr(mChord_x_T), TextPrintFont, System.Drawing.Brushes.Black, PrintX(2), carry_on)
		e.Graphics.DrawString("Tc = " + CStr(mChord_x_Tc), TextPrintFont, System.Drawing.Brushes.Black, PrintX(4), carry_on)
		carry_on = carry_on + thisPx
		e.Graphics.DrawString("P(1)     = " + Format(mP_1, "0.00"), TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, carry_on)
		e.Graphics.DrawString("P(2)= " + Format(mP_2, "0.00"), TextPrintFont, System.Drawing.Brushes.Black, PrintX(4), carry_on)
		carry_on = carry_on + thisPx

		e.Graphics.DrawString("length L = " + CStr(mChord_L), TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, carry_on)
		carry_on = carry_on + thisPx
		e.Graphics.DrawString("equation " + mEq4_3_4_1, TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, carry_on)
		e.Graphics.DrawString("P applied  = " + Format(mP_applied, "0.00"), TextPrintFont, System.Drawing.Brushes.Black, PrintX(4), carry_on)

		carry_on = carry_on + (2 * thisPx)

		e.Graphics.DrawString("Load ratio (P applied / P allow)  " + Format(mIR_x, "0.00"), TextPrintFont, System.Drawing.Brushes.Black, PrintX(1), carry_on)
		carry_on = carry_on + (2 * thisPx)
		' Only ratios strictly below 1 print O.K; a ratio of exactly 1 takes the FAILS branch.
		If mIR_x < 1 Then
			e.Graphics.DrawString("(load transfer)  Joint  O.K ", BoldPrintFont, System.Drawing.Brushes.Black, PrintX(1), carry_on)
		Else
			e.Graphics.DrawString("(load transfer)  Joint  FAILS", BoldPrintFont, System.Drawing.Brushes.Black, PrintX(1), carry_on)
		End If

		' Leaves a three-line gap before the shared footer strings.
		carry_on = carry_on + (3 * thisPx)
		e.Graphics.DrawString(Footer1, TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, carry_on)
		carry_on = carry_on + thisPx
		e.Graphics.DrawString(Footer2, TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, carry_on)
		carry_on = carry_on + thisPx
		e.Graphics.DrawString(Footer3, TextPrintFont, System.Drawing.Brushes.Black, LeftMargin, carry_on)
		carry_on = carry_on + thisPx
	End Sub
	''' <summary>
	''' Needs mobjWord to be set through WordObject. It types into the live Word selection after the
	''' opening form's own Word output, with the same flag handling as print_output.
	''' </summary>
	Private Sub print_output_xWord()

		'code to copy variables to be printed to make shift form variables
		frmApiPunchWSD_2000.lblPrintingFromXchord.Text = "T"

		frmApiPunchWSD_2000.APIpunchWSDPrintOutputWord()

		'code to copy variable lblPrintingFromXchord.Text to ""
		frmApiPunchWSD_2000.lblPrintingFromXchord.Text = ""

		Dim mySelection As Object


		' Late-bound calls, allowed by Option Strict Off, are resolved against the Word selection
		' object at run time.
		mySelection = mobjWord.selection

		mySelection.font.Bold = True
		mySelection.typetext("Clause 4.3.4. Load Transfer Across Chord." & vbCrLf)

		mySelection.font.Bold = False
		mySelection.typetext("Qu(ax)   = " + Format(mQuax, "0.00") + vbTab + "T   = " + CStr(mChord_x_T) + vbTab + "Tc = " + CStr(mChord_x_Tc) & vbCrLf)

		mySelection.typetext("P(1)     = " + Format(mP_1, "0.00") + vbTab + "P(2)= " + Format(mP_2, "0.00") & vbCrLf)

		mySelection.typetext("length L = " + CStr(mChord_L) & vbCrLf & vbCrLf)
		mySelection.typetext("equation " + mEq4_3_4_1 + vbTab + "P allow   = " + Format(mPxAllow, "0.00") & vbCrLf)
		mySelection.typetext(vbTab + vbTab + "P applied = " + Format(mP_applied, "0.00") & vbCrLf & vbCrLf)

		mySelection.typetext("Load ratio (P applied / P allow)  " + Format(mIR_x, "0.00") & vbCrLf)
		mySelection.typetext(vbCrLf & vbCrLf)

		' Bold, and underline on the O.K branch, stay on the selection until reset at the end, so
		' both are cleared before later typing.
		mySelection.font.Bold = True
		If mIR_x < 1 Then
			mySelection.typetext(vbTab + vbTab + vbTab + vbTab)
			mySelection.font.underline = True
			mySelection.typetext("(load transfer)  Joint  O.K ")

		Else
			mySelection.typetext(vbTab + vbTab + vbTab + vbTab + "(load transfer)   Joint  FAILS")
		End If

		mySelection.font.Bold = False
		mySelection.font.underline = False
		mySelection = Nothing

	End Sub
	''' <summary>
	''' Checks inputs in a fixed order and shows only the first one that is missing. The capacity is
	''' computed only when all checks pass, so on error the results and reports keep their last
	''' valid values.
	''' </summary>
	Private Sub re_calc_x()
		If IsInitializing Then Exit Sub

		lbl_error.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		lbl_error.Text = ""
		lbl_warning.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
		lbl_warning.Text = ""

		' check the joint type on the opening screen is "X"
		If frmApiPunchWSD_2000.optJoint_2.Checked = False Then ' test of option button 2 if X
			lbl_warning.BackColor = System.Drawing.Color.Red
			lbl_warning.Text = "Joint type is not 'X' without diaphragms"
		End If


		If mChord_x_T <= 0 Then
			lbl_error.BackColor = System.Drawing.Color.Red
			lbl_error.Text = "No chord thickness T"
		ElseIf mChord_x_Tc <= 0 Then
			lbl_error.BackColor = System.Drawing.Color.Red
			lbl_error.Text = "No chord thickness Tc"
		ElseIf mChordFy <= 0 Then
			lbl_error.BackColor = System.Drawing.Color.Red
			lbl_error.Text = "No chord Fy"
		ElseIf mTheta <= 0 Then
			lbl_error.BackColor = System.Drawing.Color.Red
			lbl_error.Text = "No theta"
		ElseIf mChord_L <= 0 Then
			lbl_error.BackColor = System.Drawing.Color.Red
			lbl_error.Text = "No chord length"
		ElseIf Math.Abs(mP_applied) <= 0 Then
			lbl_error.BackColor = System.Drawing.Color.Red
			lbl_error.Text = "No applied load"
		Else

			calc_P()

		End If

	End Sub
	''' <summary>
	''' Delegates to the File menu's exit handler so both menus close the form the same way.
	''' </summary>
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		mnuFileExit_Click(mnuFileExit, New System.EventArgs())
	End Sub
	Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
		Me.Close()
	End Sub
	''' <summary>
	''' Val reads the leading number, so "1500mm" gives 1500, and text with no leading number gives
	''' 0, which re_calc_x flags.
	''' </summary>
	Private Sub txt_L_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_L.TextChanged
		mChord_L = Val(txt_L.Text)
		re_calc_x()
	End Sub
	Private Sub txt_L_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_L.Enter
		Got_Focus(txt_L)
	End Sub
	Private Sub txt_L_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_L.Leave
		Lost_Focus(txt_L)
	End Sub
	Private Sub txt_P_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_P.TextChanged
		mP_applied = Val(txt_P.Text)
		re_calc_x()
	End Sub
	Private Sub txt_P_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_P.Enter
		Got_Focus(txt_P)
	End Sub
	Private Sub txt_P_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_P.Leave
		Lost_Focus(txt_P)
	End Sub
	Private Sub txt_Tcan_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Tcan.TextChanged
		mChord_x_Tc = Val(txt_Tcan.Text)
		re_calc_x()
	End Sub
	Private Sub txt_Tcan_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Tcan.Enter
		Got_Focus(txt_Tcan)
	End Sub
	Private Sub txt_Tcan_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Tcan.Leave
		Lost_Focus(txt_Tcan)
	End Sub
	Private Sub txt_Tchord_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Tchord.TextChanged
		mChord_x_T = Val(txt_Tchord.Text)
		re_calc_x()
	End Sub
	Private Sub txt_Tchord_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Tchord.Enter
		Got_Focus(txt_Tchord)
	End Sub
	Private Sub txt_Tchord_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Tchord.Leave
		Lost_Focus(txt_Tchord)
	End Sub

	Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
		' The flag must be set before PrintOutput reads it.
		mIsPrintPreview = False
		PrintOutput()
	End Sub
	Private Sub mnuPrintpreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintpreview.Click
		mIsPrintPreview = True
		PrintOutput()
	End Sub
	Private Sub mnuPrintMSWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintMSWord.Click
		print_output_xWord()
	End Sub
	Private Sub mnuHelpProg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpProg.Click
		DisplayThisScreenHelp()
	End Sub
End Class
