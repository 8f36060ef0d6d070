' Handles the focus and mouse events of the record form's name, address, link, folder and contact
' fields, so that the form shows which field is active and what the user has selected. Each
' GotFocus handler moves one of four shared frame labels (Lab_Post, Lab_Lnk, Lab_Privat,
' Lab_Office) around the focused control. It also writes a per-field number into the shared
' MarkContextC and passes the field's selection to Menu_Set, or the combo itself to Menu_Combo.
' MouseUp repeats the context and menu steps so that a selection made with the mouse refreshes the
' menu. In the isStartFull and isStart states the handlers also call TabRegIcon_ColorNoImage and
' ListFeld_Item with a fixed field key. The phone, mail and web combos share the MerkListIndex
' flag, which turns a second click into a click on their companion button.
Imports System.Net.WebRequestMethods
Imports System.Security.Cryptography
Imports System.Windows.Forms.ListView

Imports NORMETO.Helfer_Common
Imports System.Security.Policy


Partial Public Class Form2
    Inherits Form


    ''' <summary>
    ''' Runs when the record-name box gets focus. It resets several parts of the form that the other
    ''' fields leave alone: the FileTextLab label, the animation flag, the small photo, the PanelReg
    ''' caption, ListFeldIndex and the underline, plus the usual context and menu update.
    ''' </summary>
    Private Sub FileText_GotFocus(sender As Object, e As EventArgs) Handles FileText.GotFocus

        ' FileTextLab is hidden only in the isStartFull state; in any other state its visibility
        ' is left as it was.
        If isStartFull Then FileTextLab.Visible = False
        ' AniBreakESC is raised only while AniBreakRun is set, so focusing the box when
        ' AniBreakRun is False leaves AniBreakESC untouched.
        If AniBreakRun Then AniBreakESC = True
        ' Foto2 is copied into the small picture box only when it exists; with Foto2 Nothing,
        ' FotoBoxSmall keeps whatever image it already showed.
        If Foto2 IsNot Nothing Then FotoBoxSmall.Image = Foto2

        ' Context 1 is stored before Menu_Set runs, so any code that reads MarkContextC during
        ' that call already sees the record-name box as the active field.
        MarkContextC = 1
        Menu_Set(FileText.SelectedText)
        ' The two blocks below write the same caption and colour. Either the "Rename" data tag or
        ' the isStartFull state is enough, and when both hold, the second block just repeats the
        ' first.
        If Grund.DataTag = "Rename" Then
            PanelReg.Text = "Datensatzname"
            PanelReg.BackColor = Grund.RegColor_FileGrp
        End If
        If isStartFull Then
            PanelReg.Text = "Datensatzname"
            PanelReg.BackColor = Grund.RegColor_FileGrp
        End If

        ' ListFeldIndex goes back to 0 on every focus of this box, whatever state the form is in.
        ListFeldIndex = 0
        ' The focused look of the underline is a height of 3 pixels in RoyalBlue. This handler
        ' only sets that look and never changes it back.
        LabFile_Under.Height = 3
        LabFile_Under.BackColor = Color.RoyalBlue

        ' In the isStart state this box passes an empty key to ListFeld_Item, while every other
        ' field passes its own key. The image refresh runs right after that call, so it sees what
        ' ListFeld_Item left behind.
        If isStart Then
            ListFeld_Item("")
            ListFeld_RefreshImage()
        End If

    End Sub


    ''' <summary>
    ''' Calling Focus on mouse down makes sure GotFocus has run, and MarkContextC is 1, before the
    ''' matching MouseUp refreshes the menu. If the box already has focus, the call does not raise
    ''' GotFocus again.
    ''' </summary>
    Private Sub FileText_MouseDown(sender As Object, e As MouseEventArgs) Handles FileText.MouseDown

        FileText.Focus()

    End Sub


    ''' <summary>
    ''' After a mouse selection ends, the menu is refreshed with the text just selected.
    ''' MarkContextC is written again because other handlers share it and may have changed it since
    ''' focus.
    ''' </summary>
    Private Sub FileText_MouseUp(sender As Object, e As MouseEventArgs) Handles FileText.MouseUp

        MarkContextC = 1
        Menu_Set(FileText.SelectedText)

    End Sub


    ''' <summary>
    ''' Forwards a click on the icon to the record-name box by focusing it, which runs all of
    ''' FileText_GotFocus.
    ''' </summary>
    Private Sub IconFile_Click(sender As Object, e As EventArgs)
        FileText.Focus()
    End Sub


    ''' <summary>
    ''' Refreshes the menu for TextB after a mouse selection, using the same context 12 as its
    ''' GotFocus handler.
    ''' </summary>
    Private Sub TextB_MouseUp(sender As Object, e As MouseEventArgs) Handles TextB.MouseUp

        ' Any error raised while setting the context or inside Menu_Set is skipped, and execution
        ' continues with the next statement. On Error GoTo 0 then restores normal error handling
        ' before the method returns.
        On Error Resume Next
        MarkContextC = 12
        Menu_Set(TextB.SelectedText)
        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Focusing TextB in the isStart state does not call ListFeld_Item, unlike the other fields.
    ''' Instead it moves the ListFeld selection to the first row.
    ''' </summary>
    Private Sub TextB_GotFocus(sender As Object, e As EventArgs) Handles TextB.GotFocus

        MarkContextC = 12
        Menu_Set(TextB.SelectedText)

        If isStart Then
            ' Item 0 must exist: when ListFeld is empty, Items.Item(0) throws
            ' ArgumentOutOfRangeException. Selected, Focused and EnsureVisible together highlight
            ' the first row, make it the keyboard row and scroll it into view.
            ListFeld.Items.Item(0).Selected = True
            ListFeld.Items.Item(0).Focused = True
            ListFeld.EnsureVisible(0)
        End If


    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub ComboBox1_LostFocus(sender As Object, e As EventArgs) Handles ComboBox1.LostFocus
        ' Lab_Post is one label shared by all address fields. WinForms raises LostFocus on the old
        ' control before GotFocus on the new one, so moving between two address fields hides the
        ' frame and then shows it again at the new field.
        Lab_Post.Visible = False
    End Sub


    ''' <summary>
    ''' Uses Menu_Combo with the whole combo, where the text boxes pass only a selected string to
    ''' Menu_Set. Otherwise it follows the pattern common to this file: frame, context, menu, then
    ''' the isStartFull and isStart steps.
    ''' </summary>
    Private Sub ComboBox1_GotFocus(sender As Object, e As EventArgs) Handles ComboBox1.GotFocus

        ' The frame moves out by MarkSizeA to the left and top and grows by MarkSizeB in width and
        ' height. For example, with MarkSizeA = 2 and MarkSizeB = 4, a combo at 120, 40 sized 200
        ' x 21 gets a frame at 118, 38 sized 204 x 25, which leaves 2 pixels on every side. The
        ' border is even only when MarkSizeB is twice MarkSizeA.
        Lab_Post.Left = ComboBox1.Left - MarkSizeA
        Lab_Post.Top = ComboBox1.Top - MarkSizeA
        Lab_Post.Width = ComboBox1.Width + MarkSizeB
        Lab_Post.Height = ComboBox1.Height + MarkSizeB
        Lab_Post.Visible = True

        ' ComboBox1_MouseUp writes the same context 3, so the focus path and the mouse path report
        ' the same field.
        MarkContextC = 3
        ' False is passed here. Only the phone, mail and web combos ever pass True, and only on a
        ' left-button MouseUp.
        Menu_Combo(ComboBox1, False)
        ' The two steps are independent: isStartFull resets the tab icon colour and isStart hands
        ' "Anrede" to ListFeld_Item. Either, both or neither may run.
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Anrede")

    End Sub


    ''' <summary>
    ''' On a right click with nothing selected, the combo is focused and the caret is put back where
    ''' it was, so focusing does not leave a selection behind. Example: with SelectionStart 5 and
    ''' SelectionLength 0 before, both values are the same after Focus. A right click over an
    ''' existing selection skips all of this and keeps that selection.
    ''' </summary>
    Private Sub ComboBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboBox1.MouseDown
        If e.Button = MouseButtons.Right Then
            If ComboBox1.SelectionLength = 0 Then
                ' The caret position is read before Focus because focusing a combo can change its
                ' selection.
                Dim s = ComboBox1.SelectionStart
                ComboBox1.Focus()
                ComboBox1.SelectionStart = s
                ComboBox1.SelectionLength = 0
            End If
        End If
    End Sub


    ''' <summary>
    ''' Refreshes the combo menu after a mouse selection, with the same context 3 and False flag
    ''' used on focus.
    ''' </summary>
    Private Sub ComboBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboBox1.MouseUp

        MarkContextC = 3
        Menu_Combo(ComboBox1, False)

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text01_LostFocus(sender As Object, e As EventArgs) Handles Text01.LostFocus
        Lab_Post.Visible = False
    End Sub


    ''' <summary>
    ''' Besides the common pattern, the first-name box calls But_OK_AN right after Menu_Set; it is
    ''' the only field in this file that does so.
    ''' </summary>
    Private Sub Text01_GotFocus(sender As Object, e As EventArgs) Handles Text01.GotFocus

        ' Same frame arithmetic as ComboBox1: MarkSizeA moves the top-left corner outward and
        ' MarkSizeB is added to the size.
        Lab_Post.Left = Text01.Left - MarkSizeA
        Lab_Post.Top = Text01.Top - MarkSizeA
        Lab_Post.Width = Text01.Width + MarkSizeB
        Lab_Post.Height = Text01.Height + MarkSizeB
        Lab_Post.Visible = True

        MarkContextC = 4
        Menu_Set(Text01.SelectedText)
        But_OK_AN()
        If isStartFull Then TabRegIcon_ColorNoImage()
        ' "Vorname" is this field's fixed key for ListFeld_Item; each field passes its own string.
        If isStart Then ListFeld_Item("Vorname")

    End Sub


    ''' <summary>
    ''' Focusing on mouse down makes GotFocus, including the frame and the But_OK_AN call, run
    ''' before MouseUp. A box that already has focus is not refocused.
    ''' </summary>
    Private Sub Text01_MouseDown(sender As Object, e As MouseEventArgs) Handles Text01.MouseDown
        Text01.Focus()
    End Sub


    ''' <summary>
    ''' Context 4 matches Text01_GotFocus, so the menu sees the same field after a mouse selection.
    ''' </summary>
    Private Sub Text01_MouseUp(sender As Object, e As MouseEventArgs) Handles Text01.MouseUp

        MarkContextC = 4
        Menu_Set(Text01.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################


    Private Sub Text02_LostFocus(sender As Object, e As EventArgs) Handles Text02.LostFocus
        Lab_Post.Visible = False
    End Sub


    ''' <summary>
    ''' Address-field pattern with context 5 and key "Nachname".
    ''' </summary>
    Private Sub Text02_GotFocus(sender As Object, e As EventArgs) Handles Text02.GotFocus

        Lab_Post.Left = Text02.Left - MarkSizeA
        Lab_Post.Top = Text02.Top - MarkSizeA
        Lab_Post.Width = Text02.Width + MarkSizeB
        Lab_Post.Height = Text02.Height + MarkSizeB
        Lab_Post.Visible = True

        MarkContextC = 5
        Menu_Set(Text02.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Nachname")

    End Sub


    ''' <summary>
    ''' Explicit focus on mouse down, so the frame and context from GotFocus exist before MouseUp.
    ''' </summary>
    Private Sub Text02_MouseDown(sender As Object, e As MouseEventArgs) Handles Text02.MouseDown
        Text02.Focus()
    End Sub


    Private Sub Text02_MouseUp(sender As Object, e As MouseEventArgs) Handles Text02.MouseUp

        MarkContextC = 5
        Menu_Set(Text02.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text03_LostFocus(sender As Object, e As EventArgs) Handles Text03.LostFocus
        Lab_Post.Visible = False
    End Sub


    ''' <summary>
    ''' Address-field pattern with context 6 and key "Ortsteil".
    ''' </summary>
    Private Sub Text03_GotFocus(sender As Object, e As EventArgs) Handles Text03.GotFocus

        Lab_Post.Left = Text03.Left - MarkSizeA
        Lab_Post.Top = Text03.Top - MarkSizeA
        Lab_Post.Width = Text03.Width + MarkSizeB
        Lab_Post.Height = Text03.Height + MarkSizeB
        Lab_Post.Visible = True

        MarkContextC = 6
        Menu_Set(Text03.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Ortsteil")

    End Sub


    Private Sub Text03_MouseDown(sender As Object, e As MouseEventArgs) Handles Text03.MouseDown
        Text03.Focus()
    End Sub


    Private Sub Text03_MouseUp(sender As Object, e As MouseEventArgs) Handles Text03.MouseUp

        MarkContextC = 6
        Menu_Set(Text03.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text04_LostFocus(sender As Object, e As EventArgs) Handles Text04.LostFocus
        Lab_Post.Visible = False
    End Sub


    ''' <summary>
    ''' Address-field pattern with context 7 and key "StraßeNr".
    ''' </summary>
    Private Sub Text04_GotFocus(sender As Object, e As EventArgs) Handles Text04.GotFocus

        Lab_Post.Left = Text04.Left - MarkSizeA
        Lab_Post.Top = Text04.Top - MarkSizeA
        Lab_Post.Width = Text04.Width + MarkSizeB
        Lab_Post.Height = Text04.Height + MarkSizeB
        Lab_Post.Visible = True

        MarkContextC = 7
        Menu_Set(Text04.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("StraßeNr")

    End Sub


    Private Sub Text04_MouseDown(sender As Object, e As MouseEventArgs) Handles Text04.MouseDown
        Text04.Focus()
    End Sub


    Private Sub Text04_MouseUp(sender As Object, e As MouseEventArgs) Handles Text04.MouseUp

        MarkContextC = 7
        Menu_Set(Text04.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text06_LostFocus(sender As Object, e As EventArgs) Handles Text06.LostFocus
        Lab_Post.Visible = False
    End Sub


    ''' <summary>
    ''' Context 9 and key "PLZ_Wohnort". MarkContextC values follow no order tied to the control
    ''' names, so any change has to keep each field's GotFocus and MouseUp values equal.
    ''' </summary>
    Private Sub Text06_GotFocus(sender As Object, e As EventArgs) Handles Text06.GotFocus

        Lab_Post.Left = Text06.Left - MarkSizeA
        Lab_Post.Top = Text06.Top - MarkSizeA
        Lab_Post.Width = Text06.Width + MarkSizeB
        Lab_Post.Height = Text06.Height + MarkSizeB
        Lab_Post.Visible = True

        MarkContextC = 9
        Menu_Set(Text06.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("PLZ_Wohnort")

    End Sub


    Private Sub Text06_MouseDown(sender As Object, e As MouseEventArgs) Handles Text06.MouseDown
        Text06.Focus()
    End Sub


    Private Sub Text06_MouseUp(sender As Object, e As MouseEventArgs) Handles Text06.MouseUp
        MarkContextC = 9
        Menu_Set(Text06.SelectedText)
    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text07_LostFocus(sender As Object, e As EventArgs) Handles Text07.LostFocus
        Lab_Post.Visible = False
    End Sub


    ''' <summary>
    ''' Address-field pattern with context 10 and key "Wohnort".
    ''' </summary>
    Private Sub Text07_GotFocus(sender As Object, e As EventArgs) Handles Text07.GotFocus

        Lab_Post.Left = Text07.Left - MarkSizeA
        Lab_Post.Top = Text07.Top - MarkSizeA
        Lab_Post.Width = Text07.Width + MarkSizeB
        Lab_Post.Height = Text07.Height + MarkSizeB
        Lab_Post.Visible = True

        MarkContextC = 10
        Menu_Set(Text07.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Wohnort")

    End Sub


    Private Sub Text07_MouseDown(sender As Object, e As MouseEventArgs) Handles Text07.MouseDown
        Text07.Focus()
    End Sub


    Private Sub Text07_MouseUp(sender As Object, e As MouseEventArgs) Handles Text07.MouseUp

        MarkContextC = 10
        Menu_Set(Text07.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text08_LostFocus(sender As Object, e As EventArgs) Handles Text08.LostFocus
        Lab_Post.Visible = False
    End Sub


    ''' <summary>
    ''' Address-field pattern with context 13 and key "PlusCode".
    ''' </summary>
    Private Sub Text08_GotFocus(sender As Object, e As EventArgs) Handles Text08.GotFocus

        Lab_Post.Left = Text08.Left - MarkSizeA
        Lab_Post.Top = Text08.Top - MarkSizeA
        Lab_Post.Width = Text08.Width + MarkSizeB
        Lab_Post.Height = Text08.Height + MarkSizeB
        Lab_Post.Visible = True

        MarkContextC = 13
        Menu_Set(Text08.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("PlusCode")

    End Sub


    Private Sub Text08_MouseDown(sender As Object, e As MouseEventArgs) Handles Text08.MouseDown
        Text08.Focus()
    End Sub

    Private Sub Text08_MouseUp(sender As Object, e As MouseEventArgs) Handles Text08.MouseUp

        MarkContextC = 13
        Menu_Set(Text08.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################

    Private Sub ComboBox4_LostFocus(sender As Object, e As EventArgs) Handles ComboBox4.LostFocus
        Lab_Post.Visible = False
    End Sub


    ''' <summary>
    ''' The context and menu are set before the frame is placed, the reverse of ComboBox1. Nothing
    ''' in this handler depends on that order.
    ''' </summary>
    Private Sub ComboBox4_GotFocus(sender As Object, e As EventArgs) Handles ComboBox4.GotFocus

        MarkContextC = 11
        Menu_Combo(ComboBox4, False)

        Lab_Post.Left = ComboBox4.Left - MarkSizeA
        Lab_Post.Top = ComboBox4.Top - MarkSizeA
        Lab_Post.Width = ComboBox4.Width + MarkSizeB
        Lab_Post.Height = ComboBox4.Height + MarkSizeB
        Lab_Post.Visible = True

        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then
            ListFeld_Item("Region")
        End If

    End Sub

    ''' <summary>
    ''' Unlike ComboBox1 and ComboBox5, this handler writes context 11 for every mouse button. The
    ''' shared value is therefore already correct before the right-click focus step and the MouseUp
    ''' that follows.
    ''' </summary>
    Private Sub ComboBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboBox4.MouseDown
        MarkContextC = 11
        If e.Button = MouseButtons.Right Then
            If ComboBox4.SelectionLength = 0 Then
                Dim s = ComboBox4.SelectionStart
                ComboBox4.Focus()
                ComboBox4.SelectionStart = s
                ComboBox4.SelectionLength = 0
            End If
        End If
    End Sub

    Private Sub ComboBox4_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboBox4.MouseUp

        MarkContextC = 11
        Menu_Combo(ComboBox4, False)

    End Sub


    ''' <summary>
    ''' ComboBox5 gets no frame label and no ListFeld_Item call on focus. Only the isStartFull step,
    ''' context 200 and the combo menu run.
    ''' </summary>
    Private Sub ComboBox5_GotFocus(sender As Object, e As EventArgs) Handles ComboBox5.GotFocus
        If isStartFull Then TabRegIcon_ColorNoImage()
        MarkContextC = 200
        Menu_Combo(ComboBox5, False)
    End Sub


    ''' <summary>
    ''' Same caret-preserving right-click focus as ComboBox1, for ComboBox5.
    ''' </summary>
    Private Sub ComboBox5_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboBox5.MouseDown
        If e.Button = MouseButtons.Right Then
            If ComboBox5.SelectionLength = 0 Then
                Dim s = ComboBox5.SelectionStart
                ComboBox5.Focus()
                ComboBox5.SelectionStart = s
                ComboBox5.SelectionLength = 0
            End If
        End If
    End Sub


    Private Sub ComboBox5_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboBox5.MouseUp
        MarkContextC = 200
        Menu_Combo(ComboBox5, False)
    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub ListData_LostFocus(sender As Object, e As EventArgs) Handles ListData.LostFocus
        ' Lab_Lnk is shared by ListData, ListLnk, ComboBox8, ButSet_Folder and Text63, so it is
        ' hidden here and then placed again by whichever of them gets focus next.
        Lab_Lnk.Visible = False
    End Sub


    ''' <summary>
    ''' Only the frame and the two state steps run; MarkContextC and the menu keep the values of the
    ''' last field that set them. ListData and ListLnk both pass "Links", so ListFeld_Item gets the
    ''' same key from either list.
    ''' </summary>
    Private Sub ListData_GotFocus(sender As Object, e As EventArgs) Handles ListData.GotFocus

        Lab_Lnk.Left = ListData.Left - MarkSizeA
        Lab_Lnk.Top = ListData.Top - MarkSizeA
        Lab_Lnk.Width = ListData.Width + MarkSizeB
        Lab_Lnk.Height = ListData.Height + MarkSizeB
        Lab_Lnk.Visible = True

        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Links")

    End Sub


    Private Sub ListLnk_LostFocus(sender As Object, e As EventArgs) Handles ListLnk.LostFocus
        Lab_Lnk.Visible = False
    End Sub


    ''' <summary>
    ''' Same handling as ListData, with the frame drawn around ListLnk.
    ''' </summary>
    Private Sub ListLnk_GotFocus(sender As Object, e As EventArgs) Handles ListLnk.GotFocus

        Lab_Lnk.Left = ListLnk.Left - MarkSizeA
        Lab_Lnk.Top = ListLnk.Top - MarkSizeA
        Lab_Lnk.Width = ListLnk.Width + MarkSizeB
        Lab_Lnk.Height = ListLnk.Height + MarkSizeB
        Lab_Lnk.Visible = True

        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Links")

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub ComboBox8_LostFocus(sender As Object, e As EventArgs) Handles ComboBox8.LostFocus
        Lab_Lnk.Visible = False
    End Sub


    ''' <summary>
    ''' Only the frame and the isStart step run here. There is no isStartFull step and no context or
    ''' menu update.
    ''' </summary>
    Private Sub ComboBox8_GotFocus(sender As Object, e As EventArgs) Handles ComboBox8.GotFocus

        Lab_Lnk.Left = ComboBox8.Left - MarkSizeA
        Lab_Lnk.Top = ComboBox8.Top - MarkSizeA
        Lab_Lnk.Width = ComboBox8.Width + MarkSizeB
        Lab_Lnk.Height = ComboBox8.Height + MarkSizeB
        Lab_Lnk.Visible = True
        If isStart Then ListFeld_Item("Links")

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub ButSet_Folder_LostFocus(sender As Object, e As EventArgs) Handles ButSet_Folder.LostFocus
        Lab_Lnk.Visible = False
    End Sub


    Private Sub ButSet_Folder_GotFocus(sender As Object, e As EventArgs) Handles ButSet_Folder.GotFocus

        ' The button's frame uses a fixed margin of 2 and growth of 4 instead of MarkSizeA and
        ' MarkSizeB. For example, a button at 300, 80 sized 30 x 23 gets a frame at 298, 78 sized
        ' 34 x 27.
        Lab_Lnk.Left = ButSet_Folder.Left - 2
        Lab_Lnk.Top = ButSet_Folder.Top - 2
        Lab_Lnk.Width = ButSet_Folder.Width + 4
        Lab_Lnk.Height = ButSet_Folder.Height + 4
        Lab_Lnk.Visible = True

        ' Context 63 is the same value Text63 uses, but no menu refresh happens on focus.
        MarkContextC = 63


    End Sub


    ''' <summary>
    ''' On mouse up the menu receives Text63's selection rather than anything from the button, so
    ''' the button and the folder text box share one context and menu state.
    ''' </summary>
    Private Sub ButSet_Folder_MouseUp(sender As Object, e As MouseEventArgs) Handles ButSet_Folder.MouseUp

        MarkContextC = 63
        Menu_Set(Text63.SelectedText)

    End Sub


    Private Sub Text63_LostFocus(sender As Object, e As EventArgs) Handles Text63.LostFocus
        Lab_Lnk.Visible = False
    End Sub


    ''' <summary>
    ''' Folder-field pattern with the Lab_Lnk frame, context 63 and key "Ordner".
    ''' </summary>
    Private Sub Text63_GotFocus(sender As Object, e As EventArgs) Handles Text63.GotFocus

        Lab_Lnk.Left = Text63.Left - MarkSizeA
        Lab_Lnk.Top = Text63.Top - MarkSizeA
        Lab_Lnk.Width = Text63.Width + MarkSizeB
        Lab_Lnk.Height = Text63.Height + MarkSizeB
        Lab_Lnk.Visible = True

        MarkContextC = 63
        Menu_Set(Text63.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Ordner")

    End Sub


    Private Sub Text63_MouseDown(sender As Object, e As MouseEventArgs) Handles Text63.MouseDown
        Text63.Focus()
    End Sub


    ''' <summary>
    ''' Repeats context 63 and the Text63 selection, the same as ButSet_Folder_MouseUp.
    ''' </summary>
    Private Sub Text63_MouseUp(sender As Object, e As MouseEventArgs) Handles Text63.MouseUp

        MarkContextC = 63
        Menu_Set(Text63.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub ComboPTelefon_LostFocus(sender As Object, e As EventArgs) Handles ComboPTelefon.LostFocus
        Lab_Privat.Visible = False
    End Sub

    ''' <summary>
    ''' Clearing MerkListIndex on focus means the first click after gaining focus only arms the flag
    ''' in ComboPTelefon_Click; a further click is needed to invoke the phone button. But_PTelefon
    ''' is made visible here, and nothing in this file hides it again.
    ''' </summary>
    Private Sub ComboPTelefon_GotFocus(sender As Object, e As EventArgs) Handles ComboPTelefon.GotFocus

        MerkListIndex = False

        Lab_Privat.Left = ComboPTelefon.Left - MarkSizeA
        Lab_Privat.Top = ComboPTelefon.Top - MarkSizeA
        Lab_Privat.Width = ComboPTelefon.Width + MarkSizeB
        Lab_Privat.Height = ComboPTelefon.Height + MarkSizeB
        Lab_Privat.Visible = True

        But_PTelefon.Visible = True
        MarkContextC = 20
        Menu_Combo(ComboPTelefon, False)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("pTelefon")

    End Sub


    ''' <summary>
    ''' Passes True to Menu_Combo only when the left button was released. A right-button release
    ''' therefore refreshes the menu with False, the same as the focus path.
    ''' </summary>
    Private Sub ComboPTelefon_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboPTelefon.MouseUp

        MarkContextC = 20
        Menu_Combo(ComboPTelefon, e.Button = MouseButtons.Left)

    End Sub


    ''' <summary>
    ''' MerkListIndex acts as a two-click toggle. Trace: focus sets it to False, the first Click
    ''' sets it to True, and the second Click clears it and calls But_PTelefon_Click with the button
    ''' as sender; a third click arms it again. Clearing it both before and after the call leaves it
    ''' False afterwards, even if the button handler changes it.
    ''' </summary>
    Private Sub ComboPTelefon_Click(sender As Object, e As EventArgs) Handles ComboPTelefon.Click

        If MerkListIndex Then
            MerkListIndex = False
            But_PTelefon_Click(But_PTelefon, e)
            MerkListIndex = False
        Else
            MerkListIndex = True
        End If

    End Sub


    ''' <summary>
    ''' A right click focuses the combo only when CanFocus is True, so a combo that is disabled or
    ''' not visible is never asked to take focus. The caret is not saved and restored here, unlike
    ''' in ComboBox1.
    ''' </summary>
    Private Sub ComboPTelefon_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboPTelefon.MouseDown
        If e.Button = MouseButtons.Right AndAlso ComboPTelefon.CanFocus Then
            ComboPTelefon.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Opening the dropdown clears the flag, so the next Click starts a new two-click cycle instead
    ''' of invoking the button.
    ''' </summary>
    Private Sub ComboPTelefon_DropDown(sender As Object, e As EventArgs) Handles ComboPTelefon.DropDown
        MerkListIndex = False
    End Sub


    '###########################################################################################################################################################################################################################

    Private Sub ComboPMobil_LostFocus(sender As Object, e As EventArgs) Handles ComboPMobil.LostFocus
        Lab_Privat.Visible = False
    End Sub

    ''' <summary>
    ''' Same pattern as ComboPTelefon with context 21, But_PMobil and key "pMobil". All these combos
    ''' share one MerkListIndex, and GotFocus resets it, so a flag armed on one combo cannot fire
    ''' another combo's button.
    ''' </summary>
    Private Sub ComboPMobil_GotFocus(sender As Object, e As EventArgs) Handles ComboPMobil.GotFocus

        MerkListIndex = False

        Lab_Privat.Left = ComboPMobil.Left - MarkSizeA
        Lab_Privat.Top = ComboPMobil.Top - MarkSizeA
        Lab_Privat.Width = ComboPMobil.Width + MarkSizeB
        Lab_Privat.Height = ComboPMobil.Height + MarkSizeB
        Lab_Privat.Visible = True

        But_PMobil.Visible = True
        MarkContextC = 21
        Menu_Combo(ComboPMobil, False)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("pMobil")

    End Sub


    Private Sub ComboPMobil_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboPMobil.MouseUp

        MarkContextC = 21
        ' Passes True only for a left-button release, as the other phone, mail and web combos do.
        Menu_Combo(ComboPMobil, e.Button = MouseButtons.Left)

    End Sub


    ''' <summary>
    ''' Second click in a row invokes But_PMobil_Click; the flag is False both before and after the
    ''' call.
    ''' </summary>
    Private Sub ComboPMobil_Click(sender As Object, e As EventArgs) Handles ComboPMobil.Click

        If MerkListIndex Then
            MerkListIndex = False
            But_PMobil_Click(But_PMobil, e)
            MerkListIndex = False
        Else
            MerkListIndex = True
        End If

    End Sub


    Private Sub ComboPMobil_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboPMobil.MouseDown
        If e.Button = MouseButtons.Right AndAlso ComboPMobil.CanFocus Then
            ComboPMobil.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Opening the list starts a new two-click cycle.
    ''' </summary>
    Private Sub ComboPMobil_DropDown(sender As Object, e As EventArgs) Handles ComboPMobil.DropDown
        MerkListIndex = False
    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text21_LostFocus(sender As Object, e As EventArgs) Handles Text21.LostFocus
        Lab_Privat.Visible = False
    End Sub


    ''' <summary>
    ''' Plain text box in the private group: it uses Lab_Privat and context 24 but has no companion
    ''' button and no MerkListIndex handling. The "= True" comparisons behave like the bare flag
    ''' tests used elsewhere.
    ''' </summary>
    Private Sub Text21_GotFocus(sender As Object, e As EventArgs) Handles Text21.GotFocus

        Lab_Privat.Left = Text21.Left - MarkSizeA
        Lab_Privat.Top = Text21.Top - MarkSizeA
        Lab_Privat.Width = Text21.Width + MarkSizeB
        Lab_Privat.Height = Text21.Height + MarkSizeB
        Lab_Privat.Visible = True

        MarkContextC = 24
        Menu_Set(Text21.SelectedText)

        If isStartFull = True Then TabRegIcon_ColorNoImage()
        If isStart = True Then ListFeld_Item("pFax")

    End Sub


    ''' <summary>
    ''' Focus on mouse down so the Lab_Privat frame and context 24 exist before MouseUp.
    ''' </summary>
    Private Sub Text21_MouseDown(sender As Object, e As MouseEventArgs) Handles Text21.MouseDown
        Text21.Focus()
    End Sub


    Private Sub Text21_MouseUp(sender As Object, e As MouseEventArgs) Handles Text21.MouseUp

        MarkContextC = 24
        Menu_Set(Text21.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub ComboPMail_LostFocus(sender As Object, e As EventArgs) Handles ComboPMail.LostFocus
        Lab_Privat.Visible = False
    End Sub


    ''' <summary>
    ''' Same pattern as ComboPTelefon with context 22, But_PMail and key "pEmail".
    ''' </summary>
    Private Sub ComboPMail_GotFocus(sender As Object, e As EventArgs) Handles ComboPMail.GotFocus

        MerkListIndex = False

        Lab_Privat.Left = ComboPMail.Left - MarkSizeA
        Lab_Privat.Top = ComboPMail.Top - MarkSizeA
        Lab_Privat.Width = ComboPMail.Width + MarkSizeB
        Lab_Privat.Height = ComboPMail.Height + MarkSizeB
        Lab_Privat.Visible = True

        But_PMail.Visible = True
        MarkContextC = 22
        Menu_Combo(ComboPMail, False)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("pEmail")

    End Sub


    Private Sub ComboPMail_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboPMail.MouseUp

        MarkContextC = 22
        Menu_Combo(ComboPMail, e.Button = MouseButtons.Left)

    End Sub


    ''' <summary>
    ''' Two-click toggle that invokes But_PMail_Click on the second click in a row.
    ''' </summary>
    Private Sub ComboPMail_Click(sender As Object, e As EventArgs) Handles ComboPMail.Click

        If MerkListIndex Then
            MerkListIndex = False
            But_PMail_Click(But_PMail, e)
            MerkListIndex = False
        Else
            MerkListIndex = True
        End If

    End Sub


    ''' <summary>
    ''' Right click focuses the combo only when it can take focus.
    ''' </summary>
    Private Sub ComboPMail_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboPMail.MouseDown
        If e.Button = MouseButtons.Right AndAlso ComboPMail.CanFocus Then
            ComboPMail.Focus()
        End If
    End Sub


    Private Sub ComboPMail_DropDown(sender As Object, e As EventArgs) Handles ComboPMail.DropDown
        MerkListIndex = False
    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub ComboPWeb_LostFocus(sender As Object, e As EventArgs) Handles ComboPWeb.LostFocus
        Lab_Privat.Visible = False
    End Sub


    ''' <summary>
    ''' Same pattern as ComboPTelefon with context 23, But_PWeb and key "pWebsite".
    ''' </summary>
    Private Sub ComboPWeb_GotFocus(sender As Object, e As EventArgs) Handles ComboPWeb.GotFocus

        MerkListIndex = False

        Lab_Privat.Left = ComboPWeb.Left - MarkSizeA
        Lab_Privat.Top = ComboPWeb.Top - MarkSizeA
        Lab_Privat.Width = ComboPWeb.Width + MarkSizeB
        Lab_Privat.Height = ComboPWeb.Height + MarkSizeB
        Lab_Privat.Visible = True

        But_PWeb.Visible = True
        MarkContextC = 23
        Menu_Combo(ComboPWeb, False)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("pWebsite")

    End Sub


    Private Sub ComboPWeb_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboPWeb.MouseUp

        MarkContextC = 23
        Menu_Combo(ComboPWeb, e.Button = MouseButtons.Left)

    End Sub


    ''' <summary>
    ''' Two-click toggle that invokes But_PWeb_Click on the second click in a row.
    ''' </summary>
    Private Sub ComboPWeb_Click(sender As Object, e As EventArgs) Handles ComboPWeb.Click

        If MerkListIndex Then
            MerkListIndex = False
            But_PWeb_Click(But_PWeb, e)
            MerkListIndex = False
        Else
            MerkListIndex = True
        End If

    End Sub


    Private Sub ComboPWeb_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboPWeb.MouseDown
        If e.Button = MouseButtons.Right AndAlso ComboPWeb.CanFocus Then
            ComboPWeb.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Opening the list resets the toggle for ComboPWeb.
    ''' </summary>
    Private Sub ComboPWeb_DropDown(sender As Object, e As EventArgs) Handles ComboPWeb.DropDown
        MerkListIndex = False
    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text40_LostFocus(sender As Object, e As EventArgs) Handles Text40.LostFocus
        ' Lab_Office is the frame shared by the business fields and the business phone and mobile
        ' combos.
        Lab_Office.Visible = False
    End Sub


    ''' <summary>
    ''' Business-field pattern with the Lab_Office frame, context 40 and key "gFirma".
    ''' </summary>
    Private Sub Text40_GotFocus(sender As Object, e As EventArgs) Handles Text40.GotFocus

        Lab_Office.Left = Text40.Left - MarkSizeA
        Lab_Office.Top = Text40.Top - MarkSizeA
        Lab_Office.Width = Text40.Width + MarkSizeB
        Lab_Office.Height = Text40.Height + MarkSizeB
        Lab_Office.Visible = True

        MarkContextC = 40
        Menu_Set(Text40.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("gFirma")

    End Sub


    Private Sub Text40_MouseDown(sender As Object, e As MouseEventArgs) Handles Text40.MouseDown
        Text40.Focus()
    End Sub


    Private Sub Text40_MouseUp(sender As Object, e As MouseEventArgs) Handles Text40.MouseUp

        MarkContextC = 40
        Menu_Set(Text40.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text41_LostFocus(sender As Object, e As EventArgs) Handles Text41.LostFocus
        Lab_Office.Visible = False
    End Sub


    ''' <summary>
    ''' Business-field pattern with context 41 and key "gAbteilung".
    ''' </summary>
    Private Sub Text41_GotFocus(sender As Object, e As EventArgs) Handles Text41.GotFocus

        Lab_Office.Left = Text41.Left - MarkSizeA
        Lab_Office.Top = Text41.Top - MarkSizeA
        Lab_Office.Width = Text41.Width + MarkSizeB
        Lab_Office.Height = Text41.Height + MarkSizeB
        Lab_Office.Visible = True

        MarkContextC = 41
        Menu_Set(Text41.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("gAbteilung")

    End Sub


    Private Sub Text41_MouseDown(sender As Object, e As MouseEventArgs) Handles Text41.MouseDown
        Text41.Focus()
    End Sub


    Private Sub Text41_MouseUp(sender As Object, e As MouseEventArgs) Handles Text41.MouseUp
        MarkContextC = 41
        Menu_Set(Text41.SelectedText)
    End Sub


    '###########################################################################################################################################################################################################################

    Private Sub Text45_LostFocus(sender As Object, e As EventArgs) Handles Text45.LostFocus
        Lab_Office.Visible = False
    End Sub


    ''' <summary>
    ''' Context 49, not 45: the MarkContextC value does not follow the control name, and
    ''' Text45_MouseUp repeats 49 to match.
    ''' </summary>
    Private Sub Text45_GotFocus(sender As Object, e As EventArgs) Handles Text45.GotFocus

        Lab_Office.Left = Text45.Left - MarkSizeA
        Lab_Office.Top = Text45.Top - MarkSizeA
        Lab_Office.Width = Text45.Width + MarkSizeB
        Lab_Office.Height = Text45.Height + MarkSizeB
        Lab_Office.Visible = True

        MarkContextC = 49
        Menu_Set(Text45.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("gStrasseNr")

    End Sub


    Private Sub Text45_MouseDown(sender As Object, e As MouseEventArgs) Handles Text45.MouseDown
        Text45.Focus()
    End Sub


    Private Sub Text45_MouseUp(sender As Object, e As MouseEventArgs) Handles Text45.MouseUp
        MarkContextC = 49
        Menu_Set(Text45.SelectedText)
    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub Text46_LostFocus(sender As Object, e As EventArgs) Handles Text46.LostFocus
        Lab_Office.Visible = False
    End Sub


    ''' <summary>
    ''' Business-field pattern with context 50 and key "Postfach".
    ''' </summary>
    Private Sub Text46_GotFocus(sender As Object, e As EventArgs) Handles Text46.GotFocus

        Lab_Office.Left = Text46.Left - MarkSizeA
        Lab_Office.Top = Text46.Top - MarkSizeA
        Lab_Office.Width = Text46.Width + MarkSizeB
        Lab_Office.Height = Text46.Height + MarkSizeB
        Lab_Office.Visible = True

        MarkContextC = 50
        Menu_Set(Text46.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Postfach")

    End Sub


    Private Sub Text46_MouseDown(sender As Object, e As MouseEventArgs) Handles Text46.MouseDown
        Text46.Focus()
    End Sub


    Private Sub Text46_MouseUp(sender As Object, e As MouseEventArgs) Handles Text46.MouseUp

        MarkContextC = 50
        Menu_Set(Text46.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################

    Private Sub Text47_LostFocus(sender As Object, e As EventArgs) Handles Text47.LostFocus
        Lab_Office.Visible = False
    End Sub


    ''' <summary>
    ''' Business-field pattern with context 51 and key "Postfach_PLZ".
    ''' </summary>
    Private Sub Text47_GotFocus(sender As Object, e As EventArgs) Handles Text47.GotFocus

        Lab_Office.Left = Text47.Left - MarkSizeA
        Lab_Office.Top = Text47.Top - MarkSizeA
        Lab_Office.Width = Text47.Width + MarkSizeB
        Lab_Office.Height = Text47.Height + MarkSizeB
        Lab_Office.Visible = True

        MarkContextC = 51
        Menu_Set(Text47.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Postfach_PLZ")

    End Sub


    Private Sub Text47_MouseDown(sender As Object, e As MouseEventArgs) Handles Text47.MouseDown
        Text47.Focus()
    End Sub


    Private Sub Text47_MouseUp(sender As Object, e As MouseEventArgs) Handles Text47.MouseUp

        MarkContextC = 51
        Menu_Set(Text47.SelectedText)

    End Sub

    '###########################################################################################################################################################################################################################

    Private Sub Text48_LostFocus(sender As Object, e As EventArgs) Handles Text48.LostFocus
        Lab_Office.Visible = False
    End Sub


    ''' <summary>
    ''' Business-field pattern with context 52 and key "Postfach_ORT".
    ''' </summary>
    Private Sub Text48_GotFocus(sender As Object, e As EventArgs) Handles Text48.GotFocus

        Lab_Office.Left = Text48.Left - MarkSizeA
        Lab_Office.Top = Text48.Top - MarkSizeA
        Lab_Office.Width = Text48.Width + MarkSizeB
        Lab_Office.Height = Text48.Height + MarkSizeB
        Lab_Office.Visible = True

        MarkContextC = 52
        Menu_Set(Text48.SelectedText)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("Postfach_ORT")

    End Sub


    Private Sub Text48_MouseDown(sender As Object, e As MouseEventArgs) Handles Text48.MouseDown
        Text48.Focus()
    End Sub


    Private Sub Text48_MouseUp(sender As Object, e As MouseEventArgs) Handles Text48.MouseUp

        MarkContextC = 52
        Menu_Set(Text48.SelectedText)

    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub ComboGTelefon_LostFocus(sender As Object, e As EventArgs) Handles ComboGTelefon.LostFocus
        Lab_Office.Visible = False
    End Sub


    ''' <summary>
    ''' Business phone combo that mirrors ComboPTelefon but frames with Lab_Office and uses context
    ''' 42, But_GTelefon and key "gTelefon". It shares MerkListIndex with the private combos.
    ''' </summary>
    Private Sub ComboGTelefon_GotFocus(sender As Object, e As EventArgs) Handles ComboGTelefon.GotFocus

        MerkListIndex = False

        Lab_Office.Left = ComboGTelefon.Left - MarkSizeA
        Lab_Office.Top = ComboGTelefon.Top - MarkSizeA
        Lab_Office.Width = ComboGTelefon.Width + MarkSizeB
        Lab_Office.Height = ComboGTelefon.Height + MarkSizeB
        Lab_Office.Visible = True

        But_GTelefon.Visible = True
        MarkContextC = 42
        Menu_Combo(ComboGTelefon, False)
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then ListFeld_Item("gTelefon")

    End Sub


    Private Sub ComboGTelefon_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboGTelefon.MouseUp

        MarkContextC = 42
        ' Passes True only when the left button was released.
        Menu_Combo(ComboGTelefon, e.Button = MouseButtons.Left)

    End Sub


    ''' <summary>
    ''' Second click in a row invokes But_GTelefon_Click; the first click after focus or after
    ''' opening the list only arms the flag.
    ''' </summary>
    Private Sub ComboGTelefon_Click(sender As Object, e As EventArgs) Handles ComboGTelefon.Click

        If MerkListIndex Then
            MerkListIndex = False
            But_GTelefon_Click(But_GTelefon, e)
            MerkListIndex = False
        Else
            MerkListIndex = True
        End If

    End Sub


    ''' <summary>
    ''' Right click focuses the combo only when CanFocus is True.
    ''' </summary>
    Private Sub ComboGTelefon_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboGTelefon.MouseDown
        If e.Button = MouseButtons.Right AndAlso ComboGTelefon.CanFocus Then
            ComboGTelefon.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Opening the dropdown restarts the two-click cycle for ComboGTelefon.
    ''' </summary>
    Private Sub ComboGTelefon_DropDown(sender As Object, e As EventArgs) Handles ComboGTelefon.DropDown
        MerkListIndex = False
    End Sub


    '###########################################################################################################################################################################################################################


    Private Sub ComboGMobil_LostFocus(sender As Object, e As EventArgs) Handles ComboGMobil.LostFocus
        ' Hides the shared business frame when ComboGMobil loses focus, as the other Lab_Office
        ' fields do.
        Lab_Office.Visible = False
    End Sub

End Class
