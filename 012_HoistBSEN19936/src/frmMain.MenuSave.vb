' Handles the Save menu item: shows the save dialog and, only on OK, writes the data to the chosen
' file before adding that path to m_MruList.
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        With dlgSave
            .Title = "Save code check data"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                SaveData(.FileName)
                m_MruList.Add(.FileName)
            End If
        End With
    End Sub
End Class
