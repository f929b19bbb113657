Imports Microsoft.Office.Core
Imports Office = Microsoft.Office.Core

<System.Runtime.InteropServices.ComVisible(True)>
Public Class QKRibbon
    Implements Office.IRibbonExtensibility

    ''' <summary>
    ''' Ribbon interface handed over in Ribbon_Load. Every InvalidateControl call below goes through
    ''' it, so none of the setters or handlers that redraw controls can run before Ribbon_Load has
    ''' stored it.
    ''' </summary>
    Private ribbon As IRibbonUI
    ''' <summary>
    ''' teks_Surah, teks_From and teks_To hold the current selection: a surah and an inclusive verse
    ''' range. teks_From &lt;= teks_To is kept by the ayahto handler. Page_C and jmlColumn mirror
    ''' the page and column combo boxes. versionnya is passed to the verse lookups and also controls
    ''' whether cbArabName is enabled.
    ''' </summary>
    Dim teks_Surah, teks_From, teks_To, Page_C, versionnya, jmlColumn As Integer
    ''' <summary>
    ''' Formatting options for inserted text. Most are loaded from and saved back to My.Settings.
    ''' useWordbyWord and useRoot only live in memory.
    ''' </summary>
    Dim tglBrowse, tglSearch, useBracket, useEnter, useSwitch, UseTandaAyat, useWordbyWord, useRoot, useAddress, useBorder As Boolean
    ''' <summary>
    ''' insertAyah, insertTranslation and insertIsyarat select which kinds of text cetak writes.
    ''' switchEnabled is True when at least two of those three are on. pageInsert and multiTrans
    ''' come from check boxes.
    ''' </summary>
    Dim insertIsyarat, insertAyah, insertTranslation, pageInsert, multiTrans, tgAlamat, switchEnabled As Boolean
    ''' <summary>
    ''' enterEnabled starts False by Boolean default. So tgEnter stays disabled until the ayahto
    ''' handler or the tgSwitch toggle sets it.
    ''' </summary>
    Dim tgBracket, tgTandaAyat, enterEnabled As Boolean
    ''' <summary>
    ''' The installed font families feed both font combo boxes. The same index is used in
    ''' GetItemCount and isidata, so item i is always Families(i).
    ''' </summary>
    Dim allFonts As New Drawing.Text.InstalledFontCollection
    ''' <summary>
    ''' Font name used for Arabic verse text by tulisayat; it is set in Ribbon_Load.
    ''' </summary>
    Dim fontAyahName As String
    Public Sub New()
        ' Restores the persisted choices so the ribbon opens in the state the user last saved.
        insertAyah = My.Settings.InsertAyah
        insertIsyarat = My.Settings.insertIsyarat
        insertTranslation = My.Settings.InsertTranslation
        useBracket = My.Settings.UseBrcket
        useEnter = My.Settings.UseEnter
        UseTandaAyat = My.Settings.UseTandaAyat
        useSwitch = My.Settings.UseSwitch
        useAddress = My.Settings.UseAddress
        useWordbyWord = My.Settings.ByWord
        useBorder = My.Settings.useBorder

        ' Example: ayah plus translation gives True; isyarat alone gives False. The same test is
        ' repeated in the cbAyah, cbTrans and cbIsyarat handlers and in cetak, so all of them must
        ' stay in step.
        If (insertAyah And insertTranslation) Or (insertAyah And insertIsyarat) Or (insertTranslation And insertIsyarat) Then
            switchEnabled = True
        Else
            switchEnabled = False
        End If
    End Sub
    Function GetCustomUI(ribbonID As String) As String Implements IRibbonExtensibility.GetCustomUI
        ' Returns the ribbon XML embedded in the assembly; GetResourceText matches the name
        ' ignoring case.
        Return GetResourceText("QuranElvitroSimple.QKRibbon.xml")
    End Function
    ''' <summary>
    ''' The ribbon calls this once when the XML's onLoad fires. It keeps the IRibbonUI and starts
    ''' the selection at surah 1, verse 1.
    ''' </summary>
    Public Sub Ribbon_Load(ribbonUI As IRibbonUI)
        ribbon = ribbonUI
        teks_Surah = 1
        teks_From = 1
        teks_To = 1
        fontAyahName = "LANRODEX Isep Misbah"

        insertAyah = My.Settings.InsertAyah

    End Sub
    ''' <summary>
    ''' Lets other code push a one-verse selection into the ribbon. The three combo boxes are
    ''' invalidated so the ribbon calls getText again and shows the new values.
    ''' </summary>
    Public Sub setSurahdanAyat(surah As Integer, ayah As Integer)
        teks_Surah = surah
        teks_From = ayah
        teks_To = ayah

        ribbon.InvalidateControl("surahFrom")
        ribbon.InvalidateControl("ayahFrom")
        ribbon.InvalidateControl("ayahto")
    End Sub
    ''' <summary>
    ''' Overload for a range. ayahto is stored as given, without the range check that the ayahto
    ''' OnChange handler applies.
    ''' </summary>
    Public Sub setSurahdanAyat(surah As Integer, ayah As Integer, ayahto As Integer)
        teks_Surah = surah
        teks_From = ayah
        teks_To = ayahto
        ribbon.InvalidateControl("surahFrom")
        ribbon.InvalidateControl("ayahFrom")
        ribbon.InvalidateControl("ayahto")
    End Sub
    ''' <summary>
    ''' Label callback that returns a fixed string for whatever control uses it.
    ''' </summary>
    Public Function ayam(control As Office.IRibbonControl) As String
        Return "Ini percobaan dari code"
    End Function
    ''' <summary>
    ''' Toggle-state callback for the three pane toggles. Any other id falls out of the Select, and
    ''' a Boolean function then returns False.
    ''' </summary>
    Public Function IsButtonToggled(control As Office.IRibbonControl) As Boolean
        Select Case control.Id
            Case "tgBrowse"
                Return tgBrowse
            Case "tgSearch"
                Return tgSearch
            Case "settingMulti"
                Return tgMultiple
        End Select
    End Function
    ''' <summary>
    ''' Shared onAction for toggles and check boxes. pressed is the control's new state. Persisted
    ''' options are written to My.Settings and saved before the in-memory flag is updated.
    ''' </summary>
    Public Sub onActionTogle(control As Office.IRibbonControl, pressed As Boolean)
        Select Case control.Id
            Case "tgBrowse"
                Globals.ThisAddIn.togleBrowse(pressed)
                ' The pane flags are flipped rather than set from pressed, so they stay right only
                ' while each click arrives exactly once.
                tgBrowse = Not tgBrowse
            Case "tgSearch"
                Globals.ThisAddIn.togleSearch(pressed)
                tgSearch = Not tgSearch
            Case "settingMulti"
                Globals.ThisAddIn.togleMultiple(pressed)
                tgMultiple = Not tgMultiple
            Case "tgBracket"
                My.Settings.UseBrcket = pressed
                My.Settings.Save()
                useBracket = pressed
            Case "tgEnter"
                My.Settings.UseEnter = pressed
                My.Settings.Save()
                useEnter = pressed
            Case "tgTandaAyat"
                My.Settings.UseTandaAyat = pressed
                My.Settings.Save()
                UseTandaAyat = pressed
            Case "tgSwitch"
                My.Settings.UseSwitch = pressed
                My.Settings.Save()
                useSwitch = pressed

                ' Switch mode writes text verse by verse, where a line-break option has no
                ' meaning. So turning it on clears useEnter and disables tgEnter. Turning it off
                ' re-enables tgEnter whatever the current range is.
                If useSwitch = True Then
                    enterEnabled = False
                    useEnter = False
                Else
                    enterEnabled = True
                End If

                ' Redraw tgEnter so it queries isEnabled and getPressed again.
                ribbon.InvalidateControl("tgEnter")
            Case "tgAlamat"
                My.Settings.UseAddress = pressed
                My.Settings.Save()
                useAddress = pressed
            Case "tgWordbyWord"
                useWordbyWord = pressed
            Case "tgRoot"
                useRoot = pressed
            Case "bt_stamp"
                cetak()
            Case "cbAyah"
                insertAyah = pressed
                My.Settings.InsertAyah = insertAyah
                My.Settings.Save()
                ' Recomputes switchEnabled from the new set of text kinds, then redraws tgSwitch
                ' and bt_stamp. bt_stamp's enabled state depends on at least one kind being
                ' chosen.
                If (insertAyah And insertTranslation) Or (insertAyah And insertIsyarat) Or (insertTranslation And insertIsyarat) Then
                    switchEnabled = True
                Else
                    switchEnabled = False
                End If
                ribbon.InvalidateControl("tgSwitch")
                ribbon.InvalidateControl("bt_stamp")
            Case "cbTrans"
                insertTranslation = pressed
                ' Choosing translation or isyarat leaves page mode. pageInsert is only cleared in
                ' memory and checkPage is not invalidated here.
                pageInsert = False
                My.Settings.InsertTranslation = insertTranslation
                My.Settings.Save()
                ribbon.InvalidateControl("bt_stamp")
                If (insertAyah And insertTranslation) Or (insertAyah And insertIsyarat) Or (insertTranslation And insertIsyarat) Then
                    switchEnabled = True
                Else
                    switchEnabled = False
                End If
                ribbon.InvalidateControl("tgSwitch")
            Case "cbIsyarat"
                insertIsyarat = pressed
                pageInsert = False
                ribbon.InvalidateControl("bt_stamp")

                My.Settings.insertIsyarat = insertIsyarat
                My.Settings.Save()
                If (insertAyah And insertTranslation) Or (insertAyah And insertIsyarat) Or (insertTranslation And insertIsyarat) Then
                    switchEnabled = True
                Else
                    switchEnabled = False
                End If
                ribbon.InvalidateControl("tgSwitch")
            Case "checkPage"
                ' Page mode clears the verse and translation flags in memory only. Their saved
                ' settings and switchEnabled stay as they were, and only the two check boxes are
                ' redrawn.
                pageInsert = pressed
                insertAyah = False
                insertTranslation = False
                ribbon.InvalidateControl("cbAyah")
                ribbon.InvalidateControl("cbTrans")
            Case "cbMultiTrans"
                multiTrans = pressed
            Case "tgBorder"
                useBorder = pressed
                My.Settings.useBorder = pressed
                My.Settings.Save()


        End Select
    End Sub
    ''' <summary>
    ''' Maps each control id to an embedded bitmap. An id not listed returns Nothing, so that
    ''' control gets no image.
    ''' </summary>
    Public Function imageSuper_GetImage(control As Office.IRibbonControl) As Bitmap
        Select Case control.Id
            Case "tgBrowse"
                Return My.Resources.quran
            Case "tgSearch"
                Return My.Resources.search
            Case "tgBracket"
                Return My.Resources.bracket1
            Case "tgEnter"
                Return My.Resources.download
            Case "qna"
                Return My.Resources.icon_tanya_jawab_msi
            Case "tarifMSI"
                Return My.Resources.icon_ta_rif_msi
            Case "pedIsyarat"
                Return My.Resources.pedoman
            Case "pandIsyarat"
                Return My.Resources.panduan
            Case "tgTandaAyat"
                Return My.Resources.tanda_ayat
            Case "tgSwitch"
                Return My.Resources.switch2
            Case "tgAlamat"
                Return My.Resources.location
            Case "tgWordbyWord"
                Return My.Resources.wordbyword2
            Case "tgRoot"
                Return My.Resources.rootword
            Case "bt_stamp"
                Return My.Resources.write
            Case "settingMulti"
                Return My.Resources.font
            Case "set"
                Return My.Resources.setting
            Case "about"
                Return My.Resources.elvitro_quran
            Case "pengesahan"
                Return My.Resources.Stempel_Lajnah
            Case "tema"
                Return My.Resources.list_tema
        End Select
    End Function
    ''' <summary>
    ''' Item counts for dynamic combo boxes; they must agree with the index arithmetic in isidata.
    ''' Example for ayahto: a surah with 7 verses and teks_From = 3 gives 7 - 3 + 1 = 5 items, which
    ''' isidata labels 3 to 7. Earlier verses cannot be picked as the end of the range.
    ''' </summary>
    Public Function GetItemCount(control As Office.IRibbonControl) As Integer
        Select Case control.Id
            Case "surahFrom"
                Return 114
            Case "ayahFrom"
                Return Main.surat(teks_Surah).jumlah_ayat
            Case "ayahto"
                Return Main.surat(teks_Surah).jumlah_ayat - teks_From + 1
            Case "cbArabName"
                Return allFonts.Families.Length
            Case "cbFont"
                Return allFonts.Families.Length
            Case "cbPage"
                Return 604
            Case "cbJmlCol"
                Return 10
            Case "cbTranslation"
                ' jmlter comes from shared state outside this class. The translation loops in
                ' cetak run from 0 to jmlter inclusive.
                Return jmlter
            Case "temaquran"
                Return 500
        End Select
    End Function
    ''' <summary>
    ''' Label for item index of a combo box. Indexes are zero-based, so surahs and pages get +1.
    ''' Column counts start at 6, giving items 6 to 15 for the 10 items reported.
    ''' </summary>
    Public Function isidata(control As Office.IRibbonControl, index As Integer) As String
        Dim item As String = ""
        Select Case control.Id
            Case "surahFrom"
                ' Builds labels such as "1. " plus the surah's nama_dun. OnChange rebuilds this
                ' exact format to find which surah was picked, so both must change together.
                item = index + 1 & ". " & Main.surat(index + 1).nama_dun
            Case "ayahFrom"
                item = (index + 1).ToString()
            Case "ayahto"
                item = (teks_From + index).ToString()
            Case "cbArabName"
                item = allFonts.Families(index).Name
            Case "cbFont"
                item = allFonts.Families(index).Name
            Case "cbPage"
                item = (index + 1).ToString()
            Case "cbJmlCol"
                item = (index + 6).ToString()
            Case "cbTranslation"
                item = listTerjemah(index).trans_name
            Case "temaquran"
                item = Main.tema(index + 1).tema


        End Select
        Return item
    End Function
    ''' <summary>
    ''' Text shown in a combo box's edit field. Values come from the current selection fields or
    ''' straight from My.Settings.
    ''' </summary>
    Public Function getText(control As Office.IRibbonControl) As String
        Dim text As String = ""
        Select Case control.Id
            Case "surahFrom"
                text = teks_Surah & ". " & Main.surat(teks_Surah).nama_dun
            Case "ayahFrom"
                text = teks_From.ToString
            Case "ayahto"
                text = teks_To.ToString
            Case "cbPage"
                text = Page_C.ToString()
            Case "cbArabFontSize"
                text = My.Settings.ArabicFontSize
                ' Also copies the saved Arabic size into arabfontsize, which tulisayat uses. This
                ' seeds it when the ribbon first draws that box. Integer.Parse throws if the
                ' stored value is not a whole number.
                arabfontsize = Integer.Parse(My.Settings.ArabicFontSize)
            Case "cbJmlCol"
                text = jmlColumn.ToString
            Case "cbTranslation"
                text = My.Settings.Translation
            Case "cbFont"
                text = My.Settings.TranslationFontDefault
            Case "cbSize"
                text = My.Settings.TranslationSize
            Case "temaquran"
                text = "test"

        End Select
        Return text
    End Function
    ''' <summary>
    ''' Called with the text the user picked or typed. Selection fields are validated here.
    ''' Settings-backed boxes are saved straight away.
    ''' </summary>
    Public Sub OnChange(control As Office.IRibbonControl, text As String)
        Select Case control.Id
            Case "surahFrom"
                ' Looks for the surah whose label equals text. If nothing matches, teks_Surah is
                ' unchanged, but the verse range is still reset to 1–1 below.
                For i As Integer = 1 To 114
                    Dim item As String = i & ". " & Main.surat(i).nama_dun
                    If item = text Then
                        teks_Surah = i
                        Exit For
                    End If
                Next
                teks_From = 1
                teks_To = 1
                ribbon.InvalidateControl("ayahFrom")
                ribbon.InvalidateControl("ayahto")
            Case "ayahFrom"
                Dim ayah As Integer
                ' Only a number between 1 and the surah's verse count is accepted, and it
                ' collapses the range to that one verse. Both boxes are redrawn either way, so
                ' rejected input is replaced by the stored value.
                If Integer.TryParse(text, ayah) AndAlso ayah >= 1 AndAlso ayah <= Main.surat(teks_Surah).jumlah_ayat Then
                    teks_From = ayah
                    teks_To = ayah
                End If
                ribbon.InvalidateControl("ayahFrom")
                ribbon.InvalidateControl("ayahto")
            Case "ayahto"
                Dim ayah As Integer
                ' The end verse must lie between teks_From and the last verse. For example, with
                ' teks_From = 4, typing 2 is ignored and teks_To keeps its value.
                If Integer.TryParse(text, ayah) AndAlso ayah >= teks_From AndAlso ayah <= Main.surat(teks_Surah).jumlah_ayat Then teks_To = ayah
                ribbon.InvalidateControl("ayahto")
                ' The line-break option is allowed only for a real range outside switch mode. A
                ' single verse, or switch mode with two or more kinds selected, disables it and
                ' clears useEnter.
                If teks_From = teks_To Then
                    enterEnabled = False
                    useEnter = False
                ElseIf switchEnabled = True And useSwitch = True Then
                    enterEnabled = False
                    useEnter = False
                Else
                    enterEnabled = True
                End If
                ribbon.InvalidateControl("tgEnter")
            Case "cbArabName"
                My.Settings.ArabicFontName = text
                My.Settings.Save()
            Case "cbArabFontSize"
                ' Integer.Parse throws on text that is not a whole number. In that case neither
                ' arabfontsize nor the setting changes.
                arabfontsize = Integer.Parse(text)
                My.Settings.ArabicFontSize = arabfontsize
                My.Settings.Save()
            Case "cbPage"
                ' Page_C is kept only in memory; Integer.Parse throws on non-numeric text.
                Page_C = Integer.Parse(text)
            Case "cbJmlCol"
                My.Settings.jmlColumn = Integer.Parse(text)
                jmlColumn = My.Settings.jmlColumn
                My.Settings.Save()
            Case "cbTranslation"
                My.Settings.Translation = text
                My.Settings.Save()
            Case "cbFont"
                My.Settings.TranslationFontDefault = text
                My.Settings.Save()
            Case "cbSize"
                My.Settings.TranslationSize = text
                My.Settings.Save()
            Case "cbWotdTrans"
                My.Settings.root = text
                My.Settings.Save()

            Case "TemaQuran"
        End Select
    End Sub
    ''' <summary>
    ''' Enabled-state callback. Ids not tested here fall through and return False.
    ''' </summary>
    Public Function isEnabled(control As Office.IRibbonControl) As Boolean
        If control.Id = "cbArabName" Then
            ' cetak sets versionnya to 0, so after any insert this box reports disabled.
            If versionnya = 0 Then
                Return False
            Else
                Return True
            End If
        ElseIf control.Id = "tgSwitch" Then
            Return switchEnabled
        ElseIf control.Id = "" Then
            Return switchEnabled
        ElseIf control.Id = "tgAlamat" Then
            Return True
        ElseIf control.Id = "tgEnter" Then
            Return enterEnabled
        ElseIf control.Id = "bt_stamp" Then
            ' The insert button is usable as long as at least one kind of text is selected.
            If (insertAyah Or insertIsyarat Or insertTranslation) Then
                Return True
            Else
                Return False
            End If
        End If

    End Function
    ''' <summary>
    ''' Form opened last by onActionButton; it is closed before the next button action runs.
    ''' </summary>
    Private frm As Form
    Sub onActionButton(ByVal control As Office.IRibbonControl)
        If frm Is Nothing = False Then
            frm.Close()
        End If

        Select Case control.Id
            Case "bt_stamp"
                ' udahpancing is cleared before cetak runs, and cetak clears it again when it
                ' finishes.
                udahpancing = False
                cetak()
            Case "about"
                frm = New About
                frm.ShowDialog()
            Case "pengesahan"
                frm = New frmTTQIW()
                frm.ShowDialog()
            Case "qna"
                ' judulnya and nama_doc are filled in before the pdfViewer form is created and
                ' shown modally.
                judulnya = "Tanya-Jawab MSI"
                nama_doc = "Buku Tanya Jawab Tentang MSI dan Layanan Pentashihan.pdf"
                frm = New pdfViewer
                frm.ShowDialog()
            Case "tarifMSI"
                judulnya = "Ta’rif MSI"
                nama_doc = "Ta'rif MSI.pdf"
                frm = New pdfViewer
                frm.ShowDialog()
            Case "pedIsyarat"
                judulnya = "Pedoman Mushaf Isyarat"
                nama_doc = "BUKU PEDOMAN MEMBACA MUSHAF AL-QUR’AN BAGI PDSRW_LANRODEX.pdf"
                frm = New pdfViewer
                frm.ShowDialog()
            Case "pandIsyarat"
                ' If the guide file is not on disk, the download form runs modally first. Then
                ' Process.Start opens the file with its associated program.
                If Not IO.File.Exists(download.guidePath()) Then
                    frm = New download
                    frm.ShowDialog()
                End If
                Process.Start(download.guidePath())
        End Select

    End Sub
    ''' <summary>
    ''' Older insert routine. Its switch mode needs both verse and translation selected. Outside
    ''' switch mode, isyarat only follows the Arabic text or the translation block. It builds
    ''' addresses and brackets the same way cetak does.
    ''' </summary>
    Private Sub cetakold()
        jmlEnter = 0
        versionnya = 0
        Dim ayat As String = ""
        ' Per-verse branch: each verse is written as Arabic, then translations, then isyarat.
        If insertAyah And insertTranslation Then
            If useSwitch Then
                For i = teks_From To teks_To
                    ayat = ambilayahhafs(teks_Surah, i, versionnya)
                    If UseTandaAyat Then
                        ayat = ayat & " " & arabicnumber(i) & " "
                    End If
                    If useBracket Then
                        ayat = "﴿ " & ayat & " ﴾"
                    End If
                    If useAddress Then
                        ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ":" & i & ")"
                    End If
                    If Not useBorder Then ayat &= vbCrLf
                    tulisayat(ayat)

                    '====PENTING=====
                    If multiTrans = False Then
                        cetakDefaultTranslation(i, False, True)
                    Else
                        For ii As Integer = 0 To jmlter
                            If listTerjemah(ii).cek = True Then
                                ayat = Main.getTerjemah(listTerjemah(ii).type, listTerjemah(ii).transkey, Main.idx(teks_Surah, i))
                                If listTerjemah(ii).trans_dir = "rtl" Then
                                    ayat = ayat & " (" & arabicnumber(i) & ")"
                                Else
                                    ayat = i & ".  " & ayat
                                End If
                                If useAddress Then
                                    If listTerjemah(ii).trans_dir = "rtl" Then
                                        ayat = ayat & " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ":" & i & ")"
                                    Else
                                        ayat = ayat & " (" & surat(teks_Surah).nama_dun & "/" & teks_Surah & ":" & i & ")"
                                    End If
                                End If
                                ayat = ayat & vbCr
                                tulisTerjemah(ayat, i, ii)
                            End If
                        Next
                    End If
                    If insertIsyarat Then
                        ayat = ambilayahisyarat(teks_Surah, i, versionnya)
                        If UseTandaAyat Then
                            ayat = ayat & " " & arabicnumber(i) & " "
                        End If
                        If useBracket Then
                            ayat = "﴿ " & ayat & " ﴾"
                        End If
                        If useAddress Then
                            ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ":" & i & ")"
                        End If
                        If Not useBorder Then ayat &= vbCrLf
                        tulistanda(ayat)
                    End If
                Next
            Else
                ' Block branch: every verse of the range is joined into one Arabic string and
                ' written once. Then a paragraph break is typed, followed by the translations
                ' verse by verse and an optional isyarat block.
                If useBracket Then
                    ayat = "﴿ "
                End If
                jmlEnter = 0
                For i = teks_From To teks_To
                    ayat = ayat & ambilayahhafs(teks_Surah, i, versionnya)
                    If UseTandaAyat Then
                        ayat = ayat & " " & arabicnumber(i) & " " & IIf(i <> teks_To, " ", "")
                    End If

                    If useEnter And i <> teks_To Then
                        ayat &= vbCrLf
                    End If
                    If useEnter Then
                        jmlEnter += 1
                    End If
                Next
                If useBracket Then
                    ayat = ayat & "﴾ "
                End If
                If useAddress Then
                    If teks_From = teks_To Then
                        ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & ")"
                    Else
                        ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & "-" & teks_To & ")"
                    End If
                End If
                tulisayat(ayat)
                cariIndexTerjemah(My.Settings.Translation)
                Main.applicationObject.Selection.TypeParagraph()
                For i = teks_From To teks_To
                    '====PENTING=====
                    If multiTrans = False Then
                        cetakDefaultTranslation(i, False, True)
                    Else
                        For ii As Integer = 0 To jmlter
                            If listTerjemah(ii).cek = True Then
                                ayat = Main.getTerjemah(listTerjemah(ii).type, listTerjemah(ii).transkey, Main.idx(teks_Surah, i))
                                If listTerjemah(ii).trans_dir = "rtl" Then
                                    ayat = ayat & " (" & arabicnumber(i) & ")"
                                Else
                                    ayat = i & ".  " & ayat
                                End If
                                ayat = ayat & vbCr
                                tulisTerjemah(ayat, i, ii)
                            End If
                        Next
                    End If
                Next
                If insertIsyarat Then
                    If useBracket Then
                        ayat = "﴿ "
                    End If
                    jmlEnter = 0
                    For i = teks_From To teks_To
                        ayat = ayat & ambilayahisyarat(teks_Surah, i, versionnya)
                        If UseTandaAyat Then
                            ayat = ayat & " " & arabicnumber(i) & " " & IIf(i <> teks_To, " ", "")
                        End If
                        If useEnter And i <> teks_To Then
                            ayat &= vbCrLf
                        End If
                        If useEnter Then
                            jmlEnter += 1
                        End If
                    Next
                    If useBracket Then
                        ayat = ayat & "﴾ "
                    End If
                    If useAddress Then
                        If teks_From = teks_To Then
                            ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & ")"
                        Else
                            ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & "-" & teks_To & ")"
                        End If
                    End If

                    tulistanda(ayat)
                End If
            End If
        Else
            If insertAyah Then
                If useBracket Then
                    ayat = "﴿"
                End If
                For i = teks_From To teks_To
                    ayat = ayat + ambilayahhafs(teks_Surah, i, versionnya)
                    If UseTandaAyat Then
                        ayat = ayat & " " & arabicnumber(i) & " " & IIf(i <> teks_To, " ", "")
                    End If
                    If useEnter And i <> teks_To Then
                        ayat &= vbCrLf
                    End If
                    If useEnter Then
                        jmlEnter += 1
                    End If
                Next

                If useBracket Then
                    ayat = ayat & "﴾ "
                End If
                If useAddress Then
                    ' In this branch the address always uses the from-to form, even when the range
                    ' is a single verse.
                    ayat = ayat & " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & "-" & teks_To & ")"
                End If
                tulisayat(ayat)
                If insertIsyarat Then
                    If useBracket Then
                        ayat = "﴿ "
                    End If
                    jmlEnter = 0
                    For i = teks_From To teks_To
                        ayat = ayat + ambilayahisyarat(teks_Surah, i, versionnya)
                        If UseTandaAyat Then
                            ayat = ayat & " " & arabicnumber(i) & " " & IIf(i <> teks_To, " ", "")
                        End If
                        If useEnter And i <> teks_To Then
                            ayat &= vbCrLf
                        End If
                        If useEnter Then
                            jmlEnter += 1
                        End If
                    Next
                    If useBracket Then
                        ayat = ayat & "﴾ "
                    End If
                    If useAddress Then
                        If teks_From = teks_To Then
                            ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & ")"
                        Else
                            ayat = ayat & " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & "-" & teks_To & ")"
                        End If

                    End If
                    tulistanda(ayat)
                End If
            ElseIf insertTranslation Then
                cariIndexTerjemah(My.Settings.Translation)
                ayat = ""

                For i = teks_From To teks_To
                    '====PENTING=====
                    If multiTrans = False Then
                        cetakDefaultTranslation(i, False, True)
                    Else
                        For ii As Integer = 0 To jmlter
                            If listTerjemah(ii).cek = True Then
                                ayat = Main.getTerjemah(listTerjemah(ii).type, listTerjemah(ii).transkey, Main.idx(teks_Surah, i))
                                If listTerjemah(ii).trans_dir = "rtl" Then
                                    ayat = ayat & " (" & arabicnumber(i) & ")"
                                Else
                                    ayat = i & ".  " & ayat
                                End If
                                If useAddress Then
                                    ' The address is appended to every translation line with the
                                    ' whole range, not just the one verse.
                                    ayat = ayat & " (" & surat(teks_Surah).nama_dun & "/" & teks_Surah & ":" & teks_From & "-" & teks_To & ")"
                                End If
                                ayat = ayat & vbCr
                                tulisTerjemah(ayat, i, ii)
                            End If
                        Next
                    End If
                Next
                If insertIsyarat Then
                    If useBracket Then
                        ayat = "﴿ "
                    End If
                    jmlEnter = 0
                    For i = teks_From To teks_To
                        ayat = ayat + ambilayahisyarat(teks_Surah, i, versionnya)
                        If UseTandaAyat Then
                            ayat = ayat & " " & arabicnumber(i) & " " & IIf(i <> teks_To, " ", "")
                        End If
                        If useEnter And i <> teks_To Then
                            ayat &= vbCrLf
                        End If
                        If useEnter Then
                            jmlEnter += 1
                        End If
                    Next
                    If useBracket Then
                        ayat = ayat & "﴾ "
                    End If
                    If useAddress Then
                        If teks_From = teks_To Then
                            ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & ")"
                        Else
                            ayat = ayat & " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & "-" & teks_To & ")"
                        End If

                    End If
                    tulistanda(ayat)
                End If
            ElseIf insertIsyarat Then
                If useBracket Then
                    ayat = "﴿ "
                End If
                jmlEnter = 0
                For i = teks_From To teks_To
                    ayat = ayat + ambilayahisyarat(teks_Surah, i, versionnya)
                    If UseTandaAyat Then
                        ayat = ayat & " " & arabicnumber(i) & " " & IIf(i <> teks_To, " ", "")
                    End If
                    If useEnter And i <> teks_To Then
                        ayat &= vbCrLf
                    End If
                    If useEnter Then
                        jmlEnter += 1
                    End If
                Next
                If useBracket Then
                    ayat = ayat & "﴾ "
                End If
                If useAddress Then
                    If teks_From = teks_To Then
                        ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & ")"
                    Else
                        ayat = ayat & " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & "-" & teks_To & ")"
                    End If

                End If
                tulistanda(ayat)
            End If
        End If
        udahpancing = False
    End Sub
    ''' <summary>
    ''' Writes the selected range into the document at the cursor. Switch mode needs useSwitch plus
    ''' at least two kinds. It interleaves Arabic, isyarat and translation for each verse. Otherwise
    ''' each kind is written as one block over the whole range, in the order Arabic, isyarat,
    ''' translations.
    ''' </summary>
    Private Sub cetak()
        jmlEnter = 0
        versionnya = 0
        Dim ayat As String = ""
        If useSwitch And ((insertAyah And insertTranslation) Or (insertAyah And insertIsyarat) Or (insertTranslation And insertIsyarat)) Then
            ' For each verse, one self-contained string is built, e.g. "﴿ text (n) ﴾
            ' (name/surah:verse)". A line break is added only when useBorder is off.
            For aya = teks_From To teks_To
                If insertAyah Then
                    ayat = ambilayahhafs(teks_Surah, aya, versionnya)
                    If UseTandaAyat Then ayat = ayat & " " & arabicnumber(aya) & " "
                    If useBracket Then ayat = "﴿ " & ayat & " ﴾"
                    If useAddress Then ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ":" & aya & ")"
                    If Not useBorder Then ayat &= vbCrLf
                    tulisayat(ayat)
                End If
                If insertIsyarat Then
                    ayat = ambilayahisyarat(teks_Surah, aya, versionnya)
                    If UseTandaAyat Then ayat = ayat & " " & arabicnumber(aya) & " "
                    If useBracket Then ayat = "﴿ " & ayat & " ﴾"
                    If useAddress Then ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ":" & aya & ")"
                    If Not useBorder Then ayat &= vbCrLf
                    tulistanda(ayat)
                End If
                If insertTranslation Then
                    If multiTrans = False Then
                        cetakDefaultTranslation(aya, False, True)
                    Else
                        ' Multi-translation mode writes every entry whose cek flag is set.
                        ' Right-to-left entries get the verse number after the text; others get
                        ' "n.  " before it.
                        For t As Integer = 0 To jmlter
                            If listTerjemah(t).cek = True Then
                                ayat = Main.getTerjemah(listTerjemah(t).type, listTerjemah(t).transkey, Main.idx(teks_Surah, aya))
                                If listTerjemah(t).trans_dir = "rtl" Then
                                    ayat = ayat & " (" & arabicnumber(aya) & ")"
                                Else
                                    ayat = aya & ".  " & ayat
                                End If
                                If useAddress Then
                                    If listTerjemah(t).trans_dir = "rtl" Then
                                        ayat = ayat & " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ":" & aya & ")"
                                    Else
                                        ayat = ayat & " (" & surat(teks_Surah).nama_dun & "/" & teks_Surah & ":" & aya & ")"
                                    End If
                                End If
                                ayat = ayat & vbCr
                                tulisTerjemah(ayat, aya, t)
                            End If
                        Next
                    End If
                End If
            Next
        Else
            If insertAyah Then
                ' Block mode opens one bracket, appends all verses, then closes it. Example for
                ' verses 2–4 with the verse-mark option: each verse is followed by its number and
                ' a trailing space, plus an extra space between verses. tulisayat later collapses
                ' these doubled spaces.
                If useBracket Then ayat = "﴿ "
                jmlEnter = 0
                For i = teks_From To teks_To
                    ayat = ayat & ambilayahhafs(teks_Surah, i, versionnya)
                    If UseTandaAyat Then
                        ayat = ayat & " " & arabicnumber(i) & " " & IIf(i <> teks_To, " ", "")
                    End If
                    If useEnter And i <> teks_To Then
                        ayat &= vbCrLf
                    End If
                    ' jmlEnter counts every verse while useEnter is on, including the last. A
                    ' 3-verse range gives 3 even though only 2 line breaks are inserted.
                    If useEnter Then
                        jmlEnter += 1
                    End If
                Next
                If useBracket Then
                    ayat = ayat & "﴾ "
                End If
                If useAddress Then
                    ' A single verse gets "surah: n". A range gets "surah: from-to", appended once
                    ' at the end of the block.
                    If teks_From = teks_To Then
                        ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & ")"
                    Else
                        ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & "-" & teks_To & ")"
                    End If
                End If
                tulisayat(ayat & vbCrLf)
            End If
            If insertIsyarat Then
                ' The string is reset here because the Arabic block above left its text in ayat.
                ayat = ""
                If useBracket Then
                    ayat = "﴿ "
                End If
                jmlEnter = 0
                For i = teks_From To teks_To
                    ayat = ayat + ambilayahisyarat(teks_Surah, i, versionnya)
                    If UseTandaAyat Then
                        ayat = ayat & " " & arabicnumber(i) & " " & IIf(i <> teks_To, " ", "")
                    End If
                    If useEnter And i <> teks_To Then
                        ayat &= vbCrLf
                    End If
                    If useEnter Then
                        jmlEnter += 1
                    End If
                Next
                If useBracket Then
                    ayat = ayat & "﴾ "
                End If
                If useAddress Then
                    If teks_From = teks_To Then
                        ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & ")"
                    Else
                        ayat &= " (" & surat(teks_Surah).nama_arabic & "/" & teks_Surah & ": " & teks_From & "-" & teks_To & ")"
                    End If
                End If
                tulistanda(ayat & vbCrLf)
            End If
            If insertTranslation Then
                cariIndexTerjemah(My.Settings.Translation)
                ' Starts a new paragraph so the translations do not join the last Arabic or
                ' isyarat text.
                Main.applicationObject.Selection.TypeParagraph()
                For i = teks_From To teks_To
                    If multiTrans = False Then
                        cetakDefaultTranslation(i, False, True)
                    Else
                        For ii As Integer = 0 To jmlter
                            If listTerjemah(ii).cek = True Then
                                ayat = Main.getTerjemah(listTerjemah(ii).type, listTerjemah(ii).transkey, Main.idx(teks_Surah, i))
                                If listTerjemah(ii).trans_dir = "rtl" Then
                                    ayat = ayat & " (" & arabicnumber(i) & ")"
                                Else
                                    ayat = i & ".  " & ayat
                                End If
                                ayat = ayat & vbCr
                                tulisTerjemah(ayat, i, ii)
                            End If
                        Next
                    End If
                Next
            End If
        End If
        udahpancing = False
    End Sub
    ''' <summary>
    ''' Returns the index of the first entry whose trans_name equals s. If none matches it returns
    ''' 0, so the first translation is used.
    ''' </summary>
    Private Function cariIndexTerjemah(s As String) As Integer
        For i = 0 To listTerjemah.Length - 1
            If listTerjemah(i).trans_name = s Then
                Return i
            End If
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Writes the saved default translation for verse P. The address is added once per selection. A
    ''' single verse gets "surah:P". A range gets "surah:from-to", but only on its last verse.
    ''' Right-to-left translations use arabicnumber for these numbers.
    ''' </summary>
    Private Sub cetakDefaultTranslation(ByVal P As Integer, Optional enter As Boolean = False, Optional j As Boolean = True)

        Dim selectedTranslationIndex As Integer = cariIndexTerjemah(My.Settings.Translation)
        Dim defaultTranslation As String = Main.getTerjemah(listTerjemah(selectedTranslationIndex).type, listTerjemah(selectedTranslationIndex).transkey, Main.idx(teks_Surah, P))
        If listTerjemah(selectedTranslationIndex).trans_dir = "rtl" Then
            defaultTranslation = defaultTranslation & " (" & arabicnumber(P) & ")"
        Else
            defaultTranslation = P & ".  " & defaultTranslation
        End If

        If useAddress Then
            If teks_From = teks_To Then
                If listTerjemah(selectedTranslationIndex).trans_dir = "rtl" Then
                    defaultTranslation = defaultTranslation & " (" & Main.surat(teks_Surah).nama_arabic & "/" & teks_Surah & ":" & arabicnumber(P) & ")"
                Else
                    defaultTranslation = defaultTranslation & " (" & Main.surat(teks_Surah).nama_dun & "/" & teks_Surah & ":" & P & ")"
                End If

            Else
                If P = teks_To Then
                    If listTerjemah(selectedTranslationIndex).trans_dir = "rtl" Then
                        defaultTranslation = defaultTranslation & " (" & Main.surat(teks_Surah).nama_arabic & "/" & teks_Surah & ":" & arabicnumber(teks_From) & "-" & arabicnumber(teks_To) & ")"
                    Else
                        defaultTranslation = defaultTranslation & " (" & Main.surat(teks_Surah).nama_dun & "/" & teks_Surah & ":" & teks_From & "-" & teks_To & ")"
                    End If
                End If
            End If


        End If

        ' enter puts a carriage return before the text. A carriage return is always appended so
        ' the next verse starts on its own paragraph.
        If enter Then defaultTranslation = vbCr & defaultTranslation
        defaultTranslation = defaultTranslation & vbCr
        tulisTerjemah(defaultTranslation, P, selectedTranslationIndex, True)
        ' Clearing temanya after the first verse means tulisTerjemah types the theme text at most
        ' once per insert in this path.
        temanya = ""

    End Sub
    ''' <summary>
    ''' Pressed-state callback for toggles and check boxes. It reads the in-memory flags, which
    ''' onActionTogle keeps in step. cbMultiTrans always reports False whatever multiTrans holds.
    ''' </summary>
    Public Function getPressed(control As Office.IRibbonControl) As Boolean
        Select Case control.Id
            Case "tgBrowse"
                Return tgBrowse
            Case "tgSearch"
                Return tgSearch
            Case "tgBracket"
                Return useBracket
            Case "tgEnter"
                Return useEnter
            Case "tgTandaAyat"
                Return UseTandaAyat
            Case "tgSwitch"
                Return useSwitch
            Case "tgAlamat"
                Return useAddress
            Case "tgWordbyWord"
                Return useWordbyWord
            Case "cbAyah"
                Return insertAyah
            Case "cbTrans"
                Return insertTranslation
            Case "cbIsyarat"
                Return insertIsyarat
            Case "checkPage"
                Return pageInsert
            Case "cbMultiTrans"
                Return False
            Case "tgBorder"
                Return useBorder
        End Select
    End Function
    ''' <summary>
    ''' Types one translation line at the cursor. It first sets direction, size and font from the
    ''' entry at index a. Then it types the translation name as a heading, any theme text, a
    ''' paragraph break and finally teks.
    ''' </summary>
    Private Sub tulisTerjemah(teks As String, p As Integer, Optional a As Integer = -1, Optional def As Boolean = False)
        fontNya = listTerjemah(a).fontname

        ' Two entries, matched by name, use a fixed font. All other entries use the default
        ' translation font from the settings.
        If listTerjemah(a).trans_name = "Tafsir Lengkap Elvitro" Or listTerjemah(a).trans_name = "Transliterasi" Then
            fontNya = "Times New Roman - Arab"
        End If

        ' Right-to-left entries switch the paragraph and run to RTL; all others are forced to LTR.
        ' This stops the direction left by a preceding Arabic write from carrying over.
        If listTerjemah(a).trans_dir = "rtl" And a <> -1 Then
            applicationObject.Selection.RtlPara()
            applicationObject.Selection.RtlRun()
        Else
            applicationObject.Selection.LtrPara()
            applicationObject.Selection.LtrRun()
        End If
        applicationObject.Selection.Font.Size = My.Settings.TranslationSize
        If listTerjemah(a).trans_name = "Tafsir Lengkap Elvitro" Or listTerjemah(a).trans_name = "Transliterasi" Then
            applicationObject.Selection.Font.Name = fontNya
        Else
            applicationObject.Selection.Font.Name = My.Settings.TranslationFontDefault
        End If
        ' With several translations each line carries its name. With one translation the name
        ' appears only above the first verse of the range.
        If multiTrans = True Then
            applicationObject.Selection.TypeText(listTerjemah(a).trans_name)
        Else
            If teks_From = p Then
                applicationObject.Selection.TypeText(listTerjemah(a).trans_name)
            End If
        End If
        If tgBrowse = False AndAlso temanya <> "" Then
            applicationObject.Selection.TypeText(vbCrLf & temanya)
        End If

        applicationObject.Selection.TypeParagraph()
        applicationObject.Selection.TypeText(teks)
    End Sub
    ''' <summary>
    ''' Tidies and types Arabic verse text. Two passes replacing double spaces with single ones turn
    ''' runs of up to four spaces into one, e.g. 4 to 2 to 1. Direction is set right-to-left and the
    ''' complex-script size and font are applied before typing, so the new text picks them up.
    ''' </summary>
    Private Sub tulisayat(teks As String)
        teks = Replace(teks, "  ", " ")
        teks = Replace(teks, "  ", " ")
        teks = LTrim(teks)
        teks = RTrim(teks)
        applicationObject.Selection.RtlPara()
        applicationObject.Selection.RtlRun()
        applicationObject.Selection.RtlPara()
        applicationObject.Selection.Font.SizeBi = arabfontsize
        applicationObject.Selection.Font.NameBi = fontAyahName
        applicationObject.Selection.RtlRun()
        applicationObject.Selection.TypeText(teks)
    End Sub
    ''' <summary>
    ''' Same as tulisayat, but uses a fixed isyarat font and reads the size through
    ''' Main.arabfontsize.
    ''' </summary>
    Private Sub tulistanda(teks As String)
        teks = Replace(teks, "  ", " ")
        teks = Replace(teks, "  ", " ")
        teks = LTrim(teks)
        teks = RTrim(teks)
        applicationObject.Selection.RtlPara()
        applicationObject.Selection.RtlRun()
        applicationObject.Selection.RtlPara()
        applicationObject.Selection.Font.SizeBi = Main.arabfontsize
        applicationObject.Selection.Font.NameBi = "LANRODEX MSI ISYARAT"
        applicationObject.Selection.RtlRun()
        applicationObject.Selection.TypeText(teks)
    End Sub
    ''' <summary>
    ''' Returns True only if a stream to a fixed web address opens. Any exception, such as no
    ''' network or a DNS or HTTP failure, gives False. Both the client and the stream are disposed
    ''' by Using.
    ''' </summary>
    Public Function CheckForInternetConnection() As Boolean
        Try
            Using client = New Net.WebClient()
                Using stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Scans the assembly's manifest resources for a name equal to resourceName ignoring case, and
    ''' returns the whole text of the first match. If no name matches it returns Nothing.
    ''' </summary>
    Private Shared Function GetResourceText(resourceName As String) As String
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim resourceNames As String() = asm.GetManifestResourceNames()
        For i As Integer = 0 To resourceNames.Length - 1
            If String.Compare(resourceName, resourceNames(i), StringComparison.OrdinalIgnoreCase) = 0 Then
                Using resourceReader As System.IO.StreamReader = New System.IO.StreamReader(asm.GetManifestResourceStream(resourceNames(i)))
                    If resourceReader IsNot Nothing Then
                        Return resourceReader.ReadToEnd()
                    End If
                End Using
            End If
        Next
        Return Nothing
    End Function
End Class
