' Shows every record that has a birthday and is not under a "Papierkorb\" group, as a sortable
' check list, and lets the user switch which of them take part in the birthday check. On load,
' ListCall copies those records from DATA into the 1-based GEBView array, and ListLoad sorts that
' array through ListSort and rebuilds ListView1 from it. Each item's Tag keeps the DATA index, so
' But_OK_AN can compare the boxes with the stored GebChkOFF values and ListSave can write the
' changes back. A column click copies the box states into GEBView before rebuilding, and the
' export reads GEBView in its current sorted order.
Imports System.IO
Imports System.Text

Public Class Form51

    ''' <summary>
    ''' Set only at the end of Form51_Load; until then Escape does not close the form and ResizeEnd
    ''' does not resize the columns.
    ''' </summary>
    Private IsStart As Boolean
    ''' <summary>
    ''' When False, ItemChecked does not call But_OK_AN; it is False until Load finishes and is
    ''' cleared around bulk changes to the boxes, so those changes do not run a full recount per
    ''' item.
    ''' </summary>
    Private CheckItems As Boolean

    '************************************************************

    Private vGEB As Integer
    ''' <summary>
    ''' GEBView is 1-based and holds vGEB entries; element 0 is created by ReDim but never filled,
    ''' and every loop here runs from 1 to vGEB.
    ''' </summary>
    Private GEBView() As DDVV

    ''' <summary>
    ''' One list row built from a DATA record, kept apart from DATA so it can be reordered by
    ''' sorting.
    ''' </summary>
    Private Structure DDVV
        Public BEZ As String
        ''' <summary>
        ''' Index into DataImages (0 to 8), chosen from the record's STA colour name.
        ''' </summary>
        Public ART As Integer
        ''' <summary>
        ''' Position of the source record in DATA; copied into the item's Tag.
        ''' </summary>
        Public IND As Integer
        ''' <summary>
        ''' True means the record takes part in the check (GebChkOFF empty), and it seeds the item's
        ''' checkbox.
        ''' </summary>
        Public OFF As Boolean
        Public Nachname As String
        Public Vorname As String
        ''' <summary>
        ''' Expected in "dd.MM.yyyy" form; the Mid offsets below depend on it.
        ''' </summary>
        Public GebTag As String
        Public TodesTag As String
        ''' <summary>
        ''' yyyyMMdd as a number, for example "24.12.1980" gives 19801224.
        ''' </summary>
        Public GebDat As Single
        Public GebMon As Integer
        ''' <summary>
        ''' MMdd as a number, for example "05.03.1990" gives 305, so months sort by month and day
        ''' and ignore the year.
        ''' </summary>
        Public GebInd As Single
        Public Alter As Integer
    End Structure

    '************************************************************

    Private ResizeW As Integer
    ''' <summary>
    ''' Size captured at ResizeBegin, so ResizeEnd can tell a real resize from a plain move.
    ''' </summary>
    Private ResizeH As Integer
    ''' <summary>
    ''' 1-based number of the selected row, kept in step by ItemSelectionChanged.
    ''' </summary>
    Private mFeld As Integer

    Private Sub Form51_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The saved size is used unless it is larger than the main form, in which case the main
        ' form's size is taken; the form is then centred over Form1.
        InWork = True
        If ASet.f51_Width > Form1.Width Or ASet.f51_Height > Form1.Height Then
            Width = Form1.Width
            Height = Form1.Height
        Else
            Width = ASet.f51_Width
            Height = ASet.f51_Height
        End If
        Left = CInt((Form1.Width / 2) - (Width / 2) + Form1.Left)
        Top = CInt((Form1.Height / 2) - (Height / 2) + Form1.Top)

        Set_Color()
        Form51_Images_Load()

        ' ListCall fills GEBView, then calls ListLoad, which sorts by the saved column and fills
        ' the list.
        ListCall()

        If ListView1.Items.Count > 0 Then
            ' Selecting the first row raises ItemSelectionChanged, which runs But_OK_AN before OK
            ' is disabled below.
            mFeld = 1
            ListView1.Items(mFeld - 1).Selected = True
            ListView1.Items(mFeld - 1).Focused = True
            ListView1.EnsureVisible(mFeld - 1)
            ListView1.Select()
        End If

        BEZ01.Text = CStr(ListView1.Items.Count) & " " &
                     "von " & CStr(DataSumme) & " Datensätzen ermittelt:"
        ' OK starts disabled; only a changed checkbox enables it again.
        But_OK.Enabled = False

        ' Enabled only now, so check events raised while the list was being filled did not run
        ' But_OK_AN.
        CheckItems = True
        IsStart = True

        Form1.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Form51_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape And IsStart Then Me.Close()
    End Sub

    Private Sub Form51_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        InWork = False
        ' Only the normal size is stored, so a maximized or minimized size is never saved as the
        ' next start size.
        If WindowState = FormWindowState.Normal Then
            ASet.f51_Width = Width
            ASet.f51_Height = Height
        End If
    End Sub

    Private Sub Form51_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        ResizeW = Width
        ResizeH = Height
    End Sub

    Private Sub Form51_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        ' If either side is below the minimum, both sides are set to 780 x 600, and any size
        ' larger than Form1 is cut back to Form1.
        If Width < 780 Or Height < 600 Then
            Width = 780
            Height = 600
        End If
        If Width > Form1.Width Or Height > Form1.Height Then
            Width = Form1.Width
            Height = Form1.Height
        End If

        ' ResizeBegin and ResizeEnd also fire on a plain move; the form is recentred only when its
        ' size really changed.
        If ResizeW <> Width Or ResizeH <> Height Then
            Left = CInt((Form1.Width / 2) - (Width / 2) + Form1.Left)
            Top = CInt((Form1.Height / 2) - (Height / 2) + Form1.Top)
        End If

        If ListView1.Items.Count > 0 And IsStart Then
            ListView1.BeginUpdate()
            ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            ListView1.EndUpdate()
        End If

    End Sub

    Private Sub Form51_Images_Load()

        ' The order matters: indexes 0 to 8 are the status images chosen by ART, 9 and 10 are the
        ' sort arrows, and 11 is the empty header image used by ListSort.
        DataImages.Images.Clear()

        DataImages.Images.Add(ImgCC(0))
        DataImages.Images.Add(ImgCC(1))
        DataImages.Images.Add(ImgCC(2))
        DataImages.Images.Add(ImgCC(3))
        DataImages.Images.Add(ImgCC(4))
        DataImages.Images.Add(ImgCC(5))
        DataImages.Images.Add(ImgCC(6))
        DataImages.Images.Add(ImgCC(7))
        DataImages.Images.Add(ImgCC(8))

        DataImages.Images.Add(My.Resources.dat_top_16)
        DataImages.Images.Add(My.Resources.dat_down_16)
        DataImages.Images.Add(My.Resources.dat_null_16)

        ListView1.SmallImageList = DataImages

    End Sub

    Private Sub Set_Color()
        If ASet.f1_DarkMode Then

            ' Dark colours are applied only in dark mode; otherwise the designer colours stay, and
            ' BEZ02 is orange in both modes.
            SetContextDColor = New ContextDColorTable() With {.UseSystemColors = False}
            ConM.Renderer = New TSRendererD(SetContextDColor)

            BackColor = ASet.f7_Color0
            LabDunkel.BackColor = Color.FromArgb(10, 10, 10)

            BEZ01.BackColor = Color.FromArgb(10, 10, 10)
            BEZ01.ForeColor = ASet.f7_Color1
            BEZ02.BackColor = Color.FromArgb(10, 10, 10)

            ListView1.BackColor = Color.FromArgb(10, 10, 10)
            ListView1.ForeColor = ASet.f7_Color1

            ConM.BackColor = ASet.f7_Color0
            ConM.ForeColor = ASet.f7_Color1

            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)

            But_OK.ForeColor = Color.White
            But_ESC.ForeColor = Color.White

        End If

        BEZ02.ForeColor = Color.DarkOrange

    End Sub

    '***********************************************************

    Private Sub ListCall()

        ' Builds GEBView anew on every call: vGEB goes back to 0, and the array grows one element
        ' per record that qualifies.
        Dim i As Integer
        Dim vGEBs As String

        vGEB = 0
        ReDim GEBView(vGEB)

        For i = 1 To DataSumme

            ' Records without a birthday, or whose GRA path starts with "Papierkorb\", are
            ' skipped.
            If DATA(i).Geburtstag <> "" And Not DATA(i).GRA.StartsWith("Papierkorb\") Then

                vGEB += 1
                ReDim Preserve GEBView(vGEB)

                ' An STA value that is not listed leaves ART at 0, the default of the new element.
                Select Case DATA(i).STA
                    Case "Neutral"
                        GEBView(vGEB).ART = 0
                    Case "Rot"
                        GEBView(vGEB).ART = 1
                    Case "Gelb"
                        GEBView(vGEB).ART = 2
                    Case "Grün"
                        GEBView(vGEB).ART = 3
                    Case "Violett"
                        GEBView(vGEB).ART = 4
                    Case "Orange"
                        GEBView(vGEB).ART = 5
                    Case "Blau"
                        GEBView(vGEB).ART = 6
                    Case "Eisblau"
                        GEBView(vGEB).ART = 7
                    Case "Beige"
                        GEBView(vGEB).ART = 8
                End Select

                GEBView(vGEB).BEZ = DATA(i).BEZ
                GEBView(vGEB).IND = i

                GEBView(vGEB).Nachname = DATA(i).Nachname
                GEBView(vGEB).Vorname = DATA(i).Vorname

                GEBView(vGEB).GebTag = DATA(i).Geburtstag
                GEBView(vGEB).TodesTag = DATA(i).TodesTag

                vGEBs = GEBView(vGEB).GebTag
                ' Birthday parts are cut out by position from "dd.MM.yyyy"; a string in any other
                ' form makes CSng or CInt throw here.
                GEBView(vGEB).GebDat = CSng(Mid(vGEBs, 7, 4) & Mid(vGEBs, 4, 2) & Mid(vGEBs, 1, 2))
                GEBView(vGEB).Alter = Get_ExactAge(vGEBs, DATA(i).TodesTag)
                GEBView(vGEB).GebMon = CInt(Mid(vGEBs, 4, 2))
                GEBView(vGEB).GebInd = CSng(Mid(vGEBs, 4, 2) & Mid(vGEBs, 1, 2))

                ' A non-empty GebChkOFF means excluded from the check, shown as an unchecked box.
                If DATA(i).GebChkOFF <> "" Then
                    GEBView(vGEB).OFF = False
                Else
                    GEBView(vGEB).OFF = True
                End If

            End If

        Next i

        ListLoad()

    End Sub

    Private Sub ListLoad()

        Dim i, j As Integer
        Dim vDatum As String
        Dim vAktiv As String

        vDatum = "dd.MM.yyyy"
        ' Sorting happens inside BeginUpdate, and the items are added in the new GEBView order, so
        ' list row i-1 matches GEBView(i) until the next sort.
        ListView1.BeginUpdate()
        ListView1.Items.Clear()
        ListSort(ASet.f51_SortList)

        With ListView1

            For i = 1 To vGEB

                Dim GebDatum As Date
                ' If parsing fails, GebDatum stays at the default date and the month column shows
                ' that date's month name.
                DateTime.TryParseExact(GEBView(i).GebTag, vDatum, Nothing, Globalization.DateTimeStyles.None, GebDatum)
                Dim GebMonat As String = Format(GebDatum, "MMMM")

                ' j becomes non-zero when any deceased entry exists; it decides whether the
                ' "deceased" menu item starts enabled.
                If GEBView(i).TodesTag <> "" Then
                    j += 1
                    ' The "†" mark in the age column is what But_OK_AN and ConM_Tod_Click search
                    ' for to find deceased entries.
                    vAktiv = "† " & CStr(GEBView(i).Alter)
                Else
                    vAktiv = CStr(GEBView(i).Alter)
                End If

                Dim GEBAdr As New ListViewItem(New String() {
                                               GEBView(i).BEZ,
                                               GEBView(i).Nachname,
                                               GEBView(i).Vorname,
                                               GEBView(i).GebTag,
                                               GebMonat,
                                               vAktiv,
                                               CStr(GEBView(i).OFF)}, GEBView(i).ART)
                ' Tag holds the DATA index, which ListSave, But_OK_AN and the export use to reach
                ' the record.
                GEBAdr.Tag = GEBView(i).IND
                GEBAdr.Checked = GEBView(i).OFF

                If GEBView(i).TodesTag <> "" And GEBAdr.Checked Then j += 1
                If GEBView(i).TodesTag <> "" Then GEBAdr.ForeColor = Color.Gray

                .Items.AddRange(New ListViewItem() {GEBAdr})

            Next

            If j > 0 Then
                ConM_Tod.Enabled = True
            Else
                ConM_Tod.Enabled = False
            End If

            If .Items.Count > 0 Then
                .AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                .AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
            End If

        End With

        ListView1.EndUpdate()

        ' Check all and invert are offered only when there are more than 10 items; But_OK_AN later
        ' sets check all again from the number of unchecked items.
        If ListView1.Items.Count > 10 Then
            ConM_All.Enabled = True
            ConM_Xor.Enabled = True
        Else
            ConM_All.Enabled = False
            ConM_Xor.Enabled = False
        End If

    End Sub

    Private Sub ListSave()
        Dim i, j As Integer
        Dim vChk As Boolean

        ' Only boxes that differ from the stored state are written back and raise DataSave: a
        ' checked box clears GebChkOFF, an unchecked box sets it to "Y".
        If ListView1.Items.Count > 0 Then

            For i = 1 To ListView1.Items.Count

                j = CInt(ListView1.Items(i - 1).Tag)

                If DATA(j).GebChkOFF <> "" Then
                    vChk = False
                Else
                    vChk = True
                End If

                If vChk <> ListView1.Items(i - 1).Checked Then

                    DataSave = True

                    If vChk Then
                        DATA(j).GebChkOFF = "Y"
                    Else
                        DATA(j).GebChkOFF = ""
                    End If

                End If

            Next i

        End If

    End Sub

    '*********************************************************************************************************

    Private Sub ListSort(SortIndex As Integer)

        ' Only columns 0 to 5 are sorted; a click on a later column changes neither the order nor
        ' the header arrows.
        If SortIndex < 6 Then

            ListView1.Columns(0).Text = "Datensatz:"
            ListView1.Columns(1).Text = "Name:"
            ListView1.Columns(2).Text = "Vorname:"
            ListView1.Columns(3).Text = "Geburtstag:"
            ListView1.Columns(4).Text = "Monat:"
            ListView1.Columns(5).Text = "Alter:"

            ' Every header first gets the empty image (11), then the sorted column gets arrow 9
            ' when SortAs is set or arrow 10 otherwise.
            ListView1.Columns(0).ImageIndex = 11
            ListView1.Columns(1).ImageIndex = 11
            ListView1.Columns(2).ImageIndex = 11
            ListView1.Columns(3).ImageIndex = 11
            ListView1.Columns(4).ImageIndex = 11
            ListView1.Columns(5).ImageIndex = 11

            If ASet.f51_SortAs Then
                ListView1.Columns(ASet.f51_SortList).ImageIndex = 9
            Else
                ListView1.Columns(ASet.f51_SortList).ImageIndex = 10
            End If

            Select Case SortIndex

                Case 0

                    ' Array.Sort(keys, items) reorders GEBView in step with a parallel key array;
                    ' key slot 0 stays at its default (Nothing or 0) and sorts low, so the unused
                    ' GEBView(0) normally stays in front.
                    Dim strArray(vGEB) As String
                    Dim i As Integer

                    For i = 1 To vGEB
                        strArray(i) = GEBView(i).BEZ
                    Next

                    Array.Sort(strArray, GEBView)

                    If ASet.f51_SortAs Then
                        ' The reversal covers only 1 to vGEB, so element 0 is not moved to the
                        ' end; SortAs set therefore means descending order.
                        Array.Reverse(GEBView, 1, vGEB)
                    End If

                    strArray = Nothing

                Case 1

                    Dim strArray(vGEB) As String
                    Dim i As Integer

                    For i = 1 To vGEB
                        strArray(i) = GEBView(i).Nachname
                    Next

                    Array.Sort(strArray, GEBView)

                    If ASet.f51_SortAs Then
                        Array.Reverse(GEBView, 1, vGEB)
                    End If

                    strArray = Nothing

                Case 2

                    Dim strArray(vGEB) As String
                    Dim i As Integer

                    For i = 1 To vGEB
                        strArray(i) = GEBView(i).Vorname
                    Next

                    Array.Sort(strArray, GEBView)

                    If ASet.f51_SortAs Then
                        Array.Reverse(GEBView, 1, vGEB)
                    End If

                    strArray = Nothing

                Case 3

                    Dim strArray(vGEB) As Integer
                    Dim i As Integer

                    For i = 1 To vGEB
                        ' The key is yyyyMMdd as an integer, so "24.12.1980" gives 19801224 and
                        ' birthdays sort by full date.
                        strArray(i) = CInt(Mid(GEBView(i).GebTag, 7, 4) & Mid(GEBView(i).GebTag, 4, 2) & Mid(GEBView(i).GebTag, 1, 2))
                    Next

                    Array.Sort(strArray, GEBView)

                    If ASet.f51_SortAs Then
                        Array.Reverse(GEBView, 1, vGEB)
                    End If

                    strArray = Nothing

                Case 5

                    Dim strArray(vGEB) As Single
                    Dim i As Integer

                    For i = 1 To vGEB
                        ' Sorting by age uses the age worked out in ListCall, not the birthday.
                        strArray(i) = GEBView(i).Alter
                    Next

                    Array.Sort(strArray, GEBView)

                    If ASet.f51_SortAs Then
                        Array.Reverse(GEBView, 1, vGEB)
                    End If

                    strArray = Nothing

                Case 4

                    Dim strArray(vGEB) As Single
                    Dim i As Integer

                    For i = 1 To vGEB
                        ' The month column is sorted by MMdd (GebInd), not by the month name that
                        ' it shows, so March comes before December whatever the year.
                        strArray(i) = GEBView(i).GebInd
                    Next

                    Array.Sort(strArray, GEBView)

                    If ASet.f51_SortAs Then
                        Array.Reverse(GEBView, 1, vGEB)
                    End If

                    strArray = Nothing

            End Select

        End If

    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView1.ColumnClick

        Dim i As Integer

        If e.Column < 9 Then

            If ListView1.Items.Count > 0 Then

                CheckItems = False

                ' Clicking the column that is already sorted flips the direction; a new column
                ' always starts with SortAs False.
                If e.Column = ASet.f51_SortList Then
                    If ASet.f51_SortAs Then ASet.f51_SortAs = False Else ASet.f51_SortAs = True
                Else
                    ASet.f51_SortAs = False
                End If

                ASet.f51_SortList = e.Column

                ' The boxes are copied into GEBView before ListLoad rebuilds the items from it;
                ' this relies on row i-1 still matching GEBView(i) from the previous load.
                For i = 1 To vGEB
                    GEBView(i).OFF = ListView1.Items(i - 1).Checked
                Next i

                ' CheckItems is False here, so the rebuild does not run But_OK_AN for each
                ' restored box.
                ListLoad()

                CheckItems = True

            End If

        End If

    End Sub

    Private Sub ListView1_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView1.ItemChecked
        If CheckItems Then But_OK_AN()
    End Sub

    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        mFeld = e.Item.Index + 1
        But_OK_AN()
    End Sub

    Private Sub But_OK_AN()

        ' Counts, over all rows, the boxes that differ from GebChkOFF, the unchecked rows and the
        ' checked deceased rows; these three counts drive OK, check all and the deceased item.
        Dim i, j, vChgCount, vDeaCount, vTodCount As Integer
        Dim vChk As Boolean

        If ListView1.Items.Count > 0 Then

            For i = 1 To ListView1.Items.Count

                j = CInt(ListView1.Items(i - 1).Tag)

                If DATA(j).GebChkOFF <> "" Then
                    vChk = False
                Else
                    vChk = True
                End If

                If vChk <> ListView1.Items(i - 1).Checked Then
                    vChgCount += 1
                End If

                If Not ListView1.Items(i - 1).Checked Then
                    vDeaCount += 1
                End If

                If ListView1.Items(i - 1).SubItems(5).Text.Contains("†") And ListView1.Items(i - 1).Checked Then
                    vTodCount += 1
                End If

            Next i

            If vChgCount > 0 Then But_OK.Enabled = True Else But_OK.Enabled = False
            If vDeaCount > 0 Then ConM_All.Enabled = True Else ConM_All.Enabled = False
            If vTodCount > 0 Then ConM_Tod.Enabled = True Else ConM_Tod.Enabled = False

        End If

    End Sub

    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click

        ' vMSG starts as JA, so without the question the save goes ahead at once.
        Dim vMSG As Integer = JA

        ' The question is asked only when no box is checked and the setting that suppresses such
        ' notices is off; answering NEIN leaves the form open.
        If Not ASet.f7_chkNoInfo And ListView1.CheckedItems.Count = 0 Then
            vMSG = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie wirklich alle Einträge von der Überprüfung ausschließen?", "")
            If vMSG = NEIN Then Exit Sub
        End If

        If vMSG = JA Then
            ' ANT51 tells the caller that OK was confirmed; ListSave runs before closing, so the
            ' changes are already in DATA.
            ANT51 = True
            ListSave()
            Me.Close()
        End If

    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Me.Close()
    End Sub

    '****************************************************************************************

    Private Sub ConM_All_Click(sender As Object, e As EventArgs) Handles ConM_All.Click

        ' Checks every row with CheckItems off, then runs But_OK_AN once to update OK and the menu
        ' items.
        Dim i As Integer

        If ListView1.Items.Count > 0 Then

            CheckItems = False

            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Checked = True
            Next

            CheckItems = True

            But_OK_AN()

        End If

    End Sub

    Private Sub ConM_Xor_Click(sender As Object, e As EventArgs) Handles ConM_Xor.Click

        Dim i As Integer

        If ListView1.Items.Count > 0 Then

            ' Flips every box in a single pass, then recounts once.
            CheckItems = False

            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Checked Then
                    ListView1.Items(i).Checked = False
                Else
                    ListView1.Items(i).Checked = True
                End If
            Next

            CheckItems = True

            But_OK_AN()

        End If

    End Sub

    Private Sub ConM_Tod_Click(sender As Object, e As EventArgs) Handles ConM_Tod.Click

        Dim i As Integer

        If ListView1.Items.Count > 0 Then

            ' Unchecks only the rows whose age text carries "†"; other rows keep their state.
            CheckItems = False

            For i = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).SubItems(5).Text.Contains("†") Then
                    ListView1.Items(i).Checked = False
                End If
            Next

            CheckItems = True

            But_OK_AN()
            ' OK is enabled even when no box changed, which overrides the result But_OK_AN has
            ' just set.
            But_OK.Enabled = True

        End If

    End Sub

    Private Sub ConM_Save_Click(sender As Object, e As EventArgs) Handles ConM_Save.Click

        ' The last export folder is offered if it still exists; otherwise the Windows documents
        ' folder is offered.
        If ASet.f1_ExportFolder <> "" Then
            If Directory.Exists(ASet.f1_ExportFolder) Then
                SaveDialog.InitialDirectory = ASet.f1_ExportFolder
            Else
                SaveDialog.InitialDirectory = WinDocFolder
            End If
        Else
            SaveDialog.InitialDirectory = WinDocFolder
        End If

        ' Both filter entries lead to the same semicolon-separated writer; the chosen extension
        ' only changes the file name.
        SaveDialog.Filter = "Text mit Trennzeichen (*.csv)|*.csv|Serienbrief Datenquelle für Word (*.doc)|*.doc"
        SaveDialog.FilterIndex = 1
        SaveDialog.RestoreDirectory = True
        SaveDialog.FileName = "Geburtstagsliste"
        SaveDialog.Title = "Liste exportieren als ..."
        SaveDialog.ValidateNames = False

        If SaveDialog.ShowDialog() = DialogResult.OK Then
            If FileInUse(SaveDialog.FileName) Then
                MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & SaveDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
                Exit Sub
            End If
            ' The chosen folder is remembered as the next export folder before the file is
            ' written.
            ASet.f1_ExportFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))

            ExportFileCSV(SaveDialog.FileName)
        End If

    End Sub

    Private Sub ExportFileCSV(FileGeb As String)

        ' Under On Error Resume Next, any failing step is skipped and only noted in Err; the check
        ' after writing decides between opening the file and deleting it.
        On Error Resume Next

        If File.Exists(FileGeb) Then
            File.Delete(FileGeb)
        End If

        Dim TextLine As String
        Dim j, i As Integer
        ' The file is created empty and closed, then opened again for writing, so an older file of
        ' the same name is replaced.
        Dim fs As System.IO.FileStream = New System.IO.FileStream(FileGeb, IO.FileMode.OpenOrCreate, IO.FileAccess.Write, IO.FileShare.Write)
        Dim sw As System.IO.StreamWriter
        Dim vTod As String
        Dim vChk As String

        fs.Close()

        Dim fsO As New System.IO.FileStream(FileGeb, IO.FileMode.Open)
        ' The text is written in the system's default encoding.
        sw = New System.IO.StreamWriter(fsO, System.Text.Encoding.Default)

        ' The column order differs from the list: first name comes before last name, the month is
        ' written as a number, and deceased and check state get columns of their own.
        TextLine = "Datensatz;Vorname;Name;Geburtstag;Monat;Alter;Verstorben;Prüfung"
        sw.WriteLine(TextLine)

        ' Rows follow the current GEBView order, so the file keeps the sort that is shown on
        ' screen.
        For i = 1 To vGEB

            vTod = ""

            If GEBView(i).TodesTag <> "" Then
                vTod = "†"
            End If

            ' The state is taken from the current checkbox of the matching row (same Tag), not
            ' from the stored GebChkOFF, so unsaved changes are exported too.
            vChk = "Deaktiviert"
            For j = 1 To ListView1.Items.Count

                If GEBView(i).IND = CInt(ListView1.Items(j - 1).Tag) Then
                    If ListView1.Items(j - 1).Checked Then
                        vChk = "Aktiviert"
                        Exit For
                    End If
                End If

            Next

            TextLine = DATA(GEBView(i).IND).BEZ & ";" &
                       DATA(GEBView(i).IND).Vorname & ";" &
                       DATA(GEBView(i).IND).Nachname & ";" &
                       GEBView(i).GebTag & ";" &
                       CStr(GEBView(i).GebMon) & ";" &
                       GEBView(i).Alter.ToString & ";" &
                       vTod & ";" &
                       vChk

            sw.WriteLine(TextLine)

        Next i

        TextLine = ""
        sw.Close()

        ' If anything failed, the partly written file is deleted and a message is shown; otherwise
        ' the file is opened with its associated program.
        If Err.Number = 0 Then
            OpenDocument(FileGeb, False)
        Else
            File.Delete(FileGeb)
            MSG_SHOW(Me, 1, 3, 1, "Die Datei " & ANF & FileGeb & ANF & " konnte nicht gespeichert werden!", "")
        End If

        On Error GoTo 0

    End Sub

End Class
