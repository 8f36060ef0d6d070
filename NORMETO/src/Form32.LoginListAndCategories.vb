' Fills and drives the two lists of the login window: a category list and a list of stored logins
' filtered by the selected category. Cat_Load builds the category rows from CatAdd, and selecting
' one sets eFilter, which List_Load reads to sort the Safe array, build icons and rows, and mark
' rows whose link target is missing; ListSafe_LoginsAnz then writes the count label. Selecting a
' login row finds its Safe record through the KEY kept in the row Tag and copies its fields into
' the detail boxes and context menu. Renaming a category rewrites every matching record and
' rebuilds both lists. The handlers share form-level state such as SafeIndex, KeyD, eFilter and
' cIndex.
Imports System.IO

Partial Public Class Form32
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds ListSafe from Safe(1..sAnz), guarded by ListLoadRun so that a call made while a run
    ''' is still in progress returns at once. Errors are stepped over by On Error Resume Next, and
    ''' if any occurred the list is emptied at the end instead of keeping partial rows. With no
    ''' records the list becomes an empty single-column view and the row tools are disabled.
    ''' </summary>
    Private Sub List_Load()
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        On Error Resume Next
        Dim i, ii As Integer
        If ListLoadRun = False Then
            ListLoadRun = True
            ImageSafe.Images.Clear()
            ListSafe.Items.Clear()
            If sAnz > 0 Then
                Tool_Collaps.Visible = True
                Tool_Export_Chrome.Enabled = True
                Tool_Export_Default.Enabled = True
                Tool_Delete_All.Enabled = True
                ' The image list is detached here and attached again only after all rows are built
                ' and EndUpdate has run.
                ListSafe.SmallImageList = Nothing
                ListSafe.Visible = True
                ListSafe.BeginUpdate()
                ''' Items SORT
                Dim CurrentCat As String = eFilter
                Select Case ASet.f32_Sort
                    Case 0 ''' Suchnamen
                        Dim a(sAnz) As String
                        For i = 1 To sAnz
                            a(i) = Safe(i).sSort
                        Next
                        ' Array.Sort with a key array reorders Safe in step with the keys over the
                        ' whole array; slot 0 has the key Nothing, which orders before any
                        ' non-empty name key.
                        Array.Sort(Of String, TRES)(a, Safe)
                    Case 1 ''' Kategorie + Suchname
                        Dim a(sAnz) As String
                        For i = 1 To sAnz
                            ' Joining category and sort name groups records by category first and
                            ' by name inside it, so category "A" with name "z" comes before
                            ' category "B" with name "a".
                            a(i) = Safe(i).sCat & Safe(i).sSort
                        Next
                        Array.Sort(Of String, TRES)(a, Safe)
                    Case 2 ''' Datum
                        Dim d(sAnz) As Long ''' Long
                        For i = 1 To sAnz
                            If Safe(i).sGDate <> "" Then
                                Dim dd As Date = CDate(Safe(i).sGDate)
                                ' Writing the time from year down to second as digits gives a Long
                                ' whose numeric order matches time order, so a later change always
                                ' gives the larger number. Records with an empty date keep
                                ' whatever DateString they already had.
                                Safe(i).DateString = CLng(Format(dd, "yyyyMMddHHmmss"))
                            End If
                        Next
                        For i = 1 To sAnz
                            d(i) = Safe(i).DateString
                        Next
                        Array.Sort(Of Long, TRES)(d, Safe)
                        ' The ascending sort is reversed over 1..sAnz so the most recent change is
                        ' listed first.
                        Array.Reverse(Safe, 1, sAnz)
                End Select
                Dim lItem As ListViewItem
                For i = 1 To sAnz
                    ''' Kategorieauswahl Liste
                    Dim addok As Boolean = False
                    ' An empty filter or the all-categories text shows every record; otherwise
                    ' only records whose sCat equals the filter exactly are added.
                    If CurrentCat = "" Or CurrentCat = CatAlleText Then
                        addok = True
                    Else
                        If Safe(i).sCat = CurrentCat Then addok = True
                    End If
                    If addok = True Then
                        ''' Symbole
                        If Safe(i).sBytes IsNot Nothing Then
                            '++++++++ V4.5
                            If Safe(i).sBytes.Length > MinIconByte Then ''' Kein Standard-Symbol aus Verzeichnis
                                ' For a custom icon two images are added, the placeholder and then
                                ' the decoded bytes, so the row index Count-1 used below points at
                                ' the decoded icon. Byte arrays no longer than MinIconByte count
                                ' as no custom icon.
                                ImageSafe.Images.Add(My.Resources.safe_Null)  '' STD-Symbol später über Code Form36
                                ii += 1
                                ImageSafe.Images.Add(Image.FromStream(New MemoryStream(Safe(i).sBytes)))
                            Else
                                ImageSafe.Images.Add(My.Resources.safe_Null) '' STD-Symbol 
                            End If
                        Else
                            ImageSafe.Images.Add(My.Resources.safe_Null) '' STD-Symbol 
                            ' FavNET is set to 0 for records without icon bytes;
                            ' ListSafe_ItemSelectionChanged compares FavNET with 2 when enabling
                            ' ConM_GetFavNetOne.
                            Safe(i).FavNET = 0 ''' kein lesen der Seite
                        End If

                        ''' URL-Link
                        Dim SafeUrl As String = Safe(i).sLnk
                        ' The columns are sort name, the first 16 characters of sGDate (the length
                        ' of the "dd.MM.yyyy HH:mm" form written on category rename), category and
                        ' link; the image index is the image added last for this record.
                        Dim ListSafeItemCol As New ListViewItem({Safe(i).sSort,
                                                                 Safe(i).sGDate.Substring(0, 16),
                                                                 Safe(i).sCat,
                                                                 SafeUrl}, ImageSafe.Images.Count - 1)
                        ' The Tag carries the record KEY, which every selection handler uses to
                        ' find the record again, because row order differs from Safe order once a
                        ' filter is applied.
                        ListSafeItemCol.Tag = Safe(i).KEY
                        ' Without this the ForeColor set on the first subitem below would be
                        ' replaced by the item style.
                        ListSafeItemCol.UseItemStyleForSubItems = False
                        lItem = ListSafeItemCol

                        ' A non-empty link must equal some DATA(a).BEZ among 1..DataSumme; when
                        ' none matches, the name column is drawn red.
                        If Safe(i).sLnk <> "" Then
                            Dim ChCatFound As Boolean = False
                            For a = 1 To DataSumme ''' Suche Char Kat
                                If Safe(i).sLnk = DATA(a).BEZ Then
                                    ChCatFound = True
                                    Exit For
                                End If
                            Next
                            If ChCatFound = False Then
                                ''' Verweis Fehlt
                                lItem.SubItems(0).ForeColor = Color.Red
                            End If
                        End If

                        ListSafe.Items.AddRange(New ListViewItem() {lItem})
                    End If
                Next
                ListSafe.EndUpdate()
                ' Column widths are measured only after every row exists, so the widest text of
                ' the filtered set decides each width.
                ListSetColAll()
                ListSafe.SmallImageList = ImageSafe
                ListSafe.Visible = True
                ' Tool_GetFavNet appears only for the explicit all-categories filter; an empty
                ' eFilter hides it even though all rows are shown.
                If CurrentCat = CatAlleText Then
                    Tool_GetFavNet.Visible = True
                Else
                    Tool_GetFavNet.Visible = False
                End If
                Tool_View.Visible = True
                LabAnz.Visible = True
                ListSafe_LoginsAnz()
                ' At start the first row is selected, which raises ListSafe_ItemSelectionChanged
                ' and fills the detail boxes.
                If IsStart = True And ListSafe.Items.Count > 0 Then
                    ListSafe.Items.Item(0).Selected = True
                    ListSafe.Items.Item(0).Focused = True
                    ListSafe.Items.Item(0).EnsureVisible()
                End If
            Else
                ' Branch for an empty Safe: the list shrinks to the toolbar height and every tool
                ' that needs a record is disabled.
                CollapsData = True ''' Reset wegen kein Label-Edit 
                Tool_Collaps.Image = My.Resources.dat_left_16
                ListSafe.View = View.List ''' Multi-Collums
                ListSafe.ContextMenuStrip = Nothing
                Tool_Collaps.Visible = False
                Tool_Edit.Enabled = False
                Tool_Del.Enabled = False
                Tool_Export_Chrome.Enabled = False
                Tool_Export_Default.Enabled = False
                Tool_Delete_All.Enabled = False
                ListSafe.Height = Tool.Height
                ListSafe.Top = Panel3.Height
                ListSafe.Visible = True
                Tool_GetFavNet.Visible = False
                Tool_View.Visible = False
                LabAnz.Visible = False
            End If
            ' Any error skipped by Resume Next above leaves Err.Number set, and then no rows are
            ' kept.
            If Err.Number > 0 Then
                ListSafe.Items.Clear()
            End If
            ListSafe.Visible = True
            ListLoadRun = False
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Sizes all four columns to their widest text; an empty list leaves the widths unchanged.
    ''' </summary>
    Private Sub ListSetColAll()
        If ListSafe.Items.Count > 0 Then
            ListSafe.Columns.Item(0).Width = ListSafe_ColWidth(0)
            ListSafe.Columns.Item(1).Width = ListSafe_ColWidth(1)
            ListSafe.Columns.Item(2).Width = ListSafe_ColWidth(2)
            ListSafe.Columns.Item(3).Width = ListSafe_ColWidth(3)
        End If
    End Sub
    ''' <summary>
    ''' Measures subitem xCol of every row with a fresh pixel-unit Graphics and returns the widest
    ''' width plus 16. The floor is 10, so a column of very narrow texts gets 26; texts measuring 80
    ''' and 120 pixels give 136.
    ''' </summary>
    Private Function ListSafe_ColWidth(ByVal xCol As Integer) As Integer
        On Error Resume Next
        Dim colmax, i As Integer
        colmax = 10
        For i = 0 To ListSafe.Items.Count - 1
            Dim l As Graphics
            l = Me.CreateGraphics
            l.PageUnit = GraphicsUnit.Pixel
            Dim q As Integer
            q = l.MeasureString(ListSafe.Items(i).SubItems(xCol).Text, ListSafe.Font).Width
            l.Dispose()
            If q > colmax Then
                colmax = q
            End If
        Next i
        ListSafe_ColWidth = colmax + 16
        On Error GoTo 0
    End Function
    Private Function ListGetSortName(ByVal utext As String, ByVal Alternativ As String) As String
        On Error Resume Next
        Dim rtext As String
        rtext = utext.Replace("www.", "").Replace("https://", "").Replace("http://", "").Replace("account.", "").Replace("accounts.", "").Replace("auth.", "").Replace("login.", "").Replace("logins.", "").Replace("client.", "").Replace("sso.", "")
        If rtext <> "" Then
            ''' Normaler Weblink
        Else
            If Alternativ = "" Then
                rtext = "Unbekannt"
            Else
                ''' Logo-Weblink - Alternative
                rtext = Alternativ.Replace("www.", "").Replace("https://", "").Replace("http://", "").Replace("account.", "").Replace("accounts.", "").Replace("auth.", "").Replace("login.", "").Replace("logins.", "").Replace("client.", "").Replace("sso.", "")
                If rtext = "" Then
                    rtext = "Unbekannt"
                End If
            End If
            ListGetSortName = rtext
            Exit Function
        End If
        ''' Specials von rtext
        rtext = rtext.TrimEnd("/")
        ListGetSortName = rtext
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' ListView raises this event for deselection as well as selection, so moving to another row
    ''' first clears everything here and then fills it on the selected event. The row Tag KEY is
    ''' searched in Safe to set SafeIndex, while eIndex holds the 1-based row position.
    ''' </summary>
    Private Sub ListSafe_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListSafe.ItemSelectionChanged
        On Error Resume Next
        AniPlay_Clipboard_ESC = True
        SafeIndex = 0 '' 
        eIndex = 0
        ListSafe_ItemSelectionChanged_Null()
        If e.IsSelected Then
            KeyD = e.Item.Tag.ToString
            eIndex = e.ItemIndex + 1
            For i = 1 To sAnz
                If Safe(i).KEY = KeyD Then
                    SafeIndex = i
                    Exit For
                End If
            Next
            If SafeIndex > 0 Then
                ConM_Edit.Enabled = True
                Tool_Edit.Enabled = True
                ConM_Del.Enabled = True
                Tool_Del.Enabled = True
                If SafeIndex > 0 Then
                    ' Fetching the icon for this single entry is offered only when Intern_WebCheck
                    ' accepts sUrl and FavNET is below 2.
                    If Intern_WebCheck(Grund.Safe(SafeIndex).sUrl) = True And Grund.Safe(SafeIndex).FavNET < 2 Then  ''' Dateiname Check auch
                        ConM_GetFavNetOne.Enabled = True
                    Else
                        ConM_GetFavNetOne.Enabled = False
                    End If
                Else
                    ConM_GetFavNetOne.Enabled = False
                End If
                If sAnz > 0 Then
                    If eFilter = CatAlleText Then
                        Tool_GetFavNet.Visible = True
                    Else
                        Tool_GetFavNet.Visible = False
                    End If
                Else
                    Tool_GetFavNet.Visible = False
                End If

                ''' TS1-5
                Dim TS_Pos As Integer = SafeIndex ''' Index Vergleich VORSICHT 
                If TS_Pos > 0 Then
                    With Safe(TS_Pos)
                        Dim TS_Text As String = .sName & .SUser & SecureToString(.sPass, 0) & .sUrl & .sInfo
                        If TS_Text = "" Then
                        Else
                            ConM_TSSep1.Visible = True
                            'TS1
                            If .sName <> "" Then
                                ConM_TS1.Tag = .sName
                                ConM_TS1.Visible = True
                            Else
                                ConM_TS1.Visible = False
                            End If
                            'TS2
                            If .SUser <> "" Then
                                ConM_TS2.Visible = True
                                ConM_TS2.Tag = .SUser
                            Else
                                ConM_TS2.Visible = False
                            End If
                            'TS3
                            If SecureToString(.sPass, 0) <> "" Then
                                ConM_TS3.Visible = True
                                ConM_TS3.Tag = SecureToString(.sPass, 0)
                            Else
                                ConM_TS3.Visible = False
                            End If
                            'TS4
                            If .sUrl <> "" Then
                                ConM_TS4.Visible = True
                                ConM_TS4.Tag = .sUrl
                            Else
                                ConM_TS4.Visible = False
                            End If
                            'TS5
                            If .sInfo <> "" Then
                                ConM_TS5.Visible = True
                                ConM_TS5.Tag = .sInfo
                            Else
                                ConM_TS5.Visible = False
                            End If
                        End If
                    End With
                End If

                ' The password box receives the text from SecureToString, and But_View is enabled
                ' only when that text is not empty.
                TB1.Text = Safe(SafeIndex).sName
                TB2.Text = Safe(SafeIndex).SUser
                TB3.Text = SecureToString(Safe(SafeIndex).sPass, 0)
                If TB3.Text <> "" Then
                    But_View.Enabled = True
                Else
                    But_View.Enabled = False
                End If
                TB4.Text = Safe(SafeIndex).sUrl
                TB5.Text = Safe(SafeIndex).sInfo
                TB6.Text = Safe(SafeIndex).sLnk
                ' "Keine" is shown in place of an empty link.
                If TB6.Text = "" Then
                    TB6.Text = "Keine"
                End If
                TB7.Text = Safe(SafeIndex).sCat
                If Safe(SafeIndex).sBytes IsNot Nothing Then
                    If Safe(SafeIndex).sBytes.Length > MinIconByte Then
                        Pic_Url.Image = Image.FromStream(New MemoryStream(Safe(SafeIndex).sBytes))
                        Debug.Print("Byte " & Safe(SafeIndex).sBytes.Length)
                        Debug.Print("FavN " & Safe(SafeIndex).FavNET)
                    Else
                        Pic_Url.Image = My.Resources.safe_Null
                    End If
                Else
                    Pic_Url.Image = My.Resources.safe_Null
                End If
                ' The date label shows the first 10 characters of sGDate, and only when both
                ' sGDate and sEDate are set.
                If Safe(SafeIndex).sGDate <> "" And Safe(SafeIndex).sEDate <> "" Then
                    LabDate.Text = Safe(SafeIndex).sGDate.Substring(0, 10)
                    ToolTipN.SetToolTip(LabDate, "Letzte Änderung  ...")
                Else
                    ToolTipN.SetToolTip(LabDate, "")
                End If

                LabNoIndex.SendToBack()
                LabNoIndex.Visible = False
            End If
        End If
        ' Reached when nothing is selected or the KEY was not found in Safe: the detail boxes are
        ' emptied and LabNoIndex covers the detail area.
        If SafeIndex = 0 Then
            SafeIndex = 0
            KeyD = ""
            Tool_Edit.Enabled = False
            Tool_Del.Enabled = False
            TB1.Text = ""
            TB2.Text = ""
            TB3.Text = ""
            But_View.Enabled = False
            TB4.Text = ""
            TB5.Text = ""
            TB6.Text = ""
            TB7.Text = ""
            LabNoIndex.BringToFront()
            LabNoIndex.Dock = DockStyle.Fill
            LabNoIndex.Visible = True
            ConM_GetFavNetOne.Enabled = False
            If sAnz > 0 Then
                If eFilter = CatAlleText Then
                    Tool_GetFavNet.Visible = True
                Else
                    Tool_GetFavNet.Visible = False
                End If
            Else
                Tool_GetFavNet.Visible = False
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Selects the row whose Tag equals KeyU. The loop has no early exit, so the last matching row
    ''' wins, and KeyP is 1-based so 0 means no match. An empty key or no match selects the first
    ''' row; an empty list selects nothing.
    ''' </summary>
    Private Sub ListSafeItem_Select(ByVal KeyU As String)
        On Error Resume Next
        Dim i, KeyP As Integer
        If ListSafe.Items.Count > 0 Then
            If KeyU <> "" Then
                For i = 0 To ListSafe.Items.Count - 1
                    If ListSafe.Items(i).Tag.ToString = KeyU Then
                        KeyP = i + 1
                    End If
                Next
                If KeyP > 0 Then
                    ListSafe.Items(KeyP - 1).Selected = True
                    ListSafe.Items(KeyP - 1).Focused = True
                    ListSafe.Items(KeyP - 1).EnsureVisible()
                Else
                    ListSafe.Items(0).Selected = True
                    ListSafe.Items(0).Focused = True
                    ListSafe.Items(0).EnsureVisible()
                End If
            Else
                ListSafe.Items(0).Selected = True
                ListSafe.Items(0).Focused = True
                ListSafe.Items(0).EnsureVisible()
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Resets the per-selection state; TB_Clip and LabIco1 are kept while FavAni_RUN is true. Each
    ''' context menu Tag ends as an empty string and LabNoIndex is shown until a record fills the
    ''' details.
    ''' </summary>
    Private Sub ListSafe_ItemSelectionChanged_Null()
        On Error Resume Next
        If FavAni_RUN = False Then
            TB_Clip.Text = ""
            LabIco1.Image = Nothing
        End If
        Timer_ESC = True
        PanPro.Visible = False
        LabPro.Width = 0 ''' Reset 
        ConM_TS1.Visible = False
        ConM_TS2.Visible = False
        ConM_TS3.Visible = False
        ConM_TS4.Visible = False
        ConM_TS5.Visible = False
        ConM_TSSep1.Visible = False
        ConM_TS1.Tag = Nothing
        ConM_TS2.Tag = Nothing
        ConM_TS3.Tag = Nothing
        ConM_TS4.Tag = Nothing
        ConM_TS5.Tag = Nothing
        ConM_TS1.Tag = ""
        ConM_TS2.Tag = ""
        ConM_TS3.Tag = ""
        ConM_TS4.Tag = ""
        ConM_TS5.Tag = ""
        LabNoIndex.BringToFront()
        LabNoIndex.Dock = DockStyle.Fill
        LabNoIndex.Visible = True
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' A right click makes the record under the cursor SafeIndex and opens ConM at the cursor, with
    ''' edit and delete disabled over empty space; this happens only when records exist. With any
    ''' other button and no records, a click starts a new login unless the start panel is showing;
    ''' otherwise only SafeIndex follows the row under the cursor.
    ''' </summary>
    Private Sub ListSafe_MouseDown(sender As Object, e As MouseEventArgs) Handles ListSafe.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If sAnz > 0 Then
                Dim ListSelItem As ListViewItem = ListSafe.GetItemAt(e.X, e.Y)
                If ListSelItem IsNot Nothing Then
                    KeyD = ListSelItem.Tag.ToString
                    For i = 1 To sAnz
                        If Safe(i).KEY = KeyD Then
                            SafeIndex = i
                            Exit For
                        End If
                    Next
                    ConM_Edit.Enabled = True
                    Tool_Edit.Enabled = True
                    ConM_Del.Enabled = True
                    Tool_Del.Enabled = True
                Else
                    ConM_Edit.Enabled = False
                    Tool_Edit.Enabled = False
                    ConM_Del.Enabled = False
                    Tool_Del.Enabled = False
                    SafeIndex = 0
                End If
                ConM.Show(ListSafe, e.X, e.Y)
            End If
        Else
            If sAnz = 0 Then
                SafeIndex = 0
                If Not PanelStart.Visible = True Then
                    Intern_New()
                End If
            Else
                Dim ListSelItem As ListViewItem = ListSafe.GetItemAt(e.X, e.Y)
                If ListSelItem IsNot Nothing Then
                    KeyD = ListSelItem.Tag.ToString
                    For i = 1 To sAnz
                        If Safe(i).KEY = KeyD Then
                            SafeIndex = i
                            Exit For
                        End If
                    Next
                Else
                    SafeIndex = 0
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Enter opens the editor for the current record, the same as a double click.
    ''' </summary>
    Private Sub ListSafe_KeyDown(sender As Object, e As KeyEventArgs) Handles ListSafe.KeyDown
        If e.KeyCode = Keys.Enter Then
            Intern_Edit()
        End If
    End Sub
    Private Sub ListSafe_DoubleClick(sender As Object, e As EventArgs) Handles ListSafe.DoubleClick
        Intern_Edit()
    End Sub
    ''' <summary>
    ''' Writes the count label. The search starts at row 1, so a selected all-categories row leaves
    ''' CurrentCat empty and gives the summary form, for example "3 Logins (1 Symbol) vom ..." with
    ''' a date only when Safe_LastEdit is set. The symbol count includes every record with icon
    ''' bytes, not just shown rows. A selected category gives "2 Logins in" plus its name, and
    ''' counts 0 or 1 use the singular.
    ''' </summary>
    Private Sub ListSafe_LoginsAnz()
        On Error Resume Next
        Dim i As Integer
        Dim CurrentCat As String = ""
        Dim SymbolAnz As Integer
        For i = 1 To ListCat.Items.Count - 1
            If ListCat.Items(i).Selected = True Then
                CurrentCat = ListCat.Items(i).Text
                Exit For
            End If
        Next
        For i = 1 To sAnz
            If Safe(i).sBytes IsNot Nothing Then
                SymbolAnz += 1
            End If
        Next
        If CurrentCat = "" Then
            Dim sBez, sBez2, sDat As String
            Select Case ListSafe.Items.Count
                Case 0, 1
                    sBez = " Login "
                Case Else
                    sBez = " Logins "
            End Select
            Select Case SymbolAnz
                Case 0, 1
                    sBez2 = " Symbol"
                Case Else
                    sBez2 = " Symbole"
            End Select
            If Safe_LastEdit <> "" Then
                sDat = " vom " & Safe_LastEdit
            Else
                sDat = ""
            End If
            LabAnz.Text = ListSafe.Items.Count & sBez & "(" & SymbolAnz & sBez2 & ")" & sDat
        Else
            Dim sBez As String
            Select Case ListSafe.Items.Count
                Case 0, 1
                    sBez = " Login in "
                Case Else
                    sBez = " Logins in "
            End Select
            LabAnz.Text = ListSafe.Items.Count & sBez & CurrentCat
        End If
        If Err.Number > 0 Then
            LabAnz.Text = "Logins"
        End If
        On Error GoTo 0
    End Sub
    Private Sub Cat_Load()
        On Error Resume Next
        ' Cat_ListRefresh runs first, and CatAdd(1..CatAnz) is read afterwards; with no categories
        ' the list is left as it was.
        Cat_ListRefresh()
        If CatAnz > 0 Then
            ListCat.Visible = True
            ListCat.SmallImageList = Nothing
            ImageCat.Images.Clear()
            ImageCat.Images.Add(My.Resources.folder_cat)
            ImageCat.Images.Add(My.Resources.all_001)
            ListCat.SmallImageList = ImageCat
            ListCat.Items.Clear()
            Dim i As Integer
            Dim ListItem0 As ListViewItem
            Dim ListItem As ListViewItem
            ' Row 0 is the all-categories entry with Tag 0 and image 1, and category i gets Tag i
            ' and image 0. Other handlers rely on this order: ListSafe_LoginsAnz scans from row 1,
            ' and ListCat_BeforeLabelEdit refuses cIndex 1.
            ListItem0 = New ListViewItem({CatAlleText}, 1)
            ListItem0.Tag = 0
            ListCat.Items.AddRange(New ListViewItem() {ListItem0})
            For i = 1 To CatAnz
                ListItem = New ListViewItem({CatAdd(i)}, 0)
                ListItem.Tag = i
                ListCat.Items.AddRange(New ListViewItem() {ListItem})
            Next
            ListCat.Columns(0).Width = ListCat_ColWidth()
        End If
        If Err.Number > 0 Then
            ListCat.Items.Clear()
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Works like ListSafe_ColWidth over the category texts, but adds 32 pixels, so the narrowest
    ''' result is 42.
    ''' </summary>
    Private Function ListCat_ColWidth() As Integer
        On Error Resume Next
        Dim colmax, i As Integer
        colmax = 10
        For i = 0 To ListCat.Items.Count - 1
            Dim l As Graphics
            l = Me.CreateGraphics
            l.PageUnit = GraphicsUnit.Pixel
            Dim q As Integer
            q = l.MeasureString(ListCat.Items(i).Text, ListCat.Font).Width
            l.Dispose()
            If q > colmax Then
                colmax = q
            End If
        Next i
        ListCat_ColWidth = colmax + 32
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Selects the category row whose text equals cText. Cat_ItemSetNoListLoad is raised for the
    ''' duration so ListCat_ItemSelectionChanged does not start List_Load_Async, and callers load
    ''' the list themselves. When nothing matches during IsStart, row 0 is selected.
    ''' </summary>
    Private Sub Cat_ItemSet(ByVal cText As String)
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " - " & cText)
        On Error Resume Next
        Cat_ItemSetNoListLoad = True
        Dim itemselindex As Integer
        For i = 0 To ListCat.Items.Count - 1
            If cText = ListCat.Items(i).Text Then
                ListCat.Items(i).Selected = True
                ListCat.Items(i).Focused = True
                ListCat.Items(i).EnsureVisible()
                itemselindex = i + 1
                Exit For
            End If
        Next
        If itemselindex = 0 And IsStart = True Then
            ListCat.Items(0).Selected = True
            ListCat.Items(0).Focused = True
            ListCat.Items(0).EnsureVisible()
        End If
        Cat_ItemSetNoListLoad = False
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns True for the all-categories text and for any name in CatAdd(1..CatAnz), and False
    ''' otherwise; a name not in the list, such as "Bank" when it was never added, gives False.
    ''' </summary>
    Private Function Cat_Exists(ByVal xCat As String) As Boolean
        Cat_Exists = True ''' Wegen Menu
        If xCat <> CatAlleText Then
            Dim i, ii As Integer
            For i = 1 To CatAnz
                If CatAdd(i) = xCat Then
                    ii = 1
                    Exit For
                End If
            Next
            If ii = 0 Then
                Cat_Exists = False
            End If
        End If
    End Function
    ''' <summary>
    ''' The filter defaults to all categories and cIndex to 0, so a deselection, or a selection made
    ''' while FavAni_RUN is true, leaves the filter at all. cIndex is the 1-based row, so row 0
    ''' gives 1.
    ''' </summary>
    Private Sub ListCat_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListCat.ItemSelectionChanged
        eFilter = CatAlleText
        cIndex = 0
        If e.IsSelected And FavAni_RUN = False Then
            Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " - " & e.Item.Text)
            eFilter = e.Item.Text
            cIndex = e.ItemIndex + 1
            Form33CatNew = eFilter
            If IsStart = True Then
                Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " - " & cIndex & " - " & eFilter)
                If Cat_ItemSetNoListLoad = False Then
                    List_Load_Async() ''' Neuer Durchlauf ListSafe
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' cIndex above 1 excludes both the all-categories row and no selection; CatLabel keeps the old
    ''' name for ListCat_AfterLabelEdit.
    ''' </summary>
    Private Sub ListCat_BeforeLabelEdit(sender As Object, e As LabelEditEventArgs) Handles ListCat.BeforeLabelEdit
        If cIndex > 1 Then
            CatLabel = ListCat.Items(cIndex - 1).Text
            If CatLabel = CatAlleText Or CatLabel = "" Then
                e.CancelEdit = True
            End If
        Else
            CatLabel = ""
            e.CancelEdit = True
        End If
    End Sub
    ''' <summary>
    ''' e.Label is Nothing when the user cancels the edit, and Visual Basic compares Nothing equal
    ''' to "", so that case ends in CancelEdit. A new name that already exists in CatAdd is refused,
    ''' so renaming never merges two categories.
    ''' </summary>
    Private Sub ListCat_AfterLabelEdit(sender As Object, e As LabelEditEventArgs) Handles ListCat.AfterLabelEdit
        On Error Resume Next
        If CatLabel <> e.Label And e.Label <> "" And CatLabel <> CatAlleText Then
            Dim i, ii As Integer
            For i = 1 To CatAnz
                If e.Label = CatAdd(i) Then
                    ii = i
                    Exit For
                End If
            Next
            If ii = 0 Then
                For i = 1 To sAnz
                    If Safe(i).sCat = CatLabel Then
                        Safe(i).sCat = e.Label
                        ' The rename stamps sGDate in the 16-character form that List_Load cuts
                        ' for its date column.
                        Safe(i).sGDate = Format(Now, "dd.MM.yyyy HH:mm")
                        SafeEdit = True
                    End If
                Next
                ' Order matters: rebuild the categories, select the renamed one without starting
                ' the async load, load the list directly, then select its first row.
                Cat_Load()
                Cat_ItemSet(e.Label)
                List_Load()
                ListSafeItem_Select("")
                SafeEdit = True
            Else
                e.CancelEdit = True
            End If
        Else
            e.CancelEdit = True
        End If
        On Error GoTo 0
    End Sub
#Region "Panel Start Form Main"
    ''' <summary>
    ''' Start panel links: create a login, import, or close the form; the first two hide the panel
    ''' first.
    ''' </summary>
    Private Sub LabStart1_Click(sender As Object, e As EventArgs) Handles LabStart1.Click
        PanelStart.Visible = False
        Intern_New() '' Login erstellen
    End Sub
    Private Sub LabStart2_Click(sender As Object, e As EventArgs) Handles LabStart2.Click
        PanelStart.Visible = False
        Intern_Import_Dialog() '' Import
    End Sub
    Private Sub LabStart3_Click(sender As Object, e As EventArgs) Handles LabStart3.Click
        Me.Close()
    End Sub
#End Region
#Region "ToolBar"
    Private Sub Tool_New_Click(sender As Object, e As EventArgs) Handles Tool_New.Click
        Intern_New()
    End Sub
    ''' <summary>
    ''' Only the toolbar path sets ASet.f33_MarkItemEdit to 1 before editing; Enter and double click
    ''' call Intern_Edit without it.
    ''' </summary>
    Private Sub Tool_Edit_Click(sender As Object, e As EventArgs) Handles Tool_Edit.Click
        ASet.f33_MarkItemEdit = 1
        Intern_Edit()
    End Sub
    Private Sub Tool_Del_Click(sender As Object, e As EventArgs) Handles Tool_Del.Click
        Intern_Del()
    End Sub
    Private Sub Tool_Import_Click(sender As Object, e As EventArgs) Handles Tool_Import.Click
        Intern_Import_Dialog()
    End Sub
    ''' <summary>
    ''' The export buttons differ only in the argument, 0 for the default export and 1 for the
    ''' Chrome button.
    ''' </summary>
    Private Sub Tool_Export_Default_Click(sender As Object, e As EventArgs) Handles Tool_Export_Default.Click
        Intern_Export(0)
    End Sub
    Private Sub Tool_Export_Chrome_Click(sender As Object, e As EventArgs) Handles Tool_Export_Chrome.Click
        Intern_Export(1)
    End Sub
#End Region
End Class
