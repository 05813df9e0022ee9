Option Strict Off
Option Explicit On

Partial Public Class frmMain_117
    Inherits System.Windows.Forms.Form

    'Biggs's beam resistance and stiffness for each support and load case (0 to 10): end of the
    'elastic range R1 = cR1.Mp/L, ultimate Rm = cRm.Mp/L, elastic stiffness k1 = ck1.EI/L^3,
    'elasto-plastic stiffness k2 = ck2.EI/L^3
    Private ReadOnly cR1() As Double = {8, 4, 6, 8, 16 / 3, 6, 12, 8, 9, 1, 2}
    ''' <summary>
    ''' Indexed by mLoading, like cR1. Where cRm equals cR1, the beam goes straight from elastic to
    ''' fully plastic, with no elasto-plastic range.
    ''' </summary>
    Private ReadOnly cRm() As Double = {8, 4, 6, 12, 6, 8, 16, 8, 12, 1, 2}
    Private ReadOnly ck1() As Double = {76.8, 48, 56.4, 185, 107, 132, 384, 192, 259.2, 3, 8}
    ''' <summary>
    ''' ck2 differs from ck1 only in the cases where cRm is larger than cR1. Elsewhere y2 = (Rm -
    ''' R1)/k2 is zero, so k2 has no effect on KE.
    ''' </summary>
    Private ReadOnly ck2() As Double = {76.8, 48, 56.4, 76.8, 48, 56, 76.8, 192, 56.4, 3, 8}
    'Dynamic reactions V = a.R + b.F (+ c.Mp/L in the plastic range), support 1 and 2, elastic / plastic
    Private ReadOnly cV1el(,) As Double = {{0.39, 0.11}, {0.78, -0.28}, {0.525, -0.025}, {0.26, 0.12}, {0.25, 0.07}, {0.17, 0.17}, {0.36, 0.14}, {0.71, -0.21}, {0.525, -0.025}, {0, 0}, {0, 0}}
    ''' <summary>
    ''' In cases 9 and 10, support 1 has zero factors and support 2 takes the whole resistance. This
    ''' matches cStat1 = 0 for those cases.
    ''' </summary>
    Private ReadOnly cV2el(,) As Double = {{0.39, 0.11}, {0.78, -0.28}, {0.525, -0.025}, {0.43, 0.19}, {0.54, 0.14}, {0.33, 0.33}, {0.36, 0.14}, {0.71, -0.21}, {0.525, -0.025}, {1, 0}, {1, 0}}
    ''' <summary>
    ''' Both supports use the same a and b in the plastic range. The third column (1 only in cases 3
    ''' to 5) subtracts Mp/L at support 1 and adds it at support 2.
    ''' </summary>
    Private ReadOnly cVpl(,) As Double = {{0.38, 0.12, 0}, {0.75, -0.25, 0}, {0.52, -0.02, 0}, {0.38, 0.12, 1}, {0.75, -0.25, 1}, {0.52, -0.02, 1}, {0.38, 0.12, 0}, {0.75, -0.25, 0}, {0.52, -0.02, 0}, {1, 0, 0}, {1, 0, 0}}
    'Static reactions as fractions of the total load, support 1 and 2
    Private ReadOnly cStat1() As Double = {0.5, 0.5, 0.5, 0.375, 0.3125, 1 / 3, 0.5, 0.5, 0.5, 0, 0}
    ''' <summary>
    ''' m/s2. Turns the total mass in kg into a weight in N.
    ''' </summary>
    Private Const GRAVITY As Double = 9.81

    ''' <summary>
    ''' The Biggs analysis of the beam: resistance, stiffness and load-mass factors for the chosen
    ''' case, the SDOF response to the blast load, and the results, plots and table.
    ''' </summary>
    Private Sub RunSDOFanalysis()
        ' Converts the inputs to SI units: span from mm to m, E from N/mm2 to Pa, Ix from mm4 to
        ' m4, Mp from N mm to N m. Resistances then come out in N and stiffnesses in N/m.
        Dim L As Double = mSpan * 0.001          'm
        Dim EI As Double = mEyoung * 1000000.0# * mIx * 0.000000000001 'N m2
        Dim Mp As Double = mMpx_pl * 0.001         'N m
        ' mLoading selects the row of every coefficient table, so it must be between 0 and 10.
        Dim i As Integer = mLoading
        ' Example for case 3 (cR1 8, cRm 12) with Mp = 100 kN m and L = 5 m: R1 = 160 kN and Rm =
        ' 240 kN.
        Dim R1 As Double = cR1(i) * Mp / L
        Dim Rm As Double = cRm(i) * Mp / L
        Dim k1 As Double = ck1(i) * EI / L ^ 3
        Dim k2 As Double = ck2(i) * EI / L ^ 3
        'equivalent stiffness KE: the same energy up to the ultimate resistance (Biggs)
        Dim y1 As Double = R1 / k1, y2 As Double = (Rm - R1) / k2
        Dim area As Double = R1 * y1 / 2 + (R1 + Rm) / 2 * y2
        mKElastic = k1 : mKElastoPlastic = k2
        ' KE is Rm / ye. ye is twice the area above the bilinear curve divided by Rm, so the
        ' straight line to Rm leaves the same area above it. Example: R1 160, Rm 240 kN, k1 10000,
        ' k2 4000 kN/m give y1 0.016, y2 0.02, area 5.28, ye 0.028 and KE about 8571 kN/m. When R1
        ' = Rm, KE = k1.
        mKe = Rm / (2 * (Rm * (y1 + y2) - area) / Rm)
        ' The tables hold one ultimate value, so the elasto-plastic and plastic resistances are
        ' both Rm.
        mRtotElastic = R1 : mRtotElastoplastic = Rm : mRtotPlastic = Rm
        ' With no elasto-plastic range (R1 = Rm), or no factor given, the elastic load factor is
        ' used for that range.
        If mKlElastoPlastic = 0 Or R1 = Rm Then mKlElastoPlastic = mKlElastic
        If mKmElastoPlastic = 0 Then mKmElastoPlastic = mKmElastic
        mKl = mKlElastic : mKm = mKmElastic
        ' The elastic factors set KLM. For example, KM 0.5 and KL 0.64 give 0.78125, and the SDOF
        ' mass is that fraction of the total mass.
        mKlm = mKm / mKl
        mSDOFmass = mKlm * mMassTotal
        ' The self-weight becomes a static load only when mMassAsGravityLoad is set. It is
        ' positive when it acts with the blast and negative against it. For example, 500 kg gives
        ' plus or minus 4905 N.
        mWstatic = IIf(mMassAsGravityLoad, mMassTotal * GRAVITY * IIf(BlastWithGravity, 1, -1), 0)
        ' Support 2 takes the rest of the static load, so the two static factors always add up to
        ' 1.
        mStatFacReaction1 = cStat1(i) : mStatFacReaction2 = 1 - cStat1(i)

        mOsc = New cOscillator
        With mOsc
            .MassElastic = mSDOFmass
            ' Each range's mass is M times KM/KL for that range. The elastic mass uses mKlm from
            ' above.
            .MassElastoPlastic = mKmElastoPlastic / mKlElastoPlastic * mMassTotal
            .MassPlastic = mKmPlastic / mKlPlastic * mMassTotal
            .Stiffness = mKe
            .ResistanceElastic = R1
            .ResistanceMaxC = Rm
            .ResistanceMaxT = Rm
            .DampingRatio = mDampingRatio
            .StaticLoad = mWstatic
            .SetLoadHistory(mLoadTimeHistory)
        End With
        ' RunOscillator fills columns RA_T to RA_FS. The reaction columns are filled by the loop
        ' below, so that loop must run after it.
        RunOscillator()
        'dynamic reactions from the resistance and the load
        Dim j As Integer
        Dim plastic As Boolean
        For j = 0 To UBound(mResponse, 1)
            Dim R As Double = mResponse(j, RA_FS)
            ' F includes the static load, so the reactions computed here are totals. The static
            ' parts are subtracted further down.
            Dim F As Double = mResponse(j, RA_FT) + mWstatic
            ' A time step counts as plastic once the spring force reaches Rm in either direction.
            plastic = Math.Abs(R) >= Rm
            If plastic Then
                mResponse(j, RA_RN1) = cVpl(i, 0) * R + cVpl(i, 1) * F - cVpl(i, 2) * Mp / L
                mResponse(j, RA_RN2) = cVpl(i, 0) * R + cVpl(i, 1) * F + cVpl(i, 2) * Mp / L
            Else
                mResponse(j, RA_RN1) = cV1el(i, 0) * R + cV1el(i, 1) * F
                mResponse(j, RA_RN2) = cV2el(i, 0) * R + cV2el(i, 1) * F
            End If
        Next
        ' The static reactions are subtracted from the extremes to give the dynamic parts. For
        ' example, a maximum of 80 kN with a static 5 kN leaves 75 kN.
        mStatReaction1 = mStatFacReaction1 * mWstatic : mStatReaction2 = mStatFacReaction2 * mWstatic
        mMaxTotReaction1 = MaxCol(RA_RN1) : mMinTotReaction1 = MinCol(RA_RN1)
        mMaxTotReaction2 = MaxCol(RA_RN2) : mMinTotReaction2 = MinCol(RA_RN2)
        mMaxDynReaction1 = mMaxTotReaction1 - mStatReaction1 : mMinDynReaction1 = mMinTotReaction1 - mStatReaction1
        mMaxDynReaction2 = mMaxTotReaction2 - mStatReaction2 : mMinDynReaction2 = mMinTotReaction2 - mStatReaction2
        ' ShowResults prints the reactions, and SupportRotation reads mMaxTotDisplacement, so
        ' ShowResults must come after both have been set.
        ShowResults()
        SetupBeamDesign()
    End Sub

    ''' <summary>Runs mOsc into mResponse and works out the maxima, ductility and response type.</summary>
    Private Sub RunOscillator()
        ' The run result supplies columns RA_T to RA_FS for each step. mResponse is sized up to
        ' RA_RN2 to leave room for the two reaction columns.
        Dim r(,) As Double = mOsc.Run()
        Dim n As Integer = UBound(r, 1)
        Dim j, c As Integer
        ' ReDim without Preserve throws away any earlier response.
        ReDim mResponse(n, RA_RN2)
        For j = 0 To n
            For c = RA_T To RA_FS
                mResponse(j, c) = r(j, c)
            Next
        Next
        mSDOFperiod = mOsc.Period
        ' The static and yield displacements are divided by the single equivalent stiffness, not
        ' by k1.
        mStaticDisplacement = mOsc.StaticLoad / mOsc.Stiffness
        mYieldDisplacementC = mOsc.ResistanceMaxC / mOsc.Stiffness
        mYieldDisplacementT = mOsc.ResistanceMaxT / mOsc.Stiffness
        mMaxTotDisplacement = MaxCol(RA_XD)
        ' When several steps share the maximum, the first of them is kept.
        For j = 0 To n
            If mResponse(j, RA_XD) = mMaxTotDisplacement Then mTimeStepMaxPos = j : Exit For
        Next
        mTimeToMaxResp = mResponse(mTimeStepMaxPos, RA_T)
        mTimeToMaxPosResponse = mTimeToMaxResp
        ' The minimum is searched only from the peak onward, so it is the rebound after the peak.
        ' The search starts from the maximum value. If no later step is lower, mTimeStepMinNeg is
        ' not set here.
        mMinTotDisplacement = mMaxTotDisplacement
        For j = mTimeStepMaxPos To n
            If mResponse(j, RA_XD) < mMinTotDisplacement Then mMinTotDisplacement = mResponse(j, RA_XD) : mTimeStepMinNeg = j
        Next
        mTimeToMinResp = mResponse(mTimeStepMinNeg, RA_T)
        mMaxDynamicDisplacement = mMaxTotDisplacement - mStaticDisplacement
        mMinDynamicDisplacement = mMinTotDisplacement - mStaticDisplacement
        mAbsMaxDisplacement = Math.Max(Math.Abs(mMaxTotDisplacement), Math.Abs(mMinTotDisplacement))
        mPlasticDisplacement = Math.Max(Math.Abs(MaxCol(RA_XP)), Math.Abs(MinCol(RA_XP)))
        ' For example, a maximum of 30 mm with a yield displacement of 12 mm gives a ductility of
        ' 2.5.
        mDynDuctilityPos = mMaxTotDisplacement / mYieldDisplacementC
        ' Negative ductility counts only when the beam rebounds past zero. Otherwise it is 0.
        mDynDuctilityNeg = IIf(mMinTotDisplacement < 0, -mMinTotDisplacement / mYieldDisplacementT, 0)
        mEffDuctilityPos = mDynDuctilityPos : mEffDuctilityNeg = mDynDuctilityNeg
        mMuMaximum = Math.Max(mDynDuctilityPos, mDynDuctilityNeg)
        ' Load duration divided by period. For example, 0.01 s over 0.04 s gives 0.25.
        mtdur_T = mOsc.LoadDuration / mSDOFperiod
        ' Plastic set in both directions is tested first. Any other plastic set means Plastic. A
        ' spring force past the elastic resistance in either direction, with no plastic set, means
        ' Elasto-plastic.
        If MaxCol(RA_XP) > 0 And MinCol(RA_XP) < 0 Then
            mResponseType = RES_BOTHPLASTIC : mstrResponseDesc = "Plastic, both directions"
        ElseIf mPlasticDisplacement > 0 Then
            mResponseType = RES_PLASTIC : mstrResponseDesc = "Plastic"
        ElseIf MaxCol(RA_FS) > mOsc.ResistanceElastic Or -MinCol(RA_FS) > mOsc.ResistanceElastic Then
            mResponseType = RES_ELASTOPLASTIC : mstrResponseDesc = "Elasto-plastic"
        Else
            mResponseType = RES_ELASTIC : mstrResponseDesc = "Elastic"
        End If
    End Sub

    Private Function MaxCol(ByVal c As Integer) As Double
        ' Scans the whole column starting at row 0, so mResponse must hold at least one row.
        MaxCol = mResponse(0, c)
        For j As Integer = 1 To UBound(mResponse, 1)
            MaxCol = Math.Max(MaxCol, mResponse(j, c))
        Next
    End Function
    Private Function MinCol(ByVal c As Integer) As Double
        MinCol = mResponse(0, c)
        For j As Integer = 1 To UBound(mResponse, 1)
            MinCol = Math.Min(MinCol, mResponse(j, c))
        Next
    End Function

    Private Sub ShowResults()
        Dim s As String
        ' The user SDOF has no section or beam data. Those labels are blanked, and only the user's
        ' own inputs are listed.
        If mUserSDOF Then
            lblResultsSection_0.Text = "User defined SDOF"
            For Each l As Label In New Label() {lblResultsSection_1, lblResultsSection_2, lblResultsSection_3, lblResultsSection_4, lblResultsSection_5}
                l.Text = ""
            Next
            lblResultsGen_0.Text = "Mass = " & Format(mUserSDOFMass, "0.0") & " kg"
            lblResultsGen_1.Text = "Stiffness = " & Format(mUserKe, "0.00") & " N/m"
            lblResultsGen_2.Text = "Damping = " & Format(mUserDampingPercent, "0.00") & " %"
            lblResultsGen_3.Text = "Load limit +ve = " & Format(mUserElasticLoadLimitC, "0.0") & " N"
            lblResultsGen_4.Text = "Load limit -ve = " & Format(mUserElasticLoadLimitT, "0.0") & " N"
            For j As Integer = 5 To 12
                ' Labels 5 to 12 are found by name anywhere in the control tree. (0) takes the
                ' first match, so each name must exist.
                CType(Me.Controls.Find("lblResultsGen_" & j, True)(0), Label).Text = ""
            Next
        Else
            lblResultsSection_0.Text = mSectionID
            ' Strings are built in display units: Ix in cm4, Sx in cm3, Mp in kNm, resistances in
            ' kN. The stored values stay in N, mm and N m.
            lblResultsSection_1.Text = "Fy = " & Format(mFyStrain, "0.0") & " N/mm2" & IIf(mStrainEffectsIncluded, " (strain rate)", "")
            lblResultsSection_2.Text = "Ix = " & Format(mIx / 10000.0#, "0") & " cm4"
            lblResultsSection_3.Text = "Sx = " & Format(mSx / 1000, "0.0") & " cm3"
            lblResultsSection_4.Text = "Mp = " & Format(mMpx_pl / 1000000.0#, "0.0") & " kNm"
            lblResultsSection_5.Text = IIf(HaveCoverPlate, "Cover plate " & mPlateWeff & " x " & mPlateT & " mm", "")
            lblResultsGen_0.Text = "Span = " & Format(mSpan, "0") & " mm,  " & mBeamSupports
            lblResultsGen_1.Text = "Load " & mBeamLoading & ",  mass " & mBeamMass
            lblResultsGen_2.Text = "Total mass = " & Format(mMassTotal, "0.0") & " kg"
            lblResultsGen_3.Text = "E = " & Format(mEyoung, "0") & " N/mm2,  damping " & Format(mDampingRatio * 100, "0.0") & " %"
            lblResultsGen_4.Text = "KL = " & mKlElastic & ",  KM = " & mKmElastic & " (elastic)"
            lblResultsGen_5.Text = "KL = " & mKlPlastic & ",  KM = " & mKmPlastic & " (plastic)"
            lblResultsGen_6.Text = "KLM = " & Format(mKlm, "0.000")
            lblResultsGen_7.Text = "R elastic = " & Format(mRtotElastic / 1000, "0.0") & " kN"
            lblResultsGen_8.Text = "Rm = " & Format(mRtotPlastic / 1000, "0.0") & " kN"
            lblResultsGen_9.Text = "k elastic = " & Format(mKElastic / 1000, "0.0") & " kN/m"
            lblResultsGen_10.Text = "KE = " & Format(mKe / 1000, "0.0") & " kN/m"
            lblResultsGen_11.Text = "SDOF mass = " & Format(mSDOFmass, "0.0") & " kg"
            lblResultsGen_12.Text = "Static load = " & Format(mWstatic / 1000, "0.00") & " kN"
        End If
        ' The lines from here on are shared by both modes. ResultLines later reads
        ' lblResultsText_0 to _13 back for the reports.
        lblResultsGen_13.Text = "Period T = " & Format(mSDOFperiod, "0.00000") & " s"
        lblResultsText_0.Text = "Static disp. = " & Format(mStaticDisplacement * 1000, "0.00") & " mm"
        lblResultsText_1.Text = "Yield disp. +ve = " & Format(mYieldDisplacementC * 1000, "0.00") & " mm"
        lblResultsText_2.Text = "Yield disp. -ve = " & Format(mYieldDisplacementT * 1000, "0.00") & " mm"
        lblResultsText_3.Text = "Max. disp. = " & Format(mMaxTotDisplacement * 1000, "0.00") & " mm at " & Format(mTimeToMaxResp, "0.0000") & " s"
        lblResultsText_4.Text = "Min. disp. = " & Format(mMinTotDisplacement * 1000, "0.00") & " mm at " & Format(mTimeToMinResp, "0.0000") & " s"
        lblResultsText_5.Text = "Max. plastic disp. = " & Format(mPlasticDisplacement * 1000, "0.000") & " mm"
        lblResultsText_6.Text = "Ductility +ve = " & Format(mDynDuctilityPos, "0.000")
        lblResultsText_7.Text = "Ductility -ve = " & Format(mDynDuctilityNeg, "0.000")
        lblResultsText_8.Text = "Response: " & mstrResponseDesc
        lblResultsText_9.Text = "td/T = " & Format(mtdur_T, "0.000")
        If mUserSDOF Then
            lblResultsText_10.Text = "Max. spring force = " & Format(MaxCol(RA_FS) / 1000, "0.00") & " kN"
            lblResultsText_11.Text = "Min. spring force = " & Format(MinCol(RA_FS) / 1000, "0.00") & " kN"
            lblResultsText_12.Text = "" : lblResultsText_13.Text = ""
        Else
            lblResultsText_10.Text = "Reaction 1 max/min = " & Format(mMaxTotReaction1 / 1000, "0.0") & " / " & Format(mMinTotReaction1 / 1000, "0.0") & " kN"
            lblResultsText_11.Text = "Reaction 2 max/min = " & Format(mMaxTotReaction2 / 1000, "0.0") & " / " & Format(mMinTotReaction2 / 1000, "0.0") & " kN"
            lblResultsText_12.Text = "Static reactions = " & Format(mStatReaction1 / 1000, "0.0") & " / " & Format(mStatReaction2 / 1000, "0.0") & " kN"
            lblResultsText_13.Text = "Support rotation = " & Format(SupportRotation(), "0.00") & " deg"
        End If
        ' Ductility above 1 in either direction means the response has gone past the elastic
        ' limit.
        If mMuMaximum > 1 Then
            DisplayWarning(lblWarningResponse, "The response is beyond the elastic limit (ductility " & Format(mMuMaximum, "0.00") & ")")
        Else
            DisplayWarning(lblWarningResponse, "clear")
        End If

        ' This text, stored in mCalcDetails, is reused by the SDOF print, the Word report and Edit
        ' Copy.
        s = "SDOF analysis, Biggs method" & vbCrLf
        If Not mUserSDOF Then
            s = s & "Beam " & mBeamSupports & ", span L = " & mSpan & " mm, load " & mBeamLoading & ", mass " & mBeamMass & vbCrLf
            s = s & "Mp = Sx.Fy = " & Format(mSx, "0") & " x " & Format(mFyStrain, "0.0") & " = " & Format(mMpx_pl / 1000000.0#, "0.00") & " kNm" & vbCrLf
            s = s & "Resistance: elastic limit R1 = " & cR1(mLoading) & " Mp/L = " & Format(mRtotElastic / 1000, "0.00") & " kN, ultimate Rm = " & cRm(mLoading) & " Mp/L = " & Format(mRtotPlastic / 1000, "0.00") & " kN" & vbCrLf
            s = s & "Stiffness: k1 = " & ck1(mLoading) & " EI/L^3 = " & Format(mKElastic / 1000, "0.0") & " kN/m, k2 = " & ck2(mLoading) & " EI/L^3 = " & Format(mKElastoPlastic / 1000, "0.0") & " kN/m, equivalent KE = " & Format(mKe / 1000, "0.0") & " kN/m" & vbCrLf
            s = s & "KLM = KM / KL = " & mKmElastic & " / " & mKlElastic & " = " & Format(mKlm, "0.000") & ", SDOF mass = KLM.M = " & Format(mSDOFmass, "0.0") & " kg" & vbCrLf
            s = s & "Static load " & Format(mWstatic, "0.0") & " N (" & mBlastDirection & "), static displacement " & Format(mStaticDisplacement * 1000, "0.000") & " mm" & vbCrLf
        End If
        s = s & "Period T = 2.pi.sqrt(Me / KE) = " & Format(mSDOFperiod, "0.00000") & " s, time step " & Format(mOsc.TimeStep, "0.000000") & " s" & vbCrLf
        s = s & "Yield displacement = Rm / KE = " & Format(mYieldDisplacementC * 1000, "0.000") & " mm" & vbCrLf
        s = s & "Max. displacement " & Format(mMaxTotDisplacement * 1000, "0.000") & " mm, ductility = " & Format(mDynDuctilityPos, "0.000") & vbCrLf
        s = s & "Response: " & mstrResponseDesc & vbCrLf
        mCalcDetails = s
        txtDisplayResults.Text = s

        FillgrdSDOF()
        PlotResponse()
        ' Tabs 2 and 3 open after any run. Tab 4 stays closed in user SDOF mode, and
        ' SetupBeamDesign is only called from the beam analysis.
        SSTabMain.TabPages(2).Enabled = True
        SSTabMain.TabPages(3).Enabled = True
        SSTabMain.TabPages(4).Enabled = Not mUserSDOF
        mnuPrintSDOF.Enabled = True
        mnuPrintSDOFtable.Enabled = True
    End Sub

    'Support rotation at the maximum displacement: tan(theta) = y / (L/2), cantilevers y / L
    Private Function SupportRotation() As Double
        ' From CA_END on, the lever is the full span, otherwise half the span. For example, 20 mm
        ' over a 4000 mm span with half lever gives atan(0.01), about 0.573 deg.
        Dim lever As Double = mSpan * 0.001 * IIf(mLoading >= CA_END, 1, 0.5)
        Return Math.Atan(mMaxTotDisplacement / lever) * 180 / Math.PI
    End Function

    Private Sub SetupgrdSDOF()
        With grdSDOF
            .Columns.Clear()
            For Each h As String In {"t (s)", "F(t) (kN)", "Accel (m/s/s)", "Vel. (m/s)", "Disp. (m)", "Plast. (m)", "Spring F (kN)", "React 1 (kN)", "React 2 (kN)"}
                .Columns.Add(h, h)
            Next
        End With
    End Sub

    Private Sub FillgrdSDOF()
        ' cols and kN run in parallel with the nine headers added by SetupgrdSDOF. The flagged
        ' force columns are shown in kN.
        Dim cols() As Integer = {RA_T, RA_FT, RA_XA, RA_XV, RA_XD, RA_XP, RA_FS, RA_RN1, RA_RN2}
        Dim kN() As Boolean = {False, True, False, False, False, False, True, True, True}
        grdSDOF.Rows.Clear()
        For j As Integer = 0 To UBound(mResponse, 1)
            Dim row(8) As Object
            For c As Integer = 0 To 8
                ' Time is written to five decimals, and every other column in scientific format.
                row(c) = Format(mResponse(j, cols(c)) / IIf(kN(c), 1000, 1), IIf(c = 0, "0.00000", "0.000E-00"))
            Next
            grdSDOF.Rows.Add(row)
        Next
    End Sub

    ''' <summary>The chosen response (cboPlot) in picResults_0, the applied force in picResults_1.</summary>
    Private Sub PlotResponse()
        ' Before the first analysis there is no response to plot.
        If mResponse Is Nothing Then Exit Sub
        Dim n As Integer = UBound(mResponse, 1)
        Dim x(n), y(n), y2(n), f(n) As Double
        Dim col As Integer = RA_XD
        Dim title As String = "Displacement", lbl As String = "(m)"
        ' Any other selection keeps the displacement plot.
        Select Case cboPlot.Text
            Case CBO_ST_VEL : col = RA_XV : title = "Velocity" : lbl = "(m/s)"
            Case CBO_ST_ACCEL : col = RA_XA : title = "Acceleration" : lbl = "(m/s/s)"
            Case CBO_ST_REACT : col = RA_RN1 : title = "Reactions 1 and 2" : lbl = "(kN)"
        End Select
        For j As Integer = 0 To n
            x(j) = mResponse(j, RA_T)
            ' Only the reaction choice is scaled to kN, with reaction 2 drawn as a second curve.
            y(j) = mResponse(j, col) / IIf(col = RA_RN1, 1000, 1)
            y2(j) = mResponse(j, RA_RN2) / 1000
            f(j) = mResponse(j, RA_FT) / 1000
        Next
        Dim p As cPlot1X_nY = PlotXY(picResults_0, x, y, title, "t (s)", lbl, IIf(col = RA_RN1, y2, Nothing))
        ' The offset and scale of each plot are kept so the mouse-move handlers can turn pixels
        ' back into data values.
        mOffsetX_0 = p.OffsetX : mOffsetY_0 = p.OffsetY : mScaleX_0 = p.ScaleX : mScaleY_0 = p.ScaleY
        p = PlotXY(picResults_1, x, f, "Applied force", "t (s)", "(kN)")
        mOffsetX_1 = p.OffsetX : mOffsetY_1 = p.OffsetY : mScaleX_1 = p.ScaleX : mScaleY_1 = p.ScaleY
    End Sub

    Private Sub cboPlot_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboPlot.SelectedIndexChanged
        PlotResponse()
    End Sub

    Private Sub picResults_0_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picResults_0.MouseMove
        ' A zero scale means nothing has been plotted yet.
        If mScaleX_0 = 0 Then Exit Sub
        lblX_0.Text = "t = " & Format((e.X - mOffsetX_0) / mScaleX_0, "0.0000")
        ' Screen y grows downward, so the value is the offset minus the pixel, divided by the
        ' scale.
        lblY_0.Text = "y = " & Format((mOffsetY_0 - e.Y) / mScaleY_0, "0.000E-00")
    End Sub

    Private Sub picResults_1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picResults_1.MouseMove
        If mScaleX_1 = 0 Then Exit Sub
        lblX_1.Text = "t = " & Format((e.X - mOffsetX_1) / mScaleX_1, "0.0000")
        lblY_1.Text = "F = " & Format((mOffsetY_1 - e.Y) / mScaleY_1, "0.000")
    End Sub

    Private Sub cmdCopyResult_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCopyResult.Click
        If picResults_0.Image IsNot Nothing Then My.Computer.Clipboard.SetImage(picResults_0.Image)
    End Sub

    Private Sub cmdCopyForce_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCopyForce.Click
        If picResults_1.Image IsNot Nothing Then My.Computer.Clipboard.SetImage(picResults_1.Image)
    End Sub

    Private Sub cmdPlotDLF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPlotDLF.Click
        Dim f As New frmPlotDLF
        f.Show()
        f.PlotDLF(mLoadTimeHistory)
    End Sub

    ''' <summary>The user's own SDOF (mass, stiffness, damping, load limits, time step) under the blast load or the forcing.</summary>
    Private Sub cmdUserSDOF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUserSDOF.Click
        ' Val gives 0 for text that is not a number, so an empty mass, stiffness or load limit is
        ' rejected by the checks below. The time step is not checked here.
        mUserSDOFMass = Val(txtUserSDOF_0.Text)
        mUserKe = Val(txtUserSDOF_1.Text)
        mUserDampingPercent = Val(txtUserSDOF_2.Text)
        mUserElasticLoadLimitC = Val(txtUserSDOF_3.Text)
        mUserElasticLoadLimitT = Val(txtUserSDOF_4.Text)
        mUserTimestep = Val(txtUserSDOF_5.Text)
        If mUserSDOFMass <= 0 Or mUserKe <= 0 Then
            DisplayError(lblUserSDOFerror, "Mass and stiffness must be > 0")
            Exit Sub
        End If
        If mUserElasticLoadLimitC <= 0 Or mUserElasticLoadLimitT <= 0 Then
            DisplayError(lblUserSDOFerror, "Load limits must be > 0")
            Exit Sub
        End If
        If mIsUsingForcing Then
            If mForcingF = 0 Or mForcingT <= 0 Then
                DisplayError(lblUserSDOFerror, "Enter the force and its duration")
                Exit Sub
            End If
            'constant force F for the time T
            ReDim mLoadTimeHistory(2, 2)
            ' Only rows and columns 1 to 2 are filled. Row 1 is (0, F) and row 2 is (T, F), a
            ' constant force for the time T.
            mLoadTimeHistory(1, 1) = 0 : mLoadTimeHistory(1, 2) = mForcingF
            mLoadTimeHistory(2, 1) = mForcingT : mLoadTimeHistory(2, 2) = mForcingF
            PlotXY(picLoadHistory, New Double() {0, mForcingT}, New Double() {mForcingF / 1000, mForcingF / 1000}, "Forcing", "t (s)", "F (kN)")
            mLoadingDataApplied = False 'the blast table is replaced: it must be applied again
        ElseIf Not mLoadingDataApplied Then
            DisplayError(lblUserSDOFerror, "Apply the blast load history")
            Exit Sub
        End If
        ' The error is cleared only after every check has passed.
        DisplayError(lblUserSDOFerror, "clear")
        mOsc = New cOscillator
        With mOsc
            ' One mass is used for every range, since the user SDOF has no load-mass factors. No
            ' static load is set here.
            .MassElastic = mUserSDOFMass : .MassElastoPlastic = mUserSDOFMass : .MassPlastic = mUserSDOFMass
            .Stiffness = mUserKe
            .ResistanceElastic = mUserElasticLoadLimitC
            ' The elastic resistance and the positive maximum take the same limit.
            .ResistanceMaxC = mUserElasticLoadLimitC
            .ResistanceMaxT = mUserElasticLoadLimitT
            .DampingRatio = mUserDampingPercent / 100
            .TimeStep = mUserTimestep
            .SetLoadHistory(mLoadTimeHistory)
        End With
        RunOscillator()
        ShowResults()
        ' Opens the results tab. The reactions are not computed in this mode, and ShowResults
        ' shows spring forces instead.
        SSTabMain.SelectedIndex = 2
    End Sub
End Class
