Imports Blast_analysis

Public Class PrintTests
    Private Shared Function Page(ByVal f As frmMain_117) As System.Drawing.Printing.PrintPageEventArgs
        Dim e = BitmapPage(New System.Drawing.Bitmap(827, 1169))
        CallPrivate(f, "PrintDocument1_PrintPage", f.PrintDocument1, e)
        Return e
    End Function

    ' The beam case's table has about 730 rows (0.2 s + 2 T = 0.276 s at T/100 = 0.00038 s), more than the
    ' roughly 60 lines of a page: the pages follow one another until the last row, then stop.
    <Fact>
    Public Sub SdofTablePrintRunsOverPagesAndStops()
        Dim f = SdofTests.BeamCase("0", "100", "0.2", "100")
        AnswerCalcSheetData(GetType(General1))
        CallPrivate(f, "SetPrintJob", False, True, False, False, False)
        Dim pages As Integer = 0
        Dim e As System.Drawing.Printing.PrintPageEventArgs
        Do
            e = Page(f)
            pages += 1
        Loop While e.HasMorePages And pages < 500
        Assert.False(e.HasMorePages)
        Assert.True(pages > 10)
        Assert.Equal(pages - 1, CInt(Member(f, "mPageCount")))
    End Sub

    <Fact>
    Public Sub EachReportDrawsOnePage()
        Dim f = SdofTests.BeamCase("0", "100", "0.2", "100")
        AnswerCalcSheetData(GetType(General1))
        f.cboCodeToUse.Text = "AISC 2010 LRFD"
        Click(f, "cmdRunCodeCheck_Click")
        Click(f, "cmdRunDuctility_Click")
        f.cboBeamShearCheck.Text = "AISC 2010 LRFD"
        Click(f, "cmdCheckBeamShear_Click")
        Assert.Equal("Shear: Pass", f.lblPassFailBeamShear_0.Text)
        For Each job As Object() In {New Object() {True, False, False, False, False}, New Object() {False, False, True, False, False}, New Object() {False, False, False, True, False}, New Object() {False, False, False, False, True}}
            CallPrivate(f, "SetPrintJob", job)
            Assert.False(Page(f).HasMorePages)
        Next
    End Sub

    ' Mono's preview leaves its own controller on PrintDocument1, which sends a later Print nowhere.
    ' PrintReport must set the standard one (dlgPrint is taken away to stop it before its dialog).
    <Fact>
    Public Sub PrintAfterPreviewGoesToThePrinter()
        Dim f = InputTests.NewForm()
        f.PrintDocument1.PrintController = New PrintControllerWithStatusDialog(New System.Drawing.Printing.PreviewPrintController)
        f.dlgPrint = Nothing
        Assert.Throws(Of NullReferenceException)(Sub() CallPrivate(f, "PrintReport", False))
        Assert.IsType(Of System.Drawing.Printing.StandardPrintController)(f.PrintDocument1.PrintController)
    End Sub

    ' User SDOF under a forcing pulse only (10 kN for 0.05 s, no blast table): the page draws the
    ' pulse's own load picture.
    <Fact>
    Public Sub ForcingOnlyUserSdofPageDraws()
        Dim f = InputTests.NewForm()
        f.optLoad_11.Checked = True
        f.optF_Useforce.Checked = True
        f.txtForceF.Text = "10000" : f.txtForceT.Text = "0.05"
        f.txtUserSDOF_0.Text = "100" : f.txtUserSDOF_1.Text = "1000000" : f.txtUserSDOF_2.Text = "0"
        f.txtUserSDOF_3.Text = "1E9" : f.txtUserSDOF_4.Text = "1E9" : f.txtUserSDOF_5.Text = "0"
        Click(f, "cmdUserSDOF_Click")
        Assert.Equal("Period T = 0.06283 s", f.lblResultsGen_13.Text)
        AnswerCalcSheetData(GetType(General1))
        CallPrivate(f, "SetPrintJob", True, False, False, False, False)
        Assert.False(Page(f).HasMorePages)
        Assert.NotNull(f.picLoadHistory.Image)
    End Sub
End Class
