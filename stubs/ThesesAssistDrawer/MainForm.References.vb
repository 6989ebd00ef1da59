' Replacement for the ThesesAssistDrawer library: MainForm's part for the reference list, citations, notes, consecutive citations and reference formats.
' The list: "Reference" paragraphs, each starting "[n] ", under a "Reference Heading" paragraph at the end. A citation is a
' REF field to a hidden "_Ref" bookmark on an entry's "[n]"; a group of adjacent citations lies in a hidden "_Consec" bookmark.
Imports System.Text.RegularExpressions

Partial Public Class MainForm

    Public Property RefFormatSimplified As Boolean
    ''' <summary>Where a citation waits to go while the list is open (rbEditRefsNoNew).</summary>
    Private refPending As Word.Range

    ''' <summary>GB/T 7714 entry templates, one row per type in AddinRf* order: simplified, complete.</summary>
    Private Shared ReadOnly RefFormats As String(,) = {
        {"Author. Title[M]. Place: Publisher, Year.", "Author. Title: Other title information[M]. Other contributors. Edition. Place: Publisher, Year: Pages[Cited date]. URL. DOI."},
        {"Editor. Title[C]. Place: Publisher, Year.", "Editor. Title: Other title information[C]. Other contributors. Edition. Place: Publisher, Year: Pages[Cited date]. URL. DOI."},
        {"Author. Title[R]. Place: Publisher, Year.", "Author. Title: Report number[R]. Other contributors. Place: Publisher, Year: Pages[Cited date]. URL. DOI."},
        {"Author. Title[D]. Place: University, Year.", "Author. Title: Other title information[D]. Place: University, Year: Pages[Cited date]. URL. DOI."},
        {"Applicant. Title: Patent number[P]. Publication date.", "Applicant. Title: Patent number[P]. Publication date[Cited date]. URL. DOI."},
        {"Issuing body. Title: Standard number[S]. Place: Publisher, Year.", "Issuing body. Title: Standard number[S]. Place: Publisher, Year: Pages[Cited date]. URL. DOI."},
        {"Author. Title[M]//Editor. Book title. Place: Publisher, Year: Pages.", "Author. Title[M]//Editor. Book title: Other title information. Edition. Place: Publisher, Year: Pages[Cited date]. URL. DOI."},
        {"Author. Title[J]. Journal, Year, Volume(Issue): Pages.", "Author. Title[J]. Journal: Other title information, Year, Volume(Issue): Pages[Cited date]. URL. DOI."},
        {"Author. Title[N]. Newspaper, Date(Edition).", "Author. Title[N]. Newspaper, Date(Edition)[Cited date]. URL. DOI."},
        {"Author. Title[EB/OL]. (Update date)[Cited date]. URL.", "Author. Title: Other title information[EB/OL]. Place: Publisher, Year: Pages(Update date)[Cited date]. URL. DOI."},
        {"Author. Title[Z]. Place: Publisher, Year.", "Author. Title: Other title information[Z]. Place: Publisher, Year: Pages[Cited date]. URL. DOI."}}
    ''' <summary>Type labels in AddinTL* order, and media labels (tape, disk, CD-ROM, online).</summary>
    Private Shared ReadOnly TypeLabels As String() = {"M", "C", "R", "D", "P", "S", "J", "N", "A", "G", "DB", "CP", "EB", "CM", "DS", "Z"}
    Private Shared ReadOnly MediaLabels As String() = {"MT", "DK", "CD", "OL"}

#Region "The list and citations"
    Private Shared Function IsStyle(ByVal p As Word.Paragraph, ByVal name As String) As Boolean
        Return p.Range.Style.NameLocal = name
    End Function

    Private Function Entries() As List(Of Word.Paragraph)
        Return Doc.Paragraphs.Where(Function(p) IsStyle(p, "Reference")).ToList()
    End Function

    ''' <summary>The list's heading; made at the document's end when missing and make is True.</summary>
    Private Function ListHeading(ByVal make As Boolean) As Word.Paragraph
        Dim h = Doc.Paragraphs.LastOrDefault(Function(p) IsStyle(p, "Reference Heading"))
        If h IsNot Nothing OrElse Not make Then Return h
        AddThesisStyles(Doc)
        Dim e = Doc.Content.End
        Doc.Range(e - 1, e - 1).InsertAfter(If(Doc.Paragraphs.Last().Range.Text = vbCr, "", vbCr) & "References")
        h = Doc.Paragraphs.Last()
        h.Style = "Reference Heading"
        Return h
    End Function

    ''' <summary>An entry's "[n]".</summary>
    Private Function NumOf(ByVal p As Word.Paragraph) As Word.Range
        Dim s = p.Range.Start
        Return Doc.Range(s, s + p.Range.Text.IndexOf("]") + 1)
    End Function

    ''' <summary>The hidden bookmarks in r whose names start with prefix.</summary>
    Private Function Hidden(ByVal prefix As String, ByVal r As Word.Range) As List(Of Word.Bookmark)
        Return AllBookmarks(r).Where(Function(b) b.Name.StartsWith(prefix)).ToList()
    End Function

    Private Function NewBookmark(ByVal prefix As String, ByVal r As Word.Range) As Word.Bookmark
        Return Doc.Bookmarks.Add(prefix & Guid.NewGuid().ToString("N"), r)
    End Function

    ''' <summary>The entry that a field cites, or Nothing.</summary>
    Private Function Cited(ByVal f As Word.Field) As Word.Paragraph
        Dim n = RefTarget(f)
        If n Is Nothing OrElse Not Doc.Bookmarks.Exists(n) Then Return Nothing
        Dim p = Doc.Bookmarks(n).Range.Paragraphs(1)
        Return If(IsStyle(p, "Reference"), p, Nothing)
    End Function

    Private Function Citations(ByVal r As Word.Range) As List(Of Word.Field)
        Return r.Fields.Where(Function(f) Cited(f) IsNot Nothing).ToList()
    End Function

    ''' <summary>Points citation f (a REF field) at entry p: the hidden bookmark on its "[n]", made when missing.</summary>
    Private Sub Cite(ByVal f As Word.Field, ByVal p As Word.Paragraph)
        Dim b = Hidden("_Ref", NumOf(p)).FirstOrDefault()
        If b Is Nothing Then b = NewBookmark("_Ref", NumOf(p))
        f.Code.Text = "REF " & b.Name & " \h"
        f.Update()
    End Sub

    ''' <summary>In the list with a citation pending: cites the selected entry there and goes back; else a new entry, cited at the cursor.</summary>
    Public Sub AddinEditRefs()
        Dim p = Sel.Paragraphs(1), pending = refPending IsNot Nothing AndAlso IsStyle(p, "Reference")
        Dim r = If(pending, refPending, Sel.Range).Duplicate
        r.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        Dim f = Doc.Fields.Add(r, Word.WdFieldType.wdFieldRef)
        If pending Then
            Cite(f, p)
            refPending = Nothing
            r.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            JumpTo(r)
            Return
        End If
        Dim es = Entries(), e = If(es.LastOrDefault(), ListHeading(True)).Range.End
        Doc.Range(e - 1, e - 1).InsertAfter(vbCr & "[" & es.Count + 1 & "] ")
        p = Doc.Range(e, e).Paragraphs(1)
        p.Style = "Reference"
        Cite(f, p)
        JumpTo(Doc.Range(p.Range.End - 1, p.Range.End - 1))
    End Sub

    Public Sub AddinEditRefsNoNew()
        Dim h = ListHeading(False)
        If h Is Nothing Then Msg("There is no reference list.") : Return
        refPending = Sel.Range
        Dim s = If(Entries().FirstOrDefault(), h).Range.Start
        JumpTo(Doc.Range(s, s))
    End Sub

    Public Sub AddinEditRefsRestore()
        If refPending Is Nothing Then Msg("No citation place is pending.") : Return
        JumpTo(refPending)
        refPending = Nothing
    End Sub

    Public Sub AddinEditRefsEndNote()
        JumpTo(Doc.Endnotes.Add(Sel.Range).Range)
    End Sub

    Public Sub AddinInsertFootNote()
        JumpTo(Doc.Footnotes.Add(Sel.Range).Range)
    End Sub

    ''' <summary>Entries ordered by first citation (uncited ones last), renumbered with their bookmarks; then every citation updated.</summary>
    Public Sub AddinSortRefs()
        Dim es = Entries()
        If es.Count = 0 Then Msg("There is no reference list.") : Return
        Dim citedOrder = Doc.Fields.Select(AddressOf Cited).Where(Function(p) p IsNot Nothing).Select(Function(p) p.Range.Start).Distinct().ToList()
        Dim src = es.Select(Function(p) New With {
            .Body = Regex.Replace(p.Range.Text.TrimEnd(vbCr(0)), "^\[\d+\]\s*", ""),
            .Names = Hidden("_Ref", NumOf(p)).Select(Function(b) b.Name).ToList(),
            .Rank = If(citedOrder.Contains(p.Range.Start), citedOrder.IndexOf(p.Range.Start), Integer.MaxValue)}).OrderBy(Function(x) x.Rank).ToList()
        For i = 0 To es.Count - 1
            Dim r = es(i).Range
            Doc.Range(r.Start, r.End - 1).Text = "[" & i + 1 & "] " & src(i).Body
            For Each n In src(i).Names
                Doc.Bookmarks.Add(n, NumOf(es(i)))
            Next
        Next
        Doc.Fields.Update()
        Hidden("_Consec", Doc.Content).ForEach(Sub(g) Render(g))
    End Sub
#End Region

#Region "Consecutive citations"
    ''' <summary>
    ''' Renders a group split ("[1][2][3]", each field updated) or merged (its first field locked showing
    ''' "[1-3]", the others locked and empty), in its current form or, with toggle, the other one.
    ''' </summary>
    Private Sub Render(ByVal g As Word.Bookmark, Optional ByVal toggle As Boolean = False)
        Dim fs = Citations(g.Range), ns As New List(Of Integer)
        Dim merge = fs(0).Locked Xor toggle
        ' Updated from the last, and the first field never emptied: an empty field stays before text put in at its place.
        For Each f In Enumerable.Reverse(fs)
            f.Locked = False : f.Update()
            ns.Add(CInt(f.Result.Text.Trim("["c, "]"c)))
        Next
        If merge Then
            For Each f In fs
                If f IsNot fs(0) Then f.Result.Text = ""
                f.Locked = True
            Next
            fs(0).Result.Text = "[" & Span(ns) & "]"
        End If
        Doc.Bookmarks.Add(g.Name, Doc.Range(fs(0).Result.Start, fs.Last().Result.End))
    End Sub

    ''' <summary>Numbers as a merged group shows them: sorted, a run of three or more as "a-b", e.g. "1-3,5".</summary>
    Private Shared Function Span(ByVal ns As List(Of Integer)) As String
        Dim l = ns.Distinct().OrderBy(Function(n) n).ToList(), parts As New List(Of String), i = 0
        Do While i < l.Count
            Dim j = i
            Do While j + 1 < l.Count AndAlso l(j + 1) = l(j) + 1
                j += 1
            Loop
            parts.Add(If(j - i >= 2, l(i) & "-" & l(j), String.Join(",", l.GetRange(i, j - i + 1))))
            i = j + 1
        Loop
        Return String.Join(",", parts)
    End Function

    Private Function GroupAtSel() As Word.Bookmark
        Return Hidden("_Consec", Doc.Content).FirstOrDefault(Function(b) Sel.Range.InRange(b.Range))
    End Function

    Public Sub AddinPreCheck4mnuConsec()
        Dim g = GroupAtSel()
        rbConsecToggleMerge.Enabled = g IsNot Nothing
        If g IsNot Nothing Then rbConsecToggleMerge.Label = If(Citations(g.Range)(0).Locked, "Split", "Merge")
    End Sub

    Private Sub rbConsecToggleMerge_Click(ByVal sender As Object, ByVal e As RibbonControlEventArgs)
        Dim g = GroupAtSel()
        If g Is Nothing Then Msg("The selection is not in a group of consecutive citations.") Else Render(g, True)
    End Sub

    Public Sub AddinConsecBookmark()
        Dim fs = Citations(Sel.Range)
        If fs.Count < 2 OrElse Enumerable.Range(1, fs.Count - 1).Any(Function(i) fs(i).Result.Start <> fs(i - 1).Result.End) Then
            Msg("Select two or more adjacent citations.") : Return
        End If
        NewBookmark("_Consec", Doc.Range(fs(0).Result.Start, fs.Last().Result.End))
    End Sub

    Public Sub AddinConsecUpdate()
        Dim gs = Hidden("_Consec", Doc.Content)
        If gs.Count = 0 Then Msg("There is no group of consecutive citations.")
        gs.ForEach(Sub(g) Render(g))
    End Sub
#End Region

#Region "Reference formats and labels"
    Private Sub RefFormat(ByVal i As Integer)
        Sel.TypeText(RefFormats(i, If(RefFormatSimplified, 0, 1)))
    End Sub

    Private Sub TypeLabel(ByVal i As Integer)
        Sel.TypeText("[" & TypeLabels(i) & "]")
    End Sub

    ''' <summary>"/XX" into the last type label before the cursor in its paragraph ("[J]" -> "[J/OL]"), else "[XX]".</summary>
    Private Sub MediaLabel(ByVal i As Integer)
        Dim r = Sel.Paragraphs(1).Range
        r.End = Sel.Start
        Dim m = Regex.Match(r.Text, "\[(" & String.Join("|", TypeLabels) & ")\]", RegexOptions.RightToLeft)
        If Not m.Success Then Sel.TypeText("[" & MediaLabels(i) & "]") : Return
        Dim p = r.Start + m.Index + m.Length - 1
        r.SetRange(p, p)
        r.InsertAfter("/" & MediaLabels(i))
    End Sub


    Public Sub AddinRfMonograph()
        RefFormat(0)
    End Sub

    Public Sub AddinRfPaperCollection()
        RefFormat(1)
    End Sub

    Public Sub AddinRfReport()
        RefFormat(2)
    End Sub

    Public Sub AddinRfDissertation()
        RefFormat(3)
    End Sub

    Public Sub AddinRfPatent()
        RefFormat(4)
    End Sub

    Public Sub AddinRfStandard()
        RefFormat(5)
    End Sub

    Public Sub AddinRfMonographSub()
        RefFormat(6)
    End Sub

    Public Sub AddinRfJournalSub()
        RefFormat(7)
    End Sub

    Public Sub AddinRfNewspaperSub()
        RefFormat(8)
    End Sub

    Public Sub AddinRfElectronicResource()
        RefFormat(9)
    End Sub

    Public Sub AddinRfOtherRef()
        RefFormat(10)
    End Sub

    Public Sub AddinTLMonograph()
        TypeLabel(0)
    End Sub

    Public Sub AddinTLPaperColl()
        TypeLabel(1)
    End Sub

    Public Sub AddinTLReport()
        TypeLabel(2)
    End Sub

    Public Sub AddinTLDissertation()
        TypeLabel(3)
    End Sub

    Public Sub AddinTLPatent()
        TypeLabel(4)
    End Sub

    Public Sub AddinTLStandard()
        TypeLabel(5)
    End Sub

    Public Sub AddinTLJournalTL()
        TypeLabel(6)
    End Sub

    Public Sub AddinTLNewspaper()
        TypeLabel(7)
    End Sub

    Public Sub AddinTLArchives()
        TypeLabel(8)
    End Sub

    Public Sub AddinTLAssembly()
        TypeLabel(9)
    End Sub

    Public Sub AddinTLDatabase()
        TypeLabel(10)
    End Sub

    Public Sub AddinTLProgram()
        TypeLabel(11)
    End Sub

    Public Sub AddinTLElectronicBulletin()
        TypeLabel(12)
    End Sub

    Public Sub AddinTLMap()
        TypeLabel(13)
    End Sub

    Public Sub AddinTLDataSet()
        TypeLabel(14)
    End Sub

    Public Sub AddinTLOtherRef()
        TypeLabel(15)
    End Sub

    Public Sub AddinTLMagneticTape()
        MediaLabel(0)
    End Sub

    Public Sub AddinTLDisk()
        MediaLabel(1)
    End Sub

    Public Sub AddinTLCdRom()
        MediaLabel(2)
    End Sub

    Public Sub AddinTLOnline()
        MediaLabel(3)
    End Sub
#End Region
End Class
