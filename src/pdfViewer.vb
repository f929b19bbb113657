''' <summary>
''' Opens a PDF from Main.pathnya and Main.nama_doc in a PdfiumViewer control inside a form centred
''' on the primary screen, and disposes the document when the form closes.
''' </summary>
Public Class pdfViewer
    Private Sub pdfViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Main.judulnya
        Dim doc As PdfiumViewer.PdfDocument = PdfiumViewer.PdfDocument.Load(Main.pathnya & "\" & Main.nama_doc)


        PdfViewer1.Document = doc

        ' The form takes 90% of the screen height and 80% of its width; with the 5% top and 10%
        ' left offsets below it leaves equal margins, e.g. 1080 high gives 972 high at top 54.
        Me.Height = Screen.PrimaryScreen.Bounds.Height * 0.9
        Me.Width = Screen.PrimaryScreen.Bounds.Width * 0.8
        PdfViewer1.Left = 10
        PdfViewer1.Top = 10
        PdfViewer1.Width = Me.Width - 35
        PdfViewer1.Height = Me.Height - 100

        Me.Top = Screen.PrimaryScreen.Bounds.Height * 0.05
        Me.Left = Screen.PrimaryScreen.Bounds.Width * 0.1

    End Sub

    Private Sub pdfViewer_FormClosed(ByVal sender As System.Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        PdfViewer1.Document?.Dispose()
    End Sub

    Private Sub pdfViewer_ResizeBegin(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ResizeBegin

    End Sub

    Private Sub pdfViewer_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        PdfViewer1.Width = Me.Width - 30
        PdfViewer1.Height = Me.Height - 30

    End Sub
End Class
