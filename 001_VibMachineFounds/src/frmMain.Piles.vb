''' <summary>
''' The pile foundation: the pile table generated or typed, checked and read, the group
''' properties, the plan, the rigid-block analysis on the pile springs, the pile loads and the
''' pile analysis report.
''' </summary>
Partial Friend Class frmMain

    Private mPileK(4) As Double

    ''' <summary>
    ''' The boxes give the first pile's X (0) and Y (1), the pile counts along X (2) and Y (3), and
    ''' the spacing (4). Every box is checked as numeric before any value is converted, so CDbl
    ''' below cannot fail on text.
    ''' </summary>
    Private Sub cmdGeneratePiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGeneratePiles.Click
        lblPileGenError.Text = ""
        Dim boxes() As TextBox = {txtPiles_0, txtPiles_1, txtPiles_2, txtPiles_3, txtPiles_4}
        For Each t As TextBox In boxes
            If Not IsNumeric(t.Text) Then
                lblPileGenError.Text = "Enter a number in every box."
                Exit Sub
            End If
        Next
        Dim x0 As Double = CDbl(txtPiles_0.Text), y0 As Double = CDbl(txtPiles_1.Text), s As Double = CDbl(txtPiles_4.Text)
        Dim nx As Double = CDbl(txtPiles_2.Text), ny As Double = CDbl(txtPiles_3.Text)
        ' Fractions such as 2.5 are rejected by comparing each count with Int of itself.
        If nx < 1 Or ny < 1 Or nx <> Int(nx) Or ny <> Int(ny) Then
            lblPileGenError.Text = "The numbers of piles must be whole numbers of 1 or more."
            Exit Sub
        End If
        ' A zero or negative spacing is accepted only for a single pile, where no offset is ever
        ' added.
        If s <= 0 And nx * ny > 1 Then
            lblPileGenError.Text = "The spacing must be greater than zero."
            Exit Sub
        End If
        ' The grid is replaced rather than appended to. Pile numbers restart at 1.
        gridPiles.Rows.Clear()
        Dim n As Integer = 0
        ' Numbering runs along X first, then Y. With x0 = 0, y0 = 0, s = 2, nx = 3 and ny = 2,
        ' pile 4 lands at (0, 2) and pile 6 at (4, 2).
        For j As Integer = 0 To CInt(ny) - 1
            For i As Integer = 0 To CInt(nx) - 1
                n += 1
                gridPiles.Rows.Add(CStr(n), CStr(x0 + i * s), CStr(y0 + j * s))
            Next
        Next
    End Sub

    ''' <summary>Checks the pile table and the pile breadth; hasError comes back True (lstErrors says why) when they are wrong.</summary>
    Private Sub CheckPilesGridData(ByRef hasError As Boolean)
        hasError = False
        Dim numbers As New List(Of String)
        For r As Integer = 0 To gridPiles.Rows.Count - 1
            Dim no As String = Cell(gridPiles, r, 0)
            ' Val normalises the number, so "07" and "7" are both stored as "7" and count as
            ' duplicates. A failing row is never added to numbers, so later rows are only compared
            ' with accepted numbers.
            If Not IsNumeric(no) OrElse Val(no) <> Int(Val(no)) OrElse Val(no) < 1 OrElse Val(no) > 999 OrElse numbers.Contains(CStr(Val(no))) _
               OrElse Not IsNumeric(Cell(gridPiles, r, 1)) OrElse Not IsNumeric(Cell(gridPiles, r, 2)) Then
                lstErrors.Items.Add("Pile row " & (r + 1) & ": enter a new pile number (1 to 999) and X, Y.")
                hasError = True
            Else
                numbers.Add(CStr(Val(no)))
            End If
        Next
        ' An empty grid skips the loop above, so this line is the only error reported for it.
        If gridPiles.Rows.Count = 0 Then lstErrors.Items.Add("Enter or generate the piles.") : hasError = True
        ' OrElse stops before CDbl when the text is not numeric.
        If Not IsNumeric(txtPileData_0.Text) OrElse CDbl(txtPileData_0.Text) <= 0 Then
            lstErrors.Items.Add("The pile breadth / diameter must be greater than zero.")
            hasError = True
        End If
    End Sub

    ''' <summary>
    ''' CDbl throws on bad X, Y or breadth, so CheckPilesGridData must have passed first. Every pile
    ''' takes the form's single shape and breadth.
    ''' </summary>
    Private Sub ReadPilesGrid()
        mcolPileObjects = New Collection
        For r As Integer = 0 To gridPiles.Rows.Count - 1
            Dim p As New cPileObject
            ' The stored description is the normalised number, which PlotStructure later converts
            ' back with CShort.
            p.Description = CStr(Val(Cell(gridPiles, r, 0)))
            p.XCoordinate = CDbl(Cell(gridPiles, r, 1))
            p.YCoordinate = CDbl(Cell(gridPiles, r, 2))
            ' A pile that is not square is marked "C", which the printed report calls circular.
            p.Shape = If(optPileShape_0.Checked, "S", "C")
            p.Breadth = CDbl(txtPileData_0.Text)
            mcolPileObjects.Add(p)
        Next
        mHaveColPileObjects = True
    End Sub

    Private Sub cmdPilesGetProperties_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPilesGetProperties.Click
        lstErrors.Items.Clear()
        lstWarnings.Items.Clear()
        Dim hasError As Boolean
        CheckPilesGridData(hasError)
        If hasError Then Exit Sub
        ReadPilesGrid()
        GeneratePileGroupGeometry()
        tabMain.SelectedTab = _tabMain_TabPage4
    End Sub

    ''' <summary>
    ''' This plots the piles without running the analysis. The centroid marker comes from a fresh
    ''' cPileGroup built on the grid.
    ''' </summary>
    Private Sub cmdPilesPlot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPilesPlot.Click
        lstErrors.Items.Clear()
        Dim hasError As Boolean
        CheckPilesGridData(hasError)
        If hasError Then Exit Sub
        ReadPilesGrid()
        Dim pts As New List(Of PointF), labels As New List(Of String)
        For Each p As cPileObject In mcolPileObjects
            pts.Add(New PointF(CSng(p.XCoordinate), CSng(p.YCoordinate)))
            labels.Add(p.Description)
        Next
        Dim g As New cPileGroup
        g.PileObjectCollection = mcolPileObjects
        g.GenerateGroupProperties()
        picPlotPiles.Image = PlanPlot(picPlotPiles, pts, CDbl(txtPileData_0.Text), False, _
                                      New PointF(CSng(g.XcoordinateCentreofArea), CSng(g.YcoordinateCentreofArea)), True, labels)
    End Sub

    Private Sub cmdRunPiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRunPiles.Click
        lstErrors.Items.Clear()
        lstWarnings.Items.Clear()
        ' MassProperties runs first so that mTotalMassInertia is current when cResults is built.
        If Not MassProperties() Then Exit Sub
        Dim hasError As Boolean
        CheckPilesGridData(hasError)
        Dim ok As Boolean = ReadSoil(New TextBox() {txtPileSoilProps_0, txtPileSoilProps_1, txtPileSoilProps_2, txtPileSoilProps_3, txtPileSoilProps_4}, _
                                     New String() {"kx", "ky", "kz", "kr", "Damping"})
        ' And, unlike AndAlso, still calls ReadForcing and ReadDataPoints when an earlier check
        ' failed. All their messages therefore show in one pass.
        ok = ReadForcing() And ReadDataPoints() And ok And Not hasError
        If Not ok Then Exit Sub
        ReadPilesGrid()
        ' mPileK is used by index as kx, ky, kz, kr and damping. It keeps the last run's values
        ' for the report lines.
        mSoil.CopyTo(mPileK, 0)
        mBaseLevel = BaseLevel()

        Dim group As New cPileGroup
        group.PileObjectCollection = mcolPileObjects
        group.GenerateGroupProperties()
        Dim res As New cResults(mTotalMassInertia)
        res.Damping = mPileK(4)
        For Each p As cPileObject In mcolPileObjects
            ' Each pile adds one spring at its head on the base level. kr is passed for both
            ' rotation arguments.
            res.AddSpring(p.XCoordinate, p.YCoordinate, mBaseLevel, mPileK(0), mPileK(1), mPileK(2), mPileK(3), mPileK(3), 0)
        Next
        ' A non-empty message exits before mResultsObject is replaced, so earlier results stay in
        ' place.
        Dim msg As String = res.Solve(mTwoPi)
        If msg <> "" Then
            lstErrors.Items.Add(msg)
            Exit Sub
        End If
        res.ForcedResponse(mForceAmp, mForcePhase, mForceFreq)
        ' The static load passed to the group is the total mass times mGravity.
        group.CalculateLoads(res, mTotalMassInertia.Mass * mGravity, mBaseLevel, mPileK(0), mPileK(1), mPileK(2), mPileK(3))
        res.PileGroup = group
        ' Results are stored only after the loads are computed. PileAnalysisLines and
        ' PileLoadLines test this field before using it.
        mResultsObject = res

        mCalcDetails = ""
        For Each l As String In PileAnalysisLines().Concat(PileLoadLines()).Concat(DynamicLines()).Concat(DataPointLines())
            AddCalcDetails(l)
        Next
        txtResults.Text = mCalcDetails
        tabMain.SelectedTab = _tabMain_TabPage4
    End Sub

    Private Function PileAnalysisLines() As List(Of String)
        Dim l As New List(Of String)
        l.Add("Block foundation on piles")
        l.Add("")
        l.AddRange(MassLines())
        l.Add("")
        l.Add("Pile heads at base level Z = " & Format(mBaseLevel, "0.000"))
        l.Add("Stiffness of one pile:  kx = " & mPileK(0) & "   ky = " & mPileK(1) & "   kz = " & mPileK(2) & "   kr = " & mPileK(3) & "   damping = " & mPileK(4))
        ' Without results, only the mass, base level and single-pile stiffness lines are produced.
        If mResultsObject IsNot Nothing AndAlso mResultsObject.PileGroup IsNot Nothing Then
            With mResultsObject.PileGroup
                l.Add("Pile group: " & .NumberOfPiles & " piles, centroid X = " & Format(.XcoordinateCentreofArea, "0.000") & "   Y = " & Format(.YcoordinateCentreofArea, "0.000"))
                l.Add("Sum (y-yc)² = " & Format(.IxxArea, "0.000") & "   sum (x-xc)² = " & Format(.IyyArea, "0.000"))
                ' Each group spring is the pile count times one pile's stiffness. For example, 4
                ' piles with kx = 1000 give Kx = 4000.
                l.Add("Group springs at the centroid:  Kx = " & FE(.NumberOfPiles * mPileK(0)).Trim() & "   Ky = " & FE(.NumberOfPiles * mPileK(1)).Trim() & _
                      "   Kz = " & FE(.NumberOfPiles * mPileK(2)).Trim())
                ' Piles at (1,0), (-1,0), (0,2) and (0,-2) have centroid 0, Ixx = 8 and Iyy = 2.
                ' With kz = 100 and kr = 5, Kφx = 100 × 8 + 4 × 5 = 820.
                l.Add("   Kφx = kz sum (y-yc)² + n kr = " & FE(mPileK(2) * .IxxArea + .NumberOfPiles * mPileK(3)).Trim() & _
                      "   Kφy = " & FE(mPileK(2) * .IyyArea + .NumberOfPiles * mPileK(3)).Trim() & _
                      "   Kψ = kx sum (y-yc)² + ky sum (x-xc)² = " & FE(mPileK(0) * .IxxArea + mPileK(1) * .IyyArea).Trim())
                l.Add("Largest pile load Pz(max) = " & Format(.PileLoadMax, "0.000"))
            End With
        End If
        Return l
    End Function

    Private Function PileLoadLines() As List(Of String)
        Dim l As New List(Of String)
        ' An empty list lets callers concatenate these lines when no analysis has been run.
        If mResultsObject Is Nothing OrElse mResultsObject.PileGroup Is Nothing Then Return l
        l.Add("")
        l.Add("Pile loads (dynamic loads are amplitudes; Pz min, max = Pz static -/+ Pz dynamic)")
        l.Add("Pile          X          Y         PX         PY         PZ   PZ(stat)   PZ (min)   PZ (max)")
        For Each p As cPileObject In mResultsObject.PileGroup.PileObjectCollection
            ' The piles come from the results object, so the loads belong to the last run, not to
            ' the current grid.
            l.Add(p.Description.PadLeft(4) & F3(p.XCoordinate) & F3(p.YCoordinate) & FE(p.LoadX) & FE(p.LoadY) & FE(p.LoadZ) & _
                  FE(p.LoadStaticZ) & FE(p.LoadMinZ) & FE(p.LoadMaxZ))
        Next
        Return l
    End Function

    ''' <summary>First page of the pile foundation report: the header, mass, piles and group springs.</summary>
    Private Sub PrintOutputPileAnalysis(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' When the header fails, HasMorePages is left unset, so printing ends after this page.
        If Not PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then Exit Sub
        mPrintLine = 0
        PrintLinesPaged(PileAnalysisLines(), 180, e)
        ' With mPageCount at 0, the next page's PrintPileGroupProperties call draws a continuation
        ' header and the group summary. HasMorePages requests that page.
        mPageCount = 0
        mPrintLine = 0
        e.HasMorePages = True
    End Sub

    Private Sub mnuPileAnalysisWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPileAnalysisWord.Click
        ' The Word report needs the pile results that cmdRunPiles_Click stores.
        If mResultsObject Is Nothing OrElse mResultsObject.PileGroup Is Nothing Then lstErrors.Items.Add("Run the analysis of the pile foundation first.") : Exit Sub
        WordReport(PileAnalysisLines().Concat(PileLoadLines()).Concat(DynamicLines()).Concat(DataPointLines()))
    End Sub

End Class
