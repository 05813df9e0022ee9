Imports System.Reflection
Imports VibMachineFounds

''' <summary>A frmMain behind the licence check, loaded, with inputs typed into its tables and boxes.</summary>
Module Helpers
    Public Function NewMain() As frmMain
        Dim f As New frmMain
        CallPrivate(f, "frmMain_Load", f, EventArgs.Empty)
        Return f
    End Function

    Public Sub AddRow(ByVal f As frmMain, ByVal grid As String, ParamArray cells() As Object)
        CType(Member(f, grid), DataGridView).Rows.Add(cells)
    End Sub

    Public Sub Type(ByVal f As frmMain, ByVal box As String, ByVal text As String)
        CType(Member(f, box), Control).Text = text
    End Sub

    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

    ''' <summary>Prints report index on bitmap pages through Print_Output; the number of pages, or -1 when it does not end within 30.</summary>
    Public Function PrintPages(ByVal f As frmMain, ByVal index As Short) As Integer
        AnswerCalcSheetData(GetType(General1))
        SetField(f, "mPrintReportIndex", index)
        SetField(f, "mPageNumber", 0S)
        SetField(f, "mPageCount", 0S)
        SetField(f, "mPrintLine", 0)
        For n As Integer = 1 To 30
            Using bmp As New Bitmap(827, 1169)
                Dim e = BitmapPage(bmp)
                CallPrivate(f, "Print_Output", f, e)
                If Not e.HasMorePages Then Return n
            End Using
        Next
        Return -1
    End Function

    ''' <summary>A concrete block 4 x 4 x 1 m (38.4 t) with its centre at the origin.</summary>
    Public Function Block(ByVal f As frmMain) As frmMain
        AddRow(f, "gridMass", "Block", "F", "38.4", "L", "4", "4", "1", "0", "0", "0")
        Return f
    End Function
End Module
