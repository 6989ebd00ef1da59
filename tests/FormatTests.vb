' Tests for caption and layout formatting, styles, wildcard search, note separators, check boxes.
Public Class FormatTests
    ''' <summary>Intro with an equation number / picture / "Figure 1" / "Table 1" / a 1x1 table / End, all Normal, indented, double spaced.</summary>
    Private Shared Function Laid() As WordHost.Session
        ' Offsets in this text fix where the later inserts land: "P" spans 6 to 7, the "Figure "
        ' mark sits at 15, the "Table " mark at 22, and "End" starts at 23.
        Dim w = Started("Intro" & vbCr & "P" & vbCr & "Figure " & vbCr & "Table " & vbCr & "End" & vbCr)
        Dim d = w.Doc, png = Path.GetTempFileName()
        Using b As New System.Drawing.Bitmap(4, 4)
            b.Save(png, System.Drawing.Imaging.ImageFormat.Png)
        End Using
        ' Inserts go from the highest offset down, so each one shifts only text after it and the
        ' lower offsets still to be used stay valid.
        d.Tables.Add(d.Range(23, 23), 1, 1)
        d.Fields.Add(d.Range(22, 22), , "SEQ Table \* ARABIC")
        d.Fields.Add(d.Range(15, 15), , "SEQ Figure \* ARABIC")
        ' The picture replaces the letter "P", so paragraph 2 holds only the picture.
        d.InlineShapes.AddPicture(png, , , d.Range(6, 7))
        ' Updating gives both SEQ fields their results, so the captions read "Figure 1" and "Table
        ' 1".
        d.Fields.Update()
        d.Range(0, 0).Select() : w.Click("rbEquCap")
        ' Every paragraph gets indent 20 and double spacing, so the tests can tell which
        ' paragraphs a job resets and which it leaves alone.
        d.Content.ParagraphFormat.FirstLineIndent = 20
        d.Content.ParagraphFormat.LineSpacingRule = WdLineSpacing.wdLineSpaceDouble
        Return w
    End Function

    <Fact> Public Sub CaptionFormatSetsCaptionStyleCentredUnindented()
        Dim w = Laid()
        ' Paragraphs 3 and 4 are the figure and table captions; paragraph 1 and the picture
        ' paragraph must keep their style and indent.
        w.Click("rbUpdateCaptionFormat")
        Dim p = w.Doc.Paragraphs
        ' The field result must survive the restyling, so the caption text still ends in "1".
        Assert.Equal("Table 1" & vbCr, p(4).Range.Text)
        For Each i In {3, 4}
            Assert.Equal("Caption", p(i).Style.NameLocal)
            Assert.Equal(WdParagraphAlignment.wdAlignParagraphCenter, p(i).Alignment)
            Assert.Equal(0, p(i).FirstLineIndent)
        Next
        Assert.Equal("Normal", p(1).Style.NameLocal)
        Assert.Equal(20, p(2).FirstLineIndent)
    End Sub

    <Theory>
    <InlineData("rbUpdateLayouts", True, False)>
    <InlineData("rbRegulateLayouts", False, True)>
    <InlineData("rbRegUpdLayouts", True, True)>
    Public Sub LayoutsOfPicturesAndCaptions(ByVal job As String, ByVal upd As Boolean, ByVal reg As Boolean)
        Dim w = Laid()
        w.Click(job)
        Dim p = w.Doc.Paragraphs
        For Each i In {2, 3, 4}
            ' The picture and both captions are centred exactly when the job updates layouts.
            Assert.Equal(upd, p(i).Alignment = WdParagraphAlignment.wdAlignParagraphCenter)
            Assert.Equal(If(reg, 0, 20), p(i).FirstLineIndent)
            Assert.Equal(If(reg, WdLineSpacing.wdLineSpaceSingle, WdLineSpacing.wdLineSpaceDouble), p(i).Format.LineSpacingRule)
        Next
        ' picture -> its caption, table caption -> its table; not figure caption -> table caption
        Assert.Equal({upd, False, upd}, {2, 3, 4}.Select(Function(i) p(i).KeepWithNext))
        ' Intro is neither a picture nor a caption, so every job leaves it left aligned and
        ' indented.
        Assert.Equal(WdParagraphAlignment.wdAlignParagraphLeft, p(1).Alignment)
        Assert.Equal(20, p(1).FirstLineIndent)
    End Sub

    <Fact> Public Sub FormatMenuEnablesRegulatingOnlyWithPicturesOrTables()
        Dim w = Laid()
        w.Click("mnuFormat")
        ' Laid holds a picture and a table, so both regulating items are enabled when the menu
        ' opens.
        Assert.True(w.Control("rbRegulateLayouts").Enabled And w.Control("rbRegUpdLayouts").Enabled)
        ' Replacing the whole text removes the picture and the table; reopening the menu must then
        ' disable both items.
        w.Doc.Content.Text = "Text" & vbCr
        w.Click("mnuFormat")
        Assert.False(w.Control("rbRegulateLayouts").Enabled Or w.Control("rbRegUpdLayouts").Enabled)
    End Sub

    <Fact> Public Sub NoCaptionsOrPicturesSaySoAndChangeNothing()
        Dim w = Started("Text" & vbCr)
        ' Each job shows exactly one message box and then stops, so the paragraph keeps its left
        ' alignment.
        Assert.Equal("The document has no captions.", Modal(Sub() w.Click("rbUpdateCaptionFormat")).Single())
        Assert.Equal("The document has no pictures or captions.", Modal(Sub() w.Click("rbRegUpdLayouts")).Single())
        Assert.Equal(WdParagraphAlignment.wdAlignParagraphLeft, w.Doc.Paragraphs(1).Alignment)
    End Sub

    <Fact> Public Sub StylesAreAddedDeletedAndCleared()
        Dim w = Started("A" & vbCr & "B" & vbCr)
        ' The lambda lists the non-built-in styles afresh on each call, in collection order.
        Dim names = Function() w.Doc.Styles.Where(Function(s) Not s.BuiltIn).Select(Function(s) s.NameLocal)
        w.Click("rbAddStyle")
        Assert.Equal({"Abstract", "Reference Heading", "Reference", "Appendix Heading"}, names())
        Assert.Equal("The document already has the thesis styles.", Modal(Sub() w.Click("rbAddStyle")).Single())
        w.Doc.Paragraphs(1).Style = "Abstract"
        w.Doc.Paragraphs(2).Style = "Reference"
        ' Paragraph 1 falls back to Normal once the style is deleted.
        w.Click("rbDeleteStyle")
        Assert.Equal("Normal", w.Doc.Paragraphs(1).Style.NameLocal)
        w.Click("rbClearStyle")
        ' Only "Reference" stays, since paragraph 2 still uses it; the unused added styles go.
        Assert.Equal({"Reference"}, names())
        Assert.Equal("There are no unused added styles.", Modal(Sub() w.Click("rbClearStyle")).Single())
        w.Doc.Paragraphs(1).Style = "Heading 1"
        ' A built-in style is refused, and paragraph 1 keeps it.
        Assert.Contains("built in", Modal(Sub() w.Click("rbDeleteStyle")).Single())
        Assert.Equal("Heading 1", w.Doc.Paragraphs(1).Style.NameLocal)
    End Sub

    <Fact> Public Sub WildcardSearchSelectsEveryMatch()
        Dim w = Started("cat cot coat Cat boot tot" & vbCr)
        ' found answers the pattern dialog with pat and returns the texts of all selected ranges,
        ' joined by commas.
        Dim found = Function(pat As String)
                        Modal(Sub() w.Click("sbWildcardSearch"), pat)
                        Return String.Join(",", w.App.Selection.Ranges.Select(Function(r) r.Text))
                    End Function
        ' Each entry is pattern=expected. Matching is case-sensitive: "[!c]at" takes "oat" from
        ' "coat" and "Cat", but not "cat"; "<co" matches only at word starts and "at>" only at
        ' word ends.
        For Each c In {"c?t=cat,cot", "c*t=cat,cot,coat", "[CX]at=Cat", "[!c]at=oat,Cat", "o{1,2}t=ot,oot,ot", "<co=co,co", "at>=at,at,at", "o@t=ot,oot,ot", "<t*t>=tot"}
            Dim kv = c.Split("="c)
            Assert.Equal(kv(1), found(kv(0)))
        Next
        ' Index 1 is the message box opened after the pattern dialog.
        Assert.Equal("Please enter a pattern.", Modal(Sub() w.Click("sbWildcardSearch"), "")(1))
        Assert.Equal("No match for ""z?"".", Modal(Sub() w.Click("sbWildcardSearch"), "z?")(1))
        ' A failed search leaves the selection from the last matching pattern, "<t*t>".
        Assert.Equal("tot", w.App.Selection.Text)
    End Sub

    <Fact> Public Sub NoteSeparatorsAreEmptied()
        Dim w = Started()
        w.Click("rbDeleteFootNoteSeparator")
        Assert.Equal("", w.Doc.StoryRanges(WdStoryType.wdFootnoteSeparatorStory).Text)
        ' Each button empties only its own separator.
        Assert.NotEqual("", w.Doc.StoryRanges(WdStoryType.wdEndnoteSeparatorStory).Text)
        w.Click("rbDeleteEndNoteSeparator")
        Assert.Equal("", w.Doc.StoryRanges(WdStoryType.wdEndnoteSeparatorStory).Text)
    End Sub

    <Fact> Public Sub CheckBoxIsInsertedThenToggled()
        Dim w = Started("Task" & vbCr)
        w.Click("rbInsertCheckBox")
        ' The cursor is at the start, so an empty box goes before "Task".
        Assert.Equal("☐Task" & vbCr, w.Doc.Content.Text)
        ' A second click toggles the box just inserted instead of adding another.
        w.Click("rbInsertCheckBox")
        Assert.Equal("☑Task" & vbCr, w.Doc.Content.Text)
        w.App.Selection.SetRange(0, 0)
        ' With the cursor before the box, the click toggles it back.
        w.Click("rbInsertCheckBox")
        Assert.Equal("☐Task" & vbCr, w.Doc.Content.Text)
        w.App.Selection.SetRange(5, 5)
        ' Offset 5 is the end of "☐Task", where no box is at the cursor, so a new one is inserted.
        w.Click("rbInsertCheckBox")
        Assert.Equal("☐Task☐" & vbCr, w.Doc.Content.Text)
    End Sub
End Class
