Imports RoarkRings

Public Class TwoDTests
    <Fact>
    Public Sub RingHeldAtTheBottomUnderATopLoadMatchesRoarkAndIsSymmetric()
        Dim App = RoarkTests.AppForms
        App.frm_plots = Nothing
        Using f = StartTests.OpenMain()
            f.txt_degrees.Text = "5"                         ' 72 nodes, node i at (i-1) x 5 deg
            f.SSTab1.SelectedIndex = 2
            CallPrivate(f, "SSTab1_SelectedIndexChanged", f, EventArgs.Empty)
            Assert.True(A_2D)
            StartTests.AddCase(f, "img_2D2", "10", "", "0")  ' case 92: W = 10 kN down at the top
            CallPrivate(f, "cmd_to_geometry_Click")
        End Using
        RoarkTests.TypeSection(App.frm_section, "1", "", "", "20", "10", "", "", "1010")
        Click(App.frm_section, "cmd_to_analysis_Click")
        Dim c As frm_calc_forces = App.frm_calc_forces
        Assert.Equal(73, c.lst_nodes.Items.Count)
        c.lst_nodes.SetSelected(37, True)                    ' node 37, at 180 deg, fixed
        Click(c, "cmdAnalyse_Click")
        Assert.False(c.lbl_warn.Visible, c.lbl_warn.Text)
        ' Roark case 1 (W held by an equal W opposite), R = 1 m: M under the load = WR/pi =
        ' 3.183 kNm, at 90 deg -WR(1/2 - 1/pi) = -1.817 kNm; 72 straight members are within 1%
        Assert.Equal(3.183, moment_tot(1), 1)
        Assert.InRange(moment_tot(1), 3.15, 3.22)
        Assert.InRange(moment_tot(19), -1.84, -1.79)
        For k As Integer = 1 To 35
            Assert.Equal(moment_tot(1 + k), moment_tot(73 - k), 4)
            ' deflections up to 1100 mm (a slender ring); the form's single-precision pi places
            ' the nodes a little off true symmetry
            Assert.InRange(Math.Abs(delta_y(1 + k) - delta_y(73 - k)), 0, 0.01)
            Assert.InRange(Math.Abs(delta_x(1 + k) + delta_x(73 - k)), 0, 0.01)
        Next k
        Assert.True(delta_y(1) < 0)                          ' the top moves down
        App.frm_deflections.Show()
        Assert.Equal(72, App.frm_deflections.grdDeflections.Rows.Count)
        App.frm_deflections.Close()
        App.frm_plots.Close()
    End Sub

    <Fact>
    Public Sub OnePinnedSupportIsRefusedAndDeletingTheOnlyCaseLeavesNothingToAnalyse()
        Dim App = RoarkTests.AppForms
        Using f = StartTests.OpenMain()
            f.txt_degrees.Text = "5"
            f.SSTab1.SelectedIndex = 2
            CallPrivate(f, "SSTab1_SelectedIndexChanged", f, EventArgs.Empty)
            StartTests.AddCase(f, "img_2D1", "20", "", "0")  ' case 91
            Click(f, "cmdLoadCaseDelete_Click")
            Assert.Equal(0, UBound(comb_, 1))                ' cmd_to_geometry finds no case
            Assert.Equal(0S, array_count)
            StartTests.AddCase(f, "img_2D1", "20", "", "0")
            CallPrivate(f, "cmd_to_geometry_Click")
        End Using
        RoarkTests.TypeSection(App.frm_section, "1", "", "", "20", "10", "", "", "1010")
        Click(App.frm_section, "cmd_to_analysis_Click")
        Dim c As frm_calc_forces = App.frm_calc_forces
        c.lst_nodes.SetSelected(37, True)
        c.cboSupport.SelectedIndex = 0                       ' pinned
        Click(c, "cmdAnalyse_Click")
        Assert.True(c.lbl_warn.Visible)
        Assert.Equal("Select a second support node or fixed supports: on one pin the ring can turn.", c.lbl_warn.Text)
        c.cboSupport.SelectedIndex = 1
    End Sub

    <Fact>
    Public Sub SavedSectionReopensWithTheSameDimensions()
        Dim file As String = IO.Path.GetTempFileName()
        Using f As New frm_section
            f.Show()
            RoarkTests.TypeSection(f, "15", "200", "20", "180", "10", "15", "120", "1000")
            SectionSave(file)
        End Using
        Using g As New frm_section
            g.Show()
            CallPrivate(g, "SectionRestore", file)
            Assert.Equal("15", gSectionShape)
            Assert.Equal({"200", "20", "180", "10", "15", "120", "1000"}, Enumerable.Range(0, 7).Select(Function(i) CType(Member(g, "txt_sect" & i), TextBox).Text).ToArray())
            Assert.Equal(1000.0, gcRing.OuterRadius)
            Assert.Equal(120.0, gcRing.InnerFlangeWidth)
            Assert.Equal(15.0, gcRing.InnerFlangeThickness)
        End Using
        IO.File.Delete(file)
    End Sub

    ' Shape 15 with an inner flange, then shape 13b (none): the cleared inner flange boxes leave
    ' no inner flange in the ring, so the von Mises screen finds none.
    <Fact>
    Public Sub ShapeWithoutAnInnerFlangeDropsTheOneTypedBefore()
        Using f As New frm_section
            f.Show()
            RoarkTests.TypeSection(f, "15", "200", "20", "180", "10", "15", "120", "1000")
            RoarkTests.TypeSection(f, "13b", "200", "20", "180", "10", "", "", "")
            Assert.Equal(0.0, gcRing.InnerFlangeWidth)
            Assert.Equal(0.0, gcRing.InnerFlangeThickness)
        End Using
    End Sub

    ' A recent-list entry whose file has gone: nothing is read and nothing is thrown.
    <Fact>
    Public Sub MissingSectionFileIsSkipped()
        Using f As New frm_section
            f.Show()
            CallPrivate(f, "SectionRestore", IO.Path.Combine(IO.Path.GetTempPath(), "no such section file.txt"))
            Assert.Equal("15", gSectionShape)
        End Using
    End Sub
End Class
