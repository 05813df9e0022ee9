Imports AISC_360_16_10

Public Class TeeTests
    ' Tee 6 x 8 in, flange 0.64, stem 0.37 (plates): A 7.1032, y from stem tip 4.8424, Ix 17.788,
    ' Iy 27.329, J = (8 x 0.64^3 + 5.68 x 0.37^3)/3 = 0.79495; Fy 50, Lc.x 60, Lc.y = Lc.z = Lb = 120 in.
    '  E4-3: y0 = 5.68 - 4.8424 = 0.8376, r0^2 = y0^2 + (Ix + Iy)/A = 6.9486, H = 0.9005,
    '        Fey = 76.47, Fez = GJ/(A r0^2) = 177.71, Fe = 71.657 (< Fex 199.1),
    '        Fcr = 0.658^(50/71.657) x 50 = 37.337, Pc = 0.9 x 37.337 x 7.1032 = 238.69 kip
    '  F9 stem in compression: My = Fy Ix/4.8424 = 183.67 kip-in = Mp; Mcr (B = -0.674) = 1168 > My;
    '        stem d/tw 16.2 < 0.84 sqrt(E/Fy): Mn = 183.67, Mc = 165.30 kip-in
    '  B1 = 1/(1 - 20/1414.3) = 1.01434; H1-1b: 20/(2 x 238.69) + 1.01434 x 100/165.30 = 0.6555
    <Fact>
    Public Sub TeeFormGivesHandE4AndF9Values()
        Using t As New frmAISC360_16_Tee
            t.Show()
            Member(t, "optUnits_US").Checked = True
            MemberCheckTests.Type(t, "txtIn_0", "50", "txtIn_1", "120", "txtIn_Lcx", "60", "txtIn_Lcy", "120", "txtIn_Lcz", "120",
                                  "txtIn_4", "20", "txtIn_5", "100", "txtIn_6", "5",
                                  "txtTeeIn_0", "6", "txtTeeIn_1", "8", "txtTeeIn_2", "0.64", "txtTeeIn_3", "0.37")
            Dim c As cAISC2016 = Member(t, "mCC")
            Assert.Equal(238.69, c.Pc, 1)
            Assert.Equal(165.3, c.Mcx, 1)
            Assert.Equal("H1-1b", c.CodeCheckEquation)
            Assert.Equal("0.66", Member(t, "lblCodeCheck_8").Text)
        End Using
    End Sub

    ' Loads cleared to zero: the last ratio and marker must not stay beside the new inputs.
    <Fact>
    Public Sub TeeResultsClearWhenAllLoadsAreZero()
        Using t As New frmAISC360_16_Tee
            t.Show()
            Member(t, "optUnits_US").Checked = True
            MemberCheckTests.Type(t, "txtIn_0", "50", "txtIn_5", "100", "txtTeeIn_0", "6", "txtTeeIn_1", "8", "txtTeeIn_2", "0.64", "txtTeeIn_3", "0.37")
            Assert.NotEqual("", Member(t, "lblCodeCheck_8").Text)
            MemberCheckTests.Type(t, "txtIn_5", "0")
            Assert.Equal("", Member(t, "lblCodeCheck_8").Text)
            Assert.False(Member(t, "lblPass_Fail_2").Visible)
        End Using
    End Sub
End Class
