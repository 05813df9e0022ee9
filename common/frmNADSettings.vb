''' <summary>
''' EN 1993-1-1 National Annex values: γM0, γM1, γMj, η and the LTB imperfection factors αLT for
''' curves a to d. They are stored with SaveSetting under EC3_2005/NAD (the key the main forms read
''' them from at start), passed to the main form and the check is run again.
''' </summary>
Public Class frmNADSettings

    Private Const mAppKey As String = "EC3_2005"
    Private Const mSection As String = "NAD"

    Private Sub frmNADSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtGammaM0.Text = GetSetting(mAppKey, mSection, "GammaM0", "1")
        txtGammaM1.Text = GetSetting(mAppKey, mSection, "GammaM1", "1")
        txtGammaMj.Text = GetSetting(mAppKey, mSection, "GammaMj", "1")
        txtNeta.Text = GetSetting(mAppKey, mSection, "Neta", "1.2")
        txtaLT_a.Text = GetSetting(mAppKey, mSection, "aLT_a", "0.21")
        txtaLT_b.Text = GetSetting(mAppKey, mSection, "aLT_b", "0.34")
        txtaLT_c.Text = GetSetting(mAppKey, mSection, "aLT_c", "0.49")
        txtaLT_d.Text = GetSetting(mAppKey, mSection, "aLT_d", "0.76")
        ' The partial factors in use (e.g. ULS 1.15) are shown rather than the stored ones.
        If frmMain.GammaM0 > 0 Then txtGammaM0.Text = CStr(frmMain.GammaM0)
        If frmMain.GammaM1 > 0 Then txtGammaM1.Text = CStr(frmMain.GammaM1)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim t As System.Windows.Forms.TextBox
        For Each t In New System.Windows.Forms.TextBox() {txtGammaM0, txtGammaM1, txtGammaMj, txtNeta, txtaLT_a, txtaLT_b, txtaLT_c, txtaLT_d}
            If Val(t.Text) <= 0 Then
                MsgBox("Each value must be greater than 0.", MsgBoxStyle.Exclamation, Me.Text)
                t.Focus()
                Exit Sub
            End If
        Next
        SaveSetting(mAppKey, mSection, "GammaM0", CStr(Val(txtGammaM0.Text)))
        SaveSetting(mAppKey, mSection, "GammaM1", CStr(Val(txtGammaM1.Text)))
        SaveSetting(mAppKey, mSection, "GammaMj", CStr(Val(txtGammaMj.Text)))
        SaveSetting(mAppKey, mSection, "Neta", CStr(Val(txtNeta.Text)))
        SaveSetting(mAppKey, mSection, "aLT_a", CStr(Val(txtaLT_a.Text)))
        SaveSetting(mAppKey, mSection, "aLT_b", CStr(Val(txtaLT_b.Text)))
        SaveSetting(mAppKey, mSection, "aLT_c", CStr(Val(txtaLT_c.Text)))
        SaveSetting(mAppKey, mSection, "aLT_d", CStr(Val(txtaLT_d.Text)))
        With frmMain
            .GammaM0 = Val(txtGammaM0.Text)
            .GammaM1 = Val(txtGammaM1.Text)
            .GammaM5 = Val(txtGammaMj.Text)
            .Neta = Val(txtNeta.Text)
            .aLT_a = Val(txtaLT_a.Text)
            .aLT_b = Val(txtaLT_b.Text)
            .aLT_c = Val(txtaLT_c.Text)
            .aLT_d = Val(txtaLT_d.Text)
            .RunCodeCheck()
        End With
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
