Imports System.Windows.Forms
''' <summary>
''' Holds one bulb flat table in shared module state. Each successful Read_Input_File replaces the
''' arrays and the collection.
''' </summary>
Module modBulbFlatPropertiesData
    '---Description:
    ' This module will be used to set the values for the common 
    ' unsymmetrical section properties: angle, tee and channel sections

    'list of common section properties--c is the offset to the centroid from the refernce axis
    '2 ..........Depth
    '3...........Thickness
    '4...........BulbHeight
    '5...........BulbWidth
    '6...........BulbRadius
    '7...........AreaStiffener
    '8...........Ordinate/CentroidY/from neutral axis of equivalent rectangle to centroid of stiffener, Flange-Bulb-stiffener
    '9...........Abscissa/CentroidX
    '10...........IxxFB
    '11...........IyyFB
    '12...........WelxxFB
    '13...........WelyyFB
    '14...........RadGyrxxFB
    '15...........RadGyryyFB

    '--------------------
    Private mData(,) As Double
    Private mSectionIDArray() As String
    ''' <summary>
    ''' Keyed by trimmed section ID.
    ''' </summary>
    Private mcSections As Collection
    Public Function SectionByID(ByVal ID As String) As cBulbFlatProperties
        SectionByID = mcSections(ID)
    End Function


    ''' <summary>
    ''' Returns the module's own collection, so changes made by a caller are seen by every user of
    ''' this module.
    ''' </summary>
    Public ReadOnly Property SectionsCollection() As Collection
        Get
            SectionsCollection = mcSections
        End Get

    End Property
    ''' <summary>
    ''' Reads the file in two passes: it counts data lines, then fills the arrays. Lines starting
    ''' with * and empty lines are skipped in both passes, so the counts agree. On cancel of the
    ''' file dialog, lFileError is set True and the current data is kept. It is never reset to False
    ''' here.
    ''' </summary>
    Public Sub Read_Input_File(ByRef fname As String, ByRef cdlg As OpenFileDialog, Optional ByRef lFileError As Boolean = False)
        '--------------------
        'description:
        'This subroutine will over ride the values in arrays that contain the parametric data on the sections
        'the data file structure must be the same as the exisitng file
        '--------------------
        Dim i As Integer
        Dim iFile As Integer
        Dim sLine As String
        Dim fErr As Boolean
        Dim tmp() As Integer
        iFile = FreeFile()

        If Not FileExists(fname) Then
            OpenfileDialogue(cdlg, fname, fErr)
            If fname = "" Or fErr Then
                lFileError = True
                Exit Sub
            End If
        End If
        FileOpen(iFile, fname, OpenMode.Input)
        i = 0
        Do
            sLine = LineInput(iFile)
            If Left(sLine, 1) = "*" Or Len(sLine) = 0 Then
                '--don't increment i, just get the next line for as log as 
                'we see lines with * in the first column
            Else
                i = i + 1
            End If
        Loop While Not EOF(iFile)
        ' The count minus one is the upper bound of the zero-based arrays.
        i = i - 1
        ReDim mSectionIDArray(i)
        ' Columns 0 and 1 are not used; fields occupy columns 2 to 17.
        ReDim mData(i, 17)

        ReDim tmp(0)
        tmp(0) = iFile
        ' Closing and reopening restarts reading at the first line.
        FileClose(tmp)
        '-----------read data
        FileOpen(iFile, _
                fname, _
                OpenMode.Input)
        '--get dimensions
        i = 0
        Do
            sLine = LineInput(iFile)
            If Left(sLine, 1) = "*" Or Len(sLine) = 0 Then
                '--don't increment i, jus get the next line for as log as 
                'we see lines with * in the first column
            Else
                ' IDs are trimmed here, so keys and list items carry no padding.
                mSectionIDArray(i) = Trim(Mid(sLine, 1, 16))
                mData(i, 2) = Val(Mid(sLine, 17, 6))    'depth
                mData(i, 3) = Val(Mid(sLine, 23, 6))    'thickness
                mData(i, 4) = Val(Mid(sLine, 29, 4))    'BulbHeight
                mData(i, 5) = Val(Mid(sLine, 34, 5))    'BulbWidth
                mData(i, 6) = Val(Mid(sLine, 39, 6))    'BulbRadius
                mData(i, 7) = Val(Mid(sLine, 45, 7))    'AreaStiffener
                mData(i, 8) = Val(Mid(sLine, 52, 5))    'ordinate of combined stiffener
                mData(i, 9) = Val(Mid(sLine, 57, 5))    'abscissa of combined stiffener
                ' Scale factors convert the table units: 2.5 in IxxFB becomes 2,500,000 and 1.2 in
                ' WelxxFB becomes 1,200.
                mData(i, 10) = Val(Mid(sLine, 62, 7)) * 10 ^ 6  'IxxFB
                mData(i, 11) = Val(Mid(sLine, 69, 7)) * 10 ^ 6  'IyyFB
                mData(i, 12) = Val(Mid(sLine, 76, 6)) * 10 ^ 3  'WelxxFB
                mData(i, 13) = Val(Mid(sLine, 82, 6)) * 10 ^ 3  'WelyyFB
                mData(i, 14) = Val(Mid(sLine, 88, 6))   'radGyrxxFB
                mData(i, 15) = Val(Mid(sLine, 94, 6))   'radGyryyFB
                mData(i, 16) = Val(Mid(sLine, 100, 5)) * 10 ^ 9 'J
                mData(i, 17) = Val(Mid(sLine, 105, 6)) * 10 ^ 3 'BF Panel Width

                i = i + 1
            End If
        Loop While Not EOF(iFile)
        i = i - 1
        ReDim tmp(0)
        tmp(0) = iFile
        FileClose(tmp)

        GenerateCollection()
    End Sub
    Private Sub GenerateCollection()
        mcSections = New Collection
        Dim i As Short
        Dim j As Integer = mData.GetUpperBound(0)
        Dim s As cBulbFlatProperties
        For i = 0 To j
            s = New cBulbFlatProperties
            ' Only empty objects are stored. Their properties are filled when
            ' CalculateSectionProps is called with the matching row index. A repeated ID raises an
            ' error from Collection.Add.
            mcSections.Add(s, mSectionIDArray(i))

        Next i
    End Sub
    ''' <summary>
    ''' StandardSectionIndex must be a row index from 0 to the array upper bound, in file order.
    ''' </summary>
    Public Sub CalculateSectionProps(ByRef s As cBulbFlatProperties, ByRef StandardSectionIndex As Short)
        Dim i As Integer = CInt(StandardSectionIndex) 'for now since both are single dim indexes
        With s
            .ID = mSectionIDArray(i)
            .Depth = mData(i, 2) 'incorrect index,not relevant
            .Thickness = mData(i, 3)
            .BulbHeight = mData(i, 4)
            .BulbWidth = mData(i, 5)
            .BulbRadius = mData(i, 6)
            .AreaBF = mData(i, 7)
            .OffsetX = mData(i, 8)  'ordinate of combined stiffener; shifting of the parametric data from original Fortran's to Vb...prone to errors..correct in original fortran
            .OffsetY = mData(i, 9) 'abscissa of combined stiffener
            .IxxBF = mData(i, 10)
            .IyyBF = mData(i, 11)
            .WelxxBF = mData(i, 12)
            .WelyyBF = mData(i, 13)
            .RadiusGyration_xx = mData(i, 14)
            .RadiusGyration_yy = mData(i, 15)
        End With
    End Sub

    Public Sub LoadSectionsListbox(ByRef lstBox As System.Windows.Forms.ListBox)
        Dim i As Integer
        lstBox.Items.Clear()
        With lstBox
            ' Items go in file order, so the list box index is the row index for
            ' CalculateSectionProps.
            For i = 0 To UBound(mSectionIDArray)
                .Items.Insert(i, mSectionIDArray(i))

            Next
        End With

    End Sub

    ''' <summary>
    ''' The title uses the incoming name before it is cleared. Only the last Filter applies, and
    ''' UserCancelled is only ever set True.
    ''' </summary>
    Public Sub OpenfileDialogue(ByRef c As OpenFileDialog, ByRef fname As String, ByRef UserCancelled As Boolean, Optional ByRef FilterString As String = "")
        With c
            .Title = "Select section data file, " & fname
            fname = ""
            .Filter = "Data files (*.dat)|*.dat"
            .Filter = "All files (*.*)|*.*|Data files (*.dat)|*.dat"
            .FilterIndex = 1
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                fname = .FileName
            Else
                UserCancelled = True
            End If
        End With
    End Sub

End Module
