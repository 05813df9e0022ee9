Imports System.Reflection
Imports AISC_360_16_10

Public Class MenuFormTests
    Private Shared Function DefaultForm(ByVal name As String) As Object
        Dim forms As Object = GetType(frmMain).Assembly.GetType("My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Return forms.GetType().GetProperty(name).GetValue(forms)
    End Function

    ' F1-1: Cb = 12.5 Mmax/(2.5 Mmax + 3 MA + 4 MB + 3 MC)
    '  uniform moment 100: 1250/1250 = 1.00; linear 100 -> 0: 1250/(250 + 225 + 200 + 75) = 1.667
    <Fact>
    Public Sub CbFromTheMomentDiagram()
        Using cb As New frmGetCb
            cb.txtMmax.Text = "100" : cb.txtMA.Text = "100" : cb.txtMB.Text = "100" : cb.txtMC.Text = "100"
            Assert.Equal(1.0, cb.Cb, 3)
            cb.txtMA.Text = "75" : cb.txtMB.Text = "50" : cb.txtMC.Text = "25"
            Assert.Equal(1.667, cb.Cb, 3)
            Click(cb, "cmdOK_Click")
        End Using
        Assert.Equal("1.67", CType(DefaultForm("frmMain"), frmMain).txtInput_0.Text)
    End Sub

    ' Round HSS T: chord 10 x 0.5, branch 5 x 0.25, Fy 46, 90 deg; beta 0.5, gamma 10.
    '  chord plastification Pn = Fy t^2 (3.1 + 15.6 beta^2) gamma^0.2 Qf = 11.5 x 7.0 x 1.5849 = 127.58 kip,
    '  phi 0.90: 114.82; punching 0.6 Fy t pi Db (1 + sin)/(2 sin^2) = 216.77, x 0.95 = 205.93.
    '  Chord at Pro = 200 kip: Ag = pi (D - t) t = 14.923, U = 200/(46 x 14.923) = 0.2913,
    '  Qf = 1 - 0.3 U (1 + U) = 0.8871: 101.86. 360-10 K2 and 360-16 K3 give the same expression.
    <Fact>
    Public Sub RoundTConnectionChordPlastificationInBothEditions()
        For Each ed As String In {"360-16", "360-10"}
            Using k As New frmChapterK
                k.Edition = ed
                k.DesignMethod = "LRFD"
                Dim v As String() = {"10", "", "0.5", "46", "5", "", "0.25", "46", "90", "0", "50", "0", "0"}
                For i As Integer = 0 To 12
                    k.txtIn(i).Text = v(i)
                Next
                Assert.Equal(114.82, k.Capacities(0), 1)
                Assert.Equal(205.93, k.Capacities(1), 1)
                Assert.Contains(If(ed = "360-16", "Table K3.1", "Table K2.1"), k.txtResults.Text)
                k.txtIn(11).Text = "200"
                Assert.Equal(101.86, k.Capacities(0), 1)
            End Using
        Next
    End Sub

    ' The batch form sets each span as Lb = Lc.x = Lc.y and its self-weight moment on frmMain:
    ' the ratios it lists are frmMain's own for the same inputs.
    <Fact>
    Public Sub BatchOverTwoSpansGivesFrmMainRatios()
        Dim f As frmMain = MemberCheckTests.Setup(DefaultForm("frmMain"), "W 12x50", "A992")
        Click(f, "cmdBatchAnalysis_Click")
        Dim b As Object = DefaultForm("frmBatchAnalysis")
        b.txt_span.Text = "4 6"
        Dim ratios As List(Of Double) = b.Ratios
        Assert.Equal(2, ratios.Count)
        Dim w As Double = 9419.3 / 1000000.0 * 7850 * 9.80665 / 1000       'kN/m, pinned ends: M = wL^2/8
        For i As Integer = 0 To 1
            Dim L As Double = {4, 6}(i)
            MemberCheckTests.Type(f, "txtInput_3", CStr(L), "txtInput_4", CStr(L), "txtInput_5", CStr(L))
            f.MomentMajor = Math.Round(w * L ^ 2 / 8, 4)
            Assert.Equal(CType(f.CodeCheckObject, cAISC2016).MaxRatio, ratios(i), 6)
        Next
        b.Close()
    End Sub
End Class

Public Class ToolMenuTests
    ' Web yielding J10-2 (LRFD, phi 1.0) of W 12x50, A992, N = 4 in, load away from the end:
    '  k = tf + r = (16.3 + 12.7)/25.4 = 1.1417 in, Rn = Fy tw (5k + N) = 50 x 0.37008 x 9.7087 = 179.65 kip.
    ' The angle, API joint and torsion menus open their forms behind the check.
    <Fact>
    Public Sub WebCripplingAngleAndJointMenusOpenForms()
        Using f = MemberCheckTests.Setup(New frmMain, "W 12x50", "A992")
            Click(f, "mnuWebCrippling_Click")
            Dim w As frmAISCwebCrushing = Application.OpenForms.OfType(Of frmAISCwebCrushing)().First()
            w.txtN.Text = "4"
            Assert.Equal(179.65, w.Ryield, 1)
            Assert.StartsWith("Web yielding and crippling, AISC 360 J10 LRFD", w.Text)
            w.Close()
            Click(f, "mnuAngleSection_Click")
            Dim a As Form = Application.OpenForms.Cast(Of Form)().First(Function(x) x.Name = "frmAngleSection" Or x.GetType().Name = "frmAngleSection")
            Assert.True(a.Visible)
            a.Close()
            Click(f, "mnuAPIjoints_Click")
            Dim j As Form = Application.OpenForms.Cast(Of Form)().First(Function(x) x.GetType().Name = "frmApiPunchWSD_2014")
            Assert.True(j.Visible)
            j.Close()
            Click(f, "mnuTorsionUBChannel_Click")
            Dim t As frmTorsionDev = Application.OpenForms.OfType(Of frmTorsionDev)().First()
            Assert.True(t.Visible)
            t.Close()
        End Using
    End Sub
End Class
