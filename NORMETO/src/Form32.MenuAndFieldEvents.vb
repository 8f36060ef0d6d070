' Handles the form's menu, context menu and field events for a list of stored login entries. Text
' boxes TB1–TB5 copy their text to the clipboard on click or Enter through AniPlay_Clipboard,
' which plays a label animation into TB_Clip and starts Timer_Get, a 15-second progress bar.
' Clicks on field labels, pictures or empty boxes store a field number from 1 to 7 in
' Grund.ASet.f33_MarkItemEdit before Intern_Edit runs. Mouse enter and leave draw a frame
' (LabMark) behind the hovered control through Set_Mark or Set_Lab. The flags
' AniPlay_Clipboard_RUN and Timer_RUN keep the two awaited loops from running twice at once.
Imports System.Runtime.CompilerServices
Imports System.ComponentModel
Imports System.Security.Cryptography


Partial Public Class Form32
    Inherits System.Windows.Forms.Form

    Private Sub Tool_Delete_All_Click(sender As Object, e As EventArgs) Handles Tool_Delete_All.Click
        ' The result is compared with Grund.JA, so only that answer deletes; any other answer
        ' leaves the data and the form untouched.
        Dim EwS As Integer = Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie wirklich alle Logins löschen? Die Funktion kann nicht rückgängig gemacht werden!", "")
        If EwS = Grund.JA Then
            ' Deleting resets the count to 0 and shrinks Grund.Safe to one element, index 0.
            ' SafeEdit marks the shared data as changed before the form closes.
            Grund.sAnz = 0
            ReDim Grund.Safe(Grund.sAnz)
            Grund.SafeEdit = True
            Close()
        End If
    End Sub
    Private Sub Tool_GetFavNet_Click(sender As Object, e As EventArgs) Handles Tool_GetFavNet.Click
        Favicon(False, True)
    End Sub

    Private Sub Tool_View_Click(sender As Object, e As EventArgs) Handles Tool_View.Click
        Intern_View_ONOFF()
    End Sub

    Private Sub Tool_Collaps_Click(sender As Object, e As EventArgs) Handles Tool_Collaps.Click
        ' Flips the collapsed state first, because Intern_SetCollaps reads CollapsData to apply
        ' it. AniPlay_Clipboard also skips its animation while the state is collapsed.
        If CollapsData Then
            CollapsData = False
        Else
            CollapsData = True
        End If
        Intern_SetCollaps()
    End Sub

    Private Sub ConM_Opening(sender As Object, e As CancelEventArgs) Handles ConM.Opening

        ' Loading all favicons is offered only when entries exist and the filter equals
        ' Grund.CatAlleText. With sAnz = 0, or any other filter, the item is disabled.
        If Grund.sAnz > 0 Then
            If eFilter = Grund.CatAlleText Then
                ConM_GetFavNet.Enabled = True
            Else
                ConM_GetFavNet.Enabled = False
            End If
        Else
            ConM_GetFavNet.Enabled = False
        End If

    End Sub

    Private Sub ConM_New_Click(sender As Object, e As EventArgs) Handles ConM_New.Click
        Intern_New()
    End Sub

    Private Sub ConM_Edit_Click(sender As Object, e As EventArgs) Handles ConM_Edit.Click
        Intern_Edit()
    End Sub

    Private Sub ConM_Del_Click(sender As Object, e As EventArgs) Handles ConM_Del.Click
        Intern_Del()
    End Sub

    Private Sub ConM_TS1_Click(sender As Object, e As EventArgs) Handles ConM_TS1.Click
        AniPlay_Clipboard(TB1)
    End Sub

    Private Sub ConM_TS2_Click(sender As Object, e As EventArgs) Handles ConM_TS2.Click
        AniPlay_Clipboard(TB2)
    End Sub

    Private Sub ConM_TS3_Click(sender As Object, e As EventArgs) Handles ConM_TS3.Click
        AniPlay_Clipboard(TB3)
    End Sub

    Private Sub ConM_TS4_Click(sender As Object, e As EventArgs) Handles ConM_TS4.Click
        AniPlay_Clipboard(TB4)
    End Sub

    Private Sub ConM_TS5_Click(sender As Object, e As EventArgs) Handles ConM_TS5.Click
        AniPlay_Clipboard(TB5)
    End Sub

    ''' <summary>
    ''' Remembers the key (item Tag) of the selected row, stores the sort mode in the settings,
    ''' reloads the list and selects that key again so the selection survives the reload. If several
    ''' rows are selected, the last one wins. If none is selected, KeyD is used instead. A value
    ''' other than 0, 1 or 2 is still saved to f32_Sort but triggers no reload.
    ''' </summary>
    Private Sub Sort_ListSafe(xSort As Integer)
        Dim e As Integer
        Dim KeySearch As String = ""

        For e = 0 To ListSafe.Items.Count - 1
            If ListSafe.Items(e).Selected Then
                KeySearch = CStr(ListSafe.Items(e).Tag)
            End If
        Next

        If KeySearch = "" Then KeySearch = KeyD

        Grund.ASet.f32_Sort = xSort
        ' The three cases differ only in the index passed to Intern_SortImage.
        Select Case xSort
            Case 0
                Intern_SortImage(0)
                List_Load()
                ListSafeItem_Select(KeySearch)
            Case 1
                Intern_SortImage(1)
                List_Load()
                ListSafeItem_Select(KeySearch)
            Case 2
                Intern_SortImage(2)
                List_Load()
                ListSafeItem_Select(KeySearch)
        End Select
    End Sub

    Private Sub ConM_SortName_Click(sender As Object, e As EventArgs) Handles ConM_SortName.Click
        Sort_ListSafe(0)
    End Sub

    Private Sub ConM_SortCat_Click(sender As Object, e As EventArgs) Handles ConM_SortCat.Click
        Sort_ListSafe(1)
    End Sub

    Private Sub ConM_SortDate_Click(sender As Object, e As EventArgs) Handles ConM_SortDate.Click
        Sort_ListSafe(2)
    End Sub

    Private Sub ConM_GetFavNetOne_Click(sender As Object, e As EventArgs) Handles ConM_GetFavNetOne.Click
        Favicon(True, True)
    End Sub

    Private Sub ConM_GetFavNet_Click(sender As Object, e As EventArgs) Handles ConM_GetFavNet.Click
        Favicon(False, True)
    End Sub

    Private Sub ConM_FavSaveAll_Click(sender As Object, e As EventArgs) Handles ConM_FavSaveAll.Click
        Intern_SaveFavicon()
    End Sub

    ''' <summary>
    ''' A click with text copies it. On an empty box AniPlay_Clipboard copies nothing, and the click
    ''' opens the editor on field 1 instead. TB2–TB5 follow the same pattern with fields 2–5.
    ''' </summary>
    Private Sub TB1_Click(sender As Object, e As EventArgs) Handles TB1.Click
        AniPlay_Clipboard(TB1)
        If TB1.Text = "" Then
            Grund.ASet.f33_MarkItemEdit = 1
            Intern_Edit()
        End If
    End Sub

    Private Sub TB2_Click(sender As Object, e As EventArgs) Handles TB2.Click
        AniPlay_Clipboard(TB2)
        If TB2.Text = "" Then
            Grund.ASet.f33_MarkItemEdit = 2
            Intern_Edit()
        End If
    End Sub

    Private Sub TB3_Click(sender As Object, e As EventArgs) Handles TB3.Click
        AniPlay_Clipboard(TB3)
        If TB3.Text = "" Then
            Grund.ASet.f33_MarkItemEdit = 3
            Intern_Edit()
        End If
    End Sub

    Private Sub TB4_Click(sender As Object, e As EventArgs) Handles TB4.Click
        AniPlay_Clipboard(TB4)
        If TB4.Text = "" Then
            Grund.ASet.f33_MarkItemEdit = 4
            Intern_Edit()
        End If
    End Sub

    Private Sub TB5_Click(sender As Object, e As EventArgs) Handles TB5.Click
        AniPlay_Clipboard(TB5)
        If TB5.Text = "" Then
            Grund.ASet.f33_MarkItemEdit = 5
            Intern_Edit()
        End If
    End Sub

    ''' <summary>
    ''' TB6 and TB7 never copy; a click always opens the editor on field 6 or 7.
    ''' </summary>
    Private Sub TB6_Click(sender As Object, e As EventArgs) Handles TB6.Click
        Grund.ASet.f33_MarkItemEdit = 6
        Intern_Edit()
    End Sub

    Private Sub TB7_Click(sender As Object, e As EventArgs) Handles TB7.Click
        Grund.ASet.f33_MarkItemEdit = 7
        Intern_Edit()
    End Sub

    Private Sub Lab1_Click(sender As Object, e As EventArgs) Handles Lab1.Click
        Grund.ASet.f33_MarkItemEdit = 1
        Intern_Edit()
    End Sub

    ''' <summary>
    ''' The date label opens the same field as Lab1, and it shares Lab1's hover frame below.
    ''' </summary>
    Private Sub LabDate_Click(sender As Object, e As EventArgs) Handles LabDate.Click
        Grund.ASet.f33_MarkItemEdit = 1
        Intern_Edit()
    End Sub

    Private Sub Lab2_Click(sender As Object, e As EventArgs) Handles Lab2.Click
        Grund.ASet.f33_MarkItemEdit = 2
        Intern_Edit()
    End Sub

    Private Sub Lab3_Click(sender As Object, e As EventArgs) Handles Lab3.Click
        Grund.ASet.f33_MarkItemEdit = 3
        Intern_Edit()
    End Sub

    Private Sub Lab4_Click(sender As Object, e As EventArgs) Handles Lab4.Click
        Grund.ASet.f33_MarkItemEdit = 4
        Intern_Edit()
    End Sub

    Private Sub Lab5_Click(sender As Object, e As EventArgs) Handles Lab5.Click
        Grund.ASet.f33_MarkItemEdit = 5
        Intern_Edit()
    End Sub

    Private Sub Lab6_Click(sender As Object, e As EventArgs) Handles Lab6.Click
        Grund.ASet.f33_MarkItemEdit = 6
        Intern_Edit()
    End Sub

    Private Sub Lab7_Click(sender As Object, e As EventArgs) Handles Lab7.Click
        Grund.ASet.f33_MarkItemEdit = 7
        Intern_Edit()
    End Sub

    ''' <summary>
    ''' PicFol maps to field 7 and PicLnk to field 6, matching Lab7 and Lab6 and their hover frames.
    ''' </summary>
    Private Sub PicFol_Click(sender As Object, e As EventArgs) Handles PicFol.Click
        Grund.ASet.f33_MarkItemEdit = 7
        Intern_Edit()
    End Sub

    Private Sub PicLnk_Click(sender As Object, e As EventArgs) Handles PicLnk.Click
        Grund.ASet.f33_MarkItemEdit = 6
        Intern_Edit()
    End Sub
    ''' <summary>
    ''' Enter copies just like a click, but it never opens the editor when the box is empty.
    ''' </summary>
    Private Sub TB1_KeyDown(sender As Object, e As KeyEventArgs) Handles TB1.KeyDown
        If e.KeyCode = Keys.Enter Then
            AniPlay_Clipboard(TB1)
        End If
    End Sub

    Private Sub TB2_KeyDown(sender As Object, e As KeyEventArgs) Handles TB2.KeyDown
        If e.KeyCode = Keys.Enter Then
            AniPlay_Clipboard(TB2)
        End If
    End Sub

    Private Sub TB3_KeyDown(sender As Object, e As KeyEventArgs) Handles TB3.KeyDown
        If e.KeyCode = Keys.Enter Then
            AniPlay_Clipboard(TB3)
        End If
    End Sub

    Private Sub TB4_KeyDown(sender As Object, e As KeyEventArgs) Handles TB4.KeyDown
        If e.KeyCode = Keys.Enter Then
            AniPlay_Clipboard(TB4)
        End If
    End Sub

    Private Sub TB5_KeyDown(sender As Object, e As KeyEventArgs) Handles TB5.KeyDown
        If e.KeyCode = Keys.Enter Then
            AniPlay_Clipboard(TB5)
        End If
    End Sub

    ''' <summary>
    ''' Both markers are hidden first, so a leave event (TTO False) simply clears them. A frame is
    ''' drawn only when Grund.SafeIndex &gt; 0 and the box has text.
    ''' </summary>
    Private Sub Set_Mark(TT As TextBox, TTO As Boolean)
        LabMark.Visible = False
        PicTB.Visible = False
        If Grund.SafeIndex > 0 Then
            Select Case TTO
                Case False
                    LabMark.Visible = False
                Case True
                    If Not TT.Text = "" Then
                        ' LabMark is sent behind the box and made 1 px larger on every side, so
                        ' only a thin orange border shows. Example: a box at Left 10, Top 20, size
                        ' 100×22 gives a frame at 9,19 sized 102×24.
                        LabMark.SendToBack()
                        LabMark.Left = TT.Left - 1
                        LabMark.Top = TT.Top - 1
                        LabMark.Width = TT.Width + 2
                        LabMark.Height = TT.Height + 2
                        LabMark.BackColor = Color.DarkOrange
                        LabMark.Visible = True

                        ' PicTB is aligned with the top of the hovered box; its horizontal
                        ' position is left as it is.
                        PicTB.Top = TT.Top
                        PicTB.Visible = True
                        If TT.Text = "" Then
                            ToolTipN.SetToolTip(TT, Nothing)
                        Else
                            ' Multi-line text is shown in full as the tooltip, because the
                            ' one-line box may hide part of it. Single-line text gets the copy
                            ' hint instead.
                            If TT.Text.Contains(vbNewLine) Then
                                ToolTipN.SetToolTip(TT, TT.Text)
                            Else
                                ToolTipN.SetToolTip(TT, Grund.ANF & "Text" & Grund.ANF & " in die Zwischenablage kopieren ...")
                            End If
                        End If
                    Else
                        LabMark.Visible = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Moving onto the surrounding panel clears any frame that a missed leave event left behind.
    ''' </summary>
    Private Sub Panel1_MouseEnter(sender As Object, e As EventArgs) Handles Panel1.MouseEnter
        LabMark.Visible = False
        PicTB.Visible = False
    End Sub

    Private Sub TB1_MouseEnter(sender As Object, e As EventArgs) Handles TB1.MouseEnter
        Set_Mark(TB1, True)
    End Sub

    Private Sub TB1_MouseLeave(sender As Object, e As EventArgs) Handles TB1.MouseLeave
        Set_Mark(TB1, False)
    End Sub

    Private Sub TB2_MouseEnter(sender As Object, e As EventArgs) Handles TB2.MouseEnter
        Set_Mark(TB2, True)
    End Sub

    Private Sub TB2_MouseLeave(sender As Object, e As EventArgs) Handles TB2.MouseLeave
        Set_Mark(TB2, False)
    End Sub

    Private Sub TB3_MouseEnter(sender As Object, e As EventArgs) Handles TB3.MouseEnter
        Set_Mark(TB3, True)
    End Sub

    Private Sub TB3_MouseLeave(sender As Object, e As EventArgs) Handles TB3.MouseLeave
        Set_Mark(TB3, False)
    End Sub

    Private Sub TB4_MouseEnter(sender As Object, e As EventArgs) Handles TB4.MouseEnter
        Set_Mark(TB4, True)
    End Sub

    Private Sub TB4_MouseLeave(sender As Object, e As EventArgs) Handles TB4.MouseLeave
        Set_Mark(TB4, False)
    End Sub

    Private Sub TB5_MouseEnter(sender As Object, e As EventArgs) Handles TB5.MouseEnter
        Set_Mark(TB5, True)
    End Sub

    Private Sub TB5_MouseLeave(sender As Object, e As EventArgs) Handles TB5.MouseLeave
        Set_Mark(TB5, False)
    End Sub

    ''' <summary>
    ''' The picture hides itself as soon as the pointer reaches it, so it never covers the box
    ''' below.
    ''' </summary>
    Private Sub PicTB_MouseEnter(sender As Object, e As EventArgs) Handles PicTB.MouseEnter
        PicTB.Visible = False
    End Sub
    ''' <summary>
    ''' Works like Set_Mark but for field labels, with no text check. The frame is white in dark
    ''' mode and royal blue otherwise. The label shows the edit icon only while hovered, and leaving
    ''' removes it again.
    ''' </summary>
    Private Sub Set_Lab(LL As Label, LLO As Boolean)
        LabMark.Visible = False
        PicTB.Visible = False
        If Grund.SafeIndex > 0 Then
            Select Case LLO
                Case False
                    LabMark.Visible = False
                    LL.Image = Nothing
                Case True
                    LabMark.SendToBack()
                    LabMark.Left = LL.Left - 1
                    LabMark.Top = LL.Top - 1
                    LabMark.Width = LL.Width + 2
                    LabMark.Height = LL.Height + 2
                    If Grund.ASet.f1_DarkMode Then
                        LabMark.BackColor = Color.White
                    Else
                        LabMark.BackColor = Color.RoyalBlue
                    End If
                    LabMark.Visible = True
                    LL.Image = My.Resources.file_edit
            End Select
        End If
    End Sub

    Private Sub Lab1_MouseEnter(sender As Object, e As EventArgs) Handles Lab1.MouseEnter
        Set_Lab(Lab1, True)
    End Sub

    Private Sub Lab1_MouseLeave(sender As Object, e As EventArgs) Handles Lab1.MouseLeave
        Set_Lab(Lab1, False)
    End Sub

    Private Sub Lab2_MouseEnter(sender As Object, e As EventArgs) Handles Lab2.MouseEnter
        Set_Lab(Lab2, True)
    End Sub

    Private Sub Lab2_MouseLeave(sender As Object, e As EventArgs) Handles Lab2.MouseLeave
        Set_Lab(Lab2, False)
    End Sub

    Private Sub Lab3_MouseEnter(sender As Object, e As EventArgs) Handles Lab3.MouseEnter
        Set_Lab(Lab3, True)
    End Sub

    Private Sub Lab3_MouseLeave(sender As Object, e As EventArgs) Handles Lab3.MouseLeave
        Set_Lab(Lab3, False)
    End Sub

    Private Sub Lab4_MouseEnter(sender As Object, e As EventArgs) Handles Lab4.MouseEnter
        Set_Lab(Lab4, True)
    End Sub

    Private Sub Lab4_MouseLeave(sender As Object, e As EventArgs) Handles Lab4.MouseLeave
        Set_Lab(Lab4, False)
    End Sub

    Private Sub Lab5_MouseEnter(sender As Object, e As EventArgs) Handles Lab5.MouseEnter
        Set_Lab(Lab5, True)
    End Sub

    Private Sub Lab5_MouseLeave(sender As Object, e As EventArgs) Handles Lab5.MouseLeave
        Set_Lab(Lab5, False)
    End Sub

    Private Sub Lab6_MouseEnter(sender As Object, e As EventArgs) Handles Lab6.MouseEnter
        Set_Lab(Lab6, True)
    End Sub

    Private Sub Lab6_MouseLeave(sender As Object, e As EventArgs) Handles Lab6.MouseLeave
        Set_Lab(Lab6, False)
    End Sub

    Private Sub Lab7_MouseEnter(sender As Object, e As EventArgs) Handles Lab7.MouseEnter
        Set_Lab(Lab7, True)
    End Sub

    Private Sub Lab7_MouseLeave(sender As Object, e As EventArgs) Handles Lab7.MouseLeave
        Set_Lab(Lab7, False)
    End Sub

    ''' <summary>
    ''' LabDate, PicLnk and PicFol highlight the label of the field they edit (Lab1, Lab6, Lab7),
    ''' not themselves.
    ''' </summary>
    Private Sub LabDate_MouseEnter(sender As Object, e As EventArgs) Handles LabDate.MouseEnter
        Set_Lab(Lab1, True)
    End Sub

    Private Sub LabDate_MouseLeave(sender As Object, e As EventArgs) Handles LabDate.MouseLeave
        Set_Lab(Lab1, False)
    End Sub

    Private Sub PicLnk_MouseEnter(sender As Object, e As EventArgs) Handles PicLnk.MouseEnter
        Set_Lab(Lab6, True)
    End Sub

    Private Sub PicLnk_MouseLeave(sender As Object, e As EventArgs) Handles PicLnk.MouseLeave
        Set_Lab(Lab6, False)
    End Sub

    Private Sub PicFol_MouseEnter(sender As Object, e As EventArgs) Handles PicFol.MouseEnter
        Set_Lab(Lab7, True)
    End Sub

    Private Sub PicFol_MouseLeave(sender As Object, e As EventArgs) Handles PicFol.MouseLeave
        Set_Lab(Lab7, False)
    End Sub

    ''' <summary>
    ''' Runs as a fire-and-forget loop. Timer_RUN makes a second call return at once, but the
    ''' running loop rereads StartDate, so a new copy restarts the bar. It polls every 250 ms and
    ''' redraws only when the whole-second count changes. Timer_ESC ends it early through
    ''' TimerNull(False).
    ''' </summary>
    Private Async Sub Timer_Get()
        Dim Sek As Long
        If Not Timer_RUN Then
            Timer_RUN = True
            Do
                If Timer_ESC Then
                    TimerNull(False)
                    Timer_RUN = False
                    Exit Do
                End If
                Await Task.Delay(250)
                Sek = DateDiff("s", StartDate, Now)
                If Sek > 0 And Not MerkDate = Sek Then
                    MerkDate = Sek
                    ' The bar grows by one fifteenth of PanPro per second. Example: PanPro 300 px
                    ' wide at Sek 6 gives 300 / 15 × 6 = 120 px.
                    LabPro.Width = CInt(PanPro.Width / 15 * Sek)
                    LabPro.Left = 0
                    ' At Sek 15 the bar reaches full width, and TimerNull(True) ends the run.
                    If Sek > 14 Then
                        TimerNull(True)
                        Timer_RUN = False
                        Exit Do
                    End If
                End If
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Resetting the ESC flag and hiding the icon happens on every call, even while an animation is
    ''' running. The RUN flag stops a second animation from starting during the awaits below. Empty
    ''' text only hides the flying label and copies nothing, which also keeps Clipboard.SetText from
    ''' getting an empty string, which it rejects.
    ''' </summary>
    Private Async Sub AniPlay_Clipboard(TT As TextBox)
        AniPlay_Clipboard_ESC = False
        LabIco1.Visible = False
        If Not AniPlay_Clipboard_RUN Then
            If Not TT.Text = "" Then
                ' StartDate is set before Timer_Get runs, because both a fresh loop and one
                ' already running measure elapsed seconds from it.
                StartDate = Now
                Timer_ESC = False
                Timer_Get()
                LabPro.Width = 0
                AniPlay_Clipboard_RUN = True
                LabIco1.Image = Nothing
                TB_Clip.Text = ""
                ' The preview keeps text up to 60 characters whole, with line breaks turned into
                ' spaces. Longer text is cut to 55 characters; for example, a 61-character text
                ' shows its first 55.
                If Not TT.Text.Length > 60 Then
                    LabAni.Text = TT.Text.Replace(vbNewLine, " ")
                Else
                    LabAni.Text = Strings.Left(TT.Text.Replace(vbNewLine, " "), 55)
                End If
                ' The text is placed on the clipboard right away, before any animation, so an
                ' interrupted animation does not affect the copy.
                Dim ClipText As String = TT.Text
                Clipboard.SetText(ClipText)
                ' The label starts over the source box. Its position is converted to form
                ' coordinates by adding Panel1.Left and Panel3.Height.
                LabAni.Left = TT.Left + Panel1.Left
                LabAni.Top = TT.Top + Panel3.Height
                LabAni.Height = TT.Height
                LabAni.Visible = True
                ' The path runs from the label's start position (yStart) down to TB_Clip, whose
                ' form-relative top is TB_Clip.Top + Panel2.Top. xDiff and yDiff are the
                ' horizontal and vertical distances of that path.
                Dim xStart As Integer = TB_Clip.Left
                Dim yStart As Integer = TT.Top + Panel3.Height
                Dim xDiff As Integer = LabAni.Left - xStart
                Dim yDiff As Integer = TB_Clip.Top + Panel2.Top - LabAni.Top
                If Not CollapsData Then
                    Dim Anz As Integer
                    Dim Schritt As Integer
                    Dim Pix As Integer
                    ' Every 20 ms the label drops 5 px for steps 1–4, 15 px for steps 5–10 and 40
                    ' px afterwards. Example: for a 200 px drop it is at 20 px after step 4, 110
                    ' after step 10, then 150, 190 and 230, and it is clamped to the target on
                    ' step 13.
                    Do
                        Await Task.Delay(20)
                        Anz += 1
                        Schritt = Anz
                        Select Case Schritt
                            Case 1 To 4
                                Pix = 5
                            Case 5 To 10
                                Pix = 15
                            Case Else
                                Pix = 40
                        End Select
                        LabAni.Top += Pix
                        If Pix < 40 Then
                            ' Left is interpolated linearly from the starting Left at yStart to
                            ' xStart at the target, so the label moves on a straight diagonal.
                            LabAni.Left = xDiff + xStart - CInt(xDiff / yDiff * (LabAni.Top - yStart))
                        Else
                            LabAni.Left = xDiff + xStart - CInt(xDiff / yDiff * (LabAni.Top - yStart))
                        End If
                        ' AniPlay_Clipboard_ESC is checked only while the label is still above the
                        ' target. Either exit falls through to the final state below.
                        If LabAni.Top < TB_Clip.Top + Panel2.Top Then
                            If AniPlay_Clipboard_ESC Then Exit Do
                        Else
                            LabAni.Top = TB_Clip.Top + Panel2.Top
                            Exit Do
                        End If
                    Loop
                End If
                ' Reached with or without animation (skipped when CollapsData is set). TB_Clip
                ' shows the copied text, and PanPro shows the bar that Timer_Get fills.
                LabIco1.Image = My.Resources.clipboard_32
                TB_Clip.Text = ClipText
                LabAni.Visible = False
                PanPro.Visible = True
                LabIco1.Visible = True
            Else
                LabAni.Visible = False
            End If
            ' The flag is cleared on both paths, so the next copy can start.
            AniPlay_Clipboard_RUN = False
        End If
    End Sub

End Class
