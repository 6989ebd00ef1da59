' Partial Ribbon1 code that manages the add-in ribbon's state: UI culture choice, drawer image,
' table-switch button appearance and actions, tooltips, and the enabled state of controls. On
' Load, InitVars tags the three table-switch buttons and InitCtrls disables everything except a
' few always-available controls. StartAddin later enables the rest once the registration check
' passes, and sets the addinStarted flag so it runs only once. The Update* helpers all read a
' button's Tag as an AutoRngSwitchType, so those Tags must be set before any of them runs. Option
' Strict Off is needed for the late-bound Tag comparisons, the IIf result and the registry value
' assigned to strings.
Option Strict Off
Option Explicit On

Imports System.Diagnostics.CodeAnalysis
Imports ThesesAssistDrawer
Imports ThesesAssistDrawer.FileFunc
Imports ThesesAssistDrawer.TAD


Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

#Region " Form Designer generated code "

    '注意:	以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '请不要使用代码编辑器修改它。

    Friend WithEvents rbReturnLocB4Jump As Microsoft.Office.Tools.Ribbon.RibbonButton

#End Region

    ''' <summary>
    ''' Shared across every Ribbon1 instance and defaults to True, so SetCulture picks English
    ''' unless something sets this to False first.
    ''' </summary>
    Friend Shared enVersion As Boolean = True

    ''' <summary>
    ''' Replaces the thread's UI culture with en-US or zh-CN. Resource lookups made afterwards on
    ''' that thread, through managers whose Culture is not set, resolve against it.
    ''' </summary>
    Private Sub SetCulture(ByRef t As System.Threading.Thread)
        If enVersion = True Then
            t.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
        Else
            t.CurrentUICulture = New System.Globalization.CultureInfo("zh-CN")
        End If
    End Sub

    '更改Drawer图片
    Friend Sub ChangeDrawerMat(ByVal idMat As Integer)
        ' Maps idMat 0 to 4 onto five drawer images. Any other value, including negatives and 5 or
        ' more, falls to Case Else and shows the gold image.
        Select Case idMat
            Case 0 '木板
                Me.sbTAD.Image = My.Resources.TAD
            Case 1 '木板2
                Me.sbTAD.Image = My.Resources.TAD_paint
            Case 2 '木板3
                Me.sbTAD.Image = My.Resources.TAD_wood
            Case 3 '铜
                Me.sbTAD.Image = My.Resources.TAD_copper
            Case 4 '银
                Me.sbTAD.Image = My.Resources.TAD_silver
            Case Else '金
                Me.sbTAD.Image = My.Resources.TAD_gold
        End Select
    End Sub

    '触发Mnu的ItemsLoading事件以更新已停用的事件处理程序
    Private Sub TriggerItemsLoadingEvent4Mnu(ByVal sender As Object)
        ' DirectCast throws InvalidCastException unless sender really is a RibbonMenu, so only a
        ' menu's own event should pass itself here.
        Dim mnuCs = DirectCast(sender, Microsoft.Office.Tools.Ribbon.RibbonMenu)
        Dim rb = Me.Factory.CreateRibbonButton()
        '第一句是向UI添加控件，再马上移除。这样的作用是，任何事件处理程序在其后都会被触发更新到mnuCs的当前视图。
        mnuCs.Items.Add(rb)
        mnuCs.Items.Remove(rb)
        ' The button has already left the menu, so disposing it here only releases the temporary
        ' object.
        rb.Dispose() '从UI中移除RibbonButton的引用(会推迟到GC处理)
    End Sub

    Private Sub UpdateActions4TblSwitch(ByVal sb As Microsoft.Office.Tools.Ribbon.RibbonSplitButton)
        ' Declared without a type, so i is Object and each comparison below is late-bound against
        ' the Tag value.
        Dim i

        ' The Checked state decides the action: when checked, switching is started and then typed
        ' from Tag; when unchecked, only the stop call runs and Tag is ignored.
        If sb.Checked Then '自动表格切换
            '启动自动表格跳转
            mf.AddinStartAutoRngSwitching()
            '判断自动跳转类型
            i = sb.Tag
            ' Each branch updates the type before calling the matching switch action. If Tag
            ' matches no AutoRngSwitchType member, switching stays started but neither call is
            ' made.
            If i = AutoRngSwitchType.SwitchRows Then '跳行
                mf.AddinUpdateAutoRngSwitchingType(AutoRngSwitchType.SwitchRows)
                mf.AddinSwitchRows()
            ElseIf i = AutoRngSwitchType.SwitchColumns Then '跳列
                mf.AddinUpdateAutoRngSwitchingType(AutoRngSwitchType.SwitchColumns)
                mf.AddinSwitchColumns()
            ElseIf i = AutoRngSwitchType.SwitchCell Then '跳格
                mf.AddinUpdateAutoRngSwitchingType(AutoRngSwitchType.SwitchCell)
                mf.AddinSwitchCell()
            End If
        Else '停止自动表格跳转
            mf.AddinStopAutoRngSwitching()
        End If
    End Sub

    ''' <summary>
    ''' Same mapping as UpdateRbTblSwitch2 except that labels come from the resources ending in S.
    ''' Both methods share the screen tip, super tip and image for each type. A Tag outside the
    ''' three types leaves the button unchanged.
    ''' </summary>
    Private Sub UpdateRbTblSwitch3(ByVal rb As Microsoft.Office.Tools.Ribbon.RibbonButton)
        '根据跳转类型改变切换表格网格的按钮
        Dim i = CInt(rb.Tag)
        If i = AutoRngSwitchType.SwitchRows Then '跳行
            rb.Label = My.Resources.AddinStrings.lblSwitchRowS
            rb.ScreenTip = My.Resources.AddinStrings.txtSwitchRow
            rb.SuperTip = My.Resources.TadStrings.tttSwitchRow
            rb.Image = My.Resources.Resources.z_switch_rows
        ElseIf i = AutoRngSwitchType.SwitchColumns Then '跳列
            rb.Label = My.Resources.AddinStrings.lblSwitchColumnS
            rb.ScreenTip = My.Resources.AddinStrings.txtSwitchColumn
            rb.SuperTip = My.Resources.TadStrings.tttSwitchColumn
            rb.Image = My.Resources.Resources.z_switch_columns
        ElseIf i = AutoRngSwitchType.SwitchCell Then '跳格
            rb.Label = My.Resources.AddinStrings.lblSwitchCellS
            rb.ScreenTip = My.Resources.AddinStrings.txtSwitchCell
            rb.SuperTip = My.Resources.TadStrings.tttSwitchCell
            rb.Image = My.Resources.Resources.z_switch_cells
        End If
    End Sub

    ''' <summary>
    ''' Differs from UpdateRbTblSwitch3 only in using the label resources ending in A. For example,
    ''' Tag = SwitchColumns gives lblSwitchColumnA with the z_switch_columns image.
    ''' </summary>
    Private Sub UpdateRbTblSwitch2(ByVal rb As Microsoft.Office.Tools.Ribbon.RibbonButton)
        '根据跳转类型改变图片
        Dim i = CInt(rb.Tag)
        If i = AutoRngSwitchType.SwitchRows Then '跳行
            rb.Label = My.Resources.AddinStrings.lblSwitchRowA
            rb.ScreenTip = My.Resources.AddinStrings.txtSwitchRow
            rb.SuperTip = My.Resources.TadStrings.tttSwitchRow
            rb.Image = My.Resources.Resources.z_switch_rows
        ElseIf i = AutoRngSwitchType.SwitchColumns Then '跳列
            rb.Label = My.Resources.AddinStrings.lblSwitchColumnA
            rb.ScreenTip = My.Resources.AddinStrings.txtSwitchColumn
            rb.SuperTip = My.Resources.TadStrings.tttSwitchColumn
            rb.Image = My.Resources.Resources.z_switch_columns
        ElseIf i = AutoRngSwitchType.SwitchCell Then '跳格
            rb.Label = My.Resources.AddinStrings.lblSwitchCellA
            rb.ScreenTip = My.Resources.AddinStrings.txtSwitchCell
            rb.SuperTip = My.Resources.TadStrings.tttSwitchCell
            rb.Image = My.Resources.Resources.z_switch_cells
        End If
    End Sub

    ''' <summary>
    ''' Unlike the two RibbonButton helpers, this one uses the txtSwitch texts as labels and builds
    ''' the screen tip from the split button's Checked state.
    ''' </summary>
    Private Sub UpdateSbTblSwitch1(ByVal sb As Microsoft.Office.Tools.Ribbon.RibbonSplitButton)
        '切换表格网格的按钮
        Dim i = CInt(sb.Tag)
        ' IIf evaluates both resource strings and returns Object, which becomes a String here
        ' under Option Strict Off. A checked button gets the turn-off prefix, because the next
        ' click stops switching.
        Dim switchText As String = IIf(sb.Checked, My.Resources.AddinStrings.txtTurnOff, My.Resources.AddinStrings.txtTurnOn)
        If i = AutoRngSwitchType.SwitchRows Then '跳行
            sb.Label = My.Resources.AddinStrings.txtSwitchRow
            ' Example: when checked with Tag = SwitchRows, the screen tip is txtTurnOff followed
            ' directly by sttSwitchRow, with no separator added here.
            sb.ScreenTip = switchText & My.Resources.AddinStrings.sttSwitchRow
            sb.SuperTip = My.Resources.TadStrings.tttSwitchRow
            sb.Image = My.Resources.Resources.z_switch_rows
        ElseIf i = AutoRngSwitchType.SwitchColumns Then '跳列
            sb.Label = My.Resources.AddinStrings.txtSwitchColumn
            sb.ScreenTip = switchText & My.Resources.AddinStrings.sttSwitchColumn
            sb.SuperTip = My.Resources.TadStrings.tttSwitchColumn
            sb.Image = My.Resources.Resources.z_switch_columns
        ElseIf i = AutoRngSwitchType.SwitchCell Then '跳格
            sb.Label = My.Resources.AddinStrings.txtSwitchCell
            sb.ScreenTip = switchText & My.Resources.AddinStrings.sttSwitchCell
            sb.SuperTip = My.Resources.TadStrings.tttSwitchCell
            sb.Image = My.Resources.Resources.z_switch_cells
        End If
    End Sub


    ''' <summary>
    ''' Gives each of the three table-switch controls a distinct type: rows on the split button,
    ''' columns on rbTblSwitch2 and cells on rbTblSwitch3. The Update* helpers and
    ''' UpdateActions4TblSwitch later read these Tags.
    ''' </summary>
    Private Sub InitVars()
        tblSwitchType1 = AutoRngSwitchType.SwitchRows
        tblSwitchType2 = AutoRngSwitchType.SwitchColumns
        tblSwitchType3 = AutoRngSwitchType.SwitchCell
        sbTblSwitch1.Tag = tblSwitchType1
        rbTblSwitch2.Tag = tblSwitchType2
        rbTblSwitch3.Tag = tblSwitchType3
    End Sub

    ''' <summary>
    ''' Disabling first means that, right after Load, only the controls DisableCtrls re-enables
    ''' respond. The tooltips are set regardless.
    ''' </summary>
    Private Sub InitCtrls()
        '禁用按钮
        DisableCtrls()
        Call SetSuperTips()
    End Sub


    ''' <summary>
    ''' Setup, Reg and About get an extra paragraph (two vbNewLine) saying they are enabled after
    ''' the add-in starts. EnableCtrls later overwrites these three tips without that paragraph.
    ''' </summary>
    Private Sub SetSuperTips()
        '关于TAD的超级提示
        Me.rbSetup.SuperTip = My.Resources.TadStrings.ttt4rbSetup & vbNewLine & vbNewLine & My.Resources.TadStrings.tttEnabledAfterAddinStarted
        Me.rbReg.SuperTip = My.Resources.TadStrings.ttt4rbReg & vbNewLine & vbNewLine & My.Resources.TadStrings.tttEnabledAfterAddinStarted
        Me.rbAbout.SuperTip = My.Resources.TadStrings.ttt4rbAbout & vbNewLine & vbNewLine & My.Resources.TadStrings.tttEnabledAfterAddinStarted

        '写论文
        Me.sbQuickCap.SuperTip = My.Resources.TadStrings.ttt4QuickCaptionWord
        Me.rbFigCap.SuperTip = My.Resources.TadStrings.ttt4FigCaption
        Me.rbTabCap.SuperTip = My.Resources.TadStrings.ttt4TabCaption
        Me.rbEquCap.SuperTip = My.Resources.TadStrings.ttt4EquCaption
        Me.sbRecInsRef.SuperTip = My.Resources.TadStrings.ttt4RecordRef_Sel_Ins
        Me.rbRecordRef.SuperTip = My.Resources.TadStrings.ttt4RecordRef_Rec
        Me.rbInsertRef.SuperTip = My.Resources.TadStrings.ttt4InsertRef
        Me.sbToggleRecordLoc.SuperTip = My.Resources.TadStrings.ttt4RecordLoc
        Me.rbRecordLoc.SuperTip = My.Resources.TadStrings.ttt4RecordLoc
        Me.rbReturnLoc.SuperTip = My.Resources.TadStrings.ttt4ReturnLoc
        Me.rbReturnLocB4Jump.SuperTip = My.Resources.TadStrings.ttt4RecordLoc2
        Me.sbEditRefs.SuperTip = My.Resources.TadStrings.ttt4EditRefs_ListParaWord
        Me.rbEditRefsNoNew.SuperTip = My.Resources.TadStrings.ttt4EditRefsNoNew_ListParaWord
        Me.rbEditRefsEndNote.SuperTip = My.Resources.TadStrings.ttt4EditRefs_Endnote
        Me.rbInsertFootNote.SuperTip = My.Resources.TadStrings.ttt4InsertFootNote
        '排版
        Me.sbCreateTemplate.SuperTip = My.Resources.TadStrings.ttt4CreateTemplateWord
        Me.sbInsertTOC.SuperTip = My.Resources.TadStrings.ttt4InsertTOC
        ' The lock-range tip is the base text with txtNone appended directly, with no line break
        ' between them.
        Me.rbLockRange.SuperTip = My.Resources.TadStrings.ttt4LockRange & My.Resources.TadStrings.txtNone
        Me.rbUnlockRange.SuperTip = My.Resources.TadStrings.ttt4UnlockRange
        Me.rbShowRange.SuperTip = My.Resources.TadStrings.ttt4ShowRange
        Me.sbNavSelect.SuperTip = My.Resources.TadStrings.ttt4NavSelect3
        Me.rbSelectChapSec.SuperTip = My.Resources.TadStrings.tttSelectChapSec
        Me.rbCopyChapSecDownward.SuperTip = My.Resources.TadStrings.ttt4CopyChapSecDownward
        Me.rbCopyChapSecUpward.SuperTip = My.Resources.TadStrings.ttt4CopyChapSecUpward

        Me.sbHeadingLvlN.SuperTip = My.Resources.TadStrings.tttHeadingLvlNBatSelNum
        Me.sbSelectPara.SuperTip = My.Resources.TadStrings.ttt4SelectPara
        Me.rbSelectParaAndSign.SuperTip = My.Resources.TadStrings.ttt4SelectParaAndSign
        Me.rbSelectParaSimilarStyle.SuperTip = My.Resources.TadStrings.ttt4SelectParaSimilarStyle
        Me.rbCopyPara.SuperTip = My.Resources.TadStrings.ttt4CopyPara
        Me.rbCopyParaAndSign.SuperTip = My.Resources.TadStrings.ttt4CopyParaAndSign
        Me.sbParaClear.SuperTip = My.Resources.TadStrings.tttParaClear
        Me.rbParaPasteAndClear.SuperTip = My.Resources.TadStrings.tttParaPasteAndClear
        Me.rbInsertParaSign4Replace.SuperTip = My.Resources.TadStrings.tttParaInsertParaSign4Replace
        Me.rbDelSpaces.SuperTip = My.Resources.TadStrings.tttDelSpaces
        Me.rbDelConsecSpaces.SuperTip = My.Resources.TadStrings.tttDelConsecSpaces
        Me.rbDelEmptyParas.SuperTip = My.Resources.TadStrings.tttDelEmptyParas
        Me.rbDelConsecEmptyParas.SuperTip = My.Resources.TadStrings.tttDelConsecEmptyParas

        Me.mnuTopBotLines.SuperTip = My.Resources.TadStrings.tttTopBotLines
        Me.rbTopLine.SuperTip = My.Resources.TadStrings.tttTopLine
        Me.rbBottomLine.SuperTip = My.Resources.TadStrings.tttBottomLine
        Me.rbChapNumStyleChinese.SuperTip = My.Resources.TadStrings.tttChapNumStyleChinese
        Me.rbChapNumStyleArabic.SuperTip = My.Resources.TadStrings.tttChapNumStyleArabic
        Me.rbChapNumStartAtOne.SuperTip = My.Resources.TadStrings.tttChapNumStartAtOne
        Me.rbChapNumContiPrev.SuperTip = My.Resources.TadStrings.tttChapNumContiPrev
        '表格图片
        Me.sbLockAspect.SuperTip = My.Resources.TadStrings.ttt4LockAspect3
        Me.rbPasteAndAdjust.SuperTip = My.Resources.TadStrings.tttPasteAndAdjustFigSize
        Me.rbAdjustHeight.SuperTip = My.Resources.TadStrings.tttAdjustHeightWord
        Me.rbAdjustWidth.SuperTip = My.Resources.TadStrings.tttAdjustWidthWord
        Me.rbAdjustSize.SuperTip = My.Resources.TadStrings.tttAdjustSizeWord
        Me.rbImportFigSize.SuperTip = My.Resources.TadStrings.tttImportPicSizeWord
        Me.sbShowFigBorder.SuperTip = My.Resources.TadStrings.tttShowFigBorder
        Me.rbSelectAllFigs.SuperTip = My.Resources.TadStrings.tttSelectAllFigs
        Me.rbSelectAllTabs.SuperTip = My.Resources.TadStrings.tttSelectAllTabs
        Me.sbPasteData.SuperTip = My.Resources.TadStrings.tttPasteData
        Me.sbThreeLineTab.SuperTip = My.Resources.TadStrings.tttThreeLineTab
        Me.rbConvert2ThreeLine.SuperTip = My.Resources.TadStrings.tttConvert2ThreeLine
        ' These are the initial tips matching the Tags set in InitVars. Later changes go through
        ' the Update* helpers.
        Me.sbTblSwitch1.SuperTip = My.Resources.TadStrings.tttSwitchRow
        Me.rbTblSwitch2.SuperTip = My.Resources.TadStrings.tttSwitchColumn
        Me.rbTblSwitch3.SuperTip = My.Resources.TadStrings.tttSwitchCell
        Me.sbReturnRefCRLoc.SuperTip = My.Resources.TadStrings.tttReturnRefCRLoc
        '交叉引用
        Me.rbSelectAllRefs.SuperTip = My.Resources.TadStrings.tttSelectAllRefs
        Me.rbDelRef.SuperTip = My.Resources.TadStrings.tttDelRef

        '书签、域、列表
        Me.rbSortRefs.SuperTip = My.Resources.TadStrings.ttt4SortRefs
        Me.rbConsecBookmark.SuperTip = My.Resources.TadStrings.ttt4ConsecBookmark
        Me.rbConsecUpdate.SuperTip = My.Resources.TadStrings.ttt4ConsecUpdate
        Me.rbFieldsUpdate.SuperTip = My.Resources.TadStrings.tttFieldsUpdate
        Me.rbFieldsLock.SuperTip = My.Resources.TadStrings.tttFieldsLock
        Me.rbFieldsUnlock.SuperTip = My.Resources.TadStrings.tttFieldsUnlock

        '页眉
        Me.rbHeaderHeading1.SuperTip = My.Resources.TadStrings.tttHeaderHeading1
        Me.rbAppendixHead1.SuperTip = My.Resources.TadStrings.tttHeaderAppendixHead1
        Me.rbHeadingSwitch.SuperTip = My.Resources.TadStrings.tttHeaderHeadingSwitch
        Me.rbAppendixHeadSwitch.SuperTip = My.Resources.TadStrings.tttHeaderAppendixHeadSwitch
        Me.rbFieldsHeading.SuperTip = My.Resources.TadStrings.tttFieldsHeading
        Me.rbFieldsAppendixHead.SuperTip = My.Resources.TadStrings.tttFieldsAppendixHead
        '   样式段落
        Me.rbUpdateCaptionFormat.SuperTip = My.Resources.TadStrings.ttt4UpdateCaptionFormatWord
        Me.rbUpdateLayouts.SuperTip = My.Resources.TadStrings.ttt4UpdateLayoutsWord
        Me.rbAddStyle.SuperTip = My.Resources.TadStrings.ttt4AddStyle
        Me.rbDeleteStyle.SuperTip = My.Resources.TadStrings.ttt4DeleteStyle
        Me.rbClearStyle.SuperTip = My.Resources.TadStrings.ttt4ClearStyles
        '查找
        Me.sbWildcardSearch.SuperTip = My.Resources.TadStrings.tttWildcardSearchWord
        Me.rbThesesCheck.SuperTip = My.Resources.TadStrings.tttThesesCheck
        Me.rbThesesModify.SuperTip = My.Resources.TadStrings.tttThesesModify
    End Sub

    ''' <summary>
    ''' Sets the six heading-level buttons to their numbering labels. UpdateLbls4BatSelPara puts
    ''' paragraph labels on the same six controls, so whichever ran last decides their text.
    ''' </summary>
    Private Sub UpdateLbls4BatSelNum()
        Me.rbHeadingNumLvl1.Label = My.Resources.AddinStrings.rbTextHeading1Num
        Me.rbHeadingNumLvl2.Label = My.Resources.AddinStrings.rbTextHeading2Num
        Me.rbHeadingNumLvl3.Label = My.Resources.AddinStrings.rbTextHeading3Num
        Me.rbHeadingNumLvl4.Label = My.Resources.AddinStrings.rbTextHeading4Num
        Me.rbHeadingNumLvl5.Label = My.Resources.AddinStrings.rbTextHeading5Num
        Me.rbHeadingNumLvl6.Label = My.Resources.AddinStrings.rbTextHeading6Num
    End Sub

    ''' <summary>
    ''' Counterpart of UpdateLbls4BatSelNum with paragraph texts for levels 1 to 6.
    ''' </summary>
    Private Sub UpdateLbls4BatSelPara()
        Me.rbHeadingNumLvl1.Label = My.Resources.AddinStrings.rbTextHeading1Para
        Me.rbHeadingNumLvl2.Label = My.Resources.AddinStrings.rbTextHeading2Para
        Me.rbHeadingNumLvl3.Label = My.Resources.AddinStrings.rbTextHeading3Para
        Me.rbHeadingNumLvl4.Label = My.Resources.AddinStrings.rbTextHeading4Para
        Me.rbHeadingNumLvl5.Label = My.Resources.AddinStrings.rbTextHeading5Para
        Me.rbHeadingNumLvl6.Label = My.Resources.AddinStrings.rbTextHeading6Para
    End Sub

    Private Sub DisableCtrls()
        ' Disables every item listed in each group's Items. The explicit assignments after the
        ' loop then override it, so their order after the loop matters.
        For Each rg In TAD.Groups
            For Each ctrl In rg.Items
                ' ctrl is late-bound here, so Enabled is resolved at run time for each item type.
                ctrl.Enabled = False
            Next
        Next
        '除此じゃ、一般のボタン
        rbSetup.Enabled = False
        rbReg.Enabled = False
        rbAbout.Enabled = False
        ' These controls stay usable before the add-in starts, so help, the drawer image, the
        ' material gallery, the start button and the theses check and modify buttons all work from
        ' the start.
        mnuHelp.Enabled = True
        sbTAD.Enabled = True
        rbTAD.Enabled = True
        gryDrawerMat.Enabled = True
        rbStartAddin.Enabled = True
        rbThesesCheck.Enabled = True
        rbThesesModify.Enabled = True
    End Sub

    Private Sub EnableCtrls()
        ' Reverse of DisableCtrls: every item listed in each group's Items is enabled, including
        ' controls that DisableCtrls had kept enabled.
        For Each rg In TAD.Groups
            For Each ctrl In rg.Items
                ctrl.Enabled = True
            Next
        Next
        '除此じゃ、一般のボタン
        rbSetup.Enabled = True
        rbReg.Enabled = True
        rbAbout.Enabled = True
        ' Drops the "enabled after the add-in starts" paragraph that SetSuperTips appended, since
        ' these buttons are now active.
        rbSetup.SuperTip = My.Resources.TadStrings.ttt4rbSetup
        rbReg.SuperTip = My.Resources.TadStrings.ttt4rbReg
        rbAbout.SuperTip = My.Resources.TadStrings.ttt4rbAbout
    End Sub
    Private Sub StartAddin()
        ' Once addinStarted is True, further calls only show an information box, so the add-in is
        ' never prepared twice.
        If addinStarted Then
            MessageBox.Show(My.Resources.AddinStrings.msgAddinAlreadyStarted,
                            My.Resources.TadStrings.msgPromptWord, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            ' mf is taken from the add-in object only when still Nothing, so an existing reference
            ' is kept.
            If IsNothing(mf) Then
                mf = Globals.ThisAddIn.mf
            End If
            mf.RegTryAddin()
            ' Controls are enabled and the flag is set only when ribbonUseAllowed is True after
            ' RegTryAddin. Otherwise nothing changes and the start button stays visible for
            ' another attempt.
            If mf.ribbonUseAllowed Then
                mf.PrepareAddin()
                '启用合適的按钮
                EnableCtrls()
                addinStarted = True
                ' Hidden only after addinStarted is set, since the button is no longer needed.
                Me.rbStartAddin.Visible = False
            End If
        Catch ex As Exception
            ' Any exception from the calls above is shown as its message alone. If it comes before
            ' addinStarted is set, the add-in stays unstarted.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Cuts at the last backslash, so "C:\A\B" becomes "C:\A". The path must contain a backslash:
    ''' otherwise LastIndexOf gives -1 and Substring throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Function GetParentPath(ByVal path As String) As String
        '获取上一级路径
        Dim i As Integer = path.LastIndexOf("\")
        Return path.Substring(0, i)
    End Function

    '从注册表表中读取ThesesAssistDrawer的安装目录
    Friend Function GetTADdirFromRegistry() As String
        Dim aregkey As Microsoft.Win32.RegistryKey
        Dim i As Integer
        Dim dir As String
        ' Every way of failing to open the key ends in an empty string, so callers can test for ""
        ' rather than catch.
        Try
            ' OpenSubKey returns Nothing when the key, or any key above it, is absent.
            aregkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Office\Word\Addins\WordAddIn_TAD")
        Catch ex As Exception
            Return ""
        End Try

        If IsNothing(aregkey) Then
            Return ""
        Else
            ' GetValue returns Object, which becomes a String here under Option Strict Off. The
            ' key is closed as soon as the value is read.
            dir = aregkey.GetValue("Manifest")
            aregkey.Close()
            If dir.StartsWith("file:///") Then
                dir = dir.Substring(8)
            End If
            dir = dir.Replace("/", "\")
            '获取上一级目录
            For i = 0 To 1
                dir = GetParentPath(dir)
            Next
            Return dir
        End If
    End Function

    ''' <summary>
    ''' InitVars must run before InitCtrls so the Tags exist before any control is touched. After
    ''' Load, most controls stay disabled until StartAddin succeeds.
    ''' </summary>
    Private Sub Ribbon1_Load(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonUIEventArgs) Handles MyBase.Load
        Call InitVars()
        Call InitCtrls()
    End Sub


End Class
