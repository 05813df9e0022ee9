Imports System.IO

''' <summary>
''' frmMain's start: the licence properties Main hands on, Load, closing, menus, units help,
''' definitions, the input boxes, the grids (rows, copy and paste) and the data files.
''' </summary>
Partial Friend Class frmMain

    ''' <summary>
    ''' Stored in mRegisteredUser, which Load passes to RecordUse and the About menu passes to
    ''' DisplayAboutForm, so it must be set before the form is shown for Load to see it.
    ''' </summary>
    Public Property RegisteredUser() As String
        Get
            Return mRegisteredUser
        End Get
        Set(ByVal value As String)
            mRegisteredUser = value
        End Set
    End Property

    ''' <summary>
    ''' Only FormClosing uses this client, to unregister it; it may stay Nothing, which closing
    ''' checks before the call.
    ''' </summary>
    Public WriteOnly Property Client() As SecureOnCloudClient.SOCClient
        Set(ByVal value As SecureOnCloudClient.SOCClient)
            mClient = value
        End Set
    End Property

    ''' <summary>
    ''' FormClosing tests whether this file exists at the moment the form closes; left unset it is
    ''' Nothing, for which File.Exists returns False, so no unregistering is tried.
    ''' </summary>
    Public WriteOnly Property LicenceDataFile() As String
        Set(ByVal value As String)
            mLicenceDataFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Runs when the form is first shown: it sets the application details, creates every model
    ''' collection empty, then puts default values in the inputs and draws the sketches, so the
    ''' collections exist once the form is up.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        mAppName = "Machine foundation vibration"
        mAppVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        mAppVersionDate = ""
        mAppAboutMessage = "Mass properties of a machine foundation; the rigid block on soil (CP 2012, Barkan) or on piles: frequencies, modes, forced vibration."
        mHomeDirectory = Application.StartupPath
        mHelpFile = Path.Combine(mHomeDirectory, "VibMachineFounds.chm")
        ' Files are opened and saved first in My Documents; mSaveDir then follows the folder of
        ' the last file saved or opened.
        mSaveDir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        RecordUse("VibMachineFounds", mRegisteredUser)

        mcolMassObjects = New Collection
        mcolDataPoints = New Collection
        mcolPileObjects = New Collection
        mcolSlabCoordinates = New Collection
        mcolNodes = New Collection : mcolMembers = New Collection : mcolInertias = New Collection : mcolShapes = New Collection
        mcPlottingFaces = New Collection
        mTotalMassInertia = New cMassObjectSum
        mFaceColours(0) = Color.Silver
        mFaceColours(1) = Color.IndianRed : mFaceColours(2) = Color.Firebrick : mFaceColours(3) = Color.Salmon
        mFaceColours(4) = Color.DarkRed : mFaceColours(5) = Color.Tomato : mFaceColours(6) = Color.Brown

        ' Setting Text raises TextChanged, so mGravity is 9.81 from the start without a separate
        ' assignment.
        txtGravity.Text = "9.81"
        ' Checking one option of a group unchecks the others in the same container, so option 0 of
        ' each of these groups starts selected.
        optSlabDims_0.Checked = True
        optPileShape_0.Checked = True
        txtSoilPropSlab_4.Text = "0" : txtPileSoilProps_3.Text = "0" : txtPileSoilProps_4.Text = "0"
        ' All eighteen forcing boxes start at 0 rather than blank.
        For Each t As TextBox In ForcingBoxes()
            t.Text = "0"
        Next

        ' Keeps the five most recent files under mnuRecentFiles; choosing one raises OpenFile,
        ' which m_MruList_OpenFile handles.
        m_MruList = New cMruList("VibMachineFounds", "frmMain", mnuRecentFiles, 5)
        ' The sketches are drawn once, at the picture boxes' sizes during Load, and are not
        ' redrawn if the boxes later change size.
        Image1.Image = Sketch(Image1, 0) : imgSlabLxLy.Image = Sketch(imgSlabLxLy, 1) : Image2.Image = Sketch(Image2, 2)
    End Sub

    ''' <summary>The sketches beside the inputs: 0 the axes, 1 the base Lx by Ly, 2 the base corners 1 to 4.</summary>
    Private Function Sketch(ByVal pic As PictureBox, ByVal kind As Integer) As Bitmap
        ' The bitmap matches the box's client area; every coordinate below is a fraction of w and
        ' h taken with integer division.
        Dim w As Integer = pic.ClientSize.Width, h As Integer = pic.ClientSize.Height
        Dim bmp As New Bitmap(w, h)
        Dim f As New Font("Arial", 8)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Select Case kind
                Case 0
                    ' Axes from a point a third across and two thirds down: X right by half the
                    ' width, Y up-right by a quarter each way, Z up by half the height. For w =
                    ' 120, h = 90 the origin is (40, 60) and the ends are X (100, 60), Y (70, 38),
                    ' Z (40, 15).
                    Dim o As New Point(w \ 3, 2 * h \ 3)
                    g.DrawLine(Pens.Black, o, New Point(o.X + w \ 2, o.Y)) : g.DrawString("X", f, Brushes.Black, o.X + w \ 2, o.Y - 6)
                    g.DrawLine(Pens.Black, o, New Point(o.X + w \ 4, o.Y - h \ 4)) : g.DrawString("Y", f, Brushes.Black, o.X + w \ 4, o.Y - h \ 4 - 14)
                    g.DrawLine(Pens.Black, o, New Point(o.X, o.Y - h \ 2)) : g.DrawString("Z", f, Brushes.Black, o.X - 14, o.Y - h \ 2)
                Case 1
                    ' A rectangle inset by a fifth on each side, with Lx under its bottom edge, Ly
                    ' beside its right edge and a red dot labelled "centre" at its middle.
                    g.DrawRectangle(Pens.Black, w \ 5, h \ 5, 3 * w \ 5, 3 * h \ 5)
                    g.DrawString("Lx", f, Brushes.Black, w \ 2 - 6, 4 * h \ 5 + 2) : g.DrawString("Ly", f, Brushes.Black, 4 * w \ 5 + 2, h \ 2 - 6)
                    g.FillEllipse(Brushes.Red, w \ 2 - 2, h \ 2 - 2, 5, 5) : g.DrawString("centre", f, Brushes.Black, w \ 2 - 14, h \ 2 + 2)
                Case 2
                    ' A skewed quadrilateral whose corners are listed bottom-left, bottom-right,
                    ' top-right, top-left on screen, so labels 1 to 4 run round it in that order.
                    Dim pts() As Point = {New Point(w \ 5, 4 * h \ 5), New Point(4 * w \ 5, 3 * h \ 4), New Point(3 * w \ 4, h \ 5), New Point(w \ 4, h \ 4)}
                    g.DrawPolygon(Pens.Black, pts)
                    For i As Integer = 0 To 3
                        ' Corners 2 and 3 lie on the right, so their labels go 2 px right of the
                        ' point; 1 and 4 go 12 px left so the text stays outside the shape.
                        g.DrawString(CStr(i + 1), f, Brushes.Black, pts(i).X + If(i = 1 Or i = 2, 2, -12), pts(i).Y - 6)
                    Next
            End Select
        End Using
        ' Each call returns a new bitmap, which Load assigns to the box's Image.
        Return bmp
    End Function

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The client is unregistered only when a licence data file was found at start.
        If File.Exists(mLicenceDataFileName) Then
            ' A failed unregister shows the message, and then End stops the whole application at
            ' once instead of letting the form finish closing normally.
            Try
                If mClient IsNot Nothing Then
                    mClient.Unregister()
                End If
            Catch ex As Exception
                MessageBox.Show("FormClosing event. Exception: " & ex.Message, "Licence Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, so leaving by the menu unregisters the licence client just as
    ''' closing the window does.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelp.Click
        ShowHelpFile(Me, mHelpFile)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpAbout.Click
        DisplayAboutForm(Me, mAppName, mAppVersion, mAppVersionDate, mAppAboutMessage, mRegisteredUser)
    End Sub

    Private Sub mnuViewDefinitions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewDefinitions.Click
        ' A new Definitions window each time, owned by this form so it stays above it and closes
        ' with it.
        Dim f As New frmDefinitions
        f.Show(Me)
    End Sub

    Private Sub cmdUnitsHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUnitsHelp_0.Click, cmdUnitsHelp_1.Click, cmdUnitsHelp_2.Click, cmdUnitsHelp_3.Click
        ' The four units-help buttons share the default instance of frmUnitsHelp, so a later click
        ' brings the open window forward instead of opening another.
        frmUnitsHelp.Show()
        frmUnitsHelp.BringToFront()
    End Sub

    Private Sub txtGravity_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtGravity.TextChanged
        ' Val reads the leading number with a full stop as the decimal point whatever the regional
        ' settings: "9.81" and "9.81 m/s2" both give 9.81, and text with no leading number gives
        ' 0. The result is kept as Single.
        mGravity = CSng(Val(txtGravity.Text))
    End Sub

    Private Function ForcingBoxes() As TextBox()
        ' The twelve load boxes come first and the six frequency boxes after; a new array is built
        ' on each call.
        Return New TextBox() {txtForcingLoads_0, txtForcingLoads_1, txtForcingLoads_2, txtForcingLoads_3, txtForcingLoads_4, txtForcingLoads_5, _
                              txtForcingLoads_6, txtForcingLoads_7, txtForcingLoads_8, txtForcingLoads_9, txtForcingLoads_10, txtForcingLoads_11, _
                              txtforcingFreq_0, txtforcingFreq_1, txtforcingFreq_2, txtforcingFreq_3, txtforcingFreq_4, txtforcingFreq_5}
    End Function

    ''' <summary>
    ''' The gravity box and the eighteen forcing boxes share these three handlers, so a box added to
    ''' ForcingBoxes must also be added to each Handles list.
    ''' </summary>
    Private Sub txtInput_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtGravity.Enter, _
        txtForcingLoads_0.Enter, txtForcingLoads_1.Enter, txtForcingLoads_2.Enter, txtForcingLoads_3.Enter, txtForcingLoads_4.Enter, txtForcingLoads_5.Enter, _
        txtForcingLoads_6.Enter, txtForcingLoads_7.Enter, txtForcingLoads_8.Enter, txtForcingLoads_9.Enter, txtForcingLoads_10.Enter, txtForcingLoads_11.Enter, _
        txtforcingFreq_0.Enter, txtforcingFreq_1.Enter, txtforcingFreq_2.Enter, txtforcingFreq_3.Enter, txtforcingFreq_4.Enter, txtforcingFreq_5.Enter
        Got_focus_txt(CType(sender, TextBox))
    End Sub

    Private Sub txtInput_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtGravity.Leave, _
        txtForcingLoads_0.Leave, txtForcingLoads_1.Leave, txtForcingLoads_2.Leave, txtForcingLoads_3.Leave, txtForcingLoads_4.Leave, txtForcingLoads_5.Leave, _
        txtForcingLoads_6.Leave, txtForcingLoads_7.Leave, txtForcingLoads_8.Leave, txtForcingLoads_9.Leave, txtForcingLoads_10.Leave, txtForcingLoads_11.Leave, _
        txtforcingFreq_0.Leave, txtforcingFreq_1.Leave, txtforcingFreq_2.Leave, txtforcingFreq_3.Leave, txtforcingFreq_4.Leave, txtforcingFreq_5.Leave
        Lost_focus_txt(CType(sender, TextBox))
    End Sub

    Private Sub txtInput_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtGravity.KeyPress, _
        txtForcingLoads_0.KeyPress, txtForcingLoads_1.KeyPress, txtForcingLoads_2.KeyPress, txtForcingLoads_3.KeyPress, txtForcingLoads_4.KeyPress, txtForcingLoads_5.KeyPress, _
        txtForcingLoads_6.KeyPress, txtForcingLoads_7.KeyPress, txtForcingLoads_8.KeyPress, txtForcingLoads_9.KeyPress, txtForcingLoads_10.KeyPress, txtForcingLoads_11.KeyPress, _
        txtforcingFreq_0.KeyPress, txtforcingFreq_1.KeyPress, txtforcingFreq_2.KeyPress, txtforcingFreq_3.KeyPress, txtforcingFreq_4.KeyPress, txtforcingFreq_5.KeyPress
        KeyPress_TAB(e)
    End Sub

#Region "Grids"

    ''' <summary>
    ''' Records which grid was entered last; copy, paste and select all act on that grid through
    ''' UsingGrid.
    ''' </summary>
    Private Sub grid_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles gridMass.Enter, gridPiles.Enter, gridDataPoints.Enter
        If sender Is gridMass Then mUsingGrid = conBASE
        If sender Is gridPiles Then mUsingGrid = conPILE
        If sender Is gridDataPoints Then mUsingGrid = conDATAPOINTS
    End Sub

    ''' <summary>A right click does not enter a grid: the context menu acts on the grid it was opened over.</summary>
    Private Sub dgvContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dgvContextMenuStrip.Opening
        ' SourceControl is the control the menu was opened over; if it is none of the three grids,
        ' mUsingGrid keeps its earlier value.
        grid_Enter(dgvContextMenuStrip.SourceControl, e)
    End Sub

    Private Function UsingGrid() As DataGridView
        ' Any value other than conPILE or conDATAPOINTS, including the value before any grid has
        ' been entered, means gridMass.
        Select Case mUsingGrid
            Case conPILE : Return gridPiles
            Case conDATAPOINTS : Return gridDataPoints
            Case Else : Return gridMass
        End Select
    End Function

    Private Sub dgvContextCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvContextCopy.Click, _mnuEdit_1.Click
        Dim grid As DataGridView = UsingGrid()
        ' Nothing is copied when no cell is selected; otherwise the selection goes to the
        ' clipboard in the grid's formats, tab-separated text among them.
        If grid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then Clipboard.SetDataObject(grid.GetClipboardContent())
    End Sub

    ''' <summary>Pastes tab-separated rows from the clipboard at the current cell, adding rows as needed.</summary>
    Private Sub dgvContextPaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvContextPaste.Click, _mnuEdit_2.Click
        Dim grid As DataGridView = UsingGrid()
        Dim r0 As Integer = 0, c0 As Integer = 0
        ' Without a current cell the paste starts at the top-left cell.
        If grid.CurrentCell IsNot Nothing Then r0 = grid.CurrentCell.RowIndex : c0 = grid.CurrentCell.ColumnIndex
        ' Dropping CR and trailing LF characters keeps the closing line break of text copied from
        ' a spreadsheet from adding an empty last row: 1 tab 2 CR LF 3 tab 4 CR LF gives the two
        ' lines "1 tab 2" and "3 tab 4".
        Dim lines() As String = Clipboard.GetText().Replace(vbCr, "").TrimEnd(CChar(vbLf)).Split(CChar(vbLf))
        For i As Integer = 0 To lines.Length - 1
            ' Since i grows by one each pass, adding one row whenever the target row is past the
            ' end is enough.
            If r0 + i >= grid.Rows.Count Then grid.Rows.Add()
            Dim cells() As String = lines(i).Split(CChar(vbTab))
            For j As Integer = 0 To cells.Length - 1
                ' Cells past the last column are dropped rather than wrapped to the next row.
                If c0 + j < grid.Columns.Count Then grid.Rows(r0 + i).Cells(c0 + j).Value = cells(j)
            Next
        Next
    End Sub

    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _mnuEdit_3.Click
        UsingGrid().SelectAll()
    End Sub

    Private Sub AddGridRow(ByVal grid As DataGridView, ByVal insert As Boolean)
        ' Insert puts the new row above the current one; with no current row, or for an append,
        ' the row goes at the end.
        If insert AndAlso grid.CurrentRow IsNot Nothing Then
            grid.Rows.Insert(grid.CurrentRow.Index, 1)
        Else
            grid.Rows.Add()
        End If
    End Sub

    Private Sub DeleteGridRow(ByVal grid As DataGridView)
        If grid.CurrentRow IsNot Nothing Then grid.Rows.RemoveAt(grid.CurrentRow.Index)
    End Sub

    ''' <summary>
    ''' Button 0 appends a row, 1 deletes the current row and 3 inserts one; the data point buttons
    ''' below follow the same numbering.
    ''' </summary>
    Private Sub cmdMass_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMass_0.Click, cmdMass_1.Click, cmdMass_3.Click
        If sender Is cmdMass_1 Then DeleteGridRow(gridMass) Else AddGridRow(gridMass, sender Is cmdMass_3)
    End Sub

    Private Sub cmdDataPoint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDataPoint_0.Click, cmdDataPoint_1.Click, cmdDataPoint_3.Click
        If sender Is cmdDataPoint_1 Then DeleteGridRow(gridDataPoints) Else AddGridRow(gridDataPoints, sender Is cmdDataPoint_3)
    End Sub

    Private Sub cmdPiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPiles_0.Click, cmdPiles_1.Click
        ' The pile grid has no insert button, so its rows are only ever appended here.
        If sender Is cmdPiles_1 Then DeleteGridRow(gridPiles) Else AddGridRow(gridPiles, False)
    End Sub

#End Region

#Region "Files"

    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSave.Click
        dlgSave.InitialDirectory = mSaveDir
        ' Cancelling leaves the file, mSaveDir and the recent-file list untouched.
        If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
        SaveData(dlgSave.FileName)
        ' The folder and the recent-file entry are updated only after SaveData has written the
        ' file.
        mSaveDir = Path.GetDirectoryName(dlgSave.FileName)
        m_MruList.Add(dlgSave.FileName)
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpen.Click
        dlgOpen.InitialDirectory = mSaveDir
        If dlgOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Opening from the dialog goes through the same handler as a recent file, so both get the
        ' same error message and window title.
        m_MruList_OpenFile(dlgOpen.FileName)
    End Sub

    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        Try
            ' A file that fails the header check or cannot be read is reported, leaving the title,
            ' folder and recent list as they were. The grids may already be cleared if the failure
            ' came after the header line.
            RestoreData(file_name)
        Catch ex As Exception
            MsgBox("The file " & file_name & " could not be read: " & ex.Message, MsgBoxStyle.Exclamation, mAppName)
            Exit Sub
        End Try
        mSaveDir = Path.GetDirectoryName(file_name)
        Me.Text = mAppName & " - " & Path.GetFileName(file_name)
        m_MruList.Add(file_name)
    End Sub

    ''' <summary>Every input of the five tabs: name=value lines for the boxes and options, then one tab-separated line for each grid row.</summary>
    Private Sub SaveData(ByVal fileName As String)
        ' The first line is the header RestoreData checks. Option buttons are written as True or
        ' False and text boxes with their Text, in InputControls order. Each grid row line starts
        ' with the grid's Name so RestoreData can find the grid again, and an empty cell is
        ' written as an empty field.
        Dim lines As New List(Of String)
        lines.Add("Machine foundation vibration data")
        For Each c As Control In InputControls(tabMain)
            If TypeOf c Is RadioButton Then
                lines.Add(c.Name & "=" & CType(c, RadioButton).Checked)
            Else
                lines.Add(c.Name & "=" & c.Text)
            End If
        Next
        For Each grid As DataGridView In New DataGridView() {gridMass, gridDataPoints, gridPiles}
            For Each row As DataGridViewRow In grid.Rows
                Dim cells As New List(Of String)
                cells.Add(grid.Name)
                For Each cell As DataGridViewCell In row.Cells
                    cells.Add(If(cell.Value Is Nothing, "", CStr(cell.Value)))
                Next
                lines.Add(String.Join(vbTab, cells))
            Next
        Next
        File.WriteAllLines(fileName, lines)
    End Sub

    Private Sub RestoreData(ByVal fileName As String)
        ' ReadAllLines accepts CR LF or LF endings; a file without the exact header line is
        ' refused before any grid is cleared.
        Dim lines() As String = File.ReadAllLines(fileName)
        If lines.Length = 0 OrElse lines(0) <> "Machine foundation vibration data" Then Throw New InvalidDataException("not a machine foundation data file")
        ' The grids are emptied first so the file's rows replace the old ones; boxes and options
        ' not named in the file keep their current values.
        gridMass.Rows.Clear() : gridDataPoints.Rows.Clear() : gridPiles.Rows.Clear()
        For Each line As String In lines.Skip(1)
            Dim cells() As String = line.Split(CChar(vbTab))
            ' A line with a tab is a grid row, whose first field names the grid, searched for
            ' anywhere under tabMain; otherwise a line with "=" sets a box or option.
            If cells.Length > 1 Then
                Dim grid As DataGridView = CType(tabMain.Controls.Find(cells(0), True).FirstOrDefault(), DataGridView)
                Dim r As Integer = grid.Rows.Add()
                ' Fields after the grid name fill columns from the first; extra fields are dropped
                ' and missing ones leave cells empty, so three fields after the name fill columns
                ' 0 to 2.
                For j As Integer = 1 To Math.Min(cells.Length - 1, grid.Columns.Count)
                    grid.Rows(r).Cells(j - 1).Value = cells(j)
                Next
            ElseIf line.Contains("=") Then
                ' Splitting at the first "=" lets a value itself contain "="; a name that matches
                ' no control is ignored.
                Dim name As String = line.Substring(0, line.IndexOf("="c))
                Dim value As String = line.Substring(line.IndexOf("="c) + 1)
                Dim c As Control = tabMain.Controls.Find(name, True).FirstOrDefault()
                If TypeOf c Is RadioButton Then
                    ' CBool reads the True or False that SaveData wrote; setting False checks no
                    ' other option, so each group ends with the button saved as True.
                    CType(c, RadioButton).Checked = CBool(value)
                ElseIf c IsNot Nothing Then
                    ' Setting Text raises TextChanged, so restoring txtGravity also updates
                    ' mGravity.
                    c.Text = value
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Depth-first: a control comes before its children, and every nested container is searched.
    ''' Unnamed boxes are left out because RestoreData finds controls by name.
    ''' </summary>
    Private Iterator Function InputControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            If (TypeOf c Is TextBox OrElse TypeOf c Is RadioButton) AndAlso c.Name <> "" Then Yield c
            For Each child As Control In InputControls(c)
                Yield child
            Next
        Next
    End Function

#End Region

End Class
