' Stand-in for Word's object model: paragraphs, their formats and borders, styles, and the one
' multilevel list that numbers Heading 1-6.
Namespace Microsoft.Office.Interop.Word
    Public Class Paragraph
        Public ReadOnly Property Range As Range

        Friend Sub New(ByVal r As Range)
            Range = r
        End Sub

        Friend ReadOnly Property Fmt As ParaFormat
            Get
                Return Range.Story.FormatAt(Math.Max(Range.S, Range.E - 1))
            End Get
        End Property

        Public Property Style As Object
            Get
                Return Range.Style
            End Get
            Set(ByVal value As Object)
                Range.Style = value
            End Set
        End Property

        Public ReadOnly Property Format As ParagraphFormat
            Get
                Return New ParagraphFormat({Fmt})
            End Get
        End Property

        Public Property Alignment As WdParagraphAlignment
            Get
                Return Fmt.Alignment
            End Get
            Set(ByVal value As WdParagraphAlignment)
                Fmt.Alignment = value
            End Set
        End Property

        Public Property FirstLineIndent As Single
            Get
                Return Fmt.FirstLineIndent
            End Get
            Set(ByVal value As Single)
                Fmt.FirstLineIndent = value
            End Set
        End Property

        Public Property KeepWithNext As Boolean
            Get
                Return Fmt.KeepWithNext
            End Get
            Set(ByVal value As Boolean)
                Fmt.KeepWithNext = value
            End Set
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders({Fmt.Borders})
            End Get
        End Property
    End Class

    Public Class Paragraphs
        Inherits WordCollection(Of Paragraph)
        Friend Sub New(ByVal items As IEnumerable(Of Paragraph))
            MyBase.New(items)
        End Sub
    End Class

    ''' <summary>Paragraph properties of a range, a paragraph or a style: read from the first, set on all.</summary>
    Public Class ParagraphFormat
        Private ReadOnly targets As IList(Of ParaFormat)

        Friend Sub New(ByVal targets As IList(Of ParaFormat))
            Me.targets = targets
        End Sub

        ''' <summary>
        ''' In this stub, getters read only the first target, so paragraphs with mixed values give
        ''' the first one's value. Word instead returns wdUndefined when the values differ.
        ''' </summary>
        Public Property Alignment As WdParagraphAlignment
            Get
                Return targets(0).Alignment
            End Get
            Set(ByVal value As WdParagraphAlignment)
                For Each t In targets : t.Alignment = value : Next
            End Set
        End Property

        Public Property FirstLineIndent As Single
            Get
                Return targets(0).FirstLineIndent
            End Get
            Set(ByVal value As Single)
                For Each t In targets : t.FirstLineIndent = value : Next
            End Set
        End Property

        Public Property KeepWithNext As Boolean
            Get
                Return targets(0).KeepWithNext
            End Get
            Set(ByVal value As Boolean)
                For Each t In targets : t.KeepWithNext = value : Next
            End Set
        End Property

        Public Property LineSpacingRule As WdLineSpacing
            Get
                Return targets(0).LineSpacingRule
            End Get
            Set(ByVal value As WdLineSpacing)
                For Each t In targets : t.LineSpacingRule = value : Next
            End Set
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(targets.Select(Function(t) t.Borders).ToList())
            End Get
        End Property
    End Class

    ''' <summary>The borders of one or more things (paragraphs, a table, a row, a picture): widths per edge.</summary>
    Public Class Borders
        Private ReadOnly targets As IList(Of Integer())

        Friend Sub New(ByVal targets As IList(Of Integer()))
            Me.targets = targets
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As WdBorderType) As Border
            Get
                Return New Border(targets, -CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>True when any outer edge has a line; setting it draws or clears all four.</summary>
        Public Property Enable As Boolean
            Get
                Return targets.Any(Function(t) t.Take(4).Any(Function(w) w > 0))
            End Get
            Set(ByVal value As Boolean)
                For Each t In targets
                    For i = 0 To 3
                        t(i) = If(value, If(t(i) > 0, t(i), WdLineWidth.wdLineWidth050pt), 0)
                    Next
                Next
            End Set
        End Property
    End Class

    Public Class Border
        Private ReadOnly targets As IList(Of Integer())
        Private ReadOnly edge As Integer

        Friend Sub New(ByVal targets As IList(Of Integer()), ByVal edge As Integer)
            Me.targets = targets : Me.edge = edge
        End Sub

        Public Property LineWidth As WdLineWidth
            Get
                Return CType(targets(0)(edge), WdLineWidth)
            End Get
            Set(ByVal value As WdLineWidth)
                For Each t In targets : t(edge) = value : Next
            End Set
        End Property

        ''' <summary>
        ''' Only single or none is reported here. Setting any style other than none draws a line of
        ''' the existing width or a half-point width. Word keeps and reports the line style that was
        ''' chosen.
        ''' </summary>
        Public Property LineStyle As WdLineStyle
            Get
                Return If(targets(0)(edge) > 0, WdLineStyle.wdLineStyleSingle, WdLineStyle.wdLineStyleNone)
            End Get
            Set(ByVal value As WdLineStyle)
                For Each t In targets
                    t(edge) = If(value = WdLineStyle.wdLineStyleNone, 0, If(t(edge) > 0, t(edge), WdLineWidth.wdLineWidth050pt))
                Next
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return LineStyle <> WdLineStyle.wdLineStyleNone
            End Get
            Set(ByVal value As Boolean)
                LineStyle = If(value, WdLineStyle.wdLineStyleSingle, WdLineStyle.wdLineStyleNone)
            End Set
        End Property
    End Class

    <Serializable> Public Class Style
        Friend ReadOnly Doc As Document
        Friend ReadOnly Fmt As New ParaFormat
        Private ReadOnly isBuiltIn As Boolean
        Private list As ListTemplate
        Private level As Integer

        Friend Sub New(ByVal doc As Document, ByVal name As String, ByVal builtIn As Boolean)
            Me.Doc = doc : Fmt.StyleName = name : isBuiltIn = builtIn
        End Sub

        Public ReadOnly Property NameLocal As String
            Get
                Return Fmt.StyleName
            End Get
        End Property

        ''' <summary>
        ''' Every style reports itself as a paragraph style in this stub, and Styles.Add ignores its
        ''' Type argument. In Word, character, table and list styles keep their own type.
        ''' </summary>
        Public ReadOnly Property Type As WdStyleType
            Get
                Return WdStyleType.wdStyleTypeParagraph
            End Get
        End Property

        Public ReadOnly Property BuiltIn As Boolean
            Get
                Return isBuiltIn
            End Get
        End Property

        ''' <summary>True when some paragraph of the document has this style.</summary>
        Public ReadOnly Property InUse As Boolean
            Get
                ' Only main-story paragraphs count here, so a style that was created but never
                ' applied gives False. Word reports True for any style created in the document.
                Return Doc.Main.Marks.Any(Function(m) String.Equals(m.StyleName, NameLocal, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return New ParagraphFormat({Fmt})
            End Get
        End Property

        Public ReadOnly Property ListTemplate As ListTemplate
            Get
                Return list
            End Get
        End Property

        Public ReadOnly Property ListLevelNumber As Integer
            Get
                Return level
            End Get
        End Property

        Public Sub LinkToListTemplate(ByVal ListTemplate As ListTemplate, Optional ByVal ListLevelNumber As Integer = 1)
            list = ListTemplate : level = ListLevelNumber
        End Sub

        ''' <summary>Deletes the style; its paragraphs become Normal. Built-in styles can't be deleted.</summary>
        Public Sub Delete()
            If isBuiltIn Then Throw New InvalidOperationException("This style cannot be deleted.")
            Dim normal = Doc.Styles("Normal").Fmt
            For Each m In Doc.Main.Marks.Where(Function(x) String.Equals(x.StyleName, NameLocal, StringComparison.OrdinalIgnoreCase))
                m.ApplyStyle(normal)
            Next
            Doc.StyleList.Remove(Me)
        End Sub
    End Class

    Public Class Styles
        Inherits WordCollection(Of Style)
        Private ReadOnly doc As Document

        Friend Sub New(ByVal doc As Document)
            MyBase.New(doc.StyleList)
            Me.doc = doc
        End Sub

        Protected Overrides Function ByName(ByVal name As String) As Style
            Return doc.StyleList.FirstOrDefault(Function(s) String.Equals(s.NameLocal, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function Add(ByVal Name As String, Optional ByVal Type As Object = WdStyleType.wdStyleTypeParagraph) As Style
            If ByName(Name) IsNot Nothing Then Throw New ArgumentException("A style with this name already exists.")
            Dim st = New Style(doc, Name, False)
            doc.StyleList.Add(st)
            Return st
        End Function

        ''' <summary>Word's built-in styles that the jobs meet; Heading 1-6 numbered by the heading list.</summary>
        Friend Sub AddBuiltIns()
            ' Only these built-in names exist in this stub, so looking up any other Word built-in
            ' style by name throws.
            For Each n In {"Normal", "Title", "Caption", "TOC 1", "TOC 2", "TOC 3", "Header", "Footer", "Footnote Text", "Endnote Text"}
                doc.StyleList.Add(New Style(doc, n, True))
            Next
            For i = 1 To 6
                Dim h = New Style(doc, "Heading " & i, True)
                h.Fmt.KeepWithNext = True
                h.LinkToListTemplate(doc.HeadingList, i)
                doc.StyleList.Add(h)
            Next
            ByName("Title").Fmt.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
        End Sub
    End Class

    <Serializable> Public Class ListLevel
        Public Property NumberFormat As String
        Public Property NumberStyle As WdListNumberStyle
        Public Property StartAt As Integer = 1
    End Class

    <Serializable> Public Class ListTemplate
        Private ReadOnly levels As New List(Of ListLevel)

        Friend Sub New()
            For i = 1 To 9
                levels.Add(New ListLevel With {.NumberFormat = String.Join(".", Enumerable.Range(1, i).Select(Function(k) "%" & k))})
            Next
        End Sub

        Public ReadOnly Property ListLevels As WordCollection(Of ListLevel)
            Get
                Return New WordCollection(Of ListLevel)(levels)
            End Get
        End Property

        ''' <summary>The number of a paragraph at level lvl; ancestors' numbers in it are Arabic (legal style).</summary>
        Friend Function Render(ByVal lvl As Integer, ByVal counters As Integer()) As String
            Dim s = levels(lvl - 1).NumberFormat
            For k = 1 To lvl
                Dim n = counters(k)
                ' Only wdListNumberStyleSimpChinNum3 changes the digits here; any other number
                ' style, such as Roman, still renders as Arabic, unlike Word.
                s = s.Replace("%" & k, If(k = lvl AndAlso levels(k - 1).NumberStyle = WdListNumberStyle.wdListNumberStyleSimpChinNum3, Chinese(n), CStr(n)))
            Next
            Return s
        End Function

        Private Shared Function Chinese(ByVal n As Integer) As String
            Const d = "〇一二三四五六七八九"
            If n < 10 Then Return d(n)
            Return If(n >= 20, d(n \ 10).ToString(), "") & "十" & If(n Mod 10 > 0, d(n Mod 10).ToString(), "")
        End Function
    End Class

    ''' <summary>The list numbering of a range's first paragraph.</summary>
    Public Class ListFormat
        Private ReadOnly rng As Range

        Friend Sub New(ByVal r As Range)
            rng = r
        End Sub

        Private ReadOnly Property Style As Style
            Get
                Return DirectCast(rng.Style, Style)
            End Get
        End Property

        Public ReadOnly Property ListTemplate As ListTemplate
            Get
                Return Style.ListTemplate
            End Get
        End Property

        Public ReadOnly Property ListLevelNumber As Integer
            Get
                Return Style.ListLevelNumber
            End Get
        End Property

        ''' <summary>The paragraph's number as Word shows it, counted over the document's paragraphs.</summary>
        Public ReadOnly Property ListString As String
            Get
                Dim doc = rng.Document
                Dim target = rng.Story.FormatAt(rng.S)
                Dim counters(9) As Integer
                For Each m In doc.Main.Marks
                    Dim st = doc.Styles.List.FirstOrDefault(Function(x) String.Equals(x.NameLocal, m.StyleName, StringComparison.OrdinalIgnoreCase))
                    If st Is Nothing OrElse st.ListTemplate Is Nothing Then Continue For
                    Dim lvl = st.ListLevelNumber
                    If m.RestartList OrElse counters(lvl) = 0 Then counters(lvl) = st.ListTemplate.ListLevels(lvl).StartAt - 1
                    counters(lvl) += 1
                    For k = lvl + 1 To 9
                        counters(k) = 0
                    Next
                    If m Is target Then Return st.ListTemplate.Render(lvl, counters)
                Next
                Return ""
            End Get
        End Property

        ''' <summary>Restarts (ContinuePreviousList False) or continues the numbering at these paragraphs.</summary>
        Public Sub ApplyListTemplate(ByVal ListTemplate As ListTemplate, Optional ByVal ContinuePreviousList As Object = True)
            For Each p In rng.Paragraphs
                ' The ListTemplate argument is ignored in this stub. Only the restart flag is set,
                ' and the numbering still comes from the paragraph's style, whereas Word applies
                ' the given template.
                p.Fmt.RestartList = Not CBool(ContinuePreviousList)
            Next
        End Sub
    End Class
End Namespace
