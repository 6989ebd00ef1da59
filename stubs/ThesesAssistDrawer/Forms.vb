' Replacement for the ThesesAssistDrawer library: its settings and its small dialogs.
Imports System.Globalization
Imports System.IO

''' <summary>The settings MainForm keeps in a plain file under TADpath, one "name=value" a line.</summary>
Friend Class Settings
    Friend Shared Current As New Settings
    Friend DrawerMat As Integer = 0
    Friend FigLabel As String = "Figure"
    Friend TabLabel As String = "Table"
    Friend EquLabel As String = "Equation"
    ''' <summary>Picture width and height in cm.</summary>
    Friend FigWidth As Single = 8
    Friend FigHeight As Single = 6
    ''' <summary>Three-line table: top and bottom rules, rule under the header row (pt); new table size.</summary>
    Friend TabOuterWidth As Single = 1.5
    Friend TabInnerWidth As Single = 0.75
    Friend TabRows As Integer = 3
    Friend TabCols As Integer = 3
    ''' <summary>Paragraph top and bottom lines (pt).</summary>
    Friend ParaLineWidth As Single = 0.75
    Private file As String

    Friend Shared Function Load(ByVal dir As String) As Settings
        Dim s As New Settings With {.file = Path.Combine(dir, "settings.txt")}
        If IO.File.Exists(s.file) Then
            For Each line In IO.File.ReadAllLines(s.file)
                Dim kv = line.Split("="c)
                Dim f = GetType(Settings).GetField(kv(0), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                If f IsNot Nothing AndAlso kv.Length = 2 Then f.SetValue(s, Convert.ChangeType(kv(1), f.FieldType, CultureInfo.InvariantCulture))
            Next
        End If
        Current = s
        Return s
    End Function

    Friend Sub Save()
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllLines(file, From f In GetType(Settings).GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                    Where f.Name <> "file" Select f.Name & "=" & Convert.ToString(f.GetValue(Me), CultureInfo.InvariantCulture))
    End Sub

    ''' <summary>A line width in points as Word's WdLineWidth (eighths of a point).</summary>
    Friend Shared Function LineWidth(ByVal pt As Single) As Word.WdLineWidth
        Return CType(CInt(Math.Round(pt * 8)), Word.WdLineWidth)
    End Function
End Class

''' <summary>A dialog of labelled text boxes with OK and Cancel; the settings dialogs and prompts use it.</summary>
Public Class FieldsForm
    Inherits Form
    Friend ReadOnly Boxes As New List(Of TextBox)

    Public Sub New(ByVal title As String, ByVal labels As String(), ByVal values As Object())
        Text = title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MinimizeBox = False : MaximizeBox = False
        Dim y = 10
        For i = 0 To labels.Length - 1
            Controls.Add(New Label With {.Text = labels(i), .Left = 10, .Top = y + 3, .Width = 170})
            Dim b = New TextBox With {.Text = Convert.ToString(values(i), CultureInfo.InvariantCulture), .Left = 185, .Top = y, .Width = 200}
            Boxes.Add(b)
            Controls.Add(b)
            y += 30
        Next
        Dim ok = New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Left = 185, .Top = y}
        Dim cancel = New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Left = 290, .Top = y}
        Controls.Add(ok) : Controls.Add(cancel)
        AcceptButton = ok : CancelButton = cancel
        ClientSize = New Drawing.Size(400, y + 35)
    End Sub

    ''' <summary>Reads a box as a number above zero, or Nothing (after saying so).</summary>
    Friend Function Number(ByVal i As Integer) As Single?
        Dim v As Single
        If Single.TryParse(Boxes(i).Text, NumberStyles.Float, CultureInfo.InvariantCulture, v) AndAlso v > 0 Then Return v
        MainForm.Msg("Please enter a number above zero.")
        Return Nothing
    End Function

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        If DialogResult = DialogResult.OK AndAlso Not Accept() Then e.Cancel = True
        MyBase.OnFormClosing(e)
    End Sub

    ''' <summary>Takes the values on OK; False keeps the dialog open.</summary>
    Protected Overridable Function Accept() As Boolean
        Return True
    End Function
End Class

''' <summary>The picture size that the adjust jobs use.</summary>
Public Class FormGrpFig
    Inherits FieldsForm
    Public Sub New()
        MyBase.New("Pictures", {"Width (cm)", "Height (cm)"}, {Settings.Current.FigWidth, Settings.Current.FigHeight})
    End Sub
    Protected Overrides Function Accept() As Boolean
        Dim w = Number(0), h = Number(1)
        If w Is Nothing OrElse h Is Nothing Then Return False
        Settings.Current.FigWidth = w.Value : Settings.Current.FigHeight = h.Value
        Return True
    End Function
End Class

''' <summary>The three-line table's rules and, unless converting a table, the new table's size.</summary>
Public Class FormGrpTab
    Inherits FieldsForm
    Private ReadOnly convert As Boolean
    Public Sub New(ByVal convert As Boolean)
        MyBase.New(If(convert, "Convert to three-line table", "Three-line tables"),
                   {"Top and bottom rules (pt)", "Header rule (pt)", "Rows", "Columns"}.Take(If(convert, 2, 4)).ToArray(),
                   {Settings.Current.TabOuterWidth, Settings.Current.TabInnerWidth, Settings.Current.TabRows, Settings.Current.TabCols})
        Me.convert = convert
    End Sub
    Protected Overrides Function Accept() As Boolean
        Dim v = Enumerable.Range(0, Boxes.Count).Select(Function(i) Number(i)).ToList()
        If v.Any(Function(x) x Is Nothing) Then Return False
        Settings.Current.TabOuterWidth = v(0).Value : Settings.Current.TabInnerWidth = v(1).Value
        If Not convert Then Settings.Current.TabRows = CInt(v(2).Value) : Settings.Current.TabCols = CInt(v(3).Value)
        Return True
    End Function
End Class

''' <summary>The width of the paragraph top and bottom lines.</summary>
Public Class FormGrpPara
    Inherits FieldsForm
    Public Sub New()
        MyBase.New("Paragraphs", {"Line width (pt)"}, {Settings.Current.ParaLineWidth})
    End Sub
    Protected Overrides Function Accept() As Boolean
        Dim w = Number(0)
        If w Is Nothing Then Return False
        Settings.Current.ParaLineWidth = w.Value
        Return True
    End Function
End Class
