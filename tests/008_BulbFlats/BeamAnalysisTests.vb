Imports System.Drawing
Imports BulbFlats

''' <summary>
''' "Analyse a beam" (cmdAnalyse) opens the shared frmBeamAnalysisUnits with the bulb flat's combined
''' section (HP 200x10 on a 12 x 600 plate, E = 210000000 kN/m²); the span is typed in and analysed.
''' Hand values: simply supported R = W/2, M = wL²/8 + PL/4, δ = 5wL⁴/384EI + PL³/48EI;
''' cantilever R = P, M = PL, δ = PL³/3EI.
''' </summary>
Public Class BeamAnalysisTests
    Private mBulbFlat As frmBulbFlat

    Private Function OpenBeamForm() As frmBeamAnalysisUnits
        Dim t As New BulbFlatTests
        mBulbFlat = CallPrivate(t, "NewForm")
        CallPrivate(t, "Check", mBulbFlat, "HP 200x10", "12", "600", "355", "355", "", "50", "100", "")
        Click(mBulbFlat, "cmdAnalyse_Click")
        Return Application.OpenForms.OfType(Of frmBeamAnalysisUnits)().Last()
    End Function

    Private Function EI() As Double
        Return 210000000.0 * mBulbFlat.SectionObject.IxxComb / 1.0E+12
    End Function

    <Fact>
    Public Sub SimplySupportedUdlPointLoadAndSelfWeight()
        Using b As frmBeamAnalysisUnits = OpenBeamForm()
            b.txtSpan.Text = "6"
            b.chkSelfWeight.Checked = True
            b.dgvLoads.Rows.Add("UDL", "10", "", "", "")
            b.dgvLoads.Rows.Add("Point", "20", "", "3", "")
            Click(b, "cmdAnalyse_Click")
            Dim r As cBeamAnalysis = Member(b, "mBA")
            Dim w As Double = 10 + 77 * mBulbFlat.SectionObject.AreaComb / 1000000.0
            Assert.Equal("", b.lblError.Text)
            Assert.Equal(3 * w + 10, r.ReactionV(0), 0.001)
            Assert.Equal(3 * w + 10, r.ReactionV(1), 0.001)
            Assert.Equal(w * 36 / 8 + 30, r.MaxMoment, 6)
            Assert.Equal((5 * w * 6 ^ 4 / 384 + 20 * 6 ^ 3 / 48) / EI() * 1000, r.MaxDeflection * 1000, 2)
        End Using
    End Sub

    <Fact>
    Public Sub CantileverWithTipLoad()
        Using b As frmBeamAnalysisUnits = OpenBeamForm()
            b.txtSpan.Text = "3"
            b.cboLeftSupport.Text = "Fixed"
            b.cboRightSupport.Text = "Free"
            b.dgvLoads.Rows.Add("Point", "10", "", "3", "")
            Click(b, "cmdAnalyse_Click")
            Dim r As cBeamAnalysis = Member(b, "mBA")
            Assert.Equal(10, r.ReactionV(0), 0.001)
            Assert.Equal(30, r.ReactionM(0), 0.001)
            Assert.Equal(-30, r.MinMoment, 6)
            Assert.Equal(10 * 27 / (3 * EI()) * 1000, r.MaxDeflection * 1000, 2)
        End Using
    End Sub

    <Fact>
    Public Sub ZeroSpanGivesTheFormsError()
        Using b As frmBeamAnalysisUnits = OpenBeamForm()
            b.txtSpan.Text = "0"
            Click(b, "cmdAnalyse_Click")
            Assert.Equal("Span 1: the length must be greater than zero.", b.lblError.Text)
            Assert.False(CType(Member(b, "mBA"), cBeamAnalysis).HaveResults)
        End Using
    End Sub

    <Fact>
    Public Sub PrintAddsTheBulbFlatSummaryPage()
        Using b As frmBeamAnalysisUnits = OpenBeamForm()
            b.txtSpan.Text = "6"
            b.dgvLoads.Rows.Add("UDL", "10", "", "", "")
            Click(b, "cmdAnalyse_Click")
            AnswerCalcSheetData(GetType(BulbFlats.General1))
            Using bmp1 As New Bitmap(827, 1169), bmp2 As New Bitmap(827, 1169)
                Dim e1 As Printing.PrintPageEventArgs = BitmapPage(bmp1)
                CallPrivate(b, "Print_Output", b, e1)
                Assert.True(e1.HasMorePages)    ' AllowSummaryPrintout: 008's PrintDesignLoads/PrintCodeCheck follow
                ' With the 0.15 in top margin the header stays in its box (bottom line y = 150) and the body starts at 170.
                Assert.Equal(0, DarkPixels(bmp1, 151, 168))
                Assert.True(DarkPixels(bmp1, 170, 200) > 0)
                Dim e2 As Printing.PrintPageEventArgs = BitmapPage(bmp2)
                CallPrivate(b, "Print_Output", b, e2)
                Assert.False(e2.HasMorePages)
                Dim ink As Integer = 0
                For y As Integer = 180 To 500 Step 3
                    For x As Integer = 40 To 800 Step 3
                        If bmp2.GetPixel(x, y).ToArgb() <> 0 AndAlso bmp2.GetPixel(x, y).GetBrightness() < 0.5 Then ink += 1
                    Next
                Next
                Assert.True(ink > 200, "summary drawn: " & ink)
                ' PrintDesignLoads: a blank line, heading, units, loads and two note lines, so the next
                ' member (the beam form's "Code check") starts 6 line heights lower, below the last line.
                Dim yLoads As Single = 180
                mBulbFlat.PrintDesignLoads(e2, yLoads)
                Assert.Equal(180 + 6 * New Font("Courier New", 10).GetHeight(e2.Graphics), yLoads, 2)
            End Using
        End Using
    End Sub

    ''' <summary>Dark pixels in rows y1 to y2, inside the page frame.</summary>
    Private Shared Function DarkPixels(ByVal bmp As Bitmap, ByVal y1 As Integer, ByVal y2 As Integer) As Integer
        For y As Integer = y1 To y2
            For x As Integer = 45 To 812
                If bmp.GetPixel(x, y).A > 0 AndAlso bmp.GetPixel(x, y).GetBrightness() < 0.5 Then DarkPixels += 1
            Next
        Next
    End Function
End Class
