' Stand-in for the VSTO runtime (Microsoft.Office.Tools and its Word and Ribbon parts): the add-in's
' base class, its task panes docked in Word's window, and the factory that Word hands the add-in.
Imports System.Collections.Generic
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Tools

    ''' <summary>Cached data of a document; an add-in has none here, so DataHost is Nothing.</summary>
    Public Interface IDataHost
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(host As Object)
        Sub StartCaching(host As Object, memberName As String)
        Sub StopCaching(host As Object, memberName As String)
        Function IsCached(host As Object, memberName As String) As Boolean
        Function NeedsFill(host As Object, memberName As String) As Boolean
    End Interface

    Public MustInherit Class AddInBase
        Private ReadOnly factory As Word.ApplicationFactory
        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler
        Public Property Tag As Object

        Protected Sub New(factory As Word.ApplicationFactory, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String)
            Me.factory = factory
        End Sub

        Protected ReadOnly Property DataHost As IDataHost

        Protected Overridable Function CreateRibbonExtensibilityObject() As IRibbonExtensibility
            Return Nothing
        End Function

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings()
        End Sub

        Protected Overridable Sub FinishInitialization()
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        Protected Function GetHostItem(Of T)(type As Type, name As String) As T
            Return CType(CObj(factory.Application), T)
        End Function

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        ''' <summary>VSTO's loading order: Initialize, the ribbon object, FinishInitialization (Startup).</summary>
        Friend Function Load() As IRibbonExtensibility
            Initialize()
            InitializeDataBindings()
            Dim ribbon = CreateRibbonExtensibilityObject()
            FinishInitialization()
            Return ribbon
        End Function

        Friend Sub Unload()
            OnShutdown()
        End Sub
    End Class

    Public Class CustomTaskPane
        Implements IDisposable
        Private ReadOnly frame As New Panel With {.Width = 400}
        Private dock As MsoCTPDockPosition = MsoCTPDockPosition.msoCTPDockPositionRight
        Private shown As Boolean
        Public ReadOnly Property Title As String
        Public ReadOnly Property Control As UserControl
        Public ReadOnly Property Window As Global.Microsoft.Office.Interop.Word.Window

        Friend Sub New(control As UserControl, title As String, window As Global.Microsoft.Office.Interop.Word.Window)
            Me.Title = title
            Me.Control = control
            Me.Window = window
            control.Dock = DockStyle.Fill
            frame.Controls.Add(control)
            frame.Controls.Add(New Label With {.Text = title, .Dock = DockStyle.Top, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)})
            frame.Dock = DockStyle.Right
        End Sub

        Public Property DockPosition As MsoCTPDockPosition
            Get
                Return dock
            End Get
            Set(value As MsoCTPDockPosition)
                dock = value
                ' Only Left docks the pane on the left in this stub; Top, Bottom and Floating all
                ' fall back to the right edge, unlike VSTO, where a pane can dock at the top or
                ' bottom of the window or float.
                frame.Dock = If(value = MsoCTPDockPosition.msoCTPDockPositionLeft, DockStyle.Left, DockStyle.Right)
            End Set
        End Property

        ''' <summary>A pane is hidden until Visible is set, as in VSTO.</summary>
        Public Property Visible As Boolean
            Get
                Return shown
            End Get
            Set(value As Boolean)
                shown = value
                If value Then Window.Form.Controls.Add(frame) Else Window.Form.Controls.Remove(frame)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return frame.Width
            End Get
            Set(value As Integer)
                ' This stub sets the width whatever the dock position, unlike VSTO, which throws
                ' when Width is set on a pane docked at the top or bottom.
                frame.Width = value
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return frame.Height
            End Get
            Set(value As Integer)
                ' This stub sets the height whatever the dock position, unlike VSTO, which throws
                ' when Height is set on a pane docked on the left or right.
                frame.Height = value
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Visible = False
            frame.Dispose()
        End Sub
    End Class

    Public Class CustomTaskPaneCollection
        Implements IDisposable
        Private ReadOnly panes As New List(Of CustomTaskPane)

        Public Function Add(control As UserControl, title As String, window As Object) As CustomTaskPane
            Dim pane As New CustomTaskPane(control, title, CType(window, Global.Microsoft.Office.Interop.Word.Window))
            panes.Add(pane)
            Return pane
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return panes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As CustomTaskPane
            Get
                Return panes(index)
            End Get
        End Property

        Public Sub RemoveAt(index As Integer)
            panes(index).Dispose()
            panes.RemoveAt(index)
        End Sub

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            While panes.Count > 0
                RemoveAt(0)
            End While
        End Sub
    End Class

    Public Class SmartTagCollection
        Implements IDisposable

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Word

    ''' <summary>What Word hands the add-in: its application and the makers of its collections.</summary>
    Public Class ApplicationFactory
        Friend ReadOnly Application As Global.Microsoft.Office.Interop.Word.Application

        Friend Sub New(app As Global.Microsoft.Office.Interop.Word.Application)
            Application = app
        End Sub

        Public Function CreateCustomTaskPaneCollection(serviceProvider As Object, hostContext As Object, primaryCookie As String, identifier As String, container As Object) As CustomTaskPaneCollection
            Return New CustomTaskPaneCollection()
        End Function

        Public Function CreateSmartTagCollection(serviceProvider As Object, hostContext As Object, primaryCookie As String, identifier As String, container As Object) As SmartTagCollection
            Return New SmartTagCollection()
        End Function

        Public Function GetRibbonFactory() As Ribbon.RibbonFactory
            Return New Ribbon.RibbonFactory()
        End Function
    End Class

End Namespace

Namespace Microsoft.Office.Tools.Ribbon

    Public Class RibbonFactory
    End Class

    Public MustInherit Class RibbonCollectionBase
        Protected Sub New(factory As RibbonFactory)
        End Sub
    End Class

End Namespace

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime

    ''' <summary>Marks the add-in's entry class, which Word's stand-in looks for.</summary>
    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute

        Public Sub New(index As Integer)
        End Sub
    End Class

End Namespace
