''' <summary>
''' The block foundation on soil (CP 2012 with Barkan's soil constants): the base, its springs,
''' the harmonic loads, the rigid-block analysis (cResults), the results text, the base plan, the
''' printed reports and their Word copy.
''' </summary>
Partial Friend Class frmMain

    ''' <summary>
    ''' Set by ReadSlab: the base area, its centroid, the second moments about axes through the
    ''' centroid, and the base level from BaseLevel. The springs and the reports read them after a
    ''' run.
    ''' </summary>
    Private mSlabArea, mSlabXc, mSlabYc, mSlabIxx, mSlabIyy, mBaseLevel As Double
    ''' <summary>
    ''' Soil constants in the order ReadSoil reads them: Cu, Cτ, Cφ, Cψ, then damping as a fraction
    ''' of critical.
    ''' </summary>
    Private mSoil(4) As Double
    ''' <summary>
    ''' Indices 1 to 6 hold Fx, Fy, Fz, Mx, My and Mz. ReadForcing never writes index 0, so it stays
    ''' zero.
    ''' </summary>
    Private mForceAmp(6), mForcePhase(6), mForceFreq(6) As Double
    ''' <summary>
    ''' Index of the next line to draw. It is kept between PrintPage calls so that a list running
    ''' over a page continues where it stopped.
    ''' </summary>
    Private mPrintLine As Integer
    ''' <summary>
    ''' Report index chosen by the results-tab print buttons in PrintMenu_Click.
    ''' </summary>
    Const CONprintResults As Short = 4

    Private Function Number(ByVal t As TextBox, ByVal name As String, ByRef value As Double) As Boolean
        ' On failure the error is listed and value keeps what it held. Callers join calls with And
        ' rather than AndAlso, so every box is checked and every bad entry is listed in one run.
        If Not IsNumeric(t.Text) Then
            lstErrors.Items.Add(name & " is not a number.")
            Return False
        End If
        value = CDbl(t.Text)
        Return True
    End Function

    ''' <summary>The underside of the lowest foundation block (of any block when there is no foundation row).</summary>
    Private Function BaseLevel() As Double
        Dim z As Double = Double.MaxValue
        ' There are two passes. The first counts only objects classed "F". The "A" pass counts
        ' every object and is reached only when no "F" object was found.
        For Each cls As String In New String() {"F", "A"}
            For Each o As cMassObject In mcolMassObjects
                ' When MassInertiaIsUserDefinedFlag is "L", the underside is ZCoordinate less half
                ' of Lz; any other object counts at its ZCoordinate. For example, Z = 1.0 with Lz
                ' = 0.6 gives 0.7.
                If cls = "A" Or o.Classification = cls Then z = Math.Min(z, o.ZCoordinate - If(o.MassInertiaIsUserDefinedFlag = "L", o.Lz / 2, 0))
            Next
            If z < Double.MaxValue Then Exit For
        Next
        ' With no mass objects at all, the value stays Double.MaxValue.
        Return z
    End Function

    ''' <summary>
    ''' The base corners (from Lx, Ly and the centre, or from the four corners) and its area,
    ''' centroid and second moments about the centroid (polygon formulas).
    ''' </summary>
    Private Function ReadSlab() As Boolean
        Dim xy(7) As Double
        Dim ok As Boolean = True
        If optSlabDims_0.Checked Then
            Dim lx, ly, xc, yc As Double
            ' And, not AndAlso, so all four boxes are checked. The corners are built anticlockwise
            ' from the lower left, with xy holding X,Y pairs.
            ok = Number(txtSlabL_0, "Lx", lx) And Number(txtSlabL_1, "Ly", ly) And Number(txtSlabL_2, "X centre", xc) And Number(txtSlabL_3, "Y centre", yc)
            xy = New Double() {xc - lx / 2, yc - ly / 2, xc + lx / 2, yc - ly / 2, xc + lx / 2, yc + ly / 2, xc - lx / 2, yc + ly / 2}
        Else
            Dim boxes() As TextBox = {txtSlabCoord_0, txtSlabCoord_1, txtSlabCoord_2, txtSlabCoord_3, txtSlabCoord_4, txtSlabCoord_5, txtSlabCoord_6, txtSlabCoord_7}
            For k As Integer = 0 To 7
                ' k \ 2 + 1 gives the corner number and k Mod 2 the coordinate, so box 5 is
                ' reported as "Corner 3 Y".
                ok = Number(boxes(k), "Corner " & (k \ 2 + 1) & If(k Mod 2 = 0, " X", " Y"), xy(k)) And ok
            Next
        End If
        If Not ok Then Return False
        ' A new base makes any earlier results stale, so they are dropped here. The reports, print
        ' menus and Word menu then need a fresh run.
        mResultsObject = Nothing
        mBaseLevel = BaseLevel()
        mcolSlabCoordinates = New Collection
        Dim a, sx, sy, ixx, iyy As Double
        ' Shoelace sums over the edges from corner k to corner k+1, with Mod 8 closing corner 4
        ' back to corner 1. The corners must follow the outline in order, in either direction, and
        ' the sums are taken about the origin.
        For k As Integer = 0 To 3
            Dim n As New cNode
            n.ID = k + 1 : n.X = xy(2 * k) : n.Y = xy(2 * k + 1) : n.z = mBaseLevel
            mcolSlabCoordinates.Add(n, CStr(n.ID))
            Dim x0 As Double = xy(2 * k), y0 As Double = xy(2 * k + 1)
            Dim x1 As Double = xy((2 * k + 2) Mod 8), y1 As Double = xy((2 * k + 3) Mod 8)
            ' cr is twice the signed area of the triangle formed by the origin and the edge. Its
            ' sign follows the winding, so clockwise corners make a, sx, sy, ixx and iyy all
            ' negative.
            Dim cr As Double = x0 * y1 - x1 * y0
            a += cr / 2
            sx += (x0 + x1) * cr / 6 : sy += (y0 + y1) * cr / 6
            ixx += (y0 * y0 + y0 * y1 + y1 * y1) * cr / 12
            iyy += (x0 * x0 + x0 * x1 + x1 * x1) * cr / 12
        Next
        ' Catches coincident or collinear corners before the divisions by a below.
        If Math.Abs(a) < 0.000000001 Then
            lstErrors.Items.Add("The base has no area.")
            Return False
        End If
        ' Dividing by the signed a cancels the winding sign. Worked example: corners (-1,-1),
        ' (3,-1), (3,1), (-1,1) give a = 8 and sx = 8, so Xc = 1 and Yc = 0.
        mSlabXc = sx / a : mSlabYc = sy / a
        mSlabArea = Math.Abs(a)
        ' The parallel axis theorem moves the origin sums to the centroid. For the example, iyy
        ' about the origin is 18.667; less 8 × 1² this gives 10.667, which is 2 × 4³/12. Ixx is 4
        ' × 2³/12 = 2.667.
        mSlabIxx = Math.Abs(ixx) - mSlabArea * mSlabYc ^ 2
        mSlabIyy = Math.Abs(iyy) - mSlabArea * mSlabXc ^ 2
        Return True
    End Function

    ''' <summary>The harmonic loads: amplitude, phase and frequency of Fx Fy Fz Mx My Mz (indices 1 to 6).</summary>
    Private Function ReadForcing() As Boolean
        ' Boxes 0 to 5 are the amplitudes, 6 to 11 the phases and 12 to 17 the frequencies, each
        ' group in Fx to Mz order.
        Dim b() As TextBox = ForcingBoxes()
        Dim heads() As String = {"Fx", "Fy", "Fz", "Mx", "My", "Mz"}
        Dim ok As Boolean = True
        For c As Integer = 1 To 6
            ok = Number(b(c - 1), heads(c - 1) & " amplitude", mForceAmp(c)) And ok
            ok = Number(b(c + 5), heads(c - 1) & " phase", mForcePhase(c)) And ok
            ok = Number(b(c + 11), heads(c - 1) & " frequency", mForceFreq(c)) And ok
            ' A zero frequency passes; only a negative one is rejected.
            If mForceFreq(c) < 0 Then lstErrors.Items.Add(heads(c - 1) & " frequency must not be negative.") : ok = False
        Next
        ' This is only a warning: the run continues and the natural frequencies are still
        ' reported. Index 0 is also zero, so it does not change the test.
        If ok AndAlso mForceAmp.All(Function(v) v = 0) Then lstWarnings.Items.Add("No dynamic load entered: the amplitudes are zero.")
        Return ok
    End Function

    Private Function ReadSoil(ByVal boxes() As TextBox, ByVal names() As String) As Boolean
        Dim ok As Boolean = True
        For k As Integer = 0 To 4
            ' Number already lists a non-number. This adds the error for a value that parsed but
            ' is negative.
            If Number(boxes(k), names(k), mSoil(k)) AndAlso mSoil(k) < 0 Then lstErrors.Items.Add(names(k) & " must not be negative.")
            ' Number's result is not kept, so IsNumeric is tested again to set ok false for both
            ' kinds of failure.
            If Not IsNumeric(boxes(k).Text) OrElse mSoil(k) < 0 Then ok = False
        Next
        ' Checked only when all five values are sound, so one bad box does not also raise this
        ' error. For example, 0.05 passes and 1 is rejected.
        If ok And mSoil(4) >= 1 Then lstErrors.Items.Add("Damping must be a fraction of critical below 1.") : ok = False
        Return ok
    End Function

    Private Sub cmdRunCP2012_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRunCP2012.Click
        lstErrors.Items.Clear()
        lstWarnings.Items.Clear()
        ' Mass properties come first, because BaseLevel reads the mass objects and the springs,
        ' pressures and reports use mTotalMassInertia.
        If Not MassProperties() Then Exit Sub
        Dim ok As Boolean = ReadSlab()
        ok = ReadSoil(New TextBox() {txtSoilPropSlab_0, txtSoilPropSlab_1, txtSoilPropSlab_2, txtSoilPropSlab_3, txtSoilPropSlab_4}, _
                      New String() {"Cu", "Cτ", "Cφ", "Cψ", "Damping"}) And ok
        ' ReadForcing and ReadDataPoints are both called even after an earlier failure, so all
        ' input errors show together.
        ok = ReadForcing() And ReadDataPoints() And ok
        If Not ok Then Exit Sub

        ' For example, Cu = 50000 on A = 8 gives Kz = 4.000E+05. Cτ serves both horizontal
        ' directions, and torsion uses Ip = Ixx + Iyy.
        Dim kz As Double = mSoil(0) * mSlabArea
        Dim kx As Double = mSoil(1) * mSlabArea
        Dim kfx As Double = mSoil(2) * mSlabIxx
        Dim kfy As Double = mSoil(2) * mSlabIyy
        Dim kpsi As Double = mSoil(3) * (mSlabIxx + mSlabIyy)
        ' CP2012Lines reads these label texts back, so they must be set before the report lines
        ' are built.
        lblBarkanprops_0.Text = "Kz = Cu A = " & Format(kz, "0.000E+00")
        lblBarkanprops_1.Text = "Kx = Ky = Cτ A = " & Format(kx, "0.000E+00")
        lblBarkanprops_2.Text = "Kφx = " & Format(kfx, "0.000E+00") & "  Kφy = " & Format(kfy, "0.000E+00")
        lblBarkanprops_3.Text = "Kψ = Cψ Ip = " & Format(kpsi, "0.000E+00")

        Dim res As New cResults(mTotalMassInertia)
        res.Damping = mSoil(4)
        ' One spring set is placed at the base centroid at base level, with kx passed for both X
        ' and Y.
        res.AddSpring(mSlabXc, mSlabYc, mBaseLevel, kx, kx, kz, kfx, kfy, kpsi)
        ' A non-empty message ends the run before mResultsObject is set, so it stays Nothing after
        ' ReadSlab cleared it.
        Dim msg As String = res.Solve(mTwoPi)
        If msg <> "" Then
            lstErrors.Items.Add(msg)
            Exit Sub
        End If
        res.ForcedResponse(mForceAmp, mForcePhase, mForceFreq)
        res.SoilPressureStatic = mTotalMassInertia.Mass * mGravity / mSlabArea
        Dim wmax As Double = 0
        ' Component 3 is the vertical amplitude. The largest over the four corners, times Cu, is
        ' the dynamic pressure that the report adds to and takes from W/A.
        For Each n As cNode In mcolSlabCoordinates
            wmax = Math.Max(wmax, res.Amplitude(n.X, n.Y, n.z, 3))
        Next
        res.SoilPressureDynamic = mSoil(0) * wmax
        ' Stored only once every result is filled in, because the report builders below and the
        ' print menus test it.
        mResultsObject = res

        mCalcDetails = ""
        ' These are the same three parts that mnuSlabWord sends to Word, so the screen text and
        ' the Word copy agree.
        For Each l As String In CP2012Lines().Concat(DynamicLines()).Concat(DataPointLines())
            AddCalcDetails(l)
        Next
        txtResults.Text = mCalcDetails
        tabMain.SelectedTab = _tabMain_TabPage4
    End Sub

    Private Function F3(ByVal v As Double) As String
        ' A width of 11 matches the 11-character column headings. PadLeft never cuts, so a longer
        ' number pushes its row out of line.
        Return Format(v, "0.000").PadLeft(11)
    End Function

    Private Function FE(ByVal v As Double) As String
        Return Format(v, "0.000E+00").PadLeft(11)
    End Function

    Private Function MassLines() As List(Of String)
        Dim l As New List(Of String)
        With mTotalMassInertia
            ' The weight uses mGravity, the same g used for the static soil pressure.
            l.Add("Mass of foundation and equipment = " & Format(.Mass, "0.000") & "   weight = " & Format(.Mass * mGravity, "0.000") & "   (g = " & mGravity & ")")
            l.Add("C of G:  X = " & Format(.XCoordinate, "0.000") & "   Y = " & Format(.YCoordinate, "0.000") & "   Z = " & Format(.ZCoordinate, "0.000"))
            l.Add("Mass moments of inertia about the C of G:  Ixx = " & Format(.IxxMassCoG, "0.000") & "   Iyy = " & Format(.IyyMassCoG, "0.000") & "   Izz = " & Format(.IzzMassCoG, "0.000"))
        End With
        Return l
    End Function

    Private Function CP2012Lines() As List(Of String)
        Dim l As New List(Of String)
        l.Add("Block foundation on soil springs (CP 2012, Barkan's soil constants)")
        l.Add("")
        l.AddRange(MassLines())
        l.Add("")
        l.Add("Base corners at base level Z = " & Format(mBaseLevel, "0.000"))
        For Each n As cNode In mcolSlabCoordinates
            l.Add("  " & n.ID & "   X = " & F3(n.X) & "   Y = " & F3(n.Y))
        Next
        l.Add("Base area A = " & Format(mSlabArea, "0.000") & "   centroid X = " & Format(mSlabXc, "0.000") & "   Y = " & Format(mSlabYc, "0.000"))
        l.Add("Second moments about the centroid:  Ixx = " & Format(mSlabIxx, "0.000") & "   Iyy = " & Format(mSlabIyy, "0.000") & "   Ip = " & Format(mSlabIxx + mSlabIyy, "0.000"))
        ' ex and ey measure how far the C of G sits off the spring centre; both are zero when the
        ' springs are directly under the mass.
        l.Add("Eccentricity of the C of G from the base centroid:  ex = " & Format(mTotalMassInertia.XCoordinate - mSlabXc, "0.000") & "   ey = " & Format(mTotalMassInertia.YCoordinate - mSlabYc, "0.000"))
        l.Add("")
        l.Add("Soil constants:  Cu = " & mSoil(0) & "   Cτ = " & mSoil(1) & "   Cφ = " & mSoil(2) & "   Cψ = " & mSoil(3) & "   damping = " & mSoil(4))
        l.Add("Springs at the base centroid:")
        ' Reuses the label texts set in cmdRunCP2012_Click rather than working out the stiffnesses
        ' again.
        l.Add("  " & lblBarkanprops_0.Text & "     " & lblBarkanprops_1.Text)
        l.Add("  " & lblBarkanprops_2.Text & "   (Cφ Ixx, Cφ Iyy)     " & lblBarkanprops_3.Text)
        ' Pressure lines appear only after a successful run; a later ReadSlab removes them until
        ' the next run.
        If mResultsObject IsNot Nothing Then
            l.Add("")
            l.Add("Soil pressure:  static W/A = " & Format(mResultsObject.SoilPressureStatic, "0.000") & _
                  "   dynamic Cu x largest corner amplitude = " & Format(mResultsObject.SoilPressureDynamic, "0.000"))
            l.Add("                static + dynamic = " & Format(mResultsObject.SoilPressureStatic + mResultsObject.SoilPressureDynamic, "0.000") & _
                  "   static - dynamic = " & Format(mResultsObject.SoilPressureStatic - mResultsObject.SoilPressureDynamic, "0.000"))
        End If
        Return l
    End Function

    ''' <summary>Natural frequencies, mode shapes, loads, frequency ratios and amplitudes of the C of G.</summary>
    Private Function DynamicLines() As List(Of String)
        Dim l As New List(Of String)
        Dim r As cResults = mResultsObject
        ' Without a run, the report still prints its input part followed by this one line.
        If r Is Nothing Then
            l.Add("No analysis run yet.")
            Return l
        End If
        Dim dofs As String = "          X          Y          Z         RX         RY         RZ"
        l.Add("")
        l.Add("Natural frequencies and mode shapes (rigid block, six freedoms at the C of G)")
        l.Add("Mode  Freq (Hz)" & dofs)
        ' One row per mode m. Column i is that mode's component in freedom i, so ModeShape is
        ' indexed (freedom, mode).
        For m As Integer = 1 To 6
            Dim s As String = CStr(m).PadLeft(4) & F3(r.NaturalFrequency(m))
            For i As Integer = 1 To 6
                s &= F3(r.ModeShape(i, m))
            Next
            l.Add(s)
        Next
        l.Add("")
        l.Add("Harmonic loads at the C of G         Fx         Fy         Fz         Mx         My         Mz")
        Dim names() As String = {"Amplitude", "Phase (deg)", "Frequency (Hz)"}
        ' The arrays are read from index 1, which skips the unused index 0.
        Dim vals()() As Double = {mForceAmp, mForcePhase, mForceFreq}
        For k As Integer = 0 To 2
            Dim s As String = names(k).PadRight(26)
            For c As Integer = 1 To 6
                s &= F3(vals(k)(c))
            Next
            l.Add(s)
        Next
        l.Add("")
        l.Add("Frequency ratio (forcing / natural)")
        l.Add("Forcing (Hz)      mode 1     mode 2     mode 3     mode 4     mode 5     mode 6")
        ' Each forcing frequency is divided by every natural frequency. For example, 25 Hz over a
        ' 12.5 Hz mode gives 2.000; values near 1 mark resonance.
        For Each f As Double In r.ForcingFrequency
            Dim s As String = F3(f) & " "
            For m As Integer = 1 To 6
                s &= F3(f / r.NaturalFrequency(m))
            Next
            l.Add(s)
        Next
        l.Add("")
        l.Add("Vibration amplitudes of the C of G (added over the forcing frequencies)")
        l.Add("   " & dofs)
        Dim a As String = "   "
        For i As Integer = 1 To 6
            ' FE gives exponent form, so small amplitudes still show; indices 1 to 6 follow the
            ' dofs heading.
            a &= FE(r.AmplitudeCoG(i))
        Next
        l.Add(a)
        Return l
    End Function

    Private Function DataPointLines() As List(Of String)
        Dim l As New List(Of String)
        ' Returns an empty list, not a heading, when there is nothing to show, so the joined
        ' report simply ends after the dynamic part.
        If mResultsObject Is Nothing OrElse mcolDataPoints Is Nothing OrElse mcolDataPoints.Count = 0 Then Return l
        l.Add("")
        l.Add("Vibration amplitudes at the data points")
        l.Add("Point          X          Y          Z      amp X      amp Y      amp Z")
        For Each n As cNode In mcolDataPoints
            ' Components 1 to 3 are the X, Y and Z amplitudes at the point, matching the header.
            l.Add(CStr(n.ID).PadLeft(5) & F3(n.X) & F3(n.Y) & F3(n.z) & FE(mResultsObject.Amplitude(n.X, n.Y, n.z, 1)) & _
                  FE(mResultsObject.Amplitude(n.X, n.Y, n.z, 2)) & FE(mResultsObject.Amplitude(n.X, n.Y, n.z, 3)))
        Next
        Return l
    End Function

    ''' <summary>Draws lines from mPrintLine on; asks for another page (mPageCount + 1) when they run past the page.</summary>
    Private Function PrintLinesPaged(ByVal lines As List(Of String), ByVal y As Single, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Boolean
        Dim f As New Font("Courier New", 9, FontStyle.Regular)
        ' Line height on the printer graphics; each drawn line moves y down by this amount.
        Dim h As Single = f.GetHeight(e.Graphics)
        Do While mPrintLine < lines.Count
            e.Graphics.DrawString(lines(mPrintLine), f, Brushes.Black, e.MarginBounds.X, y)
            y += h
            mPrintLine += 1
            ' A new page is asked for only while lines remain, so the last line may fall in the
            ' bottom 5%. Returning False leaves mPrintLine where the next PrintPage call resumes.
            If y >= 0.95 * e.MarginBounds.Bottom AndAlso mPrintLine < lines.Count Then
                e.HasMorePages = True
                mPageCount += 1
                Return False
            End If
        Loop
        ' Reset on completion, so mPageCount = 0 means the next report starts with a first page.
        mPageCount = 0
        mPrintLine = 0
        Return True
    End Function

    ''' <summary>First page of the block foundation report: the header, mass, base, soil and springs.</summary>
    Private Sub PrintOutputCP2012(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' If the header fails, nothing more is drawn on this page.
        If Not PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then Exit Sub
        mPrintLine = 0
        ' At most the first 60 lines, starting below the header at y = 180.
        PrintLinesPaged(CP2012Lines().Take(60).ToList(), 180, e)
        ' The counters are reset whatever PrintLinesPaged returned, and HasMorePages is set, so
        ' the next page starts its own list from its first line.
        mPageCount = 0
        mPrintLine = 0
        e.HasMorePages = True
    End Sub

    Private Sub PrintDynamicResults(ByVal y As Single, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Resumes at mPrintLine, so a list longer than a page carries on through PrintLinesPaged
        ' on later calls.
        PrintCalcSheetContinuationHeaderNET(e, False)
        PrintLinesPaged(DynamicLines(), 180, e)
    End Sub

    Private Sub PrintDataPoints(ByVal y As Single, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        PrintCalcSheetContinuationHeaderNET(e, False)
        Dim l As List(Of String) = DataPointLines()
        ' A placeholder line, so the page states why it has no table.
        If l.Count = 0 Then l.Add("No data points entered.")
        PrintLinesPaged(l, 180, e)
    End Sub

    ''' <summary>The results tab as printed: the header on the first page, continuation headers after.</summary>
    Private Sub PrintResultsDisplay(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' PrintLinesPaged resets mPageCount to 0 after its last line, so 0 here marks the first
        ' page of the results.
        If mPageCount = 0 Then
            If Not PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then Exit Sub
        Else
            PrintCalcSheetContinuationHeaderNET(e, False)
        End If
        ' HasMorePages is cleared only when every line is out; otherwise PrintLinesPaged has
        ' already set it.
        If PrintLinesPaged(txtResults.Lines.ToList(), 180, e) Then e.HasMorePages = False
    End Sub

    Private Sub PrintMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMassPrint.Click, mnuMassPrintPreview.Click, _
        mnuPileGroupPropertiesPrint.Click, mnuPileGroupPropertiesPrintPreview.Click, mnuSlabPrint.Click, mnuSlabPrintPreview.Click, _
        mnuPileAnalysisPrint.Click, mnuPileAnalysisPrintPreview.Click, cmdPrintResultsDisplay_0.Click, cmdPrintResultsDisplay_2.Click
        ' The sender picks the report. Print and preview items share a branch and differ only in
        ' mIsPrintPreview below.
        If sender Is mnuMassPrint Or sender Is mnuMassPrintPreview Then
            mPrintReportIndex = CONprintMass
        ElseIf sender Is mnuPileGroupPropertiesPrint Or sender Is mnuPileGroupPropertiesPrintPreview Then
            mPrintReportIndex = CONprintPileGroup
            ' The piles of the last pile analysis carry their loads; without one the table is read.
            If mResultsObject IsNot Nothing AndAlso mResultsObject.PileGroup IsNot Nothing Then
                mcolPileObjects = mResultsObject.PileGroup.PileObjectCollection
            Else
                lstErrors.Items.Clear()
                Dim hasError As Boolean
                ' CheckPilesGridData lists the grid errors; the grid is read only when there are
                ' none.
                CheckPilesGridData(hasError)
                If hasError Then Exit Sub
                ReadPilesGrid()
            End If
        ElseIf sender Is mnuSlabPrint Or sender Is mnuSlabPrintPreview Then
            mPrintReportIndex = CONprintCP2012
            ' A block-on-soil result is built without a PileGroup, which tells it apart from a
            ' pile analysis result.
            If mResultsObject Is Nothing OrElse mResultsObject.PileGroup IsNot Nothing Then
                lstErrors.Items.Add("Run the analysis of the block on soil first.")
                Exit Sub
            End If
        ElseIf sender Is mnuPileAnalysisPrint Or sender Is mnuPileAnalysisPrintPreview Then
            mPrintReportIndex = CONprintPileAnalysis
            If mResultsObject Is Nothing OrElse mResultsObject.PileGroup Is Nothing Then
                lstErrors.Items.Add("Run the analysis of the pile foundation first.")
                Exit Sub
            End If
            mcolPileObjects = mResultsObject.PileGroup.PileObjectCollection
        Else
            ' Both results-tab buttons arrive here: _2 previews and _0 prints.
            mPrintReportIndex = CONprintResults
        End If
        mIsPrintPreview = (sender Is mnuMassPrintPreview Or sender Is mnuPileGroupPropertiesPrintPreview Or sender Is mnuSlabPrintPreview _
                           Or sender Is mnuPileAnalysisPrintPreview Or sender Is cmdPrintResultsDisplay_2)
        ' Every report starts from its first line.
        mPrintLine = 0
        PrintOutput()
    End Sub

    ''' <summary>The report as text in a Word document (the Word stand-in writes it to a file).</summary>
    Private Sub WordReport(ByVal lines As IEnumerable(Of String))
        Try
            ' Late-bound automation: any failure here or while typing goes to the Catch, which
            ' only shows a message.
            mobjWord = CreateObject("Word.Application")
            mobjDoc = mobjWord.Documents.Add
            ' Courier New at 9 points matches the printed report, so the padded columns line up.
            mobjWord.Selection.Font.Name = "Courier New"
            mobjWord.Selection.Font.Size = 9
            For Each l As String In lines
                ' TypeText adds the line at the selection, and TypeParagraph ends it.
                mobjWord.Selection.TypeText(l)
                mobjWord.Selection.TypeParagraph()
            Next
            ' The application is shown only once all the text is in.
            mobjWord.Visible = True
        Catch ex As Exception
            MsgBox("Word could not be started: " & ex.Message, MsgBoxStyle.Exclamation, mAppName)
        End Try
    End Sub

    Private Sub mnuSlabWord_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSlabWord.Click
        ' Same guard as the print menu: a block-on-soil result is needed.
        If mResultsObject Is Nothing OrElse mResultsObject.PileGroup IsNot Nothing Then lstErrors.Items.Add("Run the analysis of the block on soil first.") : Exit Sub
        WordReport(CP2012Lines().Concat(DynamicLines()).Concat(DataPointLines()))
    End Sub

    Private Sub optSlabDims_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optSlabDims_0.CheckedChanged, optSlabDims_1.CheckedChanged
        ' Only the chosen way of entering the base can be edited; ReadSlab chooses which boxes to
        ' read by optSlabDims_0 in the same way.
        fraSlabDimensions.Enabled = optSlabDims_0.Checked
        fraSlabCoords.Enabled = optSlabDims_1.Checked
    End Sub

    ''' <summary>Plan of the base, with the C of G of the masses when they have been worked out.</summary>
    Private Sub cmdSlabPlot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSlabPlot.Click
        lstErrors.Items.Clear()
        ' Mass properties are worked out only when there are no mass objects yet, so that the C of
        ' G can be drawn.
        If mcolMassObjects Is Nothing OrElse mcolMassObjects.Count = 0 Then MassProperties()
        ' ReadSlab also drops mResultsObject, so plotting the base clears the last analysis.
        If Not ReadSlab() Then Exit Sub
        Dim pts As New List(Of PointF)
        For Each n As cNode In mcolSlabCoordinates
            pts.Add(New PointF(CSng(n.X), CSng(n.Y)))
        Next
        Dim cog As New PointF(CSng(mTotalMassInertia.XCoordinate), CSng(mTotalMassInertia.YCoordinate))
        ' The C of G cross is drawn only when there is mass.
        picSlabPlot.Image = PlanPlot(picSlabPlot, pts, 0, True, cog, mTotalMassInertia.Mass > 0, Nothing)
    End Sub

    ''' <summary>
    ''' A plan drawn to fit the picture: the points joined as a polygon (base) or drawn as piles of
    ''' the given breadth with their labels, and the C of G as a cross.
    ''' </summary>
    Private Function PlanPlot(ByVal pic As PictureBox, ByVal pts As List(Of PointF), ByVal breadth As Double, ByVal polygon As Boolean, _
                              ByVal cog As PointF, ByVal showCog As Boolean, ByVal labels As List(Of String)) As Bitmap
        Dim bmp As New Bitmap(pic.ClientSize.Width, pic.ClientSize.Height)
        ' No points gives a blank image.
        If pts.Count = 0 Then Return bmp
        Dim xmin As Single = pts.Min(Function(p) p.X) - CSng(breadth), xmax As Single = pts.Max(Function(p) p.X) + CSng(breadth)
        Dim ymin As Single = pts.Min(Function(p) p.Y) - CSng(breadth), ymax As Single = pts.Max(Function(p) p.Y) + CSng(breadth)
        ' The floor of 0.001 keeps a single point or a zero span from dividing by zero.
        Dim span As Single = Math.Max(Math.Max(xmax - xmin, ymax - ymin), 0.001F)
        ' The larger extent fills 80% of the shorter picture side. For example, 400 × 300 pixels
        ' with a span of 4 gives 60 pixels per unit.
        Dim sc As Single = 0.8F * Math.Min(bmp.Width, bmp.Height) / span
        ' The offsets put the middle of the box at the bitmap centre. y is added because screen y
        ' runs downwards, and toPix flips it.
        Dim ox As Single = bmp.Width / 2.0F - sc * (xmin + xmax) / 2, oy As Single = bmp.Height / 2.0F + sc * (ymin + ymax) / 2
        Dim toPix = Function(p As PointF) New PointF(ox + sc * p.X, oy - sc * p.Y)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            If polygon Then
                g.DrawPolygon(Pens.Black, pts.Select(toPix).ToArray())
            Else
                Dim f As New Font("Arial", 7)
                ' Pile size in pixels, at least 3, so very thin piles stay visible.
                Dim d As Single = Math.Max(CSng(breadth) * sc, 3)
                For i As Integer = 0 To pts.Count - 1
                    Dim c As PointF = toPix(pts(i))
                    ' Drawn as a square when optPileShape_0 is checked and as a circle otherwise,
                    ' centred on the pile.
                    If optPileShape_0.Checked Then g.DrawRectangle(Pens.Blue, c.X - d / 2, c.Y - d / 2, d, d) Else g.DrawEllipse(Pens.Blue, c.X - d / 2, c.Y - d / 2, d, d)
                    ' labels must match pts index by index; each label is drawn to the right of
                    ' its pile.
                    If labels IsNot Nothing Then g.DrawString(labels(i), f, Brushes.Black, c.X + d / 2, c.Y)
                Next
            End If
            If showCog Then
                Dim c As PointF = toPix(cog)
                ' A red cross 10 pixels wide and high.
                g.DrawLine(Pens.Red, c.X - 5, c.Y, c.X + 5, c.Y)
                g.DrawLine(Pens.Red, c.X, c.Y - 5, c.X, c.Y + 5)
            End If
        End Using
        Return bmp
    End Function

End Class
