' A single dialog that creates a group, renames a group or renames a category, with the mode taken
' from Grund.Form22View. Load sets the captions and icon for that mode and clears Grund.ANT22.
' Each edit of TextGRP enables or disables But_SET. Confirming writes the cleaned name back to
' Grund.TreeGRP or Grund.Form22Cat, sets ANT22 to True and closes, so the caller can tell a
' confirm from a cancel. Grund.InWork stays True from load until the form closes.
Imports System.ComponentModel

Public Class Form22

    ''' <summary>
    ''' Sets InWork first, so it is True for the form's whole lifetime, until FormClosing clears it.
    ''' </summary>
    Private Sub Form22_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grund.InWork = True

        Select Case Grund.Form22View
            Case 1
                Text = "Neue Gruppe erstellen ..."

                Bez01.Text = "Gruppenname:"
                Bez02.Text = "(Bleibt die neue Gruppe leer, wird sie beim nächsten" & vbCrLf &
                    "aktualisieren der Strukturansicht gelöscht.)"

                IconGRP.Image = Grund.ImgOrd24(6)

            Case 2
                Text = "Gruppe umbenennen ..."

                Bez01.Text = "Neuer Gruppenname:"
                TextGRP.Text = Grund.TreeGRP

                Bez01.Left = IconGRP.Left

                Bez02.Text = "(Bei allen enthaltenen Datensätzen wird das" & vbCrLf &
                    "Änderungsdatum aktualisiert.)"

                ' The image list must be filled before Get_GrpIcon runs, because its fallback
                ' index is based on the list's current count.
                Form22_ImageLoad()
                IconGRP.Image = GrpImage24.Images(Get_GrpIcon(Grund.TreeGRA))

            Case 3
                Text = "Kategorie " & Grund.ANF & Grund.Form22Cat & Grund.ANF & " umbenennen ..."

                Bez01.Text = "Neue Kategoriebezeichnung:"
                Bez02.Text = "(Alle Logins mit der Kategorie " & Grund.ANF & Grund.Form22Cat & Grund.ANF & "werden" &
                    " mit der neuen Bezeichnung versehen.)"
                TextGRP.Text = Grund.Form22Cat
                IconGRP.Image = My.Resources.safe_24
        End Select

        Set_Color()

        ' Reset on every open, so closing by Escape, the cancel button or the window frame reports
        ' no change; only But_SET_Click sets it back to True.
        Grund.ANT22 = False
    End Sub

    Private Sub Form22_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Closes without touching ANT22, so Escape counts as a cancel.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub Form22_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for every way the dialog closes, so InWork is always released.
        Grund.InWork = False
    End Sub

    ''' <summary>
    ''' Fixed order: list indices 0 to 4 hold ImgOrd24 entries 5, 2, 3, 4, 1, and indices 5 to 8
    ''' hold 6, 7, 8, 0. ImgOrd24(0) ends up last, so it is the image Get_GrpIcon falls back to. The
    ''' IconGRP assignment is only a default, which Load replaces straight away.
    ''' </summary>
    Private Sub Form22_ImageLoad()
        GrpImage24.Images.Clear()

        GrpImage24.Images.Add(Grund.ImgOrd24(5))
        GrpImage24.Images.Add(Grund.ImgOrd24(2))
        GrpImage24.Images.Add(Grund.ImgOrd24(3))
        GrpImage24.Images.Add(Grund.ImgOrd24(4))
        GrpImage24.Images.Add(Grund.ImgOrd24(1))

        GrpImage24.Images.Add(Grund.ImgOrd24(6))
        GrpImage24.Images.Add(Grund.ImgOrd24(7))
        GrpImage24.Images.Add(Grund.ImgOrd24(8))
        GrpImage24.Images.Add(Grund.ImgOrd24(0))

        IconGRP.Image = Grund.ImgOrd24(0)
    End Sub

    ''' <summary>
    ''' Applies the themed colours to the form and text box. The buttons change only in dark mode;
    ''' otherwise they keep their designer colours.
    ''' </summary>
    Private Sub Set_Color()
        BackColor = Grund.ASet.f7_Color0
        Panel1.BackColor = Grund.ASet.f7_Color3

        Bez01.ForeColor = Grund.ASet.f7_Color1
        Bez02.ForeColor = Grund.ASet.f7_Color1

        TextGRP.BackColor = Grund.ASet.f7_Color3
        TextGRP.ForeColor = Grund.ASet.f7_Color2

        If Grund.ASet.f1_DarkMode Then
            But_SET.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            But_SET.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)

            But_SET.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Searches tColor from 1 to tCOL for an entry whose iName equals the given text. A match
    ''' yields its Image value minus ImageCountNull as an index into GrpImage24. Def_Ix stays 0 when
    ''' nothing matches. In that case, or when tCOL is 0, the last index is returned; with the nine
    ''' images loaded above, that is 8, which shows ImgOrd24(0).
    ''' </summary>
    Private Function Get_GrpIcon(ByVal TreeGRC As String) As Integer
        Dim Def_CR As Integer
        Dim Def_Ix As Integer

        If Grund.tCOL > 0 Then

            For Def_CR = 1 To Grund.tCOL
                If TreeGRC = Grund.tColor(Def_CR).iName Then
                    Def_Ix = Def_CR
                    Exit For
                End If
            Next

            If Def_Ix > 0 Then
                Return (Grund.tColor(Def_Ix).Image - Grund.ImageCountNull)
            Else 'Hier wird keine Farbe vergeben !!!
                Return GrpImage24.Images.Count - 1
            End If

        Else 'Hier wird keine Farbe vergeben !!!
            Return GrpImage24.Images.Count - 1
        End If
    End Function

    Private Sub But_SET_Click(sender As Object, e As EventArgs) Handles But_SET.Click
        Dim Text01 As String

        ' The trimmed input goes through FileExactName before any check or assignment, so the
        ' stored name is the cleaned one, not the raw text.
        Text01 = Grund.FileExactName(TextGRP.Text.Trim)

        Select Case Grund.Form22View
            Case 1
                ' Only creation checks for duplicates, under the current tree path TreeGRA joined
                ' with the new name. On a clash the message is shown, focus goes back to the text
                ' box and the dialog stays open with ANT22 still False.
                If Grund.GRP_Exists(Grund.TreeGRA & Grund.AddBackS(Text01)) = True Then
                    Grund.MSG_SHOW(Me, 1, 1, 1, "Die Gruppe " & Grund.ANF & Text01 & Grund.ANF &
                                   " existiert bereits. Geben Sie bitte eine andere Gruppenbezeichnung ein.", "")

                    If TextGRP.CanFocus = True Then TextGRP.Focus()
                    Exit Sub
                End If

                Grund.TreeGRP = Text01
            Case 2
                Grund.TreeGRP = Text01
            Case 3
                Grund.Form22Cat = Text01
        End Select

        ' Reached only after the chosen mode has stored its value; the caller reads this flag to
        ' apply the change.
        Grund.ANT22 = True

        Close()
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Close()
    End Sub

    ''' <summary>
    ''' Keeps But_SET in step with the input. ErrCount starts at 1 and drops to 0 only when the
    ''' trimmed text is not empty and, when renaming, differs from the current name. For example,
    ''' renaming "Alt" and typing "Alt " trims to "Alt", so the button stays disabled.
    ''' </summary>
    Private Sub TextGRP_TextChanged(sender As Object, e As EventArgs) Handles TextGRP.TextChanged
        On Error Resume Next

        Dim ErrCount As Integer = 1

        'Select Case
        Select Case Grund.Form22View
            Case 1
                If TextGRP.Text.Trim <> "" Then ErrCount = 0
            Case 2
                If TextGRP.Text.Trim <> "" And TextGRP.Text.Trim <> Grund.TreeGRP Then ErrCount = 0
            Case 3
                If TextGRP.Text.Trim <> "" And TextGRP.Text.Trim <> Grund.Form22Cat Then ErrCount = 0

                ' Category mode decides here and skips the group block below.
                If ErrCount = 0 Then
                    But_SET.Enabled = True
                Else
                    But_SET.Enabled = False
                End If
        End Select

        'Prüfung einer Stammgruppen-Eingabe
        If Grund.Form22View < 3 Then
            If ErrCount = 0 Then
                If TextGRP.Text.Contains("Papierkorb") = True Then
                    ErrCount += 1
                End If
                If TextGRP.Text.Contains("PAPIERKORB") = True Then
                    ErrCount += 1
                End If

                If ErrCount = 0 Then
                    But_SET.Enabled = True
                Else
                    But_SET.Enabled = False
                End If
            Else
                But_SET.Enabled = False
            End If
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Swallows the four blocked characters as they are typed. Enter confirms only when But_SET is
    ''' enabled, so the same rules apply as for a click.
    ''' </summary>
    Private Sub TextGRP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextGRP.KeyPress
        If Asc(e.KeyChar) = 34 Then e.Handled = True    '1. Anführungszeichen
        If Asc(e.KeyChar) = 59 Then e.Handled = True    '2. Semikolon
        If Asc(e.KeyChar) = 47 Then e.Handled = True    '3. Schrägstrich "/"
        If Asc(e.KeyChar) = 92 Then e.Handled = True    '4. Backslash "\"

        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            If But_SET.Enabled Then But_SET_Click(TextGRP, e)
        End If
    End Sub

    ''' <summary>
    ''' The edit field uses plain black on white while focused; LostFocus restores the theme
    ''' colours.
    ''' </summary>
    Private Sub TextGRP_GotFocus(sender As Object, e As EventArgs) Handles TextGRP.GotFocus
        TextGRP.ForeColor = Color.Black
        TextGRP.BackColor = Color.White
    End Sub

    Private Sub TextGRP_LostFocus(sender As Object, e As EventArgs) Handles TextGRP.LostFocus
        TextGRP.BackColor = Grund.ASet.f7_Color3
        TextGRP.ForeColor = Grund.ASet.f7_Color2
    End Sub

    Private Sub MenuS_Text_Cut_Click(sender As Object, e As EventArgs) Handles MenuS_Text_Cut.Click
        If TextGRP.SelectionLength > 0 Then TextGRP.Cut()
    End Sub

    ''' <summary>
    ''' With no selection, the whole text is copied instead.
    ''' </summary>
    Private Sub MenuS_Text_Copy_Click(sender As Object, e As EventArgs) Handles MenuS_Text_Copy.Click
        If TextGRP.Text <> "" Then
            If TextGRP.SelectionLength > 0 Then
                TextGRP.Copy()
            Else
                Clipboard.SetText(TextGRP.Text)
            End If
        End If
    End Sub

    Private Sub MenuS_Text_Paste_Click(sender As Object, e As EventArgs) Handles MenuS_Text_Paste.Click
        ' Pastes only when the clipboard holds text.
        If Clipboard.GetText <> "" Then
            TextGRP.Paste()
        End If
    End Sub

    ''' <summary>
    ''' Enables each context item to match its handler's condition: a selection for cut, any text
    ''' for copy, clipboard text for paste.
    ''' </summary>
    Private Sub ContextC_Opening(sender As Object, e As CancelEventArgs) Handles ContextC.Opening
        If TextGRP.Text Is Nothing = False Then
            If TextGRP.SelectionLength > 0 Then
                ContextC_Cut.Enabled = True
            Else
                ContextC_Cut.Enabled = False
            End If
            If TextGRP.Text <> "" Then
                ContextC_Copy.Enabled = True
            Else
                ContextC_Copy.Enabled = False
            End If
            If Clipboard.GetText <> "" Then
                ContextC_Paste.Enabled = True
            Else
                ContextC_Paste.Enabled = False
            End If

        Else
            ContextC_Cut.Enabled = False
            ContextC_Copy.Enabled = False
            ContextC_Paste.Enabled = False
        End If
    End Sub

    Private Sub ContextC_Cut_Click(sender As Object, e As EventArgs) Handles ContextC_Cut.Click
        If TextGRP.SelectionLength > 0 Then TextGRP.Cut()
    End Sub

    ''' <summary>
    ''' Same rule as the menu copy: the selection if there is one, otherwise the whole text.
    ''' </summary>
    Private Sub ContextC_Copy_Click(sender As Object, e As EventArgs) Handles ContextC_Copy.Click
        If TextGRP.Text <> "" Then
            If TextGRP.SelectionLength > 0 Then
                TextGRP.Copy()
            Else
                Clipboard.SetText(TextGRP.Text)
            End If
        End If
    End Sub

    Private Sub ContextC_Paste_Click(sender As Object, e As EventArgs) Handles ContextC_Paste.Click
        If Clipboard.GetText <> "" Then
            TextGRP.Paste()
        End If
    End Sub

End Class
