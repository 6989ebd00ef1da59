' Stand-in for Word's object model: one story of text (a paragraph ends in vbCr) with the objects
' anchored in it, and Range, Word's live stretch of a story that keeps its place on every edit.
Imports System.Runtime.Serialization
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.Word
    ''' <summary>A paragraph's properties, held by its mark as Word holds them.</summary>
    <Serializable> Friend Class ParaFormat
        Friend StyleName As String = "Normal"
        Friend Alignment As WdParagraphAlignment
        Friend FirstLineIndent As Single
        Friend KeepWithNext As Boolean
        Friend LineSpacingRule As WdLineSpacing
        Friend Borders As Integer() = New Integer(5) {}
        Friend RestartList As Boolean

        Friend Function Clone() As ParaFormat
            Dim c = DirectCast(MemberwiseClone(), ParaFormat)
            c.Borders = CType(Borders.Clone(), Integer())
            Return c
        End Function

        ''' <summary>Applying a style sets the paragraph to the style's own properties.</summary>
        Friend Sub ApplyStyle(ByVal st As ParaFormat)
            Dim keep = Borders
            Dim src = st.Clone()
            StyleName = src.StyleName : Alignment = src.Alignment : FirstLineIndent = src.FirstLineIndent
            KeepWithNext = src.KeepWithNext : LineSpacingRule = src.LineSpacingRule : Borders = keep
        End Sub
    End Class

    ''' <summary>An object anchored in a story: field, bookmark, picture, table, note mark, section start.</summary>
    <Serializable> Public MustInherit Class Anchored
        Friend Rng As Range
        ''' <summary>True when the object goes with its text once that text is deleted.</summary>
        Friend Overridable ReadOnly Property DiesEmpty As Boolean
            Get
                Return True
            End Get
        End Property
        ''' <summary>A copy anchored at s..e of another place (FormattedText); Nothing where Word drops it.</summary>
        Friend Overridable Function CopyTo(ByVal st As Story, ByVal s As Integer, ByVal e As Integer) As Anchored
            Return Nothing
        End Function
        Friend Overridable Sub Retrack()
            Rng.Story.Track(Rng)
        End Sub

        Public Sub [Select]()
            Rng.Select()
        End Sub

        ''' <summary>Deletes the object with its text.</summary>
        Public Overridable Sub Delete()
            Rng.Delete()
        End Sub
    End Class

    <Serializable> Public Class Story
        Friend Doc As Document
        Friend Kind As WdStoryType
        Friend Owner As Section
        Private ReadOnly sb As New Text.StringBuilder
        <NonSerialized> Private cache As String
        <NonSerialized> Private live As New List(Of WeakReference)
        Friend ReadOnly Marks As New List(Of ParaFormat)
        Friend ReadOnly Items As New List(Of Anchored)

        Friend Sub New(ByVal doc As Document, ByVal kind As WdStoryType, ByVal text As String)
            Me.Doc = doc : Me.Kind = kind
            Replace(0, 0, text)
        End Sub

        Friend ReadOnly Property Text As String
            Get
                If cache Is Nothing Then cache = sb.ToString()
                Return cache
            End Get
        End Property

        Friend Sub Track(ByVal r As Range)
            live.Add(New WeakReference(r))
        End Sub

        <OnDeserialized> Private Sub Restored(ByVal c As StreamingContext)
            live = New List(Of WeakReference)
            For Each o In Items
                o.Retrack()
            Next
        End Sub

        Private Shared Function CountCr(ByVal t As String, ByVal a As Integer, ByVal b As Integer) As Integer
            Dim n = 0
            For i = a To b - 1
                If t(i) = vbCr Then n += 1
            Next
            Return n
        End Function

        ''' <summary>The properties of the paragraph that holds pos.</summary>
        Friend Function FormatAt(ByVal pos As Integer) As ParaFormat
            Dim i = CountCr(Text, 0, Math.Min(pos, sb.Length))
            If i < Marks.Count Then Return Marks(i)
            If Marks.Count = 0 Then Marks.Add(New ParaFormat)
            Return Marks(Marks.Count - 1)
        End Function

        ''' <summary>Copies of the marks between a and b, for FormattedText.</summary>
        Friend Function MarksIn(ByVal a As Integer, ByVal b As Integer) As List(Of ParaFormat)
            Dim i = CountCr(Text, 0, a)
            Return Marks.Skip(i).Take(CountCr(Text, a, b)).Select(Function(m) m.Clone()).ToList()
        End Function

        ''' <summary>Paragraph bounds around pos: start, and the end just after its mark.</summary>
        Friend Function ParaBounds(ByVal pos As Integer) As Integer()
            Dim t = Text
            pos = Math.Max(0, Math.Min(pos, t.Length - 1))
            Dim s = If(pos = 0, 0, t.LastIndexOf(vbCr, pos - 1) + 1)
            Dim e = If(pos >= t.Length, -1, t.IndexOf(vbCr, pos))
            Return {s, If(e < 0, t.Length, e + 1)}
        End Function

        ''' <summary>
        ''' Replaces a..b by text. New paragraph marks copy the mark of the paragraph they split (or the
        ''' given formats); every live range keeps its place; objects whose whole text went die, but keep.
        ''' </summary>
        Friend Sub Replace(ByVal a As Integer, ByVal b As Integer, ByVal text As String, Optional ByVal formats As IList(Of ParaFormat) = Nothing, Optional ByVal keep As Anchored = Nothing)
            Dim t = Me.Text
            Dim idx = CountCr(t, 0, a)
            Marks.RemoveRange(idx, Math.Min(CountCr(t, a, b), Marks.Count - idx))
            Dim model = If(idx < Marks.Count, Marks(idx), If(Marks.Count > 0, Marks(Marks.Count - 1), New ParaFormat))
            Dim k = 0
            For Each c In text
                If c = vbCr Then
                    Marks.Insert(idx + k, If(formats IsNot Nothing AndAlso k < formats.Count, formats(k), model).Clone())
                    k += 1
                End If
            Next
            Dim dead = Items.Where(Function(o) o IsNot keep AndAlso o.DiesEmpty AndAlso o.Rng.S >= a AndAlso o.Rng.E <= b AndAlso o.Rng.E > o.Rng.S).ToList()
            sb.Remove(a, b - a).Insert(a, text)
            cache = Nothing
            For i = live.Count - 1 To 0 Step -1
                Dim r = TryCast(live(i).Target, Range)
                If r Is Nothing OrElse r.Story IsNot Me Then
                    live.RemoveAt(i)
                Else
                    r.Shift(a, b, text.Length)
                End If
            Next
            For Each o In dead
                Items.Remove(o)
            Next
            ' Text without a paragraph mark put at a table's start goes into its first cell, as in Word.
            If a = b AndAlso Not text.Contains(vbCr) Then Items.OfType(Of Table)().Where(Function(o) o.Rng.S = a + text.Length).ToList().ForEach(Sub(o) o.Rng.S = a)
        End Sub

        ''' <summary>The objects of type T in a..b (for a collapsed place: the one holding it), in order.</summary>
        Friend Function ItemsIn(Of T As Anchored)(ByVal a As Integer, ByVal b As Integer) As List(Of T)
            Return Items.OfType(Of T)().Where(Function(o) Touches(o.Rng, a, b)).OrderBy(Function(o) o.Rng.S).ToList()
        End Function

        Friend Shared Function Touches(ByVal r As Range, ByVal a As Integer, ByVal b As Integer) As Boolean
            If r.S = r.E Then Return a <= r.S AndAlso r.S <= b
            If a = b Then Return r.S <= a AndAlso a < r.E
            Return r.S < b AndAlso a < r.E
        End Function
    End Class

    ''' <summary>Word's Range: a live stretch of one story.</summary>
    <Serializable> Public Class Range
        Friend Story As Story
        Friend S As Integer
        Friend E As Integer
        ''' <summary>While collapsed, stays before text inserted at it (a section's start, an empty field's result).</summary>
        Friend Sticky As Boolean

        Friend Sub New(ByVal story As Story, ByVal s As Integer, ByVal e As Integer)
            Me.Story = story
            Me.S = s : Me.E = Math.Max(s, e)
            story.Track(Me)
        End Sub

        Friend Sub Shift(ByVal a As Integer, ByVal b As Integer, ByVal len As Integer)
            Dim d = len - (b - a)
            Dim wasEmpty = S = E
            Dim ns = S, ne = E
            If a = b Then
                If S > a OrElse (S = a AndAlso Not (Sticky AndAlso wasEmpty)) Then ns = S + len
                If E > a Then ne = E + len
            Else
                If S >= b Then
                    ns = S + d
                ElseIf S >= a Then
                    ns = a
                End If
                If E >= b Then
                    ne = E + d
                ElseIf E > a Then
                    ne = a + len
                End If
            End If
            S = ns
            E = If(wasEmpty, ns, Math.Max(ns, ne))
        End Sub

        Private Function Clamp(ByVal v As Integer) As Integer
            Return Math.Max(0, Math.Min(v, Story.Text.Length))
        End Function

        Public Property Start As Integer
            Get
                Return S
            End Get
            Set(ByVal value As Integer)
                S = Clamp(value) : E = Math.Max(E, S)
            End Set
        End Property

        Public Property [End] As Integer
            Get
                Return E
            End Get
            Set(ByVal value As Integer)
                E = Clamp(value) : S = Math.Min(S, E)
            End Set
        End Property

        Public Property Text As String
            Get
                Return Story.Text.Substring(S, E - S)
            End Get
            Set(ByVal value As String)
                Dim a = S
                Story.Replace(S, E, If(value, ""), keep:=Story.Items.FirstOrDefault(Function(o) o.Rng Is Me))
                S = a : E = a + If(value, "").Length
            End Set
        End Property

        Public ReadOnly Property Document As Document
            Get
                Return Story.Doc
            End Get
        End Property

        Public ReadOnly Property StoryType As WdStoryType
            Get
                Return Story.Kind
            End Get
        End Property

        Public ReadOnly Property Duplicate As Range
            Get
                Return New Range(Story, S, E)
            End Get
        End Property

        Public Overridable Sub SetRange(ByVal Start As Integer, ByVal [End] As Integer)
            S = Clamp(Start) : E = Math.Max(S, Clamp([End]))
        End Sub

        Public Overridable Sub Collapse(Optional ByVal Direction As Object = WdCollapseDirection.wdCollapseStart)
            If CInt(Direction) = WdCollapseDirection.wdCollapseStart Then E = S Else S = E
        End Sub

        ''' <summary>Makes this range the window's selection.</summary>
        Public Sub [Select]()
            Story.Doc.ActiveWindow.Selection.SetTo(Story, S, E)
        End Sub

        Public Function InRange(ByVal Range As Range) As Boolean
            Return Range.Story Is Story AndAlso Range.S <= S AndAlso E <= Range.E
        End Function

        Public Function IsEqual(ByVal Range As Range) As Boolean
            Return Range.Story Is Story AndAlso Range.S = S AndAlso Range.E = E
        End Function

        Public Sub InsertAfter(ByVal Text As String)
            Dim a = S, p = E
            Story.Replace(p, p, Text)
            S = a : E = p + Text.Length
        End Sub

        Public Sub InsertBefore(ByVal Text As String)
            Dim a = S, b = E
            Story.Replace(a, a, Text)
            S = a : E = b + Text.Length
        End Sub

        Public Sub InsertParagraphAfter()
            InsertAfter(vbCr)
        End Sub

        Public Sub InsertParagraphBefore()
            InsertBefore(vbCr)
        End Sub

        Public Sub Delete()
            ' In this stub, a collapsed range deletes nothing. In Word, Delete on a collapsed
            ' range removes the next character.
            Story.Replace(S, E, "")
        End Sub

        Public Sub Copy()
            ' Only plain text goes to the clipboard here, unlike Word, which also copies
            ' formatting, fields and objects.
            If E > S Then Clipboard.SetText(Text) Else Clipboard.Clear()
        End Sub

        ''' <summary>The clipboard's picture as an inline picture, else its text; the range then holds it.</summary>
        Public Overridable Sub Paste()
            ' Only a picture or plain text is pasted in this stub, so formatted clipboard content
            ' loses its formatting, unlike Word.
            Dim img = Clipboard.GetImage()
            If img IsNot Nothing Then
                Using img
                    Story.Doc.InlineShapes.AddAt(Me, img.Width * 72.0F / 96, img.Height * 72.0F / 96)
                End Using
            Else
                Text = Clipboard.GetText().Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
            End If
        End Sub

        ''' <summary>Word's FormattedText: setting it copies the text with its paragraph properties and objects.</summary>
        Public Property FormattedText As Range
            Get
                Return Duplicate
            End Get
            Set(ByVal src As Range)
                Dim a = src.S, b = src.E, p = S
                Dim txt = src.Text, fmts = src.Story.MarksIn(a, b)
                Dim objs = src.Story.Items.Where(Function(o) o.Rng.S >= a AndAlso o.Rng.E <= b).Select(Function(o) New Object() {o, o.Rng.S - a, o.Rng.E - a}).ToList()
                Story.Replace(S, E, txt, fmts)
                S = p : E = p + txt.Length
                For Each x In objs
                    Dim c = DirectCast(x(0), Anchored).CopyTo(Story, p + CInt(x(1)), p + CInt(x(2)))
                    If c IsNot Nothing Then Story.Items.Add(c)
                Next
            End Set
        End Property

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Dim l As New List(Of Paragraph)
                Dim pos = S
                Do
                    Dim pb = Story.ParaBounds(pos)
                    l.Add(New Paragraph(New Range(Story, pb(0), pb(1))))
                    pos = pb(1)
                Loop While pos < E AndAlso pos < Story.Text.Length
                Return New Paragraphs(l)
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Story.ItemsIn(Of Field)(S, E))
            End Get
        End Property

        Public ReadOnly Property Bookmarks As Bookmarks
            Get
                Return New Bookmarks(Story.Doc, Story.ItemsIn(Of Bookmark)(S, E))
            End Get
        End Property

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Story.Doc, Story.ItemsIn(Of InlineShape)(S, E))
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Story.Doc, Story.ItemsIn(Of Table)(S, E))
            End Get
        End Property

        Public ReadOnly Property Footnotes As Footnotes
            Get
                Return New Footnotes(Story.Doc, Story.ItemsIn(Of Footnote)(S, E))
            End Get
        End Property

        Public ReadOnly Property Endnotes As Endnotes
            Get
                Return New Endnotes(Story.Doc, Story.ItemsIn(Of Endnote)(S, E))
            End Get
        End Property

        Public ReadOnly Property Sections As Sections
            Get
                If Story.Owner IsNot Nothing Then Return New Sections({Story.Owner})
                Return New Sections(Story.Doc.Sections.List.Where(Function(x) Story.Touches(x.Range, S, E) OrElse (x.Range.S = x.Range.E AndAlso x.Range.S = S)))
            End Get
        End Property

        ''' <summary>The table cells in the range (for a collapsed place: the cell holding it).</summary>
        Public ReadOnly Property Cells As Cells
            Get
                Dim l As New List(Of Cell)
                For Each t In Tables
                    l.AddRange(t.AllCells().Where(Function(c) Story.Touches(c.Range, S, E) OrElse (S = E AndAlso c.Range.E = S)))
                Next
                Return New Cells(l)
            End Get
        End Property

        ''' <summary>The style of the first paragraph; setting it applies a style (name or Style) to every one.</summary>
        Public Property Style As Object
            Get
                Return Story.Doc.Styles(Story.FormatAt(S).StyleName)
            End Get
            Set(ByVal value As Object)
                ' A WdBuiltinStyle constant is turned into a string and looked up as a style name,
                ' so it throws here. Word accepts those constants.
                Dim st = If(TypeOf value Is Style, DirectCast(value, Style), Story.Doc.Styles(CStr(value)))
                For Each p In Paragraphs
                    p.Fmt.ApplyStyle(st.Fmt)
                Next
            End Set
        End Property

        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return New ParagraphFormat(Paragraphs.Select(Function(p) p.Fmt).ToList())
            End Get
        End Property

        Public ReadOnly Property ListFormat As ListFormat
            Get
                Return New ListFormat(Me)
            End Get
        End Property

        Public ReadOnly Property Find As Find
            Get
                Return New Find(Me)
            End Get
        End Property

        ''' <summary>A section break at the start of the range's paragraph (splitting it when inside).</summary>
        Public Sub InsertBreak(Optional ByVal Type As Object = WdBreakType.wdSectionBreakNextPage)
            ' The Type argument is ignored in this stub. Every call makes a section break at the
            ' start of the range's paragraph, whereas Word inserts page, column and other breaks
            ' at the range itself.
            Dim p = S
            If p > 0 AndAlso Story.Text(p - 1) <> vbCr Then
                Story.Replace(p, p, vbCr)
                p += 1
            End If
            Story.Doc.Sections.Split(p)
        End Sub
    End Class

    ''' <summary>Word's collections: counted from 1, by index or (where Word allows) by name.</summary>
    Public Class WordCollection(Of T)
        Implements IEnumerable(Of T)
        Friend ReadOnly List As List(Of T)

        Friend Sub New(ByVal items As IEnumerable(Of T))
            List = items.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As T
            Get
                If TypeOf Index Is String Then
                    Dim r = ByName(CStr(Index))
                    If r Is Nothing Then Throw New ArgumentException("The requested member of the collection does not exist.")
                    Return r
                End If
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Protected Overridable Function ByName(ByVal name As String) As T
            Return Nothing
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class
End Namespace
