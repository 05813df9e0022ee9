Option Strict Off
Option Explicit On

Namespace AISC_360_16_10

    ''' <summary>
    ''' Member check to AISC 360-16 (or 360-10 when Spec2010 is set), LRFD or ASD, in kip, inch and
    ''' ksi: D2 tension, E3/E4/E7 compression, F2-F9 flexure, G2-G5 shear, H1-1 combined and H3
    ''' torsion of round and rectangular HSS, with B1 of Appendix 8 on the moments.
    ''' Shapes: "I" (also singly symmetric), "[" channel, "[]" box, "O" round, "T" tee (flange on top;
    ''' Mxx positive puts the stem in compression).
    ''' </summary>
    Public Class cAISC2016

        ''' <summary>
        ''' Elastic and shear moduli in ksi, fixed for every check. Most slenderness limits below
        ''' scale with Sqrt(E / Fy); for example, Fy = 50 gives Sqrt(580) = 24.08.
        ''' </summary>
        Public Const E As Double = 29000.0#
        Public Const G As Double = 11200.0#

        ' ---- inputs ----
        Public DesignBasis_LRFDorASD As String = "LRFD"
        ''' <summary>
        ''' Must be set before Codecheck, which reads its ID, description and shape before it tests
        ''' Area.
        ''' </summary>
        Public Section As cSectionProperties
        ''' <summary>
        ''' Unbraced length for lateral-torsional buckling in F2 and F9. Round HSS also use it for
        ''' shear when Lv is zero, and as the torsion length.
        ''' </summary>
        Public Lb As Double
        ''' <summary>
        ''' Column lengths about x, y and z. A zero x or y length gives an elastic stress of
        ''' 1.0E+30, so that axis never governs. A zero z length skips E4 entirely.
        ''' </summary>
        Public Lcolx As Double
        Public Lcoly As Double
        Public Lcolz As Double
        Public Fy As Double
        ''' <summary>
        ''' A negative value takes the D2 tension branch. Combined uses the magnitude for the ratio
        ''' and applies B1 only when the value is positive.
        ''' </summary>
        Public Paxial As Double          'compression positive
        ''' <summary>
        ''' The sign matters for tees, where it picks the side in compression, and for the signed
        ''' top and bottom stresses. The ratios use only its magnitude.
        ''' </summary>
        Public Mxx As Double
        Public Myy As Double
        Public Vshear As Double
        ''' <summary>
        ''' Only "O" and "[]" sections get a torsional strength. For every other shape Tc stays
        ''' zero, so H3-6 cannot apply.
        ''' </summary>
        Public Torsion As Double         'kip-in, round and box sections
        ''' <summary>
        ''' Zero falls back to Lb in the round HSS shear check.
        ''' </summary>
        Public Lv As Double              'G5 distance from maximum to zero shear
        Public Cb As Double = 1.0#
        ''' <summary>
        ''' Numerator of B1 for both axes in Combined.
        ''' </summary>
        Public Cm As Double = 1.0#
        Public InputUnits As String = "US"
        Public Spec2010 As Boolean
        Public DataDisplayContents As String = ""
        ' Phi (LRFD) and Omega (ASD) for tension, compression, bending and shear; 0 = the code's value
        Public PhiAISC_t, PhiAISC_c, PhiAISC_b, PhiAISC_v As Double
        Public Omega_t, Omega_c, Omega_b, Omega_v As Double

        ' ---- results (capacities are phi.Rn or Rn/Omega) ----
        Public CodeCheckEquation As String = ""
        ''' <summary>
        ''' ir1 and ir2 are the axial and moment terms of H1-1, ir10 is the shear ratio, and
        ''' irTorsion is Tr/Tc. irTotal is their H1 sum, or the H3-6 value when that replaces it.
        ''' </summary>
        Public ir1 As Double, ir2 As Double, ir10 As Double, irTorsion As Double, irTotal As Double
        Public Vc_eqn As String = ""
        ''' <summary>
        ''' Design capacities, each a nominal strength times the factor returned by Factor.
        ''' </summary>
        Public Pc As Double, Mcx As Double, Mcy As Double, Vc As Double, Tc As Double
        Public Pn As Double, Fcr As Double, Fex As Double, Fey As Double, Fez As Double, Fe As Double
        Public Mp As Double, My As Double, Lp As Double, Lr As Double, rts As Double
        Public FlangeRatio As Double, FlangeLp As Double, FlangeLr As Double, FlangeClass As String = ""
        Public WebRatio As Double, WebLp As Double, WebLr As Double, WebClass As String = ""
        Public CompEqn As String = "", FlexEqnX As String = "", FlexEqnY As String = "", Cv As Double
        ''' <summary>
        ''' Both B1 factors are reset to 1 on every run, so they stay at 1 for tension or zero axial
        ''' load.
        ''' </summary>
        Public B1_x As Double = 1, B1_y As Double = 1, Pe1x As Double, Pe1y As Double
        Public B1_Mux As Double, B1_Muy As Double
        ''' <summary>
        ''' FcActual follows the sign of Paxial. FbxBottomActual carries the opposite sign to
        ''' FbxTopActual.
        ''' </summary>
        Public FcActual As Double, FbxTopActual As Double, FbxBottomActual As Double, FbyActual As Double
        Public FvActual As Double, FvTorsion As Double
        ''' <summary>
        ''' Each holds phi for LRFD or 1/Omega for ASD, so a capacity is always this factor times
        ''' the nominal strength.
        ''' </summary>
        Public phi_t, phi_c, phi_b, phi_v, phi_tor As Double
        Public phi_vUsed As Double      'phi_v, or the G2.1a factor for rolled I webs
        ''' <summary>
        ''' Both lists are emptied at the start of each Codecheck. An entry in Errors after the
        ''' section test means the results were not recomputed.
        ''' </summary>
        Public Errors As New List(Of String)
        Public Warnings As New List(Of String)

        ''' <summary>
        ''' Collects one report line per Add call. It is cleared at the start of Codecheck and
        ''' exposed through CalculationDetails.
        ''' </summary>
        Private mSb As New System.Text.StringBuilder

        ''' <summary>The governing ratio: combined, shear or torsion.</summary>
        Public ReadOnly Property MaxRatio As Double
            Get
                ' H3-6 already folds the shear and torsion ratios into irTotal. Here the three are
                ' only compared; for example 0.80, 0.30 and 0.10 give 0.80.
                Return Math.Max(irTotal, Math.Max(ir10, irTorsion))
            End Get
        End Property

        Public ReadOnly Property CalculationDetails As String
            Get
                Return mSb.ToString()
            End Get
        End Property

        Private ReadOnly Property IsLRFD As Boolean
            Get
                ' Any other string, an empty one included, selects ASD everywhere.
                Return DesignBasis_LRFDorASD = "LRFD"
            End Get
        End Property

        Private Sub Add(ByVal s As String)
            mSb.AppendLine(s)
        End Sub

        Private Function F(ByVal v As Double) As String
            ' Three decimals for every number in the report.
            Return Format(v, "0.000")
        End Function

        ''' <summary>Design strength factor: phi (LRFD) or 1/Omega (ASD), with the user's value when set.</summary>
        Private Function Factor(ByVal phiCode As Double, ByVal omegaCode As Double, ByVal phiUser As Double, ByVal omegaUser As Double) As Double
            ' A user value above zero overrides the code value. In ASD, Omega 1.67 becomes a
            ' factor of 1/1.67 = 0.599.
            If IsLRFD Then
                If phiUser > 0 Then Return phiUser
                Return phiCode
            End If
            If omegaUser > 0 Then Return 1 / omegaUser
            Return 1 / omegaCode
        End Function

        Private Function FactorText(ByVal fac As Double) As String
            ' The factor is inverted back for ASD display, so 0.599 prints as "Omega = 1.67".
            If IsLRFD Then Return "phi = " & Format(fac, "0.00")
            Return "Omega = " & Format(1 / fac, "0.00")
        End Function

        ''' <summary>
        ''' The order matters. Classify sets the ratios and classes that flexure reads. Compression,
        ''' the two flexure checks, Shear and TorsionCheck set Pc, Mcx, Mcy, ir10, Tc and irTorsion,
        ''' all of which Combined needs last.
        ''' </summary>
        Public Sub Codecheck()
            Dim s As cSectionProperties = Section
            ' Clearing here stops repeated runs from piling up report lines and messages.
            mSb.Clear() : Errors.Clear() : Warnings.Clear()
            Add("AISC 360-" & If(Spec2010, "10", "16") & "  " & If(IsLRFD, "LRFD", "ASD") & "   section " & s.ID & " " & s.UserDescription & " (" & s.Shape & ")")
            Add("Units kip, in, ksi.  Fy = " & F(Fy) & "  E = " & E & "  G = " & G)
            ' On this exit the result fields keep whatever values they already held; only Errors
            ' signals that nothing was computed.
            If Fy <= 0 Or s.Area <= 0 Then
                Errors.Add("No section or Fy")
                Exit Sub
            End If

            ' Tension, compression, bending and shear default to phi 0.9 or Omega 1.67. Torsion
            ' always takes these code values, with no user override.
            phi_t = Factor(0.9, 1.67, PhiAISC_t, Omega_t)
            phi_c = Factor(0.9, 1.67, PhiAISC_c, Omega_c)
            phi_b = Factor(0.9, 1.67, PhiAISC_b, Omega_b)
            phi_v = Factor(0.9, 1.67, PhiAISC_v, Omega_v)
            phi_tor = Factor(0.9, 1.67, 0, 0)

            ' Classify must run first, because Compression and the flexure checks read
            ' FlangeRatio, WebRatio and their limits.
            Classify(s)
            Compression(s)
            FlexureMajor(s)
            FlexureMinor(s)
            Shear(s)
            TorsionCheck(s)
            Combined(s)
        End Sub

        ''' <summary>Clear web depth between the fillets (h of B4.1 for rolled I and channel shapes).</summary>
        Private Function Hweb(ByVal s As cSectionProperties) As Double
            ' Depth less both flange thicknesses and two fillet radii. For example, 12 − 0.5 − 0.5
            ' − 2 × 0.3 = 10.4.
            Return s.Depth - s.Tflange1 - s.Tflange2 - 2 * s.radius
        End Function

        ' ---------------- B4.1 element slenderness ----------------
        Private Sub Classify(ByVal s As cSectionProperties)
            Dim rt As Double = Math.Sqrt(E / Fy)
            Select Case s.Shape
                Case "I", "T"
                    FlangeRatio = s.Bflange1 / (2 * s.Tflange1)
                    FlangeLp = 0.38 * rt : FlangeLr = 1.0 * rt
                    If s.Shape = "T" Then
                        ' The tee stem ratio uses the full depth. The noncompact limit is 1.03·rt
                        ' under 360-10 and 1.52·rt under 360-16.
                        WebRatio = s.Depth / s.tweb
                        WebLp = 0.84 * rt : WebLr = If(Spec2010, 1.03, 1.52) * rt
                    Else
                        WebRatio = Hweb(s) / s.tweb
                        WebLp = 3.76 * rt : WebLr = 5.7 * rt
                    End If
                Case "["
                    FlangeRatio = s.Bflange1 / s.Tflange1
                    FlangeLp = 0.38 * rt : FlangeLr = 1.0 * rt
                    WebRatio = Hweb(s) / s.tweb
                    WebLp = 3.76 * rt : WebLr = 5.7 * rt
                Case "[]"
                    ' Box walls take the flat width as the outside dimension less three
                    ' thicknesses. For example, (8 − 1.5) / 0.5 = 13.
                    FlangeRatio = (s.Bflange1 - 3 * s.Tflange1) / s.Tflange1
                    FlangeLp = 1.12 * rt : FlangeLr = 1.4 * rt
                    WebRatio = (s.Depth - 3 * s.tweb) / s.tweb
                    WebLp = 2.42 * rt : WebLr = 5.7 * rt
                Case "O"
                    ' Round sections use D/t against 0.07E/Fy and 0.31E/Fy, which are 40.6 and
                    ' 179.8 at Fy = 50. The web values copy the flange values, so both get the
                    ' same class.
                    FlangeRatio = s.Depth / s.tweb
                    FlangeLp = 0.07 * E / Fy : FlangeLr = 0.31 * E / Fy
                    WebRatio = FlangeRatio : WebLp = FlangeLp : WebLr = FlangeLr
            End Select
            FlangeClass = ClassOf(FlangeRatio, FlangeLp, FlangeLr)
            WebClass = ClassOf(WebRatio, WebLp, WebLr)
            Add("B4.1b flange b/t = " & F(FlangeRatio) & " (lp " & F(FlangeLp) & ", lr " & F(FlangeLr) & ") " & FlangeClass)
            Add("B4.1b web h/tw = " & F(WebRatio) & " (lp " & F(WebLp) & ", lr " & F(WebLr) & ") " & WebClass)
        End Sub

        Private Function ClassOf(ByVal l As Double, ByVal lp As Double, ByVal lr As Double) As String
            ' Both bounds are inclusive, so a ratio exactly at lp is compact and one exactly at lr
            ' is noncompact.
            If l <= lp Then Return "compact"
            If l <= lr Then Return "noncompact"
            Return "slender"
        End Function

        ' ---------------- D2 / E3 / E4 / E7 ----------------
        Private Sub Compression(ByVal s As cSectionProperties)
            Dim ag As Double = s.Area
            ' In tension only Pn = Fy·Ag is computed. Fe, Fcr and the slender-element reductions
            ' are left untouched.
            If Paxial < 0 Then
                Pn = Fy * ag
                Pc = phi_t * Pn
                CompEqn = "D2-1 yielding"
                Add("D2-1 tension yielding Pn = Fy.Ag = " & F(Pn) & "  " & FactorText(phi_t) & "  Pc = " & F(Pc))
                Exit Sub
            End If
            Dim pi2E As Double = Math.PI ^ 2 * E
            ' For example, Lcolx = 120 with rxx = 5 gives kx = 24 and Fex = 286,219 / 576 = 496.9
            ' ksi.
            Dim kx As Double = Lcolx / s.rxx, ky As Double = Lcoly / s.ryy
            Fex = If(kx > 0, pi2E / kx ^ 2, 1.0E+30)
            Fey = If(ky > 0, pi2E / ky ^ 2, 1.0E+30)
            Add("E3-4 Lc.x/rx = " & F(kx) & "  Fex = " & F(Fex) & "   Lc.y/ry = " & F(ky) & "  Fey = " & F(Fey))
            Fe = Math.Min(Fex, Fey)
            CompEqn = "E3"

            ' E4 torsional and flexural-torsional buckling of open sections
            Fez = 1.0E+30
            ' Only open shapes with a torsional length get E4. Box and round sections always stop
            ' at E3.
            If (s.Shape = "I" Or s.Shape = "[" Or s.Shape = "T") And Lcolz > 0 Then
                Dim x0 As Double = 0, y0 As Double = 0
                If s.Shape = "[" Then x0 = s.ShearCentreChannelMajor
                If s.Shape = "T" Or s.IsSingleSymmetricI Then y0 = s.rsc_y
                ' For a tee, y0 is Depth − Tflange1/2 − xbar.
                If s.Shape = "T" Then y0 = (s.Depth - s.Tflange1 / 2) - s.xbar
                ' r0² is the polar radius of gyration squared about the shear centre. H on the
                ' next line is 1 when both offsets are zero and falls toward 0 as they grow.
                Dim r02 As Double = x0 ^ 2 + y0 ^ 2 + (s.Ixx + s.Iyy) / ag
                Dim h As Double = 1 - (x0 ^ 2 + y0 ^ 2) / r02
                Fez = (pi2E * s.Iwarping / Lcolz ^ 2 + G * s.Jtorsion) / (ag * r02)
                Dim feE4 As Double
                ' With no offset, H = 1 and the torsional stress Fez is the elastic stress itself.
                If x0 = 0 And y0 = 0 Then
                    feE4 = Fez
                    Add("E4-2 (doubly symmetric) Fe = (pi^2.E.Cw/Lcz^2 + GJ)/(Ix+Iy) = " & F(feE4))
                ElseIf Spec2010 And s.Shape = "T" Then
                    ' 360-10 E4-2: tees use Fcry (E3 about y) and Fcrz = GJ/(Ag.r0^2), then skip E3 on the result
                    Dim fcry As Double = E3Fcr(Fey, Fy)
                    ' Fcrz leaves out the warping term, so Iwarping does not enter this branch.
                    Dim fcrz As Double = G * s.Jtorsion / (ag * r02)
                    ' For example, Fcry = 40, Fcrz = 60 and H = 0.8 give 62.5 × (1 − Sqrt(1 −
                    ' 0.768)) = 32.4.
                    Dim fcrT As Double = (fcry + fcrz) / (2 * h) * (1 - Math.Sqrt(1 - 4 * fcry * fcrz * h / (fcry + fcrz) ^ 2))
                    Add("360-10 E4-2 tee: Fcry = " & F(fcry) & "  Fcrz = " & F(fcrz) & "  H = " & F(h) & "  Fcr = " & F(fcrT))
                    ' The 360-10 tee Fcr is compared with E3 about x, and the lower one is passed
                    ' with fcrFinal True, so E7 scales it by Q rather than recomputing it.
                    Dim fcrX As Double = E3Fcr(Fex, Fy)
                    ' The Fez field reports Fcrz in this branch.
                    Fez = fcrz
                    If fcrT < fcrX Then
                        SlenderAndFinish(s, fcrT, "E4-2 (360-10)", True)
                    Else
                        SlenderAndFinish(s, fcrX, "E3", True)
                    End If
                    ' Returning here keeps the general E3 step at the end from running E3Fcr a
                    ' second time on an already final stress.
                    Exit Sub
                Else
                    ' For example, fea = 100, Fez = 80 and H = 0.8 give 112.5 × (1 − Sqrt(0.210))
                    ' = 61.0, lower than both inputs.
                    Dim fea As Double = If(s.Shape = "[", Fex, Fey)   'the axis of symmetry
                    feE4 = (fea + Fez) / (2 * h) * (1 - Math.Sqrt(1 - 4 * fea * Fez * h / (fea + Fez) ^ 2))
                    Add("E4-" & If(Spec2010, "5", "3") & " (singly symmetric) x0 = " & F(x0) & " y0 = " & F(y0) & " H = " & F(h) & "  Fez = " & F(Fez) & "  Fe = " & F(feE4))
                End If
                ' E4 replaces E3 only when its elastic stress is lower.
                If feE4 < Fe Then Fe = feE4 : CompEqn = "E4"
            End If
            ' The governing Fe goes through E3-2/E3-3, then the E7 reduction sets Pn and Pc.
            SlenderAndFinish(s, E3Fcr(Fe, Fy), CompEqn, False)
        End Sub

        ''' <summary>E3-2 / E3-3 critical stress for elastic buckling stress fe.</summary>
        Private Function E3Fcr(ByVal fe As Double, ByVal fyQ As Double) As Double
            ' For example, Fy = 50 and Fe = 100 give a ratio of 0.5 and Fcr = 0.811 × 50 = 40.6. A
            ' ratio above 2.25 takes the elastic 0.877·Fe.
            If fyQ / fe <= 2.25 Then Return 0.658 ^ (fyQ / fe) * fyQ
            Return 0.877 * fe
        End Function

        ''' <summary>E7 slender elements (360-16 effective area, 360-10 Q factors) and the final Pn.</summary>
        Private Sub SlenderAndFinish(ByVal s As cSectionProperties, ByVal fcrIn As Double, ByVal eqn As String, ByVal fcrFinal As Boolean)
            Dim ag As Double = s.Area
            ' The field is set first because EffLoss and QaWall read Fcr rather than a parameter.
            Fcr = fcrIn
            Dim rt As Double = Math.Sqrt(E / Fy)
            If Not Spec2010 Then
                ' 360-16 E7: Ae = Ag less the ineffective widths (E7-2, E7-3)
                Dim loss As Double = 0
                Select Case s.Shape
                    Case "I"
                        loss += 2 * EffLoss(s.Bflange1 / 2, s.Tflange1, 0.56 * rt, 0.22, 1.49)
                        loss += 2 * EffLoss(s.Bflange2 / 2, s.Tflange2, 0.56 * rt, 0.22, 1.49)
                        loss += EffLoss(Hweb(s), s.tweb, 1.49 * rt, 0.18, 1.31)
                    Case "["
                        loss += EffLoss(s.Bflange1, s.Tflange1, 0.56 * rt, 0.22, 1.49)
                        loss += EffLoss(s.Bflange2, s.Tflange2, 0.56 * rt, 0.22, 1.49)
                        loss += EffLoss(Hweb(s), s.tweb, 1.49 * rt, 0.18, 1.31)
                    Case "T"
                        loss += 2 * EffLoss(s.Bflange1 / 2, s.Tflange1, 0.56 * rt, 0.22, 1.49)
                        ' The tee stem uses the full depth with a limit of 0.75·rt.
                        loss += EffLoss(s.Depth, s.tweb, 0.75 * rt, 0.22, 1.49)
                    Case "[]"
                        ' Box walls come in pairs, so the loss of each wall is doubled.
                        loss += 2 * EffLoss(s.Bflange1 - 3 * s.Tflange1, s.Tflange1, 1.4 * rt, 0.2, 1.38)
                        loss += 2 * EffLoss(s.Depth - 3 * s.tweb, s.tweb, 1.4 * rt, 0.2, 1.38)
                    Case "O"
                        Dim dt As Double = s.Depth / s.tweb
                        ' The loss is Ag minus the E7 area. For example, Fy = 50 and D/t = 80 give
                        ' (0.276 + 0.667)·Ag = 0.942·Ag effective.
                        If dt > 0.11 * E / Fy Then loss = ag - (0.038 * E / (Fy * dt) + 2.0# / 3.0#) * ag
                End Select
                ' A negative loss is clamped to zero, so Ae never exceeds Ag.
                Dim ae As Double = ag - Math.Max(loss, 0)
                Pn = Fcr * ae
                Add(eqn & " Fe = " & F(Fe) & "  Fcr = " & F(Fcr) & "   E7 Ae = " & F(ae) & " (Ag = " & F(ag) & ")  Pn = Fcr.Ae = " & F(Pn))
            Else
                ' 360-10 E7: Q = Qs.Qa
                Dim qs As Double = 1, qa As Double = 1
                Select Case s.Shape
                    Case "I", "T"
                        ' 360-10 uses Qs for unstiffened flanges and Qa for stiffened walls; Q is
                        ' their product.
                        qs = QsFlange(s.Bflange1 / (2 * s.Tflange1), rt)
                        If s.Shape = "T" Then
                            Dim dt As Double = s.Depth / s.tweb
                            Dim qst As Double = 1
                            ' The tee stem has its own Qs curve, and the lower of the flange and
                            ' stem values is kept.
                            If dt > 1.03 * rt Then
                                qst = 0.69 * E / (Fy * dt ^ 2)
                            ElseIf dt > 0.75 * rt Then
                                qst = 1.908 - 1.22 * dt / rt
                            End If
                            qs = Math.Min(qs, qst)
                        Else
                            qa = QaWall(Hweb(s), s.tweb, 1, 0.34, 1.49, ag)
                        End If
                    Case "["
                        qs = QsFlange(s.Bflange1 / s.Tflange1, rt)
                        qa = QaWall(Hweb(s), s.tweb, 1, 0.34, 1.49, ag)
                    Case "[]"
                        qa = QaWall(s.Bflange1 - 3 * s.Tflange1, s.Tflange1, 2, 0.38, 1.4, ag)
                        ' Each QaWall returns the fraction of Ag that remains, so adding the two
                        ' and subtracting 1 combines both losses. For example, 0.95 + 0.97 − 1 =
                        ' 0.92.
                        qa = qa + QaWall(s.Depth - 3 * s.tweb, s.tweb, 2, 0.38, 1.4, ag) - 1
                    Case "O"
                        Dim dt As Double = s.Depth / s.tweb
                        If dt > 0.11 * E / Fy Then qa = 0.038 * E / (Fy * dt) + 2.0# / 3.0#
                End Select
                Dim q As Double = qs * qa
                ' Without a final Fcr, E3 is rerun with Q·Fy as the yield stress. A final Fcr from
                ' the 360-10 tee branch is simply scaled by Q.
                If q < 1 And Not fcrFinal Then Fcr = E3Fcr(Fe, q * Fy)
                If q < 1 And fcrFinal Then Fcr = Fcr * q
                Pn = Fcr * ag
                Add(eqn & " Fe = " & F(Fe) & "  E7 Qs = " & F(qs) & " Qa = " & F(qa) & "  Fcr = " & F(Fcr) & "  Pn = Fcr.Ag = " & F(Pn))
            End If
            ' Both specifications end here, and the equation label passed in is stored.
            Pc = phi_c * Pn
            CompEqn = eqn
            Add("Pc = " & FactorText(phi_c) & " x Pn = " & F(Pc))
        End Sub

        ''' <summary>360-16 E7-3: the width lost (times t) of an element of width b when slender at Fcr.</summary>
        Private Function EffLoss(ByVal b As Double, ByVal t As Double, ByVal lr As Double, ByVal c1 As Double, ByVal c2 As Double) As Double
            ' The element is fully effective when b/t is at or below lr·Sqrt(Fy/Fcr). For example,
            ' with a web lr of 35.9 and Fcr = 40, the limit is 40.1.
            Dim l As Double = b / t
            If l <= lr * Math.Sqrt(Fy / Fcr) Then Return 0
            ' Fel is the elastic local buckling stress, and the next line gives the effective
            ' width from the ratio of Fel to Fcr.
            Dim fel As Double = (c2 * lr / l) ^ 2 * Fy
            Dim be As Double = b * (1 - c1 * Math.Sqrt(fel / Fcr)) * Math.Sqrt(fel / Fcr)
            ' The lost width times the thickness, which is the area removed from Ag.
            Return (b - be) * t
        End Function

        ''' <summary>360-10 E7-4..6 Qs of rolled unstiffened flanges.</summary>
        Private Function QsFlange(ByVal bt As Double, ByVal rt As Double) As Double
            ' For example, with rt = 24.08, b/t = 15 lies between 13.5 and 24.8, so Qs = 1.415 −
            ' 0.74 × 15/24.08 = 0.954.
            If bt <= 0.56 * rt Then Return 1
            If bt <= 1.03 * rt Then Return 1.415 - 0.74 * bt / rt
            Return 0.69 * E / (Fy * bt ^ 2)
        End Function

        ''' <summary>360-10 E7-17/18 Qa for n stiffened walls of width b with f = Fcr (Q = 1).</summary>
        Private Function QaWall(ByVal b As Double, ByVal t As Double, ByVal n As Integer, ByVal k As Double, ByVal lim As Double, ByVal ag As Double) As Double
            ' Fcr must already hold the unreduced critical stress, which SlenderAndFinish sets
            ' before the call.
            Dim f As Double = Fcr
            If b / t < lim * Math.Sqrt(E / f) Then Return 1
            ' The effective width is capped at the full width, so a wall never adds area.
            Dim be As Double = Math.Min(b, 1.92 * t * Math.Sqrt(E / f) * (1 - k / (b / t) * Math.Sqrt(E / f)))
            ' Returns the remaining fraction of Ag after n walls each lose (b − be)·t.
            Return (ag - n * (b - be) * t) / ag
        End Function

        ' ---------------- F2 - F9 ----------------
        Private Sub FlexureMajor(ByVal s As cSectionProperties)
            Dim rt As Double = Math.Sqrt(E / Fy)
            Dim mn As Double
            Select Case s.Shape
                Case "I", "["
                    ' For a singly symmetric I, sx takes the modulus of the compression flange:
                    ' ZmajorBot when CompressionFlangeIs is 2, otherwise ZmajorTop.
                    Dim sx As Double = s.Zxx
                    If s.IsSingleSymmetricI Then sx = If(s.CompressionFlangeIs = 2, s.ZmajorBot, s.ZmajorTop)
                    ' Mp is Fy·Sxx, capped at 1.6 times Fy·sx.
                    Mp = Math.Min(Fy * s.Sxx, 1.6 * Fy * sx)
                    My = Fy * sx
                    ' ho is the distance between flange centroids.
                    Dim ho As Double = s.Depth - (s.Tflange1 + s.Tflange2) / 2
                    Dim c As Double = 1
                    If s.Shape = "[" And s.Iwarping > 0 Then c = ho / 2 * Math.Sqrt(s.Iyy / s.Iwarping)
                    rts = Math.Sqrt(Math.Sqrt(s.Iyy * s.Iwarping) / sx)
                    Lp = 1.76 * s.ryy * rt
                    Dim jc As Double = s.Jtorsion * c / (sx * ho)
                    Lr = 1.95 * rts * E / (0.7 * Fy) * Math.Sqrt(jc + Math.Sqrt(jc ^ 2 + 6.76 * (0.7 * Fy / E) ^ 2))
                    Dim mltb As Double
                    If Lb <= Lp Then
                        mltb = Mp : FlexEqnX = "F2-1 yielding"
                    ElseIf Lb <= Lr Then
                        ' The Cb-scaled interpolation runs from Mp at Lp down to 0.7·Fy·sx at Lr
                        ' and is capped at Mp.
                        mltb = Math.Min(Mp, Cb * (Mp - (Mp - 0.7 * Fy * sx) * (Lb - Lp) / (Lr - Lp)))
                        FlexEqnX = "F2-2 inelastic LTB"
                    Else
                        ' The elastic range uses the F2-4 Fcr, and the result is also capped at
                        ' Mp.
                        Dim fcrL As Double = Cb * Math.PI ^ 2 * E / (Lb / rts) ^ 2 * Math.Sqrt(1 + 0.078 * jc * (Lb / rts) ^ 2)
                        mltb = Math.Min(Mp, fcrL * sx)
                        FlexEqnX = "F2-3 elastic LTB"
                    End If
                    Add("F2 Mp = " & F(Mp) & "  Lp = " & F(Lp) & "  Lr = " & F(Lr) & "  rts = " & F(rts) & "  Lb = " & F(Lb) & "  Cb = " & F(Cb) & "  Mn(LTB) = " & F(mltb))
                    mn = mltb
                    ' Flange local buckling applies only past the compact limit. In the slender
                    ' range kc = 4/Sqrt(h/tw), held between 0.35 and 0.76; for example, h/tw = 49
                    ' gives 0.571.
                    If FlangeRatio > FlangeLp Then
                        Dim mf As Double
                        If FlangeRatio <= FlangeLr Then
                            mf = Mp - (Mp - 0.7 * Fy * sx) * (FlangeRatio - FlangeLp) / (FlangeLr - FlangeLp)
                        Else
                            Dim kc As Double = Math.Min(0.76, Math.Max(0.35, 4 / Math.Sqrt(WebRatio)))
                            mf = 0.9 * E * kc * sx / FlangeRatio ^ 2
                        End If
                        Add("F3 flange local buckling Mn = " & F(mf))
                        ' The lower of the LTB and FLB moments governs, and the label follows it.
                        If mf < mn Then mn = mf : FlexEqnX = "F3 FLB"
                    End If
                Case "[]"
                    Dim sx As Double = s.Zxx
                    ' For boxes Mp is Fy·Sxx and My is Fy·Zxx. F7-2 and F7-5 interpolate between
                    ' them.
                    Mp = Fy * s.Sxx : My = Fy * sx
                    mn = Mp : FlexEqnX = "F7-1 yielding"
                    If FlangeRatio > FlangeLp Then
                        ' For example, b/t = 35 with rt = 24.08 gives 3.57 × 35/24.08 − 4 = 1.19,
                        ' so the moment drops by 1.19·(Mp − My), capped at Mp.
                        Dim mf As Double = Math.Min(Mp, Mp - (Mp - Fy * sx) * (3.57 * FlangeRatio / rt - 4.0#))
                        If mf < mn Then mn = mf : FlexEqnX = "F7-2 FLB"
                    End If
                    If WebRatio > WebLp Then
                        Dim mw As Double = Math.Min(Mp, Mp - (Mp - Fy * sx) * (0.305 * WebRatio / rt - 0.738))
                        If mw < mn Then mn = mw : FlexEqnX = "F7-5 WLB"
                    End If
                    Add("F7 Mp = " & F(Mp) & "  Mn = " & F(mn) & " " & FlexEqnX)
                Case "O"
                    ' RoundMn sets FlexEqnY, which is copied here. FlexureMinor later calls it
                    ' again and gets the same value for the y axis.
                    mn = RoundMn(s) : FlexEqnX = FlexEqnY
                Case "T"
                    mn = TeeMn(s)
            End Select
            ' Both local buckling and LTB reach here as nominal moments, and phi_b or 1/Omega_b
            ' turns them into the capacity.
            Mcx = phi_b * mn
            Add("Mcx = " & FactorText(phi_b) & " x Mnx = " & F(Mcx) & " kip-in")
        End Sub

        Private Function RoundMn(ByVal s As cSectionProperties) As Double
            Dim dt As Double = s.Depth / s.tweb
            ' Round sections take Mp as Fy·Sxx, while the F8-2 and F8-3 moments use Zxx.
            Mp = Fy * s.Sxx : My = Fy * s.Zxx
            Dim mn As Double
            ' The D/t limits match those set in Classify for the "O" shape.
            If dt <= 0.07 * E / Fy Then
                mn = Mp : FlexEqnY = "F8-1 yielding"
            ElseIf dt <= 0.31 * E / Fy Then
                mn = (0.021 * E / dt + Fy) * s.Zxx : FlexEqnY = "F8-2 LB"
            Else
                mn = 0.33 * E / dt * s.Zxx : FlexEqnY = "F8-3 LB"
            End If
            Add("F8 D/t = " & F(dt) & "  Mn = " & F(mn) & " " & FlexEqnY)
            Return mn
        End Function

        ''' <summary>F9 tees; Mxx positive puts the stem in compression.</summary>
        Private Function TeeMn(ByVal s As cSectionProperties) As Double
            Dim rt As Double = Math.Sqrt(E / Fy)
            ' A zero moment is treated as putting the flange in compression.
            Dim stemComp As Boolean = Mxx > 0
            Dim sxStem As Double = s.ZmajorBot, sxFlange As Double = s.ZmajorTop
            ' Each side has its own modulus: ZmajorBot for the stem and ZmajorTop for the flange.
            Dim sx As Double = If(stemComp, sxStem, sxFlange)
            My = Fy * sx
            If stemComp Then
                ' With the stem in compression, Mp is limited to My.
                Mp = My
            Else
                Mp = Math.Min(Fy * s.Sxx, 1.6 * My)
            End If
            Dim mn As Double = Mp : FlexEqnX = "F9-1 yielding"
            Dim d As Double = s.Depth
            Dim mltb As Double = Mp
            ' A zero Lb skips LTB, so only yielding and local buckling remain.
            If Lb > 0 Then
                ' B is negative when the stem is in compression, which lowers Mcr.
                Dim b As Double = If(stemComp, -1, 1) * 2.3 * (d / Lb) * Math.Sqrt(s.Iyy / s.Jtorsion)
                Dim mcr As Double
                If Spec2010 Then
                    mcr = Math.PI * Math.Sqrt(E * s.Iyy * G * s.Jtorsion) / Lb * (b + Math.Sqrt(1 + b ^ 2))
                    mltb = Math.Min(Mp, mcr)
                    Add("360-10 F9-4 B = " & F(b) & "  Mcr = " & F(mcr))
                Else
                    ' 360-16 uses a different Mcr constant from the 360-10 form above.
                    mcr = 1.95 * E / Lb * Math.Sqrt(s.Iyy * s.Jtorsion) * (b + Math.Sqrt(1 + b ^ 2))
                    If stemComp Then
                        mltb = Math.Min(mcr, My)
                    Else
                        ' Lp and Lr are computed only for the 360-16 flange-in-compression case,
                        ' where Mn falls linearly from Mp to My between them.
                        Lp = 1.76 * s.ryy * rt
                        Lr = 1.95 * E / Fy * Math.Sqrt(s.Iyy * s.Jtorsion) / sx * Math.Sqrt(2.36 * Fy / E * d * sx / s.Jtorsion + 1)
                        If Lb <= Lp Then
                            mltb = Mp
                        ElseIf Lb <= Lr Then
                            mltb = Mp - (Mp - My) * (Lb - Lp) / (Lr - Lp)
                        Else
                            mltb = mcr
                        End If
                        Add("F9-7/8 Lp = " & F(Lp) & "  Lr = " & F(Lr))
                    End If
                    Add("F9 B = " & F(b) & "  Mcr = " & F(mcr) & "  Mn(LTB) = " & F(mltb))
                End If
                If mltb < mn Then mn = mltb : FlexEqnX = "F9 LTB"
            End If
            If stemComp Then
                ' F9.4 local buckling of the stem
                Dim dt As Double = d / s.tweb, fcrS As Double
                If dt <= 0.84 * rt Then
                    fcrS = Fy
                ElseIf Spec2010 And dt <= 1.03 * rt Then
                    fcrS = (2.55 - 1.84 * dt / rt) * Fy
                ElseIf (Not Spec2010) And dt <= 1.52 * rt Then
                    fcrS = (1.43 - 0.515 * dt / rt) * Fy
                Else
                    fcrS = If(Spec2010, 0.69, 1.52) * E / dt ^ 2
                End If
                Add("F9.4 stem d/tw = " & F(dt) & "  Fcr = " & F(fcrS) & "  Mn = " & F(fcrS * sxStem))
                ' The stem strength uses the stem-side modulus and replaces Mn only when it is
                ' lower.
                If fcrS * sxStem < mn Then mn = fcrS * sxStem : FlexEqnX = "F9 stem LB"
            ElseIf FlangeRatio > FlangeLp Then
                ' F9.3 local buckling of the flange in compression
                Dim mf As Double
                If Spec2010 Then
                    ' 360-10 gives the flange a stress, Fy·(1.19 − 0.5·b/t/rt) or 0.69E/(b/t)²,
                    ' applied to the flange-side modulus.
                    Dim fcrF As Double = If(FlangeRatio <= FlangeLr, Fy * (1.19 - 0.5 * FlangeRatio / rt), 0.69 * E / FlangeRatio ^ 2)
                    mf = fcrF * sxFlange
                ElseIf FlangeRatio <= FlangeLr Then
                    ' 360-16 interpolates from Mp down to 0.7·Fy·Sx of the flange side, capped at
                    ' 1.6·My.
                    mf = Math.Min(1.6 * My, Mp - (Mp - 0.7 * Fy * sxFlange) * (FlangeRatio - FlangeLp) / (FlangeLr - FlangeLp))
                Else
                    mf = 0.7 * E * sxFlange / FlangeRatio ^ 2
                End If
                Add("F9.3 flange local buckling Mn = " & F(mf))
                If mf < mn Then mn = mf : FlexEqnX = "F9 FLB"
            End If
            Add("F9 Mp = " & F(Mp) & "  My = " & F(My) & "  Mn = " & F(mn) & " " & FlexEqnX)
            Return mn
        End Function

        Private Sub FlexureMinor(ByVal s As cSectionProperties)
            Dim mn As Double
            Select Case s.Shape
                Case "I", "[", "T"
                    ' F6 yielding and flange local buckling
                    Dim sy As Double = s.Zyy
                    ' The F6 plastic moment is Fy·Syy, capped at 1.6·Fy·Zyy. Minor-axis bending
                    ' has no LTB check.
                    Dim mpy As Double = Math.Min(Fy * s.Syy, 1.6 * Fy * sy)
                    mn = mpy : FlexEqnY = "F6-1 yielding"
                    If FlangeRatio > FlangeLp Then
                        Dim mf As Double
                        If FlangeRatio <= FlangeLr Then
                            mf = mpy - (mpy - 0.7 * Fy * sy) * (FlangeRatio - FlangeLp) / (FlangeLr - FlangeLp)
                        Else
                            ' A slender flange takes 0.69E/(b/t)² times Zyy.
                            mf = 0.69 * E / FlangeRatio ^ 2 * sy
                        End If
                        If mf < mn Then mn = mf : FlexEqnY = "F6 FLB"
                    End If
                Case "[]"
                    Dim sy As Double = s.Zyy
                    Dim mpy As Double = Fy * s.Syy
                    mn = mpy : FlexEqnY = "F7-1 yielding"
                    Dim rt As Double = Math.Sqrt(E / Fy)
                    ' About y, the box webs act as the compression flanges, so WebRatio is tested
                    ' against the flange limit 1.12·rt.
                    Dim l As Double = WebRatio, lp As Double = 1.12 * rt          'the webs are the flanges about y
                    ' Both the moment and the label change only when the limit is exceeded.
                    If l > lp Then mn = Math.Min(mpy, mpy - (mpy - Fy * sy) * (3.57 * l / rt - 4.0#)) : FlexEqnY = "F7-2 FLB"
                Case "O"
                    ' Round sections have the same strength about both axes.
                    mn = RoundMn(s)
            End Select
            Mcy = phi_b * mn
            Add("Mcy = " & FactorText(phi_b) & " x Mny = " & F(mn) & " = " & F(Mcy) & " (" & FlexEqnY & ")")
        End Sub

        ' ---------------- G ----------------
        Private Function Cv2(ByVal ht As Double, ByVal kv As Double) As Double
            ' For example, kv = 5.34 and Fy = 50 give l = 55.65, so h/tw = 70 lies between 61.2
            ' and 76.2 and Cv = 61.2/70 = 0.875.
            Dim l As Double = Math.Sqrt(kv * E / Fy)
            If ht <= 1.1 * l Then Return 1
            If ht <= 1.37 * l Then Return 1.1 * l / ht
            Return 1.51 * kv * E / (ht ^ 2 * Fy)
        End Function

        Private Sub Shear(ByVal s As cSectionProperties)
            Dim vn As Double, aw As Double, fac As Double = phi_v
            Dim rt As Double = Math.Sqrt(E / Fy)
            Select Case s.Shape
                Case "I", "["
                    ' h/tw uses the clear web, while the shear area uses the full depth times tw.
                    Dim ht As Double = Hweb(s) / s.tweb
                    aw = s.Depth * s.tweb
                    If s.Shape = "I" And ht <= 2.24 * rt And Not s.Fabricated Then
                        Cv = 1
                        If IsLRFD And PhiAISC_v <= 0 Then fac = 1.0#
                        If (Not IsLRFD) And Omega_v <= 0 Then fac = 1 / 1.5
                        Vc_eqn = "G2-1 G2.1a Cv1 = 1"
                    ElseIf Spec2010 Then
                        Cv = Cv2(ht, 5.34) : Vc_eqn = "G2-1 Cv (G2-3..5)"
                    Else
                        ' 360-16 Cv1 is 1 up to 1.1·Sqrt(5.34E/Fy) and falls as limit/(h/tw)
                        ' beyond it.
                        Dim l As Double = 1.1 * Math.Sqrt(5.34 * E / Fy)
                        Cv = If(ht <= l, 1, l / ht) : Vc_eqn = "G2-1 Cv1 (G2-3/4)"
                    End If
                    vn = 0.6 * Fy * aw * Cv
                Case "T"
                    aw = s.Depth * s.tweb
                    ' Tees use the full depth over tw with kv = 1.2.
                    Cv = Cv2(s.Depth / s.tweb, 1.2)
                    vn = 0.6 * Fy * aw * Cv : Vc_eqn = If(Spec2010, "G7/G2-1 kv = 1.2", "G3-1 kv = 1.2")
                Case "[]"
                    ' Boxes use two webs, each with a flat height of Depth − 3t, and kv = 5.
                    Dim h As Double = s.Depth - 3 * s.tweb
                    aw = 2 * h * s.tweb
                    Cv = Cv2(h / s.tweb, 5)
                    vn = 0.6 * Fy * aw * Cv : Vc_eqn = If(Spec2010, "G5 kv = 5", "G4-1 kv = 5")
                Case "O"
                    Dim dt As Double = s.Depth / s.tweb
                    ' When both Lv and Lb are zero, f1 becomes 1.0E+30 and Fcr reaches 0.6·Fy.
                    Dim lv As Double = If(Lv > 0, Lv, Lb)
                    Dim f1 As Double = If(lv > 0, 1.6 * E / (Math.Sqrt(lv / s.Depth) * dt ^ 1.25), 1.0E+30)
                    Dim fcrv As Double = Math.Min(0.6 * Fy, Math.Max(f1, 0.78 * E / dt ^ 1.5))
                    ' Vn takes half the gross area as the shear area.
                    vn = fcrv * s.Area / 2 : Vc_eqn = If(Spec2010, "G6-1", "G5-1") & " Fcr = " & F(fcrv)
            End Select
            Vc = fac * vn
            ' The factor actually used is kept, since the G2.1a branch can change it from phi_v.
            phi_vUsed = fac
            ir10 = Math.Abs(Vshear) / Vc
            ' Round sections have no aw, so the average stress is 2V/A.
            FvActual = If(aw > 0, Math.Abs(Vshear) / aw, 2 * Math.Abs(Vshear) / s.Area)
            Add("Shear " & Vc_eqn & "  Vn = " & F(vn) & "  Vc = " & F(Vc) & "  Vr/Vc = " & F(ir10))
        End Sub

        ' ---------------- H3 ----------------
        Private Sub TorsionCheck(ByVal s As cSectionProperties)
            ' Reset first, so shapes without a torsional strength report zero and the H3-6 test in
            ' Combined stays off.
            Tc = 0 : irTorsion = 0 : FvTorsion = 0
            If s.Shape <> "O" And s.Shape <> "[]" Then Exit Sub
            Dim tn As Double, c As Double, fcrT As Double
            If s.Shape = "O" Then
                Dim dt As Double = s.Depth / s.tweb, t As Double = s.tweb
                ' The torsion length falls back to Depth when Lb is zero.
                Dim l As Double = If(Lb > 0, Lb, s.Depth)
                fcrT = Math.Min(0.6 * Fy, Math.Max(1.23 * E / (Math.Sqrt(l / s.Depth) * dt ^ 1.25), 0.6 * E / dt ^ 1.5))
                ' The round torsional constant is π(D − t)²t/2.
                c = Math.PI * (s.Depth - t) ^ 2 * t / 2
            Else
                ' The box h/t uses the web thickness and Depth, with the same flat-width rule as
                ' Classify.
                Dim t As Double = s.tweb, ht As Double = (s.Depth - 3 * t) / t
                Dim rt As Double = Math.Sqrt(E / Fy)
                If ht <= 2.45 * rt Then
                    fcrT = 0.6 * Fy
                ElseIf ht <= 3.07 * rt Then
                    fcrT = 0.6 * Fy * 2.45 * rt / ht
                Else
                    fcrT = 0.458 * Math.PI ^ 2 * E / ht ^ 2
                End If
                ' The box constant uses the centreline dimensions B − t and D − t, less a corner
                ' term in t³.
                c = 2 * (s.Bflange1 - t) * (s.Depth - t) * t - 4.5 * (4 - Math.PI) * t ^ 3
            End If
            tn = fcrT * c
            Tc = phi_tor * tn
            ' The torsional shear stress is the torque over C.
            FvTorsion = Math.Abs(Torsion) / c
            irTorsion = Math.Abs(Torsion) / Tc
            Add("H3.1 torsion Fcr = " & F(fcrT) & "  C = " & F(c) & "  Tn = " & F(tn) & "  Tc = " & F(Tc) & "  Tr/Tc = " & F(irTorsion))
        End Sub

        ' ---------------- H1 / App. 8 B1 ----------------
        Private Sub Combined(ByVal s As cSectionProperties)
            Dim pr As Double = Math.Abs(Paxial)
            B1_x = 1 : B1_y = 1
            If Paxial > 0 Then
                ' The amplifier uses alpha = 1.0 for LRFD and 1.6 for ASD.
                Dim alpha As Double = If(IsLRFD, 1.0#, 1.6)
                Pe1x = If(Lcolx > 0, Math.PI ^ 2 * E * s.Ixx / Lcolx ^ 2, 1.0E+30)
                Pe1y = If(Lcoly > 0, Math.PI ^ 2 * E * s.Iyy / Lcoly ^ 2, 1.0E+30)
                ' For example, Cm = 1, Pr = 100 and Pe1 = 1000 give B1 = 1/0.9 = 1.111. Once
                ' alpha·Pr reaches Pe1 the denominator is zero or negative, which the error at the
                ' next line flags.
                B1_x = Math.Max(1, Cm / (1 - alpha * pr / Pe1x))
                B1_y = Math.Max(1, Cm / (1 - alpha * pr / Pe1y))
                If alpha * pr >= Math.Min(Pe1x, Pe1y) Then Errors.Add("Pr exceeds the elastic buckling load Pe1 (App. 8 A-8-3)")
                Add("App. 8 B1 = Cm/(1 - alpha.Pr/Pe1): Pe1x = " & F(Pe1x) & " B1x = " & F(B1_x) & "   Pe1y = " & F(Pe1y) & " B1y = " & F(B1_y) & " (B2 taken as zero)")
            End If
            ' With B1 = 1 these equal the applied moments, so tension and zero axial load still
            ' produce both values.
            B1_Mux = B1_x * Mxx : B1_Muy = B1_y * Myy
            FcActual = Paxial / s.Area
            ' tees and singly symmetric I have their own top and bottom moduli
            Dim st As Double = s.Zxx, sb As Double = s.Zxx
            If s.Shape = "T" Or s.IsSingleSymmetricI Then st = s.ZmajorTop : sb = s.ZmajorBot
            FbxTopActual = Mxx / st
            FbxBottomActual = -Mxx / sb
            FbyActual = Myy / s.Zyy

            Dim pRatio As Double = pr / Pc
            Dim mRatio As Double = Math.Abs(B1_Mux) / Mcx + Math.Abs(B1_Muy) / Mcy
            ' For example, pRatio 0.3 with mRatio 0.6 gives 0.3 + 0.533 = 0.833, and pRatio 0.1
            ' gives 0.05 + 0.6 = 0.65.
            If pRatio >= 0.2 Then
                CodeCheckEquation = "H1-1a"
                ir1 = pRatio : ir2 = 8.0# / 9.0# * mRatio
            Else
                CodeCheckEquation = "H1-1b"
                ir1 = pRatio / 2 : ir2 = mRatio
            End If
            irTotal = ir1 + ir2
            Add(CodeCheckEquation & ": " & F(ir1) & " + " & F(ir2) & " = " & F(irTotal))
            ' When Tr exceeds 0.2·Tc, H3-6 replaces the H1 total. It uses the unweighted moment
            ' sum plus the squared shear and torsion sum; for example, 0.3 + 0.4 + (0.2 + 0.3)² =
            ' 0.95.
            If Tc > 0 AndAlso Math.Abs(Torsion) > 0.2 * Tc Then
                irTotal = pRatio + Math.Abs(B1_Mux) / Mcx + Math.Abs(B1_Muy) / Mcy + (ir10 + irTorsion) ^ 2
                CodeCheckEquation = "H3-6"
                Add("H3-6 (Tr > 0.2Tc): (Pr/Pc + Mr/Mc) + (Vr/Vc + Tr/Tc)^2 = " & F(irTotal))
            End If
            ' Warnings only flag results; they never stop the check.
            If irTotal > 1 Then Warnings.Add("Combined ratio " & F(irTotal) & " exceeds 1.0")
            If ir10 > 1 Then Warnings.Add("Shear ratio " & F(ir10) & " exceeds 1.0")
            If FlangeClass = "slender" Or WebClass = "slender" Then Warnings.Add("Section has slender elements")
        End Sub

    End Class
End Namespace
