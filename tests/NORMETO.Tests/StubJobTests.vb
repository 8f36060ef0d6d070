Imports NORMETO
Imports NORMETO.Grund

' Jobs that end in the Windows-only calls answered by stubs/ (shortcut, file copy, shell).
Public Class StubJobTests
    ''' <summary>
    ''' The shared constructor runs once, before the class is first used, so PATH is changed before
    ''' any test starts the program.
    ''' </summary>
    Shared Sub New()
        ' The shell stand-in (stubs/shell) takes what the program hands to xdg-open.
        Dim shell = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/shell"))
        ' The folder is put at the front with the colon separator, so a lookup of xdg-open finds
        ' it ahead of any system copy.
        Environment.SetEnvironmentVariable("PATH", shell & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>Fresh program with one record named name, made through Intern_New and Form2.</summary>
    Private Shared Function WithRecord(name As String) As Form1
        Fresh()
        Answer(Of Form11)(Sub(d) d.Close())
        Dim m = Main()
        Answer(Of Form2)(Sub(d)
                             ' Events are pumped until the form reports isStartFull, so the name
                             ' is typed only into a fully loaded form.
                             Do Until CBool(Field(d, "isStartFull"))
                                 Application.DoEvents()
                             Loop
                             d.Text02.Text = name
                             d.But_SET.PerformClick()
                         End Sub)
        ' Intern_New opens Form2, which is why the answer for Form2 is registered before this
        ' call.
        UI(Sub() Invoke(m, "Intern_New"))
        Return m
    End Function

    <Fact>
    Public Sub DesktopLinkToARecordStartsTheLauncherWithTheRecord()
        Dim m = WithRecord("Max Muster")
        ' The link is written into Home's Desktop folder, so that folder must exist first.
        Directory.CreateDirectory(Path.Combine(Home, "Desktop"))
        AnswerMsg(OK)
        UI(Sub() Invoke(m, "BMenu_LNK_Click", Nothing, EventArgs.Empty))
        Dim link = File.ReadAllLines(Path.Combine(Home, "Desktop", "Max Muster.lnk"))
        ' The link must start adrlon.exe from the program folder and pass the record name as the
        ' argument.
        Assert.Contains("Target=""" & ExeFolder & "adrlon.exe""", link)
        Assert.Contains("Arguments=""Max Muster""", link)
    End Sub

    <Fact>
    Public Sub FilesDroppedOnARecordAreCopiedIntoItsFolder()
        Dim m = WithRecord("Muster")
        Dim src = Path.Combine(Home, "Quelle"), dst = Path.Combine(Home, "Ordner Muster")
        ' The target is deleted and made again, so only the dropped files can be in it.
        If Directory.Exists(dst) Then Directory.Delete(dst, True)
        Directory.CreateDirectory(src) : Directory.CreateDirectory(dst)
        File.WriteAllText(Path.Combine(src, "Brief 1.txt"), "eins")
        ' One name has a space and one has non-ASCII letters, so both kinds of name must be copied
        ' unchanged.
        File.WriteAllText(Path.Combine(src, "Größe.txt"), "zwei")
        ' The stored folder ends with a backslash, and in the logged command it shows up as a
        ' trailing slash.
        DATA(DataIndex).DatOrdner = dst & "\"
        Dim log = Path.Combine(Path.GetTempPath(), "shell.log")
        ' The old log is deleted, so the wait below sees only this run's launch.
        File.Delete(log)
        AnswerMsg(JA)
        Dim drop As New DataObject(DataFormats.FileDrop, {Path.Combine(src, "Brief 1.txt"), Path.Combine(src, "Größe.txt")})
        UI(Sub() Invoke(m, "ListFile_DragDrop", m.ListFile, New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Assert.Equal("eins", File.ReadAllText(Path.Combine(dst, "Brief 1.txt")))
        Assert.Equal("zwei", File.ReadAllText(Path.Combine(dst, "Größe.txt")))
        ' SpinUntil gives up after five seconds, and ReadAllLines then fails if the log is still
        ' missing.
        Threading.SpinWait.SpinUntil(Function() File.Exists(log), 5000)
        ' Single requires exactly one logged launch, which must be xdg-open with the record's
        ' folder.
        Assert.EndsWith("xdg-open " & dst & "/", File.ReadAllLines(log).Single())
    End Sub
End Class
