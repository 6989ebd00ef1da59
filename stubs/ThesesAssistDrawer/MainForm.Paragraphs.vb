' Replacement for the ThesesAssistDrawer library: MainForm's part for paragraph selecting, copying, clearing and top/bottom lines.
Imports System.Text.RegularExpressions

Partial Public Class MainForm
    ''' <summary>Line and paragraph breaks: vbCr, vbLf, vbVerticalTab.</summary>
    Private Const Breaks = "[\r\n\v]"

    ''' <summary>The selection's paragraphs, with or without the last one's mark.</summary>
    Private Function ParaRange(ByVal mark As Boolean) As Word.Range
        Dim ps = Sel.Paragraphs
        Dim r = ps(1).Range
        r.End = ps(ps.Count).Range.End
        If Not mark AndAlso r.Text.EndsWith(vbCr) Then r.End -= 1
        Return r
    End Function

    Public Sub AddinSelectPara()
        ParaRange(False).Select()
    End Sub

    Public Sub AddinSelectParaAndSign()
        ParaRange(True).Select()
    End Sub

    ''' <summary>Selects every paragraph whose style is that of the selection's first paragraph.</summary>
    Public Sub AddinSelectParaSimilarStyle()
        Dim n = Sel.Style.NameLocal
        Sel.SelectRanges(From p In Doc.Paragraphs Where p.Style.NameLocal = n Select p.Range)
    End Sub

    Public Sub AddinCopyPara()
        ParaRange(False).Copy()
    End Sub

    Public Sub AddinCopyParaAndSign()
        ParaRange(True).Copy()
    End Sub

    ''' <summary>
    ''' Replaces each match of pat by rep in the selection less its closing mark (its paragraph when
    ''' nothing is selected) or, with paras, in the selection's whole paragraphs; says so when none.
    ''' </summary>
    Private Sub Clean(ByVal pat As String, ByVal rep As String, ByVal what As String, Optional ByVal paras As Boolean = False)
        Dim r = If(paras OrElse Sel.Start = Sel.End, ParaRange(paras), Sel.Range)
        If Not paras AndAlso r.Text.EndsWith(vbCr) Then r.End -= 1
        Dim ms = Regex.Matches(r.Text, pat)
        If ms.Count = 0 Then Msg("There are no " & what & " in the selection.")
        For i = ms.Count - 1 To 0 Step -1
            Dim m = r.Duplicate
            m.SetRange(r.Start + ms(i).Index, r.Start + ms(i).Index + ms(i).Length)
            m.Text = ms(i).Result(rep)
        Next
    End Sub

    ''' <summary>Joins the selection's lines (text pasted from a PDF).</summary>
    Public Sub AddinParaClear()
        Clean(Breaks, "", "line breaks")
    End Sub

    ''' <summary>Types the clipboard's text at the cursor, its lines joined.</summary>
    Public Sub AddinParaPasteAndClear()
        Dim t = Regex.Replace(Clipboard.GetText(), Breaks, "")
        If t = "" Then Msg("The clipboard holds no text.") Else Sel.TypeText(t)
    End Sub

    Public Sub AddinInsertParaSign4Replace()
        Clean("\r", "^p", "paragraph marks")
    End Sub

    Public Sub AddinDelSpaces()
        Clean("[ \u3000]+", "", "spaces")
    End Sub

    ''' <summary>Keeps the first space (half or full width) of each run.</summary>
    Public Sub AddinDelConsecSpaces()
        Clean("([ \u3000])[ \u3000]+", "$1", "repeated spaces")
    End Sub

    Public Sub AddinDelEmptyParas()
        Clean("(?<=^|\r)\r", "", "empty paragraphs", True)
    End Sub

    ''' <summary>Keeps the first empty paragraph of each run.</summary>
    Public Sub AddinDelConsecEmptyParas()
        Clean("(?<=(^|\r)\r)\r", "", "repeated empty paragraphs", True)
    End Sub

    ''' <summary>rbTopLine / rbBottomLine checked when the first selected paragraph has that border.</summary>
    Public Sub AddinPreCheck4mnuTopBotLines()
        Dim b = Sel.Paragraphs(1).Borders
        rbTopLine.Checked = b(Word.WdBorderType.wdBorderTop).Visible
        rbBottomLine.Checked = b(Word.WdBorderType.wdBorderBottom).Visible
    End Sub

    ''' <summary>Toggles a border of the selected paragraphs, by the first one's; drawn with the set width.</summary>
    Private Sub ToggleParaLine(ByVal t As Word.WdBorderType)
        Dim b = Sel.ParagraphFormat.Borders(t)
        If b.Visible Then
            b.Visible = False
        Else
            b.LineStyle = Word.WdLineStyle.wdLineStyleSingle
            b.LineWidth = Settings.LineWidth(settings.ParaLineWidth)
        End If
    End Sub

    Public Sub AddinParaTopLine()
        ToggleParaLine(Word.WdBorderType.wdBorderTop)
    End Sub

    Public Sub AddinParaBottomLine()
        ToggleParaLine(Word.WdBorderType.wdBorderBottom)
    End Sub
End Class
