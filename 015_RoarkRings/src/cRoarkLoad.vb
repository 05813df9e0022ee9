Option Strict Off
Option Explicit On

''' <summary>
''' One load case of a combination as frm_Main holds it: its number (its place in the
''' combination), the case ID, the load W and the angles theta, phi and phase in radians.
''' </summary>
Public Class cRoarkLoad
    Public LoadNumber As Short
    Public LoadCase As Short
    Public LoadValue As Double
    Public Theta As Double
    Public Phi As Double
    Public Phase As Double
End Class
