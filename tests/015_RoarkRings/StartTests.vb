Imports System.Reflection
Imports RoarkRings

Public Class StartTests
    ''' <summary>
    ''' frm_Main as its Load leaves it, less Main (the licence check, which refuses here) and the
    ''' usage record: an empty load collection, its pi, the grid's columns, Roark mode.
    ''' </summary>
    Friend Shared Function OpenMain() As frm_Main
        Dim f As New frm_Main
        Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        GetType(frm_Main).GetField("mcolRoarkLoads", flags).SetValue(f, New Collection)
        GetType(frm_Main).GetField("mPi", flags).SetValue(f, CSng(3.1415927))
        CallPrivate(f, "SetupgrdLoading")
        A_2D = False
        ReDim comb_(0, 6)
        array_count = 0
        Return f
    End Function

    ''' <summary>Clicks a case picture, types the inputs and adds the case.</summary>
    Friend Shared Sub AddCase(ByVal f As frm_Main, ByVal picture As String, ByVal W As String, ByVal theta As String, ByVal phase As String)
        Click(f, picture & "_Click")
        f.txt_W.Text = W
        If theta <> "" Then f.txt_theta.Text = theta
        f.txt_phase.Text = phase
        Click(f, "Cmd_add_Click")
    End Sub

    <Fact>
    Public Sub AddingTwoCasesBuildsCombArrayOfExactlyTwoRowsAndThePicture()
        Using f = OpenMain()
            AddCase(f, "img_roark0", "10", "60", "0")     ' case 2
            AddCase(f, "img_roark6", "5", "", "90")       ' case 20
            Assert.Equal(2, UBound(comb_, 1))
            Assert.Equal(2S, array_count)
            Assert.Equal(2.0, comb_(1, 2))
            Assert.Equal(10.0, comb_(1, 3))
            Assert.Equal(Math.PI / 3, comb_(1, 4), 6)
            Assert.Equal(20.0, comb_(2, 2))
            Assert.Equal(Math.PI / 2, comb_(2, 6), 6)
            Assert.Equal(2, f.grdloading.Rows.Count)
            Assert.Equal("20", f.grdloading.Rows(1).Cells(0).Value)
            Assert.NotNull(f.Pic_comb.Image)
            Assert.True(f.cmd_to_geometry.Enabled)
            f.grdloading.Rows(0).Cells(1).Value = "ten"              ' edited to text, emptied, no value
            f.grdloading.Rows(1).Cells(3).Value = DBNull.Value
            f.grdloading.Rows(1).Cells(4).Value = Nothing
            CallPrivate(f, "grdloading_CellEndEdit", f.grdloading, New DataGridViewCellEventArgs(1, 0))
            Assert.Equal(0.0, comb_(1, 3))
            Assert.Equal(5.0, comb_(2, 3))
            Assert.Equal(0.0, comb_(2, 6))
        End Using
    End Sub

    <Fact>
    Public Sub ThetaOutsideTheCaseRangeIsRefusedWithTheFormsMessage()
        Using f = OpenMain()
            Click(f, "img_roark2_Click")                  ' case 8: 90 <= theta <= 180; hides the warning
            f.Controls.Remove(f.lbl_warn)                 ' the form is not shown: the label alone says if it shows
            f.txt_theta.Text = "45"
            Assert.Equal("90 <= Theta <= 180", f.lbl_warn.Text)
            Assert.True(f.lbl_warn.Visible)
            f.txt_theta.Text = "120"
            Assert.Equal("", f.lbl_warn.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LoadsSavedAndReopenedGiveTheSameCombination()
        Dim file As String = IO.Path.GetTempFileName()
        Using f = OpenMain()
            AddCase(f, "img_roark0", "10", "60", "0")
            AddCase(f, "img_roark4", "4", "30", "45")     ' case 18
            AddCase(f, "img_roark6", "5", "", "90")
            CallPrivate(f, "loads_save", file)
        End Using
        Dim saved(,) As Double = comb_.Clone
        Using g = OpenMain()
            AddCase(g, "img_roark1", "1", "45", "0")      ' one case only: the file holds three
            CallPrivate(g, "LoadsRestoreByCollection", file)
            Assert.Equal(3, g.grdloading.Rows.Count)
            Assert.Equal(3S, array_count)
            For i As Integer = 1 To 3
                For j As Integer = 1 To 6
                    Assert.Equal(saved(i, j), comb_(i, j), 6)
                Next j
            Next i
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub SaddleStressFollowsRoarks12_7()
        Using f As New frmSaddle
            f.Show()
            f.txtInput_0.Text = "1000"
            f.txtInput_1.Text = "10"
            f.txtInput_2.Text = "100"
            f.txtInput_3.Text = "120"
            ' D/t = 100 (not over 100): k = 0.03 - 0.00017 (120 - 90) = 0.0249;
            ' fmax = k P/t^2 ln(R/t) = 0.0249 x 100000 / 100 x ln(50) = 24.9 x 3.91202 = 97.41 MPa
            Assert.Equal("Maximum stress = 97.4 MPa", f.lblResult.Text)
            f.txtInput_0.Text = "1010"
            ' D/t = 101: k = 0.02 - 0.00012 x 30 = 0.0164; 16.4 x ln(50.5) = 16.4 x 3.92197 = 64.32
            Assert.Equal("Maximum stress = 64.3 MPa", f.lblResult.Text)

            AnswerCalcSheetData(GetType(General1))
            Using bmp As New Bitmap(827, 1169)
                Dim e = BitmapPage(bmp)
                CallPrivate(f, "PrintNET", f, e)
                Assert.False(e.HasMorePages)
            End Using
        End Using
    End Sub
End Class
