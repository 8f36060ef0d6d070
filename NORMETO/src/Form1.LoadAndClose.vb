' Runs the main form's startup, connectivity status, window title and close interception.
' Form1_Load resolves folders, reads settings and consumes a command-line file argument, either
' replacing the settings file or queueing an import. It then opens the database, restores window
' geometry and enables TimerForm6Close. That timer's single tick closes the splash form, reacts to
' Database_OpenRESULT and sets up update and menu state. Set_CONNECT and TimerCon_Tick share
' ConINet, ConnectINet_Status and Merk_ConnectINet_Status, so the status icon is redrawn only when
' connectivity changes or a redraw is forced.
Imports System.IO
Imports System.ComponentModel
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Shared ReadOnly Regbtu() As Byte = {1, 2, 3, 4, 5, 6, 7, 8}
    Private ReadOnly zDataRegistry As String = My.Resources.zDataReg
    Private ReadOnly Donate_Free As Integer = 512
    Private ReadOnly SaveKeyFolderNormeto As String = "D:\Settings\_vbKeys\"
    Friend Const Normeto6400Header As String = "NORMETO6400"
    Friend Const DefaultAESPass As String = "YOUR_AES_PASSWORD"
    Private Treekeys As Hashtable = New Hashtable
    Private ReadOnly FotoBoxStatus As Integer = 4
    Private ReadOnly PrintPri As New PrintDialog
    Private DefaultFontList As String = "Segoe UI"
    Private DefaultFontMenu As String = "Segoe UI"
    Private TreekeysLnk As Hashtable = New Hashtable

    ''' <summary>
    ''' Builds only the designer controls; all startup work waits for the Load event, so fields set
    ''' there are unset until Load has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Order matters throughout: folders are resolved before settings are read, settings before the
    ''' ASet values are used for splash and geometry, and the database opens before the deferred
    ''' import. The rest of startup goes to TimerForm6Close_Tick.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any failing statement from here on, such as a folder creation, file copy or substring,
        ' is skipped and the next one runs, so startup continues past errors until On Error GoTo 0
        ' at the end.
        On Error Resume Next

        Debug.Print("                                              ")
        Debug.Print("                                              ")
        Debug.Print(" |Adress Little ================================================================================================")
        Debug.Print(" |DatumUpdateExeStart " & DatumUpdateExeStart)

        ' NormetoDebug later keeps Status1_Sec visible and stops Set_NormetoStart_Load from
        ' enabling Timer_NormetoStart.
        If Debugger.IsAttached Then NormetoDebug = True

        Dim timerStart As DateTime = DateTime.Now
        DataLastUser = Environment.UserName
        UserCommand = Command()
        OpenNextInstanz_Autostart_Save = ""
        ' XUSER depends only on whether this marker file exists in ExeFolder.
        If File.Exists(ExeFolder & "normeto.allkey.txt") Then
            XUSER = True
        Else
            XUSER = False
        End If

        Symbol.Visible = False
        SymbolBlatt.Visible = False
        PanelCal.Visible = False
        DMenu.Visible = False
        Menu_GRP.Visible = False
        PanelColor.Visible = False

        ' Portable mode is detected by a PDF named after the assembly beside the executable; it
        ' picks the icon, where settings live, and turns off command-line handling and
        ' UpdateInfVersion.
        If File.Exists(AddBackS(My.Application.Info.DirectoryPath) & My.Application.Info.AssemblyName & ".pdf") Then
            DataPortable = True

            Icon = My.Resources.adrlp

        Else
            DataPortable = False
            Icon = My.Resources.normeto_org
        End If

        ' Each special folder is created if missing; if it still does not exist afterwards, the
        ' desktop folder is used instead.
        WinDocFolder = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        If Not Directory.Exists(WinDocFolder) Then Directory.CreateDirectory(WinDocFolder)
        If Not Directory.Exists(WinDocFolder) Then WinDocFolder = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))

        WinFotoFolder = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures))
        If Not Directory.Exists(WinFotoFolder) Then Directory.CreateDirectory(WinFotoFolder)
        If Not Directory.Exists(WinFotoFolder) Then WinFotoFolder = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))

        WinStartupFolder = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.Startup))
        ' In a single-line If, the statement after the colon also belongs to Then, so the fallback
        ' autostart folder is created only when the Startup path came back empty.
        If WinStartupFolder = "" Then WinStartupFolder = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & "autostart\" : Directory.CreateDirectory(WinStartupFolder)

        ExeFolder = AddBackS(My.Application.Info.DirectoryPath)
        ExeFile = "normeto.exe"

        If DataPortable = True Then
            SettingsFolder = ExeFolder
        Else
            ' In installed mode, settings live in the Normeto6 folder under ApplicationData, created
            ' when missing.
            SettingsFolder = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & "Normeto6" & "\"
            If Not Directory.Exists(SettingsFolder) Then Directory.CreateDirectory(SettingsFolder)
        End If
        ' Unlike SettingsFolder, this path always points under ApplicationData, even in portable
        ' mode.
        SettingsFolderInf = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & "Normeto6" & "\"

        TempFolder_START_LOCK()

        'Tabelle laden
        Load_UTF8_Table()

        IconFolder = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & "Normeto6" & "\Desktop\"
        If Not Directory.Exists(IconFolder) Then Directory.CreateDirectory(IconFolder)
        ' The hidden attribute is reapplied on every start, including when the folder already
        ' existed.
        IO.File.SetAttributes(IconFolder, FileAttributes.Hidden Or FileAttributes.Directory)

        DataFile = "normeto.adbx"
        SettingsFile = "normeto.dat"
        NetWorkFile = "normeto.netw"
        CalFile = "normeto.akal"

        CatAlleText = "Alle Logins"

        DatabaseSet_DataFolder()

        ' An empty database starts with the update menu hidden; TimerForm6Close_Tick decides its
        ' final visibility.
        If DataSumme = 0 Then Menu_Aktuell.Visible = False

        OLD_NoPassReadOnlyButton = False

        Dim S As String
        ' First pass over the command line: every ANF occurrence is removed and the rest is
        ' treated as a path. An AES settings file replaces the existing settings file only when
        ' one already exists. Clearing UserCommand consumes the argument, so the second pass below
        ' ignores it.
        If UserCommand <> "" And DataPortable = False Then
            Dim autoImport As String = UserCommand.Replace(ANF, "")
            If File.Exists(autoImport) Then
                If Database_Crypt_IsAESFile(AES_Setting, autoImport) Then
                    If File.Exists(SettingsFolder & SettingsFile) Then
                        SafeDelete(SettingsFolder & SettingsFile)
                        File.Copy(autoImport, SettingsFolder & SettingsFile)
                        UserCommand = ""
                    End If
                End If
            End If
        End If

        ' Second pass: a remaining argument that is an AES export file is kept in S and imported
        ' only after the database has opened (see the block that tests S). Otherwise the argument
        ' stays in UserCommand.
        S = ""
        If UserCommand <> "" And DataPortable = False Then
            Dim Source_AlrxImport As String = UserCommand.Replace(ANF, "")

            If File.Exists(Source_AlrxImport) Then
                If Database_Crypt_IsAESFile(AES_Export, Source_AlrxImport) Then
                    S = Source_AlrxImport
                    UserCommand = ""
                End If
            End If
        End If

        ' The settings file is read into ASet here, after Setting_Reset, so the copy made above is
        ' the one loaded; everything below that reads ASet depends on this.
        Setting_Reset()
        Setting_OpenAsByte(SettingsFolder & SettingsFile, False)

        Status_PanelInfo_STARTNULL()
        Status_PanelInfo_Image()

        ' Form.Opacity takes values from 0 to 1 and clamps larger values, so 100 means fully
        ' opaque. Super start shows the main form at once with no animation; otherwise the splash
        ' form is shown unless Form6ON is already set.
        If ASet.f7_SuperStart = True Then
            Me.Opacity = 100
            ASet.f7_StartAni = False
        Else
            If Form6ON = False Then
                Form6.Show()
                Form6.Refresh()
            Else
                Me.Opacity = 100
            End If

        End If

        ' Characters 6 to 9 of DatumUpdateExeStart are taken; for a dd.MM.yyyy string that is the
        ' four-digit year. A shorter string throws, and the line is skipped by the error handler.
        Status1_Copy.Text = "© Adress Little " & DatumUpdateExeStart.Substring(6, 4)

        FotoBox.AllowDrop = True

        ' READOK is preset so that, unless Database_Start stores another result,
        ' TimerForm6Close_Tick takes its success branch.
        Database_OpenRESULT = OpenResult_READOK
        Database_Start()

        isStart = True

        ' Saved geometry is applied and, only in Normal state, clamped to the primary screen's
        ' working area. For example, a working area 1040 high and a saved height of 1200 give Top
        ' 0 and Height 1040. Width is shrunk without moving Left. Start minimized takes precedence
        ' over maximized.
        If Me.Width > 0 Then
            Me.Left = ASet.f1_Left
            Me.Top = ASet.f1_Top
            Me.Width = ASet.f1_Width
            Me.Height = ASet.f1_Height
            If Me.WindowState = FormWindowState.Normal Then
                If Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                    Me.Top = 0
                    Me.Height = Screen.PrimaryScreen.WorkingArea.Height
                End If
                If Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
                    Me.Width = Screen.PrimaryScreen.WorkingArea.Width
                End If
            End If
            If ASet.f7_chkMini = True Then
                Me.WindowState = FormWindowState.Minimized
            Else
                If ASet.f1_WindowMax = True Then
                    Me.WindowState = FormWindowState.Maximized
                Else
                    Me.WindowState = FormWindowState.Normal
                End If
            End If
        End If
        ' The portable-database warning is shown once per start because the name is cleared right
        ' after.
        If PortableInfoNotLoad <> "" And DataSumme > 0 Then
            MSG_SHOW(Me, 1, 3, 1, "Die Portable-Version der Datenbank " & ANF & PortableInfoNotLoad & ANF & " sollte nicht mit der Setup-Version geladen werden.", "")
            PortableInfoNotLoad = ""
        End If
        ' The form is refreshed and the UI thread paused for one second so the window paints
        ' before the import runs synchronously on this thread.
        If S <> "" Then
            Me.Refresh()
            Threading.Thread.Sleep(1000)
            Status_PanelInfo("Datensätze importieren ...", 0)
            Threading.Thread.Sleep(100)
            ImportAlrx(S)
            Status_PanelInfo_Off(0, False)
        End If
        Safe_Menu()
        PicL_Visible = True
        isFullStart = True
        ' The label is padded to 30 characters. Elapsed
        ' milliseconds are right-aligned in 4 characters.
        Debug.Print(" |Datenbank komplett".PadRight(30, " ") & CStr(CInt(DateTime.Now.Subtract(timerStart).TotalMilliseconds)).PadLeft(4, " ") & " ms")
        Debug.Print("            ")

        If NormetoDebug = False Then Status1_Sec.Visible = False

        ' Enabling this timer hands the rest of startup to TimerForm6Close_Tick, which runs after
        ' Load returns and the form is shown.
        TimerForm6Close.Enabled = True
        On Error GoTo 0
    End Sub

    Private Sub TimerForm6Close_Tick(sender As Object, e As EventArgs) Handles TimerForm6Close.Tick

        ' Disabled first, so the tick runs exactly once.
        TimerForm6Close.Enabled = False
        TimerForm6Close.Stop()
        ' With no records the start panels are hidden before the splash closes. Only a writable
        ' empty database gets the greeting, and PanelA/PanelB are shown again only when records
        ' exist and the database is writable.
        If DataSumme = 0 Then
            PanelStartLab.Visible = False
            PanelStartPic.Visible = False
            PanelA.Visible = False
            PanelB.Visible = False
        End If

        Form6_Shutdown()

        If DataSumme = 0 And Schreibschutz = False Then Database_Greeting()
        If DataSumme > 0 Then
            If Schreibschutz = False Then
                PanelA.Visible = True
                PanelB.Visible = True
            End If
            If DataPortable = False Then UpdateInfVersion()
            ' The seven-day calendar and birthday display run only when no file is queued in
            ' OpenFileNextInstanz.
            If OpenFileNextInstanz = "" Then
                If OpenFileNextInstanz = "" Then If ASet.f7_Cal7DaysStart = True Then Intern_Cal7Days()
                If ASet.f7_chkGeburt = True Then Birthday_ShowTime(True)
            End If
        End If
        Me.Cursor = Cursors.Default
        Dim DialogBKP As Boolean
        ' Every failure case sets isStart, puts the database path in the title and shows an error
        ' status. DialogBKP is True for unknown format, open failure, too many records and network
        ' folder, which offers a backup restore below. It is False for wrong password and user
        ' cancel.
        Select Case Database_OpenRESULT

            Case OpenResult_FORMAT
                isStart = True
                Me.Text = "Adress Little - Dateiformat unbekannt ... " & DataFolder & DataFile
                Status_SetInfo("Die Datei " & ANF & DataFile & ANF & " besitzt ein unbekanntes Format oder ist beschädigt!", "")
                Status_PanelInfo("Fehler Dateiformat!", 0)
                Set_SplitterColor_WhiteOrDark(0)
                DialogBKP = True
            Case OpenResult_NOPASS
                isStart = True
                Me.Text = "Adress Little - Zugriff verweigert ... " & DataFolder & DataFile
                Status_SetInfo("Der Zugriff auf die Datenbank wurde aus Sicherheitsgründen verweigert! Falsches Passwort oder Schlüsseldatei?", "")
                Status_PanelInfo("Zugriff verweigert!", 0)
                Set_SplitterColor_WhiteOrDark(0)
                DialogBKP = False
            Case OpenResult_OPENDB
                isStart = True
                Me.Text = "Adress Little - Öffnen der Datenbank fehlgeschlagen ... " & DataFolder & DataFile
                Status_SetInfo("Die Datenbank konnte nicht korrekt geöffnet werden!", "")
                Status_PanelInfo("Öffnen der Datenbank!", 0)
                Set_SplitterColor_WhiteOrDark(0)
                DialogBKP = True
            Case OpenResult_OPENAZ
                isStart = True
                Me.Text = "Adress Little - Öffnen der Datenbank fehlgeschlagen ... " & DataFolder & DataFile
                Status_SetInfo("Die Anzahl der Datensätze überschreitet die Grenze von 8.192 Stück!", "")
                Status_PanelInfo("Anzahl überschritten!", 0)
                Set_SplitterColor_WhiteOrDark(0)
                DialogBKP = True
            Case OpenResult_NETDIR
                isStart = True
                Me.Text = "Adress Little - Netzwerkadresse erkannt ... " & DataFolder
                Status_SetInfo("Der Programmordner und Datenbankordner dürfen keine Netzwerkadresse enthalten.", "")
                Status_PanelInfo("Netzwerkadresse erkannt!", 0)
                Set_SplitterColor_WhiteOrDark(0)
                DialogBKP = True
            Case OpenResult_ESC
                isStart = True
                Me.Text = "Adress Little - Zugriff verweigert ... " & DataFolder & DataFile
                Status_SetInfo("Der Zugriff auf die Datenbank wurde aus Sicherheitsgründen verweigert! Abbruch durch Nutzer.", "")
                Status_PanelInfo("Zugriff verweigert!", 0)
                Set_SplitterColor_WhiteOrDark(0)
                DialogBKP = False
            ' Success path: an info.xbkp marker in the backup folder triggers
            ' Database_Restore_OpenBkpfile. The marker is deleted whether or not a backup name
            ' came back.
            Case Else
                Status_PanelInfo_Off(0, True)
                Menu_Set()
                DialogBKP = False
                If Schreibschutz = False Then
                    If File.Exists(ASet.f7_BackupFolder & "info.xbkp") Then
                        Dim S1 As String = Database_Restore_OpenBkpfile()
                        If S1 <> "" Then
                            MSG_SHOW(Me, 1, 1, 1, "Das Backup " & ANF & GetFileNameofPathwithoutExt(S1) & ANF & " wurde wiederhergestellt.", "Backup")
                        End If
                        File.Delete(ASet.f7_BackupFolder & "info.xbkp")
                    End If
                End If
        End Select
        ' A restore is offered only on a writable database, with backups enabled, the backup
        ' folder present and at least one backup file; answering JA opens the restore dialog.
        If Schreibschutz = False Then
            If DialogBKP = True Then
                DataSave = False
                If Directory.Exists(ASet.f7_BackupFolder) And ASet.f7_BackNO = False And BackupFileAnz() > 0 Then
                    Dim i As Integer = MSG_SHOW(Me, 3, 2, 3, "Möchten Sie versuchen ein Backup wiederherzustellen?", "")
                    If i = JA Then Database_RestoreDialog(False, False)
                End If
            End If
        End If
        PanelStartLab.Visible = True
        PanelStartPic.Visible = True

        Set_CONNECT(True)
        ' Update menu rule: with update checking on and online, the menu reads as a check and
        ' UpdateWorker starts unless already busy. With checking off and not offline it shows
        ' "&Update?". Otherwise, or when read-only or empty, it is hidden. The ampersand marks the
        ' access key.
        If Schreibschutz = False And DataSumme > 0 Then
            If ASet.f7_ChkUpdate = True Then
                If ConnectINet_Status = True Then
                    Menu_Aktuell.Text = "Auf &Update prüfen ..."
                    Menu_Aktuell.Visible = True
                    If UpdateWorker.IsBusy <> True Then UpdateWorker.RunWorkerAsync()
                Else
                    Menu_Aktuell.Visible = False
                End If
            Else
                If ASet.f7_OFFLINE = True Then
                    Menu_Aktuell.Visible = False
                Else
                    Menu_Aktuell.Text = "&Update?"
                    Menu_Aktuell.Visible = True
                End If
            End If
        Else
            Menu_Aktuell.Visible = False
        End If
        ' May arm Timer_NormetoStart; it depends on ConnectINet_Status, which Set_CONNECT has just
        ' refreshed.
        Set_NormetoStart_Load()
        If Schreibschutz = False Then
            If DataSumme > 0 Then Menu_ON()
            Menu_Set()
        Else
            Menu_Aktuell.Visible = False
            Menu_Schreibschutz()
        End If
    End Sub

    ''' <summary>
    ''' The attribute keeps the JIT from inlining or optimizing this method. It does nothing unless
    ''' a fixed Res2.txt exists.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Sub Form1_Resource()
        On Error Resume Next
        If File.Exists("D:\vbNET\Normeto\Res2.txt") Then

            Dim i, j As Integer
            Dim c As Integer = 0
            ' Arrays are used from index 1; element 0 stays Nothing and acts as a placeholder.
            Dim S(c) As String
            Dim I0 As Integer = 0
            Dim Text2(I0) As String

            'RESOURCETEXTE ZÄHLEN
            Dim rsDialog As System.Resources.ResourceSet = My.Resources.Resources.ResourceManager.GetResourceSet(System.Globalization.CultureInfo.CurrentCulture, True, True)
            Dim reDialog As System.Collections.IEnumerator = rsDialog.GetEnumerator
            Dim RText As String = "D:\vbNET\Normeto\Res1.txt"

            If File.Exists(RText) Then File.Delete(RText)
            j = FreeFile()
            FileOpen(j, RText, OpenMode.Binary, OpenAccess.Write)

            Dim temp As String
            ' Every non-empty resource key is stored lower-cased and trimmed, and c ends as the
            ' key count.
            While reDialog.MoveNext
                temp = CType(reDialog.Current, DictionaryEntry).Key.ToString
                If temp <> "" Then
                    c += 1
                    ReDim Preserve S(c)
                    S(c) = temp.ToLower.Trim
                End If
            End While

            Dim txt(c) As String
            For i = 1 To c
                txt(i) = S(i)
            Next
            ' txt is a copy of S used as the sort key, so S is reordered into the same sorted
            ' order. Element 0 is Nothing, sorts first and stays in place.
            Array.Sort(txt, S)

            For i = 1 To c
                FilePut(j, S(i) & vbNewLine)
            Next
            ' After the key lines, the count c is written as a binary integer.
            FilePut(j, c)
            FileClose(j)

            'EXCEL-TEXTE LADEN
            Dim reader As System.IO.StreamReader
            reader = New System.IO.StreamReader("D:\vbNET\Normeto\Res2.txt", System.Text.Encoding.UTF8)

            Dim line As String
            Do
                line = reader.ReadLine
                Debug.Print(line)
                If line IsNot Nothing Then
                    ' Each Res2 line is reduced to its file name without extension and trimmed,
                    ' then collected in Text2 from index 1.
                    Dim Text1 As String = GetFileNameofPathwithoutExt(line).Trim
                    I0 += 1
                    ReDim Preserve Text2(I0)
                    Text2(I0) = Text1
                End If
            Loop Until line Is Nothing
            reader.Close()

            'RESOURCETEXT FINDEN
            Dim RText2 As String = "D:\vbNET\Normeto\Res3.txt"

            If File.Exists(RText2) Then File.Delete(RText2)
            j = FreeFile()
            FileOpen(j, RText2, OpenMode.Binary, OpenAccess.Write)

            ' Each Res2 name is compared exactly, case-sensitively, against the lower-cased keys;
            ' names with no match are written to Res3, followed by the key count.
            For n As Integer = 1 To I0
                Dim found As Integer = 0
                For i = 1 To c
                    If Text2(n) = S(i) Then found = i : Exit For
                Next
                If found = 0 Then FilePut(j, Text2(n) & vbNewLine)
            Next
            FilePut(j, c)
            FileClose(j)

        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Clicking the connection status toggles offline mode after a confirmation. Entering offline
    ''' mode is offered only while a connection is currently detected.
    ''' </summary>
    Private Sub Status1_iNet_Click(sender As Object, e As EventArgs) Handles Status1_iNet.Click
        If ASet.f7_OFFLINE = True Then
            Dim DR As Integer = MSG_SHOW(Me, 3, 2, 3, "Möchten Sie den Modus " & ANF & "Offline arbeiten" & ANF & " beenden?", "")

            If DR = JA Then
                ' Set_CONNECT may switch offline mode back on when the database is read-only, so
                ' the menu branch below reads the flag again.
                ASet.f7_OFFLINE = False
                Set_CONNECT(False)

                Menu_Set()
                If Schreibschutz = False Then
                    If ASet.f7_OFFLINE = True Then
                        Menu_Aktuell.Visible = False
                    Else
                        Menu_Aktuell.Text = "&Update?"
                        Menu_Aktuell.Visible = True
                    End If
                Else
                    Menu_Aktuell.Visible = False
                End If
            End If
        Else
            If ConnectINet_Status = True Then
                Dim DR As Integer = MSG_SHOW(Me, 3, 2, 3, "Möchten Sie den Modus " & ANF & "Offline arbeiten" & ANF & " starten?", "")

                If DR = JA Then
                    ASet.f7_OFFLINE = True
                    Set_CONNECT(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Read-only forces offline mode. Offline turns off update checking, stops polling and shows
    ''' the offline icon. Online sets ConINet so the immediate TimerCon_Tick call redraws the icon
    ''' even if connectivity looks unchanged. That call runs synchronously, so ConnectINet_Status is
    ''' current when the MenuChk block reads it.
    ''' </summary>
    Private Sub Set_CONNECT(Optional MenuChk As Boolean = False)
        If Schreibschutz = True Then ASet.f7_OFFLINE = True
        If ASet.f7_OFFLINE = True Then
            ASet.f7_ChkUpdate = False
            Menu_Aktuell.Visible = False
            ConINet = False
            TimerConnect.Stop()
            TimerConnect.Enabled = False
            ConnectINet_Status = False
            ' Merk is set to True while the status is False, so the stored and current values
            ' differ until the next poll.
            Merk_ConnectINet_Status = True
            Status1_iNet.Image = My.Resources.net_workoff
            Status1_iNet.Text = ANF & "Offline arbeiten" & ANF & " aktiv!"
            Status1_iNet.ToolTipText = ANF & "Offline arbeiten" & ANF & " ist aktiv ..."
            Status1_iNet.Visible = True
        Else
            ConINet = True
            Status1_iNet.Text = ""
            Status1_iNet.Visible = True
            TimerConnect.Enabled = True
            TimerConnect.Start()
            TimerCon_Tick()
            If MenuChk = True Then
                If Schreibschutz = False Then
                    If ASet.f7_ChkUpdate = True Then
                        If ConnectINet_Status = True Then
                            Menu_Aktuell.Text = "Auf &Update prüfen ..."
                            Menu_Aktuell.Visible = True
                            If UpdateWorker.IsBusy <> True Then UpdateWorker.RunWorkerAsync()
                        Else
                            Menu_Aktuell.Visible = False
                        End If
                    Else
                        If ASet.f7_OFFLINE = True Then
                            Menu_Aktuell.Visible = False
                        Else
                            Menu_Aktuell.Text = "&Update?"
                            Menu_Aktuell.Visible = True
                        End If
                    End If
                Else
                    Menu_Aktuell.Visible = False
                End If
            End If
        End If
        Menu_Set()
    End Sub

    ''' <summary>
    ''' Polls Win32Api.IsConnectionAvailable, but updates the icon only when the result differs from
    ''' Merk or ConINet forces it; ConINet is then cleared. Losing the connection also turns off
    ''' f7_ChkUpdate in the settings.
    ''' </summary>
    Private Sub TimerCon_Tick()
        ConnectINet_Status = Win32Api.IsConnectionAvailable()
        If Merk_ConnectINet_Status <> ConnectINet_Status Or ConINet = True Then
            Merk_ConnectINet_Status = ConnectINet_Status
            ConINet = False
            If ConnectINet_Status = True Then
                Status1_iNet.Image = My.Resources.net_online
                Status1_iNet.Text = ""
                Status1_iNet.ToolTipText = "Internet verfügbar ..."
                ' Menu_Set runs only when Menu_HelpMore's visibility disagrees with the new
                ' connection state.
                If Menu_HelpMore.Visible = False Then Menu_Set()
            Else
                Status1_iNet.Image = My.Resources.net_offline
                Status1_iNet.Text = ""
                Status1_iNet.ToolTipText = "Internet NICHT verfügbar ..."
                ASet.f7_ChkUpdate = False
                If Menu_HelpMore.Visible = True Then Menu_Set()
            End If
        End If
    End Sub

    Private Sub TimerConnect_Tick(sender As Object, e As EventArgs) Handles TimerConnect.Tick
        TimerCon_Tick()
    End Sub

    ''' <summary>
    ''' The start timer is armed only when online, not in offline mode and not under a debugger.
    ''' </summary>
    Private Sub Set_NormetoStart_Load()
        If ConnectINet_Status = True Then
            If ASet.f7_OFFLINE = False Then
                If NormetoDebug = False Then
                    Timer_NormetoStart.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One-shot download of Url_NormetoStart into a GUID-named temp file with no UI, a 2000 ms
    ''' timeout and overwrite on. The file is deleted right away, and any error is ignored.
    ''' </summary>
    Private Sub Timer_NormetoStart_Tick(sender As Object, e As EventArgs) Handles Timer_NormetoStart.Tick
        On Error Resume Next
        Timer_NormetoStart.Enabled = False
        Dim S As String = TempFolder & Guid.NewGuid.ToString
        My.Computer.Network.DownloadFile(Url_NormetoStart, S, "", "", False, 2000, True)
        If File.Exists(S) Then File.Delete(S)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds the title from the enabled parts, joined with SK. Any portable suffix and the
    ''' database name framed by SA2/SA1 come first, then the data folder, backup folder and program
    ''' folder. Read-only replaces the whole title.
    ''' </summary>
    Private Sub Form1_WindowTitle(ByVal nInfo As Integer)
        On Error Resume Next
        Dim S As String = "Adress Little"
        If DataPortable = True Then S &= " Portable"
        Dim SR As String = "DATENBANK IST SCHREIBGESCHÜTZT!"
        Dim SVZ As String = "  "
        Dim SK As String = "  |  "
        Dim SA1 As String = " «"
        Dim SA2 As String = "» "
        Dim SDB As String = SVZ & SA2 & ASet.f1_NameBezDB & SA1
        Select Case nInfo
            Case WindowsTitleNormal
                Dim cInfo As Integer = 0
                If ASet.f1_TitleDB = True Then
                    cInfo += 1
                    If DataPortable = True Then
                        S &= SDB & SK & RemBackS(DataFolder)
                    Else
                        ' Folders under Documents show as Dokumente\ plus the rest of the path.
                        If DataFolder.Contains(WinDocFolder) Then
                            S &= SDB & SVZ & SK & "Dokumente\" & RemBackS(Replace(DataFolder, WinDocFolder, ""))
                        Else
                            Dim DataF As String

                            ' Other paths with more than three parts are shortened to the first
                            ' part, "..", and the last two parts. For example, E:\a\b\c\d has five
                            ' parts and shows its drive part, .., c and d; paths with three or
                            ' fewer parts show in full.
                            Dim Pf As String() = Split(RemBackS(DataFolder), "\")
                            Dim Pu As Integer = UBound(Pf) + 1

                            If Pu > 3 Then
                                DataF = AddBackS(Pf(0)) & ".." & "\" &
                                        AddBackS(Pf(Pu - 2)) & Pf(Pu - 1)
                            Else
                                DataF = DataFolder
                            End If
                            S &= SDB & SK & RemBackS(DataF)
                        End If
                    End If
                    'NetworkDrive
                    If DataNetDrive = True Then S &= "\" & "(Netzlaufwerk)"
                End If
                If ASet.f1_TitleBkp = True Then
                    cInfo += 1
                    If Schreibschutz = False Then
                        If ASet.f7_BackNO = False Then
                            If Directory.Exists(ASet.f7_BackupFolder) Then
                                ' The backup count is appended only when positive;
                                ' Database_Backup_MaxAnz is called again for the text.
                                Dim BkpMax As Integer = Database_Backup_MaxAnz()
                                If BkpMax > 0 Then
                                    S &= SK &
                                            RemBackS(ASet.f7_BackupFolder).Replace(WinDocFolder, "Dokumente\") &
                                            " (" & Database_Backup_MaxAnz() & ")"
                                Else
                                    S &= SK &
                                            RemBackS(ASet.f7_BackupFolder.Replace(WinDocFolder, "Dokumente\"))
                                End If

                            End If
                        End If
                    End If
                End If
                If ASet.f1_TitleExe = True Then
                    cInfo += 1
                    S &= SK & RemBackS(ExeFolder)
                End If
                If Schreibschutz = True Then
                    S = "Adress Little - " & SR
                End If
            Case WindowsTitleLaden
                If DataFolder.Contains(WinDocFolder) Then
                    S = "Adress Little - Datenbank " & ANF & "Dokumente\" & RemBackS(Replace(DataFolder, WinDocFolder, "")) & ANF & " wird geladen ..."
                Else
                    S = "Adress Little - Datenbank " & ANF & RemBackS(DataFolder) & ANF & " wird geladen ..."
                End If
            Case WindowsTitleBeenden
                If Neustart = True Then
                    S = "Adress Little wird neu gestartet ... Einen Moment bitte ..."
                Else
                    S = "Adress Little wird beendet ..."
                End If
            Case Else
                S = "Adress Little"
        End Select
        Me.Text = S
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' One-shot trial check. DateDiff with "d" counts day boundaries from the parsed
    ''' DatumUpdateExeStart to now. At 31 days the form closes after the message; at exactly 30 it
    ''' keeps running.
    ''' </summary>
    Private Sub TimerTestversion_Tick(sender As Object, e As EventArgs) Handles TimerTestversion.Tick
        TimerTestversion.Enabled = False
        TimerTestversion.Stop()
        Dim odays As Long = DateDiff("d", CDate(DatumUpdateExeStart), Now)
        Debug.Print(" |" & MethodBase.GetCurrentMethod.Name & " DAYS=" & odays)

        If odays > 30 Then
            MSG_SHOW(Me, 1, 3, 1, "Diese Testversion von Adress Little ist veraltet und kann nicht mehr verwendet werden.", "Adress Little - Testversion")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Unless NoWaitShutdown is True, every close request is cancelled and passed to Form1_Shutdown
    ''' with the CloseReason name, such as UserClosing. The window only actually closes once that
    ''' flag is set.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If NoWaitShutdown = True Then
            e.Cancel = False
        Else
            e.Cancel = True
            Form1_Shutdown(e.CloseReason.ToString)
        End If
    End Sub

End Class
