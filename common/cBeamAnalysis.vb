Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Printing

''' <summary>
''' A straight beam of one or more spans in a row, solved with cStiffnessAnalysis. Each span is a
''' cBeam (Span, Ibend, Ax) holding its loads in cLoads (cBeamLoad: PointValue at Dist_a, or a load
''' per length from UDL1 at Dist_a to UDL2 at Dist_b). Supports(0) is the left end and Supports(i)
''' the right end of span i: "Pinned", "Fixed" or "Free". Any consistent units; loads act downwards
''' when positive. Results: sagging moment +ve, shear +ve when the left part is pushed up,
''' deflection +ve downwards, reactions +ve upwards.
''' </summary>
Friend Class cBeamAnalysis

    ''' <summary>
    ''' A VB Collection, read by index from 1 to Spans.Count; Analyse also writes node numbers,
    ''' offsets and results back into each cBeam.
    ''' </summary>
    Public Spans As New Collection
    ''' <summary>
    ''' Indexed 0 to Spans.Count, so it needs one more entry than there are spans; any value other
    ''' than "Pinned" or "Fixed" is treated as a free end.
    ''' </summary>
    Public Supports() As String
    Public YoungsModulus As Double
    ''' <summary>Members a span, before the load points are added.</summary>
    Public Divisions As Integer = 40
    ''' <summary>Unit names for display, and the factor from the beam's length unit to the deflection unit.</summary>
    Public UnitLength As String = "m"
    Public UnitForce As String = "kN"
    Public UnitMoment As String = "kNm"
    Public UnitDeflection As String = "mm"
    ''' <summary>
    ''' Multiplies a deflection in beam length units to get display units: with metres and 1000,
    ''' 0.005 is shown as 5.000 mm.
    ''' </summary>
    Public DeflectionFactor As Double = 1000.0#

    Public ErrorMessage As String = ""
    ''' <summary>
    ''' Cleared at the start of Analyse and set only after every result has been filled, so a failed
    ''' run leaves it False.
    ''' </summary>
    Public HaveResults As Boolean
    ''' <summary>Two points a member (its start, then its end), so steps at point loads show.</summary>
    Public X() As Double, Shear() As Double, Moment() As Double
    ''' <summary>At the nodes, in beam length units.</summary>
    Public NodeX() As Double, Deflection() As Double
    ''' <summary>Per support 0..spans; zero at a free end.</summary>
    Public ReactionV() As Double, ReactionM() As Double
    ''' <summary>
    ''' MaxShear keeps its sign, although it is picked by its absolute size.
    ''' </summary>
    Public MaxMoment, MinMoment, MaxShear, MaxDeflection As Double
    Public MaxMomentX, MinMomentX, MaxShearX, MaxDeflectionX As Double

    ''' <summary>The largest moment and shear, whatever their sign (the design values).</summary>
    Public ReadOnly Property DesignMoment() As Double
        Get
            ' For example, MaxMoment 40 and MinMoment -55 give 55.
            Return Math.Max(Math.Abs(MaxMoment), Math.Abs(MinMoment))
        End Get
    End Property
    Public ReadOnly Property DesignShear() As Double
        Get
            Return Math.Abs(MaxShear)
        End Get
    End Property
    ''' <summary>
    ''' Summed afresh on each call; the drawing code uses it as the beam's full length.
    ''' </summary>
    Public ReadOnly Property TotalLength() As Double
        Get
            Dim sp As cBeam, L As Double
            For Each sp In Spans
                L = L + sp.Span
            Next sp
            Return L
        End Get
    End Property

    ''' <summary>
    ''' Checks the input, divides the beam into short members, passes nodes, members, supports and
    ''' member loads to cStiffnessAnalysis, then turns its output into the result arrays and maxima.
    ''' On bad input it returns False with ErrorMessage set and HaveResults False.
    ''' </summary>
    Public Function Analyse() As Boolean
        Dim sp As cBeam, ld As cBeamLoad
        Dim i, j, k, n As Integer
        Dim nVert, nFixed As Integer
        Dim xs As New List(Of Double), xl As List(Of Double)
        Dim spanFirstNode(), spanLastNode() As Integer

        HaveResults = False
        ErrorMessage = ""
        n = Spans.Count
        If n = 0 Then ErrorMessage = "Enter at least one span." : Return False
        ' Supports must reach index n: a beam of n spans has n + 1 support positions.
        If Supports Is Nothing OrElse UBound(Supports) < n Then ErrorMessage = "Give a support at each end of every span." : Return False
        If YoungsModulus <= 0 Then ErrorMessage = "Young's modulus must be greater than zero." : Return False
        For i = 1 To n
            sp = Spans(i)
            If sp.Span <= 0 Then ErrorMessage = "Span " & i & ": the length must be greater than zero." : Return False
            If sp.Ibend <= 0 Then ErrorMessage = "Span " & i & ": the second moment of area must be greater than zero." : Return False
            If sp.cLoads IsNot Nothing Then
                j = 0
                For Each ld In sp.cLoads
                    j = j + 1
                    ' A point load may sit anywhere from 0 to the span end; a distributed load
                    ' also needs a < b <= span.
                    If ld.Dist_a < 0 Or ld.Dist_a > sp.Span Or (IsDistributed(ld) And (ld.Dist_b <= ld.Dist_a Or ld.Dist_b > sp.Span)) Then
                        ErrorMessage = "Span " & i & ", load " & j & ": the load must lie on the span (0 <= a < b <= " & sp.Span & ")."
                        Return False
                    End If
                Next ld
            End If
        Next i
        ' Fixed supports also count as vertical supports, so one Fixed support, or any two Pinned
        ' or Fixed ones, passes the check below.
        For i = 0 To n
            Select Case Supports(i)
                Case "Fixed" : nFixed = nFixed + 1 : nVert = nVert + 1
                Case "Pinned" : nVert = nVert + 1
            End Select
        Next i
        If nFixed = 0 And nVert < 2 Then ErrorMessage = "The beam is not stable: give it a fixed support or two pinned supports." : Return False

        ' Nodes: every span divided evenly, plus the load points
        ReDim spanFirstNode(n), spanLastNode(n)
        ' Running distance from the beam's left end to the start of the current span.
        Dim x0 As Double = 0
        xs.Add(0)
        For i = 1 To n
            sp = Spans(i)
            ' Written back to the span because the drawing and printing code read StartOffset, and
            ' the result loop below reads the node range.
            sp.ID = i
            sp.StartOffset = x0
            xl = New List(Of Double)
            ' Even divisions: a 6 m span with 40 divisions gets points every 0.15 m.
            For k = 1 To Divisions
                xl.Add(sp.Span * k / Divisions)
            Next k
            If sp.cLoads IsNot Nothing Then
                For Each ld In sp.cLoads
                    ' A load at 0 is skipped because the span's start is already a node; load ends
                    ' become nodes, so every point load and every start or end of a distributed
                    ' load falls on a node.
                    If ld.Dist_a > 0 Then xl.Add(ld.Dist_a)
                    If IsDistributed(ld) Then xl.Add(ld.Dist_b)
                Next ld
            End If
            xl.Sort()
            spanFirstNode(i) = xs.Count
            For k = 0 To xl.Count - 1
                ' After sorting, a point is added only when it lies more than a billionth of the
                ' span past the last node. A load at 3.0 on that 6 m span equals the 20th division
                ' and is dropped as a duplicate; a load at 2.0 adds a node between 1.95 and 2.1.
                If x0 + xl(k) - xs(xs.Count - 1) > sp.Span * 0.000000001 Then xs.Add(x0 + xl(k))
            Next k
            ' Node numbers are 1-based: spanFirstNode is the span's left node, shared with the
            ' previous span, and spanLastNode its right node.
            spanLastNode(i) = xs.Count
            sp.StartNode = spanFirstNode(i)
            sp.EndNode = spanLastNode(i)
            x0 = x0 + sp.Span
        Next i

        ' Nodes lie in a row, so there is one member fewer than there are nodes.
        Dim NN As Integer = xs.Count
        Dim NM As Integer = NN - 1
        ' All solver arrays are 1-based and row 0 is left unused.
        Dim ND(NN, 2), MB(NM, 5) As Double
        Dim memSpan(NM) As Integer
        NodeX = xs.ToArray()
        For k = 1 To NN
            ND(k, 1) = xs(k - 1)
            ' Every node lies on the line y = 0.
            ND(k, 2) = 0
        Next k
        For i = 1 To n
            sp = Spans(i)
            ' Member k joins node k to node k + 1, and memSpan records its span.
            For k = spanFirstNode(i) To spanLastNode(i) - 1
                MB(k, 1) = k
                MB(k, 2) = k + 1
                MB(k, 3) = IIf(sp.Ax > 0, sp.Ax, 1.0#)
                MB(k, 4) = sp.Ibend
                MB(k, 5) = 1
                memSpan(k) = i
            Next k
        Next i

        ' Supports: code digits 1 = X, 2 = Y, 3 = rotation
        Dim supNode As New List(Of Integer), supCode As New List(Of Double), supIndex As New List(Of Integer)
        For i = 0 To n
            Dim code As Double = 0
            If Supports(i) = "Pinned" Then code = 12
            If Supports(i) = "Fixed" Then code = 123
            If code > 0 Then
                ' Support 0 is node 1; support i is the right node of span i.
                supNode.Add(IIf(i = 0, 1, spanLastNode(Math.Max(i, 1))))
                supCode.Add(code)
                supIndex.Add(i)
            End If
        Next i
        ' One row per restrained support: node number, then the restraint code.
        Dim Rs(supNode.Count, 2) As Double
        For k = 1 To supNode.Count
            Rs(k, 1) = supNode(k - 1)
            Rs(k, 2) = supCode(k - 1)
        Next k

        ' Member loads: (1) start node, (2) end node, (3) 1 distributed / 0 point, (4) value at the
        ' start, (5) value at the end, (6) distance from the member start, (7) loaded length,
        ' (14) 2 = global Y, where the solver takes a positive value as acting upwards
        Dim loads As New List(Of Double())
        For i = 1 To n
            sp = Spans(i)
            If sp.cLoads Is Nothing Then Continue For
            x0 = sp.StartOffset
            For Each ld In sp.cLoads
                ' A load with no point value starts as placed, so only its distributed part is
                ' handled; a load carrying both parts is placed twice.
                Dim placed As Boolean = (ld.PointValue = 0)
                For k = spanFirstNode(i) To spanLastNode(i) - 1
                    ' The member's ends, measured from the span's start like the load distances.
                    Dim e0 As Double = xs(k - 1) - x0, e1 As Double = xs(k) - x0
                    Dim tol As Double = sp.Span * 0.000000001
                    If Not placed Then
                        ' The point load goes on the member that starts at the load point, at
                        ' distance 0; a load at the span's very end matches no member start, so it
                        ' goes on the span's last member at that member's full length.
                        If Math.Abs(ld.Dist_a - e0) < tol Or (k = spanLastNode(i) - 1 And Math.Abs(ld.Dist_a - e1) < tol) Then
                            loads.Add(MemberLoad(k, 0, ld.PointValue, 0, IIf(Math.Abs(ld.Dist_a - e0) < tol, 0, e1 - e0), 0))
                            placed = True
                        End If
                    End If
                    If IsDistributed(ld) Then
                        ' The distributed load is clipped to this member and its values at the
                        ' clipped ends are found by WAt. Since load ends are nodes, a member
                        ' either lies wholly inside the load or shares at most its end with it,
                        ' which fails the length test.
                        Dim s0 As Double = Math.Max(ld.Dist_a, e0), s1 As Double = Math.Min(ld.Dist_b, e1)
                        If s1 - s0 > tol Then
                            loads.Add(MemberLoad(k, 1, WAt(ld, s0), WAt(ld, s1), s0 - e0, s1 - s0))
                        End If
                    End If
                Next k
            Next ld
        Next i
        ' Copies the load rows into a 2-D array, from column 1 to 14, as the solver takes them.
        Dim MLD(loads.Count, 14) As Double
        For k = 1 To loads.Count
            For j = 1 To 14
                MLD(k, j) = loads(k - 1)(j)
            Next j
        Next k

        ' The counts are set before the arrays are passed, and Solve2D must run before the results
        ' are read back.
        Dim SA As New cStiffnessAnalysis
        With SA
            .EYoung = YoungsModulus
            .NumberofNodes = NN
            .NumberofMembers = NM
            .NumberofSupportReleases = supNode.Count
            .NumberofSupportSprings = 0
            .NumberofNodeLoads = 0
            .NumberofMemberLoads = loads.Count
            .PassNodeArray(ND)
            .PassMemberArray(MB)
            .PassSupportReleaseArray(Rs)
            .PassMemberLoadArray(MLD)
            .Solve2D()
        End With
        Dim EF(,), DF(,), RE(,) As Double
        SA.PassElementForces(EF)
        SA.PassDeflections(DF)
        SA.PassReactions(RE)

        ' Results along the beam
        ReDim X(2 * NM - 1), Shear(2 * NM - 1), Moment(2 * NM - 1), Deflection(NN - 1)
        ' Each member gives two points, its start and its end. Where two members meet, the same x
        ' appears twice, so a jump in shear at a point load shows as a vertical step. The start
        ' moment and end shear are negated to give one sign convention along the beam.
        For k = 1 To NM
            X(2 * k - 2) = xs(k - 1)
            X(2 * k - 1) = xs(k)
            Shear(2 * k - 2) = EF(k, 2)
            Moment(2 * k - 2) = -EF(k, 3)
            Shear(2 * k - 1) = -EF(k, 5)
            Moment(2 * k - 1) = EF(k, 6)
        Next k
        For k = 1 To NN
            ' Negated because the solver's Y is positive upwards, while deflection here is
            ' positive downwards.
            Deflection(k - 1) = -DF(k, 2)
        Next k
        ' Fresh arrays, so free ends keep zero reactions.
        ReDim ReactionV(n), ReactionM(n)
        For k = 1 To supNode.Count
            ReactionV(supIndex(k - 1)) = RE(k, 2)
            ReactionM(supIndex(k - 1)) = RE(k, 3)
        Next k
        ' Only the first restrained support's reaction is tested. The stability check above
        ' ensures that there is one.
        If Double.IsNaN(ReactionV(supIndex(0))) Or Double.IsInfinity(ReactionV(supIndex(0))) Then
            ErrorMessage = "The beam could not be solved: check the supports."
            Return False
        End If

        ' Maxima over the beam and per span
        MaxMoment = Double.MinValue : MinMoment = Double.MaxValue : MaxShear = 0 : MaxDeflection = 0
        ' MaxMoment and MinMoment start at the extreme doubles, so the first point always sets
        ' both; MaxShear starts at 0 and keeps the signed value with the largest size.
        For k = 0 To 2 * NM - 1
            If Moment(k) > MaxMoment Then MaxMoment = Moment(k) : MaxMomentX = X(k)
            If Moment(k) < MinMoment Then MinMoment = Moment(k) : MinMomentX = X(k)
            If Math.Abs(Shear(k)) > Math.Abs(MaxShear) Then MaxShear = Shear(k) : MaxShearX = X(k)
        Next k
        ' Deflection maxima come from the nodes only, not from points between them.
        For k = 0 To NN - 1
            If Math.Abs(Deflection(k)) > Math.Abs(MaxDeflection) Then MaxDeflection = Deflection(k) : MaxDeflectionX = xs(k)
        Next k
        ' For a first span of 40 divisions with no loads, spanFirstNode = 1 and spanLastNode = 41,
        ' so the start values come from point 0 and the end values from point 79.
        For i = 1 To n
            sp = Spans(i)
            k = spanFirstNode(i)
            sp.BM_Start = Moment(2 * k - 2)
            sp.StartShear = Shear(2 * k - 2)
            k = spanLastNode(i) - 1
            sp.BM_End = Moment(2 * k - 1)
            sp.EndShear = Shear(2 * k - 1)
            sp.BM_span = Double.MinValue
            ' From the start point of the span's first member to the end point of its last member
            ' (2 × spanLastNode − 3).
            For k = 2 * spanFirstNode(i) - 2 To 2 * spanLastNode(i) - 3
                If Moment(k) > sp.BM_span Then sp.BM_span = Moment(k) : sp.BM_span_i = X(k) - sp.StartOffset
            Next k
            sp.MaxDeflection = 0 : sp.MaxAbsDeflection = 0
            ' 0-based node indices cover both end nodes of the span. MaxDeflection starts at 0, so
            ' it stays 0 when the whole span deflects upwards.
            For k = spanFirstNode(i) - 1 To spanLastNode(i) - 1
                If Deflection(k) > sp.MaxDeflection Then sp.MaxDeflection = Deflection(k)
                If Math.Abs(Deflection(k)) > sp.MaxAbsDeflection Then sp.MaxAbsDeflection = Math.Abs(Deflection(k))
            Next k
        Next i
        HaveResults = True
        Return True
    End Function

    ''' <summary>
    ''' A load from one grid row: "Point" (P at a), "UDL" (w1 from a to b) or "Linear" (w1 at a to
    ''' w2 at b); a blank b is the span end L.
    ''' </summary>
    Public Shared Function NewLoad(ByVal LoadType As String, ByVal w1 As String, ByVal w2 As String, ByVal a As String, ByVal b As String, ByVal L As Double) As cBeamLoad
        ' Val reads the leading number of the text and gives 0 for text that has none.
        Dim ld As New cBeamLoad
        ld.Description = LoadType
        ld.Dist_a = Val(a)
        Select Case LoadType
            Case "Point"
                ld.PointValue = Val(w1)
            Case "Linear"
                ld.UDL1 = Val(w1)
                ld.UDL2 = Val(w2)
            ' Any type other than Point or Linear becomes a UDL of w1 at both ends; w2 is ignored.
            Case Else
                ld.Description = "UDL"
                ld.UDL1 = Val(w1)
                ld.UDL2 = Val(w1)
        End Select
        ' Dist_b is set for point loads too, but it is used only for distributed loads.
        ld.Dist_b = IIf(Trim(b) = "", L, Val(b))
        Return ld
    End Function

    Private Function IsDistributed(ByVal ld As cBeamLoad) As Boolean
        ' A Linear load with both values zero counts as neither distributed nor point, so Analyse
        ' and the drawing ignore it.
        Return ld.UDL1 <> 0 Or ld.UDL2 <> 0
    End Function

    ''' <summary>Load per length at distance s along the span.</summary>
    Private Function WAt(ByVal ld As cBeamLoad, ByVal s As Double) As Double
        ' For example, UDL1 = 2 at a = 1 and UDL2 = 6 at b = 3 give 4 at s = 2.
        Return ld.UDL1 + (ld.UDL2 - ld.UDL1) * (s - ld.Dist_a) / (ld.Dist_b - ld.Dist_a)
    End Function

    Private Function MemberLoad(ByVal m As Integer, ByVal LoadType As Double, ByVal w1 As Double, ByVal w2 As Double, ByVal a As Double, ByVal c As Double) As Double()
        Dim r(14) As Double
        ' Values are negated because the solver takes upward as positive and loads here act
        ' downwards when positive; r(0) and r(8) to r(13) stay zero.
        r(1) = m : r(2) = m + 1 : r(3) = LoadType : r(4) = -w1 : r(5) = -w2 : r(6) = a : r(7) = c : r(14) = 2
        Return r
    End Function

#Region "Diagrams and printing"
    ''' <summary>Draws the beam with its supports and loads, then the shear, moment and deflection diagrams, stacked in box.</summary>
    Public Sub DrawDiagrams(ByVal g As Graphics, ByVal box As RectangleF)
        Dim F As New Font("Arial", 8, FontStyle.Regular)
        ' The box is split into four equal bands, from the top: beam, shear, moment and
        ' deflection.
        Dim h As Single = box.Height / 4
        Dim L As Double = TotalLength
        ' A 50-unit left margin keeps the titles and labels clear of the plots; sx converts beam
        ' length to drawing units.
        Dim xl As Single = box.Left + 50, xr As Single = box.Right - 10
        If L <= 0 Then Exit Sub
        Dim sx As Double = (xr - xl) / L
        Dim sp As cBeam, ld As cBeamLoad, i, k As Integer

        ' Beam, supports and loads
        Dim yb As Single = box.Top + h * 0.65F
        g.DrawString("Beam", F, Brushes.Black, box.Left, box.Top)
        g.DrawLine(New Pen(Color.Black, 3), xl, yb, xr, yb)
        ' Free ends draw nothing.
        For i = 0 To Spans.Count
            Dim xsup As Single = xl + sx * SupportX(i)
            Select Case Supports(i)
                Case "Pinned"
                    g.DrawPolygon(Pens.Black, New PointF() {New PointF(xsup, yb), New PointF(xsup - 6, yb + 10), New PointF(xsup + 6, yb + 10)})
                Case "Fixed"
                    g.DrawLine(New Pen(Color.Black, 3), xsup, yb - 10, xsup, yb + 10)
                    For k = -10 To 6 Step 4
                        ' Hatching goes to the left of the wall at the left end and to the right
                        ' of it elsewhere.
                        g.DrawLine(Pens.Black, xsup, yb + k, xsup + CSng(IIf(i = 0, -5, 5)), yb + k + 4)
                    Next k
            End Select
        Next i
        For Each sp In Spans
            If sp.cLoads Is Nothing Then Continue For
            For Each ld In sp.cLoads
                Dim xa As Single = xl + sx * (sp.StartOffset + ld.Dist_a)
                If ld.PointValue <> 0 Then
                    g.DrawLine(Pens.Red, xa, yb - h * 0.5F, xa, yb - 2)
                    g.DrawLine(Pens.Red, xa - 3, yb - 7, xa, yb - 2)
                    g.DrawLine(Pens.Red, xa + 3, yb - 7, xa, yb - 2)
                End If
                If IsDistributed(ld) Then
                    Dim xb As Single = xl + sx * (sp.StartOffset + ld.Dist_b)
                    Dim wm As Double = Math.Max(Math.Abs(ld.UDL1), Math.Abs(ld.UDL2))
                    ' Heights are scaled to the larger end value, at most 0.35 of a band; wm
                    ' cannot be zero because the load is distributed.
                    Dim h1 As Single = h * 0.35F * Math.Abs(ld.UDL1) / wm, h2 As Single = h * 0.35F * Math.Abs(ld.UDL2) / wm
                    g.DrawPolygon(Pens.Blue, New PointF() {New PointF(xa, yb - 2), New PointF(xa, yb - 2 - h1), New PointF(xb, yb - 2 - h2), New PointF(xb, yb - 2)})
                End If
            Next ld
        Next sp

        DrawCurve(g, F, New RectangleF(box.Left, box.Top + h, box.Width, h), "Shear (" & UnitForce & ")", X, Shear, 1, xl, sx)
        DrawCurve(g, F, New RectangleF(box.Left, box.Top + 2 * h, box.Width, h), "Moment (" & UnitMoment & ")", X, Moment, 1, xl, sx)
        ' Plotted in display units. The negative factor draws downward deflection below the base
        ' line.
        DrawCurve(g, F, New RectangleF(box.Left, box.Top + 3 * h, box.Width, h), "Deflection (" & UnitDeflection & ", drawn downwards)", NodeX, Deflection, -DeflectionFactor, xl, sx)
    End Sub

    ''' <summary>One diagram: values times factor plotted upwards about a base line (a negative factor draws them downwards); the extremes are labelled with their own sign.</summary>
    Private Sub DrawCurve(ByVal g As Graphics, ByVal F As Font, ByVal r As RectangleF, ByVal title As String, ByVal xv() As Double, ByVal v() As Double, ByVal factor As Double, ByVal xl As Single, ByVal sx As Double)
        ' vMax and vMin start at 0, so the base line always lies within the plotted range.
        Dim k As Integer, vMax As Double = 0, vMin As Double = 0
        If xv Is Nothing OrElse v Is Nothing Then Exit Sub
        For k = 0 To v.Length - 1
            vMax = Math.Max(vMax, v(k) * factor)
            vMin = Math.Min(vMin, v(k) * factor)
        Next k
        Dim rng As Double = vMax - vMin
        ' When every value is zero, a range of 1 avoids dividing by zero.
        If rng = 0 Then rng = 1
        Dim sy As Double = (r.Height - 16) / rng
        ' The base line sits 8 units below the band's top, plus the height taken by the largest
        ' positive value.
        Dim y0 As Single = r.Top + 8 + vMax * sy
        g.DrawString(title, F, Brushes.Black, r.Left, r.Top)
        g.DrawLine(Pens.Gray, xl, y0, CSng(xl + sx * TotalLength), y0)
        ' Two extra points join the curve to the base line at both ends, closing the filled
        ' polygon.
        Dim pts(v.Length + 1) As PointF
        pts(0) = New PointF(xl + sx * xv(0), y0)
        For k = 0 To v.Length - 1
            pts(k + 1) = New PointF(xl + sx * xv(k), y0 - v(k) * factor * sy)
        Next k
        pts(v.Length + 1) = New PointF(xl + sx * xv(v.Length - 1), y0)
        g.FillPolygon(New SolidBrush(Color.FromArgb(80, Color.SteelBlue)), pts)
        g.DrawLines(Pens.SteelBlue, pts)
        ' Multiplying back by the factor's sign labels the values as stored. With deflection 0.005
        ' m and factor −1000, vMax is 0 and vMin is −5, so the top label reads 0.00 and the bottom
        ' label 5.00.
        g.DrawString(Format(vMax * Math.Sign(factor), "0.00"), F, Brushes.Black, r.Left, r.Top + 12)
        g.DrawString(Format(vMin * Math.Sign(factor), "0.00"), F, Brushes.Black, r.Left, r.Bottom - 14)
    End Sub

    ''' <summary>Support positions along the beam, 0..spans.</summary>
    Private ReadOnly Property SupportX() As Double()
        Get
            ' Cumulative span lengths, with s(0) = 0.
            Dim s(Spans.Count) As Double, i As Integer, sp As cBeam
            For i = 1 To Spans.Count
                sp = Spans(i)
                s(i) = s(i - 1) + sp.Span
            Next i
            Return s
        End Get
    End Property

    ''' <summary>Prints the spans, loads, reactions and maxima from y down, then the diagrams.</summary>
    Public Sub PrintResults(ByVal e As PrintPageEventArgs, ByRef y As Single)
        ' The caller's y is advanced past everything drawn, so it can continue below.
        Dim F As New Font("Courier New", 9, FontStyle.Regular)
        Dim FBold As New Font("Courier New", 9, FontStyle.Bold)
        Dim l As Single = F.GetHeight(e.Graphics)
        Dim x As Single = e.MarginBounds.Left
        Dim sp As cBeam, ld As cBeamLoad, i, j As Integer

        e.Graphics.DrawString("Beam analysis  (E = " & Format(YoungsModulus, "0.###E+0") & ")", FBold, Brushes.Black, x, y) : y += l
        For i = 1 To Spans.Count
            sp = Spans(i)
            e.Graphics.DrawString("Span " & i & ": L = " & Format(sp.Span, "0.000") & " " & UnitLength & ",  I = " & Format(sp.Ibend, "0.###E+0") & _
                ",  supports " & Supports(i - 1) & " / " & Supports(i), F, Brushes.Black, x, y) : y += l
            If sp.cLoads IsNot Nothing Then
                j = 0
                For Each ld In sp.cLoads
                    j = j + 1
                    Dim s As String = "   load " & j & ": " & ld.Description & "  "
                    If ld.PointValue <> 0 Then s = s & Format(ld.PointValue, "0.00") & " " & UnitForce & " at a = " & Format(ld.Dist_a, "0.000")
                    If IsDistributed(ld) Then s = s & Format(ld.UDL1, "0.00") & " to " & Format(ld.UDL2, "0.00") & " " & UnitForce & "/" & UnitLength & _
                        " from " & Format(ld.Dist_a, "0.000") & " to " & Format(ld.Dist_b, "0.000")
                    e.Graphics.DrawString(s, F, Brushes.Black, x, y) : y += l
                Next ld
            End If
        Next i
        ' The input is printed even when there are no results.
        If Not HaveResults Then Exit Sub
        y += l
        e.Graphics.DrawString("Reactions (upwards +ve)", FBold, Brushes.Black, x, y) : y += l
        For i = 0 To Spans.Count
            If Supports(i) <> "Free" Then
                ' The support numbers printed are 1-based; the moment is shown only for Fixed
                ' supports.
                e.Graphics.DrawString("   support " & i + 1 & " (" & Supports(i) & "): R = " & Format(ReactionV(i), "0.00") & " " & UnitForce & _
                    IIf(Supports(i) = "Fixed", ",  M = " & Format(ReactionM(i), "0.00") & " " & UnitMoment, ""), F, Brushes.Black, x, y) : y += l
            End If
        Next i
        y += l
        e.Graphics.DrawString("Maximum values", FBold, Brushes.Black, x, y) : y += l
        e.Graphics.DrawString(ResultsText(), F, Brushes.Black, x, y)
        ' ResultsText gives four lines, so y advances by four lines after it is printed.
        y += 4 * l
        ' The diagrams take at most 480 units and leave five lines above the bottom margin for the
        ' footers. For example, bottom 1000, l = 15 and y = 600 give min(480, 325) = 325. They are
        ' drawn only when the height exceeds 120.
        Dim hDiag As Single = Math.Min(480, e.MarginBounds.Bottom - 5 * l - y)
        If hDiag > 120 Then
            DrawDiagrams(e.Graphics, New RectangleF(x, y, e.MarginBounds.Width, hDiag))
            y += hDiag
        End If
    End Sub

    ''' <summary>The calc sheet's three footnote lines at the foot of a page.</summary>
    Public Shared Sub PrintFooters(ByVal e As PrintPageEventArgs)
        Dim F As New Font("Courier New", 9, FontStyle.Regular)
        Dim h As Single = F.GetHeight(e.Graphics)
        ' Starts four lines above the bottom margin, so the three lines end one line above it.
        Dim y As Single = e.MarginBounds.Bottom - 4 * h
        ' Footer1 to Footer3 read the calc-sheet data without showing the dialog.
        e.Graphics.DrawString(Footer1, F, Brushes.Black, e.MarginBounds.Left, y) : y += h
        e.Graphics.DrawString(Footer2, F, Brushes.Black, e.MarginBounds.Left, y) : y += h
        e.Graphics.DrawString(Footer3, F, Brushes.Black, e.MarginBounds.Left, y)
    End Sub

    ''' <summary>The maxima as lines of text, for a label or the print.</summary>
    Public Function ResultsText() As String
        If Not HaveResults Then Return ""
        ' Deflection is scaled to display units; every x is in beam length units.
        Return "Max sagging moment = " & Format(MaxMoment, "0.00") & " " & UnitMoment & " at x = " & Format(MaxMomentX, "0.000") & " " & UnitLength & vbCrLf & _
            "Max hogging moment = " & Format(MinMoment, "0.00") & " " & UnitMoment & " at x = " & Format(MinMomentX, "0.000") & " " & UnitLength & vbCrLf & _
            "Max shear          = " & Format(MaxShear, "0.00") & " " & UnitForce & " at x = " & Format(MaxShearX, "0.000") & " " & UnitLength & vbCrLf & _
            "Max deflection     = " & Format(MaxDeflection * DeflectionFactor, "0.000") & " " & UnitDeflection & " at x = " & Format(MaxDeflectionX, "0.000") & " " & UnitLength
    End Function
#End Region
End Class
