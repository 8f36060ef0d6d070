' Checks phone and e-mail text, opens an external lookup built from the current contact, and shows
' the settings dialog (Form7) and the export dialogs. Settings are applied by copying many ASet
' values and some form state before Form7 opens. After the dialog, each copy is compared with what
' ASet now holds, and only the matching steps run. Some changes end in a restart instead of
' further work. Exports are driven by FilterIndex and the outcomes of Form4 and Form42. They work
' on records whose DATA(i).MARK is set and clear those marks afterwards.
Imports NORMETO.Grund
Imports System.ComponentModel
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Deklarationen"


#End Region


#Region "Einstellungen"

    ''' <summary>
    ''' Returns True only when the text is non-empty and every character is a digit, a bracket of
    ''' any kind, a slash, a backslash, a hyphen, a plus or a space. For example, "+49 (30) 123-4"
    ''' gives True. "030 12a" stops at "a" and gives False.
    ''' </summary>
    Private Function Intern_TelCheck(nText As String) As Boolean

        ' Counts disallowed characters, but the loop exits at the first one, so the count is only
        ' ever 0 or 1.
        Dim AeZ As Integer = 0
        If nText.Length > 0 Then
            ' Mid is 1-based, so the index runs from 1 to Length inclusive.
            For i = 1 To nText.Length
                Dim s As String = Mid(nText, i, 1)
                Select Case s
                    ' Digits and the listed separators fall into empty Case branches and leave the
                    ' counter untouched.
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    Case "(", ")", "[", "]", "{", "}", "\", "/", "-", "+", " "
                    Case Else
                        AeZ = AeZ + 1
                        Exit For
                End Select
            Next i
            If AeZ > 0 Then Return False

            Return True
        End If
        ' Reached only for an empty string, which is rejected.
        Return False

    End Function

    ''' <summary>
    ''' The only test is whether "@" appears anywhere. "a@" passes, "name.example" fails, and an
    ''' empty string returns False.
    ''' </summary>
    Private Function Intern_eMailCheck(wMail As String) As Boolean

        Dim isOK As Boolean = False

        If wMail <> "" Then
            Dim iTes As Integer = 0

            ' InStr returns the 1-based position of "@", or 0 when it is absent.
            If InStr(wMail, "@", vbTextCompare) > 0 Then iTes = iTes + 1

            If iTes > 0 Then isOK = True
        End If
        Return isOK

    End Function


    ''' <summary>
    ''' Fills the template in f7_Extern3 with the current record's name and place of residence, then
    ''' passes the result to OpenDocument. For example, with Vorname "Anna", Nachname "Berg" and
    ''' Wohnort "Ulm", the template "q=#Extern3#;o=#Extern4#" becomes "q=Anna+Berg;o=Ulm".
    ''' </summary>
    Private Sub Intern_TelFind()

        ' Any error while reading the record or opening the result is ignored, and the sub simply
        ' ends.
        On Error Resume Next

        If ASet.f7_Extern3 <> "" Then
            ' A DataIndex of 0 means no current record, because DATA is addressed from index 1.
            If DataIndex > 0 Then
                Dim vName As String = ""
                Dim wOrt As String = ""
                ' First and last name are joined with "+". When only one part is filled, it stands
                ' alone. When both are empty, the placeholder is replaced by an empty string.
                If DATA(DataIndex).Vorname <> "" Then
                    vName = vName & DATA(DataIndex).Vorname
                    If DATA(DataIndex).Nachname <> "" Then
                        vName = vName & "+" & DATA(DataIndex).Nachname
                    End If
                Else
                    If DATA(DataIndex).Nachname <> "" Then
                        vName = DATA(DataIndex).Nachname
                    End If
                End If

                If DATA(DataIndex).Wohnort <> "" Then wOrt = DATA(DataIndex).Wohnort

                Dim zText As String = ASet.f7_Extern3
                ' Start 1 and count -1 replace every occurrence. Binary compare is case-sensitive,
                ' so the placeholders must match exactly.
                zText = Replace(zText, "#Extern3#", vName, 1, -1, vbBinaryCompare)
                zText = Replace(zText, "#Extern4#", wOrt, 1, -1, vbBinaryCompare)

                OpenDocument(zText, False)

            End If
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Shows Form7 modally and applies only what changed. The order matters: data and tree are
    ''' reloaded before the old selection is restored, and settings are written to disk before any
    ''' restart decision.
    ''' </summary>
    Private Sub Intern_Setting()

        ' Errors are ignored for the whole routine, so a failing step is skipped and the following
        ' steps still run.
        On Error Resume Next

        ' Runs only when not write-protected, when records exist, when TAnz is positive and when a
        ' tree node is selected.
        If Schreibschutz = False And DataSumme > 0 And TAnz > 0 And TreeView1.SelectedNode IsNot Nothing Then

            ' The selected node path, the group list tag, the group panel visibility and the
            ' record index are saved so the view can be restored after a possible tree reload.
            Dim SNode As String = Tree_NoBez(TreeView1.SelectedNode.FullPath, False)
            Dim GrpNoName As String = ListGrpAll.Tag.ToString
            Dim GrpView As Boolean = PanelGRP.Visible
            Dim IndexView As Integer = DataIndex
            Dim chkTreeRight As Boolean = ASet.f7_chkTreeRight
            ' The password is copied as plain text, along with DataPassArt, so that security
            ' changes made in the dialog can be detected afterwards.
            Dim DataPassS As String = SecureToString(DataPassPP, 0)
            Dim DataPassArtOld As Integer = DataPassArt


            ' Each copy below is compared later with the value Form7 leaves in ASet. That
            ' comparison decides whether the related apply step runs.
            Dim f7_chkSuspend As Boolean = ASet.f7_chkSuspend
            Dim f7_chkTrashNO As Boolean = ASet.f7_chkTrashNO
            Dim f7_BackupFolder As String = ASet.f7_BackupFolder
            Dim f7_chkSymReg2 As Boolean = ASet.f7_chkSymReg2
            Dim f7_chkQuickInfo As Boolean = ASet.f7_chkQuickInfo
            Dim f7_BackOld As String = ASet.f7_BackupFolder
            Dim f7_BackupAnz As Integer = ASet.f7_BackupAnz
            ' This copy holds f7_BackNO, so True here means backups were switched off before the
            ' dialog.
            Dim f7_BackupAktiv As Boolean = ASet.f7_BackNO
            Dim f7_CalView As Boolean = ASet.f7_CalView
            Dim f7_DataUDSfile As String = ASet.f7_DataUSBFile
            Dim f7_ChkMark As Boolean = ASet.f7_ChkMark
            Dim f1_NameBezDB As String = ASet.f1_NameBezDB
            Dim f7_Skin As Integer = ASet.f7_Skin
            Dim f7_Offline As Boolean = ASet.f7_OFFLINE
            Dim f7_ChkUpdate As Boolean = ASet.f7_ChkUpdate


            Dim wasChanged As Boolean = False

            Cursor = Cursors.WaitCursor

            ' The dialog blocks until it closes. Setting the default instance to Nothing makes the
            ' next access create a fresh form. Form7OK is read afterwards as the dialog's result.
            Form7.ShowDialog()
            Form7 = Nothing

            If Form7OK = True Then

                Status_SetInfo("Einrichten ...", "")
                Status_PanelInfo("Einstellungen übernehmen ...", 0)

                Threading.Thread.Sleep(400)
                Cursor = Cursors.WaitCursor

                TextAdress_Mark()

                ' A changed database name recomputes ROOTDB and ROOTBEZ, which is ROOTDB with a
                ' trailing backslash, and schedules a tree reload.
                If f1_NameBezDB <> ASet.f1_NameBezDB Then
                    ROOTDB = FileExactName(ASet.f1_NameBezDB)
                    ROOTBEZ = AddBackS(ROOTDB)
                    wasChanged = True
                End If

                TreeView1.ShowLines = ASet.f7_chkLines
                TreeView1.ShowPlusMinus = ASet.f7_ChkPlusMinus
                TreeView1.LabelEdit = ASet.f7_RenameNode

                ListGrpAll.LabelEdit = ASet.f7_RenameNode

                If f7_Skin <> ASet.f7_Skin Then
                    DataBase_Imagelist()
                    wasChanged = True
                End If

                ' If backups were turned off, the lock is released, the folder's content is
                ' deleted, the emptied folder is removed and the setting is cleared. If backups
                ' were turned on, the folder is set, data is written, an initial backup is made
                ' and the desktop icon resources are refreshed.
                If f7_BackupAktiv <> ASet.f7_BackNO Then
                    If ASet.f7_BackNO = True Then
                        BackupFolder_END_LOCK()
                        SafeDelete_FolderInAll(ASet.f7_BackupFolder)
                        If Directory.Exists(ASet.f7_BackupFolder) Then
                            ' Directory.Delete without the recursive flag needs an empty folder,
                            ' which the preceding SafeDelete_FolderInAll provides. The attributes
                            ' are reset before the delete.
                            File.SetAttributes(ASet.f7_BackupFolder, FileAttributes.Directory Or FileAttributes.Normal)
                            Directory.Delete(ASet.f7_BackupFolder)
                            ASet.f7_BackupFolder = ""
                        End If
                    Else
                        Database_BackupFolder_SET()
                        DataBase_Write6400(True)
                        DataBase_Backup(False, False)
                        Desktop_IconResource_INI()
                    End If
                End If

                ' A new, non-empty backup folder moves the lock: the old lock ends before the new
                ' one starts. DataSave is then flagged.
                If f7_BackOld <> ASet.f7_BackupFolder And ASet.f7_BackupFolder <> "" Then
                    Database_BackupFolder_SET()
                    Desktop_IconResource_INI()
                    BackupFolder_END_LOCK()
                    BackupFolder_START_LOCK()
                    DataSave = True
                End If

                If f7_BackupAnz <> ASet.f7_BackupAnz Then
                    Database_Backup_MaxAnz()
                End If

                If chkTreeRight <> ASet.f7_chkTreeRight Then
                    Intern_TreeRight()
                End If

                ' When f7_FavView is off, all four favourite entries are hidden. When it is on,
                ' MenuFav shows only if f7_chkBlatt is off, while the other three entries are
                ' always shown.
                If ASet.f7_FavView = True Then
                    If ASet.f7_chkBlatt = True Then
                        MenuFav.Visible = False
                    Else
                        If ASet.f7_FavView = True Then
                            MenuFav.Visible = True
                        Else
                            MenuFav.Visible = False
                        End If
                    End If
                    SymbolBlatt_Fav.Visible = True
                    BMenu_Fav.Visible = True
                    XMenu_Fav.Visible = True
                Else
                    MenuFav.Visible = False
                    SymbolBlatt_Fav.Visible = False
                    BMenu_Fav.Visible = False
                    XMenu_Fav.Visible = False
                End If

                ' Fonts, quick info and the shortcut menu are reapplied on every confirmed dialog,
                ' whether or not they changed.
                Set_FontDatabase()

                Set_QuickInfo()

                MenuKurz()

                ' Only switching the trash off empties it. Switching it on triggers nothing here.
                If f7_chkTrashNO <> ASet.f7_chkTrashNO And ASet.f7_chkTrashNO = True Then
                    Intern_EmptyTrash()
                    wasChanged = True
                End If

                If f7_ChkMark <> ASet.f7_ChkMark Then wasChanged = True

                ' Quick info forces a reload only when it is turned on, not when it is turned off.
                If f7_chkQuickInfo = False And ASet.f7_chkQuickInfo = True Then wasChanged = True
                ' Database name, skin, trash, mark and quick-info changes are gathered into one
                ' flag so the tree is loaded at most once.
                If wasChanged = True Then
                    Tree_Load()
                End If

                If ASet.f7_chkTask = True Then
                    NotifyIcon1.Visible = True
                Else
                    NotifyIcon1.Visible = False
                End If

                ' Reselects the saved node by path. If the group panel was visible, the filter UI
                ' is reset and the group list is reloaded with the saved tag. CoFilterNoChange and
                ' GrpEdit are raised around these changes and lowered afterwards.
                If DataSumme > 0 Then
                    TreeView1.SelectedNode = GetNode(SNode)
                    TreeView1.SelectedNode.EnsureVisible()
                    If GrpView = True Then
                        CoFilterNoChange = True
                        ToolV_FilterDel.Visible = False
                        ToolV_CoFilter.Text = "Deaktiviert"
                        ToolV_CoFilter.ForeColor = ASet.f7_Color1

                        LabFilter.Visible = False
                        CoFilterNoChange = False

                        GrpEdit = True
                        ListGrpAll.Visible = False
                        ListGrpAll.Tag = ""
                        ListGrpAll_Load(GrpNoName)
                        GrpEdit = False
                    Else
                        ' The record list is reloaded only if the saved index still lies in
                        ' 1..DataSumme. For example, index 12 is skipped when DataSumme is 10.
                        If IndexView > 0 And IndexView <= DataSumme Then ListFile_Load(IndexView, True)
                    End If
                End If

                Intern_Setting_Views()

                ' "Maximal" gives widths 380/320, and any other value gives 340/280. The panel is
                ' left at the minimum width.
                If ASet.f7_CalView = True Then
                    If ASet.f8_CalWidth = "Maximal" Then
                        CalMaxWidth = 380
                        CalMinWidth = 320
                    Else
                        CalMaxWidth = 340
                        CalMinWidth = 280
                    End If
                    PanelCal.Width = CalMaxWidth
                    PanelCal.Width = CalMinWidth
                    ListCal_Load(True)
                    PanelCal.Visible = True
                Else
                    PanelCal.Visible = False
                End If
                Form1_WindowTitle(WindowsTitleNormal)

                ' The settings are saved here, before any restart branch, so the applied changes
                ' persist even when a restart follows.
                Setting_SaveAsByte(SettingsFolder & SettingsFile, "")


                ' The connection is re-established only if the offline mode or the update check
                ' changed.
                If f7_Offline <> ASet.f7_OFFLINE Or f7_ChkUpdate <> ASet.f7_ChkUpdate Then
                    Set_CONNECT(True)
                End If

                Menu_ON()
                Menu_Set()

                Status_Set()

                ' The check image for photo animation follows the dark-mode setting. When the
                ' option is off, the image is removed.
                If ASet.f7_ChkFotoAni = True Then
                    If ASet.f1_DarkMode = True Then
                        BMenu_FotoAni.Image = My.Resources.checkon_16_dark
                    Else
                        BMenu_FotoAni.Image = My.Resources.checkon_16_white
                    End If
                Else
                    BMenu_FotoAni.Image = Nothing
                End If

                If Form7SaveSettings = True Then
                    If Schreibschutz = False Then
                        Refresh()
                        Setting_SaveDialog()
                    End If
                End If

                ' When calendar visibility was toggled, the timer follows it. Showing the calendar
                ' opens and loads it. Hiding it clears the list and saves the calendar.
                If f7_CalView <> ASet.f7_CalView Then
                    TimerDateCal.Enabled = ASet.f7_CalView
                    If ASet.f7_CalView = True Then
                        PanelCal.Visible = True
                        Menu_Cal.Image = My.Resources.imagecalout
                        Menu_Cal.ToolTipText = "Kalender ausblenden ..."
                        Calender_Open()
                        ListCal_Load(False)
                    Else
                        PanelCal.Visible = False
                        Menu_Cal.Image = My.Resources.imagecalin
                        Menu_Cal.ToolTipText = "Kalender einblenden ..."
                        ListCal.Items.Clear()
                        Calender_Save()
                    End If
                Else
                    PanelCal.Visible = ASet.f7_CalView
                End If

                ' A restart is required when the password text changed, or when the USB key file
                ' path changed while SecurePP is longer than 7. In that case the file is written
                ' to the new path first. A restart is also required when DataPassArt changed or
                ' when suspend was switched on.
                Dim Password_change As Boolean = False

                If SecureToString(DataPassPP, 0) <> DataPassS Then Password_change = True

                If SecurePP IsNot Nothing And f7_DataUDSfile <> ASet.f7_DataUSBFile Then
                    If SecurePP.Length > 7 Then
                        FileUSB_Save(ASet.f7_DataUSBFile)
                        Password_change = True
                    End If
                End If

                If DataPassArt <> DataPassArtOld Then
                    Password_change = True
                End If

                If f7_chkSuspend = False And ASet.f7_chkSuspend <> f7_chkSuspend Then
                    Password_change = True
                End If

                Safe_Menu()

                Cursor = Cursors.Default

                ' The restart path shows a notice unless f7_chkNoInfo is set. It then releases the
                ' network lock, sets DataSave and Neustart, and closes the form. Exit Sub skips
                ' the remaining steps.
                If Password_change = True Then
                    Status_SetInfo("Neustart wird vorbereitet ...", "")
                    Status_PanelInfo("Neustart läuft ...", 0)
                    If ASet.f7_chkNoInfo = False Then
                        MSG_SHOW(Me, 1, 1, 1, "Adress Little wird jetzt neu gestartet, um die veränderten Sicherheitseinstellungen übernehmen zu können.", "")
                    End If

                    NetWork_END_LOCK()

                    DataSave = True
                    Neustart = True
                    Close()
                    Exit Sub

                End If

                ' A change to f7_chkSymReg2 also leads to a restart. When the question is shown,
                ' answering NEIN leaves the sub with the new settings already saved and no
                ' restart. Unlike the password path, DataSave is not set here.
                If f7_chkSymReg2 <> ASet.f7_chkSymReg2 Then
                    Status_SetInfo("Neustart wird vorbereitet ...", "")
                    Status_PanelInfo("Neustart läuft ...", 0)
                    If ASet.f7_chkNoInfo = False Then
                        Dim xAntw As Integer = MSG_SHOW(Me, 3, 2, 3, "Adress Little wird jetzt neu gestartet, um die veränderten Einstellungen übernehmen zu können.", "")
                        If xAntw = NEIN Then Exit Sub
                    End If

                    NetWork_END_LOCK()

                    Neustart = True
                    Close()
                    Exit Sub

                Else
                    ' The splitter colour is set with 0 before the refresh and with 1 after the
                    ' status panel is turned off.
                    Set_SplitterColor_WhiteOrDark(0)

                    Refresh()
                    Status_PanelInfo_Off(0, False)

                    Set_SplitterColor_WhiteOrDark(1)

                    If Grund.Form99ON Then
                        Form99.Close()
                        Form99 = Nothing
                        Form99.Show()
                    End If

                    ' Only when Spender is False is Zufall_DonateRND called.
                    If Not Spender Then
                        Zufall_DonateRND()
                    End If

                End If

            End If

        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Answering NEIN aborts with nothing changed. Otherwise, data is written first, settings are
    ''' reset and saved, the network lock is released, and Neustart is set before the form closes.
    ''' </summary>
    Private Sub Intern_SettingZero()

        If MSG_SHOW(Me, 3, 2, 4, "Alle Einstellungen des Programms werden auf die Standardeinstellung zurückgesetzt. Möchten Sie den Vorgang jetzt wirklich starten?", "") = NEIN Then Exit Sub

        DataBase_Write6400(True)
        Setting_Reset()

        NetWork_END_LOCK()

        Neustart = True

        Setting_SaveAsByte(SettingsFolder & SettingsFile, "")

        MSG_SHOW(Me, 1, 1, 1, "Adress Little wird jetzt neu gestartet, um die veränderten Einstellungen übernehmen zu können.", "")

        Me.Close()

    End Sub

    ''' <summary>
    ''' Maps view settings onto controls. In write-protected mode both toolbars stay hidden
    ''' regardless of the settings. PanelColor is touched only when isFullStart is True.
    ''' </summary>
    Private Sub Intern_Setting_Views()

        DMenu.Visible = ASet.f7_chkMenu

        If Schreibschutz = False Then
            Symbol.Visible = ASet.f7_chkSymbol
            SymbolBlatt.Visible = ASet.f7_chkBlatt
        Else
            Symbol.Visible = False
            SymbolBlatt.Visible = False
        End If

        PanelToolV.Visible = ASet.f7_chkFilter
        Kurz.Visible = ASet.f7_chkDirekt
        If isFullStart = True Then PanelColor.Visible = ASet.f7_RgbBar
        PictureSTA.Visible = ASet.f7_chkStatus

        ' The record list gets RegisterImages as its small image list only while f7_chkSymReg2 is
        ' on. Otherwise it has none.
        If ASet.f7_chkSymReg2 = True Then
            ListFile.SmallImageList = Me.RegisterImages
        Else
            ListFile.SmallImageList = Nothing
        End If

    End Sub

    Private Sub Intern_Setting_ViewsMenu()

        Intern_Setting_Views()

    End Sub

    ''' <summary>
    ''' FilterIndex selects the format. 1 is alrx, 2 is csv, 6 is one VCard per record in a folder,
    ''' 7 is one combined vcf file and 8 is photos. Value 5 skips Form4 and proceeds as if it had
    ''' been confirmed. For the other values, ANT4 is read as Form4's result.
    ''' </summary>
    Private Sub Intern_Export(FilterIndex As Integer)

        Form4Export = FilterIndex

        If FilterIndex <> 5 Then
            Cursor = Cursors.WaitCursor

            Form4View = False
            Form4.ShowDialog()
            Form4 = Nothing

        Else
            ANT4 = True
        End If


        If ANT4 = True Then


            ' With f4_VcfOne set, a request for separate VCards (6) becomes the single combined
            ' file (7).
            If ASet.f4_VcfOne = True And FilterIndex = 6 Then FilterIndex = 7

            Select Case FilterIndex

                Case 6 'VCF

                    Status_PanelInfo("Als einzelne VCard exportieren", 0)
                    Status_SetInfo("Ausgewählte Datensätze als VCard speichern ...", "")

                    ' The last export folder is proposed when it still exists. Otherwise the
                    ' user's documents folder is used.
                    If Directory.Exists(ASet.f1_ExportFolder) Then
                        FolderDialog.SelectedPath = ASet.f1_ExportFolder
                    Else
                        If Directory.Exists(ASet.f1_ExportFolder) Then
                            FolderDialog.SelectedPath = ASet.f1_ExportFolder
                        Else
                            FolderDialog.SelectedPath = WinDocFolder
                        End If

                    End If

                    FolderDialog.Description = "Geben Sie einen LEEREN Ordner an, der für den Export als VCard verwendet werden soll."
                    FolderDialog.ShowNewFolderButton = True

                    Dim result0 As DialogResult = FolderDialog.ShowDialog()

                    If result0 = DialogResult.OK Then

                        ' A read-only target only produces a message, and nothing is written.
                        If FolderIsReadOnly(AddBackS(FolderDialog.SelectedPath)) = True Then
                            MSG_SHOW(Me, 1, 1, 1, "Der Ordner " & ANF & AddBackS(FolderDialog.SelectedPath) & ANF & " ist schreibgeschützt!", "")
                        Else

                            Status_PanelInfo("Datensätze exportieren ...", 0)
                            Threading.Thread.Sleep(100)

                            ' Form42 must be confirmed before anything is written. Only then is
                            ' the chosen folder remembered as the export folder. A failed write
                            ' shows a message, and a successful one opens the folder.
                            Form42.ShowDialog()
                            Form42 = Nothing
                            If Form42OK = True Then
                                ASet.f1_ExportFolder = AddBackS(FolderDialog.SelectedPath)
                                If VCard_WriteAsMultiFiles(ASet.f1_ExportFolder) = False Then
                                    MSG_SHOW(Me, 1, 1, 1, "Die Datensätze konnten nicht korrekt exportiert werden!", "")

                                Else
                                    OpenDocument(ASet.f1_ExportFolder, False)
                                End If

                            End If


                        End If

                    End If

                Case 8 'Foto
                    Status_PanelInfo("Fotos exportieren", 0)
                    Status_SetInfo("Ausgewählte Fotos auf Festplatte speichern ...", "")

                    ' The photo export remembers its own folder, separate from the record export
                    ' folder.
                    If Directory.Exists(ASet.f1_FotoExpoFolder) Then
                        FolderDialog.SelectedPath = ASet.f1_FotoExpoFolder
                    Else
                        FolderDialog.SelectedPath = WinDocFolder

                    End If

                    FolderDialog.Description = "Geben Sie einen LEEREN Ordner an, der für Speicherung der Fotos verwendet werden soll."
                    FolderDialog.ShowNewFolderButton = True

                    Dim result0 As DialogResult = FolderDialog.ShowDialog()

                    If result0 = DialogResult.OK Then
                        If FolderIsReadOnly(AddBackS(FolderDialog.SelectedPath)) = True Then
                            MSG_SHOW(Me, 1, 1, 1, "Der Ordner " & ANF & AddBackS(FolderDialog.SelectedPath) & ANF & " ist schreibgeschützt!", "")
                        Else
                            ASet.f1_FotoExpoFolder = AddBackS(FolderDialog.SelectedPath)
                            If ExportImageAll(ASet.f1_FotoExpoFolder) = False Then
                                MSG_SHOW(Me, 1, 1, 1, "Die Fotos konnten nicht korrekt exportiert werden!", "")
                            Else
                                OpenDocument(AddBackS(FolderDialog.SelectedPath), False)
                            End If
                        End If

                    End If

                    Status_PanelInfo_Off(0, True)

                Case Else

                    ' The initial directory falls back to the documents folder when the stored
                    ' export folder is empty or no longer exists.
                    If ASet.f1_ExportFolder <> "" Then
                        If Directory.Exists(ASet.f1_ExportFolder) Then
                            SaveDialog.InitialDirectory = ASet.f1_ExportFolder
                        Else
                            SaveDialog.InitialDirectory = WinDocFolder
                        End If
                    Else
                        SaveDialog.InitialDirectory = WinDocFolder
                    End If

                    Dim backExtension As String = ""
                    Select Case FilterIndex
                        Case 1
                            SaveDialog.Filter = "Adress Little - Datenbank und Datensätze (*.alrx)|*.alrx"
                            backExtension = ".alrx"
                        Case 2
                            SaveDialog.Filter = "Text mit Trennzeichen (*.csv)|*.csv"
                            backExtension = ".csv"
                        Case 7
                            SaveDialog.Filter = "VCard mit mehreren Datensätzen (*.vcf)|*.vcf"
                            backExtension = ".vcf"

                    End Select

                    SaveDialog.FilterIndex = FilterIndex

                    SaveDialog.RestoreDirectory = True

                    Dim markAnz As Integer = 0
                    For i = 1 To DataSumme
                        If DATA(i).MARK = True Then markAnz = markAnz + 1
                    Next

                    ' The last part of Form4GrpFile after splitting at "\" is appended. For
                    ' example, "Kunden\Nord" gives " - Nord".
                    Dim befGrp As String = ""
                    If Form4GrpFile <> "" Then
                        Dim chSplit() As String = Split(Form4GrpFile, "\")
                        If chSplit(UBound(chSplit)) IsNot Nothing Then
                            befGrp = " - " & chSplit(UBound(chSplit))
                        End If
                    End If

                    Select Case FilterIndex

                        Case 1
                            If ASet.f1_NameBezDB <> "" Then
                                ' For example, database name "Privat" with group suffix " - Nord"
                                ' yields a name ending in "Privat - Nord.alrx".
                                SaveDialog.FileName = "Adress Little - " & ASet.f1_NameBezDB & befGrp & backExtension
                            Else
                                SaveDialog.FileName = "Adress Little " & befGrp & backExtension
                            End If

                        Case 2
                            SaveDialog.FileName = "Adress Little " & befGrp & backExtension

                        Case 7
                            SaveDialog.FileName = "Adress Little " & befGrp & backExtension

                    End Select

                    SaveDialog.Title =
                    "Datensätze exportieren und speichern als ..."


                    SaveDialog.ValidateNames = False
                    ' Names are not validated, but the chosen folder must already exist.
                    SaveDialog.CheckPathExists = True
                    SaveDialog.AutoUpgradeEnabled = True

                    SaveDialog.SupportMultiDottedExtensions = False


                    If SaveDialog.ShowDialog() = DialogResult.OK Then

                        ' A file locked by another program gets only a message, and no export is
                        ' attempted.
                        If FileInUse(SaveDialog.FileName) = True Then
                            MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & SaveDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
                        Else

                            ' The branch follows the extension of the name actually chosen, not
                            ' FilterIndex.
                            Select Case ExtOnly(SaveDialog.FileName, True)
                                Case "alrx"
                                    ' The alrx export runs only when TempFolder is set. Otherwise
                                    ' nothing happens for that choice.
                                    If TempFolder <> "" Then
                                        ASet.f1_ExportFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))

                                        If ExportAlrx_File(SaveDialog.FileName) = False Then
                                            MSG_SHOW(Me, 1, 3, 1, "Die Datensätze konnten nicht korrekt exportiert werden!", "")
                                        Else

                                            OpenDocument_Mark(SaveDialog.FileName)

                                        End If
                                    End If
                                Case "csv"
                                    ASet.f1_ExportFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))
                                    Status_PanelInfo("Datensätze exportieren", 0)
                                    If ExportCSV(SaveDialog.FileName, False) = True Then
                                        OpenDocument_Mark(SaveDialog.FileName)
                                    End If

                                Case "vcf"

                                    Status_PanelInfo("Als VCF-Datei exportieren", 0)

                                    ' The combined vcf export also requires Form42 to be
                                    ' confirmed. The file is opened only after a successful write.
                                    Form42.ShowDialog()
                                    Form42 = Nothing
                                    If Form42OK = True Then
                                        If VCard_WriteFilesInFile(SaveDialog.FileName) = True Then
                                            OpenDocument_Mark(SaveDialog.FileName)
                                        End If


                                    End If


                            End Select

                        End If

                        ' Focus returns to the tree and the status bar is reset whenever the save
                        ' dialog was confirmed.
                        If TreeView1.CanFocus = True Then TreeView1.Focus()

                        Status_PanelInfo_Off(0, True)
                        Status_Set()

                    End If

            End Select

            ' After any export attempt confirmed through ANT4, every MARK flag is cleared, so the
            ' next export starts with no selection.
            For i = 1 To DataSumme
                DATA(i).MARK = False
            Next

            Status_PanelInfo_Off(0, False)
            Status_Set()

        End If

    End Sub


#End Region

End Class
