' Stand-in for Word's object model: fields (the story holds a field's result; its code is a story of
' its own; Update computes SEQ, REF, STYLEREF, PAGE, NUMPAGES and TOC) and bookmarks.
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word
    <Serializable> Public Class Field
        Inherits Anchored
        Friend ReadOnly CodeStory As Story
        Public Property Locked As Boolean

        Friend Sub New(ByVal result As Range, ByVal code As String)
            Rng = result : Rng.Sticky = True
            CodeStory = New Story(result.Document, WdStoryType.wdMainTextStory, code)
        End Sub

        Friend Overrides Function CopyTo(ByVal st As Story, ByVal s As Integer, ByVal e As Integer) As Anchored
            Return New Field(New Range(st, s, e), CodeStory.Text) With {.Locked = Locked}
        End Function

        Public ReadOnly Property Code As Range
            Get
                Return New Range(CodeStory, 0, CodeStory.Text.Length)
            End Get
        End Property

        Public ReadOnly Property Result As Range
            Get
                Return Rng
            End Get
        End Property

        Public ReadOnly Property Type As WdFieldType
            Get
                ' Only these six keywords give a type; any other code reads as wdFieldEmpty here,
                ' whereas Word reports that field's own type, such as wdFieldDate for DATE.
                Select Case Word(0).ToUpperInvariant()
                    Case "SEQ" : Return WdFieldType.wdFieldSequence
                    Case "REF" : Return WdFieldType.wdFieldRef
                    Case "STYLEREF" : Return WdFieldType.wdFieldStyleRef
                    Case "PAGE" : Return WdFieldType.wdFieldPage
                    Case "NUMPAGES" : Return WdFieldType.wdFieldNumPages
                    Case "TOC" : Return WdFieldType.wdFieldTOC
                End Select
                Return WdFieldType.wdFieldEmpty
            End Get
        End Property

        ''' <summary>The code's words; a quoted word keeps its spaces, without the quotes.</summary>
        Friend Function Word(ByVal i As Integer) As String
            Dim w = Regex.Matches(CodeStory.Text, """([^""]*)""|\S+").Cast(Of Match)().Select(Function(m) If(m.Groups(1).Success, m.Groups(1).Value, m.Value)).ToList()
            Return If(i < w.Count, w(i), "")
        End Function

        ''' <summary>The word after a switch such as \o or \b, or Nothing; "" for a switch with no value.</summary>
        Friend Function Switch(ByVal name As String) As String
            For i = 1 To 40
                If Word(i) = "" Then Exit For
                If String.Equals(Word(i), name, StringComparison.OrdinalIgnoreCase) Then
                    Dim v = Word(i + 1)
                    Return If(v.StartsWith("\"), "", v)
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Word's Field.Update is a function that returns True when the update succeeds; here it
        ''' returns nothing, and a locked field or one of an unhandled type keeps its old result.
        ''' </summary>
        Public Sub Update()
            If Locked Then Return
            Dim v = Compute()
            If v IsNot Nothing AndAlso v <> Rng.Text Then Rng.Text = v
        End Sub

        Private Function Compute() As String
            Dim doc = Rng.Document
            Select Case Type
                Case WdFieldType.wdFieldSequence
                    Dim n = 0
                    For Each f In doc.Main.ItemsIn(Of Field)(0, doc.Main.Text.Length).Where(Function(x) x.Type = WdFieldType.wdFieldSequence AndAlso String.Equals(x.Word(1), Word(1), StringComparison.OrdinalIgnoreCase))
                        Dim r = f.Switch("\r")
                        n = If(String.IsNullOrEmpty(r), n + 1, CInt(r))
                        If f Is Me Then Return CStr(n)
                    Next
                    Return CStr(n + 1)
                Case WdFieldType.wdFieldRef
                    If Not doc.Bookmarks.Exists(Word(1)) Then Return "Error! Reference source not found."
                    Return doc.Bookmarks(Word(1)).Range.Text.TrimEnd(vbCr(0))
                Case WdFieldType.wdFieldStyleRef
                    Return StyleRef(doc)
                ' PAGE gives the number of the section the field is in, and NUMPAGES the count of
                ' sections, so one section stands for one page, whereas Word counts laid-out
                ' pages.
                Case WdFieldType.wdFieldPage
                    Return CStr(SectionAt(doc).Index)
                Case WdFieldType.wdFieldNumPages
                    Return CStr(doc.Sections.Count)
                Case WdFieldType.wdFieldTOC
                    Return Toc(doc)
            End Select
            Return Nothing
        End Function

        Private Function SectionAt(ByVal doc As Document) As Section
            If Rng.Story.Owner IsNot Nothing Then Return Rng.Story.Owner
            Return doc.Sections.List.Last(Function(x) x.Rng.S <= Rng.S OrElse x.Index = 1)
        End Function

        ''' <summary>The nearest paragraph of the style before the field (from a header: its section's first), else after.</summary>
        Private Function StyleRef(ByVal doc As Document) As String
            Dim all = doc.Paragraphs.Where(Function(x) String.Equals(x.Fmt.StyleName, Word(1), StringComparison.OrdinalIgnoreCase)).ToList()
            Dim pos = Rng.S, p As Paragraph
            If Rng.Story.Owner IsNot Nothing Then
                Dim sr = Rng.Story.Owner.Range
                p = all.FirstOrDefault(Function(x) x.Range.S >= sr.S AndAlso x.Range.S < Math.Max(sr.E, sr.S + 1))
                pos = sr.S
            Else
                p = Nothing
            End If
            If p Is Nothing Then p = all.LastOrDefault(Function(x) x.Range.S <= pos)
            If p Is Nothing Then p = all.FirstOrDefault()
            If p Is Nothing Then Return "Error! No text of specified style in document."
            If Switch("\n") IsNot Nothing Then Return p.Range.ListFormat.ListString
            Return p.Range.Text.TrimEnd(vbCr(0))
        End Function

        ''' <summary>One line per heading of the \o levels (inside the \b bookmark when given): number and text.</summary>
        Private Function Toc(ByVal doc As Document) As String
            Dim lv = If(Switch("\o"), "1-3").Split("-"c)
            Dim lo = CInt(lv(0)), hi = CInt(lv(lv.Length - 1))
            Dim scope = doc.Content
            Dim b = Switch("\b")
            If Not String.IsNullOrEmpty(b) AndAlso doc.Bookmarks.Exists(b) Then scope = doc.Bookmarks(b).Range
            Dim lines As New List(Of String)
            For Each p In scope.Paragraphs
                If p.Range.InRange(Rng) Then Continue For
                Dim st = DirectCast(p.Style, Style)
                If st.ListTemplate Is Nothing OrElse st.ListLevelNumber < lo OrElse st.ListLevelNumber > hi Then Continue For
                Dim num = p.Range.ListFormat.ListString
                ' Entries hold no page numbers here; Word's table of contents puts one after each
                ' entry unless the code has the \n switch.
                lines.Add(If(num = "", "", num & " ") & p.Range.Text.TrimEnd(vbCr(0)))
            Next
            If lines.Count = 0 Then Return "No table of contents entries found."
            Return String.Join(vbCr, lines)
        End Function
    End Class

    Public Class Fields
        Inherits WordCollection(Of Field)

        Friend Sub New(ByVal items As IEnumerable(Of Field))
            MyBase.New(items)
        End Sub

        ''' <summary>A field at the range, in place of its text: Text is the code (after the type's keyword).</summary>
        Public Function Add(ByVal Range As Range, Optional ByVal Type As Object = WdFieldType.wdFieldEmpty, Optional ByVal Text As Object = Nothing, Optional ByVal PreserveFormatting As Object = False) As Field
            ' PreserveFormatting is ignored; in Word a True value adds \* MERGEFORMAT to the field
            ' code.
            Dim code = If(Text Is Nothing, "", CStr(Text)).Trim()
            Dim kw = New Dictionary(Of Integer, String) From {{WdFieldType.wdFieldRef, "REF"}, {WdFieldType.wdFieldSequence, "SEQ"}, {WdFieldType.wdFieldTOC, "TOC"}, {WdFieldType.wdFieldNumPages, "NUMPAGES"}, {WdFieldType.wdFieldPage, "PAGE"}, {WdFieldType.wdFieldStyleRef, "STYLEREF"}}
            If kw.ContainsKey(CInt(Type)) Then code = (kw(CInt(Type)) & " " & code).Trim()
            Dim a = Range.S
            Range.Story.Replace(Range.S, Range.E, "")
            Dim f = New Field(New Range(Range.Story, a, a), code)
            Range.Story.Items.Add(f)
            f.Rng.Text = " "
            f.Update()
            Range.SetRange(f.Rng.S, f.Rng.E)
            Return f
        End Function

        ''' <summary>Updates every field; 0 as in Word when none failed.</summary>
        Public Function Update() As Integer
            For Each f In List
                f.Update()
            Next
            ' Always 0 here, even if a field could not be computed; Word returns the index of the
            ' first field that failed to update.
            Return 0
        End Function

        ''' <summary>-1 when all are locked, 0 when none is, 9999999 when mixed (Word's wdUndefined).</summary>
        Public Property Locked As Integer
            Get
                If List.All(Function(f) f.Locked) Then Return -1
                Return If(List.Any(Function(f) f.Locked), 9999999, 0)
            End Get
            Set(ByVal value As Integer)
                For Each f In List
                    f.Locked = value <> 0
                Next
            End Set
        End Property
    End Class

    <Serializable> Public Class Bookmark
        Inherits Anchored
        Public ReadOnly Property Name As String

        Friend Sub New(ByVal name As String, ByVal r As Range)
            Me.Name = name : Rng = r
        End Sub

        Friend Overrides ReadOnly Property DiesEmpty As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Return Rng.Duplicate
            End Get
        End Property

        Public ReadOnly Property Start As Integer
            Get
                Return Rng.S
            End Get
        End Property

        Public ReadOnly Property [End] As Integer
            Get
                Return Rng.E
            End Get
        End Property

        ''' <summary>Deletes the bookmark, not its text.</summary>
        Public Overrides Sub Delete()
            Rng.Story.Items.Remove(Me)
        End Sub
    End Class

    ''' <summary>Names starting with "_" are hidden: listed only while ShowHidden is True.</summary>
    Public Class Bookmarks
        Inherits WordCollection(Of Bookmark)
        Private ReadOnly doc As Document

        Friend Sub New(ByVal doc As Document, ByVal items As IEnumerable(Of Bookmark))
            MyBase.New(items.Where(Function(b) doc.ShowHidden OrElse Not b.Name.StartsWith("_")))
            Me.doc = doc
        End Sub

        Public Property ShowHidden As Boolean
            Get
                Return doc.ShowHidden
            End Get
            Set(ByVal value As Boolean)
                doc.ShowHidden = value
            End Set
        End Property

        Private Function Find(ByVal name As String) As Bookmark
            Return doc.Main.Items.OfType(Of Bookmark)().FirstOrDefault(Function(b) String.Equals(b.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Protected Overrides Function ByName(ByVal name As String) As Bookmark
            Return Find(name)
        End Function

        Public Function Exists(ByVal Name As String) As Boolean
            Return Find(Name) IsNot Nothing
        End Function

        ''' <summary>Word's rule: a letter (or "_" for a hidden one) first, then letters, digits, "_"; 40 at most.</summary>
        Public Function Add(ByVal Name As String, Optional ByVal Range As Object = Nothing) As Bookmark
            If Name Is Nothing OrElse Not Regex.IsMatch(Name, "^[\p{L}_][\p{L}\p{N}_]{0,39}$") Then Throw New ArgumentException("Bad bookmark name.")
            Dim r = If(Range Is Nothing, doc.ActiveWindow.Selection.Range, DirectCast(Range, Range))
            Dim old = Find(Name)
            If old IsNot Nothing Then old.Delete()
            Dim b = New Bookmark(Name, New Range(doc.Main, r.S, r.E))
            doc.Main.Items.Add(b)
            Return b
        End Function
    End Class
End Namespace
