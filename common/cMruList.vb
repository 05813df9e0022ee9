Imports System.Windows.Forms

''' <summary>
''' The recent-files list of a program: at most MaxEntries files, newest first, kept with
''' SaveSetting under appKey/section and shown as the last items of the given File menu.
''' Clicking an item raises OpenFile.
''' </summary>
Public Class cMruList
    Private ReadOnly mAppKey As String
    Private ReadOnly mSection As String
    Private ReadOnly mMenu As ToolStripMenuItem
    Private ReadOnly mMaxEntries As Integer
    Private ReadOnly mFiles As New List(Of String)
    Private ReadOnly mItems As New List(Of ToolStripItem)

    Public Event OpenFile(ByVal file_name As String)

    Public Sub New(ByVal appKey As String, ByVal section As String, ByVal menu As ToolStripMenuItem, ByVal maxEntries As Integer)
        mAppKey = appKey
        mSection = section
        mMenu = menu
        mMaxEntries = maxEntries
        For i As Integer = 1 To mMaxEntries
            Dim f As String = GetSetting(mAppKey, mSection, "FileName" & i, "")
            If f <> "" Then mFiles.Add(f)
        Next
        ShowFiles()
    End Sub

    ''' <summary>Puts a file at the top of the list, dropping the oldest past the maximum.</summary>
    Public Sub Add(ByVal fileName As String)
        mFiles.RemoveAll(Function(f) String.Equals(f, fileName, StringComparison.OrdinalIgnoreCase))
        mFiles.Insert(0, fileName)
        If mFiles.Count > mMaxEntries Then mFiles.RemoveRange(mMaxEntries, mFiles.Count - mMaxEntries)
        For i As Integer = 1 To mMaxEntries
            SaveSetting(mAppKey, mSection, "FileName" & i, If(i <= mFiles.Count, mFiles(i - 1), ""))
        Next
        ShowFiles()
    End Sub

    Private Sub ShowFiles()
        If mMenu Is Nothing Then Exit Sub
        For Each item As ToolStripItem In mItems
            mMenu.DropDownItems.Remove(item)
        Next
        mItems.Clear()
        For i As Integer = 0 To mFiles.Count - 1
            Dim item As New ToolStripMenuItem("&" & (i + 1) & " " & mFiles(i))
            item.Tag = mFiles(i)
            AddHandler item.Click, AddressOf Item_Click
            mItems.Add(item)
            ' At the end of the menu, under its "recent files" heading.
            mMenu.DropDownItems.Add(item)
        Next
    End Sub

    Private Sub Item_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent OpenFile(CStr(CType(sender, ToolStripItem).Tag))
    End Sub
End Class
