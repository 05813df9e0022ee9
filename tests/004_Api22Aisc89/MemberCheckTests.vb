Imports System.IO
Imports System.Reflection
Imports Api22_Aisc89

''' <summary>
''' frmMain's member check (cApiAiscWsdRun), behind the licence check: the form is set up as its Load
''' leaves it (without Load, whose Main ends at the refusal), the inputs typed into its boxes, the
''' section assigned as the section list or the user-section form does.
''' </summary>
<Collection("frmMain")>
Public Class MemberCheckTests

    Private Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

    ''' <summary>W12x50 (AISC Manual values, in).</summary>
    Friend Shared Function W12x50() As cSectionProperties
        Dim s As New cSectionProperties
        s.SetDimensionsByShape("I", 12.19, 8.08, 0.64, 8.08, 0.64, 0.37)
        s.ID = "W12X50" : s.UserDescription = "W12x50" : s.Units = "inch"
        s.Area = 14.6 : s.Ixx = 391 : s.Iyy = 56.3 : s.Zmajor = 64.2 : s.Zminor = 13.9 : s.rxx = 5.18 : s.ryy = 1.96
        Return s
    End Function

    ''' <summary>frmMain with Load's defaults, user Fy, the units and the inputs 0..10 given.</summary>
    Friend Shared Function MainForm(ByVal units As String, ByVal fy As String, ByVal inputs() As String, ByVal s As cSectionProperties) As frmMain
        Dim f As frmMain = Api22_Aisc89.My.MyProject.Forms.frmMain
        SetField(f, "mLoadingForm", True)
        SetField(f, "mLoadUnits", units)
        SetField(f, "mTubularsToAPI", True)
        SetField(f, "mAddHydroEndForce", True)
        SetField(f, "mDesignMethod", "ASD")
        SetField(f, "mHaveHydroData", False)
        f.optHydro_1.Checked = True
        f.optIsRolled.Checked = True
        f.optRT_F1_3.Checked = True
        f.txt_Fy.Text = fy
        For i As Integer = 0 To 10
            CType(Member(f, "txtInput_" & i), TextBox).Text = inputs(i)
        Next
        SetField(f, "mLoadingForm", False)
        f.SectionObject = s
        Return f
    End Function

    Private Shared Function Num(ByVal lbl As Label) As Double
        Return Val(Mid(lbl.Text, InStr(lbl.Text, "=") + 1))
    End Function

    <Fact>
    Public Sub WShapeUnderAxialAndBendingMatchesHandValues()
        ' W12x50, Fy 36 ksi, P 100 kip, Mx 50, My 5 kip-ft, KLx = KLy = 12 ft, Lb 8 ft, Cm 0.85.
        ' fa = 100/14.6 = 6.849; KL/r = 144/1.96 = 73.47, Cc = 126.10, E2-1: Fa = 16.066 ksi.
        ' Lc = 76 bf/sqrt(Fy) = 102.3 in > 96 in, compact: Fbx = 0.66 Fy = 23.76; Fby = 0.75 Fy = 27.
        ' F'ex = 193.2, F'ey = 27.67; fbx = 600/64.2 = 9.346, fby = 60/13.9 = 4.317.
        ' H1-1 = 0.4263 + 0.85 x 9.346/(0.9646 x 23.76) + 0.85 x 4.317/(0.7524 x 27) = 0.954
        ' H1-2 = 6.849/21.6 + 9.346/23.76 + 4.317/27 = 0.870
        Dim f As frmMain = MainForm("US", "36", {"1", "0.85", "0.85", "8", "12", "12", "1", "100", "50", "5", "20"}, W12x50())
        Assert.Equal(16.07, Num(f.lblCodeCheck_1), 2)
        Assert.Equal(23.76, Num(f.lblCodeCheck_3), 2)
        Assert.Equal(27.0, Num(f.lblCodeCheck_5), 2)
        Assert.Equal(0.954, Num(f.lbl_res_2), 3)
        Assert.Equal(0.87, Num(f.lbl_res_3), 3)
        Assert.Equal("PASS", f.lblPass_Fail_1.Text)
        ' F4: h/tw = 29.5 < 380/sqrt(Fy): Fv = 0.4 Fy = 14.4; fv = 20/(12.19 x 0.37) = 4.434
        Assert.Equal(14.4, Num(f.lblShear_1), 2)
        Assert.Equal(0.308, Num(f.lbl_res_5), 3)
    End Sub

    <Fact>
    Public Sub LongerUnbracedLengthLowersFbAsF1Says()
        ' Lb 8 ft <= Lc 8.53 ft: F1-1, 0.66 Fy = 23.76 ksi.
        ' Lb 20 ft = 240 in: rT = 2.194 in (flange + 1/6 web), l/rT = 109.4 between 53.2 and 119.0:
        ' F1-6 = (2/3 - 36 x 109.4^2/1.53e6) 36 = 13.87; F1-8 = 12000/(240 x 12.19/5.171) = 21.21 governs.
        Dim f As frmMain = MainForm("US", "36", {"1", "0.85", "0.85", "8", "12", "12", "1", "100", "50", "5", "20"}, W12x50())
        Assert.Equal(23.76, Num(f.lblCodeCheck_3), 2)
        f.txtInput_3.Text = "20"
        Assert.Equal(21.21, Num(f.lblCodeCheck_3), 2)
        Assert.Equal(2.19, Num(f.lblCodeCheck_13), 2)
    End Sub

    <Fact>
    Public Sub ChsWithHydrostaticPressureMatchesHandApiValues()
        ' CHS 610 x 12.7, Fy 345 N/mm2, P 1000 kN, Mx 300 kN-m, KL = Lb = 10 m (in kip, in, ksi inside).
        ' D/t = 48 < 60: Fxc = Fy. A = 37.00 in2, r = 8.316 in, KL/r = 47.34: Fa = 170.8 N/mm2, fa = 41.96.
        ' 3.2.3-2 (1500/Fy = 30 < D/t <= 3000/Fy, Fy in ksi): Fb = (0.84 - 1.74 Fy D/(E t)) Fy = 240.05; fb = 86.06.
        ' H1-1 (3.3.1-1) = 0.246 + 0.85 x 86.06/((1 - fa/F'e) 240.05) = 0.581; H1-2 = fa/0.6Fy + fb/Fb = 0.561.
        ' Wave L 150 m, H 10 m, d 50 m, z 20 m: Hz = 73.17 ft, p = 64 Hz/144000 ksi, fh = pD/2t = 5.385 N/mm2.
        ' M = L/D sqrt(2D/t) = 160.7 >= 1.6 D/t: Ch = 0.44 t/D, Fhe = 2 Ch E t/D = 76.27 = Fhc (<= 0.55 Fy);
        ' Fha = Fhc/2 = 38.13. 3.3.4-4: fx = fa + fb + fh/2 > Fha/2:
        ' (fx - Fha/2)/(Fy/2 - Fha/2) + (fh/Fha)^2 = 0.748 governs.
        Dim s As New cSectionProperties
        s.ID = "CHS610x12.7" : s.UserDescription = "CHS 610 x 12.7"
        s.SetDimensionsByShape("O", 610, 0, 0, 0, 0, 12.7)
        Dim f As frmMain = MainForm("UK", "345", {"1", "0.85", "0.85", "10", "10", "10", "1", "1000", "300", "0", "0"}, s)
        Assert.Equal(0.581, Num(f.lbl_res_2), 3)
        Assert.Equal(0.561, Num(f.lbl_res_3), 3)
        ' the hydro-data form's Apply (cmdHydroData opens it) sends the wave to frmMain and checks "apply"
        Using h As New frmHydroData
            h.Show()
            h.txtInput_0.Text = "50" : h.txtInput_1.Text = "20" : h.txtInput_2.Text = "10" : h.txtInput_3.Text = "150"
            Click(h, "cmdApplyData_Click")
        End Using
        Assert.Equal(5.4, Num(f.lblCodeCheck_18), 1)
        Assert.Equal(76.3, Num(f.lblCodeCheck_19), 1)
        Assert.Equal(0.748, Num(f.lbl_res_6), 3)
        Assert.Equal(0.748, Num(f.lbl_res_7), 3)
        Assert.Equal("PASS", f.lblPass_Fail_5.Text)
        ' P = -1000 kN (tension), 3.3.4-1 with SFx = 1.67: A = (|fa| + fb - fh/2) 1.67/Fy = 0.6067,
        ' B = fh 2/Fhc = 0.1412: A^2 + B^2 + 0.6 A B = 0.439
        f.txtInput_7.Text = "-1000"
        Assert.Equal(0.439, Num(f.lbl_res_6), 3)
        f.optHydro_1.Checked = True
    End Sub

    <Fact>
    Public Sub SlenderTubeTakesFxcForFyInH1_2()
        ' CHS 1000 x 12, Fy 345, P 3000 kN, KL = 1 m: D/t = 83.3 > 60, Fxc = (1.64 - 0.23 (D/t)^0.25) Fy = 326.05;
        ' A = 37247 mm2, fa = 80.54; H1-2 (3.3.1-2, Fxc for Fy) = fa/(0.6 Fxc) = 0.412
        Dim s As New cSectionProperties
        s.SetDimensionsByShape("O", 1000, 0, 0, 0, 0, 12)
        Dim f As frmMain = MainForm("UK", "345", {"1", "0.85", "0.85", "1", "1", "1", "1", "3000", "0", "0", "0"}, s)
        Assert.Equal(326.1, Num(f.lblCodeCheck_16), 1)
        Assert.Equal(0.412, Num(f.lbl_res_3), 3)
    End Sub

    <Fact>
    Public Sub TableSectionAndGradeFromTheLists()
        ' "American" table, I shapes, W 12x50 (tf 16.3 mm); BS 4360 grade 43 over 16 to 40 mm: Fy = 265 N/mm2.
        Dim f As frmMain = MainForm("UK", "345", {"1", "0.85", "0.85", "3", "3", "3", "1", "100", "50", "0", "0"}, W12x50())
        Assert.True(File.Exists("Sect_US.dat"), "Sect_US.dat is not beside the program")
        Dim sy As New cSteelYield
        sy.LoadListBoxBS4360(f.lstSteelGrade)
        f.lstSteelGrade.SelectedIndex = f.lstSteelGrade.Items.IndexOf("43")
        If f.Combo_sect.Items.Count = 0 Then LoadSectionFiles(f.Combo_sect)
        f.Combo_sect.Text = "American"
        Click(f, "cmdShape_I_Click")
        Dim i As Integer = f.lstSections.Items.Cast(Of String)().ToList().FindIndex(Function(x) Trim(x) = "W 12x50")
        Assert.True(i >= 0)
        f.lstSections.SelectedIndex = i
        Assert.Equal("I", f.SectionObject.Shape)
        Assert.Equal("43", f.lblGrade.Text)
        Assert.Equal(265.0, Num(f.lblCodeCheck_11), 1)
        ' fbx = 50 kN-m / Sx, Sx = 2 Ix/d = 2 x 162.75e6/309.9 = 1.0503e6 mm3: 47.6 N/mm2
        Assert.Equal(47.6, Num(f.lblCodeCheck_2), 1)
        ' Web loads (K1) with the grade's Fy: k = tf + r = 29.0 mm, N = 0: 0.66 x 265 x 9.4 x 5 x 29.0 = 238.4 kN
        Click(f, "mnuWebLoads_Click")
        Dim w As frmAISCwebCrushing = Api22_Aisc89.My.MyProject.Forms.frmAISCwebCrushing
        Assert.Equal(238.4, Num(w.lblYield), 1)
        w.Close()
    End Sub

    <Fact>
    Public Sub CbZeroGivesTheInputError()
        Dim f As frmMain = MainForm("US", "36", {"0", "0.85", "0.85", "8", "12", "12", "1", "100", "50", "5", "20"}, W12x50())
        Assert.Contains("Cb must be greater than 0.", f.lstErrors.Items.Cast(Of String)())
        Assert.False(f.mnuprintM.Enabled)
        Assert.Equal("", f.lbl_res_2.Text)
    End Sub

    <Fact>
    Public Sub SaveAndOpenRoundTrip()
        ' The file holds no radii of gyration: Open takes them as sqrt(I/A), so the section saved has them so.
        Dim s As cSectionProperties = W12x50()
        s.rxx = Math.Sqrt(s.Ixx / s.Area) : s.ryy = Math.Sqrt(s.Iyy / s.Area)
        Dim f As frmMain = MainForm("US", "36", {"1", "0.85", "0.85", "8", "12", "12", "1", "100", "50", "5", "20"}, s)
        f.GetType().GetProperty("m_MruList", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, New cMruList("API_AISC_WSD_TEST", "frmMain", f.mnuFileM, 5))
        Dim before As String = f.lbl_res_2.Text
        Dim fname As String = Path.Combine(Path.GetTempPath(), "004_roundtrip.txt")
        CallPrivate(f, "SaveData", fname)
        f.txtInput_7.Text = "10"
        Assert.NotEqual(before, f.lbl_res_2.Text)
        CallPrivate(f, "RestoreData", fname)
        Assert.Equal("100", f.txtInput_7.Text)
        Assert.Equal(before, f.lbl_res_2.Text)
        File.Delete(fname)
    End Sub

    <Fact>
    Public Sub CalcSheetPagePrintsTheCheck()
        Dim f As frmMain = MainForm("US", "36", {"1", "0.85", "0.85", "8", "12", "12", "1", "100", "50", "5", "20"}, W12x50())
        AnswerCalcSheetData(GetType(General1))
        Dim run As cApiAiscWsdRun = f.CodeCheckObject
        Using bmp As New Drawing.Bitmap(827, 1169)
            Dim e As Drawing.Printing.PrintPageEventArgs = BitmapPage(bmp)
            run.Print_Output(Nothing, e)
            Assert.False(e.HasMorePages)
        End Using
        Assert.Contains("H1-1 = 0.954", run.CalculationDetails)
    End Sub
End Class
