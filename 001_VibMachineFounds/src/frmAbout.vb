' Backs an about dialog: a mouse press on the URL label passes its text to the system's default
' handler, with any failure ignored, and the Done button closes the form.
Imports System.Reflection.Assembly

Friend Class frmAbout
    Inherits System.Windows.Forms.Form

	Private Sub lblURL_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblURL.MouseDown

		' Opens the label text with the system's default handler, usually the browser.
		Try : Process.Start(lblURL.Text) : Catch : End Try

	End Sub

    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click

        Me.Close()

    End Sub

    Private Sub lblURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblURL.Click

    End Sub
End Class
