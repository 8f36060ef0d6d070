' Exports the stored logins in Safe(1..sAnz) to CSV, switches and lays out the login list, marks
' the chosen sort entry, and fetches, resizes, exports and lists the site icons kept as PNG bytes
' in each entry's sBytes. Intern_Export writes either a full semicolon file with a base64 PNG icon
' column or a four-column comma file in Chrome's layout, quoting the latter through CsvField.
' Favicon_GetDefault downloads a site's favicon.ico to a temp file and hands it to
' Favicon_GetDefault_MakeIcon, which turns it into PNG bytes through Favicon_Resize and shows it
' in Pic_Url. Favicon_ListLoad rebuilds the shared SafeImg array, first with tiles cut from a
' resource strip by ImageReadFav_Files and ImageRead_Cut, then with the icons of selected entries.
' Most routines run under On Error Resume Next and test Err().Number afterwards instead of
' catching exceptions.
Partial Public Class Form32
    Inherits System.Windows.Forms.Form

    'Export der gesamten Logins als (Textdatei):
    Private Sub Intern_Export(ByVal cArt As Integer)
        ' Errors do not stop the routine; each export branch clears Err right before writing and
        ' checks Err().Number after closing the writer to decide between success and cleanup.
        On Error Resume Next
        Dim f7_MsgAnswer As Integer

        ' YES_EXPORT stays False unless the user answers JA or the confirmation is switched off
        ' through ASet.f7_chkNoInfo.
        Dim YES_EXPORT As Boolean
        'Einverstanden?
        If ASet.f7_chkNoInfo = False Then
            f7_MsgAnswer = MSG_SHOW(Me, 3, 2, 3, "Ihre Logins werden für alle sichtbar in einer Textdatei gespeichert. Möchten Sie fortfahren?", "")
            If f7_MsgAnswer = JA Then YES_EXPORT = True
        Else
            YES_EXPORT = True
        End If

        Dim k As Integer
        Dim c As Integer

        ' Nothing happens when there are no logins (sAnz 0) or no consent; cArt 0 is the full
        ' export, 1 the Chrome layout, and any other value does nothing.
        If sAnz > 0 And YES_EXPORT Then
            'Gespeicherte Zeichen lesen:

            Select Case cArt
                Case 0
                    ' c counts the entries that carry icon bytes and only goes into the suggested
                    ' name, so 12 logins of which 7 have icons give a name ending in "_12_7.csv".
                    For k = 1 To sAnz
                        If Not Safe(k).sBytes Is Nothing Then c += 1
                    Next

                    ' The last export folder is offered only while it still exists; otherwise the
                    ' dialog starts in WinDocFolder.
                    If ASet.f32_CSVFolder <> "" Then
                        If IO.Directory.Exists(ASet.f32_CSVFolder) Then
                            SaveDialog.InitialDirectory = ASet.f32_CSVFolder
                        Else
                            SaveDialog.InitialDirectory = WinDocFolder
                        End If

                    Else
                        SaveDialog.InitialDirectory = WinDocFolder
                    End If
                    SaveDialog.FileName = "Logins_" & Format(Now, "yyyyMMdd_HHmm") & "_" & CStr(sAnz) & "_" & CStr(c) & ".csv"
                    SaveDialog.Filter = "Text mit Trennzeichen (*.csv)|*.csv"
                    SaveDialog.FilterIndex = 1
                    SaveDialog.RestoreDirectory = True
                    SaveDialog.Title = "Exportieren und speichern als CSV-Datei ..."
                    SaveDialog.ValidateNames = True

                    ' Cancelling the dialog ends the export without touching any file.
                    If SaveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The folder is remembered before writing, so it is kept even if the
                        ' export then fails.
                        ASet.f32_CSVFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))
                        Dim pDatei As String = SaveDialog.FileName

                        ' A locked target is only reported; nothing is written.
                        If FileInUse(pDatei) Then
                            MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & pDatei & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")

                        Else

                            Dim cString As String
                            Dim fh As String = ";"
                            Err.Clear()
                            ' An existing file is deleted first, then created anew by
                            ' FileMode.Create.
                            If System.IO.File.Exists(pDatei) = True Then System.IO.File.Delete(pDatei)
                            Dim fStream As New System.IO.FileStream(pDatei, System.IO.FileMode.Create)
                            ' Encoding.Default is the system code page, unlike the Chrome branch,
                            ' which writes UTF-8.
                            Dim xWriter As New System.IO.StreamWriter(fStream, System.Text.Encoding.Default)
                            ' The CSV import (Form41) splits rows at CR, so rows end in CR LF on every system.
                            xWriter.NewLine = vbCrLf

                            'Überschrift:
                            cString = ANF_ALL("Name") & fh & ANF_ALL("Url") & fh & ANF_ALL("Username") & fh & ANF_ALL("Password") & fh &
                                ANF_ALL("gDate") & fh & ANF_ALL("eDate") & fh & ANF_ALL("Guid") & fh & ANF_ALL("Note") & fh & ANF_ALL("Title") & fh &
                                ANF_ALL("Link") & fh & ANF_ALL("Fav") & fh & ANF_ALL("Category") & fh & ANF_ALL("Icon")
                            ' The header has 13 columns; each row below builds 12 fields and then
                            ' appends the icon field, so both line up.
                            xWriter.WriteLine(cString)


                            For k = 1 To sAnz


                                ' Field order follows the header: Guid takes KEY, Note sInfo,
                                ' Title sSort, Link sLnk and Fav FavNET. The password is turned
                                ' into plain text by SecureToString before ANF_ALL wraps it.
                                cString = ANF_ALL(Safe(k).sName) & fh &
                                    ANF_ALL(Safe(k).sUrl) & fh &
                                    ANF_ALL(Safe(k).SUser) & fh &
                                    ANF_ALL(SecureToString(Safe(k).sPass, 0)) & fh &
                                    ANF_ALL(Safe(k).sGDate) & fh &
                                    ANF_ALL(Safe(k).sEDate) & fh &
                                    ANF_ALL(Safe(k).KEY) & fh &
                                    ANF_ALL(Safe(k).sInfo) & fh &
                                    ANF_ALL(Safe(k).sSort) & fh &
                                    ANF_ALL(Safe(k).sLnk) & fh &
                                    ANF_ALL(CStr(Safe(k).FavNET)) & fh &
                                    ANF_ALL(Safe(k).sCat)

                                ' Entries without icon bytes still get the separator, so the Icon
                                ' column is present but empty.
                                If Not Safe(k).sBytes Is Nothing Then

                                    Using ImageMemory As New System.IO.MemoryStream

                                        Dim ImageByte As String = ""
                                        Dim iImages As Image
                                        Dim SourceMemory As New System.IO.MemoryStream(Safe(k).sBytes)
                                        ' The stored bytes are decoded and saved again as PNG, so
                                        ' the column holds base64 PNG whatever format sBytes had.
                                        ' If decoding fails, ImageMemory stays empty and only the
                                        ' separator is written, but the recorded error later makes
                                        ' the whole export count as failed.
                                        iImages = Image.FromStream(SourceMemory)

                                        iImages.Save(ImageMemory, System.Drawing.Imaging.ImageFormat.Png)
                                        iImages.Dispose()
                                        SourceMemory.Dispose()
                                        Dim bArray() As Byte = ImageMemory.ToArray()

                                        If bArray.Length > 0 Then

                                            ' Base64FormattingOptions.None keeps the string on one
                                            ' line, so it cannot split the row.
                                            ImageByte = Convert.ToBase64String(bArray, Base64FormattingOptions.None)
                                            'Image an die Zeile anhängen:
                                            cString &= fh & ANF_ALL(ImageByte)

                                        Else
                                            cString &= fh

                                        End If

                                    End Using

                                Else
                                    cString &= fh

                                End If

                                xWriter.WriteLine(cString)

                            Next
                            'Stream Writer schließen und Datei speichern: 
                            xWriter.Close()

                            'Test ob File vorhanden:
                            If IO.File.Exists(pDatei) = True And Err().Number = 0 Then
                                ' Success needs both the file on disk and no error since
                                ' Err.Clear; any error from the row loop, an icon decode included,
                                ' leads to the else branch, where the file is deleted and a
                                ' message shown.
                                System.IO.File.SetAttributes(pDatei, System.IO.FileAttributes.Archive)
                                OpenDocument_Mark(pDatei)
                            Else
                                'Nicht vorhanden, ERROR:
                                If Err().Number > 0 Then
                                    ' This branch runs when an error was recorded, whether or not
                                    ' the file exists.
                                    SafeDelete(pDatei)
                                    MSG_SHOW(Me, 1, 3, 1, "Der Export konnte nicht korrekt abgeschlossen werden.", "")
                                End If
                            End If

                        End If
                    End If

                ' The Chrome branch counts no icons and suggests a fixed file name.
                Case 1
                    'Chrome-Export (CSV):

                    If ASet.f32_CSVFolder <> "" Then
                        If IO.Directory.Exists(ASet.f32_CSVFolder) Then
                            SaveDialog.InitialDirectory = ASet.f32_CSVFolder
                        Else
                            SaveDialog.InitialDirectory = WinDocFolder
                        End If

                    Else
                        SaveDialog.InitialDirectory = WinDocFolder
                    End If
                    ' The name is fixed instead of the timestamped one, so a second export in the
                    ' same folder suggests the same file.
                    SaveDialog.FileName = "Chrome_Import" & ".csv"
                    SaveDialog.Filter = "Text mit Trennzeichen (*.csv)|*.csv"
                    SaveDialog.FilterIndex = 1
                    SaveDialog.RestoreDirectory = True
                    SaveDialog.Title = "Exportieren und speichern als CSV-Datei ..."
                    SaveDialog.ValidateNames = True

                    If SaveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ASet.f32_CSVFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))
                        Dim pDatei As String = SaveDialog.FileName

                        If FileInUse(pDatei) Then
                            MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & pDatei & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")

                        Else

                            Dim cString As String
                            ' Chrome format writes only name, url, username and password,
                            ' comma-separated. Values with a comma, quote or line break are
                            ' quoted so the column layout is kept.
                            Dim fh As String = ","
                            Err.Clear()
                            If System.IO.File.Exists(pDatei) = True Then System.IO.File.Delete(pDatei)
                            Dim fStream As New System.IO.FileStream(pDatei, System.IO.FileMode.Create)
                            ' UTF8Encoding(False) writes no byte order mark, so the first header
                            ' field reads exactly "name".
                            Dim xWriter As New System.IO.StreamWriter(fStream, New System.Text.UTF8Encoding(False))
                            xWriter.NewLine = vbCrLf

                            'Überschrift:
                            cString = "name" & fh & "url" & fh & "username" & fh & "password"
                            ' Four lower-case header names, unquoted, matching the four fields of
                            ' each row.
                            xWriter.WriteLine(cString)

                            For k = 1 To sAnz
                                ' Each field goes through CsvField, so a name like Bank, privat is
                                ' written as "Bank, privat" in quotes and stays one column.
                                cString = CsvField(Safe(k).sName) & fh &
                                    CsvField(Safe(k).sUrl) & fh &
                                    CsvField(Safe(k).SUser) & fh &
                                    CsvField(SecureToString(Safe(k).sPass, 0))

                                xWriter.WriteLine(cString)

                            Next
                            'Stream Writer schließen und Datei speichern: 
                            xWriter.Close()

                            'Test ob File vorhanden:
                            If IO.File.Exists(pDatei) = True And Err().Number = 0 Then
                                ' Same success test and cleanup as in the full export.
                                System.IO.File.SetAttributes(pDatei, System.IO.FileAttributes.Archive)
                                OpenDocument_Mark(pDatei)
                            Else
                                'Nicht vorhanden, ERROR:
                                If Err().Number > 0 Then
                                    SafeDelete(pDatei)
                                    MSG_SHOW(Me, 1, 3, 1, "Der Export konnte nicht korrekt abgeschlossen werden.", "")
                                End If
                            End If

                        End If
                    End If

            End Select
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty field. A value containing a comma, double quote, CR or LF is
    ''' wrapped in quotes with each inner quote doubled, so ab"c becomes "ab""c"; any other value,
    ''' spaces included, passes unchanged.
    ''' </summary>
    Private Function CsvField(ByVal xValue As String) As String
        If xValue Is Nothing Then Return ""
        If xValue.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & xValue.Replace("""", """""") & """"
        End If
        Return xValue
    End Function

    ''' <summary>
    ''' Resets the shared SafeO record: text fields to empty strings, password and icon bytes to
    ''' Nothing; sEDate and FavNET are left as they are.
    ''' </summary>
    Private Sub Intern_SafeO_Null()
        SafeO.KEY = ""
        SafeO.sGDate = ""
        SafeO.sName = ""
        SafeO.SUser = ""
        SafeO.sPass = Nothing
        SafeO.sUrl = ""
        SafeO.sInfo = ""
        SafeO.sSort = ""
        SafeO.sBytes = Nothing
        SafeO.sLnk = ""
        SafeO.sCat = ""
    End Sub

    'Umschalten Listen-Ansicht Logins:
    Private Sub Intern_View_ONOFF()
        On Error Resume Next

        ' Switches between Details and List view and sets the matching toolbar image;
        ' ListSetColAll recalculates the columns after either switch.
        If ListSafe.View = View.Details Then
            ListSafe.View = View.List
            Tool_View.Image = My.Resources.view4_16
            ListSetColAll()
        Else
            ListSafe.View = View.Details
            Tool_View.Image = My.Resources.view2_16
            ListSetColAll()
        End If
        On Error GoTo 0
    End Sub

    'Collapse:
    Private Sub Intern_SetCollaps()
        On Error Resume Next

        ' The common layout comes first: ListSafe sits under Panel3 and leaves room for Panel2,
        ' ListCat and a 10 px margin, e.g. client height 600 with Panel3 40, Panel2 30 and ListCat
        ' 100 gives a list height of 420.
        Panel1.Width = 350
        ListSafe.Top = Panel3.Height
        ListSafe.Height = Me.ClientSize.Height - Panel3.Height - Panel2.Height - ListCat.Height - 10
        ListCat.Left = 10

        ' CollapsData True hides Panel1 and gives its width to the list; the minimum window size
        ' is 300 high by 220 wide there and 502 by 680 when the panel is shown, so the panel has
        ' room.
        If CollapsData = True Then
            If Me.Height < 300 Then Me.Height = 300
            If Me.Width < 220 Then Me.Width = 220
            Panel1.Visible = False
            ListSafe.Left = 10
            ' Collapsed, the width leaves out the toolbar and LabPanel_R; expanded, it leaves out
            ' the toolbar and Panel1 instead.
            ListSafe.Width = Me.ClientSize.Width - Tool.Width - LabPanel_R.Width - 10
            ListCat.Width = ListSafe.Width
            Tool_Collaps.Image = My.Resources.dat_left_16
        Else
            If Me.Height < 502 Then Me.Height = 502
            If Me.Width < 680 Then Me.Width = 680
            Panel1.Visible = True
            ListSafe.Left = 10
            ListSafe.Width = Me.ClientSize.Width - Tool.Width - Panel1.Width - 10
            ListCat.Width = ListSafe.Width
            Tool_Collaps.Image = My.Resources.dat_right_16
        End If

        ' Columns are fitted to the new width; ListCat's first column is sized only when the list
        ' has items.
        ListSetColAll()
        If ListCat.Items.Count > 0 Then ListCat.Columns(0).Width = ListCat_ColWidth()

        'DarkMode:
        If ASet.f1_DarkMode = True Then
            ' In dark mode LabTool becomes a 2 px strip at the right client edge, as high as the
            ' toolbar.
            LabTool.Left = Me.ClientSize.Width - 2
            LabTool.Top = Tool.Top
            LabTool.Width = 2
            LabTool.Height = Tool.Height
            LabTool.Visible = True
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' SortID 0 marks ConM_SortName, 1 ConM_SortCat and 2 ConM_SortDate with the check image of the
    ''' current theme, clears the other two and stores the ID in ASet.f32_Sort; any other ID changes
    ''' nothing.
    ''' </summary>
    Private Sub Intern_SortImage(ByVal SortID As Integer)
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " - " & CStr(SortID))
        Select Case SortID
            Case 2
                If ASet.f1_DarkMode = True Then
                    ConM_SortDate.Image = My.Resources.yescheck_dark
                Else
                    ConM_SortDate.Image = My.Resources.yescheck_white
                End If
                ConM_SortCat.Image = Nothing
                ConM_SortName.Image = Nothing

                ASet.f32_Sort = SortID

            Case 1
                If ASet.f1_DarkMode = True Then
                    ConM_SortCat.Image = My.Resources.yescheck_dark
                Else
                    ConM_SortCat.Image = My.Resources.yescheck_white
                End If
                ConM_SortDate.Image = Nothing
                ConM_SortName.Image = Nothing

                ASet.f32_Sort = SortID

            Case 0
                If ASet.f1_DarkMode = True Then
                    ConM_SortName.Image = My.Resources.yescheck_dark
                Else
                    ConM_SortName.Image = My.Resources.yescheck_white
                End If
                ConM_SortDate.Image = Nothing
                ConM_SortCat.Image = Nothing

                ASet.f32_Sort = SortID
        End Select
    End Sub

    ''' <summary>
    ''' The folder picker starts in the last icon export folder while it exists, otherwise in
    ''' WinDocFolder.
    ''' </summary>
    Private Sub Intern_SaveFavicon()
        'Alle Icons speichern:
        If IO.Directory.Exists(ASet.f1_FotoExpoFolder) Then
            FolderDialog.SelectedPath = ASet.f1_FotoExpoFolder
        Else
            FolderDialog.SelectedPath = WinDocFolder
        End If
        FolderDialog.Description = "Geben Sie einen LEEREN Ordner an, der für Speicherung der Symbole (Favicons) verwendet werden soll."
        FolderDialog.ShowNewFolderButton = True
        Dim FolderResult As DialogResult = FolderDialog.ShowDialog()

        If FolderResult = Windows.Forms.DialogResult.OK Then
            ' A read-only folder is reported and not remembered; a writable one is stored in
            ' ASet.f1_FotoExpoFolder before the export runs.
            If FolderIsReadOnly(AddBackS(FolderDialog.SelectedPath)) Then
                'Ordner ist Schreibgeschützt!
                MSG_SHOW(Me, 1, 1, 1, "Der Ordner " & ANF & AddBackS(FolderDialog.SelectedPath) & ANF & " ist schreibgeschützt!", "")
            Else
                'Alle Icons exportieren:
                ASet.f1_FotoExpoFolder = AddBackS(FolderDialog.SelectedPath)
                ' On failure Favicon_ExportAll has already shown its own message before this one;
                ' on success the folder is opened.
                If Favicon_ExportAll(ASet.f1_FotoExpoFolder) = False Then
                    MSG_SHOW(Me, 1, 1, 1, "Die Fotos konnten nicht korrekt exportiert werden!", "")
                Else
                    'Datei-Manager starten, wenn möglich:
                    OpenDocument(AddBackS(FolderDialog.SelectedPath), False)
                End If
            End If
        End If
    End Sub

    Private Sub ImageReadFav_Files()
        On Error Resume Next
        Dim k, z As Integer

        ' Cuts allfav_16 into a grid of 10 columns by 3 rows of 16 px tiles, row k and column z,
        ' so k 1 and z 2 take the tile at x 32, y 16. The 30 tiles are appended after the current
        ' SafeImgAnz.
        For k = 0 To 2
            For z = 0 To 9
                Dim cRectangle As New Rectangle(z * 16, k * 16, 16, 16)
                SafeImgAnz += 1
                ' ReDim Preserve grows the array by one slot and keeps the images already in it;
                ' the count is raised first, so slot 0 stays unused.
                ReDim Preserve SafeImg(SafeImgAnz)
                SafeImg(SafeImgAnz) = ImageRead_Cut(My.Resources.allfav_16, cRectangle)
            Next
        Next
        On Error GoTo 0
    End Sub

    Private Function ImageRead_Cut(SourceImage As Image, Region As Rectangle) As Image
        On Error Resume Next
        ' The new bitmap has the size of Region, and source and target rectangles are equal in
        ' size, so the piece is copied at 1:1.
        Dim bmpImage As New Bitmap(Region.Width, Region.Height)

        Using gr As Graphics = Graphics.FromImage(bmpImage)
            Dim DestRegion As New Rectangle(0, 0, Region.Width, Region.Height)
            Dim SourceRegion As Rectangle = Region
            gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            gr.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            gr.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            gr.DrawImage(SourceImage, DestRegion, SourceRegion, GraphicsUnit.Pixel)
        End Using

        ' The bitmap is assigned first; if any step above failed, the null_16_kreuz resource
        ' replaces it, so the caller always gets an image.
        ImageRead_Cut = bmpImage

        If Err().Number > 0 Then
            ImageRead_Cut = My.Resources.null_16_kreuz
        End If
        On Error GoTo 0


    End Function

    Private Sub Favicon_GetDefault(ByVal xID As Integer, ByVal xKey As String, ByVal xUrl As String, ByVal sOne As Boolean)
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        On Error Resume Next
        'Defaut-Icon downloaden:
        Dim iUrl As String = Replace(Replace(Replace(xUrl, "http://", ""), "https://", ""), "ftp://", "")
        iUrl = Split(iUrl, "/")(0)
        Dim http As String = Split(xUrl, "/")(0) & "//"

        If http <> "http://" And http <> "https://" And http <> "ftp://" Then http = "http://"
        Dim IconUrl As String = http & iUrl & "/favicon.ico"
        ' A fresh GUID name in TempFolder avoids clashes; the file is deleted at the end whatever
        ' happened.
        Dim Iconfile As String = TempFolder & System.Guid.NewGuid().ToString()
        Dim ff As New System.Uri(xUrl)

        ' Either ping result leads to the same download with a 500 ms timeout, no UI and overwrite
        ' on; the ping only adds up to one second of waiting.
        If My.Computer.Network.Ping(ff, 1000) Then
            Err.Clear()
            My.Computer.Network.DownloadFile(IconUrl, Iconfile, "", "", False, 500, True)
            'Test-Err():
            If Err().Number = 0 Then
                ' A successful download is handed on as a file; a failed one clears the entry's
                ' icon bytes.
                Favicon_GetDefault_MakeIcon(xID, Iconfile, IconUrl)
            Else
                Safe(xID).sBytes = Nothing
            End If
        Else
            Err.Clear()
            My.Computer.Network.DownloadFile(IconUrl, Iconfile, "", "", False, 500, True)
            'Test-Err():
            If Err().Number = 0 Then
                Favicon_GetDefault_MakeIcon(xID, Iconfile, IconUrl)
            Else
                Safe(xID).sBytes = Nothing
            End If
        End If
        SafeDelete(Iconfile)
        On Error GoTo 0
    End Sub

    Private Sub Favicon_GetDefault_MakeIcon(ByVal xDD As Integer, ByVal xIconfile As String, ByVal xIconUrl As String)
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        'Test/Messung, ist Icon-File bereitsgeladen worden:
        If IO.File.Exists(xIconfile) Then
            ' Only files longer than MinIconByte are used; smaller or missing files leave sBytes
            ' and Pic_Url unchanged.
            If FileLen(xIconfile) > MinIconByte Then
                'Vorbereitung:
                Safe(xDD).sBytes = Nothing
                Pic_Url.Image = Nothing

                'Icon in der Größe korrigieren: ----------------------------
                On Error Resume Next
                Dim ImageMemory As New System.IO.MemoryStream
                ' GDI+ takes the path as it is, so the separator is the system's own.
                Dim tBMP As New System.Drawing.Bitmap(xIconfile.Replace("\", IO.Path.DirectorySeparatorChar))

                ' The file is loaded as a bitmap, saved to PNG and passed through Favicon_Resize;
                ' the result is stored only if no error came up on the way.
                If Not tBMP Is Nothing Then
                    Dim iIcon As Image = tBMP
                    iIcon.Save(ImageMemory, System.Drawing.Imaging.ImageFormat.Png)
                    'Test der Funktion: Speicherung des Eigenschaftswertes:
                    If Err().Number = 0 And Not ImageMemory Is Nothing And Not iIcon Is Nothing Then Safe(xDD).sBytes = Favicon_Resize(ImageMemory.ToArray())
                    ImageMemory.Close()
                    tBMP.Dispose()

                    ' If no icon bytes resulted, the safe_Null resource is stored as PNG so the
                    ' entry still has an icon; otherwise the new icon is shown in Pic_Url.
                    If Safe(xDD).sBytes Is Nothing Then
                        'Defaut-Icon:
                        Dim IconMemory As New System.IO.MemoryStream
                        My.Resources.safe_Null.Save(IconMemory, System.Drawing.Imaging.ImageFormat.Png)
                        Safe(xDD).sBytes = IconMemory.ToArray()
                        IconMemory.Close()
                    Else
                        Pic_Url.Image = Convert_ByteToImage(Safe(xDD).sBytes)
                    End If

                Else
                    Safe(xDD).sBytes = Nothing
                    Pic_Url.Image = Nothing
                End If
                On Error GoTo 0

            Else
                'Ungültige Datei:
            End If
        End If
    End Sub

    ''' <summary>
    ''' An image with either side 16 px or less comes back as the original bytes, e.g. 32x16 stays
    ''' 32x16. Only when both sides exceed 16 is it scaled into a transparent 16x16 PNG, keeping its
    ''' aspect ratio and centred.
    ''' </summary>
    Private Function Favicon_Resize(ByVal XIcon() As Byte) As Byte()
        On Error Resume Next
        Dim byIcon As Byte() = XIcon
        Dim tImage As Image
        tImage = Image.FromStream(New System.IO.MemoryStream(XIcon))

        Dim lMaxWidth, lMaxHeight As Integer

        If tImage.Width >= 16 Or tImage.Height >= 16 Then
            'Icon ist größer 16 x 16
            lMaxWidth = 16
            lMaxHeight = 16

        Else
            'Icon ist kleiner
            If tImage.Width >= tImage.Height Then
                lMaxWidth = tImage.Width
                lMaxHeight = tImage.Width
            Else
                lMaxWidth = tImage.Height
                lMaxHeight = tImage.Height
            End If
        End If

        Dim lNewWidth As Integer = tImage.Width
        Dim lNewHeight As Integer = tImage.Height

        'Bild erfassen:
        If lNewWidth > 16 And lNewHeight > 16 Then

            'Verhältnis - Iconformat errechnen:
            Dim lWHRatio As Single = CSng(lMaxWidth / lMaxHeight)
            Dim lCurrentRatio As Single = CSng(lNewWidth / lNewHeight)

            ' With both sides over 16 the limits are 16 and 16, so the ratio limit is 1. A tall or
            ' square image gets height 16, a wide one width 16: 32x48 gives width 32/(48/16)
            ' rounded to 11 and height 16.
            If lNewWidth <= lMaxWidth Or lNewHeight <= lMaxHeight Then

                If lCurrentRatio <= lWHRatio Then
                    'Höhe zu groß'
                    lNewWidth = CInt(lNewWidth / (lNewHeight / lMaxHeight))
                    lNewHeight = lMaxHeight
                Else
                    'Breite zu groß
                    lNewHeight = CInt(lNewHeight / (lNewWidth / lMaxWidth))
                    lNewWidth = lMaxWidth
                End If
            Else
                'Object ist zu groß:
                If lCurrentRatio <= lWHRatio Then
                    'Breite zu groß'
                    lNewWidth = CInt(lNewWidth / (lNewHeight / lMaxHeight))
                    lNewHeight = lMaxHeight
                Else
                    'Höhe zu groß
                    lNewHeight = CInt(lNewHeight / (lNewWidth / lMaxWidth))
                    lNewWidth = lMaxWidth
                End If
            End If

            'Höhe und Breite im Bitmap ändern:
            Dim lSmallBitmap As New Bitmap(16, 16)
            Using lGr As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(lSmallBitmap)
                lGr.Clear(Color.Transparent)
                lGr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                lGr.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                lGr.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

                'Icon erzeugen:
                lGr.DrawImage(tImage, New Rectangle(CInt((16 - lNewWidth) / 2), CInt((16 - lNewHeight) / 2), lNewWidth, lNewHeight))
            End Using

            'Bild als Bitmap abspeichern und zurückgeben:
            Dim lReturnMeS As New System.IO.MemoryStream
            lSmallBitmap.Save(lReturnMeS, System.Drawing.Imaging.ImageFormat.Png)
            Favicon_Resize = lReturnMeS.ToArray()
            lReturnMeS.Close()
            lReturnMeS.Dispose()
        Else
            Favicon_Resize = XIcon
        End If

        ' Any error returns Nothing, which makes Favicon_GetDefault_MakeIcon store the default
        ' icon instead.
        If Err().Number > 0 Then Favicon_Resize = Nothing
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Writes each entry's icon as PNG into tFolder. Files are numbered by a running count of
    ''' exported icons, not by entry index, and named after sSort through FileExactName, so the
    ''' third exported icon of an entry with sSort Mail becomes "003- Mail.png". A missing or
    ''' read-only folder skips the loop and, with no error recorded, still returns True.
    ''' </summary>
    Private Function Favicon_ExportAll(ByVal tFolder As String) As Boolean
        On Error Resume Next
        Dim k As Integer
        Dim cAnz As Integer
        Dim cError As Boolean = False
        Favicon_ExportAll = True

        If IO.Directory.Exists(tFolder) Then

            If Not FolderIsReadOnly(tFolder) Then
                Me.Cursor = Cursors.WaitCursor

                For k = 1 To sAnz
                    If Not Safe(k).sBytes Is Nothing Then

                        Dim iIcon As Image
                        cAnz += 1
                        iIcon = Image.FromStream(New System.IO.MemoryStream(Safe(k).sBytes))
                        Dim newFile As String = AddBackS(tFolder) & Format(cAnz, "00#") & "- " & FileExactName(Safe(k).sSort) & ".png"

                        ' A file of the same name is replaced.
                        If System.IO.File.Exists(newFile) = True Then SafeDelete(newFile)
                        iIcon.Save(newFile.Replace("\", IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Png)
                        System.IO.File.SetAttributes(newFile, System.IO.FileAttributes.Archive)
                    End If

                    ' The first error ends the loop; Exit For jumps past Next, so the cursor is
                    ' still reset.
                    If Err().Number > 0 Then
                        cError = True
                        Exit For
                    End If
                Next

                Me.Cursor = Cursors.Default
            End If
        End If

        ' On error this function shows its own message and returns False.
        If Err().Number > 0 Or cError = True Then
            MSG_SHOW(Me, 1, 3, 1, "Die Favicons konnten nicht korrekt exportiert werden werden.", "")
            Favicon_ExportAll = False
        End If
        On Error GoTo 0
    End Function

    Private Sub Favicon_ListLoad()
        'Alle Favoriten-Icons neu aktualisieren mit Rahmen
        On Error Resume Next

        ' Favicon_ESC aborts before the list is touched and is checked again after each entry,
        ' keeping the icons added so far.
        If Favicon_ESC = True Then Exit Sub
        ' SafeImg is reset to the single unused slot 0, so the built-in tiles start at 1.
        SafeImgAnz = 0
        ReDim SafeImg(SafeImgAnz)

        'PreFix - ImageList:
        ImageReadFav_Files()
        ' SafeImgMyListCount records where the built-in tiles end; entry icons follow from the
        ' next slot.
        SafeImgMyListCount = SafeImgAnz

        Dim k As Integer

        For k = 1 To sAnz
            If Not Safe(k).sBytes Is Nothing Then
                Dim tA As Image = Convert_ByteToImage(Safe(k).sBytes)
                'Nur für neue Icons, ohne Rand:
                Select Case Safe(k).FavNET
                    ' Only icons with FavNET 0, 1 or 2 get a slot; other entries, and those
                    ' without bytes, are skipped, so SafeImg positions do not follow entry
                    ' indexes.
                    Case 0, 1, 2
                        'Unterteilungen: Vor-bestimmte Favoriten:

                        SafeImgAnz += 1
                        ReDim Preserve SafeImg(SafeImgAnz)
                        SafeImg(SafeImgAnz) = tA

                    Case Else
                        'Standard - kein Favorit

                End Select
            End If

            If Favicon_ESC = True Then Exit For
        Next

        Debug.Print(" |SafeImgAnz " & CStr(SafeImgAnz))
        On Error GoTo 0
    End Sub


End Class
