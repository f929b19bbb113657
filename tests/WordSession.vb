Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The one Word of the test run, loaded by Word's stand-in on one UI thread: the add-in loads once a
''' process, and WinForms wants its controls used on the thread that made them. Settings go to a
''' folder of the run's own, so that none of the user's change.
''' </summary>
Public Module WordSession
    Private gate As Form
    Public ReadOnly Property Host As WordHost
    Public ReadOnly Property Startup As String
    Public ReadOnly Property Scratch As String

    Sub New()
        _Scratch = Path.Combine(Path.GetTempPath(), "quran-elvitro-tests-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", _Scratch)
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Directory.Delete(_Scratch, True)
        ' The UI thread touches none of this module's members until its constructor ends: it
        ' would wait on the constructor, which waits on it.
        Dim ready As New ManualResetEvent(False)
        Dim failure As Exception = Nothing
        Dim form As Form = Nothing, word As WordHost = Nothing, shown As String = Nothing
        Dim ui As New Thread(
            Sub()
                Try
                    form = New Form()
                    Dim handle = form.Handle
                    word = New WordHost()
                    shown = word.Load(GetType(ThisAddIn).Assembly)
                    word.Application.ActiveDocument.ActiveWindow.Form.Show()
                Catch ex As Exception
                    failure = ex
                End Try
                ready.Set()
                Application.Run()
            End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ready.WaitOne()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        gate = form
        _Host = word
        _Startup = shown
    End Sub

    ''' <summary>Runs a test's steps on the UI thread, as Word runs the add-in.</summary>
    Public Sub OnUi(steps As Action)
        Dim failure As Exception = Nothing
        gate.Invoke(Sub()
                        Try
                            steps()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>A command typed to Word's stand-in (on the UI thread).</summary>
    Public Function Ribbon(command As String) As String
        Return Host.Execute(command)
    End Function

    ''' <summary>Sets a toggleButton or checkBox to the state wanted, clicking it when it differs.</summary>
    Public Sub SetPressed(id As String, pressed As Boolean)
        If Ribbon("show " & id).Contains(", pressed") <> pressed Then Ribbon(id)
    End Sub

    ''' <summary>Lets the message loop run, so that timers tick and events arrive.</summary>
    Public Sub Pump(Optional milliseconds As Integer = 300)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>When a dialog of type T opens, runs use on it and closes it, as a person would.</summary>
    Public Sub WhenShown(Of T As Form)(use As Action(Of T))
        Dim watch As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler watch.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If dialog Is Nothing OrElse Not dialog.Visible Then Return
                                   watch.Stop()
                                   Try
                                       use(dialog)
                                   Finally
                                       dialog.Close()
                                   End Try
                               End Sub
        watch.Start()
    End Sub

    ''' <summary>The add-in's own settings.</summary>
    Friend Function Settings() As Global.QuranElvitroSimple.MySettings
        Return Global.QuranElvitroSimple.My.Settings
    End Function

    Public Function Document() As Microsoft.Office.Interop.Word.Document
        Return Host.Application.ActiveDocument
    End Function

    ''' <summary>Empties the document, so that a test reads only what it inserted.</summary>
    Public Sub NewText()
        Document().Runs.Clear()
    End Sub
End Module
