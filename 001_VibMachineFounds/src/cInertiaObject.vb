''' <summary>
''' A mass given by its moments of inertia rather than by its block dimensions: drawn as three
''' red lines (cElement) through its centre of gravity.
''' </summary>
Friend Class cInertiaObject
    Public LineCollection As New Collection
End Class
