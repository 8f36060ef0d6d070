' Handles three areas of the same form: framing text fields 84, 85 and 90–95 when they gain focus,
' the rich-text notes editor with its font-size combo and bold/italic/underline/plain-text
' buttons, and the lookup lists behind several combo boxes plus the record status colour menu.
' Focus handlers share the frame labels Lab_ZB and Lab_ZC and write the current field number into
' MarkContextC before calling Menu_Set. Every formatting action in the notes editor ends with
' Bem_Menu, which re-derives button states from the current selection. The Combo_Save_* routines
' add new entries to the shared Combo arrays and set AntList whenever a list changes. The status
' menu keeps the chosen status as a German colour name in MerkSta, which ContextS_Opening later
' matches by that exact string.
Imports System.ComponentModel
Imports System.Drawing.Text
Imports System.IO.Compression
Imports System.Drawing.Printing
Imports System.Windows

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

#Region "FELDER"
#Region "Feld84"
    ''' <summary>
    ''' Draws the frame label Lab_ZB around the box, offset by MarkSizeA and enlarged by MarkSizeB.
    ''' For example, MarkSizeA = 2 and MarkSizeB = 4 give a 2-pixel margin on every side.
    ''' MarkContextC is set before Menu_Set runs, so the field number is already current inside that
    ''' call. ListFeld_Item is called only while isStart is True, with key "Feld11" for this field.
    ''' </summary>
    Private Sub Text84_GotFocus(sender As Object, e As EventArgs) Handles Text84.GotFocus
        Lab_ZB.Left = Text84.Left - MarkSizeA
        Lab_ZB.Top = Text84.Top - MarkSizeA
        Lab_ZB.Width = Text84.Width + MarkSizeB
        Lab_ZB.Height = Text84.Height + MarkSizeB
        Lab_ZB.Visible = True
        MarkContextC = 84
        Menu_Set(Text84.SelectedText)
        If isStartFull = True Then TabRegIcon_ColorNoImage()
        If isStart = True Then ListFeld_Item("Feld11")
    End Sub
    ''' <summary>
    ''' Forcing focus here means the GotFocus framing runs on the first click, not only when the
    ''' field is reached with the keyboard.
    ''' </summary>
    Private Sub Text84_MouseDown(sender As Object, e As MouseEventArgs) Handles Text84.MouseDown
        Text84.Focus()
    End Sub
    ''' <summary>
    ''' A mouse selection is complete only once the button is released, so the field number and
    ''' Menu_Set are refreshed here with the final SelectedText.
    ''' </summary>
    Private Sub Text84_MouseUp(sender As Object, e As MouseEventArgs) Handles Text84.MouseUp
        MarkContextC = 84
        Menu_Set(Text84.SelectedText)
    End Sub
#End Region
#Region "Feld85"
    ''' <summary>
    ''' Lab_ZB is the frame shared by fields 84 and 85. Leaving this field hides it, and the next
    ''' GotFocus moves it to the new box.
    ''' </summary>
    Private Sub Text85_LostFocus(sender As Object, e As EventArgs) Handles Text85.LostFocus
        Lab_ZB.Visible = False
    End Sub
    Private Sub Text85_GotFocus(sender As Object, e As EventArgs) Handles Text85.GotFocus
        Lab_ZB.Left = Text85.Left - MarkSizeA
        Lab_ZB.Top = Text85.Top - MarkSizeA
        Lab_ZB.Width = Text85.Width + MarkSizeB
        Lab_ZB.Height = Text85.Height + MarkSizeB
        Lab_ZB.Visible = True
        MarkContextC = 85
        Menu_Set(Text85.SelectedText)
        If isStartFull = True Then TabRegIcon_ColorNoImage()
        If isStart = True Then ListFeld_Item("Feld12")
    End Sub
    Private Sub Text85_MouseDown(sender As Object, e As MouseEventArgs) Handles Text85.MouseDown
        Text85.Focus()
    End Sub
    Private Sub Text85_MouseUp(sender As Object, e As MouseEventArgs) Handles Text85.MouseUp
        MarkContextC = 85
        Menu_Set(Text85.SelectedText)
    End Sub
#End Region
#Region "Feld90"
    ''' <summary>
    ''' Lab_ZC is one frame shared by fields 90–95. Each LostFocus hides it, and whichever field
    ''' gains focus next moves it again.
    ''' </summary>
    Private Sub Text90_LostFocus(sender As Object, e As EventArgs) Handles Text90.LostFocus
        Lab_ZC.Visible = False
    End Sub
    ''' <summary>
    ''' Follows the same pattern as field 84 but uses Lab_ZC. The ListFeld_Item keys run in order:
    ''' Text90 to Text95 pass "Feld13" to "Feld18".
    ''' </summary>
    Private Sub Text90_GotFocus(sender As Object, e As EventArgs) Handles Text90.GotFocus
        Lab_ZC.Left = Text90.Left - MarkSizeA
        Lab_ZC.Top = Text90.Top - MarkSizeA
        Lab_ZC.Width = Text90.Width + MarkSizeB
        Lab_ZC.Height = Text90.Height + MarkSizeB
        Lab_ZC.Visible = True
        MarkContextC = 90
        Menu_Set(Text90.SelectedText)
        If isStartFull = True Then TabRegIcon_ColorNoImage()
        If isStart = True Then ListFeld_Item("Feld13")
    End Sub
    Private Sub Text90_MouseDown(sender As Object, e As MouseEventArgs) Handles Text90.MouseDown
        Text90.Focus()
    End Sub
    Private Sub Text90_MouseUp(sender As Object, e As MouseEventArgs) Handles Text90.MouseUp
        MarkContextC = 90
        Menu_Set(Text90.SelectedText)
    End Sub
#End Region
#Region "Feld91"
    Private Sub Text91_LostFocus(sender As Object, e As EventArgs) Handles Text91.LostFocus
        Lab_ZC.Visible = False
    End Sub
    ''' <summary>
    ''' Field 91 passes "Feld14"; otherwise identical to the other Lab_ZC fields.
    ''' </summary>
    Private Sub Text91_GotFocus(sender As Object, e As EventArgs) Handles Text91.GotFocus
        Lab_ZC.Left = Text91.Left - MarkSizeA
        Lab_ZC.Top = Text91.Top - MarkSizeA
        Lab_ZC.Width = Text91.Width + MarkSizeB
        Lab_ZC.Height = Text91.Height + MarkSizeB
        Lab_ZC.Visible = True
        MarkContextC = 91
        Menu_Set(Text91.SelectedText)
        If isStartFull = True Then TabRegIcon_ColorNoImage()
        If isStart = True Then ListFeld_Item("Feld14")
    End Sub
    Private Sub Text91_MouseDown(sender As Object, e As MouseEventArgs) Handles Text91.MouseDown
        Text91.Focus()
    End Sub
    Private Sub Text91_MouseUp(sender As Object, e As MouseEventArgs) Handles Text91.MouseUp
        MarkContextC = 91
        Menu_Set(Text91.SelectedText)
    End Sub
#End Region
#Region "Feld92"
    Private Sub Text92_LostFocus(sender As Object, e As EventArgs) Handles Text92.LostFocus
        Lab_ZC.Visible = False
    End Sub
    Private Sub Text92_GotFocus(sender As Object, e As EventArgs) Handles Text92.GotFocus
        Lab_ZC.Left = Text92.Left - MarkSizeA
        Lab_ZC.Top = Text92.Top - MarkSizeA
        Lab_ZC.Width = Text92.Width + MarkSizeB
        Lab_ZC.Height = Text92.Height + MarkSizeB
        Lab_ZC.Visible = True
        MarkContextC = 92
        Menu_Set(Text92.SelectedText)
        If isStartFull = True Then TabRegIcon_ColorNoImage()
        If isStart = True Then ListFeld_Item("Feld15")
    End Sub
    Private Sub Text92_MouseDown(sender As Object, e As MouseEventArgs) Handles Text92.MouseDown
        Text92.Focus()
    End Sub
    Private Sub Text92_MouseUp(sender As Object, e As MouseEventArgs) Handles Text92.MouseUp
        MarkContextC = 92
        Menu_Set(Text92.SelectedText)
    End Sub
#End Region
#Region "Feld93"
    Private Sub Text93_LostFocus(sender As Object, e As EventArgs) Handles Text93.LostFocus
        Lab_ZC.Visible = False
    End Sub
    ''' <summary>
    ''' Field 93 passes "Feld16"; MarkContextC is set to the visible field number 93, not to the key
    ''' number.
    ''' </summary>
    Private Sub Text93_GotFocus(sender As Object, e As EventArgs) Handles Text93.GotFocus
        Lab_ZC.Left = Text93.Left - MarkSizeA
        Lab_ZC.Top = Text93.Top - MarkSizeA
        Lab_ZC.Width = Text93.Width + MarkSizeB
        Lab_ZC.Height = Text93.Height + MarkSizeB
        Lab_ZC.Visible = True
        MarkContextC = 93
        Menu_Set(Text93.SelectedText)
        If isStartFull = True Then TabRegIcon_ColorNoImage()
        If isStart = True Then ListFeld_Item("Feld16")
    End Sub
    Private Sub Text93_MouseDown(sender As Object, e As MouseEventArgs) Handles Text93.MouseDown
        Text93.Focus()
    End Sub
    Private Sub Text93_MouseUp(sender As Object, e As MouseEventArgs) Handles Text93.MouseUp
        MarkContextC = 93
        Menu_Set(Text93.SelectedText)
    End Sub
#End Region
#Region "Feld94"
    Private Sub Text94_LostFocus(sender As Object, e As EventArgs) Handles Text94.LostFocus
        Lab_ZC.Visible = False
    End Sub
    Private Sub Text94_GotFocus(sender As Object, e As EventArgs) Handles Text94.GotFocus
        Lab_ZC.Left = Text94.Left - MarkSizeA
        Lab_ZC.Top = Text94.Top - MarkSizeA
        Lab_ZC.Width = Text94.Width + MarkSizeB
        Lab_ZC.Height = Text94.Height + MarkSizeB
        Lab_ZC.Visible = True
        MarkContextC = 94
        Menu_Set(Text94.SelectedText)
        If isStartFull = True Then TabRegIcon_ColorNoImage()
        If isStart = True Then ListFeld_Item("Feld17")
    End Sub
    Private Sub Text94_MouseDown(sender As Object, e As MouseEventArgs) Handles Text94.MouseDown
        Text94.Focus()
    End Sub
    Private Sub Text94_MouseUp(sender As Object, e As MouseEventArgs) Handles Text94.MouseUp
        MarkContextC = 94
        Menu_Set(Text94.SelectedText)
    End Sub
#End Region
#Region "Feld95"
    Private Sub Text95_LostFocus(sender As Object, e As EventArgs) Handles Text95.LostFocus
        Lab_ZC.Visible = False
    End Sub
    ''' <summary>
    ''' Field 95 passes "Feld18", the last key of this group.
    ''' </summary>
    Private Sub Text95_GotFocus(sender As Object, e As EventArgs) Handles Text95.GotFocus
        Lab_ZC.Left = Text95.Left - MarkSizeA
        Lab_ZC.Top = Text95.Top - MarkSizeA
        Lab_ZC.Width = Text95.Width + MarkSizeB
        Lab_ZC.Height = Text95.Height + MarkSizeB
        Lab_ZC.Visible = True
        MarkContextC = 95
        Menu_Set(Text95.SelectedText)
        If isStartFull = True Then TabRegIcon_ColorNoImage()
        If isStart = True Then ListFeld_Item("Feld18")
    End Sub
    Private Sub Text95_MouseDown(sender As Object, e As MouseEventArgs) Handles Text95.MouseDown
        Text95.Focus()
    End Sub
    Private Sub Text95_MouseUp(sender As Object, e As MouseEventArgs) Handles Text95.MouseUp
        MarkContextC = 95
        Menu_Set(Text95.SelectedText)
    End Sub
#End Region
#End Region

#Region "BEMERKUNGEN"
    ''' <summary>
    ''' Fills the font-size list with fixed point sizes from 8 to 48. CoSize_SelectedIndexChanged
    ''' converts the chosen entry to Integer, so every entry here has to stay a plain number.
    ''' </summary>
    Private Sub Bem_Load()
        'On Error Resume Next
        CoSize.Items.Add("8")
        CoSize.Items.Add("9")
        CoSize.Items.Add("10")
        CoSize.Items.Add("11")
        CoSize.Items.Add("12")
        CoSize.Items.Add("14")

        CoSize.Items.Add("16")
        CoSize.Items.Add("18")
        CoSize.Items.Add("20")
        CoSize.Items.Add("24")
        CoSize.Items.Add("28")
        CoSize.Items.Add("32")

        CoSize.Items.Add("36")
        CoSize.Items.Add("42")
        CoSize.Items.Add("48")
        'On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Counts against a fixed limit of 20000 characters of plain text, not the RTF markup. For
    ''' example, 1500 characters show "Noch 18500 Zeichen verfügbar ...". An empty box clears the
    ''' label instead of showing the full 20000.
    ''' </summary>
    Private Sub Bem_SetProzent()
        'On Error Resume Next
        Dim mMax As Integer = 20000
        If RtfBox.Text.Length > 0 Then
            LabProRtf.Text = "Noch " & mMax - RtfBox.Text.Length & " Zeichen verfügbar ..."
        Else
            LabProRtf.Text = ""
        End If
        'On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Re-derives the whole toolbar from the current selection and is called after every formatting
    ''' action. With a selection, the style buttons are enabled, and F, K and U are shaded LightGray
    ''' when the selection font has bold, italic or underline. Without a selection, formatting
    ''' controls are disabled and the size box is cleared. In both branches ButZ depends only on
    ''' whether the box holds any text.
    ''' </summary>
    Private Sub Bem_Menu()
        'On Error Resume Next
        Dim fRo As Boolean = False

        ButZ.BackColor = SystemColors.Control
        ButZ.ForeColor = SystemColors.ControlText
        ButD.BackColor = SystemColors.Control
        ButD.ForeColor = SystemColors.ControlText

        If RtfBox.SelectionLength > 0 Then
            ButC.Enabled = True
            If RtfBox.Text <> "" Then
                ButZ.Enabled = True
            Else
                ButZ.Enabled = False
            End If
            ButF.Enabled = True
            ButK.Enabled = True
            ButU.Enabled = True
            CoSize.Enabled = True
            CoSize.BackColor = SystemColors.Control
            CoSize.ForeColor = SystemColors.ControlText
            ' RichTextBox.SelectionFont is Nothing when the selection mixes fonts. In that case no
            ' style is shown as active and all three buttons return to neutral colours.
            If IsNothing(RtfBox.SelectionFont) = False Then
                If RtfBox.SelectionFont.Bold = True Then
                    ButF.BackColor = Color.LightGray
                    ButF.ForeColor = Color.Black
                Else
                    ButF.BackColor = SystemColors.Control
                    ButF.ForeColor = SystemColors.ControlText
                End If
                If RtfBox.SelectionFont.Italic = True Then
                    ButK.BackColor = Color.LightGray
                    ButK.ForeColor = Color.Black
                Else
                    ButK.BackColor = SystemColors.Control
                    ButK.ForeColor = SystemColors.ControlText
                End If
                If RtfBox.SelectionFont.Underline = True Then
                    ButU.BackColor = Color.LightGray
                    ButU.ForeColor = Color.Black
                Else
                    ButU.BackColor = SystemColors.Control
                    ButU.ForeColor = SystemColors.ControlText
                End If
            Else
                ButF.BackColor = SystemColors.Control
                ButK.BackColor = SystemColors.Control
                ButU.BackColor = SystemColors.Control
                ButC.BackColor = SystemColors.Control
                ButF.ForeColor = SystemColors.ControlText
                ButK.ForeColor = SystemColors.ControlText
                ButU.ForeColor = SystemColors.ControlText
                ButF.ForeColor = SystemColors.ControlText
            End If
        Else
            ' fRo flags the no-selection state; the reset for that state is done in one block
            ' below.
            fRo = True
        End If

        If fRo = True Then
            If RtfBox.Text <> "" Then
                ButZ.Enabled = True
            Else
                ButZ.Enabled = False
            End If
            ButF.Enabled = False
            ButK.Enabled = False
            ButU.Enabled = False
            ButC.Enabled = False
            ' If clearing the text raises SelectedIndexChanged, that handler does nothing, because
            ' SelectionLength is 0 in this branch.
            CoSize.Text = ""
            CoSize.Enabled = False
            ButF.BackColor = SystemColors.Control
            ButK.BackColor = SystemColors.Control
            ButU.BackColor = SystemColors.Control
            ButC.BackColor = SystemColors.Control
            CoSize.BackColor = SystemColors.Control
            ButF.ForeColor = SystemColors.ControlText
            ButK.ForeColor = SystemColors.ControlText
            ButU.ForeColor = SystemColors.ControlText
            ButF.ForeColor = SystemColors.ControlText
            CoSize.ForeColor = SystemColors.ControlText
        End If
        'On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Colour choice for the selection runs through the modal Form16, opened with view 1.
    ''' Form16ColorLeft receives the click's X position relative to the button. ButC is shaded only
    ''' while the dialog is open. The Bem_Menu call afterwards resets its colour and the other
    ''' buttons.
    ''' </summary>
    Private Sub ButC_MouseDown(sender As Object, e As MouseEventArgs) Handles ButC.MouseDown
        If RtfBox.SelectionLength > 0 Then
            ButC.BackColor = Color.LightGray
            Form16ColorLeft = e.Location.X
            Form16View = 1
            Form16.ShowDialog()
            Form16 = Nothing
            If Form16OK = True Then
            End If
        Else
            ButC.BackColor = SystemColors.Control
        End If
        Bem_Menu()
    End Sub
    ''' <summary>
    ''' Strips all formatting while keeping the wording. Everything is selected and copied to the
    ''' clipboard, and both Text and Rtf are emptied. The text is then pasted back as Unicode plain
    ''' text only, so fonts, sizes and colours are lost. The copy replaces whatever the user had on
    ''' the system clipboard.
    ''' </summary>
    Private Sub ButZ_Click(sender As Object, e As EventArgs) Handles ButZ.Click
        'On Error Resume Next
        If RtfBox.TextLength > 0 Then
            RtfBox.SelectionStart = 0
            RtfBox.SelectionLength = RtfBox.TextLength
            RtfBox.Copy()
            RtfBox.Text = Nothing
            RtfBox.Rtf = Nothing
            Dim Format_Type As DataFormats.Format = DataFormats.GetFormat(DataFormats.UnicodeText) 'bei Zeilenumbruch wenn Rtf als Text
            RtfBox.Paste(Format_Type)
            RtfBox.SelectionStart = 0
            RtfBox.SelectionLength = 0
            RtfBox.Focus()
        End If
        Bem_Menu()
        'On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Assigning Text to itself replaces the content with its plain-text form, which drops the RTF
    ''' formatting. The button disables itself afterwards.
    ''' </summary>
    Private Sub ButD_Click(sender As Object, e As EventArgs) Handles ButD.Click
        'On Error Resume Next
        ButD.Enabled = False
        RtfBox.Text = RtfBox.Text
        'On Error GoTo 0
    End Sub
    Private Sub ButF_Click(sender As Object, e As EventArgs) Handles ButF.Click
        Bem_FontStyle(1)
    End Sub
    Private Sub ButK_Click(sender As Object, e As EventArgs) Handles ButK.Click
        Bem_FontStyle(2)
    End Sub
    Private Sub ButU_Click(sender As Object, e As EventArgs) Handles ButU.Click
        Bem_FontStyle(3)
    End Sub
    ''' <summary>
    ''' fStyle selects the style to toggle: 1 is bold (ButF), 2 italic (ButK) and 3 underline
    ''' (ButU). The bit is added or removed by arithmetic on FontStyle, where Bold = 1, Italic = 2
    ''' and Underline = 4. For example, Bold+Underline (5) with italic toggled gives 7, and toggling
    ''' bold then gives 6. Family and size are kept. A mixed-font selection (SelectionFont Nothing)
    ''' changes nothing. Any other fStyle leaves nF at 0, so the font becomes Regular.
    ''' </summary>
    Private Sub Bem_FontStyle(ByVal fStyle As Integer)
        Dim oldF As Font = RtfBox.SelectionFont
        Dim newF As Font
        Dim nF As FontStyle
        If IsNothing(oldF) = False Then
            newF = RtfBox.SelectionFont
            Select Case fStyle
                Case 1
                    If oldF.Bold = True Then
                        nF = newF.Style - FontStyle.Bold
                    Else
                        If newF.Bold = False Then
                            nF = newF.Style + FontStyle.Bold
                        End If
                    End If
                Case 2
                    If oldF.Italic = True Then
                        nF = newF.Style - FontStyle.Italic
                    Else
                        If newF.Italic = False Then
                            nF = newF.Style + FontStyle.Italic
                        End If
                    End If
                Case 3
                    If oldF.Underline = True Then
                        nF = newF.Style - FontStyle.Underline
                    Else
                        If newF.Underline = False Then
                            nF = newF.Style + FontStyle.Underline
                        End If
                    End If
            End Select
            ' A new Font is built from the old one's family and size, because a Font's style
            ' cannot be changed in place.
            RtfBox.SelectionFont = New Font(newF.FontFamily, newF.Size, nF)
            RtfBox.Focus()
            SelFormatRichbox(RtfBox)
            Bem_Menu()
            ' But_SET is made visible after every formatting change, here and in the font-size
            ' handler.
            But_SET.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Does nothing while NoComboSelect is True, or when there is no selection or the selection
    ''' mixes fonts. The selected string is converted implicitly to Integer (for example "14"
    ''' becomes 14). The new font keeps the old family and style.
    ''' </summary>
    Private Sub CoSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CoSize.SelectedIndexChanged
        'On Error Resume Next
        If NoComboSelect = False Then
            If RtfBox.SelectionLength > 0 Then
                If IsNothing(RtfBox.SelectionFont) = False Then
                    Dim newF As Font = RtfBox.SelectionFont
                    Dim nS As Integer = CoSize.SelectedItem
                    RtfBox.SelectionFont = New Font(newF.FontFamily, nS, newF.Style)
                    RtfBox.Focus()
                    But_SET.Visible = True
                    SelFormatRichbox(RtfBox)
                    Bem_Menu()
                End If
            End If
        End If
        'On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Swallowing every keystroke means the size can only change by picking a list entry. Typed
    ''' text therefore never reaches the Integer conversion above.
    ''' </summary>
    Private Sub CoSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CoSize.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' The notes area's caption, picture and label all select the whole note. They then run
    ''' Bem_RtfMouseup, just as after a mouse selection, and return focus to the editor.
    ''' </summary>
    Private Sub Bez60_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bez60.Click
        RtfBox.SelectAll()
        Bem_RtfMouseup()
        RtfBox.Focus()
    End Sub
    Private Sub PicBez60_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicBez60.Click
        RtfBox.SelectAll()
        Bem_RtfMouseup()
        RtfBox.Focus()
    End Sub
    Private Sub LabBez60_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabBez60.Click
        RtfBox.SelectAll()
        Bem_RtfMouseup()
        RtfBox.Focus()
    End Sub
#End Region

#Region "COMBOBOX"
    ''' <summary>
    ''' Copies the 1-based arrays into their combo boxes and skips empty slots; index 0 is never
    ''' read. Note the pairing: Combo1 goes to ComboBox1, Combo4 to ComboBox4, Combo8 to ComboBox8,
    ''' and Combo7 to ComboBox5. ComboBox9 gets four fixed entries. ComboBox5 is hidden when Combo7
    ''' has no entries.
    ''' </summary>
    Private Sub Combo_Load()
        Dim i As Integer
        For i = 1 To Combo1Anz
            If Combo1(i).Length > 0 Then
                ComboBox1.Items.Add(Combo1(i))
            End If
        Next
        ComboBox9.Items.Add("Keine Angabe")
        ComboBox9.Items.Add("Männlich")
        ComboBox9.Items.Add("Weiblich")
        ComboBox9.Items.Add("Divers")
        For i = 1 To Combo4Anz
            If Combo4(i).Length > 0 Then
                ComboBox4.Items.Add(Combo4(i))
            End If
        Next
        For i = 1 To Combo8Anz
            If Combo8(i).Length > 0 Then
                ComboBox8.Items.Add(Combo8(i))
            End If
        Next
        For i = 1 To Combo7Anz
            If Combo7(i).Length > 0 Then
                ComboBox5.Items.Add(Combo7(i))
            End If
        Next
        If Combo7Anz = 0 Then
            ComboBox5.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Stores the trimmed ComboBox1 text in the first empty slot of the fixed-size Combo1 array,
    ''' unless the text is already there. iNr stays 0 when no match is found, which marks the text
    ''' as new. If all Combo1Anz slots are filled, the text is not stored, but AntList is still set.
    ''' </summary>
    Private Sub Combo_Save_Anrede()
        Dim mText As String = ComboBox1.Text.Trim
        Dim i, iNr As Integer
        If mText.Length > 0 Then
            For i = 1 To Combo1Anz
                If mText = Combo1(i) Then iNr = i : Exit For
            Next
            If iNr = 0 Then
                For i = 1 To Combo1Anz
                    If Combo1(i) = "" Then
                        Combo1(i) = mText : Exit For
                    End If
                Next
                AntList = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same first-empty-slot insert as Combo_Save_Anrede, then sorts the whole array.
    ''' Array.Sort also covers index 0, and empty strings sort before names. Empty slots therefore
    ''' collect at the low indexes, and entries move toward the end. Combo_Load skips the empty
    ''' slots.
    ''' </summary>
    Private Sub Combo_Save_Land()
        Dim mText As String = ComboBox4.Text.Trim
        Dim i, iNr As Integer
        If mText.Length > 0 Then
            For i = 1 To Combo4Anz
                If mText = Combo4(i) Then iNr = i : Exit For
            Next
            If iNr = 0 Then
                For i = 1 To Combo4Anz
                    If Combo4(i) = "" Then
                        Combo4(i) = mText : Exit For
                    End If
                Next
                Array.Sort(Combo4)
                AntList = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the pair "first - second" from Text06 and Text07, and only when both are non-empty.
    ''' Unlike the fixed-size lists, Combo7 grows by one slot with ReDim Preserve for each new pair
    ''' and is then sorted. AntList is set even when the pair already existed.
    ''' ComboBox5_SelectedIndexChanged splits this exact " - " format back into the two fields.
    ''' </summary>
    Private Sub Combo_Save_Gesammelt()
        If Text06.Text.Length > 0 And Text07.Text.Length > 0 Then
            Dim mText As String = Text06.Text.Trim & " - " & Text07.Text.Trim
            If mText.Length > 0 Then
                Dim i, iNr As Integer
                For i = 1 To Combo7Anz
                    If mText = Combo7(i) Then iNr = i : Exit For
                Next
                If iNr = 0 Then
                    Combo7Anz += 1
                    ReDim Preserve Combo7(Combo7Anz)
                    Combo7(Combo7Anz) = mText
                    Array.Sort(Combo7)
                End If
                AntList = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps Combo8 as a fixed-size most-recent list. Each link text not yet present is inserted at
    ''' position 1, and the other entries shift down one slot, so the last one drops out. For
    ''' example, Combo8Anz = 3 holding {A, B, C} becomes {D, A, B} when D is added. Items whose text
    ''' is "&gt;&gt;&gt;&gt;&gt;&gt;" are skipped.
    ''' </summary>
    Private Sub Combo_Save_Links()
        If ListLnk.Items.Count > 0 Then
            Dim mText As String
            Dim i, j, jj As Integer
            For j = 0 To ListLnk.Items.Count - 1
                mText = ListLnk.Items(j).Text
                If mText <> ">>>>>>" Then
                    jj = 0
                    For i = 1 To Combo8Anz
                        If mText = Combo8(i) Then jj = i : Exit For
                    Next
                    If jj = 0 Then
                        For i = Combo8Anz To 2 Step -1
                            Combo8(i) = Combo8(i - 1)
                        Next
                        Combo8(1) = mText
                        AntList = True
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Splits an entry at its first hyphen. The text before it, minus the space, goes to Text06,
    ''' and the text from two characters after it goes to Text07. For example, "Abc - Def" has p =
    ''' 5, so Mid(1, 3) gives "Abc" and Mid(7) gives "Def". A hyphen inside the first part splits
    ''' there instead.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        Dim mText As String = ComboBox5.SelectedItem
        If mText.Length > 0 Then
            Dim p As Integer = InStr(mText, "-", CompareMethod.Text)
            If p > 0 Then
                Text06.Text = Mid(mText, 1, p - 2)
                Text07.Text = Mid(mText, p + 2, mText.Length)
            End If
        End If
    End Sub
#End Region
#Region "STATUS"
    ''' <summary>
    ''' Opens the status menu at the cursor's screen position, wherever on the picture the press
    ''' happened.
    ''' </summary>
    Private Sub PictureSTA_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureSTA.MouseDown
        ContextS.Show(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
    End Sub
    ''' <summary>
    ''' Index 1–8 selects a colour and its German name, stored in MerkSta. Every other value,
    ''' including the 0 passed by the neutral item, gives Neutral. Nothing changes unless DataIndex
    ''' is above 0. But_OK_AN is called only after a status is actually set.
    ''' </summary>
    Private Sub ContextS_Set(ByVal fIndex As Integer)
        If DataIndex > 0 Then
            Select Case fIndex
                Case 1
                    PictureSTA.BackColor = STA_Red
                    MerkSta = "Rot"
                Case 2
                    PictureSTA.BackColor = STA_Yellow
                    MerkSta = "Gelb"
                Case 3
                    PictureSTA.BackColor = STA_Green
                    MerkSta = "Grün"
                Case 4
                    PictureSTA.BackColor = STA_Orange
                    MerkSta = "Orange"
                Case 5
                    PictureSTA.BackColor = STA_Violett
                    MerkSta = "Violett"
                Case 6
                    PictureSTA.BackColor = STA_Blau
                    MerkSta = "Blau"
                Case 7
                    PictureSTA.BackColor = STA_Eisblau
                    MerkSta = "Eisblau"
                Case 8
                    PictureSTA.BackColor = STA_Beige
                    MerkSta = "Beige"
                Case Else
                    PictureSTA.BackColor = STA_Neutral
                    MerkSta = "Neutral"
            End Select
            But_OK_AN()
        End If
    End Sub
    ''' <summary>
    ''' The item images are assigned once; an empty image on the neutral item shows they have not
    ''' been loaded yet. ImgSTA positions 0–8 match the ContextS_Set indexes. All items are made
    ''' visible first. When Form2View is True, the item for the current status is then hidden,
    ''' matched by the exact name strings written in ContextS_Set.
    ''' </summary>
    Private Sub ContextS_Opening(sender As Object, e As CancelEventArgs) Handles ContextS.Opening
        If ContextS_Null.Image Is Nothing Then
            ContextS_Null.Image = ImgSTA(0)
            ContextS_Red.Image = ImgSTA(1)
            ContextS_Yellow.Image = ImgSTA(2)
            ContextS_Green.Image = ImgSTA(3)
            ContextS_Orange.Image = ImgSTA(4)
            ContextS_Violett.Image = ImgSTA(5)
            ContextS_Blau.Image = ImgSTA(6)
            ContextS_Eisblau.Image = ImgSTA(7)
            ContextS_Beige.Image = ImgSTA(8)
        End If
        ContextS_Null.Visible = True
        ContextS_Red.Visible = True
        ContextS_Yellow.Visible = True
        ContextS_Green.Visible = True
        ContextS_Orange.Visible = True
        ContextS_Violett.Visible = True
        ContextS_Blau.Visible = True
        ContextS_Eisblau.Visible = True
        ContextS_Beige.Visible = True
        If Form2View = True Then
            If MerkSta <> "" Then
                Select Case MerkSta
                    Case "Neutral"
                        ContextS_Null.Visible = False
                    Case "Rot"
                        ContextS_Red.Visible = False
                    Case "Gelb"
                        ContextS_Yellow.Visible = False
                    Case "Grün"
                        ContextS_Green.Visible = False
                    Case "Orange"
                        ContextS_Orange.Visible = False
                    Case "Violett"
                        ContextS_Violett.Visible = False
                    Case "Blau"
                        ContextS_Blau.Visible = False
                    Case "Eisblau"
                        ContextS_Eisblau.Visible = False
                    Case "Beige"
                        ContextS_Beige.Visible = False
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each status item passes the index that ContextS_Set and the ImgSTA order both use for its
    ''' colour.
    ''' </summary>
    Private Sub ContextS_Null_Click(sender As Object, e As EventArgs) Handles ContextS_Null.Click
        ContextS_Set(0)
    End Sub
    Private Sub ContextS_Red_Click(sender As Object, e As EventArgs) Handles ContextS_Red.Click
        ContextS_Set(1)
    End Sub
    Private Sub ContextS_Yellow_Click(sender As Object, e As EventArgs) Handles ContextS_Yellow.Click
        ContextS_Set(2)
    End Sub
    Private Sub ContextS_Green_Click(sender As Object, e As EventArgs) Handles ContextS_Green.Click
        ContextS_Set(3)
    End Sub
    Private Sub ContextS_Orange_Click(sender As Object, e As EventArgs) Handles ContextS_Orange.Click
        ContextS_Set(4)
    End Sub
    Private Sub ContextS_Violett_Click(sender As Object, e As EventArgs) Handles ContextS_Violett.Click
        ContextS_Set(5)
    End Sub
    Private Sub ContextS_Blau_Click(sender As Object, e As EventArgs) Handles ContextS_Blau.Click
        ContextS_Set(6)
    End Sub
    Private Sub ContextS_Eisblau_Click(sender As Object, e As EventArgs) Handles ContextS_Eisblau.Click
        ContextS_Set(7)
    End Sub
    Private Sub ContextS_Beige_Click(sender As Object, e As EventArgs) Handles ContextS_Beige.Click
        ContextS_Set(8)
    End Sub
    ''' <summary>
    ''' Form74 is shown as a modal dialog. After a confirmed dialog, only the item captions are
    ''' reloaded from ASet.f7_Status0 to f7_Status8. MerkSta keeps the fixed German names, so
    ''' renamed captions do not affect the matching in ContextS_Opening.
    ''' </summary>
    Private Sub ContextS_Rename_Click(sender As Object, e As EventArgs) Handles ContextS_Rename.Click
        Form74.ShowDialog()
        Form74 = Nothing
        If Form74OK = True Then
            ContextS_Null.Text = ASet.f7_Status0
            ContextS_Red.Text = ASet.f7_Status1
            ContextS_Yellow.Text = ASet.f7_Status2
            ContextS_Green.Text = ASet.f7_Status3
            ContextS_Orange.Text = ASet.f7_Status4
            ContextS_Violett.Text = ASet.f7_Status5
            ContextS_Blau.Text = ASet.f7_Status6
            ContextS_Eisblau.Text = ASet.f7_Status7
            ContextS_Beige.Text = ASet.f7_Status8
        End If
    End Sub
#End Region
End Class
