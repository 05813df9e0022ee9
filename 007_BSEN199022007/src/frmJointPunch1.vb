' Runs a tubular joint strength check on this form and shows the results: it derives the joint
' parameters, section properties, joint strengths and interaction ratios, logs each step through
' AddCalcDetails, and fills the result labels. RunCodeCheck sets the order of the steps, which
' pass their results to each other through the form's m-prefixed fields. The order is joint
' ratios, validity check, Qu, Qf, basic strength, an optional can step, then the strength check.
' Display_results reads the fields and the calc log those steps leave, so it is meaningful only
' after a completed check. PrintOutput sends the sheet to a printer or a preview through the
' Print_Output handler.
Imports System.Math

Partial Public Class frmJointPunch1
    Inherits System.Windows.Forms.Form

    'mruList events
    Private WithEvents m_MruList As cMruList

    Public WriteOnly Property Version() As String
        Set(ByVal Value As String)
            mVersion = Value
        End Set
    End Property
    Public WriteOnly Property GammaRj() As Double
        Set(ByVal Value As Double)
            ' Setting the factor reruns the whole recalculation, so the shown results follow the
            ' new value at once; GammaRq below behaves the same way.
            mGammaRj = Value
            Call Recalculate_All()
        End Set
    End Property
    Public WriteOnly Property GammaRq() As Double
        Set(ByVal Value As Double)
            mGammaRq = Value
            Call Recalculate_All()
        End Set
    End Property

    Private Sub RunCodeCheck()
        ' Example: a brace of d 500 and t 20 on a chord of D 1000 and T 25 gives tau 0.80, beta
        ' 0.50 and gamma 20.00.
        mTau = mBraceT / mChordT
        mBeta = mBraceD / mChordD
        mGamma = mChordD / (2 * mChordT)
        Call AddCalcDetails("Joint parameters")
        Call AddCalcDetails(mchrBeta & " = d/D = " & Format(mBeta, "0.00"))
        Call AddCalcDetails(mchrGamma & " = D/2T = " & Format(mGamma, "0.00"))
        Call AddCalcDetails(mchrtau & " = t/T = " & Format(mTau, "0.00") & vbNewLine)

        Call CheckDataValidity()

        ' Basic strength reads mQuT, mQuC, mQuip, mQuop and the three Qf values, so the two
        ' routines before it must run first.
        Call c14_3_3_strength_Qu()

        Call c14_3_4_chord_Qf()

        Call c14_3_2_Basic_strength()

        ' The can step runs only when a chord can exists. It comes before the strength check, so
        ' that check uses whatever design strengths the can step leaves.
        If mHaveChordCan Then Call c14_3_5_XY_cans()

        Call c14_3_6_strength_check()
    End Sub
    Private Sub c14_3_6_strength_check()
        Call AddCalcDetails("14.3.6 Strength check")
        ' A negative axial load is tension, so the ratio uses the tension strength, and Abs keeps
        ' it positive; for example, Pb -200 with Pd(T) 400 gives 0.500.
        If mBracePb < 0 Then
            mIR1 = Math.Abs(mBracePb / mPd_T)
            Call AddCalcDetails("Brace axial load is tension, use brace axial strength")
            Call AddCalcDetails("based on Qu(axial tension).")
            Call AddCalcDetails("Pb/Pd = " & Format(mIR1, "0.000"))
        Else
            mIR1 = mBracePb / mPd_C
            Call AddCalcDetails("Brace axial load is compression, use brace axial strength")
            Call AddCalcDetails("based on Qu(axial compression).")
            Call AddCalcDetails("Pb/Pd = " & Format(mIR1, "0.000"))
        End If
        ' The in-plane moment ratio is squared and the out-of-plane ratio stays linear; for
        ' example, an in-plane Mb/Md of 0.5 adds only 0.250 to Uj.
        mIR2 = (mBraceMbipb / (mMd_ipb)) ^ 2
        mIR3 = mBraceMbopb / mMd_opb
        mIR14_3_12 = 1
        Call AddCalcDetails("(Mb/Md)^2 ipb  = " & Format(mIR2, "0.000"))
        Call AddCalcDetails("Mb/Md     opb  = " & Format(mIR3, "0.000"))
        Call AddCalcDetails("Uj (Total IR)  = " & Format((mIR1 + mIR2 + mIR3), "0.000") & vbNewLine)

        Call AddCalcDetails("Uj tests")
        Call AddCalcDetails("(14.3-12) All joints")
        Call AddCalcDetails("Uj <= 1")
        ' The limit for critical joints is Ub over the Zj factor; for example, Ub 1.0 with a
        ' factor of 1.2 gives 0.833.
        mIR14_3_13 = mUbrace / mGammaZj
        Call AddCalcDetails("(14.3-13) All critical joints")
        Call AddCalcDetails("Uj <= Ub/" & mchrGamma & "Zj = " & mUbrace & "/" & mchrGamma & "Zj = " & Format(mIR14_3_13, "0.000"))
        ' The caps apply only after the total Uj has been logged, so the log keeps the uncapped
        ' sum while the labels sum the capped values. For example, a ratio of 150 shows as 99.99.
        ' A Qf of zero or less leaves the joint no strength, so that ratio shows as 99.99 too.
        If mIR1 > 99.99 Or mQfax <= 0 Then mIR1 = 99.99
        If mIR2 > 99.99 Or mQfip <= 0 Then mIR2 = 99.99
        If mIR3 > 99.99 Or mQfop <= 0 Then mIR3 = 99.99
    End Sub
    Private Sub c14_3_2_Basic_strength()
        'calc representative joint strengths
        mPuj_T = mChordFy * mChordT ^ 2 * mQuT * mQfax * 0.001 / Math.Sin(mTheta)
        mPuj_C = mChordFy * mChordT ^ 2 * mQuC * mQfax * 0.001 / Math.Sin(mTheta)
        mMuj_ip = mChordFy * mChordT ^ 2 * mBraceD * mQuip * mQfip * 0.000001 / Math.Sin(mTheta)
        mMuj_op = mChordFy * mChordT ^ 2 * mBraceD * mQuop * mQfop * 0.000001 / Math.Sin(mTheta)
        'Joint design strengths
        mPd_T = mPuj_T / mGammaRj
        mPd_C = mPuj_C / mGammaRj
        mMd_ipb = mMuj_ip / mGammaRj
        mMd_opb = mMuj_op / mGammaRj
        Call AddCalcDetails("14.3.2 Basic strength")
        Call AddCalcDetails("14.3-1,2 Joint representative strength")
        Call AddCalcDetails("Puj   C   = " & Format(mPuj_C, "0.000"))
        Call AddCalcDetails("Puj   T   = " & Format(mPuj_T, "0.000"))
        Call AddCalcDetails("Muj   ipb = " & Format(mMuj_ip, "0.000"))
        Call AddCalcDetails("Muj   opb = " & Format(mMuj_op, "0.000"))
        Call AddCalcDetails("Joint design strengths, before any can corrections")
        Call AddCalcDetails("Pd (C) = " & Format(mPd_C, "0.000"))
        Call AddCalcDetails("Pd (T) = " & Format(mPd_T, "0.000"))
        Call AddCalcDetails("Md ipb   = " & Format(mMd_ipb, "0.000"))
        Call AddCalcDetails("Md opb   = " & Format(mMd_opb, "0.000"))
        Call AddCalcDetails(mchrGamma & "Rj = " & Format(mGammaRj, "0.00") & vbNewLine)
    End Sub
    Private Sub CalcChordRepresentativeStrength()
        'Calculate the representative strength of the chord
        Dim lChordA, lChordZpl
        ' Ring area of the chord wall; for example, D 1000 and T 25 give pi/4 times (1000 squared
        ' minus 950 squared), about 76,576.
        lChordA = PI / 4 * ((mChordD) ^ 2 - (mChordD - 2 * mChordT) ^ 2)

        ' Plastic modulus of a circular tube, (D cubed minus the bore cubed) divided by 6.
        lChordZpl = (mChordD ^ 3 - (mChordD - 2 * mChordT) ^ 3) / 6

        mPy = lChordA * mChordFy / 1000
        mMp_ipb = lChordZpl * mChordFy / 1000000
        ' A circular section has the same properties about every axis, so the out-of-plane plastic
        ' moment equals the in-plane one.
        mMp_opb = mMp_ipb

        If mHaveChordCan Then
            Call AddCalcDetails("(14.3-10) Chord strength, using Tcan for chord")
        Else
            Call AddCalcDetails("(14.3-10) Chord strength")
        End If
        Call AddCalcDetails("Chord Fy = " & mChordFy)
        Call AddCalcDetails("Chord area = " & Format(lChordA, "#,0.0") & "  Py = " & Format(mPy, "0.0"))
        Call AddCalcDetails("Chord plastic mod = " & Format(lChordZpl, "#,0.0") & "   Mp = " & Format(mMp_ipb, "0.0"))
        Call AddCalcDetails(vbCrLf)
    End Sub
    Public Sub Calc_member_stresses_nu()
        Dim lBraceA, lBraceI, lBraceZel
        Dim lChordA, lChordI, lChordZel

        lBraceA = PI / 4 * ((mBraceD) ^ 2 - (mBraceD - 2 * mBraceT) ^ 2)
        lBraceI = PI / 64 * (mBraceD ^ 4 - (mBraceD - 2 * mBraceT) ^ 4)
        lBraceZel = lBraceI * 2 / mBraceD

        lChordA = PI / 4 * ((mChordD) ^ 2 - (mChordD - 2 * mChordT) ^ 2)
        lChordI = PI / 64 * (mChordD ^ 4 - (mChordD - 2 * mChordT) ^ 4)
        lChordZel = lChordI * 2 / mChordD

        ' A thickness that is zero, negative, or at least the diameter makes the area
        ' non-positive. The brace is tested first, so a bad brace hides a chord fault, and on
        ' either error the stress fields keep their earlier values.
        If lBraceA <= 0 Or lBraceI <= 0 Or lBraceZel <= 0 Then
            Me.lblerror.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            Me.lblerror.Text = "Brace input data are inconsistant"
        ElseIf lChordA <= 0 Or lChordI <= 0 Or lChordZel <= 0 Then
            Me.lblerror.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            Me.lblerror.Text = "Chord input data are inconsistant"
        Else
            ' Forces are multiplied by 1000 and moments by 1,000,000, mirroring the divisions used
            ' for Py and Mp.
            mBracefa = mBracePb * 1000 / lBraceA

            mBracefip = mBraceMbipb * 1000000 / lBraceZel
            mBracefop = mBraceMbopb * 1000000 / lBraceZel

            mChordfa = mChordPc * 1000 / lChordA

            mChordfip = mChordMcip * 1000000 / lChordZel
            mChordfop = mChordMcop * 1000000 / lChordZel

            If mHaveChordCan Then
                Call AddCalcDetails("Section Stresses, using Tcan for chord")
            Else
                Call AddCalcDetails("Section Stresses,")
            End If
            Call AddCalcDetails("Brace A = " & Format(lBraceA, "#,0.0") & "   I = " & Format(lBraceI, "#,0.0") & "   Z el = " & Format(lBraceZel, "#,0.0"))
            Call AddCalcDetails("Chord A = " & Format(lChordA, "#,0.0") & "   I = " & Format(lChordI, "#,0.0") & "   Z el = " & Format(lChordZel, "#,0.0"))
            Call AddCalcDetails("Brace fn.Sd = " & Format(mBracefa, "0.0") & "   fmy.Sd = " & Format(mBracefip, "0.0") & "   fmz.Sd = " & Format(mBracefop, "0.0"))
            Call AddCalcDetails("Chord fn.Sd = " & Format(mChordfa, "0.0") & "   fmy.Sd = " & Format(mChordfip, "0.0") & "   fmz.Sd = " & Format(mChordfop, "0.0"))
            Call AddCalcDetails(vbCrLf)
        End If
    End Sub
    Public Sub Display_results()
        Dim lIRtot As Double

        img_tor.Visible = True
        img_beta.Visible = True
        img_gamma.Visible = True


        lbl_sym_0.Text = Format(mTau, "#0.00")
        lbl_sym_1.Text = Format(mBeta, "#0.00")
        lbl_sym_2.Text = Format(mGamma, "#0.00")

        Lbl_q_0.Text = Format(mQuT, "##0.00")
        Lbl_q_1.Text = Format(mQuC, "##0.00")
        Lbl_q_2.Text = Format(mQuip, "##0.00")
        Lbl_q_3.Text = Format(mQuop, "##0.00")

        Lbl_q_5.Text = Format(mQfax, "##0.000")
        Lbl_q_6.Text = Format(mQfip, "##0.000")
        Lbl_q_7.Text = Format(mQfop, "##0.000")

        ' A non-positive Qf raises a warning, and its ratio has been set to fail. The capacities
        ' and ratios below are still displayed.
        If mQfax <= 0 Or mQfip <= 0 Or mQfop <= 0 Then
            Call DisplayError("Chord parameter qA is large. Qf -ve" & vbCrLf & "Results are invalid.")
        End If

        lbl_cap_0.Text = Format(mPd_T, "0.00")
        lbl_cap_1.Text = Format(mPd_C, "0.00")
        lbl_cap_2.Text = Format(mMd_ipb, "0.00")
        lbl_cap_3.Text = Format(mMd_opb, "0.00")
        lblPass_Fail_0.Visible = True

        lbl_IR_0.Text = "(14.3-12)"
        lbl_IR_1.Text = "(14.3-13)"

        ' Both checks show the same capped sum. Only the limit differs: 1 for (14.3-12) and
        ' mIR14_3_13 for (14.3-13).
        lIRtot = mIR1 + mIR2 + mIR3

        lbl_IRout_0.Text = Format(mIR1, "#0.00") & " + "
        lbl_IRout_1.Text = Format(mIR2, "#0.00") & " + "
        lbl_IRout_2.Text = Format(mIR3, "#0.00") & " = "
        lbl_IRout_3.Text = Format(lIRtot, "#0.00")
        lbl_IRout_4.Text = " <= " & mIR14_3_12
        Call DisplayPassFail(lblPass_Fail_0, lIRtot, mIR14_3_12)

        lbl_IRout_5.Text = Format(mIR1, "#0.00") & " + "
        lbl_IRout_6.Text = Format(mIR2, "#0.00") & " + "
        lbl_IRout_7.Text = Format(mIR3, "#0.00") & " = "
        lbl_IRout_8.Text = Format(lIRtot, "#0.00")
        lbl_IRout_9.Text = " <= " & Format(mIR14_3_13, "0.00")
        Call DisplayPassFail(lblPass_Fail_1, lIRtot, mIR14_3_13)

        ' The calc log is copied last, so the text box holds everything the check routines logged.
        txtCalcDetails.Text = mCalcDetails
    End Sub
    Private Sub PrintOutput(ByVal IsPrintPreview As Boolean)
        Dim docToPrint As New System.Drawing.Printing.PrintDocument

        ' Cancelling the dialog returns before anything is printed. The margins together with
        ' OriginAtMargins make page drawing start at the margin.
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            docToPrint.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            docToPrint.DefaultPageSettings.Margins = New Printing.Margins(50, 10, 10, 10)
            docToPrint.OriginAtMargins = True
        Else
            docToPrint = Nothing
            Exit Sub
        End If

        ' If the calc sheet data is declined, the method returns before the page handler is
        ' attached, so nothing prints.
        If Not AskCalcSheetData() Then Exit Sub
        AddHandler docToPrint.PrintPage, AddressOf Me.Print_Output

        ' ShowDialog blocks until the preview closes, so the handler stays attached while the
        ' preview renders its pages.
        If IsPrintPreview = True Then
            PrintPreviewDialog1.Document = docToPrint
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Else
            docToPrint.Print()
        End If

        RemoveHandler docToPrint.PrintPage, AddressOf Me.Print_Output
    End Sub
End Class
