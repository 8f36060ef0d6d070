' Shows a protection-level status for the password settings and lets the user edit the backup
' settings and several editable lists, working on form state and globals. Read_Backup and
' Read_Listen load stored values into the controls and into working arrays (Com1, Com4, Com7,
' Com8, TagsVV, TagsDD). List edits flow from ComboB1 through ListBox1 and TextEdit, and Set_List
' writes the ListBox back into the array picked by ComMarkList after each change. Save_Backup and
' Save_Listen commit to ASet and the global arrays; the flags ComboSave, vTagsSave and dTagsSave
' decide which list parts are written. Most routines run under On Error Resume Next, so a failing
' statement is skipped and the next one runs.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.ControlChars
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Drawing.Printing

Partial Public Class Form7
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs only when Status_AN is true and derives a protection level from 1 to 5, shown in
    ''' LabSaveLevel. The inputs are both password boxes, the length of the password,
    ''' But_USBFile.Tag and CheckWriteOff. LabPass.Tag mirrors the visibility of LabPass as 1 or 0.
    ''' </summary>
    Private Sub Status_Set()
        '********************************************
        '**        Status "Passwörter"
        '********************************************

        LabPass.Visible = False
        ' Resetting here means any branch that does not show LabPass leaves it hidden with Tag 0,
        ' including the case where Status_AN is false.
        LabPass.Tag = 0
        '************** Abfrage für Passworteinstellungen ***********
        If Status_AN = True Then
            ' Both boxes must be filled for a new password; if either is empty the code takes the
            ' else branch and reports level 5. Example: Text70 "abc" and Text71 "" give level 5.
            If Text70.Text <> "" And Text71.Text <> "" Then 'neues Passwort
                ' On a mismatch the level text is cleared and no level number is set, so
                ' LabSaveLevel shows nothing.
                If Text70.Text <> Text71.Text Then
                    Bez72.Text = "Passwörter stimmen nicht überein! Es werden keine Sicherheitseinstellungen geändert!"
                    LabSaveLevel.Text = ""
                    ToolTippN.SetToolTip(LabSaveLevel, "Geht nicht!")
                    LabSafeStateColor.BackColor = Color.LightGoldenrodYellow
                    LabPass.Visible = False
                    LabPass.Tag = 0
                Else
                    LabPass.Visible = True
                    LabPass.Tag = 1

                    ' Longer than 7 means at least 8 characters, which gives level 1 or 2; shorter
                    ' passwords give level 3 or 4. Example: "secret12" (8 chars) with an empty
                    ' key-file tag gives level 2, while "secret1" (7 chars) with CheckWriteOff
                    ' checked gives level 4.
                    If Text70.Text.Length > 7 Then

                        ' A non-empty But_USBFile.Tag selects the level-1 branch, whose text asks
                        ' the user to keep both the password and the key file.
                        If But_USBFile.Tag.ToString <> "" Then
                            Bez72.Text = "Der Schutz der Datenbank ist sehr hoch! " & vbNewLine & vbNewLine &
                                "Ein Öffnen der Datenbank ohne Passwort und Schlüsseldatei halte ich für ausgeschlossen."
                            LabPass.Text = "Bitte sichern Sie Ihr Passwort und Ihre Schlüsseldatei."
                            LabSaveLevel.Text = "1"
                            ToolTippN.SetToolTip(LabSaveLevel, "Sehr hohe Verschlüsselung Ihrer Datenbank.")
                            LabSaveLevel.ForeColor = Color.DarkOrange
                            LabSafeStateColor.BackColor = Color.DarkOrange
                        Else
                            Bez72.Text = "Der Schutz der Datenbank ist hoch! " & vbNewLine & vbNewLine &
                                "Ein Öffnen der Datenbank ohne Passwort ist fast ausgeschlossen."
                            LabPass.Text = "Bitte sichern Sie Ihr Passwort."
                            LabSaveLevel.Text = "2"
                            ToolTippN.SetToolTip(LabSaveLevel, "Hohe Verschlüsselung Ihrer Datenbank.")
                            LabSaveLevel.ForeColor = Color.FromArgb(159, 89, 29)
                            LabSafeStateColor.BackColor = Color.FromArgb(159, 89, 29)
                        End If

                    Else

                        ' CheckWriteOff only matters for passwords of 7 characters or fewer; the
                        ' longer-password branches ignore it.
                        If CheckWriteOff.Checked = True Then 'Zugriff ohne Passwort schreibgeschützt möglich
                            Bez72.Text = "Passwortschutz ist aktiviert. Zugriff ohne Passwort schreibgeschützt möglich!"
                            LabPass.Text = "Bitte sichern Sie Ihr Passwort."
                            LabSaveLevel.Text = "4"
                            ToolTippN.SetToolTip(LabSaveLevel, "Ihre Datenbank ist mit Ihrem Passwort geschützt. Ein schreibgeschützter Zugriff ohne Passwort ist möglich. " & vbNewLine &
                                "(Sinnvoll, wenn Sie Adress Little auf einem Netzlaufwerk mit mehreren Nutzern verwenden.)")
                            LabSaveLevel.ForeColor = Color.FromArgb(77, 116, 194)
                            LabSafeStateColor.BackColor = Color.FromArgb(77, 116, 194)
                        Else
                            Bez72.Text = "Passwortschutz wird aktiviert!"
                            LabPass.Text = "Bitte sichern Sie Ihr Passwort."
                            LabSaveLevel.Text = "3"
                            ToolTippN.SetToolTip(LabSaveLevel, "Die Datenbank wird mit Ihrem Passwort geschützt.")
                            LabSaveLevel.ForeColor = Color.FromArgb(30, 151, 70)
                            LabSafeStateColor.BackColor = Color.FromArgb(30, 151, 70)
                        End If
                    End If
                End If
            Else
                Bez72.Text = "Passwortschutz wird deaktiviert!" & vbNewLine & "Standardverschlüsselung wird verwendet."
                LabPass.Text = ""
                LabSaveLevel.Text = "5"
                ToolTippN.SetToolTip(LabSaveLevel, "Die Datenbank wird mit einer Standardverschlüsselung gespeichert.")
                LabSaveLevel.ForeColor = Color.FromArgb(178, 178, 178)
                LabSafeStateColor.BackColor = Color.FromArgb(178, 178, 178)
                LabPass.Visible = False
                LabPass.Tag = 0
            End If
        End If
        '*********************************
    End Sub

    ''' <summary>
    ''' The legend picture and the five legend labels all forward to But_Leg_Click and pass
    ''' themselves as sender, so one handler serves every legend element.
    ''' </summary>
    Private Sub PicLengend_Click(sender As Object, e As EventArgs) Handles PicLengend.Click
        Call But_Leg_Click(PicLengend, e)
    End Sub

    Private Sub LabLeg0_Click(sender As Object, e As EventArgs) Handles LabLeg0.Click
        Call But_Leg_Click(LabLeg0, e)
    End Sub

    Private Sub LabLeg1_Click(sender As Object, e As EventArgs) Handles LabLeg1.Click
        Call But_Leg_Click(LabLeg1, e)
    End Sub

    Private Sub LabLeg2_Click(sender As Object, e As EventArgs) Handles LabLeg2.Click
        Call But_Leg_Click(LabLeg2, e)
    End Sub

    Private Sub LabLeg3_Click(sender As Object, e As EventArgs) Handles LabLeg3.Click
        Call But_Leg_Click(LabLeg3, e)
    End Sub

    Private Sub LabLeg4_Click(sender As Object, e As EventArgs) Handles LabLeg4.Click
        Call But_Leg_Click(LabLeg4, e)
    End Sub

    ''' <summary>
    ''' Loads the stored backup settings into the controls. It also keeps the stored folder in
    ''' MerkBackupFolder, so CheckBackNO_CheckedChanged can restore it when backups are switched
    ''' off.
    ''' </summary>
    Private Sub Read_Backup()
        '*****************************************
        '**    Einstellungen für die Backups
        '*****************************************

        On Error Resume Next
        ' The choices are powers of two from 2 to 128. ComboAnz.Text is then set directly, so a
        ' stored count that is not in this list still shows.
        ComboAnz.Items.Add("2")
        ComboAnz.Items.Add("4")
        ComboAnz.Items.Add("8")
        ComboAnz.Items.Add("16")
        ComboAnz.Items.Add("32")
        ComboAnz.Items.Add("64")
        ComboAnz.Items.Add("128")


        ComboAnz.Text = ASet.f7_BackupAnz.ToString

        If FolderIsNet(ASet.f7_BackupFolder) Then Bez501.Text = "Backups in folgendem Ordner (Netzlaufwerk) ablegen:"
        TextBackup.Text = ASet.f7_BackupFolder
        MerkBackupFolder = ASet.f7_BackupFolder

        ' The network flag is computed even for a folder that does not exist yet, but
        ' LabNetBKPDrive is only shown below when the folder exists and backups are enabled.
        DataNetBkpDrive = FolderIsNet(ASet.f7_BackupFolder)

        If Directory.Exists(ASet.f7_BackupFolder) Then

            If ASet.f7_BackNO = False Then LabNetBKPDrive.Visible = DataNetBkpDrive

        End If

        ' When Spender is false, the option to disable backups is hidden and forced off, so
        ' backups stay enabled whatever was stored.
        If Spender = False Then
            ASet.f7_BackNO = False
            CheckBackNO.Visible = False
            CheckBackNO.Checked = False
        End If
        '—————————————————————————————————————
        Call Backup_View_Setting()
        ' Backup_View_Setting has just set the enabled state of the backup controls from
        ' CheckBackNO.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Writes the folder, the count and the disable flag to ASet. An empty textbox falls back to a
    ''' "bkp" subfolder of ExeFolder in portable mode, or to a folder under WinDocFolder otherwise,
    ''' and the textbox shows that default.
    ''' </summary>
    Private Sub Save_Backup()
        '***********************************************
        '***   Backups sichern
        '***********************************************
        On Error Resume Next

        If TextBackup.Text <> "" Then
            ASet.f7_BackupFolder = AddBackS(TextBackup.Text)

        Else
            If DataPortable Then
                TextBackup.Text = ExeFolder & "bkp\"
            Else
                TextBackup.Text = WinDocFolder & "Normeto6 - Backup\"
            End If

            ASet.f7_BackupFolder = AddBackS(TextBackup.Text)
        End If

        ' With errors resumed, a failed CreateDirectory throws nothing visible, so the second
        ' Exists check is the only sign of failure. On failure the folder setting is cleared and
        ' CheckBackNO is checked.
        If Directory.Exists(ASet.f7_BackupFolder) = False Then
            Directory.CreateDirectory(ASet.f7_BackupFolder)
            If Directory.Exists(ASet.f7_BackupFolder) = False Then

                MSG_SHOW(Me, 1, 1, 1, "Die Backupfunktion wurde deaktiviert, da der Ordner " & ANF & ASet.f7_BackupFolder & ANF & " nicht erstellt werden konnte.", "")
                ASet.f7_BackupFolder = ""
                CheckBackNO.Checked = True

            End If
        End If

        ' Recomputed after the folder may have been cleared above, so the network flag matches the
        ' folder that is actually stored.
        DataNetBkpDrive = FolderIsNet(ASet.f7_BackupFolder)
        '***************************************************

        ASet.f7_BackupAnz = CInt(ComboAnz.Text)
        ' Picks up a CheckBackNO set in the failure path above. If CInt on ComboAnz.Text failed on
        ' the line before, that assignment is skipped and f7_BackupAnz keeps its old value.
        ASet.f7_BackNO = CheckBackNO.Checked
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens the folder only if the path in the textbox exists, with a wait cursor shown while
    ''' OpenDocument runs.
    ''' </summary>
    Private Sub But_ShowBackup_Click(sender As Object, e As EventArgs) Handles But_ShowBackup.Click
        '********************************************
        '**  Backup - Ordner im Explorer anzeigen
        '********************************************

        If System.IO.Directory.Exists(TextBackup.Text) Then

            Me.Cursor = Cursors.WaitCursor
            OpenDocument(TextBackup.Text, False)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Checks the chosen folder in order: a UNC path is rejected, then a read-only folder, then a
    ''' folder related to the data folder. A network drive only triggers a warning. Only TextBackup
    ''' and its tooltip change here; ASet is written later by Save_Backup.
    ''' </summary>
    Private Sub But_Dialog_Click(sender As Object, e As EventArgs) Handles But_Dialog.Click
        '*** Backup-Ordner ändern ***
        On Error Resume Next

        If Directory.Exists(ASet.f7_BackupFolder) Then

            FolderDialog.SelectedPath = ASet.f7_BackupFolder

        Else
            FolderDialog.SelectedPath = WinDocFolder
        End If

        FolderDialog.Description = "Wählen Sie hier einen Ordner aus, der für die Datenbanksicherung verwendet werden soll."
        FolderDialog.ShowNewFolderButton = True


        Dim ANSW As DialogResult = FolderDialog.ShowDialog()

        If ANSW = DialogResult.OK Then

            Dim DPfad As String = AddBackS(FolderDialog.SelectedPath)

            ' VB does not escape backslashes, so this looks for two literal backslashes, as in a
            ' "\\server\share\" path.
            If DPfad.Contains("\\") = True Then
                MSG_SHOW(Me, 1, 1, 1, "Eine Netzwerkadresse kann nicht verwendet werden. Geben Sie statt dessen einen Ordner auf einem Netzlaufwerk an.", "")
                Exit Sub
            End If

            If FolderIsReadOnly(DPfad) = True Then
                MSG_SHOW(Me, 1, 3, 1, "Der Ordner " & ANF & DPfad & ANF & " ist schreibgeschützt und kann nicht für ein Backup verwendet werden!", "")
                Exit Sub
            End If

            ' Drops the first three characters, the drive root, so "D:\Normeto\Daten\" becomes
            ' "Normeto\Daten\" before RemBackS. The check below therefore ignores the drive letter.
            Dim PA1 As String = RemBackS(DataFolder.Substring(3, DataFolder.Length - 3))

            ' Same three-character trim for the chosen folder, so both paths are compared without
            ' their drive roots.
            Dim PA2 As String = RemBackS(DPfad.Substring(3, DPfad.Length - 3))

            ' This is a plain text test: the choice is rejected whenever the trimmed data path
            ' contains the trimmed backup path. Example: data "D:\Data\Addr\" gives "Data\Addr"
            ' and backup "E:\Data\" gives "Data", so the choice is rejected even though the drives
            ' differ.
            If PA1.Contains(PA2) Then
                MSG_SHOW(Me, 1, 3, 1, "Nach Ihrer Auswahl befindet sich der Backup-Ordner im Datenbank-Ordner oder einem Unterordner des Datenbank-Ordners. Bitte wählen Sie einen anderen Zielordner für das Backup aus!", "")
                Exit Sub
            End If


            If FolderIsNet(DPfad) Then
                MSG_SHOW(Me, 1, 1, 1, "Der Ordner " & ANF & DPfad & ANF & " befindet sich auf einem Netzlaufwerk. Dies kann den Programmablauf verlangsamen.", "")
            End If

            ' Only the display changes here; the new folder reaches ASet.f7_BackupFolder when
            ' Save_Backup runs.
            ToolTippN.SetToolTip(TextBackup, "Aktueller Backup-Ordner: " & DPfad)
            TextBackup.Text = DPfad

            DataNetBkpDrive = FolderIsNet(DPfad)
            LabNetBKPDrive.Visible = DataNetBkpDrive

        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Changes go to But_OK_Enabled only when But_Start is true.
    ''' </summary>
    Private Sub TextBackup_TextChanged(sender As Object, e As EventArgs) Handles TextBackup.TextChanged
        If But_Start Then Call But_OK_Enabled()
    End Sub


    Private Sub ComboAnz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboAnz.SelectedIndexChanged
        If But_Start Then Call But_OK_Enabled()
    End Sub

    ''' <summary>
    ''' All typed keys are swallowed, so the count can only come from the list entries.
    ''' </summary>
    Private Sub ComboAnz_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboAnz.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' All typed keys are swallowed, so the folder can only be set through the folder dialog or by
    ''' code.
    ''' </summary>
    Private Sub TextBackup_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBackup.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' CheckNoItem blocks the handler from re-entering when it changes CheckBackNO itself. Checking
    ''' asks for confirmation and warns that backup files will be deleted. Unchecking makes sure the
    ''' textbox holds an existing or default folder, and checking puts back the folder remembered by
    ''' Read_Backup.
    ''' </summary>
    Private Sub CheckBackNO_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBackNO.CheckedChanged
        If But_Start Then

            If CheckNoItem = False Then

                CheckNoItem = True

                If CheckBackNO.Checked = True Then
                    Dim ANTW As Integer = MSG_SHOW(Me, 3, 1, 4, "Möchten Sie die Backupfunktion wirklich deaktivieren?" & vbNewLine &
                                            "Alle erstellten Backupdateien werden gelöscht.", "")

                    If ANTW = NEIN Then
                        ' CheckNoItem is cleared before the box is unchecked again, so the nested
                        ' CheckedChanged call runs the whole unchecked path. It is set back to
                        ' True afterwards so this outer call can go on, and the outer call then
                        ' repeats the same unchecked steps.
                        CheckNoItem = False
                        CheckBackNO.Checked = False
                        CheckNoItem = True
                    End If

                End If

                If CheckBackNO.Checked = False Then

                    ' Only a folder that does not exist is replaced by the portable or documents
                    ' default; an existing folder in the textbox is kept.
                    If Not Directory.Exists(TextBackup.Text) Then
                        If DataPortable Then
                            TextBackup.Text = AddBackS(ExeFolder) & "bkp\"

                        Else
                            TextBackup.Text = AddBackS(WinDocFolder) & "Normeto6 - Backup\"
                        End If
                    End If
                Else
                    ' Puts back the folder from when the form was loaded, discarding any path
                    ' chosen in the dialog since then.
                    TextBackup.Text = MerkBackupFolder
                End If

                Backup_View_Setting()
                But_OK_Enabled()

                CheckNoItem = False

            End If
        End If
    End Sub
    ''' <summary>
    ''' When backups are disabled, every backup control is greyed out and the network hint is
    ''' hidden. Otherwise the hint follows DataNetBkpDrive. LabBackNO shows exactly while backups
    ''' are disabled.
    ''' </summary>
    Private Sub Backup_View_Setting()
        '************  für die Backup-Einstellungen  ******************
        If CheckBackNO.Checked = True Then
            TextBackup.Enabled = False
            ComboAnz.Enabled = False
            But_Dialog.Enabled = False
            But_ShowBackup.Enabled = False
            LabNetBKPDrive.Visible = False
        Else
            TextBackup.Enabled = True
            ComboAnz.Enabled = True
            But_Dialog.Enabled = True
            But_ShowBackup.Enabled = True
            LabNetBKPDrive.Visible = DataNetBkpDrive
        End If
        '———————————————————————————————————————
        LabBackNO.Visible = CheckBackNO.Checked
    End Sub


    ''' <summary>
    ''' Connects the working list arrays to the global lists and the tag collection, then fills
    ''' ComboB1 with the list names.
    ''' </summary>
    Private Sub Read_Listen()
        On Error Resume Next

        Call Load_AllTags()
        ' AnzTags and AllTags come from Load_AllTags. Because .NET arrays are reference types,
        ' each array assignment below makes the working array the same object as its global. It
        ' stays that way until Set_List ReDims it into a new array.
        vTags = AnzTags

        ReDim TagsVV(vTags)
        '**************************
        TagsVV = AllTags

        ' Deletions start empty. Arrays here are used from index 1, so TagsDD(0) is never filled.
        dTags = 0

        ReDim TagsDD(dTags)

        Com1anz = Combo1Anz
        ReDim Com1(Com1anz)
        Com1 = Combo1
        '**************************************************
        Com4anz = Combo4Anz
        ReDim Com4(Com4anz)
        Com4 = Combo4

        Com7anz = Combo7Anz
        ReDim Com7(Com7anz)
        Com7 = Combo7

        Com8anz = Combo8Anz
        ReDim Com8(Com8anz)
        Com8 = Combo8

        ComboB1.Items.Clear()
        ComboB1.Items.Add("Anrede")
        ComboB1.Items.Add("Gesammelt")
        ComboB1.Items.Add("Land/Region")
        ComboB1.Items.Add("Art der Verlinkung")
        ' The "Tags" list is offered only when TagsON is true.
        If TagsON Then ComboB1.Items.Add("Tags")

        ' Setting SelectedIndex raises ComboB1_SelectedIndexChanged, which fills ListBox1 with the
        ' first list.
        If ComboB1.Items.Count > 0 Then ComboB1.SelectedIndex = 0
        ' Save_Listen calls Zero_Combo only when CheckMaske is checked, so it starts unchecked on
        ' each load.
        CheckMaske.Checked = False

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Commits list edits in three independent steps: tag renames (vTagsSave), tag deletions
    ''' (dTagsSave) and the four combo lists (ComboSave). Each changed record gets a new DAT stamp,
    ''' and DataSave is set.
    ''' </summary>
    Private Sub Save_Listen()
        On Error Resume Next
        Dim i As Integer
        Dim j As Integer
        Dim AnzTags As Integer
        Dim dDel As Integer
        Dim Input As String

        ' Renames are found by position: where TagsVV(i) differs from AllTags(i), every record
        ' whose TAGS contains the old text has it replaced. Example: AllTags(2) "Work" and
        ' TagsVV(2) "Job" turn "Home-Work" into "Home-Job". Contains and Replace act on any
        ' substring of the whole TAGS string.
        If vTagsSave Then

            For i = 1 To vTags
                If TagsVV(i) <> AllTags(i) Then

                    For j = 1 To DataSumme
                        If Not DATA(j).TAGS Is Nothing Then
                            If DATA(j).TAGS.Contains(AllTags(i)) Then
                                DATA(j).TAGS = DATA(j).TAGS.Replace(AllTags(i), TagsVV(i)).Replace("--", "").Trim("-")
                                ' The change stamp is the current local time as a 14-digit
                                ' year-to-second string.
                                DATA(j).DAT = Format(Now(), "yyyyMMddHHmmss")
                                DataSave = True
                                AnzTags += 1
                            End If
                        End If
                    Next

                End If

            Next

            ' AnzTags counts changed records, and the tag collection is reloaded only if at least
            ' one record changed.
            If AnzTags > 0 Then
                Load_AllTags()
            End If
        End If

        ' Each tag recorded in TagsDD is removed from every record that contains it. A doubled
        ' dash is then collapsed and edge dashes are trimmed. Example: deleting "Work" from
        ' "Home-Work-Car" gives "Home--Car", then "Home-Car".
        If dTagsSave Then

            If dTags > 0 Then

                For i = 1 To dTags
                    For j = 1 To DataSumme
                        If Not DATA(j).TAGS Is Nothing Then
                            If DATA(j).TAGS.Contains(TagsDD(i)) Then

                                Input = DATA(j).TAGS.Replace(TagsDD(i), "")
                                Input = Input.Replace("--", "-").Trim("-")
                                DATA(j).TAGS = Input
                                DATA(j).DAT = Format(Now(), "yyyyMMddHHmmss")
                                DataSave = True
                                dDel += 1

                            End If
                        End If
                    Next
                Next

                If dDel > 0 Then
                    Load_AllTags()
                End If

            End If
        End If

        ' Writes the four working lists back to the globals and their counts. Array.Sort covers
        ' the whole array, including slot 0 and the blank padding slots. Empty or unset slots sort
        ' before text, so the filled entries move to the upper indices, and the display loops skip
        ' the blank ones.
        If ComboSave Then

            DataSave = True

            Combo1Anz = Com1anz
            ReDim Combo1(Combo1Anz)
            Combo1 = Com1

            Combo4Anz = Com4anz
            ReDim Combo4(Combo4Anz)
            Combo4 = Com4

            Array.Sort(Combo4)

            Combo7Anz = Com7anz
            ReDim Combo7(Combo7Anz)
            Combo7 = Com7

            Array.Sort(Combo7)

            Combo8Anz = Com8anz
            ReDim Combo8(Combo8Anz)
            Combo8 = Com8
        End If
        ' Zero_Combo runs after the lists have been written back, and only when CheckMaske is
        ' checked.
        If CheckMaske.Checked Then Call Zero_Combo()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Rebuilds the working array for the list chosen by ComMarkList from ListBox1, starting at
    ''' index 1. Salutations get 20 fixed slots, and countries and link types get 30, with blanks
    ''' after the items. The collected list and the tags are sized to the item count. Example: 3
    ''' salutations fill Com1(1..3) and leave Com1(4..20) blank.
    ''' </summary>
    Private Sub Set_List()
        On Error Resume Next
        Dim i As Integer

        If ComMarkList > 0 Then

            Select Case ComMarkList
                Case 1 ' Anrede

                    Com1anz = 20
                    ReDim Com1(Com1anz)

                    For i = 1 To Com1anz
                        Com1(i) = ""
                    Next

                    ' An item beyond the fixed size raises an index error that Resume Next skips,
                    ' so extra items are dropped. TextEdit_TextChanged normally prevents this by
                    ' disabling Add at the limit held in ListBox1.Tag.
                    For i = 1 To ListBox1.Items.Count
                        Com1(i) = CStr(ListBox1.Items.Item(i - 1))
                    Next

                Case 4 'Land'Region
                    Com4anz = 30
                    ReDim Com4(Com4anz)

                    For i = 1 To Com4anz
                        Com4(i) = ""

                    Next

                    For i = 1 To ListBox1.Items.Count
                        Com4(i) = CStr(ListBox1.Items.Item(i - 1))
                    Next

                Case 7
                    Com7anz = ListBox1.Items.Count
                    ReDim Com7(Com7anz)

                    For i = 1 To Com7anz
                        Com7(i) = ""

                    Next

                    For i = 1 To ListBox1.Items.Count
                        Com7(i) = CStr(ListBox1.Items.Item(i - 1))
                    Next

                Case 8
                    Com8anz = 30
                    ReDim Com8(Com8anz)

                    For i = 1 To Com8anz
                        Com8(i) = ""

                    Next

                    For i = 1 To ListBox1.Items.Count
                        Com8(i) = CStr(ListBox1.Items.Item(i - 1))
                    Next

                Case 12
                    vTags = ListBox1.Items.Count
                    ReDim TagsVV(vTags)

                    For i = 1 To ListBox1.Items.Count
                        TagsVV(i) = CStr(ListBox1.Items.Item(i - 1))
                    Next

                ' Values 5 and 6 are accepted but change nothing.
                Case 5
                Case 6

            End Select

        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Loads the chosen list from its working array into ListBox1. It sets ComMarkList for
    ''' Set_List, puts the size limit in ListBox1.Tag, and counts the non-blank items in ComAnzItem.
    ''' Tags cannot be added, only renamed or deleted, and only the collected list offers Delete
    ''' All.
    ''' </summary>
    Private Sub ComboB1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboB1.SelectedIndexChanged
        On Error Resume Next
        Dim i As Integer

        ComAnzItem = 0

        But_Add.Visible = True
        But_Delete.Visible = True

        But_Delete.Top = ButDeleteTopOrg
        But_Delete_All.Visible = False

        LabMaxList.Text = ""


        Select Case CStr(ComboB1.SelectedItem)
            Case "Anrede"

                ' ListBox1.Tag is the limit that TextEdit_TextChanged compares with ComAnzItem to
                ' disable Add. After Set_List has run for this list, Com1anz is 20.
                ListBox1.Tag = Com1anz

                ComMarkList = 1

                ListBox1.Items.Clear()

                For i = 1 To Com1anz
                    If Com1(i).Length > 0 Then
                        ComAnzItem += 1
                        ListBox1.Items.Add(Com1(i))
                    End If
                Next
                LabMaxList.Text = "max. 20 Einträge"

            Case "Land/Region"
                ComMarkList = 4

                ListBox1.Tag = Com4anz
                ListBox1.Items.Clear()
                For i = 1 To Com4anz
                    If Com4(i).Length > 0 Then
                        ComAnzItem += 1
                        ListBox1.Items.Add(Com4(i))
                    End If
                Next
                LabMaxList.Text = "max. 30 Einträge"

            Case "Tags"
                ComMarkList = 12

                ' The tag count is used as the limit, but Add is hidden for tags below anyway.
                ' Delete moves up to the Save button's position.
                ListBox1.Tag = vTags
                ListBox1.Items.Clear()
                For i = 1 To vTags
                    ComAnzItem += 1
                    ListBox1.Items.Add(TagsVV(i))
                Next
                But_Add.Visible = False
                But_Delete.Visible = True
                But_Delete.Top = But_Save.Top

                If vTags = 1 Then
                    LabMaxList.Text = "Ein Eintrag vorhanden"
                Else
                    LabMaxList.Text = vTags & " Einträge vorhanden"
                End If

            Case "Gesammelt"

                ComMarkList = 7
                ListBox1.Tag = Com4anz

                ListBox1.Items.Clear()

                For i = 1 To Com7anz
                    If Com7(i).Length > 0 Then
                        ComAnzItem += 1
                        ListBox1.Items.Add(Com7(i))
                    End If
                Next
                ' Delete All is shown for this list only, and it is enabled only when there is
                ' something to clear.
                But_Delete_All.Visible = True
                If ListBox1.Items.Count > 0 Then
                    But_Delete_All.Enabled = True
                Else
                    But_Delete_All.Enabled = False
                End If

                ' Com7anz equals the number of items because Set_List sizes this array to the
                ' ListBox count.
                If Com7anz = 1 Then
                    LabMaxList.Text = "Ein Eintrag vorhanden"
                Else
                    LabMaxList.Text = CStr(Com7anz) & " Einträge vorhanden"
                End If

            Case "Art der Verlinkung"
                ComMarkList = 8

                ListBox1.Tag = Com8anz
                ListBox1.Items.Clear()

                For i = 1 To Com8anz
                    If Com8(i).Length > 0 Then
                        ComAnzItem += 1
                        ListBox1.Items.Add(Com8(i))
                    End If
                Next
                LabMaxList.Text = "max. 30 Einträge"

        End Select


        ' Tag 0 means no item is selected in TextEdit, which keeps Save and Delete off until a
        ' selection is made.
        TextEdit.Tag = 0
        TextEdit.Text = ""

        But_Save.Enabled = False
        But_Add.Enabled = False
        But_Delete.Enabled = False
        If ListBox1.Items.Count > 0 Then
            ' Selecting the first item raises ListBox1_SelectedIndexChanged, which loads it into
            ' TextEdit and runs Set_List.
            ListBox1.SelectedIndex = 0
        End If

        On Error GoTo 0
    End Sub

    Private Sub ComboB1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboB1.KeyPress
        e.Handled = True
    End Sub

    Private Sub TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextEdit.KeyPress

        ' Enter acts as Add, but only if the Add button can take focus. The key is then swallowed
        ' so no line break reaches the text.
        If Asc(e.KeyChar) = 13 Then
            If But_Add.CanFocus = True Then
                Call But_Add_Click(But_Add, e)
            End If
            e.Handled = True
        End If
        ' Semicolon characters are never accepted in list entries.
        If Asc(e.KeyChar) = 59 Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Sets the Save, Add and Delete buttons from the text. Doppel is the 1-based position of an
    ''' exact duplicate in ListBox1, or 0. Save needs a selected item, text that differs from it and
    ''' no duplicate. Add needs room below ListBox1.Tag and no duplicate. Example: with "Mr"
    ''' selected and "Mrs" typed while "Mrs" is already listed, Doppel becomes 2 and both Save and
    ''' Add are disabled.
    ''' </summary>
    Private Sub TextEdit_TextChanged(sender As Object, e As EventArgs) Handles TextEdit.TextChanged

        On Error Resume Next

        Dim i As Integer
        Dim Doppel As Integer

        If TextEdit.Text.Length > 0 Then

            If ListBox1.Items.Count > 0 Then

                For i = 1 To ListBox1.Items.Count
                    If CStr(ListBox1.Items.Item(i - 1)) = TextEdit.Text Then
                        Doppel = i
                        Exit For
                    End If
                Next

            End If

            If CInt(TextEdit.Tag) > 0 Then

                If TextEdit.Text <> CStr(ListBox1.Items.Item(CInt(TextEdit.Tag) - 1)) Then


                    If Doppel > 0 Then
                        But_Save.Enabled = False
                    Else

                        But_Save.Enabled = True
                    End If
                Else
                    But_Save.Enabled = False

                End If

                But_Delete.Enabled = True

            Else
                But_Save.Enabled = False
                But_Delete.Enabled = False
            End If

            If ComAnzItem = CInt(ListBox1.Tag) Then
                But_Add.Enabled = False
            Else

                If Doppel > 0 Then
                    But_Add.Enabled = False
                Else

                    But_Add.Enabled = True


                End If
            End If



        Else
            But_Save.Enabled = False
            But_Add.Enabled = False
            But_Delete.Enabled = False
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, so the Tag becomes 0, which the other handlers
    ''' treat as no selection. Every selection change also runs Set_List.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        TextEdit.Tag = ListBox1.SelectedIndex + 1
        TextEdit.Text = CStr(ListBox1.SelectedItem)
        Call Set_List()

    End Sub
    ''' <summary>
    ''' Overwrites the selected entry in place. Both ComboSave and vTagsSave are set whatever list
    ''' is shown, so Save_Listen checks tags for renames as well.
    ''' </summary>
    Private Sub But_Save_Click(sender As Object, e As EventArgs) Handles But_Save.Click
        On Error Resume Next
        ListBox1.Items.Item(CInt(TextEdit.Tag) - 1) = TextEdit.Text
        But_Add.Enabled = False
        But_Save.Enabled = False

        ComboSave = True
        vTagsSave = True

        Call Set_List()

        Call But_OK_Enabled()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The new item is selected by ComAnzItem - 1, which is the last index as long as ComAnzItem
    ''' matches the item count. That selection reloads TextEdit through
    ''' ListBox1_SelectedIndexChanged.
    ''' </summary>
    Private Sub But_Add_Click(sender As Object, e As EventArgs) Handles But_Add.Click
        On Error Resume Next
        '****************
        ComAnzItem += 1

        ListBox1.Items.Add(TextEdit.Text)
        ListBox1.SelectedIndex = ComAnzItem - 1
        But_Add.Enabled = False
        But_Save.Enabled = False


        ComboSave = True

        '**************
        Call Set_List()

        Call But_OK_Enabled()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' For tags, the deleted text is first added to TagsDD, growing it by one with Preserve, so
    ''' Save_Listen can strip it from every record. Afterwards the first remaining item is selected,
    ''' or Delete All is disabled once the list is empty.
    ''' </summary>
    Private Sub But_Delete_Click(sender As Object, e As EventArgs) Handles But_Delete.Click
        On Error Resume Next
        If CStr(ComboB1.SelectedItem) = "Tags" Then

            dTags += 1

            ReDim Preserve TagsDD(dTags)
            TagsDD(dTags) = CStr(ListBox1.Items.Item(CInt(TextEdit.Tag) - 1))

            dTagsSave = True
        End If

        ComAnzItem -= 1

        ListBox1.Items.RemoveAt(CInt(TextEdit.Tag) - 1)
        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
        Else
            But_Delete_All.Enabled = False
        End If
        ComboSave = True
        AntList = True
        Call Set_List()

        But_OK_Enabled()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Asks for confirmation unless ASet.f7_chkNoInfo is true. It then clears ListBox1 and resets
    ''' TextEdit, so Set_List rebuilds the active working array with no entries.
    ''' </summary>
    Private Sub But_Delete_All_Click(sender As Object, e As EventArgs) Handles But_Delete_All.Click
        On Error Resume Next


        If ASet.f7_chkNoInfo = False Then
            Dim ANTW As Integer = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie wirklich alle Einträge löschen?", "")

            If ANTW = NEIN Then
                Exit Sub

            End If
        End If

        But_Delete_All.Enabled = False
        TextEdit.Tag = 0
        TextEdit.Text = ""
        ListBox1.Items.Clear()
        ComboSave = True
        AntList = True
        Call Set_List()

        Call But_OK_Enabled()
        On Error GoTo 0
    End Sub


End Class
