''' <summary>
''' Holds beam and beam-load values as plain public fields with no methods or checks, so callers set
''' and read every value directly.
''' </summary>
Public Class cBeam
    Public ID As Int16
    Public Notes As String
    Public Description As String
    Public Ibend As Double
    Public Ax As Double
    Public Span As Double
    ''' <summary>
    ''' Never created here, so it stays Nothing until assigned; as an untyped Collection its items
    ''' come back as Object.
    ''' </summary>
    Public cLoads As Collection
    Public StartOffset As Double
    Public BM_span As Double
    Public BM_span_i As Double
    Public BM_Start As Double
    Public BM_End As Double
    Public StartNode As Integer
    Public EndNode As Integer
    Public StartShear As Double
    Public EndShear As Double
    Public MaxDeflection As Double
    Public MaxAbsDeflection As Double
End Class

Public Class cBeamLoad
    Public Index As Integer
    Public Description As String
    Public IsSelfWeight As Boolean
    Public Key As Int16
    Public PointValue As Double
    Public UDL1 As Double
    Public UDL2 As Double
    Public Dist_a As Double
    Public Dist_b As Double
End Class
