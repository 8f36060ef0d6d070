' Turns text into Base64 AES ciphertext and back, using a key and IV derived from a password and
' Regbtu. It also claims the temp, data and backup folders by holding a hidden normeto.lock file
' open in each. Each START_LOCK sub writes the lock file, then reopens it with a write lock and
' keeps that file number in a Grund field. The matching END_LOCK closes that number, which only
' happens when it is above zero, and removes the lock file or hands the whole temp folder to
' Grund.SafeDelete_FolderInAll. The remaining handlers restyle the two panel labels on hover and
' dispatch their clicks, ignoring clicks while Grund.Schreibschutz is True.
Imports System.Threading
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Sicherung Textdatei
    '*********************************************
    '***                                     *****
    '***         Text Verschlüsseln          *****
    '***                                     *****
    '*********************************************
    Public Function TextHide(ByVal TextInput As String, ByVal eText As String) As String
        ' Stays empty when either argument has length zero, so an empty password or empty text
        ' returns an empty string rather than ciphertext.
        Dim back As String = ""
        If eText.Length > 0 And TextInput.Length > 0 Then
            Using AES = New AesManaged
                ' --- AES-Key erzeugen --- '
                Using RFC = New Rfc2898DeriveBytes(eText, Regbtu)
                    ' Key is drawn first and IV second from the same derive stream, and TextShow
                    ' draws them in the same order; swapping these lines would stop existing
                    ' ciphertext from decrypting. With AesManaged defaults that is 32 key bytes,
                    ' then 16 IV bytes, so for a given Regbtu the same text and password give the
                    ' same output.
                    AES.Key = RFC.GetBytes(AES.Key.Length)
                    AES.IV = RFC.GetBytes(AES.IV.Length)
                End Using
                ' --- Ausgabe-Stream anlegen --- '
                Dim crypedStream = New MemoryStream
                ' Write mode pushes plaintext through the encryptor into crypedStream; the
                ' AesManaged defaults are CBC with PKCS7 padding.
                Dim AESE = New CryptoStream(crypedStream, AES.CreateEncryptor, CryptoStreamMode.Write)
                ' --- verschlüsseln --- '
                Dim iv = Encoding.UTF8.GetBytes(TextInput)
                ' iv holds the UTF-8 bytes of the plaintext, not the IV. Example: "Hallo" is 5
                ' bytes, padded to one 16-byte block, which Base64 renders as 24 characters.
                AESE.Write(iv, 0, iv.Length)
                ' Close flushes the final padded block; reading crypedStream before it would miss
                ' that block. MemoryStream.ToArray still works after the stream is closed.
                AESE.Close()
                ' --- Rückgabe-String --- '
                back = Convert.ToBase64String(crypedStream.ToArray)
            End Using
        End If
        Dim veroe As String = back
        Return veroe
    End Function
    '*********************************************
    '***                                     *****
    '***            Text Entschlüsseln       *****
    '***                                     *****
    '*********************************************
    Public Shared Function TextShow(ByVal TextInput As String, ByVal dText As String) As String
        Dim back As String = ""
        ' Empty ciphertext or an empty password skips decryption and returns an empty string.
        If dText.Length > 0 And TextInput.Length > 0 Then
            Using aes = New AesManaged
                ' --- AES-Key erzeugen --- '
                Using rfc = New Rfc2898DeriveBytes(dText, Regbtu)
                    ' Must draw key then IV with the same lengths and order as TextHide to
                    ' reproduce the same pair.
                    aes.Key = rfc.GetBytes(aes.Key.Length)
                    aes.IV = rfc.GetBytes(aes.IV.Length)
                End Using
                ' --- Ausgabe-Stream anlegen --- '
                Dim Decrypted = New MemoryStream
                Dim AESE = New CryptoStream(Decrypted, aes.CreateDecryptor, CryptoStreamMode.Write)
                Try
                    ' --- entschlüsseln --- '
                    Dim iv = Convert.FromBase64String(TextInput)
                    AESE.Write(iv, 0, iv.Length)
                    ' Close processes the last block and checks its padding, so a wrong password
                    ' usually fails here with a CryptographicException.
                    AESE.Close()
                    ' --- Rückgabe-String  --- '
                    back = Encoding.UTF8.GetString(Decrypted.ToArray)
                Catch
                    ' Every failure, bad Base64 or a wrong key, comes back as an empty string, the
                    ' same result as an empty input.
                    back = ""
                End Try
            End Using
        End If
        Dim veroe As String = back
        Return veroe
    End Function
    '*****************************************************************************************************
    '************* TempFolder ****************************************************************************
    '*****************************************************************************************************
    Private Sub TempFolder_START_LOCK()
        ' Each failing step falls through silently; only the final reopen checks Err, so
        ' TempFolder_NOWRITE is the one outcome flag.
        On Error Resume Next
        ' Starts as True and becomes False only once the lock file is held open at the end.
        TempFolder_NOWRITE = True
        Dim x As String = System.Guid.NewGuid().ToString().ToUpper()
        ' The uppercase GUID has 36 characters; dropping its last two and wrapping them gives a
        ' 38-character name, "{A" plus 34 characters plus "L}", new on each call.
        Dim SubF1 As String = "{A" & x.Substring(0, x.Length - 2) & "L}"
        ' TempFolder_Lock gets the same path; the lock file name is appended to it below without a
        ' separator, so this path is expected to end with one.
        Grund.TempFolder = Grund.AddBackS(My.Computer.FileSystem.SpecialDirectories.Temp) & Grund.AddBackS(SubF1)
        'TempFolder_Lock
        '!----------------------!
        TempFolder_Lock = Grund.TempFolder
        '!----------------------!
        If Not Directory.Exists(Grund.TempFolder) Then
            Directory.CreateDirectory(Grund.TempFolder)
        End If
        ' Waits 50 milliseconds. If the folder still does not exist, it is
        ' created again.
        Thread.Sleep(50)
        If Not Directory.Exists(Grund.TempFolder) Then
            Directory.CreateDirectory(Grund.TempFolder)
        End If
        If Directory.Exists(Grund.TempFolder) Then
            ' Only folders Grund.FolderIsReadOnly reports as writable are locked; otherwise
            ' TempFolder_NOWRITE stays True.
            If Grund.FolderIsReadOnly(Grund.TempFolder) = False Then
                Dim TempFolderLock As String = Grund.TempFolder & "normeto.lock"
                If File.Exists(TempFolderLock) Then
                    ' A leftover lock file is removed first so the new one can be written.
                    File.Delete(TempFolderLock)
                End If
                Grund.TempFolder_FREE = FreeFile()
                ' The first open exclusively writes the marker text and is closed again, so the
                ' file exists before it is hidden.
                FileOpen(Grund.TempFolder_FREE, TempFolderLock, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)
                FilePut(Grund.TempFolder_FREE, "Von Adress Little gesperrter Ordner.")
                FileClose(Grund.TempFolder_FREE)
                System.IO.File.SetAttributes(TempFolderLock, FileAttributes.Hidden)
                Grund.TempFolder_FREE = FreeFile()
                ' Clearing here discards errors from the delete, create, write and attribute
                ' steps, so only the reopen below decides the result.
                Err.Clear()
                ' This second handle stays open until TempFolder_END_LOCK; LockWrite lets other
                ' processes read the file but not write to it.
                FileOpen(Grund.TempFolder_FREE, TempFolderLock, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
                If Err.Number = 0 Then
                    TempFolder_NOWRITE = False
                Else
                    ' Zero tells TempFolder_END_LOCK that there is no handle to close.
                    Grund.TempFolder_FREE = 0
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub TempFolder_END_LOCK()
        On Error Resume Next
        If Grund.TempFolder_FREE > 0 Then
            ' The held handle is closed before the folder is handed off, because an open,
            ' share-locked file cannot be deleted.
            FileClose(Grund.TempFolder_FREE)
        End If
        Grund.SafeDelete_FolderInAll(Grund.TempFolder)
        On Error GoTo 0
    End Sub
    '*****************************************************************************************************
    '************* DataFolder ****************************************************************************
    '*****************************************************************************************************
    Private Sub DataFolder_START_LOCK()
        ' Same lock pattern as the temp folder, applied only when the data folder is writable and
        ' already contains Grund.DataFile; when any check fails, DataFolder_FREE is left
        ' unchanged.
        On Error Resume Next
        If Directory.Exists(Grund.DataFolder) Then
            If Grund.FolderIsReadOnly(Grund.DataFolder) = False Then
                If File.Exists(Grund.DataFolder & Grund.DataFile) Then
                    'Datafolder
                    '!----------------------------------------------!
                    Grund.DataFolder_FREE = 0
                    '!----------------------------------------------!
                    DataFolder_Lock = Grund.DataFolder & "normeto.lock"
                    If File.Exists(DataFolder_Lock) Then
                        File.Delete(DataFolder_Lock)
                    End If
                    ' Reached only if the old lock file is gone; if the delete failed, the file
                    ' still exists and DataFolder_FREE stays 0.
                    If Not File.Exists(DataFolder_Lock) Then
                        Grund.DataFolder_FREE = FreeFile()
                        FileOpen(Grund.DataFolder_FREE, DataFolder_Lock, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)
                        FilePut(Grund.DataFolder_FREE, "Von Adress Little gesperrter Ordner.")
                        FileClose(Grund.DataFolder_FREE)
                        System.IO.File.SetAttributes(DataFolder_Lock, FileAttributes.Hidden)
                        ' Confirms the hidden file exists before reopening; DataFolder_FREE ends
                        ' above zero only when this reopen succeeds.
                        If File.Exists(DataFolder_Lock) Then
                            Grund.DataFolder_FREE = FreeFile()
                            Err.Clear()
                            FileOpen(Grund.DataFolder_FREE, DataFolder_Lock, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
                            If Err.Number <> 0 Then Grund.DataFolder_FREE = 0
                        Else
                            Grund.DataFolder_FREE = 0
                        End If
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub DataFolder_END_LOCK()
        On Error Resume Next
        If Grund.DataFolder_FREE > 0 Then
            FileClose(Grund.DataFolder_FREE)
        End If
        ' Only the lock file is deleted, not the data folder; closing the handle first lets the
        ' delete go through.
        If File.Exists(DataFolder_Lock) Then
            File.Delete(DataFolder_Lock)
        End If
        On Error GoTo 0
    End Sub
    '*****************************************************************************************************
    '************* BackupFolder **************************************************************************
    '*****************************************************************************************************
    Private Sub BackupFolder_START_LOCK()
        On Error Resume Next
        ' Backup locking applies only when a backup folder is set and f7_BackNO is False, and, as
        ' with the data lock, only once the data file exists. The lock name is appended to
        ' f7_BackupFolder without a separator.
        If Grund.ASet.f7_BackupFolder <> "" And Grund.ASet.f7_BackNO = False Then
            If Directory.Exists(Grund.ASet.f7_BackupFolder) Then
                If Grund.FolderIsReadOnly(Grund.ASet.f7_BackupFolder) = False Then
                    If File.Exists(Grund.DataFolder & Grund.DataFile) Then
                        'backupfolder
                        '!----------------------------------------------!
                        Grund.BackupFolder_FREE = 0
                        '!----------------------------------------------!
                        BackupFolder_Lock = Grund.ASet.f7_BackupFolder & "normeto.lock"
                        If File.Exists(BackupFolder_Lock) Then
                            File.Delete(BackupFolder_Lock)
                        End If
                        If Not File.Exists(BackupFolder_Lock) Then
                            Grund.BackupFolder_FREE = FreeFile()
                            FileOpen(Grund.BackupFolder_FREE, BackupFolder_Lock, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)
                            FilePut(Grund.BackupFolder_FREE, "Von Adress Little gesperrter Ordner.")
                            FileClose(Grund.BackupFolder_FREE)
                            System.IO.File.SetAttributes(BackupFolder_Lock, FileAttributes.Hidden)
                            If File.Exists(BackupFolder_Lock) Then
                                Grund.BackupFolder_FREE = FreeFile()
                                Err.Clear()
                                FileOpen(Grund.BackupFolder_FREE, BackupFolder_Lock, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
                                ' A failed reopen leaves BackupFolder_FREE at 0, so
                                ' BackupFolder_END_LOCK skips FileClose.
                                If Err.Number <> 0 Then Grund.BackupFolder_FREE = 0
                            Else
                                Grund.BackupFolder_FREE = 0
                            End If
                        End If
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub BackupFolder_END_LOCK()
        On Error Resume Next
        If Grund.BackupFolder_FREE > 0 Then
            FileClose(Grund.BackupFolder_FREE)
        End If
        ' The delete is tried whether or not a handle was held.
        If File.Exists(BackupFolder_Lock) Then
            File.Delete(BackupFolder_Lock)
        End If
        On Error GoTo 0
    End Sub
#Region "PanelA"
    Private Sub PanelALab_MouseDown(sender As Object, e As MouseEventArgs) Handles PanelALab.MouseDown
        ' While Grund.Schreibschutz is True clicks do nothing; a left click opens
        ' Intern_Details_Base and the right-click branch is empty.
        If Grund.Schreibschutz = True Then
            Exit Sub
        End If
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Intern_Details_Base()
            Case Windows.Forms.MouseButtons.Right
        End Select
    End Sub

    Private Sub PanelALab_MouseEnter(sender As Object, e As EventArgs) Handles PanelALab.MouseEnter
        ' Hover colors apply regardless of Schreibschutz; MouseLeave restores the slate look.
        PanelALab.BackColor = Color.FromArgb(41, 61, 120)
        PanelALab.ForeColor = Color.White
        PanelAPic.Image = My.Resources.panel_dark
    End Sub

    Private Sub PanelALab_MouseLeave(sender As Object, e As EventArgs) Handles PanelALab.MouseLeave
        PanelALab.BackColor = Color.LightSlateGray
        PanelALab.ForeColor = Color.White
        PanelAPic.Image = My.Resources.panel_slate
    End Sub
#End Region
#Region "PanelB"
    Private Sub PanelBLab_MouseDown(sender As Object, e As MouseEventArgs) Handles PanelBLab.MouseDown
        If Grund.Schreibschutz = True Then
            Exit Sub
        End If
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Me.Cursor = Cursors.WaitCursor
                ' The label text selects the mode: "Gruppenindex" sets f7_TabShow to "TabGrpI"
                ' before calling Intern_Setting, "Datenblatt" calls Intern_Details_File, and any
                ' other text does nothing while the wait cursor briefly shows.
                Select Case PanelBLab.Text
                    Case "Gruppenindex"
                        Grund.ASet.f7_TabShow = "TabGrpI"
                        Intern_Setting()
                    Case "Datenblatt"
                        Intern_Details_File()
                End Select
                Me.Cursor = Cursors.Default
            Case Windows.Forms.MouseButtons.Right
                ' A right click opens the menu matching the mode at the screen cursor position.
                Select Case PanelBLab.Text
                    Case "Gruppenindex"
                        ContextG.Show(Cursor.Position.X, Cursor.Position.Y)
                    Case "Datenblatt"
                        XMenu.Show(Cursor.Position.X, Cursor.Position.Y)
                End Select
        End Select
    End Sub

    Private Sub PanelBLab_MouseEnter(sender As Object, e As EventArgs) Handles PanelBLab.MouseEnter
        ' Enter and Leave pick colors by the same two label texts, so any other text keeps the
        ' label's current look.
        Select Case PanelBLab.Text
            Case "Gruppenindex"
                PanelBLab.BackColor = Color.FromArgb(73, 120, 120)
                PanelBLab.ForeColor = Color.White
                PanelBPic.Image = My.Resources.panel_yellow
            Case "Datenblatt"
                PanelBLab.BackColor = Color.DarkKhaki
                PanelBLab.ForeColor = Color.White
                PanelBPic.Image = My.Resources.panel_kaki
        End Select
    End Sub

    Private Sub PanelBLab_MouseLeave(sender As Object, e As EventArgs) Handles PanelBLab.MouseLeave
        Select Case PanelBLab.Text
            Case "Gruppenindex"
                PanelBLab.BackColor = Color.CadetBlue
                PanelBLab.ForeColor = Color.White
                PanelBPic.Image = My.Resources.panel_green
            Case "Datenblatt"
                PanelBLab.BackColor = Color.CornflowerBlue
                PanelBLab.ForeColor = Color.White
                PanelBPic.Image = My.Resources.panel_blue
        End Select
    End Sub
    Private Sub PanelB_MouseDown(sender As Object, e As MouseEventArgs) Handles PanelB.MouseDown
        If Grund.Schreibschutz = True Then
            Exit Sub
        End If
        ' A left click on the panel itself opens the same menu as a right click on its label.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Select Case PanelBLab.Text
                Case "Gruppenindex"
                    ContextG.Show(Cursor.Position.X, Cursor.Position.Y)
                Case "Datenblatt"
                    XMenu.Show(Cursor.Position.X, Cursor.Position.Y)
            End Select
        End If
    End Sub
#End Region
End Class
