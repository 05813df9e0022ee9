''' <summary>Constants of the AISC 1989 ASD check in its own (US) units.</summary>
Public Class cAiscWSDUnits
    ''' <summary>Young's modulus, ksi.</summary>
    Public ReadOnly Property YoungsModulus() As Double
        Get
            Return 29000.0
        End Get
    End Property
End Class
