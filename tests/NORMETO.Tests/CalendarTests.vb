Imports NORMETO
Imports NORMETO.Grund

''' <summary>
''' Calendar and birthday jobs of the main window, run through Form1's own code; Form81 and the
''' other dialogs are answered through the harness.
''' </summary>
Public Class CalendarTests
    ''' <summary>
    ''' A fresh program with two contacts made in Form2 (Anna's birthday in two days, Bert's three
    ''' days ago) and the calendar shown for a year from today.
    ''' </summary>
    Private Shared Function Cal() As Form1
        Fresh()
        ' A new process starts without appointments; in this one they stay from the last test.
        TPAnz = 0 : TER = Nothing : DataCal_Edit = False
        ' Registered before Main, so a Form11 that the start opens is closed and Main can return
        ' the main window.
        Answer(Of Form11)(Sub(d) d.Close())
        Dim f = Main()
        ' Each tuple is a name and a birthday built from the day and month only plus a fixed year,
        ' so the date stays valid even when the shifted day falls in another year; for a today of
        ' 10 June, Anna gets "12.06.1980" and Bert "07.06.1975".
        For Each c In {("Anna Muster", Format(Now.AddDays(2), "dd.MM.") & "1980"), ("Bert Beispiel", Format(Now.AddDays(-3), "dd.MM.") & "1975")}
            Answer(Of Form2)(Sub(d)
                                 ' Pumps messages until Form2 sets its isStartFull field, so the
                                 ' name and birthday are typed in only after Form2 has finished
                                 ' starting.
                                 Do Until CBool(Field(d, "isStartFull")) : Application.DoEvents() : Loop
                                 d.FileText.Text = c.Item1
                                 d.Text61.Text = c.Item2
                                 ' The save handler is called directly, so the contact is stored
                                 ' without Form2's buttons.
                                 Invoke(d, "But_SET_Click", d, EventArgs.Empty)
                             End Sub)
            ' Each pass registers one Form2 answer before Intern_New, so every call finds its own
            ' answer waiting.
            UI(Sub() Invoke(f, "Intern_New"))
        Next
        ' With 365 days, Bert's next birthday, three days short of a year away, still falls inside
        ' the window, as does Neujahr.
        ASet.f8_CalAnzDays = 365
        ' Intern_CalONOFF switches the calendar between on and off; here the calendar starts off,
        ' so this call shows it.
        UI(Sub() Invoke(f, "Intern_CalONOFF"))
        Return f
    End Function

    ''' <summary>
    ''' First throws when no row matches, so a missing row fails the test here.
    ''' </summary>
    Private Shared Sub Pick(f As Form1, row As Func(Of ListViewItem, Boolean))
        UI(Sub() f.ListCal.Items.Cast(Of ListViewItem).First(row).Selected = True)
    End Sub

    ''' <summary>Time and text of the calendar rows whose tag starts with kind.</summary>
    Private Shared Function Rows(f As Form1, kind As String) As List(Of String)
        ' Tags start with a kind mark: "-" appointments, "+" repeats, "#" birthdays, "?" holidays,
        ' "*" day rows, "~" month rows; an entry without time gives a leading space, as in "
        ' Zahnarzt".
        Return UI(Function() f.ListCal.Items.Cast(Of ListViewItem).Where(Function(i) i.Tag.ToString.StartsWith(kind)).
                      Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text).ToList())
    End Function

    ''' <summary>The "new appointment" command on the row of day, with Form81 filled by fill.</summary>
    Private Shared Sub NewEntry(f As Form1, day As Date, fill As Action(Of Form81))
        ' The new entry is made on the selected day row, whose tag is "*" and the date.
        Pick(f, Function(i) i.Tag.ToString = "*" & Format(day, "dd.MM.yyyy"))
        ' Run after the answer returns, so a dialog that fill opens (Form25) is answered too.
        Answer(Of Form81)(Sub(d) d.BeginInvoke(Sub()
                                                   ' Fill runs before OK, so Form81 reads the filled
                                                   ' values when it takes them over.
                                                   fill(d)
                                                   d.ButOK.PerformClick()
                                               End Sub))
        ' Intern_CalNew opens Form81, which the queued answer above fills and confirms.
        UI(Sub() Invoke(f, "Intern_CalNew"))
    End Sub

    Private Shared Function Stored() As IEnumerable(Of TERM)
        ' TER(0) is not an entry, and Temp entries are the repeats made for the list, so only
        ' stored entries are counted.
        Return TER.Skip(1).Where(Function(t) Not t.Temp)
    End Function

    <Fact>
    Public Sub NewAppointmentFromForm81ShowsInTheCalendar()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d) d.TB1.Text = "Zahnarzt")
        Dim t = Stored().Single()
        ' A plain new entry has no time, is a one-day entry without interval, and gets
        ' IntervalMonth 2.
        Assert.Equal({"Zahnarzt", Format(Now, "dd.MM.yyyy"), "", "True", "0", "2"}, {t.Name, t.Datum, t.Time, CStr(t.OneDay), CStr(t.Interval), CStr(t.IntervalMonth)})
        ' The sort key is the date as yyyyMMdd, then 0000 for the missing time, then the name.
        Assert.Equal(Format(Now, "yyyyMMdd") & "0000Zahnarzt", t.SortT)
        ' The key of a new entry also ends up in KeyOne and in the shared Form81_KEY.
        Assert.Equal(t.GKEY, t.KeyOne)
        Assert.Equal(t.GKEY, Form81_KEY)
        Assert.True(DataCal_Edit)
        Assert.Equal({" Zahnarzt"}, Rows(f, "-"))
    End Sub

    <Fact>
    Public Sub EditInForm81ChangesTheEntryInPlace()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d) d.TB1.Text = "Zahnarzt")
        ' Kept so the check below proves that the edit keeps the same GKEY and changes the entry
        ' in place.
        Dim key = Form81_KEY
        Pick(f, Function(i) i.SubItems(2).Text = "Zahnarzt")
        Answer(Of Form81)(Sub(d)
                              d.TB1.Text = "Zahnarzt Dr. Weiß"
                              ' Colour choice 2 is stored as Farbe 2; the list row then shows
                              ' image 6.
                              d.CB2.SelectedIndex = 2
                              d.ButOK.PerformClick()
                          End Sub)
        UI(Sub() Invoke(f, "Intern_CalEdit"))
        Dim t = Stored().Single()
        Assert.Equal({"Zahnarzt Dr. Weiß", key, "2"}, {t.Name, t.GKEY, CStr(t.Farbe)})
        Assert.Equal("Zahnarzt Dr. Weiß 6", UI(Function() f.ListCal.SelectedItems(0).SubItems(2).Text & " " & f.ListCal.SelectedItems(0).ImageIndex))
    End Sub

    <Fact>
    Public Sub EscapeInForm81ChangesNothing()
        Dim f = Cal()
        Pick(f, Function(i) i.Tag.ToString = "*" & Format(Now, "dd.MM.yyyy"))
        Answer(Of Form81)(Sub(d)
                              d.TB1.Text = "Zahnarzt"
                              ' Escape goes through Form81's own KeyDown handler, so the cancel
                              ' path is tested, not just a closed window.
                              Invoke(d, "Form81_KeyDown", d, New KeyEventArgs(Keys.Escape))
                          End Sub)
        UI(Sub() Invoke(f, "Intern_CalNew"))
        ' Cancel leaves no OK flag, does not leave InWork set, and stores no entry.
        Assert.False(Form81_OK)
        Assert.False(InWork)
        Assert.Equal(0, TPAnz)
    End Sub

    <Fact>
    Public Sub WeeklyAppointmentRepeatsAndARepeatEditsItsSeries()
        Dim f = Cal()
        NewEntry(f, Now.AddDays(1), Sub(d)
                                        d.TB1.Text = "Sport"
                                        ' Choice 2 of CB1 is the weekly repeat.
                                        d.CB1.SelectedIndex = 2
                                        ' Registered inside fill before But_Time is clicked, so it
                                        ' answers the Form25 that the button opens: the hour 18
                                        ' and minute 30 fields are chosen by their mouse handlers.
                                        Answer(Of Form25)(Sub(t)
                                                              Invoke(t, "BezS18_MouseDown", t.BezS18, Nothing)
                                                              Invoke(t, "BezM30_MouseDown", t.BezM30, Nothing)
                                                              t.But_OK.PerformClick()
                                                          End Sub)
                                        d.But_Time.PerformClick()
                                    End Sub)
        ' Starting tomorrow, the weekly repeat gives a Temp entry seven days later, on day 8, at
        ' 18:30.
        Assert.Contains(TER, Function(t) t.Temp AndAlso t.Datum = Format(Now.AddDays(8), "dd.MM.yyyy") AndAlso t.Time = "18:30")
        Assert.Contains("18:30 Sport", Rows(f, "+"))
        ' A repeat row stands for its stored entry: that one is edited.
        Pick(f, Function(i) i.Tag.ToString.StartsWith("+"))
        Answer(Of Form81)(Sub(d)
                              d.TB1.Text = "Verein"
                              d.ButOK.PerformClick()
                          End Sub)
        ' Editing from a repeat row renames the stored entry, which keeps its own start date,
        ' tomorrow, and all repeat rows follow it.
        UI(Sub() Invoke(f, "Intern_CalEdit"))
        Assert.Equal("Verein " & Format(Now.AddDays(1), "dd.MM.yyyy"), Stored().Select(Function(t) t.Name & " " & t.Datum).Single())
        Assert.All(Rows(f, "+"), Sub(r) Assert.Equal("18:30 Verein", r))
    End Sub

    <Fact>
    Public Sub YearlyAppointmentOn29FebruaryRepeatsOn28February()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d)
                             d.TB1.Text = "Schalttag"
                             ' A 29 February with yearly repeat (choice 1 of CB1).
                             d.DTP1.Value = New Date(2028, 2, 29)
                             d.CB1.SelectedIndex = 1
                         End Sub)
        ' The next year has no 29 February, so the repeat falls on 28 February.
        Assert.Contains(TER, Function(t) t.Datum = "28.02.2029")
        Assert.NotEmpty(Rows(f, "*"))
    End Sub

    <Fact>
    Public Sub CalendarOffSavesAndOnReadsBack()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d) d.TB1.Text = "Zahnarzt")
        ' Switching off hides the panel and saves; TER is then cleared, so switching on again must
        ' read the entry back from the file.
        UI(Sub() Invoke(f, "Intern_CalONOFF"))
        Assert.False(UI(Function() f.PanelCal.Visible))
        TPAnz = 0 : TER = Nothing
        UI(Sub() Invoke(f, "Intern_CalONOFF"))
        Assert.Equal({" Zahnarzt"}, Rows(f, "-"))
        ' The context menu's off command also clears the calendar view setting.
        UI(Sub() Invoke(f, "ContextC_CalOff_Click", Nothing, EventArgs.Empty))
        Assert.False(ASet.f7_CalView)
        Assert.False(UI(Function() f.PanelCal.Visible))
    End Sub

    <Fact>
    Public Sub AppointmentIsStillThereAfterARestart()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d) d.TB1.Text = "Zahnarzt")
        ' The window is disposed and the default Form1 instance cleared, so Main builds a new
        ' window.
        UI(Sub()
               f.Close()
               f.Dispose()
               NORMETO.My.MyProject.Forms.Form1 = Nothing
           End Sub)
        ' Cleared, so the row can come only from what the first window stored.
        TPAnz = 0 : TER = Nothing
        f = Main()
        Assert.Equal({" Zahnarzt"}, Rows(f, "-"))
    End Sub

    <Fact>
    Public Sub DeletingTheLastAppointmentIsSaved()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d) d.TB1.Text = "Zahnarzt")
        ' Saved first, so the file holds the entry and the deletion must be saved as well.
        UI(Sub() Invoke(f, "Calender_Save"))
        Pick(f, Function(i) i.SubItems(2).Text = "Zahnarzt")
        ' Answers the delete question with yes.
        AnswerMsg(JA)
        UI(Sub() Invoke(f, "Intern_CalDelete"))
        Assert.Empty(Rows(f, "-"))
        ' Off and on again goes through save and read; no entry comes back.
        UI(Sub() Invoke(f, "Intern_CalONOFF"))
        UI(Sub() Invoke(f, "Intern_CalONOFF"))
        Assert.Equal(0, TPAnz)
    End Sub

    <Fact>
    Public Sub DeleteOnARepeatRemovesTheWholeSeries()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d) d.TB1.Text = "Zahnarzt")
        NewEntry(f, Now, Sub(d)
                             d.TB1.Text = "Sport"
                             d.CB1.SelectedIndex = 2
                         End Sub)
        ' The repeat row belongs to the weekly Sport series; deleting it removes the series and
        ' every repeat row, leaving Zahnarzt alone.
        Pick(f, Function(i) i.Tag.ToString.StartsWith("+"))
        AnswerMsg(JA)
        UI(Sub() Invoke(f, "Intern_CalDelete"))
        Assert.Equal({" Zahnarzt"}, Rows(f, "-").Concat(Rows(f, "+")))
    End Sub

    <Fact>
    Public Sub DeletingAOneOffLeavesTheRepeatRowsOnTheirSeries()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d)
                             d.TB1.Text = "Miete"
                             d.CB1.SelectedIndex = 2
                         End Sub)
        NewEntry(f, Now, Sub(d) d.TB1.Text = "Zahnarzt")
        Pick(f, Function(i) i.SubItems(2).Text = "Zahnarzt")
        AnswerMsg(JA)
        UI(Sub() Invoke(f, "Intern_CalDelete"))
        ' After the one-off is deleted the entry indices shift; selecting a repeat row must still
        ' set Form81_Index to its series.
        Pick(f, Function(i) i.Tag.ToString.StartsWith("+"))
        Assert.Equal("Miete", TER(Form81_Index).Name)
    End Sub

    <Fact>
    Public Sub DeleteOldRemovesSingleEntriesOlderThanAYear()
        Dim f = Cal()
        ' Each tuple is a name, a day offset and a repeat choice: Alt is single and 400 days old,
        ' Serie is yearly and as old, Neu is today.
        For Each e In {("Alt", -400, 0), ("Serie", -400, 1), ("Neu", 0, 0)}
            NewEntry(f, Now, Sub(d)
                                 d.TB1.Text = e.Item1
                                 d.DTP1.Value = Now.AddDays(e.Item2)
                                 d.CB1.SelectedIndex = e.Item3
                             End Sub)
        Next
        ' Yes for the delete question, then OK for the message that follows.
        AnswerMsg(JA)
        AnswerMsg(OK)
        UI(Sub() Invoke(f, "Intern_CalDeleteOld"))
        ' Only the single entry older than a year is removed; the yearly series stays.
        Assert.Equal({"Neu", "Serie"}, Stored().Select(Function(t) t.Name).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub AStoredEntryWithoutDateIsDroppedAndMarksNoEntryOld()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d) d.TB1.Text = "Neu")
        ' An entry with an empty date is put right after TER(0), and TPAnz is raised so saving
        ' counts it.
        TER = {TER(0), New TERM With {.GKEY = "leer", .Name = "Leer", .Datum = ""}}.Concat(TER.Skip(1)).ToArray()
        TPAnz += 1
        UI(Sub() Invoke(f, "Calender_Save"))
        TPAnz = 0 : TER = Nothing
        UI(Sub() Invoke(f, "Calender_Open"))
        Assert.Equal({"Neu"}, Stored().Select(Function(t) t.Name))
        ' The empty date is dropped on reading and does not make the delete-old command available.
        Assert.False(UI(Function() f.ContextC_CalTerDeleteOld.Available))
    End Sub

    <Fact>
    Public Sub HolidaysStandInTheCalendar()
        Dim f = Cal()
        ' Holidays carry the "?" tag; Neujahr falls within the year shown.
        Assert.Contains(" Neujahr", Rows(f, "?"))
    End Sub

    <Fact>
    Public Sub FiltersHideAppointmentsBirthdaysAndHolidays()
        Dim f = Cal()
        NewEntry(f, Now, Sub(d) d.TB1.Text = "Zahnarzt")
        ' Each tuple pairs a filter symbol's click handler with the tag kind it hides.
        For Each s In {("SymbolCal_T_Click", "-"), ("SymbolCal_G_Click", "#"), ("SymbolCal_F_Click", "?")}
            Assert.NotEmpty(Rows(f, s.Item2))
            UI(Sub() Invoke(f, s.Item1, Nothing, EventArgs.Empty))
            Assert.Empty(Rows(f, s.Item2))
        Next
    End Sub

    <Fact>
    Public Sub JumpToAMonthAndBackToToday()
        Dim f = Cal()
        ' The last month row; Trim drops the leading space of its empty time column, so the text
        ' matches what ContextC_MarkList looks for.
        Dim month = Rows(f, "~").Last().Trim()
        UI(Sub() Invoke(f, "ContextC_MarkList", month))
        Assert.Equal(month, UI(Function() f.ListCal.SelectedItems(0).SubItems(2).Text))
        UI(Sub() Invoke(f, "ContextCCal_Heute_Click", Nothing, EventArgs.Empty))
        ' The today command selects the day row of today.
        Assert.Equal("*" & Format(Now, "dd.MM.yyyy"), UI(Function() f.ListCal.SelectedItems(0).Tag.ToString))
    End Sub

    <Fact>
    Public Sub ClockShowsTodayAndStopsWithTheCalendar()
        Dim f = Cal()
        UI(Sub() Invoke(f, "TimerDateCal_Tick", Nothing, EventArgs.Empty))
        ' The clock text starts with the weekday, counted from Monday, two spaces and the date.
        Assert.StartsWith(WeekdayName(Weekday(Now, vbMonday), False, vbMonday) & ",  " & Format(Now, "dd.MM.yyyy"), UI(Function() f.PanelLab.Text))
        ASet.f7_CalView = False
        ' With the calendar view off, the next tick stops the timer.
        UI(Sub() Invoke(f, "TimerDateCal_Tick", Nothing, EventArgs.Empty))
        Assert.False(UI(Function() f.TimerDateCal.Enabled))
    End Sub

    <Fact>
    Public Sub SevenDaysOverviewSelectsTheChosenEntry()
        Dim f = Cal()
        NewEntry(f, Now.AddDays(1), Sub(d) d.TB1.Text = "Sport")
        ' Form82 lists the next seven days; picking the Sport row there and closing selects the
        ' same entry in the main list.
        Answer(Of Form82)(Sub(d)
                              d.ListView2.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "Sport").Selected = True
                              d.Close()
                          End Sub)
        UI(Sub() Invoke(f, "SymbolCal7_Click", Nothing, EventArgs.Empty))
        Assert.Equal("Sport", UI(Function() f.ListCal.SelectedItems(0).SubItems(2).Text))
    End Sub

    <Fact>
    Public Sub BirthdayCheckListsExportsAndGoesToTheContact()
        Dim f = Cal()
        Dim csv = Path.Combine(Path.GetTempPath(), "geburtstage.csv")
        Dim listed As String = ""
        Answer(Of Form5)(Sub(d)
                             ' Column 3 holds the distance to the birthday, such as "vor 3 Tagen"
                             ' or "noch 2 Tage"; the past one comes first.
                             listed = String.Join(",", d.ListGeb.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(3).Text))
                             Invoke(d, "SaveFileTxt", csv)
                             ' Row 1 is Anna, so OK moves DataIndex to her contact.
                             d.ListGeb.Items(1).Selected = True
                             d.But_SET.PerformClick()
                         End Sub)
        UI(Sub() Invoke(f, "ContextC_Geburt_Click", Nothing, EventArgs.Empty))
        Assert.Equal("Bert Beispiel vor 3 Tagen,Anna Muster noch 2 Tage", listed)
        Assert.Equal("Anna Muster", DATA(DataIndex).BEZ)
        ' The export writes the name, three fields further the birthday, and a semicolon after it.
        Assert.Contains("Anna Muster;;;" & Format(Now.AddDays(2), "dd.MM.") & "1980;", File.ReadAllText(csv))
    End Sub

    <Fact>
    Public Sub AllBirthdaysSortExportAndExclude()
        Dim f = Cal()
        Dim csv = Path.Combine(Path.GetTempPath(), "geburtstagsliste.csv")
        Dim sorted As String = ""
        Assert.Contains(" Anna Muster", Rows(f, "#"))
        Answer(Of Form51)(Sub(d)
                              ' A click on column 3 sorts by the coming birthday.
                              Invoke(d, "ListView1_ColumnClick", d.ListView1, New ColumnClickEventArgs(3))
                              sorted = String.Join(",", d.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                              Invoke(d, "ExportFileCSV", csv)
                              ' Unchecking Anna marks her record with GebChkOFF "Y", and her
                              ' birthday row leaves the calendar.
                              d.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Anna Muster").Checked = False
                              d.But_OK.PerformClick()
                          End Sub)
        UI(Sub() Invoke(f, "Intern_GebView"))
        Assert.Equal("Bert Beispiel,Anna Muster", sorted)
        Assert.Contains("Anna Muster;;;" & Format(Now.AddDays(2), "dd.MM.") & "1980;", File.ReadAllText(csv))
        Assert.Equal("Y", DATA.Single(Function(x) x.BEZ = "Anna Muster").GebChkOFF)
        Assert.DoesNotContain(" Anna Muster", Rows(f, "#"))
    End Sub

    <Fact>
    Public Sub AllBirthdaysSortNeighbouringDaysByBirthDate()
        Dim f = Cal()
        UI(Sub()
               ' Birthdays on neighbouring days of the same year: sorting by column 3 must put the
               ' 3rd before the 4th.
               DATA(Array.FindIndex(DATA, Function(x) x.BEZ = "Anna Muster")).Geburtstag = "04.01.1980"
               DATA(Array.FindIndex(DATA, Function(x) x.BEZ = "Bert Beispiel")).Geburtstag = "03.01.1980"
           End Sub)
        Dim sorted As String = ""
        Answer(Of Form51)(Sub(d)
                              Invoke(d, "ListView1_ColumnClick", d.ListView1, New ColumnClickEventArgs(3))
                              sorted = String.Join(",", d.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                              d.Close()
                          End Sub)
        UI(Sub() Invoke(f, "Intern_GebView"))
        Assert.Equal("Bert Beispiel,Anna Muster", sorted)
    End Sub

    <Fact>
    Public Sub BirthdayInTheCalendarOpensItsRecord()
        Dim f = Cal()
        ' Reset first, so the check shows the double click moved DataIndex to Anna.
        DataIndex = 0
        Pick(f, Function(i) i.SubItems(2).Text = "Anna Muster")
        UI(Sub() Invoke(f, "ListCal_DoubleClick", f.ListCal, EventArgs.Empty))
        Assert.Equal("Anna Muster", DATA(DataIndex).BEZ)
    End Sub

    <Fact>
    Public Sub CalendarSettingsPageHidesWeekNumbers()
        Dim f = Cal()
        ' Day rows carry the week number as " KW "; Form7's CheckKW turns it off.
        Assert.Contains(Rows(f, "*"), Function(r) r.Contains(" KW "))
        Answer(Of Form7)(Sub(d)
                             d.CheckKW.Checked = False
                             d.But_OK.PerformClick()
                         End Sub)
        UI(Sub() Invoke(f, "ContextC_CalSet_Click", Nothing, EventArgs.Empty))
        Assert.DoesNotContain(Rows(f, "*"), Function(r) r.Contains(" KW "))
    End Sub
End Class
