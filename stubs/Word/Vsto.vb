' Stand-in for the VSTO runtime that Word hands an add-in: the members the add-in's files call,
' doing the plain work (ribbon controls hold their state and raise their events). Not the real runtime.
Imports System.ComponentModel
Imports System.Reflection

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime
    <AttributeUsage(AttributeTargets.Class)>
    Public Class StartupObjectAttribute
        Inherits Attribute
        Public Sub New(ByVal index As Integer)
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Core
    Public Enum RibbonControlSize
        RibbonControlSizeRegular = 0
        RibbonControlSizeLarge = 1
    End Enum
    ''' <summary>
    ''' Only two members are defined in this stub, unlike Office's MsoTriState, which also has
    ''' msoCTrue, msoTriStateMixed and msoTriStateToggle.
    ''' </summary>
    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
    End Enum
End Namespace

Namespace Microsoft.Office.Tools
    ''' <summary>Cached document data; this host keeps none, so an add-in's DataHost is Nothing.</summary>
    Public Interface ICachedDataHost
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(ByVal hostItem As Object)
        Sub StartCaching(ByVal hostItem As Object, ByVal memberName As String)
        Sub StopCaching(ByVal hostItem As Object, ByVal memberName As String)
        Function IsCached(ByVal hostItem As Object, ByVal memberName As String) As Boolean
        Function NeedsFill(ByVal hostItem As Object, ByVal memberName As String) As Boolean
    End Interface

    Public MustInherit Class AddInBase
        Private ReadOnly services As IServiceProvider
        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Protected Sub New(ByVal factory As Object, ByVal serviceProvider As IServiceProvider, ByVal primaryCookie As String, ByVal identifier As String)
            services = serviceProvider
        End Sub

        Protected ReadOnly Property DataHost As ICachedDataHost
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' The cookie is ignored in this stub, and the item is looked up in the service provider by
        ''' type alone; the VSTO runtime resolves a host item from both its type and its cookie.
        ''' </summary>
        Protected Function GetHostItem(Of T)(ByVal type As Type, ByVal cookie As String) As T
            Return CType(services.GetService(type), T)
        End Function

        Protected Overridable Sub Initialize()
        End Sub
        Protected Overridable Sub InitializeDataBindings()
        End Sub
        Protected Overridable Sub FinishInitialization()
        End Sub
        Protected Sub BeginInit()
        End Sub
        Protected Sub EndInit()
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Every non-abstract ribbon class of the add-in, each made once.</summary>
        Protected Overridable Function CreateRibbonObjects() As Ribbon.RibbonBase()
            Return (From t In Me.GetType().Assembly.GetTypes()
                    Where GetType(Ribbon.RibbonBase).IsAssignableFrom(t) AndAlso Not t.IsAbstract
                    Select CType(Activator.CreateInstance(t), Ribbon.RibbonBase)).ToArray()
        End Function

        ''' <summary>What the host does when it loads the add-in: ribbons, then start-up.</summary>
        Friend Function Start() As Ribbon.RibbonBase()
            Dim ribbons = CreateRibbonObjects()
            Initialize()
            InitializeDataBindings()
            FinishInitialization()
            Return ribbons
        End Function

        Friend Sub [Stop]()
            OnShutdown()
        End Sub
    End Class

    Public Class CustomTaskPaneCollection
        Implements IDisposable
        Public Sub BeginInit()
        End Sub
        Public Sub EndInit()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SmartTagCollection
        Inherits CustomTaskPaneCollection
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Word
    Public Class ApplicationFactory
        Private ReadOnly ribbonFactory As New Ribbon.RibbonFactory
        Public Function GetRibbonFactory() As Ribbon.RibbonFactory
            Return ribbonFactory
        End Function
        ''' <summary>
        ''' Whatever the arguments, this stub returns an empty collection that has no way to add
        ''' panes, unlike the VSTO CustomTaskPaneCollection, which can add and hold custom task
        ''' panes.
        ''' </summary>
        Public Function CreateCustomTaskPaneCollection(ByVal serviceProvider As Object, ByVal hostItemProvider As Object, ByVal primaryCookie As String, ByVal identifier As String, ByVal owner As Object) As CustomTaskPaneCollection
            Return New CustomTaskPaneCollection
        End Function
        Public Function CreateSmartTagCollection(ByVal serviceProvider As Object, ByVal hostItemProvider As Object, ByVal primaryCookie As String, ByVal identifier As String, ByVal owner As Object) As SmartTagCollection
            Return New SmartTagCollection
        End Function
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Ribbon
    Public Enum RibbonButtonType
        RegularButton = 0
        ToggleButton = 1
    End Enum
    Public Enum RibbonControlIdType
        Custom = 0
        Office = 1
    End Enum

    Public Class RibbonControlId
        Public Property ControlIdType As RibbonControlIdType
    End Class

    Public Class RibbonControlEventArgs
        Inherits EventArgs
        Public ReadOnly Property Control As RibbonControl
        Public Sub New(ByVal control As RibbonControl)
            Me.Control = control
        End Sub
    End Class

    Public Class RibbonUIEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>What every ribbon element holds; Office shows these as they are when a menu opens.</summary>
    Public Class RibbonControl
        Implements IDisposable
        Public Property Name As String
        Public Property Label As String
        Public Property Tag As Object
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property ScreenTip As String
        Public Property SuperTip As String
        Public Property Image As System.Drawing.Image
        Public Property ShowImage As Boolean
        Public Property ControlSize As Microsoft.Office.Core.RibbonControlSize
        Public ReadOnly Property Items As New List(Of RibbonControl)
        Public Sub SuspendLayout()
        End Sub
        Public Sub ResumeLayout(ByVal performLayout As Boolean)
        End Sub
        Public Sub PerformLayout()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class RibbonTab
        Inherits RibbonControl
        Public ReadOnly Property Groups As New List(Of RibbonGroup)
        Public ReadOnly Property ControlId As New RibbonControlId
    End Class

    Public Class RibbonGroup
        Inherits RibbonControl
        Public Property DialogLauncher As RibbonDialogLauncher
        Public Event DialogLauncherClick As EventHandler(Of RibbonControlEventArgs)
        Public Sub PerformDialogLauncherClick()
            RaiseEvent DialogLauncherClick(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonButton
        Inherits RibbonControl
        Public Property Checked As Boolean
        Public Property ButtonType As RibbonButtonType
        Public Event Click As EventHandler(Of RibbonControlEventArgs)
        ''' <summary>A click as Office makes it: a toggle button flips Checked first.</summary>
        Public Sub PerformClick()
            If ButtonType = RibbonButtonType.ToggleButton Then Checked = Not Checked
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonSplitButton
        Inherits RibbonButton
    End Class

    Public Class RibbonMenu
        Inherits RibbonControl
        Public Property Dynamic As Boolean
        Public Event ItemsLoading As EventHandler(Of RibbonControlEventArgs)
        Public Sub PerformItemsLoading()
            If Dynamic Then RaiseEvent ItemsLoading(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonGallery
        Inherits RibbonControl
        Public Property SelectedItemIndex As Integer = -1
        Public Event Click As EventHandler(Of RibbonControlEventArgs)
        Public Sub PerformClick(ByVal index As Integer)
            SelectedItemIndex = index
            RaiseEvent Click(Me, New RibbonControlEventArgs(Me))
        End Sub
    End Class

    Public Class RibbonDropDownItem
        Inherits RibbonControl
    End Class
    Public Class RibbonSeparator
        Inherits RibbonControl
    End Class
    Public Class RibbonDialogLauncher
        Inherits RibbonControl
    End Class

    Public Class RibbonFactory
        Friend ReadOnly Ribbons As New List(Of RibbonBase)
        Public Function CreateRibbonTab() As RibbonTab
            Return New RibbonTab
        End Function
        Public Function CreateRibbonGroup() As RibbonGroup
            Return New RibbonGroup
        End Function
        Public Function CreateRibbonButton() As RibbonButton
            Return New RibbonButton
        End Function
        Public Function CreateRibbonSplitButton() As RibbonSplitButton
            Return New RibbonSplitButton
        End Function
        Public Function CreateRibbonMenu() As RibbonMenu
            Return New RibbonMenu
        End Function
        Public Function CreateRibbonGallery() As RibbonGallery
            Return New RibbonGallery
        End Function
        Public Function CreateRibbonDropDownItem() As RibbonDropDownItem
            Return New RibbonDropDownItem
        End Function
        Public Function CreateRibbonSeparator() As RibbonSeparator
            Return New RibbonSeparator
        End Function
        Public Function CreateRibbonDialogLauncher() As RibbonDialogLauncher
            Return New RibbonDialogLauncher
        End Function
    End Class

    Public Class RibbonBase
        Inherits Component
        Public ReadOnly Property Factory As RibbonFactory
        Public Property Name As String
        Public Property RibbonType As String
        Public ReadOnly Property Tabs As New List(Of RibbonTab)
        Public Event Load As EventHandler(Of RibbonUIEventArgs)

        Public Sub New(ByVal factory As RibbonFactory)
            Me.Factory = factory
            factory.Ribbons.Add(Me)
        End Sub

        Friend Sub RaiseLoad()
            RaiseEvent Load(Me, New RibbonUIEventArgs)
        End Sub
    End Class

    Public Class RibbonCollectionBase
        Private ReadOnly factory As RibbonFactory
        Public Sub New(ByVal factory As RibbonFactory)
            Me.factory = factory
        End Sub
        Protected Function GetRibbon(Of T As RibbonBase)() As T
            Return factory.Ribbons.OfType(Of T)().FirstOrDefault()
        End Function
    End Class
End Namespace
