Imports System.Net

Public Class download
    Public WithEvents downloader As Net.WebClient

    ''' <summary>Where the sign-language guide is kept, and downloaded to when it is missing.</summary>
    Shared Function guidePath() As String
        Return pathnya + "\Buku Panduan Belajar Membaca Mushaf Al-Qur'an Isyarat Versi PDF_LANRODEX.pdf"
    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Timer1 is enabled by the designer and would keep ticking, so it is switched off first to
        ' start the download only once, after the form has loaded.
        Timer1.Enabled = False
        DownloadStart()
    End Sub

    Sub DownloadStart()
        Label2.Text = "0%"
        ProgressBar1.Visible = True
        downloader = New WebClient()
        downloader.DownloadFileAsync(New Uri(My.Settings.PanduanUrl), guidePath())
    End Sub

    Private Sub downloader_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles downloader.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
        Label2.Text = e.ProgressPercentage & "%"
        ' The window disposes itself once progress reaches 100.
        If e.ProgressPercentage = 100 Then
            Dispose()
        End If
    End Sub

    Private Sub downloader_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles downloader.DownloadFileCompleted
        ' The download has ended, whether or not progress reached 100. A failed one is reported and
        ' leaves no guide behind, so that the next try downloads it again.
        If e.Error IsNot Nothing Then
            IO.File.Delete(guidePath())
            MsgBox("Unduhan gagal: " & e.Error.Message)
        End If
        downloader.Dispose()
        Dispose()
    End Sub

    Private Sub download_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
