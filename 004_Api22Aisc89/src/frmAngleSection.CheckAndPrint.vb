Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

''' <summary>
''' frmAngleSection's layout and the members its code calls: inputs 0-2 D, B, t; 3-5 Lb, Lw, Lz;
''' 6 allowable stress factor; 7-10 P (+ compression), Mx, My (geometric axes), V. Units "UK": mm, kN,
''' kN-m, N/mm2; "US": in, kip, kip-in, ksi.
''' </summary>
Partial Friend Class frmAngleSection

    ''' <summary>
    ''' Runs a single-angle member check. The form builds its own controls, reads the angle sizes,
    ''' lengths, loads and a steel Fy, and recalculates whenever an input, grade, Fy or units
    ''' setting changes. Recalculate validates the inputs, converts them to kip, inch and ksi,
    ''' passes them to CAngleCodeCheck, then shows the results and a sketch. mIsLoading holds off
    ''' recalculation while the controls are built, and mUserSetFy decides whether Fy comes from the
    ''' typed value or the chosen grade. mA is Nothing whenever the latest inputs failed validation,
    ''' so printing is only possible after a check that succeeded.
    ''' </summary>
    Friend WithEvents mnuHelp As ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As ToolStripMenuItem
    Friend WithEvents mnuPrint As ToolStripMenuItem
    Friend WithEvents mnuPrintPreview As ToolStripMenuItem
    Friend WithEvents cmdViewCalcs As Button
    ''' <summary>
    ''' Starts at 1.0 so the check has a valid factor before index 6 is ever read; Recalculate
    ''' rejects zero or negative values.
    ''' </summary>
    Private mASF As Double = 1.0
    Private mV As Double
    ''' <summary>
    ''' True only while the constructor runs InitializeComponent, so that text set during layout
    ''' (such as the default allowable stress factor) does not start Recalculate before every
    ''' control exists.
    ''' </summary>
    Private mIsLoading As Boolean

    Public Sub New()
        MyBase.New()
        mIsLoading = True
        InitializeComponent()
        mIsLoading = False
    End Sub

    ''' <summary>
    ''' Sets the two code flags as opposites so exactly one design method is active, then reruns the
    ''' check with that method.
    ''' </summary>
    Public WriteOnly Property CheckToAISC_WSD() As Boolean
        Set(ByVal value As Boolean)
            mCodeCheckToAISC_WSD = value
            mCodeCheckToAISC_LRFD = Not value
            Recalculate()
        End Set
    End Property
    ''' <summary>
    ''' The comparison ignores case, so "us" or "Us" picks US units; any other string, including
    ''' empty, picks the UK option.
    ''' </summary>
    Public WriteOnly Property UnitsToUse() As String
        Set(ByVal value As String)
            If UCase(value) = "US" Then optUnits_1.Checked = True Else optUnits_0.Checked = True
        End Set
    End Property
    Public WriteOnly Property ASF() As Double
        Set(ByVal value As Double)
            ' Writes only the text box; mASF picks up the value when the index 6 text change is
            ' handled, not here.
            txtInput_6.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property Pax() As Double
        Set(ByVal value As Double)
            txtInput_7.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property Mxx() As Double
        Set(ByVal value As Double)
            txtInput_8.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property Myy() As Double
        Set(ByVal value As Double)
            txtInput_9.Text = CStr(value)
        End Set
    End Property
    Public WriteOnly Property Fv_() As Double
        Set(ByVal value As Double)
            txtInput_10.Text = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Creates a label 17 pixels high at the given place and adds it to the parent; labels created
    ''' with zero size still give their fields an instance.
    ''' </summary>
    Private Function L(ByVal parent As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer) As Label
        Dim lb As New Label With {.Text = text}
        lb.SetBounds(x, y, w, 17)
        parent.Controls.Add(lb)
        Return lb
    End Function

    Private Sub InitializeComponent()
        Dim menu As New MenuStrip
        Dim file As New ToolStripMenuItem("&File")
        Me.mnuPrint = New ToolStripMenuItem("&Print...") : Me.mnuPrintPreview = New ToolStripMenuItem("Print pre&view...")
        file.DropDownItems.AddRange(New ToolStripItem() {mnuPrint, mnuPrintPreview})
        Dim help As New ToolStripMenuItem("&Help")
        Me.mnuHelp = New ToolStripMenuItem("&Help") : Me.mnuHelpAbout = New ToolStripMenuItem("&About")
        help.DropDownItems.AddRange(New ToolStripItem() {mnuHelp, mnuHelpAbout})
        menu.Items.AddRange(New ToolStripItem() {file, help})

        Me.Frame1 = New GroupBox With {.Text = "Angle, material, lengths and loads"} : Me.Frame1.SetBounds(8, 30, 330, 420)
        Me.Frame3 = New GroupBox With {.Text = "Units"} : Me.Frame3.SetBounds(8, 16, 314, 44)
        Me.optUnits_0 = New RadioButton With {.Text = "mm, kN, kN-m, N/mm2", .Checked = True} : Me.optUnits_0.SetBounds(8, 16, 170, 20)
        Me.optUnits_1 = New RadioButton With {.Text = "in, kip, kip-in, ksi"} : Me.optUnits_1.SetBounds(180, 16, 130, 20)
        Me.Frame3.Controls.AddRange(New Control() {optUnits_0, optUnits_1})
        Me.Frame1.Controls.Add(Frame3)
        Me.lblGen_0 = L(Frame1, "Long leg D", 8, 70, 200) : Me.lblGen_1 = L(Frame1, "Short leg B", 8, 94, 200) : Me.lblGen_2 = L(Frame1, "Thickness t", 8, 118, 200)
        Me.lblGen_3 = L(Frame1, "Lb, unbraced length", 8, 142, 200) : Me.lblGen_4 = L(Frame1, "Lw, buckling length about w-w", 8, 166, 200)
        Me.lblGen_5 = L(Frame1, "Lz, buckling length about z-z", 8, 190, 200) : Me.lblGen_6 = L(Frame1, "Allowable stress factor", 8, 214, 200)
        Me._lblGen_7 = L(Frame1, "Axial load P (+ compression)", 8, 238, 200) : Me._lblGen_8 = L(Frame1, "Moment Mx (about x-x)", 8, 262, 200)
        Me._lblGen_9 = L(Frame1, "Moment My (about y-y)", 8, 286, 200) : Me.lblGeneral_0 = L(Frame1, "Shear V", 8, 310, 200)
        Dim boxes() As TextBox = {New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox, New TextBox}
        Me.txtInput_0 = boxes(0) : Me.txtInput_1 = boxes(1) : Me.txtInput_2 = boxes(2) : Me.txtInput_3 = boxes(3) : Me.txtInput_4 = boxes(4) : Me.txtInput_5 = boxes(5)
        Me.txtInput_6 = boxes(6) : Me.txtInput_7 = boxes(7) : Me.txtInput_8 = boxes(8) : Me.txtInput_9 = boxes(9) : Me.txtInput_10 = boxes(10)
        For i As Integer = 0 To 10
            boxes(i).SetBounds(214, 68 + 24 * i, 80, 20) : boxes(i).TextAlign = HorizontalAlignment.Right
            Me.Frame1.Controls.Add(boxes(i))
        Next
        Me.lblGeneral_1 = L(Frame1, "Steel grade (BS 4360)", 8, 338, 140)
        Me.lstGrade = New ListBox : Me.lstGrade.SetBounds(8, 356, 70, 56) : Me.Frame1.Controls.Add(lstGrade)
        Me.lblGrade = L(Frame1, "", 86, 356, 60)
        Me.lblSetFy = L(Frame1, "or user Fy", 150, 338, 80)
        Me.txtFy = New TextBox : Me.txtFy.SetBounds(234, 336, 60, 20) : Me.Frame1.Controls.Add(txtFy)
        Me.lblShowFy = L(Frame1, "", 150, 362, 170)
        Me._lblGeneral_2 = L(Frame1, "", 0, 0, 0) : Me._lblGeneral_3 = L(Frame1, "", 0, 0, 0) : Me.lblGeneral_4 = L(Frame1, "", 0, 0, 0)
        Me._lblGeneral_5 = L(Frame1, "", 0, 0, 0) : Me.lblGeneral_6 = L(Frame1, "", 0, 0, 0) : Me._lblGeneral_7 = L(Frame1, "", 0, 0, 0)
        Me.Label1 = L(Frame1, "", 0, 0, 0) : Me.Label2 = L(Frame1, "", 0, 0, 0) : Me.Label3 = L(Frame1, "", 0, 0, 0)
        Me.Label4 = L(Frame1, "", 0, 0, 0) : Me.Label5 = L(Frame1, "", 0, 0, 0) : Me.lblLine1 = L(Frame1, "", 0, 0, 0)

        Me.picSection = New PictureBox With {.BorderStyle = BorderStyle.FixedSingle} : Me.picSection.SetBounds(8, 456, 150, 150)
        Me.lblSection = L(Me, "", 166, 456, 172)
        Me.cmdViewCalcs = New Button With {.Text = "View calculations"} : Me.cmdViewCalcs.SetBounds(166, 480, 140, 24)
        Me.lblError = L(Me, "", 166, 510, 172) : Me.lblError.Height = 60
        Me.Controls.AddRange(New Control() {Frame1, picSection, cmdViewCalcs})

        ' results: section (11-27), stresses (31-47), spare (49-59)
        Me._lblGeneral_8 = L(Me, "Section", 346, 30, 300) : Me._lblGeneral_9 = L(Me, "Stresses and allowables", 346, 210, 300) : Me._lblGeneral_10 = L(Me, "", 0, 0, 0)
        Dim outs As New Dictionary(Of Integer, Label)
        For Each i As Integer In New Integer() {11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27}
            outs(i) = L(Me, "", 346 + 160 * ((i - 11) Mod 2), 48 + 18 * ((i - 11) \ 2), 158)
        Next
        For Each i As Integer In New Integer() {31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47}
            outs(i) = L(Me, "", 346 + 160 * ((i - 31) Mod 2), 228 + 18 * ((i - 31) \ 2), 158)
        Next
        For Each i As Integer In New Integer() {49, 51, 52, 53, 54, 55, 56, 57, 59}
            outs(i) = L(Me, "", 346, 400, 0)
        Next
        Me.lblOut_11 = outs(11) : Me.lblOut_12 = outs(12) : Me.lblOut_13 = outs(13) : Me.lblOut_14 = outs(14) : Me.lblOut_15 = outs(15) : Me.lblOut_16 = outs(16)
        Me.lblOut_17 = outs(17) : Me.lblOut_18 = outs(18) : Me.lblOut_19 = outs(19) : Me.lblOut_20 = outs(20) : Me.lblOut_21 = outs(21) : Me.lblOut_22 = outs(22)
        Me.lblOut_23 = outs(23) : Me.lblOut_24 = outs(24) : Me.lblOut_25 = outs(25) : Me.lblOut_26 = outs(26) : Me.lblOut_27 = outs(27)
        Me.lblOut_31 = outs(31) : Me.lblOut_32 = outs(32) : Me.lblOut_33 = outs(33) : Me.lblOut_34 = outs(34) : Me.lblOut_35 = outs(35) : Me.lblOut_36 = outs(36)
        Me.lblOut_37 = outs(37) : Me.lblOut_38 = outs(38) : Me.lblOut_39 = outs(39) : Me.lblOut_40 = outs(40) : Me.lblOut_41 = outs(41) : Me.lblOut_42 = outs(42)
        Me.lblOut_43 = outs(43) : Me.lblOut_44 = outs(44) : Me.lblOut_45 = outs(45) : Me.lblOut_46 = outs(46) : Me.lblOut_47 = outs(47)
        Me.lblOut_49 = outs(49) : Me.lblOut_51 = outs(51) : Me.lblOut_52 = outs(52) : Me.lblOut_53 = outs(53) : Me.lblOut_54 = outs(54)
        Me.lblOut_55 = outs(55) : Me.lblOut_56 = outs(56) : Me.lblOut_57 = outs(57) : Me.lblOut_59 = outs(59)
        Me.lblGeneral_14 = L(Me, "Result", 346, 396, 100)
        Me.lblResults_0 = L(Me, "", 346, 414, 300)
        ' pass/fail: 11 axial, 12 bending, 21 shear, 22 interaction, 0 overall
        Me.lblPassFail_11 = L(Me, "", 346, 436, 60) : Me.lblPassFail_12 = L(Me, "", 410, 436, 60) : Me.lblPassFail_21 = L(Me, "", 474, 436, 60)
        Me.lblPassFail_22 = L(Me, "", 538, 436, 60) : Me.lblPassFail_0 = L(Me, "", 602, 436, 60)
        Me._lblGeneral_12 = L(Me, "axial      bending    shear      combined   member", 346, 456, 320) : Me._lblGeneral_13 = L(Me, "", 0, 0, 0)
        Me.Controls.Add(menu)
        Me.MainMenuStrip = menu
        Me.ClientSize = New Size(680, 616)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.Text = "Single angle check"
        txtInput_6.Text = "1.0"
    End Sub

    Private Sub frmAngleSection_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        mAppName = My.Application.Info.ProductName
        mAppVersion = My.Application.Info.Version.ToString
        mAppVersionDate = My.Application.Info.Description
        ' Copies application details and the registered user into fields that the shared form code
        ' uses, for example on the calculation sheet.
        mRegisteredUser = frmMain.RegisteredUser
        Dim sy As New cSteelYield
        sy.LoadListBoxBS4360(lstGrade)
        ' An empty units value becomes UK, which matches the default radio button.
        If mUnits = "" Then mUnits = "UK"
        ' Selecting the first grade raises SelectedIndexChanged, which sets mGrade and runs the
        ' first Recalculate; this is skipped when the user has already typed an Fy.
        If lstGrade.Items.Count > 0 And txtFy.Text = "" Then lstGrade.SelectedIndex = 0
    End Sub

    Private Sub lstGrade_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstGrade.SelectedIndexChanged
        ' ClearSelected in txtFy_TextChanged sets the index to -1, and this exit stops that change
        ' from switching back to the grade's Fy.
        If lstGrade.SelectedIndex < 0 Then Exit Sub
        mGrade = lstGrade.Text
        mUserSetFy = False
        lblGrade.Text = mGrade
        Recalculate()
    End Sub

    Private Sub txtFy_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtFy.Enter
        Got_focus_txt(txtFy)
    End Sub
    Private Sub txtFy_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtFy.Leave
        Lost_focus_txt(txtFy)
    End Sub
    Private Sub txtFy_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFy.TextChanged
        ' Val reads a blank or non-numeric entry as 0, so clearing the box or typing text is
        ' ignored and the current Fy source stays as it was.
        If Val(txtFy.Text) <= 0 Then Exit Sub
        mUserSetFy = True
        lstGrade.ClearSelected()
        lblGrade.Text = "n.a."
        Recalculate()
    End Sub

    ''' <summary>
    ''' Indexes 0 to 2 are not stored here, because Recalculate reads D, B and t straight from their
    ''' text boxes; every index still triggers a recheck.
    ''' </summary>
    Private Sub txtInput_TextChanged(ByVal index As Integer)
        Select Case index
            Case 3 : mLb = Val(txtInput_3.Text)
            Case 4 : mLu = Val(txtInput_4.Text)
            Case 5 : mLv = Val(txtInput_5.Text)
            Case 6 : mASF = Val(txtInput_6.Text)
            Case 7 : mPax = Val(txtInput_7.Text)
            Case 8 : mMx = Val(txtInput_8.Text)
            Case 9 : mMy = Val(txtInput_9.Text)
            Case 10 : mFv = Val(txtInput_10.Text)
        End Select
        Recalculate()
    End Sub

    ''' <summary>
    ''' Changing the option raises this for both buttons, once unchecking and once checking, but
    ''' only the checked one sets mUnits.
    ''' </summary>
    Private Sub optUnits_CheckedChanged(ByVal index As Integer)
        If index = 0 And optUnits_0.Checked Then mUnits = "UK"
        If index = 1 And optUnits_1.Checked Then mUnits = "US"
        Recalculate()
    End Sub

    ''' <summary>Builds the angle from the inputs and runs the check; shows the first input fault instead.</summary>
    Private Sub Recalculate()
        ' mIsLoading also blocks calls made during construction.
        If mIsLoading Then Exit Sub
        Dim D As Double = Val(txtInput_0.Text), B As Double = Val(txtInput_1.Text), t As Double = Val(txtInput_2.Text)
        If mUnits = "" Then mUnits = "UK"
        Dim isUK As Boolean = (mUnits = "UK")
        ' A typed Fy is used as entered, in the current units. A grade's Fy is looked up with the
        ' thickness in mm (inches times 25.4), treated as N/mm2, and divided by 6.894757 for ksi;
        ' for example, 275 N/mm2 becomes 39.89 ksi.
        If mUserSetFy Then
            mFy = Val(txtFy.Text)
        Else
            Dim sy As New cSteelYield
            sy.Grade = mGrade
            sy.thickness = If(isUK, t, t * 25.4)
            mFy = sy.FyByMaterialCode("BS4360") / If(isUK, 1.0, 6.894757)
        End If
        lblShowFy.Text = "Fy = " & Format(mFy, "0.0") & If(isUK, " N/mm2", " ksi")
        ' Clearing mA before validation means any input fault leaves no result, so PrintOutputNET
        ' refuses to print stale figures.
        mA = Nothing
        ' The checks run in order and only the first fault is shown; B may equal D, but t must be
        ' strictly less than B.
        If D <= 0 Or B <= 0 Or t <= 0 Then DisplayError("Enter the legs D, B and the thickness t.") : Exit Sub
        If B > D Then DisplayError("The short leg B is longer than D.") : Exit Sub
        If t >= B Then DisplayError("The thickness must be less than the legs.") : Exit Sub
        If mLb <= 0 Or mLu <= 0 Or mLv <= 0 Then DisplayError("Enter the lengths Lb, Lw and Lz.") : Exit Sub
        If mFy <= 0 Then DisplayError("Fy is zero: choose a grade or enter Fy.") : Exit Sub
        If mASF <= 0 Then DisplayError("The allowable stress factor must be greater than 0.") : Exit Sub
        DisplayError("CLEAR")

        ' mS keeps the section in the entered units for display, while sIn below holds the same
        ' angle in inches for the code check.
        mS = New cSectionAngle
        mS.SetDimensions(D, B, t)
        ' the check in kip, inch, ksi
        Dim f As Double = If(isUK, 1 / 25.4, 1.0), kf As Double = If(isUK, 1 / 4.448222, 1.0)
        Dim sIn As New cSectionAngle
        sIn.SetDimensions(D * f, B * f, t * f)
        mA = New CAngleCodeCheck
        mA.IsLRFD = mCodeCheckToAISC_LRFD
        mA.ASF = mASF
        ' Converts kN-m to kip-in: 1000 / 4.448222 / 25.4 is about 8.851, so 10 kN-m becomes 88.51
        ' kip-in. Lengths use 1/25.4 and forces 1/4.448222.
        Dim mf As Double = If(isUK, 1000 / 4.448222 / 25.4, 1.0)
        mA.Calculate(sIn, mFy / If(isUK, 6.894757, 1.0), mPax * kf, mMx * mf, mMy * mf, mFv * kf, mLb * f, mLu * f, mLv * f)
        ' Muu and Mvv come back in kip-in, so dividing by mf returns them to kN-m for display; in
        ' US units mf is 1 and they stay unchanged.
        mA.Muu /= mf : mA.Mvv /= mf
        ShowResults(isUK)
        DrawSection()
    End Sub

    ''' <summary>
    ''' Section properties are shown in the entered units from mS. Stresses from mA are in ksi and
    ''' are multiplied by sf (6.894757 for UK) to give N/mm2. Ratios are shown as computed.
    ''' </summary>
    Private Sub ShowResults(ByVal isUK As Boolean)
        Dim su As String = If(isUK, " N/mm2", " ksi"), sf As Double = If(isUK, 6.894757, 1.0)
        Dim u As String = If(isUK, " mm", " in")
        lblSection.Text = mS.ID
        lblOut_11.Text = "A = " & Format(mS.Area, "0.00") & u & "2"
        lblOut_12.Text = "Iw = " & Format(mS.Iuu, "0.000E+00") : lblOut_13.Text = "Iz = " & Format(mS.Ivv, "0.000E+00")
        lblOut_14.Text = "rw = " & Format(mS.ruu, "0.00") & u : lblOut_15.Text = "rz = " & Format(mS.rvv, "0.00") & u
        lblOut_16.Text = "theta = " & Format(mS.theta * 180 / Math.PI, "0.00") & " deg"
        lblOut_17.Text = "Lw/rw = " & Format(mLu / mS.ruu, "0.0") : lblOut_18.Text = "Lz/rz = " & Format(mLv / mS.rvv, "0.0")
        lblOut_19.Text = "b/t = " & Format(mS.Depth / mS.thickness, "0.00")
        lblOut_20.Text = "Sw1 = " & Format(mS.Zuu1, "0.000E+00") : lblOut_21.Text = "Sw2 = " & Format(mS.Zuu2, "0.000E+00")
        lblOut_22.Text = "Sw3 = " & Format(mS.Zuu3, "0.000E+00") : lblOut_23.Text = "Sz1 = " & Format(mS.Zvv1, "0.000E+00")
        lblOut_24.Text = "Sz2 = " & Format(mS.Zvv2, "0.000E+00") : lblOut_25.Text = "Sz3 = " & Format(mS.Zvv3, "0.000E+00")
        lblOut_26.Text = "Mw = " & Format(mA.Muu, "0.00") : lblOut_27.Text = "Mz = " & Format(mA.Mvv, "0.00")
        lblOut_31.Text = "fa = " & Format(mA.fa_ * sf, "0.00") & su : lblOut_32.Text = "Q = " & Format(mA.Q, "0.000")
        lblOut_33.Text = "Fa = " & Format(mA.Fa * sf, "0.00") & su : lblOut_34.Text = "fa/Fa = " & Format(mA.AxialRatio, "0.000")
        lblOut_35.Text = "F'ew = " & Format(mA.Fewp * sf, "0.0") & su : lblOut_36.Text = "F'ez = " & Format(mA.Fezp * sf, "0.0") & su
        lblOut_37.Text = "Fob = " & Format(mA.Fob * sf, "0.0") & su : lblOut_38.Text = "Fbw = " & Format(mA.Fbw * sf, "0.00") & su
        lblOut_39.Text = "Fbz = " & Format(mA.Fbz * sf, "0.00") & su : lblOut_40.Text = "fbw = " & Format(mA.fbw_ * sf, "0.00") & su
        lblOut_41.Text = "fbz = " & Format(mA.fbz_ * sf, "0.00") & su : lblOut_42.Text = "fbw/Fbw = " & Format(mA.fbw_ / mA.Fbw, "0.000")
        lblOut_43.Text = "fbz/Fbz = " & Format(mA.fbz_ / mA.Fbz, "0.000") : lblOut_44.Text = "fv = " & Format(mA.fv * sf, "0.00") & su
        lblOut_45.Text = "Fv = " & Format(mA.Fv_ * sf, "0.00") & su : lblOut_46.Text = "fv/Fv = " & Format(mA.ShearRatio, "0.000")
        lblOut_47.Text = "Interaction = " & Format(mA.Interaction, "0.000")
        lblResults_0.Text = "Interaction " & mA.InteractionFormula & " = " & Format(mA.Interaction, "0.000")
        PassFail(lblPassFail_11, mA.AxialRatio) : PassFail(lblPassFail_12, mA.BendingRatio) : PassFail(lblPassFail_21, mA.ShearRatio)
        PassFail(lblPassFail_22, mA.Interaction)
        ' The member result is the largest of the four ratios; for example, with axial 0.8,
        ' bending 0.6, shear 0.3 and interaction 1.05 the member fails even though three ratios
        ' pass.
        PassFail(lblPassFail_0, Math.Max(Math.Max(mA.Interaction, mA.ShearRatio), Math.Max(mA.AxialRatio, mA.BendingRatio)))
    End Sub

    Private Sub PassFail(ByVal lb As Label, ByVal r As Double)
        ' A ratio of exactly 1 passes. A NaN ratio fails, because the comparison is false.
        lb.Text = If(r <= 1, "PASS", "FAIL")
        lb.BackColor = If(r <= 1, Color.LightGreen, Color.Red)
    End Sub

    Private Sub DrawSection()
        Dim bmp As New Bitmap(150, 150)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            ' Scales the long leg to 120 pixels. For D 150, B 90 and t 10 the scale is 0.8, giving
            ' legs of 120 and 72 pixels and a thickness of 8 pixels; the thickness is kept at 1
            ' pixel or more so thin legs stay visible.
            Dim sc As Single = CSng(120 / mS.Depth)
            ' (15, 135) is the heel at the lower left; the long leg is drawn upward and the short
            ' leg to the right.
            Dim x0 As Single = 15, y0 As Single = 135
            Dim D As Single = CSng(mS.Depth) * sc, B As Single = CSng(mS.Breadth) * sc, t As Single = Math.Max(CSng(mS.thickness) * sc, 1)
            g.FillRectangle(Brushes.SteelBlue, x0, y0 - D, t, D)
            g.FillRectangle(Brushes.SteelBlue, x0, y0 - t, B, t)
            ' Marks 1, 2 and 3 label the long-leg tip, the short-leg tip and the heel.
            g.DrawString("1", Me.Font, Brushes.Black, x0 + t, y0 - D)
            g.DrawString("2", Me.Font, Brushes.Black, x0 + B - 8, y0 - t - 14)
            g.DrawString("3", Me.Font, Brushes.Black, x0 - 12, y0 - 6)
        End Using
        picSection.Image = bmp
    End Sub

    Private Sub PrintOutputNET(ByVal IsPreview As Boolean)
        ' mA is Nothing after construction and after any failed validation.
        If mA Is Nothing Then MsgBox("There is no result to print.", MsgBoxStyle.Exclamation, Me.Text) : Exit Sub
        ' Printing goes ahead only when AskCalcSheetData returns True.
        If Not AskCalcSheetData() Then Exit Sub
        Dim doc As New PrintDocument
        ' Margins are in hundredths of an inch, leaving a wider left margin.
        doc.DefaultPageSettings.Margins = New Margins(40, 10, 15, 10)
        ' PrintCommonNET draws the pages; both preview and print use this document.
        AddHandler doc.PrintPage, AddressOf PrintCommonNET
        If IsPreview Then
            Using dlg As New PrintPreviewDialog
                dlg.Document = doc
                dlg.WindowState = FormWindowState.Maximized
                dlg.ShowDialog()
            End Using
        Else
            Using dlg As New PrintDialog
                dlg.Document = doc
                If dlg.ShowDialog() = DialogResult.OK Then doc.Print()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' y is passed ByRef and moves down one line height for each line drawn, so the caller
    ''' continues below the block. Stresses are multiplied by sf for the chosen units.
    ''' </summary>
    Private Sub PrintResultLines(ByRef y As Single, ByVal e As PrintPageEventArgs, ByVal title As String, ByVal sf As Double, ByVal su As String)
        Dim f As New Font("Courier New", 10, FontStyle.Regular), fb As New Font("Courier New", 10, FontStyle.Bold)
        Dim h As Single = f.GetHeight(e.Graphics), x As Single = e.MarginBounds.X
        e.Graphics.DrawString(title, fb, Brushes.Black, x, y) : y += h
        For Each s As String In New String() { _
            "Q = " & Format(mA.Q, "0.000") & "   KL/r = " & Format(mA.KLr, "0.0"), _
            "fa  = " & Format(mA.fa_ * sf, "0.00") & "   Fa  = " & Format(mA.Fa * sf, "0.00") & su & "   fa/Fa = " & Format(mA.AxialRatio, "0.000"), _
            "Fob = " & Format(mA.Fob * sf, "0.0") & su, _
            "fbw = " & Format(mA.fbw_ * sf, "0.00") & "   Fbw = " & Format(mA.Fbw * sf, "0.00") & su, _
            "fbz = " & Format(mA.fbz_ * sf, "0.00") & "   Fbz = " & Format(mA.Fbz * sf, "0.00") & su, _
            "fv  = " & Format(mA.fv * sf, "0.00") & "   Fv  = " & Format(mA.Fv_ * sf, "0.00") & su & "   fv/Fv = " & Format(mA.ShearRatio, "0.000"), _
            "Interaction " & mA.InteractionFormula & " = " & Format(mA.Interaction, "0.000") & "   " & lblPassFail_0.Text}
            ' The last line adds the overall PASS or FAIL label text, so the printout matches the
            ' verdict on screen.
            e.Graphics.DrawString(s, f, Brushes.Black, x, y) : y += h
        Next
    End Sub

    Private Sub PrintOutput_WSD(ByRef y As Single, ByVal e As PrintPageEventArgs)
        ' MPa is the same unit as N/mm2, so the factor 6.894757 matches the one ShowResults uses.
        PrintResultLines(y, e, "Allowable stresses (ASD 1989), allowable stress factor " & mASF, If(mUnits = "UK", 6.894757, 1.0), If(mUnits = "UK", " MPa", " ksi"))
    End Sub

    Private Sub PrintOutput_LRFD(ByRef y As Single, ByVal e As PrintPageEventArgs)
        PrintResultLines(y, e, "Design strengths (LRFD 2000), phi included", If(mUnits = "UK", 6.894757, 1.0), If(mUnits = "UK", " MPa", " ksi"))
    End Sub

End Class
