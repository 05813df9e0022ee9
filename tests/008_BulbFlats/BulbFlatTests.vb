Imports System.Drawing
Imports System.IO
Imports BulbFlats

''' <summary>
''' frmBulbFlat behind its trial check: the form is created (not shown, so Load and its check don't run),
''' the shipped table is loaded as Load does, and the inputs are typed into the boxes.
''' Hand values: web h*t, block (c-r)*2r, half-circle pi*r^2/2, 12 degree flank triangle
''' (c-r+r*tan12)*(bw-2r)/2 and the EN 1993-1-5 effective plate 2*rho*s/2 (k = 4, psi = 1), by parallel axes.
''' </summary>
Public Class BulbFlatTests
    Private Function NewForm() As frmBulbFlat
        Assert.True(File.Exists("Sect_BulbFlats.dat"))  ' a missing table would open a file dialog
        Dim f As New frmBulbFlat
        Read_Input_File("Sect_BulbFlats.dat", f.dlgOpen, False)
        LoadSectionsListbox(f.lstSections)
        f.opt1993.Checked = True  ' the plate method Load sets
        Return f
    End Function

    Private Sub Check(ByVal f As frmBulbFlat, ByVal id As String, ByVal tp As String, ByVal centres As String, ByVal fyPlate As String, ByVal fyBF As String, ByVal le As String, ByVal m As String, ByVal v As String, ByVal ratHole As String)
        f.txtPlateThickness.Text = tp : f.txtBFcentres.Text = centres
        f.txtPlateFy.Text = fyPlate : f.txtBF_Fy.Text = fyBF
        f.txtLe.Text = le : f.txtMxx.Text = m : f.txtVshear.Text = v : f.txtRatHole.Text = ratHole
        f.lstSections.SelectedIndex = f.lstSections.Items.IndexOf(id)
    End Sub

    <Fact>
    Public Sub HP200x10WithPositiveMomentPasses()
        Using f As frmBulbFlat = NewForm()
            Check(f, "HP 200x10", "12", "600", "355", "355", "", "50", "100", "")
            ' lambda_p = 600/12/(28.4*0.8136*2) = 1.0819, rho = 0.7364, plate 441.8 x 12
            Assert.Equal(441.8, f.SectionObject.PlateWidthEffective, 1)
            Assert.Equal(7664.5, f.SectionObject.AreaComb, 1)       ' 2000 + 160 + 100.5 + 102.9 + 5301.6
            Assert.Equal(32.487, f.SectionObject.IxxComb / 1000000.0, 3)
            ' Wel,min at the bulb = I/169.15 = 192062; 50e6/(355*192062)
            Assert.Equal(0.7333, Member(f, "mIRmax"), 4)
            Assert.Equal(0.293, Member(f, "mIRv"), 4)               ' 100e3/(10*(200-33.5)*355/sqrt 3)
            Assert.Equal(0.0, Member(f, "mIR_LTB"))                  ' bulb in tension
            Assert.Equal("0.73", f.lblProp4.Text)
            Assert.Equal(Color.Lime, f.lblPassFail1.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub HP300x12WithNegativeMomentFailsBendingAndLTB()
        Using f As frmBulbFlat = NewForm()
            Check(f, "HP 300x12", "10", "700", "275", "355", "3000", "-300", "250", "20")
            Assert.Equal(9131.1, f.SectionObject.AreaComb, 1)        ' plate 438.4 x 10 at fy 275
            Assert.Equal(120.555, f.SectionObject.IxxComb / 1000000.0, 3)
            Assert.Equal(1.4599, Member(f, "mIRmax"), 4)             ' 300e6/(355*578841)
            Assert.Equal(0.4654, Member(f, "mIRv"), 4)               ' 250e3/(12*(300-61.6-20)*204.96)
            ' DNV-RP-C201 7.5: tf = 35.84, Af = 1577, Aw = 3170, lambda_T = 0.915, fT = 271.6 MPa, fb = -518.3
            Assert.Equal(1.908, Member(f, "mIR_LTB"), 3)
            Assert.Equal("X", f.lblPassFail1.Text)
            Assert.Equal(Color.Red, f.lblPassFail3.BackColor)
            ' no load clears the LTB figure; a shear alone is still checked
            f.txtVshear.Text = "0" : f.txtMxx.Text = "0"
            Assert.Equal(" ", f.lblProp8.Text)
            f.txtVshear.Text = "600"
            Assert.Equal("1.12", f.lblProp7.Text)                   ' 600e3/(12*218.4*204.96)
            Assert.Equal("X", f.lblPassFail2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PlateFyBelowTheBulbsAndANegativeShearCountInTheRatios()
        Using f As frmBulbFlat = NewForm()
            Check(f, "HP 200x10", "6", "300", "235", "460", "", "70", "-500", "")
            Assert.Equal(1.0109, Member(f, "mIRmax"), 4)             ' top of plate 70e6/(235*294662); bulb 0.928
            Assert.Equal("X", f.lblPassFail1.Text)
            Assert.Equal(1.1307, Member(f, "mIRv"), 4)               ' 500e3/(10*(200-33.5)*460/sqrt 3)
            Assert.Equal("X", f.lblPassFail2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PlateWithoutCentresGivesTheErrorAndNoCheck()
        Using f As frmBulbFlat = NewForm()
            Check(f, "HP 200x10", "12", "", "355", "355", "", "50", "100", "")
            Assert.Equal("Enter bulb flat centres", f.lblError.Text)
            Assert.Equal(0.0, Member(f, "mIRmax"))
            Assert.Equal("", f.lblProp4.Text)
            Assert.Equal("", f.lblPassFail1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CalcSheetDialogEndsWithItsResultAndKeepsTheData()
        ' Under Mono a dialog ended by Hide leaves its owner disabled: Print and Cancel set DialogResult.
        Using d As New frmCalcSheetData
            d.Show()
            Click(d, "Cmd_cancel_Click")
            Assert.Equal(DialogResult.Cancel, d.DialogResult)
            Assert.True(d.PrintCancelled)
            Click(d, "cmd_print_Click")
            Assert.Equal(DialogResult.OK, d.DialogResult)
            Assert.False(d.PrintCancelled)
            Assert.False(d.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub PrintPageDrawsTheCalcSheet()
        Using f As frmBulbFlat = NewForm()
            Check(f, "HP 200x10", "12", "600", "355", "355", "", "50", "100", "")
            AnswerCalcSheetData(GetType(BulbFlats.General1))
            Using bmp As New Bitmap(827, 1169)
                Dim e As Printing.PrintPageEventArgs = BitmapPage(bmp)
                f.Print_Output(f, e)
                Assert.False(e.HasMorePages)
                Dim ink As Integer = 0
                For y As Integer = 170 To 900 Step 3
                    For x As Integer = 40 To 800 Step 3
                        If bmp.GetPixel(x, y).ToArgb() <> 0 AndAlso bmp.GetPixel(x, y).GetBrightness() < 0.5 Then ink += 1
                    Next
                Next
                Assert.True(ink > 500, "body drawn: " & ink)
            End Using
        End Using
    End Sub
End Class
