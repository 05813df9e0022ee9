Option Strict Off
Option Explicit On

Partial Public Class frmMain_117
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out the beam design results after an SDOF run. BuildBMD splits the span into
    ''' BMD_MEMBERS equal frame members and applies a 1 N total load in the chosen pattern. It
    ''' solves that model with cStiffnessAnalysis, then scales the unit moments by the resistance at
    ''' the peak positive and negative response to plot and label the bending moment diagram.
    ''' SetupBeamDesign runs BuildBMD first, then fills the member check boxes from those moments
    ''' and from the extreme reactions. Each check button builds its own check object, runs it and
    ''' keeps it in a field for the matching view button. The beam check reads mBMposPlot and
    ''' mBMnegPlot, so it relies on BuildBMD having run.
    ''' </summary>
    Private Const BMD_MEMBERS As Integer = 30

#Region "Bending moment diagram"
    ''' <summary>
    ''' The beam (30 members, so the centre and third points are nodes) under the SDOF resistance
    ''' at the largest positive and negative displacement, spread as the load pattern, solved by
    ''' cStiffnessAnalysis. Moments in kNm, sagging positive.
    ''' </summary>
    Private Sub BuildBMD()
        ' There is one more node than members. The arrays here are one-based, so index 0 is never
        ' used.
        Dim NN As Integer = BMD_MEMBERS + 1
        Dim k As Integer
        ' For example, a 6000 mm span gives 200 mm members, or 0.2 m.
        mMemberLengthmm = mSpan / BMD_MEMBERS
        mMemberLengthm = mMemberLengthmm * 0.001
        mE_Young = mEyoung
        ' Column 2 (y) is left at 0, so the beam lies on the x axis, with node 1 at x = 0 and node
        ' NN at x = span.
        ReDim mNodeCoords(NN, 2)
        Dim MB(BMD_MEMBERS, 5) As Double
        For k = 1 To NN
            mNodeCoords(k, 1) = (k - 1) * mMemberLengthmm
        Next
        For k = 1 To BMD_MEMBERS
            ' Member k joins node k to node k+1 and uses the applied section's area and Ix.
            MB(k, 1) = k : MB(k, 2) = k + 1 : MB(k, 3) = mArea : MB(k, 4) = mIx : MB(k, 5) = 1
        Next
        'supports: 12 pinned, 123 fixed (the cantilever is fixed at its right end)
        Dim codes() As Double
        ' Any other text, including a blank one, falls to the pinned-pinned case.
        Select Case mBeamSupports
            Case "pin-fix" : codes = {12, 123}
            Case "fix-fix" : codes = {123, 123}
            Case "free-fix" : codes = {0, 123}
            Case Else : codes = {12, 12}
        End Select
        ' The cantilever has one support row because its left end is free. Every other case has
        ' two rows.
        Dim ns As Integer = IIf(codes(0) = 0, 1, 2)
        Dim Rs(ns, 2) As Double
        If ns = 2 Then Rs(1, 1) = 1 : Rs(1, 2) = codes(0)
        ' The last row is always node NN, so for free-fix Rs holds only node NN with code 123.
        Rs(ns, 1) = NN : Rs(ns, 2) = codes(1)
        'unit total load (1 N) downward in the load pattern
        Dim loads As New List(Of Double())
        ' Every pattern totals 1 N downward, so the unit results can later be scaled linearly by
        ' the SDOF resistance.
        Select Case mBeamLoading
            Case MASS_UDL
                For k = 1 To BMD_MEMBERS
                    ' With a 6000 mm span, each 200 mm member carries -1/6000 N/mm, and 30 members
                    ' sum to -1 N. The leading 0 of each row is never copied into MLD, because the
                    ' copy loop starts at index 1.
                    loads.Add(New Double() {0, k, k + 1, 1, -1 / mSpan, -1 / mSpan, 0, mMemberLengthmm, 0, 0, 0, 0, 0, 0, 2})
                Next
            ' BMD_MEMBERS / 2 + 1 = 16 picks member 16, whose start node sits at 15/30 of the
            ' span, which is midspan. The third-point rows use members 11 and 21, starting at 1/3
            ' and 2/3 of the span. These loads land on nodes only while BMD_MEMBERS is divisible
            ' by 6.
            Case MASS_CENTRAL
                loads.Add(New Double() {0, BMD_MEMBERS / 2 + 1, BMD_MEMBERS / 2 + 2, 0, -1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 2})
            Case MASS_THIRD
                loads.Add(New Double() {0, BMD_MEMBERS / 3 + 1, BMD_MEMBERS / 3 + 2, 0, -0.5, 0, 0, 0, 0, 0, 0, 0, 0, 0, 2})
                loads.Add(New Double() {0, 2 * BMD_MEMBERS / 3 + 1, 2 * BMD_MEMBERS / 3 + 2, 0, -0.5, 0, 0, 0, 0, 0, 0, 0, 0, 0, 2})
            ' The load sits at node 1 (x = 0), which is the free end, because the fixed support is
            ' at node NN.
            Case Else 'cantilever end
                loads.Add(New Double() {0, 1, 2, 0, -1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 2})
        End Select
        ' Each load row is copied into a one-based array with 14 columns.
        Dim MLD(loads.Count, 14) As Double
        For k = 1 To loads.Count
            For j As Integer = 1 To 14
                MLD(k, j) = loads(k - 1)(j)
            Next
        Next
        ' All the Pass calls must come before Solve2D. The results are then copied into the form's
        ' unit-load arrays.
        Dim SA As New cStiffnessAnalysis
        With SA
            .EYoung = mEyoung
            .NumberofNodes = NN
            .NumberofMembers = BMD_MEMBERS
            .NumberofSupportReleases = ns
            .NumberofSupportSprings = 0
            .NumberofNodeLoads = 0
            .NumberofMemberLoads = loads.Count
            .PassNodeArray(mNodeCoords)
            .PassMemberArray(MB)
            .PassSupportReleaseArray(Rs)
            .PassMemberLoadArray(MLD)
            .Solve2D()
            .PassElementForces(mMemberForcesUnitBlast)
            .PassDeflections(mDeflectionsUnitBlast)
            .PassReactions(mReactions)
        End With
        'scale to the resistance at the maximum and minimum displacement
        Dim Rpos As Double = mResponse(mTimeStepMaxPos, RA_FS)
        Dim Rneg As Double = mResponse(mTimeStepMinNeg, RA_FS)
        ReDim mBMposPlot(NN), mBMnegPlot(NN), mBMpos(NN, 2), mBMneg(NN, 2)
        For k = 1 To NN
            ' IIf evaluates both branches, so Math.Min keeps the index at 30 or below when k = 31.
            ' Nodes 1 to 30 take the negated start moment of member k. Node 31 takes the end
            ' moment of member 30 as it is.
            Dim m As Double = IIf(k <= BMD_MEMBERS, -mMemberForcesUnitBlast(Math.Min(k, BMD_MEMBERS), 3), mMemberForcesUnitBlast(BMD_MEMBERS, 6))
            ' N·mm per newton times the resistance in N gives N·mm, and the factor 1e-6 turns that
            ' into kNm. Example: a UDL on a 6000 mm simple span gives 750 N·mm at midspan per
            ' newton, and with Rpos = 100000 that is 75 kNm.
            mBMposPlot(k) = m * Rpos * 0.000001
            mBMnegPlot(k) = m * Rneg * 0.000001
            mBMpos(k, 1) = mNodeCoords(k, 1) : mBMpos(k, 2) = mBMposPlot(k)
            mBMneg(k, 1) = mNodeCoords(k, 1) : mBMneg(k, 2) = mBMnegPlot(k)
        Next
        ' These copies are zero-based for PlotXY, which shifts them to one-based. x is converted
        ' to metres.
        Dim x(NN - 1), y1(NN - 1), y2(NN - 1) As Double
        For k = 1 To NN
            x(k - 1) = mNodeCoords(k, 1) * 0.001 : y1(k - 1) = mBMposPlot(k) : y2(k - 1) = mBMnegPlot(k)
        Next
        ' When both resistances are zero, every moment is zero and no new plot is drawn.
        If Rpos <> 0 Or Rneg <> 0 Then PlotXY(picBMD, x, y1, "Bending moment at max. and min. response", "x (m)", "BM (kNm)", y2)
        hscBMD.Minimum = 1
        hscBMD.Maximum = NN
        hscBMD.LargeChange = 1
        ' Setting Value in code does not raise Scroll, so the change handler is called directly.
        ' It starts at node 16, which is midspan.
        hscBMD.Value = BMD_MEMBERS / 2 + 1
        hscBMD_Change(hscBMD.Value)
        ' MaxAbs returns a signed value, so these labels show the sign of the peak moment.
        lblLineBMD_0.Text = "Max. +BM = " & Format(MaxAbs(mBMposPlot), "0.0") & " kNm"
        lblLineBMD_1.Text = "Max. -BM = " & Format(MaxAbs(mBMnegPlot), "0.0") & " kNm"
    End Sub

    ''' <summary>
    ''' Returns the element with the largest magnitude, keeping its sign. The scan starts at index 1
    ''' to match the one-based arrays. Ties keep the first match, and an empty or all-zero array
    ''' returns the default 0.
    ''' </summary>
    Private Function MaxAbs(ByVal a() As Double) As Double
        For k As Integer = 1 To UBound(a)
            If Math.Abs(a(k)) > Math.Abs(MaxAbs) Then MaxAbs = a(k)
        Next
    End Function

    Private Sub hscBMD_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles hscBMD.Scroll
        ' During Scroll, e.NewValue holds the position being moved to, which Value may not show
        ' yet.
        hscBMD_Change(e.NewValue)
    End Sub

    Private Sub cmdCopyBMD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCopyBMD.Click
        If picBMD.Image IsNot Nothing Then My.Computer.Clipboard.SetImage(picBMD.Image)
    End Sub

    Private Sub cmdBMDcaveat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBMDcaveat.Click
        MsgBox("The diagram is an elastic analysis of the beam under the SDOF resistance at the largest positive and negative displacements, spread as the load pattern." & vbCrLf & _
               "Where the response is plastic the real moments are limited to Mp at the hinges.", MsgBoxStyle.Information, "Bending moment diagram")
    End Sub
#End Region

#Region "AISC 2010 member check"
    'Inputs of the member check, txtCodeCheckIn_0 to 12
    Private ReadOnly mCodeCheckInputs() As String = {"Pu (kN, compression +ve)", "Mux (kNm)", "Muy (kNm)", "Vu (kN)", "Lcx (mm)", "Lcy (mm)", "Lb (mm)", "Cmx", "Cmy", "Cb", "Fy (N/mm2)", "E (N/mm2)", "Tension flange restrained (1/0)"}

    Private Function CodeCheckBox(ByVal i As Integer) As TextBox
        ' A new array is built on each call. An index outside 0 to 12 throws.
        Return New TextBox() {txtCodeCheckIn_0, txtCodeCheckIn_1, txtCodeCheckIn_2, txtCodeCheckIn_3, txtCodeCheckIn_4, txtCodeCheckIn_5, txtCodeCheckIn_6, txtCodeCheckIn_7, txtCodeCheckIn_8, txtCodeCheckIn_9, txtCodeCheckIn_10, txtCodeCheckIn_11, txtCodeCheckIn_12}(i)
    End Function

    ''' <summary>Fills the beam design tab from the SDOF result: BMD, member check inputs, reactions.</summary>
    Private Sub SetupBeamDesign()
        BuildBMD()
        ' The entries follow mCodeCheckInputs: Pu 0; Mux the larger magnitude of the two peak
        ' moments; Muy 0; Vu the largest reaction, converted from N to kN; all three lengths the
        ' span; Cmx, Cmy and Cb 1; Fy including the strain rate factor; E; and tension flange 0.
        Dim v() As Double = {0, Math.Max(Math.Abs(MaxAbs(mBMposPlot)), Math.Abs(MaxAbs(mBMnegPlot))), 0, _
            Math.Max(Math.Max(Math.Abs(mMaxTotReaction1), Math.Abs(mMinTotReaction1)), Math.Max(Math.Abs(mMaxTotReaction2), Math.Abs(mMinTotReaction2))) / 1000, _
            mSpan, mSpan, mSpan, 1, 1, 1, mFyStrain, mEyoung, 0}
        For i As Integer = 0 To 12
            ' Values are rounded to 3 places, so 75.12345 shows as 75.123.
            CodeCheckBox(i).Text = CStr(Math.Round(v(i), 3))
            ToolTip1.SetToolTip(CodeCheckBox(i), mCodeCheckInputs(i))
        Next
        ' Reactions are held in N and shown in kN.
        lblCodeCheckReaction1Max.Text = "R1 max = " & Format(mMaxTotReaction1 / 1000, "0.0")
        lblCodeCheckReaction1Min.Text = "R1 min = " & Format(mMinTotReaction1 / 1000, "0.0")
        lblCodeCheckReaction2Max.Text = "R2 max = " & Format(mMaxTotReaction2 / 1000, "0.0")
        lblCodeCheckReaction2Min.Text = "R2 min = " & Format(mMinTotReaction2 / 1000, "0.0")
        lblBeamTabBlastUP.Text = "Blast direction: " & mBlastDirection
        txtBeamCheckFy.Text = CStr(mFyStrain)
    End Sub

    Private Sub cboCodeToUse_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCodeToUse.SelectedIndexChanged
        mCodeToUse = cboCodeToUse.Text
    End Sub

    ''' <summary>A check object for the applied section.</summary>
    Private Function NewAiscCheck(ByVal code As String, ByVal Fy As Double, ByVal usePhi As Boolean) As cAisc2005RunBLAST
        Dim c As New cAisc2005RunBLAST
        ' The check is LRFD unless the code text contains "ASD". InStr returns 0 when the text is
        ' not found.
        c.IsLRFD = InStr(code, "ASD") = 0
        c.UsePhi = usePhi
        c.Fy = Fy
        c.E = mEyoung
        ' A shape of "[" marks a channel.
        c.IsChannel = (mS.Shape = "[")
        c.D = mDepth : c.bf = mBreadth : c.tf = mTf : c.tw = mtw : c.r = mRadius
        ' mSx is the plastic modulus and mZx the elastic one (see ApplySection), so they are
        ' passed crosswise to the check's Zx and Sx.
        c.A = mArea : c.Ix = mIx : c.Iy = mIy : c.Zx = mSx : c.Zy = mSy : c.Sx = mZx : c.Sy = mZy
        c.J = mJtorsion : c.Cw = mIw
        Return c
    End Function

    Private Sub cmdRunCodeCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRunCodeCheck.Click
        ' The code text must contain "AISC", otherwise the run stops with a message.
        If InStr(cboCodeToUse.Text, "AISC") = 0 Then
            lstErrors.Items.Clear()
            lstErrors.Items.Add("Select the code")
            Exit Sub
        End If
        mCodeToUse = cboCodeToUse.Text
        ' Forces go from kN to N (×1000) and moments from kNm to N·mm (×1e6). Val reads a blank
        ' box as 0.
        mPu = Val(txtCodeCheckIn_0.Text) * 1000 : mMux = Val(txtCodeCheckIn_1.Text) * 1000000.0#
        mMuy = Val(txtCodeCheckIn_2.Text) * 1000000.0# : mVu = Val(txtCodeCheckIn_3.Text) * 1000
        mLcolX = Val(txtCodeCheckIn_4.Text) : mLcolY = Val(txtCodeCheckIn_5.Text) : mLb = Val(txtCodeCheckIn_6.Text)
        mCmx = Val(txtCodeCheckIn_7.Text) : mCmy = Val(txtCodeCheckIn_8.Text) : mCb = Val(txtCodeCheckIn_9.Text)
        ' Any non-zero number counts as restrained. A blank box gives False.
        mTensionFlangeRestrained = Val(txtCodeCheckIn_12.Text) <> 0
        mCCRunAISC = NewAiscCheck(mCodeToUse, Val(txtCodeCheckIn_10.Text), chkAISCphi.Checked)
        With mCCRunAISC
            ' E from box 11 replaces the mEyoung set by NewAiscCheck. Fy from box 10 was passed in
            ' on the line above.
            .E = Val(txtCodeCheckIn_11.Text)
            .Pu = mPu : .Mux = mMux : .Muy = mMuy : .Vu = mVu
            .Lcx = mLcolX : .Lcy = mLcolY : .Lb = mLb
            ' A blank, zero or negative Cb is replaced by 1.
            .Cmx = mCmx : .Cmy = mCmy : .Cb = IIf(mCb > 0, mCb, 1)
            .Run()
        End With
        mLastCodeCheck = mCodeToUse
        ' Check rows 0 to 3 are shown. The error and warning lists are refilled after this.
        ShowCheck(mCCRunAISC, New Label() {lblCodeClause_0, lblCodeClause_1, lblCodeClause_2, lblCodeClause_3}, New Label() {lblCodeOut_0, lblCodeOut_1, lblCodeOut_2, lblCodeOut_3}, New Label() {lblPassFail_0, lblPassFail_1, lblPassFail_2, lblPassFail_3})
        lstErrors.Items.Clear() : lstWarnings.Items.Clear()
        For Each s As String In mCCRunAISC.Errors
            lstErrors.Items.Add(s)
        Next
        For Each s As String In mCCRunAISC.Warnings
            lstWarnings.Items.Add(s)
        Next
    End Sub

    Private Sub ShowCheck(ByVal c As cAisc2005RunBLAST, ByVal clause() As Label, ByVal out() As Label, ByVal pf() As Label)
        ' The number of pass/fail labels sets the row count. The clause and output arrays may be
        ' Nothing and are then skipped.
        For i As Integer = 0 To UBound(pf)
            If clause IsNot Nothing Then clause(i).Text = c.Clause(i)
            If out IsNot Nothing Then out(i).Text = "Ratio = " & Format(c.Ratio(i), "0.000")
            ' A ratio of exactly 1 counts as a pass.
            pf(i).Text = IIf(c.Ratio(i) <= 1, "Pass", "Fail")
            pf(i).BackColor = IIf(c.Ratio(i) <= 1, Color.LightGreen, Color.Red)
        Next
    End Sub

    Private Sub cmdViewCodeCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdViewCodeCheck.Click
        ' This does nothing until a check has been run.
        If mCCRunAISC IsNot Nothing Then ShowDetails("AISC 2010 member check", mCCRunAISC.Details)
    End Sub

    Private Sub ShowDetails(ByVal title As String, ByVal text As String)
        ' The same frmCodeData instance is reused, and its text is replaced on each call.
        With frmCodeData
            .Text = title
            .Show()
            .Width = 800
            .Height = 400
            .txtData.Text = text
        End With
    End Sub
#End Region

#Region "Post yield ductility check"
    Private Sub cmdRunDuctility_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRunDuctility.Click
        ' A new object is made on each click. It uses the static mFy, not the strain-raised
        ' mFyStrain.
        mcDuctilityCheck = New cDuctilityCheckFABIG
        With mcDuctilityCheck
            .Fy = mFy : .D = mDepth : .B = mBreadth : .tf = mTf : .tw = mtw : .r = mRadius : .IsChannel = (mS.Shape = "[")
            .Ductility = mMuMaximum
            .SupportRotation = SupportRotation()
            .Run()
            lblCodeClause_4.Text = "Ductility ratio"
            ' The output shows the ductility ratio against its limit, for example "3.20 / 6".
            lblCodeOut_4.Text = Format(.Ductility, "0.00") & " / " & .MuLimit
            lblPassFail_4.Text = IIf(.DuctilityOK, "Pass", "Fail")
            lblCodeClause_5.Text = "Support rotation"
            lblCodeOut_5.Text = Format(.SupportRotation, "0.00") & " / " & .RotationLimit & " deg"
            lblPassFail_5.Text = IIf(.RotationOK, "Pass", "Fail")
            lblCodeClause_6.Text = "Overall (class)"
            lblCodeOut_6.Text = CStr(.SectionClass)
            ' The overall result passes only when both the ductility and the rotation pass.
            lblPassFail_6.Text = IIf(.DuctilityOK And .RotationOK, "Pass", "Fail")
            lstCapacity.Items.Clear()
            For Each s As String In .Capacity
                lstCapacity.Items.Add(s)
            Next
        End With
    End Sub

    Private Sub cmdViewDuctility_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdViewDuctility.Click
        If mcDuctilityCheck IsNot Nothing Then ShowDetails("Post yield design check", mcDuctilityCheck.Details)
    End Sub
#End Region

#Region "Beam check (shear and flexure at the supports and span)"
    Private Sub cmdCheckBeamShear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCheckBeamShear.Click
        If InStr(cboBeamShearCheck.Text, "AISC") = 0 Then
            DisplayError(lblPassFailBeamShear_0, "Select the code")
            Exit Sub
        End If
        ' Any text containing "ASD" selects the ASD code. Every other AISC choice selects LRFD.
        mBeamCheckCode = IIf(InStr(cboBeamShearCheck.Text, "ASD") > 0, "AISC2005ASD", "AISC2005LRFD")
        ' M is the larger magnitude of the two diagrams, converted from kNm back to N·mm.
        Dim M As Double = Math.Max(Math.Abs(MaxAbs(mBMposPlot)), Math.Abs(MaxAbs(mBMnegPlot))) * 1000000.0#
        ' V is the largest reaction magnitude at either support, in N.
        Dim V As Double = Math.Max(Math.Max(Math.Abs(mMaxTotReaction1), Math.Abs(mMinTotReaction1)), Math.Max(Math.Abs(mMaxTotReaction2), Math.Abs(mMinTotReaction2)))
        mCCRunAISCBeamCheck = NewAiscCheck(cboBeamShearCheck.Text, Val(txtBeamCheckFy.Text), chkBeamCheckPhi.Checked)
        With mCCRunAISCBeamCheck
            ' Only the major-axis moment and the shear are set, and Lb is 0, which matches the
            ' "restrained" caption.
            .Mux = M : .Vu = V : .Lb = 0
            .Run()
            ' Row 0 holds the shear results and row 1 the flexure results. The columns are demand,
            ' capacity and ratio, taken from Ratio(2) and Ratio(1).
            ReDim mBeamCheckResults(1, 2)
            mBeamCheckResults(0, 0) = V : mBeamCheckResults(0, 1) = .Vc : mBeamCheckResults(0, 2) = .Ratio(2)
            mBeamCheckResults(1, 0) = M : mBeamCheckResults(1, 1) = .Mcx : mBeamCheckResults(1, 2) = .Ratio(1)
            Dim lbls() As Label = {lbl5950In_0, lbl5950In_1, lbl5950In_2, lbl5950In_3, lbl5950In_4, lbl5950In_5, lbl5950In_6, lbl5950In_7, lbl5950In_8, lbl5950In_9, lbl5950In_10, lbl5950In_11, lbl5950In_12}
            ' Each caption is paired with txt and val by position, so all three arrays must keep
            ' the same 13-entry order.
            Dim caps() As Label = {Label5, Label6, Label7, Label8, Label9, Label10, Label11, Label20, Label21, lblVer103_8, lblVer103_9, _lblgeneral_5, lblLine}
            Dim txt() As String = {"Section", "Fy (N/mm2)", "Span (mm)", "Max. BM (kNm)", "Max. shear (kN)", "Vc (kN)", "Shear ratio", "Mc (kNm, restrained)", "Flexure ratio", "Max. reaction 1 (kN)", "Max. reaction 2 (kN)", "Ductility", "Response"}
            Dim val() As String = {mSectionID, Format(.Fy, "0.0"), Format(mSpan, "0"), Format(M / 1000000.0#, "0.0"), Format(V / 1000, "0.0"), Format(.Vc / 1000, "0.0"), Format(.Ratio(2), "0.000"), _
                Format(.Mcx / 1000000.0#, "0.0"), Format(.Ratio(1), "0.000"), Format(mMaxTotReaction1 / 1000, "0.0"), Format(mMaxTotReaction2 / 1000, "0.0"), Format(mMuMaximum, "0.00"), mstrResponseDesc}
            For i As Integer = 0 To 12
                caps(i).Text = txt(i) : lbls(i).Text = val(i)
            Next
            lblPassFailBeamShear_0.Text = "Shear: " & IIf(.Ratio(2) <= 1, "Pass", "Fail")
            lblPassFailBeamShear_1.Text = "Flexure: " & IIf(.Ratio(1) <= 1, "Pass", "Fail")
        End With
    End Sub

    Private Sub cmdBeamcheckviewCalcDetails_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBeamcheckviewCalcDetails.Click
        If mCCRunAISCBeamCheck IsNot Nothing Then ShowDetails("Beam check", mCCRunAISCBeamCheck.Details)
    End Sub
#End Region
End Class
