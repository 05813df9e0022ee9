''' <summary>
''' Plain data holders with public fields and no methods: cBeam keeps a beam's section properties,
''' span, a load collection and result fields for moments, end shears and deflections, while
''' cBeamLoad describes one load by point and distributed values and two distances.
''' </summary>
Public Class cBeam
    Public ID As Short
    Public Notes As String

    Public Description As String
    Public Ibend As Double  ' Second moment of area for Beam
    Public Ax As Double     ' Area of section Beam
    Public Span As Double
    ''' <summary>
    ''' A VB Collection holds untyped items with 1-based indexes, so each item read back must be
    ''' cast.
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
    Public Key As Short
    Public PointValue  As Double
    Public UDL1 As Double
    Public UDL2 As Double
    Public Dist_a As Double
    Public Dist_b As Double

End Class
