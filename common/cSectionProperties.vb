''' <summary>
''' Properties of one steel section. SetDimensionsByShape computes them from the plate dimensions
''' (sharp corners, parallel flanges) for I (doubly and singly symmetric), channel "[", box "[]" and
''' CHS "O"; the section-data reader then overwrites the values its table supplies.
''' Axes: x-x (y-y in EN 1993) is the major axis, y-y (z-z) the minor. xbar is the height of the
''' centroid above the bottom face, ybar its distance from the left edge (the back of a channel's web).
''' Flange 1 is the top flange, flange 2 the bottom one. Units as set in Units ("mm" or "inch").
''' </summary>
Public Class cSectionProperties

    ' identity
    Private mID As String = ""
    Public UserDescription As String = ""
    Public Shape As String = ""
    Public Units As String = "mm"
    Public Descriptor As String = ""
    Public AxisMajor As String = ""
    Public AxisMinor As String = ""
    Public AISCtorsion_Eo As String = ""
    Public Fabricated As Boolean
    Public SectionType As Integer = 5
    Public SectionClass As Integer
    Public CompressionFlangeIs As Integer = 1

    ' dimensions
    Public Depth As Double
    Public Bflange1 As Double
    Public Bflange2 As Double
    Public Tflange1 As Double
    Public Tflange2 As Double
    Public tweb As Double
    Public radius As Double
    Public WebStiffenerCentres As Double

    ' derived properties (overwritten by table values where a table gives them)
    Public Area As Double
    Public EffArea As Double
    Public Ixx As Double
    Public Iyy As Double
    Public Sxx As Double
    Public Syy As Double
    Public Zxx As Double
    Public Zyy As Double
    Public Zxxt As Double
    Public Zxxb As Double
    Public ZminorLeft As Double
    Public ZminorRight As Double
    Public Weffy As Double
    Public Weffz As Double
    Public EffSxx As Double
    Public EffZyy As Double
    Public rxx As Double
    Public ryy As Double
    Public rt As Double
    Public rsc_y As Double
    Public xbar As Double
    Public ybar As Double
    Public Jtorsion As Double
    Public Iwarping As Double
    Public ShearCentreChannelMajor As Double

    ''' <summary>Section name; setting it derives Descriptor, Shape and SectionType from its letters
    ''' (0/1 = I beam/column, 2 = CHS "O", 3 = channel "[", 4 = box "[]", 5 = user "USR").</summary>
    Public Property ID() As String
        Get
            Return mID
        End Get
        Set(ByVal value As String)
            mID = value
            Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(UCase(value), "[A-Z]+")
            Descriptor = m.Value
            Select Case Descriptor
                Case "UB", "UKB", "IPE", "IPN", "W", "M", "S", "WB", "J", "I"
                    Shape = "I" : SectionType = 0
                Case "UC", "UKC", "UBP", "HE", "HEA", "HEB", "HEM", "HD", "HP", "H", "WC"
                    Shape = "I" : SectionType = 1
                Case "CHS", "PIPE", "O"
                    Shape = "O" : SectionType = 2
                Case "PFC", "UKPFC", "UPN", "UPE", "TFC", "C", "MC", "RSC", "CH", "U"
                    Shape = "[" : SectionType = 3
                Case "RHS", "SHS", "HSS", "BOX"
                    Shape = "[]" : SectionType = 4
                Case Else
                    Shape = "USR" : SectionType = 5
            End Select
        End Set
    End Property

    ' ---- names used by the different codes for the same quantities ----
    Public Property Bflange() As Double
        Get
            Return Math.Max(Bflange1, Bflange2)
        End Get
        Set(ByVal value As Double)
            Bflange1 = value : Bflange2 = value
        End Set
    End Property
    ''' <summary>Thickness of the wider flange (of flange 1 when both are equal).</summary>
    Public Property Tflange() As Double
        Get
            If Bflange2 > Bflange1 Then Return Tflange2
            Return Tflange1
        End Get
        Set(ByVal value As Double)
            Tflange1 = value : Tflange2 = value
        End Set
    End Property
    Public Property Imajor() As Double
        Get
            Return Ixx
        End Get
        Set(ByVal value As Double)
            Ixx = value
        End Set
    End Property
    Public Property Iminor() As Double
        Get
            Return Iyy
        End Get
        Set(ByVal value As Double)
            Iyy = value
        End Set
    End Property
    Public Property Smajor() As Double
        Get
            Return Sxx
        End Get
        Set(ByVal value As Double)
            Sxx = value
        End Set
    End Property
    Public Property Sminor() As Double
        Get
            Return Syy
        End Get
        Set(ByVal value As Double)
            Syy = value
        End Set
    End Property
    Public Property Wply() As Double
        Get
            Return Sxx
        End Get
        Set(ByVal value As Double)
            Sxx = value
        End Set
    End Property
    Public Property Wplz() As Double
        Get
            Return Syy
        End Get
        Set(ByVal value As Double)
            Syy = value
        End Set
    End Property
    Public Property Zmajor() As Double
        Get
            Return Zxx
        End Get
        Set(ByVal value As Double)
            Zxx = value
        End Set
    End Property
    Public Property Zminor() As Double
        Get
            Return Zyy
        End Get
        Set(ByVal value As Double)
            Zyy = value
        End Set
    End Property
    Public Property Wely() As Double
        Get
            Return Zxx
        End Get
        Set(ByVal value As Double)
            Zxx = value
        End Set
    End Property
    Public Property Welz() As Double
        Get
            Return Zyy
        End Get
        Set(ByVal value As Double)
            Zyy = value
        End Set
    End Property
    Public Property ZmajorTop() As Double
        Get
            Return Zxxt
        End Get
        Set(ByVal value As Double)
            Zxxt = value
        End Set
    End Property
    Public Property ZmajorBot() As Double
        Get
            Return Zxxb
        End Get
        Set(ByVal value As Double)
            Zxxb = value
        End Set
    End Property
    Public Property WelzLeft() As Double
        Get
            Return ZminorLeft
        End Get
        Set(ByVal value As Double)
            ZminorLeft = value
        End Set
    End Property
    Public Property WelzRight() As Double
        Get
            Return ZminorRight
        End Get
        Set(ByVal value As Double)
            ZminorRight = value
        End Set
    End Property
    Public Property rmajor() As Double
        Get
            Return rxx
        End Get
        Set(ByVal value As Double)
            rxx = value
        End Set
    End Property
    Public Property rminor() As Double
        Get
            Return ryy
        End Get
        Set(ByVal value As Double)
            ryy = value
        End Set
    End Property
    Public ReadOnly Property IsSingleSymmetricI() As Boolean
        Get
            Return Shape = "I" And (Bflange1 <> Bflange2 Or Tflange1 <> Tflange2)
        End Get
    End Property

    ' ---- computation ----
    ' A section is held as rectangles (x0, x1, y0, y1): x across the breadth from the left edge,
    ' y up the depth from the bottom face.
    Private Function Rect(ByVal x0 As Double, ByVal x1 As Double, ByVal y0 As Double, ByVal y1 As Double) As Double()
        Return New Double() {x0, x1, y0, y1}
    End Function

    ''' <summary>Plates of the shape; the web may have a non-effective band from yHole0 to yHole1.</summary>
    Private Function Plates(ByVal sShape As String, ByVal d As Double, ByVal b1 As Double, ByVal t1 As Double, _
                            ByVal b2 As Double, ByVal t2 As Double, ByVal tw As Double, _
                            Optional ByVal yHole0 As Double = 0, Optional ByVal yHole1 As Double = 0) As List(Of Double())
        Dim p As New List(Of Double())
        Dim bmax As Double = Math.Max(b1, b2)
        Dim webX As New List(Of Double)     'left edges of the webs
        Select Case sShape
            Case "I"
                p.Add(Rect(bmax / 2 - b1 / 2, bmax / 2 + b1 / 2, d - t1, d))
                p.Add(Rect(bmax / 2 - b2 / 2, bmax / 2 + b2 / 2, 0, t2))
                webX.Add(bmax / 2 - tw / 2)
            Case "["
                p.Add(Rect(0, b1, d - t1, d))
                p.Add(Rect(0, b2, 0, t2))
                webX.Add(0)
            Case "[]"
                p.Add(Rect(bmax / 2 - b1 / 2, bmax / 2 + b1 / 2, d - t1, d))
                p.Add(Rect(bmax / 2 - b2 / 2, bmax / 2 + b2 / 2, 0, t2))
                webX.Add(0)
                webX.Add(bmax - tw)
        End Select
        For Each x As Double In webX
            If yHole1 > yHole0 Then
                If yHole0 > t2 Then p.Add(Rect(x, x + tw, t2, yHole0))
                If d - t1 > yHole1 Then p.Add(Rect(x, x + tw, yHole1, d - t1))
            Else
                p.Add(Rect(x, x + tw, t2, d - t1))
            End If
        Next
        Return p
    End Function

    ' integral of |u - a| over the rectangle's extent u0..u1, times its width
    Private Function FirstMomentAbs(ByVal u0 As Double, ByVal u1 As Double, ByVal a As Double) As Double
        If a <= u0 Then Return ((u1 - a) ^ 2 - (u0 - a) ^ 2) / 2
        If a >= u1 Then Return ((a - u0) ^ 2 - (a - u1) ^ 2) / 2
        Return ((a - u0) ^ 2 + (u1 - a) ^ 2) / 2
    End Function

    ' plastic modulus about the equal-area axis in direction k (0 = axis across x: bending about x-x
    ' uses the y extents, index 2/3; 1 = about y-y, x extents, index 0/1)
    Private Function PlasticModulus(ByVal p As List(Of Double()), ByVal i0 As Integer, ByVal i1 As Integer, ByVal j0 As Integer, ByVal j1 As Integer, ByVal total As Double) As Double
        Dim lo As Double = Double.MaxValue, hi As Double = Double.MinValue
        For Each r As Double() In p
            lo = Math.Min(lo, r(i0)) : hi = Math.Max(hi, r(i1))
        Next
        Dim a As Double
        For n As Integer = 1 To 100
            a = (lo + hi) / 2
            Dim below As Double = 0
            For Each r As Double() In p
                below += (r(j1) - r(j0)) * Math.Max(0, Math.Min(r(i1), a) - r(i0))
            Next
            If below < total / 2 Then lo = a Else hi = a
        Next
        Dim s As Double = 0
        For Each r As Double() In p
            s += (r(j1) - r(j0)) * FirstMomentAbs(r(i0), r(i1), a)
        Next
        Return s
    End Function

    ''' <summary>Area, centroid, second moments and elastic and plastic moduli of a set of plates.</summary>
    Private Sub PlateProperties(ByVal p As List(Of Double()), ByVal d As Double, ByVal bmax As Double)
        Dim a As Double = 0, ax As Double = 0, ay As Double = 0
        For Each r As Double() In p
            Dim ar As Double = (r(1) - r(0)) * (r(3) - r(2))
            a += ar
            ax += ar * (r(0) + r(1)) / 2
            ay += ar * (r(2) + r(3)) / 2
        Next
        Area = a
        xbar = ay / a
        ybar = ax / a
        Dim ix As Double = 0, iy As Double = 0
        For Each r As Double() In p
            Dim w As Double = r(1) - r(0), h As Double = r(3) - r(2)
            ix += w * h ^ 3 / 12 + w * h * ((r(2) + r(3)) / 2 - xbar) ^ 2
            iy += h * w ^ 3 / 12 + w * h * ((r(0) + r(1)) / 2 - ybar) ^ 2
        Next
        Ixx = ix
        Iyy = iy
        Zxxt = ix / (d - xbar)
        Zxxb = ix / xbar
        Zxx = Math.Min(Zxxt, Zxxb)
        ZminorLeft = iy / ybar
        ZminorRight = iy / (bmax - ybar)
        Zyy = Math.Min(ZminorLeft, ZminorRight)
        Sxx = PlasticModulus(p, 2, 3, 0, 1, a)
        Syy = PlasticModulus(p, 0, 1, 2, 3, a)
        rxx = Math.Sqrt(ix / a)
        ryy = Math.Sqrt(iy / a)
    End Sub

    ''' <summary>
    ''' Sets the dimensions and computes every property from them. For "O" depth is the outside
    ''' diameter and tw the wall thickness (the flange arguments are not used).
    ''' </summary>
    Public Sub SetDimensionsByShape(ByVal sShape As String, ByVal d As Double, ByVal b1 As Double, ByVal t1 As Double, _
                                    ByVal b2 As Double, ByVal t2 As Double, ByVal tw As Double)
        Shape = sShape
        Depth = d : Bflange1 = b1 : Tflange1 = t1 : Bflange2 = b2 : Tflange2 = t2 : tweb = tw
        Select Case sShape
            Case "O"
                Dim di As Double = d - 2 * tw
                Area = Math.PI / 4 * (d ^ 2 - di ^ 2)
                Ixx = Math.PI / 64 * (d ^ 4 - di ^ 4)
                Iyy = Ixx
                Zxx = 2 * Ixx / d : Zyy = Zxx
                Zxxt = Zxx : Zxxb = Zxx : ZminorLeft = Zxx : ZminorRight = Zxx
                Sxx = (d ^ 3 - di ^ 3) / 6 : Syy = Sxx
                rxx = Math.Sqrt(Ixx / Area) : ryy = rxx
                Jtorsion = 2 * Ixx
                Iwarping = 0
                xbar = d / 2 : ybar = d / 2
                rsc_y = 0 : ShearCentreChannelMajor = 0
            Case "I", "[", "[]"
                Dim bmax As Double = Math.Max(b1, b2)
                PlateProperties(Plates(sShape, d, b1, t1, b2, t2, tw), d, bmax)
                Dim h As Double = d - t1 / 2 - t2 / 2       'distance between flange centres
                Select Case sShape
                    Case "I"
                        Dim i1 As Double = t1 * b1 ^ 3 / 12, i2 As Double = t2 * b2 ^ 3 / 12
                        Jtorsion = (b1 * t1 ^ 3 + b2 * t2 ^ 3 + h * tw ^ 3) / 3
                        Iwarping = h ^ 2 * i1 * i2 / (i1 + i2)
                        ' shear centre height above the bottom face, measured from the centroid
                        rsc_y = t2 / 2 + h * i1 / (i1 + i2) - xbar
                        ShearCentreChannelMajor = 0
                    Case "["
                        Dim b As Double = bmax - tw / 2, tf As Double = (t1 + t2) / 2
                        Jtorsion = (b1 * t1 ^ 3 + b2 * t2 ^ 3 + h * tw ^ 3) / 3
                        Iwarping = tf * b ^ 3 * h ^ 2 / 12 * (3 * b * tf + 2 * h * tw) / (6 * b * tf + h * tw)
                        ' shear centre behind the web centre line: e0 = 3 b^2 tf / (6 b tf + h tw)
                        Dim e0 As Double = 3 * b ^ 2 * tf / (6 * b * tf + h * tw)
                        ShearCentreChannelMajor = e0 + (ybar - tw / 2)
                        rsc_y = ybar
                    Case "[]"
                        Dim bm As Double = bmax - tw
                        Jtorsion = 4 * (bm * h) ^ 2 / (bm / t1 + bm / t2 + 2 * h / tw)
                        Iwarping = 0
                        rsc_y = 0 : ShearCentreChannelMajor = 0
                End Select
        End Select
        EffArea = Area
        Weffy = Zxx : Weffz = Zyy
        EffSxx = Zxx : EffZyy = Zyy
        rt = 0
    End Sub

    ''' <summary>
    ''' Properties of the section with a non-effective band in the web (EN 1993-1-5 4.4): be1 is
    ''' effective next to the compression (top) flange, be2 and the tension part bt next to the
    ''' bottom flange. A box ("[]") has the band in both webs.
    ''' </summary>
    Public Sub ReducedSection(ByVal sShape As String, ByVal d As Double, ByVal b1 As Double, ByVal t1 As Double, _
                              ByVal b2 As Double, ByVal t2 As Double, ByVal tw As Double, _
                              ByVal be1 As Double, ByVal be2 As Double, ByVal bt As Double)
        Shape = sShape
        Depth = d : Bflange1 = b1 : Tflange1 = t1 : Bflange2 = b2 : Tflange2 = t2 : tweb = tw
        Dim hole0 As Double = t2 + be2 + Math.Max(bt, 0)
        Dim hole1 As Double = d - t1 - be1
        PlateProperties(Plates(sShape, d, b1, t1, b2, t2, tw, hole0, hole1), d, Math.Max(b1, b2))
        EffArea = Area
    End Sub

    ''' <summary>AISC rT of a doubly symmetric I: compression flange plus one third of the
    ''' compression web (one sixth of the whole web), about the minor axis.</summary>
    Public Function rtSymmetricIbeam() As Double
        Dim hw As Double = Depth - Tflange1 - Tflange2
        Dim i As Double = Tflange1 * Bflange1 ^ 3 / 12 + hw / 6 * tweb ^ 3 / 12
        Dim a As Double = Bflange1 * Tflange1 + hw / 6 * tweb
        Return Math.Sqrt(i / a)
    End Function

    ''' <summary>rT of a doubly symmetric I for an unbraced length Lb (m for a section in mm, ft for one
    ''' in inches): the rT that puts the elastic lateral-torsional buckling stress Mcr/Sxx, with St Venant
    ''' torsion and warping (G = E/2.6), in the form pi^2 E/(Lb/rT)^2. rtSymmetricIbeam when Lb is 0.</summary>
    Public Function rtAISC_WSD_SymmetricIbeam(ByVal Lb As Double) As Double
        If Lb <= 0 Or Zxx <= 0 Then Return rtSymmetricIbeam()
        Dim L As Double = Lb * If(Units = "inch", 12.0, 1000.0)
        Dim McrE As Double = Math.PI / L * Math.Sqrt(Iyy * Jtorsion / 2.6 + (Math.PI / L) ^ 2 * Iyy * Iwarping)
        Return L * Math.Sqrt(McrE / (Math.PI ^ 2 * Zxx))
    End Function

    ''' <summary>rT of a channel: compression flange plus one sixth of the web, about the axis
    ''' through their own centroid parallel to the web.</summary>
    Public Function rtSymmetricChannel() As Double
        Dim hw As Double = Depth - Tflange1 - Tflange2
        Dim af As Double = Bflange1 * Tflange1, aw As Double = hw / 6 * tweb
        Dim c As Double = (af * Bflange1 / 2 + aw * tweb / 2) / (af + aw)
        Dim i As Double = Tflange1 * Bflange1 ^ 3 / 12 + af * (Bflange1 / 2 - c) ^ 2 + hw / 6 * tweb ^ 3 / 12 + aw * (tweb / 2 - c) ^ 2
        Return Math.Sqrt(i / (af + aw))
    End Function

    ''' <summary>A copy that can be changed without changing this one.</summary>
    Public Function CopySection() As cSectionProperties
        Return CType(MemberwiseClone(), cSectionProperties)
    End Function

    ''' <summary>
    ''' Converts every dimension and property: "mm_in" to inches, otherwise (e.g. "in_mm") to mm
    ''' when the section is in inches. Units is set to match.
    ''' </summary>
    Public Sub ConvertUnits(ByVal direction As String)
        Dim f As Double
        If direction = "mm_in" Then
            If Units = "inch" Then Exit Sub
            f = 1 / 25.4 : Units = "inch"
        Else
            If Units <> "inch" Then Exit Sub
            f = 25.4 : Units = "mm"
        End If
        Depth *= f : Bflange1 *= f : Bflange2 *= f : Tflange1 *= f : Tflange2 *= f : tweb *= f : radius *= f
        WebStiffenerCentres *= f
        rxx *= f : ryy *= f : rt *= f : rsc_y *= f : xbar *= f : ybar *= f : ShearCentreChannelMajor *= f
        Area *= f ^ 2 : EffArea *= f ^ 2
        Sxx *= f ^ 3 : Syy *= f ^ 3 : Zxx *= f ^ 3 : Zyy *= f ^ 3 : Zxxt *= f ^ 3 : Zxxb *= f ^ 3
        ZminorLeft *= f ^ 3 : ZminorRight *= f ^ 3 : Weffy *= f ^ 3 : Weffz *= f ^ 3 : EffSxx *= f ^ 3 : EffZyy *= f ^ 3
        Ixx *= f ^ 4 : Iyy *= f ^ 4 : Jtorsion *= f ^ 4
        Iwarping *= f ^ 6
    End Sub

End Class
