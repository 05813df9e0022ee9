Imports Api22_Aisc89

''' <summary>Bolt prying forces, web yielding / crippling and the batch analysis, as frmMain opens them.</summary>
<Collection("frmMain")>
Public Class SideToolTests

    Private Shared Function Num(ByVal lbl As Label) As Double
        Return Val(Mid(lbl.Text, InStr(lbl.Text, "=") + 1))
    End Function

    <Fact>
    Public Sub PryingOnATeeFlangeMatchesHandValues()
        ' T 14 kip, b 1.5, a 1.75 (< 1.25 b), p 3.5, d 7/8, d' 15/16, t 0.75 in, Fy 36, B 26.5 kip.
        ' b' = 1.0625, a' = 2.1875, rho = 0.4857, delta = 1 - 0.9375/3.5 = 0.7321;
        ' tc = sqrt(8 x 26.5 x 1.0625/(3.5 x 36)) = 1.337; alpha' = ((tc/t)^2 - 1)/(delta (1 + rho)) = 2.00 -> 1;
        ' allowable T = 26.5 (0.75/1.337)^2 (1 + 0.7321) = 14.44 kip; q = B delta rho (t/tc)^2 = 2.97 kip.
        Using f As New frmBoltPryingForces_89
            f.Show()
            Dim v() As String = {"14", "1.5", "1.75", "3.5", "0.875", "0.9375", "0.75", "36", "26.5"}
            For i As Integer = 0 To 8
                f.txtInput(i).Text = v(i)
            Next
            Assert.Equal(1.337, Num(f.lblOut(2)), 3)
            Assert.Equal(14.44, Num(f.lblOut(4)), 2)
            Assert.Equal(2.97, Num(f.lblOut(5)), 2)
            Assert.Equal("PASS", f.lblPassFail.Text)
            f.txtInput(0).Text = "15"
            Assert.Equal("FAIL", f.lblPassFail.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WebYieldingAndCripplingMatchK1()
        ' W12x50: d 12.19, tw 0.37, tf 0.64, k = tf + r = 1.14 in; Fy 36 ksi; R 50 kip on N = 4 in.
        ' Interior: K1-2 0.66 Fy tw (N + 5k) = 85.27; K1-4 67.5 tw^2 [1 + 3 (N/d)(tw/tf)^1.5] sqrt(Fy tf/tw) = 104.47.
        ' End: K1-3 0.66 Fy tw (N + 2.5k) = 60.22; K1-5 (34 for 67.5) = 52.62; 50/52.62 = 0.950.
        Dim s As cSectionProperties = MemberCheckTests.W12x50()
        s.radius = 0.5
        Using f As New frmAISCwebCrushing
            f.Show()
            f.Units_US_UK = "US" : f.Section = s : f.Fy = 36 : f.DesignCode_1989_360 = "1989"
            f.txtLoad.Text = "50" : f.txtN.Text = "4"
            Assert.Equal(85.3, Num(f.lblYield), 1)
            Assert.Equal(104.5, Num(f.lblCrippling), 1)
            f.optEnd.Checked = True
            Assert.Equal(52.6, Num(f.lblCrippling), 1)
            Assert.Equal(0.95, Num(f.lblRatio), 3)
        End Using
    End Sub

    <Fact>
    Public Sub BatchOfTwoSpansGivesFrmMainsRatios()
        ' W12x50 self weight w = 14.6 in2 x 0.0254^2 x 7850 x 9.807 = 0.7251 kN/m; pinned both ends: M = w L^2/8.
        Dim f As frmMain = MemberCheckTests.MainForm("UK", "345", {"1", "0.85", "0.85", "1", "1", "1", "1", "100", "0", "0", "0"}, MemberCheckTests.W12x50())
        Click(f, "cmdBatchAnalysis_Click")
        Dim b As frmBatchAnalysis = Api22_Aisc89.My.MyProject.Forms.frmBatchAnalysis
        b.txt_span.Text = "4 6"
        Assert.Equal(2, b.lstResults.Items.Count)
        Assert.Contains("M = 3.26 kN-m", CStr(b.lstResults.Items(1)))
        Dim r6 As Double = CType(f.CodeCheckObject, cApiAiscWsdRun).MaxRatio
        Assert.Equal(r6, b.Ratios(1))
        ' span 4 typed into frmMain by hand: M = 0.7251 x 16/8 = 1.4502
        f.txtInput_3.Text = "4" : f.txtInput_4.Text = "4" : f.txtInput_5.Text = "4" : f.txtInput_8.Text = "1.4502"
        Assert.Equal(CType(f.CodeCheckObject, cApiAiscWsdRun).MaxRatio, b.Ratios(0), 6)
        b.Opt_ec_end_N.Checked = True
        Assert.Equal("The end conditions PN do not support the member.", b.lblUnits.Text)
        b.Close()
    End Sub
End Class
