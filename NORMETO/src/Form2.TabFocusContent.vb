' Moves keyboard focus, and sometimes the selection, to the control in the contact form that
' matches the current tag. Tags carrying the "#_#_" marker select a row in the link list. Other
' tags go through a large Select Case on DataTag that maps each one to a single text box, combo
' box, date picker or button. In view mode with the "Anrede" tag, a pending search request held in
' Form2Text, Form2Art, Form2TextPos and Form2TextSel is first turned into a field tag, written to
' DataTag, and then cleared. Numbered phone, mobile, mail and web tags also load the chosen
' entry's Whois text and store its index in CInd before focusing.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A caller passing True makes the field-focus switch run even for "#_#_" link tags. Otherwise
    ''' the switch runs only when the tag lacks that marker or the search mapping below finds a
    ''' field.
    ''' </summary>
    Private Sub TabsFocusInhalt(Optional DataFeld As Boolean = False)
        ' Any runtime error below, such as an index beyond a list or array or a date string CDate
        ' cannot read, is swallowed and execution continues with the next statement. If an error
        ' is raised inside an If condition, that next statement is the first line of the If body.
        On Error Resume Next
        ' The tab control is made visible before any focus call, because a control whose parent is
        ' hidden reports CanFocus as False.
        TabControl1.Visible = True
        ' The "#_#_" marker means the tag names a link. The link name is whatever remains once the
        ' marker is removed.
        If Grund.DataTag.Contains("#_#_") Then
            ' With no link rows to choose from, focus falls back to the first row of the data
            ' list, if it has one.
            If ListLnk.Items.Count = 0 Then
                If ListData.CanFocus And ListData.Items.Count > 0 Then
                    ListData.Items(0).Selected = True
                    ListData.Items(0).Focused = True
                    ListData.EnsureVisible(0)
                    ListData.Focus()
                End If
            Else
                ' FundInd stays 0 when no link matches. Links are numbered from 1 to iLNK, so 0
                ' cannot be a real hit.
                Dim FundInd As Integer = 0
                Dim a As Integer
                For a = 1 To Grund.DATA(Grund.DataIndex).iLNK
                    ' The sixth Replace argument 0 is binary comparison, so the match is exact and
                    ' case-sensitive. For example, "#_#_Work" becomes "Work" and is compared with
                    ' each ILINK(a).Name.
                    If Replace(Grund.DataTag, "#_#_", "", , , 0) = Grund.DATA(Grund.DataIndex).ILINK(a).Name Then
                        FundInd = a
                        Exit For
                    End If
                Next a
                If FundInd > 0 Then
                    ' List rows count from 0 while links count from 1, so link a sits in row a-1;
                    ' a match at a = 3 selects row 2. This relies on the list showing the links in
                    ' ILINK order.
                    ListLnk.Items(FundInd - 1).Selected = True
                    ListLnk.Items(FundInd - 1).Focused = True
                    ListLnk.EnsureVisible(FundInd - 1)
                    ListLnk.Focus()
                Else
                    ' When no name matches, the first link row is selected instead.
                    ListLnk.Items(0).Selected = True
                    ListLnk.Items(0).Focused = True
                    ListLnk.EnsureVisible(0)
                    ListLnk.Focus()
                End If
            End If
        Else
            ' Plain field tags always go on to the field-focus switch.
            DataFeld = True
        End If
        ' Search mapping runs only in view mode and only when Grund.DataTag is "Anrede". A hit
        ' found here rewrites DataTag, which the switch reads later.
        If Form2View = True And Grund.DataTag = "Anrede" Then
            Dim GefunTag As String = ""
            ' A non-empty Form2Text marks a search request that has not yet been handled.
            If Form2Text <> "" Then
                Select Case Form2Art
                    Case 0
                        ' A positive position is mapped by character offset. A position of 0 falls
                        ' through to the text search in the Else branch.
                        If Form2TextPos > 0 Then
                            ' Each z value is the number of characters one field takes up in the
                            ' composed address text, including its line break or separator. Fields
                            ' left empty count as 0.
                            Dim zA, zF, zN, zT, zP, zW, zO, zM, zR As Integer
                            ' vbNewLine is CR plus LF, so each line break adds 2 characters.
                            Dim x2 As Integer = vbNewLine.Length
                            ' The post-office-box line is prefixed by "Postfach ", which adds 9
                            ' characters.
                            Dim x1 As Integer = "Postfach ".Length
                            ' The salutation line counts its trimmed text plus the line break that
                            ' follows it.
                            If Me.ComboBox1.Text <> "" Then zA = Me.ComboBox1.Text.Trim.Length + x2
                            zF = Me.Text01.Text.Trim.Length
                            zN = Me.Text02.Text.Trim.Length
                            ' First and last name share one line, and the single space between
                            ' them is counted on the first name.
                            If Me.Text01.Text.Trim <> "" And Me.Text02.Text.Trim <> "" Then zF = zF + 1
                            ' The test uses the untrimmed text while the length is trimmed, so a
                            ' field holding only spaces still contributes its 2-character line
                            ' break.
                            If Me.Text03.Text <> "" Then zT = x2 + Me.Text03.Text.Trim.Length
                            If Me.Text04.Text <> "" Then zP = x2 + Me.Text04.Text.Trim.Length
                            If Me.Text46.Text <> "" Then zO = x2 + Me.Text46.Text.Trim.Length + x1
                            ' Postcode and town share one line separated by a space. If only one
                            ' of them is filled, it gets its own line with a preceding break.
                            If Me.Text06.Text <> "" And Me.Text07.Text <> "" Then
                                zW = x2 + Me.Text06.Text.Trim.Length + 1
                                zM = Me.Text07.Text.Trim.Length
                            Else
                                If Me.Text06.Text <> "" Then zW = x2 + Me.Text06.Text.Trim.Length
                                If Me.Text07.Text <> "" Then zM = x2 + Me.Text07.Text.Trim.Length
                            End If

                            ' Region adds its trimmed text plus a trailing line break.
                            If Me.ComboBox4.Text <> "" Then zR = Me.ComboBox4.Text.Trim.Length + x2
                            Dim zA1, zF1, zN1, zT1, zP1, zO1, zW1, zM1 As Integer
                            ' These are running end offsets. Example: "Herr" gives zA = 4 + 2 = 6,
                            ' and "Max" and "Muster" give zF = 3 + 1 = 4 and zN = 6. So zA1 = 6,
                            ' zF1 = 10 and zN1 = 16, and position 8 falls in 6 To 9, the first
                            ' name.
                            zA1 = zA
                            zF1 = zA + zF
                            zN1 = zA + zF + zN
                            zT1 = zA + zF + zN + zT
                            zP1 = zA + zF + zN + zT + zP
                            zO1 = zA + zF + zN + zT + zP + zO
                            zW1 = zA + zF + zN + zT + zP + zO + zW
                            zM1 = zA + zF + zN + zT + zP + zO + zW + zM
                            Dim zR1 As Integer = zA + zF + zN + zT + zP + zO + zW + zM + zR
                            ' The first matching range wins. An empty field yields a range such as
                            ' 10 To 9, which matches nothing. A position at or beyond zR1 matches
                            ' no case and leaves GefunTag empty. The PlusCode field is not part of
                            ' this layout.
                            Select Case Form2TextPos
                                Case 0 To zA1 - 1
                                    Me.ComboBox1.Focus()
                                    GefunTag = "Anrede"
                                Case zA1 To zF1 - 1
                                    Me.Text01.Focus()
                                    GefunTag = "Vorname"
                                Case zF1 To zN1 - 1
                                    Me.Text02.Focus()
                                    GefunTag = "Nachname"
                                Case zN1 To zT1 - 1
                                    Me.Text03.Focus()
                                    GefunTag = "Ortsteil"
                                Case zT1 To zP1 - 1
                                    Me.Text04.Focus()
                                    GefunTag = "StraßeNr"
                                Case zP1 To zO1 - 1
                                    Me.Text46.Focus()
                                    GefunTag = "Postfach"
                                Case zO1 To zW1 - 1
                                    Me.Text06.Focus()
                                    GefunTag = "PLZ_Wohnort"
                                Case zW1 To zM1 - 1
                                    Me.Text07.Focus()
                                    GefunTag = "Wohnort"
                                Case zM1 To zR1 - 1
                                    Me.ComboBox4.Focus()
                                    GefunTag = "Region"
                            End Select
                        Else
                            ' Without a usable position, the selected text is searched for in the
                            ' fields instead.
                            If Form2TextSel <> "" Then
                                Dim anz As Integer = 0
                                ' Trimming keeps stray spaces picked up with the selection from
                                ' blocking a match.
                                Form2TextSel = Form2TextSel.Trim
                                ' CompareMethod.Text makes InStr case-insensitive, and a result
                                ' above 0 means found. The anz counter lets only the first field
                                ' in this fixed order win; "berg" found in both last name and town
                                ' focuses the last name.
                                If InStr(Me.ComboBox1.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.ComboBox1.Focus()
                                    anz += 1
                                    GefunTag = "Anrede"
                                End If
                                If InStr(Me.Text01.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.Text01.Focus()
                                    anz += 1
                                    GefunTag = "Vorname"
                                End If
                                If InStr(Me.Text02.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.Text02.Focus()
                                    anz += 1
                                    GefunTag = "Nachname"
                                End If
                                If InStr(Me.Text03.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.Text03.Focus()
                                    anz += 1
                                    GefunTag = "Ortsteil"
                                End If
                                If InStr(Me.Text04.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.Text04.Focus()
                                    anz += 1
                                    GefunTag = "StraßeNr"
                                End If
                                If InStr(Me.Text46.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.Text46.Focus()
                                    anz += 1
                                    GefunTag = "Postfach"
                                End If
                                If InStr(Me.Text06.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.Text06.Focus()
                                    anz += 1
                                    GefunTag = "PLZ_Wohnort"
                                End If
                                If InStr(Me.Text07.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.Text07.Focus()
                                    anz += 1
                                    GefunTag = "Wohnort"
                                End If
                                ' The PlusCode field takes part in the text search even though the
                                ' offset mapping above skips it.
                                If InStr(Me.Text08.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.Text08.Focus()
                                    anz += 1
                                    GefunTag = "PlusCode"
                                End If
                                ' This is the last check, so anz is not incremented here.
                                If InStr(Me.ComboBox4.Text, Form2TextSel, CompareMethod.Text) > 0 And anz = 0 Then
                                    Me.ComboBox4.Focus()
                                    GefunTag = "Region"
                                End If
                            End If
                        End If
                    ' Form2Art 1 targets the notes box. The hit starts at Form2TextPos and is as
                    ' long as the selected text.
                    Case 1
                        If Form2TextSel <> "" Then
                            GefunTag = "Bemerkung"
                            ' Example: position 120 with the selection "Termin" highlights
                            ' characters 120 through 125 and scrolls them into view.
                            RtfBox.SelectionStart = Form2TextPos
                            Me.RtfBox.SelectionLength = Form2TextSel.Length
                            Me.RtfBox.ScrollToCaret()
                        Else
                            ' With no selected text, the caret returns to the start and GefunTag
                            ' stays empty, so DataTag is left unchanged.
                            Me.RtfBox.SelectionStart = 0
                            Me.RtfBox.SelectionLength = 0
                            Me.RtfBox.ScrollToCaret()
                        End If
                        ' The notes box is focused in both branches.
                        Me.RtfBox.Focus()
                End Select
                ' A hit replaces DataTag and forces the field-focus switch, even if the tag was a
                ' link tag.
                If GefunTag <> "" Then
                    DataTag = GefunTag
                    DataFeld = True
                End If
            End If
        End If
        ' Both are cleared on every call, so a search request is handled at most once. A request
        ' pending outside view mode is dropped without effect.
        Form2TextSel = ""
        Form2Text = ""

        If DataFeld = True Then
            ' When MarkContextC equals 12, no field is focused.
            If MarkContextC <> 12 Then
                ' Tags containing "+#" skip the switch entirely.
                If Not DataTag.Contains("+#") Then
                    ' Each case calls Focus only when CanFocus is True, so a hidden or disabled
                    ' target is silently skipped. The switch itself never changes the selected tab
                    ' page.
                    Select Case DataTag
                        ' An empty tag, "Nichts" or "Rename" lead to the file-name box.
                        Case "Nichts", "", "Rename"

                            If FileText.CanFocus Then
                                Me.FileText.Focus()
                                If FileText.Text <> "" Then
                                    ' The selection length is cleared before the start is moved,
                                    ' which leaves the caret after the last character with nothing
                                    ' selected.
                                    FileText.SelectionLength = 0
                                    FileText.SelectionStart = FileText.TextLength
                                End If
                            End If

                        Case "Anrede"

                            If Me.ComboBox1.CanFocus Then
                                Me.ComboBox1.Focus()
                            End If

                        Case "Vorname"

                            If Me.Text01.CanFocus Then
                                Me.Text01.Focus()
                            End If

                        ' Several general tags all land on the last-name box.
                        Case "Anschrift", "Nachname", "Name", "New", "Erster", "Edit"

                            If Me.Text02.CanFocus Then
                                Me.Text02.Focus()
                            End If

                        Case "Ortsteil"

                            If Me.Text03.CanFocus Then
                                Me.Text03.Focus()
                            End If

                        Case "StraßeNr"

                            If Me.Text04.CanFocus Then
                                Me.Text04.Focus()
                            End If

                        Case "PLZ_Wohnort"

                            If Me.Text06.CanFocus Then
                                Me.Text06.Focus()
                            End If

                        Case "Wohnort"

                            If Me.Text07.CanFocus Then
                                Me.Text07.Focus()
                            End If

                        Case "PlusCode"

                            If Me.Text08.CanFocus Then
                                Me.Text08.Focus()
                            End If

                        Case "Region"

                            If Me.ComboBox4.CanFocus Then
                                Me.ComboBox4.Focus()
                            End If

                        Case "Links"

                            ' The link count here is read from DATA(DataIndex), not from
                            ' Grund.DATA as in the link branch above.
                            If DATA(DataIndex).iLNK > 0 Then
                                ListLnk.Items(0).Selected = True
                                ListLnk.Items(0).Focused = True
                                ListLnk.EnsureVisible(0)
                                ListLnk.Focus()
                            Else
                                ' With no links, the label is stretched into a frame around the
                                ' data list. For example, MarkSizeA = 2 and MarkSizeB = 4 give a
                                ' 2-pixel margin on every side.
                                Lab_Lnk.Left = ListData.Left - MarkSizeA
                                Lab_Lnk.Top = ListData.Top - MarkSizeA
                                Lab_Lnk.Width = ListData.Width + MarkSizeB
                                Lab_Lnk.Height = ListData.Height + MarkSizeB
                                Lab_Lnk.Visible = True
                                ListData.Focus()
                            End If

                        Case "Ordner"
                            If Me.ButSet_Folder.CanFocus Then
                                Me.ButSet_Folder.Focus()
                            End If

                        Case "Tags"
                            If Me.Text66.CanFocus Then
                                Me.Text66.Focus()
                            End If

                        Case "Privat", "pTelefon"

                            If Me.ComboPTelefon.CanFocus Then
                                Me.ComboPTelefon.Focus()
                            End If

                        Case "pMobil"

                            If Me.ComboPMobil.CanFocus Then
                                Me.ComboPMobil.Focus()
                            End If

                        Case "pEmail"

                            If Me.ComboPMail.CanFocus Then
                                Me.ComboPMail.Focus()
                            End If

                        Case "pWebsite"

                            If Me.ComboPWeb.CanFocus Then
                                Me.ComboPWeb.Focus()
                            End If

                        ' Numbered tags pick one of up to ten stored private phone entries.
                        Case "pTANZ1", "pTANZ2", "pTANZ3", "pTANZ4", "pTANZ5", "pTANZ6", "pTANZ7", "pTANZ8", "pTANZ9", "pTANZ10"

                            ' Stripping the prefix leaves the number, so "pTANZ4" gives 4. That
                            ' number becomes CInd and selects which entry's Whois text fills the
                            ' combo box.
                            Dim tI As Integer = CInt(Replace(DataTag, "pTANZ", "", , , 0))
                            CInd = tI
                            ' If the index lies beyond the array, the error is skipped, the combo
                            ' keeps its old text and focus is still attempted.
                            Me.ComboPTelefon.Text = DATA(DataIndex).pPTelefon(tI).Whois
                            If Me.ComboPTelefon.CanFocus Then
                                Me.ComboPTelefon.Focus()
                            End If

                        Case "pMANZ1", "pMANZ2", "pMANZ3", "pMANZ4", "pMANZ5", "pMANZ6", "pMANZ7", "pMANZ8", "pMANZ9", "pMANZ10"

                            ' Same scheme for private mobile entries: "pMANZ2" gives index 2.
                            Dim tI As Integer = CInt(Replace(DataTag, "pMANZ", "", , , 0))
                            CInd = tI
                            Me.ComboPMobil.Text = DATA(DataIndex).pPMobil(tI).Whois
                            If Me.ComboPMobil.CanFocus Then
                                Me.ComboPMobil.Focus()
                            End If

                        Case "pFax"

                            If Me.Text21.CanFocus Then
                                Me.Text21.Focus()
                            End If

                        Case "pEANZ1", "pEANZ2", "pEANZ3", "pEANZ4", "pEANZ5", "pEANZ6", "pEANZ7", "pEANZ8", "pEANZ9", "pEANZ10"

                            ' Same scheme for private mail entries.
                            Dim tI As Integer = CInt(Replace(DataTag, "pEANZ", "", , , 0))
                            CInd = tI
                            Me.ComboPMail.Text = DATA(DataIndex).pPEMail(tI).Whois
                            If Me.ComboPMail.CanFocus Then
                                Me.ComboPMail.Focus()
                            End If

                        Case "pWANZ1", "pWANZ2", "pWANZ3", "pWANZ4", "pWANZ5", "pWANZ6", "pWANZ7", "pWANZ8", "pWANZ9", "pWANZ10"

                            ' Same scheme for private website entries.
                            Dim tI As Integer = CInt(Replace(DataTag, "pWANZ", "", , , 0))
                            CInd = tI
                            Me.ComboPWeb.Text = DATA(DataIndex).pPWeb(tI).Whois
                            If Me.ComboPWeb.CanFocus Then
                                Me.ComboPWeb.Focus()
                            End If

                        Case "gFirma", "Geschäftlich"

                            If Me.Text40.CanFocus Then
                                Me.Text40.Focus()
                            End If

                        Case "gAbteilung"

                            If Me.Text41.CanFocus Then
                                Me.Text41.Focus()
                            End If

                        Case "gStrasseNr"

                            If Me.Text45.CanFocus Then
                                Me.Text45.Focus()
                            End If

                        Case "Postfach"

                            If Me.Text46.CanFocus Then
                                Me.Text46.Focus()
                            End If

                        Case "Postfach_PLZ"

                            If Me.Text47.CanFocus Then
                                Me.Text47.Focus()
                            End If

                        Case "Postfach_ORT"

                            If Me.Text48.CanFocus Then
                                Me.Text48.Focus()
                            End If

                        Case "gTelefon"

                            If Me.ComboGTelefon.CanFocus Then
                                Me.ComboGTelefon.Focus()
                            End If

                        Case "gMobil"

                            If Me.ComboGMobil.CanFocus Then
                                Me.ComboGMobil.Focus()
                            End If

                        Case "gFax"

                            If Me.Text43.CanFocus Then
                                Me.Text43.Focus()
                            End If

                        Case "gEmail"

                            If Me.ComboGMail.CanFocus Then
                                Me.ComboGMail.Focus()
                            End If

                        Case "gWebsite"

                            If Me.ComboGWeb.CanFocus Then
                                Me.ComboGWeb.Focus()
                            End If

                        Case "gTANZ1", "gTANZ2", "gTANZ3", "gTANZ4", "gTANZ5", "gTANZ6", "gTANZ7", "gTANZ8", "gTANZ9", "gTANZ10"

                            ' The business numbered tags repeat the same scheme against the
                            ' g-prefixed arrays.
                            Dim tI As Integer = CInt(Replace(DataTag, "gTANZ", "", , , 0))
                            CInd = tI
                            Me.ComboGTelefon.Text = DATA(DataIndex).gGTelefon(tI).Whois
                            If Me.ComboGTelefon.CanFocus Then
                                Me.ComboGTelefon.Focus()
                            End If

                        Case "gMANZ1", "gMANZ2", "gMANZ3", "gMANZ4", "gMANZ5", "gMANZ6", "gMANZ7", "gMANZ8", "gMANZ9", "gMANZ10"

                            Dim tI As Integer = CInt(Replace(DataTag, "gMANZ", "", , , 0))
                            CInd = tI
                            Me.ComboGMobil.Text = DATA(DataIndex).gGMobil(tI).Whois
                            If Me.ComboGMobil.CanFocus Then
                                Me.ComboGMobil.Focus()
                            End If

                        Case "gEANZ1", "gEANZ2", "gEANZ3", "gEANZ4", "gEANZ5", "gEANZ6", "gEANZ7", "gEANZ8", "gEANZ9", "gEANZ10"

                            Dim tI As Integer = CInt(Replace(DataTag, "gEANZ", "", , , 0))
                            CInd = tI
                            Me.ComboGMail.Text = DATA(DataIndex).gGEmail(tI).Whois
                            If Me.ComboGMail.CanFocus Then
                                Me.ComboGMail.Focus()
                            End If

                        Case "gWANZ1", "gWANZ2", "gWANZ3", "gWANZ4", "gWANZ5", "gWANZ6", "gWANZ7", "gWANZ8", "gWANZ9", "gWANZ10"

                            Dim tI As Integer = CInt(Replace(DataTag, "gWANZ", "", , , 0))
                            CInd = tI
                            Me.ComboGWeb.Text = DATA(DataIndex).gGWEB(tI).Whois
                            If Me.ComboGWeb.CanFocus Then
                                Me.ComboGWeb.Focus()
                            End If

                        ' "Bank" shares Text71 with "IBAN".
                        Case "Bank"

                            If Me.Text71.CanFocus Then
                                Me.Text71.Focus()
                            End If

                        Case "Geldinstitut"

                            If Me.Text70.CanFocus Then
                                Me.Text70.Focus()
                            End If

                        Case "IBAN"

                            If Me.Text71.CanFocus Then
                                Me.Text71.Focus()
                            End If

                        Case "BIC"

                            If Me.Text72.CanFocus Then
                                Me.Text72.Focus()
                            End If

                        Case "Mandat"

                            If Me.Text73.CanFocus Then
                                Me.Text73.Focus()
                            End If

                        Case "BLZ"

                            If Me.Text74.CanFocus Then
                                Me.Text74.Focus()
                            End If

                        Case "Konto"

                            If Me.Text75.CanFocus Then
                                Me.Text75.Focus()
                            End If

                        Case "Bemerkung"

                            If Me.RtfBox.CanFocus Then
                                Me.RtfBox.Focus()
                            End If

                        Case "Geburtstag"

                            If Me.DateTimePicker1.CanFocus Then
                                Me.DateTimePicker1.Focus()
                                If DATA(DataIndex).Geburtstag <> "" Then
                                    ' The stored birthday is a string converted with CDate after
                                    ' the picker has focus. If conversion fails, TDate stays at
                                    ' its default date, the assignment then falls below the
                                    ' picker's minimum and is skipped, so the picker keeps its
                                    ' previous value.
                                    Dim TDate As Date = CDate(DATA(DataIndex).Geburtstag)
                                    DateTimePicker1.Value = TDate
                                End If
                            End If

                        Case "Todestag"

                            If Me.DateTimePicker4.CanFocus Then
                                Me.DateTimePicker4.Focus()
                                If DATA(DataIndex).TodesTag <> "" Then
                                    ' Same conversion for the date of death, with the same outcome
                                    ' on an unreadable string.
                                    Dim TDate As Date = CDate(DATA(DataIndex).TodesTag)
                                    DateTimePicker4.Value = TDate
                                End If
                            End If

                        Case "Geburtsname", "Sonstiges"

                            If Me.Text65.CanFocus Then
                                Me.Text65.Focus()
                            End If

                        Case "Geburtsort"

                            If Me.Text62.CanFocus Then
                                Me.Text62.Focus()
                            End If

                        Case "Geschlecht"

                            If Me.ComboBox9.CanFocus Then
                                Me.ComboBox9.Focus()
                            End If

                        ' Numbered extra fields map one-to-one onto edit boxes, with "Zusatz-A",
                        ' "Zusatz-B" and "Zusatz-C" aliasing Feld1, Feld7 and Feld13.
                        Case "Feld1", "Zusatz-A"

                            If Me.EditText1.CanFocus Then
                                Me.EditText1.Focus()
                            End If

                        Case "Feld2"

                            If Me.EditText2.CanFocus Then
                                Me.EditText2.Focus()
                            End If

                        Case "Feld3"

                            If Me.EditText3.CanFocus Then
                                Me.EditText3.Focus()
                            End If

                        Case "Feld4"

                            If Me.EditText4.CanFocus Then
                                Me.EditText4.Focus()
                            End If

                        Case "Feld5"

                            If Me.EditText5.CanFocus Then
                                Me.EditText5.Focus()
                            End If

                        Case "Feld6"

                            If Me.EditText6.CanFocus Then
                                Me.EditText6.Focus()
                            End If

                        Case "Feld7", "Zusatz-B"

                            If Me.Text80.CanFocus Then
                                Me.Text80.Focus()
                            End If

                        Case "Feld8"

                            If Me.Text81.CanFocus Then
                                Me.Text81.Focus()
                            End If

                        Case "Feld9"

                            If Me.Text82.CanFocus Then
                                Me.Text82.Focus()
                            End If

                        Case "Feld10"

                            If Me.Text83.CanFocus Then
                                Me.Text83.Focus()
                            End If

                        Case "Feld11"

                            If Me.Text84.CanFocus Then
                                Me.Text84.Focus()
                            End If

                        Case "Feld12"

                            If Me.Text85.CanFocus Then
                                Me.Text85.Focus()
                            End If

                        Case "Feld13", "Zusatz-C"

                            If Me.Text90.CanFocus Then
                                Me.Text90.Focus()
                            End If

                        Case "Feld14"

                            If Me.Text91.CanFocus Then
                                Me.Text91.Focus()
                            End If

                        Case "Feld15"

                            If Me.Text92.CanFocus Then
                                Me.Text92.Focus()
                            End If

                        Case "Feld16"

                            If Me.Text93.CanFocus Then
                                Me.Text93.Focus()
                            End If

                        Case "Feld17"

                            If Me.Text94.CanFocus Then
                                Me.Text94.Focus()
                            End If

                        Case "Feld18"

                            If Me.Text95.CanFocus Then
                                Me.Text95.Focus()
                            End If

                        ' All photo tags focus the add-picture button.
                        Case "FotoName", "Foto", "FotoFile"
                            If Me.But_Pic_Add.CanFocus Then
                                Me.But_Pic_Add.Focus()
                            End If

                        ' Any unlisted tag falls back to the salutation combo box.
                        Case Else

                            If Me.ComboBox1.CanFocus Then
                                Me.ComboBox1.Focus()
                            End If

                    End Select
                End If
            End If
        End If

        ' The error handler is switched off before returning, so errors are no longer suppressed.
        On Error GoTo 0
    End Sub

End Class
