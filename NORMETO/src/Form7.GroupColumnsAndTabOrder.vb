' Backs three settings pages of the form. The first is grouping columns: six field combos each
' pick a column number and set their paired type combo. The second is tab order: ListView2 is
' filled from RKarte, reordered with the up/down buttons, and written back to RKarte. The third
' holds three extra-field registers, ZAA, ZBB and ZCC, loaded from shared settings and saved only
' when they differ from the MAA, MBB and MCC baselines. Every edit ends in But_OK_Enabled.
' NoSelectGRP blocks nested selection events, and ButOK_Reihe records whether the order list was
' touched.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    '############################################################################
    '##### Reihenfolge #############################################################

    '############################################################################
    '##### Zusatz #############################################################

    '############################################################################
    '##### Reihenfolge #############################################################
    Private Sub CoFeld1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoFeld1.SelectedIndexChanged
        ' NoSelectGRP works as a reentrancy guard. It is raised before CoArt1 is changed, so the
        ' CoArt1_SelectedIndexChanged that setting CoArt1.Text can trigger skips its body and
        ' leaves GrpFeldArt1 alone. It is lowered at the end.
        If NoSelectGRP = False Then
            NoSelectGRP = True
            ' GrpFeld1 is 1-based: list index 0 gives 1, and no selection (-1) gives 0.
            GrpFeld1 = CoFeld1.SelectedIndex + 1
            ' Column numbers 1 to 11 lock the type combo. From 12 upward the user may choose the
            ' type. Example: index 11 gives 12, which enables CoArt1.
            If GrpFeld1 < 12 Then
                CoArt1.Enabled = False
            Else
                CoArt1.Enabled = True
            End If
            ' Column 6 is the only one shown as "Zahl"; every other column shows "Text". Example:
            ' index 5 gives GrpFeld1 = 6, so CoArt1 is disabled and reads "Zahl".
            If GrpFeld1 = 6 Then
                CoArt1.Text = "Zahl"
            Else
                CoArt1.Text = "Text"
            End If
            ' The OK button state is re-evaluated while the guard is still raised, so the CoArt or
            ' checkbox handlers cannot call it again from inside this one.
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoFeld2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoFeld2.SelectedIndexChanged
        ' Same logic as CoFeld1, applied to GrpFeld2 and CoArt2.
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeld2 = CoFeld2.SelectedIndex + 1
            If GrpFeld2 < 12 Then
                CoArt2.Enabled = False
            Else
                CoArt2.Enabled = True
            End If
            If GrpFeld2 = 6 Then
                CoArt2.Text = "Zahl"
            Else
                CoArt2.Text = "Text"
            End If
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoFeld3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoFeld3.SelectedIndexChanged
        ' Same logic as CoFeld1, applied to GrpFeld3 and CoArt3.
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeld3 = CoFeld3.SelectedIndex + 1
            If GrpFeld3 < 12 Then
                CoArt3.Enabled = False
            Else
                CoArt3.Enabled = True
            End If
            If GrpFeld3 = 6 Then
                CoArt3.Text = "Zahl"
            Else
                CoArt3.Text = "Text"
            End If
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoFeld4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoFeld4.SelectedIndexChanged
        ' Same logic as CoFeld1, applied to GrpFeld4 and CoArt4.
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeld4 = CoFeld4.SelectedIndex + 1
            If GrpFeld4 < 12 Then
                CoArt4.Enabled = False
            Else
                CoArt4.Enabled = True
            End If
            If GrpFeld4 = 6 Then
                CoArt4.Text = "Zahl"
            Else
                CoArt4.Text = "Text"
            End If
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoFeld5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoFeld5.SelectedIndexChanged
        ' Same logic as CoFeld1, applied to GrpFeld5 and CoArt5.
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeld5 = CoFeld5.SelectedIndex + 1
            If GrpFeld5 < 12 Then
                CoArt5.Enabled = False
            Else
                CoArt5.Enabled = True
            End If
            If GrpFeld5 = 6 Then
                CoArt5.Text = "Zahl"
            Else
                CoArt5.Text = "Text"
            End If
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoFeld6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoFeld6.SelectedIndexChanged
        ' Same logic as CoFeld1, applied to GrpFeld6 and CoArt6.
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeld6 = CoFeld6.SelectedIndex + 1
            If GrpFeld6 < 12 Then
                CoArt6.Enabled = False
            Else
                CoArt6.Enabled = True
            End If
            If GrpFeld6 = 6 Then
                CoArt6.Text = "Zahl"
            Else
                CoArt6.Text = "Text"
            End If
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoArt1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoArt1.SelectedIndexChanged
        ' This runs only for a user choice. When a CoFeld handler rewrites CoArt1.Text, the guard
        ' is up and this body is skipped.
        If NoSelectGRP = False Then
            NoSelectGRP = True
            ' GrpFeldArt1 is the 1-based index of the chosen type; no selection gives 0.
            GrpFeldArt1 = CoArt1.SelectedIndex + 1
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoArt2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoArt2.SelectedIndexChanged
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeldArt2 = CoArt2.SelectedIndex + 1
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoArt3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoArt3.SelectedIndexChanged
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeldArt3 = CoArt3.SelectedIndex + 1
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoArt4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoArt4.SelectedIndexChanged
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeldArt4 = CoArt4.SelectedIndex + 1
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoArt5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoArt5.SelectedIndexChanged
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeldArt5 = CoArt5.SelectedIndex + 1
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CoArt6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CoArt6.SelectedIndexChanged
        If NoSelectGRP = False Then
            NoSelectGRP = True
            GrpFeldArt6 = CoArt6.SelectedIndex + 1
            But_OK_Enabled()
            NoSelectGRP = False
        End If
    End Sub

    Private Sub CheckCol8_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCol8.CheckedChanged
        ' The checkboxes only refresh the OK button. They do this only while no guarded combo
        ' update is in progress.
        If NoSelectGRP = False Then
            But_OK_Enabled()
        End If
    End Sub

    Private Sub CheckCol9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCol9.CheckedChanged
        If NoSelectGRP = False Then
            But_OK_Enabled()
        End If
    End Sub

    Private Sub CheckCol11_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCol11.CheckedChanged
        If NoSelectGRP = False Then
            But_OK_Enabled()
        End If
    End Sub

    Private Sub CheckCol12_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCol12.CheckedChanged
        If NoSelectGRP = False Then
            But_OK_Enabled()
        End If
    End Sub

    Private Sub CheckSetDetail_CheckedChanged(sender As Object, e As EventArgs) Handles CheckSetDetail.CheckedChanged
        If NoSelectGRP = False Then
            But_OK_Enabled()
        End If
    End Sub

    Private Sub CheckFavView_CheckedChanged(sender As Object, e As EventArgs) Handles CheckFavView.CheckedChanged
        If NoSelectGRP = False Then
            But_OK_Enabled()
        End If
    End Sub
    Private Sub CheckHeader_CheckedChanged(sender As Object, e As EventArgs) Handles CheckHeader.CheckedChanged
        If NoSelectGRP = False Then
            But_OK_Enabled()
        End If
    End Sub

    Private Sub CoFeld1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoFeld1.KeyPress
        ' Marking every typed character as handled discards it, so the combo cannot be changed by
        ' typing text into it.
        e.Handled = True
    End Sub

    Private Sub CoFeld2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoFeld2.KeyPress
        e.Handled = True
    End Sub

    Private Sub CoFeld3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoFeld3.KeyPress
        e.Handled = True
    End Sub

    Private Sub CoFeld4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoFeld4.KeyPress
        e.Handled = True
    End Sub

    Private Sub CoFeld5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoFeld5.KeyPress
        e.Handled = True
    End Sub

    Private Sub CoFeld6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoFeld6.KeyPress
        e.Handled = True
    End Sub

    Private Sub CoArt1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoArt1.KeyPress
        ' The type combos discard typed characters in the same way as the field combos.
        e.Handled = True
    End Sub

    Private Sub CoArt2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoArt2.KeyPress
        e.Handled = True
    End Sub

    Private Sub CoArt3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoArt3.KeyPress
        e.Handled = True
    End Sub

    Private Sub CoArt4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoArt4.KeyPress
        e.Handled = True
    End Sub

    Private Sub CoArt5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoArt5.KeyPress
        e.Handled = True
    End Sub

    Private Sub CoArt6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CoArt6.KeyPress
        e.Handled = True
    End Sub

    Private Sub Read_Reihenfolge()
        ' Errors are resumed silently, so a missing RKarte entry skips that step instead of
        ' aborting the fill.
        On Error Resume Next
        ' BeginUpdate and EndUpdate suspend redrawing while all rows are rebuilt.
        ListView2.BeginUpdate()
        ListView2.Items.Clear()

        Dim itmX As ListViewItem

        ' RKarte entries 2 to iREG-1 become rows, so RKarte(K) lands at list index K-2. Example:
        ' RKarte(2) is row 0. Entry 1 is never listed.
        For K As Integer = 2 To iREG - 1
            itmX = New ListViewItem( _
        New String() {RKarte(K).iName}, _
        RKarte(K).Image)

            ' The image index is also kept in Tag, because Save_Reihenfolge reads Tag back into
            ' RKarte().Image.
            itmX.Tag = RKarte(K).Image
            itmX.Checked = RKarte(K).iCheck
            ListView2.Items.AddRange(New System.Windows.Forms.ListViewItem() {itmX})
        Next

        ListView2.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        ListView2.EndUpdate()
        ' A freshly loaded list counts as unchanged; moves and check changes set the flag again.
        ButOK_Reihe = False
        On Error GoTo 0
    End Sub

    Private Sub Save_Reihenfolge()
        ' Errors are resumed silently. If the list has fewer rows than RKarte entries, the compare
        ' and copy go on past the failing index.
        On Error Resume Next

        Dim Mark1, K As Integer
        ' This finds the first RKarte entry whose name or visibility differs from its row at K-2.
        ' Mark1 stays 0 when nothing differs, and since K starts at 2, any mismatch gives Mark1 of
        ' at least 2.
        For K = 2 To iREG - 1
            If RKarte(K).iName <> ListView2.Items(K - 2).Text _
            Or RKarte(K).iCheck <> ListView2.Items(K - 2).Checked Then
                Mark1 = K
                Exit For
            End If
        Next

        ' RKarte is rewritten only when a difference was found. Name, image (from Tag) and check
        ' state are copied for each listed position.
        If Mark1 > 0 Then
            For K = 2 To iREG - 1
                RKarte(K).iName = ListView2.Items(K - 2).Text
                RKarte(K).Image = CInt(ListView2.Items(K - 2).Tag)
                RKarte(K).iCheck = ListView2.Items(K - 2).Checked
            Next

            ' Entries 1 and 10 are then forced to fixed names, images and visibility. This
            ' overrides whatever the copy loop put into entry 10.
            RKarte(1).iName = "Anschrift"
            RKarte(10).iName = "Foto"
            RKarte(1).Image = 0
            RKarte(10).Image = 9
            RKarte(1).iCheck = True
            RKarte(10).iCheck = True
        End If

        On Error GoTo 0
    End Sub

    Private Sub ListView2_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView2.ItemSelectionChanged
        ' Both button tags hold the 1-based position of the selected row. Both click handlers read
        ' the position from But_Oben.Tag.
        If e.IsSelected Then
            But_Oben.Tag = e.Item.Index + 1
            But_Unten.Tag = e.Item.Index + 1
            ' Up is allowed for positions 2 to Count, that is, anything but the first row.
            ' Example: with 5 rows, selecting index 4 gives Tag 5, so Up is enabled.
            If CInt(But_Oben.Tag) > 1 And CInt(But_Oben.Tag) <= ListView2.Items.Count Then
                But_Oben.Enabled = True
            Else
                But_Oben.Enabled = False
            End If
            ' Down is allowed for positions 1 to Count-1, that is, anything but the last row.
            ' Example: Tag 5 of 5 rows disables Down.
            If CInt(But_Unten.Tag) > 0 And CInt(But_Unten.Tag) <= ListView2.Items.Count - 1 Then
                But_Unten.Enabled = True
            Else
                But_Unten.Enabled = False
            End If
        Else
            ' On deselection the tags reset to 0 and both move buttons are disabled.
            But_Oben.Tag = 0
            But_Unten.Tag = 0
            But_Oben.Enabled = False
            But_Unten.Enabled = False
        End If
    End Sub

    Private Sub ListView2_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView2.ItemChecked
        ' Check changes are acted on only while But_Start is True. Otherwise they pass without
        ' flagging the order as changed.
        If But_Start = True Then
            Select Case e.Item.Text
                ' The rows named "Anschrift" and "Foto" cannot be hidden. An attempt to uncheck
                ' one shows a message, and the row is checked again at once.
                Case "Anschrift", "Foto"
                    If e.Item.Checked = False Then
                        MSG_SHOW(Me, 1, 1, 1, "Diese Registerkarte kann nicht ausgeblendet werden.", "")
                    End If
                    e.Item.Checked = True
            End Select

            ' Any accepted check change marks the order page as edited and refreshes the OK
            ' button.
            ButOK_Reihe = True
            But_OK_Enabled()
        End If
    End Sub

    Private Sub But_Oben_Click(sender As Object, e As EventArgs) Handles But_Oben.Click

        ' Item1 is the 1-based position of the selected row, so Items(Item1 - 1) is the selected
        ' row and Items(Item1 - 2) is the row above it.
        Dim Item1 As Integer = CInt(But_Oben.Tag)
        Dim PImg, TagX As Integer
        Dim Text1, TextX As String
        Dim IC As Boolean

        ' The row above's text, tag, image and check state are saved before it is overwritten.
        Text1 = ListView2.Items(Item1 - 2).Text
        TextX = ListView2.Items(Item1 - 2).Text
        TagX = CInt(ListView2.Items(Item1 - 2).Tag)
        PImg = ListView2.Items(Item1 - 2).ImageIndex
        IC = ListView2.Items(Item1 - 2).Checked

        ' Each row's Text is set before its Checked. If ItemChecked fires during the swap, it
        ' already sees the row's new name when applying the Anschrift/Foto rule.
        ListView2.Items(Item1 - 2).Text = ListView2.Items(Item1 - 1).Text
        ListView2.Items(Item1 - 2).Text = ListView2.Items(Item1 - 1).Text
        ListView2.Items(Item1 - 2).Tag = ListView2.Items(Item1 - 1).Tag
        ListView2.Items(Item1 - 2).ImageIndex = ListView2.Items(Item1 - 1).ImageIndex
        ListView2.Items(Item1 - 2).Checked = ListView2.Items(Item1 - 1).Checked

        ListView2.Items(Item1 - 1).Text = Text1
        ListView2.Items(Item1 - 1).Text = TextX
        ListView2.Items(Item1 - 1).Tag = TagX
        ListView2.Items(Item1 - 1).ImageIndex = PImg
        ListView2.Items(Item1 - 1).Checked = IC
        ' The selection follows the moved entry to its new row. That raises ItemSelectionChanged,
        ' which recomputes the tags and the button states. Example: Item1 = 3 swaps rows 1 and 2,
        ' then selects row 1.
        ListView2.Items(Item1 - 2).Focused = True
        ListView2.Items(Item1 - 2).Selected = True
        ListView2.Items(Item1 - 2).EnsureVisible()
        ListView2.Select()
        ' A move always marks the order as edited, even when ItemChecked did not fire.
        ButOK_Reihe = True
        But_OK_Enabled()
    End Sub

    Private Sub But_Unten_Click(sender As Object, e As EventArgs) Handles But_Unten.Click

        ' The position comes from But_Oben.Tag, which ItemSelectionChanged sets to the same value
        ' as But_Unten.Tag. Items(Item1 - 1) is the selected row and Items(Item1) is the row
        ' below.
        Dim Item1 As Integer = CInt(But_Oben.Tag)
        Dim PImg, TagX As Integer
        Dim Text1, TextX As String
        Dim IC As Boolean

        ' The selected row's values are saved before the row below overwrites them.
        Text1 = ListView2.Items(Item1 - 1).Text
        TextX = ListView2.Items(Item1 - 1).Text
        TagX = CInt(ListView2.Items(Item1 - 1).Tag)
        PImg = ListView2.Items(Item1 - 1).ImageIndex
        IC = ListView2.Items(Item1 - 1).Checked

        ListView2.Items(Item1 - 1).Text = ListView2.Items(Item1).Text
        ListView2.Items(Item1 - 1).Text = ListView2.Items(Item1).Text
        ListView2.Items(Item1 - 1).Tag = ListView2.Items(Item1).Tag
        ListView2.Items(Item1 - 1).ImageIndex = ListView2.Items(Item1).ImageIndex
        ListView2.Items(Item1 - 1).Checked = ListView2.Items(Item1).Checked

        ListView2.Items(Item1).Text = Text1
        ListView2.Items(Item1).Text = TextX
        ListView2.Items(Item1).Tag = TagX
        ListView2.Items(Item1).ImageIndex = PImg
        ListView2.Items(Item1).Checked = IC
        ' The selection moves down with the entry. Example: Item1 = 3 swaps rows 2 and 3, then
        ' selects row 3.
        ListView2.Items(Item1).Focused = True
        ListView2.Items(Item1).Selected = True
        ListView2.Items(Item1).EnsureVisible()
        ListView2.Select()
        ButOK_Reihe = True
        But_OK_Enabled()
    End Sub

    '############################################################################
    '##### Zusatz #############################################################
    Private Sub Read_Zusatz()
        ' Each of the six data-field combos gets the same option list. Items are appended, not
        ' replaced, so every call adds another full set.
        Read_Zusatz_Combolisten(ComboFeld1)
        Read_Zusatz_Combolisten(ComboFeld2)
        Read_Zusatz_Combolisten(ComboFeld3)
        Read_Zusatz_Combolisten(ComboFeld4)
        Read_Zusatz_Combolisten(ComboFeld5)
        Read_Zusatz_Combolisten(ComboFeld6)

        ' Each position combo gets "vor" at index 0 and "nach" at index 1.
        ComboPos1.Items.Add("vor")
        ComboPos2.Items.Add("vor")
        ComboPos3.Items.Add("vor")
        ComboPos4.Items.Add("vor")
        ComboPos5.Items.Add("vor")
        ComboPos6.Items.Add("vor")
        ComboPos1.Items.Add("nach")
        ComboPos2.Items.Add("nach")
        ComboPos3.Items.Add("nach")
        ComboPos4.Items.Add("nach")
        ComboPos5.Items.Add("nach")
        ComboPos6.Items.Add("nach")

        ' BezN is sized 0 to 18 and filled from index 1, one default label for each of the 18
        ' extra fields. Index 0 stays unset.
        ReDim BezN(18)
        BezN(1) = "Datenfeld Nr.1:"
        BezN(2) = "Datenfeld Nr.2:"
        BezN(3) = "Datenfeld Nr.3:"
        BezN(4) = "Datenfeld Nr.4:"
        BezN(5) = "Datenfeld Nr.5:"
        BezN(6) = "Datenfeld Nr.6:"
        BezN(7) = "Datenfeld Nr.7:"
        BezN(8) = "Datenfeld Nr.8:"
        BezN(9) = "Datenfeld Nr.9:"
        BezN(10) = "Datenfeld Nr.10:"
        BezN(11) = "Datenfeld Nr.11:"
        BezN(12) = "Datenfeld Nr.12:"
        BezN(13) = "Datenfeld Nr.13:"
        BezN(14) = "Datenfeld Nr.14:"
        BezN(15) = "Datenfeld Nr.15:"
        BezN(16) = "Datenfeld Nr.16:"
        BezN(17) = "Datenfeld Nr.17:"
        BezN(18) = "Datenfeld Nr.18:"

        ' The registers are loaded after the combos are filled. This also sets the baselines that
        ' Save_Zusatz later compares against.
        Settings_ReadABC()

        PanelA.Visible = True
    End Sub

    Private Sub Save_Zusatz()
        ' The panel's current values are written into the register selected by ZZZ_Mark. Values 0
        ' and 1 both target register A.
        Select Case ZZZ_Mark
            Case 0, 1
                Panel_Write(ZAA, "AAA")
            Case 2
                Panel_Write(ZBB, "BBB")
            Case 3
                Panel_Write(ZCC, "CCC")
        End Select

        ' Mark counts the fields that differ between each working register and its baseline,
        ' across all three registers. zID is not compared. Only whether Mark is above zero
        ' matters, so one changed field is enough to save.
        Dim Mark As Integer
        If ZAA.RegN <> MAA.RegN Then Mark += 1
        If ZAA.Dat1 <> MAA.Dat1 Then Mark += 1
        If ZAA.Dat2 <> MAA.Dat2 Then Mark += 1
        If ZAA.Dat3 <> MAA.Dat3 Then Mark += 1
        If ZAA.Dat4 <> MAA.Dat4 Then Mark += 1
        If ZAA.Dat5 <> MAA.Dat5 Then Mark += 1
        If ZAA.Dat6 <> MAA.Dat6 Then Mark += 1
        If ZAA.Set1 <> MAA.Set1 Then Mark += 1
        If ZAA.Set2 <> MAA.Set2 Then Mark += 1
        If ZAA.Set3 <> MAA.Set3 Then Mark += 1
        If ZAA.Set4 <> MAA.Set4 Then Mark += 1
        If ZAA.Set5 <> MAA.Set5 Then Mark += 1
        If ZAA.Set6 <> MAA.Set6 Then Mark += 1
        If ZAA.Pos1 <> MAA.Pos1 Then Mark += 1
        If ZAA.Pos2 <> MAA.Pos2 Then Mark += 1
        If ZAA.Pos3 <> MAA.Pos3 Then Mark += 1
        If ZAA.Pos4 <> MAA.Pos4 Then Mark += 1
        If ZAA.Pos5 <> MAA.Pos5 Then Mark += 1
        If ZAA.Pos6 <> MAA.Pos6 Then Mark += 1
        If ZAA.Chk <> MAA.Chk Then Mark += 1

        If ZBB.RegN <> MBB.RegN Then Mark += 1
        If ZBB.Dat1 <> MBB.Dat1 Then Mark += 1
        If ZBB.Dat2 <> MBB.Dat2 Then Mark += 1
        If ZBB.Dat3 <> MBB.Dat3 Then Mark += 1
        If ZBB.Dat4 <> MBB.Dat4 Then Mark += 1
        If ZBB.Dat5 <> MBB.Dat5 Then Mark += 1
        If ZBB.Dat6 <> MBB.Dat6 Then Mark += 1
        If ZBB.Set1 <> MBB.Set1 Then Mark += 1
        If ZBB.Set2 <> MBB.Set2 Then Mark += 1
        If ZBB.Set3 <> MBB.Set3 Then Mark += 1
        If ZBB.Set4 <> MBB.Set4 Then Mark += 1
        If ZBB.Set5 <> MBB.Set5 Then Mark += 1
        If ZBB.Set6 <> MBB.Set6 Then Mark += 1
        If ZBB.Pos1 <> MBB.Pos1 Then Mark += 1
        If ZBB.Pos2 <> MBB.Pos2 Then Mark += 1
        If ZBB.Pos3 <> MBB.Pos3 Then Mark += 1
        If ZBB.Pos4 <> MBB.Pos4 Then Mark += 1
        If ZBB.Pos5 <> MBB.Pos5 Then Mark += 1
        If ZBB.Pos6 <> MBB.Pos6 Then Mark += 1
        If ZBB.Chk <> MBB.Chk Then Mark += 1

        If ZCC.RegN <> MCC.RegN Then Mark += 1
        If ZCC.Dat1 <> MCC.Dat1 Then Mark += 1
        If ZCC.Dat2 <> MCC.Dat2 Then Mark += 1
        If ZCC.Dat3 <> MCC.Dat3 Then Mark += 1
        If ZCC.Dat4 <> MCC.Dat4 Then Mark += 1
        If ZCC.Dat5 <> MCC.Dat5 Then Mark += 1
        If ZCC.Dat6 <> MCC.Dat6 Then Mark += 1
        If ZCC.Set1 <> MCC.Set1 Then Mark += 1
        If ZCC.Set2 <> MCC.Set2 Then Mark += 1
        If ZCC.Set3 <> MCC.Set3 Then Mark += 1
        If ZCC.Set4 <> MCC.Set4 Then Mark += 1
        If ZCC.Set5 <> MCC.Set5 Then Mark += 1
        If ZCC.Set6 <> MCC.Set6 Then Mark += 1
        If ZCC.Pos1 <> MCC.Pos1 Then Mark += 1
        If ZCC.Pos2 <> MCC.Pos2 Then Mark += 1
        If ZCC.Pos3 <> MCC.Pos3 Then Mark += 1
        If ZCC.Pos4 <> MCC.Pos4 Then Mark += 1
        If ZCC.Pos5 <> MCC.Pos5 Then Mark += 1
        If ZCC.Pos6 <> MCC.Pos6 Then Mark += 1
        If ZCC.Chk <> MCC.Chk Then Mark += 1

        ' Settings are written only when at least one register field changed since
        ' Settings_ReadABC ran.
        If Mark > 0 Then Settings_WriteABC()
    End Sub

    ''' <summary>
    ''' The order of the entries fixes their indexes: "Standard" is index 0 and "Sonstiges |
    ''' Geburtsort" is index 20.
    ''' </summary>
    Private Sub Read_Zusatz_Combolisten(CCB As ComboBox)
        CCB.Items.Add("Standard")
        CCB.Items.Add("Privat | Telefon")
        CCB.Items.Add("Privat | Mobil")
        CCB.Items.Add("Privat | Fax")
        CCB.Items.Add("Privat | E-Mail")
        CCB.Items.Add("Privat | Webseite")
        CCB.Items.Add("Geschäftlich | Firma")
        CCB.Items.Add("Geschäftlich | Abteilung/Büro")
        CCB.Items.Add("Geschäftlich | Telefon")
        CCB.Items.Add("Geschäftlich | Mobil")
        CCB.Items.Add("Geschäftlich | Fax")
        CCB.Items.Add("Geschäftlich | E-Mail")
        CCB.Items.Add("Geschäftlich | Webseite")
        CCB.Items.Add("Bank | Geldinstitut")
        CCB.Items.Add("Bank | IBAN")
        CCB.Items.Add("Bank | BIC")
        CCB.Items.Add("Bank | Mandat")
        CCB.Items.Add("Bank | BLZ")
        CCB.Items.Add("Bank | Konto-Nr.")
        CCB.Items.Add("Sonstiges | Geburtsdatum")
        CCB.Items.Add("Sonstiges | Geburtsort")

    End Sub

    ''' <summary>
    ''' The three registers are filled from the shared field settings. Fields 1–6 go to A, 7–12 to B
    ''' and 13–18 to C, and each register's Dat1 to Dat6 take consecutive field numbers.
    ''' </summary>
    Private Sub Settings_ReadABC()
        ZAA.zID = 1

        ' An empty stored register name falls back to the default name for that register.
        If DataRegNameA = "" Then
            ZAA.RegN = "Zusatz-A"
        Else
            ZAA.RegN = DataRegNameA
        End If

        ZAA.Dat1 = DataFeldBez1
        ZAA.Dat2 = DataFeldBez2
        ZAA.Dat3 = DataFeldBez3
        ZAA.Dat4 = DataFeldBez4
        ZAA.Dat5 = DataFeldBez5
        ZAA.Dat6 = DataFeldBez6
        ZAA.Set1 = DataFeldSet1
        ZAA.Set2 = DataFeldSet2
        ZAA.Set3 = DataFeldSet3
        ZAA.Set4 = DataFeldSet4
        ZAA.Set5 = DataFeldSet5
        ZAA.Set6 = DataFeldSet6
        ZAA.Pos1 = DataFeldPos1
        ZAA.Pos2 = DataFeldPos2
        ZAA.Pos3 = DataFeldPos3
        ZAA.Pos4 = DataFeldPos4
        ZAA.Pos5 = DataFeldPos5
        ZAA.Pos6 = DataFeldPos6
        ' The register's check flag comes from ASet, not from the field settings.
        ZAA.Chk = ASet.f7_chkZA

        ' MAA is assigned from ZAA right after loading. Save_Zusatz compares the two field by
        ' field to detect edits.
        MAA = ZAA

        ZBB.zID = 2
        If DataRegNameB = "" Then
            ZBB.RegN = "Zusatz-B"
        Else
            ZBB.RegN = DataRegNameB
        End If

        ' Register B holds fields 7 to 12. Example: ZBB.Dat1 is field 7 and ZBB.Dat6 is field 12.
        ZBB.Dat1 = DataFeldBez7
        ZBB.Dat2 = DataFeldBez8
        ZBB.Dat3 = DataFeldBez9
        ZBB.Dat4 = DataFeldBez10
        ZBB.Dat5 = DataFeldBez11
        ZBB.Dat6 = DataFeldBez12
        ZBB.Set1 = DataFeldSet7
        ZBB.Set2 = DataFeldSet8
        ZBB.Set3 = DataFeldSet9
        ZBB.Set4 = DataFeldSet10
        ZBB.Set5 = DataFeldSet11
        ZBB.Set6 = DataFeldSet12
        ZBB.Pos1 = DataFeldPos7
        ZBB.Pos2 = DataFeldPos8
        ZBB.Pos3 = DataFeldPos9
        ZBB.Pos4 = DataFeldPos10
        ZBB.Pos5 = DataFeldPos11
        ZBB.Pos6 = DataFeldPos12
        ZBB.Chk = ASet.f7_chkZB

        MBB = ZBB

        ZCC.zID = 3
        If DataRegNameC = "" Then
            ZCC.RegN = "Zusatz-C"
        Else
            ZCC.RegN = DataRegNameC
        End If

        ' Register C holds fields 13 to 18.
        ZCC.Dat1 = DataFeldBez13
        ZCC.Dat2 = DataFeldBez14
        ZCC.Dat3 = DataFeldBez15
        ZCC.Dat4 = DataFeldBez16
        ZCC.Dat5 = DataFeldBez17
        ZCC.Dat6 = DataFeldBez18
        ZCC.Set1 = DataFeldSet13
        ZCC.Set2 = DataFeldSet14
        ZCC.Set3 = DataFeldSet15
        ZCC.Set4 = DataFeldSet16
        ZCC.Set5 = DataFeldSet17
        ZCC.Set6 = DataFeldSet18
        ZCC.Pos1 = DataFeldPos13
        ZCC.Pos2 = DataFeldPos14
        ZCC.Pos3 = DataFeldPos15
        ZCC.Pos4 = DataFeldPos16
        ZCC.Pos5 = DataFeldPos17
        ZCC.Pos6 = DataFeldPos18
        ZCC.Chk = ASet.f7_chkZC

        ' MCC is the baseline for register C, assigned last so it holds all of ZCC's loaded
        ' values.
        MCC = ZCC
    End Sub

End Class
