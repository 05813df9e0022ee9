' Collects fatigue wave heights, periods and occurrence counts from a grid into shared arrays,
' then runs a load recalculation. The other handlers send buttons and menu items to save, restore,
' print, help and detail-view routines. The Enter button runs ReadFatigueWaveGrid first, so the
' arrays are sized and filled before recalculate_all_Load runs, and the button is then disabled.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports UserDataNET
Imports System.Drawing.Printing
Partial Friend Class frm_struct
    Inherits System.Windows.Forms.Form

    Public WithEvents cmd_fat_wave_enter As System.Windows.Forms.Button
    Friend WithEvents grid_fatigue As System.Windows.Forms.DataGridView

    Sub ReadFatigueWaveGrid()
        Dim n As Short, i As Short

        n = 1
        numb_waves = 0
        For i = 0 To grid_fatigue.RowCount
            ' A row counts only when each of its first three cells gives a positive number through
            ' Val. Skipped rows leave no gaps. For example, if rows 0 and 2 are valid and row 1
            ' has a zero occurrence count, row 0 fills index 1, row 2 fills index 2, and
            ' numb_waves ends at 2.
            If Val(fncCellContents(i, 0)) > 0 And Val(fncCellContents(i, 1)) > 0 And Val(fncCellContents(i, 2)) > 0 Then
                'APolicy++ access input data from the grid
                numb_waves = n
                ' The wave arrays are filled from index 1. Preserve keeps the earlier waves while
                ' each array grows by one slot.
                ReDim Preserve w_H(numb_waves)
                ReDim Preserve w_T(numb_waves)
                ReDim Preserve w_occur(numb_waves)
                w_H(n) = grid_fatigue.Rows(i).Cells(0).Value.ToString
                w_T(n) = grid_fatigue.Rows(i).Cells(1).Value.ToString
                w_occur(n) = grid_fatigue.Rows(i).Cells(2).Value.ToString
                n = n + 1
            End If
        Next i

        ' w_d gets one slot beyond the wave count. It is resized before Redim_sec_arrays runs and
        ' before the depth is copied below.
        ReDim Preserve w_d(numb_waves + 1)

        Redim_sec_arrays()

        ' Waves 2 onward take the depth in w_d(1).
        If numb_waves > 1 Then
            For n = 2 To numb_waves
                w_d(n) = w_d(1)
            Next n
        End If

    End Sub

    Private Sub cmd_fat_wave_enter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_fat_wave_enter.Click
        Dim i As Integer

        ReadFatigueWaveGrid()

        Debug.Print("i     D      H     T    occ ")
        ' Index 0 is printed even though the reader fills waves only from index 1.
        For i = 0 To numb_waves
            Debug.Print(i & "   " & w_d(i) & "   " & w_H(i) & "    " & w_T(i) & "    " & w_occur(i))
        Next i

        cmd_fat_wave_enter.Enabled = False

        recalculate_all_Load()

    End Sub

    Private Sub cmd_load_save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_load_save.Click
        mnuFileSaveFatigueWaves_Click(eventSender, eventArgs)
    End Sub

    Private Sub cmd_load_restore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_load_restore.Click
        mnuFileOpenFatigueWaves_Click(eventSender, eventArgs)
    End Sub

    Private Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        PrintOutput(False, PrintDialog1, PrintPreviewDialog1)

    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        ' The preview item passes True and the print item passes False. Both use the same two
        ' dialogs.
        PrintOutput(True, PrintDialog1, PrintPreviewDialog1)

    End Sub

    Private Sub mnuHelp_Click(sender As System.Object, e As System.EventArgs) Handles mnuHelp.Click
        Call ShowHelpFile(Me, gHelpFile)
    End Sub

    Private Sub mnuHelpAbout_Click(sender As System.Object, e As System.EventArgs) Handles mnuHelpAbout.Click
        Call DisplayAboutForm(Me, gAppName, gVersion, gVersionDate, gAppAboutMessage, gRegisteredUser)
    End Sub

    Private Sub cmdViewCalcDetails_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdViewCalcDetails.Click
        Dim objViewData As frmCodeData = New frmCodeData()

        With objViewData
            .Width = 700
            .Height = 500
            ' The text and title are set after Show, so the form is already on screen when it is
            ' filled.
            .Show()
            .BringToFront()
            .txtData.Text = gCalcDetails
            .Text = "Anode calculation details"
        End With

    End Sub
End Class
