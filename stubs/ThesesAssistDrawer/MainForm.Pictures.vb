' Replacement for the ThesesAssistDrawer library: MainForm's part for picture sizing, aspect lock, borders and multi-picture layouts.
Imports Microsoft.Office.Core

Partial Public Class MainForm
    ''' <summary>Points in a cm (the settings keep picture sizes in cm).</summary>
    Private Const Cm As Single = 72 / 2.54F

    ''' <summary>Whether the aspect is locked on the selected pictures and for later adjusting.</summary>
    Public Property LockAspectOn As Boolean

    ''' <summary>The selected pictures, or Nothing after saying that fewer than min are selected.</summary>
    Private Function Pics(Optional ByVal min As Integer = 1) As List(Of Word.InlineShape)
        Dim l = SelectedPictures()
        If l.Count >= min Then Return l
        Msg(If(min = 1, "Please select a picture.", "Please select two or more pictures."))
        Return Nothing
    End Function

    Private Sub ApplyAspectLock(ByVal p As Word.InlineShape)
        p.LockAspectRatio = If(LockAspectOn, MsoTriState.msoTrue, MsoTriState.msoFalse)
    End Sub

    ''' <summary>
    ''' Sets the pictures to width w and/or height h in points (0: that side left). With the aspect
    ''' locked the other side follows, and for both the picture fits inside w x h.
    ''' </summary>
    Private Sub SizePics(ByVal ps As IEnumerable(Of Word.InlineShape), ByVal w As Single, ByVal h As Single)
        If ps Is Nothing Then Return
        For Each p In ps
            ApplyAspectLock(p)
            If LockAspectOn AndAlso w > 0 AndAlso h > 0 Then
                p.Width = p.Width * Math.Min(w / p.Width, h / p.Height)
            Else
                If w > 0 Then p.Width = w
                If h > 0 Then p.Height = h
            End If
        Next
    End Sub

    ''' <summary>Locks or unlocks the selected pictures' aspect; the button's image shows the state.</summary>
    Public Sub AddinToggleCtrl4LockAspect()
        SelectedPictures().ForEach(AddressOf ApplyAspectLock)
        Dim b As New Drawing.Bitmap(16, 16)
        Using g = Drawing.Graphics.FromImage(b)
            g.DrawRectangle(Drawing.Pens.Black, 2, 2, 11, 11)
            If LockAspectOn Then g.FillRectangle(Drawing.Brushes.Black, 2, 2, 12, 12)
        End Using
        sbLockAspect.Image = b
    End Sub

    Public Sub AddinAdjustFigHeight()
        SizePics(Pics(), 0, settings.FigHeight * Cm)
    End Sub

    Public Sub AddinAdjustFigWidth()
        SizePics(Pics(), settings.FigWidth * Cm, 0)
    End Sub

    Public Sub AddinAdjustFigSize()
        SizePics(Pics(), settings.FigWidth * Cm, settings.FigHeight * Cm)
    End Sub

    ''' <summary>The clipboard's picture pasted at the selection, then adjusted to the set size.</summary>
    Public Sub AddinPasteAndAdjustFigSize()
        If Clipboard.GetImage() Is Nothing Then
            Msg("The clipboard holds no picture.")
            Return
        End If
        Dim r = Sel.Range
        r.Paste()
        SizePics(r.InlineShapes, settings.FigWidth * Cm, settings.FigHeight * Cm)
    End Sub

    ''' <summary>The selected picture's size becomes the set size.</summary>
    Public Sub AddinImportFigSize()
        Dim ps = Pics()
        If ps Is Nothing Then Return
        settings.FigWidth = ps(0).Width / Cm : settings.FigHeight = ps(0).Height / Cm
    End Sub

    ''' <summary>Borders on all pictures, or off when all have them; the button's Checked shows which.</summary>
    Public Sub AddinToggleShowFigBorder()
        Dim l = Doc.InlineShapes
        If l.Count = 0 Then
            Msg("The document has no pictures.")
            Return
        End If
        Dim show = Not l.All(Function(p) p.Borders.Enable)
        For Each p In l
            p.Borders.Enable = show
        Next
        sbShowFigBorder.Checked = show
    End Sub

    Public Sub AddinSelectAllFigs()
        Dim l = Doc.InlineShapes
        If l.Count = 0 Then Msg("The document has no pictures.") Else Sel.SelectRanges(l.Select(Function(p) p.Range))
    End Sub

    ''' <summary>The layout items work on two or more selected pictures.</summary>
    Public Sub AddinPreCheck4mnuMultiFigLayout()
        Dim ok = SelectedPictures().Count > 1
        For Each b In {rbShareFigCap, rbSeparateFigCap, rbSameHeight, rbSameWidth, rbSameSize, rbSameScale}
            b.Enabled = ok
        Next
    End Sub

    Public Sub AddinMFLShareFigCap()
        MultiFig(False)
    End Sub

    Public Sub AddinMFLSeparateFigCap()
        MultiFig(True)
    End Sub

    ''' <summary>
    ''' The selected pictures moved side by side into a borderless, centred table before the first
    ''' one's paragraph (paragraphs they leave empty or blank go); captions: one under the table, or one under
    ''' each picture in a second row.
    ''' </summary>
    Private Sub MultiFig(ByVal separate As Boolean)
        Dim ps = Pics(2)
        If ps Is Nothing Then Return
        Dim n = ps.Count, lbl = settings.FigLabel
        Dim t = Doc.Tables.Add(ps(0).Range, If(separate, 2, 1), n)
        t.Borders.Enable = False
        For i = 1 To n
            t.Cell(1, i).Range.FormattedText = ps(i - 1).Range
            Dim pr = ps(i - 1).Range.Paragraphs(1).Range
            ps(i - 1).Delete()
            If pr.Text.Trim() = "" AndAlso pr.End < Doc.Content.End Then pr.Delete()
            If separate Then
                Dim c = t.Cell(2, i).Range
                c.Text = lbl & " "
                Doc.Fields.Add(Doc.Range(c.End, c.End), , "SEQ " & lbl.Replace(" ", "_") & " \* ARABIC")
                c.Style = "Caption"
            End If
        Next
        t.Range.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
        If separate Then Doc.Fields.Update() Else InsertCaption(t.Cell(1, n).Range.Paragraphs(1), lbl, True)
    End Sub

    ''' <summary>The selected pictures take the first one's height, width, size or scale.</summary>
    Public Sub AddinMakeSameDimension4(ByVal d As TAD.MakeSameDimension)
        Dim ps = Pics(2)
        If ps Is Nothing Then Return
        Dim f = ps(0)
        If d <> TAD.MakeSameDimension.SCALE Then
            SizePics(ps.Skip(1), If(d = TAD.MakeSameDimension.HEIGHT, 0, f.Width), If(d = TAD.MakeSameDimension.WIDTH, 0, f.Height))
        Else
            For Each p In ps.Skip(1)
                p.ScaleWidth = f.ScaleWidth : p.ScaleHeight = f.ScaleHeight
            Next
        End If
    End Sub
End Class
