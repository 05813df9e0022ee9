Option Strict Off
Option Explicit On

''' <summary>
''' Plots the shear stress factor Q/(I.b) through the depth of the ring section, from the outer
''' face to the inner, and the largest shear stress it gives under the largest ring shear.
''' </summary>
Public Class frmShearFactors
    Inherits System.Windows.Forms.Form

    Public WithEvents picPlot As System.Windows.Forms.PictureBox
    Public WithEvents lblMax As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    ''' <summary>The largest factor (1/mm2) and the shear stress it gives (MPa).</summary>
    Public MaxFactor, MaxShearStress As Double

    Public Sub New()
        picPlot = New System.Windows.Forms.PictureBox
        lblMax = New System.Windows.Forms.Label
        cmdClose = New System.Windows.Forms.Button
        picPlot.Location = New Point(8, 8) : picPlot.Size = New Size(360, 300) : picPlot.BorderStyle = BorderStyle.FixedSingle
        lblMax.Location = New Point(8, 314) : lblMax.Size = New Size(360, 36)
        cmdClose.Text = "Close" : cmdClose.Location = New Point(288, 352) : cmdClose.Size = New Size(80, 24) : cmdClose.DialogResult = DialogResult.OK
        Me.ClientSize = New Size(376, 384)
        Me.Controls.Add(picPlot)
        Me.Controls.Add(lblMax)
        Me.Controls.Add(cmdClose)
        Me.AcceptButton = cmdClose
        Me.Text = "Shear factors Q/(I.b) through the section"
    End Sub

    Private Sub frmShearFactors_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' STEPS intervals give STEPS + 1 sample points, so f runs from 0 to STEPS inclusive and
        ' both faces are sampled.
        Const STEPS As Integer = 100
        Dim ring As cRingStiffener = gcRing
        Dim f(STEPS) As Double
        Dim i As Integer
        ' Reset on each load so that a reopened form does not keep the previous peak; it stays at
        ' 0 when there is no section.
        MaxFactor = 0
        If ring Is Nothing OrElse ring.AreaXSA <= 0 Then
            lblMax.Text = "No ring section."
            Exit Sub
        End If
        Dim depth As Double = ring.OuterRadius - ring.InnerRadius
        For i = 0 To STEPS
            ' Sample i lies depth*i/STEPS in from the outer radius: with a depth of 200 mm, i = 50
            ' is 100 mm in and i = 100 is the inner face.
            f(i) = ring.ShearFactor(ring.OuterRadius - depth * i / STEPS)
            MaxFactor = Math.Max(MaxFactor, Math.Abs(f(i)))
        Next i
        ' Max_shear is in kN, so 1000 gives N, and N times a factor in 1/mm2 gives MPa: 50 kN and
        ' 2E-4 /mm2 give 10 MPa.
        MaxShearStress = Math.Abs(Max_shear) * 1000 * MaxFactor
        lblMax.Text = "Largest Q/(I.b) = " & Format(MaxFactor, "0.000E+00") & " /mm2" & vbCrLf & _
            "Shear stress under the largest ring shear (" & Format(Max_shear, "0.00") & " kN) = " & Format(MaxShearStress, "0.00") & " MPa"

        ' Depth down the page (outer face at the top), factor across
        Dim w As Integer = picPlot.Width, h As Integer = picPlot.Height
        Dim bmp As New Bitmap(w, h)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            g.DrawLine(Pens.Black, 30, 10, 30, h - 10)
            ' No curve is drawn when every factor is zero, which also keeps the scale from
            ' dividing by zero.
            If MaxFactor > 0 Then
                Dim pts(STEPS) As PointF
                For i = 0 To STEPS
                    ' x runs from the axis at 30 to w - 20 in proportion to the absolute factor
                    ' over MaxFactor, so the peak touches the right edge; y runs from 10 to h - 10
                    ' with depth.
                    pts(i) = New PointF(30 + (w - 50) * Math.Abs(f(i)) / MaxFactor, 10 + (h - 20) * i / STEPS)
                Next i
                g.DrawLines(New Pen(Color.Blue, 2), pts)
            End If
            g.DrawString("outer face", Me.Font, Brushes.Black, 34, 10)
            g.DrawString("inner face", Me.Font, Brushes.Black, 34, h - 24)
        End Using
        picPlot.Image = bmp
    End Sub
End Class
