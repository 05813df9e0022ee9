Option Strict Off
Option Explicit On

''' <summary>
''' Batch analysis: frmMain's member check run once a span. The spans (m) are typed in txt_span,
''' separated by spaces, commas or semicolons; the member carries its own weight (7850 kg/m3) as a
''' uniform load, with the end conditions chosen: F fixed, P pinned, S sliding (rotation held, free to
''' move), N none (free). Each span's largest moment goes to frmMain as MomentMajor, with Lb = KLx = KLy
''' = span, and frmMain's ratio is listed.
''' </summary>
Partial Friend Class frmBatchAnalysis

    ''' <summary>
    ''' RunBatch returns at once while lstResults is Nothing, so a handler raised before
    ''' InitializeComponent creates the list does nothing.
    ''' </summary>
    Friend WithEvents lstResults As ListBox
    ''' <summary>
    ''' The section whose self weight is the load; while it is Nothing, RunBatch clears the results
    ''' and checks no span.
    ''' </summary>
    Private mS As cSectionProperties
    ''' <summary>
    ''' In this form these values are only stored and shown in the member labels; RunBatch does not
    ''' read them.
    ''' </summary>
    Private mFy, mLb, mKLx, mKLy, mCb, mCmx, mCmy, mASF As Double
    ''' <summary>
    ''' Cleared at the start of each RunBatch and then filled with one ratio per checked span, in
    ''' the order the spans were typed.
    ''' </summary>
    Private mRatios As New List(Of Double)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Setting the section is the only setter that reruns the batch; the other properties only
    ''' store their values and update labels.
    ''' </summary>
    Public WriteOnly Property BeamSection() As cSectionProperties
        Set(ByVal value As cSectionProperties)
            mS = value
            lbl_section.Text = If(value Is Nothing, "", value.UserDescription)
            RunBatch()
        End Set
    End Property
    Public WriteOnly Property Fy() As Double
        Set(ByVal value As Double)
            mFy = value
            _lbl_memb_1.Text = "Fy = " & value
        End Set
    End Property
    Public WriteOnly Property BeamLb() As Double
        Set(ByVal value As Double)
            mLb = value
            _lbl_memb_2.Text = "Lb now = " & value & " m"
        End Set
    End Property
    Public WriteOnly Property Col_KLx() As Double
        Set(ByVal value As Double)
            mKLx = value
        End Set
    End Property
    Public WriteOnly Property col_KLy() As Double
        Set(ByVal value As Double)
            mKLy = value
            ' The label also shows mKLx, so Col_KLx must be set before col_KLy for the label to
            ' show the new KLx.
            _lbl_memb_3.Text = "KLx, KLy now = " & mKLx & ", " & value & " m"
        End Set
    End Property
    Public WriteOnly Property Beam_Cb() As Double
        Set(ByVal value As Double)
            mCb = value
        End Set
    End Property
    Public WriteOnly Property Col_Cmx() As Double
        Set(ByVal value As Double)
            mCmx = value
        End Set
    End Property
    Public WriteOnly Property col_Cmy() As Double
        Set(ByVal value As Double)
            mCmy = value
            ' The label also shows mCb and mCmx, so Beam_Cb and Col_Cmx must be set before
            ' col_Cmy.
            _lbl_memb_4.Text = "Cb = " & mCb & "  Cmx = " & mCmx & "  Cmy = " & value
        End Set
    End Property
    Public WriteOnly Property AllowStressFactor() As Double
        Set(ByVal value As Double)
            mASF = value
            _lbl_memb_5.Text = "Allowable stress factor = " & value
        End Set
    End Property
    ''' <summary>frmMain's largest ratio for each span of the last batch.</summary>
    Public ReadOnly Property Ratios() As List(Of Double)
        Get
            ' Returns the form's own list, which the next RunBatch clears and refills.
            Return mRatios
        End Get
    End Property

    ''' <summary>
    ''' Checks F, then P, then S; "N" is returned when none of those three is checked, whether or
    ''' not the N button is.
    ''' </summary>
    Private Function EndCode(ByVal f As RadioButton, ByVal p As RadioButton, ByVal s As RadioButton) As String
        If f.Checked Then Return "F"
        If p.Checked Then Return "P"
        If s.Checked Then Return "S"
        Return "N"
    End Function

    ''' <summary>Largest moment of a uniform load w on span L for the end pair, or -1 when the beam is a mechanism.</summary>
    Public Shared Function MaxMomentUDL(ByVal ends As String, ByVal w As Double, ByVal L As Double) As Double
        ' The first letter is the start end and the second is the finish end. For example, w = 0.5
        ' kN/m and L = 6 m give 2.25 kN-m for "PP". Any pair not listed, such as "NN", "PN" or
        ' "SS", returns -1.
        Select Case ends
            Case "PP" : Return w * L ^ 2 / 8
            Case "FF" : Return w * L ^ 2 / 12
            Case "FP", "PF" : Return w * L ^ 2 / 8
            Case "FN", "NF" : Return w * L ^ 2 / 2
            Case "FS", "SF" : Return w * L ^ 2 / 3
            Case "SP", "PS" : Return w * L ^ 2 / 2
            Case Else : Return -1
        End Select
    End Function

    Private Sub RunBatch()
        If lstResults Is Nothing Then Exit Sub
        lstResults.Items.Clear()
        ' Clearing first keeps Ratios from mixing values from an earlier batch with this one.
        mRatios.Clear()
        lblUnits.Text = ""
        If mS Is Nothing Then Exit Sub
        Dim ends As String = EndCode(Opt_ec_start_F, Opt_ec_start_P, Opt_ec_start_S) & EndCode(Opt_ec_end_F, Opt_ec_end_P, Opt_ec_end_S)
        ' Converts the area to m2: inch units divide in2 by 1550.0031, and any other units divide
        ' mm2 by 1e6, so 5000 mm2 becomes 0.005 m2.
        Dim areaM2 As Double = mS.Area / If(mS.Units = "inch", 1550.0031, 1000000.0)
        ' Mass per metre times g, converted to kN/m. For 0.005 m2: 0.005 * 7850 = 39.25 kg/m,
        ' times 9.80665 is 384.9 N/m, which gives 0.3849 kN/m.
        Dim w As Double = areaM2 * 7850 * 9.80665 / 1000                       'kN/m
        Dim f As frmMain = frmMain
        ' Empty entries are dropped, so "3,, 4" gives two spans.
        For Each part As String In txt_span.Text.Split(New Char() {" "c, ","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
            ' Val reads only a leading number, so "abc" gives 0 and the span is skipped below
            ' without a message.
            Dim L As Double = Val(part)
            If L <= 0 Then Continue For
            Dim M As Double = MaxMomentUDL(ends, w, L)
            ' The end pair is the same for every span, so this stops on the first positive span
            ' and the list stays empty.
            If M < 0 Then
                lblUnits.Text = "The end conditions " & ends & " do not support the member."
                Exit For
            End If
            ' Each box's TextChanged handler in frmMain stores the length and reruns its check.
            f.txtInput_3.Text = CStr(L) : f.txtInput_4.Text = CStr(L) : f.txtInput_5.Text = CStr(L)
            f.MomentMajor = Math.Round(M, 4)
            ' The result is late bound, so MaxRatio is resolved at run time.
            Dim run As Object = f.CodeCheckObject
            mRatios.Add(run.MaxRatio)
            lstResults.Items.Add("L = " & Format(L, "0.###") & " m   w = " & Format(w, "0.000") & " kN/m   M = " & Format(M, "0.00") & " kN-m   ratio = " & Format(run.MaxRatio, "0.000") & If(run.MaxRatio <= 1, "  PASS", "  FAIL"))
        Next
    End Sub

    ''' <summary>
    ''' A switch within a group raises CheckedChanged on both buttons, so only the newly checked one
    ''' reruns the batch.
    ''' </summary>
    Private Sub Opt_ec_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Opt_ec_end_F.CheckedChanged, Opt_ec_end_N.CheckedChanged, _
            Opt_ec_end_P.CheckedChanged, Opt_ec_end_S.CheckedChanged, Opt_ec_start_F.CheckedChanged, Opt_ec_start_N.CheckedChanged, _
            Opt_ec_start_P.CheckedChanged, Opt_ec_start_S.CheckedChanged
        If CType(sender, RadioButton).Checked Then RunBatch()
    End Sub

    Private Sub txt_span_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txt_span.Enter
        Got_focus_txt(txt_span)
    End Sub
    Private Sub txt_span_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txt_span.Leave
        Lost_focus_txt(txt_span)
    End Sub
    ''' <summary>
    ''' Every keystroke reruns the whole batch, so typing "12" runs it for 1 m and then for 12 m.
    ''' </summary>
    Private Sub txt_span_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_span.TextChanged
        RunBatch()
    End Sub

    ''' <summary>
    ''' The ByRef parameters hand the new buttons back to the caller's fields. The pinned button
    ''' starts checked, so both ends start as "PP".
    ''' </summary>
    Private Function EndFrame(ByVal title As String, ByVal x As Integer, ByRef s As RadioButton, ByRef n As RadioButton, ByRef f As RadioButton, ByRef p As RadioButton) As GroupBox
        Dim g As New GroupBox With {.Text = title}
        g.SetBounds(x, 60, 180, 112)
        s = New RadioButton With {.Text = "S  sliding"} : s.SetBounds(8, 18, 160, 20)
        n = New RadioButton With {.Text = "N  none (free)"} : n.SetBounds(8, 40, 160, 20)
        f = New RadioButton With {.Text = "F  fixed"} : f.SetBounds(8, 62, 160, 20)
        p = New RadioButton With {.Text = "P  pinned", .Checked = True} : p.SetBounds(8, 84, 160, 20)
        g.Controls.AddRange(New Control() {s, n, f, p})
        Return g
    End Function

    Private Sub InitializeComponent()
        Me.Label1 = New Label With {.Text = "Spans (m)"} : Me.Label1.SetBounds(8, 10, 70, 17)
        Me.txt_span = New TextBox : Me.txt_span.SetBounds(80, 8, 290, 20)
        Me.lblInstructions = New Label With {.Text = "Type one or more spans; self weight as uniform load."} : Me.lblInstructions.SetBounds(8, 34, 370, 17)
        Me.frame_ec_start = EndFrame("Start end", 8, Opt_ec_start_S, Opt_ec_start_N, Opt_ec_start_F, Opt_ec_start_P)
        Me.frame_ec_end = EndFrame("Finish end", 196, Opt_ec_end_S, Opt_ec_end_N, Opt_ec_end_F, Opt_ec_end_P)
        Me.lbl_section = New Label : Me.lbl_section.SetBounds(8, 178, 370, 17)
        Me._lbl_memb_1 = New Label : Me._lbl_memb_1.SetBounds(8, 196, 370, 17)
        Me._lbl_memb_2 = New Label : Me._lbl_memb_2.SetBounds(8, 214, 370, 17)
        Me._lbl_memb_3 = New Label : Me._lbl_memb_3.SetBounds(8, 232, 370, 17)
        Me._lbl_memb_4 = New Label : Me._lbl_memb_4.SetBounds(8, 250, 370, 17)
        Me._lbl_memb_5 = New Label : Me._lbl_memb_5.SetBounds(8, 268, 370, 17)
        Me.lblLine = New Label With {.BorderStyle = BorderStyle.Fixed3D} : Me.lblLine.SetBounds(8, 288, 560, 2)
        Me.lstResults = New ListBox : Me.lstResults.SetBounds(8, 296, 560, 120)
        Me.lblUnits = New Label With {.ForeColor = Color.Red} : Me.lblUnits.SetBounds(8, 420, 560, 17)
        Me._lbl_gen_3 = New Label : Me._lbl_gen_3.SetBounds(0, 0, 0, 0)
        Me.im_ec_st_s = New PictureBox With {.Visible = False} : Me.im_ec_st_f = New PictureBox With {.Visible = False} : Me.im_ec_st_p = New PictureBox With {.Visible = False}
        Me.im_ec_end_s = New PictureBox With {.Visible = False} : Me.im_ec_end_f = New PictureBox With {.Visible = False} : Me.im_ec_end_p = New PictureBox With {.Visible = False}
        Me.Controls.AddRange(New Control() {Label1, txt_span, lblInstructions, frame_ec_start, frame_ec_end, lbl_section, _lbl_memb_1, _lbl_memb_2, _lbl_memb_3, _
                                            _lbl_memb_4, _lbl_memb_5, lblLine, lstResults, lblUnits, _lbl_gen_3})
        Me.ClientSize = New Size(576, 444)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.Text = "Batch analysis"
    End Sub

End Class
