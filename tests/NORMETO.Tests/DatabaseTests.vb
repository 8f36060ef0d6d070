Imports NORMETO

' Database jobs of the main window: save and open, password and key file, backups, details,
' folders, portable copy and the start paths, each run on records made here.
Public Class DatabaseTests
    ''' <summary>
    ''' Password of the tests that lock the database and open it again; the same text goes into both
    ''' Text70 and Text71 of the settings dialog and later into the prompt of Form60.
    ''' </summary>
    Friend Shared ReadOnly Pass As String = "geheim123"

    ''' <summary>A fresh program with these records, made through Intern_New and Form2.</summary>
    Friend Shared Function WithRecords(ParamArray names() As String) As Form1
        ' Fresh and NewProcess run first, so neither files nor Grund fields from an earlier test
        ' reach this start.
        Fresh()
        NewProcess()
        ' Backups left by an earlier test are removed here, so the tests that pick their backup
        ' file with Single() find exactly the one they made.
        Dim bk = Path.Combine(Home, "Normeto6 - Backup")
        If Directory.Exists(bk) Then Directory.Delete(bk, True)
        ' The answer is set up before Main() starts the program, which shows Form11 at this start;
        ' ESC there leaves an empty database, so Names() later lists only the records added in
        ' this loop.
        Answer(Of Form11)(Sub(d) Invoke(d, "But_ESC_Click", d, EventArgs.Empty))
        Dim f = Main()
        For Each n In names
            ' Each answer is queued before Intern_New, which shows Form2 while it runs; the
            ' handler pumps messages until the form's isStartFull flag turns True and only then
            ' types the name and confirms.
            Answer(Of Form2)(Sub(d)
                                 Do Until CBool(Field(d, "isStartFull")) : Application.DoEvents() : Loop
                                 d.FileText.Text = n
                                 Invoke(d, "But_SET_Click", d, EventArgs.Empty)
                             End Sub)
            UI(Sub() Invoke(f, "Intern_New"))
        Next
        ' Records land in Grund.DATA from index 1 in the order of names, which the tests rely on
        ' when they compare Names() or address DATA(1) and DATA(2).
        Return f
    End Function

    ''' <summary>
    ''' Starts the program again on the same files, as a new process would: the main window closes
    ''' (if it has not closed itself) and what only lives in memory is cleared. A start with records
    ''' reports the test host's arguments as an unknown record name; notFound answers that.
    ''' </summary>
    Friend Shared Function Again(Optional notFound As Boolean = True) As Form1
        UI(Sub()
               ' m_Form1 is read rather than Form1 because reading the default-instance property
               ' would build a new window just to close it; a window that already closed itself is
               ' skipped.
               Dim f = NORMETO.My.MyProject.Forms.m_Form1
               If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Close()
               ' Setting the default instance to Nothing makes the next access, inside Main(),
               ' create a new main window as a fresh start would.
               NORMETO.My.MyProject.Forms.Form1 = Nothing
           End Sub)
        NewProcess()
        ' Callers pass False when that start shows no such message, or when they have queued their
        ' own answers for what it shows, such as the password prompt or a lock warning.
        If notFound Then AnswerMsg(Grund.OK)
        Return Main()
    End Function

    ''' <summary>What a new process starts without, kept in the program's module between starts here.</summary>
    Private Shared Sub NewProcess()
        ' These fields live in the program's module and outlast a window, so without this a
        ' password, key file or read-only state from the last start would still be in force.
        Grund.SecurePP = Nothing : Grund.DataPassPP = Nothing : Grund.DataPassUSB = Nothing
        Grund.Schreibschutz = False : Grund.SchreibschutzForm6 = False
        ' With Database_OpenRESULT back at 0, a value read after the next start comes from that
        ' start only.
        Grund.DataZugriff = "" : Grund.Database_OpenRESULT = 0 : Grund.ASet.f7_DataUSBFile = ""
    End Sub

    ''' <summary>Opens the settings dialog from the main window; act gets it filled (Form7_Load).</summary>
    Friend Shared Sub Settings(f As Form1, act As Action(Of Form7))
        ' act is posted with BeginInvoke, so it runs from the dialog's own message loop after
        ' Form7_Load has filled the controls, not before the dialog is shown.
        Answer(Of Form7)(Sub(d) d.BeginInvoke(act, d))
        ' Intern_Setting shows the dialog while this call runs, which is why the answer is queued
        ' first.
        UI(Sub() Invoke(f, "Intern_Setting"))
    End Sub

    ''' <summary>
    ''' Joins the BEZ of the records in use: index 0 is skipped and DataSumme entries are taken, so
    ''' two records named A and B give "A,B" and an empty database gives "".
    ''' </summary>
    Private Shared Function Names() As String
        Return String.Join(",", Grund.DATA.Skip(1).Take(Grund.DataSumme).Select(Function(d) d.BEZ))
    End Function

    Private Shared Sub WaitClosed(f As Form1)
        ' Polls every 100 ms for at most 15 s; on timeout it returns without failing, and the
        ' assertions that follow show what state was reached.
        Dim t = Now.AddSeconds(15)
        Do Until UI(Function() f.IsDisposed) OrElse Now > t : Threading.Thread.Sleep(100) : Loop
    End Sub

    <Fact>
    Public Sub SavedRecordsGroupsListsAndLinksComeBackAtTheNextStart()
        Dim f = WithRecords("Anna Muster", "Bernd Beispiel")
        UI(Sub()
               ' The fields are written on the UI thread, where the save also runs; GRA carries a
               ' trailing backslash while GRP holds the bare group name.
               Grund.DATA(1).GRA = "Familie\" : Grund.DATA(1).GRP = "Familie" : Grund.DATA(1).Nachname = "Muster"
               ' The arrays are 1-based like DATA: ReDim to 1 makes room for element 1, and pTANZ,
               ' and below iLNK and Combo1Anz, are set to 1 alongside.
               Grund.DATA(1).pTANZ = 1 : ReDim Grund.DATA(1).pPTelefon(1) : Grund.DATA(1).pPTelefon(1).Whois = "030 1234"
               ' The two records link to each other by name, so the assertion checks both
               ' directions after the reload.
               Grund.DATA(1).iLNK = 1 : ReDim Grund.DATA(1).ILINK(1) : Grund.DATA(1).ILINK(1).Name = "Bernd Beispiel"
               Grund.DATA(2).iLNK = 1 : ReDim Grund.DATA(2).ILINK(1) : Grund.DATA(2).ILINK(1).Name = "Anna Muster"
               Grund.Combo1Anz = 1 : ReDim Grund.Combo1(1) : Grund.Combo1(1) = "Musterstadt"
               Invoke(f, "Tree_Load")
               ' One tColor entry for the group path, with Image 5, is part of what the save has
               ' to keep.
               Grund.tCOL = 1 : ReDim Grund.tColor(1) : Grund.tColor(1).iName = "Familie\" : Grund.tColor(1).Image = 5
               Invoke(f, "Menu_Save_Click", f, EventArgs.Empty)
           End Sub)
        ' Again closes the window and clears the module fields, so every asserted value below has
        ' to come back from the saved files.
        Again()
        Dim a = Grund.DATA(1)
        Assert.Equal("Anna Muster,Bernd Beispiel", Names())
        Assert.Equal({"Familie\", "Muster", "030 1234", "Bernd Beispiel", "Anna Muster", "Musterstadt", "Familie\"},
                     {a.GRA, a.Nachname, a.pPTelefon(1).Whois, a.ILINK(1).Name, Grund.DATA(2).ILINK(1).Name, Grund.Combo1(1), Grund.tColor(1).iName})
        ' The Image number is checked on its own because the array above holds only strings.
        Assert.Equal(5, Grund.tColor(1).Image)
    End Sub

    <Fact>
    Public Sub ReloadRebuildsTheTreeAndKeepsTheSelectedRecord()
        Dim f = WithRecords("Anna Muster", "Bernd Beispiel")
        ' Only the first record moves into a group; the second, added last, is the one selected
        ' before the refresh.
        Grund.DATA(1).GRA = "Familie\" : Grund.DATA(1).GRP = "Familie"
        UI(Sub() Invoke(f, "Menu_Refresh_Click", f, EventArgs.Empty))
        ' The selection survives Menu_Refresh_Click: the record selected after WithRecords stays
        ' selected.
        Assert.Equal("Bernd Beispiel", UI(Function() f.TreeView1.SelectedNode.Text))
        ' After the rebuild the first root node has exactly two children, #Neu and Familie, so the
        ' group set above reached the tree.
        Assert.Equal("#Neu,Familie", UI(Function() String.Join(",", f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))))
    End Sub

    <Fact>
    Public Sub PasswordOpensTheDatabaseOnlyWithTheRightOne()
        Dim f = WithRecords("Anna Muster", "Bernd Beispiel")
        ' Queued before the settings dialog, for the message that follows its OK.
        AnswerMsg(Grund.OK)
        Settings(f, Sub(d)
                        d.Text70.Text = Pass : d.Text71.Text = Pass
                        Invoke(d, "But_OK_Click", d, EventArgs.Empty)
                    End Sub)
        ' After the password is set, the main window closes itself; the test waits for that before
        ' it starts again.
        WaitClosed(f)
        ' The prompt of the next start is answered with a wrong password, queued before
        ' Again(False) starts it.
        Answer(Of Form60)(Sub(d)
                              d.Textbox1.Text = "falsch123"
                              Invoke(d, "But_SET_Click", d, EventArgs.Empty)
                          End Sub)
        Again(False)
        ' Database_OpenRESULT was reset by NewProcess, so the 20 asserted here is what this
        ' refused start left, and no record was loaded.
        Assert.Equal(20, Grund.Database_OpenRESULT)
        Assert.Equal(0, Grund.DataSumme)
        ' A further start with Pass opens the database, and the notFound answer of Again() now
        ' applies because records are loaded.
        Answer(Of Form60)(Sub(d)
                              d.Textbox1.Text = Pass
                              Invoke(d, "But_SET_Click", d, EventArgs.Empty)
                          End Sub)
        Again()
        Assert.Equal("Anna Muster,Bernd Beispiel", Names())
    End Sub

    <Fact>
    Public Sub ShortPasswordRefusesThreeWrongTriesAndOpensReadOnlyWithoutOne()
        Dim f = WithRecords("Anna Muster")
        AnswerMsg(Grund.OK)
        Settings(f, Sub(d)
                        ' Three letters are taken as the password here, with CheckWriteOff ticked
                        ' as well.
                        d.Text70.Text = "abc" : d.Text71.Text = "abc" : d.CheckWriteOff.Checked = True
                        Invoke(d, "But_OK_Click", d, EventArgs.Empty)
                    End Sub)
        WaitClosed(f)
        Answer(Of Form60)(Sub(d)
                              ' All three wrong entries go into the same prompt; the start that
                              ' follows loads no record, so the third failure ends it.
                              For Each t In {"x", "y", "z"}
                                  d.Textbox1.Text = t
                                  Invoke(d, "But_SET_Click", d, EventArgs.Empty)
                              Next
                          End Sub)
        Again(False)
        Assert.Equal(0, Grund.DataSumme)
        ' The next start leaves the prompt through But_Write without any password: it loads the
        ' one record and sets Schreibschutz.
        Answer(Of Form60)(Sub(d) Invoke(d, "But_Write_Click", d, EventArgs.Empty))
        Again()
        Assert.Equal(1, Grund.DataSumme)
        Assert.True(Grund.Schreibschutz)
    End Sub

    <Fact>
    Public Sub KeyFileIsNeededBesidesThePassword()
        Dim f = WithRecords("Anna Muster")
        Dim key = Path.Combine(Home, "Schluessel.adbs")
        ' The attributes are reset first because File.Delete fails on a read-only file, so a key
        ' file left read-only by an earlier run could not be removed.
        If File.Exists(key) Then File.SetAttributes(key, FileAttributes.Normal) : File.Delete(key)
        AnswerMsg(Grund.OK)
        Settings(f, Sub(d)
                        d.Text70.Text = Pass : d.Text71.Text = Pass
                        ' The save dialog gets its answer before But_USBFile_Click opens it, so
                        ' the key file is written to key.
                        ImportExportTests.AnswerFile(d.SaveDialog, key)
                        Invoke(d, "But_USBFile_Click", d, EventArgs.Empty)
                        Invoke(d, "But_OK_Click", d, EventArgs.Empty)
                    End Sub)
        WaitClosed(f)
        Assert.True(File.Exists(key))
        Answer(Of Form60)(Sub(d)
                              d.Textbox1.Text = Pass
                              ' The open dialog answer points at the same key file, and the click
                              ' is posted so it runs from Form60's own loop after this handler
                              ' returns.
                              ImportExportTests.AnswerFile(d.OpenDialog, key)
                              d.BeginInvoke(Sub() Invoke(d, "But_USB_Click", d, EventArgs.Empty))
                          End Sub)
        Again()
        Assert.Equal(1, Grund.DataSumme)
        ' DataPassUSB being set shows that the key file was read along with the password.
        Assert.NotNull(Grund.DataPassUSB)
    End Sub

    <Fact>
    Public Sub BackupOnDemandKeepsOnlyTheNewestBackups()
        Dim f = WithRecords("Anna Muster")
        Dim bk = Grund.ASet.f7_BackupFolder
        UI(Sub() Invoke(f, "Menu_Backup_Click", f, EventArgs.Empty))
        ' WithRecords emptied the backup folder, so Single() fails unless this menu call made
        ' exactly one backup.
        Dim made = Directory.GetFiles(bk, "*" & Grund.BackupFileTyp).Single()
        For i = 1 To 3
            ' Three copies follow the same name pattern and get write times one day apart, oldest
            ' first.
            Dim old = Path.Combine(bk, "Normeto_2020010" & i & "_1200" & Grund.BackupFileTyp)
            File.Copy(made, old)
            File.SetLastWriteTime(old, New Date(2020, 1, i))
        Next
        ' With f7_BackupAnz lowered to 2 the next backup has to prune: of the first backup and the
        ' three copies, the expected result keeps only the first backup's name and the newest
        ' copy, so the two older copies go.
        Grund.ASet.f7_BackupAnz = 2
        UI(Sub() Invoke(f, "Menu_Backup_Click", f, EventArgs.Empty))
        Assert.Equal({Path.GetFileName(made), "Normeto_20200103_1200" & Grund.BackupFileTyp},
                     Directory.GetFiles(bk, "*" & Grund.BackupFileTyp).Select(Function(x) Path.GetFileName(x)).OrderByDescending(Function(x) x).ToArray())
    End Sub

    <Fact>
    Public Sub ClosingAfterChangesMakesABackup()
        Dim f = WithRecords("Anna Muster")
        Dim bk = Grund.ASet.f7_BackupFolder
        ' The folder is emptied so the one file asserted below can only come from closing.
        For Each x In Directory.GetFiles(bk, "*" & Grund.BackupFileTyp) : File.Delete(x) : Next
        ' DataSave set to True marks unsaved changes, which is what the close has to back up.
        Grund.DataSave = True
        UI(Sub() f.Close())
        Assert.Single(Directory.GetFiles(bk, "*" & Grund.BackupFileTyp))
    End Sub

    <Fact>
    Public Sub RestoreFromTheMenuBringsBackTheBackedUpRecords()
        Dim f = WithRecords("Anna Muster")
        UI(Sub() Invoke(f, "Menu_Save_Click", f, EventArgs.Empty))
        ' The save made one backup; it is copied under Home so it keeps the one-record state while
        ' later saves use the backup folder.
        Dim bk = Directory.GetFiles(Grund.ASet.f7_BackupFolder, "*" & Grund.BackupFileTyp).Single()
        Dim kept = Path.Combine(Home, "gesichert" & Grund.BackupFileTyp)
        File.Copy(bk, kept, True)
        ' A third record is added and saved after the backup, so the restore has something to
        ' undo.
        Answer(Of Form2)(Sub(d)
                             Do Until CBool(Field(d, "isStartFull")) : Application.DoEvents() : Loop
                             d.FileText.Text = "Carla Neu"
                             Invoke(d, "But_SET_Click", d, EventArgs.Empty)
                         End Sub)
        UI(Sub() Invoke(f, "Intern_New"))
        UI(Sub() Invoke(f, "Menu_Save_Click", f, EventArgs.Empty))
        ' The open dialog, Form76 and both message boxes are answered before the menu call, which
        ' shows them while it runs.
        ImportExportTests.AnswerFile(f.OpenDialog, kept)
        Answer(Of Form76)(Sub(d) Invoke(d, "But_OK_Click", d, EventArgs.Empty))
        AnswerMsg(Grund.JA)
        AnswerMsg(Grund.OK)
        UI(Sub() Invoke(f, "Menu_Restore_Click", f, EventArgs.Empty))
        Dim seen As New List(Of String)
        ' These answers are queued after Menu_Restore_Click returns, for the messages that come
        ' later; seen takes the text of the second, which must report the restore.
        AnswerMsg(Grund.OK)
        AnswerMsg(Grund.OK, seen)
        Again(False)
        ' Only the record from the backup is left; the one added later is gone.
        Assert.Equal("Anna Muster", Names())
        Assert.Contains("wurde wiederhergestellt", seen.Single())
    End Sub

    <Fact>
    Public Sub DetailsListTheDatabaseAndRepairDropsMissingFolderAndStrayFile()
        Dim f = WithRecords("Anna Muster")
        UI(Sub() Invoke(f, "Menu_Save_Click", f, EventArgs.Empty))
        ' A folder reference to a path that does not exist and a file the database does not own
        ' give the check two findings.
        Grund.DATA(1).DatOrdner = Path.Combine(Home, "gibtsnicht")
        ' DataFolder ends with a path separator, which the plain concatenation relies on.
        File.WriteAllText(Grund.DataFolder & "fremd.txt", "x")
        Dim found As String = Nothing, after As String = Nothing
        Answer(Of Form21)(Sub(d)
                              ' The list is read when the dialog opens, before any repair; its
                              ' items are the heading and one line per finding.
                              found = String.Join("|", d.ListSetInfo.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                              ' Queued for the confirmation that But_OK_Click asks for before it
                              ' repairs.
                              AnswerMsg(Grund.JA)
                              ' Posted so the repair runs from the dialog's own loop; the label is
                              ' read right after it and the dialog closed, which lets
                              ' Menu_DetailsDB_Click return.
                              d.BeginInvoke(Sub()
                                                Invoke(d, "But_OK_Click", d, EventArgs.Empty)
                                                after = d.LabDetails_No.Text
                                                d.Close()
                                            End Sub)
                          End Sub)
        UI(Sub() Invoke(f, "Menu_DetailsDB_Click", f, EventArgs.Empty))
        Assert.Equal("Überprüfung:|Ordnerverweis fehlt >>>|Datei löschen >>>", found)
        Assert.Equal("Die Überprüfung der Datenbank war erfolgreich.", after)
        ' The repair emptied the missing folder reference and deleted the stray file.
        Assert.Equal("", Grund.DATA(1).DatOrdner)
        Assert.False(File.Exists(Grund.DataFolder & "fremd.txt"))
    End Sub

    <Fact>
    Public Sub DetailsOfARecordShowItsFields()
        Dim f = WithRecords("Anna Muster")
        Grund.DATA(1).Wohnort = "Musterstadt"
        Dim rows As String = Nothing
        Answer(Of Form21)(Sub(d)
                              ' Each row is its label text followed by the first subitem without a
                              ' separator, so a field reads as "Wohnort:" plus its value.
                              rows = String.Join("|", d.ListSet.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & If(i.SubItems.Count > 1, i.SubItems(1).Text, "")))
                              d.Close()
                          End Sub)
        ' Intern_Details_File opens Form21 for the selected record, here the only one.
        UI(Sub() Invoke(f, "Intern_Details_File"))
        Assert.Contains("Name:Anna Muster", rows)
        Assert.Contains("Wohnort:Musterstadt", rows)
    End Sub

    <Fact>
    Public Sub NewDatabaseFolderIsUsedFromTheNextStart()
        Dim f = WithRecords("Anna Muster")
        Dim other = Path.Combine(Home, "AndereDB")
        ' A leftover folder is removed so the folder is empty when picked.
        If Directory.Exists(other) Then Directory.Delete(other, True)
        Directory.CreateDirectory(other)
        ' The folder dialog is answered before But_Daten_Click opens it; both clicks are posted so
        ' they run after the dialog is shown.
        Answer(Of Form71)(Sub(d)
                              ImportExportTests.AnswerFile(d.FolderDialog, other)
                              d.BeginInvoke(Sub()
                                                Invoke(d, "But_Daten_Click", d, EventArgs.Empty)
                                                Invoke(d, "But_OK_Click", d, EventArgs.Empty)
                                            End Sub)
                          End Sub)
        AnswerMsg(Grund.OK)
        UI(Sub() Invoke(f, "Menu_EditDatabaseFolder_Click", f, EventArgs.Empty))
        ' The new folder holds no database, so the next start shows Form11 again; ESC there leaves
        ' it empty, which the assertion on DataSumme expects.
        Answer(Of Form11)(Sub(d) Invoke(d, "But_ESC_Click", d, EventArgs.Empty))
        Again(False)
        ' The folder is read before the directory is removed, and removal comes before the asserts
        ' so it happens even when one fails.
        Dim used = Grund.DataFolder
        Directory.Delete(other, True)
        ' DataFolder is kept with a trailing backslash.
        Assert.Equal(other & "\", used)
        Assert.Equal(0, Grund.DataSumme)
    End Sub

    <Fact>
    Public Sub BackupFolderIsRefusedAsDatabaseFolder()
        Dim f = WithRecords("Anna Muster")
        Dim bkp = Path.Combine(Home, "Normeto6 - Backup")
        ' The backup folder must exist for the folder dialog to return it.
        Directory.CreateDirectory(bkp)
        Dim seen As New List(Of String)
        Dim kept As String = Nothing
        Answer(Of Form71)(Sub(d)
                              ImportExportTests.AnswerFile(d.FolderDialog, bkp)
                              d.BeginInvoke(Sub()
                                                Invoke(d, "But_Daten_Click", d, EventArgs.Empty)
                                                ' TextDaten is read after the refused pick, then the
                                                ' dialog is closed without OK.
                                                kept = d.TextDaten.Text
                                                d.Close()
                                            End Sub)
                          End Sub)
        AnswerMsg(Grund.OK, seen)
        UI(Sub() Invoke(f, "Menu_EditDatabaseFolder_Click", f, EventArgs.Empty))
        Assert.Contains(seen, Function(m) m.Contains("im Backup-Ordner"))
        ' After the refusal the text box still shows the current database folder.
        Assert.Equal(Grund.DataFolder, kept)
    End Sub

    <Fact>
    Public Sub OpenAnotherDatabaseSavesAndHandsOverToItsLauncher()
        Dim f = WithRecords("Anna Muster")
        ' The second install is a folder with adb holding a copy of this database and an empty
        ' adrlon.exe; the path uses forward slashes and ends in one, matching the Form14Exe value
        ' compared below.
        Dim other = Path.Combine(Home, "Zweite") & "/"
        Directory.CreateDirectory(other & "adb")
        File.WriteAllText(other & "adrlon.exe", "")
        File.Copy(Grund.DataFolder & Grund.DataFile, other & "adb/" & Grund.DataFile, True)
        ' App names the second install's folder, and AppDB is its database folder passed through
        ' f.TextHide with the sixteen characters of zDataRegistry that start at index 4.
        Dim key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Grund.RegistryKey_NORMETO & "dbopen\{zweite}\")
        key.SetValue("App", other) : key.SetValue("Name", "Zweite") : key.SetValue("Date", "15.12.2026 10:00")
        key.SetValue("AppDB", f.TextHide(other & "adb/", CStr(Field(f, "zDataRegistry")).Substring(4, 16)))
        key.Close()
        Dim listed As String = Nothing
        ' The first listed entry is selected and confirmed; its text is kept for the check below.
        Answer(Of Form14)(Sub(d)
                              listed = d.ListView1.Items(0).Text
                              d.ListView1.Items(0).Selected = True
                              Invoke(d, "But_OK_Click", d, EventArgs.Empty)
                          End Sub)
        UI(Sub()
               ' Registry_ListDatabases_DB runs first, then Menu_Open_Click shows Form14 while it
               ' runs.
               Invoke(f, "Registry_ListDatabases_DB")
               Invoke(f, "Menu_Open_Click", f, EventArgs.Empty)
           End Sub)
        Assert.StartsWith("Zweite", listed)
        ' Form14Exe holds the chosen install's folder, and the main window is disposed after
        ' handing over.
        Assert.Equal(other, Grund.Form14Exe)
        Assert.True(UI(Function() f.IsDisposed))
    End Sub

    <Fact>
    Public Sub EnterInTheDatabaseListOpensTheChosenDatabase()
        Dim f = WithRecords("Anna Muster")
        Dim other = Path.Combine(Home, "Zweite") & "/"
        Directory.CreateDirectory(other & "adb")
        File.WriteAllText(other & "adrlon.exe", "")
        File.Copy(Grund.DataFolder & Grund.DataFile, other & "adb/" & Grund.DataFile, True)
        Dim key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Grund.RegistryKey_NORMETO & "dbopen\{zweite}\")
        key.SetValue("App", other) : key.SetValue("Name", "Zweite") : key.SetValue("Date", "15.12.2026 10:00")
        key.SetValue("AppDB", f.TextHide(other & "adb/", CStr(Field(f, "zDataRegistry")).Substring(4, 16)))
        key.Close()
        Answer(Of Form14)(Sub(d)
                              d.ListView1.Items(0).Selected = True
                              ' Char 13, Enter, pressed in the list takes the selected entry as OK
                              ' would.
                              Invoke(d, "ListView1_KeyPress", d.ListView1, New KeyPressEventArgs(ChrW(13)))
                          End Sub)
        UI(Sub()
               Invoke(f, "Registry_ListDatabases_DB")
               Invoke(f, "Menu_Open_Click", f, EventArgs.Empty)
           End Sub)
        Assert.Equal(other, Grund.Form14Exe)
    End Sub

    <Fact>
    Public Sub PortableCopyTakesDatabaseCalendarAndSettings()
        Dim f = WithRecords("Anna Muster")
        UI(Sub() Invoke(f, "Menu_Save_Click", f, EventArgs.Empty))
        ' A calendar file beside the database, whose text must arrive unchanged in the copy.
        File.WriteAllText(Grund.DataFolder & Grund.CalFile, "Kalender")
        Dim copy = Path.Combine(Home, "Portabel")
        If Directory.Exists(copy) Then Directory.Delete(copy, True)
        Directory.CreateDirectory(copy)
        ' The folder dialog answer and the message answer are queued before Menu_Portable_Click
        ' shows them.
        ImportExportTests.AnswerFile(f.FolderDialog, copy)
        AnswerMsg(Grund.OK)
        UI(Sub() Invoke(f, "Menu_Portable_Click", f, EventArgs.Empty))
        Assert.Equal("Kalender", File.ReadAllText(Path.Combine(copy, Grund.CalFile)))
        Assert.True(File.Exists(Path.Combine(copy, "adb", Grund.DataFile)))
        Assert.True(File.Exists(Path.Combine(copy, "normeto.pdf")))
        ' The build's files beside normeto.exe that it needs to start (dllmap, binding redirects).
        For Each n In {"normeto.exe.config", "adrlre.exe.config", "System.Resources.Extensions.dll", "System.Memory.dll", "libwinapi.so"}
            Assert.True(File.Exists(Path.Combine(copy, n)), n)
        Next
        f = Again()
        ' The backup folder is cleared so the value asserted below can only come from reading the
        ' copy's settings file.
        Grund.ASet.f7_BackupFolder = ""
        ' Setting_OpenAsByte reads the settings file of the copy and returns True; the backup
        ' folder it sets is the bkp folder inside the copy.
        Assert.True(UI(Function() CBool(Invoke(f, "Setting_OpenAsByte", Path.Combine(copy, Grund.SettingsFile), False))))
        Assert.Equal(copy & "\bkp\", Grund.ASet.f7_BackupFolder)
    End Sub

    <Fact>
    Public Sub DataAndBackupFoldersAreShown()
        Dim f = WithRecords("Anna Muster")
        Dim log = Path.Combine(Path.GetTempPath(), "shell.log")
        If File.Exists(log) Then File.Delete(log)
        ' The commands in stubs/shell are put first on PATH, with ":" as separator and only once
        ' per process; the test reads back what they were called with from shell.log in the temp
        ' folder.
        Dim shell = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/shell"))
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(shell) Then Environment.SetEnvironmentVariable("PATH", shell & ":" & Environment.GetEnvironmentVariable("PATH"))
        UI(Sub()
               Invoke(f, "Menu_Data_Click", f, EventArgs.Empty)
               Invoke(f, "Menu_Back_Click", f, EventArgs.Empty)
           End Sub)
        Dim t = Now.AddSeconds(5)
        ' Waits up to 5 s for two log lines, one per menu entry.
        Do Until (File.Exists(log) AndAlso File.ReadAllLines(log).Length = 2) OrElse Now > t : Threading.Thread.Sleep(100) : Loop
        ' Backslashes become slashes on both sides, so the log and the Grund paths compare alike.
        Dim lines = File.ReadAllLines(log).Select(Function(l) l.Replace("\", "/")).ToArray()
        Assert.Contains(lines, Function(l) l.EndsWith(Grund.DataFolder.Replace("\", "/")))
        Assert.Contains(lines, Function(l) l.EndsWith(Grund.ASet.f7_BackupFolder.Replace("\", "/")))
    End Sub

    <Fact>
    Public Sub FirstStartCanChooseTheSampleDatabase()
        Fresh()
        ' But_Choice_Click is called with But_Sample as sender, which picks the sample branch.
        Answer(Of Form11)(Sub(d) Invoke(d, "But_Choice_Click", d.But_Sample, EventArgs.Empty))
        AnswerMsg(Grund.OK)
        ' The main window closes itself after the sample is set up.
        WaitClosed(Main())
        Again()
        ' The sample brings 4 records and also sets f7_BackupAnz to 8.
        Assert.Equal(4, Grund.DataSumme)
        Assert.Equal(8, Grund.ASet.f7_BackupAnz)
    End Sub

    <Fact>
    Public Sub FirstStartCanRestoreABackup()
        Dim f = WithRecords("Anna Muster")
        UI(Sub() Invoke(f, "Menu_Save_Click", f, EventArgs.Empty))
        ' The backup is copied under Home before Fresh resets the program for a first start.
        Dim kept = Path.Combine(Home, "erststart" & Grund.BackupFileTyp)
        File.Copy(Directory.GetFiles(Grund.ASet.f7_BackupFolder, "*" & Grund.BackupFileTyp).Single(), kept, True)
        Fresh()
        Answer(Of Form11)(Sub(d)
                              ' The restore branch uses the OpenDialog of the default main window,
                              ' so that dialog gets the answer.
                              ImportExportTests.AnswerFile(NORMETO.My.MyProject.Forms.Form1.OpenDialog, kept)
                              Invoke(d, "But_Choice_Click", d.But_Restore, EventArgs.Empty)
                          End Sub)
        ' The three message answers are queued for the restore's messages, in order.
        AnswerMsg(Grund.JA)
        AnswerMsg(Grund.OK)
        AnswerMsg(Grund.OK)
        WaitClosed(Main())
        Again()
        Assert.Equal("Anna Muster", Names())
    End Sub

    <Fact>
    Public Sub RecordNameOnTheCommandLineIsSelected()
        Dim f = WithRecords("Anna Muster", "Bernd Beispiel")
        ' Quotes round the name, as on a command line; OpenNextInstanz selects the record they
        ' name.
        Grund.UserCommand = """Anna Muster"""
        UI(Sub() f.OpenNextInstanz())
        Assert.Equal("Anna Muster", Grund.DATA(Grund.DataIndex).BEZ)
        Assert.Equal("Anna Muster", UI(Function() f.TreeView1.SelectedNode.Text))
    End Sub

    <Fact>
    Public Sub DatabaseFileOnTheCommandLineIsOpenedAtTheNextStart()
        Dim f = WithRecords("Anna Muster")
        Dim other = Path.Combine(Home, "DritteDB")
        Directory.CreateDirectory(other)
        UI(Sub() Invoke(f, "Menu_Save_Click", f, EventArgs.Empty))
        File.Copy(Grund.DataFolder & Grund.DataFile, Path.Combine(other, Grund.DataFile), True)
        ' With a database file as UserCommand, OpenNextInstanz closes the window, and the next
        ' start uses that file's folder.
        Grund.UserCommand = Path.Combine(other, Grund.DataFile)
        UI(Sub() f.OpenNextInstanz())
        WaitClosed(f)
        Again()
        Dim used = Grund.DataFolder
        Directory.Delete(other, True)
        Assert.Equal(other & "\", used)
        Assert.Equal("Anna Muster", Names())
    End Sub

    <Fact>
    Public Sub DatabaseFileGivenAtTheStartIsTheOneOpened()
        ' No records are needed; the window only serves to run DatabaseSet_DataFolder.
        Dim f = WithRecords()
        Dim other = Path.Combine(Home, "VierteDB")
        Directory.CreateDirectory(other)
        ' The sample database from the program's resources is written as the file named on the
        ' command line.
        File.WriteAllBytes(Path.Combine(other, Grund.DataFile), NORMETO.My.Resources.MusterDB)
        Grund.UserCommand = Path.Combine(other, Grund.DataFile)
        UI(Sub() Invoke(f, "DatabaseSet_DataFolder"))
        Dim opened = Grund.DataFolder & Grund.DataFile
        ' Fresh and the removal run before the assertion, so nothing stays behind if it fails.
        Fresh()
        Directory.Delete(other, True)
        Assert.Equal(other & "\" & "normeto.adbx", opened)
    End Sub

    <Fact>
    Public Sub DatabaseLockedByAnotherUserOpensReadOnlyUntilItIsFreed()
        Dim f = WithRecords("Anna Muster")
        UI(Sub() f.Close())
        ' The lock file sits beside the database; each of the three strings is written as its
        ' Integer length followed by its text.
        Dim lockFile = Grund.DataFolder & Grund.NetWorkFile
        Dim n = FreeFile()
        FileOpen(n, lockFile, OpenMode.Binary, OpenAccess.Write)
        For Each t In {"PC-7\Erika", "Erika", "15.12.2026 08:00:00"}
            FilePut(n, t.Length) : FilePut(n, t, , False)
        Next
        FileClose(n)
        Dim seen As New List(Of String)
        ' At the next start the first message gets OK and the second JA, whose text is collected;
        ' seen(0) must quote the name from the lock file.
        AnswerMsg(Grund.OK)
        AnswerMsg(Grund.JA, seen)
        f = Again(False)
        Assert.True(Grund.Schreibschutz)
        Assert.Contains("""Erika""", seen(0))
        ' JA is queued for the message that follows once the lock file is gone; after it the
        ' window closes and seen(1) must report the database as freed.
        AnswerMsg(Grund.JA, seen)
        File.Delete(lockFile)
        WaitClosed(f)
        Assert.Contains("freigegeben", seen(1))
        Again()
        ' With no lock file left, the next start is not read-only.
        Assert.False(Grund.Schreibschutz)
    End Sub
End Class
