''' <summary>
''' Lets the user browse the Quran by surah and verse, or by theme, inside a task pane. Timer1 fills
''' the surah, translation and theme lists once. Picking a surah lists its verse numbers and selects
''' the first one. That verse selection shows the Arabic text and the chosen translation and passes
''' the position to the ribbon. The two buttons switch between the surah view and the theme view,
''' and picking a theme hands its surah and verse range to the add-in. All data comes from shared
''' arrays in Main.
''' </summary>
Public Class BrowseControl
    ''' <summary>
    ''' Starts False, and the first surah selection sets it. After that, every surah change clears
    ''' lstTranslation.Text.
    ''' </summary>
    Private udah As Boolean

    Private Sub BrowseControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Public Sub initial()
    End Sub

    Private Sub BrowseControl_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' If any layout step fails, for example while the pane is not yet available, the rest of
        ' the layout is skipped without an error.
        On Error GoTo L0

        Me.Width = Globals.ThisAddIn.BrowsePane.Width
        lstSurat.Width = Globals.ThisAddIn.BrowsePane.Width - 25
        lstTema.Width = lstSurat.Width
        TextBox1.Width = lstSurat.Width
        ' Splits the pane 30/70 between verse numbers and translations. For a width of 400,
        ' lstAyat is 110, lstTranslation is 265 and its Left is 120.
        lstAyat.Width = Globals.ThisAddIn.BrowsePane.Width * 0.3 - 10
        lstTranslation.Width = Globals.ThisAddIn.BrowsePane.Width * 0.7 - 15
        lstTranslation.Left = lstAyat.Width + 10
        Label2.Left = lstTranslation.Left + 4
        txtDisplay.Width = Globals.ThisAddIn.BrowsePane.Width - 25
        txtTerjemah.Width = Globals.ThisAddIn.BrowsePane.Width - 25
        Label4.Top = lstAyat.Top + lstAyat.Height + 5
        txtDisplay.Top = Label4.Top + Label4.Height + 5
        Dim sisa As Double
        ' Takes the height left below Label4 and shares it between the two text boxes. For a
        ' height of 600, Label4.Top 200 and Label4.Height 15, sisa is 345 and each box gets 162.
        sisa = Globals.ThisAddIn.BrowsePane.Height - 40 - Label4.Top - Label4.Height
        txtDisplay.Height = sisa / 2 - 10

        lbExtent.Top = txtDisplay.Top + txtDisplay.Height + 5
        txtTerjemah.Top = lbExtent.Top + lbExtent.Height + 5
        txtTerjemah.Height = sisa / 2 - 10
        btnSurah.Top = 5
        ' btnSurah takes btntema's place because the button handlers keep only one of the two
        ' visible.
        btnSurah.Left = btntema.Left
        btntema.Top = 5
        lstTema.Height = Globals.ThisAddIn.BrowsePane.Height - lstTema.Top - 20
L0:

    End Sub


    Private Sub lstSurat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSurat.SelectedIndexChanged
        Dim maks As Integer
        lstAyat.Items.Clear()
        ' Main.surat is indexed from 1, so list index 0 reads surat(1).
        maks = Main.surat(lstSurat.SelectedIndex + 1).jumlah_ayat
        Dim tr As Integer
        For tr = 1 To maks
            lstAyat.Items.Add(tr)
        Next
        If lstAyat.Items.Count > 0 Then
            ' This selection raises lstAyat_SelectedIndexChanged, which shows verse 1.
            lstAyat.SelectedIndex = 0
        End If

        Dim ada As Integer
        ' Used as the selected index when no translation name matches the saved default.
        ada = 2
        ' The translation list is built here only if Timer1 has not built it yet.
        If lstTranslation.Items.Count = 0 Then
            lstTranslation.Items.Clear()
            For j = 0 To Main.jmlter - 1
                lstTranslation.Items.Add(Main.listTerjemah(j).trans_name)
                If Main.listTerjemah(j).trans_name = My.Settings.DefaulTranslation Then
                    ada = j
                End If
            Next
            If lstTranslation.Items.Count > 0 Then
                lstTranslation.SelectedIndex = ada
            End If
        End If

        If (udah = False) Then
            udah = True
        Else
            lstTranslation.Text = ""
        End If
    End Sub

    Private Sub lstAyat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstAyat.SelectedIndexChanged
        txtDisplay.Text = Main.ambilayahhafs(lstSurat.SelectedIndex + 1, lstAyat.SelectedIndex + 1, 0)

        txtDisplay.SelectionStart = txtDisplay.Text.Length
        ' From here on, failures are skipped, such as when no translation is selected and the
        ' index is -1.
        On Error Resume Next

        If Main.listTerjemah(lstTranslation.SelectedIndex).trans_dir = "rtl" Then
            txtTerjemah.RightToLeft = RightToLeft.Yes
        Else
            txtTerjemah.RightToLeft = RightToLeft.No
        End If

        ' The translation lookup uses a running verse position, the surah's pos_ayat plus the
        ' verse number. For pos_ayat 7 and verse 3, the key is 10.
        txtTerjemah.Text = Main.getTerjemah(Main.listTerjemah(lstTranslation.SelectedIndex).type, Main.listTerjemah(lstTranslation.SelectedIndex).transkey, Main.surat(lstSurat.SelectedIndex + 1).pos_ayat + lstAyat.SelectedIndex + 1)

        ' The ribbon gets the 1-based surah number and the verse number parsed from the selected
        ' item's text.
        Globals.ThisAddIn.oRibbon.setSurahdanAyat(lstSurat.SelectedIndex + 1, Integer.Parse(lstAyat.Text))

    End Sub

    Private Sub lstTranslation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTranslation.SelectedIndexChanged
        If Main.listTerjemah(lstTranslation.SelectedIndex).trans_dir = "rtl" Then
            txtTerjemah.RightToLeft = RightToLeft.Yes
        Else
            txtTerjemah.RightToLeft = RightToLeft.No
        End If

        ' The font comes from the translation entry, but the two named entries override it with a
        ' fixed font.
        Main.fontNya = Main.listTerjemah(lstTranslation.SelectedIndex).fontname
        If Main.listTerjemah(lstTranslation.SelectedIndex).trans_name = "Tafsir Lengkap Elvitro" Or Main.listTerjemah(lstTranslation.SelectedIndex).trans_name = "Transliterasi" Then
            Main.fontNya = "Times New Roman - Arab"
        End If
        txtTerjemah.Font = New Font(Main.fontNya, 12, FontStyle.Regular)

        txtTerjemah.Text = Main.getTerjemah(Main.listTerjemah(lstTranslation.SelectedIndex).type, Main.listTerjemah(lstTranslation.SelectedIndex).transkey, Main.surat(lstSurat.SelectedIndex + 1).pos_ayat + lstAyat.SelectedIndex + 1)
        ' The label above the translation box shows the selected translation's name.
        lbExtent.Text = lstTranslation.Text

    End Sub

    Private Sub btntema_Click(sender As Object, e As EventArgs) Handles btntema.Click
        ' Rebuilds the theme list, then hides the surah widgets and shows the search box and theme
        ' list.
        lstTema.Items.Clear()
        For j As Int16 = 0 To tema.Count - 1
            lstTema.Items.Add(j + 1 & ". " & tema(j).tema)
        Next
        txtTerjemah.Visible = False
        txtDisplay.Visible = False
        lstTranslation.Visible = False
        lstAyat.Visible = False
        lstSurat.Visible = False
        TextBox1.Visible = True
        lstTema.Visible = True
        Label1.Visible = False
        Label2.Visible = False
        Label3.Visible = False
        btntema.Visible = False
        btnSurah.Visible = True
    End Sub


    Private Sub btnSurah_Click(sender As Object, e As EventArgs) Handles btnSurah.Click
        btnSurah.Visible = False
        btntema.Visible = True
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        ' lbExtent is shown again here even though btntema_Click never hides it.
        lbExtent.Visible = True
        txtTerjemah.Visible = True
        txtDisplay.Visible = True
        lstTranslation.Visible = True
        lstAyat.Visible = True
        lstSurat.Visible = True
        TextBox1.Visible = False
        lstTema.Visible = False
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' The filter runs only at three or more characters, or when the box is emptied. One or two
        ' characters leave the list as it is.
        If TextBox1.TextLength > 2 Or TextBox1.TextLength = 0 Then

            lstTema.Items.Clear()
            For j As Int16 = 0 To tema.Count - 1
                ' This is a case-insensitive substring match. Items keep their original number j +
                ' 1, so a selection still maps back to the right theme.
                If InStr(UCase(tema(j).tema), UCase(TextBox1.Text)) > 0 Then
                    lstTema.Items.Add(j + 1 & ". " & tema(j).tema)
                End If
            Next

        End If
    End Sub

    Private Sub lstTema_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTema.SelectedIndexChanged
        Dim index As Integer

        If lstTema.SelectedIndex < 0 Then Exit Sub
        ' Reads the number before the first dot. For "12. ...", InStr gives 3, Substring gives
        ' "12.", Val gives 12 and the index is 11.
        index = Val(lstTema.Text.Substring(0, InStr(lstTema.Text, "."))) - 1
        ' The add-in receives the theme's surah and its first and last verse.
        Globals.ThisAddIn.setS(tema(index).surah, tema(index).minAyat, tema(index).maxAyat)
        Main.temanya = tema(index).tema
    End Sub

    Private Sub txtDisplay_TextChanged(sender As Object, e As EventArgs) Handles txtDisplay.TextChanged
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer turns itself off first, so the lists are filled only once.
        Timer1.Enabled = False
        lstSurat.Items.Clear()
        For i = 1 To 114
            lstSurat.Items.Add(i & ". " & Main.surat(i).nama_dun)
        Next
        ' This raises lstSurat_SelectedIndexChanged while lstTranslation is still empty, so that
        ' handler fills it first. The list is then cleared and rebuilt below.
        lstSurat.SelectedIndex = 0

        Dim ada As Integer
        lstTranslation.Items.Clear()
        For j = 0 To Main.jmlter - 1
            lstTranslation.Items.Add(Main.listTerjemah(j).trans_name)
            If Main.listTerjemah(j).trans_name = My.Settings.DefaulTranslation Then
                ada = j
            End If
        Next
        If lstTranslation.Items.Count > 0 Then
            lstTranslation.SelectedIndex = ada
        End If
        ' Setting Text on a ListBox selects the item with that text when one exists.
        lstTranslation.Text = "Terjemah Elvitro 2019"

        ' Themes are appended without clearing, which relies on this code running only once.
        For j As Int16 = 0 To tema.Count - 1
            lstTema.Items.Add(j + 1 & ". " & tema(j).tema)
        Next
    End Sub
End Class
