Imports VibMachineFounds

Public Class MassTests
    ' Foundation 4 x 2 x 1 m, 19.2 t, centre at the origin; machine 1 x 1 x 1 m, 2 t, centre at z = 1.
    Private Shared Function TwoBlocks() As frmMain
        ' The foundation is 4 x 2 x 1 m at the origin; the machine's centre is 1 m above the
        ' foundation's, on the same z axis.
        Dim f = NewMain()
        AddRow(f, "gridMass", "Foundation", "F", "19.2", "L", "4", "2", "1", "0", "0", "0")
        AddRow(f, "gridMass", "Machine", "E", "2", "L", "1", "1", "1", "0", "0", "1")
        Return f
    End Function

    <Fact>
    Public Sub TwoBlocksTotalsAboutTheCentreOfGravity()
        Using f = TwoBlocks()
            ' The totals come from the mass grid alone; no soil data or run is needed.
            Click(f, "cmdMassGenProps_Click")
            Dim t = Member(f, "mTotalMassInertia")
            ' M = 21.2; zg = 2 x 1 / 21.2 = 0.09434
            Assert.Equal(21.2, CDbl(t.Mass), 9)
            ' zg = Σ m z / M = (19.2 x 0 + 2 x 1) / 21.2 = 0.09434.
            Assert.Equal(2 / 21.2, CDbl(t.ZCoordinate), 9)
            ' own: foundation Ixx = 19.2(2²+1²)/12 = 8, Iyy = 19.2(4²+1²)/12 = 27.2, Izz = 19.2(4²+2²)/12 = 32;
            ' machine 2(1+1)/12 = 0.3333 each; transfer m1 m2/(m1+m2) d² = 19.2 x 2 / 21.2 x 1² = 1.81132 (not for Izz)
            Assert.Equal(8 + 1 / 3.0 + 38.4 / 21.2, CDbl(Member(f, "mMxx")), 9)
            Assert.Equal(27.2 + 1 / 3.0 + 38.4 / 21.2, CDbl(Member(f, "mMyy")), 9)
            ' Both centres lie on the z axis, so Izz has no transfer term and only the two own
            ' inertias add.
            Assert.Equal(32 + 1 / 3.0, CDbl(Member(f, "mMzz")), 9)
            Assert.Empty(CType(Member(f, "lstErrors"), ListBox).Items)
        End Using
    End Sub

    <Fact>
    Public Sub NegativeMassIsRefused()
        Using f = NewMain()
            AddRow(f, "gridMass", "Machine", "E", "-2", "L", "1", "1", "1", "0", "0", "1")
            Click(f, "cmdMassGenProps_Click")
            ' The refused row is named by its one-based position.
            Assert.Contains("Mass row 1: the mass must be greater than zero.", CType(Member(f, "lstErrors"), ListBox).Items.Cast(Of String))
            ' lblBase stays empty, so no totals are shown once a row is refused.
            Assert.Equal("", CStr(Member(f, "lblBase").Text))
        End Using
    End Sub

    <Fact>
    Public Sub SavedFileReopensWithTheSameTotals()
        Dim file As String = IO.Path.GetTempFileName()
        Dim ixx As Double
        Using f = TwoBlocks()
            ' A gravity other than 9.81 checks that this box's text is also saved and restored.
            Type(f, "txtGravity", "9.5")
            Click(f, "cmdMassGenProps_Click")
            ixx = CDbl(Member(f, "mMxx"))
            ' A fresh form reads the file back, so nothing carries over from the first form but
            ' the file.
            CallPrivate(f, "SaveData", file)
        End Using
        Using g = NewMain()
            CallPrivate(g, "RestoreData", file)
            Click(g, "cmdMassGenProps_Click")
            ' Ixx does not depend on gravity, so a match to nine decimals shows that the mass rows
            ' came back intact.
            Assert.Equal(ixx, CDbl(Member(g, "mMxx")), 9)
            Assert.Equal("9.5", CStr(Member(g, "txtGravity").Text))
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub MassReportPrintsOnOnePageAndModelPlots()
        Using f = TwoBlocks()
            ' Report index 0 is the mass report, which fits on one page.
            Assert.Equal(1, PrintPages(f, 0))
            ' _mnuPlot_1 is passed as the sender, which picks the menu item the handler acts on.
            CallPrivate(f, "mnuPlot_Click", Member(f, "_mnuPlot_1"), EventArgs.Empty)
            Dim plot = Application.OpenForms.OfType(Of frmPlotAPI)().Single()
            Assert.NotNull(CType(Member(plot, "picPlot"), PictureBox).Image)
            ' two blocks, six faces each
            Assert.Equal(12, CType(Member(f, "mcPlottingFaces"), Collection).Count)
            ' Closing the plot removes it from Application.OpenForms; otherwise a later Single()
            ' over that list would find more than one plot.
            plot.Close()
        End Using
    End Sub
End Class
