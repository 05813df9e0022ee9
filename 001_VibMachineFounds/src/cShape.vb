''' <summary>A block of the model: its six faces (cFace), whose node IDs are keys of the model nodes.</summary>
Friend Class cShape
    Public ID As Integer
    Public FacesCollection As New Collection
End Class
