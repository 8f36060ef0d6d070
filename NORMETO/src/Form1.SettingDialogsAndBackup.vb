' Builds the default settings, lets the user load or save settings files through file dialogs, and
' manages encrypted backups of the data, settings and calendar files. Setting_Reset fills
' Grund.ASet, and its backup fields (f7_BackupFolder, f7_BackupAnz, f7_BackNO) then steer
' Database_BackupFolder_SET at start-up and DataBase_Backup later. A backup is written slot by
' slot into a temporary file through the shared Stream_WRITE and encrypted into a second temporary
' file. It is then moved into the backup folder, Database_Backup_MaxAnz prunes old backups and
' Database_Backup_Info rewrites the info text. Setting_OpenDialog and Database_RestoreDialog pass
' a file on only after its AES header check succeeds.
Imports System.IO 'FileStream
Imports System.Text 'Encoding
Imports System.Security.Cryptography 'AES
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variablen & Konstanten"


    ' Konstante für AES256 Datei

    ' Passwort, mit dem die Hauptdatenbank verschlüsselt ist

    ' Konstante für AES Encryption des Userexport

#End Region

#Region "Setting_Reset, Open, Save"
    ''' <summary>
    ''' Puts every setting in Grund.ASet back to its default. Portable and setup installs differ
    ''' only in the database label, the RGB bar flag and the backup count, folder and on/off switch.
    ''' </summary>
    Private Sub Setting_Reset()
        Grund.ZuAnz = 16
        ' ReDim with upper bound ZuAnz gives 17 slots, indices 0 to 16, and discards any previous
        ' contents.
        ReDim Grund.ZuVer(Grund.ZuAnz)

        With Grund.ASet

            ' DataPortable picks the install-dependent defaults; the same test is repeated further
            ' down for the backup defaults.
            If DataPortable Then
                .f1_NameBezDB = "Portable Version"
                .f7_RgbBar = True
            Else
                .f1_NameBezDB = "Setup Version"
                .f7_RgbBar = False
            End If
            .f1_DataEditXml = 0

            .f1_DataIndex = 0
            .f1_ExportFolder = ""
            .f1_ScreenFolder = ""
            .f1_fav1 = ""
            .f1_fav2 = ""
            .f1_fav3 = ""
            .f1_fav4 = ""
            .f1_fav5 = ""
            .f1_fav6 = ""
            .f1_fav7 = ""
            .f1_fav8 = ""
            .f1_fav9 = ""
            .f1_fav0 = ""
            .f1_Filter00 = ""
            .f1_Filter01 = ""
            .f1_Filter02 = ""
            .f1_Filter03 = ""
            .f1_Filter04 = ""
            .f1_Filter05 = ""
            .f1_Filter06 = ""
            .f1_Filter07 = ""
            .f1_Filter08 = ""
            .f1_Filter09 = ""

            .f1_FristStart = True
            .f1_GrpAllView = 0
            .f1_GrpIndFilter = 1
            .f1_GuideFile = ""
            .f1_ImportFolder = ""
            .f1_NormetoStringDate = ""
            .f1_LastFileSet = ""
            .f1_Split1 = 200
            .f1_Split2 = 500
            .f1_TreeDetails = False

            .f1_Width = 1000
            ' Centres the 1000 x 740 window in the screen's working area. On a 1920 x 1040 working
            ' area, Left is 960 - 500 = 460 and Top below is 520 - 370 = 150.
            .f1_Left = My.Computer.Screen.WorkingArea.Width / 2 - .f1_Width / 2
            .f1_Height = 740
            .f1_Top = My.Computer.Screen.WorkingArea.Height / 2 - .f1_Height / 2
            .f1_WindowState = 0
            .f1_WindowMax = False
            .f1_DarkMode = False
            .f1_Printer = ""
            .f1_Startup = 0
            ' The photo export folder and, further down, the USB key folder both default to the
            ' documents folder held in WinDocFolder.
            .f1_FotoExpoFolder = WinDocFolder
            .f1_LastOpenDate = ""
            .f1_OldVersion = ""
            .f1_ToOld = False
            .f1_Direkt = True
            .f1_TextAdapt = True
            .f1_TitleDB = True
            .f1_TitleBkp = True
            .f1_TitleExe = False
            .f1_ListGrpIconSize = 2
            .f1_ListGrpSort = 0
            .f1_ListGrpSortAZ = False

            ' ------- FORM 2 FotoViewer ----------
            .f2_FotoFolder = ""
            .f2_DocsFolder = ""
            .f2_Width = 1000
            .f2_Height = 691
            .f2_FotoListSort = 0

            ' ------- FORM 4 IDEE ----------
            .f14_Width = 758
            .f14_Height = 423

            ' ------- FORM 4 Duplikatsfarbe ----------
            .f16_Color = ColorToString(Color.FromArgb(58, 136, 255))

            ' ------- FORM 5 Spenden ----------
            .f18_DonateRndZZ = 0

            ' ------- FORM 7 Options ----------
            .f21_Width = 800
            .f21_Height = 600

            ' ------- FORM 8 Druckvorschau ----------
            .f26_Head = "Adress Little"
            .f26_Data = True
            .f26_Grp = False
            .f26_Links = False
            .f26_Bank = False
            .f26_Bem = False
            .f26_Foto = False
            .f26_Office = True
            .f26_Other = True
            .f26_Privat = True
            .f26_ZA = False
            .f26_ZB = False
            .f26_ZC = False
            .f26_Sort = True
            .f26_Gray = False
            .f26_Sta = False
            .f26_Date = True
            .f26_Page = True
            .f26_BigFont = False
            .f26_Water = ""
            .f26_Water45 = False
            .f26_Alias = True


            ' ------- FORM 9 Modul editXML ----------
            .f28_Width = 800
            .f28_Height = 500

            ' ------- FORM 10 - Export Data ----------
            .f32_Left = 0
            .f32_Top = 0
            .f32_Width = 0
            .f32_Height = 0
            .f32_SplitterDistance = 240
            .f32_Collaps = False
            .f32_ViewList = 1
            .f32_CSVFolder = ""
            .f32_FavFolder = ""
            .f32_Sort = 0

            ' ------- FORM 33 - VCard ----------
            .f33_Width = 570
            .f33_Height = 430

            ' ------- FORM 4 HTML Ausgabe ----------
            .f4_Width = 720
            .f4_Height = 480
            .f4_ListView = 3
            .f4_Under = False
            .f4_VcfArt = 2
            .f4_VcfVer = 21
            .f4_VcfFoto = True
            .f4_VcfOne = False
            .f4_CsvTrenner = ";"

            ' ------- FORM 42 - Import Data ----------
            .f42_DataGrp = True
            .f42_Foto = True
            .f42_ZB = True
            .f42_ZA = True

            .f42_Office = True
            .f42_Other = True
            .f42_Bank = True
            .f42_Privat = True
            .f42_Links = False

            ' ------- FORM 44 - Update Data ----------
            .f44_Width = 744
            .f44_height = 513

            ' ------- FORM 5 Adressbox ----------
            .f5_Width = 570
            .f5_Height = 350
            ' ------- FORM 51 Termine ------------
            .f51_Width = 780
            .f51_Height = 600
            .f51_SortAs = False
            .f51_SortList = 0

            .f7_chkGeburt = True
            .f7_GebTage = 7
            .f7_chkGebOut = True
            .f7_chkMini = False
            .f7_chkTask = False
            .f7_chkZufall = False
            .f7_chkTrash = False
            .f7_chkTrashNO = False
            .f7_chkTreeRight = False
            .f7_chkNoInfo = False
            .f7_chkNetInfo = False
            .f7_chkLastFile = True
            .f7_chkPaste = True
            .f7_ChkFotoAni = True
            .f7_ChkUpdate = True
            .f7_ChkMark = False
            .f7_chkMarkExplorer = True
            .f7_DataUSBFile = ""
            .f7_chkUpper = False
            .f7_chkQuickInfo = True
            .f7_chkFolUnder = True
            .f7_USBKeyFolder = WinDocFolder
            .f7_RenameNode = False
            .f7_OFFLINE = False
            .f7_StartAni = True
            .f7_SuperStart = False
            .f7_DeathYear = True
            .f7_chkMenu = True
            .f7_chkSymbol = True
            .f7_chkDragDrop = False
            .f7_chkLines = True
            .f7_ChkPlusMinus = True
            .f7_chkBlatt = True
            .f7_chkSymReg2 = True
            .f7_chkColorReg = False
            .f7_chkAge = True
            .f7_chkStern = True
            .f7_chkGS = True
            .f7_chkStatus = True
            .f7_chkFastMouse = False
            .f7_chkClient = True
            .f7_chkClip = True
            .f7_chkUrlShort = True
            .f7_chkWav = True
            .f7_chkBank = True
            .f7_chkBem = True
            .f7_chkDirekt = True
            .f7_chkCoFont = "Standard"
            .f7_CalView = False
            .f7_Cal7DaysStart = False
            .f7_Skin = 0
            .f7_chkAES256 = False
            .f7_chkSuspend = False
            .f7_SafeAll = False
            .f7_chk_Col8 = True
            .f7_chk_Col9 = True
            .f7_chk_Col11 = False
            .f7_chk_Col12 = True
            .f7_chkHeader = 2
            .f7_ChkRowColor = False
            .f7_chkFilter = True
            .f7_Gitter = False
            .f7_SetDetail = False
            .f7_FavView = True
            .f7_chkZA = True
            .f7_chkZB = False
            .f7_chkZC = False
            ' The five external link slots start from the ExternUrl constants held elsewhere in
            ' the form.
            .f7_Extern0 = ExternUrl0
            .f7_Extern1 = ExternUrla
            .f7_Extern2 = ExternUrl2
            .f7_Extern3 = ExternUrl3
            .f7_Extern4 = ExternUrl4
            .f7_Field1 = 1
            .f7_Field2 = 1
            .f7_Field3 = 1
            .f7_Field4 = 1
            .f7_Field5 = 1
            .f7_Field6 = 1
            .f7_FieldTyp1 = 1
            .f7_FieldTyp2 = 1
            .f7_FieldTyp3 = 1
            .f7_FieldTyp4 = 1
            .f7_FieldTyp5 = 1
            .f7_FieldTyp6 = 1
            .f7_SetRows = 0
            .f7_TabShow = "TabDefault"
            ' Nine status names, Status0 to Status8, give the default labels for the colour
            ' states.
            .f7_Status0 = "Neutral"
            .f7_Status1 = "Rot"
            .f7_Status2 = "Gelb"
            .f7_Status3 = "Grün"
            .f7_Status4 = "Orange"
            .f7_Status5 = "Violett"
            .f7_Status6 = "Blau"
            .f7_Status7 = "Eisblau"
            .f7_Status8 = "Beige"

            .f8_CalGeb = True
            .f8_CalKW = True
            .f8_CalFest = True
            .f8_CalStartDate = ""
            .f8_CalTermin = True
            .f8_CalHeute = True
            .f8_CalErster = False
            .f8_CalUserStartDate = False
            .f8_CalAnzDays = 90
            .f8_CalAnzHeute = 0
            .f8_CalSymbol = True
            .f8_CalWidth = "Standard"
            .f8_MonatTag = False
            .f8_MonatTagEnde = True
            .f8_AlleXXMonate = True
            .f8_Moon = True
            .f8_CalWidth = "Standard"

            ' Portable installs keep 8 backups in a "bkp" subfolder next to the executable, with
            ' backups switched off through f7_BackNO. Setup installs keep 32 backups in a folder
            ' under the documents folder, with backups on.
            If DataPortable Then
                ' ------ Portable -------
                .f7_BackupAnz = 8
                ' ExeFolder is concatenated directly, so it must end with a backslash.
                ' Database_BackupFolder_SET builds the same default through AddBackS.
                .f7_BackupFolder = ExeFolder & "bkp\"
                .f7_BackNO = True
            Else
                ' ------ Setup -------
                .f7_BackupAnz = 32
                .f7_BackupFolder = WinDocFolder & "Normeto6 - Backup\"
                .f7_BackNO = False
            End If

            ' FORM 92 ------ DataSet Autoupdate Log ------
            .f92_Left = 10
            .f92_Top = 10
            .f92_Width = 733
            .f92_Height = 615

            ' FORM 99 - emailTXT FormEdit
            .f99_Left = 100
            .f99_Top = 100
            .f99_Width = 430
            .f99_Height = 500
            .f99_Dock = 0

            ' ---------------------------------

        End With
    End Sub


    ' ############# In Timer2_Zeit Sub ::: Setting_Open_AppStart
    Private Sub Setting_OpenDialog()
        ' Das Backup ist auch ein Settings-File , da es auch im Settingsorder steht.
        ' Es wird auch über diese Funktion aufgerufen.

        Status_SetInfo("Einstellungen aus Datei öffnen ...", "")
        Status_PanelInfo("Einstellungen öffnen ...", 0)

        ' The dialog starts in the folder of the last settings file, or in the documents folder if
        ' that file no longer exists.
        If File.Exists(Grund.ASet.f1_LastFileSet) = False Then
            OpenDialog.InitialDirectory = Grund.WinDocFolder
            OpenDialog.FileName = ""
        Else
            OpenDialog.InitialDirectory = FolderPathOnly(Grund.ASet.f1_LastFileSet)
            OpenDialog.FileName = GetFileNameOfPath(Grund.ASet.f1_LastFileSet)
        End If

        ' The suggested file name comes from f1_DialogLastFile, the short name kept from the last
        ' dialog, or stays empty. The last settings path only supplies the folder.
        If Grund.ASet.f1_DialogLastFile <> "" Then
            OpenDialog.FileName = Grund.ASet.f1_DialogLastFile
        Else
            OpenDialog.FileName = ""
        End If

        OpenDialog.Filter = "Einstellungen (*.adat, *.aldat, *.dat, *.settings)|*.adat;*.aldat;*.dat;*.settings"
        OpenDialog.FilterIndex = 1
        OpenDialog.RestoreDirectory = True
        OpenDialog.CheckFileExists = True
        OpenDialog.Title = "Adress Little - Einstellungen öffnen ...."
        If OpenDialog.ShowDialog = DialogResult.OK Then

            Status_SetInfo("Einstellungen werden übernommen. Ein Neustart steht bevor ...", "")
            Status_PanelInfo("Einstellungen übernehmen ...", 0)
            Dim temp1 As String = OpenDialog.FileName
            Dim temp2 As String = GetFileNameOfPath(OpenDialog.FileName)

            ' Only the file name without its folder is remembered, so the next dialog suggests it
            ' inside whatever initial folder applies.
            Grund.ASet.f1_DialogLastFile = GetFileNameOfPath(OpenDialog.FileName)

            DataSave = True
            DataBase_Write6400(True)
            ' Alle Daten speichern, sonst ist das Backup hier ohne Einstellungen gespeichert worden, da waren dann immer falsche Daten enthalten.

            Split1.Visible = False ' Für unten, nicht iwegrunehmen. Warum?
            PanelCal.Visible = False

            ' The header is checked against the AES_Setting marker before any loading. A file
            ' without it only produces the error message.
            If Database_Crypt_IsAESFile(AES_Setting, temp1) Then
                ' On success the loaded settings are in place, so the program date string and the
                ' last settings path written next are set on top of them before closing.
                If Setting_OpenAsByte(temp1, True) = True Then ' Achtung Split.Visible = True wird auf True gesetzt

                    ' Vorher unten wird True/False Wert geändert

                    Status_SetInfo("Neustart wird vorbereitet ...", "")
                    Status_PanelInfo("Neustart läuft ...", 0)

                    Grund.ASet.f1_NormetoStringDate = Grund.Normeto_ExeStringDate
                    Grund.ASet.f1_LastFileSet = temp1
                    MSG_SHOW(Me, 1, 1, 1, "Bitte kontrollieren Sie nach dem Neustart, die Einstellungen des Programms.", "")
                    ' Neustart is already True when Me.Close() runs, so the form's closing code
                    ' sees it.
                    Neustart = True
                    Me.Close()
                Else

                    ' Damit man das Programm weiter benutzen kann
                    Split1.Visible = True

                    ' The calendar panel comes back only during the start phase (isStart), and
                    ' only if the calendar view option is on.
                    If Me.isStart = True Then
                        PanelCal.Visible = Grund.ASet.f7_CalView
                    Else
                        PanelCal.Visible = False
                    End If

                    MSG_SHOW(Me, 1, 1, 1, "Die Datei " & Grund.ANF & temp1 & Grund.ANF & " konnte nicht geöffnet werden.", "")
                End If
            Else
                MSG_SHOW(Me, 1, 1, 1, "Die Datei " & Grund.ANF & temp1 & Grund.ANF & " konnte nicht geöffnet werden.", "")
            End If

        End If
        ' Cancelled, failed and successful paths all reach these two status resets.
        Status_PanelInfo_Off(0, False)
        Status_Set()
    End Sub


    ' ############# In __Form1_Options :: Setting_Save
    Private Sub Setting_SaveDialog()

        If File.Exists(Grund.ASet.f1_LastFileSet) = False Then
            SaveDialog.InitialDirectory = Grund.WinDocFolder
        Else
            SaveDialog.InitialDirectory = FolderPathOnly(Grund.ASet.f1_LastFileSet)
        End If
        ' Saving offers only .adat, while the open dialog accepts four extensions.
        SaveDialog.Filter = "Einstellungen (*.adat)|*.adat" ' Backup wird auch über die Importfunktion eingelesen
        If Grund.ASet.f1_DialogLastFile <> "" Then
            SaveDialog.FileName = Grund.ASet.f1_DialogLastFile
        Else
            ' Without a remembered name, a fixed default file name is suggested.
            SaveDialog.FileName = "Normeto6-Optionen.adat"
        End If
        SaveDialog.FilterIndex = 1
        SaveDialog.RestoreDirectory = True
        SaveDialog.Title = "Adress Little - Einstellungen speichern als ..."
        ' ValidateNames = False turns off the dialog's own file-name validation.
        SaveDialog.ValidateNames = False
        If SaveDialog.ShowDialog = DialogResult.OK Then
            ' The check runs before anything is stored, so on a locked file the remembered names
            ' stay as they were.
            If FileInUse(SaveDialog.FileName) Then
                MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & Grund.ANF & SaveDialog.FileName & Grund.ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
                Exit Sub
            End If
            ' Both the short name for the next dialog and the full path for the next initial
            ' folder are stored before writing.
            Grund.ASet.f1_DialogLastFile = GetFileNameOfPath(SaveDialog.FileName)
            Grund.ASet.f1_LastFileSet = SaveDialog.FileName
            Setting_SaveAsByte(SaveDialog.FileName, "")
        End If
    End Sub


#End Region

#Region "Backup"

    ' ############# In __SaveDB_Schließen :: DataBase_Crypt
    Private Sub DataBase_Backup(ShowExplNewTemp As Boolean, Optional Form99BK As Boolean = False)

        ' Under On Error Resume Next a failing statement is skipped and only Err records it. The
        ' later checks on Err.Number are what detect a failed write or move.
        On Error Resume Next

        Dim myStartTag As DateTime = DateTime.Now

        ' Es wird schon beim Start gleich kontrolliert, ob alle Pfadangaben stimmen. UNTEN. DataFolder
        ' Es wird hier auch kontrolliert, ob Backupbetrieb gewünscht ist.
        Dim hFolder As String

        ' Hier muss immer Grund.ASet.f7_BackupFolder verwendet werden.

        hFolder = AddBackS(Grund.ASet.f7_BackupFolder)

        ' The name is a fixed prefix plus four-digit year, month, day, underscore, hour and
        ' minute, then Grund.BackupFileTyp. The Form99 variant inserts "_vor_" and Form99eTXT
        ' before the extension. Two backups in the same minute get the same name, and the later
        ' one replaces the earlier.
        Dim hShortFile As String
        If Form99BK Then
            hShortFile = FileExactName("Normeto_" & Format(Now, "yyyyMMdd_HHmm") & "_vor_" & Grund.Form99eTXT & Grund.BackupFileTyp)
            Grund.Form99Backupname = hShortFile
        Else
            hShortFile = FileExactName("Normeto_" & Format(Now, "yyyyMMdd_HHmm") & Grund.BackupFileTyp)
        End If


        ' DoIt becomes True only when a folder is configured, exists (it is created if missing)
        ' and f7_BackNO is False.
        Dim DoIt As Boolean = False

        If hFolder <> "" Then
            If Not Directory.Exists(hFolder) Then
                Directory.CreateDirectory(hFolder)
            End If
            If Not Directory.Exists(hFolder) Then
                Directory.CreateDirectory(hFolder)
            End If
            If Directory.Exists(hFolder) And Grund.ASet.f7_BackNO = False Then DoIt = True
        Else
            DoIt = False
        End If

        If DoIt Then

            ' Both temporary files get GUID names in TempFolder, so runs do not collide. A
            ' leftover file of the same name would be deleted first.
            Dim tempUSB As String = TempFolder & Guid.NewGuid().ToString
            If File.Exists(tempUSB) Then File.Delete(tempUSB)

            Dim tempUSBENC As String = TempFolder & Guid.NewGuid().ToString
            If File.Exists(tempUSBENC) Then File.Delete(tempUSBENC)

            '------------------------------------
            ' Zwischendatei erstellen
            ' tempUSB wird Entryfile
            '
            ' Daten werden hier in die Entryfile gestellt. Löschen muss Funktion selbst durchführen.
            '
            '------------------------------------

            Stream_WRITE = New FileStream(tempUSB, FileMode.Create, FileAccess.Write)

            ' Backup einer Datenbank
            ' 0 ID_STR - 6400 Kennzaeichnen
            ' 1 ID_INT - Typ der Datenbank. Es kann mehrere Arten geben.
            ' 2 ID_INT - Version der Datei, falls Version nicht mehr aktuell ist
            ' 3 ID_INT - years
            ' 4 ID_INT - months
            ' 5 ID_INT - days
            ' 6 ID_INT - minutes
            ' 7 ID_STR - Spenden GUID Passwort
            ' 8 ID_STR - free
            ' 9 ID_STR - free

            '10 ID_FILEB - Datenbank
            '11 ID_FILEB - Einstellungen
            '12 ID_FILEB - CalDaten
            '13 ID_FILEB - Free
            '14 ID_FILEB - Free
            '15 ID_FILEB - Free

            SaveID_STR_KENN(Normeto6400Header)
            ' After the header marker come six integers: 6 in the type slot and 99 in each of the
            ' version and date slots.
            SaveID_INT(6)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)

            ' Three empty strings precede the donation key, so the key is the fourth string after
            ' the integers. Readers of the file depend on this order.
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")

            ' -------- GUID spenden
            Registry.CurrentUser.CreateSubKey(RegistryKey_NORMETO).Close()
            Dim key As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO, True)
            Grund.SpenderKeyName = CStr(key.GetValue("DonateKey", ""))
            key.Close()
            SaveID_STR(Grund.SpenderKeyName)

            ' -------- Daten
            SaveID_FilebyByte(DataFolder & DataFile)
            SaveID_FilebyByte(SettingsFolder & SettingsFile)
            SaveID_FilebyByte(DataFolder & CalFile)

            SaveID_FilebyByte("")
            SaveID_FilebyByte("")
            SaveID_FilebyByte("")


            ' Stream zur Entryfile wird freigegeben
            Stream_WRITE.Flush()
            Stream_WRITE.Close()


            ' Encryption runs only when the intermediate file exists and no statement has failed
            ' since Resume Next was set.
            If File.Exists(tempUSB) And Err.Number = 0 Then

                ' The encrypted result goes to tempUSBENC. tempUSB is left as is and deleted below
                ' in every case.
                If DataBase_Crypt(40, DefaultAESPass, True, tempUSB, tempUSBENC) Then
                    ' tempUSB = zu verschlüsselnde Datei ist aus einer früheren Funktion vorhanden
                    ' tempUSBENC = verschlüsselt unter tempUSBENC

                    ' Das Beste ist, immer als Backup eine zbp Datei zu erstellen und anschließend
                    ' diese auf das Netzlaufwerk zu kopieren.


                    If File.Exists(tempUSBENC) Then

                        ' Backupordner ist Netzwerk
                        If FolderIsNet(hFolder) Then Status_SetInfo("Backup erstellt ... Warte auf Netzlaufwerk ...", "")
                        ' An older backup with the same minute-based name is removed first,
                        ' because File.Move fails when the target already exists.
                        If File.Exists(hFolder & hShortFile) Then SafeDelete(hFolder & hShortFile)
                        File.Move(tempUSBENC, hFolder & hShortFile)
                        ' Beim kopieren anscheinend 10-12 Sek.
                        File.SetAttributes(hFolder & hShortFile, FileAttributes.Archive)

                    End If

                    ' Pruning and the info file run after every successful encryption, whether or
                    ' not the move happened.
                    Database_Backup_MaxAnz()
                    Database_Backup_Info()


                End If

            End If

            ' Both temporary files are removed whatever happened above; under Resume Next a
            ' failing delete does not stop the method.
            If File.Exists(tempUSB) Then File.Delete(tempUSB)
            If File.Exists(tempUSBENC) Then File.Delete(tempUSBENC)

            ' Manchmal wird die Datei auch schreib geschützt abgespeichert und es kann immer noch eine Datei gefunden werden.
            ' Bei File.Exists . Durch den Schreibschutz geht auf Netzlaufwerken der File.Delete nicht und FILE.MOVE nicht und auch sonst gibt es Probleme.
            ' Das schreiben in BKP-Datei muss protect=0 setzen, sonst keine Zugriffsmöglichkeit


            Debug.Print(" |Backup erstellt".PadRight(30, " "c) & CStr(CInt(DateTime.Now.Subtract(myStartTag).TotalMilliseconds)).PadLeft(4, " "c) & " ms")

            ' Failure is reported when the backup is missing from the target folder or any error
            ' was recorded since the method began.
            If File.Exists(hFolder & hShortFile) = False Or (Err().Number > 0) Then

                MSG_SHOW(Me, 1, 3, 1, "Das Backup " & Grund.ANF & hShortFile & Grund.ANF & " konnte nicht erstellt werden.", "")

            Else

                If ShowExplNewTemp Then
                    OpenDocument_Mark(hFolder & hShortFile)
                End If

            End If

        End If

        ' Form99Backupname takes the new name only when no error was recorded and the file is
        ' present in hFolder. In the Form99BK case it was already set at the start.
        If Err().Number = 0 And File.Exists(hFolder & hShortFile) Then Grund.Form99Backupname = hShortFile
        Form1_WindowTitle(WindowsTitleNormal)

        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Runs at program start to make sure the backup folder is usable. It fills in or recreates the
    ''' default folder when needed, renews the folder lock and sets DataNetBkpDrive. If the folder
    ''' still cannot be used, it clears the folder and switches backups off.
    ''' </summary>
    Private Sub Database_BackupFolder_SET()

        On Error Resume Next

        ' nur beim Programmstart.
        ' Backupverzeichnis neu setzen, oder testen ob neue Festplatte oder Laufwerksbuchstabe, sonstige Umstände.

        Dim CreateNewErr As Boolean

        If Not Grund.ASet.f7_BackNO Then

            Grund.DataNetBkpDrive = False

            ' Im Programm bis V6.1.9.5 gab es keinen Backup - Eintrag im Options-Form. Daher ist es leer.
            ' ABER , wenn es nicht mehr leer, dann wird hier auch kontrolliert, ob das Backup-Verzeichnis noch vorhanden ist.
            If Grund.ASet.f7_BackupFolder = "" Then
                Dim temp7 As String
                If Grund.DataPortable Then

                    temp7 = AddBackS(Grund.ExeFolder) & "bkp\"
                Else
                    temp7 = AddBackS(Grund.WinDocFolder) & "Normeto6 - Backup\"
                End If

                If Not Directory.Exists(temp7) Then
                    Directory.CreateDirectory(temp7)
                    ' The setting changes only when the folder really exists after creation.
                    ' Otherwise it stays empty and the checks below switch backups off.
                    If Directory.Exists(temp7) Then
                        Grund.ASet.f7_BackupFolder = temp7
                        ' Whenever the folder setting changes, BackupFolder_END_LOCK runs before
                        ' BackupFolder_START_LOCK, so the lock is renewed for the new path.
                        BackupFolder_END_LOCK()
                        BackupFolder_START_LOCK()
                    End If
                Else
                    Grund.ASet.f7_BackupFolder = temp7
                    BackupFolder_END_LOCK()
                    BackupFolder_START_LOCK()
                End If


            Else
                ' Testen ob Backupverzeichnis noch vorhanden.
                ' Oder ob es auf einem anderen Laufwerkbuchstaben seit letztem Mal liegt. 
                ' Bzw. wenn es mal ausgefallen ist manche eine andere Platte, oder ob es - weil es nicht mehr vorhanden - ein neuer Verzeichnisname für das Backup gesetzt werden soll.

                If Not Directory.Exists(Grund.ASet.f7_BackupFolder) Then
                    Directory.CreateDirectory(Grund.ASet.f7_BackupFolder)
                    If Not Directory.Exists(Grund.ASet.f7_BackupFolder) Then
                        Dim temp8 As String
                        If Grund.DataPortable Then
                            temp8 = AddBackS(Grund.ExeFolder) & "bkp\"
                        Else
                            temp8 = AddBackS(Grund.WinDocFolder) & "Normeto6 - Backup\"
                        End If
                        If Not Directory.Exists(temp8) Then
                            Directory.CreateDirectory(temp8)
                            If Directory.Exists(temp8) Then
                                Grund.ASet.f7_BackupFolder = temp8
                                BackupFolder_END_LOCK()
                                BackupFolder_START_LOCK()
                            End If
                        Else
                            Grund.ASet.f7_BackupFolder = temp8
                            BackupFolder_END_LOCK()
                            BackupFolder_START_LOCK()
                        End If
                    End If
                End If
            End If

            ' CreateNewErr collects the two conditions that make the folder unusable: it is
            ' missing or it is read-only.
            If Not Directory.Exists(Grund.ASet.f7_BackupFolder) Then CreateNewErr = True

            If Grund.FolderIsReadOnly(Grund.ASet.f7_BackupFolder) Then CreateNewErr = True

            ' The network flag is worked out only for a usable folder; otherwise it keeps the
            ' False set above.
            If Not CreateNewErr Then Grund.DataNetBkpDrive = FolderIsNet(Grund.ASet.f7_BackupFolder)

            ' Err still holds any error raised earlier in this method under Resume Next, so such
            ' an error also leads to switching backups off.
            If Err().Number > 0 Or CreateNewErr Then
                ' The message is skipped when no folder path is set.
                If Grund.ASet.f7_BackupFolder <> "" Then
                    MSG_SHOW(Me, 1, 1, 1, "Der Backup-Ordner " & Grund.ANF & Grund.ASet.f7_BackupFolder & Grund.ANF & " konnte nicht korrekt eingebunden werden. " & vbCrLf & "Der Zugriff auf den Ordner wurde verweigert. Die Backupfunktion wurde deaktiviert.", "")
                End If
                ' Clearing the folder, setting f7_BackNO and releasing the lock together make
                ' DataBase_Backup and the pruning skip their work.
                Grund.ASet.f7_BackupFolder = ""
                Grund.ASet.f7_BackNO = True
                BackupFolder_END_LOCK()
            End If
        End If

        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Scans the backup folder and keeps files that have the backup extension and the AES backup
    ''' header. Other files are deleted, except a few allowed extensions, and the oldest backups
    ''' beyond f7_BackupAnz are removed. Returns the number of valid backups found, or 0 when
    ''' backups are off or the folder is missing.
    ''' </summary>
    Private Function Database_Backup_MaxAnz() As Integer

        On Error Resume Next

        Dim Anzahl As Integer = 0

        ' Die Funktion bereinigt auch Dateien im Backupordner, die keine Backupdateien sind (ACHTUNG)
        ' Das bedeutet, andere Dateien könnten gelöscht werden. (Vorsicht !!!!)

        If Not Grund.ASet.f7_BackNO Then

            If Directory.Exists(Grund.ASet.f7_BackupFolder) Then

                ' Nehmen wir an Wir haben
                ' Orginal 1
                ' Backup 1
                ' Backup 2
                ' Backup 3
                ' Backup 4
                ' Optionen einstellen in NORMETO auf 2
                ' Ergebnis = löschen Backup 1 - Backup 2

                Dim ssAnz As Integer
                ' temp and, below, sAry are used from index 1; slot 0 stays empty.
                Dim temp(0) As Form1.BkpFile

                Dim iDir As String = RemBackS(Grund.ASet.f7_BackupFolder)

                Dim di As New IO.DirectoryInfo(iDir)
                Dim aryFi() As IO.FileInfo = di.GetFiles("*.*")
                Dim fi As IO.FileInfo

                For Each fi In aryFi

                    ' EndsWith compares case-sensitively here, so a file whose extension differs
                    ' only in letter case is handled as a foreign file.
                    If fi.Name.EndsWith(Grund.BackupFileTyp) Then

                        ' A file with the backup extension but without the AES_Backup header is
                        ' deleted.
                        If Database_Crypt_IsAESFile(AES_Backup, fi.FullName) Then

                            ' Das ist eine nichtgelöschte Backupdatei
                            ' Kein Folder, Keine Programmdatei, nur *.zbp Datei und zur Zeit auch verschlüsselt , sonst Datei in alter Version
                            ' Hier beginnt der Prozess der
                            ' Datensicherheit für Backupdateien

                            Anzahl = Anzahl + 1

                            ReDim Preserve temp(Anzahl)
                            temp(Anzahl).tName = fi.FullName
                            temp(Anzahl).tDate = fi.LastWriteTime


                        Else

                            ' File loeschen
                            If File.Exists(fi.FullName) Then File.Delete(fi.FullName)


                        End If


                    Else
                        ' Das sind vom Programm nicht erstellte Dateien im Backupfolder
                        If Not fi.Name.EndsWith(".txt") And Not fi.Name.EndsWith(".ini") And Not fi.Name.EndsWith(".xbkp") And Not fi.Name.EndsWith(".lock") Then
                            ' xbkp - Backup nach der Bearbeitung vor dem Bearbeiten
                            ' File loeschen
                            If File.Exists(fi.FullName) Then File.Delete(fi.FullName)
                        End If


                    End If


                Next

                ' sAry(0) keeps the default DateTime.MinValue, so after Array.Sort slot 0 and the
                ' empty temp(0) stay first. Array.Reverse over indices 1 to Anzahl then puts the
                ' newest backup at index 1.
                Dim sAry(Anzahl) As DateTime
                For ssAnz = 1 To Anzahl
                    sAry(ssAnz) = temp(ssAnz).tDate
                Next
                Array.Sort(sAry, temp) ' Take Main to to item array
                Array.Reverse(temp, 1, Anzahl) ' Sort temp() Array Descending

                Database_Backup_MaxAnz = Anzahl
                ' Höchste Anzahl der Backupdateien zurück.

                ' Wenn Backup_Max vom Nutzer verändert wurde, dann wird hier die Max Anzahl auch gleich kontrolliert.
                For ssAnz = 1 To Anzahl
                    ' Example: with 4 valid backups and f7_BackupAnz = 2, indices 1 and 2 hold the
                    ' two newest after sorting. Indices 3 and 4 hold the two oldest, and those are
                    ' deleted.
                    If ssAnz > Grund.ASet.f7_BackupAnz Then
                        ' Write protection is removed first. Only a file that is no longer
                        ' protected is deleted, through SafeDelete and then File.Delete if it
                        ' still exists.
                        Grund.File_WriteProtectionRemove(temp(ssAnz).tName)
                        If Not File_WriteProtection(temp(ssAnz).tName) Then
                            SafeDelete(temp(ssAnz).tName)
                            If File.Exists(temp(ssAnz).tName) Then File.Delete(temp(ssAnz).tName)
                        End If
                    End If
                Next

            End If
        End If

        On Error GoTo 0

    End Function


    ''' <summary>
    ''' Rewrites the info text file in the backup folder with the program version and the maximum
    ''' backup count, and removes an older, differently named info file as well.
    ''' </summary>
    Private Sub Database_Backup_Info()

        On Error Resume Next

        ' Runs only when backups are on and the folder exists. Names are appended directly to
        ' f7_BackupFolder, so it must end with a backslash, as the defaults do.
        If Directory.Exists(Grund.ASet.f7_BackupFolder) And Not Grund.ASet.f7_BackNO Then

            If File.Exists(Grund.ASet.f7_BackupFolder & "Normeto_Info.txt") Then File.Delete(Grund.ASet.f7_BackupFolder & "Normeto_Info.txt")
            If File.Exists(Grund.ASet.f7_BackupFolder & "Normeto6_Backup_Info.txt") Then File.Delete(Grund.ASet.f7_BackupFolder & "Normeto6_Backup_Info.txt")

            ' FreeFile supplies an unused file number for the classic FileOpen and FilePut calls.
            Dim myfile As Integer
            myfile = FreeFile()

            ' Binary mode with OpenShare.LockReadWrite keeps other processes from reading or
            ' writing the file until FileClose releases it.
            FileOpen(myfile, Grund.ASet.f7_BackupFolder & "Normeto_Info.txt", OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)

            FilePut(myfile, "Adress Little " & My.Application.Info.Version.ToString & " - Backups" & vbCrLf & vbCrLf &
            "Hier befinden sich alle erstellten Backups Ihrer Datenbank." & vbCrLf &
            "Es werden maximal " & ASet.f7_BackupAnz & " Backups gespeichert." & vbCrLf & vbCrLf &
            "Manuelle Änderungen der Dateien in diesem Ordner," & vbCrLf &
            "ziehen unwillkürliche Programmreaktionen nach sich." & vbCrLf & vbCrLf &
            "Bitte speichern Sie in diesem Ordner keine anderen Dateien." & vbCrLf & vbCrLf)

            ' A second FilePut appends a closing notice after the text.
            FilePut(myfile, "© Jan Beispiel - beispiel-software.example")

            FileClose(myfile)

        End If

        On Error GoTo 0

    End Sub


    ' ############# In Mousemove #Del#
    Private Sub Database_RestoreDialog(FirstStart As Boolean, Optional ShowInfo As Boolean = True)

        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name)

        ' ShowInfo controls only the status messages; the dialog runs either way.
        If ShowInfo Then

            Status_PanelInfo("Wiederherstellen", 0)
            Status_SetInfo("Backup wiederherstellen ...", "")

        End If

        ' Starts in the backup folder when it is set and present, otherwise in the documents
        ' folder.
        If ASet.f7_BackupFolder <> "" Then
            If Directory.Exists(Grund.ASet.f7_BackupFolder) Then
                OpenDialog.InitialDirectory = Grund.ASet.f7_BackupFolder
            Else
                OpenDialog.InitialDirectory = WinDocFolder
            End If
        Else
            OpenDialog.InitialDirectory = WinDocFolder
        End If

        OpenDialog.FileName = ""
        ' Both the backup extension and .alset are offered.
        OpenDialog.Filter = "Adress Little Backup (*" & Grund.BackupFileTyp & ",*.alset)|*" & Grund.BackupFileTyp & ";*.alset"
        OpenDialog.FilterIndex = 0
        OpenDialog.RestoreDirectory = True
        OpenDialog.CheckFileExists = True
        OpenDialog.Title = "Backup für Wiederherstellung auswählen ..."

        If OpenDialog.ShowDialog = DialogResult.OK Then

            If File.Exists(OpenDialog.FileName) Then

                If Database_Crypt_IsAESFile(AES_Backup, OpenDialog.FileName) Then

                    Dim myFile As New FileInfo(OpenDialog.FileName)
                    ' The last write time, formatted with the current culture, is shown under the
                    ' file name in Form76.
                    Dim myTime = myFile.LastWriteTime
                    Dim myString As String = myTime.ToString

                    If FirstStart Then

                        ' At first start the three Form76 flags are set to True directly instead
                        ' of asking through Form76.
                        Grund.Form76SET = True
                        Grund.Form76Cal = True
                        Grund.Form76Key = True
                        Dim answer As Integer = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Wiederherstellung jetzt starten?", "")
                        ' On NEIN the status bar and panel are reset and nothing is restored.
                        If answer = NEIN Then
                            Status_Set()
                            Status_PanelInfo_Off(0, False)
                            Exit Sub
                        End If
                        Database_Restore(OpenDialog.FileName)

                    Else

                        ' Form76File carries the file name and the date, separated by a line
                        ' break, into the dialog.
                        Form76File = GetFileNameOfPath(OpenDialog.FileName) & vbCrLf & myString
                        Form76.ShowDialog()
                        ' Form76 is released after the modal dialog closes, and Form76OK carries
                        ' the user's decision out.
                        Form76 = Nothing
                        If Form76OK Then
                            Dim answer As Integer = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Wiederherstellung jetzt starten?", "")
                            If answer = NEIN Then
                                Status_Set()
                                Status_PanelInfo_Off(0, False)
                                Exit Sub
                            End If
                            Database_Restore(OpenDialog.FileName)
                        End If

                    End If

                Else
                    ' A file without the backup header is rejected with a message and the method
                    ' returns early.
                    MSG_SHOW(Me, 1, 3, 1, "Das Backup " & Grund.ANF & Grund.GetFileNameOfPath(OpenDialog.FileName) & Grund.ANF & " kann NICHT für die Wiederherstellung verwendet werden." & vbCrLf & vbCrLf &
                     "Das Backup besitzt ein ungültiges Format.", "")
                    If ShowInfo Then
                        Status_Set()
                        Status_PanelInfo_Off(0, False)
                    End If
                    Exit Sub
                End If

            End If

        End If

        ' A cancelled dialog and a completed restore both end here.
        If ShowInfo Then

            Status_Set()
            Status_PanelInfo_Off(0, False)

        End If

    End Sub

#End Region

End Class
