''' <summary>The rules of Main that the ribbon and the panes rest on.</summary>
Public Class MainTests
    <Fact>
    Public Sub VerseIdsCountTheVersesBeforeTheSurah()
        OnUi(Sub()
                 ' pos_ayat counts the verses before the surah: Al-Fatihah starts at 0 and has 7,
                 ' so surah 2 starts at 7; idx(114, 6) is 6236, the last verse.
                 Assert.Equal(0, Main.surat(1).pos_ayat)
                 Assert.Equal(7, Main.surat(2).pos_ayat)
                 Assert.Equal(6236, Main.idx(114, 6))
                 Assert.Equal("١١٤", Main.arabicnumber(114))
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchGivesNothingOrTheMatchesWithASpareSlot()
        OnUi(Sub()
                 Assert.Null(Main.searchQuran("زلزلة", False))
                 Assert.Null(Main.searchTerjemah("gempa", "elvitro", False))
                 Dim found = Main.searchTerjemah("ALLAH", "elvitro", False)
                 ' Four matches give UBound 4: the array has one spare slot at the end, whose
                 ' surah stays 0.
                 Assert.Equal(4, UBound(found))
                 Assert.Equal({1, 1, 1}, {found(0).surah, found(0).ayah, found(0).id})
                 Assert.Equal({112, 2, 6223}, {found(3).surah, found(3).ayah, found(3).id})
                 Assert.Equal(0, found(4).surah)
             End Sub)
    End Sub

    <Fact>
    Public Sub ArabicSearchIgnoresHarakatOnBothSides()
        OnUi(Sub()
                 Dim plain = Main.searchQuran("قل هو الله أحد", False)
                 Dim voweled = Main.searchQuran("قُلْ هُوَ", False)
                 ' One match gives UBound 1, and the voweled query finds the same verse id, 6222.
                 Assert.Equal(1, UBound(plain))
                 Assert.Equal(6222, plain(0).id)
                 Assert.Equal(6222, voweled(0).id)
             End Sub)
    End Sub
End Class
