Imports System.Reflection
Imports HoistBSEN1993_6

Public Class FileAndPrintTests
    ' The recent-files list Load creates, under a key of the tests' own.
    Private Shared Function WithMruList(ByVal f As frmMain) As frmMain
        ' The list hangs its entries on the File menu and keeps at most five. m_MruList is a
        ' non-public property, so it is set by reflection.
        Dim mru As New cMruList("BSEN1993_6_Tests", "frmMainMRU", Member(f, "mnuFileM"), 5)
        f.GetType().GetProperty("m_MruList", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, mru, Nothing)
        Return f
    End Function

    Private Shared Function Governing(ByVal f As frmMain) As Double
        ' The governing ratio is the larger of the two interaction ratios, so a reopened case is
        ' compared on whichever of them decides the check.
        Return Math.Max(CDbl(Member(f, "mIR_7_5_1")), CDbl(Member(f, "mIRflangeSpan")))
    End Function

    <Fact>
    Public Sub SavedCaseReopensWithTheSameInputsAndResults()
        Dim file As String = IO.Path.GetTempFileName()
        Dim ratio As Double
        ' The case is saved from a cantilever with the 406 section and reopened into a simple span
        ' with the 203 section, so every asserted value has to come from the file.
        Using f = WithMruList(RunwayBeamTests.NewCase("UB 406x178x60 ", "optSpanCantilever"))
            ratio = Governing(f)
            CallPrivate(f, "SaveData", file)
        End Using
        Using g = WithMruList(RunwayBeamTests.NewCase("UB 203x133x25 ", "optSpanSimple"))
            ' The box is ticked before restoring, so an unticked box afterwards shows that
            ' RestoreData wrote the saved state over it.
            Member(g, "chkEndStop").Checked = True
            CallPrivate(g, "RestoreData", file)
            ' List items carry a trailing space, but the restored description has none.
            Assert.Equal("UB 406x178x60", Member(g, "mS").UserDescription)
            Assert.StartsWith("UB 406x178x60   b = ", Member(g, "lblSection").Text)
            Assert.False(CBool(Member(g, "chkEndStop").Checked))   ' saved with the end free
            Assert.True(CBool(Member(g, "optSpanCantilever").Checked))
            Assert.Equal("1000", Member(g, "txtSpan2").Text)
            ' To nine decimal places, the results recomputed after restoring must equal those from
            ' before saving.
            Assert.Equal(ratio, Governing(g), 9)
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub RecentFilesListTheNewestFirstKeepFiveAndReopen()
        Dim files As New List(Of String)
        Using f = WithMruList(RunwayBeamTests.NewCase("UB 406x178x60 ", "optSpanSimple"))
            ' Six files go into a list that keeps five, so the first file must drop off.
            For i As Integer = 1 To 6
                files.Add(IO.Path.GetTempFileName())
                CallPrivate(f, "SaveData", files(i - 1))
                Member(f, "m_MruList").Add(files(i - 1))
            Next
        End Using
        ' This is a fresh list under the same key, so its entries can only come from what the
        ' first list stored.
        Using g = WithMruList(RunwayBeamTests.NewCase("UB 203x133x25 ", "optSpanSimple"))
            Dim menu As ToolStripMenuItem = Member(g, "mnuFileM")
            ' Recent-file items are the menu entries whose Tag is a path string.
            Dim recent = menu.DropDownItems.OfType(Of ToolStripItem).Where(Function(m) TypeOf m.Tag Is String).ToList()
            Assert.Equal(5, recent.Count)
            ' The last file added heads the list.
            Assert.Equal(files(5), recent(0).Tag)
            Assert.DoesNotContain(recent, Function(m) CStr(m.Tag) = files(0))
            ' Clicking the newest entry opens it, so g takes back the 406 section that was saved
            ' from f.
            CallPrivate(Member(g, "m_MruList"), "Item_Click", recent(0), EventArgs.Empty)
            Assert.Equal("UB 406x178x60", Member(g, "mS").UserDescription)
        End Using
        files.ForEach(Sub(x) IO.File.Delete(x))
    End Sub

    <Fact>
    Public Sub UserSectionSentBackIsChecked()
        ' IPE 300 as plates (h 300, b 150, tf 10.7, tw 7.1, no fillets), fy 275, rolled, L 5000: class 1,
        ' Wpl,y = 150 x 10.7 x 289.3 + 7.1 x 278.6^2 / 4 = 602.1 cm3; Iz = 602.7 cm4,
        ' It = (2 x 150 x 10.7^3 + 289.3 x 7.1^3) / 3 = 15.70 cm4, Iw = 289.3^2 x Iz,flange / 2 = 0.1259 dm6;
        ' Mcr (C1 1.4, C2 -0.6, zg D/2) = 226.08 kNm; lambda_LT = 0.8558; h/b = 2.00 <= 2: curve b (0.34),
        ' Phi = 0.8521, chi_LT = 0.7858 (curve c would give 0.7287)
        Using u As New frmUserSection
            Using f = RunwayBeamTests.NewCase("UB 203x133x25 ", "optSpanSimple")
                ' Load is run by reflection because the form is never shown. CallingObject then
                ' names the form that the finished section is sent to.
                CallPrivate(u, "frmUserSection_Load", u, EventArgs.Empty)
                u.CallingObject = f
                u.txtIn_1.Text = "300" : u.txtIn_2.Text = "150" : u.txtIn_3.Text = "10.7" : u.txtIn_4.Text = "7.1"
                ' The combo text becomes the section's description on the main form.
                u.cboPreviousSections.Text = "IPE 300 plated"
                Click(u, "cmdFinished_1_Click")
                Assert.StartsWith("IPE 300 plated   tf = 10.7", Member(f, "lblSection").Text)
                ' Three decimals are enough to tell curve b's 0.7858 from curve c's 0.7287.
                Assert.Equal(0.7858, CDbl(Member(f, "mChiLT")), 3)
            End Using
        End Using
        Using f = RunwayBeamTests.NewCase("UB 203x133x25 ", "optSpanSimple")
            Using u As New frmUserSection
                CallPrivate(u, "frmUserSection_Load", u, EventArgs.Empty)
                u.CallingObject = f
                ' These are the table dimensions of UB 457x191x67, given as plates.
                u.txtIn_1.Text = "453.4" : u.txtIn_2.Text = "189.9" : u.txtIn_3.Text = "12.7" : u.txtIn_4.Text = "8.5"
                u.cboPreviousSections.Text = "Plated 453x190"
                Click(u, "cmdFinished_1_Click")
            End Using
            ' The dialog is already disposed at this point, so the section and its results have
            ' stayed with f.
            Assert.Equal("Plated 453x190", Member(f, "mS").UserDescription)
            ' the flange of UB 457x191x67: sigma_ox,Ed,ser = 358.21 N/mm2 as for the table section
            Assert.Equal(358.21, CDbl(Member(f, "mf_oxEdser")), 2)
            Assert.True(CDbl(Member(f, "mIR_LTB_Myy1")) > 0)
        End Using
    End Sub

    <Fact>
    Public Sub PrintPageDrawsOnePage()
        AnswerCalcSheetData(GetType(General1))
        Using f = RunwayBeamTests.NewCase("UB 457x191x67 ", "optSpanCantilever")
            ' 827 x 1169 pixels is A4 at 100 dots per inch.
            Using bmp As New System.Drawing.Bitmap(827, 1169)
                Dim e = BitmapPage(bmp)
                CallPrivate(f, "Print_Output", f, e)
                Assert.False(e.HasMorePages)
                ' the results block below the header is drawn
                Dim dark As Integer = 0
                ' Every fourth pixel of rows 400 to 1000 is sampled: 151 rows by 206 columns, or
                ' 31106 samples, of which more than 100 must be dark.
                For y As Integer = 400 To 1000 Step 4
                    For x As Integer = 0 To 820 Step 4
                        If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1
                    Next
                Next
                Assert.True(dark > 100)
            End Using
        End Using
    End Sub
End Class
