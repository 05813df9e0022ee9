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
End Class
