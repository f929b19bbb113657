' Word's stand-in: the host program. It opens Word's window with one document, loads the add-in
' as VSTO does, shows the ribbon from the add-in's customUI through its callbacks, and takes one
' command a line on standard input, as a person uses the ribbon. Word and Office are not rebuilt.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Xml.Linq
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools

Public Class WordHost
    Implements IRibbonUI

    ''' <summary>A ribbon control and what Office shows of it, read again after InvalidateControl.</summary>
    Private Class RibbonControl
        Implements IRibbonControl
        Public Property Id As String Implements IRibbonControl.Id
        Public Element As XElement
        Public Current As Boolean
        Public Text As String
        Public Enabled, Pressed As Boolean
        Public Items As New List(Of String)
        Public Image As Image
    End Class

    Public ReadOnly Property Application As New Global.Microsoft.Office.Interop.Word.Application()
    Public ReadOnly Property AddIn As AddInBase
    Public ReadOnly Property Ribbon As IRibbonExtensibility
    Private ReadOnly controls As New Dictionary(Of String, RibbonControl)
    Private output As StringWriter

    Public Sub New()
        Application.Documents.Add(New Global.Microsoft.Office.Interop.Word.Document())
    End Sub

    Public Shared Sub Main(args As String())
        If args.Length = 0 Then
            Console.WriteLine("usage: WordStandIn.exe PATH-OF-THE-ADD-IN.dll")
            Return
        End If
        Dim host As New WordHost()
        Dim form = host.Application.ActiveDocument.ActiveWindow.Form
        Console.Write(host.Load(Assembly.LoadFrom(args(0))))
        Dim reader As New Threading.Thread(
            Sub()
                Dim line As String
                Do
                    line = If(Console.ReadLine(), "quit")
                    Dim command = line
                    form.Invoke(Sub() Console.Write(host.Execute(command)))
                Loop Until line.Trim() = "quit"
            End Sub) With {.IsBackground = True}
        AddHandler form.Shown, Sub() reader.Start()
        AddHandler form.FormClosed, Sub() host.Close()
        System.Windows.Forms.Application.Run(form)
    End Sub

    ''' <summary>Loads the add-in in VSTO's order, then calls the customUI's onLoad; gives the ribbon as shown.</summary>
    Public Function Load(addInAssembly As Assembly) As String
        Dim entry = addInAssembly.GetTypes().First(Function(t) t.IsDefined(GetType(Global.Microsoft.VisualStudio.Tools.Applications.Runtime.StartupObjectAttribute), False))
        _AddIn = CType(Activator.CreateInstance(entry, New Word.ApplicationFactory(Application), Nothing), AddInBase)
        _Ribbon = AddIn.Load()
        Dim ui = XDocument.Parse(Ribbon.GetCustomUI("Microsoft.Word.Document"))
        For Each el In ui.Descendants().Where(Function(e) e.Attribute("id") IsNot Nothing)
            controls(el.Attribute("id").Value) = New RibbonControl With {.Id = el.Attribute("id").Value, .Element = el}
        Next
        output = New StringWriter()
        Callback(ui.Root, "onLoad", Me)
        For Each c In controls.Values.Where(Function(x) x.Element.Name.LocalName <> "tab" AndAlso x.Element.Name.LocalName <> "group")
            output.WriteLine(Describe(c, False))
        Next
        Return output.ToString()
    End Function

    ''' <summary>Closes Word: the add-in's shutdown runs once.</summary>
    Public Sub Close()
        If AddIn Is Nothing Then Return
        AddIn.Unload()
        _AddIn = Nothing
        Dim panes = Application.ActiveDocument.ActiveWindow.Form.Controls.OfType(Of Panel)().Count()
        Console.WriteLine("Word closed, " & panes & " task pane(s) left in its window")
        If Application.ActiveDocument.ActiveWindow.Form.Visible Then Application.ActiveDocument.ActiveWindow.Form.Close()
    End Sub

    ''' <summary>
    ''' One command: "ID" clicks a control, "ID TEXT" types or picks TEXT in a comboBox or editBox,
    ''' "show ID" prints what the ribbon shows of it, "doc" prints the document, "quit" closes Word.
    ''' </summary>
    Public Function Execute(line As String) As String
        output = New StringWriter()
        line = line.Trim()
        Dim space = line.IndexOf(" "c)
        Dim word = If(space < 0, line, line.Substring(0, space))
        Dim rest = If(space < 0, "", line.Substring(space + 1).Trim())
        If word = "" Then
        ElseIf word = "quit" Then
            Close()
        ElseIf word = "doc" Then
            For Each r In Application.ActiveDocument.Runs
                output.WriteLine(r.ToString())
            Next
        ElseIf Not controls.ContainsKey(If(word = "show", rest, word)) Then
            output.WriteLine("No control '" & If(word = "show", rest, word) & "' on the ribbon")
        ElseIf word = "show" Then
            output.WriteLine(Describe(State(controls(rest)), True))
        ElseIf rest = "" Then
            Click(State(controls(word)))
        Else
            TypeIn(State(controls(word)), rest)
        End If
        Dim said = output.ToString()
        Application.ActiveDocument.ActiveWindow.Status.Text = line & Environment.NewLine & said
        Return said
    End Function

    Private Sub Click(c As RibbonControl)
        If Not c.Enabled Then
            output.WriteLine(c.Id & " is disabled")
            Return
        End If
        Select Case c.Element.Name.LocalName
            Case "toggleButton", "checkBox"
                c.Pressed = Not c.Pressed
                Callback(c.Element, "onAction", c, c.Pressed)
            Case "button"
                Callback(c.Element, "onAction", c)
                ' Windows enables Word again when the add-in disposes its dialog; Mono leaves Word's
                ' window disabled, so it is enabled here once no dialog is left open.
                If Not System.Windows.Forms.Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal) Then Application.ActiveDocument.ActiveWindow.Form.Enabled = True
            Case Else
                output.WriteLine(c.Id & " takes a text: " & c.Id & " TEXT")
        End Select
    End Sub

    Private Sub TypeIn(c As RibbonControl, text As String)
        If Not c.Enabled Then
            output.WriteLine(c.Id & " is disabled")
        ElseIf c.Element.Attribute("onChange") Is Nothing Then
            output.WriteLine(c.Id & " takes no text")
        Else
            c.Text = text
            Callback(c.Element, "onChange", c, text)
        End If
    End Sub

    ''' <summary>What Office shows of a control, asking its callbacks only when it was never shown or was invalidated.</summary>
    Private Function State(c As RibbonControl) As RibbonControl
        If c.Current Then Return c
        c.Current = True
        c.Enabled = c.Element.Attribute("getEnabled") Is Nothing OrElse CBool(Callback(c.Element, "getEnabled", c))
        If c.Element.Attribute("getPressed") IsNot Nothing Then c.Pressed = CBool(Callback(c.Element, "getPressed", c))
        If c.Element.Attribute("getText") IsNot Nothing Then c.Text = CStr(Callback(c.Element, "getText", c))
        If c.Element.Attribute("getItemCount") IsNot Nothing Then
            c.Items.Clear()
            For i = 0 To CInt(Callback(c.Element, "getItemCount", c)) - 1
                c.Items.Add(CStr(Callback(c.Element, "getItemLabel", c, i)))
            Next
        End If
        If c.Element.Attribute("getImage") IsNot Nothing Then c.Image = TryCast(Callback(c.Element, "getImage", c), Image)
        Return c
    End Function

    Private Function Describe(c As RibbonControl, withItems As Boolean) As String
        State(c)
        Dim s = c.Id & " (" & c.Element.Name.LocalName & "): " & If(c.Enabled, "enabled", "disabled")
        Dim kind = c.Element.Name.LocalName
        If kind = "toggleButton" OrElse kind = "checkBox" Then s &= ", " & If(c.Pressed, "pressed", "not pressed")
        If c.Text IsNot Nothing Then s &= ", text """ & c.Text & """"
        If c.Element.Attribute("getItemCount") IsNot Nothing Then s &= ", " & c.Items.Count & " items"
        If withItems AndAlso c.Items.Count > 0 Then s &= ": " & String.Join(" | ", c.Items)
        If c.Image IsNot Nothing Then s &= ", image " & c.Image.Width & "x" & c.Image.Height
        Return s
    End Function

    ''' <summary>Calls the callback that the XML names; an error is reported, as Office reports add-in errors, and the host goes on.</summary>
    Private Function Callback(el As XElement, attribute As String, ParamArray args() As Object) As Object
        Dim name = el.Attribute(attribute).Value
        Try
            Return Ribbon.GetType().GetMethod(name).Invoke(Ribbon, args)
        Catch ex As TargetInvocationException
            output.WriteLine("Add-in error in " & name & ": " & ex.InnerException.Message)
            Return Nothing
        End Try
    End Function

    Private Sub InvalidateControl(controlID As String) Implements IRibbonUI.InvalidateControl
        If controls.ContainsKey(controlID) Then controls(controlID).Current = False
    End Sub
End Class
