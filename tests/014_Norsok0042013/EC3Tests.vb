Imports System.Reflection
Imports Norsok004_2013

''' <summary>
''' The EN 1993-1-1 path of frmMain (non-CHS sections), behind the licence check: the main form's
''' inputs are set as its Load and text boxes would set them, then the section is assigned, which
''' runs cEurocode3_2005_Run and the cEurocode3_2005 engine and fills the form.
''' </summary>
Public Class EC3Tests

    Private Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

    ''' <summary>IPE 360 (catalogue values, mm).</summary>
    Private Shared Function IPE360() As cSectionProperties
        Dim s As New cSectionProperties
        s.ID = "IPE360" : s.UserDescription = "IPE 360"
        s.Depth = 360 : s.Bflange = 170 : s.Tflange = 12.7 : s.tweb = 8 : s.radius = 18
        s.Area = 7273 : s.Ixx = 162700000.0 : s.Iyy = 10430000.0
        s.Wely = 903600 : s.Wply = 1019000 : s.Welz = 122800 : s.Wplz = 191100
        s.WelzLeft = 122800 : s.WelzRight = 122800
        s.rxx = 149.5 : s.ryy = 37.9 : s.Jtorsion = 373200 : s.Iwarping = 313600000000.0
        Return s
    End Function

    ''' <summary>frmMain with the Load defaults (γM 1.0, S355 typed, rolled) and the given loads (kN, kNm, mm).</summary>
    Private Shared Function MainForm(ByVal s As cSectionProperties, ByVal L As Double, ByVal N As Double, ByVal My As Double, ByVal Mz As Double, ByVal V As Double) As frmMain
        Dim f As frmMain = Norsok004_2013.My.MyProject.Forms.frmMain
        Dim values As Object(,) = {{"mkLTB", 1.0}, {"mC1LTB", 1.0}, {"mC2LTB", 0.0}, {"mkcLTB", 1.0}, {"mCmLT", 1.0}, {"mCmy", 1.0}, {"mCmz", 1.0},
                                   {"mGammaM0", 1.0}, {"mGammaM1", 1.0}, {"mNeta", 1.2},
                                   {"mAlphaLT_a", 0.21}, {"mAlphaLT_b", 0.34}, {"mAlphaLT_c", 0.49}, {"mAlphaLT_d", 0.76},
                                   {"mLb", L}, {"mLcolMajor", L}, {"mLcolMinor", L}, {"mLcolTorFlex", 0.0},
                                   {"mNsd", N}, {"mMysd", My}, {"mMzsd", Mz}, {"mVsd", V}, {"mVyEd", 0.0}, {"mFy", 355.0}}
        For i As Integer = 0 To values.GetUpperBound(0)
            SetField(f, CStr(values(i, 0)), CDbl(values(i, 1)))
        Next
        SetField(f, "mIsUserFy", True)
        SetField(f, "mIs_Use_6312_4", False)
        SetField(f, "mIs_Use_6322_4", False)
        SetField(f, "mRolled", True)
        SetField(f, "mWelded", False)
        SetField(f, "mGrade", "S355")
        SetField(f, "mSteelThicknesscode", "EN")
        f.SectionObject = s
        Return f
    End Function

    Private Shared Function Num(ByVal lbl As Label) As Double
        Return Val(Mid(lbl.Text, InStr(lbl.Text, "=") + 1))
    End Function

    ''' <summary>χ from (6.49).</summary>
    Private Shared Function Chi(ByVal lam As Double, ByVal alpha As Double, Optional ByVal lam0 As Double = 0.2, Optional ByVal beta As Double = 1.0) As Double
        Dim phi As Double = 0.5 * (1 + alpha * (lam - lam0) + beta * lam ^ 2)
        Return Math.Min(1.0, 1 / (phi + Math.Sqrt(phi ^ 2 - beta * lam ^ 2)))
    End Function

    <Fact>
    Public Sub IBeamBendingAndCompressionMatchesHandValues()
        ' IPE 360, S355, L = 5 m, N.Ed = 200 kN, My.Ed = 80 kNm, C1 = 1, Cm = 1, γM = 1.0
        Dim f As frmMain = MainForm(IPE360(), 5000, 200, 80, 0, 0)
        Dim fy As Double = 355, A As Double = 7273, E As Double = 210000, G As Double = 80769, L As Double = 5000
        Dim lam1 As Double = 93.9 * Math.Sqrt(235 / fy)
        Dim lamY As Double = L / 149.5 / lam1, lamZ As Double = L / 37.9 / lam1
        Dim chiY As Double = Chi(lamY, 0.21), chiZ As Double = Chi(lamZ, 0.34)   ' Table 6.2: rolled I, h/b > 1.2, tf ≤ 40: a / b
        Dim Mcr As Double = Math.PI ^ 2 * E * 10430000.0 / L ^ 2 * Math.Sqrt(313600000000.0 / 10430000.0 + L ^ 2 * G * 373200 / (Math.PI ^ 2 * E * 10430000.0))
        Dim lamLT As Double = Math.Sqrt(1019000 * fy / Mcr)
        Dim chiLT As Double = Math.Min(Chi(lamLT, 0.49, 0.4, 0.75), 1 / lamLT ^ 2)   ' 6.3.2.3, h/b > 2: curve c
        Dim NbY As Double = chiY * A * fy / 1000, NbZ As Double = chiZ * A * fy / 1000
        Dim MbRd As Double = chiLT * 1019000 * fy / 1000000.0
        Dim kyy As Double = Math.Min(1 + (lamY - 0.2) * 200 / NbY, 1 + 0.8 * 200 / NbY)     ' Annex B, class 1
        Dim kzy As Double = Math.Max(1 - 0.1 * lamZ / 0.75 * 200 / NbZ, 1 - 0.1 / 0.75 * 200 / NbZ)
        Dim r661 As Double = 200 / NbY + kyy * 80 / MbRd
        Dim r662 As Double = 200 / NbZ + kzy * 80 / MbRd

        Assert.Equal(NbY, Num(f.lblSecRd_2), 0.01)
        Assert.Equal(NbZ, Num(f.lblSecRd_3), 0.01)
        Assert.Equal(MbRd, Num(f.lblSecRd_6), 0.01)
        Assert.Equal(chiLT, CDbl(Member(Member(f, "mCrun"), "mCC").Chi_LT), 3)
        Assert.Equal("6.3.3 Bending and axial (6.61)", f.lbl_res_16.Text)
        Assert.Equal(r661, Val(f.lbl_res_20.Text), 2)
        Assert.Equal(r662, Val(f.lbl_res_25.Text), 2)
        Assert.Equal(If(r662 <= 1, System.Drawing.Color.Lime, System.Drawing.Color.Red), f.lblPass_Fail_4.BackColor)
        ' Fy by grade for a section held in inches is looked up by its flange in mm: 20 mm, S355 = 345 (EN 10025-2)
        Dim s As cSectionProperties = IPE360()
        s.Tflange = 20
        s.ConvertUnits("mm_in")
        SetField(f, "mIsUserFy", False)
        f.SectionObject = s
        Assert.Equal(345.0, CDbl(Member(Member(f, "mCrun"), "mCC").Fy), 6)
        Assert.Equal("inch", f.SectionObject.Units)   ' the form's section keeps the units that a save writes
    End Sub
    <Fact>
    Public Sub TorsionalBucklingLengthGovernsCompression()
        ' IPE 360 in compression, z-z held at 1 m, Lcr.T = 5 m: (6.3.1.4) Ncr,T = (G·It + π²E·Iw/LT²)/(iy² + iz²)
        Dim f As frmMain = MainForm(IPE360(), 1000, 500, 0, 0, 0)
        SetField(f, "mLcolTorFlex", 5000.0)
        f.RunCodeCheck()
        Dim NcrT As Double = (80769.0 * 373200 + Math.PI ^ 2 * 210000 * 313600000000.0 / 5000 ^ 2) / (149.5 ^ 2 + 37.9 ^ 2)
        Dim NbT As Double = Chi(Math.Sqrt(7273 * 355 / NcrT), 0.34) * 7273 * 355 / 1000
        Assert.Equal(NbT, Num(f.lblSecRd_3), 0.01)
        Assert.Equal(500 / NbT, Val(Mid(f.lbl_res_25.Text, 4)), 2)
    End Sub

    <Fact>
    Public Sub CalculationDetailsShowTheEC3Text()
        Dim f As frmMain = MainForm(IPE360(), 5000, 200, 80, 0, 0)
        Click(f, "cmdViewCalcData_Click")
        Dim ed As frmMainTextEditor = Application.OpenForms.OfType(Of frmMainTextEditor)().Last()
        Assert.StartsWith("BS EN 1993-1-1:2005", ed.rtbDoc.Text)
        Assert.Contains("6.3.2 Uniform members in bending", ed.rtbDoc.Text)
        Assert.Contains("Loading: Compression + bending, LTB (6.3.3)", ed.rtbDoc.Text)
        ed.Close()
    End Sub

    <Fact>
    Public Sub NadGammaM1ChangesMbRdInProportion()
        Dim f As frmMain = MainForm(IPE360(), 5000, 200, 80, 0, 0)
        Dim mb1 As Double = Num(f.lblSecRd_6)
        Dim stored As String = GetSetting("EC3_2005", "NAD", "GammaM1", "")
        Dim storedMj As String = GetSetting("EC3_2005", "NAD", "GammaMj", "1")
        Try
            Using nad As New frmNADSettings
                CallPrivate(nad, "frmNADSettings_Load", nad, EventArgs.Empty)
                Assert.Equal("1", nad.txtGammaM1.Text)
                nad.txtGammaM1.Text = "1.1"
                Click(nad, "cmdOK_Click")
            End Using
            Assert.Equal("1.1", GetSetting("EC3_2005", "NAD", "GammaM1", ""))
            Assert.Equal(mb1 / 1.1, Num(f.lblSecRd_6), 0.01)
            ' the joint factor's default is written under GammaMj, the key it is read from
            DeleteSetting("EC3_2005", "NAD", "GammaMj")
            CallPrivate(f, "GetNADsettings_nu")
            Assert.Equal("1", GetSetting("EC3_2005", "NAD", "GammaMj", ""))
        Finally
            If stored = "" Then DeleteSetting("EC3_2005") Else SaveSetting("EC3_2005", "NAD", "GammaM1", stored) : SaveSetting("EC3_2005", "NAD", "GammaMj", storedMj)
        End Try
    End Sub

    <Fact>
    Public Sub ChannelLtbAndSlenderRhsWarning()
        ' PFC 200x90x30 in major-axis bending over 3 m: LTB (6.54) decides
        Dim c As New cSectionProperties
        c.ID = "PFC200" : c.Depth = 200 : c.Bflange = 90 : c.Tflange = 14 : c.tweb = 7 : c.radius = 12
        c.Area = 3780 : c.Ixx = 25230000.0 : c.Iyy = 3143000.0 : c.Wely = 252300 : c.Wply = 291900
        c.Welz = 45700 : c.Wplz = 83800 : c.WelzLeft = 45700 : c.WelzRight = 45700
        c.rxx = 81.7 : c.ryy = 28.9 : c.Jtorsion = 193500 : c.Iwarping = 29000000000.0
        Dim f As frmMain = MainForm(c, 3000, 0, 30, 0, 0)
        Assert.Equal("(6.54)", f.lbl_res_11.Text)
        Assert.Equal(30 / Num(f.lblSecRd_6), Val(Mid(f.lbl_res_15.Text, 4)), 2)
        Assert.Equal(If(30 / Num(f.lblSecRd_6) <= 1, System.Drawing.Color.Lime, System.Drawing.Color.Red), f.lblPass_Fail_2.BackColor)
        ' SHS 100x100x5 strut, 8 m: Lz/iz > 180 is the code's slenderness warning
        Dim r As New cSectionProperties
        r.ID = "SHS100" : r.Depth = 100 : r.Bflange = 100 : r.Tflange = 5 : r.tweb = 5
        r.Area = 1870 : r.Ixx = 2710000.0 : r.Iyy = 2710000.0 : r.Wely = 54200 : r.Wply = 64900
        r.Welz = 54200 : r.Wplz = 64900 : r.WelzLeft = 54200 : r.WelzRight = 54200
        r.rxx = 38.1 : r.ryy = 38.1 : r.Jtorsion = 4410000.0
        f = MainForm(r, 8000, 50, 0, 0, 0)
        Assert.Contains("Lz/iz = 210 > 180", f.lstWarnings.Items.Cast(Of String)())
        Assert.Equal("6.3.1.1 Compression (6.46)", f.lbl_res_16.Text)
    End Sub

    <Fact>
    Public Sub WebFormOpensFromMenuAndComputes()
        ' IPE 360 web, V.Ed = 100 kN, unstiffened: λw < 0.83/η, so Vb.Rd = η·fy·hw·tw/√3 (EN 1993-1-5 5.2, 5.5)
        Dim f As frmMain = MainForm(IPE360(), 5000, 0, 80, 0, 100)
        f.mnuWebTransverse_Click(f, EventArgs.Empty)
        Dim w As frmShear1993_1_5 = Norsok004_2013.My.MyProject.Forms.frmShear1993_1_5
        Assert.True(w.Visible)
        Click(w, "cmd_5b_Click")
        Assert.Equal(100000 / (1.2 * 355 * (360 - 2 * 12.7) * 8 / Math.Sqrt(3)), Val(w.lblRes2.Text), 2)
        ' 6a, then 7.2 (7.2): η2 + 0.8·η1 with η1 = M.Ed/(fy·Weff) (EN 1993-1-5 4.14)
        w.SSTab1.SelectedIndex = 1
        Click(w, "cmd_6a_Click")
        Assert.InRange(Val(w.lblRes6.Text) - Val(w.lblRes2.Text) - 0.8 * 80000000.0 / (355 * 903600), -0.011, 0.011)
        ' 6c, ss = 50, c = 0: kF = 2 + 6 x 50/334.6 = 2.897, le = min(kF E tw^2/(2 fy hw), 50) = 50, m1 = 170/8;
        ' ly = le + tf sqrt(m1) = 108.54 (6.12) < (6.11) 114.91; Fcr = 0.9 kF E tw^3/hw = 837.7 kN,
        ' lambdaF = 0.607, chiF = 0.824, F.Rd = 355 x 0.824 x 108.54 x 8 = 254.1 kN; 100/254.1
        w.SSTab1.SelectedIndex = 1
        w.txtSbearing.Text = "50" : w.txtCend.Text = "0"
        Click(w, "cmd_6c_Click")
        Assert.Equal("0.39", w.lblRes2.Text)
        Assert.Contains("ly (from 6.5) mm = 108.54", CStr(Member(w, "mCalcDetails")))
        ' a spacing typed, then the no-stiffeners box ticked: ly = ss + 2 tf (1 + sqrt(m1)) (6.4) is not
        ' capped by a, and 5.1 (2) takes the unstiffened limit 72 eps/eta = 48.82
        w.chkNoStiffeners.CheckState = CheckState.Unchecked : w.txtAspacing.Text = "100"
        w.chkNoStiffeners.CheckState = CheckState.Checked
        Click(w, "cmd_6a_Click")
        Assert.Contains("ly (from 6.5) mm = 192.49", CStr(Member(w, "mCalcDetails")))
        w.SSTab1.SelectedIndex = 0
        Click(w, "cmd_5a_Click")
        Assert.Contains("< 48.82", w.lblSection5_1.Text)
        w.Close()
    End Sub

    <Fact>
    Public Sub CmTableB3TakesAlphaSWhenTheSpanMomentIsSmaller()
        Using c As New frmCm_EC3_2005
            c.Show()
            c.txtMoments_0.Text = "-60" : c.txtMoments_1.Text = "30" : c.txtMoments_2.Text = "-60"
            Click(c, "cmdExit_1_Click")
            ' Mh = -60, psi = 1, Ms = 30 (UDL): |Ms| < |Mh|, alpha s = 30/-60 = -0.5; Cm = 0.1 - 0.8 alpha s = 0.50
            Assert.Equal("Cm = 0.50", c.lblBeta.Text)
            ' point load, Ms = 45: alpha s = -0.75, Cm = -0.8 alpha s = 0.60
            c.optLoadType_1.Checked = True : c.txtMoments_1.Text = "45"
            Click(c, "cmdExit_1_Click")
            Assert.Equal("Cm = 0.60", c.lblBeta.Text)
            ' an edited moment needs a new calculation before Apply
            c.txtMoments_1.Text = "50"
            Assert.False(c.cmdExit_2.Enabled)
        End Using
    End Sub
    <Fact>
    Public Sub StockyMemberExemptionsLeaveCrossSectionCheck()
        ' IPE 360, 1.5 m, N = 100 kN: N.Ed/Ncr,z ≤ 0.04 (6.3.1.2(4)) and M.Ed/Mcr ≤ 0.4² (6.3.2.2(4)) → (6.41) only
        Dim f As frmMain = MainForm(IPE360(), 1500, 100, 20, 5, 0)
        f.opt6312_4_on.Checked = True
        f.opt6322_4_on.Checked = True
        Assert.Equal(7273 * 355 / 1000.0, Num(f.lblSecRd_3), 0.01)
        Assert.Equal(1019000 * 355 / 1000000.0, Num(f.lblSecRd_6), 0.01)
        Assert.Equal("(6.41)", f.lbl_res_11.Text)
        f.opt6312_4_on.Checked = False
        f.opt6322_4_on.Checked = False
        Assert.Equal("6.3.3 Bending and axial (6.61)", f.lbl_res_16.Text)
    End Sub
    <Fact>
    Public Sub Class3SectionSumsTheThreeTermsOf642()
        ' IPE 360 with 7 mm flanges: c/tf = (170 - 8 - 36)/2/7 = 9.0, above 10 eps = 8.14, class 3.
        ' (6.42) with gamma M0 1.0: My/(Wel,y fy) + Mz/(Wel,z fy) = 80E6/(903600 x 355) + 10E6/(122800 x 355) = 0.249 + 0.229 = 0.48.
        Dim s As cSectionProperties = IPE360()
        s.Tflange = 7
        Dim f As frmMain = MainForm(s, 1000, 0, 80, 10, 0)
        Assert.Equal(3, CInt(Member(Member(f, "mCrun"), "mCC").SectionClassUsed))
        Assert.Equal(0.48, Val(f.lbl_res_9.Text), 2)
        ' moments of either sign are checked by their size
        f = MainForm(s, 1000, 0, -80, -10, 0)
        Assert.Equal(0.48, Val(f.lbl_res_9.Text), 2)
    End Sub
    <Fact>
    Public Sub Class3InteractionTakesTheLargerKzy()
        ' IPE 360 with 7 mm flanges (class 3), L = 5 m, N.Ed = 400 kN, My.Ed = 80 kNm: λz = 5000/37.9/76.40 = 1.727,
        ' curve b: Nb.z.Rd = 699.0; Annex B Table B.2, class 3: kzy = max(1 - 0.05 λz nz/(CmLT - 0.25), 1 - 0.05 nz/(CmLT - 0.25))
        ' = max(0.934, 0.962) = 0.96
        Dim s As cSectionProperties = IPE360()
        s.Tflange = 7
        Dim f As frmMain = MainForm(s, 5000, 400, 80, 0, 0)
        Dim cc As Object = Member(Member(f, "mCrun"), "mCC")
        Assert.Equal(699.0, CDbl(cc.NbzRd), 1)
        Assert.Contains("kzy = 0.96", CStr(cc.CalcDetails))
    End Sub
    <Fact>
    Public Sub StiffenedWebShearBucklingUsesAnnexA3()
        ' Welded I 1000 x 300 x 20, web 960 x 6, S355, V.Ed = 500 kN; σE = 190000 (6/960)² = 7.42, η = 1.2 (EN 1993-1-5)
        Dim s As New cSectionProperties
        s.ID = "WB1000"
        s.SetDimensionsByShape("I", 1000, 300, 20, 300, 20, 6)
        ' a = 1920, a/hw = 2: kτ = 5.34 + 4 (hw/a)² = 6.34 (A.5), λw = 0.76 √(fy/(kτ σE)) = 2.087 (5.3),
        ' rigid end post: χw = 1.37/(0.7 + λw) = 0.491, Vbw.Rd = χw fy hw t/√3 = 580.2 kN (5.2)
        s.WebStiffenerCentres = 1920
        Dim f As frmMain = MainForm(s, 1000, 0, 0, 0, 500)
        Assert.Equal(580.22, CDbl(Member(Member(f, "mCrun"), "mCC").VcRd), 1)
        ' a = 480, a/hw = 0.5: kτ = 4 + 5.34 (hw/a)² = 25.36, λw = 1.044, χw = 0.83/λw = 0.795: 938.8 kN
        s.WebStiffenerCentres = 480
        f.RunCodeCheck()
        Assert.Equal(938.8, CDbl(Member(Member(f, "mCrun"), "mCC").VcRd), 1)
    End Sub
    <Fact>
    Public Sub Class4FlangeOutstandReducesWeffY()
        ' Welded channel 400 x 150 x 8, web 10, S355, My.Ed = 100 kNm: flange c = 150 - 10 = 140, c/t = 17.5 > 14ε (class 4);
        ' EN 1993-1-5 4.4, ψ = 1: kσ = 0.43, λp = 1.155, ρ = (λp - 0.188)/λp² = 0.725, ceff = 101.49;
        ' compression flange ceff + tw = 111.49 wide, web fully effective: Weff,y = 603,976 mm3, Mc.y.Rd = 214.41 kNm
        Dim s As New cSectionProperties
        s.ID = "C400"
        s.SetDimensionsByShape("[", 400, 150, 8, 150, 8, 10)
        Dim f As frmMain = MainForm(s, 1000, 0, 100, 0, 0)
        Dim cc As Object = Member(Member(f, "mCrun"), "mCC")
        Assert.Equal(4, CInt(cc.SectionClassUsed))
        Assert.Equal(214.41, CDbl(cc.McyRd), 1)
    End Sub
    <Fact>
    Public Sub Class4BoxUsesTheEffectiveWidthOfEachWall()
        ' Welded box 300 x 300 x 6, S355: walls c = 288, c/t = 48 > 42ε; ψ = 1: kσ = 4, λp = 1.039, ρ = 0.759, ceff = 218.55
        Dim s As New cSectionProperties
        s.ID = "BOX300"
        s.SetDimensionsByShape("[]", 300, 300, 6, 300, 6, 6)
        Dim f As frmMain = MainForm(s, 1000, 500, 0, 0, 0)
        SetField(f, "mRolled", False)
        SetField(f, "mWelded", True)
        f.RunCodeCheck()
        ' N.Ed = 500 kN: Aeff = 7056 - 4 (288 - 218.55) 6 = 5389.2, Nc.Rd = 1913.2 kN
        Assert.Equal(1913.16, CDbl(Member(Member(f, "mCrun"), "mCC").NcRd), 1)
        ' Mz.Ed = 50 kNm: compression wall 218.55 + 2 x 6 wide, other walls fully effective:
        ' Weff,z = 578,549 mm3, Mc.z.Rd = 205.38 kNm (6.44 uses Weff,z)
        SetField(f, "mNsd", 0.0)
        SetField(f, "mMzsd", 50.0)
        f.RunCodeCheck()
        Assert.Equal(205.38, CDbl(Member(Member(f, "mCrun"), "mCC").MczRd), 1)
    End Sub
End Class
