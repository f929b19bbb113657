' Lists translation names with check marks and installed font family names, then ties them
' together: selecting a translation shows its font, picking a font stores it, and a check change
' writes the display state through Main. Positions in cbTransMulti equal indices into
' Main.listTerjemah, which the handlers rely on. lagiUpload is raised while loadIsi sets marks so
' those changes are not written back.
Imports System.Drawing.Text

Public Class MultiTransControl
    Dim multiTrans As New System.Collections.Specialized.StringCollection
    Dim multiFONT As New System.Collections.Specialized.StringCollection
    Dim udah As Boolean
    Dim lagiUpload As Boolean

    Sub loadIsi() 'isinya daftar terjemahan 
        Dim collection As InstalledFontCollection = New InstalledFontCollection()
        ' With On Error Resume Next, a failing step is skipped and the rest of the load still
        ' runs.
        On Error Resume Next
        lagiUpload = True
        lstFont.Items.Clear()
        cbTransMulti.Items.Clear()
        For i = 0 To collection.Families.Length - 1
            lstFont.Items.Add(collection.Families(i).Name)
        Next
        For i = 0 To Main.jmlter - 1
            cbTransMulti.Items.Add(Main.listTerjemah(i).trans_name)


        Next
        ' Each check mark comes from Main.getDisplay for the translation key, and the entry's cek
        ' flag is kept equal to the shown mark.
        For i = 0 To Main.jmlter - 1
            If Main.getDisplay(Main.listTerjemah(i).transkey) Then
                cbTransMulti.SetItemChecked(i, True)
                Main.listTerjemah(i).cek = True
            Else
                cbTransMulti.SetItemChecked(i, False)
                Main.listTerjemah(i).cek = False
            End If

        Next
        lagiUpload = False
    End Sub
    Private Sub MultiTransControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo L0
        ' Sizes follow the add-in's task pane, not this control: for a pane 800 high the
        ' translation list is 200 high at top 40, and the font list fills down to 40 short of the
        ' pane's bottom.
        cbTransMulti.Width = Globals.ThisAddIn.MultiTranslationPane.Width - 25
        cbTransMulti.Left = 10
        cbTransMulti.Height = Globals.ThisAddIn.MultiTranslationPane.Height * 0.25
        cbTransMulti.Top = 40

        lbListFont.Top = cbTransMulti.Top + cbTransMulti.Height + 20
        lstFont.Top = lbListFont.Top + lbListFont.Height + 10
        lstFont.Height = Globals.ThisAddIn.MultiTranslationPane.Height - lstFont.Top - 40
        lstFont.Width = cbTransMulti.Width
        lstFont.Left = 10
        lbListFont.Left = 10
        Label1.Left = 10
L0:

    End Sub


    Private Sub MultiTransControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Sub initial()
        loadIsi()



    End Sub


    Private Sub cbTransMulti_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTransMulti.SelectedIndexChanged
        ' Assigning Text selects the matching font name, which can raise
        ' lstFont_SelectedIndexChanged and store the same name back.
        lstFont.Text = Main.listTerjemah(cbTransMulti.SelectedIndex).fontname

    End Sub

    Private Sub lstFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFont.SelectedIndexChanged
        ' These two entries keep their font, so a pick made while one is selected is not stored;
        ' neither is a pick made while no entry is selected.
        If cbTransMulti.SelectedIndex > -1 And cbTransMulti.Text <> "Tafsir Lengkap Elvitro" And cbTransMulti.Text <> "Transliterasi" Then
            Main.listTerjemah(cbTransMulti.SelectedIndex).fontname = lstFont.Text
            Main.UpdateFontnama(lstFont.Text, Main.listTerjemah(cbTransMulti.SelectedIndex).transkey)
        End If

    End Sub

    Private Sub cbTransMulti_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles cbTransMulti.ItemCheck
        If lagiUpload = False Then
            ' ItemCheck fires before the mark changes, so the new state is read from e.NewValue;
            ' it is saved as "1" or "0" for the selected entry.
            If e.NewValue = CheckState.Checked Then
                Main.listTerjemah(cbTransMulti.SelectedIndex).cek = True
                Main.UpdateStatnama("1", Main.listTerjemah(cbTransMulti.SelectedIndex).transkey)
            Else
                Main.listTerjemah(cbTransMulti.SelectedIndex).cek = False
                Main.UpdateStatnama("0", Main.listTerjemah(cbTransMulti.SelectedIndex).transkey)
            End If

        End If
    End Sub

    Sub debugdeh()
        For i = 0 To Main.jmlter - 1
            Dim cek As Boolean = cbTransMulti.GetItemChecked(i)
        Next
    End Sub
End Class
