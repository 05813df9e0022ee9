' Stand-in for the local trial / registration check library UserData_NET.
' It always refuses: no date, setting or file validates a trial here.
Namespace UserData_NET
    Public Class SecurityCheck
        Public Property AppPath As String = ""

        Public ReadOnly Property DateIsValidated As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property RegisteredUser As String = ""
        Public ReadOnly Property DaysRemaining As Integer = 0
    End Class
End Namespace
