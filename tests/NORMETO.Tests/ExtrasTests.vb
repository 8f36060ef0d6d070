Imports NORMETO
Imports NORMETO.Grund

''' <summary>
''' The web stand-in stubs/web/server.py, started once per run: the program's downloads go to it as
''' their proxy (its certificate is the only one taken), and it serves sites from Root/HOST.
''' </summary>
Friend Module Web
    ''' <summary>
    ''' Root holds one folder per host with the files served.
    ''' </summary>
    Friend ReadOnly Root As String = Path.Combine(Home, "web")
    Friend ReadOnly UpdateHost As String = New Uri(Url_Version25).Host
    ''' <summary>
    ''' Started once and kept for the whole test run.
    ''' </summary>
    Private Server As Process

    ''' <summary>Port of the started stand-in; the program's proxy is set to it.</summary>
    Friend Function Port() As Integer
        If Server Is Nothing Then
            For Each h In {UpdateHost, "www.updates.example", "127.0.0.1"}
                ' The download folder of each host is created before the server starts.
                Directory.CreateDirectory(Path.Combine(Root, h, "download"))
            Next
            Dim py = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/web/server.py"))
            ' python3 runs the script with Root as its argument, each path wrapped in ANF; stdout
            ' and stdin are redirected.
            Server = Process.Start(New ProcessStartInfo("python3", ANF & py & ANF & " " & ANF & Root & ANF) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True})
            ' ReadLine waits for the script's first output line, its port, which is kept as text
            ' in StartInfo.Arguments; cert.pem is read only after that line arrives.
            Server.StartInfo.Arguments = Server.StandardOutput.ReadLine()
            Dim cert As New Security.Cryptography.X509Certificates.X509Certificate2(Path.Combine(Root, "cert.pem"))
            ' The callback is process-wide: a server certificate passes only when its hash equals
            ' that of cert.pem.
            Net.ServicePointManager.ServerCertificateValidationCallback = Function(s, c, ch, er) c.GetCertHashString() = cert.GetCertHashString()
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", CInt(Server.StartInfo.Arguments))
        End If
        Return CInt(Server.StartInfo.Arguments)
    End Function

    ''' <summary>Writes a file of the site host at path; the stand-in serves it from then on.</summary>
    Friend Sub Serve(host As String, urlPath As String, content As String)
        Port()
        ' The leading slash is trimmed because Path.Combine would otherwise take "/download/..."
        ' as rooted and drop Root and host.
        File.WriteAllText(Path.Combine(Root, host, urlPath.TrimStart("/"c)), content)
    End Sub

    ''' <summary>Requests the stand-in answered so far ("HOST PATH STATUS").</summary>
    Friend Function Requests() As String
        ' Before any request the log is missing and "" is returned.
        Dim log = Path.Combine(Root, "requests.log")
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function
End Module

' Extras menu: update check, web entries, modes, info, colour bar, tray, shortcuts, autostart, donation.
Public Class ExtrasTests
    ''' <summary>
    ''' Runs once before the class is first used: stubs/shell goes first on PATH, so the program's
    ''' calls to xdg-open land there and show up in shell.log.
    ''' </summary>
    Shared Sub New()
        Dim shell = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/shell"))
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(shell) Then Environment.SetEnvironmentVariable("PATH", shell & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>Starts on the sample database (4 records) with the version file the update host serves.</summary>
    Friend Shared Function StartWithSample(Optional version As String = "6-0-0-0-14-06-2025") As Form1
        Serve(UpdateHost, "download/version25.txt", version)
        ' Clearing the log before the start means Requests() shows only this start's requests;
        ' File.Delete does not fail on a missing file.
        File.Delete(Path.Combine(Root, "requests.log"))
        Fresh()
        Directory.CreateDirectory(Path.Combine(Home, "Normeto6 - Datenbank"))
        ' The sample database goes where the start looks for it, so no first-start choice is
        ' shown.
        File.WriteAllBytes(Path.Combine(Home, "Normeto6 - Datenbank", "normeto.adbx"), NORMETO.My.Resources.MusterDB)
        Dim m = Main()
        ' Waits on the UI thread until the update worker and the start timer are both idle, so the
        ' start check has finished when the test goes on.
        Until(Function() Not m.UpdateWorker.IsBusy AndAlso Not m.Timer_NormetoStart.Enabled)
        Return m
    End Function

    ''' <summary>On the UI thread: pumps until done holds or 20 s passed.</summary>
    Friend Shared Function Spin(done As Func(Of Boolean)) As Boolean
        ' Runs on the UI thread and pumps messages, so the work it waits for can proceed.
        Dim limit = Now.AddSeconds(20)
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        ' done() is asked once more, so a timeout gives False for Assert.True.
        Return done()
    End Function

    Friend Shared Function Until(done As Func(Of Boolean)) As Boolean
        ' The entry from the test thread: it runs Spin on the UI thread.
        Return UI(Function() Spin(done))
    End Function

    <Fact>
    Public Sub StartFetchesThroughTheStandInAndShowsANewerVersion()
        ' The served version differs from the default only in its fourth group, 1 instead of 0.
        Dim m = StartWithSample("6-0-0-1-14-06-2025")
        Assert.True(Until(Function() m.Menu_Aktuell.Text = "&Update vorhanden"))
        Assert.Contains(UpdateHost & " /download/version25.txt 200", Requests())
        ' The start asks for adrlstart.txt after the version file, so the test waits for that
        ' request too.
        Assert.True(Until(Function() Requests().Contains(UpdateHost & " /download/adrlstart.txt")))
    End Sub

    <Fact>
    Public Sub StartCheckTakesALaterReleaseDateOfTheSameVersionAsUpdate()
        ' Same version groups as the default, with a release date one day after
        ' DatumUpdateExeStart, turned from dd.MM.yyyy into dd-MM-yyyy.
        Dim m = StartWithSample("6-0-0-0-" & Date.ParseExact(DatumUpdateExeStart, "dd.MM.yyyy", Nothing).AddDays(1).ToString("dd-MM-yyyy"))
        Assert.Equal("&Update vorhanden", m.Menu_Aktuell.Text)
    End Sub

    <Fact>
    Public Sub UpdateDialogOffersTheNewerVersionAndDownloadsTheSetup()
        Dim m = StartWithSample("6-0-0-1-14-06-2025")
        Serve("www.updates.example", "download/normeto6_setup.exe", "Setup")
        Dim offer As String = Nothing
        Answer(Of Form92)(Sub(d)
                              ' While Form92 is open, the button text of the default Form90 is
                              ' read; MSG.Answer is set to JA before Form92 closes.
                              offer = NORMETO.My.MyProject.Forms.Form90.But_Update.Text
                              MSG.Answer = JA
                              d.Close()
                          End Sub)
        UI(Sub() Invoke(m, "Menu_Aktuell_Click", Nothing, EventArgs.Empty))
        Assert.Equal("Neues Update 6.0.0.1 vom 14.06.2025 vorhanden ...", offer)
        ' The setup file was fetched from the second host with status 200.
        Assert.Contains("www.updates.example /download/normeto6_setup.exe 200", Requests())
    End Sub

    ''' <summary>Runs the update check of Menu_Aktuell and gives back what its button says at the end.</summary>
    Private Shared Function CheckUpdate(m As Form1) As String
        Dim said As String = Nothing
        Answer(Of Form90)(Sub(d)
                              ' Inside the handler, on the UI thread, Spin waits for the
                              ' StartAnimation field before the button text is read.
                              Spin(Function() CBool(Field(d, "StartAnimation")))
                              said = d.But_Update.Text
                              d.Close()
                          End Sub)
        UI(Sub() Invoke(m, "Menu_Aktuell_Click", Nothing, EventArgs.Empty))
        Return said
    End Function

    <Fact>
    Public Sub UpdateDialogSaysCurrentForTheSameVersionAndDate()
        Assert.Equal("Adress Little ist aktuell!", CheckUpdate(StartWithSample()))
    End Sub

    <Fact>
    Public Sub UpdateDialogReportsAFailedCheckWithoutVersionFile()
        Dim m = StartWithSample()
        ' With the version file gone, the check gets nothing to compare and the button reports
        ' failure.
        File.Delete(Path.Combine(Root, UpdateHost, "download", "version25.txt"))
        Assert.StartsWith("Überprüfung fehlgeschlagen.", CheckUpdate(m))
    End Sub

    <Fact>
    Public Sub WebAndMailEntriesHandTheirAddressToTheShell()
        Dim m = StartWithSample()
        Dim log = Path.Combine(Path.GetTempPath(), "shell.log")
        File.Delete(log)
        UI(Sub()
               ' The selected sample record gets a PlusCode, and seven characters of TextAdress,
               ' the place name, are selected for the entries that search by selection.
               DATA(DataIndex).PlusCode = "9F4MGC22+22"
               m.TextAdress.Select(m.TextAdress.Text.IndexOf("München"), 7)
               For Each entry In {"Menu_Help", "Menu_History", "Menu_Typ", "Menu_Taste", "Menu_Kontakt", "Menu_Website_Donate",
                                  "BMenu_Google", "BMenu_PlusCode_View", "BMenu_TelFind", "BMenu_GoogleSearch"}
                   Invoke(m, entry & "_Click", Nothing, EventArgs.Empty)
               Next
           End Sub)
        Dim sent = {Url_Help, Url_History, Url_FileTyp, Url_Taste, Url_Donate, "https://maps.google.com/maps?q=Schloßallee 5 80331 München",
                    Url_GooglePlusCode & "9F4MGC22+22", "https://www.dastelefonbuch.de/Personen/Jürgen+Müller/München",
                    "https://www.google.de/search?q=München", "mailto: support@kontakt.example?subject=Anfrage&body=Hallo Herr Muster,%0d%0a"}
        ' Waits up to 10 s for one log line per entry.
        Threading.SpinWait.SpinUntil(Function() File.Exists(log) AndAlso File.ReadAllLines(log).Length = sent.Length, 10000)
        ' Keeps what follows " xdg-open ", which is 10 characters long, so each line becomes the
        ' address handed over.
        Dim lines = File.ReadAllLines(log).Select(Function(l) l.Substring(l.IndexOf(" xdg-open ") + 10))
        ' Each expected address must begin some line; order does not matter.
        Assert.All(sent, Sub(u) Assert.Contains(lines, Function(l) l.StartsWith(u)))
    End Sub

    Private Shared Sub Click(m As Form1, entry As String)
        UI(Sub() Invoke(m, entry & "_Click", Nothing, EventArgs.Empty))
    End Sub

    <Fact>
    Public Sub DarkModeSwitchesTheColoursAndBack()
        Dim m = StartWithSample()
        Click(m, "Menu_Modus")
        ' Dark mode: f1_DarkMode on, the entry offers light mode and the window turns grey
        ' 38,38,38.
        Assert.Equal({True, "Hellen &Modus verwenden ...", Color.FromArgb(38, 38, 38).ToArgb()}, {ASet.f1_DarkMode, m.Menu_Modus.Text, m.BackColor.ToArgb()})
        Click(m, "Menu_DayNight")
        ' Menu_DayNight switches back, and f7_Color0 is white again.
        Assert.Equal({False, "Dunklen &Modus verwenden ...", Color.White.ToArgb()}, {ASet.f1_DarkMode, m.Menu_Modus.Text, ASet.f7_Color0.ToArgb()})
    End Sub

    <Fact>
    Public Sub MirroredLayoutPutsTheTreeOnTheRight()
        Dim m = StartWithSample()
        Click(m, "Menu_Flip")
        Assert.Equal({True, RightToLeft.Yes, ToolStripItemAlignment.Right}, {ASet.f7_chkTreeRight, m.Split1.RightToLeft, m.MenuDatensatz.Alignment})
    End Sub

    <Fact>
    Public Sub InfoShowsVersionAndFreewareWithoutUpdateButton()
        Dim m = StartWithSample()
        Dim shown As String() = Nothing
        Answer(Of Form90)(Sub(d)
                              ' The author label is split at vbLf and the first part kept, so its
                              ' trailing vbCr stays, as the expected "Freeware" & vbCr shows.
                              shown = {d.Normeto.Text, d.Bez04.Text, d.LabAutor.Text.Split(CChar(vbLf))(0), CStr(d.But_Update.Visible)}
                              d.Close()
                          End Sub)
        Click(m, "Menu_Info")
        Assert.Equal({"Adress Little " & NORMETO.My.MyProject.Application.Info.Version.ToString, "max. 2.048 Datensätze", "Freeware" & vbCr, "False"}, shown)
    End Sub

    <Fact>
    Public Sub ColourBarTakesTheClickedColour()
        Dim m = StartWithSample()
        Dim picked = Color.FromArgb(200, 40, 90)
        Answer(Of Form16)(Sub(d)
                              ' The picture is filled with one colour, so whichever point is
                              ' clicked reads picked; the click is at 10,10.
                              Dim b As New Bitmap(d.PicColor.Width, d.PicColor.Height)
                              Graphics.FromImage(b).Clear(picked)
                              d.PicColor.Image = b
                              Invoke(d, "PicColor_MouseDown", d.PicColor, New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
                          End Sub)
        ' The left click on the colour bar shows Form16, whose answer above picks the colour.
        UI(Sub() Invoke(m, "PanelColor_MouseDown", m.PanelColor, New MouseEventArgs(MouseButtons.Left, 1, 40, 2, 0)))
        Assert.Equal(picked.ToArgb(), m.PanelColor.BackColor.ToArgb())
        ' The colour is also stored as text in f16_Color, converted back here.
        Assert.Equal(picked.ToArgb(), StringToColor(ASet.f16_Color).ToArgb())
    End Sub

    <Fact>
    Public Sub TrayIconBringsBackTheMinimizedWindow()
        Dim m = StartWithSample()
        UI(Sub()
               ' f7_chkTask is set before minimizing, and the tray icon must stay visible with
               ' ContextZ as its menu.
               ASet.f7_chkTask = True
               m.WindowState = FormWindowState.Minimized
               Invoke(m, "NotifyIcon1_MouseDoubleClick", m.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
           End Sub)
        Assert.Equal(FormWindowState.Normal, m.WindowState)
        Assert.True(m.NotifyIcon1.Visible)
        Assert.Same(m.ContextZ, m.NotifyIcon1.ContextMenuStrip)
    End Sub

    <Fact>
    Public Sub ControlDigitOpensTheFavouriteAndBackspaceTheLastRecord()
        Dim m = StartWithSample()
        Dim key = Sub(k As Keys) UI(Sub() Invoke(m, "Form1_KeyDown", m, New KeyEventArgs(k)))
        Dim first = DATA(DataIndex).BEZ
        ' The record selected at start becomes favourite 1.
        UI(Sub() m.Menu_FavAddFile.PerformClick())
        ' Searches DATA from index 1 over DataSumme entries for a record with another name.
        Dim other = Array.FindIndex(DATA, 1, DataSumme, Function(d) d.BEZ <> first)
        ' Selecting the node by its path, GRA & BEZ & "\", makes that record current.
        UI(Sub() m.TreeView1.SelectedNode = Invoke(m, "GetNode", DATA(other).GRA & DATA(other).BEZ & "\"))
        ' Ctrl+1 opens favourite 1; Backspace then goes back to the record shown before it.
        key(Keys.Control Or Keys.D1)
        Assert.Equal(first, DATA(DataIndex).BEZ)
        key(Keys.Back)
        Assert.Equal(other, DataIndex)
    End Sub

    <Fact>
    Public Sub StartWithWindowsAddsAndRemovesTheAutostartLink()
        Dim m = StartWithSample()
        Dim link = WinStartupFolder & "Adress Little Autostart.lnk"
        ' The link is removed first so the first click has to create it.
        File.Delete(link)
        Click(m, "Menu_Win")
        Assert.True(m.Menu_Win.Checked)
        ' The link is a text file here, with a Target line naming the program's exe.
        Assert.Contains("Target=""" & ExeFolder & ExeFile & """", File.ReadAllLines(link))
        Click(m, "Menu_Win")
        Assert.False(m.Menu_Win.Checked)
        Assert.False(File.Exists(link))
    End Sub

    ''' <summary>The texts of the next message boxes, each answered with value.</summary>
    Private Shared Function Said(value As Integer) As List(Of String)
        Dim seen As New List(Of String)
        ' Three answers are queued whatever number of messages follows; seen collects their texts
        ' in order.
        For i = 1 To 3
            AnswerMsg(value, seen)
        Next
        Return seen
    End Function

    <Fact>
    Public Sub KeyFileThatIsNoKeyIsRefused()
        Dim m = StartWithSample()
        Dim notKey = Path.Combine(Home, "Brief.adrlkey")
        ' A text file with the key file's extension but no key inside.
        File.WriteAllText(notKey, "Lieber Max, anbei der Schlüssel.")
        Dim seen = Said(OK)
        ImportExportTests.AnswerFile(m.OpenDialog, notKey)
        Click(m, "Menu_KeyReg")
        Assert.Equal("Ihr Schlüssel wurde nicht akzeptiert und konnte nicht geladen werden.", seen.First())
        Assert.False(Spender)
        ' No DonateKey was written to the registry.
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO).GetValue("DonateKey"))
    End Sub

    ''' <summary>Starts with a key entry in the registry (not a valid key: the program stays the free version).</summary>
    Private Shared Function WithKeyEntry() As Form1
        Fresh()
        ' Mono keeps the key deleted by Fresh in its cache and writes it back into its old folder.
        Directory.CreateDirectory(Path.Combine(Home, ".mono/registry/CurrentUser/software/normeto"))
        ' A DonateKey value that is not a valid key, with the other two values beside it.
        Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Normeto\")
            k.SetValue("DonateKey", "Eintrag-4711")
            k.SetValue("DonateGreate", "01.01.2025")
            k.SetValue("DonateFile", "")
        End Using
        Directory.CreateDirectory(Path.Combine(Home, "Normeto6 - Datenbank"))
        ' The sample database is put in place so the start needs no first-start choice.
        File.WriteAllBytes(Path.Combine(Home, "Normeto6 - Datenbank", "normeto.adbx"), NORMETO.My.Resources.MusterDB)
        Return Main()
    End Function

    <Fact>
    Public Sub KeyEntryThatIsNoValidKeyKeepsTheFreeVersion()
        Dim m = WithKeyEntry()
        Assert.False(Spender)
        Assert.Equal(2048, DataMax)
        Assert.False(m.Menu_KeyRegSave.Visible)
        Assert.Equal("Bitte unterstützen Sie Adress Little", m.Menu_Spende_Right.Text)
    End Sub

    <Fact>
    Public Sub KeyEntryIsRemovedAndTheProgramRestarts()
        Dim m = WithKeyEntry()
        Dim seen = Said(JA)
        NormetoDebug = True ' the restart would start the launcher as a second program
        Try
            Click(m, "Menu_KeyRegDel")
        Finally
            NormetoDebug = False
        End Try
        Assert.StartsWith("Möchten Sie wirklich die Angaben zur Spenderversion löschen?", seen.First())
        Dim k = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO)
        Assert.Equal({Nothing, Nothing, Nothing}, {k.GetValue("DonateKey"), k.GetValue("DonateGreate"), k.GetValue("DonateFile")})
        ' NoWaitShutdown being set shows that the restart path was taken.
        Assert.True(CBool(Field(m, "NoWaitShutdown")))
    End Sub

    <Fact>
    Public Sub DonationPromptOpensTheDonationPage()
        Dim m = StartWithSample()
        Dim log = Path.Combine(Path.GetTempPath(), "shell.log")
        File.Delete(log)
        Answer(Of Form18)(Sub(d) d.But_SET_Info.PerformClick())
        UI(Sub() Invoke(m, "Menu_Spende_Right_MouseDown", m.Menu_Spende_Right, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Threading.SpinWait.SpinUntil(Function() File.Exists(log), 5000)
        ' The log ends with the xdg-open call for Url_Donate and a line feed.
        Assert.EndsWith("xdg-open " & Url_Donate & vbLf, File.ReadAllText(log))
    End Sub
End Class
