''' <summary>
''' Lets the user view, reorder and clear ten favourite slots held in Grund.ASet.f1_fav1 to f1_fav9
''' and f1_fav0, each shown beside a fixed Strg+digit label in the second column. On load the image
''' list is built first, then each slot becomes one list row whose icon comes from matching the
''' favourite name against Grund.DATA. Moving and deleting only change row texts; the settings are
''' not written until List_Save runs from OK or from delete-all. The selection handler keeps
''' FavIndex, a 1-based row number, in step with the selected row, and the move and delete buttons
''' act on that row. Grund.InWork is True while the form is open, and ANT24 and ANT24B are cleared
''' on load and set to report a save or a deletion.
''' </summary>
Public Class Form24
    '
    Private FavIndex As Integer
    '
    Private Sub Form24_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set here and cleared in FormClosing, so it stays True exactly while this dialog is open,
        ' whichever way it is closed.
        Grund.InWork = True
        Me.BackColor = Grund.ASet.f7_Color0
        LabBottom.BackColor = Grund.ASet.f7_Color3
        LabCopyright.BackColor = Grund.ASet.f7_Color3
        ' Dark mode uses fixed greys for the list and all six buttons; otherwise only the list
        ' takes the theme colours.
        If Grund.ASet.f1_DarkMode = True Then
            ListData.BackColor = Color.FromArgb(10, 10, 10)
            ListData.ForeColor = Color.White
            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Oben.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Unten.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Del.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_DelAll.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_Oben.BackColor = Color.FromArgb(70, 70, 70)
            But_Unten.BackColor = Color.FromArgb(70, 70, 70)
            But_Del.BackColor = Color.FromArgb(70, 70, 70)
            But_DelAll.BackColor = Color.FromArgb(70, 70, 70)
            But_OK.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
            But_Oben.ForeColor = Color.White
            But_Unten.ForeColor = Color.White
            But_Del.ForeColor = Color.White
            But_DelAll.ForeColor = Color.White
        Else
            ListData.BackColor = Grund.ASet.f7_Color0
            ListData.ForeColor = Grund.ASet.f7_Color1
        End If
        ' Images must exist before List_Read, because List_Read_DataID takes its fallback icon
        ' from the image count and uses DATA ART values as indices into this list.
        Form24_Images()
        List_Read()
        '
        Grund.ANT24 = False
        ' Both result flags start False and OK starts disabled, so a dialog closed without changes
        ' reports nothing; any move or delete enables OK.
        Grund.ANT24B = False
        But_OK.Enabled = False
        '
    End Sub
    '
    Private Sub Form24_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes like the cancel button, skipping List_Save so pending moves and deletions
        ' are dropped.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    '
    Private Sub Form24_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including OK and delete-all, so the busy flag is released each
        ' time.
        Grund.InWork = False
    End Sub
    '
    Private Sub Form24_Images()
        '
        DataImages.Images.Clear()
        '
        DataImages.Images.Add(Grund.ImgCC(0)) 'NullDatensatz
        DataImages.Images.Add(Grund.ImgCC(1)) 'Leer
        DataImages.Images.Add(Grund.ImgCC(2)) 'Neu
        DataImages.Images.Add(Grund.ImgCC(3)) 'Löschen
        DataImages.Images.Add(Grund.ImgCC(4)) 'Ändern
        DataImages.Images.Add(Grund.ImgCC(5)) 'suchen
        DataImages.Images.Add(Grund.ImgCC(6))
        DataImages.Images.Add(Grund.ImgCC(7))
        DataImages.Images.Add(Grund.ImgCC(8))
        DataImages.Images.Add(My.Resources.ad_016) 'Datensatz
        'Index 9
        DataImages.Images.Add(Grund.ImgOrd16(0)) 'Person
        DataImages.Images.Add(Grund.ImgOrd16(0)) 'Person
        DataImages.Images.Add(Grund.ImgOrd16(9)) 'Firma
        DataImages.Images.Add(Grund.ImgOrd16(9)) 'Firma
        DataImages.Images.Add(Grund.ImgCC(0)) 'NullDatensatz
        DataImages.Images.Add(My.Resources.minus_16) 'WennDatensaltz nicht da
        DataImages.Images.Add(My.Resources.dat_top_16)
        DataImages.Images.Add(My.Resources.dat_down_16)
        DataImages.Images.Add(My.Resources.dat_null_16)
        ' ImageCountNull records 19, the number of images added so far, which is also the index of
        ' the first image of the next block.
        Grund.ImageCountNull = DataImages.Images.Count
        DataImages.Images.Add(Grund.ImgOrd16(5)) 'Unternehmen
        DataImages.Images.Add(Grund.ImgOrd16(2)) 'Ansprechpartner
        DataImages.Images.Add(Grund.ImgOrd16(3)) 'Lieferadresse
        DataImages.Images.Add(Grund.ImgOrd16(4)) 'Kontakt
        DataImages.Images.Add(Grund.ImgOrd16(1)) 'trader
        DataImages.Images.Add(Grund.ImgOrd16(6)) 'lager
        DataImages.Images.Add(Grund.ImgOrd16(7)) 'Buecher
        DataImages.Images.Add(Grund.ImgOrd16(8)) 'Verkaeufer
        DataImages.Images.Add(Grund.ImgOrd16(0)) 'Person
        ' Form22ImageCount records 28, the start index of the second block of nine images.
        Grund.Form22ImageCount = DataImages.Images.Count
        DataImages.Images.Add(Grund.ImgOrd16(5)) 'Unternehmen
        DataImages.Images.Add(Grund.ImgOrd16(2)) 'Ansprechpartner
        DataImages.Images.Add(Grund.ImgOrd16(3)) 'Lieferadresse()
        DataImages.Images.Add(Grund.ImgOrd16(4)) 'Kontakt()
        DataImages.Images.Add(Grund.ImgOrd16(1)) 'trader
        DataImages.Images.Add(Grund.ImgOrd16(6)) 'lager
        DataImages.Images.Add(Grund.ImgOrd16(7)) 'Buecher
        DataImages.Images.Add(Grund.ImgOrd16(8)) 'Verkaeufer
        DataImages.Images.Add(Grund.ImgOrd16(0)) 'Person
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(Grund.ImgCC(0)) 'NullDatensatz
        DataImages.Images.Add(Grund.ImgCC(1)) 'Leer
        DataImages.Images.Add(Grund.ImgCC(2)) 'Neu
        DataImages.Images.Add(Grund.ImgCC(3)) 'Del
        DataImages.Images.Add(Grund.ImgCC(4)) 'Edit
        DataImages.Images.Add(Grund.ImgCC(5)) 'Such
        DataImages.Images.Add(Grund.ImgCC(6))
        DataImages.Images.Add(Grund.ImgCC(7))
        DataImages.Images.Add(Grund.ImgCC(8))
        ' The list ends with 48 images; this last one, index 47, is the fallback icon
        ' List_Read_DataID returns for empty or unmatched favourites.
        DataImages.Images.Add(My.Resources.minus_16)
        '
    End Sub
    '
    Private Function List_Read_DataID(sFav As String) As Integer
        ' Errors are ignored, so a failed lookup keeps whatever was already assigned: the fallback
        ' index or a found ART value.
        On Error Resume Next
        '
        List_Read_DataID = DataImages.Images.Count - 1
        '
        If sFav = "" Then Exit Function
        Dim x As Integer
        Dim lID As Integer
        '
        For x = 1 To Grund.DataSumme
            ' Linear search over DATA from index 1; the first entry whose BEZ equals the favourite
            ' text wins and its ART is used directly as the image index.
            If sFav = Grund.DATA(x).BEZ Then
                lID = Grund.DATA(x).ART
                Exit For
            End If
        Next
        ' No match, or an ART of zero, leaves lID at 0 and keeps the fallback; a name found with
        ' ART 21 shows image 21.
        If lID > 0 Then List_Read_DataID = lID
        On Error GoTo 0
        '
    End Function
    '
    Private Sub List_Read()
        ' Any error inside the build is skipped, so a row can be missing rather than the form
        ' failing to open.
        On Error Resume Next
        '
        Dim s, w As String
        Dim x, y, z, i As Integer
        '
        ListData.BeginUpdate()
        ListData.SmallImageList = DataImages
        '
        'Datensatz
        s = Grund.ASet.f1_fav1
        x = List_Read_DataID(Grund.ASet.f1_fav1)
        If s = "" Then s = "Leer"
        ' Column one holds the favourite name and column two its fixed shortcut label; an empty
        ' slot shows the text Leer, which List_Save turns back into an empty string.
        Dim item1 As New ListViewItem(New String() {s, "Strg+1"}, x)
        ' Tag holds the shortcut digit, 1 to 9 and then 0, in the same row order 0 to 9 that
        ' List_Save writes back.
        item1.Tag = 1
        Dim daten0 = item1
        ListData.Items.AddRange(New ListViewItem() {daten0})
        'Datensatz
        s = Grund.ASet.f1_fav2
        x = List_Read_DataID(Grund.ASet.f1_fav2)
        If s = "" Then s = "Leer"
        Dim item2 As New ListViewItem(New String() {s, "Strg+2"}, x)
        item2.Tag = 2
        Dim daten1 = item2
        ListData.Items.AddRange(New ListViewItem() {daten1})
        'Datensatz
        s = Grund.ASet.f1_fav3
        x = List_Read_DataID(Grund.ASet.f1_fav3)
        If s = "" Then s = "Leer"
        Dim item3 As New ListViewItem(New String() {s, "Strg+3"}, x)
        item3.Tag = 3
        Dim daten2 = item3
        ListData.Items.AddRange(New ListViewItem() {daten2})
        'Datensatz
        s = Grund.ASet.f1_fav4
        x = List_Read_DataID(Grund.ASet.f1_fav4)
        If s = "" Then s = "Leer"
        Dim item4 As New ListViewItem(New String() {s, "Strg+4"}, x)
        item4.Tag = 4
        Dim daten3 = item4
        ListData.Items.AddRange(New ListViewItem() {daten3})
        'Datensatz
        s = Grund.ASet.f1_fav5
        x = List_Read_DataID(Grund.ASet.f1_fav5)
        If s = "" Then s = "Leer"
        Dim item5 As New ListViewItem(New String() {s, "Strg+5"}, x)
        item5.Tag = 5
        Dim daten4 = item5
        ListData.Items.AddRange(New ListViewItem() {daten4})
        'Datensatz
        s = Grund.ASet.f1_fav6
        x = List_Read_DataID(Grund.ASet.f1_fav6)
        If s = "" Then s = "Leer"
        Dim item6 As New ListViewItem(New String() {s, "Strg+6"}, x)
        item6.Tag = 6
        Dim daten5 = item6
        ListData.Items.AddRange(New ListViewItem() {daten5})
        'Datensatz
        s = Grund.ASet.f1_fav7
        x = List_Read_DataID(Grund.ASet.f1_fav7)
        If s = "" Then s = "Leer"
        Dim item7 As New ListViewItem(New String() {s, "Strg+7"}, x)
        item7.Tag = 7
        Dim daten6 = item7
        ListData.Items.AddRange(New ListViewItem() {daten6})
        'Datensatz
        s = Grund.ASet.f1_fav8
        x = List_Read_DataID(Grund.ASet.f1_fav8)
        If s = "" Then s = "Leer"
        Dim item8 As New ListViewItem(New String() {s, "Strg+8"}, x)
        item8.Tag = 8
        Dim daten7 = item8
        ListData.Items.AddRange(New ListViewItem() {daten7})
        'Datensatz
        s = Grund.ASet.f1_fav9
        x = List_Read_DataID(Grund.ASet.f1_fav9)
        If s = "" Then s = "Leer"
        Dim item9 As New ListViewItem(New String() {s, "Strg+9"}, x)
        item9.Tag = 9
        Dim daten8 = item9
        ListData.Items.AddRange(New ListViewItem() {daten8})
        'Datensatz
        s = Grund.ASet.f1_fav0
        x = List_Read_DataID(Grund.ASet.f1_fav0)
        If s = "" Then s = "Leer"
        ' Slot 0 comes last, so row index 9 maps to f1_fav0 and Strg+0.
        Dim item0 As New ListViewItem(New String() {s, "Strg+0"}, x)
        item0.Tag = 0
        Dim daten9 = item0
        ListData.Items.AddRange(New ListViewItem() {daten9})
        '
        If ListData.Items.Count > 0 Then
            ' Sized first to the cell contents, then to the header text.
            ListData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            ListData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        End If
        '
        If Grund.Form24_Edit <> "" Then
            For x = 0 To ListData.Items.Count - 1
                If ListData.Items(x).SubItems(0).Text = Grund.Form24_Edit Then
                    ListData.Items(x).Selected = True
                    i = x + 1
                    Exit For
                End If
            Next
            ' No match falls back to the first row.
            If i = 0 Then ListData.Items(0).Selected = True
        Else
            ListData.Items(0).Selected = True
        End If
        ' Gives the list focus so the selection is visible and the keyboard acts on it.
        ListData.Select()
        ListData.EndUpdate()
        '
        On Error GoTo 0
        '
    End Sub
    '
    Private Sub List_Save()
        '
        'List-Laden
        Grund.ASet.f1_fav1 = ListData.Items(0).Text
        ' Rows are written back by position, not by Tag: row 0 to f1_fav1 through row 9 to
        ' f1_fav0, which is how moving a row gives the favourite a new shortcut.
        Grund.ASet.f1_fav2 = ListData.Items(1).Text
        Grund.ASet.f1_fav3 = ListData.Items(2).Text
        Grund.ASet.f1_fav4 = ListData.Items(3).Text
        Grund.ASet.f1_fav5 = ListData.Items(4).Text
        Grund.ASet.f1_fav6 = ListData.Items(5).Text
        Grund.ASet.f1_fav7 = ListData.Items(6).Text
        Grund.ASet.f1_fav8 = ListData.Items(7).Text
        Grund.ASet.f1_fav9 = ListData.Items(8).Text
        Grund.ASet.f1_fav0 = ListData.Items(9).Text
        '
        'Leer
        If Grund.ASet.f1_fav1 = "Leer" Then Grund.ASet.f1_fav1 = ""
        ' Placeholder rows are stored as empty strings; a favourite whose actual name is Leer is
        ' stored as empty as well.
        If Grund.ASet.f1_fav2 = "Leer" Then Grund.ASet.f1_fav2 = ""
        If Grund.ASet.f1_fav3 = "Leer" Then Grund.ASet.f1_fav3 = ""
        If Grund.ASet.f1_fav4 = "Leer" Then Grund.ASet.f1_fav4 = ""
        If Grund.ASet.f1_fav5 = "Leer" Then Grund.ASet.f1_fav5 = ""
        If Grund.ASet.f1_fav6 = "Leer" Then Grund.ASet.f1_fav6 = ""
        If Grund.ASet.f1_fav7 = "Leer" Then Grund.ASet.f1_fav7 = ""
        If Grund.ASet.f1_fav8 = "Leer" Then Grund.ASet.f1_fav8 = ""
        If Grund.ASet.f1_fav9 = "Leer" Then Grund.ASet.f1_fav9 = ""
        If Grund.ASet.f1_fav0 = "Leer" Then Grund.ASet.f1_fav0 = ""
        '
    End Sub
    '
    Private Sub ListData_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListData.ItemSelectionChanged
        '
        FavIndex = e.ItemIndex + 1
        ' FavIndex is the 1-based row number, so row index 3 gives 4; the event also fires when a
        ' row is deselected, and FavIndex takes that row's number too. Delete is offered only for
        ' rows that are not placeholders.
        If e.Item.Text <> "Leer" Then
            But_Del.Enabled = True
        Else
            But_Del.Enabled = False
        End If
        '
        If FavIndex > 1 Then
            ' Up is disabled on the first row and down on the tenth, which keeps the move
            ' handlers' indices inside rows 0 to 9.
            But_Oben.Enabled = True
        Else
            But_Oben.Enabled = False
        End If
        If FavIndex < 10 Then
            But_Unten.Enabled = True
        Else
            But_Unten.Enabled = False
        End If
        '
    End Sub
    '
    Private Sub But_Oben_Click(sender As Object, e As EventArgs) Handles But_Oben.Click
        ' Only the texts of two adjacent rows are swapped; the shortcut column and Tag stay in
        ' place, so the entry takes the slot above. With FavIndex 4, rows 2 and 3 swap and row 2
        ' becomes selected. The selection handler disables this button on row 1, which keeps o - 2
        ' at zero or above.
        If FavIndex > 0 And FavIndex < 11 Then
            Dim o As Integer = FavIndex
            Dim s As String = ListData.Items(o - 2).Text
            ListData.Items(o - 2).Text = ListData.Items(o - 1).Text
            ListData.Items(o - 1).Text = s
            ListData.Items(o - 2).Selected = True
            ' Icons are reset to index 0, or to index 1 for Leer, not to the record-type icon
            ' List_Read_DataID chose.
            If ListData.Items(o - 2).Text = "Leer" Then
                ListData.Items(o - 2).ImageIndex = 1
            Else
                ListData.Items(o - 2).ImageIndex = 0
            End If
            If ListData.Items(o - 1).Text = "Leer" Then
                ListData.Items(o - 1).ImageIndex = 1
            Else
                ListData.Items(o - 1).ImageIndex = 0
            End If
            ListData.Select()
            ' Focus returns to the button while the selection has moved with the entry, so
            ' pressing again keeps moving the same favourite.
            But_Oben.Focus()
            ' An enabled OK marks unsaved changes.
            But_OK.Enabled = True
        End If
    End Sub
    '
    Private Sub But_Unten_Click(sender As Object, e As EventArgs) Handles But_Unten.Click
        ' Mirror of the up move: with FavIndex 4, rows 3 and 4 swap and row 4 is selected. The
        ' button is disabled on row 10, so o stays at most 9.
        If FavIndex > 0 And FavIndex < 11 Then
            Dim o As Integer = FavIndex
            Dim s As String = ListData.Items(o - 1).Text
            ListData.Items(o - 1).Text = ListData.Items(o).Text
            ListData.Items(o).Text = s
            ListData.Items(o).Selected = True
            If ListData.Items(o).Text = "Leer" Then
                ListData.Items(o).ImageIndex = 1
            Else
                ListData.Items(o).ImageIndex = 0
            End If
            If ListData.Items(o - 1).Text = "Leer" Then
                ListData.Items(o - 1).ImageIndex = 1
            Else
                ListData.Items(o - 1).ImageIndex = 0
            End If
            ListData.Select()
            But_Unten.Focus()
            But_OK.Enabled = True
        End If
    End Sub
    '
    Private Sub But_Del_Click(sender As Object, e As EventArgs) Handles But_Del.Click
        ' Only the row is blanked and the settings change when OK saves, but ANT24B is set now and
        ' stays True even if the dialog is then cancelled.
        ListData.Items(FavIndex - 1).Text = "Leer"
        ListData.Items(FavIndex - 1).ImageIndex = 1
        Grund.ANT24B = True
        But_Del.Enabled = False
        But_OK.Enabled = True
    End Sub
    '
    Private Sub But_DelAll_Click(sender As Object, e As EventArgs) Handles But_DelAll.Click
        If ListData.Items.Count > 0 Then
            ' All rows are cleared only when the confirmation returns Grund.JA.
            If Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie alle Favoriten entfernen?", "") = Grund.JA Then
                Dim x As Integer
                For x = 0 To ListData.Items.Count - 1
                    ListData.Items(x).Text = "Leer"
                    ListData.Items(x).ImageIndex = 1
                Next
                But_OK.Enabled = True
                ' Unlike a single delete, this saves at once and sets both flags before closing,
                ' so no OK press is needed.
                List_Save()
                Grund.ANT24 = True
                Grund.ANT24B = True
                Me.Close()
            End If
        End If
    End Sub
    '
    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        ' ANT24 is set before saving and closing, marking that the slots were rewritten from the
        ' list.
        Grund.ANT24 = True
        List_Save()
        Me.Close()
    End Sub
    '
    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        ' Closes without List_Save, so the settings keep the values they had before the dialog
        ' opened.
        Me.Close()
    End Sub

    '
End Class
