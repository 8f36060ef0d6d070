''' <summary>
''' Shows a custom message dialog driven by the shared MSG object: Load calls Form92_Read, which
''' takes the title, text, button set (MSG.Button) and icon kind (MSG.IcoArt) from MSG, sizes and
''' centres the form, and places the buttons. Load then focuses the button chosen by MSG.Focus. Each
''' button click or Escape writes its constant into MSG.Answer and closes the form, so callers read
''' MSG.Answer afterwards. While the form is open the icon pulses through nine prepared sizes in
''' AniPlay, which runs until FormClosing sets CloseYet. InWork is True from Load until FormClosing.
''' </summary>
Public Class Form92
    Dim aAnz As Integer
    ''' <summary>
    ''' Holds the icon frames at indices 1 to 9 in ascending size; index 0 is never filled or shown.
    ''' </summary>
    Dim Animat() As Image
    ''' <summary>
    ''' Set only in FormClosing; it is the stop condition of the AniPlay loop.
    ''' </summary>
    Dim CloseYet As Boolean
''' <summary>
''' Index of the frame AniPlay shows, kept between 1 and 9.
''' </summary>
Dim AniZZ As Integer
''' <summary>
''' Direction of the animation: True counts AniZZ up, False counts it down.
''' </summary>
Dim AniGO As Boolean

    Private Sub Form92_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormRE.Cursor = Cursors.Default
        InWork = True

        Form92_Read()
        ' CanFocus guards each branch because buttons hidden or disabled by Form92_Read cannot
        ' take focus; any other MSG.Focus value leaves focus where the form put it.
        Select Case MSG.Focus
            Case 1
                If But_OK.CanFocus Then But_OK.Focus()
            Case 2
                If But_ABBRUCH.CanFocus Then But_ABBRUCH.Focus()
            Case 3
                If But_JA.CanFocus Then But_JA.Focus()
            Case 4
                If But_NEIN.CanFocus Then But_NEIN.Focus()
        End Select
        Me.Visible = True
    End Sub

    Private Sub Form92_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CloseYet = True
        InWork = False
    End Sub

    Private Sub Form92_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape always answers ABBRUCH and closes, even when that button is hidden.
        Select Case e.KeyCode
            Case Keys.Escape
                MSG.Answer = ABBRUCH
                Me.Close()

            ' Enter only records the answer of the focused button; this handler does not close the
            ' form.
            Case Keys.Enter
                If But_OK.Focused Then
                    MSG.Answer = OK
                End If
                If But_JA.Focused Then
                    MSG.Answer = JA
                End If
                If But_NEIN.Focused Then
                    MSG.Answer = NEIN
                End If
                If But_ABBRUCH.Focused Then
                    MSG.Answer = ABBRUCH
                End If

            ' Left and Right only move focus between JA and NEIN; other buttons are not part of
            ' this arrow navigation.
            Case Keys.Left
                If But_NEIN.Focused Then
                    But_JA.Focus()
                End If

            Case Keys.Right
                If But_JA.Focused Then
                    But_NEIN.Focus()
                End If
        End Select
    End Sub

    Private Sub Form92_Read()
        ' Any failing statement is skipped, so a missing control or resource leaves that step
        ' undone instead of stopping the dialog.
        On Error Resume Next

        If MSG.Title = "" Then MSG.Title = My.Application.Info.Title
        Me.Text = MSG.Title

        InfoBox.Text = MSG.Info

        Dim DiffWidth As Integer = 40

        ' GetLineFromCharIndex returns the zero-based line of the last character, so adding 1
        ' gives the line count after wrapping; an empty text counts as one line.
        Dim Lines As Integer = InfoBox.GetLineFromCharIndex(InfoBox.Text.Length) + 1
        ' Each line takes Pos1's height plus 3 pixels, e.g. 3 lines with Pos1.Height 13 give a box
        ' 48 high.
        InfoBox.Height = Lines * (Pos1.Height + 3)
        Dim ClAr As Size


        ' Only single-line text can shrink the form: Pos1 gets the same text and its width is
        ' taken as the text width; multi-line text keeps the current client width.
        If Lines < 2 Then

            Select Case MSG.Button

                Case 1
                    Pos1.Text = InfoBox.Text
                    ' The narrower width is used only if text plus a 40-pixel margin ends before
                    ' InfoBox's right edge, e.g. Left 60, Width 300, Pos1.Width 150 gives 60 + 150
                    ' + 40 = 250, which is below 360, so the client width becomes 250.
                    If InfoBox.Left + Pos1.Width + DiffWidth < InfoBox.Left + InfoBox.Width Then
                        ClAr.Width = InfoBox.Left + Pos1.Width + DiffWidth
                    Else
                        ClAr.Width = Me.ClientSize.Width
                    End If

                Case 2
                    Pos1.Text = InfoBox.Text
                    If InfoBox.Left + Pos1.Width + DiffWidth < InfoBox.Left + InfoBox.Width Then
                        ClAr.Width = InfoBox.Left + Pos1.Width + DiffWidth
                    Else
                        ClAr.Width = Me.ClientSize.Width
                    End If

                Case 3
                    Pos1.Text = InfoBox.Text
                    If InfoBox.Left + Pos1.Width + DiffWidth < InfoBox.Left + InfoBox.Width Then
                        ClAr.Width = InfoBox.Left + Pos1.Width + DiffWidth
                    Else
                        ClAr.Width = Me.ClientSize.Width
                    End If

                Case 4
                    Pos1.Text = InfoBox.Text
                    If InfoBox.Left + Pos1.Width + DiffWidth < InfoBox.Left + InfoBox.Width Then
                        ' Case 4 shows three buttons and adds the 40-pixel margin twice, so the
                        ' example above gives 290.
                        ClAr.Width = InfoBox.Left + Pos1.Width + DiffWidth + DiffWidth
                    Else
                        ClAr.Width = Me.ClientSize.Width
                    End If

                Case Else
                    ClAr.Width = Me.ClientSize.Width
            End Select
        Else
            ClAr.Width = Me.ClientSize.Width
        End If

        ' When the text reaches below the icon the height follows the text; otherwise the height
        ' follows the icon plus 10 pixels and InfoBox is moved so its middle lines up with the
        ' icon's middle.
        If InfoBox.Height + InfoBox.Top > IcoBox.Height + IcoBox.Top Then
            ClAr.Height = InfoBox.Top + InfoBox.Height + Pan_Unten.Height
        Else
            ClAr.Height = IcoBox.Height + IcoBox.Top + 10 + Pan_Unten.Height
            InfoBox.Top = IcoBox.Top + ((IcoBox.Height / 2) - (InfoBox.Height / 2))
        End If

        Me.ClientSize = ClAr

        ' With no parent, or a hidden one, the dialog is centred on the screen's working area;
        ' otherwise on the parent's bounds, which can place it partly off-screen.
        If MSG.Parent Is Nothing OrElse MSG.Parent.Visible = False Then
            Me.Left = (My.Computer.Screen.WorkingArea.Width / 2) - (Me.Width / 2)
            Me.Top = (My.Computer.Screen.WorkingArea.Height / 2) - (Me.Height / 2)
        Else
            Me.Left = MSG.Parent.Left + ((MSG.Parent.Width / 2) - (Me.Width / 2))
            Me.Top = MSG.Parent.Top + ((MSG.Parent.Height / 2) - (Me.Height / 2))
        End If


        ' Pos1, Pos2 and Pos3 only supply locations; each case moves its visible buttons onto them
        ' and gives the first answer button TabIndex 0. Case Else covers 1 and every unknown value
        ' with a single OK button.
        Select Case MSG.Button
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

        ''''' Icon und Animation

        aAnz = 9 'max. Anzahl Bilder.

        ' ReDim with upper bound 9 yields indices 0 to 9; only 1 to 9 are filled below.
        ReDim Animat(aAnz)

        IcoBox.BackColor = Color.White
        Select Case MSG.IcoArt
            Case 2
                ' The same resource is scaled to nine sizes from 16 to 48 in steps of 4; the
                ' IcoArt value only picks which resource is used.
                Animat(1) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 16, False)
                Animat(2) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 20, False)
                Animat(3) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 24, False)
                Animat(4) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 28, False)
                Animat(5) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 32, False)
                Animat(6) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 36, False)
                Animat(7) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 40, False)
                Animat(8) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 44, False)
                Animat(9) = ImageResizeToIconSize(My.Resources.msgbox_frage_w256, 48, False)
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
        End Select

        ' Starts at the largest frame with AniGO False, so the animation first shrinks.
        IcoBox.Image = Animat(9)

        AniZZ = 9
        AniGO = False

        ' The form is shown and painted, then the UI thread sleeps 150 ms so the full-size icon is
        ' seen before the pulsing starts.
        Me.Visible = True
        Me.Refresh()
        System.Threading.Thread.Sleep(150)

        ' AniPlay is not awaited: it returns at its first Await and keeps running on the UI
        ' thread, so Load continues.
        Call AniPlay()

        On Error GoTo 0
    End Sub

    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        ' Each button handler stores its answer before Close, so MSG.Answer is set by the time
        ' FormClosing runs.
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
        ' Marking every key press as handled stops typing into the message text.
        e.Handled = True
    End Sub

    Private Sub InfoBox_MouseClick(sender As Object, e As MouseEventArgs) Handles InfoBox.MouseClick
        ' A click clears any selection so the text never stays highlighted.
        InfoBox.SelectionLength = 0
    End Sub

    Private Sub InfoBox_GotFocus(sender As Object, e As EventArgs) Handles InfoBox.GotFocus
        ' Disabling the box when it gets focus keeps it from staying the focused control;
        ' LostFocus enables it again so the text keeps its normal look.
        InfoBox.Enabled = False
    End Sub

    Private Sub InfoBox_LostFocus(sender As Object, e As EventArgs) Handles InfoBox.LostFocus
        InfoBox.Enabled = True
    End Sub


    Private Async Sub AniPlay()

        ' Each pass waits 100 ms, so the loop ends within one delay after FormClosing sets
        ' CloseYet.
        Do While CloseYet = False

            If AniGO = True Then
                AniZZ += 1
            Else
                AniZZ -= 1
            End If

            ' Falling below 1 jumps to 2 and turns upward; passing 9 clamps to 9 and turns
            ' downward. Starting from 9 this gives 8, 7 … 1, 2 … 9, 9, 8 …, so frame 9 shows twice
            ' at the top turn and frame 1 once at the bottom.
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
        Loop

    End Sub

End Class
