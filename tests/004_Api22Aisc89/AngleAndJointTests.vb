Imports Api22_Aisc89

''' <summary>frmAngleSection (single angle, AISC ASD 1989) and frmApiPunchWSD_2014 (API RP2A-WSD 22nd 4.3), as frmMain opens them.</summary>
Public Class AngleAndJointTests

    Private Shared Function Num(ByVal lbl As Label) As Double
        Return Val(Mid(lbl.Text, InStr(lbl.Text, "=") + 1))
    End Function

    <Fact>
    Public Sub EqualAngleUnderCompressionAndBiaxialBendingMatchesHandValues()
        ' L 100x100x10 (square corners), Fy 275, Lb = Lw = Lz = 1500 mm, P 50 kN, Mx 1, My 0.5 kN-m.
        ' A = 1900 mm2, Ix = Iy = 1.800e6, Ixy = -1.066e6: Iw = 2.866e6, Iz = 0.734e6 mm4, theta = 45 deg;
        ' rw = 38.84, rz = 19.66 mm. Mw = (1 + 0.5) cos 45 = 1.061, Mz = (0.5 - 1) sin 45 = -0.354 kN-m.
        ' b/t = 10 < 76/sqrt(39.9 ksi): Q = 1; KL/r = 1500/19.66 = 76.3: E2 Fa = 117.0 N/mm2; fa = 26.3.
        ' 5-5: Fob = 0.46 E b^2 t^2/(l Sw) > Fy: Fbw = min(0.66 Fy, 5-3b) = 181.5 = Fbz (b/t < 65/sqrt(Fy)).
        ' fbw = Mw/Sw = 26.2 (Sw = Iw/70.71 = 40529), fbz = Mz/Sz = 19.5 (Sz = Iz/40.57 = 18100).
        ' fa/Fa = 0.225 > 0.15: (6-1a) 0.225 + 26.2/((1 - fa/F'ew) 181.5) + 19.5/((1 - fa/F'ez) 181.5) = 0.501
        Using f As New frmAngleSection
            f.Show()
            f.CheckToAISC_WSD = True
            f.UnitsToUse = "UK"
            f.txtInput_0.Text = "100" : f.txtInput_1.Text = "100" : f.txtInput_2.Text = "10"
            f.txtInput_3.Text = "1500" : f.txtInput_4.Text = "1500" : f.txtInput_5.Text = "1500"
            f.txtFy.Text = "275"
            f.ASF = 1 : f.Pax = 50 : f.Mxx = 1 : f.Myy = 0.5 : f.Fv_ = 0
            Assert.Equal(45.0, Num(f.lblOut_16), 2)
            Assert.Equal(1.06, Num(f.lblOut_26), 2)
            Assert.Equal(-0.35, Num(f.lblOut_27), 2)
            Assert.Equal(117.0, Num(f.lblOut_33), 1)
            Assert.Equal(181.5, Num(f.lblOut_38), 1)
            Assert.Equal(0.501, Num(f.lblOut_47), 3)
            Assert.Equal("PASS", f.lblPassFail_0.Text)
            ' the calc sheet page
            AnswerCalcSheetData(GetType(General1))
            Using bmp As New Drawing.Bitmap(827, 1169)
                Dim e As Drawing.Printing.PrintPageEventArgs = BitmapPage(bmp)
                CallPrivate(f, "PrintCommonNET", f, e)
                Assert.False(e.HasMorePages)
            End Using
        End Using
    End Sub

    Private Shared Function OpenJoint(ByVal theta As String, ByVal chord() As String, ByVal brace() As String) As frmApiPunchWSD_2014
        Dim f As New frmApiPunchWSD_2014
        f.Show()
        Dim v() As String = {"914", "25", "345", "", chord(0), chord(1), chord(2), "508", "12.7", "345", brace(0), brace(1), brace(2), theta, "50", "", "1"}
        For i As Integer = 0 To 16
            CType(Member(f, "txtInput_" & i), TextBox).Text = v(i)
        Next
        Return f
    End Function

    <Fact>
    Public Sub TJointMatchesHandApiValues()
        ' Chord 914 x 25, brace 508 x 12.7, Fy 345, theta 90, chord unloaded (A = 0, Qf = 1).
        ' beta = 0.556, gamma = 18.28; Qu compression = 2.8 + (20 + 0.8 gamma) beta^1.6 = 16.33,
        ' IPB (5 + 0.7 gamma) beta^1.2 = 8.79, OPB 2.5 + (4.5 + 0.2 gamma) beta^2.6 = 4.27.
        ' Pa = Qu Qf Fy T^2/(1.6 sin theta) = 16.33 x 345 x 625/1.6 = 2200.5 kN; Ma IPB = 602.1, OPB = 292.4 kN-m.
        ' IR = 1500/2200.5 + (100/602.1)^2 + 50/292.4 = 0.88
        Using f As frmApiPunchWSD_2014 = OpenJoint("90", {"0", "0", "0"}, {"-1500", "100", "50"})
            f.optJoint_1.Checked = True
            Assert.Equal(16.33, Num(f.Lbl_q_1), 2)
            Assert.Equal(1.0, Num(f.Lbl_q_5), 3)
            Assert.Equal(2200.5, Val(f.lbl_cap_1.Text), 1)
            Assert.Equal(602.1, Val(f.lbl_cap_2.Text), 1)
            Assert.Equal(0.88, Num(f.lblIR4), 2)
            Assert.Equal("PASS", f.lblPass_Fail_0.Text)
        End Using
    End Sub

    <Fact>
    Public Sub KJointWithChordLoadsMatchesHandApiValues()
        ' theta 45, gap 50: g/D = 0.0547, Qg = 1 + 0.2 (1 - 2.8 g/D)^3 = 1.121; Qu = (16 + 1.2 gamma) beta^1.2 Qg = 21.02.
        ' Chord -3000 kN (compression), Mipb 200 kN-m: Py = A Fy = 24085 kN, Mp = Z Fy = 6709 kN-m (A = 69813 mm2,
        ' Z = 1.9446e7 mm3); A = sqrt((1.6 x 3000/24085)^2 + (1.6 x 200/6709)^2) = 0.205;
        ' Qf = 1 + 0.2 (-0.1993) - 0.2 (0.0477) - 0.3 A^2 = 0.938. Pa = 21.02 x 0.938 x 345 x 625/(1.6 sin 45) = 3759.4 kN.
        Using f As frmApiPunchWSD_2014 = OpenJoint("45", {"-3000", "200", "0"}, {"1500", "80", "40"})
            f.optJoint_0.Checked = True
            Assert.Equal(1.121, Num(f.Lbl_q_7), 3)
            Assert.Equal(21.02, Num(f.Lbl_q_0), 2)
            Assert.Equal(0.205, Num(f.lbl_chord_A), 3)
            Assert.Equal(0.938, Num(f.Lbl_q_5), 3)
            Assert.Equal(3759.4, Val(f.lbl_cap_0.Text), 1)
            Assert.Equal(0.51, Num(f.lblIR4), 2)
        End Using
    End Sub

    <Fact>
    Public Sub ChordStressThatLeavesNoJointStrengthFails()
        ' chord -21000 kN: FS Pc/Py = -1.395 = -A, Qf = 1 + 0.3 (-1.395) - 0.8 A^2 = -0.98 < 0, so Pa < 0;
        ' |P/Pa| = 0.70 would pass, but the joint has no strength left
        Using f As frmApiPunchWSD_2014 = OpenJoint("90", {"-21000", "0", "0"}, {"-1500", "0", "0"})
            f.optJoint_1.Checked = True
            Assert.True(Num(f.Lbl_q_5) < 0)
            Assert.Equal("FAIL", f.lblPass_Fail_0.Text)
        End Using
    End Sub

    <Fact>
    Public Sub XJointCanAboveBeta09TakesTheReducedLengthRatio()
        ' Chord 610 x 20 with a can Tc 30, Lc 600; brace 579.5: beta = 0.95, gamma = 610/60 = 10.17.
        ' Qb = 0.3/(beta (1 - 0.833 beta)) = 1.5135, Qu = (2.8 + (12 + 0.1 gamma) beta) Qb = 22.953;
        ' Pa = 22.953 x 345 x 30^2/1.6 = 4454.4 kN; r = (4 beta - 3) Lc/(1.5 D) = 0.5246,
        ' r + (1 - r)(20/30)^2 = 0.7359: Pa = 3277.9 kN (3602.4 with r = Lc/(1.5 D))
        Using f As frmApiPunchWSD_2014 = OpenJoint("90", {"0", "0", "0"}, {"-1000", "0", "0"})
            f.txtInput_0.Text = "610" : f.txtInput_1.Text = "20" : f.txtInput_7.Text = "579.5"
            f.txtInput_3.Text = "30" : f.txtInput_15.Text = "600"
            f.chkchordCan.Checked = True
            f.optJoint_2.Checked = True
            Assert.Equal(3277.9, Val(f.lbl_cap_1.Text), 1)
        End Using
    End Sub

    <Fact>
    Public Sub BetaOutsideItsRangeGivesTheError()
        ' brace 150 on chord 914: beta = 0.164 < 0.2
        Using f As frmApiPunchWSD_2014 = OpenJoint("90", {"0", "0", "0"}, {"-500", "0", "0"})
            f.txtInput_7.Text = "150"
            Assert.Equal("beta = 0.164 is outside 0.2 <= beta <= 1.0 (API 4.3).", f.lblerror.Text)
            Assert.Equal("", f.lbl_cap_1.Text)
        End Using
    End Sub
End Class
