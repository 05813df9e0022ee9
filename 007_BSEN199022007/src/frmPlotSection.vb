''' <summary>
''' Renders a structural cross section held in a cSectionProperties object as a scaled bitmap, with
''' axis arrows, its ID and dimension labels, and shows it in picSection. Assigning SectionObject
''' stores the section and draws it at once; after Load, every resize redraws at the new size and
''' disposes the replaced bitmap. DrawSectionBMP moves the origin to the bitmap centre, picks a
''' pixel-per-unit scale, and draws the outline for the "I", "[", "[]" or "O" shape. It then draws
''' the axes, the name and the dimensions, using DrawRadius for rolled fillets. DrawSectionBMP_old
''' follows the same scale-then-draw path with simpler styling and labels. Both read ms, so the
''' section must be assigned before any redraw runs.
''' </summary>
Friend Class frmPlotSection

    ''' <summary>
    ''' Set only in Load, so Resize events raised before the form has loaded do not try to draw.
    ''' </summary>
    Private mIsLoaded As Boolean
    ''' <summary>
    ''' The section being plotted; both drawing functions read it, so it must be set before any
    ''' redraw.
    ''' </summary>
    Private ms As cSectionProperties

    Public WriteOnly Property SectionObject() As cSectionProperties
        Set(ByVal value As cSectionProperties)
            ms = value
            ' Draws straight away, with axes, at the picture box's current size.
            picSection.Image = DrawSectionBMP(True, picSection.Width, picSection.Height)
        End Set
    End Property

    ''' <summary>
    ''' The flag is set before the size changes so that each Resize these two assignments raise
    ''' already redraws at the new size.
    ''' </summary>
    Private Sub frmPlotSection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mIsLoaded = True
        Me.Width = 560
        Me.Height = 450
    End Sub

    Private Sub frmPlotSection_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' A redraw needs both form dimensions at least 300. A smaller dimension is set back to 300,
        ' which raises Resize again.
        If mIsLoaded Then
            If Me.Width >= 300 And Me.Height >= 300 Then
                ' The old bitmap is held so it can be released after the new one is shown; the box
                ' never points at a disposed image.
                Dim oldImage As Image = picSection.Image
                picSection.Image = DrawSectionBMP(True, picSection.Width, picSection.Height)
                ' Releases the previous bitmap's memory; without this every resize would leave one
                ' bitmap behind.
                If oldImage IsNot Nothing Then oldImage.Dispose()
            Else
                If Me.Width < 300 Then Me.Width = 300
                If Me.Height < 300 Then Me.Height = 300
            End If
        End If
    End Sub

    Private Sub mnuCopyImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyImage.Click
        ' The wait cursor covers the clipboard copy, then the default cursor is restored.
        Me.Cursor = Cursors.WaitCursor
        Clipboard.SetImage(picSection.Image) 'save image to clipboard
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a new wid × hgt bitmap that the caller owns. All coordinates are relative to the
    ''' bitmap centre, and section sizes are multiplied by one scale factor. Drawing order is:
    ''' outline, optional axis arrows, section ID, dimensions. Every pen, brush and font made here
    ''' is disposed before return. printaxes only controls the axis arrows.
    ''' </summary>
    Private Function DrawSectionBMP(ByVal printaxes As Boolean, ByVal wid As Integer, ByVal hgt As Integer) As Bitmap

        Dim x1, y1, x2, y2 As Single

        ' Axis labels come from the section, so they are drawn as whatever text it holds.
        Dim majorXaxis As String = ms.AxisMajor
        Dim minorYaxis As String = ms.AxisMinor

        Dim bmp As System.Drawing.Bitmap
        Dim g As System.Drawing.Graphics

        ' Returned at the end rather than disposed; Resize disposes it when a later bitmap
        ' replaces it.
        bmp = New Bitmap(wid, hgt)
        g = Graphics.FromImage(bmp)

        ' Starts from white, which the tube bore and the fillet trimming in DrawRadius rely on to
        ' look empty.
        g.Clear(Color.White)

        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        Dim wi, hi As Long
        Dim rect_centroid, rect_circle As Rectangle
        Dim section_brush, rflat_brush, brush_plot1, brush_plot2 As SolidBrush
        Dim szd As SizeF

        '***********************************************************************************************************************
        szd = New SizeF
        rect_circle = New Rectangle
        rect_centroid = New Rectangle
        ' Widened copies of the size, used only to find the centre for the translation below.
        wi = wid
        hi = hgt

        Dim depth_plot, bflange1_plot, tflange1_plot, bflange2_plot, tflange2_plot, web_plot As Double
        Dim r_plot, xbar_plot, ybar_plot As Double
        Dim font_plot As Font
        Dim font_brush As SolidBrush
        Dim percentageOfDepth As Double

        Dim pen_base, pen_plot_rflat, pen_datum, pen_datum_y, pen_web_outline As Pen
        Dim pen_strut, pen_dim, pen_arrow, pen_box As Pen

        Dim wx, hy As Single
        Dim Xregion, Yregion As Single

        ' Both offsets stay zero; every coordinate adds them, so changing them would shift the
        ' whole drawing together.
        Yregion = 0
        Xregion = 0

        pen_base = New Pen(Color.Black, 1)
        pen_plot_rflat = New Pen(Color.Red, 1)

        pen_datum = New Pen(Color.Black, 2)
        pen_datum.DashStyle = Drawing2D.DashStyle.Dash
        pen_datum.EndCap = Drawing2D.LineCap.ArrowAnchor

        pen_datum_y = New Pen(Color.Yellow, 2)
        pen_datum_y.DashStyle = Drawing2D.DashStyle.Dash
        pen_datum_y.EndCap = Drawing2D.LineCap.ArrowAnchor

        pen_web_outline = New Pen(Color.DarkSlateGray)
        ' pen_strut is the same object as pen_plot_rflat, so it is released by that pen's Dispose
        ' call.
        pen_strut = pen_plot_rflat

        pen_dim = New Pen(Color.Blue, 1)
        pen_arrow = New Pen(Color.Blue, 1)
        pen_arrow.EndCap = Drawing2D.LineCap.ArrowAnchor

        pen_box = New Pen(Color.Gray)

        font_plot = New Font("Arial", 9.5F, FontStyle.Regular)
        font_brush = New SolidBrush(Color.Red)
        section_brush = New SolidBrush(Color.Gray)
        rflat_brush = New SolidBrush(Color.Red)
        brush_plot1 = New SolidBrush(Color.Green)
        brush_plot2 = New SolidBrush(Color.White)

        ' Moves (0,0) to the bitmap centre, so a 400 × 300 bitmap has its origin at pixel
        ' (200,150). Y still grows downward, so the top of a section is at -depth_plot/2.
        g.TranslateTransform(CSng(wi / 2), CSng(hi / 2))


        ' plot percentage
        Dim s_plot_per As Double

        'NOTE:  In order to fit into the drawing area an empty area has been allowed around plotting space
        percentageOfDepth = 0.65

        Dim pd_depth As Double


        ' Chooses the scale. Any other Shape string leaves s_plot_per at zero, so every plotted
        ' length is zero and only text and axis arrows appear.
        Select Case ms.Shape
            Case "I", "[", "[]"

                ' Example: hgt 300 and Depth 200 give 0.65 × 300 / 200 = 0.975 pixels per unit.
                pd_depth = (percentageOfDepth * hgt) / ms.Depth

                ' The widest of the two flanges and the web sets the horizontal fit.
                Dim d As Single = System.Math.Max(System.Math.Max(ms.Bflange1, ms.Bflange2), ms.tweb)
                ' A zero width would divide by zero, so the depth fit is used alone in that case.
                If d > 0 Then
                    Dim pd_bf As Double = percentageOfDepth * wid / d
                    ' The smaller factor wins, so the section fits both ways. With wid 400 and a
                    ' 100-wide flange, pd_bf is 2.6 and the depth value 0.975 is used: depth plots
                    ' at 195 px and the flange at 97.5 px.
                    If pd_depth < pd_bf Then
                        s_plot_per = pd_depth
                    Else
                        s_plot_per = pd_bf
                    End If
                Else
                    s_plot_per = pd_depth
                End If

            Case "O"

                ' For a tube Depth is the outer diameter (it is labelled OD below), and the
                ' smaller picture dimension sets the scale.
                s_plot_per = (percentageOfDepth * Math.Min(wid, hgt)) / (ms.Depth)

        End Select

        ' ********   plot selected section

        depth_plot = s_plot_per * ms.Depth 'Depth of section 
        ' Every plotted length uses the same factor, so proportions are kept.
        bflange1_plot = s_plot_per * ms.Bflange1
        tflange1_plot = s_plot_per * ms.Tflange1
        bflange2_plot = s_plot_per * ms.Bflange2
        tflange2_plot = s_plot_per * ms.Tflange2
        web_plot = s_plot_per * ms.tweb
        r_plot = s_plot_per * ms.radius
        xbar_plot = s_plot_per * ms.xbar
        ybar_plot = s_plot_per * ms.ybar

        Select Case ms.Shape
            ' For "I", every part is centred on the origin. For "[", the web is centred on the
            ' origin and the flanges extend right from its back face.
            Case "I", "["
                If ms.Shape = "I" Then
                    ' draw the web
                    x1 = 0 + Xregion - web_plot / 2
                    y1 = 0 + Yregion - depth_plot / 2
                    wx = web_plot
                    hy = depth_plot

                    g.FillRectangle(section_brush, x1, y1, wx, hy)

                Else

                    'NOTE : UPN TFC where width of fillets are difficult
                    If ms.Descriptor = "UPN" Or ms.Descriptor = "TFC" Then
                    Else
                        x1 = 0 + Xregion - web_plot / 2
                        y1 = 0 + Yregion - depth_plot / 2
                        wx = web_plot
                        hy = depth_plot

                        g.FillRectangle(section_brush, x1, y1, wx, hy)
                    End If

                End If

                '**************       draw bf

                If ms.Shape = "I" Then
                    ' Top flange hangs down from the top edge and bottom flange sits on the bottom
                    ' edge, each centred on the origin.
                    x1 = 0 + Xregion - bflange1_plot / 2
                    y1 = 0 + Yregion - depth_plot / 2
                    wx = bflange1_plot
                    hy = tflange1_plot

                    g.FillRectangle(section_brush, x1, y1, wx, hy)

                    x1 = 0 + Xregion - bflange2_plot / 2
                    ' Example: depth_plot 195 and tflange2_plot 10 give y1 = 97.5 − 10 = 87.5, so
                    ' the plate spans 87.5 to 97.5.
                    y1 = 0 + Yregion + depth_plot / 2 - tflange2_plot
                    wx = bflange2_plot
                    hy = tflange2_plot

                    g.FillRectangle(section_brush, x1, y1, wx, hy)


                Else

                    ' These four descriptors get no rectangular flanges. The others start at the
                    ' web's back face (-web_plot/2) and run right, so the channel opens to the
                    ' right.
                    Select Case ms.Descriptor
                        Case "UPN", "TFC", "MC", "C_"

                        Case Else
                            x1 = 0 + Xregion - web_plot / 2
                            y1 = 0 + Yregion - depth_plot / 2
                            wx = bflange1_plot
                            hy = tflange1_plot

                            g.FillRectangle(section_brush, x1, y1, wx, hy)

                            x1 = 0 + Xregion - web_plot / 2
                            y1 = 0 + Yregion + depth_plot / 2 - tflange2_plot
                            wx = bflange2_plot
                            hy = tflange2_plot

                            g.FillRectangle(section_brush, x1, y1, wx, hy)

                    End Select

                End If
                '
                '*************** draw r_flat

                If ms.Fabricated = False And r_plot > 0 Then
                    If ms.Shape = "I" Then

                        ' The square side is r_plot, so DrawRadius leaves a fillet of radius
                        ' r_plot/2. Rectangle holds integers, so the value is rounded to whole
                        ' pixels.
                        rect_circle.Height = r_plot
                        rect_circle.Width = rect_circle.Height

                        ' Top-right fillet: the square starts at the web's right face and just
                        ' under the top flange.
                        rect_circle.X = 0 + Xregion + web_plot / 2
                        rect_circle.Y = 0 + Yregion - depth_plot / 2 + tflange1_plot

                        DrawRadius(g, rect_circle, "TR", section_brush)

                        ' Left fillets shift the square one width left so it ends at the web's
                        ' left face.
                        rect_circle.X = 0 + Xregion - web_plot / 2 - rect_circle.Width
                        DrawRadius(g, rect_circle, "TL", section_brush)

                        rect_circle.X = 0 + Xregion + web_plot / 2
                        ' Bottom fillets sit one square height above the bottom flange.
                        rect_circle.Y = 0 + Yregion + depth_plot / 2 - tflange2_plot - rect_circle.Height
                        DrawRadius(g, rect_circle, "BR", section_brush)

                        rect_circle.X = 0 + Xregion - web_plot / 2 - rect_circle.Width
                        DrawRadius(g, rect_circle, "BL", section_brush)
                    Else
                        Select Case ms.Descriptor
                            Case "UPN", "TFC", "MC", "C_"
                                ' draw trapezium flanges

                                Dim hgt_2 As Double = (bflange1_plot - web_plot) * Math.Sin(8 * (Math.PI / 180))
                                ' Flange thickness at the toe is taken as 60% of the given flange
                                ' thickness.
                                Dim tf_toe As Double = tflange1_plot * 0.6

                                ' Corners run top toe, web back top, web back bottom, bottom toe,
                                ' then inward along the sloping inner faces. Flange 1 sizes are
                                ' used for both flanges. Point takes integers, so coordinates are
                                ' rounded.
                                Dim corners As New List(Of Point)
                                ' The toe is at bflange1_plot − web_plot/2 because the web's back
                                ' face is at -web_plot/2.
                                corners.Add(New Point(bflange1_plot - web_plot / 2, -depth_plot / 2))
                                corners.Add(New Point(-web_plot / 2, -depth_plot / 2))
                                corners.Add(New Point(-web_plot / 2, depth_plot / 2))
                                corners.Add(New Point(bflange1_plot - web_plot / 2, depth_plot / 2))
                                corners.Add(New Point(bflange1_plot - web_plot / 2, depth_plot / 2 - tf_toe))
                                ' At the web face the inner flange face is tflange1_plot/2 + hgt_2
                                ' in from the outer edge, thicker than at the toe.
                                corners.Add(New Point(web_plot / 2, depth_plot / 2 - tflange1_plot / 2 - hgt_2))
                                corners.Add(New Point(web_plot / 2, -depth_plot / 2 + tflange1_plot / 2 + hgt_2))
                                corners.Add(New Point(bflange1_plot - web_plot / 2, -depth_plot / 2 + tf_toe))

                                ' For "MC" and "C_" this fills over the web rectangle drawn
                                ' earlier; for "UPN" and "TFC" it is the whole section. The shared
                                ' DarkGray brush is not disposed.
                                g.FillPolygon(Brushes.DarkGray, corners.ToArray())

                            Case Else

                                'NOTE : draw R_flat
                                rect_circle.Height = r_plot
                                rect_circle.Width = rect_circle.Height

                                rect_circle.X = 0 + Xregion + web_plot / 2
                                rect_circle.Y = 0 + Yregion - depth_plot / 2 + tflange1_plot
                                DrawRadius(g, rect_circle, "TR", section_brush)

                                rect_circle.X = 0 + Xregion + web_plot / 2
                                rect_circle.Y = 0 + Yregion + depth_plot / 2 - tflange2_plot - rect_circle.Height
                                DrawRadius(g, rect_circle, "BR", section_brush)

                        End Select

                    End If

                End If

            Case "[]"


                ' Fabricated box: two full-depth webs at the outer edges and two plates. Both
                ' plates use flange 1 sizes, so Bflange2 and Tflange2 do not change this outline.
                If ms.Fabricated = True Then

                    '********************* draw webs
                    x1 = 0 + Xregion - bflange1_plot / 2
                    y1 = 0 + Yregion - depth_plot / 2
                    wx = web_plot
                    hy = depth_plot

                    g.FillRectangle(section_brush, x1, y1, wx, hy)

                    ' The right web starts one web thickness inside the right edge.
                    x1 = 0 + Xregion + bflange1_plot / 2 - web_plot
                    g.DrawRectangle(pen_web_outline, x1, y1, wx, hy)
                    g.FillRectangle(section_brush, x1, y1, wx, hy)

                    '********************* draw bf
                    x1 = 0 + Xregion - bflange1_plot / 2
                    y1 = 0 + Yregion - depth_plot / 2
                    wx = bflange1_plot
                    hy = tflange1_plot

                    g.FillRectangle(section_brush, x1, y1, wx, hy)

                    ' The bottom plate sits on the bottom edge with flange 1 thickness.
                    x1 = 0 + Xregion - bflange1_plot / 2
                    y1 = 0 + Yregion + depth_plot / 2 - tflange1_plot
                    wx = bflange1_plot
                    hy = tflange1_plot

                    g.FillRectangle(section_brush, x1, y1, wx, hy)
                Else

                    ' cold formed box section, corner radius taken from the wall thickness
                    If ms.Tflange <= 6.0 Then
                        ' Outer radius is 2, 2.5 or 3 wall thicknesses, chosen by Tflange against
                        ' 6 and 10. Half a thickness is taken off because the path runs along the
                        ' wall's mid-line. Example: web_plot 4 and Tflange 5 give 8 − 2 = 6.
                        r_plot = 2.0 * web_plot - (web_plot / 2)
                    Else
                        If ms.Tflange <= 10.0 Then
                            r_plot = 2.5 * web_plot - (web_plot / 2)
                        Else
                            r_plot = 3.0 * web_plot - (web_plot / 2)

                        End If

                    End If

                    ' Arc bounding square is the diameter, rounded to whole pixels; 6 gives 12.
                    Dim arc_size As Integer = 2 * r_plot

                    Using gp As New Drawing2D.GraphicsPath
                        ' The pen is one wall thick, and the path sits half a thickness inside the
                        ' outer edge, so the stroke fills the full wall.
                        pen_box.Width = CInt(web_plot)
                        gp.StartFigure()
                        ' In GDI+, angles run clockwise from the x-axis. The arcs go top-right
                        ' (270), bottom-right (0), bottom-left (90) and top-left (180). AddArc
                        ' joins each arc to the previous one with a straight line, and CloseFigure
                        ' adds the last wall.
                        gp.AddArc(CInt(bflange1_plot / 2 - web_plot / 2) - arc_size, 0 - CInt(depth_plot / 2 - web_plot / 2), arc_size, arc_size, 270, 90)
                        gp.AddArc(CInt(bflange1_plot / 2 - web_plot / 2) - arc_size, CInt(depth_plot / 2 - web_plot / 2 - arc_size), arc_size, arc_size, 0, 90)
                        gp.AddArc(0 - CInt(bflange1_plot / 2 - web_plot / 2), CInt(depth_plot / 2 - web_plot / 2) - arc_size, arc_size, arc_size, 90, 90)
                        gp.AddArc(0 - CInt(bflange1_plot / 2 - web_plot / 2), 0 - CInt(depth_plot / 2 - web_plot / 2), arc_size, arc_size, 180, 90)
                        gp.CloseFigure()
                        g.DrawPath(pen_box, gp)

                    End Using

                End If

            Case "O"

                Dim pen1 = New Pen(Color.Black, 1)

                ' A bore is drawn only when the diameter exceeds twice the wall; otherwise a text
                ' note is drawn instead of the tube.
                If ms.Depth > 2 * ms.tweb Then

                    x1 = 0 + Xregion - depth_plot / 2
                    y1 = 0 + Yregion - depth_plot / 2
                    wx = depth_plot
                    hy = depth_plot
                    ' draw outer circle
                    g.FillEllipse(section_brush, x1, y1, wx, hy)

                    ' The white circle is inset by one wall on every side. Example: depth_plot 195
                    ' and web_plot 10 give a 175 px bore starting at -87.5.
                    x1 = 0 + Xregion - depth_plot / 2 + web_plot
                    y1 = 0 + Yregion - depth_plot / 2 + web_plot
                    wx = depth_plot - 2 * web_plot
                    hy = wx
                    ' draw inner circle
                    g.FillEllipse(brush_plot2, x1, y1, wx, hy)

                Else
                    g.DrawString("ID > OD", font_plot, font_brush, 0, 0)
                    font_brush.Dispose()
                End If
                pen1.Dispose()


        End Select

        ' ********   plot selected section

        ' ********   if printaxes is true, print axes on bitmap: else don't (used in the export to bitmap/clipboard/picure-box/printer menus)
        If printaxes Then

            Select Case ms.Shape
                Case "O"
                    ' Tube axes are two fixed 30 px arrows from the centre, to the right and up.
                    x2 = 30
                    g.DrawLine(pen_datum, Xregion, Yregion, x2, Yregion)
                    g.DrawString(majorXaxis, font_plot, Brushes.Black, x2, Yregion)

                    y2 = -30
                    g.DrawLine(pen_datum, Xregion, Yregion, Xregion, y2)
                    g.DrawString("  " + minorYaxis, font_plot, Brushes.Black, Xregion, y2)
                Case Else

                    ' draw the horizontal datum
                    If ms.Shape = "[" Then
                        ' Axis origin is the centroid: ybar is measured from the left edge (the
                        ' web back for a channel, the bottom flange's left end otherwise), and
                        ' xbar up from the bottom edge. Example: depth_plot 195 with xbar_plot
                        ' 97.5 puts y1 at 0.
                        x1 = 0 + Xregion - web_plot / 2 + ybar_plot
                    Else
                        x1 = 0 + Xregion - bflange2_plot / 2 + ybar_plot
                    End If
                    y1 = 0 + Yregion + depth_plot / 2 - xbar_plot
                    x2 = x1 + 30
                    y2 = y1

                    g.DrawLine(pen_datum, x1, y1, x2, y2)
                    g.DrawString(majorXaxis, font_plot, Brushes.Black, x2, y1)

                    ' draw the vertical datum
                    y2 = y1 - 30
                    ' The vertical arrow is black for channels and boxes and yellow dashed for
                    ' "I".
                    If ms.Shape = "[" Or ms.Shape = "[]" Then
                        g.DrawLine(pen_datum, x1, y1, x1, y2)
                    Else
                        g.DrawLine(pen_datum_y, x1, y1, x1, y2)
                    End If
                    g.DrawString("  " + minorYaxis, font_plot, Brushes.Black, x1, y2)
            End Select

        End If

        ' section name
        g.DrawString(ms.ID, font_plot, Brushes.Black, CSng(-wid / 2 + 5), CSng(-hgt / 2 + 5))

        ' ********   dimensions
        Select Case ms.Shape
            Case "O"
                x1 = 0 + Xregion - 0.25 * depth_plot
                y1 = 0 + Yregion + 0.1 * depth_plot
                y2 = 0 + Yregion + 0.17 * depth_plot
                ' Height of the formatted diameter sets the spacing for the three label lines: 0,
                ' 1.25 and 2.5 text heights below y1.
                szd = g.MeasureString(ms.Depth.ToString("0.00"), font_plot, szd)
                g.DrawString("OD    = " + ms.Depth.ToString("0.00"), font_plot, Brushes.Black, x1, y1)
                ' Inside diameter is derived as OD − 2 × wall, not read from the section.
                g.DrawString("ID      = " + (ms.Depth - 2 * ms.tweb).ToString("0.00"), font_plot, Brushes.Black, x1, CSng(y1 + 1.25 * szd.Height))
                g.DrawString("Twall = " + ms.tweb.ToString("0.00"), font_plot, Brushes.Black, x1, CSng(y1 + 2.5 * szd.Height))

            Case "I", "[]", "["

                ' width of flange 1
                If ms.Shape = "[" Then
                    x1 = 0 + Xregion - web_plot / 2
                Else
                    x1 = 0 + Xregion - bflange1_plot / 2
                End If
                x2 = x1 + bflange1_plot
                ' Flange 1 width is dimensioned 10 px above the top, with 2 px end ticks.
                y1 = 0 + Yregion - depth_plot / 2 - 10
                g.DrawLine(pen_dim, x1 - 2, y1, x2 + 2, y1)
                g.DrawLine(pen_dim, x1, y1 + 2, x1, y1 - 2)
                g.DrawLine(pen_dim, x2, y1 + 2, x2, y1 - 2)
                szd = g.MeasureString(ms.Bflange1.ToString("0.00"), font_plot, szd)
                If ms.Shape = "[" Then
                    ' For a channel the label is centred on half the flange width from the origin;
                    ' for other shapes it is centred on the origin.
                    x1 = 0 + Xregion + (bflange1_plot - szd.Width) / 2
                Else
                    x1 = Xregion - szd.Width / 2
                End If
                ' The text is lifted its own height plus 2 px so it sits above the dimension line.
                y1 = y1 - 2 - szd.Height
                g.DrawString(ms.Bflange1.ToString("0.00"), font_plot, Brushes.Black, x1, y1)

                ' thickness of flange 1
                If ms.Shape = "[" Then
                    ' Flange 1 thickness is dimensioned to the right of the flange tip, with the
                    ' label centred between its ends.
                    x1 = 0 + Xregion + bflange1_plot + 10
                Else
                    x1 = 0 + Xregion + bflange1_plot / 2 + 10
                End If
                x2 = x1
                y1 = 0 + Yregion - depth_plot / 2
                y2 = y1 + tflange1_plot
                g.DrawLine(pen_dim, x1, y1 - 2, x2, y2 + 2)
                g.DrawLine(pen_dim, x1 - 2, y1, x1 + 2, y1)
                g.DrawLine(pen_dim, x2 - 2, y2, x2 + 2, y2)
                szd = g.MeasureString(ms.Tflange1.ToString("0.00"), font_plot)
                x1 += 5
                y1 = (y1 + y2) / 2 - szd.Height / 2
                g.DrawString(ms.Tflange1.ToString("0.00"), font_plot, Brushes.Black, x1, y1)

                ' width of flange 2
                If ms.Shape = "[" Then
                    x1 = 0 + Xregion - web_plot / 2
                Else
                    x1 = 0 + Xregion - bflange2_plot / 2
                End If
                x2 = x1 + bflange2_plot
                ' Flange 2 width is dimensioned 10 px below the bottom, and its label is placed
                ' just under the line.
                y1 = 0 + Yregion + depth_plot / 2 + 10
                g.DrawLine(pen_dim, x1 - 2, y1, x2 + 2, y1)
                g.DrawLine(pen_dim, x1, y1 + 2, x1, y1 - 2)
                g.DrawLine(pen_dim, x2, y1 + 2, x2, y1 - 2)
                szd = g.MeasureString(ms.Bflange2.ToString("0.00"), font_plot)
                If ms.Shape = "[" Then
                    x1 = 0 + Xregion + (bflange2_plot - szd.Width) / 2
                Else
                    x1 = Xregion - szd.Width / 2
                End If
                y1 += 2
                g.DrawString(ms.Bflange2.ToString("0.00"), font_plot, Brushes.Black, x1, y1)

                ' thickness of flange 2
                If ms.Shape = "[" Then
                    x1 = 0 + Xregion + bflange2_plot + 10
                Else
                    x1 = 0 + Xregion + bflange2_plot / 2 + 10
                End If
                x2 = x1
                y1 = 0 + Yregion + depth_plot / 2
                ' Flange 2 thickness is measured upward from the bottom edge.
                y2 = y1 - tflange2_plot
                g.DrawLine(pen_dim, x1, y1 + 2, x2, y2 - 2)
                g.DrawLine(pen_dim, x1 - 2, y1, x1 + 2, y1)
                g.DrawLine(pen_dim, x2 - 2, y2, x2 + 2, y2)
                szd = g.MeasureString(ms.Tflange2.ToString("0.00"), font_plot)
                x1 += 5
                y1 = (y1 + y2) / 2 - szd.Height / 2
                g.DrawString(ms.Tflange2.ToString("0.00"), font_plot, Brushes.Black, x1, y1)

                ' thickness of web
                If ms.Shape = "[]" Then
                    ' Web thickness is shown by two 20 px arrows that point at the two faces at a
                    ' quarter depth below centre. For a box these are the right web's inner and
                    ' outer faces.
                    x1 = 0 + Xregion + bflange1_plot / 2 - web_plot - 20
                    x2 = 0 + Xregion + bflange1_plot / 2 - web_plot
                Else
                    x1 = 0 + Xregion - web_plot / 2 - 20
                    x2 = 0 + Xregion - web_plot / 2
                End If
                y1 = 0 + Yregion + depth_plot / 4
                y2 = y1
                g.DrawLine(pen_arrow, x1, y1, x2, y2)
                If ms.Shape = "[]" Then
                    x1 = 0 + Xregion + bflange1_plot / 2 + 20
                    x2 = 0 + Xregion + bflange1_plot / 2
                Else
                    x1 = 0 + Xregion + web_plot / 2 + 20
                    x2 = 0 + Xregion + web_plot / 2
                End If
                g.DrawLine(pen_arrow, x1, y1, x2, y2)
                szd = g.MeasureString(ms.tweb.ToString("0.00"), font_plot)
                ' The value is written just beyond the tail of the right-hand arrow.
                g.DrawString(Format(ms.tweb, "0.00"), font_plot, Brushes.Black, x1 + 5, y1 - szd.Height / 2)

                ' y-bar of channel
                If ms.Shape = "[" Then
                    ' Channel ybar, a quarter depth above centre: one arrow points at the web
                    ' back, another at the centroid line with a short tick, and the value is
                    ' written left of both.
                    x1 = 0 + Xregion - web_plot / 2 - 20
                    x2 = 0 + Xregion - web_plot / 2
                    y1 = 0 + Yregion - depth_plot / 4
                    y2 = y1
                    g.DrawLine(pen_arrow, x1, y1, x2, y2)
                    x1 = 0 + Xregion - web_plot / 2 + ybar_plot
                    x2 = x1 + 20
                    y1 = 0 + Yregion - depth_plot / 4
                    y2 = y1
                    g.DrawLine(pen_arrow, x2, y1, x1, y2)
                    g.DrawLine(pen_dim, x1, y1 - 2, x1, y2 + 12)
                    x1 = 0 + Xregion - web_plot / 2 - 20
                    y1 = 0 + Yregion - depth_plot / 4
                    szd = g.MeasureString(ms.ybar.ToString("0.00"), font_plot)
                    g.DrawString(Format(ms.ybar, "0.00"), font_plot, Brushes.Black, x1 - szd.Width - 10, y1)
                End If

                ' x-bar
                x1 = 0 + Xregion - bflange2_plot / 2 - 10
                x2 = x1
                y1 = 0 + Yregion + depth_plot / 2 - xbar_plot
                y2 = 0 + Yregion + depth_plot / 2
                g.DrawLine(pen_dim, x1, y1 - 2, x2, y2 + 2)
                g.DrawLine(pen_dim, x1 - 2, y1, x1 + 2, y1)
                g.DrawLine(pen_dim, x1 - 2, y2, x1 + 2, y2)
                szd = g.MeasureString(ms.xbar.ToString("0.00"), font_plot)
                g.DrawString(Format(ms.xbar, "0.00"), font_plot, Brushes.Black, x1 - szd.Width - 10, (y1 + y2) / 2 - szd.Height / 2)

                ' depth
                x1 = 0 + Xregion - Math.Max(bflange1_plot, bflange2_plot) / 2 - 10 - szd.Width - 20
                x2 = x1
                y1 = 0 + Yregion - depth_plot / 2
                y2 = 0 + Yregion + depth_plot / 2
                g.DrawLine(pen_dim, x1, y1 - 2, x2, y2 + 2)
                g.DrawLine(pen_dim, x1 - 2, y1, x1 + 2, y1)
                g.DrawLine(pen_dim, x1 - 2, y2, x1 + 2, y2)
                szd = g.MeasureString(ms.Depth.ToString("0.00"), font_plot)
                g.DrawString(Format(ms.Depth, "0.00"), font_plot, Brushes.Black, x1 - szd.Width - 20, (y1 + y2) / 2 - szd.Height / 2)
        End Select

        ' Releases every GDI object made here except the bitmap, which the caller keeps; shared
        ' Brushes values are not disposed.
        g.Dispose()
        pen_base.Dispose()
        pen_plot_rflat.Dispose()
        pen_datum.Dispose()
        pen_datum_y.Dispose()
        pen_web_outline.Dispose()
        pen_dim.Dispose()
        pen_arrow.Dispose()
        pen_box.Dispose()
        font_plot.Dispose()
        font_brush.Dispose()
        section_brush.Dispose()
        rflat_brush.Dispose()
        brush_plot1.Dispose()
        brush_plot2.Dispose()

        Return bmp
    End Function

    ''' <summary>
    ''' Makes a concave fillet. It fills the quarter of rect_circle that touches the corner named by
    ''' loc, then paints the whole circle white, leaving only the corner outside the arc. Example: a
    ''' 12 px square gives a 6 × 6 corner trimmed to a 6 px radius fillet.
    ''' </summary>
    Private Sub DrawRadius(ByVal g As Graphics, ByVal rect_circle As Rectangle, ByVal loc As String, ByVal brush_plot As Brush)
        Dim rect_arc As New Rectangle
        Dim sweep As Double = 90
        Dim startAngle As Double

        ' Rectangle holds integers, so odd sizes are rounded when halved.
        rect_arc.Height = rect_circle.Height / 2
        rect_arc.Width = rect_circle.Width / 2

        Select Case loc
            Case "TR"
                ' "TR" uses the top-left quadrant, which touches the web's right face and the
                ' flange underside. The other codes mirror this for their corner.
                rect_arc.X = rect_circle.X
                rect_arc.Y = rect_circle.Y
                startAngle = 180
            Case "BR"
                rect_arc.X = rect_circle.X
                rect_arc.Y = rect_circle.Y + rect_circle.Height / 2
                startAngle = 90
            Case "TL"
                rect_arc.X = rect_circle.X + rect_circle.Width / 2
                rect_arc.Y = rect_circle.Y
                startAngle = 270
            Case "BL"
                rect_arc.X = rect_circle.X + rect_circle.Width / 2
                rect_arc.Y = rect_circle.Y + rect_circle.Height / 2
                startAngle = 0
        End Select

        ' The order matters: filling the square after the circle would leave a solid square
        ' instead of a curve.
        g.FillRectangle(brush_plot, rect_arc)
        g.FillEllipse(Brushes.White, rect_circle)

    End Sub

    ''' <summary>
    ''' Draws the same shapes with a 0.6 fit, black fills with outlines, and fixed "xx"/"yy" axis
    ''' labels running to near the bitmap edge. It labels only xbar and ybar, not flange, web or
    ''' depth sizes.
    ''' </summary>
    Private Function DrawSectionBMP_old(ByVal printaxes As Boolean, ByVal wid As Integer, ByVal hgt As Integer) As Bitmap

        ' ********   used by printing and saving procedures: print out the section bitmap proper.
        Dim depth As Single = ms.Depth
        Dim Bf As Single = ms.Bflange1
        Dim Tf As Single = ms.Tflange1
        Dim Bf_2 As Single = ms.Bflange2
        Dim Tf_2 As Single = ms.Tflange2
        Dim tw As Single = ms.tweb

        Dim x1, y1, x2, y2 As Single

        Dim bmp As System.Drawing.Bitmap
        Dim g As System.Drawing.Graphics


        bmp = New Bitmap(wid, hgt)
        g = Graphics.FromImage(bmp)

        g.Clear(Color.White)

        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        Dim szd As SizeF = New SizeF(wid, hgt)
        Dim wi, hi As Long

        wi = wid
        hi = hgt
        Dim X, Y As Single

        X = 0
        Y = 0

        g.TranslateTransform(CSng(wi / 2), CSng(hi / 2))

        Dim pen_datum = New Pen(System.Drawing.Color.Black, 2)
        pen_datum.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        pen_datum.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor

        Dim font_plot = New Font("Arial", 8, FontStyle.Regular)
        Dim font_brush = New SolidBrush(Color.Red)

        Dim txt_brush = New SolidBrush(Color.Black)
        Dim rflat_brush = New SolidBrush(Color.Red)

        Dim brush_plot1 = New SolidBrush(Color.Green)
        Dim brush_plot2 = New SolidBrush(Color.White)

        ' ********   plot percentage
        Dim s_plot_per As Single
        'NOTE:  In order to fit into the drawing area an empty area has been allowed around plotting space
        Dim percentageOfDepth As Double = 0.6
        Dim wx, hy As Single

        Select Case ms.Shape
            Case "I", "[", "[]"

                Dim pd_depth As Single
                ' Single-precision version of the depth fit; the smaller of the depth and width
                ' fits is used, as in DrawSectionBMP.
                pd_depth = (percentageOfDepth * hgt) / depth

                Dim d As Single = System.Math.Max(System.Math.Max(Bf, Bf_2), tw)
                If d > 0 Then
                    Dim pd_bf As Single = percentageOfDepth * wid / d
                    If pd_depth < pd_bf Then
                        s_plot_per = pd_depth
                    Else
                        s_plot_per = pd_bf
                    End If
                Else
                    s_plot_per = pd_depth
                End If

            Case "O"

                ' A tube is scaled from the width only, so a bitmap shorter than it is wide can
                ' clip it.
                s_plot_per = (percentageOfDepth * wid) / (depth)

        End Select

        ' ********   plot selected section
        Dim depth_plot, btmflange_plot, tf_plot, tpflange_plot, tf2_plot, web_plot As Single
        Dim xbar_plot, ybar_plot As Single

        depth_plot = s_plot_per * depth 'Depth of section 
        btmflange_plot = s_plot_per * Bf
        tf_plot = s_plot_per * Tf
        tpflange_plot = s_plot_per * Bf_2
        tf2_plot = s_plot_per * Tf_2
        web_plot = s_plot_per * tw
        xbar_plot = s_plot_per * ms.xbar
        ybar_plot = s_plot_per * ms.ybar

        Select Case ms.Shape
            Case "I", "["
                If ms.Shape = "I" Then
                    ' draw the web
                    x1 = X - web_plot / 2
                    y1 = Y - depth_plot / 2
                    wx = web_plot
                    hy = depth_plot

                    g.DrawRectangle(Pens.Black, x1, y1, wx, hy)
                    g.FillRectangle(txt_brush, x1, y1, wx, hy)
                Else
                    ' The channel web starts at the bottom flange's left end; both flanges are
                    ' centred on the origin.
                    x1 = X - btmflange_plot / 2
                    y1 = Y - depth_plot / 2
                    wx = web_plot
                    hy = depth_plot

                    g.DrawRectangle(Pens.Black, x1, y1, wx, hy)
                    g.FillRectangle(txt_brush, x1, y1, wx, hy)
                End If

                '**************       draw bf
                x1 = X - btmflange_plot / 2
                y1 = Y - depth_plot / 2
                wx = btmflange_plot
                hy = tf_plot

                g.DrawRectangle(Pens.Black, x1, y1, wx, hy)
                g.FillRectangle(txt_brush, x1, y1, wx, hy)

                x1 = X - tpflange_plot / 2
                y1 = Y + depth_plot / 2 - tf2_plot
                wx = tpflange_plot
                hy = tf2_plot

                g.DrawRectangle(Pens.Black, x1, y1, wx, hy)
                g.FillRectangle(txt_brush, x1, y1, wx, hy)

            ' Both plates use flange 1 sizes, as in the fabricated box above.
            Case "[]"
                '********************* draw webs
                x1 = X - btmflange_plot / 2
                y1 = Y - depth_plot / 2
                wx = web_plot
                hy = depth_plot

                g.DrawRectangle(Pens.Black, x1, y1, wx, hy)
                g.FillRectangle(txt_brush, x1, y1, wx, hy)

                x1 = X + btmflange_plot / 2 - web_plot
                g.DrawRectangle(Pens.Black, x1, y1, wx, hy)
                g.FillRectangle(txt_brush, x1, y1, wx, hy)

                '********************* draw bf
                x1 = X - btmflange_plot / 2
                y1 = Y - depth_plot / 2
                wx = btmflange_plot
                hy = tf_plot

                g.DrawRectangle(Pens.Black, x1, y1, wx, hy)
                g.FillRectangle(txt_brush, x1, y1, wx, hy)

                x1 = X - btmflange_plot / 2
                y1 = Y + depth_plot / 2 - tf_plot
                wx = btmflange_plot
                hy = tf_plot

                g.DrawRectangle(Pens.Black, x1, y1, wx, hy)
                g.FillRectangle(txt_brush, x1, y1, wx, hy)

            Case "O"

                Dim pen1 = New Pen(Color.Black, 1)

                ' Outer disc filled black, then a white bore inset by one wall, when the diameter
                ' exceeds twice the wall.
                If depth > 2 * tw Then

                    x1 = X - depth_plot / 2
                    y1 = Y - depth_plot / 2
                    wx = depth_plot
                    hy = depth_plot

                    ' draw outer circle
                    g.DrawEllipse(pen1, x1, y1, wx, hy)
                    g.FillEllipse(txt_brush, x1, y1, wx, hy)

                    x1 = X - depth_plot / 2 + web_plot
                    y1 = Y - depth_plot / 2 + web_plot
                    wx = depth_plot - 2 * web_plot
                    hy = wx
                    g.DrawEllipse(pen1, x1, y1, wx, hy)
                    g.FillEllipse(brush_plot2, x1, y1, wx, hy)

                Else
                    g.DrawString("ID>OD", font_plot, font_brush, 0, 0)

                    font_plot.Dispose()
                    font_brush.Dispose()
                End If


        End Select

        ' ********   plot selected section

        ' ********   if printaxes is true, print axes on bitmap: else don't (used in the export to bitmap/clipboard/picure-box/printer menus)
        If printaxes Then
            Select Case ms.Shape
                Case "O"
                    ' draw the horizontal datum
                    x2 = 0.5 * wi - 10
                    g.DrawLine(pen_datum, X, Y, x2, Y)
                    g.DrawString("xx", font_plot, Brushes.Black, x2 - 25.0F, Y)

                    y2 = -0.5 * wi
                    g.DrawLine(pen_datum, X, Y, X, y2)
                    g.DrawString("  " + "yy", font_plot, Brushes.Black, X, y2)
                Case Else
                    ' draw the horizontal datum
                    x1 = X - tpflange_plot / 2 + ybar_plot
                    y1 = Y + depth_plot / 2 - xbar_plot
                    x2 = wi / 2 - 10
                    y2 = y1

                    g.DrawLine(pen_datum, x1, y1, x2, y2)
                    g.DrawString("xx", font_plot, Brushes.Black, x2 - 20.0F, y1)

                    ' draw the vertical datum
                    y2 = Y - 0.5 * wi
                    g.DrawLine(pen_datum, x1, y1, x1, y2)
                    g.DrawString("  " + "yy", font_plot, Brushes.Black, x1, y2)

                    ' draw the x-bar measurement line
                    x1 = X - tpflange_plot / 2 - 0.1 * wi
                    x2 = x1 - 0.15 * wi
                    g.DrawLine(System.Drawing.Pens.Blue, x1, Y, x2, Y)
                    y1 = Y + depth_plot / 2
                    y2 = Y + xbar_plot / 2
                    g.DrawLine(System.Drawing.Pens.Blue, x1, y1, x2, y1)
                    g.DrawString(Format(ms.xbar, "0.00"), font_plot, Brushes.Black, X - wi / 2, y2 - 10) ' X-dimension

                    ' draw the y-bar measurement line
                    x1 = X - tpflange_plot / 2
                    y1 = Y - depth_plot / 2 - 10
                    g.DrawLine(System.Drawing.Pens.Blue, x1, y1 - 5, x1, y1 + 5)
                    g.DrawLine(System.Drawing.Pens.Blue, x1 - 5, y1, X + 5, y1)

                    g.DrawString(Format(ms.ybar, "0.00"), font_plot, Brushes.Black, X - wi / 2, y1 - 20) ' Y-dimension

            End Select

        End If

        ' The bitmap goes to the caller; the Graphics object made here is not disposed in this
        ' function.
        Return bmp
    End Function


End Class
