Imports System.IO
Imports AnodeNET

''' <summary>frm_struct's three load cases and its files, driven through its own boxes, grid and menus.</summary>
Public Class AnodeTests

    Private Shared Function Form() As frm_struct
        Dim f As New frm_struct
        f.chk_anode.Checked = False
        Return f
    End Function

    Private Shared Function Ratio(ByVal lbl As Label, ByVal word As String) As Double
        Dim s As String = lbl.Text
        Dim i As Integer = s.IndexOf(word) + word.Length
        Return Val(s.Substring(i))
    End Function

    <Fact>
    Public Sub FatigueGridReadsOnlyFullRows()
        Dim f As frm_struct = Form()
        f.grid_fatigue.Rows.Add("2", "6", "1000")
        f.grid_fatigue.Rows.Add("", "", "")
        f.grid_fatigue.Rows.Add("3", "7", "500")
        f.grid_fatigue.Rows.Add("4", "8", "100")
        f.ReadFatigueWaveGrid()
        Assert.Equal(3, CInt(numb_waves))
        Assert.Equal(New Double() {2, 3, 4}, {w_H(1), w_H(2), w_H(3)})
        Assert.Equal(New Double() {6, 7, 8}, {w_T(1), w_T(2), w_T(3)})
        Assert.Equal(New Double() {1000, 500, 100}, {w_occur(1), w_occur(2), w_occur(3)})
        ' a table emptied again holds no waves
        f.grid_fatigue.Rows.Clear()
        f.ReadFatigueWaveGrid()
        Assert.Equal(0, CInt(numb_waves))
    End Sub

    <Fact>
    Public Sub PileDrivingCoreStress()
        ' M = 400 kg, 10 g along the member, DAF 1.5, two cores 114.3 x 8.6, h = 300, welds and doubler large.
        ' F = 400 x 9.81 x 1.5 x 10 = 58860 N, per core V = 29430 N, M = 8.829E6 Nmm.
        ' A = 2855.77 mm2, Z = 70247.8 mm3: sigma = 125.68, tau = 2V/A = 20.61, von Mises 130.66 MPa;
        ' allowable 0.6 x 355 x 1.33 = 283.29 MPa: UC 0.461.
        Dim f As frm_struct = Form()
        f.txt_accel_0.Text = "10" : f.txt_accel_1.Text = "0" : f.txt_accel_4.Text = "0" : f.txt_DAFmin.Text = "1.5"
        f.txt_a_in_6.Text = "50" : f.txt_dbl_0.Text = "100" : f.txt_dbl_1.Text = "2000" : f.txt_dbl_2.Text = "2000"
        Click(f, "mnu_calc_Click")
        Assert.Equal(0.461, Ratio(f._lbl_general_21, "utilisation "), 3)
        Assert.Contains("PASS", f._lbl_general_21.Text)
        f.txt_accel_0.Text = "30"                      ' three times the force: 1.384
        Click(f, "mnu_calc_Click")
        Assert.Contains("FAIL", f._lbl_general_21.Text)
    End Sub

    <Fact>
    Public Sub StormMorisonForce()
        ' H = 2 m, T = 6 s, d = 200 m (deep water, Airy): L = gT²/2pi = 56.21 m, k = 0.11178;
        ' at 2 m below still water e^(-2k) = 0.7997: u = pi H/T x 0.7997 = 0.8374 m/s,
        ' du/dt = g pi H/L x 0.7997 = 0.8769 m/s².
        ' Drag amplitude a = 0.5 x 1025 x 1.0 x 0.25 x 2.5 x 0.8374² = 224.6 N,
        ' inertia amplitude b = 1025 x 2 x 0.0625 x 2.5 x 0.8769 = 280.8 N; b < 2a so
        ' Fmax = a + b²/4a = 312.4 N.
        Dim f As frm_struct = Form()
        f.txt_hydro_0.Text = "2" : f.txt_hydro_1.Text = "6" : f.txt_hydro_2.Text = "200" : f.txt_hydro_3.Text = "2"
        f.txt_hydro_4.Text = "0" : f.txt_hydro_5.Text = "1" : f.txt_hydro_6.Text = "2" : f.txt_hydro_7.Text = "1025"
        Click(f, "mnu_calc_Click")
        Dim i As Integer = gCalcDetails.IndexOf("Largest Morison force on the anode ") + 35
        Assert.Equal(0.312, Val(gCalcDetails.Substring(i)), 3)
    End Sub

    <Fact>
    Public Sub StokesWaveAccelerationFollowsItsVelocityField()
        ' H = 8 m, T = 10 s, d = 30 m: d/gT² = 0.0306, H/gT² = 0.0082 > 0.033 x 0.0306, Stokes 5th.
        ' A wave of permanent form moving at c has du/dt = (u - c) du/dx + v du/dy (and the same for v);
        ' the slopes are taken from the wave's own velocities 1 cm either side, at L/8 and 3 m below still water.
        Dim w As New cWaterWaveCalculations
        w.WaveHeight = 8 : w.WavePeriod = 10 : w.StillWaterDepth = 30
        w.CalculateWaveData()
        Assert.Equal("Stokes 5th", w.WaveTheory)
        Dim x As Double = w.WaveLength / 8, y As Double = 27, h As Double = 0.01
        Dim vel = Function(px As Double, py As Double) As Double()
                      w.Uposition = px : w.Vposition = py
                      w.CalculateWaveData()
                      Return {w.Uvelocity, w.Vvelocity}
                  End Function
        Dim xp = vel(x + h, y), xm = vel(x - h, y), yp = vel(x, y + h), ym = vel(x, y - h), p = vel(x, y)
        Dim du = (p(0) - w.Celerity) * (xp(0) - xm(0)) / (2 * h) + p(1) * (yp(0) - ym(0)) / (2 * h)
        Dim dv = (p(0) - w.Celerity) * (xp(1) - xm(1)) / (2 * h) + p(1) * (yp(1) - ym(1)) / (2 * h)
        Assert.Equal(du, w.Uacceleration, 4)
        Assert.Equal(dv, w.Vacceleration, 4)
    End Sub

    <Fact>
    Public Sub FatigueDamageIsLinearInOccurrences()
        Dim f As frm_struct = Form()
        f.grid_fatigue.Rows.Add("4", "8", "200000")
        f.grid_fatigue.Rows.Add("6", "9", "50000")
        Click(f, "cmd_fat_wave_enter_Click")
        Dim d1 As Double = w_damage(1) + w_damage(2)
        Assert.True(d1 > 0)
        Assert.False(f.cmd_fat_wave_enter.Enabled)
        f.grid_fatigue.Rows(0).Cells(2).Value = "400000"
        f.grid_fatigue.Rows(1).Cells(2).Value = "100000"
        Assert.True(f.cmd_fat_wave_enter.Enabled)
        Click(f, "cmd_fat_wave_enter_Click")
        Assert.Equal(2 * d1, w_damage(1) + w_damage(2), 9)
    End Sub

    <Fact>
    Public Sub CalcSheetPrintsTheDetailsAndEnds()
        Dim f As frm_struct = Form()
        Click(f, "mnu_calc_Click")
        AnswerCalcSheetData(GetType(AnodeNET.General1))
        GetType(modAnode).GetMethod("Print_Begin", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, {Nothing, Nothing})
        Dim pages As Integer = 0
        Dim e As Drawing.Printing.PrintPageEventArgs
        Do
            e = BitmapPage(New Drawing.Bitmap(827, 1169))
            Print_Page(Nothing, e)
            pages += 1
        Loop While e.HasMorePages And pages < 5
        Assert.False(e.Cancel)
        Assert.Equal(1, pages)
    End Sub

    <Fact>
    Public Sub AnodeAndWaveFilesRoundTrip()
        Dim f As frm_struct = Form()
        f.opt_a_1.Checked = True : f.txt_anode_d.Text = "320" : f.txt_a_in_3.Text = "612" : f.txt_hydro_0.Text = "14.5"
        f.grid_fatigue.Rows.Add("2.5", "7", "3000")
        Dim anode As String = Path.GetTempFileName(), waves As String = Path.GetTempFileName()
        f.SaveAnodeFile(anode)
        f.SaveFatigueWaves(waves)
        Dim g As frm_struct = Form()
        g.ReadAnodeFile(anode)
        g.ReadFatigueWaves(waves)
        Assert.True(g.opt_a_1.Checked)
        Assert.Equal({"320", "612", "14.5"}, {g.txt_anode_d.Text, g.txt_a_in_3.Text, g.txt_hydro_0.Text})
        Assert.False(g.chk_anode.Checked)
        Assert.Equal({"2.5", "7", "3000"}, {g.fncCellContents(0, 0), g.fncCellContents(0, 1), g.fncCellContents(0, 2)})
    End Sub

    <Fact>
    Public Sub InputMistakesGiveNoPass()
        ' An empty wave height or SCF stops at the input check, before the wave class, with no result.
        Dim f As frm_struct = Form()
        For Each t As TextBox In {f.txt_hydro_0, f.txt_hydro_9}
            Dim keep As String = t.Text
            t.Text = ""
            Click(f, "mnu_calc_Click")
            Assert.Contains("must be above zero", f._lbl_general_13.Text)
            Assert.Equal("", f._lbl_general_21.Text & f._lbl_general_22.Text & f._lbl_general_23.Text)
            t.Text = keep
        Next
        ' the second fatigue wave, 10 m 4 s, is rejected: H/gT² = 10 / (9.81 x 16) = 0.064 > 0.025; no fatigue verdict
        f.grid_fatigue.Rows.Add("4", "8", "200000")
        f.grid_fatigue.Rows.Add("10", "4", "1000")
        Click(f, "mnu_calc_Click")
        Assert.Equal("Fatigue wave 2: H/gT2 > 0.025, deep water breaking limit", f._lbl_general_13.Text)
        Assert.Equal("", f._lbl_general_23.Text)
        Assert.DoesNotContain("Miner", gCalcDetails)
    End Sub

    <Fact>
    Public Sub WaveTableOpenedAsAnodeFileIsRefused()
        Dim f As frm_struct = Form()
        f.grid_fatigue.Rows.Add("2.5", "7", "3000")
        Dim waves As String = Path.GetTempFileName()
        f.SaveFatigueWaves(waves)
        f.txt_a_in_3.Text = "612"
        f.ReadAnodeFile(waves)
        Assert.Equal("612", f.txt_a_in_3.Text)
        Assert.True(f.opt_a_0.Checked)
        Assert.Equal("This file is not an anode file.", f._lbl_general_13.Text)
    End Sub
End Class
