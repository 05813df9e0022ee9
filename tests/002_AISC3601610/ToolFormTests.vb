Imports System.Reflection
Imports AISC_360_16_10

Public Class ToolFormTests
    ''' <summary>The program's default frmMain, the one the tool forms write back into.</summary>
    Private Shared Function DefaultMain() As frmMain
        Dim forms As Object = GetType(frmMain).Assembly.GetType("My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Return forms.GetType().GetProperty("frmMain").GetValue(forms)
    End Function

    ' phi.b = 0.85 instead of 0.9 for the W 12x50 of MemberCheckTests (Lb 15 ft):
    ' Mc = 0.85 x 2951.8 = 2509.1 kip-in = 209.09 kip-ft, shown as non-standard.
    <Fact>
    Public Sub PhiFormWritesItsValuesBackToFrmMain()
        Dim f As frmMain = MemberCheckTests.Setup(DefaultMain(), "W 12x50", "A992")
        MemberCheckTests.Type(f, "txtInput_3", "15", "txtInput_4", "15", "txtInput_5", "15", "txt_KzL", "15")
        Using p As New frmAISC360_phi_omega
            p.DesignMethod_ASD_LRFD = "LRFD"
            p.txtFactor_2.Text = "0.85"
            Click(p, "cmdOK_Click")
        End Using
        Assert.Equal(209.09, CType(f.CodeCheckObject, cAISC2016).Mcx / 12, 1)
        Assert.True(CBool(Member(f, "mPhiNonstandard")))
        Assert.Equal(0.9, CType(f.CodeCheckObject, cAISC2016).phi_c, 3)
    End Sub

    ' W 21x44 A992, rolled, h/tw 53.6 <= 2.24 sqrt(E/Fy) = 53.9: G2.1(a) phi.v = 1.0,
    ' Vc = 0.6 x 50 x 20.7 x 0.35 = 217.4 kip; changing phi.c alone keeps it.
    <Fact>
    Public Sub ChangingPhiCLeavesTheRolledWebShearFactor()
        Dim f As frmMain = MemberCheckTests.Setup(DefaultMain(), "W 21x44", "A992")
        Using p As New frmAISC360_phi_omega
            p.DesignMethod_ASD_LRFD = "LRFD"
            p.txtFactor_1.Text = "0.85"
            Click(p, "cmdOK_Click")
        End Using
        Assert.Equal(0.85, CType(f.CodeCheckObject, cAISC2016).phi_c, 3)
        Assert.Equal(217.4, CType(f.CodeCheckObject, cAISC2016).Vc, 1)
    End Sub

    ' 1 kip-ft = 4.44822 kN x 0.3048 m = 1.3558 kNm
    <Fact>
    Public Sub ConverterGivesKipFeetInKilonewtonMetres()
        Using u As New frm_convert_units
            u.cboQuantity.SelectedIndex = 3
            u.txtValue.Text = "1"
            Assert.Equal("1 kip-ft = 1.3558 kNm", u.lblResult.Text)
        End Using
    End Sub
End Class
