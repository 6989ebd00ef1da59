' Holds shared, process-wide references for the add-in: the add-in instance, the Word application
' factory and a ribbon collection built on first use. The ThisAddIn and Factory setters are
' write-once, so a second assignment while a value is held throws NotSupportedException. Ribbons
' builds its collection from the factory's ribbon factory, so Factory must be set before Ribbons
' is first read, or the call on a Nothing _factory fails.
Option Strict On
Option Explicit On


Imports System
Imports System.Diagnostics
Imports System.Windows.Forms
Imports Microsoft.Office
Imports Microsoft.Office.Tools.Word
Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Word = Microsoft.Office.Interop.Word

<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "10.0.0.0")> _
Friend NotInheritable Class Globals
    
    Private Shared _ThisAddIn As WordAddIn_TAD.ThisAddIn
    
    Private Shared _factory As Microsoft.Office.Tools.Word.ApplicationFactory
    
    Private Shared _ThisRibbonCollection As WordAddIn_TAD.ThisRibbonCollection
    
    ''' <summary>
    ''' The private constructor stops instances from being created, since every member is shared.
    ''' </summary>
    Private Sub New()
        MyBase.New
    End Sub
    
    Friend Shared Property ThisAddIn() As WordAddIn_TAD.ThisAddIn
        Get
            Return Globals._ThisAddIn
        End Get
        Set(ByVal value As WordAddIn_TAD.ThisAddIn)
            ' Assigning Nothing while the field is empty leaves it empty, so a later non-Nothing
            ' value is still accepted.
            If (Globals._ThisAddIn Is Nothing) Then
                Globals._ThisAddIn = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property
    
    Friend Shared Property Factory() As Microsoft.Office.Tools.Word.ApplicationFactory
        Get
            Return Globals._factory
        End Get
        Set(ByVal value As Microsoft.Office.Tools.Word.ApplicationFactory)
            If (Globals._factory Is Nothing) Then
                Globals._factory = value
            Else
                Throw New System.NotSupportedException()
            End If
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "10.0.0.0")> _
    Friend Shared ReadOnly Property Ribbons() As WordAddIn_TAD.ThisRibbonCollection
        Get
            ' The collection is built once and cached, and later reads return the same instance.
            If (Globals._ThisRibbonCollection Is Nothing) Then
                Globals._ThisRibbonCollection = New WordAddIn_TAD.ThisRibbonCollection(Globals._factory.GetRibbonFactory)
            End If
            Return Globals._ThisRibbonCollection
        End Get
    End Property
End Class
