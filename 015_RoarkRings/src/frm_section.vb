Option Strict Off
Option Explicit On

Imports System.IO'for reading and writing files

Public Class frm_section
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True once an edit has updated gcRing. It gates saving.
    ''' </summary>
    Dim mHaveResults As Boolean = False

    ''' <summary>
    ''' These mirror txt_sect0 to txt_sect6 in mm. Negative entries are stored as 0.
    ''' </summary>
    Dim mW_out, mT_out, mH_web, mT_web, mT_in, mW_in, mRing_OR As Double

    ''' <summary>
    ''' Set to False in New once InitializeComponent returns.
    ''' </summary>
    Dim IsInitializing As Boolean = True

    ''' <summary>
    ''' Uses the same shape codes as ApplyCurrentSection and SectionRestore. Any other code changes
    ''' nothing.
    ''' </summary>
    Private Sub picShapeClick(ByRef shape As String)

        Select Case shape
            Case "1" : Call Pic_sec_1_Click(Pic_sec_1, New System.EventArgs())
            Case "13a" : Call Pic_sec_13a_Click(Pic_sec_13a, New System.EventArgs())
            Case "13b" : Call Pic_sec_13b_Click(Pic_sec_13b, New System.EventArgs())
            Case "15" : Call Pic_sec_15_Click(Pic_sec_15, New System.EventArgs())
        End Select

    End Sub

    Private Sub cboPreviousSections_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPreviousSections.SelectedIndexChanged

        ' New clears IsInitializing straight after InitializeComponent, so this guard covers only
        ' events raised while the designer code runs.
        If IsInitializing Then Exit Sub
        If cboPreviousSections.SelectedIndex < 0 Then Exit Sub

        ' Combo index 0 maps to element 1 of gcRingStiffeners.
        gcRing = gcRingStiffeners(cboPreviousSections.SelectedIndex + 1)

        ApplyCurrentSection()

    End Sub


    Private Sub cmd_to_analysis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_to_analysis.Click
        If warn_calc_beam_factor Then Exit Sub 'defined in Roark1.vb
        Dim i As Short
        Dim ring As cRingStiffener
        ring = gcRing

        ' Copy areas & I`s into the Member array
        For i = 1 To no_points
            ' Every member gets the same area and I, because the section is uniform round the
            ' ring.
            gMember_Array(i, 1) = ring.AreaXSA
            gMember_Array(i, 2) = ring.Icentroidal
        Next i
        For i = 1 To no_points
            ' Node 1 sits at (0, R) and each later node is step_phase further round. For example,
            ' step_phase = pi/2 puts node 2 at (R, 0).
            gNode_Array(i, 1) = ring.RadiusToCentroid * Math.Sin((i - 1) * step_phase)
            gNode_Array(i, 2) = ring.RadiusToCentroid * Math.Cos((i - 1) * step_phase)
        Next i
        ring = Nothing
        frm_calc_forces.pic_comb.Image = Nothing
        Call frm_calc_forces.Show()
        ' DoEvents lets the analysis form paint before this one is hidden.
        System.Windows.Forms.Application.DoEvents()
        Me.Hide()
    End Sub


    Private Sub draw_section(ByVal pic As System.Windows.Forms.PictureBox)
        ' A pen width of 0 draws a one-pixel line whatever the transform.
        Dim pen As Drawing.Pen = New Drawing.Pen(Drawing.Color.Black, 0)
        Dim brush As New Drawing.SolidBrush(Drawing.Color.DarkGray)

        ' get pic settings
        Dim w As Integer = pic.Width
        Dim h As Integer = pic.Height
        Dim bmp As Bitmap = New Bitmap(w, h, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
        Dim g As Graphics = Graphics.FromImage(bmp)

        ' clear bmp
        g.Clear(System.Drawing.Color.White)
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        ' set origin in the centre of the picture
        g.TranslateTransform(w / 2, h / 2)

        ' Find largest dimension, and determine scale
        Dim d, scale, w_o, w_i, t_o, t_i, t_w, t_max, h_w As Double
        ' d is the total depth of the section: web height plus both flange thicknesses.
        d = mH_web + mT_out + +mT_in

        t_max = Math.Max(mW_in, mW_out)
        t_max = Math.Max(t_max, mT_web)

        ' The scale fits the larger of the widest part and the depth into 80% of the picture
        ' width. For example, w = 147 and d = 220 give scale = 0.8 * 147 / 220, about 0.53. With
        ' every dimension zero the scale is infinite, the CInt calls below throw, and the caller's
        ' Try catches it.
        scale = 0.8 * w / (Math.Max(t_max, d))

        w_o = scale * mW_out
        t_o = scale * mT_out
        w_i = scale * mW_in
        t_i = scale * mT_in
        h_w = scale * mH_web
        t_w = scale * mT_web

        ' outer flange
        Dim x, y, dx, dy As Integer
        Dim y_mid As Double = scale * d / 2
        x = CInt(-w_o / 2)
        ' With the origin at the centre, drawing starts 40% of the height above it, so a section
        ' scaled to 80% of a square picture fits inside it.
        y = CInt(-0.4 * h)
        dx = CInt(w_o)
        dy = CInt(t_o)
        g.DrawRectangle(pen, x, y, dx, dy)
        g.FillRectangle(brush, x, y, dx, dy)

        ' web
        x = CInt(-t_w / 2) ' beware since t/2 is not an integer
        y = CInt(-0.4 * h + t_o)
        dx = CInt(t_w)
        dy = CInt(h_w)
        g.DrawRectangle(pen, x, y, dx, dy)
        g.FillRectangle(brush, x, y, dx, dy)

        ' inner flange
        x = CInt(-w_i / 2)
        y = CInt(-0.4 * h + t_o + h_w)
        dx = CInt(w_i)
        dy = CInt(t_i)
        g.DrawRectangle(pen, x, y, dx, dy)
        g.FillRectangle(brush, x, y, dx, dy)

        g.Dispose()
        pen.Dispose()
        brush.Dispose()
        Dim oldImage As Drawing.Image = pic.Image
        pic.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()

    End Sub

    Private Sub ApplyCurrentSection()

        ' cmd_to_analysis_Click also exits while this flag is True, so it must be cleared at the
        ' end.
        warn_calc_beam_factor = True 'To disable the cursor change in txt change events

        With gcRing

            ' The shape is applied before the text is set, so reset_screen does not wipe the
            ' values just loaded.
            Select Case .StiffenerShape
                Case "1" : Call Pic_sec_1_Click(Pic_sec_1, New System.EventArgs())
                Case "13a" : Call Pic_sec_13a_Click(Pic_sec_13a, New System.EventArgs())
                Case "13b" : Call Pic_sec_13b_Click(Pic_sec_13b, New System.EventArgs())
                Case "15" : Call Pic_sec_15_Click(Pic_sec_15, New System.EventArgs())
            End Select

            txt_sect0.Text = .OuterFlangeWidth
            txt_sect1.Text = .OuterFlangeThickness
            txt_sect2.Text = .WebHeight
            txt_sect3.Text = .WebThickness
            txt_sect4.Text = .InnerFlangeThickness
            txt_sect5.Text = .InnerFlangeWidth
            txt_sect6.Text = .OuterRadius

        End With
        warn_calc_beam_factor = False
    End Sub


    Private Sub cmdReturn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReturn.Click

        frm_Main.Show()
        Me.Close()

    End Sub

    Private Sub frm_section_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Set up MRU list
        m_MruList = New cMruList("Roark_MRU", "Sections", mnuFile, 5)

        ' Set up previously stored sections drop-down
        LoadPreviousSections(cboPreviousSections)

        ' Bring image to front thereby selecting it
        Image1.BringToFront()

        ' Set Global variable to default
        gSectionShape = "15"

    End Sub

    Private WithEvents m_MruList As cMruList

    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        OpenFile(file_name)
    End Sub

    Private Sub OpenFile(ByVal file_name As String)
        ' The file is added to the recent list after it has been read.
        SectionRestore(file_name)
        'Update the MRU list
        m_MruList.Add(file_name)
    End Sub
    ''' <summary>
    ''' Reads a section file: the shape code on the first line, then seven values filled into
    ''' txt_sect0 to txt_sect6 in that order, so files must be written in the same order.
    ''' </summary>
    Private Sub SectionRestore(ByRef fname As String)
        Dim w_out, t_out, h_web, t_web, t_in, w_in, r_out As String
        Dim shape As String
        Dim list() As Integer
        Dim F1 As Short
        F1 = FreeFile()
        Try
            FileOpen(F1, fname, OpenMode.Input)
        Catch ex As Exception
            Exit Sub
        End Try
        Try
        '
        gSectionShape = LineInput(F1)
        shape = gSectionShape
        ' The shape must be applied before the boxes are filled, because each shape click calls
        ' reset_screen, which empties txt_sect0 to txt_sect5.
        Select Case shape
            Case "1" : Call Pic_sec_1_Click(Pic_sec_1, New System.EventArgs())
            Case "13a" : Call Pic_sec_13a_Click(Pic_sec_13a, New System.EventArgs())
            Case "13b" : Call Pic_sec_13b_Click(Pic_sec_13b, New System.EventArgs())
            Case "15" : Call Pic_sec_15_Click(Pic_sec_15, New System.EventArgs())
        End Select
        '
        w_out = LineInput(F1)
        ' With Option Strict Off the line text is compared as a number. A zero or negative value
        ' leaves the box empty after the reset. For txt_sect6, which reset_screen does not clear,
        ' the previous radius stays.
        If w_out > 0# Then txt_sect0.Text = w_out
        t_out = LineInput(F1)
        If t_out > 0# Then txt_sect1.Text = t_out
        h_web = LineInput(F1)
        If h_web > 0# Then txt_sect2.Text = h_web
        t_web = LineInput(F1)
        If t_web > 0# Then txt_sect3.Text = t_web
        t_in = LineInput(F1)
        If t_in > 0# Then txt_sect4.Text = t_in
        w_in = LineInput(F1)
        If w_in > 0# Then txt_sect5.Text = w_in
        r_out = LineInput(F1)
        If r_out > 0# Then txt_sect6.Text = r_out

        '
        Finally
            ReDim list(0)
            list(0) = F1
            FileClose(list)
        End Try
    End Sub


    Private Sub DisplayThisScreenHelp()
        Dim Msg As String

        Msg = "Select a section shape, enter the dimensions" & vbCrLf
        Msg = Msg & "and then enter the ring outer RADIUS." & vbCrLf
        Msg = Msg & "The radius is always measured from the" & vbCrLf
        Msg = Msg & "centre of the ring." & vbCrLf & vbCrLf
        Msg = Msg & "In the ratio R/c, R is the radius to the" & vbCrLf
        Msg = Msg & "centroid (n-a) of the section and c is" & vbCrLf
        Msg = Msg & "the distance from the n-a to the inside" & vbCrLf
        Msg = Msg & "face of the section." & vbCrLf & vbCrLf

        Call MsgBox(Msg, , "Help")
    End Sub


    ''' <summary>
    ''' Shape "1" uses only web height, web thickness and radius, so focus goes to the first enabled
    ''' box.
    ''' </summary>
    Private Sub Pic_sec_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Pic_sec_1.Click
        'section 1 is a slab with only 3 inputs
        gSectionShape = "1"
        DisplayShape()
        reset_screen()
        lbl_W_in.Enabled = False
        lbl_T_in.Enabled = False
        lbl_W_out.Enabled = False
        lbl_T_out.Enabled = False
        txt_sect0.Enabled = False
        txt_sect1.Enabled = False
        txt_sect4.Enabled = False
        txt_sect5.Enabled = False

        txt_sect2.Focus()

    End Sub


    ''' <summary>
    ''' Shape "13a" has no outer flange.
    ''' </summary>
    Private Sub Pic_sec_13a_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Pic_sec_13a.Click
        gSectionShape = "13a"
        DisplayShape()
        reset_screen()
        lbl_W_out.Enabled = False
        lbl_T_out.Enabled = False
        txt_sect0.Enabled = False
        txt_sect1.Enabled = False
        txt_sect2.Focus()

    End Sub

    ''' <summary>
    ''' Shape "13b" has no inner flange.
    ''' </summary>
    Private Sub Pic_sec_13b_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Pic_sec_13b.Click
        gSectionShape = "13b"
        Call DisplayShape()
        Call reset_screen()
        lbl_W_in.Enabled = False
        lbl_T_in.Enabled = False
        txt_sect4.Enabled = False
        txt_sect5.Enabled = False
        txt_sect0.Focus()

    End Sub

    ''' <summary>
    ''' Shape "15" uses all seven inputs.
    ''' </summary>
    Private Sub Pic_sec_15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Pic_sec_15.Click
        gSectionShape = "15"
        DisplayShape()
        reset_screen()
        txt_sect0.Focus()
    End Sub

    ''' <summary>
    ''' Image1 to Image4 are stacked at the same spot, so only the one brought to front is seen.
    ''' </summary>
    Private Sub DisplayShape()
        Select Case gSectionShape
            Case "1" : Image3.BringToFront()
            Case "13a" : Image2.BringToFront()
            Case "13b" : Image4.BringToFront()
            Case "15" : Image1.BringToFront()
        End Select
    End Sub


    Private Sub reset_screen()

        ' While this flag is True, txt_Sect_Change ignores the cleared boxes. The m fields for the
        ' cleared boxes are zeroed here; the ring object keeps its old values until a box is edited.
        flag_txt_box = True
        mW_out = 0.0# : mT_out = 0.0# : mH_web = 0.0#
        mT_web = 0.0# : mT_in = 0.0# : mW_in = 0.0#

        ' txt_sect6 is not cleared, so the ring radius survives a change of shape.
        txt_sect0.Text = ""
        txt_sect1.Text = ""
        txt_sect2.Text = ""
        txt_sect3.Text = ""
        txt_sect4.Text = ""
        txt_sect5.Text = ""

        lbl_sect_area.Text = ""
        lbl_sect_I.Text = ""
        lbl_sect_z_out.Text = ""
        lbl_sect_z_in.Text = ""
        lbl_ring_rad.Text = ""
        lbl_Rc.Text = ""
        lbl_k_out.Text = ""
        lbl_k_in.Text = ""

        flag_txt_box = False

        lbl_W_out.Enabled = True
        lbl_T_out.Enabled = True
        lbl_H_web.Enabled = True
        lbl_T_web.Enabled = True
        lbl_T_in.Enabled = True
        lbl_W_in.Enabled = True

        txt_sect0.Enabled = True
        txt_sect1.Enabled = True
        txt_sect2.Enabled = True
        txt_sect3.Enabled = True
        txt_sect4.Enabled = True
        txt_sect5.Enabled = True

    End Sub

    Private Sub txt_Sect_Change(ByRef Index As Short)

        If flag_txt_box = True Then Exit Sub

        Select Case Index
            Case 0 'outer flange width
                ' Val reads only the leading number, so "12abc" gives 12 and an empty box gives 0.
                mW_out = Val(txt_sect0.Text)
                If mW_out < 0.0# Then
                    mW_out = 0.0#
                    ' Writing "0" raises TextChanged again, and the nested call redraws with the
                    ' clamped value. Exit Sub stops a second redraw here.
                    txt_sect0.Text = "0"
                    Exit Sub
                End If
            Case 1 'outer flange thickness
                mT_out = Val(txt_sect1.Text)
                If mT_out < 0.0# Then
                    mT_out = 0.0#
                    txt_sect1.Text = "0"
                    Exit Sub
                End If
            Case 2 'web height
                mH_web = Val(txt_sect2.Text)
                If mH_web < 0.0# Then
                    mH_web = 0.0#
                    ' There is no Exit Sub here, so the nested call and this one both go on to
                    ' redraw and update the ring.
                    txt_sect2.Text = "0"
                End If

            Case 3 'web thickness
                mT_web = Val(txt_sect3.Text)
                If mT_web < 0.0# Then
                    mT_web = 0.0#
                    txt_sect3.Text = "0"
                End If

            Case 4 'inner flange thickness
                mT_in = Val(txt_sect4.Text)
                If mT_in < 0.0# Then
                    mT_in = 0.0#
                    txt_sect4.Text = "0"
                    Exit Sub
                End If
            Case 5 'inner flange width
                mW_in = Val(txt_sect5.Text)
                If mW_in < 0.0# Then
                    mW_in = 0.0#
                    txt_sect5.Text = "0"
                    Exit Sub
                End If
            Case 6 'radius to outer face of outer flange
                mRing_OR = Val(txt_sect6.Text)
                If mRing_OR < 0.0# Then
                    mRing_OR = 0.0#
                    txt_sect6.Text = "0"
                    Exit Sub
                End If

        End Select

        Try 'draw section
            draw_section(Pic_draw)
        Catch ex As Exception
            ' Do nothing - this probably caused by the picture box control being disposed 

        End Try

        ' SetTheRingObject is handed this form, so these properties must all be set before the
        ' call.
        OuterFlangeWidth = mW_out
        OuterFlangeThickness = mT_out
        WebHeight = mH_web
        WebThickness = mT_web
        InnerFlangeWidth = mW_in
        InnerFlangeThickness = mT_in
        OuterRadius = mRing_OR
        SetTheRingObject(Me)

        If IsNothing(gcRing.OuterRadius) Then
            mHaveResults = False
        Else
            ' mnuSave refuses to save until this is True, and it is set only here, after a box has
            ' been edited.
            mHaveResults = True
        End If


    End Sub

    Private Sub DisplayWarning(ByRef lbl As System.Windows.Forms.Label, ByVal txt As String)

        'Set the label's properties to make it flash and then centre it on this screen
        With lbl
            ' Any casing of "clear" hides the label. Any other text is shown as a red warning.
            If UCase(txt) = "CLEAR" Then
                .Visible = False
                .BackColor = Color.FromKnownColor(KnownColor.Control)
                .Visible = False
                .Text = ""
            Else
                .Visible = True
                .BackColor = Color.FromKnownColor(KnownColor.Red)
                .ForeColor = Color.White
                .Visible = True
                .Text = txt
            End If
        End With

    End Sub

    Private Sub txt_sect0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sect0.KeyPress
        'UPGRADE_WARNING: Event txt_sect0.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txt_sect0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect0.TextChanged
        ' The designer sets each box's Text to " ", which raises TextChanged. This guard keeps
        ' txt_Sect_Change from running before the form is built.
        If IsInitializing Then Exit Sub
        txt_Sect_Change(0)
    End Sub

    Private Sub txt_sect0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect0.Enter
        'UPGRADE_WARNING: Event txt_sect0.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Got_focus_txt(txt_sect0)
    End Sub

    Private Sub txt_sect0_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect0.Leave
        'UPGRADE_WARNING: Event txt_sect0.Leave may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Lost_focus_txt(txt_sect0)
    End Sub


    Private Sub txt_sect1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sect1.KeyPress
        'UPGRADE_WARNING: Event txt_sect1.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txt_sect1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect1.TextChanged
        If IsInitializing Then Exit Sub
        txt_Sect_Change(1)
    End Sub

    Private Sub txt_sect1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect1.Enter
        'UPGRADE_WARNING: Event txt_sect1.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Got_focus_txt(txt_sect1)
    End Sub

    Private Sub txt_sect1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect1.Leave
        'UPGRADE_WARNING: Event txt_sect1.Leave may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Lost_focus_txt(txt_sect1)
    End Sub

    Private Sub txt_sect2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sect2.KeyPress
        'UPGRADE_WARNING: Event txt_sect2.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txt_sect2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect2.TextChanged
        If IsInitializing Then Exit Sub
        txt_Sect_Change(2)
    End Sub

    Private Sub txt_sect2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect2.Enter
        'UPGRADE_WARNING: Event txt_sect2.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Got_focus_txt(txt_sect2)
    End Sub

    Private Sub txt_sect2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect2.Leave
        'UPGRADE_WARNING: Event txt_sect2.Leave may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Lost_focus_txt(txt_sect2)
    End Sub

    Private Sub txt_sect3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sect3.KeyPress
        'UPGRADE_WARNING: Event txt_sect3.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txt_sect3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect3.TextChanged
        If IsInitializing Then Exit Sub
        txt_Sect_Change(3)
    End Sub

    Private Sub txt_sect3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect3.Enter
        'UPGRADE_WARNING: Event txt_sect3.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Got_focus_txt(txt_sect3)
    End Sub

    Private Sub txt_sect3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect3.Leave
        'UPGRADE_WARNING: Event txt_sect3.Leave may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Lost_focus_txt(txt_sect3)
    End Sub

    Private Sub txt_sect4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sect4.KeyPress
        'UPGRADE_WARNING: Event txt_sect4.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txt_sect4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect4.TextChanged
        If IsInitializing Then Exit Sub
        txt_Sect_Change(4)
    End Sub

    Private Sub txt_sect4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect4.Enter
        'UPGRADE_WARNING: Event txt_sect4.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Got_focus_txt(txt_sect4)
    End Sub

    Private Sub txt_sect4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect4.Leave
        'UPGRADE_WARNING: Event txt_sect4.Leave may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Lost_focus_txt(txt_sect4)
    End Sub

    Private Sub txt_sect5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sect5.KeyPress
        'UPGRADE_WARNING: Event txt_sect5.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txt_sect5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect5.TextChanged
        If IsInitializing Then Exit Sub
        txt_Sect_Change(5)
    End Sub

    Private Sub txt_sect5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect5.Enter
        'UPGRADE_WARNING: Event txt_sect5.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Got_focus_txt(txt_sect5)
    End Sub

    Private Sub txt_sect5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect5.Leave
        'UPGRADE_WARNING: Event txt_sect5.Leave may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Lost_focus_txt(txt_sect5)
    End Sub

    Private Sub txt_sect6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sect6.KeyPress
        'UPGRADE_WARNING: Event txt_sect6.KeyPress may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call KeyPress_TAB(e)
    End Sub

    Private Sub txt_sect6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect6.TextChanged
        If IsInitializing Then Exit Sub
        txt_Sect_Change(6)
    End Sub

    Private Sub txt_sect6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect6.Enter
        'UPGRADE_WARNING: Event txt_sect6.Enter may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Got_focus_txt(txt_sect6)
    End Sub

    Private Sub txt_sect6_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_sect6.Leave
        'UPGRADE_WARNING: Event txt_sect6.Leave may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        Call Lost_focus_txt(txt_sect6)
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        With dlgOpen
            .Title = "Open existing section file"
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then OpenFile(dlgOpen.FileName)
        End With

    End Sub

    Private Sub mnuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        ' Blank the error line from a previous invocation of this code.
        Call DisplayWarning(lbl_warning, "CLEAR")

        If Not mHaveResults Then
            Call DisplayWarning(lbl_warning, "No section generated yet.")
            Exit Sub
        End If

        With dlgSave
            .Title = "Save section"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                SectionSave(.FileName)

                ' Only files actually chosen in the dialog reach the recent list.
                m_MruList.Add(dlgSave.FileName)
            End If
        End With

    End Sub


    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        'Ask if the user really wants to quit 
        Call EndProgram() 'EndProgram() is in General1.vb

    End Sub

 End Class
