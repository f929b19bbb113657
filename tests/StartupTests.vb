Imports System.Diagnostics
Imports System.IO

Public Class StartupTests
    <Fact>
    Public Sub WordStartsWithTheAddInAndClosesIt()
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        Dim word As New ProcessStartInfo("mono", """" & Path.Combine(folder, "WordStandIn.exe") & """ """ & Path.Combine(folder, "QuranElvitroSimple.dll") & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        ' The child keeps its settings in this run's scratch folder.
        word.EnvironmentVariables("XDG_DATA_HOME") = Scratch
        Using p = Process.Start(word)
            p.StandardInput.WriteLine("tgBrowse")
            p.StandardInput.WriteLine("quit")
            ' All output is read before waiting for exit, so a full pipe cannot stall the child.
            Dim said = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            ' The expected startup state is the first surah with its verse lists, the default size
            ' and translation, verses checked, and tgEnter and cbArabName disabled.
            Assert.Contains("surahFrom (comboBox): enabled, text ""1. Al-Fatihah"", 114 items", said)
            Assert.Contains("ayahFrom (comboBox): enabled, text ""1"", 7 items", said)
            Assert.Contains("cbSize (editBox): enabled, text ""10""", said)
            Assert.Contains("cbTranslation (comboBox): enabled, text ""Terjemah Elvitro 2019"", 4 items", said)
            Assert.Contains("cbAyah (checkBox): enabled, pressed", said)
            Assert.Contains("tgEnter (toggleButton): disabled", said)
            Assert.Contains("cbArabName (comboBox): disabled", said)
            Assert.Contains("Word closed, 0 task pane(s) left in its window", said)
        End Using
    End Sub
End Class
