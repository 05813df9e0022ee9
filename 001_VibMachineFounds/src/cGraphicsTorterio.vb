''' <summary>
''' 4 x 4 homogeneous transforms (indices 1 to 4) for the plot window: turns about one axis,
''' scaling, and their application to the turned coordinates px, py, pz of a node collection.
''' </summary>
Friend Class cGraphicsTorterio

    ''' <summary>Turn by theta (radians) about axis 1 (X), 2 (Y) or 3 (Z).</summary>
    Public Sub Rot3(ByVal axis As Integer, ByVal theta As Double, ByRef TX(,) As Double)
        Dim c As Double = Math.Cos(theta)
        Dim s As Double = Math.Sin(theta)
        Unit(TX)
        Select Case axis
            Case 1
                TX(2, 2) = c : TX(2, 3) = -s : TX(3, 2) = s : TX(3, 3) = c
            Case 2
                TX(1, 1) = c : TX(1, 3) = s : TX(3, 1) = -s : TX(3, 3) = c
            Case 3
                TX(1, 1) = c : TX(1, 2) = -s : TX(2, 1) = s : TX(2, 2) = c
        End Select
    End Sub

    Public Sub Scale3(ByVal sx As Double, ByVal sy As Double, ByVal sz As Double, ByRef TX(,) As Double)
        Unit(TX)
        TX(1, 1) = sx : TX(2, 2) = sy : TX(3, 3) = sz
    End Sub

    ''' <summary>p = TX p for every node, on px, py, pz (the model coordinates are kept).</summary>
    Public Sub TransformNodesByCollectionRetained(ByVal nodes As Collection, ByVal TX(,) As Double)
        Dim n As cNode
        Dim x, y, z As Double
        For Each n In nodes
            x = n.px : y = n.py : z = n.pz
            n.px = TX(1, 1) * x + TX(1, 2) * y + TX(1, 3) * z + TX(1, 4)
            n.py = TX(2, 1) * x + TX(2, 2) * y + TX(2, 3) * z + TX(2, 4)
            n.pz = TX(3, 1) * x + TX(3, 2) * y + TX(3, 3) * z + TX(3, 4)
        Next
    End Sub

    Private Sub Unit(ByRef TX(,) As Double)
        ReDim TX(4, 4)
        For i As Integer = 1 To 4
            TX(i, i) = 1
        Next
    End Sub
End Class
