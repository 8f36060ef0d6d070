Imports NORMETO

''' <summary>
''' Restoring a backup: by ADRLRE's own restore code, and by NORMETO's restore dialog with each
''' choice of Form76. ADRLRE's restore ends the first process named "normeto" on the machine.
''' </summary>
Public Class AdrlreTests

    ''' <summary>NORMETO on fresh folders, with no backups left from other tests.</summary>
    Private Shared Function Start() As Form1
        Dim bkp = Path.Combine(Home, "Normeto6 - Backup")
        If Directory.Exists(bkp) Then Directory.Delete(bkp, True)
        Return Rec.Start()
    End Function

    ''' <summary>Makes a backup (Menu_Backup) and returns its file, renamed older so later backups do not replace it.</summary>
    Private Shared Function Backup(f As Form1) As String
        UI(Sub() f.Menu_Backup.PerformClick())
        Dim made = Directory.GetFiles(Grund.ASet.f7_BackupFolder, "*" & Grund.BackupFileTyp).Single()
        Dim older = Path.Combine(Path.GetDirectoryName(made), "Normeto_20000101_0000" & Grund.BackupFileTyp)
        File.Move(made, older)
        File.SetLastWriteTime(older, New Date(2000, 1, 1))
        Return older
    End Function

    ''' <summary>The message the next message box of type T shows; it is answered with value.</summary>
    Private Shared Function NextMsg(Of T As Form)(value As Integer) As Func(Of String)
        Dim info As String = Nothing
        Answer(Of T)(Sub(d)
                         info = Grund.MSG.Info
                         Grund.MSG.Answer = value
                         d.Close()
                     End Sub)
        Return Function() info
    End Function

    ''' <summary>ADRLRE's window as it loads, reading the backups of the database whose program folder is prog.</summary>
    Private Shared Function ReadFrom(prog As String) As ADRLRE.FormRE
        Return UI(Function()
                      Dim re As New ADRLRE.FormRE()
                      Invoke(re, "FormRE_Load", Nothing, EventArgs.Empty)
                      SetField(re, "ExeFolder", prog)
                      Invoke(re, "FormRE_Read")
                      Return re
                  End Function)
    End Function

    ''' <summary>Restores the listed backup of that name, answering Form76 with OK and the question with Ja; returns the closing message.</summary>
    Private Shared Function Restore(re As ADRLRE.FormRE, name As String) As String
        Answer(Of ADRLRE.Form76)(Sub(d) d.But_OK.PerformClick())
        NextMsg(Of ADRLRE.Form92)(Grund.JA)
        Dim done = NextMsg(Of ADRLRE.Form92)(Grund.OK)
        UI(Sub()
               SetField(re, "BKPindex", re.ListBkpV.Items.Cast(Of ListViewItem).First(Function(i) i.Text = name).Index + 1)
               Invoke(re, "Restore_Start")
           End Sub)
        Return done()
    End Function

    <Fact>
    Public Sub AdrlreRestoresTheOlderBackupAndNormetoReportsIt()
        Dim f = Start()
        NewRec(f, "Vorher")
        Backup(f)
        NewRec(f, "Nachher")
        ' A program folder holding a stand-in normeto.exe: ADRLRE starts it after the restore.
        Dim prog = Path.Combine(Home, "Programm") & "\"
        Directory.CreateDirectory(prog)
        File.WriteAllText(prog & "normeto.exe", "")
        Grund.ExeFolder = prog
        UI(Sub() f.Close())
        File.WriteAllText(Grund.ASet.f7_BackupFolder & "fremd" & Grund.BackupFileTyp, "kein Backup")

        Dim re = ReadFrom(prog)
        Assert.Equal(2, UI(Function() re.ListBkpV.Items.Count))
        Assert.Equal("Normeto_20000101_0000", UI(Function() re.ListBkpV.Items(1).Text))

        Assert.Contains("erfolgreich", Restore(re, "Normeto_20000101_0000"))

        ' The marker ADRLRE leaves is the one NORMETO reads, and uses up, on its next start.
        Assert.Contains("Normeto_20000101_0000", CStr(UI(Function() Invoke(f, "Database_Restore_OpenBkpfile"))))
        NORMETO.My.MyProject.Forms.Form1 = Nothing
        Main()
        Assert.False(File.Exists(Grund.ASet.f7_BackupFolder & "info.xbkp"))
        Assert.Equal(1, Grund.DataSumme)
        Assert.Equal("Vorher", Grund.DATA(1).BEZ)
    End Sub

    <Fact>
    Public Sub AdrlreStartsTheBuiltProgramAfterTheRestore()
        Dim f = Start()
        NewRec(f, "Vorher")
        Backup(f)
        UI(Sub() f.Close())
        Dim since = Now
        ' The program folder of the test run: the built normeto.exe with its .config and DLLs.
        Assert.Contains("erfolgreich", Restore(ReadFrom(Grund.ExeFolder), "Normeto_20000101_0000"))
        Dim started As Process = Nothing
        Do Until started IsNot Nothing OrElse Now > since.AddSeconds(30)
            Threading.Thread.Sleep(200)
            ' Under Mono every program's process is named "mono-sgen": it is found by its command line.
            started = Process.GetProcesses().FirstOrDefault(Function(p)
                                                                Try
                                                                    Return p.StartTime >= since.AddSeconds(-1) AndAlso
                                                                        File.ReadAllText("/proc/" & p.Id & "/cmdline").Replace("\", "/").Contains((Grund.ExeFolder & "normeto.exe").Replace("\", "/"))
                                                                Catch
                                                                    Return False
                                                                End Try
                                                            End Function)
        Loop
        Assert.NotNull(started)
        ' Without its .config the program ends in Form1's constructor; it still runs some seconds on.
        ' The harness ends it by its id at the next test.
        Assert.False(started.WaitForExit(10000))
    End Sub

    <Fact>
    Public Sub AdrlreLeavesTheDatabaseAloneWhenTheBackupDoesNotDecrypt()
        Dim f = Start()
        NewRec(f, "Bleibt")
        Dim bkp = Backup(f)
        ' The backup header stays, the encrypted body is not the built-in key's.
        Dim bytes = File.ReadAllBytes(bkp)
        Array.Clear(bytes, Form1.HeaderBackup.Length, bytes.Length - Form1.HeaderBackup.Length)
        File.WriteAllBytes(bkp, bytes)
        UI(Sub() f.Close())
        Dim db = File.ReadAllBytes(Grund.DataFolder & Grund.DataFile)

        Dim re = ReadFrom(Grund.ExeFolder)
        Assert.Contains("konnte nicht wiederhergestellt werden", Restore(re, "Normeto_20000101_0000"))
        Assert.Equal(db, File.ReadAllBytes(Grund.DataFolder & Grund.DataFile))
    End Sub

    ''' <summary>Cuts the backup's content short inside the database's block and encrypts it again, as a backup cut off while written.</summary>
    Private Shared Sub CutShort(f As Form1, bkp As String)
        Dim plain = bkp & ".plain"
        UI(Sub() Invoke(f, "Database_Crypt", 40, Form1.DefaultAESPass, False, bkp, plain))
        File.WriteAllBytes(plain, File.ReadAllBytes(plain).Take(400).ToArray())
        File.Delete(bkp)
        UI(Sub() Invoke(f, "Database_Crypt", 40, Form1.DefaultAESPass, True, plain, bkp))
        File.Delete(plain)
    End Sub

    <Fact>
    Public Sub AdrlreLeavesTheDatabaseAloneWhenTheBackupIsCutShort()
        Dim f = Start()
        NewRec(f, "Bleibt")
        CutShort(f, Backup(f))
        UI(Sub() f.Close())
        Dim db = File.ReadAllBytes(Grund.DataFolder & Grund.DataFile)

        Assert.Contains("fehlgeschlagen", Restore(ReadFrom(Grund.ExeFolder), "Normeto_20000101_0000"))
        Assert.Equal(db, File.ReadAllBytes(Grund.DataFolder & Grund.DataFile))
    End Sub

    ''' <summary>
    ''' NORMETO with one record, its settings and calendar files marked "vorher" in a backup and
    ''' "nachher" since; then the restore dialog with the backup picked and Form76 answered by choose.
    ''' </summary>
    Private Shared Function RestoreWith(choose As Action(Of Form76), Optional keyName As String = "", Optional cut As Boolean = False) As Form1
        Dim f = Start()
        If keyName <> "" Then Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Grund.RegistryKey_NORMETO).SetValue("DonateKey", keyName)
        NewRec(f, "Vorher")
        Dim cal = Grund.DataFolder & Grund.CalFile
        File.WriteAllText(Grund.SettingsFolder & Grund.SettingsFile, "vorher")
        File.WriteAllText(cal, "vorher")
        Dim bkp = Backup(f)
        If cut Then CutShort(f, bkp)
        File.WriteAllText(cal, "nachher")

        Answer(Of Form76)(choose)
        NextMsg(Of Form92)(Grund.JA)
        NextMsg(Of Form92)(Grund.OK)
        ImportExportTests.AnswerFile(f.OpenDialog, bkp.Replace("\", "/"))
        UI(Sub() Invoke(f, "Database_RestoreDialog", False, True))
        Return f
    End Function

    Private Shared Function Text(file As String) As String
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    <Fact>
    Public Sub Form76CancelRestoresNothing()
        Dim f = RestoreWith(Sub(d) d.But_ESC.PerformClick())
        Assert.False(Grund.Form76OK)
        Assert.True(UI(Function() f.Visible))
        Assert.Equal("nachher", Text(Grund.DataFolder & Grund.CalFile))
    End Sub

    <Fact>
    Public Sub RestoreOfABackupCutShortKeepsTheProgramOpen()
        Dim f = RestoreWith(Sub(d) d.But_OK.PerformClick(), cut:=True)
        Assert.True(UI(Function() f.Visible))
    End Sub

    <Fact>
    Public Sub Form76SettingsRestoresSettingsNotCalendar()
        RestoreWith(Sub(d)
                        d.ChkCal.Checked = False
                        d.ChkKey.Checked = False
                        d.But_OK.PerformClick()
                    End Sub)
        Assert.Equal("vorher", Text(Grund.SettingsFolder & Grund.SettingsFile))
        Assert.Equal("nachher", Text(Grund.DataFolder & Grund.CalFile))
    End Sub

    <Fact>
    Public Sub Form76CalendarRestoresCalendarNotSettings()
        RestoreWith(Sub(d)
                        d.ChkSET.Checked = False
                        d.ChkKey.Checked = False
                        d.But_OK.PerformClick()
                    End Sub)
        Assert.Equal("vorher", Text(Grund.DataFolder & Grund.CalFile))
        Assert.NotEqual("vorher", Text(Grund.SettingsFolder & Grund.SettingsFile))
    End Sub

    <Fact>
    Public Sub Form76KeyHandsTheBackupsKeyNameToTheRestore()
        ' A stored name that is no valid key: the restore takes it over only as far as the key
        ' check, which lets it go (no key is made).
        RestoreWith(Sub(d)
                        d.ChkSET.Checked = False
                        d.ChkCal.Checked = False
                        d.But_OK.PerformClick()
                    End Sub, "kein Schluessel")
        Assert.True(Grund.Form76Key)
        Assert.Equal("kein Schluessel", Grund.Form76KeyName)
    End Sub
End Class
