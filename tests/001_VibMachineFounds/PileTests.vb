Imports VibMachineFounds

Public Class PileTests
    Private Shared Function Piles(ByVal f As frmMain, ByVal nx As String, ByVal ny As String) As frmMain
        Type(f, "txtPiles_0", "-1") : Type(f, "txtPiles_1", "-1") : Type(f, "txtPiles_2", nx) : Type(f, "txtPiles_3", ny) : Type(f, "txtPiles_4", "2")
        Type(f, "txtPileData_0", "0.5")
        Click(f, "cmdGeneratePiles_Click")
        Return f
    End Function

    ''' <summary>The 4 x 4 x 1 m block (38.4 t) on piles kx = ky = 1E5, kz = 1E6, a harmonic Fz of 50 at 5 Hz.</summary>
    Private Shared Function Run(ByVal f As frmMain) As frmMain
        Block(f)
        Type(f, "txtPileSoilProps_0", "1E5") : Type(f, "txtPileSoilProps_1", "1E5") : Type(f, "txtPileSoilProps_2", "1E6") : Type(f, "txtPileSoilProps_4", "0.05")
        Type(f, "txtForcingLoads_2", "50") : Type(f, "txtforcingFreq_2", "5")
        Click(f, "cmdRunPiles_Click")
        Assert.Empty(CType(Member(f, "lstErrors"), ListBox).Items)
        Return f
    End Function

    <Fact>
    Public Sub TwoByTwoGroupSecondMoments()
        Using f = Piles(NewMain(), "2", "2")
            Click(f, "cmdPilesGetProperties_Click")
            ' piles at (±1, ±1): Ixx = 4 x 1² = 4, Iyy = 4, Izz = 8
            Dim text As String = CStr(Member(f, "txtResults").Text)
            Assert.Contains("No. piles    = 4", text)
            Assert.Contains("Ixx (sum Ycoord^2) = 4.00", text)
            Assert.Contains("Iyy (sum Xcoord^2) = 4.00", text)
            Assert.Contains("Izz      (Ixx+Iyy) = 8.00", text)
        End Using
    End Sub

    <Fact>
    Public Sub StaticPileLoadIsAQuarterOfTheWeight()
        Using f = Run(Piles(NewMain(), "2", "2"))
            ' W = 38.4 x 9.81 = 376.704; each of 4 piles 94.176; max = static + dynamic
            For Each p In CType(Member(f, "mcolPileObjects"), Collection)
                Assert.Equal(94.176, CDbl(p.LoadStaticZ), 3)
                Assert.Equal(CDbl(p.LoadStaticZ) + CDbl(p.LoadZ), CDbl(p.LoadMaxZ), 9)
            Next
            ' vertical: Kz = 4E6, f = sqrt(4E6 / 38.4) / 6.2832 = 51.37 Hz; the 50 at 5 Hz gives 50 / 4E6 / (1 - (5/51.37)²) = 1.262E-5
            Assert.Equal(1.262E-5, CDbl(Member(f, "mResultsObject").AmplitudeCoG(3)), 8)
        End Using
    End Sub

    <Fact>
    Public Sub SixtyPileTablePrintsOnMorePagesAndEnds()
        Using f = Run(Piles(NewMain(), "10", "6"))
            Assert.Equal(60, CType(Member(f, "gridPiles"), DataGridView).Rows.Count)
            Dim pages As Integer = PrintPages(f, 1)
            Assert.InRange(pages, 2, 5)
            ' pile analysis: main page, the pile group pages, dynamic results, data points
            Assert.Equal(pages + 3, PrintPages(f, 3))
        End Using
    End Sub

    <Fact>
    Public Sub PileGroupReportWithNoPilesEndsOnOnePage()
        Using f = NewMain()
            Assert.Equal(1, PrintPages(f, 1))
        End Using
    End Sub
End Class
