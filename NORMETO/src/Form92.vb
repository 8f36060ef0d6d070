' Shows a custom message box whose title, text, button set, icon kind, initial focus and parent
' all come from the shared MSG object, and writes the chosen button back to MSG.Answer. The Load
' handler applies dark-mode colours and calls Form92_Read. Form92_Read sizes and centres the
' window, places the buttons, builds nine icon frames, optionally plays a sound and then starts
' AniPlay. The shared InWork flag is true from load until FormClosing. The CloseYet field is the
' only thing that stops the pulsing icon loop in AniPlay.
Imports System.Threading

Public Class Form92
    ''' <summary>
    ''' Highest index of Animat; Form92_Read sets it to 9 before the array is redimensioned.
    ''' </summary>
    Dim aAnz As Integer
    ''' <summary>
    ''' Icon frames for the pulse animation, with indices 1 to 9 holding sizes 16 to 48 pixels in
    ''' 4-pixel steps. Index 0 is allocated but never filled or shown.
    ''' </summary>
    Dim Animat() As Image
    ''' <summary>
    ''' Set only in FormClosing; AniPlay tests it after each delay to end its loop.
    ''' </summary>
    Dim CloseYet As Boolean
    ''' <summary>
    ''' Index of the frame AniPlay currently shows, kept between 1 and 9.
    ''' </summary>
    Dim AniZZ As Integer
    ''' <summary>
    ''' Direction of the pulse: True walks AniZZ up toward the 48-pixel frame, False walks it down
    ''' toward the 16-pixel frame.
    ''' </summary>
    Dim AniGO As Boolean

    Private Sub Form92_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Form1.Cursor = Cursors.Default
        Form6_Shutdown()
        ' InWork stays True while this box is open and is reset in FormClosing.
        InWork = True
        If ASet.f1_DarkMode = True Then
            Me.BackColor = Color.FromArgb(77, 77, 77)
            Pan_Unten.BackColor = Color.FromArgb(38, 38, 38)
            InfoBox.BackColor = Color.FromArgb(77, 77, 77)
            InfoBox.ForeColor = Color.White
            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ABBRUCH.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_NEIN.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_JA.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ABBRUCH.BackColor = Color.FromArgb(70, 70, 70)
            But_NEIN.BackColor = Color.FromArgb(70, 70, 70)
            But_JA.BackColor = Color.FromArgb(70, 70, 70)
            But_OK.ForeColor = Color.White
            But_ABBRUCH.ForeColor = Color.White
            But_NEIN.ForeColor = Color.White
            But_JA.ForeColor = Color.White
        End If

        ' Must run before the focus choice below, because Form92_Read decides which buttons are
        ' visible and enabled. CanFocus is False for the others, so a MSG.Focus value naming a
        ' button outside the current set is simply ignored.
        Form92_Read()

        ' MSG.Focus values 1 to 4 select OK, ABBRUCH, JA and NEIN. Any other value leaves focus to
        ' the TabIndex order set in Form92_Read.
        Select Case MSG.Focus
            Case 1 : If But_OK.CanFocus = True Then But_OK.Focus()
            Case 2 : If But_ABBRUCH.CanFocus = True Then But_ABBRUCH.Focus()
            Case 3 : If But_JA.CanFocus = True Then But_JA.Focus()
            Case 4 : If But_NEIN.CanFocus = True Then But_NEIN.Focus()
        End Select

        Me.Visible = True
    End Sub

    Private Sub Form92_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Lets AniPlay leave its loop after its current 100 ms wait. MSG.Answer is not touched
        ' here, so closing the window by its title bar keeps whatever answer MSG already held.
        CloseYet = True
        InWork = False
    End Sub

    Private Sub Form92_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Escape always answers ABBRUCH and closes, even when no ABBRUCH button is shown.
            Case Keys.Escape
                MSG.Answer = ABBRUCH
                Me.Close()
            ' Enter only records the answer of the focused button; this handler does not close the
            ' form.
            Case Keys.Enter
                If But_OK.Focused = True Then
                    MSG.Answer = OK
                End If
                If But_JA.Focused = True Then
                    MSG.Answer = JA
                End If
                If But_NEIN.Focused = True Then
                    MSG.Answer = NEIN
                End If
                If But_ABBRUCH.Focused = True Then
                    MSG.Answer = ABBRUCH
                End If
            ' Left and Right arrows move focus only between JA and NEIN; other buttons are
            ' unaffected.
            Case Keys.Left
                If But_NEIN.Focused = True Then
                    But_JA.Focus()
                End If
            Case Keys.Right
                If But_JA.Focused = True Then
                    But_NEIN.Focus()
                End If
        End Select
    End Sub

    Private Sub Form92_Read()
        ' Any failing step, such as a missing resource or a bad size, is skipped and the next line
        ' still runs, so a frame may stay Nothing.
        On Error Resume Next

        ' An empty title falls back to the application title from the assembly info.
        If MSG.Title = "" Then
            MSG.Title = My.Application.Info.Title
        End If

        Me.Text = MSG.Title
        InfoBox.Text = MSG.Info

        Dim add As Integer = 40
        ' GetLineFromCharIndex at the text end gives the zero-based index of the last line, so
        ' adding 1 yields the line count.
        Dim Reihe As Integer = InfoBox.GetLineFromCharIndex(InfoBox.Text.Length) + 1
        ' Each line gets the height of the Pos1 label plus 3 pixels. For example, with a Pos1
        ' height of 20 and 3 lines, the box becomes 69 pixels high.
        InfoBox.Height = Reihe * (Pos1.Height + 3)

        Dim newsize As Size

        ' Only single-line messages may make the window narrower; multi-line messages keep the
        ' designed client width.
        If Reihe < 2 Then
            Select Case MSG.Button
                Case 1
                    ' Pos1 is used as a measuring label: the message is put into it and its width
                    ' is read back. It also serves as a button slot further down.
                    Pos1.Text = InfoBox.Text
                    ' The narrow width is used only if the text plus a 40-pixel margin ends before
                    ' InfoBox's right edge. For example, with InfoBox.Left 70 and Pos1.Width 150,
                    ' the width becomes 260.
                    If InfoBox.Left + Pos1.Width + add < InfoBox.Left + InfoBox.Width Then
                        newsize.Width = InfoBox.Left + Pos1.Width + add
                    Else
                        newsize.Width = Me.ClientSize.Width
                    End If
                Case 2, 3
                    Pos1.Text = InfoBox.Text
                    If InfoBox.Left + Pos1.Width + add < InfoBox.Left + InfoBox.Width Then
                        newsize.Width = InfoBox.Left + Pos1.Width + add
                    Else
                        newsize.Width = Me.ClientSize.Width
                    End If
                Case 4
                    Pos1.Text = InfoBox.Text
                    If InfoBox.Left + Pos1.Width + add < InfoBox.Left + InfoBox.Width Then
                        ' With three buttons the margin is added twice, so the same example gives
                        ' 300.
                        newsize.Width = InfoBox.Left + Pos1.Width + add + add
                    Else
                        newsize.Width = Me.ClientSize.Width
                    End If
                Case Else
                    newsize.Width = Me.ClientSize.Width
            End Select
        Else
            newsize.Width = Me.ClientSize.Width
        End If

        ' The window height follows whichever is lower, the text or the icon. The bottom panel
        ' height is added in both cases, and 10 extra pixels are added below the icon.
        If InfoBox.Height + InfoBox.Top > IcoBox.Height + IcoBox.Top Then
            newsize.Height = InfoBox.Top + InfoBox.Height + Pan_Unten.Height
        Else
            newsize.Height = IcoBox.Height + IcoBox.Top + 10 + Pan_Unten.Height
            ' Centres short text vertically on the icon. For example, with icon top 20, icon
            ' height 48 and text height 23, this gives 20 + 24 - 11.5 = 32.5, which is stored as
            ' the Integer 32.
            InfoBox.Top = IcoBox.Top + ((IcoBox.Height / 2) - (InfoBox.Height / 2))
        End If

        Me.ClientSize = newsize

        ' Without a parent, or with a hidden one, the box is centred on the screen working area;
        ' otherwise it is centred over the parent's bounds.
        If MSG.Parent Is Nothing OrElse MSG.Parent.Visible = False Then
            Me.Left = My.Computer.Screen.WorkingArea.Width / 2 - (Me.Width / 2)
            Me.Top = My.Computer.Screen.WorkingArea.Height / 2 - (Me.Height / 2)
        Else
            Me.Left = MSG.Parent.Left + ((MSG.Parent.Width / 2) - (Me.Width / 2))
            Me.Top = MSG.Parent.Top + ((MSG.Parent.Height / 2) - (Me.Height / 2))
        End If

        ' Pos1, Pos2 and Pos3 are slot positions. In each set the button with the lower TabIndex
        ' gets focus first when MSG.Focus does not pick one.
        Select Case MSG.Button
            ' Set 2 shows OK and ABBRUCH.
            Case 2
                But_OK.Location = Pos2.Location
                But_ABBRUCH.Location = Pos1.Location
                But_OK.Visible = True
                But_ABBRUCH.Visible = True
                But_JA.Visible = False
                But_NEIN.Visible = False
                But_JA.Enabled = False
                But_NEIN.Enabled = False
                But_OK.TabIndex = 0
                But_ABBRUCH.TabIndex = 1
                But_NEIN.TabIndex = 2
                But_JA.TabIndex = 3
            ' Set 3 shows JA and NEIN.
            Case 3
                But_NEIN.Location = Pos1.Location
                But_JA.Location = Pos2.Location
                But_OK.Visible = False
                But_ABBRUCH.Visible = False
                But_JA.Visible = True
                But_NEIN.Visible = True
                But_OK.Enabled = False
                But_OK.TabIndex = 3
                But_ABBRUCH.TabIndex = 2
                But_NEIN.TabIndex = 1
                But_JA.TabIndex = 0
            ' Set 4 shows JA, NEIN and ABBRUCH.
            Case 4
                But_ABBRUCH.Location = Pos1.Location
                But_NEIN.Location = Pos2.Location
                But_JA.Location = Pos3.Location
                But_OK.Visible = False
                But_ABBRUCH.Visible = True
                But_JA.Visible = True
                But_NEIN.Visible = True
                But_OK.Enabled = False
                But_OK.TabIndex = 3
                But_ABBRUCH.TabIndex = 2
                But_NEIN.TabIndex = 1
                But_JA.TabIndex = 0
            ' Value 1 and any unknown value show a single OK button.
            Case Else
                But_OK.Location = Pos1.Location
                But_OK.Visible = True
                But_ABBRUCH.Visible = False
                But_JA.Visible = False
                But_NEIN.Visible = False
                But_JA.Enabled = False
                But_NEIN.Enabled = False
                But_ABBRUCH.Enabled = False
        End Select

        aAnz = 9
        ReDim Animat(0 To aAnz)
        ' The dark theme and the light theme each use their own 256-pixel source images. IcoArt 2,
        ' 3 and 4 pick three specific icon sets, and any other value falls back to the info set.
        If ASet.f1_DarkMode = True Then
            IcoBox.BackColor = Color.FromArgb(77, 77, 77)
            Select Case MSG.IcoArt
                Case 2
                    ' The frames are scaled copies of one source image, growing by 4 pixels from
                    ' index 1 (16 px) to index 9 (48 px).
                    Animat(1) = ImageResizeToIconSize(My.Resources.msgbox_frage_d256, 16, False)
                    Animat(2) = ImageResizeToIconSize(My.Resources.msgbox_frage_d256, 20, False)
                    Animat(3) = ImageResizeToIconSize(My.Resources.msgbox_frage_d256, 24, False)
                    Animat(4) = ImageResizeToIconSize(My.Resources.msgbox_frage_d256, 28, False)
                    Animat(5) = ImageResizeToIconSize(My.Resources.msgbox_frage_d256, 32, False)
                    Animat(6) = ImageResizeToIconSize(My.Resources.msgbox_frage_d256, 36, False)
                    Animat(7) = ImageResizeToIconSize(My.Resources.msgbox_frage_d256, 40, False)
                    Animat(8) = ImageResizeToIconSize(My.Resources.msgbox_frage_d256, 44, False)
                    Animat(9) = ImageResizeToIconSize(My.Resources.msgbox_frage_d256, 48, False)

                    ' The sound plays only when f7_chkWav is set. Background mode lets loading
                    ' continue while it plays.
                    If ASet.f7_chkWav = True Then
                        My.Computer.Audio.Play(My.Resources.wav_notify, AudioPlayMode.Background)
                    End If

                Case 3
                    Animat(1) = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 16, False)
                    Animat(2) = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 20, False)
                    Animat(3) = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 24, False)
                    Animat(4) = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 28, False)
                    Animat(5) = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 32, False)
                    Animat(6) = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 36, False)
                    Animat(7) = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 40, False)
                    Animat(8) = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 44, False)
                    Animat(9) = ImageResizeToIconSize(My.Resources.msgbox_befehl_d256, 48, False)

                    If ASet.f7_chkWav = True Then
                        My.Computer.Audio.Play(My.Resources.wav_exclamation, AudioPlayMode.Background)
                    End If

                Case 4
                    Animat(1) = ImageResizeToIconSize(My.Resources.msgbox_fehler_d256, 16, False)
                    Animat(2) = ImageResizeToIconSize(My.Resources.msgbox_fehler_d256, 20, False)
                    Animat(3) = ImageResizeToIconSize(My.Resources.msgbox_fehler_d256, 24, False)
                    Animat(4) = ImageResizeToIconSize(My.Resources.msgbox_fehler_d256, 28, False)
                    Animat(5) = ImageResizeToIconSize(My.Resources.msgbox_fehler_d256, 32, False)
                    Animat(6) = ImageResizeToIconSize(My.Resources.msgbox_fehler_d256, 36, False)
                    Animat(7) = ImageResizeToIconSize(My.Resources.msgbox_fehler_d256, 40, False)
                    Animat(8) = ImageResizeToIconSize(My.Resources.msgbox_fehler_d256, 44, False)
                    Animat(9) = ImageResizeToIconSize(My.Resources.msgbox_fehler_d256, 48, False)

                    If ASet.f7_chkWav = True Then
                        My.Computer.Audio.Play(My.Resources.wav_critical, AudioPlayMode.Background)
                    End If

                Case Else
                    Animat(1) = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 16, False)
                    Animat(2) = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 20, False)
                    Animat(3) = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 24, False)
                    Animat(4) = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 28, False)
                    Animat(5) = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 32, False)
                    Animat(6) = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 36, False)
                    Animat(7) = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 40, False)
                    Animat(8) = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 44, False)
                    Animat(9) = ImageResizeToIconSize(My.Resources.msgbox_info_d256, 48, False)

                    If ASet.f7_chkWav = True Then
                        My.Computer.Audio.Play(My.Resources.wav_notify, AudioPlayMode.Background)
                    End If
            End Select
        Else
            IcoBox.BackColor = Color.White
            Select Case MSG.IcoArt
                Case 2
                    Animat(1) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 16, False)
                    Animat(2) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 20, False)
                    Animat(3) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 24, False)
                    Animat(4) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 28, False)
                    Animat(5) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 32, False)
                    Animat(6) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 36, False)
                    Animat(7) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 40, False)
                    Animat(8) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 44, False)
                    Animat(9) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 48, False)

                    If ASet.f7_chkWav = True Then
                        My.Computer.Audio.Play(My.Resources.wav_notify, AudioPlayMode.Background)
                    End If

                Case 3
                    Animat(1) = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 16, False)
                    Animat(2) = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 20, False)
                    Animat(3) = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 24, False)
                    Animat(4) = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 28, False)
                    Animat(5) = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 32, False)
                    Animat(6) = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 36, False)
                    Animat(7) = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 40, False)
                    Animat(8) = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 44, False)
                    Animat(9) = ImageResizeToIconSize(My.Resources.msgbox_befehl_w256, 48, False)

                    If ASet.f7_chkWav = True Then
                        My.Computer.Audio.Play(My.Resources.wav_exclamation, AudioPlayMode.Background)
                    End If

                Case 4
                    Animat(1) = ImageResizeToIconSize(My.Resources.msgbox_fehler_w256, 16, False)
                    Animat(2) = ImageResizeToIconSize(My.Resources.msgbox_fehler_w256, 20, False)
                    Animat(3) = ImageResizeToIconSize(My.Resources.msgbox_fehler_w256, 24, False)
                    Animat(4) = ImageResizeToIconSize(My.Resources.msgbox_fehler_w256, 28, False)
                    Animat(5) = ImageResizeToIconSize(My.Resources.msgbox_fehler_w256, 32, False)
                    Animat(6) = ImageResizeToIconSize(My.Resources.msgbox_fehler_w256, 36, False)
                    Animat(7) = ImageResizeToIconSize(My.Resources.msgbox_fehler_w256, 40, False)
                    Animat(8) = ImageResizeToIconSize(My.Resources.msgbox_fehler_w256, 44, False)
                    Animat(9) = ImageResizeToIconSize(My.Resources.msgbox_fehler_w256, 48, False)

                    If ASet.f7_chkWav = True Then
                        My.Computer.Audio.Play(My.Resources.wav_critical, AudioPlayMode.Background)
                    End If

                Case Else
                    Animat(1) = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 16, False)
                    Animat(2) = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 20, False)
                    Animat(3) = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 24, False)
                    Animat(4) = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 28, False)
                    Animat(5) = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 32, False)
                    Animat(6) = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 36, False)
                    Animat(7) = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 40, False)
                    Animat(8) = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 44, False)
                    Animat(9) = ImageResizeToIconSize(My.Resources.msgbox_info_w256, 48, False)

                    If ASet.f7_chkWav = True Then
                        My.Computer.Audio.Play(My.Resources.wav_notify, AudioPlayMode.Background)
                    End If
            End Select
        End If

        ' The animation starts from the largest frame and shrinks first, because AniGO is False.
        IcoBox.Image = Animat(9)
        AniZZ = 9
        AniGO = False
        ' Shows and repaints the box at full icon size, then blocks the UI thread for 150 ms
        ' before the pulse begins.
        Me.Visible = True
        Me.Refresh()
        Thread.Sleep(150)
        ' AniPlay is an Async Sub, so control returns here at its first Await while the loop keeps
        ' running through continuations on the UI thread.
        AniPlay()

        On Error GoTo 0
    End Sub

    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        MSG.Answer = OK
        Me.Close()
    End Sub

    Private Sub But_JA_Click(sender As Object, e As EventArgs) Handles But_JA.Click
        MSG.Answer = JA
        Me.Close()
    End Sub

    Private Sub But_NEIN_Click(sender As Object, e As EventArgs) Handles But_NEIN.Click
        MSG.Answer = NEIN
        Me.Close()
    End Sub

    Private Sub But_ABBRUCH_Click(sender As Object, e As EventArgs) Handles But_ABBRUCH.Click
        MSG.Answer = ABBRUCH
        Me.Close()
    End Sub

    Private Sub InfoBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles InfoBox.KeyPress
        ' Discards every typed character so the message text cannot be edited.
        e.Handled = True
    End Sub

    Private Sub InfoBox_MouseClick(sender As Object, e As MouseEventArgs) Handles InfoBox.MouseClick
        ' Clears any selection a click would make in the message text.
        InfoBox.SelectionLength = 0
    End Sub

    Private Sub InfoBox_GotFocus(sender As Object, e As EventArgs) Handles InfoBox.GotFocus
        ' Disables the text box as soon as it gains focus, and LostFocus re-enables it, so the
        ' text box does not stay an active input target.
        InfoBox.Enabled = False
    End Sub

    Private Sub InfoBox_LostFocus(sender As Object, e As EventArgs) Handles InfoBox.LostFocus
        InfoBox.Enabled = True
    End Sub

    ''' <summary>
    ''' Steps AniZZ one frame every 100 ms. Starting from 9 going down, it shows 8 down to 1. At 0
    ''' it jumps to 2 and turns upward, and at 10 it clamps to 9 and turns downward. So frame 9 is
    ''' shown twice at the turn and frame 1 only once.
    ''' </summary>
    Private Async Sub AniPlay()
        Do
            If AniGO = True Then
                AniZZ = AniZZ + 1
            Else
                AniZZ = AniZZ - 1
            End If
            If AniZZ < 1 Then
                AniZZ = 2
                AniGO = True
            End If
            If AniZZ > 9 Then
                AniZZ = 9
                AniGO = False
            End If

            IcoBox.Image = Animat(AniZZ)
            Await Task.Delay(100)
        Loop Until CloseYet = True
    End Sub

End Class
