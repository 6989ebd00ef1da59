' Stand-in for Word's object model: inline pictures, tables (each cell one paragraph), footnotes and
' endnotes, sections with their headers and footers, and Find with Word's wildcards.
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Word
    ''' <summary>A picture standing in the text as one character, ChrW(1), sizes in points.</summary>
    <Serializable> Public Class InlineShape
        Inherits Anchored
        Friend W, H, W0, H0 As Single
        Friend Bord As Integer() = New Integer(5) {}
        Public Property LockAspectRatio As MsoTriState = MsoTriState.msoTrue

        Friend Overrides Function CopyTo(ByVal st As Story, ByVal s As Integer, ByVal e As Integer) As Anchored
            Dim c = DirectCast(MemberwiseClone(), InlineShape)
            c.Rng = New Range(st, s, e)
            c.Bord = CType(Bord.Clone(), Integer())
            Return c
        End Function

        Public ReadOnly Property Range As Range
            Get
                Return Rng.Duplicate
            End Get
        End Property

        ''' <summary>With the aspect locked, setting one side scales the other, as in Word.</summary>
        Public Property Width As Single
            Get
                Return W
            End Get
            Set(ByVal value As Single)
                If LockAspectRatio = MsoTriState.msoTrue AndAlso W > 0 Then H = H * value / W
                W = value
            End Set
        End Property

        Public Property Height As Single
            Get
                Return H
            End Get
            Set(ByVal value As Single)
                If LockAspectRatio = MsoTriState.msoTrue AndAlso H > 0 Then W = W * value / H
                H = value
            End Set
        End Property

        ''' <summary>Size as a percentage of the picture's own size.</summary>
        Public Property ScaleWidth As Single
            Get
                Return W / W0 * 100
            End Get
            Set(ByVal value As Single)
                W = W0 * value / 100
            End Set
        End Property

        Public Property ScaleHeight As Single
            Get
                Return H / H0 * 100
            End Get
            Set(ByVal value As Single)
                H = H0 * value / 100
            End Set
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders({Bord})
            End Get
        End Property
    End Class

    Public Class InlineShapes
        Inherits WordCollection(Of InlineShape)
        Private ReadOnly doc As Document

        Friend Sub New(ByVal doc As Document, ByVal items As IEnumerable(Of InlineShape))
            MyBase.New(items)
            Me.doc = doc
        End Sub

        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = False, Optional ByVal SaveWithDocument As Object = True, Optional ByVal Range As Object = Nothing) As InlineShape
            ' LinkToFile and SaveWithDocument are ignored, and only the picture's size is kept;
            ' Word links the picture to the file when LinkToFile is True.
            Dim r = If(Range Is Nothing, doc.ActiveWindow.Selection.Range, DirectCast(Range, Range))
            Using img = System.Drawing.Image.FromFile(FileName)
                Return AddAt(r, img.Width * 72.0F / img.HorizontalResolution, img.Height * 72.0F / img.VerticalResolution)
            End Using
        End Function

        ''' <summary>A picture of the given size in place of the range's text; the range then holds it.</summary>
        Friend Function AddAt(ByVal r As Range, ByVal w As Single, ByVal h As Single) As InlineShape
            r.Text = ChrW(1)
            Dim s = New InlineShape With {.W = w, .H = h, .W0 = w, .H0 = h}
            s.Rng = New Range(r.Story, r.S, r.E)
            r.Story.Items.Add(s)
            Return s
        End Function
    End Class

    ''' <summary>A table: Rows x Columns cells, each cell one paragraph of the story, in row order.</summary>
    <Serializable> Public Class Table
        Inherits Anchored
        Friend Cols As Integer
        Friend ReadOnly Bord As Integer() = New Integer(5) {}
        Friend ReadOnly RowBord As New List(Of Integer())

        Friend Overrides Function CopyTo(ByVal st As Story, ByVal s As Integer, ByVal e As Integer) As Anchored
            Dim c = New Table With {.Cols = Cols, .Rng = New Range(st, s, e)}
            Bord.CopyTo(c.Bord, 0)
            c.RowBord.AddRange(RowBord.Select(Function(b) CType(b.Clone(), Integer())))
            Return c
        End Function

        Friend Function AllCells() As List(Of Cell)
            Dim l As New List(Of Cell)
            Dim t = Rng.Story.Text, p = Rng.S, i = 0
            Do While p < Rng.E
                Dim q = t.IndexOf(vbCr, p)
                If q < 0 OrElse q >= Rng.E Then Exit Do
                ' A cell's range stops before its single vbCr; in Word each cell ends with Chr(13)
                ' and Chr(7), and the cell's range includes that end-of-cell mark.
                l.Add(New Cell(Me, New Range(Rng.Story, p, q), i \ Cols + 1, i Mod Cols + 1))
                p = q + 1 : i += 1
            Loop
            Return l
        End Function

        Public ReadOnly Property Range As Range
            Get
                Return Rng.Duplicate
            End Get
        End Property

        Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Cell
            Return AllCells()((Row - 1) * Cols + Column - 1)
        End Function

        Public ReadOnly Property Rows As Rows
            Get
                Dim n = AllCells().Count \ Cols
                Do While RowBord.Count < n
                    RowBord.Add(New Integer(5) {})
                Loop
                Return New Rows(Me, Enumerable.Range(1, n).Select(Function(i) New Row(Me, i)))
            End Get
        End Property

        Public ReadOnly Property Columns As WordCollection(Of Column)
            Get
                Return New WordCollection(Of Column)(Enumerable.Range(1, Cols).Select(Function(i) New Column(Me, i)))
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders({Bord})
            End Get
        End Property
    End Class

    Public Class Tables
        Inherits WordCollection(Of Table)
        Private ReadOnly doc As Document

        Friend Sub New(ByVal doc As Document, ByVal items As IEnumerable(Of Table))
            MyBase.New(items)
            Me.doc = doc
        End Sub

        ''' <summary>An empty table put before the paragraph that holds the range.</summary>
        Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer) As Table
            Dim st = Range.Story
            ' The table goes in before the paragraph that holds the range's start, and the range's
            ' text stays; Word puts the table in place of the range when the range is not
            ' collapsed.
            Dim p = st.ParaBounds(Range.S)(0)
            Dim fmt = st.FormatAt(p).Clone()
            fmt.ApplyStyle(doc.Styles("Normal").Fmt)
            Dim n = NumRows * NumColumns
            st.Replace(p, p, New String(vbCr(0), n), Enumerable.Repeat(fmt, n).ToList())
            Dim t = New Table With {.Cols = NumColumns, .Rng = New Range(st, p, p + n)}
            st.Items.Add(t)
            Return t
        End Function
    End Class

    Public Class Cell
        Public ReadOnly Property Range As Range
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColumnIndex As Integer
        Friend ReadOnly Table As Table

        Friend Sub New(ByVal t As Table, ByVal r As Range, ByVal row As Integer, ByVal col As Integer)
            Table = t : Range = r : RowIndex = row : ColumnIndex = col
        End Sub

        Public Sub [Select]()
            Range.Select()
        End Sub
    End Class

    Public Class Cells
        Inherits WordCollection(Of Cell)
        Friend Sub New(ByVal items As IEnumerable(Of Cell))
            MyBase.New(items)
        End Sub
    End Class

    Public Class Row
        Private ReadOnly t As Table
        Public ReadOnly Property Index As Integer

        Friend Sub New(ByVal t As Table, ByVal i As Integer)
            Me.t = t : Index = i
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(t.AllCells().Where(Function(c) c.RowIndex = Index))
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Dim c = Cells
                Return New Range(t.Rng.Story, c(1).Range.S, c(c.Count).Range.E + 1)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders({t.RowBord(Index - 1)})
            End Get
        End Property
    End Class

    Public Class Rows
        Inherits WordCollection(Of Row)
        Private ReadOnly t As Table

        Friend Sub New(ByVal t As Table, ByVal items As IEnumerable(Of Row))
            MyBase.New(items)
            Me.t = t
        End Sub

        ''' <summary>A new empty row at the table's end.</summary>
        Public Function Add() As Row
            ' Word's Rows.Add takes an optional BeforeRow and inserts the row there; this stub has
            ' no such argument and adds the row after the last one.
            Dim st = t.Rng.Story, p = t.Rng.E
            st.Replace(p, p, New String(vbCr(0), t.Cols), Enumerable.Repeat(st.FormatAt(p - 1), t.Cols).ToList())
            t.Rng.E = p + t.Cols
            Dim rs = t.Rows
            Return rs(rs.Count)
        End Function
    End Class

    Public Class Column
        Private ReadOnly t As Table
        Public ReadOnly Property Index As Integer

        Friend Sub New(ByVal t As Table, ByVal i As Integer)
            Me.t = t : Index = i
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(t.AllCells().Where(Function(c) c.ColumnIndex = Index))
            End Get
        End Property
    End Class

    ''' <summary>A note: its mark, ChrW(2), in the text, and its own text story. Footnote and Endnote are the two kinds.</summary>
    <Serializable> Public MustInherit Class NoteBase
        Inherits Anchored
        Friend NoteStory As Story

        Public ReadOnly Property Range As Range
            Get
                Return New Range(NoteStory, 0, NoteStory.Text.Length)
            End Get
        End Property

        ''' <summary>Its number: place among the document's notes of its kind.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return Rng.Story.Items.Where(Function(o) o.GetType() Is Me.GetType()).OrderBy(Function(o) o.Rng.S).ToList().IndexOf(Me) + 1
            End Get
        End Property
    End Class

    <Serializable> Public Class Footnote
        Inherits NoteBase
    End Class

    <Serializable> Public Class Endnote
        Inherits NoteBase
    End Class

    Public Class NoteCollection(Of T As {NoteBase, New})
        Inherits WordCollection(Of T)
        Private ReadOnly doc As Document

        Friend Sub New(ByVal doc As Document, ByVal items As IEnumerable(Of T))
            MyBase.New(items)
            Me.doc = doc
        End Sub

        ''' <summary>A note whose mark goes at the end of the range.</summary>
        Public Function Add(ByVal Range As Range, Optional ByVal Reference As Object = Nothing, Optional ByVal Text As Object = Nothing) As T
            ' Reference is ignored, so every note gets a numbered mark; Word uses Reference as a
            ' custom mark when it is given.
            Dim p = Range.E
            Range.Story.Replace(p, p, ChrW(2))
            Dim n = New T With {.Rng = New Range(Range.Story, p, p + 1)}
            n.NoteStory = New Story(doc, If(TypeOf n Is Footnote, WdStoryType.wdFootnotesStory, WdStoryType.wdEndnotesStory), If(Text Is Nothing, "", CStr(Text)))
            Range.Story.Items.Add(n)
            Return n
        End Function
    End Class

    Public Class Footnotes
        Inherits NoteCollection(Of Footnote)
        Friend Sub New(ByVal doc As Document, ByVal items As IEnumerable(Of Footnote))
            MyBase.New(doc, items)
        End Sub
    End Class

    Public Class Endnotes
        Inherits NoteCollection(Of Endnote)
        Friend Sub New(ByVal doc As Document, ByVal items As IEnumerable(Of Endnote))
            MyBase.New(doc, items)
        End Sub
    End Class

    Public Class PageSetup
        Private ReadOnly sec As Section
        Friend Sub New(ByVal s As Section)
            sec = s
        End Sub
        Public Property Orientation As WdOrientation
            Get
                Return sec.Orient
            End Get
            Set(ByVal value As WdOrientation)
                sec.Orient = value
            End Set
        End Property
    End Class

    Public Class HeaderFooter
        Public ReadOnly Property Range As Range
        Friend Sub New(ByVal st As Story)
            Range = New Range(st, 0, st.Text.Length)
        End Sub
    End Class

    ''' <summary>A section: from its start to the next section's start; its own header and footer stories.</summary>
    <Serializable> Public Class Section
        Inherits Anchored
        Friend Orient As WdOrientation
        Friend HeaderStory, FooterStory As Story

        Friend Sub New(ByVal doc As Document, ByVal start As Integer)
            Rng = New Range(doc.Main, start, start) With {.Sticky = True}
            HeaderStory = New Story(doc, WdStoryType.wdPrimaryHeaderStory, "") With {.Owner = Me}
            FooterStory = New Story(doc, WdStoryType.wdPrimaryFooterStory, "") With {.Owner = Me}
        End Sub

        Friend Overrides ReadOnly Property DiesEmpty As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Rng.Document.Sections.List.IndexOf(Me) + 1
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Dim l = Rng.Document.Sections.List
                Dim i = l.IndexOf(Me)
                Return New Range(Rng.Story, Rng.S, If(i + 1 < l.Count, l(i + 1).Rng.S, Rng.Story.Text.Length))
            End Get
        End Property

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return New PageSetup(Me)
            End Get
        End Property

        Public ReadOnly Property Headers(ByVal Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                ' Index is ignored here and in Footers, so every kind of header or footer gives
                ' the one primary story; Word keeps separate first-page and even-page headers and
                ' footers.
                Return New HeaderFooter(HeaderStory)
            End Get
        End Property

        Public ReadOnly Property Footers(ByVal Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                Return New HeaderFooter(FooterStory)
            End Get
        End Property

        ''' <summary>Header and footer go on into the next section, as Word links them by default.</summary>
        Private Shared Sub CopyStory(ByVal src As Story, ByVal dst As Story)
            Dim r = New Range(dst, 0, dst.Text.Length)
            r.FormattedText = New Range(src, 0, src.Text.Length)
        End Sub

        Friend Function SplitAt(ByVal p As Integer) As Section
            Dim n = New Section(Rng.Document, p) With {.Orient = Orient}
            ' The copy is made once, so later edits to either section's header or footer stay in
            ' that section, whereas Word's LinkToPrevious keeps linked headers showing the same
            ' text.
            CopyStory(HeaderStory, n.HeaderStory)
            CopyStory(FooterStory, n.FooterStory)
            Return n
        End Function
    End Class

    Public Class Sections
        Inherits WordCollection(Of Section)
        Friend Sub New(ByVal items As IEnumerable(Of Section))
            MyBase.New(items)
        End Sub

        Friend Sub Split(ByVal p As Integer)
            Dim cur = List.Last(Function(x) x.Rng.S <= p OrElse x Is List(0))
            If cur.Rng.S = p Then Return
            ' No section-break character enters the text; in Word each section but the last ends
            ' with one, which shows as Chr(12) in the range text.
            cur.Rng.Story.Items.Add(cur.SplitAt(p))
        End Sub
    End Class

    ''' <summary>Word's Find on a range or the selection; with MatchWildcards, Word's pattern language.</summary>
    Public Class Find
        Private ReadOnly rng As Range
        Public Property Text As String = ""
        Public Property MatchWildcards As Boolean
        Public Property Wrap As WdFindWrap

        Friend Sub New(ByVal r As Range)
            rng = r
        End Sub

        ''' <summary>Word's wildcards as a .NET pattern: ? * @ [!] {n,m} &lt; &gt; ( ) \ and ^p ^t.</summary>
        Friend Shared Function ToPattern(ByVal p As String, ByVal wild As Boolean) As String
            Dim sb As New Text.StringBuilder
            Dim i = 0
            Do While i < p.Length
                Dim c = p(i)
                ' ^p and ^t work in wildcard patterns here too; Word does not accept ^p with
                ' wildcards and uses ^13 for the paragraph mark, which this code takes as the
                ' literal characters.
                If c = "^"c AndAlso i + 1 < p.Length AndAlso "pt".Contains(p(i + 1)) Then
                    sb.Append(If(p(i + 1) = "p"c, "\r", "\t")) : i += 1
                ElseIf Not wild Then
                    sb.Append(Regex.Escape(c))
                ElseIf c = "\"c AndAlso i + 1 < p.Length Then
                    sb.Append(Regex.Escape(p(i + 1))) : i += 1
                ElseIf c = "["c Then
                    Dim j = p.IndexOf("]"c, i + 1)
                    Dim body = p.Substring(i + 1, j - i - 1)
                    sb.Append("[" & If(body.StartsWith("!"), "^" & body.Substring(1), body).Replace("\", "\\") & "]") : i = j
                ElseIf c = "{"c Then
                    Dim j = p.IndexOf("}"c, i)
                    sb.Append(p.Substring(i, j - i + 1).Replace(";", ",")) : i = j
                Else
                    Select Case c
                        Case "?"c : sb.Append(".")
                        Case "*"c : sb.Append("[\s\S]*?")
                        Case "@"c : sb.Append("+")
                        Case "<"c : sb.Append("\b(?=\w)")
                        Case ">"c : sb.Append("\b(?<=\w)")
                        Case "("c, ")"c : sb.Append(c)
                        Case Else : sb.Append(Regex.Escape(c))
                    End Select
                End If
                i += 1
            Loop
            Return sb.ToString()
        End Function

        ''' <summary>All matches in the range (a collapsed range: from it to the story's end).</summary>
        Friend Function Matches() As List(Of Match)
            Dim pat = New Regex(ToPattern(Text, MatchWildcards), If(MatchWildcards, RegexOptions.None, RegexOptions.IgnoreCase))
            Dim t = rng.Story.Text
            Dim a = rng.S, b = If(rng.S = rng.E, t.Length, rng.E)
            Return pat.Matches(t.Substring(0, b), a).Cast(Of Match)().Where(Function(m) m.Length > 0).ToList()
        End Function

        ''' <summary>Finds the next match; the range becomes it.</summary>
        Public Function Execute(Optional ByVal FindText As Object = Nothing) As Boolean
            If FindText IsNot Nothing Then Text = CStr(FindText)
            ' Wrap is never read, so a search stops at the range's end; in Word, wdFindContinue
            ' carries the search on past the end of the search range.
            Dim ms = Matches()
            If ms.Count > 0 Then rng.SetRange(ms(0).Index, ms(0).Index + ms(0).Length)
            Return ms.Count > 0
        End Function
    End Class
End Namespace
