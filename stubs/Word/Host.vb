' Stand-in for the Word program: loads an add-in as Word does (its StartupObject class, the ribbons,
' start-up, each ribbon's Load) and shows one window: the ribbon's groups as menus and the active
' document's text in a text box whose selection is Word's Selection. Not Word.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Tools
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.VisualStudio.Tools.Applications.Runtime

Namespace WordHost
    ''' <summary>An add-in that Word has loaded, with the Word application it runs in.</summary>
    Public Class Session
        Implements IServiceProvider
        Public ReadOnly App As New Microsoft.Office.Interop.Word.Application
        Public AddIn As AddInBase
        Public Ribbons As RibbonBase()

        Private Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            Return If(serviceType Is GetType(Microsoft.Office.Interop.Word.Application), App, Nothing)
        End Function

        ''' <summary>Every control of every ribbon, groups and dialog launchers included.</summary>
        Public Function Controls() As List(Of RibbonControl)
            Dim l As New List(Of RibbonControl)
            Dim walk As Action(Of RibbonControl) = Sub(c)
                                                      l.Add(c)
                                                      If TypeOf c Is RibbonTab Then DirectCast(c, RibbonTab).Groups.ForEach(walk)
                                                      If TypeOf c Is RibbonGroup AndAlso DirectCast(c, RibbonGroup).DialogLauncher IsNot Nothing Then l.Add(DirectCast(c, RibbonGroup).DialogLauncher)
                                                      c.Items.ForEach(walk)
                                                  End Sub
            For Each r In Ribbons
                r.Tabs.ForEach(walk)
            Next
            Return l
        End Function

        Public Function Control(ByVal name As String) As RibbonControl
            Return Controls().First(Function(c) c.Name = name)
        End Function

        ''' <summary>Word closing: the add-in's Shutdown.</summary>
        Public Sub Close()
            AddIn.Stop()
        End Sub
    End Class

    Public Module Host
        ''' <summary>
        ''' Loads the add-in dll as Word does. Its bytes are loaded afresh each time, so every load has
        ''' its own add-in state; its neighbours resolve from its folder.
        ''' </summary>
        Public Function Load(ByVal addinDll As String, Optional ByVal document As String = Nothing) As Session
            Dim dir = Path.GetDirectoryName(Path.GetFullPath(addinDll))
            AddHandler AppDomain.CurrentDomain.AssemblyResolve,
                Function(s, e)
                    Dim f = Path.Combine(dir, New AssemblyName(e.Name).Name & ".dll")
                    Return If(File.Exists(f), Assembly.LoadFrom(f), Nothing)
                End Function
            Dim asm = Assembly.Load(File.ReadAllBytes(addinDll))
            ' The add-in class is found by scanning for the StartupObject attribute; the VSTO
            ' runtime instead takes that class from the add-in's manifest.
            Dim t = asm.GetTypes().First(Function(x) x.IsDefined(GetType(StartupObjectAttribute), False))
            Dim w As New Session
            If document Is Nothing Then w.App.Documents.Add() Else w.App.Documents.Open(document)
            w.AddIn = DirectCast(Activator.CreateInstance(t, New Microsoft.Office.Tools.Word.ApplicationFactory, w), AddInBase)
            w.Ribbons = w.AddIn.Start()
            For Each r In w.Ribbons
                r.RaiseLoad()
            Next
            Return w
        End Function

        Public Sub Main(ByVal args As String())
            System.Windows.Forms.Application.EnableVisualStyles()
            If args.Length = 0 Then
                Console.Error.WriteLine("usage: Word.exe <add-in dll> [document file]")
                Return
            End If
            Dim w = Load(args(0), If(args.Length > 1, args(1), Nothing))
            Dim form As New MainWindow(w)
            System.Windows.Forms.Application.Run(form)
        End Sub
    End Module

    ''' <summary>The window: File and Window menus, one menu per ribbon group, the document's text.</summary>
    Friend Class MainWindow
        Inherits Form
        Private ReadOnly w As Session
        Private ReadOnly box As New TextBox With {.Multiline = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both, .HideSelection = False}
        Private ReadOnly bar As New MenuStrip
        Private ReadOnly tick As New Timer With {.Interval = 150}
        Private showing As String = ""
        Private shownSel As Integer() = {0, 0}

        Friend Sub New(ByVal w As Session)
            Me.w = w
            Width = 1200 : Height = 700
            bar.LayoutStyle = ToolStripLayoutStyle.Flow
            Controls.Add(box)
            Controls.Add(bar)
            MainMenuStrip = bar
            Dim file = New ToolStripMenuItem("File")
            file.DropDownItems.Add("New", Nothing, Sub() Run(Sub() w.App.Documents.Add()))
            file.DropDownItems.Add("Open...", Nothing, Sub() Run(AddressOf OpenFile))
            file.DropDownItems.Add("Save", Nothing, Sub() Run(Sub() SaveFile(False)))
            file.DropDownItems.Add("Save As...", Nothing, Sub() Run(Sub() SaveFile(True)))
            bar.Items.Add(file)
            Dim docs = New ToolStripMenuItem("Window")
            AddHandler docs.DropDownOpening, Sub()
                                                 docs.DropDownItems.Clear()
                                                 For Each d In w.App.Documents
                                                     Dim dd = d
                                                     docs.DropDownItems.Add(d.Name, Nothing, Sub() Run(AddressOf dd.Activate))
                                                 Next
                                             End Sub
            docs.DropDownItems.Add("-")
            bar.Items.Add(docs)
            For Each r In w.Ribbons
                For Each t In r.Tabs
                    For Each g In t.Groups.Where(Function(x) x.Items.Count > 0)
                        Dim m = New ToolStripMenuItem(If(g.Label, g.Name))
                        Dim gg = g
                        AddHandler m.DropDownOpening, Sub() Fill(m, gg.Items, gg)
                        m.DropDownItems.Add("-")
                        bar.Items.Add(m)
                    Next
                Next
            Next
            AddHandler box.TextChanged, AddressOf Typed
            AddHandler tick.Tick, AddressOf SelectionMoved
            AddHandler FormClosed, Sub() w.Close()
            tick.Start()
            Render()
        End Sub

        Private Sub OpenFile()
            Using d As New OpenFileDialog
                If d.ShowDialog() = DialogResult.OK Then w.App.Documents.Open(d.FileName)
            End Using
        End Sub

        Private Sub SaveFile(ByVal ask As Boolean)
            Dim doc = w.App.ActiveDocument
            If ask OrElse doc.FullName = doc.Name Then
                Using d As New SaveFileDialog
                    If d.ShowDialog() = DialogResult.OK Then doc.SaveAs2(d.FileName)
                End Using
            Else
                doc.Save()
            End If
        End Sub

        ''' <summary>Rebuilds a menu from its controls as they are now (Label, Enabled, Visible, Checked).</summary>
        Private Sub Fill(ByVal m As ToolStripMenuItem, ByVal items As IEnumerable(Of RibbonControl), Optional ByVal group As RibbonGroup = Nothing)
            m.DropDownItems.Clear()
            For Each c In items
                m.DropDownItems.Add(Item(c))
            Next
            If group IsNot Nothing AndAlso group.DialogLauncher IsNot Nothing Then
                m.DropDownItems.Add("...", Nothing, Sub() Run(AddressOf group.PerformDialogLauncherClick))
            End If
        End Sub

        Private Function Item(ByVal c As RibbonControl) As ToolStripItem
            If TypeOf c Is RibbonSeparator Then Return New ToolStripSeparator
            Dim it = New ToolStripMenuItem(If(String.IsNullOrEmpty(c.Label), c.Name, c.Label)) With {.Enabled = c.Enabled, .Available = c.Visible, .ToolTipText = c.SuperTip}
            If TypeOf c Is RibbonSplitButton Then
                Dim own = DirectCast(Item(New RibbonButton), ToolStripMenuItem)
                Dim b = DirectCast(c, RibbonSplitButton)
                own.Text = it.Text : own.Checked = b.Checked
                AddHandler own.Click, Sub() Run(AddressOf b.PerformClick)
                it.DropDownItems.Add(own)
                it.DropDownItems.Add(New ToolStripSeparator)
                For Each x In c.Items
                    it.DropDownItems.Add(Item(x))
                Next
            ElseIf TypeOf c Is RibbonButton Then
                Dim b = DirectCast(c, RibbonButton)
                it.Checked = b.Checked
                AddHandler it.Click, Sub() Run(AddressOf b.PerformClick)
            ElseIf TypeOf c Is RibbonGallery Then
                Dim g = DirectCast(c, RibbonGallery)
                For i = 0 To c.Items.Count - 1
                    Dim k = i
                    Dim gi = New ToolStripMenuItem(c.Items(i).Label) With {.Checked = g.SelectedItemIndex = i}
                    AddHandler gi.Click, Sub() Run(Sub() g.PerformClick(k))
                    it.DropDownItems.Add(gi)
                Next
            ElseIf TypeOf c Is RibbonMenu Then
                Dim mnu = DirectCast(c, RibbonMenu)
                it.DropDownItems.Add("-")
                AddHandler it.DropDownOpening, Sub()
                                                   Run(AddressOf mnu.PerformItemsLoading)
                                                   Fill(it, mnu.Items)
                                               End Sub
            End If
            Return it
        End Function

        ''' <summary>Runs a handler; an exception shows in a message box, as Office shows add-in errors.</summary>
        Private Sub Run(ByVal a As Action)
            Try
                a()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Word", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Render()
        End Sub

        ''' <summary>The story as shown, without its last mark (no caret passes it): a paragraph a line; pictures, note marks, cells as signs.</summary>
        Private Shared Function Display(ByVal doc As Document) As String
            Dim c = doc.Range(0, doc.Content.End - 1).Text.Replace(ChrW(1), "▣"c).Replace(ChrW(2), "¹"c).Replace(vbCr, vbLf).ToCharArray()
            For Each t In doc.Tables
                For Each cl In t.AllCells().Where(Function(x) x.ColumnIndex < t.Cols)
                    c(cl.Range.E) = "¦"c
                Next
            Next
            Return New String(c)
        End Function

        Private Sub Render()
            Dim doc = If(w.App.Documents.Count > 0, w.App.ActiveDocument, Nothing)
            Text = "Word - " & If(doc Is Nothing, "", doc.Name)
            showing = If(doc Is Nothing, "", Display(doc))
            If box.Text <> showing Then box.Text = showing
            If doc IsNot Nothing Then
                Dim sel = doc.ActiveWindow.Selection
                box.Select(sel.Start, sel.End - sel.Start)
            End If
            shownSel = {box.SelectionStart, box.SelectionLength}
        End Sub

        ''' <summary>Typing edits the document: the changed stretch replaces the same stretch of the story.</summary>
        Private Sub Typed(ByVal sender As Object, ByVal e As EventArgs)
            Dim now = box.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            If now = showing OrElse w.App.Documents.Count = 0 Then Return
            Dim p = 0
            Do While p < now.Length AndAlso p < showing.Length AndAlso now(p) = showing(p)
                p += 1
            Loop
            Dim q = 0
            Do While q < now.Length - p AndAlso q < showing.Length - p AndAlso now(now.Length - 1 - q) = showing(showing.Length - 1 - q)
                q += 1
            Loop
            Dim doc = w.App.ActiveDocument
            doc.Range(p, showing.Length - q).Text = now.Substring(p, now.Length - q - p).Replace(vbLf, vbCr)
            showing = now
            Dim caret = box.SelectionStart
            doc.ActiveWindow.Selection.SetTo(doc.Main, caret, caret)
            shownSel = {box.SelectionStart, box.SelectionLength}
        End Sub

        Private Sub SelectionMoved(ByVal sender As Object, ByVal e As EventArgs)
            If w.App.Documents.Count = 0 OrElse (box.SelectionStart = shownSel(0) AndAlso box.SelectionLength = shownSel(1)) Then Return
            shownSel = {box.SelectionStart, box.SelectionLength}
            Run(Sub() w.App.ActiveWindow.Selection.SetRange(box.SelectionStart, box.SelectionStart + box.SelectionLength))
        End Sub
    End Class
End Namespace
