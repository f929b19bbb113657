''' <summary>
''' Shows the add-in's name and its assembly version on the form's labels.
''' </summary>
Public Class About
    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbNama.Text = "Quran Elvitro in Word"
        lbVersi.Text = "Versi " & GetType(About).Assembly.GetName().Version.ToString()
    End Sub
End Class
