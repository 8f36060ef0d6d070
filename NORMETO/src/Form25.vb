''' <summary>
''' Lets the user pick a clock time in "HH:mm" form by clicking hour and minute labels, using the
''' shared Grund object both as input and as the place the result is returned. On load it applies
''' colours from Grund.ASet, clears the Grund.ANT25 flag and splits the stored Grund.ANT25Time into
''' the Stunden and Minuten fields. Each label's MouseDown handler replaces one of the two fields
''' with that label's text and calls OK_Enabled, which rebuilds the displayed time and enables OK
''' only when it differs from the stored value. Pressing OK writes the time back and sets
''' Grund.ANT25 to True, while Escape or the cancel button close the form with the flag still False,
''' so the flag tells whether a new time was confirmed.
''' </summary>
Public Class Form25

    ''' <summary>
    ''' Hour part of the chosen time, as text. It starts at "00" and changes only when the load step
    ''' parses a well-formed stored time or when an hour label is pressed.
    ''' </summary>
    Dim Stunden As String = "00"
    ''' <summary>
    ''' Minute part, under the same rules. Hours and minutes are kept in separate fields, so
    ''' choosing an hour keeps the current minutes and the reverse.
    ''' </summary>
    Dim Minuten As String = "00"

    Private Sub Form25_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caption is replaced only when a description is set; otherwise the caption set in the
        ' designer stays.
        If Grund.ANT25Bez <> "" Then Me.Text = Grund.ANT25Bez + " - Uhrzeit ..."
        Me.BackColor = Grund.ASet.f7_Color3

        ' Both labels take their text colour from the shared settings whatever the dark-mode
        ' setting is.
        Label1.ForeColor = Grund.ASet.f7_Color1
        Label2.ForeColor = Grund.ASet.f7_Color1

        ' Dark mode sets fixed grey shades on the panel and both buttons. In light mode only the
        ' panel changes, so the buttons keep their designer colours.
        If Grund.ASet.f1_DarkMode = True Then
            Panel1.BackColor = Color.FromArgb(10, 10, 10)
            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_OK.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
        Else
            Panel1.BackColor = Color.White
        End If

        ' The flag is reset each time the form opens, so a confirmation from an earlier session
        ' cannot carry over. Only But_OK_Click sets it back to True.
        Grund.ANT25 = False
        ' This raw value is shown only briefly, because OK_Enabled at the end of the load rebuilds
        ' the text from Stunden and Minuten.
        Text_Time.Text = Grund.ANT25Time
        If Grund.ANT25Time <> "" Then
            ' Only an exact "HH:mm" shape is split: five characters with the colon at 1-based
            ' position 3. For "07:30", Mid gives Stunden "07" and Minuten "30". A value like
            ' "7:30" has length 4, so both parts stay "00". The digits themselves are not checked.
            If Grund.ANT25Time.Length = 5 Then
                If Mid(Grund.ANT25Time, 3, 1) = ":" Then
                    Stunden = Mid(Grund.ANT25Time, 1, 2)
                    Minuten = Mid(Grund.ANT25Time, 4, 2)
                End If
            End If
        End If
        ' Shows the parsed time and sets the state of OK. For a stored "07:30" the rebuilt text
        ' equals the stored value, so OK starts disabled. For "7:30" the rebuilt "00:00" differs,
        ' so OK starts enabled.
        OK_Enabled()
    End Sub

    ''' <summary>
    ''' Escape closes without touching Grund, the same as the cancel button, so Grund.ANT25 stays
    ''' False.
    ''' </summary>
    Private Sub Form25_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Text_Time always holds the text built by OK_Enabled, so the value written back is the
    ''' "HH:mm" composed from the two fields.
    ''' </summary>
    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        Grund.ANT25Time = Text_Time.Text
        ' Together, the stored time and this flag are the form's result.
        Grund.ANT25 = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Cancel leaves Grund.ANT25Time unchanged and Grund.ANT25 False.
    ''' </summary>
    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called after every change of Stunden or Minuten and once on load. After load it is the only
    ''' place that writes Text_Time, and it is the only place that changes But_OK.Enabled.
    ''' </summary>
    Private Sub OK_Enabled()
        Text_Time.Text = Stunden + ":" + Minuten
        ' The comparison is against the value stored when the form opened, which is overwritten
        ' only on OK. Choosing the original hour and minute again therefore disables OK. For
        ' example, with a stored "07:30", picking 08 enables OK and picking 07 again disables it.
        If Text_Time.Text <> Grund.ANT25Time Then
            But_OK.Enabled = True
        Else
            But_OK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Gives a label a pressed look while the mouse button is held down; it is paired with
    ''' Color_MouseUp.
    ''' </summary>
    Private Sub Color_MouseDown(uLabel As Label)
        uLabel.BackColor = Color.Gray
        uLabel.ForeColor = Color.White
    End Sub
    ''' <summary>
    ''' Restores fixed light colours (WhiteSmoke background, black text) regardless of dark mode, so
    ''' every label looks like this after it has been clicked once.
    ''' </summary>
    Private Sub Color_MouseUp(uLabel As Label)
        uLabel.BackColor = Color.WhiteSmoke
        uLabel.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Each hour label follows the same order: store its text as the hour, rebuild the time and OK
    ''' state, then show the pressed colour. The field must change before OK_Enabled runs, or the
    ''' display would lag one click behind.
    ''' </summary>
    Private Sub BezS01_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS01.MouseDown
        ' The hour is whatever text the label shows. If a label showed a single character such as
        ' "8", the result "8:30" would have length 4 and would not be split into hour and minute
        ' when the form next opens.
        Stunden = BezS01.Text
        OK_Enabled()
        Color_MouseDown(BezS01)
    End Sub

    ''' <summary>
    ''' Releasing the button only resets the colours; the chosen hour is kept.
    ''' </summary>
    Private Sub BezS01_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS01.MouseUp
        Color_MouseUp(BezS01)
    End Sub

    ''' <summary>
    ''' Same store, rebuild and highlight sequence as every other hour label, differing only in
    ''' which label supplies the text.
    ''' </summary>
    Private Sub BezS02_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS02.MouseDown
        Stunden = BezS02.Text
        OK_Enabled()
        Color_MouseDown(BezS02)
    End Sub

    Private Sub BezS02_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS02.MouseUp
        Color_MouseUp(BezS02)
    End Sub

    Private Sub BezS03_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS03.MouseDown
        Stunden = BezS03.Text
        OK_Enabled()
        Color_MouseDown(BezS03)
    End Sub

    Private Sub BezS03_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS03.MouseUp
        Color_MouseUp(BezS03)
    End Sub

    Private Sub BezS04_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS04.MouseDown
        Stunden = BezS04.Text
        OK_Enabled()
        Color_MouseDown(BezS04)
    End Sub

    Private Sub BezS04_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS04.MouseUp
        Color_MouseUp(BezS04)
    End Sub

    Private Sub BezS05_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS05.MouseDown
        Stunden = BezS05.Text
        OK_Enabled()
        Color_MouseDown(BezS05)
    End Sub

    Private Sub BezS05_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS05.MouseUp
        Color_MouseUp(BezS05)
    End Sub

    Private Sub BezS06_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS06.MouseDown
        Stunden = BezS06.Text
        OK_Enabled()
        Color_MouseDown(BezS06)
    End Sub

    Private Sub BezS06_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS06.MouseUp
        Color_MouseUp(BezS06)
    End Sub

    Private Sub BezS07_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS07.MouseDown
        Stunden = BezS07.Text
        OK_Enabled()
        Color_MouseDown(BezS07)
    End Sub

    Private Sub BezS07_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS07.MouseUp
        Color_MouseUp(BezS07)
    End Sub

    Private Sub BezS08_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS08.MouseDown
        Stunden = BezS08.Text
        OK_Enabled()
        Color_MouseDown(BezS08)
    End Sub

    Private Sub BezS08_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS08.MouseUp
        Color_MouseUp(BezS08)
    End Sub

    Private Sub BezS09_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS09.MouseDown
        Stunden = BezS09.Text
        OK_Enabled()
        Color_MouseDown(BezS09)
    End Sub

    Private Sub BezS09_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS09.MouseUp
        Color_MouseUp(BezS09)
    End Sub

    Private Sub BezS10_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS10.MouseDown
        Stunden = BezS10.Text
        OK_Enabled()
        Color_MouseDown(BezS10)
    End Sub

    Private Sub BezS10_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS10.MouseUp
        Color_MouseUp(BezS10)
    End Sub

    Private Sub BezS11_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS11.MouseDown
        Stunden = BezS11.Text
        OK_Enabled()
        Color_MouseDown(BezS11)
    End Sub

    Private Sub BezS11_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS11.MouseUp
        Color_MouseUp(BezS11)
    End Sub

    Private Sub BezS12_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS12.MouseDown
        Stunden = BezS12.Text
        OK_Enabled()
        Color_MouseDown(BezS12)
    End Sub

    Private Sub BezS12_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS12.MouseUp
        Color_MouseUp(BezS12)
    End Sub

    Private Sub BezS13_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS13.MouseDown
        Stunden = BezS13.Text
        OK_Enabled()
        Color_MouseDown(BezS13)
    End Sub

    Private Sub BezS13_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS13.MouseUp
        Color_MouseUp(BezS13)
    End Sub

    Private Sub BezS14_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS14.MouseDown
        Stunden = BezS14.Text
        OK_Enabled()
        Color_MouseDown(BezS14)
    End Sub

    Private Sub BezS14_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS14.MouseUp
        Color_MouseUp(BezS14)
    End Sub

    Private Sub BezS15_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS15.MouseDown
        Stunden = BezS15.Text
        OK_Enabled()
        Color_MouseDown(BezS15)
    End Sub

    Private Sub BezS15_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS15.MouseUp
        Color_MouseUp(BezS15)
    End Sub

    Private Sub BezS16_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS16.MouseDown
        Stunden = BezS16.Text
        OK_Enabled()
        Color_MouseDown(BezS16)
    End Sub

    Private Sub BezS16_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS16.MouseUp
        Color_MouseUp(BezS16)
    End Sub

    Private Sub BezS17_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS17.MouseDown
        Stunden = BezS17.Text
        OK_Enabled()
        Color_MouseDown(BezS17)
    End Sub

    Private Sub BezS17_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS17.MouseUp
        Color_MouseUp(BezS17)
    End Sub

    Private Sub BezS18_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS18.MouseDown
        Stunden = BezS18.Text
        OK_Enabled()
        Color_MouseDown(BezS18)
    End Sub

    Private Sub BezS18_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS18.MouseUp
        Color_MouseUp(BezS18)
    End Sub

    Private Sub BezS19_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS19.MouseDown
        Stunden = BezS19.Text
        OK_Enabled()
        Color_MouseDown(BezS19)
    End Sub

    Private Sub BezS19_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS19.MouseUp
        Color_MouseUp(BezS19)
    End Sub

    Private Sub BezS20_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS20.MouseDown
        Stunden = BezS20.Text
        OK_Enabled()
        Color_MouseDown(BezS20)
    End Sub

    Private Sub BezS20_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS20.MouseUp
        Color_MouseUp(BezS20)
    End Sub

    Private Sub BezS21_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS21.MouseDown
        Stunden = BezS21.Text
        OK_Enabled()
        Color_MouseDown(BezS21)
    End Sub

    Private Sub BezS21_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS21.MouseUp
        Color_MouseUp(BezS21)
    End Sub

    Private Sub BezS22_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS22.MouseDown
        Stunden = BezS22.Text
        OK_Enabled()
        Color_MouseDown(BezS22)
    End Sub

    Private Sub BezS22_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS22.MouseUp
        Color_MouseUp(BezS22)
    End Sub

    Private Sub BezS23_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS23.MouseDown
        Stunden = BezS23.Text
        OK_Enabled()
        Color_MouseDown(BezS23)
    End Sub

    Private Sub BezS23_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS23.MouseUp
        Color_MouseUp(BezS23)
    End Sub

    ''' <summary>
    ''' The 00 label works like the others. Together, the hour handlers cover the labels BezS00
    ''' through BezS23.
    ''' </summary>
    Private Sub BezS00_MouseDown(sender As Object, e As MouseEventArgs) Handles BezS00.MouseDown
        Stunden = BezS00.Text
        OK_Enabled()
        Color_MouseDown(BezS00)
    End Sub

    Private Sub BezS00_MouseUp(sender As Object, e As MouseEventArgs) Handles BezS00.MouseUp
        Color_MouseUp(BezS00)
    End Sub


    ''' <summary>
    ''' Minute labels mirror the hour labels but write to Minuten. Only the twelve labels BezM00 to
    ''' BezM55, in steps of five, have handlers, so any other minute value can come only from the
    ''' stored time parsed on load.
    ''' </summary>
    Private Sub BezM05_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM05.MouseDown
        Minuten = BezM05.Text
        OK_Enabled()
        Color_MouseDown(BezM05)
    End Sub

    Private Sub BezM05_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM05.MouseUp
        Color_MouseUp(BezM05)
    End Sub

    Private Sub BezM10_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM10.MouseDown
        Minuten = BezM10.Text
        OK_Enabled()
        Color_MouseDown(BezM10)
    End Sub

    Private Sub BezM10_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM10.MouseUp
        Color_MouseUp(BezM10)
    End Sub

    Private Sub BezM15_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM15.MouseDown
        Minuten = BezM15.Text
        OK_Enabled()
        Color_MouseDown(BezM15)
    End Sub

    Private Sub BezM15_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM15.MouseUp
        Color_MouseUp(BezM15)
    End Sub

    Private Sub BezM20_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM20.MouseDown
        Minuten = BezM20.Text
        OK_Enabled()
        Color_MouseDown(BezM20)
    End Sub

    Private Sub BezM20_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM20.MouseUp
        Color_MouseUp(BezM20)
    End Sub

    Private Sub BezM25_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM25.MouseDown
        Minuten = BezM25.Text
        OK_Enabled()
        Color_MouseDown(BezM25)
    End Sub

    Private Sub BezM25_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM25.MouseUp
        Color_MouseUp(BezM25)
    End Sub

    Private Sub BezM30_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM30.MouseDown
        Minuten = BezM30.Text
        OK_Enabled()
        Color_MouseDown(BezM30)
    End Sub

    Private Sub BezM30_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM30.MouseUp
        Color_MouseUp(BezM30)
    End Sub

    Private Sub BezM35_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM35.MouseDown
        Minuten = BezM35.Text
        OK_Enabled()
        Color_MouseDown(BezM35)
    End Sub

    Private Sub BezM35_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM35.MouseUp
        Color_MouseUp(BezM35)
    End Sub

    Private Sub BezM40_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM40.MouseDown
        Minuten = BezM40.Text
        OK_Enabled()
        Color_MouseDown(BezM40)
    End Sub

    Private Sub BezM40_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM40.MouseUp
        Color_MouseUp(BezM40)
    End Sub

    Private Sub BezM45_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM45.MouseDown
        Minuten = BezM45.Text
        OK_Enabled()
        Color_MouseDown(BezM45)
    End Sub

    Private Sub BezM45_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM45.MouseUp
        Color_MouseUp(BezM45)
    End Sub

    Private Sub BezM50_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM50.MouseDown
        Minuten = BezM50.Text
        OK_Enabled()
        Color_MouseDown(BezM50)
    End Sub

    Private Sub BezM50_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM50.MouseUp
        Color_MouseUp(BezM50)
    End Sub

    Private Sub BezM55_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM55.MouseDown
        Minuten = BezM55.Text
        OK_Enabled()
        Color_MouseDown(BezM55)
    End Sub

    Private Sub BezM55_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM55.MouseUp
        Color_MouseUp(BezM55)
    End Sub

    ''' <summary>
    ''' Picking this label while the hour stays unchanged turns, for example, "07:30" into "07:00".
    ''' </summary>
    Private Sub BezM00_MouseDown(sender As Object, e As MouseEventArgs) Handles BezM00.MouseDown
        Minuten = BezM00.Text
        OK_Enabled()
        Color_MouseDown(BezM00)
    End Sub

    ''' <summary>
    ''' As with every label, releasing the button restores the colours and leaves Minuten unchanged.
    ''' </summary>
    Private Sub BezM00_MouseUp(sender As Object, e As MouseEventArgs) Handles BezM00.MouseUp
        Color_MouseUp(BezM00)
    End Sub

End Class
