Imports Microsoft.Office.Core

''' <summary>The ribbon's comboBoxes, options and settings, used through Word's stand-in.</summary>
Public Class RibbonTests
    ''' <summary>
    ''' Carries only an Id, so a test can call ribbon callbacks such as OnChange and getPressed
    ''' directly, as Word would.
    ''' </summary>
    Private Class RibbonControl
        Implements IRibbonControl
        Public Property Id As String Implements IRibbonControl.Id
    End Class

    <Fact>
    Public Sub ChoosingSurahAndVersesKeepsTheListsTogether()
        OnUi(Sub()
                 ' Surah 112 resets the first verse to 1 and lists its four verses.
                 Ribbon("surahFrom 112. Al-Ikhlas")
                 Assert.Contains("text ""1"", 4 items: 1 | 2 | 3 | 4", Ribbon("show ayahFrom"))
                 ' With first verse 2, the last-verse list holds only 2 to 4.
                 Ribbon("ayahFrom 2")
                 Assert.Contains("text ""2"", 3 items: 2 | 3 | 4", Ribbon("show ayahto"))
                 Ribbon("ayahto 4")
                 ' A name matching no surah leaves both verse lists at 1 with four items.
                 Ribbon("surahFrom 999. Tidak Ada")
                 Assert.Contains("text ""1"", 4 items", Ribbon("show ayahFrom"))
                 Assert.Contains("text ""1"", 4 items", Ribbon("show ayahto"))
             End Sub)
    End Sub

    <Fact>
    Public Sub InsertionOptionsAreSavedAndReadBackByANewRibbon()
        OnUi(Sub()
                 ' It is turned off and then clicked, so it ends pressed through the ribbon's own
                 ' click handling.
                 SetPressed("tgBracket", False)
                 Ribbon("tgBracket")
                 SetPressed("tgAlamat", True)
                 Globals.ThisAddIn.oRibbon.OnChange(New RibbonControl With {.Id = "cbJmlCol"}, "8")
                 ' Reload rereads what was stored, so the check sees the saved value.
                 Settings.Reload()
                 Assert.Equal("8", Settings.jmlColumn)
                 ' A second QKRibbon must read back the pressed states that the first one left in
                 ' the settings.
                 Dim fresh As New QKRibbon()
                 Assert.True(fresh.getPressed(New RibbonControl With {.Id = "tgBracket"}))
                 Assert.True(fresh.getPressed(New RibbonControl With {.Id = "tgAlamat"}))
                 Assert.True(fresh.getPressed(New RibbonControl With {.Id = "cbAyah"}))
                 ' Settings outlast this test, so both toggles are turned off again for later
                 ' tests.
                 SetPressed("tgBracket", False)
                 SetPressed("tgAlamat", False)
             End Sub)
    End Sub

    <Fact>
    Public Sub SwitchNeedsTwoKindsAndEnterNeedsSeveralVersesWithoutSwitch()
        OnUi(Sub()
                 ' With one kind of text checked, tgSwitch stays disabled; checking translation as
                 ' well makes two kinds and enables it.
                 SetPressed("cbAyah", True)
                 SetPressed("cbIsyarat", False)
                 SetPressed("cbTrans", False)
                 Assert.Contains("disabled", Ribbon("show tgSwitch"))
                 SetPressed("cbTrans", True)
                 Assert.Contains("enabled", Ribbon("show tgSwitch"))
                 ' Surah 1 resets the first verse to 1, so last verse 1 is a single verse, for
                 ' which tgEnter is disabled and refuses a click.
                 Ribbon("surahFrom 1. Al-Fatihah")
                 Ribbon("ayahto 1")
                 Assert.Contains("disabled", Ribbon("show tgEnter"))
                 Assert.Contains("tgEnter is disabled", Ribbon("tgEnter"))
                 Ribbon("ayahto 3")
                 Assert.Contains("enabled", Ribbon("show tgEnter"))
                 ' With switch on, tgEnter is disabled even over three verses.
                 SetPressed("tgSwitch", True)
                 Assert.Contains("disabled", Ribbon("show tgEnter"))
                 SetPressed("tgSwitch", False)
                 SetPressed("cbIsyarat", True)
             End Sub)
    End Sub

    <Fact>
    Public Sub TranslationAndFontChoicesGoToTheNextInsertionAndAreSaved()
        OnUi(Sub()
                 SetPressed("tgSwitch", False)
                 Ribbon("surahFrom 112. Al-Ikhlas")
                 Ribbon("cbTranslation English Translation")
                 Ribbon("cbFont DejaVu Serif")
                 Ribbon("cbSize 12")
                 Ribbon("cbArabFontSize 20")
                 Assert.Contains("cbArabName is disabled", Ribbon("cbArabName Amiri"))
                 ' The document is emptied so its first run is the stamped Arabic and its last run
                 ' is the translation.
                 NewText()
                 Ribbon("bt_stamp")
                 Dim translation = Document().Runs.Last()
                 Assert.Contains("Say: He is God, the One.", translation.Text)
                 Assert.Equal("DejaVu Serif", translation.FontName)
                 Assert.Equal(12.0!, translation.Size)
                 ' The Arabic size is read as SizeBi, the complex-script size.
                 Assert.Equal(20.0!, Document().Runs.First().SizeBi)
                 Settings.Reload()
                 Assert.Equal({"English Translation", "DejaVu Serif", "12", "20"},
                              {Settings.Translation, Settings.TranslationFontDefault, Settings.TranslationSize, Settings.ArabicFontSize})
                 ' StartupTests' Word reads settings from the same scratch folder, so the values
                 ' it expects are put back.
                 Ribbon("cbTranslation Terjemah Elvitro 2019")
                 Ribbon("cbFont Arial")
                 Ribbon("cbSize 10")
                 Ribbon("cbArabFontSize 14")
             End Sub)
    End Sub
End Class
