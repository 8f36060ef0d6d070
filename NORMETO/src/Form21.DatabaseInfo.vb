' Builds a two-list information panel about the open address database, the program, its backups
' and related folders, then checks the data folder for stray files and broken folder references.
' Read_Settings_Bank first shows a full-size wait label and makes one pass over the DATA records,
' adding up counters such as photos, trash entries, birthdays, status, Plus Codes and tags. Those
' counters feed section after section of ListSet rows, each opened by a coloured header item. The
' check part fills ListSetInfo and the DelFiles array, and sets the result image and text. The
' wait label is hidden and the column widths are fitted only after both lists end their update.
Imports System.IO
Imports System.Threading

Partial Public Class Form21
    Inherits Form

    ''' <summary>
    ''' Under On Error Resume Next a failing statement is skipped and the method carries on with the
    ''' next one, so one missing file or bad record does not stop the rest of the panel from
    ''' filling. Most sections depend on DataSumme being above zero, while some extra sections only
    ''' appear when Spender is set.
    ''' </summary>
    Private Sub Read_Settings_Bank()
        On Error Resume Next
        'Diese Funktion erstellt eine Liste mit Dateieigenschaften des Adressbuchs. Es handelt sich aber um
        'weitere Informationen als die, die im XP-Explorer angezeigt werden.
        Cursor = Cursors.WaitCursor
        ' LabStart covers the whole form while the lists are filled, and it is hidden again only
        ' after both EndUpdate calls near the end.
        LabStart.Dock = DockStyle.Fill
        LabStart.Visible = True
        LabStart.BringToFront()
        Lab_STA.Visible = True
        If ASet.f1_DarkMode Then
            Lab_STA.BackColor = Color.FromArgb(77, 77, 77)
        Else
            Lab_STA.BackColor = Color.WhiteSmoke
        End If
        ' Refresh paints the form and the wait label now, before the long work below blocks the UI
        ' thread. The short sleep keeps that label on screen for a moment.
        Me.Visible = True
        Me.Refresh()
        Thread.Sleep(200)

        Dim Versuch As Integer
        Dim anz As Integer
        Dim o As Integer, mc As Integer
        Dim i As Integer
        Dim XXX As Long = 0
        Dim iii As Long
        Dim SafeFiiles As Integer = 0
        Dim BackupAnz As Integer = 0
        Dim BackupAnzLen As Long
        Dim BackupFolder As String = ""
        Dim BackupDatum As String = ""
        Dim PapierKorbAnz As Integer = 0
        Dim PapierKorbGrX As Integer = 0
        Dim GeburtsAnz As Integer = 0
        Dim Level As Integer = 0
        Dim LEbene As Integer = 0
        Dim LogC As Integer = 0
        Dim LnkAnz As Integer = 0
        Dim iXX As Integer = 0
        Dim TagsDA As Integer
        Dim STADA As Integer
        Dim PlusCodeDA As Integer
        Dim LV1, LV2, LV4, LV5, LV6, LV7, LV8, LV9, LV10, LV11, LV13, LV15, LV17, LV18, LV20,
            LV21, LV22, LV23, LV24, LV25, LV28, LV29, LV32, LV33, LV34, LV39, LV41, LV42, LV44, LV45,
            LV50, LV51, LV52, LV53, LV54, LV55, LV56, LV57, LV58, LV59, LV60, LV61, LV66, LV68, LV69,
            LV70, LV71, LV72, LV73, LV74, LV75, LV76, LV77, LV78, LV79, LV80, Lv81, LV82, LV83, LV84,
            LV85, LV86, LV87, LV88, LV89, LV90, LV91, LV93, LV96, LV97, LV98, LV1SetInfo As ListViewItem

        Dim b2 As Color, b2txt As Color
        ' Form21Key selects a light yellow and black pair for the highlighted rows (donor, startup
        ' and record counts). Otherwise those rows keep the normal colours of ListSet.
        If Form21Key Then
            b2 = Color.LightYellow
            b2txt = Color.Black
        Else
            b2 = ListSet.BackColor
            b2txt = ListSet.ForeColor
        End If

        Cursor = Cursors.WaitCursor
        ' Level and LEbene are only read later in the Statistik section, where they show the group
        ' count and the depth.
        Level = GetNodeLevel_Child()
        LEbene = GetNodeLevel_Child_Ebene()
        ' XXX starts at the length of the data file and is not added to anywhere else, so the
        ' database "Größe" row shows just that file size. It stays 0 when the file is missing.
        If File.Exists(DataFolder & DataFile) Then XXX = XXX + FileLen(DataFolder & DataFile)
        ' GetFilesAnz and GetFiles are reset before DataFolderFileAnz runs. The check section
        ' later reads GetFiles(1) to GetFiles(GetFilesAnz) and shows GetFilesAnz as the "Dateien"
        ' count.
        GetFilesAnz = 0
        ReDim GetFiles(GetFilesAnz)
        DataFolderFileAnz()
        ' BackupAnz, BackupAnzLen, BackupDatum and BackupFolder are handed to BackupFolderFileAnz
        ' here, and the Backups section below reads them to show the latest backup, the count and
        ' the total size.
        BackupFolderFileAnz(BackupAnz, BackupAnzLen, BackupDatum, BackupFolder)
        Load_AllTags()

        With DATA
            ' A single pass over records 1 to DataSumme collects every statistic used below. With
            ' DataSumme at 0 the body never runs and all counters stay 0.
            For i = 1 To DataSumme
                If DATA(i).FotoBytes IsNot Nothing Then
                    ' Length is the byte count, so a 1,000-byte photo adds 1,000 to iii.
                    ' SafeFiiles counts the records that hold a photo at all.
                    iii = iii + DATA(i).FotoBytes.Length
                    SafeFiiles += 1
                End If
                If DATA(i).DatOrdner <> "" Then
                    ' In portable mode the "Portable:\" prefix is replaced by DataPortableLnk
                    ' before the folder is looked for, so "Portable:\Kunden" is checked as
                    ' DataPortableLnk followed by "Kunden". LnkAnz counts only folders that exist.
                    If Directory.Exists(If(DataPortable, Replace(DATA(i).DatOrdner, "Portable:\", DataPortableLnk), DATA(i).DatOrdner)) Then LnkAnz += 1
                End If
                ' A record counts as trash when its GRA path starts with "Papierkorb\".
                ' PapierKorbGrX adds up GetDataByteFile for each such record, and that total is
                ' shown in the Papierkorb row.
                If DATA(i).GRA.StartsWith("Papierkorb\") Then
                    PapierKorbAnz += 1
                    PapierKorbGrX += GetDataByteFile(i)
                End If
                If DATA(i).Geburtstag <> "" Then GeburtsAnz += 1
                ' iXX is a sum of the iLNK values, not a count of records, and it becomes the
                ' "Verlinkte Datensätze" figure.
                iXX += DATA(i).iLNK
                ' The checks are nested so that a Nothing STA is never compared. A status counts
                ' when it is neither empty nor "Neutral".
                If DATA(i).STA IsNot Nothing Then
                    If DATA(i).STA <> "" Then
                        If DATA(i).STA <> "Neutral" Then
                            STADA += 1
                        End If
                    End If
                End If
                If DATA(i).PlusCode <> "" Then PlusCodeDA += 1
                If DATA(i).TAGS <> "" Then TagsDA += 1
            Next
        End With

        ' Section headers use image index 14 and this blue colour. UseItemStyleForSubItems set to
        ' False keeps the item's ForeColor apart from its sub-item.
        Dim bcol As Color = Color.FromArgb(86, 156, 214)
        ' Both lists stay in BeginUpdate until the EndUpdate calls at the end, so the many
        ' AddRange calls do not redraw one by one. Clearing items and groups lets the method run
        ' again on the same form.
        ListSet.BeginUpdate()
        ListSet.Items.Clear()
        ListSet.Groups.Clear()
        ListSet.ShowGroups = False
        ListSet.SmallImageList = DataImages
        ListSetInfo.BeginUpdate()
        ListSetInfo.Items.Clear()
        ListSetInfo.Groups.Clear()
        ListSetInfo.ShowGroups = False
        ListSetInfo.SmallImageList = DataImages

        ' The program section appears only when the database holds records. With an empty
        ' database, ListSet gets only the sections that do not test DataSumme: other databases,
        ' calendar, backups and locked folders.
        If DataSumme > 0 Then
            LV1 = New ListViewItem(New String() {"Adress Little:", ""}, 14)
            LV1.Tag = ""
            LV1.UseItemStyleForSubItems = False
            LV1.ForeColor = bcol
            ListSet.Items.AddRange(New ListViewItem() {LV1})

            ' The portable and installed branches add the same two rows (version and
            ' DatumUpdateExeStart) and differ only in their labels.
            If DataPortable Then
                LV1 = New ListViewItem(New String() {"Portable Version:", My.Application.Info.Version.ToString}, 0)
                LV1.Tag = ""
                LV33 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV33})

                LV1 = New ListViewItem(New String() {"Erstellt:", DatumUpdateExeStart}, 0)
                LV1.Tag = ""
                LV32 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV32})
            Else
                LV1 = New ListViewItem(New String() {"Version:", My.Application.Info.Version.ToString}, 0)
                LV1.Tag = ""
                LV33 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV33})
                LV1 = New ListViewItem(New String() {"Erstellt am:", DatumUpdateExeStart}, 0)
                LV1.Tag = ""
                LV32 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV32})
            End If

            Dim txt As String = "Speicherort:"
            ' When ExeFolder lies on a network drive the label says so. The Tag holds the program
            ' file name.
            If FolderIsNet(ExeFolder) Then _
                    txt = "Speicherort (Netzlaufwerk):"
            LV1 = New ListViewItem(New String() {txt, ExeFolder & ExeFile}, 0)
            LV1.Tag = ExeFile
            LV29 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV29})

            LV1 = New ListViewItem(New String() {"Größe:", ByteToString(FileLen(ExeFolder & ExeFile))}, 0)
            LV1.Tag = ""
            LV66 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV66})

            ' The working-set row is shown only in the donor version.
            If Spender Then
                LV1 = New ListViewItem(New String() {"Belegter Arbeitsspeicher:", ByteToString(My.Application.Info.WorkingSet)}, 0)
                LV1.Tag = ""
                LV13 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV13})
            End If

            If Spender Then
                Dim txt111 As String = SpenderKurz.Replace("*", "")
                Dim txt2 As String = "Spenderversion für:"

                ' SpenderName is shown with each "|" turned into "  (" and a ")" added at the end,
                ' so "A|B" becomes "A  (B)".
                txt111 = Replace(SpenderName, "|", "  (") & ")"
                LV1 = New ListViewItem(New String() {txt2, txt111}, 0)
                LV1.Tag = ""
                LV1.BackColor = b2
                LV1.ForeColor = b2txt
                LV6 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV6})
            Else
                LV1 = New ListViewItem(New String() {"Spenderversion:", "Nein"}, 0)
                LV1.Tag = ""
                LV1.BackColor = b2
                LV1.ForeColor = b2txt
                LV5 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV5})
            End If

            ' The start count is listed only after more than 10 starts, for example "11 mal".
            If ASet.f1_Startup > 10 Then
                LV1 = New ListViewItem(New String() {"Gestartet:", ASet.f1_Startup.ToString & " mal"}, 0)
                LV1.Tag = ""
                LV1.BackColor = b2
                LV1.ForeColor = b2txt
                LV7 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV7})
            End If
            If ASet.f1_LastOpenDate <> "" Then
                LV1 = New ListViewItem(New String() {"Zuletzt gestartet:", ASet.f1_LastOpenDate}, 0)
                LV1.Tag = ""
                LV1.BackColor = b2
                LV1.ForeColor = b2txt
                LV8 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV8})
            End If
            ' An empty two-column item serves as a spacer between sections. Every section below
            ' ends the same way.
            LV1 = New ListViewItem(New String() {"", ""}, 0)
            ListSet.Items.AddRange(New ListViewItem() {LV1})
        End If
        If DataSumme > 0 Then
            LV1 = New ListViewItem(New String() {"Datenbank:", ""}, 14)
            LV1.Tag = ""
            LV1.UseItemStyleForSubItems = False
            LV1.ForeColor = bcol
            LV10 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV10})

            Dim diX As New DirectoryInfo(DataFolder)
            Dim diC As New DirectoryInfo(WinDocFolder)

            Dim op As String
            ' When the data folder lies inside WinDocFolder, that prefix is replaced by the name
            ' of the documents folder, so the path is shown relative to it. Any other folder is
            ' shown with its full path.
            If diX.FullName.Contains(WinDocFolder) Then
                op = diC.Name & "\" & Replace(diX.FullName, WinDocFolder, "")
            Else
                op = diX.FullName
            End If

            ' The "Name:" row appears only when a display name for the database has been set.
            If ASet.f1_NameBezDB <> "" Then
                LV1 = New ListViewItem(New String() {"Name:", ASet.f1_NameBezDB}, 0)
                LV1.Tag = DataFile
                LV21 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV21})
            End If
            ' The location and attribute rows need the data file to exist, and DataNetDrive picks
            ' the label that marks a network drive.
            If File.Exists(DataFolder & DataFile) Then
                If DataNetDrive Then
                    LV1 = New ListViewItem(New String() {"Speicherort (Netzlaufwerk):", op & DataFile}, 0)
                    LV1.Tag = DataFile
                    LV23 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV23})
                Else
                    LV1 = New ListViewItem(New String() {"Speicherort:", op & DataFile}, 0)
                    LV1.Tag = DataFile
                    LV22 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV22})
                End If
                LV1 = New ListViewItem(New String() {"Attribute:", GetFile_AttribString(File.GetAttributes(DataFolder & DataFile))}, 0)
                LV1.Tag = DataFile
                LV24 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV24})
            End If

            LV1 = New ListViewItem(New String() {"Dateien:", GetFilesAnz.ToString}, 0)
            LV1.Tag = DataFile
            LV20 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV20})
            If DataLastUser <> "" Then
                LV1 = New ListViewItem(New String() {"Geändert von:", DataLastUser.ToUpper}, 0)
                LV1.Tag = ""
                LV25 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV25})
            End If
            If DataLastDate <> "" Then
                ' The last three characters of DataLastDate are cut off before display. A string
                ' shorter than three characters makes Substring throw, and that statement is then
                ' skipped.
                LV1 = New ListViewItem(New String() {"Geändert am:", DataLastDate.Substring(0, DataLastDate.Length - 3)}, 0)
                LV1.Tag = ""
                LV39 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV39})
            End If
            LV1 = New ListViewItem(New String() {"Größe:", ByteToString(XXX)}, 0)
            LV1.Tag = ""
            LV15 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV15})
            If DataBaseOpenInMS <> "" Then
                LV1 = New ListViewItem(New String() {"Geöffnet in:", DataBaseOpenInMS}, 0)
                LV1.Tag = ""
                LV9 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV9})
            End If

            ' f7_BackNO set to True means backups are switched off. The same flag also hides the
            ' Backups section further down.
            If ASet.f7_BackNO Then
                LV1 = New ListViewItem(New String() {"Backup:", "Deaktiviert"}, 0)
                LV1.Tag = ""
                LV11 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV11})
            Else
                LV1 = New ListViewItem(New String() {"Backup:", "Aktiviert"}, 0)
                LV1.Tag = ""
                LV34 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV34})
            End If

            Dim dxx As String = ""
            ' The share is 100 / DataMax * DataSumme and is only added when there are more than 20
            ' records. For example, DataMax 5000 and DataSumme 250 give 5, shown as "  (5 %)".
            If DataSumme > 20 Then dxx = "  (" & Format((100 / DataMax * DataSumme), "#0.##") & " %)"
            LV1 = New ListViewItem(New String() {"Datensätze belegt:", Format(DataSumme, "#,##0") & dxx}, 0)
            LV1.Tag = ""
            LV1.BackColor = b2
            LV1.ForeColor = b2txt
            LV2 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV2})
            ' The free-records row appears only when DataMax is above DataSumme, for example 5000
            ' - 250 = 4,750.
            If DataMax - DataSumme > 0 And DataSumme > 0 Then
                LV1 = New ListViewItem(New String() {"Freie Datensätze:", Format(DataMax - DataSumme, "###,0")}, 0)
                LV1.Tag = ""
                LV1.BackColor = b2
                LV1.ForeColor = b2txt
                LV28 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV28})
            End If
            LV1 = New ListViewItem(New String() {"Maximal verfügbar:", Format(DataMax, "###,0") & " Datensätze"}, 0)
            LV1.Tag = ""
            LV1.BackColor = b2
            LV1.ForeColor = b2txt
            LV4 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV4})
            LV1 = New ListViewItem(New String() {"", ""}, 0)
            ListSet.Items.AddRange(New ListViewItem() {LV1})
        End If

        Dim ElemCount As Long, fs As String
        ' The other-database list (RXX, 1 to RXXAnz) is shown only in the donor version and only
        ' when at least one entry exists.
        If Spender And RXXAnz > 0 Then
            fs = ""
            LV1 = New ListViewItem(New String() {"Weitere Datenbanken:", ""}, 14)
            LV1.Tag = ""
            LV1.UseItemStyleForSubItems = False
            LV1.ForeColor = bcol
            LV61 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV61})

            ' ElemCount adds up AppByte for every entry. The "Größe gesamt" row is added only when
            ' that total is above 0.
            For i = 1 To RXXAnz
                ElemCount += CLng(RXX(i).AppByte)
            Next

            If ElemCount > 0 Then
                LV1 = New ListViewItem(New String() {"Größe gesamt:", ByteToString(ElemCount)}, 0)
                LV1.Tag = ""
                LV1.UseItemStyleForSubItems = False
                LV75 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV75})
            End If
            ' Each entry shows its XName and AppDB. "  (Netzlaufwerk)" is added only when
            ' AppNetwork is non-empty and converts to True. The Tag is "GP" followed by the path,
            ' the same form used for the folder rows further down.
            For i = 1 To RXXAnz
                ElemCount += CLng(RXX(i).AppByte)
                fs = ""
                If RXX(i).AppNetwork <> "" Then
                    If CBool(RXX(i).AppNetwork) Then
                        fs = "  (Netzlaufwerk)"
                    End If
                End If
                LV1 = New ListViewItem(New String() {RXX(i).XName, RXX(i).AppDB & fs}, 0)
                LV1.Tag = "GP" & RXX(i).AppDB
                LV1.UseItemStyleForSubItems = False
                LV73 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV73})
            Next
            LV74 = New ListViewItem(New String() {"", ""}, 0)
            ListSet.Items.AddRange(New ListViewItem() {LV74})
        End If

        If DataSumme > 0 Then
            LV1 = New ListViewItem(New String() {"Statistik:", ""}, 14)
            LV1.Tag = ""
            LV1.UseItemStyleForSubItems = False
            LV1.ForeColor = bcol
            LV76 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV76})

            ' The second row keeps the label "Gruppe:" when Level is 1 and switches to "Ebenen:"
            ' when Level is above 1. Its value is LEbene with the fixed text " (max. 10)".
            If Level > 0 Then
                Dim txt As String = "Gruppe:"
                If Level > 1 Then txt = "Gruppen:"
                LV1 = New ListViewItem(New String() {txt, Level}, 0)
                LV1.Tag = ""
                LV17 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV17})
                If Level > 1 Then txt = "Ebenen:"
                LV1 = New ListViewItem(New String() {txt, LEbene & " (max. 10)"}, 0)
                LV1.Tag = ""
                LV18 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV18})
            End If

            If tCOL > 0 Then
                LV1 = New ListViewItem(New String() {"Gruppen farblich markiert:", tCOL}, 0)
                LV1.Tag = ""
                LV41 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV41})
            End If

            If iXX > 0 Then
                Dim txt1 As String = "Verlinkte Datensätze:"
                LV1 = New ListViewItem(New String() {txt1, iXX}, 0)
                LV1.Tag = ""
                LV42 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV42})
            End If

            If LnkAnz > 0 Then
                LV1 = New ListViewItem(New String() {"Verknüpfte Ordner:", LnkAnz}, 0)
                LV1.Tag = ""
                LV44 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV44})
            End If
        End If

        If DataSumme > 0 Then
            ' The photo rows split on one record versus several, and both show iii, the summed
            ' photo bytes, through ByteToString.
            If SafeFiiles > 0 Then
                If SafeFiiles = 1 Then
                    LV1 = New ListViewItem(New String() {"Foto:", "in einem Datensatz mit " & ByteToString(iii, False, False) & " enthalten"}, 0)
                    LV1.Tag = ""
                    LV75 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV75})
                Else
                    If SafeFiiles > 1 Then
                        LV1 = New ListViewItem(New String() {"Fotos:", "in " & SafeFiiles & " Datensätzen mit " & ByteToString(iii, False, False) & " enthalten"}, 0)
                        LV1.Tag = ""
                        LV88 = LV1
                        ListSet.Items.AddRange(New ListViewItem() {LV88})
                    End If
                End If
            End If

            If GeburtsAnz > 0 Then
                If GeburtsAnz = 1 Then
                    LV1 = New ListViewItem(New String() {"Geburtstag:", "in einem Datensatz enthalten"}, 0)
                    LV1.Tag = ""
                    LV90 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV90})
                Else
                    LV1 = New ListViewItem(New String() {"Geburtstage:", "in " & GeburtsAnz & " Datensätzen enthalten"}, 0)
                    LV1.Tag = ""
                    LV89 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV89})
                End If
            End If

            ' Select Case picks the plural form for more than one record. STADA 3 gives "in 3
            ' Datensätzen nicht" plus "Neutral" wrapped in ANF, and STADA 1 gives "1 Datensatz
            ' nicht".
            If DataSumme > 0 And STADA > 0 Then
                Dim s As String = ""
                Select Case STADA
                    Case > 1
                        s = "in " & STADA & " Datensätzen nicht "
                    Case Else
                        s = STADA & " Datensatz nicht "
                End Select
                LV1 = New ListViewItem(New String() {"Status:", s & ANF & "Neutral" & ANF}, 0)
                LV1.Tag = ""
                LV79 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV79})
            End If

            If PlusCodeDA > 0 Then
                If PlusCodeDA = 1 Then
                    LV1 = New ListViewItem(New String() {"Plus Code:", "in einem Datensatz enthalten"}, 0)
                    LV1.Tag = ""
                    LV69 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV69})
                Else
                    ' Counts from 1,000 upward get a thousands separator through the "###,0"
                    ' format, for example 1234 becomes "1,234" (or "1.234", depending on culture).
                    LV1 = New ListViewItem(New String() {"Plus Code:", "in " & Format(PlusCodeDA, "###,0") & " Datensätzen enthalten"}, 0)
                    LV1.Tag = ""
                    LV68 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV68})
                End If
            End If

            If TagsDA > 0 Then
                If TagsDA = 1 Then
                    LV1 = New ListViewItem(New String() {"Tags:", "in einem Datensatz enthalten"}, 0)
                    LV1.Tag = ""
                    LV87 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV87})
                Else
                    LV1 = New ListViewItem(New String() {"Tags:", "in " & Format(TagsDA, "###,0") & " Datensätzen enthalten"}, 0)
                    LV1.Tag = ""
                    LV70 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV70})
                End If
            End If

            ' The trash row shows the number of trash records and the summed size from
            ' PapierKorbGrX, with separate wording for exactly one record.
            If PapierKorbAnz > 0 Then
                If PapierKorbAnz = 1 Then
                    LV1 = New ListViewItem(New String() {"Papierkorb:", "enthält einen Datensatz mit " & ByteToString(PapierKorbGrX, False, False)}, 0)
                    LV1.Tag = ""
                    Lv81 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {Lv81})
                Else
                    LV1 = New ListViewItem(New String() {"Papierkorb:", "enthält " & PapierKorbAnz.ToString & " Datensätze mit " & ByteToString(PapierKorbGrX, False, False)}, 0)
                    LV1.Tag = ""
                    LV82 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV82})
                End If
            End If

            LV1 = New ListViewItem(New String() {"", ""}, 0)
            ListSet.Items.AddRange(New ListViewItem() {LV1})
        End If

        If DataSumme > 0 Then
            LV1 = New ListViewItem(New String() {"Sicherheit:", ""}, 14)
            LV1.Tag = ""
            LV1.UseItemStyleForSubItems = False
            LV1.ForeColor = bcol
            LV50 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV50})

            ' Schreibschutz also decides, further down, whether the check section runs at all.
            If Schreibschutz Then
                LV1 = New ListViewItem(New String() {"Schreibgeschützt:", "Ja"}, 0)
                LV1.Tag = ""
                LV51 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV51})
            Else
                LV1 = New ListViewItem(New String() {"Schreibgeschützt:", "Nein"}, 0)
                LV1.Tag = ""
                LV52 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV52})
            End If

            ' The security level comes from the passphrase and DataPassArt. With no passphrase it
            ' is 5. With type 0, AES-256 on and more than 7 characters, it is 1 if SecurePP and a
            ' key file are both present and 2 otherwise. Type 0 without those conditions gives 3,
            ' type 1 gives 4, and any other type gives 5.
            If SecureToString(DataPassPP, 0) <> "" Then
                Select Case DataPassArt
                    Case 0
                        If ASet.f7_chkAES256 And DataPassPP.Length > 7 Then
                            If SecurePP IsNot Nothing And ASet.f7_DataUSBFile <> "" Then
                                LV1 = New ListViewItem(New String() {"Sicherheitsebene:", "1 (Sehr hoch)"}, 0)
                                LV1.Tag = ""
                                LV53 = LV1
                                ListSet.Items.AddRange(New ListViewItem() {LV53})
                                LV1 = New ListViewItem(New String() {"Schlüsseldatei:", ASet.f7_DataUSBFile}, 0)
                                LV1.Tag = ""
                                LV54 = LV1
                                ListSet.Items.AddRange(New ListViewItem() {LV54})
                            Else
                                LV1 = New ListViewItem(New String() {"Sicherheitsebene:", "2"}, 0)
                                LV1.Tag = ""
                                LV55 = LV1
                                ListSet.Items.AddRange(New ListViewItem() {LV55})
                            End If
                        Else
                            LV1 = New ListViewItem(New String() {"Sicherheitsebene:", "3"}, 0)
                            LV1.Tag = ""
                            LV56 = LV1
                            ListSet.Items.AddRange(New ListViewItem() {LV56})
                        End If
                    Case 1
                        LV1 = New ListViewItem(New String() {"Sicherheitsebene:", "4"}, 0)
                        LV1.Tag = ""
                        LV57 = LV1
                        ListSet.Items.AddRange(New ListViewItem() {LV57})
                    Case Else
                        LV1 = New ListViewItem(New String() {"Sicherheitsebene:", "5 (Standard)"}, 0)
                        LV1.Tag = ""
                        LV58 = LV1
                        ListSet.Items.AddRange(New ListViewItem() {LV58})
                End Select
            Else
                LV1 = New ListViewItem(New String() {"Sicherheitsebene:", "5 (Standard)"}, 0)
                LV1.Tag = ""
                LV59 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV59})
            End If

            ' LogC counts the login entries that have a non-empty sLnk. The text is built step by
            ' step: sAnz 5, LogC 2 and CatAnz 3 give "5  (2 verknüpft) in 3 Kategorien". The
            ' linked part is only added when there is more than one login.
            If sAnz > 0 Then
                With Safe
                    For o = 1 To sAnz
                        If Safe(o).sLnk <> "" Then LogC += 1
                    Next
                End With
                Dim LoggerAnz As String
                If sAnz = 1 Then
                    LoggerAnz = "1 "
                Else
                    LoggerAnz = sAnz & " "
                End If

                If LogC > 0 And sAnz > 1 Then LoggerAnz = LoggerAnz & " (" & LogC & " verknüpft)"
                ' Cat_ListRefresh runs before CatAnz is read, so the category count matches the
                ' current login data.
                Cat_ListRefresh()
                If CatAnz > 0 Then
                    If CatAnz = 1 Then
                        LoggerAnz &= " in einer Kategorie"
                    Else
                        LoggerAnz = LoggerAnz & " in " & CatAnz & " Kategorien"
                    End If
                End If

                LV1 = New ListViewItem(New String() {"Logins:", LoggerAnz}, 0)
                ' After the For loop, o holds sAnz + 1, so with 5 logins this Tag and the one on
                ' the date row below are 6.
                LV1.Tag = o
                LV60 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV60})

                If Safe_LastEdit <> "" Then
                    LV1 = New ListViewItem(New String() {"Geändert am:", Safe_LastEdit}, 0)
                    LV1.Tag = o
                    LV45 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV45})
                End If
            End If

            LV1 = New ListViewItem(New String() {"", ""}, 0)
            ListSet.Items.AddRange(New ListViewItem() {LV1})
        End If

        ' The calendar section needs both the calendar file and at least one entry in TER.
        If File.Exists(DataFolder & CalFile) And TPAnz > 0 Then
            LV1 = New ListViewItem(New String() {"Kalender:", ""}, 14)
            LV1.Tag = ""
            LV1.UseItemStyleForSubItems = False
            LV1.ForeColor = bcol
            LV96 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV96})

            LV1 = New ListViewItem(New String() {"Größe:", ByteToString(FileLen(DataFolder & CalFile), False)}, 0)
            LV1.Tag = ""
            LV97 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV97})
            With TER
                For i = 1 To TPAnz
                    ' Entries whose Temp is False count as appointments. The rest go into Versuch,
                    ' which is shown in brackets: 12 and 3 give "12 (3)", and with Versuch 0 only
                    ' "12" is shown.
                    If TER(i).Temp = False Then anz += 1 Else Versuch += 1
                Next
            End With
            Dim VersuchStr As String = " (" & Versuch.ToString & ")"
            If Versuch = 0 Then VersuchStr = ""
            If anz > 0 Then
                LV1 = New ListViewItem(New String() {"Termine:", anz.ToString & VersuchStr}, 0)
                LV1.Tag = ""
                LV98 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV98})
            End If

            Dim ANV As String
            ' Only 182, 365 and 730 days have their own labels. Any other value, including 0, is
            ' shown as "3 Monate".
            Select Case ASet.f8_CalAnzDays
                Case 182
                    ANV = "6 Monate"
                Case 365
                    ANV = "1 Jahr"
                Case 730
                    ANV = "2 Jahre"
                Case Else
                    ANV = "3 Monate"
            End Select
            LV1 = New ListViewItem(New String() {"Ansicht:", ANV}, 0)
            LV1.Tag = ""
            LV83 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV83})

            LV1 = New ListViewItem(New String() {"Datei:", DataFolder & CalFile}, 0)
            LV1.Tag = DataFolder & CalFile
            LV86 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV86})

            LV1 = New ListViewItem(New String() {"", ""}, 0)
            ListSet.Items.AddRange(New ListViewItem() {LV1})
        End If

        ' The backup section appears only when the backup folder exists and backups are not
        ' switched off. Its path is made relative to WinDocFolder the same way as the database
        ' path above.
        If Directory.Exists(ASet.f7_BackupFolder) And ASet.f7_BackNO = False Then
            LV1 = New ListViewItem(New String() {"Backups:", ""}, 14)
            LV1.Tag = "Backup"
            LV1.UseItemStyleForSubItems = False
            LV1.ForeColor = bcol
            LV77 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV77})

            Dim di1 As New DirectoryInfo(ASet.f7_BackupFolder)
            Dim di2 As New DirectoryInfo(WinDocFolder)

            Dim op As String
            If di1.FullName.Contains(WinDocFolder) Then
                op = di2.Name & "\" & Replace(di1.FullName, WinDocFolder, "")
            Else
                op = di1.FullName
            End If

            ' RemBackS is applied to the displayed backup path before it is shown.
            LV1 = New ListViewItem(New String() {"Speicherort:", RemBackS(op)}, 0)
            LV1.Tag = "Backup"
            LV78 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV78})

            ' The detail rows depend on BackupAnz filled by BackupFolderFileAnz. The latest-backup
            ' row carries "B-" plus BackupFolder in its Tag, and the other rows carry "Backup".
            If BackupAnz > 0 Then
                LV1 = New ListViewItem(New String() {"Letztes Backup:", BackupDatum}, 0)
                LV1.Tag = "B-" & BackupFolder
                LV84 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV84})

                LV1 = New ListViewItem(New String() {"Erstellte Backups:", BackupAnz & " (max. " & ASet.f7_BackupAnz & ")"}, 0)
                LV1.Tag = "Backup"
                LV85 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV85})

                LV1 = New ListViewItem(New String() {"Größe aller Backups:", ByteToString(BackupAnzLen, True, False)}, 0)
                LV1.Tag = "Backup"
                LV93 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV93})
            End If

            LV1 = New ListViewItem(New String() {"", ""}, 0)
            ListSet.Items.AddRange(New ListViewItem() {LV1})
        End If

        ' The used-folders list appears only in the donor version with more than 20 records. Each
        ' configured folder is listed only when it is non-empty and exists, with "GP" plus the
        ' path as its Tag.
        If Spender And DataSumme > 20 Then
            LV1 = New ListViewItem(New String() {"Genutzte Ordner:", ""}, 14)
            LV1.Tag = "Genutzte"
            LV1.UseItemStyleForSubItems = False
            LV1.ForeColor = bcol
            LV75 = LV1
            ListSet.Items.AddRange(New ListViewItem() {LV75})

            If ASet.f1_ImportFolder <> "" Then
                If Directory.Exists(ASet.f1_ImportFolder) Then
                    LV1 = New ListViewItem(New String() {"Datei-Import", ASet.f1_ImportFolder}, 0)
                    LV1.Tag = "GP" & ASet.f1_ImportFolder
                    LV1.UseItemStyleForSubItems = False
                    LV69 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV69})
                End If
            End If
            If ASet.f1_ExportFolder <> "" Then
                If Directory.Exists(ASet.f1_ExportFolder) Then
                    LV1 = New ListViewItem(New String() {"Datei-Export", ASet.f1_ExportFolder}, 0)
                    LV1.Tag = "GP" & ASet.f1_ExportFolder
                    LV1.UseItemStyleForSubItems = False
                    LV70 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV70})
                End If
            End If
            If ASet.f32_CSVFolder <> "" Then
                If Directory.Exists(ASet.f32_CSVFolder) Then
                    LV1 = New ListViewItem(New String() {"Logins", ASet.f32_CSVFolder}, 0)
                    LV1.Tag = "GP" & ASet.f32_CSVFolder
                    LV1.UseItemStyleForSubItems = False
                    LV71 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV71})
                End If
            End If
            If ASet.f32_FavFolder <> "" Then
                If Directory.Exists(ASet.f32_FavFolder) Then
                    LV1 = New ListViewItem(New String() {"Logins Symbole", ASet.f32_FavFolder}, 0)
                    LV1.Tag = "GP" & ASet.f32_FavFolder
                    LV1.UseItemStyleForSubItems = False
                    LV72 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV72})
                End If
            End If
            If ASet.f2_FotoFolder <> "" Then
                If Directory.Exists(ASet.f2_FotoFolder) Then
                    LV1 = New ListViewItem(New String() {"Foto öffnen", ASet.f2_FotoFolder}, 0)
                    LV1.Tag = "GP" & ASet.f2_FotoFolder
                    LV1.UseItemStyleForSubItems = False
                    LV75 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV75})
                End If
            End If
            If ASet.f1_FotoExpoFolder <> "" Then
                If Directory.Exists(ASet.f1_FotoExpoFolder) Then
                    LV1 = New ListViewItem(New String() {"Alle Fotos speichern", ASet.f1_FotoExpoFolder}, 0)
                    LV1.Tag = "GP" & ASet.f1_FotoExpoFolder
                    LV1.UseItemStyleForSubItems = False
                    LV77 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV77})
                End If
            End If
            If ASet.f1_ScreenFolder <> "" Then
                If Directory.Exists(ASet.f1_ScreenFolder) Then
                    LV1 = New ListViewItem(New String() {"Screenshots speichern", ASet.f1_ScreenFolder}, 0)
                    LV1.Tag = "GP" & ASet.f1_ScreenFolder
                    LV1.UseItemStyleForSubItems = False
                    LV80 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV80})
                End If
            End If

            If Directory.Exists(WinDocFolder) Then
                LV1 = New ListViewItem(New String() {"Windows - Dokumente", WinDocFolder}, 0)
                LV1.Tag = "GP" & WinDocFolder
                LV1.UseItemStyleForSubItems = False
                LV83 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV83})
            End If
            If Directory.Exists(WinFotoFolder) Then
                LV1 = New ListViewItem(New String() {"Windows - Bilder", WinFotoFolder}, 0)
                LV1.Tag = "GP" & WinFotoFolder
                LV1.UseItemStyleForSubItems = False
                LV86 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV86})
            End If
            LV1 = New ListViewItem(New String() {"", ""}, 0)
            ListSet.Items.AddRange(New ListViewItem() {LV1})
        End If

        If Spender Then
            ' The locked-folder section is built only when at least one of the three _FREE
            ' counters is positive, and each row appears only when its own counter is.
            If DataFolder_FREE > 0 Or BackupFolder_FREE > 0 Or TempFolder_FREE > 0 Then
                LV1 = New ListViewItem(New String() {"Gesperrte Ordner:", ""}, 14)
                LV1.Tag = "Gesperrt"
                LV1.UseItemStyleForSubItems = False
                LV1.ForeColor = bcol
                LV87 = LV1
                ListSet.Items.AddRange(New ListViewItem() {LV87})

                If DataFolder_FREE > 0 Then
                    LV1 = New ListViewItem(New String() {"Datenbank", DataFolder}, 0)
                    LV1.Tag = "GP" & DataFolder
                    LV1.UseItemStyleForSubItems = False
                    LV89 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV89})
                End If

                If BackupFolder_FREE > 0 Then
                    LV1 = New ListViewItem(New String() {"Backup", ASet.f7_BackupFolder}, 0)
                    LV1.Tag = "GP" & ASet.f7_BackupFolder
                    LV1.UseItemStyleForSubItems = False
                    LV90 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV90})
                End If

                If TempFolder_FREE > 0 Then
                    LV1 = New ListViewItem(New String() {"Temp-Ordner", FolderPathOnlyName(TempFolder)}, 0)
                    LV1.Tag = "GP" & TempFolder
                    LV1.UseItemStyleForSubItems = False
                    LV91 = LV1
                    ListSet.Items.AddRange(New ListViewItem() {LV91})
                End If

                LV1 = New ListViewItem(New String() {"", ""}, 0)
                ListSet.Items.AddRange(New ListViewItem() {LV1})
            End If

        End If

        Dim obj As ListViewItem
        Dim DelCount As Integer

        ' The check runs only when the database is not write-protected. Its header uses the last
        ' image in DataImages.
        If Schreibschutz = False Then
            LV1 = New ListViewItem(New String() {"Überprüfung:", ""}, DataImages.Images.Count - 1)
            LV1.Tag = ""
            LV1.UseItemStyleForSubItems = False
            LV1.ForeColor = bcol
            LV1SetInfo = LV1
            ListSetInfo.Items.AddRange(New ListViewItem() {LV1})

            If GetFilesAnz > 0 Then
                ' DelFiles is rebuilt from scratch with index 0 left unused. LnkFiles lists the
                ' seven file names expected in the data folder, and IND 10000 is a non-zero marker
                ' that the loop below reads as "known file".
                ReDim DelFiles(0)
                DelFilesAnz = 0
                LnkFilesAnz = 7
                ReDim LnkFiles(LnkFilesAnz)
                LnkFiles(1).BEZ = DataFile
                LnkFiles(2).BEZ = NetWorkFile
                LnkFiles(3).BEZ = "normeto.txt"
                LnkFiles(4).BEZ = "desktop.ini"
                LnkFiles(5).BEZ = "normeto.lock"
                LnkFiles(6).BEZ = "normeto.akal"
                LnkFiles(7).BEZ = "normeto.ares"
                LnkFiles(1).IND = 10000
                LnkFiles(2).IND = 10000
                LnkFiles(3).IND = 10000
                LnkFiles(4).IND = 10000
                LnkFiles(5).IND = 10000
                LnkFiles(6).IND = 10000
                LnkFiles(7).IND = 10000
                With DATA
                    For o = 1 To DataSumme

                        ' A record whose linked folder does not exist after the portable prefix
                        ' swap is listed with Tag "O-" plus the record index and adds to DelCount.
                        If DATA(o).DatOrdner <> "" Then
                            Dim dxz As String
                            If DataPortable Then
                                dxz = Replace(DATA(o).DatOrdner, "Portable:\", DataPortableLnk)
                            Else
                                dxz = DATA(o).DatOrdner
                            End If
                            If Directory.Exists(dxz) = False Then
                                LV1 = New ListViewItem(New String() {"Ordnerverweis fehlt >>>", ANF & DATA(o).BEZ & ANF & " auf " & dxz}, 0)
                                LV1.Tag = "O-" & o.ToString
                                LV1SetInfo = LV1
                                ListSetInfo.Items.AddRange(New ListViewItem() {LV1SetInfo})
                                DelCount += 1
                            End If
                        End If

                    Next
                End With

                ' SafeFiiles is reused here as a match marker. Each file name is compared without
                ' regard to case against the LnkFiles names, so "Normeto.Lock" matches and gets
                ' 10000, while an unmatched file keeps 0.
                For o = 1 To GetFilesAnz
                    SafeFiiles = 0
                    For mc = 1 To LnkFilesAnz
                        If GetFiles(o).ToLower = LnkFiles(mc).BEZ.ToLower Then
                            SafeFiiles = LnkFiles(mc).IND
                            Exit For
                        End If
                    Next
                    ' Each unknown file is listed for deletion, appended to DelFiles at the next
                    ' index starting from 1, and counted in DelCount.
                    If SafeFiiles = 0 Then
                        LV1 = New ListViewItem(New String() {"Datei löschen >>>", GetFiles(o)}, 0)
                        LV1.Tag = DataFile
                        obj = LV1
                        ListSetInfo.Items.AddRange(New ListViewItem() {obj})
                        DelFilesAnz += 1
                        ReDim Preserve DelFiles(DelFilesAnz)
                        DelFiles(DelFilesAnz) = GetFiles(o)
                        DelCount += 1
                    End If
                Next
                ' DelCount combines missing folder references and unknown files. Only when it is 0
                ' is the success text set and the issue list, its label and the OK button hidden.
                ' Otherwise they are shown.
                If DelCount = 0 Then
                    If ASet.f1_DarkMode Then
                        PicDetails_No.Image = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 48)
                    Else
                        PicDetails_No.Image = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 48)
                    End If
                    LabDetails_No.Text = "Die Überprüfung der Datenbank war erfolgreich."
                    ListSetInfo.Visible = False : ListSetLab.Visible = False : But_OK.Visible = False
                Else
                    If ASet.f1_DarkMode Then
                        PicDetails_No.Image = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 48)
                    Else
                        PicDetails_No.Image = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 48)
                    End If
                    ListSetInfo.Visible = True : ListSetLab.Visible = True : But_OK.Visible = True
                End If

            Else
                ' With no files counted in the data folder, the success text is shown without
                ' checking folder references, and only the OK button is hidden.
                If ASet.f1_DarkMode Then
                    PicDetails_No.Image = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 48)
                Else
                    PicDetails_No.Image = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 48)
                End If
                LabDetails_No.Text = "Die Überprüfung der Datenbank war erfolgreich."
                But_OK.Visible = False
            End If
        End If

        ListSet.EndUpdate()
        ListSetInfo.EndUpdate()
        ' Both lists end their update before the pause and before the wait label is hidden, so the
        ' finished lists appear at once.
        Thread.Sleep(500)
        LabStart.Visible = False
        Cursor = Cursors.Default
        If ListSet.Items.Count > 0 Then
            ' A width of -1 fits the first column to its longest entry, and -2 sizes the second
            ' column to its header or stretches it to fill the remaining width.
            ListSet.Columns.Item(0).Width = -1
            ListSet.Columns.Item(1).Width = -2
        End If
        If ListSetInfo.Items.Count > 0 Then
            ListSetInfo.Columns.Item(0).Width = -1
            ListSetInfo.Columns.Item(1).Width = -2
        End If

        ' The photo box is cleared of its Tag and context menu before Read_Setting_Bank_Icon runs.
        ' On Error GoTo 0 then restores normal error handling for the rest of the method.
        FotoBox.Tag = ""
        FotoBox.ContextMenuStrip = Nothing
        Read_Setting_Bank_Icon()
        On Error GoTo 0
        Cursor = Cursors.Default
    End Sub

End Class
