Option Strict On
Option Explicit On
Imports System.Drawing.Printing

Partial Friend Class frmNorsokPunch
    Inherits System.Windows.Forms.Form

    Public WithEvents Lbl_q_8 As System.Windows.Forms.Label

    Public WriteOnly Property Version() As String
        Set(ByVal value As String)
            mVersion = value
        End Set
    End Property

    Private WithEvents m_MruList As cMruList



    ''' <summary>
    ''' Setting this also retitles the loading frame, so set it after the form's controls exist.
    ''' </summary>
    Public Property HaveALSload() As Boolean
        Get
            HaveALSload = mHaveALSload
        End Get
        Set(ByVal Value As Boolean)
            mHaveALSload = Value
            If mHaveALSload Then
                fraLoading.Text = "Design loads - ALS/SLS"
            Else
                fraLoading.Text = "Design loads - ULS"

            End If
        End Set
    End Property

    Public Sub CodeCheck()
        'Called by the CalculatePrint, the user gets no immediate response
        ' 
        'NORSOK N-004/A.3.7 Does not need Jacket Load Condition To Be Defined .
        'NORSOK N-004/Table 14 ammendment does not need initial chord/tubular stress 
        ' to be checked when chord stress function Qf = 1.0

        'Detailed checks only
        'NORSOK N-004/Table 14:must check each load type ignoring chord load stress
        ' check each load condition 


        'data checking has been carried out before calculation is started


        'I.R.s
        mIR1 = 0.0
        mIR2 = 2.0
        mIR3 = 0.0
        ir4 = 0.0
        ir5 = 0.0

        ' The ratios are set before the validity check and the Qf and Qu routines run. For brace
        ' 508 x 12.7 on chord 914 x 25.4, tau is 0.50, beta is about 0.556 and gamma is 18.0.
        mTau = mBraceT / mChordT
        mBeta = mBraceD / mChordD
        mGamma = mChordD / (2 * mChordT)


        CheckDataValidity()

        '6.4.3.4 chord load function Qf 
        c6_4_3_4_chordQf()
        '6.4.3.3 parameters Qu
        c6_4_3_3_strength_Qu()

        'joint capasities aginst in plane and out of plane bending capasities
        '6.4.3.2. static strengths of joints loaded with brace axial, in plane and out of plane bending

        ''' 6.4.3.2 Eqs 6.3.e to 6.3.i
        mNrd_T = mChordFy * mChordT ^ 2 * mQuT * mQfaxt * 10 ^ -3 / (mGammaMat * Math.Sin(mTheta))
        mNrd_C = mChordFy * mChordT ^ 2 * mQuC * mQfax * 10 ^ -3 / (mGammaMat * Math.Sin(mTheta))
        mMrd_ip = mChordFy * mChordT ^ 2 * mBraceD * mQuip * mQfip * 10 ^ -6 / (mGammaMat * Math.Sin(mTheta))
        mMrd_op = mChordFy * mChordT ^ 2 * mBraceD * mQuop * mQfop * 10 ^ -6 / (mGammaMat * Math.Sin(mTheta))
        '6.4.9.   8 special modeling for X-and Y-joints
        c6_4_3_5_XY_cans()

        mNsd = mBraceAx
        mMysd = mBraceMip
        mMzsd = mBraceMop

        AddCalcDetails("eq (6.57)")
        AddCalcDetails("Joint resistances")
        AddCalcDetails("N.Rd (C) = " & Format(mNrd_C, "0.000"))
        AddCalcDetails("N.Rd (T) = " & Format(mNrd_T, "0.000"))
        AddCalcDetails("My.Rd     = " & Format(mMrd_ip, "0.000"))
        AddCalcDetails("Mz.Rd     = " & Format(mMrd_op, "0.000"))

        ' A negative axial load means tension, so the tension resistance is used with the absolute
        ' value. Zero or positive means compression, and the ratio keeps its sign.
        If mNsd < 0 Then
            ' brace is in tension
            mIR1 = Math.Abs(mNsd / mNrd_T)
            AddCalcDetails("Brace axial load is tension, use brace axial strength")
            AddCalcDetails("based on Qu(axial tension).")
            AddCalcDetails("N.Sd/N.Rd = " & Format(mIR1, "0.000"))
        Else
            ' brace is in compression
            mIR1 = mNsd / mNrd_C
            AddCalcDetails("Brace axial load is compression, use brace axial strength")
            AddCalcDetails("based on Qu(axial compression).")
            AddCalcDetails("N.Sd/N.Rd = " & Format(mIR1, "0.000"))
        End If
        ' The in-plane term is squared, so it is never negative and the sign of My drops out. The
        ' out-of-plane term keeps the sign of Mz.
        mIR2 = (mMysd / mMrd_ip) ^ 2
        mIR3 = mMzsd / mMrd_op
        AddCalcDetails("(My.Sd/My.Rd)^2 = " & Format(mIR2, "0.000"))
        AddCalcDetails("Mz.Sd/Mz.Rd    = " & Format(mIR3, "0.000"))
        ' The total is logged before the 99.99 caps below, so the log can show larger values than
        ' the form.
        AddCalcDetails("Total IR  = " & Format(mIR1 + mIR2 + mIR3, "0.000"))

        ' The caps keep the "#0.00" labels short. A division by zero gives Infinity, which is
        ' capped. A Qf of zero or less leaves the joint no resistance, so that ratio is capped too.
        ' Otherwise NaN fails every comparison and is left as it is.
        If mIR1 > 99.99 Or mQfax <= 0 Then mIR1 = 99.99
        If mIR2 > 99.99 Or mQfip <= 0 Then mIR2 = 99.99
        If mIR3 > 99.99 Or mQfop <= 0 Then mIR3 = 99.99

    End Sub
    ''' <summary>
    ''' Forms elastic tube properties from D and T in mm and the nominal stresses from the brace and
    ''' chord loads.
    ''' </summary>
    Public Sub Calc_member_stresses()

        Dim mAb As Double
        Dim mIb As Double
        Dim mZb As Double
        Dim mAc As Double
        Dim mIc As Double
        Dim mZc As Double

        'member section properties
        'Elastic section properties based on design thickness
        mAb = (0.25 * mPi) * (mBraceD ^ 2 - (mBraceD - 2 * mBraceT) ^ 2)
        mIb = (mPi / 64) * (mBraceD ^ 4 - (mBraceD - 2 * mBraceT) ^ 4)
        mZb = mIb * 2 / mBraceD
        mAc = (0.25 * mPi) * (mChordD ^ 2 - (mChordD - 2 * mChordT) ^ 2)
        mIc = (mPi / 64) * (mChordD ^ 4 - (mChordD - 2 * mChordT) ^ 4)
        mZc = mIc * 2 / mChordD

        'bending stress, N/mm2 etc
        '----------------------------------------------------------------------
        'Chord/Tubular stress
        'write message if stress is invalid


        If (mAb <= 0 Or mIb <= 0 Or mZb <= 0) Then
            lblerror.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            lblerror.Text = "Brace input data are inconsistant"
            Exit Sub
        End If
        '________________________________________________________

        If (mAc <= 0 Or mIc <= 0 Or mZc <= 0) Then

            lblerror.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            lblerror.Text = "Chord input data are inconsistant"
            Exit Sub
        End If


        'Nominal stress mm2, N/mm etc
        mBracefa = (1000 * mBraceAx) / mAb
        mBracefip = (1000000 * mBraceMip) / mZb
        mBracefop = (1000000 * mBraceMop) / mZb
        mChordfa = (1000 * mChordAx) / mAc
        mChordfip = (1000000 * mChordMip) / mZc
        mChordfop = (1000000 * mChordMop) / mZc


        If mHaveChordCan Then
            AddCalcDetails("Section Stresses, using Tcan for chord")
        Else
            AddCalcDetails("Section Stresses,")

        End If
        AddCalcDetails("Brace A = " & Format(mAb, "#,0.0") &
                            "   I = " & Format(mIb, "#,0.0") &
                            "   Z el = " & Format(mZb, "#,0.0"))
        AddCalcDetails("Chord A = " & Format(mAc, "#,0.0") &
                            "   I = " & Format(mIc, "#,0.0") &
                            "   Z el = " & Format(mZc, "#,0.0"))

        AddCalcDetails("Brace fn.Sd = " & Format(mBracefa, "0.0") &
                    "   fmy.Sd = " & Format(mBracefip, "0.0") &
                    "   fmz.Sd = " & Format(mBracefop, "0.0"))
        AddCalcDetails("Chord fn.Sd = " & Format(mChordfa, "0.0") &
                    "   fmy.Sd = " & Format(mChordfip, "0.0") &
                    "   fmz.Sd = " & Format(mChordfop, "0.0"))
        AddCalcDetails(vbCrLf)

    End Sub
    Public Sub Display_results()

        lblGammam.Text = mchrGamma & "M factor = " & Format(mGammaMat, "0.00")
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
        Lbl_q_8.Text = mQfaxt.ToString("##0.000")

        ' A Qf of zero or less raises a warning, and CodeCheck has set its ratio to fail. All the
        ' values below are still shown.
        If (mQfax <= 0 Or mQfip <= 0 Or mQfop <= 0) Then
            DisplayError("Chord stress parameter A is large. Qf -ve" & vbCrLf _
                & "Results are invalid.")
        End If
        lbl_cap_0.Text = Format(mNrd_T, "0.00")
        lbl_cap_1.Text = Format(mNrd_C, "0.00")
        lbl_cap_2.Text = Format(mMrd_ip, "0.00")
        lbl_cap_3.Text = Format(mMrd_op, "0.00")
        lbl_chord_A.Text = Format(mChord_A, "#0.00")
        lblPass_Fail_0.Visible = True

        lbl_ir_0.Text = "(6.57) "
        lbl_ir_1.Text = ""
        lbl_ir_2.Text = ""
        lbl_ir_3.Text = ""

        'all I.R's and their check have been done
        Dim mIR As Double
        ' This sums the capped ratios, so it can differ from the total in the calculation log.
        mIR = mIR1 + mIR2 + mIR3

        lblIR1.Text = Format(mIR1, "#0.00") & " + "
        lblIR2.Text = Format(mIR2, "#0.00") & " + "
        lblIR3.Text = Format(mIR3, "#0.00") & " = "
        lblIR4.Text = Format(mIR, "#0.00")
        ' The joint passes at a total of exactly 1.00 and fails only above it.
        If mIR > 1.0 Then
            lblPass_Fail_0.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
            lblPass_Fail_0.Text = "X"
        Else
            lblPass_Fail_0.BackColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 0))
            lblPass_Fail_0.Text = ""
        End If

        lbl_chord_f_0.Text = Format(mChordfa, "##0.0")
        lbl_chord_f_1.Text = Format(mChordfip, "##0.0")
        lbl_chord_f_2.Text = Format(mChordfop, "##0.0")

        lbl_brace_f_0.Text = Format(mBracefa, "##0.0")
        lbl_brace_f_1.Text = Format(mBracefip, "##0.0")
        lbl_brace_f_2.Text = Format(mBracefop, "##0.0")
    End Sub

    ''' <summary>
    ''' Cancelling the printer dialog returns without printing or previewing. Margins are in
    ''' hundredths of an inch; the page code places its drawing from MarginBounds itself.
    ''' </summary>
    Private Sub PrintOutput(ByVal IsPrintPreview As Boolean)
        Dim m As PrintDocument = New PrintDocument

        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            m.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            m.DefaultPageSettings.Margins = New Margins(50, 10, 10, 10)
        Else
            m = Nothing
            Exit Sub
        End If
        If Not General1.AskCalcSheetData() Then Exit Sub
        AddHandler m.PrintPage, AddressOf Print_Output
        If IsPrintPreview Then
            PrintPreviewDialog1.Document = m
            PrintPreviewDialog1.WindowState = FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()
        Else
            m.Print()
        End If
        ' ShowDialog and Print both return only after the pages are produced, so removing the
        ' handler here does not cut a job short.
        RemoveHandler m.PrintPage, AddressOf Print_Output

    End Sub


End Class
