Imports System.IO
Imports System.Reflection
Imports Norsok004_2004

''' <summary>
''' frmMain's member checks, behind the licence check: the form is set up as its Load leaves it
''' after the check (NAD values, steel code and grade lists, section table), then driven through
''' its own lists and text boxes.
''' </summary>
Public Class MemberCheckTests

    Private Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

    ''' <summary>
    ''' frmMain with the EN 1993-1-1 recommended NAD values (γM0 = γM1 = 1.0), the steel grade and the
    ''' table section picked, and the factors below typed.
    ''' </summary>
    Friend Shared Function MainWith(ByVal table As String, ByVal section As String, ByVal steelCode As Integer, ByVal grade As String) As frmMain
        Dim f As frmMain = Norsok004_2004.My.MyProject.Forms.frmMain
        SetField(f, "mLoadingForm", True)
        Dim nad As Object(,) = {{"mGammaM0", 1.0}, {"mGammaM1", 1.0}, {"mNeta", 1.2}, {"mAlphaLT_a", 0.21}, {"mAlphaLT_b", 0.34}, {"mAlphaLT_c", 0.49}, {"mAlphaLT_d", 0.76}, {"mkLTB", 1.0}}
        For i As Integer = 0 To nad.GetUpperBound(0)
            SetField(f, CStr(nad(i, 0)), CDbl(nad(i, 1)))
        Next
        f.optManufacture_0.Checked = True
        f.optHydro_1.Checked = True
        SetField(f, "mApplyHydro", False)
        Dim sy As New cSteelYield
        sy.LoadListBoxSteelCodes(f.lstSteel, True)
        f.lstSteel.SelectedIndex = steelCode
        f.lstSteelGrade.SelectedIndex = -1
        f.lstSteelGrade.SelectedIndex = f.lstSteelGrade.Items.IndexOf(grade)
        ' A missing table would open a file dialog: fail instead of waiting for it.
        Assert.True(File.Exists("Sect_UK.dat") AndAlso File.Exists("Sect_nor.dat"), "section tables are not beside the program")
        If f.Combo_sect.Items.Count = 0 Then LoadSectionFiles(f.Combo_sect)
        f.Combo_sect.Text = table
        SetField(f, "mLoadingForm", False)
        Dim idx As Integer = -1
        For i As Integer = 0 To f.lstSections.Items.Count - 1
            If Trim(f.lstSections.Items(i).ToString) = section Then idx = i
        Next
        Assert.True(idx >= 0, section & " not in " & table)
        f.lstSections.SelectedIndex = -1
        f.lstSections.SelectedIndex = idx
        ' factors CmLT = Cmy = Cmz = 1, C1 = 1, C2 = 0, kc = 1, Cm (N-004) = 0.85; no loads or lengths
        Dim boxes As String() = {"1", "1", "1", "", "", "", "", "", "", "", "", "1", "0", "1"}
        For i As Integer = 0 To 13
            CType(Member(f, "txtInput_" & i), TextBox).Text = boxes(i)
        Next
        f.txtCHSinput_0.Text = "0.85" : f.txtCHSinput_1.Text = "0.85"
        Return f
    End Function

    Private Shared Sub Loads(ByVal f As frmMain, ByVal L As String, ByVal N As String, ByVal My As String)
        f.txtInput_3.Text = L : f.txtInput_4.Text = L : f.txtInput_5.Text = L
        f.txtInput_7.Text = N : f.txtInput_8.Text = My
    End Sub

    Private Shared Function Num(ByVal lbl As Label) As Double
        Return Val(Mid(lbl.Text, InStr(lbl.Text, "=") + 1))
    End Function

    <Fact>
    Public Sub UniversalBeamUnderCompressionAndBendingMatchesEN1993()
        ' UB 406x178x60, EN 10025 S275 (tf 12.8 <= 16: fy = 275), rolled, L = 4 m, N.Ed = 200 kN, My.Ed = 150 kNm,
        ' CmLT = Cmy = Cmz = 1, C1 = 1, C2 = 0, kc = 1, γM0 = γM1 = 1.0
        Dim f As frmMain = MainWith("British", "UB 406x178x60", 1, "S275")
        Loads(f, "4000", "200", "150")
        ' λ1 = 93.9 ε = 86.80; λy = 4000/168.03/86.80 = 0.274, curve a: χy = 0.983, Nb.y.Rd = χy A fy = 2068.9
        Assert.Equal(2068.92, Num(f.lblSecRd_2), 0.5)
        ' λz = 4000/39.61/86.80 = 1.163, curve b: χz = 0.498, Nb.z.Rd = 1048.5
        Assert.Equal(1048.49, Num(f.lblSecRd_3), 0.5)
        ' Mcr = π²E Iz/L² √(Iw/Iz + L²G It/(π²E Iz)) = 368.3 kNm; λLT = √(Wpl fy/Mcr) = 0.947;
        ' 6.3.2.3, h/b = 2.28 > 2: curve c, λLT,0 = 0.4, β = 0.75: χLT = 0.672, Mb.Rd = 221.73
        Assert.Equal(221.73, Num(f.lblSecRd_6), 0.05)
        ' Annex B: kyy = 1 + (0.274 - 0.2) 200/2068.9 = 1.007; kzy = 1 - 0.1 x 1.163/0.75 x 200/1048.5 = 0.975
        ' (6.61) 200/2068.9 + 1.007 x 150/221.73 = 0.097 + 0.681 = 0.78; (6.62) 0.191 + 0.659 = 0.85
        Assert.Equal("6.3.3 Bending and axial (6.61)", f.lbl_res_16.Text)
        Assert.Equal("0.78", f.lbl_res_20.Text)
        Assert.Equal("0.85", f.lbl_res_25.Text)
        Assert.Equal(System.Drawing.Color.Lime, f.lblPass_Fail_4.BackColor)
        ' a hogging moment is checked by its size, with or without the axial load
        Loads(f, "4000", "200", "-150")
        Assert.Equal("0.78", f.lbl_res_20.Text)
        Assert.Equal("0.85", f.lbl_res_25.Text)
        Loads(f, "4000", "0", "-150")
        Assert.Equal("0.68", f.lbl_res_15.Text)   ' (6.54) 150/221.73
        ' Fy by grade for a section held in inches is looked up by its flange in mm: 20 mm, S275 = 265 (EN 10025-2)
        Dim s As cSectionProperties = f.SectionObject.CopySection()
        s.Tflange = 20
        s.ConvertUnits("mm_in")
        f.SectionObject = s
        Assert.Equal(265.0, CDbl(Member(Member(f, "mCrun"), "mCC").Fy), 6)
    End Sub

    <Fact>
    Public Sub TubularUnderCompressionAndBendingMatches2004Edition()
        ' CHS 1219x20, NORSOK S460 (t 20 <= 25: fy = 460), L = 20 m, N.Sd = 8000 kN, My.Sd = 2000 kNm, Cm = 0.85
        Dim f As frmMain = MainWith("Tubulars (Nordic)", "CHS 1219x20", 3, "S460")
        Loads(f, "20000", "8000", "2000")
        ' fcle = 0.6 E t/D = 2067.27, fy/fcle = 0.2225 > 0.17: fcl = (1.047 - 0.274 x 0.2225) fy = 453.57;
        ' i = 423.97, λ = L/(π i) √(fcl/E) = 0.698; (6.3.3) fc = (1 - 0.28 λ²) fcl = 391.73, not fy: 397.28
        Dim details As String = CStr(Member(Member(f, "mCrun"), "mCalcDetails"))
        Assert.Contains("fc =391.73", details)
        ' 6.3.7: (fa + fm) √(fy/fcle)/fcl = (106.19 + 90.02) 0.4717/453.57 = 0.20 < 0.5: γM = 1.15
        ' Nc.Rd = fc A/γM = 391.73 x 75335/1.15 = 25661.6
        Assert.Equal(25661.6, Num(f.lblSecRd_2), 0.5)
        ' fy D/(E t) = 0.1335: (6.12) fm = (0.94 - 0.76 x 0.1335) Z/W fy = 499.22; M.Rd = fm W/γM = 9644.70
        Assert.Equal(9644.7, Num(f.lblSecRd_4), 0.1)
        ' (6.27): 8000/25661.6 + 0.85 x 2000/(1 - 8000/70166)/9644.7 = 0.31 + 0.20 = 0.51
        Assert.Equal("(6.27) No hydrostatic", f.lbl_res_5.Text)
        Assert.Equal("0.31 + ", f.lbl_res_7.Text)
        Assert.Equal("0.20 = ", f.lbl_res_8.Text)
        Assert.Equal("0.51", f.lbl_res_9.Text)
    End Sub

    <Fact>
    Public Sub TorsionOfEitherSignReducesTheBendingResistance()
        ' CHS 1219x20, NORSOK S460, My.Sd = 2000 kNm, Mt.Sd = ±3000 kNm, V.Sd = 100 kN: fm = 499.22, γM = 1.15 (as above);
        ' τ = Mt/(2π r² t) = 64.26, fd = 400: (6.30) fm,Red = fm √(1 - 3 (τ/fd)²) = 479.50, MRed.Rd = W fm,Red/γM = 9263.8;
        ' V.Sd/V.Rd = 100/8699 < 0.4: (6.34) M.Sd/MRed.Rd = 0.216 (√(1.4 - V.Sd/V.Rd) is not taken above 1)
        ' Mt.Rd = 2 (Iy + Iz) fy/(D √3 γM) = 10261.8: Mt.Sd/Mt.Rd = 0.292
        Dim f As frmMain = MainWith("Tubulars (Nordic)", "CHS 1219x20", 3, "S460")
        Loads(f, "20000", "0", "2000")
        f.txtInput_10.Text = "100"
        For Each mt As String In {"3000", "-3000"}
            f.txtInput_6.Text = mt
            Dim cc As Object = Member(Member(f, "mCrun"), "mCC")
            Assert.Equal(0.216, CDbl(cc.ir11), 3)
            Assert.Equal(0.292, CDbl(cc.ir12), 3)
        Next
    End Sub

    <Fact>
    Public Sub HydrostaticPressureRunsTheHydroChecks()
        Dim f As frmMain = MainWith("Tubulars (Nordic)", "CHS 1219x20", 3, "S460")
        Loads(f, "20000", "2000", "0")
        Dim h As Object = Norsok004_2004.My.MyProject.Forms.frmHydroData
        h.txtHydroPresUnfact.Text = "500"
        h.txtLoadFactor.Text = "1.2"
        Click(h, "cmdApply_Click")
        ' p = 600 kPa: fp.Sd = p D/(2t) = 18.29 MPa; no rings, l = 20 m: fhe = fh = 2 E (0.44 t/D) t/D = 49.75 MPa;
        ' 6.3.7: 0.0276 + (18.29/49.75)² √(460/49.75) = 0.44 < 0.5: γM = 1.15, so (6.15) fp.Sd/fh.Rd = 0.42
        Assert.Equal(" Hydrostatic, method A", f.lbl_res_5.Text)
        Assert.Equal("0.42", f.lbl_res_20.Text)
        ' end cap force p π D²/4 = 700.24 kN, computed by the 2004 tubular check and shown by the run
        Assert.Equal(700.24, CDbl(Member(Member(f, "mCrun"), "mCC").HydrostaticCapForce), 2)
        Assert.Equal(700.24, Num(f.lbl_add_data_2), 2)
        f.optHydro_1.Checked = True
        Assert.Equal("(6.27) No hydrostatic", f.lbl_res_5.Text)
    End Sub

    <Fact>
    Public Sub EveryInputBoxReachesTheCheck()
        ' Each box feeds its value, by index, into the run object that the check is made with.
        Dim ec3 As String() = {"mCmLT", "mCmy", "mCmz", "mLb", "mLcolMajor", "mLcolMinor", "", "mNed", "mMyed", "mMzed", "mVed", "mC1LTB", "mC2LTB", "mkcLTB"}
        Dim f As frmMain = MainWith("British", "UB 406x178x60", 1, "S275")
        For i As Integer = 0 To 13
            If i = 6 Then Continue For
            CType(Member(f, "txtInput_" & i), TextBox).Text = CStr(0.9 + i)
            Assert.Equal(0.9 + i, CDbl(Member(Member(f, "mCrun"), ec3(i))))
        Next
        ' torsion Mt.Sd (index 6) is an input of the tubular check only
        f = MainWith("Tubulars (Nordic)", "CHS 1219x20", 3, "S460")
        f.txtInput_6.Text = "6.9"
        Assert.Equal(6.9, CDbl(Member(Member(f, "mCrun"), "mMtsd")))
    End Sub

    <Fact>
    Public Sub TypedYieldOutsideItsRangeGivesTheCodesError()
        Dim f As frmMain = MainWith("British", "UB 406x178x60", 1, "S275")
        Loads(f, "4000", "200", "150")
        f.txt_Fy.Text = "90"
        Assert.Contains("Fy is < 100  or > 800", f.lstErrors.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Assert.Equal("", f.lbl_res_20.Text)
        f.txt_Fy.Text = "275"
        Assert.Equal("0.78", f.lbl_res_20.Text)
    End Sub
End Class
