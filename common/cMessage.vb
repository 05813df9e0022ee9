''' <summary>
''' One message (an error or a warning) of a code check; the ErrorsCollection and WarningsCollection
''' of the code-check classes hold these.
''' </summary>
Public Class cMessage
    Public Message As String = ""
End Class
