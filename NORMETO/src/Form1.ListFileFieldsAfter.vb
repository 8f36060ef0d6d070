' Adds a record's extra fields to the ListFile list view and tracks what the user picks in that
' list. ListFile_FeldNach appends one three-column row per qualifying field, in one of the groups
' "Zusatz-A", "Zusatz-B" or "Zusatz-C". The click and selection handlers store the chosen row's
' tag in the shared DataTag. ListFile_Select later looks that tag up again, so it only works once
' the rows have been added. The selection handler also sets SubColls, DataFeld, SubPassCol, the
' clipboard mode and menu and tooltip state for the rest of the form.
Imports NORMETO.Grund
Imports System.Security

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variablen"

#End Region

#Region "Listview"

    ''' <summary>
    ''' Appends the rows for the extra fields Feld1 to Feld18 of record DATA(ID) that are assigned
    ''' to position Pos. A field gets a row only if three things hold: its DataFeldSetN equals Pos,
    ''' its value is not empty and its DataFeldPosN is 1. Calling it with a Pos that no field uses
    ''' adds nothing. The rows are added in field order, so the caller controls where they land by
    ''' when it calls this.
    ''' </summary>
    Private Sub ListFile_FeldNach(Pos As Integer, ID As Integer)
        'Zusatz-Daten die separat angezeigt werden sollen
        On Error Resume Next
        Dim lvi As ListViewItem

        ' All 18 blocks have the same shape and differ only in the field number and group. For
        ' example, a Feld3 with DataFeldSet3 = Pos, DataFeldPos3 = 1 and a non-empty value gives a
        ' row in group "Zusatz-A" tagged "Feld3".
        If DataFeldSet1 = Pos And DATA(ID).Feld1 <> "" And DataFeldPos1 = 1 Then
            ' The three columns are the group caption, the configured label DataFeldBez1 and the
            ' field value; image index 0 is used. The group is looked up by its key in
            ' ListFile.Groups.
            lvi = New ListViewItem(New String() {"Zusatz-A:", DataFeldBez1, DATA(ID).Feld1}, 0, ListFile.Groups("Zusatz-A"))
            ' The tag "FeldN" is what DataTag receives when this row is clicked or selected, and
            ' what ListFile_Select matches against later.
            lvi.Tag = "Feld1"
            ' Without this, the item's own style would override the per-column ForeColor values
            ' set below.
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ' The row is added before the link check, but coloring still works afterwards
                ' because lvi refers to the item that is now in the list.
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                ' Link highlighting happens only when the f7_chkClient setting is on.
                If ASet.f7_chkClient = True Then
                    ' Or does not short-circuit, so both the web check and the e-mail check always
                    ' run. Either one returning True switches the value column to f7_Color7.
                    If Intern_WebCheck(DATA(ID).Feld1) = True Or Intern_eMailCheck(DATA(ID).Feld1) = True Then
                        ' Column 1 keeps the same f7_Color4 it already had; only column 2 actually
                        ' changes color.
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet2 = Pos And DATA(ID).Feld2 <> "" And DataFeldPos2 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-A:", DataFeldBez2, DATA(ID).Feld2}, 0, ListFile.Groups("Zusatz-A"))
            lvi.Tag = "Feld2"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld2) = True Or Intern_eMailCheck(DATA(ID).Feld2) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet3 = Pos And DATA(ID).Feld3 <> "" And DataFeldPos3 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-A:", DataFeldBez3, DATA(ID).Feld3}, 0, ListFile.Groups("Zusatz-A"))
            lvi.Tag = "Feld3"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld3) = True Or Intern_eMailCheck(DATA(ID).Feld3) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet4 = Pos And DATA(ID).Feld4 <> "" And DataFeldPos4 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-A:", DataFeldBez4, DATA(ID).Feld4}, 0, ListFile.Groups("Zusatz-A"))
            lvi.Tag = "Feld4"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld4) = True Or Intern_eMailCheck(DATA(ID).Feld4) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet5 = Pos And DATA(ID).Feld5 <> "" And DataFeldPos5 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-A:", DataFeldBez5, DATA(ID).Feld5}, 0, ListFile.Groups("Zusatz-A"))
            lvi.Tag = "Feld5"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld5) = True Or Intern_eMailCheck(DATA(ID).Feld5) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet6 = Pos And DATA(ID).Feld6 <> "" And DataFeldPos6 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-A:", DataFeldBez6, DATA(ID).Feld6}, 0, ListFile.Groups("Zusatz-A"))
            lvi.Tag = "Feld6"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld6) = True Or Intern_eMailCheck(DATA(ID).Feld6) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        ' Fields 7 to 12 go into group "Zusatz-B" with the caption "Zusatz-B:"; otherwise they are
        ' handled exactly like fields 1 to 6.
        If DataFeldSet7 = Pos And DATA(ID).Feld7 <> "" And DataFeldPos7 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-B:", DataFeldBez7, DATA(ID).Feld7}, 0, ListFile.Groups("Zusatz-B"))
            lvi.Tag = "Feld7"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld7) = True Or Intern_eMailCheck(DATA(ID).Feld7) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet8 = Pos And DATA(ID).Feld8 <> "" And DataFeldPos8 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-B:", DataFeldBez8, DATA(ID).Feld8}, 0, ListFile.Groups("Zusatz-B"))
            lvi.Tag = "Feld8"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld8) = True Or Intern_eMailCheck(DATA(ID).Feld8) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet9 = Pos And DATA(ID).Feld9 <> "" And DataFeldPos9 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-B:", DataFeldBez9, DATA(ID).Feld9}, 0, ListFile.Groups("Zusatz-B"))
            lvi.Tag = "Feld9"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld9) = True Or Intern_eMailCheck(DATA(ID).Feld9) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet10 = Pos And DATA(ID).Feld10 <> "" And DataFeldPos10 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-B:", DataFeldBez10, DATA(ID).Feld10}, 0, ListFile.Groups("Zusatz-B"))
            lvi.Tag = "Feld10"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld10) = True Or Intern_eMailCheck(DATA(ID).Feld10) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet11 = Pos And DATA(ID).Feld11 <> "" And DataFeldPos11 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-B:", DataFeldBez11, DATA(ID).Feld11}, 0, ListFile.Groups("Zusatz-B"))
            lvi.Tag = "Feld11"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld11) = True Or Intern_eMailCheck(DATA(ID).Feld11) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet12 = Pos And DATA(ID).Feld12 <> "" And DataFeldPos12 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-B:", DataFeldBez12, DATA(ID).Feld12}, 0, ListFile.Groups("Zusatz-B"))
            lvi.Tag = "Feld12"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld12) = True Or Intern_eMailCheck(DATA(ID).Feld12) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        ' Fields 13 to 18 go into group "Zusatz-C" with the caption "Zusatz-C:".
        If DataFeldSet13 = Pos And DATA(ID).Feld13 <> "" And DataFeldPos13 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-C:", DataFeldBez13, DATA(ID).Feld13}, 0, ListFile.Groups("Zusatz-C"))
            lvi.Tag = "Feld13"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld13) = True Or Intern_eMailCheck(DATA(ID).Feld13) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet14 = Pos And DATA(ID).Feld14 <> "" And DataFeldPos14 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-C:", DataFeldBez14, DATA(ID).Feld14}, 0, ListFile.Groups("Zusatz-C"))
            lvi.Tag = "Feld14"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld14) = True Or Intern_eMailCheck(DATA(ID).Feld14) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet15 = Pos And DATA(ID).Feld15 <> "" And DataFeldPos15 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-C:", DataFeldBez15, DATA(ID).Feld15}, 0, ListFile.Groups("Zusatz-C"))
            lvi.Tag = "Feld15"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld15) = True Or Intern_eMailCheck(DATA(ID).Feld15) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet16 = Pos And DATA(ID).Feld16 <> "" And DataFeldPos16 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-C:", DataFeldBez16, DATA(ID).Feld16}, 0, ListFile.Groups("Zusatz-C"))
            lvi.Tag = "Feld16"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld16) = True Or Intern_eMailCheck(DATA(ID).Feld16) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet17 = Pos And DATA(ID).Feld17 <> "" And DataFeldPos17 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-C:", DataFeldBez17, DATA(ID).Feld17}, 0, ListFile.Groups("Zusatz-C"))
            lvi.Tag = "Feld17"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld17) = True Or Intern_eMailCheck(DATA(ID).Feld17) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        If DataFeldSet18 = Pos And DATA(ID).Feld18 <> "" And DataFeldPos18 = 1 Then
            lvi = New ListViewItem(New String() {"Zusatz-C:", DataFeldBez18, DATA(ID).Feld18}, 0, ListFile.Groups("Zusatz-C"))
            lvi.Tag = "Feld18"
            lvi.UseItemStyleForSubItems = False
            With lvi
                .SubItems(0).ForeColor = ASet.f7_Color0 'Col0
                .SubItems(1).ForeColor = ASet.f7_Color4
                .SubItems(2).ForeColor = ASet.f7_Color5 'Col5
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld18) = True Or Intern_eMailCheck(DATA(ID).Feld18) = True Then
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End With
        End If
        ' Switches error handling back to normal before the method returns.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Restores the remembered row after the list has been filled: it selects the first item whose
    ''' tag, as a string, equals DataTag. If no item matches, or the list is empty, the selection is
    ''' left as it is.
    ''' </summary>
    Private Sub ListFile_Select()
        'Suchen, ob gemerkte Datensatz existiert
        On Error Resume Next
        ' NeuPos starts at 0 and acts as "not found". A match stores a 1-based position, which is
        ' why the indexing below subtracts 1.
        Dim i, NeuPos As Integer
        ' The loop stops at the first match, so if two rows carry the same tag, the earlier one
        ' wins.
        For i = 1 To ListFile.Items.Count
            If DataTag = CStr(ListFile.Items(i - 1).Tag) Then
                NeuPos = i
                Exit For
            End If
        Next
        If NeuPos > 0 Then
            ' Selecting the item raises ItemSelectionChanged, which sets DataTag, DataFeld and the
            ' menu and tooltip state for this row.
            ListFile.Items(NeuPos - 1).Selected = True
            ListFile.Items(NeuPos - 1).Focused = True
            ' Scrolls the list so the restored row is visible even if it lies below the visible
            ' area.
            ListFile.EnsureVisible(NeuPos - 1)
            ' Gives keyboard focus to the list, so the focused item behaves as the current row.
            ListFile.Select()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Records which row and which column the user clicked. DataTag gets the row's tag and SubColls
    ''' the 1-based column number. A click that hits no item leaves DataTag empty and SubColls at 0.
    ''' </summary>
    Private Sub ListFile_MouseClick(sender As Object, e As MouseEventArgs) Handles ListFile.MouseClick
        'Angeklickte Spalte ermitteln
        DataTag = ""
        SubColls = 0
        Dim info As ListViewHitTestInfo = ListFile.HitTest(e.Location)
        If info.Item IsNot Nothing Then
            Dim Col, col1 As Integer
            ' The default 1 stands for the first column. SubItems(0).Bounds covers the whole row,
            ' so testing it would match every click; the loop therefore starts at 1 and only
            ' decides between the later columns.
            col1 = 1
            DataTag = info.Item.Tag
            With info.Item
                For Col = 1 To .SubItems.Count - 1
                    ' For example, a click inside SubItems(2), the value column of an extra-field
                    ' row, gives Col = 2 and col1 = 3.
                    If (.SubItems(Col).Bounds.Contains(e.X, e.Y)) Then
                        col1 = Col + 1
                        Exit For
                    End If
                Next
            End With
            ' SubColls is 1-based here, while SubItems indexes are 0-based.
            SubColls = col1
        End If
    End Sub

    ''' <summary>
    ''' Runs for every selection change, both when a row becomes selected and when it is deselected.
    ''' On selection it sets the shared row state, the password for password rows, the visibility of
    ''' the copy-format menu, the clipboard mode and the tooltip. On deselection it clears that
    ''' state again.
    ''' </summary>
    Private Sub ListFile_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListFile.ItemSelectionChanged
        Dim C, U As String, i, Pos, I1 As Integer

        'Zeile markiert
        If e.IsSelected = True Then
            DataTag = e.Item.Tag
            ' DataFeld is the 1-based position of the row in the list; it is 0 when nothing is
            ' selected.
            DataFeld = e.Item.Index + 1
            'Passwortspalte suchen!
            If SubPassCol IsNot Nothing Then SubPassCol = Nothing

            ' Password rows are recognized by two signs together: "#_#L" in the row tag and the
            ' tag "SPass" on column 1. Checking the column tag for Nothing first keeps CType from
            ' ever seeing a missing tag.
            If DataTag.Contains("#_#L") And e.Item.SubItems(1).Tag IsNot Nothing Then
                If CType(e.Item.SubItems(1).Tag, String) = "SPass" Then
                    ' Removing the marker leaves the key that is compared with Safe(I1).KEY. For
                    ' example, a row tag "X#_#L" gives the key "X".
                    U = Replace(DataTag, "#_#L", "")
                    ' Safe is searched from 1 to sAnz. Pos stays 0 when no KEY matches, and Exit
                    ' For leaves I1 equal to Pos on a match.
                    For I1 = 1 To sAnz
                        If U = Safe(I1).KEY Then
                            Pos = I1
                            Exit For
                        End If
                    Next
                    ' Only a matching entry provides a password. Otherwise SubPassCol stays
                    ' Nothing, so no password from another row remains available.
                    If Pos > 0 Then
                        SubPassCol = Safe(I1).sPass
                    Else
                        'Password aus Schlüsselbund löschen!
                        If SubPassCol IsNot Nothing Then SubPassCol = Nothing
                    End If
                End If
            End If

            ' The copy-format menu entry is shown only for the rows tagged "IBAN" or "BIC".
            If DataTag = "IBAN" Or DataTag = "BIC" Then
                BMenu_CopyFormat.Visible = True
            Else
                BMenu_CopyFormat.Visible = False
            End If

            ' The clipboard mode is 3 while a row is selected and 0 after deselection. The tooltip
            ' of the copy button changes to match.
            WhatCopyToClipBoard = 3
            BMenu_Copy.ToolTipText = "Markierte Zeile in die Zwischenablage kopieren ..."

            ' The read-only tooltip takes priority; the drag-and-drop hint for the "Ordner" row
            ' appears only when the database can be written.
            If Schreibschutz = True Then
                ToolTippN.SetToolTip(ListFile, "Die Datenbank ist schreibgeschützt!")
            Else
                If DataTag = "Ordner" Then
                    ToolTippN.SetToolTip(ListFile, "Ziehen Sie Dateien und Ordner auf diese Liste," & vbCrLf & "um Sie in den Ordner des Kontakts zu kopieren.")
                Else
                    ToolTippN.SetToolTip(ListFile, Nothing)
                End If
            End If
            ' Called with False on every selection, after the menu and tooltip state above has
            ' been set.
            Menu_FileOGT(False)
        Else
            ' Clearing DataTag here means a following ListFile_Select finds nothing to restore
            ' unless a row is selected again first.
            DataTag = ""
            DataFeld = 0
            WhatCopyToClipBoard = 0
            ' The phone menu entry is disabled only here, on deselection; this handler does not
            ' enable it again when a row is selected.
            BMenu_Tel.Enabled = False
            BMenu_CopyFormat.Visible = False
            ToolTippN.SetToolTip(ListFile, Nothing)
        End If
    End Sub

#End Region

End Class
