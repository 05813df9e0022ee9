Namespace AISC_360_22
''' <summary>
''' Pairs a number with a text description; both properties store and return whatever is assigned,
''' with no checks.
''' </summary>
Public Class cLimitStatePair

    ''' <summary>
    ''' Holds zero until Value is set.
    ''' </summary>
    Private mVal As Double

    Public Property Value() As Double
        Get
            Return mVal
        End Get
        Set(ByVal value As Double)
            mVal = value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until Description is assigned, so readers may get no text.
    ''' </summary>
    Private mDescription As String

    ''' <summary>
    ''' Kept as text.
    ''' </summary>
    Public Property Description() As String
        Get
            Return mDescription
        End Get
        Set(ByVal value As String)
            mDescription = value
        End Set
    End Property
End Class
End Namespace
