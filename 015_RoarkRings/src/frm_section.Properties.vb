Option Strict Off
Option Explicit On

' The section dimensions txt_Sect_Change hands to SetTheRingObject (mm).
Partial Public Class frm_section
    ''' <summary>
    ''' These are plain auto-properties with no checks, so a zero or negative value is kept exactly
    ''' as it is set.
    ''' </summary>
    Public Property OuterFlangeWidth As Double
    Public Property OuterFlangeThickness As Double
    Public Property WebHeight As Double
    Public Property WebThickness As Double
    Public Property InnerFlangeWidth As Double
    Public Property InnerFlangeThickness As Double
    Public Property OuterRadius As Double
End Class
