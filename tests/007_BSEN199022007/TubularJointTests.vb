Imports System.IO
Imports BS_EN_19902_2007

''' <summary>frmJointPunch1, ISO 19902 clause 14 tubular joints, as opened from frmMain's Tubular joints menu.</summary>
Public Class TubularJointTests

    Private Shared Sub Txt(ByVal f As Object, ByVal i As Integer, ByVal v As String)
        Member(f, "txtInput_" & i).Text = v
    End Sub

    ''' <summary>Chord 914 x 25, brace 508 x 12.7, S355 both; chord loads Pc, Mc,ip, Mc,op; brace loads Pb, Mb,ip, Mb,op.</summary>
    Private Shared Sub EnterJoint(ByVal f As Object, ByVal theta As String, ByVal chord() As String, ByVal brace() As String)
        Txt(f, 0, "914") : Txt(f, 1, "25") : Txt(f, 2, "355")
        Txt(f, 4, chord(0)) : Txt(f, 5, chord(1)) : Txt(f, 6, chord(2))
        Txt(f, 7, "508") : Txt(f, 8, "12.7") : Txt(f, 9, "355")
        Txt(f, 10, brace(0)) : Txt(f, 11, brace(1)) : Txt(f, 12, brace(2))
        Txt(f, 13, theta)
    End Sub

    Private Shared Function Lbl(ByVal f As Object, ByVal name As String) As Double
        Return Val(CStr(Member(f, name).Text).Replace(" + ", "").Replace(" = ", ""))
    End Function

    <Fact>
    Public Sub TYJointFromTheMenuMatchesHandValues()
        Click(BS_EN_19902_2007.My.MyProject.Forms.frmMain, "mnuTubularJoints_Click")
        Dim f As frmJointPunch1 = BS_EN_19902_2007.My.MyProject.Forms.frmJointPunch1
        Try
            EnterJoint(f, "90", {"0", "0", "0"}, {"2000", "100", "50"})
            f.optJoint_1.Checked = True
            ' beta = 508/914 = 0.556, gamma = 914/50 = 18.28, Qbeta = 1 (beta <= 0.6); chord unloaded: Qf = 1
            ' Table 14.3-1 (as the form holds it), T/Y: Qu = 30 beta = 16.67 (T); (1.9 + 19 beta) = 12.46 (C);
            ' 4.5 beta gamma^0.5 = 10.69 (ipb); 3.2 gamma^(0.5 beta^2) = 5.01 (opb)
            Assert.Equal(16.67, Lbl(f, "Lbl_q_0"), 2)
            Assert.Equal(12.46, Lbl(f, "Lbl_q_1"), 2)
            Assert.Equal(10.69, Lbl(f, "Lbl_q_2"), 2)
            Assert.Equal(5.01, Lbl(f, "Lbl_q_3"), 2)
            ' (14.3-1,2) Pd = fy T^2 Qu Qf/(sin theta gR,j): 355 x 625 x 12.46/1.05 = 2632.95 kN (C);
            ' Md = fy T^2 d Qu Qf/(sin theta gR,j): 1147.89 (ipb), 538.09 (opb) kNm
            Assert.Equal(2632.95, Lbl(f, "lbl_cap_1"), 1)
            Assert.Equal(1147.89, Lbl(f, "lbl_cap_2"), 1)
            Assert.Equal(538.09, Lbl(f, "lbl_cap_3"), 1)
            ' Uj = 2000/2632.95 + (100/1147.89)^2 + 50/538.09 = 0.76 + 0.01 + 0.09 = 0.86: <= 1 (14.3-12),
            ' > Ub/gZj = 1/1.17 = 0.85 (14.3-13)
            Assert.Equal(0.86, Lbl(f, "lbl_IRout_3"), 2)
            Assert.Equal("", f.lblPass_Fail_0.Text)
            Assert.Equal("X", f.lblPass_Fail_1.Text)
            ' a can: the chord thickness becomes Tcan, gamma = 914/(2 x 35) = 13.06
            f.chkchordCan.CheckState = CheckState.Checked
            Txt(f, 15, "2000")
            Txt(f, 3, "35")
            Assert.Equal(13.06, Lbl(f, "lbl_sym_2"), 2)
            ' 14.3.5 can: r = Lc/2.5D = 0.875, factor r + (1 - r)(Tn/Tc)^2 = 0.939;
            ' Pd(C) = 355 x 35^2 x 12.46 x 0.939/1.05 = 4845.33; Uj = 0.41 + 0.00 + 0.05 = 0.47
            Assert.Equal(4845.33, Lbl(f, "lbl_cap_1"), 1)
            Assert.Equal(0.47, Lbl(f, "lbl_IRout_3"), 2)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub XJointAndTheChordLoadMatchHandValues()
        Using f As New frmJointPunch1
            f.Show()
            EnterJoint(f, "60", {"0", "0", "0"}, {"-1500", "80", "40"})
            f.optJoint_2.Checked = True
            ' X: Qu = 23 beta = 12.78 (T); [2.8 + (12 + 0.1 gamma) beta] Qbeta = 10.49 (C)
            Assert.Equal(12.78, Lbl(f, "Lbl_q_0"), 2)
            Assert.Equal(10.49, Lbl(f, "Lbl_q_1"), 2)
            ' brace in tension: Pd = 355 x 625 x 12.78/(sin 60 x 1.05) = 3119.13; Uj = 1500/3119.13 + (80/1325.47)^2 + 40/621.33 = 0.55
            Assert.Equal(3119.13, Lbl(f, "lbl_cap_0"), 1)
            Assert.Equal(0.55, Lbl(f, "lbl_IRout_3"), 2)
            ' 14.3.4, chord axial load 5000 kN only: Py = A fy = 24786.8, qA = (20 (5000/Py)^2)^0.5 gR,q = 0.947,
            ' Qf = 1 - 0.03 qA^2 = 0.973 (axial); qA = (25 (5000/Py)^2)^0.5 gR,q = 1.059: 1 - 0.045 qA^2 = 0.950 (ipb)
            Txt(f, 4, "5000")
            Assert.Equal(0.973, Lbl(f, "Lbl_q_5"), 3)
            Assert.Equal(0.95, Lbl(f, "Lbl_q_6"), 3)
            Assert.Equal(3035.17, Lbl(f, "lbl_cap_0"), 1)
            Assert.Equal(0.56, Lbl(f, "lbl_IRout_3"), 2)
        End Using
    End Sub

    <Fact>
    Public Sub ChordStressThatLeavesNoJointStrengthFails()
        Using f As New frmJointPunch1
            f.Show()
            EnterJoint(f, "90", {"24000", "0", "0"}, {"500", "50", "0"})
            f.optJoint_1.Checked = True
            ' chord 24000 kN = 0.97 Py: qA = 5.08, Qf,ipb = 1 - 0.045 qA^2 < 0, so Md,ipb < 0;
            ' the sum 500/592 + (50/-187)^2 = 0.92 would pass, but no in-plane strength is left
            Assert.True(Lbl(f, "Lbl_q_6") < 0)
            Assert.Equal("X", f.lblPass_Fail_0.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavedJointReopensIncludingAnXWithJoint()
        Dim fname As String = Path.Combine(Path.GetTempPath(), "joint007_test.txt")
        Using f As New frmJointPunch1
            f.Show()
            EnterJoint(f, "60", {"5000", "0", "0"}, {"-1500", "80", "40"})
            f.optJoint_2.Checked = True
            CallPrivate(f, "SaveDataFile", fname)
        End Using
        Using g As New frmJointPunch1
            g.Show()
            CallPrivate(g, "m_MruList_OpenFile", fname)
            Assert.True(g.optJoint_2.Checked)
            Assert.Equal(25, Val(g.txtInput_1.Text))
            Assert.Equal(3035.17, Lbl(g, "lbl_cap_0"), 1)
            Assert.Equal(0.56, Lbl(g, "lbl_IRout_3"), 2)
        End Using
        ' the same joint saved as type "X with" opens and is checked as an X joint
        Dim lines() As String = File.ReadAllLines(fname)
        lines(2) = "X with"
        File.WriteAllLines(fname, lines)
        Using h As New frmJointPunch1
            h.Show()
            CallPrivate(h, "m_MruList_OpenFile", fname)
            Assert.Equal(0.56, Lbl(h, "lbl_IRout_3"), 2)
        End Using
        ' a file cut short is reported, not thrown, and is closed again
        File.WriteAllLines(fname, lines.Take(6))
        Using k As New frmJointPunch1
            k.Show()
            CallPrivate(k, "m_MruList_OpenFile", fname)
            Assert.Equal("Data file could not be read", k.lblerror.Text)
        End Using
        File.Delete(fname)
    End Sub

    <Fact>
    Public Sub ResistanceFactorDetailsPrintPageAndWordCarryTheJoint()
        Using f As New frmJointPunch1
            f.Show()
            EnterJoint(f, "60", {"0", "0", "0"}, {"-1500", "80", "40"})
            f.optJoint_2.Checked = True
            ' joint mode of the resistance factor form: gR,j 1.05 -> 1.10, Pd(T) = 3119.13 x 1.05/1.10 = 2977.35
            Dim g As New frm19902_Resistance_gammas
            g.Show()
            g.CallingForm = f
            g.txtGammaRj.Text = "1.10"
            Click(g, "cmdApply_Click")
            g.Close()
            Assert.Equal(2977.35, Lbl(f, "lbl_cap_0"), 1)

            Click(f, "cmdCalcDetails_Click")
            Dim details As frmCodeData = Application.OpenForms.OfType(Of frmCodeData)().Last()
            Assert.Contains("Pd (T) = 2977.35", details.txtData.Text)
            details.Close()

            AnswerCalcSheetData(GetType(General1))
            Using bmp As New System.Drawing.Bitmap(827, 1169)
                Dim e As System.Drawing.Printing.PrintPageEventArgs = BitmapPage(bmp)
                f.Print_Output(Nothing, e)
                Assert.False(e.HasMorePages)
            End Using

            f.PrintOutputWord()
            Dim doc As String = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Document*.rtf").OrderBy(Function(x) File.GetLastWriteTime(x)).Last()
            Dim text As String = File.ReadAllText(doc)
            File.Delete(doc)
            Assert.Contains("14 Strength of tubular joints", text)
            Assert.Contains("Pd T      = 2977.4", text)
        End Using
    End Sub

End Class
