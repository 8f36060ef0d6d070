' Event handlers for the address sheet on Form1 record which area the user last clicked, focused
' or hovered: the address text, the field list, the remark box or the salutation panel. That
' choice is stored in WhatCopyToClipBoard, which also drives the copy button's tooltip and where
' the Mark or MarkBem bar is drawn. CopyClipboard and CopyAllClipboard later read
' WhatCopyToClipBoard, DataIndex and DataTag to build clipboard text from the current DATA record
' and the ListFile rows. Double-click handlers set DataTag, and for text areas the
' Form2Text/Form2TextPos/Form2TextSel selection context, before they call Intern_Edit. Editing
' only starts while Grund.Schreibschutz is False.
Option Explicit On
Option Strict On

Imports System.Security
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variablen Form1"

#End Region
#Region "Form1 'ListFile' Ereignisse"

    ''' <summary>
    ''' Enter without Alt or Control starts an edit of the current DataTag. Enter with Alt or
    ''' Control is left alone and passes on to other handlers.
    ''' </summary>
    Private Sub ListFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListFile.KeyDown
        ' KeyStop blocks re-entry. Any Enter that reaches this handler while an earlier one is
        ' still running is ignored, because the flag only goes back to False after Intern_Edit
        ' returns.
        If e.KeyCode = Keys.Enter And KeyStop = False Then
            If e.Alt = True Or e.Control = True Then
                'nur Weiterleitung
            Else
                ' The flag is set before e.Handled, so the key is consumed and repeated handling
                ' is blocked for the whole edit.
                KeyStop = True
                e.Handled = True

                ' With no DataTag there is nothing to edit, so Enter is swallowed and nothing else
                ' happens.
                If DataTag <> "" Then
                    If Grund.Schreibschutz = False Then Intern_Edit("")
                End If
                KeyStop = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the list selects copy mode 3, which is the list branch of CopyClipboard. It also
    ''' enables every copy and print command for the list, which GotFocus does not do.
    ''' </summary>
    Private Sub ListFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListFile.Click
        WhatCopyToClipBoard = 3
        BMenu_Copy.ToolTipText = "Markierte Zeilen in die Zwischenablage kopieren ..."
        ' Places the marker bar 5 pixels left of the list and as tall as it. For example, with
        ' ListFile.Left = 100 and Mark.Width = 8, Mark.Left is 87.
        Mark.Left = ListFile.Left - Mark.Width - 5
        Mark.Top = ListFile.Top
        Mark.Height = ListFile.Height
        Mark.Visible = True
        MarkBem.Visible = False
        BMenu_Copy.Enabled = True
        BMenu_CopyFormat.Enabled = True
        SymbolBlatt_CopyAll.Enabled = True
        SymbolBlatt_Print.Enabled = True
        Menu_CopyZ.Enabled = True
    End Sub

    ''' <summary>
    ''' Focus alone only sets the mode, the tooltip and the marker. The menu items keep whatever
    ''' state they had.
    ''' </summary>
    Private Sub ListFile_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ListFile.GotFocus
        WhatCopyToClipBoard = 3
        BMenu_Copy.ToolTipText = "Markierte Zeilen in die Zwischenablage kopieren ..."
        Mark.Left = ListFile.Left - Mark.Width - 5
        Mark.Top = ListFile.Top
        Mark.Height = ListFile.Height
        Mark.Visible = True
        MarkBem.Visible = False
    End Sub
    ''' <summary>
    ''' Double-clicking GSP always edits the "Geschlecht" entry, whatever DataTag was before.
    ''' </summary>
    Private Sub GSP_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GSP.DoubleClick
        DataTag = "Geschlecht"
        If Grund.Schreibschutz = False Then Intern_Edit("")
    End Sub
#End Region
#Region "Form1 'TextAdress' Ereignisse"


    ''' <summary>
    ''' Shared by TextAdress_GotFocus. Mark is hidden and refreshed before it moves, so the old
    ''' position is cleared first.
    ''' </summary>
    Private Sub TextAdress_Mark()
        Mark.Visible = False
        Mark.Refresh()
        WhatCopyToClipBoard = 1
        ' The tooltip follows the CopyClipboard rule for mode 1: with no selection the whole
        ' address is copied, otherwise only the selected text.
        If TextAdress.SelectionLength = 0 Then
            BMenu_Copy.ToolTipText = "Anschrift in die Zwischenablage kopieren ..."
        Else
            BMenu_Copy.ToolTipText = "Markierten Text in die Zwischenablage kopieren ..."
        End If
        Mark.Left = TextAdress.Left - Mark.Width - 5
        Mark.Top = TextAdress.Top
        Mark.Height = TextAdress.Height
        Mark.Visible = True
        MarkBem.Visible = False
    End Sub

    Private Sub TextAdress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextAdress.Click
        WhatCopyToClipBoard = 1
    End Sub
    ''' <summary>
    ''' Form2Art = 0 marks the address as the source for the later edit; the remark handlers use 1.
    ''' </summary>
    Private Sub TextAdress_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextAdress.DoubleClick
        WhatCopyToClipBoard = 1
        Form2Art = 0
        ' With f7_chkClip on, a double-click opens the salutation editor and passes it the
        ' selection context. With it off, the selected text goes straight to the clipboard.
        If ASet.f7_chkClip = True Then
            If Grund.Schreibschutz = False Then
                ' Form2Text is trimmed, but Form2TextPos is the SelectionStart inside the
                ' untrimmed text. An empty selection resets all three values so the editor gets no
                ' stale context.
                If TextAdress.SelectedText <> "" Then
                    Form2Text = TextAdress.Text.Trim
                    Form2TextPos = TextAdress.SelectionStart
                    Form2TextSel = TextAdress.SelectedText
                Else
                    Form2Text = ""
                    Form2TextSel = ""
                    Form2TextPos = 0
                End If
                DataTag = "Anrede"
                Intern_Edit("")
            End If
        Else
            ' With f7_chkClip off, write protection is not checked, because nothing is edited
            ' here.
            If TextAdress.SelectedText <> "" Then
                Form2Text = TextAdress.Text.Trim
                Form2TextPos = TextAdress.SelectionStart
                Form2TextSel = TextAdress.SelectedText
                ' Clipboard.SetText rejects an empty string. That cannot happen here, because this
                ' branch only runs when SelectedText is not empty.
                Clipboard.Clear()
                Clipboard.SetText(TextAdress.SelectedText)
            Else
                Form2Text = ""
                Form2TextSel = ""
                Form2TextPos = 0
            End If
        End If
    End Sub
    Private Sub TextAdress_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextAdress.GotFocus
        TextAdress_Mark()
    End Sub

    ''' <summary>
    ''' Only keeps the mode and the tooltip in step with the current selection. Marker and menu
    ''' states are left as they are.
    ''' </summary>
    Private Sub TextAdress_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextAdress.MouseClick
        WhatCopyToClipBoard = 1
        If TextAdress.SelectionLength = 0 Then
            BMenu_Copy.ToolTipText = "Anschrift in die Zwischenablage kopieren ..."
        Else
            BMenu_Copy.ToolTipText = "Markierten Text in die Zwischenablage kopieren ..."
        End If
    End Sub
    ''' <summary>
    ''' MouseDown also enables the copy commands and disables BMenu_Tel, so the toolbar matches the
    ''' address area as soon as the button goes down.
    ''' </summary>
    Private Sub TextAdress_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextAdress.MouseDown
        WhatCopyToClipBoard = 1
        If TextAdress.SelectionLength = 0 Then
            BMenu_Copy.ToolTipText = "Anschrift in die Zwischenablage kopieren ..."
        Else
            BMenu_Copy.ToolTipText = "Markierten Text in die Zwischenablage kopieren ..."
        End If
        Mark.Left = TextAdress.Left - Mark.Width - 5
        Mark.Top = TextAdress.Top
        Mark.Height = TextAdress.Height
        Mark.Visible = True
        MarkBem.Visible = False
        BMenu_Copy.Enabled = True
        BMenu_CopyFormat.Enabled = True
        Menu_CopyZ.Enabled = True
        BMenu_Tel.Enabled = False
    End Sub
#End Region
#Region "Form1 'Bem' Ereignisse"
    ''' <summary>
    ''' Selects copy mode 4 for the remark box. The tooltip tells whole remark from marked text by
    ''' SelectionLength, in the same way as for the address.
    ''' </summary>
    Private Sub InfoBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoBox.Click
        WhatCopyToClipBoard = 4
        If InfoBox.SelectionLength = 0 Then
            BMenu_Copy.ToolTipText = "Bemerkung in die Zwischenablage kopieren ..."
        Else
            BMenu_Copy.ToolTipText = "Markierten Text in die Zwischenablage kopieren ..."
        End If
    End Sub
    ''' <summary>
    ''' Same flow as InfoBox_DoubleClick with Form2Art = 1, except that Form2DblRtf is not set here.
    ''' With f7_chkClip off, the double-click does nothing beyond setting the mode.
    ''' </summary>
    Private Sub PicBem_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBem.DoubleClick
        WhatCopyToClipBoard = 4
        Form2Art = 1
        If ASet.f7_chkClip = True Then
            If Grund.Schreibschutz = False Then
                DataTag = "Bemerkung"
                ' A non-empty selection is passed with its start position. Otherwise the context
                ' is cleared so Intern_Edit starts without one.
                If InfoBox.SelectedText <> "" Then
                    Form2Text = InfoBox.Text
                    Form2TextSel = InfoBox.SelectedText.Trim
                    Form2TextPos = InfoBox.SelectionStart
                Else
                    Form2Text = ""
                    Form2TextSel = ""
                    Form2TextPos = 0
                End If
                Intern_Edit("")
            End If
        End If
    End Sub

    Private Sub InfoBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoBox.DoubleClick
        WhatCopyToClipBoard = 4
        Form2Art = 1
        If ASet.f7_chkClip = True Then
            If Grund.Schreibschutz = False Then
                DataTag = "Bemerkung"
                If InfoBox.SelectedText <> "" Then
                    ' Only this handler fills Form2DblRtf, with the raw selected text.
                    ' Form2TextSel gets the trimmed copy.
                    Form2DblRtf = InfoBox.SelectedText
                    Form2Text = InfoBox.Text
                    Form2TextSel = InfoBox.SelectedText.Trim
                    Form2TextPos = InfoBox.SelectionStart
                Else
                    Form2Text = ""
                    Form2TextSel = ""
                    Form2TextPos = 0
                End If
                Intern_Edit("")
            End If
        End If
    End Sub
    Private Sub InfoBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoBox.MouseClick
        WhatCopyToClipBoard = 4
        If InfoBox.SelectionLength = 0 Then
            BMenu_Copy.ToolTipText = "Bemerkung in die Zwischenablage kopieren ..."
        Else
            BMenu_Copy.ToolTipText = "Markierten Text in die Zwischenablage kopieren ..."
        End If
    End Sub
    ''' <summary>
    ''' Besides the mode, MouseDown sets DataTag to "Bemerkung", which CopyClipboard compares
    ''' against the RKarte names and the list rows.
    ''' </summary>
    Private Sub InfoBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoBox.MouseDown
        WhatCopyToClipBoard = 4
        DataTag = "Bemerkung"
        If InfoBox.SelectionLength = 0 Then
            BMenu_Copy.ToolTipText = "Bemerkung in die Zwischenablage kopieren ..."
        Else
            BMenu_Copy.ToolTipText = "Markierten Text in die Zwischenablage kopieren ..."
        End If
        BMenu_Copy.Enabled = True
        BMenu_CopyFormat.Enabled = True
        Menu_CopyZ.Enabled = True
    End Sub
    ''' <summary>
    ''' The remark box uses its own marker, MarkBem, and hides Mark, so only one area appears marked
    ''' at a time.
    ''' </summary>
    Private Sub InfoBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoBox.GotFocus
        WhatCopyToClipBoard = 4
        MarkBem.Top = InfoBox.Top
        MarkBem.Height = InfoBox.Height
        MarkBem.Visible = True
        Mark.Visible = False
        If InfoBox.SelectionLength = 0 Then
            BMenu_Copy.ToolTipText = "Bemerkung in die Zwischenablage kopieren ..."
        Else
            BMenu_Copy.ToolTipText = "Markierten Text in die Zwischenablage kopieren ..."
        End If
    End Sub
    ''' <summary>
    ''' MarkBem is moved to the box and then hidden, so it is already in place when the box next
    ''' gets focus.
    ''' </summary>
    Private Sub InfoBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoBox.LostFocus
        MarkBem.Top = InfoBox.Top
        MarkBem.Height = InfoBox.Height
        MarkBem.Visible = False
    End Sub
#End Region
#Region "Form1 'Anrede' Ereignisse"
    ''' <summary>
    ''' The ContextS menu only opens on a writable database. It appears at the cursor's screen
    ''' position, not at a point relative to PictureSTA.
    ''' </summary>
    Private Sub PictureSTA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureSTA.MouseDown
        If Grund.Schreibschutz = False Then
            ContextS.Show(Cursor.Position.X, Cursor.Position.Y)
        End If
    End Sub
    ''' <summary>
    ''' Clicking the panel only selects address copy mode 1.
    ''' </summary>
    Private Sub PanelALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelALL.Click
        WhatCopyToClipBoard = 1
    End Sub
    ''' <summary>
    ''' This writes Grund.DataTag, while the other handlers write DataTag. Intern_Edit is called
    ''' with "Anrede" set there.
    ''' </summary>
    Private Sub PanelALL_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelALL.DoubleClick
        Grund.DataTag = "Anrede"
        If Grund.Schreibschutz = False Then Intern_Edit("")
    End Sub
    ''' <summary>
    ''' Although named after Panel2, this handler is attached to Split1.DoubleClick.
    ''' </summary>
    Private Sub Split1_Panel2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Split1.DoubleClick
        Grund.DataTag = "Anrede"
        If Grund.Schreibschutz = False Then Intern_Edit("")
    End Sub
#End Region
#Region "Form1 'MouseEnter' Ereignisse"
    ''' <summary>
    ''' Fast-mouse mode: hovering focuses the list. The mode needs the f7_chkFastMouse setting,
    ''' NoFastMouse off and PanelKurz hidden.
    ''' </summary>
    Private Sub ListFile_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListFile.MouseEnter
        If ASet.f7_chkFastMouse = True And NoFastMouse = False And PanelKurz.Visible = False Then
            If ListFile.Items.Count > 0 Then
                If ListFile.Focused = False And ListFile.CanFocus = True Then
                    ListFile.Focus()
                    ' If nothing is selected, the first row is selected and focused, so a
                    ' following Enter in ListFile_KeyDown has a row to act on.
                    If ListFile.Items.Count > 0 And ListFile.SelectedItems.Count = 0 Then
                        ListFile.Items(0).Selected = True
                        ListFile.Items(0).Focused = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same three conditions as the list. An empty list does not matter here.
    ''' </summary>
    Private Sub TextAdress_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextAdress.MouseEnter
        If ASet.f7_chkFastMouse = True And NoFastMouse = False And PanelKurz.Visible = False Then
            If TextAdress.Focused = False And TextAdress.CanFocus = True Then
                TextAdress.Select()         'Focus ändert die Farbe
                ' Clears the selection after focusing, so CopyClipboard mode 1 copies the whole
                ' address and not text left selected by the focus change.
                TextAdress.SelectionLength = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focus goes to Split2.Panel2 first and then to InfoBox, but only when InfoBox can take focus.
    ''' </summary>
    Private Sub InfoBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoBox.MouseEnter
        If ASet.f7_chkFastMouse = True And NoFastMouse = False And PanelKurz.Visible = False Then
            If InfoBox.Focused = False And InfoBox.CanFocus = True Then
                Split2.Panel2.Focus()
                InfoBox.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles Split2.MouseEnter. Unlike InfoBox_MouseEnter, it does not check CanFocus before
    ''' calling InfoBox.Select.
    ''' </summary>
    Private Sub Split2_Panel2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Split2.MouseEnter
        If ASet.f7_chkFastMouse = True And NoFastMouse = False And PanelKurz.Visible = False Then
            If InfoBox.Focused = False Then InfoBox.Select()         'Focus ändert die Farbe
        End If
    End Sub
#End Region
#Region "Google"
    Private Sub Lab_Portable_Click(sender As Object, e As EventArgs)
        Intern_Details_Base()
    End Sub
    ''' <summary>
    ''' Builds the search address from the f7_Extern4 template by putting Searchtext in place of
    ''' every "#Extern0#". For example, the template "x?q=#Extern0#" with "Berlin" gives
    ''' "x?q=Berlin". With an empty template nothing is opened.
    ''' </summary>
    Private Sub Google_TextSearch(ByVal Searchtext As String)
        If ASet.f7_Extern4 <> "" Then
            Dim GoogleSearchText As String = ASet.f7_Extern4.Replace("#Extern0#", Searchtext)
            Grund.OpenDocument(GoogleSearchText, True)
        End If
    End Sub
#End Region
#Region "Form1 Copy"
    ''' <summary>
    ''' Copies the active area's content to the clipboard, or starts a web search for the selected
    ''' address text when GoogleSearch is True. OhneLeerzeichen only affects a single selected IBAN
    ''' or BIC row: True removes spaces, False inserts groups.
    ''' </summary>
    Private Sub CopyClipboard(ByVal GoogleSearch As Boolean, Optional ByVal OhneLeerzeichen As Boolean = True)
        ' Any runtime error moves on to the next statement. A failing step, such as a missing
        ' sub-item or an empty SetText, is skipped, and the clipboard may then hold partial text
        ' or none.
        On Error Resume Next
        Dim Loopi, LoopRKi, zs As Integer
        Dim IBaC As Integer

        Dim Zell As String = ""
        Clipboard.Clear()
        ' A pending SubPassCol value takes priority over every other mode. It is copied once and
        ' then dropped, so the next call falls back to the normal modes.
        If SubPassCol IsNot Nothing Then
            Clipboard.SetText(Grund.SecureToString(SubPassCol, 0))
            If SubPassCol IsNot Nothing Then SubPassCol = Nothing
        Else
            Dim clipVal As Boolean = False
            ' This first pass runs for every mode except 1. It requires a valid record, with
            ' DataIndex in 1..DataSumme.
            If DataIndex > 0 And DataIndex <= DataSumme And WhatCopyToClipBoard <> 1 Then
                ' Looks for the RKarte entry, 1..Grund.iREG, whose iName equals DataTag. IBaC is
                ' reset at each step and keeps the index only on a match, through Exit For.
                For LoopRKi = 1 To Grund.iREG Step 1
                    IBaC = 0
                    If DataTag = RKarte(LoopRKi).iName Then
                        IBaC = LoopRKi
                        Exit For
                    End If
                Next
                ' A matching register switches the mode to 99, which no Case below handles.
                ' clipVal = True then keeps the second pass from clearing the text built here.
                If IBaC > 0 Then
                    WhatCopyToClipBoard = 99
                    clipVal = True
                End If
                ' The placeholder tags Zusatz-A/B/C are replaced by the record's register names,
                ' so the row prefix match below uses the displayed name.
                If DataTag = "Zusatz-A" Then DataTag = DataRegNameA
                If DataTag = "Zusatz-B" Then DataTag = DataRegNameB
                If DataTag = "Zusatz-C" Then DataTag = DataRegNameC
                ' The text starts with the tag, and each row whose first column starts with the
                ' tag adds its label and value. For example, DataTag "Tel" and a row ("Tel",
                ' "privat:", "123") give "Telprivat: 123".
                Zell = DataTag
                ' The newline is skipped only after the very last list row, not after the last
                ' matching row.
                For zs = 0 To ListFile.Items.Count - 1
                    If ListFile.Items(zs).SubItems(0).Text.StartsWith(DataTag) = True Then
                        Zell = Zell & ListFile.Items(zs).SubItems(1).Text & " " & ListFile.Items(zs).SubItems(2).Text
                        If zs < ListFile.Items.Count - 1 Then Zell = Zell & vbNewLine
                    End If
                Next
                ' Clipboard.SetText rejects an empty string, hence the check.
                If Zell <> "" Then Clipboard.SetText(Zell)
            End If
            ' Without a register match this second pass clears the clipboard again. The text from
            ' the first pass only stays when clipVal is True.
            If DataIndex > 0 And DataIndex <= DataSumme And clipVal = False Then
                Clipboard.Clear()
                Zell = ""
                ' A search only happens in mode 1. Because the clipboard was cleared just before,
                ' a search call in any other mode leaves it empty.
                If GoogleSearch = True Then
                    If WhatCopyToClipBoard = 1 Then Google_TextSearch(TextAdress.SelectedText)
                Else
                    Select Case WhatCopyToClipBoard
                        Case 1 'Adresse
                            If TextAdress.SelectedText <> "" Then
                                Clipboard.SetText(TextAdress.SelectedText)
                            Else
                                Clipboard.SetText(TextAdress.Text)
                            End If
                        Case 2 'Foto/Bild
                            ' The stored photo bytes are decoded into an image for the clipboard.
                            ' The image and the stream are disposed right after SetImage.
                            If DATA(DataIndex).FotoBytes IsNot Nothing Then
                                Dim fotoStream As New MemoryStream(DATA(DataIndex).FotoBytes)
                                Dim returnImage As Image = Bitmap.FromStream(fotoStream)
                                Clipboard.SetImage(returnImage)
                                returnImage.Dispose()
                                fotoStream.Dispose()
                            End If
                        Case 3 'Listview
                            Dim LVWert As String
                            Dim LVConto1 As String
                            ' IBaC is 0 when this count starts: it was either never set or reset
                            ' with no match, since a match would have skipped this pass. zs ends
                            ' on the last counted row.
                            For Loopi = 0 To ListFile.Items.Count - 1
                                If ListFile.Items(Loopi).Selected = True And ListFile.Items(Loopi).SubItems(2).Text <> "" Then
                                    IBaC = IBaC + 1
                                    zs = Loopi
                                End If
                            Next
                            ' The count decides the output. No selected row with a value gives
                            ' every row. Exactly one gives just that value. More than one gives
                            ' every selected row, including rows with an empty value.
                            Select Case IBaC
                                ' For the bank fields, the stored record value from
                                ' Grund.SecureToString is used instead of the displayed column
                                ' text.
                                Case 0 'Select All
                                    For Loopi = 0 To ListFile.Items.Count - 1
                                        Select Case ListFile.Items(Loopi).SubItems(1).Text
                                            Case "IBAN:"
                                                LVConto1 = Grund.SecureToString(DATA(DataIndex).IBAN, 0)
                                            Case "BIC:"
                                                LVConto1 = Grund.SecureToString(DATA(DataIndex).BIC, 0)
                                            Case "BLZ:"
                                                LVConto1 = Grund.SecureToString(DATA(DataIndex).BLZ, 0)
                                            Case "Konto-Nr.:"
                                                LVConto1 = Grund.SecureToString(DATA(DataIndex).Konto, 0)
                                            Case Else
                                                LVConto1 = ListFile.Items(Loopi).SubItems(2).Text
                                        End Select

                                        If Zell = "" Then
                                            Zell = ListFile.Items(Loopi).Text & ListFile.Items(Loopi).SubItems(1).Text & " " & LVConto1
                                        Else
                                            Zell &= vbNewLine & ListFile.Items(Loopi).Text & ListFile.Items(Loopi).SubItems(1).Text & " " & LVConto1
                                        End If
                                    Next
                                ' Only the bare value is copied, without label, so it can be
                                ' pasted straight into a form.
                                Case 1 'Select Eintrag IBAN, BIC, BLZ, Konto-Nr.,...
                                    Select Case ListFile.Items(zs).SubItems(1).Text
                                        Case "IBAN:"
                                            If OhneLeerzeichen = True Then
                                                If DATA(DataIndex).IBAN IsNot Nothing Then Zell = Grund.SecureToString(DATA(DataIndex).IBAN, 0).Replace(" ", "")
                                            Else
                                                If DATA(DataIndex).IBAN IsNot Nothing Then
                                                    LVWert = Grund.SecureToString(DATA(DataIndex).IBAN, 0)
                                                    ' Only 20- and 22-character IBANs without spaces get
                                                    ' grouped into blocks of 4. Other lengths are copied
                                                    ' unchanged.
                                                    Select Case LVWert.Length
                                                        Case 20  'ohne vorhanden IBAN-NR
                                                            If InStr(LVWert, " ", CompareMethod.Text) = 0 Then LVWert = Mid(LVWert, 1, 4) & " " & Mid(LVWert, 5, 4) & " " & Mid(LVWert, 9, 4) & " " & Mid(LVWert, 13, 4) & " " & Mid(LVWert, 17, 4)
                                                        Case 22  'mit vorhanden IBAN-NR
                                                            ' 22 characters become five groups of 4 and one of
                                                            ' 2. For example, "ABCDEFGHIJKLMNOPQRSTUV" becomes
                                                            ' "ABCD EFGH IJKL MNOP QRST UV".
                                                            If InStr(LVWert, " ", CompareMethod.Text) = 0 Then LVWert = Mid(LVWert, 1, 4) & " " & Mid(LVWert, 5, 4) & " " & Mid(LVWert, 9, 4) & " " & Mid(LVWert, 13, 4) & " " & Mid(LVWert, 17, 4) & " " & Mid(LVWert, 21, 2)
                                                    End Select
                                                    Zell = LVWert
                                                End If
                                            End If
                                        Case "BIC:"
                                            If OhneLeerzeichen = True Then
                                                If DATA(DataIndex).BIC IsNot Nothing Then Zell = Grund.SecureToString(DATA(DataIndex).BIC, 0).Replace(" ", "")
                                            Else
                                                If DATA(DataIndex).BIC IsNot Nothing Then
                                                    LVWert = Grund.SecureToString(DATA(DataIndex).BIC, 0)
                                                    ' An 8-character BIC splits 4-2-2, so "ABCDEFGH"
                                                    ' becomes "ABCD EF GH". Unlike the IBAN, there is no
                                                    ' check for existing spaces.
                                                    If LVWert.Length = 8 Then LVWert = Mid(LVWert, 1, 4) & " " & Mid(LVWert, 5, 2) & " " & Mid(LVWert, 7, 2)
                                                    ' An 11-character BIC adds a final group of 3, so
                                                    ' "ABCDEFGHIJK" becomes "ABCD EF GH IJK". After the
                                                    ' 8-character rule the length is 10, so both rules
                                                    ' never apply to the same value.
                                                    If LVWert.Length = 11 Then LVWert = Mid(LVWert, 1, 4) & " " & Mid(LVWert, 5, 2) & " " & Mid(LVWert, 7, 2) & " " & Mid(LVWert, 9, 3)
                                                    Zell = LVWert
                                                End If
                                            End If
                                        Case "BLZ:"
                                            Zell = Grund.SecureToString(DATA(DataIndex).BLZ, 0)
                                        Case "Konto-Nr.:"
                                            Zell = Grund.SecureToString(DATA(DataIndex).Konto, 0)
                                        Case Else
                                            Zell = ListFile.Items(zs).SubItems(2).Text
                                    End Select
                                Case Else 'Closed List
                                    Dim Feld1 As String
                                    For Loopi = 0 To ListFile.Items.Count - 1
                                        If ListFile.Items(Loopi).Selected = True Then
                                            Select Case ListFile.Items(Loopi).SubItems(1).Text
                                                Case "IBAN:"
                                                    Feld1 = Grund.SecureToString(DATA(DataIndex).IBAN, 0)
                                                Case "BIC:"
                                                    Feld1 = Grund.SecureToString(DATA(DataIndex).BIC, 0)
                                                Case "BLZ:"
                                                    Feld1 = Grund.SecureToString(DATA(DataIndex).BLZ, 0)
                                                Case "Konto-Nr.:"
                                                    Feld1 = Grund.SecureToString(DATA(DataIndex).Konto, 0)
                                                Case Else
                                                    Feld1 = ListFile.Items(Loopi).SubItems(2).Text
                                            End Select
                                            If Zell = "" Then
                                                Zell = ListFile.Items(Loopi).Text & ListFile.Items(Loopi).SubItems(1).Text & " " & Feld1
                                            Else
                                                Zell &= vbNewLine & ListFile.Items(Loopi).Text & ListFile.Items(Loopi).SubItems(1).Text & " " & Feld1
                                            End If
                                        End If
                                    Next
                            End Select
                            ' Only the list mode collects into Zell. The other Case branches write
                            ' the clipboard themselves.
                            If Zell <> "" Then Clipboard.SetText(Zell)
                        Case 4 'Bemerkung(InfoBox)
                            If InfoBox.SelectedText <> "" Then
                                InfoBox.Copy()
                            Else
                                If InfoBox.Text <> "" Then Clipboard.SetText(InfoBox.Text)
                            End If
                        Case 5 'Anschrift Geschäft
                            Dim gTMP As String = ""
                            ' Each non-empty business address part goes on its own line. A
                            ' Postfach value gets the word "Postfach" in front.
                            If DATA(DataIndex).gFirma <> "" Then gTMP &= DATA(DataIndex).gFirma & vbNewLine
                            If DATA(DataIndex).gAbteilung <> "" Then gTMP &= DATA(DataIndex).gAbteilung & vbNewLine
                            If DATA(DataIndex).gStrasseNr <> "" Then gTMP &= DATA(DataIndex).gStrasseNr & vbNewLine
                            If DATA(DataIndex).gPost <> "" Then gTMP &= "Postfach " & DATA(DataIndex).gPost & vbNewLine
                            ' Postcode and city make the last line without a trailing newline.
                            ' Both give "PLZ ORT", one alone gives that one, and neither adds
                            ' nothing. If every field is empty, SetText gets "" and the error is
                            ' skipped.
                            If DATA(DataIndex).gPLZ <> "" And DATA(DataIndex).gORT <> "" Then gTMP &= DATA(DataIndex).gPLZ & " " & DATA(DataIndex).gORT
                            If DATA(DataIndex).gPLZ <> "" And DATA(DataIndex).gORT = "" Then gTMP &= DATA(DataIndex).gPLZ
                            If DATA(DataIndex).gPLZ = "" And DATA(DataIndex).gORT <> "" Then gTMP &= DATA(DataIndex).gORT
                            Clipboard.SetText(gTMP)
                    End Select
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Builds one text block from the address, all list rows and the remark. Unlike CopyClipboard,
    ''' it ignores selection and WhatCopyToClipBoard.
    ''' </summary>
    Private Sub CopyAllClipboard()
        On Error Resume Next
        If DataIndex > 0 And DataSumme > 0 Then
            Dim Zell As String = TextAdress.Text
            Dim LVWert As String
            Dim LVKlen, zk As Integer
            If ListFile.Items.Count > 0 Then
                ' LVKlen becomes the longest label in column 1, so all values start in the same
                ' column. For example, with "IBAN:" (5) and "Konto-Nr.:" (10), "IBAN:" is padded
                ' to 10 characters.
                LVKlen = 0
                For zk = 0 To ListFile.Items.Count - 1
                    If LVKlen < ListFile.Items(zk).SubItems(1).Text.Length Then LVKlen = ListFile.Items(zk).SubItems(1).Text.Length
                Next
                For zk = 0 To ListFile.Items.Count - 1
                    Select Case ListFile.Items(zk).SubItems(1).Text
                        Case "IBAN:"
                            LVWert = Grund.SecureToString(DATA(DataIndex).IBAN, 0)
                        Case "BIC:"
                            LVWert = Grund.SecureToString(DATA(DataIndex).BIC, 0)
                        Case "BLZ:"
                            LVWert = Grund.SecureToString(DATA(DataIndex).BLZ, 0)
                        Case "Konto-Nr.:"
                            LVWert = Grund.SecureToString(DATA(DataIndex).Konto, 0)
                        Case Else
                            LVWert = ListFile.Items(zk).SubItems(2).Text
                    End Select
                    ' A row with an empty label is treated as a heading and set apart by a blank
                    ' line. Other rows are indented with a tab.
                    If ListFile.Items(zk).SubItems(1).Text = "" Then
                        Zell &= vbNewLine & vbNewLine & ListFile.Items(zk).Text
                    Else
                        Zell &= vbNewLine & vbTab & ListFile.Items(zk).SubItems(1).Text.PadRight(LVKlen, " "c) & " " & LVWert
                    End If
                Next
            End If
            ' The remark is added last, under its own heading, after a blank line.
            If InfoBox.Text <> "" Then Zell &= vbNewLine & vbNewLine & "Bemerkung:" & vbNewLine & InfoBox.Text
            If Zell <> "" Then
                Clipboard.Clear()
                Clipboard.SetText(Zell)
            End If
            On Error GoTo 0
        End If
    End Sub
#End Region
#Region " Form1 'Datensatz Sortierung'"
    ''' <summary>
    ''' Opens the settings on the register tab. On a write-protected database it shows a message
    ''' instead and disables SymbolBlatt_File.
    ''' </summary>
    Private Sub BMenu_Reihenfolge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BMenu_Reihenfolge.Click
        ' Writes the handler's name to the debug output only.
        Debug.Print(" |" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If Grund.Schreibschutz = True Then
            SymbolBlatt_File.Enabled = False
            Grund.MSG_SHOW(Me, 1, 1, 1, "Die Datenbank ist zur Zeit schreibgeschützt! Es können keine Änderungen vorgenommen werden.", "")
        Else
            ' f7_TabShow is set before Intern_Setting is called, so that call sees "TabReg".
            ASet.f7_TabShow = "TabReg"
            Intern_Setting()
        End If
    End Sub
#End Region
End Class
