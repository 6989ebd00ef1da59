' Replacement for the ThesesAssistDrawer library: MainForm's part for the reference list, citations, notes, consecutive citations and reference formats (JOBS.md C).
Partial Public Class MainForm

    Public Property RefFormatSimplified As Boolean

    Private Sub rbConsecToggleMerge_Click(ByVal sender As Object, ByVal e As RibbonControlEventArgs)
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinEditRefs()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinEditRefsNoNew()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinEditRefsRestore()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinEditRefsEndNote()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinInsertFootNote()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinSortRefs()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinPreCheck4mnuConsec()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinConsecBookmark()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinConsecUpdate()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfMonograph()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfPaperCollection()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfReport()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfDissertation()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfPatent()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfStandard()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfMonographSub()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfJournalSub()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfNewspaperSub()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfElectronicResource()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinRfOtherRef()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLMonograph()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLPaperColl()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLReport()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLDissertation()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLPatent()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLStandard()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLJournalTL()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLNewspaper()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLArchives()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLAssembly()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLDatabase()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLProgram()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLElectronicBulletin()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLMap()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLDataSet()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLOtherRef()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLMagneticTape()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLDisk()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLCdRom()
        Throw New NotImplementedException()
    End Sub

    Public Sub AddinTLOnline()
        Throw New NotImplementedException()
    End Sub
End Class
