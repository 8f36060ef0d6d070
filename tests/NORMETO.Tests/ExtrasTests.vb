Imports NORMETO
Imports NORMETO.Grund

''' <summary>
''' The web stand-in stubs/web/server.py, started once per run: the program's downloads go to it as
''' their proxy (its certificate is the only one taken), and it serves sites from Root/HOST.
''' </summary>
Friend Module Web
    Friend ReadOnly Root As String = Path.Combine(Home, "web")
    Friend ReadOnly UpdateHost As String = New Uri(Url_Version25).Host
    Private Server As Process

    ''' <summary>Port of the started stand-in; the program's proxy is set to it.</summary>
    Friend Function Port() As Integer
        If Server Is Nothing Then
            For Each h In {UpdateHost, "www.updates.example", "127.0.0.1"}
                Directory.CreateDirectory(Path.Combine(Root, h, "download"))
            Next
            Dim py = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/web/server.py"))
            Server = Process.Start(New ProcessStartInfo("python3", ANF & py & ANF & " " & ANF & Root & ANF) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True})
            Server.StartInfo.Arguments = Server.StandardOutput.ReadLine()
            Dim cert As New Security.Cryptography.X509Certificates.X509Certificate2(Path.Combine(Root, "cert.pem"))
            Net.ServicePointManager.ServerCertificateValidationCallback = Function(s, c, ch, er) c.GetCertHashString() = cert.GetCertHashString()
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", CInt(Server.StartInfo.Arguments))
        End If
        Return CInt(Server.StartInfo.Arguments)
    End Function

    ''' <summary>Writes a file of the site host at path; the stand-in serves it from then on.</summary>
    Friend Sub Serve(host As String, urlPath As String, content As String)
        Port()
        File.WriteAllText(Path.Combine(Root, host, urlPath.TrimStart("/"c)), content)
    End Sub

    ''' <summary>Requests the stand-in answered so far ("HOST PATH STATUS").</summary>
    Friend Function Requests() As String
        Dim log = Path.Combine(Root, "requests.log")
        Return If(File.Exists(log), File.ReadAllText(log), "")
    End Function
End Module

' Extras menu: update check, web entries, modes, info, colour bar, tray, shortcuts, autostart, donation.
Public Class ExtrasTests
    Shared Sub New()
        Dim shell = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/shell"))
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(shell) Then Environment.SetEnvironmentVariable("PATH", shell & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>Starts on the sample database (4 records) with the version file the update host serves.</summary>
    Friend Shared Function StartWithSample(Optional version As String = "6-0-0-0-14-06-2025") As Form1
        Serve(UpdateHost, "download/version25.txt", version)
        File.Delete(Path.Combine(Root, "requests.log"))
        Fresh()
        Directory.CreateDirectory(Path.Combine(Home, "Normeto6 - Datenbank"))
        File.WriteAllBytes(Path.Combine(Home, "Normeto6 - Datenbank", "normeto.adbx"), NORMETO.My.Resources.MusterDB)
        Dim m = Main()
        Until(Function() Not m.UpdateWorker.IsBusy AndAlso Not m.Timer_NormetoStart.Enabled)
        Return m
    End Function

    ''' <summary>On the UI thread: pumps until done holds or 20 s passed.</summary>
    Friend Shared Function Spin(done As Func(Of Boolean)) As Boolean
        Dim limit = Now.AddSeconds(20)
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    Friend Shared Function Until(done As Func(Of Boolean)) As Boolean
        Return UI(Function() Spin(done))
    End Function

    <Fact>
    Public Sub StartFetchesThroughTheStandInAndShowsANewerVersion()
        Dim m = StartWithSample("6-0-0-1-14-06-2025")
        Assert.True(Until(Function() m.Menu_Aktuell.Text = "&Update vorhanden"))
        Assert.Contains(UpdateHost & " /download/version25.txt 200", Requests())
        Assert.True(Until(Function() Requests().Contains(UpdateHost & " /download/adrlstart.txt")))
    End Sub

    <Fact>
    Public Sub UpdateDialogOffersTheNewerVersionAndDownloadsTheSetup()
        Dim m = StartWithSample("6-0-0-1-14-06-2025")
        Serve("www.updates.example", "download/normeto6_setup.exe", "Setup")
        Dim offer As String = Nothing
        Answer(Of Form92)(Sub(d)
                              offer = NORMETO.My.MyProject.Forms.Form90.But_Update.Text
                              MSG.Answer = JA
                              d.Close()
                          End Sub)
        UI(Sub() Invoke(m, "Menu_Aktuell_Click", Nothing, EventArgs.Empty))
        Assert.Equal("Neues Update 6.0.0.1 vom 14.06.2025 vorhanden ...", offer)
        Assert.Contains("www.updates.example /download/normeto6_setup.exe 200", Requests())
    End Sub

    ''' <summary>Runs the update check of Menu_Aktuell and gives back what its button says at the end.</summary>
    Private Shared Function CheckUpdate(m As Form1) As String
        Dim said As String = Nothing
        Answer(Of Form90)(Sub(d)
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
        File.Delete(Path.Combine(Root, UpdateHost, "download", "version25.txt"))
        Assert.StartsWith("Überprüfung fehlgeschlagen.", CheckUpdate(m))
    End Sub

    <Fact>
    Public Sub WebAndMailEntriesHandTheirAddressToTheShell()
        Dim m = StartWithSample()
        Dim log = Path.Combine(Path.GetTempPath(), "shell.log")
        File.Delete(log)
        UI(Sub()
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
        Threading.SpinWait.SpinUntil(Function() File.Exists(log) AndAlso File.ReadAllLines(log).Length = sent.Length, 10000)
        Dim lines = File.ReadAllLines(log).Select(Function(l) l.Substring(l.IndexOf(" xdg-open ") + 10))
        Assert.All(sent, Sub(u) Assert.Contains(lines, Function(l) l.StartsWith(u)))
    End Sub
End Class
