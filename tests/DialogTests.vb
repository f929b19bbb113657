Imports System.IO
Imports System.Net
Imports System.Reflection

''' <summary>The ribbon's buttons that open dialogs and guides.</summary>
Public Class DialogTests
    <Fact>
    Public Sub AboutOpensTheDialog()
        Dim said As String = Nothing
        OnUi(Sub()
                 ' Registered before the click that opens About; the two labels are copied into
                 ' said, which the assert reads after OnUi returns.
                 WhenShown(Of About)(Sub(dialog) said = dialog.lbNama.Text & " " & dialog.lbVersi.Text)
                 Ribbon("about")
             End Sub)
        Assert.Equal("Quran Elvitro in Word Versi " & GetType(About).Assembly.GetName().Version.ToString(), said)
    End Sub

    <Fact>
    Public Sub TheCertificateOpensAndDraggingPansIt()
        Dim scrolled As Point
        OnUi(Sub()
                 WhenShown(Of frmTTQIW)(
                     Sub(certificate)
                         ' Half the picture's size in each direction makes the picture larger than
                         ' the window, so the panel can scroll both ways.
                         certificate.ClientSize = New Size(certificate.pb1.Width \ 2, certificate.pb1.Height \ 2)
                         ' OnMouseDown and OnMouseMove are protected members of Control, so they
                         ' are called through reflection on pb1 with a left-button event at x, y.
                         Dim mouse = Function(name As String, button As MouseButtons, x As Integer, y As Integer) GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(certificate.pb1, {New MouseEventArgs(button, 1, x, y, 0)})
                         ' The mouse goes from (60,50) to (30,20), 30 left and 30 up; the panel
                         ' scrolls 30 each way, which AutoScrollPosition reports negated, so the
                         ' assert expects (-30,-30).
                         mouse("OnMouseDown", MouseButtons.Left, 60, 50)
                         mouse("OnMouseMove", MouseButtons.Left, 30, 20)
                         scrolled = certificate.Panel1.AutoScrollPosition
                     End Sub)
                 Ribbon("pengesahan")
             End Sub)
        Assert.Equal(New Point(-30, -30), scrolled)
    End Sub

    <Theory>
    <InlineData("qna", "Tanya-Jawab MSI", "Buku Tanya Jawab Tentang MSI dan Layanan Pentashihan.pdf")>
    <InlineData("pedIsyarat", "Pedoman Mushaf Isyarat", "BUKU PEDOMAN MEMBACA MUSHAF AL-QUR’AN BAGI PDSRW_LANRODEX.pdf")>
    Public Sub GuidesOpenInTheViewer(id As String, title As String, file As String)
        Dim shown As String = Nothing
        OnUi(Sub()
                 WhenShown(Of pdfViewer)(Sub(viewer) shown = viewer.Text & ": " & Path.GetFileName(viewer.PdfViewer1.Document.FileName) & ", " & viewer.PdfViewer1.Document.PageCount)
                 Ribbon(id)
             End Sub)
        Assert.Equal(title & ": " & file & ", 1", shown)
    End Sub

    <Fact>
    Public Sub AMissingSignLanguageGuideIsDownloadedFirst()
        Dim guide As String = Nothing
        ' The bundled guide is what the local server serves, so the downloaded file is compared
        ' byte for byte with it.
        OnUi(Sub() guide = Path.Combine(Main.pathnya, "Buku Panduan Belajar Membaca Mushaf Al-Qur'an Isyarat Versi PDF_LANRODEX.pdf"))
        Dim content = File.ReadAllBytes(guide)
        Dim server As New HttpListener()
        ' Random.Next excludes its upper bound, so the port lies in 20000 to 59999.
        Dim port = New Random().Next(20000, 60000)
        server.Prefixes.Add("http://127.0.0.1:" & port & "/")
        server.Start()
        server.BeginGetContext(Sub(asked)
                                   Dim answer = server.EndGetContext(asked).Response
                                   answer.ContentLength64 = content.Length
                                   answer.OutputStream.Write(content, 0, content.Length)
                                   answer.Close()
                               End Sub, Nothing)
        ' With the guide moved aside it is missing, so pandIsyarat has to download it; the Finally
        ' block moves it back.
        File.Move(guide, guide & ".kept")
        Dim downloading As Boolean
        Try
            OnUi(Sub()
                     Settings.PanduanUrl = "http://127.0.0.1:" & port & "/panduan.pdf"
                     WhenShown(Of download)(Sub(form) downloading = True)
                     Ribbon("pandIsyarat")
                     Pump()
                 End Sub)
            Assert.True(downloading)
            Assert.Equal(content, File.ReadAllBytes(guide))

            ' With the server gone the download fails: it is reported, and its window closes and leaves no guide.
            server.Stop()
            File.Delete(guide)
            Dim reported As Boolean
            OnUi(Sub()
                     Dim waited As Integer
                     ' This timer ticks every 100 ms on the UI thread while the click's modal
                     ' windows pump messages, and closes the one left open.
                     Dim watch As New Windows.Forms.Timer With {.Interval = 100}
                     AddHandler watch.Tick, Sub()
                                                Dim last = Application.OpenForms.Cast(Of Form)().Last()
                                                waited += 1
                                                ' AndAlso binds before OrElse: the tick waits while
                                                ' the download window is last for under 50 ticks,
                                                ' about 5 seconds, or while the last form is not
                                                ' modal; otherwise it closes that form, and reported
                                                ' is True only when it is not the download window.
                                                If TypeOf last Is download AndAlso waited < 50 OrElse Not last.Modal Then Return
                                                reported = Not TypeOf last Is download
                                                last.Close()
                                            End Sub
                     watch.Start()
                     Ribbon("pandIsyarat")
                     watch.Stop()
                 End Sub)
            Assert.True(reported)
            Assert.False(File.Exists(guide))
        Finally
            server.Stop()
            OnUi(Sub() Settings.PanduanUrl = CStr(Settings.Properties("PanduanUrl").DefaultValue))
            ' File.Delete does nothing for a missing file, so cleanup works whether or not a guide
            ' was downloaded.
            File.Delete(guide)
            File.Move(guide & ".kept", guide)
        End Try
    End Sub
End Class
