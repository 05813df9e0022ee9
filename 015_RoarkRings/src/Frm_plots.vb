' Shows the results of a ring analysis as four plots (load with deflected shape, bending moment,
' shear force, axial force) along with the peak values, and opens related forms. Load draws the
' plots and fills the peak labels, then calls the resize handler. The resize handler lays the four
' picture boxes out in a two-by-two grid of equal squares and redraws each bitmap at its new size,
' disposing the one it replaces. The shared A_2D flag decides which forms the buttons open. The
' context menus copy a plot to the clipboard.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Public Class frm_plots
    Inherits System.Windows.Forms.Form

    Dim IsInitializing As Boolean


    Private Sub cmdDisplacements_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplacements.Click
        ' The deflection dialog is offered only after a 2D analysis.
        If A_2D Then
            frm_deflections.ShowDialog()
        Else
            MsgBox("Only available if you have used a 2D analysis")
        End If

    End Sub

    Private Sub cmdForces_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdForces.Click
        frm_view_mom.Show()
    End Sub

    Private Sub cmdViewStresses_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewStresses.Click
        frm_RingStresses.Show()
    End Sub

    Private Sub cmdReturnToGeometry_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturnToGeometry.Click
        ' Goes back to the force calculation form after a 2D analysis, or to the geometry form
        ' otherwise, and then closes this form.
        If A_2D Then
            frm_calc_forces.Show()
        Else
            frm_geometry.Show()
        End If
        Me.Close()
    End Sub

    Private Sub frm_plots_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim txtTitle As String

        txtTitle = "Stresses. (MPa)" & vbNewLine
        txtTitle = txtTitle & "fa = axial             fv = shear" & vbNewLine
        txtTitle = txtTitle & "fa+fb = max of (fa + fbend)"

        'Set images
        Pic_load.Image = DrawCombinationBMP(Pic_load.Width, Pic_load.Height)
        Pic_moment.Image = DrawBendingMomentBMP(Pic_moment.Width, Pic_moment.Height)
        Pic_shear.Image = DrawShearForceBMP(Pic_shear.Width, Pic_shear.Height)
        Pic_axial.Image = DrawAxialforceBMP(Pic_axial.Width, Pic_axial.Height)
        DrawDeflectedShape(Pic_load)

        ' Peak values are shown to three decimals.
        lbl_moment.Text = Format(Max_moment_kNm, "0.000")
        lbl_axial.Text = Format(Max_axial, "0.000")
        lbl_shear.Text = Format(Max_shear, "0.000")
        ' Calling the resize handler directly sizes the plots to the current window and redraws
        ' them, replacing the images set above.
        frm_plots_Resize()
    End Sub
    Private Sub frm_plots_Resize() Handles MyBase.Resize

        Dim HorizMargin, PlotSize, Dia As Double
        Dim PanelHeight, PanelWidth As Integer
        Dim BaseBMD As Double  'Tension face on top of BMD
        Dim baseShear As Double     'line separating top and bottom plots
        'Prevent flicker during initialization and resizing

        If IsInitializing Then Exit Sub

        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        ' The usable area is the client width to the right of the load plot and the client height
        ' less 80, each held to at least 400.
        PanelWidth = (Me.ClientRectangle.Width - Pic_load.Left)
        PanelHeight = (Me.ClientRectangle.Height - 80)
        If PanelWidth < 400 Then PanelWidth = 400
        If PanelHeight < 400 Then PanelHeight = 400

        BaseBMD = lblMoment.Top + lblMoment.Height

        ' PlotSize is the smaller of half the spare width and half the height. For example, a
        ' client area of 900 by 680 with Pic_load.Left = 10 gives PanelWidth 890 and HorizMargin
        ' 435, and PanelHeight 600 and Dia 300, so PlotSize is 300.
        HorizMargin = (PanelWidth - 20) / 2

        Dia = PanelHeight / 2

        ' The lower row starts below the moment label's bottom edge, offset by Dia plus a 10-pixel
        ' gap.
        baseShear = Dia + BaseBMD + 10

        If HorizMargin > Dia Then
            'Horizontal margin is greater than the vertical
            PlotSize = Dia
        Else
            PlotSize = HorizMargin
        End If

        ' With Option Strict Off, the Double PlotSize is implicitly rounded to an Integer size,
        ' and every plot is made square.
        Pic_load.Height = PlotSize
        Pic_load.Width = PlotSize
        lblLoad.Width = Pic_load.Width
        ' The right-hand column sits 10 pixels to the right of the load plot.
        Pic_moment.Left = Pic_load.Left + Pic_load.Width + 10
        Pic_moment.Height = PlotSize
        Pic_moment.Width = PlotSize
        lblMoment.Left = Pic_moment.Left
        lblMoment.Width = Pic_moment.Width
        lblShear.Top = baseShear
        lblShear.Left = lblLoad.Left
        ' The shear plot overlaps its label by 2 pixels, and the axial plot shares its top edge.
        Pic_shear.Top = baseShear + lblShear.Height - 2
        Pic_shear.Left = Pic_load.Left
        Pic_shear.Height = PlotSize
        Pic_shear.Width = PlotSize
        lblShear.Width = Pic_shear.Width
        lblHoop.Top = lblShear.Top
        Pic_axial.Top = Pic_shear.Top
        Pic_axial.Left = Pic_moment.Left
        Pic_axial.Height = PlotSize
        Pic_axial.Width = PlotSize
        lblHoop.Left = Pic_axial.Left
        lblHoop.Width = Pic_axial.Width

        'Redraw
        ReplacePlotImage(Pic_load, DrawCombinationBMP(Pic_load.Width, Pic_load.Height))
        ReplacePlotImage(Pic_moment, DrawBendingMomentBMP(Pic_moment.Width, Pic_moment.Height))
        ReplacePlotImage(Pic_shear, DrawShearForceBMP(Pic_shear.Width, Pic_shear.Height))
        ReplacePlotImage(Pic_axial, DrawAxialforceBMP(Pic_axial.Width, Pic_axial.Height))
        ' The deflected shape is drawn onto Pic_load only after its combination image has been
        ' replaced, so the new image does not cover it.
        DrawDeflectedShape(Pic_load)
    End Sub

    Private Sub ReplacePlotImage(ByVal Pic As System.Windows.Forms.PictureBox, ByVal NewImage As System.Drawing.Image)
        ' Each resize creates new bitmaps, so the old image is disposed once it is detached. It is
        ' skipped when it is the same object as the new one.
        Dim OldImage As System.Drawing.Image = Pic.Image
        Pic.Image = NewImage
        If OldImage IsNot Nothing AndAlso OldImage IsNot NewImage Then OldImage.Dispose()
    End Sub

    Private Sub mnuResults_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResults_1.Click
        'Prints plain text data file of input forces and moments
        If IsNothing(gcRing.RadiusToCentroid) Then
            MsgBox("There are no results to view.", MsgBoxStyle.Critical)
        Else
            print_gen_rpt_to_RTF()
        End If

    End Sub

    Private Sub mnuResults_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResults_2.Click
        ' A new data window is created on each click, filled with the ring's calculation details,
        ' and shown modally.
        Dim frm As New RoarkRings.frmRingData
        With frm
            .txtData.Text = gcRing.CalculationDetails
            .Text = "Ring property details"
            .ShowDialog()
        End With
    End Sub

    Private Sub mnuResults_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResults_3.Click
        frmShearFactors.ShowDialog()
    End Sub

    Private Sub mnuResults_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResults_4.Click
        'Loads the form which is used to calculate the section capacity
        LoadformSectionStresses()
    End Sub

    Private Sub ContextMenuLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        ' The clipboard is cleared before the plot image is placed on it. The other three copy
        ' handlers do the same for their own plots.
        Clipboard.Clear()
        Clipboard.SetImage(Pic_load.Image)
    End Sub

    Private Sub ContextMenuMoment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem1.Click
        Clipboard.Clear()
        Clipboard.SetImage(Pic_moment.Image)
    End Sub

    Private Sub ContextMenuShear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem2.Click
        Clipboard.Clear()
        Clipboard.SetImage(Pic_shear.Image)
    End Sub

    Private Sub ContextMenuAxial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem3.Click
        Clipboard.Clear()
        Clipboard.SetImage(Pic_axial.Image)
    End Sub

End Class
