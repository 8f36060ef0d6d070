' Calendar menu actions for the main form. Toolbar and context-menu click handlers pass work to
' the Intern_ routines. Those routines read and rewrite the 1-based array TER, whose entry count
' is TPAnz, and then rebuild ListCal through ListCal_Load. Settings in ASet decide which kinds of
' entries show, whether the calendar panel is visible, and which time window a CSV export covers.
' A jump menu is rebuilt from ListCal's rows on each mouse press, and its entries select the
' matching row again through ContextC_MarkList.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"

#End Region

#Region "Internal"

#Region "CAL"

    ''' <summary>
    ''' Runs in two passes over TER. The first pass only counts entries that are more than 365 days
    ''' past and have Interval 0, so the confirmation can state how many will go. After a yes, the
    ''' second pass copies the keepers into a new array and replaces TER with it. The array is then
    ''' sorted, flagged as edited and shown again.
    ''' </summary>
    Private Sub Intern_CalDeleteOld()
        On Error Resume Next
        Dim z As Integer
        Dim anzahl As Integer
        For z = 1 To TPAnz
            ' DateDiff with "d" gives whole days from Datum to now. A date 400 days ago yields 400
            ' and is counted if Interval is 0; exactly 365 days ago yields 365 and is kept.
            Dim t As Long = DateDiff("d", CDate(TER(z).Datum), Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            If t > 365 And TER(z).Interval = 0 Then
                anzahl += 1
            End If
        Next
        If anzahl > 0 Then
            Dim w_info As Integer = MSG_SHOW(Me, 3, 2, 4, "Es können " &
                                             CStr(anzahl) & " " & ANF &
                                             "Alte Termine" & ANF & " (älter als 365 Tage) gelöscht werden. " &
                                             "Serientermine sind hiervon ausgeschlossen." & vbCrLf & vbCrLf &
                                             "Die gelöschten Termine können nicht wieder hergestellt werden." & vbCrLf & vbCrLf &
                                             "Möchten Sie fortfahren?", "ACHTUNG!")
            ' Answering no leaves TER, TPAnz and the list unchanged.
            If w_info = NEIN Then Exit Sub
            ' Slot 0 stays at its default value, so TEMP has the same 1-based layout as TER.
            Dim TEMP(0) As TERM
            Dim indext As Integer = 0
            Dim i As Integer
            For i = 1 To TPAnz
                Dim t As Long = DateDiff("d", CDate(TER(i).Datum), Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                ' This test is the exact negation of the counting test above, so the number kept
                ' equals TPAnz minus anzahl. The closing message therefore reports the true number
                ' removed.
                If t <= 365 Or TER(i).Interval <> 0 Then
                    indext += 1
                    ReDim Preserve TEMP(indext)
                    TEMP(indext) = TER(i)
                End If
            Next
            ' TPAnz must match the new array before the sort keys are built and ListCal_Load reads
            ' TER.
            TPAnz = indext
            ReDim TER(TPAnz)
            TER = TEMP
            TEMP = Nothing
            ' Builds one key per entry from SortT, leaving slot 0 as Nothing. Array.Sort(keys,
            ' items) moves each TER element together with its key. The Nothing key sorts first, so
            ' slot 0 stays at index 0 and entries 1..TPAnz end up in SortT order.
            Dim TMP(TPAnz) As String
            For i = 1 To TPAnz
                TMP(i) = TER(i).SortT
            Next
            System.Array.Sort(TMP, TER)
            ' Flags the calendar data as changed before the list is rebuilt from the trimmed
            ' array.
            DataCal_Edit = True
            Call ListCal_Load(False)
            Call MSG_SHOW(Me, 1, 3, 1, "Es wurden " & CStr(anzahl) & " Termine gelöscht.", "")
        Else
            Call MSG_SHOW(Me, 1, 1, 1, "Es wurden keine alten Termine entdeckt.", "")
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Toggles calendar visibility and does nothing while ListCalLoad is already True. Hiding sets
    ''' ListCalLoad itself around the clearing and Calender_Save, so no load can start in between.
    ''' Showing opens the calendar data before the list is filled from it.
    ''' </summary>
    Private Sub Intern_CalONOFF()
        On Error Resume Next
        If ListCalLoad = False Then
            If ASet.f7_CalView = True Then
                ListCalLoad = True
                ASet.f7_CalView = False
                ' Hiding also clears f7_Cal7DaysStart, so that setting is off the next time the
                ' calendar is shown.
                ASet.f7_Cal7DaysStart = False
                PanelCal.Visible = False
                Menu_Cal.Image = My.Resources.imagecalin
                Menu_Cal.ToolTipText = "Kalender einblenden ..."
                ListCal.Items.Clear()
                ' Only when ListFile has rows are its first three columns resized to fit their
                ' content.
                If ListFile.Items.Count > 0 Then
                    ListFile.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                    ListFile.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                    ListFile.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                End If
                Call Calender_Save()
                ListCalLoad = False
            Else
                Cursor = Cursors.WaitCursor
                ASet.f7_CalView = True
                Menu_Cal.Image = My.Resources.imagecalout
                Menu_Cal.ToolTipText = "Kalender ausblenden ..."
                Call Calender_Open()
                Call ListCal_Load(False)
                Cursor = Cursors.Default
            End If
            ' The timer is switched on or off to match the new visibility in both branches, and
            ' TextAdress_Mark runs after either one.
            TimerDateCal.Enabled = ASet.f7_CalView
            TextAdress_Mark()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Runs only if DataSumme is positive and InWork is False. It shows Form82 modally and then
    ''' clears the default instance, so the next call gets a new form. Afterwards it selects the
    ''' first ListCal row whose Tag contains Form81_KEY. index is 1-based, with 0 meaning not found;
    ''' with no match or an empty list, Intern_Mark_Heute is called instead.
    ''' </summary>
    Private Sub Intern_Cal7Days()
        Dim index As Integer
        Dim z As Integer
        If DataSumme > 0 And InWork = False Then
            Form82.ShowDialog()
            Form82 = Nothing
            If ListCal.Items.Count > 0 Then
                For z = 0 To ListCal.Items.Count - 1
                    If InStr(ListCal.Items(z).Tag.ToString, Form81_KEY) > 0 Then
                        index = z + 1
                        Exit For
                    End If
                Next
                If index > 0 Then
                    ListCal.Items(index - 1).Selected = True
                    ListCal.Items(index - 1).Focused = True
                    ListCal.EnsureVisible(index - 1)
                    ListCal.Focus()
                Else
                    Call Intern_Mark_Heute()
                End If
            Else
                Call Intern_Mark_Heute()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets HeuteAniESC and stores "TabCal" in ASet.f7_TabShow before calling Intern_Setting.
    ''' </summary>
    Private Sub Intern_Cal()
        HeuteAniESC = True
        ASet.f7_TabShow = "TabCal"
        Call Intern_Setting()
    End Sub

#End Region

#Region "FILES"

    ''' <summary>
    ''' Points DataIndex at gIndex and loads that address into ListFile. It then refreshes the tree,
    ''' menus and status bar, and switches the clipboard action to mode 1 with a matching tooltip.
    ''' Any error is passed over by Resume Next and the steps after it still run.
    ''' </summary>
    Private Sub Intern_ShowFileGebData(gIndex As Integer)
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        Status1_File.Image = Nothing
        Status1_File.Text = ""
        Status1_FileDate.Text = ""
        DataIndex = gIndex
        ListFile_Load_Adress(DataIndex)
        Tree_Select()
        Menu_Set()
        Status_Set()
        WhatCopyToClipBoard = 1
        BMenu_Copy.ToolTipText = "Anschrift in die Zwischenablage kopieren ..."
        Call Menu_FileOGT(False)
        Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns True only if the file was not in use and no error came up while writing. Because of
    ''' Resume Next, a failure in the middle does not stop the loop. It is caught afterwards through
    ''' Err.Number.
    ''' </summary>
    Private Function Intern_CalExportCSV(ByVal tPathFile As String, Was As Boolean) As Boolean
        Intern_CalExportCSV = True
        On Error Resume Next
        Dim XT As Boolean = True
        ' Every column, in the header, the data rows and the closing row, is separated by this
        ' setting.
        Dim T As String = ASet.f4_CsvTrenner
        If FileInUse(tPathFile) = True Then
            XT = False
            Call MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF &
                          tPathFile & ANF & " wurde verweigert! Der Zugriff " &
                          "wird durch ein anderes Programm gesperrt.", "")
        Else
            ' The old file is deleted first because FileMode.OpenOrCreate does not truncate.
            ' Without this, a shorter export would leave the tail of the previous file behind.
            If File.Exists(tPathFile) Then
                File.Delete(tPathFile)
            End If
            Dim fsadressare As New System.IO.FileStream(tPathFile, IO.FileMode.OpenOrCreate)
            Dim sw As New System.IO.StreamWriter(fsadressare, System.Text.Encoding.Default)
            Dim ZAIndex As Integer
            Dim i As Integer
            Dim Z As String
            Z = "ID" & T & "Name" & T & "Datum" & T & "Zeit" & T &
                "Ganztägig" & T & "Intervall" & T & "Erstellt"
            sw.WriteLine(Z)
            For i = 1 To TPAnz
                ' tDiff counts days from now to Datum, so future dates are positive. With Was
                ' False, the window is 0..365, from today up to a year ahead. With Was True, it
                ' widens to -4000..365. For example, an entry 10 days ago gives -10, which is
                ' exported only when Was is True.
                Dim tDiff As Long = DateDiff("d", Now, CDate(TER(i).Datum), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                Dim v As Integer = 0
                If Was = True Then v = -4000
                If tDiff >= v And tDiff <= 365 Then
                    ' Rows are numbered 1, 2, 3… in export order, not by their TER index.
                    ZAIndex += 1
                    Dim Cyklus As String
                    Dim Interval As String = ""
                    Dim Tagesbezogen As String = ""
                    ' Select Case je nach Bedingung 
                    Select Case TER(i).Interval
                        Case 1
                            Cyklus = "Jährlich"
                        Case 7
                            Cyklus = "Wöchtenlich"
                        Case 14
                            Cyklus = "Alle 14 Tage"
                        Case 21
                            Cyklus = "Alle 3 Wochen"
                        Case 28
                            Cyklus = "Alle 4 Wochen"
                        Case 91
                            Cyklus = "Monatlich"
                        Case Else
                            Cyklus = "Nein"
                    End Select
                    ' Select Case je nach Bedingung 
                    Select Case TER(i).OneDay
                        Case False
                            Tagesbezogen = "Nein"
                            Interval = TER(i).Time
                        Case True
                            Tagesbezogen = "Ja"
                            Interval = "0"
                    End Select
                    Dim WasIs As String
                    ' The Temp flag selects the value of the Erstellt column.
                    If TER(i).Temp = True Then
                        WasIs = "Programm"
                    Else
                        WasIs = "Nutzer"
                    End If
                    Z = ""
                    ' The field order matches the header: ID, Name, Datum, Zeit, Ganztägig,
                    ' Intervall, Erstellt. Values are joined as they are, with no quoting.
                    Z = ZAIndex.ToString() & T &
                        TER(i).Name & T &
                        TER(i).Datum & T &
                        Interval & T &
                        Tagesbezogen & T &
                        Cyklus & T & WasIs
                    sw.WriteLine(Z)
                End If
            Next
            Z = ""
            ' Six separators put the closing text into the seventh column, under Erstellt.
            Z = T & T & T & T & T & T & "Übersicht aller Termine!"
            sw.WriteLine(Z)
            sw.Flush()
            sw.Close()
            If File.Exists(tPathFile) Then
                ' Setting Archive replaces whatever attributes the new file had before.
                File.SetAttributes(tPathFile, IO.FileAttributes.Archive)
            End If
            ' Err.Number still holds the last error raised anywhere above, so any failed write,
            ' close or attribute call makes the function return False.
            If Err.Number > 0 Then
                XT = False
                Call MSG_SHOW(Me, 1, 3, 1, "Der Export konnte nicht korrekt abgeschlossen werden.", "")
            End If
        End If
        On Error GoTo 0
        Return XT
    End Function

#End Region

#End Region

#Region "CAL"

    ''' <summary>
    ''' The toolbar symbols and the context-menu items call the same Intern_ routines, so both ways
    ''' in behave the same.
    ''' </summary>
    Private Sub SymbolCal7_Click(sender As Object, e As EventArgs) Handles SymbolCal7.Click
        Call Intern_Cal7Days()
    End Sub

    Private Sub SymbolCalNew_Click(sender As Object, e As EventArgs) Handles SymbolCalNew.Click
        Call Intern_CalNew()
    End Sub

    Private Sub SymbolCalEdit_Click(sender As Object, e As EventArgs) Handles SymbolCalEdit.Click
        Call Intern_CalEdit()
    End Sub

    ''' <summary>
    ''' Rebuilds the jump menu each time the button is pressed. All twelve slots and the separator
    ''' are hidden first. Then each ListCal row tagged "~" fills the next slot with its third column
    ''' text, stored as both Text and Tag. Rows after the twelfth are ignored. For example, three
    ''' tagged rows make slots 01 to 03 and the separator visible.
    ''' </summary>
    Private Sub SymbolCalHeute_MouseDown(sender As Object, e As MouseEventArgs) Handles SymbolCalHeute.MouseDown
        On Error Resume Next
        ' The button stays disabled while the menu is built and is turned back on after the menu
        ' is shown.
        SymbolCalHeute.Enabled = False
        Cursor = Cursors.WaitCursor
        ContextCCal_Sep1.Visible = False
        ContextCCal_01.Visible = False
        ContextCCal_02.Visible = False
        ContextCCal_03.Visible = False
        ContextCCal_04.Visible = False
        ContextCCal_05.Visible = False
        ContextCCal_06.Visible = False
        ContextCCal_07.Visible = False
        ContextCCal_08.Visible = False
        ContextCCal_09.Visible = False
        ContextCCal_10.Visible = False
        ContextCCal_11.Visible = False
        ContextCCal_12.Visible = False
        Dim i As Integer
        Dim u As Integer
        For i = 0 To ListCal.Items.Count - 1
            If ListCal.Items(i).Tag.ToString() = "~" Then
                u += 1
                Select Case u
                    Case 1
                        ContextCCal_01.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_01.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_01.Visible = True
                    Case 2
                        ContextCCal_02.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_02.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_02.Visible = True
                    Case 3
                        ContextCCal_03.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_03.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_03.Visible = True
                    Case 4
                        ContextCCal_04.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_04.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_04.Visible = True
                    Case 5
                        ContextCCal_05.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_05.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_05.Visible = True
                    Case 6
                        ContextCCal_06.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_06.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_06.Visible = True
                    Case 7
                        ContextCCal_07.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_07.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_07.Visible = True
                    Case 8
                        ContextCCal_08.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_08.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_08.Visible = True
                    Case 9
                        ContextCCal_09.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_09.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_09.Visible = True
                    Case 10
                        ContextCCal_10.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_10.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_10.Visible = True
                    Case 11
                        ContextCCal_11.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_11.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_11.Visible = True
                    Case 12
                        ContextCCal_12.Text = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_12.Tag = ListCal.Items(i).SubItems(2).Text
                        ContextCCal_12.Visible = True
                End Select
            End If
        Next
        ' The separator appears only when at least one slot was filled.
        If u > 0 Then
            ContextCCal_Sep1.Visible = True
        End If
        ' The context menu opens at the current mouse position in screen coordinates.
        ContextCCal.Show(Cursor.Position.X, Cursor.Position.Y)
        Cursor = Cursors.Default
        SymbolCalHeute.Enabled = True
        ListCal.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sets each of the three symbols to clock_16o when its flag is on and to clock_16z when it is
    ''' off, then makes all three visible.
    ''' </summary>
    Private Sub SymbolCal_TGF_ForeColor()
        If ASet.f8_CalTermin = True Then
            SymbolCal_T.BackgroundImage = My.Resources.clock_16o
        Else
            SymbolCal_T.BackgroundImage = My.Resources.clock_16z
        End If
        If ASet.f8_CalGeb = True Then
            SymbolCal_G.BackgroundImage = My.Resources.clock_16o
        Else
            SymbolCal_G.BackgroundImage = My.Resources.clock_16z
        End If
        If ASet.f8_CalFest = True Then
            SymbolCal_F.BackgroundImage = My.Resources.clock_16o
        Else
            SymbolCal_F.BackgroundImage = My.Resources.clock_16z
        End If
        SymbolCal_T.Visible = True
        SymbolCal_G.Visible = True
        SymbolCal_F.Visible = True
    End Sub

    ''' <summary>
    ''' Flips f8_CalTermin and rebuilds the list with True. The G and F handlers below do the same
    ''' for f8_CalGeb and f8_CalFest.
    ''' </summary>
    Private Sub SymbolCal_T_Click(sender As Object, e As EventArgs) Handles SymbolCal_T.Click
        If ASet.f8_CalTermin = True Then
            ASet.f8_CalTermin = False
        Else
            ASet.f8_CalTermin = True
        End If
        Call ListCal_Load(True)
    End Sub

    Private Sub SymbolCal_G_Click(sender As Object, e As EventArgs) Handles SymbolCal_G.Click
        If ASet.f8_CalGeb = True Then
            ASet.f8_CalGeb = False
        Else
            ASet.f8_CalGeb = True
        End If
        Call ListCal_Load(True)
    End Sub

    Private Sub SymbolCal_F_Click(sender As Object, e As EventArgs) Handles SymbolCal_F.Click
        If ASet.f8_CalFest = True Then
            ASet.f8_CalFest = False
        Else
            ASet.f8_CalFest = True
        End If
        Call ListCal_Load(True)
    End Sub

    Private Sub ContextC_CalTerNew_Click(sender As Object, e As EventArgs) Handles ContextC_CalTerNew.Click
        Call Intern_CalNew()
    End Sub

    Private Sub ContextC_CalTerEdit_Click(sender As Object, e As EventArgs) Handles ContextC_CalTerEdit.Click
        Call Intern_CalEdit()
    End Sub

    Private Sub ContextC_CalTerDelete_Click(sender As Object, e As EventArgs) Handles ContextC_CalTerDelete.Click
        Call Intern_CalDelete()
    End Sub

    Private Sub ContextC_CalTerDeleteOld_Click(sender As Object, e As EventArgs) Handles ContextC_CalTerDeleteOld.Click
        Call Intern_CalDeleteOld()
    End Sub

    Private Sub ContextC_CalTerTable_Click(sender As Object, e As EventArgs) Handles ContextC_CalTerTable.Click
        Call Intern_Cal7Days()
    End Sub

    Private Sub ContextC_ShowGebData_Click(sender As Object, e As EventArgs) Handles ContextC_ShowGebData.Click
        ' ListTag without its "#" is converted implicitly to Integer. For example, "#12" becomes
        ' 12, which is then used as the DataIndex.
        Call Intern_ShowFileGebData(ListTag.Replace("#", ""))
        ListCal.Focus()
    End Sub

    Private Sub ContextC_Geburt_Click(sender As Object, e As EventArgs) Handles ContextC_Geburt.Click
        Call Birthday_ShowTime(False)
    End Sub

    Private Sub ContextC_CalSet_Click(sender As Object, e As EventArgs) Handles ContextC_CalSet.Click
        Call Intern_Cal()
    End Sub

    ''' <summary>
    ''' Hides the calendar and clears its list, without the save, timer and icon steps that
    ''' Intern_CalONOFF performs. The group list is reloaded only if TreeGRA is set, ListGrpAll has
    ''' rows and f1_GrpAllView is 1.
    ''' </summary>
    Private Sub ContextC_CalOff_Click(sender As Object, e As EventArgs) Handles ContextC_CalOff.Click
        ASet.f7_CalView = False
        PanelCal.Visible = False
        ListCal.Items.Clear()
        If TreeGRA <> "" And ListGrpAll.Items.Count > 0 Then
            If ASet.f1_GrpAllView = 1 Then
                Call ListGrpAll_Load(TreeGRA)
            End If
        End If
    End Sub

    Private Sub ContextC_ExportCSV_Click(sender As Object, e As EventArgs) Handles ContextC_ExportCSV.Click
        ' Cancel ends the action. Yes exports with the wide window, including past entries. No
        ' exports from today on. Any other result also leaves ok_was False.
        Dim w_info As Integer = MSG_SHOW(Me, 4, 2, 3, "Möchten Sie alle vorhandenen " &
                         "Termine des Kalenders speichern?", "")
        If w_info = ABBRUCH Then Exit Sub
        Dim ok_was As Boolean
        If w_info = JA Then ok_was = True
        If w_info = NEIN Then ok_was = False
        ' Falls back to WinDocFolder when the configured export folder does not exist.
        If Directory.Exists(ASet.f1_ExportFolder) Then
            SaveDialog.InitialDirectory = ASet.f1_ExportFolder
        Else
            SaveDialog.InitialDirectory = WinDocFolder
        End If
        SaveDialog.Filter = "Text mit Trennzeichen (*.csv)|*.csv"
        SaveDialog.FilterIndex = 1
        SaveDialog.RestoreDirectory = True
        SaveDialog.Title = "Adress Little - Termine als *.csv speichern...."
        If ok_was = True Then
            SaveDialog.FileName = "Adress Little - Alle Termine"
        Else
            SaveDialog.FileName = "Adress Little - Termine"
        End If
        If SaveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The file is opened in its associated program only if the export returned True.
            Dim Truing As Boolean = Intern_CalExportCSV(SaveDialog.FileName, ok_was)
            If Truing = True Then
                Call OpenDocument(SaveDialog.FileName, False)
            End If
        End If
    End Sub

#End Region

#Region "Calender Context"

    ''' <summary>
    ''' Selects the first ListCal row whose third column equals MarkText. index is 1-based, with 0
    ''' meaning not found.
    ''' </summary>
    Private Sub ContextC_MarkList(ByVal MarkText As String)
        On Error Resume Next
        Dim i As Integer
        Dim index As Integer
        For i = 0 To ListCal.Items.Count - 1
            If ListCal.Items(i).SubItems(2).Text = MarkText Then
                index = i + 1
                Exit For
            End If
        Next
        If index > 0 Then
            ' Scrolling to the last row first means that scrolling back up to the target leaves it
            ' at the top of the visible area.
            ListCal.Items(ListCal.Items.Count - 1).EnsureVisible()
            index -= 1
            ListCal.Items(index).Focused = True
            ListCal.Items(index).Selected = True
            ListCal.Items(index).EnsureVisible()
            ListCal.Focus()
        End If
        ' With no match, or after an error, row 0 is selected instead. On an empty list this step
        ' fails again, and Resume Next passes over it.
        If Err.Number > 0 Or index = 0 Then
            index = 0
            ListCal.Items(index).EnsureVisible()
            ListCal.Items(index).Focused = True
            ListCal.Items(index).Selected = True
            ListCal.Focus()
        End If
        On Error GoTo 0
    End Sub


    Private Sub ContextCCal_Heute_Click(sender As Object, e As EventArgs) Handles ContextCCal_Heute.Click
        Call Intern_Mark_Heute()
    End Sub

    Private Sub PanelLab_DoubleClick(sender As Object, e As EventArgs) Handles PanelLab.DoubleClick
        ' Double-clicking the panel runs the same action as the menu entry for today.
        Call ContextCCal_Heute_Click(PanelLab, e)
    End Sub

    Private Sub ContextCCal_01_Click(sender As Object, e As EventArgs) Handles ContextCCal_01.Click
        ' Each slot's Tag was set to its row's third column text when the menu was built, so
        ' clicking the slot selects that row again.
        Call ContextC_MarkList(ContextCCal_01.Tag.ToString)
    End Sub

    Private Sub ContextCCal_02_Click(sender As Object, e As EventArgs) Handles ContextCCal_02.Click
        Call ContextC_MarkList(ContextCCal_02.Tag.ToString)
    End Sub

    Private Sub ContextCCal_03_Click(sender As Object, e As EventArgs) Handles ContextCCal_03.Click
        Call ContextC_MarkList(ContextCCal_03.Tag.ToString)
    End Sub

    Private Sub ContextCCal_04_Click(sender As Object, e As EventArgs) Handles ContextCCal_04.Click
        Call ContextC_MarkList(ContextCCal_04.Tag.ToString)
    End Sub

    Private Sub ContextCCal_05_Click(sender As Object, e As EventArgs) Handles ContextCCal_05.Click
        Call ContextC_MarkList(ContextCCal_05.Tag.ToString)
    End Sub

    Private Sub ContextCCal_06_Click(sender As Object, e As EventArgs) Handles ContextCCal_06.Click
        Call ContextC_MarkList(ContextCCal_06.Tag.ToString)
    End Sub

    Private Sub ContextCCal_07_Click(sender As Object, e As EventArgs) Handles ContextCCal_07.Click
        Call ContextC_MarkList(ContextCCal_07.Tag.ToString)
    End Sub

    Private Sub ContextCCal_08_Click(sender As Object, e As EventArgs) Handles ContextCCal_08.Click
        Call ContextC_MarkList(ContextCCal_08.Tag.ToString)
    End Sub

    Private Sub ContextCCal_09_Click(sender As Object, e As EventArgs) Handles ContextCCal_09.Click
        Call ContextC_MarkList(ContextCCal_09.Tag.ToString)
    End Sub

    Private Sub ContextCCal_10_Click(sender As Object, e As EventArgs) Handles ContextCCal_10.Click
        Call ContextC_MarkList(ContextCCal_10.Tag.ToString)
    End Sub

    Private Sub ContextCCal_11_Click(sender As Object, e As EventArgs) Handles ContextCCal_11.Click
        Call ContextC_MarkList(ContextCCal_11.Tag.ToString)
    End Sub

    Private Sub ContextCCal_12_Click(sender As Object, e As EventArgs) Handles ContextCCal_12.Click
        Call ContextC_MarkList(ContextCCal_12.Tag.ToString)
    End Sub

#End Region

End Class
