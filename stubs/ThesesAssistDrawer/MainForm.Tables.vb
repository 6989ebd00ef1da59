' Replacement for the ThesesAssistDrawer library: MainForm's part for three-line tables, table switching, pasting data, selecting tables (JOBS.md G).
Partial Public Class MainForm

    Public Sub AddinCreateThreeLineTable()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinConvert2ThreeLineTable()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinStartAutoRngSwitching()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinUpdateAutoRngSwitchingType(ByVal t As TAD.AutoRngSwitchType)
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSwitchRows()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSwitchColumns()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSwitchCell()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinStopAutoRngSwitching()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinPasteData()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSelectAllTabs()
        Throw New NotImplementedException()
    End Sub
End Class
