Imports Office = Microsoft.Office.Core

Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ''' <summary>
    ''' Every handler here forwards to mf, which InitAddin assigns at startup. The handlers assume
    ''' that startup completed.
    ''' </summary>
    Private Sub rbHeadingSwitch_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbHeadingSwitch.Click
        ' The handler reads nothing from sender or e, so the heading switch is decided entirely
        ' inside mf.AddinHeaderHeadingSwitch. No Try surrounds the call, so any exception it
        ' throws propagates out of this ribbon handler.
        mf.AddinHeaderHeadingSwitch()
    End Sub

    ''' <summary>
    ''' This is the appendix counterpart of rbHeadingSwitch_Click. It has the same shape and calls a
    ''' different mf method, and it reads or changes no state in this class.
    ''' </summary>
    Private Sub rbAppendixHeadSwitch_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbAppendixHeadSwitch.Click
        mf.AddinHeaderAppendixHeadSwitch()
    End Sub

    ''' <summary>
    ''' rbFooterPageNum and rbFooterPageTotal are separate buttons that call separate mf methods.
    ''' Neither passes a flag, so the choice between the two is made only by which button raised
    ''' Click.
    ''' </summary>
    Private Sub rbFooterPageNum_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbFooterPageNum.Click
        mf.AddinFooterPageNum()
    End Sub

    Private Sub rbFooterPageTotal_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbFooterPageTotal.Click
        mf.AddinFooterPageTotal()
    End Sub

    ''' <summary>
    ''' These follow the same pairing as the header switches above, with AddinFieldsHeading and
    ''' AddinFieldsAppendixHead as the two targets.
    ''' </summary>
    Private Sub rbFieldsHeading_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbFieldsHeading.Click
        mf.AddinFieldsHeading()
    End Sub

    Private Sub rbFieldsAppendixHead_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbFieldsAppendixHead.Click
        mf.AddinFieldsAppendixHead()
    End Sub

    ''' <summary>
    ''' The pre-check runs before TriggerItemsLoadingEvent4Mnu, so the menu's items load only after
    ''' it. Keep this order in every ItemsLoading handler below.
    ''' </summary>
    Private Sub mnuFieldsInsert_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles mnuFieldsInsert.ItemsLoading
        mf.AddinPreCheck4mnuFieldsInsert()
        ' The sender, typed as Object, is handed on unchanged, so the shared helper receives the
        ' menu whose ItemsLoading fired. The same call closes the ItemsLoading handlers of
        ' mnuBmManagement, mnuFormat and mnuTopBotLines below.
        Me.TriggerItemsLoadingEvent4Mnu(sender)
    End Sub

    ''' <summary>
    ''' Portrait and landscape are two handlers rather than one handler with a parameter. Which mf
    ''' method is called is the only thing that picks between them.
    ''' </summary>
    Private Sub rbPagePortrait_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbPagePortrait.Click
        mf.AddinInsertPagePortrait()
    End Sub

    Private Sub rbPageLandscape_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbPageLandscape.Click
        mf.AddinInsertPageLandscape()
    End Sub

    ''' <summary>
    ''' Same order as mnuFieldsInsert: the pre-check runs first, then the items load.
    ''' </summary>
    Private Sub mnuBmManagement_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles mnuBmManagement.ItemsLoading
        mf.AddinPreCheck4mnuBmManagement()
        Me.TriggerItemsLoadingEvent4Mnu(sender)
    End Sub

    ''' <summary>
    ''' Each bookmark button calls one mf method with no arguments, so nothing from the ribbon
    ''' except the click itself reaches those methods.
    ''' </summary>
    Private Sub rbBmShowList_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbBmShowList.Click
        mf.AddinBmShowList()
    End Sub

    Private Sub rbBmAdd_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbBmAdd.Click
        mf.AddinBmAdd()
    End Sub

    Private Sub rbBmInsert_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbBmInsert.Click
        mf.AddinBmInsert()
    End Sub

    ''' <summary>
    ''' AddinBmInsertBatch and AddinBmInsertBatchOtherRow are reached from these two buttons. The
    ''' button chosen, not a stored setting, decides which one runs.
    ''' </summary>
    Private Sub rbBmInsertBatch_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbBmInsertBatch.Click
        mf.AddinBmInsertBatch()
    End Sub

    Private Sub rbBmInsertBatchOtherRow_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbBmInsertBatchOtherRow.Click
        mf.AddinBmInsertBatchOtherRow()
    End Sub

    Private Sub rbUpdateCaptionFormat_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbUpdateCaptionFormat.Click
        mf.AddinUpdateCaptionFormat()
    End Sub

    ''' <summary>
    ''' rbRegUpdLayouts calls its own method rather than calling AddinRegulateLayouts and then
    ''' AddinUpdateLayouts from here. Any ordering between those steps is therefore set inside mf,
    ''' not in this class.
    ''' </summary>
    Private Sub rbUpdateLayouts_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbUpdateLayouts.Click
        mf.AddinUpdateLayouts()
    End Sub

    Private Sub rbRegulateLayouts_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbRegulateLayouts.Click
        mf.AddinRegulateLayouts()
    End Sub

    Private Sub rbRegUpdLayouts_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbRegUpdLayouts.Click
        mf.AddinRegUpdLayouts()
    End Sub

    ''' <summary>
    ''' The three style buttons are independent handlers. None of them checks the others' state
    ''' before calling mf.
    ''' </summary>
    Private Sub rbAddStyle_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbAddStyle.Click
        mf.AddinAddStyle()
    End Sub

    Private Sub rbDeleteStyle_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDeleteStyle.Click
        mf.AddinDeleteStyle()
    End Sub

    Private Sub rbClearStyle_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbClearStyle.Click
        mf.AddinClearStyle()
    End Sub

    ''' <summary>
    ''' Unlike rbHome_Click, this call has no Try block, so an exception from Process.Start
    ''' propagates out of the handler. The Process it returns is not kept.
    ''' </summary>
    Private Sub rbThesesCheck_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbThesesCheck.Click
        ' The address opens through the shell, so it shows in the user's default browser. The part
        ' after # picks the section for checking.
        Process.Start("http://www.quatevia.example/prod_tad/ch/intro.html#papercheck-wrapper")
    End Sub

    Private Sub rbThesesModify_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbThesesModify.Click
        ' This is the same page as rbThesesCheck. Only the part after # differs, and it selects
        ' the editing section.
        Process.Start("http://www.quatevia.example/prod_tad/ch/intro.html#papermodify-wrapper")
    End Sub

    ''' <summary>
    ''' No search text is taken from the ribbon here; the call passes no arguments.
    ''' </summary>
    Private Sub sbWildcardSearch_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbWildcardSearch.Click
        mf.AddinWildcardSearch()
    End Sub

    ''' <summary>
    ''' Footnote and endnote separators have one handler each, and each calls its own mf method.
    ''' Neither handler looks at the other's state.
    ''' </summary>
    Private Sub rbDeleteFootNoteSeparator_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDeleteFootNoteSeparator.Click
        mf.AddinDeleteFootNoteSeparator()
    End Sub

    Private Sub rbDeleteEndNoteSeparator_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDeleteEndNoteSeparator.Click
        mf.AddinDeleteEndNoteSeparator()
    End Sub

    ''' <summary>
    ''' The call is forwarded directly; no position or option is passed from the ribbon.
    ''' </summary>
    Private Sub rbInsertCheckBox_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbInsertCheckBox.Click
        mf.AddinInsertCheckBox()
    End Sub

    Private Sub mnuFormat_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles mnuFormat.ItemsLoading
        ' The pre-check runs before the items load, as in mnuFieldsInsert.
        mf.AddinPreCheck4mnuFormat()
        Me.TriggerItemsLoadingEvent4Mnu(sender)
    End Sub

    Private Sub rbReg_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbReg.Click
        mf.AddinRegisterTAD()
    End Sub

    Private Sub mnuTopBotLines_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles mnuTopBotLines.ItemsLoading
        ' The pre-check runs before the items load, as in mnuFieldsInsert.
        mf.AddinPreCheck4mnuTopBotLines()
        Me.TriggerItemsLoadingEvent4Mnu(sender)
    End Sub

    ''' <summary>
    ''' Top and bottom lines are two separate calls. Applying both means clicking both buttons,
    ''' which makes one call each.
    ''' </summary>
    Private Sub rbTopLine_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbTopLine.Click
        mf.AddinParaTopLine()
    End Sub

    Private Sub rbBottomLine_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbBottomLine.Click
        mf.AddinParaBottomLine()
    End Sub

    ''' <summary>
    ''' The paste variant has its own mf method, so rbParaPasteAndClear_Click does not reach
    ''' AddinParaClear through this handler.
    ''' </summary>
    Private Sub sbParaClear_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbParaClear.Click
        mf.AddinParaClear()
    End Sub

    Private Sub rbParaPasteAndClear_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbParaPasteAndClear.Click
        mf.AddinParaPasteAndClear()
    End Sub

    Private Sub rbInsertParaSign4Replace_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbInsertParaSign4Replace.Click
        mf.AddinInsertParaSign4Replace()
    End Sub

    ''' <summary>
    ''' The spaces pair and the empty-paragraph pair below each have a plain call and a Consec call.
    ''' The button alone picks which one runs.
    ''' </summary>
    Private Sub rbDelSpaces_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDelSpaces.Click
        mf.AddinDelSpaces()
    End Sub

    Private Sub rbDelConsecSpaces_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDelConsecSpaces.Click
        mf.AddinDelConsecSpaces()
    End Sub

    Private Sub rbDelEmptyParas_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDelEmptyParas.Click
        mf.AddinDelEmptyParas()
    End Sub

    Private Sub rbDelConsecEmptyParas_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDelConsecEmptyParas.Click
        mf.AddinDelConsecEmptyParas()
    End Sub

    ''' <summary>
    ''' This handler is wired by a Handles clause, so renaming grpPara means updating it here.
    ''' ShowDialog is modal and does not return until the form is closed.
    ''' </summary>
    Private Sub grpPara_DialogLauncherClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles grpPara.DialogLauncherClick
        ' A new form is built on every click, so no field set on an earlier FormGrpPara object
        ' carries over. Using disposes the form once ShowDialog returns.
        Using frm As New FormGrpPara
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub rbStartAddin_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbStartAddin.Click
        ' Unlike the handlers around it, this one calls StartAddin on this class rather than a
        ' method on mf. sbTAD_Click in the other part of the class makes the same call.
        StartAddin()
    End Sub

    ''' <summary>
    ''' This handler is also wired by a Handles clause, so keep the clause in step with the control
    ''' name.
    ''' </summary>
    Private Sub rbReturnLocB4Jump_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbReturnLocB4Jump.Click
        ' This call is separate from AddinReturnLoc, which rbReturnLoc_Click calls. The two return
        ' buttons never share a handler.
        mf.AddinReturnLocB4Jump()
    End Sub

End Class
