' Replacement for the ThesesAssistDrawer library: MainForm's part for three-line tables, table switching, pasting data, selecting tables.
Partial Public Class MainForm
    ''' <summary>Whether automatic table switching is on, and where it moves (set by the switch buttons).</summary>
    Private autoRngSwitching As Boolean
    Private autoRngSwitchType As TAD.AutoRngSwitchType

    ''' <summary>A new table of the set size at the cursor, as a three-line table; the cursor goes into its first cell.</summary>
    Public Sub AddinCreateThreeLineTable()
        Dim t = Doc.Tables.Add(Sel.Range, settings.TabRows, settings.TabCols)
        MakeThreeLine(t)
        t.Cell(1, 1).Range.Select()
    End Sub

    ''' <summary>The tables in the selection become three-line tables.</summary>
    Public Sub AddinConvert2ThreeLineTable()
        Dim ts = Sel.Range.Tables
        If ts.Count = 0 Then Msg("Please select a table first.") : Return
        For Each t In ts
            MakeThreeLine(t)
        Next
    End Sub

    ''' <summary>Top and bottom rules and one under the header row, at the set widths; no other lines.</summary>
    Private Sub MakeThreeLine(ByVal t As Word.Table)
        For Each b In t.Rows.Select(Function(r) r.Borders).Concat({t.Borders})
            For k = 1 To 6
                b(-k).LineStyle = Word.WdLineStyle.wdLineStyleNone
            Next
        Next
        Dim w = Settings.LineWidth(settings.TabOuterWidth)
        t.Borders(Word.WdBorderType.wdBorderTop).LineWidth = w
        t.Borders(Word.WdBorderType.wdBorderBottom).LineWidth = w
        t.Rows(1).Borders(Word.WdBorderType.wdBorderBottom).LineWidth = Settings.LineWidth(settings.TabInnerWidth)
    End Sub

    Public Sub AddinStartAutoRngSwitching()
        autoRngSwitching = True
    End Sub

    Public Sub AddinUpdateAutoRngSwitchingType(ByVal t As TAD.AutoRngSwitchType)
        autoRngSwitchType = t
    End Sub

    Public Sub AddinSwitchRows()
        SwitchRng(TAD.AutoRngSwitchType.SwitchRows)
    End Sub

    Public Sub AddinSwitchColumns()
        SwitchRng(TAD.AutoRngSwitchType.SwitchColumns)
    End Sub

    Public Sub AddinSwitchCell()
        SwitchRng(TAD.AutoRngSwitchType.SwitchCell)
    End Sub

    Public Sub AddinStopAutoRngSwitching()
        autoRngSwitching = False
    End Sub

    ''' <summary>
    ''' Selects the cell after the one holding the selection: the next row's in the same column, the next
    ''' column's in the same row, or the next cell; past the last one it starts again at the first.
    ''' </summary>
    Private Sub SwitchRng(ByVal k As TAD.AutoRngSwitchType)
        Dim cs = Sel.Range.Cells
        If cs.Count = 0 Then Msg("The selection is not in a table.") : Return
        Dim t = Sel.Range.Tables(1)
        Dim m = t.Columns.Count, n = t.Rows.Count * m
        Dim i = (cs(1).RowIndex - 1) * m + cs(1).ColumnIndex - 1
        i = If(k = TAD.AutoRngSwitchType.SwitchColumns, i - i Mod m + (i + 1) Mod m, (i + If(k = TAD.AutoRngSwitchType.SwitchRows, m, 1)) Mod n)
        JumpTo(t.Cell(i \ m + 1, i Mod m + 1).Range)
    End Sub

    ''' <summary>
    ''' The clipboard's rows (lines of tab-separated values, an empty line an empty row) into the table from
    ''' the selected cell on, rows added at its end as needed; values past the last column are left out.
    ''' </summary>
    Public Sub AddinPasteData()
        Dim cs = Sel.Range.Cells
        If cs.Count = 0 Then Msg("Please put the cursor in a table cell first.") : Return
        Dim txt = Clipboard.GetText().Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
        If txt = "" Then Msg("The clipboard holds no text to paste.") : Return
        Dim lines = If(txt.EndsWith(vbLf), txt.Remove(txt.Length - 1), txt).Split(vbLf(0))
        Dim t = Sel.Range.Tables(1), r = cs(1).RowIndex, c = cs(1).ColumnIndex
        Do While t.Rows.Count < r + lines.Length - 1
            t.Rows.Add()
        Loop
        For j = 0 To lines.Length - 1
            Dim v = lines(j).Split(ControlChars.Tab)
            For k = 0 To Math.Min(v.Length, t.Columns.Count - c + 1) - 1
                t.Cell(r + j, c + k).Range.Text = v(k)
            Next
        Next
    End Sub

    Public Sub AddinSelectAllTabs()
        If Doc.Tables.Count = 0 Then Msg("The document has no tables.") : Return
        Sel.SelectRanges(Doc.Tables.Select(Function(t) t.Range))
    End Sub
End Class
