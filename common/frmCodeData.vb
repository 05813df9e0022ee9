''' <summary>A window that shows calculation details as text.</summary>
Public Class frmCodeData

    Private Sub frmCodeData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        txtData.SelectionLength = 0
    End Sub

End Class
