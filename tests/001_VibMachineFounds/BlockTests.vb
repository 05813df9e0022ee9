Imports VibMachineFounds

Public Class BlockTests
    ' The 4 x 4 x 1 m block (38.4 t) on a 4 x 4 m base: Cu = 50000, Cτ = 25000, Cφ = 100000, Cψ = 37500, no damping.
    Private Shared Function BlockOnSoil(ByVal fz As String, ByVal freq As String) As frmMain
        ' Block adds the single 38.4 t mass row to a freshly loaded form, so the soil constants
        ' typed below act on that mass alone and the base is 4 x 4 m = 16 m².
        Dim f = Block(NewMain())
        Type(f, "txtSlabL_0", "4") : Type(f, "txtSlabL_1", "4") : Type(f, "txtSlabL_2", "0") : Type(f, "txtSlabL_3", "0")
        Type(f, "txtSoilPropSlab_0", "50000") : Type(f, "txtSoilPropSlab_1", "25000")
        Type(f, "txtSoilPropSlab_2", "100000") : Type(f, "txtSoilPropSlab_3", "37500")
        ' Index 2 of the forcing boxes holds the vertical force and its frequency; callers pass
        ' "0", "0" to check free vibration only, and a force with a frequency for the response
        ' tests.
        Type(f, "txtForcingLoads_2", fz) : Type(f, "txtforcingFreq_2", freq)
        ' One data point at (0, 0, 0.5) gives the run a place to report amplitudes.
        AddRow(f, "gridDataPoints", "1", "0", "0", "0.5")
        Click(f, "cmdRunCP2012_Click")
        ' Every test built on this helper needs an error-free run, so a bad input fails here
        ' rather than as a wrong number later.
        Assert.Empty(CType(Member(f, "lstErrors"), ListBox).Items)
        Return f
    End Function

    <Fact>
    Public Sub VerticalFrequencyIsRootKzOverMass()
        Using f = BlockOnSoil("0", "0")
            ' Kz = Cu A = 50000 x 16 = 800000; f = sqrt(800000 / 38.4) / 6.2832 = 144.3376 / 6.2832 = 22.9720 Hz
            Assert.Equal("Kz = Cu A = 8.000E+05", CStr(Member(f, "lblBarkanprops_0").Text))
            Dim r = Member(f, "mResultsObject")
            ' Six natural frequencies are read and the vertical one is found by its value, not by
            ' its position among the modes.
            Dim freqs = Enumerable.Range(1, 6).Select(Function(m) CDbl(r.NaturalFrequency(m)))
            Assert.Contains(freqs, Function(x) Math.Abs(x - 22.972) < 0.001)
            ' the vertical mode is pure Z
            Dim m3 = Enumerable.Range(1, 6).First(Function(m) Math.Abs(CDbl(r.NaturalFrequency(m)) - 22.972) < 0.001)
            ' Component 3 of the mode shape is Z; with the block centred on the base it comes out
            ' as exactly 1 to nine decimals.
            Assert.Equal(1.0, CDbl(r.ModeShape(3, m3)), 9)
        End Using
    End Sub

    <Fact>
    Public Sub SlowVerticalForceGivesTheStaticDisplacement()
        Using f = BlockOnSoil("100", "0.5")
            ' F/Kz = 100 / 800000 = 1.25E-4; at 0.5 Hz the factor 1/(1 - (0.5/22.97)²) = 1.00047
            Dim w As Double = Member(f, "mResultsObject").Amplitude(0.0, 0.0, 0.5, 3)
            ' The range takes in the dynamic factor: 1.25E-4 x 1.00047 = 1.2506E-4.
            Assert.InRange(w, 0.000125, 0.0001251)
            ' The results text shows three decimals in E format, so 1.2506E-4 appears as
            ' 1.251E-04.
            Assert.Contains("1.251E-04", CStr(Member(f, "txtResults").Text))
        End Using
    End Sub

    <Fact>
    Public Sub DataPointNumberTypedTwiceIsRefused()
        Using f = Block(NewMain())
            ' "01" is point 1 again
            AddRow(f, "gridDataPoints", "1", "0", "0", "0") : AddRow(f, "gridDataPoints", "01", "1", "0", "0")
            Click(f, "cmdRunCP2012_Click")
            ' Point numbers are compared as numbers, so "01" clashes with "1", and the second row
            ' is the one named.
            Assert.Contains("Data point row 2: enter a new point number and X, Y, Z.", CType(Member(f, "lstErrors"), ListBox).Items.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub SlabReportEndsAfterItsThreeSections()
        Using f = BlockOnSoil("100", "10")
            ' main page, frequencies and modes, data points
            Assert.Equal(3, PrintPages(f, 2))
        End Using
    End Sub

    <Fact>
    Public Sub MassChangedAfterTheRunAsksForANewRun()
        Using f = BlockOnSoil("0", "0")
            ' Cell 2 of the first mass row is its mass, 38.4 t before this edit.
            CType(Member(f, "gridMass"), DataGridView).Rows(0).Cells(2).Value = "48"
            Click(f, "cmdMassGenProps_Click")
            ' Once the mass totals are recomputed, the Word report is refused, so the first run's
            ' results are not reported against the new mass.
            Click(f, "mnuSlabWord_Click")
            Assert.Contains("Run the analysis of the block on soil first.", CType(Member(f, "lstErrors"), ListBox).Items.Cast(Of String))
            ' a new run reports the new mass: W/A = 48 x 9.81 / 16 = 29.43
            Click(f, "cmdRunCP2012_Click")
            ' W/A = 48 x 9.81 / 16 = 29.43, checked to four decimals.
            Assert.Equal(29.43, CDbl(Member(f, "mResultsObject").SoilPressureStatic), 4)
        End Using
    End Sub
End Class
