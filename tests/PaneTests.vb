''' <summary>The browse, search and multi-translation task panes, opened from the ribbon.</summary>
Public Class PaneTests
    Private Shared Function Pane(Of T As UserControl)() As T
        Return Host.Application.ActiveDocument.ActiveWindow.Form.Controls.OfType(Of Panel)().SelectMany(Function(p) p.Controls.OfType(Of T)()).Single()
    End Function

    Private Shared Function PanesTitled(title As String) As Integer
        Dim panes = Globals.ThisAddIn.CustomTaskPanes
        ' Counts the add-in's task panes with the given title, walking the collection by index;
        ' tests use it to show a pane was removed or not duplicated.
        Return Enumerable.Range(0, panes.Count).Count(Function(i) panes(i).Title = title)
    End Function

    <Fact>
    Public Sub BrowsePaneListsVersesAndSetsTheRibbon()
        OnUi(Sub()
                 ' Forcing the toggle off first makes the click below turn it on, whatever state
                 ' an earlier test left.
                 SetPressed("tgBrowse", False)
                 Ribbon("tgBrowse")
                 Assert.Equal(Microsoft.Office.Core.MsoCTPDockPosition.msoCTPDockPositionLeft, Globals.ThisAddIn.BrowsePane.DockPosition)
                 Pump()
                 Dim browse = Pane(Of BrowseControl)()
                 Assert.Equal(114, browse.lstSurat.Items.Count)
                 ' Indices are zero based: 111 is surah 112 and ayah index 2 is verse 3, which the
                 ' ribbon then shows in surahFrom and ayahFrom.
                 browse.lstSurat.SelectedIndex = 111
                 browse.lstAyat.SelectedIndex = 2
                 Assert.Equal("لَمْ يَلِدْ وَلَمْ يُولَدْ ", browse.txtDisplay.Text)
                 Assert.Equal("Dia tidak memiliki anak dan tidak pula dilahirkan.", browse.txtTerjemah.Text)
                 ' Translation index 1 switches the shown verse to the English translation.
                 browse.lstTranslation.SelectedIndex = 1
                 Assert.Equal("He has no child, nor was He born.", browse.txtTerjemah.Text)
                 Assert.Contains("text ""112. Al-Ikhlas""", Ribbon("show surahFrom"))
                 Assert.Contains("text ""3""", Ribbon("show ayahFrom"))
                 ' A second click closes the pane and removes it from the collection, so no pane
                 ' keeps the title.
                 Ribbon("tgBrowse")
                 Assert.Equal(0, PanesTitled("Jelajahi Al-Qur'an"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ThemesFilterFromThreeLettersAndAThemeSetsTheRangeAndItsTitle()
        OnUi(Sub()
                 SetPressed("tgBrowse", False)
                 Ribbon("tgBrowse")
                 Pump()
                 Dim browse = Pane(Of BrowseControl)()
                 browse.btntema.PerformClick()
                 Assert.Equal(5, browse.lstTema.Items.Count)
                 ' Two letters leave all five themes listed; the longer text narrows them to the
                 ' two that contain it.
                 browse.TextBox1.Text = "li"
                 Assert.Equal(5, browse.lstTema.Items.Count)
                 browse.TextBox1.Text = "lindung"
                 Assert.Equal({"4. Berlindung dari kejahatan makhluk", "5. Berlindung dari bisikan jahat"}, browse.lstTema.Items.Cast(Of String)())
                 ' Picking the fifth theme sets the verse range on the ribbon, ending at An-Nas
                 ' verse 6.
                 browse.lstTema.SelectedIndex = 1
                 Assert.Contains("text ""114. An-Nas""", Ribbon("show surahFrom"))
                 Assert.Contains("text ""6""", Ribbon("show ayahto"))
                 SetPressed("cbAyah", False)
                 SetPressed("cbIsyarat", False)
                 SetPressed("cbTrans", True)
                 SetPressed("cbMultiTrans", False)
                 NewText()
                 Ribbon("bt_stamp")
                 ' The inserted translation opens with a paragraph mark, its title and the theme
                 ' title, then the verses numbered from 1.
                 Assert.StartsWith(vbCr & "Terjemah Elvitro 2019" & vbCrLf & "Berlindung dari bisikan jahat" & vbCr & "1.  Katakanlah", Document().Text)
                 SetPressed("cbAyah", True)
                 SetPressed("cbIsyarat", True)
                 Ribbon("tgBrowse")
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchPaneFindsVersesInTheArabicTextAndInATranslation()
        OnUi(Sub()
                 SetPressed("tgSearch", False)
                 Ribbon("tgSearch")
                 Pump()
                 Dim search = Pane(Of SearchControl)()
                 search.txtSearchq.Text = "شر"
                 search.btSearch.PerformClick()
                 ' Results are written as [surah:verse], one per verse containing the query, five
                 ' here.
                 Assert.Equal({"[Al-Falaq:2]", "[Al-Falaq:3]", "[Al-Falaq:4]", "[Al-Falaq:5]", "[An-Nas:4]"}, search.lstHasil.Items.Cast(Of String)())
                 Assert.Equal("Ditemukan dalam 5 ayat", search.Label1.Text)
                 search.lstHasil.SelectedIndex = 4
                 Assert.StartsWith("مِنْ شَرِّ الْوَسْوَاسِ الْخَنَّاسِ", search.richDisplay.Text)
                 Assert.Contains("text ""114. An-Nas""", Ribbon("show surahFrom"))
                 Assert.Contains("text ""4""", Ribbon("show ayahFrom"))
                 ' With the root-word option on, the fourth result shows Al-Falaq verse 5 exactly,
                 ' ending in two spaces.
                 search.rdRootWord.Checked = True
                 search.lstHasil.SelectedIndex = 3
                 Assert.Equal("وَمِنْ شَرِّ حَاسِدٍ إِذَا حَسَدَ  ", search.richDisplay.Text)
                 search.txtSearchq.Text = "زلزلة"
                 search.btSearch.PerformClick()
                 Assert.Equal("Kata tidak ditemukan", search.Label1.Text)
                 ' An empty query gets the same not-found message as a word with no match.
                 search.txtSearchq.Text = ""
                 search.btSearch.PerformClick()
                 Assert.Equal("Kata tidak ditemukan", search.Label1.Text)

                 search.rbTranslation.Checked = True
                 search.txtSearchq.Text = "manusia"
                 search.btSearch.PerformClick()
                 Assert.Equal(5, search.lstHasil.Items.Count)
                 search.lstHasil.SelectedIndex = 0
                 Assert.Equal("Katakanlah: Aku memohon perlindungan kepada Tuhan manusia,", search.txtTerjemah.Text)
                 ' One character inside the match is blue and one in the opening word is black, so
                 ' the found word is colored apart from the text before it.
                 search.txtTerjemah.Select(search.txtTerjemah.Text.IndexOf("manusia") + 1, 1)
                 Assert.Equal(Color.Blue.ToArgb(), search.txtTerjemah.SelectionColor.ToArgb())
                 search.txtTerjemah.Select(1, 1)
                 Assert.Equal(Color.Black.ToArgb(), search.txtTerjemah.SelectionColor.ToArgb())
                 Ribbon("tgSearch")
             End Sub)
    End Sub

    <Fact>
    Public Sub TheKeyboardEditsTheSearchQuery()
        OnUi(Sub()
                 SetPressed("tgSearch", False)
                 Ribbon("tgSearch")
                 Pump()
                 Dim search = Pane(Of SearchControl)()
                 search.txtSearchq.Text = "قل"
                 ' Registered before Button2 opens the keyboard, which starts from the current
                 ' query: space, ر and ب are clicked, x has no key so FirstOrDefault gives Nothing
                 ' and ?. skips it, and btHapus removes ب, leaving قل ر.
                 WhenShown(Of frmKeyboard)(Sub(keyboard)
                                               Assert.Equal("قل", keyboard.txtTeks.Text)
                                               keyboard.btSpasi.PerformClick()
                                               For Each letter In "ربx"
                                                   keyboard.pnHuruf.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = letter)?.PerformClick()
                                               Next
                                               keyboard.btHapus.PerformClick()
                                           End Sub)
                 search.Button2.PerformClick()
                 Assert.Equal("قل ر", search.txtSearchq.Text)
                 Ribbon("tgSearch")
             End Sub)
    End Sub

    <Fact>
    Public Sub MultiTranslationPaneStoresChecksAndFonts()
        OnUi(Sub()
                 SetPressed("settingMulti", False)
                 Ribbon("settingMulti")
                 Dim multi = Pane(Of MultiTransControl)()
                 Assert.Equal({"Terjemah Elvitro 2019", "English Translation", "Tafsir Ringkas", "Transliterasi"}, multi.cbTransMulti.Items.Cast(Of String)())
                 ' Before any translation is picked, choosing a font leaves translation 1 at
                 ' Arial.
                 multi.lstFont.SelectedIndex = multi.lstFont.Items.IndexOf("DejaVu Sans")
                 Assert.Equal("Arial", Main.listTerjemah(1).fontname)
                 multi.cbTransMulti.SelectedIndex = 1
                 ' Checking item 1 while it is selected sets its cek flag, and the next font
                 ' choice is stored for it.
                 multi.cbTransMulti.SetItemChecked(1, True)
                 Assert.True(Main.listTerjemah(1).cek)
                 multi.lstFont.SelectedIndex = multi.lstFont.Items.IndexOf("DejaVu Serif")
                 Assert.Equal("DejaVu Serif", Main.listTerjemah(1).fontname)
                 multi.cbTransMulti.SelectedIndex = 3
                 multi.lstFont.SelectedIndex = multi.lstFont.Items.IndexOf("DejaVu Serif")
                 ' Closing the pane, then reloading the settings and Main, shows what was stored:
                 ' translation 1 keeps its check and DejaVu Serif while translation 3 reads Times
                 ' New Roman.
                 Ribbon("settingMulti")
                 Settings.Reload()
                 Main.load()
                 Assert.True(Main.listTerjemah(1).cek)
                 Assert.Equal("DejaVu Serif", Main.listTerjemah(1).fontname)
                 Assert.Equal("Times New Roman", Main.listTerjemah(3).fontname)
                 Ribbon("settingMulti")
                 ' The pane is looked up again after reopening, and it shows the stored check.
                 multi = Pane(Of MultiTransControl)()
                 Assert.True(multi.cbTransMulti.GetItemChecked(1))
                 multi.cbTransMulti.SelectedIndex = 1
                 ' From here the English translation is put back as it was: unchecked, font Arial,
                 ' and Main reloaded, for the tests that follow.
                 multi.cbTransMulti.SetItemChecked(1, False)
                 Assert.False(Main.getDisplay("inggris"))
                 Main.UpdateFontnama("Arial", "inggris")
                 Main.load()
                 Ribbon("settingMulti")
             End Sub)
    End Sub

    <Fact>
    Public Sub OpeningAPaneAgainLeavesOne()
        OnUi(Sub()
                 ' Opening the search pane twice leaves one pane with its title, visible and as
                 ' tall as the window's client area; closing it removes it.
                 Globals.ThisAddIn.togleSearch(True)
                 Globals.ThisAddIn.togleSearch(True)
                 Assert.Equal(1, PanesTitled("Cari dalam Al-Qur'an"))
                 Assert.True(Globals.ThisAddIn.SearchPane.Visible)
                 Assert.Equal(Host.Application.ActiveDocument.ActiveWindow.Form.ClientSize.Height, Globals.ThisAddIn.SearchPane.Height)
                 Globals.ThisAddIn.togleSearch(False)
                 Assert.Equal(0, PanesTitled("Cari dalam Al-Qur'an"))
             End Sub)
    End Sub
End Class
