Namespace AISC_360_16_10
    ''' <summary>Converts a length, force, moment or stress between US and SI units.</summary>
    Public Class frm_convert_units
        Inherits System.Windows.Forms.Form

        Friend WithEvents cboQuantity As New ComboBox
        Friend WithEvents txtValue As New TextBox
        Friend WithEvents optToSI As New RadioButton
        Friend WithEvents optToUS As New RadioButton
        Friend lblResult As New Label

        ' US unit, SI unit, factor US -> SI
        Private ReadOnly mUnits As Object()

        Public Sub New()
            Dim cv As New cCodeUnitConvert
            ' Each row holds the US unit, the SI unit and the US-to-SI factor. Row order sets the
            ' combo box index that Convert uses to find its row, so rows and combo items must stay
            ' in the same order.
            mUnits = New Object() {New Object() {"ft", "m", CDbl(cv.foot_metre)}, New Object() {"in", "mm", CDbl(cv.inch_mm)},
                                   New Object() {"kip", "kN", CDbl(cv.kip_kN)}, New Object() {"kip-ft", "kNm", CDbl(cv.kipft_kNm)},
                                   New Object() {"kip-in", "kNm", CDbl(cv.kipin_kNm)}, New Object() {"ksi", "MPa", CDbl(cv.ksi_MPa)}}
            Me.Text = "Units converter"
            Me.ClientSize = New Size(260, 120)
            cboQuantity.DropDownStyle = ComboBoxStyle.DropDownList
            cboQuantity.SetBounds(8, 8, 244, 21)
            For Each u As Object() In mUnits
                cboQuantity.Items.Add(u(0) & "  <->  " & u(1))
            Next
            txtValue.SetBounds(8, 36, 100, 20)
            optToSI.Text = "US to SI" : optToSI.SetBounds(120, 36, 80, 18) : optToSI.Checked = True
            optToUS.Text = "SI to US" : optToUS.SetBounds(120, 56, 80, 18)
            lblResult.SetBounds(8, 86, 244, 20)
            Me.Controls.AddRange(New Control() {cboQuantity, txtValue, optToSI, optToUS, lblResult})
            ' Setting the index last raises SelectedIndexChanged, so Convert runs once with every
            ' control in place. With the text box still empty, it shows a result of 0.
            cboQuantity.SelectedIndex = 0
        End Sub

        ''' <summary>
        ''' Only optToSI is handled: checking optToUS unchecks optToSI in the same container, and
        ''' that raises CheckedChanged too.
        ''' </summary>
        Private Sub Convert(ByVal sender As Object, ByVal e As EventArgs) Handles cboQuantity.SelectedIndexChanged, txtValue.TextChanged, optToSI.CheckedChanged
            If cboQuantity.SelectedIndex < 0 Then Exit Sub
            Dim u As Object() = mUnits(cboQuantity.SelectedIndex)
            ' Val reads only the leading number, so "12abc" gives 12 and an empty box gives 0, and
            ' bad text raises no error.
            Dim v As Double = Val(txtValue.Text)
            If optToSI.Checked Then
                ' Going to SI multiplies by the row's factor. "0.####" rounds to at most four
                ' decimals and drops trailing zeros.
                lblResult.Text = v & " " & u(0) & " = " & Format(v * u(2), "0.####") & " " & u(1)
            Else
                ' Going back to US divides by the same factor, so the two directions stay
                ' consistent.
                lblResult.Text = v & " " & u(1) & " = " & Format(v / u(2), "0.####") & " " & u(0)
            End If
        End Sub
    End Class
End Namespace
