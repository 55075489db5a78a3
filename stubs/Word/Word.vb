' Stand-in for Microsoft.Office.Interop.Word, the automation library of a word processor that
' is not present here. It treats a document as plain text: Documents.Open reads the file as text,
' Find looks for text, setting a Range's Text replaces that part, and SaveAs writes the text to
' the path given, whatever the format asked for. So a letter is written from its template.
'
' Bookmarks, plain-text convention: a bookmark named Name is the span written
'     {#Name}content{/Name}
' in the file. Its Range.Text reads the content; setting it replaces the whole span, markers
' included, so (as with a real bookmark whose text is replaced) the bookmark is gone afterwards.
' A name is made of letters, digits and underscores.

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word

    Public Enum WdSaveFormat
        wdFormatDocument = 0
        wdFormatText = 2
        wdFormatRTF = 6
    End Enum

    ''' <summary>The word processor: holds the open documents; nothing is shown.</summary>
    Public Class Application
        Private ReadOnly _documents As New Documents()
        Private _visible As Boolean

        Public ReadOnly Property Documents() As Documents
            Get
                Return _documents
            End Get
        End Property

        Public Property Visible() As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
            End Set
        End Property

        ''' <summary>Closes every open document without saving.</summary>
        Public Sub Quit()
            _documents.CloseAll()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Documents
        Private ReadOnly _open As New List(Of Document)

        ''' <summary>Reads the file as text. A missing file throws FileNotFoundException.</summary>
        Public Function Open(ByVal FileName As Object, Optional ByVal [ReadOnly] As Object = Nothing, _
                             Optional ByVal AddToRecentFiles As Object = Nothing, _
                             Optional ByVal Visible As Object = Nothing) As Document
            Dim doc As New Document()
            doc.Load(CStr(FileName), [ReadOnly] IsNot Nothing AndAlso CBool([ReadOnly]))
            doc.Owner = Me
            _open.Add(doc)
            Return doc
        End Function

        Friend Sub Remove(ByVal doc As Document)
            _open.Remove(doc)
        End Sub

        Friend Sub CloseAll()
            For Each doc As Document In _open.ToArray()
                doc.Close(False)
            Next
        End Sub
    End Class

    ''' <summary>A document: its text, the file it came from, and whether it has unsaved changes.</summary>
    Public Class Document
        Private _text As String = String.Empty
        Private _path As String = String.Empty
        Private _encoding As Encoding = New UTF8Encoding(False)
        Private _readOnly As Boolean
        Private _changed As Boolean

        Friend Owner As Documents

        Friend Sub Load(ByVal fileName As String, ByVal openReadOnly As Boolean)
            Using reader As New StreamReader(fileName, _encoding, True)
                _text = reader.ReadToEnd()
                _encoding = reader.CurrentEncoding
            End Using
            _path = fileName
            _readOnly = openReadOnly
            _changed = False
        End Sub

        Friend Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                _changed = True
            End Set
        End Property

        ''' <summary>The whole text.</summary>
        Public ReadOnly Property Content() As Range
            Get
                Return New Range(Me, 0, _text.Length)
            End Get
        End Property

        ''' <summary>The bookmarks the text holds now (see the convention at the top of this file).</summary>
        Public ReadOnly Property Bookmarks() As Bookmarks
            Get
                Return New Bookmarks(Me)
            End Get
        End Property

        ''' <summary>Writes the text to FileName; later saves go there too. FileFormat is not used.</summary>
        Public Sub SaveAs(Optional ByVal FileName As Object = Nothing, Optional ByVal FileFormat As Object = Nothing)
            If FileName IsNot Nothing Then
                _path = CStr(FileName)
                _readOnly = False
            End If
            File.WriteAllText(_path, _text, _encoding)
            _changed = False
        End Sub

        ''' <summary>With SaveChanges True, unsaved changes are written to the document's file first.</summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) AndAlso _changed AndAlso Not _readOnly AndAlso _path.Length > 0 Then
                File.WriteAllText(_path, _text, _encoding)
                _changed = False
            End If
            If Owner IsNot Nothing Then Owner.Remove(Me)
            Owner = Nothing
        End Sub
    End Class

    ''' <summary>
    ''' A part of a document's text, from Start up to End. For a bookmark, the replaced span also
    ''' covers the markers around the content.
    ''' </summary>
    Public Class Range
        Private ReadOnly _document As Document
        Private _start As Integer
        Private _end As Integer
        Private _spanStart As Integer
        Private _spanEnd As Integer
        Private _find As Find

        Friend Sub New(ByVal document As Document, ByVal start As Integer, ByVal [end] As Integer)
            Me.New(document, start, [end], start, [end])
        End Sub

        Friend Sub New(ByVal document As Document, ByVal start As Integer, ByVal [end] As Integer, _
                       ByVal spanStart As Integer, ByVal spanEnd As Integer)
            _document = document
            _start = start
            _end = [end]
            _spanStart = spanStart
            _spanEnd = spanEnd
        End Sub

        ''' <summary>Reading gives the part's text; setting replaces it, and the range becomes the new text.</summary>
        Public Property Text() As String
            Get
                Return _document.Text.Substring(_start, _end - _start)
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = String.Empty
                Dim whole As String = _document.Text
                _document.Text = whole.Substring(0, _spanStart) & value & whole.Substring(_spanEnd)
                _start = _spanStart
                _end = _spanStart + value.Length
                _spanEnd = _end
            End Set
        End Property

        Public ReadOnly Property Find() As Find
            Get
                If _find Is Nothing Then _find = New Find(Me)
                Return _find
            End Get
        End Property

        ''' <summary>Narrows this range to the first occurrence of text inside it (case ignored).</summary>
        Friend Function Narrow(ByVal text As String) As Boolean
            If String.IsNullOrEmpty(text) Then Return False
            Dim at As Integer = _document.Text.IndexOf(text, _start, _end - _start, StringComparison.OrdinalIgnoreCase)
            If at < 0 Then Return False
            _start = at
            _end = at + text.Length
            _spanStart = _start
            _spanEnd = _end
            Return True
        End Function
    End Class

    ''' <summary>Text search within a range.</summary>
    Public Class Find
        Private ReadOnly _range As Range

        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        ''' <summary>There is no formatting to clear in plain text.</summary>
        Public Sub ClearFormatting()
        End Sub

        ''' <summary>On a match, the range is narrowed to it and True is returned.</summary>
        Public Function Execute(Optional ByVal FindText As Object = Nothing) As Boolean
            If FindText Is Nothing Then Return False
            Return _range.Narrow(CStr(FindText))
        End Function
    End Class

    Public Class Bookmark
        Private ReadOnly _name As String
        Private ReadOnly _range As Range

        Friend Sub New(ByVal name As String, ByVal range As Range)
            _name = name
            _range = range
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property Range() As Range
            Get
                Return _range
            End Get
        End Property
    End Class

    ''' <summary>The bookmarks found in a document's text when this collection was made.</summary>
    Public Class Bookmarks
        Implements IEnumerable(Of Bookmark)

        Private Shared ReadOnly Marked As New Regex("\{#(\w+)\}(.*?)\{/\1\}", RegexOptions.Singleline)
        Private ReadOnly _items As New List(Of Bookmark)

        Friend Sub New(ByVal document As Document)
            For Each m As Match In Marked.Matches(document.Text)
                Dim content As Group = m.Groups(2)
                _items.Add(New Bookmark(m.Groups(1).Value, _
                    New Range(document, content.Index, content.Index + content.Length, m.Index, m.Index + m.Length)))
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Bookmark) Implements IEnumerable(Of Bookmark).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
