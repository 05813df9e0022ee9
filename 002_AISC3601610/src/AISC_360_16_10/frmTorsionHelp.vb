Namespace AISC_360_16_10
    ''' <summary>Help for the DG9 torsion form: method, cases and checks, as plain text.</summary>
    Public Class frmTorsionHelp
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The constructor builds the whole help text once, into a single read-only text box that
        ''' fills the form and scrolls vertically; nothing changes it after this.
        ''' </summary>
        Public Sub New()
            Me.Text = "Torsion DG9 - help"
            Me.ClientSize = New Size(620, 420)
            Dim t As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
            ' Lines are joined with vbCrLf because a multiline TextBox starts a new line only on a
            ' carriage return and line feed pair.
            Dim s As String = "Torsion of I and channel sections to AISC Design Guide 9." & vbCrLf & vbCrLf &
                "The twist angle follows G.J.theta'' - E.Cw.theta'''' = -m(z), solved exactly for the case chosen:" & vbCrLf
            ' Cases 1 to 10 are taken from cTorsionDG9.CaseText, so the help lists exactly those
            ' ten; a case numbered above 10 would not appear here.
            For i As Integer = 1 To 10
                s &= "  " & cTorsionDG9.CaseText(i) & vbCrLf
            Next
            s &= vbCrLf & "Stresses at each check point (DG9 4.2 - 4.3):" & vbCrLf &
                "  pure torsion shear  tau_t = G.t.theta'" & vbCrLf &
                "  warping shear       tau_w = E.Sw.theta'''/tf" & vbCrLf &
                "  warping normal      sigma_w = E.Wno.theta''" & vbCrLf &
                "with the bending stresses from the check points (z, Mx, Vy) or from a 2D beam analysis." & vbCrLf & vbCrLf &
                "Checks (DG9 4.7): sigma_b/(Mc/Sx) + sigma_w/(phi.Fy) and (tau_t + tau_w + tau_b)/(phi.0.6Fy), " &
                "Mc from chapter F with Lb and Cb; ASD uses 1/Omega in place of phi." & vbCrLf &
                "Files: File > Save writes the inputs as plain text; File > Open reads them back."
            ' The text box is filled once, after the whole string has been put together.
            t.Text = s
            Me.Controls.Add(t)
        End Sub
    End Class
End Namespace
