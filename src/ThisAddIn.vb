' Runs a Word add-in that manages three kinds of custom task pane, each built from its own user
' control and found again later by its fixed title. The togle methods are the entry points: each
' stores its on/off flag in Main and removes every pane with its title. When switched on, it then
' builds a new pane for the active window of each open document. The ribbon object handed to
' Office is kept in oRibbon so that setS can pass three Short values on to it. The designer region
' fetches the host Application and creates the pane collection before Startup runs, which resets
' Main's flags and the translation settings.
Imports System.Windows.Forms
Imports Word = Microsoft.Office.Interop.Word
Imports Office = Microsoft.Office.Core
Imports Microsoft.Office.Tools.Word
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Office.Tools
Imports System.ComponentModel

<Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute(0), _
 System.Security.Permissions.PermissionSetAttribute(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Partial Public NotInheritable Class ThisAddIn
    Inherits Microsoft.Office.Tools.AddInBase
    ''' <summary>
    ''' These three controls are replaced by a new instance on every load call, so each field only
    ''' refers to the control of the most recently built pane of its kind.
    ''' </summary>
    Private mySearchPaneCtrl As New SearchControl
    Private myBrowseControl As New BrowseControl
    Private myMultipleTransControl As New MultiTransControl
    ''' <summary>
    ''' This is Nothing until Office calls CreateRibbonExtensibilityObject, so setS needs that call
    ''' to have happened first.
    ''' </summary>
    Public oRibbon As QKRibbon
    Private appli As Word.Document

    Friend WithEvents CustomTaskPanes As Microsoft.Office.Tools.CustomTaskPaneCollection
    Friend WithEvents VstoSmartTags As Microsoft.Office.Tools.SmartTagCollection

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    Friend WithEvents Application As Microsoft.Office.Interop.Word.Application

    ''' <summary>
    ''' Each of these holds only the pane from the latest load call of its kind, and the Add* loops
    ''' overwrite it once per document.
    ''' </summary>
    Private WithEvents mySearchPane As CustomTaskPane
    Private WithEvents myBrowsePane As CustomTaskPane
    Private WithEvents myMultiTranslationPane As CustomTaskPane

    ''' <summary>
    ''' Office calls this to get the ribbon; the same instance is returned and also kept in oRibbon,
    ''' which is how setS reaches the live ribbon.
    ''' </summary>
    Protected Overrides Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
        oRibbon = New QKRibbon
        Return oRibbon
    End Function

    Private Sub Application_NewDocument(ByVal Doc As Word.Document)

    End Sub

    Public Sub RemoveBrowsePanes()
        Dim a As Integer
        Dim ctp As CustomTaskPane

        ' Remove custom task pane
        For a = CustomTaskPanes.Count - 1 To 0 Step -1
            ctp = CustomTaskPanes.Item(a)
            If ctp.Title = "Jelajahi Al-Qur'an" Then CustomTaskPanes.RemoveAt(a)
        Next
    End Sub

    Public Sub RemoveSearchPanes()
        Dim a As Integer
        Dim ctp As CustomTaskPane

        ' Remove custom task pane
        For a = CustomTaskPanes.Count - 1 To 0 Step -1
            ctp = CustomTaskPanes.Item(a)
            If ctp.Title = "Cari dalam Al-Qur'an" Then CustomTaskPanes.RemoveAt(a)
        Next
    End Sub

    Public Sub RemoveMultiplePanes()
        Dim a As Integer
        Dim ctp As CustomTaskPane

        ' Remove custom task pane
        For a = CustomTaskPanes.Count - 1 To 0 Step -1
            ctp = CustomTaskPanes.Item(a)
            If ctp.Title = "Terjemahan Beragam" Then CustomTaskPanes.RemoveAt(a)
        Next
    End Sub

    Public Sub loadSearchPane(doc As Microsoft.Office.Interop.Word.Document)
        mySearchPaneCtrl = New SearchControl()
        mySearchPaneCtrl.Visible = True
        ' The title is the key RemoveSearchPanes matches on, so the two strings must be changed
        ' together.
        mySearchPane = CustomTaskPanes.Add(mySearchPaneCtrl, "Cari dalam Al-Qur'an", doc.ActiveWindow())
        mySearchPane.DockPosition = Office.MsoCTPDockPosition.msoCTPDockPositionRight
    End Sub

    Public Sub loadBrowsePane(doc As Microsoft.Office.Interop.Word.Document)
        myBrowseControl = New BrowseControl()
        myBrowseControl.Visible = True
        ' This title is the key RemoveBrowsePanes matches on. This pane docks on the left, while
        ' the other two dock on the right.
        myBrowsePane = CustomTaskPanes.Add(myBrowseControl, "Jelajahi Al-Qur'an", doc.ActiveWindow())
        myBrowsePane.DockPosition = Office.MsoCTPDockPosition.msoCTPDockPositionLeft
    End Sub

    Public Sub loadMultiplePane(doc As Microsoft.Office.Interop.Word.Document)
        myMultipleTransControl = New MultiTransControl()
        ' initial is run on the new control before it is put in a pane, and before it is made
        ' visible.
        myMultipleTransControl.initial()
        myMultipleTransControl.Visible = True
        ' This title must stay identical to the one RemoveMultiplePanes looks for.
        myMultiTranslationPane = CustomTaskPanes.Add(myMultipleTransControl, "Terjemahan Beragam", doc.ActiveWindow())
        myMultiTranslationPane.DockPosition = Office.MsoCTPDockPosition.msoCTPDockPositionRight
    End Sub

    Private Sub ThisAddIn_Startup() Handles Me.Startup
        ' Main.load runs first, then Main gets the host Application. Globals.ThisAddIn is already
        ' set by Initialize at this point, so it can be read here.
        Main.load()
        Main.applicationObject = Globals.ThisAddIn.Application
        Main.tgBrowse = False
        Main.tgMultiple = False
        Main.tgSearch = False
        ' Both settings are overwritten with this value on every startup, so whatever they held
        ' from a previous session does not carry over.
        My.Settings.DefaulTranslation = "Terjemah Elvitro 2019"
        My.Settings.Translation = "Terjemah Elvitro 2019"
    End Sub

    Private Sub ThisAddIn_Shutdown() Handles Me.Shutdown
    End Sub

    ''' <summary>
    ''' The Add* methods give each open document its pane and show it, since a new pane stays
    ''' hidden until Visible is set.
    ''' </summary>
    Private Sub AddAllBrowsePanes()
        ' With no open documents the loop adds nothing, and the pane field keeps its old value.
        ' With three documents, three panes are built and the field ends up holding the third one.
        For Each doc As Word.Document In Application.Documents
            loadBrowsePane(doc)
            myBrowsePane.Visible = True
        Next
    End Sub

    Private Sub AddAllSearchPanes()
        For Each doc As Word.Document In Application.Documents
            loadSearchPane(doc)
            mySearchPane.Visible = True
        Next
    End Sub

    Private Sub AddAllMultiplePanes()
        For Each doc As Word.Document In Application.Documents
            loadMultiplePane(doc)
            myMultiTranslationPane.Visible = True
        Next
    End Sub

    Public Sub togleBrowse(b As Boolean)
        ' The remove step comes before the add step so that switching on twice does not stack a
        ' second pane in each window; every pane is rebuilt from a new control.
        If b = True Then

            ' The flag is set before the panes are rebuilt and set again after the If, so
            ' Main.tgBrowse equals b on either branch.
            Main.tgBrowse = b
            RemoveBrowsePanes()

            AddAllBrowsePanes()
        Else
            RemoveBrowsePanes()
        End If

        Main.tgBrowse = b

    End Sub

    Public Sub togleSearch(b As Boolean)
        ' This follows the same order as togleBrowse: set the flag, clear every search pane, then
        ' add one per open document.
        If b = True Then
            Main.tgSearch = b
            RemoveSearchPanes()

            AddAllSearchPanes()
        Else
            RemoveSearchPanes()
        End If

        Main.tgSearch = b
    End Sub


    Public Sub togleMultiple(b As Boolean)
        ' This follows the same sequence as togleBrowse, applied to the multiple-translation panes
        ' and Main.tgMultiple.
        If b = True Then
            Main.tgMultiple = b
            RemoveMultiplePanes()

            AddAllMultiplePanes()
        Else
            RemoveMultiplePanes()
        End If

        Main.tgMultiple = b
    End Sub

    ''' <summary>
    ''' Returns the pane from the latest loadSearchPane call. It is Nothing before the first call,
    ''' and RemoveSearchPanes does not clear it.
    ''' </summary>
    Public ReadOnly Property SearchPane() As CustomTaskPane
        Get
            Return mySearchPane
        End Get
    End Property

    ''' <summary>
    ''' This works like SearchPane, but returns the pane from the latest loadBrowsePane call.
    ''' </summary>
    Public ReadOnly Property BrowsePane() As CustomTaskPane
        Get
            Return myBrowsePane
        End Get
    End Property

    ''' <summary>
    ''' This works like SearchPane, but returns the pane from the latest loadMultiplePane call.
    ''' </summary>
    Public ReadOnly Property MultiTranslationPane() As CustomTaskPane
        Get
            Return myMultiTranslationPane
        End Get
    End Property

    ''' <summary>
    ''' The three values are forwarded unchanged to the ribbon's setSurahdanAyat. This fails if
    ''' oRibbon is still Nothing.
    ''' </summary>
    Public Sub setS(i As Short, j As Short, k As Short)
        oRibbon.setSurahdanAyat(i, j, k)
    End Sub


#Region "Kode yang dihasilkan oleh VSTO Designer"

    ''' <summary>
    ''' Metode yang diperlukan untuk Dukungan Designer - jangan diubah
    ''' menggunakan editor kode.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Sub New(ByVal factory As Microsoft.Office.Tools.Word.ApplicationFactory, ByVal serviceProvider As System.IServiceProvider)
        ' The factory is stored in Globals so that InitializeControls can later create the task
        ' pane and smart tag collections through it.
        MyBase.New(factory, serviceProvider, "AddIn", "ThisAddIn")
        Globals.Factory = factory
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub Initialize()
        MyBase.Initialize()
        ' The host Application is fetched and Globals.ThisAddIn is set before the collections are
        ' created and before FinishInitialization raises Startup. Startup code therefore sees
        ' both.
        Me.Application = Me.GetHostItem(Of Global.Microsoft.Office.Interop.Word.Application)(GetType(Global.Microsoft.Office.Interop.Word.Application), "Application")
        Globals.ThisAddIn = Me
        System.Windows.Forms.Application.EnableVisualStyles()
        Me.InitializeCachedData()
        Me.InitializeControls()
        Me.InitializeComponents()
        Me.InitializeData()
        ' Rnd returns a Single in [0, 1), so Tag becomes a number below 10 followed by T. For
        ' example, 0.352 gives 3.52 followed by T.
        MyBase.Tag = Rnd() * 10 & "T"
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub FinishInitialization()
        ' OnStartup raises the Startup event, which ThisAddIn_Startup handles. This is the point
        ' where the add-in's own startup code runs.
        Me.OnStartup()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub InitializeDataBindings()
        ' Binding is bracketed by BeginInit and EndInit calls on the add-in and both collections;
        ' EndInitialization closes them in reverse order.
        Me.BeginInitialization()
        Me.BindToData()
        Me.EndInitialization()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeCachedData()
        ' Cached data is filled only when a DataHost exists and its cache is already initialized;
        ' otherwise nothing happens.
        If (Not (Me.DataHost) Is Nothing) AndAlso Me.DataHost.IsCacheInitialized Then
            Me.DataHost.FillCachedData(Me)
        End If
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeData()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BindToData()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StartCaching(ByVal MemberName As String)
        ' StartCaching, StopCaching, IsCached and NeedsFill all pass the call on to DataHost with
        ' this add-in as the owner.
        Me.DataHost.StartCaching(Me, MemberName)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Sub StopCaching(ByVal MemberName As String)
        Me.DataHost.StopCaching(Me, MemberName)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function IsCached(ByVal MemberName As String) As Boolean
        Return Me.DataHost.IsCached(Me, MemberName)
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub BeginInitialization()
        Me.BeginInit()
        Me.CustomTaskPanes.BeginInit()
        Me.VstoSmartTags.BeginInit()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub EndInitialization()
        Me.VstoSmartTags.EndInit()
        Me.CustomTaskPanes.EndInit()
        Me.EndInit()
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeControls()
        ' The pane collection is created here, during Initialize, which is before Startup. Any
        ' loadPane or Remove call made earlier than this would find CustomTaskPanes still Nothing.
        Me.CustomTaskPanes = CType(Globals.Factory.CreateCustomTaskPaneCollection(Nothing, Nothing, "CustomTaskPanes", "CustomTaskPanes", Me), Global.Microsoft.Office.Tools.CustomTaskPaneCollection)
        Me.VstoSmartTags = CType(Globals.Factory.CreateSmartTagCollection(Nothing, Nothing, "VstoSmartTags", "VstoSmartTags", Me), Global.Microsoft.Office.Tools.SmartTagCollection)
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Private Sub InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Function NeedsFill(ByVal MemberName As String) As Boolean
        Return Me.DataHost.NeedsFill(Me, MemberName)
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Protected Overrides Sub OnShutdown()
        ' Both collections are disposed before the base shutdown runs; no pane operation is valid
        ' after this point.
        Me.VstoSmartTags.Dispose()
        Me.CustomTaskPanes.Dispose()
        MyBase.OnShutdown()
    End Sub
#End Region
End Class

<System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")> _
Friend NotInheritable Class ThisRibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Sub New(ByVal factory As Microsoft.Office.Tools.Ribbon.RibbonFactory)
        ' The ribbon factory is passed straight to the base collection.
        MyBase.New(factory)
    End Sub


End Class
