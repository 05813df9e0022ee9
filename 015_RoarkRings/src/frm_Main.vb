' Main window for building a list of ring loads, previewing the selected case and the combined
' loading, and passing the list on to a geometry or section form. Clicking a case picture sets
' mCaseID and calls SelectedCaseInput. The text boxes then feed mLoad, mTheta, mPhi and mPhase for
' the preview, and Cmd_add appends a cRoarkLoad to mcolRoarkLoads. After each change to that
' collection, the grid is rebuilt by LoadGridFromCollection, comb_ by BuildCombArrayFromCollection
' and the combination picture by DrawCombinationBMP, in that order. Angles are typed and shown in
' degrees but held in radians, and the A_2D flag, switched by the tab control, decides which
' family of cases is accepted.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports SecureOnCloudClient
Partial Public Class frm_Main
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Holds cRoarkLoad objects in grid order with 1-based keys. It is the source from which the
	''' grid and comb_ are rebuilt, and it is replaced with a new Collection whenever the list is
	''' cleared or reloaded.
	''' </summary>
	Private mcolRoarkLoads As Collection
    ''' <summary>
    ''' Case number picked from the pictures, for example 2, 420 or 90. It selects the input
    ''' defaults in SelectedCaseInput, the drawing routine in SelectedCaseDraw and the stored
    ''' LoadCase in Cmd_add.
    ''' </summary>
    Private mCaseID As Short
    ''' <summary>
    ''' Preview values for the case being entered, in radians (load in its own units). They are
    ''' reset to 0 by SelectedCaseInput and updated by the TextChanged handlers before each redraw.
    ''' </summary>
    Private mPhi As Double
    Private mLoad As Double
	Private mTheta As Double
	Private mPhase As Double
	''' <summary>
	''' Single-precision approximation of pi, set in frm_Main_Load. Every degree/radian conversion
	''' in the form divides or multiplies by it, so it must be set before any input is handled.
	''' </summary>
	Private mPi As Single
	Private WithEvents m_MruList As cMruList
    ''' <summary>
    ''' Zero-based row of the grid last clicked, set by the row header and cell click handlers.
    ''' cmdLoadCaseDelete_Click adds 1 to it to address the 1-based collection.
    ''' </summary>
    Private mgrdLoading_row As Short
    Private mgrdLoading_col As Short
	Private mPreviousTab As Integer = 0
	Private IsInitializing As Boolean
	' Unicode strings to be used in form
	Private mchrTheta As String = "Ɵ"
	''' <summary>
	''' These two characters label the angle text boxes and name grid columns 2 and 3.
	''' </summary>
	Private mchrPhi As String = "Ø"

    ''' <summary>
    ''' Licence client and its data file name, set from outside through the write-only properties.
    ''' They are used only when the form closes.
    ''' </summary>
    Private mClient As SOCClient = Nothing
    Private mLicenceDataFileName As String

    WriteOnly Property Client() As SOCClient
        Set(ByVal value As SOCClient)
            mClient = value
        End Set
    End Property

    WriteOnly Property LicenceDataFileName() As String
        Set(ByVal value As String)
            mLicenceDataFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the case number currently selected on this form.
    ''' </summary>
    ReadOnly Property CaseID() As Short
        Get
            Return mCaseID
        End Get
    End Property


	''' <summary>
	''' Writes the load list as plain text: a mode line ("A_2D" or "ROARK"), the count, then six
	''' lines per load taken from comb_ columns 1 to 6. For example, two loads give 2 + 12 = 14
	''' lines. Both restore routines read this layout back, so the column order must stay the same
	''' on both sides.
	''' </summary>
	Private Sub loads_save(ByVal fname As String)
        Dim FF As Short
        ' FreeFile returns a file number not in use, so this file handle does not clash with any
        ' other file open through the VB file functions.
        FF = VB.FreeFile ' Get unused file number.
        Dim counter As Short
        ' Open file.
        FileOpen(FF, fname, OpenMode.Output)
        ' Write  lines.
        If A_2D Then
            PrintLine(FF, "A_2D")
        Else
            PrintLine(FF, "ROARK")
        End If
        ' The count line tells the reader how many six-line groups follow.
        PrintLine(FF, array_count)
        For counter = 1 To array_count
            PrintLine(FF, comb_(counter, 1))
            PrintLine(FF, comb_(counter, 2))
            PrintLine(FF, comb_(counter, 3))
            PrintLine(FF, comb_(counter, 4))
            PrintLine(FF, comb_(counter, 5))
            PrintLine(FF, comb_(counter, 6))
        Next counter
        FileClose(FF) ' Close file.
    End Sub
	''' <summary>
	''' Restores the list straight into comb_ and the grid, without rebuilding mcolRoarkLoads. The
	''' grid shows comb_ columns 2 to 6, with the three angle columns turned from radians into whole
	''' degrees.
	''' </summary>
	Private Sub loads_restore(ByVal fname As String)
        Dim FF As Short
        Dim temp_array2() As Double
        Dim txt As String
        Dim i As Short
        FF = VB.FreeFile ' Get unused file number.
        ' Open file.
        FileOpen(FF, fname, OpenMode.Input)
        ' Read lines.
        On Error GoTo cancel_line

        'Clear combination grid
        grdloading.Rows.Clear()

        txt = LineInput(FF)
        If Trim(txt) = "A_2D" Then
            A_2D = True
            Me.Text = "2-D analysis"
        Else
            A_2D = False
            Me.Text = "Roark rings to 6th edition"
        End If
        txt = LineInput(FF)
        ' Val reads the leading number of the line, so a blank or non-numeric count gives 0 and
        ' the loop below does not run.
        array_count = Val(txt)
        'loop through number of cases in combination and add labels
        'and load value to Roark array holding table
        For counter = 1 To array_count
            For i = 1 To 6
                txt = LineInput(FF)
                comb_(counter, i) = txt
            Next i
            ' The angle columns are stored in radians. For example, a stored theta of 0.7853982
            ' shows as 45 after multiplying by 180/mPi and formatting with "##0".
            Me.grdloading.Rows.Insert(counter, comb_(counter, 2), comb_(counter, 3),
                                               Format(comb_(counter, 4) * 180 / mPi, "##0"),
                                             Format(comb_(counter, 5) * 180 / mPi, "##0"),
                                             Format(comb_(counter, 6) * 180 / mPi, "##0"))
        Next counter


        FileClose(FF) ' Close file.

        ' The combination picture is redrawn only after the file is closed and every row has been
        ' read.
        Pic_comb.Image = DrawCombinationBMP(Pic_comb.Width, Pic_comb.Height)
        cmd_to_geometry.Enabled = True
        Exit Sub

' Reached on any error after the On Error statement. The routine exits without redrawing the
' picture or enabling the geometry button.
cancel_line:
        Err.Clear()
        Exit Sub
    End Sub

    'Restore loading to collection
    Private Sub LoadsRestoreByCollection(ByVal fname As String)
        ' Open file.
        Dim FF As Short = FreeFile() ' Get unused file number.
        ' A failure to open the file shows a message and leaves before the grid, comb_ or the
        ' collection are touched, so the current list survives.
        Try
            FileOpen(FF, fname, OpenMode.Input)

        Catch ex As Exception
            MsgBox("File not found", MsgBoxStyle.Exclamation, "File Error")
            Exit Sub
        End Try

        Dim objLoad As cRoarkLoad
        Dim counter As Short
        Dim j As Short
        Dim txt As String

        'Clear combination grid
        grdloading.Rows.Clear()

        ' The first line decides the mode and the window caption in the same way as loads_restore.
        txt = LineInput(FF)
        If Trim(txt) = "A_2D" Then
            A_2D = True
            Me.Text = "2-D analysis"
        Else
            A_2D = False
            Me.Text = "Roark rings to 6th edition"
        End If
        txt = LineInput(FF)
        array_count = Val(txt)
        ' Sizing comb_ to the count read from the file gives one row per saved load, each with six
        ' columns read as text.
        ReDim comb_(array_count, 6)

        'Clear Roark load collection
        mcolRoarkLoads = New Collection

        'loop through number of cases in combination and add labels
        'and load value to Roark array holding table
        For counter = 1 To array_count
            For j = 1 To 6
                txt = LineInput(FF)
                comb_(counter, j) = txt
            Next j
            objLoad = New cRoarkLoad
            objLoad.LoadNumber = comb_(counter, 1)
            objLoad.LoadCase = comb_(counter, 2)
            objLoad.LoadValue = comb_(counter, 3)
            objLoad.Theta = comb_(counter, 4)
            objLoad.Phi = comb_(counter, 5)
            objLoad.Phase = comb_(counter, 6)
            mcolRoarkLoads.Add(objLoad)
        Next counter
        FileClose(FF) ' Close file.

        ' The grid, comb_ and the combination picture are rebuilt from the new collection in the
        ' same order used after every other change to the list.
        LoadGridFromCollection()

        BuildCombArrayFromCollection(mcolRoarkLoads)
        Pic_comb.Image = DrawCombinationBMP(Pic_comb.Width, Pic_comb.Height)
        cmd_to_geometry.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs every load in mcolRoarkLoads through general and case-specific range checks on the
    ''' radian values. It returns False if any check fails. DisplayError overwrites the label each
    ''' time, so only the last failure message stays visible. For example, case 8 with theta 60
    ''' degrees (1.047 rad) fails the 90 to 180 degree check because 1.047 is below 90 * mPi / 180 =
    ''' 1.5708.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim objLoad As New cRoarkLoad
        Dim blnInputOK As Boolean = True

        DisplayError(lbl_warn, "CLEAR")

        For Each objLoad In mcolRoarkLoads
            'Check load and theta
            If objLoad.LoadValue = 0 Then
                DisplayError(lbl_warn, "Load = 0")
                blnInputOK = False
            End If
            ' General limit for every case: theta must lie between 0 and 2 * mPi radians, that is
            ' 0 to 360 degrees.
            If objLoad.Theta < 0 Or objLoad.Theta > 2 * mPi Then
                DisplayError(lbl_warn, "0 <= Theta <= 360")
                blnInputOK = False
            End If

            'Case specific checks
            Select Case objLoad.LoadCase
                Case 2, 5, 12, 420, 1220
                    If objLoad.Theta <= 0 Or objLoad.Theta > mPi Then
                        DisplayError(lbl_warn, "0 <= Theta <= 180")
                        blnInputOK = False
                    End If
                Case 8, 9, 820, 920
                    If objLoad.Theta < 90 * mPi / 180 Or objLoad.Theta > mPi Then
                        DisplayError(lbl_warn, "90 <= Theta <= 180")
                        blnInputOK = False
                    End If
                ' Cases 18, 19, 20 and 1820 get no theta check beyond the general one, and case 95
                ' gets none either.
                Case 18, 19, 20, 1820
                Case 90, 91, 92
                    If objLoad.Theta <= 0 Or objLoad.Theta >= 2 * mPi Then
                        DisplayError(lbl_warn, "0 < Theta < 360")
                        blnInputOK = False
                    End If
                Case 93
                    If objLoad.Theta <= 0 Or objLoad.Theta >= mPi Then
                        DisplayError(lbl_warn, "0 < Theta < 180")
                        blnInputOK = False
                    End If
                Case 94
                    If objLoad.Theta < 90 * mPi / 180 Or objLoad.Theta > mPi Then
                        DisplayError(lbl_warn, "90 <= Theta <= 180")
                        blnInputOK = False
                    End If
                Case 95
            End Select

            'check phi and phase
            If objLoad.LoadCase = 18 Then
                If objLoad.Phi < 0 Or objLoad.Phi > 2 * mPi Then
                    DisplayError(lbl_warn, "0 <= Phi <= 360")
                    blnInputOK = False
                End If
            End If

            ' Phase is tested in degrees here, so 2 * mPi radians converts to about 360 and
            ' passes.
            If objLoad.Phase * 180 / mPi < 0 Or objLoad.Phase * 180 / mPi > 360 Then
                DisplayError(lbl_warn, "0 <= Phase <= 360")
                blnInputOK = False
            End If
        Next

        Return blnInputOK
    End Function

    ''' <summary>
    ''' Lays out the five loading grid columns: case, load and the three angles in degrees. Column 0
    ''' is read-only, so an edit cannot change a load's case number. Sorting is turned off on the
    ''' other columns so the row order keeps matching the collection order that the delete and edit
    ''' handlers rely on.
    ''' </summary>
    Private Sub SetupgrdLoading()
        'Set up combination grid
        With grdloading
            .ColumnCount = 5
            .RowHeadersWidth = 20
            .Columns(0).Name = "Case"
            .Columns(1).Name = "W"
            .Columns(2).Name = mchrTheta
            .Columns(3).Name = mchrPhi
            .Columns(4).Name = "Phase"

            ' The tooltip describes the double-click toggle handled in
            ' grdloading_RowHeaderMouseDoubleClick.
            .Columns(2).ToolTipText = "Double click on a column header to expand the grid. Then again to restore."
            .Columns(0).Width = 40
            .Columns(1).Width = 45
            .Columns(2).Width = 45
            .Columns(3).Width = 45
            .Columns(4).Width = 45

            .Columns(0).ReadOnly = True
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        End With
    End Sub

    ''' <summary>
    ''' Switches the analysis mode when the tab changes. Moving from tab 2 back to tab 0 or 1 clears
    ''' all loads and sets up Roark mode. Selecting tab 2 always clears all loads and sets up 2-D
    ''' mode. Moving between tabs 0 and 1 keeps the list.
    ''' </summary>
    Private Sub SSTab1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        ' This Static local is initialised from the selected index on the first call and keeps its
        ' value between calls. It is separate from the field of the same name.
        Static mPreviousTab As Short = SSTab1.SelectedIndex

        Select Case SSTab1.SelectedIndex
            Case 0, 1 'roark ring pics
                If mPreviousTab = 2 Then
                    cmdLoadCaseDeleteAll_Click()
                    SetUpForRoark()
                End If
            Case 2 ' 2 d analysis
                cmdLoadCaseDeleteAll_Click()
                SetUpFor2D()
        End Select
        mPreviousTab = SSTab1.SelectedIndex
    End Sub

    ''' <summary>
    ''' When the licence data file exists and a client has been supplied, the client is unregistered
    ''' on close. An exception there is reported and End then terminates the whole process at once.
    ''' </summary>
    Private Sub frm_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If System.IO.File.Exists(mLicenceDataFileName) Then
            Try
                If mClient IsNot Nothing Then
                    ' Unload the Licence Client.
                    mClient.Unregister()
                Else
                End If
            Catch ex As Exception
                MessageBox.Show("FormClosing event. Exception: " & ex.Message, "Licence Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form in a set order. First the empty collection, mPi and Roark mode are set,
    ''' then Main and RecordUse run, then the first tab is selected. After that come the dialog
    ''' folders, the MRU list, the Greek labels and the grid columns.
    ''' </summary>
    Private Sub frm_Main_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim StartDirectory As String

        Me.Text = "Roark rings to 6th edition"

        mcolRoarkLoads = New Collection

        'Set up form
        mPi = 3.1415927
        A_2D = False
        Main()
        RecordUse("RoarkRings", ROARK1.RegisteredUser)
        SSTab1.SelectedIndex = 0 'Tabbed dialog to the top

        ' Initialise the common dialog.

        ' Set the start directory, usually the app EXE path.
        StartDirectory = Application.StartupPath
        ' A startup path ending in "\bin" loses those four characters, so the dialogs open in the
        ' folder above it.
        If StartDirectory.EndsWith("\bin") Then StartDirectory = StartDirectory.Substring(0, StartDirectory.Length - 4)

        dlgOpen.InitialDirectory = StartDirectory
        dlgSave.InitialDirectory = StartDirectory

        ' Initialize mru list object
        m_MruList = New cMruList("Roark_MRU", "frmMain", Me.mnuFileM, 5)

        'Initialise form items
        lbl_theta.Text = mchrTheta & "                (deg)"
        lbl_Phi.Text = mchrPhi & "                (deg)"
        Label2.Text = "Note. For load cases with UDLs, the W is the total applied load, equal to :-  (1 or 2).R.w.sin(" & mchrTheta & ")."

        SetupgrdLoading()

    End Sub
	
	
    ''' <summary>
    ''' Keeps three labels tied to the current positions and sizes of neighbouring controls,
    ''' recomputed on every paint.
    ''' </summary>
    Private Sub frm_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Label6.Left = txt_degrees.Left - Label6.Width
        Label2.Width = Pic_sel_case.Left - Label2.Left
        Label8.Width = grdloading.Width
    End Sub

    ''' <summary>
    ''' Sizes the two square preview boxes to the client area. If the client width is at least the
    ''' available height, the boxes sit side by side, otherwise one above the other. Below 750
    ''' pixels of client width, only the outer width is set to 750 and the layout is skipped for
    ''' this call.
    ''' </summary>
    Private Sub frm_Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Dim stacked As Boolean
        Dim height1, height2, height3 As Integer
        Dim width1, width2, top_offset As Integer
        Dim limiting_dimension As Integer

        top_offset = 25

        'Set restriction on form minimum size
        If Me.ClientRectangle.Width < 750 Then
            Me.Width = 750
        Else

            'Set width of scale box
            width1 = Me.ClientRectangle.Width - Pic_sel_case.Left

            'Set height of 2 plot boxes
            height1 = Me.ClientRectangle.Height - top_offset
            ' Worked example with a label height of 20: client height 705 gives height1 = 680 and
            ' height2 = (680 - 40 - 10) / 2 = 315, so each stacked box is 315 pixels square.
            height2 = (height1 - 2 * lbl_Sel_Case.Height - 10) / 2

            'Set width of 2 plot boxes
            width2 = width1
            height3 = height1 - lbl_Sel_Case.Height - 10
            width1 = width1 / 2 - 10

            ' Stacking is chosen when the width to the right of the selection box is less than the
            ' usable height. For example, 600 wide by 675 high stacks.
            If width2 < height1 Then
                stacked = True
            Else
                stacked = False
            End If

            If stacked Then
                Pic_sel_case.Height = height2
                Pic_sel_case.Width = height2
                lbl_Sel_Case.Width = height2

                Pic_comb.Height = height2
                Pic_comb.Width = height2
                lbl_comb.Width = height2

                lbl_comb.Top = top_offset + lbl_Sel_Case.Height + height2 + 10
                lbl_comb.Left = lbl_Sel_Case.Left

                Pic_comb.Top = lbl_comb.Top + lbl_comb.Height
                Pic_comb.Left = Pic_sel_case.Left

            Else
                ' Side by side, each box is limited by the full usable height and by half the
                ' width less 10, whichever is smaller, so both boxes stay square.
                limiting_dimension = Math.Min(height3, width1)

                Pic_sel_case.Height = limiting_dimension
                Pic_sel_case.Width = limiting_dimension
                lbl_Sel_Case.Width = limiting_dimension

                Pic_comb.Height = limiting_dimension
                Pic_comb.Width = limiting_dimension
                lbl_comb.Width = limiting_dimension

                lbl_comb.Top = lbl_Sel_Case.Top
                lbl_comb.Left = Pic_sel_case.Left + limiting_dimension + 6

                Pic_comb.Top = Pic_sel_case.Top
                Pic_comb.Left = lbl_comb.Left
            End If
            ' Both pictures are drawn again at the new size because each bitmap is created at the
            ' box's current dimensions.
            SelectedCaseDraw()
            Pic_comb.Image = DrawCombinationBMP(Pic_comb.Width, Pic_comb.Height)
        End If
    End Sub

    'move case from selection to combination list
    Private Sub Cmd_add_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_add.Click
        ' Turns the current inputs into a new cRoarkLoad at the end of the collection, then
        ' refreshes the grid, comb_ and the combination picture. A zero or non-numeric load is
        ' rejected before anything is added.
        Dim objRoarkLoad As cRoarkLoad

        DisplayError(lbl_warn, "CLEAR")
        'Check input data
        If Val(txt_W.Text) = 0 Then
            DisplayError(lbl_warn, "No load applied")
            Exit Sub
        End If

        objRoarkLoad = New cRoarkLoad
        With objRoarkLoad
            ' New loads are numbered after the current count, which matches their 1-based position
            ' in the collection.
            .LoadNumber = mcolRoarkLoads.Count + 1
            .LoadCase = mCaseID
            .LoadValue = Val(txt_W.Text)
            ' Degrees typed in the boxes are stored in radians. For example, 45 becomes 45 *
            ' 3.1415927 / 180 = 0.7853982.
            .Theta = Val(txt_theta.Text) * mPi / 180
            .Phi = Val(txt_Phi.Text) * mPi / 180
            .Phase = Val(txt_phase.Text) * mPi / 180
        End With

        mcolRoarkLoads.Add(objRoarkLoad)

        LoadGridFromCollection()

        'Update combination array
        BuildCombArrayFromCollection(mcolRoarkLoads)

        'Update combination area
        Pic_comb.Image = DrawCombinationBMP(Pic_comb.Width, Pic_comb.Height)

        'Clear file for re-entry
        flag_txt_box = True 'inhibits event code on changing text box width
        lbl_W.Enabled = False
        txt_W.Enabled = False
        lbl_theta.Enabled = False
        txt_theta.Enabled = False
        lbl_Phi.Enabled = False
        txt_Phi.Enabled = False
        lbl_phase.Enabled = False
        txt_phase.Enabled = False
        ' The geometry button is enabled again once at least one load has been added, after the
        ' case click disabled it.
        cmd_to_geometry.Enabled = True
        Pic_sel_case.Image = Nothing
        txt_W.Text = ""
        txt_theta.Text = ""
        txt_Phi.Text = ""
        txt_phase.Text = ""
        flag_txt_box = False

    End Sub

    'set up case to be added to comb
    Private Sub SelectedCaseDraw()
        ' Draws the case being entered into a new bitmap the size of Pic_sel_case, with the origin
        ' moved to the centre. It draws a ring, the case number and the case picture chosen by
        ' mCaseID, all from the preview fields. A case number with no matching branch gets only
        ' the ring and the number.
        Dim txt_Font As Font
        Dim txt_Brush As SolidBrush
        Dim Pen1 As Pen
        Dim graphics1 As Graphics
        Dim OneSideSize As Integer
        Dim Scale As Double
        Dim bitmap1 As Bitmap
        Dim SolidBrush1 As SolidBrush
        Dim pictureBoxSize As Integer
        Dim picture_style As System.Drawing.Drawing2D.AdjustableArrowCap
        Dim FillCap As System.Drawing.Drawing2D.CustomLineCap
        Dim lpPoint As System.Drawing.SizeF

        'Set up drawing tools
        txt_Font = New Font("Arial", 10, FontStyle.Regular)
        txt_Brush = New SolidBrush(Color.Red)
        Pen1 = New Pen(Color.DarkGray, 2)
        SolidBrush1 = New SolidBrush(Color.DarkGray)
        picture_style = New System.Drawing.Drawing2D.AdjustableArrowCap(4, 6)
        FillCap = picture_style
        ' The pen handed to the picture routines is this black pen with an arrow cap at its start.
        Pen1 = New Pen(Color.Black, 1)
        Pen1.CustomStartCap = picture_style


        'Set up base drawing area
        With Pic_sel_case
            OneSideSize = .Width
            pictureBoxSize = .Height
        End With

        bitmap1 = New Bitmap(OneSideSize, pictureBoxSize, System.Drawing.Imaging.PixelFormat.Format32bppPArgb)
        graphics1 = Graphics.FromImage(bitmap1)
        lpPoint.Width = Pic_sel_case.Width
        lpPoint.Height = Pic_sel_case.Height

        'set up graphics form
        With graphics1
            .InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            .SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            .TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            ' After this translation, (0, 0) is the centre of the box, so the ring and the picture
            ' routines work in coordinates centred on the ring.
            .TranslateTransform(OneSideSize / 2, pictureBoxSize / 2)
        End With

        'draw outline for case
        Scale = OneSideSize / 4
        graphics1.DrawEllipse(Pens.Black, CInt(-OneSideSize / 4), CInt(-OneSideSize / 4), CInt(OneSideSize / 2), CInt(OneSideSize / 2))

        'draw case number
        graphics1.DrawString(mCaseID, txt_Font, Brushes.Black, CInt(-OneSideSize / 2), CInt(-pictureBoxSize / 2))

        'Save Case description in this array

        Select Case mCaseID
            Case 2 'picture_2
                picture_2(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 420
                picture_4(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 5
                picture_5(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 8 'picture_8
                picture_8(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 9
                picture_9(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 12
                picture_12(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 18
                picture_18(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhi, mPhase)
            Case 19
                ' Cases 19, 20, 92 and 95 are drawn without theta, matching SelectedCaseInput,
                ' which disables theta entry for them. Cases 18 and 1820 also receive phi.
                picture_19(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mPhase)
            Case 20
                picture_20(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mPhase)
            Case 1220
                picture_1220(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 1820
                picture_1820(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhi, mPhase)
            Case 820
                picture_820(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 920
                picture_920(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 90
                picture_90(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 91
                picture_91(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 92
                picture_92(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mPhase)
            Case 93
                picture_93(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 94
                picture_94(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mTheta, mPhase)
            Case 95
                picture_95(graphics1, Pen1, txt_Font, Scale, lpPoint, mLoad, mPhase)
        End Select

        Pic_sel_case.Image = bitmap1

    End Sub

    'Update contents of loading grid from loads collection
    Private Sub LoadGridFromCollection()
        ' Rebuilds the grid from mcolRoarkLoads, one row per load in collection order. The three
        ' angles are turned into whole degrees, so phase pi shows as 180. If clearing the rows
        ' throws, the grid is left as it was.
        Dim objLoad As cRoarkLoad
        Dim Loadindex As Short

        objLoad = New cRoarkLoad

        Try
            grdloading.Rows.Clear()
        Catch ex As Exception
            Exit Sub
        End Try

        Loadindex = 0
        For Each objLoad In mcolRoarkLoads
            grdloading.Rows.Insert(Loadindex, CStr(objLoad.LoadCase), CStr(objLoad.LoadValue),
                                   Format(objLoad.Theta * 180 / mPi, "##0"),
                                   Format(objLoad.Phi * 180 / mPi, "##0"),
                                   Format(objLoad.Phase * 180 / mPi, "##0"))
            Loadindex = Loadindex + 1
        Next
    End Sub

    'display warning if invalid data is entered
    Private Sub DisplayError(ByRef ErrorLbl As System.Windows.Forms.Label, ByRef txt As String)
        ' The text "CLEAR", in any letter case, hides and empties the label. Any other text is
        ' shown as white on red. Handlers that clear the warning by resetting only colour and text
        ' leave Visible as it was.
        With ErrorLbl
            If UCase(txt) = "CLEAR" Then
                .Visible = False
                .BackColor = SystemColors.Control
                .Visible = False
                .Text = ""
            Else
                .Visible = True
                .BackColor = Color.Red
                .ForeColor = Color.White
                .Visible = True
                .Text = txt
            End If
        End With
    End Sub

    'set up specific case for 2D analysis
    Private Sub SetUpFor2D()
        ' Switches the form to 2-D mode. comb_ is given 30 rows of 6 columns with array_count
        ' reset to 0, and the result arrays are sized from no_points. The node list on
        ' frm_calc_forces is refilled with a header line and one tab-separated number and angle
        ' per node.
        Dim node_out As String
        A_2D = True
        Me.Text = "2-D analysis"

        'Set up arrays and redim as necessary
        ReDim comb_(30, 6)
        array_count = 0 ' start at 1

        'Clear arrays
        ReDim axial_tot(no_points + 1), moment_tot(no_points + 1), shear_tot(no_points + 1), torsion_tot(no_points)
        ReDim axial_tot_e(no_points + 1), moment_tot_e(no_points + 1), shear_tot_e(no_points + 1)
        ReDim delta_x(no_points + 1), delta_y(no_points + 1), delta_z(no_points + 1)


        'Clear forces 
        frm_calc_forces.Controls("lst_nodes").Items.Clear()
        node_out = "Node" & vbTab & "angle"
        frm_calc_forces.lst_nodes.Items.Insert(0, node_out)
        ' Each node line takes the node number from gNode_Numbers column 1 and the angle from
        ' column 2, rounded to a whole number.
        For i As Short = 1 To no_points
            node_out = CStr(gNode_Numbers(i, 1)) & vbTab & Format(gNode_Numbers(i, 2), "0")
            frm_calc_forces.Controls("lst_nodes").Items.Insert(i, node_out)
        Next

    End Sub

    ''' <summary>
    ''' Switches the form to Roark mode. comb_ gets 30 rows of 6 columns, array_count is set to 0
    ''' and the angle inputs are shown. The result arrays are sized to no_points, while the
    ''' displacement arrays are reduced to a single slot.
    ''' </summary>
    Private Sub SetUpForRoark()

        ' Sub arrays and redim as necessary
        ReDim comb_(30, 6)
        array_count = 0 'start at 1

        Me.Text = "Roark rings to 6th edition"
        A_2D = False
        lbl_theta.Visible = True
        lbl_Phi.Visible = True
        lbl_phase.Visible = True

        txt_theta.Visible = True
        txt_Phi.Visible = True
        txt_phase.Visible = True

        'Clear arrays
        ReDim axial_tot(no_points), moment_tot(no_points), shear_tot(no_points), torsion_tot(no_points)
        ReDim axial_tot_e(no_points), moment_tot_e(no_points), shear_tot_e(no_points)
        ReDim delta_x(0), delta_y(0), delta_z(0)

    End Sub

    ''' <summary>
    ''' Prepares the input boxes for the case in mCaseID. It enables everything, then disables the
    ''' angles that the case does not use. It fills in default angles, resets the preview fields to
    ''' 0 and draws the preview.
    ''' </summary>
    Public Sub SelectedCaseInput()
        DisplayError(lbl_warn, "CLEAR")

        'Now ready to input W and theta
        lbl_W.Enabled = True
        txt_W.Enabled = True
        lbl_theta.Enabled = True
        txt_theta.Enabled = True
        lbl_Phi.Enabled = True
        txt_Phi.Enabled = True
        lbl_phase.Enabled = True
        txt_phase.Enabled = True
        cmd_to_geometry.Enabled = True
        Cmd_add.Enabled = True
        ' flag_txt_box stays True while default texts are written, so the TextChanged handlers do
        ' not run and the preview fields keep the values set here.
        flag_txt_box = True

        txt_W.Text = ""
        txt_theta.Text = ""
        txt_Phi.Text = ""
        txt_phase.Text = ""

        'Required for drawing load case
        mLoad = 0
        mTheta = 0
        mPhi = 0
        mPhase = 0

        Select Case mCaseID

            Case 2
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                ' The default theta is stored in radians and shown back in degrees. For example,
                ' 45 * mPi / 180 gives 0.785398, which shows as about 45.
                mTheta = 45 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 5
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 45 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 8
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 135 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 9
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 135 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 12
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 135 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 18
                'Initialise theta. Roark's coordinate system is the reverse of the coordinate system applied in this programme
                mTheta = 20 * mPi / 180
                mPhi = 80 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)
                txt_Phi.Text = CStr(mPhi * 180 / mPi)

            Case 19
                lbl_theta.Enabled = False
                txt_theta.Enabled = False
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False
            Case 20
                lbl_theta.Enabled = False
                txt_theta.Enabled = False
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

            Case 420
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 45 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 1220
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 135 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 1820
                txt_theta.Text = ""
                lbl_theta.Enabled = False
                txt_theta.Enabled = False

                mPhi = 80 * mPi / 180
                txt_Phi.Text = CStr(mPhi * 180 / mPi)

            Case 820
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 135 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 920
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 135 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)
            Case 90
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                lbl_phase.Enabled = False
                txt_phase.Enabled = False

                mTheta = 45 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)
            Case 91
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                lbl_phase.Enabled = False
                txt_phase.Enabled = False

                mTheta = 45 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 92
                lbl_theta.Enabled = False
                txt_theta.Enabled = False

                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                ' Cases 92 and 95 take only load and phase. The phase box shows the reset value of
                ' mPhase, which is 0.
                txt_phase.Text = CStr(mPhase * 180 / mPi)
            Case 93
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 135 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)
            Case 94
                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                mTheta = 135 * mPi / 180
                txt_theta.Text = CStr(mTheta * 180 / mPi)

            Case 95
                lbl_theta.Enabled = False
                txt_theta.Enabled = False

                lbl_Phi.Enabled = False
                txt_Phi.Enabled = False

                txt_phase.Text = CStr(mPhase * 180 / mPi)
        End Select

        flag_txt_box = False

        ' The preview is drawn once the defaults are in place, before the user types anything.
        SelectedCaseDraw()

    End Sub

    ''' <summary>
    ''' Maps the six 2-D pictures, indexes 0 to 5, to case numbers 90 to 95. It is refused when
    ''' array_count equals 24.
    ''' </summary>
    Private Sub img_2D_Click(ByRef Index As Short)

        If array_count = 24 Then
            MsgBox("Maximum number of load cases is 24", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Select Case Index
            Case 0
                mCaseID = 90
            Case 1
                mCaseID = 91
            Case 2
                mCaseID = 92
            Case 3
                mCaseID = 93
            Case 4
                mCaseID = 94
            Case 5
                mCaseID = 95

        End Select
        SelectedCaseInput()

        ' SelectedCaseInput enables the geometry button, so it is disabled again here until
        ' Cmd_add adds the load.
        cmd_to_geometry.Enabled = False
        txt_W.Focus()

    End Sub

    ''' <summary>
    ''' Maps the thirteen Roark pictures to case numbers. It is refused when array_count equals 24.
    ''' Index 11 maps to case 9, out of numeric sequence with its neighbours.
    ''' </summary>
    Private Sub img_roark_Click(ByRef Index As Short)
        If array_count = 24 Then
            MsgBox("Maximum number of load cases is 24", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Select Case Index
            Case 0
                mCaseID = 2 'radial_load
            Case 1
                mCaseID = 5 'radial_load
            Case 2
                mCaseID = 8 'radial_load
            Case 3
                mCaseID = 12 'radial_load
            Case 4
                mCaseID = 18 'shear_flow_rad_loads
            Case 5
                mCaseID = 19 'shear_flow_uni
            Case 6
                mCaseID = 20 'shear_flow_uni2
            Case 7
                mCaseID = 420 'radial_load_triangle
            Case 8
                mCaseID = 1220 'radial_load_triangle
            Case 9
                mCaseID = 1820 'shear_flow_rad_loads_triangle
            Case 10
                mCaseID = 820 'radial_load_triangle
            Case 11
                mCaseID = 9 'radial_load_moment
            Case 12
                mCaseID = 920 'radial_load_triangle
        End Select
        SelectedCaseInput()

        cmd_to_geometry.Enabled = False
        txt_W.Focus()
    End Sub

    ''' <summary>
    ''' Each picture's click handler passes its fixed index to the shared routine.
    ''' </summary>
    Private Sub img_2D0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_2D0.Click
        img_2D_Click(0)
    End Sub

    Private Sub img_2D1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_2D1.Click
        img_2D_Click(1)
    End Sub

    Private Sub img_2D2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_2D2.Click
        img_2D_Click(2)
    End Sub

    Private Sub img_2D3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_2D3.Click
        img_2D_Click(3)
    End Sub

    Private Sub img_2D4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_2D4.Click
        img_2D_Click(4)
    End Sub

    Private Sub img_2D5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_2D5.Click
        img_2D_Click(5)
    End Sub

    Private Sub img_roark0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark0.Click
        img_roark_Click(0)
    End Sub

    Private Sub img_roark1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark1.Click
        img_roark_Click(1)
    End Sub

    Private Sub img_roark2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark2.Click
        img_roark_Click(2)
    End Sub

    Private Sub img_roark3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark3.Click
        img_roark_Click(3)
    End Sub

    Private Sub img_roark4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark4.Click
        img_roark_Click(4)
    End Sub

    Private Sub img_roark5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark5.Click
        img_roark_Click(5)
    End Sub

    Private Sub img_roark6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark6.Click
        img_roark_Click(6)
    End Sub

    Private Sub img_roark7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark7.Click
        img_roark_Click(7)
    End Sub

    Private Sub img_roark8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark8.Click
        img_roark_Click(8)
    End Sub

    Private Sub img_roark9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark9.Click
        img_roark_Click(9)
    End Sub

    Private Sub img_roark10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark10.Click
        img_roark_Click(10)
    End Sub

    Private Sub img_roark11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark11.Click
        img_roark_Click(11)

    End Sub

    Private Sub img_roark12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles img_roark12.Click
        img_roark_Click(12)
    End Sub

    ''' <summary>
    ''' The KeyPress handler passes the key to KeyPress_TAB, and the Enter and Leave handlers pass
    ''' the box to the focus helpers.
    ''' </summary>
    Private Sub txt_W_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_W.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' Skipped while defaults are being written. A zero load shows a warning but is still stored
    ''' and drawn, so the preview follows whatever is typed.
    ''' </summary>
    Private Sub txt_W_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_W.TextChanged
        If flag_txt_box Then Exit Sub
        If IsInitializing Then Exit Sub
        'Test for suitable data
        If Val(txt_W.Text) = 0 Then ' modified so that load need not equal 1
            DisplayError(lbl_warn, "Load = 0")
        Else
            lbl_warn.BackColor = SystemColors.Control
            lbl_warn.Text = ""
        End If
        mLoad = Val(txt_W.Text)
        SelectedCaseDraw()
    End Sub

    Private Sub txt_W_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_W.Enter
        Got_focus_txt(txt_W)
    End Sub

    Private Sub txt_W_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_W.Leave
        Lost_focus_txt(txt_W)
    End Sub

    Private Sub txt_theta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_theta.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' Checks theta against the general range and then the case range. mTheta is updated even when
    ''' a check fails. A case-range failure exits before the redraw, so the preview keeps its
    ''' previous drawing. For example, case 8 with 60 degrees gives 1.047 rad, which is below
    ''' 1.5708, so a warning appears and nothing is redrawn.
    ''' </summary>
    Private Sub txt_theta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_theta.TextChanged
        Dim theta As Double

        If IsInitializing Then Exit Sub
        'Test for suitable data
        If flag_txt_box Then Exit Sub
        theta = Val(txt_theta.Text) * mPi / 180
        ' The general range failure only sets the warning. Control still goes on to store the
        ' value and run the case checks.
        If theta < 0 Or theta > 2 * mPi Then
            DisplayError(lbl_warn, "0 <= Theta <= 360")
        Else
            lbl_warn.BackColor = SystemColors.Control
            lbl_warn.Text = ""
        End If
        mTheta = Val(txt_theta.Text) * mPi / 180


        Select Case mCaseID
            Case 2, 5, 12, 420, 1220
                If theta <= 0 Or theta > mPi Then
                    DisplayError(lbl_warn, "0 <= Theta <= 180")
                    Exit Sub
                End If
            Case 8, 9, 820, 920
                If theta < 90 * mPi / 180 Or theta > mPi Then
                    DisplayError(lbl_warn, "90 <= Theta <= 180")
                    Exit Sub
                End If
            ' These cases have no case-specific theta limit here and go straight to the redraw.
            Case 18, 19, 20, 1820
            Case 90, 91, 92
            Case 93
                If theta <= 0 Or theta >= mPi Then
                    DisplayError(lbl_warn, "0 < Theta < 180")
                    Exit Sub
                End If
            Case 94
                If theta < 90 * mPi / 180 Or theta > mPi Then
                    DisplayError(lbl_warn, "90 <= Theta <= 180")
                    Exit Sub
                End If
            Case 95
        End Select
        SelectedCaseDraw()

    End Sub

    Private Sub txt_theta_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_theta.Enter
        Got_focus_txt(txt_theta)
    End Sub

    Private Sub txt_theta_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_theta.Leave
        Lost_focus_txt(txt_theta)
    End Sub

    Private Sub txt_Phi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Phi.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' Phi is stored and drawn only when it lies within 0 to 360 degrees. An out-of-range value
    ''' leaves mPhi and the preview unchanged.
    ''' </summary>
    Private Sub txt_Phi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Phi.TextChanged
        Dim phi As Double

        If IsInitializing Then Exit Sub
        'Test for suitable data
        If flag_txt_box Then Exit Sub
        phi = Val(txt_Phi.Text) * mPi / 180
        If phi < 0 Or phi > 2 * mPi Then
            DisplayError(lbl_warn, "0 =< Phi <= 360")
        Else
            lbl_warn.BackColor = SystemColors.Control
            lbl_warn.Text = ""
            mPhi = Val(txt_Phi.Text) * mPi / 180
            SelectedCaseDraw()
        End If
    End Sub

    Private Sub txt_Phi_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Phi.Enter
        Got_focus_txt(txt_Phi)
    End Sub

    Private Sub txt_Phi_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_Phi.Leave
        Lost_focus_txt(txt_Phi)
    End Sub

    Private Sub txt_phase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_phase.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' Phase is handled like phi: it is stored and redrawn only when it lies within 0 to 360
    ''' degrees.
    ''' </summary>
    Private Sub txt_phase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_phase.TextChanged
        Dim phase As Double

        If IsInitializing Then Exit Sub
        'Test for suitable data
        If flag_txt_box Then Exit Sub
        phase = Val(txt_phase.Text) * mPi / 180
        If phase < 0 Or phase > 2 * mPi Then
            DisplayError(lbl_warn, "0 =< phase <= 360")
        Else
            lbl_warn.BackColor = SystemColors.Control
            lbl_warn.Text = ""
            mPhase = Val(txt_phase.Text) * mPi / 180
            SelectedCaseDraw()
        End If
    End Sub

    Private Sub txt_phase_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_phase.Enter
        Got_focus_txt(txt_phase)
    End Sub

    Private Sub txt_phase_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_phase.Leave
        Lost_focus_txt(txt_phase)
    End Sub

    Private Sub txt_degrees_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_degrees.KeyPress
        KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' Sets the number of ring points from the step in degrees. For example, 7 gives Int(360 / 7) =
    ''' 51 points and step_phase = 2 * mPi / 51. A step of zero or below is ignored, and a step
    ''' above 360 gives 0 points and is also ignored. Otherwise the node list on frm_calc_forces is
    ''' cleared and redim_arrays runs.
    ''' </summary>
    Private Sub txt_degrees_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_degrees.TextChanged
        If IsInitializing Then Exit Sub
        If Val(txt_degrees.Text) <= 0 Then Exit Sub

        no_points = Int(360 / Val(txt_degrees.Text))
        If no_points = 0 Then
            Exit Sub
        Else
            frm_calc_forces.Controls("lst_nodes").Items.Clear()
        End If
        step_phase = 2 * mPi / no_points
        redim_arrays()


    End Sub

    Private Sub txt_degrees_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_degrees.Enter
        Got_focus_txt(txt_degrees)
    End Sub

    Private Sub txt_degrees_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_degrees.Leave
        Got_focus_txt(txt_degrees)
    End Sub


    ''' <summary>
    ''' The open dialog shows all files. Only an OK result passes the chosen name to OpenFile.
    ''' </summary>
    Private Sub mnuFileOpen_Click() Handles mnuFileOpen.Click


        With dlgOpen
            .Title = "Open existing load data file"
            .Filter = "All files (*.*)|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then OpenFile(.FileName)
        End With
    End Sub

    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        OpenFile(file_name)
    End Sub

    ''' <summary>
    ''' Shared by the open menu and the MRU list: it restores the list from the file and then
    ''' records the name in the MRU list.
    ''' </summary>
    Private Sub OpenFile(ByVal file_name As String)
        LoadsRestoreByCollection(file_name)

        m_MruList.Add(file_name)
    End Sub


    ''' <summary>
    ''' The file is written from comb_, and its name is added to the MRU list only after the user
    ''' confirms the dialog.
    ''' </summary>
    Private Sub mnuFileSave_Click() Handles mnuFileSave.Click
        With dlgSave
            .Title = "Save load data"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                loads_save(.FileName)
                m_MruList.Add(.FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The Exit item sends its work through the File, Exit handler, so both end the program the
    ''' same way.
    ''' </summary>
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        mnuFileExit_Click(mnuFileExit, New System.EventArgs())
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        EndProgram()
    End Sub

    Public Sub mnuSaddleSupport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaddleSupport.Click
        frmSaddle.Show()
    End Sub

    Private Sub cmdLoadsSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadsSave.Click
        ' Saving is offered only when the collection holds at least one load.
        If mcolRoarkLoads.Count > 0 Then
            mnuFileSave_Click()
        Else
            DisplayError(lbl_warn, "Nothing to save")
        End If
    End Sub

    Private Sub cmdLoadsRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadsRestore.Click
        mnuFileOpen_Click()
    End Sub

    'change load pic box to blank
    Public Sub cmdLoadCaseDeleteAll_Click() Handles cmdLoadCaseDeleteAll.Click
        grdloading.Rows.Clear()

        Pic_comb.Image = Nothing
        Pic_sel_case.Image = Nothing
        ReDim comb_(0, 0)
        mcolRoarkLoads = New Collection

        If A_2D Then
            SetUpFor2D()
        Else
            SetUpForRoark()
        End If

    End Sub

    ''' <summary>
    ''' Deletes the grid row last clicked from the collection, renumbers the rest and rebuilds the
    ''' grid, comb_ and the picture. An empty list or a negative row index only beeps.
    ''' </summary>
    Private Sub cmdLoadCaseDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadCaseDelete.Click

        Debug.Print("mgrdLoading_row= " & CStr(mgrdLoading_row))

        If mcolRoarkLoads.Count = 0 Then
            Beep()
            Exit Sub
        End If

        If mgrdLoading_row < 0 Then
            Beep()
            Exit Sub
        End If

        'Remove case from load collection
        If mcolRoarkLoads.Count = 1 Then
            ' Removing the only remaining case just resets the collection, grid, combination
            ' array and picture.
            mcolRoarkLoads = New Collection
            BuildCombArrayFromCollection(mcolRoarkLoads)
            grdloading.Rows.Clear()
            Pic_comb.Image = Nothing
            Exit Sub
        Else
            ' The grid row is zero-based and the collection is 1-based. For example, selecting the
            ' third row (index 2) removes item 3.
            mcolRoarkLoads.Remove(mgrdLoading_row + 1)
        End If


        'Renumber the following load numbers
        For Loadindex As Short = mcolRoarkLoads.Count To 1 Step -1
            mcolRoarkLoads.Item(Loadindex).LoadNumber = Loadindex
        Next

        LoadGridFromCollection()

        'Update combination array
        BuildCombArrayFromCollection(mcolRoarkLoads)

        'Update combination area
        Pic_comb.Image = DrawCombinationBMP(Pic_comb.Width, Pic_comb.Height)

    End Sub

    ''' <summary>
    ''' Checks comb_ before leaving this form. Column 2 holds case numbers, so a sum of zero or less
    ''' means no loads. In 2-D mode, each row from 1 to the upper bound must hold a case from 90 to
    ''' 95 before frm_section opens. In Roark mode, any row in that range blocks frm_geometry. In
    ''' both modes this form is then hidden.
    ''' </summary>
    Private Sub cmd_to_geometry_Click() Handles cmd_to_geometry.Click
        Dim array_sum As Double
        Dim counter As Short

        'Test to see if load comb exists
        For counter = 1 To UBound(comb_, 1)
            array_sum = array_sum + comb_(counter, 2)
        Next
        If array_sum <= 0 Then
            MsgBox("There are no applied loads.", MsgBoxStyle.Critical, "ERROR")
        Else
            If A_2D Then
                For counter = 1 To UBound(comb_, 1)
                    If comb_(counter, 2) < 90 Or comb_(counter, 2) > 95 Then
                        MsgBox("Loading error. Applied loads include Roark loads.", MsgBoxStyle.Critical, "ERROR")
                        Exit Sub
                    End If
                Next counter

                frm_section.Show()
                Me.Hide()
            Else
                For counter = 1 To UBound(comb_, 1)
                    If comb_(counter, 2) >= 90 And comb_(counter, 2) <= 95 Then
                        MsgBox("Loading error. Applied loads include 2D loads.", MsgBoxStyle.Critical, "ERROR")
                        Exit Sub
                    Else
                    End If
                Next counter

                frm_geometry.Show()
                Me.Hide()
            End If
        End If
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        ShowHelpFile(Me, AppHelpFileName)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        ShowAboutForm()
    End Sub

    ''' <summary>
    ''' Each double-click on a cell flips a Static flag, which switches the grid between a tall
    ''' position (top 200, height 270) and a short one (top 331, height 108). BringToFront keeps the
    ''' tall grid drawn over nearby controls.
    ''' </summary>
    Private Sub grdloading_RowHeaderMouseDoubleClick() Handles grdloading.CellDoubleClick
        Static grd_expanded As Boolean

        grd_expanded = Not grd_expanded
        With grdloading
            .BringToFront()
            If grd_expanded Then
                .Top = 200
                .Height = 270
            Else
                .Top = 331
                .Height = 108
            End If
        End With
    End Sub

    Private Sub grdloading_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdloading.MouseEnter
    End Sub

    ''' <summary>
    ''' A row header click records the zero-based row used by the delete button.
    ''' </summary>
    Private Sub grdloading_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdloading.RowHeaderMouseClick
        mgrdLoading_row = e.RowIndex
    End Sub

    'Index starts at zero
    Private Sub grdloading_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdloading.CellContentClick
        mgrdLoading_row = e.RowIndex
        mgrdLoading_col = e.ColumnIndex
    End Sub

    Private Sub grdloading_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdloading.CellEndEdit

        ' Rebuilds the whole collection from the grid text after any edit. Loads are renumbered 1
        ' to n and the degree columns are converted back to radians. Val reads an empty or
        ' non-numeric cell as 0.
        Dim objLoad As cRoarkLoad
        Dim Loadindex As Short

        'Create new collection
        mcolRoarkLoads = New Collection

        For Loadindex = 0 To grdloading.RowCount - 1
            objLoad = New cRoarkLoad
            objLoad.LoadNumber = Loadindex + 1
            objLoad.LoadCase = Val(grdloading.Rows(Loadindex).Cells(0).Value & "")
            objLoad.LoadValue = Val(grdloading.Rows(Loadindex).Cells(1).Value & "")
            objLoad.Theta = Val(grdloading.Rows(Loadindex).Cells(2).Value & "") * mPi / 180
            objLoad.Phi = Val(grdloading.Rows(Loadindex).Cells(3).Value & "") * mPi / 180
            objLoad.Phase = Val(grdloading.Rows(Loadindex).Cells(4).Value & "") * mPi / 180
            mcolRoarkLoads.Add(objLoad)
        Next

        ' Redrawing the grid from the collection formats the edited angles again. For example,
        ' 45.6 entered for theta is stored in radians and shown back as 46.
        LoadGridFromCollection()

        'Update combination array
        BuildCombArrayFromCollection(mcolRoarkLoads)

        'Update combination area
        Pic_comb.Image = DrawCombinationBMP(Pic_comb.Width, Pic_comb.Height)

    End Sub

    ''' <summary>
    ''' Opens a new batch mode window and hides this form, leaving the load list as it is.
    ''' </summary>
    Private Sub mnuBatchMode_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBatchMode.Click
        Dim frmBatch As New frmBatchMode

        frmBatch.Show()
        Me.Hide()
    End Sub
End Class
