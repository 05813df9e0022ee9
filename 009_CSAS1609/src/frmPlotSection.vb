' Renders a cSectionProperties cross-section into a bitmap shown in picSection, with axes and
' labelled dimensions, and lets the user copy that picture to the clipboard. Setting SectionObject
' stores the section in ms and draws at once; Load fixes the window size, and each later Resize
' redraws at the picture box's new size or clamps the window to at least 300 by 300 pixels.
' DrawSectionBMP does all the drawing: it picks a pixel scale, draws the shape for the section's
' shape code, then the axes, the ID and the dimension labels. DrawRadius adds the root fillets for
' rolled sections.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class frmPlotSection
        Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays False until Load runs, so Resize events raised while the form is still being built do
    ''' not draw.
    ''' </summary>
    Private mIsLoaded As Boolean
    ''' <summary>
    ''' Every dimension, the shape code and the ID that DrawSectionBMP reads come from this object.
    ''' </summary>
    Private ms As cSectionProperties
    ''' <summary>
    ''' Assigning renders immediately at the picture box's current size.
    ''' </summary>
    Public WriteOnly Property SectionObject() As cSectionProperties
        Set(ByVal Value As CSA_S16_09.cSectionProperties)
            ms = Value
            picSection.Image = Me.DrawSectionBMP(True, picSection.Width, picSection.Height)
        End Set
    End Property

    Private Sub frmPlotSection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before the size change below, so the Resize events it raises redraw from ms;
        ' SectionObject must already be assigned by then.
        mIsLoaded = True
        Me.Width = 560
        Me.Height = 450
    End Sub

    Private Sub frmPlotSection_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If mIsLoaded Then
            ' Setting a dimension below 300 back to 300 raises Resize again, which then redraws.
            If Me.Width >= 300 And Me.Height >= 300 Then
                ' The old bitmap is disposed only after the new one is in the box, so the box
                ' never holds a disposed image.
                Dim oldImage As Image = picSection.Image
                picSection.Image = Me.DrawSectionBMP(True, picSection.Width, picSection.Height)
                If oldImage IsNot Nothing Then oldImage.Dispose()
            Else
                ' Each clamp raises Resize again, and that pass draws once both dimensions are at
                ' least 300.
                If Me.Width < 300 Then
                    Me.Width = 300
                End If
                If Me.Height < 300 Then
                    Me.Height = 300
                End If
            End If
        End If

    End Sub
    Private Sub mnuCopyImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyImage.Click
        Me.Cursor = Cursors.WaitCursor
        ' Copies the image last rendered for the current window size.
        Clipboard.SetImage(picSection.Image)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a new wid by hgt bitmap with the origin moved to its centre, scales the section in ms
    ''' to fit, draws it and returns the bitmap to the caller, who then owns it. printaxes controls
    ''' only the axis arrows.
    ''' </summary>
    Private Function DrawSectionBMP(ByVal printaxes As Boolean, ByVal wid As Integer, ByVal hgt As Integer) As Bitmap
        Dim theplot, plotting_scale As Double
        Dim b1, b2, t1, t2, td, tw, xbar_plot, r As Double
        Dim xsh, ysh, xb, yb, xoffset, yoffset As Single

        Dim bmp As New Bitmap(wid, hgt)

        Dim grPlot As Graphics = Graphics.FromImage(bmp)
        grPlot.Clear(Color.White)
        grPlot.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        grPlot.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        grPlot.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        Dim sz As SizeF = Nothing
        Dim rect As New Rectangle()
        Dim rect_flange As New Rectangle()
        Dim dw As Long
        Dim dh As Long
        Dim linecount As Integer

        ' Copies of the bitmap size, halved below to put the origin in the middle.
        dw = wid
        dh = hgt

        Dim pen_dimension1 As New Pen(Color.Black, 1)
        Dim pen_axis As New Pen(Color.Black, 2)
        pen_axis.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        pen_axis.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Dim pen_axis_y As New Pen(Color.Yellow, 2)
        pen_axis_y.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        pen_axis_y.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Dim pen_outline As New Pen(Color.DarkSlateGray)
        Dim pen_xbar As New Pen(Color.Blue, 1)
        Dim pen_ybar As New Pen(Color.Blue, 1)
        pen_ybar.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor
        Dim crossline_pen_shown As New Pen(Color.Gray)
        Dim brush_xxyy As New SolidBrush(Color.Red)

        Dim brush_section As New SolidBrush(Color.Gray)
        Dim brush_circle As New SolidBrush(Color.Red)
        Dim brush_plot As New SolidBrush(Color.Green)

        Dim brush_hole As New SolidBrush(Color.White)
        Dim myfont As New Font("Arial", 9.5!, FontStyle.Regular)
        'do the translation for the origin
        grPlot.TranslateTransform(dw / 2, dh / 2)

        ' 26/40 = 0.65, so the section fills at most 65% of the bitmap in whichever direction
        ' governs the scale.
        Dim facx As Double = 26 / 40

        Dim point4coord1 As Double

        ' theplot is pixels per section unit; a shape code not listed here leaves it 0, so every
        ' scaled dimension below is 0.
        Select Case ms.Shape
            Case "I", "[", "[]"
                Dim element_width As Single

                ' Depth-based scale: the section's full depth spans 65% of the bitmap height.
                plotting_scale = facx * dh / ms.Depth
                ' This is the widest of the two flanges and the web. Taking the
                ' smaller of the depth-based and width-based scales keeps both directions inside
                ' 65% of the bitmap. For dw = 500, dh = 400, Depth = 200 and Bflange1 = 300: 1.3
                ' against 1.083, so 1.083 px per unit.
                element_width = Math.Max(Math.Max(ms.Bflange1, ms.Bflange2), ms.tweb)

                ' With no positive width the depth-based scale is used alone.
                If element_width > 0 Then
                    Dim plotting_scale_width As Double = facx * dw / element_width
                    If plotting_scale < plotting_scale_width Then
                        theplot = plotting_scale
                    Else
                        theplot = plotting_scale_width
                    End If
                Else
                    theplot = plotting_scale
                End If
            ' For dw = 500, dh = 400 and Depth = 100, the scale is 0.65 * 400 / 100 = 2.6 px per
            ' unit.
            Case "O"
                ' Depth is the tube's diameter, so it is scaled from the smaller bitmap dimension.
                theplot = facx * Math.Min(dw, dh) / ms.Depth

        End Select

        ' Everything from here on is drawn in these pixel values, while the labels print the
        ' unscaled values from ms.
        td = theplot * ms.Depth
        b1 = theplot * ms.Bflange1
        t1 = theplot * ms.Tflange1
        b2 = theplot * ms.Bflange2
        t2 = theplot * ms.Tflange2
        tw = theplot * ms.tweb
        r = theplot * ms.radius
        xbar_plot = theplot * ms.xbar
        ' Horizontal pixel offset of the axis origin: for "[" it is rsc_y measured from the web's
        ' left face, for the others ybar measured from the bottom flange's left tip.
        If ms.Shape = "[" Then
            point4coord1 = theplot * ms.rsc_y
        Else
            point4coord1 = theplot * ms.ybar
        End If


        Select Case ms.Shape
            Case "I", "["


                'Draw the web
                If ms.Shape = "I" Then
                    ' xoffset and yoffset are never assigned, so they are 0 and every shape is
                    ' placed about the bitmap centre.
                    xsh = CType(xoffset - tw / 2, Single)
                    ysh = CType(yoffset - td / 2, Single)
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(tw, Single), CType(td, Single))
                Else
                    xsh = CType(xoffset - tw / 2, Single)
                    ysh = CType(yoffset - td / 2, Single)
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(tw, Single), CType(td, Single))
                End If
                'Draw the two flanges
                If ms.Shape = "I" Then
                    ' For "I" both flanges are centred on the web; the bottom flange's top edge
                    ' sits t2 above the lower face.
                    xsh = CType(xoffset - b1 / 2, Single)
                    ysh = CType(yoffset - td / 2, Single)
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(b1, Single), CType(t1, Single))

                    xsh = CType(xoffset - b2 / 2, Single)
                    ysh = CType(yoffset + td / 2 - t2, Single)
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(b2, Single), CType(t2, Single))
                Else
                    ' For "[" both flanges start at the web's left face and run b1 or b2 to the
                    ' right.
                    xsh = CType(xoffset - tw / 2, Single)
                    ysh = CType(yoffset - td / 2, Single)
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(b1, Single), CType(t1, Single))

                    xsh = CType(xoffset - tw / 2, Single)
                    ysh = CType(yoffset + td / 2 - t2, Single)
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(b2, Single), CType(t2, Single))


                End If

                'Draws the radii
                If (Not ms.Fabricated) And r > 0 Then
                    ' Fillets are drawn only for sections not marked Fabricated and with a
                    ' positive scaled radius. Each r by r square sits in a corner between a web
                    ' face and a flange's inner face. Rectangle fields are Integer, so these pixel
                    ' values are rounded as they are assigned.
                    If ms.Shape = "I" Then
                        rect_flange.Height = r
                        rect_flange.Width = r
                        rect_flange.X = xoffset + tw / 2
                        rect_flange.Y = yoffset - td / 2 + t1
                        DrawRadius(grPlot, rect_flange, "TR", brush_section)

                        ' Only X changes for the left corner, because Y and the size carry over
                        ' from the assignments above; the assignment order matters.
                        rect_flange.X = xoffset - tw / 2 - rect_flange.Width
                        DrawRadius(grPlot, rect_flange, "TL", brush_section)

                        rect_flange.X = xoffset + tw / 2
                        ' Bottom corners sit r above the bottom flange's inner face.
                        rect_flange.Y = yoffset + td / 2 - t2 - rect_flange.Height
                        DrawRadius(grPlot, rect_flange, "BR", brush_section)

                        rect_flange.X = xoffset - tw / 2 - rect_flange.Width
                        DrawRadius(grPlot, rect_flange, "BL", brush_section)
                    Else
                        ' Only right-hand fillets, because the flanges of "[" extend only to the
                        ' right of the web.
                        rect_flange.Height = r
                        rect_flange.Width = r
                        rect_flange.X = xoffset + tw / 2
                        rect_flange.Y = yoffset - td / 2 + t1
                        DrawRadius(grPlot, rect_flange, "TR", brush_section)

                        rect_flange.X = xoffset + tw / 2
                        rect_flange.Y = yoffset + td / 2 - t2 - rect_flange.Height
                        DrawRadius(grPlot, rect_flange, "BR", brush_section)
                    End If

                End If


            Case "[]"
                'Draws the two webs
                If ms.Fabricated Then
                    'Draws the two webs
                    xsh = CType(xoffset - b1 / 2, Single)
                    ' Fabricated "[]" is two webs tw thick at the left and right edges of width
                    ' b1, plus top and bottom plates that are both t1 thick.
                    ysh = CType(yoffset - td / 2, Single)
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(tw, Single), CType(td, Single))
                    xsh = CType(xoffset + b1 / 2 - tw, Single)
                    grPlot.DrawRectangle(pen_outline, xsh, ysh, CType(tw, Single), CType(td, Single))
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(tw, Single), CType(td, Single))
                    'Draws the two flanges
                    xsh = CType(xoffset - b1 / 2, Single)
                    ysh = CType(yoffset - td / 2, Single)
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(b1, Single), CType(t1, Single))
                    ysh = CType(yoffset + td / 2 - t1, Single)
                    grPlot.FillRectangle(brush_section, xsh, ysh, CType(b1, Single), CType(t1, Single))
                Else
                    ' The corner radius is chosen from the unscaled Tflange but multiplied by the
                    ' scaled tw. For Tflange = 8 and tw = 4 px: r = 2.5 * 4 - 2 = 8, so rad_double
                    ' = 16.
                    If ms.Tflange <= 6 Then
                        r = 2 * tw - tw / 2
                    ElseIf ms.Tflange <= 10 Then
                        r = 2.5 * tw - tw / 2
                    Else
                        r = 3 * tw - tw / 2
                    End If
                    Dim rad_double As Integer = 2 * r

                    'doing the angle
                    Using gpah As New System.Drawing.Drawing2D.GraphicsPath
                        ' The path runs along the wall's centreline, inset tw/2 from the outer
                        ' edge, and is stroked with a pen tw wide, so the stroke covers the wall
                        ' thickness. CInt rounds the width.
                        crossline_pen_shown.Width = CInt(tw)

                        ' The arcs go top right, bottom right, bottom left, then top left. AddArc
                        ' joins each arc to the previous one with a straight side, and CloseFigure
                        ' adds the top side.
                        gpah.StartFigure()
                        'creating the top right angle
                        gpah.AddArc(CType(b1 / 2 - tw / 2, Integer) - rad_double, -CType(td / 2 - tw / 2, Integer), rad_double, rad_double, 270, 90)
                        'creating the bottom right angle
                        gpah.AddArc(CType(b1 / 2 - tw / 2, Integer) - rad_double, CType(td / 2 - tw / 2 - rad_double, Integer), rad_double, rad_double, 0, 90)

                        'creating the bottom left angle
                        gpah.AddArc(-CType(b1 / 2 - tw / 2, Integer), CType(td / 2 - tw / 2, Integer) - rad_double, rad_double, rad_double, 90, 90)


                        gpah.AddArc(-CType(b1 / 2 - tw / 2, Integer), -CType(td / 2 - tw / 2, Integer), rad_double, rad_double, 180, 90)

                        gpah.CloseFigure()
                        grPlot.DrawPath(crossline_pen_shown, gpah)
                    End Using
                End If
            Case "O"
                'Draw the web for a circle
                Dim pen_stroke As Pen = New Pen(Color.Black, 1)
                ' The hole is drawn only when the inner diameter Depth - 2*tweb is positive;
                ' otherwise a message is printed at the centre.
                If ms.Depth > 2 * ms.tweb Then
                    xsh = CType(xoffset - td / 2, Single)
                    ysh = CType(yoffset - td / 2, Single)
                    grPlot.FillEllipse(brush_section, xsh, ysh, CType(td, Single), CType(td, Single))
                    ' The inner circle is inset tw on every side and filled white over the solid
                    ' disc, leaving a ring tw thick.
                    xsh = xoffset - td / 2 + tw
                    ysh = yoffset - td / 2 + tw
                    grPlot.FillEllipse(brush_hole, xsh, ysh, CType(td - 2 * tw, Single), CType(td - 2 * tw, Single))
                Else
                    grPlot.DrawString("ID>OD", myfont, brush_xxyy, 0, 0)
                    brush_xxyy.Dispose()
                End If
                pen_stroke.Dispose()
        End Select


        'Draw the principal axis
        If printaxes Then

            Select Case ms.Shape
                ' The tube's axes start at its centre and run 30 px right and 30 px up.
                Case "O"
                    'x-axis
                    xb = 30
                    grPlot.DrawLine(pen_axis, xoffset, yoffset, xb, yoffset)
                    grPlot.DrawString("xx", myfont, Brushes.Black, xb, yoffset)
                    'y-axis
                    yb = -30
                    grPlot.DrawLine(pen_axis, xoffset, yoffset, xoffset, yb)
                    grPlot.DrawString("  yy", myfont, Brushes.Black, xoffset, yb)
                Case Else
                    ' The axis origin is the centroid: point4coord1 across from the left reference
                    ' edge and xbar_plot up from the bottom face.
                    If ms.Shape = "[" Then
                        xsh = CType(xoffset - tw / 2 + point4coord1, Single)
                    Else
                        xsh = CType(xoffset - b2 / 2 + point4coord1, Single)
                    End If
                    ysh = CType(yoffset + td / 2 - xbar_plot, Single)
                    xb = xsh + 30
                    yb = ysh
                    grPlot.DrawLine(pen_axis, xsh, ysh, xb, yb)
                    grPlot.DrawString("xx", myfont, Brushes.Black, xb, ysh)
                    ' Negative y is upward after the translation, so the y axis points up the
                    ' picture.
                    yb = ysh - 30
                    ' The y axis is black for "[" and "[]" and yellow for "I".
                    If ms.Shape = "[" Or ms.Shape = "[]" Then
                        grPlot.DrawLine(pen_axis, xsh, ysh, xsh, yb)


                    Else
                        grPlot.DrawLine(pen_axis_y, xsh, ysh, xsh, yb)
                    End If
                    grPlot.DrawString("  yy", myfont, Brushes.Black, xsh, yb)
            End Select


        End If
        ' Subtracting half the bitmap size undoes the centring translation, so the ID sits 5 px
        ' from the top-left corner.
        grPlot.DrawString(ms.ID, myfont, Brushes.Black, CType(-wid / 2 + 5, Single), CType(-hgt / 2 + 5, Single))

        'print the flanges, thickness and webs dimensions
        Select Case ms.Shape
            Case "O"
                'display the outside diameter
                xsh = CType(xoffset - 0.25 * td, Single)
                ysh = CType(yoffset + 0.1 * td, Single)
                yb = CType(yoffset + 0.17 * td, Single)
                ' One measured height sets the spacing of all three lines, at 1.25 and 2.5 line
                ' heights.
                sz = grPlot.MeasureString(ms.Depth.ToString("0.00"), myfont, sz)
                grPlot.DrawString("OD    = " & ms.Depth.ToString("0.00"), myfont, Brushes.Black, xsh, ysh)
                grPlot.DrawString("ID      = " & (ms.Depth - 2 * ms.tweb).ToString("0.00"), myfont, Brushes.Black, xsh, CType(ysh + 1.25 * sz.Height, Single))
                grPlot.DrawString("Twall = " & ms.tweb.ToString("0.00"), myfont, Brushes.Black, xsh, CType(ysh + 2.5 * sz.Height, Single))


            Case "I", "[]", "["
                'Print top flange width
                If ms.Shape = "[" Then
                    xsh = CType(xoffset - tw / 2, Single)
                Else
                    xsh = CType(xoffset - b1 / 2, Single)
                End If
                xb = CType(xsh + b1, Single)
                ' The dimension line runs 10 px above the top face, with 2 px ticks at both ends
                ' of the flange.
                ysh = CType(yoffset - td / 2 - 10, Single)
                grPlot.DrawLine(pen_xbar, xsh - 2, ysh, xb + 2, ysh)
                grPlot.DrawLine(pen_xbar, xsh, ysh + 2, xsh, ysh - 2)
                grPlot.DrawLine(pen_xbar, xb, ysh + 2, xb, ysh - 2)
                ' The measured text size centres the label over the dimension line and lifts it
                ' clear above it.
                sz = grPlot.MeasureString(ms.Bflange1.ToString("0.00"), myfont, sz)
                If ms.Shape = "[" Then
                    xsh = CType(xoffset + (b1 - sz.Width) / 2, Single)
                Else
                    xsh = xoffset - sz.Width / 2
                End If
                ysh = ysh - 2 - sz.Height
                grPlot.DrawString(ms.Bflange1.ToString("0.00"), myfont, Brushes.Black, xsh, ysh)

                'print top flange thickness
                If ms.Shape = "[" Then
                    xsh = CType(xoffset + b1 + 10, Single)
                Else
                    xsh = CType(xoffset + b1 / 2 + 10, Single)
                End If
                xb = xsh
                ysh = CType(yoffset - td / 2, Single)
                yb = CType(ysh + t1, Single)
                grPlot.DrawLine(pen_xbar, xsh, ysh - 2, xb, yb + 2)
                grPlot.DrawLine(pen_xbar, xsh - 2, ysh, xsh + 2, ysh)
                grPlot.DrawLine(pen_xbar, xb - 2, yb, xb + 2, yb)
                sz = grPlot.MeasureString(ms.Tflange1.ToString("0.00"), myfont)
                xsh += 5
                ' The label is centred vertically between the top and bottom ticks and shifted 5
                ' px right of the line.
                ysh = (ysh + yb) / 2 - sz.Height / 2
                grPlot.DrawString(ms.Tflange1.ToString("0.00"), myfont, Brushes.Black, xsh, ysh)

                'Print the bottom flange width.
                If ms.Shape = "[" Then
                    xsh = CType(xoffset - tw / 2, Single)
                Else
                    xsh = CType(xoffset - b2 / 2, Single)
                End If
                xb = CType(xsh + b2, Single)
                ' The bottom flange width mirrors the top one, 10 px below the lower face.
                ysh = CType(yoffset + td / 2 + 10, Single)
                grPlot.DrawLine(pen_xbar, xsh - 2, ysh, xb + 2, ysh)
                grPlot.DrawLine(pen_xbar, xsh, ysh + 2, xsh, ysh - 2)
                grPlot.DrawLine(pen_xbar, xb, ysh + 2, xb, ysh - 2)


                sz = grPlot.MeasureString(ms.Bflange2.ToString("0.00"), myfont)
                If ms.Shape = "[" Then
                    xsh = CType(xoffset + (b2 - sz.Width) / 2, Single)
                Else
                    xsh = xoffset - sz.Width / 2
                End If
                ' Below the line the label needs only a 2 px gap, because text is drawn downward
                ' from its top edge.
                ysh = ysh + 2
                grPlot.DrawString(ms.Bflange2.ToString("0.00"), myfont, Brushes.Black, xsh, ysh)

                'print bottom flange thickness
                If ms.Shape = "[" Then
                    xsh = CType(xoffset + b2 + 10, Single)
                Else
                    xsh = CType(xoffset + b2 / 2 + 10, Single)
                End If
                xb = xsh
                ysh = CType(yoffset + td / 2, Single)
                yb = CType(ysh - t2, Single)
                grPlot.DrawLine(pen_xbar, xsh, ysh + 2, xb, yb - 2)
                grPlot.DrawLine(pen_xbar, xsh - 2, ysh, xsh + 2, ysh)
                grPlot.DrawLine(pen_xbar, xb - 2, yb, xb + 2, yb)
                sz = grPlot.MeasureString(ms.Tflange2.ToString("0.00"), myfont)
                xsh += 5
                ysh = (ysh + yb) / 2 - sz.Height / 2
                grPlot.DrawString(ms.Tflange2.ToString("0.00"), myfont, Brushes.Black, xsh, ysh)

                'print the web thickness
                If ms.Shape = "[]" Then
                    ' For "[]" the web thickness arrows point at the right-hand web; otherwise
                    ' they point at the single central web.
                    xsh = CType(xoffset + b1 / 2 - tw - 20, Single)
                    xb = CType(xoffset + b1 / 2 - tw, Single)
                Else
                    xsh = CType(xoffset - tw / 2 - 20, Single)
                    xb = CType(xoffset - tw / 2, Single)
                End If
                ' The arrows sit a quarter of the depth below the centre.
                yb = CType(yoffset + td / 4, Single)
                ysh = yb
                ' pen_ybar has an arrow cap at the end point, so each 20 px line points inward at
                ' a web face.
                grPlot.DrawLine(pen_ybar, xsh, yb, xb, ysh)
                If ms.Shape = "[]" Then
                    xsh = CType(xoffset + b1 / 2 + 20, Single)
                    xb = CType(xoffset + b1 / 2, Single)
                Else
                    xsh = CType(xoffset + tw / 2 + 20, Single)
                    xb = CType(xoffset + tw / 2, Single)
                End If

                grPlot.DrawLine(pen_ybar, xsh, yb, xb, ysh)
                sz = grPlot.MeasureString(ms.tweb.ToString("0.00"), myfont)
                ' The label goes 5 px right of the right-hand arrow's tail, centred on its height.
                grPlot.DrawString(Format(ms.tweb, "0.00"), myfont, Brushes.Black, xsh + 5, yb - sz.Height / 2)

                'print the distance to the shear center and the shear center location.
                'Print the shear center point and distance to the web
                If ms.Shape = "[" Then
                    ' For "[" a second pair of arrows, a quarter of the depth above the centre,
                    ' marks the distance from the web's left face to the shear centre at rsc_y.
                    xsh = CType(xoffset - tw / 2 - 20, Single)
                    xb = CType(xoffset - tw / 2, Single)
                    yb = CType(yoffset - td / 4, Single)
                    ysh = yb
                    grPlot.DrawLine(pen_ybar, xsh, yb, xb, ysh)

                    'drawing the rsc_y distance

                    xsh = CType(xoffset - tw / 2 + point4coord1, Single)
                    xb = xsh + 20
                    yb = CType(yoffset - td / 4, Single)
                    ysh = yb
                    grPlot.DrawLine(pen_ybar, xb, yb, xsh, ysh)

                    ' A short vertical tick marks the shear centre point itself.
                    grPlot.DrawLine(pen_xbar, xsh, ysh - 2, xsh, ysh + 12)
                    xsh = CType(xoffset - tw / 2 - 20, Single)
                    yb = CType(yoffset - td / 4, Single)
                    sz = grPlot.MeasureString(ms.rsc_y.ToString("0.00"), myfont)

                    ' The rsc_y label is placed to the left of the left-hand arrow.
                    grPlot.DrawString(Format(ms.rsc_y, "0.00"), myfont, Brushes.Black, xsh - sz.Width - 10, yb)


                End If

                ' The vertical dimension 10 px left of the bottom flange's tip spans from the
                ' bottom face up to the centroid height, and its label is xbar.
                xsh = CType(xoffset - b2 / 2 - 10, Single)
                xb = xsh
                yb = CType(yoffset + td / 2 - xbar_plot, Single)
                ysh = CType(yoffset + td / 2, Single)
                grPlot.DrawLine(pen_xbar, xsh, yb - 2, xb, ysh + 2)
                grPlot.DrawLine(pen_xbar, xsh - 2, yb, xsh + 2, yb)
                grPlot.DrawLine(pen_xbar, xsh - 2, ysh, xsh + 2, ysh)
                sz = grPlot.MeasureString(ms.xbar.ToString("0.00"), myfont)
                grPlot.DrawString(Format(ms.xbar, "0.00"), myfont, Brushes.Black, xsh - sz.Width - 10, (yb + ysh) / 2 - sz.Height / 2)

                ' Uses the xbar label width still held in sz, so the overall depth dimension sits
                ' left of that label with a 20 px gap.
                xsh = CType(xoffset - Math.Max(b2, b1) / 2 - 10 - sz.Width - 20, Single)
                xb = xsh
                yb = CType(yoffset - td / 2, Single)
                ysh = CType(yoffset + td / 2, Single)
                grPlot.DrawLine(pen_xbar, xsh, yb - 2, xb, ysh + 2)
                grPlot.DrawLine(pen_xbar, xsh - 2, yb, xsh + 2, yb)
                grPlot.DrawLine(pen_xbar, xsh - 2, ysh, xsh + 2, ysh)
                sz = grPlot.MeasureString(ms.Depth.ToString("0.00"), myfont)
                grPlot.DrawString(Format(ms.Depth, "0.00"), myfont, Brushes.Black, xsh - sz.Width - 20, (yb + ysh) / 2 - sz.Height / 2)

        End Select


        ' Every pen, brush, font and the Graphics are released here; only the bitmap leaves the
        ' method.
        pen_dimension1.Dispose()
        pen_axis.Dispose()
        pen_axis_y.Dispose()
        pen_outline.Dispose()
        pen_xbar.Dispose()
        pen_ybar.Dispose()
        crossline_pen_shown.Dispose()
        brush_xxyy.Dispose()
        brush_section.Dispose()
        brush_circle.Dispose()
        brush_plot.Dispose()
        brush_hole.Dispose()
        myfont.Dispose()
        grPlot.Dispose()

        DrawSectionBMP = bmp




    End Function
    ''' <summary>
    ''' Draws one fillet in the square rect_circle. It fills the corner quarter that touches the web
    ''' and flange, then paints a white circle over the whole square, leaving a concave
    ''' quarter-round piece in the corner.
    ''' </summary>
    Private Sub DrawRadius(ByVal g As Graphics, ByVal rect_circle As Rectangle, ByVal loc As String, ByVal brush_plot As Brush)
        Dim rect As Rectangle
        Dim angle As Double
        Dim sweepangle As Double

        sweepangle = 90
        ' Half-size quarter; the Double result is rounded when it is stored in the Integer fields.
        rect.Height = rect_circle.Height / 2
        rect.Width = rect_circle.Width / 2

        ' loc picks the quarter that touches the corner. For "TR" the square lies right of the web
        ' and below the top flange, so the top-left quarter is filled.
        Select Case loc
            Case "TR"
                rect.X = rect_circle.X
                rect.Y = rect_circle.Y
                angle = 180
            Case "BR"
                rect.X = rect_circle.X
                rect.Y = rect_circle.Y + rect_circle.Height / 2
                angle = 90
            Case "TL"
                rect.X = rect_circle.X + rect_circle.Width / 2
                rect.Y = rect_circle.Y
                angle = 270
            Case "BL"
                rect.X = rect_circle.X + rect_circle.Width / 2
                rect.Y = rect_circle.Y + rect_circle.Height / 2
                angle = 0
        End Select
        ' The fill must come first so the white circle cuts the curve into it.
        g.FillRectangle(brush_plot, rect)
        g.FillEllipse(Brushes.White, rect_circle)
    End Sub

End Class
