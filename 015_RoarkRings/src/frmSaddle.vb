''' <summary>
''' Pipe stress at a saddle support is computed from four text boxes: diameter, wall thickness,
''' reaction and saddle angle. Every text change parses one box into its field and then
''' recalculates, so the fields always hold the last value that parsed. The form shows the maximum
''' stress in a label, or a red error label when input is rejected. Printing and preview draw the
''' same fields, with the formula text, onto a single page through a PrintPage handler.
''' IsInitializing must stay True until InitializeComponent returns, so that the designer's setup of
''' the boxes runs no calculation.
''' </summary>
Public Class frmSaddle

#Region "Declarations"

    'Roark's pipe saddle support

    Dim mDia As Double
    ''' <summary>
    ''' Wall thickness in mm; R/t in the stress formula takes R as half of mDia.
    ''' </summary>
    Dim mtw As Double
    ''' <summary>
    ''' Saddle reaction in kN; mRecalculate multiplies it by 1000 to get newtons, so the stress
    ''' comes out in MPa.
    ''' </summary>
    Dim mReaction As Double
    ''' <summary>
    ''' Total saddle contact angle in degrees; it is used without any range check.
    ''' </summary>
    Dim mBeta As Double
    ''' <summary>
    ''' The k coefficient from the last successful recalculation.
    ''' </summary>
    Dim mkfactor As Double

    ''' <summary>
    ''' The last computed maximum stress in MPa, printed and shown in lblResult.
    ''' </summary>
    Dim mfmax As Double

    ''' <summary>
    ''' True only inside the constructor, so each TextChanged handler returns early while
    ''' InitializeComponent sets up the controls.
    ''' </summary>
    Dim IsInitializing As Boolean

#End Region

    Public Sub New()
        IsInitializing = True
        InitializeComponent()
        IsInitializing = False
    End Sub

#Region "Printing"

    Private Sub PrintSaddleOutput(ByVal IsPrintPreview As Boolean)

        Dim doc As System.Drawing.Printing.PrintDocument

        doc = New System.Drawing.Printing.PrintDocument
        doc.PrintController = _
            New System.Drawing.Printing.StandardPrintController

        ' If the dialog is cancelled, nothing is attached and no page is printed.
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            doc.PrinterSettings.PrinterName = PrintDialog1.PrinterSettings.PrinterName
            doc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(40, 10, 10, 10)
            doc.OriginAtMargins = True
        Else
            doc = Nothing
            Exit Sub
        End If

        ' A False reply from General1.AskCalcSheetData stops both print and preview after a
        ' printer has been chosen.
        If Not General1.AskCalcSheetData() Then Exit Sub
        ' The handler is attached only for this call and detached below. Both ShowDialog and Print
        ' return only after the pages are rendered, so removing it afterwards is safe.
        AddHandler doc.PrintPage, AddressOf PrintNET

        If IsPrintPreview Then

            PrintPreviewDialog1.Document = doc
            PrintPreviewDialog1.UseAntiAlias = True
            PrintPreviewDialog1.WindowState = Windows.Forms.FormWindowState.Maximized
            PrintPreviewDialog1.ShowDialog()

        Else

            doc.Print()

        End If

        RemoveHandler doc.PrintPage, AddressOf PrintNET

    End Sub

    Private Sub PrintNET(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim p_top As Single
        Dim dx As Integer
        Dim pleft, p2, p3, p4, p5, p6, p7, p8, p9, pright As Single
        Dim rc As Boolean
        Dim f As Font
        Dim fb As Font
        Dim l As Single
        Dim ps As SizeF

        'Start a page
        rc = General1.PrintCalcSheetHeaderNET(ROARK1.RegisteredUser, e, False)
        ' The header call reports whether to go on. On False the page stays header-only, and no
        ' fonts have been created yet.
        If rc = False Then Exit Sub

        ' The body starts at a fixed 180 units, below the area the header call draws.
        p_top = 180

        'Margins
        dx = CInt(e.MarginBounds.Width / 10)

        pleft = e.MarginBounds.X
        p2 = pleft + dx
        p3 = pleft + 2 * dx
        p4 = pleft + 3 * dx
        p5 = pleft + 4 * dx
        p6 = pleft + 5 * dx
        p7 = pleft + 6 * dx
        p8 = pleft + 7 * dx
        p9 = pleft + 8 * dx
        pright = pleft + 9 * dx

        'Fonts
        f = New Font("Courier New", 10, FontStyle.Regular)
        fb = New Font("Courier New", 10, FontStyle.Bold)

        'Line spacing
        l = f.GetHeight(e.Graphics)

        'Line location
        ps = New SizeF(e.MarginBounds.X, e.MarginBounds.Y)

        'title
        e.Graphics.DrawString("Pipe stresses at saddle support using 'Roark's formulas for stress & strain',", fb, Brushes.Black, pleft, p_top)
        p_top += l
        e.Graphics.DrawString("W. C. Young, 6th edition, 1989. Art 12.7.", fb, Brushes.Black, pleft, p_top)

        ' Three line heights leave a gap between the title and the input echo.
        p_top += 3 * l

        e.Graphics.DrawString("Pipe diameter   D  (mm) = " & Format(mDia, "0.0"), f, Brushes.Black, pleft, p_top)
        p_top += l

        e.Graphics.DrawString("Pipe thickness  t  (mm) = " & Format(mtw, "0.0"), f, Brushes.Black, pleft, p_top)
        p_top += l

        e.Graphics.DrawString("Reaction        P  (kN) = " & Format(mReaction, "0.0"), f, Brushes.Black, pleft, p_top)
        p_top += l

        e.Graphics.DrawString("Saddle angle    " & Chr(223) & " (deg) = " & Format(mBeta, "0.0"), f, Brushes.Black, pleft, p_top)
        p_top += l
        p_top += l

        e.Graphics.DrawString("Pipe stress = k . P/t . ln(R/t)", f, Brushes.Black, pleft, p_top)
        p_top += l

        e.Graphics.DrawString("where:     R=D/2", f, Brushes.Black, pleft, p_top)
        p_top += l

        e.Graphics.DrawString("           if D/t>100  k = 0.02 - 0.00012(B-90)", f, Brushes.Black, pleft, p_top)
        p_top += l
        e.Graphics.DrawString("           if D/t<=100 k = 0.03 - 0.00017(B-90)", f, Brushes.Black, pleft, p_top)
        p_top += l
        e.Graphics.DrawString("           B= beta, total angle subtended by arc of", f, Brushes.Black, pleft, p_top)
        p_top += l
        e.Graphics.DrawString("              contact between pipe and saddle.", f, Brushes.Black, pleft, p_top)
        p_top += l

        e.Graphics.DrawString("This stress is almost wholly due to circumferential bending", f, Brushes.Black, pleft, p_top)
        p_top += l

        e.Graphics.DrawString("and occurs at points about 15deg above the saddle tips.", f, Brushes.Black, pleft, p_top)
        p_top += l

        e.Graphics.DrawString("The stress is practically independent of the length of ", f, Brushes.Black, pleft, p_top)
        p_top += l
        e.Graphics.DrawString("the saddle (// to pipe axis).", f, Brushes.Black, pleft, p_top)

        p_top += 3 * l
        ' This is the value left by the last successful mRecalculate. If a later input was
        ' rejected, it can disagree with the boxes on screen.
        e.Graphics.DrawString("Maximum pipe stress = " & Format(mfmax, "0.0") & "  MPa", fb, Brushes.Black, pleft, p_top)
        p_top += l

        ' The footer is pinned four line heights above the bottom margin, wherever the body text
        ' ended. HasMorePages is never set, so only one page is produced.
        p_top = e.MarginBounds.Bottom - 4 * l

        e.Graphics.DrawString(General1.Footer1, f, Brushes.Black, pleft, p_top)
        p_top += l
        e.Graphics.DrawString(General1.Footer2, f, Brushes.Black, pleft, p_top)
        p_top += l
        e.Graphics.DrawString(General1.Footer3, f, Brushes.Black, pleft, p_top)

        ' The fonts are made new for each page, so each page disposes of them once it has drawn.
        f.Dispose()
        fb.Dispose()

    End Sub

#End Region

#Region "Form handling routines"

    ''' <summary>
    ''' Maps a box index to its field. A failed CDbl, for example on an empty or non-numeric box,
    ''' leaves the field at its old value and skips the recalculation.
    ''' </summary>
    Private Sub txtInput_Change(ByRef Index As Short)

        ' The error label is cleared first, so mRecalculate can set its own message after a good
        ' parse.
        lblError.BackColor = SystemColors.Control
        lblError.Text = ""

        Try

            Select Case Index
                Case 0 : mDia = CDbl(txtInput_0.Text)
                Case 1 : mtw = CDbl(txtInput_1.Text)
                Case 2 : mReaction = CDbl(txtInput_2.Text)
                Case 3 : mBeta = CDbl(txtInput_3.Text)
            End Select

            mRecalculate()


        Catch ex As Exception
            Beep()
            lblError.BackColor = Color.Red
            lblError.Text = "Invalid input"
        End Try


    End Sub

    ''' <summary>
    ''' Checks geometry first, then picks k by the D/t ratio and evaluates the stress into mfmax and
    ''' lblResult. On any rejected input it exits before touching mkfactor, mfmax or the label text.
    ''' </summary>
    Private Sub mRecalculate()


        Dim ratio As Double

        lblError.BackColor = SystemColors.Control
        lblError.Text = ""

        If mDia <= 0 Then
            lblError.BackColor = Color.Red
            lblError.Text = "No diameter set"
            Exit Sub
        End If

        If mtw <= 0 Then
            lblError.BackColor = Color.Red
            lblError.Text = "No thickness set"
            Exit Sub
        End If

        ' Requiring t to be below R keeps R/t above 1, so the logarithm below is positive.
        If mtw >= mDia / 2 Then
            lblError.BackColor = Color.Red
            lblError.Text = "wall thicker than radius"
            Exit Sub
        End If

        ' Example: D=500, t=5 gives ratio 100, which takes the ratio <= 100 branch.
        ratio = mDia / mtw

        ' Continuing the example with beta=120: k = 0.03 - 0.00017*30 = 0.0249. A beta below 90
        ' makes k larger than its base value.
        If ratio > 100 Then
            mkfactor = 0.02 - 0.00012 * (mBeta - 90)
        ElseIf ratio <= 100 Then
            mkfactor = 0.03 - 0.00017 * (mBeta - 90)
        Else
            MsgBox("Fall through in mRecalulate")
        End If


        'fmax = k . P/t^2 . ln(R/t)
        mfmax = mkfactor * mReaction * 1000 / mtw ^ 2 * Math.Log(mDia / 2 / mtw)

        lblResult.Text = "Maximum stress = " & Format(mfmax, "0.0") & " MPa"

    End Sub

    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click

        Me.Close()

    End Sub

    Private Sub frmSaddleSupport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The label is built in code so that it uses the same Chr(223) symbol as the printed angle
        ' line.
        lblGeneral_3.Text = "Saddle angle       " & Chr(223) & "  (deg)"

    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click

        Me.Close()

    End Sub

#Region "Form textbox handlers"

    ''' <summary>
    ''' Each of the four boxes routes KeyPress, Enter and Leave to the same General1 helpers. Only
    ''' TextChanged carries a box-specific index.
    ''' </summary>
    Private Sub txtInput_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_0.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_0_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_0.TextChanged
        ' During construction, text set by the designer would otherwise parse and recalculate with
        ' the other fields still zero.
        If IsInitializing Then Exit Sub
        txtInput_Change(0)
    End Sub

    Private Sub txtInput_0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_0.Enter
        General1.Got_focus_txt(txtInput_0)
    End Sub

    Private Sub txtInput_0_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_0.Leave
        General1.Lost_focus_txt(txtInput_0)
    End Sub

    Private Sub txtInput_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_1.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_1.TextChanged
        If IsInitializing Then Exit Sub
        txtInput_Change(1)
    End Sub

    Private Sub txtInput_1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_1.Enter
        General1.Got_focus_txt(txtInput_1)
    End Sub

    Private Sub txtInput_1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_1.Leave
        General1.Lost_focus_txt(txtInput_1)
    End Sub

    Private Sub txtInput_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_2.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_2.TextChanged
        If IsInitializing Then Exit Sub
        txtInput_Change(2)
    End Sub

    Private Sub txtInput_2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_2.Enter
        General1.Got_focus_txt(txtInput_2)
    End Sub

    Private Sub txtInput_2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_2.Leave
        General1.Lost_focus_txt(txtInput_2)
    End Sub

    Private Sub txtInput_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput_3.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtInput_3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_3.TextChanged
        If IsInitializing Then Exit Sub
        txtInput_Change(3)
    End Sub

    Private Sub txtInput_3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_3.Enter
        General1.Got_focus_txt(txtInput_3)
    End Sub

    Private Sub txtInput_3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInput_3.Leave
        General1.Lost_focus_txt(txtInput_3)
    End Sub

#End Region

    ''' <summary>
    ''' Both menu entries share PrintSaddleOutput and differ only in the preview flag.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        PrintSaddleOutput(False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        PrintSaddleOutput(True)
    End Sub


#End Region

End Class
