' A dialog for editing resistance factors and writing them back to the form that opened it.
' Setting CallingForm checks whether that form's caption contains "joint", which picks the frame
' to enable and the set of factors that Apply checks and sends. Each text box's TextChanged
' handler copies its parsed value into a matching field. Apply reads these fields, not the text
' boxes. Apply writes to the caller through late binding, so CallingForm must be set before Apply
' is clicked.
Option Explicit On

Public Class frm19902_Resistance_gammas
    Private frmCallingForm As Object
    Private mGammaRt As Double = 1.05
    Private mGammaRc As Double = 1.18
    Private mGammaRb As Double = 1.05
    Private mGammaRv As Double = 1.05
    Private mGammaRh As Double = 1.25
    Private mGammaRj As Double = 1.05
    Private mGammaRq As Double = 1.05
    Private mIsJoint As Boolean
    Private mchrGamma As String = "Ɣ"

    Public WriteOnly Property CallingForm() As Object
        Set(ByVal value As Object)
            frmCallingForm = value
            ' InStr returns 0 when the text is absent, so any match of "joint" in the caller's
            ' caption selects joint mode. The caption is read late-bound.
            If InStr(frmCallingForm.text, "joint") > 0 Then
                mIsJoint = True
            Else
                mIsJoint = False
            End If
            ' The frames are switched here as soon as the caller is known, so the right inputs are
            ' enabled when the dialog is shown.
            SetScreen() 'set the form depending on whether it is a joint or member
        End Set
    End Property

    Private Sub frm19902_joint_gammas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Resistance factors"
        lblHeading.Text = "Set 19902 resistance " & mchrGamma & " factors"

        'replace the Greek capital gammas

        lblRt.Text = mchrGamma & " R,t "
        lblRc.Text = mchrGamma & " R,c "
        lblRb.Text = mchrGamma & " R,b "
        lblRv.Text = mchrGamma & " R,v "
        lblRh.Text = mchrGamma & " R,h "
        lblGammaRj.Text = mchrGamma & " R,j "
        lblGammaRq.Text = mchrGamma & " R,q "

        ' Every load shows the defaults rather than the caller's current values.
        SetDefaults()

    End Sub


    Private Sub SetScreen()
        If mIsJoint Then
            fraSection13.Enabled = False
            fraSection14.Enabled = True
        Else
            fraSection13.Enabled = True
            fraSection14.Enabled = False
        End If
    End Sub

    Private Sub SetDefaults()
        txtRt.Text = 1.05
        txtRc.Text = 1.18
        txtRb.Text = 1.05
        txtRv.Text = 1.05
        txtRh.Text = 1.25
        txtGammaRj.Text = 1.05
        txtGammaRq.Text = 1.05
    End Sub

    Private Sub txtGammaRj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGammaRj.TextChanged
        ' Val parses only the leading number. "abc" gives 0 and "1.2x" gives 1.2, so unparsable
        ' entries fail the greater-than-zero check in Apply.
        mGammaRj = Val(txtGammaRj.Text)
    End Sub


    Private Sub txtGammaRq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGammaRq.TextChanged
        mGammaRq = Val(txtGammaRq.Text)
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes without writing anything back. Apply leaves the dialog open.
        Me.Close()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        SetDefaults()
    End Sub


    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        ' Only the factors for the active mode are checked and sent. The other set is ignored.
        If mIsJoint Then
            If mGammaRj <= 0 Or mGammaRq <= 0 Then
                MsgBox("Resistance factors must be numbers greater than zero.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If
            ' The caller must expose settable GammaRj and GammaRq members, or this late-bound call
            ' fails at run time.
            frmCallingForm.GammaRj = mGammaRj
            frmCallingForm.GammaRq = mGammaRq
        Else
            If mGammaRt <= 0 Or mGammaRc <= 0 Or mGammaRb <= 0 Or mGammaRv <= 0 Or mGammaRh <= 0 Then
                MsgBox("Resistance factors must be numbers greater than zero.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If
            With frmCallingForm
                ' In member mode the caller needs GammaRt, GammaRc, GammaRb, GammaRv and GammaRh
                ' members.
                .GammaRt = mGammaRt
                .GammaRc = mGammaRc
                .GammaRb = mGammaRb
                .GammaRv = mGammaRv
                .GammaRh = mGammaRh
            End With
        End If
    End Sub


    Private Sub txtRt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRt.TextChanged
        ' The same Val parsing applies here. An empty box gives 0, which Apply rejects.
        mGammaRt = Val(txtRt.Text)
    End Sub

    Private Sub txtRc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRc.TextChanged
        mGammaRc = Val(txtRc.Text)
    End Sub

    Private Sub txtRb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRb.TextChanged
        mGammaRb = Val(txtRb.Text)
    End Sub

    Private Sub txtRv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRv.TextChanged
        mGammaRv = Val(txtRv.Text)
    End Sub

    Private Sub txtRh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRh.TextChanged
        mGammaRh = Val(txtRh.Text)
    End Sub

End Class
