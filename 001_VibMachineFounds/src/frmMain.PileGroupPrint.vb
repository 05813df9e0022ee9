' Draws one printed page of pile-group results in a table of ten equal columns across the page
' margins, and is called once per PrintPage event. The first page states the pile shape and the
' group loads, then the centroid and second moments computed from a fresh cPileGroup built over
' mcolPileObjects, and then the per-pile table. When the table runs past the page, the method sets
' HasMorePages and stores where to resume in mNextPile and mPageCount, so the next event prints
' only the rest of the table. The caller sets mPageCount to -1 to mark the start of a set.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports SecureOnCloudClient

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Members"

    ' The PageNumber is depandant on the first page of a multi-page print job when the content requires
    ' more than one page
    ''' <summary>
    ''' 1-based index of the first pile to print on the next page of the table.
    ''' </summary>
    Private mNextPile As Short

#End Region

#Region "Print -- Pile Group Properties"

    ''' <summary>
    ''' Prints the pile-group page. mPageCount steers it: -1 means the first page of a multi-page
    ''' set, so the summary prints at the given y. 0 means a continuation header is drawn first and
    ''' the summary prints at y = 180. Above 0, only the pile table prints, resuming at pile mNextPile.
    ''' </summary>
    Private Sub PrintPileGroupProperties(ByVal y As Single, _
                                         ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim i As Short
        Dim pfont1 As System.Drawing.Font
        Dim pfont2 As System.Drawing.Font
        Dim pfontbold As System.Drawing.Font
        Dim fontsize As Single
        Dim pOrigin As SizeF
        Dim dateTime As Date
        Dim PileObject As cPileObject
        Dim PrintPen As Pen
        Dim redPen As Pen
        Dim PileGroup As cPileGroup
        Dim tableWidth As Integer
        Dim col0 As Integer
        Dim col2 As System.Single
        Dim col3 As System.Single
        Dim col4 As System.Single
        Dim col5 As System.Single
        Dim col6 As System.Single
        Dim col7 As System.Single
        Dim col8 As System.Single
        Dim col9 As System.Single
        Dim redBrush As SolidBrush
        Dim blackBrush As SolidBrush
        Dim rectF1 As RectangleF
        Dim strText As String
        Dim intCount As Short
        Dim dblLoadMax As Double

        ' Option Strict Off lets the Double quotient go into an Integer with rounding, so a margin
        ' width of 650 gives tableWidth = 65, and col2 through col9 then sit at X+65 up to X+520.
        tableWidth = e.MarginBounds.Width / 10

        col0 = e.MarginBounds.X
        col2 = col0 + tableWidth
        col3 = col0 + 2 * tableWidth
        col4 = col0 + 3 * tableWidth
        col5 = col0 + 4 * tableWidth
        col6 = col0 + 5 * tableWidth
        col7 = col0 + 6 * tableWidth
        col8 = col0 + 7 * tableWidth
        col9 = col0 + 8 * tableWidth

        pfont1 = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
        pfontbold = New System.Drawing.Font("Courier New", 10, FontStyle.Bold)
        PrintPen = New Pen(Color.Black, 1)
        redPen = New Pen(Color.Red, 1)
        pfont2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)

        redBrush = New SolidBrush(Color.Red)
        blackBrush = New SolidBrush(Color.Black)
        ' Every exit path, including the early Exit Sub statements below, passes through the
        ' Finally block, so the fonts, pens and brushes created above are disposed each time.
        Try

        ' Each printed row moves y down by this font height, measured in the page's graphics
        ' units.
        fontsize = pfont1.GetHeight(e.Graphics)
        pOrigin.Width = e.MarginBounds.X
        pOrigin.Height = e.MarginBounds.Y

        dateTime = VB.Today()

        Try
            ' Only reading Count can throw here, when the collection has not been created. In that
            ' case, or when it is empty, the page just states that no piles exist.
            If mcolPileObjects.Count = 0 Then
                e.Graphics.DrawString("No piles entered yet.", pfont1, System.Drawing.Brushes.Black, col0, y)
                Exit Sub
            End If
        Catch ex As Exception
            e.Graphics.DrawString("No piles entered yet.", pfont1, System.Drawing.Brushes.Black, col0, y)
            Exit Sub
        End Try

        PileObject = New cPileObject
        ' The collection is indexed from 1, and the shape and breadth of the first pile are
        ' printed as the shape for the whole group.
        PileObject = mcolPileObjects(1)

        ' mPageNumber is set to 2 on every call, before any branch is taken.
        mPageNumber = 2
        ' A value of -1 is turned into 0 here, so the summary block below runs at the caller's y
        ' with no continuation header.
        If mPageCount = -1 Then
            ' First page of multi page set.
            i = 1
            ' initialise
            mNextPile = 1
            mPageCount = 0
        ElseIf mPageCount = 0 Then
            ' First time through
            ' Table should start on next page
            ' Call a general header print routine
            General1.PrintCalcSheetContinuationHeaderNET(e, False)
            ' The caller's y is replaced by a fixed start of 180, which leaves room for the
            ' continuation header drawn just above.
            y = 180
            i = 1
            mNextPile = 1
        End If


        ' Any other value of mPageCount (a page number of 1 or more) skips the summary and goes to
        ' the Else branch, which resumes the table.
        If mPageCount = 0 Then
            If PileObject.Shape = "S" Then
                e.Graphics.DrawString("Pile shape is Square, breadth = ", pfont1, System.Drawing.Brushes.Black, col0, y)
            Else
                e.Graphics.DrawString("Pile shape is circular, diameter = ", pfont1, System.Drawing.Brushes.Black, col0, y)
            End If

            e.Graphics.DrawString(PileObject.Breadth, pfont1, System.Drawing.Brushes.Black, col5, y)
            y = y + fontsize

            PileObject = New cPileObject

            e.Graphics.DrawString("Pile group.", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize

            Try
                ' The maximum load is read only as a probe: if reading the results throws, only
                ' the pile coordinates are printed. HasMorePages is not set on that path, so the
                ' job ends with this page.
                dblLoadMax = mResultsObject.PileGroup.PileLoadMax
            Catch ex As Exception
                e.Graphics.DrawString("Piles are entered, but no analysis run yet.", pfont1, System.Drawing.Brushes.Black, col0, y)
                y += 2 * fontsize

                e.Graphics.DrawString("Pile", pfont1, System.Drawing.Brushes.Black, col0, y)
                e.Graphics.DrawString("   X", pfont1, System.Drawing.Brushes.Black, col3, y)
                e.Graphics.DrawString("   Y", pfont1, System.Drawing.Brushes.Black, col4, y)

                y += fontsize
                ' This loop reuses PileObject and prints every pile on one page, with no
                ' page-break test.
                For Each PileObject In mcolPileObjects
                    e.Graphics.DrawString(PileObject.Description, pfont1, System.Drawing.Brushes.Black, col0, y)
                    e.Graphics.DrawString(Format(PileObject.XCoordinate, "0.000"), pfont1, System.Drawing.Brushes.Black, col3, y)
                    e.Graphics.DrawString(Format(PileObject.YCoordinate, "0.000"), pfont1, System.Drawing.Brushes.Black, col4, y)
                    y += fontsize
                Next
                Exit Sub
            End Try

            ' The load rows below come from the stored analysis results, while the centroid and
            ' inertia values further down are computed again from the current pile collection.
            PileGroup = mResultsObject.PileGroup

            e.Graphics.DrawString(" Pz(stat) load is from foundation plus equipment.", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize
            e.Graphics.DrawString(" Dynamic loads are absolute values.", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize
            e.Graphics.DrawString(" Pz (Max, Min) = Pz(static) +/- Pz(dynamic).", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize
            e.Graphics.DrawString(" Loads on Pile group about pile group CofG, including moment(s) from dynamic Pz offset.", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize
            e.Graphics.DrawString(" Units are Force.", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize

            e.Graphics.DrawString("   Px", pfont1, System.Drawing.Brushes.Black, col3, y)
            e.Graphics.DrawString("   Py", pfont1, System.Drawing.Brushes.Black, col4, y)
            e.Graphics.DrawString("   Pz", pfont1, System.Drawing.Brushes.Black, col5, y)
            e.Graphics.DrawString("   Mx", pfont1, System.Drawing.Brushes.Black, col6, y)
            e.Graphics.DrawString("   My", pfont1, System.Drawing.Brushes.Black, col7, y)
            e.Graphics.DrawString("   Mz", pfont1, System.Drawing.Brushes.Black, col8, y)

            y = y + fontsize
            e.Graphics.DrawString("  static", pfont1, System.Drawing.Brushes.Black, col0, y)
            ' The named format "scientific" prints in exponent form (for example 1.23E+03). This
            ' keeps values of very different size within one column width.
            e.Graphics.DrawString(Format(PileGroup.LoadStaticZ, "scientific"), pfont1, System.Drawing.Brushes.Black, col5, y)
            e.Graphics.DrawString(Format(PileGroup.MomentStaticXX, "scientific"), pfont1, System.Drawing.Brushes.Black, col6, y)
            e.Graphics.DrawString(Format(PileGroup.MomentStaticYY, "scientific"), pfont1, System.Drawing.Brushes.Black, col7, y)
            y = y + fontsize
            e.Graphics.DrawString("  dynamic", pfont1, System.Drawing.Brushes.Black, col0, y)
            e.Graphics.DrawString(Format(PileGroup.LoadX, "scientific"), pfont1, System.Drawing.Brushes.Black, col3, y)
            e.Graphics.DrawString(Format(PileGroup.LoadY, "scientific"), pfont1, System.Drawing.Brushes.Black, col4, y)
            e.Graphics.DrawString(Format(PileGroup.LoadZ, "scientific"), pfont1, System.Drawing.Brushes.Black, col5, y)

            e.Graphics.DrawString(Format(PileGroup.MomentXX, "scientific"), pfont1, System.Drawing.Brushes.Black, col6, y)
            e.Graphics.DrawString(Format(PileGroup.MomentYY, "scientific"), pfont1, System.Drawing.Brushes.Black, col7, y)
            e.Graphics.DrawString(Format(PileGroup.MomentZZ, "scientific"), pfont1, System.Drawing.Brushes.Black, col8, y)

            y = y + fontsize

            PileGroup = Nothing

            y = y + fontsize

            PileObject = mcolPileObjects(1)
            ' The collection is assigned before GenerateGroupProperties is called. The
            ' NumberOfPiles, centroid and second-moment values printed next are read only after
            ' that call.
            PileGroup = New cPileGroup
            PileGroup.PileObjectCollection = mcolPileObjects
            PileGroup.GenerateGroupProperties()

            e.Graphics.DrawString("Centre of gravity of pile group.", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize
            e.Graphics.DrawString("No. piles = " & CStr(PileGroup.NumberOfPiles), pfont1, System.Drawing.Brushes.Black, col0, y)

            e.Graphics.DrawString("X coord = " & Format(PileGroup.XcoordinateCentreofArea, "0.00"), pfont1, System.Drawing.Brushes.Black, col4, y)
            e.Graphics.DrawString("Y coord = " & Format(PileGroup.YcoordinateCentreofArea, "0.00"), pfont1, System.Drawing.Brushes.Black, col7, y)
            y = y + fontsize

            e.Graphics.DrawString("Second moment of pile group about axis xx and yy.", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize
            ' The trailing text in each line is a printed label stating what the value represents;
            ' the code here only formats the property to two decimals.
            e.Graphics.DrawString("Ixx  = " & Format(PileGroup.IxxArea, "0.00") & "   (sum Ycoord^2)", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize
            e.Graphics.DrawString("Iyy  = " & Format(PileGroup.IyyArea, "0.00") & "   (sum Xcoord^2)", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize
            e.Graphics.DrawString("Izz  = " & Format(PileGroup.IzzArea, "0.00") & "   (Ipolar = Ixx + Iyy)", pfont1, System.Drawing.Brushes.Black, col0, y)
            y = y + fontsize

            PileGroup = Nothing
        Else
            ' print page number
            i = mNextPile
            ' Continuation pages print the header again and start at y = 180. They resume the
            ' table at the first pile not yet printed.
            General1.PrintCalcSheetContinuationHeaderNET(e, False)
            y = 180

        End If


        y = y + fontsize
        e.Graphics.DrawString("Pile coordinates and axial load.", pfont1, System.Drawing.Brushes.Black, col0, y)
        y = y + fontsize
        e.Graphics.DrawString("Pile", pfont1, System.Drawing.Brushes.Black, col0, y)
        e.Graphics.DrawString("  X", pfont1, System.Drawing.Brushes.Black, col2, y)
        e.Graphics.DrawString("  Y", pfont1, System.Drawing.Brushes.Black, col3, y)
        e.Graphics.DrawString("  PX", pfont1, System.Drawing.Brushes.Black, col4, y)
        e.Graphics.DrawString("  PY", pfont1, System.Drawing.Brushes.Black, col5, y)
        e.Graphics.DrawString("  PZ", pfont1, System.Drawing.Brushes.Black, col6, y)
        e.Graphics.DrawString("PZ(stat)", pfont1, System.Drawing.Brushes.Black, col7, y)
        ' The last two headings and their values are shifted 10 and 20 units right of their column
        ' starts, so the wider PZ (Min) and PZ (Max) labels do not touch.
        e.Graphics.DrawString("PZ (Min)", pfont1, System.Drawing.Brushes.Black, col8 + 10, y)
        e.Graphics.DrawString("PZ (Max)", pfont1, System.Drawing.Brushes.Black, col9 + 20, y)
        y = y + fontsize

        ' i is 1 on the first page and mNextPile on continuation pages.
        For intCount = i To mcolPileObjects.Count
            PileObject = mcolPileObjects(intCount)
            e.Graphics.DrawString(PileObject.Description, pfont1, System.Drawing.Brushes.Black, col0, y)
            ' Coordinates use scientific format in this table, while the no-analysis listing above
            ' uses fixed "0.000".
            e.Graphics.DrawString(Format(PileObject.XCoordinate, "scientific"), pfont1, System.Drawing.Brushes.Black, col2, y)
            e.Graphics.DrawString(Format(PileObject.YCoordinate, "scientific"), pfont1, System.Drawing.Brushes.Black, col3, y)
            e.Graphics.DrawString(Format(PileObject.LoadX, "scientific"), pfont1, System.Drawing.Brushes.Black, col4, y)
            e.Graphics.DrawString(Format(PileObject.LoadY, "scientific"), pfont1, System.Drawing.Brushes.Black, col5, y)
            e.Graphics.DrawString(Format(PileObject.LoadZ, "scientific"), pfont1, System.Drawing.Brushes.Black, col6, y)
            e.Graphics.DrawString(Format(PileObject.LoadStaticZ, "scientific"), pfont1, System.Drawing.Brushes.Black, col7, y)
            e.Graphics.DrawString(Format(PileObject.LoadMinZ, "scientific"), pfont1, System.Drawing.Brushes.Black, col8 + 10, y)
            e.Graphics.DrawString(Format(PileObject.LoadMaxZ, "scientific"), pfont1, System.Drawing.Brushes.Black, col9 + 20, y)
            y = y + fontsize
            ' The break test compares against MarginBounds.Bottom, an absolute page coordinate, so
            ' with Bottom = 1000 the table breaks once y reaches 950. The row that crosses the
            ' limit is already drawn; mNextPile then points at the next pile, and the raised mPageCount
            ' sends the next call to the continuation branch.
            If y >= 0.95 * e.MarginBounds.Bottom Then
                ' Setting HasMorePages makes PrintDocument raise PrintPage again, and that next
                ' call arrives here with mPageCount of at least 1.
                e.HasMorePages = True
                mNextPile = intCount + 1
                mPageCount += 1
                Exit Sub
            End If
        Next

        y = y + fontsize
        ' Once the last pile is drawn, mPageCount is left at 0 and HasMorePages stays false, so
        ' the job ends. A later print that does not set -1 first takes the continuation-header
        ' branch.
        mPageCount = 0

        Finally
            ' The Arial font, the bold font, both pens and both brushes are created above but
            ' never drawn with; disposing them here still frees their GDI handles.
            pfont1.Dispose()
            pfontbold.Dispose()
            pfont2.Dispose()
            PrintPen.Dispose()
            redPen.Dispose()
            redBrush.Dispose()
            blackBrush.Dispose()
        End Try
    End Sub

#End Region

End Class
