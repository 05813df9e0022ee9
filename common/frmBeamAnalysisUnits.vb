Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

''' <summary>
''' Analysis of a single span beam of the caller's section: end supports pinned, fixed or free,
''' point, uniform and linearly varying loads and self weight give reactions, shear, moment and
''' deflection along the span, with diagrams and a printed sheet. Units "UK": m, kN, E in kN/m²,
''' section in m² and m⁴; "US": ft, kips, E in ksi, section in in² and in⁴. When SectionIxx is not
''' given, the section values come from BeamSection (a cSectionProperties, or 008's
''' cBulbFlatProperties with its combined AreaComb and IxxComb), late-bound.
''' </summary>
Public Class frmBeamAnalysisUnits

    ''' <summary>
    ''' Object asked for its own summary print methods on page 2, found by reflection in HasMember.
    ''' </summary>
    Private mCallingObject As Object
    Private mCallingForm As Form
    Private mRegisteredUser As String = ""
    ''' <summary>
    ''' Late-bound under Option Strict Off. Units, Area, Ixx, Iyy, AreaComb, IxxComb and ID are read
    ''' by name at run time.
    ''' </summary>
    Private mBeamSection As Object
    Private mUnits As String = "UK"
    Private mYoungsModulus As Double
    Private mAllowSummaryPrintout As Boolean
    ''' <summary>
    ''' Stored in m (UK) or inch (US). They are converted to ft units only inside Analyse.
    ''' </summary>
    Private mArea, mIxx, mIyy As Double
    ''' <summary>
    ''' Once any of the three section setters runs, this stays True, and BeamSection is no longer
    ''' read for area or inertia.
    ''' </summary>
    Private mSectionGiven As Boolean
    ''' <summary>
    ''' Rebuilt on every Analyse. The Paint handler and the printing draw from this object.
    ''' </summary>
    Private mBA As cBeamAnalysis
    ''' <summary>
    ''' Page counter for the PrintPage handler. BeginPrint resets it, so a preview followed by a
    ''' print starts again at page 1.
    ''' </summary>
    Private mPrintPage As Integer

#Region "Properties"
    Public WriteOnly Property CallingObject() As Object
        Set(ByVal value As Object)
            mCallingObject = value
        End Set
    End Property
    Public WriteOnly Property CallingForm() As Form
        Set(ByVal value As Form)
            mCallingForm = value
        End Set
    End Property
    Public WriteOnly Property RegisteredUser() As String
        Set(ByVal value As String)
            mRegisteredUser = value
        End Set
    End Property
    Public WriteOnly Property BeamSection() As Object
        Set(ByVal value As Object)
            mBeamSection = value
            DisplaySection()
        End Set
    End Property
    ''' <summary>
    ''' Every setter calls DisplaySection, which rescales the BeamSection values with the current
    ''' mUnits. Because of this, setting Units before or after BeamSection gives the same result.
    ''' </summary>
    Public WriteOnly Property Units() As String
        Set(ByVal value As String)
            mUnits = value
            If mUnits = "US" Then
                lblSpan.Text = "Span (ft)"
                lblLoads.Text = "Loads, kips or kips/ft (downwards +ve; a, b in ft from the left end)"
            Else
                lblSpan.Text = "Span (m)"
                lblLoads.Text = "Loads, kN or kN/m (downwards +ve; a, b in m from the left end)"
            End If
            DisplaySection()
        End Set
    End Property
    Public WriteOnly Property YoungsModulus() As Double
        Set(ByVal value As Double)
            mYoungsModulus = value
            DisplaySection()
        End Set
    End Property
    Public WriteOnly Property AllowSummaryPrintout() As Boolean
        Set(ByVal value As Boolean)
            mAllowSummaryPrintout = value
        End Set
    End Property
    Public WriteOnly Property SectionArea() As Double
        Set(ByVal value As Double)
            mArea = value
            mSectionGiven = True
            DisplaySection()
        End Set
    End Property
    Public WriteOnly Property SectionIxx() As Double
        Set(ByVal value As Double)
            mIxx = value
            mSectionGiven = True
            DisplaySection()
        End Set
    End Property
    Public WriteOnly Property SectionIyy() As Double
        Set(ByVal value As Double)
            mIyy = value
            mSectionGiven = True
            DisplaySection()
        End Set
    End Property
#End Region

    ''' <summary>Section values from BeamSection when the caller passed none, in m (UK) or inch (US).</summary>
    Private Sub GetSectionFromObject()
        ' f converts the section's length unit to m. For US it then converts to inches: mm gives
        ' 0.001 / 0.0254 = 0.03937, so 5000 mm² becomes 7.75 in².
        Dim f As Double
        If mSectionGiven Or mBeamSection Is Nothing Then Exit Sub
        Select Case mBeamSection.Units
            Case "mm" : f = 0.001
            Case "cm" : f = 0.01
            Case "inch" : f = 0.0254
            ' Any unit other than mm, cm or inch is taken as already in m.
            Case Else : f = 1.0#
        End Select
        If mUnits = "US" Then f = f / 0.0254
        ' A bulb flat supplies only its combined area and Ixx, so mIyy keeps whatever value it
        ' already had.
        If TypeName(mBeamSection) = "cBulbFlatProperties" Then
            mArea = mBeamSection.AreaComb * f ^ 2
            mIxx = mBeamSection.IxxComb * f ^ 4
        Else
            mArea = mBeamSection.Area * f ^ 2
            mIxx = mBeamSection.Ixx * f ^ 4
            mIyy = mBeamSection.Iyy * f ^ 4
        End If
    End Sub

    Private Sub DisplaySection()
        Dim uA, uI, uE As String
        GetSectionFromObject()
        If mUnits = "US" Then
            uA = "in2" : uI = "in4" : uE = "ksi"
        Else
            uA = "m2" : uI = "m4" : uE = "kN/m2"
        End If
        ' IIf evaluates both branches, so SectionName runs even when mBeamSection is Nothing. Its
        ' Try/Catch is what turns that case into an empty name.
        lblSection.Text = IIf(mBeamSection Is Nothing, "", "Section " & SectionName() & vbCrLf) & _
            "A   = " & Format(mArea, "0.0000E+00") & " " & uA & vbCrLf & _
            "Ixx = " & Format(mIxx, "0.0000E+00") & " " & uI & vbCrLf & _
            "Iyy = " & Format(mIyy, "0.0000E+00") & " " & uI & vbCrLf & _
            "E   = " & Format(mYoungsModulus, "0.0000E+00") & " " & uE
    End Sub

    Private Function SectionName() As String
        Try
            ' Late-bound. A Nothing object, or one without an ID member, throws and yields "".
            Return mBeamSection.ID
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>Builds the span from the inputs, in ft and kips for US, and analyses it; False with lblError set on bad input.</summary>
    Private Function Analyse() As Boolean
        Dim sp As New cBeam
        Dim L, A, I, E As Double
        Dim r As Integer
        lblError.Text = ""
        lblResults.Text = ""
        GetSectionFromObject()
        L = Val(txtSpan.Text)
        ' optAxis_1 selects bending about the minor axis (Iyy). Otherwise Ixx is used.
        I = IIf(optAxis_1.Checked, mIyy, mIxx)
        A = mArea
        E = mYoungsModulus
        mBA = New cBeamAnalysis
        ' UK values go to the analysis unchanged, as m, m², m⁴ and kN/m². US values are rescaled
        ' to ft and kips: 144 = 12², 20736 = 12⁴.
        If mUnits = "US" Then
            ' in² and in⁴ to ft² and ft⁴, ksi to kips/ft²; deflection shown in inches
            A = A / 144.0#
            I = I / 20736.0#
            E = E * 144.0#
            mBA.UnitLength = "ft" : mBA.UnitForce = "kips" : mBA.UnitMoment = "kip-ft"
            mBA.UnitDeflection = "in" : mBA.DeflectionFactor = 12.0#
        End If
        sp.Span = L
        sp.Ax = A
        sp.Ibend = I
        sp.cLoads = New Collection
        ' The grid's placeholder new row is skipped. Each load row passes its first five cells,
        ' plus the span, to NewLoad.
        For r = 0 To dgvLoads.Rows.Count - 1
            If Not dgvLoads.Rows(r).IsNewRow Then
                sp.cLoads.Add(cBeamAnalysis.NewLoad(DGV_GetCellContents(dgvLoads, r, 0), DGV_GetCellContents(dgvLoads, r, 1), _
                    DGV_GetCellContents(dgvLoads, r, 2), DGV_GetCellContents(dgvLoads, r, 3), DGV_GetCellContents(dgvLoads, r, 4), L))
            End If
        Next r
        If chkSelfWeight.Checked Then
            Dim sw As New cBeamLoad
            sw.IsSelfWeight = True
            sw.Description = "Self weight"
            ' steel 77 kN/m³, 0.490 kips/ft³
            sw.UDL1 = IIf(mUnits = "US", 0.49, 77.0#) * A
            sw.UDL2 = sw.UDL1
            sw.Dist_a = 0
            sw.Dist_b = L
            sp.cLoads.Add(sw)
        End If
        mBA.Spans.Add(sp)
        ' Support types are the combo texts, left end first.
        mBA.Supports = New String() {cboLeftSupport.Text, cboRightSupport.Text}
        mBA.YoungsModulus = E
        If Not mBA.Analyse() Then
            lblError.Text = mBA.ErrorMessage
            ' Repaint even on failure, so the diagrams follow the new mBA. Paint draws only once
            ' it has results.
            picDiagrams.Invalidate()
            Return False
        End If
        ' Moment reactions are listed only for ends set to "Fixed".
        lblResults.Text = "Reaction left  = " & Format(mBA.ReactionV(0), "0.00") & " " & mBA.UnitForce & _
            IIf(cboLeftSupport.Text = "Fixed", ",  M = " & Format(mBA.ReactionM(0), "0.00") & " " & mBA.UnitMoment, "") & vbCrLf & _
            "Reaction right = " & Format(mBA.ReactionV(1), "0.00") & " " & mBA.UnitForce & _
            IIf(cboRightSupport.Text = "Fixed", ",  M = " & Format(mBA.ReactionM(1), "0.00") & " " & mBA.UnitMoment, "") & vbCrLf & vbCrLf & _
            mBA.ResultsText()
        picDiagrams.Invalidate()
        Return True
    End Function

    Private Sub cmdAnalyse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalyse.Click
        Analyse()
    End Sub

    Private Sub picDiagrams_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picDiagrams.Paint
        If mBA Is Nothing OrElse Not mBA.HaveResults Then Exit Sub
        ' The diagrams fill the picture box, less a 4-pixel border on each side.
        mBA.DrawDiagrams(e.Graphics, New RectangleF(4, 4, picDiagrams.ClientSize.Width - 8, picDiagrams.ClientSize.Height - 8))
    End Sub

    Private Sub txtSpan_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpan.Enter
        Got_focus_txt(txtSpan)
    End Sub

    Private Sub txtSpan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpan.Leave
        Lost_focus_txt(txtSpan)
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
        ' Re-analysing first makes the sheet match the current inputs. A failed analysis or a
        ' declined calc-sheet prompt stops printing.
        If Not Analyse() Then Exit Sub
        If Not AskCalcSheetData() Then Exit Sub
        ' Margins are in hundredths of an inch.
        PrintDocument1.DefaultPageSettings.Margins = New Margins(40, 10, 15, 10)
        ' Mono's preview leaves its own controller on the document: printing goes back to the printer.
        PrintDocument1.PrintController = New StandardPrintController
        If IsPrintPreview Then
            PrintPreviewDialog1.ShowDialog()
        ElseIf PrintDialog1.ShowDialog() = DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        mPrintPage = 0
    End Sub

    ''' <summary>
    ''' Page 1: the beam and its results. With AllowSummaryPrintout, page 2: the calling object's
    ''' own summary, through the print members its class has.
    ''' </summary>
    Private Sub Print_Output(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim y As Single
        Dim F As New Font("Courier New", 9, FontStyle.Regular)
        Dim h As Single = F.GetHeight(e.Graphics)
        mPrintPage = mPrintPage + 1
        If mPrintPage = 1 Then
            ' If the header cannot be printed, the whole print job is cancelled.
            If Not PrintCalcSheetHeaderNET(mRegisteredUser, e, False) Then
                e.Cancel = True
                Exit Sub
            End If
            y = 170
            ' The multi-line section summary is printed as a single line, with its breaks replaced
            ' by spaces.
            e.Graphics.DrawString(Replace(lblSection.Text, vbCrLf, "   "), F, Brushes.Black, e.MarginBounds.Left, y) : y += 2 * h
            mBA.PrintResults(e, y)
            ' A second page is requested only when the caller allows it and the calling object has
            ' at least one of the summary print methods.
            e.HasMorePages = mAllowSummaryPrintout And HasSummary()
        Else
            PrintCalcSheetContinuationHeaderNET(e, False)
            y = 180
            ' Each summary method is called only if the calling object's class declares it. The
            ' same y is passed to each in turn.
            If HasMember("PrintDesignLoads") Then mCallingObject.PrintDesignLoads(e, y)
            If HasMember("PrintSectionProperties") Then mCallingObject.PrintSectionProperties(e, y)
            If HasMember("PrintcodeCheckInteractionRatios") Then mCallingObject.PrintcodeCheckInteractionRatios(e, y)
            If HasMember("PrintCodeCheck") Then mCallingObject.PrintCodeCheck(e, y)
            e.HasMorePages = False
        End If
        ' Footers are drawn on every page, including a cancelled first page is not reached here
        ' because of the earlier Exit Sub.
        cBeamAnalysis.PrintFooters(e)
    End Sub

    Private Function HasSummary() As Boolean
        Return HasMember("PrintDesignLoads") Or HasMember("PrintSectionProperties") Or HasMember("PrintcodeCheckInteractionRatios") Or HasMember("PrintCodeCheck")
    End Function

    Private Function HasMember(ByVal name As String) As Boolean
        If mCallingObject Is Nothing Then Return False
        ' GetMethod finds a public method by its exact, case-sensitive name.
        ' PrintcodeCheckInteractionRatios must therefore be spelled in the calling class exactly
        ' as it is here.
        Return mCallingObject.GetType().GetMethod(name) IsNot Nothing
    End Function
#End Region

End Class
