''' <summary>View Definitions: the axes and the terms the inputs of frmMain use, as text.</summary>
Friend Class frmDefinitions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read-only, multiline box that fills the form and shows the whole definitions text; it is the
    ''' form's only control.
    ''' </summary>
    Friend WithEvents txtDefinitions As TextBox

    ''' <summary>
    ''' The whole form is built in code: a 560 by 400 client area with the text box docked to fill
    ''' it, so the text area resizes with the form.
    ''' </summary>
    Public Sub New()
        Me.Text = "Definitions"
        Me.ClientSize = New Size(560, 400)
        ' Courier New is fixed-width, so each term stays in the first nine columns and its meaning
        ' starts at the same column below it, continuation lines included, since they are indented
        ' with spaces.
        txtDefinitions = New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, _
                                           .ScrollBars = ScrollBars.Vertical, .Font = New Font("Courier New", 8.25!)}
        Me.Controls.Add(txtDefinitions)
        ' Lines are joined with vbCrLf because a multiline TextBox breaks lines on carriage return
        ' plus line feed pairs.
        txtDefinitions.Text = _
            "Axes     X and Y horizontal, Z vertical upwards (right-handed)." & vbCrLf & _
            "Mass     the mass of a block of the foundation (Cl. F) or of the" & vbCrLf & _
            "         equipment (Cl. E); weight = mass x gravity." & vbCrLf & _
            "X Y Z    the centre of gravity of the block." & vbCrLf & _
            "L/M      L: Lx Ly Lz are the block's lengths along X, Y, Z;" & vbCrLf & _
            "         M: Lx Ly Lz are its mass moments of inertia Ixx Iyy Izz" & vbCrLf & _
            "         about axes through its own centre of gravity." & vbCrLf & _
            "Base     the underside of the lowest foundation block; the soil" & vbCrLf & _
            "         springs and the pile heads act at this level." & vbCrLf & _
            "Cu       Barkan's coefficient of elastic uniform compression;" & vbCrLf & _
            "         vertical spring Kz = Cu A (A base area)." & vbCrLf & _
            "Cτ       coefficient of elastic uniform shear; Kx = Ky = Cτ A." & vbCrLf & _
            "Cφ       coefficient of elastic non-uniform compression (rocking);" & vbCrLf & _
            "         Kφx = Cφ Ixx, Kφy = Cφ Iyy (second moments of the base)." & vbCrLf & _
            "Cψ       coefficient of elastic non-uniform shear (torsion);" & vbCrLf & _
            "         Kψ = Cψ (Ixx + Iyy)." & vbCrLf & _
            "kx ky kz spring stiffness of one pile head along X, Y, Z;" & vbCrLf & _
            "kr       rotational stiffness of one pile head." & vbCrLf & _
            "Damping  fraction of critical damping of every mode." & vbCrLf & _
            "Fx..Mz   harmonic forces and moments at the combined centre of" & vbCrLf & _
            "         gravity: amplitude, phase (degrees) and frequency (Hz)." & vbCrLf & _
            "RX RY RZ rotations about the X, Y, Z axes (radians)." & vbCrLf & _
            "Data     points whose vibration amplitudes are reported." & vbCrLf & _
            "points"
        ' With the caret at the start and nothing selected, the text does not show highlighted
        ' when the box takes focus, and the view opens at the top.
        txtDefinitions.Select(0, 0)
    End Sub
End Class
