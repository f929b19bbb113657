Imports System.Collections.Specialized
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The add-in's shared state and its data: the surahs, the verses in the Hafs and isyarat texts,
''' the translations and the themes, read by load from the text files in pathnya (the folder data
''' beside the add-in's assembly), one record a line with fields split by "|".
''' </summary>
Public Module Main
    Public Structure suratRecord
        Dim nama_dun As String
        Dim nama_arabic As String
        Dim jumlah_ayat As Integer
        ''' <summary>The number of verses before this surah.</summary>
        Dim pos_ayat As Integer
    End Structure

    Public Structure terjemahRecord
        Dim trans_name As String
        Dim type As String
        Dim transkey As String
        Dim trans_dir As String
        Dim fontname As String
        ''' <summary>Inserted with the others when several translations are inserted at once.</summary>
        Dim cek As Boolean
    End Structure

    Public Structure temaRecord
        Dim tema As String
        Dim surah As Integer
        Dim minAyat As Integer
        Dim maxAyat As Integer
    End Structure

    Public Structure ayahrecord
        Dim surah As Integer
        Dim ayah As Integer
        Dim id As Integer
    End Structure

    Public applicationObject As Microsoft.Office.Interop.Word.Application
    Public tgBrowse, tgSearch, tgMultiple, udahpancing As Boolean
    Public fontNya, temanya, judulnya, nama_doc, pathnya, tks As String
    Public arabfontsize, jmlEnter, jmlter As Integer
    Public surat(114) As suratRecord
    ''' <summary>The translations at 0 To jmlter - 1, and one spare empty record at jmlter.</summary>
    Public listTerjemah() As terjemahRecord
    Public tema As New List(Of temaRecord)
    Private hafs, isyarat As Dictionary(Of Integer, String)
    Private ReadOnly terjemah As New Dictionary(Of String, Dictionary(Of Integer, String))

    Public Sub load()
        pathnya = Path.Combine(Path.GetDirectoryName(New Uri(GetType(Main).Assembly.CodeBase).LocalPath), "data")
        Dim before As Integer = 0
        For Each f In Records("surah.txt")
            surat(CInt(f(0))) = New suratRecord With {.nama_dun = f(1), .nama_arabic = f(2), .jumlah_ayat = CInt(f(3)), .pos_ayat = before}
            before += CInt(f(3))
        Next
        hafs = Verses("hafs.txt")
        isyarat = Verses("isyarat.txt")
        Dim list = Records("terjemah.txt")
        jmlter = list.Count
        ReDim listTerjemah(jmlter)
        For i = 0 To jmlter - 1
            Dim f = list(i)
            listTerjemah(i) = New terjemahRecord With {.transkey = f(0), .type = f(1), .trans_name = f(2), .trans_dir = f(3),
                                                       .fontname = If(storedFont(f(0)), f(4)), .cek = getDisplay(f(0))}
            terjemah(f(0)) = Verses(f(0) & ".txt")
        Next
        tema.Clear()
        For Each f In Records("tema.txt")
            tema.Add(New temaRecord With {.tema = f(0), .surah = CInt(f(1)), .minAyat = CInt(f(2)), .maxAyat = CInt(f(3))})
        Next
        arabfontsize = CInt(My.Settings.ArabicFontSize)
    End Sub

    Private Function Records(file As String) As List(Of String())
        Return System.IO.File.ReadAllLines(Path.Combine(pathnya, file), Text.Encoding.UTF8).Where(Function(l) l.Trim() <> "").Select(Function(l) l.Split("|"c)).ToList()
    End Function

    ''' <summary>A verse text file (surah|ayah|text) keyed by the verses' ids.</summary>
    Private Function Verses(file As String) As Dictionary(Of Integer, String)
        Return Records(file).ToDictionary(Function(f) idx(CInt(f(0)), CInt(f(1))), Function(f) f(2))
    End Function

    Public Function idx(surah As Integer, ayah As Integer) As Integer
        Return surat(surah).pos_ayat + ayah
    End Function

    ''' <summary>A verse's Arabic text.</summary>
    Public Function ambilayahhafs(surah As Integer, ayah As Integer, version As Integer) As String
        Return ayat(hafs, surah, ayah)
    End Function

    ''' <summary>A verse's text in the isyarat mushaf.</summary>
    Public Function ambilayahisyarat(surah As Integer, ayah As Integer, version As Integer) As String
        Return ayat(isyarat, surah, ayah)
    End Function

    ''' <summary>A verse's text ending in a space, since the insertion joins verses as they come; "" when the data lacks it.</summary>
    Private Function ayat(texts As Dictionary(Of Integer, String), surah As Integer, ayah As Integer) As String
        Dim text As String = ""
        Return If(texts.TryGetValue(idx(surah, ayah), text), text & " ", "")
    End Function

    Public Function getTerjemah(type As String, transkey As String, id As Integer) As String
        Dim text As String = ""
        terjemah(transkey).TryGetValue(id, text)
        Return text
    End Function

    Public Function arabicnumber(n As Integer) As String
        Return String.Concat(n.ToString().Select(Function(c) ChrW(&H660 + AscW(c) - AscW("0"c))))
    End Function

    ''' <summary>Verses whose Arabic text holds the query, both read without harakat.</summary>
    Public Function searchQuran(text As String, root As Boolean) As ayahrecord()
        Dim query = tanpaHarakat(text.Trim())
        Return cari(hafs, Function(v) tanpaHarakat(v).Contains(query))
    End Function

    ''' <summary>Verses whose text in one translation holds the query, ignoring case.</summary>
    Public Function searchTerjemah(text As String, transkey As String, root As Boolean) As ayahrecord()
        Return cari(terjemah(transkey), Function(v) v.IndexOf(text.Trim(), StringComparison.OrdinalIgnoreCase) >= 0)
    End Function

    Private Function tanpaHarakat(s As String) As String
        Return Regex.Replace(s, "[\u0610-\u061A\u0640\u064B-\u065F\u0670\u06D6-\u06ED]", "")
    End Function

    ''' <summary>The matching verses in order and one spare slot at the end, or Nothing when none matches.</summary>
    Private Function cari(verses As Dictionary(Of Integer, String), match As Func(Of String, Boolean)) As ayahrecord()
        Dim found As New List(Of ayahrecord)
        For Each id In verses.Keys.OrderBy(Function(k) k)
            If match(verses(id)) Then
                Dim s = Array.FindLastIndex(surat, Function(r) r.jumlah_ayat > 0 AndAlso r.pos_ayat < id)
                found.Add(New ayahrecord With {.surah = s, .ayah = id - surat(s).pos_ayat, .id = id})
            End If
        Next
        If found.Count = 0 Then Return Nothing
        found.Add(New ayahrecord())
        Return found.ToArray()
    End Function

    ''' <summary>Whether a translation is inserted with the others, as stored in My.Settings.MultiTrans.</summary>
    Public Function getDisplay(transkey As String) As Boolean
        Return My.Settings.MultiTrans IsNot Nothing AndAlso My.Settings.MultiTrans.Contains(transkey)
    End Function

    Public Sub UpdateStatnama(stat As String, transkey As String)
        Dim shown = If(My.Settings.MultiTrans, New StringCollection())
        shown.Remove(transkey)
        If stat = "1" Then shown.Add(transkey)
        My.Settings.MultiTrans = shown
        My.Settings.Save()
    End Sub

    ''' <summary>The font stored for a translation in My.Settings.MultiTranFont (entries "transkey|font"), or Nothing.</summary>
    Private Function storedFont(transkey As String) As String
        If My.Settings.MultiTranFont Is Nothing Then Return Nothing
        Return My.Settings.MultiTranFont.Cast(Of String)().Where(Function(e) e.StartsWith(transkey & "|")).Select(Function(e) e.Substring(transkey.Length + 1)).FirstOrDefault()
    End Function

    Public Sub UpdateFontnama(font As String, transkey As String)
        Dim fonts = If(My.Settings.MultiTranFont, New StringCollection())
        Dim old = storedFont(transkey)
        If old IsNot Nothing Then fonts.Remove(transkey & "|" & old)
        fonts.Add(transkey & "|" & font)
        My.Settings.MultiTranFont = fonts
        My.Settings.Save()
    End Sub
End Module
