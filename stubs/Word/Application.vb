' Stand-in for Microsoft Word's automation objects (Application, Documents, Document, Bookmarks,
' Bookmark, Selection), which the program reaches late bound through CreateObject("Word.Application").
' Mono has no COM: its CreateObject finds this class by its ProgId among the assemblies in the
' program's folder. A document opened from a .docx template takes the template's paragraphs and
' bookmarks; text typed at a selected bookmark takes the bookmark's place, and SaveAs writes the
' document as a plain text file.

<System.Runtime.InteropServices.ProgId("Word.Application")>
Public Class Application
    Private ReadOnly mDocuments As Documents
    Private ReadOnly mSelection As New Selection()

    Public Sub New()
        mDocuments = New Documents(Me)
    End Sub

    ''' <summary>Kept; the stand-in has no window to show.</summary>
    Public Property Visible As Boolean

    Public ReadOnly Property Documents As Documents
        Get
            Return mDocuments
        End Get
    End Property

    Public ReadOnly Property Selection As Selection
        Get
            Return mSelection
        End Get
    End Property

    ''' <summary>Ends the session: the open documents are closed unsaved.</summary>
    Public Sub Quit(Optional ByVal SaveChanges As Object = Nothing)
        mDocuments.Close()
    End Sub
End Class

Public Class Documents
    Private ReadOnly App As Application
    Private ReadOnly Items As New List(Of Document)

    Friend Sub New(ByVal App As Application)
        Me.App = App
    End Sub

    Public Function Open(ByVal FileName As Object) As Document
        Dim Doc As New Document(App, CStr(FileName))
        Items.Add(Doc)
        Return Doc
    End Function

    ''' <summary>An open document by number, from 1.</summary>
    Public Function Item(ByVal Index As Object) As Document
        Return Items(CInt(Index) - 1)
    End Function

    Friend Sub Close()
        Items.Clear()
    End Sub
End Class

Public Class Document
    Private Shared ReadOnly W As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
    ' The paragraphs, each a list of pieces: a text, or a Bookmark whose text stands in its place.
    Private ReadOnly Paragraphs As New List(Of List(Of Object))
    Private ReadOnly mBookmarks As New Bookmarks()

    ''' <summary>Reads a .docx template; a file of another kind (such as a .doc) gives an empty document.</summary>
    Friend Sub New(ByVal App As Application, ByVal FileName As String)
        Dim Bytes As Byte() = File.ReadAllBytes(FileName)
        If Bytes.Length < 2 OrElse Bytes(0) <> AscW("P"c) OrElse Bytes(1) <> AscW("K"c) Then Return
        Dim Body As XDocument
        Using Archive As New ZipArchive(New MemoryStream(Bytes)), Stream As Stream = Archive.GetEntry("word/document.xml").Open()
            Body = XDocument.Load(Stream)
        End Using
        Dim Current As New List(Of Object)
        ' The bookmarks whose range is open, by id; text inside a range is the bookmark's own text.
        Dim Opened As New List(Of KeyValuePair(Of String, Bookmark))
        For Each E As XElement In Body.Descendants().Where(Function(X) X.Name.Namespace = W)
            Select Case E.Name.LocalName
                Case "p"
                    Current = New List(Of Object)
                    Paragraphs.Add(Current)
                Case "bookmarkStart"
                    Dim Mark As New Bookmark(App, CStr(E.Attribute(W + "name")))
                    mBookmarks.Add(Mark)
                    Current.Add(Mark)
                    Opened.Add(New KeyValuePair(Of String, Bookmark)(CStr(E.Attribute(W + "id")), Mark))
                Case "bookmarkEnd"
                    Opened.RemoveAll(Function(O) O.Key = CStr(E.Attribute(W + "id")))
                Case "t", "tab"
                    Dim Text As String = If(E.Name.LocalName = "t", E.Value, vbTab)
                    If Opened.Count > 0 Then
                        Opened.Last().Value.Text &= Text
                    Else
                        Current.Add(Text)
                    End If
            End Select
        Next
    End Sub

    Public ReadOnly Property Bookmarks As Bookmarks
        Get
            Return mBookmarks
        End Get
    End Property

    ''' <summary>Writes the document as plain text: a line a paragraph, each bookmark's text in its place.</summary>
    Public Sub SaveAs(ByVal FileName As Object)
        File.WriteAllLines(CStr(FileName), Paragraphs.Select(Function(P) String.Concat(P.Select(Function(Piece) If(TypeOf Piece Is Bookmark, DirectCast(Piece, Bookmark).Text, CStr(Piece))))))
    End Sub
End Class

''' <summary>A document's bookmarks by name, in any letter case.</summary>
Public Class Bookmarks
    Private ReadOnly Items As New Dictionary(Of String, Bookmark)(StringComparer.OrdinalIgnoreCase)

    Friend Sub Add(ByVal Mark As Bookmark)
        Items(Mark.Name) = Mark
    End Sub

    Public Function Exists(ByVal Name As String) As Boolean
        Return Items.ContainsKey(Name)
    End Function

    Default Public ReadOnly Property Item(ByVal Name As String) As Bookmark
        Get
            Return Items(Name)
        End Get
    End Property
End Class

Public Class Bookmark
    Private ReadOnly App As Application
    Friend ReadOnly Name As String
    ''' <summary>The text in the bookmark's range: the template's, or what was typed over it.</summary>
    Friend Text As String = ""

    Friend Sub New(ByVal App As Application, ByVal Name As String)
        Me.App = App
        Me.Name = Name
    End Sub

    Public Sub [Select]()
        App.Selection.SelectBookmark(Me)
    End Sub
End Class

Public Class Selection
    Private Target As Bookmark

    Friend Sub SelectBookmark(ByVal Mark As Bookmark)
        Target = Mark
    End Sub

    ''' <summary>The text typed replaces the selected bookmark's text.</summary>
    Public Sub TypeText(ByVal Text As String)
        If Target IsNot Nothing Then Target.Text = Text
    End Sub
End Class
