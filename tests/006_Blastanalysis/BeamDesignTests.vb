Imports Blast_analysis

Public Class BeamDesignTests
    ' The beam of SdofTests.BeamCase under 100 kN held: the resistance at the largest displacement,
    ' R = k ymax (about 200 kN), spread as a UDL gives the midspan moment R L / 8 = 200 x 6 / 8 = 150 kNm.
    <Fact>
    Public Sub BMDOfSimplySupportedBeamIsWLSquaredOverEight()
        Dim f = SdofTests.BeamCase("0", "100", "0.2", "100")
        Dim resp(,) As Double = Member(f, "mResponse")
        Dim Rmax As Double = resp(Member(f, "mTimeStepMaxPos"), 7)
        Dim bm() As Double = Member(f, "mBMposPlot")
        Assert.Equal(Rmax * 6 / 8 / 1000, bm(16), 3)
        Assert.Equal(150, bm(16), 0)
        Assert.Equal(" 3.00", f.lblBMDOut_0.Text)
    End Sub

    ' AISC 360-10 F2, UB 457x191x67, Fy 330 (275 with the dynamic increase 1.2), Lb 3000, Cb 1:
    '  Sx = 294e6 / 226.7 = 1296.9e3 mm3, ry = sqrt(14.5e6 / 8550) = 41.18, Lp = 1.76 ry sqrt(E/Fy) = 1806 mm,
    '  rts = sqrt(sqrt(Iy Cw) / Sx) = 49.65, Lr = 5191 mm; Mp = 330 x 1470e3 = 485.1 kNm,
    '  Mn = Mp - (Mp - 0.7 Fy Sx)(3000 - 1806)/(5191 - 1806) = 419.7 kNm, phi Mn = 377.7 kNm;
    '  300 / 377.7 = 0.794
    <Fact>
    Public Sub AiscFlexureCheckMatchesF2()
        Dim f = SdofTests.BeamCase("0", "100", "0.2", "100")
        Assert.Equal("330", f.txtCodeCheckIn_10.Text)
        f.cboCodeToUse.Text = "AISC 2010 LRFD"
        f.chkAISCphi.Checked = True
        f.txtCodeCheckIn_1.Text = "300" : f.txtCodeCheckIn_3.Text = "0" : f.txtCodeCheckIn_6.Text = "3000"
        Click(f, "cmdRunCodeCheck_Click")
        Assert.Equal("Ratio = 0.794", f.lblCodeOut_1.Text)
        Assert.Equal("Pass", f.lblPassFail_1.Text)
        Assert.Equal("H1-1b combined", f.lblCodeClause_3.Text)
    End Sub

    ' 4000 kN falling to 0 in 10 ms: impulse 20 kNs on a resistance of 647 kN; the energy
    ' 20000^2 / (2 x 780) = 256 kJ needs a displacement near 0.4 m against a yield displacement
    ' 647e3 / 2.14e7 = 0.030 m, so mu is about 13, beyond 6 for a class 1 section
    ' (flange c/tf = (189.9 - 8.5 - 20.4) / 2 / 12.7 = 6.3 <= 9 eps = 9 sqrt(235 / 275) = 8.3).
    <Fact>
    Public Sub DuctilityAboveTheLimitFails()
        Dim f = SdofTests.BeamCase("0", "4000", "0.01", "0")
        Click(f, "cmdRunDuctility_Click")
        Assert.True(Member(f, "mMuMaximum") > 6)
        Assert.Equal("1", f.lblCodeOut_6.Text)
        Assert.Equal("Fail", f.lblPassFail_4.Text)
    End Sub

    ' A channel's flange outstand is B - tw - r: PFC 200x90x30 (B 90, tw 7, tf 14, r 14) gives
    ' c/tf = (90 - 7 - 14) / 14 = 4.93, at Fy 275 eps = 0.924, so 5.3 eps: class 1.
    <Fact>
    Public Sub ChannelFlangeOutstandIsBMinusTwMinusR()
        Dim f = InputTests.NewForm()
        f.lstSections.SelectedIndex = f.lstSections.FindString("PFC 200x90x30")
        f.txtFy_0.Text = "275"
        CallPrivate(f, "cmdApplySectionData_0_Click")
        Click(f, "cmdRunDuctility_Click")
        Assert.Equal("Flange c/tf = 4.93 (5.3 eps): class 1", f.lstCapacity.Items(0))
    End Sub

    ' The limits 9/10/14 eps are EC3's, eps = sqrt(235 / fy): Fy 275 gives eps 0.924, so a flange
    ' c/tf = (200 - 10) / 2 / 11 = 8.64 lies between 9 eps = 8.32 and 10 eps = 9.24: class 2, mu <= 3.
    <Fact>
    Public Sub FlangeBetweenNineAndTenEpsilonIsClassTwo()
        Dim c As New cDuctilityCheckFABIG With {.Fy = 275, .D = 300, .B = 200, .tf = 11, .tw = 10, .r = 0, .Ductility = 4}
        c.Run()
        Assert.Equal(2, c.SectionClass)
        Assert.False(c.DuctilityOK)
    End Sub
End Class
