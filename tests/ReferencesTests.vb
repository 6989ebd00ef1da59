' Tests for the reference list, citations, notes, consecutive citations, reference formats and labels.
Imports WordHost
Public Class ReferencesTests
    ''' <summary>The cursor at pos, sbEditRefs (a new entry cited there), then body typed into the entry.</summary>
    Private Shared Sub NewRef(ByVal w As Session, ByVal pos As Integer, Optional ByVal body As String = "")
        w.Doc.Range(pos, pos).Select()
        w.Click("sbEditRefs")
        w.App.Selection.TypeText(body)
    End Sub

    <Fact> Public Sub EditRefsMakesTheListAddsAnEntryAndCitesIt()
        Dim w = Started("Intro text." & vbCr)
        NewRef(w, 5)
        Assert.Equal("Intro[1] text." & vbCr & "References" & vbCr & "[1] " & vbCr, w.Doc.Content.Text)
        Assert.Equal(w.Doc.Content.End - 1, w.App.Selection.Start)
        Assert.Equal({"Normal", "Reference Heading", "Reference"}, w.Doc.Paragraphs.Select(Function(p) p.Style.NameLocal))
        NewRef(w, 14, "Second")
        Assert.Equal("Intro[1] text.[2]" & vbCr & "References" & vbCr & "[1] " & vbCr & "[2] Second" & vbCr, w.Doc.Content.Text)
        Assert.StartsWith("REF _Ref", w.Doc.Fields(2).Code.Text)
    End Sub

    <Fact> Public Sub EditRefsNoNewThenCitesTheSelectedEntryAtThePendingPlaceOrRestores()
        Dim w = Started("A. B." & vbCr)
        NewRef(w, 2, "Alpha")
        Dim entry = w.Doc.Content.Text.IndexOf("[1] Alpha")
        w.Doc.Range(8, 8).Select()
        w.Click("rbEditRefsNoNew")
        Assert.Equal(entry, w.App.Selection.Start)
        w.Click("sbEditRefs")
        Assert.Equal("A.[1] B.[1]" & vbCr & "References" & vbCr & "[1] Alpha" & vbCr, w.Doc.Content.Text)
        Assert.Equal(11, w.App.Selection.Start)
        w.Doc.Range(0, 0).Select()
        w.Click("rbEditRefsNoNew")
        w.Click("rbEditRefsRestore")
        Assert.Equal(0, w.App.Selection.Start)
        Assert.Equal(2, w.Doc.Fields.Count)
    End Sub

    <Fact> Public Sub JobsThatFindNothingSaySoAndChangeNothing()
        Dim w = Started("No list here." & vbCr)
        Dim seen = {"rbEditRefsNoNew", "rbEditRefsRestore", "rbSortRefs", "rbConsecBookmark", "rbConsecUpdate", "rbConsecToggleMerge"}.SelectMany(Function(n) Modal(Sub() w.Click(n)))
        Assert.Equal({"There is no reference list.", "No citation place is pending.", "There is no reference list.", "Select two or more adjacent citations.",
                      "There is no group of consecutive citations.", "The selection is not in a group of consecutive citations."}, seen)
        Assert.Equal("No list here." & vbCr, w.Doc.Content.Text)
    End Sub

    <Fact> Public Sub FootnoteAndEndnoteGoAtTheCursorAndTheCursorIntoTheirText()
        Dim w = Started("A B" & vbCr)
        w.Doc.Range(1, 1).Select()
        w.Click("rbInsertFootNote")
        Assert.Equal(WdStoryType.wdFootnotesStory, w.App.Selection.StoryType)
        w.Doc.Range(4, 4).Select()
        w.Click("rbEditRefsEndNote")
        Assert.Equal(WdStoryType.wdEndnotesStory, w.App.Selection.StoryType)
        Assert.Equal("A" & ChrW(2) & " B" & ChrW(2) & vbCr, w.Doc.Content.Text)
        Assert.Equal({1, 1}, {w.Doc.Footnotes.Count, w.Doc.Endnotes.Count})
    End Sub

    <Fact> Public Sub SortRefsOrdersEntriesByFirstCitationAndRenumbersCitations()
        Dim w = Started("A. B." & vbCr)
        NewRef(w, 5, "Bee")
        NewRef(w, 2, "Aye")
        Assert.StartsWith("A.[2] B.[1]" & vbCr, w.Doc.Content.Text)
        w.Click("rbSortRefs")
        Assert.Equal("A.[1] B.[2]" & vbCr & "References" & vbCr & "[1] Aye" & vbCr & "[2] Bee" & vbCr, w.Doc.Content.Text)
    End Sub

    <Fact> Public Sub ConsecutiveCitationsAreGroupedMergedUpdatedAndSplit()
        Dim w = Started("See ." & vbCr)
        For i = 0 To 3
            NewRef(w, 4 + 3 * i)
        Next
        Dim menu = Function(pos As Integer) As RibbonButton
                       w.Doc.Range(pos, pos).Select()
                       w.Click("mnuConsec")
                       Return w.Ctl(Of RibbonButton)("rbConsecToggleMerge")
                   End Function
        w.Doc.Range(4, 16).Select()
        w.Click("rbConsecBookmark")
        Assert.Equal("Merge", menu(5).Label)
        w.Click("rbConsecToggleMerge")
        Assert.StartsWith("See [1-4].", w.Doc.Content.Text)
        Assert.Equal("Split", menu(9).Label)
        Dim four = w.Doc.Content.Text.LastIndexOf("[4]")
        w.Doc.Range(four + 1, four + 2).Text = "5"
        w.Click("rbConsecUpdate")
        Assert.StartsWith("See [1-3,5].", w.Doc.Content.Text)
        Assert.True(menu(5).Enabled)
        w.Click("rbConsecToggleMerge")
        Assert.StartsWith("See [1][2][3][5].", w.Doc.Content.Text)
        Assert.False(menu(0).Enabled)
    End Sub

    <Fact> Public Sub ReferenceFormatsInsertTheSimplifiedOrCompleteTemplate()
        Dim w = Started(vbCr)
        w.Click("rbJournalSub")
        w.Click("rbJournalSub2")
        Assert.Equal("Author. Title[J]. Journal, Year, Volume(Issue): Pages." &
                     "Author. Title[J]. Journal: Other title information, Year, Volume(Issue): Pages[Cited date]. URL. DOI." & vbCr, w.Doc.Content.Text)
    End Sub

    <Fact> Public Sub TypeLabelsInsertAndMediaLabelsJoinTheTypeLabelBeforeTheCursor()
        Dim w = Started(vbCr)
        w.Click("rbJournalTL")
        w.Click("rbOnlineTL")
        w.App.Selection.TypeText(" x" & vbCr)
        w.Click("rbDiskTL")
        Assert.Equal("[J/OL] x" & vbCr & "[DK]" & vbCr, w.Doc.Content.Text)
    End Sub
End Class
