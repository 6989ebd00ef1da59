' Tests for picture sizing, aspect lock, borders, selecting, multi-picture layouts.
Imports System.Drawing
Imports Microsoft.Office.Core
Imports WordHost

''' <summary>
''' WithPics builds documents whose pictures have known point sizes, and SizeIs compares sizes in
''' centimetres, so each expected value can be traced from pixels.
''' </summary>
Public Class PicturesTests
    ''' <summary>
    ''' Pic is the character an inline picture occupies in the text, and Cm is the number of points
    ''' per centimetre.
    ''' </summary>
    Const Pic = ChrW(1), Cm = 72 / 2.54F

    ''' <summary>Word with the add-in and text whose ChrW(1)s become pictures of the given px sizes (w, h, ...), 3/4 pt a px.</summary>
    Private Shared Function WithPics(ByVal text As String, ParamArray px As Integer()) As Session
        Dim w = Started(text), i = 0
        ' Each Pic takes the next two px values, in text order.
        For k = 0 To text.Length - 1
            If text(k) <> Pic Then Continue For
            Dim f = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
            Using b As New Bitmap(px(i), px(i + 1))
                ' At 96 dpi a pixel is 3/4 pt, so 200 x 100 px gives 150 x 75 pt.
                b.SetResolution(96, 96) : b.Save(f)
            End Using
            ' The picture replaces the single Pic character at k, so later offsets stay where they
            ' were.
            w.Doc.InlineShapes.AddPicture(f, , , w.Doc.Range(k, k + 1))
            i += 2
        Next
        Return w
    End Function

    Private Shared Sub SizeIs(ByVal p As InlineShape, ByVal wCm As Double, ByVal hCm As Double)
        ' Precision 2 compares to two decimal places.
        Assert.Equal(wCm, p.Width / Cm, 2) : Assert.Equal(hCm, p.Height / Cm, 2)
    End Sub

    Private Shared Function Pixel(ByVal w As Session) As Integer
        ' The lock button's icon is read at one pixel: alpha 255 goes with the lock on, and 0 with
        ' it off.
        Return DirectCast(w.Control("sbLockAspect").Image, Bitmap).GetPixel(8, 8).A
    End Function

    <Fact> Public Sub LockAspectKeepsTheRatioWhenAdjusting()
        Dim w = WithPics(Pic & vbCr, 200, 100), p = w.Doc.InlineShapes(1)
        p.LockAspectRatio = MsoTriState.msoFalse
        w.Click("sbLockAspect")
        ' The click sets the picture's own lock, not just the button.
        Assert.Equal(MsoTriState.msoTrue, p.LockAspectRatio)
        Assert.Equal(255, Pixel(w))
        ' With the set size of 8 x 6 cm, a locked height of 6 gives width 12 by the 2:1 ratio;
        ' fitting the whole size then yields 8 x 4, with width as the limit.
        w.Click("rbAdjustHeight") : SizeIs(p, 12, 6)
        w.Click("rbAdjustSize") : SizeIs(p, 8, 4)
        w.Click("sbLockAspect")
        Assert.Equal(MsoTriState.msoFalse, p.LockAspectRatio)
        Assert.Equal(0, Pixel(w))
    End Sub

    <Fact> Public Sub UnlockedAdjustingTakesTheSizeSetInTheDialog()
        Dim w = WithPics(Pic & vbCr, 200, 100), p = w.Doc.InlineShapes(1)
        ' The dialog answer sets the width to 4 and the height to 3.
        Modal(Sub() w.Click("grpFig"), "4|3")
        ' Unlocked, only the width changes to 4 cm, and the height stays at 75 pt.
        w.Click("rbAdjustWidth") : SizeIs(p, 4, 75 / Cm)
        w.Click("rbAdjustSize") : SizeIs(p, 4, 3)
    End Sub

    <Fact> Public Sub PasteAndAdjustPastesTheClipboardPictureAtTheSetSize()
        Dim w = Started("ab" & vbCr)
        ' The cursor sits between "a" and "b".
        w.Doc.Range(1, 1).Select()
        ' Mono's X11 clipboard drops the BITMAP atom on reading; give the Bitmap format a serializable atom of its own.
        Dim f = DataFormats.GetFormat(DataFormats.Bitmap), fl = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        f.GetType().GetField("is_serializable", fl).SetValue(f, True)
        f.GetType().GetField("id", fl).SetValue(f, DataFormats.GetFormat("TAD.Bitmap").Id)
        Clipboard.SetImage(New Bitmap(40, 40))
        w.Click("rbPasteAndAdjust")
        ' The picture is pasted at the cursor.
        Assert.Equal("a" & Pic & "b" & vbCr, w.Doc.Content.Text)
        ' The 40 x 40 image takes the set 8 x 6 cm, and its square ratio is not kept.
        SizeIs(w.Doc.InlineShapes(1), 8, 6)
    End Sub

    <Fact> Public Sub ImportedSizeIsUsedByTheNextAdjusting()
        Dim w = WithPics(Pic & vbCr & Pic & vbCr, 200, 100, 40, 40)
        ' The imported size is the first picture's 150 x 75 pt.
        w.Click("rbImportFigSize")
        w.Doc.Paragraphs(2).Range.Select()
        w.Click("rbAdjustSize")
        ' The second picture, 30 x 30 pt, takes that imported size.
        SizeIs(w.Doc.InlineShapes(2), 150 / Cm, 75 / Cm)
    End Sub

    <Fact> Public Sub NothingFittingSaysSoAndChangesNothing()
        Dim w = Started("Text" & vbCr)
        Clipboard.SetData(DataFormats.Bitmap, "x") ' Mono then says it holds a picture (as after text copied elsewhere) but gives none
        ' Each job reports its own missing input with one message box.
        Assert.Equal({"Please select a picture.", "Please select two or more pictures.", "The document has no pictures.", "The clipboard holds no picture."},
                     {"rbAdjustSize", "rbSameWidth", "sbShowFigBorder", "rbPasteAndAdjust"}.Select(Function(c) Modal(Sub() w.Click(c)).Single()))
        Assert.Equal("Text" & vbCr, w.Doc.Content.Text)
        Assert.False(w.Ctl(Of RibbonSplitButton)("sbShowFigBorder").Checked)
    End Sub

    <Fact> Public Sub ShowFigBorderTurnsAllBordersOnThenOff()
        Dim w = WithPics(Pic & Pic & vbCr, 4, 4, 4, 4), l = w.Doc.InlineShapes
        ' Only the first picture has a border before the first click.
        l(1).Borders.Enable = True
        For Each show In {True, False}
            w.Click("sbShowFigBorder")
            ' The first click turns every border on, though one was already on, and the second
            ' turns them all off; the button's check follows.
            Assert.True(l.All(Function(x) x.Borders.Enable = show) And w.Ctl(Of RibbonSplitButton)("sbShowFigBorder").Checked = show)
        Next
    End Sub

    <Fact> Public Sub SelectAllFigsSelectsEveryPicture()
        Dim w = WithPics("a" & Pic & "b" & vbCr & Pic & vbCr, 4, 4, 4, 4)
        w.Click("rbSelectAllFigs")
        ' "a" puts the first picture at 1, and the second follows "b" and the mark at 4.
        Assert.Equal({"1-2", "4-5"}, w.App.Selection.Ranges.Select(Function(r) r.Start & "-" & r.End))
    End Sub

    <Fact> Public Sub LayoutItemsNeedTwoSelectedPictures()
        Dim w = WithPics(Pic & vbCr & Pic & vbCr, 4, 4, 4, 4)
        ' The query is lazy, so each All reads the controls anew after the menu opens.
        Dim items = {"rbShareFigCap", "rbSeparateFigCap", "rbSameHeight", "rbSameWidth", "rbSameSize", "rbSameScale"}.Select(AddressOf w.Control)
        w.Click("mnuMultiFigLayout")
        ' The selection holds no pictures yet, so every item is disabled.
        Assert.True(items.All(Function(c) Not c.Enabled))
        w.Doc.Content.Select()
        w.Click("mnuMultiFigLayout")
        Assert.True(items.All(Function(c) c.Enabled))
    End Sub

    <Fact> Public Sub ShareFigCapPutsPicturesInABorderlessTableWithOneCaption()
        ' Widths of 40 and 80 px give 30 and 60 pt.
        Dim w = WithPics("Intro" & vbCr & Pic & " " & Pic & vbCr & "End" & vbCr, 40, 40, 80, 40)
        w.Doc.Paragraphs(2).Range.Select()
        w.Click("rbShareFigCap")
        ' The space between the pictures goes, each picture sits in its own cell, and one "Figure
        ' 1" caption follows the table.
        Assert.Equal("Intro" & vbCr & Pic & vbCr & Pic & vbCr & "Figure 1" & vbCr & "End" & vbCr, w.Doc.Content.Text)
        Dim t = w.Doc.Tables(1)
        Assert.Equal({1, 2}, {t.Rows.Count, t.Columns.Count})
        Assert.False(t.Borders.Enable)
        Assert.Equal({30, 60}, t.Range.InlineShapes.Select(Function(x) CInt(x.Width)))
        Assert.Equal("Caption", w.Doc.Paragraphs(4).Style.NameLocal)
    End Sub

    <Fact> Public Sub SeparateFigCapCaptionsEachPictureAndRenumbersLaterOnes()
        Dim w = WithPics(Pic & vbCr & Pic & vbCr & "Figure X" & vbCr, 4, 4, 4, 4)
        ' Offsets 11 to 12 are the "X", which becomes a SEQ field, so a figure caption already
        ' exists after both pictures.
        w.Doc.Fields.Add(w.Doc.Range(11, 12), , "SEQ Figure \* ARABIC")
        ' Offsets 0 to 4 cover both pictures.
        w.Doc.Range(0, 4).Select()
        w.Click("rbSeparateFigCap")
        ' The new captions take 1 and 2, and the existing one moves to 3.
        Assert.Equal(Pic & vbCr & Pic & vbCr & "Figure 1" & vbCr & "Figure 2" & vbCr & "Figure 3" & vbCr, w.Doc.Content.Text)
        ' Row 1 holds the pictures, and row 2 their captions.
        Assert.Equal(2, w.Doc.Tables(1).Rows.Count)
        Assert.Equal("Caption", w.Doc.Tables(1).Cell(2, 2).Range.Style.NameLocal)
    End Sub

    <Fact> Public Sub SameDimensionsFollowTheFirstPicture()
        Dim w = WithPics(Pic & Pic & vbCr, 200, 100, 40, 40), a = w.Doc.InlineShapes(1), b = w.Doc.InlineShapes(2)
        w.Doc.Content.Select()
        ' The first picture is 150 x 75 pt and the second 30 x 30 pt; each job changes only the
        ' named dimension of the second.
        w.Click("rbSameWidth") : SizeIs(b, 150 / Cm, 30 / Cm)
        w.Click("rbSameHeight") : SizeIs(b, 150 / Cm, 75 / Cm)
        ' The first picture now scales to 300 x 37.5 pt.
        a.ScaleWidth = 200 : a.ScaleHeight = 50
        ' The same scale applied to 30 x 30 pt gives 60 x 15 pt.
        w.Click("rbSameScale") : SizeIs(b, 60 / Cm, 15 / Cm)
        ' Same size copies 300 x 37.5 pt.
        w.Click("rbSameSize") : SizeIs(b, 300 / Cm, 37.5 / Cm)
    End Sub
End Class
