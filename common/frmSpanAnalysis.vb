Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

''' <summary>
''' Continuous beam: spans in a row with a support (pinned, fixed or free) at each span end, point,
''' uniform and linearly varying loads on each span → reactions, shear, moment and deflection along
''' the beam, diagrams and a printed sheet. Units "SI": m, kN, E in N/mm², I in cm⁴; "US": ft, kips,
''' E in ksi, I in in⁴. Called from a member-check form, "Use moment value" and "Use shear value"
''' put the largest moment and shear into that form's design moment (MomentMajor) and shear
''' (txtInput_10) and run its check again.
''' </summary>
Public Class frmSpanAnalysis

    Private mCallingForm As Object
    Private mIsCalledFromExe As Boolean
    Private mBA As cBeamAnalysis

#Region "Properties"
    Public WriteOnly Property CallingForm() As Form
        Set(ByVal value As Form)
            mCallingForm = value
        End Set
    End Property
    Public WriteOnly Property IsCalledFromExe() As Boolean
        Set(ByVal value As Boolean)
            mIsCalledFromExe = value
        End Set
    End Property
    Public WriteOnly Property Units() As String
        Set(ByVal value As String)
            If value = "US" Then
                optUnits_1.Checked = True
            Else
                optUnits_0.Checked = True
            End If
        End Set
    End Property
#End Region

    Private Sub optUnits_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optUnits_0.CheckedChanged, optUnits_1.CheckedChanged
        If optUnits_1.Checked Then
            lblE.Text = "E (ksi)"
            If Val(txtE.Text) = 210000 Then txtE.Text = "29000"
            colLength.HeaderText = "Length (ft)"
            colI.HeaderText = "I (in4)"
            lblLoads.Text = "Loads, kips or kips/ft (downwards +ve; a, b in ft from the span's left end)"
        Else
            lblE.Text = "E (N/mm2)"
            If Val(txtE.Text) = 29000 Then txtE.Text = "210000"
            colLength.HeaderText = "Length (m)"
            colI.HeaderText = "I (cm4)"
            lblLoads.Text = "Loads, kN or kN/m (downwards +ve; a, b in m from the span's left end)"
        End If
    End Sub

    ''' <summary>Builds the spans and loads from the grids and analyses them; False with lblError set on bad input.</summary>
    Private Function Analyse() As Boolean
        Dim sp As cBeam
        Dim r, n As Integer
        Dim supports As New List(Of String)
        lblError.Text = ""
        lblResults.Text = ""
        mBA = New cBeamAnalysis
        supports.Add(cboLeftSupport.Text)
        For r = 0 To dgvSpans.Rows.Count - 1
            If Not dgvSpans.Rows(r).IsNewRow Then
                sp = New cBeam
                sp.Span = Val(DGV_GetCellContents(dgvSpans, r, 0))
                If optUnits_1.Checked Then
                    sp.Ibend = Val(DGV_GetCellContents(dgvSpans, r, 1)) / 20736.0#   ' in⁴ to ft⁴
                Else
                    sp.Ibend = Val(DGV_GetCellContents(dgvSpans, r, 1)) * 0.00000001   ' cm⁴ to m⁴
                End If
                sp.cLoads = New Collection
                mBA.Spans.Add(sp)
                supports.Add(IIf(DGV_GetCellContents(dgvSpans, r, 2) = "", "Pinned", DGV_GetCellContents(dgvSpans, r, 2)))
            End If
        Next r
        n = mBA.Spans.Count
        For r = 0 To dgvLoads.Rows.Count - 1
            If Not dgvLoads.Rows(r).IsNewRow Then
                Dim iSpan As Integer = Val(DGV_GetCellContents(dgvLoads, r, 0))
                If iSpan < 1 Or iSpan > n Then
                    lblError.Text = "Load " & r + 1 & ": give a span number from 1 to " & n & "."
                    Return False
                End If
                sp = mBA.Spans(iSpan)
                sp.cLoads.Add(cBeamAnalysis.NewLoad(DGV_GetCellContents(dgvLoads, r, 1), DGV_GetCellContents(dgvLoads, r, 2), _
                    DGV_GetCellContents(dgvLoads, r, 3), DGV_GetCellContents(dgvLoads, r, 4), DGV_GetCellContents(dgvLoads, r, 5), sp.Span))
            End If
        Next r
        mBA.Supports = supports.ToArray()
        If optUnits_1.Checked Then
            mBA.YoungsModulus = Val(txtE.Text) * 144.0#   ' ksi to kips/ft²
            mBA.UnitLength = "ft" : mBA.UnitForce = "kips" : mBA.UnitMoment = "kip-ft"
            mBA.UnitDeflection = "in" : mBA.DeflectionFactor = 12.0#
        Else
            mBA.YoungsModulus = Val(txtE.Text) * 1000.0#   ' N/mm² to kN/m²
        End If
        If Not mBA.Analyse() Then
            lblError.Text = mBA.ErrorMessage
            picDiagrams.Invalidate()
            Return False
        End If
        Dim s As String = ""
        For r = 0 To n
            If mBA.Supports(r) <> "Free" Then
                s = s & "Support " & r + 1 & ": R = " & Format(mBA.ReactionV(r), "0.00") & " " & mBA.UnitForce & _
                    IIf(mBA.Supports(r) = "Fixed", ",  M = " & Format(mBA.ReactionM(r), "0.00") & " " & mBA.UnitMoment, "") & vbCrLf
            End If
        Next r
        lblResults.Text = s & vbCrLf & mBA.ResultsText()
        picDiagrams.Invalidate()
        Return True
    End Function

    ''' <summary>The analysis of the beam as entered, for a calling form that reads the diagrams; Nothing on bad input.</summary>
    Friend Function AnalysisResults() As cBeamAnalysis
        If Not Analyse() Then Return Nothing
        Return mBA
    End Function

    Private Sub cmdAnalyse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalyse.Click
        Analyse()
    End Sub

    Private Sub cmdUseMomentValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUseMomentValue.Click
        If Not Analyse() Then Exit Sub
        mCallingForm.MomentMajor = mBA.DesignMoment
        mCallingForm.RunCodeCheck()
    End Sub

    Private Sub cmdUseShearValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUseShearValue.Click
        If Not Analyse() Then Exit Sub
        mCallingForm.txtInput_10.Text = CStr(CDbl(Format(mBA.DesignShear, "#0.00")))
        mCallingForm.RunCodeCheck()
    End Sub

    Private Sub picDiagrams_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picDiagrams.Paint
        If mBA Is Nothing OrElse Not mBA.HaveResults Then Exit Sub
        mBA.DrawDiagrams(e.Graphics, New RectangleF(4, 4, picDiagrams.ClientSize.Width - 8, picDiagrams.ClientSize.Height - 8))
    End Sub

    Private Sub txtE_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtE.Enter
        Got_focus_txt(txtE)
    End Sub

    Private Sub txtE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtE.Leave
        Lost_focus_txt(txtE)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#Region "Printing"
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        PrintOutput(False)
    End Sub

    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        PrintOutput(True)
    End Sub

    Private Sub PrintOutput(ByVal IsPrintPreview As Boolean)
        If Not Analyse() Then Exit Sub
        If Not AskCalcSheetData() Then Exit Sub
        PrintDocument1.DefaultPageSettings.Margins = New Margins(40, 10, 15, 10)
        ' Mono's preview leaves its own controller on the document: printing goes back to the printer.
        PrintDocument1.PrintController = New StandardPrintController
        If IsPrintPreview Then
            PrintPreviewDialog1.ShowDialog()
        ElseIf PrintDialog1.ShowDialog() = DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub Print_Output(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim y As Single
        Dim user As String = ""
        If mCallingForm IsNot Nothing AndAlso mCallingForm.GetType().GetProperty("RegisteredUser") IsNot Nothing Then user = mCallingForm.RegisteredUser
        If Not PrintCalcSheetHeaderNET(user, e, False) Then
            e.Cancel = True
            Exit Sub
        End If
        y = 170
        mBA.PrintResults(e, y)
        cBeamAnalysis.PrintFooters(e)
    End Sub
#End Region

End Class
