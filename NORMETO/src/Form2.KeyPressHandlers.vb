' Keyboard and a few click handlers for Form2's contact fields. In most text handlers Enter (code
' 13) is always swallowed and moves focus along fixed chains: Text40 to Text41 to Text45 to Text46
' to Text47 to Text48 to ComboGTelefon; Text71 to Text72 to Text70 to Text73 to Text74 to Text75
' to But_SET; Text65 to Text62 to ComboBox9 to Text63 to Text66 to But_SET; and EditText1 to
' EditText2 to EditText3 to EditText4. In those handlers every other key is passed to
' KeyPress_NoKeys, and its result becomes e.Handled; where ASet.f7_chkUpper is set, some fields
' then capitalize letters. The contact-detail combos swallow every key, store it in ANT2ListBU and
' call But_ListEdit. The folder buttons set, clear and open Text63's folder, using a "Portable:\"
' prefix that maps to DataPortableLnk when DataPortable is true.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ANT2ListBU is assigned before But_ListEdit is called, so the keystroke is already stored
    ''' when that call runs. Handled is True, so the key never reaches the combo's own text. Each
    ''' combo passes its own number here (4 to 8 in this file).
    ''' </summary>
    Private Sub ComboPWeb_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboPWeb.KeyPress
        ANT2ListBU = e.KeyChar
        e.Handled = True
        But_ListEdit(ComboPWeb, 4)
    End Sub
    ''' <summary>
    ''' Enter ends this field by jumping to But_PMail rather than to another text box; other keys
    ''' are decided only by KeyPress_NoKeys.
    ''' </summary>
    Private Sub Text21_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text21.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' Single-line If with a colon: both branches set Handled to True, so Enter is
            ' swallowed even when the button cannot take focus.
            If But_PMail.CanFocus Then Call But_PMail.Focus() : e.Handled = True Else e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the other capitalizing handlers: Enter moves to Text41; otherwise the key is
    ''' filtered, then a lowercase letter may be turned into a capital. On Error Resume Next keeps a
    ''' failing Text or selection assignment from escaping the event.
    ''' </summary>
    Private Sub Text40_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text40.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text41.CanFocus Then Call Text41.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            ' This runs whatever KeyPress_NoKeys returned, so a letter that it marked handled can
            ' still be inserted here as a capital. Keys outside the listed codes keep
            ' KeyPress_NoKeys's decision.
            If ASet.f7_chkUpper = True Then
                ' True when the field is empty or fully selected, so the typed key would become
                ' the only character. Or evaluates both sides; on an empty field both are 0 = 0
                ' anyway.
                If Text40.Text.Length = 0 Or Text40.SelectionLength = Text40.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        ' 97 To 122 are the ASCII lowercase letters a to z; three further listed
                        ' codes are handled the same way. Any other key falls through, and the
                        ' default insertion applies unless KeyPress_NoKeys blocked it.
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            ' Setting Text replaces the whole content and Handled stops the
                            ' original lowercase key from being added as well. Example: empty
                            ' field plus "m" gives Text "M".
                            Text40.Text = e.KeyChar.ToString.ToUpper
                            ' Assigning Text moves the caret to the start, so it is put back at
                            ' the end (position 1 after "M") and the next key appends.
                            Text40.SelectionStart = Text40.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    ' AndAlso keeps the Substring in range. A caret above 1 keeps a lone leading
                    ' space from triggering. The check looks at the character before the caret,
                    ' and the capital replaces the selection at the caret: "Bad " plus "h" gives
                    ' "Bad H".
                    If Text40.SelectionStart > 1 AndAlso Text40.Text.Substring(Text40.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text40.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Same as Text40, but Enter goes to Text45. There is no On Error Resume Next here; the
    ''' Substring call below stays in range because of the AndAlso guard.
    ''' </summary>
    Private Sub Text41_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text41.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Text45.CanFocus Then Call Text45.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If ASet.f7_chkUpper = True Then
                If Text41.Text.Length = 0 Or Text41.SelectionLength = Text41.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text41.Text = e.KeyChar.ToString.ToUpper
                            Text41.SelectionStart = Text41.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    ' Same rule as in Text40: a letter typed right after a space, with the caret
                    ' past position 1, replaces the current selection with its capital.
                    If Text41.SelectionStart > 1 AndAlso Text41.Text.Substring(Text41.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text41.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as ComboPWeb with number 5; the keystroke is swallowed after it is stored.
    ''' </summary>
    Private Sub ComboGTelefon_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboGTelefon.KeyPress
        ANT2ListBU = e.KeyChar
        e.Handled = True
        But_ListEdit(ComboGTelefon, 5)

    End Sub
    Private Sub ComboGMobil_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboGMobil.KeyPress
        ANT2ListBU = e.KeyChar
        e.Handled = True
        But_ListEdit(ComboGMobil, 6)

    End Sub
    Private Sub ComboGMail_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboGMail.KeyPress
        ANT2ListBU = e.KeyChar
        e.Handled = True
        But_ListEdit(ComboGMail, 7)

    End Sub
    Private Sub ComboGWeb_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboGWeb.KeyPress
        ANT2ListBU = e.KeyChar
        e.Handled = True
        But_ListEdit(ComboGWeb, 8)
    End Sub
    ''' <summary>
    ''' Enter jumps to But_GMail and is always swallowed; there is no capitalizing for this field.
    ''' </summary>
    Private Sub Text43_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text43.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If But_GMail.CanFocus Then Call But_GMail.Focus() : e.Handled = True Else e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
        End If
    End Sub
    ''' <summary>
    ''' Capitalizing handler in the same form as Text40; Enter moves on to Text46.
    ''' </summary>
    Private Sub Text45_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text45.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text46.CanFocus Then Call Text46.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If ASet.f7_chkUpper = True Then
                If Text45.Text.Length = 0 Or Text45.SelectionLength = Text45.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text45.Text = e.KeyChar.ToString.ToUpper
                            Text45.SelectionStart = Text45.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    ' The SelectedText assignment inserts at the caret and replaces any selection,
                    ' so "Weg a" typed before a partial selection replaces that selection with
                    ' "A".
                    If Text45.SelectionStart > 1 AndAlso Text45.Text.Substring(Text45.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text45.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Plain Enter-to-next handler: focus moves to Text47; other keys are decided by
    ''' KeyPress_NoKeys only.
    ''' </summary>
    Private Sub Text46_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text46.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Text47.CanFocus Then Call Text47.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
        End If
    End Sub
    Private Sub Text47_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text47.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Text48.CanFocus Then Call Text48.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
        End If
    End Sub
    ''' <summary>
    ''' Last field of this chain; Enter hands focus to the ComboGTelefon combo. Once there, every
    ''' key is swallowed by that combo's own handler.
    ''' </summary>
    Private Sub Text48_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text48.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If ComboGTelefon.CanFocus Then Call ComboGTelefon.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If ASet.f7_chkUpper = True Then
                If Text48.Text.Length = 0 Or Text48.SelectionLength = Text48.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text48.Text = e.KeyChar.ToString.ToUpper
                            Text48.SelectionStart = Text48.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    If Text48.SelectionStart > 1 AndAlso Text48.Text.Substring(Text48.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text48.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to Text72. Spaces are blocked after filtering, so this field can never receive a
    ''' typed space, whatever KeyPress_NoKeys returned.
    ''' </summary>
    Private Sub Text71_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text71.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Text72.CanFocus Then Call Text72.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            ' Runs after the KeyPress_NoKeys assignment, so it overrides that result for code 32
            ' only.
            If Asc(e.KeyChar) = 32 Then e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same space-blocking rule as Text71; Enter moves on to Text70, which breaks numeric order on
    ''' purpose of the chain shown.
    ''' </summary>
    Private Sub Text72_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text72.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Text70.CanFocus Then Call Text70.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Asc(e.KeyChar) = 32 Then e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Capitalizing handler like Text40; Enter continues the chain to Text73.
    ''' </summary>
    Private Sub Text70_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text70.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text73.CanFocus Then Call Text73.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If ASet.f7_chkUpper = True Then
                If Text70.Text.Length = 0 Or Text70.SelectionLength = Text70.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text70.Text = e.KeyChar.ToString.ToUpper
                            Text70.SelectionStart = Text70.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    If Text70.SelectionStart > 1 AndAlso Text70.Text.Substring(Text70.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text70.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub Text73_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text73.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Text74.CanFocus Then Call Text74.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
        End If
    End Sub
    Private Sub Text74_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text74.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Text75.CanFocus Then Call Text75.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
        End If
    End Sub
    Private Sub Text75_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text75.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If But_SET.CanFocus Then Call But_SET.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
        End If
    End Sub
    ''' <summary>
    ''' No Enter handling: code 13 goes to KeyPress_NoKeys like any other key, so whether a new line
    ''' is typed depends on its result.
    ''' </summary>
    Private Sub RtfBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RtfBox.KeyPress
        e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
    End Sub

    ''' <summary>
    ''' Capitalizing handler; Enter leads to Text62, which is the order this chain uses.
    ''' </summary>
    Private Sub Text65_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text65.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text62.CanFocus Then Call Text62.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If ASet.f7_chkUpper = True Then
                If Text65.Text.Length = 0 Or Text65.SelectionLength = Text65.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text65.Text = e.KeyChar.ToString.ToUpper
                            Text65.SelectionStart = Text65.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    If Text65.SelectionStart > 1 AndAlso Text65.Text.Substring(Text65.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text65.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Capitalizing handler whose Enter hands focus to ComboBox9 rather than a text box.
    ''' </summary>
    Private Sub Text62_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text62.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If ComboBox9.CanFocus Then Call ComboBox9.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If ASet.f7_chkUpper = True Then
                If Text62.Text.Length = 0 Or Text62.SelectionLength = Text62.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            Text62.Text = e.KeyChar.ToString.ToUpper
                            Text62.SelectionStart = Text62.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    If Text62.SelectionStart > 1 AndAlso Text62.Text.Substring(Text62.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                Text62.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Enter moves to Text66. On Error Resume Next guards a handler with no capitalizing step.
    ''' </summary>
    Private Sub Text63_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text63.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text66.CanFocus Then Call Text66.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Last field of its chain: Enter jumps to But_SET.
    ''' </summary>
    Private Sub Text66_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text66.KeyPress
        On Error Resume Next
        ' Writes each character code to debug output.
        Debug.Print("KeyCodePress " & Asc(e.KeyChar))
        ' KeyPress fires before the character is inserted, so this is the text as it was before
        ' the keystroke.
        Dim a_Note As String = Text66.Text
        If Asc(e.KeyChar) = 13 Then
            If But_SET.CanFocus Then Call But_SET.Focus()
            e.Handled = True
        Else : e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
        End If
        ' Err.Number stays above 0 if any statement above failed under Resume Next; the text is
        ' then restored to its value before the keystroke.
        If Err.Number > 0 Then Text66.Text = a_Note

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Every key is swallowed, so the tag combo's text cannot be typed into; it can change only by
    ''' other means.
    ''' </summary>
    Private Sub ComboTags_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboBoxTags.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Only Enter is handled (focus to Text63); other keys keep their default combo behavior
    ''' because Handled is left unchanged.
    ''' </summary>
    Private Sub ComboBox9_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ComboBox9.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If Text63.CanFocus Then Call Text63.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each value change copies the picker's displayed text, in its current format, into Text61.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DateTimePicker1.ValueChanged
        Text61.Text = DateTimePicker1.Text
    End Sub
    ''' <summary>
    ''' Same mirroring for DateTimePicker4 into Text64.
    ''' </summary>
    Private Sub DateTimePicker4_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DateTimePicker4.ValueChanged
        Text64.Text = DateTimePicker4.Text
    End Sub
    ''' <summary>
    ''' In portable mode the folder comes from FileText with no dialog. Otherwise the user picks a
    ''' folder, starting from the best existing path.
    ''' </summary>
    Private Sub ButSet_Folder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButSet_Folder.Click
        If DataPortable = True Then
            ' The folder name is DataPortableLnk followed directly by the trimmed FileText.
            ' Example: FileText " Projekt " uses DataPortableLnk & "Projekt". It is created only
            ' when missing.
            If Not Directory.Exists(DataPortableLnk & FileText.Text.Trim) Then Call Directory.CreateDirectory(DataPortableLnk & FileText.Text.Trim)
            ' Stores the portable form, not the real path; But_TFolder turns "Portable:\" back
            ' into DataPortableLnk. For "Projekt" that gives the same folder created above.
            Text63.Text = AddBackS("Portable:\" & FileText.Text.Trim)
        Else
            ' The continued single-line If picks the start folder: the saved ASet.f2_DocsFolder if
            ' it exists, otherwise WinDocFolder.
            If Directory.Exists(ASet.f2_DocsFolder) Then FolderDialog.SelectedPath = ASet.f2_DocsFolder _
            Else : FolderDialog.SelectedPath = WinDocFolder
            ' Checked after the defaults so that an existing folder already in Text63 wins over
            ' both of them.
            If Directory.Exists(Text63.Text) Then FolderDialog.SelectedPath = Text63.Text
            FolderDialog.Description = "Wählen Sie hier einen Ordner aus, der für den Kontakt verwendet werden soll, um Dokumente bzw. Dateien abzulegen."

            ' Show the FolderBrowserDialog.
            FolderDialog.ShowNewFolderButton = True
            ' Modal dialog; the code below runs only after it closes.
            Dim result As System.Windows.Forms.DialogResult = FolderDialog.ShowDialog()
            ' On Cancel nothing is written, so Text63 and ASet.f2_DocsFolder keep their previous
            ' values.
            If (result = DialogResult.OK) Then
                ' Saving the choice makes it the default start folder the next time the setting is
                ' read.
                ASet.f2_DocsFolder = FolderDialog.SelectedPath
                Text63.Text = FolderDialog.SelectedPath
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the field is cleared; the folder on disk is left untouched.
    ''' </summary>
    Private Sub ButDel_Folder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButDel_Folder.Click
        Text63.Text = ""
        ' In portable mode the set button is disabled after clearing, so the folder cannot be set
        ' again through it from this form state.
        If DataPortable = True Then ButSet_Folder.Enabled = False
    End Sub
    ''' <summary>
    ''' An empty Text63 does nothing. Otherwise the path is resolved and opened, or a message
    ''' reports that it does not exist.
    ''' </summary>
    Private Sub But_TFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles But_TFolder.Click
        If Not Text63.Text = "" Then
            Dim aw As String = Text63.Text
            ' Replace swaps each occurrence of the prefix. Example: "Portable:\Projekt" becomes
            ' DataPortableLnk & "Projekt", matching the path created in ButSet_Folder.
            If DataPortable Then aw = Replace(aw, "Portable:\", DataPortableLnk)
            ' Existence is checked on the resolved path, so a stored portable path is tested
            ' against the real location.
            If Directory.Exists(aw) Then OpenDocument(aw, False) _
            Else : MSG_SHOW(Me, 1, 1, 1, "Der Ordner " & ANF & aw & ANF & " existiert nicht!", "")
        End If
    End Sub

    ''' <summary>
    ''' Capitalizing handler like Text40; Enter moves to EditText2.
    ''' </summary>
    Private Sub EditText1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles EditText1.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If EditText2.CanFocus Then Call EditText2.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If ASet.f7_chkUpper = True Then
                If EditText1.Text.Length = 0 Or EditText1.SelectionLength = EditText1.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            EditText1.Text = e.KeyChar.ToString.ToUpper
                            EditText1.SelectionStart = EditText1.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    If EditText1.SelectionStart > 1 AndAlso EditText1.Text.Substring(EditText1.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                EditText1.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Same capitalizing pattern; Enter continues to EditText3.
    ''' </summary>
    Private Sub EditText2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles EditText2.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If EditText3.CanFocus Then Call EditText3.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If ASet.f7_chkUpper = True Then
                If EditText2.Text.Length = 0 Or EditText2.SelectionLength = EditText2.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            EditText2.Text = e.KeyChar.ToString.ToUpper
                            EditText2.SelectionStart = EditText2.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    If EditText2.SelectionStart > 1 AndAlso EditText2.Text.Substring(EditText2.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                EditText2.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Same capitalizing pattern; Enter hands focus to EditText4, which has no KeyPress handler
    ''' here.
    ''' </summary>
    Private Sub EditText3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles EditText3.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If EditText4.CanFocus Then Call EditText4.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If ASet.f7_chkUpper = True Then
                If EditText3.Text.Length = 0 Or EditText3.SelectionLength = EditText3.Text.Length Then
                    ' Zeile ist leer oder der Text ist komplett selektiert und wird ersetzt
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 252, 228, 246
                            e.Handled = True
                            EditText3.Text = e.KeyChar.ToString.ToUpper
                            EditText3.SelectionStart = EditText3.Text.Length
                    End Select
                Else ' Erstes Zeichen durch Großgeschriebenes ersetzen
                    If EditText3.SelectionStart > 1 AndAlso EditText3.Text.Substring(EditText3.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 252, 228, 246
                                e.Handled = True
                                EditText3.SelectedText = e.KeyChar.ToString.ToUpper
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

End Class
