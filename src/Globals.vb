' Shared, set-once holders give add-in code one access point to the add-in object and the Word
' application factory, and they build the ribbon collection from that factory on first read.
' Factory must be assigned before Ribbons is first read.
Option Strict On
Option Explicit On


<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "16.0.0.0")> _
Partial Friend NotInheritable Class Globals
    
    Private Shared _factory As Global.Microsoft.Office.Tools.Word.ApplicationFactory

    Private Shared _ThisAddIn As ThisAddIn

    Private Shared _ThisRibbonCollection As ThisRibbonCollection
    
    ''' <summary>
    ''' The private constructor keeps the class from being instantiated, so all access goes through
    ''' its shared members.
    ''' </summary>
    Private Sub New()
    End Sub
    
    Friend Shared Property ThisAddIn() As ThisAddIn
        Get
            Return _ThisAddIn
        End Get
        Set(ByVal value As ThisAddIn)
            ' Assigning a second time throws NotSupportedException, even if the value is the same
            ' object, so the first value is kept.
            If (_ThisAddIn Is Nothing) Then
                _ThisAddIn = value
            Else
                Throw New NotSupportedException()
            End If
        End Set
    End Property
    
    Friend Shared Property Factory() As Global.Microsoft.Office.Tools.Word.ApplicationFactory
        Get
            Return _factory
        End Get
        Set(ByVal value As Global.Microsoft.Office.Tools.Word.ApplicationFactory)
            ' This follows the same set-once rule as ThisAddIn.
            If (_factory Is Nothing) Then
                _factory = value
            Else
                Throw New NotSupportedException()
            End If
        End Set
    End Property
    
    Friend Shared ReadOnly Property Ribbons() As ThisRibbonCollection
        Get
            ' The collection is built once and cached, so later reads return the same instance.
            If (_ThisRibbonCollection Is Nothing) Then
                _ThisRibbonCollection = New ThisRibbonCollection(Globals.Factory.GetRibbonFactory())
            End If
            Return _ThisRibbonCollection
        End Get
    End Property
End Class
