Imports System.Drawing
Imports System.IO
Imports ApiAiscWSD

''' <summary>
''' API RP2A-WSD 21st ed. (2000) 4.3.1 on the opening screen, and 4.3.4 on the load-transfer screen.
''' Hand values: beta = d/D, gamma = D/2T, tau = t/T, Fyc = min(Fy, 2/3 Fu); Qq, Qu from Tables
''' 4.3.1-1 and -2; Qf = 1 - lambda gamma A^2; Vpa = Qq Qf Fyc / (0.6 gamma); Pa = Qu Qf Fyc T^2 / (1.7 sin theta).
''' </summary>
Public Class ApiPunchWSDTests

    Private Shared Sub SetInputs(ByVal f As Object, ByVal ParamArray pairs() As Object)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Member(f, "txtInput_" & pairs(i)).Text = CStr(pairs(i + 1))
        Next
    End Sub

    Private Shared Function Num(ByVal f As Object, ByVal name As String) As Double
        Return Val(Member(f, name).Text)
    End Function

    ' chord 914 x 25, Fy 345, Fu 450 (Fyc = 300); brace 508 x 12.7 at 45 deg, gap 50
    Private Shared Sub SetGeometry(ByVal f As Object)
        SetInputs(f, 0, 914, 1, 25, 2, 345, 3, 450, 7, 508, 8, 12.7, 13, 45, 14, 50, 15, 1)
    End Sub

    <Fact>
    Public Sub TYJointWithChordStressesGivesHandValues()
        Using f As New frmApiPunchWSD_2000
            SetGeometry(f)
            ' chord -2000 kN, 300 / 100 kNm; brace -1500 kN, 50 / 30 kNm
            SetInputs(f, 4, -2000, 5, 300, 6, 100, 10, -1500, 11, 50, 12, 30)
            ' Qq = 1.1 + 0.2/0.5558 = 1.460; Qu = 3.4 + 19 x 0.5558 = 13.960
            Assert.Equal(1.46, Num(f, "Lbl_q_0"), 3)
            Assert.Equal(13.96, Num(f, "lblmQuax"), 3)
            ' chord fa = -28.64, fb = 20.94 N/mm2: A = 35.48 / 180 = 0.1971, Qf = 1 - 0.030 x 18.28 x A^2
            Assert.Equal(0.979, Num(f, "Lbl_q_3"), 3)
            Assert.Equal(0.985, Num(f, "Lbl_q_5"), 3)
            ' Vp = 0.508 x 75.90 x sin 45 = 27.27; Vpa = 1.460 x 0.979 x 300 / (0.6 x 18.28) = 39.08
            Assert.Equal(27.27, Num(f, "lbl_vp_0"), 2)
            Assert.Equal(39.08, Num(f, "lbl_cap_0"), 2)
            ' in-plane Vpa = 4.925 x 0.968 x 300 / 10.97 = 130.4, capped at 0.4 Fyc = 120
            Assert.Equal(120.0, Num(f, "lbl_cap_1"), 2)
            ' Pa = 13.96 x 0.979 x 300 x 625 / (1.7 x 0.7071) / 1000 = 2131.1 kN
            Assert.Equal(2131.1, Num(f, "lbl_cap_3"), 1)
            Assert.Equal(856.7, Num(f, "lbl_cap_4"), 1)
            ' 4.3.1-3b: 0.698 + (2/pi) asin(sqrt(0.063^2 + 0.065^2)) = 0.755
            Assert.Equal(0.755, Num(f, "lblIR2"), 3)
            Assert.Equal(0.76, Num(f, "lblIR4"), 3)
            Assert.Equal("", Member(f, "lblPass_Fail_3").Text)
        End Using
    End Sub

    <Fact>
    Public Sub XJointInCompressionUsesQbetaAndFails()
        Using f As New frmApiPunchWSD_2000
            Member(f, "optJoint_2").Checked = True
            ' chord 610 x 20, Fy 355, Fu 490 (Fyc = 326.67); brace 457 x 12.5 at 90 deg, -1200 kN
            SetInputs(f, 0, 610, 1, 20, 2, 355, 3, 490, 7, 457, 8, 12.5, 13, 90, 15, 1, 10, -1200)
            ' beta = 0.7492 > 0.6: Qbeta = 0.3 / (0.7492 x (1 - 0.833 x 0.7492)) = 1.0652
            ' Qu = (3.4 + 13 beta) Qbeta = 13.996; Qq = (0.75 + 0.2/beta) Qbeta = 1.083
            Assert.Equal(13.996, Num(f, "lblmQuax"), 3)
            Assert.Equal(1.083, Num(f, "Lbl_q_0"), 3)
            Assert.Equal(1.0, Num(f, "Lbl_q_3"), 3)
            ' Pa = 13.996 x 326.67 x 400 / 1.7 / 1000 = 1075.8; 1200 / 1075.8 = 1.115
            Assert.Equal(1075.8, Num(f, "lbl_cap_3"), 1)
            Assert.Equal(1.115, Num(f, "lblIR4"), 3)
            ' Vp = 0.625 x 68.75 = 42.97 over Vpa = 1.083 x 326.67 / 9.15 = 38.67
            Assert.Equal(1.111, Num(f, "lblIR2"), 3)
            Assert.Equal("X", Member(f, "lblPass_Fail_1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub KJointUsesTheGapFactor()
        Using f As New frmApiPunchWSD_2000
            Member(f, "optJoint_0").Checked = True
            SetGeometry(f)
            SetInputs(f, 10, 1000)
            ' gamma = 18.28 <= 20: Qg = 1.8 - 0.1 x 50 / 25 = 1.6; Qu = 13.960 x 1.6 = 22.336
            Assert.Equal("Qg = 1.600", Member(f, "Lbl_q_7").Text)
            Assert.Equal(22.336, Num(f, "lblmQuax"), 3)
            ' Pa = 22.336 x 300 x 625 / (1.7 x 0.7071) / 1000 = 3484.0
            Assert.Equal(3484.0, Num(f, "lbl_cap_3"), 1)
        End Using
    End Sub

    <Fact>
    Public Sub MissingChordGivesTheErrorAndNoResults()
        Using f As New frmApiPunchWSD_2000
            SetGeometry(f)
            SetInputs(f, 1, 0)
            Assert.Equal("Chord data incomplete", Member(f, "lblerror").Text)
            Assert.Equal("", Member(f, "lblmQuax").Text)
        End Using
    End Sub

    ''' <summary>The opening screen's default instance, set up as the X joint above, and the load-transfer screen opened from its menu.</summary>
    Private Shared Function OpenLoadTransfer() As frmApiPunchWSD_3_2000
        Dim main As frmApiPunchWSD_2000 = Global.ApiAiscWSD.My.MyProject.Forms.frmApiPunchWSD_2000
        main.optJoint_2.Checked = True
        SetInputs(main, 0, 610, 1, 20, 2, 355, 3, 490, 7, 457, 8, 12.5, 13, 90, 15, 1.33, 10, -1200)
        Click(main, "mnuXchord_Click")
        Return Global.ApiAiscWSD.My.MyProject.Forms.frmApiPunchWSD_3_2000
    End Function

    <Fact>
    Public Sub LoadTransferUses1aBelowAnd1bAbove2point5D()
        Dim x As frmApiPunchWSD_3_2000 = OpenLoadTransfer()
        Try
            ' nominal chord T = 20 copied into the T box; Qu = 13.996 (as the opening screen shows it), Qf = 1, theta = 90,
            ' Fmin = min(355, 2/3 x 490 = 326.67) = 326.67, factor 1.33
            Assert.Equal("20", x.txt_Tchord.Text)
            Assert.Equal("Chord diameter = 610", x.lbl_D.Text)
            x.txt_Tcan.Text = "30"
            x.txt_P.Text = "3000"
            x.txt_L.Text = "1000"
            ' P1 = 13.996 x 326.67 x 20^2 / 1.7 / 1000 = 1075.77; P2 (Tc = 30) = 2420.48
            Assert.Equal("P1 = 1,075.77", x.lbl_P_out_0.Text)
            Assert.Equal("P2 = 2,420.48", x.lbl_P_out_1.Text)
            ' L = 1000 < 2.5 D = 1525 (4.3.4-1a): Pa = (1075.77 + 1000 x 1344.71 / 1525) x 1.33 = 2603.54;
            ' 3000 / 2603.54 = 1.15 fails
            Assert.Equal("P allow = 2,603.54", x.lbl_P_out_2.Text)
            Assert.Equal("4.3.4-1a", x.lbl_text_2.Text)
            Assert.Equal("P applied  /  P allow = 1.15", x.lbl_P_out_3.Text)
            Assert.Equal("X", x.lbl_pass_fail.Text)
            Assert.Equal("", x.lbl_warning.Text)
            ' L = 2000 > 1525 (4.3.4-1b): Pa = 2420.48 x 1.33 = 3219.24; 3000 / 3219.24 = 0.93 passes
            x.txt_L.Text = "2000"
            Assert.Equal("P allow = 3,219.24", x.lbl_P_out_2.Text)
            Assert.Equal("4.3.4-1b", x.lbl_text_2.Text)
            Assert.Equal("P applied  /  P allow = 0.93", x.lbl_P_out_3.Text)
            Assert.Equal("", x.lbl_pass_fail.Text)
            ' opening screen amended to Fy 300 (< 326.67, now governs), X form opened again from the menu:
            ' P1 = 13.996 x 300 x 400 / 1.7 / 1000 = 987.95
            Dim main As frmApiPunchWSD_2000 = Global.ApiAiscWSD.My.MyProject.Forms.frmApiPunchWSD_2000
            SetInputs(main, 2, 300)
            Click(main, "mnuXchord_Click")
            Assert.Equal("P1 = 987.95", x.lbl_P_out_0.Text)
            ' a can thickness of 0 gives the form's error
            x.txt_Tcan.Text = "0"
            Assert.Equal("No chord thickness Tc", x.lbl_error.Text)
        Finally
            x.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LoadTransferPrintPageDrawsBelowTheOpeningScreensSection()
        Dim x As frmApiPunchWSD_3_2000 = OpenLoadTransfer()
        Try
            x.txt_Tcan.Text = "30" : x.txt_P.Text = "1500" : x.txt_L.Text = "1000"
            AnswerCalcSheetData(GetType(General1))
            Dim main As frmApiPunchWSD_2000 = Global.ApiAiscWSD.My.MyProject.Forms.frmApiPunchWSD_2000
            ' the opening screen's section alone, as the load-transfer screen calls it, returns where it stopped
            Dim yEnd As Single
            main.lblPrintingFromXchord.Text = "T"
            main.Print_Output(yEnd, BitmapPage(New Bitmap(827, 1169)))
            main.lblPrintingFromXchord.Text = ""
            Assert.InRange(yEnd, 500.0F, 900.0F)

            Using bmp As New Bitmap(827, 1169)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                End Using
                Dim e = BitmapPage(bmp)
                CallPrivate(x, "print_output", x, e)
                e.Graphics.Dispose()
                Assert.Equal("", main.lblPrintingFromXchord.Text)
                Assert.False(e.Cancel)
                ' the clause 4.3.4 heading is drawn on the line where the opening screen stopped
                Assert.True(HasInk(bmp, CInt(yEnd), CInt(yEnd) + 14))
            End Using
        Finally
            x.Close()
        End Try
    End Sub

    Private Shared Function HasInk(ByVal bmp As Bitmap, ByVal y0 As Integer, ByVal y1 As Integer) As Boolean
        For y As Integer = y0 To y1
            For xx As Integer = 0 To bmp.Width - 1
                If bmp.GetPixel(xx, y).R < 128 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub LoadTransferWordExportWritesBothSectionsToTheDocument()
        Dim x As frmApiPunchWSD_3_2000 = OpenLoadTransfer()
        Dim said As New StringWriter
        Dim console0 As TextWriter = Console.Out
        Try
            x.txt_Tcan.Text = "30" : x.txt_P.Text = "1500" : x.txt_L.Text = "1000"
            Console.SetOut(said)
            Click(x, "mnuPrintMSWord_Click")
        Finally
            Console.SetOut(console0)
            x.Close()
        End Try
        ' the Word stand-in says where it wrote the document
        Dim path As String = said.ToString().Split(New String() {" written to "}, StringSplitOptions.None)(1).Trim()
        Try
            Dim rtf As String = File.ReadAllText(path)
            Assert.Contains("4.3.1 Simple tubular joints", rtf)
            Assert.Contains("Clause 4.3.4. Load Transfer Across Chord.", rtf)
            Assert.Contains("P(1)     = 1075.77", rtf)
            Assert.True(rtf.IndexOf("4.3.1 Simple") < rtf.IndexOf("Clause 4.3.4"))
        Finally
            File.Delete(path)
        End Try
    End Sub
End Class
