Imports NORMETO
Imports NORMETO.Grund

' Logins (Form32, Form33) and the password generator (Form31), run on logins made here. Their web
' addresses point at the web stand-in on 127.0.0.1, which serves the favicons.
Public Class LoginTests
    ''' <summary>
    ''' Once per process, stubs/shell is put at the front of PATH. The folder is five levels up from
    ''' the test output, and the path is joined with ":". Commands the program starts are then found
    ''' there first, and Log reads what they wrote. The StartsWith check keeps the folder from being
    ''' added twice.
    ''' </summary>
    Shared Sub New()
        Dim shell = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/shell"))
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(shell) Then Environment.SetEnvironmentVariable("PATH", shell & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>Marks the UI thread as such, so dialogs can be answered from it (ImportExportTests.AnswerFile).</summary>
    Friend Shared Sub Here()
        ' Installing the context on the current thread lets ImportExportTests.AnswerFile arm its
        ' timer directly, without going through UI.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
    End Sub

    ''' <summary>Opens the logins as the menu does and runs act in them once loaded; the window closes after.</summary>
    Friend Shared Sub InLogins(m As Form1, act As Action(Of Form32))
        ' act runs on Form32's own thread, inside a posted callback. An exception there would not
        ' reach the test, so it is caught into err. It is rethrown, wrapped, once the menu call
        ' has returned.
        Dim err As Exception = Nothing
        Answer(Of Form32)(Sub(f) f.BeginInvoke(Sub()
                                                   Here()
                                                   Try
                                                       act(f)
                                                       ' Spin is given the condition that PanelFav is
                                                       ' hidden, so the favicon panel is out of the way
                                                       ' before the form closes.
                                                       ExtrasTests.Spin(Function() Not f.PanelFav.Visible)
                                                   Catch ex As Exception
                                                       err = ex
                                                   End Try
                                                   ' The Catch swallows the exception, so Close runs
                                                   ' whether act failed or not. The modal call at 391
                                                   ' can therefore always return.
                                                   f.Close()
                                               End Sub))
        ' The click handler is invoked by name with a Nothing sender, just as the menu would call
        ' it. It returns only after Form32 has closed.
        UI(Sub() Invoke(m, "Menu_Login_Open_Click", Nothing, EventArgs.Empty))
        If err IsNot Nothing Then Throw New Exception("in Form32", err)
    End Sub

    ''' <summary>The next Form33 gets fill (on its fields) and OK.</summary>
    Friend Shared Sub AnswerLogin(fill As Action(Of Form33))
        ' The fill is posted so it runs once Form33 is up. Here comes first, so a fill that
        ' answers a file dialog can arm it on this thread. OK is clicked last.
        Answer(Of Form33)(Sub(d) d.BeginInvoke(Sub()
                                                   Here()
                                                   fill(d)
                                                   d.ButOK.PerformClick()
                                               End Sub))
    End Sub

    Friend Shared Function Site(name As String) As String
        ' The address is built from Web.Port and the name as it stands, without escaping. For
        ' example, Site("Bank, Geld") ends in "/Bank, Geld".
        Return "http://127.0.0.1:" & Web.Port() & "/" & name
    End Function

    ''' <summary>Sample database (4 records) with logins made through Form33 from (name, category) pairs.</summary>
    Friend Shared Function WithLogins(ParamArray logins() As String) As Form1
        ' The favicon is deleted before every setup, so the site serves no icon unless a test
        ' writes one afterwards. FaviconOfASiteWithoutOneLeavesTheLoginWithoutIcon relies on this.
        File.Delete(Path.Combine(Web.Root, "127.0.0.1", "favicon.ico"))
        Dim m = ExtrasTests.StartWithSample()
        InLogins(m, Sub(f)
                        ' The arguments come as pairs, so logins(i) is a name and logins(i + 1)
                        ' its category. An odd count makes the last i + 1 run past the end.
                        For i = 0 To logins.Length - 1 Step 2
                            Dim n = logins(i), c = logins(i + 1)
                            AnswerLogin(Sub(d)
                                            ' Each field is derived from the name. For the name
                                            ' "Post", the user is "post" followed by the mail
                                            ' domain, the password is "pw-Post" and the address is
                                            ' Site("Post").
                                            d.TB1.Text = n : d.TB2.Text = n.ToLower & "@mail.example" : d.TB3.Text = "pw-" & n
                                            d.TB4.Text = Site(n) : d.TB7.Text = c
                                        End Sub)
                            ' Form33 is answered before Intern_New opens it. Each pass of the loop
                            ' registers one answer for one login.
                            Invoke(f, "Intern_New")
                        Next
                    End Sub)
        Return m
    End Function

    Private Shared Function Login(name As String) As Integer
        ' The search covers sAnz entries starting at index 1, because slot 0 holds no login. A
        ' name that is not found gives -1, and Safe(-1) then throws in the callers.
        Return Array.FindIndex(Safe, 1, sAnz, Function(s) s.sName = name)
    End Function

    Private Shared Sub SelectLogin(f As Form32, name As String)
        ' The list is selected by the login's KEY, not by its list position, so any sort order or
        ' filter is fine.
        Invoke(f, "ListSafeItem_Select", Safe(Login(name)).KEY)
    End Sub

    Private Shared Function Listed(f As Form32) As String()
        ' The item texts are returned in display order, so the tests can see sorting and
        ' filtering.
        Return f.ListSafe.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    Private Shared Function Log() As String
        Dim p = Path.Combine(Path.GetTempPath(), "shell.log")
        ' The shell command writes its log asynchronously, so this waits up to 5000 ms for the
        ' file. An empty string is returned if it never appears.
        Threading.SpinWait.SpinUntil(Function() File.Exists(p), 5000)
        Return If(File.Exists(p), File.ReadAllText(p), "")
    End Function

    <Fact>
    Public Sub NewLoginIsSavedWithTheDatabaseAndBackAfterRestart()
        Dim m = ExtrasTests.StartWithSample()
        Dim icon = Path.Combine(Home, "icon.png")
        ' A 32 by 32 image filled with red is saved as PNG. Any pixel read back after the restart
        ' must be red.
        Using b As New Bitmap(32, 32)
            Graphics.FromImage(b).Clear(Color.Red)
            b.Save(icon, Imaging.ImageFormat.Png)
        End Using
        InLogins(m, Sub(f)
                        AnswerLogin(Sub(d)
                                        ' The open dialog is armed before But_Edit, because
                                        ' clicking that button shows the dialog, which then
                                        ' blocks.
                                        ImportExportTests.AnswerFile(d.OpenDialog, icon)
                                        d.But_Edit.PerformClick()
                                        d.TB1.Text = "Bank" : d.TB2.Text = "max" : d.TB3.Text = "geheim" : d.TB4.Text = Site("bank")
                                        d.TB7.Text = "Geld" : d.TB6.Text = "Müller - Jürgen"
                                    End Sub)
                        Invoke(f, "Intern_New")
                    End Sub)
        UI(Sub()
               ' The main form is closed and disposed, and the default Form1 instance is cleared.
               ' Main then has to build a new main form, so the login is read back from the saved
               ' database.
               m.Close()
               m.Dispose()
               NORMETO.My.MyProject.Forms.Form1 = Nothing
           End Sub)
        Main()
        Assert.Equal(1, sAnz)
        With Safe(1)
            ' All six fields must survive the save and reload. The password is compared after
            ' SecureToString.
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
                                        ' But_More shows the icon list. Item 3 of ListK is
                                        ' selected, and the asserts below expect FavNET 2 and icon
                                        ' bytes for that choice.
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
                        ' The confirmation is registered before Intern_Del, because the question
                        ' blocks the delete.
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
        ' DataSave must be True after the deletion.
        Assert.True(DataSave)
    End Sub

    <Fact>
    Public Sub SortByCategoryThenByName()
        ' The categories run in the opposite order to the names. Sorting by category (1) gives
        ' Zeta (A-Kat), Mitte (M-Kat), Alpha (Z-Kat); sorting by name (0) gives Alpha, Mitte,
        ' Zeta.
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

    <Fact>
    Public Sub CategoryFiltersTheListAndIsRenamedForItsLogins()
        Dim m = WithLogins("Alpha", "Bank", "Beta", "Shop", "Gamma", "Bank")
        Dim bank As String() = Nothing
        InLogins(m, Sub(f)
                        Dim cat = f.ListCat.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Bank")
                        cat.Selected = True
                        ' Selecting the category filters ListSafe. The list is read only once it
                        ' holds the two Bank logins.
                        ExtrasTests.Spin(Function() f.ListSafe.Items.Count = 2)
                        bank = Listed(f)
                        ' Before and After are called in this order, as a label edit in the list
                        ' would. Both Bank logins are renamed to Geld, while the Shop login keeps
                        ' its category.
                        Invoke(f, "ListCat_BeforeLabelEdit", f.ListCat, New LabelEditEventArgs(cat.Index))
                        Invoke(f, "ListCat_AfterLabelEdit", f.ListCat, New LabelEditEventArgs(cat.Index, "Geld"))
                    End Sub)
        Assert.Equal({"Alpha", "Gamma"}, bank)
        Assert.Equal({"Geld", "Shop", "Geld"}, {Safe(Login("Alpha")).sCat, Safe(Login("Beta")).sCat, Safe(Login("Gamma")).sCat})
    End Sub

    <Fact>
    Public Sub RenameToAnExistingCategoryIsRefused()
        Dim m = WithLogins("Alpha", "Bank", "Beta", "Shop")
        InLogins(m, Sub(f)
                        Dim cat = f.ListCat.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Bank")
                        cat.Selected = True
                        Invoke(f, "ListCat_BeforeLabelEdit", f.ListCat, New LabelEditEventArgs(cat.Index))
                        ' The new name "Shop" already belongs to another category, so the rename
                        ' must leave Alpha in Bank.
                        Invoke(f, "ListCat_AfterLabelEdit", f.ListCat, New LabelEditEventArgs(cat.Index, "Shop"))
                    End Sub)
        Assert.Equal("Bank", Safe(Login("Alpha")).sCat)
    End Sub

    <Fact>
    Public Sub CopiedFieldLeavesTheClipboardAfter15Seconds()
        Dim m = WithLogins("Alpha", "A")
        Dim copied As String = Nothing, after14 As String = Nothing, after16 As String = Nothing
        InLogins(m, Sub(f)
                        SelectLogin(f, "Alpha")
                        f.TB2.Focus()
                        ' Enter in TB2 copies the user name of the selected login to the
                        ' clipboard.
                        Invoke(f, "TB2_KeyDown", f.TB2, New KeyEventArgs(Keys.Enter))
                        copied = Clipboard.GetText()
                        Dim start = Now
                        ' At more than 13 seconds the copied text must still be there. At more
                        ' than 16 seconds the clipboard must be empty, which puts the clearing
                        ' between these two marks.
                        ExtrasTests.Spin(Function() (Now - start).TotalSeconds > 13)
                        after14 = Clipboard.GetText()
                        ExtrasTests.Spin(Function() (Now - start).TotalSeconds > 16)
                        after16 = Clipboard.GetText()
                    End Sub)
        Assert.Equal({"alpha@mail.example", "alpha@mail.example", ""}, {copied, after14, after16})
    End Sub

    <Fact>
    Public Sub PasswordIsShownAndTheAddressOpened()
        Dim m = WithLogins("Alpha", "A")
        Dim shown As Char, hidden As Char
        ' An old log is deleted, so Log only sees what But_Url started in this test.
        File.Delete(Path.Combine(Path.GetTempPath(), "shell.log"))
        InLogins(m, Sub(f)
                        SelectLogin(f, "Alpha")
                        hidden = f.TB3.PasswordChar
                        f.But_View.PerformClick()
                        shown = f.TB3.PasswordChar
                        f.But_Url.PerformClick()
                    End Sub)
        ' The password is masked with "*" at first. After But_View, PasswordChar is Chr(0), which
        ' shows the text.
        Assert.Equal({"*"c, Chr(0)}, {hidden, shown})
        ' But_Url opens the address with xdg-open, found first on PATH. Its log line ends with a
        ' line feed.
        Assert.EndsWith("xdg-open " & Site("Alpha") & vbLf, Log())
    End Sub

    <Fact>
    Public Sub ExportInBothFormatsAndImportTheOwnOneBackThroughForm41()
        Dim m = WithLogins("Alpha", "A", "Beta", "B")
        Dim own = Path.Combine(Home, "logins.csv"), chrome = Path.Combine(Home, "chrome.csv")
        File.Delete(own) : File.Delete(chrome)
        InLogins(m, Sub(f)
                        ' Each AnswerMsg(JA) is registered just before the step that asks, so the
                        ' boxes are answered one by one.
                        AnswerMsg(JA)
                        ImportExportTests.AnswerFile(f.SaveDialog, own)
                        Invoke(f, "Intern_Export", 0)
                        AnswerMsg(JA)
                        ImportExportTests.AnswerFile(f.SaveDialog, chrome)
                        ' Export format 1 is the comma-separated form with the header
                        ' name,url,username,password. Format 0 is the program's own file.
                        Invoke(f, "Intern_Export", 1)
                        SelectLogin(f, "Alpha")
                        AnswerMsg(JA)
                        Invoke(f, "Intern_Del")
                        AnswerMsg(JA)
                        ImportExportTests.AnswerFile(f.OpenDialog, own)
                        ' The own export is imported back after Alpha was deleted. Form41 is
                        ' answered by posting its OK click.
                        Answer(Of Form41)(Sub(d) d.BeginInvoke(Sub() d.But_OK.PerformClick()))
                        Invoke(f, "Intern_Import_Dialog")
                    End Sub)
        Assert.Equal({"name,url,username,password", "Alpha," & Site("Alpha") & ",alpha@mail.example,pw-Alpha", "Beta," & Site("Beta") & ",beta@mail.example,pw-Beta"},
                     File.ReadAllLines(chrome))
        Assert.Equal({"Alpha", "Beta"}, Enumerable.Range(1, sAnz).Select(Function(i) Safe(i).sName).OrderBy(Function(n) n))
        ' The chrome header has no category, yet Alpha comes back with category A. So the own
        ' format carries the category, and the import takes it from there.
        Assert.Equal({"alpha@mail.example", "pw-Alpha", "A"}, {Safe(Login("Alpha")).SUser, SecureToString(Safe(Login("Alpha")).sPass, 0), Safe(Login("Alpha")).sCat})
    End Sub

    <Fact>
    Public Sub EditKeepsSpacesAroundThePassword()
        Dim m = WithLogins("Post", "Mail")
        InLogins(m, Sub(f)
                        SelectLogin(f, "Post")
                        ' The password has spaces at both ends. After the edit it must be stored
                        ' with those spaces.
                        AnswerLogin(Sub(d) d.TB3.Text = " pw Post ")
                        Invoke(f, "Intern_Edit")
                    End Sub)
        Assert.Equal(" pw Post ", SecureToString(Safe(1).sPass, 0))
    End Sub

    <Fact>
    Public Sub ChromeExportQuotesValuesWithAComma()
        Dim m = WithLogins("Bank, Geld", "A")
        Dim chrome = Path.Combine(Home, "chrome.csv")
        File.Delete(chrome)
        InLogins(m, Sub(f)
                        AnswerMsg(JA)
                        ImportExportTests.AnswerFile(f.SaveDialog, chrome)
                        Invoke(f, "Intern_Export", 1)
                    End Sub)
        ' The name "Bank, Geld" contains a comma and so does every field derived from it. Each
        ' value in row 1 must then be wrapped in double quotes.
        Assert.Equal(String.Join(",", {"Bank, Geld", Site("Bank, Geld"), "bank, geld@mail.example", "pw-Bank, Geld"}.Select(Function(v) """" & v & """")),
                     File.ReadAllLines(chrome)(1))
    End Sub

    <Fact>
    Public Sub ImportKeepsTheLastRowOfAFileWithoutClosingLineBreak()
        Dim m = ExtrasTests.StartWithSample()
        Dim csv = Path.Combine(Home, "ohne-ende.csv")
        ' The last row has no closing line break. It must still be imported, along with its
        ' password pw2.
        File.WriteAllText(csv, "name,url,username,password" & vbCrLf & "Alpha,http://a.example,alpha,pw1" & vbCrLf & "Beta,http://b.example,beta,pw2")
        InLogins(m, Sub(f)
                        ImportExportTests.AnswerFile(f.OpenDialog, csv)
                        Answer(Of Form41)(Sub(d) d.BeginInvoke(Sub() d.But_OK.PerformClick()))
                        Invoke(f, "Intern_Import_Dialog")
                    End Sub)
        Assert.Equal({"Alpha", "Beta"}, Enumerable.Range(1, sAnz).Select(Function(i) Safe(i).sName).OrderBy(Function(n) n))
        Assert.Equal("pw2", SecureToString(Safe(Login("Beta")).sPass, 0))
    End Sub

    <Fact>
    Public Sub FaviconsAreFetchedForOneThenAllAndSavedAsPng()
        Dim m = WithLogins("Alpha", "A", "Beta", "B")
        Using b As New Bitmap(16, 16)
            For i = 0 To 255
                ' Pixel i goes to column i Mod 16 and row i \ 16, so all 256 pixels are set. For i
                ' = 136, that is column 8 and row 8, which is painted blue; the others get colors
                ' derived from i. GetPixel(8, 8) later finds the blue pixel.
                b.SetPixel(i Mod 16, i \ 16, If(i = 136, Color.Blue, Color.FromArgb(i, (i * 7) Mod 256, (i * 13) Mod 256)))
            Next
            ' The PNG data is stored under the name favicon.ico in the site's folder of Web.Root.
            b.Save(Path.Combine(Web.Root, "127.0.0.1", "favicon.ico"), Imaging.ImageFormat.Png)
        End Using
        Dim one As Boolean() = Nothing
        Dim folder = Path.Combine(Home, "icons")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        InLogins(m, Sub(f)
                        SelectLogin(f, "Beta")
                        f.ConM_GetFavNetOne.PerformClick()
                        ExtrasTests.Spin(Function() Not f.PanelFav.Visible)
                        ' After fetching for Beta only, Beta must have FavNET 1 and Alpha must
                        ' not.
                        one = {Safe(Login("Alpha")).FavNET = 1, Safe(Login("Beta")).FavNET = 1}
                        AnswerMsg(OK)
                        ' Fetching for all logins is confirmed with OK. Afterwards Alpha has the
                        ' blue pixel at (8, 8), so the icon comes through without its pixels
                        ' changing.
                        f.Tool_GetFavNet.PerformClick()
                        ExtrasTests.Spin(Function() Not f.PanelFav.Visible)
                        ImportExportTests.AnswerFile(f.FolderDialog, folder)
                        f.ConM_FavSaveAll.PerformClick()
                    End Sub)
        Assert.Equal({False, True}, one)
        Assert.Equal(Color.Blue.ToArgb(), New Bitmap(New MemoryStream(Safe(Login("Alpha")).sBytes)).GetPixel(8, 8).ToArgb())
        ' The saved files are numbered in list order with three digits and named after the login.
        ' They are PNG files, and the first one keeps the 16 by 16 size.
        Assert.Equal({"001- Alpha.png", "002- Beta.png"}, Directory.GetFiles(folder).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
        Using png = Image.FromFile(Path.Combine(folder, "001- Alpha.png"))
            Assert.Equal({16, 16}, {png.Width, png.Height})
        End Using
    End Sub

    <Fact>
    Public Sub FaviconOfASiteWithoutOneLeavesTheLoginWithoutIcon()
        Dim m = WithLogins("Alpha", "A")
        InLogins(m, Sub(f)
                        SelectLogin(f, "Alpha")
                        f.ConM_GetFavNetOne.PerformClick()
                    End Sub)
        ' Without a favicon on the site, the login keeps FavNET 0 and no icon bytes.
        Assert.Equal(0, Safe(1).FavNET)
        Assert.Null(Safe(1).sBytes)
    End Sub

    <Fact>
    Public Sub GeneratorMakesEachLengthAndCopies()
        Dim m = ExtrasTests.StartWithSample()
        Dim made As New List(Of String), copied As String = Nothing, okShown As Boolean = True
        Answer(Of Form31)(Sub(d)
                              ' The OK button is read at once. When the generator is opened from
                              ' the menu, there is no login to take a password into, and the test
                              ' expects the button to be hidden.
                              okShown = d.ButOK.Visible
                              For Each n In {"16", "32", "64"}
                                  d.Co_PassEX.SelectedItem = n
                                  made.Add(d.txtPassEx.Text)
                              Next
                              d.But_Copy.PerformClick()
                              copied = Clipboard.GetText()
                              d.Close()
                          End Sub)
        UI(Sub() Invoke(m, "Menu_PassGen_Click", Nothing, EventArgs.Empty))
        ' Each password length must be reached with all characters distinct. For example, "16"
        ' must give 16 different characters.
        Assert.Equal({16, 32, 64}, made.Select(Function(p) p.Distinct().Count()))
        ' But_Copy copies the text shown last, which is the 64-character password.
        Assert.Equal(made(2), copied)
        Assert.False(okShown)
    End Sub

    <Fact>
    Public Sub GeneratorNeverFallsShortAt64Characters()
        Dim made = UI(Function()
                          Using d As New Form31
                              ' Form31 is made here without being shown, and the Using block
                              ' disposes it. GetPassString(64) must give 64 distinct characters in
                              ' each of 2000 runs.
                              Return Enumerable.Range(1, 2000).Select(Function(i) CStr(Invoke(d, "GetPassString", 64))).ToList()
                          End Using
                      End Function)
        Assert.All(made, Sub(p) Assert.Equal(64, p.Distinct().Count()))
    End Sub

    <Fact>
    Public Sub GeneratedPasswordIsTakenIntoTheLogin()
        Dim m = ExtrasTests.StartWithSample()
        Dim made As String = Nothing
        ' Form31 is answered before Form33 opens it through But_Gen. Its OK click hands the
        ' 32-character password back to the login being filled.
        Answer(Of Form31)(Sub(d)
                              d.Co_PassEX.SelectedItem = "32"
                              made = d.txtPassEx.Text
                              d.ButOK.PerformClick()
                          End Sub)
        InLogins(m, Sub(f)
                        AnswerLogin(Sub(d)
                                        d.TB1.Text = "Neu"
                                        d.But_Gen.PerformClick()
                                    End Sub)
                        Invoke(f, "Intern_New")
                    End Sub)
        Assert.Equal(32, made.Length)
        Assert.Equal(made, SecureToString(Safe(1).sPass, 0))
    End Sub
End Class
