' Loads and opens the encrypted database at startup, checks its password, and then builds the main
' window around the records it loaded. Database_Load runs in a fixed order: clear state, resolve
' write protection, open the file, check access, set up the calendar, tree and current record, and
' then report any read-only state. Database_Access is the password gate it calls. The rest of the
' file keeps the layout in step with window resizing and moving. That covers the data-sheet
' columns, the info box and marker, the yes/no panel, and the docked Form99 window, plus form-wide
' keyboard shortcuts.
Imports System.Threading
Imports NORMETO.Grund

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole startup sequence for one database file. Because of On Error Resume Next, a
    ''' failing step is skipped and the following lines still run. Later steps must therefore
    ''' tolerate partly initialised state.
    ''' </summary>
    Private Sub Database_Load()
        On Error Resume Next
        ' StartZeit1 is the reference point for EndZeit1, which is computed near the end as the
        ' elapsed milliseconds of the whole load.
        Me.StartZeit1 = DateTime.Now

        ' Clears any previous database state first, so a failed or skipped open leaves nothing
        ' stale behind.
        Zero_Database()

        Dim PassChange As Boolean
        ' When the file does not exist, all loading is skipped and only the backup folder is set
        ' at the end.
        If System.IO.File.Exists(DataFolder & DataFile) Then
            Form1_WindowTitle(WindowsTitleLaden)

            ' The colour bar's visibility follows the f7_RgbBar setting, and its height is fixed
            ' at 8 pixels during loading.
            PanelColor.Visible = ASet.f7_RgbBar
            PanelColor.Height = 8

            ' A write-protected file gets one attempt to remove the protection. DBWriteOnly is set
            ' only if the file is still protected afterwards, so a removable flag does not force
            ' read-only mode.
            If File_WriteProtection(DataFolder & DataFile) Then
                File_WriteProtectionRemove(DataFolder & DataFile)
                If File_WriteProtection(DataFolder & DataFile) Then DBWriteOnly = True
            End If

            ' The file is opened only if it passes the AES format check. Otherwise none of the
            ' branches below run and only the registry list and backup folder are updated.
            If DataBase_IsFileAES_ALL(DataFolder & DataFile) Then
                Status_PanelInfo("Datenbank laden ...", 2)
                Status_SetInfo("Datenbank laden ... ", "")

                If DataBase_Open6400(DataFolder & DataFile) Then
                    Me.ListGrpSort = Grund.ASet.f1_ListGrpSort
                    Me.ListGrpSortAZ = Grund.ASet.f1_ListGrpSortAZ
                    Me.ListGrpAll.Tag = ""

                    If PassChange = True Then DataSave = True

                    ' The stored password is converted to a plain string and handed to
                    ' Database_Access. A False result skips the whole environment setup and goes
                    ' to the Else branch further down.
                    If Database_Access(SecureToString(Grund.DataPassPP, 0)) = True Then

                        Status_PanelInfo("Anwendungsumgebung erstellen ...", 3)
                        Status_SetInfo("Anwendungsumgebung erstellen ... ", "")

                        ' Schreibschutz can be raised by three sources: a write-protected file, an
                        ' unwritable temp folder, or Database_Access itself. Once True, nothing in
                        ' this method sets it back to False.
                        If Me.DBWriteOnly = True Then Schreibschutz = True

                        If Me.TempFolder_NOWRITE = True Then Schreibschutz = True

                        ' The f8_CalWidth setting chooses the calendar width pair. "Maximal" gives
                        ' 380/320, and any other value gives 340/280.
                        If Grund.ASet.f8_CalWidth = "Maximal" Then
                            CalMaxWidth = 380
                            CalMinWidth = 320
                        Else
                            CalMaxWidth = 340
                            CalMinWidth = 280
                        End If

                        Me.PanelCal.Width = CalMaxWidth
                        Me.PanelCal.Width = CalMinWidth

                        ' Starting with the 7-day calendar forces the calendar view on. The
                        ' calendar timer is enabled only while that view is on.
                        If Grund.ASet.f7_Cal7DaysStart = True Then Grund.ASet.f7_CalView = True
                        Me.TimerDateCal.Enabled = Grund.ASet.f7_CalView
                        If Grund.ASet.f7_CalView = True Then
                            ' normeto.cal is moved to CalFile only when no CalFile exists yet. An
                            ' existing CalFile is never overwritten, and normeto.cal then stays where
                            ' it is.
                            Dim x As String = DataFolder & "normeto.cal"
                            If IO.File.Exists(x) = True Then
                                If IO.File.Exists(DataFolder & CalFile) = False Then
                                    IO.File.Move(x, DataFolder & CalFile)
                                End If
                            End If

                            ' After Calender_Open, CalOpenERR decides whether the calendar panel
                            ' is shown. On error the panel stays hidden, and the menu item is
                            ' switched to its "show calendar" image and tooltip.
                            Calender_Open()

                            If Me.CalOpenERR = True Then
                                PanelCal.Visible = False
                            Else
                                PanelCal.Visible = True
                            End If

                            If Grund.ASet.f7_CalView = True And PanelCal.Visible = True And Me.CalOpenERR = False Then
                                Me.Split1.Refresh()
                                Me.Split2.Refresh()
                                ListCal_Load(False)
                            Else
                                Menu_Cal.Image = My.Resources.imagecalin
                                Menu_Cal.ToolTipText = "Kalender einblenden ..."
                                PanelCal.Visible = False
                            End If
                        End If

                        ' Edit IDs are assigned to the group list only when the database is
                        ' writable.
                        If Schreibschutz = False Then ListGrpAll_SetEditID()
                        Database_CheckLnk()

                        Symbol.Visible = False
                        SymbolBlatt.Visible = False

                        ' isStart is set here, before the tree is filled. Form1_KeyDown ignores
                        ' all keys and ListFile_Resize_DataSheet leaves PanelKurz alone until this
                        ' flag is True.
                        isStart = True

                        If DataSumme > 0 Then
                            Status_SetInfo("Programm einrichten ... ", "")
                            Tree_Load()
                        End If

                        DataIndex = 0
                        ' DataIndex is reset to 0 so that OpenNextInstanz can set a record. Only
                        ' if it is still 0 afterwards does the fallback chain below pick one.
                        Me.OpenNextInstanz(True)

                        ' Fallback order for the start record: a random record if f7_chkZufall is
                        ' set; otherwise the saved f1_DataIndex if it lies in 1..DataSumme;
                        ' otherwise Zuletzt_SET when a saved tree path exists; otherwise record 1.
                        ' Example: with DataSumme = 50 and a saved index of 60, the saved index is
                        ' out of range. With an empty f1_DataTree the result is then 1. With no
                        ' records, DataIndex stays 0.
                        If DataIndex = 0 Then
                            If ASet.f7_chkZufall = True Then
                                DataIndex = RndIndex()
                            Else
                                If (ASet.f1_DataIndex > 0) And (ASet.f1_DataIndex <= DataSumme) Then
                                    DataIndex = ASet.f1_DataIndex
                                Else
                                    If DataSumme > 0 Then
                                        If ASet.f1_DataTree = "" = False Then
                                            DataIndex = 0
                                            Zuletzt_SET()
                                        Else
                                            DataIndex = 1
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' DataWhat is set to 1 before Tree_Select so the selection runs in that
                        ' mode.
                        DataWhat = 1
                        Tree_Select()

                        TreeView1.Visible = True
                        TreeView1.BringToFront()
                        TreeView1.Dock = DockStyle.Fill
                        Split1.Visible = True
                        Split2.Visible = True
                        Split1.SplitterDistance = Grund.ASet.f1_Split1
                        InfoBox.Visible = True
                        PictureOben.Visible = True
                        TreeView1.Focus()

                        ' The logo panel appears only when Spender is False and the database holds
                        ' records. It is sent to the back so it sits behind the other controls.
                        If Spender = False And DataSumme > 0 Then
                            PanelLogo.Visible = True
                            PanelLogo.SendToBack()
                        End If

                        ' The splitter colour depends on whether any records were loaded: 1 with
                        ' records, 0 for an empty database.
                        If DataSumme > 0 Then
                            Set_SplitterColor_WhiteOrDark(1)
                        Else
                            Set_SplitterColor_WhiteOrDark(0)
                        End If

                        ToolV_Tags.Visible = TagsON
                        Menu_Set()
                        Fav_Check()
                        Fav_Set()
                        Filter_Set()

                        Status_PanelInfo("Gleich fertig ...", 4)

                        Status_SetInfo("Gleich fertig ...", "")

                        EndZeit1 = CInt(DateTime.Now.Subtract(StartZeit1).TotalMilliseconds)

                        Me.Messung_StartZeit(0, False)

                        Thread.Sleep(100)

                        ' The status panel is switched off only after a 100 ms pause, so the final
                        ' status text is briefly visible.
                        Me.Status_PanelInfo_Off(0, False)

                        ' The address box is shown only when a record is selected and the group
                        ' panel is hidden. The same condition is used by the resize handlers.
                        If DataIndex > 0 And PanelGRP.Visible = False Then
                            Me.ListFile_Load_AdressFontSize()
                            Me.TextAdress.Visible = True
                        End If

                        ' When another machine already holds the database, the read-only notice
                        ' and question are shown only if the f7_chkNetInfo setting is off. If the
                        ' answer is JA, TimerNet is enabled and the label text changes to promise
                        ' a notification on release.
                        If Me.NetWork_Info = True Then
                            If ASet.f7_chkNetInfo = False Then
                                Menu_Schreibschutz()
                                Me.LabelNet.Text = "Die Datenbank ist schreibgeschützt. Es können keine Änderungen vorgenommen werden."
                                Me.LabelNet.Visible = True
                                Me.PanelWriteOnly.Height = 18
                                Me.PanelWriteOnly.Visible = True
                                Me.PanelWriteOnly.Refresh()

                                Dim x As Integer
                                ' The message names the other user and the time only when both
                                ' values are non-empty. Otherwise a generic text about another
                                ' computer is used.
                                If Me.NetWork_User <> "" And Me.NetWork_Time <> "" Then
                                    x = MSG_SHOW(Me, 3, 1, 3, "Die Datenbank wurde schreibgeschützt geöffnet, da bereits ein Zugriff von " & ANF & Me.NetWork_User & ANF & " seit dem " & ANF & Me.NetWork_Time & " Uhr" & ANF & " besteht." & vbNewLine & vbNewLine & "Möchten Sie benachrichtigt werden, wenn die Datenbank für die Bearbeitung wieder zur Verfügung steht?", "")
                                Else
                                    x = MSG_SHOW(Me, 3, 1, 3, "Die Datenbank wurde schreibgeschützt geöffnet, da bereits ein Zugriff von einem anderen Rechner besteht." & vbNewLine & vbNewLine & "Möchten Sie benachrichtigt werden, wenn die Datenbank für die Bearbeitung wieder zur Verfügung steht?", "")
                                End If

                                If x = JA Then
                                    Me.LabelNet.Text = "Die Datenbank ist schreibgeschützt. Bei Freigabe auf dem Netzlaufwerk erfolgt eine Benachrichtigung."
                                    TimerNet.Enabled = True
                                End If
                            End If
                        End If

                        ' A file that stayed write-protected after the removal attempt forces
                        ' Schreibschutz and shows the file path in the message.
                        If DBWriteOnly = True Then
                            Me.PanelWriteOnly.Height = 18
                            Me.PanelWriteOnly.Visible = True
                            Me.PanelWriteOnly.Refresh()

                            Schreibschutz = True
                            MSG_SHOW(Me, 1, 1, 1, "Die Datenbank wurde schreibgeschützt geöffnet. Die Datenbankdatei " & ANF & Grund.DataFolder & Grund.DataFile & ANF & " ist schreibgeschützt.", "")
                        End If

                        If Me.TempFolder_NOWRITE = True Then
                            MSG_SHOW(Me, 1, 1, 1, "Die Datenbank wurde schreibgeschützt geöffnet." _
                                     & "Der Zugriff auf den temporären Ordner konnte nicht erfolgen.", "")

                            Schreibschutz = True
                        End If

                        ' Final read-only state decides the whole UI. When read-only, the colours,
                        ' warning label, 18-pixel warning panel and read-only menu are applied.
                        ' When writable, the label is cleared and the panel hidden. Split1 is
                        ' brought to the front in both cases.
                        If Schreibschutz = True Then
                            Set_Color()
                            Me.LabelNet.Text = "Die Datenbank ist schreibgeschützt. Es können keine Änderungen vorgenommen werden."
                            Me.LabelNet.Visible = True
                            Me.PanelWriteOnly.Height = 18
                            Me.PanelWriteOnly.Visible = True
                            Me.PanelWriteOnly.Refresh()

                            Split1.BringToFront()
                            Menu_Schreibschutz()
                        Else
                            Me.LabelNet.Text = ""
                            Me.LabelNet.Visible = False
                            Me.PanelWriteOnly.Height = 18
                            Me.PanelWriteOnly.Visible = False
                            Me.PanelWriteOnly.Refresh()

                            Split1.BringToFront()
                        End If
                        '3P 2 ***


                    Else
                        ' A failed password check on a file that was read successfully is reported
                        ' as OpenResult_NOPASS, so the open result shows a password failure rather
                        ' than success.
                        If Grund.Database_OpenRESULT = OpenResult_READOK Then
                            Grund.Database_OpenRESULT = OpenResult_NOPASS
                        End If
                        Me.Messung_StartZeit(99, False)
                    End If

                Else
                    ' When the open itself fails, a note is appended to Form6's text (only while
                    ' Form6 is shown), and the database state is cleared again.
                    If Grund.Form6ON = True Then
                        Form6.LabDonate.Text &= vbNewLine & "Beim Öffnen der Datenbank ist ein Fehler aufgetreten."
                        Form6.LabDonate.Refresh()
                    End If

                    Zero_Database()
                    Status_PanelInfo_Off(0, False)
                End If

            End If

            ' The registry database list is updated for any existing file, whether or not the open
            ' succeeded.
            Registry_ListDatabases_DB()

        End If

        ' Runs even when no database file exists.
        Database_BackupFolder_SET()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns True unless a password prompt is shown and the entered value does not match
    ''' uDataPass. No check happens when SecurePP is already set or the password is empty. While a
    ''' check runs, the menu, symbols, calendar, toolbars and colour bar are hidden. They stay
    ''' hidden on failure, because the method exits before Intern_Setting_Views runs.
    ''' </summary>
    Private Function Database_Access(ByVal uDataPass As String) As Boolean
        Database_Access = True

        If Grund.SecurePP Is Nothing Then

            If uDataPass <> "" Then
                Me.DMenu.Visible = False
                Me.Symbol.Visible = False
                Me.SymbolBlatt.Visible = False
                Me.PanelCal.Visible = False
                Me.PanelToolV.Visible = False
                Me.Kurz.Visible = False
                Me.PanelColor.Visible = False
                Me.PictureSTA.Visible = False
                Form60USBKeyFile = False
                AesOpenForm6 = False

                ' Command() returns only the arguments, without the program path.
                Dim CommandLine As String = Command()

                ' InStr with CompareMethod.Text matches /s or /S anywhere in the arguments after
                ' the program path.
                If InStr(CommandLine, "/s", CompareMethod.Text) > 0 Then
                    '2P 0
                    Select Case DataPassArt

                        ' With /s, mode 0 always prompts, even if DataZugriff already holds the
                        ' password. The comparison after the dialog reads DataZugriff against
                        ' uDataPass.
                        Case 0 'Passworteingabe
                            Status_PanelInfo("Passworteingabe erfoderlich ...", 0)

                            Status_SetInfo("Bitte geben Sie Ihr Passwort ein ...", "")
                            Me.Refresh()
                            Thread.Sleep(100)
                            ' Setting Form60 to Nothing after ShowDialog discards the default
                            ' instance, so the next prompt gets a fresh form.
                            Form60.ShowDialog() : Form60 = Nothing
                            If DataZugriff <> uDataPass Then
                                Zero_Database()
                                Status_SetInfo("Der Zugriff auf die Datenbank wurde verweigert!", "")
                                Me.Cursor = Cursors.Default
                                Database_Access = False
                                Exit Function
                            End If

                        ' With /s, mode 1 opens read-only without any prompt. SchreibschutzForm6
                        ' is set as well.
                        Case 1 'Schreibschutz
                            Schreibschutz = True
                            Grund.SchreibschutzForm6 = True
                    End Select

                Else 'Kein /s
                    '2P 0
                    Select Case DataPassArt

                        Case 0 'Passworteingabe

                            ' Without /s, mode 0 prompts only if DataZugriff does not already
                            ' equal the stored password. A matching value passes with no dialog.
                            If DataZugriff <> SecureToString(Grund.DataPassPP, 0) Then
                                Status_PanelInfo("Passworteingabe erfoderlich ...", 0)
                                Status_SetInfo("Bitte geben Sie Ihr Passwort ein ...", "")
                                Me.Refresh()
                                Thread.Sleep(100)
                                Form60.ShowDialog()

                                Form60 = Nothing
                                If DataZugriff <> uDataPass Then
                                    Zero_Database()
                                    Status_SetInfo("Der Zugriff auf die Datenbank wurde verweigert!", "")
                                    Me.Cursor = Cursors.Default
                                    Database_Access = False
                                    Exit Function
                                Else
                                    Status_SetInfo("Passwort akzeptiert ...", "")
                                End If
                            End If

                        ' Mode 1 always prompts. If SchreibschutzForm6 is True after the dialog,
                        ' the password is not compared and the database opens read-only instead of
                        ' being refused.
                        Case 1 'Passworteingabe
                            Status_PanelInfo("Passworteingabe erfoderlich ...", 0)
                            Status_SetInfo("Bitte geben Sie Ihr Passwort ein ...", "")

                            Me.Refresh()
                            Thread.Sleep(100)
                            Form60.ShowDialog() : Form60 = Nothing
                            If Grund.SchreibschutzForm6 = False Then
                                If DataZugriff <> uDataPass Then
                                    Zero_Database()
                                    Status_SetInfo("Der Zugriff auf die Datenbank wurde verweigert!", "")
                                    Me.Cursor = Cursors.Default
                                    Database_Access = False
                                    Exit Function
                                Else 'Datenbank wird geöffnet
                                    Status_SetInfo("Passwort akzeptiert ...", "")
                                End If
                            Else
                                Schreibschutz = True
                                Grund.SchreibschutzForm6 = True
                                Status_SetInfo("Schreibschutz aktiv ...", "")
                            End If
                    End Select
                End If

                ' Reached only after a successful check; failure paths exit earlier.
                Intern_Setting_Views()

            Else
                '1P 0        'keine Passworteingabe erfoderlich da sie deaktivert wurde
            End If

        Else
        End If

    End Function

    ''' <summary>
    ''' Errors during resizing are ignored because On Error Resume Next is in effect.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next

        '1P 1
        Me.ListFile_Resize_DataSheet()
        ' ListFile_Resize_DataSheet runs before ListFile_Resize_GS on each resize. The yes/no
        ' panel placement then uses the current DataIndex.
        Me.ListFile_Resize_GS(DataIndex)

        If Me.WindowState = FormWindowState.Maximized Or Me.WindowState = FormWindowState.Normal Then
            '2P 0
            If Grund.DataIndex > 0 And Me.isFullStart = True And Me.PanelGRP.Visible = False Then
                ' The address box is reloaded only when the form is Normal or Maximized, a record
                ' is selected, isFullStart is True and the group panel is hidden.
                ListFile_Load_AdressFontSize()
                Me.TextAdress.Visible = True
            End If
            '3P 0 ***
        End If
        Me.Form99_Dock()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Runs once when the user finishes dragging. It applies the minimum size, then stores the size
    ''' in ASet.
    ''' </summary>
    Private Sub Form1_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        On Error Resume Next

        '1P 0        'Allgemein
        If Me.Width < 1001 Then
            ' Enforces a minimum of 1001 x 691. For example, a drag to 900 x 700 becomes 1001 x
            ' 700 before it is saved to f1_Width/f1_Height.
            Me.Width = 1001
        End If
        If Me.Height < 691 Then
            Me.Height = 691
        End If

        Grund.ASet.f1_Width = Me.Width
        Grund.ASet.f1_Height = Me.Height
        '2P 1

        Me.ListFile_Resize_DataSheet()
        Me.ListFile_Resize_GS(DataIndex)

        If Grund.DataIndex > 0 And Me.isFullStart = True And Me.PanelGRP.Visible = False Then
            ListFile_Load_AdressFontSize()
            Me.TextAdress.Visible = True
        End If

        'Form99 GroßKleinSchreibung
        If Grund.Form99ON = True Then
            ' Form99's dock buttons are enabled only when both windows are in Normal state,
            ' because Form99_Dock repositions Form99 only in that state.
            If Me.WindowState = FormWindowState.Normal And Form99.WindowState = FormWindowState.Normal Then
                Form99.ToolS_DockLeft.Enabled = True
                Form99.ToolS_DockRight.Enabled = True
            Else
                Form99.ToolS_DockRight.Enabled = False
                Form99.ToolS_DockLeft.Enabled = False
            End If
        End If

        Me.Form99_Dock()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Each move of the main window re-runs Form99_Dock, so a docked Form99 follows it.
    ''' </summary>
    Private Sub Form1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        '1P 0        'Allgemein
        Me.Form99_Dock()
        '2P 1
        '3P 1 ***

    End Sub

    ''' <summary>
    ''' Places Form99 beside the main window when Form99Dock is 1 (left) or 2 (right), and mirrors
    ''' the Minimized and Normal window states. Form99Move is True only while this method moves
    ''' Form99.
    ''' </summary>
    Public Sub Form99_Dock()
        Dim Rand As Integer
        If Me.WindowState = FormWindowState.Normal And Grund.Form99ON = True And Form99Dock > 0 Then
            Grund.Form99Move = True
            ' Rand starts at 0, so it ends up as the border width (outer width minus client
            ' width). Form99 overlaps the main window by that amount. Example: Left = 100, Width =
            ' 1001, Rand = 16 and Form99.Width = 300 give Form99.Left = -184 for dock 1, or 1085
            ' for dock 2.
            Rand = Me.Width - Me.ClientSize.Width + Rand

            Select Case Form99Dock
                Case 1
                    Form99.Left = Me.Left - Form99.Width + Rand
                    Form99.Top = Me.Top
                    Form99.Height = Me.Height
                Case 2
                    Form99.Left = Me.Left + Me.Width - Rand
                    Form99.Top = Me.Top
                    Form99.Height = Me.Height
            End Select
            Grund.Form99Move = False
        End If

        If Grund.Form99Dock > 0 Then
            ' The state is mirrored even when the main window is not Normal. A Maximized main
            ' window leaves Form99's state unchanged.
            If Me.WindowState = FormWindowState.Minimized Then Form99.WindowState = FormWindowState.Minimized
            If Me.WindowState = FormWindowState.Normal Then Form99.WindowState = FormWindowState.Normal
        End If

    End Sub

    ''' <summary>
    ''' Resizes the first three list columns to their content. It then lays out the remark box and
    ''' splitter for the selected record, and places the marker beside the control chosen by
    ''' WhatCopyToClipBoard.
    ''' </summary>
    Private Sub ListFile_Resize_DataSheet()
        On Error Resume Next
        If ListFile.Items.Count > 0 Then
            ListFile.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            ListFile.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            ListFile.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If

        If isStart = True Then PanelKurz.Visible = False

        If Grund.DataIndex > 0 And Grund.DataIndex <= Grund.DataSumme Then
            If TreeView1.SelectedNode Is Nothing = False Then

                ' The selected node's Tag holds the record index. Tags of 10000 or more skip the
                ' remark layout, but the marker below is still placed.
                Dim index As Integer = CInt(TreeView1.SelectedNode.Tag)
                If index < 10000 Then
                    ' The remark panel opens only when the record has a non-empty Bemerkung and
                    ' the f7_chkBem setting is on. Otherwise the panel is collapsed with the
                    ' splitter at 120.
                    If Grund.DATA(index).Bemerkung <> "" = True And Grund.ASet.f7_chkBem = True Then

                        If Me.Split2.Panel2Collapsed = True Then Me.Split2.Panel2Collapsed = False

                        Me.InfoBox.Top = Me.PictureOben.Height
                        Me.InfoBox.Height = Me.Split2.Panel2.Height - Me.InfoBox.Top - Me.PictureOben.Height
                        Me.InfoBox.Width = Me.Split2.Panel2.Width - Me.InfoBox.Left

                        If ListFile.Items.Count > 0 Then
                            '3P 0 ***
                            Dim Hoehe As Integer = ListFile.Top
                            ' The splitter height is estimated as ListFile.Top plus (font height +
                            ' 6) for each item plus one extra row, capped at Split2.Height - 120.
                            ' Example: Top = 40, 3 items of height 15 gives 40 + 4 × 21 = 124.
                            For i As Integer = 0 To ListFile.Items.Count - 1
                                Hoehe += ListFile.Items(i).Font.Height + 6
                            Next
                            Hoehe += ListFile.Items(0).Font.Height + 6
                            If Hoehe > Me.Split2.Height - 120 Then
                                Me.Split2.SplitterDistance = Me.Split2.Height - 120
                            Else
                                Me.Split2.SplitterDistance = Hoehe
                            End If
                        Else
                            '3P 1 ***
                            Me.Split2.SplitterDistance = 120
                            If Me.Split2.Panel2Collapsed = False Then Me.Split2.Panel2Collapsed = False


                            Me.InfoBox.Top = Me.PictureOben.Height
                            Me.InfoBox.Height = Me.Split2.Panel2.Height - Me.InfoBox.Top - Me.PictureOben.Height
                            Me.InfoBox.Width = Me.Split2.Panel2.Width - Me.InfoBox.Left
                        End If

                    Else
                        '2P 1        'Keine Bemwerkung vorhanden aber Zeile 1 Bemerkungs PFad
                        Me.Split2.SplitterDistance = 120
                        If Me.Split2.Panel2Collapsed = False Then Me.Split2.Panel2Collapsed = True

                        Me.InfoBox.Top = Me.PictureOben.Height
                        Me.InfoBox.Height = Me.Split2.Panel2.Height - Me.InfoBox.Top - Me.PictureOben.Height
                        Me.InfoBox.Width = Me.Split2.Panel2.Width - Me.InfoBox.Left
                    End If
                End If

                ' WhatCopyToClipBoard values 1 to 3 put the Mark bar 5 pixels left of TextAdress,
                ' FotoBox or ListFile, with the same top and height. Value 4 shows MarkBem beside
                ' the info box instead. Any other value leaves both markers unchanged.
                Select Case WhatCopyToClipBoard
                    Case 1
                        Me.Mark.Left = Me.TextAdress.Left - Me.Mark.Width - 5
                        Me.Mark.Top = Me.TextAdress.Top
                        Me.Mark.Height = Me.TextAdress.Height
                        Me.Mark.Visible = True
                        Me.MarkBem.Visible = False
                    Case 2
                        Me.Mark.Left = Me.FotoBox.Left - Me.Mark.Width - 5
                        Me.Mark.Top = Me.FotoBox.Top
                        Me.Mark.Height = Me.FotoBox.Height
                        Me.Mark.Visible = True
                        Me.MarkBem.Visible = False
                    Case 3
                        Me.Mark.Left = Me.ListFile.Left - Me.Mark.Width - 5
                        Me.Mark.Top = Me.ListFile.Top
                        Me.Mark.Height = Me.ListFile.Height
                        Me.Mark.Visible = True
                        Me.MarkBem.Visible = False
                    Case 4
                        Me.MarkBem.Top = Me.InfoBox.Top
                        Me.MarkBem.Height = Me.InfoBox.Height
                        Me.Mark.Visible = False
                        Me.MarkBem.Visible = True
                End Select

            End If '2P 2 ***
        End If '1P 2 ***

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Positions the yes/no panel GSP for record ID. The panel is hidden first and made visible
    ''' only for a valid ID whose Geschlecht is non-empty while f7_chkGS is on. With GSX = True,
    ''' only the position next to the photo is set and the panel stays hidden.
    ''' </summary>
    Private Sub ListFile_Resize_GS(ByVal ID As Integer, Optional ByVal GSX As Boolean = False)
        On Error Resume Next

        '1P 0
        Me.GSP.Visible = False

        If Grund.ASet.f7_chkGS = True Then
            '2P 0        'Ja Nein Felder anzeigen

            Dim myLeft As Integer = 10
            ' STA reserves the status picture's width at the right edge only while the status
            ' display is enabled.
            Dim STA As Integer
            If ASet.f7_chkStatus = True Then
                STA = Me.PictureSTA.Width
            Else
                STA = 0
            End If
            Me.GSP.Top = Me.TextAdress.Top

            If GSX = True Then
                GSP.Left = FotoBox.Left - GSP.Width - myLeft
            Else
                '3P 0
                If ID > 0 And ID <= Grund.DataSumme Then      'ID

                    ' Without a photo, the panel sits at the right edge of PanelALL; with a photo,
                    ' it sits left of the photo. Example: PanelALL.Width = 800, GSP.Width = 60,
                    ' myLeft = 10, STA = 20 gives Left = 710.
                    If Grund.DATA(ID).FotoBytes Is Nothing Then
                        Me.GSP.Left = Me.PanelALL.Width - Me.GSP.Width - myLeft - STA
                    Else
                        Me.GSP.Left = Me.FotoBox.Left - Me.GSP.Width - myLeft
                    End If

                    If DATA(ID).Geschlecht <> "" = True Then
                        Me.GSP.Visible = Grund.ASet.f7_chkGS
                    End If

                Else        'ID
                    '3P 1 ***
                End If        'ID
            End If
            '2P 1 ***

        Else        'Ja Nein Felder anzeigen
            '2P 1 ***

        End If        'Ja Nein Felder anzeigen
        '1P 1 ***

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' All shortcuts are ignored until isStart has been set by Database_Load.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next

        '1P 0        Form1
        Dim a As Integer
        If isStart = True Then
            '2P 0
            If e.KeyCode = Keys.F11 Then
                ' F11 switches between Normal and Maximized. A minimized window becomes Normal.
                If Me.WindowState = FormWindowState.Normal Then
                    Me.WindowState = FormWindowState.Maximized
                Else
                    Me.WindowState = FormWindowState.Normal
                End If
                e.Handled = True
            Else

                If e.Control Then
                    '3P 0

                    Select Case e.KeyCode
                        ' Ctrl plus a digit (top row or numpad) opens the favourite whose text is
                        ' held in the matching Contx_Fav menu item; 0 maps to Contx_Fav0.
                        Case Keys.D1, Keys.NumPad1
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav1.Text)
                        Case Keys.D2, Keys.NumPad2
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav2.Text)
                        Case Keys.D3, Keys.NumPad3
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav3.Text)
                        Case Keys.D4, Keys.NumPad4
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav4.Text)
                        Case Keys.D5, Keys.NumPad5
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav5.Text)
                        Case Keys.D6, Keys.NumPad6
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav6.Text)
                        Case Keys.D7, Keys.NumPad7
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav7.Text)
                        Case Keys.D8, Keys.NumPad8
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav8.Text)
                        Case Keys.D9, Keys.NumPad9
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav9.Text)
                        Case Keys.D0, Keys.NumPad0
                            e.Handled = True
                            Fav_Show(Me.Contx_Fav0.Text)

                    End Select
                    '3P
                Else
                    '3P 2 ***
                    If e.KeyCode = Keys.Escape Then
                        ' Escape first reloads the group list from But_ESC's tag when ButESC is
                        ' set, clearing the flag. Otherwise it sets GrpBreak while GrpRun is True.
                        If Me.ButESC = True Then
                            Me.ButESC = False
                            If CStr(Me.But_ESC.Tag) <> "" Then ListGrpAll_Load(CStr(Me.But_ESC.Tag))
                        Else
                            If Me.GrpRun = True Then GrpBreak = True
                        End If

                        e.Handled = True
                    End If

                    If e.KeyCode = Keys.Back Then
                        ' Backspace goes back via Zuletzt_VIEW only when neither KurzFind nor
                        ' ListGrpAll has focus. In those two controls, Backspace keeps its normal
                        ' editing role.
                        If KurzFind.Focused = True Then a += 1
                        If Me.ListGrpAll.Focused = True Then a += 1

                        If a = 0 Then
                            e.Handled = True
                            Zuletzt_VIEW(Me.ContextZ02.Text)
                        End If
                    End If

                    If e.KeyCode = Keys.F2 Then
                        Intern_Replace()
                    End If
                    '3P

                End If
                '3P
            End If
            '2P
        End If
        '1P

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Resets the legend animation (AniLegBB True, AniLegZZ 0) and runs Ani_InfoText, but only
    ''' while PanelLeg.Top is above -10; otherwise nothing happens.
    ''' </summary>
    Private Sub Ani_InfoNull()
        '1P 0

        If Me.PanelLeg.Top > -10 Then
            '2P 0
            Me.AniLegBB = True
            Me.AniLegZZ = 0
            Ani_InfoText()
        Else
            '2P 1 ***
        End If

        '1P 1 ***
    End Sub

    ''' <summary>
    ''' Unlike Ani_InfoNull, the click calls Ani_InfoText directly without resetting the animation
    ''' state.
    ''' </summary>
    Private Sub SymbolBlatt_GrpLeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SymbolBlatt_GrpLeg.Click
        Ani_InfoText()
    End Sub

End Class
