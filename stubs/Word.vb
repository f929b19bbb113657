' Stand-in for Word's object model (Microsoft.Office.Interop.Word), doing Word's part for the
' add-in: one window per document, and typing that really writes into the document as runs, each
' keeping the direction and fonts in force when it was typed.
Imports System.Collections.Generic

Namespace Microsoft.Office.Interop.Word

    Public Class Application
        Public ReadOnly Property Documents As New List(Of Document)

        Public ReadOnly Property ActiveDocument As Document
            Get
                ' Gives the last document listed and throws on an empty list, unlike Word, where
                ' ActiveDocument is the document with the focus.
                Return Documents(Documents.Count - 1)
            End Get
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Selection
            End Get
        End Property
    End Class

    ''' <summary>A stretch of text typed with one direction and one set of fonts.</summary>
    Public Class Run
        Public Text As String
        Public Rtl, ParaRtl As Boolean
        Public FontName, FontNameBi As String
        Public Size, SizeBi As Single

        Public Overrides Function ToString() As String
            Dim shown = Text.Replace(vbCr, "¶").Replace(vbLf, "↵")
            If Rtl Then Return String.Format("[rtl para={0} font=""{1}"" size={2}] {3}", If(ParaRtl, "rtl", "ltr"), FontNameBi, SizeBi, shown)
            Return String.Format("[ltr para={0} font=""{1}"" size={2}] {3}", If(ParaRtl, "rtl", "ltr"), FontName, Size, shown)
        End Function
    End Class

    Public Class Document
        Public ReadOnly Property Runs As New List(Of Run)
        Public ReadOnly Property Selection As Selection
        Public ReadOnly Property ActiveWindow As Window
        Public Event Changed()

        Public Sub New()
            Selection = New Selection(Me)
            ActiveWindow = New Window(Me)
        End Sub

        Public ReadOnly Property Text As String
            Get
                Return String.Concat(Runs.ConvertAll(Function(r) r.Text))
            End Get
        End Property

        Friend Sub Add(text As String, s As Selection)
            Dim last = If(Runs.Count = 0, Nothing, Runs(Runs.Count - 1))
            If last Is Nothing OrElse last.Rtl <> s.RtlRunOn OrElse last.ParaRtl <> s.RtlParaOn OrElse last.FontName <> s.Font.Name OrElse
               last.FontNameBi <> s.Font.NameBi OrElse last.Size <> s.Font.Size OrElse last.SizeBi <> s.Font.SizeBi Then
                last = New Run With {.Text = "", .Rtl = s.RtlRunOn, .ParaRtl = s.RtlParaOn, .FontName = s.Font.Name,
                                     .FontNameBi = s.Font.NameBi, .Size = s.Font.Size, .SizeBi = s.Font.SizeBi}
                Runs.Add(last)
            End If
            last.Text &= text
            RaiseEvent Changed()
        End Sub
    End Class

    Public Class Font
        Public Property Name As String = "Calibri"
        Public Property NameBi As String = "Times New Roman"
        Public Property Size As Single = 11
        Public Property SizeBi As Single = 11
    End Class

    ''' <summary>The insertion point at the end of its document.</summary>
    Public Class Selection
        Private ReadOnly doc As Document
        Public ReadOnly Property Font As New Font
        Friend RtlParaOn, RtlRunOn As Boolean

        Friend Sub New(d As Document)
            doc = d
        End Sub

        ''' <summary>
        ''' Always appends at the end of the document, unlike Word, where TypeText inserts at the
        ''' selection and can replace selected text.
        ''' </summary>
        Public Sub TypeText(text As String)
            doc.Add(text, Me)
        End Sub

        Public Sub TypeParagraph()
            doc.Add(vbCr, Me)
        End Sub

        ''' <summary>
        ''' Only changes the direction of text typed afterwards, unlike Word, where RtlPara sets the
        ''' paragraphs in the selection right to left at once.
        ''' </summary>
        Public Sub RtlPara()
            RtlParaOn = True
        End Sub

        Public Sub LtrPara()
            RtlParaOn = False
        End Sub

        Public Sub RtlRun()
            RtlRunOn = True
        End Sub

        Public Sub LtrRun()
            RtlRunOn = False
        End Sub
    End Class

    ''' <summary>The document's window: its text, with the visible task panes docked at its sides.</summary>
    Public Class Window
        Public ReadOnly Property Form As New System.Windows.Forms.Form With {.Text = "Document1 - Word", .Width = 1200, .Height = 800}
        Public ReadOnly Property Status As New System.Windows.Forms.Label With {.Dock = System.Windows.Forms.DockStyle.Top, .Height = 40}
        Private ReadOnly view As New System.Windows.Forms.TextBox With {.Multiline = True, .ReadOnly = True, .Dock = System.Windows.Forms.DockStyle.Fill,
                                                                      .ScrollBars = System.Windows.Forms.ScrollBars.Vertical, .Font = New System.Drawing.Font("DejaVu Sans", 14)}

        Friend Sub New(d As Document)
            Form.Controls.Add(view)
            Form.Controls.Add(Status)
            AddHandler d.Changed, Sub() view.Text = d.Text.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr).Replace(vbCr, vbCrLf)
        End Sub
    End Class

End Namespace
