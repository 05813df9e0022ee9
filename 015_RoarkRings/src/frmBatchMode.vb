Option Strict Off
Option Explicit On

''' <summary>
''' Batch mode: runs saved Roark load files through the Roark analysis on one ring section (a
''' saved section file, or the section last used) and writes each file's report beside it
''' (file name + ".rtf"). 2-D load files need supports chosen on screen and are passed over.
''' </summary>
Public Class frmBatchMode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the chosen load file paths in run order; cmdRun takes each item as the file to load
    ''' and as the stem of its report name.
    ''' </summary>
    Public WithEvents lstFiles As System.Windows.Forms.ListBox
    Public WithEvents txtSection As System.Windows.Forms.TextBox
    Public WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdSection As System.Windows.Forms.Button
    Friend WithEvents cmdRun As System.Windows.Forms.Button
    Friend WithEvents cmdReturn As System.Windows.Forms.Button
    ''' <summary>
    ''' Shared by cmdAdd and cmdSection, so each handler sets Title and Multiselect again before
    ''' showing it.
    ''' </summary>
    Private dlgOpen As System.Windows.Forms.OpenFileDialog

    Public Sub New()
        lstFiles = New ListBox : txtSection = New TextBox : txtLog = New TextBox
        cmdAdd = New Button : cmdSection = New Button : cmdRun = New Button : cmdReturn = New Button
        dlgOpen = New OpenFileDialog
        Dim lbl1 As New Label With {.Text = "Load files", .Location = New Point(8, 8), .Size = New Size(200, 18)}
        lstFiles.Location = New Point(8, 28) : lstFiles.Size = New Size(440, 120)
        cmdAdd.Text = "Add files..." : cmdAdd.Location = New Point(456, 28) : cmdAdd.Size = New Size(96, 24)
        Dim lbl2 As New Label With {.Text = "Section file (blank: the section last used)", .Location = New Point(8, 156), .Size = New Size(300, 18)}
        txtSection.Location = New Point(8, 176) : txtSection.Size = New Size(440, 20)
        cmdSection.Text = "Browse..." : cmdSection.Location = New Point(456, 174) : cmdSection.Size = New Size(96, 24)
        txtLog.Location = New Point(8, 206) : txtLog.Size = New Size(544, 150)
        txtLog.Multiline = True : txtLog.ReadOnly = True : txtLog.ScrollBars = ScrollBars.Vertical
        cmdRun.Text = "Run" : cmdRun.Location = New Point(360, 364) : cmdRun.Size = New Size(90, 26)
        cmdReturn.Text = "Return" : cmdReturn.Location = New Point(462, 364) : cmdReturn.Size = New Size(90, 26)
        ' lbl1 and lbl2 are locals: once added to Controls they need no field, as nothing here
        ' changes them afterwards.
        Me.Controls.AddRange(New Control() {lbl1, lstFiles, cmdAdd, lbl2, txtSection, cmdSection, txtLog, cmdRun, cmdReturn})
        Me.ClientSize = New Size(560, 398)
        Me.Text = "Batch mode"
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        dlgOpen.Title = "Load data files"
        dlgOpen.Multiselect = True
        ' AddRange appends to what is already listed, so repeated picks, even of the same file,
        ' each add a row, and each row is run.
        If dlgOpen.ShowDialog() = DialogResult.OK Then lstFiles.Items.AddRange(dlgOpen.FileNames)
    End Sub

    Private Sub cmdSection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSection.Click
        dlgOpen.Title = "Section file"
        dlgOpen.Multiselect = False
        If dlgOpen.ShowDialog() = DialogResult.OK Then txtSection.Text = dlgOpen.FileName
    End Sub

    Private Sub cmdRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRun.Click
        txtLog.Clear()
        ' A blank box keeps the global gcRing as it stands; a named file replaces it, and a failed
        ' read stops the whole run before any load file is touched.
        If Trim(txtSection.Text) <> "" Then
            Try
                gcRing = ReadSectionFile(Trim(txtSection.Text))
            Catch ex As Exception
                txtLog.AppendText("Section file not read: " & ex.Message & vbCrLf)
                Exit Sub
            End Try
        End If
        ' Catches both a missing section and one whose RadiusToCentroid is zero or less, before
        ' any report is written.
        If gcRing Is Nothing OrElse gcRing.RadiusToCentroid <= 0 Then
            txtLog.AppendText("No ring section: choose a section file." & vbCrLf)
            Exit Sub
        End If
        Dim written As Integer = 0
        ' Each file has its own Try, so one bad file is logged and the loop goes on with the next.
        For Each f As String In lstFiles.Items
            Try
                LoadCombinationFromFile(f)
                ' A_2D is read as it stands after this file's load; when it is set, the file is
                ' logged and skipped, and it is not counted in written.
                If A_2D Then
                    txtLog.AppendText(f & ": a 2-D load file, passed over (its supports are chosen on screen)." & vbCrLf)
                    Continue For
                End If
                RoarkAnalysis()
                ' The report goes beside the load file with .rtf added to the full name, so
                ' loads.dat gives loads.dat.rtf.
                WriteReport(f & ".rtf")
                written += 1
                txtLog.AppendText(f & ": max moment " & Format(Max_moment_kNm, "0.000") & " kNm, report " & f & ".rtf" & vbCrLf)
            Catch ex As Exception
                txtLog.AppendText(f & ": not run, " & ex.Message & vbCrLf)
            End Try
        Next
        txtLog.AppendText(written & " report(s) written." & vbCrLf)
    End Sub

    ''' <summary>
    ''' Returns to frm_Main by showing it and then closes this form, so the file list and the log
    ''' are not kept.
    ''' </summary>
    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        frm_Main.Show()
        Me.Close()
    End Sub
End Class
