' Stand-in for Word's object model: the application, its documents, windows and the selection.
' A document is kept in its own file as the serialized model (File > Open / Save, SaveAs, Open).
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Microsoft.Office.Interop.Word
    Public Class Application
        Public ReadOnly Property Documents As New Documents(Me)
        Friend Active As Document
        Public Event WindowSelectionChange(ByVal Sel As Selection)

        Public ReadOnly Property ActiveDocument As Document
            Get
                ' With no document open, this throws InvalidOperationException, where Word raises
                ' a COM error with this message.
                If Active Is Nothing Then Throw New InvalidOperationException("This command is not available because no document is open.")
                Return Active
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return ActiveDocument.ActiveWindow
            End Get
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveWindow.Selection
            End Get
        End Property

        Friend Sub OnSelectionChange(ByVal sel As Selection)
            RaiseEvent WindowSelectionChange(sel)
        End Sub
    End Class

    Public Class Documents
        Inherits WordCollection(Of Document)
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            MyBase.New(New Document() {})
            Me.app = app
        End Sub

        ''' <summary>A new document; from a template file it starts as a copy of that file's content.</summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Document
            Dim d = If(Template Is Nothing OrElse CStr(Template) = "", New Document, Load(CStr(Template)))
            d.FileName = Nothing
            Return Attach(d)
        End Function

        Public Function Open(ByVal FileName As Object) As Document
            Dim d = Load(CStr(FileName))
            d.FileName = Path.GetFullPath(CStr(FileName))
            Return Attach(d)
        End Function

        Private Shared Function Load(ByVal file As String) As Document
            Using f = IO.File.OpenRead(file)
                Return DirectCast(New BinaryFormatter().Deserialize(f), Document)
            End Using
        End Function

        Private Function Attach(ByVal d As Document) As Document
            d.App = app
            ' Number follows the count of open documents, so after a close a new document can
            ' repeat a name. For example, with Document1 and Document2 open, closing Document1 and
            ' adding one gives a second Document2; Word keeps counting up and would name it
            ' Document3.
            d.Number = List.Count + 1
            List.Add(d)
            d.Activate()
            Return d
        End Function

        Friend Sub Remove(ByVal d As Document)
            List.Remove(d)
            If app.Active Is d Then app.Active = List.LastOrDefault()
        End Sub
    End Class

    <Serializable> Public Class Document
        <NonSerialized> Friend App As Application
        <NonSerialized> Private win As Window
        <NonSerialized> Friend Number As Integer
        Friend FileName As String
        Friend ReadOnly Main As Story
        Friend ReadOnly StyleList As New List(Of Style)
        Friend ReadOnly HeadingList As New ListTemplate
        Friend ReadOnly FootSep As Story
        Friend ReadOnly EndSep As Story
        Friend ShowHidden As Boolean

        Friend Sub New()
            Main = New Story(Me, WdStoryType.wdMainTextStory, vbCr)
            FootSep = New Story(Me, WdStoryType.wdFootnoteSeparatorStory, ChrW(3) & vbCr)
            EndSep = New Story(Me, WdStoryType.wdEndnoteSeparatorStory, ChrW(3) & vbCr)
            Styles.AddBuiltIns()
            Main.Items.Add(New Section(Me, 0))
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return App
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                If win Is Nothing Then win = New Window(Me)
                Return win
            End Get
        End Property

        Public ReadOnly Property FullName As String
            Get
                Return If(FileName, Name)
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return If(FileName Is Nothing, "Document" & Number, Path.GetFileName(FileName))
            End Get
        End Property

        Public ReadOnly Property Content As Range
            Get
                Return New Range(Main, 0, Main.Text.Length)
            End Get
        End Property

        Public Function Range(Optional ByVal Start As Object = Nothing, Optional ByVal [End] As Object = Nothing) As Range
            Dim len = Main.Text.Length
            Dim s = If(Start Is Nothing, 0, Math.Min(CInt(Start), len))
            Return New Range(Main, s, If([End] Is Nothing, len, Math.Min(CInt([End]), len)))
        End Function

        Public ReadOnly Property StoryRanges(ByVal Index As WdStoryType) As Range
            Get
                Dim st = If(Index = WdStoryType.wdFootnoteSeparatorStory, FootSep, If(Index = WdStoryType.wdEndnoteSeparatorStory, EndSep, Main))
                Return New Range(st, 0, st.Text.Length)
            End Get
        End Property

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return Content.Paragraphs
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return Content.Fields
            End Get
        End Property

        Public ReadOnly Property Bookmarks As Bookmarks
            Get
                Return New Bookmarks(Me, Main.Items.OfType(Of Bookmark)().OrderBy(Function(b) b.Rng.S))
            End Get
        End Property

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return Content.InlineShapes
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                Return Content.Tables
            End Get
        End Property

        Public ReadOnly Property Footnotes As Footnotes
            Get
                Return Content.Footnotes
            End Get
        End Property

        Public ReadOnly Property Endnotes As Endnotes
            Get
                Return Content.Endnotes
            End Get
        End Property

        Public ReadOnly Property Sections As Sections
            Get
                Return New Sections(Main.Items.OfType(Of Section)().OrderBy(Function(x) x.Rng.S))
            End Get
        End Property

        Public ReadOnly Property Styles As Styles
            Get
                Return New Styles(Me)
            End Get
        End Property

        Public Sub Activate()
            App.Active = Me
        End Sub

        Public Sub SaveAs2(ByVal FileName As Object)
            Me.FileName = Path.GetFullPath(CStr(FileName))
            Save()
        End Sub

        Public Sub Save()
            ' A document that was never saved throws here; Word's Save instead asks for a name
            ' with the Save As dialog.
            If FileName Is Nothing Then Throw New InvalidOperationException("The document has no file name yet.")
            Using f = File.Create(FileName)
                Call New BinaryFormatter().Serialize(f, Me)
            End Using
        End Sub

        ''' <summary>
        ''' SaveChanges defaults to False, so a close with no argument drops unsaved changes
        ''' silently; Word's Close, given no value, asks the user whether to save.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = False)
            If CBool(SaveChanges) Then Save()
            App.Documents.Remove(Me)
        End Sub
    End Class

    Public Class View
        Public Property ShowFieldCodes As Boolean
    End Class

    Public Class Window
        Public ReadOnly Property Document As Document
        Public ReadOnly Property Selection As Selection
        Public ReadOnly Property View As New View

        Friend Sub New(ByVal doc As Document)
            Document = doc
            Selection = New Selection(Me)
        End Sub

        Public Sub Activate()
            Document.Activate()
        End Sub
    End Class

    ''' <summary>
    ''' Word's selection. It may hold several ranges at once, as Word's UI can; Ranges and SelectRanges
    ''' are this stand-in's own members for that. Changes made by selecting raise WindowSelectionChange.
    ''' </summary>
    Public Class Selection
        Inherits Range
        Private ReadOnly win As Window
        Private ReadOnly extra As New List(Of Range)

        Friend Sub New(ByVal win As Window)
            MyBase.New(win.Document.Main, 0, 0)
            Me.win = win
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return Duplicate
            End Get
        End Property

        Public ReadOnly Property Ranges As List(Of Range)
            Get
                Return New List(Of Range)({Range}).Concat(extra).ToList()
            End Get
        End Property

        Friend Sub SetTo(ByVal st As Story, ByVal a As Integer, ByVal b As Integer, Optional ByVal more As IEnumerable(Of Range) = Nothing)
            Dim same = st Is Story AndAlso a = S AndAlso b = E AndAlso extra.Count = 0 AndAlso more Is Nothing
            If st IsNot Story Then
                Story = st
                st.Track(Me)
            End If
            S = a : E = b
            extra.Clear()
            If more IsNot Nothing Then extra.AddRange(more.Select(Function(r) r.Duplicate))
            If Not same Then win.Document.App.OnSelectionChange(Me)
        End Sub

        ''' <summary>Selects all the given ranges at once; the first one is the selection's own range.</summary>
        Public Sub SelectRanges(ByVal ranges As IEnumerable(Of Range))
            Dim l = ranges.ToList()
            If l.Count > 0 Then SetTo(l(0).Story, l(0).S, l(0).E, l.Skip(1))
        End Sub

        Public Overrides Sub SetRange(ByVal Start As Integer, ByVal [End] As Integer)
            Dim len = Story.Text.Length
            Dim a = Math.Max(0, Math.Min(Start, len))
            SetTo(Story, a, Math.Max(a, Math.Min([End], len)))
        End Sub

        Public Overrides Sub Collapse(Optional ByVal Direction As Object = WdCollapseDirection.wdCollapseStart)
            If CInt(Direction) = WdCollapseDirection.wdCollapseStart Then SetTo(Story, S, S) Else SetTo(Story, E, E)
        End Sub

        Public Sub TypeText(ByVal Text As String)
            Me.Text = Text
            S = E
            extra.Clear()
        End Sub

        Public Overrides Sub Paste()
            MyBase.Paste()
            S = E
        End Sub
    End Class
End Namespace
