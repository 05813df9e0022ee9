Imports AISC_360_16_10

Public Class MemberCheckTests
    ''' <summary>
    ''' frmMain as Load leaves it behind the licence check, set to US units, 360-16, LRFD, the
    ''' American table and the given section and grade.
    ''' </summary>
    Friend Shared Function Setup(ByVal f As frmMain, ByVal section As String, ByVal grade As String) As frmMain
        CallPrivate(f, "frmMain_Load", f, EventArgs.Empty)
        Member(f, "optUnits_0").Checked = True
        Member(f, "optSpec_1").Checked = True
        Member(f, "optDesign_0").Checked = True
        Member(f, "Combo_sect").SelectedItem = "American"
        Member(f, "lstSteel").SelectedItem = grade
        Dim lst As ListBox = Member(f, "lstSections")
        lst.SelectedIndex = lst.FindString(section)
        Return f
    End Function

    Friend Shared Sub Type(ByVal f As Form, ParamArray boxValue() As String)
        For i As Integer = 0 To boxValue.Length - 1 Step 2
            Member(f, boxValue(i)).Text = boxValue(i + 1)
        Next
    End Sub

    ' W 12x50 (table, mm -> in): A 14.600, Ix 391.01, Iy 56.30, Zx 71.886, J 1.7101, Cw 1880.0,
    ' d 12.201, tf 0.6417; Sx = Ix/(d/2) = 64.095, rx 5.175, ry 1.9637. Fy 50, Lc = Lb = 180 in.
    '  E3: Fey = pi^2 E/(180/1.9637)^2 = 34.065 ksi (Fez 79.95 does not govern),
    '      Fcr = 0.658^(50/34.065) x 50 = 27.050, Pc = 0.9 x 27.050 x 14.600 = 355.44 kip
    '  F2: Lp = 1.76 ry sqrt(E/Fy) = 83.24 in, rts 2.2530, ho 11.559, Lr = 286.71 in;
    '      Mn = Mp - (Mp - 0.7 Fy Sx)(180 - 83.24)/(286.71 - 83.24) = 2951.8 kip-in, Mc = 221.39 kip-ft
    '  B1 = 1/(1 - 200/Pe1x), Pe1x = pi^2 E Ix/180^2 = 3454.1 kip: 1.0615
    '  H1-1a: 200/355.44 + 8/9 x 1.0615 x 100/221.39 = 0.9889
    <Fact>
    Public Sub WSectionUnderCompressionAndMajorBendingGivesHandH1Ratio()
        Using f = Setup(New frmMain, "W 12x50", "A992")
            Assert.Equal("W 12x50 ", Member(f, "lblsection").Text)
            Assert.Equal(309.9, CType(f.SectionObject, cSectionProperties).Depth, 3)
            Type(f, "txtInput_3", "15", "txtInput_4", "15", "txtInput_5", "15", "txt_KzL", "15", "txtInput_7", "200", "txtInput_8", "100")
            Dim c As cAISC2016 = f.CodeCheckObject
            Assert.Equal(355.44, c.Pc, 1)
            Assert.Equal(221.39, c.Mcx / 12, 1)
            Assert.Equal("F2-2 inelastic LTB", c.FlexEqnX)
            Assert.Equal(1.0615, c.B1_x, 4)
            Assert.Equal("H1-1a", Member(f, "lblCodeCheck_18").Text)
            Assert.Equal("0.989", Member(f, "lblCodeCheck_21").Text)
            Assert.Equal("Pass", Member(f, "lblPass_Fail_4").Text)

            ' ASD: Pn/1.67 = 394.93/1.67 = 236.48 kip, Mn/1.67 = 147.30 kip-ft
            Member(f, "optDesign_1").Checked = True
            c = f.CodeCheckObject
            Assert.Equal(236.48, c.Pc, 1)
            Assert.Equal(147.3, c.Mcx / 12, 1)
        End Using
    End Sub

    ' Switching to SI converts what is typed: 15 ft = 4.572 m, 200 kip = 889.6 kN,
    ' 100 kip-ft = 135.58 kNm (the factors of cCodeUnitConvert: 1 kip = 4.448 kN); the check is the same member, so Pc shows 355.44 x 4.4482 = 1581.1 kN.
    <Fact>
    Public Sub UnitsSwitchConvertsTheInputsAndKeepsTheResult()
        Using f = Setup(New frmMain, "W 12x50", "A992")
            Type(f, "txtInput_3", "15", "txtInput_4", "15", "txtInput_5", "15", "txt_KzL", "15", "txtInput_7", "200", "txtInput_8", "100")
            Member(f, "optUnits_1").Checked = True
            Assert.Equal("4.572", Member(f, "txtInput_4").Text)
            Assert.Equal(889.6, Val(Member(f, "txtInput_7").Text), 2)
            Assert.Equal("135.58", Member(f, "txtInput_8").Text)
            Assert.Equal(1581.1, Val(Member(f, "lblCodeCheck_1").Text), 0)
            Assert.Equal("345 MPa", Member(f, "lbl_Fy").Text)
            Member(f, "optUnits_0").Checked = True
            Assert.Equal("15", Member(f, "txtInput_4").Text)
        End Using
    End Sub

    ' W 14x22 at Lc = 48 in, Fy 50: h = d - 2(tf + r) = 12.228 in, h/tw = 53.18 (slender web).
    '  Fe = Fey = 134.01, Fcr = 0.658^(50/134.01) x 50 = 42.771 ksi
    '  360-16 E7: Fel = (1.31 x 35.88/53.18)^2 x 50 = 39.06, be = h (1 - 0.18 sqrt(Fel/Fcr)) sqrt(Fel/Fcr)
    '             = 9.676 in, Ae = 6.490 - (12.228 - 9.676) x 0.2299 = 5.903, Pc = 0.9 x 42.771 x 5.903 = 227.24
    '  360-10 E7: f = Fcr, be = 1.92 t sqrt(E/f)(1 - 0.34/(h/t) sqrt(E/f)) = 9.581, Qa = 0.9063,
    '             Fcr = 0.658^(0.9063 x 50/134.01) x 0.9063 x 50 = 39.333, Pc = 0.9 x 39.333 x 6.490 = 229.74
    <Fact>
    Public Sub SlenderWebColumnDiffersBetweenTheEditions()
        Using f = Setup(New frmMain, "W 14x22", "A992")
            Type(f, "txtInput_3", "4", "txtInput_4", "4", "txtInput_5", "4", "txt_KzL", "4", "txtInput_7", "100")
            Assert.Equal(227.24, CType(f.CodeCheckObject, cAISC2016).Pc, 1)
            Assert.Equal("Lc.z  col z-z (E4.)", Member(f, "lbl_KzL").Text)
            Member(f, "optSpec_2").Checked = True
            Assert.Equal(229.74, CType(f.CodeCheckObject, cAISC2016).Pc, 1)
            Assert.Equal("Kz.L  col LTB (E4.)", Member(f, "lbl_KzL").Text)
        End Using
    End Sub

    ' Round HSS 219.1 x 8.2 mm (8.626 x 0.3228 in, D/t 26.72, A 8.4212), A500 Gr C Fy 46, L 120 in,
    ' Pr 50 kip, Tr 30 kip-ft.
    '  H3-1: Fcr = min(0.6 Fy, max(1.23E/(sqrt(L/D)(D/t)^1.25), 0.60E/(D/t)^1.5)) = 27.6 ksi,
    '        C = pi (D - t)^2 t/2 = 34.961 in3, Tc = 0.9 x 27.6 x 34.961 = 868.4 kip-in = 72.37 kip-ft
    '  E3: Pc = 311.62 kip. Tr = 0.41 Tc > 0.2 Tc, so H3-6: 50/311.62 + (360/868.4)^2 = 0.3323
    <Fact>
    Public Sub RoundHssUnderAxialAndTorsionGivesHandH3Values()
        Using f = Setup(New frmMain, "W 12x50", "A992")
            Type(f, "txtInput_3", "10", "txtInput_4", "10", "txtInput_5", "10", "txtInput_7", "50", "txtMz_Torsion", "30")
            Dim s As New cSectionProperties
            s.ID = "CHS 219.1x8.2"
            s.SetDimensionsByShape("O", 219.1, 0, 0, 0, 0, 8.2)
            f.SectionObject = s
            Assert.Equal("CHS 219.1x8.2", Member(f, "lblsection").Text)
            Member(f, "lstSteel").SelectedItem = "A500 Gr C"
            Assert.True(Member(f, "txtMz_Torsion").Enabled)
            Member(f, "txtMz_Torsion").Text = "30"
            Dim c As cAISC2016 = f.CodeCheckObject
            Assert.Equal(72.37, c.Tc / 12, 1)
            Assert.Equal(311.62, c.Pc, 1)
            Assert.Equal("H3-6", c.CodeCheckEquation)
            Assert.Equal(0.3323, c.irTotal, 3)
        End Using
    End Sub

    ' The calc sheet: header answered beforehand, one page with the check's equations in it; Word gets the same lines.
    <Fact>
    Public Sub PrintPageDrawsTheCalcSheetOnOnePage()
        Using f = Setup(New frmMain, "W 12x50", "A992")
            Type(f, "txtInput_7", "200", "txtInput_8", "100")
            AnswerCalcSheetData(GetType(General1))
            Using bmp As New Drawing.Bitmap(827, 1169)
                Dim e = BitmapPage(bmp)
                CallPrivate(f, "PrintPage", f, e)
                Assert.False(e.HasMorePages)
            End Using
            Dim lines As List(Of String) = CallPrivate(f, "ReportLines")
            Assert.Contains(lines, Function(l) l.StartsWith("H1-1"))

            ' the same sheet to Word: the stand-in says where it wrote the document
            Dim said As New IO.StringWriter, console0 As IO.TextWriter = Console.Out
            Try
                Console.SetOut(said)
                Click(f, "mnuPrintWord_Click")
            Finally
                Console.SetOut(console0)
            End Try
            Dim path As String = said.ToString().Split(New String() {" written to "}, StringSplitOptions.None)(1).Trim()
            Try
                Assert.Contains("H1-1a:", IO.File.ReadAllText(path))
            Finally
                IO.File.Delete(path)
            End Try
        End Using
    End Sub

    ' A welded I 24 x 12 in (tf 1, tw 0.5) built from frmMain on the US screen, Fy 50, compact, short:
    '  Zx = 2 x 12 x 1 x 11.5 + 0.5 x 22^2 / 4 = 336.5 in3, Mc = 0.9 x 50 x 336.5 = 15143 kip-in = 1261.9 kip-ft
    <Fact>
    Public Sub UserSectionBuiltOnTheUsScreenIsReadInInches()
        Using f = Setup(New frmMain, "W 12x50", "A992")
            Type(f, "txtInput_3", "1", "txtInput_4", "1", "txtInput_5", "1", "txt_KzL", "1")
            Click(f, "cmdUserSection_Click")
            Dim u As frmUserSection = Application.OpenForms.OfType(Of frmUserSection).Last()
            u.txtIn_1.Text = "24" : u.txtIn_2.Text = "12" : u.txtIn_3.Text = "1" : u.txtIn_4.Text = "0.5"
            u.cboPreviousSections.Text = "Welded 24x12"
            Click(u, "cmdFinished_1_Click")
            u.Close()
            Assert.Equal(1261.9, CType(f.CodeCheckObject, cAISC2016).Mcx / 12, 1)
        End Using
    End Sub
End Class
