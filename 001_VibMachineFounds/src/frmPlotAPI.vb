''' <summary>
''' Shows a 3D model of nodes, shape faces, plotting faces and inertia lines in a picture box as a
''' 2D view that can be rotated, panned, zoomed, picked and printed. Callers hand in the node, face,
''' shape and inertia collections through the write-only properties and then call PlotStructure.
''' Button-driven view changes go through GetViewData, which updates the working coordinates px, py
''' and pz through ApplyRotationArray and TransformNodes, may refit scale and offset with ScalePlot,
''' and redraws with RunPlot. Each draw builds a fresh bitmap and maps a model point (x, y) to pixel
''' (mOffsetX + x * mScale, mOffsetY - y * mScale); the mouse handlers invert that map for picking
''' and rubber-band zoom. Preset views restore px, py and pz from the stored X, Y and z first, while
''' step rotations add onto the current working coordinates.
''' </summary>
Friend Class frmPlotAPI
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Orders row indices of a two-dimensional Double array by each row's value in column 2, so an
    ''' index list can be sorted without moving the rows; it keeps a reference to the array passed
    ''' to New.
    ''' </summary>
    Class RectangularComparer
        Implements IComparer
        Private sortArray(,) As Double
        Public Sub New(ByVal theArray(,) As Double)
            sortArray = theArray
        End Sub

        ''' <summary>
        ''' Both arguments must be boxed Integer row numbers, since DirectCast throws
        ''' InvalidCastException otherwise. Example: with sortArray(3, 2) = 1.5 and sortArray(5, 2)
        ''' = 0.2, Compare(3, 5) returns 1, so row 5 sorts ahead of row 3.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim result As Integer
            Dim row1 As Integer = DirectCast(x, Integer)
            Dim row2 As Integer = DirectCast(y, Integer)
            result = sortArray(row1, 2).CompareTo(sortArray(row2, 2))
            Compare = result
        End Function
    End Class

    ''' <summary>
    ''' Provides the Rot3, Scale3 and TransformNodesByCollectionRetained calls used for every view
    ''' change; it is created in the Load handler, so no transform or redraw can run before the form
    ''' has loaded.
    ''' </summary>
    Private mcPlot As cGraphicsTorterio

    ''' <summary>
    ''' mScale is pixels per model unit, and mOffsetX and mOffsetY are the pixel position of the
    ''' model origin; every drawing and mouse conversion in this class goes through these three
    ''' values.
    ''' </summary>
    Private mTx, mTy, mTz, mThetaX, mThetaY, mThetaZ, mScale, mOffsetX, mOffsetY As Double
    Private mcNodes, mcMembers As Collection
    Private mcAxesNodes, mcAxesMembers, mcInertias, mcShapes As Collection
    ''' <summary>
    ''' Faces picked by FindNode, one entry per matching node, so the same face can appear more than
    ''' once; the highlight pass runs only while this holds entries.
    ''' </summary>
    Private mcHighLightedFaces As New Collection
    ''' <summary>
    ''' Parent shapes of the picked faces, added in step with mcHighLightedFaces and used only when
    ''' mShowShape is set.
    ''' </summary>
    Private mcHighLightedShapes As New Collection
    Private mShowShape As Boolean
    Private mcPlottingFaces As Collection
    Private mPlotNodes, mPlotAxes As Boolean
    Private mPlotEquipment As Boolean = False
    Private mPlotFoundation As Boolean = False
    Private Const mPi As Double = 3.141592653589793
    Private mZoomIndex As Short
    ''' <summary>
    ''' Step size in radians for the six step-rotation buttons, converted from the degrees in
    ''' txtThetaIncrement on load and on every text change.
    ''' </summary>
    Private mThetaIncrement As Double
    Private mDrawRectangleInProgress As Boolean
    Private mStartX As Double
    Private mStartY As Double

    Private mLastX As Double
    Private mLastY As Double

    Friend m_StartPoint As Point ' start of selection area
    Friend m_LastPoint As Point ' end of selection area
    Private mSelectingNode As Boolean
    Private mPlotWireLine, mPlotShapes As Boolean
    Private mIsPrintPreview As Boolean


    ''' <summary>
    ''' Keeps a reference to the caller's collection and copies each node's X, Y and z into px, py
    ''' and pz, so the working coordinates start unrotated before PlotStructure applies its first
    ''' view.
    ''' </summary>
    Public WriteOnly Property NodeCollection() As Collection
        Set(ByVal Value As Collection)
            mcNodes = Value
            Dim n As cNode
            For Each n In mcNodes
                With n
                    .px = .X : .py = .Y : .pz = .z
                End With
            Next

        End Set
    End Property
    Public WriteOnly Property MemberCollection() As Collection
        Set(ByVal Value As Collection)
            mcMembers = Value
        End Set
    End Property

    ''' <summary>
    ''' Keeps a reference to the caller's faces; TransformNodes moves their nodes with every
    ''' rotation, and PlotTransformedShapes fills them when foundation or equipment plotting is on
    ''' or when whole shapes are highlighted.
    ''' </summary>
    Public WriteOnly Property PlottingFacesCollection() As Collection
        Set(ByVal Value As Collection)
            mcPlottingFaces = New Collection
            mcPlottingFaces = Value
        End Set
    End Property

    ''' <summary>
    ''' Shapes whose faces are outlined on every draw and searched by FindNode.
    ''' </summary>
    Public WriteOnly Property ShapesCollection() As Collection
        Set(ByVal Value As Collection)
            mcShapes = Value
        End Set
    End Property
    ''' <summary>
    ''' Objects whose LineCollection members are drawn as thick red lines between nodes looked up in
    ''' mcNodes by the members' start and end numbers.
    ''' </summary>
    Public WriteOnly Property InertiasCollection() As Collection
        Set(ByVal Value As Collection)
            mcInertias = Value
        End Set
    End Property

    ''' <summary>
    ''' Entry point for a caller that has already set the collections and loaded the form. It
    ''' applies the same 36, 45 and 36 degree angles as view 12 but without resetting px, py and pz
    ''' first, so it relies on the working coordinates still matching X, Y and z; it then fits the
    ''' view with ScalePlot and draws.
    ''' </summary>
    Public Sub PlotStructure()

        mThetaX = 2 * mPi / 10
        mThetaY = mPi / 4
        mThetaZ = 2 * mPi / 10
        ApplyRotationArray(mThetaX, 0, 0)
        ApplyRotationArray(0, mThetaY, 0)
        ApplyRotationArray(0, 0, mThetaZ)
        ScalePlot()
        RunPlot()
    End Sub
    Private Sub cmdPlanes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPlanes.Click
        ' Clearing the picked faces and shapes stops all highlighting, because the highlight pass
        ' runs only when mcHighLightedFaces is not empty.
        mcHighLightedFaces = New Collection
        mcHighLightedShapes = New Collection
        RunPlot()
    End Sub

    ''' <summary>
    ''' Applies the view change chosen by Index and redraws. 0 to 3 pan, 4 and 5 zoom, 6 to 11
    ''' rotate by one step on top of the current working coordinates, and 12 to 17 reset px, py and
    ''' pz from X, Y and z before applying fixed or typed angles.
    ''' </summary>
    Private Sub GetViewData(ByRef Index As Short)
        Dim overlapdistX As Double = 0.015 '  fraction of picSlab dimension
        Dim overlapdistY As Double = 0.015
        mZoomIndex = Index
        With picPlot
            Select Case Index
                ' Each pan moves the origin by 3 percent of the picture width, in both directions;
                ' with a 500-pixel-wide picture one step is 15 pixels.
                Case 0
                    'UP
                    mOffsetY = mOffsetY - (picPlot.Width * 0.03)

                Case 1
                    'RIGHT
                    mOffsetX = mOffsetX + (picPlot.Width * 0.03)


                Case 2
                    'DOWN
                    mOffsetY = mOffsetY + (picPlot.Width * 0.03)

                Case 3
                    'LEFT
                    mOffsetX = mOffsetX - (picPlot.Width * 0.03)


                ' Zoom changes only the scale, about the model origin rather than the picture
                ' centre; three zoom-in steps give 1.03 cubed, about 1.093 times the starting
                ' scale.
                Case 4, 5
                    'ZOOM IN/OUT
                    If Index = 5 Then
                        'ZOOM OUT
                        mScale = mScale * 0.97
                    Else
                        'ZOOM IN
                        mScale = mScale * 1.03

                    End If

                ' Step rotations keep mThetaX, mThetaY and mThetaZ as running totals for the text
                ' boxes, but the rotation itself is applied to the already-rotated coordinates
                ' rather than rebuilt from the totals.
                Case 6
                    mThetaX = mThetaX - mThetaIncrement
                    ApplyRotationArray(-mThetaIncrement, 0, 0)

                Case 9
                    mThetaX = mThetaX + mThetaIncrement
                    ApplyRotationArray(mThetaIncrement, 0, 0)

                Case 7
                    mThetaY = mThetaY - mThetaIncrement
                    ApplyRotationArray(0, -mThetaIncrement, 0)

                Case 10
                    mThetaY = mThetaY + mThetaIncrement
                    ApplyRotationArray(0, mThetaIncrement, 0)

                Case 8
                    mThetaZ = mThetaZ - mThetaIncrement
                    ApplyRotationArray(0, 0, -mThetaIncrement)

                Case 11
                    mThetaZ = mThetaZ + mThetaIncrement
                    ApplyRotationArray(0, 0, mThetaIncrement)

                ' 2 * pi / 10 is 36 degrees and pi / 4 is 45 degrees; after the reset the angles
                ' are applied about X, then Y, then Z.
                Case 12 'ISO

                    ResetStructureCoordinates()

                    mThetaX = 2 * mPi / 10
                    mThetaY = mPi / 4
                    mThetaZ = 2 * mPi / 10

                    ApplyRotationArray(mThetaX, 0, 0)
                    ApplyRotationArray(0, mThetaY, 0)
                    ApplyRotationArray(0, 0, mThetaZ)

                Case 13 'SANITY
                    ResetStructureCoordinates()
                    mThetaX = 0
                    mThetaY = 0
                    mThetaZ = 0
                    ApplyRotationArray(0, 0, 0)
                    ApplyRotationArray(0, 0, 0)
                    ApplyRotationArray(0, 0, 0)

                ' The typed degrees are negated on the way in, matching the negation on the way
                ' out below, so the boxes round-trip: entering -36 in the X box gives mThetaX of
                ' +36 degrees in radians. Val reads a leading number and returns 0 for text that
                ' does not start with one.
                Case 14 'USER
                    ResetStructureCoordinates()
                    mThetaX = -Val(txtRotn_0.Text) * mPi / 180
                    mThetaY = -Val(txtRotn_1.Text) * mPi / 180
                    mThetaZ = -Val(txtRotn_2.Text) * mPi / 180
                    ApplyRotationArray(mThetaX, 0, 0)
                    ApplyRotationArray(0, mThetaY, 0)
                    ApplyRotationArray(0, 0, mThetaZ)

                Case 15 'X-Y
                    ResetStructureCoordinates()
                    mThetaX = 0
                    mThetaY = 0
                    mThetaZ = 0
                    ApplyRotationArray(mThetaX, 0, 0)
                    ApplyRotationArray(0, mThetaY, 0)
                    ApplyRotationArray(0, 0, mThetaZ)

                Case 16 'X-Z
                    ResetStructureCoordinates()
                    mThetaX = mPi / 2
                    mThetaY = 0
                    mThetaZ = 0
                    ApplyRotationArray(mThetaX, 0, 0)
                    ApplyRotationArray(0, mThetaY, 0)
                    ApplyRotationArray(0, 0, mThetaZ)

                ' View 17 turns 90 degrees about X and then 90 degrees about Y from the reset
                ' coordinates.
                Case 17 'Y-Z
                    ResetStructureCoordinates()
                    mThetaX = mPi / 2
                    mThetaY = mPi / 2
                    mThetaZ = 0
                    ApplyRotationArray(mThetaX, 0, 0)
                    ApplyRotationArray(0, mThetaY, 0)
                    ApplyRotationArray(0, 0, mThetaZ)

            End Select
        End With
        ' Shows each running angle in whole degrees with the sign flipped; CShort rounds to the
        ' nearest whole degree, with halves going to the even number, and raises OverflowException
        ' once a running total passes 32,767 degrees.
        txtRotn_0.Text = -CShort(mThetaX * 180 / mPi)
        txtRotn_1.Text = -CShort(mThetaY * 180 / mPi)
        txtRotn_2.Text = -CShort(mThetaZ * 180 / mPi)


        ' Only views 12 to 17 refit the plot to the rotated bounding box, so panning, zooming and
        ' stepping keep the current framing.
        If Index = 12 Or Index = 13 Or Index = 14 Then
            ScalePlot()
        End If

        If Index = 15 Or Index = 16 Or Index = 17 Then
            ScalePlot()
        End If

        RunPlot()

    End Sub
    ''' <summary>
    ''' Restores every working coordinate from the stored X, Y and z for the model nodes, the axes
    ''' nodes and the nodes of each plotting face. Shape face nodes are not reset here;
    ''' PlotTransformedShapes copies their px, py and pz from mcNodes by ID on every draw.
    ''' </summary>
    Private Sub ResetStructureCoordinates()
        Dim face As cFace
        Dim n As cNode
        For Each n In mcNodes
            With n
                .px = .X : .py = .Y : .pz = .z
            End With
        Next
        For Each n In mcAxesNodes
            With n
                .px = .X : .py = .Y : .pz = .z
            End With
        Next
        For Each face In mcPlottingFaces
            For Each n In face.NodeCollection
                With n
                    .px = .X : .py = .Y : .pz = .z
                End With
            Next
        Next
    End Sub

    Private Sub RunPlot()
        PlotTransformedStructureBMP()
    End Sub

    ''' <summary>
    ''' Clamps the factor to the range 1E-5 to 1E+7 and scales the model and face nodes by it,
    ''' leaving the axes unscaled. ScaleFactor is ByRef, so a caller passing 2E+7 in a variable gets
    ''' that variable set to 1E+7.
    ''' </summary>
    Private Sub ApplyScaleArray_nu(ByRef ScaleFactor As Double)
        Dim PlotShapeArea As Double
        Dim TXarray(4, 4) As Double
        Dim ShapeAreaMax As Double = 1.0E+7
        Dim ShapeAreaMin As Double = 0.00001
        If (ScaleFactor > ShapeAreaMax) Then ScaleFactor = ShapeAreaMax
        If (ScaleFactor < ShapeAreaMin) Then ScaleFactor = ShapeAreaMin
        With mcPlot
            .Scale3(ScaleFactor, ScaleFactor, ScaleFactor, TXarray)
            TransformNodes(TXarray, False)
        End With
    End Sub
    ''' <summary>
    ''' Fills one array per axis with Rot3, numbered 1, 2 and 3 for X, Y and Z, and applies them in
    ''' that order, each as a full pass over the nodes. Every caller passes at most one nonzero
    ''' angle, so the other passes use zero angles.
    ''' </summary>
    Private Sub ApplyRotationArray(ByRef ThetaX As Double, ByRef ThetaY As Double, ByRef ThetaZ As Double)
        Dim TXarrayZ(4, 4) As Double
        Dim TXarrayY(4, 4) As Double
        Dim TXarrayX(4, 4) As Double
        With mcPlot
            .Rot3(1, ThetaX, TXarrayX)
            TransformNodes(TXarrayX)
            .Rot3(2, ThetaY, TXarrayY)
            TransformNodes(TXarrayY)
            .Rot3(3, ThetaZ, TXarrayZ)
            TransformNodes(TXarrayZ)
        End With
    End Sub
    ''' <summary>
    ''' Applies one array to mcNodes, to every plotting face's own node objects and, unless
    ''' ScaleAxes is False, to the axes nodes. The only scaling call passes False, so the axes
    ''' follow rotations but not zoom.
    ''' </summary>
    Private Sub TransformNodes(ByRef TXarray(,) As Double, Optional ByRef ScaleAxes As Boolean = True)
        Dim face As cFace
        mcPlot.TransformNodesByCollectionRetained(mcNodes, TXarray)


        For Each face In mcPlottingFaces
            mcPlot.TransformNodesByCollectionRetained(face.NodeCollection, TXarray)
        Next
        If ScaleAxes Then mcPlot.TransformNodesByCollectionRetained(mcAxesNodes, TXarray)

    End Sub


    ''' <summary>
    ''' Redraws the whole picture into a new white bitmap in this order: node markers, shape
    ''' outlines and filled faces, inertia lines, then the axes, so later layers lie on top. Points
    ''' are drawn at px * mScale and -py * mScale relative to the translated origin, so model y
    ''' grows upward on screen.
    ''' </summary>
    Private Sub PlotTransformedStructureBMP()

        Dim TXarray(), NorthArrowLength As Double
        Dim dimFactor As Single = 10
        Dim NodeBMP As Bitmap
        Dim B As Drawing.SolidBrush
        Dim graphBMP As Drawing.Graphics
        Dim NodeDisplayRectangle As Drawing.Rectangle
        Dim n1, n2, n3, n4 As cNode
        Dim Inr As cInertiaObject
        Dim e As cElement
        Dim FontName As String = "Arial"
        Dim drawBrushR As New Drawing.SolidBrush(Color.Red)
        Dim drawBrushB As New Drawing.SolidBrush(Color.Black)
        Dim drawBrushG As New Drawing.SolidBrush(Color.Green)
        Dim NodeFont As New Font(FontName, 8, FontStyle.Regular)
        Dim format As StringFormat = New StringFormat(StringFormatFlags.DirectionRightToLeft)
        Dim DrawPen As New Pen(Color.Black, 0)
        Dim RedPen As New Pen(Color.Red, 1)
        Dim RedPenB As New Pen(Color.Red, 2)

        With picPlot
            ' The bitmap takes the picture box's size at the time of drawing, so after a resize
            ' the next redraw fills the new size.
            NodeBMP = New Bitmap(.Width, .Height, Imaging.PixelFormat.Format32bppPArgb)

            With graphBMP
                graphBMP = Graphics.FromImage(NodeBMP)
                graphBMP.Clear(Color.White)
                graphBMP.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                graphBMP.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias


            End With
        End With

        'CREATE NODE AND AXIAL POINT STRUCTURES FOR PLOTTING ON SCREEN
        Dim NorthArrowLinePen As New Drawing.Pen(Color.Red, 3)
        Dim LineWeightNorthArrowOuterHead As Double = 1
        Dim NorthArrowHeadSize As Double = 0.2

        With picPlot

            ' Moves the drawing origin to the model origin's pixel position; every later
            ' coordinate in this method and in the helpers it calls is relative to it.
            graphBMP.TranslateTransform(mOffsetX, mOffsetY)

            'READ INTO NODE ARRAY AND PLOT NODES
            On Error Resume Next
            ' Between the On Error Resume Next above and the On Error GoTo 0 below, a runtime
            ' error here or in a called helper is ignored and execution continues at the next
            ' statement of this method, so a missing node key costs part of a pass rather than the
            ' whole redraw.
            Dim iRow As Integer = 0
            ' Node IDs are banded: above 3000 black and above 2000 red, both only when mPlotNodes
            ' is set, labelled with the ID less the band base; above 1000 green, labelled P and
            ' the remainder, drawn always; -1 a black dot labelled R in red; other IDs are not
            ' drawn. Each marker is a 10-pixel circle centred on the node, with its label starting
            ' at the circle's right edge at node height.
            For Each n1 In mcNodes
                ' Example: ID 3005 is drawn as a black dot labelled 5.
                If n1.ID > 3000 Then
                    If mPlotNodes Then
                        NodeDisplayRectangle.X = CInt(n1.px * mScale - dimFactor / 2)
                        NodeDisplayRectangle.Y = CInt(-n1.py * mScale - dimFactor / 2)
                        NodeDisplayRectangle.Width = dimFactor
                        NodeDisplayRectangle.Height = dimFactor
                        Dim dx1 As Single = NodeDisplayRectangle.X + NodeDisplayRectangle.Width
                        Dim dy1 As Single = -n1.py * mScale

                        graphBMP.DrawEllipse(Pens.Black, NodeDisplayRectangle)
                        graphBMP.FillEllipse(drawBrushB, NodeDisplayRectangle)

                        graphBMP.DrawString(n1.ID - 3000, NodeFont, drawBrushB, dx1, dy1)
                    End If

                Else
                    If n1.ID > 2000 Then
                        If mPlotNodes Then
                            NodeDisplayRectangle.X = CInt(n1.px * mScale - dimFactor / 2)
                            NodeDisplayRectangle.Y = CInt(-n1.py * mScale - dimFactor / 2)
                            NodeDisplayRectangle.Width = dimFactor
                            NodeDisplayRectangle.Height = dimFactor
                            Dim dx1 As Single = NodeDisplayRectangle.X + NodeDisplayRectangle.Width
                            Dim dy1 As Single = -n1.py * mScale

                            graphBMP.DrawEllipse(Pens.Black, NodeDisplayRectangle)
                            graphBMP.FillEllipse(drawBrushR, NodeDisplayRectangle)

                            graphBMP.DrawString(n1.ID - 2000, NodeFont, drawBrushR, dx1, dy1)
                        End If

                    Else
                        ' Example: ID 1012 is labelled P12, since the subtraction binds tighter
                        ' than the string join.
                        If n1.ID > 1000 Then
                            NodeDisplayRectangle.X = CInt(n1.px * mScale - dimFactor / 2)
                            NodeDisplayRectangle.Y = CInt(-n1.py * mScale - dimFactor / 2)
                            NodeDisplayRectangle.Width = dimFactor
                            NodeDisplayRectangle.Height = dimFactor
                            Dim dx1 As Single = NodeDisplayRectangle.X + NodeDisplayRectangle.Width
                            Dim dy1 As Single = -n1.py * mScale

                            graphBMP.DrawEllipse(Pens.Black, NodeDisplayRectangle)
                            graphBMP.FillEllipse(drawBrushG, NodeDisplayRectangle)

                            graphBMP.DrawString("P" & n1.ID - 1000, NodeFont, drawBrushG, dx1, dy1)

                        Else
                            If n1.ID = -1 Then
                                NodeDisplayRectangle.X = CInt(n1.px * mScale - dimFactor / 2)
                                NodeDisplayRectangle.Y = CInt(-n1.py * mScale - dimFactor / 2)
                                NodeDisplayRectangle.Width = dimFactor
                                NodeDisplayRectangle.Height = dimFactor
                                Dim dx1 As Single = NodeDisplayRectangle.X + NodeDisplayRectangle.Width
                                Dim dy1 As Single = -n1.py * mScale
                                graphBMP.FillEllipse(drawBrushB, NodeDisplayRectangle)
                                graphBMP.DrawString("R", NodeFont, drawBrushR, dx1, dy1)

                            End If
                        End If

                    End If
                End If

            Next
            ' Shapes are drawn after the node markers, so filled faces can hide them.
            PlotTransformedShapes(graphBMP)


            ' Inertia line ends are looked up in mcNodes by their number as a string key, so the
            ' lines follow the rotated model nodes.
            For Each Inr In mcInertias
                For Each e In Inr.LineCollection
                    n1 = mcNodes(CStr(e.startN))
                    n2 = mcNodes(CStr(e.endN))
                    Dim dx1 As Single = n1.px * mScale
                    Dim dy1 As Single = -n1.py * mScale
                    Dim dx2 As Single = n2.px * mScale
                    Dim dy2 As Single = -n2.py * mScale
                    graphBMP.DrawLine(RedPenB, dx1, dy1, dx2, dy2)
                Next

            Next

            ' The axes are drawn last so they stay visible over filled faces.
            If mPlotAxes Then PlotTransformedAxes(graphBMP)
            On Error GoTo 0
            graphBMP.Dispose()

            ' The old image is disposed only after the new one is in place, so the picture box
            ' never shows a disposed bitmap.
            Dim oldImage As Drawing.Image = .Image
            .Image = NodeBMP
            If oldImage IsNot Nothing Then oldImage.Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Draws each axes member in blue from the origin node to its end, using px and -py with no
    ''' mScale, so the axes' size on screen does not change with zoom. Labels follow member order:
    ''' the first is X, the second Y and any later one Z, matching the order GenerateAxes adds them.
    ''' </summary>
    Private Sub PlotTransformedAxes(ByRef g As Graphics)
        Dim NodeFont As New Font("Arial", 8, FontStyle.Regular)
        Dim n1, n2 As cNode
        Dim Dimens As String
        Dim dx1, dy1, dx2, dy2 As Single
        For i As Integer = 1 To mcAxesMembers.Count
            n1 = mcAxesNodes(CStr(mcAxesMembers(i).startN))
            n2 = mcAxesNodes(CStr(mcAxesMembers(i).endN))
            dx1 = CSng(n1.px)
            dy1 = CSng(-n1.py)
            dx2 = CSng(n2.px)
            dy2 = CSng(-n2.py)
            g.DrawLine(Pens.Blue, dx1, dy1, dx2, dy2)
            picPlot.ForeColor = Color.Red
            If i = 1 Then
                Dimens = " X "
            ElseIf i = 2 Then
                Dimens = " Y "
            Else
                Dimens = " Z "
            End If
            g.DrawString(Dimens, NodeFont, Brushes.Black, dx2, dy2)
        Next
    End Sub


    ''' <summary>
    ''' Writes every shape's face node IDs and working coordinates to the debug output, grouped by
    ''' shape and face.
    ''' </summary>
    Private Sub DebugFaces()
        Dim face As cFace
        Dim n As cNode
        Dim s As cShape
        Debug.Print("De-bugging face nodes")
        For Each s In mcShapes
            Debug.Print("shape")
            For Each face In s.FacesCollection
                Debug.Print("face")
                For Each n In face.NodeCollection
                    Debug.Print(n.ID & "  px= " & n.px & "  py= " & n.py & "  pz= " & n.pz)
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Writes each model node's ID and working coordinates to the debug output.
    ''' </summary>
    Private Sub DebugNodes()
        Dim n As cNode
        Debug.Print("De-bugging nodes")
        For Each n In mcNodes
            Debug.Print(n.ID & "  px= " & n.px & "  py= " & n.py & "  pz= " & n.pz)
        Next

    End Sub
    ''' <summary>
    ''' Draws shapes in up to three passes onto a graphics whose origin is already at the model
    ''' origin. First every face of every shape is outlined in black; then picked faces or shapes
    ''' are highlighted; then plotting faces of foundation, equipment or both are filled in
    ''' ascending MidZ order, so larger MidZ lies on top.
    ''' </summary>
    Private Sub PlotTransformedShapes(ByRef g As Graphics)
        Dim highlightedFaceCollection As New Collection

        'Set colour of shapes
        Dim B As System.Drawing.SolidBrush
        Dim s As cShape
        Dim a As Integer
        Dim face As cFace
        Dim n As cNode
        Dim i As Integer
        Dim k As Integer
        ' DRAW FACES
        B = New Drawing.SolidBrush(Color.Red)

        Dim PointArray() As Drawing.PointF
        For Each s In mcShapes
            For Each face In s.FacesCollection
                ReDim PointArray(face.NodeCollection.Count - 1)
                For i = 1 To face.NodeCollection.Count
                    n = face.NodeCollection(i)
                    ' Shape face nodes are separate objects matched by ID to mcNodes, so each draw
                    ' copies the rotated coordinates across; every face node ID must exist as a
                    ' key in mcNodes. FindNode picks against these copies.
                    n.px = mcNodes(CStr(n.ID)).px
                    n.py = mcNodes(CStr(n.ID)).py
                    n.pz = mcNodes(CStr(n.ID)).pz
                    PointArray(i - 1).X = CSng(n.px * mScale)
                    PointArray(i - 1).Y = CSng(-n.py * mScale)
                Next
                g.DrawPolygon(Pens.Black, PointArray)
            Next
        Next

        If mcHighLightedFaces.Count > 0 Then
            ' With mShowShape set, every plotting face whose ParentShapeID matches a picked shape
            ' is filled in its own colour; otherwise only the picked faces are outlined in red.
            If mShowShape Then
                ' A shape picked through several nodes sits in mcHighLightedShapes several times,
                ' and its faces are then gathered and painted once per entry.
                For Each s In mcHighLightedShapes
                    For Each face In mcPlottingFaces
                        If face.ParentShapeID = s.ID Then
                            face.CalculateMidNodes()
                            highlightedFaceCollection.Add(face)
                        End If
                    Next
                Next
                Dim iNumH As Integer = highlightedFaceCollection.Count
                Dim tmp(iNumH, 2) As Double
                Dim TmpArr(highlightedFaceCollection.Count - 1) As Double
                Dim FaceIndexArray(highlightedFaceCollection.Count - 1) As Double
                For i = 0 To highlightedFaceCollection.Count - 1
                    face = highlightedFaceCollection(i + 1)
                    TmpArr(i) = face.MidZ
                    FaceIndexArray(i) = i + 1
                Next
                ' Array.Sort reorders FaceIndexArray together with TmpArr. Faces are then painted
                ' from the smallest MidZ up, and later faces cover earlier ones. Array.Sort is not
                ' stable, so faces with equal MidZ come in no fixed order.
                Array.Sort(TmpArr, FaceIndexArray)
                ' Example: MidZ values 3.0, -1.0 and 2.0 for faces 1, 2 and 3 sort to -1.0, 2.0,
                ' 3.0 with indexes 2, 3, 1, so face 2 is painted first and face 1 last.
                For k = 0 To TmpArr.Length - 1
                    face = highlightedFaceCollection(FaceIndexArray(k))
                    ReDim PointArray(face.NodeCollection.Count - 1)
                    For i = 1 To face.NodeCollection.Count
                        PointArray(i - 1).X = face.NodeCollection(i).px * mScale
                        PointArray(i - 1).Y = -face.NodeCollection(i).py * mScale
                    Next
                    g.DrawPolygon(Pens.Black, PointArray)
                    B = New Drawing.SolidBrush(face.Colour)
                    g.FillPolygon(B, PointArray)
                    B.Dispose()

                Next
            Else
                PlotHighLightedFaces(g, "L")

            End If
        End If

        ' highlightedFaceCollection is not emptied first, so faces gathered by the highlight pass
        ' also join the sort below and are painted again. With both flags set, every plotting face
        ' is taken whatever its Type_F_E.
        If mPlotFoundation And mPlotEquipment Then
            i = 1
            For Each face In mcPlottingFaces
                face.CalculateMidNodes()
                highlightedFaceCollection.Add(face, CStr(i))
                i = i + 1
            Next
        ElseIf mPlotFoundation Then
            'Build facesmidpoint collection of foundation only faces
            i = 1
            For Each face In mcPlottingFaces
                ' Only faces typed F are taken here, and only faces typed E in the branch below.
                If face.Type_F_E = "F" Then
                    face.CalculateMidNodes()
                    highlightedFaceCollection.Add(face, CStr(i))
                    i = i + 1
                End If
            Next

        ElseIf mPlotEquipment Then
            ' Build face midpoint collection of equipment only faces
            i = 1
            For Each face In mcPlottingFaces
                If face.Type_F_E = "E" Then
                    face.CalculateMidNodes()
                    highlightedFaceCollection.Add(face, CStr(i))
                    i = i + 1
                End If
            Next

        End If
        ' CalculateMidNodes has run for each face gathered above, so MidZ reflects the current
        ' rotation before sorting.
        If mPlotFoundation Or mPlotEquipment Then
            Dim tmp(highlightedFaceCollection.Count, 2) As Double
            Dim TmpArr(highlightedFaceCollection.Count - 1) As Double
            Dim FaceIndexArray(highlightedFaceCollection.Count - 1) As Double
            For i = 0 To highlightedFaceCollection.Count - 1
                face = highlightedFaceCollection(i + 1)
                TmpArr(i) = face.MidZ
                FaceIndexArray(i) = i + 1
            Next
            ' Same painter's order as the highlight pass: larger MidZ is painted last and lies on
            ' top.
            Array.Sort(TmpArr, FaceIndexArray)

            For k = 0 To TmpArr.Length - 1
                face = highlightedFaceCollection(FaceIndexArray(k))
                ReDim PointArray(face.NodeCollection.Count - 1)
                For i = 1 To face.NodeCollection.Count
                    PointArray(i - 1).X = face.NodeCollection(i).px * mScale
                    PointArray(i - 1).Y = -face.NodeCollection(i).py * mScale
                Next
                g.DrawPolygon(Pens.Black, PointArray)

                B = New Drawing.SolidBrush(face.Colour)
                g.FillPolygon(B, PointArray)
                B.Dispose()

            Next
        End If

    End Sub
    ''' <summary>
    ''' Moves the model so that the node typed in txtRotationPoint sits at the origin, or with 0
    ''' undoes all earlier moves, then redraws in the isometric view. The Static DXc, DYc and DZc
    ''' hold the running total shift and keep their values between calls for the life of the form
    ''' instance.
    ''' </summary>
    Private Sub RotationPoint()
        Static DXc, DYc, DZc As Double
        Dim n As cNode
        Dim RotationNode As Integer = Val(txtRotationPoint.Text)
        Dim MsgString As String
        Dim XC, YC, ZC As Double
        Dim b As Boolean
        Dim RotationPointCoordinatesSet As Boolean

        ' A nonzero number must match a node ID; otherwise an error box is shown and nothing
        ' moves.
        If RotationNode <> 0 Then
            b = False
            For Each n In mcNodes
                If RotationNode = n.ID Then
                    b = True
                    Exit For
                End If
            Next
            If Not b Then
                MsgString = "Node " & RotationNode & " does not exist"
                MsgBox(MsgString, MsgBoxStyle.Critical, "ERROR")
                Exit Sub
            End If

        End If
        ' Example: picking a node at X = 5 shifts every X by -5 and sets DXc to -5; picking a node
        ' now at X = 2 makes DXc -7; entering 0 then subtracts -7, putting every node back at its
        ' first X.
        If RotationNode = 0 Then
            ' Reset to original
            XC = DXc
            YC = DYc
            ZC = DZc
            DXc = 0
            DYc = 0
            DZc = 0
        Else
            With CType(mcNodes(CStr(RotationNode)), cNode)
                DXc = DXc - .X
                DYc = DYc - .Y
                DZc = DZc - .z
                XC = .X
                YC = .Y
                ZC = .z
            End With
        End If
        ' Only the stored X, Y and z of mcNodes change; axes and plotting face nodes keep theirs,
        ' and px, py and pz are rebuilt from the new values by view 12.
        For Each n In mcNodes
            With n
                .X = .X - XC : .Y = .Y - YC : .z = .z - ZC
            End With
        Next
        GetViewData(12)
        fraRotationPoint.Visible = False

    End Sub

    ''' <summary>
    ''' Creates the transform helper and the axes, sets a unit scale and zero angles, and turns on
    ''' node and axes drawing; Load itself does not draw.
    ''' </summary>
    Private Sub frmPlotAPI_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        mcPlot = New cGraphicsTorterio

        GenerateAxes()

        mTx = 0
        mTy = 0
        mTz = 0
        mScale = 1
        mThetaX = 0
        mThetaY = 0
        mThetaZ = 0
        mThetaIncrement = Val(txtThetaIncrement.Text) * mPi / 180
        mPlotNodes = True
        mPlotAxes = True
        mPlotWireLine = True

    End Sub
    ''' <summary>
    ''' Builds four axes nodes, the origin and points 20 units along X, Y and Z, seeds their working
    ''' coordinates, and joins the origin to each point with members 1, 2 and 3 in X, Y, Z order,
    ''' which PlotTransformedAxes uses for its labels.
    ''' </summary>
    Private Sub GenerateAxes()
        Dim n As cNode
        Dim n1, n2 As cNode
        Dim i, nID, mI As Integer
        Dim n0, xn, yn, zn As Double

        mcAxesNodes = New Collection
        mcAxesMembers = New Collection


        AddNode(0, 0, 0, 0, mcAxesNodes)
        AddNode(1, 20, 0, 0, mcAxesNodes)
        AddNode(2, 0, 20, 0, mcAxesNodes)
        AddNode(3, 0, 0, 20, mcAxesNodes)
        For Each n In mcAxesNodes
            With n
                .px = .X : .py = .Y : .pz = .z
            End With
        Next

        AddMember(1, 0, 1, mcAxesMembers)
        AddMember(2, 0, 2, mcAxesMembers)
        AddMember(3, 0, 3, mcAxesMembers)

    End Sub
    ''' <summary>
    ''' Adds a node keyed by its ID as a string; adding an ID already in the collection throws an
    ''' ArgumentException.
    ''' </summary>
    Private Sub AddNode(ByRef ID As Integer, ByRef X As Double, ByRef Y As Double, ByRef z As Double, ByRef C As Collection)
        Dim n As New cNode

        n.ID = ID : n.X = X : n.Y = Y : n.z = z
        C.Add(n, CStr(n.ID))
    End Sub
    ''' <summary>
    ''' Adds a member keyed by its number as a string; a repeated number throws ArgumentException as
    ''' in AddNode.
    ''' </summary>
    Private Sub AddMember(ByRef MemberNumber As Integer, ByRef n1 As Integer, ByRef n2 As Integer, ByRef C As Collection)
        Dim e As New cElement

        e.Number = MemberNumber : e.startN = n1 : e.endN = n2
        C.Add(e, CStr(e.Number))


    End Sub

    ''' <summary>
    ''' Fits the picture to the bounding box of the model nodes' working coordinates. The scale
    ''' comes from the largest of the three extents, Z included even though only X and Y are drawn,
    ''' and the offsets put the box's X-Y centre at the picture centre.
    ''' </summary>
    Private Sub ScalePlot()
        Dim i, iStart, iStop As Integer
        Dim MinX, MinY, MinZ, delsum, dx, dy, dz, MaxDim As Double
        Dim n As cNode
        Dim LenX, LenY, LenZ, mXcentre, mYcentre, Margin As Double

        ' When the axes are shown the box is seeded at (0, 0, 0), so the origin where the axes
        ' start is always inside it; otherwise it is seeded from the first node, which must exist.
        If mPlotAxes Then
            dx = 0
            dy = 0
            dz = 0
            iStart = 1
        Else
            n = mcNodes(1)
            dx = n.px
            dy = n.py
            dz = n.pz
            iStart = 2
        End If
        MinX = dx
        MinY = dy
        MinZ = dz
        For i = iStart To mcNodes.Count
            n = mcNodes(i)
            If n.px > dx Then dx = n.px
            If n.px < MinX Then MinX = n.px
            If n.py > dy Then dy = n.py
            If n.py < MinY Then MinY = n.py
            If n.pz > dz Then dz = n.pz
            If n.pz < MinZ Then MinZ = n.pz
        Next i
        LenX = dx - MinX
        LenY = dy - MinY
        LenZ = dz - MinZ
        If LenX > LenY Then delsum = LenX Else delsum = LenY
        If LenZ > delsum Then delsum = LenZ
        mXcentre = (dx + MinX) / 2
        mYcentre = (dy + MinY) / 2
        Margin = 0.1
        With picPlot
            'X axis is left to right
            'Y axis is bottom to top
            'In the bitmap y is measured top down with origin at upper left.
            'mOffSetX and mOffSetY determine the origin of the plot which is the bitmap point (zero,zero).
            'given the plotted coordinates the term -y*scale recognizes the switching of the y direction
            'Adjust origin to centre of model
            If delsum = 0 Then
                mScale = 1
            Else
                ' A margin of 0.1 on each side leaves 80 percent of the shorter side for the
                ' model. Example: a 500 by 400 client area and a largest extent of 20 give a scale
                ' of 0.8 * 400 / 20 = 16 pixels per unit.
                mScale = (1 - 2 * Margin) * Math.Min(Me.picPlot.ClientRectangle.Width, Me.picPlot.ClientRectangle.Height) / delsum
            End If
        End With

        ' Example: with that scale, a centre of (5, 2) and the 500 by 400 area, mOffsetX is 250 -
        ' 80 = 170 and mOffsetY is 200 + 32 = 232; Y is added because screen y grows downward.
        mOffsetX = Me.picPlot.ClientRectangle.Width / 2 - mXcentre * mScale
        mOffsetY = Me.picPlot.ClientRectangle.Height / 2 + mYcentre * mScale
    End Sub

    ''' <summary>
    ''' Keeps the form at least twice picPlot.Left wide and 500 high, each enforced by setting the
    ''' size, which raises Resize again; otherwise it makes picPlot a square that fits the client
    ''' area to the right of and below its position, less 10 pixels.
    ''' </summary>
    Private Sub frmPlotAPI_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Dim l As Single
        If Me.Width < 2 * picPlot.Left Then
            Me.Width = 2 * picPlot.Left

        ElseIf Me.Height < 500 Then
            Me.Height = 500
        Else
            ' Example: a client area of 800 by 600 with picPlot at left 200 and top 50 gives l =
            ' 600 and b = 550, so picPlot becomes 540 by 540.
            l = Me.ClientRectangle.Width - picPlot.Left
            Dim b As Single = Me.ClientRectangle.Height - picPlot.Top
            If l > b Then
                picPlot.Height = CInt(b - 10)
                picPlot.Width = picPlot.Height
            Else
                picPlot.Width = CInt(l - 10)
                picPlot.Height = picPlot.Width
            End If

        End If
    End Sub

    ''' <summary>
    ''' Routes the Close menu through the Exit handler so both close the form the same way.
    ''' </summary>
    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click
        mnuFileExit_Click(mnuFileExit, New System.EventArgs())
    End Sub
    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes a table of each node's stored and working coordinates to the debug output.
    ''' </summary>
    Private Sub DebugPrintNodesCollection(ByRef cNodes As Collection)
        Dim n As cNode
        Debug.Print("n.ID       n.X        n.Y       n.z         n.px       n.py        n.pz")
        For Each n In cNodes
            Debug.Print(n.ID & "  " & n.X & "  " & n.Y & "  " & n.z & "  " & n.px & "  " & n.py & "  " & n.pz)
        Next
    End Sub
    ''' <summary>
    ''' Writes each member's number and its start and end node numbers to the debug output.
    ''' </summary>
    Private Sub DebugPrintMembersCollection(ByRef cMembers As Collection)
        Dim m As cElement
        Debug.Print("m.number      start node     end node")
        For Each m In cMembers
            Debug.Print(m.Number & "  " & m.startN & "  " & m.endN)
        Next
    End Sub

    ''' <summary>
    ''' Takes the new step angle from the box at once; Val gives 0 for text without a leading
    ''' number, which makes the step buttons rotate by nothing.
    ''' </summary>
    Private Sub txtThetaIncrement_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtThetaIncrement.TextChanged
        mThetaIncrement = Val(txtThetaIncrement.Text) * mPi / 180
    End Sub

    ''' <summary>
    ''' Writes a two-dimensional Single array to the debug output, one row per line, honouring its
    ''' lower bounds.
    ''' </summary>
    Private Sub DebugPrintArray(ByRef arr(,) As Single)
        Dim c As Short
        Dim r As Short
        For r = LBound(arr, 1) To UBound(arr, 1)
            For c = LBound(arr, 2) To UBound(arr, 2)
                Debug.Write(arr(r, c) & "  ")
            Next c
            Debug.Print("")
        Next r
    End Sub
    ''' <summary>
    ''' Picks every shape face that has a node within a square of half-width dist around the model
    ''' point (X, Y), comparing against the face nodes' px and py as last copied by
    ''' PlotTransformedShapes, and redraws with the new highlights. Picks add to earlier ones until
    ''' cmdPlanes clears them.
    ''' </summary>
    Private Sub FindNode(ByRef X As Double, ByRef Y As Double)
        ' The pick tolerance is 1.5 percent of the picture width in pixels, turned into model
        ' units; with a 500-pixel picture and a scale of 16 it is 7.5 pixels, about 0.47 units.
        Dim dist As Double = 0.015 * picPlot.Width / mScale '  fraction of picSlab dimension
        Dim nx As Single
        Dim ny As Single
        Dim s As cShape
        Dim face As cFace
        Dim n As cNode
        For Each s In mcShapes
            For Each face In s.FacesCollection
                For Each n In face.NodeCollection
                    nx = CSng(n.px)
                    ny = CSng(n.py)
                    If nx > X - dist And nx < X + dist Then
                        If ny > Y - dist And ny < Y + dist Then
                            ' A face and its shape are added once for every node of that face
                            ' inside the square, so both collections can hold repeats.
                            mcHighLightedFaces.Add(face)
                            mcHighLightedShapes.Add(s)
                        End If
                    End If
                Next
            Next
        Next
        RunPlot()
    End Sub
    ''' <summary>
    ''' Outlines every picked face with a 3-pixel red pen when LorP is L in either case; P and any
    ''' other letter draw nothing. An empty pick list returns at once.
    ''' </summary>
    Private Sub PlotHighLightedFaces(ByRef g As Graphics, Optional ByRef LorP As String = "L")
        If mcHighLightedFaces.Count <= 0 Then Exit Sub
        Dim DrawPen As New Pen(Color.Red, 3)
        Dim face As cFace
        Dim n As cNode
        Dim pointArray() As Drawing.PointF

        Select Case UCase(LorP)
            Case "L" ' plot the edge lines
                For Each face In mcHighLightedFaces
                    ReDim pointArray(face.NodeCollection.Count - 1)
                    For i As Integer = 1 To face.NodeCollection.Count
                        n = face.NodeCollection(i)
                        pointArray(i - 1).X = n.px * mScale
                        pointArray(i - 1).Y = -n.py * mScale
                    Next
                    g.DrawPolygon(DrawPen, pointArray)
                Next
            Case "P" ' plot polygons
            Case Else


        End Select


    End Sub


    ''' <summary>
    ''' Prints or previews the current picture depending on mIsPrintPreview, which the two menu
    ''' handlers set before calling. Nothing is printed if the print dialog is cancelled.
    ''' </summary>
    Private Sub PrintOutput()


        Dim m_Doc As New Drawing.Printing.PrintDocument
        ' Set to the standard print conrtoller so that when printing to screen, Cancel button will disappear
        m_Doc.PrintController = New System.Drawing.Printing.StandardPrintController

        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            'Note:-the following lines must be located here becaue when the custom settings are changed,
            'PrintDocument1.DefaultPageSetting.PaperSize.PaperSize (and others) are updated accordingly
            'HOWEVER, when the std settings are changed, PrintDocument1.DefaultPageSetting.PaperSize.PaperSize (and others)
            'are NOT updated. This is a VB.NET bug.
            m_Doc.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            ' Margins are in hundredths of an inch; with OriginAtMargins set, page drawing starts
            ' at the top-left margin corner rather than the paper edge.
            m_Doc.DefaultPageSettings.Margins = New Drawing.Printing.Margins(40, 10, 15, 10)
            m_Doc.OriginAtMargins = True
        Else
            m_Doc = Nothing
            Exit Sub
        End If

        ' The page handler is attached only for this one print or preview and detached afterwards;
        ' ShowDialog blocks until the preview closes, so the handler stays attached while the
        ' preview renders.
        AddHandler m_Doc.PrintPage, AddressOf Print_Output
        If mIsPrintPreview Then
            ' Allows for printing
            PrintPreviewDialog1.Document = m_Doc
            ' following makes preview look nice
            PrintPreviewDialog1.UseAntiAlias = True
            ' Minimize flicker
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Else
            m_Doc.Print()
        End If
        RemoveHandler m_Doc.PrintPage, AddressOf Print_Output

    End Sub

    ''' <summary>
    ''' Draws one page: the shared calculation sheet header, then the current picture box image as a
    ''' square 90 percent of the margin width, 300 down from the origin. HasMorePages is left at its
    ''' default False, so output is always a single page.
    ''' </summary>
    Private Sub Print_Output(ByVal sender As Object, _
                     ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim stHead As Single
        Dim usertext As Single
        Dim intMargin, fWidth, Col_0, Col_1, Col_2, Col_3, Col_4, Col_5, Col_6, Col_7, Col_8, Col_9 As Integer
        Dim fInner_B As Font
        Dim fInner As Font

        ' If the header routine returns False, nothing more is drawn on the page.
        If General1.PrintCalcSheetHeaderNET(frmMain.RegisteredUser, e, False) Then
            ' Activate the header screen
            stHead = 180
        Else
            Exit Sub
        End If

        ' Splits the margin width into ten equal column positions starting at the left margin; the
        ' image is placed at the first.
        fWidth = CInt(e.MarginBounds.Width / 10)
        intMargin = e.MarginBounds.X

        Col_0 = intMargin
        Col_1 = intMargin + fWidth
        Col_2 = intMargin + 2 * fWidth
        Col_3 = intMargin + 3 * fWidth
        Col_4 = intMargin + 4 * fWidth
        Col_5 = intMargin + 5 * fWidth
        Col_6 = intMargin + 6 * fWidth
        Col_7 = intMargin + 7 * fWidth
        Col_8 = intMargin + 8 * fWidth
        Col_9 = intMargin + 9 * fWidth

        fInner_B = New Font("Courier New", 10, FontStyle.Bold)

        fInner = New Font("Courier New", 10, FontStyle.Regular)

        Dim DrawPen As New Pen(Color.Black, 1)
        Dim RedPen As New Pen(Color.Red, 1)
        Dim NodeFont As New Font("Arial", 8, FontStyle.Regular)
        Dim drawBrushR As New Drawing.SolidBrush(Color.Red)
        Dim drawBrushB As New Drawing.SolidBrush(Color.Black)

        ' The image is drawn into a square box, matching the square shape the resize handler gives
        ' picPlot.
        With e
            '(ByVal  Image,   xposn, yposn, width,  height)
            .Graphics.DrawImage(picPlot.Image, Col_0, 300, CInt(0.9 * e.MarginBounds.Width), CInt(0.9 * e.MarginBounds.Width))

        End With


    End Sub

    'UPGRADE_WARNING: Event chkPlot_0.CheckStateChanged may fire when form is initialized.
    Private Sub chkPlot_0_CheckedChanged() Handles chkPlot_0.CheckedChanged
        ' Shows or hides the node markers in the 2000 and 3000 bands; P and R markers are drawn
        ' either way.
        If chkPlot_0.CheckState = CheckState.Checked Then
            mPlotNodes = True
        Else
            mPlotNodes = False
        End If
        RunPlot()
    End Sub
    'UPGRADE_WARNING: Event chkPlot_1.CheckStateChanged may fire when form is initialized.
    Private Sub chkPlot_1_CheckedChanged() Handles chkPlot_1.CheckedChanged
        ' Adds or removes the filled equipment faces, typed E, and redraws.
        If chkPlot_1.Checked Then
            mPlotEquipment = True
        Else
            mPlotEquipment = False
        End If
        RunPlot()

    End Sub

    Private Sub chkPlot_2_CheckedChanged() Handles chkPlot_2.CheckedChanged
        ' Adds or removes the filled foundation faces, typed F; with both boxes ticked every
        ' plotting face is filled.
        If chkPlot_2.CheckState = CheckState.Checked Then
            mPlotFoundation = True
        Else
            mPlotFoundation = False
        End If
        RunPlot()

    End Sub
    ''' <summary>
    ''' Pans up one step.
    ''' </summary>
    Private Sub cmdPlot_0_Click() Handles cmdPlot_0.Click
        Call GetViewData(0)

    End Sub

    ''' <summary>
    ''' Holding a view button enables its timer, whose ticks repeat the button's action until the
    ''' mouse is released; the click itself also fires once on release.
    ''' </summary>
    Private Sub cmd_zoom_0_MouseDown() Handles cmdPlot_0.MouseDown

        Timer0.Enabled = True

    End Sub
    Private Sub cmd_zoom_0_MouseUp() Handles cmdPlot_0.MouseUp
        Timer0.Enabled = False
    End Sub

    ''' <summary>
    ''' Each tick repeats one pan step, so the repeat rate is set by the timer's interval.
    ''' </summary>
    Private Sub Timer0_Tick() Handles Timer0.Tick

        Call cmdPlot_0_Click()

    End Sub
    ''' <summary>
    ''' Pans right one step; the other step buttons below follow the same click, hold and tick
    ''' pattern.
    ''' </summary>
    Private Sub cmdPlot_1_Click() Handles cmdPlot_1.Click
        Call GetViewData(1)

    End Sub

    Private Sub cmd_zoom_1_MouseDown() Handles cmdPlot_1.MouseDown

        Timer1.Enabled = True

    End Sub
    Private Sub cmd_zoom_1_MouseUp() Handles cmdPlot_1.MouseUp
        Timer1.Enabled = False
    End Sub

    Private Sub Timer1_Tick() Handles Timer1.Tick

        Call cmdPlot_1_Click()

    End Sub
    ''' <summary>
    ''' Pans down one step.
    ''' </summary>
    Private Sub cmdPlot_2_Click() Handles cmdPlot_2.Click
        Call GetViewData(2)

    End Sub

    Private Sub cmd_zoom_2_MouseDown() Handles cmdPlot_2.MouseDown

        Timer2.Enabled = True

    End Sub
    Private Sub cmd_zoom_2_MouseUp() Handles cmdPlot_2.MouseUp
        Timer2.Enabled = False
    End Sub

    Private Sub Timer2_Tick() Handles Timer2.Tick

        Call cmdPlot_2_Click()

    End Sub
    ''' <summary>
    ''' Pans left one step.
    ''' </summary>
    Private Sub cmdPlot_3_Click() Handles cmdPlot_3.Click
        Call GetViewData(3)

    End Sub

    Private Sub cmd_zoom_3_MouseDown() Handles cmdPlot_3.MouseDown

        Timer3.Enabled = True

    End Sub
    Private Sub cmd_zoom_3_MouseUp() Handles cmdPlot_3.MouseUp
        Timer3.Enabled = False
    End Sub

    Private Sub Timer3_Tick() Handles Timer3.Tick

        Call cmdPlot_3_Click()

    End Sub
    ''' <summary>
    ''' Zooms in by 3 percent per press or tick.
    ''' </summary>
    Private Sub cmdPlot_4_Click() Handles cmdPlot_4.Click
        Call GetViewData(4)

    End Sub

    Private Sub cmd_zoom_4_MouseDown() Handles cmdPlot_4.MouseDown

        Timer4.Enabled = True

    End Sub
    Private Sub cmd_zoom_4_MouseUp() Handles cmdPlot_4.MouseUp
        Timer4.Enabled = False
    End Sub

    Private Sub Timer4_Tick() Handles Timer4.Tick

        Call cmdPlot_4_Click()

    End Sub
    ''' <summary>
    ''' Zooms out by 3 percent per press or tick.
    ''' </summary>
    Private Sub cmdPlot_5_Click() Handles cmdPlot_5.Click
        Call GetViewData(5)

    End Sub

    Private Sub cmd_zoom_5_MouseDown() Handles cmdPlot_5.MouseDown

        Timer5.Enabled = True

    End Sub
    Private Sub cmd_zoom_5_MouseUp() Handles cmdPlot_5.MouseUp
        Timer5.Enabled = False
    End Sub

    Private Sub Timer5_Tick() Handles Timer5.Tick

        Call cmdPlot_5_Click()

    End Sub
    ''' <summary>
    ''' Rotates by minus one step about X.
    ''' </summary>
    Private Sub cmdPlot_6_Click() Handles cmdPlot_6.Click
        Call GetViewData(6)

    End Sub

    Private Sub cmd_zoom_6_MouseDown() Handles cmdPlot_6.MouseDown

        Timer6.Enabled = True

    End Sub
    Private Sub cmd_zoom_6_MouseUp() Handles cmdPlot_6.MouseUp
        Timer6.Enabled = False
    End Sub

    Private Sub Timer6_Tick() Handles Timer6.Tick

        Call cmdPlot_6_Click()

    End Sub
    ''' <summary>
    ''' Rotates by minus one step about Y.
    ''' </summary>
    Private Sub cmdPlot_7_Click() Handles cmdPlot_7.Click
        Call GetViewData(7)

    End Sub

    Private Sub cmd_zoom_7_MouseDown() Handles cmdPlot_7.MouseDown

        Timer7.Enabled = True

    End Sub
    Private Sub cmd_zoom_7_MouseUp() Handles cmdPlot_7.MouseUp
        Timer7.Enabled = False
    End Sub

    Private Sub Timer7_Tick() Handles Timer7.Tick

        Call cmdPlot_7_Click()

    End Sub
    ''' <summary>
    ''' Rotates by minus one step about Z.
    ''' </summary>
    Private Sub cmdPlot_8_Click() Handles cmdPlot_8.Click
        Call GetViewData(8)

    End Sub

    Private Sub cmd_zoom_8_MouseDown() Handles cmdPlot_8.MouseDown

        Timer8.Enabled = True

    End Sub
    Private Sub cmd_zoom_8_MouseUp() Handles cmdPlot_8.MouseUp
        Timer8.Enabled = False
    End Sub

    Private Sub Timer8_Tick() Handles Timer8.Tick

        Call cmdPlot_8_Click()

    End Sub
    ''' <summary>
    ''' Rotates by plus one step about X; views 10 and 11 do the same for Y and Z.
    ''' </summary>
    Private Sub cmdPlot_9_Click() Handles cmdPlot_9.Click
        Call GetViewData(9)

    End Sub

    Private Sub cmd_zoom_9_MouseDown() Handles cmdPlot_9.MouseDown

        Timer9.Enabled = True

    End Sub
    Private Sub cmd_zoom_9_MouseUp() Handles cmdPlot_9.MouseUp
        Timer9.Enabled = False
    End Sub

    Private Sub Timer9_Tick() Handles Timer9.Tick

        Call cmdPlot_9_Click()

    End Sub
    Private Sub cmdPlot_10_Click() Handles cmdPlot_10.Click
        Call GetViewData(10)

    End Sub

    Private Sub cmd_zoom_10_MouseDown() Handles cmdPlot_10.MouseDown

        Timer10.Enabled = True

    End Sub
    Private Sub cmd_zoom_10_MouseUp() Handles cmdPlot_10.MouseUp
        Timer10.Enabled = False
    End Sub

    Private Sub Timer10_Tick() Handles Timer10.Tick

        Call cmdPlot_10_Click()

    End Sub
    Private Sub cmdPlot_11_Click() Handles cmdPlot_11.Click
        Call GetViewData(11)

    End Sub

    Private Sub cmd_zoom_11_MouseDown() Handles cmdPlot_11.MouseDown

        Timer11.Enabled = True

    End Sub
    Private Sub cmd_zoom_11_MouseUp() Handles cmdPlot_11.MouseUp
        Timer11.Enabled = False
    End Sub

    Private Sub Timer11_Tick() Handles Timer11.Tick

        Call cmdPlot_11_Click()

    End Sub
    ''' <summary>
    ''' Views 12 to 17 are presets and have no hold-to-repeat timer.
    ''' </summary>
    Private Sub cmdPlot_12_Click() Handles cmdPlot_12.Click
        Call GetViewData(12)

    End Sub
    Private Sub cmdPlot_13_Click() Handles cmdPlot_13.Click
        Call GetViewData(13)

    End Sub
    Private Sub cmdPlot_14_Click() Handles cmdPlot_14.Click
        Call GetViewData(14)

    End Sub
    Private Sub cmdPlot_15_Click() Handles cmdPlot_15.Click
        Call GetViewData(15)

    End Sub
    Private Sub cmdPlot_16_Click() Handles cmdPlot_16.Click
        Call GetViewData(16)

    End Sub
    Private Sub cmdPlot_17_Click() Handles cmdPlot_17.Click
        Call GetViewData(17)

    End Sub
    ''' <summary>
    ''' Hides the rotation point frame without moving the model.
    ''' </summary>
    Private Sub cmdRotationPointCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRotationPointCancel.Click
        Me.fraRotationPoint.Visible = False

    End Sub

    ''' <summary>
    ''' The left button starts a rubber-band zoom at the press point; any other button picks faces
    ''' near the pressed point, converted from pixels to model units by inverting the drawing map.
    ''' </summary>
    Private Sub picPlot_MouseDown(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles picPlot.MouseDown

        ' See what button was pressed.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then ' Selection
            ' Start defining a selection rectangle.
            m_StartPoint = e.Location
            m_LastPoint = e.Location
        Else ' other right or middle can be custom defined
            Dim X As Single
            Dim Y As Single
            ' Example: with mOffsetX 170, mOffsetY 232 and a scale of 16, a click at pixel (250,
            ' 200) maps to model (5, 2).
            X = (e.X - mOffsetX) / mScale
            Y = (mOffsetY - e.Y) / mScale
            FindNode(X, Y)
        End If
    End Sub

    ''' <summary>
    ''' While the left button is held, the last band is erased by repainting its area and the new
    ''' band is drawn straight on the control.
    ''' </summary>
    Private Sub picPlot_MouseMove(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles picPlot.MouseMove
        Dim X As Single
        Dim Y As Single
        X = (e.X - mOffsetX) / mScale
        Y = (mOffsetY - e.Y) / mScale

        ' See if we're defining a selection rectangle.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Erase the old rectangle.

            Dim rect As Rectangle = NormalizeSelectRectangle()
            ' DrawRectangle covers one pixel beyond the width and height, so the erased area is
            ' grown by one to remove the right and bottom edges.
            rect.Width += 1
            rect.Height += 1
            Me.picPlot.Invalidate(rect)
            ' Update repaints the invalidated area at once, before the new band is drawn, so the
            ' erase cannot land on top of it.
            Me.picPlot.Update()

            ' Draw the new rectangle.
            m_LastPoint = e.Location

            DrawRubberBand()

        End If
    End Sub

    ''' <summary>
    ''' Converts the band from pixels into a model rectangle and zooms so that it fills the picture;
    ''' PlotR.Y is the band's top edge in model units, the larger y, because model y grows upward.
    ''' </summary>
    Private Sub picPlot_MouseUp(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles picPlot.MouseUp

        ' See if we are defining a selection rectangle.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim rect As Rectangle = NormalizeSelectRectangle()
            ' Compare to picview scale array start
            Dim PlotR As New RectangleF
            PlotR.X = CSng((rect.X - mOffsetX) / mScale)
            PlotR.Y = CSng((mOffsetY - rect.Y) / mScale)
            PlotR.Width = rect.Width / mScale
            PlotR.Height = rect.Height / mScale

            Dim ThisPlotScale As Single = CSng(mScale)
            Dim XPixelOffset As Single = CSng(mOffsetX)
            Dim YPixelOffset As Single = CSng(mOffsetY)

            ' A click without a drag gives zero width and height. The returned scale is then
            ' infinite, and the current view is kept.
            GetFramePlottingScale(Me.picPlot.Width, PlotR, ThisPlotScale, XPixelOffset, YPixelOffset)
            If Not Single.IsInfinity(ThisPlotScale) Then
                mOffsetY = YPixelOffset
                mOffsetX = XPixelOffset
                mScale = ThisPlotScale
            End If

            ' Any exception from the redraw is swallowed, and the picture box keeps whatever image
            ' it held.
            Try
                Dim limitScale As Double = 1.0E+50
                If mScale < limitScale Then RunPlot()
            Catch ex As Exception
            End Try


        End If

    End Sub

    ''' <summary>
    ''' Returns the band as a rectangle with non-negative size whatever the drag direction. Example:
    ''' start (100, 80) and last (40, 120) give X 40, Y 80, width 60 and height 40.
    ''' </summary>
    Private Function NormalizeSelectRectangle() As Rectangle
        Dim X As Integer = m_StartPoint.X
        Dim Y As Integer = m_StartPoint.Y
        ' A drag past the left or top edge is held at -1, and this writes back to m_LastPoint
        ' itself.
        If m_LastPoint.X < 0 Then m_LastPoint.X = -1
        If m_LastPoint.Y < 0 Then m_LastPoint.Y = -1
        If X > m_LastPoint.X Then X = m_LastPoint.X
        If Y > m_LastPoint.Y Then Y = m_LastPoint.Y

        NormalizeSelectRectangle = New Rectangle(X, Y, _
            Math.Abs(m_LastPoint.X - m_StartPoint.X), _
            Math.Abs(m_LastPoint.Y - m_StartPoint.Y))
    End Function

    ' Draw the current selection outline.
    Private Sub DrawRubberBand()

        Dim theRectangle As Rectangle = NormalizeSelectRectangle()

        ' The band is drawn on a temporary graphics for the control, not into the plot bitmap, so
        ' the next repaint of that area removes it.
        Using bandGraphics As Graphics = picPlot.CreateGraphics()
            DrawBand(bandGraphics, theRectangle)
        End Using
    End Sub

    ''' <summary>
    ''' Outlines the rectangle in an opaque blue and fills it with the same colour at alpha 64 of
    ''' 255, about a quarter opacity, so the plot shows through.
    ''' </summary>
    Private Sub DrawBand(ByVal eg As System.Drawing.Graphics, ByVal Rect As System.Drawing.Rectangle)
        Dim brush_color As Color = Color.FromArgb(255, 51, 153, 255)

        ' Draw the rectangle.

        Using bandPen As New Pen(brush_color)
            eg.DrawRectangle(bandPen, Rect)
        End Using

        Using bandBrush As New SolidBrush(Color.FromArgb(64, brush_color))
            eg.FillRectangle(bandBrush, Rect)
        End Using

    End Sub

    ''' <summary>
    ''' Takes the square that shares the model rectangle's centre and has its larger side, and sets
    ''' the scale so that side spans 80 percent of TotalWidth. The offsets put the square's left
    ''' edge at pixel x 0 and its top edge at pixel y 0, so the zoomed area fills the top-left of
    ''' the picture. Example: TotalWidth 500 and a 10 by 5 unit band give a scale of 400 / 10 = 40.
    ''' </summary>
    Private Sub GetFramePlottingScale(ByVal TotalWidth As Single, ByVal PlotR As RectangleF, ByRef PlotScale As Single, ByRef Xoffpx As Single, ByRef Yoffpx As Single)
        Dim PlotXc As Double = PlotR.X + PlotR.Width / 2
        Dim PlotYc As Double = PlotR.Y - PlotR.Height / 2
        Dim q As New RectangleF
        q.Width = System.Math.Max(PlotR.Width, PlotR.Height)
        q.Height = q.Width
        q.X = CSng(PlotXc - q.Width / 2)
        q.Y = CSng(PlotYc + q.Height / 2)
        PlotScale = CSng(0.8 * TotalWidth / q.Width)
        Xoffpx = -q.X * PlotScale
        Yoffpx = q.Y * PlotScale
    End Sub

    ''' <summary>
    ''' Sends the current picture straight to the printer chosen in the dialog.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        mIsPrintPreview = False
        PrintOutput()
    End Sub

    ''' <summary>
    ''' Shows the page in a maximised preview window, from which it can still be printed.
    ''' </summary>
    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        mIsPrintPreview = True
        PrintOutput()
    End Sub

    ''' <summary>
    ''' Switches the highlight between red outlines of the picked faces and filled faces of the
    ''' picked shapes.
    ''' </summary>
    Private Sub chkHiLightShape_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHiLightShape.CheckedChanged
        mShowShape = chkHiLightShape.Checked
        RunPlot()
    End Sub

    ''' <summary>
    ''' Explains in a message box that shapes close together may overlap in some views and that
    ''' picking single shapes is the alternative.
    ''' </summary>
    Private Sub cmdHelpPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelpPlot.Click
        Dim s As String = ""
        s = "The appearance of plotted shapes is dependent upon the relative positions and proximity of shapes to one another." & vbCrLf
        s = s & "Depending upon the viewing angles there might be some overlapping of shapes that are close together." & vbCrLf
        s = s & "An alternative plotting method is to select individual shapes using the 'Planes and shapes' option below."

        MsgBox(s, MsgBoxStyle.Information, "Plotting help")
    End Sub

End Class
