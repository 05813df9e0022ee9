Imports System.Reflection
Imports HoistBSEN1993_6

Public Class FileAndPrintTests
    ' The recent-files list Load creates, under a key of the tests' own.
    Private Shared Function WithMruList(ByVal f As frmMain) As frmMain
        Dim mru As New cMruList("BSEN1993_6_Tests", "frmMainMRU", Member(f, "mnuFileM"), 5)
        f.GetType().GetProperty("m_MruList", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, mru, Nothing)
        Return f
    End Function

    Private Shared Function Governing(ByVal f As frmMain) As Double
        Return Math.Max(CDbl(Member(f, "mIR_7_5_1")), CDbl(Member(f, "mIRflangeSpan")))
    End Function

    <Fact>
    Public Sub SavedCaseReopensWithTheSameInputsAndResults()
        Dim file As String = IO.Path.GetTempFileName()
        Dim ratio As Double
        Using f = WithMruList(RunwayBeamTests.NewCase("UB 406x178x60 ", "optSpanCantilever"))
            ratio = Governing(f)
            CallPrivate(f, "SaveData", file)
        End Using
        Using g = WithMruList(RunwayBeamTests.NewCase("UB 203x133x25 ", "optSpanSimple"))
            CallPrivate(g, "RestoreData", file)
            Assert.Equal("UB 406x178x60", Member(g, "mS").UserDescription)
            Assert.True(CBool(Member(g, "optSpanCantilever").Checked))
            Assert.Equal("1000", Member(g, "txtSpan2").Text)
            Assert.Equal(ratio, Governing(g), 9)
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub RecentFilesListTheNewestFirstKeepFiveAndReopen()
        Dim files As New List(Of String)
        Using f = WithMruList(RunwayBeamTests.NewCase("UB 406x178x60 ", "optSpanSimple"))
            For i As Integer = 1 To 6
                files.Add(IO.Path.GetTempFileName())
                CallPrivate(f, "SaveData", files(i - 1))
                Member(f, "m_MruList").Add(files(i - 1))
            Next
        End Using
        Using g = WithMruList(RunwayBeamTests.NewCase("UB 203x133x25 ", "optSpanSimple"))
            Dim menu As ToolStripMenuItem = Member(g, "mnuFileM")
            Dim recent = menu.DropDownItems.OfType(Of ToolStripItem).Where(Function(m) TypeOf m.Tag Is String).ToList()
            Assert.Equal(5, recent.Count)
            Assert.Equal(files(5), recent(0).Tag)
            Assert.DoesNotContain(recent, Function(m) CStr(m.Tag) = files(0))
            CallPrivate(Member(g, "m_MruList"), "Item_Click", recent(0), EventArgs.Empty)
            Assert.Equal("UB 406x178x60", Member(g, "mS").UserDescription)
        End Using
        files.ForEach(Sub(x) IO.File.Delete(x))
    End Sub

    <Fact>
    Public Sub UserSectionSentBackIsChecked()
        Using f = RunwayBeamTests.NewCase("UB 203x133x25 ", "optSpanSimple")
            Using u As New frmUserSection
                CallPrivate(u, "frmUserSection_Load", u, EventArgs.Empty)
                u.CallingObject = f
                u.txtIn_1.Text = "453.4" : u.txtIn_2.Text = "189.9" : u.txtIn_3.Text = "12.7" : u.txtIn_4.Text = "8.5"
                u.cboPreviousSections.Text = "Plated 453x190"
                Click(u, "cmdFinished_1_Click")
            End Using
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
            Using bmp As New System.Drawing.Bitmap(827, 1169)
                Dim e = BitmapPage(bmp)
                CallPrivate(f, "Print_Output", f, e)
                Assert.False(e.HasMorePages)
                ' the results block below the header is drawn
                Dim dark As Integer = 0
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
