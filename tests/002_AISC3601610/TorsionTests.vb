Imports AISC_360_16_10

Public Class TorsionTests
    ''' <summary>frmTorsionDev opened and set: W 12x50, A992, US units, the case chosen in its list, span 20 ft, T 10 kip-ft at mid-span.</summary>
    Private Shared Function NewCase(ByVal loadCase As Integer, ByVal torque As String) As frmTorsionDev
        Dim t As New frmTorsionDev
        t.Show()
        Member(t, "optUnits_0").Checked = True
        Dim cbo As ComboBox = Member(t, "cboSections")
        cbo.SelectedIndex = cbo.FindString("W 12x50")
        Member(t, "lstSteelGrade").SelectedItem = "A992"
        Dim lsv As ListView = Member(t, "lsvLoadCases")
        lsv.Items(loadCase).Focused = True
        lsv.Items(loadCase).Selected = True
        MemberCheckTests.Type(t, "txtSpan", "20", "txtTorque", torque, "txtAlphaL", "0.5", "txt_Lb_LTB", "20")
        Click(t, "btnRunCheck_Click")
        Return t
    End Function

    ' W 12x50: J 1.7101 in4, Cw 1880.0 in6, GJ = 11200 J = 19153 kip-in2, a = sqrt(E Cw/GJ) = 53.353 in,
    ' L = 240 in, T = 120 kip-in at mid-span, pinned ends (DG9 case 3, a = 0.5), L/2a = 2.2492:
    '  theta(L/2) = T a/(2 GJ) (L/2a - tanh(L/2a)) = 0.16715 x (2.2492 - 0.97784) = 0.21246 rad
    '  theta''(L/2) = T/(2 GJ a) tanh(L/2a) = 5.7423E-5 /in; Wno = h bf/4 = 11.559 x 8.0787/4 = 23.346 in2
    '  sigma_w = E Wno theta'' = 29000 x 23.346 x 5.7423E-5 = 38.88 ksi
    '  at the support theta' = T/(2GJ)(1 - 1/cosh(L/2a)) = 2.4790E-3: tau_t = G tf theta' = 17.82 ksi
    <Fact>
    Public Sub Case3MidSpanTorqueGivesHandDG9Values()
        Using t = NewCase(3, "10")
            Dim dg As cTorsionDG9 = Member(t, "mDG")
            Assert.Equal(0.21246, dg.Theta(120, 0), 4)
            Dim sw, ttf, ttw, twf, tww As Double
            dg.Stresses(120, sw, ttf, ttw, twf, tww)
            Assert.Equal(38.88, sw, 1)
            dg.Stresses(0, sw, ttf, ttw, twf, tww)
            Assert.Equal(17.82, ttf, 1)
            ' the grid: 21 points, the highest ratio first in the top ten
            Dim res As DataGridView = Member(t, "dgvResults")
            Assert.Equal(21, res.Rows.Count)
            Assert.Equal("38.88", res.Rows(10).Cells(1).Value)
            Assert.Equal("10.000", CType(Member(t, "dgvTop10"), DataGridView).Rows(0).Cells(0).Value)
        End Using
    End Sub

    ' The twist equation is linear: 2.5 times the torque gives 2.5 times each stress (38.88 x 2.5 = 97.19).
    <Fact>
    Public Sub StressesScaleWithTheTorque()
        Using t = NewCase(3, "25")
            Dim res As DataGridView = Member(t, "dgvResults")
            Assert.Equal(97.19, Val(res.Rows(10).Cells(1).Value), 1)
            Assert.Equal("NG", res.Rows(10).Cells(5).Value)
        End Using
    End Sub

    ' Bending from the shared beam form: 20 ft simply supported, 1 kip/ft: M(10 ft) = 50 kip-ft = 600 kip-in,
    ' sigma_b = 600/Sx = 600/64.095 = 9.36 ksi; with sigma_w = 38.88 from the torque: 48.24 ksi at mid-span.
    <Fact>
    Public Sub BendingFromThe2DBeamAddsToTheWarpingStress()
        Using t = NewCase(3, "10")
            Click(t, "btnRun2Danalysis_Click")
            Dim beam As Form = Member(t, "mFrm2D")
            CType(Member(beam, "dgvSpans"), DataGridView).Rows.Add("20", "391", "Pinned")
            CType(Member(beam, "dgvLoads"), DataGridView).Rows.Add("1", "UDL", "1", "", "0", "")
            Click(t, "btnAnalyse2D_Click")
            Dim res As DataGridView = Member(t, "dgvResults")
            Dim mid As DataGridViewRow = res.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "10.000")
            Assert.Equal(48.24, Val(mid.Cells(1).Value), 1)
            beam.Close()
        End Using
    End Sub

    ' Save the case and read it into a fresh form: the same inputs give the same results.
    <Fact>
    Public Sub SavedCaseReopensWithTheSameResults()
        Dim path As String = IO.Path.GetTempFileName()
        Try
            Using t = NewCase(3, "10")
                Dim grid As DataGridView = Member(t, "dgvFlexPoints")
                grid.Rows.Add("10", "50", "5")
                Click(t, "btnRunCheck_Click")
                CallPrivate(t, "FileSave", path)
                Dim ir As String = CType(Member(t, "dgvResults"), DataGridView).Rows(0).Cells(4).Value
                Using t2 As New frmTorsionDev
                    t2.Show()
                    CallPrivate(t2, "FileRead", path)
                    Assert.Equal("20", Member(t2, "txtSpan").Text)
                    Assert.Equal(3, CInt(Member(t2, "mLoadCase")))
                    Click(t2, "btnRunCheck_Click")
                    Assert.Equal(ir, CType(Member(t2, "dgvResults"), DataGridView).Rows(0).Cells(4).Value)
                End Using
            End Using
        Finally
            IO.File.Delete(path)
        End Try
    End Sub
End Class

Public Class TorsionPrintTests
    ' The calculation text of a case prints on calc-sheet pages, header answered beforehand.
    <Fact>
    Public Sub TorsionDetailsPrint()
        Using t As New frmTorsionDev
            t.Show()
            Dim lsv As ListView = Member(t, "lsvLoadCases")
            lsv.Items(4).Focused = True
            lsv.Items(4).Selected = True
            MemberCheckTests.Type(t, "txtSpan", "20", "txtTorque", "10", "txt_Lb_LTB", "20")
            Click(t, "btnRunCheck_Click")
            Assert.Contains("Case 4. Pinned ends", Member(t, "txtCalcDetails").Text)
            AnswerCalcSheetData(GetType(General1))
            Using bmp As New Drawing.Bitmap(827, 1169)
                Dim e = BitmapPage(bmp)
                CallPrivate(t, "PrintPage", t, e)
                Assert.False(e.HasMorePages)
            End Using
        End Using
    End Sub
End Class
