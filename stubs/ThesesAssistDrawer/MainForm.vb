' Replacement for the ThesesAssistDrawer library: MainForm, which does the add-in's work on the Word
' document. It is a Form only as the original is; the add-in never shows it. This part holds the
' start, the licence, the settings and what the other parts (MainForm.*.vb, one per ribbon area) share.
Imports System.IO

Partial Public Class MainForm
    Inherits Form

    Public Shared enVersion As Boolean = True
    Private ReadOnly TADdir As String
    Private ReadOnly TADpath As String
    Private WithEvents app As Word.Application
    Private ReadOnly sbTAD, sbRecInsRef, sbToggleRecordLoc, sbEditRefs, sbNavSelect, sbLockAspect, sbShowFigBorder, sbTblSwitch1 As RibbonSplitButton
    Private ReadOnly rbEditRefsNoNew, rbEditRefsRestore, rbEditRefsEndNote, rbLockRange, rbShareFigCap, rbSeparateFigCap,
        rbSameHeight, rbSameWidth, rbSameSize, rbSameScale, rbConsecToggleMerge, rbFieldsShowCode, rbHeadingSwitch,
        rbAppendixHeadSwitch, rbFieldsHeading, rbFieldsAppendixHead, rbBmShowList, rbBmAdd, rbBmInsert, rbBmInsertBatch,
        rbBmInsertBatchOtherRow, rbRegulateLayouts, rbRegUpdLayouts, rbTopLine, rbBottomLine As RibbonButton
    Private settings As Settings
    ''' <summary>Where the selection was before the add-in's last jump (JumpTo).</summary>
    Friend locB4Jump As Word.Range

    Public Sub New(ByVal TADdir As String, ByVal TADpath As String, ByVal standalone As Boolean, ByVal app As Word.Application,
                   ByVal sbTAD As RibbonSplitButton, ByVal sbRecInsRef As RibbonSplitButton, ByVal sbToggleRecordLoc As RibbonSplitButton,
                   ByVal sbEditRefs As RibbonSplitButton, ByVal rbEditRefsNoNew As RibbonButton, ByVal rbEditRefsRestore As RibbonButton,
                   ByVal rbEditRefsEndNote As RibbonButton, ByVal rbLockRange As RibbonButton, ByVal sbNavSelect As RibbonSplitButton,
                   ByVal sbLockAspect As RibbonSplitButton, ByVal sbShowFigBorder As RibbonSplitButton, ByVal rbShareFigCap As RibbonButton,
                   ByVal rbSeparateFigCap As RibbonButton, ByVal rbSameHeight As RibbonButton, ByVal rbSameWidth As RibbonButton,
                   ByVal rbSameSize As RibbonButton, ByVal rbSameScale As RibbonButton, ByVal sbTblSwitch1 As RibbonSplitButton,
                   ByVal rbConsecToggleMerge As RibbonButton, ByVal rbFieldsShowCode As RibbonButton, ByVal rbHeadingSwitch As RibbonButton,
                   ByVal rbAppendixHeadSwitch As RibbonButton, ByVal rbFieldsHeading As RibbonButton, ByVal rbFieldsAppendixHead As RibbonButton,
                   ByVal rbBmShowList As RibbonButton, ByVal rbBmAdd As RibbonButton, ByVal rbBmInsert As RibbonButton,
                   ByVal rbBmInsertBatch As RibbonButton, ByVal rbBmInsertBatchOtherRow As RibbonButton, ByVal rbRegulateLayouts As RibbonButton,
                   ByVal rbRegUpdLayouts As RibbonButton, ByVal rbTopLine As RibbonButton, ByVal rbBottomLine As RibbonButton)
        Me.TADdir = TADdir : Me.TADpath = TADpath : Me.app = app
        Me.sbTAD = sbTAD : Me.sbRecInsRef = sbRecInsRef : Me.sbToggleRecordLoc = sbToggleRecordLoc : Me.sbEditRefs = sbEditRefs
        Me.rbEditRefsNoNew = rbEditRefsNoNew : Me.rbEditRefsRestore = rbEditRefsRestore : Me.rbEditRefsEndNote = rbEditRefsEndNote
        Me.rbLockRange = rbLockRange : Me.sbNavSelect = sbNavSelect : Me.sbLockAspect = sbLockAspect : Me.sbShowFigBorder = sbShowFigBorder
        Me.rbShareFigCap = rbShareFigCap : Me.rbSeparateFigCap = rbSeparateFigCap : Me.rbSameHeight = rbSameHeight
        Me.rbSameWidth = rbSameWidth : Me.rbSameSize = rbSameSize : Me.rbSameScale = rbSameScale : Me.sbTblSwitch1 = sbTblSwitch1
        Me.rbConsecToggleMerge = rbConsecToggleMerge : Me.rbFieldsShowCode = rbFieldsShowCode : Me.rbHeadingSwitch = rbHeadingSwitch
        Me.rbAppendixHeadSwitch = rbAppendixHeadSwitch : Me.rbFieldsHeading = rbFieldsHeading : Me.rbFieldsAppendixHead = rbFieldsAppendixHead
        Me.rbBmShowList = rbBmShowList : Me.rbBmAdd = rbBmAdd : Me.rbBmInsert = rbBmInsert : Me.rbBmInsertBatch = rbBmInsertBatch
        Me.rbBmInsertBatchOtherRow = rbBmInsertBatchOtherRow : Me.rbRegulateLayouts = rbRegulateLayouts : Me.rbRegUpdLayouts = rbRegUpdLayouts
        Me.rbTopLine = rbTopLine : Me.rbBottomLine = rbBottomLine
        settings = Settings.Load(TADpath)
        AddHandler rbConsecToggleMerge.Click, AddressOf rbConsecToggleMerge_Click
    End Sub

    Public Property DrawerMat As Integer
        Get
            Return settings.DrawerMat
        End Get
        Set(ByVal value As Integer)
            settings.DrawerMat = value
        End Set
    End Property

#Region "Licence"
    Private allowed As Boolean

    ''' <summary>True only once the registration or trial check has passed; this copy never passes it.</summary>
    Public ReadOnly Property ribbonUseAllowed As Boolean
        Get
            Return allowed
        End Get
    End Property

    ''' <summary>The registration and trial check: this copy is not registered, so it refuses.</summary>
    Public Sub RegTryAddin()
        allowed = False
        Msg("This copy of ThesesAssistDrawer is not registered, so the add-in cannot be started.")
    End Sub

    ''' <summary>Readies the add-in once the check has passed: its settings folder.</summary>
    Public Sub PrepareAddin()
        Directory.CreateDirectory(TADpath)
    End Sub

    ''' <summary>Asks for a registration key; no key is accepted.</summary>
    Public Sub AddinRegisterTAD()
        Dim key = Ask("Register ThesesAssistDrawer", "Registration key")
        If key Is Nothing Then Return
        Msg(If(key.Trim() = "", "Please enter a registration key.", "This registration key is not valid."))
    End Sub
#End Region

    Public Sub AddinShowAboutForm(ByVal started As Boolean)
        Msg("ThesesAssistDrawer for Word" & vbCrLf & "Version " & GetType(MainForm).Assembly.GetName().Version.ToString() & vbCrLf &
            "Not registered" & vbCrLf & If(started, "The add-in is started.", "The add-in is not started."))
    End Sub

    ''' <summary>Edits the drawer material and the caption labels, saved at once.</summary>
    Public Sub AddinShowSetupForm()
        Dim s = settings
        Using f As New FieldsForm("Setup", {"Drawer (0-5)", "Figure label", "Table label", "Equation label"}, {s.DrawerMat, s.FigLabel, s.TabLabel, s.EquLabel})
            If f.ShowDialog() <> DialogResult.OK Then Return
            Dim v = f.Boxes.Select(Function(b) b.Text.Trim()).ToList()
            Dim mat As Integer
            If Not Integer.TryParse(v(0), mat) OrElse mat < 0 OrElse mat > 5 OrElse v.Any(Function(x) x = "") Then
                Msg("The drawer is a number from 0 to 5, and no label may be empty.")
                Return
            End If
            s.DrawerMat = mat : s.FigLabel = v(1) : s.TabLabel = v(2) : s.EquLabel = v(3)
            s.Save()
        End Using
    End Sub

    ''' <summary>Saves the settings and lets go of Word's events.</summary>
    Public Sub DisposeAddin()
        settings.Save()
        app = Nothing
    End Sub

#Region "Shared by the parts"
    Friend Shared Sub Msg(ByVal text As String)
        MessageBox.Show(text, "ThesesAssistDrawer", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Asks for one line of text; Nothing when cancelled.</summary>
    Friend Shared Function Ask(ByVal title As String, ByVal label As String, Optional ByVal value As String = "") As String
        Using f As New FieldsForm(title, {label}, {value})
            Return If(f.ShowDialog() = DialogResult.OK, f.Boxes(0).Text, Nothing)
        End Using
    End Function

    Friend ReadOnly Property Doc As Word.Document
        Get
            Return app.ActiveDocument
        End Get
    End Property

    Friend ReadOnly Property Sel As Word.Selection
        Get
            Return app.Selection
        End Get
    End Property

    ''' <summary>Selects r, remembering where the selection was for AddinReturnLocB4Jump.</summary>
    Friend Sub JumpTo(ByVal r As Word.Range)
        locB4Jump = Sel.Range
        r.Select()
    End Sub

    ''' <summary>The styles a thesis uses beyond Word's built-in ones, with their paragraph properties.</summary>
    Friend Shared Sub AddThesisStyles(ByVal d As Word.Document)
        For Each n In {"Abstract", "Reference Heading", "Reference", "Appendix Heading"}
            If d.Styles.Any(Function(x) String.Equals(x.NameLocal, n, StringComparison.OrdinalIgnoreCase)) Then Continue For
            Dim f = d.Styles.Add(n).ParagraphFormat
            f.Alignment = If(n.EndsWith("Heading"), Word.WdParagraphAlignment.wdAlignParagraphCenter, Word.WdParagraphAlignment.wdAlignParagraphJustify)
            f.KeepWithNext = n.EndsWith("Heading")
        Next
    End Sub

    ''' <summary>The pictures in the selection's ranges, else those in their paragraphs.</summary>
    Friend Function SelectedPictures() As List(Of Word.InlineShape)
        Dim l = Sel.Ranges.SelectMany(Function(r) r.InlineShapes).ToList()
        If l.Count > 0 Then Return l
        Return Sel.Ranges.SelectMany(Function(r) Doc.Range(r.Paragraphs(1).Range.Start, r.Paragraphs(r.Paragraphs.Count).Range.End).InlineShapes).ToList()
    End Function

    ''' <summary>
    ''' A caption paragraph below or above para: style Caption, centred, the label, a space and a SEQ
    ''' field of that label (e.g. "Figure 3"); every field is then updated, so later numbers follow.
    ''' </summary>
    Friend Function InsertCaption(ByVal para As Word.Paragraph, ByVal label As String, ByVal below As Boolean) As Word.Paragraph
        Dim r = para.Range
        Dim s As Integer
        If below Then
            r.InsertParagraphAfter()
            s = r.End - 1
        Else
            s = r.Start
            r.InsertParagraphBefore()
        End If
        Dim cap = Doc.Range(s, s)
        cap.InsertAfter(label & " ")
        Doc.Fields.Add(Doc.Range(cap.End, cap.End), , "SEQ " & label.Replace(" ", "_") & " \* ARABIC")
        Dim p = Doc.Range(s, s).Paragraphs(1)
        p.Style = "Caption"
        p.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
        Doc.Fields.Update()
        Return p
    End Function

    ''' <summary>The bookmark a REF field points to; Nothing for other fields.</summary>
    Friend Shared Function RefTarget(ByVal f As Word.Field) As String
        If f.Type <> Word.WdFieldType.wdFieldRef Then Return Nothing
        Return FieldArg(f)
    End Function

    ''' <summary>The word after the field's type: a REF's bookmark, a SEQ's label; Nothing when there is none.</summary>
    Friend Shared Function FieldArg(ByVal f As Word.Field) As String
        Return f.Code.Text.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).FirstOrDefault()
    End Function

    ''' <summary>The bookmarks in r, hidden ones too.</summary>
    Friend Function AllBookmarks(ByVal r As Word.Range) As List(Of Word.Bookmark)
        Dim bs = Doc.Bookmarks, h = bs.ShowHidden
        bs.ShowHidden = True
        AllBookmarks = r.Bookmarks.ToList()
        bs.ShowHidden = h
    End Function

    ''' <summary>Every selection change, for the parts that follow it.</summary>
    Private Sub app_WindowSelectionChange(ByVal s As Word.Selection) Handles app.WindowSelectionChange
        RecInsOnSelectionChange(s)
        NavSelectOnSelectionChange(s)
    End Sub

    Partial Private Sub RecInsOnSelectionChange(ByVal s As Word.Selection)
    End Sub

    Partial Private Sub NavSelectOnSelectionChange(ByVal s As Word.Selection)
    End Sub
#End Region
End Class
