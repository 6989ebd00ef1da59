' Tests for paragraph selecting, copying, clearing, space and empty-paragraph removal, top/bottom lines.
Imports WordHost
''' <summary>
''' At and Text let each test write paragraph marks as "|" and read the whole text back the same
''' way.
''' </summary>
Public Class ParagraphsTests
    ''' <summary>Word with the add-in, the text set (| for vbCr) and a..b selected.</summary>
    Private Shared Function At(ByVal text As String, ByVal a As Integer, ByVal b As Integer) As Session
        Dim w = Started(text.Replace("|", vbCr))
        w.Doc.Range(a, b).Select()
        Return w
    End Function

    Private Shared Function Text(ByVal w As Session) As String
        Return w.Doc.Content.Text.Replace(vbCr, "|")
    End Function

    <Fact> Public Sub SelectAndCopyTheParagraphsWithoutOrWithTheMark()
        ' "one" spans 0 to 3 and "two two" spans 4 to 11, so offset 6 lies inside the second
        ' paragraph.
        Dim w = At("one|two two|three|", 6, 6)
        w.Click("sbSelectPara")
        Assert.Equal("two two", w.App.Selection.Text)
        w.Click("rbSelectParaAndSign")
        ' With the mark, the paragraph's own vbCr is included.
        Assert.Equal("two two" & vbCr, w.App.Selection.Text)
        ' Offsets 1 to 5 touch both paragraphs, so both are copied whole.
        w.Doc.Range(1, 5).Select()
        w.Click("rbCopyPara")
        Assert.Equal("one" & vbCr & "two two", Clipboard.GetText())
        w.Click("rbCopyParaAndSign")
        Assert.Equal("one" & vbCr & "two two" & vbCr, Clipboard.GetText())
    End Sub

    <Fact> Public Sub SelectParaSimilarStyleSelectsAllParagraphsOfTheStyle()
        ' Offset 4 is inside "c", whose style is Heading 1.
        Dim w = At("a|b|c|", 4, 4)
        w.Doc.Paragraphs(1).Style = "Heading 1"
        w.Doc.Paragraphs(3).Style = "Heading 1"
        w.Click("rbSelectParaSimilarStyle")
        ' Each matching paragraph is its own range in the selection, with its mark included.
        Assert.Equal({"a" & vbCr, "c" & vbCr}, w.App.Selection.Ranges.Select(Function(r) r.Text))
    End Sub

    <Fact> Public Sub ParaClearJoinsTheLinesInsideTheSelection()
        ' The selection 6 to 35 spans the middle paragraph and its mark; the vbVerticalTab and
        ' vbLf inside it are removed, while paragraph marks stay.
        Dim w = At("Intro|line one" & vbVerticalTab & "line two" & vbLf & "line three|End|", 6, 35)
        w.Click("sbParaClear")
        Assert.Equal("Intro|line oneline twoline three|End|", Text(w))
    End Sub

    <Fact> Public Sub ParaPasteAndClearTypesTheClipboardTextJoined()
        Dim w = At("X|", 1, 1)
        ' CR LF and a lone CR both count as line ends and are dropped.
        Clipboard.SetText("a" & vbCrLf & "b" & vbCr & "c")
        w.Click("rbParaPasteAndClear")
        Assert.Equal("Xabc|", Text(w))
        ' The cursor ends after the typed text: 1 + 3 = 4.
        Assert.Equal(4, w.App.Selection.Start)
        Clipboard.Clear()
        Assert.Equal("The clipboard holds no text.", Modal(Sub() w.Click("rbParaPasteAndClear")).Single())
        Assert.Equal("Xabc|", Text(w))
    End Sub

    <Fact> Public Sub InsertParaSign4ReplaceWritesEachMarkAsText()
        Dim w = At("a|b|c|", 0, 6)
        w.Click("rbInsertParaSign4Replace")
        ' Each mark becomes the two characters ^p, except the document's last, which stays.
        Assert.Equal("a^pb^pc|", Text(w))
    End Sub

    <Fact> Public Sub DelSpacesWithNothingSelectedCleansTheParagraph()
        ' At offset 2 with nothing selected, the whole first paragraph loses every space,
        ' including the ideographic one, and "e f" is untouched.
        Dim w = At("a b　c  d|e f|", 2, 2)
        w.Click("rbDelSpaces")
        Assert.Equal("abcd|e f|", Text(w))
    End Sub

    <Fact> Public Sub DelConsecSpacesKeepsOneOfEachRun()
        Dim w = At("a  b　　c d|", 0, 9)
        w.Click("rbDelConsecSpaces")
        ' Each run of the same space shrinks to one space of that kind.
        Assert.Equal("a b　c d|", Text(w))
    End Sub

    <Fact> Public Sub DelEmptyParasRemovesAllOrTheRepeatedOnes()
        ' Offsets 6 to 8 cover the two empty paragraphs after "b"; one of the pair goes, and the
        ' empty paragraphs outside the selection stay.
        Dim w = At("|a||b|||c|", 6, 8)
        w.Click("rbDelConsecEmptyParas")
        Assert.Equal("|a||b||c|", Text(w))
        w.Doc.Content.Select()
        w.Click("rbDelEmptyParas")
        Assert.Equal("a|b|c|", Text(w))
    End Sub

    <Fact> Public Sub CleaningJobsSayWhenNothingFitsAndChangeNothing()
        ' The selection 0 to 3 is "ab" and its mark, which holds no line breaks, spaces or empty
        ' paragraphs; the space of "c d" lies outside it.
        Dim w = At("ab|c d|", 0, 3)
        Dim seen = {"sbParaClear", "rbDelSpaces", "rbDelConsecSpaces", "rbDelEmptyParas"}.Select(Function(n) Modal(Sub() w.Click(n)).Single()).ToList()
        Assert.Equal({"There are no line breaks in the selection.", "There are no spaces in the selection.",
                      "There are no repeated spaces in the selection.", "There are no empty paragraphs in the selection."}, seen)
        Assert.Equal("ab|c d|", Text(w))
    End Sub

    <Fact> Public Sub TopAndBottomLinesToggleWithTheSetWidth()
        Dim w = At("a|b|c|", 0, 3)
        Dim top = w.Ctl(Of RibbonButton)("rbTopLine"), bottom = w.Ctl(Of RibbonButton)("rbBottomLine")
        w.Click("rbTopLine")
        ' Opening the menu refreshes the check states of both buttons.
        w.Click("mnuTopBotLines")
        Assert.True(top.Checked And Not bottom.Checked)
        ' Offsets 0 to 3 touch only paragraphs 1 and 2, so paragraph 3 has no top line.
        Assert.Equal({6, 6, 0}, w.Doc.Paragraphs.Select(Function(p) CInt(p.Borders(WdBorderType.wdBorderTop).LineWidth)))
        w.Click("rbTopLine")
        w.Click("mnuTopBotLines")
        Assert.False(top.Checked Or w.Doc.Paragraphs(1).Borders(WdBorderType.wdBorderTop).Visible)
        ' The group's dialog sets the width to 1.5, which the next bottom line uses.
        Modal(Sub() w.Click("grpPara"), "1.5")
        w.Click("rbBottomLine")
        w.Click("mnuTopBotLines")
        Assert.True(bottom.Checked)
        Assert.Equal(WdLineWidth.wdLineWidth150pt, w.Doc.Paragraphs(2).Borders(WdBorderType.wdBorderBottom).LineWidth)
    End Sub
End Class
