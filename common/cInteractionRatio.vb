''' <summary>
''' One row of the code-check results: the check (Description), its clause or equation
''' (Reference) and the interaction ratio (Value, 1.0 = fully used).
''' </summary>
Public Class cInteractionRatio
    Public Description As String = ""
    Public Reference As String = ""
    Public Value As Double
End Class
