Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text

''' <summary>
''' frm_struct's menus, files and the anode calculation.
''' Basis of the calculation (the program kept no formula, so it is stated here and on the calc sheet):
''' each stand-off core is a tube built in at its doubler plate and loaded at the anode centre, height h
''' above the plate; the n cores share the load equally. Per core: axial P, shear V, moment V h; core
''' stress |P|/A + M/Z with shear 2V/A, von Mises against A Fy SF; the core-to-doubler fillet weld as a
''' ring of throat 0.7 a, the punching of the core through the doubler, and the doubler-to-member fillet
''' weld as a rectangular ring (line moduli Ld Bd + Ld²/3), each against 0.4 Fy SF.
''' 1 Pile driving: force M g a DAF in each direction (along the member, along the core, across).
''' 2 Storm: Morison force on the anode, 0.5 rho Cd B L |u + uc|(u + uc) + rho Cm A L du/dt, its largest
'''   value over the wave's phase, with the program's wave kinematics (Airy or Stokes 5th), acting across
'''   the member; with the weight when asked.
''' 3 Fatigue: for each wave of the table (no current), the range of that force gives the stress range
'''   SCF M/Z at the core weld; DNV-RP-C203 curve F in seawater with cathodic protection
'''   (log N = 11.455 - 3 log S for N up to 10^6, 15.091 - 5 log S beyond); Miner's sum over the
'''   occurrences per year times the design life.
''' </summary>
Partial Friend Class frm_struct

    Private Const gAccn As Double = 9.81

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click, mnu_exit.Click
        Me.Close()
    End Sub

    Private Sub mnu_calc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_calc.Click
        ReadFatigueWaveGrid()
        recalculate_all_Load()
    End Sub

    Private Sub txt_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txt_a_in_0.Enter, txt_a_in_1.Enter, txt_a_in_2.Enter, txt_a_in_3.Enter, txt_a_in_4.Enter, txt_a_in_5.Enter, txt_a_in_6.Enter, _
        txt_accel_0.Enter, txt_accel_1.Enter, txt_accel_4.Enter, txt_c_0.Enter, txt_c_1.Enter, txt_c_2.Enter, txt_dbl_0.Enter, txt_dbl_1.Enter, txt_dbl_2.Enter, _
        txt_hydro_0.Enter, txt_hydro_1.Enter, txt_hydro_2.Enter, txt_hydro_3.Enter, txt_hydro_4.Enter, txt_hydro_5.Enter, txt_hydro_6.Enter, txt_hydro_7.Enter, txt_hydro_8.Enter, txt_hydro_9.Enter
        Got_focus_txt(sender)
    End Sub

    Private Sub txt_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txt_a_in_0.Leave, txt_a_in_1.Leave, txt_a_in_2.Leave, txt_a_in_3.Leave, txt_a_in_4.Leave, txt_a_in_5.Leave, txt_a_in_6.Leave, _
        txt_accel_0.Leave, txt_accel_1.Leave, txt_accel_4.Leave, txt_c_0.Leave, txt_c_1.Leave, txt_c_2.Leave, txt_dbl_0.Leave, txt_dbl_1.Leave, txt_dbl_2.Leave, _
        txt_hydro_0.Leave, txt_hydro_1.Leave, txt_hydro_2.Leave, txt_hydro_3.Leave, txt_hydro_4.Leave, txt_hydro_5.Leave, txt_hydro_6.Leave, txt_hydro_7.Leave, txt_hydro_8.Leave, txt_hydro_9.Leave
        Lost_focus_txt(sender)
    End Sub

    ' The button reads the waves once; a change to the table allows it again.
    Private Sub grid_fatigue_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grid_fatigue.CellValueChanged
        cmd_fat_wave_enter.Enabled = True
    End Sub

    ''' <summary>A cell's text, or "" past the last row or for an empty cell.</summary>
    Function fncCellContents(ByVal row As Integer, ByVal col As Integer) As String
        If row < 0 Or row >= grid_fatigue.RowCount Then Return ""
        Return DGV_GetCellContents(grid_fatigue, row, col)
    End Function

#Region "Files"
    ' The inputs an anode file holds, a line each in this order.
    Private Function InputControls() As Control()
        Return New Control() {opt_a_1, txt_a_in_0, txt_a_in_1, txt_a_in_2, txt_anode_d, txt_a_in_3, txt_a_in_4, txt_a_in_5, txt_c_0, txt_c_1, txt_c_2, txt_a_in_6, _
            txt_dbl_0, txt_dbl_1, txt_dbl_2, opt_orient_1, txt_theta, chk_anode, txt_pile, txt_accel_0, txt_accel_1, txt_accel_4, txt_DAFmin, _
            txt_hydro_0, txt_hydro_1, txt_hydro_2, txt_hydro_3, txt_hydro_4, txt_hydro_5, txt_hydro_6, txt_hydro_7, txt_allow_SF, txt_chord_A, txt_hydro_8, txt_hydro_9}
    End Function

    ''' <summary>Writes the anode file: the inputs a line each, True/False for the round section, inclined member and weight options.</summary>
    Public Sub SaveAnodeFile(ByVal fileName As String)
        Using w As New StreamWriter(fileName)
            For Each c As Control In InputControls()
                If TypeOf c Is RadioButton Then
                    w.WriteLine(CType(c, RadioButton).Checked)
                ElseIf TypeOf c Is CheckBox Then
                    w.WriteLine(CType(c, CheckBox).Checked)
                Else
                    w.WriteLine(c.Text)
                End If
            Next
        End Using
    End Sub

    Public Sub ReadAnodeFile(ByVal fileName As String)
        Dim lines() As String = File.ReadAllLines(fileName)
        ' An anode file begins with True or False (the round section option); any other file is refused before an input is touched.
        If lines.Length = 0 OrElse Not Boolean.TryParse(lines(0), Nothing) Then
            _lbl_general_13.Text = "This file is not an anode file."
            Exit Sub
        End If
        Dim c() As Control = InputControls()
        For i As Integer = 0 To Math.Min(lines.Length, c.Length) - 1
            If c(i) Is opt_a_1 Then
                If CBool(lines(i)) Then opt_a_1.Checked = True Else opt_a_0.Checked = True
            ElseIf c(i) Is opt_orient_1 Then
                If CBool(lines(i)) Then opt_orient_1.Checked = True Else opt_orient_0.Checked = True
            ElseIf c(i) Is chk_anode Then
                chk_anode.Checked = CBool(lines(i))
            Else
                c(i).Text = lines(i)
            End If
        Next
    End Sub

    Private Sub mnuFileOpenanode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenanode.Click
        dlgOpen.Filter = "Anode files (*.and)|*.and|All files (*.*)|*.*"
        If dlgOpen.ShowDialog() = DialogResult.OK Then ReadAnodeFile(dlgOpen.FileName)
    End Sub

    Private Sub mnuFileSaveanode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveanode.Click
        dlgSave.Filter = "Anode files (*.and)|*.and|All files (*.*)|*.*"
        If dlgSave.ShowDialog() = DialogResult.OK Then SaveAnodeFile(dlgSave.FileName)
    End Sub

    ''' <summary>The wave table file: H, T, occurrences a line.</summary>
    Public Sub SaveFatigueWaves(ByVal fileName As String)
        Using w As New StreamWriter(fileName)
            For i As Integer = 0 To grid_fatigue.RowCount - 1
                If grid_fatigue.Rows(i).IsNewRow Then Continue For
                w.WriteLine(fncCellContents(i, 0) & "," & fncCellContents(i, 1) & "," & fncCellContents(i, 2))
            Next
        End Using
    End Sub

    Public Sub ReadFatigueWaves(ByVal fileName As String)
        grid_fatigue.Rows.Clear()
        For Each line As String In File.ReadAllLines(fileName)
            Dim v() As String = Split(line, ",")
            If v.Length >= 3 Then grid_fatigue.Rows.Add(Trim(v(0)), Trim(v(1)), Trim(v(2)))
        Next
    End Sub

    Private Sub mnuFileSaveFatigueWaves_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveFatigueWaves.Click
        dlgSave.Filter = "Wave tables (*.wav)|*.wav|All files (*.*)|*.*"
        If dlgSave.ShowDialog() = DialogResult.OK Then SaveFatigueWaves(dlgSave.FileName)
    End Sub

    Private Sub mnuFileOpenFatigueWaves_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenFatigueWaves.Click
        dlgOpen.Filter = "Wave tables (*.wav)|*.wav|All files (*.*)|*.*"
        If dlgOpen.ShowDialog() = DialogResult.OK Then ReadFatigueWaves(dlgOpen.FileName)
    End Sub
#End Region

#Region "Calculation"
    Private mA, mZ, mH, mN, mDc, mFy, mWeld, mTdbl, mLdbl, mBdbl, mSF, mAcoef As Double

    Public Sub recalculate_all_Load()
        Dim sb As New StringBuilder
        Dim L As Double = Val(txt_a_in_0.Text), B As Double = Val(txt_a_in_1.Text), Hgt As Double = Val(txt_a_in_2.Text)
        Dim Da As Double = Val(txt_anode_d.Text), M As Double = Val(txt_a_in_3.Text), tc As Double = Val(txt_c_1.Text)
        Dim theta As Double = 0
        mH = Val(txt_a_in_4.Text) : mN = Val(txt_a_in_5.Text) : mDc = Val(txt_c_0.Text) : mFy = Val(txt_c_2.Text) : mWeld = Val(txt_a_in_6.Text)
        mTdbl = Val(txt_dbl_0.Text) : mLdbl = Val(txt_dbl_1.Text) : mBdbl = Val(txt_dbl_2.Text) : mSF = Val(txt_allow_SF.Text) : mAcoef = Val(txt_chord_A.Text)
        If opt_orient_1.Checked Then theta = Val(txt_theta.Text) * Math.PI / 180
        _lbl_general_21.Text = "" : _lbl_general_22.Text = "" : _lbl_general_23.Text = "" : _lbl_general_13.Text = "" : gCalcDetails = ""

        If L <= 0 Or M <= 0 Or mH <= 0 Or mN < 1 Or mDc <= 0 Or tc <= 0 Or 2 * tc > mDc Or mFy <= 0 Or mWeld <= 0 Or mTdbl <= 0 Or mLdbl <= 0 Or mBdbl <= 0 Or mSF <= 0 Or mAcoef <= 0 _
            Or Val(txt_DAFmin.Text) <= 0 Or Val(txt_hydro_0.Text) <= 0 Or Val(txt_hydro_1.Text) <= 0 Or Val(txt_hydro_2.Text) <= 0 Or Val(txt_hydro_5.Text) <= 0 _
            Or Val(txt_hydro_6.Text) <= 0 Or Val(txt_hydro_7.Text) <= 0 Or Val(txt_hydro_8.Text) <= 0 Or Val(txt_hydro_9.Text) <= 0 _
            Or (opt_a_0.Checked And (B <= 0 Or Hgt <= 0)) Or (opt_a_1.Checked And Da <= 0) Then
            _lbl_general_13.Text = "Every anode, core, weld, doubler, allowable, DAF, wave, Cd, Cm, density, life and SCF input must be above zero (core t < D/2)."
            Exit Sub
        End If
        txt_a_in_7.Text = Format(M * gAccn / 1000, "0.00")
        Dim Di As Double = mDc - 2 * tc
        mA = Math.PI / 4 * (mDc ^ 2 - Di ^ 2)
        mZ = Math.PI / 32 * (mDc ^ 4 - Di ^ 4) / mDc
        Dim wt As Double = 0
        If chk_anode.Checked Then wt = 1
        sb.AppendLine(gAppName & "  " & txt_pile.Text)
        sb.AppendLine("Anode L = " & L & " mm, M = " & M & " kg, weight " & txt_a_in_7.Text & " kN")
        sb.AppendLine("Cores: n = " & mN & ", D = " & mDc & " mm, t = " & tc & " mm, A = " & Format(mA, "0.0") & " mm2, Z = " & Format(mZ, "0") & " mm3, Fy = " & mFy & " MPa, h = " & mH & " mm")
        sb.AppendLine("Weld leg " & mWeld & " mm; doubler " & mTdbl & " x " & mLdbl & " x " & mBdbl & " mm; member angle " & Format(theta * 180 / Math.PI, "0.0") & " deg")
        sb.AppendLine("Allowables: core " & mAcoef & " Fy x " & mSF & " = " & Format(mAcoef * mFy * mSF, "0.0") & " MPa; welds, punching 0.4 Fy x " & mSF & " = " & Format(0.4 * mFy * mSF, "0.0") & " MPa")

        ' 1 pile driving
        Dim DAF As Double = Val(txt_DAFmin.Text)
        Dim Wg As Double = M * gAccn
        sb.AppendLine() : sb.AppendLine("1 PILE DRIVING, DAF = " & DAF)
        Dim ucPile As Double = CheckStandOff(Wg * DAF * (Val(txt_accel_0.Text) + wt * Math.Sin(theta)), Wg * DAF * (Val(txt_accel_1.Text) + wt * Math.Cos(theta)), Wg * DAF * Val(txt_accel_4.Text), sb)
        _lbl_general_21.Text = "Pile driving: utilisation " & Format(ucPile, "0.000") & PassFail(ucPile)

        ' 2 storm
        Dim d As Double = Val(txt_hydro_2.Text), z As Double = Val(txt_hydro_3.Text), Cd As Double = Val(txt_hydro_5.Text), Cm As Double = Val(txt_hydro_6.Text), rho As Double = Val(txt_hydro_7.Text)
        Dim Dp As Double, Ai As Double
        If opt_a_0.Checked Then Dp = B / 1000 : Ai = B * Hgt / 1000000.0 Else Dp = Da / 1000 : Ai = Math.PI / 4 * (Da / 1000) ^ 2
        Dim Fmax, Fmin As Double, err As String
        err = WaveForce(Val(txt_hydro_0.Text), Val(txt_hydro_1.Text), d, z, Val(txt_hydro_4.Text), Cd, Cm, rho, Dp, Ai, L / 1000, Fmax, Fmin)
        sb.AppendLine() : sb.AppendLine("2 STORM: H = " & txt_hydro_0.Text & " m, T = " & txt_hydro_1.Text & " s, d = " & d & " m, anode " & z & " m below SWL, current " & txt_hydro_4.Text & " m/s, Cd = " & Cd & ", Cm = " & Cm)
        If err <> "" Then
            _lbl_general_13.Text = "Storm wave: " & err
        Else
            Dim Fw As Double = Math.Max(Math.Abs(Fmax), Math.Abs(Fmin))
            sb.AppendLine("Largest Morison force on the anode " & Format(Fw / 1000, "0.000") & " kN")
            Dim ucStorm As Double = CheckStandOff(Wg * wt * Math.Sin(theta), Wg * wt * Math.Cos(theta), Fw, sb)
            _lbl_general_22.Text = "Storm: utilisation " & Format(ucStorm, "0.000") & PassFail(ucStorm)
        End If

        ' 3 fatigue
        Dim life As Double = Val(txt_hydro_8.Text), scf As Double = Val(txt_hydro_9.Text), dTotal As Double = 0
        sb.AppendLine() : sb.AppendLine("3 WAVE FATIGUE at the core weld, SCF = " & scf & ", life " & life & " years")
        sb.AppendLine("  i      H      T    occ/yr   dF (kN)   dS (MPa)          N      damage")
        For i As Integer = 1 To numb_waves
            err = WaveForce(w_H(i), w_T(i), d, z, 0, Cd, Cm, rho, Dp, Ai, L / 1000, Fmax, Fmin)
            If err <> "" Then
                _lbl_general_13.Text = "Fatigue wave " & i & ": " & err
                Exit For
            End If
            w_dF(i) = Fmax - Fmin
            w_dS(i) = scf * (w_dF(i) / mN * mH) / mZ
            w_N(i) = CyclesToFailure(w_dS(i))
            w_damage(i) = w_occur(i) * life / w_N(i)
            dTotal += w_damage(i)
            sb.AppendLine(String.Format("{0,3} {1,6} {2,6} {3,9} {4,9:0.000} {5,10:0.00} {6,10:0.00E+00} {7,11:0.0000}", i, w_H(i), w_T(i), w_occur(i), w_dF(i) / 1000, w_dS(i), w_N(i), w_damage(i)))
        Next
        If numb_waves > 0 And err = "" Then
            sb.AppendLine("Miner's sum D = " & Format(dTotal, "0.0000") & PassFail(dTotal))
            _lbl_general_23.Text = "Fatigue: damage " & Format(dTotal, "0.0000") & ", life " & Format(life / dTotal, "0") & " years" & PassFail(dTotal)
        ElseIf numb_waves = 0 Then
            _lbl_general_23.Text = "Fatigue: no waves entered"
        End If
        gCalcDetails = sb.ToString
    End Sub

    Private Function PassFail(ByVal uc As Double) As String
        If uc <= 1 Then Return "  PASS"
        Return "  FAIL"
    End Function

    ''' <summary>The stand-off checks under the anode forces (N) along the member, along the core and across; the largest utilisation.</summary>
    Private Function CheckStandOff(ByVal Fmember As Double, ByVal Fcore As Double, ByVal Facross As Double, ByVal sb As StringBuilder) As Double
        Dim P As Double = Math.Abs(Fcore) / mN, Vm As Double = Math.Abs(Fmember) / mN, Va As Double = Math.Abs(Facross) / mN
        Dim V As Double = Math.Sqrt(Vm ^ 2 + Va ^ 2), Mb As Double = V * mH
        Dim allowCore As Double = mAcoef * mFy * mSF, allowWeld As Double = 0.4 * mFy * mSF
        Dim sig As Double = P / mA + Mb / mZ, tau As Double = 2 * V / mA
        Dim uc(3) As Double
        uc(0) = Math.Sqrt(sig ^ 2 + 3 * tau ^ 2) / allowCore
        Dim thr As Double = 0.7 * mWeld
        Dim Aw As Double = Math.PI * mDc * thr, Zw As Double = Math.PI * mDc ^ 2 * thr / 4
        uc(1) = Math.Sqrt((P / Aw + Mb / Zw) ^ 2 + (V / Aw) ^ 2) / allowWeld
        uc(2) = (P / (Math.PI * mDc * mTdbl) + Mb / (Math.PI * mDc ^ 2 * mTdbl / 4)) / allowWeld
        Dim Ad As Double = 2 * (mLdbl + mBdbl) * thr
        Dim fn As Double = P / Ad + Vm * mH / ((mLdbl * mBdbl + mLdbl ^ 2 / 3) * thr) + Va * mH / ((mLdbl * mBdbl + mBdbl ^ 2 / 3) * thr)
        uc(3) = Math.Sqrt(fn ^ 2 + (V / Ad) ^ 2) / allowWeld
        sb.AppendLine("Per core: P = " & Format(P / 1000, "0.000") & " kN, V = " & Format(V / 1000, "0.000") & " kN, M = " & Format(Mb / 1000000.0, "0.000") & " kNm")
        sb.AppendLine("Core: sigma = " & Format(sig, "0.00") & " MPa, tau = " & Format(tau, "0.00") & " MPa, UC " & Format(uc(0), "0.000"))
        sb.AppendLine("Core to doubler weld UC " & Format(uc(1), "0.000") & "; doubler punching UC " & Format(uc(2), "0.000") & "; doubler to member weld UC " & Format(uc(3), "0.000"))
        Return Math.Max(Math.Max(uc(0), uc(1)), Math.Max(uc(2), uc(3)))
    End Function

    ''' <summary>
    ''' The largest and smallest Morison force (N) on the anode over one wave, 1° phase steps; "" or the
    ''' wave's error. z is the depth of the anode centre below still water; lengths in m.
    ''' </summary>
    Private Function WaveForce(ByVal H As Double, ByVal T As Double, ByVal d As Double, ByVal z As Double, ByVal uc As Double, ByVal Cd As Double, ByVal Cm As Double, _
                               ByVal rho As Double, ByVal Dp As Double, ByVal Ai As Double, ByVal L As Double, ByRef Fmax As Double, ByRef Fmin As Double) As String
        Dim wave As New cWaterWaveCalculations
        wave.WaveHeight = H : wave.WavePeriod = T : wave.StillWaterDepth = d : wave.DensitySeaWater = rho
        wave.Uposition = 0 : wave.Vposition = d - z
        wave.CalculateWaveData()
        If wave.HaveInputDataError Then Return wave.InputDataErrorMessage
        Dim length As Double = wave.WaveLength
        Fmax = Double.MinValue : Fmin = Double.MaxValue
        For j As Integer = 0 To 359
            wave.Uposition = length * j / 360
            wave.CalculateWaveData()
            Dim u As Double = uc, du As Double = 0
            If Not wave.PointIsAboveSurface Then u += wave.Uvelocity : du = wave.Uacceleration
            Dim F As Double = 0.5 * rho * Cd * Dp * L * Math.Abs(u) * u + rho * Cm * Ai * L * du
            Fmax = Math.Max(Fmax, F) : Fmin = Math.Min(Fmin, F)
        Next
        Return ""
    End Function

    ''' <summary>DNV-RP-C203 curve F, seawater with cathodic protection.</summary>
    Private Function CyclesToFailure(ByVal ds As Double) As Double
        If ds <= 0 Then Return Double.PositiveInfinity
        Dim logN As Double = 11.455 - 3 * Math.Log10(ds)
        If logN > 6 Then logN = 15.091 - 5 * Math.Log10(ds)
        Return 10 ^ logN
    End Function
#End Region
End Class
