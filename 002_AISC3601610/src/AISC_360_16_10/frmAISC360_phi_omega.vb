Namespace AISC_360_16_10
    ''' <summary>
    ''' Edits the four resistance factors (LRFD phi) or safety factors (ASD Omega) for tension,
    ''' compression, bending and shear, and writes them back to frmMain.
    ''' </summary>
    Public Class frmAISC360_phi_omega
        Inherits System.Windows.Forms.Form

        Friend WithEvents txtFactor_0 As New TextBox
        Friend WithEvents txtFactor_1 As New TextBox
        Friend WithEvents txtFactor_2 As New TextBox
        Friend WithEvents txtFactor_3 As New TextBox
        Friend WithEvents cmdOK As New Button
        Friend WithEvents cmdStandard As New Button
        Friend WithEvents cmdCancel As New Button
        Private lblTitle As New Label
        Private mDesignMethod As String = "LRFD"
        ''' <summary>The form whose factors are edited: the torsion form when it asked, else frmMain.</summary>
        Private mCaller As Object

        ' the code's values: tension D2, compression E1, bending F1, shear G1
        Private ReadOnly mPhiCode As Single() = {0.9, 0.9, 0.9, 0.9}
        Private ReadOnly mOmegaCode As Single() = {1.67, 1.67, 1.67, 1.67}

        Public WriteOnly Property DesignMethod_ASD_LRFD As String
            Set(value As String)
                mDesignMethod = value
                ' The caller is captured when this setter runs, not when OK is pressed. The method
                ' must therefore be set while the torsion form is still the active form, or the
                ' factors go to frmMain.
                mCaller = If(TypeOf Form.ActiveForm Is frmTorsionDev, Form.ActiveForm, frmMain)
                ' The boxes always start from the code values of the chosen method. They do not
                ' start from the factors the caller currently holds.
                ShowValues(If(value = "LRFD", mPhiCode, mOmegaCode))
            End Set
        End Property

        Public Sub New()
            Me.Text = "AISC 360 factors"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.ClientSize = New Size(250, 170)
            lblTitle.SetBounds(8, 8, 234, 16)
            Me.Controls.Add(lblTitle)
            Dim names As String() = {"Tension", "Compression", "Bending", "Shear"}
            Dim boxes As TextBox() = {txtFactor_0, txtFactor_1, txtFactor_2, txtFactor_3}
            For i As Integer = 0 To 3
                Dim l As New Label With {.Text = names(i)}
                l.SetBounds(8, 32 + i * 24, 100, 16)
                boxes(i).SetBounds(110, 30 + i * 24, 60, 20)
                Me.Controls.Add(l)
                Me.Controls.Add(boxes(i))
            Next
            cmdOK.Text = "OK" : cmdOK.SetBounds(8, 134, 70, 24)
            cmdStandard.Text = "Standard" : cmdStandard.SetBounds(86, 134, 70, 24)
            cmdCancel.Text = "Cancel" : cmdCancel.SetBounds(164, 134, 70, 24)
            Me.Controls.AddRange(New Control() {cmdOK, cmdStandard, cmdCancel})
            ' Until DesignMethod is set, the dialog shows the LRFD title and the phi values.
            ShowValues(mPhiCode)
        End Sub

        Private Sub ShowValues(ByVal v As Single())
            ' ChrW(934) and ChrW(937) are the capital Greek letters Phi and Omega used in the
            ' title.
            lblTitle.Text = If(mDesignMethod = "LRFD", "LRFD resistance factors " & ChrW(934), "ASD safety factors " & ChrW(937))
            txtFactor_0.Text = CStr(v(0))
            txtFactor_1.Text = CStr(v(1))
            txtFactor_2.Text = CStr(v(2))
            txtFactor_3.Text = CStr(v(3))
        End Sub

        Private Sub cmdStandard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStandard.Click
            ' Only the boxes are reset here; nothing is written back to the caller until OK.
            ShowValues(If(mDesignMethod = "LRFD", mPhiCode, mOmegaCode))
        End Sub

        Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
            ' Closing here leaves the caller's factors exactly as they were.
            Me.Close()
        End Sub

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            ' Val reads text that is not a number, or a blank box, as 0. Such a box then fails the
            ' greater-than-zero check below, and the whole edit is rejected.
            Dim v As Single() = {Val(txtFactor_0.Text), Val(txtFactor_1.Text), Val(txtFactor_2.Text), Val(txtFactor_3.Text)}
            Dim code As Single() = If(mDesignMethod = "LRFD", mPhiCode, mOmegaCode)
            Dim nonStandard As Boolean = False
            For i As Integer = 0 To 3
                If v(i) <= 0 Then
                    MsgBox("Each factor must be greater than zero.", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                ' Example for LRFD: entering 0.9, 0.85, 0.9, 0.9 stores {0, 0.85, 0, 0} and sets
                ' nonStandard to True. A value typed equal to the code's value is stored as 0,
                ' even if other factors differ.
                If v(i) <> code(i) Then nonStandard = True Else v(i) = 0 ' 0: the run class keeps the code's own choice
            Next
            ' This guards the path where DesignMethod_ASD_LRFD was never set, so only the
            ' constructor ran.
            If mCaller Is Nothing Then mCaller = frmMain
            If mDesignMethod = "LRFD" Then
                ' mCaller is declared As Object, so these member names are resolved at run time.
                ' Any form passed as the caller must expose all of them, or the assignment throws.
                mCaller.PhiAISC_t = v(0) : mCaller.PhiAISC_c = v(1) : mCaller.PhiAISC_b = v(2) : mCaller.PhiAISC_v = v(3)
            Else
                mCaller.Omega_t = v(0) : mCaller.Omega_c = v(1) : mCaller.Omega_b = v(2) : mCaller.Omega_v = v(3)
            End If
            mCaller.PhiOmegaNonStandard = nonStandard
            ' Only frmMain is re-run automatically, and only once it has a section. The torsion
            ' form is just given the new factors.
            If TypeOf mCaller Is frmMain AndAlso frmMain.SectionObject IsNot Nothing Then frmMain.RunCodeCheck()
            Me.Close()
        End Sub
    End Class
End Namespace
