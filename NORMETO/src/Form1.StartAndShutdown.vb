' Runs the main window's start and shutdown and picks where the database lives.
' DatabaseSet_DataFolder sets Grund.DataFolder from portable mode, a database path on the command
' line, or a fallback under the documents folder. Database_Start applies the stored settings to
' the window, takes the folder locks and loads the database. OpenNextInstanz handles a path or
' record name handed over in Grund.UserCommand. Form1_Shutdown saves geometry, settings, calendar,
' database and backup, clears sensitive record fields, releases the locks and may launch a starter
' before closing. Shared flags such as Neustart, OpenDB_Info and Grund.DataSave choose which of
' these paths run.
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

Partial Public Class Form1
   Inherits System.Windows.Forms.Form

#Region "START und SHUTDOWN"

   Private Sub Form1_Shutdown(NN As String)
      ' With On Error Resume Next a failing step is skipped and shutdown carries on, so settings,
      ' database and locks are still handled even when an earlier step throws.
      On Error Resume Next

      ' SD1 is the start time for the elapsed milliseconds printed to the debug output just before
      ' the close.
      Dim SD1 As Date = Date.Now
      Form1_WindowTitle(WindowsTitleBeenden)
      If Grund.Form99ON = True Then
         Form99.Close()
         Form99 = Nothing
      End If

      If Grund.Form6ON = True Then
         Form6.Close()
         Form6 = Nothing
      End If

      ' Three stop flags are raised, then the thread waits 200 ms before the window is hidden or
      ' the tray icon is disposed.
      GrpBreak = True
      Foto_AniESC = True
      HeuteAniESC = True

      System.Threading.Thread.Sleep(200)

      ' The window is hidden only for a plain exit with f7_SuperStart set and no pending save. In
      ' every other case it stays visible so the status texts below can be seen, and the later
      ' Me.Visible checks add the short waits only then.
      If Grund.ASet.f7_SuperStart = True And Neustart = False And OpenDB_Info = False And Grund.DataSave = False Then
         Me.Visible = False
      End If

      NotifyIcon1.Dispose()

      ' On restart the window geometry is not stored, so the restarted window reuses the
      ' previously saved bounds.
      If Neustart = True Then
         Status_PanelInfo("Neustart läuft ...", 0)
         Status_SetInfo("Neustart wird vorbereitet ...", "")
         If Grund.ASet.f7_SuperStart = False Then
            System.Threading.Thread.Sleep(400)
         End If
      Else
         If OpenDB_Info = True Then
            Status_PanelInfo("Lade Datenbank ...", 0)
            Status_SetInfo("Datenbank wird geöffnet ...", "")
            System.Threading.Thread.Sleep(600)
         Else
            Status_PanelInfo("Wird beendet ...", 0)
            Status_SetInfo("Adress Little wird beendet ...", "")
            System.Threading.Thread.Sleep(100)
         End If

         ' The cast stores FormWindowState as a number, where 0 is Normal. Bounds are kept only
         ' for a normal window, so a maximized close (state 2) sets f1_WindowMax to True and
         ' leaves the last normal size untouched.
         Grund.ASet.f1_WindowState = CInt(Me.WindowState)
         If Grund.ASet.f1_WindowState = 0 Then
            Grund.ASet.f1_Left = Me.Left
            Grund.ASet.f1_Top = Me.Top
            Grund.ASet.f1_Width = Me.Width
            Grund.ASet.f1_Height = Me.Height
         End If

         Grund.ASet.f1_Split1 = Split1.SplitterDistance
         If Me.WindowState = FormWindowState.Maximized Then
            Grund.ASet.f1_WindowMax = True
         Else
            Grund.ASet.f1_WindowMax = False
         End If
      End If

      If Grund.ASet.f7_chkTrash = True Then
         Intern_EmptyTrash()
      End If

      Grund.ASet.f1_LastOpenDate = Format(Now, "dd.MM.yyyy HH:mm")
      ' Autostart data, calendar and settings are written before the database, so they are stored
      ' even when Database_NoSave skips the database.
      AutoStartRegistry_Save(OpenNextInstanz_Autostart_Save)
      AutoStartRegistry_SaveAllVersion()

      Calender_Save()

      Setting_SaveAsByte(Grund.SettingsFolder & Grund.SettingsFile, "")

      If Database_NoSave = False Then
         If Grund.DataSave = True Then
            Status_PanelInfo("Datenbank speichern ...", 0)
            If Me.Visible = True Then
               System.Threading.Thread.Sleep(400)
            End If
         End If

         ' DataSave is copied before DataBase_Write6400 runs. The backup decision therefore uses
         ' the value from before the write: a backup needs pending changes, no restart and at
         ' least one record.
         Dim tmpDS As Boolean = Grund.DataSave
         DataBase_Write6400(False)
         If tmpDS = True And Neustart = False And Grund.DataSumme > 0 Then
            Status_PanelInfo("Backup erstellen ...", 0)
            DataBase_Backup(False, False)
            If Me.Visible = True Then
               System.Threading.Thread.Sleep(400)
            End If
         End If
      End If

      ' Safe is used from index 1 to sAnz. Each password is set to Nothing, then the array is
      ' dropped and the count reset.
      If Grund.sAnz > 0 Then
         Dim i As Integer
         For i = 1 To Grund.sAnz
            If Grund.Safe(i).sPass Is Nothing = False Then
               Grund.Safe(i).sPass = Nothing
            End If
         Next
         Grund.sAnz = 0
         Grund.Safe = Nothing
      End If

      ' Records run from 1 to DataSumme. The IBAN, BIC, Konto and BLZ objects are disposed only
      ' after DataBase_Write6400, so the write still sees their values.
      If Grund.DataSumme > 0 Then
         Dim i As Integer
         For i = 1 To Grund.DataSumme
            If Grund.DATA(i).IBAN Is Nothing = False Then
               Grund.DATA(i).IBAN.Dispose()
            End If
            If Grund.DATA(i).BIC Is Nothing = False Then
               Grund.DATA(i).BIC.Dispose()
            End If
            If Grund.DATA(i).Konto Is Nothing = False Then
               Grund.DATA(i).Konto.Dispose()
            End If
            If Grund.DATA(i).BLZ Is Nothing = False Then
               Grund.DATA(i).BLZ.Dispose()
            End If
         Next
      End If

      Grund.DATA = Nothing
      Grund.DataSumme = 0

      Grund.DATA = Nothing

      ' The three pass-phrase holders are disposed only when present, so a session that never set
      ' them does not fail here.
      If Grund.SecurePP IsNot Nothing Then
         Grund.SecurePP.Dispose()
      End If

      If Grund.DataPassPP IsNot Nothing Then
         Grund.DataPassPP.Dispose()
      End If

      If Grund.DataPassUSB IsNot Nothing Then
         Grund.DataPassUSB.Dispose()
      End If

      ' Clearing InWork lets a later OpenNextInstanz call run, because that method returns at once
      ' while InWork is True.
      Grund.InWork = False
      isStart = False

      ' A pending restore is finished before the folder locks are released below.
      If RestoreYet = True Then
         Database_Restore_FormClose()
      End If

      ' The locks are released after every file write above. They are the counterparts of the
      ' START_LOCK calls in Database_Start.
      NetWork_END_LOCK()
      DataFolder_END_LOCK()
      BackupFolder_END_LOCK()
      TempFolder_END_LOCK()
      System.Diagnostics.Debug.Print(" |Shutdown".PadRight(30, " "c) & CInt(Date.Now.Subtract(SD1).TotalMilliseconds).ToString.PadLeft(4, " "c) & " ms")

      NoWaitShutdown = True

      ' A restart starts the executable named in adrlstarter from the application folder, but only
      ' outside NormetoDebug and only if that file exists. The window closes in either case.
      If Neustart = True Then
         If Grund.NormetoDebug = False Then
            Dim adrlstarter As String = Grund.AddBackS(My.Application.Info.DirectoryPath) & "adrlon.exe"
            If File.Exists(adrlstarter) = True Then
               Grund.OpenDocument(adrlstarter, False)
            End If
         End If
      End If


      Me.Close()
      On Error GoTo 0
   End Sub

   ''' <summary>
   ''' Runs only when no records are loaded, the database file is missing and the data folder
   ''' exists. Form11's answer in Grund.Form11Ant selects new, import, restore, choose folder, or
   ''' 100 for a sample database. Any other value only resets the status panel.
   ''' </summary>
   Private Sub Database_Greeting()
      On Error Resume Next
      If Grund.DataSumme = 0 And System.IO.File.Exists(Grund.DataFolder & Grund.DataFile) = False Then
         If Directory.Exists(Grund.DataFolder) = True Then
            Me.Text = "Adress Little mit dem ersten Start auf Ihrem Rechner :-) ..."
            Status_PanelInfo_STARTNULL()
            PanelStartLab.Visible = False
            PanelStartPic.Visible = False

            Form11.ShowDialog()
            ' After the modal dialog the default instance is set to Nothing, so the next access to
            ' Form11 builds a fresh form.
            Form11 = Nothing

            Select Case Grund.Form11Ant
               Case 1
                  Grund.DataTag = "Name"
                  Intern_New()

               Case 2
                  Intern_Import(True)
                  Status_PanelInfo_STARTNULL()

               Case 3
                  Database_RestoreDialog(True, True)
                  Status_PanelInfo_STARTNULL()

               Case 4
                  Intern_DataBaseFolder()
                  Status_PanelInfo_STARTNULL()

               ' The sample database is written from the embedded MusterDB bytes only if no
               ' database file exists yet. Closing the BinaryWriter also closes the FileStream, so
               ' the file is complete before the restart.
               Case 100
                  If File.Exists(Grund.DataFolder & Grund.DataFile) = False Then
                     Status_SetInfo("Eine Neustart ist erforderlich ... Einen Moment bitte ...", "")
                     Grund.MSG_SHOW(Me, 1, 1, 1, "Die Test-Datenbank wurde erstellt." & vbCrLf & "Adress Little wird jetzt neu gestartet.", "")

                     Dim fs As New FileStream(Grund.DataFolder & Grund.DataFile, FileMode.Create)
                     Dim bw As New BinaryWriter(fs)
                     bw.Write(My.Resources.MusterDB)
                     bw.Flush()
                     bw.Close()

                     Dim bkpFolder As String
                     ' Backups go to "bkp" under the executable folder in portable mode, otherwise
                     ' to a folder under the user's documents. Backups are switched on with a
                     ' count of 8.
                     If Grund.DataPortable = True Then
                        bkpFolder = Grund.AddBackS(Grund.ExeFolder) & "bkp" & "\"
                     Else
                        bkpFolder = Grund.AddBackS(Grund.WinDocFolder) & "Normeto6 - Backup" & "\"
                     End If

                     If Directory.Exists(bkpFolder) = False Then
                        Directory.CreateDirectory(bkpFolder)
                     End If

                     Grund.ASet.f7_BackNO = False
                     Grund.ASet.f7_BackupFolder = bkpFolder
                     Grund.ASet.f7_BackupAnz = 8

                     ' Neustart is the flag Form1_Shutdown reads to choose the restart path and
                     ' launch the starter.
                     Neustart = True
                     Me.Close()
                  End If

               Case Else
                  Status_PanelInfo_STARTNULL()
            End Select
            PanelStartLab.Visible = True
            PanelStartPic.Visible = True
         End If
      End If
      On Error GoTo 0
   End Sub

   Private Sub SystemEvents_PowerModeChanged(sender As Object, e As PowerModeChangedEventArgs)
      ' The handler is attached in Database_Start only when f7_chkSuspend is set. The setting is
      ' checked again here, so turning it off later stops the close on suspend. Neustart is
      ' cleared so suspending never counts as a restart.
      If Grund.ASet.f7_chkSuspend = True Then
         If e.Mode = Microsoft.Win32.PowerModes.Suspend Then
            Neustart = False
            Me.Close()
         End If
      End If
   End Sub

   Private Sub DatabaseSet_DataFolder()
      On Error Resume Next
      '6.4
      KeyRegistry_Rename()

      '6.8.1.3b
      PortableInfoNotLoad = ""
      ' Portable mode always uses "adb\" under the application folder and ignores the command
      ' line. The "dir\" path is kept in DataPortableLnk.
      If Grund.DataPortable = True Then
         Grund.DataFolder = Grund.AddBackS(My.Application.Info.DirectoryPath) & "adb\"
         If Directory.Exists(Grund.DataFolder) = False Then
            Directory.CreateDirectory(Grund.DataFolder)
         End If

         Grund.DataPortableLnk = Grund.AddBackS(My.Application.Info.DirectoryPath) & "dir\"

      Else
         AutoStartRegistry_Open()

         ' Every ANF occurrence is removed from the command text. For example,
         ' D:\Daten\normeto.adbx becomes DataFolder "D:\Daten\" after AddBackS and DataFile
         ' "normeto.adbx", and UserCommand is cleared so the path is not handled again.
         Dim dbfile As String = Grund.UserCommand.Replace(Grund.ANF, "")

         ' A path containing \adb\normeto.adbx is a portable database. It is remembered in
         ' PortableInfoNotLoad and not loaded. Any other normeto.adbx that passes
         ' DataBase_IsFileAES_ALL becomes the data folder and file.
         If dbfile.Contains("\adb\normeto.adbx") = False Then
            If dbfile.EndsWith("normeto.adbx") = True Then
               If File.Exists(dbfile) Then
                  If DataBase_IsFileAES_ALL(dbfile) = True Then
                     Grund.DataFolder = Grund.AddBackS(Grund.FolderPathOnly(dbfile))
                     Grund.DataFile = Grund.GetFileNameOfPath(dbfile)
                     Grund.UserCommand = ""
                  End If
               End If
            End If

         Else
            PortableInfoNotLoad = dbfile
            Grund.UserCommand = ""

         End If


         Dim tmpDataFolder As String = Grund.AddBackS(Grund.WinDocFolder) & "Normeto6 - Datenbank" & "\"
         ' An empty or vanished DataFolder falls back to "Normeto6 - Datenbank" under the documents
         ' folder. Only a vanished folder is reported to the user.
         If Grund.DataFolder <> "" Then
            If Directory.Exists(Grund.DataFolder) = False Then
               Grund.MSG_SHOW(Me, 1, 4, 1, "Der Datenbank - Ordner " & Grund.ANF & Grund.DataFolder & Grund.ANF & " wurde verschoben oder gelöscht. " & vbCrLf & vbCrLf & "Der Standard - Ordner " & Grund.ANF & tmpDataFolder & Grund.ANF & " wird für die Datenbank verwendet.", "")
               Grund.DataFolder = tmpDataFolder
            End If
         Else
            Grund.DataFolder = tmpDataFolder
         End If

         If Directory.Exists(Grund.DataFolder) = False Then
            Directory.CreateDirectory(Grund.DataFolder)
         End If
      End If

      ' DBWriteOnly is only ever set here, never cleared, so a read-only folder found in either
      ' mode stays flagged.
      If Grund.FolderIsReadOnly(Grund.DataFolder) = True Then
         DBWriteOnly = True
      End If

      On Error GoTo 0
   End Sub

   ''' <summary>
   ''' Both inheritance flags pass the rule on to files and subfolders. RemoveDirectorySecurity
   ''' takes the same parameters, so the same account, rights and type must be passed to remove a
   ''' rule added here.
   ''' </summary>
   Private Sub AddDirectorySecurity(ByVal FileName As String, ByVal Account As String, ByVal Rights As System.Security.AccessControl.FileSystemRights, ByVal ControlType As System.Security.AccessControl.AccessControlType)
      ' Create a new DirectoryInfo object.
      Dim dInfo As New DirectoryInfo(FileName)

      ' Get a DirectorySecurity object that represents the 
      ' current security settings.
      Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()

      ' Add the FileSystemAccessRule to the security settings. 
      dSecurity.AddAccessRule(New FileSystemAccessRule(Account,
                                                      Rights,
                                                      InheritanceFlags.ObjectInherit Or InheritanceFlags.ContainerInherit,
                                                      PropagationFlags.None,
                                                      ControlType))

      ' Set the new access settings.
      dInfo.SetAccessControl(dSecurity)

   End Sub

   Private Sub RemoveDirectorySecurity(ByVal FileName As String, ByVal Account As String, ByVal Rights As System.Security.AccessControl.FileSystemRights, ByVal ControlType As System.Security.AccessControl.AccessControlType)
      ' Create a new DirectoryInfo object.
      Dim dInfo As New DirectoryInfo(FileName)

      ' Get a DirectorySecurity object that represents the 
      ' current security settings.
      Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()

      ' Remove the FileSystemAccessRule from the security settings. 
      dSecurity.RemoveAccessRule(New FileSystemAccessRule(Account,
                                                          Rights,
                                                          InheritanceFlags.ObjectInherit Or InheritanceFlags.ContainerInherit,
                                                          PropagationFlags.None,
                                                          ControlType))

      ' Set the new access settings.
      dInfo.SetAccessControl(dSecurity)
   End Sub

#End Region

#Region "FILE/NEUSTART"

   Public Function SYS_Windows_UserName() As String
      Dim wp As New System.Security.Principal.WindowsPrincipal(WindowsIdentity.GetCurrent)
      Dim usr As String = wp.Identity.Name
      Return usr.Substring(usr.IndexOf("\") + 1)
   End Function

   ''' <summary>
   ''' The handed-over command is moved to OpenFileNextInstanz and cleared. An existing file (setup
   ''' mode only) is checked as a database, a settings file and an export file in turn. Other text
   ''' is treated as a record name to select.
   ''' </summary>
   Public Sub OpenNextInstanz(Optional isLoadDatabaseYet As Boolean = False)
      If Grund.InWork = True Then
         Return
      End If

      If Grund.UserCommand <> "" Then
         Grund.OpenFileNextInstanz = Grund.UserCommand.Replace(Grund.ANF, "")
         Grund.UserCommand = ""

      Else
         Grund.UserCommand = ""
         Grund.OpenFileNextInstanz = ""
      End If

      OpenNextInstanz_Autostart_Save = ""

      If File.Exists(Grund.OpenFileNextInstanz) = True Then
         If Grund.DataPortable = False Then
            Dim isADRBX As Boolean

            ' A path containing "\adb\normeto.adbx" is a portable database. It is only reported
            ' and never opened here.
            If Grund.OpenFileNextInstanz.Contains("\adb\normeto.adbx") Then

               Grund.Form6_Shutdown()
               Me.TopMost = True
               System.Threading.Thread.Sleep(100)
               Me.TopMost = False
               Grund.MSG_SHOW(Me, 1, 3, 1, "Die Portable-Version der Datenbank " & Grund.ANF & Grund.OpenFileNextInstanz & Grund.ANF & " sollte nicht mit der Setup-Version geladen werden.", "")
               isADRBX = False

            ElseIf Grund.OpenFileNextInstanz.Contains("normeto.adbx") Then
               isADRBX = True

            Else
               isADRBX = False
            End If


            If isADRBX = True Then
               If File.Exists(Grund.OpenFileNextInstanz) = True Then
                  If DataBase_IsFileAES_ALL(Grund.OpenFileNextInstanz) = True Then
                     ' A valid database other than the one already open is passed on: its folder
                     ' goes into OpenNextInstanz_Autostart_Save, which Form1_Shutdown gives to
                     ' AutoStartRegistry_Save. Then the starter runs and this window closes.
                     If Grund.DataFolder & Grund.DataFile <> Grund.OpenFileNextInstanz Then
                        Dim ns As String = Grund.ExeFolder & "adrlon.exe"
                        If File.Exists(ns) Then

                           OpenNextInstanz_Autostart_Save = Grund.AddBackS(Grund.FolderPathOnly(Grund.OpenFileNextInstanz))
                           Grund.OpenDocument(ns, False)
                           Me.Close()
                        End If

                     End If
                  End If

                  Grund.Form6_Shutdown()
                  Me.TopMost = True
                  System.Threading.Thread.Sleep(100)
                  Me.TopMost = False
               Else
                  Grund.Form6_Shutdown()
                  Me.TopMost = True
                  System.Threading.Thread.Sleep(100)
                  Me.TopMost = False
                  Grund.MSG_SHOW(Me, 1, 1, 1, "Adress Little konnte die angeforderte Datenbank " & Grund.ANF & Grund.OpenFileNextInstanz & Grund.ANF & " nicht finden.", "")

               End If

            End If

            Dim td As String = Grund.OpenFileNextInstanz
            ' A settings file replaces the current settings file only after the user confirms. The
            ' window then closes with Neustart set, so the copied settings are used on the next
            ' start.
            If Database_Crypt_IsAESFile(AES_Setting, td) = True Then

               Grund.Form6_Shutdown()
               Me.TopMost = True
               System.Threading.Thread.Sleep(10)
               Me.TopMost = False
               System.Threading.Thread.Sleep(100)
               Dim xx As Integer = Grund.MSG_SHOW(Me, 2, 2, 3, "Möchten Sie die Programmeinstellungen aus " & Grund.ANF & Grund.GetFileNameOfPath(td) & Grund.ANF & " übernehmen?" & vbCrLf & "Adress Little wird neu gestartet.", "")
               If xx = Grund.OK Then
                  Grund.OpenFileNextInstanz = ""
                  Grund.SafeDelete(Grund.SettingsFolder & Grund.SettingsFile)
                  File.Copy(td, Grund.SettingsFolder & Grund.SettingsFile)
                  NoSaveSettings = True
                  Neustart = True
                  Me.Close()
               End If
            End If

            Dim ts As String = Grund.OpenFileNextInstanz
            ' An export file is imported into the open database with no restart.
            ' OpenFileNextInstanz is cleared first so the path is not processed again.
            If Database_Crypt_IsAESFile(AES_Export, ts) = True Then

               Grund.Form6_Shutdown()
               Me.TopMost = True
               System.Threading.Thread.Sleep(10)
               Me.TopMost = False
               System.Threading.Thread.Sleep(100)
               Grund.OpenFileNextInstanz = ""
               Status_PanelInfo("Datensätze importieren ...", 0)
               ImportAlrx(ts)
               Status_PanelInfo_Off(0, False)

            End If
         End If

      ElseIf Grund.OpenFileNextInstanz <> "" Then


         If Grund.InWork = False Then
            ' Both branches select the first record whose BEZ equals the text. found starts at 0
            ' and records start at 1, so 0 means no match. For example, with three records and a
            ' match on the second, DataIndex becomes 2. Only the second branch also selects the
            ' record in the tree and brings the window forward.
            If isLoadDatabaseYet = True Then
               NotifyIcon1_SetFull()

               Dim found As Integer
               Dim i As Integer
               For i = 1 To Grund.DataSumme
                  If Grund.OpenFileNextInstanz = Grund.DATA(i).BEZ Then
                     found = i
                     Exit For
                  End If
               Next

               If found > 0 Then
                  Grund.DataIndex = found
               Else
                  Grund.MSG_SHOW(Me, 1, 1, 1, "Adress Little konnte den angeforderten Datensatz " & Grund.ANF & Grund.OpenFileNextInstanz & Grund.ANF & " nicht finden.", "")
                  Grund.DataIndex = 0
               End If
            Else

               '6.8.0
               NotifyIcon1_SetFull()

               Dim found As Integer
               Dim i As Integer
               For i = 1 To Grund.DataSumme
                  If Grund.OpenFileNextInstanz = Grund.DATA(i).BEZ Then
                     found = i
                     Exit For
                  End If
               Next

               If found > 0 Then
                  Grund.DataIndex = found
                  Tree_Select()
                  Menu_Set()
                  Status_Set()

                  Me.WindowState = FormWindowState.Normal
                  Grund.Form6_Shutdown()
                  Me.TopMost = True
                  Me.TopMost = False
                  Me.Cursor = Cursors.Default

               Else

                  Grund.MSG_SHOW(Me, 1, 1, 1, "Adress Little konnte den angeforderten Datensatz " & Grund.ANF & Grund.OpenFileNextInstanz & Grund.ANF & " nicht finden.", "")
                  Grund.DataIndex = 0
               End If

            End If

         End If
      End If

   End Sub

#End Region

#Region "DIVERSES"

   Private Sub Database_Start()
      On Error Resume Next
      Grund.IMPOAnz = 0
      ' IMPO is reset to an array of one element, index 0, with the count at 0.
      Grund.IMPO = New Grund.DDXX(Grund.IMPOAnz) {}

      Grund.DataNetDriveExe = Grund.FolderIsNet(Grund.ExeFolder)
      Grund.DataNetDrive = Grund.FolderIsNet(Grund.DataFolder)

      If Grund.DataPortable = True Then
         Menu_Win.Visible = False
         MenuSep20.Visible = False
      Else
         '6.8.4.7
         If File.Exists(Grund.WinStartupFolder & "Adress Little 6 Autostart.lnk") = True Then
            If File.Exists(Grund.WinStartupFolder & "Adress Little Autostart.lnk") = False Then
               File.Move(Grund.WinStartupFolder & "Adress Little 6 Autostart.lnk", Grund.WinStartupFolder & "Adress Little Autostart.lnk")
            End If
         End If

         WinStartup_AutoStartLnk = Grund.WinStartupFolder & "Adress Little Autostart.lnk"
         If File.Exists(WinStartup_AutoStartLnk) Then
            Menu_Win.Checked = True
         Else
            Menu_Win.Checked = False
         End If
      End If


      Intern_KeyCheck()

      Form6.LabDonate.Text = "Version " & My.Application.Info.Version.ToString & vbCrLf
      If Grund.Spender = True Then
         If Grund.Form6ON = True Then
            Form6.LabDonate.Text &= vbCrLf & Grund.SpenderName.Replace("|", vbCrLf)
            Form6.LabDonate.Refresh()
         End If
         Menu_KeyRegDel.Visible = True
      Else
         If Grund.Form6ON = True Then
            Form6.LabDonate.Text &= vbCrLf & "Freeware"
            Form6.LabDonate.Refresh()
         End If
         Menu_KeyRegDel.Visible = False
      End If

      DataBase_Imagelist()

      If Grund.ASet.f7_chkSuspend = True Then
         AddHandler Microsoft.Win32.SystemEvents.PowerModeChanged, AddressOf SystemEvents_PowerModeChanged
      End If

      If Grund.ASet.f7_chkTask = True Then
         NotifyIcon1.Visible = True
      Else
         NotifyIcon1.Visible = False
      End If

      If Grund.ASet.f7_chkWav = True AndAlso ListCalAudio = False Then
         My.Computer.Audio.Play(My.Resources.wav_startup, AudioPlayMode.Background)
      End If

      Intern_Setting_Views()

      If Grund.ASet.f7_chkTreeRight = True Then
         Intern_TreeRight()
      End If

      ' The splitter distance and colours are applied before the window bounds are restored below.
      Me.Split1.SplitterDistance = Grund.ASet.f1_Split1

      Set_Color()

      ' The stored bounds are restored, then a normal window is fitted to the primary working
      ' area. For example, a stored height of 1200 with a work area of 1040 gives Top 0 and Height
      ' 1040. Start-minimized takes priority over the maximized flag.
      If Me.Width > 0 Then
         Me.Left = Grund.ASet.f1_Left
         Me.Top = Grund.ASet.f1_Top
         Me.Width = Grund.ASet.f1_Width
         Me.Height = Grund.ASet.f1_Height
         If Me.WindowState = FormWindowState.Normal Then
            If Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
               Me.Top = 0
               Me.Height = Screen.PrimaryScreen.WorkingArea.Height
            End If
            If Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
               Me.Width = Screen.PrimaryScreen.WorkingArea.Width
            End If
         End If
         If Grund.ASet.f7_chkMini Then
            Me.WindowState = FormWindowState.Minimized
         Else
            If Grund.ASet.f1_WindowMax = True Then
               Me.WindowState = FormWindowState.Maximized
            Else
               Me.WindowState = FormWindowState.Normal
            End If
         End If
      End If

      '6.4 Neu -------
      Split1.Visible = False
      Split2.Visible = False
      PanelCal.Visible = False
      DMenu.Visible = False
      Kurz.Visible = False
      PanelColor.Visible = False
      '----

      '6.6.4.8B
      Set_FontDatabase()

      Set_QuickInfo()

      ' The calendar file is moved from the settings folder to the data folder. The old copy is
      ' deleted only when the data folder had no calendar and the copy was made.
      If File.Exists(Grund.SettingsFolder & Grund.CalFile) = True Then
         If File.Exists(Grund.DataFolder & Grund.CalFile) = False Then
            File.Copy(Grund.SettingsFolder & Grund.CalFile, Grund.DataFolder & Grund.CalFile)
            Grund.SafeDelete(Grund.SettingsFolder & Grund.CalFile)
         End If
      End If

      If File.Exists(Grund.DataFolder & Grund.DataFile) = True Then
         Status_PanelInfo("Einen Moment bitte ...", 1)
         Status_SetInfo("Starte ...", "")
      End If

      ' The folder and network locks are taken before Database_Load and released at the end of
      ' Form1_Shutdown.
      DataFolder_START_LOCK()
      BackupFolder_START_LOCK()
      NetWork_START_LOCK()
      Database_Load()
      AutoStartRegistry_OpenAllVersion()

      Form1_WindowTitle(WindowsTitleNormal)
      Desktop_IconResource_INI()
      If Grund.Spender = False Then
         Grund.Zufall_DonateRND()
      End If

      On Error GoTo 0
   End Sub

#End Region

End Class
