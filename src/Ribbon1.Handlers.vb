Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ''' <summary>
    ''' Starts ThesesAssistDrawer.exe from the directory read from the registry. An empty directory
    ''' and a missing exe each end in a message box, and no process is started.
    ''' </summary>
    Private Sub rbTAD_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbTAD.Click
        ' The Process object is created before any check, but it is configured, started and
        ' disposed only on the path where the exe exists. The two message-box paths never use it.
        Dim TADprocess As New System.Diagnostics.Process
        ' The registry is read again on every click, so a directory change made after the add-in
        ' loaded is picked up on the next click. rbDoc_Click reads the directory the same way.
        Dim TADdir As String = GetTADdirFromRegistry()
        ' An empty string from GetTADdirFromRegistry means the helper's directory is not known.
        ' The message shown for it is the "already unhooked" one.
        If TADdir = "" Then
            ' Nothing is launched on this path. The box has only an OK button, so the click ends
            ' when the user closes it.
            System.Windows.Forms.MessageBox.Show(My.Resources.AddinStrings.msgTadAlreadyUnhooked, My.Resources.TadStrings.msgExceptionWord, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        Else
            ' The path is built by plain concatenation, not Path.Combine. A directory C:\TAD gives
            ' C:\TAD\ThesesAssistDrawer.exe, and a directory already ending in a backslash gives
            ' two backslashes before the file name.
            Dim TADexe As String = TADdir & "\ThesesAssistDrawer.exe"
            ' Checked first so a missing exe gives a message naming the full path, rather than an
            ' exception from Process.Start.
            If Not System.IO.File.Exists(TADexe) Then
                ' The message has three lines joined by vbCrLf: the failure text, the cause text
                ' and the full path that was tested. The user therefore sees exactly where the exe
                ' was looked for.
                System.Windows.Forms.MessageBox.Show(My.Resources.AddinStrings.msgTadFailed2Start & vbCrLf & My.Resources.AddinStrings.msgTadFailed2StartCause & vbCrLf & TADexe, My.Resources.TadStrings.msgExceptionWord, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Else
                With TADprocess.StartInfo    'make some adjustments to make TAD.exe to start silently.
                    ' FileName is the full path built above, so with the shell off the exe is
                    ' found by that path and not by searching other folders.
                    .FileName = TADexe
                    ' Without the shell, the exe is started directly from FileName. Only .exe
                    ' files can be launched this way.
                    .UseShellExecute = False
                    ' Hidden requests that the started program show no window when it opens.
                    .WindowStyle = ProcessWindowStyle.Hidden
                    ' The helper receives "AddinWord" as its only argument.
                    .Arguments = "AddinWord"
                End With
                ' Start and Dispose are paired through Finally, so this object is disposed whether
                ' Start succeeds or throws. There is no Catch, so a failure in Start still
                ' propagates after Dispose has run.
                Try
                    TADprocess.Start()  'start TAD.exe silently.
                Finally
                    ' Disposing the Process object does not end the started program. It only
                    ' releases this object's hold on it, and the helper keeps running on its own.
                    TADprocess.Dispose()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the help PDF from the helper's directory, English or not by the Shared enVersion flag.
    ''' </summary>
    Private Sub rbDoc_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDoc.Click
        ' This is the same registry lookup as in rbTAD_Click, done fresh on each click, and no
        ' empty-directory message is shown here.
        Dim TADdir As String = GetTADdirFromRegistry()
        ' Both choices are constants, so IIf evaluating both branches does no harm here. Its
        ' Object result is converted to String.
        Dim docPDF As String = IIf(enVersion, "\TAD_en_Help.pdf", "\TAD_Help.pdf")
        ' If TADdir is empty, this gives a path rooted at the current drive, and the message box
        ' below shows that path when no file is there.
        Dim docPath As String = TADdir & docPDF
        ' With enVersion True and TADdir C:\TAD, the path tested is C:\TAD\TAD_en_Help.pdf. With
        ' enVersion False, it is C:\TAD\TAD_Help.pdf.
        If System.IO.File.Exists(docPath) Then
            ' Opens the PDF with whatever program is registered for it.
            System.Diagnostics.Process.Start(docPath)
        Else
            ' A missing file is reported under the info-word title, not the exception-word title
            ' that rbTAD_Click uses. The tested path appears on its own line below the message.
            System.Windows.Forms.MessageBox.Show(My.Resources.AddinStrings.msgHelpDocNotFound & vbCrLf & docPath, My.Resources.TadStrings.msgInfoWord, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Any exception from opening the web page is shown as a message box, not raised.
    ''' </summary>
    Private Sub rbHome_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs)
        ' Catching Exception covers any failure from Process.Start here, so the handler returns
        ' normally in every case. Only the exception's Message is shown, not its type or stack.
        Try
            System.Diagnostics.Process.Start("http://www.addin-vendor.example/")
        Catch ex As Exception
            ' The Information icon is used even for an exception, matching the other message boxes
            ' in this class.
            System.Windows.Forms.MessageBox.Show(ex.Message, My.Resources.TadStrings.msgExceptionWord, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' This makes the same call as rbStartAddin_Click, so both buttons run one start path and
    ''' neither goes through mf.
    ''' </summary>
    Private Sub sbTAD_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbTAD.Click
        StartAddin()
    End Sub

    ''' <summary>
    ''' The setup form is shown by mf and not built here, unlike the group dialog forms, which are
    ''' created and disposed inside their handlers.
    ''' </summary>
    Private Sub rbSetup_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSetup.Click
        mf.AddinShowSetupForm()
    End Sub

    ''' <summary>
    ''' Figure, table and equation captions use three handlers that call three mf methods. None
    ''' passes a caption kind, so the button alone decides which one runs.
    ''' </summary>
    Private Sub rbFigCap_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbFigCap.Click
        mf.AddinInsertFigCap()
    End Sub

    Private Sub rbTabCap_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbTabCap.Click
        mf.AddinInsertTabCap()
    End Sub

    Private Sub rbEquCap_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbEquCap.Click
        mf.AddinInsertEquCap()
    End Sub

    ''' <summary>
    ''' By the time Click fires, Checked already shows the new state. The ScreenTip is set to
    ''' describe what the next click will do: when turned on, it offers turning off.
    ''' </summary>
    Private Sub sbRecInsRef_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbRecInsRef.Click
        ' Clicking an unchecked sbRecInsRef makes Checked True, so AddinRecInsRef runs and the tip
        ' becomes the turn-off text. The next click makes Checked False, runs
        ' AddinStopAutoRefInserting and restores the turn-on text.
        If sbRecInsRef.Checked Then
            mf.AddinRecInsRef()
            sbRecInsRef.ScreenTip = My.Resources.TadStrings.sttRecInsCROff
        Else
            mf.AddinStopAutoRefInserting()
            sbRecInsRef.ScreenTip = My.Resources.TadStrings.sttRecInsCROn
        End If
    End Sub

    ''' <summary>
    ''' Recording a reference and inserting it are separate clicks and separate calls. These
    ''' handlers keep nothing in this class between the two.
    ''' </summary>
    Private Sub rbRecordRef_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbRecordRef.Click
        mf.AddinRecordRef()
    End Sub

    Private Sub rbInsertRef_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbInsertRef.Click
        mf.AddinInsertRef()
    End Sub

    Private Sub sbQuickCap_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbQuickCap.Click
        mf.AddinInsertQuickCap()
    End Sub

    Private Sub gryDrawerMat_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles gryDrawerMat.Click
        ' The gallery's selected index, zero-based, is passed through unchanged.
        ChangeDrawerMat(gryDrawerMat.SelectedItemIndex)
    End Sub

    Private Sub rbVideo_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbVideo.Click
        ' The language here comes from ThesesAssistDrawer.MainForm.enVersion, not from this
        ' class's Shared enVersion that rbDoc_Click uses.
        If ThesesAssistDrawer.MainForm.enVersion Then
            ' The two addresses differ only in the language folder of the path, and the flag above
            ' picks between them.
            System.Diagnostics.Process.Start("http://www.addin-vendor.example/prod_tad/en/videos/tutorials.html")
        Else
            System.Diagnostics.Process.Start("http://www.addin-vendor.example/prod_tad/ch/videos/tutorials.html")
        End If
    End Sub

    Private Sub rbAbout_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbAbout.Click
        ' This is the only handler here that fills in mf from Globals.ThisAddIn.mf when it is
        ' Nothing. The others use mf as it is.
        If IsNothing(mf) Then mf = Globals.ThisAddIn.mf
        ' addinStarted is passed on, so the About form can tell whether sbTAD was pressed.
        mf.AddinShowAboutForm(addinStarted)
    End Sub

    ''' <summary>
    ''' rbRecordLoc, sbToggleRecordLoc and rbReturnLoc each call one mf method. No location is held
    ''' in this class between recording and returning.
    ''' </summary>
    Private Sub rbRecordLoc_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbRecordLoc.Click
        mf.AddinRecordLoc()
    End Sub

    Private Sub rbInsertFootNote_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbInsertFootNote.Click
        ' Inserting a footnote has its own call, separate from the reference-editing calls that
        ' follow.
        mf.AddinInsertFootNote()
    End Sub

    ''' <summary>
    ''' The four reference-editing handlers call four distinct mf methods. The variant is picked
    ''' only by which button raised Click.
    ''' </summary>
    Private Sub sbEditRefs_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbEditRefs.Click
        mf.AddinEditRefs()
    End Sub

    Private Sub rbEditRefsNoNew_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbEditRefsNoNew.Click
        mf.AddinEditRefsNoNew()
    End Sub

    Private Sub rbEditRefsRestore_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbEditRefsRestore.Click
        mf.AddinEditRefsRestore()
    End Sub

    Private Sub rbEditRefsEndNote_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbEditRefsEndNote.Click
        mf.AddinEditRefsEndNote()
    End Sub

    ''' <summary>
    ''' Unlike sbNavSelect_Click and sbLockAspect_Click, this toggle does not copy the button's
    ''' Checked value onto mf before the call. The call therefore receives no state from the button.
    ''' </summary>
    Private Sub sbToggleRecordLoc_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbToggleRecordLoc.Click
        mf.AddinToggleReturnLoc()
    End Sub

    Private Sub rbReturnLoc_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbReturnLoc.Click
        mf.AddinReturnLoc()
    End Sub

    ''' <summary>
    ''' Create, open and save template are separate calls with no arguments, so no path or file name
    ''' is passed from the ribbon.
    ''' </summary>
    Private Sub sbCreateTemplate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbCreateTemplate.Click
        mf.AddinCreateTemplate()
    End Sub

    Private Sub rbOpenTemplate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbOpenTemplate.Click
        mf.AddinOpenTemplate()
    End Sub

    Private Sub rbSaveTemplate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSaveTemplate.Click
        mf.AddinSaveTemplate()
    End Sub

    Private Sub sbInsertTOC_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbInsertTOC.Click
        mf.AddinInsertTOC()
    End Sub

    ''' <summary>
    ''' Lock and unlock are separate buttons, not a toggle, so clicking lock twice calls
    ''' AddinLockRange twice. rbShowRange_Click calls a third method.
    ''' </summary>
    Private Sub rbLockRange_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbLockRange.Click
        mf.AddinLockRange()
    End Sub

    Private Sub rbUnlockRange_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbUnlockRange.Click
        mf.AddinUnlockRange()
    End Sub

    Private Sub rbShowRange_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbShowRange.Click
        mf.AddinShowRange()
    End Sub

    ''' <summary>
    ''' The six level handlers differ only in the level passed, 1 to 6. bHeadingLvlNBatSelNum, set
    ''' by sbHeadingLvlN_Click, picks number-only or whole-paragraph selection.
    ''' </summary>
    Private Sub rbHeadingNumLvl1_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbHeadingNumLvl1.Click
        ' The flag is read at click time, so after sbHeadingLvlN flips it, the next level click
        ' goes to the other method with no change to these handlers. For example, with the flag
        ' True, level 3 calls AddinBatSelNumHeadingLvlN(3).
        If bHeadingLvlNBatSelNum Then
            ' In number mode the level goes to the BatSelNum method. The Else branch sends the
            ' same level to the BatSelPara method.
            mf.AddinBatSelNumHeadingLvlN(1)
        Else
            mf.AddinBatSelParaHeadingLvlN(1)
        End If
    End Sub

    Private Sub rbHeadingNumLvl2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbHeadingNumLvl2.Click
        If bHeadingLvlNBatSelNum Then
            mf.AddinBatSelNumHeadingLvlN(2)
        Else
            mf.AddinBatSelParaHeadingLvlN(2)
        End If
    End Sub

    Private Sub rbHeadingNumLvl3_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbHeadingNumLvl3.Click
        If bHeadingLvlNBatSelNum Then
            mf.AddinBatSelNumHeadingLvlN(3)
        Else
            mf.AddinBatSelParaHeadingLvlN(3)
        End If
    End Sub

    Private Sub rbHeadingNumLvl4_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbHeadingNumLvl4.Click
        If bHeadingLvlNBatSelNum Then
            mf.AddinBatSelNumHeadingLvlN(4)
        Else
            mf.AddinBatSelParaHeadingLvlN(4)
        End If
    End Sub

    Private Sub rbHeadingNumLvl5_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbHeadingNumLvl5.Click
        If bHeadingLvlNBatSelNum Then
            mf.AddinBatSelNumHeadingLvlN(5)
        Else
            mf.AddinBatSelParaHeadingLvlN(5)
        End If
    End Sub

    Private Sub rbHeadingNumLvl6_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbHeadingNumLvl6.Click
        If bHeadingLvlNBatSelNum Then
            mf.AddinBatSelNumHeadingLvlN(6)
        Else
            mf.AddinBatSelParaHeadingLvlN(6)
        End If
    End Sub

    ''' <summary>
    ''' Checked already shows the new state when Click fires, so NavSelectOn receives the state the
    ''' user just chose.
    ''' </summary>
    Private Sub sbNavSelect_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbNavSelect.Click
        ' The checked state is stored on mf before the toggle call, so the call runs with the new
        ' state already set.
        mf.NavSelectOn = sbNavSelect.Checked
        mf.AddinToggleCtrl4NavSelect()
    End Sub

    ''' <summary>
    ''' Select, copy downward and copy upward each call their own method, so the direction is fixed
    ''' for each button.
    ''' </summary>
    Private Sub rbSelectChapSec_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSelectChapSec.Click
        mf.AddinSelectChapSec()
    End Sub

    Private Sub rbCopyChapSecDownward_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbCopyChapSecDownward.Click
        mf.AddinCopyChapSecDownward()
    End Sub

    Private Sub rbCopyChapSecUpward_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbCopyChapSecUpward.Click
        mf.AddinCopyChapSecUpward()
    End Sub

    ''' <summary>
    ''' Chinese and Arabic numbering are set by separate calls. Neither handler reads the other's
    ''' state here.
    ''' </summary>
    Private Sub rbChapNumStyleChinese_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbChapNumStyleChinese.Click
        mf.AddinChapNumStyleChinese()
    End Sub

    Private Sub rbChapNumStyleArabic_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbChapNumStyleArabic.Click
        mf.AddinChapNumStyleArabic()
    End Sub

    Private Sub rbChapNumStartAtOne_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbChapNumStartAtOne.Click
        mf.AddinMakeMLLheading1StartAtOne()
    End Sub

    Private Sub rbChapNumContiPrev_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbChapNumContiPrev.Click
        mf.AddinMakeMLLheading1ContinuePrevious()
    End Sub

    ''' <summary>
    ''' Keeps bHeadingLvlNBatSelNum in step with the button's checked state. The SuperTip set in
    ''' each branch is the text for the other mode.
    ''' </summary>
    Private Sub sbHeadingLvlN_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbHeadingLvlN.Click
        ' Checked already holds the new state when Click fires, as in sbRecInsRef_Click, so True
        ' means the user has just turned number mode on.
        If sbHeadingLvlN.Checked Then
            ' The six rbHeadingNumLvl handlers read this field, so it has to be set here before
            ' any of them is clicked again.
            bHeadingLvlNBatSelNum = True
            ' The label names the mode now in force, and the ScreenTip offers turning it off.
            sbHeadingLvlN.Label = My.Resources.AddinStrings.sbTextHeadingNum
            sbHeadingLvlN.ScreenTip = My.Resources.AddinStrings.sttTurnOffHeadingNumbers
            sbHeadingLvlN.SuperTip = My.Resources.TadStrings.tttHeadingLvlNBatSelPara
            ' Relabels the level buttons to match the mode just chosen.
            UpdateLbls4BatSelNum()
        Else
            ' False means the user has just left number mode, so from now on the level buttons
            ' call the paragraph method.
            bHeadingLvlNBatSelNum = False
            sbHeadingLvlN.Label = My.Resources.AddinStrings.sbTextHeadingPara
            sbHeadingLvlN.ScreenTip = My.Resources.AddinStrings.sttTurnOnHeadingNumbers
            sbHeadingLvlN.SuperTip = My.Resources.TadStrings.tttHeadingLvlNBatSelNum
            ' This is the paragraph-mode mirror of UpdateLbls4BatSelNum. Exactly one of the two
            ' relabel calls runs on each click.
            UpdateLbls4BatSelPara()
        End If
    End Sub

    ''' <summary>
    ''' Select paragraph, its two select variants and the two copy variants each map to one mf
    ''' method with no arguments.
    ''' </summary>
    Private Sub sbSelectPara_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbSelectPara.Click
        mf.AddinSelectPara()
    End Sub

    Private Sub rbSelectParaAndSign_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSelectParaAndSign.Click
        mf.AddinSelectParaAndSign()
    End Sub

    Private Sub rbSelectParaSimilarStyle_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSelectParaSimilarStyle.Click
        mf.AddinSelectParaSimilarStyle()
    End Sub

    Private Sub rbCopyPara_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbCopyPara.Click
        mf.AddinCopyPara()
    End Sub

    Private Sub rbCopyParaAndSign_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbCopyParaAndSign.Click
        mf.AddinCopyParaAndSign()
    End Sub

    ''' <summary>
    ''' Checking the button sets LockAspectOn True before AddinToggleCtrl4LockAspect runs, and
    ''' unchecking it sets the value False.
    ''' </summary>
    Private Sub sbLockAspect_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbLockAspect.Click
        ' Same order as sbNavSelect_Click: store the checked state, then toggle.
        mf.LockAspectOn = sbLockAspect.Checked
        mf.AddinToggleCtrl4LockAspect()
    End Sub

    ''' <summary>
    ''' Paste-and-adjust, height, width and size each call their own method. Which dimension is
    ''' adjusted is fixed by the button and is not passed as a value.
    ''' </summary>
    Private Sub rbPasteAndAdjust_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbPasteAndAdjust.Click
        mf.AddinPasteAndAdjustFigSize()
    End Sub

    Private Sub rbAdjustHeight_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbAdjustHeight.Click
        mf.AddinAdjustFigHeight()
    End Sub

    Private Sub rbAdjustWidth_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbAdjustWidth.Click
        mf.AddinAdjustFigWidth()
    End Sub

    Private Sub rbAdjustSize_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbAdjustSize.Click
        mf.AddinAdjustFigSize()
    End Sub

    Private Sub rbImportFigSize_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbImportFigSize.Click
        mf.AddinImportFigSize()
    End Sub

    ''' <summary>
    ''' Like sbToggleRecordLoc_Click, this toggle passes no Checked value to mf.
    ''' </summary>
    Private Sub sbShowFigBorder_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbShowFigBorder.Click
        mf.AddinToggleShowFigBorder()
    End Sub

    Private Sub rbSelectAllFigs_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSelectAllFigs.Click
        mf.AddinSelectAllFigs()
    End Sub

    Private Sub grpFig_DialogLauncherClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles grpFig.DialogLauncherClick
        ' A new FormGrpFig is built on each click and disposed by Using after the modal dialog
        ' closes. Its dialog result is not read.
        Using frmGrpFig As New FormGrpFig()
            frmGrpFig.ShowDialog()
        End Using
    End Sub

    Private Sub grpTab_DialogLauncherClick(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles grpTab.DialogLauncherClick
        ' The same FormGrpTab is opened with False here and with True from
        ' rbConvert2ThreeLine_Click.
        Using frmGrpTab As New FormGrpTab(False)
            ' The dialog result is ignored here, unlike rbConvert2ThreeLine_Click, where only OK
            ' leads to a conversion.
            frmGrpTab.ShowDialog()
        End Using
    End Sub

    Private Sub sbThreeLineTab_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbThreeLineTab.Click
        ' Unlike rbConvert2ThreeLine_Click, this call is made without showing FormGrpTab first.
        mf.AddinCreateThreeLineTable()
    End Sub

    Private Sub rbConvert2ThreeLine_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbConvert2ThreeLine.Click
        Using frmGrpTab As New FormGrpTab(True)
            ' The table is converted only when the dialog returns OK. Cancel or close leaves the table
            ' unchanged.
            If System.Windows.Forms.DialogResult.OK = frmGrpTab.ShowDialog() Then
                mf.AddinConvert2ThreeLineTable()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The split button's main action is chosen by its Tag. The update calls are handed the control
    ''' after any Tag swap, so they always see the action it holds now.
    ''' </summary>
    Private Sub sbTblSwitch1_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbTblSwitch1.Click
        ' The main button's own click swaps no Tags, so it runs with the action it already holds.
        ' The two update calls come in the same order as in the menu-item handlers.
        UpdateActions4TblSwitch(sbTblSwitch1)
        UpdateSbTblSwitch1(sbTblSwitch1)
    End Sub

    Private Sub rbTblSwitch2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbTblSwitch2.Click
        ' Swaps Tags so the clicked menu action becomes the split button's main action, and the
        ' action it held moves into this menu item. Clicking the same item twice therefore swaps
        ' them back.
        Dim TagTemp As Object = sbTblSwitch1.Tag
        ' With Tag A on the split button and Tag B on this item, this line leaves B on the split
        ' button and A on the item.
        sbTblSwitch1.Tag = rbTblSwitch2.Tag : rbTblSwitch2.Tag = TagTemp
        ' Choosing an item always leaves the split button checked, so the newly chosen action is
        ' the active one. If it was already checked, it stays checked.
        If sbTblSwitch1.Checked = False Then sbTblSwitch1.Checked = True
        ' These calls come after the swap, so each control is given with its new Tag. The split
        ' button is updated first, then the menu item that now holds the old action.
        UpdateActions4TblSwitch(sbTblSwitch1)
        UpdateSbTblSwitch1(sbTblSwitch1)
        ' Only this item and the split button changed Tags, so rbTblSwitch3 is not refreshed here.
        UpdateRbTblSwitch2(rbTblSwitch2)
    End Sub

    Private Sub rbTblSwitch3_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbTblSwitch3.Click
        ' Same swap as rbTblSwitch2_Click, between the split button and the third item.
        Dim TagTemp As Object = sbTblSwitch1.Tag
        ' Take Tags A, B and C on the split button, item 2 and item 3. Clicking item 2 gives B, A,
        ' C, and then clicking item 3 gives C, A, B.
        sbTblSwitch1.Tag = rbTblSwitch3.Tag : rbTblSwitch3.Tag = TagTemp
        ' This runs after the swap, as in rbTblSwitch2_Click, so the split button is checked with
        ' its new Tag already in place when the updates run.
        If sbTblSwitch1.Checked = False Then sbTblSwitch1.Checked = True
        UpdateActions4TblSwitch(sbTblSwitch1)
        UpdateSbTblSwitch1(sbTblSwitch1)
        ' Only the split button and this item are refreshed, because rbTblSwitch2 keeps its Tag
        ' and needs no update.
        UpdateRbTblSwitch3(rbTblSwitch3)
    End Sub

    Private Sub sbPasteData_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbPasteData.Click
        mf.AddinPasteData()
    End Sub

    Private Sub rbSelectAllTabs_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSelectAllTabs.Click
        ' Selecting all tables calls its own method, separate from rbSelectAllFigs_Click, and
        ' neither one takes a filter.
        mf.AddinSelectAllTabs()
    End Sub

    ''' <summary>
    ''' Before the menu opens, mf.AddinPreCheck4mnuMultiFigLayout runs first.
    ''' </summary>
    Private Sub mnuMultiFigLayout_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles mnuMultiFigLayout.ItemsLoading
        mf.AddinPreCheck4mnuMultiFigLayout()
        ' A throwaway button is added and removed at once, so the Items collection is touched. The
        ' menu ends with the same items it had, and the button is disposed after removal.
        Dim button As Microsoft.Office.Tools.Ribbon.RibbonButton = Factory.CreateRibbonButton
        mnuMultiFigLayout.Items.Add(button)
        mnuMultiFigLayout.Items.Remove(button)
        ' The button was never shown and is no longer in Items, so disposing it here ends its use.
        ' It must not be touched after this line.
        button.Dispose()
    End Sub

    ''' <summary>
    ''' Shared and separate figure captions are two calls, and the button chosen decides which one
    ''' runs.
    ''' </summary>
    Private Sub rbShareFigCap_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbShareFigCap.Click
        mf.AddinMFLShareFigCap()
    End Sub

    Private Sub rbSeparateFigCap_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSeparateFigCap.Click
        mf.AddinMFLSeparateFigCap()
    End Sub

    Private Sub rbSameHeight_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSameHeight.Click
        ' The four Same handlers share AddinMakeSameDimension4 and differ only in the
        ' MakeSameDimension value they pass: HEIGHT, WIDTH, SIZE or SCALE.
        mf.AddinMakeSameDimension4(ThesesAssistDrawer.TAD.MakeSameDimension.HEIGHT)
    End Sub

    Private Sub rbSameWidth_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSameWidth.Click
        mf.AddinMakeSameDimension4(ThesesAssistDrawer.TAD.MakeSameDimension.WIDTH)
    End Sub

    Private Sub rbSameSize_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSameSize.Click
        mf.AddinMakeSameDimension4(ThesesAssistDrawer.TAD.MakeSameDimension.SIZE)
    End Sub

    Private Sub rbSameScale_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSameScale.Click
        mf.AddinMakeSameDimension4(ThesesAssistDrawer.TAD.MakeSameDimension.SCALE)
    End Sub

    Private Sub sbReturnRefCRLoc_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles sbReturnRefCRLoc.Click
        mf.AddinReturnRefCRLoc()
    End Sub

    Private Sub rbSelectAllRefs_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSelectAllRefs.Click
        mf.AddinSelectAllRefs()
    End Sub

    ''' <summary>
    ''' Delete and sort take no arguments, so no target reference is passed from the ribbon.
    ''' </summary>
    Private Sub rbDelRef_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDelRef.Click
        mf.AddinDelRef()
    End Sub

    Private Sub rbSortRefs_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbSortRefs.Click
        mf.AddinSortRefs()
    End Sub

    ''' <summary>
    ''' Same shape as mnuMultiFigLayout_ItemsLoading. The pre-check runs first, then the menu is
    ''' passed on by its sender to TriggerItemsLoadingEvent4Mnu, not handled inline.
    ''' </summary>
    Private Sub mnuConsec_ItemsLoading(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles mnuConsec.ItemsLoading
        mf.AddinPreCheck4mnuConsec()
        ' This is the same helper as in the other ItemsLoading handlers, called here without Me,
        ' which has the same effect.
        TriggerItemsLoadingEvent4Mnu(sender)
    End Sub

    Private Sub rbConsecBookmark_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbConsecBookmark.Click
        ' These calls are not gated here on anything the ItemsLoading pre-check did.
        mf.AddinConsecBookmark()
    End Sub

    Private Sub rbConsecUpdate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbConsecUpdate.Click
        mf.AddinConsecUpdate()
    End Sub

    ''' <summary>
    ''' RefFormatSimplified stays set between clicks. Each of these handlers sets it before the
    ''' format call, True for this group and False for the "2" group, so the call never relies on an
    ''' earlier click.
    ''' </summary>
    Private Sub rbMonograph_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbMonograph.Click
        mf.RefFormatSimplified = True
        ' After rbMonograph2_Click the flag is False. Clicking this button sets it True again
        ' before AddinRfMonograph runs, so the two Monograph buttons always give the two different
        ' settings.
        mf.AddinRfMonograph()
    End Sub

    Private Sub rbPaperCollection_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbPaperCollection.Click
        mf.RefFormatSimplified = True
        mf.AddinRfPaperCollection()
    End Sub

    Private Sub rbReport_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbReport.Click
        mf.RefFormatSimplified = True
        mf.AddinRfReport()
    End Sub

    Private Sub rbDissertation_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDissertation.Click
        mf.RefFormatSimplified = True
        mf.AddinRfDissertation()
    End Sub

    Private Sub rbPatent_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbPatent.Click
        mf.RefFormatSimplified = True
        mf.AddinRfPatent()
    End Sub

    Private Sub rbStandard_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbStandard.Click
        mf.RefFormatSimplified = True
        mf.AddinRfStandard()
    End Sub

    Private Sub rbMonographSub_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbMonographSub.Click
        mf.RefFormatSimplified = True
        mf.AddinRfMonographSub()
    End Sub

    Private Sub rbJournalSub_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbJournalSub.Click
        mf.RefFormatSimplified = True
        mf.AddinRfJournalSub()
    End Sub

    Private Sub rbNewspaperSub_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbNewspaperSub.Click
        mf.RefFormatSimplified = True
        mf.AddinRfNewspaperSub()
    End Sub

    Private Sub rbElectronicResource_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbElectronicResource.Click
        mf.RefFormatSimplified = True
        mf.AddinRfElectronicResource()
    End Sub

    Private Sub rbOtherRef_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbOtherRef.Click
        mf.RefFormatSimplified = True
        mf.AddinRfOtherRef()
    End Sub

    ''' <summary>
    ''' Same format calls as the group above, but with RefFormatSimplified False.
    ''' </summary>
    Private Sub rbMonograph2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbMonograph2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfMonograph()
    End Sub

    Private Sub rbPaperCollection2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbPaperCollection2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfPaperCollection()
    End Sub

    Private Sub rbReport2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbReport2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfReport()
    End Sub

    Private Sub rbDissertation2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDissertation2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfDissertation()
    End Sub

    Private Sub rbPatent2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbPatent2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfPatent()
    End Sub

    Private Sub rbStandard2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbStandard2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfStandard()
    End Sub

    Private Sub rbMonographSub2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbMonographSub2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfMonographSub()
    End Sub

    Private Sub rbJournalSub2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbJournalSub2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfJournalSub()
    End Sub

    Private Sub rbNewspaperSub2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbNewspaperSub2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfNewspaperSub()
    End Sub

    Private Sub rbElectronicResource2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbElectronicResource2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfElectronicResource()
    End Sub

    Private Sub rbOtherRef2_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbOtherRef2.Click
        mf.RefFormatSimplified = False
        mf.AddinRfOtherRef()
    End Sub

    ''' <summary>
    ''' The TL handlers do not touch RefFormatSimplified, so it keeps whatever the last
    ''' reference-format button set.
    ''' </summary>
    Private Sub rbMonographTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbMonographTL.Click
        mf.AddinTLMonograph()
    End Sub

    Private Sub rbPaperCollTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbPaperCollTL.Click
        mf.AddinTLPaperColl()
    End Sub

    Private Sub rbReportTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbReportTL.Click
        mf.AddinTLReport()
    End Sub

    Private Sub rbDissertationTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDissertationTL.Click
        mf.AddinTLDissertation()
    End Sub

    Private Sub rbPatentTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbPatentTL.Click
        mf.AddinTLPatent()
    End Sub

    Private Sub rbStandardTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbStandardTL.Click
        mf.AddinTLStandard()
    End Sub

    Private Sub rbJournalTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbJournalTL.Click
        ' This follows the pattern of the other TL handlers: one mf method for each type, called
        ' with no arguments.
        mf.AddinTLJournalTL()
    End Sub

    Private Sub rbNewspaperTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbNewspaperTL.Click
        mf.AddinTLNewspaper()
    End Sub

    Private Sub rbArchivesTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbArchivesTL.Click
        mf.AddinTLArchives()
    End Sub

    Private Sub rbAssemblyTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbAssemblyTL.Click
        mf.AddinTLAssembly()
    End Sub

    Private Sub rbDatabaseTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDatabaseTL.Click
        mf.AddinTLDatabase()
    End Sub

    Private Sub rbProgramTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbProgramTL.Click
        mf.AddinTLProgram()
    End Sub

    Private Sub rbElectronicBulletinTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbElectronicBulletinTL.Click
        mf.AddinTLElectronicBulletin()
    End Sub

    Private Sub rbMapTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbMapTL.Click
        mf.AddinTLMap()
    End Sub

    Private Sub rbDataSetTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDataSetTL.Click
        mf.AddinTLDataSet()
    End Sub

    Private Sub rbOtherRefTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbOtherRefTL.Click
        mf.AddinTLOtherRef()
    End Sub

    Private Sub rbMagneticTapeTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbMagneticTapeTL.Click
        mf.AddinTLMagneticTape()
    End Sub

    Private Sub rbDiskTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbDiskTL.Click
        mf.AddinTLDisk()
    End Sub

    Private Sub rbCdRomTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbCdRomTL.Click
        mf.AddinTLCdRom()
    End Sub

    Private Sub rbOnlineTL_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbOnlineTL.Click
        mf.AddinTLOnline()
    End Sub

    Private Sub rbFieldsUpdate_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbFieldsUpdate.Click
        ' Update, lock and unlock fields are separate calls. rbFieldsShowCode_Click calls a toggle
        ' method and passes no state, as sbShowFigBorder_Click does.
        mf.AddinFieldsUpdate()
    End Sub

    Private Sub rbFieldsLock_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbFieldsLock.Click
        mf.AddinFieldsLock()
    End Sub

    Private Sub rbFieldsUnlock_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbFieldsUnlock.Click
        mf.AddinFieldsUnlock()
    End Sub

    Private Sub rbFieldsShowCode_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbFieldsShowCode.Click
        mf.AddinToggleShowFieldCode()
    End Sub

    Private Sub rbHeaderHeading1_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbHeaderHeading1.Click
        ' These two call the Heading1 and Head1 methods. rbHeadingSwitch_Click and
        ' rbAppendixHeadSwitch_Click, in the other part of this class, call the Switch methods.
        mf.AddinHeaderHeading1()
    End Sub

    Private Sub rbAppendixHead1_Click(ByVal sender As System.Object, ByVal e As Microsoft.Office.Tools.Ribbon.RibbonControlEventArgs) Handles rbAppendixHead1.Click
        mf.AddinHeaderAppendixHead1()
    End Sub
End Class
