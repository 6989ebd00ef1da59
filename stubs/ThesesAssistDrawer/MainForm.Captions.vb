' Replacement for the ThesesAssistDrawer library: MainForm's part for captions, cross-references, recorded places and field actions (JOBS.md B).
Partial Public Class MainForm

    Public Sub AddinInsertQuickCap()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertFigCap()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertTabCap()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertEquCap()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRecInsRef()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinStopAutoRefInserting()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRecordRef()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertRef()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinReturnLocB4Jump()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinReturnRefCRLoc()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSelectAllRefs()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinDelRef()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinToggleReturnLoc()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRecordLoc()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinReturnLoc()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinFieldsUpdate()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinFieldsLock()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinFieldsUnlock()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinToggleShowFieldCode()
        Throw New NotImplementedException()
    End Sub
End Class
