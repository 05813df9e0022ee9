Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Partial Public Class frmMain_117
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Report-selection flag set by SetPrintJob. PrintPage tests the flags in a fixed order, so the
    ''' first true one decides what the page shows.
    ''' </summary>
    Private mPrintCodeCheck As Boolean
    Private mPrintDuctility As Boolean
    ''' <summary>
    ''' While this is not Nothing, PrintPage draws only this bitmap and ignores every report flag.
    ''' SetPrintJob clears it for each new job.
    ''' </summary>
    Private mPrintScreenImage As Bitmap

#Region "Print, preview and Word menus"
    ''' <summary>Sets the one report to print (the flags read by the PrintPage handler).</summary>
    Private Sub SetPrintJob(ByVal sdof As Boolean, ByVal table As Boolean, ByVal beam As Boolean, ByVal aisc As Boolean, ByVal duct As Boolean)
        ' Every menu handler below passes exactly one True. The user-defined SDOF output replaces
        ' the standard SDOF text only when mUserSDOF is also set.
        mPrintSDOFoutput = sdof
        mPrintUserSDOFoutput = sdof And mUserSDOF
        mPrintSDOFResultTable = table
        mPrintBeamCheckResults = beam
        mPrintCodeCheck = aisc
        mPrintDuctility = duct
        mPrintScreenImage = Nothing
        ' Clearing the page and row counters makes a multi-page table start again from its first
        ' row.
        mPageCount = 0
        mNextTableRow = 0
    End Sub

    Private Sub PrintReport(ByVal preview As Boolean)
        mIsPrintPreview = preview
        ' Mono's preview leaves its own controller on the document: printing goes back to the printer.
        PrintDocument1.PrintController = New StandardPrintController
        ' Only a real print asks for a printer and copies its settings. The preview keeps whatever
        ' settings PrintDocument1 already has.
        If Not preview Then
            If dlgPrint.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            PrintDocument1.PrinterSettings = dlgPrint.PrinterSettings
        End If
        ' The calc-sheet header data is asked for after the printer choice. If it returns False,
        ' the job ends and nothing is printed or previewed.
        If Not General1.AskCalcSheetData() Then Exit Sub
        If preview Then
            dlgPrintPreview.WindowState = FormWindowState.Maximized
            dlgPrintPreview.ShowDialog()
        Else
            ' Print raises BeginPrint and then one PrintPage for each page, until a handler leaves
            ' HasMorePages False.
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        'a preview prints the pages again: start each run at the first row
        mPageCount = 0
        mNextTableRow = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The checks run in priority order: a screen image wins over every report, and the user
        ' SDOF output wins over the standard SDOF text.
        If mPrintScreenImage IsNot Nothing Then
            Dim w As Single = e.MarginBounds.Width
            ' The height keeps the image's aspect ratio. For example, an 800 x 600 image on a
            ' 650-unit margin width prints 650 x 487.5.
            e.Graphics.DrawImage(mPrintScreenImage, e.MarginBounds.X, e.MarginBounds.Y, w, w * mPrintScreenImage.Height / mPrintScreenImage.Width)
        ElseIf mPrintUserSDOFoutput Then
            PrintUserSDOFoutput(e)
        ElseIf mPrintSDOFoutput Then
            PrintTextReport(e, "SDOF analysis", mCalcDetails & ResultLines(), picResults_0)
        ElseIf mPrintSDOFResultTable Then
            ' The page counter is copied to a local, handed to the table printer and stored back.
            ' Any change the call makes to it therefore carries on to the next PrintPage.
            Dim pc As Integer = mPageCount
            PrintSDOFResultTable(e, pc)
            mPageCount = pc
        ElseIf mPrintBeamCheckResults Then
            PrintTextReport(e, "Beam check", BeamCheckText(), Nothing)
        ElseIf mPrintCodeCheck Then
            PrintTextReport(e, "AISC 2010 member check", CodeCheckText(), picBMD)
        ElseIf mPrintDuctility Then
            PrintTextReport(e, "Post yield design check", mcDuctilityCheck.Details, Nothing)
        End If
    End Sub

    ''' <summary>One page: the calc-sheet header, a bold title, the text lines and an optional picture below.</summary>
    Private Sub PrintTextReport(ByVal e As PrintPageEventArgs, ByVal title As String, ByVal text As String, ByVal pic As PictureBox)
        ' A fixed-pitch font keeps the padded "caption = value" columns built by BeamCheckText and
        ' CodeCheckText lined up.
        Dim Font As New System.Drawing.Font("Courier New", 9, FontStyle.Regular)
        Dim FontBold As New System.Drawing.Font("Courier New", 9, FontStyle.Bold)
        Dim LineHeight As Single = Font.GetHeight(e.Graphics)
        Dim x0 As Integer = e.MarginBounds.X
        Dim y As Single
        ' If the header cannot be printed, nothing else goes on the page. Otherwise the title
        ' starts at a fixed y of 180, below the header.
        If General1.PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then
            y = 180.0#
        Else
            Exit Sub
        End If
        e.Graphics.DrawString(title, FontBold, Brushes.Black, x0, y)
        y = y + 2 * LineHeight
        ' Lines are split on CR LF and each drawn one line height lower. All of them go on this
        ' one page, since nothing here sets HasMorePages.
        For Each s As String In Split(text, vbCrLf)
            e.Graphics.DrawString(s, Font, Brushes.Black, x0, y)
            y = y + LineHeight
        Next
        If pic IsNot Nothing AndAlso pic.Image IsNot Nothing Then
            ' The picture goes one blank line below the text, 400 units wide, with its height
            ' scaled to the image. For example, an 800 x 600 image is drawn 300 high.
            e.Graphics.DrawImage(pic.Image, CSng(x0), y + LineHeight, 400.0F, CSng(400 * pic.Image.Height / pic.Image.Width))
        End If
    End Sub

    ''' <summary>
    ''' Gathers the non-empty result labels under a "Results" heading, one per line. Blank labels
    ''' are skipped, such as the reaction lines that ShowResults clears in user SDOF mode.
    ''' </summary>
    Private Function ResultLines() As String
        Dim s As String = vbCrLf & "Results" & vbCrLf
        For Each l As Label In New Label() {lblResultsText_0, lblResultsText_1, lblResultsText_2, lblResultsText_3, lblResultsText_4, lblResultsText_5, lblResultsText_6, lblResultsText_7, lblResultsText_8, lblResultsText_9, lblResultsText_10, lblResultsText_11, lblResultsText_12, lblResultsText_13}
            If l.Text <> "" Then s = s & l.Text & vbCrLf
        Next
        Return s
    End Function

    ''' <summary>
    ''' Caption and value labels are paired by index across two 13-entry arrays, so both arrays must
    ''' keep the same length and order. Each caption is padded or cut to 24 characters before " = ".
    ''' </summary>
    Private Function BeamCheckText() As String
        Dim s As String = cboBeamShearCheck.Text & vbCrLf
        Dim caps() As Label = {Label5, Label6, Label7, Label8, Label9, Label10, Label11, Label20, Label21, lblVer103_8, lblVer103_9, _lblgeneral_5, lblLine}
        Dim vals() As Label = {lbl5950In_0, lbl5950In_1, lbl5950In_2, lbl5950In_3, lbl5950In_4, lbl5950In_5, lbl5950In_6, lbl5950In_7, lbl5950In_8, lbl5950In_9, lbl5950In_10, lbl5950In_11, lbl5950In_12}
        For i As Integer = 0 To 12
            s = s & Microsoft.VisualBasic.Left(caps(i).Text & Space(24), 24) & " = " & vals(i).Text & vbCrLf
        Next
        ' The pass/fail lines and the AISC beam-check details follow the table. Every caller here
        ' first checks that mCCRunAISCBeamCheck is not Nothing.
        Return s & lblPassFailBeamShear_0.Text & vbCrLf & lblPassFailBeamShear_1.Text & vbCrLf & vbCrLf & mCCRunAISCBeamCheck.Details
    End Function

    Private Function CodeCheckText() As String
        Dim s As String = "Section " & mSectionID & vbCrLf
        For i As Integer = 0 To 12
            ' Each of the 13 input captions is padded or cut to 32 characters. For example, "Fy"
            ' becomes "Fy" plus 30 spaces, then " = " and the text of CodeCheckBox(i).
            s = s & Microsoft.VisualBasic.Left(mCodeCheckInputs(i) & Space(32), 32) & " = " & CodeCheckBox(i).Text & vbCrLf
        Next
        s = s & vbCrLf & mCCRunAISC.Details
        ' Every error and then every warning from the check gets its own prefixed line after the
        ' details.
        For Each m As String In mCCRunAISC.Errors
            s = s & "Error: " & m & vbCrLf
        Next
        For Each m As String In mCCRunAISC.Warnings
            s = s & "Warning: " & m & vbCrLf
        Next
        Return s
    End Function

    ''' <summary>A report's text into a Word document (the Word stand-in writes it to a file).</summary>
    Private Sub ReportToWord(ByVal title As String, ByVal text As String)
        Dim bFailed As Boolean
        Dim s1, s2, s3 As String
        ' Word is reached by late binding through CreateObject, which needs Option Strict Off. The
        ' new document is based on toolkit.dot in the program folder.
        mobjWord = CreateObject("Word.application")
        mobjWord.Visible = True
        mobjDoc = mobjWord.Documents.Add(IO.Path.Combine(My.Application.Info.DirectoryPath, "toolkit.dot"))
        General1.PrintCalcSheetHeaderMSWord(mobjWord, mRegisteredUser, bFailed, s1, s2, s3, "")
        ' When the header step reports failure, the new document is closed and the report is not
        ' typed. Word itself is not quit here.
        If bFailed Then
            mobjDoc.Close()
            Exit Sub
        End If
        ' The text is typed at the selection, which sits after the header: the title in bold
        ' 10-point Courier, then the body in regular Courier so its columns stay aligned.
        With mobjWord.Selection
            .font.Name = "courier"
            .font.SIZE = 10
            .font.Bold = True
            .typetext(title & vbCrLf)
            .font.Bold = False
            .typetext(text & vbCrLf)
        End With
    End Sub

    Private Function ResultTableText() As String
        ' Builds one tab-separated row per time step of mResponse under a header row. Time is
        ' written to four decimals.
        Dim sb As New System.Text.StringBuilder("t (s)" & vbTab & "F(t) (kN)" & vbTab & "Accel" & vbTab & "Vel." & vbTab & "Disp. (m)" & vbTab & "Plast. (m)" & vbTab & "Spring F (kN)" & vbTab & "React 1 (kN)" & vbTab & "React 2 (kN)" & vbCrLf)
        For i As Integer = 0 To UBound(mResponse, 1)
            sb.Append(Format(mResponse(i, RA_T), "0.0000"))
            For Each c As Integer In {RA_FT, RA_XA, RA_XV, RA_XD, RA_XP, RA_FS, RA_RN1, RA_RN2}
                ' F(t) and every column from RA_FS on are divided by 1000 to give kN. This relies
                ' on the reaction columns coming after RA_FS. For example, a spring force of 12345
                ' N is written as 1.235E01.
                sb.Append(vbTab & Format(mResponse(i, c) / IIf(c = RA_FT Or c >= RA_FS, 1000, 1), "0.000E-00"))
            Next
            sb.Append(vbCrLf)
        Next
        Return sb.ToString()
    End Function

    Private Sub mnuSDOFPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSDOFPrint.Click, mnuSDOFPrintPreview.Click
        SetPrintJob(True, False, False, False, False)
        ' One handler serves both the print and the preview item. The sender decides which one
        ' runs.
        PrintReport(sender Is mnuSDOFPrintPreview)
    End Sub
    Private Sub mnuSDOFtablePrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSDOFtablePrint.Click, mnuSDOFtablePrintPreview.Click
        SetPrintJob(False, True, False, False, False)
        PrintReport(sender Is mnuSDOFtablePrintPreview)
    End Sub
    Private Sub mnuBeamCheckPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBeamCheckPrint.Click, mnuBeamCheckPrintPreview.Click
        ' Until the beam check has run there is nothing to report, so neither print nor preview
        ' starts.
        If mCCRunAISCBeamCheck Is Nothing Then Exit Sub
        SetPrintJob(False, False, True, False, False)
        PrintReport(sender Is mnuBeamCheckPrintPreview)
    End Sub
    Private Sub mnuAISCPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAISCPrint.Click, mnuAISCPrintPreview.Click
        If mCCRunAISC Is Nothing Then Exit Sub
        SetPrintJob(False, False, False, True, False)
        PrintReport(sender Is mnuAISCPrintPreview)
    End Sub
    Private Sub mnuDuctPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDuctPrint.Click, mnuDuctPrintPreview.Click
        If mcDuctilityCheck Is Nothing Then Exit Sub
        SetPrintJob(False, False, False, False, True)
        PrintReport(sender Is mnuDuctPrintPreview)
    End Sub

    Private Sub mnuSDOFMSWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSDOFMSWord.Click
        ' In user SDOF mode a separate Word writer is used. Otherwise the text is the same as the
        ' printed SDOF report.
        If mUserSDOF Then
            PrintUserSDOFoutputWord()
        Else
            ReportToWord("SDOF analysis", mCalcDetails & ResultLines())
        End If
    End Sub
    Private Sub mnuSDOFtableMSWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSDOFtableMSWord.Click
        ReportToWord("SDOF response table", ResultTableText())
    End Sub
    Private Sub mnuBeamcheckMSWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBeamcheckMSWord.Click
        If mCCRunAISCBeamCheck IsNot Nothing Then ReportToWord("Beam check", BeamCheckText())
    End Sub
    Private Sub mnuAISCMSWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAISCMSWord.Click
        If mCCRunAISC IsNot Nothing Then ReportToWord("AISC 2010 member check", CodeCheckText())
    End Sub
    Private Sub mnuDuctMSWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDuctMSWord.Click
        If mcDuctilityCheck IsNot Nothing Then ReportToWord("Post yield design check", mcDuctilityCheck.Details)
    End Sub
#End Region

#Region "Edit, help, about"
    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditCopy.Click
        ' Copies the same text as the SDOF report. Nothing is copied while mCalcDetails is empty
        ' or Nothing, that is, before ShowResults has filled it.
        If mCalcDetails <> "" Then My.Computer.Clipboard.SetText(mCalcDetails & ResultLines())
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp.Click
        General1.ShowHelpFile(Me, mAppHelpFile)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click
        General1.DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mAppAboutMessage, mRegisteredUser)
    End Sub
#End Region

End Class
