' Replacement for the ThesesAssistDrawer library: MainForm's part for header and footer fields, page orientation and bookmarks (JOBS.md H).
Partial Public Class MainForm

    Public Sub AddinPreCheck4mnuFieldsInsert()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinHeaderHeading1()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinHeaderAppendixHead1()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinHeaderHeadingSwitch()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinHeaderAppendixHeadSwitch()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinFooterPageNum()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinFooterPageTotal()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinFieldsHeading()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinFieldsAppendixHead()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertPagePortrait()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertPageLandscape()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinPreCheck4mnuBmManagement()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinBmShowList()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinBmAdd()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinBmInsert()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinBmInsertBatch()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinBmInsertBatchOtherRow()
        Throw New NotImplementedException()
    End Sub
End Class
