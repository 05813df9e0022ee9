Option Strict Off
Option Explicit On

''' <summary>
''' Simple tubular joints, API RP2A-WSD 22nd edition 4.3: Qu (Table 4.3-1), Qf (4.3-3, Table 4.3-2),
''' Pa = Qu Qf Fy T^2 / (FS sin theta), Ma = Pa d sin theta ... (4.3-1, 4.3-2), FS = 1.60 divided by the
''' allowable stress factor, and the interaction (4.3-5). Inputs: 0 chord D, 1 chord T, 2 chord Fy,
''' 3 can thickness, 4-6 chord P (+ tension), Mipb (+ compression at the brace), Mopb, 7 brace d,
''' 8 brace t, 9 brace Fy, 10-12 brace P (+ tension), Mipb, Mopb, 13 theta (deg), 14 gap (K), 15 can
''' length, 16 allowable stress factor. Units SI: mm, N/mm2, kN, kN-m; US: in, ksi, kip, kip-in.
''' </summary>
Partial Friend Class frmApiPunchWSD_2014

    ''' <summary>
    ''' Checks a simple tubular K, T/Y or X joint for punching capacity. Calculate reads all 17
    ''' inputs by index from txt, checks the geometry limits, and computes beta, gamma and tau, the
    ''' Qu factors for the joint type, the chord load factor Qf, the allowable loads, and the
    ''' interaction ratio. It then fills the labels and builds mDetails for the details window.
    ''' Every text box, option button and check box calls Calculate, and mLoading holds it off while
    ''' InitializeComponent sets the default texts. The public fields keep the values from the last
    ''' successful calculation.
    ''' </summary>
    Private mRegisteredUser As String = ""
    Private mDetails As String = ""
    Private mLoading As Boolean
    ''' <summary>
    ''' Holds the 17 input boxes in input-number order, so Calculate can read v(i) from txt(i)
    ''' whatever the box's place on screen.
    ''' </summary>
    Private txt(16) As TextBox
    Public Beta, Gamma, Tau, Qu_t, Qu_c, Qu_ip, Qu_op, Qg, Qf_ax, Qf_m, ChordA, Pa_t, Pa_c, Ma_ip, Ma_op, IR As Double

    Public Property RegisteredUser() As String
        Get
            Return mRegisteredUser
        End Get
        Set(ByVal value As String)
            mRegisteredUser = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        ' The default texts set in InitializeComponent (theta 90, gap 50, factor 1.0) raise
        ' TextChanged; mLoading makes Calculate ignore them until all controls exist.
        mLoading = True
        InitializeComponent()
        mLoading = False
    End Sub

    Private Function Lb(ByVal parent As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As Label
        Dim l As New Label With {.Text = text}
        l.SetBounds(x, y, w, 17)
        parent.Controls.Add(l)
        Return l
    End Function

    Private Sub InitializeComponent()
        Me.MainMenu1 = New MenuStrip : Me.mnuHelpM = New ToolStripMenuItem("&Help") : Me.MainMenu1.Items.Add(mnuHelpM)
        AddHandler mnuHelpM.Click, Sub(s, e) MsgBox("API RP2A-WSD 22nd edition 4.3 simple joints. Chord and brace axial loads are positive in tension; chord Mipb is positive for compression at the brace.", MsgBoxStyle.Information, Me.Text)
        For i As Integer = 0 To 16
            txt(i) = New TextBox With {.TextAlign = HorizontalAlignment.Right}
        Next
        Me.txtInput_0 = txt(0) : Me.txtInput_1 = txt(1) : Me.txtInput_2 = txt(2) : Me.txtInput_3 = txt(3) : Me.txtInput_4 = txt(4) : Me.txtInput_5 = txt(5)
        Me.txtInput_6 = txt(6) : Me.txtInput_7 = txt(7) : Me.txtInput_8 = txt(8) : Me.txtInput_9 = txt(9) : Me.txtInput_10 = txt(10) : Me.txtInput_11 = txt(11)
        Me.txtInput_12 = txt(12) : Me.txtInput_13 = txt(13) : Me.txtInput_14 = txt(14) : Me.txtInput_15 = txt(15) : Me.txtInput_16 = txt(16)

        Me.Frame6 = New GroupBox With {.Text = "Units"} : Me.Frame6.SetBounds(8, 28, 300, 44)
        Me.optUnitsSI = New RadioButton With {.Text = "mm, N/mm2, kN, kN-m", .Checked = True} : Me.optUnitsSI.SetBounds(8, 16, 160, 20)
        Me.optUnitsUS = New RadioButton With {.Text = "in, ksi, kip, kip-in"} : Me.optUnitsUS.SetBounds(170, 16, 126, 20)
        Me.Frame6.Controls.AddRange(New Control() {optUnitsSI, optUnitsUS})

        Me.Frame1 = New GroupBox With {.Text = "Joint"} : Me.Frame1.SetBounds(8, 76, 300, 330)
        Me.optJoint_0 = New RadioButton With {.Text = "K"} : Me.optJoint_0.SetBounds(8, 16, 60, 20)
        Me.optJoint_1 = New RadioButton With {.Text = "T / Y", .Checked = True} : Me.optJoint_1.SetBounds(80, 16, 70, 20)
        Me.optJoint_2 = New RadioButton With {.Text = "X"} : Me.optJoint_2.SetBounds(160, 16, 60, 20)
        Me.Frame1.Controls.AddRange(New Control() {optJoint_0, optJoint_1, optJoint_2})
        Dim geo() As Integer = {0, 1, 2, 7, 8, 9, 13, 14, 16, 3, 15}
        Dim capt() As String = {"Chord D", "Chord T", "Chord Fy", "Brace d", "Brace t", "Brace Fy", "Brace angle theta (deg)", "Gap g (K joint)", "Allowable stress factor", "Can thickness Tc", "Can length Lc"}
        Dim gl(10) As Label
        For i As Integer = 0 To 10
            gl(i) = Lb(Frame1, capt(i), 8, 42 + 24 * i, 200)
            txt(geo(i)).SetBounds(210, 40 + 24 * i, 80, 20) : Me.Frame1.Controls.Add(txt(geo(i)))
        Next
        Me.Label1 = gl(0) : Me.lblGeneral_0 = gl(1) : Me.lblGeneral_1 = gl(2) : Me.lblGeneral_2 = gl(3) : Me.Label5 = gl(4) : Me.lblGeneral_5 = gl(5)
        Me.lblGeneral_6 = gl(6) : Me.lblGeneral_7 = gl(7) : Me.Label10 = gl(8) : Me.lblCan_0 = gl(9) : Me.lblCan_1 = gl(10)
        Me.chkchordCan = New CheckBox With {.Text = "Chord can (thickened section)"} : Me.chkchordCan.SetBounds(8, 306, 280, 20) : Me.Frame1.Controls.Add(chkchordCan)
        Me.Label11_0 = Lb(Frame1, "", 0, 0, 0) : Me.Label11_1 = Lb(Frame1, "", 0, 0, 0) : Me.lblUnits_1 = Lb(Frame1, "", 0, 0, 0) : Me.Label21 = Lb(Frame1, "", 0, 0, 0)
        Me.Pic_geom = New PictureBox With {.Visible = False}

        Me.Frame4 = New GroupBox With {.Text = "Loads (+ tension)"} : Me.Frame4.SetBounds(8, 410, 300, 118)
        Me.Label13 = Lb(Frame4, "Chord", 100, 16, 80) : Me.Label17 = Lb(Frame4, "Brace", 200, 16, 80) : Me.lblUnits_2 = Lb(Frame4, "", 0, 0, 0)
        Me.lblLoads_0 = Lb(Frame4, "Axial P", 8, 38, 90) : Me.lblLoads_1 = Lb(Frame4, "Mipb", 8, 62, 90) : Me.lblLoads_2 = Lb(Frame4, "Mopb", 8, 86, 90)
        Me.lblLoads_3 = Lb(Frame4, "", 0, 0, 0) : Me.lblLoads_4 = Lb(Frame4, "", 0, 0, 0) : Me.lblLoads_5 = Lb(Frame4, "", 0, 0, 0)
        For i As Integer = 0 To 2
            txt(4 + i).SetBounds(100, 36 + 24 * i, 80, 20) : txt(10 + i).SetBounds(200, 36 + 24 * i, 80, 20)
            Me.Frame4.Controls.AddRange(New Control() {txt(4 + i), txt(10 + i)})
        Next

        Me.Frame2 = New GroupBox With {.Text = "Parameters and Q factors"} : Me.Frame2.SetBounds(316, 28, 300, 200)
        Me.lbl_sym_0 = Lb(Frame2, "", 8, 18, 90) : Me.lbl_sym_1 = Lb(Frame2, "", 100, 18, 90) : Me.lbl_sym_2 = Lb(Frame2, "", 200, 18, 90)
        Me.img_beta = New PictureBox With {.Visible = False} : Me.img_gamma = New PictureBox With {.Visible = False} : Me.img_tor = New PictureBox With {.Visible = False}
        Me.Lbl_q_h_0 = Lb(Frame2, "Qu", 8, 40, 140) : Me.Lbl_q_h_1 = Lb(Frame2, "Qf, Qg", 150, 40, 140)
        Me.Lbl_q_0 = Lb(Frame2, "", 8, 58, 140) : Me.Lbl_q_1 = Lb(Frame2, "", 8, 76, 140) : Me.Lbl_q_2 = Lb(Frame2, "", 8, 94, 140) : Me.Lbl_q_3 = Lb(Frame2, "", 8, 112, 140)
        Me.Lbl_q_5 = Lb(Frame2, "", 150, 58, 140) : Me.Lbl_q_6 = Lb(Frame2, "", 150, 76, 140) : Me.Lbl_q_7 = Lb(Frame2, "", 150, 94, 140)
        Me.chkUserA = New CheckBox With {.Text = "User chord A"} : Me.chkUserA.SetBounds(8, 140, 110, 20)
        Me.txt_chord_A = New TextBox With {.TextAlign = HorizontalAlignment.Right, .Enabled = False} : Me.txt_chord_A.SetBounds(120, 138, 60, 20)
        Me.lbl_chord_A = Lb(Frame2, "", 190, 140, 100)
        Me.Frame2.Controls.AddRange(New Control() {chkUserA, txt_chord_A})

        Me.Frame3 = New GroupBox With {.Text = "Allowable capacities and interaction"} : Me.Frame3.SetBounds(316, 232, 300, 200)
        Me.Label29_0 = Lb(Frame3, "Pa tension", 8, 18, 100) : Me.Label29_1 = Lb(Frame3, "Pa compression", 8, 36, 100)
        Me.Label30 = Lb(Frame3, "Ma in-plane", 8, 54, 100) : Me.Label31 = Lb(Frame3, "Ma out-of-plane", 8, 72, 100)
        Me.lbl_cap_0 = Lb(Frame3, "", 110, 18, 100) : Me.lbl_cap_1 = Lb(Frame3, "", 110, 36, 100) : Me.lbl_cap_2 = Lb(Frame3, "", 110, 54, 100) : Me.lbl_cap_3 = Lb(Frame3, "", 110, 72, 100)
        Me.lbl_ir_0 = Lb(Frame3, "", 8, 96, 90) : Me.lbl_ir_1 = Lb(Frame3, "", 100, 96, 90) : Me.lbl_ir_2 = Lb(Frame3, "", 192, 96, 90)
        Me.lbl_ir_3 = Lb(Frame3, "", 0, 0, 0)
        Me.Label33 = Lb(Frame3, "IR = |P/Pa| + (Mip/Ma)^2 + |Mop/Ma|", 8, 116, 280)
        Me.lblIR4 = Lb(Frame3, "", 8, 136, 100) : Me.lblPass_Fail_0 = Lb(Frame3, "", 110, 136, 60)
        Me.lblIR1 = Lb(Frame3, "", 0, 0, 0) : Me.lblIR2 = Lb(Frame3, "", 0, 0, 0) : Me.lblIR3 = Lb(Frame3, "", 0, 0, 0) : Me.lblIR5 = Lb(Frame3, "", 0, 0, 0)
        Me.lblIR51 = Lb(Frame3, "", 0, 0, 0) : Me.lblIR52 = Lb(Frame3, "", 0, 0, 0) : Me.Label34 = Lb(Frame3, "", 0, 0, 0) : Me.lblGeneral_8 = Lb(Frame3, "", 0, 0, 0)
        Me.lblPass_Fail_1 = Lb(Frame3, "", 0, 0, 0) : Me.lblPass_Fail_2 = Lb(Frame3, "", 0, 0, 0) : Me.lblPass_Fail_3 = Lb(Frame3, "", 0, 0, 0)

        Me.fraStresses = New GroupBox With {.Text = "Nominal stresses"} : Me.fraStresses.SetBounds(316, 436, 300, 92)
        Me.lbl_stresses_0 = Lb(fraStresses, "", 8, 18, 140) : Me.lbl_stresses_1 = Lb(fraStresses, "", 150, 18, 140) : Me.lbl_stresses_2 = Lb(fraStresses, "", 8, 36, 140)
        Me.lbl_stresses_3 = Lb(fraStresses, "", 150, 36, 140) : Me.lbl_stresses_4 = Lb(fraStresses, "", 8, 54, 140)
        Me.lbl_chord_f_0 = Lb(fraStresses, "", 0, 0, 0) : Me.lbl_chord_f_1 = Lb(fraStresses, "", 0, 0, 0) : Me.lbl_chord_f_2 = Lb(fraStresses, "", 0, 0, 0)
        Me.lbl_brace_f_0 = Lb(fraStresses, "", 0, 0, 0) : Me.lbl_brace_f_1 = Lb(fraStresses, "", 0, 0, 0) : Me.lbl_brace_f_2 = Lb(fraStresses, "", 0, 0, 0)
        Me.lblLine = Lb(Me, "", 0, 0, 0)
        Me.lblerror = Lb(Me, "", 8, 534, 500) : Me.lblerror.ForeColor = Color.Red
        Me.cmdCalcDetails = New Button With {.Text = "Calculation details"} : Me.cmdCalcDetails.SetBounds(496, 530, 120, 24)
        Me.Controls.AddRange(New Control() {Frame6, Frame1, Frame4, Frame2, Frame3, fraStresses, cmdCalcDetails, MainMenu1})
        Me.MainMenuStrip = MainMenu1
        Me.ClientSize = New Size(624, 560)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.Text = "API RP2A-WSD 22nd Ed. simple tubular joints"
        txtInput_13.Text = "90" : txtInput_14.Text = "50" : txtInput_16.Text = "1.0"
    End Sub

    ''' <summary>The joint check; the first input fault is shown in lblerror instead.</summary>
    Private Sub Calculate()
        If mLoading Then Exit Sub
        Dim v(16) As Double
        For i As Integer = 0 To 16
            v(i) = Val(txt(i).Text)
        Next
        For Each l As Label In New Label() {lbl_sym_0, lbl_sym_1, lbl_sym_2, Lbl_q_0, Lbl_q_1, Lbl_q_2, Lbl_q_3, Lbl_q_5, Lbl_q_6, Lbl_q_7, lbl_chord_A, _
                                            lbl_cap_0, lbl_cap_1, lbl_cap_2, lbl_cap_3, lbl_ir_0, lbl_ir_1, lbl_ir_2, lblIR4, lblPass_Fail_0, _
                                            lbl_stresses_0, lbl_stresses_1, lbl_stresses_2, lbl_stresses_3, lbl_stresses_4}
            l.Text = "" : l.BackColor = SystemColors.Control
        Next
        mDetails = ""
        Dim si As Boolean = optUnitsSI.Checked
        ' The can thickness replaces the chord T only when the can box is ticked and Tc is
        ' positive. A factor of zero or less falls back to 1.0.
        Dim D As Double = v(0), T As Double = If(chkchordCan.Checked And v(3) > 0, v(3), v(1)), Fyc As Double = v(2)
        Dim db As Double = v(7), tb As Double = v(8), Fyb As Double = v(9), theta As Double = v(13), gap As Double = v(14)
        Dim asf As Double = If(v(16) > 0, v(16), 1.0)
        Dim err As String = ""
        ' The first failing check decides the message, and an empty err lets the calculation go
        ' on. The gap limit applies only to K joints.
        If D <= 0 Or T <= 0 Or Fyc <= 0 Or db <= 0 Or tb <= 0 Or Fyb <= 0 Then
            err = "Enter the chord and brace diameters, thicknesses and Fy."
        ElseIf theta < 30 Or theta > 90 Then
            err = "theta = " & theta & " is outside 30 to 90 degrees (API 4.3)."
        Else
            Beta = db / D : Gamma = D / (2 * T) : Tau = tb / T
            If Beta < 0.2 Or Beta > 1.0 Then
                err = "beta = " & Format(Beta, "0.000") & " is outside 0.2 <= beta <= 1.0 (API 4.3)."
            ElseIf Gamma < 10 Or Gamma > 50 Then
                err = "gamma = " & Format(Gamma, "0.0") & " is outside 10 <= gamma <= 50 (API 4.3)."
            ElseIf optJoint_0.Checked And gap / D <= -0.6 Then
                err = "g/D is below -0.6 (API 4.3)."
            End If
        End If
        lblerror.Text = err
        If err <> "" Then Exit Sub

        lbl_sym_0.Text = "beta = " & Format(Beta, "0.000") : lbl_sym_1.Text = "gamma = " & Format(Gamma, "0.00") : lbl_sym_2.Text = "tau = " & Format(Tau, "0.000")
        ' A factor of 1.333 gives FS = 1.6 / 1.333 = 1.2.
        Dim FS As Double = 1.6 / asf
        ' Qu, Table 4.3-1
        Qg = 1.0
        ' The in-plane and out-of-plane bending Qu are the same for all three joint types.
        Qu_ip = (5 + 0.7 * Gamma) * Beta ^ 1.2
        Qu_op = 2.5 + (4.5 + 0.2 * Gamma) * Beta ^ 2.6
        Dim C1 As Double, C2 As Double, C3 As Double
        If optJoint_0.Checked Then
            Dim gD As Double = gap / D
            ' qgGap is evaluated at a g/D of at least 0.05. For g/D = 0.1: 1 + 0.2 (1 - 0.28)^3 =
            ' 1.075. Between -0.05 and 0.05, Qg is interpolated linearly from the overlap value to
            ' this one.
            Dim qgGap As Double = Math.Max(1 + 0.2 * (1 - 2.8 * Math.Max(gD, 0.05)) ^ 3, 1.0)
            Dim qgOver As Double = 0.13 + 0.65 * (tb * Fyb / (T * Fyc)) * Gamma ^ 0.5
            If gD >= 0.05 Then
                Qg = qgGap
            ElseIf gD <= -0.05 Then
                Qg = qgOver
            Else
                Qg = qgOver + (qgGap - qgOver) * (gD + 0.05) / 0.1
            End If
            ' The gamma term reaches its cap of 40 from gamma 20 upward. K joints use the same Qu
            ' for tension and compression.
            Qu_c = Math.Min(16 + 1.2 * Gamma, 40) * Beta ^ 1.2 * Qg
            Qu_t = Qu_c
            C1 = 0.2 : C2 = 0.2 : C3 = 0.3
        ElseIf optJoint_1.Checked Then
            Qu_t = 30 * Beta
            Qu_c = 2.8 + Math.Min(20 + 0.8 * Gamma, 36) * Beta ^ 1.6
            C1 = 0.3 : C2 = 0 : C3 = 0.8
        Else
            ' The two tension branches meet at beta 0.9 (23 x 0.9 = 20.7). Qb is about 1 at beta
            ' 0.6 and rises to about 1.80 at beta 1.0.
            Qu_t = If(Beta <= 0.9, 23 * Beta, 20.7 + (Beta - 0.9) * (17 * Gamma - 220))
            Dim Qb As Double = If(Beta > 0.6, 0.3 / (Beta * (1 - 0.833 * Beta)), 1.0)
            Qu_c = (2.8 + (12 + 0.1 * Gamma) * Beta) * Qb
            If Beta <= 0.9 Then
                C1 = 0.2 : C3 = 0.5
            Else
                ' C1 and C3 fall linearly above beta 0.9, reaching -0.2 and 0.2 at beta 1.0.
                C1 = 0.2 - 0.4 * (Beta - 0.9) / 0.1 : C3 = 0.5 - 0.3 * (Beta - 0.9) / 0.1
            End If
            C2 = 0
        End If
        ' Qf, 4.3-3, held to 1.0 at most; chord Py = A Fy, Mp = Z Fy (N, N-mm or kip, kip-in)
        Dim lf As Double = If(si, 1000.0, 1.0), mf As Double = If(si, 1000000.0, 1.0)
        ' In SI, mm and N/mm2 give Py in N and Mp in N-mm, which is why the chord loads are scaled
        ' by lf and mf just below. Zc is the plastic modulus of the tube.
        Dim Ac As Double = Math.PI / 4 * (D ^ 2 - (D - 2 * T) ^ 2), Zc As Double = (D ^ 3 - (D - 2 * T) ^ 3) / 6
        Dim Py As Double = Ac * Fyc, Mp As Double = Zc * Fyc
        Dim Pc As Double = v(4) * lf, Mip As Double = v(5) * mf, Mop As Double = v(6) * mf
        Dim Mc As Double = Math.Sqrt(Mip ^ 2 + Mop ^ 2)
        If chkUserA.Checked Then
            ChordA = Val(txt_chord_A.Text)
        Else
            ' For example, with FS 1.6, Pc/Py 0.3 and no moment, A = 0.48. A T/Y joint then gets
            ' Qf axial = 1 + 0.3 x 0.48 - 0.8 x 0.2304 = 0.960.
            ChordA = Math.Sqrt((FS * Pc / Py) ^ 2 + (FS * Mc / Mp) ^ 2)
        End If
        Qf_ax = Math.Min(1 + C1 * FS * Pc / Py - C2 * FS * Mip / Mp - C3 * ChordA ^ 2, 1.0)
        Qf_m = Math.Min(1 + 0.2 * FS * Pc / Py - 0.4 * ChordA ^ 2, 1.0)
        ' capacities 4.3-1, 4.3-2
        Dim sinT As Double = Math.Sin(theta * Math.PI / 180)
        ' k is the load per unit of Qu times Qf. With Fy 345, T 25, FS 1.6 and theta 90 it is
        ' 134766 N, so dividing by lf gives 134.8 kN; multiplying by db and dividing by mf gives
        ' kN-m.
        Dim k As Double = Fyc * T ^ 2 / (FS * sinT)
        Pa_t = Qu_t * Qf_ax * k / lf : Pa_c = Qu_c * Qf_ax * k / lf
        Ma_ip = Qu_ip * Qf_m * k * db / mf : Ma_op = Qu_op * Qf_m * k * db / mf
        If chkchordCan.Checked And v(3) > 0 And optJoint_2.Checked Then
            ' X joint with a can: r = Lc/(2.5 D), for beta > 0.9 (4 beta - 3) Lc/(1.5 D): [r + (1 - r)(Tn/Tc)^2]
            Dim r As Double = Math.Min(If(Beta > 0.9, (4 * Beta - 3) * v(15) / (1.5 * D), v(15) / (2.5 * D)), 1.0)
            ' Only X-joint compression is scaled. With Lc = D and beta no more than 0.9, r = 0.4;
            ' with Tn/Tc = 0.5 the factor is 0.4 + 0.6 x 0.25 = 0.55.
            Pa_c *= r + (1 - r) * (v(1) / v(3)) ^ 2
        End If
        ' interaction 4.3-5
        Dim P As Double = v(10), Mi As Double = v(11), Mo As Double = v(12)
        ' The sign of the brace load chooses the tension or compression capacity. The in-plane
        ' term is squared, so its sign drops out, while the axial and out-of-plane terms use
        ' absolute values.
        Dim Pa As Double = If(P >= 0, Pa_t, Pa_c)
        Dim r0 As Double = Math.Abs(P / Pa), r1 As Double = (Mi / Ma_ip) ^ 2, r2 As Double = Math.Abs(Mo / Ma_op)
        IR = r0 + r1 + r2
        ' a Qf of zero or less leaves the joint no strength, so it fails at 99.99
        If Qf_ax <= 0 Or Qf_m <= 0 Then IR = 99.99

        Dim fu As String = If(si, " kN", " kip"), mu As String = If(si, " kN-m", " kip-in"), su As String = If(si, " N/mm2", " ksi")
        Lbl_q_0.Text = "tension = " & Format(Qu_t, "0.00") : Lbl_q_1.Text = "compr. = " & Format(Qu_c, "0.00")
        Lbl_q_2.Text = "IPB = " & Format(Qu_ip, "0.00") : Lbl_q_3.Text = "OPB = " & Format(Qu_op, "0.00")
        Lbl_q_5.Text = "Qf axial = " & Format(Qf_ax, "0.000") : Lbl_q_6.Text = "Qf moment = " & Format(Qf_m, "0.000") : Lbl_q_7.Text = "Qg = " & Format(Qg, "0.000")
        lbl_chord_A.Text = "A = " & Format(ChordA, "0.000")
        lbl_cap_0.Text = Format(Pa_t, "0.0") & fu : lbl_cap_1.Text = Format(Pa_c, "0.0") & fu
        lbl_cap_2.Text = Format(Ma_ip, "0.0") & mu : lbl_cap_3.Text = Format(Ma_op, "0.0") & mu
        lbl_ir_0.Text = Format(r0, "0.000") & " + " : lbl_ir_1.Text = Format(r1, "0.000") & " + " : lbl_ir_2.Text = Format(r2, "0.000")
        lblIR4.Text = "IR = " & Format(IR, "0.00")
        ' An IR of exactly 1 passes.
        lblPass_Fail_0.Text = If(IR <= 1, "PASS", "FAIL") : lblPass_Fail_0.BackColor = If(IR <= 1, Color.LightGreen, Color.Red)
        Dim Ab As Double = Math.PI / 4 * (db ^ 2 - (db - 2 * tb) ^ 2)
        ' The chord axial stress uses the converted Pc over Ac, and the bending stress uses the
        ' resultant chord moment over the elastic modulus pi/32 (D^4 - d^4)/D. The brace values
        ' are converted by lf and mf here in the same way.
        lbl_stresses_0.Text = "chord fa = " & Format(Pc / Ac, "0.0") & su : lbl_stresses_1.Text = "chord fb = " & Format(Mc / (Math.PI / 32 * (D ^ 4 - (D - 2 * T) ^ 4) / D), "0.0") & su
        lbl_stresses_2.Text = "brace fa = " & Format(P * lf / Ab, "0.0") & su
        lbl_stresses_3.Text = "brace fb = " & Format(Math.Sqrt(Mi ^ 2 + Mo ^ 2) * mf / (Math.PI / 32 * (db ^ 4 - (db - 2 * tb) ^ 4) / db), "0.0") & su
        lbl_stresses_4.Text = "FS = " & Format(FS, "0.000")
        ' mDetails is cleared at the start of Calculate, so after an input fault the details
        ' window shows nothing.
        mDetails = "API RP2A-WSD 22nd Ed. 4.3, " & If(optJoint_0.Checked, "K", If(optJoint_1.Checked, "T/Y", "X")) & " joint" & vbCrLf & _
            "beta = d/D = " & Format(Beta, "0.000") & "  gamma = D/2T = " & Format(Gamma, "0.00") & "  tau = t/T = " & Format(Tau, "0.000") & "  theta = " & theta & vbCrLf & _
            "Qu: tension " & Format(Qu_t, "0.00") & ", compression " & Format(Qu_c, "0.00") & ", IPB " & Format(Qu_ip, "0.00") & ", OPB " & Format(Qu_op, "0.00") & "  Qg = " & Format(Qg, "0.000") & vbCrLf & _
            "A = " & Format(ChordA, "0.000") & "  Qf axial = " & Format(Qf_ax, "0.000") & " (C1 " & C1 & ", C2 " & C2 & ", C3 " & C3 & ")  Qf moment = " & Format(Qf_m, "0.000") & vbCrLf & _
            "FS = 1.60 / " & asf & "  Pa = Qu Qf Fy T^2/(FS sin theta): tension " & Format(Pa_t, "0.0") & ", compression " & Format(Pa_c, "0.0") & fu & vbCrLf & _
            "Ma = Qu Qf Fy T^2 d/(FS sin theta): IPB " & Format(Ma_ip, "0.0") & ", OPB " & Format(Ma_op, "0.0") & mu & vbCrLf & _
            "IR (4.3-5) = " & Format(r0, "0.000") & " + " & Format(r1, "0.000") & " + " & Format(r2, "0.000") & " = " & Format(IR, "0.000")
    End Sub

    Private Sub txtInput_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtInput_0.TextChanged, txtInput_1.TextChanged, _
            txtInput_2.TextChanged, txtInput_3.TextChanged, txtInput_4.TextChanged, txtInput_5.TextChanged, txtInput_6.TextChanged, txtInput_7.TextChanged, _
            txtInput_8.TextChanged, txtInput_9.TextChanged, txtInput_10.TextChanged, txtInput_11.TextChanged, txtInput_12.TextChanged, _
            txtInput_13.TextChanged, txtInput_14.TextChanged, txtInput_15.TextChanged, txtInput_16.TextChanged, txt_chord_A.TextChanged
        ' This handler also covers the user A box, so editing A reruns the check.
        Calculate()
    End Sub
    Private Sub txtInput_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtInput_0.Enter, txtInput_1.Enter, txtInput_2.Enter, _
            txtInput_3.Enter, txtInput_4.Enter, txtInput_5.Enter, txtInput_6.Enter, txtInput_7.Enter, txtInput_8.Enter, txtInput_9.Enter, _
            txtInput_10.Enter, txtInput_11.Enter, txtInput_12.Enter, txtInput_13.Enter, txtInput_14.Enter, txtInput_15.Enter, txtInput_16.Enter, txt_chord_A.Enter
        Got_focus_txt(CType(sender, TextBox))
    End Sub
    Private Sub txtInput_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtInput_0.Leave, txtInput_1.Leave, txtInput_2.Leave, _
            txtInput_3.Leave, txtInput_4.Leave, txtInput_5.Leave, txtInput_6.Leave, txtInput_7.Leave, txtInput_8.Leave, txtInput_9.Leave, _
            txtInput_10.Leave, txtInput_11.Leave, txtInput_12.Leave, txtInput_13.Leave, txtInput_14.Leave, txtInput_15.Leave, txtInput_16.Leave, txt_chord_A.Leave
        Lost_focus_txt(CType(sender, TextBox))
    End Sub
    Private Sub txtInput_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtInput_0.KeyPress, txtInput_1.KeyPress, _
            txtInput_2.KeyPress, txtInput_3.KeyPress, txtInput_4.KeyPress, txtInput_5.KeyPress, txtInput_6.KeyPress, txtInput_7.KeyPress, _
            txtInput_8.KeyPress, txtInput_9.KeyPress, txtInput_10.KeyPress, txtInput_11.KeyPress, txtInput_12.KeyPress, txtInput_13.KeyPress, _
            txtInput_14.KeyPress, txtInput_15.KeyPress, txtInput_16.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub opt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optJoint_0.CheckedChanged, optJoint_1.CheckedChanged, _
            optJoint_2.CheckedChanged, optUnitsSI.CheckedChanged, optUnitsUS.CheckedChanged
        ' Each change of option raises the event on both the old and the new button; only the one
        ' being checked runs Calculate.
        If CType(sender, RadioButton).Checked Then Calculate()
    End Sub
    Private Sub chkUserA_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkUserA.CheckedChanged, chkchordCan.CheckedChanged
        ' Handles both check boxes: the A box is enabled only while user A is ticked, and either
        ' box reruns the check because the can changes T.
        txt_chord_A.Enabled = chkUserA.Checked
        Calculate()
    End Sub
    Private Sub cmdCalcDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCalcDetails.Click
        Dim frm As New frmCodeData
        frm.Show()
        ' Shows the text from the last Calculate.
        frm.txtData.Text = mDetails
        frm.Text = "Joint calculation details"
    End Sub

End Class
