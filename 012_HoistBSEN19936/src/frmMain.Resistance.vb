' Performs three checks for a beam carrying a trolley on its bottom flange: a service stress check
' at three flange points plus web shear, the local resistance of the bottom flange to wheel loads
' at mid span and at the beam end, and a lateral-torsional buckling interaction check. All three
' read form-level fields (spans, wheel spacing, wheel loads, section mS, yield stress mFy) and
' store their interaction ratios back into fields. Each appends its working to the calculation
' report through AddCalcDetails, so the report follows the order in which they are called.
' GetBeamStresses uses the service loads (suffix _ser), while the other two use the design loads.
' GetBeamStresses reads mStressFactors, which must be filled before it runs.
Imports System.Math

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form



#Region "Stress state check"
    ''' <summary>
    ''' Adds the major moment stress, the minor moment stress and the wheel-load local stresses at
    ''' flange points 0, 1 and 2 into an equivalent stress for each point. The largest is stored,
    ''' along with the cantilever root check and the web shear ratio.
    ''' </summary>
    Private Sub GetBeamStresses()
        ' At 0. sigma_x0 = My/Wy + local stress from wheel loads
        ' At 1. sigma_x1 = My/Wy + minor moment stress + local stress from wheel loads

        Dim momentQmidspan1, momentQmidspan2 As Double 'major moments at mid span1
        Dim momentHmidspan1, momentHmidspan2 As Double 'minor moments at mid span1
        Dim beamxstress_mid0, beamxmoment_mid1, beamxmoment_end2 As Double
        Dim beamymoment_mid1, beamymoment_end2 As Double
        ' beam minor moment stresses
        Dim devstress_minor_end1, devstress_minor_mid1, devstress_minor_mid2 As Double
        Dim f_ox_Ed_1_ser, f_ox_Ed_2_ser As Double 'selfweight moments in span 1 and span 2
        Dim s1, s2, s3 As Double 'stresses in x direction at 3 points
        Dim sy1, sy2, sy3 As Double 'local stresses in y direction at 3 points
        Dim equiv1_ser, equiv2_ser, equiv3_ser As Double 'equiv stress at 3 points
        Dim rat1_ser, rat2_ser, rat3_ser As Double
        Dim q1, q2 As Double

        ' calculate stress from span1
        ' mid span, point 1
        momentQmidspan1 = mFzTotal_ser / 2 * (mSpan1 - mWheelCentres) / 2
        momentHmidspan1 = mFyTotal_ser / 2 * (mSpan1 - mWheelCentres) / 2
        ' second load, 1 wheel set at mid span
        If (mWheelCentres > mSpan1 / 2) Then
            momentQmidspan2 = 1 / 2 * mFzTotal_ser * mSpan1 / 4
            momentHmidspan2 = 1 / 2 * mFyTotal_ser * mSpan1 / 4
        Else
            q1 = mFzTotal_ser * (mSpan1 / 2 - mWheelCentres) / mSpan1
            q2 = mFyTotal_ser * (mSpan1 / 2 - mWheelCentres) / mSpan1
            momentQmidspan2 = q1 * mSpan1 / 2
            momentHmidspan2 = q2 * mSpan1 / 2
        End If
        ' These hold moments in N·mm. Only later division by Zmajor or Zminor
        ' makes stresses. The larger of the two trolley positions governs.
        beamxmoment_mid1 = Math.Max(momentQmidspan1, momentQmidspan2)
        beamymoment_mid1 = Math.Max(momentHmidspan1, momentHmidspan2)

        ' check end moment, point 2
        If (mSpan2 > mWheelCentres) Then
            beamxmoment_end2 = mFzTotal_ser * (mSpan2 - mWheelCentres / 2)
            beamymoment_end2 = mFyTotal_ser * (mSpan2 - mWheelCentres / 2)
        Else
            beamxmoment_end2 = mFzTotal_ser / 2 * mSpan2
            beamymoment_end2 = mFyTotal_ser / 2 * mSpan2
        End If

        ' selfweight moment at mid span1
        f_ox_Ed_1_ser = mBeamSW_N * mSpan1 ^ 2 / 8  ' bending at span 1.
        ' selfweight moment at end 2
        f_ox_Ed_2_ser = mBeamSW_N * mSpan2 ^ 2 / 2 ' bending at span 2.

        ' major moment stress at mid span1
        beamxstress_mid0 = (beamxmoment_mid1 + f_ox_Ed_1_ser) / mS.Zmajor

        ' minor moment stresses at points 0, 1 and 2
        devstress_minor_end1 = 0
        ' The minor moment stress is doubled, matching the 0.5·Mz.Rd used in the buckling check.
        ' At point 1 it is scaled linearly from the flange tip toward the web by (B/2 − n)/(B/2);
        ' for B = 200 and n = 20 the factor is 0.8. Point 0 takes none and point 2 takes the full
        ' value.
        devstress_minor_mid1 = 2 * beamymoment_mid1 / mS.Zminor * (0.5 * mS.Bflange - mWheelDistance) / (0.5 * mS.Bflange)
        devstress_minor_mid2 = 2 * beamymoment_mid1 / mS.Zminor

        ' local stresses from wheel loads
        s1 = (mStressFactors(0, 1)) * mFzWheel_ser / mS.Tflange ^ 2
        s2 = (mStressFactors(1, 1)) * mFzWheel_ser / mS.Tflange ^ 2
        s3 = (mStressFactors(2, 1)) * mFzWheel_ser / mS.Tflange ^ 2
        sy1 = mStressFactors(0, 2) * mFzWheel_ser / mS.Tflange ^ 2
        sy2 = mStressFactors(1, 2) * mFzWheel_ser / mS.Tflange ^ 2
        sy3 = mStressFactors(2, 2) * mFzWheel_ser / mS.Tflange ^ 2

        ' The magnitude of the local x stress is added to the global stresses, so its sign never
        ' reduces the total.
        s1 = Math.Abs(s1) + beamxstress_mid0 + devstress_minor_end1
        s2 = Math.Abs(s2) + beamxstress_mid0 + devstress_minor_mid1
        s3 = Math.Abs(s3) + beamxstress_mid0 + devstress_minor_mid2
        ' This is the usual two-axis equivalent stress √(sx² + sy² − sx·sy) with sy treated as
        ' compressive. For sx = 100 and sy = 50 it gives √17500 ≈ 132.3.
        equiv1_ser = (Math.Sqrt(s1 ^ 2 + Math.Pow(sy1, 2) + s1 * Math.Abs(sy1))) '0
        equiv2_ser = (Math.Sqrt(s2 ^ 2 + Math.Pow(sy2, 2) + s2 * Math.Abs(sy2))) '1
        equiv3_ser = (Math.Sqrt(s3 ^ 2 + Math.Pow(sy3, 2) + s3 * Math.Abs(sy3))) '2

        ' Ratios are taken directly against fy, so the report's γM.ser is effectively 1.
        rat1_ser = equiv1_ser / mFy
        rat2_ser = equiv2_ser / mFy
        rat3_ser = equiv3_ser / mFy


        mIR_7_5_1 = Math.Max(Math.Max(rat1_ser, rat2_ser), rat3_ser)
        mf_xEd1_ser = Math.Max(Math.Max(s1, s2), s3)
        mEquivStress1 = Math.Max(Math.Max(equiv1_ser, equiv2_ser), equiv3_ser)

        'check moment at R2, for cantilevers.
        mf_xEd2_ser = (beamxmoment_end2 + f_ox_Ed_2_ser) / mS.Zmajor + (2 * beamymoment_end2 / mS.Zminor)
        mf_yEd2_ser = 0
        mEquivStress2 = Math.Sqrt(Math.Pow(mf_xEd2_ser, 2) + Math.Pow(mf_yEd2_ser, 2) - (mf_xEd2_ser * mf_yEd2_ser))
        mIR_7_5_2 = mEquivStress2 / mFy

        ' shear stress in web
        mTor_Ed1_ser = mFzTotal_ser / (mS.Depth * mS.tweb)
        mTor_Ed2_ser = mFzTotal_ser * mSpan2 / mSpan1 / (mS.Depth * mS.tweb)
        mTor_Ed2_ser = Math.Max(mTor_Ed1_ser, mTor_Ed2_ser)
        mIR_7_5_shear = mTor_Ed2_ser / (mFy / Math.Sqrt(3))

        AddCalcDetails("7.5 Reversible behaviour")
        AddCalcDetails("Stress state check")
        AddCalcDetails(" Shear in web (shear in flange taken as zero)")
        AddCalcDetails(" " & mchrTau & "_Ed.ser = max web shear stress = " & Format(mTor_Ed1_ser, "0.0"))
        AddCalcDetails("  IR = (7.2b) / ( fy / " & mchrGamma & "M.ser) = " & mIR_7_5_shear.ToString("0.00"))

        AddCalcDetails(" The flange local stresses from wheel loads are calculated previously (table 5.2.")
        AddCalcDetails(" Check for load mid of span1 or one wheel set at mid span1 and at end of for cantilevers.")
        AddCalcDetails(" Span 1 load gives wheel load effects, check for beam moments (only) at R2 for cantilevers.")
        AddCalcDetails(" My.Ed.ser includes the beam selfweight. ")
        AddCalcDetails("For trolley at span1 centre My.Ed.ser= " & ((momentQmidspan1 + f_ox_Ed_1_ser) / 1000000).ToString("0.00") & " One wheel set, My.ED.ser = " & ((momentQmidspan2 + f_ox_Ed_1_ser) / 1000000).ToString("0.00"))
        AddCalcDetails(" Check the bottom of the flange, where x0 stress is +ve and y0 stress is -ve.")
        AddCalcDetails(" Span 1.  (refer to fig 5.6) ")
        AddCalcDetails(" At 0. " & mchrSigma & "_x.Ed.ser0 = My.Ed.ser/elastic modulus (major)  + " & mchrSigma & "_ox.Ed.se0")
        AddCalcDetails("        " & mchrSigma & "_y.Ed.ser0 = " & Format(mf_oyEdser, "0.00"))
        AddCalcDetails(" At 1. " & mchrSigma & "_x.Ed.ser1 =  My.Ed.ser/elastic modulus (major) + minor axis moment stress + " & mchrSigma & "_ox.Ed.ser1")
        AddCalcDetails("        " & mchrSigma & "_y.Ed.ser1= " & Format(mStressFactors(1, 2) * mFzWheel_ser / mS.Tflange ^ 2, "0.00"))
        AddCalcDetails(" At 2. " & mchrSigma & "_x.Ed.ser = My.Ed.ser/elastic modulus (major) + Mz.Ed.ser/elastic modulus (minor) + " & mchrSigma & "_ox.Ed.ser2")
        AddCalcDetails("        " & mchrSigma & "_y.Ed.ser= 0")

        AddCalcDetails(" (7.2d).   At  0 = " & equiv1_ser.ToString("0.00") & "     at 1 = " & equiv2_ser.ToString("0.00") & "     at 2 = " & equiv3_ser.ToString("0.00"))
        AddCalcDetails(" IR = (7.2d) / (fy / " & mchrGamma & "M.ser) = " & Format(mIR_7_5_1, "0.00"))

        If mIsCantilever Then
            AddCalcDetails(" Span 2. Check major and minor moments at R2.")
            AddCalcDetails(" " & mchrSigma & "_x.Ed2.ser = My.Ed.ser/elastic modulus (major) + Mz.Ed.ser/elastic modulus (minor)")
            AddCalcDetails(" " & mchrSigma & "_x.Ed2.ser= " & Format((beamxmoment_end2 + f_ox_Ed_2_ser) / mS.Zmajor, "0.00") & " + " & Format(2 * beamymoment_mid1 / mS.Zminor, "0.0"))
            AddCalcDetails(" " & mchrSigma & "_y.Ed.ser= 0")
            AddCalcDetails(" (7.2d) = " & Format(mEquivStress2, "0.00"))
            AddCalcDetails(" IR = (7.2d) / ( fy / " & mchrGamma & "M.ser) = " & Format(mIR_7_5_2, "0.00"))
        End If
        AddCalcDetails(" ")

    End Sub
#End Region

#Region "6.7 Resistance of bottom flanges to wheel loads"
    ''' <summary>
    ''' Finds the effective flange lengths for a wheel away from the beam end and for one near the
    ''' end, then turns each into a flange resistance Ff.Rd and a ratio against the wheel load,
    ''' increased by mK_superimposed.
    ''' </summary>
    Private Sub GetFlangeLocalResistance()
        'table 6.2
        Dim mm, mleff_mid, mleff_end, mleffmaxend, mleffmaxmid, mn, mxw, mxe As Double
        Dim Moment_Ed_mid, MomentStress_Ed_mid As Double

        AddCalcDetails("6.7 Resistance of bottom flanges to wheel loads") ' resistance of beam bottom flange to wheel loads

        mxw = mWheelCentres
        mxe = mEndDistanceXe
        mn = mWheelDistance

        'resistance of half unstiffened flange  (table 6.2)
        mm = 0.5 * (mS.Bflange - mS.tweb) - 0.8 * mS.radius - mn
        AddCalcDetails("m= " & Format(mm, "0.00") & "  n= " & CStr(mn) & "  xw= " & CStr(mxw) & "  xe= " & CStr(mxe))
        AddCalcDetails("tf= " & Format(mS.Tflange, "0.00"))

        ' mn = n, distance between wheel and edge of flange
        ' mm = m, distance between web and wheel

        ' wheel remote from the beam end
        If (mxw >= 4 * Sqrt(2) * (mm + mn)) Then
            mleff_mid = 4 * Sqrt(2) * (mm + mn)
        Else
            mleff_mid = 2 * Sqrt(2) * (mm + mn) + 0.5 * mxw
        End If
        AddCalcDetails("Wheel remote (tbl 6.2 (b)) l_eff= " & Format(mleff_mid, "0.00"))

        ' The end case is only worked out when the wheel is within 2√2(m+n) of the end. The flag
        ' set here decides below whether an end resistance is computed at all.
        If (mxe <= (Sqrt(2) * 2 * (mm + mn))) Then
            ' beam end footprint checked
            mFlangeEndCheckNotRequired = False
            If mHaveEndSupport Then
                ' plate edge is supported (d)
                mleffmaxend = 2 * Sqrt(2) * (mm + mn) + mEndDistanceXe + (2 * (mm + mn) ^ 2 / mEndDistanceXe)
                If (mxw >= mleffmaxend) Then
                    mleff_end = mleffmaxend
                Else
                    mleff_end = Sqrt(2) * (mm + mn) + (mEndDistanceXe + mxw) / 2 + (mm + mn) ^ 2 / mEndDistanceXe
                End If
                AddCalcDetails("End supported (tbl 6.2 (d)) l_eff= " & Format(mleff_end, "0.00"))
            Else
                ' plate edge is unsupported (c)
                mleff_end = 2 * (mm + mn) * (mEndDistanceXe / mm + Sqrt(1 + (mEndDistanceXe / mm) ^ 2))
                mleffmaxend = 2 * Sqrt(2) * (mm + mn) + mEndDistanceXe
                If (mxw >= mleffmaxend) Then
                    mleffmaxmid = Sqrt(2) * (mm + mn) + mEndDistanceXe
                    If (mleff_end > mleffmaxmid) Then
                        mleff_end = mleffmaxmid
                    End If
                Else
                    mleffmaxmid = Sqrt(2) * (mm + mn) + ((mxw + mEndDistanceXe) / 2)
                    If (mleff_end > mleffmaxmid) Then
                        mleff_end = mleffmaxmid
                    End If
                End If
                AddCalcDetails("End unsupported (tbl 6.2 (c)) l_eff= " & Format(mleff_end, "0.00"))
            End If
        Else
            '6.7.5 (3) check for end wheel not required, if Xe > 2*Sqrt(2) * (m + n)
            mFlangeEndCheckNotRequired = True
        End If

        ' flange stress from major moment at mid span1
        Moment_Ed_mid = mFzTotal / 2 * (mSpan1 - mWheelCentres) / 2 + 1.35 * mBeamSW_N * mSpan1 ^ 2 / 8
        ' The stress is taken at the flange mid-thickness, at distance (D − tf)/2 from the axis.
        MomentStress_Ed_mid = Moment_Ed_mid * 0.5 * (mS.Depth - mS.Tflange) / mS.Ixx

        ' Ff.Rd = l_eff·tf²·fy/(4m), reduced by 1 − (σ/fy)². For l_eff = 444.4, tf = 10, fy = 275,
        ' m = 66.4 and σ = 100, this is 46013 N × 0.868 ≈ 39940 N.
        mFfRd_span = mleff_mid * mS.Tflange ^ 2 * mFy / Sqrt(1) / (4 * mm) * (1 - (MomentStress_Ed_mid / (mFy / Sqrt(1))) ^ 2)
        mIRflangeSpan = Abs((mK_superimposed * mFzWheel) / mFfRd_span)

        AddCalcDetails("Load at point of max beam moment (middle of span1)")
        AddCalcDetails("f_f.Ed from Myy (MPa) = " & Format(MomentStress_Ed_mid, "0.00"))
        AddCalcDetails("Ff.Rd (span) (kN) = " & Format(mFfRd_span * N_kN, "0.00"))

        ' Zeroing the moment stress means the end resistance gets no moment reduction: its bracket
        ' equals 1.
        MomentStress_Ed_mid = 0
        If mFlangeEndCheckNotRequired Then
            AddCalcDetails("Load at beam end")
            AddCalcDetails("Xe > 2 * sqr(2) * (m+n). Check not required")
            ' When the end check is not needed, a zero ratio is reported for the end.
            mIRflangeEnd = 0
        Else
            mFfRd_end = mleff_end * mS.Tflange ^ 2 * mFy / Sqrt(1) / (4 * mm) * (1 - MomentStress_Ed_mid / (mFy / Sqrt(1)))
            mIRflangeEnd = Abs((mK_superimposed * mFzWheel) / mFfRd_end)
            AddCalcDetails("Load at beam end")
            AddCalcDetails("f_f.Ed from Myy (MPa) = " & Format(MomentStress_Ed_mid, "0.00"))
            AddCalcDetails("Ff.Rd (end) (kN) = " & Format(mFfRd_end * N_kN, "0.00"))
        End If

        AddCalcDetails("IRs for flange local loading.")
        AddCalcDetails("For wheels closer than 1.5B the applied wheel load Fz.Ed is increased by k = " & mK_superimposed.ToString("0.00"))
        AddCalcDetails("At span k*Fz.Ed/Ff.Rd = " & Format(mIRflangeSpan, "0.000"))
        AddCalcDetails("At end  k*Fz.Ed/Ff.Rd = " & Format(mIRflangeEnd, "0.000") & vbNewLine)

    End Sub
#End Region

#Region "Annex A, Assessment of LTB"
    ''' <summary>
    ''' Sets up a single cEurocode3_2005 calculation with the longest buckling length and the larger
    ''' major design moment. It reads back χLT, Mb.Rd and Mz.Rd, and forms the Annex A interaction
    ''' sums for span 1 and span 2.
    ''' </summary>
    Private Sub GetLTB_Assessment()
        Dim mMsg As New cMessage
        Dim mMsgs As New Collection
        Dim m_myEurocode3 As cEurocode3_2005

        AddCalcDetails("Annex A, Assessment of LTB")
        AddCalcDetails("Ignore the torsion component as the structural model is to use the bottom flange to take the lateral load, see 5.6.2 (4)")
        ' Each span's compression flange length is the span times its K factor. Only the longer
        ' one is passed to the buckling calculation.
        mSpan1_Lc = mSpan1 * mSpan1_K_LTB
        mSpan2_Lc = mSpan2 * mSpan2_K_LTB
        mSpan_Lc = Math.Max(mSpan1_Lc, mSpan2_Lc)

        AddCalcDetails("span 1 compression flange buckling length = K_LTB1 * span 1= " & CStr(mSpan1_K_LTB) & "x" & CStr(mSpan1) & " = " & Format(mSpan1_Lc, "0.0"))
        If mIsCantilever Then
            AddCalcDetails("span 2 compression flange buckling length = K_LTB2 * span 2= " & CStr(mSpan2_K_LTB) & "x" & CStr(mSpan2) & " = " & Format(mSpan2_Lc, "0.0"))
        End If
        AddCalcDetails("Maximum compression flange buckling length = " & Format(mSpan_Lc, "0.0"))

        mMyy1_Ed = mFzTotal * mSpan1 / 4
        mMzz1_Ed = mFyTotal * mSpan1 / 4
        ' Design moments use the same symmetric two-wheel-set formula as the service check, but
        ' with the design loads and no self-weight.
        mMyy1_Ed = mFzTotal / 2 * (mSpan1 - mWheelCentres) / 2
        mMzz1_Ed = mFyTotal / 2 * (mSpan1 - mWheelCentres) / 2

        ' A simple beam has no span-2 moment. Otherwise the cantilever root moment takes the whole
        ' load at distance span2.
        If mIsSimple Then
            mMyy2_Ed = 0
            mMzz2_Ed = 0
        Else
            mMyy2_Ed = mFzTotal * mSpan2
            mMzz2_Ed = mFyTotal * mSpan2
        End If

        ' The object is configured in full before CodeCheck runs, and its resistances are read
        ' only after that call.
        m_myEurocode3 = New cEurocode3_2005

        With m_myEurocode3
            .Section = mS
            .Rolled = mIsRolled
            .Welded = Not mIsRolled
            .GammaM0 = mGammaM0
            .GammaM1 = mGammaM1
            ' These are the imperfection factors for lateral-torsional buckling curves a to d.
            .aLT_a = 0.21
            .aLT_b = 0.34
            .aLT_c = 0.49
            .aLT_d = 0.76
            .Lb = mSpan_Lc
            ' Zero lengths and design actions (save My.Ed, which sets the section class) are supplied
            ' because only the resistances Chi_LT, MbyRd and MczRd are read back.
            .LcolY = 0
            .LcolZ = 0
            .cMlt = 1.0
            .Cmy = 1.0
            .Cmz = 1.0
            .C1LTB = 1.4
            .C2LTB = -0.6
            .kLTB = 1
            .Neta = 1
            .Fy = mFy
            .Fu = 1.4 * mFy
            .Pdaxial = 0
            .MdMajor = Math.Max(mMyy1_Ed, mMyy2_Ed)
            .MdMinor = 0
            .VSd = 0
            .CodeCheck()

            ' Both lists are cleared and hidden on each run, so messages from an earlier run do
            ' not remain. Errors then beep and reopen the error list.
            lstErrors.Items.Clear()
            lstErrors.Visible = False
            lstWarnings.Items.Clear()
            lstWarnings.Visible = False

            mMsgs = .ErrorsCollection
            If mMsgs.Count > 0 Then
                Beep()
                lstErrors.Visible = True
                For Each mMsg In mMsgs
                    DisplayListError(lstErrors, mMsg.Message)
                Next
            End If
            mMsgs = .WarningsCollection
            If mMsgs.Count > 0 Then
                For Each mMsg In mMsgs
                Next
            End If
        End With

        ' Design moments are converted from N·mm with Nmm_kNm before dividing by the returned
        ' resistances. The minor term is doubled to compare against 0.5·Mz.Rd. For example,
        ' 100/200 + 2·10/60 = 0.5 + 0.333 = 0.83.
        mChiLT = m_myEurocode3.Chi_LT
        mMy_Rd = m_myEurocode3.MbyRd
        mMz_Rd = m_myEurocode3.MczRd
        mIR_LTB_Myy1 = mMyy1_Ed * Nmm_kNm / mMy_Rd
        mIR_LTB_Mzz1 = (2 * mMzz1_Ed * Nmm_kNm / mMz_Rd)
        mIR_LTB_Myy2 = mMyy2_Ed * Nmm_kNm / mMy_Rd
        mIR_LTB_Mzz2 = (2 * mMzz2_Ed * Nmm_kNm / mMz_Rd)

        ' Each span's Eq (A.1) total is the sum of its major and minor ratios.
        AddCalcDetails("Interaction checks" & vbNewLine)
        AddCalcDetails("Resistance moments")
        AddCalcDetails(" X_LT (1993-1-1, 6.3.2.3(1)) = " & Format(mChiLT, "0.00"))
        AddCalcDetails(" Mb.Rd (1993-1-1) = " & Format(mMy_Rd, "0.00"))
        AddCalcDetails(" Mz.Rd (1993-1-1) = " & Format(mMz_Rd, "0.00"))
        AddCalcDetails("Design moments (kNm)")

        AddCalcDetails("Span 1")
        AddCalcDetails(" My.Ed = " & Format(mMyy1_Ed * Nmm_kNm, "0.00"))
        AddCalcDetails(" Mz.Ed = " & Format(mMzz1_Ed * Nmm_kNm, "0.00"))
        AddCalcDetails(" My.Ed/My.Rd (major axis bending) = " & Format(mIR_LTB_Myy1, "0.00"))
        AddCalcDetails(" Mz.Ed/0.5*Mz.Rd (minor axis bending) = " & Format(mIR_LTB_Mzz1, "0.00"))
        AddCalcDetails(" Eq (A.1) total  = " & Format(mIR_LTB_Myy1 + mIR_LTB_Mzz1, "0.00"))

        AddCalcDetails("Span 2")
        AddCalcDetails(" My.Ed = " & Format(mMyy2_Ed * Nmm_kNm, "0.00"))
        AddCalcDetails(" Mz.Ed = " & Format(mMzz2_Ed * Nmm_kNm, "0.00"))
        AddCalcDetails(" My.Ed/My.Rd (major axis bending) = " & Format(mIR_LTB_Myy2, "0.00"))
        AddCalcDetails(" Mz.Ed/0.5*Mz.Rd (minor axis bending) = " & Format(mIR_LTB_Mzz2, "0.00"))
        AddCalcDetails(" Eq (A.1) total  = " & Format(mIR_LTB_Myy2 + mIR_LTB_Mzz2, "0.00"))
        AddCalcDetails("")

    End Sub

#End Region
End Class
