' Stand-in for Microsoft Word's automation object, ProgId "Word.Application", which the programs reach
' late-bound through CreateObject("Word.Application"). Word can't be had here. Only the members the
' programs call are kept: Application.Visible, .Documents.Add, .Selection; Document.Close; Selection
' .TypeText, .TypeParagraph, .Font (Bold, Italic, Underline, Name, Size), .Paragraphs(n).TabStops
' (.ClearAll, .Add(Position)), .InsertBreak, .Paste, .PasteSpecial.
' Each document added is written as an RTF file in the user's documents folder (DocumentN.rtf), rewritten
' after every call so it is complete at any time; where it is written is said on the console.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace WordStandIn

    <ProgId("Word.Application")>
    Public Class Application
        Private mDocuments As New Documents(Me)

        Public Property Visible As Boolean

        Public ReadOnly Property Documents As Documents
            Get
                Return mDocuments
            End Get
        End Property

        ''' <summary>The insertion point of the active (last added) document.</summary>
        Public ReadOnly Property Selection As Selection
            Get
                If mDocuments.Active Is Nothing Then Throw New InvalidOperationException("This command is not available because no document is open.")
                Return mDocuments.Active.Selection
            End Get
        End Property
    End Class

    Public Class Documents
        Private ReadOnly mApp As Application
        Friend Active As Document

        Friend Sub New(ByVal app As Application)
            mApp = app
        End Sub

        ''' <summary>A new document. The template (Word's .dot) is not read: no template can be had here.</summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Document
            Active = New Document(NewFileName())
            Console.WriteLine("Word stand-in: the document is written to " & Active.FullName)
            Return Active
        End Function

        Private Shared Function NewFileName() As String
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            If folder = "" Then folder = Path.GetTempPath()
            Directory.CreateDirectory(folder)
            Dim n As Integer = 1
            Do While File.Exists(Path.Combine(folder, "Document" & n & ".rtf"))
                n += 1
            Loop
            Return Path.Combine(folder, "Document" & n & ".rtf")
        End Function
    End Class

    Public Class Document
        Private ReadOnly mBody As New StringBuilder
        Private ReadOnly mFonts As New List(Of String) From {"Times New Roman"}
        Private mClosed As Boolean
        Friend ReadOnly FullName As String
        Friend ReadOnly Selection As Selection

        Friend Sub New(ByVal fileName As String)
            FullName = fileName
            Selection = New Selection(Me)
            Save()
        End Sub

        ''' <summary>Closes the document; the file keeps what was typed.</summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            Save()
            mClosed = True
        End Sub

        Friend Function FontIndex(ByVal name As String) As Integer
            Dim i As Integer = mFonts.FindIndex(Function(f) String.Equals(f, name, StringComparison.OrdinalIgnoreCase))
            If i >= 0 Then Return i
            mFonts.Add(name)
            Return mFonts.Count - 1
        End Function

        Friend Sub Append(ByVal rtf As String)
            If mClosed Then Throw New InvalidOperationException("The document has been closed.")
            mBody.Append(rtf)
            Save()
        End Sub

        Private Sub Save()
            Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl")
            For i As Integer = 0 To mFonts.Count - 1
                sb.Append("{\f" & i & " " & mFonts(i) & ";}")
            Next
            sb.Append("}" & vbCrLf).Append(mBody.ToString()).Append("}")
            File.WriteAllText(FullName, sb.ToString(), Encoding.ASCII)
        End Sub
    End Class

    Public Class Selection
        Private ReadOnly mDoc As Document
        Private ReadOnly mFont As Font

        Friend Sub New(ByVal doc As Document)
            mDoc = doc
            mFont = New Font(Me)
        End Sub

        Public ReadOnly Property Font As Font
            Get
                Return mFont
            End Get
        End Property

        ''' <summary>The paragraphs of the selection; with an index, that one paragraph (both carry its tab stops).</summary>
        Public ReadOnly Property Paragraphs(Optional ByVal Index As Integer = 1) As Paragraphs
            Get
                Return New Paragraphs(Me)
            End Get
        End Property

        ''' <summary>Types the text at the insertion point in the current font; vbCr/vbLf/vbCrLf start a new paragraph.</summary>
        Public Sub TypeText(ByVal Text As String)
            Dim sb As New StringBuilder
            Dim s As String = If(Text, "").Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
            For Each c As Char In s
                Select Case c
                    Case ControlChars.Cr : sb.Append("\par" & vbCrLf)
                    Case ControlChars.Tab : sb.Append("\tab ")
                    Case "\"c, "{"c, "}"c : sb.Append("\" & c)
                    Case Else
                        If AscW(c) > 127 Then sb.Append("\u" & AscW(c).ToString() & "?") Else sb.Append(c)
                End Select
            Next
            If sb.Length > 0 Then mDoc.Append("{" & mFont.Rtf() & " " & sb.ToString() & "}")
        End Sub

        Public Sub TypeParagraph()
            TypeText(vbCr)
        End Sub

        ''' <summary>Type 7 is a page break; any other type a line break.</summary>
        Public Sub InsertBreak(Optional ByVal [Type] As Integer = 7)
            mDoc.Append(If([Type] = 7, "\page" & vbCrLf, "\line" & vbCrLf))
        End Sub

        ''' <summary>Pastes the clipboard's text, or a note where a picture was pasted (pictures aren't kept).</summary>
        Public Sub Paste()
            Dim text As String = Nothing
            Try
                If System.Windows.Forms.Clipboard.ContainsText() Then text = System.Windows.Forms.Clipboard.GetText()
            Catch
            End Try
            TypeText(If(text, "[picture]"))
        End Sub

        Public Sub PasteSpecial()
            Paste()
        End Sub

        ''' <summary>Tab stops are RTF paragraph properties: they hold for the paragraphs typed after.</summary>
        Friend Sub ClearTabs()
            mDoc.Append("\pard" & vbCrLf)
        End Sub

        Friend Sub AddTab(ByVal points As Single)
            mDoc.Append("\tx" & CInt(points * 20) & " ")
        End Sub

        Friend ReadOnly Property Document As Document
            Get
                Return mDoc
            End Get
        End Property
    End Class

    Public Class Font
        Private ReadOnly mSel As Selection
        Public Property Bold As Boolean
        Public Property Italic As Boolean
        Public Property Underline As Boolean
        Public Property Name As String = "Times New Roman"
        Public Property Size As Single = 12

        Friend Sub New(ByVal sel As Selection)
            mSel = sel
        End Sub

        Friend Function Rtf() As String
            Return "\f" & mSel.Document.FontIndex(Name) & "\fs" & CInt(Size * 2) &
                If(Bold, "\b", "\b0") & If(Italic, "\i", "\i0") & If(Underline, "\ul", "\ul0")
        End Function
    End Class

    Public Class Paragraphs
        Private ReadOnly mTabStops As TabStops

        Friend Sub New(ByVal sel As Selection)
            mTabStops = New TabStops(sel)
        End Sub

        Public ReadOnly Property TabStops As TabStops
            Get
                Return mTabStops
            End Get
        End Property
    End Class

    Public Class TabStops
        Private ReadOnly mSel As Selection

        Friend Sub New(ByVal sel As Selection)
            mSel = sel
        End Sub

        Public Sub ClearAll()
            mSel.ClearTabs()
        End Sub

        ''' <summary>A tab stop at Position points from the left margin.</summary>
        Public Sub Add(ByVal Position As Single)
            mSel.AddTab(Position)
        End Sub
    End Class
End Namespace
