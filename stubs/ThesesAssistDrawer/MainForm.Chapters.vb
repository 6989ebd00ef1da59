' Replacement for the ThesesAssistDrawer library: MainForm's part for templates, the table of contents and its locked range, chapters (JOBS.md D).
Partial Public Class MainForm

    Public Property NavSelectOn As Boolean

    Public Sub AddinCreateTemplate()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinOpenTemplate()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSaveTemplate()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertTOC()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinLockRange()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinUnlockRange()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinShowRange()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinToggleCtrl4NavSelect()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSelectChapSec()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinCopyChapSecDownward()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinCopyChapSecUpward()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinBatSelNumHeadingLvlN(ByVal n As Integer)
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinBatSelParaHeadingLvlN(ByVal n As Integer)
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinChapNumStyleChinese()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinChapNumStyleArabic()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinMakeMLLheading1StartAtOne()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinMakeMLLheading1ContinuePrevious()
        Throw New NotImplementedException()
    End Sub
End Class
