Imports Office = Microsoft.Office.Core

Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ''' <summary>
    ''' Every handler here forwards to mf, which InitAddin assigns at startup. The handlers assume
    ''' that startup completed.
    ''' </summary>
    Private Sub rbHeadingSwitch_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinHeaderHeadingSwitch()
    End Sub

    Private Sub rbAppendixHeadSwitch_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinHeaderAppendixHeadSwitch()
    End Sub

    Private Sub rbFooterPageNum_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinFooterPageNum()
    End Sub

    Private Sub rbFooterPageTotal_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinFooterPageTotal()
    End Sub

    Private Sub rbFieldsHeading_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinFieldsHeading()
    End Sub

    Private Sub rbFieldsAppendixHead_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinFieldsAppendixHead()
    End Sub

    ''' <summary>
    ''' The pre-check runs before TriggerItemsLoadingEvent4Mnu, so the menu's items load only after
    ''' it. Keep this order in every ItemsLoading handler below.
    ''' </summary>
    Private Sub mnuFieldsInsert_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinPreCheck4mnuFieldsInsert()
        Me.TriggerItemsLoadingEvent4Mnu(sender)
    End Sub

    Private Sub rbPagePortrait_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinInsertPagePortrait()
    End Sub

    Private Sub rbPageLandscape_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinInsertPageLandscape()
    End Sub

    ''' <summary>
    ''' Same order as mnuFieldsInsert: the pre-check runs first, then the items load.
    ''' </summary>
    Private Sub mnuBmManagement_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinPreCheck4mnuBmManagement()
        Me.TriggerItemsLoadingEvent4Mnu(sender)
    End Sub

    Private Sub rbBmShowList_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinBmShowList()
    End Sub

    Private Sub rbBmAdd_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinBmAdd()
    End Sub

    Private Sub rbBmInsert_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinBmInsert()
    End Sub

    Private Sub rbBmInsertBatch_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinBmInsertBatch()
    End Sub

    Private Sub rbBmInsertBatchOtherRow_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinBmInsertBatchOtherRow()
    End Sub

    Private Sub rbUpdateCaptionFormat_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinUpdateCaptionFormat()
    End Sub

    Private Sub rbUpdateLayouts_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinUpdateLayouts()
    End Sub

    Private Sub rbRegulateLayouts_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinRegulateLayouts()
    End Sub

    Private Sub rbRegUpdLayouts_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinRegUpdLayouts()
    End Sub

    Private Sub rbAddStyle_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinAddStyle()
    End Sub

    Private Sub rbDeleteStyle_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinDeleteStyle()
    End Sub

    Private Sub rbClearStyle_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinClearStyle()
    End Sub

    Private Sub rbThesesCheck_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        ' The address opens through the shell, so it shows in the user's default browser. The part
        ' after # picks the section for checking.
        Process.Start("http://www.quatevia.example/prod_tad/ch/intro.html#papercheck-wrapper")
    End Sub

    Private Sub rbThesesModify_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        ' This is the same page as rbThesesCheck. Only the part after # differs, and it selects
        ' the editing section.
        Process.Start("http://www.quatevia.example/prod_tad/ch/intro.html#papermodify-wrapper")
    End Sub

    Private Sub sbWildcardSearch_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinWildcardSearch()
    End Sub

    Private Sub rbDeleteFootNoteSeparator_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinDeleteFootNoteSeparator()
    End Sub

    Private Sub rbDeleteEndNoteSeparator_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinDeleteEndNoteSeparator()
    End Sub

    Private Sub rbInsertCheckBox_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinInsertCheckBox()
    End Sub

    Private Sub mnuFormat_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        ' The pre-check runs before the items load, as in mnuFieldsInsert.
        mf.AddinPreCheck4mnuFormat()
        Me.TriggerItemsLoadingEvent4Mnu(sender)
    End Sub

    Private Sub rbReg_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinRegisterTAD()
    End Sub

    Private Sub mnuTopBotLines_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        ' The pre-check runs before the items load, as in mnuFieldsInsert.
        mf.AddinPreCheck4mnuTopBotLines()
        Me.TriggerItemsLoadingEvent4Mnu(sender)
    End Sub

    Private Sub rbTopLine_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinParaTopLine()
    End Sub

    Private Sub rbBottomLine_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinParaBottomLine()
    End Sub

    Private Sub sbParaClear_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinParaClear()
    End Sub

    Private Sub rbParaPasteAndClear_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinParaPasteAndClear()
    End Sub

    Private Sub rbInsertParaSign4Replace_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinInsertParaSign4Replace()
    End Sub

    Private Sub rbDelSpaces_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinDelSpaces()
    End Sub

    Private Sub rbDelConsecSpaces_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinDelConsecSpaces()
    End Sub

    Private Sub rbDelEmptyParas_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinDelEmptyParas()
    End Sub

    Private Sub rbDelConsecEmptyParas_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        mf.AddinDelConsecEmptyParas()
    End Sub

    ''' <summary>
    ''' This handler is wired by a Handles clause, so renaming grpPara means updating it here.
    ''' ShowDialog is modal and does not return until the form is closed.
    ''' </summary>
    Private Sub grpPara_DialogLauncherClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles grpPara.DialogLauncherClick
        Dim frm As New FormGrpPara
        frm.ShowDialog()
    End Sub

    Private Sub rbStartAddin_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        StartAddin()
    End Sub

    ''' <summary>
    ''' This handler is also wired by a Handles clause, so keep the clause in step with the control
    ''' name.
    ''' </summary>
    Private Sub rbReturnLocB4Jump_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbReturnLocB4Jump.Click
        mf.AddinReturnLocB4Jump()
    End Sub

End Class
