' Replacement for the ThesesAssistDrawer library: MainForm's part for templates, the table of contents and its locked range, chapters.
Imports System.IO

Partial Public Class MainForm

    Public Property NavSelectOn As Boolean
    Private navBusy As Boolean
    ''' <summary>The hidden bookmark that holds the locked range of the table of contents.</summary>
    Private Const LockName = "_LockRange"

    Private ReadOnly Property TemplateFile As String
        Get
            Return Path.Combine(TADpath, "Template.dotx")
        End Get
    End Property

    ''' <summary>A string of the add-in's own resources (the last loaded copy of the add-in).</summary>
    Private Shared Function TadString(ByVal name As String) As String
        Dim asm = AppDomain.CurrentDomain.GetAssemblies().Last(Function(a) a.GetName().Name = "WordAddInTAD")
        Return New Resources.ResourceManager("WordAddIn_TAD.TadStrings", asm).GetString(name)
    End Function

    ''' <summary>A new document with the thesis styles and a skeleton: title, abstract, contents, a chapter, references.</summary>
    Public Sub AddinCreateTemplate()
        Dim d = app.Documents.Add()
        AddThesisStyles(d)
        Dim sk = {"Thesis Title", "Title", "Abstract", "Abstract", "", "Normal", "Introduction", "Heading 1", "References", "Reference Heading"}
        d.Content.Text = String.Join(vbCr, Enumerable.Range(0, 5).Select(Function(i) sk(2 * i))) & vbCr
        For i = 0 To 4
            d.Paragraphs(i + 1).Style = sk(2 * i + 1)
        Next
        Dim p = d.Paragraphs(3).Range.Start
        d.Fields.Add(d.Range(p, p), Word.WdFieldType.wdFieldTOC, "\o ""1-3""")
    End Sub

    Public Sub AddinOpenTemplate()
        If Not File.Exists(TemplateFile) Then
            Msg("No template has been saved yet.")
            Return
        End If
        app.Documents.Add(TemplateFile)
    End Sub

    Public Sub AddinSaveTemplate()
        Directory.CreateDirectory(TADpath)
        Doc.SaveAs2(TemplateFile)
    End Sub

    ''' <summary>A TOC field at the cursor: Heading 1-3 with their numbers, only from the locked range when one is set.</summary>
    Public Sub AddinInsertTOC()
        Dim code = "TOC \o ""1-3""" & If(Doc.Bookmarks.Exists(LockName), " \b " & LockName, "")
        Doc.Fields.Add(Doc.Range(Sel.Start, Sel.Start), , code)
    End Sub

    Public Sub AddinLockRange()
        If Sel.Start = Sel.End Then
            Msg("Please select the part that the table of contents should cover.")
            Return
        End If
        Doc.Bookmarks.Add(LockName, Sel.Range)
        Dim t = Sel.Text.Replace(vbCr, " ").Trim()
        rbLockRange.SuperTip = TadString("ttt4LockRange") & If(t.Length > 30, t.Substring(0, 30) & "...", t)
    End Sub

    ''' <summary>The locked range, or Nothing after saying there is none.</summary>
    Private Function LockedRange() As Word.Range
        If Doc.Bookmarks.Exists(LockName) Then Return Doc.Bookmarks(LockName).Range
        Msg("No range is locked.")
        Return Nothing
    End Function

    Public Sub AddinUnlockRange()
        If LockedRange() Is Nothing Then Return
        Doc.Bookmarks(LockName).Delete()
        rbLockRange.SuperTip = TadString("ttt4LockRange") & TadString("txtNone")
    End Sub

    Public Sub AddinShowRange()
        Dim r = LockedRange()
        If r IsNot Nothing Then JumpTo(r)
    End Sub

    Public Sub AddinToggleCtrl4NavSelect()
        sbNavSelect.Checked = NavSelectOn
    End Sub

    ''' <summary>While NavSelectOn, a selection inside a heading grows to its chapter/section.</summary>
    Private Sub NavSelectOnSelectionChange(ByVal s As Word.Selection)
        If Not NavSelectOn OrElse navBusy OrElse s.Ranges.Count > 1 Then Return
        Dim p = s.Paragraphs(1)
        If Lvl(p) = 0 OrElse s.End > p.Range.End Then Return
        navBusy = True
        ChapSec(s.Start).Select()
        navBusy = False
    End Sub

    ''' <summary>A paragraph's heading level (Heading n), 0 for other paragraphs.</summary>
    Private Shared Function Lvl(ByVal p As Word.Paragraph) As Integer
        Dim n As String = p.Style.NameLocal
        Return If(n Like "Heading #", CInt(n.Substring(8)), 0)
    End Function

    ''' <summary>
    ''' The chapter/section of the heading at or before pos: from that heading up to the next heading
    ''' of the same or a higher level (or the end); Nothing, after saying so, when there is no heading.
    ''' </summary>
    Private Function ChapSec(ByVal pos As Integer) As Word.Range
        Dim ps = Doc.Paragraphs.ToList()
        Dim i = ps.FindLastIndex(Function(p) p.Range.Start <= pos AndAlso Lvl(p) > 0)
        If i < 0 Then
            Msg("There is no heading at or before the cursor.")
            Return Nothing
        End If
        Dim j = ps.FindIndex(i + 1, Function(p) Lvl(p) > 0 AndAlso Lvl(p) <= Lvl(ps(i)))
        Return Doc.Range(ps(i).Range.Start, If(j < 0, Doc.Content.End, ps(j).Range.Start))
    End Function

    Public Sub AddinSelectChapSec()
        Dim r = ChapSec(Sel.Start)
        If r IsNot Nothing Then r.Select()
    End Sub

    Public Sub AddinCopyChapSecDownward()
        CopyChapSec(True)
    End Sub

    Public Sub AddinCopyChapSecUpward()
        CopyChapSec(False)
    End Sub

    ''' <summary>A copy of the chapter/section at the cursor, with its paragraph properties, after or before it.</summary>
    Private Sub CopyChapSec(ByVal down As Boolean)
        Dim r = ChapSec(Sel.Start)
        If r Is Nothing Then Return
        Dim p = If(down, r.End, r.Start)
        Doc.Range(p, p).FormattedText = r
    End Sub

    ''' <summary>Selects where the number of every Heading n stands (the start of its paragraph; the number is not text).</summary>
    Public Sub AddinBatSelNumHeadingLvlN(ByVal n As Integer)
        BatSelHeadings(n, True)
    End Sub

    Public Sub AddinBatSelParaHeadingLvlN(ByVal n As Integer)
        BatSelHeadings(n, False)
    End Sub

    Private Sub BatSelHeadings(ByVal n As Integer, ByVal num As Boolean)
        Dim l = Doc.Paragraphs.Where(Function(p) Lvl(p) = n).Select(Function(p) If(num, Doc.Range(p.Range.Start, p.Range.Start), p.Range)).ToList()
        If l.Count = 0 Then
            Msg("There is no paragraph of style Heading " & n & ".")
            Return
        End If
        Sel.SelectRanges(l)
    End Sub

    Public Sub AddinChapNumStyleChinese()
        ChapNumStyle(Word.WdListNumberStyle.wdListNumberStyleSimpChinNum3)
    End Sub

    Public Sub AddinChapNumStyleArabic()
        ChapNumStyle(Word.WdListNumberStyle.wdListNumberStyleArabic)
    End Sub

    ''' <summary>Level-1 heading numbers become "第一章" (Chinese) or "第1章" (Arabic).</summary>
    Private Sub ChapNumStyle(ByVal st As Word.WdListNumberStyle)
        Dim lv = Doc.Styles("Heading 1").ListTemplate.ListLevels(1)
        lv.NumberFormat = "第%1章"
        lv.NumberStyle = st
    End Sub

    Public Sub AddinMakeMLLheading1StartAtOne()
        Heading1Numbering(False)
    End Sub

    Public Sub AddinMakeMLLheading1ContinuePrevious()
        Heading1Numbering(True)
    End Sub

    ''' <summary>The Heading 1 at the cursor restarts at one, or continues the previous numbering.</summary>
    Private Sub Heading1Numbering(ByVal continuePrev As Boolean)
        Dim p = Sel.Paragraphs(1)
        If Lvl(p) <> 1 Then
            Msg("Please put the cursor in a paragraph of style Heading 1.")
            Return
        End If
        p.Range.ListFormat.ApplyListTemplate(Doc.Styles("Heading 1").ListTemplate, continuePrev)
    End Sub
End Class
