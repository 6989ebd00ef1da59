' Replacement for the ThesesAssistDrawer library: MainForm's part for picture sizing, aspect lock, borders and multi-picture layouts (JOBS.md F).
Partial Public Class MainForm

    Public Property LockAspectOn As Boolean

    Public Sub AddinToggleCtrl4LockAspect()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinAdjustFigHeight()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinAdjustFigWidth()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinAdjustFigSize()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinPasteAndAdjustFigSize()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinImportFigSize()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinToggleShowFigBorder()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSelectAllFigs()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinPreCheck4mnuMultiFigLayout()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinMFLShareFigCap()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinMFLSeparateFigCap()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinMakeSameDimension4(ByVal d As TAD.MakeSameDimension)
        Throw New NotImplementedException()
    End Sub
End Class
