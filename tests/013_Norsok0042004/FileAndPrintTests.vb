Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Norsok004_2004

''' <summary>
''' frmMain's outputs behind the licence check: save and open, the NAD settings and the printed
''' calculation sheet, on the UB case of MemberCheckTests.
''' </summary>
Public Class FileAndPrintTests

    Private Shared Function UBCase() As frmMain
        ' This is the case MemberCheckTests checks by hand: three lengths of 4000 mm, N.Ed 200 kN
        ' and My.Ed 150 kNm, giving 0.78 and 0.85. MainWith returns the default frmMain instance,
        ' so every test here works on the same form.
        Dim f As frmMain = MemberCheckTests.MainWith("British", "UB 406x178x60", 1, "S275")
        f.txtInput_3.Text = "4000" : f.txtInput_4.Text = "4000" : f.txtInput_5.Text = "4000"
        f.txtInput_7.Text = "200" : f.txtInput_8.Text = "150"
        Return f
    End Function

    ''' <summary>True when text drawn in font at x matches, pixel for pixel, a line of the page.</summary>
    Private Shared Function Drawn(ByVal page As Bitmap, ByVal text As String, ByVal font As Font, ByVal x As Single) As Boolean
        ' The probe is as wide as the page and one row taller than the font's line height rounded
        ' up.
        Dim h As Integer = CInt(Math.Ceiling(font.GetHeight())) + 1
        Using probe As New Bitmap(page.Width, h)
            Using g As Graphics = Graphics.FromImage(probe)
                g.DrawString(text, font, Brushes.Black, x, 0)
            End Using
            Dim ink As New List(Of Point)
            For py As Integer = 0 To h - 1
                ' Ink is every pixel of the probe that drawing touched, from x rightward, where
                ' the text starts.
                For px As Integer = CInt(x) To page.Width - 1
                    If probe.GetPixel(px, py).A > 0 Then ink.Add(New Point(px, py))
                Next
            Next
            ' The ink pattern slides down the page one row at a time. A row matches only when each
            ' inked pixel has exactly the probe's colour, so font, x and rendering must all agree.
            For y As Integer = 0 To page.Height - h
                If ink.All(Function(p) page.GetPixel(p.X, y + p.Y) = probe.GetPixel(p.X, p.Y)) Then Return True
            Next
        End Using
        Return False
    End Function

    <Fact>
    Public Sub PrintPageDrawsTheGoverningRatio()
        Dim f As frmMain = UBCase()
        AnswerCalcSheetData(GetType(General1))
        Using bmp As New Bitmap(827, 1169)
            Dim e As Printing.PrintPageEventArgs = BitmapPage(bmp)
            Member(f, "mCrun").Print_Output(Nothing, e)
            Assert.False(e.HasMorePages)
            Dim font10 As New Font("Courier New", 10, FontStyle.Regular)
            ' This is half-way across the margins. Width/10 is rounded by CInt before it is
            ' multiplied by five, so a width of 627 gives 63 x 5 = 315 past the left margin.
            Dim x5 As Single = e.MarginBounds.X + 5 * CInt(e.MarginBounds.Width / 10.0)
            ' (6.62) governs: 0.19 + 0.66 + 0.00 = 0.85 (MemberCheckTests)
            Assert.True(Drawn(bmp, "0.19 + 0.66 + 0.00 = 0.85", font10, x5))
            ' The same line with 0.86 must not match, which shows Drawn does not accept near
            ' misses.
            Assert.False(Drawn(bmp, "0.19 + 0.66 + 0.00 = 0.86", font10, x5))
        End Using
    End Sub
    <Fact>
    Public Sub SaveThenOpenReturnsTheSameCheck()
        Dim fname As String = Path.Combine(Path.GetTempPath(), "member013_test.txt")
        Dim f As frmMain = UBCase()
        ' The recent-files list is non-public, so it is set by reflection under a test key that is
        ' removed at the end.
        f.GetType().GetProperty("m_MruList", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, New cMruList("NORSOK_N004_test", "frmMainMRU", f.mnuFileM, 5), Nothing)
        f.txtInput_6.Text = "6.9"
        CallPrivate(f, "SaveData", fname)
        ' The inputs change after saving, and the check's ratio changes with them, so everything
        ' asserted after opening must come from the file.
        f.txtInput_7.Text = "100" : f.txtInput_4.Text = "2000" : f.txtInput_6.Text = "0"
        Assert.NotEqual("0.78", f.lbl_res_20.Text)
        ' the recent-files entry opens it again
        CallPrivate(f, "m_MruList_OpenFile", fname)
        Assert.Equal(200, Val(f.txtInput_7.Text))
        Assert.Equal(4000, Val(f.txtInput_4.Text))
        Assert.Equal("0.78", f.lbl_res_20.Text)
        Assert.Equal("0.85", f.lbl_res_25.Text)
        Assert.Equal(6.9, CDbl(Member(f, "mMtsd")))                     'Mt, which the tubular check reads
        f.txtInput_6.Text = ""
        File.Delete(fname)
        DeleteSetting("NORSOK_N004_test")
    End Sub

    <Fact>
    Public Sub NadGammaM1ReachesTheNextCheck()
        Dim f As frmMain = UBCase()
        ' Both settings are read first so that the Finally block can put them back.
        Dim stored As String = GetSetting("EC3_2005", "NAD", "GammaM1", "")
        Dim storedMj As String = GetSetting("EC3_2005", "NAD", "GammaMj", "1")
        Try
            Using nad As New frmNADSettings
                CallPrivate(nad, "frmNADSettings_Load", nad, EventArgs.Empty)
                nad.txtGammaM1.Text = "1.1"
                ' OK writes γM1 = 1.1 to the settings, and f's resistances change with it without
                ' any further input.
                Click(nad, "cmdOK_Click")
            End Using
            Assert.Equal("1.1", GetSetting("EC3_2005", "NAD", "GammaM1", ""))
            ' Mb.Rd = χLT Wpl fy/γM1 = 221.73/1.1 = 201.57; Nb.y.Rd = 2068.92/1.1 = 1880.84
            Assert.Equal(201.57, Val(Mid(f.lblSecRd_6.Text, 9)), 2)
            Assert.Equal(1880.84, Val(Mid(f.lblSecRd_2.Text, 9)), 2)
            ' the joint factor's default is written under GammaMj, the key it is read from
            DeleteSetting("EC3_2005", "NAD", "GammaMj")
            CallPrivate(f, "GetNADsettings")
            ' With the key deleted, GetNADsettings writes the default of 1 back under GammaMj.
            Assert.Equal("1", GetSetting("EC3_2005", "NAD", "GammaMj", ""))
        Finally
            f.GammaM1 = 1.0
            ' In a one-line If, every statement after Else up to the end of the line belongs to
            ' Else, so both keys are restored together. When nothing was stored, the whole
            ' EC3_2005 key is deleted.
            If stored = "" Then DeleteSetting("EC3_2005") Else SaveSetting("EC3_2005", "NAD", "GammaM1", stored) : SaveSetting("EC3_2005", "NAD", "GammaMj", storedMj)
        End Try
    End Sub
    <Fact>
    Public Sub CalculationDetailsAndWordCarryTheCheck()
        Dim f As frmMain = UBCase()
        Click(f, "cmdViewCalcData_Click")
        Dim details As frmCodeData = Application.OpenForms.OfType(Of frmCodeData)().Last()
        Assert.Contains("Mb.Rd = 221.73", details.txtData.Text)
        details.Close()
        AnswerCalcSheetData(GetType(General1))
        Click(f, "mnuPrintMSWord_Click")
        ' The Word output is taken to be the newest Document*.rtf in My Documents.
        Dim doc As String = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Document*.rtf").OrderBy(Function(x) File.GetLastWriteTime(x)).Last()
        Assert.Contains("BS EN 1993-1-1:2005", File.ReadAllText(doc))
        Assert.Contains("UB 406x178x60", File.ReadAllText(doc))
        File.Delete(doc)
    End Sub
End Class
