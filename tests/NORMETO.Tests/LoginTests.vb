Imports NORMETO
Imports NORMETO.Grund

' Logins (Form32, Form33) and the password generator (Form31), run on logins made here. Their web
' addresses point at the web stand-in on 127.0.0.1, which serves the favicons.
Public Class LoginTests
    Shared Sub New()
        Dim shell = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/shell"))
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(shell) Then Environment.SetEnvironmentVariable("PATH", shell & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>Marks the UI thread as such, so dialogs can be answered from it (ImportExportTests.AnswerFile).</summary>
    Friend Shared Sub Here()
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
    End Sub

    ''' <summary>Opens the logins as the menu does and runs act in them once loaded; the window closes after.</summary>
    Friend Shared Sub InLogins(m As Form1, act As Action(Of Form32))
        Dim err As Exception = Nothing
        Answer(Of Form32)(Sub(f) f.BeginInvoke(Sub()
                                                   Here()
                                                   Try
                                                       act(f)
                                                       ExtrasTests.Spin(Function() Not CBool(Field(f, "FavAni_RUN")))
                                                   Catch ex As Exception
                                                       err = ex
                                                   End Try
                                                   f.Close()
                                               End Sub))
        UI(Sub() Invoke(m, "Menu_Login_Open_Click", Nothing, EventArgs.Empty))
        If err IsNot Nothing Then Throw New Exception("in Form32", err)
    End Sub

    ''' <summary>The next Form33 gets fill (on its fields) and OK.</summary>
    Friend Shared Sub AnswerLogin(fill As Action(Of Form33))
        Answer(Of Form33)(Sub(d) d.BeginInvoke(Sub()
                                                   Here()
                                                   fill(d)
                                                   d.ButOK.PerformClick()
                                               End Sub))
    End Sub

    Friend Shared Function Site(name As String) As String
        Return "http://127.0.0.1:" & Web.Port() & "/" & name
    End Function

    ''' <summary>Sample database (4 records) with logins made through Form33 from (name, category) pairs.</summary>
    Friend Shared Function WithLogins(ParamArray logins() As String) As Form1
        File.Delete(Path.Combine(Web.Root, "127.0.0.1", "favicon.ico"))
        Dim m = ExtrasTests.StartWithSample()
        InLogins(m, Sub(f)
                        For i = 0 To logins.Length - 1 Step 2
                            Dim n = logins(i), c = logins(i + 1)
                            AnswerLogin(Sub(d)
                                            d.TB1.Text = n : d.TB2.Text = n.ToLower & "@mail.example" : d.TB3.Text = "pw-" & n
                                            d.TB4.Text = Site(n) : d.TB7.Text = c
                                        End Sub)
                            Invoke(f, "Intern_New")
                        Next
                    End Sub)
        Return m
    End Function

    Private Shared Function Login(name As String) As Integer
        Return Array.FindIndex(Safe, 1, sAnz, Function(s) s.sName = name)
    End Function

    Private Shared Sub SelectLogin(f As Form32, name As String)
        Invoke(f, "ListSafeItem_Select", Safe(Login(name)).KEY)
    End Sub

    Private Shared Function Listed(f As Form32) As String()
        Return f.ListSafe.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    Private Shared Function Log() As String
        Dim p = Path.Combine(Path.GetTempPath(), "shell.log")
        Threading.SpinWait.SpinUntil(Function() File.Exists(p), 5000)
        Return If(File.Exists(p), File.ReadAllText(p), "")
    End Function

    <Fact>
    Public Sub NewLoginIsSavedWithTheDatabaseAndBackAfterRestart()
        Dim m = ExtrasTests.StartWithSample()
        Dim icon = Path.Combine(Home, "icon.png")
        Using b As New Bitmap(32, 32)
            Graphics.FromImage(b).Clear(Color.Red)
            b.Save(icon, Imaging.ImageFormat.Png)
        End Using
        InLogins(m, Sub(f)
                        AnswerLogin(Sub(d)
                                        ImportExportTests.AnswerFile(d.OpenDialog, icon)
                                        d.But_Edit.PerformClick()
                                        d.TB1.Text = "Bank" : d.TB2.Text = "max" : d.TB3.Text = "geheim" : d.TB4.Text = Site("bank")
                                        d.TB7.Text = "Geld" : d.TB6.Text = "Müller - Jürgen"
                                    End Sub)
                        Invoke(f, "Intern_New")
                    End Sub)
        UI(Sub()
               m.Close()
               m.Dispose()
               NORMETO.My.MyProject.Forms.Form1 = Nothing
           End Sub)
        Main()
        Assert.Equal(1, sAnz)
        With Safe(1)
            Assert.Equal({"Bank", "max", "geheim", Site("bank"), "Geld", "Müller - Jürgen"}, {.sName, .SUser, SecureToString(.sPass, 0), .sUrl, .sCat, .sLnk})
            Assert.Equal(Color.Red.ToArgb(), New Bitmap(New MemoryStream(.sBytes)).GetPixel(8, 8).ToArgb())
        End With
    End Sub

    <Fact>
    Public Sub EditChangesTheLoginAndTakesABuiltInIcon()
        Dim m = WithLogins("Post", "Mail")
        InLogins(m, Sub(f)
                        SelectLogin(f, "Post")
                        AnswerLogin(Sub(d)
                                        d.TB2.Text = "neu@mail.example"
                                        d.But_More.PerformClick()
                                        d.ListK.Items(3).Selected = True
                                    End Sub)
                        Invoke(f, "Intern_Edit")
                    End Sub)
        Assert.Equal("neu@mail.example", Safe(1).SUser)
        Assert.Equal(2, Safe(1).FavNET)
        Assert.NotNull(Safe(1).sBytes)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedLogin()
        Dim m = WithLogins("Alpha", "A", "Beta", "B")
        InLogins(m, Sub(f)
                        SelectLogin(f, "Alpha")
                        AnswerMsg(JA)
                        Invoke(f, "Intern_Del")
                    End Sub)
        Assert.Equal({"Beta"}, Enumerable.Range(1, sAnz).Select(Function(i) Safe(i).sName))
    End Sub

    <Fact>
    Public Sub DeleteAllEmptiesTheLogins()
        Dim m = WithLogins("Alpha", "A", "Beta", "B")
        InLogins(m, Sub(f)
                        AnswerMsg(JA)
                        f.Tool_Delete_All.PerformClick()
                    End Sub)
        Assert.Equal(0, sAnz)
        Assert.True(DataSave)
    End Sub

    <Fact>
    Public Sub SortByCategoryThenByName()
        Dim m = WithLogins("Zeta", "A-Kat", "Alpha", "Z-Kat", "Mitte", "M-Kat")
        Dim byCat As String() = Nothing, byName As String() = Nothing
        InLogins(m, Sub(f)
                        Invoke(f, "Sort_ListSafe", 1)
                        byCat = Listed(f)
                        Invoke(f, "Sort_ListSafe", 0)
                        byName = Listed(f)
                    End Sub)
        Assert.Equal({"Zeta", "Mitte", "Alpha"}, byCat)
        Assert.Equal({"Alpha", "Mitte", "Zeta"}, byName)
    End Sub
End Class
