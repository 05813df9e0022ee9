''' <summary>
''' One row of the mass table: a block of the foundation ("F") or of the equipment ("E") with its
''' mass and the coordinates of its centre of gravity. With the flag "L" Lx, Ly, Lz are the block's
''' dimensions and its own moments of inertia are those of a solid block; with "M" they are the
''' mass moments of inertia Ixx, Iyy, Izz about its own centre of gravity, entered by the user.
''' </summary>
Friend Class cMassObject
    Public Description As String
    Public Classification As String
    Public MassInertiaIsUserDefinedFlag As String
    Public Mass As Double
    Public Lx As Double
    Public Ly As Double
    Public Lz As Double
    Public XCoordinate As Double
    Public YCoordinate As Double
    Public ZCoordinate As Double

    ''' <summary>Mass moment of inertia about the block's own centroidal X axis: m(Ly² + Lz²)/12 for a block.</summary>
    Public ReadOnly Property IxxOwn() As Double
        Get
            If MassInertiaIsUserDefinedFlag = "M" Then Return Lx
            Return Mass * (Ly * Ly + Lz * Lz) / 12
        End Get
    End Property
    Public ReadOnly Property IyyOwn() As Double
        Get
            If MassInertiaIsUserDefinedFlag = "M" Then Return Ly
            Return Mass * (Lx * Lx + Lz * Lz) / 12
        End Get
    End Property
    Public ReadOnly Property IzzOwn() As Double
        Get
            If MassInertiaIsUserDefinedFlag = "M" Then Return Lz
            Return Mass * (Lx * Lx + Ly * Ly) / 12
        End Get
    End Property
End Class
