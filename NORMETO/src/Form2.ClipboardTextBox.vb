' Routes the Cut, Copy and Paste context-menu commands to whichever form control the shared
' MarkContextC code identifies, and implements the text-box clipboard operations and the undo that
' reverses them. Before each cut or paste, the helpers save the control's text and selection in
' the form fields MarkTextUndo, MarkSelStart and MarkSelLength, and they set MarkSet.
' SelUndoTextBox and SelUndoRichBox read that saved state, so an undo only has something to
' restore after a cut or paste has stored it. Paste also cleans the clipboard text and, for empty
' name or postcode boxes, can split it across several fields. After the edit it runs follow-up
' checks for the bank-detail boxes.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports NORMETO.DBTools
Imports NORMETO.ZipTools
Imports NORMETO.ADR
Imports NORMETO.UsrMsg
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps MarkContextC to the control the menu was opened on and cuts from it; for 8 and 50 it
    ''' resolves to Text46. Codes listed with no body, and any code not listed, leave every control
    ''' and the clipboard unchanged.
    ''' </summary>
    Private Sub ContextC_Cut_Click(sender As Object, e As EventArgs) Handles ContextC_Cut.Click
        Select Case MarkContextC
            Case 1
                SelCutTextBox(FileText)
            Case 3
                SelCutComboBox(ComboBox1)
            Case 4
                SelCutTextBox(Text01)
            Case 5
                SelCutTextBox(Text02)
            Case 6
                SelCutTextBox(Text03)
            Case 7
                SelCutTextBox(Text04)
            Case 8
                SelCutTextBox(Text46)
            Case 9
                SelCutTextBox(Text06)
            Case 10
                SelCutTextBox(Text07)
            Case 11
                SelCutComboBox(ComboBox4)
            Case 12
                SelCutTextBox(TextB)
            Case 13
                SelCutTextBox(Text08)
            Case 24
                SelCutTextBox(Text21)
            Case 40
                SelCutTextBox(Text40)
            Case 41
                SelCutTextBox(Text41)
            Case 46
                SelCutTextBox(Text43)
            Case 49
                SelCutTextBox(Text45)
            Case 50
                SelCutTextBox(Text46)
            Case 51
                SelCutTextBox(Text47)
            Case 52
                SelCutTextBox(Text48)
            Case 70
                SelCutTextBox(Text70)
            Case 71
                SelCutTextBox(Text71)
            Case 72
                SelCutTextBox(Text72)
            Case 73
                SelCutTextBox(Text73)
            Case 74
                SelCutTextBox(Text74)
            Case 75
                SelCutTextBox(Text75)
            ' The rich text box is the only control routed to the RichTextBox helper; it has its
            ' own undo path in SelUndoRichBox.
            Case 60
                SelCutRichBox(RtfBox)
            Case 62
                SelCutTextBox(Text62)
            Case 63
                SelCutTextBox(Text63)
            Case 65
                SelCutTextBox(Text65)
            Case 66
                SelCutTextBox(Text66)
            Case 100
                SelCutTextBox(EditText1)
            Case 101
                SelCutTextBox(EditText2)
            Case 102
                SelCutTextBox(EditText3)
            Case 103
                SelCutTextBox(EditText4)
            Case 104
                SelCutTextBox(EditText5)
            Case 105
                SelCutTextBox(EditText6)
            Case 80
                SelCutTextBox(Text80)
            Case 81
                SelCutTextBox(Text81)
            Case 82
                SelCutTextBox(Text82)
            Case 83
                SelCutTextBox(Text83)
            Case 84
                SelCutTextBox(Text84)
            Case 85
                SelCutTextBox(Text85)
            Case 90
                SelCutTextBox(Text90)
            Case 91
                SelCutTextBox(Text91)
            Case 92
                SelCutTextBox(Text92)
            Case 93
                SelCutTextBox(Text93)
            Case 94
                SelCutTextBox(Text94)
            Case 95
                SelCutTextBox(Text95)
            Case 200
                SelCutComboBox(ComboBox5)
            ' Cut ignores 20 to 23 and 42 to 45, although Copy and Paste send those codes to the
            ' tabbed combo helpers.
            Case 2
            Case 14
            Case 15
            Case 16
            Case 17
            Case 18
            Case 19
            Case 20
            Case 21
            Case 22
            Case 23
            Case 42
            Case 43
            Case 44
            Case 45
            Case 47
            Case 48
            Case 53
            Case 54
            Case 55
            Case 56
            Case 57
            Case 58
            Case 59
            Case 61
            Case 64
            Case 67
            Case 68
            Case 69
            Case 76
            Case 77
            Case 78
            Case 79
            Case 86
            Case 87
            Case 88
            Case 89
            Case 96
            Case 97
            Case 98
            Case 99
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same code-to-control table as Cut, plus 20 to 23 and 42 to 45, which go to
    ''' SelCopyComboBoxTab.
    ''' </summary>
    Private Sub ContextC_Copy_Click(sender As Object, e As EventArgs) Handles ContextC_Copy.Click
        Select Case MarkContextC
            Case 1
                SelCopyTextBox(FileText)
            Case 3
                SelCopyComboBox(ComboBox1)
            Case 4
                SelCopyTextBox(Text01)
            Case 5
                SelCopyTextBox(Text02)
            Case 6
                SelCopyTextBox(Text03)
            Case 7
                SelCopyTextBox(Text04)
            Case 8
                SelCopyTextBox(Text46)
            Case 9
                SelCopyTextBox(Text06)
            Case 10
                SelCopyTextBox(Text07)
            Case 11
                SelCopyComboBox(ComboBox4)
            Case 12
                SelCopyTextBox(TextB)
            Case 13
                SelCopyTextBox(Text08)
            Case 20
                SelCopyComboBoxTab(ComboPTelefon)
            Case 21
                SelCopyComboBoxTab(ComboPMobil)
            Case 22
                SelCopyComboBoxTab(ComboPMail)
            Case 23
                SelCopyComboBoxTab(ComboPWeb)
            Case 24
                SelCopyTextBox(Text21)
            Case 40
                SelCopyTextBox(Text40)
            Case 41
                SelCopyTextBox(Text41)
            Case 42
                SelCopyComboBoxTab(ComboGTelefon)
            Case 43
                SelCopyComboBoxTab(ComboGMobil)
            Case 44
                SelCopyComboBoxTab(ComboGMail)
            Case 45
                SelCopyComboBoxTab(ComboGWeb)
            Case 46
                SelCopyTextBox(Text43)
            Case 49
                SelCopyTextBox(Text45)
            Case 50
                SelCopyTextBox(Text46)
            Case 51
                SelCopyTextBox(Text47)
            Case 52
                SelCopyTextBox(Text48)
            Case 70
                SelCopyTextBox(Text70)
            Case 71
                SelCopyTextBox(Text71)
            Case 72
                SelCopyTextBox(Text72)
            Case 73
                SelCopyTextBox(Text73)
            Case 74
                SelCopyTextBox(Text74)
            Case 75
                SelCopyTextBox(Text75)
            Case 60
                SelCopyRichBox(RtfBox)
            Case 62
                SelCopyTextBox(Text62)
            Case 63
                SelCopyTextBox(Text63)
            Case 65
                SelCopyTextBox(Text65)
            Case 66
                SelCopyTextBox(Text66)
            Case 100
                SelCopyTextBox(EditText1)
            Case 101
                SelCopyTextBox(EditText2)
            Case 102
                SelCopyTextBox(EditText3)
            Case 103
                SelCopyTextBox(EditText4)
            Case 104
                SelCopyTextBox(EditText5)
            Case 105
                SelCopyTextBox(EditText6)
            Case 80
                SelCopyTextBox(Text80)
            Case 81
                SelCopyTextBox(Text81)
            Case 82
                SelCopyTextBox(Text82)
            Case 83
                SelCopyTextBox(Text83)
            Case 84
                SelCopyTextBox(Text84)
            Case 85
                SelCopyTextBox(Text85)
            Case 90
                SelCopyTextBox(Text90)
            Case 91
                SelCopyTextBox(Text91)
            Case 92
                SelCopyTextBox(Text92)
            Case 93
                SelCopyTextBox(Text93)
            Case 94
                SelCopyTextBox(Text94)
            Case 95
                SelCopyTextBox(Text95)
            Case 200
                SelCopyComboBox(ComboBox5)
            Case 2
            Case 14
            Case 15
            Case 16
            Case 17
            Case 18
            Case 19
            Case 25
            Case 26
            Case 27
            Case 28
            Case 29
            Case 30
            Case 31
            Case 32
            Case 33
            Case 34
            Case 35
            Case 36
            Case 37
            Case 38
            Case 39
            Case 47
            Case 48
            Case 53
            Case 54
            Case 55
            Case 56
            Case 57
            Case 58
            Case 59
            Case 61
            Case 64
            Case 67
            Case 68
            Case 69
            Case 76
            Case 77
            Case 78
            Case 79
            Case 86
            Case 87
            Case 88
            Case 89
            Case 96
            Case 97
            Case 98
            Case 99
        End Select
    End Sub

    ''' <summary>
    ''' Uses the Copy mapping, but a few codes pass flags that make SelPasteTextBox clean or split
    ''' the pasted text.
    ''' </summary>
    Private Sub ContextC_Paste_Click(sender As Object, e As EventArgs) Handles ContextC_Paste.Click
        Select Case MarkContextC
            Case 1
                ' The flag is set before the paste changes FileText, presumably so FileText
                ' handlers that read it can skip their automatic behaviour for this edit.
                FileTextNoAuto = True
                SelPasteTextBox(FileText)
            Case 3
                SelPasteComboBox(ComboBox1)
            Case 4
                ' uName is True for Text01 and Text02 only, which turns on the name-splitting
                ' branch when the target is empty.
                SelPasteTextBox(Text01, , True)
            Case 5
                SelPasteTextBox(Text02, , True)
            Case 6
                SelPasteTextBox(Text03)
            Case 7
                SelPasteTextBox(Text04)
            Case 8
                SelPasteTextBox(Text46)
            Case 9
                ' AutoPlz is True for Text06 and Text07 only, which turns on the postcode/town
                ' split when the target is empty.
                SelPasteTextBox(Text06, True)
            Case 10
                SelPasteTextBox(Text07, True)
            Case 11
                SelPasteComboBox(ComboBox4)
            Case 12
                SelPasteTextBox(TextB)
            Case 13
                SelPasteTextBox(Text08)
            Case 20
                SelPasteComboBoxTab(ComboPTelefon)
            Case 21
                SelPasteComboBoxTab(ComboPMobil)
            Case 22
                SelPasteComboBoxTab(ComboPMail)
            Case 23
                SelPasteComboBoxTab(ComboPWeb)
            Case 24
                SelPasteTextBox(Text21)
            Case 40
                SelPasteTextBox(Text40)
            Case 41
                SelPasteTextBox(Text41)
            Case 42
                SelPasteComboBoxTab(ComboGTelefon)
            Case 43
                SelPasteComboBoxTab(ComboGMobil)
            Case 44
                SelPasteComboBoxTab(ComboGMail)
            Case 45
                SelPasteComboBoxTab(ComboGWeb)
            Case 46
                SelPasteTextBox(Text43)
            Case 49
                SelPasteTextBox(Text45)
            Case 50
                SelPasteTextBox(Text46)
            Case 51
                SelPasteTextBox(Text47)
            Case 52
                SelPasteTextBox(Text48)
            Case 70
                SelPasteTextBox(Text70)
            Case 71
                SelPasteTextBox(Text71)
            Case 72
                SelPasteTextBox(Text72)
            Case 73
                SelPasteTextBox(Text73)
            Case 74
                SelPasteTextBox(Text74)
            Case 75
                SelPasteTextBox(Text75)
            Case 60
                SelPasteRichBox(RtfBox)
            Case 62
                SelPasteTextBox(Text62)
            Case 63
                SelPasteTextBox(Text63)
            Case 65
                SelPasteTextBox(Text65)
            Case 66
                SelPasteTextBox(Text66)
            Case 100
                SelPasteTextBox(EditText1)
            Case 101
                SelPasteTextBox(EditText2)
            Case 102
                SelPasteTextBox(EditText3)
            Case 103
                SelPasteTextBox(EditText4)
            Case 104
                SelPasteTextBox(EditText5)
            Case 105
                SelPasteTextBox(EditText6)
            Case 80
                SelPasteTextBox(Text80)
            Case 81
                SelPasteTextBox(Text81)
            Case 82
                SelPasteTextBox(Text82)
            Case 83
                SelPasteTextBox(Text83)
            Case 84
                SelPasteTextBox(Text84)
            Case 85
                SelPasteTextBox(Text85)
            Case 90
                SelPasteTextBox(Text90)
            Case 91
                SelPasteTextBox(Text91)
            Case 92
                SelPasteTextBox(Text92)
            Case 93
                SelPasteTextBox(Text93)
            Case 94
                SelPasteTextBox(Text94)
            Case 95
                SelPasteTextBox(Text95)
            Case 200
                SelPasteComboBox(ComboBox5)
            Case 2
            Case 14
            Case 15
            Case 16
            Case 17
            Case 18
            Case 19
            Case 25
            Case 26
            Case 27
            Case 28
            Case 29
            Case 30
            Case 31
            Case 32
            Case 33
            Case 34
            Case 35
            Case 36
            Case 37
            Case 38
            Case 39
            Case 47
            Case 48
            Case 53
            Case 54
            Case 55
            Case 56
            Case 57
            Case 58
            Case 59
            Case 61
            Case 64
            Case 67
            Case 68
            Case 69
            Case 76
            Case 77
            Case 78
            Case 79
            Case 86
            Case 87
            Case 88
            Case 89
            Case 96
            Case 97
            Case 98
            Case 99
        End Select
    End Sub

    ''' <summary>
    ''' Restores the text and selection saved by the last cut or paste, then disarms MarkSet so a
    ''' second undo does nothing.
    ''' </summary>
    Private Sub SelUndoTextBox(ByRef fText As TextBox)
        If MarkSet Then
            ' It writes the saved text into whichever box is passed in, so the caller must pass
            ' the control whose state was stored.
            fText.Text = MarkTextUndo
            fText.SelectionStart = MarkSelStart
            fText.SelectionLength = MarkSelLength
            MarkSet = False
            Bem_Menu()
        End If
    End Sub

    ''' <summary>
    ''' Cuts the selection to the clipboard and arms the undo state, but only when there is selected
    ''' text.
    ''' </summary>
    Private Sub SelCutTextBox(ByRef fText As TextBox)
        ' Errors are suppressed, so a failed clipboard call does not stop the method; the Err
        ' check below decides whether the text is removed.
        On Error Resume Next
        If fText.Text.Length > 0 Then
            If fText.SelectionLength > 0 Then
                ' The undo fields are overwritten before the clipboard is written, so they change
                ' even if the cut then fails.
                MarkIndex = MarkContextC
                MarkTextUndo = fText.Text
                MarkSelStart = fText.SelectionStart
                MarkSelLength = fText.SelectionLength
                Clipboard.Clear()
                ' Err is reset right before SetText, so the check below sees only the result of
                ' that call and not an earlier suppressed error.
                Err.Clear()
                Clipboard.SetText(fText.SelectedText)
                ' The selection is deleted, and undo armed, only when the clipboard accepted the
                ' text; this keeps the text from being lost when the clipboard is unavailable.
                If Err.Number = 0 Then
                    fText.SelectedText = ""
                    MarkSet = True
                End If
            End If
        End If
        ' After a successful cut the selection is empty, so Menu_Set receives an empty string.
        Menu_Set(fText.SelectedText)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Copies the selection without changing the text box.
    ''' </summary>
    Private Sub SelCopyTextBox(ByRef fText As TextBox)
        On Error Resume Next
        If fText.Text.Length > 0 Then
            If fText.SelectionLength > 0 Then
                ' A copy disarms any pending undo, so Undo after Copy does not restore an older
                ' cut or paste.
                MarkSet = False
                Clipboard.Clear()
                Clipboard.SetText(fText.SelectedText)
            End If
        End If
        Menu_Set(fText.SelectedText)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Pastes cleaned clipboard text at the caret or over the selection. If the box is empty and
    ''' the paste option is on, AutoPlz or uName can spread the text over several fields instead.
    ''' </summary>
    Private Sub SelPasteTextBox(ByRef fText As TextBox, Optional AutoPlz As Boolean = False, Optional uName As Boolean = False)
        On Error Resume Next
        ' The caret position is captured first because it is used both for inserting and for
        ' placing the caret after the paste.
        Dim MarkTextPos As Integer = fText.SelectionStart
        ' Semicolons and Grund.ANF become spaces, so neither can reach the field from a paste.
        Dim MarkTextPast As String = Replace(Clipboard.GetText, ";", " ")
        MarkTextPast = Replace(MarkTextPast, Grund.ANF, " ")
        ' For codes 71, 72 and 74 every space is removed, so the value handed to IBAN_CHECK or
        ' Get_BicName at the end has no spaces.
        If MarkContextC = 71 Or MarkContextC = 72 Or MarkContextC = 74 Then MarkTextPast = Replace(MarkTextPast, " ", "")
        If MarkContextC = 71 Then Text71.ForeColor = Color.Black
        ' For Text08 line breaks and comma-space pairs become single spaces, so "a, b" followed by
        ' CRLF and "c" becomes "a b c".
        If MarkContextC = 13 Then
            MarkTextPast = Replace(MarkTextPast, vbCrLf, " ")
            MarkTextPast = Replace(MarkTextPast, ", ", " ")
        End If
        ' Backslashes are kept only for Text63 and become spaces everywhere else.
        If fText.Name <> "Text63" Then MarkTextPast = Replace(MarkTextPast, "\", " ")
        ' For postcode and name boxes, all CR, LF and tab characters are removed and the text is
        ' trimmed, so the splitting below sees a single clean line.
        If AutoPlz Or uName Then
            MarkTextPast = Replace(MarkTextPast, vbCr, "")
            MarkTextPast = Replace(MarkTextPast, vbLf, "")
            MarkTextPast = Replace(MarkTextPast, vbTab, "")
            MarkTextPast = MarkTextPast.Trim
        End If
        ' In other boxes only CRLF pairs are dropped here; a lone CR or LF stays in the text.
        MarkTextPast = Replace(MarkTextPast, vbCrLf, "")
        ' The undo state is saved and armed before any field changes, including when the text is
        ' split into other boxes.
        MarkIndex = MarkContextC
        MarkTextUndo = fText.Text
        MarkSelStart = fText.SelectionStart
        MarkSelLength = fText.SelectionLength
        MarkSet = True
        ' Splitting only happens when the target box is empty and Grund.ASet.f7_chkPaste is set;
        ' otherwise the text is simply pasted.
        If fText.Text.Length = 0 Then
            If Grund.ASet.f7_chkPaste Then
                If AutoPlz Then
                    ' The split needs Get_PLZWohnort to return True and a space at character 6, so
                    ' the first five characters form the postcode.
                    If Get_PLZWohnort(MarkTextPast) Then
                        If Mid(MarkTextPast, 6, 1) = " " Then
                            ' The split only fills Text06 and Text07 when both are empty.
                            ' Otherwise the whole text goes into the target box, so existing
                            ' entries are never overwritten.
                            If Text06.Text = "" And Text07.Text = "" Then
                                ' For "12345 Town", Text06 gets "12345" and Text07 gets "Town";
                                ' any "D-" inside the first five characters is removed.
                                Text06.Text = Replace(Mid(MarkTextPast, 1, 5), "D-", "")
                                ' The requested length runs one character past the end, but Mid
                                ' stops at the end of the string, so Text07 gets everything from
                                ' character 7 on.
                                Text07.Text = Mid(MarkTextPast, 7, MarkTextPast.Length - 5)
                            Else
                                fText.Text = MarkTextPast
                            End If
                        Else
                            fText.Text = MarkTextPast
                        End If
                    Else
                        fText.Text = MarkTextPast
                    End If
                Else
                    ' Name splitting needs at least one space in the text and empty Text01, Text02
                    ' and ComboBox1; otherwise the whole text is pasted into the target box.
                    If uName Then
                        Dim Poi1 As Integer = InStr(MarkTextPast, " ", CompareMethod.Text)
                        If Poi1 > 0 Then
                            If Text01.Text = "" And Text02.Text = "" And ComboBox1.Text = "" Then
                                ' Split works on single spaces, so double spaces produce empty
                                ' tokens that count toward the token count used below.
                                Dim sref() As String = Split(MarkTextPast, " ")
                                Dim i As Integer
                                Dim ph1 As Integer = 0
                                If sref(0) <> "" Then
                                    ' The first token is checked against entries 1 to Combo1Anz of
                                    ' Grund.Combo1, ignoring case. The first non-empty entry found
                                    ' inside that token sets ph1 to its index, and 0 means no
                                    ' match.
                                    For i = 1 To Grund.Combo1Anz
                                        If Grund.Combo1(i) <> "" Then
                                            If InStr(sref(0), Grund.Combo1(i), CompareMethod.Text) > 0 Then
                                                ph1 = i
                                                Exit For
                                            End If
                                        End If
                                    Next
                                    ' With no match, the last token goes into Text02 and
                                    ' everything before it into Text01; "A B C" gives Text01 "A B"
                                    ' and Text02 "C".
                                    If ph1 = 0 Then
                                        Select Case UBound(sref)
                                            Case 0
                                                Text02.Text = sref(0).Trim
                                            Case 1
                                                Text01.Text = sref(0).Trim
                                                Text02.Text = sref(1).Trim
                                            Case Else
                                                Dim ph1b As String = ""
                                                For i = 0 To UBound(sref) - 1
                                                    ph1b &= " " & sref(i)
                                                Next
                                                Text01.Text = ph1b.Trim
                                                Text02.Text = sref(UBound(sref)).Trim
                                        End Select
                                    Else
                                        ' With a match, the first token goes into ComboBox1, and
                                        ' the remaining one or two tokens fill Text01 and Text02.
                                        Select Case UBound(sref)
                                            Case 0
                                                Text02.Text = sref(0).Trim
                                            Case 1
                                                ComboBox1.Text = sref(0).Trim
                                                Text02.Text = sref(1).Trim
                                            Case 2
                                                ComboBox1.Text = sref(0).Trim
                                                Text01.Text = sref(1).Trim
                                                Text02.Text = sref(2).Trim
                                            ' Four or more tokens after a matched first token are
                                            ' not split; the whole text goes into the target box.
                                            Case Else
                                                fText.Text = MarkTextPast
                                        End Select
                                    End If
                                Else
                                    fText.Text = MarkTextPast
                                End If
                            Else
                                fText.Text = MarkTextPast
                            End If
                        Else
                            fText.Text = MarkTextPast
                        End If
                    Else
                        fText.Text = MarkTextPast
                    End If
                End If
            Else
                fText.Text = MarkTextPast
            End If
        Else
            ' With no selection, the text is inserted at the caret. With the caret at 2 in "abcd",
            ' pasting "X" gives "abXcd".
            If fText.SelectionLength = 0 Then
                If MarkTextPos = 0 Then
                    fText.Text = MarkTextPast & fText.Text
                Else
                    fText.Text = Mid(fText.Text, 1, MarkTextPos) & MarkTextPast & Mid(fText.Text, MarkTextPos + 1, fText.Text.Length - MarkTextPos)
                End If
            Else
                ' With a selection, assigning SelectedText replaces only the selected range.
                fText.SelectedText = MarkTextPast
            End If
        End If
        ' The caret goes to the saved position plus the pasted length, which puts it just after
        ' the inserted text. This happens even when the split wrote to other boxes.
        If MarkTextPast <> "" Then
            fText.SelectionStart = MarkTextPos + MarkTextPast.Length
        Else
            fText.SelectionStart = MarkTextPos
        End If
        Menu_Set(fText.SelectedText)
        ' For the bank-detail boxes the follow-up runs only when the box now has text: IBAN_CHECK
        ' for 71, and Get_BicName with 1 for 72 or 0 for 74.
        If MarkContextC = 71 And Text71.Text <> "" Then IBAN_CHECK()
        If MarkContextC = 72 And Text72.Text <> "" Then Get_BicName(1)
        If MarkContextC = 74 And Text74.Text <> "" Then Get_BicName(0)
        But_OK_AN()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Reverses the last rich-text edit with the control's own Undo rather than MarkTextUndo, then
    ''' restores the saved selection.
    ''' </summary>
    Private Sub SelUndoRichBox(ByRef fRich As RichTextBox)
        If MarkSet Then
            ' RichTextBox.Undo reverts the control's most recent edit, so this only matches the
            ' stored cut or paste if nothing else was edited after it.
            fRich.Undo()
            fRich.SelectionStart = MarkSelStart
            fRich.SelectionLength = MarkSelLength
            MarkSet = False
        End If
    End Sub

End Class
