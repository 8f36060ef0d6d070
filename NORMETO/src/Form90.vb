Imports System.ComponentModel
Imports System.IO

Public Class Form90
    ''' <summary>
    ''' Direction of the sliding load bar (True moves it left), also reused as the blink phase of
    ''' the update button.
    ''' </summary>
    Dim LabXX As Boolean
    ''' <summary>
    ''' Ends both animation loops at their next pass and makes the download completion handler do
    ''' nothing; set on closing and after the version check, and cleared when a download starts.
    ''' </summary>
    Dim LabOut As Boolean
    ''' <summary>
    ''' Counts clicks on the Normeto label; PictureNORMETO_Click reacts only when it is exactly 4.
    ''' </summary>
    Dim PictureNORMETO_Ich As Integer

    Dim IsUpdate As Boolean
    Dim IsUpdateCheck As Boolean
    ''' <summary>
    ''' Setup path handed from the download worker to its completion handler, which tests it with
    ''' File.Exists.
    ''' </summary>
    Dim IsUpdateExeSetup As String
    Dim IsERRUpdate As Boolean
    Dim IsNewVersionUpdate As String
    Dim StartAnimation As Boolean
    ''' <summary>
    ''' The path fields below are assigned in BkUpdate_DoWork, so a download only has valid paths
    ''' after a version check has run.
    ''' </summary>
    Dim Url_UpdateExe As String
    Dim vFolderFile As String
    Dim iFolderFile As String
    Dim uFolderFile As String

    Private Sub Form90_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Reset to False in Form90_FormClosing.
        Grund.InWork = True

        Normeto.Text = "Adress Little " & My.Application.Info.Version.ToString
        Bez01.Text = Grund.DatumUpdateExeStart
        Bez04.Text = "max. " & Format(Grund.DataMax, "#,000") & " Datensätze"


        Set_Color()

        Select Case Grund.Spender
            Case True
                Bez100.Text = "Spenderversion für:" & vbCrLf & Grund.SpenderKurz.Replace("*", "")
            Case False
                Bez100.Text = ""
        End Select

        ' Without update mode the window is cut to just below LabSize, which hides the update
        ' button and load panel.
        If Grund.Form90Update = False Then
            ClientSize = New Size(ClientSize.Width, LabSize.Top + (LabSize.Height * 2))
            But_Update.Visible = False
            Label2.Visible = False
            PanelLoad.Visible = False
        Else
            Text = "Auf Update prüfen ..."
            Icon = My.Resources.ico_update
        End If

        ProLab.Left = 0
        ' Bar width is proportional to the records used. Example: panel 200, DataMax 1000,
        ' DataSumme 250 gives 50. At or above DataMax it fills the panel, and zero or negative
        ' gives a 1-pixel stub.
        If Grund.DataSumme > 0 Then
            If Grund.DataSumme < Grund.DataMax Then
                ProLab.Width = (ProPanel.Width / Grund.DataMax) * Grund.DataSumme
            Else
                ProLab.Width = ProPanel.Width
            End If
        Else
            ProLab.Width = 1
        End If

        If Grund.Spender Then
            LabAutor.Text = "© " & Grund.Autor & " 1994 - 2025"
        Else
            LabAutor.Text = "Freeware" & vbCrLf & " © " & Grund.Autor & " 1994 - 2025"
        End If

        Form90_IconImage()
        Form90_Donate()
        ' Starts the animation loop in every mode; without a check it keeps sliding until LabOut
        ' is set on closing.
        Ani_LabXX_Download()

        ' The check is started from the first timer tick rather than from Load itself, so Load
        ' finishes first.
        If Grund.Form90Update Then
            TimerStart.Enabled = True
            TimerStart.Start()
        End If

        If Grund.ConnectINet_Status = False Then
            But_Update.Text = "Keine Internetverbindung vorhanden!"
        End If

    End Sub
    Private Sub Form90_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape is ignored while a version check is running.
        If e.KeyCode = Keys.Escape And Not IsUpdateCheck Then Me.Close() : Exit Sub
    End Sub
    Private Sub Form90_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        On Error Resume Next

        ' CancelAsync only requests cancellation; the workers may still complete after this.
        If BkUpdate.IsBusy Then
            BkUpdate.CancelAsync()
        End If
        If BkDownload.IsBusy Then
            BkDownload.CancelAsync()
        End If

        Grund.InWork = False
        ' Setting LabOut makes the running animation loops exit on their next pass.
        LabOut = True
        System.Threading.Thread.Sleep(100)

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' For donor versions, draws a 16x16 badge at (2,2) onto the 64-pixel program bitmap (portable
    ''' or installed variant) and shows the result.
    ''' </summary>
    Private Sub Form90_IconImage()

        On Error Resume Next

        If Grund.Spender Then

            Dim imageImg As Image = My.Resources.vip_info
            Dim bitmapImg As Bitmap = New Bitmap(imageImg)

            Dim bitmapXXX As Bitmap
            If Grund.DataPortable Then
                bitmapXXX = My.Resources.adrlp_064
            Else
                bitmapXXX = My.Resources.normeto_064
            End If

            Dim g_xxx = Graphics.FromImage(bitmapXXX)
            With g_xxx
                .DrawImage(bitmapImg, New Rectangle(2, 2, 16, 16))
            End With
            g_xxx.Dispose()
            bitmapImg.Dispose()

            PictureNORMETO.Image = bitmapXXX

        End If

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Fills ListD from the spenden resource split at each period, restoring the period on each
    ''' entry, then appends a closing entry. The loop stops when i reaches UBound, so the text after
    ''' the last period is not added. Example: "A. B. C." splits into four parts (UBound 3) and
    ''' yields "A.", " B.", " C.".
    ''' </summary>
    Private Sub Form90_Donate()

        On Error Resume Next

        With ListD

            Dim enc As System.Text.Encoding = System.Text.Encoding.Default

            Dim Vorgang As String = My.Resources.spenden
            Dim word() As String

            word = Vorgang.Split(".")

            Dim i As Integer

            Do
                Vorgang = word(i)
                i = i + 1
                Dim Data10cv As New ListViewItem(Vorgang & ".", 0)
                Data10cv.Tag = ""

                Dim lvi10 As ListViewItem = Data10cv
                .Items.AddRange(New ListViewItem() {lvi10})

            Loop Until i = UBound(word)

            Dim Data100cv As New ListViewItem("u. a.", 0)
            Data100cv.Tag = ""

            Dim lvi100 As ListViewItem = Data100cv
            .Items.AddRange(New ListViewItem() {lvi100})

            ' Any error raised while filling, which Resume Next would otherwise hide, replaces the
            ' list with a single thank-you entry.
            If (Err.Number > 0) Then

                .Items.Clear()
                Dim DataClear As New ListViewItem("Danke!", 0)
                DataClear.Tag = ""

                Dim lvic As ListViewItem = DataClear
                .Items.AddRange(New ListViewItem() {lvic})
            End If

            ' Width -1 sizes the column to its longest item.
            .Columns(0).Width = -1

        End With

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Applies the f7 background and foreground colours to the form and its labels; dark mode
    ''' additionally recolours the button, load bar and list.
    ''' </summary>
    Private Sub Set_Color()

        BackColor = Grund.ASet.f7_Color0

        Normeto.BackColor = Grund.ASet.f7_Color0
        Normeto.ForeColor = Grund.ASet.f7_Color1

        Bez01.BackColor = Grund.ASet.f7_Color0
        Bez01.ForeColor = Grund.ASet.f7_Color1

        Bez04.BackColor = Grund.ASet.f7_Color0
        Bez04.ForeColor = Grund.ASet.f7_Color1

        Bez06.BackColor = Grund.ASet.f7_Color0
        Bez06.ForeColor = Grund.ASet.f7_Color1

        Bez100.BackColor = Grund.ASet.f7_Color0
        Bez100.ForeColor = Grund.ASet.f7_Color1

        LabAutor.BackColor = Grund.ASet.f7_Color0
        LabAutor.ForeColor = Grund.ASet.f7_Color1

        If Grund.ASet.f1_DarkMode Then

            But_Update.FlatAppearance.MouseOverBackColor = Color.FromArgb(10, 10, 10)
            But_Update.FlatAppearance.BorderColor = Color.FromArgb(38, 38, 38)

            PanelLoad.BackColor = Color.FromArgb(10, 10, 10)
            LabLoad.BackColor = Color.Orange

            Label1.BackColor = Color.FromArgb(10, 10, 10)
            Label2.BackColor = Color.FromArgb(10, 10, 10)

            ListD.BackColor = Color.FromArgb(10, 10, 10)
            ListD.ForeColor = Color.White

        End If

    End Sub
    Private Sub TimerStart_Tick(sender As Object, e As EventArgs) Handles TimerStart.Tick

        ' One-shot: the timer is disabled before the check so it never repeats.
        TimerStart.Enabled = False
        UpdateVersion()

    End Sub
    Private Sub Normeto_Click(sender As Object, e As EventArgs) Handles Normeto.Click
        PictureNORMETO_Ich += 1
    End Sub
    Private Sub PictureNORMETO_Click(sender As Object, e As EventArgs) Handles PictureNORMETO.Click
        ' Swaps the picture only after exactly four label clicks; further clicks move past 4 and
        ' disable it.
        If PictureNORMETO_Ich = 4 Then
            PictureNORMETO.Image = My.Resources.ich
        End If
    End Sub

    Private Sub But_Update_Click(sender As Object, e As EventArgs) Handles But_Update.Click

        ' Tag 0 with no check running starts a new check, Tag 100 opens Grund.Url_Update and
        ' closes the form, and Tag 20 does nothing.
        If Not IsUpdateCheck And CInt(But_Update.Tag) = 0 Then
            UpdateVersion()
            Exit Sub
        End If

        If CInt(But_Update.Tag) = 100 Then
            Me.Cursor = Cursors.WaitCursor
            Grund.OpenDocument(Grund.Url_Update, False)
            Me.Close()
        End If

    End Sub
    Private Sub UpdateVersion()

        ' Guard against starting the worker twice.
        If BkUpdate.IsBusy = False And IsUpdateCheck = False Then

            Me.Cursor = Cursors.WaitCursor

            But_Update.Text = "Suche nach Update ..."

            IsNewVersionUpdate = ""
            IsUpdate = False
            Grund.IsUpdateEXE = False
            IsUpdateCheck = True

            ' Preset to failure; only a full, error-free pass in BkUpdate_DoWork clears it.
            IsERRUpdate = True
            IsNewVersionUpdate = ""

            BkUpdate.RunWorkerAsync()

        End If

    End Sub
    Private Sub BkUpdate_DoWork(sender As Object, e As DoWorkEventArgs) Handles BkUpdate.DoWork

        On Error Resume Next

        Dim Vers As Integer
        Dim Vergleich As String = ""

        Url_UpdateExe = "https://www.updates.example/download/normeto6_setup.exe"

        vFolderFile = Grund.TempFolder & "update.log"
        iFolderFile = Grund.SettingsFolderInf & "update.inf"
        uFolderFile = Grund.TempFolder & "normeto6_setup.exe"

        ' Old files are deleted first so the later File.Exists tests reflect this run only.
        If File.Exists(uFolderFile) Then File.Delete(uFolderFile)
        If File.Exists(vFolderFile) Then File.Delete(vFolderFile)
        If File.Exists(iFolderFile) Then File.Delete(iFolderFile)

        ' Downloads the version file with a 4000 ms timeout, overwriting it; a failure is
        ' swallowed by Resume Next and leaves the file missing, so IsERRUpdate stays True.
        My.Computer.Network.DownloadFile(Grund.Url_Version25, vFolderFile, "", "", False, 4000, True)

        If File.Exists(vFolderFile) Then

            ' Files shorter than 18 bytes are treated as a failed check.
            If FileLen(vFolderFile) >= 18 Then

                Dim Len As Integer = CInt(FileLen(vFolderFile))
                Dim FileBuffer As Integer = FreeFile()

                FileOpen(FileBuffer, vFolderFile, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
                Vergleich = InputString(FileBuffer, Len)
                FileClose(FileBuffer)

                ' Expected fields separated by "-": 0 to 3 are the version parts and 4 to 6 are
                ' day, month and year of the release; field 0 appears only in the displayed text.
                Dim read() As String = Split(Vergleich, "-")

                If UBound(read) > 3 Then

                    Dim VSX() As Integer = {My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision}

                    ' Version check: newer if the remote minor is higher, or the minor is equal
                    ' and the build higher, or minor and build are equal and the revision higher.
                    ' Example: local x.2.5.10 against remote fields 2, 5, 11 gives Vers = 1.
                    If Err.Number = 0 Then

                        ' Versionnummer

                        If CInt(read(1)) > VSX(1) Then
                            Vers = Vers + 1
                        ElseIf CInt(read(2)) > VSX(2) And CInt(read(1)) = VSX(1) Then
                            Vers = Vers + 1
                        ElseIf Vers = 0 And CInt(read(3)) > VSX(3) And CInt(read(2)) = VSX(2) And CInt(read(1)) = VSX(1) Then
                            Vers = Vers + 1
                        End If

                        ' Ablaufdatum

                        If Vers = 0 Then

                            If CInt(read(4)) > 0 And CInt(read(5)) > 0 And CInt(read(6)) > 0 Then

                                Debug.Print("Update 1")

                                Dim upX As String = read(4) & "." & read(5) & "." & read(6)
                                Dim uD As Date = DateTime.ParseExact(upX, "dd.MM.yyyy", Nothing)

                                If Grund.DatumUpdateExeStart <> "" Then

                                    Dim uDX As Date = DateTime.ParseExact(Grund.DatumUpdateExeStart, "dd.MM.yyyy", Nothing)
                                    Dim Days As Long = DateAndTime.DateDiff(DateInterval.Day, uDX, uD, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                                    If Days > 0 Then Vers = Vers + 1

                                    Debug.Print("Update 2")

                                End If

                            End If

                        End If

                        ' Ends the check animation before the completion handler runs.
                        LabOut = True

                        If Vers > 0 And Err.Number = 0 Then
                            IsNewVersionUpdate = read(0) & "." & read(1) & "." & read(2) & "." & read(3) & " vom " & read(4) & "." & read(5) & "." & read(6)
                            IsUpdate = True

                        End If
                        ' IsERRUpdate is cleared only if no error occurred anywhere above.
                        If Err.Number = 0 Then IsERRUpdate = False
                    End If
                End If
            End If
        End If


        On Error GoTo 0

    End Sub
    Private Sub BkUpdate_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BkUpdate.RunWorkerCompleted

        On Error Resume Next

        Me.Cursor = Cursors.Default
        LabLoad.Visible = False

        ' Failure sets Tag 0, so a click retries the check.
        If IsERRUpdate Then
            If Grund.ASet.f7_chkWav Then My.Computer.Audio.Play(My.Resources.wav_critical, AudioPlayMode.Background)
            But_Update.Text = "Überprüfung fehlgeschlagen. Versuchen Sie es bitte später erneut."
            But_Update.Tag = 0
            But_Update.Cursor = Cursors.Hand
        Else

            If IsUpdate Then

                If IsNewVersionUpdate.Trim <> "" Then
                    But_Update.Text = "Neues Update " & IsNewVersionUpdate & " vorhanden ..."
                Else
                    But_Update.Text = "Neues Update vorhanden ..."
                End If

                If Grund.Form90Update Then
                    Me.Text = But_Update.Text
                End If

                ' Tag 100 makes a later click open the update page instead of checking again.
                But_Update.Tag = 100
                But_Update.Cursor = Cursors.Hand

                ' The automatic download is offered only when a version URL is configured and the
                ' program is not portable; it starts only if Grund.MSG_SHOW returns Grund.JA.
                If Grund.Url_Version25 <> "" And Grund.DataPortable = False Then

                    Dim x As Integer = Grund.MSG_SHOW(Me, 3, 2, 3, "Es ist ein neues Update verfügbar. Möchten Sie dieses Update jetzt herunterladen und installieren?", "")

                    Select Case x
                        Case Grund.JA

                            BkDownload_Start()

                    End Select

                End If


            Else

                But_Update.Text = "Adress Little ist aktuell!"
                But_Update.Tag = 20
                But_Update.Cursor = Cursors.Default

                If Grund.Form90Update Then
                    Me.Text = "Informationen"
                    Icon = My.Resources.ico_info
                End If

            End If

        End If


        ' Clearing this re-enables Escape and new checks; StartAnimation switches the animation
        ' loop from sliding to its result mode.
        IsUpdateCheck = False

        StartAnimation = True


        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Clears LabOut so a new sliding loop can run, and keeps Tag at 100 so a click during the
    ''' download opens the update page.
    ''' </summary>
    Private Sub BkDownload_Start()

        On Error Resume Next

        LabOut = False
        StartAnimation = False
        LabXX = False
        Ani_LabXX_Download_Setup()

        Me.Cursor = Cursors.WaitCursor
        But_Update.Text = "Update wird heruntergeladen ..."
        But_Update.Tag = 100
        But_Update.Cursor = Cursors.Hand
        But_Update.Refresh()

        BkDownload.RunWorkerAsync()
        On Error GoTo 0

    End Sub

    Private Sub BkDownload_DoWork(sender As Object, e As DoWorkEventArgs) Handles BkDownload.DoWork

        On Error Resume Next

        ' Download errors are swallowed; success is judged only by File.Exists in the completion
        ' handler.
        My.Computer.Network.DownloadFile(Url_UpdateExe, uFolderFile, "", "", False, 4000, True)
        ' Set regardless of success, since the completion handler checks the file itself.
        IsUpdateExeSetup = uFolderFile

        On Error GoTo 0

    End Sub
    Private Sub BkDownlaod_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BkDownload.RunWorkerCompleted
        On Error Resume Next

        ' LabOut set by FormClosing stops handling on a closing form.
        If LabOut Then Exit Sub

        LabOut = False
        PanelLoad.Height = 1
        LabLoad.Visible = False

        If File.Exists(IsUpdateExeSetup) Then

            ' Keeps a copy of the downloaded version file at iFolderFile once the setup exists.
            File.Copy(vFolderFile, iFolderFile, True)

            But_Update.Text = "Download erfolgreich. Update wird gestartet ..."
            But_Update.Tag = 100
            But_Update.Cursor = Cursors.Hand
            But_Update.Refresh()
            ' The Refresh plus a one-second block of the UI thread keeps the success message
            ' visible before the setup starts.
            System.Threading.Thread.Sleep(1000)

            Me.Cursor = Cursors.Default
            ' When the setup launches, this form and Form1 are closed.
            If OpenDocumentSetupUpdate(IsUpdateExeSetup) Then
                Me.Close()
                Form1.Close()
            Else
                But_Update.Text = "Update konnte nicht gestartet werden. Versuchen Sie es bitte später erneut."
                But_Update.Tag = 0
            End If

        Else

            If Grund.ASet.f7_chkWav Then My.Computer.Audio.Play(My.Resources.wav_critical, AudioPlayMode.Background)
            But_Update.Text = "Download fehlgeschlagen. Versuchen Sie es bitte später erneut."
            But_Update.Tag = 0
            But_Update.Cursor = Cursors.Hand

        End If

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Starts the file with the "open" verb and a silent argument enclosed in Grund.ANF on both
    ''' sides; returns False if Process.Start throws.
    ''' </summary>
    Private Function OpenDocumentSetupUpdate(ByVal DocumentFile As String) As Boolean
        Try
            Dim pInfo As ProcessStartInfo = New ProcessStartInfo()
            With pInfo
                .FileName = DocumentFile
                .Verb = "open"
                .Arguments = Grund.ANF & "/silent" & Grund.ANF
            End With
            Process.Start(pInfo)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs on the UI thread through Await. Until StartAnimation is set it slides LabLoad every 60
    ''' ms; afterwards it either blinks the update button every 500 ms or ends when there is no
    ''' update. LabOut ends it in either mode.
    ''' </summary>
    Private Async Sub Ani_LabXX_Download()

        If Grund.Form90Update Then
            Me.Text = "Aktualisierung wird ermittelt ..."
        End If

        Do
            If StartAnimation Then

                LabLoad.Visible = False
                PanelLoad.Height = 1

                If IsUpdate Then

                    If Grund.ASet.f1_DarkMode Then

                        If LabXX Then
                            But_Update.BackColor = Grund.ASet.f7_Color0
                            LabXX = False
                        Else
                            But_Update.BackColor = Color.FromArgb(10, 10, 10)
                            LabXX = True
                        End If

                    Else

                        If LabXX Then
                            But_Update.BackColor = Color.White
                            LabXX = False
                        Else
                            But_Update.BackColor = Color.WhiteSmoke
                            LabXX = True
                        End If

                    End If

                    Me.Validate()
                    Await Task.Delay(500)

                Else
                    Exit Do
                End If

            Else

                PanelLoad.Height = 4
                Await Task.Delay(60)

                LabLoad.Visible = True

                ' The bar moves one own width per step and bounces. Example: panel 200, bar 40,
                ' left 0 goes to 40, 80, 120, 160, then 200 is clamped to 160 and the direction
                ' reverses. Going left, passing below -40 resets it to 0 moving right.
                If LabXX Then
                    LabLoad.Left = LabLoad.Left - LabLoad.Width
                Else
                    LabLoad.Left = LabLoad.Left + LabLoad.Width
                End If

                If LabLoad.Left < -LabLoad.Width Then
                    LabXX = False
                    LabLoad.Left = 0
                End If

                If LabLoad.Left > PanelLoad.Width - LabLoad.Width Then
                    LabXX = True
                    LabLoad.Left = PanelLoad.Width - LabLoad.Width
                End If

                Me.Validate()

            End If

            If LabOut Then LabLoad.Visible = False : Exit Do

        Loop

    End Sub
    ''' <summary>
    ''' Same sliding bar as Ani_LabXX_Download but without the result mode; used during the download
    ''' and stopped only by LabOut.
    ''' </summary>
    Private Async Sub Ani_LabXX_Download_Setup()

        Do
            PanelLoad.Height = 4
            Await Task.Delay(60)

            LabLoad.Visible = True

            If LabXX Then
                LabLoad.Left = LabLoad.Left - LabLoad.Width
            Else
                LabLoad.Left = LabLoad.Left + LabLoad.Width
            End If

            If LabLoad.Left < -LabLoad.Width Then
                LabXX = False
                LabLoad.Left = 0
            End If

            If LabLoad.Left > PanelLoad.Width - LabLoad.Width Then
                LabXX = True
                LabLoad.Left = PanelLoad.Width - LabLoad.Width
            End If

            Me.Validate()

            If LabOut Then LabLoad.Visible = False : Exit Do

        Loop

    End Sub



End Class
