' Declares the ribbon of an Office add-in, built through the host's ribbon factory, with its tabs,
' groups, menus, gallery and separators held as event-bound fields. Construction sets the thread's
' UI culture to English or Chinese from the enVersion flag, and only then lets the designer build
' the controls, so their localized text follows that choice. The container-taking constructor
' chains to the parameterless one and then registers the ribbon with the container. Dispose
' releases the component container before disposing the base ribbon.
Imports Microsoft.Office.Tools.Ribbon
Imports ThesesAssistDrawer
Imports System.Globalization
Imports System.Threading


Partial Public Class Ribbon1

    Inherits RibbonBase

#Region "Fields"

    ''' <summary>
    ''' Holds designer-created components. Dispose releases it only when disposing is true and the
    ''' container is not Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Private addinStarted As Boolean

    Private bHeadingLvlNBatSelNum As Boolean

    Private mf As ThesesAssistDrawer.MainForm


    '自动编号样式
    Private tblSwitchType1 As ThesesAssistDrawer.TAD.AutoRngSwitchType
    Private tblSwitchType2 As ThesesAssistDrawer.TAD.AutoRngSwitchType
    Private tblSwitchType3 As ThesesAssistDrawer.TAD.AutoRngSwitchType

    '中英文版

#End Region


#Region "constructors"
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first, so the culture is set and the controls are
        ' built before the ribbon is added to any container.
        MyClass.New()

        '
        'Windows.Forms 类撰写设计器支持所必需的
        '
        If (Not container Is Nothing) Then
            ' Once the ribbon is added to a non-Nothing container, the container can dispose the
            ' ribbon along with its other components.
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The base ribbon is created through the add-in's global ribbon factory, so that factory
        ' must be ready before any ribbon is constructed.
        MyBase.New(Globals.Factory.GetRibbonFactory())

        ' The culture is set on the current thread before InitializeComponent runs, because
        ' resource lookups during control setup use CurrentUICulture. If it were set afterwards,
        ' the labels would keep the previous language.
        If enVersion Then
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
        Else
            Thread.CurrentThread.CurrentUICulture = New CultureInfo("zh-CN")
        End If

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class is disposed even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

#Region " 组件设计器生成的代码 "


    ''' <summary>
    ''' These controls are declared WithEvents so that handler methods can bind to their events
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents Tab1 As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents Group1 As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents TAD As Microsoft.Office.Tools.Ribbon.RibbonTab
    Friend WithEvents grpTAD As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents grpMainFuncs As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents Separator3 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
    Friend WithEvents Separator1 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
    Friend WithEvents gryDrawerMat As Microsoft.Office.Tools.Ribbon.RibbonGallery
    Friend WithEvents Separator2 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
    Friend WithEvents mnuHelp As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents grpTemplate As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents grpChapSec As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents mnuChapNumStyle As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuConsec As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuRefFormat As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuRefFormatSimple As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuRefFormatComplex As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuRefTypeLbls As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuMediaTypeLbl As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuMultiFigLayout As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents Separator7 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
    Friend WithEvents mnuFieldsAction As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuFieldsInsert As Microsoft.Office.Tools.Ribbon.RibbonMenu

    Friend WithEvents Separator8 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
    Friend WithEvents grpBmManagement As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents mnuPageOrientation As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuBmManagement As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents Separator9 As Microsoft.Office.Tools.Ribbon.RibbonSeparator
    Friend WithEvents grpFormat As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents mnuFormat As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents mnuStyle As Microsoft.Office.Tools.Ribbon.RibbonMenu
    Friend WithEvents grpMinorFuncs As Microsoft.Office.Tools.Ribbon.RibbonGroup
    Friend WithEvents mnuTopBotLines As Microsoft.Office.Tools.Ribbon.RibbonMenu

#End Region

End Class
