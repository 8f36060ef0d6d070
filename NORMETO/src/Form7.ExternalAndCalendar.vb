' Serves one part of a settings form. It loads five external-setting fields and the calendar
' options from Grund.ASet into controls and writes them back. It slides an information RTF box
' over PanelExt, swaps the list-editing controls for PanelInfo while CheckMaske is ticked, and
' recolors input controls as focus moves. Read_Extern and Read_Cal fill the controls, the change
' handlers call But_OK_Enabled, and Save_Extern and Save_Cal copy the control values back into
' Grund.ASet. The shared flag NoCheckbox lets code set the three start-date checkboxes and the
' date picker without their handlers enforcing the one-of-three rule, and each method here that
' raises the flag lowers it again before returning.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With CheckMaske ticked, the list-editing controls and their labels are hidden and PanelInfo
    ''' takes their place; unticked, they return and PanelInfo is hidden. On Error Resume Next skips
    ''' any failing assignment, so one error stops neither the others nor the But_OK_Enabled call.
    ''' </summary>
    Private Sub CheckMaske_CheckedChanged(sender As Object, e As EventArgs) Handles CheckMaske.CheckedChanged
        On Error Resume Next
        If CheckMaske.Checked = True Then
            ComboB1.Visible = False
            ListBox1.Visible = False
            TextEdit.Visible = False
            But_Add.Visible = False
            But_Save.Visible = False
            But_Delete.Visible = False
            Bez40.Visible = False
            Bez41.Visible = False
            ' PanelInfo copies ViewLab40's left, top and size, so it covers exactly that area.
            ' When CheckMaske is unticked, PanelInfo is only hidden, not moved back.
            PanelInfo.Left = ViewLab40.Left
            PanelInfo.Top = ViewLab40.Top
            PanelInfo.Size = ViewLab40.Size
            PanelInfo.Visible = True
        Else
            ComboB1.Visible = True
            ListBox1.Visible = True
            TextEdit.Visible = True
            But_Add.Visible = True
            But_Save.Visible = True
            But_Delete.Visible = True
            Bez40.Visible = True
            Bez41.Visible = True
            PanelInfo.Visible = False
        End If
        ' Runs for both states, so toggling the mask is reported to But_OK_Enabled like any other
        ' edit.
        Call But_OK_Enabled()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Clicking the RTF box acts like pressing But_Ext, with RtfBox passed as sender.
    ''' </summary>
    Private Sub RtfBox_Click(sender As Object, e As EventArgs) Handles RtfBox.Click
        But_Ext_Click(RtfBox, e)
    End Sub

    ''' <summary>
    ''' Toggles the information box, and the branch depends on whether RtfBox is visible now. ExtWho
    ''' records the direction (1 when starting from a visible box, 0 from a hidden one) and ExtAniZZ
    ''' the left edge the box starts from. Both are set before Ext_AniPlay is called. In both
    ''' branches the box is first sized to PanelExt and made visible.
    ''' </summary>
    Private Sub But_Ext_Click(sender As Object, e As EventArgs) Handles But_Ext.Click

        ' Clicks are dropped while ExtAnzPlay is True, so a new toggle cannot begin while that
        ' flag is set.
        If ExtAnzPlay = True Then Exit Sub

        If RtfBox.Visible = True Then
            ExtWho = 1
            ' Starting from a visible box, it is placed exactly over PanelExt, with its left edge
            ' equal to PanelExt.Left.
            ExtAniZZ = PanelExt.Left
            RtfBox.Left = ExtAniZZ
            RtfBox.Top = PanelExt.Top
            RtfBox.Size = PanelExt.Size
            RtfBox.Visible = True

            Call Ext_AniPlay()

            ' Icon and, when f7_chkQuickInfo is on, tooltip now offer to show the information
            ' again; with that setting off the old tooltip text stays.
            But_Ext.BackgroundImage = My.Resources.Resources.dat_left_info16
            If Grund.ASet.f7_chkQuickInfo = True Then ToolTippN.SetToolTip(But_Ext, "Informationen einblenden ...")
            RtfBox.Focus()
        Else
            ' The popup sound plays in the background, so the click handler does not wait for it.
            ' It plays only when the f7_chkWav setting is on.
            If Grund.ASet.f7_chkWav = True Then My.Computer.Audio.Play(My.Resources.Resources.wav_popup, AudioPlayMode.Background)

            ExtWho = 0
            ' From a hidden box, the start position is the right edge of PanelExt. With
            ' PanelExt.Left 200 and Width 300, RtfBox starts at left 500, just outside the panel.
            ExtAniZZ = PanelExt.Left + PanelExt.Width
            RtfBox.Left = ExtAniZZ
            RtfBox.Top = PanelExt.Top
            RtfBox.Size = PanelExt.Size
            RtfBox.Visible = True
            Call Ext_AniPlay()

            ' Icon and, when f7_chkQuickInfo is on, tooltip now offer hiding. Focus then moves to
            ' Bez400 rather than to the box.
            But_Ext.BackgroundImage = My.Resources.Resources.dat_right_16
            If Grund.ASet.f7_chkQuickInfo = True Then ToolTippN.SetToolTip(But_Ext, "Informationen ausblenden ...")
            Bez400.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Resets the button icon to the show state and hides the box at once, without Ext_AniPlay and
    ''' without touching ExtWho or ExtAniZZ.
    ''' </summary>
    Private Sub But_Ext_OFF()
        But_Ext.BackgroundImage = My.Resources.Resources.dat_left_info16
        RtfBox.Visible = False
    End Sub
    ''' <summary>
    ''' Loads the RTF text from resources and the five stored external strings into TextExt400 to
    ''' TextExt404. Assigning each Text raises that control's TextChanged handler, so But_OK_Enabled
    ''' also runs during loading.
    ''' </summary>
    Private Sub Read_Extern()
        RtfBox.Rtf = My.Resources.Resources.Extern_White
        TextExt400.Text = Grund.ASet.f7_Extern0
        TextExt401.Text = Grund.ASet.f7_Extern1
        TextExt402.Text = Grund.ASet.f7_Extern2
        TextExt403.Text = Grund.ASet.f7_Extern3
        TextExt404.Text = Grund.ASet.f7_Extern4
        ' Items.Add appends, so every further call adds Grund.ExternUrla and Grund.ExternUrlb to
        ' TextExt401's list again. They are offered as choices, while the Text set above holds the
        ' stored value.
        TextExt401.Items.Add(Grund.ExternUrla)
        TextExt401.Items.Add(Grund.ExternUrlb)
    End Sub
    ''' <summary>
    ''' Mirrors Read_Extern field for field. Only the Text of each control is stored, not
    ''' TextExt401's list items.
    ''' </summary>
    Private Sub Save_Extern()
        Grund.ASet.f7_Extern0 = TextExt400.Text
        Grund.ASet.f7_Extern1 = TextExt401.Text
        Grund.ASet.f7_Extern2 = TextExt402.Text
        Grund.ASet.f7_Extern3 = TextExt403.Text
        Grund.ASet.f7_Extern4 = TextExt404.Text
    End Sub
    ''' <summary>
    ''' The five TextExt TextChanged handlers only call But_OK_Enabled, so any edit, including one
    ''' made by Read_Extern, is reported.
    ''' </summary>
    Private Sub TextExt400_TextChanged(sender As Object, e As EventArgs) Handles TextExt400.TextChanged
        Call But_OK_Enabled()
    End Sub
    Private Sub TextExt401_TextChanged(sender As Object, e As EventArgs) Handles TextExt401.TextChanged
        Call But_OK_Enabled()
    End Sub
    Private Sub TextExt402_TextChanged(sender As Object, e As EventArgs) Handles TextExt402.TextChanged
        Call But_OK_Enabled()
    End Sub
    Private Sub TextExt403_TextChanged(sender As Object, e As EventArgs) Handles TextExt403.TextChanged
        Call But_OK_Enabled()
    End Sub
    Private Sub TextExt404_TextChanged(sender As Object, e As EventArgs) Handles TextExt404.TextChanged
        Call But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' Fills the calendar controls from Grund.ASet with NoCheckbox True, so the start-date handlers
    ''' below only call But_OK_Enabled and do not force one checkbox on. On Error Resume Next skips
    ''' any failing line and still reaches the reset of NoCheckbox at the end.
    ''' </summary>
    Private Sub Read_Cal()
        On Error Resume Next

        ' Must come before the checkbox and CalDateTime assignments. Without it, each assignment
        ' that changes a start-date box would run the one-of-three rule and overwrite the stored
        ' choices, and setting the date would tick CheckUserStartDate.
        NoCheckbox = True

        CheckSym.Checked = Grund.ASet.f8_CalSymbol
        CheckGeb.Checked = Grund.ASet.f8_CalGeb
        CheckTermin.Checked = Grund.ASet.f8_CalTermin
        CheckFest.Checked = Grund.ASet.f8_CalFest
        CheckKW.Checked = Grund.ASet.f8_CalKW
        CheckHeute.Checked = Grund.ASet.f8_CalHeute
        CheckErster.Checked = Grund.ASet.f8_CalErster
        CheckUserStartDate.Checked = Grund.ASet.f8_CalUserStartDate

        CheckMonatTag.Checked = Grund.ASet.f8_MonatTag
        CheckMonatTagEnde.Checked = Grund.ASet.f8_MonatTagEnde

        ComboCalWidth.Text = Grund.ASet.f8_CalWidth

        ' An empty stored date shows the current time. A stored string that CDate cannot convert
        ' raises an error that Resume Next skips, leaving the picker's previous value.
        If Grund.ASet.f8_CalStartDate <> "" Then
            CalDateTime.Value = CDate(Grund.ASet.f8_CalStartDate)
        Else
            CalDateTime.Value = Now
        End If

        ' Only 182, 365 and 730 have their own labels. Any other count, including the 90 that
        ' Save_Cal writes for the default label, shows "3 Monate", so the two mappings round-trip.
        Select Case Grund.ASet.f8_CalAnzDays
            Case 182 : ComboAnzDays.Text = "6 Monate"
            Case 365 : ComboAnzDays.Text = "1 Jahr"
            Case 730 : ComboAnzDays.Text = "2 Jahre"
            Case Else : ComboAnzDays.Text = "3 Monate"
        End Select

        ' A count other than 0, 3, 7, 14, 21 or 28 leaves ComboAnzHeute's text as it was, since
        ' there is no Case Else.
        Select Case Grund.ASet.f8_CalAnzHeute
            Case 0 : ComboAnzHeute.Text = "0 Tage"
            Case 3 : ComboAnzHeute.Text = "3 Tage"
            Case 7 : ComboAnzHeute.Text = "7 Tage"
            Case 14 : ComboAnzHeute.Text = "14 Tage"
            Case 21 : ComboAnzHeute.Text = "21 Tage"
            Case 28 : ComboAnzHeute.Text = "28 Tage"
        End Select

        CheckMoon.Checked = Grund.ASet.f8_Moon


        ' The picker range is recomputed from Now on each call, from 365 days back to the present
        ' moment. It is set after Value while NoCheckbox is still True, so any ValueChanged raised
        ' here cannot trigger the start-date rule.
        Dim StartDay As Date = DateAdd(DateInterval.Day, -365, Now)
        Dim MaxDay As Date = Now

        CalDateTime.MinDate = StartDay
        CalDateTime.MaxDate = MaxDay


        ' Applies only to the picker's drop-down calendar, not to the date text in the control.
        CalDateTime.CalendarFont = New Font("Courier New", 8.25F, FontStyle.Italic, GraphicsUnit.Point, CByte(0))

        NoCheckbox = False

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Writes the calendar controls back into Grund.ASet and also refreshes Grund.CalStartDate as a
    ''' Date. On Error Resume Next lets the remaining fields still be stored if one line fails.
    ''' </summary>
    Private Sub Save_Cal()
        On Error Resume Next

        Grund.ASet.f8_CalSymbol = CheckSym.Checked
        Grund.ASet.f8_CalGeb = CheckGeb.Checked
        Grund.ASet.f8_CalTermin = CheckTermin.Checked
        Grund.ASet.f8_CalFest = CheckFest.Checked
        Grund.ASet.f8_CalKW = CheckKW.Checked
        Grund.ASet.f8_CalHeute = CheckHeute.Checked

        Grund.ASet.f8_CalErster = CheckErster.Checked
        Grund.ASet.f8_CalUserStartDate = CheckUserStartDate.Checked

        Grund.ASet.f8_MonatTag = CheckMonatTag.Checked

        ' Stored as the combo's Text, which is the same form Read_Cal assigns back.
        Grund.ASet.f8_CalWidth = ComboCalWidth.Text

        ' The picker's Text is checked with Test_Date before CDate is applied to it. If the check
        ' fails, a date taken from Now is stored instead.
        If Test_Date(CalDateTime.Text) = True Then
            Grund.ASet.f8_CalStartDate = CalDateTime.Text
            Grund.CalStartDate = CDate(Grund.ASet.f8_CalStartDate)
        Else
            ' Takes the first ten characters of Now's string form. This is exactly the date part
            ' only when the culture's date pattern is ten characters long, such as dd.MM.yyyy.
            Grund.ASet.f8_CalStartDate = Now.ToString.Substring(0, 10)
            Grund.CalStartDate = CDate(Grund.ASet.f8_CalStartDate)
        End If

        ' Reverses Read_Cal's mapping, and any other text becomes 90. The KeyPress handlers below
        ' block typing, so the text comes from the list entries.
        Select Case ComboAnzDays.Text
            Case "6 Monate" : Grund.ASet.f8_CalAnzDays = 182
            Case "1 Jahr" : Grund.ASet.f8_CalAnzDays = 365
            Case "2 Jahre" : Grund.ASet.f8_CalAnzDays = 730
            Case Else : Grund.ASet.f8_CalAnzDays = 90
        End Select
        ' Text outside the six labels leaves f8_CalAnzHeute unchanged, since there is no Case
        ' Else.
        Select Case ComboAnzHeute.Text
            Case "0 Tage" : Grund.ASet.f8_CalAnzHeute = 0
            Case "3 Tage" : Grund.ASet.f8_CalAnzHeute = 3
            Case "7 Tage" : Grund.ASet.f8_CalAnzHeute = 7
            Case "14 Tage" : Grund.ASet.f8_CalAnzHeute = 14
            Case "21 Tage" : Grund.ASet.f8_CalAnzHeute = 21
            Case "28 Tage" : Grund.ASet.f8_CalAnzHeute = 28
        End Select

        Grund.ASet.f8_MonatTagEnde = CheckMonatTagEnde.Checked

        Grund.ASet.f8_Moon = CheckMoon.Checked

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns True when HHdate converts to Date. The assignment to T relies on implicit
    ''' String-to-Date conversion; on failure it sets Err.Number, which On Error Resume Next leaves
    ''' for the check below. For example, "abc" fails conversion and yields False, while "" yields
    ''' False without any conversion.
    ''' </summary>
    Private Function Test_Date(ByVal HHdate As String) As Boolean
        On Error Resume Next
        Test_Date = True
        If HHdate <> "" Then
            Dim T As Date = HHdate
            If Err.Number > 0 Then
                Test_Date = False
            End If
        Else
            Test_Date = False
        End If

        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Has no Handles clause, so clicking LabCal calls it only if a handler is attached at run
    ''' time.
    ''' </summary>
    Private Sub LabCal_Click(sender As Object, e As EventArgs)

        CheckCalView.Checked = True

    End Sub
    Private Sub ComboCalWidth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboCalWidth.SelectedIndexChanged
        Call But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' Enforces one of three start-date options. Outside NoCheckbox, it forces CheckHeute on and
    ''' the other two off, even when the user unticked it. Trace: unticking CheckHeute sets
    ''' NoCheckbox True, then CheckHeute.Checked = True raises this handler again, which sees
    ''' NoCheckbox True and only calls But_OK_Enabled. So the ticked box cannot be cleared by
    ''' clicking it.
    ''' </summary>
    Private Sub CheckHeute_CheckedChanged(sender As Object, e As EventArgs) Handles CheckHeute.CheckedChanged
        If NoCheckbox = False Then
            NoCheckbox = True
            CheckHeute.Checked = True
            CheckErster.Checked = False
            CheckUserStartDate.Checked = False
            NoCheckbox = False
        End If
        Call But_OK_Enabled()

    End Sub
    ''' <summary>
    ''' Same rule as CheckHeute_CheckedChanged, with CheckErster as the option kept on.
    ''' </summary>
    Private Sub CheckErster_CheckedChanged(sender As Object, e As EventArgs) Handles CheckErster.CheckedChanged
        If NoCheckbox = False Then
            NoCheckbox = True
            CheckHeute.Checked = False
            CheckErster.Checked = True
            CheckUserStartDate.Checked = False
            NoCheckbox = False
        End If
        Call But_OK_Enabled()

    End Sub
    ''' <summary>
    ''' Same rule, with CheckUserStartDate as the option kept on.
    ''' </summary>
    Private Sub CheckUserStartDate_CheckedChanged(sender As Object, e As EventArgs) Handles CheckUserStartDate.CheckedChanged
        If NoCheckbox = False Then
            NoCheckbox = True
            CheckHeute.Checked = False
            CheckErster.Checked = False
            CheckUserStartDate.Checked = True
            NoCheckbox = False
        End If

        Call But_OK_Enabled()

    End Sub
    Private Sub ComboAnzDays_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboAnzDays.SelectedIndexChanged

        Call But_OK_Enabled()
    End Sub
    Private Sub ComboAnzHeute_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboAnzHeute.SelectedIndexChanged

        Call But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' A date change outside NoCheckbox ticks CheckUserStartDate and clears the other two options.
    ''' Picking a date therefore also selects the user start date option saved by Save_Cal.
    ''' </summary>
    Private Sub CalDateTime_ValueChanged(sender As Object, e As EventArgs) Handles CalDateTime.ValueChanged
        If NoCheckbox = False Then
            NoCheckbox = True
            CheckHeute.Checked = False
            CheckErster.Checked = False
            CheckUserStartDate.Checked = True
            NoCheckbox = False
        End If
        Call But_OK_Enabled()

    End Sub
    ''' <summary>
    ''' Marking every key press handled stops typed characters from reaching the combo box, so its
    ''' text changes only through the list. The two handlers below do the same for their combos.
    ''' </summary>
    Private Sub ComboAnzDays_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboAnzDays.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboCalWidth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboCalWidth.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboAnzHeute_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboAnzHeute.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached at run time.
    ''' </summary>
    Private Sub CheckFont_CheckedChanged(sender As Object, e As EventArgs)

        Call But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' These calendar option checkboxes only call But_OK_Enabled and have no effect on one another.
    ''' </summary>
    Private Sub CheckSym_CheckedChanged(sender As Object, e As EventArgs) Handles CheckSym.CheckedChanged

        Call But_OK_Enabled()
    End Sub
    Private Sub CheckKW_CheckedChanged(sender As Object, e As EventArgs) Handles CheckKW.CheckedChanged

        Call But_OK_Enabled()
    End Sub
    Private Sub CheckMonatTag_CheckedChanged(sender As Object, e As EventArgs) Handles CheckMonatTag.CheckedChanged

        Call But_OK_Enabled()
    End Sub
    Private Sub CheckMonatTagEnde_CheckedChanged(sender As Object, e As EventArgs) Handles CheckMonatTagEnde.CheckedChanged

        Call But_OK_Enabled()
    End Sub
    Private Sub CheckMoon_CheckedChanged(sender As Object, e As EventArgs) Handles CheckMoon.CheckedChanged

        Call But_OK_Enabled()
    End Sub
    Private Sub CheckTermin_CheckedChanged(sender As Object, e As EventArgs) Handles CheckTermin.CheckedChanged

        Call But_OK_Enabled()
    End Sub
    Private Sub CheckFest_CheckedChanged(sender As Object, e As EventArgs) Handles CheckFest.CheckedChanged

        Call But_OK_Enabled()
    End Sub
    Private Sub CheckGeb_CheckedChanged(sender As Object, e As EventArgs) Handles CheckGeb.CheckedChanged

        Call But_OK_Enabled()
    End Sub
    ''' <summary>
    ''' Every focus pair follows one pattern: gaining focus gives black text on white, and losing
    ''' focus applies f7_Color3 as background and f7_Color2 as text color.
    ''' </summary>
    Private Sub ComboB1_LostFocus(sender As Object, e As EventArgs) Handles ComboB1.LostFocus

        ComboB1.BackColor = Grund.ASet.f7_Color3
        ComboB1.ForeColor = Grund.ASet.f7_Color2
    End Sub

    Private Sub ComboB1_GotFocus(sender As Object, e As EventArgs) Handles ComboB1.GotFocus
        ComboB1.ForeColor = Color.Black
        ComboB1.BackColor = Color.White
    End Sub
    Private Sub Text70_LostFocus(sender As Object, e As EventArgs) Handles Text70.LostFocus

        Text70.BackColor = Grund.ASet.f7_Color3
        Text70.ForeColor = Grund.ASet.f7_Color2

    End Sub

    Private Sub Text70_GotFocus(sender As Object, e As EventArgs) Handles Text70.GotFocus
        Text70.ForeColor = Color.Black
        Text70.BackColor = Color.White
    End Sub
    Private Sub Text71_LostFocus(sender As Object, e As EventArgs) Handles Text71.LostFocus

        Text71.BackColor = Grund.ASet.f7_Color3
        Text71.ForeColor = Grund.ASet.f7_Color2

    End Sub

    Private Sub Text71_GotFocus(sender As Object, e As EventArgs) Handles Text71.GotFocus
        Text71.ForeColor = Color.Black
        Text71.BackColor = Color.White
    End Sub
    Private Sub TextEdit_LostFocus(sender As Object, e As EventArgs) Handles TextEdit.LostFocus

        TextEdit.BackColor = Grund.ASet.f7_Color3
        TextEdit.ForeColor = Grund.ASet.f7_Color2

    End Sub
    Private Sub TextEdit_GotFocus(sender As Object, e As EventArgs) Handles TextEdit.GotFocus
        TextEdit.ForeColor = Color.Black
        TextEdit.BackColor = Color.White
    End Sub
    Private Sub ListBox1_LostFocus(sender As Object, e As EventArgs) Handles ListBox1.LostFocus

        ListBox1.BackColor = Grund.ASet.f7_Color3
        ListBox1.ForeColor = Grund.ASet.f7_Color2

    End Sub
    Private Sub ListBox1_GotFocus(sender As Object, e As EventArgs) Handles ListBox1.GotFocus
        ListBox1.ForeColor = Color.Black
        ListBox1.BackColor = Color.White
    End Sub
    Private Sub TreeText_LostFocus(sender As Object, e As EventArgs) Handles TreeText.LostFocus

        TreeText.BackColor = Grund.ASet.f7_Color3
        TreeText.ForeColor = Grund.ASet.f7_Color2

    End Sub

    ''' <summary>
    ''' TreeText uses WhiteSmoke rather than White while it has focus.
    ''' </summary>
    Private Sub TreeText_GotFocus(sender As Object, e As EventArgs) Handles TreeText.GotFocus
        TreeText.ForeColor = Color.Black
        TreeText.BackColor = Color.WhiteSmoke
    End Sub
    Private Sub RegName1_LostFocus(sender As Object, e As EventArgs) Handles RegName1.LostFocus

        RegName1.BackColor = Grund.ASet.f7_Color3
        RegName1.ForeColor = Grund.ASet.f7_Color2

    End Sub

    Private Sub RegName1_GotFocus(sender As Object, e As EventArgs) Handles RegName1.GotFocus
        RegName1.ForeColor = Color.Black
        RegName1.BackColor = Color.White
    End Sub
    Private Sub Text50_LostFocus(sender As Object, e As EventArgs) Handles Text50.LostFocus

        Text50.BackColor = Grund.ASet.f7_Color3
        Text50.ForeColor = Grund.ASet.f7_Color2

    End Sub
    Private Sub Text50_GotFocus(sender As Object, e As EventArgs) Handles Text50.GotFocus
        Text50.ForeColor = Color.Black
        Text50.BackColor = Color.White
    End Sub
    Private Sub Text51_LostFocus(sender As Object, e As EventArgs) Handles Text51.LostFocus

        Text51.BackColor = Grund.ASet.f7_Color3
        Text51.ForeColor = Grund.ASet.f7_Color2

    End Sub
    Private Sub Text51_GotFocus(sender As Object, e As EventArgs) Handles Text51.GotFocus
        Text51.ForeColor = Color.Black
        Text51.BackColor = Color.White
    End Sub
    Private Sub Text52_LostFocus(sender As Object, e As EventArgs) Handles Text52.LostFocus

        Text52.BackColor = Grund.ASet.f7_Color3
        Text52.ForeColor = Grund.ASet.f7_Color2

    End Sub
    Private Sub Text52_GotFocus(sender As Object, e As EventArgs) Handles Text52.GotFocus
        Text52.ForeColor = Color.Black
        Text52.BackColor = Color.White
    End Sub
    Private Sub Text53_LostFocus(sender As Object, e As EventArgs) Handles Text53.LostFocus

        Text53.BackColor = Grund.ASet.f7_Color3
        Text53.ForeColor = Grund.ASet.f7_Color2

    End Sub
    Private Sub Text53_GotFocus(sender As Object, e As EventArgs) Handles Text53.GotFocus
        Text53.ForeColor = Color.Black
        Text53.BackColor = Color.White
    End Sub
    Private Sub Text54_LostFocus(sender As Object, e As EventArgs) Handles Text54.LostFocus

        Text54.BackColor = Grund.ASet.f7_Color3
        Text54.ForeColor = Grund.ASet.f7_Color2

    End Sub

    Private Sub Text54_GotFocus(sender As Object, e As EventArgs) Handles Text54.GotFocus
        Text54.ForeColor = Color.Black
        Text54.BackColor = Color.White
    End Sub
    Private Sub Text55_LostFocus(sender As Object, e As EventArgs) Handles Text55.LostFocus

        Text55.BackColor = Grund.ASet.f7_Color3
        Text55.ForeColor = Grund.ASet.f7_Color2

    End Sub

    Private Sub Text55_GotFocus(sender As Object, e As EventArgs) Handles Text55.GotFocus
        Text55.ForeColor = Color.Black
        Text55.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' ComboFeld1 to ComboFeld6 follow the same focus color pattern, with the GotFocus handler
    ''' listed first.
    ''' </summary>
    Private Sub ComboFeld1_GotFocus(sender As Object, e As EventArgs) Handles ComboFeld1.GotFocus
        ComboFeld1.ForeColor = Color.Black
        ComboFeld1.BackColor = Color.White
    End Sub
    Private Sub ComboFeld1_LostFocus(sender As Object, e As EventArgs) Handles ComboFeld1.LostFocus
        ComboFeld1.BackColor = Grund.ASet.f7_Color3
        ComboFeld1.ForeColor = Grund.ASet.f7_Color2
    End Sub
    Private Sub ComboFeld2_GotFocus(sender As Object, e As EventArgs) Handles ComboFeld2.GotFocus
        ComboFeld2.ForeColor = Color.Black
        ComboFeld2.BackColor = Color.White
    End Sub
    Private Sub ComboFeld2_LostFocus(sender As Object, e As EventArgs) Handles ComboFeld2.LostFocus
        ComboFeld2.BackColor = Grund.ASet.f7_Color3
        ComboFeld2.ForeColor = Grund.ASet.f7_Color2
    End Sub
    Private Sub ComboFeld3_GotFocus(sender As Object, e As EventArgs) Handles ComboFeld3.GotFocus
        ComboFeld3.ForeColor = Color.Black
        ComboFeld3.BackColor = Color.White
    End Sub
    Private Sub ComboFeld3_LostFocus(sender As Object, e As EventArgs) Handles ComboFeld3.LostFocus
        ComboFeld3.BackColor = Grund.ASet.f7_Color3
        ComboFeld3.ForeColor = Grund.ASet.f7_Color2
    End Sub
    Private Sub ComboFeld4_GotFocus(sender As Object, e As EventArgs) Handles ComboFeld4.GotFocus
        ComboFeld4.ForeColor = Color.Black
        ComboFeld4.BackColor = Color.White
    End Sub
    Private Sub ComboFeld4_LostFocus(sender As Object, e As EventArgs) Handles ComboFeld4.LostFocus
        ComboFeld4.BackColor = Grund.ASet.f7_Color3
        ComboFeld4.ForeColor = Grund.ASet.f7_Color2
    End Sub
    Private Sub ComboFeld5_GotFocus(sender As Object, e As EventArgs) Handles ComboFeld5.GotFocus
        ComboFeld5.ForeColor = Color.Black
        ComboFeld5.BackColor = Color.White
    End Sub
    Private Sub ComboFeld5_LostFocus(sender As Object, e As EventArgs) Handles ComboFeld5.LostFocus
        ComboFeld5.BackColor = Grund.ASet.f7_Color3
        ComboFeld5.ForeColor = Grund.ASet.f7_Color2
    End Sub
    Private Sub ComboFeld6_GotFocus(sender As Object, e As EventArgs) Handles ComboFeld6.GotFocus
        ComboFeld6.ForeColor = Color.Black
        ComboFeld6.BackColor = Color.White
    End Sub
    Private Sub ComboFeld6_LostFocus(sender As Object, e As EventArgs) Handles ComboFeld6.LostFocus
        ComboFeld6.BackColor = Grund.ASet.f7_Color3
        ComboFeld6.ForeColor = Grund.ASet.f7_Color2
    End Sub
    ''' <summary>
    ''' ComboPos1 to ComboPos6 use the same colors.
    ''' </summary>
    Private Sub ComboPos1_GotFocus(sender As Object, e As EventArgs) Handles ComboPos1.GotFocus
        ComboPos1.ForeColor = Color.Black
        ComboPos1.BackColor = Color.White
    End Sub
    Private Sub ComboPos1_LostFocus(sender As Object, e As EventArgs) Handles ComboPos1.LostFocus
        ComboPos1.BackColor = Grund.ASet.f7_Color3
        ComboPos1.ForeColor = Grund.ASet.f7_Color2
    End Sub
    Private Sub ComboPos2_GotFocus(sender As Object, e As EventArgs) Handles ComboPos2.GotFocus
        ComboPos2.ForeColor = Color.Black
        ComboPos2.BackColor = Color.White
    End Sub
    Private Sub ComboPos2_LostFocus(sender As Object, e As EventArgs) Handles ComboPos2.LostFocus
        ComboPos2.BackColor = Grund.ASet.f7_Color3
        ComboPos2.ForeColor = Grund.ASet.f7_Color2
    End Sub
    ''' <summary>
    ''' Visual Basic names are case-insensitive and the Handles clause does the wiring, so the
    ''' lowercase "pos" in the method name makes no difference.
    ''' </summary>
    Private Sub Combopos3_GotFocus(sender As Object, e As EventArgs) Handles ComboPos3.GotFocus
        ComboPos3.ForeColor = Color.Black
        ComboPos3.BackColor = Color.White
    End Sub
    Private Sub ComboPos3_LostFocus(sender As Object, e As EventArgs) Handles ComboPos3.LostFocus
        ComboPos3.BackColor = Grund.ASet.f7_Color3
        ComboPos3.ForeColor = Grund.ASet.f7_Color2
    End Sub
    Private Sub Combopos4_GotFocus(sender As Object, e As EventArgs) Handles ComboPos4.GotFocus
        ComboPos4.ForeColor = Color.Black
        ComboPos4.BackColor = Color.White
    End Sub
    Private Sub ComboPos4_LostFocus(sender As Object, e As EventArgs) Handles ComboPos4.LostFocus
        ComboPos4.BackColor = Grund.ASet.f7_Color3
        ComboPos4.ForeColor = Grund.ASet.f7_Color2
    End Sub
    Private Sub ComboPos5_GotFocus(sender As Object, e As EventArgs) Handles ComboPos5.GotFocus
        ComboPos5.ForeColor = Color.Black
        ComboPos5.BackColor = Color.White
    End Sub
    Private Sub ComboPos5_LostFocus(sender As Object, e As EventArgs) Handles ComboPos5.LostFocus
        ComboPos5.BackColor = Grund.ASet.f7_Color3
        ComboPos5.ForeColor = Grund.ASet.f7_Color2
    End Sub
    Private Sub ComboPos6_GotFocus(sender As Object, e As EventArgs) Handles ComboPos6.GotFocus
        ComboPos6.ForeColor = Color.Black
        ComboPos6.BackColor = Color.White
    End Sub
    Private Sub ComboPos6_LostFocus(sender As Object, e As EventArgs) Handles ComboPos6.LostFocus
        ComboPos6.BackColor = Grund.ASet.f7_Color3
        ComboPos6.ForeColor = Grund.ASet.f7_Color2
    End Sub
    ''' <summary>
    ''' The TextExt fields use the same focus colors, in addition to their TextChanged handlers
    ''' above.
    ''' </summary>
    Private Sub TextExt400_LostFocus(sender As Object, e As EventArgs) Handles TextExt400.LostFocus

        TextExt400.BackColor = Grund.ASet.f7_Color3
        TextExt400.ForeColor = Grund.ASet.f7_Color2

    End Sub

    Private Sub TextExt400_GotFocus(sender As Object, e As EventArgs) Handles TextExt400.GotFocus
        TextExt400.ForeColor = Color.Black
        TextExt400.BackColor = Color.White
    End Sub
    Private Sub TextExt401_LostFocus(sender As Object, e As EventArgs) Handles TextExt401.LostFocus

        TextExt401.BackColor = Grund.ASet.f7_Color3
        TextExt401.ForeColor = Grund.ASet.f7_Color2

    End Sub
    Private Sub TextExt401_GotFocus(sender As Object, e As EventArgs) Handles TextExt401.GotFocus
        TextExt401.ForeColor = Color.Black
        TextExt401.BackColor = Color.White
    End Sub
    Private Sub TextExt402_LostFocus(sender As Object, e As EventArgs) Handles TextExt402.LostFocus

        TextExt402.BackColor = Grund.ASet.f7_Color3
        TextExt402.ForeColor = Grund.ASet.f7_Color2

    End Sub
    Private Sub TextExt402_GotFocus(sender As Object, e As EventArgs) Handles TextExt402.GotFocus
        TextExt402.ForeColor = Color.Black
        TextExt402.BackColor = Color.White
    End Sub
    Private Sub TextExt403_LostFocus(sender As Object, e As EventArgs) Handles TextExt403.LostFocus

        TextExt403.BackColor = Grund.ASet.f7_Color3
        TextExt403.ForeColor = Grund.ASet.f7_Color2

    End Sub
    ''' <summary>
    ''' The missing underscore in the name does not matter, because the Handles clause connects it
    ''' to TextExt403.GotFocus.
    ''' </summary>
    Private Sub TextExt403GotFocus(sender As Object, e As EventArgs) Handles TextExt403.GotFocus
        TextExt403.ForeColor = Color.Black
        TextExt403.BackColor = Color.White
    End Sub
    Private Sub TextExt404_LostFocus(sender As Object, e As EventArgs) Handles TextExt404.LostFocus

        TextExt404.BackColor = Grund.ASet.f7_Color3
        TextExt404.ForeColor = Grund.ASet.f7_Color2

    End Sub
    Private Sub TextExt404_GotFocus(sender As Object, e As EventArgs) Handles TextExt404.GotFocus
        TextExt404.ForeColor = Color.Black
        TextExt404.BackColor = Color.White
    End Sub
    Private Sub Bez11_Click(sender As Object, e As EventArgs) Handles Bez11.Click

    End Sub
End Class
