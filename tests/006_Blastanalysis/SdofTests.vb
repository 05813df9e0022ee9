Imports Blast_analysis

Public Class SdofTests
    Private Shared Sub LoadTable(ByVal f As frmMain_117, ByVal t1 As String, ByVal f1 As String, ByVal t2 As String, ByVal f2 As String)
        f.txtLoadT_1.Text = t1 : f.txtLoadF_1.Text = f1
        f.txtLoadT_2.Text = t2 : f.txtLoadF_2.Text = f2
        Click(f, "cmdLoadingHistory_Click")
    End Sub

    ' User SDOF m = 100 kg, k = 1e6 N/m: T = 2 pi sqrt(100 / 1e6) = 0.06283 s. Triangular pulse
    ' 10 kN falling to 0 at td = T: undamped elastic response y/yst = 1 - cos wt + sin wt / (w td) - t/td,
    ' largest at 1.550 during the pulse, so DLF = ymax k / F = 1.550.
    Private Shared Function UserSdof(ByVal limit As String) As frmMain_117
        Dim f = InputTests.NewForm()
        f.optLoad_11.Checked = True
        LoadTable(f, "0", "10", "0.0628319", "0")
        f.txtUserSDOF_0.Text = "100" : f.txtUserSDOF_1.Text = "1000000" : f.txtUserSDOF_2.Text = "0"
        f.txtUserSDOF_3.Text = limit : f.txtUserSDOF_4.Text = limit : f.txtUserSDOF_5.Text = "0"
        Click(f, "cmdUserSDOF_Click")
        Return f
    End Function

    <Fact>
    Public Sub UserSdofTriangularPulseGivesBiggsDLF()
        Dim f = UserSdof("1E9")
        Assert.Equal("Period T = 0.06283 s", f.lblSDOFperiod.Text)
        Assert.Equal("Period T = 0.06283 s", f.lblResultsGen_13.Text)
        Assert.Equal(1.55, Member(f, "mMaxTotDisplacement") * 1000000.0 / 10000.0, 2)
        Assert.Equal("Response: Elastic", f.lblResultsText_8.Text)
        Assert.True(f.SSTabMain.TabPages(3).Enabled)
    End Sub

    ' The same pulse on a resistance of 5 kN, half the peak load: the spring yields.
    <Fact>
    Public Sub ResistanceBelowThePeakLoadGivesDuctilityAboveOne()
        Dim f = UserSdof("5000")
        Assert.True(Member(f, "mDynDuctilityPos") > 1)
        Assert.True(Member(f, "mPlasticDisplacement") > 0)
        Assert.Equal("Response: Plastic", f.lblResultsText_8.Text)
    End Sub

    ' Simply supported UB 457x191x67, span 6 m, UDL, 1000 kg, no gravity, no damping, Fy 275 with
    ' strain rate effects (1.2 x 275 = 330 N/mm2), under the load table t1 F1, t2 F2 (kN).
    Friend Shared Function BeamCase(ByVal t1 As String, ByVal f1 As String, ByVal t2 As String, ByVal f2 As String) As frmMain_117
        Dim f = InputTests.NewForm()
        f.optLoad_0.Checked = True
        f.optGravityEffect_2.Checked = True
        LoadTable(f, t1, f1, t2, f2)
        Click(f, "cmdProceed_Click")
        Assert.True(f.SSTabMain.TabPages(1).Enabled)
        f.txtStructure_0.Text = "6000" : f.txtStructure_1.Text = "1000"
        f.txtStructure_3.Text = "205000" : f.txtStructure_4.Text = "0"
        Click(f, "cmdApplyStructureData_Click")
        f.lstSections.SelectedIndex = f.lstSections.FindString("UB 457x191x67")
        f.txtFy_0.Text = "275"
        f.chkStrainEffects_0.Checked = True
        CallPrivate(f, "cmdApplySectionData_0_Click")
        Return f
    End Function

    ' 100 kN held for 0.2 s (long against T, about 5 T): EI = 205000 x 294e6 = 6.027e7 N m2,
    ' k = 384 EI / (5 L^3) = 2.1429e7 N/m, yst = 100e3 / k = 4.667 mm, DLF 2 gives 9.333 mm.
    ' T = 2 pi sqrt(0.78 x 1000 / k) = 0.03794 s. Rm = 8 Mp / L = 8 x 485.1 / 6 = 647 kN > 200 kN,
    ' so the response stays elastic.
    <Fact>
    Public Sub BeamUnderLongRectangularPulseGivesDLFTwo()
        Dim f = BeamCase("0", "100", "0.2", "100")
        Assert.Equal(0.009333, Member(f, "mMaxTotDisplacement"), 4)
        Assert.Equal(0.03794, Member(f, "mSDOFperiod"), 4)
        Assert.Equal("Response: Elastic", f.lblResultsText_8.Text)
        Assert.Equal(UBound(Member(f, "mResponse"), 1) + 1, f.grdSDOF.Rows.Count)
    End Sub
End Class
