''' <summary>
''' Totals of a set of mass objects: mass, combined centre of gravity and mass moments of inertia
''' about that centre and about the axes origin (own inertia plus the parallel-axis terms).
''' </summary>
Friend Class cMassObjectSum
    Public Description As String
    Public Mass As Double
    Public XCoordinate As Double
    Public YCoordinate As Double
    Public ZCoordinate As Double
    Public IxxMassCoG As Double
    Public IyyMassCoG As Double
    Public IzzMassCoG As Double
    Public IxxMassOrigin As Double
    Public IyyMassOrigin As Double
    Public IzzMassOrigin As Double

    ''' <summary>Sums the objects of class "F" (foundation), "E" (equipment) or all ("A").</summary>
    Public Sub GetObjectInertias(ByVal objects As Collection, ByVal classification As String, ByVal descr As String)
        Description = descr
        Mass = 0 : XCoordinate = 0 : YCoordinate = 0 : ZCoordinate = 0
        IxxMassOrigin = 0 : IyyMassOrigin = 0 : IzzMassOrigin = 0
        If objects Is Nothing Then Exit Sub
        Dim o As cMassObject
        For Each o In objects
            If classification = "A" OrElse o.Classification = classification Then
                Mass += o.Mass
                XCoordinate += o.Mass * o.XCoordinate
                YCoordinate += o.Mass * o.YCoordinate
                ZCoordinate += o.Mass * o.ZCoordinate
                IxxMassOrigin += o.IxxOwn + o.Mass * (o.YCoordinate ^ 2 + o.ZCoordinate ^ 2)
                IyyMassOrigin += o.IyyOwn + o.Mass * (o.XCoordinate ^ 2 + o.ZCoordinate ^ 2)
                IzzMassOrigin += o.IzzOwn + o.Mass * (o.XCoordinate ^ 2 + o.YCoordinate ^ 2)
            End If
        Next
        If Mass = 0 Then
            IxxMassCoG = 0 : IyyMassCoG = 0 : IzzMassCoG = 0
            Exit Sub
        End If
        XCoordinate /= Mass : YCoordinate /= Mass : ZCoordinate /= Mass
        IxxMassCoG = IxxMassOrigin - Mass * (YCoordinate ^ 2 + ZCoordinate ^ 2)
        IyyMassCoG = IyyMassOrigin - Mass * (XCoordinate ^ 2 + ZCoordinate ^ 2)
        IzzMassCoG = IzzMassOrigin - Mass * (XCoordinate ^ 2 + YCoordinate ^ 2)
    End Sub
End Class
