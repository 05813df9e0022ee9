Imports System.Drawing
Imports StiffenedPlateC201

''' <summary>
''' Case: plate 12 mm at 600 mm, HP 200x10, Fy 355 / 355, span 2500 mm (lT = span), M1,Sd = -30 kNm
''' (bulb in compression), V = 100 kN, rat hole 20 mm. Hand values (DNV-RP-C201, gammaM 1.15):
''' lamda_p = 0.525 x 600/12 x sqrt(355/210000) = 1.0793, Cxs = (1.0793 - 0.22)/1.0793^2 = 0.7377,
''' se = 442.6 mm. With the table's HP 200x10 (A 2363, ybar 86.5, Ixx 9.071e6): A = 7674,
''' NA 169.2 from the bulb edge, Ixx = 32.50e6 mm4, Wel bulb = 192.1e3 mm3, fb bulb = -156.2 MPa.
''' 7.5.2 on the equivalent flange (tf 20.16, Af 564.5, Aw 1798, b 28, ef 9, hw 179.8, Iz 71.7e3):
''' fET = 313.2 MPa, lamda_T = 1.065, fT = 225.0 MPa, ratio 156.2 / (225.0/1.15) = 0.798 (governs;
''' bulb stress 0.506, shear 100 / 261.1 = 0.383).
''' </summary>
Public Class C201Tests

    Private Function LoadedForm() As frmC201
        Dim f As New frmC201
        Assert.True(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frmC201).Assembly.Location), "Sect_BulbFlats.dat")))
        CallPrivate(f, "frmC201_Load", f, EventArgs.Empty)
        Dim lst As ListBox = Member(f, "lstSections")
        lst.SelectedIndex = lst.Items.IndexOf("HP 200x10")
        Dim inputs As String(,) = {{"txtPlateThickness", "12"}, {"txtBFcentres", "600"}, {"txtPlateFy", "355"}, {"txtBF_Fy", "355"},
                                   {"txtSpan", "2500"}, {"txtM1", "-30"}, {"txtVshear", "100"}, {"txtRatHole", "20"}}
        For i As Integer = 0 To inputs.GetUpperBound(0)
            Member(f, inputs(i, 0)).Text = inputs(i, 1)
        Next
        Return f
    End Function

    <Fact>
    Public Sub CheckGivesHandC201Values()
        Using f As frmC201 = LoadedForm()
            Assert.Equal("", Member(f, "lblError").Text)
            Assert.Equal("443", Member(f, "lblProp2").Text)
            Assert.Equal(32.5, CDbl(Member(f, "lblProp3").Text), 2)
            Assert.Equal(0.798, CDbl(Member(f, "mIR_T")), 3)
            Assert.Equal("0.51", Member(f, "lblCodeOut1").Text)
            Assert.Equal("0.38", Member(f, "lblCodeOut2").Text)
            Assert.Equal("0.80", Member(f, "lblCodeOut3").Text)
            Assert.Equal(Color.Lime, Member(f, "lblPassFail3").BackColor)
            Member(f, "txtVshear").Text = "-100"                    ' a shear of either sign counts by its size
            Assert.Equal("0.38", Member(f, "lblCodeOut2").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ZeroSpanIsRefused()
        Using f As frmC201 = LoadedForm()
            Member(f, "txtSpan").Text = "0"
            Assert.Equal("Enter the span l", Member(f, "lblError").Text)
            Assert.Equal("", Member(f, "lblCodeOut3").Text)
        End Using
    End Sub

    <Fact>
    Public Sub LongerLtLowersTorsionalBucklingStrength()
        Using f As frmC201 = LoadedForm()
            Member(f, "txt_Lt").Text = "1250"
            Dim fTshort As Double = Member(f, "mfT")
            Member(f, "txt_Lt").Text = "2500"
            Assert.Equal(253.0, fTshort, 1)
            Assert.Equal(225.0, CDbl(Member(f, "mfT")), 1)
        End Using
    End Sub

    <Fact>
    Public Sub BulbInTensionHasNoTorsionalBucklingRatio()
        Using f As frmC201 = LoadedForm()
            Member(f, "txtM1").Text = "30"
            Assert.Equal("0.00", Member(f, "lblCodeOut3").Text)
            Assert.Equal("0.51", Member(f, "lblCodeOut1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ViewCalculationsShowsTheDetails()
        Using f As frmC201 = LoadedForm()
            Click(f, "cmdViewCalcs_Click")
            Dim d As frmCodeData = Application.OpenForms.OfType(Of frmCodeData)().Last()
            Assert.Contains("fT = 225.0 MPa", d.txtData.Text)
            Assert.Contains("Effective width se (DNV-RP-C201 7.3) = 442.6", d.txtData.Text)
            d.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PrintPageDrawsTheSheet()
        Using f As frmC201 = LoadedForm(), bmp As New Bitmap(827, 1169)
            AnswerCalcSheetData(GetType(General1))
            Dim e As Printing.PrintPageEventArgs = BitmapPage(bmp)
            e.Graphics.Clear(Color.White)
            f.Print_Output(f, e)
            Assert.False(e.HasMorePages)
            ' Dark pixels in the header box and in the body below it (the section and the check).
            Assert.True(DarkRows(bmp, 20, 150) > 0)
            Assert.True(DarkRows(bmp, 400, 800) > 20)
        End Using
    End Sub

    Private Function DarkRows(ByVal bmp As Bitmap, ByVal y0 As Integer, ByVal y1 As Integer) As Integer
        Dim n As Integer = 0
        For y As Integer = y0 To y1
            For x As Integer = 40 To 800 Step 2
                If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then n += 1 : Exit For
            Next
        Next
        Return n
    End Function
End Class
