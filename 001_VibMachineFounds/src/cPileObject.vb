''' <summary>
''' One pile: its number (Description), shape ("S" square, else circular), breadth or diameter,
''' plan position, and after the analysis its dynamic head loads (amplitudes) and its axial loads
''' static, minimum and maximum (static -/+ dynamic).
''' </summary>
Friend Class cPileObject
    Public Description As String
    Public Shape As String
    Public Breadth As Double
    Public XCoordinate As Double
    Public YCoordinate As Double
    Public LoadX As Double
    Public LoadY As Double
    Public LoadZ As Double
    Public LoadStaticZ As Double
    Public LoadMinZ As Double
    Public LoadMaxZ As Double

    Public ReadOnly Property Area() As Double
        Get
            If Shape = "S" Then Return Breadth * Breadth
            Return Math.PI * Breadth * Breadth / 4
        End Get
    End Property
End Class
