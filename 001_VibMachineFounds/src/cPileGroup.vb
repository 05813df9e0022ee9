''' <summary>
''' A group of piles: its centroid and second moments (each pile counted as 1: Ixx = sum (y - yc)²,
''' Iyy = sum (x - xc)², Izz = Ixx + Iyy) and, after the analysis, the loads on the group about its
''' centroid and on each pile.
''' </summary>
Friend Class cPileGroup
    Public PileObjectCollection As Collection
    Public NumberOfPiles As Integer
    Public TotalArea As Double
    Public XcoordinateCentreofArea As Double
    Public YcoordinateCentreofArea As Double
    Public IxxArea As Double
    Public IyyArea As Double
    Public IzzArea As Double
    Public LoadStaticZ As Double
    Public MomentStaticXX As Double
    Public MomentStaticYY As Double
    Public LoadX As Double
    Public LoadY As Double
    Public LoadZ As Double
    Public MomentXX As Double
    Public MomentYY As Double
    Public MomentZZ As Double
    Public PileLoadMax As Double

    Public Sub GenerateGroupProperties()
        Dim p As cPileObject
        NumberOfPiles = PileObjectCollection.Count
        TotalArea = 0 : XcoordinateCentreofArea = 0 : YcoordinateCentreofArea = 0
        IxxArea = 0 : IyyArea = 0
        For Each p In PileObjectCollection
            TotalArea += p.Area
            XcoordinateCentreofArea += p.XCoordinate
            YcoordinateCentreofArea += p.YCoordinate
        Next
        XcoordinateCentreofArea /= NumberOfPiles
        YcoordinateCentreofArea /= NumberOfPiles
        For Each p In PileObjectCollection
            IxxArea += (p.YCoordinate - YcoordinateCentreofArea) ^ 2
            IyyArea += (p.XCoordinate - XcoordinateCentreofArea) ^ 2
        Next
        IzzArea = IxxArea + IyyArea
    End Sub

    ''' <summary>
    ''' Pile loads. Static: the weight W at the centre of gravity (xg, yg) shared elastically,
    ''' P = W/n + W(yg - yc)(y - yc)/Ixx + W(xg - xc)(x - xc)/Iyy. Dynamic: the spring forces of
    ''' each pile head (at level z) under the analysed response, and their resultant about the
    ''' group centroid; amplitudes, summed over the forcing frequencies.
    ''' </summary>
    Public Sub CalculateLoads(ByVal res As cResults, ByVal weight As Double, ByVal z As Double, ByVal kx As Double, ByVal ky As Double, ByVal kz As Double, ByVal kr As Double)
        Dim p As cPileObject
        Dim xc As Double = XcoordinateCentreofArea, yc As Double = YcoordinateCentreofArea
        LoadStaticZ = weight
        MomentStaticXX = weight * (res.MassSum.YCoordinate - yc)
        MomentStaticYY = weight * (res.MassSum.XCoordinate - xc)
        LoadX = 0 : LoadY = 0 : LoadZ = 0 : MomentXX = 0 : MomentYY = 0 : MomentZZ = 0
        For Each p In PileObjectCollection
            p.LoadStaticZ = weight / NumberOfPiles
            If IxxArea > 0 Then p.LoadStaticZ += MomentStaticXX * (p.YCoordinate - yc) / IxxArea
            If IyyArea > 0 Then p.LoadStaticZ += MomentStaticYY * (p.XCoordinate - xc) / IyyArea
            p.LoadX = kx * res.Amplitude(p.XCoordinate, p.YCoordinate, z, 1)
            p.LoadY = ky * res.Amplitude(p.XCoordinate, p.YCoordinate, z, 2)
            p.LoadZ = kz * res.Amplitude(p.XCoordinate, p.YCoordinate, z, 3)
            p.LoadMinZ = p.LoadStaticZ - p.LoadZ
            p.LoadMaxZ = p.LoadStaticZ + p.LoadZ
        Next
        PileLoadMax = Double.MinValue
        For Each p In PileObjectCollection
            If p.LoadMaxZ > PileLoadMax Then PileLoadMax = p.LoadMaxZ
        Next
        ' Resultant of the head forces about the centroid, for each forcing frequency.
        For g As Integer = 0 To res.ForcingFrequency.Count - 1
            Dim FRe(6), FIm(6) As Double
            For Each p In PileObjectCollection
                Dim T(,) As Double = res.Transfer(p.XCoordinate, p.YCoordinate, z)
                Dim uRe(6), uIm(6) As Double
                For i As Integer = 1 To 6
                    For j As Integer = 1 To 6
                        uRe(i) += T(i, j) * res.ResponseRe(g)(j) : uIm(i) += T(i, j) * res.ResponseIm(g)(j)
                    Next
                Next
                Dim dx As Double = p.XCoordinate - xc, dy As Double = p.YCoordinate - yc
                FRe(1) += kx * uRe(1) : FIm(1) += kx * uIm(1)
                FRe(2) += ky * uRe(2) : FIm(2) += ky * uIm(2)
                FRe(3) += kz * uRe(3) : FIm(3) += kz * uIm(3)
                FRe(4) += dy * kz * uRe(3) + kr * uRe(4) : FIm(4) += dy * kz * uIm(3) + kr * uIm(4)
                FRe(5) += -dx * kz * uRe(3) + kr * uRe(5) : FIm(5) += -dx * kz * uIm(3) + kr * uIm(5)
                FRe(6) += dx * ky * uRe(2) - dy * kx * uRe(1) : FIm(6) += dx * ky * uIm(2) - dy * kx * uIm(1)
            Next
            LoadX += Math.Sqrt(FRe(1) ^ 2 + FIm(1) ^ 2) : LoadY += Math.Sqrt(FRe(2) ^ 2 + FIm(2) ^ 2)
            LoadZ += Math.Sqrt(FRe(3) ^ 2 + FIm(3) ^ 2) : MomentXX += Math.Sqrt(FRe(4) ^ 2 + FIm(4) ^ 2)
            MomentYY += Math.Sqrt(FRe(5) ^ 2 + FIm(5) ^ 2) : MomentZZ += Math.Sqrt(FRe(6) ^ 2 + FIm(6) ^ 2)
        Next
    End Sub
End Class
