' Handles clipboard editing and key filtering for the form's rich text and combo boxes. Cut, paste
' and format helpers first save a one-step undo snapshot in the shared Mark fields: text,
' selection start and length, MarkSet, and MarkContextC copied into MarkIndex. SelUndoComboBox
' later writes that snapshot back into a combo box once, while the copy helpers and the list-paste
' helper clear MarkSet instead. Pasted combo text has separator characters replaced, and the list
' variant adds a new entry at the top of the item list unless the same entry already exists. Most
' KeyPress handlers use KeyPress_NoKeys to block quote and semicolon keys, move focus to a fixed
' next field on Enter and, when ASet.f7_chkUpper is on, uppercase a letter typed into an empty
' field or after a space; ComboPTelefon, ComboPMobil and ComboPMail pass their keys to
' But_ListEdit instead.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form


#Region " Cut, Copy, Paste, Undo "

    ''' <summary>
    ''' The snapshot is taken before Cut so MarkTextUndo holds the text as it was before removal.
    ''' With no selection nothing is recorded and any earlier snapshot stays. Because of On Error
    ''' Resume Next a failing Cut is skipped, but MarkSet has already been set True.
    ''' </summary>
    Private Sub SelCutRichBox(ByRef fRich As RichTextBox)
        On Error Resume Next
        If fRich.SelectionLength > 0 Then
            MarkIndex = MarkContextC
            MarkTextUndo = fRich.Text
            MarkSelStart = fRich.SelectionStart
            MarkSelLength = fRich.SelectionLength
            MarkSet = True
            fRich.Cut()
            ' Runs after Cut, so Menu_Set receives whatever is still selected once the cut text is
            ' gone.
            Menu_Set(fRich.SelectedText)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Only copies; unlike SelCopyComboBox it leaves MarkSet and the saved snapshot untouched.
    ''' </summary>
    Private Sub SelCopyRichBox(ByRef fRich As RichTextBox)
        On Error Resume Next
        If fRich.SelectionLength > 0 Then
            fRich.Copy()
            Menu_Set(fRich.SelectedText)
        End If
        On Error GoTo 0
    End Sub

    Private Sub SelPasteRichBox(ByRef fRich As RichTextBox)
        On Error Resume Next

        ' The snapshot is taken only when the clipboard holds text, so an empty paste keeps any
        ' earlier snapshot.
        Dim fPaste As String = Clipboard.GetText
        If fPaste <> "" Then
            MarkIndex = MarkContextC
            MarkTextUndo = fRich.Text
            MarkSelStart = fRich.SelectionStart
            MarkSelLength = fRich.SelectionLength
            MarkSet = True

            Dim Fmt As DataFormats.Format
            ' Pasting in the UnicodeText format inserts the clipboard contents as plain text, not
            ' in any rich format the clipboard may also carry.
            Fmt = DataFormats.GetFormat(DataFormats.UnicodeText)

            fRich.Paste(Fmt)
            Menu_Set(fRich.SelectedText)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Records the same snapshot as cut and paste but changes nothing itself. It has no error trap,
    ''' so an exception here reaches the caller.
    ''' </summary>
    Private Sub SelFormatRichbox(ByRef fRich As RichTextBox)

        MarkIndex = MarkContextC
        MarkTextUndo = fRich.Text
        MarkSelStart = fRich.SelectionStart
        MarkSelLength = fRich.SelectionLength
        MarkSet = True
    End Sub

    ''' <summary>
    ''' Writes the last snapshot into the passed combo box and clears MarkSet, so a second undo does
    ''' nothing until a new snapshot is taken. MarkIndex is not checked, so the snapshot goes into
    ''' whichever box is passed.
    ''' </summary>
    Private Sub SelUndoComboBox(ByRef cText As ComboBox)
        If MarkSet = True Then
            cText.Text = MarkTextUndo
            ' The selection is restored after the text, so it applies to the restored string.
            cText.SelectionStart = MarkSelStart
            cText.SelectionLength = MarkSelLength
            MarkSet = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the selection to the clipboard and then deletes it. The undo snapshot is taken first,
    ''' so SelUndoComboBox can bring the text back.
    ''' </summary>
    Private Sub SelCutComboBox(ByRef cText As ComboBox)

        On Error Resume Next        '    nur minimal optimiert 17.02.09

        If cText.Text.Length > 0 Then

            If cText.SelectionLength > 0 Then
                MarkIndex = MarkContextC
                MarkTextUndo = cText.Text
                MarkSelStart = cText.SelectionStart
                MarkSelLength = cText.SelectionLength
                MarkSet = True

                Clipboard.Clear()
                ' Err.Clear directly before SetText makes Err.Number reflect only the clipboard
                ' write. The selection is deleted only if it reached the clipboard. On failure the
                ' text stays, but the snapshot remains set.
                Err.Clear()
                Clipboard.SetText(cText.SelectedText)

                If Err.Number = 0 Then cText.SelectedText = ""
            End If
        End If

        ' Runs even when nothing was cut, so menus are refreshed on every call.
        Menu_Set(cText.SelectedText)
        On Error GoTo 0

    End Sub

    Private Sub SelCopyComboBox(ByRef cText As ComboBox)

        On Error Resume Next        '    nur minimal optimiert 17.02.09

        If cText.Text.Length > 0 Then

            If cText.SelectionLength > 0 Then

                ' Copying discards any pending undo snapshot. An empty box or an empty selection
                ' leaves both the clipboard and MarkSet as they were.
                MarkSet = False

                Clipboard.Clear()
                Clipboard.SetText(cText.SelectedText)
            End If
        End If

        Menu_Set(cText.SelectedText)
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Inserts cleaned clipboard text at the caret, or in place of the selection, and then puts the
    ''' caret after it.
    ''' </summary>
    Private Sub SelPasteComboBox(ByRef cText As ComboBox)
        Dim rStart As Integer
        Dim rPaste As String


        On Error Resume Next        '    nur minimal optimiert 17.02.09
        ' rStart is read before the text is changed, because assigning Text below moves the caret.
        ' rStart is needed for the final caret position.
        rStart = cText.SelectionStart
        ' Semicolons, the ANF value and backslashes become spaces, and CR LF pairs are removed.
        ' For example, clipboard "a;b" CRLF "c\d" gives "a bc d". A lone CR or LF is left in.
        rPaste = Replace(Clipboard.GetText, ";", " ")
        rPaste = Replace(rPaste, ANF, " ")
        rPaste = Replace(rPaste, "\", " ")
        rPaste = Replace(rPaste, vbCrLf, "")


        ' The snapshot is taken unconditionally, even when the clipboard text is empty.
        MarkIndex = MarkContextC
        MarkTextUndo = cText.Text
        MarkSelStart = cText.SelectionStart
        MarkSelLength = cText.SelectionLength
        MarkSet = True

        '                                                       einfügen
        If cText.Text.Length = 0 Then
            cText.Text = rPaste
        Else
            ' With no selection the text is split at the caret. For example, text "Hello", rStart
            ' 2 and paste "XY" give Mid 1..2 "He" & "XY" & Mid from 3 "llo", which is "HeXYllo".
            If cText.SelectionLength = 0 Then
                If rStart = 0 Then
                    cText.Text = rPaste & cText.Text
                Else
                    cText.Text = Mid(cText.Text, 1, rStart) & rPaste & Mid(cText.Text, rStart + 1, cText.Text.Length - rStart)
                End If
            Else
                ' With a selection, assigning SelectedText replaces it, and rStart still marks
                ' where it began.
                cText.SelectedText = rPaste
            End If
        End If

        ' Puts the caret just past the inserted text; in the example, 2 + 2 = 4, so the caret sits
        ' after "XY".
        cText.SelectionStart = rStart + rPaste.Length
        Menu_Set(cText.SelectedText)        '    Menues setzen autom. 17.01.2009
        On Error GoTo 0
    End Sub

    '   Kopieren und Einfügen in ComboBox mit Auswahl
    '   -----------------------------------------------------------------------------------------------------------------------------------------
    Private Sub SelCopyComboBoxTab(ByRef cText As ComboBox)
        ' Copies the whole combo text, not just the selection, and clears MarkSet. Menu_Set also
        ' gets the whole text.
        On Error Resume Next        '    nur minimal optimiert 17.02.09

        If cText.Text.Length > 0 Then

            MarkSet = False

            Clipboard.Clear()
            Clipboard.SetText(cText.Text)

        End If

        Menu_Set(cText.Text)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Adds cleaned clipboard text as a new first list item and makes it the box text, unless an
    ''' item with the same text already exists. Empty clipboard text is not rejected; unless an
    ''' empty item exists, it is added like any other entry.
    ''' </summary>
    Private Sub SelPasteComboBoxTab(ByRef cText As ComboBox)
        Dim hZähl As Integer
        Dim cItems As Integer
        Dim rPaste As String
        Dim ListArray() As String
        Dim ixw As Integer

        On Error Resume Next
        cItems = cText.Items.Count
        ' Trim runs after the semicolon replacement, so edge semicolons, now spaces, are trimmed
        ' too. A backslash or ANF at an edge is replaced after the trim and stays as a space. Line
        ' breaks are not removed here.
        rPaste = Replace(Clipboard.GetText, ";", " ")
        'Trim-Befehl löscht die vorderen und hinteren Leerzeichen
        rPaste = Replace(rPaste.Trim, "\", " ")
        rPaste = Replace(rPaste, ANF, " ")
        ' Only in contexts 22 and 44 is "(at)" turned into "@"; elsewhere it stays literal.
        If MarkContextC = 22 Or MarkContextC = 44 Then  '17.04.13
            rPaste = Replace(rPaste, "(at)", "@")
        End If

        ' Unlike the plain paste, the snapshot is emptied and MarkSet is cleared, so
        ' SelUndoComboBox cannot revert this list change.
        MarkIndex = MarkContextC
        MarkTextUndo = ""
        MarkSelStart = 0
        MarkSelLength = 0
        MarkSet = False

        ' Each item's ToString is compared exactly: case-sensitive and untrimmed. ixw ends as the
        ' last matching index plus one, so 0 means no match. For example, items "A", "B" and paste
        ' "B" give ixw 2.
        For hZähl = 0 To cItems - 1  '11.03.13
            If cText.Items.Item(hZähl).ToString = rPaste Then
                ixw = hZähl + 1
            End If
        Next hZähl


        If ixw > 0 Then
            ' A duplicate only shows this message; the list and the text stay as they were.
            MSG_SHOW(Me, 1, 1, 1, "Der neue Eintrag " & ANF & rPaste & ANF & " ist bereits vorhanden.", "")
        Else

            ' ReDim with cItems gives indexes 0 to cItems. Slot 0 is unused, so item i-1 is stored
            ' at index i. Items are trimmed while copied, so the rebuilt list can differ in
            ' spacing from the old one.
            ReDim ListArray(cItems)
            For hZähl = 1 To cItems
                ListArray(hZähl) = cText.Items.Item(hZähl - 1).ToString.Trim
            Next hZähl
            cText.Items.Clear()

            '                                               neu in Liste aufbauen
            cText.Items.Add(rPaste)
            ' The new entry is added first and the old items follow in their former order. For
            ' example, "A", "B" plus paste "C" gives "C", "A", "B".
            For hZähl = 1 To cItems
                cText.Items.Add(ListArray(hZähl))
            Next hZähl

            '    Combo-Text setzen        01.04.13 siehe Test: Auswahl alt wird nach Close eingetragen
            cText.Text = rPaste
            ' Combo_Edit is set and But_OK_AN is called only when an entry was actually added.
            Combo_Edit = True

            Menu_Set(cText.Text)
            But_OK_AN()
            On Error GoTo 0
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Returns True only when the string is longer than six characters and its first five
    ''' characters are all ASCII digits. For example, "12345 Town" gives True, "1234 Town" gives
    ''' False because only four digits are found, and "12345X" gives False because its length is
    ''' exactly 6.
    ''' </summary>
    Private Function Get_PLZWohnort(ByVal uBeides As String) As Boolean
        Dim hZähl As Integer
        Dim hZahl As Integer = 0
        Dim hPLZWohnort As String
        hPLZWohnort = uBeides
        Get_PLZWohnort = False
        '           PLZ Wohnort
        If hPLZWohnort.Length > 6 Then
            ' Mid is 1-based here. hZahl counts digits among positions 1 to 5, so it reaches 5
            ' only when every one of them is a digit.
            For hZähl = 1 To 5
                Select Case Mid(hPLZWohnort, hZähl, 1)
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                        hZahl += 1
                        If hZahl = 5 Then
                            Get_PLZWohnort = True
                        End If
                End Select
            Next hZähl
        End If
    End Function

    ''' <summary>
    ''' Returns True for a key that must be blocked, otherwise the incoming HandleStatus. It only
    ''' ever adds blocking: a status that is already True stays True. For example, HandleStatus
    ''' False with KeyID 59 (;) returns True. Codes 47 (/) and 92 (\) are blocked only when
    ''' WithSlash is True.
    ''' </summary>
    Private Function KeyPress_NoKeys(ByVal HandleStatus As Boolean, ByVal KeyID As Integer, Optional ByVal WithSlash As Boolean = False) As Boolean

        KeyPress_NoKeys = HandleStatus

        If WithSlash = True Then
            If KeyID = 47 Then KeyPress_NoKeys = True '       "/"
            If KeyID = 92 Then KeyPress_NoKeys = True '       "\"
        End If

        If KeyID = 34 Then KeyPress_NoKeys = True '       "
        If KeyID = 59 Then KeyPress_NoKeys = True '       ;
    End Function

    ''' <summary>
    ''' Key filter for FileText. Enter is swallowed without moving focus, quote, semicolon and both
    ''' slashes are blocked, and the optional auto-capitalization applies.
    ''' </summary>
    Private Sub FileText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FileText.KeyPress

        '            kein Slash, Backslash, doppelte Anführungszeichen und Semikolon
        On Error Resume Next
        ' Writes each key code to the debug output; this has no effect on the input.
        Debug.Print("Asc(e.KeyChar) " & Asc(e.KeyChar))


        '        13             irgnorieren

        If Asc(e.KeyChar) = 13 Then        ':       Return
            e.Handled = True
        Else

            ' WithSlash True makes this the only handler shown here that also blocks / and \.
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), True)

            ' Asc returns the code in the current ANSI code page, so 252, 228 and 246 match the
            ' umlauts only where that page maps them so. Uppercase letters and other characters
            ' are typed unchanged.
            If ASet.f7_chkUpper Then
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe  '18.01.09 - 11.09.09

                '           erstes Zeichen
                If FileText.Text.Length = 0 Or FileText.SelectionLength = FileText.Text.Length Then

                    '    Wandlung Gross    97 (a)    122 (z)    252 (ü)    228 (ä)    246 (ö)
                    '                      65 (A)     90 (Z)     220 (Ü)     196 (Ä)     214 (Ö)
                    Select Case Asc(e.KeyChar)
                        ' When the field is empty or fully selected, the lowercase letter replaces
                        ' the whole text as one uppercase character, and the caret moves to the
                        ' end.
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            FileText.Text = e.KeyChar.ToString.ToUpper
                            FileText.SelectionStart = FileText.Text.Length

                    End Select
                Else
                    '          Wort nach einem Blank groß schreiben
                    If FileText.SelectionStart > 1 AndAlso FileText.Text.Substring(FileText.SelectionStart - 1, 1) = " " Then
                        ' SelectionStart > 1 excludes caret position 1. For text "ab " with the
                        ' caret at 3, the character at index 2 is a space, so a typed "c" becomes
                        ' "C".
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                ' Assigning SelectedText replaces any selection with the uppercase
                                ' letter. The key itself was suppressed above, so it is not typed
                                ' a second time.
                                FileText.SelectedText = e.KeyChar.ToString.ToUpper

                        End Select
                    End If
                End If
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe
            End If
        End If
        ' Set after every key press, including Enter and blocked keys.
        FileTextNoAuto = True
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Key filter for ComboBox1. In an empty box, H, F or D fill in a fixed salutation. Enter moves
    ''' focus to Text03, quote and semicolon are blocked, and the optional auto-capitalization
    ''' applies.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        '            kein Semikolon, (\ nicht nötig)                         03.07 bei 1.04 ist er dennoch vorhanden
        '           4005                    Textbox keyhit - Verhalten:     Übergang zu nächstem Feld bei "Enter"
        On Error Resume Next

        ' Runs before the Enter and capitalization checks. After "Herr" is filled in, the text
        ' length is 4 and nothing is selected, so the first-character branch below is skipped. The
        ' character before the caret is "r", not a space, so the key is not processed twice.
        If ComboBox1.Text.Length = 0 Then
            '       Anrede
            Select Case Asc(e.KeyChar)
                Case 72, 104 'H,h
                    e.Handled = True
                    ComboBox1.Text = "Herr"
                    ComboBox1.SelectionLength = 0
                    ComboBox1.SelectionStart = ComboBox1.Text.Length

                Case 70, 102 'F,f
                    e.Handled = True
                    ComboBox1.Text = "Frau"
                    ComboBox1.SelectionLength = 0
                    ComboBox1.SelectionStart = ComboBox1.Text.Length
                Case 68, 100 'D,d
                    e.Handled = True
                    ComboBox1.Text = "Dr."
                    ComboBox1.SelectionLength = 0
                    ComboBox1.SelectionStart = ComboBox1.Text.Length

                ' E, G, e and g have an empty case, so they are typed like any other key.
                Case 69, 71, 101, 103
            End Select
        End If

        If Asc(e.KeyChar) = 13 Then     ':       Return
            ' CanFocus is checked so Enter does nothing when the target cannot take focus; the key
            ' is still swallowed.
            If Text03.CanFocus Then Text03.Focus()
            e.Handled = True

        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar))

            If ASet.f7_chkUpper Then
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe  '18.01.09

                '           erstes Zeichen
                If ComboBox1.Text.Length = 0 Or ComboBox1.SelectionLength = ComboBox1.Text.Length Then
                    '    Wandlung Gross    97 (a)    122 (z)    252 (ü)    228 (ä)    246 (ö)
                    '                      65 (A)     90 (Z)     220 (Ü)     196 (Ä)     214 (Ö)
                    '                 ste Zeichen
                    Select Case Asc(e.KeyChar)
                        ' Same first-character capitalization as in FileText, applied to
                        ' ComboBox1.
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            ComboBox1.Text = e.KeyChar.ToString.ToUpper
                            ComboBox1.SelectionStart = ComboBox1.Text.Length

                    End Select
                Else
                    '          Wort nach einem Blank groß schreiben
                    If ComboBox1.SelectionStart > 1 AndAlso ComboBox1.Text.Substring(ComboBox1.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                ComboBox1.SelectedText = e.KeyChar.ToString.ToUpper

                        End Select
                    End If
                End If
            End If
        End If
        '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Enter moves focus to ComboBox1. Quote and semicolon are blocked, but slashes are allowed.
    ''' </summary>
    Private Sub Text01_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text01.KeyPress

        On Error Resume Next

        If Asc(e.KeyChar) = 13 Then     ':       Return kein Semikolon
            If ComboBox1.CanFocus Then ComboBox1.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar))

            If ASet.f7_chkUpper Then
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe  '18.01.09

                '           erstes Zeichen
                If Text01.Text.Length = 0 Or Text01.SelectionLength = Text01.Text.Length Then       '                       letztes Zeichen
                    '    Wandlung Gross    97 (a)    122 (z)    252 (ü)    228 (ä)    246 (ö)
                    '                      65 (A)     90 (Z)     220 (Ü)     196 (Ä)     214 (Ö)
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text01.Text = e.KeyChar.ToString.ToUpper
                            Text01.SelectionStart = Text01.Text.Length

                    End Select
                Else
                    '          Wort nach einem Blank groß schreiben
                    If Text01.SelectionStart > 1 AndAlso Text01.Text.Substring(Text01.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text01.SelectedText = e.KeyChar.ToString.ToUpper

                        End Select
                    End If
                End If
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe
            End If
            On Error GoTo 0
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to Text01. Together with the other handlers this gives the chain Text02, Text01,
    ''' ComboBox1, Text03, Text04, Text46.
    ''' </summary>
    Private Sub Text02_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text02.KeyPress
        '            kein Semikolon, kein Anführungszeichen
        On Error Resume Next
        ' Writes each key code to the debug output only.
        Debug.Print("Asc(e.KeyChar) " & Asc(e.KeyChar))


        '        13             irgnorieren

        If Asc(e.KeyChar) = 13 Then     ':       Return
            If Text01.CanFocus Then Text01.Focus()
            e.Handled = True
        Else

            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar))

            If ASet.f7_chkUpper Then
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe  '18.01.09

                '           erstes Zeichen
                If Text02.Text.Length = 0 Or Text02.SelectionLength = Text02.Text.Length Then
                    '    Wandlung Gross    97 (a)    122 (z)    252 (ü)    228 (ä)    246 (ö)
                    '                      65 (A)     90 (Z)     220 (Ü)     196 (Ä)     214 (Ö)
                    '                 ste Zeichen
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text02.Text = e.KeyChar.ToString.ToUpper
                            Text02.SelectionStart = Text02.Text.Length

                    End Select
                Else
                    '          Wort nach einem Blank groß schreiben
                    If Text02.SelectionStart > 1 AndAlso Text02.Text.Substring(Text02.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text02.SelectedText = e.KeyChar.ToString.ToUpper

                        End Select
                    End If
                End If
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe
            End If
            On Error GoTo 0
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to Text04. This handler has no On Error Resume Next, so an exception here is not
    ''' suppressed.
    ''' </summary>
    Private Sub Text03_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text03.KeyPress
        '            kein Semikolon, kein Anführungszeichen

        '        13             irgnorieren

        If Asc(e.KeyChar) = 13 Then     ':       Return
            If Text04.CanFocus Then Text04.Focus()
            e.Handled = True
        Else

            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar))

            If ASet.f7_chkUpper Then
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe  '18.01.09

                '           erstes Zeichen
                If Text03.Text.Length = 0 Or Text03.SelectionLength = Text03.Text.Length Then
                    '    Wandlung Gross    97 (a)    122 (z)    252 (ü)    228 (ä)    246 (ö)
                    '                      65 (A)     90 (Z)     220 (Ü)     196 (Ä)     214 (Ö)
                    '                 ste Zeichen
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text03.Text = e.KeyChar.ToString.ToUpper
                            Text03.SelectionStart = Text03.Text.Length

                    End Select
                Else
                    '          Wort nach einem Blank groß schreiben
                    If Text03.SelectionStart > 1 AndAlso Text03.Text.Substring(Text03.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text03.SelectedText = e.KeyChar.ToString.ToUpper

                        End Select
                    End If
                End If
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to Text46, the last field of the first Enter chain.
    ''' </summary>
    Private Sub Text04_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text04.KeyPress
        '            kein Semikolon, kein Anführungszeichen
        On Error Resume Next

        '        13             irgnorieren

        If Asc(e.KeyChar) = 13 Then     ':       Return
            If Text46.CanFocus Then Text46.Focus()
            e.Handled = True
        Else

            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar))

            If ASet.f7_chkUpper Then
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe  '18.01.09

                '           erstes Zeichen
                If Text04.Text.Length = 0 Or Text04.SelectionLength = Text04.Text.Length Then
                    '    Wandlung Gross    97 (a)    122 (z)    252 (ü)    228 (ä)    246 (ö)
                    '                      65 (A)     90 (Z)     220 (Ü)     196 (Ä)     214 (Ö)
                    '                 ste Zeichen
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text04.Text = e.KeyChar.ToString.ToUpper
                            Text04.SelectionStart = Text04.Text.Length

                    End Select
                Else
                    '          Wort nach einem Blank groß schreiben
                    If Text04.SelectionStart > 1 AndAlso Text04.Text.Substring(Text04.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text04.SelectedText = e.KeyChar.ToString.ToUpper

                        End Select
                    End If
                End If
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Enter moves to Text07. This starts the chain Text06, Text07, ComboBox4, Text08.
    ''' </summary>
    Private Sub Text06_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text06.KeyPress
        '            kein Semikolon, kein Anführungszeichen
        On Error Resume Next

        '        13             irgnorieren

        If Asc(e.KeyChar) = 13 Then     ':       Return
            If Text07.CanFocus Then Text07.Focus()
            e.Handled = True
        Else

            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar))

            If ASet.f7_chkUpper Then
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe  '18.01.09

                '           erstes Zeichen
                If Text06.Text.Length = 0 Or Text06.SelectionLength = Text06.Text.Length Then
                    '    Wandlung Gross    97 (a)    122 (z)    252 (ü)    228 (ä)    246 (ö)
                    '                      65 (A)     90 (Z)     220 (Ü)     196 (Ä)     214 (Ö)
                    '                 ste Zeichen
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text06.Text = e.KeyChar.ToString.ToUpper
                            Text06.SelectionStart = Text06.Text.Length

                    End Select
                Else
                    '          Wort nach einem Blank groß schreiben
                    If Text06.SelectionStart > 1 AndAlso Text06.Text.Substring(Text06.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text06.SelectedText = e.KeyChar.ToString.ToUpper

                        End Select
                    End If
                End If
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Enter moves to ComboBox4, with the same quote, semicolon and capitalization handling as the
    ''' other fields.
    ''' </summary>
    Private Sub Text07_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text07.KeyPress
        '            kein Semikolon, kein Anführungszeichen
        On Error Resume Next

        '        13             irgnorieren

        If Asc(e.KeyChar) = 13 Then     ':       Return
            If ComboBox4.CanFocus Then ComboBox4.Focus()
            e.Handled = True
        Else

            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar))

            If ASet.f7_chkUpper Then
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe  '18.01.09

                '           erstes Zeichen
                If Text07.Text.Length = 0 Or Text07.SelectionLength = Text07.Text.Length Then
                    '    Wandlung Gross    97 (a)    122 (z)    252 (ü)    228 (ä)    246 (ö)
                    '                      65 (A)     90 (Z)     220 (Ü)     196 (Ä)     214 (Ö)
                    '                 ste Zeichen
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text07.Text = e.KeyChar.ToString.ToUpper
                            Text07.SelectionStart = Text07.Text.Length

                    End Select
                Else
                    '          Wort nach einem Blank groß schreiben
                    If Text07.SelectionStart > 1 AndAlso Text07.Text.Substring(Text07.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text07.SelectedText = e.KeyChar.ToString.ToUpper

                        End Select
                    End If
                End If
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' End of the Enter chain: Enter is swallowed without moving focus. Only quote and semicolon
    ''' are blocked here, and there is no auto-capitalization.
    ''' </summary>
    Private Sub Text08_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text08.KeyPress
        On Error Resume Next

        If Asc(e.KeyChar) = 13 Then     ':       Return alles erlaubt
            e.Handled = True

        Else

            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar))
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Enter moves to Text08, with the same blocking and capitalization as the text fields.
    ''' </summary>
    Private Sub ComboBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox4.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then     ':       Return
            If Text08.CanFocus Then Text08.Focus()
            e.Handled = True

        Else

            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar))

            If ASet.f7_chkUpper Then
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe  '18.01.09

                '           erstes Zeichen
                If ComboBox4.Text.Length = 0 Or ComboBox4.SelectionLength = ComboBox4.Text.Length Then
                    '    Wandlung Gross    97 (a)    122 (z)    252 (ü)    228 (ä)    246 (ö)
                    '                      65 (A)     90 (Z)     220 (Ü)     196 (Ä)     214 (Ö)
                    '                 ste Zeichen
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            ComboBox4.Text = e.KeyChar.ToString.ToUpper
                            ComboBox4.SelectionStart = ComboBox4.Text.Length

                    End Select
                Else
                    '          Wort nach einem Blank groß schreiben
                    If ComboBox4.SelectionStart > 1 AndAlso ComboBox4.Text.Substring(ComboBox4.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                ComboBox4.SelectedText = e.KeyChar.ToString.ToUpper

                        End Select
                    End If
                End If
                '       Key-Script - ADD 1:       erstes Zeichen und bei vorangehendem Blank automatisch GrossBuchstabe
            End If
        End If
        On Error GoTo 0
    End Sub

    Private Sub ComboBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox5.KeyPress
        ' Every character key is swallowed, so text cannot be typed into ComboBox5.
        e.Handled = True
    End Sub

    Private Sub ComboPTelefon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPTelefon.KeyPress

        ' The pressed character is stored in ANT2ListBU before But_ListEdit is called, and the box
        ' itself never receives the key. The number passed (1 here, 2 and 3 in the next handlers)
        ' differs for each box.
        ANT2ListBU = e.KeyChar
        e.Handled = True
        But_ListEdit(ComboPTelefon, 1)

    End Sub

    Private Sub ComboPMobil_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPMobil.KeyPress

        ' Same handling as ComboPTelefon, passing 2.
        ANT2ListBU = e.KeyChar
        e.Handled = True

        But_ListEdit(ComboPMobil, 2)

    End Sub

    Private Sub ComboPMail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPMail.KeyPress

        ' Same handling as ComboPTelefon, passing 3.
        ANT2ListBU = e.KeyChar
        e.Handled = True
        But_ListEdit(ComboPMail, 3)

    End Sub


End Class
