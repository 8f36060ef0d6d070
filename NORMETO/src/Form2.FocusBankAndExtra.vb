' Keeps a highlight frame and the edit context in step with whichever input field of Form2 has
' focus: the phone, fax, mail and web fields, the bank fields, the birth, death, gender and tag
' fields, the notes box and the numbered free fields. Each GotFocus handler moves one frame label
' (Lab_Office, Lab_Bank, Lab_Other, Lab_Lnk, Lab_ZA or Lab_ZB) around its control and shows it,
' and LostFocus hides it. Because a whole group shares one label, moving it to the new control
' also takes it off the old one. Along the way a numeric field code goes into the shared
' MarkContextC, and the control's selected text goes to Menu_Set, or the combo itself goes to
' Menu_Combo; MouseUp repeats this so a selection made with the mouse is reported too. When
' isStartFull is set TabRegIcon_ColorNoImage runs, and when isStart is set the field's name goes
' to ListFeld_Item.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the mobile combo takes focus. It clears MerkListIndex so the first click after
    ''' focus only arms the two-click logic in ComboGMobil_Click instead of firing But_GMobil. The
    ''' frame label grows around the combo: with MarkSizeA = 2 and MarkSizeB = 4, a combo at Left
    ''' 100 and Width 80 gets a label at Left 98 and Width 84, which is two pixels past each edge.
    ''' </summary>
    Private Sub ComboGMobil_GotFocus(sender As Object, e As EventArgs) Handles ComboGMobil.GotFocus
        MerkListIndex = False
        Lab_Office.Left = ComboGMobil.Left - MarkSizeA
        Lab_Office.Top = ComboGMobil.Top - MarkSizeA
        Lab_Office.Width = ComboGMobil.Width + MarkSizeB
        Lab_Office.Height = ComboGMobil.Height + MarkSizeB
        Lab_Office.Visible = True
        ' But_GMobil appears with focus and is the action that a second click in ComboGMobil_Click
        ' runs.
        But_GMobil.Visible = True
        ' 43 is this combo's field code. Menu_Combo gets False here, while MouseUp passes True
        ' only for a left click.
        MarkContextC = 43
        Menu_Combo(ComboGMobil, False)
        ' The two flags gate their calls independently, so either call, both or neither may run.
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("gMobil")
    End Sub

    ''' <summary>
    ''' Stores code 43 again because another field's handlers may have overwritten the shared
    ''' MarkContextC since focus arrived. x is never assigned for right or middle clicks, so it
    ''' stays at its default False and only a left click passes True.
    ''' </summary>
    Private Sub ComboGMobil_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboGMobil.MouseUp
        Dim x As Boolean
        MarkContextC = 43
        If e.Button = Windows.Forms.MouseButtons.Left Then x = True
        Menu_Combo(ComboGMobil, x)
    End Sub

    ''' <summary>
    ''' Two-step click. Trace: GotFocus sets the flag False, the first click sets it True, the
    ''' second click clears it and runs But_GMobil_Click. A third click therefore only arms the
    ''' logic again.
    ''' </summary>
    Private Sub ComboGMobil_Click(sender As Object, e As EventArgs) Handles ComboGMobil.Click
        If MerkListIndex Then
            MerkListIndex = False
            ' The flag is cleared once more after the call, so the next click starts unarmed
            ' whatever the button handler did in the meantime.
            But_GMobil_Click(But_GMobil, e)
            MerkListIndex = False
        Else
            MerkListIndex = True
        End If
    End Sub

    ''' <summary>
    ''' A right click gives the combo focus first, when it can take it, so GotFocus has placed the
    ''' frame and set code 43 before MouseUp hands the combo to Menu_Combo.
    ''' </summary>
    Private Sub ComboGMobil_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboGMobil.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ComboGMobil.CanFocus Then ComboGMobil.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opening the list disarms the click logic, so the next click after the drop-down counts as a
    ''' first click again.
    ''' </summary>
    Private Sub ComboGMobil_DropDown(sender As Object, e As EventArgs) Handles ComboGMobil.DropDown
        MerkListIndex = False
    End Sub

    ''' <summary>
    ''' Lab_Office is shared by the phone, fax, mail and web fields. The GotFocus of whichever field
    ''' gets focus next shows it again at its new place.
    ''' </summary>
    Private Sub Text43_LostFocus(sender As Object, e As EventArgs) Handles Text43.LostFocus
        Lab_Office.Visible = False
    End Sub

    ''' <summary>
    ''' Text fields pass their selected text to Menu_Set instead of going through Menu_Combo. Code
    ''' 46 and the name gFax identify this field.
    ''' </summary>
    Private Sub Text43_GotFocus(sender As Object, e As EventArgs) Handles Text43.GotFocus
        Lab_Office.Left = Text43.Left - MarkSizeA
        Lab_Office.Top = Text43.Top - MarkSizeA
        Lab_Office.Width = Text43.Width + MarkSizeB
        Lab_Office.Height = Text43.Height + MarkSizeB
        Lab_Office.Visible = True
        MarkContextC = 46
        Menu_Set(Text43.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("gFax")
    End Sub

    ''' <summary>
    ''' Taking focus on any mouse button makes GotFocus run first, so MarkContextC and the frame are
    ''' in place before MouseUp.
    ''' </summary>
    Private Sub Text43_MouseDown(sender As Object, e As MouseEventArgs) Handles Text43.MouseDown
        Text43.Focus()
    End Sub

    ''' <summary>
    ''' Sends the selection again after the mouse has finished selecting, since the GotFocus call
    ''' only saw the selection that existed when focus arrived.
    ''' </summary>
    Private Sub Text43_MouseUp(sender As Object, e As MouseEventArgs) Handles Text43.MouseUp
        MarkContextC = 46
        Menu_Set(Text43.SelectedText)
    End Sub

    Private Sub ComboGMail_LostFocus(sender As Object, e As EventArgs) Handles ComboGMail.LostFocus
        Lab_Office.Visible = False
    End Sub

    ''' <summary>
    ''' Same steps as ComboGMobil_GotFocus, with code 44, button But_GMail and field name gEmail.
    ''' </summary>
    Private Sub ComboGMail_GotFocus(sender As Object, e As EventArgs) Handles ComboGMail.GotFocus
        MerkListIndex = False
        Lab_Office.Left = ComboGMail.Left - MarkSizeA
        Lab_Office.Top = ComboGMail.Top - MarkSizeA
        Lab_Office.Width = ComboGMail.Width + MarkSizeB
        Lab_Office.Height = ComboGMail.Height + MarkSizeB
        Lab_Office.Visible = True
        But_GMail.Visible = True
        MarkContextC = 44
        Menu_Combo(ComboGMail, False)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("gEmail")
    End Sub

    ''' <summary>
    ''' Restores code 44 and tells Menu_Combo whether the left button was used.
    ''' </summary>
    Private Sub ComboGMail_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboGMail.MouseUp
        Dim x As Boolean
        MarkContextC = 44
        If e.Button = Windows.Forms.MouseButtons.Left Then x = True
        Menu_Combo(ComboGMail, x)
    End Sub

    ''' <summary>
    ''' Same two-click arming as ComboGMobil_Click; the second click after focus or drop-down runs
    ''' But_GMail_Click.
    ''' </summary>
    Private Sub ComboGMail_Click(sender As Object, e As EventArgs) Handles ComboGMail.Click
        If MerkListIndex Then
            MerkListIndex = False
            But_GMail_Click(But_GMail, e)
            MerkListIndex = False
        Else
            MerkListIndex = True
        End If
    End Sub

    ''' <summary>
    ''' A right click focuses the combo so its GotFocus work happens before MouseUp.
    ''' </summary>
    Private Sub ComboGMail_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboGMail.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ComboGMail.CanFocus Then ComboGMail.Focus()
        End If
    End Sub

    Private Sub ComboGMail_DropDown(sender As Object, e As EventArgs) Handles ComboGMail.DropDown
        MerkListIndex = False
    End Sub

    Private Sub ComboGWeb_LostFocus(sender As Object, e As EventArgs) Handles ComboGWeb.LostFocus
        Lab_Office.Visible = False
    End Sub

    ''' <summary>
    ''' Same steps as the mobile combo, with code 45, button But_GWeb and field name gWebsite.
    ''' </summary>
    Private Sub ComboGWeb_GotFocus(sender As Object, e As EventArgs) Handles ComboGWeb.GotFocus
        MerkListIndex = False
        Lab_Office.Left = ComboGWeb.Left - MarkSizeA
        Lab_Office.Top = ComboGWeb.Top - MarkSizeA
        Lab_Office.Width = ComboGWeb.Width + MarkSizeB
        Lab_Office.Height = ComboGWeb.Height + MarkSizeB
        Lab_Office.Visible = True
        But_GWeb.Visible = True
        MarkContextC = 45
        Menu_Combo(ComboGWeb, False)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("gWebsite")
    End Sub

    Private Sub ComboGWeb_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboGWeb.MouseUp
        Dim x As Boolean
        MarkContextC = 45
        If e.Button = Windows.Forms.MouseButtons.Left Then x = True
        Menu_Combo(ComboGWeb, x)
    End Sub

    ''' <summary>
    ''' The second click after focus or drop-down runs But_GWeb_Click, and the flag ends False
    ''' either way that path is taken.
    ''' </summary>
    Private Sub ComboGWeb_Click(sender As Object, e As EventArgs) Handles ComboGWeb.Click
        If MerkListIndex Then
            MerkListIndex = False
            But_GWeb_Click(But_GWeb, e)
            MerkListIndex = False
        Else
            MerkListIndex = True
        End If
    End Sub

    Private Sub ComboGWeb_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboGWeb.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ComboGWeb.CanFocus Then ComboGWeb.Focus()
        End If
    End Sub

    Private Sub ComboGWeb_DropDown(sender As Object, e As EventArgs) Handles ComboGWeb.DropDown
        MerkListIndex = False
    End Sub

    ''' <summary>
    ''' Lab_Bank frames all six bank fields, Text70 to Text75.
    ''' </summary>
    Private Sub Text70_LostFocus(sender As Object, e As EventArgs) Handles Text70.LostFocus
        Lab_Bank.Visible = False
    End Sub

    ''' <summary>
    ''' For the bank fields the code equals the control number, 70 to 75. Each passes its own field
    ''' name to ListFeld_Item: Bank, IBAN, BIC, Mandat, BLZ and Konto.
    ''' </summary>
    Private Sub Text70_GotFocus(sender As Object, e As EventArgs) Handles Text70.GotFocus
        Lab_Bank.Left = Text70.Left - MarkSizeA
        Lab_Bank.Top = Text70.Top - MarkSizeA
        Lab_Bank.Width = Text70.Width + MarkSizeB
        Lab_Bank.Height = Text70.Height + MarkSizeB
        Lab_Bank.Visible = True
        MarkContextC = 70
        Menu_Set(Text70.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Bank")
    End Sub

    Private Sub Text70_MouseDown(sender As Object, e As MouseEventArgs) Handles Text70.MouseDown
        Text70.Focus()
    End Sub

    ''' <summary>
    ''' Refreshes code 70 and the mouse selection, as the other bank fields do with their own codes.
    ''' </summary>
    Private Sub Text70_MouseUp(sender As Object, e As MouseEventArgs) Handles Text70.MouseUp
        MarkContextC = 70
        Menu_Set(Text70.SelectedText)
    End Sub

    Private Sub Text71_LostFocus(sender As Object, e As EventArgs) Handles Text71.LostFocus
        Lab_Bank.Visible = False
    End Sub

    ''' <summary>
    ''' Code 71, field name IBAN.
    ''' </summary>
    Private Sub Text71_GotFocus(sender As Object, e As EventArgs) Handles Text71.GotFocus
        Lab_Bank.Left = Text71.Left - MarkSizeA
        Lab_Bank.Top = Text71.Top - MarkSizeA
        Lab_Bank.Width = Text71.Width + MarkSizeB
        Lab_Bank.Height = Text71.Height + MarkSizeB
        Lab_Bank.Visible = True
        MarkContextC = 71
        Menu_Set(Text71.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("IBAN")
    End Sub

    Private Sub Text71_MouseDown(sender As Object, e As MouseEventArgs) Handles Text71.MouseDown
        Text71.Focus()
    End Sub

    Private Sub Text71_MouseUp(sender As Object, e As MouseEventArgs) Handles Text71.MouseUp
        MarkContextC = 71
        Menu_Set(Text71.SelectedText)
    End Sub

    Private Sub Text72_LostFocus(sender As Object, e As EventArgs) Handles Text72.LostFocus
        Lab_Bank.Visible = False
    End Sub

    ''' <summary>
    ''' Code 72, field name BIC.
    ''' </summary>
    Private Sub Text72_GotFocus(sender As Object, e As EventArgs) Handles Text72.GotFocus
        Lab_Bank.Left = Text72.Left - MarkSizeA
        Lab_Bank.Top = Text72.Top - MarkSizeA
        Lab_Bank.Width = Text72.Width + MarkSizeB
        Lab_Bank.Height = Text72.Height + MarkSizeB
        Lab_Bank.Visible = True
        MarkContextC = 72
        Menu_Set(Text72.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("BIC")
    End Sub

    Private Sub Text72_MouseDown(sender As Object, e As MouseEventArgs) Handles Text72.MouseDown
        Text72.Focus()
    End Sub

    Private Sub Text72_MouseUp(sender As Object, e As MouseEventArgs) Handles Text72.MouseUp
        MarkContextC = 72
        Menu_Set(Text72.SelectedText)
    End Sub

    Private Sub Text73_LostFocus(sender As Object, e As EventArgs) Handles Text73.LostFocus
        Lab_Bank.Visible = False
    End Sub

    ''' <summary>
    ''' Code 73, field name Mandat.
    ''' </summary>
    Private Sub Text73_GotFocus(sender As Object, e As EventArgs) Handles Text73.GotFocus
        Lab_Bank.Left = Text73.Left - MarkSizeA
        Lab_Bank.Top = Text73.Top - MarkSizeA
        Lab_Bank.Width = Text73.Width + MarkSizeB
        Lab_Bank.Height = Text73.Height + MarkSizeB
        Lab_Bank.Visible = True
        MarkContextC = 73
        Menu_Set(Text73.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Mandat")
    End Sub

    Private Sub Text73_MouseDown(sender As Object, e As MouseEventArgs) Handles Text73.MouseDown
        Text73.Focus()
    End Sub

    Private Sub Text73_MouseUp(sender As Object, e As MouseEventArgs) Handles Text73.MouseUp
        MarkContextC = 73
        Menu_Set(Text73.SelectedText)
    End Sub

    Private Sub Text74_LostFocus(sender As Object, e As EventArgs) Handles Text74.LostFocus
        Lab_Bank.Visible = False
    End Sub

    ''' <summary>
    ''' Code 74, field name BLZ.
    ''' </summary>
    Private Sub Text74_GotFocus(sender As Object, e As EventArgs) Handles Text74.GotFocus
        Lab_Bank.Left = Text74.Left - MarkSizeA
        Lab_Bank.Top = Text74.Top - MarkSizeA
        Lab_Bank.Width = Text74.Width + MarkSizeB
        Lab_Bank.Height = Text74.Height + MarkSizeB
        Lab_Bank.Visible = True
        MarkContextC = 74
        Menu_Set(Text74.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("BLZ")
    End Sub

    Private Sub Text74_MouseDown(sender As Object, e As MouseEventArgs) Handles Text74.MouseDown
        Text74.Focus()
    End Sub

    Private Sub Text74_MouseUp(sender As Object, e As MouseEventArgs) Handles Text74.MouseUp
        MarkContextC = 74
        Menu_Set(Text74.SelectedText)
    End Sub

    Private Sub Text75_LostFocus(sender As Object, e As EventArgs) Handles Text75.LostFocus
        Lab_Bank.Visible = False
    End Sub

    ''' <summary>
    ''' Code 75, field name Konto.
    ''' </summary>
    Private Sub Text75_GotFocus(sender As Object, e As EventArgs) Handles Text75.GotFocus
        Lab_Bank.Left = Text75.Left - MarkSizeA
        Lab_Bank.Top = Text75.Top - MarkSizeA
        Lab_Bank.Width = Text75.Width + MarkSizeB
        Lab_Bank.Height = Text75.Height + MarkSizeB
        Lab_Bank.Visible = True
        MarkContextC = 75
        Menu_Set(Text75.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Konto")
    End Sub

    Private Sub Text75_MouseDown(sender As Object, e As MouseEventArgs) Handles Text75.MouseDown
        Text75.Focus()
    End Sub

    Private Sub Text75_MouseUp(sender As Object, e As MouseEventArgs) Handles Text75.MouseUp
        MarkContextC = 75
        Menu_Set(Text75.SelectedText)
    End Sub

    ''' <summary>
    ''' A click on Text64 moves focus to DateTimePicker4, so the picker's frame and field-name
    ''' handling run in place of anything for Text64.
    ''' </summary>
    Private Sub Text64_Click(sender As Object, e As EventArgs) Handles Text64.Click
        DateTimePicker4.Select()
    End Sub

    ''' <summary>
    ''' When isStart is set, the picker reports Todestag to ListFeld_Item both when it gains focus
    ''' and when it loses it.
    ''' </summary>
    Private Sub DateTimePicker4_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker4.LostFocus
        Lab_Other.Visible = False
        If isStart Then ListFeld_Item("Todestag")
    End Sub

    ''' <summary>
    ''' Unlike the text fields, this stores no field code and sends nothing to Menu_Set; only the
    ''' frame, the tab icon step and ListFeld_Item run.
    ''' </summary>
    Private Sub DateTimePicker4_GotFocus(sender As Object, e As EventArgs) Handles DateTimePicker4.GotFocus
        Lab_Other.Left = DateTimePicker4.Left - MarkSizeA
        Lab_Other.Top = DateTimePicker4.Top - MarkSizeA
        Lab_Other.Width = DateTimePicker4.Width + MarkSizeB
        Lab_Other.Height = DateTimePicker4.Height + MarkSizeB
        Lab_Other.Visible = True

        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Todestag")
    End Sub

    ''' <summary>
    ''' Same redirect as Text64: a click on Text61 selects DateTimePicker1.
    ''' </summary>
    Private Sub Text61_Click(sender As Object, e As EventArgs) Handles Text61.Click
        DateTimePicker1.Select()
    End Sub

    ''' <summary>
    ''' Like DateTimePicker4, this picker passes Geburtstag to ListFeld_Item on both focus changes.
    ''' </summary>
    Private Sub DateTimePicker1_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker1.LostFocus
        Lab_Other.Visible = False
        If isStart Then ListFeld_Item("Geburtstag")
    End Sub

    Private Sub DateTimePicker1_GotFocus(sender As Object, e As EventArgs) Handles DateTimePicker1.GotFocus
        Lab_Other.Left = DateTimePicker1.Left - MarkSizeA
        Lab_Other.Top = DateTimePicker1.Top - MarkSizeA
        Lab_Other.Width = DateTimePicker1.Width + MarkSizeB
        Lab_Other.Height = DateTimePicker1.Height + MarkSizeB
        Lab_Other.Visible = True

        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Geburtstag")
    End Sub

    Private Sub Text65_LostFocus(sender As Object, e As EventArgs) Handles Text65.LostFocus
        Lab_Other.Visible = False
    End Sub

    ''' <summary>
    ''' Text65 has no MouseUp handler here, so its selection reaches Menu_Set only when focus
    ''' arrives.
    ''' </summary>
    Private Sub Text65_GotFocus(sender As Object, e As EventArgs) Handles Text65.GotFocus
        Lab_Other.Left = Text65.Left - MarkSizeA
        Lab_Other.Top = Text65.Top - MarkSizeA
        Lab_Other.Width = Text65.Width + MarkSizeB
        Lab_Other.Height = Text65.Height + MarkSizeB
        Lab_Other.Visible = True
        MarkContextC = 65
        Menu_Set(Text65.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Geburtsname")
    End Sub

    Private Sub Text65_MouseDown(sender As Object, e As MouseEventArgs) Handles Text65.MouseDown
        Text65.Focus()
    End Sub

    ''' <summary>
    ''' Text66 is framed by its own label Lab_Lnk, not by Lab_Other.
    ''' </summary>
    Private Sub Text66_LostFocus(sender As Object, e As EventArgs) Handles Text66.LostFocus
        Lab_Lnk.Visible = False
    End Sub

    Private Sub Text66_GotFocus(sender As Object, e As EventArgs) Handles Text66.GotFocus
        Lab_Lnk.Left = Text66.Left - MarkSizeA
        Lab_Lnk.Top = Text66.Top - MarkSizeA
        Lab_Lnk.Width = Text66.Width + MarkSizeB
        Lab_Lnk.Height = Text66.Height + MarkSizeB
        Lab_Lnk.Visible = True
        MarkContextC = 66
        Menu_Set(Text66.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Tags")
    End Sub

    ''' <summary>
    ''' Sets code 66 before focusing, so the value is right even when Text66 already has focus and
    ''' GotFocus does not run.
    ''' </summary>
    Private Sub Text66_MouseDown(sender As Object, e As MouseEventArgs) Handles Text66.MouseDown
        MarkContextC = 66
        Text66.Focus()
    End Sub

    Private Sub Text66_MouseUp(sender As Object, e As MouseEventArgs) Handles Text66.MouseUp
        MarkContextC = 66
        Menu_Set(Text66.SelectedText)
    End Sub

    Private Sub ComboBoxTags_LostFocus(sender As Object, e As EventArgs) Handles ComboBoxTags.LostFocus
        Lab_Other.Visible = False
    End Sub

    ''' <summary>
    ''' ComboBoxTags shares code 66 and the field name Tags with Text66, but it is framed by
    ''' Lab_Other and calls neither Menu_Set nor Menu_Combo.
    ''' </summary>
    Private Sub ComboBoxTags_GotFocus(sender As Object, e As EventArgs) Handles ComboBoxTags.GotFocus
        Lab_Other.Left = ComboBoxTags.Left - MarkSizeA
        Lab_Other.Top = ComboBoxTags.Top - MarkSizeA
        Lab_Other.Width = ComboBoxTags.Width + MarkSizeB
        Lab_Other.Height = ComboBoxTags.Height + MarkSizeB
        Lab_Other.Visible = True
        MarkContextC = 66
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Tags")
    End Sub

    ''' <summary>
    ''' Only restores the code. Mouse down neither changes focus nor makes a menu call.
    ''' </summary>
    Private Sub ComboBoxTags_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboBoxTags.MouseDown
        MarkContextC = 66
    End Sub

    Private Sub Text62_LostFocus(sender As Object, e As EventArgs) Handles Text62.LostFocus
        Lab_Other.Visible = False
    End Sub

    ''' <summary>
    ''' Text62 has no MouseDown handler, so nothing forces focus on a click. Its MouseUp still
    ''' refreshes code 62 and the selection.
    ''' </summary>
    Private Sub Text62_GotFocus(sender As Object, e As EventArgs) Handles Text62.GotFocus
        Lab_Other.Left = Text62.Left - MarkSizeA
        Lab_Other.Top = Text62.Top - MarkSizeA
        Lab_Other.Width = Text62.Width + MarkSizeB
        Lab_Other.Height = Text62.Height + MarkSizeB
        Lab_Other.Visible = True
        MarkContextC = 62
        Menu_Set(Text62.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Geburtsort")
    End Sub

    Private Sub Text62_MouseUp(sender As Object, e As MouseEventArgs) Handles Text62.MouseUp
        MarkContextC = 62
        Menu_Set(Text62.SelectedText)
    End Sub

    Private Sub ComboBox9_LostFocus(sender As Object, e As EventArgs) Handles ComboBox9.LostFocus
        Lab_Other.Visible = False
    End Sub

    ''' <summary>
    ''' Code 900 marks this combo and, unlike most codes here, does not follow the control's number.
    ''' </summary>
    Private Sub ComboBox9_GotFocus(sender As Object, e As EventArgs) Handles ComboBox9.GotFocus
        Lab_Other.Left = ComboBox9.Left - MarkSizeA
        Lab_Other.Top = ComboBox9.Top - MarkSizeA
        Lab_Other.Width = ComboBox9.Width + MarkSizeB
        Lab_Other.Height = ComboBox9.Height + MarkSizeB
        Lab_Other.Visible = True
        MarkContextC = 900
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Geschlecht")
    End Sub

    ''' <summary>
    ''' On a right click with nothing selected, the caret position is saved, the combo is focused,
    ''' and the caret is put back with zero length. Taking focus therefore leaves no text selected.
    ''' Example: caret at 3 with nothing selected ends with SelectionStart 3 and SelectionLength 0.
    ''' If text is already selected, the combo is left untouched.
    ''' </summary>
    Private Sub ComboBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboBox9.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ComboBox9.SelectionLength = 0 Then
                Dim x As Int32 = ComboBox9.SelectionStart
                ComboBox9.Focus()
                ComboBox9.SelectionStart = x
                ComboBox9.SelectionLength = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Menu_Set gets an empty string rather than the combo's selected text, so no selection is
    ''' reported for this field.
    ''' </summary>
    Private Sub ComboBox9_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboBox9.MouseUp
        MarkContextC = 900
        Menu_Set("")
    End Sub

    Private Sub RtfBox_LostFocus(sender As Object, e As EventArgs) Handles RtfBox.LostFocus
        Lab_Other.Visible = False
    End Sub

    ''' <summary>
    ''' The frame uses the fixed offsets 2 and 4 instead of MarkSizeA and MarkSizeB, so it reaches
    ''' two pixels past each edge of RtfBox. Here ListFeld_Item runs before TabRegIcon_ColorNoImage,
    ''' the reverse of the other fields.
    ''' </summary>
    Private Sub RtfBox_GotFocus(sender As Object, e As EventArgs) Handles RtfBox.GotFocus
        Lab_Other.Left = RtfBox.Left - 2
        Lab_Other.Top = RtfBox.Top - 2
        Lab_Other.Width = RtfBox.Width + 4
        Lab_Other.Height = RtfBox.Height + 4
        Lab_Other.Visible = True
        MarkContextC = 60
        Menu_Set(RtfBox.SelectedText)
        If isStart Then ListFeld_Item("Bemerkung")
        If isStartFull Then TabRegIcon_ColorNoImage()
    End Sub

    Private Sub RtfBox_MouseDown(sender As Object, e As MouseEventArgs) Handles RtfBox.MouseDown
        RtfBox.Focus()
    End Sub

    ''' <summary>
    ''' Hands off to Bem_RtfMouseup, which also updates the font size box.
    ''' </summary>
    Private Sub RtfBox_MouseUp(sender As Object, e As MouseEventArgs) Handles RtfBox.MouseUp
        Bem_RtfMouseup()
    End Sub

    ''' <summary>
    ''' After a mouse action in RtfBox, reports any selected text and shows its font size in CoSize,
    ''' then always calls Bem_Menu. With On Error Resume Next, a failing step is skipped and the
    ''' next one runs, so Bem_Menu is reached even if reading the selection fails. On Error GoTo 0
    ''' switches this off before leaving.
    ''' </summary>
    Private Sub Bem_RtfMouseup()
        On Error Resume Next
        ' With nothing selected, neither Menu_Set nor the size update runs, so CoSize keeps its
        ' previous text.
        If RtfBox.SelectionLength > 0 Then
            Menu_Set(RtfBox.SelectedText)
            ' SelectionFont is Nothing when the selection mixes several fonts, and then the size
            ' box is left as it was.
            If RtfBox.SelectionFont IsNot Nothing Then
                ' NoComboSelect is True only while CoSize.Text is written, so code that tests it
                ' during that write sees True.
                NoComboSelect = True
                CoSize.Text = RtfBox.SelectionFont.Size.ToString
                NoComboSelect = False
            End If
        End If
        Bem_Menu()
        On Error GoTo 0
    End Sub


    Private Sub EditText1_LostFocus(sender As Object, e As EventArgs) Handles EditText1.LostFocus
        Lab_ZA.Visible = False
    End Sub

    ''' <summary>
    ''' Lab_ZA frames EditText1 to EditText6 and the two pickers DateTimePicker2 and
    ''' DateTimePicker3. Codes 100 to 105 belong to Feld1 to Feld6.
    ''' </summary>
    Private Sub EditText1_GotFocus(sender As Object, e As EventArgs) Handles EditText1.GotFocus
        Lab_ZA.Left = EditText1.Left - MarkSizeA
        Lab_ZA.Top = EditText1.Top - MarkSizeA
        Lab_ZA.Width = EditText1.Width + MarkSizeB
        Lab_ZA.Height = EditText1.Height + MarkSizeB
        Lab_ZA.Visible = True
        MarkContextC = 100
        Menu_Set(EditText1.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld1")
    End Sub

    Private Sub EditText1_MouseDown(sender As Object, e As MouseEventArgs) Handles EditText1.MouseDown
        EditText1.Focus()
    End Sub

    ''' <summary>
    ''' Restores code 100 and reports the mouse selection.
    ''' </summary>
    Private Sub EditText1_MouseUp(sender As Object, e As MouseEventArgs) Handles EditText1.MouseUp
        MarkContextC = 100
        Menu_Set(EditText1.SelectedText)
    End Sub

    Private Sub EditText2_LostFocus(sender As Object, e As EventArgs) Handles EditText2.LostFocus
        Lab_ZA.Visible = False
    End Sub

    Private Sub EditText2_GotFocus(sender As Object, e As EventArgs) Handles EditText2.GotFocus
        Lab_ZA.Left = EditText2.Left - MarkSizeA
        Lab_ZA.Top = EditText2.Top - MarkSizeA
        Lab_ZA.Width = EditText2.Width + MarkSizeB
        Lab_ZA.Height = EditText2.Height + MarkSizeB
        Lab_ZA.Visible = True
        MarkContextC = 101
        Menu_Set(EditText2.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld2")
    End Sub

    Private Sub EditText2_MouseDown(sender As Object, e As MouseEventArgs) Handles EditText2.MouseDown
        EditText2.Focus()
    End Sub

    Private Sub EditText2_MouseUp(sender As Object, e As MouseEventArgs) Handles EditText2.MouseUp
        MarkContextC = 101
        Menu_Set(EditText2.SelectedText)
    End Sub

    Private Sub EditText3_LostFocus(sender As Object, e As EventArgs) Handles EditText3.LostFocus
        Lab_ZA.Visible = False
    End Sub

    ''' <summary>
    ''' Both clock buttons are hidden first and only But_Uhr1 is shown again. Coming from EditText4
    ''' or DateTimePicker3 therefore also hides But_Uhr2, leaving one clock button visible.
    ''' </summary>
    Private Sub EditText3_GotFocus(sender As Object, e As EventArgs) Handles EditText3.GotFocus
        But_Uhr1.Visible = False
        But_Uhr2.Visible = False
        Lab_ZA.Left = EditText3.Left - MarkSizeA
        Lab_ZA.Top = EditText3.Top - MarkSizeA
        Lab_ZA.Width = EditText3.Width + MarkSizeB
        Lab_ZA.Height = EditText3.Height + MarkSizeB
        Lab_ZA.Visible = True
        But_Uhr1.Visible = True
        MarkContextC = 102
        Menu_Set(EditText3.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld3")
    End Sub

    Private Sub EditText3_MouseDown(sender As Object, e As MouseEventArgs) Handles EditText3.MouseDown
        EditText3.Focus()
    End Sub

    Private Sub EditText3_MouseUp(sender As Object, e As MouseEventArgs) Handles EditText3.MouseUp
        MarkContextC = 102
        Menu_Set(EditText3.SelectedText)
    End Sub

    Private Sub DateTimePicker2_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker2.LostFocus
        Lab_ZA.Visible = False
    End Sub

    ''' <summary>
    ''' DateTimePicker2 acts as Feld3. It uses EditText3's code 102 and EditText3's selected text
    ''' and shows But_Uhr1 like EditText3, but it makes no tab icon call.
    ''' </summary>
    Private Sub DateTimePicker2_GotFocus(sender As Object, e As EventArgs) Handles DateTimePicker2.GotFocus
        But_Uhr1.Visible = False
        But_Uhr2.Visible = False
        Lab_ZA.Left = DateTimePicker2.Left - MarkSizeA
        Lab_ZA.Top = DateTimePicker2.Top - MarkSizeA
        Lab_ZA.Width = DateTimePicker2.Width + MarkSizeB
        Lab_ZA.Height = DateTimePicker2.Height + MarkSizeB
        Lab_ZA.Visible = True
        But_Uhr1.Visible = True
        MarkContextC = 102
        Menu_Set(EditText3.SelectedText)
        If isStart Then ListFeld_Item("Feld3")
    End Sub

    Private Sub EditText4_LostFocus(sender As Object, e As EventArgs) Handles EditText4.LostFocus
        Lab_ZA.Visible = False
    End Sub

    ''' <summary>
    ''' Mirror of EditText3 for Feld4: But_Uhr2 is the button left visible, with code 103.
    ''' </summary>
    Private Sub EditText4_GotFocus(sender As Object, e As EventArgs) Handles EditText4.GotFocus
        But_Uhr1.Visible = False
        But_Uhr2.Visible = False
        Lab_ZA.Left = EditText4.Left - MarkSizeA
        Lab_ZA.Top = EditText4.Top - MarkSizeA
        Lab_ZA.Width = EditText4.Width + MarkSizeB
        Lab_ZA.Height = EditText4.Height + MarkSizeB
        Lab_ZA.Visible = True
        But_Uhr2.Visible = True
        MarkContextC = 103
        Menu_Set(EditText4.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld4")
    End Sub

    Private Sub EditText4_MouseDown(sender As Object, e As MouseEventArgs) Handles EditText4.MouseDown
        EditText4.Focus()
    End Sub

    Private Sub EditText4_MouseUp(sender As Object, e As MouseEventArgs) Handles EditText4.MouseUp
        MarkContextC = 103
        Menu_Set(EditText4.SelectedText)
    End Sub

    Private Sub DateTimePicker3_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker3.LostFocus
        Lab_ZA.Visible = False
    End Sub

    ''' <summary>
    ''' DateTimePicker3 acts as Feld4 like EditText4, sending EditText4's selection with code 103.
    ''' </summary>
    Private Sub DateTimePicker3_GotFocus(sender As Object, e As EventArgs) Handles DateTimePicker3.GotFocus
        But_Uhr1.Visible = False
        But_Uhr2.Visible = False
        Lab_ZA.Left = DateTimePicker3.Left - MarkSizeA
        Lab_ZA.Top = DateTimePicker3.Top - MarkSizeA
        Lab_ZA.Width = DateTimePicker3.Width + MarkSizeB
        Lab_ZA.Height = DateTimePicker3.Height + MarkSizeB
        Lab_ZA.Visible = True
        But_Uhr2.Visible = True
        MarkContextC = 103
        Menu_Set(EditText4.SelectedText)
        If isStart Then ListFeld_Item("Feld4")
    End Sub

    Private Sub EditText5_LostFocus(sender As Object, e As EventArgs) Handles EditText5.LostFocus
        Lab_ZA.Visible = False
    End Sub

    ''' <summary>
    ''' EditText5 and EditText6 leave both clock buttons as they found them.
    ''' </summary>
    Private Sub EditText5_GotFocus(sender As Object, e As EventArgs) Handles EditText5.GotFocus
        Lab_ZA.Left = EditText5.Left - MarkSizeA
        Lab_ZA.Top = EditText5.Top - MarkSizeA
        Lab_ZA.Width = EditText5.Width + MarkSizeB
        Lab_ZA.Height = EditText5.Height + MarkSizeB
        Lab_ZA.Visible = True
        MarkContextC = 104
        Menu_Set(EditText5.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld5")
    End Sub

    Private Sub EditText5_MouseDown(sender As Object, e As MouseEventArgs) Handles EditText5.MouseDown
        EditText5.Focus()
    End Sub

    Private Sub EditText5_MouseUp(sender As Object, e As MouseEventArgs) Handles EditText5.MouseUp
        MarkContextC = 104
        Menu_Set(EditText5.SelectedText)
    End Sub

    Private Sub EditText6_LostFocus(sender As Object, e As EventArgs) Handles EditText6.LostFocus
        Lab_ZA.Visible = False
    End Sub

    Private Sub EditText6_GotFocus(sender As Object, e As EventArgs) Handles EditText6.GotFocus
        Lab_ZA.Left = EditText6.Left - MarkSizeA
        Lab_ZA.Top = EditText6.Top - MarkSizeA
        Lab_ZA.Width = EditText6.Width + MarkSizeB
        Lab_ZA.Height = EditText6.Height + MarkSizeB
        Lab_ZA.Visible = True
        MarkContextC = 105
        Menu_Set(EditText6.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld6")
    End Sub

    Private Sub EditText6_MouseDown(sender As Object, e As MouseEventArgs) Handles EditText6.MouseDown
        EditText6.Focus()
    End Sub

    Private Sub EditText6_MouseUp(sender As Object, e As MouseEventArgs) Handles EditText6.MouseUp
        MarkContextC = 105
        Menu_Set(EditText6.SelectedText)
    End Sub

    ''' <summary>
    ''' Lab_ZB frames the group Text80 to Text84.
    ''' </summary>
    Private Sub Text80_LostFocus(sender As Object, e As EventArgs) Handles Text80.LostFocus
        Lab_ZB.Visible = False
    End Sub

    ''' <summary>
    ''' Codes 80 to 83 match the control numbers, while the field names run from Feld7 to Feld10,
    ''' continuing after EditText6's Feld6.
    ''' </summary>
    Private Sub Text80_GotFocus(sender As Object, e As EventArgs) Handles Text80.GotFocus

        Lab_ZB.Left = Text80.Left - MarkSizeA
        Lab_ZB.Top = Text80.Top - MarkSizeA
        Lab_ZB.Width = Text80.Width + MarkSizeB
        Lab_ZB.Height = Text80.Height + MarkSizeB
        Lab_ZB.Visible = True
        MarkContextC = 80
        Menu_Set(Text80.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld7")
    End Sub

    Private Sub Text80_MouseDown(sender As Object, e As MouseEventArgs) Handles Text80.MouseDown
        Text80.Focus()
    End Sub

    ''' <summary>
    ''' Restores code 80 and reports the mouse selection, as Text81 to Text83 do with their own
    ''' codes.
    ''' </summary>
    Private Sub Text80_MouseUp(sender As Object, e As MouseEventArgs) Handles Text80.MouseUp
        MarkContextC = 80
        Menu_Set(Text80.SelectedText)
    End Sub

    Private Sub Text81_LostFocus(sender As Object, e As EventArgs) Handles Text81.LostFocus
        Lab_ZB.Visible = False
    End Sub

    Private Sub Text81_GotFocus(sender As Object, e As EventArgs) Handles Text81.GotFocus
        Lab_ZB.Left = Text81.Left - MarkSizeA
        Lab_ZB.Top = Text81.Top - MarkSizeA
        Lab_ZB.Width = Text81.Width + MarkSizeB
        Lab_ZB.Height = Text81.Height + MarkSizeB
        Lab_ZB.Visible = True
        MarkContextC = 81
        Menu_Set(Text81.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld8")
    End Sub

    Private Sub Text81_MouseDown(sender As Object, e As MouseEventArgs) Handles Text81.MouseDown
        Text81.Focus()
    End Sub

    Private Sub Text81_MouseUp(sender As Object, e As MouseEventArgs) Handles Text81.MouseUp
        MarkContextC = 81
        Menu_Set(Text81.SelectedText)
    End Sub

    Private Sub Text82_LostFocus(sender As Object, e As EventArgs) Handles Text82.LostFocus
        Lab_ZB.Visible = False
    End Sub

    Private Sub Text82_GotFocus(sender As Object, e As EventArgs) Handles Text82.GotFocus
        Lab_ZB.Left = Text82.Left - MarkSizeA
        Lab_ZB.Top = Text82.Top - MarkSizeA
        Lab_ZB.Width = Text82.Width + MarkSizeB
        Lab_ZB.Height = Text82.Height + MarkSizeB
        Lab_ZB.Visible = True
        MarkContextC = 82
        Menu_Set(Text82.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld9")
    End Sub

    Private Sub Text82_MouseDown(sender As Object, e As MouseEventArgs) Handles Text82.MouseDown
        Text82.Focus()
    End Sub

    Private Sub Text82_MouseUp(sender As Object, e As MouseEventArgs) Handles Text82.MouseUp
        MarkContextC = 82
        Menu_Set(Text82.SelectedText)
    End Sub

    Private Sub Text83_LostFocus(sender As Object, e As EventArgs) Handles Text83.LostFocus
        Lab_ZB.Visible = False
    End Sub

    Private Sub Text83_GotFocus(sender As Object, e As EventArgs) Handles Text83.GotFocus
        Lab_ZB.Left = Text83.Left - MarkSizeA
        Lab_ZB.Top = Text83.Top - MarkSizeA
        Lab_ZB.Width = Text83.Width + MarkSizeB
        Lab_ZB.Height = Text83.Height + MarkSizeB
        Lab_ZB.Visible = True
        MarkContextC = 83
        Menu_Set(Text83.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Feld10")
    End Sub

    Private Sub Text83_MouseDown(sender As Object, e As MouseEventArgs) Handles Text83.MouseDown
        Text83.Focus()
    End Sub

    Private Sub Text83_MouseUp(sender As Object, e As MouseEventArgs) Handles Text83.MouseUp
        MarkContextC = 83
        Menu_Set(Text83.SelectedText)
    End Sub

    ''' <summary>
    ''' Hides the shared Lab_ZB frame when Text84 loses focus.
    ''' </summary>
    Private Sub Text84_LostFocus(sender As Object, e As EventArgs) Handles Text84.LostFocus
        Lab_ZB.Visible = False
    End Sub


End Class
