Imports System.IO
Imports System.Reflection
Imports BS_EN_19902_2007

''' <summary>
''' frmMain's ISO 19902 clause 13 tubular member check, behind the licence check: the form is set up
''' as its Load does after the check (EN 10025 grades, section tables), then driven through its own
''' lists and text boxes.
''' </summary>
Public Class MemberCheckTests

    Private Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

    ''' <summary>frmMain as Load leaves it, grade S 355 and the section picked from the table by test.</summary>
    Private Shared Function MainWith(ByVal table As String, ByVal pick As Func(Of cSectionProperties, Boolean)) As frmMain
        Dim f As frmMain = BS_EN_19902_2007.My.MyProject.Forms.frmMain
        SetField(f, "mLoadingForm", True)
        SetField(f, "mSteelThicknessCode", "EN")
        If f.lstSteelGrade.Items.Count = 0 Then
            Dim sy As New cSteelYield
            sy.LoadListBoxEN10025(f.lstSteelGrade)
        End If
        f.lstSteelGrade.SelectedIndex = f.lstSteelGrade.Items.IndexOf("S355")
        f.optHydro_1.Checked = True
        ' A missing table would open a file dialog: fail instead of waiting for it.
        Assert.True(File.Exists("Sect_nor.dat") And File.Exists("Sect_UK.dat"), "section tables are not beside the program")
        If f.Combo_sect.Items.Count = 0 Then LoadSectionFiles(f.Combo_sect)
        f.Combo_sect.Text = table
        SetField(f, "mLoadingForm", False)
        Dim idx As Integer = -1
        For i As Integer = 0 To f.lstSections.Items.Count - 1
            If pick(SectionByID(Trim(f.lstSections.Items(i).ToString))) Then idx = i : Exit For
        Next
        Assert.True(idx >= 0, "section not in " & table)
        f.lstSections.SelectedIndex = -1
        f.lstSections.SelectedIndex = idx
        For i As Integer = 4 To 10
            CType(Member(f, "txtInput_" & i), TextBox).Text = ""
        Next
        Return f
    End Function

    ''' <summary>The CHS D x t from "Tubulars (Nordic)", Cm = 0.85 both axes.</summary>
    Private Shared Function MainWithCHS(ByVal D As Double, ByVal t As Double) As frmMain
        Dim f As frmMain = MainWith("Tubulars (Nordic)", Function(s) Math.Abs(s.Depth - D) < 0.05 AndAlso Math.Abs(s.tweb - t) < 0.05)
        f.txtCHSinput_0.Text = "0.85"
        f.txtCHSinput_1.Text = "0.85"
        Return f
    End Function

    Private Shared Sub Loads(ByVal f As frmMain, ByVal L As String, ByVal P As String, ByVal My As String, ByVal Mz As String)
        f.txtInput_4.Text = L : f.txtInput_5.Text = L
        f.txtInput_7.Text = P : f.txtInput_8.Text = My : f.txtInput_9.Text = Mz
    End Sub

    Private Shared Function Num(ByVal lbl As Label) As Double
        Return Val(lbl.Text.Replace(" + ", "").Replace(" = ", ""))
    End Function

    <Fact>
    Public Sub ChsInCompressionAndBendingMatchesHandValues()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        ' CHS 508 x 12.5, fy = 355 (EN 10025, t <= 16): A = 19458, Ze = 2.3526E6, Zp = 3.0697E6, r = 175.24
        ' 13.2.3.3: fxe = 2 x 0.3 E t/D = 3100 > fy/0.17 -> fyc = 355
        ' 13.2.3.2: lambda = 10000/(pi 175.24) (355/210000)^0.5 = 0.747, fc = (1 - 0.278 x 0.747^2) 355 = 299.96
        ' 13.2.4: fy D/(E t) = 0.0687 -> fb = (1.13 - 2.58 x 0.0687) Zp/Ze fy = 441.32
        ' sigma c = 102.78, sigma b,y = 85.01, fe = pi^2 E/(L/r)^2 = 636.5
        ' (13.3-7): 1.18 x 102.78/299.96 + 1.05/441.32 x 0.85 x 85.01/(1 - 102.78/636.5) = 0.40 + 0.21 = 0.61
        Assert.Equal("(13.3-7)", f.lbl_res_5.Text)
        Assert.Equal(0.4, Num(f.lbl_res_7), 2)
        Assert.Equal(0.21, Num(f.lbl_res_8), 2)
        Assert.Equal(0.61, Num(f.lbl_res_9), 2)
        ' (13.3-8): 1.18 x 102.78/355 + 1.05 x 85.01/441.32 = 0.34 + 0.20 = 0.54
        Assert.Equal(0.34, Num(f.lbl_res_13), 2)
        Assert.Equal(0.2, Num(f.lbl_res_14), 2)
        Assert.Equal(0.54, Num(f.lbl_res_15), 2)
        ' a hogging moment alone: (13.3-8) 0 + 1.05 x 85.01/441.32 = 0.20
        Loads(f, "10000", "", "-200", "0")
        Assert.Equal(0.2, Num(f.lbl_res_15), 2)
    End Sub

    <Fact>
    Public Sub ChsWithHydrostaticPressureMatchesHandValues()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        Dim h As frmHydroData = BS_EN_19902_2007.My.MyProject.Forms.frmHydroData
        h.Show()
        h.txtInput_0.Text = "100" : h.txtInput_1.Text = "50" : h.txtInput_2.Text = "20" : h.txtInput_3.Text = "300"
        h.optEndForce_1.Checked = True                         '"No": capped-end force not in P (method A)
        Click(h, "cmdApplyData_Click")
        Assert.True(f.optHydro_0.Checked)
        ' Hz = 50 + 20/2 cosh(k (100 - 50))/cosh(100 k), k = 2 pi/300: 53.88 m; p = 1.3 x 1025 x 9.81 x 53.88 = 704.34 kPa
        Assert.Equal("(13.2-20) p (kPa) = 704.34", f.lbl_add_data_2.Text)
        ' sigma h = pD/2t = 14.31; L = 10000: mu = 177.5 >= 1.6 D/t, Ch = 0.44 t/D, fhe = fh = 111.89
        ' hoop: 1.25 x 14.31/111.89 = 0.16
        Assert.Equal("0.16", f.lbl_res_20.Text)
        ' B = 0.16, eta = 5 - 4 fh/fy = 3.74, fb,h = fb [(1 + 0.09 B^2 - B^2eta)^0.5 - 0.3 B] = 420.66; sigma q = 7.16
        ' fc,h = fyc/2 [1 - 0.278 lam^2 - 2 sq/fyc + ((1 - 0.278 lam^2)^2 + 1.12 lam^2 sq/fyc)^0.5] = 294.12
        ' (13.4-19): 1.18 x 102.78/294.12 + 1.05 x 0.85 x 85.01/(1 - 102.78/636.5)/420.66 = 0.41 + 0.22 = 0.63
        Assert.Equal("(13.4-19)", f.lbl_res_5.Text)
        Assert.Equal(0.63, Num(f.lbl_res_9), 2)
        ' (13.4-20): 1.18 (102.78 + 7.16)/355 + 1.05 x 85.01/420.66 = 0.37 + 0.21 = 0.58
        Assert.Equal(0.37, Num(f.lbl_res_13), 2)
        Assert.Equal(0.21, Num(f.lbl_res_14), 2)
        Assert.Equal(0.58, Num(f.lbl_res_15), 2)
        ' sigma x = 110 + 85 = 194.95 > 0.5 fhe/1.25 = 44.76: (13.4-18) (194.95 - 44.76)/(3100.4/1.18 - 44.76) + (1.25 x 14.31/111.89)^2 = 0.06 + 0.03
        Assert.Equal(0.08, Num(f.lbl_res_31), 2)
        ' "Yes", P includes the cap force (method B): (13.4-20) axial term 1.18 x 102.78/355 = 0.34
        h.optEndForce_0.Checked = True
        Click(h, "cmdApplyData_Click")
        Assert.Equal("Cap load is in P", f.lbl_add_data_3.Text)
        Assert.Equal(0.34, Num(f.lbl_res_13), 2)
        h.optEndForce_1.Checked = True
        Click(h, "cmdApplyData_Click")
        f.optHydro_1.Checked = True
        Assert.Equal(0.61, Num(f.lbl_res_9), 2)
    End Sub

    <Fact>
    Public Sub UsUnitsGivenBeforeShowGiveTheWaveLengthInFeet()
        Using h As New frmHydroData
            ' as cmdHydroData does with a file in US units: units first, then the dialog opens
            h.InputUnits = "US"
            h.Show()
            h.txtInput_0.Text = "328.08" : h.txtInput_2.Text = "65.616" : h.txtPeriod.Text = "12"   '100 m, 20 m
            Click(h, "cmdCalcLength_Click")
            Dim w As New cWaterWaveCalculations
            w.StillWaterDepth = 100 : w.WaveHeight = 20 : w.WavePeriod = 12
            w.CalculateWaveData()
            Assert.Equal(Format(w.WaveLength * 3.2808, "0"), h.txtInput_3.Text)
            Assert.Equal("length    (ft)", h.lblGeneral_5.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ResistanceFactorScalesTheCompressionTerms()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        Dim g As frm19902_Resistance_gammas = BS_EN_19902_2007.My.MyProject.Forms.frm19902_Resistance_gammas
        g.Show()
        g.CallingForm = f
        Try
            ' gamma R,c 1.18 -> 1.416 (x 1.2): 0.4043 -> 0.485 and 0.3416 -> 0.410; bending terms unchanged
            g.txtRc.Text = "1.416"
            Click(g, "cmdApply_Click")
            Assert.Equal(0.49, Num(f.lbl_res_7), 2)
            Assert.Equal(0.21, Num(f.lbl_res_8), 2)
            Assert.Equal(0.41, Num(f.lbl_res_13), 2)
        Finally
            Click(g, "btnReset_Click")
            Click(g, "cmdApply_Click")
        End Try
        Assert.Equal(0.4, Num(f.lbl_res_7), 2)
    End Sub

    <Fact>
    Public Sub WallTooThinGivesTheCodesError()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        ' a user Fy below 100
        f.txt_Fy.Text = "50"
        Assert.Contains("Fy is < 100   or > 800", f.lstErrors.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Assert.Equal("", f.lbl_res_9.Text)
        f.lstSteelGrade.SelectedIndex = f.lstSteelGrade.Items.IndexOf("S275")
        ' a user CHS 1300 x 10, as frmUserSection hands it on: D/t = 130 > 120
        Dim s As New cSectionProperties
        s.ID = "CHS 1300x10"
        s.SetDimensionsByShape("O", 1300, 0, 0, 0, 0, 10)
        f.SectionObject = s
        Assert.Contains("D/t > 120", f.lstErrors.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Assert.Equal("", f.lbl_res_9.Text)
    End Sub

    <Fact>
    Public Sub SaveThenOpenRestoresInputsAndResult()
        Dim fname As String = Path.Combine(Path.GetTempPath(), "member007_test.txt")
        Dim f As frmMain = MainWithCHS(508, 12.5)
        f.GetType().GetProperty("m_MruList", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, New cMruList("BSEN_19902_test", "frmMainMRU", f.mnuFileM, 5), Nothing)
        Loads(f, "10000", "2000", "200", "0")
        f.txtInput_6.Text = "50"                             'Mt: torsion ratio 0.05
        CallPrivate(f, "SaveData", fname)
        Click(f, "cmdReset_Click")
        f.txtInput_6.Text = "200"
        Assert.NotEqual("0.61", f.lbl_res_9.Text)
        CallPrivate(f, "m_MruList_OpenFile", fname)
        Assert.Equal(2000, Val(f.txtInput_7.Text))
        Assert.Equal(10000, Val(f.txtInput_4.Text))
        Assert.Equal("0.61", f.lbl_res_9.Text)
        Assert.Equal("0.05", f.lblVy_IR.Text)
        f.txtInput_6.Text = ""
        File.Delete(fname)
    End Sub

    <Fact>
    Public Sub UsFileGivesTheBeamAnalysisIxxInM4()
        Dim fname As String = Path.Combine(Path.GetTempPath(), "member007_us.txt")
        Dim f As frmMain = MainWithCHS(508, 12.5)
        f.GetType().GetProperty("m_MruList", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, New cMruList("BSEN_19902_test", "frmMainMRU", f.mnuFileM, 5), Nothing)
        Loads(f, "10000", "2000", "200", "0")
        CallPrivate(f, "SaveData", fname)
        ' the same data saved with US units (units line 5th from the end) opens as an inch section
        Dim lines() As String = File.ReadAllLines(fname)
        lines(lines.Length - 5) = "US"
        File.WriteAllLines(fname, lines)
        Try
            CallPrivate(f, "m_MruList_OpenFile", fname)
            Assert.Equal("inch", f.SectionObject.Units)
            Click(f, "cmdBeamAnalysis_Click")
            Using b As frmBeamAnalysisUnits = Application.OpenForms.OfType(Of frmBeamAnalysisUnits)().Last()
                b.txtSpan.Text = "6"
                b.dgvLoads.Rows.Add("UDL", "10", "", "", "")
                Click(b, "cmdAnalyse_Click")
                ' the beam form works in m: I = Ixx x 0.0254^4 m4, delta = 5 w L^4 / (384 E I), E = 2.1E8 kN/m2
                Dim I As Double = f.SectionObject.Ixx * 0.0254 ^ 4
                Assert.Equal(1.0, CType(Member(b, "mBA"), cBeamAnalysis).MaxDeflection / (5 * 10 * 6 ^ 4 / (384 * 210000000.0 * I)), 3)
            End Using
        Finally
            SetField(f, "mLoadUnits", "UK")
            File.Delete(fname)
        End Try
    End Sub

    <Fact>
    Public Sub CalculationDetailsPrintPageAndWordCarryTheCheck()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        Click(f, "cmdViewCalcData_Click")
        Dim details As frmCodeData = Application.OpenForms.OfType(Of frmCodeData)().Last()
        Assert.Contains("fc = 299.96", details.txtData.Text)
        details.Close()

        AnswerCalcSheetData(GetType(General1))
        Using bmp As New System.Drawing.Bitmap(827, 1169)
            Dim e As System.Drawing.Printing.PrintPageEventArgs = BitmapPage(bmp)
            CallPrivate(Member(f, "mCrun"), "Print_Output", Nothing, e)
            Assert.False(e.HasMorePages)
        End Using

        Click(f, "mnuPrintWord_Click")
        Dim doc As String = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Document*.rtf").OrderBy(Function(x) File.GetLastWriteTime(x)).Last()
        Dim text As String = File.ReadAllText(doc)
        File.Delete(doc)
        Assert.Contains("(13.3-7)", text)
        Assert.Contains("0.61", text)
    End Sub

    <Fact>
    Public Sub IBeamRunsTheEN1993Check()
        Dim f As frmMain = MainWith("British", Function(s) Trim(s.ID) = "UB 406x178x60")
        Dim nad As New frmNADSettings
        nad.Show()
        nad.txtGammaM0.Text = "1" : nad.txtGammaM1.Text = "1"
        Click(nad, "cmdOK_Click")
        ' the joint factor's default is written under GammaMj, the key it is read from
        DeleteSetting("EC3_2005", "NAD", "GammaMj")
        CallPrivate(f, "GetNADsettings")
        Assert.Equal("1", GetSetting("EC3_2005", "NAD", "GammaMj", ""))
        f.txtInput_0.Text = "1.00" : f.txtInput_1.Text = "0.90" : f.txtInput_2.Text = "0.90"
        f.txtInput_11.Text = "1.13" : f.txtInput_12.Text = "0.45" : f.txtInput_13.Text = "1.00"
        Loads(f, "4000", "-500", "0", "0")
        f.txtInput_3.Text = "4000"
        ' EN 1993-1-1 6.2.3: Nt.Rd = A fy/gM0 = 7650 x 355/1.0 = 2715.75 kN (tf = 12.8 <= 16: fy = 355)
        Assert.Equal("Nt.Rd = 2715.75", f.lblSecRd_1.Text)
        f.txtInput_3.Text = ""
    End Sub

    <Fact>
    Public Sub ChsInTensionWithShearAndTorsionMatchesHandValues()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "-1500", "100", "0")
        f.txtInput_10.Text = "300" : f.txtInput_6.Text = "50"
        ' (13.3-2): 1.05 x 1500E3/19458/355 + 1.05 x (100E6/2.3526E6)/441.32 = 0.23 + 0.10 = 0.33
        Assert.Equal("(13.3-2)", f.lbl_res_5.Text)
        Assert.Equal(0.33, Num(f.lbl_res_9), 2)
        ' 13.2.5, fv = fy/3^0.5 = 204.96: Um,b = 1.05 (2V/A)/fv = 1.05 x 30.84/204.96 = 0.16;
        ' Um,t = 1.05 (Mvt D/2Ip)/fv = 1.05 x 50E6 x 508/(2 x 1.1951E9)/204.96 = 0.05
        Assert.Equal("0.16", f.lbl_res_2.Text)
        Assert.Equal("0.05", f.lblVy_IR.Text)
        ' a negative shear alone is checked by its size
        Loads(f, "10000", "", "", "") : f.txtInput_6.Text = "" : f.txtInput_10.Text = "-300"
        Assert.Equal("0.16", f.lbl_res_2.Text)
        f.txtInput_10.Text = "" : f.txtInput_6.Text = ""
    End Sub

    <Fact>
    Public Sub RingStiffenedChsMatchesHandValues()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        Dim h As frmHydroData = BS_EN_19902_2007.My.MyProject.Forms.frmHydroData
        h.Show()
        Try
            h.txtInput_0.Text = "100" : h.txtInput_1.Text = "50" : h.txtInput_2.Text = "20" : h.txtInput_3.Text = "300"
            h.txtRingInput_4.Text = "3000" : h.txtRingInput_0.Text = "60" : h.txtRingInput_1.Text = "10"
            h.optRingType_0.Checked = True                     'external ring
            Click(h, "cmdApplyData_Click")
            ' L = Lr = 3000: mu = 53.24 (0.825 D/t <= mu < 1.6 D/t), Ch = 0.44 t/D + 0.21 (D/t)^3/mu^4 = 0.01258,
            ' fhe = fh = 130.02; hoop 1.25 x 14.31/130.02 = 0.14
            Assert.Equal("0.14", f.lbl_res_20.Text)
            ' ring: shell width 1.1 (D t)^0.5 = 87.66 with a 60 x 10 web, centroid 19.08 from the inner shell face,
            ' I = 7.037E5; external: D to the centroid = 508 - 25 + 2 x 19.08 = 521.15;
            ' (13.2-33) Ic = t Lr D^2 fhe/8E = 7.882E5, Ic/I = 1.12
            Assert.Equal("1.12", f.lbl_res_36.Text)
            Assert.Equal("X", f.lblPass_Fail_6.Text)
        Finally
            h.txtRingInput_4.Text = "" : h.txtRingInput_0.Text = "" : h.txtRingInput_1.Text = ""
            h.optRingType_1.Checked = True
            Click(h, "cmdApplyData_Click")
        End Try
    End Sub

End Class
