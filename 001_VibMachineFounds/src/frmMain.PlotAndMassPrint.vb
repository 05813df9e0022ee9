' Builds the node set for the 3D plot window, writes a pile group geometry summary to the results
' box, and prints reports one page at a time. PlotStructure copies structure nodes, data points
' and either pile positions or slab coordinates into one keyed collection, then hands it to
' frmPlotAPI along with the members, shapes, faces and inertias. PrintOutput creates a
' PrintDocument, attaches Print_Output to its PrintPage event, and either previews or prints it.
' Print_Output then dispatches on mPrintReportIndex. The form-level fields mPageNumber and
' mPageCount carry paging state between PrintPage events: mPageNumber selects the report section,
' and the shown routines treat mPageCount = 0 as meaning that section is finished.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Receives the calculation text assembled in mCalcDetails by GeneratePileGroupGeometry.
    ''' </summary>
    Public WithEvents txtResults As System.Windows.Forms.RichTextBox


    Private Sub PlotStructure()

        ' Each source node is copied into a new cNode, so setting the p coordinates here does not
        ' alter mcolNodes itself. Keys are the node IDs as text, and Collection.Add raises an
        ' error on a duplicate key, so IDs must stay unique across every source added below.
        Dim lcolNodes As New Collection
        For Each lcNode As cNode In mcolNodes
            Dim lNode As New cNode
            With lNode
                .ID = lcNode.ID
                .X = lcNode.X
                .Y = lcNode.Y
                .z = lcNode.z
                ' The p coordinates start out equal to the model coordinates X, Y and z.
                .px = .X
                .py = .Y
                .pz = .z
            End With
            lcolNodes.Add(lNode, CStr(lNode.ID))
        Next

        'Add data points to the node collection 
        For Each lcNode As cNode In mcolDataPoints
            Dim lNode As New cNode
            With lNode
                ' The 1000 offset separates data point keys from structure node keys. For example,
                ' data point 5 gets key "1005", so it clashes only if a structure node already has
                ' ID 1005.
                .ID = lcNode.ID + 1000
                .X = lcNode.X
                .Y = lcNode.Y
                .z = lcNode.z
                .px = .X
                .py = .Y
                .pz = .z
            End With
            lcolNodes.Add(lNode, CStr(lNode.ID))
        Next


        'Add enlarged objects to the node coordinate set.
        If mPlot = "PILES" Then
            ' Pile nodes are added only when CheckPilesGridData leaves lHasData False, and only
            ' after ReadPilesGrid has been called. When lHasData is True, no pile nodes enter the
            ' plot.
            Dim lHasData As Boolean
            CheckPilesGridData(lHasData)
            If lHasData = False Then
                ReadPilesGrid()
                For Each lcPile As cPileObject In mcolPileObjects
                    Dim lNode As New cNode
                    With lNode
                        ' Description must be numeric text within Short range, or CShort throws.
                        ' The 3000 offset puts pile "7" at key "3007".
                        .ID = CShort(lcPile.Description) + 3000
                        .X = lcPile.XCoordinate
                        .Y = lcPile.YCoordinate
                        ' Piles are plotted only by their plan position, at z = 0.
                        .z = 0
                        .px = .X
                        .py = .Y
                        .pz = .z
                    End With
                    lcolNodes.Add(lNode, CStr(lNode.ID))
                Next
            End If
        ElseIf mPlot = "SLAB" Then
            For Each lcNode As cNode In mcolSlabCoordinates
                Dim lNode As New cNode
                With lNode
                    ' Slab points use a 2000 offset, so slab point 4 gets key "2004" and stays
                    ' apart from the structure node, data point and pile ranges.
                    .ID = lcNode.ID + 2000
                    .X = lcNode.X
                    .Y = lcNode.Y
                    .z = lcNode.z
                    .px = .X
                    .py = .Y
                    .pz = .z
                End With
                lcolNodes.Add(lNode, CStr(lNode.ID))
            Next

        End If


        ' Runs before mcPlottingFaces is passed to the plot form below.
        CreatePlottingFaces()


        'Plot the structure
        With My.Forms.frmPlotAPI
            ' The form is shown first. Its collections are then assigned, and they must all be set
            ' before PlotStructure draws from them.
            .Show()
            .NodeCollection = lcolNodes
            .MemberCollection = mcolMembers
            .ShapesCollection = mcolShapes
            .PlottingFacesCollection = mcPlottingFaces
            .InertiasCollection = mcolInertias
            .PlotStructure()
            .Text = "Foundation and equipment"
        End With


    End Sub


    Private Sub GeneratePileGroupGeometry()
        ' Clearing mCalcDetails ensures the results box shows only this run's lines.
        mCalcDetails = ""
        AddCalcDetails("Calculation of pile group geometry.")

        Dim lcount As Integer = 0
        For Each lcPile As cPileObject In mcolPileObjects
            lcount = lcount + 1
            ' Piles are numbered from 1 in collection order, matching the 1-based Collection
            ' indexing.
            AddCalcDetails(CStr(lcount) & "       X = " & CStr(lcPile.XCoordinate) & "      Y = " & CStr(lcPile.YCoordinate) & "     ")
        Next

        AddCalcDetails("")
        ' The first pile's breadth and area are reported as the single pile. An empty
        ' mcolPileObjects makes Item(1) throw.
        Dim cPile As cPileObject = mcolPileObjects.Item(1)
        With New cPileGroup
            .PileObjectCollection = mcolPileObjects
            ' GenerateGroupProperties must run before any of the group totals below are read.
            .GenerateGroupProperties()

            AddCalcDetails("Single pile.")
            AddCalcDetails("Breadth/diameter = " & CStr(cPile.Breadth))
            AddCalcDetails("Area of a pile = " & Format(cPile.Area, "0.000"))

            AddCalcDetails("")
            AddCalcDetails("Centre of gravity of pile group.")
            AddCalcDetails("No. piles    = " & CStr(.NumberOfPiles))
            AddCalcDetails("Total area  = " & Format(.TotalArea, "0.00"))
            AddCalcDetails("X coord     = " & Format(.XcoordinateCentreofArea, "0.00"))
            AddCalcDetails("Y coord     = " & Format(.YcoordinateCentreofArea, "0.00"))

            AddCalcDetails("")
            AddCalcDetails("Second moment of pile group")
            AddCalcDetails("about the pile group centroid.")
            ' As the labels state, the second moments are sums of squared centroid-relative
            ' coordinates. For example, two piles at Y = -1.5 and +1.5 give Ixx = 4.5, and if Iyy
            ' is 2.0 then Izz = 6.5.
            AddCalcDetails("Ixx (sum Ycoord^2) = " & Format(.IxxArea, "0.00"))
            AddCalcDetails("Iyy (sum Xcoord^2) = " & Format(.IyyArea, "0.00"))
            AddCalcDetails("Izz      (Ixx+Iyy) = " & Format(.IzzArea, "0.00"))
        End With

        txtResults.Text = mCalcDetails


    End Sub


    Private Sub PrintOutput()

        ' Paging state is reset so that every job starts at the first section of the report.
        mPageNumber = 0
        mPageCount = 0
        ' If the calculation sheet data is declined, the job stops before the printer dialog is
        ' shown.
        If Not General1.AskCalcSheetData() Then Exit Sub

        Dim lPrintDocument As New Printing.PrintDocument
        ' StandardPrintController prints without the framework's page-progress status dialog.
        lPrintDocument.PrintController = New System.Drawing.Printing.StandardPrintController
        Dim lret As Boolean = (PrintDialog1.ShowDialog() = DialogResult.OK)

        If lret = True Then
            lPrintDocument.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            ' Margins are in hundredths of an inch: left 0.40, right 0.10, top 0.15, bottom 0.10.
            ' OriginAtMargins moves the graphics origin to the margin corner.
            lPrintDocument.DefaultPageSettings.Margins = New Printing.Margins(40, 10, 15, 10)
            lPrintDocument.OriginAtMargins = True
        Else
            lPrintDocument = Nothing
            Exit Sub
        End If

        'Add event handler routines here 
        AddHandler lPrintDocument.PrintPage, AddressOf Print_Output

        If mIsPrintPreview = True Then
            PrintPreviewDialog1.Document = lPrintDocument
            PrintPreviewDialog1.UseAntiAlias = True
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Else
            lPrintDocument.Print()
        End If

        'Remove event handler.
        RemoveHandler lPrintDocument.PrintPage, AddressOf Print_Output

    End Sub


    ''' <summary>
    ''' Called once per page. ypos stays 0 except in the pile group branch, where it is set to 180
    ''' below the header.
    ''' </summary>
    Private Sub Print_Output(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim ypos As Single

        Select Case mPrintReportIndex
            Case CONprintMass  'Mass and inertia report
                ' Mass pages always reach PrintOutputMass, because that routine sets mPageNumber
                ' back to 0 on every call. Its own mPageCount tells whether the listing continues.
                If mPageNumber = 0 Then
                    PrintOutputMass(e)
                    If mPageCount = 0 Then e.HasMorePages = False
                End If

            Case CONprintPileGroup 'Pile group properties
                ' On the first page mPageCount is set to -1 and the header drawn before the pile
                ' properties are printed. More pages stop being requested only if the routine leaves it at 0.
                If mPageNumber = 0 Then mPageCount = -1
                ' The header is drawn only on the first page. If it fails there, nothing is
                ' printed and HasMorePages stays False, so the job ends.
                If mPageNumber <> 0 OrElse PrintCalcSheetHeaderNET(mRegisteredUser, e, False) = True Then
                    ypos = 180
                Else
                    Exit Sub
                End If

                PrintPileGroupProperties(ypos, e)
                If mPageCount = 0 Then e.HasMorePages = False

            Case CONprintCP2012 'CP2012
                If mPageNumber = 0 Then
                    'Call the main output routine.
                    PrintOutputCP2012(e)
                    ' The section jumps straight to 3. Whether another page follows depends on
                    ' HasMorePages as left by PrintOutputCP2012.
                    mPageNumber = 3
                ElseIf mPageNumber = 3 Then  'Frequencies and mode shapes
                    PrintDynamicResults(ypos, e)
                    ' While mPageCount is nonzero, the section stays at 3 and relies on
                    ' PrintDynamicResults to request the next page. Once it is 0, the job moves on
                    ' to the data points on a fresh page.
                    If mPageCount = 0 Then
                        mPageNumber = mPageNumber + 1
                        e.HasMorePages = True
                    End If

                ElseIf mPageNumber = 4 Then

                    PrintDataPoints(ypos, e)
                    If mPageCount = 0 Then
                        e.HasMorePages = False
                    End If
                End If

            Case CONprintPileAnalysis 'Pile analysis.

                If mPageNumber = 0 Then

                    'Pile analysis.
                    PrintOutputPileAnalysis(e)
                    ' Pile analysis runs through sections 0, 2, 3 and 4. Each later section
                    ' advances only when its routine leaves mPageCount at 0.
                    mPageNumber = 2
                ElseIf mPageNumber = 2 Then
                    PrintPileGroupProperties(ypos, e)
                    If mPageCount = 0 Then
                        mPageNumber = mPageNumber + 1
                        e.HasMorePages = True
                    End If
                ElseIf mPageNumber = 3 Then   'Frequencies and mode shapes
                    PrintDynamicResults(ypos, e)
                    If mPageCount = 0 Then
                        mPageNumber = mPageNumber + 1
                        e.HasMorePages = True
                    End If
                ElseIf mPageNumber = 4 Then

                    PrintDataPoints(ypos, e)
                    If mPageCount = 0 Then
                        e.HasMorePages = False
                    End If
                End If

            Case CONprintResults
                ' This report keeps no paging state here. PrintResultsDisplay alone decides
                ' whether more pages follow.
                PrintResultsDisplay(e)
        End Select


    End Sub


    Private Sub PrintOutputMass(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Columns sit at tenths of the margin width. For example, a margin width of 800 gives TAB1
        ' = 80, so x1 is x + 80 and x8 is x + 640.
        Dim TAB1 As Integer = CInt(e.MarginBounds.Width / 10)
        Dim today As DateTime = Microsoft.VisualBasic.Today


        Dim x As Integer = e.MarginBounds.X
        Dim x1 As Single = x + 1 * TAB1
        Dim x2 As Single = x + 2 * TAB1
        Dim x3 As Single = x + 3 * TAB1
        Dim x4 As Single = x + 4 * TAB1
        Dim x5 As Single = x + 5 * TAB1
        Dim x6 As Single = x + 6 * TAB1
        Dim x7 As Single = x + 7 * TAB1
        Dim x8 As Single = x + 8 * TAB1
        Dim x9 As Single = x + 9 * TAB1


        Dim PrintFont As New Font("Courier New", 9, FontStyle.Regular)
        Dim PrintFontB As New Font("Courier New", 9, FontStyle.Bold)

        Dim PenBlack As New Pen(Color.Black, 1)
        Dim PenRed As New Pen(Color.Red, 1)

        Dim PrintFont8 As New Font("Arial", 8, FontStyle.Regular)
        Dim RedBrush As New SolidBrush(Color.Red)
        Dim BlackBrush As New SolidBrush(Color.Black)

        Dim lineHeight As Single = PrintFont.GetHeight(e.Graphics)


        Dim p1 As New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        ' Keeping mPageNumber at 0 makes Print_Output route every continuation page back to this
        ' routine.
        mPageNumber = 0
        ' Static keeps the 1-based index of the next row to print between PrintPage calls.
        Static lNextMassObject As Short
        Dim yPos As Single
        Dim lStart As Short
        Try
        ' mPageCount = 0 marks the first page, which carries the header and the three summaries
        ' before the listing starts.
        If mPageCount = 0 Then

            If PrintCalcSheetHeaderNET(mRegisteredUser, e, False) = True Then
                yPos = 180
            Else
                Exit Sub
            End If

            lStart = 1
            lNextMassObject = 1
            ' The same handler as the button runs first, so the summaries below follow whatever it
            ' computes.
            cmdMassGenProps_Click(cmdMassGenProps, New EventArgs)


            e.Graphics.DrawString("Gravitational acceleration = " & CStr(mGravity), PrintFont, System.Drawing.Brushes.Black, x, yPos)
            yPos = yPos + 2 * lineHeight
            Dim lcMassObjectFound As New cMassObjectSum
            ' Each sum is built from the same collection with its own code and caption. The
            ' caption comes back as Description and appears in the printed headings.
            lcMassObjectFound.GetObjectInertias(mcolMassObjects, "A", "Foundation & equipment")

            Dim lcMassObjectFoundation As New cMassObjectSum
            lcMassObjectFoundation.GetObjectInertias(mcolMassObjects, "F", "Foundation only")

            Dim lcMassObjectEquip As New cMassObjectSum
            lcMassObjectEquip.GetObjectInertias(mcolMassObjects, "E", "Equipment only")


            With lcMassObjectFound
                e.Graphics.DrawString(.Description, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight
                e.Graphics.DrawString("Mass = " & .Mass, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight
                e.Graphics.DrawString("C of G in global axis system", PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                Dim lText As String
                lText = "X = " & Format(.XCoordinate, "0.000") & "    Y =" & Format(.YCoordinate, "0.000") & "    Z =" & Format(.ZCoordinate, "0.000")
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                lText = "Mass moments of inertia about the " & .Description & " centroid"
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                ' Format "0" rounds to whole numbers, so 12345.6 prints as 12346.
                lText = "Ixx = " & Format(.IxxMassCoG, "0") & "  Iyy = " & Format(.IyyMassCoG, "0") & "    Izz = " & Format(.IzzMassCoG, "0")
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                lText = "Mass moments of inertia about the axes origin"
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                lText = "Ixx(origin) = " & Format(.IxxMassOrigin, "0") & "    Iyy(origin) = " & Format(.IyyMassOrigin, "0") & "    Izz(origin) = " & Format(.IzzMassOrigin, "0")
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

            End With
            yPos = yPos + lineHeight
            With lcMassObjectFoundation
                e.Graphics.DrawString(.Description, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight
                e.Graphics.DrawString("Mass = " & .Mass, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight
                e.Graphics.DrawString("C of G in global axis system", PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                Dim lText As String
                lText = "X = " & Format(.XCoordinate, "0.000") & "    Y = " & Format(.YCoordinate, "0.000") & "    Z = " & Format(.ZCoordinate, "0.000")
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                lText = "Mass moments of inertia about the " & .Description & " centroid"
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                lText = "Ixx = " & Format(.IxxMassCoG, "0") & "    Iyy = " & Format(.IyyMassCoG, "0") & "    Izz = " & Format(.IzzMassCoG, "0")
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                e.Graphics.DrawString("Mass moments of inertia about the axes origin", PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                lText = "Ixx(origin) = " & Format(.IxxMassOrigin, "0") & "    Iyy(origin) = " & Format(.IyyMassOrigin, "0") & "    Izz(origin) = " & Format(.IzzMassOrigin, "0")
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

            End With

            yPos = yPos + lineHeight
            With lcMassObjectEquip
                e.Graphics.DrawString(.Description, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight
                e.Graphics.DrawString("Mass = " & .Mass, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight
                e.Graphics.DrawString("C of G in global axis system", PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                Dim lText As String
                lText = "X = " & Format(.XCoordinate, "0.000") & "    Y = " & Format(.YCoordinate, "0.000") & "    Z = " & Format(.ZCoordinate, "0.000")
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                lText = "Mass moments of inertia about the " & .Description & " centroid"
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                lText = "Ixx = " & Format(.IxxMassCoG, "0") & "    Iyy = " & Format(.IyyMassCoG, "0") & "    Izz = " & Format(.IzzMassCoG, "0")
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                e.Graphics.DrawString("Mass moments of inertia about the axes origin", PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

                lText = "Ixx(origin) = " & Format(.IxxMassOrigin, "0") & "    Iyy(origin) = " & Format(.IyyMassOrigin, "0") & "    Izz(origin) = " & Format(.IzzMassOrigin, "0")
                e.Graphics.DrawString(lText, PrintFont, System.Drawing.Brushes.Black, x, yPos)
                yPos = yPos + lineHeight

            End With

        Else
            'This is continuation page.

            lStart = lNextMassObject

            ' Continuation pages get the short header and start their rows at the same yPos of 180
            ' as the first page.
            PrintCalcSheetContinuationHeaderNET(e, False)
            yPos = 180
        End If

        yPos = yPos + lineHeight

        e.Graphics.DrawString("Description", PrintFont, System.Drawing.Brushes.Black, x, yPos)

        yPos = yPos + lineHeight

        e.Graphics.DrawString("Cl.", PrintFont, System.Drawing.Brushes.Black, x, yPos)
        e.Graphics.DrawString("mass", PrintFont, System.Drawing.Brushes.Black, x1, yPos)
        e.Graphics.DrawString("L/M", PrintFont, System.Drawing.Brushes.Black, x2, yPos)
        e.Graphics.DrawString("  Lx", PrintFont, System.Drawing.Brushes.Black, x3, yPos)
        e.Graphics.DrawString("  Ly", PrintFont, System.Drawing.Brushes.Black, x4, yPos)
        e.Graphics.DrawString("  Lz", PrintFont, System.Drawing.Brushes.Black, x5, yPos)
        e.Graphics.DrawString("  X", PrintFont, System.Drawing.Brushes.Black, x6, yPos)
        e.Graphics.DrawString("  Y", PrintFont, System.Drawing.Brushes.Black, x7, yPos)
        e.Graphics.DrawString("  Z", PrintFont, System.Drawing.Brushes.Black, x8, yPos)

        yPos = yPos + lineHeight
        Dim i As Short
        ' The Collection is 1-based. lStart is 1 on the first page and lNextMassObject on continuation pages.
        For i = lStart To mcolMassObjects.Count

            ' Each mass object takes two lines: its description, then its values under the column
            ' headings.
            Dim MassObject As cMassObject = CType(mcolMassObjects(i), cMassObject)
            e.Graphics.DrawString(MassObject.Description, PrintFont, System.Drawing.Brushes.Black, x, yPos)
            yPos = yPos + lineHeight
            e.Graphics.DrawString(MassObject.Classification, PrintFont, System.Drawing.Brushes.Black, x, yPos)
            e.Graphics.DrawString(CStr(MassObject.Mass), PrintFont, System.Drawing.Brushes.Black, x1, yPos)
            e.Graphics.DrawString(MassObject.MassInertiaIsUserDefinedFlag, PrintFont, System.Drawing.Brushes.Black, x2, yPos)
            e.Graphics.DrawString(CStr(MassObject.Lx), PrintFont, System.Drawing.Brushes.Black, x3, yPos)
            e.Graphics.DrawString(CStr(MassObject.Ly), PrintFont, System.Drawing.Brushes.Black, x4, yPos)
            e.Graphics.DrawString(CStr(MassObject.Lz), PrintFont, System.Drawing.Brushes.Black, x5, yPos)


            e.Graphics.DrawString(CStr(MassObject.XCoordinate), PrintFont, System.Drawing.Brushes.Black, x6, yPos)
            e.Graphics.DrawString(CStr(MassObject.YCoordinate), PrintFont, System.Drawing.Brushes.Black, x7, yPos)
            e.Graphics.DrawString(CStr(MassObject.ZCoordinate), PrintFont, System.Drawing.Brushes.Black, x8, yPos)

            yPos = yPos + lineHeight
            ' A page break happens once yPos reaches 95% of MarginBounds.Bottom; for example, a
            ' Bottom of 1090 breaks at 1035.5. The row just drawn is not repeated, because the
            ' next page starts at i + 1, and the increased mPageCount sends the next call into the
            ' continuation branch.
            If yPos >= 0.95 * e.MarginBounds.Bottom Then
                e.HasMorePages = True
                'Do not continue with the main calculations.
                lNextMassObject = i + 1
                mPageCount = mPageCount + 1
                Exit Sub
            End If
        Next
        yPos = yPos + lineHeight
        ' mPageCount = 0 tells Print_Output the listing is complete, so it sets HasMorePages to
        ' False.
        mPageCount = 0

        Finally
            ' Finally disposes the fonts, pens and brushes on every exit path, including the early
            ' Exit Sub at a page break.
            PrintFont.Dispose()
            PrintFontB.Dispose()
            PenBlack.Dispose()
            PenRed.Dispose()
            PrintFont8.Dispose()
            RedBrush.Dispose()
            BlackBrush.Dispose()
        End Try

    End Sub

End Class
