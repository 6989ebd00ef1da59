' Test helpers: start the add-in through the Word stand-in's own loading code, click its controls
' behind the licence check, and answer the modal dialogs a click opens.
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports WordHost

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Harness
    ''' <summary>Where the add-in keeps its settings (ApplicationData): a new folder for each fresh start.</summary>
    Public Config As String

    ''' <summary>Word starting with the add-in (and a document file, if given); fresh: with no settings yet.</summary>
    Public Function Start(Optional ByVal document As String = Nothing, Optional ByVal fresh As Boolean = True) As Session
        If fresh Then
            Config = Path.Combine(Path.GetTempPath(), "tad-tests", Guid.NewGuid().ToString("N"))
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Config)
        End If
        Return Host.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WordAddInTAD.dll"), document)
    End Function

    ''' <summary>Word with the add-in, after sbTAD has been refused: the jobs run from here.</summary>
    Public Function Started(Optional ByVal text As String = Nothing, Optional ByVal fresh As Boolean = True) As Session
        Dim w = Start(fresh:=fresh)
        Modal(Sub() w.Click("sbTAD"))
        If text IsNot Nothing Then w.App.ActiveDocument.Content.Text = text
        Return w
    End Function

    ''' <summary>The settings file of the last fresh start.</summary>
    Public Function SettingsText() As String
        Return File.ReadAllText(Directory.GetFiles(Config, "settings.txt", SearchOption.AllDirectories).Single())
    End Function

    <Extension> Public Function Ctl(Of T As RibbonControl)(ByVal w As Session, ByVal name As String) As T
        Return DirectCast(w.Control(name), T)
    End Function

    ''' <summary>Clicks a button (a toggle flips first), a gallery item, a menu's opening or a launcher.</summary>
    <Extension> Public Sub Click(ByVal w As Session, ByVal name As String, Optional ByVal item As Integer = 0)
        Dim c = w.Control(name)
        If TypeOf c Is RibbonButton Then
            DirectCast(c, RibbonButton).PerformClick()
        ElseIf TypeOf c Is RibbonGallery Then
            DirectCast(c, RibbonGallery).PerformClick(item)
        ElseIf TypeOf c Is RibbonMenu Then
            DirectCast(c, RibbonMenu).PerformItemsLoading()
        Else
            DirectCast(c, RibbonGroup).PerformDialogLauncherClick()
        End If
    End Sub

    <Extension> Public Function Doc(ByVal w As Session) As Document
        Return w.App.ActiveDocument
    End Function

    ''' <summary>
    ''' Runs act and answers each modal form it opens, in turn, with the next answer: "Cancel", or
    ''' values ("a|b") for its text boxes and lists, then OK; with no answer left, just OK.
    ''' Returns each form's message: a message box's text, else its title, ": " and its boxes' values.
    ''' </summary>
    Public Function Modal(ByVal act As Action, ParamArray answers As String()) As List(Of String)
        Dim seen As New List(Of String)
        Dim queue As New Queue(Of String)(answers)
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               Dim f = System.Windows.Forms.Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                               If f Is Nothing OrElse f.Tag Is "answered" Then Return
                               f.Tag = "answered"
                               Dim msg = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                               Dim boxes = f.Controls.OfType(Of TextBox)().Select(Function(b) b.Text)
                               seen.Add(If(msg IsNot Nothing, CStr(msg.GetValue(f)), f.Text & If(boxes.Any(), ": " & String.Join("|", boxes), "")))
                               If msg IsNot Nothing Then
                                   For Each o In System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot f)
                                       o.Tag = Nothing
                                   Next
                               End If
                               Dim a = If(queue.Count > 0, queue.Dequeue(), "")
                               If a = "Cancel" Then f.DialogResult = DialogResult.Cancel : Return
                               Dim v = a.Split("|"c), i = 0
                               For Each c In f.Controls.Cast(Of Control)().Where(Function(x) TypeOf x Is TextBox OrElse TypeOf x Is ListControl)
                                   If a <> "" AndAlso i < v.Length Then
                                       If TypeOf c Is ListBox Then DirectCast(c, ListBox).SelectedIndex = CInt(v(i)) Else c.Text = v(i)
                                   End If
                                   i += 1
                               Next
                               f.DialogResult = DialogResult.OK
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function
End Module
