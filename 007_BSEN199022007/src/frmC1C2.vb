Imports System.Text
Friend Class frmC1C2
    Inherits System.Windows.Forms.Form
	
	Private Sub lblURL_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblURL.MouseDown
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = eventArgs.X
		Dim Y As Single = eventArgs.Y
		
		' Any mouse button opens the link. The label's text is the target opened, so it must stay
		' a full URL.
		Process.Start(lblURL.Text)

	End Sub

    ''' <summary>
    ''' This replaces lblC2's designer text on every load, so edit the wording here.
    ''' </summary>
    Private Sub frmC1C2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sMessageText As New StringBuilder
        sMessageText.AppendLine("To account for loading point location (in Toolkit) set C2 as;")
        sMessageText.AppendLine("   +ve for destabilising load")
        sMessageText.AppendLine("   zero for load at shear centre of section")
        sMessageText.AppendLine("   -ve for stabilising load")
        lblC2.Text = sMessageText.ToString


    End Sub
End Class
