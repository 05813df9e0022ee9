''' <summary>
''' View Definitions: the symbols used by the inputs of frmMain, as text, with a sketch of the
''' bottom flange under a trolley wheel (BS EN 1993-6 fig 6.2 and 6.7).
''' </summary>
Friend Class frmDefinitions
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtDefinitions As TextBox
    Friend WithEvents picSketch As PictureBox

    Public Sub New()
        Me.Text = "Definitions"
        Me.ClientSize = New Size(760, 420)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        picSketch = New PictureBox With {.Location = New Point(8, 8), .Size = New Size(360, 400), .BackColor = Color.White}
        txtDefinitions = New TextBox With {.Location = New Point(376, 8), .Size = New Size(376, 400), .Multiline = True, _
                                           .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Font = New Font("Courier New", 8.25!)}
        Me.Controls.Add(picSketch)
        Me.Controls.Add(txtDefinitions)
        txtDefinitions.Text = _
            "b      flange breadth (mm)" & vbCrLf & _
            "tf     flange thickness (mm)" & vbCrLf & _
            "tw     web thickness (mm)" & vbCrLf & _
            "r      root radius (mm)" & vbCrLf & _
            "n      distance from the wheel load (wheel" & vbCrLf & _
            "       centre) to the free edge of the flange" & vbCrLf & _
            "m      distance from the wheel load to the web" & vbCrLf & _
            "       root, m = (b - tw)/2 - 0.8r - n" & vbCrLf & _
            "Xw     trolley wheel centres along the beam;" & vbCrLf & _
            "       zero for a two-wheeled trolley" & vbCrLf & _
            "Xe     distance from the beam (flange) end to" & vbCrLf & _
            "       the nearest wheel" & vbCrLf & _
            "End fully supported (fig 6.2): the flange end" & vbCrLf & _
            "       is supported by an end plate welded to" & vbCrLf & _
            "       both flanges and the web" & vbCrLf & _
            "k.LTB  effective length factor of the" & vbCrLf & _
            "       compression flange for lateral-torsional" & vbCrLf & _
            "       buckling, Lc = span x k.LTB" & vbCrLf & _
            "Hoist class HC1..HC4 (BS EN 1991-3 Annex B)" & vbCrLf & _
            "       sets the dynamic factor phi2 =" & vbCrLf & _
            "       phi2,min + beta2 vh, vh the hoist speed" & vbCrLf & _
            "SWL    safe working load of the hoist" & vbCrLf & _
            "Fy     yield strength of the beam steel"
        picSketch.Image = DrawSketch(picSketch.Width, picSketch.Height)
    End Sub

    ' Elevation of the I section with the two wheels on the bottom flange (b, tf, tw, n, m),
    ' and below it a side view of the flange end with Xw and Xe.
    Private Function DrawSketch(ByVal w As Integer, ByVal h As Integer) As Bitmap
        Dim bmp As New Bitmap(w, h)
        Dim f As New Font("Arial", 8)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Dim cx As Integer = w \ 2
            ' section: top flange, web, bottom flange
            g.FillRectangle(Brushes.SteelBlue, cx - 80, 20, 160, 14)
            g.FillRectangle(Brushes.SteelBlue, cx - 6, 34, 12, 136)
            g.FillRectangle(Brushes.SteelBlue, cx - 80, 170, 160, 14)
            ' wheels on the bottom flange, n from the free edge
            g.DrawEllipse(Pens.Black, cx - 70, 150, 20, 20)
            g.DrawEllipse(Pens.Black, cx + 50, 150, 20, 20)
            g.DrawLine(Pens.Red, cx + 60, 140, cx + 60, 170)
            Dim p As New Pen(Color.Black)
            g.DrawLine(p, cx - 80, 200, cx + 80, 200) : g.DrawString("b", f, Brushes.Black, cx - 4, 202)
            g.DrawLine(p, cx + 60, 188, cx + 80, 188) : g.DrawString("n", f, Brushes.Black, cx + 66, 188)
            g.DrawLine(p, cx + 6, 188, cx + 60, 188) : g.DrawString("m", f, Brushes.Black, cx + 28, 188)
            g.DrawString("tf", f, Brushes.Black, cx - 100, 170)
            g.DrawString("tw", f, Brushes.Black, cx + 10, 90)
            ' side view: bottom flange with end plate and two wheels
            Dim y As Integer = 290
            g.FillRectangle(Brushes.SteelBlue, 20, y, 300, 8)
            g.FillRectangle(Brushes.SteelBlue, 312, y - 60, 8, 68)
            g.DrawEllipse(Pens.Black, 150, y - 20, 20, 20)
            g.DrawEllipse(Pens.Black, 250, y - 20, 20, 20)
            g.DrawLine(p, 160, y + 20, 260, y + 20) : g.DrawString("Xw", f, Brushes.Black, 200, y + 22)
            g.DrawLine(p, 260, y + 40, 320, y + 40) : g.DrawString("Xe", f, Brushes.Black, 282, y + 42)
            g.DrawString("end plate (end fully supported, fig 6.2)", f, Brushes.Black, 20, y + 70)
        End Using
        Return bmp
    End Function
End Class
