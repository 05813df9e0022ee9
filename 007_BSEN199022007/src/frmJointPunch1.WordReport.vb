' Writes the code-check and Q-factor sections of a Word report by typing text at the current
' insertion point of the form's shared Word selection. PrintCodeCheckWord adds the three
' interaction ratios into Uj and tests it against two stored limits, printing a pass or fail
' result for each. PrintQfactorsWord prints Q factors that were already calculated. Both methods
' need mobjWord and the m-prefixed fields to be set before they are called.
Imports System.Math


Partial Public Class frmJointPunch1
    Inherits System.Windows.Forms.Form


    Private Sub PrintCodeCheckWord()
        Dim Uj As Double
        With mobjWord.Selection



            .font.Bold = True
            .typetext("Code check results" & vbNewLine)
            .font.Bold = False
            .typetext(vbNewLine)


            ' Uj is the plain sum of the three ratios. For example, 0.40 + 0.35 + 0.20 = 0.95,
            ' which passes against a limit of 1.00.
            Uj = mIR1 + mIR2 + mIR3
            .typetext("14.3.6 strength check" & vbNewLine & vbNewLine)
            .typetext("Uj = " & Format(mIR1, "#0.00") & " + " & Format(mIR2, "#0.00") & " + " & Format(mIR3, "#0.00") & " = " & Format(Uj, "#0.00") & vbNewLine & vbNewLine)

            .typetext("14.3-12 All joints, Uj<=" & mIR14_3_12)

            .font.Bold = True
            ' A value equal to the limit counts as a pass. Underline is turned on only on the pass
            ' path.
            If Uj <= mIR14_3_12 Then
                .typetext(vbTab & vbTab & vbTab)
                .font.underline = True
                .typetext("Joint  O.K " & vbNewLine)
            Else
                .typetext(vbTab & vbTab & vbTab & vbTab & " Joint  FAILS" & vbNewLine)
            End If
            .font.Bold = False
            ' Bold and underline are cleared on both paths, so the text that follows is typed in
            ' plain style.
            .font.underline = False
            .typetext(vbNewLine & vbNewLine)
            .typetext("14.3-13 Critical joints, Ub = " & mUbrace)
            .typetext(vbNewLine)

            .typetext(vbNewLine)
            .typetext("Uj <= Ub / " & mchrGamma & "zj = " & Format(mIR14_3_13, "0.00"))
            .font.Bold = True
            ' mIR14_3_13 is used as stored as the limit. The Ub divided by gamma shown in the
            ' label is not calculated here.
            If Uj <= mIR14_3_13 Then
                .typetext(vbTab & vbTab & vbTab)
                .font.underline = True
                .typetext("Joint  O.K " & vbNewLine)
            Else
                .typetext(vbTab & vbTab & vbTab & vbTab & " Joint  FAILS" & vbNewLine)
            End If
            .font.Bold = False
            .font.underline = False

        End With

    End Sub

    Private Sub PrintQfactorsWord()
        With mobjWord.Selection
            .font.Bold = True
            .typetext("Q factors" & vbNewLine)
            .font.Bold = False
            ' Values separated by a tab share a row, and a newline ends each row.
            .typetext("Qu(T) = " & Format(mQuT, "##0.00") & vbTab)
            .typetext("Qu(C) = " & Format(mQuC, "##0.00") & vbNewLine)
            .typetext("Qu(ip) = " & Format(mQuip, "##0.00") & vbTab)
            .typetext("Qu(op) = " & Format(mQuop, "##0.00") & vbNewLine)
            .typetext("Qf(Ax) = " & Format(mQfax, "#0.00") & vbTab)
            .typetext("Qf(ip) = " & Format(mQfip, "#0.00") & vbTab)
            .typetext("Qf(op) = " & Format(mQfop, "#0.00") & vbNewLine)
            .typetext("Q(beta) = " & Format(mQbeta, "#0.00") & vbTab)
            .typetext("Q(gap)   (K joints only) = " & Format(mQgap, "##0.00") & vbNewLine)
            .typetext(vbNewLine)
        End With
    End Sub

End Class
