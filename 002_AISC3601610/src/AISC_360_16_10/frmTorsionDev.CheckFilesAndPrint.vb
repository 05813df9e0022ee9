Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Drawing.Printing

Namespace AISC_360_16_10
Partial Public Class frmTorsionDev

    ''' <summary>
    ''' Set by each RunCheck to the solver built for the current section, load case, span and
    ''' torque. The rows of the check then read its stresses and rotations at each z.
    ''' </summary>
    Private mDG As cTorsionDG9
    ''' <summary>
    ''' Run2D sets this to the beam form it opens. Run2DAnalysisCheck reads results from it only
    ''' while that form has not been disposed.
    ''' </summary>
    Private mFrm2D As frmSpanAnalysis
    ''' <summary>
    ''' The index of the next line of mCalcDetails to print. It is kept between PrintPage calls so
    ''' each page carries on where the last one stopped, and 0 marks the first page, which gets the
    ''' full header.
    ''' </summary>
    Private mPrintLine As Integer

#Region "Properties frmUserSection sets"

    ''' <summary>
    ''' The setter stores the section before GetFy runs, because GetFy reads the plate thicknesses
    ''' from mS. Fy therefore matches the new section before the labels are redrawn.
    ''' </summary>
    Public Property SectionObject As cSectionProperties
        Get
            Return mS
        End Get
        Set(value As cSectionProperties)
            mS = value
            GetFy()
            DisplaySectionData()
        End Set
    End Property

    Public WriteOnly Property UserSectionCancelled As Boolean
        Set(value As Boolean)
            mUserSectionCancelled = value
        End Set
    End Property

    ' the factors frmAISC360_phi_omega writes back (used by RunCheck when non-standard)
    Public WriteOnly Property PhiAISC_t As Single
        Set(value As Single)
            mPhi_t = value
        End Set
    End Property
    Public WriteOnly Property PhiAISC_c As Single
        Set(value As Single)
            mPhi_c = value
        End Set
    End Property
    Public WriteOnly Property PhiAISC_b As Single
        Set(value As Single)
            mPhi_b = value
        End Set
    End Property
    Public WriteOnly Property PhiAISC_v As Single
        Set(value As Single)
            mPhi_v = value
        End Set
    End Property
    Public WriteOnly Property Omega_t As Single
        Set(value As Single)
            mOmega_t = value
        End Set
    End Property
    Public WriteOnly Property Omega_c As Single
        Set(value As Single)
            mOmega_c = value
        End Set
    End Property
    Public WriteOnly Property Omega_b As Single
        Set(value As Single)
            mOmega_b = value
        End Set
    End Property
    Public WriteOnly Property Omega_v As Single
        Set(value As Single)
            mOmega_v = value
        End Set
    End Property
    ''' <summary>
    ''' The flag goes only to the current method, so a value written under LRFD marks the phi
    ''' factors and leaves the Omega flag unchanged. The screen is then refreshed to show or hide
    ''' the "changed" label.
    ''' </summary>
    Public WriteOnly Property PhiOmegaNonStandard As Boolean
        Set(value As Boolean)
            If mDesignMethod = "LRFD" Then mPhiNonstandard = value Else mOmegaNonstandard = value
            SetScreenForDesignMethod()
        End Set
    End Property

#End Region

#Region "Screen"

    ''' <summary>Fy of the chosen grade for the section's thickest plate, in ksi (US) or MPa; a typed Fy is kept.</summary>
    Private Sub GetFy()
        ' Without a section there is no plate thickness to look Fy up by.
        If mIsUserFy Or mS Is Nothing Then Exit Sub
        Dim objSteel As New cSteelYield
        ' The thickest of the two flanges and the web governs, and the grade tables are given the
        ' thickness in mm. For example, a 0.75 in flange on an inch section becomes 19.05 mm.
        Dim t As Double = Math.Max(Math.Max(mS.Tflange1, mS.Tflange2), mS.tweb)
        If mS.Units = "inch" Then t = t * 25.4
        ' A metric screen asks for "UK" output units, so the returned Fy matches the units the
        ' label shows.
        objSteel.OutputUnits = If(mLoadUnits = "US", "US", "UK")
        objSteel.Grade = mGrade
        objSteel.thickness = t
        ' mSteelThicknessCode is set by the steel code list. "US" and any other value fall through
        ' to the AISC table.
        Select Case mSteelThicknessCode
            Case "EN" : mFy = objSteel.FyByMaterialCode("EN10025")
            Case "BS" : mFy = objSteel.FyByMaterialCode("BS5950_2000")
            Case Else : mFy = objSteel.FyByMaterialCode("AISC")
        End Select
        lbl_Fy.Text = mFy.ToString("0.0")
    End Sub

    ''' <summary>Section properties in the screen's units (inch or mm) and the DG9 warping properties.</summary>
    Private Sub DisplaySectionData()
        If mS Is Nothing Then Exit Sub
        ' The unit conversion below is applied to the result of CopySection rather than to mS,
        ' which RunCheck later converts to inches on its own copy.
        Dim s As cSectionProperties = mS.CopySection()
        If mLoadUnits = "US" Then s.ConvertUnits("mm_in") Else s.ConvertUnits("in_mm")
        lblsection.Text = mS.ID
        Lbl_sec_data_19.Text = s.Shape & "  (" & s.Units & ")"
        Dim v As Double() = {s.Depth, s.Bflange1, s.Tflange1, s.tweb, s.Area, s.Ixx, s.Iyy, s.Zxx, s.Zyy, s.Jtorsion, s.Iwarping, s.rxx, s.ryy}
        Dim lbls As Label() = {Lbl_sec_data_0, Lbl_sec_data_1, Lbl_sec_data_2, Lbl_sec_data_3, Lbl_sec_data_4, Lbl_sec_data_5, Lbl_sec_data_6, Lbl_sec_data_7, Lbl_sec_data_8, Lbl_sec_data_9, Lbl_sec_data_10, Lbl_sec_data_11, Lbl_sec_data_12}
        ' v and lbls are parallel arrays. Index i pairs the i-th property with the i-th label, so
        ' both must keep 13 entries in the same order.
        For i As Integer = 0 To 12
            ' Values of 10000 and above switch to scientific notation. For example, 12345.6 shows
            ' as 1.235E+04 and 123.4567 shows as 123.457.
            lbls(i).Text = If(v(i) >= 10000, Format(v(i), "0.000E+00"), Format(v(i), "0.000"))
        Next
        lblWn2.Text = "" : lblSw2.Text = "" : lblSw3.Text = "" : lblEo.Text = ""
        If s.Shape <> "I" And s.Shape <> "[" Then Exit Sub
        Dim dg As New cTorsionDG9 With {.Section = s}
        ' The DG9 torsion properties are worked out only when J and Cw are both positive.
        If s.Jtorsion <= 0 Or s.Iwarping <= 0 Then Exit Sub
        dg.SectionTorsionProperties()
        lblWn2.Text = Format(dg.Wno, "0.000")
        lblSw2.Text = Format(dg.Sw, "0.000")
        lblSw3.Text = Format(dg.SwWeb, "0.000")
        lblEo.Text = Format(dg.e0, "0.000")
    End Sub

    ''' <summary>Factors from the screen's units to kip, inch and ksi (stresses back by mcvF).</summary>
    Private Sub GetInputLoadFactors()
        Dim cs As New cCodeUnitConvert
        If mLoadUnits = "US" Then
            ' In US units, lengths in ft and moments in kip-ft are multiplied by 12 to give inches
            ' and kip-in. Forces and stresses are already in kip and ksi, so their factors are 1.
            mcvL = 12 : mcvM = 12 : mcvP = 1 : mcvF = 1 : mcvA = 1
        Else
            mcvL = cs.metre_inch : mcvM = cs.kNm_kipin : mcvP = cs.kN_kip : mcvF = cs.ksi_MPa : mcvA = cs.mm2_inch2
        End If
    End Sub

    Private Sub SetScreenForUnits()
        ' The factors are refreshed first so a later check uses the units just chosen.
        GetInputLoadFactors()
        Dim us As Boolean = mLoadUnits = "US"
        lblTorque.Text = "T  torque (" & If(us, "kip-ft", "kNm") & ")"
        lbl_L.Text = "L  span (" & If(us, "ft", "m") & ")"
        _lblGeneral_4.Text = If(us, "ft", "m")
        _lblGeneral_1.Text = If(us, "ksi", "MPa")
        Column1.HeaderText = "z (" & If(us, "ft", "m") & ")"
        Column2.HeaderText = "Mx (" & If(us, "kip-ft", "kNm") & ")"
        Column3.HeaderText = "Vy (" & If(us, "kip", "kN") & ")"
        ' Fy is fetched again because the grade tables return ksi or MPa according to the units.
        GetFy()
    End Sub

    Private Sub SetScreenForDesignMethod()
        Dim lrfd As Boolean = mDesignMethod = "LRFD"
        mnuFactors.Text = "Set " & If(lrfd, mchrPhi, mchrOmega)
        lblPhiNonstandard.Text = If(lrfd, mchrPhi, mchrOmega) & " changed"
        lblPhiNonstandard.Visible = If(lrfd, mPhiNonstandard, mOmegaNonstandard)
    End Sub

    ''' <summary>
    ''' The index identifies the text box that changed. Val gives 0 for text that holds no number.
    ''' </summary>
    Private Sub InputTextChanged(ByVal index As Integer)
        Select Case index
            Case 0 : mCb = Val(txtInput_0.Text)
            Case 1 : mTorque = Val(txtTorque.Text)
            Case 2 : mAlphaL = Val(txtAlphaL.Text)
            Case 3 : mLb = Val(txt_Lb_LTB.Text)
            Case 4 : mSpanTorsion = Val(txtSpan.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Choosing a file from the most-recently-used list reads it the same way as the Open menu.
    ''' </summary>
    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        FileRead(file_name)
    End Sub

#End Region

#Region "DG9 check"

    ''' <summary>The grid's check points (z, Mx, Vy in the screen's units), blank rows left out.</summary>
    Private Sub SaveCheckPointsCollection()
        ' A new collection is made on each call, so points from an earlier call are dropped.
        mcolCheckPoints = New Collection
        For r As Integer = 0 To dgvFlexPoints.Rows.Count - 1
            ' A row counts only when its z cell is filled. A blank Mx or Vy reads as 0 through
            ' Val.
            If Not dgvFlexPoints.Rows(r).IsNewRow AndAlso General1.DGV_GetCellContents(dgvFlexPoints, r, 0) <> "" Then
                mcolCheckPoints.Add(New Double() {Val(General1.DGV_GetCellContents(dgvFlexPoints, r, 0)), Val(General1.DGV_GetCellContents(dgvFlexPoints, r, 1)), Val(General1.DGV_GetCellContents(dgvFlexPoints, r, 2))})
            End If
        Next
    End Sub

    ''' <summary>
    ''' DG9 on the section for the chosen case: at each check point the warping normal stress plus
    ''' the bending stress against the chapter F strength, and the flange and web shears (pure
    ''' torsion + warping + bending) against 0.6Fy, with the ratios, the ten highest and the details.
    ''' </summary>
    Private Sub RunCheck()
        ' All outputs are cleared first, so a check that stops early leaves no results from the
        ' previous run.
        lstErrors.Items.Clear()
        lstWarnings.Items.Clear()
        dgvResults.Rows.Clear()
        dgvTop10.Rows.Clear()
        If mS Is Nothing Then lstErrors.Items.Add("No section") : Exit Sub
        GetInputLoadFactors()
        Dim s As cSectionProperties = mS.CopySection()
        ' The solver and the code check both work in kip, inch and ksi, so the copy is converted
        ' to inches.
        s.ConvertUnits("mm_in")
        ' The span and torque are scaled from screen units. For example, in US units a span of 20
        ' ft becomes 240 in and a torque of 5 kip-ft becomes 60 kip-in. Alpha is read straight
        ' from the text box.
        mDG = New cTorsionDG9 With {.Section = s, .LoadCase = mLoadCase, .L = mSpanTorsion * mcvL, .Torque = mTorque * mcvM, .Alpha = Val(txtAlphaL.Text)}
        ' When Solve returns False, its messages are listed and nothing further is computed.
        If Not mDG.Solve() Then
            For Each m As String In mDG.Errors : lstErrors.Items.Add(m) : Next
            Exit Sub
        End If
        mCC = New cAISC2016
        With mCC
            .DesignBasis_LRFDorASD = mDesignMethod
            .Section = s
            ' mFy is in screen units, so dividing by mcvF gives ksi. For example, 345 MPa becomes
            ' about 50 ksi.
            .Fy = mFy / mcvF
            ' The single Lb input serves as the unbraced length and as both column lengths.
            .Lb = mLb * mcvL : .Lcolx = mLb * mcvL : .Lcoly = mLb * mcvL
            .Cb = mCb
            ' The user's factors are passed only when they have been changed. Otherwise the
            ' factors that cAISC2016 holds are left as they are.
            If mPhiNonstandard Then .PhiAISC_b = mPhi_b : .PhiAISC_v = mPhi_v
            If mOmegaNonstandard Then .Omega_b = mOmega_b : .Omega_v = mOmega_v
            .Codecheck()
        End With
        ' The code check is kept so that other handlers can show its data.
        mCrun = mCC
        If mCC.Errors.Count > 0 Then
            For Each m As String In mCC.Errors : lstErrors.Items.Add(m) : Next
            Exit Sub
        End If

        ' the check points, in kip, inch
        Dim pts As New List(Of Double())
        If mUseCheckPointsTable Then
            SaveCheckPointsCollection()
            For Each p As Double() In mcolCheckPoints
                pts.Add(New Double() {p(0) * mcvL, p(1) * mcvM, p(2) * mcvP})
            Next
            ' An empty table gives 21 evenly spaced points with zero moment and shear, so torsion
            ' alone is checked. For example, L = 240 gives z = 0, 12, and so on up to 240.
            If pts.Count = 0 Then
                For i As Integer = 0 To 20
                    pts.Add(New Double() {mDG.L * i / 20, 0, 0})
                Next
            End If
        ElseIf mAnalysisArray IsNot Nothing Then
            For i As Integer = 0 To mAnalysisArray.GetUpperBound(0)
                pts.Add(New Double() {mAnalysisArray(i, 0) * mcvL, mAnalysisArray(i, 1) * mcvM, mAnalysisArray(i, 2) * mcvP})
            Next
        End If

        Dim fy As Double = mCC.Fy
        ' The applied bending stress below is also divided by Zxx, so the ratio sbend / fbn
        ' reduces to |Mx| / Mcx.
        Dim fbn As Double = mCC.Mcx / s.Zxx                 'bending strength as a stress (F2, Lb, Cb)
        Dim fwn As Double = mCC.phi_b * fy                  'warping normal stress limit
        Dim fvn As Double = mCC.phi_v * 0.6 * fy
        Dim h As Double = s.Depth - s.Tflange1
        ' For an I-shape this is b·h/4 divided by Ixx, and for a channel it is (b - tw/2)·h/2
        ' divided by Ixx. Multiplying by Vy gives the flange bending shear stress. For example, b
        ' = 8 and h = 12 give 24 / Ixx for an I-shape.
        Dim qfOverT As Double = If(s.Shape = "I", s.Bflange1 * h / 4, (s.Bflange1 - s.tweb / 2) * h / 2) / s.Ixx
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine(mTitle & "   " & mDesignMethod & "   section " & mS.ID)
        sb.AppendLine("Case " & cTorsionDG9.CaseText(mLoadCase))
        sb.AppendLine("Units kip, in, ksi.  L = " & Format(mDG.L, "0.00") & "  T = " & Format(mDG.Torque, "0.00") & If(mLoadCase = 3 Or mLoadCase = 5, "  a = " & Format(mDG.Alpha, "0.000"), ""))
        sb.AppendLine("J = " & Format(s.Jtorsion, "0.0000") & "  Cw = " & Format(s.Iwarping, "0.0") & "  a = sqrt(E.Cw/GJ) = " & Format(mDG.a, "0.000") & "  L/a = " & Format(mDG.L / mDG.a, "0.000"))
        sb.AppendLine("Wno = " & Format(mDG.Wno, "0.000") & "  Sw = " & Format(mDG.Sw, "0.000") & "  Sw web = " & Format(mDG.SwWeb, "0.000") & "  e0 = " & Format(mDG.e0, "0.000"))
        sb.AppendLine("Fy = " & Format(fy, "0.0") & "  Mc.x/Sx = " & Format(fbn, "0.00") & " (" & mCC.FlexEqnX & ")  " & FactorName() & "Fy = " & Format(fwn, "0.00") & "  " & FactorName() & "0.6Fy = " & Format(fvn, "0.00"))
        ' The column order must match the format string used for each row below.
        sb.AppendLine("      z      theta     theta'     theta''    theta'''   sw     sb   tf_fl  tf_web   IR")

        Dim rows As New List(Of Object())
        For Each p As Double() In pts
            ' z is clamped into 0 to L, so a point outside the span is checked at the nearer end.
            ' The grid still shows the z as it was entered.
            Dim z As Double = Math.Min(Math.Max(p(0), 0), mDG.L)
            Dim sw, ttf, ttw, twf, tww As Double
            ' Stresses returns five values through its ByRef arguments. The sums below pair ttf
            ' with twf for the flange and ttw with tww for the web.
            mDG.Stresses(z, sw, ttf, ttw, twf, tww)
            ' Absolute values are used, so the sign of the moment or shear makes no difference,
            ' and the bending and torsion terms always add.
            Dim sbend As Double = Math.Abs(p(1)) / s.Zxx
            Dim tauF As Double = ttf + twf + Math.Abs(p(2)) * qfOverT
            ' The web bending shear uses Sxx/2 as the first moment, divided by Ixx times the web
            ' thickness.
            Dim tauW As Double = ttw + tww + Math.Abs(p(2)) * (s.Sxx / 2) / (s.Ixx * s.tweb)
            ' The ratio is the larger of the normal-stress interaction and the shear ratio. For
            ' example, bending 0.5 plus warping 0.3 gives 0.8, which beats a shear ratio of 0.6,
            ' so IR = 0.8 and the row is OK.
            Dim ir As Double = Math.Max(sbend / fbn + sw / fwn, Math.Max(tauF, tauW) / fvn)
            ' Stresses are converted back to screen units with mcvF. Element 6 holds IR as a
            ' number for sorting and is not shown in the grids.
            rows.Add(New Object() {Format(p(0) / mcvL, "0.000"), Format((sw + sbend) * mcvF, "0.00"), Format(tauF * mcvF, "0.00"), Format(tauW * mcvF, "0.00"), Format(ir, "0.000"), If(ir <= 1, "OK", "NG"), ir})
            sb.AppendLine(String.Format("{0,8:0.00} {1,10:0.000E+00} {2,10:0.000E+00} {3,10:0.000E+00} {4,10:0.000E+00} {5,6:0.00} {6,6:0.00} {7,6:0.00} {8,6:0.00} {9,6:0.000}", z, mDG.Theta(z, 0), mDG.Theta(z, 1), mDG.Theta(z, 2), mDG.Theta(z, 3), sw, sbend, tauF, tauW, ir))
        Next
        For Each r As Object() In rows
            dgvResults.Rows.Add(r(0), r(1), r(2), r(3), r(4), r(5))
        Next
        mcolIRTopTen = New Collection
        ' Rows are ranked on the numeric IR rather than the formatted text, so 10.000 ranks above
        ' 9.000. Take gives fewer than ten rows when there are fewer points.
        For Each r As Object() In rows.OrderByDescending(Function(x) CDbl(x(6))).Take(10)
            mcolIRTopTen.Add(r)
            dgvTop10.Rows.Add(r(0), r(1), r(2), r(3), r(4), r(5))
        Next
        If rows.Count > 0 AndAlso rows.Max(Function(x) CDbl(x(6))) > 1 Then lstWarnings.Items.Add("Interaction ratio exceeds 1.0")
        mCalcDetails = sb.ToString()
        txtCalcDetails.Text = mCalcDetails
        TabControl1.SelectedTab = TabPage2
    End Sub

    Private Function FactorName() As String
        ' This gives the prefix for the limits in the details: "φ." for LRFD and "1/Ω." for ASD.
        Return If(mDesignMethod = "LRFD", mchrPhi & ".", "1/" & mchrOmega & ".")
    End Function

    ''' <summary>Opens the shared beam form for the bending along the span.</summary>
    Private Sub Run2D()
        ' A new beam form is made on each call, and mFrm2D refers only to the latest one.
        mFrm2D = New frmSpanAnalysis
        mFrm2D.Show()
        mFrm2D.CallingForm = Me
        mFrm2D.IsCalledFromExe = True
        mFrm2D.Units = If(mLoadUnits = "US", "US", "SI")
    End Sub

    ''' <summary>The beam form's moment and shear along the span become the check points.</summary>
    Private Sub Run2DAnalysisCheck()
        If mFrm2D Is Nothing OrElse mFrm2D.IsDisposed Then Exit Sub
        Dim ba As cBeamAnalysis = mFrm2D.AnalysisResults()
        If ba Is Nothing Then
            lstErrors.Items.Clear()
            lstErrors.Items.Add("The 2D analysis has no results")
            Exit Sub
        End If
        ' The array gets one row per beam point, with columns z, Mx and Vy. The values stay in
        ' screen units because RunCheck scales them.
        ReDim mAnalysisArray(ba.X.GetUpperBound(0), 2)
        For i As Integer = 0 To ba.X.GetUpperBound(0)
            mAnalysisArray(i, 0) = ba.X(i)
            mAnalysisArray(i, 1) = ba.Moment(i)
            mAnalysisArray(i, 2) = ba.Shear(i)
        Next
        ' The span follows the beam's total length. Setting the text also updates mSpanTorsion
        ' through the text-changed handler, before RunCheck reads it.
        txtSpan.Text = CStr(ba.TotalLength)
        mUseCheckPointsTable = False
        RunCheck()
    End Sub

#End Region

#Region "Files and print"

    ''' <summary>The inputs as "key=value" lines, check points as "Point=z,Mx,Vy".</summary>
    Private Sub FileSave(ByVal fileName As String)
        Dim l As New List(Of String)
        l.Add("Units=" & mLoadUnits)
        l.Add("Method=" & mDesignMethod)
        l.Add("SectionFile=" & cboSectionFile.Text)
        l.Add("Section=" & Trim(If(mS Is Nothing, "", mS.ID)))
        ' The steel code is saved as a list index, so reading it back relies on the same list
        ' order.
        l.Add("SteelCode=" & lstSteel.SelectedIndex)
        l.Add("Grade=" & lstSteelGrade.Text)
        ' A blank Fy means the grade governs. FileRead restores Fy only when it is not blank.
        l.Add("Fy=" & If(mIsUserFy, txt_Fy.Text, ""))
        l.Add("Case=" & mLoadCase)
        l.Add("Torque=" & txtTorque.Text)
        l.Add("Span=" & txtSpan.Text)
        l.Add("AlphaL=" & txtAlphaL.Text)
        l.Add("Cb=" & txtInput_0.Text)
        l.Add("Lb=" & txt_Lb_LTB.Text)
        ' The points are taken from the grid through SaveCheckPointsCollection, so blank rows are
        ' not written.
        SaveCheckPointsCollection()
        For Each p As Double() In mcolCheckPoints
            l.Add("Point=" & p(0) & "," & p(1) & "," & p(2))
        Next
        File.WriteAllLines(fileName, l)
    End Sub

    Private Sub FileRead(ByVal fileName As String)
        If Not File.Exists(fileName) Then
            MsgBox("File not found: " & fileName, MsgBoxStyle.Exclamation, mTitle)
            Exit Sub
        End If
        ' The grid is cleared first, so the file's points replace the current ones.
        dgvFlexPoints.Rows.Clear()
        For Each line As String In File.ReadAllLines(fileName)
            ' The key is the text before the first "=" and the value is everything after it. Lines
            ' without "=" are skipped, and unknown keys are ignored.
            Dim i As Integer = line.IndexOf("="c)
            If i < 0 Then Continue For
            Dim v As String = line.Substring(i + 1)
            Select Case line.Substring(0, i)
                ' Any value other than "US" selects metric.
                Case "Units" : If v = "US" Then optUnits_0.Checked = True Else optUnits_1.Checked = True
                Case "Method" : If v = "LRFD" Then optDesignLRFD.Checked = True Else optDesignASD.Checked = True
                Case "SectionFile" : cboSectionFile.Text = v
                ' FindString matches by prefix and gives -1 when no entry matches.
                Case "Section" : cboSections.SelectedIndex = cboSections.FindString(v)
                Case "SteelCode" : lstSteel.SelectedIndex = CInt(v)
                ' A grade that is not in the list falls back to the first grade.
                Case "Grade" : lstSteelGrade.SelectedIndex = Math.Max(0, lstSteelGrade.FindStringExact(v))
                Case "Fy" : If v <> "" Then txt_Fy.Text = v
                Case "Case"
                    ' Item 0 of the list is not a load case, so only positive case numbers are
                    ' applied.
                    If CInt(v) > 0 Then
                        lsvLoadCases.Items(CInt(v)).Focused = True
                        lsvLoadCases.Items(CInt(v)).Selected = True
                        mLoadCase = CInt(v)
                    End If
                Case "Torque" : txtTorque.Text = v
                Case "Span" : txtSpan.Text = v
                Case "AlphaL" : txtAlphaL.Text = v
                Case "Cb" : txtInput_0.Text = v
                Case "Lb" : txt_Lb_LTB.Text = v
                Case "Point"
                    ' Each Point line must hold three comma-separated fields.
                    Dim p As String() = v.Split(","c)
                    dgvFlexPoints.Rows.Add(p(0), p(1), p(2))
            End Select
        Next
        m_MruList.Add(fileName)
    End Sub

    Private Sub PrintOutput(ByVal isPreview As Boolean)
        ' Nothing is printed until a check has produced details.
        If mCalcDetails = "" Then Exit Sub
        Dim prtdoc As New PrintDocument
        ' StandardPrintController prints without showing a progress dialog.
        prtdoc.PrintController = New StandardPrintController
        If Not isPreview Then
            dlgPrint.Document = prtdoc
            If dlgPrint.ShowDialog() <> DialogResult.OK Then Exit Sub
        End If
        ' Printing stops if the calculation sheet details are not confirmed.
        If Not General1.AskCalcSheetData() Then Exit Sub
        ' The line index is reset so the output starts at the first line. The handler is attached
        ' to this new document only.
        mPrintLine = 0
        AddHandler prtdoc.PrintPage, AddressOf PrintPage
        If isPreview Then
            dlgPrintPreview.Document = prtdoc
            dlgPrintPreview.WindowState = FormWindowState.Maximized
            dlgPrintPreview.ShowDialog()
        Else
            prtdoc.Print()
        End If
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim f As New Font("Courier New", 7)
        If mPrintLine = 0 Then
            ' If the first-page header fails, the page ends with HasMorePages still False, so
            ' printing stops.
            If Not General1.PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then Exit Sub
        Else
            General1.PrintCalcSheetContinuationHeaderNET(e, False)
        End If
        Dim y As Single = 180
        ' Lines are split on both CRLF and LF so either line ending prints correctly.
        Dim lines As String() = mCalcDetails.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
        ' Four text lines are kept free above the bottom margin for the footer.
        Dim bottom As Single = e.MarginBounds.Bottom - 4 * f.GetHeight(e.Graphics)
        While mPrintLine < lines.Length And y < bottom
            e.Graphics.DrawString(lines(mPrintLine), f, Brushes.Black, e.MarginBounds.Left, y)
            y += f.GetHeight(e.Graphics)
            mPrintLine += 1
        End While
        e.HasMorePages = mPrintLine < lines.Length
        If Not e.HasMorePages Then
            ' The index is reset so a preview followed by a print starts again from the first
            ' line.
            mPrintLine = 0
            e.Graphics.DrawString(General1.Footer1 & "  " & General1.Footer2 & "  " & General1.Footer3, f, Brushes.Black, e.MarginBounds.Left, bottom)
        End If
    End Sub

#End Region

End Class
End Namespace
