Imports System.Windows.Forms
''' <summary>
''' Holds one angle section table at a time in shared module state. Each successful Read_Input_File
''' replaces the arrays and the collection. Row i of mProp, mSectID and the list box filled from
''' them all refer to the same section.
''' </summary>
Module modAngleStiffenerPropertiesData
    '---Description:
    ' This module will be used to set the values for the common 
    ' unsymmetrical section properties: angle, tee and channel sections

    'list of common section properties--c is the offset to the centroid from the refernce axis
    '2 ID
    '3 depth
    '4 flange width
    '5 thickness
    '6 cx
    '7 Ixx_um{x} 'properties at centroid, about x-x, y-y, u-u and v-v axes
    '8 cy
    '9 Iyy_um{y}
    '10 Iuu_um{u}
    '11 Ivv_um{v}
    '12 Beta_w '0 for unsymmetrical sections
    '13 Area
    '14 theta_p - inclination of u axis
    '16 tan(theta_p)

    '--------------------
    Private mProp(,) As Double
    ''' <summary>
    ''' IDs are kept as the raw 16-character field, padding included.
    ''' </summary>
    Private mSectID() As String

    ''' <summary>
    ''' Keyed by section ID. Collection key lookups ignore case.
    ''' </summary>
    Private mcSections As Collection


    ''' <summary>
    ''' A key that is not in the collection raises an error. The key must match the untrimmed ID
    ''' used when the collection was built.
    ''' </summary>
    Public Function SectionByID(ByVal ID As String) As cAngleStiffener
        SectionByID = mcSections(ID)
    End Function
    ''' <summary>
    ''' Reads the file twice: the first pass counts data lines to size the arrays, and the second
    ''' fills them. If fname does not exist the user is asked for a file. On cancel, lFileError is
    ''' set True and the current data is kept. lFileError is never reset to False here. The file
    ''' must hold at least one data line, since LineInput raises an error when asked to read past
    ''' the end.
    ''' </summary>
    Public Sub Read_Input_File(ByRef fname As String, ByRef cdlg As OpenFileDialog, Optional ByRef lFileError As Boolean = False)
        '--------------------
        'description:
        'This subroutine will over ride the values in arrays that contain the parametric data on the sections
        'the data file structure must be the same as the exisitng file
        '--------------------
        Dim i As Integer
        Dim sLine As String
        Dim fErr As Boolean

        Dim iFile As Integer
        Dim tmp() As Integer
        iFile = FreeFile()

        If Not FileExists(fname) Then
            OpenfileDialogue(cdlg, fname, fErr)
            If fname = "" Or fErr Then
                lFileError = True
                Exit Sub
            End If
        End If

        'get size
        FileOpen(iFile, fname, OpenMode.Input)
        Cursor.Current = Cursors.WaitCursor
        Try

        i = 0
        Do
            Do
                '--don't increment i, just get the next line for as log as 
                'we see lines with * in the first column
                sLine = LineInput(iFile)
            Loop While (Left(sLine, 1) = "*" Or Len(sLine) = 0) And Not EOF(iFile)
            If Left(sLine, 1) = "*" Or Len(sLine) = 0 Then Exit Do
            i = i + 1
        Loop While Not EOF(iFile)
        ' The count of data lines minus one gives the upper bound of the zero-based arrays, e.g.
        ' 40 sections give index 0 to 39.
        i = i - 1
        ReDim mSectID(i)
        ' Columns 0 and 1 are not used; properties sit in columns 2 to 14.
        ReDim mProp(i, 14)

        ReDim tmp(0)
        tmp(0) = iFile
        ' Closing and reopening restarts reading at the first line for the second pass, with the
        ' same file number.
        FileClose(tmp)
        '-----------read data
        FileOpen(iFile, _
                fname, _
                OpenMode.Input)
        '--get dimensions
        i = 0
        Do
            Do
                '--don't increment i, jus get the next line for as log as 
                'we see lines with * in the first column
                sLine = LineInput(iFile)
            Loop While (Left(sLine, 1) = "*" Or Len(sLine) = 0) And Not EOF(iFile)
            If Left(sLine, 1) = "*" Or Len(sLine) = 0 Then Exit Do
            ' Fixed-width layout: the ID is in columns 1-16, then each field starts where the
            ' previous one ends. Val returns 0 for a blank or non-numeric field.
            mSectID(i) = Mid(sLine, 1, 16)
            mProp(i, 2) = Val(Mid(sLine, 17, 6))    'depth
            mProp(i, 3) = Val(Mid(sLine, 23, 6))    'flange width
            mProp(i, 4) = Val(Mid(sLine, 29, 5))    'thickness
            mProp(i, 5) = Val(Mid(sLine, 34, 5))    'cx
            mProp(i, 6) = Val(Mid(sLine, 39, 5))    'cy
            mProp(i, 7) = Val(Mid(sLine, 44, 7))    'Ixx
            mProp(i, 8) = Val(Mid(sLine, 51, 7))    'Iyy
            mProp(i, 9) = Val(Mid(sLine, 58, 6))    'Iuu
            mProp(i, 10) = Val(Mid(sLine, 64, 6))   'Ivv
            mProp(i, 11) = Val(Mid(sLine, 70, 6))   'Bw
            mProp(i, 12) = Val(Mid(sLine, 76, 7))   'Area
            mProp(i, 13) = Val(Mid(sLine, 83, 7))   'theta-p
            mProp(i, 14) = Val(Mid(sLine, 90, 7))   'tan theta-p

            i = i + 1
        Loop While Not EOF(iFile)

        ReDim tmp(0)
        tmp(0) = iFile
        FileClose(tmp)

        GenerateCollection()

        Finally
            FileClose(iFile)
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    Private Sub GenerateCollection()
        mcSections = New Collection
        ' i is Short, so more than 32767 rows would overflow.
        Dim i As Short
        Dim j As Integer = mProp.GetUpperBound(0)
        Dim sectID As String
        Dim s As cAngleStiffener
        For i = 0 To j
            s = New cAngleStiffener
            s.ID = mSectID(i).Trim()
            s.Depth = mProp(i, 2)
            s.FlangeWidth = mProp(i, 3)
            s.thickness = mProp(i, 4)
            ' SetProperties runs on the trimmed ID and the three dimensions. CalculateSectionProps
            ' then reassigns these fields from the same row.
            s.SetProperties()

            sectID = ""
            CalculateSectionProps(s, i, sectID)
            ' The key is s.ID as CalculateSectionProps left it, which is the untrimmed ID field. A
            ' repeated ID raises an error from Collection.Add and stops the build.
            mcSections.Add(s, s.ID)
            Debug.Print(s.ID + "__key")
        Next i
    End Sub
    Private Sub CalculateSectionProps(ByRef s As cAngleStiffener, ByRef StandardSectionIndex As Short, Optional ByRef sID As String = "")
        '---Description:
        'This Sub accpets a reference to the calling program variable S cAngleStiffener
        'and returns the details and section property data set by the user.
        '---required data members for S cAngleStiffener
        ' ID
        ' Depth
        ' FlangeWidth
        ' Thickness
        '-----------
        '---Description:
        ' This module will be used to set the values for the common 
        ' unsymmetrical section properties: angle, tee and channel sections

        'list of common section properties--c is the offset to the centroid from the refernce axis
        '2 ID
        '3 depth
        '4 flange width
        '5 thickness
        '6 cx
        '7 Ixx_um{x} 'properties at centroid, about x-x, y-y, u-u and v-v axes
        '8 cy
        '9 Iyy_um{y}
        '10 Iuu_um{u}
        '11 Ivv_um{v}
        '12 Beta_w '0 for unsymmetrical sections
        '13 Area
        '14 theta_p - inclination of u axis

        Dim i As Integer = CInt(StandardSectionIndex) 'for now since both are single dim indexes

        s.ID = mSectID(i)
        s.Depth = mProp(i, 2)
        s.FlangeWidth = mProp(i, 3)
        s.thickness = mProp(i, 4)
        ' A zero or blank field leaves the value that SetProperties gave the section.
        If (mProp(i, 5) > 0) Then s.cx = mProp(i, 5)
        If (mProp(i, 6) > 0) Then s.cy = mProp(i, 6)
        ' Second-moment fields are stored in units of 10^6 mm4, so a file value of 1.25 becomes
        ' 1,250,000.
        If (mProp(i, 7) > 0) Then s.Ixx = mProp(i, 7) * (10 ^ 6)
        If (mProp(i, 8) > 0) Then s.Iyy = mProp(i, 8) * (10 ^ 6)
        If (mProp(i, 9) > 0) Then s.Iuu = mProp(i, 9) * (10 ^ 6)
        If (mProp(i, 10) > 0) Then s.Ivv = mProp(i, 10) * (10 ^ 6)
        If (mProp(i, 11) > 0) Then s.Bw = mProp(i, 11)
        If (mProp(i, 12) > 0) Then s.Area = mProp(i, 12)            'mm2
        ' The angle in radians is the arctangent of field 14; 0.5 gives about 0.4636.
        If (mProp(i, 14) > 0) Then s.theta = Math.Atan(mProp(i, 14))

        s.Zxx1 = s.Ixx / (s.Depth - s.cx)
        s.Zxx2 = s.Ixx / s.cx
        s.Zyy1 = s.Iyy / s.cy
        s.Zyy2 = s.Iyy / (s.Depth - s.cy)

        s.Zuu1 = s.Iuu / s.c_uu1
        s.Zuu2 = s.Iuu / s.c_uu2
        s.Zuu3 = s.Iuu / s.c_uu3

        s.Zvv1 = s.Ivv / s.c_vv1
        s.Zvv2 = s.Ivv / s.c_vv2
        s.Zvv3 = s.Ivv / s.c_vv3

        s.rxx = Math.Sqrt(s.Ixx / s.Area)
        s.ryy = Math.Sqrt(s.Iyy / s.Area)
        s.ruu = Math.Sqrt(s.Iuu / s.Area)
        s.rvv = Math.Sqrt(s.Ivv / s.Area)

        s.Units = "mm"
    End Sub

    Public Sub LoadSectionsListbox(ByRef lstBox As System.Windows.Forms.ListBox)
        Dim i As Integer
        Cursor.Current = Cursors.WaitCursor
        lstBox.Items.Clear()
        With lstBox
            ' Items go in array order, so a list box index equals the row index in mProp.
            For i = 0 To UBound(mSectID)
                .Items.Insert(i, mSectID(i))

            Next
        End With
        Cursor.Current = Cursors.Default
    End Sub
    Public Sub LoadSectionListBoxByShape(ByRef lstbox As System.Windows.Forms.ListBox)
        '---Description:
        ' This Sub will load the sections Listbox control from the data set 
        ' within the collection of cAngleStiffener objects.
        '---

        Dim i As Integer = 0
        Dim s As cAngleStiffener
        ' The list is not cleared first, so items already present end up after the sections.
        For Each s In mcSections
            lstbox.Items.Insert(i, s.ID)
            i = i + 1
        Next
    End Sub

    Private Sub OpenfileDialogue(ByRef c As OpenFileDialog, ByRef fname As String, ByRef UserCancelled As Boolean, Optional ByRef FilterString As String = "")
        With c
            ' The title shows the requested name before fname is cleared.
            .Title = "Select section data file, " & fname
            fname = ""
            .Filter = "Data files (*.dat)|*.dat"
            ' Only the last Filter assignment takes effect. FilterIndex 1 selects "All files".
            .Filter = "All files (*.*)|*.*|Data files (*.dat)|*.dat"
            .FilterIndex = 1
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                fname = .FileName
            Else
                ' UserCancelled is only ever set True here, so callers must start it False.
                UserCancelled = True
            End If
        End With
    End Sub


    Public Sub LoadSectionFiles(ByRef cbo As System.Windows.Forms.ComboBox)
        cbo.Items.Add("British")
        cbo.Items.Add("American")
    End Sub

    Public Function SectionsListBoxSelected(ByVal cboText As String, ByVal dlgOpen As OpenFileDialog) As String
        Dim s As String = ""
        Dim fErr As Boolean = False
        Dim fname As String = ""

        ' Text containing "British" or "American" selects a built-in file name, relative to the
        ' current directory. Any other text opens the dialog, and "" is returned on cancel.
        If InStr(cboText, "British") > 0 Then
            s = "Sect_ANG.dat"
        ElseIf InStr(cboText, "American") > 0 Then
            s = "Sect_ANG_US.dat"
        Else
            '----open file
            OpenfileDialogue(dlgOpen, fname, fErr)
            If Not fErr Then s = fname
            ' The dialog can change the current directory, so it is reset to the application
            ' folder where relative file names are looked up.
            ChDir(My.Application.Info.DirectoryPath)

        End If
        Return s
    End Function

End Module
