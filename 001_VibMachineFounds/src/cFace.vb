''' <summary>
''' One face of a block: its corner nodes (copies, keyed by CStr(ID)), the block it belongs to,
''' whether the block is foundation ("F") or equipment ("E") and its fill colour.
''' </summary>
Friend Class cFace
    Public NodeCollection As New Collection
    Public ParentShapeID As Integer
    Public Type_F_E As String
    Public Colour As System.Drawing.Color
    ''' <summary>Depth of the face's mid node in the turned view; faces are painted from the smallest up.</summary>
    Public MidZ As Double
    Public MidX As Double
    Public MidY As Double

    ''' <summary>The mid node of the face is the mean of its turned corner coordinates.</summary>
    Public Sub CalculateMidNodes()
        Dim n As cNode
        MidX = 0 : MidY = 0 : MidZ = 0
        For Each n In NodeCollection
            MidX += n.px : MidY += n.py : MidZ += n.pz
        Next
        If NodeCollection.Count > 0 Then
            MidX /= NodeCollection.Count : MidY /= NodeCollection.Count : MidZ /= NodeCollection.Count
        End If
    End Sub
End Class
