' Lets the user link the current record to other records and sets up the form's tab pages.
' ListData lists the records that can still be linked, and ListLnk lists the links already made.
' The selection handlers keep one-based positions in EIndex and AIndex (0 means nothing selected).
' The add and delete routines read these positions and reselect a neighbouring row after removing
' one. Adding a link rebuilds ListLnk through the one-based TempLnk array and takes the chosen
' record out of ListData. TabsLoadRegister rebuilds the tab order from RKarte and keeps
' TabEditRegister True meanwhile, so TabControl_Set does nothing during the rebuild.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form


    ' --------------------------------------------------------------------------
    ' R E G I S T E R

    Private Sub ListLnk_Add()
        Dim Nr As Integer
        Dim Nr2 As Integer
        ' The new link's name comes from But_LnkAdd.Tag. ListData_ItemSelectionChanged resets that
        ' Tag to an empty string whenever the ListData selection changes.
        Dim NewLnk As String = CType(But_LnkAdd.Tag, String)
        ' Each new link gets six '>' characters in its first column, while existing rows keep
        ' whatever their first column already holds.
        Dim NewFix As String = ">" & ">" & ">" & ">" & ">" & ">"

        ' Removing the selected ListData row can raise ListData_ItemSelectionChanged, which sets
        ' EIndex to 0, so the position is saved here and restored after the removal.
        Dim IndexSaveD As Integer
        IndexSaveD = EIndex

        Cursor = Cursors.WaitCursor

        ' TempLnk is used from index 1 upward and slot 0 stays empty. For example, with 3 existing
        ' links TempAnz is 4: slots 1 to 3 are copied from items 0 to 2, and the new link goes
        ' into slot 4.
        If ListLnk.Items.Count = 0 Then
            TempAnz = 1
            ReDim TempLnk(TempAnz)
            TempLnk(TempAnz).Name = NewLnk
            TempLnk(TempAnz).Whois = NewFix
        Else
            TempAnz = ListLnk.Items.Count + 1
            ReDim TempLnk(TempAnz)
            For Nr = 1 To TempAnz - 1
                TempLnk(Nr).Whois = ListLnk.Items.Item(Nr - 1).SubItems.Item(0).Text
                TempLnk(Nr).Name = ListLnk.Items.Item(Nr - 1).SubItems.Item(1).Text
            Next Nr
            TempLnk(TempAnz).Name = NewLnk
            TempLnk(TempAnz).Whois = NewFix
        End If

        ' The whole list is refilled from TempLnk rather than having one item inserted, and each
        ' item's Tag becomes its one-based position.
        ListLnk.Items.Clear()

        ListLnk.BeginUpdate()
        For Nr = 1 To TempAnz
            Dim DIR As ListViewItem = New ListViewItem(New String() {TempLnk(Nr).Whois, TempLnk(Nr).Name}, 0)
            DIR.Tag = Nr
            Dim LView() As ListViewItem = {DIR}
            ListLnk.Items.AddRange(LView)
        Next
        ' A width of -1 sizes the second column to its longest entry.
        If ListLnk.Items.Count > 0 Then ListLnk.Columns(0).Width = 100
        If ListLnk.Items.Count > 0 Then ListLnk.Columns(1).Width = -1
        ListLnk.EndUpdate()
        Nr2 = 0
        ' The record just linked is removed from ListData so it cannot be linked twice.
        If EIndex > 0 Then
            ListData.Items.Item(EIndex - 1).Remove()

            EIndex = IndexSaveD
            ' Selection moves to the row above the removed one, for example from 3 to 2. Row 1
            ' stays at 1, which then selects the row that moved up into first place. The Count
            ' check skips selection when ListData is now empty.
            If EIndex - 1 > 0 Then
                EIndex -= 1
            Else
                EIndex = 1
            End If

            If ListData.Items.Count > 0 Then
                ListData.Items.Item(EIndex - 1).Selected = True
                ListData.Items.Item(EIndex - 1).Focused = True
                ListData.EnsureVisible(EIndex - 1)
            End If
        End If

        ' The loop does not exit early, so with duplicate names the last match is selected, and
        ' that is the row just appended at the end.
        If ListLnk.Items.Count > 0 Then
            For Nr = 0 To ListLnk.Items.Count - 1
                If NewLnk = ListLnk.Items.Item(Nr).SubItems.Item(1).Text Then
                    Nr2 = Nr + 1
                End If
            Next Nr
            If ListLnk.Items.Count > 0 Then
                If Nr2 > 0 Then
                    ListLnk.Items.Item(Nr2 - 1).Selected = True
                    ListLnk.Items.Item(Nr2 - 1).Focused = True
                    ListLnk.EnsureVisible(Nr2 - 1)
                End If
            End If
        End If

        ListData.Select()

        ' The temporary array is released because the list items now hold the data.
        TempLnk = Nothing
        ' LNK01 reports how many records are still available in ListData, using the singular for
        ' exactly one.
        Select Case ListData.Items.Count
            Case 0
                LNK01.Text = "Keine Datensätze ermittelt ..."
            Case 1
                LNK01.Text = ListData.Items.Count & " " & "Datensatz"
            Case Else
                LNK01.Text = ListData.Items.Count & " " & "Datensätze"
        End Select

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes the link at AIndex and then selects the row above it. If no links remain, AIndex
    ''' becomes 0 and the delete button is disabled. LNK01 is refreshed from the ListData count,
    ''' which this routine does not change.
    ''' </summary>
    Private Sub ListLnk_Del()
        Dim IndexSaveB As Integer

        If AIndex > 0 Then
            ' AIndex is saved because removing the selected item can raise
            ' ListLnk_ItemSelectionChanged, which resets AIndex to 0.
            IndexSaveB = AIndex
            ListLnk.Items.Item(AIndex - 1).Remove()
            AIndex = IndexSaveB
            If AIndex - 1 > 0 Then
                AIndex -= 1
            Else
                AIndex = 1
            End If

            If ListLnk.Items.Count > 0 Then
                ListLnk.Items.Item(AIndex - 1).Selected = True
                ListLnk.Items.Item(AIndex - 1).Focused = True
                ListLnk.EnsureVisible(AIndex - 1)
                ListLnk.Select()
            Else
                AIndex = 0
                But_LnkDel.Enabled = False

            End If

            Select Case ListData.Items.Count
                Case 0
                    LNK01.Text = "Keine Datensätze ermittelt ..."
                Case 1
                    LNK01.Text = ListData.Items.Count & " " & "Datensatz"
                Case Else
                    LNK01.Text = ListData.Items.Count & " " & "Datensätze"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' AIndex and the Tags of the up and down buttons all hold the same one-based position. Up is
    ''' enabled for every row except the first, and down for every row except the last. For example,
    ''' with 5 links, selecting the fifth gives AIndex 5, which is greater than 4, so down is
    ''' disabled. Deselection clears the Tags to 0 and disables all four buttons.
    ''' </summary>
    Private Sub ListLnk_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListLnk.ItemSelectionChanged
        AIndex = 0
        If e.IsSelected = True Then
            AIndex = e.Item.Index + 1
            But_LnkDel.Enabled = True
            But_LnkRen.Enabled = True
            ComboBox8.Text = e.Item.Text
            But_Oben.Tag = e.Item.Index + 1
            But_Unten.Tag = e.Item.Index + 1

            If AIndex > 1 Then
                But_Oben.Enabled = True
            Else
                But_Oben.Enabled = False
            End If
            If AIndex > ListLnk.Items.Count - 1 Then
                But_Unten.Enabled = False
            Else
                But_Unten.Enabled = True
            End If
        Else
            But_Oben.Tag = 0
            But_Unten.Tag = 0
            But_LnkDel.Enabled = False
            But_LnkRen.Enabled = False
            But_Oben.Enabled = False
            But_Unten.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter (character 13) with a link selected runs the delete button's click handler.
    ''' </summary>
    Private Sub ListLnk_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListLnk.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If AIndex > 0 Then
                But_LnkDel_Click(But_LnkDel, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The old text is kept so AfterLabelEdit can tell whether the name really changed, and
    ''' renaming is blocked while an edit is open.
    ''' </summary>
    Private Sub ListLnk_BeforeLabelEdit(sender As Object, e As LabelEditEventArgs) Handles ListLnk.BeforeLabelEdit
        LinkRen = ListLnk.Items.Item(e.Item).Text
        But_LnkRen.Enabled = False
    End Sub

    ''' <summary>
    ''' e.Label is Nothing when the edit is cancelled, and an unchanged name is also cancelled. Only
    ''' a real change sets LinkEdit, calls But_OK_AN, resizes the columns and copies the new name
    ''' into ComboBox8. LinkRen is cleared and the rename button re-enabled in both cases.
    ''' </summary>
    Private Sub ListLnk_AfterLabelEdit(sender As Object, e As LabelEditEventArgs) Handles ListLnk.AfterLabelEdit
        If e.Label IsNot Nothing AndAlso LinkRen <> e.Label Then
            LinkEdit = True
            But_OK_AN()
            ListLnk.Refresh()
            ListLnk.Columns(0).Width = 100
            ListLnk.Columns(1).Width = -1
            ComboBox8.Text = e.Label
        Else
            e.CancelEdit = True
        End If
        LinkRen = ""
        But_LnkRen.Enabled = True
    End Sub

    ''' <summary>
    ''' A double-click acts like the add button, passing ListData as sender.
    ''' </summary>
    Private Sub ListData_DoubleClick(sender As Object, e As EventArgs) Handles ListData.DoubleClick
        But_LnkAdd_Click(ListData, e)
    End Sub

    ''' <summary>
    ''' The Tag is cleared before But_LnkAdd_OK is called, and that call happens only when a row
    ''' becomes selected. EIndex is one-based.
    ''' </summary>
    Private Sub ListData_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListData.ItemSelectionChanged
        But_LnkAdd.Tag = ""
        EIndex = 0
        If e.IsSelected = True Then
            EIndex = e.Item.Index + 1
            But_LnkAdd_OK()
        Else
            But_LnkAdd.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter on a selected record adds it as a link, just as the add button does.
    ''' </summary>
    Private Sub ListData_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListData.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If EIndex > 0 Then
                But_LnkAdd_Click(But_LnkAdd, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends to ListData each record from 1 to DataSumme, skipping those whose GRA starts with
    ''' "Papierkorb\" and those whose BEZ already appears in ListLnk's second column. Each item's
    ''' Tag holds its DATA index, and ART picks its image.
    ''' </summary>
    Private Sub ListData_Load()
        Dim DSNr As Integer
        Dim DSAnz As Integer
        Dim MKnz As Integer

        Cursor = Cursors.WaitCursor

        LinkEdit = False
        ListData.BeginUpdate()

        DSAnz = DataSumme
        For DSNr = 1 To DSAnz
            ' IndexVergl only marks whether the record is skipped: any value other than 0 leaves
            ' it out.
            Dim IndexVergl As Integer = 0
            If DATA(DSNr).GRA.StartsWith("Papierkorb\") = False Then
                For MKnz = 0 To ListLnk.Items.Count - 1
                    If DATA(DSNr).BEZ = ListLnk.Items.Item(MKnz).SubItems.Item(1).Text Then
                        IndexVergl = MKnz + 1
                        Exit For
                    End If
                Next MKnz
                ' When editing, the record itself is never offered as a link to itself; matching is by
                ' BEZ, so every record sharing that name is also left out.
                If Form2View And DATA(DSNr).BEZ = DATA(DataIndex).BEZ Then IndexVergl = 1

                If IndexVergl = 0 Then
                    Dim DIR As ListViewItem = New ListViewItem(New String() {DATA(DSNr).BEZ}, CInt(DATA(DSNr).ART))
                    DIR.Tag = DSNr
                    Dim LView() As ListViewItem = {DIR}
                    ListData.Items.AddRange(LView)
                End If
            End If
        Next DSNr
        If ListData.Items.Count > 0 Then ListData.Columns(0).Width = -1
        ListData.EndUpdate()
        ' No row is selected right after loading, so the three link buttons start disabled.
        But_LnkAdd.Enabled = False
        But_LnkDel.Enabled = False
        But_LnkRen.Enabled = False

        Select Case ListData.Items.Count
            Case 0
                LNK01.Text = "Keine Datensätze ermittelt ..."
            Case 1
                LNK01.Text = ListData.Items.Count & " " & "Datensatz"
            Case Else
                LNK01.Text = ListData.Items.Count & " " & "Datensätze"
        End Select

        Cursor = Cursors.Default
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        TabControl_Set()
    End Sub

    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        TabRegIcon_ColorNoImage()
    End Sub

    ''' <summary>
    ''' Does nothing while TabEditRegister is True or when no tab is selected. Under On Error Resume
    ''' Next, any step that fails is skipped and the rest still runs.
    ''' </summary>
    Private Sub TabControl_Set()
        Dim Zeilenanzahl As Integer

        On Error Resume Next

        If TabEditRegister = True Then
        Else
            If TabControl1.SelectedTab Is Nothing Then
            Else
                LabelInfo.Text = "Die Schaltfläche " & ANF & "OK" & ANF & " wird erst aktiviert, nachdem ein Datensatzname und das Datenfeld " & ANF & "Name" & ANF & " in der Registerkarte " & ANF & "Anschrift" & ANF & " ausgefüllt wurde."
                PanelReg.Text = TabControl1.TabPages.Item(TabControl1.SelectedIndex).Text

                ' The Post, Privat, ZA, ZB, ZC and Bank pages end 6 pixels above Panel_Info. The
                ' Other, Lnk and Office pages reach 6 pixels past Panel_Info's bottom edge, unless
                ' the form is taller than 630 plus the panel height. The photo pages also reach
                ' past it, and they load the folder only when ListPro is empty and isStartFull is
                ' True.
                Select Case TabControl1.TabPages.Item(TabControl1.SelectedIndex).Name.ToString
                    Case "TabPost", "TabPrivat", "TabZA", "TabZB", "TabZC", "TabBank"
                        TabControl1.Height = Panel_Info.Top - TabControl1.Top - 6
                    Case "TabOther", "TabLnk", "TabOffice"
                        TabControl1.Height = Panel_Info.Top + Panel_Info.Height - TabControl1.Top + 6
                        If Me.Height > 630 + Panel_Info.Height Then
                            TabControl1.Height = Panel_Info.Top - TabControl1.Top - 6
                        End If
                    Case "Foto", "TabFoto", "FotoName"
                        TabControl1.Height = Panel_Info.Top + Panel_Info.Height - TabControl1.Top + 6
                        If ListPro.Items.Count = 0 And isStartFull = True Then
                            ListFoto_Folder()
                        End If
                End Select

                ListFeld_RefreshImage()
                TabRegIcon_Color()

                But_Uhr1.Visible = False
                But_Uhr2.Visible = False
                If isStart = True Then
                    RtfBox.SelectionLength = 0
                    ButC.Enabled = False
                    ButC.BackColor = SystemColors.Control
                    ButC.ForeColor = SystemColors.ControlText
                End If

                ' Only the first selected ListFeld item is deselected. If an animation is running,
                ' AniBreakESC is set first.
                If TabListFeldNoMark = False And isStart = True Then
                    If ListFeld.Items.Count > 0 Then
                        If AniBreakRun = True Then AniBreakESC = True

                        For Zeilenanzahl = 0 To ListFeld.Items.Count - 1
                            If ListFeld.Items.Item(Zeilenanzahl).Selected = True Then
                                ListFeld.Items.Item(Zeilenanzahl).Selected = False
                                Exit For
                            End If
                        Next

                        ListFeld_RefreshImage()
                    End If
                End If
            End If
        End If

        On Error GoTo 0 ' setzt den Ablauf wieder normal
    End Sub

    ''' <summary>
    ''' Loads the user field captions, then removes all ten pages and adds them back in RKarte order
    ''' from 1 to iREG. TabEditRegister stays True throughout, so TabControl_Set ignores tab changes
    ''' during the rebuild.
    ''' </summary>
    Private Sub TabsLoadRegister()
        Dim Nr As Integer

        On Error Resume Next

        TabEditRegister = True
        TabControl1.Height = Panel_Info.Top - TabControl1.Top - 5

        LabelUser1.Text = DataFeldBez1
        LabelUser2.Text = DataFeldBez2
        LabelUser3.Text = DataFeldBez3
        LabelUser4.Text = DataFeldBez4
        LabelUser5.Text = DataFeldBez5
        LabelUser6.Text = DataFeldBez6
        LabelUser7.Text = DataFeldBez7
        LabelUser8.Text = DataFeldBez8
        LabelUser9.Text = DataFeldBez9
        LabelUser10.Text = DataFeldBez10
        LabelUser11.Text = DataFeldBez11
        LabelUser12.Text = DataFeldBez12
        LabelUser13.Text = DataFeldBez13
        LabelUser14.Text = DataFeldBez14
        LabelUser15.Text = DataFeldBez15
        LabelUser16.Text = DataFeldBez16
        LabelUser17.Text = DataFeldBez17
        LabelUser18.Text = DataFeldBez18

        CInd = 0

        ' Every page is removed first so the additions below decide both which pages appear and in
        ' what order.
        TabControl1.TabPages.Remove(TabPost)
        TabControl1.TabPages.Remove(TabLnk)
        TabControl1.TabPages.Remove(TabPrivat)
        TabControl1.TabPages.Remove(TabOffice)
        TabControl1.TabPages.Remove(TabBank)
        TabControl1.TabPages.Remove(TabOther)
        TabControl1.TabPages.Remove(TabZA)
        TabControl1.TabPages.Remove(TabZB)
        TabControl1.TabPages.Remove(TabZC)
        TabControl1.TabPages.Remove(TabFoto)

        ' Register OrderNr Order
        For Nr = 1 To iREG
            ' Anschrift and Foto are always added, while the other pages are added only when
            ' iCheck is True. The RegON flags are only ever set to True here, never back to False.
            ' The "(ausgeblendet)" names are handled like the plain Zusatz names.
            Select Case RKarte(Nr).iName
                Case "Anschrift"
                    TabControl1.Controls.AddRange(New Control() {TabPost})

                Case "Links"
                    If RKarte(Nr).iCheck = True Then
                        TabControl1.Controls.AddRange(New Control() {TabLnk})
                        RegON_Tablnk = True
                    End If

                Case "Privat"
                    If RKarte(Nr).iCheck = True Then
                        TabControl1.Controls.AddRange(New Control() {TabPrivat})
                        RegON_TabPrivat = True
                    End If

                Case "Geschäftlich"
                    If RKarte(Nr).iCheck = True Then
                        TabControl1.Controls.AddRange(New Control() {TabOffice})
                        RegON_TabOffice = True
                    End If

                Case "Bank"
                    If RKarte(Nr).iCheck = True Then
                        TabControl1.Controls.AddRange(New Control() {TabBank})
                        RegON_TabBank = True
                    End If

                Case "Sonstiges"
                    If RKarte(Nr).iCheck = True Then
                        TabControl1.Controls.AddRange(New Control() {TabOther})
                        RegON_TabOther = True
                    End If

                Case "Zusatz-A", "Zusatz-A (ausgeblendet)"
                    If RKarte(Nr).iCheck = True Then
                        TabControl1.Controls.AddRange(New Control() {TabZA})
                        RegON_TabZA = True
                        ' A Zusatz page is renamed only when its custom name is not empty;
                        ' otherwise it keeps its designer caption.
                        If DataRegNameA <> "" Then
                            TabControl1.TabPages("TabZA").Text = DataRegNameA
                        End If
                    End If

                Case "Zusatz-B", "Zusatz-B (ausgeblendet)"
                    If RKarte(Nr).iCheck = True Then
                        TabControl1.Controls.AddRange(New Control() {TabZB})
                        RegON_TabZB = True
                        If DataRegNameB <> "" Then
                            TabControl1.TabPages("TabZB").Text = DataRegNameB
                        End If
                    End If

                Case "Zusatz-C", "Zusatz-C (ausgeblendet)"
                    If RKarte(Nr).iCheck = True Then
                        TabControl1.Controls.AddRange(New Control() {TabZC})
                        RegON_TabZC = True
                        If DataRegNameC <> "" Then
                            TabControl1.TabPages("TabZC").Text = DataRegNameC
                        End If
                    End If

                Case "Foto"
                    TabControl1.Controls.AddRange(New Control() {TabFoto})
            End Select
        Next

        TabEditRegister = False
        On Error GoTo 0 ' setzt den Ablauf wieder normal
    End Sub


End Class
