' Manages the photo list, the photo preview, drag-and-drop of image files and the edit form's
' buttons for saving, cancelling, link ordering, time entry and contact-list editing. A photo
' choice travels through FotoIndex. Mouse-down and selection change set it from the clicked item's
' Tag, which indexes FF. Enter, double-click or a click on the preview then pass it to
' FotoExists_Add. That method and both drop handlers put the file's bytes and this form's geometry
' into shared Form28 fields, show Form28 modally, and attach the photo only when Form28OK comes
' back set. Form25 and Form20 are fed the same way, through shared variables set before ShowDialog
' and read after it.
Partial Public Class Form2
    Inherits Form

    ''' <summary>
    ''' Both indices are reset before hit-testing, so a click on empty space leaves FotoIndex at 0,
    ''' which the Enter, preview-click and double-click handlers treat as no photo chosen.
    ''' </summary>
    Private Sub ListPro_MouseDown(sender As Object, e As MouseEventArgs) Handles ListPro.MouseDown
        On Error Resume Next
        ItemIndex = 0
        FotoIndex = 0
        Dim LocItemP As ListViewItem = ListPro.GetItemAt(e.X, e.Y)
        ' The item's Tag holds its index into FF. If the Tag can't convert to Integer, the error
        ' is swallowed and the check below forces FotoIndex back to 0.
        If LocItemP IsNot Nothing Then FotoIndex = LocItemP.Tag
        If Err.Number > 0 Then FotoIndex = 0
        On Error GoTo 0
    End Sub

    Private Sub ListPro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListPro.KeyPress
        ' Key code 13 is Enter. The photo is only offered when a positive index was recorded and
        ' an item is still selected.
        If Asc(e.KeyChar) = 13 And FotoIndex > 0 Then
            If ListPro.SelectedItems.Count > 0 Then FotoExists_Add(FotoIndex)
        End If
    End Sub

    Private Sub IconShow_Click(sender As Object, e As EventArgs) Handles IconShow.Click
        ' The photo is offered to the dialog only when a positive index has been recorded.
        If FotoIndex > 0 And ListPro.SelectedItems IsNot Nothing Then FotoExists_Add(FotoIndex)
    End Sub

    ''' <summary>
    ''' Selecting an item loads its file into the preview. Deselecting sets FotoIndex to 0, so a
    ''' later Enter or double-click does nothing until another item is chosen.
    ''' </summary>
    Private Sub ListPro_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListPro.ItemSelectionChanged
        On Error Resume Next
        If e.IsSelected Then
            FotoIndex = e.Item.Tag
            ' The previous image is kept so it can be disposed only after the swap, never while
            ' the preview still shows it. If GetImage returns Nothing, the old image is still
            ' disposed and the preview becomes empty.
            Dim OldImage As Image = IconShow.Image
            IconShow.Image = ListPro_IconShow_GetImage(FotoIndex)
            If OldImage IsNot Nothing AndAlso OldImage IsNot IconShow.Image Then OldImage.Dispose()
        Else
            FotoIndex = 0
        End If
        On Error GoTo 0
    End Sub

    Private Sub ListPro_DoubleClick(sender As Object, e As EventArgs) Handles ListPro.DoubleClick
        If FotoIndex > 0 Then FotoExists_Add(FotoIndex)
    End Sub

    ''' <summary>
    ''' Returns a Bitmap decoded from FF(uIndex)'s file. It returns Nothing when uIndex is 0 or
    ''' negative, or when reading or decoding fails. The file is read fully into a MemoryStream
    ''' first, so the Bitmap keeps only the in-memory stream and never the file on disk.
    ''' </summary>
    Private Function ListPro_IconShow_GetImage(uIndex As Integer) As Image
        On Error Resume Next
        Dim TmpMapp As Bitmap = Nothing
        If uIndex > 0 Then
            ' IconShow.Tag records which FF entry the preview currently shows.
            IconShow.Tag = uIndex
            Cursor = Cursors.WaitCursor
            Dim SteamP As System.IO.Stream = New System.IO.MemoryStream(System.IO.File.ReadAllBytes(FF(uIndex).FsFullPathFile))
            Dim Mapp As New Bitmap(SteamP)
            TmpMapp = Mapp
        End If
        ' Any error in the block above discards a partly built result, so callers get either a
        ' usable Bitmap or Nothing.
        If Err.Number > 0 Then TmpMapp = Nothing
        ' Runs on every path, so the wait cursor set above is always restored.
        Cursor = Cursors.Default
        On Error GoTo 0
        Return TmpMapp
    End Function
    ''' <summary>
    ''' Offers photo FF(ID) to Form28 and, if accepted, attaches it to the current record
    ''' DATA(DataIndex). OPATH captures the remembered photo folder before anything changes, so the
    ''' list is rebuilt only when that folder actually differs afterwards.
    ''' </summary>
    Private Sub FotoExists_Add(ID As Integer)
        On Error Resume Next
        Dim OPATH As String = ASet.f2_FotoFolder
        Form28FotoByte = System.IO.File.ReadAllBytes(FF(ID).FsFullPathFile)
        ' If the file can't be read (missing or locked), the method leaves before any Form28 field
        ' or record value is touched.
        If Err.Number > 0 Then
            On Error GoTo 0
            Exit Sub
        End If
        ' Shared fields carry this form's bounds, window state, the photo bytes and the file name
        ' to Form28. All of them are assigned before ShowDialog.
        Form28Left = Left
        Form28Top = Top
        Form28Width = Width
        Form28Height = Height
        Form28Winstate = WindowState
        Form28PixelSet = True
        Form28FileName = FF(ID).FsName
        Form28.ShowDialog()
        ' Clearing the default-instance reference makes the next access to Form28 create a fresh
        ' dialog instead of reusing the closed one.
        Form28 = Nothing
        If Form28OK Then
            ' The record's FotoOrgPath and the remembered photo folder both take the folder part
            ' of the chosen file, passed through AddBackS.
            DATA(DataIndex).FotoOrgPath = AddBackS(FolderPathOnly(FF(ID).FsFullPathFile))
            ASet.f2_FotoFolder = DATA(DataIndex).FotoOrgPath
            Foto_PicAdd(FF(ID).FsFullPathFile)
            ' ListFoto_Folder reloads the list, so it runs only when the chosen file lies outside
            ' the folder that was listed before.
            If OPATH <> ASet.f2_FotoFolder Then ListFoto_Folder()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Clears all three sort check images, then marks the item matching f2_FotoListSort: 0 for
    ''' FileSortName, 1 for FileSortByte, 2 for FileSortDate. The check image matches the dark or
    ''' light theme. Any other stored value leaves no item marked.
    ''' </summary>
    Private Sub ContextFO_Opening(sender As Object, e As ComponentModel.CancelEventArgs) Handles ContextFO.Opening
        Foto_FileSortName.Image = Nothing : Foto_FileSortByte.Image = Nothing
        Foto_FileSortDate.Image = Nothing
        If ASet.f1_DarkMode Then
            Select Case ASet.f2_FotoListSort
                Case 0
                    Foto_FileSortName.Image = My.Resources.yescheck_dark
                Case 1
                    Foto_FileSortByte.Image = My.Resources.yescheck_dark
                Case 2
                    Foto_FileSortDate.Image = My.Resources.yescheck_dark
            End Select
        Else
            Select Case ASet.f2_FotoListSort
                Case 0
                    Foto_FileSortName.Image = My.Resources.yescheck_white
                Case 1
                    Foto_FileSortByte.Image = My.Resources.yescheck_white
                Case 2
                    Foto_FileSortDate.Image = My.Resources.yescheck_white
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Both file menu items require a chosen photo and re-check that the file exists, because the
    ''' file may have been removed since the list was built.
    ''' </summary>
    Private Sub Foto_FileToExplorer_Click(sender As Object, e As EventArgs) Handles Foto_FileToExplorer.Click
        If FotoIndex > 0 Then
            If IO.File.Exists(FF(FotoIndex).FsFullPathFile) Then OpenDocument_Mark(FF(FotoIndex).FsFullPathFile)
        End If
    End Sub

    Private Sub Foto_FileSystem_Click(sender As Object, e As EventArgs) Handles Foto_FileSystem.Click
        If FotoIndex > 0 Then
            If IO.File.Exists(FF(FotoIndex).FsFullPathFile) Then OpenDocument(FF(FotoIndex).FsFullPathFile, False)
        End If
    End Sub

    ''' <summary>
    ''' Each sort item stores its code in f2_FotoListSort, which ContextFO_Opening reads back to
    ''' place the check mark, and then rebuilds the list in that order.
    ''' </summary>
    Private Sub Foto_FileSortName_Click(sender As Object, e As EventArgs) Handles Foto_FileSortName.Click
        ASet.f2_FotoListSort = 0
        ListFoto_Folder()
    End Sub

    Private Sub Foto_FileSortByte_Click(sender As Object, e As EventArgs) Handles Foto_FileSortByte.Click
        ASet.f2_FotoListSort = 1
        ListFoto_Folder()
    End Sub

    Private Sub Foto_FileSortDate_Click(sender As Object, e As EventArgs) Handles Foto_FileSortDate.Click
        ASet.f2_FotoListSort = 2
        ListFoto_Folder()
    End Sub

    ''' <summary>
    ''' Only the first dropped path is used. It must be non-empty, longer than 3 characters, not a
    ''' folder, and an existing file. A wrong extension shows a message; any other failed check ends
    ''' the handler silently.
    ''' </summary>
    Private Sub FotoBox_DragDrop(sender As Object, e As DragEventArgs) Handles FotoBox.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim DNZPFAD() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If DNZPFAD(0) <> "" Then
                If DNZPFAD(0).Length > 3 Then
                    If IsFolder(DNZPFAD(0)) = False Then
                        If IO.File.Exists(DNZPFAD(0)) Then
                            Dim LocExt As String = ExtOnly(DNZPFAD(0), True).ToLower
                            ' The extension is lower-cased before comparing, so "PNG" passes. Only
                            ' jpg, jpeg, png, tif and bmp are accepted, so "scan.TIFF" becomes
                            ' "tiff" and is rejected.
                            If LocExt <> "jpg" And LocExt <> "jpeg" And LocExt <> "png" And LocExt <> "tif" And LocExt <> "bmp" Then
                                MSG_SHOW(Me, 3, 2, 1, "Die Datei " & ANF & DNZPFAD(0) & ANF & " besitzt nicht das korrekte Format." & vbNewLine & "Die Bildformate JPG, PNG, BMP und TIF werden unterstützt.", "")
                            Else
                                TopMost = True
                                Form28FotoByte = System.IO.File.ReadAllBytes(DNZPFAD(0))
                                Form28Left = Left : Form28Top = Top : Form28Width = Width : Form28Height = Height
                                Form28Winstate = WindowState
                                Form28PixelSet = True : Form28FileName = DNZPFAD(0)
                                TopMost = False
                                Form28.ShowDialog()
                                Form28 = Nothing
                                ' Unlike FotoExists_Add, this path does not set the record's
                                ' FotoOrgPath or apply AddBackS. It also rebuilds the list before
                                ' calling Foto_PicAdd and does so unconditionally.
                                If Form28OK Then
                                    ASet.f2_FotoFolder = FolderPathOnly(DNZPFAD(0))
                                    ListFoto_Folder()
                                    Foto_PicAdd(DNZPFAD(0))
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting the Copy effect only when file-drop data is present is what allows DragDrop to fire.
    ''' Other data shows the no-drop cursor.
    ''' </summary>
    Private Sub FotoBox_DragEnter(sender As Object, e As DragEventArgs) Handles FotoBox.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Repeats FotoBox_DragDrop's checks and Form28 flow for the second drop target, so a change to
    ''' one handler needs the same change here.
    ''' </summary>
    Private Sub FotoDrop_DragDrop(sender As Object, e As DragEventArgs) Handles FotoDrop.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim DNZPFAD() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If DNZPFAD(0) <> "" Then
                If DNZPFAD(0).Length > 3 Then
                    If IsFolder(DNZPFAD(0)) = False Then
                        If IO.File.Exists(DNZPFAD(0)) Then
                            Dim LocExt As String = ExtOnly(DNZPFAD(0), True).ToLower
                            If LocExt <> "jpg" And LocExt <> "jpeg" And LocExt <> "png" And LocExt <> "tif" And LocExt <> "bmp" Then
                                MSG_SHOW(Me, 3, 2, 1, "Die Datei " & ANF & DNZPFAD(0) & ANF & " besitzt nicht das korrekte Format." & vbNewLine & "Die Bildformate JPG, PNG, BMP und TIF werden unterstützt.", "")
                            Else
                                TopMost = True
                                Form28FotoByte = System.IO.File.ReadAllBytes(DNZPFAD(0))
                                Form28Left = Left : Form28Top = Top : Form28Width = Width : Form28Height = Height
                                Form28Winstate = WindowState
                                Form28PixelSet = True : Form28FileName = DNZPFAD(0)
                                TopMost = False
                                Form28.ShowDialog()
                                Form28 = Nothing
                                If Form28OK Then
                                    ASet.f2_FotoFolder = FolderPathOnly(DNZPFAD(0))
                                    ListFoto_Folder()
                                    Foto_PicAdd(DNZPFAD(0))
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub FotoDrop_DragEnter(sender As Object, e As DragEventArgs) Handles FotoDrop.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Text63 accepts only a dropped folder that exists. Dropped files are ignored.
    ''' </summary>
    Private Sub Text63_DragDrop(sender As Object, e As DragEventArgs) Handles Text63.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim DNZPFAD() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            If IsFolder(DNZPFAD(0)) = True Then
                If IO.Directory.Exists(DNZPFAD(0)) Then Text63.Text = DNZPFAD(0)
            End If
        End If
    End Sub

    Private Sub Text63_DragEnter(sender As Object, e As DragEventArgs) Handles Text63.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Flips f1_Direkt and hands the new value to Form2_SetDirekt.
    ''' </summary>
    Private Sub But_Direkt_Click(sender As Object, e As EventArgs) Handles But_Direkt.Click
        If ASet.f1_Direkt = True Then ASet.f1_Direkt = False Else ASet.f1_Direkt = True
        Form2_SetDirekt(ASet.f1_Direkt, False)
    End Sub

    ''' <summary>
    ''' Requires the connection flag, at least one record with a current index, and non-empty
    ''' Text04, Text06 and Text07. The three values are joined with single spaces and appended
    ''' unencoded to Url_GooglePlusCode, so "A", "B", "C" gives that base followed by "A B C".
    ''' </summary>
    Private Sub But_PlusCodeView_Click(sender As Object, e As EventArgs) Handles But_PlusCodeView.Click
        On Error Resume Next
        If ConnectINet_Status Then
            If DataSumme > 0 And DataIndex > 0 Then
                If Text04.Text <> "" And Text06.Text <> "" And Text07.Text <> "" Then
                    Dim LocCOUNTRY As String = Text04.Text & " " & Text06.Text & " " & Text07.Text
                    OpenDocument(Url_GooglePlusCode & LocCOUNTRY, False)
                End If
            End If
        Else
            ' Without a connection only a message is shown and no URL is opened.
            MSG_SHOW(Me, 1, 1, 1, "Für diese Funktion ist einen Internetverbindung erforderlich.", "")
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Copies clipboard text into TextB only when it differs from the current text, so an identical
    ''' paste causes no reassignment.
    ''' </summary>
    Private Sub But_ClipBoard_Click(sender As Object, e As EventArgs) Handles But_ClipBoard.Click
        If Clipboard.ContainsText Then
            If TextB.Text <> Clipboard.GetText(TextDataFormat.Text) Then
                TextB.Text = Clipboard.GetText(TextDataFormat.Text)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Normalises the record name, rejects duplicates, then saves. When Form2View is False it
    ''' appends a new record to DATA; when True it overwrites DATA(DataIndex). It then closes with
    ''' ANT2 set to True. But_NoQuestion_Closing is set before validation.
    ''' </summary>
    Private Sub But_SET_Click(sender As Object, e As EventArgs) Handles But_SET.Click
        Dim LocOK As Boolean = True
        But_NoQuestion_Closing = True
        Dim LocText As String = FileExactName(FileText.Text.Trim)
        ' When f7_chkUpper is on and the name contains " - ", surplus spaces around the first
        ' separator are trimmed. For "Ab  - Cd", InStr returns 4, LocA is "Ab " and LocB is "Cd",
        ' giving "Ab - Cd". The presence test reads FileText, while the search runs on LocText.
        If FileText.Text.Contains(" - ") And ASet.f7_chkUpper Then
            Dim LocI As Integer = InStr(LocText, " - ", CompareMethod.Text)
            If LocI > 0 Then
                Dim LocA As String = LocText.Substring(0, LocI - 1)
                ' LocText.Length - LocI - 2 is the number of characters after the separator. For
                ' "Ab - " it is 5 - 3 - 2 = 0, so the text is left unchanged.
                If LocText.Length - LocI - 2 > 0 Then
                    Dim LocB As String = LocText.Substring(LocI + 2, LocText.Length - LocI - 2)
                    LocText = LocA.Trim & " - " & LocB.Trim
                End If
            End If
        End If
        Select Case Form2View
            Case False
                If Data_Exists(LocText, 0) Then
                    MSG_SHOW(Me, 1, 1, 1, "Der Datensatz " & ANF & LocText & ANF & " existiert bereits In der Datenbank. Bitte ändern Sie den Namen des Datensatzes.", "")
                    If Me.FileText.CanFocus Then FileText.Focus()
                    Exit Sub
                Else
                    ' DataSumme is raised first and DATA is grown with Preserve, so Datensatz_SAVE
                    ' writes into a new last slot without losing existing records.
                    DataSumme += 1
                    ReDim Preserve DATA(0 To DataSumme)
                    Datensatz_SAVE(DataSumme)
                    DataSave = True
                End If
            Case True
                If Form2View = LocOK Then
                    ' The duplicate check runs only when the name changed, compared
                    ' case-insensitively. Keeping the record's own name, or changing only its
                    ' case, never collides with itself.
                    If LocText.ToLower <> DATA(DataIndex).BEZ.ToLower Then
                        If Data_Exists(LocText, 0) Then
                            MSG_SHOW(Me, 1, 1, 1, "Der Datensatz " & ANF & LocText & ANF & " existiert bereits In der Datenbank. Bitte ändern Sie den Namen (Bezeichnung) des Datensatzes.", "")
                            If Me.FileText.CanFocus Then FileText.Focus()
                            Exit Sub
                        End If
                    End If
                    Datensatz_SAVE(DataIndex)
                    DataSave = True
                End If
        End Select
        ' ANT2 ends True after a save here and False after But_ESC_Click.
        ANT2 = True
        Me.Close()
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        But_NoQuestion_Closing = False
        ANT2 = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' An 18-character value is read as "dd.mm.yyyy - hh:mm": position 12 must be '-' and position
    ''' 16 must be ':'. Mid then takes the 5 characters from position 14, so "dd.mm.yyyy - 14:30"
    ''' hands "14:30" to Form25 as the preset time.
    ''' </summary>
    Private Sub But_Uhr1_Click(sender As Object, e As EventArgs) Handles But_Uhr1.Click
        If EditText3.Text.Length = 18 Then
            If Mid(EditText3.Text, 16, 1) = ":" And Mid(EditText3.Text, 12, 1) = "-" Then
                ANT25Time = Mid(EditText3.Text, 14, 5)
            End If
        End If
        ANT25Bez = DataFeldBez3.TrimEnd(":")
        Form25.ShowDialog()
        Form25 = Nothing
        ' After confirmation, a 10-character date gets " - " plus the time appended. An
        ' 18-character value keeps its first 10 characters and has its time replaced. Values of
        ' any other length are left unchanged.
        If ANT25 = True And EditText3.Text <> "" Then
            On Error Resume Next
            Select Case EditText3.Text.Length
                Case 10
                    EditText3.Text = EditText3.Text & " - " & ANT25Time
                Case 18
                    EditText3.Text = Mid(EditText3.Text, 1, 10) & " - " & ANT25Time
            End Select
            On Error GoTo 0
        End If
        ' Both results are reset, so the next call starts without a stale confirmation or time.
        ANT25 = False
        ANT25Time = ""
    End Sub

    ''' <summary>
    ''' Same flow as But_Uhr1_Click, applied to EditText4 and DataFeldBez4.
    ''' </summary>
    Private Sub But_Uhr2_Click(sender As Object, e As EventArgs) Handles But_Uhr2.Click
        If EditText4.Text.Length = 18 Then
            If Mid(EditText4.Text, 16, 1) = ":" And Mid(EditText4.Text, 12, 1) = "-" Then
                ANT25Time = Mid(EditText4.Text, 14, 5)
            End If
        End If
        ANT25Bez = DataFeldBez4.TrimEnd(":")
        Form25.ShowDialog()
        Form25 = Nothing
        If ANT25 = True And EditText4.Text <> "" Then
            On Error Resume Next
            Select Case EditText4.Text.Length
                Case 10
                    EditText4.Text = EditText4.Text & " - " & ANT25Time
                Case 18
                    EditText4.Text = Mid(EditText4.Text, 1, 10) & " - " & ANT25Time
            End Select
            On Error GoTo 0
        End If
        ANT25 = False
        ANT25Time = ""
    End Sub

    ''' <summary>
    ''' Builds a lookup address by replacing #Extern0# in the f7_Extern0 template. Nothing happens
    ''' when the template or Text07 is empty.
    ''' </summary>
    Private Sub But_PLZ_Click(sender As Object, e As EventArgs) Handles But_PLZ.Click
        On Error Resume Next
        If ASet.f7_Extern0 <> "" And Text07.Text <> "" Then
            Dim LocWOTXT As String
            If Text04.Text <> "" Then
                Dim NONUMBER As New System.Text.StringBuilder()
                Dim LocNR As String
                ' For a template containing the host checked here, the digits of Text04 are
                ' collected and moved to the end after a "--" separator. "Main St. 12" gives
                ' digits "12" and remainder "Main St", so the placeholder becomes Text07 & "--Main
                ' St--12". The digits are removed as one joined string, so "1a 2" keeps its digits
                ' in the remainder.
                If InStr(ASet.f7_Extern0, "dastelefonbuch.de") > 0 Then
                    LocNR = "--"
                    For Each c As Char In Text04.Text
                        If Char.IsDigit(c) Then NONUMBER.Append(c)
                    Next c
                    If NONUMBER.Length > 0 Then
                        LocWOTXT = Text04.Text.Replace(NONUMBER.ToString, "").Replace(".", "").Trim
                        LocWOTXT = Replace(ASet.f7_Extern0, "#Extern0#", Text07.Text & LocNR & LocWOTXT & LocNR & NONUMBER.ToString)
                    Else
                        LocWOTXT = Text04.Text
                        LocWOTXT = Replace(ASet.f7_Extern0, "#Extern0#", Text07.Text & LocNR & LocWOTXT & LocNR)
                    End If
                Else
                    ' Other templates get Text07 and Text04 joined by one space.
                    LocNR = " "
                    LocWOTXT = Replace(ASet.f7_Extern0, "#Extern0#", Text07.Text & LocNR & Text04.Text)
                End If
            Else
                ' Without Text04, only Text07 fills the placeholder.
                LocWOTXT = Replace(ASet.f7_Extern0, "#Extern0#", Text07.Text)
            End If
            OpenDocument(LocWOTXT, False)
        End If
        On Error GoTo 0
    End Sub

    Private Sub But_Del1_Click(sender As Object, e As EventArgs) Handles But_Del1.Click
        Text61.Text = ""
        Text64.Text = ""
    End Sub

    Private Sub But_Del4_Click(sender As Object, e As EventArgs) Handles But_Del4.Click
        Text64.Text = ""
    End Sub

    ''' <summary>
    ''' Discards the pending photo: its bytes, name, DataTag and FotoBox.Tag are cleared and the
    ''' themed placeholder image is shown. It then resets the add-button label and refreshes the
    ''' field list, headline and OK-button state.
    ''' </summary>
    Private Sub But_Pic_No_Click(sender As Object, e As EventArgs) Handles But_Pic_No.Click
        But_Pic_No.Visible = False
        BezPX.Text = ""
        DataTag = ""
        TempFotoBytes = Nothing
        TempFotoName = ""
        FotoBox.Tag = Nothing
        If ASet.f1_DarkMode Then
            FotoBox.Image = My.Resources.NoFoto2
        Else
            FotoBox.Image = My.Resources.NoFoto1
        End If
        But_Pic_Add.Text = "Foto &hinzufügen"
        ListFeld_Load(True)
        Form2_HeadLine()
        But_OK_AN()
        But_Pic_Save.Visible = False
    End Sub

    ''' <summary>
    ''' AIndex is the 1-based row of the selected link, with 0 meaning none, so the combo choice is
    ''' written to row AIndex - 1. LinkEdit marks the links as changed.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged
        If AIndex > 0 Then
            ListLnk.Items(AIndex - 1).Text = ComboBox8.SelectedItem
            LinkEdit = True
            But_OK_AN()
        End If
    End Sub

    ''' <summary>
    ''' Marking every key as handled blocks typing, so the value can only come from the list.
    ''' </summary>
    Private Sub ComboBox8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox8.KeyPress
        e.Handled = True
    End Sub

    Private Sub But_LnkAdd_Click(sender As Object, e As EventArgs) Handles But_LnkAdd.Click
        LinkEdit = True
        ListLnk_Add()
        But_OK_AN()
    End Sub

    ''' <summary>
    ''' Enables the add button only when the ListData entry at the 1-based EIndex is not already in
    ''' ListLnk by exact text. The entry's text is stored in the button's Tag. E ends as the 1-based
    ''' position of the last match, or 0 when there is none.
    ''' </summary>
    Private Sub But_LnkAdd_OK()
        Dim I As Integer
        If EIndex > 0 Then
            But_LnkAdd.Tag = ListData.Items(EIndex - 1).Text
            Dim E As Integer = 0
            For I = 0 To ListLnk.Items.Count - 1
                If ListData.Items(EIndex - 1).Text = ListLnk.Items(I).Text Then E = I + 1
            Next I
            If E = 0 Then But_LnkAdd.Enabled = True Else But_LnkAdd.Enabled = False
        Else
            But_LnkAdd.Enabled = False
        End If
    End Sub

    Private Sub But_LnkDel_Click(sender As Object, e As EventArgs) Handles But_LnkDel.Click
        If AIndex > 0 Then
            LinkEdit = True
            ListLnk_Del()
            But_OK_AN()
        End If
    End Sub

    Private Sub But_LnkRen_Click(sender As Object, e As EventArgs) Handles But_LnkRen.Click
        If AIndex > 0 Then
            But_LnkRen.Enabled = False
            ' Starts in-place editing of the selected link's label. The row index again follows
            ' the 1-based AIndex.
            ListLnk.Items(AIndex - 1).BeginEdit()
            But_LnkRen.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The button's Tag is the selected link's 1-based row. The first two columns of that row and
    ''' the row above are swapped, so Tag must be at least 2. For example, Tag 3 swaps 0-based rows
    ''' 1 and 2 and selects row 1. Only the text is moved; the items' other properties stay in
    ''' place.
    ''' </summary>
    Private Sub But_Oben_Click(sender As Object, e As EventArgs) Handles But_Oben.Click
        Dim Locn As Integer = But_Oben.Tag
        Dim A As String = ListLnk.Items(Locn - 2).SubItems(0).Text
        Dim B As String = ListLnk.Items(Locn - 2).SubItems(1).Text
        ListLnk.Items(Locn - 2).SubItems(0).Text = ListLnk.Items(Locn - 1).SubItems(0).Text
        ListLnk.Items(Locn - 2).SubItems(1).Text = ListLnk.Items(Locn - 1).SubItems(1).Text
        ListLnk.Items(Locn - 1).SubItems(0).Text = A
        ListLnk.Items(Locn - 1).SubItems(1).Text = B
        ListLnk.Items(Locn - 2).Selected = True
        ListLnk.Select()
        ButOK_Reihe = True
        LinkEdit = True
        But_OK_AN()
    End Sub

    ''' <summary>
    ''' Mirror of But_Oben_Click: swaps 0-based rows Tag - 1 and Tag, so Tag must be less than the
    ''' row count. For example, Tag 1 swaps rows 0 and 1 and selects row 1.
    ''' </summary>
    Private Sub But_Unten_Click(sender As Object, e As EventArgs) Handles But_Unten.Click
        Dim Locn As Integer = But_Unten.Tag
        Dim A As String = ListLnk.Items(Locn - 1).SubItems(0).Text
        Dim B As String = ListLnk.Items(Locn - 1).SubItems(1).Text
        ListLnk.Items(Locn - 1).SubItems(0).Text = ListLnk.Items(Locn).SubItems(0).Text
        ListLnk.Items(Locn - 1).SubItems(1).Text = ListLnk.Items(Locn).SubItems(1).Text
        ListLnk.Items(Locn).SubItems(0).Text = A
        ListLnk.Items(Locn).SubItems(1).Text = B
        ListLnk.Items(Locn).Selected = True
        ListLnk.Select()
        ButOK_Reihe = True
        LinkEdit = True
        But_OK_AN()
    End Sub

    ''' <summary>
    ''' Copies the combo's items into the 1-based CItem array (slot 0 unused) and sets Form20View
    ''' and an icon. Form20 then edits CItem and CAnz. On Form20OK the combo is rebuilt from them
    ''' and the OK state and numbers are refreshed.
    ''' </summary>
    Private Sub But_ListEdit(ByRef CCB As ComboBox, FormViewT As Integer)
        CAnz = CCB.Items.Count
        ReDim CItem(CAnz)
        For I = 1 To CAnz
            CItem(I).Whois = CCB.Items(I - 1).ToString
        Next I
        If CAnz < 0 Then CInd = 0
        Form20View = FormViewT
        '1=ComboTelefon, 2=Mobil, 3=ComboMail, 4=ComboWeb, 5=ComboGTelefon, 6=GMOBIL, 7=GMAIL, 8=GWEB
        Select Case Form20View
            ' Private and business variants of the same kind (1/5, 2/6, 3/7, 4/8) share one icon.
            Case = 1, 5 : Form2Image = My.Resources.telefonb_16
            Case = 2, 6 : Form2Image = My.Resources.handy
            Case = 3, 7 : Form2Image = My.Resources.support
            Case = 4, 8 : Form2Image = My.Resources.online
        End Select
        Form20.ShowDialog()
        Form20 = Nothing
        If Form20OK Then
            Combo_Edit = True
            CCB.Items.Clear() : CCB.Text = ""
            If CAnz > 0 Then
                For I = 1 To CAnz
                    CCB.Items.Add(CItem(I).Whois)
                Next
                ' Form20ID is 1-based. When it is in range, that item is selected; otherwise the
                ' first entry's text is shown. With no entries left, Form20ID is reset to 0 and
                ' the combo is cleared.
                If Form20ID > 0 And Form20ID <= CCB.Items.Count Then
                    CCB.SelectedIndex = Form20ID - 1
                Else
                    CCB.Text = CItem(1).Whois
                End If
            Else
                Form20ID = 0 : CCB.Text = ""
            End If
            But_OK_AN()
            Number_Read()
        End If
    End Sub

    Private Sub But_PTelefon_Click(sender As Object, e As EventArgs) Handles But_PTelefon.Click
        But_ListEdit(ComboPTelefon, 1)
    End Sub

    Private Sub But_PMobil_Click(sender As Object, e As EventArgs) Handles But_PMobil.Click
        But_ListEdit(ComboPMobil, 2)
    End Sub

    Private Sub But_PMail_Click(sender As Object, e As EventArgs) Handles But_PMail.Click
        But_ListEdit(ComboPMail, 3)
    End Sub

    Private Sub But_PWeb_Click(sender As Object, e As EventArgs) Handles But_PWeb.Click
        But_ListEdit(ComboPWeb, 4)
    End Sub

    Private Sub But_GTelefon_Click(sender As Object, e As EventArgs) Handles But_GTelefon.Click
        But_ListEdit(ComboGTelefon, 5)
    End Sub

    Private Sub But_GMobil_Click(sender As Object, e As EventArgs) Handles But_GMobil.Click
        But_ListEdit(ComboGMobil, 6)
    End Sub

    Private Sub But_GMail_Click(sender As Object, e As EventArgs) Handles But_GMail.Click
        But_ListEdit(ComboGMail, 7)
    End Sub

    Private Sub But_GWeb_Click(sender As Object, e As EventArgs) Handles But_GWeb.Click
        But_ListEdit(ComboGWeb, 8)
    End Sub

    ''' <summary>
    ''' Each contact combo stores its 1-based selection in the shared CInd. No selection (-1) gives
    ''' 0.
    ''' </summary>
    Private Sub ComboPTelefon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboPTelefon.SelectedIndexChanged
        CInd = ComboPTelefon.SelectedIndex + 1
    End Sub
    Private Sub ComboPMobil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboPMobil.SelectedIndexChanged
        CInd = ComboPMobil.SelectedIndex + 1
    End Sub
    Private Sub ComboPMail_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboPMail.SelectedIndexChanged
        CInd = ComboPMail.SelectedIndex + 1
    End Sub
    Private Sub ComboPWeb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboPWeb.SelectedIndexChanged
        CInd = ComboPWeb.SelectedIndex + 1
    End Sub
    Private Sub ComboGTelefon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboGTelefon.SelectedIndexChanged
        CInd = ComboGTelefon.SelectedIndex + 1
    End Sub
    Private Sub ComboGMobil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboGMobil.SelectedIndexChanged
        CInd = ComboGMobil.SelectedIndex + 1
    End Sub
    Private Sub ComboGMail_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboGMail.SelectedIndexChanged
        CInd = ComboGMail.SelectedIndex + 1
    End Sub
    Private Sub ComboGWeb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboGWeb.SelectedIndexChanged
        CInd = ComboGWeb.SelectedIndex + 1
    End Sub


End Class
