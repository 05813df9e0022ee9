''' <summary>
''' Entry point: runs a security check, ends if launch is refused, and otherwise passes registration
''' and licence details to the main form and runs it.
''' </summary>
Module modMain

    Private Structure Face
        Public NodesID() As Integer
    End Structure

    Private Structure element
        Public UserDesc As String
        Public ID As Integer
        Public ElemInertia As String
        Public IsSelected As Boolean
        Public NodesID() As Integer
        Public Faces() As Face
    End Structure

    Public Sub Main()

        Dim doLaunch As Boolean
        SecurityCheck(doLaunch)


        If Not doLaunch Then
            End
        Else
            frmMain.RegisteredUser = RegisteredUser
            ' Client and licence path are set only when the licence file exists.
            If IO.File.Exists(LicenceDataFileName) Then
                frmMain.Client = Client
                frmMain.LicenceDataFile = LicenceDataFileName
            End If
            Application.Run(frmMain)
        End If
    End Sub
End Module
