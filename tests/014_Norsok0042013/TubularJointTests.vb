Imports System.IO
Imports Norsok004_2013

''' <summary>frmNorsokPunch, "6.4 Tubular joints": NORSOK N-004 6.4.3 joint checks, as opened from frmMain.</summary>
Public Class TubularJointTests

    Private Shared Function OpenJointForm() As frmNorsokPunch
        Dim f As New frmNorsokPunch
        ' The flag is set before Show, so every test begins from a form with HaveALSload False.
        f.HaveALSload = False
        f.Show()
        Return f
    End Function

    Private Shared Sub Txt(ByVal f As Object, ByVal i As Integer, ByVal v As String)
        ' Writes v into the box named txtInput_ followed by i. The form is passed as Object, so
        ' any form that Member can reach will do.
        Member(f, "txtInput_" & i).Text = v
    End Sub

    ''' <summary>Chord 914 x 25, brace 508 x 12.7, S355 both, theta and loads as given.</summary>
    Private Shared Sub EnterJoint(ByVal f As Object, ByVal theta As String, ByVal chord() As String, ByVal brace() As String)
        ' Boxes 0 to 2 hold the chord D, T and fy, boxes 4 to 6 the chord loads, 7 to 9 the brace,
        ' 10 to 12 the brace axial, in-plane and out-of-plane loads, and 13 theta. Boxes 3 and 15
        ' are left as the form has them.
        Txt(f, 0, "914") : Txt(f, 1, "25") : Txt(f, 2, "355")
        Txt(f, 4, chord(0)) : Txt(f, 5, chord(1)) : Txt(f, 6, chord(2))
        Txt(f, 7, "508") : Txt(f, 8, "12.7") : Txt(f, 9, "355")
        Txt(f, 10, brace(0)) : Txt(f, 11, brace(1)) : Txt(f, 12, brace(2))
        Txt(f, 13, theta)
    End Sub

    Private Shared Function Lbl(ByVal f As Object, ByVal name As String) As Double
        ' Val reads only up to the first character that is not part of a number, so a label
        ' holding " = " or " + " would read short or as 0. Dropping these separators first lets
        ' the number through, and an empty label reads 0.
        Return Val(CStr(Member(f, name).Text).Replace(" + ", "").Replace(" = ", ""))
    End Function

    <Fact>
    Public Sub TYJointMatchesHandValues()
        Using f As frmNorsokPunch = OpenJointForm()
            EnterJoint(f, "90", {"0", "0", "0"}, {"2000", "100", "50"})
            ' Choosing the joint type after the values are in makes the labels below hold T/Y
            ' results.
            Member(f, "optJoint_1").Checked = True
            ' N-004 Table 6-3, T/Y: beta = 0.556, gamma = 18.28; chord unloaded, so Qf = 1.
            Assert.Equal(16.67, Lbl(f, "Lbl_q_0"), 2)            'Qu tension = 30 beta
            ' The compression capacity uses this Qu: 3150.31 / 3216.99 = 0.979 = 16.33 / 16.67.
            Assert.Equal(16.33, Lbl(f, "Lbl_q_1"), 2)            'Qu compression
            Assert.Equal(8.79, Lbl(f, "Lbl_q_2"), 2)             'Qu in-plane
            Assert.Equal(4.27, Lbl(f, "Lbl_q_3"), 2)             'Qu out-of-plane
            ' Qf is 1 to three places because all three chord loads are zero.
            Assert.Equal(1.0, Lbl(f, "Lbl_q_5"), 3)
            ' (6.51) N.Rd = fy T^2 Qu Qf / (gM sin theta), (6.52) M.Rd with d
            Assert.Equal(3150.31, Lbl(f, "lbl_cap_1"), 1)
            ' Tension: 355 x 25^2 x 16.67 / 1.15 = 3.216E6 N, so gammaM is 1.15 and the result is
            ' in kN.
            Assert.Equal(3216.99, Lbl(f, "lbl_cap_0"), 1)
            ' The moment form adds d: 355 x 625 x 508 x 8.79 / 1.15 = 861.5E6 Nmm, that is 861.5
            ' kNm.
            Assert.Equal(861.98, Lbl(f, "lbl_cap_2"), 1)
            Assert.Equal(418.62, Lbl(f, "lbl_cap_3"), 1)
            ' (6.57) 2000/3150.3 + (100/862.0)^2 + 50/418.6 = 0.77
            Assert.Equal(0.77, Lbl(f, "lblIR4"), 2)
            ' An empty pass/fail label means the check passed. A failure shows "X".
            Assert.Equal("", Member(f, "lblPass_Fail_0").Text)
        End Using
    End Sub

    <Fact>
    Public Sub KJointWithChordLoadsMatchesHandValues()
        Using f As frmNorsokPunch = OpenJointForm()
            EnterJoint(f, "45", {"3000", "200", "0"}, {"1500", "80", "40"})
            Member(f, "optJoint_0").Checked = True
            ' gap 75 (the form's default): g/D = 0.082, Qg = 1.038; Qu = (16 + 1.2 gamma) beta^1.2 Qg
            Assert.Equal(20.46, Lbl(f, "Lbl_q_1"), 2)
            ' Qf (6.55/6.56), chord 3000 kN compression and Mip 200 kNm: C1 = C2 = 0.2, C3 = 0.3
            Assert.Equal(0.967, Lbl(f, "Lbl_q_5"), 3)
            Assert.Equal(0.970, Lbl(f, "Lbl_q_6"), 3)
            ' A tolerance of 0 places checks the capacities only to the whole kN or kNm.
            Assert.Equal(5396.07, Lbl(f, "lbl_cap_1"), 0)
            Assert.Equal(1181.96, Lbl(f, "lbl_cap_2"), 0)
            Assert.Equal(0.35, Lbl(f, "lblIR4"), 2)
            ' A^2 = (fa/fy)^2 + fmy^2/(1.62 fy^2); A = 69822 mm2, Z = 1.5105e7 mm3:
            ' fa = 42.97, fmy = 13.24 MPa; A^2 = 0.01465 + 0.00086 = 0.01551, A = 0.12
            Assert.Equal(0.12, Lbl(f, "lbl_chord_A"), 2)
        End Using
    End Sub

    <Fact>
    Public Sub ChordStressThatLeavesNoJointResistanceFails()
        Using f As frmNorsokPunch = OpenJointForm()
            EnterJoint(f, "90", {"24000", "0", "0"}, {"2000", "100", "50"})
            Member(f, "optJoint_1").Checked = True
            ' chord 24000 kN = 0.97 Ny: Qf,ax = 1 - 0.3 x 0.968 - 0.8 x 0.968^2 < 0, so N.Rd < 0 and
            ' N.Sd/N.Rd < 0 would pull the sum below 1; the joint has no resistance left
            Assert.True(Lbl(f, "Lbl_q_5") < 0)
            ' The joint is marked failed although a negative Qf would make the summed ratio look
            ' small.
            Assert.Equal("X", Member(f, "lblPass_Fail_0").Text)
        End Using
    End Sub

    <Fact>
    Public Sub BraceAngleAbove90IsCheckedAt90()
        Using f As frmNorsokPunch = OpenJointForm()
            EnterJoint(f, "100", {"0", "0", "0"}, {"2000", "100", "50"})
            Member(f, "optJoint_1").Checked = True
            ' capped to 90: the same IR as TYJointMatchesHandValues, 0.77
            Assert.Equal("90", Member(f, "txtInput_13").Text)
            Assert.Equal(0.77, Lbl(f, "lblIR4"), 2)
        End Using
    End Sub

    <Fact>
    Public Sub BraceThicknessAloneChangesTheResult()
        Using f As frmNorsokPunch = OpenJointForm()
            EnterJoint(f, "90", {"0", "0", "0"}, {"2000", "100", "50"})
            Member(f, "optJoint_1").Checked = True
            ' 12.7 / 25 = 0.508, shown as 0.51. After the change, 16 / 25 = 0.64.
            Assert.Equal("0.51", Member(f, "lbl_sym_0").Text)           'tau = t/T
            Dim fa As String = Member(f, "lbl_brace_f_0").Text
            ' Only the brace thickness changes and no button is clicked, so the labels must follow
            ' the text edit by themselves.
            Txt(f, 8, "16")
            Assert.Equal("0.64", Member(f, "lbl_sym_0").Text)
            Assert.NotEqual(fa, Member(f, "lbl_brace_f_0").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavedJointReopensAsSaved()
        ' The fixed temp file is deleted at the end only if every assertion before that passes.
        Dim fname As String = Path.Combine(Path.GetTempPath(), "joint014_test.txt")
        Dim ir, qu, qf As String
        Using f As frmNorsokPunch = OpenJointForm()
            EnterJoint(f, "60", {"1000", "150", "20"}, {"1200", "60", "30"})
            ' With chkchordCan checked, box 3 (Tcan) and box 15 also go into the saved file.
            Member(f, "chkchordCan").Checked = True
            Txt(f, 3, "40") : Txt(f, 15, "2500")
            Member(f, "optJoint_2").Checked = True
            ir = Member(f, "lblIR4").Text
            CallPrivate(f, "SaveDataFile", fname)
        End Using
        Using g As frmNorsokPunch = OpenJointForm()
            ' The new form gets the same check box before opening, so it reads the file the way it
            ' was written.
            Member(g, "chkchordCan").Checked = True
            CallPrivate(g, "m_MruList_OpenFile", fname)
            Assert.True(Member(g, "optJoint_2").Checked)
            ' Tnom stays 25, from EnterJoint, while the can thickness comes back as 40.
            Assert.Equal(25, Val(Member(g, "txtInput_1").Text))      'Tnom
            Assert.Equal(40, Val(Member(g, "txtInput_3").Text))      'Tcan
            Assert.Equal(2500, Val(Member(g, "txtInput_15").Text))
            Assert.Equal(ir, Member(g, "lblIR4").Text)
            qu = Member(g, "Lbl_q_1").Text : qf = Member(g, "Lbl_q_5").Text
        End Using
        ' a file of the fourth type, "X with", is checked with the X joint's Qu and Qf
        Dim lines() As String = File.ReadAllLines(fname)
        ' Line index 2 of the saved file holds the joint-type text. Every other line is left as
        ' saved.
        lines(2) = "X with"
        File.WriteAllLines(fname, lines)
        Using x As frmNorsokPunch = OpenJointForm()
            Member(x, "chkchordCan").Checked = True
            CallPrivate(x, "m_MruList_OpenFile", fname)
            Assert.Equal(qu, Member(x, "Lbl_q_1").Text)
            Assert.Equal(qf, Member(x, "Lbl_q_5").Text)
        End Using
        ' a file cut short is reported, not thrown, and is closed again
        File.WriteAllLines(fname, File.ReadAllLines(fname).Take(6))
        Using k As frmNorsokPunch = OpenJointForm()
            ' The file now has its first six lines only. Opening it must set the error label and
            ' not throw.
            CallPrivate(k, "m_MruList_OpenFile", fname)
            Assert.Equal("Data file could not be read", Member(k, "lblerror").Text)
        End Using
        File.Delete(fname)
    End Sub
    <Fact>
    Public Sub DetailsPrintPageAndWordCarryTheJoint()
        Using f As frmNorsokPunch = OpenJointForm()
            EnterJoint(f, "90", {"0", "0", "0"}, {"2000", "100", "50"})
            Member(f, "optJoint_1").Checked = True
            Click(f, "cmdCalcDetails_Click")
            ' Last() takes the most recently opened frmCodeData, the one this click created.
            Dim details As frmCodeData = Application.OpenForms.OfType(Of frmCodeData)().Last()
            ' The details show the unrounded capacity, 3150.309, where the label test read
            ' 3150.31.
            Assert.Contains("N.Rd (C) = 3150.309", details.txtData.Text)
            details.Close()

            AnswerCalcSheetData(GetType(General1))
            Using bmp As New System.Drawing.Bitmap(827, 1169)
                Dim e As System.Drawing.Printing.PrintPageEventArgs = BitmapPage(bmp)
                f.Print_Output(Nothing, e)
                ' A single bitmap page is drawn, and HasMorePages False means the whole joint
                ' sheet fits on it.
                Assert.False(e.HasMorePages)
            End Using

            f.PrintOutputWord()
            ' The newest Document*.rtf in the documents folder by last write time is taken as the
            ' one just written.
            Dim doc As String = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Document*.rtf").OrderBy(Function(x) File.GetLastWriteTime(x)).Last()
            Dim text As String = File.ReadAllText(doc)
            File.Delete(doc)
            Assert.Contains("6.4 Tubular joints", text)
            Assert.Contains("Nc.Rd       = 3150.3", text)
            ' \tab is the RTF tab control word, so the unit headings are separated by tabs.
            Assert.Contains("mm\tab mm\tab MPa", text)
        End Using
    End Sub
End Class
