' Turns the results of a user-defined single-degree-of-freedom oscillator run into output, either
' as a one-page printed summary, as the same summary typed into a Word document, or as a table of
' response time steps that can span several printed pages. Both summary routines read the same
' form-level values (mass, stiffness, damping, period, load limits, load history and displacement
' extremes) and take their charts from the three picture boxes. The table routine is called once
' per page by the print handler. It takes PageCount by reference, with 0 meaning the first page.
' When a page fills, it sets HasMorePages, stores the next row in mNextTableRow and increments
' PageCount, so pages must be requested in order.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class frmMain_117
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index of the first mResponse row for the next table page; written only when a page fills and
    ''' read only when PageCount is not 0.
    ''' </summary>
    Private mNextTableRow As Integer

    ''' <summary>
    ''' Chart of the applied load, drawn beside the printed summary; its Image must be set, because
    ''' its width and height are read for scaling.
    ''' </summary>
    Public WithEvents picLoadHistory As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Result charts placed below the text; picResults_1 is drawn with the size worked out from
    ''' picResults_0's proportions.
    ''' </summary>
    Public WithEvents picResults_0 As System.Windows.Forms.PictureBox
    Public WithEvents picResults_1 As System.Windows.Forms.PictureBox


    ''' <summary>
    ''' Draws the whole summary on a single page and never sets HasMorePages, so everything it draws
    ''' goes onto one sheet.
    ''' </summary>
    Private Sub PrintUserSDOFoutput(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        'Print the user SDOF output
        Dim intGap As Integer
        Dim Font As System.Drawing.Font
        Dim FontBold As System.Drawing.Font
        Dim LineHeight As Single
        Dim y As Single
        Dim bRectf As New RectangleF()
        Dim x0 As Integer
        Dim x1 As Single
        Dim x2 As Single
        Dim x3 As Single
        Dim x4 As Single
        Dim x5 As Single
        Dim x6 As Single
        Dim x7 As Single
        Dim x8 As Single
        Dim x9 As Single
        Dim sz As New SizeF()
        Dim i As Integer

        ' Set the margin bounds
        intGap = CInt(e.MarginBounds.Width / 10)
        ' Ten equal columns across the margin width, e.g. a width of 650 gives intGap 65, so with
        ' X at 100, x2 is 230 and x6 is 490.
        x0 = e.MarginBounds.X
        x1 = x0 + intGap
        x2 = x0 + 2 * intGap
        x3 = x0 + 3 * intGap
        x4 = x0 + 4 * intGap
        x5 = x0 + 5 * intGap
        x6 = x0 + 6 * intGap
        x7 = x0 + 7 * intGap
        x8 = x0 + 8 * intGap
        x9 = x0 + 9 * intGap

        ' Fonts are created on each call and disposed on both exit paths; the monospaced face
        ' keeps the space-padded labels below aligned at "=".
        Font = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
        FontBold = New System.Drawing.Font("Courier New", 10, FontStyle.Bold)
        LineHeight = Font.GetHeight(e.Graphics)
        ' Store a SizeF structure here
        sz = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        'Initialize a RectangleF object to be zero
        bRectf = New RectangleF()

        'On the first page print header.
        If General1.PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then
            ' The header fills the top of the page, so the body starts at a fixed 180 units, which
            ' are hundredths of an inch in the default printer units.
            y = 180.0#
        Else
            ' If the header cannot be printed, nothing else is drawn on this page.
            Font.Dispose()
            FontBold.Dispose()
            Exit Sub
        End If
        e.Graphics.DrawString("SDOF oscillator.", FontBold, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("Mass                  (kg) = " & Format(mUserSDOFMass, "0.0"), Font, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("Stiffness            (N/m) = " & Format(mUserKe, "0.00"), Font, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("Damping                (%) = " & Format(mUserDampingPercent, "0.00"), Font, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("Period                 (s) = " & Format(mSDOFperiod, "0.0000"), Font, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("Elastic load limit +ve (N) = " & Format(mUserElasticLoadLimitC, "0.0"), Font, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("Elastic load limit -ve (N) = " & Format(mUserElasticLoadLimitT, "0.0"), Font, Brushes.Black, x0, y)
        y = y + 2 * LineHeight
        e.Graphics.DrawString("Applied loading", FontBold, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("time (s)", Font, Brushes.Black, x0, y)
        e.Graphics.DrawString("F(t)  (kN)", Font, Brushes.Black, x2, y)
        y = y + LineHeight
        ' Rows run from 1 to the upper bound of the first dimension, so row 0 is not printed;
        ' column 1 is time and column 2 is force in N, shown in kN (25000 prints as 25).
        For i = 1 To UBound(mLoadTimeHistory, 1)
            e.Graphics.DrawString(mLoadTimeHistory(i, 1), Font, Brushes.Black, x0, y)
            e.Graphics.DrawString(mLoadTimeHistory(i, 2) / 1000, Font, Brushes.Black, x2, y)
            y = y + LineHeight
        Next
        y = y + LineHeight
        e.Graphics.DrawString("SDOF response.", FontBold, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("Displacements (mm)", Font, Brushes.Black, x0, y)
        y = y + LineHeight
        ' Displacements are held in metres and shown in mm, e.g. 0.01234 prints as 12.34.
        e.Graphics.DrawString("Maximum (+ve) disp.        = " & Format(mMaxDynamicDisplacement * 1000, "0.00"), Font, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("Min (after max. +ve) disp. = " & Format(mMinDynamicDisplacement * 1000, "0.00"), Font, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("Max. plastic disp.         = " & Format(mPlasticDisplacement * 1000, "0.000"), Font, Brushes.Black, x0, y)
        y = y + LineHeight

        ' The load chart sits at a fixed spot in the right part of the page, 200 wide, with its
        ' height kept to the image's aspect ratio, e.g. a 400×300 image gives height 150.
        bRectf.X = x6
        bRectf.Y = 250.0#
        bRectf.Width = 200.0#
        bRectf.Height = bRectf.Width * picLoadHistory.Image.Height / picLoadHistory.Image.Width
        e.Graphics.DrawImage(picLoadHistory.Image, bRectf)
        'Set the width and Height
        bRectf.X = x0
        ' The result charts start three lines below the last text line and are 300 wide.
        bRectf.Y = y + 3 * LineHeight
        bRectf.Width = 300.0#
        bRectf.Height = bRectf.Width * picResults_0.Image.Height / picResults_0.Image.Width
        e.Graphics.DrawImage(picResults_0.Image, bRectf)

        bRectf.X = x5
        ' Only X changes, so the second chart shares the first chart's Y, width and height.
        e.Graphics.DrawImage(picResults_1.Image, bRectf)
        Font.Dispose()
        FontBold.Dispose()
    End Sub

    ''' <summary>
    ''' Starts Word through late-bound COM, opens a new document from toolkit.dot in the application
    ''' folder and types the summary at the selection; if the header fails, the document is closed
    ''' and nothing more is written.
    ''' </summary>
    Private Sub PrintUserSDOFoutputWord()
        'Print the user SDOF output
        Dim i As Short
        Dim xSize1 As String
        Dim ySize1 As String
        Dim xSize2 As String
        Dim ySize2 As String

        Dim bFailed As Boolean
        bFailed = False

        mobjWord = CreateObject("Word.application")
        If Not mobjWord Is Nothing Then
            mobjWord.Visible = True
        End If
        mobjDoc = mobjWord.Documents.Add(My.Application.Info.DirectoryPath & "\toolkit.dot")

        ' On the first page print header.
        General1.PrintCalcSheetHeaderMSWord(mobjWord, mRegisteredUser, bFailed, xSize1, ySize1, xSize2, "")
        If bFailed Then
            'Terminate word
            mobjDoc.Close()
        Else
            With mobjWord.Selection

                ' Clears inherited tab stops so that the single tab added before the load table
                ' sets its second column.
                .Paragraphs(1).tabstops.clearall()
                .font.Name = "courier"
                .font.SIZE = 10
                .typetext(vbCrLf)
                .font.Bold = True
                .typetext("SDOF oscillator." & vbCrLf)
                .font.Bold = False
                .typetext("Mass                  (kg) = " & Format(mUserSDOFMass, "0.0") & vbCrLf)
                .typetext("Stiffness            (N/m) = " & Format(mUserKe, "0.00") & vbCrLf)
                .typetext("Damping                (%) = " & Format(mUserDampingPercent, "0.00") & vbCrLf)
                .typetext("Period                 (s) = " & Format(mSDOFperiod, "0.0000") & vbCrLf)
                .typetext("Elastic load limit +ve (N) = " & Format(mUserElasticLoadLimitC, "0.0") & vbCrLf)
                .typetext("Elastic load limit -ve (N) = " & Format(mUserElasticLoadLimitT, "0.0") & vbCrLf)
                .typetext(vbCrLf)

                'Set tabs
                .Paragraphs.tabstops.Add(position:=70)

                ' The 70-point tab stop set just above lines up the force values under "F(t)
                ' (kN)".
                .font.Bold = True
                .typetext("Applied loading" & vbCrLf)
                .font.Bold = False
                .typetext("time (s)" & vbTab & "F(t)  (kN)" & vbCrLf)
                ' Uses the same row range and N-to-kN scaling as the printed table, with a tab
                ' between the time and force values.
                For i = 1 To UBound(mLoadTimeHistory, 1)
                    .typetext(mLoadTimeHistory(i, 1) & vbTab)
                    .typetext(mLoadTimeHistory(i, 2) / 1000 & vbCrLf)
                Next
                .typetext(vbCrLf)

                .font.Bold = True
                .typetext("SDOF response." & vbCrLf)
                .font.Bold = False
                .typetext("Displacements (mm)" & vbCrLf)
                .typetext("Maximum (+ve) disp.        = " & Format(mMaxDynamicDisplacement * 1000, "0.00") & vbCrLf)
                .typetext("Min (after max. +ve) disp. = " & Format(mMinDynamicDisplacement * 1000, "0.00") & vbCrLf)
                .typetext("Max. plastic disp.         = " & Format(mPlasticDisplacement * 1000, "0.000") & vbCrLf)

                'Add page break
                .typetext(vbCrLf)
                ' The charts start on a new page after the text.
                .InsertBreak(Type:=wdPageBreak)

                ' Each chart is passed through the clipboard, which replaces whatever the user had
                ' copied, and is then pasted at the selection.
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(picResults_0.Image)
                .pastespecial()

                ' Twenty empty paragraphs push the second chart below the first.
                For i = 1 To 20
                    .typetext(vbCrLf)
                Next
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(picResults_1.Image)
                .pastespecial()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Prints one page of the time-step table per call; the caller passes the same PageCount
    ''' variable on every page so that the continuation branch is taken after the first page.
    ''' </summary>
    Private Sub PrintSDOFResultTable(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef PageCount As Integer)
        ' Print the SDOF result table
        Dim intGap As Integer
        Dim sFormat As String
        Dim sFormat2 As String
        Dim sFormat3 As String
        Dim sFormat4 As String
        Dim sFormatE As String
        Dim Font As System.Drawing.Font
        Dim FontBold As System.Drawing.Font
        Dim x0 As Integer
        Dim x1 As Single
        Dim x2 As Single
        Dim x3 As Single
        Dim x4 As Single
        Dim x5 As Single
        Dim x6 As Single
        Dim x7 As Single
        Dim x8 As Single
        Dim x9 As Single
        Dim x10 As Single
        Dim i As Integer
        Dim iStart As Integer
        Dim LineHeight As Single
        Dim y As Single
        Dim p1 As New PointF()
        Dim bRectf As New RectangleF()
        'Store a SizeF structure here
        Dim sz As New SizeF()

        ' Set the margin bounds
        intGap = CInt(e.MarginBounds.Width / 10)
        x0 = e.MarginBounds.X
        x1 = x0 + intGap
        x2 = x0 + 2 * intGap
        x3 = x0 + 3 * intGap
        x4 = x0 + 4 * intGap
        x5 = x0 + 5 * intGap
        x6 = x0 + 6 * intGap
        x7 = x0 + 7 * intGap
        x8 = x0 + 8 * intGap
        x9 = x0 + 9 * intGap
        x10 = x0 + 10 * intGap

        ' An 8-point font lets nine numeric columns fit in the tenth-width columns.
        Font = New System.Drawing.Font("Courier New", 8, FontStyle.Regular)
        FontBold = New System.Drawing.Font("Courier New", 8, FontStyle.Bold)
        LineHeight = Font.GetHeight(e.Graphics)
        'Store a SizeF structure here
        sz = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)
        'Initialize a RectangleF object to be zero
        bRectf = New RectangleF()

        sFormat = "0.0"
        sFormat2 = "0.00"
        sFormat3 = "0.000"
        sFormat4 = "0.0000"
        ' Scientific format with three decimals, e.g. 12345.6 gives 1.235E04 and 0.00123 gives
        ' 1.230E-03.
        sFormatE = "0.000E-00"

        'On the first page print header.
        If PageCount = 0 Then
            ' If the first-page header fails, the routine returns without setting HasMorePages, so
            ' printing ends.
            If General1.PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then
                y = 180.0#
            Else
                Font.Dispose()
                FontBold.Dispose()
                Exit Sub
            End If
            iStart = 0
        Else
            ' Continuation pages get a shorter header, whose result is not checked, and the body
            ' again starts at y = 180.
            General1.PrintCalcSheetContinuationHeaderNET(e, False)
            y = 180.0#
            ' A continuation page resumes at the row saved in mNextTableRow by the previous page and repeats
            ' the column headings.
            iStart = mNextTableRow
        End If

        ' Title and two heading rows are drawn on every page.
        e.Graphics.DrawString("Beam check", FontBold, Brushes.Black, x0, y)
        y = y + LineHeight
        e.Graphics.DrawString("t", Font, Brushes.Black, x0, y)
        e.Graphics.DrawString("F(t)", Font, Brushes.Black, x1, y)
        e.Graphics.DrawString("Accel", Font, Brushes.Black, x2, y)
        e.Graphics.DrawString("Vel.", Font, Brushes.Black, x3, y)
        e.Graphics.DrawString("Disp.", Font, Brushes.Black, x4, y)
        e.Graphics.DrawString("Plast.", Font, Brushes.Black, x5, y)
        e.Graphics.DrawString("Spring F", Font, Brushes.Black, x6, y)
        e.Graphics.DrawString("React 1", Font, Brushes.Black, x7, y)
        e.Graphics.DrawString("React 2", Font, Brushes.Black, x8, y)

        y = y + LineHeight
        e.Graphics.DrawString("(s)", Font, Brushes.Black, x0, y)
        e.Graphics.DrawString("(kN)", Font, Brushes.Black, x1, y)
        e.Graphics.DrawString("(m/s/s)", Font, Brushes.Black, x2, y)
        e.Graphics.DrawString("(m/s)", Font, Brushes.Black, x3, y)
        e.Graphics.DrawString("(m)", Font, Brushes.Black, x4, y)
        e.Graphics.DrawString("(m)", Font, Brushes.Black, x5, y)
        e.Graphics.DrawString("(kN)", Font, Brushes.Black, x6, y)
        e.Graphics.DrawString("(kN)", Font, Brushes.Black, x7, y)
        e.Graphics.DrawString("(kN)", Font, Brushes.Black, x8, y)

        y = y + LineHeight
        ' Rows start at index 0 on the first page; RA_ constants select the columns, and forces
        ' are converted from N to kN.
        For i = iStart To UBound(mResponse, 1)
            'The trick is printing it with the same dp as watched 
            e.Graphics.DrawString(Format(mResponse(i, RA_T), "0.0000"), Font, Brushes.Black, x0, y)
            e.Graphics.DrawString(Format(mResponse(i, RA_FT) / 1000, sFormatE), Font, Brushes.Black, x1, y)
            e.Graphics.DrawString(Format(mResponse(i, RA_XA), sFormatE), Font, Brushes.Black, x2, y)
            e.Graphics.DrawString(Format(mResponse(i, RA_XV), sFormatE), Font, Brushes.Black, x3, y)
            e.Graphics.DrawString(Format(mResponse(i, RA_XD), sFormatE), Font, Brushes.Black, x4, y)
            e.Graphics.DrawString(Format(mResponse(i, RA_XP), sFormatE), Font, Brushes.Black, x5, y)
            e.Graphics.DrawString(Format(mResponse(i, RA_FS) / 1000, sFormatE), Font, Brushes.Black, x6, y)
            e.Graphics.DrawString(Format(mResponse(i, RA_RN1) / 1000, sFormatE), Font, Brushes.Black, x7, y)
            e.Graphics.DrawString(Format(mResponse(i, RA_RN2) / 1000, sFormatE), Font, Brushes.Black, x8, y)

            y = y + LineHeight
            'Check if enough room for another line
            If y >= 0.9 * e.MarginBounds.Bottom Then
                e.HasMorePages = True
                ' Row i is already printed, so the next page resumes at i + 1. mNextTableRow is the only
                ' state carried between pages.
                mNextTableRow = i + 1
                ' Incrementing PageCount sends the next call into the continuation branch.
                PageCount = PageCount + 1
                Font.Dispose()
                FontBold.Dispose()
                Exit Sub
            End If
        Next
        ' Reached when all rows are printed; HasMorePages is not set, so printing ends after this
        ' page.
        Font.Dispose()
        FontBold.Dispose()
    End Sub
End Class
