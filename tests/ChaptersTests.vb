' Tests for template, contents and its locked range, chapters.
Imports WordHost

''' <summary>
''' Headings are set by style after startup, and heading numbers are read from each heading's list
''' string.
''' </summary>
Public Class ChaptersTests
    ''' <summary>
    ''' Each entry is a heading level digit followed by text: Intro H1, Part H2, Sub H3, Deep H4,
    ''' Next H1, with body paragraphs a to d between them.
    ''' </summary>
    Private Shared ReadOnly Std As String() = {"1Intro", "0a", "2Part", "0b", "3Sub", "0c", "4Deep", "1Next", "0d"}

    ''' <summary>Word started on paragraphs given as heading level digit + text (0: body text).</summary>
    Private Shared Function Outline(ParamArray paras As String()) As Session
        ' Substring(1) drops the digit, and i + 1 maps the 0-based array index to Word's 1-based
        ' paragraph index.
        Dim w = Started(String.Join(vbCr, paras.Select(Function(p) p.Substring(1))) & vbCr)
        For i = 0 To paras.Length - 1
            If paras(i)(0) <> "0"c Then w.Doc.Paragraphs(i + 1).Style = "Heading " & paras(i)(0)
        Next
        Return w
    End Function

    ''' <summary>Puts the cursor at paragraph i's start (+ off).</summary>
    Private Shared Sub Cursor(ByVal w As Session, ByVal i As Integer, Optional ByVal off As Integer = 0)
        Dim p = w.Doc.Paragraphs(i).Range.Start + off
        w.Doc.Range(p, p).Select()
    End Sub

    Private Shared Function Bar(ByVal r As Range) As String
        Return r.Text.Replace(vbCr, "|")
    End Function

    Private Shared Function Nums(ByVal w As Session) As String()
        ' ListString is the heading's visible number, such as "1.1" or "第一章".
        Return w.Doc.Paragraphs.Where(Function(p) p.Style.NameLocal.StartsWith("Heading")).Select(Function(p) p.Range.ListFormat.ListString).ToArray()
    End Function

    <Fact> Public Sub CreateTemplateMakesADocumentWithStylesAndSkeleton()
        Dim w = Started()
        w.Click("sbCreateTemplate")
        Assert.Equal(2, w.App.Documents.Count)
        ' "1 Introduction" is the result of the TOC field, which comes before the Introduction
        ' heading itself.
        Assert.Equal("Thesis Title|Abstract|1 Introduction|Introduction|References|", Bar(w.Doc.Content))
        Assert.Equal({"Title", "Abstract", "Normal", "Heading 1", "Reference Heading"}, w.Doc.Paragraphs.Select(Function(p) CStr(p.Style.NameLocal)))
        Assert.Equal(WdFieldType.wdFieldTOC, w.Doc.Fields(1).Type)
    End Sub

    <Fact> Public Sub TemplateIsSavedUnderTheAddinFolderAndOpenedAsANewDocument()
        Dim w = Outline("1Chapter")
        Assert.Equal("No template has been saved yet.", Modal(Sub() w.Click("rbOpenTemplate")).Single())
        Assert.Equal(1, w.App.Documents.Count)
        w.Click("rbSaveTemplate")
        Assert.Single(Directory.GetFiles(Config, "Template.dotx", SearchOption.AllDirectories))
        w.Click("rbOpenTemplate")
        Assert.Equal(2, w.App.Documents.Count)
        ' The template opens as a new untitled document, not as the .dotx file that was saved.
        Assert.Equal("Document2", w.Doc.Name)
        Assert.Equal({"Chapter|", "Heading 1"}, {Bar(w.Doc.Content), CStr(w.Doc.Paragraphs(1).Style.NameLocal)})
    End Sub

    <Fact> Public Sub TocAtTheCursorListsHeadings1To3WithNumbers()
        ' The leading "0" adds an empty body paragraph at offset 0, so the TOC is inserted before
        ' Intro.
        Dim w = Outline({"0"}.Concat(Std).ToArray())
        w.Click("sbInsertTOC")
        ' Deep is left out because it is a Heading 4 and the field covers only levels 1 to 3.
        Assert.StartsWith("1 Intro|1.1 Part|1.1.1 Sub|2 Next|Intro|", Bar(w.Doc.Content))
        Assert.Equal("TOC \o ""1-3""", w.Doc.Fields(1).Code.Text)
    End Sub

    <Fact> Public Sub LockedRangeLimitsTheTocAndIsNamedInTheTip()
        Dim w = Outline({"0"}.Concat(Std).ToArray())
        Dim tip = w.Control("rbLockRange").SuperTip
        ' With the leading empty paragraph, paragraphs 4 to 7 are Part, b, Sub and c; the tip
        ' lists them joined by spaces in place of "none".
        w.Doc.Range(w.Doc.Paragraphs(4).Range.Start, w.Doc.Paragraphs(7).Range.End).Select()
        w.Click("rbLockRange")
        Assert.Equal(tip.Replace(": none", ": Part b Sub c"), w.Control("rbLockRange").SuperTip)
        Cursor(w, 1)
        w.Click("sbInsertTOC")
        ' Only the headings inside the locked range appear in the TOC.
        Assert.Equal("1.1 Part|1.1.1 Sub", Bar(w.Doc.Fields(1).Result))
        w.Click("rbShowRange")
        Assert.Equal("Part|b|Sub|c|", Bar(w.App.Selection))
        w.Click("rbUnlockRange")
        Assert.Equal(tip, w.Control("rbLockRange").SuperTip)
        Assert.False(w.Doc.Bookmarks.Exists("_LockRange"))
    End Sub

    <Fact> Public Sub RangeJobsSayWhenThereIsNoSelectionOrLockedRange()
        Dim w = Outline(Std)
        Dim seen = {"rbLockRange", "rbShowRange", "rbUnlockRange"}.SelectMany(Function(n) Modal(Sub() w.Click(n)))
        Assert.Equal({"Please select the part that the table of contents should cover.", "No range is locked.", "No range is locked."}, seen)
        Assert.False(w.Doc.Bookmarks.Exists("_LockRange"))
        ' The failed jobs leave the cursor at offset 0.
        Assert.Equal(0, w.App.Selection.End)
    End Sub

    <Fact> Public Sub NavSelectGrowsASelectionInAHeadingToItsSectionWhileOn()
        Dim w = Outline(Std)
        w.Click("sbNavSelect")
        Cursor(w, 3, 2)
        ' The cursor is 2 characters into Part. The selection grows to Part's whole section,
        ' through the deeper Sub and Deep, and stops before Next, a Heading 1.
        Assert.Equal("Part|b|Sub|c|Deep|", Bar(w.App.Selection))
        Cursor(w, 2)
        ' A cursor in body paragraph a is left as it is.
        Assert.Equal("", w.App.Selection.Text)
        w.Click("sbNavSelect")
        Cursor(w, 3, 2)
        Assert.Equal("", w.App.Selection.Text)
    End Sub

    <Fact> Public Sub SelectChapSecTakesTheHeadingAtOrBeforeTheCursor()
        Dim w = Outline({"0x"}.Concat(Std).ToArray())
        Assert.Equal("There is no heading at or before the cursor.", Modal(Sub() w.Click("rbSelectChapSec")).Single())
        Assert.Equal("", w.App.Selection.Text)
        ' Paragraph 5 is body paragraph b, so the nearest heading before it is Part.
        Cursor(w, 5)
        w.Click("rbSelectChapSec")
        Assert.Equal("Part|b|Sub|c|Deep|", Bar(w.App.Selection))
    End Sub

    <Fact> Public Sub ChapterCopiesGoBelowOrAboveWithStylesAndNumbering()
        Dim w = Outline("1A", "0a", "1B", "0b")
        Cursor(w, 2)
        w.Click("rbCopyChapSecDownward")
        ' With the cursor in body text a, chapter A is its chapter, and the copy goes right below
        ' it.
        Assert.Equal("A|a|A|a|B|b|", Bar(w.Doc.Content))
        Cursor(w, 6)
        w.Click("rbCopyChapSecUpward")
        Assert.Equal("A|a|A|a|B|b|B|b|", Bar(w.Doc.Content))
        ' The numbering continues through the copies, so the four Heading 1 paragraphs read 1 to
        ' 4.
        Assert.Equal({"1", "2", "3", "4"}, Nums(w))
    End Sub

    <Fact> Public Sub HeadingLevelButtonsSelectParagraphsOrNumberPlaces()
        Dim w = Outline("1A", "2B", "0b", "2C", "1D")
        Dim sel = Function() w.App.Selection.Ranges.Select(Function(r) r.Start & "-" & r.End)
        w.Click("rbHeadingNumLvl2")
        ' In "A|B|b|C|D|", the Heading 2 paragraphs B and C span 2 to 4 and 6 to 8, each with its
        ' paragraph mark.
        Assert.Equal({"2-4", "6-8"}, sel())
        w.Click("sbHeadingLvlN")
        w.Click("rbHeadingNumLvl2")
        ' With sbHeadingLvlN on, the same paragraphs are marked by empty ranges at their starts.
        Assert.Equal({"2-2", "6-6"}, sel())
        Assert.Equal("There is no paragraph of style Heading 5.", Modal(Sub() w.Click("rbHeadingNumLvl5")).Single())
        Assert.Equal({"2-2", "6-6"}, sel())
    End Sub

    <Fact> Public Sub ChapterNumbersInChineseOrArabic()
        Dim w = Outline("1A", "2B", "1C")
        w.Click("rbChapNumStyleChinese")
        ' Only Heading 1 switches to Chinese numerals; the Heading 2 number stays 1.1.
        Assert.Equal({"第一章", "1.1", "第二章"}, Nums(w))
        w.Click("rbChapNumStyleArabic")
        Assert.Equal({"第1章", "1.1", "第2章"}, Nums(w))
    End Sub

    <Fact> Public Sub Heading1AtTheCursorRestartsAtOneOrContinues()
        Dim w = Outline("1A", "1B", "0b", "1C")
        Cursor(w, 4)
        ' Paragraph 4 is C, the third Heading 1, so restarting makes it 1.
        w.Click("rbChapNumStartAtOne")
        Assert.Equal({"1", "2", "1"}, Nums(w))
        w.Click("rbChapNumContiPrev")
        Assert.Equal({"1", "2", "3"}, Nums(w))
        Cursor(w, 3)
        ' Paragraph 3 is body text b, so the numbers stay as they were.
        Assert.Equal("Please put the cursor in a paragraph of style Heading 1.", Modal(Sub() w.Click("rbChapNumStartAtOne")).Single())
        Assert.Equal({"1", "2", "3"}, Nums(w))
    End Sub
End Class
