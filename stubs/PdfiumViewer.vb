' Stand-in for PdfiumViewer, which no registry here serves. It does not render: PdfDocument reads
' the file and counts its pages, and PdfViewer shows the document's name and page count in place of
' its pages.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace PdfiumViewer

    Public Enum PdfViewerZoomMode
        FitHeight
        FitWidth
        FitBest
    End Enum

    Public Class PdfDocument
        Implements IDisposable
        Public ReadOnly Property FileName As String
        Public ReadOnly Property PageCount As Integer

        Private Sub New(path As String, pages As Integer)
            FileName = path
            PageCount = pages
        End Sub

        ''' <summary>Throws FileNotFoundException when the file is missing, InvalidDataException when it is no PDF.</summary>
        Public Shared Function Load(path As String) As PdfDocument
            Dim text = File.ReadAllText(path, System.Text.Encoding.GetEncoding("iso-8859-1"))
            If Not text.StartsWith("%PDF-") Then Throw New InvalidDataException("Not a PDF file: " & path)
            Return New PdfDocument(path, Regex.Matches(text, "/Type\s*/Page(?![a-zA-Z])").Count)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class PdfViewer
        Inherits UserControl
        Private ReadOnly view As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Private doc As PdfDocument
        Public Property ShowBookmarks As Boolean
        Public Property ZoomMode As PdfViewerZoomMode

        Public Sub New()
            Controls.Add(view)
        End Sub

        Public Property Document As PdfDocument
            Get
                Return doc
            End Get
            Set(value As PdfDocument)
                doc = value
                view.Text = If(value Is Nothing, "", Path.GetFileName(value.FileName) & " — " & value.PageCount & " page(s)")
            End Set
        End Property
    End Class

End Namespace
