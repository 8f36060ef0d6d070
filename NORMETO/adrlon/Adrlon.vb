''' <summary>
''' The launcher adrlon.exe: starts normeto.exe of its own folder with the arguments it was given
''' (a record name, a file), once the instance that started it (a restart, another database) has
''' gone. Under Mono every program runs as "mono", so that instance is found as the parent process
''' in /proc; without /proc normeto.exe starts at once.
''' </summary>
Module Adrlon
    Sub Main()
        Dim sParent As String = ParentCommand()
        Dim i As Integer
        Do While sParent.Contains("normeto.exe") AndAlso ParentCommand() = sParent AndAlso i < 300
            Threading.Thread.Sleep(100)
            i += 1
        Loop
        ' The callers name this file with "\" before it, which is no folder separator under Mono.
        Dim sSelf As String = Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, IO.Path.DirectorySeparatorChar)
        Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(sSelf), "normeto.exe"), Command())
    End Sub

    Private Function ParentCommand() As String
        If Not IO.File.Exists("/proc/self/stat") Then Return ""
        Dim sStat As String = IO.File.ReadAllText("/proc/self/stat")
        Dim sId As String = sStat.Substring(sStat.LastIndexOf(")") + 2).Split(" "c)(1)
        Try
            Return sId & " " & IO.File.ReadAllText("/proc/" & sId & "/cmdline")
        Catch
            Return ""
        End Try
    End Function
End Module
