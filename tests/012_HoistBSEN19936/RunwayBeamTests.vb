Imports HoistBSEN1993_6

Public Class RunwayBeamTests
    ' A form as Load leaves it behind the licence check (the UK table read, the I sections listed,
    ' hoist classes, parallel rolled flanges, k.LTB 1 and 2), then the hoist data typed in:
    ' trolley 10 kN, SWL 50 kN, HC1 at 0.1 m/s, one wheel pair, n = 20 mm, Fy 275, span 5000 mm.
    Friend Shared Function NewCase(ByVal section As String, ByVal spanType As String) As frmMain
        Dim f As New frmMain
        Dim err As Boolean
        Read_Input_File("Sect_UK.dat", Member(f, "dlgOpen"), err)
        Assert.False(err)
        LoadSectionsListBoxByShape("I", Member(f, "lstSections"), False)
        Member(f, "lstSections").SelectedItem = section
        For Each hc As String In {"HC1", "HC2", "HC3", "HC4"}
            Member(f, "cboHoistClass").Items.Add(hc)
        Next
        Member(f, "cboHoistClass").SelectedIndex = 0
        Member(f, "optFlangeTaper").Checked = True : Member(f, "optFlangeParallel").Checked = True
        Member(f, "optWelded").Checked = True : Member(f, "optRolled").Checked = True
        Member(f, "txtSpan1_K_LTB").Text = "1"
        Member(f, "txtSpan2_K_LTB").Text = "2"
        Member(f, "txtTrolleyWeight").Text = "10"
        Member(f, "txtSWL").Text = "50"
        Member(f, "txtHoistVelocity").Text = "0.1"
        Member(f, "txtWheelCentres").Text = "0"
        Member(f, "txtWheelDistance").Text = "20"
        Member(f, "txtEndStopDistance").Text = "150"
        Member(f, "txtFy").Text = "275"
        If spanType <> "" Then Member(f, spanType).Checked = True
        Member(f, "txtSpan1").Text = "5000"
        Member(f, "txtSpan2").Text = "1000"
        Return f
    End Function

    ' Hand calculation, UB 457x191x67 (table: b 189.9, tw 8.5, tf 12.7, Iz 1450 cm4, It 37.1 cm4,
    ' Iw 0.705 dm6, Wpl,y 1470 cm3, Wpl,z 237 cm3):
    '  phi2 = 1.05 + 0.17 x 0.1 = 1.067; Fz,Ed per wheel = 1.35 (10 + 1.067 x 50) / 2 = 42.761 kN
    '  mu = 2 x 20 / (189.9 - 8.5) = 0.2205; cx1 = 2.23 - 1.49 mu + 1.39 e^(-18.33 mu) = 1.9259
    '  sigma_ox,Ed,ser = cx1 x 30000 / 12.7^2 = 358.21 N/mm2
    '  Mcr (C1 1.4, C2 -0.6, zg D/2, L 5000) = 739.5 kNm; lambda_LT = 0.739; curve c (h/b > 2),
    '  lambda0 0.4, beta 0.75: chi_LT = 0.8015; Mb,Rd = 324.0 kNm; Mz,Rd = 65.18 kNm
    Private Const Ub457 As String = "UB 457x191x67 "

    <Fact>
    Public Sub SimpleSpanGivesHandCalculatedLoadsStressAndAnnexARatio()
        Using f = NewCase(Ub457, "optSpanSimple")
            Assert.Equal(42761.25, CDbl(Member(f, "mFzWheel")), 2)
            Assert.Equal(358.21, CDbl(Member(f, "mf_oxEdser")), 2)
            ' My = 85.52 x 5 / 4 = 106.90 kNm, Mz = 4.05 x 5 / 4 = 5.06 kNm: 0.3299 + 2 x 0.0777
            Assert.Equal(0.4853, CDbl(Member(f, "mIR_LTB_Myy1")) + CDbl(Member(f, "mIR_LTB_Mzz1")), 3)
            Assert.True(CBool(Member(f, "mnuPrintOutputM").Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub CantileverGivesHandCalculatedAnnexARatioAtTheTip()
        Using f = NewCase(Ub457, "optSpanCantilever")
            ' Lc = max(5000 x 1, 1000 x 2) = 5000, so chi_LT as above. My = 85.52 kNm, Mz = 4.05 kNm
            Assert.Equal(0.3882, CDbl(Member(f, "mIR_LTB_Myy2")) + CDbl(Member(f, "mIR_LTB_Mzz2")), 3)
            Assert.Equal(42761.25, CDbl(Member(f, "mFzWheel")), 2)
            ' trolley at the tip lifts bearing 1: -85.52 x 1000 / 5000 = -17.10 kN
            Assert.Contains("Load = -17.10", CStr(Member(f, "mCalcDetails")))
        End Using
    End Sub

    <Fact>
    Public Sub Class3FlangeGivesMbRdOnTheElasticModulus()
        ' UC 152x152x23 (table: h 152.4, b 152.2, tw 5.8, tf 6.8, r 7.6, Iy 1250 cm4, Iz 400 cm4, It 4.63 cm4,
        ' Iw 0.0212 dm6) at fy 355: eps = 0.814, c/tf = (152.2 - 5.8 - 15.2) / 2 / 6.8 = 9.65 > 10 eps = 8.14,
        ' <= 14 eps: class 3, Wel,y = 1250 / 7.62 = 164.0 cm3 (Wpl,y 184 would be class 1-2 only).
        ' Mcr (C1 1.4, C2 -0.6, zg D/2, L 5000) = 84.66 kNm; lambda_LT = sqrt(164.0E3 x 355 / 84.66E6) = 0.829;
        ' h/b = 1.00: curve b (0.34), lambda0 0.4, beta 0.75: Phi = 0.831, chi_LT = 0.8008; Mb,Rd = 46.63 kNm
        Using f = NewCase("UC 152x152x23 ", "optSpanSimple")
            Member(f, "txtFy").Text = "355"
            Assert.Equal(0.8008, CDbl(Member(f, "mChiLT")), 3)
            Assert.Equal(46.63, CDbl(Member(f, "mMy_Rd")), 2)
        End Using
    End Sub

    <Fact>
    Public Sub CantileverTipDeflectionIsPa2TimesL1PlusAOver3EI()
        ' UB 305x165x40 (Iy 8500 cm4), span 4000 + cantilever 1200, P = 3 + 20 = 23 kN, Xw = 0:
        ' delta = 23000 x 1200^2 x (4000 + 1200) / (3 x 205000 x 85.0E6) = 3.29 mm < 1200 / 250 = 4.8
        Using f = NewCase("UB 305x165x40 ", "optSpanCantilever")
            Member(f, "txtTrolleyWeight").Text = "3"
            Member(f, "txtSWL").Text = "20"
            Member(f, "txtSpan1").Text = "4000"
            Member(f, "txtSpan2").Text = "1200"
            Assert.Equal(3.2946, CDbl(Member(f, "mDeflection2")), 3)
            Assert.Equal("3.29", Member(f, "lblResults10").Text)
            Assert.Equal(Drawing.SystemColors.Control, Member(f, "lblResults10").BackColor)   ' no L/250 warning
        End Using
    End Sub

    <Fact>
    Public Sub NoSpanTypeShowsTheErrorAndNoResults()
        Using f = NewCase(Ub457, "")
            Assert.Equal("Span type not set", Member(f, "lblError").Text)
            Assert.False(CBool(Member(f, "mnuPrintOutputM").Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub ComputedPropertiesAgreeWithThePublishedTables()
        ' sharp corners, so within 2 % of the published values (7 % for It, which the fillets raise)
        Dim ub As New cSectionProperties
        ub.SetDimensionsByShape("I", 453.4, 189.9, 12.7, 189.9, 12.7, 8.5)
        Assert.InRange(ub.Area / 8550, 0.98, 1.0)
        Assert.InRange(ub.Iyy / 14500000.0, 0.98, 1.02)
        Assert.InRange(ub.Wply / 1470000.0, 0.98, 1.0)
        Assert.InRange(ub.Jtorsion / 371000.0, 0.93, 1.0)
        Dim pfc As New cSectionProperties
        pfc.SetDimensionsByShape("[", 300, 100, 16.5, 100, 16.5, 9)
        Assert.InRange(pfc.Area / 5860, 0.96, 1.0)
        Assert.InRange(pfc.Ixx / 82300000.0, 0.97, 1.0)
        Assert.InRange(pfc.Wply / 641000.0, 0.97, 1.0)
        Assert.InRange(pfc.Jtorsion / 368000.0, 0.98, 1.02)
    End Sub

    <Fact>
    Public Sub ReaderSkipsCommentsAndFindsASectionByID()
        Dim err As Boolean
        Read_Input_File("Sect_UK.dat", New OpenFileDialog, err)
        Assert.False(err)
        Assert.Equal(47, SectionsCollection.Count)
        Dim s As cSectionProperties = SectionByID("PFC 300x100x46")
        Assert.Equal("[", s.Shape)
        Assert.Equal(300, s.Depth)
        Assert.Equal(82300000.0, s.Imajor, 0)
        Assert.Equal(16.5, s.Tflange)
    End Sub
End Class
