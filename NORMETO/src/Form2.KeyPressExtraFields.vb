' Handles typing in three chains of text fields on the form, one further field without a chain,
' and the file field losing focus. Within each chain, Enter moves focus to the next field, and the
' last field of each chain passes focus to But_SET. The chains are EditText4 to EditText6, Text80
' to Text85, and Text90 to Text95. For any other key, each chain handler first lets
' KeyPress_NoKeys set e.Handled. Then, while the shared setting Grund.ASet.f7_chkUpper is on, it
' turns a lowercase letter into a capital at the start of the field or after a space. The setting
' is read on every key press, so changing it takes effect with the next key.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls the keys typed into EditText4, and each chain handler below follows the same
    ''' pattern with only the field and the focus target changed. A key is either taken by the Enter
    ''' branch, or passed through KeyPress_NoKeys and then the capitalisation rule, never both.
    ''' </summary>
    Private Sub EditText4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles EditText4.KeyPress
        ' With errors suppressed, a failing statement such as a focus change or a Substring call
        ' is skipped. The handler then continues with the next statement instead of raising the
        ' error into the form's key processing.
        On Error Resume Next
        ' Character code 13 is Enter (carriage return), which here becomes a move to the next
        ' field rather than text in the box.
        If Asc(e.KeyChar) = 13 Then
            ' CanFocus is false when EditText5 is hidden or disabled, and focus then simply stays
            ' on EditText4.
            If EditText5.CanFocus Then EditText5.Focus()
            ' Marking Enter as handled keeps the text box from processing the carriage return
            ' itself.
            e.Handled = True
        Else
            ' The current e.Handled and the character code go into KeyPress_NoKeys, and its return
            ' value replaces e.Handled. The capitalisation below does not look at that value, and
            ' it sets e.Handled to True itself whenever it inserts a capital.
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                ' The box counts as being at its start when it is empty or when its whole text is
                ' selected, because the typed key will then replace everything.
                If EditText4.Text.Length = 0 Or EditText4.SelectionLength = EditText4.Text.Length Then
                    ' Only the listed lowercase codes are converted. Capitals, digits, punctuation
                    ' and other letters such as ß or é fall to Case Else and are left to the
                    ' control.
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            ' Handling the key stops the control from also inserting the lowercase
                            ' letter, so the letter does not appear twice.
                            e.Handled = True
                            ' Example: with "abc" fully selected, typing a sets Text to "A", and
                            ' the old text is dropped together with the selection.
                            EditText4.Text = e.KeyChar.ToString.ToUpper
                            ' Assigning Text moves the caret to the front, so it is put back after
                            ' the new capital. Without this, typing b next would give "bA" instead
                            ' of "Ab".
                            EditText4.SelectionStart = EditText4.Text.Length
                        Case Else
                    End Select
                Else
                    ' Only the character before the caret is checked, and the capital replaces any
                    ' selection at the caret. Example: "Max "
                    ' followed by m gives "Max M". A caret right after a single leading space
                    ' (position 1) is not followed by a capital.
                    If EditText4.SelectionStart > 1 AndAlso EditText4.Text.Substring(EditText4.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                ' SelectedText replaces only the current selection, or inserts at
                                ' the caret when nothing is selected, and leaves the caret after
                                ' the capital. Unlike the whole-text branch, no SelectionStart
                                ' correction is needed.
                                EditText4.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        ' Switches error suppression off again before the handler returns.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Follows the same rules as EditText4, and Enter hands focus on to EditText6.
    ''' </summary>
    Private Sub EditText5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles EditText5.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If EditText6.CanFocus Then EditText6.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                ' Example: typing ü into an empty EditText5 gives "Ü", with the caret at position
                ' 1.
                If EditText5.Text.Length = 0 Or EditText5.SelectionLength = EditText5.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            EditText5.Text = e.KeyChar.ToString.ToUpper
                            EditText5.SelectionStart = EditText5.Text.Length
                        Case Else
                    End Select
                Else
                    ' Example: with "Anna " and the caret at 5, the character at index 4 is a
                    ' space, so typing b inserts "B" and gives "Anna B".
                    If EditText5.SelectionStart > 1 AndAlso EditText5.Text.Substring(EditText5.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                EditText5.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' This is the last field of the first chain, so Enter goes to But_SET instead of another text
    ''' box.
    ''' </summary>
    Private Sub EditText6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles EditText6.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            ' If But_SET cannot take focus, Enter is still consumed and focus stays on EditText6.
            If But_SET.CanFocus Then But_SET.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If EditText6.Text.Length = 0 Or EditText6.SelectionLength = EditText6.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            EditText6.Text = e.KeyChar.ToString.ToUpper
                            EditText6.SelectionStart = EditText6.Text.Length
                        Case Else
                    End Select
                Else
                    ' With the caret at 0 or 1 in a non-empty box that is not fully selected, no
                    ' capital is forced, so letters typed at the very front keep the case they
                    ' were typed in.
                    If EditText6.SelectionStart > 1 AndAlso EditText6.Text.Substring(EditText6.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                EditText6.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Starts the second chain, where Enter moves from Text80 through Text85 and then to But_SET.
    ''' </summary>
    Private Sub Text80_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text80.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text81.CanFocus Then Text81.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                ' Example: with "Berlin" in Text80 and only "lin" selected, the lengths differ (3
                ' against 6), so this branch is skipped and the space test below decides.
                If Text80.Text.Length = 0 Or Text80.SelectionLength = Text80.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text80.Text = e.KeyChar.ToString.ToUpper
                            Text80.SelectionStart = Text80.Text.Length
                        Case Else
                    End Select
                Else
                    ' In the same example the caret is at 3 and the character before it is r, so
                    ' typing x replaces "lin" in lowercase, giving "Berx".
                    If Text80.SelectionStart > 1 AndAlso Text80.Text.Substring(Text80.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text80.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Follows the same rules as Text80, and Enter passes focus to Text82.
    ''' </summary>
    Private Sub Text81_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text81.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text82.CanFocus Then Text82.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                ' The Or compares lengths only, so a box that is fully selected is treated like an
                ' empty one whatever text it holds.
                If Text81.Text.Length = 0 Or Text81.SelectionLength = Text81.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text81.Text = e.KeyChar.ToString.ToUpper
                            Text81.SelectionStart = Text81.Text.Length
                        Case Else
                    End Select
                Else
                    ' Only one character is examined, so a tab or line break before the caret does
                    ' not trigger a capital; only a plain space does.
                    If Text81.SelectionStart > 1 AndAlso Text81.Text.Substring(Text81.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text81.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Follows the same rules, and Enter passes focus to Text83.
    ''' </summary>
    Private Sub Text82_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text82.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text83.CanFocus Then Text83.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If Text82.Text.Length = 0 Or Text82.SelectionLength = Text82.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            ' Example: with "x" fully selected in Text82, typing ö replaces it
                            ' with "Ö".
                            Text82.Text = e.KeyChar.ToString.ToUpper
                            Text82.SelectionStart = Text82.Text.Length
                        Case Else
                    End Select
                Else
                    If Text82.SelectionStart > 1 AndAlso Text82.Text.Substring(Text82.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text82.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Follows the same rules, and Enter passes focus to Text84.
    ''' </summary>
    Private Sub Text83_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text83.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text84.CanFocus Then Text84.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If Text83.Text.Length = 0 Or Text83.SelectionLength = Text83.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text83.Text = e.KeyChar.ToString.ToUpper
                            Text83.SelectionStart = Text83.Text.Length
                        Case Else
                    End Select
                Else
                    ' Example: "A  " with two trailing spaces and the caret at 3 reads the space
                    ' at index 2, so the next lowercase letter is capitalised. Only the last space
                    ' before the caret matters.
                    If Text83.SelectionStart > 1 AndAlso Text83.Text.Substring(Text83.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text83.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Follows the same rules, and Enter passes focus to Text85.
    ''' </summary>
    Private Sub Text84_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text84.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text85.CanFocus Then Text85.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If Text84.Text.Length = 0 Or Text84.SelectionLength = Text84.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text84.Text = e.KeyChar.ToString.ToUpper
                            Text84.SelectionStart = Text84.Text.Length
                        Case Else
                    End Select
                Else
                    ' If several characters are selected in the middle of the text, a capital
                    ' typed after a space replaces that whole selection, just as a lowercase key
                    ' would.
                    If Text84.SelectionStart > 1 AndAlso Text84.Text.Substring(Text84.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text84.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' This is the last field of the second chain, so Enter goes to But_SET.
    ''' </summary>
    Private Sub Text85_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text85.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            ' Focus goes to But_SET only if it can take it; otherwise the swallowed Enter leaves
            ' focus on Text85.
            If But_SET.CanFocus Then But_SET.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If Text85.Text.Length = 0 Or Text85.SelectionLength = Text85.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text85.Text = e.KeyChar.ToString.ToUpper
                            Text85.SelectionStart = Text85.Text.Length
                        Case Else
                    End Select
                Else
                    If Text85.SelectionStart > 1 AndAlso Text85.Text.Substring(Text85.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text85.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Starts the third chain, where Enter moves from Text90 through Text95 and then to But_SET.
    ''' </summary>
    Private Sub Text90_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text90.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text91.CanFocus Then Text91.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If Text90.Text.Length = 0 Or Text90.SelectionLength = Text90.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            ' The capital becomes the whole content of the box, so any earlier
                            ' text in it is gone after this line.
                            Text90.Text = e.KeyChar.ToString.ToUpper
                            Text90.SelectionStart = Text90.Text.Length
                        Case Else
                    End Select
                Else
                    ' Capitals depend only on the caret position, so a word typed after moving the
                    ' caret back to just behind an existing space is also capitalised.
                    If Text90.SelectionStart > 1 AndAlso Text90.Text.Substring(Text90.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text90.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Follows the same rules, and Enter passes focus to Text92.
    ''' </summary>
    Private Sub Text91_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text91.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text92.CanFocus Then Text92.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                ' Uppercase letters typed here are never changed; the rule only raises letters, it
                ' never lowers them.
                If Text91.Text.Length = 0 Or Text91.SelectionLength = Text91.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text91.Text = e.KeyChar.ToString.ToUpper
                            Text91.SelectionStart = Text91.Text.Length
                        Case Else
                    End Select
                Else
                    If Text91.SelectionStart > 1 AndAlso Text91.Text.Substring(Text91.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text91.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Follows the same rules, and Enter passes focus to Text93.
    ''' </summary>
    Private Sub Text92_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text92.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text93.CanFocus Then Text93.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If Text92.Text.Length = 0 Or Text92.SelectionLength = Text92.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text92.Text = e.KeyChar.ToString.ToUpper
                            Text92.SelectionStart = Text92.Text.Length
                        Case Else
                    End Select
                Else
                    ' Example: "Max" with the caret at 3 reads x before the caret, so typing m
                    ' stays lowercase and gives "Maxm".
                    If Text92.SelectionStart > 1 AndAlso Text92.Text.Substring(Text92.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text92.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Follows the same rules, and Enter passes focus to Text94.
    ''' </summary>
    Private Sub Text93_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text93.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text94.CanFocus Then Text94.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If Text93.Text.Length = 0 Or Text93.SelectionLength = Text93.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text93.Text = e.KeyChar.ToString.ToUpper
                            Text93.SelectionStart = Text93.Text.Length
                        Case Else
                    End Select
                Else
                    If Text93.SelectionStart > 1 AndAlso Text93.Text.Substring(Text93.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text93.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Follows the same rules, and Enter passes focus to Text95.
    ''' </summary>
    Private Sub Text94_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text94.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If Text95.CanFocus Then Text95.Focus()
            e.Handled = True
        Else
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If Text94.Text.Length = 0 Or Text94.SelectionLength = Text94.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text94.Text = e.KeyChar.ToString.ToUpper
                            Text94.SelectionStart = Text94.Text.Length
                        Case Else
                    End Select
                Else
                    If Text94.SelectionStart > 1 AndAlso Text94.Text.Substring(Text94.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text94.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' This is the last field of the third chain, so Enter goes to But_SET.
    ''' </summary>
    Private Sub Text95_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text95.KeyPress
        On Error Resume Next
        If Asc(e.KeyChar) = 13 Then
            If But_SET.CanFocus Then But_SET.Focus()
            e.Handled = True
        Else
            ' Keys are filtered exactly as in the other chain fields before the capitalisation
            ' rule is applied.
            e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
            If Grund.ASet.f7_chkUpper = True Then
                If Text95.Text.Length = 0 Or Text95.SelectionLength = Text95.Text.Length Then
                    Select Case Asc(e.KeyChar)
                        Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                            e.Handled = True
                            Text95.Text = e.KeyChar.ToString.ToUpper
                            Text95.SelectionStart = Text95.Text.Length
                        Case Else
                    End Select
                Else
                    If Text95.SelectionStart > 1 AndAlso Text95.Text.Substring(Text95.SelectionStart - 1, 1) = " " Then
                        Select Case Asc(e.KeyChar)
                            Case 97 To 122, 228, 246, 252 'a-z,ä,ö,ü
                                e.Handled = True
                                Text95.SelectedText = e.KeyChar.ToString.ToUpper
                            Case Else
                        End Select
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' TextB only gets the KeyPress_NoKeys result. Enter has no special branch here and is passed
    ''' on like any other key, and no capitalisation is applied whatever the setting is.
    ''' </summary>
    Private Sub TextB_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextB.KeyPress
        e.Handled = KeyPress_NoKeys(e.Handled, Asc(e.KeyChar), False)
    End Sub

    ''' <summary>
    ''' When the file field loses focus, the label beneath it is set back to a thin dark-grey line
    ''' two pixels high.
    ''' </summary>
    Private Sub FileText_LostFocus(sender As Object, e As EventArgs) Handles FileText.LostFocus
        LabFile_Under.Height = 2
        LabFile_Under.BackColor = Color.DarkGray
        ' FotoBoxSmall receives Foto1 only when an image is loaded; otherwise it keeps whatever it
        ' already shows.
        If Foto1 IsNot Nothing Then FotoBoxSmall.Image = Foto1
    End Sub

End Class
