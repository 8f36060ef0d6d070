' Shows a password prompt that either checks the typed text against a stored password or, when
' Grund.AesOpenForm6 is set, passes the password and an optional key file path back through shared
' Grund fields. Load sets the Grund flags, picks labels by import mode and Grund.DataPassArt, and
' starts an async countdown that closes the form after 30 seconds without activity. Clicks,
' typing, the context menu and an open key-file dialog each reset the countdown start.
' Intern_Change enables controls as the text changes, and Intern_OK ends the prompt. FormClosing
' sets AniESC, which stops the countdown loop on its next tick.
Imports System.ComponentModel
Imports System.IO
Public Class Form60

    ''' <summary>
    ''' Counts confirm attempts in the stored-password path, including a successful one; the third
    ''' failure closes the form.
    ''' </summary>
    Private ZZPass As Integer

    ' Zeitschalter
    Private StartZ1 As Date
    ''' <summary>
    ''' Whole seconds left, recomputed by AniTime every 250 ms from StartZ1 and AniTimeClose.
    ''' </summary>
    Private EndZ1 As Integer
    ' - Öffnen-Dialog Schlüsseldatei geöffnet 
    Private DialogOpenKey As Boolean
    ''' <summary>
    ''' Countdown length in milliseconds; with the division by 1000 in AniTime it gives 30 seconds.
    ''' </summary>
    Private ReadOnly AniTimeClose As Long = 30000

    ''' <summary>
    ''' Pause in milliseconds after a valid key file is chosen, so the status text stays visible
    ''' before Intern_OK closes the form.
    ''' </summary>
    Private ReadOnly WaitUsbFile As Integer = 1000
    ''' <summary>
    ''' Set when the countdown must stop: on closing, on timeout, or when a key file is accepted.
    ''' </summary>
    Private AniESC As Boolean
    ' - Form starten  ---------------------------------------------------------------------------------------------------
    Private Sub Form60_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bereit für Online-Update
        Grund.InWork = True

        ' Resets the results the caller reads after the form closes, so nothing from an earlier
        ' prompt remains.
        Grund.SchreibschutzForm6 = False
        Grund.DataZugriff = ""
        Grund.Form60PassOK = False
        Grund.Form60Neustart = False

        ' Base height; Intern_Change grows it to 300 once the key-file controls are shown.
        Me.Height = 240

        ' Evtl. nicht benötigte Programmteile beenden

        Call Grund.Form6_Shutdown()

        ' DataPassArt 0 never offers read-only opening; 1 offers it unless
        ' OLD_NoPassReadOnlyButton is set.
        Select Case Grund.DataPassArt
            Case 0
                But_Write.Visible = False
            Case 1
                If Grund.OLD_NoPassReadOnlyButton = True Then
                    But_Write.Visible = False
                Else
                    But_Write.Visible = True
                End If
            Case Else
        End Select
        ' In import mode the title names the file in Grund.ANF delimiters, and the DataPassArt
        ' labels are skipped.
        If Grund.Form60ViewImmport = True Then
            Text = "Importieren von " & Grund.ANF & Grund.Form60File & Grund.ANF & " ..."
            LabInfo.Text = "Die Datei ist mit AES-256 verschlüsselt worden." & vbNewLine & "Sie kann nur mit Ihrem Passwort geöffnet werden."
            LabEB.Text = "Datensätze importieren ..."
        Else
            ' Security level text: 1 needs password plus key file, 2 is an AES-256 password of at
            ' least 8 characters, 3 is any password, and 4 is the DataPassArt 1 case.
            Select Case Grund.DataPassArt
                Case 0
                    If Grund.Form60USBKeyFile = True Then
                        LabTitle.Text = "Bitte geben Sie Ihr Passwort (mind. 8 Zeichen) ein:"
                        LabInfo.Text = "Die Datenbank ist mit AES-256 verschlüsselt worden. Sie kann nur mit Ihrem Passwort und der dazugehörigen Schlüsseldatei geöffnet werden."
                        LabEB.Text = "Sicherheitsebene 1"
                    Else
                        If Grund.ASet.f7_chkAES256 = True Then
                            LabTitle.Text = "Bitte geben Sie Ihr Passwort (mind. 8 Zeichen) ein:"
                            LabInfo.Text = "Die Datenbank kann nur mit Ihrem Passwort geöffnet werden."
                            LabEB.Text = "Sicherheitsebene 2"
                        Else
                            LabTitle.Text = "Bitte geben Sie Ihr Passwort ein:"
                            LabInfo.Text = "Die Datenbank kann nur mit Ihrem Passwort geöffnet werden."
                            LabEB.Text = "Sicherheitsebene 3"
                        End If
                    End If
                Case 1
                    LabInfo.Text = "Die Datei kann nur mit Ihrem Passwort geöffnet werden." & vbNewLine & "Schreibgeschütztes Öffnen der Datenbank möglich."
                    LabEB.Text = "Sicherheitsebene 4"
                Case Else
            End Select
        End If
        Call Set_Color()
        ' Runs once with the empty box so the confirm button starts disabled and the key-file
        ' controls start hidden.
        Call Intern_Change()
        ' Zeit für ANI
        StartZ1 = Now
        ' The countdown starts only after the labels and colours are set; AniTime runs as an async
        ' loop and returns to Load at its first Await.
        Call AniTime_Reset()
        Call AniTime()
        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Escape closes without the clean-up done by But_ESC, so the key file path and
    ''' Database_OpenRESULT are left unchanged.
    ''' </summary>
    Private Sub Form60_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Runs on every close path (confirm, cancel, Escape, timeout, third failed attempt), so shared
    ''' flags are reset in one place.
    ''' </summary>
    Private Sub Form60_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '  Bereit für Online-Update
        Grund.InWork = False

        Grund.AesOpenForm6 = False
        Grund.Form60ViewImmport = False

        AniESC = True
    End Sub
    ' - Farbe -----------------------------------------------------------------------------------------------------------
    Private Sub Set_Color()
        ' Applies the theme colours from Grund.ASet; only dark mode also restyles the buttons and
        ' the context-menu renderer.
        Me.BackColor = Grund.ASet.f7_Color0

        LabPanel.BackColor = Grund.ASet.f7_Color3

        LabTitle.BackColor = Grund.ASet.f7_Color0
        LabTitle.ForeColor = Grund.ASet.f7_Color1
        LabUSB1.BackColor = Grund.ASet.f7_Color0
        LabUSB1.ForeColor = Grund.ASet.f7_Color1
        LabInfo.BackColor = Grund.ASet.f7_Color0
        LabInfo.ForeColor = Grund.ASet.f7_Color1

        ContextM_Paste.BackColor = Grund.ASet.f7_Color0
        ContextM_Paste.ForeColor = Grund.ASet.f7_Color1
        ContextM_Copy.BackColor = Grund.ASet.f7_Color0
        ContextM_Copy.ForeColor = Grund.ASet.f7_Color1
        If Grund.ASet.f1_DarkMode = True Then
            ContextM.Renderer = New Grund.TSRendererD(Grund.SetContextDColor)
            But_SET.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_View.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_USB.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_SET.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_View.BackColor = Color.FromArgb(70, 70, 70)
            But_USB.BackColor = Color.FromArgb(70, 70, 70)
            But_SET.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
            But_View.ForeColor = Color.White
            But_USB.ForeColor = Color.White
        Else
            ContextM.Renderer = New Grund.TSRendererB(Grund.SetContextBColor)
        End If
    End Sub
    ' - Aktionen  -------------------------------------------------------------------------------------------------------
    Private Sub AniTime_Reset()
        ' Restarting the start time gives the user another full 30 seconds.
        StartZ1 = Now
    End Sub
    Private Sub Textbox1_MouseClick(sender As Object, e As MouseEventArgs) Handles Textbox1.MouseClick
        Call AniTime_Reset()
    End Sub
    Private Sub But_USB_MouseClick(sender As Object, e As MouseEventArgs) Handles But_USB.MouseClick
        Call AniTime_Reset()
    End Sub
    Private Sub But_View_MouseClick(sender As Object, e As MouseEventArgs) Handles But_View.MouseClick
        Call AniTime_Reset()
    End Sub
    Private Sub LabUSB2_MouseClick(sender As Object, e As EventArgs) Handles LabUSB2.MouseClick
        Call AniTime_Reset()
    End Sub
    ''' <summary>
    ''' Enter in the text box reaches the same confirm logic through TextBox1_KeyDown.
    ''' </summary>
    Private Sub But_SET_Click(sender As Object, e As EventArgs) Handles But_SET.Click
        Call Intern_OK()
    End Sub
    ''' <summary>
    ''' Cancel clears the key file path and access string, and records ESC as the open result before
    ''' closing.
    ''' </summary>
    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Grund.ASet.f7_DataUSBFile = ""
        Grund.DataZugriff = ""
        Grund.Database_OpenRESULT = Grund.OpenResult_ESC
        Me.Close()
    End Sub
    ''' <summary>
    ''' Read-only opening: sets the write-protect flag and closes without a password.
    ''' </summary>
    Private Sub But_Write_Click(sender As Object, e As EventArgs) Handles But_Write.Click
        Grund.SchreibschutzForm6 = True
        Me.Close()
    End Sub
    Private Sub But_View_Click(sender As Object, e As EventArgs) Handles But_View.Click
        ' PasswordChar Chr(0) means the text is shown in clear; the eye image is switched to match
        ' each state.
        If Textbox1.PasswordChar = Chr(0) Then
            Textbox1.PasswordChar = "*"
            But_View.BackgroundImage = My.Resources.auge1
        Else
            Textbox1.PasswordChar = Chr(0)
            But_View.BackgroundImage = My.Resources.auge2
        End If
        Textbox1.Focus()
    End Sub
    Private Sub But_USB_Click(sender As Object, e As EventArgs) Handles But_USB.Click
        Call Intern_OpenKeyFile_Dialog()
    End Sub
    Private Sub LabUSB2_Click(sender As Object, e As EventArgs) Handles LabUSB2.Click
        Call Intern_OpenKeyFile_Dialog()
    End Sub
    Private Sub Intern_OK()
        ' AES mode does no check here: it stores the password as a secure string plus any key file
        ' path from LabUSB2.Tag, and leaves checking to the code that reads these Grund fields.
        If Grund.AesOpenForm6 = True Then
            Grund.SecurePP = Grund.StringToSecure(Textbox1.Text)
            If LabUSB2.Tag IsNot Nothing Then Grund.ASet.f7_DataUSBFile = LabUSB2.Tag.ToString
            Grund.Form60PassOK = True
        Else
            ZZPass += 1
            ' Compares against the stored password; a mismatch clears the box and keeps the form
            ' open until the third attempt.
            If Textbox1.Text <> Grund.SecureToString(Grund.DataPassPP, 0) Then
                LabTitle.Text = "Zugriff verweigert ... versuchen Sie es erneut!"
                Textbox1.Text = ""
                Textbox1.Focus()
                If ZZPass = 3 Then Me.Close()
                Exit Sub
            End If
            ' On a match the plain password is handed back in DataZugriff; on cancel or timeout it
            ' stays empty.
            Grund.DataZugriff = Textbox1.Text
        End If
        Me.Close()
    End Sub
    Private Sub Intern_OpenKeyFile_Dialog()
        ' The dialog opens only for a password of at least 8 characters, the same minimum
        ' Intern_Change and the Enter handler use.
        If Textbox1.Text = "" Then Exit Sub
        If Textbox1.TextLength <= 7 Then Exit Sub
        ' While this is True, each AniTime tick resets the countdown, so the form cannot time out
        ' behind the modal dialog.
        DialogOpenKey = True
        ' Einen Start-Ordner vorgeben
        If IO.Directory.Exists(Grund.ASet.f7_USBKeyFolder) Then
            OpenDialog.InitialDirectory = Grund.ASet.f7_USBKeyFolder
        Else
            Dim x1 As String = ""
            ' With no saved folder, starts in the first ready removable drive that
            ' FolderIsReadOnly rejects, and falls back to the Windows documents folder if none is
            ' found.
            For Each di_loop As DriveInfo In DriveInfo.GetDrives()
                If di_loop.IsReady Then
                    If di_loop.DriveType = DriveType.Removable Then
                        If Not Grund.FolderIsReadOnly(di_loop.Name) Then
                            x1 = di_loop.Name
                            Exit For
                        End If
                    End If
                End If
            Next
            If IO.Directory.Exists(x1) Then
                OpenDialog.InitialDirectory = x1
            Else
                OpenDialog.InitialDirectory = Grund.WinDocFolder
            End If
        End If
        OpenDialog.FileName = ""
        OpenDialog.Filter = "Adress Little - Schlüsseldatei (*.adbs)|*.adbs"
        OpenDialog.FilterIndex = 1
        ' RestoreDirectory and CheckFileExists ensure that only an existing file comes back as OK.
        OpenDialog.RestoreDirectory = True
        OpenDialog.CheckFileExists = True
        OpenDialog.Title = "Schlüsseldatei öffnen ..."
        If OpenDialog.ShowDialog() = DialogResult.OK Then
            ' The chosen folder is saved even when the file turns out invalid, so the next dialog
            ' starts there.
            Grund.ASet.f7_USBKeyFolder = Grund.FolderPathOnly(OpenDialog.FileName)
            If Intern_OpenIsKeyFile(OpenDialog.FileName) = True Then
                ' A valid key file stops the countdown and disables cancel, so neither can
                ' interrupt the hand-over to Intern_OK.
                AniESC = True
                LabTime.Text = "Schlüsseldatei übernehmen ..."
                But_SET.Visible = False
                But_ESC.Enabled = False
                ' The Tag holds the full path that Intern_OK copies to f7_DataUSBFile; the label
                ' shows only the file name.
                LabUSB2.Tag = OpenDialog.FileName
                LabUSB2.Text = Grund.GetFileNameOfPath(OpenDialog.FileName)
                Call Intern_Change()
                Me.Cursor = Cursors.WaitCursor
                Me.Refresh()
                ' Blocks the UI thread for WaitUsbFile ms after the forced repaint, then confirms
                ' without a further click.
                Threading.Thread.Sleep(WaitUsbFile)
                Call Intern_OK()
            Else
                ' Intern_Change enables But_SET again in key-file mode, so the line after this
                ' disables it until the text changes.
                Call Intern_Change()
                Call AniTime_Reset()
                Grund.ASet.f7_DataUSBFile = ""
                But_SET.Enabled = False
                Grund.MSG_SHOW(Me, 1, 4, 1, "Dies ist keine gültige Schlüsseldatei:" & vbNewLine & Grund.GetFileNameOfPath(OpenDialog.FileName), "")
            End If
        End If
        DialogOpenKey = False
    End Sub
    ''' <summary>
    ''' True only when the file's leading bytes, decoded as UTF-8, equal Grund.HeaderUSB_Key and no
    ''' error occurred.
    ''' </summary>
    Private Function Intern_OpenIsKeyFile(ikeyfile As String) As Boolean
        ' Any exception in opening or reading is suppressed, but it leaves Err.Number set, so the
        ' check in the If line below returns False.
        On Error Resume Next
        ' Standard
        Intern_OpenIsKeyFile = False
        If File.Exists(ikeyfile) Then
            Dim bhead As String
            Dim iAll As FileStream = New FileStream(ikeyfile, FileMode.Open, FileAccess.Read)
            ' Reads as many bytes as the header has characters; a shorter file leaves trailing
            ' zero bytes, which decode to NUL characters and fail the comparison.
            Dim allByt(Grund.HeaderUSB_Key.Length - 1) As Byte
            iAll.Read(allByt, 0, allByt.Length)
            bhead = Intern_OpenKeyFile_Header(allByt)
            iAll.Flush()
            iAll.Close()
            If bhead = Grund.HeaderUSB_Key And Err.Number = 0 Then
                Intern_OpenIsKeyFile = True
            End If
        End If
        On Error GoTo 0
    End Function
    Private Function Intern_OpenKeyFile_Header(bytes() As Byte) As String
        ' Schutz vor zu großen Werten
        If bytes.Length > 5000000 Then ReDim bytes(1)
        ' Arrays over 5,000,000 bytes are cut to two elements above, so at most a short string is
        ' decoded.
        Return System.Text.Encoding.UTF8.GetString(bytes)
    End Function
    ''' <summary>
    ''' Also resets the countdown, so each keystroke gives the user 30 more seconds.
    ''' </summary>
    Private Sub Intern_Change()
        AniTime_Reset()
        ' In AES mode the key-file controls are hidden first, then shown with a taller form only
        ' when a key file is required and the text has 8 or more characters.
        If Grund.AesOpenForm6 = True Then
            But_USB.Visible = False
            LabUSB1.Visible = False
            LabUSB2.Visible = False
            But_SET.Enabled = False
            If Grund.Form60USBKeyFile = True Then
                If Textbox1.Text <> "" Then
                    If Textbox1.TextLength > 7 Then
                        Me.Height = 300
                        But_USB.Visible = True
                        LabUSB1.Visible = True
                        LabUSB2.Visible = True
                        But_SET.Enabled = True
                    End If
                End If
            Else
                If Textbox1.Text <> "" Then
                    If Textbox1.TextLength > 7 Then But_SET.Enabled = True
                End If
            End If
        Else
            ' In the stored-password path any non-empty text enables confirmation; no minimum
            ' length applies.
            If Textbox1.Text <> "" Then
                But_SET.Enabled = True
            Else
                But_SET.Enabled = False
            End If
        End If
    End Sub
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles Textbox1.KeyDown
        ' Enter with a key file required opens the file dialog instead of confirming; the key
        ' file's acceptance then confirms.
        If e.KeyCode = Keys.Enter And Textbox1.Text <> "" Then
            e.Handled = True
            If Grund.Form60USBKeyFile = True Then
                If Textbox1.Text.Length > 7 Then Call Intern_OpenKeyFile_Dialog()
            Else
                ' Confirms at once in the stored-password path, and in AES mode only from 8
                ' characters, e.g. a 7-character password does nothing.
                If Grund.AesOpenForm6 = False OrElse Textbox1.TextLength > 7 Then Call Intern_OK()
            End If
        End If
    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles Textbox1.TextChanged
        Call Intern_Change()
    End Sub
    Private Sub ContextM_Opening(sender As Object, e As CancelEventArgs) Handles ContextM.Opening
        AniTime_Reset()
    End Sub
    ''' <summary>
    ''' Pasted text is trimmed and shown unmasked with the caret at the end; errors from clipboard
    ''' access are ignored.
    ''' </summary>
    Private Sub ContextM_Paste_Click(sender As Object, e As EventArgs) Handles ContextM_Paste.Click
        On Error Resume Next
        If Clipboard.GetText <> "" Then
            Textbox1.Text = Clipboard.GetText.Trim
            Textbox1.PasswordChar = Chr(0)
            If Textbox1.Text <> "" Then Textbox1.SelectionStart = Textbox1.Text.Length
            ' In key-file mode a paste of 8 or more characters goes straight to the key file
            ' dialog.
            If Grund.Form60USBKeyFile = True Then
                If Textbox1.Text.Length > 7 Then Call Intern_OpenKeyFile_Dialog()
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Copies the password as typed; clipboard errors are ignored.
    ''' </summary>
    Private Sub ContextM_Copy_Click(sender As Object, e As EventArgs) Handles ContextM_Copy.Click
        On Error Resume Next
        If Textbox1.Text <> "" Then
            Clipboard.Clear()
            Clipboard.SetText(Textbox1.Text)
        End If
        On Error GoTo 0
    End Sub
    Private Sub Menu_Copy_Click(sender As Object, e As EventArgs) Handles Menu_Copy.Click
        On Error Resume Next
        If Textbox1.Text <> "" Then
            Clipboard.Clear()
            Clipboard.SetText(Textbox1.Text)
        End If
        Call AniTime_Reset()
        On Error GoTo 0
    End Sub
    Private Sub Menu_Paste_Click(sender As Object, e As EventArgs) Handles Menu_Paste.Click
        On Error Resume Next
        If Clipboard.GetText <> "" Then
            Textbox1.Text = Clipboard.GetText.Trim
            Textbox1.PasswordChar = Chr(0)
            If Textbox1.Text <> "" Then Textbox1.SelectionStart = Textbox1.Text.Length
        End If
        Call AniTime_Reset()
        ' Unlike the context-menu paste, this check runs even when the clipboard held no text,
        ' using whatever is already in the box.
        If Grund.Form60USBKeyFile = True Then
            If Textbox1.Text.Length > 7 Then Call Intern_OpenKeyFile_Dialog()
        End If
        On Error GoTo 0
    End Sub
    Private Sub PicKey_Click(sender As Object, e As EventArgs) Handles PicKey.Click
        ' In debug mode a fixed test password is filled in.
        If Grund.NormetoDebug = True Then Textbox1.Text = "0123456789"
    End Sub
    ' - Ani ab Grund.DateTime und Form-Close ---------------------------------------------------------------------------
    Private Async Sub AniTime()
        ' Each pass waits 250 ms, so the label updates about four times a second until AniESC ends
        ' the loop.
        Do While 1 = 1
            Await Task.Delay(250)
            ' Integer assignment rounds the Double quotient: 12,400 ms elapsed gives 17,600 / 1000
            ' = 17.6, shown as 18; at 29,600 ms the result is 0 and the form closes.
            EndZ1 = (AniTimeClose - CInt(Now.Subtract(StartZ1).TotalMilliseconds)) / 1000
            If EndZ1 > 0 Then
                LabTime.Text = Format(EndZ1, "##0") & " Sekunden verbleibend"
                LabTime.Refresh()
            Else
                ' On timeout the access data is cleared and Form60Neustart tells the caller that
                ' the prompt ended by timing out.
                AniESC = True
                LabTime.Text = "Wird geschlossen ..."

                ' Alle offenen Form schließen
                Grund.ASet.f7_DataUSBFile = ""
                Grund.DataZugriff = ""

                Grund.Form60Neustart = True
                Me.Close()
            End If
            ' The exit is checked after the label update, so the timeout branch still runs its
            ' clean-up before the loop stops.
            If AniESC = True Then Exit Sub
            ' Abbruch verhindern, wenn Öffnen-Dialog Schlüsseldatei geöffnet ist
            If DialogOpenKey = True Then Call AniTime_Reset()
        Loop
    End Sub
End Class
