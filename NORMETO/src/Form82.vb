''' <summary>
''' Shows an eight-day agenda, today plus the next seven days, with one panel, date label, weekday
''' label, week label and ListView for each day. Load works out the eight dates, styles each day
''' through Get_WW and fills each list through Get_List. Get_List reads appointments from the global
''' TER array and, if enabled, birthdays from DATA. Selecting a row copies its Tag into the shared
''' Form81_KEY, which Load clears first, so closing without a selection leaves it empty. But_SET
''' instead stores today's date string there. TerminZZ counts the rows added across all eight lists,
''' and Animation_Heute blinks Lab1 until FormClosing sets ZZNameESC.
''' </summary>
Public Class Form82
    Dim Date1 As Date
    Dim Date2 As Date
    Dim Date3 As Date
    Dim Date4 As Date
    Dim Date5 As Date
    Dim Date6 As Date
    Dim Date7 As Date
    Dim Date8 As Date
    Dim TerminZZ As Integer
    Dim ZZNameESC As Boolean
    Dim zzName As Boolean
    Private Sub Form82_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Errors anywhere in the setup do not stop the load; execution continues, and the Err
        ' check near the end shows one message if an error is still recorded.
        On Error Resume Next
        ' Global flag that stays True while this form is open; FormClosing sets it back to False.
        InWork = True
        Form81_KEY = ""
        Form6_Shutdown()
        '.
        If ASet.f1_DarkMode Then
            Me.BackColor = Color.FromArgb(38, 38, 38)
            Panel1.BackColor = Color.FromArgb(77, 77, 77)
            Panel2.BackColor = Color.FromArgb(77, 77, 77)
            Panel3.BackColor = Color.FromArgb(77, 77, 77)
            Panel4.BackColor = Color.FromArgb(77, 77, 77)
            Panel5.BackColor = Color.FromArgb(77, 77, 77)
            Panel6.BackColor = Color.FromArgb(77, 77, 77)
            Panel7.BackColor = Color.FromArgb(77, 77, 77)
            Panel8.BackColor = Color.FromArgb(77, 77, 77)
            ListView1.BackColor = Color.FromArgb(77, 77, 77)
            ListView2.BackColor = Color.FromArgb(77, 77, 77)
            ListView3.BackColor = Color.FromArgb(77, 77, 77)
            ListView4.BackColor = Color.FromArgb(77, 77, 77)
            ListView5.BackColor = Color.FromArgb(77, 77, 77)
            ListView6.BackColor = Color.FromArgb(77, 77, 77)
            ListView7.BackColor = Color.FromArgb(77, 77, 77)
            ListView8.BackColor = Color.FromArgb(77, 77, 77)
            Label1.ForeColor = Color.White
            Label2.ForeColor = Color.White
            Label3.ForeColor = Color.White
            Label4.ForeColor = Color.White
            Label5.ForeColor = Color.White
            Label6.ForeColor = Color.White
            Label7.ForeColor = Color.White
            Label8.ForeColor = Color.White
            LabW1.ForeColor = Color.White
            LabW2.ForeColor = Color.White
            LabW3.ForeColor = Color.White
            LabW4.ForeColor = Color.White
            LabW5.ForeColor = Color.White
            LabW6.ForeColor = Color.White
            LabW7.ForeColor = Color.White
            LabW8.ForeColor = Color.White
            Check7Days.ForeColor = Color.White
            '
            Check7Days.BackColor = Me.BackColor
            Check7Days.ForeColor = Color.White
            '
            But_SET.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_SET.BackColor = Color.FromArgb(70, 70, 70)
            But_SET.ForeColor = Color.White
        End If
        '.
        Check7Days.Checked = ASet.f7_Cal7DaysStart
        ' The order of the images fixes the indexes used in Get_List: index 0 marks holiday rows,
        ' an appointment's Farbe plus 4 picks indexes 4 to 10 (Farbe 2 gives index 6, imgcal22),
        ' and index 11 (imgcal26b) marks birthdays.
        ImageListCal.Images.Clear()
        ImageListCal.Images.Add(My.Resources.imgcal00)
        ImageListCal.Images.Add(My.Resources.imgcal01)
        ImageListCal.Images.Add(My.Resources.imgcal02)
        ImageListCal.Images.Add(My.Resources.imgcal03)
        ImageListCal.Images.Add(My.Resources.imgcal20)
        ImageListCal.Images.Add(My.Resources.imgcal21)
        ImageListCal.Images.Add(My.Resources.imgcal22)
        ImageListCal.Images.Add(My.Resources.imgcal23)
        ImageListCal.Images.Add(My.Resources.imgcal24)
        ImageListCal.Images.Add(My.Resources.imgcal25)
        ImageListCal.Images.Add(My.Resources.imgcal26)
        ImageListCal.Images.Add(My.Resources.imgcal26b)
        ListView1.SmallImageList = ImageListCal
        ListView2.SmallImageList = ImageListCal
        ListView3.SmallImageList = ImageListCal
        ListView4.SmallImageList = ImageListCal
        ListView5.SmallImageList = ImageListCal
        ListView6.SmallImageList = ImageListCal
        ListView7.SmallImageList = ImageListCal
        ListView8.SmallImageList = ImageListCal
        'Spaltenbreite ausgleichen
        ListView1.Columns(0).Text = "."
        ListView2.Columns(0).Text = "."
        ListView3.Columns(0).Text = "."
        ListView4.Columns(0).Text = "."
        ListView5.Columns(0).Text = "."
        ListView6.Columns(0).Text = "."
        ListView7.Columns(0).Text = "."
        ListView8.Columns(0).Text = "."
        '.
        Date1 = Now()
        Date2 = DateAdd(DateInterval.Day, 1, Now())
        Date3 = DateAdd(DateInterval.Day, 2, Now())
        Date4 = DateAdd(DateInterval.Day, 3, Now())
        Date5 = DateAdd(DateInterval.Day, 4, Now())
        Date6 = DateAdd(DateInterval.Day, 5, Now())
        Date7 = DateAdd(DateInterval.Day, 6, Now())
        Date8 = DateAdd(DateInterval.Day, 7, Now())
        '.
        Label1.Text = Date1.ToString.Substring(0, 5)
        Label2.Text = Date2.ToString.Substring(0, 5)
        Label3.Text = Date3.ToString.Substring(0, 5)
        Label4.Text = Date4.ToString.Substring(0, 5)
        Label5.Text = Date5.ToString.Substring(0, 5)
        Label6.Text = Date6.ToString.Substring(0, 5)
        Label7.Text = Date7.ToString.Substring(0, 5)
        Label8.Text = Date8.ToString.Substring(0, 5)
        '.
        Label1.Tag = Date1.ToString.Substring(0, 10)
        Label2.Tag = Date2.ToString.Substring(0, 10)
        Label3.Tag = Date3.ToString.Substring(0, 10)
        Label4.Tag = Date4.ToString.Substring(0, 10)
        Label5.Tag = Date5.ToString.Substring(0, 10)
        Label6.Tag = Date6.ToString.Substring(0, 10)
        Label7.Tag = Date7.ToString.Substring(0, 10)
        Label8.Tag = Date8.ToString.Substring(0, 10)
        '.
        Get_WW(Date1, LabW1, Label1, KwLab1, Panel1, ListView1, True)
        Get_WW(Date2, LabW2, Label2, KwLab2, Panel2, ListView2)
        Get_WW(Date3, LabW3, Label3, KwLab3, Panel3, ListView3)
        Get_WW(Date4, LabW4, Label4, KwLab4, Panel4, ListView4)
        Get_WW(Date5, LabW5, Label5, KwLab5, Panel5, ListView5)
        Get_WW(Date6, LabW6, Label6, KwLab6, Panel6, ListView6)
        Get_WW(Date7, LabW7, Label7, KwLab7, Panel7, ListView7)
        Get_WW(Date8, LabW8, Label8, KwLab8, Panel8, ListView8)
        '.
        Get_List(ListView1, Date1.ToString.Substring(0, 10))
        Get_List(ListView2, Date2.ToString.Substring(0, 10))
        Get_List(ListView3, Date3.ToString.Substring(0, 10))
        Get_List(ListView4, Date4.ToString.Substring(0, 10))
        Get_List(ListView5, Date5.ToString.Substring(0, 10))
        Get_List(ListView6, Date6.ToString.Substring(0, 10))
        Get_List(ListView7, Date7.ToString.Substring(0, 10))
        Get_List(ListView8, Date8.ToString.Substring(0, 10))
        '.
        If TerminZZ = 0 Then LabInfo.Visible = True
        '.
        Animation_Heute()
        '.
        If Err.Number > 0 Then
            Me.Visible = True
            MSG_SHOW(Me, 1, 1, 1, "Die Übersicht konnte nicht korrekt geladen werden.", "")
        End If
        '.
        If ASet.f7_chkWav Then My.Computer.Audio.Play(My.Resources.wav_popup, AudioPlayMode.Background)
        '.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Setting ZZNameESC ends the blink loop at its next check, after the current delay has
    ''' finished.
    ''' </summary>
    Private Sub Form82_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ZZNameESC = True
        InWork = False
    End Sub

    ''' <summary>
    ''' Escape and Enter both just close the form, so Form81_KEY keeps whatever a list selection
    ''' last wrote into it.
    ''' </summary>
    Private Sub Form82_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.Enter Then Me.Close()
    End Sub
    ''' <summary>
    ''' Turning on the seven-day start also clears f7_chkGeburt and forces f7_CalView to True;
    ''' turning it off changes neither setting.
    ''' </summary>
    Private Sub But_SET_Click(sender As Object, e As EventArgs) Handles But_SET.Click
        If Check7Days.Checked Then ASet.f7_chkGeburt = False
        ASet.f7_Cal7DaysStart = Check7Days.Checked
        If ASet.f7_Cal7DaysStart Then ASet.f7_CalView = True
        ' Overrides any list selection with today's ten-character date string from Label1.Tag.
        Form81_KEY = Label1.Tag.ToString
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills one day's list in a fixed order: an optional holiday row, then every TER entry with
    ''' the same date, then matching birthdays. Row tags are "?" for the holiday, a sign plus TER
    ''' index, "|" and GKEY for appointments, and "#" plus the DATA index for birthdays.
    ''' </summary>
    Private Sub Get_List(uList As ListView, uDate As String)
        Dim MyNowDatum As Boolean = True
        On Error Resume Next
        Dim xDate As String, TERMINFEST As String
        Dim i As Integer
        Dim TMinShow As Integer = 0
        Dim uWeekday As Integer
        'ermittle zu dem uDatum den Wochentag (1=Sonntag bis 7=Samstag)
        uWeekday = Weekday(CDate(uDate), FirstDayOfWeek.Sunday)
        'ermittle ggf. einen Feiertag (statischen und ändernden, falls eine Ostergeschichte dabei ist):
        'Gibt es einen Feiertag (statisch oder beweglich)? - Jahreszahl ist Vorgabe
        TERMINFEST = ""
        Dim uSundayOrHoliday As Boolean = False
        ' TERMINFEST and uSundayOrHoliday are reset right before this call, so a day without a
        ' result adds no holiday row.
        Get_Feiertag(uDate, TERMINFEST, uSundayOrHoliday, uWeekday)
        'Eine Sonntag oder Feiertag ist seltbsredend nicht zu vergessen, deshalb prüfe zuerst, ob uDatum ein Sonntag oder Feiertag
        '.
        If TERMINFEST <> "" Then
            Dim FP_MyList As New ListViewItem(New String() {"   ----", TERMINFEST}, 0)
            FP_MyList.Tag = "?"
            FP_MyList.UseItemStyleForSubItems = False
            FP_MyList.ToolTipText = TERMINFEST
            Dim FP_Item As ListViewItem = FP_MyList
            ' The holiday row has image index 0 and is grey when uSundayOrHoliday is set,
            ' otherwise royal blue.
            If uSundayOrHoliday Then
                FP_Item.SubItems(0).ForeColor = Color.DarkGray
                FP_Item.SubItems(1).ForeColor = Color.DarkGray
            Else
                FP_Item.SubItems(0).ForeColor = Color.RoyalBlue
                FP_Item.SubItems(1).ForeColor = Color.RoyalBlue
            End If
            uList.Items.AddRange(New ListViewItem() {FP_Item})
        End If
        '.
        For i = 1 To TPAnz
            'Ermittlung, ob aktuelles Datum einen Termin besitzt. Wenn ja, dann alle Daten zusammen
            If uDate = TER(i).Datum Then
                TerminZZ += 1
                ' MyNowDatum is always True here, so this Select only tests whether Temp is True:
                ' "+" for such entries, "-" for all others.
                Select Case TER(i).Temp
                    Case MyNowDatum
                        xDate = "+" 'für temporäre Termine innerhalb der jeweiligen Liste, für das Icon in der Liste
                    Case Else
                        xDate = "-"
                End Select
                ' Entries marked OneDay show dashes; any other entry shows its time and raises
                ' TMinShow so that the first column is later sized to its content.
                TERMINFEST = "   -----"
                If Not TER(i).OneDay Then
                    TERMINFEST = "   " & CStr(TER(i).Time)
                    TMinShow += 1
                End If
                Dim MyList As New ListViewItem(New String() {TERMINFEST, TER(i).Name}, TER(i).Farbe + 4)
                ' For entry 3 with Temp True, the tag is "+3|" followed by its GKEY.
                MyList.Tag = xDate & CStr(i) & "|" & TER(i).GKEY
                MyList.UseItemStyleForSubItems = False
                Dim Item As ListViewItem = MyList
                uList.Items.AddRange(New ListViewItem() {Item})
            End If
        Next

        Dim MinShow As Boolean = True
        Dim j As Integer
        '.
        If ASet.f8_CalGeb Then
            For j = 1 To DataSumme
                ' Clearing Err for each record confines an error (for example a Geburtstag shorter
                ' than five characters) to that record; the Err check below then skips it.
                Err.Clear()
                ' And does not short-circuit, so all three tests run. Records with no birthday,
                ' with GebChkOFF set to "Y", or with GRA starting with "Papierkorb\" are skipped.
                If DATA(j).Geburtstag <> "" And DATA(j).GebChkOFF <> "Y" And Not DATA(j).GRA.StartsWith("Papierkorb\") Then
                    ' Only day and month are compared, so a birthday matches on this date in any
                    ' year.
                    Dim vglDatum As String = uDate.Substring(0, 5)
                    Dim vglGeburtstag As String = DATA(j).Geburtstag.Substring(0, 5)
                    Dim vglLangdatum As String = uDate.Substring(0, 10)
                    Dim vglName As String = DATA(j).BEZ.Trim
                    Dim vglAlter As String
                    ' With a TodesTag the age is taken at that day and a dagger is appended to the
                    ' name; otherwise the age is taken on the shown day.
                    If DATA(j).TodesTag <> "" Then
                        vglAlter = Get_ExactAge(DATA(j).Geburtstag, DATA(j).TodesTag).ToString
                        vglName &= " †"
                    Else
                        vglAlter = Get_ExactAge(DATA(j).Geburtstag, vglLangdatum).ToString
                    End If
                    If Err.Number = 0 And vglDatum = vglGeburtstag Then
                        TerminZZ += 1
                        TMinShow += 1
                        ' The first column shows the age and the row uses image 11. TMinShow is
                        ' raised so that the age column gets a full width.
                        Dim MyList As New ListViewItem(New String() {"   " & vglAlter, vglName}, 11)
                        MyList.Tag = "#" & CStr(j)
                        MyList.UseItemStyleForSubItems = False
                        Dim Item As ListViewItem = MyList
                        If ASet.f1_DarkMode Then
                            Item.SubItems(0).ForeColor = Color.White
                            Item.SubItems(1).ForeColor = Color.White
                        Else
                            Item.SubItems(0).ForeColor = Color.Black
                            Item.SubItems(1).ForeColor = Color.Black
                        End If
                        Item.ToolTipText = vglName
                        uList.Items.AddRange(New ListViewItem() {Item})
                    End If
                End If
            Next
        End If
        '.
        If uList.Items.Count > 0 Then
            If TMinShow = 0 Then
                uList.Columns(0).Width = 10
            Else
                uList.Columns(0).Width = -1
            End If
            uList.Columns(1).Width = -2
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Sets the weekday abbreviation, colours Sundays, shows the week number on Mondays and on the
    ''' first day, and moves the date and week labels.
    ''' </summary>
    Private Sub Get_WW(uDate As Date, uLab As Label, dLab As Label, kwLab As Label, uPanel As Panel, uList As ListView, Optional isFirst As Boolean = False)
        On Error Resume Next
        Dim mycaption As String, uWeekday As Integer
        uWeekday = Weekday(uDate, FirstDayOfWeek.Sunday)
        ' Weekday with Sunday first gives 1 to 7; Case Else therefore covers 1, Sunday.
        Select Case uWeekday
            Case Is = 2
                mycaption = "Mo"
            Case Is = 3
                mycaption = "Di"
            Case Is = 4
                mycaption = "Mi"
            Case Is = 5
                mycaption = "Do"
            Case Is = 6
                mycaption = "Fr"
            Case Is = 7
                mycaption = "Sa"
            Case Else
                mycaption = "So"
        End Select
        '.
        If mycaption = "So" Then
            If ASet.f1_DarkMode Then
                uPanel.BackColor = Color.FromArgb(128, 128, 128)
                uList.BackColor = Color.FromArgb(128, 128, 128)
                uLab.ForeColor = Color.DarkRed
                dLab.ForeColor = Color.DarkRed
            Else
                uPanel.BackColor = Color.Gainsboro
                uList.BackColor = Color.Gainsboro
                uLab.ForeColor = Color.RoyalBlue
                dLab.ForeColor = Color.RoyalBlue
            End If
        End If
        '.
        Dim Kw As String
        ' If today is a Wednesday, panel 1 shows this week's number and panel 6 (today plus 5, a
        ' Monday) shows the next week's.
        If mycaption = "Mo" Or isFirst Then
            Kw = DatumToKWInt(uDate).ToString
            kwLab.Text = "KW " & Kw
            If ASet.f1_DarkMode Then
                kwLab.ForeColor = Color.Yellow
            Else
                kwLab.ForeColor = Color.Green
            End If
        Else
            kwLab.Text = ""
        End If
        ' These moves are relative to the current position, so they assume Get_WW runs once per
        ' label, as it does in Load.
        dLab.Top -= 2
        kwLab.Top = dLab.Top
        kwLab.Left -= 4

        uLab.Text = mycaption
        On Error GoTo 0
    End Sub
    '.
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        ' Every list copies the Tag of the selected row into Form81_KEY; a deselection does not
        ' clear it, so the last selection stays.
        If e.IsSelected Then Form81_KEY = e.Item.Tag.ToString()
    End Sub
    Private Sub ListView2_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView2.ItemSelectionChanged
        If e.IsSelected Then Form81_KEY = e.Item.Tag.ToString()
    End Sub
    Private Sub ListView3_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView3.ItemSelectionChanged
        If e.IsSelected Then Form81_KEY = e.Item.Tag.ToString()
    End Sub
    Private Sub ListView4_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView4.ItemSelectionChanged
        If e.IsSelected Then Form81_KEY = e.Item.Tag.ToString()
    End Sub
    Private Sub ListView5_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView5.ItemSelectionChanged
        If e.IsSelected Then Form81_KEY = e.Item.Tag.ToString()
    End Sub
    Private Sub ListView6_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView6.ItemSelectionChanged
        If e.IsSelected Then Form81_KEY = e.Item.Tag.ToString()
    End Sub
    Private Sub ListView7_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView7.ItemSelectionChanged
        If e.IsSelected Then Form81_KEY = e.Item.Tag.ToString()
    End Sub
    Private Sub ListView8_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView8.ItemSelectionChanged
        If e.IsSelected Then Form81_KEY = e.Item.Tag.ToString()
    End Sub
    ''' <summary>
    ''' A double-click closes the form, keeping the key that the click's selection just stored.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        Me.Close()
    End Sub
    Private Sub ListView2_DoubleClick(sender As Object, e As EventArgs) Handles ListView2.DoubleClick
        Me.Close()
    End Sub
    Private Sub ListView3_DoubleClick(sender As Object, e As EventArgs) Handles ListView3.DoubleClick
        Me.Close()
    End Sub
    Private Sub ListView4_DoubleClick(sender As Object, e As EventArgs) Handles ListView4.DoubleClick
        Me.Close()
    End Sub
    Private Sub ListView5_DoubleClick(sender As Object, e As EventArgs) Handles ListView5.DoubleClick
        Me.Close()
    End Sub
    Private Sub ListView6_DoubleClick(sender As Object, e As EventArgs) Handles ListView6.DoubleClick
        Me.Close()
    End Sub
    Private Sub ListView7_DoubleClick(sender As Object, e As EventArgs) Handles ListView7.DoubleClick
        Me.Close()
    End Sub
    Private Sub ListView8_DoubleClick(sender As Object, e As EventArgs) Handles ListView8.DoubleClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Starts with zzName False: after 400 ms Lab1 is shown, after 1800 ms more it is hidden, and
    ''' so on in a 2.2-second cycle. ZZNameESC is only checked after each delay.
    ''' </summary>
    Private Async Sub Animation_Heute()
        Do
            If zzName Then
                Await Task.Delay(1800)
                Lab1.Visible = False
                zzName = False
            Else
                Await Task.Delay(400)
                Lab1.Visible = True
                zzName = True
            End If
        Loop Until ZZNameESC
    End Sub
End Class
