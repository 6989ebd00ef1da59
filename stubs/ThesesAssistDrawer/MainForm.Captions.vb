' Replacement for the ThesesAssistDrawer library: MainForm's part for captions, cross-references, recorded places and field actions.
Partial Public Class MainForm
    Private Shared ReadOnly rnd As New Random
    ''' <summary>The recorded cross-reference target (a bookmark's name) and the recorded place.</summary>
    Private refName As String, recLoc As Word.Range
    ''' <summary>autoRef: sbRecInsRef is on; busy: the selection-change hook is held off.</summary>
    Private autoRef, busy As Boolean

#Region "Captions"
    ''' <summary>A figure caption for a selected picture, a table caption for a table, else an equation number.</summary>
    Public Sub AddinInsertQuickCap()
        If SelectedPictures().Count > 0 Then
            AddinInsertFigCap()
        ElseIf Sel.Tables.Count > 0 Then
            AddinInsertTabCap()
        Else
            AddinInsertEquCap()
        End If
    End Sub

    Public Sub AddinInsertFigCap()
        Dim pics = SelectedPictures()
        Dim r = If(pics.Count > 0, pics.Last().Range, Sel.Range)
        InsertCaption(r.Paragraphs(r.Paragraphs.Count), settings.FigLabel, True)
    End Sub

    Public Sub AddinInsertTabCap()
        If Sel.Tables.Count = 0 Then Msg("Please select a table.") : Return
        InsertCaption(Sel.Tables(1).Range.Paragraphs(1), settings.TabLabel, False)
    End Sub

    ''' <summary>The equation's paragraph ends in a tab and "(n)", n from a SEQ field of the equation label.</summary>
    Public Sub AddinInsertEquCap()
        Dim p = Sel.Paragraphs(1).Range.End - 1
        Doc.Range(p, p).InsertAfter(vbTab & "()")
        Doc.Fields.Add(Doc.Range(p + 2, p + 2), , "SEQ " & settings.EquLabel.Replace(" ", "_") & " \* ARABIC")
        Doc.Fields.Update()
    End Sub

    ''' <summary>The SEQ field that makes p a caption paragraph, or Nothing.</summary>
    Private Shared Function CapField(ByVal p As Word.Paragraph) As Word.Field
        Return p.Range.Fields.FirstOrDefault(Function(f) f.Type = Word.WdFieldType.wdFieldSequence)
    End Function
#End Region

#Region "Cross-references"
    ''' <summary>Turns recording/inserting on: records on a caption, else inserts; so does every selection change until it is off.</summary>
    Public Sub AddinRecInsRef()
        autoRef = True
        Held(AddressOf RecIns)
    End Sub

    Public Sub AddinStopAutoRefInserting()
        autoRef = False
    End Sub

    ''' <summary>A selection that covers text is left alone, unless it is in a caption (recording deletes nothing).</summary>
    Private Sub RecInsOnSelectionChange(ByVal s As Word.Selection)
        If autoRef AndAlso Not busy AndAlso (s.Start = s.End OrElse CapField(s.Paragraphs(1)) IsNot Nothing) Then Held(AddressOf RecIns)
    End Sub

    Private Sub RecIns()
        If CapField(Sel.Paragraphs(1)) IsNot Nothing Then AddinRecordRef() Else AddinInsertRef()
    End Sub

    ''' <summary>Runs act with the selection-change hook held off (the add-in's own selecting raises the event too).</summary>
    Private Sub Held(ByVal act As Action)
        busy = True
        Try
            act()
        Finally
            busy = False
        End Try
    End Sub

    ''' <summary>
    ''' Records the target at the selection: a caption's label and number ("Figure 3", or an equation's "(3)") or a
    ''' heading's text, under a hidden "_Ref" bookmark (reused when one covers it); else the bookmark the selection is in.
    ''' </summary>
    Public Sub AddinRecordRef()
        Dim p = Sel.Paragraphs(1), f = CapField(p), r As Word.Range
        If f IsNot Nothing Then
            Dim a = f.Result.Start, b = f.Result.End
            r = If(a > 0 AndAlso Doc.Range(a - 1, a).Text = "(", Doc.Range(a - 1, b + 1), Doc.Range(p.Range.Start, b))
        ElseIf DirectCast(p.Style, Word.Style).NameLocal Like "Heading #" Then
            r = Doc.Range(p.Range.Start, p.Range.End - 1)
        ElseIf Sel.Bookmarks.Count > 0 Then
            refName = Sel.Bookmarks(1).Name
            Return
        Else
            Msg("Please put the cursor in a caption, a heading or a bookmark.")
            Return
        End If
        Dim bm = AllBookmarks(r).FirstOrDefault(Function(x) x.Name.StartsWith("_Ref") AndAlso x.Range.IsEqual(r))
        If bm IsNot Nothing Then refName = bm.Name : Return
        Do
            refName = "_Ref" & rnd.Next(100000000, 999999999)
        Loop While Doc.Bookmarks.Exists(refName)
        Doc.Bookmarks.Add(refName, r)
    End Sub

    ''' <summary>A REF field to the recorded target at the cursor; it shows the target's text.</summary>
    Public Sub AddinInsertRef()
        If refName Is Nothing OrElse Not Doc.Bookmarks.Exists(refName) Then
            Msg("No cross-reference target has been recorded yet: record a caption, a heading or a bookmark first.")
            Return
        End If
        Doc.Fields.Add(Sel.Range, , "REF " & refName & " \h")
    End Sub

    Public Sub AddinReturnLocB4Jump()
        If locB4Jump Is Nothing Then Msg("There is no place to go back to.") : Return
        Held(AddressOf locB4Jump.Select)
    End Sub

    ''' <summary>From a caption, goes to the next REF field (after the cursor, else the first) that points to it.</summary>
    Public Sub AddinReturnRefCRLoc()
        Dim p = Sel.Paragraphs(1)
        If CapField(p) Is Nothing Then Msg("Please put the cursor in a caption.") : Return
        Dim names = AllBookmarks(p.Range).Select(Function(b) b.Name).ToList()
        Dim refs = Doc.Fields.Where(Function(f) names.Contains(RefTarget(f), StringComparer.OrdinalIgnoreCase)).ToList()
        Dim nxt = If(refs.FirstOrDefault(Function(f) f.Result.Start >= Sel.End), refs.FirstOrDefault())
        If nxt Is Nothing Then Msg("No cross-reference points to this caption.") : Return
        Held(Sub() JumpTo(nxt.Result))
    End Sub

    Public Sub AddinSelectAllRefs()
        Dim refs = Doc.Fields.Where(Function(f) f.Type = Word.WdFieldType.wdFieldRef).Select(Function(f) f.Result).ToList()
        If refs.Count = 0 Then Msg("The document has no cross-references.") : Return
        Held(Sub() Sel.SelectRanges(refs))
    End Sub

    Public Sub AddinDelRef()
        Dim refs = Sel.Ranges.SelectMany(Function(r) r.Fields).Where(Function(f) f.Type = Word.WdFieldType.wdFieldRef).ToList()
        If refs.Count = 0 Then Msg("There are no cross-references in the selection.") : Return
        refs.ForEach(Sub(f) f.Delete())
    End Sub

#End Region

#Region "Recorded place"
    ''' <summary>Swaps the current place with the recorded one; records it when there is none.</summary>
    Public Sub AddinToggleReturnLoc()
        If recLoc Is Nothing Then AddinRecordLoc() : Return
        Dim r = recLoc
        recLoc = Sel.Range
        Held(Sub() JumpTo(r))
    End Sub

    Public Sub AddinRecordLoc()
        recLoc = Sel.Range
    End Sub

    Public Sub AddinReturnLoc()
        If recLoc Is Nothing Then Msg("No place has been recorded yet.") : Return
        Held(Sub() JumpTo(recLoc))
    End Sub
#End Region

#Region "Field actions"
    ''' <summary>Does act on each field in the selection, in the whole document when it is collapsed.</summary>
    Private Sub EachField(ByVal act As Action(Of Word.Field))
        Dim l = If(Sel.Start = Sel.End AndAlso Sel.Ranges.Count = 1, Doc.Fields.ToList(), Sel.Ranges.SelectMany(Function(r) r.Fields).ToList())
        If l.Count = 0 Then Msg("There are no fields here.") : Return
        l.ForEach(act)
    End Sub

    Public Sub AddinFieldsUpdate()
        EachField(Sub(f) f.Update())
    End Sub

    Public Sub AddinFieldsLock()
        EachField(Sub(f) f.Locked = True)
    End Sub

    Public Sub AddinFieldsUnlock()
        EachField(Sub(f) f.Locked = False)
    End Sub

    ''' <summary>Shows field codes or results; rbFieldsShowCode's label says what the next click does.</summary>
    Public Sub AddinToggleShowFieldCode()
        Dim v = app.ActiveWindow.View
        v.ShowFieldCodes = Not v.ShowFieldCodes
        rbFieldsShowCode.Label = If(v.ShowFieldCodes, "Show field results", "Show field codes")
    End Sub
#End Region
End Class
