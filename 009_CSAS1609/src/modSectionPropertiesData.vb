Module modSectionPropertiesData

    ' Module level storage of the section data as an array

    'tables of section data, just to reduce data entry this is stored in one array
    'post 2005 Microsoft specify the true minimum dimensions to 3 sig fiugures as a consequnce
    '                d         b      tw     tf  r    Ix     Iy   Sx   Sy    J    A         Iw
    Private mData(,) As Double

    '                1    2  3   4   5   6    7     8    9     10   11   12   13         14
    '                100 50  6.9                      4.9        8.5  111  2.08E+06  18.1  9.42E+05  1
    Private mSectionIDArray() As String

    Private mcSections As Collection

    Public Function SectionByID(ByVal ID As String) As cSectionProperties
        ' Lookup is by the trimmed section name and is case-insensitive. An unknown ID throws
        ' ArgumentException, and if no file has been read yet mcSections is Nothing.
        SectionByID = mcSections(ID)
    End Function

    Public ReadOnly Property SectionsCollection() As Collection
        Get
            Return mcSections
        End Get
    End Property

    Public Sub Read_Input_File(ByRef fname As String, ByRef cdlg As OpenFileDialog, Optional ByRef lFileError As Boolean = False)
        '-------------------------------------------------------------------------
        'Purpose - to read the section properties data file
        'Language is VB.net 2010
        '-------------------------------------------------------------------------

        Dim fn As Integer
        Dim i, m As Integer
        Dim inp As String
        Dim UserCancel As Boolean
        Dim SaveFiles() As Integer


        fn = FreeFile()
        ' fname is ByRef, so the caller's variable receives the chosen path. lFileError is
        ' only ever set True, never cleared.
        If Not General1.FileExists(fname) Then
            Call OpenfileDialogue(cdlg, fname, UserCancel)

            If (fname = "") Or UserCancel Then
                lFileError = True
                Exit Sub
            End If
        End If
        'open the file for input, count number of valid data files
        FileOpen((fn), fname, OpenMode.Input)
        m = 0
        Do
            inp = LineInput(fn)
            ' This skip test must stay identical to the one in the second pass, or i runs past
            ' the bounds sized from m.
            If Left(inp, 1) = "*" Or Len(inp) = 0 Then
                'blank line or remark, do nothing
            Else
                m = m + 1
            End If
            If EOF(fn) Then Exit Do
        Loop
        ' m counted the data lines, and subtracting 1 makes it the upper bound. For example, 3
        ' data lines give arrays 0..2, and columns 0 and 1 of mData are never filled.
        m = m - 1

        ReDim mSectionIDArray(m)
        ReDim mData(m, 14)
        ' Save File Parameters for later Replacement
        ReDim SaveFiles(0)
        SaveFiles(0) = fn

        ' Close files to reopen them ...
        FileClose(SaveFiles)

        ' Re-Open File for Reading Values
        FileOpen((fn), fname, OpenMode.Input)

        'read the relevant data file
        'note this will generate priopertes of the basic properties assuming sharp corners and parallel flanges
        'where these are available an appropriate overwrite will take place
        i = 0
        Do
            inp = LineInput(fn)
            If Left(inp, 1) = "*" Or Len(inp) = 0 Then
                'blank line or remark, do nothing
            Else
                ' Fixed columns: name in 1-16, then fields of width 6,6,5,5,5,7,7,6,6,6,7,7,7
                ' from column 17.
                mSectionIDArray(i) = Trim(Mid(inp, 1, 16))
                mData(i, 2) = Val(Mid(inp, 17, 6))          'section depth
                mData(i, 3) = Val(Mid(inp, 23, 6))          'breadth
                mData(i, 4) = Val(Mid(inp, 29, 5))          'thickness of flanges
                mData(i, 5) = Val(Mid(inp, 34, 5))          'thickness of the web
                mData(i, 6) = Val(Mid(inp, 39, 5))          'radius at the root
                mData(i, 7) = Val(Mid(inp, 44, 7)) * 1000000.0    'Ixx
                mData(i, 8) = Val(Mid(inp, 51, 7)) * 1000000.0    'Iyy
                mData(i, 9) = Val(Mid(inp, 58, 6)) * 1000         'Sxx
                mData(i, 10) = Val(Mid(inp, 64, 6)) * 1000        'Syy
                mData(i, 11) = Val(Mid(inp, 70, 6)) * 1000        'j
                mData(i, 12) = Val(Mid(inp, 76, 7))               'area
                mData(i, 13) = Val(Mid(inp, 83, 7)) * 1000000000  'warping constant
                mData(i, 14) = Val(Mid(inp, 90, 7))              'ysc for C shapes
                i = i + 1
            End If
            If EOF(fn) Then Exit Do
        Loop
        i = i - 1
        'Save File Parameters for later Replacement
        ReDim SaveFiles(0)
        SaveFiles(0) = fn

        ' Close files to reopen them ...
        FileClose(SaveFiles)

        'now populate the collection with properties
        GenerateCollection()

    End Sub
    Private Sub GenerateCollection()
        'generates the collection of structures, in this case it's the basic ones to the AISC manual
        'other cases will populate it with properties from a manufacturers (section shape) file

        '[dims, SectionProps, Bolts, Welds, Materials]

        Dim i As Short

        mcSections = New Collection

        ' i is Short to match the ByRef Int16 parameter of CalculateSectionProps, so more than
        ' 32,768 rows overflow it.
        For i = 0 To mData.GetUpperBound(0)
            Dim sProps As New cSectionProperties
            Dim sID As String = ""      'id to be added as a suffix to the standard section
            CalculateSectionProps(sProps, i, sID)
            ' Collection.Add throws ArgumentException on a duplicate key. Keys compare
            ' case-insensitively, so names differing only in case also fail.
            mcSections.Add(sProps, mSectionIDArray(i))
        Next i

    End Sub
    Public Function LoadSectionsListBoxByShape(ByVal shape As String, ByVal lstbox As ListBox, Optional ByVal ReverseOrder As Boolean = False) As Integer
        'get a list of all sections of a given shape and present them as a list
        'Also important to wipe the listbox before adding items to it
        Dim i As Integer = 0
        Dim cFilteredItems As New Collection

        For Each sectionProp As cSectionProperties In mcSections
            If shape.ToUpper = "ALL" Then
                cFilteredItems.Add(sectionProp, sectionProp.ID)
            ElseIf sectionProp.Shape = shape Then
                cFilteredItems.Add(sectionProp, sectionProp.ID)
            End If
        Next

        ' The list is cleared only when something matched. With no match the previous items
        ' stay and 0 is returned. "ALL" compares case-insensitively, other shape strings
        ' exactly.
        If (cFilteredItems.Count >= 1) Then
            lstbox.Items.Clear()

            With lstbox
                If (ReverseOrder) Then
                    ' Collection indexes are 1-based, hence counting down from Count to 1.
                    For c = cFilteredItems.Count To 1 Step -1
                        Dim sectionProp As cSectionProperties = CType(cFilteredItems(c), cSectionProperties)
                        ' i always equals the current item count, so Insert(i) appends.
                        .Items.Insert(i, sectionProp.ID)
                        i = i + 1
                    Next
                Else
                    For Each sectionProp As cSectionProperties In cFilteredItems
                        .Items.Insert(i, sectionProp.ID)
                        i = i + 1
                    Next
                End If
            End With
        End If
        LoadSectionsListBoxByShape = i

    End Function
    Public Function LoadSectionsComboBoxByShape(ByVal shape As String, ByVal cbobox As ComboBox, Optional ByVal ReverseOrder As Boolean = False) As Integer
        'get a list of all sections of a given shape and present them as a list
        'Also important to wipe the listbox before adding items to it
        Dim i As Integer = 0
        Dim cFilteredItems As New Collection

        For Each sectionProp As cSectionProperties In mcSections
            If shape.ToUpper = "ALL" Then
                cFilteredItems.Add(sectionProp, sectionProp.ID)
            ElseIf sectionProp.Shape = shape Then
                cFilteredItems.Add(sectionProp, sectionProp.ID)
            End If
        Next

        ' Same rules as the list box version: no match leaves the old items and returns 0.
        If (cFilteredItems.Count >= 1) Then
            cbobox.Items.Clear()

            With cbobox
                If (ReverseOrder) Then
                    For c = cFilteredItems.Count To 1 Step -1
                        Dim sectionProp As cSectionProperties = CType(cFilteredItems(c), cSectionProperties)
                        .Items.Insert(i, sectionProp.ID)
                        i = i + 1
                    Next
                Else
                    For Each sectionProp As cSectionProperties In cFilteredItems
                        .Items.Insert(i, sectionProp.ID)
                        i = i + 1
                    Next
                End If
            End With
        End If
        LoadSectionsComboBoxByShape = i

    End Function

    Public Sub ReadInputFilePermissableShapes(ByRef fname As String, ByRef cdlg As OpenFileDialog, ByRef PermissibleShapes As String, Optional ByRef lFileError As Boolean = False)
        'read the properties of a shape from file
        'this is a variation on the "read" routine which reads in all data available 
        'this routine reads in only the data of a given shape
        Dim fn, fnWrite, tmp, i As Integer
        Dim UserCancel As Boolean
        Dim fnTemp As String
        Dim s As String
        Dim p As cSectionProperties
        Dim shapestring As String = ""

        ' For example, "I O []" gives "0 1 2 4". "[ " needs the trailing space, so "[]" alone
        ' never adds 3.
        If InStr(PermissibleShapes, "I") > 0 Then shapestring = shapestring & "0 1"
        If InStr(PermissibleShapes, "O") > 0 Then shapestring = shapestring & " 2"
        If InStr(PermissibleShapes, "[]") > 0 Then shapestring = shapestring & " 4"
        If InStr(PermissibleShapes, "[ ") > 0 Then shapestring = shapestring & " 3"

        'An incorrect permissable shape string, such as "I O [] []", will result in an error loading up the section...
        'had no permissible shape choice when using "I O []"

        'open the main data files for sections
        fn = FreeFile()
        If Not General1.FileExists(fname) Then
            Call OpenfileDialogue(cdlg, fname, UserCancel, "*.dat|*.dat|")

            If (fname = "") Or UserCancel Then
                lFileError = True
                Exit Sub
            End If
        End If
        FileOpen((fn), fname, OpenMode.Input)

        'make a temporary file to read data into
        fnTemp = General1.FindTempFilesdir()
        ' The temp directory string is joined directly, so it must end with a path separator.
        ' The fixed name means every run uses the same file.
        fnTemp = fnTemp & "tempsects"
        fnWrite = FreeFile()
        FileOpen((fnWrite), fnTemp, OpenMode.Output)

        tmp = 0
        Do
            'loop through file 1 and select sections of interest
            s = LineInput(fn)
            If Left(s, 1) = "*" Or Len(s) = 0 Then
                'blank line or remark, do nothing
            Else
                'pick of the first 16 characters of the data line
                p = New cSectionProperties()
                p.ID = Mid(s, 1, 16)
                ' This is a substring test. Only ID has been set on this fresh object, so the
                ' match depends on what SectionType yields from the raw 16-character name.
                If InStr(shapestring, CStr(p.SectionType)) > 0 Then
                    tmp = tmp + 1
                    PrintLine((fnWrite), s)
                End If
            End If
            If EOF(fn) Then Exit Do
        Loop
        'close the files
        FileClose((fn))
        FileClose((fnWrite))
        ' With no match the arrays keep the previous file's contents.
        If tmp = 0 Then
            'no matching shapes
            lFileError = True
        Else
            'resize arrays and reopen the temp file
            ReDim mSectionIDArray(tmp - 1)
            ReDim mData(tmp - 1, 14)
            ' mcSections is rebuilt from these arrays once the temp file has been read.
            FileOpen((fnWrite), fnTemp, OpenMode.Input)
            i = 0
            Do
                'loop through temp file and read data
                s = LineInput(fnWrite)
                If Left(s, 1) = "*" Or Len(s) = 0 Then
                    'blank line or remark, do nothing
                Else
                    ' Unlike Read_Input_File the name is not trimmed, so padded names keep
                    ' their trailing spaces.
                    mSectionIDArray(i) = Mid(s, 1, 16)                  'section name
                    mData(i, 2) = Val(Mid(s, 17, 6))          'section depth
                    mData(i, 3) = Val(Mid(s, 23, 6))          'breadth
                    mData(i, 4) = Val(Mid(s, 29, 5))          'thickness of flanges
                    mData(i, 5) = Val(Mid(s, 34, 5))          'thickness of the web
                    mData(i, 6) = Val(Mid(s, 39, 5))          'radius at the root
                    mData(i, 7) = Val(Mid(s, 44, 7)) * 1000000.0    'Ixx
                    mData(i, 8) = Val(Mid(s, 51, 7)) * 1000000.0    'Iyy
                    mData(i, 9) = Val(Mid(s, 58, 6)) * 1000         'Sxx
                    mData(i, 10) = Val(Mid(s, 64, 6)) * 1000        'Syy
                    mData(i, 11) = Val(Mid(s, 70, 6)) * 1000        'j
                    mData(i, 12) = Val(Mid(s, 76, 7))               'area
                    mData(i, 13) = Val(Mid(s, 83, 7)) * 1000000000  'warping constant
                    mData(i, 14) = Val(Mid(s, 90, 7))              'ysc for C shapes

                    i = i + 1
                End If
                If EOF(fnWrite) Then Exit Do
            Loop

            i = i - 1
            'close the files
            FileClose((fnWrite))

            'now populate the collection with properties
            GenerateCollection()
        End If
        ' Runs on both branches, and both handles are already closed by this point.
        Kill(fnTemp)
    End Sub

    Public Sub LoadSectionsListbox(ByRef lstBox As ListBox)
        'transfer each row of the active grid to the listbox
        Dim i As Integer

        lstBox.Items.Clear()
        With lstBox
            ' UBound throws if no file has been read; an empty array adds no items.
            For i = 0 To UBound(mSectionIDArray)
                .Items.Insert(i, mSectionIDArray(i))
            Next i
        End With
    End Sub
    Public Sub LoadSectionsCombobox(ByRef cboBox As ComboBox)
        'transfer each row of the active grid to the combobox
        Dim i As Integer

        cboBox.Items.Clear()

        With cboBox
            For i = 0 To UBound(mSectionIDArray)
                .Items.Insert(i, mSectionIDArray(i))

            Next i
        End With
    End Sub
    Public Sub LoadSectionFiles(ByRef cbo As ComboBox)
        'loads a combo box with the data files available to the program ..
        'call LVP on startup to look at a directory map of files available
        cbo.Items.Add("British")
        cbo.Items.Add("Tubulars (Nordic)")
        cbo.Items.Add("European")
        cbo.Items.Add("American")
        cbo.Items.Add("Australian")
        cbo.Items.Add("Japanese")
        cbo.Items.Add("Your data file")
    End Sub
    Public Sub CalculateSectionProps(ByRef s As cSectionProperties, ByRef StandardSectionIndex As Int16, Optional ByRef sID As String = "")

        'iterates through a list of sections, this version generates props from known empirical parameters
        'other versions will read manufacturers section files

        Dim i As Integer
        i = StandardSectionIndex

        'A structure so that all section files can have a standard entry (there can be 100s)
        s.ID = mSectionIDArray(StandardSectionIndex) & " " & sID
        s.UserDescription = mSectionIDArray(StandardSectionIndex)

        Select Case s.Shape
            Case "I", "[]", "["
                If s.Shape = "[]" Then
                    ' For "[]", a zero in column 5 is replaced by column 4, so a tube listed
                    ' with one wall thickness gets it on flanges and webs alike. This writes
                    ' back into mData, so the change stays for later calls.
                    If mData(i, 5) = 0 Then ' No Inner Radius Given - Square Tubing (set equal to mData(i,4) )
                        mData(i, 5) = mData(i, 4)
                    End If
                End If
                ' By the argument order used in ReturnFlangedSection, column 3 fills both
                ' flange breadths, column 5 both flange thicknesses and column 4 the web
                ' thickness. The USR case below uses the same mapping.
                s.SetDimensionsByShape(s.Shape, mData(i, 2), mData(i, 3), mData(i, 5), mData(i, 3), mData(i, 5), mData(i, 4))
                s.radius = mData(i, 6)
                ' Val gives 0 for a blank field, so each "> 0" test keeps the value from
                ' SetDimensionsByShape unless the file supplies one.
                If mData(i, 7) > 0 Then
                    s.Imajor = mData(i, 7)
                End If
                s.Zmajor = s.Imajor / (0.5 * s.Depth)
                If mData(i, 8) > 0 Then
                    s.Iminor = mData(i, 8)
                End If
                If s.Shape = "[" Then
                    If mData(i, 14) > 0 Then
                        'Shape has a flange offset - different Sxx ie flexural strength
                        s.rsc_y = mData(i, 14)
                    Else
                        s.rsc_y = s.ybar 'Assume Shear Center is at Centriod
                    End If
                    ' The extreme fibre is the flange tip farther from ybar. For example,
                    ' breadth 90 and ybar 25 divide Iminor by 65.
                    s.Zminor = s.Iminor / Math.Max(s.ybar, s.Bflange - s.ybar)
                Else
                    s.Zminor = s.Iminor / (0.5 * s.Bflange1)
                End If


                If mData(i, 9) > 0 Then
                    s.Smajor = mData(i, 9)
                End If
                If mData(i, 10) > 0 Then
                    s.Sminor = mData(i, 10)
                End If
                If mData(i, 11) > 0 Then
                    s.Jtorsion = mData(i, 11)
                End If
                If mData(i, 12) > 0 Then
                    s.Area = mData(i, 12)
                End If
                If mData(i, 13) > 0 Then
                    s.Iwarping = mData(i, 13)
                End If
                ' Must come after the Area override. An Area of zero gives Infinity or NaN
                ' here rather than an error.
                s.rxx = Math.Sqrt(s.Ixx / s.Area)
                s.ryy = Math.Sqrt(s.Iyy / s.Area)
            ' For "O", column 3 is the wall thickness, and no column after 3 is read.
            Case "O"
                s.SetDimensionsByShape(s.Shape, mData(i, 2), 0, 0, 0, 0, mData(i, 3))
                s.Depth = mData(i, 2)
                s.tweb = mData(i, 3)
            ' USR values are copied without the "> 0" tests, so blank fields become zero.
            Case "USR"
                s.Depth = mData(i, 2)
                s.Bflange = mData(i, 3)
                s.tweb = mData(i, 4)
                s.Tflange = mData(i, 5)
                s.radius = mData(i, 6)

                'parallel flange case
                'not sure if iyy already defined or included in this file...
                s.Ixx = mData(i, 7)
                s.Iyy = mData(i, 8)
                s.Sxx = mData(i, 9)
                s.Syy = mData(i, 10)
                s.Jtorsion = mData(i, 11)
                s.Area = mData(i, 12)
                s.Iwarping = mData(i, 13)
            Case Else
                ' End stops the whole application after the message, so any shape not listed
                ' above is fatal.
                MsgBox("Fall through in CalculateSectionProps")
                End
        End Select

        s.Units = "mm"
        s.WebStiffenerCentres = 0

    End Sub
    Public Function ReturnSectionProperties(ByRef s As cSectionProperties) As String
        'returns a HTML report of the section shape data
        Dim sect_prop As String = "The program initially calculates all properties assuming parallel flanges and no corner radii. "
        sect_prop = sect_prop & "However the properties of sections in the screen lists are read from (manufacturers) data files "
        sect_prop = sect_prop & "and where property data are available in the data file the initially calculated properties are overwritten. " & vbCrLf
        sect_prop = sect_prop & vbCrLf
        'display properties depending upon section type
        sect_prop = sect_prop & "Description  " & s.UserDescription & vbCrLf
        sect_prop = sect_prop & "Shape        " & s.Shape & vbCrLf
        sect_prop = sect_prop & "Fabricated?  " & s.Fabricated & vbCrLf & vbCrLf

        sect_prop = sect_prop & "Dimensions  " & s.Units & vbCrLf

        Select Case s.Shape
            Case "I", "[", "[]"
                sect_prop = sect_prop & ReturnFlangedSection(s)
            Case "O"
                sect_prop = sect_prop & ReturnCHSSection(s)
            Case Else
                ' Only this message is returned and the header built above is dropped. USR
                ' sections reach this branch.
                Return "No section shape"
        End Select
        Return sect_prop

    End Function
    Private Function ReturnFlangedSection(ByRef s As cSectionProperties) As String
        ' s_temp is built from the dimensions of s only, so its "calc." values leave out file
        ' overrides, while "used" values come from s.
        Dim s_temp As New cSectionProperties 'record something here for graphic
        Dim sect_flange As String = ""
        Call s_temp.SetDimensionsByShape(s.Shape, s.Depth, s.Bflange1, s.Tflange1, s.Bflange2, s.Tflange2, s.tweb)
        sect_flange = sect_flange & "Depth    = " & Format(s.Depth, "0.000") & vbCrLf
        sect_flange = sect_flange & "Breadth  = " & Format(s.Bflange, "0.000") & vbCrLf
        sect_flange = sect_flange & "Flange T = " & Format(s.Tflange, "0.000") & vbCrLf
        sect_flange = sect_flange & "Web    t = " & Format(s.tweb, "0.000") & vbCrLf
        sect_flange = sect_flange & "Radius   = " & Format(s.radius, "0.000") & vbCrLf

        'derived properties
        sect_flange = sect_flange & vbCrLf
        sect_flange = sect_flange & "Derived properties" & vbCrLf
        sect_flange = sect_flange & "Area calculated = " & Format(s_temp.Area, "#,##0.000") & "   Area used  = " & Format(s.Area, "#,##0.000") & vbCrLf & vbCrLf
        sect_flange = sect_flange & "Major axis" & vbCrLf
        sect_flange = sect_flange & "I calc.  = " & Format(s_temp.Imajor, "#,##0.000") & "    I used  = " & Format(s.Imajor, "#,##0.000") & vbCrLf
        sect_flange = sect_flange & "Radius of gyration used = " & Format(s.rmajor, "#,##0.000") & vbCrLf
        sect_flange = sect_flange & "Elastic modulus" & vbCrLf
        sect_flange = sect_flange & "Calc.  Top  = " & Format(s.ZmajorTop, "#,##0.000") & "    Bottom = " & Format(s.ZmajorBot, "#,##0.000") & vbCrLf
        sect_flange = sect_flange & "Used   = " & Format(s.Zmajor, "#,##0.000") & vbCrLf
        sect_flange = sect_flange & "Plastic modulus" & vbCrLf
        sect_flange = sect_flange & "Calc.  = " & Format(s_temp.Smajor, "#,##0.000") & "     Used  = " & Format(s.Smajor, "#,##0.000") & vbCrLf
        sect_flange = sect_flange & vbCrLf
        sect_flange = sect_flange & "Minor axis" & vbCrLf
        sect_flange = sect_flange & "I calc.  = " & Format(s_temp.Iminor, "0.000") & "    I used  = " & Format(s.Iminor, "0.000") & vbCrLf
        sect_flange = sect_flange & "radius of gyration used = " & Format(s.rminor, "#,##0.000") & vbCrLf
        sect_flange = sect_flange & "Elastic modulus " & vbCrLf
        sect_flange = sect_flange & "Calc.  Left   = " & Format(s_temp.ZminorLeft, "#,##0.000") & "    right = " & Format(s_temp.ZminorRight, "#,##0.000") & vbCrLf
        sect_flange = sect_flange & "Used   = " & Format(s.Zminor, "#,##0.000") & vbCrLf
        sect_flange = sect_flange & "Plastic modulus " & vbCrLf
        sect_flange = sect_flange & "Calc.  = " & Format(s_temp.Sminor, "#,##0.000") & "    Used =" & Format(s.Sminor, "#,##0.000") & vbCrLf
        If s.Shape = "[" Then
            sect_flange = sect_flange & "shear centre from geometric centre   = " & Format(s.ShearCentreChannelMajor, "#,##0.000") & vbCrLf
        End If

        sect_flange = sect_flange & vbCrLf
        sect_flange = sect_flange & "Other properties" & vbCrLf
        sect_flange = sect_flange & "Torsion const.   = " & Format(s.Jtorsion, "0.000E+00") & vbCrLf
        sect_flange = sect_flange & "Warping const.   = " & Format(s.Iwarping, "0.000E+00") & vbCrLf


        ReturnFlangedSection = sect_flange
    End Function
    Private Function ReturnCHSSection(ByRef s As cSectionProperties) As String
        Dim sect_pipe As String = ""

        sect_pipe = sect_pipe & "Diameter    = " & Format(s.Depth, "0.000") & vbCrLf
        sect_pipe = sect_pipe & "Thickness  = " & Format(s.tweb, "0.000") & vbCrLf
        ' A tweb of zero gives Infinity here rather than an error.
        sect_pipe = sect_pipe & "D/t    = " & Format(s.Depth / s.tweb, "0.000") & vbCrLf

        'derived properties
        sect_pipe = sect_pipe & vbCrLf
        sect_pipe = sect_pipe & "Derived properties" & vbCrLf
        sect_pipe = sect_pipe & "Area   = " & Format(s.Area, "#,##0.000") & vbCrLf
        sect_pipe = sect_pipe & "I   = " & Format(s.Imajor, "#,##0.000") & vbCrLf
        sect_pipe = sect_pipe & "radius of gyration = " & Format(s.rmajor, "#,##0.000") & vbCrLf
        sect_pipe = sect_pipe & "Elastic modulus   = " & Format(s.Zmajor, "#,##0.000") & vbCrLf
        sect_pipe = sect_pipe & "Plastic modulus   = " & Format(s.Smajor, "#,##0.000") & vbCrLf
        sect_pipe = sect_pipe & vbCrLf
        sect_pipe = sect_pipe & "Other properties" & vbCrLf
        sect_pipe = sect_pipe & "Torsion const.   = " & Format(s.Jtorsion, "0.000E+#") & vbCrLf
        sect_pipe = sect_pipe & "Warping const.   = " & Format(s.Iwarping, "0.000E+#") & vbCrLf

        ReturnCHSSection = sect_pipe
    End Function
    Public Sub OpenfileDialogue(ByRef c As OpenFileDialog, ByRef fname As String, ByRef UserCancelled As Boolean, Optional ByRef FilterString As String = "")

        'starts the open file dialogue, sets the directory to that of the executing file
        With c
            ' The title uses the incoming fname before it is cleared. Clearing it means a
            ' cancel leaves fname empty.
            .Title = "Select section data file, " & fname
            fname = ""
            .Filter = "Data files (*.dat)|*.dat"
            .Filter = "All files (*.*)|*.*|Data files (*.dat)|*.dat"
            ' FilterIndex is 1-based, so the "All files" entry is preselected.
            .FilterIndex = 1

            If .ShowDialog = DialogResult.OK Then
                fname = .FileName
            Else
                ' UserCancelled is only set True here, so callers must start it as False.
                UserCancelled = True
            End If
        End With

    End Sub
    Public Function SectionsListBoxSelected(ByVal cboText As String, dlgOpen As OpenFileDialog) As String
        'Populate the span list box when it receives focus - adds items depending upon the beam selected from the
        'dropdown list above it
        SectionsListBoxSelected = ""
        Dim UserCancel As Boolean = False
        Dim sCustom As String = ""
        Select Case cboText
            Case "British"
                ' Bare file names resolve against the current directory. Only "Your data file"
                ' returns a full path, and a cancel or unknown text returns "".
                SectionsListBoxSelected = "Sect_UK.dat"
            Case "Tubulars (Nordic)"
                SectionsListBoxSelected = "Sect_nor.dat"
            Case "European"
                SectionsListBoxSelected = "Sect_EU.dat"
            Case "American"
                SectionsListBoxSelected = "Sect_US.dat"
            Case "Australian"
                SectionsListBoxSelected = "Sect_NZ.dat"
            Case "Japanese"
                SectionsListBoxSelected = "Sect_JIS.dat"
            Case "Your data file"
                Call OpenfileDialogue(dlgOpen, sCustom, UserCancel)
                If Not UserCancel Then
                    SectionsListBoxSelected = sCustom
                End If
                'So the LVP dir does not freeze up
                ChDir(My.Application.Info.DirectoryPath)
            Case Else
        End Select

    End Function

End Module
