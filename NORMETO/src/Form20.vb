Public Class Form20
    ''' <summary>
    ''' 1-based position of the selected row in ListView1, 0 when no row is selected; every handler
    ''' turns it into a list index with Lindex - 1, and ListView1_ItemSelectionChanged is what keeps
    ''' it current.
    ''' </summary>
    Dim Lindex As Integer
    ''' <summary>
    ''' Set to True only while the move-up and move-down handlers run, so ListView1_LostFocus leaves
    ''' the Lab_Mark frame visible while the list is reselected.
    ''' </summary>
    Dim butFocus As Boolean
    ''' <summary>
    ''' Image index into ImageList1 picked from Form20View in Form20_Load; every row, including rows
    ''' added later, uses this one index.
    ''' </summary>
    Dim IconSet As Integer
    ''' <summary>
    ''' Reads the shared values Form20View, Form2View, DataIndex, Form2Image, CAnz, CItem, CInd and
    ''' ANT2ListBU, fills the list and restores the selection; Form20OK is reset first so any close
    ''' other than But_OK reports the list as unchanged.
    ''' </summary>
    Private Sub Form20_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Any error during setup is skipped and the remaining steps still run.
        On Error Resume Next
        Me.Text = "Liste bearbeiten ..."
        Form20OK = False
        Lindex = 0
        ' Form20View 1 to 4 are the private lists and 5 to 8 the business lists, with the same
        ' four kinds in the same order, which the later Select blocks rely on.
        Select Case Form20View
            Case 1
                Me.LabelList.Text = "Privat -  Telefon"
            Case 2
                Me.LabelList.Text = "Privat - Mobil"
            Case 3
                Me.LabelList.Text = "Privat - E-Mail"
            Case 4
                Me.LabelList.Text = "Privat - Webseite"
            Case 5
                Me.LabelList.Text = "Geschäftlich - Telefon"
            Case 6
                Me.LabelList.Text = "Geschäftlich - Mobil"
            Case 7
                Me.LabelList.Text = "Geschäftlich - E-Mail"
            Case 8
                Me.LabelList.Text = "Geschäftlich - Webseite"
        End Select
        Select Case Form2View
            Case False
                Me.LabelWhat.Text = ""
            Case True
                Me.LabelWhat.Text = DATA(DataIndex).BEZ
        End Select
        Select Case Form20View
            Case 1, 2, 3, 4
                Me.LabelList.BackColor = RegColor_Privat
            Case 5, 6, 7, 8
                Me.LabelList.BackColor = RegColor_Office
        End Select
        If Form2Image IsNot Nothing Then Me.PicLogo.Image = Form2Image
        ' Example: Form20View 6 gives IconSet 1, the second image added to ImageList1 below, so
        ' both views of the same kind share an icon.
        Select Case Form20View
            Case 1, 5
                IconSet = 0
            Case 2, 6
                IconSet = 1
            Case 3, 7
                IconSet = 2
            Case 4, 8
                IconSet = 3
        End Select
        ' The order of the four Add calls fixes image indexes 0 to 3 and must match the IconSet
        ' values chosen above.
        Me.ImageList1.Images.Clear()
        Me.ImageList1.Images.Add(My.Resources.telefonb_16)
        Me.ImageList1.Images.Add(My.Resources.handy)
        Me.ImageList1.Images.Add(My.Resources.support)
        Me.ImageList1.Images.Add(My.Resources.online)
        Call Set_Color()
        Dim a As Integer
        ' CItem is read 1-based from 1 to CAnz; each Whois text becomes one row with semicolons
        ' and backslashes stripped, the same filtering applied to typed and pasted text, and Tag
        ' holds its 1-based source position.
        For a = 1 To CAnz
            Dim s As String = CItem(a).Whois
            s = Replace(s, ";", "")
            s = Replace(s, "\", "")
            Me.ListView1.Items.AddRange(New ListViewItem() {New ListViewItem(New String() {s}, IconSet) With {.Tag = a}})
        Next
        ' CInd 0 selects the first row; otherwise CInd is a 1-based row number and a value past
        ' CAnz falls back to 1, e.g. CAnz 3 and CInd 5 select row index 0. Selecting raises
        ' ListView1_ItemSelectionChanged, which sets Lindex and TextEdit.
        If CInd = 0 Then
            If Me.ListView1.Items.Count > 0 Then
                ' A column width of -2 makes the ListView size the column to fit its content and
                ' header.
                ListView1.Columns(0).Width = -2
                Me.ListView1.Items(0).Selected = True
                Me.ListView1.Items(0).Focused = True
                Me.ListView1.EnsureVisible(0)
                ListView1.Select()
            End If
        Else
            If CInd > CAnz Then CInd = 1
            If Me.ListView1.Items.Count > 0 Then
                ListView1.Columns(0).Width = -2
                Me.ListView1.Items(CInd - 1).Selected = True
                Me.ListView1.Items(CInd - 1).Focused = True
                Me.ListView1.EnsureVisible(CInd - 1)
                ListView1.Select()
            End If
        End If
        Me.ToolTipN.Active = ASet.f7_chkQuickInfo
        ' Lab_Mark is a frame one pixel larger on every side than the focused control; the focus
        ' and selection handlers repeat this geometry for ListView1 or TextEdit.
        Me.Lab_Mark.Left = Me.ListView1.Left - 1
        Me.Lab_Mark.Top = Me.ListView1.Top - 1
        Me.Lab_Mark.Width = Me.ListView1.Width + 2
        Me.Lab_Mark.Height = Me.ListView1.Height + 2
        Me.Lab_Mark.Visible = True
        ' ANT2ListBU carries text into the edit box; because this runs after the selection above,
        ' it replaces the text the selection handler wrote, and it is cleared so the next opening
        ' starts without it.
        If ANT2ListBU <> "" Then
            Me.TextEdit.Text = ANT2ListBU
            Me.TextEdit.SelectionLength = 0
            Me.TextEdit.SelectionStart = 1
        End If
        Me.TextEdit.Select()
        ANT2ListBU = ""
        On Error GoTo 0
    End Sub
    Private Sub Form20_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The logo is dropped on close, so the next opening shows one only if the caller sets
        ' Form2Image again.
        Form2Image = Nothing
    End Sub
    Private Sub Form20_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Closing here leaves Form20OK False, so the caller treats it like a cancel.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Applies dark or light colors from ASet.f1_DarkMode and picks the matching context menu
    ''' renderer; TextEdit gets the ASet colors in both modes, the same colors TextEdit_LostFocus
    ''' restores.
    ''' </summary>
    Private Sub Set_Color()
        If ASet.f1_DarkMode = True Then
            Me.BackColor = ASet.f7_Color0
            SetContextDColor = New ContextDColorTable With {.UseSystemColors = False}
            ContextC.Renderer = New TSRendererD(SetContextDColor)
            Me.LabelEdit.ForeColor = Color.White
            Me.ListView1.BackColor = Color.FromArgb(10, 10, 10)
            Me.ListView1.ForeColor = Color.White
            Me.LabMax.ForeColor = Color.White
            Me.Panel1.BackColor = ASet.f7_Color3
            Me.But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.But_Oben.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.But_Unten.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.But_Edit.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.But_Add.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.But_Delete.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.But_OK.BackColor = Color.FromArgb(70, 70, 70)
            Me.But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            Me.But_Oben.BackColor = Color.FromArgb(70, 70, 70)
            Me.But_Unten.BackColor = Color.FromArgb(70, 70, 70)
            Me.But_Edit.BackColor = Color.FromArgb(70, 70, 70)
            Me.But_Add.BackColor = Color.FromArgb(70, 70, 70)
            Me.But_Delete.BackColor = Color.FromArgb(70, 70, 70)
            Me.But_OK.ForeColor = Color.White
            Me.But_ESC.ForeColor = Color.White
            Me.But_Oben.ForeColor = Color.White
            Me.But_Unten.ForeColor = Color.White
            Me.But_Edit.ForeColor = Color.White
            Me.But_Add.ForeColor = Color.White
            Me.But_Delete.ForeColor = Color.White
        Else
            Me.BackColor = Color.White
            SetContextBColor = New ContextBColorTable With {.UseSystemColors = False}
            ContextC.Renderer = New TSRendererB(SetContextBColor)
            Me.LabelEdit.ForeColor = Color.Black
            Me.Panel1.BackColor = Color.WhiteSmoke
        End If
        Me.ContextC.BackColor = ASet.f7_Color0
        Me.ContextC.ForeColor = ASet.f7_Color1
        Me.TextEdit.BackColor = ASet.f7_Color0
        Me.TextEdit.ForeColor = ASet.f7_Color1
    End Sub
    ''' <summary>
    ''' Removes row Lindex and selects the row above it, or the new first row. Example: 4 rows with
    ''' Lindex 3 removes index 2 and selects index 1, so Lindex becomes 2; with Lindex 1, Ind
    ''' becomes -1 and is raised to 0.
    ''' </summary>
    Private Sub Intern_Delete()
        On Error Resume Next
        If Lindex > 0 And Lindex <= ListView1.Items.Count Then
            Dim Ind As Integer = Lindex - 1
            ListView1.Items.RemoveAt(Ind)
            Ind = Ind - 1
            If ListView1.Items.Count > 0 Then
                If Ind < 0 Then Ind = 0
                ListView1.Items(Ind).Selected = True
                ListView1.Select()
                TextEdit.Text = ListView1.Items(Ind).Text
                Lindex = Ind + 1
                But_OK.Visible = True
            Else
                ' With the last row gone, Lindex returns to 0 so the other handlers treat the list
                ' as having no selection.
                LabelEdit.Text = "Kein Eintrag für Auswahl vorhanden."
                TextEdit.Text = ""
                Lindex = 0
            End If
        End If
        But_OK.Visible = True
        ' Errors suppressed by On Error Resume Next surface here; the form closes with Form20OK
        ' False, so the caller gets no changes from this session.
        If Err.Number > 0 Then
            MSG_SHOW(Me, 1, 1, 1, "Der neue Eintrag konnte nicht korrekt gelöscht werden.", "")
            Form20OK = False
            Me.Close()
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Rejects text already in the list by selecting the existing row and showing a message;
    ''' otherwise cleans the text, appends it as a new row, finds that row again by its text and
    ''' selects it.
    ''' </summary>
    Private Sub Intern_ButAdd()
        On Error Resume Next
        Dim a, b As Integer
        Dim s As String
        Dim SubItem As ListViewItem
        If ListView1.Items.Count > 0 Then
            b = 0
            a = ListView1.Items.Count - 1
            For Z As Integer = 0 To a
                ' b ends as position + 1 of the last row whose text equals the trimmed input, or 0
                ' when none matches.
                If ListView1.Items.Item(Z).SubItems(0).Text = TextEdit.Text.Trim() Then b = Z + 1
            Next
            If b > 0 Then
                ListView1.Items(b - 1).Selected = True
                ListView1.Items(b - 1).Focused = True
                ListView1.EnsureVisible(b - 1)
                ListView1.Select()
                MSG_SHOW(Me, 1, 1, 1, "Der neue Eintrag " & ANF & TextEdit.Text & ANF & " ist bereits vorhanden und kann nicht erneut erstellt werden.", "")
                Exit Sub
            End If
        End If
        s = TextEdit.Text.Trim()
        s = Replace(s, ";", "")
        s = Replace(s, "\", "")
        ' Views 3 and 7 are the two e-mail lists, where a written "(at)" is turned into "@".
        If Form20View = 3 Or Form20View = 7 Then s = Replace(s, "(at)", "@")
        ' Tag gets the row count before the add, which equals the new row's 0-based index.
        SubItem = New ListViewItem(New String() {s}, IconSet) With {.Tag = ListView1.Items.Count}
        Me.ListView1.Items.AddRange(New ListViewItem() {SubItem})
        Lindex = 0
        ' Lindex is set to the 1-based position of the first row whose trimmed text equals the
        ' cleaned value s.
        For Z As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(Z).Text.Trim() = s Then
                Lindex = Z + 1
                Exit For
            End If
        Next
        ListView1.Items(Lindex - 1).Selected = True
        TextEdit.Text = ListView1.Items(Lindex - 1).Text
        If Lindex > 0 And ListView1.Items.Count > 0 Then
            ListView1.Columns(0).Width = -2
            ListView1.Items(Lindex - 1).Selected = True
            ListView1.Items(Lindex - 1).Focused = True
            ListView1.EnsureVisible(Lindex - 1)
            ListView1.Select()
        End If
        But_OK.Visible = True
        If Err.Number > 0 Then
            MSG_SHOW(Me, 1, 1, 1, "Der neue Eintrag " & ANF & TextEdit.Text & ANF & " konnte nicht hinzugefügt werden.", "")
            Me.Close()
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Enables Edit only when a row is selected, the text differs from that row and matches no row.
    ''' Enables Add only while the list has at most 9 rows and no row matches, so a list of 10 rows
    ''' cannot grow.
    ''' </summary>
    Private Sub TextEdit_TextChanged(sender As Object, e As System.EventArgs) Handles TextEdit.TextChanged
        Dim a, b As Integer
        If TextEdit.Text <> "" Then
            If Lindex > 0 And Lindex <= ListView1.Items.Count Then
                For a = 0 To Me.ListView1.Items.Count - 1
                    ' b becomes position + 1 of the first row equal to the trimmed input, staying
                    ' 0 when no row matches.
                    If ListView1.Items.Item(a).Text = TextEdit.Text.Trim() Then
                        b = a + 1
                        Exit For
                    End If
                Next
                If ListView1.Items.Item(Lindex - 1).Text <> TextEdit.Text And b = 0 Then
                    But_Edit.Enabled = True
                Else
                    But_Edit.Enabled = False
                End If
                If ListView1.Items.Count <= 9 And b = 0 Then
                    But_Add.Enabled = True
                Else
                    But_Add.Enabled = False
                End If
            Else
                ' Without a selection no duplicate check runs here; Intern_ButAdd still rejects
                ' duplicates when Add is used.
                But_Add.Enabled = ListView1.Items.Count <= 9
                But_Edit.Enabled = False
            End If
        Else
            But_Add.Enabled = False
            But_Edit.Enabled = False
        End If
    End Sub
    Private Sub TextEdit_LostFocus(sender As Object, e As System.EventArgs) Handles TextEdit.LostFocus
        ' Restores the ASet colors set by Set_Color once editing ends and hides the focus frame.
        Me.TextEdit.BackColor = ASet.f7_Color0
        Me.TextEdit.ForeColor = ASet.f7_Color1
        Me.Lab_Mark.Visible = False
    End Sub
    Private Sub TextEdit_GotFocus(sender As Object, e As System.EventArgs) Handles TextEdit.GotFocus
        ' Moves the focus frame around the text box and switches to black on white while it is
        ' being edited.
        Me.Lab_Mark.Left = Me.TextEdit.Left - 1
        Me.Lab_Mark.Top = Me.TextEdit.Top - 1
        Me.Lab_Mark.Width = Me.TextEdit.Width + 2
        Me.Lab_Mark.Height = Me.TextEdit.Height + 2
        Me.Lab_Mark.Visible = True
        Me.TextEdit.ForeColor = Color.Black
        Me.TextEdit.BackColor = Color.White
    End Sub
    Private Sub TextEdit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextEdit.KeyPress
        ' Characters 34 (double quote) and 59 (semicolon) are swallowed so they never reach the
        ' box; Enter (13) adds the entry, but only when TextEdit_TextChanged has enabled Add.
        If Asc(e.KeyChar) = 34 Then e.Handled = True
        If Asc(e.KeyChar) = 59 Then e.Handled = True
        If Asc(e.KeyChar) = 13 And But_Add.Enabled Then Call Intern_ButAdd()
    End Sub
    ''' <summary>
    ''' Keeps Lindex, the shared CInd and the edit box in step with the list. The event also fires
    ''' on deselection, so moving the selection resets everything to 0 and disabled first, then to
    ''' the new row.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        On Error Resume Next
        If e.IsSelected = True Then
            Lindex = e.ItemIndex + 1
            CInd = Lindex
            TextEdit.Text = ListView1.Items(e.Item.Index).Text
            ' LabelEdit shows at most 49 characters of a long entry, and the tooltip below carries
            ' the full text.
            If TextEdit.Text.Length > 50 Then
                LabelEdit.Text = Mid(TextEdit.Text, 1, 49)
            Else
                LabelEdit.Text = TextEdit.Text
            End If
            Me.ToolTipN.SetToolTip(LabelEdit, TextEdit.Text)
            ' Add and Edit are disabled because the box now equals the selected row;
            ' TextEdit_TextChanged re-enables them once the text is changed.
            But_Add.Enabled = False
            But_Edit.Enabled = False
            If ListView1.Items.Count > 1 Then
                ' Case 1 is tested first, then the row count. Example with 3 rows: Lindex 1
                ' disables up, Lindex 3 disables down, and Lindex 2 enables both.
                Select Case Lindex
                    Case 1
                        But_Oben.Enabled = False
                        But_Unten.Enabled = True
                    Case ListView1.Items.Count
                        But_Oben.Enabled = True
                        But_Unten.Enabled = False
                    Case Else
                        But_Oben.Enabled = True
                        But_Unten.Enabled = True
                End Select
            Else
                But_Oben.Enabled = False
                But_Unten.Enabled = False
            End If
            But_Delete.Enabled = True
        Else
            Lindex = 0
            But_Add.Enabled = False
            But_Edit.Enabled = False
            But_Oben.Enabled = False
            But_Unten.Enabled = False
            But_Delete.Enabled = False
            LabelEdit.Text = "Keinen Eintrag ausgewählt."
            Me.ToolTipN.SetToolTip(LabelEdit, "")
        End If
        ' The selection also moves the focus frame back to the list.
        Me.Lab_Mark.Left = Me.ListView1.Left - 1
        Me.Lab_Mark.Top = Me.ListView1.Top - 1
        Me.Lab_Mark.Width = Me.ListView1.Width + 2
        Me.Lab_Mark.Height = Me.ListView1.Height + 2
        Me.Lab_Mark.Visible = True
        On Error GoTo 0
    End Sub
    Private Sub ListView1_LostFocus(sender As Object, e As System.EventArgs) Handles ListView1.LostFocus
        ' The frame stays visible while a move button is working on the list.
        If Not butFocus Then Me.Lab_Mark.Visible = False
    End Sub
    Private Sub ListView1_GotFocus(sender As Object, e As System.EventArgs) Handles ListView1.GotFocus
        Me.Lab_Mark.Left = Me.ListView1.Left - 1
        Me.Lab_Mark.Top = Me.ListView1.Top - 1
        Me.Lab_Mark.Width = Me.ListView1.Width + 2
        Me.Lab_Mark.Height = Me.ListView1.Height + 2
        Me.Lab_Mark.Visible = True
    End Sub
    Private Sub But_OK_Click(sender As System.Object, e As System.EventArgs) Handles But_OK.Click
        ' Writes the list back into CItem in its displayed order, 1-based; ReDim CItem(CAnz) gives
        ' indexes 0 to CAnz and only 1 to CAnz are filled. Form20ID gets the selected 1-based
        ' position, 0 when none is selected.
        CAnz = Me.ListView1.Items.Count
        ReDim CItem(CAnz)
        For a As Integer = 1 To CAnz
            CItem(a).Whois = Me.ListView1.Items(a - 1).Text
        Next
        Form20OK = True
        Form20ID = Lindex
        Me.Close()
    End Sub
    Private Sub But_ESC_Click(sender As System.Object, e As System.EventArgs) Handles But_ESC.Click
        ' Closes without writing back, so CItem and CAnz stay as they were and Form20OK keeps the
        ' False set in Form20_Load.
        Me.Close()
    End Sub
    Private Sub But_Add_Click(sender As Object, e As System.EventArgs) Handles But_Add.Click
        Call Intern_ButAdd()
        ' Add and Edit stay disabled after adding until the text changes again.
        But_Add.Enabled = False
        But_Edit.Enabled = False
    End Sub
    Private Sub But_Edit_Click(sender As Object, e As System.EventArgs) Handles But_Edit.Click
        ' Replaces the selected row's text with the trimmed input; blank input leaves the row
        ' unchanged, and a failure closes the form with a message.
        On Error Resume Next
        If Lindex > 0 Then
            If TextEdit.Text.Trim() <> "" Then
                ListView1.Items(Lindex - 1).Text = TextEdit.Text.Trim()
                ListView1.Items(Lindex - 1).Selected = True
                ListView1.Select()
                TextEdit.Text = ListView1.Items(Lindex - 1).Text
                But_Add.Enabled = False
                But_Edit.Enabled = False
                But_OK.Visible = True
            End If
        End If
        If Err.Number > 0 Then
            MSG_SHOW(Me, 1, 1, 1, "Der neue Eintrag " & ANF & TextEdit.Text & ANF & " konnte nicht geändert werden.", "")
            Me.Close()
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Swaps only the Text of the selected row and the row above it, not Tag or image, and Lindex
    ''' follows the moved text. Example: Lindex 3 swaps indexes 2 and 1, and Lindex becomes 2.
    ''' </summary>
    Private Sub But_Oben_Click(sender As Object, e As System.EventArgs) Handles But_Oben.Click
        On Error Resume Next
        butFocus = True
        If Lindex > 1 Then
            Dim Ind As Integer = Lindex - 1, Text As String
            Text = ListView1.Items(Ind).Text
            ListView1.Items(Ind).Text = ListView1.Items(Ind - 1).Text
            ListView1.Items(Ind - 1).Text = Text
            Lindex = Ind
            ListView1.Items(Lindex - 1).Selected = True
            ListView1.Select()
            TextEdit.Text = ListView1.Items(Lindex - 1).Text
            But_OK.Visible = True
        End If
        If Err.Number > 0 Then
            MSG_SHOW(Me, 1, 1, 1, "Der neue Eintrag konnte nicht nach Oben verschoben werden.", "")
            Form20OK = False
            Me.Close()
        End If
        butFocus = False
        On Error GoTo 0
    End Sub
    Private Sub But_Unten_Click(sender As Object, e As System.EventArgs) Handles But_Unten.Click
        On Error Resume Next
        butFocus = True
        ' Moving down needs a row below, so Lindex must be less than the row count. Example:
        ' Lindex 2 of 3 swaps indexes 1 and 2, and Lindex becomes 3.
        If Lindex > 0 And Lindex < ListView1.Items.Count Then
            Dim Ind As Integer = Lindex - 1, Text As String
            Text = ListView1.Items(Ind).Text
            ListView1.Items(Ind).Text = ListView1.Items(Ind + 1).Text
            ListView1.Items(Ind + 1).Text = Text
            Lindex = Ind + 2
            ListView1.Items(Lindex - 1).Selected = True
            ListView1.Select()
            TextEdit.Text = ListView1.Items(Lindex - 1).Text
            But_OK.Visible = True
        End If
        If Err.Number > 0 Then
            MSG_SHOW(Me, 1, 1, 1, "Der neue Eintrag konnte nicht nach Unten verschoben werden.", "")
            Form20OK = False
            Me.Close()
        End If
        butFocus = False
        On Error GoTo 0
    End Sub
    Private Sub But_Delete_Click(sender As Object, e As System.EventArgs) Handles But_Delete.Click
        Call Intern_Delete()
    End Sub
    Private Sub ContextC_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextC.Opening
        ' Enables the edit box menu items from its current state: Undo when the box can undo, Cut
        ' and Copy when text is selected, and Paste when the clipboard holds text.
        ContextC_Undo.Enabled = TextEdit.CanUndo
        If TextEdit.SelectedText <> "" Then
            ContextC_Cut.Enabled = True
            ContextC_Copy.Enabled = True
        Else
            ContextC_Cut.Enabled = False
            ContextC_Copy.Enabled = False
        End If
        If Clipboard.ContainsText = True Then
            ContextC_Paste.Enabled = True
        Else
            ContextC_Paste.Enabled = False
        End If
    End Sub
    Private Sub ContextC_Undo_Click(sender As System.Object, e As System.EventArgs) Handles ContextC_Undo.Click
        TextEdit.Undo()
    End Sub
    Private Sub ContextC_Cut_Click(sender As System.Object, e As System.EventArgs) Handles ContextC_Cut.Click
        TextEdit.Cut()
    End Sub
    Private Sub ContextC_Copy_Click(sender As System.Object, e As System.EventArgs) Handles ContextC_Copy.Click
        TextEdit.Copy()
    End Sub
    Private Sub ContextC_Paste_Click(sender As System.Object, e As System.EventArgs) Handles ContextC_Paste.Click
        ' Pasted text gets the same filtering as Intern_ButAdd, with semicolons and backslashes
        ' stripped and "(at)" replaced in the e-mail views, before it reaches the box.
        If Clipboard.ContainsText = True Then
            Dim s As String = Clipboard.GetText
            s = Replace(s, ";", "")
            s = Replace(s, "\", "")
            If Form20View = 3 Or Form20View = 7 Then s = Replace(s, "(at)", "@")
            TextEdit.Paste(s)
        End If
    End Sub
    Private Sub ContextLW_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextLW.Opening
        ' Copy, Delete and But_Delete are enabled only when Lindex points at an existing row.
        ContextLW_Copy.Enabled = False
        ContextLW_Delete.Enabled = False
        But_Delete.Enabled = False
        If ListView1.Items.Count > 0 Then
            If Lindex > 0 And Lindex <= ListView1.Items.Count Then
                ContextLW_Copy.Enabled = True
                ContextLW_Delete.Enabled = True
                But_Delete.Enabled = True
            End If
        End If
    End Sub
    Private Sub ContextLW_Copy_Click(sender As System.Object, e As System.EventArgs) Handles ContextLW_Copy.Click
        ' Copies the selected row's text to the clipboard as plain text; nothing happens when no
        ' row is selected.
        If Lindex > 0 And Lindex <= ListView1.Items.Count Then
            Clipboard.SetText(Me.ListView1.Items(Lindex - 1).Text, TextDataFormat.Text)
        End If
    End Sub
    Private Sub ContextLW_Delete_Click(sender As System.Object, e As System.EventArgs) Handles ContextLW_Delete.Click
        Call Intern_Delete()
    End Sub
End Class
