' Replacement for the ThesesAssistDrawer library: MainForm's part for caption and layout formatting, styles, wildcard search, note separators, check boxes.
Partial Public Class MainForm

    ''' <summary>Regulating layouts needs pictures or tables in the document.</summary>
    Public Sub AddinPreCheck4mnuFormat()
        Dim has = Doc.InlineShapes.Count > 0 OrElse Doc.Tables.Count > 0
        rbRegulateLayouts.Enabled = has
        rbRegUpdLayouts.Enabled = has
    End Sub

    ''' <summary>A figure or table caption paragraph holds a SEQ field of another label than the equation label.</summary>
    Private Function IsCaption(ByVal p As Word.Paragraph) As Boolean
        Return p.Range.Fields.Any(Function(f) f.Type = Word.WdFieldType.wdFieldSequence AndAlso
            Not String.Equals(FieldArg(f), settings.EquLabel.Replace(" ", "_"), StringComparison.OrdinalIgnoreCase))
    End Function

    Public Sub AddinUpdateCaptionFormat()
        Dim caps = Doc.Paragraphs.Where(AddressOf IsCaption).ToList()
        If caps.Count = 0 Then Msg("The document has no captions.") : Return
        For Each p In caps
            p.Style = "Caption"
            p.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            p.FirstLineIndent = 0
        Next
    End Sub

    ''' <summary>
    ''' Picture paragraphs and captions: upd centres them and keeps a picture with its caption and a
    ''' table caption with its table; reg takes away the first-line indent and sets single spacing.
    ''' </summary>
    Private Sub Layouts(ByVal upd As Boolean, ByVal reg As Boolean)
        Dim ps = Doc.Paragraphs.ToList()
        ' 1 caption, 2 picture, 3 in a table, 0 other
        Dim k = ps.Select(Function(p) If(IsCaption(p), 1, If(p.Range.InlineShapes.Count > 0, 2, If(p.Range.Tables.Count > 0, 3, 0)))).Concat({0}).ToList()
        If Not k.Any(Function(x) x = 1 OrElse x = 2) Then Msg("The document has no pictures or captions.") : Return
        For i = 0 To ps.Count - 1
            If k(i) = 0 OrElse k(i) = 3 Then Continue For
            Dim p = ps(i)
            If upd Then
                p.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
                If (k(i) = 2 AndAlso k(i + 1) = 1) OrElse (k(i) = 1 AndAlso k(i + 1) = 3) Then p.KeepWithNext = True
            End If
            If reg Then
                p.FirstLineIndent = 0
                p.Format.LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
            End If
        Next
    End Sub

    Public Sub AddinUpdateLayouts()
        Layouts(True, False)
    End Sub

    Public Sub AddinRegulateLayouts()
        Layouts(False, True)
    End Sub

    Public Sub AddinRegUpdLayouts()
        Layouts(True, True)
    End Sub

    Public Sub AddinAddStyle()
        Dim n = Doc.Styles.Count
        AddThesisStyles(Doc)
        If Doc.Styles.Count = n Then Msg("The document already has the thesis styles.")
    End Sub

    ''' <summary>Deletes the style of the paragraph at the cursor; its paragraphs become Normal.</summary>
    Public Sub AddinDeleteStyle()
        Dim st As Word.Style = Sel.Range.Style
        If st.BuiltIn Then Msg("The style """ & st.NameLocal & """ is built in and cannot be deleted.") : Return
        st.Delete()
    End Sub

    ''' <summary>Deletes the added styles that no paragraph uses.</summary>
    Public Sub AddinClearStyle()
        Dim l = Doc.Styles.Where(Function(s) Not s.BuiltIn AndAlso Not s.InUse).ToList()
        If l.Count = 0 Then Msg("There are no unused added styles.") : Return
        For Each s In l
            s.Delete()
        Next
    End Sub

    ''' <summary>Asks for a Word wildcard pattern and selects every match in the document at once.</summary>
    Public Sub AddinWildcardSearch()
        Dim pat = Ask("Wildcard search", "Pattern")
        If pat Is Nothing Then Return
        If pat = "" Then Msg("Please enter a pattern.") : Return
        Dim r = Doc.Content, l As New List(Of Word.Range)
        With r.Find
            .Text = pat
            .MatchWildcards = True
            .Wrap = Word.WdFindWrap.wdFindStop
            Do While .Execute()
                l.Add(r.Duplicate)
                r.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
            Loop
        End With
        If l.Count = 0 Then Msg("No match for """ & pat & """.") : Return
        Sel.SelectRanges(l)
    End Sub

    Public Sub AddinDeleteFootNoteSeparator()
        Doc.StoryRanges(Word.WdStoryType.wdFootnoteSeparatorStory).Text = ""
    End Sub

    Public Sub AddinDeleteEndNoteSeparator()
        Doc.StoryRanges(Word.WdStoryType.wdEndnoteSeparatorStory).Text = ""
    End Sub

    ''' <summary>Inserts "☐" at the cursor, or toggles the box the cursor is on or just after.</summary>
    Public Sub AddinInsertCheckBox()
        For Each i In {Sel.Start, Sel.Start - 1}
            Dim r = Doc.Range(Math.Max(i, 0), i + 1)
            If r.Text = "☐" OrElse r.Text = "☑" Then r.Text = If(r.Text = "☐", "☑", "☐") : Return
        Next
        Sel.TypeText("☐")
    End Sub
End Class
