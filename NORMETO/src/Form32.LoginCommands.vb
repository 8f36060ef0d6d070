' Manages the form's closing, keys and layout, and the commands that add, edit, delete and import
' login entries held in the shared 1-based Safe array, whose count is sAnz. Each command changes
' Safe, sets SafeEdit, rebuilds categories with Cat_Load and Cat_ItemSet, reloads ListSafe with
' List_Load, and then reselects an entry by KEY. SafeO carries a single entry into and out of the
' Form33 dialog and is cleared with Intern_SafeO_Null before and after use. Imported rows arrive
' in SafeImpo after the Form41 dialog and are merged into Safe by KEY and by their sGDate
' timestamps. Closing stores the window layout in ASet and shows Form1 again, but it is refused
' while FavAni_RUN is set.
Partial Public Class Form32
    Inherits System.Windows.Forms.Form

    Private Sub Form32_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim sI, DataI As Integer

        ' FavAni_ESC is raised before FavAni_RUN is checked, so a running favicon animation is
        ' asked to stop even when this close attempt is cancelled; the user can then close again.
        FavAni_ESC = True
        If FavAni_RUN Then
            e.Cancel = True
        Else
            Favicon_ESC = True
            ' Bounds are stored only in the Normal state, so a maximized or minimized size never
            ' replaces the saved restore size.
            If WindowState = FormWindowState.Normal Then
                ASet.f32_Left = Left
                ASet.f32_Top = Top
                ASet.f32_Width = Width
                ASet.f32_Height = Height
            End If
            ASet.f32_Collaps = CollapsData
            ' Only the Details (1) and List (3) views are recorded; any other view leaves the
            ' stored value unchanged.
            If ListSafe.View = View.Details Then ASet.f32_ViewList = 1
            If ListSafe.View = View.List Then ASet.f32_ViewList = 3
            SafeImgAnz = 0
            SafeImg = Nothing
            ' DataI starts at 0, so DataIndex falls back to MerkDataIndex when no DATA entry
            ' between 1 and DataSumme has a BEZ equal to TB6. If TB6 is empty, DataIndex keeps its
            ' current value.
            If TB6.Text <> "" Then
                For sI = 1 To DataSumme
                    If TB6.Text = DATA(sI).BEZ Then
                        DataI = sI
                        Exit For
                    End If
                Next
                If DataI > 0 Then
                    DataIndex = DataI
                Else
                    DataIndex = MerkDataIndex
                End If
            End If
            ' Any clipboard animation is stopped and the clipboard is cleared, so nothing copied
            ' from this form remains after it closes.
            AniPlay_Clipboard_ESC = True
            Clipboard.Clear()
            Form1.Visible = True
            Form1.Focus()
            InWork = False
        End If

    End Sub

    Private Sub Form32_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            FavAni_ESC = True
        End If

        If e.KeyCode = Keys.Delete Then
            Intern_Del()
        End If

        If e.KeyCode = Keys.F5 Then
            Favicon(True, True)
        End If

        If e.KeyCode = Keys.F4 Then
            Favicon(False, True)
        End If

        ' Ctrl+T/E/P/U/I copy TB1 to TB5 through AniPlay_Clipboard, while Alt+A/B/C sort ListSafe
        ' by modes 0 to 2.
        If e.Control Then
            If e.KeyCode = Keys.N Then
                Intern_New()
            End If
            If e.KeyCode = Keys.B Then
                ' The edit marker is set to 1 before Intern_Edit opens the dialog. The Ctrl+N path
                ' sets the same value in Intern_New, but only after the dialog returns OK.
                ASet.f33_MarkItemEdit = 1
                Intern_Edit()
            End If

            If e.KeyCode = Keys.T Then
                AniPlay_Clipboard(TB1)
            End If
            If e.KeyCode = Keys.E Then
                AniPlay_Clipboard(TB2)
            End If
            If e.KeyCode = Keys.P Then
                AniPlay_Clipboard(TB3)
            End If
            If e.KeyCode = Keys.U Then
                AniPlay_Clipboard(TB4)
            End If
            If e.KeyCode = Keys.I Then
                AniPlay_Clipboard(TB5)
            End If
        End If

        If e.Alt Then
            If e.KeyCode = Keys.A Then
                Sort_ListSafe(0)
            End If
            If e.KeyCode = Keys.B Then
                Sort_ListSafe(1)
            End If
            If e.KeyCode = Keys.C Then
                Sort_ListSafe(2)
            End If
        End If

    End Sub

    Private Sub Form32_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        ' Layout errors, for example while controls are not yet created or have no size, are
        ' skipped rather than raised during a resize.
        On Error Resume Next

        ' In dark mode, a 2-pixel label is kept at the right edge of the client area and spans the
        ' full height of the toolbar.
        If ASet.f1_DarkMode Then
            LabTool.Left = ClientSize.Width - 2
            LabTool.Top = Tool.Top
            LabTool.Width = 2
            LabTool.Height = Tool.Height
            LabTool.Visible = True
        End If

        If PanelStart.Visible Then
            ' The start panel is centred and then lifted by 40 pixels. For example, with a client
            ' height of 600 and a panel height of 200, Top becomes 200 - 40 = 160.
            PanelStart.Top = (ClientSize.Height / 2) - PanelStart.Height / 2
            PanelStart.Top -= 40
            PanelStart.Left = (ClientSize.Width / 2) - PanelStart.Width / 2
        End If

        On Error GoTo 0

    End Sub

    Private Sub Form32_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd

        On Error Resume Next

        ' Column widths are recomputed only here, when resizing ends, and not on every Resize
        ' event. ListCat's width is set only when it has at least one item.
        ListSetColAll()

        If ListCat.Items.Count > 0 Then
            ListCat.Columns(0).Width = ListCat_ColWidth()
        End If

        If PanelStart.Visible Then
            PanelStart.Top = (ClientSize.Height / 2) - PanelStart.Height / 2
            PanelStart.Top -= 40
            PanelStart.Left = (ClientSize.Width / 2) - PanelStart.Width / 2
        End If

        On Error GoTo 0

    End Sub

    Private Sub Form32_Click(sender As Object, e As System.EventArgs) Handles Me.Click
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
    End Sub

    Private Sub LabStart1_MouseEnter(sender As Object, e As System.EventArgs) Handles LabStart1.MouseEnter
        LabStart1.ForeColor = Color.WhiteSmoke
        LabStart1.BackColor = Color.FromArgb(128, 128, 128)
    End Sub

    Private Sub LabStart1_MouseLeave(sender As Object, e As System.EventArgs) Handles LabStart1.MouseLeave
        LabStart1.ForeColor = Color.Black
        LabStart1.BackColor = Color.White
    End Sub

    Private Sub LabStart2_MouseEnter(sender As Object, e As System.EventArgs) Handles LabStart2.MouseEnter
        LabStart2.ForeColor = Color.WhiteSmoke
        LabStart2.BackColor = Color.FromArgb(128, 128, 128)
    End Sub

    Private Sub LabStart2_MouseLeave(sender As Object, e As System.EventArgs) Handles LabStart2.MouseLeave
        LabStart2.ForeColor = Color.Black
        LabStart2.BackColor = Color.White
    End Sub

    Private Sub LabStart3_MouseEnter(sender As Object, e As System.EventArgs) Handles LabStart3.MouseEnter
        LabStart3.ForeColor = Color.WhiteSmoke
        LabStart3.BackColor = Color.FromArgb(128, 128, 128)
    End Sub

    Private Sub LabStart3_MouseLeave(sender As Object, e As System.EventArgs) Handles LabStart3.MouseLeave
        LabStart3.ForeColor = Color.Black
        LabStart3.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Resets the clipboard progress display: start date, progress bar width, icon and TB_Clip
    ''' text. nClear also empties the clipboard; Intern_New passes False and the import passes True.
    ''' </summary>
    Private Sub TimerNull(nClear As Boolean)
        StartDate = Nothing
        MerkDate = 0
        LabPro.Width = 0
        PanPro.Visible = False
        LabIco1.Image = Nothing
        TB_Clip.Text = ""
        If nClear Then Clipboard.Clear()
    End Sub

    Private Sub Set_Color()

        ' Only dark mode is painted here, so light mode keeps the colours set in the designer.
        If ASet.f1_DarkMode Then
            BackColor = Color.FromArgb(50, 50, 50)
            ListSafe.BackColor = Color.FromArgb(10, 10, 10)
            ListSafe.ForeColor = Color.White
            ListCat.BackColor = Color.FromArgb(50, 50, 50)
            ListCat.ForeColor = Color.White
            LabNoIndex.BackColor = Color.FromArgb(38, 38, 38)
            LabNoIndex.ForeColor = Color.White
            PanelFav.BackColor = Color.FromArgb(38, 38, 38)
            PanelFav_Lab.BackColor = Color.FromArgb(38, 38, 38)
            PanelFav_Lab.BackColor = Color.FromArgb(38, 38, 38)
            PanelFav_Lab.ForeColor = Color.White
            Panel1.BackColor = Color.FromArgb(38, 38, 38)
            Panel2.BackColor = Color.FromArgb(70, 70, 70)
            Panel3.BackColor = Color.FromArgb(70, 70, 70)
            LabPanel_R.BackColor = Color.FromArgb(70, 70, 70)
            LabPanel_L.BackColor = Color.FromArgb(70, 70, 70)
            ' The context menu gets a renderer built on a colour table with UseSystemColors off,
            ' so its dark colours are not replaced by system colours.
            SetContextDColor = New ContextDColorTable
            SetContextDColor.UseSystemColors = False
            ConM.Renderer = New TSRendererD(SetContextDColor)
            ConM.BackColor = ASet.f7_Color0
            ConM.ForeColor = ASet.f7_Color1
            ConM_SortName.BackColor = ASet.f7_Color0
            ConM_SortCat.BackColor = ASet.f7_Color0
            ConM_SortName.ForeColor = ASet.f7_Color1
            ConM_SortCat.ForeColor = ASet.f7_Color1
            Tool.BackColor = Color.FromArgb(10, 10, 10)
            Tool_Sep1.BackColor = Color.FromArgb(10, 10, 10)
            Tool_Sep2.BackColor = Color.FromArgb(10, 10, 10)
            Tool_Sep3.BackColor = Color.FromArgb(10, 10, 10)
            Tool_Sep5.BackColor = Color.FromArgb(10, 10, 10)
            Tool_Sep6.BackColor = Color.FromArgb(10, 10, 10)
            But_View.BackColor = Color.FromArgb(70, 70, 70)
            But_Url.BackColor = Color.FromArgb(70, 70, 70)
            PanelFav_But.BackColor = Color.FromArgb(70, 70, 70)
            But_View.ForeColor = Color.White
            PanelFav_But.ForeColor = Color.White
            But_Url.ForeColor = Color.White
            TB1.BackColor = Color.FromArgb(70, 70, 70)
            TB2.BackColor = Color.FromArgb(70, 70, 70)
            TB3.BackColor = Color.FromArgb(70, 70, 70)
            TB4.BackColor = Color.FromArgb(70, 70, 70)
            TB5.BackColor = Color.FromArgb(70, 70, 70)
            TB6.BackColor = Color.FromArgb(70, 70, 70)
            TB7.BackColor = Color.FromArgb(70, 70, 70)
            TB1.ForeColor = Color.Yellow
            TB2.ForeColor = Color.Yellow
            TB3.ForeColor = Color.Yellow
            TB4.ForeColor = Color.Yellow
            TB5.ForeColor = Color.Yellow
            TB6.ForeColor = Color.Yellow
            TB7.ForeColor = Color.Yellow
            Lab1.BackColor = Color.FromArgb(38, 38, 38)
            Lab2.BackColor = Color.FromArgb(38, 38, 38)
            Lab3.BackColor = Color.FromArgb(38, 38, 38)
            Lab4.BackColor = Color.FromArgb(38, 38, 38)
            Lab5.BackColor = Color.FromArgb(38, 38, 38)
            Lab6.BackColor = Color.FromArgb(38, 38, 38)
            Lab7.BackColor = Color.FromArgb(38, 38, 38)
            Lab1.ForeColor = Color.White
            Lab2.ForeColor = Color.White
            Lab3.ForeColor = Color.White
            Lab4.ForeColor = Color.White
            Lab5.ForeColor = Color.White
            Lab6.ForeColor = Color.White
            Lab7.ForeColor = Color.White
            LabAni.BackColor = Color.FromArgb(70, 70, 70)
            LabAni.ForeColor = Color.Yellow
            LabAnz.BackColor = Color.FromArgb(70, 70, 70)
            LabAnz.ForeColor = Color.Gray
            LabPro.BackColor = Color.DarkOrange
            TB_Clip.BackColor = Color.FromArgb(70, 70, 70)
        End If

    End Sub

    Private Sub But_View_Click(sender As System.Object, e As System.EventArgs) Handles But_View.Click
        ' Chr(0) means no masking character. Clicking the button switches TB3 between masked with
        ' "*" and plain text, and swaps the eye image to match.
        If TB3.PasswordChar = Chr(0) Then
            TB3.PasswordChar = "*"
            But_View.BackgroundImage = My.Resources.auge1
        Else
            TB3.PasswordChar = Chr(0)
            But_View.BackgroundImage = My.Resources.auge2
        End If
    End Sub

    Private Sub But_Url_Click(sender As Object, e As System.EventArgs) Handles But_Url.Click
        If TB4.Text <> "" Then OpenDocument(TB4.Text, False)
    End Sub

    ''' <summary>
    ''' The URL button is enabled only while TB4 holds text, which matches the empty-text guard in
    ''' But_Url_Click.
    ''' </summary>
    Private Sub TB4_TextChanged(sender As Object, e As System.EventArgs) Handles TB4.TextChanged
        If TB4.Text <> "" Then
            But_Url.Enabled = True
        Else
            But_Url.Enabled = False
        End If
    End Sub

    Private Sub PanelFav_But_Click(sender As System.Object, e As System.EventArgs) Handles PanelFav_But.Click
        FavAni_ESC = True
    End Sub

    Private Sub Intern_New()

        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)

        ' Errors from this point on are skipped and execution continues with the next statement,
        ' so a failure in one step does not stop the steps after it.
        On Error Resume Next

        Intern_SafeO_Null()
        TimerNull(False)

        PanelStart.Visible = False

        ' Form33View is False for a new entry and True in Intern_Edit. Setting the default
        ' instance to Nothing after ShowDialog means the next access creates a fresh Form33.
        Form33View = False
        Form33.ShowDialog()
        Form33 = Nothing

        If Form33OK Then

            ASet.f33_MarkItemEdit = 1

            ' The new entry is appended at index sAnz. Safe is 1-based, so after the first
            ' addition sAnz is 1 and the entry sits in Safe(1).
            sAnz += 1
            ReDim Preserve Safe(sAnz)

            Safe(sAnz) = SafeO

            Safe(sAnz).sSort = ListGetSortName(Safe(sAnz).sName, Safe(sAnz).sUrl)

            SafeEdit = True
            Cat_Load()
            Cat_ItemSet(CatAlleText)
            List_Load()

            ' The new entry is selected by SafeO.KEY before Intern_SafeO_Null runs further down,
            ' because that call clears SafeO.
            ListSafeItem_Select(SafeO.KEY)

            Favicon(True, False)
            Favicon_ListLoad()

            ListSafe.Focus()

            Intern_SafeO_Null()

            ' When the entry just added is the only one, the collapsed state is turned off so that
            ' the list becomes visible.
            If sAnz = 1 Then
                CollapsData = False
                Intern_SetCollaps()
            End If
            ListSafe.Focus()

        End If

        On Error GoTo 0

    End Sub

    Private Sub Intern_Edit()

        On Error Resume Next

        ' An edit needs both a selected list row and a non-empty KeyD. The entry whose KEY equals
        ' KeyD is copied into SafeO for the dialog.
        If ListSafe.SelectedItems.Count > 0 And KeyD <> "" Then

            Intern_SafeO_Null()
            TimerNull(False)

            Dim sI As Integer
            For sI = 1 To sAnz
                If Safe(sI).KEY = KeyD Then
                    SafeO = Safe(sI)
                    Exit For
                End If
            Next

            ' If no entry matched KeyD, SafeO still holds what Intern_SafeO_Null left, and the
            ' dialog opens only when that KEY is non-empty.
            If SafeO.KEY <> "" Then

                ' The name of the last selected category is remembered, with CatAlleText as the
                ' default, so the view can be restored after Cat_Load rebuilds ListCat.
                Dim nMerkCDName As String = CatAlleText
                For sI = 0 To ListCat.Items.Count - 1
                    If ListCat.Items(sI).Selected Then
                        nMerkCDName = ListCat.Items(sI).Text
                    End If
                Next

                Form33View = True
                Form33.ShowDialog()
                Form33 = Nothing

                If Form33OK Then

                    ' The edited SafeO is written back over the first entry with the same KEY, and
                    ' its sort name is recomputed from the edited name and URL.
                    For sI = 1 To sAnz
                        If SafeO.KEY = Safe(sI).KEY Then
                            Safe(sI) = SafeO
                            Safe(sI).sSort = ListGetSortName(SafeO.sName, SafeO.sUrl)
                            Exit For
                        End If
                    Next

                    SafeEdit = True
                    Cat_Load()
                    ' If the user was viewing all categories, that view is kept. Otherwise the
                    ' view moves to the edited entry's category, because it may have changed. If
                    ' that category no longer exists, the view falls back to all categories.
                    If Cat_Exists(SafeO.sCat) Then
                        If nMerkCDName = CatAlleText Then
                            Cat_ItemSet(nMerkCDName)
                        Else
                            Cat_ItemSet(SafeO.sCat)
                        End If
                    Else
                        Cat_ItemSet(CatAlleText)
                    End If

                    List_Load()
                    ListSafeItem_Select(SafeO.KEY)

                    Intern_SafeO_Null()
                    Favicon_ListLoad()

                End If

            End If

        End If

        On Error GoTo 0

    End Sub

    Private Sub Intern_Del()

        On Error Resume Next

        Dim sJN As Integer

        ' With f7_chkNoInfo set, sJN is set to JA directly and no confirmation message is shown.
        If ASet.f7_chkNoInfo Then
            sJN = JA
        Else
            sJN = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie das Login wirklich löschen?", "")
        End If

        Dim s, bs, x, y As Integer

        If sJN = JA Then

            If ListSafe.SelectedItems.Count > 0 Then

                If KeyD <> "" And eIndex > 0 Then

                    Dim sMerkEin() As TRES
                    Dim nKEY As String

                    Dim nMerkCDName As String = CatAlleText
                    For y = 0 To ListCat.Items.Count - 1
                        If ListCat.Items(y).Selected Then
                            nMerkCDName = ListCat.Items(y).Text
                        End If
                    Next

                    nKEY = ""

                    ' The key to select after deletion is read from ListSafe before anything is
                    ' removed: the row at eIndex if it is in range, otherwise the row before it.
                    If eIndex < ListSafe.Items.Count Then
                        nKEY = ListSafe.Items.Item(eIndex).Tag
                    Else
                        nKEY = ListSafe.Items.Item(eIndex - 1).Tag
                    End If

                    ' bs is still 0 here, so sMerkEin starts with only the unused slot 0. Every
                    ' entry whose KEY differs from KeyD is appended from index 1, so all entries
                    ' with that KEY are dropped. For example, deleting one of 5 entries leaves bs
                    ' = 4, and that becomes sAnz.
                    ReDim sMerkEin(bs)
                    For y = 1 To sAnz
                        If KeyD <> Safe(y).KEY Then
                            bs += 1
                            ReDim Preserve sMerkEin(bs)
                            sMerkEin(bs) = Safe(y)
                        End If
                    Next
                    sAnz = bs
                    Safe = sMerkEin
                    sMerkEin = Nothing

                    SafeEdit = True

                    ' Only the first list row tagged with KeyD is removed. List_Load rebuilds the
                    ' whole list a few lines later.
                    For y = 0 To ListSafe.Items.Count - 1
                        If ListSafe.Items(y).Tag.ToString = KeyD Then
                            ListSafe.Items(y).Remove()
                            Exit For
                        End If
                    Next

                    ' When the last entry is deleted, the view is collapsed, which mirrors the
                    ' expand step in Intern_New when the first entry is added.
                    If sAnz = 0 Then
                        CollapsData = True
                        Intern_SetCollaps()
                    End If

                    Cat_Load()
                    ' The previously selected category is restored only if it still exists after
                    ' the deletion; otherwise the view goes to all categories.
                    If Not Cat_Exists(nMerkCDName) Then
                        Cat_ItemSet(CatAlleText)
                    Else
                        Cat_ItemSet(nMerkCDName)
                    End If

                    List_Load()
                    ListSafeItem_Select(nKEY)
                    ListSafe_LoginsAnz()

                End If

            End If

            For s = 1 To sAnz
                If Safe(s).sBytes IsNot Nothing Then
                    If Safe(s).sBytes.Length > MinIconByte Then
                        x += 1
                    End If
                End If
            Next

            ' Once the deletion is confirmed, the timestamp is written using the same "dd.MM.yyyy
            ' HH:mm" pattern that the import uses to parse sGDate, whether or not an entry was
            ' removed.
            Safe_LastEdit = Format(Now, "dd.MM.yyyy HH:mm")

            ListSafe_LoginsAnz()

        End If

        On Error GoTo 0

    End Sub

    Private Sub Intern_Import_Dialog()

        On Error Resume Next

        Dim nBackUpAnz As Integer

        ' The entry count from before the import is kept, so the view is expanded only when an
        ' empty set gains its first entries.
        nBackUpAnz = sAnz

        Intern_SafeO_Null()
        TimerNull(True)

        PanelStart.Visible = False

        ' The last CSV folder is used as the start folder only if it is set and still exists;
        ' otherwise WinDocFolder is used.
        If ASet.f32_CSVFolder <> "" Then
            If IO.Directory.Exists(ASet.f32_CSVFolder) Then
                OpenDialog.InitialDirectory = ASet.f32_CSVFolder
            Else
                OpenDialog.InitialDirectory = WinDocFolder
            End If
        Else
            OpenDialog.InitialDirectory = WinDocFolder
        End If

        OpenDialog.FileName = ""
        OpenDialog.Filter = "Text mit Trennzeichen (*.csv)|*.csv"
        OpenDialog.FilterIndex = 0
        OpenDialog.RestoreDirectory = True
        OpenDialog.CheckFileExists = True
        OpenDialog.Title = "CSV-Datei für den Import auswählen ..."
        OpenDialog.AutoUpgradeEnabled = True

        If OpenDialog.ShowDialog = DialogResult.OK Then
            If FileInUse(OpenDialog.FileName) Then
                MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & OpenDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
            Else

                Dim JN As Integer

                ' Confirmation is asked only when entries already exist. With an empty set, the
                ' import goes ahead without a question.
                If sAnz > 0 Then
                    JN = MSG_SHOW(Me, 3, 2, 4, "Wenn Sie die Datei importieren, werden alle Logins überschrieben bzw. ersetzt." & vbCrLf & vbCrLf & "Möchten Sie fortfahren?" & vbCrLf &
                                   "Wenn Sie unsicher sind sollten Sie NEIN wählen.", "")
                Else
                    JN = JA
                End If

                If JN = JA Then

                    Intern_SafeO_Null()

                    ASet.f32_CSVFolder = AddBackS(FolderPathOnly(OpenDialog.FileName))

                    ImportSafe_CSVfile = OpenDialog.FileName

                    ' ANT41 is reset before the dialog, so the merge below runs only if Form41
                    ' sets it to True. The rows to merge are read from SafeImpo(1 To sAnzImpo).
                    ANT41 = False
                    Form41Typ = True
                    Form41Pos = True
                    Form41.ShowDialog()
                    Form41 = Nothing

                    If ANT41 Then

                        Dim ii, iy, nSafeIndex As Integer

                        Dim mDateDiff As Long
                        Dim nDate_SAFE, nDate_SAFEIMPO As Date

                        If sAnzImpo > 0 Then

                            SafeEdit = True

                            For ii = 1 To sAnzImpo
                                If SafeImpo(ii).KEY <> "" Then

                                    ' nSafeIndex encodes the outcome of the key search: 0 means no
                                    ' entry has the same KEY; 1 to 9999 means a match at that
                                    ' index with a missing date; 10000 plus the index means the
                                    ' import is newer and replaces that entry; 20000 means the
                                    ' existing entry is kept.
                                    nSafeIndex = 0

                                    If sAnz > 0 Then
                                        For iy = 1 To sAnz
                                            If SafeImpo(ii).KEY = Safe(iy).KEY Then

                                                If SafeImpo(ii).sGDate <> "" And Safe(iy).sGDate <> "" Then

                                                    Dim sFormatD As String = "dd.MM.yyyy HH:mm"

                                                    Dim sDS As String = Safe(iy).sGDate
                                                    Date.TryParseExact(sDS, sFormatD, Nothing, Globalization.DateTimeStyles.None, nDate_SAFE)

                                                    Dim sDSI As String = SafeImpo(ii).sGDate
                                                    Date.TryParseExact(sDSI, sFormatD, Nothing, Globalization.DateTimeStyles.None, nDate_SAFEIMPO)

                                                    ' The difference is counted in whole hours from the
                                                    ' existing date to the imported date. For example,
                                                    ' existing 10:00 and imported 12:00 on the same day
                                                    ' give 2, so the result is 10000 + iy; an equal time
                                                    ' gives 0, so the result is 20000.
                                                    mDateDiff = DateDiff(DateInterval.Hour, nDate_SAFE, nDate_SAFEIMPO)
                                                    If mDateDiff > 0 Then
                                                        nSafeIndex = 10000 + iy
                                                    Else
                                                        nSafeIndex = 20000
                                                    End If
                                                Else
                                                    nSafeIndex = iy
                                                End If
                                            End If

                                            ' The search stops at the first entry with a matching
                                            ' KEY, so any later duplicates of that key are never
                                            ' compared.
                                            If nSafeIndex > 0 Then Exit For

                                        Next
                                    End If

                                    ' Case 20000 is listed before the 10000 To 20000 range, so
                                    ' Select Case uses it first and the value 20000 never reaches
                                    ' the replace branch. For example, a match at iy = 3 with a
                                    ' newer import gives 10003, which overwrites Safe(3).
                                    Select Case nSafeIndex
                                        Case 20000
                                            'DO NOTHING
                                        Case 10000 To 20000
                                            Safe(nSafeIndex - 10000) = SafeImpo(ii)
                                        Case 1 To 9999
                                            ' When the keys match but a date is missing, the
                                            ' imported row gets a new GUID and is appended, so
                                            ' both versions are kept.
                                            SafeImpo(ii).KEY = System.Guid.NewGuid.ToString
                                            sAnz += 1
                                            ReDim Preserve Safe(sAnz)
                                            Safe(sAnz) = SafeImpo(ii)
                                        Case 0
                                            sAnz += 1
                                            ReDim Preserve Safe(sAnz)
                                            Safe(sAnz) = SafeImpo(ii)
                                    End Select

                                Else
                                    ' A row without a KEY is given a new GUID and appended as a
                                    ' new entry.
                                    SafeImpo(ii).KEY = System.Guid.NewGuid.ToString
                                    sAnz += 1
                                    ReDim Preserve Safe(sAnz)
                                    Safe(sAnz) = SafeImpo(ii)
                                End If

                            Next
                        Else
                            sAnzImpo = 0
                            ReDim SafeImpo(sAnzImpo)
                        End If

                        ' Entries that have no name take a name derived from their URL, and
                        ' entries that have no sort key get one from the name and URL. This covers
                        ' rows from the CSV that lack these fields.
                        For iy = 1 To sAnz
                            If Safe(iy).sName = "" Then
                                Safe(iy).sName = ListGetSortName(Safe(iy).sUrl, "")
                            End If
                            If Safe(iy).sSort = "" Then
                                Safe(iy).sSort = ListGetSortName(Safe(iy).sName, Safe(iy).sUrl)
                            End If
                        Next

                        If nBackUpAnz = 0 And sAnz > 0 Then
                            CollapsData = False
                            Intern_SetCollaps()
                        End If

                        Cat_Load()
                        Cat_ItemSet(CatAlleText)
                        List_Load()
                        ListSafeItem_Select(SafeO.KEY)

                        Intern_SafeO_Null()
                        Favicon_ListLoad()
                        ' Intern_SetCollaps runs again here without a condition, after the list
                        ' has been reloaded, in addition to the conditional call above.
                        Intern_SetCollaps()

                        Safe_LastEdit = Format(Now, "dd.MM.yyyy HH:mm")
                        ListSafe_LoginsAnz()

                    End If

                End If

            End If

        End If

        On Error GoTo 0

    End Sub

End Class
