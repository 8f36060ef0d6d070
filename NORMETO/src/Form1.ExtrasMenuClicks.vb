' These are the click and opening handlers for the main form's menus: the main menu, the
' group-panel icon-size menu, the detail context menu BMenu, the list context menu XMenu and the
' group context menu ContextG. Most handlers pass straight on to Intern_* and export routines
' elsewhere in the class. Many check the shared Schreibschutz flag first, so editing actions do
' nothing while it is True. The current record is shared through DataIndex, DataSumme and the DATA
' array, and is used only when 1 <= DataIndex <= DataSumme. WhatCopyToClipBoard decides which
' items BMenu shows and what CopyClipboard copies, and the Opening handlers rebuild item
' visibility from that state every time a menu opens. The flags FlipNo and ListGrpStop keep a flip
' or a group-list reload from being started again while one is still running.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Partial Public Class Form1
    Inherits Form

    ' MENU
    Private Sub Menu_GeburtShow_Click(sender As Object, e As EventArgs) Handles Menu_GeburtShow.Click
        ' Each editing entry in this file follows the same pattern: when Schreibschutz is True the
        ' click returns without doing anything, so write-protected mode only needs this one flag.
        If Schreibschutz = False Then Call Intern_GebView()
    End Sub
    Private Sub Menu_Empty_Click(sender As Object, e As EventArgs) Handles Menu_Empty.Click
        If Schreibschutz = False Then Call Intern_Empty()
    End Sub
    Private Sub Menu_NormetoSetOpen_Click(sender As Object, e As EventArgs) Handles Menu_NormetoSetOpen.Click
        If Schreibschutz = False Then Call Setting_OpenDialog()
    End Sub
    Private Sub Menu_NormetoSetSave_Click(sender As Object, e As EventArgs) Handles Menu_NormetoSetSave.Click
        If Schreibschutz = False Then Call Setting_SaveDialog()
    End Sub
    Private Sub Menu_NormetoRefresh_Click(sender As Object, e As EventArgs) Handles Menu_NormetoRefresh.Click
        If Schreibschutz = False Then Call Intern_SettingZero()
    End Sub
    Private Sub Menu_NormetoSetEdit_Click(sender As Object, e As EventArgs) Handles Menu_NormetoSetEdit.Click
        If Schreibschutz = False Then Call Intern_Setting()
    End Sub
    Private Sub Menu_Website_Donate_Click(sender As Object, e As EventArgs) Handles Menu_Website_Donate.Click
        ' The wait cursor covers only the synchronous OpenDocument call and is reset as soon as it
        ' returns; the other web and help entries below use the same bracket.
        Me.Cursor = Cursors.WaitCursor
        Call OpenDocument(Url_Donate, False)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Menu_Website_Click(sender As Object, e As EventArgs) Handles Menu_Website.Click
        Me.Cursor = Cursors.WaitCursor
        Call OpenDocument(Url_Normeto, False)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Menu_Help_Click(sender As Object, e As EventArgs) Handles Menu_Help.Click
        Me.Cursor = Cursors.WaitCursor
        Call OpenDocument(Url_Help, False)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Menu_Kontakt_Click(sender As Object, e As EventArgs) Handles Menu_Kontakt.Click
        Me.Cursor = Cursors.WaitCursor
        ' Starts a new mail through EMail_Starten with a fixed recipient, a fixed subject and a
        ' German body template whose lines are joined with vbCrLf.
        Call EMail_Starten("support@kontakt.example", "Anfrage", "Hallo Herr Muster," & vbCrLf & "(Erläutern Sie hier Ihre Anfrage so genau wie möglich.)" & vbCrLf & "Gruß" & vbCrLf & "(Ihr Name)")
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Menu_History_Click(sender As Object, e As EventArgs) Handles Menu_History.Click
        Me.Cursor = Cursors.WaitCursor
        Call OpenDocument(Url_History, False)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Menu_Taste_Click(sender As Object, e As EventArgs) Handles Menu_Taste.Click
        Me.Cursor = Cursors.WaitCursor
        Call OpenDocument(Url_Taste, False)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Menu_Typ_Click(sender As Object, e As EventArgs) Handles Menu_Typ.Click
        Me.Cursor = Cursors.WaitCursor
        Call OpenDocument(Url_FileTyp, False)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Menu_Data_Click(sender As Object, e As EventArgs) Handles Menu_Data.Click
        Me.Cursor = Cursors.WaitCursor
        ' In editable mode this opens the data folder, and only when at least one record is
        ' loaded. In write-protected mode it opens the project website instead.
        If Schreibschutz = False Then
            If DataSumme > 0 Then
                ' Both branches open the same folder. The existence check on the data file only
                ' decides whether the folder must also be checked: if the file is missing, the
                ' folder is opened only if it exists.
                If File.Exists(DataFolder & DataFile) = True Then
                    Call OpenDocument(DataFolder, False)
                Else
                    If Directory.Exists(DataFolder) = True Then Call OpenDocument(DataFolder, False)
                End If
            End If
        Else
            Me.Cursor = Cursors.WaitCursor
            Call OpenDocument(Url_Normeto, False)
            Me.Cursor = Cursors.Default
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Menu_Back_Click(sender As Object, e As EventArgs) Handles Menu_Back.Click
        Me.Cursor = Cursors.WaitCursor
        ' Opens the backup folder path stored in the settings; there is no existence check here.
        Call OpenDocument(ASet.f7_BackupFolder, False)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Menu_Cal_Click(sender As Object, e As EventArgs) Handles Menu_Cal.Click
        Call Intern_CalONOFF()
    End Sub
    Private Sub Menu_DayNight_Click(sender As Object, e As EventArgs) Handles Menu_DayNight.Click
        ' Menu_Modus further down calls the same Intern_Modus, so both entries switch the display
        ' mode identically.
        Call Intern_Modus()
    End Sub
    Private Sub Menu_Flip_Click(sender As Object, e As EventArgs) Handles Menu_Flip.Click
        ' FlipNo is True for the whole flip, so a second click that arrives while the tree is
        ' being rebuilt finds it set and is ignored.
        If FlipNo = False Then
            FlipNo = True
            Me.Cursor = Cursors.WaitCursor
            Call Status_PanelInfo("Horizontal spiegeln ...", 0)
            NoItemSelect = True
            ' The tree-side setting is inverted before Intern_TreeRight is called, so that call
            ' runs with the new value: True becomes False and False becomes True.
            If ASet.f7_chkTreeRight = True Then
                ASet.f7_chkTreeRight = False
            Else
                ASet.f7_chkTreeRight = True : End If
            Call Intern_TreeRight()
            ' This blocks the UI thread for 50 milliseconds after the tree is
            ' rebuilt, while NoItemSelect is still True and the wait cursor is still showing.
            Thread.Sleep(50)
            NoItemSelect = False
            ' The status text set at the start of the flip is removed only after the tree has been
            ' rebuilt and the pause is over.
            Call Status_PanelInfo_Off(0, False)
            Me.Cursor = Cursors.Default
            FlipNo = False
        End If
    End Sub
    Private Sub Menu_Modus_Click(sender As Object, e As EventArgs) Handles Menu_Modus.Click
        Call Intern_Modus()
    End Sub
    Private Sub Menu_Win_Click(sender As Object, e As EventArgs) Handles Menu_Win.Click
        ' This toggles autostart. An existing startup shortcut is deleted; otherwise Intern_LNK(1)
        ' creates one. Errors are suppressed, so the checkmark is read back from the file's real
        ' presence and shows the actual state even if the delete or the creation failed.
        On Error Resume Next
        If File.Exists(WinStartup_AutoStartLnk) = True Then
            File.Delete(WinStartup_AutoStartLnk)
        Else
            Call Intern_LNK(1) : End If
        Menu_Win.Checked = File.Exists(WinStartup_AutoStartLnk)
        On Error GoTo 0
    End Sub
    Private Sub Menu_Login_Open_Click(sender As Object, e As EventArgs) Handles Menu_Login_Open.Click
        ' Menu_Login_Top below calls the same Intern_Safe, so both entries behave identically.
        Call Intern_Safe()
    End Sub
    Private Sub Menu_Login_Top_Click(sender As Object, e As EventArgs) Handles Menu_Login_Top.Click
        Call Intern_Safe()
    End Sub
    Private Sub Menu_PassGen_Click(sender As Object, e As EventArgs) Handles Menu_PassGen.Click
        ' Form31What is set before the dialog opens. Assigning Nothing to the default form
        ' instance afterwards disposes it, so the next access builds a fresh form.
        Form31What = True : Form31.ShowDialog() : Form31 = Nothing
    End Sub
    Private Sub Menu_Info_Click(sender As Object, e As EventArgs) Handles Menu_Info.Click
        ' Form90Update False opens Form90 in its information mode; Menu_Aktuell sets it to True
        ' for the update check.
        Form90Update = False : Form90.ShowDialog() : Form90 = Nothing
    End Sub
    Private Sub Menu_Aktuell_Click(sender As Object, e As EventArgs) Handles Menu_Aktuell.Click
        ' The update check runs only when ConnectINet_Status reports a connection; otherwise only
        ' a message is shown.
        If ConnectINet_Status = True Then
            Form90Update = True : Form90.ShowDialog() : Form90 = Nothing
            ' If the dialog set IsUpdateEXE, the executable in the program's own folder is
            ' launched and this form closes. If that file is missing, nothing is launched and the
            ' form stays open. In both cases IsUpdateEXE is cleared afterwards.
            If IsUpdateEXE = True Then
                Dim A As String = ""
                Neustart = False
                A = AddBackS(My.Application.Info.DirectoryPath) & "adrlon.exe"
                If File.Exists(A) = True Then
                    Call OpenDocument(A, False)
                    Neustart = False : Me.Close()
                End If
            End If
            IsUpdateEXE = False
        Else
            Call MSG_SHOW(Me, 1, 1, 1, "Für diese Funktion ist einen Internetverbindung erforderlich.", "")
        End If
    End Sub
    Private Sub Menu_KeyGreate_Click(sender As Object, e As EventArgs) Handles Menu_KeyGreate.Click
        Call Intern_KeyGreateUser()
    End Sub
    Private Sub Menu_KeyReg_Click(sender As Object, e As EventArgs) Handles Menu_KeyReg.Click
        If Spender = True Then
            ' Users who already have the donor version must confirm first, and answering NEIN
            ' cancels. Anyone else goes straight to Intern_KeyDialog(False).
            If MSG_SHOW(Me, 3, 2, 4, "Sie besitzen bereits die Spenderversion möchten Sie trotzdem fortfahren?", "") = NEIN Then Exit Sub
        End If
        Call Intern_KeyDialog(False)
    End Sub
    Private Sub Menu_KeyRegSave_Click(sender As Object, e As EventArgs) Handles Menu_KeyRegSave.Click
        Dim B As String = "", C As Integer = 0
        On Error Resume Next
        ' The file name is SpenderKurz with every asterisk removed, plus ".adrlkey", in the
        ' documents folder. For example, "AB*12" gives "AB12.adrlkey".
        B = WinDocFolder & SpenderKurz.Replace("*", "") & ".adrlkey"
        ' Any existing file is deleted first because Binary mode writes over an existing file
        ' without truncating it, which could leave old bytes after the new content.
        If File.Exists(B) = True Then File.Delete(B)
        C = FreeFile() : FileOpen(C, B, OpenMode.Binary, OpenAccess.Write) : FilePut(C, SpenderKeyName) : FileClose(C)
        File.SetAttributes(B, FileAttributes.Archive)
        Call MSG_SHOW(Me, 1, 1, 1, "Der Schlüssel " & ANF & SpenderKurz.Replace("*", "") & ANF & " wurde im Ordner " & ANF & "Dokumente" & ANF & " gespeichert.", "")
        Call OpenDocument_Mark(B)
        On Error GoTo 0
    End Sub
    Private Sub Menu_KeyRegDel_Click(sender As Object, e As EventArgs) Handles Menu_KeyRegDel.Click
        Call Intern_KeyDelete()
    End Sub
    Private Sub Menu_Spende_Right_MouseDown(sender As Object, e As MouseEventArgs) Handles Menu_Spende_Right.MouseDown
        ' Because this handles MouseDown, it runs for any mouse button. Donors get the information
        ' dialog; everyone else gets Form18, and then Zufall_DonateRND runs.
        If Spender = True Then
            Form90Update = False : Form90.ShowDialog() : Form90 = Nothing
        Else
            Form18.ShowDialog() : Form18 = Nothing
            Call Zufall_DonateRND()
        End If
    End Sub

    ' KONTEXT GRUPPENPANEL
    Private Sub ContextFSize_Min_Click(sender As Object, e As EventArgs) Handles ContextFSize_Min.Click
        ' The four icon-size entries differ only in the value they store (1 to 4), and the
        ' ContextG_Foto_* handlers further down store the same four values. The reload happens
        ' only when the list has items and no reload is already running.
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False Then
            ListGrpStop = True
            ASet.f1_ListGrpIconSize = 1
            Me.Cursor = Cursors.WaitCursor
            ' The list is reloaded with its own Tag, so the same content is shown again at the
            ' newly stored icon size.
            Call ListGrpAll_Load(ListGrpAll.Tag)
            ListGrpStop = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub ContextFSize_Def_Click(sender As Object, e As EventArgs) Handles ContextFSize_Def.Click
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False Then
            ListGrpStop = True
            ASet.f1_ListGrpIconSize = 2
            Me.Cursor = Cursors.WaitCursor
            Call ListGrpAll_Load(ListGrpAll.Tag)
            ListGrpStop = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub ContextFSize_Big_Click(sender As Object, e As EventArgs) Handles ContextFSize_Big.Click
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False Then
            ListGrpStop = True
            ASet.f1_ListGrpIconSize = 3
            Me.Cursor = Cursors.WaitCursor
            Call ListGrpAll_Load(ListGrpAll.Tag)
            ListGrpStop = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub ContextFSize_Max_Click(sender As Object, e As EventArgs) Handles ContextFSize_Max.Click
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False Then
            ListGrpStop = True
            ASet.f1_ListGrpIconSize = 4
            Me.Cursor = Cursors.WaitCursor
            Call ListGrpAll_Load(ListGrpAll.Tag)
            ListGrpStop = False
            Me.Cursor = Cursors.Default
        End If
    End Sub


    ' BMENU
    Private Sub BMenu_Opening(sender As Object, e As CancelEventArgs) Handles BMenu.Opening

        ' WhatCopyToClipBoard 2 means a photo is in focus. The copy entry is relabelled for the
        ' photo, and the photo save and animation items appear only in editable mode.
        If WhatCopyToClipBoard = 2 Then
            BMenu_Copy.Text = "Foto in die Zwischenablage kopie&ren"
            If Schreibschutz = True Then
                Me.BMenu_FotoSave.Visible = False
                Me.BMenu_FotoAni.Visible = False
                Me.BMenu_FotoSep.Visible = False
            Else
                Me.BMenu_FotoSave.Visible = True
                Me.BMenu_FotoAni.Visible = True
                Me.BMenu_FotoSep.Visible = True : End If
        Else
            BMenu_Copy.Text = "&Markiertes kopieren"
            Me.BMenu_FotoSave.Visible = False
            Me.BMenu_FotoAni.Visible = False
            Me.BMenu_FotoSep.Visible = False
        End If
        ' The animation state is shown as a check image matching the dark or light theme, not
        ' through the Checked property; the option off means no image.
        If ASet.f7_ChkFotoAni = True Then
            If ASet.f1_DarkMode = True Then
                BMenu_FotoAni.Image = My.Resources.checkon_16_dark
            Else
                BMenu_FotoAni.Image = My.Resources.checkon_16_white : End If
        Else
            BMenu_FotoAni.Image = Nothing
        End If
        ' The web search entry needs three things: code 1, selected text in TextAdress, and a
        ' non-empty f7_Extern4. For example, a selection of "Berlin" with an empty f7_Extern4
        ' still hides it.
        If WhatCopyToClipBoard = 1 Then
            If TextAdress.SelectedText <> "" Then
                If ASet.f7_Extern4 <> "" Then
                    Me.BMenu_GoogleSearch.Visible = True
                Else
                    Me.BMenu_GoogleSearch.Visible = False : End If
            Else
                Me.BMenu_GoogleSearch.Visible = False : End If
        Else
            Me.BMenu_GoogleSearch.Visible = False : End If
        If WhatCopyToClipBoard = 3 Then
            Me.BMenu_Reihenfolge.Visible = True
        Else
            Me.BMenu_Reihenfolge.Visible = False : End If
        ' Write-protected mode hides the export items and also hides Reihenfolge, overriding the
        ' code-3 decision made just above.
        If Schreibschutz = True Then
            Me.BMenu_ADRX.Visible = False
            Me.BMenu_VCard.Visible = False
            Me.BMenu_Sep04.Visible = False
            BMenu_Reihenfolge.Visible = False
        Else
            Me.BMenu_ADRX.Visible = True
            Me.BMenu_VCard.Visible = True
            Me.BMenu_Sep04.Visible = True : End If
        ' All record-dependent items are evaluated only for a valid index; without one they are
        ' disabled or hidden in the Else branch.
        If DataIndex > 0 And DataIndex <= DataSumme Then
            If ASet.f7_FavView = True Then
                ' If the record's BEZ is already a favourite, the favourite entry is disabled, so
                ' the same name is not offered again; in write-protected mode it is disabled too.
                If Fav_Exists(DATA(DataIndex).BEZ) = True Then
                    Me.BMenu_Fav.Enabled = False
                Else
                    If Schreibschutz = False Then
                        Me.BMenu_Fav.Enabled = True
                    Else
                        Me.BMenu_Fav.Enabled = False : End If
                End If
                Me.BMenu_Fav.Visible = True
            Else
                Me.BMenu_Fav.Visible = False : End If
            ' The postbox copy item appears only when the clicked field (DataTag) is one of these
            ' six company, street or postbox fields and the record has a gPost value.
            If DataTag = "gFirma" Or DataTag = "gAbteilung" Or DataTag = "gStrasseNr" Or DataTag = "Postfach" Or DataTag = "Postfach_PLZ" Or DataTag = "Postfach_ORT" Then
                If DATA(DataIndex).gPost = "" Then
                    Me.BMenu_PostfachCopy.Visible = False
                Else
                    Me.BMenu_PostfachCopy.Visible = True
                End If
            Else
                Me.BMenu_PostfachCopy.Visible = False : End If
            If Schreibschutz = True Then
                BMenu_PlusCode.Enabled = False
            Else
                ' The plus-code item is enabled only in editable mode and only when the record has
                ' a plus code.
                If DATA(DataIndex).PlusCode <> "" Then
                    BMenu_PlusCode.Enabled = True
                Else
                    BMenu_PlusCode.Enabled = False
                End If
            End If
        Else
            Me.BMenu_Fav.Enabled = False
            Me.BMenu_PostfachCopy.Visible = False
            BMenu_PlusCode.Enabled = False
            BMenu_PlusCode.Enabled = False
            Me.BMenu_Reihenfolge.Visible = False
        End If
        ' The enlarged photo is hidden every time the context menu opens.
        FotoBig.Visible = False
    End Sub
    Private Sub BMenu_LNK_Click(sender As Object, e As EventArgs) Handles BMenu_LNK.Click
        Call Intern_LNK(0)
    End Sub
    Private Sub BMenu_Tel_Click(sender As Object, e As EventArgs) Handles BMenu_Tel.Click
        Call Intern_TelSearch()
    End Sub
    Private Sub BMenu_Ordner_Click(sender As Object, e As EventArgs) Handles BMenu_Ordner.Click
        Call Intern_Ordner()
    End Sub
    Private Sub BMenu_Google_Click(sender As Object, e As EventArgs) Handles BMenu_Google.Click
        Call Intern_Google()
    End Sub
    Private Sub BMenu_TelFind_Click(sender As Object, e As EventArgs) Handles BMenu_TelFind.Click
        Call Intern_TelFind()
    End Sub
    Private Sub BMenu_GoFolder_Click(sender As Object, e As EventArgs) Handles BMenu_GoFolder.Click
        Call Intern_GoFolder()
    End Sub
    Private Sub BMenu_Screenshot_Click(sender As Object, e As EventArgs) Handles BMenu_Screenshot.Click
        Call Intern_ScreenShot_Panel(Me.Split1.Panel2)
    End Sub
    Private Sub BMenu_ADRX_Click(sender As Object, e As EventArgs) Handles BMenu_ADRX.Click
        Call ALRX_Dialog_Export()
    End Sub
    Private Sub BMenu_VCard_Click(sender As Object, e As EventArgs) Handles BMenu_VCard.Click
        Call VCard_Dialog_Export()
    End Sub
    Private Sub BMenu_CSV_Click(sender As Object, e As EventArgs) Handles BMenu_CSV.Click
        Call CSV_Dialog_Export()
    End Sub
    Private Sub BMenu_Print_Click(sender As Object, e As EventArgs) Handles BMenu_Print.Click
        ' Every MARK flag from 1 to DataSumme is cleared and only the current record is marked, so
        ' Intern_Print(1) gets exactly one marked record. XMenu_Print instead marks all of them
        ' and uses mode 2.
        If DataSumme > 0 And DataIndex > 0 Then
            For W As Integer = 1 To DataSumme
                DATA(W).MARK = False
            Next
            DATA(DataIndex).MARK = True
            Call Intern_Print(1)
        End If
    End Sub
    Private Sub BMenu_CopyFormat_Click(sender As Object, e As EventArgs) Handles BMenu_CopyFormat.Click
        Call CopyClipboard(False, False)
    End Sub
    Private Sub BMenu_Copy_Click(sender As Object, e As EventArgs) Handles BMenu_Copy.Click
        Call CopyClipboard(False, True)
    End Sub
    Private Sub BMenu_PlusCode_Copy_Click(sender As Object, e As EventArgs) Handles BMenu_PlusCode_Copy.Click
        ' The bounds check keeps the DATA access away from a zero or stale DataIndex.
        If DataIndex > 0 And DataIndex <= DataSumme Then
            Clipboard.Clear()
            Clipboard.SetText(DATA(DataIndex).PlusCode)
        End If
    End Sub
    Private Sub BMenu_PlusCode_View_Click(sender As Object, e As EventArgs) Handles BMenu_PlusCode_View.Click
        If DataIndex > 0 And DataIndex <= DataSumme Then Call Intern_GooglePlusCode()
    End Sub
    Private Sub BMenu_GoogleSearch_Click(sender As Object, e As EventArgs) Handles BMenu_GoogleSearch.Click
        Call CopyClipboard(True, False)
    End Sub
    Private Sub BMenu_PostfachCopy_Click(sender As Object, e As EventArgs) Handles BMenu_PostfachCopy.Click
        ' Code 5 is set before CopyClipboard runs so that it takes the postbox path. The value
        ' stays 5 until another handler changes WhatCopyToClipBoard.
        WhatCopyToClipBoard = 5
        Call CopyClipboard(False, True)
    End Sub
    Private Sub BMenu_FotoSave_Click(sender As Object, e As EventArgs) Handles BMenu_FotoSave.Click
        ' Speichern
        On Error Resume Next
        ' The dialog starts in the last photo folder if it still exists, otherwise in the
        ' documents folder. An empty setting also falls back to the documents folder.
        If ASet.f2_FotoFolder <> "" Then
            If Directory.Exists(ASet.f2_FotoFolder) = True Then
                SaveDialog.InitialDirectory = ASet.f2_FotoFolder
            Else
                SaveDialog.InitialDirectory = WinDocFolder : End If
        Else
            SaveDialog.InitialDirectory = WinDocFolder : End If
        Dim A As String = ""
        Dim MyIMG As Image
        A = ".jpg"
        SaveDialog.Filter = "Foto (*.jpg)|*.jpg"
        ' The suggested name is the record's BEZ passed through FileExactName, plus ".jpg".
        SaveDialog.FileName = FileExactName(DATA(DataIndex).BEZ) & A
        SaveDialog.FilterIndex = 1
        SaveDialog.RestoreDirectory = True
        SaveDialog.Title = "Foto speichern ..."
        SaveDialog.ValidateNames = True
        If SaveDialog.ShowDialog = DialogResult.OK Then
            ' The chosen folder is stored before anything is written, so it is remembered for the
            ' next save even if this save does not complete.
            ASet.f2_FotoFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))
            ' A file locked by another program is reported and nothing is written.
            If FileInUse(SaveDialog.FileName) Then
                Call MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & SaveDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
            Else
                If DATA(DataIndex).FotoBytes IsNot Nothing Then
                    ' The stored photo bytes are decoded and always re-encoded as JPEG, whatever
                    ' format they came in.
                    Dim MS As New IO.MemoryStream(DATA(DataIndex).FotoBytes)
                    MyIMG = Image.FromStream(MS)
                    MyIMG.Save(SaveDialog.FileName, Drawing.Imaging.ImageFormat.Jpeg)
                    ' Err is reset by On Error Resume Next, so Err.Number 0 here means no step in
                    ' this handler failed; only then is the new file selected in Explorer.
                    If Err.Number = 0 Then Call OpenDocument_Mark(SaveDialog.FileName)
                    MyIMG.Dispose() : MS.Dispose()
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub BMenu_FotoAni_Click(sender As Object, e As EventArgs) Handles BMenu_FotoAni.Click
        ' Switching the animation on runs the resize and the Foto_Ani_RGB step at once for the
        ' current record, but only if it has a photo. Switching it off only clears the setting.
        If ASet.f7_ChkFotoAni = True Then
            ASet.f7_ChkFotoAni = False
        Else
            ASet.f7_ChkFotoAni = True
            If DataIndex > 0 And DataIndex <= DataSumme Then
                If DATA(DataIndex).FotoBytes IsNot Nothing Then
                    Call ListFile_Resize_GS(DataIndex, True) : Call Foto_Ani_RGB(DataIndex)
                End If
            End If
        End If
    End Sub
    Private Sub BMenu_CopyText_Click(sender As Object, e As EventArgs) Handles BMenu_CopyText.Click
        ' Errors are suppressed so that an empty address text or a clipboard held by another
        ' process does not raise.
        On Error Resume Next
        Clipboard.Clear()
        Clipboard.SetText(TextAdress.Text)
        On Error GoTo 0
    End Sub
    Private Sub BMenu_CopyAll_Click(sender As Object, e As EventArgs) Handles BMenu_CopyAll.Click
        Call CopyAllClipboard()
    End Sub
    Private Sub BMenu_Edit_Click(sender As Object, e As EventArgs) Handles BMenu_Edit.Click
        If Schreibschutz = False Then Call Intern_Edit_Menu()
    End Sub

    ' DYnamisches Kontextmenü XMenu
    Private Sub XMenu_Opening(sender As Object, e As CancelEventArgs) Handles XMenu.Opening
        On Error Resume Next
        ' Here the favourite and copy entries need a valid index and editable mode together.
        ' Favourite visibility follows f7_FavView, and the entry is disabled when the name is
        ' already a favourite.
        If DataIndex > 0 And DataIndex <= DataSumme And Schreibschutz = False Then
            If ASet.f7_FavView = True Then
                If Fav_Exists(DATA(DataIndex).BEZ) = True Then
                    XMenu_Fav.Enabled = False
                Else
                    XMenu_Fav.Enabled = True
                End If
                XMenu_Fav.Visible = True
            Else
                XMenu_Fav.Visible = False
            End If
            XMenu_Copy.Enabled = True
        Else
            XMenu_Fav.Enabled = False
            XMenu_Copy.Enabled = False
        End If
        On Error GoTo 0
    End Sub
    Private Sub XMenu_New_Click(sender As Object, e As EventArgs) Handles XMenu_New.Click
        If Schreibschutz = False Then Call Intern_New()
    End Sub
    Private Sub XMenu_Copy_Click(sender As Object, e As EventArgs) Handles XMenu_Copy.Click
        If Schreibschutz = False Then Call Intern_Copy()
    End Sub
    Private Sub XMenu_All_Click(sender As Object, e As EventArgs) Handles XMenu_All.Click
        Call Intern_Setting_ViewsMenu()
    End Sub
    Private Sub XMenu_Edit_Click(sender As Object, e As EventArgs) Handles XMenu_Edit.Click
        ' DataTag is set to "Edit" even when Schreibschutz blocks the call; Intern_Edit receives
        ' an empty argument.
        DataTag = "Edit"
        If Schreibschutz = False Then Call Intern_Edit("")
    End Sub
    Private Sub XMenu_Delete_Click(sender As Object, e As EventArgs) Handles XMenu_Delete.Click
        ' The two delete entries differ only in the flag: this one passes True, and the Trash
        ' entry below passes False.
        If Schreibschutz = False Then Call Intern_Delete(True)
    End Sub
    Private Sub XMenu_Delete_Trash_Click(sender As Object, e As EventArgs) Handles XMenu_Delete_Trash.Click
        If Schreibschutz = False Then Call Intern_Delete(False)
    End Sub
    Private Sub XMenu_Rename_Click(sender As Object, e As EventArgs) Handles XMenu_Rename.Click
        If Schreibschutz = False Then Call Intern_Rename()
    End Sub
    Private Sub XMenu_Move_Click(sender As Object, e As EventArgs) Handles XMenu_Move.Click
        If Schreibschutz = False Then Call Intern_Move()
    End Sub
    Private Sub XMenu_Lnk_Click(sender As Object, e As EventArgs) Handles XMenu_Lnk.Click
        Call Intern_LNK(0)
    End Sub
    Private Sub XMenu_Ordner_Click(sender As Object, e As EventArgs) Handles XMenu_Ordner.Click
        Call Intern_Ordner()
    End Sub
    Private Sub XMenu_Google_Click(sender As Object, e As EventArgs) Handles XMenu_Google.Click
        Call Intern_Google()
    End Sub
    Private Sub XMenu_PlusCode_Click(sender As Object, e As EventArgs) Handles XMenu_PlusCode.Click
        If DataIndex > 0 And DataIndex <= DataSumme Then Call Intern_GooglePlusCode()
    End Sub
    Private Sub XMenu_Save_Click(sender As Object, e As EventArgs) Handles XMenu_Save.Click
        Call Intern_Save()
    End Sub
    Private Sub XMenu_Print_Click(sender As Object, e As EventArgs) Handles XMenu_Print.Click
        If DataSumme > 0 And DataIndex > 0 Then
            ' Every record from 1 to DataSumme is marked before Intern_Print(2), and the marks
            ' stay set after printing.
            For W As Integer = 1 To DataSumme
                DATA(W).MARK = True
            Next
            Call Intern_Print(2)
        End If
    End Sub
    Private Sub XMenu_Setting_Click(sender As Object, e As EventArgs) Handles XMenu_Setting.Click
        Call Intern_Setting()
    End Sub
    Private Sub XMenu_Geburt_Click(sender As Object, e As EventArgs) Handles XMenu_Geburt.Click
        Call Birthday_ShowTime(False)
    End Sub
    Private Sub XMenu_ExportAd3_Click(sender As Object, e As EventArgs) Handles XMenu_ExportAd3.Click
        ' These export entries run without a Schreibschutz check, whereas BMenu hides its matching
        ' export items in write-protected mode.
        ALRX_Dialog_Export()
    End Sub
    Private Sub XMenu_ExportCsv_Click(sender As Object, e As EventArgs) Handles XMenu_ExportCsv.Click
        CSV_Dialog_Export()
    End Sub
    Private Sub XMenu_ExportVcf_Click(sender As Object, e As EventArgs) Handles XMenu_ExportVcf.Click
        VCard_Dialog_Export()
    End Sub

    ' KONTEXTMNÜ GRUPPEN
    Private Sub ContextG_New_Click(sender As Object, e As EventArgs) Handles ContextG_New.Click
        ' The group context menu uses the same Schreibschutz gating as XMenu, and printing and
        ' opening or closing tree nodes stay available when write-protected.
        If Schreibschutz = False Then Call Intern_New()
    End Sub
    Private Sub ContextG_All_Click(sender As Object, e As EventArgs) Handles ContextG_All.Click
        Call Intern_Setting_ViewsMenu()
    End Sub
    Private Sub ContextG_GRP_New_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_New.Click
        If Schreibschutz = False Then Call Intern_GRP_New()
    End Sub
    Private Sub ContextG_GRP_Rename_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Rename.Click
        If Schreibschutz = False Then Call Intern_GRP_Rename("")
    End Sub
    Private Sub ContextG_GRP_Move_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Move.Click
        If Schreibschutz = False Then Call Intern_GRP_Move()
    End Sub
    Private Sub ContextG_GRP_Print_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Print.Click
        Call Intern_PrintListGrpAll()
    End Sub
    Private Sub ContextG_GRP_Delete_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Delete.Click
        If Schreibschutz = False Then Call Intern_GRP_Delete(True)
    End Sub
    Private Sub ContextG_GRP_Delete_Trash_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Delete_Trash.Click
        If Schreibschutz = False Then Call Intern_GRP_Delete(False)
    End Sub
    Private Sub ContextG_Empty_Click(sender As Object, e As EventArgs) Handles ContextG_Empty.Click
        If Schreibschutz = False Then Call Intern_Empty()
    End Sub
    Private Sub ContextG_TreeOpen_Click(sender As Object, e As EventArgs) Handles ContextG_TreeOpen.Click
        Call Tree_NodeGRP_Open()
    End Sub
    Private Sub ContextG_TreeClose_Click(sender As Object, e As EventArgs) Handles ContextG_TreeClose.Click
        Call Tree_NodeGRP_Close()
    End Sub
    Private Sub ContextG_Foto_096_Click(sender As Object, e As EventArgs) Handles ContextG_Foto_096.Click
        ' These four handlers store the same icon-size values 1 to 4 as the ContextFSize_*
        ' entries, with the same guards and the same reload.
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False Then
            ListGrpStop = True
            ASet.f1_ListGrpIconSize = 1
            Me.Cursor = Cursors.WaitCursor
            Call ListGrpAll_Load(ListGrpAll.Tag)
            ListGrpStop = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub ContextG_Foto_128_Click(sender As Object, e As EventArgs) Handles ContextG_Foto_128.Click
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False Then
            ListGrpStop = True
            ASet.f1_ListGrpIconSize = 2
            Me.Cursor = Cursors.WaitCursor
            Call ListGrpAll_Load(ListGrpAll.Tag)
            ListGrpStop = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub ContextG_Foto_192_Click(sender As Object, e As EventArgs) Handles ContextG_Foto_192.Click
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False Then
            ListGrpStop = True
            ASet.f1_ListGrpIconSize = 3
            Me.Cursor = Cursors.WaitCursor
            Call ListGrpAll_Load(ListGrpAll.Tag)
            ListGrpStop = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub ContextG_Foto_256_Click(sender As Object, e As EventArgs) Handles ContextG_Foto_256.Click
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False Then
            ListGrpStop = True
            ASet.f1_ListGrpIconSize = 4
            Me.Cursor = Cursors.WaitCursor
            Call ListGrpAll_Load(ListGrpAll.Tag)
            ListGrpStop = False
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' A check image matching the current theme is placed on the view item that matches
    ''' f1_GrpAllView. Only the values 0, 1, 3 and 4 have an item; for example, 3 checks the List
    ''' entry, and any other value leaves every item unchecked.
    ''' </summary>
    Private Sub ContextG_ViewSet()
        Me.ContextG_View_Icon.Image = My.Resources.null_16
        Me.ContextG_View_Details.Image = My.Resources.null_16
        Me.ContextG_View_List.Image = My.Resources.null_16
        Me.ContextG_View_Tile.Image = My.Resources.null_16
        Dim X As Image = Nothing
        If ASet.f1_DarkMode = True Then
            X = My.Resources.yescheck_dark
        Else
            X = My.Resources.yescheck_white : End If
        Me.ContextG_View_Icon.Image = Nothing
        Me.ContextG_View_Details.Image = Nothing
        Select Case ASet.f1_GrpAllView
            Case 0
                Me.ContextG_View_Icon.Image = X
            Case 1
                Me.ContextG_View_Details.Image = X
            Case 3
                Me.ContextG_View_List.Image = X
            Case 4
                Me.ContextG_View_Tile.Image = X
        End Select
    End Sub
    Private Sub ContextG_View_Icon_Click(sender As Object, e As EventArgs) Handles ContextG_View_Icon.Click
        ' DataIndex is reset to 0 before the view changes, so the bounds checks above treat
        ' nothing as selected until a new record is picked. The list is reloaded only if it has
        ' items.
        DataIndex = 0
        ASet.f1_GrpAllView = 0 : Call ContextG_ViewSet() : If ListGrpAll.Items.Count > 0 Then Call ListGrpAll_Load(ListGrpAll.Tag)
    End Sub
    Private Sub ContextG_View_List_Click(sender As Object, e As EventArgs) Handles ContextG_View_List.Click
        DataIndex = 0
        ASet.f1_GrpAllView = 3 : Call ContextG_ViewSet() : If ListGrpAll.Items.Count > 0 Then Call ListGrpAll_Load(ListGrpAll.Tag)
    End Sub

End Class
