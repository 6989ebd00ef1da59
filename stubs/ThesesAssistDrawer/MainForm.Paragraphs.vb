' Replacement for the ThesesAssistDrawer library: MainForm's part for paragraph selecting, copying, clearing and top/bottom lines (JOBS.md E).
Partial Public Class MainForm

    Public Sub AddinSelectPara()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSelectParaAndSign()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSelectParaSimilarStyle()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinCopyPara()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinCopyParaAndSign()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinParaClear()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinParaPasteAndClear()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertParaSign4Replace()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinDelSpaces()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinDelConsecSpaces()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinDelEmptyParas()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinDelConsecEmptyParas()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinPreCheck4mnuTopBotLines()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinParaTopLine()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinParaBottomLine()
        Throw New NotImplementedException()
    End Sub
End Class
