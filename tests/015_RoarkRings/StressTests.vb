Imports RoarkRings

Public Class StressTests
    <Fact>
    Public Sub VonMisesInTheFlangeTubularFollowsTheHandFormula()
        Dim App = RoarkTests.AppForms
        A_2D = False
        no_points = 4 : step_phase = Math.PI / 2
        gcRing = New cRingStiffener With {.StiffenerShape = "13b", .OuterRadius = 100, .OuterFlangeWidth = 50, .OuterFlangeThickness = 10, .WebHeight = 40, .WebThickness = 10}
        gcRing.Calculate()
        f_axbo_ = {100, 0, -100, 50, 0, 0}                  ' f1 at 0, 90, 180, 270 deg
        LoadformSectionStresses()
        Dim v As frm_vonmises = App.frm_vonmises
        v.opt_Outer.Checked = True
        ' Tube R = 100, T = 10: A = pi (100^2 - 90^2) = 5969.03 mm2.
        ' Fx = 298.4513 kN (compression +ve) gives f2 = -298451.3/5969.03 = -50 MPa at every point;
        ' Mx = 11.34115 kNm gives f3 = 11.34115E6/(5969.03 x 95) = 20 MPa
        v.txt_input0.Text = "0"
        v.txt_input1.Text = "298.4513"
        v.txt_input4.Text = "11.34115"
        Click(v, "cmd_enter_Click")
        ' von Mises = sqrt(f1^2 - f1 f2 + f2^2 + 3 f3^2): f1 = 100: sqrt(10000 + 5000 + 2500 + 1200) = 136.75
        ' (the largest); f1 = -100: sqrt(10000 - 5000 + 2500 + 1200) = 93.27
        Assert.Equal("136.75", v.grdVonMisesResults.Rows(0).Cells(4).Value)
        Assert.Equal("-50.00", v.grdVonMisesResults.Rows(0).Cells(2).Value)
        Assert.Equal("20.00", v.grdVonMisesResults.Rows(0).Cells(3).Value)
        Assert.Equal("136.75", v.lbl_max_f_vm.Text)

        ' Calc sheet: the summary page (with the ring sketch), then the table
        App.frm_geometry.Pic_draw.Image = New Bitmap(20, 20)
        AnswerCalcSheetData(GetType(General1))
        Using bmp As New Bitmap(827, 1169)
            Dim e = BitmapPage(bmp)
            CallPrivate(v, "PrintOutput", v, e)
            Assert.True(e.HasMorePages)
        End Using
        ' To Word (the stand-in writes an RTF file in the documents folder)
        Dim docs As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If docs = "" Then docs = IO.Path.GetTempPath()
        Dim before As Date = Now.AddSeconds(-1)
        CallPrivate(v, "mPrintOutputWord")
        Dim doc As String = IO.Directory.GetFiles(docs, "Document*.rtf").Where(Function(x) IO.File.GetLastWriteTime(x) >= before).OrderBy(Function(x) IO.File.GetLastWriteTime(x)).Last()
        Assert.Contains("Maximum stress  (MPa) = 136.75", IO.File.ReadAllText(doc))
        IO.File.Delete(doc)

        ' 2-D ring: row i is node i, at (i-1) x 90 deg. My = 13.50492 kNm gives M R/I =
        ' 13.50492E6 x 100 / 2.700984E7 = 50 MPa, compression (-50) at 90 deg (node 2, row 1)
        A_2D = True
        v.txt_input1.Text = "0" : v.txt_input4.Text = "0" : v.txt_input5.Text = "13.50492"
        Click(v, "cmd_enter_Click")
        Assert.Equal(" 90", v.grdVonMisesResults.Rows(1).Cells(0).Value)
        Assert.Equal("-50.00", v.grdVonMisesResults.Rows(1).Cells(2).Value)
        A_2D = False
        v.Close()
    End Sub

    <Fact>
    Public Sub RingStressMaximaAreTheExtremesOfTheFaceStresses()
        Dim App = RoarkTests.AppForms
        A_2D = False
        no_points = 72 : step_phase = 2 * Math.PI / 72
        gcRing = New cRingStiffener With {.StiffenerShape = "1", .WebHeight = 20, .WebThickness = 10, .OuterRadius = 1010}
        gcRing.Calculate()
        comb_ = New Double(,) {{0, 0, 0, 0, 0, 0, 0}, {0, 1, 2, 10, Math.PI / 2, 0, 0}}
        RoarkAnalysis()
        ' Under the loads (90 deg) N = 0, M = WR/pi = 3.1831 kNm: the inner face is in tension,
        ' f = k_i M c/I = k_i x 3.1831E6 x 10 / 6666.7 = k_i x 4774.6 MPa
        Assert.Equal(gcRing.k_in * 3183098.9 * 10 / (10 * 20 ^ 3 / 12), f_axbi_(18), 0)
        Dim r As frm_RingStresses = App.frm_RingStresses
        r.Show()
        Dim fi As Double() = f_axbi_.Take(72).ToArray(), fo As Double() = f_axbo_.Take(72).ToArray()
        Assert.Equal("Inner face: max " & Format(fi.Max, "0.00") & ", min " & Format(fi.Min, "0.00") & " MPa", r.lblInner.Text)
        Assert.Equal("Outer face: max " & Format(fo.Max, "0.00") & ", min " & Format(fo.Min, "0.00") & " MPa", r.lblOuter.Text)
        Assert.Equal(72, r.grdStresses.Rows.Count)
        r.Close()
    End Sub

    <Fact>
    Public Sub BatchOfTwoLoadFilesWritesTwoReports()
        Dim files() As String = {IO.Path.GetTempFileName(), IO.Path.GetTempFileName()}
        Dim section As String = IO.Path.GetTempFileName()
        no_points = 72 : step_phase = 2 * Math.PI / 72
        Using f = StartTests.OpenMain()
            StartTests.AddCase(f, "img_roark0", "10", "90", "0")   ' case 2 pair at +/-90
            CallPrivate(f, "loads_save", files(0))
            StartTests.AddCase(f, "img_roark6", "5", "", "0")      ' plus case 20
            CallPrivate(f, "loads_save", files(1))
        End Using
        gcRing = New cRingStiffener With {.StiffenerShape = "1", .WebHeight = 20, .WebThickness = 10, .OuterRadius = 1010}
        SectionSave(section)
        gcRing = New cRingStiffener
        Using b As New frmBatchMode
            b.Show()
            b.lstFiles.Items.AddRange(files)
            b.txtSection.Text = section
            Click(b, "cmdRun_Click")
            Assert.EndsWith("2 report(s) written." & vbCrLf, b.txtLog.Text)
        End Using
        ' The first file alone is Roark's case 1 on R = 1 m: M = 10 x 1/pi = 3.183 kNm
        Assert.Contains("Maximum moment (kNm) = 3.183", IO.File.ReadAllText(files(0) & ".rtf"))
        Assert.True(IO.File.Exists(files(1) & ".rtf"))
        For Each x As String In {files(0), files(1), files(0) & ".rtf", files(1) & ".rtf", section}
            IO.File.Delete(x)
        Next
    End Sub
End Class
