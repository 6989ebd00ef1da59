' Tests for header and footer fields, page orientation, bookmarks.
Imports WordHost
''' <summary>
''' Each test builds its document through Thesis or WithBookmarks, clicks ribbon items by name, and
''' checks header and footer ranges, sections, fields or bookmarks.
''' </summary>
Public Class HeaderFooterTests
    ''' <summary>"Intro" (Heading 1), "Text", "App A" (Appendix Heading unless noApp), "More"; cursor at "Text".</summary>
    Private Shared Function Thesis(Optional ByVal noApp As Boolean = False) As Session
        ' Offsets are "Intro" 0 to 5, "Text" 6 to 10, "App A" 11 to 16 and "More" 17 to 21, each
        ' followed by its mark.
        Dim w = Started("Intro" & vbCr & "Text" & vbCr & "App A" & vbCr & "More" & vbCr)
        ' The style must exist before paragraph 3 can take it.
        w.Doc.Styles.Add("Appendix Heading")
        w.Doc.Paragraphs(1).Style = "Heading 1"
        If Not noApp Then w.Doc.Paragraphs(3).Style = "Appendix Heading"
        w.Doc.Range(6, 6).Select()
        Return w
    End Function

    Private Shared Function Header(ByVal w As Session) As Range
        ' The tests only ever read section 1's primary header.
        Return w.Doc.Sections(1).Headers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
    End Function

    <Fact> Public Sub HeaderGetsChapterHeadingNumberAndText()
        Dim w = Thesis()
        w.Click("rbHeaderHeading1")
        Assert.Equal("1 Intro", Header(w).Text)
        ' The number comes from STYLEREF with \n and the text from a plain STYLEREF; the space
        ' between them gives "1 Intro".
        Assert.Equal({"STYLEREF ""Heading 1"" \n", "STYLEREF ""Heading 1"""}, Header(w).Fields.Select(Function(f) f.Code.Text))
    End Sub

    <Fact> Public Sub AppendixHeaderReplacesTheHeader()
        Dim w = Thesis()
        w.Click("rbHeaderHeading1")
        w.Click("rbAppendixHead1")
        ' The appendix heading has no number, so the number field is empty and the text starts
        ' with the space.
        Assert.Equal(" App A", Header(w).Text)
        ' Two fields means the chapter fields were replaced, not added to.
        Assert.Equal(2, Header(w).Fields.Count)
        w.Click("rbHeadingSwitch")
        Assert.Equal("1 Intro", Header(w).Text)
    End Sub

    <Fact> Public Sub SwitchesAreEnabledByTheOtherKindAndSwitchTheHeader()
        Dim w = Thesis()
        w.Click("rbHeaderHeading1")
        w.Click("mnuFieldsInsert")
        ' Only the switch to the kind not currently in the header is enabled.
        Assert.True(w.Control("rbAppendixHeadSwitch").Enabled)
        Assert.False(w.Control("rbHeadingSwitch").Enabled)
        w.Click("rbAppendixHeadSwitch")
        Assert.Equal(" App A", Header(w).Text)
        w.Click("mnuFieldsInsert")
        Assert.True(w.Control("rbHeadingSwitch").Enabled)
        w.Click("rbHeadingSwitch")
        Assert.Equal("1 Intro", Header(w).Text)
    End Sub

    <Fact> Public Sub SwitchWithoutHeaderFieldSaysSoAndChangesNothing()
        Dim w = Thesis()
        ' Switching to chapter headings needs an appendix field in the header to replace; with
        ' none, the header stays empty.
        Assert.Contains("no ""Appendix Heading"" field", Modal(Sub() w.Click("rbHeadingSwitch")).Single())
        Assert.Equal("", Header(w).Text)
    End Sub

    <Fact> Public Sub FooterGetsPageThenPageOfPages()
        Dim w = Thesis()
        w.Click("rbFooterPageNum")
        Dim footer = Function() w.Doc.Sections(1).Footers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
        Assert.Equal("1", footer().Text)
        w.Click("rbFooterPageTotal")
        ' The second click keeps the PAGE field and adds " of " and a NUMPAGES field.
        Assert.Equal("1 of 1", footer().Text)
        Assert.Equal({"PAGE", "NUMPAGES"}, footer().Fields.Select(Function(f) f.Code.Text))
    End Sub

    <Fact> Public Sub HeadingFieldsGoAtTheCursorWhenSuchAParagraphExists()
        Dim w = Thesis(noApp:=True)
        w.Click("mnuFieldsInsert")
        ' With no paragraph in Appendix Heading, only the chapter item is enabled, and clicking
        ' the other still reports why.
        Assert.True(w.Control("rbFieldsHeading").Enabled)
        Assert.False(w.Control("rbFieldsAppendixHead").Enabled)
        Assert.Contains("no paragraph of the style ""Appendix Heading""", Modal(Sub() w.Click("rbFieldsAppendixHead")).Single())
        w.Click("rbFieldsHeading")
        ' The fields go at the cursor, the start of "Text", so paragraph 2 begins with "1 Intro".
        Assert.Equal("1 IntroText", w.Doc.Paragraphs(2).Range.Text.TrimEnd(vbCr(0)))
        Assert.Equal(2, w.Doc.Paragraphs(2).Range.Fields.Count)
    End Sub

    <Fact> Public Sub LandscapeGetsItsOwnSectionAndPortraitReusesIt()
        Dim w = Thesis()
        w.Click("rbFooterPageTotal")
        w.Click("rbPageLandscape")
        Dim secs = w.Doc.Sections
        ' The cursor's paragraph becomes its own landscape section, with breaks before and after
        ' it.
        Assert.Equal({"Intro" & vbCr, "Text" & vbCr, "App A" & vbCr & "More" & vbCr}, secs.Select(Function(s) s.Range.Text))
        Assert.Equal({False, True, False}, secs.Select(Function(s) s.PageSetup.Orientation = WdOrientation.wdOrientLandscape))
        Dim footer = secs(2).Footers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
        footer.Fields.Update()
        ' The section breaks around the landscape page give three pages, with the landscape one as
        ' page 2.
        Assert.Equal("2 of 3", footer.Text)
        w.Click("rbPagePortrait")
        ' Portrait reuses the landscape section instead of splitting again.
        Assert.Equal(3, w.Doc.Sections.Count)
        Assert.Equal(WdOrientation.wdOrientPortrait, w.Doc.Sections(2).PageSetup.Orientation)
    End Sub

    <Fact> Public Sub OrientationAtTheEndAddsNoEmptySection()
        Dim w = Thesis()
        ' Offset 20 is inside "More", the last paragraph.
        w.Doc.Range(20, 20).Select()
        w.Click("rbPageLandscape")
        ' Only one break is added, before "More", and no empty section follows it.
        Assert.Equal({"Intro" & vbCr & "Text" & vbCr & "App A" & vbCr, "More" & vbCr}, w.Doc.Sections.Select(Function(s) s.Range.Text))
    End Sub

    ''' <summary>Bookmarks "Intro", "Text" and "More" on those words; a 2 x 2 table before "More", cursor in its cell (1, 2).</summary>
    Private Shared Function WithBookmarks() As Session
        Dim w = Thesis()
        ' Range ends are exclusive, so each bookmark covers just its word.
        w.Doc.Bookmarks.Add("Intro", w.Doc.Range(0, 5))
        w.Doc.Bookmarks.Add("Text", w.Doc.Range(6, 10))
        w.Doc.Bookmarks.Add("More", w.Doc.Range(17, 21))
        ' The table goes before "More", leaving the "More" bookmark after it; the cursor is left
        ' in row 1, column 2.
        w.Doc.Tables.Add(w.Doc.Range(17, 17), 2, 2).Cell(1, 2).Range.Select()
        Return w
    End Function

    Private Shared Function Enabled(ByVal w As Session) As Boolean()
        w.Click("mnuBmManagement")
        ' Opening the menu sets each item's Enabled state, which is read in this order.
        Return {"rbBmShowList", "rbBmAdd", "rbBmInsert", "rbBmInsertBatch", "rbBmInsertBatchOtherRow"}.Select(Function(n) w.Control(n).Enabled).ToArray()
    End Function

    <Fact> Public Sub BookmarkMenuEnablesInsertsByBookmarksAndTable()
        Dim w = Thesis()
        ' Without bookmarks, only listing and adding are enabled.
        Assert.Equal({True, True, False, False, False}, Enabled(w))
        w.Doc.Bookmarks.Add("Intro", w.Doc.Range(0, 5))
        Assert.Equal({True, True, True, False, False}, Enabled(w))
        ' The batch items also need the cursor to be in a table.
        Assert.Equal({True, True, True, True, True}, Enabled(WithBookmarks()))
    End Sub

    <Fact> Public Sub BookmarkListGoesToTheChosenOne()
        Dim w = WithBookmarks()
        ' Cancelling moves nothing, and the selected cell is empty.
        Modal(Sub() w.Click("rbBmShowList"), "Cancel")
        Assert.Equal("", w.App.Selection.Text)
        ' Index 1 picks the second list entry, "Text".
        Modal(Sub() w.Click("rbBmShowList"), "1")
        Assert.Equal("Text", w.App.Selection.Text)
        Dim empty = Thesis()
        Assert.Equal("The document has no bookmarks.", Modal(Sub() empty.Click("rbBmShowList")).Single())
    End Sub

    <Fact> Public Sub AddBookmarkTakesOnlyAValidName()
        Dim w = Thesis()
        w.Doc.Range(6, 10).Select()
        ' An empty name, a name starting with a digit and a name holding a space are each refused.
        For Each bad In {"", "1st", "a b"}
            ' Index 1 is the message shown after the name dialog.
            Assert.Contains("not a valid bookmark name", Modal(Sub() w.Click("rbBmAdd"), bad)(1))
        Next
        Assert.Equal(0, w.Doc.Bookmarks.Count)
        Modal(Sub() w.Click("rbBmAdd"), "Results")
        Assert.Equal("Text", w.Doc.Bookmarks("Results").Range.Text)
    End Sub

    <Fact> Public Sub BookmarkReferenceGoesAtTheCursor()
        Dim w = WithBookmarks()
        w.Doc.Range(0, 0).Select()
        ' Answer 1 again picks "Text", so a REF field showing "Text" lands before "Intro".
        Modal(Sub() w.Click("rbBmInsert"), "1")
        Assert.Equal("TextIntro", w.Doc.Paragraphs(1).Range.Text.TrimEnd(vbCr(0)))
        Assert.Equal("REF Text", w.Doc.Fields(1).Code.Text)
    End Sub

    Private Shared Function Column2(ByVal w As Session, ByVal control As String) As String()
        w.Click(control)
        ' This reads column 2 of the only table, from top to bottom.
        Return w.Doc.Tables(1).Columns(2).Cells.Select(Function(c) c.Range.Text).ToArray()
    End Function

    <Fact> Public Sub BatchFillsTheColumnAddingRows()
        ' The three bookmarks fill the column from the cursor cell down, in document order, and
        ' one row is added to the two-row table.
        Assert.Equal({"Intro", "Text", "More"}, Column2(WithBookmarks(), "rbBmInsertBatch"))
    End Sub

    <Fact> Public Sub OtherRowBatchFillsEveryOtherRow()
        ' Each bookmark goes two rows below the last, leaving empty rows between them, so the
        ' column has five rows.
        Assert.Equal({"Intro", "", "Text", "", "More"}, Column2(WithBookmarks(), "rbBmInsertBatchOtherRow"))
    End Sub

    <Fact> Public Sub BatchOutsideATableSaysSo()
        Dim w = Thesis()
        Assert.Equal("Please put the cursor in a table cell.", Modal(Sub() w.Click("rbBmInsertBatch")).Single())
        Assert.Equal(0, w.Doc.Fields.Count)
    End Sub
End Class
