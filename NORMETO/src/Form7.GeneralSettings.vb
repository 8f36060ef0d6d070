' Drives a settings dialog: ten menu labels (Mad1 to Mad10) each open their own tab page through
' MenuSetTop, and matching function-key menu items and LabF labels send their clicks to the same
' handlers. Hover colouring runs through MenuSet_MouseEnter and MenuSet_MouseLeave, and the entry
' whose text equals LabXStr is treated as the current one. Read_Default and Read_View copy stored
' values from Grund.ASet into the controls, and Save_Default writes the general options back. The
' CheckedChanged handlers keep several pairs of options mutually exclusive, using the shared guard
' flags NoStartCheck, CHK_TrashItem, NoCheckbox and NoSelectItem to stop handlers from firing each
' other in a loop, and most of them end by calling But_OK_Enabled.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the normal back colour and royal-blue text when the pointer leaves an entry, but
    ''' skips the entry whose text matches LabXStr, so the current page's entry keeps whatever
    ''' colours it was given.
    ''' </summary>
    Private Sub MenuSet_MouseLeave(ByVal EnterIDLab As Label) 'MENU SETZEN LEAVE
        If LabXStr <> EnterIDLab.Text Then
            EnterIDLab.BackColor = Me.BackColor
            EnterIDLab.ForeColor = Color.RoyalBlue
        End If
    End Sub
    Private Sub Mad1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad1.Click
        ' The wait cursor is set before the guard test and reset after it, so it also flashes
        ' briefly when the click is ignored.
        Me.Cursor = Cursors.WaitCursor
        ' A click does nothing while another switch is running (noClick True) or when this label's
        ' text already equals LabXStr. Both operands of And are evaluated, but both are plain
        ' comparisons.
        If noClick = False And LabXStr <> Mad1.Text Then
            ' noClick stays True for the whole MenuSetTop call, so the function-key handlers below
            ' and any nested click are ignored until the switch finishes.
            noClick = True
            ' Hands MenuSetTop the label together with the tab page it stands for. Here Mad1 is
            ' paired with TabDefault.
            MenuSetTop(Mad1, TabDefault)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Mad2 to Mad10 repeat the Mad1_Click pattern, each pairing its label with a different tab
    ''' page. A new page needs the same set of handlers: click, mouse enter, mouse leave, a
    ''' function-key item and a LabF label.
    ''' </summary>
    Private Sub Mad2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad2.Click
        Me.Cursor = Cursors.WaitCursor
        If noClick = False And LabXStr <> Mad2.Text Then
            noClick = True
            MenuSetTop(Mad2, TabView)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Mad3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad3.Click
        Me.Cursor = Cursors.WaitCursor
        If noClick = False And LabXStr <> Mad3.Text Then
            noClick = True
            MenuSetTop(Mad3, TabGrpI)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Mad4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad4.Click
        Me.Cursor = Cursors.WaitCursor
        If noClick = False And LabXStr <> Mad4.Text Then
            noClick = True
            MenuSetTop(Mad4, TabReg)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Mad5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad5.Click
        Me.Cursor = Cursors.WaitCursor
        If noClick = False And LabXStr <> Mad5.Text Then
            noClick = True
            MenuSetTop(Mad5, TabZA)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Mad6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad6.Click
        Me.Cursor = Cursors.WaitCursor
        If noClick = False And LabXStr <> Mad6.Text Then
            noClick = True
            MenuSetTop(Mad6, TabPass)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Mad7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad7.Click
        Me.Cursor = Cursors.WaitCursor
        If noClick = False And LabXStr <> Mad7.Text Then
            noClick = True
            MenuSetTop(Mad7, TabBkp)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Mad8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad8.Click
        Me.Cursor = Cursors.WaitCursor
        If noClick = False And LabXStr <> Mad8.Text Then
            noClick = True
            MenuSetTop(Mad8, TabList)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Mad9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad9.Click
        Me.Cursor = Cursors.WaitCursor
        If noClick = False And LabXStr <> Mad9.Text Then
            noClick = True
            MenuSetTop(Mad9, TabExt)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Mad10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad10.Click
        Me.Cursor = Cursors.WaitCursor
        If noClick = False And LabXStr <> Mad10.Text Then
            noClick = True
            MenuSetTop(Mad10, TabCal)
            noClick = False
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each mouse-enter handler passes its own label, not the sender, to MenuSet_MouseEnter.
    ''' </summary>
    Private Sub Mad1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad1.MouseEnter
        MenuSet_MouseEnter(Mad1)
    End Sub
    Private Sub Mad2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad2.MouseEnter
        MenuSet_MouseEnter(Mad2)
    End Sub
    Private Sub Mad3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad3.MouseEnter
        MenuSet_MouseEnter(Mad3)
    End Sub
    Private Sub Mad4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad4.MouseEnter
        MenuSet_MouseEnter(Mad4)
    End Sub
    Private Sub Mad5_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad5.MouseEnter
        MenuSet_MouseEnter(Mad5)
    End Sub
    Private Sub Mad6_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad6.MouseEnter
        MenuSet_MouseEnter(Mad6)
    End Sub
    Private Sub Mad7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad7.MouseEnter
        MenuSet_MouseEnter(Mad7)
    End Sub
    Private Sub Mad8_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad8.MouseEnter
        MenuSet_MouseEnter(Mad8)
    End Sub
    Private Sub Mad9_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad9.MouseEnter
        MenuSet_MouseEnter(Mad9)
    End Sub
    Private Sub Mad10_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad10.MouseEnter
        MenuSet_MouseEnter(Mad10)
    End Sub

    ''' <summary>
    ''' Each mouse-leave handler passes its own label to MenuSet_MouseLeave above, which leaves the
    ''' current entry's colours alone.
    ''' </summary>
    Private Sub Mad1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad1.MouseLeave
        MenuSet_MouseLeave(Mad1)
    End Sub
    Private Sub Mad2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad2.MouseLeave
        MenuSet_MouseLeave(Mad2)
    End Sub
    Private Sub Mad3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad3.MouseLeave
        MenuSet_MouseLeave(Mad3)
    End Sub
    Private Sub Mad4_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad4.MouseLeave
        MenuSet_MouseLeave(Mad4)
    End Sub
    Private Sub Mad5_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad5.MouseLeave
        MenuSet_MouseLeave(Mad5)
    End Sub
    Private Sub Mad6_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad6.MouseLeave
        MenuSet_MouseLeave(Mad6)
    End Sub
    Private Sub Mad7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad7.MouseLeave
        MenuSet_MouseLeave(Mad7)
    End Sub
    Private Sub Mad8_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad8.MouseLeave
        MenuSet_MouseLeave(Mad8)
    End Sub
    Private Sub Mad9_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad9.MouseLeave
        MenuSet_MouseLeave(Mad9)
    End Sub
    Private Sub Mad10_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mad10.MouseLeave
        MenuSet_MouseLeave(Mad10)
    End Sub

    ''' <summary>
    ''' Function-key menu items check noClick before forwarding, and the Mad handler checks it
    ''' again. The sender passed on is the menu item, which the Mad handlers do not use.
    ''' </summary>
    Private Sub MenuF_F1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F1.Click
        If noClick = False Then Mad1_Click(sender, e)
    End Sub
    Private Sub MenuF_F2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F2.Click
        If noClick = False Then Mad2_Click(sender, e)
    End Sub
    Private Sub MenuF_F3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F3.Click
        If noClick = False Then Mad3_Click(sender, e)
    End Sub
    Private Sub MenuF_F4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F4.Click
        If noClick = False Then Mad4_Click(sender, e)
    End Sub
    Private Sub MenuF_F5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F5.Click
        If noClick = False Then Mad5_Click(sender, e)
    End Sub
    Private Sub MenuF_F6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F6.Click
        If noClick = False Then Mad6_Click(sender, e)
    End Sub
    Private Sub MenuF_F7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F7.Click
        If noClick = False Then Mad7_Click(sender, e)
    End Sub
    Private Sub MenuF_F8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F8.Click
        If noClick = False Then Mad8_Click(sender, e)
    End Sub
    Private Sub MenuF_F9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F9.Click
        If noClick = False Then Mad9_Click(sender, e)
    End Sub
    Private Sub MenuF_F10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuF_F10.Click
        If noClick = False Then Mad10_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The LabF labels forward without their own noClick test and rely on the guard inside the Mad
    ''' handlers.
    ''' </summary>
    Private Sub LabF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF1.Click
        Mad1_Click(sender, e)
    End Sub
    Private Sub LabF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF2.Click
        Mad2_Click(sender, e)
    End Sub
    Private Sub LabF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF3.Click
        Mad3_Click(sender, e)
    End Sub
    Private Sub LabF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF4.Click
        Mad4_Click(sender, e)
    End Sub
    Private Sub LabF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF5.Click
        Mad5_Click(sender, e)
    End Sub
    Private Sub LabF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF6.Click
        Mad6_Click(sender, e)
    End Sub
    Private Sub LabF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF7.Click
        Mad7_Click(sender, e)
    End Sub
    Private Sub LabF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF8.Click
        Mad8_Click(sender, e)
    End Sub
    Private Sub LabF9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF9.Click
        Mad9_Click(sender, e)
    End Sub
    Private Sub LabF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabF10.Click
        Mad10_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Fills the general-options page from Grund.ASet. Each assignment to Checked raises that box's
    ''' CheckedChanged handler when the value actually changes, so the order of these lines affects
    ''' which linked boxes end up checked.
    ''' </summary>
    Private Sub Read_Default()
        ' Applies the rule that a seven-day start implies calendar view to the stored settings
        ' before any control is filled. Save_Default and Check7DayStart_CheckedChanged enforce the
        ' same rule.
        If Grund.ASet.f7_Cal7DaysStart = True Then Grund.ASet.f7_CalView = True
        ' Loading CheckGeburt raises CheckGeburt_CheckedChanged, which clears Check7DayStart when
        ' NoStartCheck is False. Check7DayStart is loaded further down, so its stored value is
        ' applied after this.
        CheckGeburt.Checked = Grund.ASet.f7_chkGeburt
        CheckTrash.Checked = Grund.ASet.f7_chkTrash
        CheckTrashNO.Checked = Grund.ASet.f7_chkTrashNO
        CheckTask.Checked = Grund.ASet.f7_chkTask
        CheckNoInfo.Checked = Grund.ASet.f7_chkNoInfo
        CheckPaste.Checked = Grund.ASet.f7_chkPaste

        CheckInfo.Checked = Grund.ASet.f7_chkQuickInfo
        CheckMini.Checked = Grund.ASet.f7_chkMini
        CheckNetInfo.Checked = Grund.ASet.f7_chkNetInfo
        CheckLastFile.Checked = Grund.ASet.f7_chkLastFile
        CheckGebOut.Checked = Grund.ASet.f7_chkGebOut
        CheckZufall.Checked = Grund.ASet.f7_chkZufall
        CheckUpper.Checked = Grund.ASet.f7_chkUpper
        ' When NoStartCheck is False and this sets the box to True, Check7DayStart_CheckedChanged
        ' clears CheckGeburt and checks CheckCalView. The two stored options therefore never both
        ' show as checked.
        Check7DayStart.Checked = Grund.ASet.f7_Cal7DaysStart
        CheckSuspend.Checked = Grund.ASet.f7_chkSuspend

        CheckStartAni.Checked = Grund.ASet.f7_StartAni
        CheckSuperStart.Checked = Grund.ASet.f7_SuperStart
        CheckFotoAni.Checked = Grund.ASet.f7_ChkFotoAni
        ' When Grund.Spender is False, both start-animation boxes are hidden, CheckSuperStart is
        ' forced off and CheckFotoAni is forced on. Save_Default compares against the controls, so
        ' these forced values are what get written back.
        If Grund.Spender = False Then
            CheckStartAni.Visible = False
            CheckSuperStart.Visible = False
            ' Unchecking raises CheckSuperStart_CheckedChanged, but that handler only clears
            ' CheckStartAni when the new value is True, so nothing else changes here.
            CheckSuperStart.Checked = False
            CheckFotoAni.Checked = True
        Else
            CheckStartAni.Visible = True
            CheckSuperStart.Visible = True
        End If
        CheckOffline.Checked = Grund.ASet.f7_OFFLINE

        ' Every item uses the form "<days> Tage ermitteln". Save_Default and the tooltip text
        ' recover the number by removing that suffix, so any new entry must keep the exact same
        ' wording.
        ComboGeb.Items.Add("3 Tage ermitteln")
        ComboGeb.Items.Add("7 Tage ermitteln")
        ComboGeb.Items.Add("14 Tage ermitteln")
        ComboGeb.Items.Add("21 Tage ermitteln")
        ComboGeb.Items.Add("28 Tage ermitteln")
        ComboGeb.Items.Add("35 Tage ermitteln")
        ComboGeb.Items.Add("70 Tage ermitteln")
        ' Builds the display text from the stored day count. For example, f7_GebTage = 14 gives
        ' "14 Tage ermitteln". A value that is not one of the items still appears as text.
        ComboGeb.Text = Grund.ASet.f7_GebTage & " Tage ermitteln"
    End Sub
    ''' <summary>
    ''' Copies the general-options controls back into Grund.ASet. Some lines compare before
    ''' assigning and others assign directly. The stored result is the same either way.
    ''' </summary>
    Private Sub Save_Default()
        Grund.ASet.f7_chkMini = CheckMini.Checked
        Grund.ASet.f7_chkGebOut = CheckGebOut.Checked
        If Grund.ASet.f7_chkGeburt <> CheckGeburt.Checked Then Grund.ASet.f7_chkGeburt = CheckGeburt.Checked
        ' Strips the suffix and converts what is left. For example, "21 Tage ermitteln" becomes
        ' "21", which becomes 21. Because ComboGeb_KeyPress blocks typing, the text can only come
        ' from the item list or from Read_Default, so it strips to a number.
        If Grund.ASet.f7_GebTage <> CInt(ComboGeb.Text.Replace(" Tage ermitteln", "")) Then Grund.ASet.f7_GebTage = CInt(ComboGeb.Text.Replace(" Tage ermitteln", ""))
        Grund.ASet.f7_chkTrash = CheckTrash.Checked
        If Grund.ASet.f7_chkTrashNO <> CheckTrashNO.Checked Then Grund.ASet.f7_chkTrashNO = CheckTrashNO.Checked
        Grund.ASet.f7_chkTask = CheckTask.Checked
        Grund.ASet.f7_chkNoInfo = CheckNoInfo.Checked
        Grund.ASet.f7_chkPaste = CheckPaste.Checked
        If Grund.ASet.f7_chkUpper <> CheckUpper.Checked Then Grund.ASet.f7_chkUpper = CheckUpper.Checked

        If Grund.ASet.f7_chkQuickInfo <> CheckInfo.Checked Then Grund.ASet.f7_chkQuickInfo = CheckInfo.Checked
        If Grund.ASet.f7_chkZufall <> CheckZufall.Checked Then Grund.ASet.f7_chkZufall = CheckZufall.Checked
        If Grund.ASet.f7_chkLastFile <> CheckLastFile.Checked Then Grund.ASet.f7_chkLastFile = CheckLastFile.Checked
        If Grund.ASet.f7_chkNetInfo <> CheckNetInfo.Checked Then Grund.ASet.f7_chkNetInfo = CheckNetInfo.Checked
        ' The tree caption is the only setting here that also sets Grund.DataSave, and it does so
        ' only when the text actually differs from the stored value.
        If Grund.ASet.f1_NameBezDB <> TreeText.Text Then
            Grund.ASet.f1_NameBezDB = TreeText.Text
            Grund.DataSave = True
        End If

        ' Acts only when the seven-day option changed. Turning it on also sets f7_CalView,
        ' matching the rule applied in Read_Default. Turning it off leaves f7_CalView unchanged.
        If Grund.ASet.f7_Cal7DaysStart <> Check7DayStart.Checked Then
            Grund.ASet.f7_Cal7DaysStart = Check7DayStart.Checked
            If Grund.ASet.f7_Cal7DaysStart = True Then Grund.ASet.f7_CalView = True
        End If
        If Grund.ASet.f7_chkSuspend <> CheckSuspend.Checked Then Grund.ASet.f7_chkSuspend = CheckSuspend.Checked

        If Grund.ASet.f7_StartAni <> CheckStartAni.Checked Then Grund.ASet.f7_StartAni = CheckStartAni.Checked
        If Grund.ASet.f7_SuperStart <> CheckSuperStart.Checked Then Grund.ASet.f7_SuperStart = CheckSuperStart.Checked
        If Grund.ASet.f7_ChkFotoAni <> CheckFotoAni.Checked Then Grund.ASet.f7_ChkFotoAni = CheckFotoAni.Checked
        If Grund.ASet.f7_OFFLINE <> CheckOffline.Checked Then Grund.ASet.f7_OFFLINE = CheckOffline.Checked
    End Sub
    ''' <summary>
    ''' When quick info is on, rewrites the tooltips on both the combo box and CheckGeburt with the
    ''' chosen day count. For example, "7 Tage ermitteln" produces "...in den nächsten 7 Tagen
    ''' anstehen."
    ''' </summary>
    Private Sub ComboGeb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboGeb.SelectedIndexChanged
        If Grund.ASet.f7_chkQuickInfo = True Then
            ToolTippN.SetToolTip(ComboGeb, "Adress Little informiert Sie beim Start über Geburtstage," + vbCrLf +
                                 "die in den nächsten " & ComboGeb.Text.Replace(" Tage ermitteln", "") + " Tagen anstehen.")
            ToolTippN.SetToolTip(CheckGeburt, "Adress Little informiert Sie beim Start über Geburtstage," + vbCrLf +
                                 "die in den nächsten " & ComboGeb.Text.Replace(" Tage ermitteln", "") + " Tagen anstehen.")
        End If
        But_OK_Enabled()
    End Sub
    Private Sub ComboGeb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboGeb.KeyPress
        ' Discards every typed character, so the combo text can only change by picking an item.
        ' This keeps the parse in Save_Default working.
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Any change to CheckGeburt, even unchecking it, clears Check7DayStart. NoStartCheck stops
    ''' Check7DayStart_CheckedChanged from then clearing CheckGeburt or touching CheckCalView.
    ''' </summary>
    Private Sub CheckGeburt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckGeburt.CheckedChanged
        If NoStartCheck = False Then
            NoStartCheck = True
            Check7DayStart.Checked = False
            NoStartCheck = False
        End If
        But_OK_Enabled()
    End Sub
    Private Sub CheckMini_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMini.CheckedChanged
        But_OK_Enabled()
    End Sub
    Private Sub CheckGebOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckGebOut.CheckedChanged
        But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' Any change here clears CheckGeburt, and checking the box also checks CheckCalView. Trace:
    ''' the user checks it, CheckGeburt becomes False and CheckCalView becomes True, and both of
    ''' their handlers skip their work because NoStartCheck is set, so Check7DayStart stays checked.
    ''' </summary>
    Private Sub Check7DayStart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check7DayStart.CheckedChanged
        If NoStartCheck = False Then
            NoStartCheck = True
            CheckGeburt.Checked = False
            If Check7DayStart.Checked = True Then CheckCalView.Checked = True
            NoStartCheck = False
        End If
        But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' But_OK_Enabled runs only when NoSelectItem is False. While some other code holds that flag,
    ''' changes to this box do not trigger the OK check.
    ''' </summary>
    Private Sub CheckSuspend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSuspend.CheckedChanged
        If NoSelectItem = False Then
            NoSelectItem = True
            But_OK_Enabled()
            NoSelectItem = False
        End If
    End Sub
    ''' <summary>
    ''' CheckTrashNO and CheckTrash exclude each other. Checking one unchecks the other, while
    ''' unchecking one leaves the other as it is. Because But_OK_Enabled sits inside the
    ''' CHK_TrashItem guard, it runs once per user change rather than once per box.
    ''' </summary>
    Private Sub CheckTrashNO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTrashNO.CheckedChanged
        If CHK_TrashItem = False Then
            CHK_TrashItem = True
            If CheckTrashNO.Checked = True Then CheckTrash.Checked = False
            But_OK_Enabled()
            CHK_TrashItem = False
        End If
    End Sub
    ''' <summary>
    ''' CheckOffline and CheckUpdate exclude each other through NoCheckbox. But_OK_Enabled sits
    ''' outside the guard, so it runs for the nested change as well as for the user's.
    ''' </summary>
    Private Sub CheckOffline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOffline.CheckedChanged
        If NoCheckbox = False Then
            NoCheckbox = True
            If CheckOffline.Checked = True Then CheckUpdate.Checked = False
            NoCheckbox = False
        End If
        But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' Mirror of CheckTrashNO_CheckedChanged: checking this box clears CheckTrashNO, with the same
    ''' single call to But_OK_Enabled.
    ''' </summary>
    Private Sub CheckTrash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTrash.CheckedChanged
        If CHK_TrashItem = False Then
            CHK_TrashItem = True
            If CheckTrash.Checked = True Then CheckTrashNO.Checked = False
            But_OK_Enabled()
            CHK_TrashItem = False
        End If
    End Sub
    Private Sub CheckNoInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNoInfo.CheckedChanged
        But_OK_Enabled()
    End Sub
    Private Sub CheckLastFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLastFile.CheckedChanged
        But_OK_Enabled()
    End Sub
    Private Sub CheckAD3Viewer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        But_OK_Enabled()
    End Sub
    Private Sub CheckAutoPaste_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckPaste.CheckedChanged
        But_OK_Enabled()
    End Sub

    Private Sub CheckUpper_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUpper.CheckedChanged
        But_OK_Enabled()
    End Sub

    Private Sub CheckMarkExplorer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMarkExplorer.CheckedChanged
        But_OK_Enabled()
    End Sub

    Private Sub CheckNetInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNetInfo.CheckedChanged
        But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' Any change clears CheckGeburt, and unchecking also clears Check7DayStart, keeping the rule
    ''' that a seven-day start needs calendar view. Checking it does not set Check7DayStart.
    ''' </summary>
    Private Sub CheckCalView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckCalView.CheckedChanged
        If NoStartCheck = False Then
            NoStartCheck = True
            CheckGeburt.Checked = False
            If CheckCalView.Checked = False Then Check7DayStart.Checked = False
            NoStartCheck = False
        End If
        But_OK_Enabled()
    End Sub

    Private Sub CheckWav_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckWav.CheckedChanged
        But_OK_Enabled()
    End Sub

    Private Sub CheckInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckInfo.CheckedChanged
        But_OK_Enabled()
    End Sub
    Private Sub CheckTask_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckTask.CheckedChanged
        But_OK_Enabled()
    End Sub
    Private Sub CheckZufall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckZufall.CheckedChanged
        But_OK_Enabled()
    End Sub
    Private Sub CheckClip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckClip.CheckedChanged
        But_OK_Enabled()
    End Sub

    Private Sub CheckUrlShort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUrlShort.CheckedChanged
        But_OK_Enabled()
    End Sub

    ''' <summary>
    ''' Checking for updates clears offline mode, mirroring CheckOffline_CheckedChanged with the
    ''' same NoCheckbox guard.
    ''' </summary>
    Private Sub CheckUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUpdate.CheckedChanged
        If NoCheckbox = False Then
            NoCheckbox = True
            If CheckUpdate.Checked = True Then CheckOffline.Checked = False
            NoCheckbox = False
        End If
        But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' CheckStartAni and CheckSuperStart exclude each other. Both handlers share NoStartCheck with
    ''' the birthday and calendar group, so they do nothing at all, not even But_OK_Enabled, while
    ''' that group holds the flag.
    ''' </summary>
    Private Sub CheckStartAni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckStartAni.CheckedChanged
        If NoStartCheck = False Then
            NoStartCheck = True
            If CheckStartAni.Checked = True Then CheckSuperStart.Checked = False
            NoStartCheck = False
            But_OK_Enabled()
        End If
    End Sub
    ''' <summary>
    ''' Mirror of CheckStartAni_CheckedChanged: checking SuperStart clears StartAni, and
    ''' But_OK_Enabled runs only when the guard was free.
    ''' </summary>
    Private Sub CheckSuperStart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSuperStart.CheckedChanged
        If NoStartCheck = False Then
            NoStartCheck = True
            If CheckSuperStart.Checked = True Then CheckStartAni.Checked = False
            NoStartCheck = False
            But_OK_Enabled()
        End If
    End Sub
    Private Sub CheckFotoAni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFotoAni.CheckedChanged
        But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' Fills the view page from Grund.ASet. As in Read_Default, each assignment can raise the
    ''' linked handlers above.
    ''' </summary>
    Private Sub Read_View()
        CheckMenu.Checked = Grund.ASet.f7_chkMenu
        CheckSymbol.Checked = Grund.ASet.f7_chkSymbol
        CheckBlatt.Checked = Grund.ASet.f7_chkBlatt
        CheckSymReg2.Checked = Grund.ASet.f7_chkSymReg2
        CheckClip.Checked = Grund.ASet.f7_chkClip
        CheckBank.Checked = Grund.ASet.f7_chkBank
        CheckBem.Checked = Grund.ASet.f7_chkBem
        CheckClient.Checked = Grund.ASet.f7_chkClient
        CheckDirekt.Checked = Grund.ASet.f7_chkDirekt
        CheckDragDrop.Checked = Grund.ASet.f7_chkDragDrop
        CheckLines.Checked = Grund.ASet.f7_chkLines
        CheckPlusMinus.Checked = Grund.ASet.f7_ChkPlusMinus
        ' Loading CheckUpdate as True clears CheckOffline through CheckUpdate_CheckedChanged. If
        ' both stored flags are True, whichever of the two is loaded later decides which box ends
        ' up checked.
        CheckUpdate.Checked = Grund.ASet.f7_ChkUpdate
        CheckMark.Checked = Grund.ASet.f7_ChkMark
        CheckMarkExplorer.Checked = Grund.ASet.f7_chkMarkExplorer
        CheckAge.Checked = Grund.ASet.f7_chkAge
        CheckStern.Checked = Grund.ASet.f7_chkStern
        CheckRowColor.Checked = Grund.ASet.f7_ChkRowColor

        CheckStatus.Checked = Grund.ASet.f7_chkStatus
        CheckGS.Checked = Grund.ASet.f7_chkGS
        CheckFastMouse.Checked = Grund.ASet.f7_chkFastMouse
        CheckColorReg.Checked = Grund.ASet.f7_chkColorReg
        CheckUrlShort.Checked = Grund.ASet.f7_chkUrlShort
        CheckWav.Checked = Grund.ASet.f7_chkWav
        CoFont.Text = Grund.ASet.f7_chkCoFont
        ' NoStartCheck keeps CheckCalView_CheckedChanged from clearing the stored birthday and
        ' seven-day start boxes while loading.
        NoStartCheck = True : CheckCalView.Checked = Grund.ASet.f7_CalView : NoStartCheck = False
        CheckDeathYear.Checked = Grund.ASet.f7_DeathYear
        CheckRgbBar.Checked = Grund.ASet.f7_RgbBar
        CheckRenameNode.Checked = Grund.ASet.f7_RenameNode
        CheckTextAdapt.Checked = Grund.ASet.f1_TextAdapt
        CheckTitleDB.Checked = Grund.ASet.f1_TitleDB
        CheckTitleBkp.Checked = Grund.ASet.f1_TitleBkp
        CheckTitleExe.Checked = Grund.ASet.f1_TitleExe
        ' f7_Skin must be a valid index into ComboSkin's items. Otherwise setting SelectedIndex
        ' raises an ArgumentOutOfRangeException.
        ComboSkin.SelectedIndex = Grund.ASet.f7_Skin
        ' Called with the stored value directly after the index is set, whatever the combo's own
        ' selection handler does.
        ShowSkinSetting(Grund.ASet.f7_Skin)
        ' Save_Default compares against this loaded text to decide whether to set Grund.DataSave,
        ' so an unchanged caption does not mark data for saving.
        TreeText.Text = Grund.ASet.f1_NameBezDB
        TreeText.Visible = True
    End Sub
End Class
