''' <summary>
''' An Arabic on-screen keyboard. It opens on Main.tks, the search query; its letter keys, space and
''' backspace edit it, and on closing it leaves the edited text in Main.tks.
''' </summary>
Public Class frmKeyboard
    Private Const huruf As String = "ابتثجحخدذرزسشصضطظعغفقكلمنهويءأإآةىؤئ"

    Private Sub frmKeyboard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtTeks.Text = Main.tks
        For Each h As Char In huruf
            Dim key As New Button With {.Text = h, .Size = New Size(44, 40), .Font = New Font("Arial", 14.0!)}
            AddHandler key.Click, Sub() txtTeks.AppendText(h)
            pnHuruf.Controls.Add(key)
        Next
    End Sub

    Private Sub btSpasi_Click(sender As Object, e As EventArgs) Handles btSpasi.Click
        txtTeks.AppendText(" ")
    End Sub

    Private Sub btHapus_Click(sender As Object, e As EventArgs) Handles btHapus.Click
        If txtTeks.TextLength > 0 Then txtTeks.Text = txtTeks.Text.Substring(0, txtTeks.TextLength - 1)
    End Sub

    Private Sub frmKeyboard_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Main.tks = txtTeks.Text
    End Sub
End Class
