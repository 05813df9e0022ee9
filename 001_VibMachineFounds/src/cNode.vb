''' <summary>
''' A point of the model: X, Y, z are its model coordinates, px, py, pz its coordinates after the
''' plot window's turns and scaling (the window copies X, Y, z into them before it starts).
''' </summary>
Friend Class cNode
    Public ID As Integer
    Public X As Double
    Public Y As Double
    Public z As Double
    Public px As Double
    Public py As Double
    Public pz As Double
End Class
