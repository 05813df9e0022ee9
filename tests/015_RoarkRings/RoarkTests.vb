Imports RoarkRings

Public Class RoarkTests
    ''' <summary>The program's own default form instances (frm_geometry.Show and the like).</summary>
    Friend Shared ReadOnly Property AppForms As RoarkRings.My.MyProject.MyForms
        Get
            Return RoarkRings.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Types a section into the section screen: shape picture, then the boxes txt_sect0..6 (blank: left).</summary>
    Friend Shared Sub TypeSection(ByVal f As frm_section, ByVal shape As String, ParamArray dims() As String)
        ' frm_geometry is a frm_section: its handlers are frm_section's own
        GetType(frm_section).GetMethod("Pic_sec_" & shape & "_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f, EventArgs.Empty})
        For i As Integer = 0 To 6
            If dims(i) <> "" Then CType(Member(f, "txt_sect" & i), TextBox).Text = dims(i)
        Next i
    End Sub

    <Fact>
    Public Sub DiametralRadialLoadsGiveRoarksCase1Moments()
        Using f = StartTests.OpenMain()
            f.txt_degrees.Text = "5"                        ' 72 points
            StartTests.AddCase(f, "img_roark0", "10", "90", "0")   ' case 2: W inward at +/-90 deg
            CallPrivate(f, "cmd_to_geometry_Click")
        End Using
        AppForms.frm_plots = Nothing
        Dim g As frm_geometry = AppForms.frm_geometry
        ' Slab 20 deep, outer radius 1010 mm: radius to the centroid R = 1000 mm
        TypeSection(g, "1", "", "", "20", "10", "", "", "1010")
        Assert.Equal("1000.0", g.lbl_ring_rad.Text)
        Click(g, "cmdAnalyse_Click")
        ' Roark case 1 (W = 10 kN, R = 1 m): M under the loads = WR/pi = 3.1831 kNm,
        ' M at 90 deg from them = -WR(1/2 - 1/pi) = -1.8169 kNm; hoop force there -W/2 = -5 kN
        Assert.Equal(3.1831, moment_tot(18), 3)
        Assert.Equal(-1.8169, moment_tot(0), 3)
        Assert.Equal(-5.0, axial_tot(0), 3)
        Assert.Equal(3.1831, Max_moment_kNm, 3)
        Assert.Equal("3.183", AppForms.frm_plots.lbl_moment.Text)
        AppForms.frm_view_mom.Show()
        Assert.Equal(72, AppForms.frm_view_mom.grdForces.Rows.Count)
        Assert.Equal("3.183", AppForms.frm_view_mom.grdForces.Rows(18).Cells(1).Value)
        AppForms.frm_view_mom.Close()
        AppForms.frm_plots.Close()
        g.Close()
    End Sub

    <Fact>
    Public Sub CaseAddedToItselfAtPhase180MatchesTheSymmetricCase()
        no_points = 72 : step_phase = 2 * Math.PI / 72
        gcRing = New cRingStiffener With {.StiffenerShape = "1", .WebHeight = 20, .WebThickness = 10, .OuterRadius = 1010}
        gcRing.Calculate()
        ' One radial W at 90 deg held by shear flow, twice, 180 deg apart: the flows cancel
        comb_ = New Double(,) {{0, 0, 0, 0, 0, 0, 0}, {0, 1, 420, 10, Math.PI / 2, 0, 0}, {0, 2, 420, 10, Math.PI / 2, 0, Math.PI}}
        RoarkAnalysis()
        Dim M() As Double = moment_tot.Clone, N() As Double = axial_tot.Clone, V() As Double = shear_tot.Clone
        comb_ = New Double(,) {{0, 0, 0, 0, 0, 0, 0}, {0, 1, 2, 10, Math.PI / 2, 0, 0}}
        RoarkAnalysis()
        For i As Integer = 0 To 71
            Assert.Equal(moment_tot(i), M(i), 6)
            Assert.Equal(axial_tot(i), N(i), 6)
            Assert.Equal(shear_tot(i), V(i), 6)
        Next i
        ' One load held by shear flow is symmetric about its line: M at 90 - 35 = M at 90 + 35 deg
        comb_ = New Double(,) {{0, 0, 0, 0, 0, 0, 0}, {0, 1, 420, 10, Math.PI / 2, 0, 0}}
        RoarkAnalysis()
        Assert.Equal(moment_tot(18 - 7), moment_tot(18 + 7), 6)
    End Sub

    <Fact>
    Public Sub TRingSectionPropertiesAndCurvedBeamFactors()
        Using f As New frm_section
            f.Show()
            ' Outer flange 200 x 20 at R_out = 1000, web 180 x 10, no inner flange:
            ' A = 4000 + 1800 = 5800; R = (4000 x 990 + 1800 x 890)/5800 = 958.97 mm;
            ' I = 200x20^3/12 + 4000x31.03^2 + 10x180^3/12 + 1800x68.97^2 = 17.407E6 mm4
            TypeSection(f, "13b", "200", "20", "180", "10", "", "", "1000")
            Assert.Equal("5800.0", f.lbl_sect_area.Text)
            Assert.Equal("959.0", f.lbl_ring_rad.Text)
            Assert.Equal("17.407", f.lbl_sect_I.Text)
            ' Slab, depth 100 from r = 50 to 150: R/c = 100/50 = 2. Winkler: rn = 100/ln 3 = 91.024,
            ' e = 8.976; k_i = [(91.024-50)/(A e 50)]/(50x12/(b 100^3)) = 1.523 and
            ' k_o = [(150-91.024)/(A e 150)]/(same) = 0.730, as Roark's curved-beam table (rectangle, R/c = 2)
            TypeSection(f, "1", "", "", "100", "10", "", "", "150")
            Assert.Equal("2.00", f.lbl_Rc.Text)
            Assert.Equal("1.523", f.lbl_k_in.Text)
            Assert.Equal("0.730", f.lbl_k_out.Text)
        End Using
    End Sub
End Class
