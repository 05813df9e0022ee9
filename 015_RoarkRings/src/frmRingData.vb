Option Strict Off
Option Explicit On

''' <summary>Shows a block of text: the ring's calculation details or a report.</summary>
Public Class frmRingData
    Inherits System.Windows.Forms.Form

    Public WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button

    ''' <summary>
    ''' txtData starts empty; the text to show is set through the public txtData field.
    ''' </summary>
    Public Sub New()
        txtData = New System.Windows.Forms.TextBox
        cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        With txtData
            .Multiline = True
            .ReadOnly = True
            .ScrollBars = ScrollBars.Both
            ' No word wrap and a fixed-pitch font keep columns of figures lined up, and both
            ' scroll bars reach long or wide text.
            .WordWrap = False
            .Font = New Font("Courier New", 9)
            .Location = New Point(8, 8)
            .Size = New Size(624, 380)
            ' Anchored on all four sides, the text box grows with the form while the button stays
            ' at the bottom right.
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        End With
        With cmdClose
            .Text = "Close"
            .Location = New Point(552, 396)
            .Size = New Size(80, 26)
            .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            ' With DialogResult OK and as the AcceptButton, the button or the Enter key ends the
            ' form when it is shown with ShowDialog.
            .DialogResult = DialogResult.OK
        End With
        Me.ClientSize = New Size(640, 430)
        Me.Controls.Add(txtData)
        Me.Controls.Add(cmdClose)
        Me.AcceptButton = cmdClose
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub
End Class
