Namespace AISC_360_22
Public Class cLimitStatePair

    Private mVal As Double

    Public Property Value() As Double
        Get
            Return mVal
        End Get
        Set(ByVal value As Double)
            mVal = value
        End Set
    End Property

    Private mDescription As String

    ''' <summary>
    ''' Kept as text; CStr and CDbl both use the current culture when converting.
    ''' </summary>
    Public Property Description() As Double
        Get
            Return CDbl(mDescription)
        End Get
        Set(ByVal value As Double)
            mDescription = CStr(value)
        End Set
    End Property
End Class
End Namespace
