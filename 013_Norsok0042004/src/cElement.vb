''' <summary>
''' One plate element of a cross-section (a flange outstand or an internal web/flange) for the
''' EN 1993-1-1 Table 5.2 classification: its breadth c, thickness t, the stresses at its two ends
''' (compression positive) and the class found for major- and minor-axis bending.
''' </summary>
Public Class cElement
    Public Breadth As Double
    Public thickness As Double
    Public Length As Double
    Public Internal As Boolean
    Public Outstand As Boolean
    Public Stress1 As Double
    Public Stress2 As Double
    Public ClassMajor As Short
    Public ClassMinor As Short

    Public ReadOnly Property StressMax() As Double
        Get
            Return Math.Max(Stress1, Stress2)
        End Get
    End Property

    Public ReadOnly Property StressMin() As Double
        Get
            Return Math.Min(Stress1, Stress2)
        End Get
    End Property
End Class
