' Replacement for the ThesesAssistDrawer library: MainForm's part for header and footer fields, page orientation and bookmarks.
Partial Public Class MainForm
    ''' <summary>The chapter and the appendix heading styles, which the header fields refer to.</summary>
    Private Shared ReadOnly HeadStyles As String() = {"Heading 1", "Appendix Heading"}

    ''' <summary>The primary header or footer of the selection's section.</summary>
    Private Function HeaderOrFooter(ByVal footer As Boolean) As Word.Range
        Dim sec = Sel.Sections(1)
        Return If(footer, sec.Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary), sec.Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary)).Range
    End Function

    ''' <summary>Puts at r the fields of the codes, with sep between them.</summary>
    Private Sub PutFields(ByVal r As Word.Range, ByVal sep As String, ByVal ParamArray codes As String())
        For i = 0 To codes.Length - 1
            If i > 0 Then r.InsertAfter(sep) : r.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            Doc.Fields.Add(r, , codes(i))
            r.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
        Next
    End Sub

    ''' <summary>The heading's number and text: STYLEREF "style" \n, a space, STYLEREF "style".</summary>
    Private Sub PutStyleRefs(ByVal r As Word.Range, ByVal style As String)
        PutFields(r, " ", "STYLEREF """ & style & """ \n", "STYLEREF """ & style & """")
    End Sub

    ''' <summary>Replaces the whole header (or footer) of the selection's section.</summary>
    Private Function ClearedHeaderFooter(ByVal footer As Boolean) As Word.Range
        Dim r = HeaderOrFooter(footer)
        r.Text = ""
        Return r
    End Function

    ''' <summary>The STYLEREF fields of the style in the selection's section's header.</summary>
    Private Function HeaderStyleRefs(ByVal style As String) As List(Of Word.Field)
        Return HeaderOrFooter(False).Fields.Where(Function(f) f.Type = Word.WdFieldType.wdFieldStyleRef AndAlso f.Code.Text.Contains("""" & style & """")).ToList()
    End Function

    Private Function HasParagraphOf(ByVal style As String) As Boolean
        Return Doc.Paragraphs.Any(Function(p) String.Equals(p.Style.NameLocal, style, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Sub AddinPreCheck4mnuFieldsInsert()
        rbHeadingSwitch.Enabled = HeaderStyleRefs(HeadStyles(1)).Count > 0
        rbAppendixHeadSwitch.Enabled = HeaderStyleRefs(HeadStyles(0)).Count > 0
        rbFieldsHeading.Enabled = HasParagraphOf(HeadStyles(0))
        rbFieldsAppendixHead.Enabled = HasParagraphOf(HeadStyles(1))
    End Sub

    Public Sub AddinHeaderHeading1()
        PutStyleRefs(ClearedHeaderFooter(False), HeadStyles(0))
    End Sub

    Public Sub AddinHeaderAppendixHead1()
        PutStyleRefs(ClearedHeaderFooter(False), HeadStyles(1))
    End Sub

    ''' <summary>Turns the header's STYLEREF fields of the other heading style into ones of style i.</summary>
    Private Sub SwitchHeader(ByVal i As Integer)
        Dim other = HeadStyles(1 - i)
        Dim fs = HeaderStyleRefs(other)
        If fs.Count = 0 Then Msg("The header of this section holds no """ & other & """ field.") : Return
        For Each f In fs
            f.Code.Text = f.Code.Text.Replace("""" & other & """", """" & HeadStyles(i) & """")
            f.Update()
        Next
    End Sub

    Public Sub AddinHeaderHeadingSwitch()
        SwitchHeader(0)
    End Sub

    Public Sub AddinHeaderAppendixHeadSwitch()
        SwitchHeader(1)
    End Sub

    Public Sub AddinFooterPageNum()
        PutFields(ClearedHeaderFooter(True), "", "PAGE")
    End Sub

    Public Sub AddinFooterPageTotal()
        PutFields(ClearedHeaderFooter(True), " of ", "PAGE", "NUMPAGES")
    End Sub

    ''' <summary>The heading's number and text fields at the cursor (in place of the selected text).</summary>
    Private Sub FieldsAtCursor(ByVal style As String)
        If Not HasParagraphOf(style) Then Msg("The document has no paragraph of the style """ & style & """.") : Return
        PutStyleRefs(Sel.Range, style)
    End Sub

    Public Sub AddinFieldsHeading()
        FieldsAtCursor(HeadStyles(0))
    End Sub

    Public Sub AddinFieldsAppendixHead()
        FieldsAtCursor(HeadStyles(1))
    End Sub

    ''' <summary>Section breaks before and after the selection's paragraphs; their section gets the orientation.</summary>
    Private Sub InsertPage(ByVal o As Word.WdOrientation)
        Dim ps = Sel.Paragraphs
        Dim first = ps(1).Range, e = ps(ps.Count).Range.End
        If e < Doc.Content.End Then Doc.Range(e, e).InsertBreak(Word.WdBreakType.wdSectionBreakNextPage)
        first.InsertBreak(Word.WdBreakType.wdSectionBreakNextPage)
        first.Sections(1).PageSetup.Orientation = o
    End Sub

    Public Sub AddinInsertPagePortrait()
        InsertPage(Word.WdOrientation.wdOrientPortrait)
    End Sub

    Public Sub AddinInsertPageLandscape()
        InsertPage(Word.WdOrientation.wdOrientLandscape)
    End Sub

    Public Sub AddinPreCheck4mnuBmManagement()
        Dim any = Doc.Bookmarks.Count > 0, inTable = Sel.Tables.Count > 0
        rbBmShowList.Enabled = True : rbBmAdd.Enabled = True : rbBmInsert.Enabled = any
        rbBmInsertBatch.Enabled = any AndAlso inTable : rbBmInsertBatchOtherRow.Enabled = any AndAlso inTable
    End Sub

    ''' <summary>The document's bookmarks, or Nothing (after saying so) when it has none.</summary>
    Private Function BookmarkList() As List(Of Word.Bookmark)
        Dim l = Doc.Bookmarks.ToList()
        If l.Count > 0 Then Return l
        Msg("The document has no bookmarks.")
        Return Nothing
    End Function

    ''' <summary>A bookmark chosen in a list dialog; Nothing when cancelled or there are none.</summary>
    Private Function ChooseBookmark(ByVal title As String) As Word.Bookmark
        Dim l = BookmarkList()
        If l Is Nothing Then Return Nothing
        Using f As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                  .MinimizeBox = False, .MaximizeBox = False, .ClientSize = New Drawing.Size(300, 240)}
            Dim lb As New ListBox With {.Left = 10, .Top = 10, .Width = 280, .Height = 180}
            lb.Items.AddRange(l.Select(Function(b) b.Name).ToArray())
            lb.SelectedIndex = 0
            Dim ok = New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Left = 110, .Top = 205}
            Dim cancel = New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Left = 205, .Top = 205}
            f.Controls.AddRange({lb, ok, cancel})
            f.AcceptButton = ok : f.CancelButton = cancel
            Return If(f.ShowDialog() = DialogResult.OK, l(lb.SelectedIndex), Nothing)
        End Using
    End Function

    Public Sub AddinBmShowList()
        Dim b = ChooseBookmark("Bookmarks")
        If b IsNot Nothing Then JumpTo(b.Range)
    End Sub

    Public Sub AddinBmAdd()
        Dim name = Ask("Add bookmark", "Bookmark name")
        If name Is Nothing Then Return
        Try
            Doc.Bookmarks.Add(name, Sel.Range)
        Catch ex As Exception
            Msg("""" & name & """ is not a valid bookmark name: it starts with a letter, then letters, digits or ""_"", 40 at most.")
        End Try
    End Sub

    Public Sub AddinBmInsert()
        Dim b = ChooseBookmark("Insert bookmark reference")
        If b IsNot Nothing Then Doc.Fields.Add(Sel.Range, Word.WdFieldType.wdFieldRef, b.Name)
    End Sub

    ''' <summary>REF fields to all bookmarks, one per cell down the selected cell's column every [step] rows; rows added as needed.</summary>
    Private Sub BmInsertBatch(ByVal [step] As Integer)
        If Sel.Cells.Count = 0 Then Msg("Please put the cursor in a table cell.") : Return
        Dim l = BookmarkList()
        If l Is Nothing Then Return
        Dim c = Sel.Cells(1), t = Sel.Tables(1)
        For i = 0 To l.Count - 1
            Dim row = c.RowIndex + i * [step]
            Do While t.Rows.Count < row
                t.Rows.Add()
            Loop
            Doc.Fields.Add(t.Cell(row, c.ColumnIndex).Range, Word.WdFieldType.wdFieldRef, l(i).Name)
        Next
    End Sub

    Public Sub AddinBmInsertBatch()
        BmInsertBatch(1)
    End Sub

    Public Sub AddinBmInsertBatchOtherRow()
        BmInsertBatch(2)
    End Sub
End Class
