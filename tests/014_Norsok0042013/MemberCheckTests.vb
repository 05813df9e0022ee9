Imports System.IO
Imports System.Reflection
Imports Norsok004_2013

''' <summary>
''' frmMain's NORSOK N-004 6.3 tubular member check, behind the licence check: the form is set up as
''' its Load does after the check (steel code list, section tables), then driven through its own
''' lists and text boxes.
''' </summary>
Public Class MemberCheckTests

    Private Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

    ''' <summary>frmMain as Load leaves it, with the NORSOK steel grade S355 and the CHS D x t picked from "Tubulars (Nordic)".</summary>
    Private Shared Function MainWithCHS(ByVal D As Double, ByVal t As Double) As frmMain
        Dim f As frmMain = Norsok004_2013.My.MyProject.Forms.frmMain
        SetField(f, "mLoadingForm", True)
        CallPrivate(f, "SetGammaFactors", "ULS")
        f.optULS.Checked = True
        f.optHydro_1.Checked = True
        SetField(f, "mApplyHydro", False)
        Dim sy As New cSteelYield
        sy.LoadListBoxSteelCodes(f.lstSteel, True)
        f.lstSteel.SelectedIndex = 3                    'NORSOK grades
        f.lstSteelGrade.SelectedIndex = f.lstSteelGrade.Items.IndexOf("S355")
        ' A missing table would open a file dialog: fail instead of waiting for it.
        Assert.True(File.Exists("Sect_nor.dat"), "Sect_nor.dat (Tubulars (Nordic)) is not beside the program")
        If f.Combo_sect.Items.Count = 0 Then LoadSectionFiles(f.Combo_sect)
        f.Combo_sect.Text = "Tubulars (Nordic)"
        SetField(f, "mLoadingForm", False)
        Dim idx As Integer = -1
        For i As Integer = 0 To f.lstSections.Items.Count - 1
            Dim s As cSectionProperties = SectionByID(Trim(f.lstSections.Items(i).ToString))
            If Math.Abs(s.Depth - D) < 0.05 AndAlso Math.Abs(s.tweb - t) < 0.05 Then idx = i : Exit For
        Next
        Assert.True(idx >= 0, "no CHS " & D & " x " & t & " in Sect_nor.dat")
        f.lstSections.SelectedIndex = -1
        f.lstSections.SelectedIndex = idx
        f.txtCHSinput_0.Text = "0.85"
        f.txtCHSinput_1.Text = "0.85"
        For i As Integer = 3 To 10
            CType(Member(f, "txtInput_" & i), TextBox).Text = ""
        Next
        Return f
    End Function

    Private Shared Sub Loads(ByVal f As frmMain, ByVal L As String, ByVal N As String, ByVal My As String, ByVal Mz As String)
        f.txtInput_4.Text = L : f.txtInput_5.Text = L
        f.txtInput_7.Text = N : f.txtInput_8.Text = My : f.txtInput_9.Text = Mz
    End Sub

    Private Shared Function Num(ByVal lbl As Label) As Double
        Return Val(Mid(lbl.Text, InStr(lbl.Text, "=") + 1))
    End Function

    <Fact>
    Public Sub StockyChsUnderCompressionAndBendingMatchesHandValues()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        ' fcle = 0.6 E t/D = 3100, fy/fcle = 0.115 -> fcl = fy = 355 (6.3.3); i = 175.24,
        ' lambda = L/(pi i) sqrt(fcl/E) = 0.747, fc = (1 - 0.28 lambda^2) fcl = 299.56, gM = 1.15
        Assert.Equal(5068.62, Num(f.lblSecRd_2), 1)          'Nc.Rd = fc A / gM
        ' fy D/(E t) = 0.0687: (6.11) fm = (1.13 - 2.58 x) Z/W fy
        Assert.Equal(902.82, Num(f.lblSecRd_4), 1)
        ' (6.27): 2000/5068.6 + 0.85 x 200 / (1 - 2000/12385) / 902.8
        Assert.Equal("(6.27) No hydrostatic", f.lbl_res_5.Text)
        Assert.Equal("0.39 + ", f.lbl_res_7.Text)
        Assert.Equal("0.22 = ", f.lbl_res_8.Text)
        Assert.Equal("0.62", f.lbl_res_9.Text)
        ' the same tube held in inches (t = 0.49 in) is checked in mm, with the same result
        Dim s As cSectionProperties = f.SectionObject.CopySection()
        s.ConvertUnits("mm_in")
        f.SectionObject = s
        Assert.Equal(5068.62, Num(f.lblSecRd_2), 1)
        Assert.Equal("0.62", f.lbl_res_9.Text)
    End Sub

    <Fact>
    Public Sub SlenderChsWithBiaxialBendingMatchesHandValues()
        Dim f As frmMain = MainWithCHS(273, 10)
        Loads(f, "15000", "500", "30", "20")
        ' lambda = 2.11 > 1.34: fc = 0.9 fcl / lambda^2 = 71.78; Nc.Rd = 515.75
        Assert.Equal(515.75, Num(f.lblSecRd_2), 1)
        ' fy D/(E t) = 0.046 < 0.0517: (6.10) fm = Z/W fy; M.Rd = 213.62
        Assert.Equal(213.62, Num(f.lblSecRd_4), 1)
        ' (6.27): 0.97 + 0.85 sqrt(30^2 + 20^2) / (1 - 500/659.0) / 213.6 = 0.97 + 0.59 = 1.56, fails
        Assert.Equal("0.97 + ", f.lbl_res_7.Text)
        Assert.Equal("0.59 = ", f.lbl_res_8.Text)
        Assert.Equal("1.56", f.lbl_res_9.Text)
        Assert.Equal("X", f.lblPass_Fail_1.Text)
    End Sub

    <Fact>
    Public Sub NegativeMomentAndTorsionAreCheckedByTheirMagnitude()
        Dim f As frmMain = MainWithCHS(273, 10)
        Loads(f, "15000", "0", "-30", "0")
        f.txtInput_6.Text = "-20"
        ' only negative loads: (6.27) 0.85 x 30 / 213.6 = 0.12; (6.14) 20 / 186.8 = 0.11
        Assert.Equal("0.12", f.lbl_res_9.Text)
        Assert.Equal("0.11", f.lbl_res_24.Text)
        ' torsion selects (6.33): tau = 20e6 / (2 pi 136.5^2 x 10) = 17.1 MPa, Mred.Rd = 213.6 sqrt(1 - 3 (17.1/308.7)^2) = 212.6;
        ' V.Sd < 0.4 V.Rd, so the V term is 1 as in (6.32), not (1.4 - 0)^0.5: 30 / 212.6 = 0.14
        Assert.Equal("(6.33)  M term / V term   =  0.14", f.lbl_res_3.Text)
    End Sub
    <Fact>
    Public Sub HydrostaticPressureSwitchesToTheHydroChecks()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        Assert.Equal("0.62", f.lbl_res_9.Text)
        Dim h As Object = Norsok004_2013.My.MyProject.Forms.frmHydroData
        h.txtHydroPresUnfact.Text = "500"
        h.txtLoadFactor.Text = "1.2"
        Click(h, "cmdApply_Click")
        Assert.Equal(DialogResult.OK, h.DialogResult)   ' ends ShowDialog (Hide left frmMain disabled under Mono)
        ' 600 kPa factored: fp.Sd = 0.6 x 508 / (2 x 12.5) = 12.19 MPa; no rings, l = 10 m:
        ' fhe = fh = 111.89 MPa (6.19-6.21), gM = 1.15 -> (6.15) fp.Sd / fh.Rd = 0.13
        Assert.Equal("6.3.9.2 Axial compression and bending", f.lbl_res_4.Text)
        Assert.Equal(" Hydrostatic, method A", f.lbl_res_5.Text)
        Assert.Equal("0.13", f.lbl_res_20.Text)
        ' end cap force pi D^2 / 4 x p = 121.61 kN
        Assert.Equal(121.61, Num(f.lbl_add_data_2), 2)
        Dim s As cSectionProperties = f.SectionObject.CopySection()   ' the same tube held in inches
        s.ConvertUnits("mm_in")
        f.SectionObject = s
        Assert.Equal(121.61, Num(f.lbl_add_data_2), 2)
        f.optHydro_1.Checked = True
        Assert.Equal("0.62", f.lbl_res_9.Text)
    End Sub

    <Fact>
    Public Sub ZeroCmFactorGivesTheCodesError()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        f.txtCHSinput_0.Text = "0"
        Assert.Contains("Cm(z,y) is  < 0   or > 1.0", f.lstErrors.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        Assert.Equal("", f.lbl_res_9.Text)
    End Sub

    <Fact>
    Public Sub SaveThenOpenRestoresInputsAndResult()
        Dim fname As String = Path.Combine(Path.GetTempPath(), "member014_test.txt")
        Dim f As frmMain = MainWithCHS(273, 10)
        f.GetType().GetProperty("m_MruList", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, New cMruList("NORSOK_N004_test", "frmMainMRU", f.mnuFileM, 5), Nothing)
        Loads(f, "15000", "500", "30", "20")
        f.txtInput_6.Text = "20" : f.txtShearVy.Text = "30" : f.txtLcrT.Text = "4000"
        ' (6.14) Mt.Rd = 2 Ip fy / (D sqrt3 gM) = 2 x 1.4308e8 x 355 / (273 x 1.732 x 1.15) = 186.8 kNm; 20/186.8
        Assert.Equal("0.11", f.lbl_res_24.Text)
        CallPrivate(f, "SaveData", fname)
        Click(f, "cmdReset_Click")
        Assert.Equal("", f.txtInput_6.Text & f.txtShearVy.Text & f.txtLcrT.Text)
        Assert.NotEqual("0.11", f.lbl_res_24.Text)
        CallPrivate(f, "m_MruList_OpenFile", fname)
        Assert.Equal(500, Val(f.txtInput_7.Text))
        Assert.Equal(15000, Val(f.txtInput_4.Text))
        Assert.Equal("1.56", f.lbl_res_9.Text)
        Assert.Equal(515.75, Num(f.lblSecRd_2), 1)
        Assert.Equal("0.11", f.lbl_res_24.Text)
        Assert.Equal(30, Val(f.txtShearVy.Text))
        Assert.Equal(4000, Val(f.txtLcrT.Text))
        Click(f, "cmdReset_Click")
        File.Delete(fname)
    End Sub

    <Fact>
    Public Sub RunFileRestoresTheSavedFy()
        Dim fname As String = Path.Combine(Path.GetTempPath(), "run014_test.txt")
        Dim f As frmMain = MainWithCHS(273, 10)
        Loads(f, "15000", "500", "30", "20")
        Dim run As Object = Member(f, "mCrun")
        run.SaveInputData(fname)
        SetField(run, "mFy", 0.0)
        run.RestoreInputData(fname)
        File.Delete(fname)
        ' the ninth line after the section block is "Fy     = 355"
        Assert.Equal(355.0, CDbl(Member(run, "mFy")))
    End Sub

    <Fact>
    Public Sub RhsFilterListsTheBoxSectionsOfTheUkTable()
        Dim f As frmMain = MainWithCHS(273, 10)
        f.Combo_sect.Text = "British"
        Click(f, "cmdShape_RHS_Click")
        Assert.Equal(8, f.lstSections.Items.Count)
        Assert.All(f.lstSections.Items.Cast(Of String)(), Sub(id) Assert.Equal("[]", SectionByID(Trim(id)).Shape))
        f.lstSections.SelectedItem = "RHS 200x100x8 "
        f.txtInput_11.Text = "1.13"   ' C1 as Load sets it; the EN 1993-1-1 run stops on C1 <= 0.5
        Loads(f, "3000", "0", "0", "0")
        f.txtInput_3.Text = "3000"
        f.txtShearVy.Text = "100"
        ' rolled RHS 6.2.6(3): Av.y = A b/(b + h) = 4480 x 100/300 = 1493.3; Vy.Rd = 1493.3 x 355/sqrt3/1.15 = 266.2 kN
        Assert.Equal(266.15, Num(f.lblSecRd_9), 1)
        Assert.Equal("0.38", f.lblVy_IR.Text)
        f.txtShearVy.Text = ""
    End Sub

    <Fact>
    Public Sub CalculationDetailsPrintPageAndWordCarryTheCheck()
        Dim f As frmMain = MainWithCHS(508, 12.5)
        Loads(f, "10000", "2000", "200", "0")
        Click(f, "cmdViewCalcData_Click")
        Dim details As frmCodeData = Application.OpenForms.OfType(Of frmCodeData)().Last()
        Assert.Contains("Nc.Rd =5068.62", details.txtData.Text)
        details.Close()

        AnswerCalcSheetData(GetType(General1))
        Using bmp As New System.Drawing.Bitmap(827, 1169)
            Dim e As System.Drawing.Printing.PrintPageEventArgs = BitmapPage(bmp)
            CallPrivate(Member(f, "mCrun"), "Print_Output", Nothing, e)
            Assert.False(e.HasMorePages)
        End Using

        Dim run As Object = Member(f, "mCrun")
        run.PrintOutputWord()
        Dim doc As String = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Document*.rtf").OrderBy(Function(x) File.GetLastWriteTime(x)).Last()
        Assert.Contains("Code check to NORSOK N-004", File.ReadAllText(doc))
        File.Delete(doc)
    End Sub
End Class
