''' <summary>
''' A search panel that finds Quran verses, or verses of a chosen translation, and shows the
''' selected verse with the search words coloured blue. The search button calls searchQuran or
''' searchTerjemah and stores the results in hasil. It then adds one surah:ayah label per result to
''' lstHasil, in array order, so a list index is also an index into hasil. Selecting an entry uses
''' that index to pass the surah and ayah to the ribbon, load the verse text or translation, and
''' highlight the query words. The radio buttons choose which of the two overlapping display boxes
''' is shown and set text direction. The translation combo, filled once by a one-shot timer, sets
''' direction and font from listTerjemah.
''' </summary>
Public Class SearchControl
    ''' <summary>
    ''' Filled by btSearch_Click and read by lstHasil_SelectedIndexChanged, so a search must run
    ''' before any selection.
    ''' </summary>
    Dim hasil() As Main.ayahrecord  'untuk simpan hasil pencarian
    Dim udah As Boolean
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub SearchControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub initial()

    End Sub
    Private Sub SearchControl_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Any error, for example when the pane is not available yet, skips the rest of the layout
        ' instead of raising.
        On Error GoTo L0
        Me.Width = Globals.ThisAddIn.SearchPane.Width
        ' Controls keep a 25 px margin. For a 300 px pane they become 275 px wide, and
        ' btSearch.Left becomes 285 minus the button width.
        grRdword.Width = Globals.ThisAddIn.SearchPane.Width - 25
        cbTranslation.Width = Globals.ThisAddIn.SearchPane.Width - 25
        txtSearchq.Width = Globals.ThisAddIn.SearchPane.Width - 25
        lstHasil.Width = Globals.ThisAddIn.SearchPane.Width - 25
        btSearch.Left = Globals.ThisAddIn.SearchPane.Width - 15 - btSearch.Width
        rbTranslation.Left = rbQuran.Left + rbQuran.Width
        richDisplay.Width = Globals.ThisAddIn.SearchPane.Width - 25
        richDisplay.Height = Globals.ThisAddIn.SearchPane.Height - richDisplay.Top - 25
        ' txtTerjemah is placed exactly over richDisplay. The radio buttons decide which of the
        ' two is visible.
        txtTerjemah.Height = richDisplay.Height
        txtTerjemah.Width = richDisplay.Width
        txtTerjemah.Left = richDisplay.Left
        txtTerjemah.Top = richDisplay.Top
        ' Clears any selection in the combo text after a resize.
        cbTranslation.SelectionLength = 0
L0:
    End Sub

    Private Sub rbTranslation_CheckedChanged(sender As Object, e As EventArgs) Handles rbTranslation.CheckedChanged
        ' The query is cleared because the two modes search different text and use different
        ' writing directions.
        txtSearchq.Text = ""
        If rbTranslation.Checked = True Then
            txtSearchq.RightToLeft = RightToLeft.No
            cbTranslation.Enabled = True
            txtTerjemah.Visible = True
            richDisplay.Visible = False
            grRdword.Visible = False
            If listTerjemah(cbTranslation.SelectedIndex).trans_dir = "rtl" Then
                txtTerjemah.RightToLeft = RightToLeft.Yes
                txtSearchq.RightToLeft = RightToLeft.Yes
            Else
                txtTerjemah.RightToLeft = RightToLeft.No
                txtSearchq.RightToLeft = RightToLeft.No
            End If

            ' The combo is rebuilt from the first jmlter entries of listTerjemah, then its text is
            ' set to a fixed default entry name.
            cbTranslation.Items.Clear()
            For i = 0 To jmlter - 1
                cbTranslation.Items.Add(listTerjemah(i).trans_name)
                If listTerjemah(i).trans_name = My.Settings.DefaulTranslation Then
                End If
            Next
            cbTranslation.Text = "Terjemah Elvitro 2019"
        Else
            txtSearchq.RightToLeft = RightToLeft.Yes
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The query is handed to the keyboard dialog through tks and read back from tks after the
        ' modal dialog closes.
        Dim ks As New frmKeyboard
        txtSearchq.Focus()
        tks = txtSearchq.Text
        ks.ShowDialog()
        txtSearchq.Text = tks
        txtSearchq.RightToLeft = RightToLeft.Yes
    End Sub

    Private Sub rbQuran_CheckedChanged(sender As Object, e As EventArgs) Handles rbQuran.CheckedChanged
        txtSearchq.Text = ""
        ' Quran mode searches and shows right-to-left text in richDisplay and disables translation
        ' choice.
        If rbQuran.Checked = True Then
            txtSearchq.RightToLeft = RightToLeft.Yes
            richDisplay.RightToLeft = RightToLeft.Yes
            cbTranslation.Enabled = False
            txtTerjemah.Visible = False
            richDisplay.Visible = True
            grRdword.Visible = False
        Else
            grRdword.Visible = False
        End If
    End Sub
    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click

        Dim i As Integer
        ' An empty query does nothing and leaves the previous results in place.
        If txtSearchq.Text.Length > 0 Then
            lstHasil.Items.Clear()
            If rbQuran.Checked = True Then
                hasil = searchQuran(txtSearchq.Text, False)
            Else
                hasil = searchTerjemah(txtSearchq.Text, listTerjemah(cbTranslation.SelectedIndex).transkey, False)
            End If

            i = 0
            ' If the current input language's display name contains "Arabic", the list is
            ' right-to-left and shows Arabic surah names.
            If InStr(InputLanguage.CurrentInputLanguage.Culture.DisplayName, "Arabic") > 0 Then
                lstHasil.RightToLeft = RightToLeft.Yes
            Else
                lstHasil.RightToLeft = RightToLeft.No
            End If

            If Not IsNothing(hasil) Then
                ' Entries 0 to UBound(hasil)-1 are listed. The label below reports UBound(hasil),
                ' which is the same count.
                For i = 0 To UBound(hasil) - 1
                    If InStr(InputLanguage.CurrentInputLanguage.Culture.DisplayName, "Arabic") > 0 Then
                        lstHasil.Items.Add("[" & surat(hasil(i).surah).nama_arabic & ":" & hasil(i).ayah & "]")
                    Else
                        lstHasil.Items.Add("[" & surat(hasil(i).surah).nama_dun & ":" & hasil(i).ayah & "]")
                    End If

                Next

                Label1.Text = "Ditemukan dalam " & UBound(hasil) & " ayat"
            Else
                Label1.Text = "Kata tidak ditemukan"
            End If
        End If
    End Sub
    ''' <summary>
    ''' One range to colour in richDisplay: start offset and length in characters.
    ''' </summary>
    Private Structure warnain
        Dim st As Integer
        Dim pan As Integer

    End Structure
    Private Sub lstHasil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstHasil.SelectedIndexChanged
        Dim stringasli As String, stringmod As String
        Dim modWords() As String, hrf() As Integer
        Dim hrfmax As Integer
        Dim ksplit As String()
        If lstHasil.SelectedIndex < 0 Then Exit Sub
        ' The query is split on single spaces, so repeated spaces produce empty words.
        ksplit = txtSearchq.Text.Trim.Split(" ")
        Globals.ThisAddIn.oRibbon.setSurahdanAyat(hasil(lstHasil.SelectedIndex).surah, hasil(lstHasil.SelectedIndex).ayah)
        If rbQuran.Checked = True Then
            richDisplay.Text = ambilayahhafs(hasil(lstHasil.SelectedIndex).surah, hasil(lstHasil.SelectedIndex).ayah, 0)
        Else
            txtTerjemah.Text = getTerjemah(listTerjemah(cbTranslation.SelectedIndex).type, listTerjemah(cbTranslation.SelectedIndex).transkey, hasil(lstHasil.SelectedIndex).id)
        End If
        If rbQuran.Checked = True Then
            richDisplay.Visible = True
            stringasli = richDisplay.Text
            stringmod = ""
            modWords = stringmod.Split(" ")
            ReDim hrf(0)
            ' Word mode records, in ascending order, each word position that equals any query word
            ' in hrf, with hrfmax as the count. Exit For stops at the first query word that
            ' matches, so each position is recorded at most once.
            If rdWord.Checked = True Then
                If Not modWords Is Nothing Then
                    For a = 0 To UBound(modWords)
                        If Not ksplit Is Nothing Then
                            For b = 0 To UBound(ksplit)
                                If modWords(a) = ksplit(b) Then
                                    ReDim Preserve hrf(hrfmax)
                                    hrf(hrfmax) = a
                                    hrfmax += 1
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If
            Else
                ' The text is rebuilt word by word, and st tracks where the next word will start.
                richDisplay.Text = stringmod
                Dim nextMatch As Integer = 0
                Dim kk As String() = stringasli.Trim.Split(" ")
                Dim st As Integer = 0
                richDisplay.Text = ""
                ' When hrfmax is 0 the array has an upper bound of -1, so the colouring loop below
                ' does not run.
                Dim warnain1(hrfmax - 1) As warnain
                For a = 0 To UBound(kk)
                    If a = 0 Then
                        richDisplay.Text = kk(a)
                    Else
                        richDisplay.Text = richDisplay.Text & " " & kk(a)
                    End If

                    If hrfmax > 0 Then
                        ' hrf holds matching word positions in ascending order. nextMatch moves
                        ' forward through them and stays on the last one.
                        If hrf(nextMatch) = a Then
                            warnain1(nextMatch).st = st
                            warnain1(nextMatch).pan = kk(a).Length
                            If nextMatch < UBound(hrf) Then
                                nextMatch = nextMatch + 1
                            End If
                        End If
                    End If
                    ' The +1 counts the space added before the next word. For example, after "ab"
                    ' the length is 2 and st is 3, which is where "cd" starts in "ab cd".
                    st = richDisplay.Text.Length + 1
                Next
                richDisplay.Text = richDisplay.Text & "  "
                For n = 0 To UBound(warnain1)
                    ' Each recorded range is selected and coloured blue.
                    richDisplay.SelectionStart = warnain1(n).st
                    richDisplay.SelectionLength = warnain1(n).pan
                    richDisplay.SelectionColor = Color.Blue
                Next
            End If

        Else
            txtTerjemah.Visible = True
            txtTerjemah.Text = getTerjemah(listTerjemah(cbTranslation.SelectedIndex).type, listTerjemah(cbTranslation.SelectedIndex).transkey, hasil(lstHasil.SelectedIndex).id)
            ' All text is first reset to black so highlights from an earlier selection do not
            ' remain.
            txtTerjemah.SelectionStart = 0
            txtTerjemah.SelectionLength = txtTerjemah.Text.Length
            txtTerjemah.SelectionColor = Color.Black
            If Not ksplit Is Nothing Then
                Dim st As Integer
                For n = 0 To UBound(ksplit)
                    st = -1
                    Do
                        ' With RichTextBoxFinds.None the search ignores case. Each search starts
                        ' one character after the previous hit, and the loop ends when Find
                        ' returns -1.
                        st = txtTerjemah.Find(ksplit(n).Trim.ToLower, st + 1, RichTextBoxFinds.None)
                        If st > -1 Then
                            txtTerjemah.SelectionStart = st
                            txtTerjemah.SelectionLength = Len(ksplit(n))
                            txtTerjemah.SelectionColor = Color.Blue
                        End If
                    Loop Until st < 0
                Next
            End If
        End If
    End Sub

    Private Sub cbTranslation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTranslation.SelectedIndexChanged
        ' Errors are skipped statement by statement, for example when no item is selected yet.
        On Error Resume Next
        If listTerjemah(cbTranslation.SelectedIndex).trans_dir = "rtl" Then
            txtTerjemah.RightToLeft = RightToLeft.Yes
            txtSearchq.RightToLeft = RightToLeft.Yes
        Else
            txtTerjemah.RightToLeft = RightToLeft.No
            txtSearchq.RightToLeft = RightToLeft.No
        End If
        fontNya = listTerjemah(cbTranslation.SelectedIndex).fontname
        ' Two entries, matched by their display name, use a fixed font instead of the one listed
        ' for them.
        If (listTerjemah(cbTranslation.SelectedIndex).trans_name = "Tafsir Lengkap Elvitro") Or (listTerjemah(cbTranslation.SelectedIndex).trans_name = "Transliterasi") Then
            fontNya = "Times New Roman - Arab"
        End If
        ' The chosen font is applied at 12 points, regular style.
        txtTerjemah.Font = New Font(fontNya, 12.0!, FontStyle.Regular)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes this handler fill the combo only once.
        Timer1.Enabled = False
        udah = True
        cbTranslation.Items.Clear()
        For i = 0 To jmlter - 1
            cbTranslation.Items.Add(listTerjemah(i).trans_name)
            If listTerjemah(i).trans_name = My.Settings.DefaulTranslation Then
            End If
        Next
        cbTranslation.Text = "Terjemah Elvitro 2019"
    End Sub
End Class
