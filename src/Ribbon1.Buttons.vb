Imports System.Windows.Forms
Imports Microsoft.Office
Partial Public Class Ribbon1

    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    ''' <summary>
    ''' Every field here is declared WithEvents, so a method whose Handles clause names the field is
    ''' bound to that control's events; assigning another object moves the binding, and assigning
    ''' Nothing removes it.
    ''' </summary>
    Friend WithEvents rbFigCap As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' Friend access lets other code in the same assembly change these controls at run time, for
    ''' example their Label or Enabled state.
    ''' </summary>
    Friend WithEvents rbVideo As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' A RibbonSplitButton has its own Click action plus an Items dropdown. Which buttons sit in
    ''' each dropdown is set where the controls are built, not by the order of these fields.
    ''' </summary>
    Friend WithEvents sbTAD As Microsoft.Office.Tools.Ribbon.RibbonSplitButton
    Friend WithEvents rbSetup As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' As with sbTAD, this split button's own Click is separate from the Click of each button in
    ''' its Items.
    ''' </summary>
    Friend WithEvents sbQuickCap As Microsoft.Office.Tools.Ribbon.RibbonSplitButton
    Friend WithEvents rbTabCap As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbEquCap As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbAbout As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' rbTAD and sbTAD are distinct controls; a Handles clause must name the one whose Click it
    ''' wants, since a shared name stem links nothing.
    ''' </summary>
    Friend WithEvents rbTAD As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbRecordRef As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbInsertRef As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents sbRecInsRef As Microsoft.Office.Tools.Ribbon.RibbonSplitButton
    Friend WithEvents rbRecordLoc As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbInsertFootNote As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbEditRefsNoNew As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbDoc As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' Choosing an entry from this dropdown raises Click on that entry's RibbonButton, not on
    ''' sbToggleRecordLoc.
    ''' </summary>
    Friend WithEvents sbToggleRecordLoc As Microsoft.Office.Tools.Ribbon.RibbonSplitButton
    Friend WithEvents rbReturnLoc As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents sbEditRefs As Microsoft.Office.Tools.Ribbon.RibbonSplitButton
    Friend WithEvents rbEditRefsRestore As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents sbCreateTemplate As Microsoft.Office.Tools.Ribbon.RibbonSplitButton
    Friend WithEvents rbOpenTemplate As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbSaveTemplate As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents sbInsertTOC As Microsoft.Office.Tools.Ribbon.RibbonSplitButton
    Friend WithEvents rbLockRange As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbUnlockRange As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbShowRange As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents sbNavSelect As Microsoft.Office.Tools.Ribbon.RibbonSplitButton
    Friend WithEvents rbSelectChapSec As Microsoft.Office.Tools.Ribbon.RibbonButton
    Friend WithEvents rbCopyChapSecDownward As Microsoft.Office.Tools.Ribbon.RibbonButton
    ''' <summary>
    ''' These fields hold Nothing until the controls are built and assigned, so reading a member
    ''' through any of them earlier throws NullReferenceException.
    ''' </summary>
    Friend WithEvents rbCopyChapSecUpward As Microsoft.Office.Tools.Ribbon.RibbonButton
End Class
