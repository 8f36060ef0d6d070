' Test harness: runs the program's forms on one UI thread, as the program does, answers its modal
' dialogs, and reaches the forms' private members.
Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Harness
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private ReadOnly Answers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private UiThread As Thread
    Private DialogTimer As Windows.Forms.Timer
    ''' <summary>Modal dialogs that no test answered; the harness closed them after a while.</summary>
    Public ReadOnly Unanswered As New List(Of String)

    Public ReadOnly Home As String = Environment.GetEnvironmentVariable("HOME")
    ''' <summary>The program's command line for the next Main() (a record name, a file).</summary>
    Public CommandLine As String = ""

    ''' <summary>Runs job on the UI thread and waits for it; an exception in it fails the test.</summary>
    Public Sub UI(job As Action)
        UI(Of Object)(Function()
                          job()
                          Return Nothing
                      End Function)
    End Sub

    Public Function UI(Of T)(job As Func(Of T)) As T
        If UiThread Is Nothing Then
            ' A restart hands the program to adrlon.exe, which starts a new normeto.exe: as their
            ' subreaper the test host stays the parent of both, and Fresh and the run's end end them.
            prctl(PR_SET_CHILD_SUBREAPER, 1, 0, 0, 0)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() EndStarted()
            UiThread = New Thread(AddressOf Pump) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim result As T, err As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Jobs.Add(Sub()
                     Try
                         result = job()
                     Catch ex As Exception
                         err = ex
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("UI job did not finish")
        If err IsNot Nothing Then Throw New TargetInvocationException(err)
        Return result
    End Function

    Private Sub Pump()
        DialogTimer = New Windows.Forms.Timer With {.Interval = 100}
        AddHandler DialogTimer.Tick, AddressOf AnswerDialogs
        DialogTimer.Start()
        Do
            Dim job As Action = Nothing
            If Jobs.TryTake(job, 20) Then job()
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' The next visible form of type T gets handler on the UI thread (say, to fill it and click OK).
    ''' </summary>
    Public Sub Answer(Of T As Form)(handler As Action(Of T))
        SyncLock Answers
            Answers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) handler(DirectCast(f, T))))
        End SyncLock
    End Sub

    ''' <summary>The next message box (Form92) answers with the given value (Grund.JA, NEIN, OK, ABBRUCH); its text goes to seen.</summary>
    Public Sub AnswerMsg(value As Integer, Optional seen As List(Of String) = Nothing)
        Answer(Of NORMETO.Form92)(Sub(f)
                                      seen?.Add(NORMETO.Grund.MSG.Info)
                                      NORMETO.Grund.MSG.Answer = value
                                      f.Close()
                                  End Sub)
    End Sub

    Private ReadOnly ModalSince As New Dictionary(Of Form, Date)

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            Dim handler As Action(Of Form) = Nothing
            SyncLock Answers
                Dim i = Answers.FindIndex(Function(a) a.Key Is f.GetType())
                If i >= 0 Then
                    handler = Answers(i).Value
                    Answers.RemoveAt(i)
                End If
            End SyncLock
            If handler IsNot Nothing Then
                handler(f)
            ElseIf f.Modal Then
                If Not ModalSince.ContainsKey(f) Then ModalSince(f) = Now
                If (Now - ModalSince(f)).TotalSeconds > 20 Then
                    Unanswered.Add(f.GetType().Name & ": " & f.Text)
                    f.Close()
                End If
            End If
        Next
    End Sub

    ''' <summary>The program's main window (its default instance), started as the program starts it.</summary>
    Public Function Main() As NORMETO.Form1
        Return UI(Function()
                      Dim f = NORMETO.My.MyProject.Forms.Form1
                      If Not f.Visible Then
                          ' The test host's own arguments are no command line of the program: the
                          ' splash screen, shown before the database opens, puts CommandLine in place.
                          Dim line = CommandLine
                          CommandLine = ""
                          AddHandler NORMETO.My.MyProject.Forms.Form6.Load, Sub() NORMETO.Grund.UserCommand = line
                          f.Show()
                          Dim until = Now.AddSeconds(30)
                          Do While Now < until AndAlso (Not CBool(Field(f, "isFullStart")) OrElse f.TimerForm6Close.Enabled)
                              Application.DoEvents()
                              Thread.Sleep(10)
                          Loop
                      End If
                      Return f
                  End Function)
    End Function

    Private Const PR_SET_CHILD_SUBREAPER As Integer = 36
    Private Declare Function prctl Lib "libc" (opt As Integer, arg2 As Long, arg3 As Long, arg4 As Long, arg5 As Long) As Integer
    Private Declare Function kill Lib "libc" (pid As Integer, sig As Integer) As Integer
    Private Declare Function waitpid Lib "libc" (pid As Integer, ByRef status As Integer, options As Integer) As Integer

    ''' <summary>Ends every program instance the tests caused to start (the test host's descendants), by its id.</summary>
    Private Sub EndStarted()
        Dim parentOf As New Dictionary(Of Integer, Integer)
        For Each d In Directory.GetDirectories("/proc")
            Dim pid As Integer
            If Not Integer.TryParse(Path.GetFileName(d), pid) Then Continue For
            Try
                Dim stat = File.ReadAllText(d & "/stat")
                parentOf(pid) = CInt(stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)(1))
            Catch ex As IOException
            End Try
        Next
        Dim started As New List(Of Integer) From {Process.GetCurrentProcess().Id}
        Dim i = 0
        Do While i < started.Count
            Dim parent = started(i)
            started.AddRange(parentOf.Where(Function(p) p.Value = parent).Select(Function(p) p.Key))
            i += 1
        Loop
        started.RemoveAt(0)
        ' Program instances (a mono process running an .exe) are ended; the tests' own servers stay.
        started.RemoveAll(Function(pid)
                              Try
                                  Return Not File.ReadAllText("/proc/" & pid & "/cmdline").Split(ChrW(0)).Any(Function(a) a.EndsWith(".exe"))
                              Catch ex As IOException
                                  Return True
                              End Try
                          End Function)
        For Each pid In started
            kill(pid, 9)
        Next
        ' Each ended process is reaped once it has come to the test host (its parent or subreaper).
        Dim until = Now.AddSeconds(5)
        Do While started.Count > 0 AndAlso Now < until
            started.RemoveAll(Function(pid) waitpid(pid, 0, 1) = pid OrElse Not Directory.Exists("/proc/" & pid))
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Closes the main window and wipes the data folder, settings and registry entries.</summary>
    Public Sub Fresh()
        UI(Sub()
               If NORMETO.My.MyProject.Forms.m_Form1 IsNot Nothing Then
                   Dim f = NORMETO.My.MyProject.Forms.Form1
                   f.Close()
                   f.Dispose()
                   NORMETO.My.MyProject.Forms.Form1 = Nothing
               End If
           End Sub)
        EndStarted()
        For Each d In {"Normeto6 - Datenbank", ".config/Normeto6", "Desktop"}
            If Directory.Exists(Path.Combine(Home, d)) Then Directory.Delete(Path.Combine(Home, d), True)
        Next
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Normeto", False)
        Unanswered.Clear()
        SyncLock Answers
            Answers.Clear()
        End SyncLock
    End Sub

    ''' <summary>Calls a method of target by name, private ones included.</summary>
    Public Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Dim m = target.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).
            First(Function(x) x.Name = name AndAlso x.GetParameters().Length >= args.Length AndAlso
                      x.GetParameters().Skip(args.Length).All(Function(p) p.IsOptional))
        Dim full = args.Concat(m.GetParameters().Skip(args.Length).Select(Function(p) p.DefaultValue)).ToArray()
        Return m.Invoke(target, full)
    End Function

    ''' <summary>Reads a field of target by name, private ones included.</summary>
    Public Function Field(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase).GetValue(target)
    End Function

    Public Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase).SetValue(target, value)
    End Sub
End Module
