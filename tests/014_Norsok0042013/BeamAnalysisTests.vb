Imports Norsok004_2013

''' <summary>
''' "Multi" (cmdContinuousBeam) opens the shared frmSpanAnalysis on frmMain's EN 1993-1-1 check
''' (IPE 360, 5 m, as EC3Tests sets it up). Two equal spans L with equal UDL w: support moment wL²/8,
''' end reactions 3wL/8, middle 10wL/8. "Use moment value" puts the moment into frmMain and reruns its check.
''' </summary>
Public Class BeamAnalysisTests

    <Fact>
    Public Sub MultiTwoSpanMomentGoesIntoTheMemberCheck()
        Dim ec3 As New EC3Tests
        Dim f As frmMain = CallPrivate(ec3, "MainForm", CallPrivate(ec3, "IPE360"), 5000.0, 0.0, 1.0, 0.0, 0.0)
        Click(f, "cmdContinuousBeam_Click")
        Using s As frmSpanAnalysis = Application.OpenForms.OfType(Of frmSpanAnalysis)().Last()
            s.dgvSpans.Rows.Add("5", "16270", "Pinned")
            s.dgvSpans.Rows.Add("5", "16270", "Pinned")
            s.dgvLoads.Rows.Add("1", "UDL", "10", "", "", "")
            s.dgvLoads.Rows.Add("2", "UDL", "10", "", "", "")
            Click(s, "cmdUseMomentValue_Click")
            Dim r As cBeamAnalysis = Member(s, "mBA")
            Assert.Equal(-31.25, r.MinMoment, 6)
            Assert.Equal(18.75, r.ReactionV(0), 0.001)
            Assert.Equal(62.5, r.ReactionV(1), 0.001)
            Assert.Equal("31.25", f.txtInput_8.Text)
            Assert.Equal(31.25 / Val(Mid(f.lblSecRd_6.Text, InStr(f.lblSecRd_6.Text, "=") + 1)), Val(Mid(f.lbl_res_15.Text, 4)), 2)
        End Using
    End Sub
End Class
