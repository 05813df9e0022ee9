' Stand-in for the licence-server client library SecureOnCloudClient (SOCClient).
' The licence server can't be had here: this client connects nowhere and always refuses,
' so no licence is ever granted through it.
Namespace SecureOnCloudClient
    Public Class SOCClient
        Public ReadOnly ServerIP As String
        Public ReadOnly ServerPort As Integer
        Public ReadOnly ReconnectMilliseconds As Integer

        Public Sub New(ByVal serverIP As String, ByVal port As Integer, ByVal reconnectMilliseconds As Integer)
            Me.ServerIP = serverIP
            Me.ServerPort = port
            Me.ReconnectMilliseconds = reconnectMilliseconds
        End Sub

        ''' <summary>Always refused: no server is reached.</summary>
        Public Function Register() As Boolean
            bConnected = False
            Return False
        End Function

        Public Sub Unregister()
        End Sub

        Public Property bConnected As Boolean = False
        Public ReadOnly Property ClientName As String = ""
        Public ReadOnly Property DaysRemaining As Integer = 0
    End Class
End Namespace
