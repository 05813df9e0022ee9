''' <summary>
''' The mass job: the mass table read and checked, the totals (mass, centre of gravity, mass
''' moments of inertia, radii of gyration), the blocks built as nodes and faces for the 3-D plot,
''' and the data points.
''' </summary>
Partial Friend Class frmMain

    ''' <summary>
    ''' Appends s and a line break to mCalcDetails, so repeated calls build up the details one line
    ''' at a time.
    ''' </summary>
    Private Sub AddCalcDetails(ByVal s As String)
        mCalcDetails = mCalcDetails & s & vbCrLf
    End Sub

    ''' <summary>
    ''' Returns an empty cell as "" and trims the text, so the IsNumeric and flag checks never see
    ''' Nothing or stray spaces.
    ''' </summary>
    Private Function Cell(ByVal grid As DataGridView, ByVal r As Integer, ByVal c As Integer) As String
        Dim v As Object = grid.Rows(r).Cells(c).Value
        If v Is Nothing Then Return ""
        Return Trim(CStr(v))
    End Function

    ''' <summary>
    ''' Both lists are cleared first because MassProperties only adds to them and judges failure by
    ''' the error count. Messages left from an earlier run would make it fail.
    ''' </summary>
    Private Sub cmdMassGenProps_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMassGenProps.Click
        lstErrors.Items.Clear()
        lstWarnings.Items.Clear()
        MassProperties()
    End Sub

    ''' <summary>Reads the mass table and works out the totals; False (and lstErrors says why) when the table has errors.</summary>
    Private Function MassProperties() As Boolean
        ' Any earlier result object is dropped each time the masses are read.
        mResultsObject = Nothing
        mGravity = CSng(Val(txtGravity.Text))
        ' A bad gravity value is listed but reading goes on, so every error in the table is
        ' reported in one pass. The check at the end then stops the job.
        If mGravity <= 0 Then lstErrors.Items.Add("Gravitational acceleration must be greater than zero.")
        mcolMassObjects = New Collection
        For r As Integer = 0 To gridMass.Rows.Count - 1
            Dim row As String = "Mass row " & (r + 1) & ": "
            Dim o As New cMassObject
            o.Description = Cell(gridMass, r, 0)
            o.Classification = UCase(Cell(gridMass, r, 1))
            o.MassInertiaIsUserDefinedFlag = UCase(Cell(gridMass, r, 3))
            If o.Classification <> "F" And o.Classification <> "E" Then lstErrors.Items.Add(row & "Cl. must be F (foundation) or E (equipment).")
            If o.MassInertiaIsUserDefinedFlag <> "L" And o.MassInertiaIsUserDefinedFlag <> "M" Then lstErrors.Items.Add(row & "L/M must be L (dimensions) or M (moments of inertia).")
            ' v is indexed by grid column. Columns 0, 1 and 3 hold text, so numbers are read from
            ' 2 and 4 to 9. A non-numeric cell leaves its entry at 0, so a bad Mass cell also
            ' trips the mass-greater-than-zero check.
            Dim v(9) As Double
            For c As Integer = 2 To 9
                If c = 3 Then Continue For
                If Not IsNumeric(Cell(gridMass, r, c)) Then
                    lstErrors.Items.Add(row & gridMass.Columns(c).HeaderText & " is not a number.")
                Else
                    v(c) = CDbl(Cell(gridMass, r, c))
                End If
            Next
            ' For an "M" row, Lx, Ly and Lz hold the mass moments of inertia Ixx, Iyy and Izz, not
            ' dimensions. BuildModel reads them that way.
            o.Mass = v(2) : o.Lx = v(4) : o.Ly = v(5) : o.Lz = v(6)
            o.XCoordinate = v(7) : o.YCoordinate = v(8) : o.ZCoordinate = v(9)
            If o.Mass <= 0 Then lstErrors.Items.Add(row & "the mass must be greater than zero.")
            If o.Lx < 0 Or o.Ly < 0 Or o.Lz < 0 Then lstErrors.Items.Add(row & "Lx, Ly and Lz must not be negative.")
            ' A zero dimension is only a warning, and only for "L" rows. Zero inertias on an "M"
            ' row pass without comment.
            If o.MassInertiaIsUserDefinedFlag = "L" And (o.Lx = 0 Or o.Ly = 0 Or o.Lz = 0) Then lstWarnings.Items.Add(row & "a block dimension is zero.")
            mcolMassObjects.Add(o)
        Next
        ' With no rows the loop adds nothing, so this error is what stops an empty table.
        If gridMass.Rows.Count = 0 Then lstErrors.Items.Add("Enter the masses of the foundation and the equipment.")
        ' Any error, including gravity, ends the job here, and lblBase is emptied so no totals
        ' from older input stay on screen.
        If lstErrors.Items.Count > 0 Then
            lblBase.Text = ""
            Return False
        End If

        mTotalMassInertia = New cMassObjectSum
        mTotalMassInertia.GetObjectInertias(mcolMassObjects, "A", "Foundation & equipment")
        With mTotalMassInertia
            mMxx = .IxxMassCoG : mMyy = .IyyMassCoG : mMzz = .IzzMassCoG
            ' Radius of gyration = sqrt(I / mass). For example, Ixx = 50 and mass = 200 give
            ' sqrt(0.25) = 0.5.
            mPx = Math.Sqrt(mMxx / .Mass) : mPy = Math.Sqrt(mMyy / .Mass) : mPz = Math.Sqrt(mMzz / .Mass)
            lblBase.Text = "Mass = " & Format(.Mass, "0.000") & "     Weight = " & Format(.Mass * mGravity, "0.000") & vbCrLf & _
                "C of G:  X = " & Format(.XCoordinate, "0.000") & "   Y = " & Format(.YCoordinate, "0.000") & "   Z = " & Format(.ZCoordinate, "0.000") & vbCrLf & _
                "Mass moments of inertia:  Ixx = " & Format(mMxx, "0.000") & "   Iyy = " & Format(mMyy, "0.000") & "   Izz = " & Format(mMzz, "0.000") & vbCrLf & _
                "About the origin:  Ixx = " & Format(.IxxMassOrigin, "0.000") & "   Iyy = " & Format(.IyyMassOrigin, "0.000") & "   Izz = " & Format(.IzzMassOrigin, "0.000") & vbCrLf & _
                "Radii of gyration:  X = " & Format(mPx, "0.000") & "   Y = " & Format(mPy, "0.000") & "   Z = " & Format(mPz, "0.000")
        End With
        ' The model is built only after the checks pass, because BuildModel divides by each row's
        ' mass.
        BuildModel()
        Return True
    End Function

    ''' <summary>
    ''' The blocks ("L" rows) as 8 corner nodes (IDs 8(i-1)+1 to 8i) and 6 faces; the "M" rows as
    ''' three red lines through their centre of gravity, each as long as twice the radius of gyration.
    ''' </summary>
    Private Sub BuildModel()
        ' All four collections are replaced on each call, so the model holds only the rows now in
        ' the table.
        mcolNodes = New Collection : mcolMembers = New Collection : mcolInertias = New Collection : mcolShapes = New Collection
        Dim i As Integer = 0
        For Each o As cMassObject In mcolMassObjects
            i += 1
            ' Each row reserves eight node IDs, even an "M" row that uses six, so IDs never
            ' collide. Row 3 uses IDs from 17 to 24.
            Dim id0 As Integer = 8 * (i - 1)
            If o.MassInertiaIsUserDefinedFlag = "L" Then
                For k As Integer = 0 To 7
                    Dim n As New cNode
                    n.ID = id0 + k + 1
                    ' k Mod 4 walks round the base: 0 (-,-), 1 (+,-), 2 (+,+), 3 (-,+). k from 0
                    ' to 3 gives the bottom corners and 4 to 7 the top ones. For a block centred
                    ' at X = 0 with Lx = 2, corner k = 1 gets X = 1.
                    n.X = o.XCoordinate + o.Lx / 2 * If(k Mod 4 = 1 Or k Mod 4 = 2, 1, -1)
                    n.Y = o.YCoordinate + o.Ly / 2 * If(k Mod 4 >= 2, 1, -1)
                    n.z = o.ZCoordinate + o.Lz / 2 * If(k >= 4, 1, -1)
                    mcolNodes.Add(n, CStr(n.ID))
                Next
                Dim s As New cShape
                s.ID = i
                For Each f As cFace In BlockFaces(i, id0, o.Classification)
                    s.FacesCollection.Add(f)
                Next
                mcolShapes.Add(s)
            Else
                Dim inr As New cInertiaObject
                ' Each arm is the radius of gyration sqrt(I / mass) about one axis. The mass is
                ' known to be above zero.
                Dim arm() As Double = {Math.Sqrt(o.Lx / o.Mass), Math.Sqrt(o.Ly / o.Mass), Math.Sqrt(o.Lz / o.Mass)}
                For k As Integer = 0 To 5
                    Dim n As New cNode
                    n.ID = id0 + k + 1
                    ' Even k gives the minus end and odd k the plus end. k \ 2 picks the axis, so
                    ' node pairs (1, 2), (3, 4) and (5, 6) lie along X, Y and Z.
                    Dim sign As Integer = If(k Mod 2 = 0, -1, 1)
                    n.X = o.XCoordinate + If(k \ 2 = 0, sign * arm(0), 0)
                    n.Y = o.YCoordinate + If(k \ 2 = 1, sign * arm(1), 0)
                    n.z = o.ZCoordinate + If(k \ 2 = 2, sign * arm(2), 0)
                    mcolNodes.Add(n, CStr(n.ID))
                Next
                For k As Integer = 0 To 2
                    Dim el As New cElement
                    ' Line k joins nodes id0 + 2k + 1 and id0 + 2k + 2, the pair set up above for
                    ' that axis.
                    el.Number = k + 1 : el.startN = id0 + 2 * k + 1 : el.endN = id0 + 2 * k + 2
                    inr.LineCollection.Add(el)
                Next
                mcolInertias.Add(inr)
            End If
        Next
    End Sub

    ''' <summary>The six faces of block i (corners id0+1 to id0+8: 1-4 underneath, 5-8 on top) with copies of their nodes.</summary>
    Private Function BlockFaces(ByVal i As Integer, ByVal id0 As Integer, ByVal cls As String) As List(Of cFace)
        Dim faces As New List(Of cFace)
        ' Face 0 is the underside and face 1 the top. The other four are the sides, each joining a
        ' bottom edge to the top edge above it.
        Dim corners()() As Integer = {New Integer() {1, 2, 3, 4}, New Integer() {5, 6, 7, 8}, New Integer() {1, 2, 6, 5}, _
                                     New Integer() {2, 3, 7, 6}, New Integer() {3, 4, 8, 7}, New Integer() {4, 1, 5, 8}}
        For k As Integer = 0 To 5
            Dim f As New cFace
            f.ParentShapeID = i
            f.Type_F_E = cls
            ' Foundation faces all take mFaceColours(0), while equipment faces take entries 1 to
            ' 6. So mFaceColours needs at least seven entries.
            f.Colour = If(cls = "F", mFaceColours(0), mFaceColours(k + 1))
            For Each c As Integer In corners(k)
                ' The block's nodes must already be in mcolNodes under their ID keys, so
                ' BlockFaces works only after BuildModel.
                Dim m As cNode = CType(mcolNodes(CStr(id0 + c)), cNode)
                ' Each face gets its own new nodes, so its px, py and pz can change without moving
                ' the nodes in mcolNodes.
                Dim n As New cNode
                n.ID = m.ID : n.X = m.X : n.Y = m.Y : n.z = m.z
                n.px = n.X : n.py = n.Y : n.pz = n.z
                f.NodeCollection.Add(n, CStr(n.ID))
            Next
            faces.Add(f)
        Next
        Return faces
    End Function

    ''' <summary>The faces the plot window paints, one set for each block.</summary>
    Private Sub CreatePlottingFaces()
        ' Rows are counted as in BuildModel, "M" rows included, so each face's ParentShapeID and
        ' node IDs match that row's shape and nodes.
        mcPlottingFaces = New Collection
        Dim i As Integer = 0
        For Each o As cMassObject In mcolMassObjects
            i += 1
            If o.MassInertiaIsUserDefinedFlag = "L" Then
                For Each f As cFace In BlockFaces(i, 8 * (i - 1), o.Classification)
                    mcPlottingFaces.Add(f)
                Next
            End If
        Next
    End Sub

    ''' <summary>The data points table as nodes (ID = the point's number); False when the table has errors.</summary>
    Private Function ReadDataPoints() As Boolean
        mcolDataPoints = New Collection
        ' A bad row sets ok to False but the loop goes on, so every bad row is listed.
        Dim ok As Boolean = True
        For r As Integer = 0 To gridDataPoints.Rows.Count - 1
            Dim n As New cNode
            Dim bad As Boolean = False
            For c As Integer = 0 To 3
                If Not IsNumeric(Cell(gridDataPoints, r, c)) Then bad = True
            Next
            ' OrElse skips CInt unless all four cells are numeric. The number is rounded to an
            ' integer, and a number already used as a key is rejected. For example, "1.6" becomes
            ' point 2 and is refused if point 2 exists.
            If bad OrElse mcolDataPoints.Contains(CStr(CInt(Cell(gridDataPoints, r, 0)))) Then
                lstErrors.Items.Add("Data point row " & (r + 1) & ": enter a new point number and X, Y, Z.")
                ok = False
                Continue For
            End If
            n.ID = CInt(Cell(gridDataPoints, r, 0))
            n.X = CDbl(Cell(gridDataPoints, r, 1)) : n.Y = CDbl(Cell(gridDataPoints, r, 2)) : n.z = CDbl(Cell(gridDataPoints, r, 3))
            mcolDataPoints.Add(n, CStr(n.ID))
        Next
        Return ok
    End Function

    ''' <summary>
    ''' The same handler serves the two plot menu items and both model plot buttons. The sender
    ''' picks piles or slab.
    ''' </summary>
    Private Sub mnuPlot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _mnuPlot_0.Click, _mnuPlot_1.Click, cmdSlabModelPlot.Click, cmdPilesModelPlot.Click
        lstErrors.Items.Clear()
        lstWarnings.Items.Clear()
        ' Masses, then data points, then, for the slab only, the base are read. PlotStructure runs
        ' only if every step succeeds.
        If Not MassProperties() Then Exit Sub
        If Not ReadDataPoints() Then Exit Sub
        If sender Is _mnuPlot_1 Or sender Is cmdPilesModelPlot Then
            mPlot = "PILES"
        Else
            mPlot = "SLAB"
            If Not ReadSlab() Then Exit Sub
        End If
        PlotStructure()
    End Sub

End Class
