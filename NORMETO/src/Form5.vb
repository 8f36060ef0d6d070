''' <summary>
''' Shows the birthdays from the shared GEB array in a list view, lets the user pick one entry, and
''' exports the list to a semicolon-separated file. On load the window is sized and centred over
''' Form1, dark colours are applied, the status image list is built and then the list is filled;
''' each row's icon and colours depend on the days-to-birthday value BIS. Filling the list writes
''' each entry's computed age back into GEB(i).WID, and the export reads that value, so the export
''' relies on the list having been filled first. Choosing a row puts its record index into ANT5
''' before the window closes, and closing saves the window size and the checkbox state to ASet.
''' </summary>
Public Class Form5
    Private mFeld As Integer
    Private ResizeW As Integer
    Private ResizeH As Integer

    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Errors are ignored for the whole load, so a failing step does not stop the later ones
        ' from running. InWork stays True until FormClosing resets it.
        On Error Resume Next
        InWork = True
        Form6_Shutdown()

        ' With vbSunday as the first day, Weekday returns 1 for Sunday through 7 for Saturday,
        ' which the Select below maps to German day names.
        Dim Weekt As Integer = Weekday(Now(), vbSunday)
        Dim mWochenTag As String = ""
        'Wochentag
        Select Case Weekt
            Case 1
                mWochenTag = "Sonntag"
            Case 2
                mWochenTag = "Montag"
            Case 3
                mWochenTag = "Dienstag"
            Case 4
                mWochenTag = "Mittwoch"
            Case 5
                mWochenTag = "Donnerstag"
            Case 6
                mWochenTag = "Freitag"
            Case 7
                mWochenTag = "Samstag"
        End Select
        'KW Nummer zum aktuellen Datum berechnen
        Dim mKW As String = "KW" & Format(Form1_DatumKWInt(Now), "0#")
        'Datum als Text darstellen
        BezDate.Text = "Heute ist " & mWochenTag & " der " & Format(Now, "dd.MM.yyyy") & ", " & mKW

        ' When the option to show past birthdays is set, the title also mentions the last 5 days,
        ' matching the -5 To -1 branch in ListGeb_Read.
        If ASet.f7_chkGebOut = True Then
            Me.Text = "Geburtstage in den nächsten " & ASet.f7_GebTage.ToString & " Tagen und den letzten 5 Tagen ..."
        Else
            Me.Text = "Geburtstage in den nächsten " & ASet.f7_GebTage.ToString & " Tagen ..."
        End If

        ' The stored size is capped at Form1's size. If either dimension is too large, both are
        ' replaced, so a stored 2000x400 with Form1 at 1200x800 gives 1200x800.
        If ASet.f5_Width > Form1.Width Or ASet.f5_Height > Form1.Height Then
            Me.Width = Form1.Width
            Me.Height = Form1.Height
        Else
            Me.Width = ASet.f5_Width
            Me.Height = ASet.f5_Height
        End If

        'Form1 MIDDLE
        Me.Left = (Form1.Width / 2) - (Me.Width / 2) + Form1.Left
        Me.Top = (Form1.Height / 2) - (Me.Height / 2) + Form1.Top

        'Color None Dark
        Set_Color()

        '« Imagelist DataBase »
        DataBase_Imagelist()

        ListGeb_Read()
        ' Shows how many rows were listed against the total record count held in DataSumme.
        BEZ.Text = ListGeb.Items.Count & " von " & DataSumme & " Datensätzen ermittelt"
        CheckGeb.Checked = ASet.f7_chkGeburt
        Form1.Cursor = Cursors.Default

        On Error GoTo 0
    End Sub

    Private Sub Form5_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Form5_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        InWork = False
        ' A checked CheckGeb also clears f7_Cal7DaysStart, and the checkbox state is stored so the
        ' next load restores it.
        If CheckGeb.Checked = True Then
            ASet.f7_Cal7DaysStart = False
        End If
        ASet.f7_chkGeburt = CheckGeb.Checked

        ' The size is stored only in the Normal state, so the dimensions of a maximised or
        ' minimised window are not kept as the next start size.
        If Me.WindowState = FormWindowState.Normal Then
            ASet.f5_Width = Me.Width
            ASet.f5_Height = Me.Height
        End If
    End Sub

    ''' <summary>
    ''' Returns the calendar week of Datum using the current culture's week rule and first day of
    ''' week.
    ''' </summary>
    Public Function Form1_DatumKWInt(ByVal Datum As Date) As Integer
        'Function Ermittelt für ein übergebenes Datum, welche Kalenderwoche er ergibt
        Dim aktCult As New System.Globalization.CultureInfo(System.Globalization.CultureInfo.CurrentCulture.Name)
        ' If the date seven days later is in week 2, this date counts as week 1. A late-December
        ' date whose following week is week 2 of the new year is therefore reported as week 1
        ' instead of 52 or 53.
        If aktCult.Calendar.GetWeekOfYear(Datum.AddDays(7), aktCult.DateTimeFormat.CalendarWeekRule, aktCult.DateTimeFormat.FirstDayOfWeek) = 2 Then
            Return 1
        Else
            Form1_DatumKWInt = aktCult.Calendar.GetWeekOfYear(Datum, aktCult.DateTimeFormat.CalendarWeekRule, aktCult.DateTimeFormat.FirstDayOfWeek)
        End If
    End Function
    ''' <summary>
    ''' The order of the adds fixes the image indexes used in ListGeb_Read: 0 red (today), 1 yellow
    ''' (1 to 5 days), 2 green (6 to 14 days), 3 greenlight (further ahead), 4 grey (past days).
    ''' </summary>
    Private Sub DataBase_Imagelist()
        Me.DataLight.Images.Clear()
        DataLight.Images.Add(My.Resources.light_red_16)
        DataLight.Images.Add(My.Resources.light_yellow_16)
        DataLight.Images.Add(My.Resources.light_green_16)
        DataLight.Images.Add(My.Resources.light_greenlight_16)
        DataLight.Images.Add(My.Resources.light_grey_16)

        ListGeb.SmallImageList = DataLight
    End Sub

    ''' <summary>
    ''' Records the size at the start of a drag so ResizeEnd can tell a real resize from a plain
    ''' move.
    ''' </summary>
    Private Sub Form5_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        ResizeW = Me.Width
        ResizeH = Me.Height
    End Sub

    Private Sub Form5_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' If either dimension falls below the minimum, both are reset to 570x350. A 400x600 window
        ' therefore becomes 570x350.
        If Me.Width < 570 Or Me.Height < 350 Then
            Me.Width = 570
            Me.Height = 350
        End If
        If Me.Width > Form1.Width Or Me.Height > Form1.Height Then
            Me.Width = Form1.Width
            Me.Height = Form1.Height
        End If

        ' Recentres only when the size changed during the drag. A plain move fires ResizeEnd too,
        ' but it keeps the position the user chose.
        If ResizeW <> Me.Width Or ResizeH <> Me.Height Then
            'Form1 MIDDLE
            Me.Left = (Form1.Width / 2) - (Me.Width / 2) + Form1.Left
            Me.Top = (Form1.Height / 2) - (Me.Height / 2) + Form1.Top
        End If
    End Sub
    Private Sub Set_Color()

        ' Colours are changed only in dark mode. Otherwise the designer colours stay in place.
        If ASet.f1_DarkMode = True Then
            BackColor = ASet.f7_Color0
            LabCopyright.BackColor = BackColor
            LabDunkel.BackColor = Color.FromArgb(10, 10, 10)
            BEZ.BackColor = Color.FromArgb(10, 10, 10)
            BEZ.ForeColor = ASet.f7_Color1
            CheckGeb.BackColor = Color.FromArgb(10, 10, 10)
            CheckGeb.ForeColor = ASet.f7_Color1
            BezDate.BackColor = Color.FromArgb(10, 10, 10)
            BezDate.ForeColor = ASet.f7_Color1
            ListGeb.BackColor = Color.FromArgb(10, 10, 10)
            ListGeb.ForeColor = Color.White
            But_SET.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_SAVE.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_SET.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_SAVE.BackColor = Color.FromArgb(70, 70, 70)
            But_SET.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
            But_SAVE.ForeColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Builds one row per GEB entry from 1 to iGEB. The columns are name, date, weekday, distance
    ''' text and age text, and the branch is chosen by BIS, the days until (positive) or since
    ''' (negative) the birthday. Errors are ignored so that one bad entry does not abort the whole
    ''' list.
    ''' </summary>
    Private Sub ListGeb_Read()
        On Error Resume Next
        Dim i, tmpAlt As Integer
        Dim TmpStr1 As String
        Dim TmpStr2 As String
        Dim GetlastStr As String
        Dim GetlastBool As Boolean


        ' BeginUpdate suspends repainting until EndUpdate at the end, so the list is not redrawn
        ' for every added row.
        ListGeb.BeginUpdate()
        ListGeb.Items.Clear()
        ListGeb.ForeColor = ASet.f7_Color1


        For i = 1 To iGEB
            ' GEB(i).TAG must be convertible by CDate. An error here is skipped by On Error Resume
            ' Next.
            Dim Weekt As Integer = Weekday(CDate(GEB(i).TAG), vbSunday)
            Dim mWochenTag As String = ""
            'Wochentag
            Select Case Weekt
                Case 1
                    mWochenTag = "Sonntag"
                Case 2
                    mWochenTag = "Montag"
                Case 3
                    mWochenTag = "Dienstag"
                Case 4
                    mWochenTag = "Mittwoch"
                Case 5
                    mWochenTag = "Donnerstag"
                Case 6
                    mWochenTag = "Freitag"
                Case 7
                    mWochenTag = "Samstag"
            End Select

            ' Each range uses its own icon index and colour for the distance cell.
            Select Case GEB(i).BIS
                Case -5 To -1 'Vergangenheit
                    ' The birthday has already passed, so the exact age is the age just reached.
                    tmpAlt = Get_ExactAge(GEB(i).HAP, GEB(i).TOD)
                    GetlastStr = tmpAlt

                    ' An age ending in 0 marks a round birthday, which is shown in dark orange. An
                    ' age of 30 gives GetlastBool True, and 31 gives False.
                    If GetlastStr <> "" Then
                        If GetlastStr.EndsWith("0") Then
                            GetlastBool = True
                        Else
                            GetlastBool = False
                        End If
                    Else
                        GetlastBool = False
                    End If
                    ' A result of zero or less is treated as an invalid birth date and shown as an
                    ' error text.
                    If tmpAlt > 0 Then
                        TmpStr1 = "wurde " & tmpAlt.ToString & " Jahre alt"
                    Else
                        TmpStr1 = "Error - Geburtsdatum nicht gültig!"
                    End If
                    ' Stores the age shown so that SaveFileTxt can write the same value.
                    GEB(i).WID = tmpAlt
                    If Math.Abs(GEB(i).BIS) = 1 Then
                        TmpStr2 = "Gestern"
                    Else
                        TmpStr2 = "vor " & Math.Abs(GEB(i).BIS) & " Tagen"
                    End If

                    ' Image index 4 is the grey light. UseItemStyleForSubItems must be False, or
                    ' the per-cell colours set below would be ignored.
                    Dim lv1 As New ListViewItem(New String() {GEB(i).BEZ, GEB(i).TAG, mWochenTag, TmpStr2, TmpStr1}, 4) With {
                        .UseItemStyleForSubItems = False
                    }
                    lv1.SubItems(3).ForeColor = Color.Black
                    lv1.SubItems(3).BackColor = Color.LightGray

                    If GetlastBool = True Then
                        lv1.SubItems(4).ForeColor = Color.DarkOrange
                    Else
                        lv1.SubItems(4).ForeColor = ASet.f7_Color1
                    End If

                    ' The record index in the Tag is what But_SET and the double-click copy into
                    ' ANT5.
                    lv1.Tag = GEB(i).IND
                    ListGeb.Items.AddRange(New ListViewItem() {lv1})

                Case 0 'Heute
                    tmpAlt = Get_ExactAge(GEB(i).HAP, GEB(i).TOD)
                    GetlastStr = tmpAlt

                    If GetlastStr <> "" Then
                        If GetlastStr.EndsWith("0") Then
                            GetlastBool = True
                        Else
                            GetlastBool = False
                        End If
                    Else
                        GetlastBool = False
                    End If
                    If tmpAlt > 0 Then
                        TmpStr1 = "ist jetzt " & tmpAlt.ToString & " Jahre alt"
                    Else
                        TmpStr1 = "Error - Geburtsdatum nicht gültig!"
                    End If
                    TmpStr2 = "Heute!"
                    GEB(i).WID = tmpAlt

                    Dim lv1 As New ListViewItem(New String() {GEB(i).BEZ, GEB(i).TAG, mWochenTag, TmpStr2, TmpStr1}, 0) With {
                        .UseItemStyleForSubItems = False
                    }
                    lv1.SubItems(3).ForeColor = Color.Black
                    lv1.SubItems(3).BackColor = Color.FromArgb(255, 117, 117)
                    If GetlastBool = True Then
                        lv1.SubItems(4).ForeColor = Color.DarkOrange
                    Else
                        lv1.SubItems(4).ForeColor = ASet.f7_Color1
                    End If

                    lv1.Tag = GEB(i).IND
                    ListGeb.Items.AddRange(New ListViewItem() {lv1})

                Case 1 To 5 'Zukunft nah
                    ' The birthday is still ahead, so one year is added to the exact age. An exact
                    ' age of 39 with BIS = 3 gives "wird 40 Jahre alt" in dark orange.
                    tmpAlt = Get_ExactAge(GEB(i).HAP, GEB(i).TOD) + 1
                    GetlastStr = tmpAlt

                    If GetlastStr <> "" Then
                        If GetlastStr.EndsWith("0") Then
                            GetlastBool = True
                        Else
                            GetlastBool = False
                        End If
                    Else
                        GetlastBool = False
                    End If
                    If tmpAlt > 0 Then
                        TmpStr1 = "wird " & tmpAlt.ToString & " Jahre alt"
                    Else
                        TmpStr1 = "Error - Geburtsdatum nicht gültig!"
                    End If

                    GEB(i).WID = tmpAlt

                    ' BIS = 1 reads "Morgen", and 2 to 5 read "noch n Tage".
                    If GEB(i).BIS = 1 Then
                        TmpStr2 = "Morgen"
                    Else
                        TmpStr2 = "noch " & GEB(i).BIS & " Tage"
                    End If

                    Dim lv1 As New ListViewItem(New String() {GEB(i).BEZ, GEB(i).TAG, mWochenTag, TmpStr2, TmpStr1}, 1) With {
                        .UseItemStyleForSubItems = False
                    }
                    lv1.SubItems(3).ForeColor = Color.Black
                    lv1.SubItems(3).BackColor = Color.FromArgb(238, 238, 154)
                    If GetlastBool = True Then
                        lv1.SubItems(4).ForeColor = Color.DarkOrange
                    Else
                        lv1.SubItems(4).ForeColor = ASet.f7_Color1
                    End If

                    lv1.Tag = GEB(i).IND
                    ListGeb.Items.AddRange(New ListViewItem() {lv1})

                ' Birthdays 6 to 14 days ahead get image 2 and a green distance cell.
                Case 6 To 14 'Zukunft fern
                    tmpAlt = Get_ExactAge(GEB(i).HAP, GEB(i).TOD) + 1
                    GetlastStr = tmpAlt

                    If GetlastStr <> "" Then
                        If GetlastStr.EndsWith("0") Then
                            GetlastBool = True
                        Else
                            GetlastBool = False
                        End If
                    Else
                        GetlastBool = False
                    End If
                    If tmpAlt > 0 Then
                        TmpStr1 = "wird " & tmpAlt.ToString & " Jahre alt"
                    Else
                        TmpStr1 = "Error - Geburtsdatum nicht gültig!"
                    End If


                    GEB(i).WID = tmpAlt

                    TmpStr2 = "noch " & GEB(i).BIS & " Tage"

                    Dim lv1 As New ListViewItem(New String() {GEB(i).BEZ, GEB(i).TAG, mWochenTag, TmpStr2, TmpStr1}, 2) With {
                        .UseItemStyleForSubItems = False
                    }
                    lv1.SubItems(3).ForeColor = Color.Black
                    lv1.SubItems(3).BackColor = Color.FromArgb(139, 196, 157)
                    If GetlastBool = True Then
                        lv1.SubItems(4).ForeColor = Color.DarkOrange
                    Else
                        lv1.SubItems(4).ForeColor = ASet.f7_Color1
                    End If

                    lv1.Tag = GEB(i).IND
                    ListGeb.Items.AddRange(New ListViewItem() {lv1})

                ' Any BIS outside -5 to 14, in practice further in the future, gets image 3.
                Case Else
                    tmpAlt = Get_ExactAge(GEB(i).HAP, GEB(i).TOD) + 1
                    GetlastStr = tmpAlt

                    If GetlastStr <> "" Then
                        If GetlastStr.EndsWith("0") Then
                            GetlastBool = True
                        Else
                            GetlastBool = False
                        End If
                    Else
                        GetlastBool = False
                    End If
                    If tmpAlt > 0 Then
                        TmpStr1 = "wird " & tmpAlt.ToString & " Jahre alt"
                    Else
                        TmpStr1 = "Error - Geburtsdatum nicht gültig!"
                    End If

                    GEB(i).WID = tmpAlt

                    TmpStr2 = "noch " & GEB(i).BIS & " Tage"

                    Dim lv1 As New ListViewItem(New String() {GEB(i).BEZ, GEB(i).TAG, mWochenTag, TmpStr2, TmpStr1}, 3) With {
                        .UseItemStyleForSubItems = False
                    }
                    lv1.SubItems(3).ForeColor = Color.Black
                    lv1.SubItems(3).BackColor = Color.FromArgb(197, 117, 107)

                    If GetlastBool = True Then
                        lv1.SubItems(4).ForeColor = Color.DarkOrange
                    Else
                        lv1.SubItems(4).ForeColor = ASet.f7_Color1
                    End If
                    lv1.Tag = GEB(i).IND
                    ListGeb.Items.AddRange(New ListViewItem() {lv1})

            End Select

        Next

        ' Columns are first sized to their content and then to their header size.
        ListGeb.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        ListGeb.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ListGeb.EndUpdate()
        On Error GoTo 0
    End Sub

    Private Sub But_SET_Click(sender As Object, e As EventArgs) Handles But_SET.Click
        But_SET.Enabled = False
        ' mFeld holds the selected row plus one, so 0 means nothing has been selected yet and
        ' mFeld - 1 is the row index.
        If mFeld > 0 And ListGeb.Items.Count > 0 Then
            ANT5 = CInt(ListGeb.Items(mFeld - 1).Tag)
        End If
        Me.Close()
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Me.Close()
    End Sub


    Private Sub ListGeb_DoubleClick(sender As Object, e As EventArgs) Handles ListGeb.DoubleClick

        ' Unlike But_SET, the double-click saves the window size itself before closing.
        If mFeld > 0 And ListGeb.Items.Count > 0 Then
            ANT5 = CInt(ListGeb.Items(mFeld - 1).Tag)
            If Me.WindowState = FormWindowState.Normal Then
                ASet.f5_Width = Me.Width
                ASet.f5_Height = Me.Height
            End If
            Me.Close()
        End If
    End Sub
    Private Sub ListGeb_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListGeb.ItemSelectionChanged
        If e.IsSelected = True Then
            ' Stores the position plus one, so the first row gives 1 and the 0 used for "no
            ' selection" stays free.
            mFeld = e.Item.Index + 1
            But_SET.Enabled = True
        Else
            But_SET.Enabled = False
        End If
    End Sub
    Private Sub But_SAVE_Click(sender As Object, e As EventArgs) Handles But_SAVE.Click

        ' The last export folder is used only if it is set and still exists. Otherwise the Windows
        ' documents folder is used.
        If ASet.f1_ExportFolder <> "" Then
            If IO.Directory.Exists(ASet.f1_ExportFolder) = True Then
                SaveDialog.InitialDirectory = ASet.f1_ExportFolder
            Else
                SaveDialog.InitialDirectory = WinDocFolder
            End If
        Else
            SaveDialog.InitialDirectory = WinDocFolder
        End If

        SaveDialog.Filter = "Text mit Trennzeichen (*.csv)|*.csv|Serienbrief Datenquelle für Word (*.doc)|*.doc"
        SaveDialog.FilterIndex = 1
        SaveDialog.RestoreDirectory = True
        SaveDialog.FileName = "Adress Little - Aktuelle Geburtstage"
        SaveDialog.Title = "Liste speichern als ..."
        SaveDialog.ValidateNames = False  'mit True bekomme sonst immer Dialog, dass nicht existierender Ordner angelegt werden soll!

        If (SaveDialog.ShowDialog() = DialogResult.OK) Then
            ' A file locked by another program is reported and not written.
            If FileInUse(SaveDialog.FileName) = True Then
                MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & SaveDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
            Else
                ' Code is executed since the dialog result was "Ok"
                ASet.f1_ExportFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))

                SaveFileTxt(SaveDialog.FileName)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the list as semicolon-separated text in the system default encoding. Errors are
    ''' collected and checked through Err.Number at the end instead of stopping the write.
    ''' </summary>
    Private Sub SaveFileTxt(ByVal FileGeb As String)
        On Error Resume Next

        Dim LineOpen As String
        Dim TmpStr1 As String = ""
        Dim TmpStr2 As String = ""
        ' Any existing file is deleted and an empty one created, so the writer always starts on an
        ' empty file and leaves no old content behind.
        If IO.File.Exists(FileGeb) = True Then
            IO.File.Delete(FileGeb)
        End If
        Dim XStream As New IO.FileStream(FileGeb, IO.FileMode.OpenOrCreate,
            IO.FileAccess.Write, IO.FileShare.Write) 'Create
        XStream.Close()
        Dim TextStream As New IO.FileStream(FileGeb, IO.FileMode.Open)
        Dim Writer As New IO.StreamWriter(TextStream, System.Text.Encoding.Default)

        ' The header has seven columns. The last two hold the age text and the distance note built
        ' below.
        LineOpen = "Datensatz;Vorname;Name;Geburtstag;Wochentag;Jahre;Hinweis"
        Writer.WriteLine(LineOpen)

        For i As Integer = 1 To iGEB

            Dim Weekt As Integer = Weekday(CDate(GEB(i).TAG), vbSunday)
            Dim mWochenTag As String = ""
            'Wochentag
            Select Case Weekt
                Case 1
                    mWochenTag = "Sonntag"
                Case 2
                    mWochenTag = "Montag"
                Case 3
                    mWochenTag = "Dienstag"
                Case 4
                    mWochenTag = "Mittwoch"
                Case 5
                    mWochenTag = "Donnerstag"
                Case 6
                    mWochenTag = "Freitag"
                Case 7
                    mWochenTag = "Samstag"
            End Select

            ' Uses the age stored in GEB(i).WID by ListGeb_Read instead of computing it again, so
            ' the export matches the list shown.
            Select Case GEB(i).BIS
                Case 0 '0 Tage

                    TmpStr1 = "ist jetzt " & GEB(i).WID & " Jahre alt"
                    TmpStr2 = "Happy Birthday!"

                Case Is > 0 '+x Tage
                    TmpStr1 = "wird " & GEB(i).WID & " Jahre alt"
                    TmpStr2 = "in " & GEB(i).BIS & " Tagen"

                Case Is < 0 '-x Tage
                    TmpStr1 = "wurde " & GEB(i).WID & " Jahre alt"
                    TmpStr2 = "vor " & Math.Abs(GEB(i).BIS) & " Tagen"

            End Select 'GEB(i).BIS - Welcher Fall


            ' The name fields and birth date come from the main DATA record that GEB(i).IND points
            ' to, not from the GEB entry itself.
            LineOpen = DATA(GEB(i).IND).BEZ & ";" & DATA(GEB(i).IND).Vorname & ";" & DATA(GEB(i).IND).Nachname & ";" & DATA(GEB(i).IND).Geburtstag & ";" &
            mWochenTag & ";" & TmpStr1 & ";" & TmpStr2
            Writer.WriteLine(LineOpen)
        Next

        LineOpen = ""
        Writer.Close()

        ' Err.Number is still nonzero if any step above failed. Only a clean run opens the file,
        ' and otherwise the error text is shown.
        If Err.Number = 0 Then
            OpenDocument(FileGeb, False)
        Else
            MSG_SHOW(Me, 1, 3, 1, "Die Datei " & ANF & FileGeb & ANF & " konnte nicht gespeichert werden! " & Err.Description, "")
        End If
        On Error GoTo 0
    End Sub

End Class
