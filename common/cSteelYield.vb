Option Strict Off
Option Explicit On

Imports System.Windows.Forms

''' <summary>
''' Steel yield strength by material code, grade and nominal thickness, and the lists of codes
''' and grades the programs offer. Thickness is in mm. Fy comes back in N/mm2 (OutputUnits "UK")
''' or ksi ("US"); it is 0 where the grade is unknown or the thickness is beyond its table.
''' </summary>
Public Class cSteelYield

    Private mOutputUnits As String = "UK"
    Private mGrade As String = ""
    Private mThickness As Double

    ' Each table row: grade, then pairs of (thickness upper limit mm, Fy N/mm2), ascending.

    ' ASTM grades (AISC), specified minimum yield, with the product thickness limits of each
    ' standard. The N/mm2 values are the SI values of the standards.
    Private Shared ReadOnly AISC_Table As Object() = { _
        New Object() {"A36", 203.2, 250.0, 1.0E+30, 220.0}, _
        New Object() {"A53 Gr B", 1.0E+30, 240.0}, _
        New Object() {"A500 Gr B", 1.0E+30, 290.0}, _
        New Object() {"A500 Gr C", 1.0E+30, 315.0}, _
        New Object() {"A572 Gr 42", 152.4, 290.0}, _
        New Object() {"A572 Gr 50", 101.6, 345.0}, _
        New Object() {"A572 Gr 55", 50.8, 380.0}, _
        New Object() {"A572 Gr 60", 31.75, 415.0}, _
        New Object() {"A572 Gr 65", 31.75, 450.0}, _
        New Object() {"A588", 101.6, 345.0, 127.0, 315.0, 203.2, 290.0}, _
        New Object() {"A992", 1.0E+30, 345.0}}

    ' ksi values of the same ASTM rows, used when OutputUnits is "US".
    Private Shared ReadOnly AISC_ksi As Object() = { _
        New Object() {"A36", 203.2, 36.0, 1.0E+30, 32.0}, _
        New Object() {"A53 Gr B", 1.0E+30, 35.0}, _
        New Object() {"A500 Gr B", 1.0E+30, 42.0}, _
        New Object() {"A500 Gr C", 1.0E+30, 46.0}, _
        New Object() {"A572 Gr 42", 152.4, 42.0}, _
        New Object() {"A572 Gr 50", 101.6, 50.0}, _
        New Object() {"A572 Gr 55", 50.8, 55.0}, _
        New Object() {"A572 Gr 60", 31.75, 60.0}, _
        New Object() {"A572 Gr 65", 31.75, 65.0}, _
        New Object() {"A588", 101.6, 50.0, 127.0, 46.0, 203.2, 42.0}, _
        New Object() {"A992", 1.0E+30, 50.0}}

    ' EN 10025-2 Table 7, minimum yield strength ReH by nominal thickness.
    Private Shared ReadOnly EN10025_Table As Object() = { _
        New Object() {"S235", 16.0, 235.0, 40.0, 225.0, 100.0, 215.0, 150.0, 195.0, 200.0, 185.0, 250.0, 175.0, 400.0, 165.0}, _
        New Object() {"S275", 16.0, 275.0, 40.0, 265.0, 63.0, 255.0, 80.0, 245.0, 100.0, 235.0, 150.0, 225.0, 200.0, 215.0, 250.0, 205.0, 400.0, 195.0}, _
        New Object() {"S355", 16.0, 355.0, 40.0, 345.0, 63.0, 335.0, 80.0, 325.0, 100.0, 315.0, 150.0, 295.0, 200.0, 285.0, 250.0, 275.0, 400.0, 265.0}, _
        New Object() {"S450", 16.0, 450.0, 40.0, 430.0, 63.0, 410.0, 80.0, 390.0, 100.0, 380.0, 150.0, 380.0}}

    ' BS 5950-1:2000 Table 9, design strength py by thickness.
    Private Shared ReadOnly BS5950_Table As Object() = { _
        New Object() {"S275", 16.0, 275.0, 40.0, 265.0, 63.0, 255.0, 80.0, 245.0, 100.0, 235.0, 150.0, 225.0}, _
        New Object() {"S355", 16.0, 355.0, 40.0, 345.0, 63.0, 335.0, 80.0, 325.0, 100.0, 315.0, 150.0, 295.0}, _
        New Object() {"S460", 16.0, 460.0, 40.0, 440.0, 63.0, 430.0, 80.0, 410.0, 100.0, 400.0}}

    ' Offshore structural steels as NORSOK M-120 specifies them (EN 10225 grades), minimum
    ' yield strength by thickness.
    Private Shared ReadOnly Norsok_Table As Object() = { _
        New Object() {"S355", 16.0, 355.0, 25.0, 355.0, 40.0, 345.0, 63.0, 335.0, 100.0, 325.0, 150.0, 320.0}, _
        New Object() {"S420", 16.0, 420.0, 25.0, 420.0, 40.0, 400.0, 63.0, 390.0, 100.0, 380.0}, _
        New Object() {"S460", 16.0, 460.0, 25.0, 460.0, 40.0, 440.0, 63.0, 430.0, 100.0, 420.0}}

    ' BS 4360 weldable structural steel grades (listed only).
    Private Shared ReadOnly BS4360_Grades As String() = {"43", "50", "55"}

    ' BS 4360 minimum yield strength of the same grades by thickness.
    Private Shared ReadOnly BS4360_Table As Object() = { _
        New Object() {"43", 16.0, 275.0, 40.0, 265.0, 63.0, 255.0, 100.0, 245.0}, _
        New Object() {"50", 16.0, 355.0, 40.0, 345.0, 63.0, 340.0, 100.0, 325.0}, _
        New Object() {"55", 16.0, 450.0, 25.0, 430.0, 40.0, 415.0, 63.0, 400.0}}

    ''' <summary>"UK" for N/mm2 (the default) or "US" for ksi.</summary>
    Public Property OutputUnits() As String
        Get
            Return mOutputUnits
        End Get
        Set(ByVal value As String)
            mOutputUnits = UCase(value)
        End Set
    End Property

    Public Property Grade() As String
        Get
            Return mGrade
        End Get
        Set(ByVal value As String)
            mGrade = value
        End Set
    End Property

    ''' <summary>Nominal thickness of the governing element, mm.</summary>
    Public Property thickness() As Double
        Get
            Return mThickness
        End Get
        Set(ByVal value As Double)
            mThickness = value
        End Set
    End Property

    ''' <summary>
    ''' Fy for Grade and thickness under a material code: "AISC", "EN10025", "BS5950_2000" or
    ''' "NORSOK" or "BS4360". 0 when the grade is not in that code's table or the thickness is beyond it.
    ''' </summary>
    Public Function FyByMaterialCode(ByVal materialCode As String) As Double
        Dim fy As Double
        Select Case UCase(materialCode)
            Case "AISC"
                If mOutputUnits = "US" Then Return LookUp(AISC_ksi, mGrade, mThickness)
                Return LookUp(AISC_Table, mGrade, mThickness)
            Case "EN10025"
                fy = LookUp(EN10025_Table, mGrade, mThickness)
            Case "BS5950_2000"
                fy = LookUp(BS5950_Table, mGrade, mThickness)
            Case "NORSOK"
                fy = LookUp(Norsok_Table, mGrade, mThickness)
            Case "BS4360"
                fy = LookUp(BS4360_Table, mGrade, mThickness)
            Case Else
                Return 0
        End Select
        If mOutputUnits = "US" Then fy = fy / 6.894757
        Return fy
    End Function

    Private Shared Function LookUp(ByVal table As Object(), ByVal grade As String, ByVal t As Double) As Double
        For Each row As Object() In table
            If String.Equals(CStr(row(0)), Trim(grade), StringComparison.OrdinalIgnoreCase) Then
                For i As Integer = 1 To row.Length - 1 Step 2
                    If t <= CDbl(row(i)) Then Return CDbl(row(i + 1))
                Next
                Return 0
            End If
        Next
        Return 0
    End Function

    ''' <summary>The material codes in the order 0 US (AISC), 1 EN 10025, 2 BS 5950 and, when asked, 3 NORSOK.</summary>
    Public Sub LoadListBoxSteelCodes(ByVal lst As ListBox, ByVal includeNorsok As Boolean)
        lst.Items.Clear()
        lst.Items.Add("AISC (ASTM)")
        lst.Items.Add("EN 10025")
        lst.Items.Add("BS 5950")
        If includeNorsok Then lst.Items.Add("NORSOK")
    End Sub

    Public Sub LoadListBoxAISC(ByVal lst As ListBox)
        LoadGrades(lst, AISC_Table)
    End Sub

    Public Sub LoadListBoxEN10025(ByVal lst As ListBox)
        LoadGrades(lst, EN10025_Table)
    End Sub

    Public Sub LoadListBoxBS5950_2000(ByVal lst As ListBox)
        LoadGrades(lst, BS5950_Table)
    End Sub

    Public Sub LoadListBoxNorsok(ByVal lst As ListBox)
        LoadGrades(lst, Norsok_Table)
    End Sub

    Public Sub LoadListBoxBS4360(ByVal lst As ListBox)
        lst.Items.Clear()
        For Each g As String In BS4360_Grades
            lst.Items.Add(g)
        Next
    End Sub

    Private Shared Sub LoadGrades(ByVal lst As ListBox, ByVal table As Object())
        lst.Items.Clear()
        For Each row As Object() In table
            lst.Items.Add(CStr(row(0)))
        Next
    End Sub

End Class
