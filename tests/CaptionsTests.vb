' Tests for captions, cross-references, recorded places, field actions.
Imports System.Drawing

''' <summary>
''' Each test starts Word on the given text, then clicks ribbon controls by name through the
''' session. It checks the whole content text, where each paragraph ends in vbCr and a picture reads
''' as ChrW(1).
''' </summary>
Public Class CaptionsTests
    ''' <summary>Puts the cursor at the first t (or selects t, when whole).</summary>
    Private Shared Sub SelectText(ByVal w As WordHost.Session, ByVal t As String, Optional ByVal whole As Boolean = False)
        ' a is an offset into the whole content text, so t must occur there; for "Figure" in "A" &
        ' vbCr & "Figure 1", a is 2.
        Dim a = w.Doc.Content.Text.IndexOf(t)
        w.Doc.Range(a, If(whole, a + t.Length, a)).Select()
    End Sub

    ''' <summary>A picture in place of the character at a.</summary>
    Private Shared Sub Pic(ByVal w As WordHost.Session, ByVal a As Integer)
        ' Every call writes the same 20 by 10 blank bitmap to one temp file, replacing the one
        ' before.
        Dim png = Path.Combine(Path.GetTempPath(), "tad-tests-pic.png")
        Using b As New Bitmap(20, 10) : b.Save(png) : End Using
        ' The tests' expected texts show each picture as ChrW(1) where the replaced character
        ' stood.
        w.Doc.InlineShapes.AddPicture(png, Range:=w.Doc.Range(a, a + 1))
    End Sub

    ''' <summary>Word with "A", a caption "Figure 1" under it, and "see " + a REF to that caption + "." .</summary>
    Private Shared Function WithRef() As WordHost.Session
        Dim w = Started("A" & vbCr & "see ." & vbCr)
        ' The cursor is still at offset 0 in paragraph A, so the caption paragraph "Figure 1" goes
        ' right under A.
        w.Click("rbFigCap")
        SelectText(w, "Figure")
        ' Recording from inside the caption is what creates the hidden _Ref bookmark that the REF
        ' field later points to.
        w.Click("rbRecordRef")
        SelectText(w, ".")
        w.Click("rbInsertRef")
        Return w
    End Function

    <Fact> Public Sub FigureCaptionGoesUnderThePictureAndLaterNumbersFollow()
        Dim w = Started("x" & vbCr & "y" & vbCr)
        Pic(w, 2)
        Pic(w, 0)
        ' The second picture is captioned first, yet the expected text numbers the captions 1 and
        ' 2 in document order.
        w.Doc.InlineShapes(2).Select()
        w.Click("rbFigCap")
        w.Doc.Range(0, 0).Select()
        w.Click("rbFigCap")
        Assert.Equal(ChrW(1) & vbCr & "Figure 1" & vbCr & ChrW(1) & vbCr & "Figure 2" & vbCr, w.Doc.Content.Text)
        Assert.Equal("Caption", w.Doc.Paragraphs(2).Style.NameLocal)
        Assert.Equal(WdParagraphAlignment.wdAlignParagraphCenter, w.Doc.Paragraphs(4).Alignment)
    End Sub

    <Fact> Public Sub TableCaptionGoesAboveTheTable()
        Dim w = Started("a" & vbCr)
        w.Doc.Tables.Add(w.Doc.Range(0, 0), 1, 2).Cell(1, 2).Select()
        w.Click("rbTabCap")
        Assert.Equal("Table 1" & vbCr & vbCr & vbCr & "a" & vbCr, w.Doc.Content.Text)
        ' 8 is "Table 1" (7 characters) plus its paragraph mark, so the table starts right after
        ' its caption.
        Assert.Equal(8, w.Doc.Tables(1).Range.Start)
    End Sub

    <Fact> Public Sub EquationParagraphGetsItsNumberAtItsEndWhichARefShows()
        Dim w = Started("E=mc2" & vbCr & "F=ma" & vbCr)
        SelectText(w, "F")
        w.Click("rbEquCap")
        SelectText(w, "E")
        w.Click("rbEquCap")
        SelectText(w, "F")
        w.Click("rbRecordRef")
        w.Doc.Range(0, 0).Select()
        w.Click("rbInsertRef")
        ' F=ma is numbered first as (1). Numbering E=mc2 above it makes E=mc2 (1) and F=ma (2).
        ' The REF at offset 0 then shows F=ma's current number, (2).
        Assert.Equal("(2)E=mc2" & vbTab & "(1)" & vbCr & "F=ma" & vbTab & "(2)" & vbCr, w.Doc.Content.Text)
    End Sub

    <Fact> Public Sub QuickCaptionPicksByWhatIsSelected()
        Dim w = Started("p" & vbCr & "E" & vbCr)
        Pic(w, 0)
        w.Doc.Tables.Add(w.Doc.Range(2, 2), 1, 1)
        w.Doc.InlineShapes(1).Select()
        w.Click("sbQuickCap")
        w.Doc.Tables(1).Range.Select()
        w.Click("sbQuickCap")
        SelectText(w, "E")
        w.Click("sbQuickCap")
        ' The picture gets a Figure caption below it, the table gets a Table caption above it, and
        ' the plain paragraph gets a tab and an equation number at its end.
        Assert.Equal(ChrW(1) & vbCr & "Figure 1" & vbCr & "Table 1" & vbCr & vbCr & "E" & vbTab & "(1)" & vbCr, w.Doc.Content.Text)
    End Sub

    <Fact> Public Sub RecordedCaptionHeadingOrBookmarkIsInsertedAsRef()
        Dim w = WithRef()
        Assert.Equal("A" & vbCr & "Figure 1" & vbCr & "see Figure 1." & vbCr, w.Doc.Content.Text)
        ' Word hides bookmarks whose names start with an underscore, such as _Ref ones, unless
        ' ShowHidden is set.
        w.Doc.Bookmarks.ShowHidden = True
        Dim bm = w.Doc.Bookmarks(1)
        Assert.Matches("^_Ref\d+$", bm.Name)
        Assert.Equal("Figure 1", bm.Range.Text)
        ' Fields(1) is the caption's SEQ field, so the REF is the second field.
        Assert.Equal("REF " & bm.Name & " \h", w.Doc.Fields(2).Code.Text)
        SelectText(w, "1")
        w.Click("rbRecordRef")
        ' Recording the same caption again reuses its bookmark instead of adding a second one.
        Assert.Equal(1, w.Doc.Bookmarks.Count)
        w.Doc.Paragraphs(1).Style = "Heading 1"
        ' Offsets 11 to 14 span "see": "A" & vbCr is 2 characters and "Figure 1" & vbCr is 9.
        w.Doc.Bookmarks.Add("Mine", w.Doc.Range(11, 14))
        For Each t In {"A", "see"}
            SelectText(w, t)
            w.Click("rbRecordRef")
            w.Doc.Range(w.Doc.Content.End - 1, w.Doc.Content.End - 1).Select()
            w.Click("rbInsertRef")
        Next
        ' The heading and the named bookmark are each recorded and inserted as REFs at the end,
        ' before the last paragraph mark; they show "A" and "see".
        Assert.Equal("A" & vbCr & "Figure 1" & vbCr & "see Figure 1.Asee" & vbCr, w.Doc.Content.Text)
    End Sub

    <Fact> Public Sub RecInsRefRecordsOnCaptionsAndInsertsOnEverySelectionChangeWhileOn()
        Dim w = Started("A" & vbCr & "x" & vbCr)
        w.Click("rbFigCap")
        SelectText(w, "Figure")
        w.Click("sbRecInsRef")
        SelectText(w, "x")
        SelectText(w, "x", True)
        Assert.Equal("A" & vbCr & "Figure 1" & vbCr & "Figure 1x" & vbCr, w.Doc.Content.Text)
        w.Click("sbRecInsRef")
        SelectText(w, "A")
        ' The caption's SEQ field and the one REF added while the toggle was on make 2, so
        ' selecting after it is off added nothing.
        Assert.Equal(2, w.Doc.Fields.Count)
    End Sub

    <Fact> Public Sub RefOfACaptionIsFoundSelectedAndDeleted()
        Dim w = WithRef()
        SelectText(w, "Figure")
        w.Click("sbReturnRefCRLoc")
        ' 15 is the length of "A" & vbCr & "Figure 1" & vbCr & "see ", where the REF result
        ' starts.
        Assert.Equal(15, w.App.Selection.Start)
        Assert.Equal("Figure 1", w.App.Selection.Text)
        w.Click("rbReturnLocB4Jump")
        ' The cursor returns to offset 2, where it sat in the caption before the jump to the REF.
        Assert.Equal(2, w.App.Selection.Start)
        w.Doc.Range(0, 0).Select()
        w.Click("rbInsertRef")
        w.Click("rbSelectAllRefs")
        Assert.Equal({"Figure 1", "Figure 1"}, w.App.Selection.Ranges.Select(Function(r) r.Text))
        w.Click("rbDelRef")
        ' rbDelRef removes both REFs, the one in "see ." and the one just inserted at offset 0.
        Assert.Equal("A" & vbCr & "Figure 1" & vbCr & "see ." & vbCr, w.Doc.Content.Text)
    End Sub

    <Fact> Public Sub RecordedPlaceIsReturnedToAndSwapped()
        Dim w = Started("abc" & vbCr & "def" & vbCr)
        w.Click("sbToggleRecordLoc")
        SelectText(w, "def", True)
        w.Click("sbToggleRecordLoc")
        Assert.Equal(0, w.App.Selection.End)
        w.Click("sbToggleRecordLoc")
        Assert.Equal("def", w.App.Selection.Text)
        SelectText(w, "b")
        w.Click("rbRecordLoc")
        SelectText(w, "e")
        w.Click("rbReturnLoc")
        Assert.Equal(1, w.App.Selection.Start)
    End Sub

    <Fact> Public Sub FieldActionsWorkOnTheSelectionOrTheWholeDocument()
        Dim w = Started("A" & vbCr & "B" & vbCr)
        SelectText(w, "B")
        w.Click("rbFigCap")
        SelectText(w, "A")
        ' The document now reads "A", "Figure 1", "B", "Figure 2", and with no selection the lock
        ' below applies to both SEQ fields.
        w.Click("rbFigCap")
        w.Click("rbFieldsLock")
        ' Offsets 20 to 21 hold the "2" of the second caption: 2 + 9 + 2 characters come before
        ' "Figure ", which is 7 long.
        w.Doc.Range(20, 21).Select()
        w.Click("rbFieldsUnlock")
        w.Doc.Fields.Add(w.Doc.Range(0, 0), , "SEQ Figure")
        w.Doc.Range(0, 0).Select()
        w.Click("rbFieldsUpdate")
        ' After the update, the new SEQ field reads 1, the locked first caption keeps 1, and the
        ' unlocked one becomes 3.
        Assert.Equal("1A" & vbCr & "Figure 1" & vbCr & "B" & vbCr & "Figure 3" & vbCr, w.Doc.Content.Text)
        Assert.Equal({False, True, False}, w.Doc.Fields.Select(Function(f) f.Locked))
    End Sub

    <Fact> Public Sub ShowFieldCodeTogglesAndItsLabelTellsTheNextClick()
        Dim w = Started()
        w.Click("rbFieldsShowCode")
        Assert.True(w.App.ActiveWindow.View.ShowFieldCodes)
        Assert.Equal("Show field results", w.Control("rbFieldsShowCode").Label)
        w.Click("rbFieldsShowCode")
        Assert.False(w.App.ActiveWindow.View.ShowFieldCodes)
        Assert.Equal("Show field codes", w.Control("rbFieldsShowCode").Label)
    End Sub

    <Fact> Public Sub JobsThatFindNothingFittingSaySoAndChangeNothing()
        Dim w = Started("plain" & vbCr)
        For Each c In {"rbTabCap", "rbInsertRef", "rbRecordRef", "rbReturnLocB4Jump", "sbReturnRefCRLoc", "rbSelectAllRefs", "rbDelRef", "rbReturnLoc", "rbFieldsUpdate"}
            ' Each button, with nothing fitting to act on, must show exactly one message.
            Assert.Single(Modal(Sub() w.Click(c)))
        Next
        Assert.Equal("plain" & vbCr, w.Doc.Content.Text)
        Assert.Equal(0, w.Doc.Bookmarks.Count)
    End Sub
End Class
