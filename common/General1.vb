Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' The product's shared utilities, compiled into each program: text box focus handling, the
''' calc-sheet header and footers, About, help, usage record and small file helpers.
''' </summary>
Public Module General1

    Private ReadOnly HighlightColour As Color = Color.FromArgb(255, 255, 128)
    Private mCalcSheetData As frmCalcSheetData

    ''' <summary>Highlights a text box on entering and selects its text.</summary>
    Public Sub Got_focus_txt(ByVal txt As TextBox)
        txt.BackColor = HighlightColour
        txt.SelectAll()
    End Sub

    ''' <summary>Restores a text box's colour on leaving.</summary>
    Public Sub Lost_focus_txt(ByVal txt As TextBox)
        txt.BackColor = SystemColors.Window
    End Sub

    ''' <summary>Lets the Enter key move on to the next control, as Tab does.</summary>
    Public Sub KeyPress_TAB(ByVal e As KeyPressEventArgs)
        If e.KeyChar <> ChrW(13) Then Exit Sub
        e.Handled = True
        Dim frm As Form = Form.ActiveForm
        If frm IsNot Nothing Then frm.SelectNextControl(frm.ActiveControl, True, True, True, True)
    End Sub

    ''' <summary>Keeps track of program uses: appends date, program and user to a local log. Never throws.</summary>
    Public Sub RecordUse(ByVal program As String, ByVal user As String)
        Try
            Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "EngineersToolkit")
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "usage.log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & program & vbTab & user & Environment.NewLine)
        Catch
        End Try
    End Sub

    ''' <summary>Fills and shows the About box over the calling form.</summary>
    Public Sub DisplayAboutForm(ByRef frm As Form, ByRef appName As String, ByRef version As String, ByRef versionDate As String, ByRef aboutMsg As String, ByRef registeredUser As String)
        Using about As New frmAbout
            about.Text = "About " & appName
            about.lblApp.Text = appName
            about.lblVersion.Text = "Version " & version & "  " & versionDate
            about.lblMessage.Text = aboutMsg
            about.lblRegisteredTo.Text = "Registered to: " & registeredUser
            If frm IsNot Nothing AndAlso frm.Icon IsNot Nothing Then
                about.Icon = frm.Icon
                about.picIcon.Image = frm.Icon.ToBitmap()
            End If
            about.ShowDialog(frm)
        End Using
    End Sub

    ''' <summary>Opens a help file with the system's viewer, or says that it is missing.</summary>
    Public Sub ShowHelpFile(ByVal frm As Form, ByVal file As String)
        Dim fname As String = file.Replace("\"c, Path.DirectorySeparatorChar)
        If Not System.IO.File.Exists(fname) Then
            MsgBox("The help file " & fname & " was not found.", MsgBoxStyle.Exclamation, frm.Text)
            Exit Sub
        End If
        Try
            Process.Start(fname)
        Catch ex As Exception
            MsgBox("The help file " & fname & " could not be opened: " & ex.Message, MsgBoxStyle.Exclamation, frm.Text)
        End Try
    End Sub

    Public Sub EndProgram()
        Application.Exit()
    End Sub

    ''' <summary>The calc-sheet data, asked for with frmCalcSheetData the first time a sheet is printed in a run.</summary>
    Private Function CalcSheetData(ByVal ask As Boolean) As frmCalcSheetData
        If mCalcSheetData Is Nothing OrElse mCalcSheetData.IsDisposed Then
            mCalcSheetData = New frmCalcSheetData
            If Not ask Then Return mCalcSheetData
            mCalcSheetData.ShowDialog()
        ElseIf ask AndAlso mCalcSheetData.PrintCancelled Then
            mCalcSheetData.ShowDialog()
        End If
        Return mCalcSheetData
    End Function

    ''' <summary>
    ''' Asks for the calc-sheet data before a print or preview starts, since a dialog opened from
    ''' inside PrintPage while a preview paints crashes Mono. False when the user cancels: the
    ''' caller then doesn't print.
    ''' </summary>
    Public Function AskCalcSheetData() As Boolean
        Return Not CalcSheetData(True).PrintCancelled
    End Function

    ''' <summary>
    ''' Draws the calc-sheet header at the top of the first page (portrait, or landscape when
    ''' isLandscape). False when the user cancels the sheet data: the caller then stops the page.
    ''' </summary>
    Public Function PrintCalcSheetHeaderNET(ByVal registeredUser As String, ByRef e As PrintPageEventArgs, ByVal isLandscape As Boolean) As Boolean
        Dim d As frmCalcSheetData = CalcSheetData(True)
        If d.PrintCancelled Then Return False
        Dim box As Rectangle = e.MarginBounds
        Dim g As Graphics = e.Graphics
        Dim fTitle As New Font("Arial", 12, FontStyle.Bold)
        Dim f As New Font("Arial", 9, FontStyle.Regular)
        Dim x2 As Single = box.Left + box.Width * 0.62F
        Dim h As Single = f.GetHeight(g)
        Dim y As Single = box.Top

        g.DrawRectangle(Pens.Black, box.Left, y, box.Width, 150 - y)
        g.DrawString(Nz(d.Company, registeredUser), fTitle, Brushes.Black, box.Left + 5, y + 4)
        y += fTitle.GetHeight(g) + 8
        g.DrawLine(Pens.Black, box.Left, y, box.Right, y)
        g.DrawString("Project: " & d.Project, f, Brushes.Black, box.Left + 5, y + 3)
        g.DrawString("Job No: " & d.JobNumber, f, Brushes.Black, x2, y + 3)
        y += h + 6
        g.DrawString("Subject: " & d.Subject, f, Brushes.Black, box.Left + 5, y + 3)
        g.DrawString("Calc by: " & d.Calcby, f, Brushes.Black, x2, y + 3)
        y += h + 6
        g.DrawString("Title: " & d.title, f, Brushes.Black, box.Left + 5, y + 3)
        g.DrawString("Date: " & Today.ToString("dd MMM yyyy"), f, Brushes.Black, x2, y + 3)
        g.DrawString("Licensed to: " & registeredUser, New Font("Arial", 7), Brushes.Gray, box.Left + 5, 150 - h)
        Return True
    End Function

    ''' <summary>The short header on the later pages of a calc sheet; callers resume at y = 180.</summary>
    Public Sub PrintCalcSheetContinuationHeaderNET(ByRef e As PrintPageEventArgs, ByVal isLandscape As Boolean)
        Dim d As frmCalcSheetData = CalcSheetData(False)
        Dim box As Rectangle = e.MarginBounds
        Dim f As New Font("Arial", 9, FontStyle.Regular)
        e.Graphics.DrawString("Project: " & d.Project & "   Job No: " & d.JobNumber & "   (continued)", f, Brushes.Black, box.Left + 5, box.Top + 4)
        e.Graphics.DrawLine(Pens.Black, box.Left, 150, box.Right, 150)
    End Sub

    Private Function Nz(ByVal s As String, ByVal otherwise As String) As String
        If String.IsNullOrEmpty(s) Then Return otherwise
        Return s
    End Function

    ''' <summary>The three footnote lines typed in the calc-sheet data.</summary>
    Public ReadOnly Property Footer1() As String
        Get
            Return CalcSheetData(False).FootNote1
        End Get
    End Property

    Public ReadOnly Property Footer2() As String
        Get
            Return CalcSheetData(False).FootNote2
        End Get
    End Property

    Public ReadOnly Property Footer3() As String
        Get
            Return CalcSheetData(False).FootNote3
        End Get
    End Property

    Public Function FileExists(ByVal fileName As String) As Boolean
        Return File.Exists(fileName)
    End Function

    ''' <summary>The temporary files folder, ending with a path separator.</summary>
    Public Function FindTempFilesdir() As String
        Dim dir As String = Path.GetTempPath()
        If Not dir.EndsWith(Path.DirectorySeparatorChar) Then dir &= Path.DirectorySeparatorChar
        Return dir
    End Function

    ''' <summary>The text of a grid cell, or "" when the cell is empty.</summary>
    Public Function DGV_GetCellContents(ByVal dgv As DataGridView, ByVal row As Integer, ByVal col As Integer) As String
        Dim v As Object = dgv.Rows(row).Cells(col).Value
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return CStr(v)
    End Function

    ''' <summary>Straight-line interpolation: y at x on the line through (x1, y1) and (x2, y2).</summary>
    Public Function LinearInterp(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x As Double) As Double
        Return y1 + (y2 - y1) * (x - x1) / (x2 - x1)
    End Function

    ''' <summary>Starts the system's calculator, or says that none was found.</summary>
    Public Sub GetCalculator()
        For Each calc As String In New String() {"calc.exe", "gnome-calculator", "kcalc", "galculator", "xcalc"}
            Try
                Process.Start(calc)
                Exit Sub
            Catch
            End Try
        Next
        MsgBox("No calculator program was found on this computer.", MsgBoxStyle.Exclamation, "Calculator")
    End Sub

    ''' <summary>
    ''' Types the calc-sheet header into a Word document (through its Selection) and returns the
    ''' three footnote lines. cancelled comes back True when the user cancels the sheet data: the
    ''' caller then closes the document.
    ''' </summary>
    Public Sub PrintCalcSheetHeaderMSWord(ByVal word As Object, ByVal registeredUser As String, ByRef cancelled As Boolean, ByRef footer1 As String, ByRef footer2 As String, ByRef footer3 As String, ByVal template As String)
        Dim d As frmCalcSheetData = CalcSheetData(True)
        cancelled = d.PrintCancelled
        If cancelled Then Exit Sub
        footer1 = d.FootNote1
        footer2 = d.FootNote2
        footer3 = d.FootNote3
        With word.Selection
            .Font.Bold = True
            .TypeText(Nz(d.Company, registeredUser))
            .TypeParagraph()
            .Font.Bold = False
            .TypeText("Project: " & d.Project & vbTab & "Job No: " & d.JobNumber)
            .TypeParagraph()
            .TypeText("Subject: " & d.Subject & vbTab & "Calc by: " & d.Calcby)
            .TypeParagraph()
            .TypeText("Title: " & d.title & vbTab & "Date: " & Today.ToString("dd MMM yyyy"))
            .TypeParagraph()
            .TypeText("Licensed to: " & registeredUser)
            .TypeParagraph()
            .TypeParagraph()
        End With
    End Sub

End Module
