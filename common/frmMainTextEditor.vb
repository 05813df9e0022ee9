''' <summary>A window that shows a text document (calculation details) in a rich-text box.</summary>
Public Class frmMainTextEditor

    Private Sub mnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        If rtbDoc.SelectionLength = 0 Then rtbDoc.SelectAll()
        rtbDoc.Copy()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

End Class
