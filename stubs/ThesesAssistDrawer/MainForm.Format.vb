' Replacement for the ThesesAssistDrawer library: MainForm's part for caption and layout formatting, styles, wildcard search, note separators, check boxes (JOBS.md I).
Partial Public Class MainForm

    Public Sub AddinPreCheck4mnuFormat()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinUpdateCaptionFormat()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinUpdateLayouts()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRegulateLayouts()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRegUpdLayouts()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinAddStyle()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinDeleteStyle()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinClearStyle()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinWildcardSearch()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinDeleteFootNoteSeparator()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinDeleteEndNoteSeparator()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertCheckBox()
        Throw New NotImplementedException()
    End Sub
End Class
