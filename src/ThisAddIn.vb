''' <summary>
''' Runs the add-in's life cycle. Startup builds the ThesesAssistDrawer main form and hands it the
''' Word Application and the ribbon's controls so the form can drive them. Shutdown releases the
''' form. A failure during Startup is shown in a message box instead of being rethrown, and mf stays
''' Nothing if the form was never built, which Shutdown checks.
''' </summary>
Public Class ThisAddIn
    Friend mf As ThesesAssistDrawer.MainForm

    Private Sub InitAddin()
        Try
            Dim AppDataDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            Dim TADpath As String = IO.Path.Combine(AppDataDir, "QuateVia\ThesesAssistDrawer", _
                My.Application.Info.Version.ToString)
            With Globals.Ribbons.Ribbon1
                Dim TADdir As String = .GetTADdirFromRegistry
                mf = New ThesesAssistDrawer.MainForm(TADdir, TADpath, False, Me.Application, _
                           .sbTAD, .sbRecInsRef, .sbToggleRecordLoc, .sbEditRefs, .rbEditRefsNoNew, _
                           .rbEditRefsRestore, .rbEditRefsEndNote, .rbLockRange, .sbNavSelect, _
                           .sbLockAspect, .sbShowFigBorder, .rbShareFigCap, .rbSeparateFigCap, _
                           .rbSameHeight, .rbSameWidth, .rbSameSize, .rbSameScale, .sbTblSwitch1, _
                           .rbConsecToggleMerge, .rbFieldsShowCode, .rbHeadingSwitch, _
                           .rbAppendixHeadSwitch, .rbFieldsHeading, .rbFieldsAppendixHead, _
                           .rbBmShowList, .rbBmAdd, .rbBmInsert, .rbBmInsertBatch, _
                           .rbBmInsertBatchOtherRow, .rbRegulateLayouts, .rbRegUpdLayouts, _
                           .rbTopLine, .rbBottomLine)
                ' This line is reached only if the MainForm constructor succeeded, and it passes
                ' the form's DrawerMat back to the ribbon.
                .ChangeDrawerMat(mf.DrawerMat)
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ThisAddIn_Startup() Handles Me.Startup
        InitAddin()
    End Sub

    Private Sub ThisAddIn_Shutdown() Handles Me.Shutdown
        ' Skips cleanup when initialization failed before mf was assigned.
        If mf Is Nothing Then Exit Sub
        mf.DisposeAddin()
        mf.Dispose()
    End Sub

End Class
