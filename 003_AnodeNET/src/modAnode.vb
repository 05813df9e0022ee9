Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Printing

''' <summary>
''' The program's globals: its name and version for About and the printout, the calculation
''' details text, and the fatigue waves read from the grid (1-based, numb_waves of them) with the
''' per-wave results of the fatigue step.
''' </summary>
Module modAnode

    Public gAppName As String = "AnodeNET"
    Public gVersion As String = My.Application.Info.Version.ToString
    Public gVersionDate As String = My.Application.Info.Description
    Public gAppAboutMessage As String = "Anode stand-off cores, their welds and doubler plates under pile driving, storm and wave fatigue loads."
    Public gRegisteredUser As String = ""
    Public gHelpFile As String = My.Application.Info.DirectoryPath & "\AnodeNET.chm"
    Public gCalcDetails As String = ""

    Public numb_waves As Short
    Public w_H(0) As Double, w_T(0) As Double, w_occur(0) As Double, w_d(0) As Double
    ' per-wave results: force range on the anode (N), stress range at the core weld toe (MPa),
    ' cycles to failure and damage over the design life
    Public w_dF() As Double, w_dS() As Double, w_N() As Double, w_damage() As Double

    Public Sub Redim_sec_arrays()
        ReDim w_dF(numb_waves)
        ReDim w_dS(numb_waves)
        ReDim w_N(numb_waves)
        ReDim w_damage(numb_waves)
    End Sub

    Private mPrintLines() As String
    Private mPrintLine As Integer

    ''' <summary>Prints or previews the calculation details as a calc sheet, header on the first page.</summary>
    Public Sub PrintOutput(ByVal isPreview As Boolean, ByVal dlgPrint As PrintDialog, ByVal dlgPreview As PrintPreviewDialog)
        If gCalcDetails = "" Then
            MsgBox("Calculate first.", MsgBoxStyle.Information, gAppName)
            Exit Sub
        End If
        Dim prtdoc As New PrintDocument
        prtdoc.DefaultPageSettings.Margins = New Margins(40, 10, 15, 10)
        prtdoc.OriginAtMargins = True
        If Not isPreview Then
            If dlgPrint.ShowDialog() <> DialogResult.OK Then Exit Sub
            prtdoc.PrinterSettings.PrinterName = dlgPrint.PrinterSettings.PrinterName
        End If
        If Not AskCalcSheetData() Then Exit Sub
        AddHandler prtdoc.BeginPrint, AddressOf Print_Begin
        AddHandler prtdoc.PrintPage, AddressOf Print_Page
        If isPreview Then
            dlgPreview.Document = prtdoc
            dlgPreview.WindowState = FormWindowState.Maximized
            dlgPreview.ShowDialog()
        Else
            prtdoc.Print()
        End If
    End Sub

    Private Sub Print_Begin(ByVal sender As Object, ByVal e As PrintEventArgs)
        mPrintLines = Split(Replace(gCalcDetails, vbCrLf, vbLf), vbLf)
        mPrintLine = 0
    End Sub

    ''' <summary>One page of the calc sheet: the header (first page) or the continuation header, then the lines that fit.</summary>
    Public Sub Print_Page(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim f As New Font("Courier New", 9)
        Dim y As Single
        If mPrintLine = 0 Then
            If Not PrintCalcSheetHeaderNET(gRegisteredUser, e, False) Then
                e.Cancel = True
                Exit Sub
            End If
        Else
            PrintCalcSheetContinuationHeaderNET(e, False)
        End If
        y = 170
        Do While mPrintLine <= UBound(mPrintLines) And y < e.MarginBounds.Bottom - 60
            e.Graphics.DrawString(mPrintLines(mPrintLine), f, Brushes.Black, e.MarginBounds.Left + 5, y)
            y += f.GetHeight(e.Graphics)
            mPrintLine += 1
        Loop
        e.Graphics.DrawString(Footer1 & "  " & Footer2 & "  " & Footer3, New Font("Arial", 7), Brushes.Black, e.MarginBounds.Left + 5, e.MarginBounds.Bottom - 30)
        e.HasMorePages = mPrintLine <= UBound(mPrintLines)
    End Sub
End Module
