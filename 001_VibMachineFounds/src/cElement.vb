''' <summary>A line between two nodes, by node ID (the keys of the node collection).</summary>
Friend Class cElement
    Public Number As Integer
    Public startN As Integer
    Public endN As Integer
End Class
