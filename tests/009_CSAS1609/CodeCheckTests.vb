Imports CSA_S16_09

''' <summary>The CSA S16-09 member check behind the licence check, against hand calculations (E 200000, G 77000 MPa, phi 0.9).</summary>
Public Class CodeCheckTests
    Private Shared Function Case_(ByVal section As String, ByVal L As String, ByVal Cf As String, ByVal Mfx As String, ByVal Vf As String) As frmMain
        Dim f = SectionsAndFilesTests.MainForm(section, "350")
        For Each t As TextBox In {f.txtInput_3, f.txtInput_4, f.txtInput_5, f.txtInput_6}
            t.Text = L
        Next
        f.txtInput_7.Text = Cf : f.txtInput_8.Text = Mfx : f.txtInput_10.Text = Vf
        Return f
    End Function

    ' W 12x50 (A 9419.3, Iy 23.434e6, Zx 1178e3, J 711.8e3, Cw 504.85e9), Fy 350, all lengths 4000, rolled n 1.34:
    '  ry = 49.88, KL/r = 80.19, Fey = 306.9 < Fez 628.9 < Fex; lambda = 1.068; Cr = 0.9 A Fy (1 + lambda^2.68)^(-1/1.34) = 1651.6 kN
    '  Mp = 412.30 kNm; Mu = pi/L sqrt(E Iy G J + (pi E/L)^2 Iy Cw) = 581.82 > 0.67 Mp: Mr = 1.15 x 0.9 Mp (1 - 0.28 Mp/Mu) = 342.06
    '  Class 1 (b/t 6.29 < 145/sqrt(350) 7.75): 13.8.2, U1x = 1/(1 - 800/20078.5) = 1.0415, beta = 0.85
    '  (a) 800/2967.1 + 0.85 x 1.0415 x 150/371.07 = 0.627; (b) 800/1651.6 + 0.358 = 0.842; (c) 0.484 + 0.85 x 1.0415 x 150/342.06 = 0.873
    <Fact>
    Public Sub BracedClass1BeamColumnMatchesHandValues()
        Dim f = Case_("W 12x50 ", "4000", "800", "150", "0")
        Assert.Equal("1651.6", f.lbl_Pyz_dat.Text)
        Assert.Equal("342.06", f.lbl_Mx_dat.Text)
        Assert.Equal("0.63", f.lblCodeCheck_4.Text)
        Assert.Equal("0.84", f.lblCodeCheck_9.Text)
        Assert.Equal("0.87", f.lblCodeCheck_14.Text)
        Assert.Equal("0.44", f.lblCodeCheck_19.Text)         '(d) 150/342.06
        Assert.Equal(System.Drawing.Color.Lime, f.lblPass_Fail_2.BackColor)
    End Sub

    ' W 10x33 (d 247.1, b 202.2, tw 7.37, tf 11, Ix 71.176e6, Iy 15.234e6, J 242.7e3, A 6264.5, Cw 212.41e9), L 5000, unbraced:
    '  flange b/t = 9.19 > 170/sqrt(350) = 9.09: Class 3, so 13.8.3 (factors 1.0) and My = S Fy = 576.1e3 x 350 = 201.63 kNm
    '  Fey = 192.0 MPa, lambda = 1.350, Cr = 821.5 kN; Mu = 1.75 x 206.52 = 361.41 > 0.67 My: Mr = 176.09 kNm
    '  U1x = 0.6/(1 - 600/5619.8) = 0.6717; (b) 600/821.5 + 0.6717 x 80/181.47 = 1.03; (c) 0.7303 + 1.0 x 80/176.09 = 1.18
    '  shear: h/w 30.5 < 439 sqrt(5.34/350): Vr = 0.9 x 247.1 x 7.37 x 0.66 x 350 = 378.6 kN
    <Fact>
    Public Sub UnbracedClass3BeamColumnMatchesHandValuesAndFails()
        Dim f = Case_("W 10x33 ", "5000", "600", "80", "200")
        f.optUnBraced.Checked = True
        f.txtInput_0.Text = "0.6" : f.txtInput_2.Text = "1.75"
        Assert.Equal("Flexure (Table 2): Class 3", f.lblMemberStresses_1.Text)
        Assert.Equal("821.5", f.lbl_Pyz_dat.Text)
        Assert.Equal("176.09", f.lbl_Mx_dat.Text)
        Assert.Equal("", f.lblCodeCheck_0.Text)                 '(a) is for members of braced frames only
        Assert.Equal("1.03", f.lblCodeCheck_9.Text)
        Assert.Equal("1.18", f.lblCodeCheck_14.Text)
        Assert.Equal("X", f.lblPass_Fail_2.Text)
        Assert.Equal("", f.lblCodeCheck_15.Text)                '(d) only for Class 1 and 2 I-shapes
        Assert.Equal("378.6", f.lbl_Pv_dat.Text)
        Assert.Equal("0.53", f.lblShear_3.Text)
    End Sub

    ' W 12x50 in tension, Tf 1000 kN, Mfx 100 kNm, laterally supported: Tr = 0.9 x 9419.3 x 350 = 2967.1 kN, Mrx = 371.07 kNm
    '  13.9(a) 1000/2967.1 + 100/371.07 = 0.337 + 0.269 = 0.61
    <Fact>
    Public Sub TensionAndBendingUse13_9()
        Dim f = Case_("W 12x50 ", "", "-1000", "100", "0")
        Assert.Equal("2967.1", f.lbl_Tr_dat.Text)
        Assert.StartsWith("13.9(a)", f.lblCodeCheck_0.Text)
        Assert.Equal("0.61", f.lblCodeCheck_4.Text)
    End Sub

    ' W 14x22: web h/w = (348 - 2 x 8.51)/5.84 = 56.7 > 670/sqrt(350) = 35.8, Class 4 in axial compression
    <Fact>
    Public Sub SlenderWebInCompressionGivesTheClass4Error()
        Dim f = Case_("W 14x22 ", "3000", "100", "20", "0")
        Assert.Equal("Axial compression (Table 1): Class 4", f.lblMemberStresses_0.Text)
        Assert.StartsWith("Class 4 section", CStr(f.lstErrors.Items(0)))
        Assert.Equal("", f.lbl_Pyz_dat.Text)
        Assert.False(f.mnuprintM.Enabled)
        f.txtInput_7.Text = ""                                  'in bending only its web is Class 1 (56.7 < 1100/sqrt(350))
        Assert.Equal(0, f.lstErrors.Items.Count)
        Assert.True(f.mnuprintM.Enabled)
    End Sub

    ' end moments 50 and 100 in double curvature: kappa = +0.5; omega2 = 1.75 + 1.05 x 0.5 + 0.3 x 0.25 = 2.35;
    ' omega1 = 0.6 - 0.4 x 0.5 = 0.4; single curvature: omega2 = 1.75 - 0.525 + 0.075 = 1.30
    <Fact>
    Public Sub GetOmegaGivesOmega2ForALinearGradientAndSendsIt()
        Dim f = Case_("W 12x50 ", "4000", "800", "150", "0")
        Using g As New frmGetOmega
            g.txtM1.Text = "50" : g.txtM2.Text = "100"
            g.optDouble.Checked = True
            Assert.Equal("ω2 = 2.350", g.lblOmega2.Text)
            Assert.Equal("ω1 = 0.400", g.lblOmega1.Text)
            CallPrivate(g, "cmdUse_Click", g.cmdOmega2, EventArgs.Empty)
            g.optSingle.Checked = True
            Assert.Equal("ω2 = 1.300", g.lblOmega2.Text)
            g.txtMmax.Text = "120"                              '13.6: a moment within the length above M2 = 100 gives omega2 = 1.0
            Assert.Equal("ω2 = 1.000", g.lblOmega2.Text)
        End Using
        Assert.Equal("2.35", f.txtInput_2.Text)
        Assert.Equal("ω2 = 2.35", f.lbl_res_9.Text)
    End Sub

    <Fact>
    Public Sub DetailsAndPrintPageShowTheCalculation()
        Dim f = Case_("W 12x50 ", "4000", "800", "150", "0")
        Click(f, "CmdMoreData_Click")
        Dim data = Application.OpenForms.OfType(Of frmCodeData).Last()
        Assert.Contains("(c) Lateral-torsional buckling strength:  0.484 + 0.388 + 0.000 = 0.873", data.txtData.Text)
        data.Close()
        AnswerCalcSheetData(GetType(General1))
        Using bmp As New System.Drawing.Bitmap(827, 1169)
            Dim e = BitmapPage(bmp)
            CallPrivate(Member(f, "mCrun"), "Print_Output", f, e)
            Assert.False(e.HasMorePages)
            Dim dark As Integer = 0
            For y As Integer = 200 To 1000 Step 4
                For x As Integer = 0 To 820 Step 4
                    If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1
                Next
            Next
            Assert.True(dark > 100)
        End Using
    End Sub
End Class
