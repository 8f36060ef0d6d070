' Restores a backup, remembers which backup was restored, exports the marked records as ALRX, CSV
' or vCard files, and imports ALRX files. Database_Restore decrypts the backup to a temporary
' file, reads its header through the OpenID_* readers on Stream_OPEN, and extracts embedded files
' into TempFolder\restore\; Database_Restore_FormClose copies whatever it finds in that folder
' over the live data, calendar and settings files, so it depends on the first having filled the
' folder. The three export dialogs share one pattern: clear MARK on every record, mark the
' selected list items or the current record, ask for a target path, call a writer, then clear the
' marks again. ImportAlrx checks the file's encryption, reads it, lets Form4 choose between
' replacing and merging, rebuilds the tree and writes the database.
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Globalization
Imports System.Reflection
Imports System.Windows.Forms.VisualStyles

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '----------------------------------- BEFEHLE Datensicherung Speichern
    Private Sub Database_Restore(ByVal BpFile As String)
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' Errors never throw here; the Err.Number test after extraction sees the last error raised
        ' anywhere before it, including the folder and file calls above.
        On Error Resume Next
        '
        Dim TmpFolder = TempFolder & "restore\" ' neu am 31.03.2012
        ' The restore folder is the handoff point: Database_Restore_FormClose reads the extracted
        ' files from this same path.
        If Directory.Exists(TmpFolder) = False Then Directory.CreateDirectory(TmpFolder)
        ' A GUID name gives every restore its own decrypted temp file, so an output left from an
        ' earlier run cannot be read by mistake.
        Dim TmpFileName = TempFolder & Guid.NewGuid.ToString
        If File.Exists(TmpFileName) Then File.Delete(TmpFileName)
        ' Cleared up front so a key name from an earlier restore is never acted on;
        ' Database_Restore_FormClose only opens the key dialog when this is non-empty.
        Form76KeyName = "" ' geändert am 30.06.2014
        '
        If Database_Crypt(AES_Backup, DefaultAESPass, False, BpFile, TmpFileName) = False Then
            ' Decryption with the default backup passphrase failed, so nothing was extracted and
            ' the live files are untouched; control falls through to deleting the temp file.
            Cursor = Cursors.Default
            MSG_SHOW(Me, 1, 3, 1, "Das Backup " & ANF & GetFileNameOfPath(BpFile) & ANF & " konnte nicht wiederhergestellt werden." & vbNewLine & "Das Format der Datei ist nicht bekannt oder das verwendete Passwort ist nicht korrekt." & vbNewLine & "An Ihrer Datenbank wurden keine Änderungen vorgenommen.", "")
        Else
            Cursor = Cursors.WaitCursor
            '
            Stream_OPEN = New FileStream(TmpFileName, FileMode.Open, FileAccess.Read)
            ' File öffnen
            Dim VERSION, AltVERSION As String
            Dim t As Integer
            '
            ' kopfdaten einlesen
            '
            AltVERSION = OpenID_STR_KENN(Normeto6400Header.Length)
            '
            t = OpenID_INT()       'tversion
            ' These header integers are read only to move the stream past them; t is overwritten
            ' each time and never used.
            t = OpenID_INT()       'anzahl
            t = OpenID_INT()       'gruppe
            t = OpenID_INT()       'index
            t = OpenID_INT()       'png cal
            t = OpenID_INT()       'png addr
            '
            VERSION = OpenID_STR()    'Version
            ' VERSION is likewise overwritten; of the header strings, only the key name below is
            ' kept.
            VERSION = OpenID_STR()    'Settings
            VERSION = OpenID_STR()    'Calendar
            ' Kept in Form76KeyName for Database_Restore_FormClose, which passes control to
            ' Intern_KeyDialog when it is set.
            Form76KeyName = OpenID_STR()    '  key name
            '
            Restore_WriteFailed = False
            ' Restore_WriteFailed, reset just above, is tested afterwards together with
            ' Err.Number. Only the first three calls are given the restore folder; the last three
            ' get False and an empty path.
            OpenID_FilebyByte(True, TmpFolder)
            OpenID_FilebyByte(True, TmpFolder)
            OpenID_FilebyByte(True, TmpFolder)
            OpenID_FilebyByte(False, "")
            OpenID_FilebyByte(False, "")
            OpenID_FilebyByte(False, "")
            '
            Stream_OPEN.Flush()
            ' The stream must be closed before the temp file can be deleted on either the failure
            ' or the success path.
            Stream_OPEN.Close()
            '
            If Err.Number <> 0 Or Restore_WriteFailed Then
                ' Clearing the key name and removing the restore folder leaves
                ' Database_Restore_FormClose nothing to copy and no key dialog to open, so a
                ' partly extracted backup can never reach the live files.
                Form76KeyName = ""
                SafeDelete_FolderInAll(TmpFolder)
                SafeDelete(TmpFileName)
                Cursor = Cursors.Default
                MSG_SHOW(Me, 1, 3, 1, "Das Backup " & ANF & GetFileNameOfPath(BpFile) & ANF & " konnte nicht wiederhergestellt werden." & vbNewLine & "An Ihrer Datenbank wurden keine Änderungen vorgenommen.", "")
                ' The early exit skips the final SafeDelete, which is why the temp file was
                ' already deleted two lines above.
                Exit Sub
            End If
            '
            Status_PanelInfo("Wiederherstellung", 0)
            Status_SetInfo("Wiederherstellung erfolgreich!", "")
            ' Records the backup's file name in info.xbkp so Database_Restore_OpenBkpfile can
            ' report it later.
            Database_Restore_SaveBkpfile(GetFileNameOfPath(BpFile))
            '
            Cursor = Cursors.Default
            MSG_SHOW(Me, 1, 1, 1, "Das Backup " & ANF & GetFileNameofPathwithoutExt(BpFile) & ANF & " wird jetzt wiederhergestellt." & vbNewLine & vbNewLine & "Adress Little wird jetzt neu gestartet.", "")
            ' The restore folder is not deleted on this path, so its files remain for
            ' Database_Restore_FormClose to copy once the restart flags below are set and the form
            ' closes.
            NetWork_END_LOCK()
            RestoreYet = True
            Database_NoSave = True
            Neustart = True
            ' Close returns here, and control still reaches the SafeDelete below, which removes
            ' the decrypted temp file.
            Close()
        End If
        '
        SafeDelete(TmpFileName)
        On Error GoTo 0
    End Sub

    '----------------------------------- BEFEHLE Datensicherung wiederherst
    Private Sub Database_Restore_FormClose()
        ' A failed copy does not stop the remaining copies or the final removal of the restore
        ' folder.
        On Error Resume Next
        '
        Dim TmpFolder = TempFolder & "restore\" ' neu am 31.03.2012
        '
        If File.Exists(TmpFolder & DataFile) Then
            ' The data file is replaced whenever the restore folder holds one; the target is
            ' deleted first because File.Copy without overwrite fails when the destination exists.
            SafeDelete(DataFolder & DataFile)
            File.Copy(TmpFolder & DataFile, DataFolder & DataFile)
        End If
        ' The calendar and settings files are only replaced when they were extracted and their
        ' Form76 flag is set.
        If File.Exists(TmpFolder & CalFile) And Form76Cal Then
            SafeDelete(DataFolder & CalFile)
            File.Copy(TmpFolder & CalFile, DataFolder & CalFile)
        End If
        If File.Exists(TmpFolder & SettingsFile) And Form76SET Then
            SafeDelete(SettingsFolder & SettingsFile)
            File.Copy(TmpFolder & SettingsFile, SettingsFolder & SettingsFile)
        End If
        ' The key dialog only opens when the restored backup carried a key name and Form76Key is
        ' set.
        If Form76KeyName <> "" And Form76Key Then
            Intern_KeyDialog(True)
        End If
        '
        SafeDelete_FolderInAll(TmpFolder)
        On Error GoTo 0
    End Sub
    '------------------------------------- BEFEHLE autobackupFile speichern
    Private Sub Database_Restore_SaveBkpfile(ByVal BackupSetFile As String) ' neu am 01.04.2012
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' A missing backup folder or a failed write is ignored and leaves no info file behind.
        On Error Resume Next
        '
        Dim tFile = ASet.f7_BackupFolder & "info.xbkp"

        ' Binary mode writes in place without truncating, so the old file is deleted to keep a
        ' shorter new name from leaving trailing bytes of the previous one.
        If File.Exists(tFile) Then File.Delete(tFile)
        '
        Dim ff As Integer = FreeFile()
        ' hier normeto ausgabe
        FileOpen(ff, tFile, OpenMode.Binary, OpenAccess.Write)
        '
        Dim t = BackupSetFile.Length
        ' The length goes first as a 4-byte Integer, then the characters with no length descriptor
        ' (False), which is the layout Database_Restore_OpenBkpfile reads back; e.g. a
        ' 12-character name is stored as 12 followed by 12 characters.
        FilePut(ff, t)
        FilePut(ff, BackupSetFile, , False)
        '
        FileClose(ff)
        ' SetAttributes replaces all attributes, so the file ends up with Archive only.
        File.SetAttributes(tFile, FileAttributes.Archive)
        '
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns the backup name stored by Database_Restore_SaveBkpfile, or "" when info.xbkp is
    ''' missing or cannot be read.
    ''' </summary>
    Private Function Database_Restore_OpenBkpfile() As String ' neu am 01.04.2012
        On Error Resume Next
        '
        Dim tys = ""
        Dim t As Integer
        Dim ff As Integer = FreeFile()
        ' hier normeto ausgabe
        FileOpen(ff, ASet.f7_BackupFolder & "info.xbkp", OpenMode.Binary, OpenAccess.Read)
        '
        FileGet(ff, t)
        tys = InputString(ff, t)
        '
        FileClose(ff)
        ' Any error during the open or the reads, such as a missing file, yields "" instead of a
        ' partial name.
        If Err.Number > 0 Then tys = ""
        '
        On Error GoTo 0
        Return tys
    End Function
#Region "ALRX Datei bearbeiten"
    '----------------------------------------------------------------------------------- ALRX_Dialog_Export
    Private Sub ALRX_Dialog_Export()
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " - " & DATA(DataIndex).BEZ)
        ' ex fform9 fform36
        Dim x, j, t, ty, r, rs As Integer
        '
        If DataIndex > 0 And DataIndex <= DataSumme Then
            '
            ty = DataIndex
            ' DATA is indexed from 1 to DataSumme; every mark is cleared first so only this
            ' export's choice is marked.
            t = DataSumme
            For x = 1 To t
                DATA(x).MARK = False
            Next
            rs = 0
            ' When the list has a selection, each selected item's Tag holds a DATA index and rs
            ' counts them; otherwise only the current record is marked and rs is 1.
            If ListGrpAll.SelectedItems.Count > 0 Then
                r = ListGrpAll.Items.Count - 1
                For x = 0 To r
                    If ListGrpAll.Items(x).Selected Then
                        DATA(ListGrpAll.Items(x).Tag).MARK = True
                        rs = rs + 1
                    End If
                Next
            Else
                DATA(DataIndex).MARK = True
                rs = 1
            End If
            '
            If rs = 1 Then
                ' With one record the suggested name comes from its BEZ via FileExactName; with
                ' several, e.g. three selected, the dialog suggests "Markierte Datensätze.alrx".
                SaveDialog.Title = "Datensatz exportieren und speichern als ..."
                SaveDialog.FileName = FileExactName(DATA(ty).BEZ) & ".alrx" ' geändert 06.06.2013
            Else
                SaveDialog.Title = "Markierte Datensätze exportieren und speichern als ..."
                SaveDialog.FileName = "Markierte Datensätze.alrx"
            End If
            '
            If ty > 0 And ty <= DataSumme Then
                ' The last export folder is reused from ASet.f1_ExportFolder; if it is empty or
                ' the directory no longer exists, the dialog starts in WinDocFolder.
                If ASet.f1_ExportFolder <> "" Then
                    If Directory.Exists(ASet.f1_ExportFolder) = True Then
                        SaveDialog.InitialDirectory = ASet.f1_ExportFolder
                    Else
                        SaveDialog.InitialDirectory = WinDocFolder
                    End If
                Else
                    SaveDialog.InitialDirectory = WinDocFolder
                End If
                SaveDialog.Filter = "Adress Little - Datenbank und Datensätze (*.alrx)|*.alrx" ' geändert weil nur alrx als nachfolger von normeto
                SaveDialog.FilterIndex = 0
                SaveDialog.RestoreDirectory = True
                SaveDialog.ValidateNames = False
                If SaveDialog.ShowDialog() = DialogResult.OK Then
                    ' Datei testen ob sie in benutzung ist
                    If FileInUse(SaveDialog.FileName) Then
                        ' The in-use check runs before any writing, so a locked target gets only a
                        ' message and no partial export.
                        MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & SaveDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
                    Else
                        '
                        If TempFolder <> "" Then
                            ' Here the export folder is remembered only after the in-use check
                            ' passes and only when TempFolder is set, whereas the CSV and vCard
                            ' dialogs remember it right after the dialog closes.
                            ASet.f1_ExportFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))
                            For x = 1 To DataSumme
                                If DATA(x).MARK Then
                                    Debug.Print(" | Export: " & DATA(x).BEZ)
                                End If
                            Next
                            ' No record list is passed; the marks set above stay in place until
                            ' after this call, and the document is only marked when the export
                            ' reports success.
                            If ExportAlrx_File(SaveDialog.FileName) Then
                                OpenDocument_Mark(SaveDialog.FileName) ' Save
                            Else
                                MSG_SHOW(Me, 1, 3, 1, "Der Datensatz konnte nicht korrekt exportiert werden!", "")
                            End If
                        End If
                    End If
                    '
                End If
            End If
        End If
        ' Marks are cleared on every exit, including a cancelled dialog or a DataIndex outside
        ' 1..DataSumme.
        For j = 1 To DataSumme
            DATA(j).MARK = False
        Next
    End Sub
#End Region
#Region "CSV Datei bearbeiten"
    '--------------------------------------------------- CSV_Dialog_Export (gefix am 15.03.2012)
    Private Sub CSV_Dialog_Export()
        ' Errors during marking, the dialog or the export are suppressed, and control still
        ' reaches the mark clearing at the end.
        On Error Resume Next
        ' ex fform9 fform36
        Dim x, y, t, ty, rs As Integer
        Dim tyss As String
        '
        If DataIndex > 0 And DataIndex <= DataSumme Then
            '
            ty = DataIndex
            t = DataSumme
            ' The same marking as the ALRX export: clear all, then mark the selected list items by
            ' Tag or just the current record, with rs counting the marks.
            For x = 1 To t
                DATA(x).MARK = False
            Next
            rs = 0
            If ListGrpAll.SelectedItems.Count > 0 Then
                y = ListGrpAll.Items.Count - 1
                For x = 0 To y
                    If ListGrpAll.Items(x).Selected Then
                        DATA(ListGrpAll.Items(x).Tag).MARK = True
                        rs = rs + 1
                    End If
                Next
            Else
                DATA(DataIndex).MARK = True
                rs = 1
            End If
            '
            If rs = 1 Then
                SaveDialog.Title = "Datensatz exportieren und speichern als ..."
                SaveDialog.FileName = FileExactName(DATA(ty).BEZ) & ".csv" ' geändert 06.06.2013
            Else
                SaveDialog.Title = "Markierte Datensätze exportieren und speichern als ..."
                SaveDialog.FileName = "Markierte Datensätze.csv"
            End If
            '
            If ty > 0 And ty <= DataSumme Then
                If ASet.f1_ExportFolder <> "" Then
                    If Directory.Exists(ASet.f1_ExportFolder) Then
                        SaveDialog.InitialDirectory = ASet.f1_ExportFolder
                    Else
                        SaveDialog.InitialDirectory = WinDocFolder
                    End If
                Else
                    SaveDialog.InitialDirectory = WinDocFolder
                End If
                SaveDialog.Filter = "Text mit Trennzeichen (*.csv)|*.csv"
                SaveDialog.FilterIndex = 1
                SaveDialog.RestoreDirectory = True
                SaveDialog.Title = "Exportieren und speichern als ..."
                SaveDialog.ValidateNames = True
                If SaveDialog.ShowDialog() = DialogResult.OK Then
                    tyss = SaveDialog.FileName
                    ' The folder is stored before the in-use check, so it is remembered even when
                    ' the file turns out to be locked.
                    ASet.f1_ExportFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))
                    ' Datei testen ob sie in benutzung ist
                    If FileInUse(SaveDialog.FileName) Then
                        MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & SaveDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
                    Else
                        ExportCSV(SaveDialog.FileName, False)
                        OpenDocument_Mark(SaveDialog.FileName) ' Save
                    End If
                End If
            End If
        End If
        ' Marks are cleared on every path, so they never leak into a later export.
        For y = 1 To DataSumme
            DATA(y).MARK = False
        Next
        On Error GoTo 0
    End Sub
#End Region
#Region "VCard Datei bearbeiten"
    '------------------------------------------------------ V_Card Export
    Private Sub VCard_Dialog_Export()
        ' Errors are suppressed so a failure in the dialogs or writers still reaches the mark
        ' clearing below.
        On Error Resume Next
        ' ex fform9 fform36
        Dim x, y, t, ty, rs As Integer
        '
        If DataIndex > 0 And DataIndex <= DataSumme Then
            '
            ty = DataIndex
            t = DataSumme
            For x = 1 To t
                DATA(x).MARK = False
            Next
            rs = 0
            If ListGrpAll.SelectedItems.Count > 0 Then
                y = ListGrpAll.Items.Count - 1
                For x = 0 To y
                    If ListGrpAll.Items(x).Selected Then
                        DATA(ListGrpAll.Items(x).Tag).MARK = True
                        rs = rs + 1
                    End If
                Next
            Else
                DATA(DataIndex).MARK = True
                rs = 1
            End If
            '
            If rs = 1 Then
                SaveDialog.Title = "Datensatz exportieren und speichern als ..."
                SaveDialog.FileName = FileExactName(DATA(ty).BEZ) & ".vcf" ' geändert 06.06.2013
            Else
                SaveDialog.Title = "Markierte Datensätze exportieren und speichern als ..."
                SaveDialog.FileName = "Markierte Datensätze.vcf"
            End If
            '
            If ty > 0 And ty <= DataSumme Then
                If ASet.f1_ExportFolder <> "" Then
                    If Directory.Exists(ASet.f1_ExportFolder) Then
                        SaveDialog.InitialDirectory = ASet.f1_ExportFolder
                    Else
                        SaveDialog.InitialDirectory = WinDocFolder
                    End If
                Else
                    SaveDialog.InitialDirectory = WinDocFolder
                End If
                SaveDialog.Filter = "VCard (*.vcf)|*.vcf"
                SaveDialog.FilterIndex = 1
                SaveDialog.RestoreDirectory = True
                SaveDialog.Title = "Exportieren und speichern als ..."
                SaveDialog.ValidateNames = True
                '
                If SaveDialog.ShowDialog() = DialogResult.OK Then
                    ' As in the CSV export, the folder is remembered before the in-use check.
                    ASet.f1_ExportFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))
                    ' Datei testen ob sie in benutzung ist
                    If FileInUse(SaveDialog.FileName) Then
                        MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & SaveDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
                    Else
                        '
                        ' frage nach Details export (telefon usw.)
                        Form42.ShowDialog()
                        ' Setting the default instance to Nothing discards it, so the next access
                        ' to Form42 creates a fresh form.
                        Form42 = Nothing
                        If Form42OK Then
                            ' One marked record is written by VCard_WriteFile for DataIndex; with
                            ' several, VCard_WriteFilesInFile writes them into the one chosen
                            ' file.
                            If rs = 1 Then
                                VCard_WriteFile(SaveDialog.FileName, DataIndex)
                            Else
                                VCard_WriteFilesInFile(SaveDialog.FileName)
                            End If
                            OpenDocument_Mark(SaveDialog.FileName)
                        End If
                    End If
                End If
            End If
        End If
        For y = 1 To DataSumme
            DATA(y).MARK = False
        Next
        On Error GoTo 0
    End Sub
#End Region
#Region "nicht unter Menü BEFEHLE > Import"
    '----------------------------------------------------- Import_Start
    Private Sub ImportAlrx(ByVal AlrxFile As String)
        ' Errors are suppressed throughout; Err.Number is tested before saving and then decides
        ' between writing the database and restarting.
        On Error Resume Next
        Status_SetInfo("Datensätze importieren ...", "")
        '
        uName = ""
        ImportFirstItem = ""
        DataAlrxFile = GetFileNameOfPath(AlrxFile)
        '
        Dim x As Integer
        Dim Aes As Boolean
        ' Form60 puts the file's passphrase into SecurePP; the database's is put back once read.
        Dim DbPP = SecurePP
        ' geändert am 28.06.2014
        If Database_Crypt_IsAESFile(AES_Export, AlrxFile) = True Then
            ' A file encrypted with AES_Export opens without a prompt.
            Aes = True
        Else
            If Database_Crypt_IsAESFile(AES_ExportUser, AlrxFile) = True Then
                ' kennwortlose datei
                Form60USBKeyFile = False
                ' These flags prepare Form60 before it is shown; Aes only becomes True when Form60
                ' reports a correct passphrase.
                AesOpenForm6 = True
                Form60File = GetFileNameOfPath(AlrxFile)
                Form60ViewImmport = True
                Form60.ShowDialog()
                Form60 = Nothing
                If Form60PassOK = True Then
                    Aes = True
                End If
            End If
        End If
        '
        If Aes Then
            uName = ""
            ImportFirstItem = ""
            '
            Dim FileRead = ImportAlrx_File(AlrxFile)
            ' The database passphrase is put back right after reading, before any branch, so
            ' success and failure both leave SecurePP as it was.
            SecurePP = DbPP
            If FileRead Then
                ' IMPOAnz holds the number of records read; zero means there is nothing to import
                ' and the database stays unchanged.
                If IMPOAnz <= 0 Then
                    MSG_SHOW(Me, 1, 3, 1, "Der Import ist fehlgeschlagen. Ihre Datenbank wurde nicht geändert.", "")
                Else
                    ' Datensätze führen importieren durch
                    Cursor = Cursors.WaitCursor
                    '
                    Form4FileImport = AlrxFile
                    '
                    Form4View = True
                    Form4.ShowDialog()
                    Form4 = Nothing
                    If ANT4 = True Then
                        ' With an empty database the replace-everything branch is always taken,
                        ' whatever was chosen in Form4.
                        If DataSumme = 0 Then Ant4All = True
                        Debug.Print(" |ImportAlrx " & 2 & " - " & Ant4All)
                        If Ant4All = True Then
                            ' Full replacement: the database, lists and combo are emptied, then
                            ' the imported iColor table becomes tColor and the import copy is
                            ' released.
                            Zero_Database()
                            Zero_ListFile()
                            Zero_ListData()
                            Zero_Combo()
                            ImportAlrx_SetNull()
                            tCOL = iCOL
                            ReDim tColor(tCOL)
                            tColor = iColor
                            iCOL = 0
                            iColor = Nothing
                            ' The offer to take over the bundled program files only appears when
                            ' the import carried files and left a temp file; accepting schedules a
                            ' restart.
                            If AlrxWithFiles = True And AlrxPosFiles > 0 And AlrxTmpFile <> "" Then
                                Dim va As Integer = MSG_SHOW(Me, 3, 2, 3, "Die zu importierende Datei enthält eine komplette Datenbank. Möchten Sie diese Programmeinstellung auch übernehmen?", "")
                                If va = JA Then
                                    ImportAlrx_WithFiles(AlrxTmpFile)
                                    AlrxNeustart = True
                                End If
                            End If
                        Else
                            ' Merging appends the imported entries after the existing ones; e.g.
                            ' with tCOL = 5 and iCOL = 2 they land at 6 and 7, prefixed with
                            ' "#Importiert\" when Form4NumImport is set.
                            If iCOL > 0 Then
                                For x = 1 To iCOL
                                    tCOL = tCOL + 1
                                    ReDim Preserve tColor(tCOL)
                                    tColor(tCOL) = iColor(x)
                                    ' geändert am 29.06.2014
                                    If Form4NumImport = True Then tColor(tCOL).iName = "#Importiert\" & tColor(tCOL).iName
                                Next
                                iCOL = 0
                                iColor = Nothing
                            End If
                        End If
                        ' Records are added first, then links are checked and the tree is rebuilt,
                        ' so the node lookup below sees the imported records.
                        ImportAlrx_AddImpo()
                        Database_CheckLnk() ' geändert am 12.09.2013
                        Tree_Load()
                        Dim nn As String
                        ' The node to select is the "#Importiert\" group, else the first imported
                        ' item, else the first record's group and name.
                        If Form4NumImport = True Then
                            nn = "#Importiert\" ' geändert 10.10.2014
                        Else
                            If ImportFirstItem = "" Then
                                nn = AddBackS(DATA(1).GRA) & AddBackS(DATA(1).BEZ)
                            Else
                                nn = ImportFirstItem
                            End If
                        End If
                        Dim xn As TreeNode = GetNode(nn) ' geändert am 07.07.2014 fix wegen import 4
                        If xn IsNot Nothing Then
                            TreeView1.SelectedNode = xn
                            If Form4NumImport = True Then
                                TreeView1.SelectedNode.ExpandAll()
                                TreeView1.SelectedNode.EnsureVisible()
                            End If
                        Else
                            ' If the path does not resolve to a node, the root node is selected so
                            ' the tree always has a selection.
                            TreeView1.SelectedNode = TreeView1.Nodes(0)
                        End If
                        Tree_NodeColor_Check()
                        '
                        ' #################################################################### Speichern
                        '
                        If Err.Number = 0 And DataSumme > 0 Then
                            DataSave = True
                            DataBase_Write6400(True)
                            ' A full replacement with taken-over files pauses half a second to
                            ' show the status, then closes with the restart flag set and settings
                            ' not saved.
                            If Ant4All And AlrxNeustart Then
                                Status_SetInfo("Neustart wird vorbereitet ...", "")
                                Status_PanelInfo("Neustart läuft ...", 0)
                                Threading.Thread.Sleep(500)
                                Neustart = True
                                NoSaveSettings = True
                                Close()
                            Else
                                Status_PanelInfo_Off(200, False) ' geändert am 09.10.2013
                            End If
                        Else
                            ' On failure the form closes for a restart with DataSave False, after
                            ' the error number is shown with an "I" prefix.
                            Status_PanelInfo("Fehler beim Import ...", 0)
                            Status_SetInfo("Fehler beim Import ... Errorcode = I" & Err.Number.ToString, "")
                            MSG_SHOW(Me, 1, 3, 1, "Der Import ist fehlgeschlagen. Ihre Datenbank wurde nicht geändert." & vbNewLine & vbNewLine & "Adress Little wird jetzt neu gestartet.", "")
                            NetWork_END_LOCK()
                            Neustart = True
                            DataSave = False
                            Close()
                        End If
                    Else
                        ' Form4 was cancelled: the status is reset and the first record is
                        ' selected again.
                        Status_SetInfo("Abbruch durch Benutzer ...", "")
                        Status_PanelInfo("Abbruch durch Benutzer ...", 0)
                        Threading.Thread.Sleep(200)
                        Status_PanelInfo_STARTNULL()
                        Tree_SelectbyKEY(DATA(1).GRA & DATA(1).BEZ)
                    End If
                    '
                End If
            Else
                MSG_SHOW(Me, 1, 3, 1, "Die Datei " & ANF & AlrxFile & ANF & " konnte nicht geöffnet werden!", "")
            End If
        Else
            MSG_SHOW(Me, 1, 3, 1, "Die Datei " & ANF & AlrxFile & ANF & " besitzt nicht das richtige Format und konnte nicht geöffnet werden!", "")
        End If
        ' Runs on every path: the import buffers are released and the temp folder lock is released
        ' and taken again.
        IMPOAnz = 0
        IMPO = Nothing
        imREG = 0 ' geändert am 29.06.2014
        imKarte = Nothing ' geändert am 29.06.2014
        TempFolder_END_LOCK()
        TempFolder_START_LOCK() ' geändert am 29.06.2014
        Form1_WindowTitle(WindowsTitleNormal)
        On Error GoTo 0
    End Sub
#End Region
End Class
