''' <summary>Inserting verses with bt_stamp, with each option.</summary>
Public Class InsertTests
    ''' <summary>
    ''' Puts the ribbon in a known state for each test: surah and verse range typed into the combo
    ''' boxes, all three content kinds on and every layout toggle off, then a fresh text; tgEnter is
    ''' not reset here, so tests that press it release it at the end.
    ''' </summary>
    Private Shared Sub Choose(surah As String, fromAyah As Integer, toAyah As Integer)
        Ribbon("surahFrom " & surah)
        Ribbon("ayahFrom " & fromAyah)
        Ribbon("ayahto " & toAyah)
        For Each kind In {"cbAyah", "cbIsyarat", "cbTrans"}
            SetPressed(kind, True)
        Next
        For Each toggle In {"tgSwitch", "tgBracket", "tgTandaAyat", "tgAlamat", "tgBorder", "cbMultiTrans"}
            SetPressed(toggle, False)
        Next
        NewText()
    End Sub

    <Fact>
    Public Sub InsertsArabicIsyaratAndTranslationWithBracketNumberAddressAndEnter()
        OnUi(Sub()
                 Choose("112. Al-Ikhlas", 1, 2)
                 SetPressed("tgBracket", True)
                 SetPressed("tgTandaAyat", True)
                 SetPressed("tgAlamat", True)
                 SetPressed("tgEnter", True)
                 Ribbon("bt_stamp")
                 Dim runs = Document().Runs
                 Assert.Equal("﴿ قُلْ هُوَ اللَّهُ أَحَدٌ ١ " & vbCrLf & "اللَّهُ الصَّمَدُ ٢ ﴾ (الإخلاص/112: 1-2)" & vbCrLf, runs(0).Text)
                 Assert.True(runs(0).Rtl)
                 Assert.Equal("LANRODEX Isep Misbah", runs(0).FontNameBi)
                 Assert.StartsWith("﴿ قل هو الله أحد ١ " & vbCrLf & "الله الصمد ٢ ﴾", runs(1).Text)
                 Assert.Equal("LANRODEX MSI ISYARAT", runs(1).FontNameBi)
                 Assert.False(runs(2).Rtl)
                 Assert.Equal("Terjemah Elvitro 2019" & vbCr & "1.  Katakanlah: Dialah Allah, Yang Esa." & vbCr & vbCr &
                              "2.  Allah, tumpuan bagi segala sesuatu. (Al-Ikhlas/112:1-2)" & vbCr, runs(2).Text)
                 SetPressed("tgEnter", False)
             End Sub)
    End Sub

    <Fact>
    Public Sub SwitchInsertsVerseByVerseAndBorderKeepsEachOnItsLine()
        OnUi(Sub()
                 Choose("113. Al-Falaq", 1, 2)
                 SetPressed("cbTrans", False)
                 SetPressed("tgSwitch", True)
                 SetPressed("tgBorder", True)
                 Ribbon("bt_stamp")
                 ' With the border on, each Arabic verse is followed straight by its isyarat form
                 ' with no space or break; with it off below, each piece ends in a space and a
                 ' line break.
                 Assert.Equal("قُلْ أَعُوذُ بِرَبِّ الْفَلَقِقل أعوذ برب الفلقمِنْ شَرِّ مَا خَلَقَمن شر ما خلق", Document().Text)
                 SetPressed("tgBorder", False)
                 NewText()
                 Ribbon("bt_stamp")
                 Assert.Equal("قُلْ أَعُوذُ بِرَبِّ الْفَلَقِ " & vbCrLf & "قل أعوذ برب الفلق " & vbCrLf & "مِنْ شَرِّ مَا خَلَقَ " & vbCrLf & "من شر ما خلق " & vbCrLf, Document().Text)
                 SetPressed("tgSwitch", False)
             End Sub)
    End Sub

    <Fact>
    Public Sub SeveralTranslationsAreInsertedTogetherUpToTheLastOne()
        OnUi(Sub()
                 Choose("112. Al-Ikhlas", 3, 3)
                 SetPressed("cbAyah", False)
                 SetPressed("cbIsyarat", False)
                 SetPressed("cbMultiTrans", True)
                 ' The checks are saved here and put back at the end, since they are shared state
                 ' that later tests read.
                 Dim kept = Main.listTerjemah.Select(Function(t) t.cek).ToArray()
                 For i = 0 To Main.jmlter - 1
                     ' Only the last two translations are checked: with four of them, i >= 2 picks
                     ' indices 2 and 3, so the first translation's title must not appear.
                     Main.listTerjemah(i).cek = i >= Main.jmlter - 2
                 Next
                 Ribbon("bt_stamp")
                 Dim tafsir = Document().Runs.Single(Function(r) r.Text.Contains("Tafsir Ringkas"))
                 Assert.True(tafsir.Rtl)
                 Assert.EndsWith("Tafsir Ringkas" & vbCr & "ليس له ولد، ولم يولد من أحد. (٣)" & vbCr, tafsir.Text)
                 Dim transliteration = Document().Runs.Last()
                 Assert.Equal("Transliterasi" & vbCr & "3.  Lam yalid wa lam yūlad" & vbCr, transliteration.Text)
                 Assert.Equal("Times New Roman - Arab", transliteration.FontName)
                 Assert.DoesNotContain("Terjemah Elvitro 2019", Document().Text)
                 For i = 0 To Main.jmlter - 1
                     Main.listTerjemah(i).cek = kept(i)
                 Next
                 SetPressed("cbMultiTrans", False)
             End Sub)
    End Sub

    <Fact>
    Public Sub NothingToInsertDisablesTheButton()
        OnUi(Sub()
                 Choose("1. Al-Fatihah", 1, 1)
                 For Each kind In {"cbAyah", "cbIsyarat", "cbTrans"}
                     SetPressed(kind, False)
                 Next
                 ' Ribbon returns the host's output; with no content kind chosen the button
                 ' reports itself disabled and nothing is typed.
                 Assert.Contains("bt_stamp is disabled", Ribbon("bt_stamp"))
                 Assert.Equal("", Document().Text)
                 SetPressed("cbIsyarat", True)
                 Ribbon("bt_stamp")
                 ' Isyarat alone gives the plain first verse followed by a space and a line break.
                 Assert.Equal("بسم الله الرحمن الرحيم " & vbCrLf, Document().Text)
                 ' The defaults from Choose are restored for the tests that follow.
                 SetPressed("cbAyah", True)
                 SetPressed("cbTrans", True)
             End Sub)
    End Sub
End Class
