' Drives the main form's tag filter, its start overlay panel, its status bar and its check for a
' newer program release. Status_Set rebuilds the status bar from shared fields such as DataSumme,
' DataIndex and DATA, and Status_LastEdit adds the date of the current record. The start overlay
' is shown by Status_PanelInfo and hidden again by Status_PanelInfo_Off. UpdateWorker_DoWork runs
' on a background thread and only sets the shared IsUpdate flag, which
' UpdateWorker_RunWorkerCompleted reads afterwards on the UI thread to show or hide the update
' menu entry.
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub ToolV_Tags_Click(sender As Object, e As EventArgs) Handles ToolV_Tags.Click
        ' Errors from the tag loading, the dialog or the list reload are skipped, so the handler
        ' always runs to its end.
        On Error Resume Next

        If TagsON Then
            Load_AllTags()
            If AnzTags > 0 Then

                ' Form12 is shown modally only when at least one tag exists, and Form12OK is read
                ' after it closes.
                Form12.ShowDialog()
                ' Dropping the default instance makes the next use of Form12 build a new dialog
                ' instead of reusing the closed one.
                My.Forms.Form12 = Nothing

                ' The filter is applied only if the dialog was confirmed and the database is in
                ' the read-OK state; otherwise the else branch resets the filter and reloads the
                ' list unfiltered.
                If Form12OK And Database_OpenRESULT = OpenResult_READOK Then
                    ' CoFilterNoChange is set only around the assignment to the filter combo text
                    ' and is cleared right after it.
                    CoFilterNoChange = True
                    ToolV_CoFilter.Text = "Tags (Auswahl)"
                    CoFilterNoChange = False
                    ToolV_BezOnFilter.Text = "Laden ..."
                    ToolV_FilterDel.Visible = True
                    ' The filter label is placed 20 pixels to the right of GrpText.
                    LabFilter.Left = GrpText.Left + GrpText.Width + 20
                    LabFilter.Text = "Filter " & ANF & ToolV_CoFilter.Text & ANF & " aktiv!"
                    LabFilter.Visible = True
                    ' The list is reloaded with its own Tag as argument, and the item count it
                    ' then holds decides the message: 0, 1 and more have separate texts, so 7
                    ' items give "7 Datensätze ...".
                    Me.ListGrpAll_Load(Me.ListGrpAll.Tag)
                    Dim MySumme As Integer = ListGrpAll.Items.Count
                    Select Case MySumme
                        Case 0
                            ToolV_BezOnFilter.Text = "Keinen Datensatz mit dem angegebenen Filter ermittelt ..."
                        Case 1
                            ToolV_BezOnFilter.Text = "Einen Datensatz mit dem angegebenen Filter ermittelt ..."
                        Case Else
                            ToolV_BezOnFilter.Text = MySumme & " Datensätze mit dem angegebenen Filter ermittelt ..."
                    End Select

                    Me.CoFilter_Color()
                    ' Focus goes to the list when some item is checked, and otherwise to the
                    ' picture control.
                    If Me.ListGrpAll.CheckedItems.Count > 0 Then Me.ListGrpAll.Focus() Else GRPPicture.Focus()
                Else
                    CoFilterNoChange = True
                    Me.ToolV_FilterDel.Visible = False
                    ToolV_CoFilter.Text = "Deaktiviert"
                    ToolV_CoFilter.ForeColor = ASet.f7_Color1
                    LabFilter.Visible = False
                    CoFilterNoChange = False
                    Me.ToolV.Focus()

                    Me.ListGrpAll_Load(Me.ListGrpAll.Tag)
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

#Region "STATUSLEISTE"

    ''' <summary>
    ''' Shows the full-size start panel with a text, and passes the same text and picture id to
    ''' Form6 when Form6ON is set; it does nothing unless DataSumme &gt; 0.
    ''' </summary>
    Private Sub Status_PanelInfo(sInfo As String, Optional StartPicIDForm6 As Integer = 0)
        On Error Resume Next
        If DataSumme > 0 Then
            If Form6ON Then
                Form6ID = StartPicIDForm6
                Form6.LabForm6.Text = sInfo
            End If
            ' Dark mode only swaps the panel and label colours; the picture background is the same
            ' in both branches.
            If ASet.f1_DarkMode Then
                PanelStart.BackColor = ASet.f7_Color0
                PanelStartLab.BackColor = Color.FromArgb(30, 30, 30)
                PanelStartLab.ForeColor = Color.White
                PanelStartPic.BackColor = Color.FromArgb(229, 229, 229)
            Else
                PanelStart.BackColor = Color.White
                PanelStartLab.BackColor = Color.FromArgb(184, 184, 184)
                PanelStartLab.ForeColor = Color.Black
                PanelStartPic.BackColor = Color.FromArgb(229, 229, 229)
            End If
            PanelStart.Left = 0
            PanelStart.Top = 0
            PanelStart.Width = Me.ClientSize.Width
            ' The panel covers the whole client area except the status bar at the bottom.
            PanelStart.Height = Me.ClientSize.Height - Status1.Height
            PanelStartLab.Width = 200
            ' The divisions give Doubles that are rounded when assigned to the integer positions.
            PanelStartPic.Left = PanelStart.Width / 2 - PanelStartPic.Width / 2
            ' The picture is centred and then raised by 3% of the panel height, e.g. panel 600 and
            ' picture 180 give 300 - 90 - 18 = 192.
            PanelStartPic.Top = PanelStart.Height / 2 - PanelStartPic.Height / 2 - PanelStart.Height / 100 * 3
            ' The label has a fixed width of 200, is centred horizontally and sits directly under
            ' the picture.
            PanelStartLab.Left = PanelStart.Width / 2 - PanelStartLab.Width / 2
            PanelStartLab.Top = PanelStartPic.Top + PanelStartPic.Height
            PanelStartLab.Text = sInfo
            If PanelStartLab.Visible = False Then PanelStartLab.Visible = True
            If PanelStartPic.Visible = False Then PanelStartPic.Visible = True
            If PanelStart.Visible = False Then PanelStart.Visible = True
            PanelStart.BringToFront()
            ' The repaint is forced and the UI thread then blocks for 200 ms, so the text is on
            ' screen before the caller continues.
            PanelStart.Refresh()
            Thread.Sleep(200)

        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The picture depends only on DataPortable, which selects one of two resource images.
    ''' </summary>
    Private Sub Status_PanelInfo_Image()
        If DataPortable Then
            PanelStartPic.Image = My.Resources.adrlp_180
        Else
            PanelStartPic.Image = My.Resources.normeto_180
        End If
    End Sub

    ''' <summary>
    ''' Hides the start panel after an optional blocking delay in milliseconds and shows the main
    ''' controls again, each one according to its setting.
    ''' </summary>
    Private Sub Status_PanelInfo_Off(Optional sTimeSleep As Integer = 0, Optional StatSet As Boolean = False)
        If sTimeSleep > 0 Then Threading.Thread.Sleep(sTimeSleep)
        DMenu.Enabled = True
        If Split1.Visible = False Then Split1.Visible = True
        If Split2.Visible = False Then Split2.Visible = True
        ' The colour bar is restored only when isFullStart is set; otherwise its visibility is
        ' left unchanged.
        If isFullStart Then PanelColor.Visible = ASet.f7_RgbBar
        DMenu.Visible = ASet.f7_chkMenu
        Kurz.Visible = ASet.f7_chkDirekt
        PanelCal.Visible = ASet.f7_CalView

        PanelStartLab.Text = ""
        ' With StatSet the status bar is rebuilt before the panel disappears, so the revealed form
        ' already shows current counts.
        If StatSet Then Status_Set()
        PanelStart.Visible = False
        Me.Refresh()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Applies only when there are no records: menus are switched off, the status bar gets a
    ''' prompt, and the main controls are hidden.
    ''' </summary>
    Private Sub Status_PanelInfo_STARTNULL()
        If DataSumme = 0 Then
            Menu_OFF()
            Status_SetInfo("Bitte treffen Sie Ihre Auswahl ...", "")
            Status_PanelInfo("Willkommen ...", 0)

            PanelColor.Visible = False
            Split1.Visible = False
            Split2.Visible = False
            PanelCal.Visible = False
            Kurz.Visible = False
            DMenu.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills every status bar field from the shared data state; errors are skipped, so a failing
    ''' step only leaves its field unchanged.
    ''' </summary>
    Private Sub Status_Set()
        On Error Resume Next
        ' The record, date, level and file fields are rebuilt only when isStart is set; the
        ' connection state and the copy entry below are updated in every case.
        If isStart Then
            Status1_Info.Text = ""

            Select Case DataSumme

                Case 0
                    Status1_Count.Text = ""
                    Status1_Date.Text = ""
                Case 1
                    Status1_Count.Text = DataSumme & " Datensatz"
                Case Else
                    Status1_Count.Text = DataSumme & " Datensätze"
            End Select

            ' The last nine characters of DataLastDate are cut off before display; a value shorter
            ' than nine characters raises an error, and the date field then keeps its old text.
            If DataLastDate <> "" Then
                If DataLastUser <> "" Then
                    Status1_Date.Text = DataLastDate.Substring(0, DataLastDate.Length - 9) & " (" & DataLastUser.ToUpper & ")"
                Else
                    Status1_Date.Text = DataLastDate.Substring(0, DataLastDate.Length - 9)
                End If
            Else
                Status1_Date.Text = ""
            End If

            ' The level text is set only when records exist; with zero records it keeps whatever
            ' text it had.
            If DataSumme > 0 Then
                Status1_Level.Text = Get_SaveLevelString(DataPassArt)
            End If

            Status1_chkUpdate.Image = Nothing
            Status1_File.Image = Nothing
            Status1_File.Text = ""
            Status1_FileDate.Text = ""
            ' A DataIndex of 0 or less means no current record, and the file field says so.
            If DataIndex > 0 Then
                If Not DATA(DataIndex).GRA Is Nothing Then
                    ' Zero or one selected list item shows the current record, and more than one
                    ' shows a summary without an image.
                    Select Case ListGrpAll.SelectedItems.Count
                        Case 0, 1
                            Status1_File.Text = DATA(DataIndex).BEZ
                            ' Records whose GRA path starts with "Papierkorb\" get a fixed image;
                            ' all others use the image list entry at index ART.
                            If DATA(DataIndex).GRA.StartsWith("Papierkorb" & Chr(92)) Then
                                Status1_File.Image = Me.DataImages.Images(47)
                            Else
                                Status1_File.Image = Me.DataImages.Images(DATA(DataIndex).ART)
                            End If
                            Status_LastEdit(DataIndex)
                        Case Else
                            Status1_File.Text = "Mehrere Datensätze markiert ..."
                            Status1_File.Image = Nothing
                            Status_LastEdit(0)
                    End Select
                End If
            Else
                Status1_File.Text = "Keine Datensätze markiert ..."
                Status1_File.Image = Nothing
                Status_LastEdit(0)
            End If
        End If

        '0.3.BACKUP UND CONNECT/ONLINE
        Set_CONNECT(False)

        '0.4.KOPIEREN ANZEIGEN
        Status1_Copy.Visible = True
        If Schreibschutz Then
            Status1_Copy.ToolTipText = "Website besuchen ..."
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sets the date field for a record: -1 shows a wait text, 0 clears it, and any other value is
    ''' an index into DATA.
    ''' </summary>
    Private Sub Status_LastEdit(ID As Integer)
        Select Case isStart
            Case True
                Select Case ID
                    Case -1
                        Status1_FileDate.Text = "Einen Moment bitte ..."
                    Case 0
                        Status1_FileDate.Text = ""
                    Case Else
                        ' DAT is read as year, month and day digits, so "YYYYMMDD" becomes
                        ' "DD.MM.YYYY".
                        Dim mDate As String = Mid(DATA(ID).DAT, 7, 2) & "." & Mid(DATA(ID).DAT, 5, 2) & "." & Mid(DATA(ID).DAT, 1, 4)
                        ' The user name is appended in upper case unless it is empty or
                        ' "Unbekannt".
                        If DATA(ID).USE <> "" And DATA(ID).USE <> "Unbekannt" Then mDate &= " (" & DATA(ID).USE.ToString.ToUpper & ")"
                        Status1_FileDate.Text = mDate.Trim
                End Select
            Case False
                Status1_FileDate.Text = ""
        End Select
        ' The status bar is repainted at once, so the text shows even while the UI thread stays
        ' busy.
        Status1.Refresh()
    End Sub

    ''' <summary>
    ''' Clears every status bar field and shows sInfo in the count field and eInfo in the info
    ''' field.
    ''' </summary>
    Private Sub Status_SetInfo(sInfo As String, Optional eInfo As String = "")
        Status1_Count.Text = sInfo
        Status1_Date.Text = ""
        Status1_Info.Text = ""
        Status1_File.Image = Nothing
        Status1_File.Text = ""
        Status1_FileDate.Text = ""
        Status1_Level.Text = ""
        Status1_Sec.Text = ""
        Status1_iNet.Text = ""
        Status1_iNet.Image = Nothing
        Status1_chkUpdate.Image = Nothing
        If eInfo <> "" Then
            Status1_Info.Text = eInfo
        Else
            ' Without eInfo the info field gets a single space instead of an empty string.
            Status1_Info.Text = " "
        End If
        Status1.Refresh()
    End Sub

    ''' <summary>
    ''' Count and date clicks both call DataBase_Write6400(True) and then open the database details,
    ''' only when there are records and Schreibschutz is off.
    ''' </summary>
    Private Sub Status1_Count_Click(sender As Object, e As EventArgs) Handles Status1_Count.Click
        If Schreibschutz = False Then
            If DataSumme > 0 Then
                DataBase_Write6400(True)
                Intern_Details_Base()
            End If

        End If
    End Sub

    Private Sub Status1_Date_Click(sender As Object, e As EventArgs) Handles Status1_Date.Click
        If Schreibschutz = False Then
            If DataSumme > 0 Then
                DataBase_Write6400(True)
                Intern_Details_Base()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the file details only when exactly one list item is selected and a current record
    ''' exists; otherwise it falls back to the database details.
    ''' </summary>
    Private Sub Status1_File_Click(sender As Object, e As EventArgs) Handles Status1_File.Click
        If Schreibschutz = False Then
            If ListGrpAll.SelectedItems.Count = 1 Then
                If DataSumme > 0 Then
                    If DataIndex > 0 Then
                        ' These two flags are set before Intern_Details_File so that it opens in
                        ' data mode rather than view mode.
                        Form21View = False
                        Form21Data = True
                        Intern_Details_File()
                    Else
                        DataBase_Write6400(True)
                        Intern_Details_Base()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the file click but without the check for a single selection.
    ''' </summary>
    Private Sub Status1_FileDate_Click(sender As Object, e As EventArgs) Handles Status1_FileDate.Click
        If Schreibschutz = False Then
            If DataSumme > 0 Then
                If DataIndex > 0 Then
                    Form21View = False
                    Form21Data = True
                    Intern_Details_File()
                Else
                    DataBase_Write6400(True)
                    Intern_Details_Base()
                End If
            End If
        End If
    End Sub

    Private Sub Status1_Copy_Click(sender As Object, e As EventArgs) Handles Status1_Copy.Click
        ' The wait cursor is shown only while the document is being opened, and the default cursor
        ' is restored after that call returns.
        Me.Cursor = Cursors.WaitCursor
        Grund.OpenDocument(Url_Normeto, False)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The label is disabled while the settings run, so it cannot start them again from a second
    ''' click, and Form7SetTab picks tab 2.
    ''' </summary>
    Private Sub Status1_Level_Click(sender As Object, e As EventArgs) Handles Status1_Level.Click
        If Schreibschutz = False Then
            If DataSumme > 0 Then
                Status1_Level.Enabled = False
                Form7SetTab = 2
                Intern_Setting()
                Status1_Level.Enabled = True
            End If
        End If
    End Sub

    Private Sub Status1_BackNO_Click(sender As Object, e As EventArgs) Handles Status1_BackNO.Click
        If Schreibschutz = False Then
            If DataSumme > 0 Then
                Status1_BackNO.Enabled = False
                ' Same pattern as the level click, but opens tab 3.
                Form7SetTab = 3
                Intern_Setting()
                Status1_BackNO.Enabled = True
            End If
        End If
    End Sub

#End Region

#Region "UPDATE"

    ''' <summary>
    ''' Runs on the BackgroundWorker thread, so it only sets IsUpdate and touches no controls;
    ''' errors are skipped and are checked through Err.Number.
    ''' </summary>
    Private Sub UpdateWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UpdateWorker.DoWork
        On Error Resume Next

        If ConnectINet_Status Then
            If DataSumme > 0 Then
                Dim myFileLOG As String = TempFolder & "update.log"
                Dim myFileSetup As String = TempFolder & "normeto6_setup.exe"
                Dim mDEXT(0) As String
                Dim mDEXT_Temp As String = ""
                Dim iCheckNewVersion As Integer

                IsUpdate = False
                ' Deleting both files first means a file that exists after the download can only
                ' come from this run.
                If System.IO.File.Exists(myFileLOG) Then System.IO.File.Delete(myFileLOG)
                If System.IO.File.Exists(myFileSetup) Then System.IO.File.Delete(myFileSetup)
                Threading.Thread.Sleep(500)

                ' The download times out after 4 seconds and overwrites the target.
                My.Computer.Network.DownloadFile(Url_Version25, myFileLOG, "", "", False, 1000 * 4, True)
                If System.IO.File.Exists(myFileLOG) And Err.Number = 0 Then
                    ' Version files shorter than 18 bytes are not parsed.
                    If FileLen(myFileLOG) >= 18 Then
                        Dim Leng As Integer = FileLen(myFileLOG)
                        Dim hFil As Integer = FreeFile()

                        ' Daten aus der Datei lesen
                        FileOpen(hFil, myFileLOG, OpenMode.Binary, OpenAccess.Read)
                        mDEXT_Temp = InputString(hFil, Leng)
                        FileClose(hFil)

                        ' The text is dash-separated: fields 1 to 3 are compared with the minor,
                        ' build and revision numbers, and fields 4 to 6 hold day, month and year.
                        mDEXT = Split(mDEXT_Temp, "-")
                        ' At least five fields are required; if fields 5 or 6 are missing, their
                        ' later use raises an error that Resume Next skips.
                        If UBound(mDEXT) > 3 Then
                            Dim MyVersion() As Integer = New Integer(3) {}
                            MyVersion(0) = My.Application.Info.Version.Major
                            MyVersion(1) = My.Application.Info.Version.Minor
                            MyVersion(2) = My.Application.Info.Version.Build
                            MyVersion(3) = My.Application.Info.Version.Revision
                            If Err.Number = 0 Then
                                ' *** VERSION VOLKOMMEN NEU
                                If CInt(mDEXT(1)) > MyVersion(1) Then
                                    iCheckNewVersion += 1
                                Else
                                    ' *** VERSION NEU
                                    If CInt(mDEXT(2)) > MyVersion(2) And CInt(mDEXT(1)) = MyVersion(1) Then
                                        iCheckNewVersion += 1
                                    Else
                                        ' *** UPDATE
                                        If iCheckNewVersion = 0 And CInt(mDEXT(3)) > MyVersion(3) And CInt(mDEXT(2)) = MyVersion(2) And CInt(mDEXT(1)) = MyVersion(1) Then
                                            iCheckNewVersion += 1
                                        End If
                                    End If
                                End If

                                ' *** ONLINE UND INSTALLIERT
                                If iCheckNewVersion = 0 Then
                                    ' When no version number is higher, a remote release date
                                    ' later than DatumUpdateExeStart still counts as an update.
                                    If CInt(mDEXT(4)) > 0 And CInt(mDEXT(5)) > 0 And CInt(mDEXT(6)) > 0 Then
                                        Dim NewDatum As String = mDEXT(4) & "." & mDEXT(5) & "." & mDEXT(6)
                                        ' The parts are joined as day.month.year and parsed with
                                        ' "dd.MM.yyyy", so single-digit days or months fail to
                                        ' parse and no update is flagged.
                                        Dim dtNewDatum As DateTime = DateTime.ParseExact(NewDatum, "dd.MM.yyyy", Nothing)
                                        If DatumUpdateExeStart <> "" Then
                                            Dim dtInstDatum As DateTime = DateTime.ParseExact(DatumUpdateExeStart, "dd.MM.yyyy", Nothing)
                                            ' Only a positive whole-day difference counts; a
                                            ' release on the same day as the install does not.
                                            Dim tDiff As Long = DateDiff(DateInterval.Day, dtInstDatum, dtNewDatum)
                                            If tDiff > 0 Then
                                                iCheckNewVersion += 1
                                            End If
                                        End If
                                    End If
                                End If

                                ' The Err.Number check keeps any earlier skipped error from
                                ' flagging an update.
                                If iCheckNewVersion > 0 And Err.Number = 0 Then
                                    IsUpdate = True
                                End If

                            End If
                        End If
                    End If
                End If
                ' The downloaded log is removed whatever the result was.
                If System.IO.File.Exists(myFileLOG) Then System.IO.File.Delete(myFileLOG)

            End If
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork and turns the IsUpdate flag into a visible orange update
    ''' menu entry.
    ''' </summary>
    Private Sub UpdateWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UpdateWorker.RunWorkerCompleted
        If IsUpdate Then
            Menu_Aktuell.Text = "&Update vorhanden"
            Menu_Aktuell.Image = My.Resources.update_white
            Menu_Aktuell.BackColor = Color.DarkOrange
            Menu_Aktuell.ForeColor = Color.White
            Menu_Aktuell.Visible = True

        Else
            ' When no update is found, the UI thread blocks for one second before the menu entry
            ' is hidden.
            Thread.Sleep(1000)

            Menu_Aktuell.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' In debug mode this writes the info text, the install message and the version files;
    ''' otherwise it shows the stored install message once and then deletes it.
    ''' </summary>
    Private Sub UpdateInfVersion()
        On Error Resume Next

        If NormetoDebug Then

            Dim myFileInfORG As String
            Dim myFileInf As String
            Dim hFil As Integer
            ' hFil = Dateinummer
            Dim Leng As Long
            Dim mInfInhalt As String

            ' *** INFO ***
            myFileInfORG = "D:\vbNET\Normeto\Adress Little\Setup\info.org"
            myFileInf = "D:\vbNET\Normeto\Adress Little\Setup\info.txt"
            If System.IO.File.Exists(myFileInfORG) Then
                Leng = FileLen(myFileInfORG)
                hFil = FreeFile()
                FileOpen(hFil, myFileInfORG, OpenMode.Binary, OpenAccess.Read)

                ' Daten aus der Datei lesen
                mInfInhalt = InputString(hFil, Leng)
                FileClose(hFil)

                If System.IO.File.Exists(myFileInf) Then System.IO.File.Delete(myFileInf)

                ' The placeholders in the template are replaced by the running version and
                ' DatumUpdateExeStart, and "##TEST##" is removed.
                mInfInhalt = mInfInhalt.Replace("##VERSION##", My.Application.Info.Version.ToString)
                mInfInhalt = mInfInhalt.Replace("##DATE##", "vom " & DatumUpdateExeStart)
                mInfInhalt = mInfInhalt.Replace("##TEST##", "")

                hFil = FreeFile()
                ' The target was deleted before it was reopened, so the write fully replaces its
                ' old contents.
                FileOpen(hFil, myFileInf, OpenMode.Binary, OpenAccess.Write)
                FilePut(hFil, mInfInhalt, -1)
                FileClose(hFil)
            End If

            ' *** UPDATE ***
            Dim myFileUd As String = "D:\vbNET\Normeto\Adress Little\Setup\update.inf"
            Dim myUpdate As String
            Dim myFileUpd As String = "D:\Internet\normeto\download\version25.txt"
            Dim myFileUpd6 As String = "D:\Internet\normeto\download\version6.txt"
            Dim myFileUpdOLD As String = "D:\Internet\normeto\download\version.txt"

            If System.IO.File.Exists(myFileUd) Then System.IO.File.Delete(myFileUd)
            hFil = FreeFile()
            ' hFil = Dateinummer
            FileOpen(hFil, myFileUd, OpenMode.Binary, OpenAccess.Write)
            ' This message is the same text that the non-debug branch later reads from update.inf
            ' and shows.
            mInfInhalt = "Adress Little Version " & My.Application.Info.Version.ToString & " vom " & DatumUpdateExeStart & " wurde korrekt installiert."
            ' Daten in die Datei ausgeben
            FilePut(hFil, mInfInhalt, -1)
            FileClose(hFil)

            ' The output has the layout that UpdateWorker_DoWork splits on dashes: four version
            ' numbers, then the install date as dd-MM-yyyy, made by replacing its dots.
            myUpdate = My.Application.Info.Version.Major & "-" & My.Application.Info.Version.Minor & "-" & My.Application.Info.Version.Build & "-" & My.Application.Info.Version.Revision & "-"
            myUpdate &= Replace(DatumUpdateExeStart, ".", "-")
            If System.IO.File.Exists(myFileUpd) Then System.IO.File.Delete(myFileUpd)
            ' The version6 file is only deleted here and is not written again.
            If System.IO.File.Exists(myFileUpd6) Then System.IO.File.Delete(myFileUpd6)
            If System.IO.File.Exists(myFileUpdOLD) Then System.IO.File.Delete(myFileUpdOLD)
            hFil = FreeFile()
            FileOpen(hFil, myFileUpd, OpenMode.Binary, OpenAccess.Write)
            FilePut(hFil, myUpdate, -1)
            FileClose(hFil)

            If System.IO.File.Exists(myFileUpd) Then
                If System.IO.File.Exists(myFileUpdOLD) Then System.IO.File.Delete(myFileUpdOLD)
                ' The old-named version file is replaced by a copy of the file just written, so
                ' both files hold the same text.
                System.IO.File.Copy(myFileUpd, myFileUpdOLD)
            End If

        Else
            If DataSumme > 0 Then

                ' Only the settings copy of update.inf is read here, and only when records exist.
                Dim myFileUd As String = SettingsFolderInf & "update.inf"
                Dim mInfInhalt As String
                Dim Leng As Long
                Dim hFil As Integer
                ' hFil = Dateinummer

                If System.IO.File.Exists(myFileUd) Then
                    Leng = FileLen(myFileUd)
                    hFil = FreeFile()
                    ' hFil = Dateinummer
                    FileOpen(hFil, myFileUd, OpenMode.Binary, OpenAccess.Read)

                    ' Daten aus der Datei lesen
                    mInfInhalt = InputString(hFil, Leng)
                    FileClose(hFil)

                    ' The message is shown once, because the file is deleted afterwards.
                    MSG_SHOW(Me, 1, 1, 1, mInfInhalt, "")
                End If

                ' The delete runs even when the file did not exist, so it is left to SafeDelete.
                SafeDelete(myFileUd)
            End If

        End If
        On Error GoTo 0
    End Sub

#End Region

End Class
