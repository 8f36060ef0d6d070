' Builds the image lists, the dark or light colour scheme and the user actions of a details window
' that runs in one of two modes, chosen by Form21View. When Form21View is True it lists database
' details. Otherwise it shows one DATA entry at DataIndex, and the toolbar and menu handlers move
' DataIndex within 1..DataSumme, reload with Read_Settings_File(False) and then call Navigation to
' refresh the buttons. Intern_Edit dispatches on the prefix of DataTag: it either opens a file or
' folder, or it sets DataTXX, DataTag and ANT21 and closes the form so those shared fields carry
' the choice out. The text exports share fCopy, so Intern_Save_TXT must call Intern_CopyAll before
' it writes.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.IO.Compression

#Disable Warning BC42105 ' Funktion kann kein Funktionsergebnis bereitstellen
#Disable Warning BC42106 ' Funktion kann keinen Wert zurückgeben
#Disable Warning BC42353 ' Funktion ist kein Werttyp

Partial Public Class Form21
    Inherits System.Windows.Forms.Form

#Region "Form"
    ''' <summary>
    ''' The list is cleared first, so calling this again rebuilds the same index layout instead of
    ''' appending. The position of each image is what list rows refer to. The first 23 adds fill
    ''' indices 0 to 22: index 9 is normeto_016, indices 10 and 11 are ImgOrd16(0), 14 is dat_right,
    ''' 15 and 17 are grp_lnk and 16 is all_003.
    ''' </summary>
    Private Sub Form_Images_Load()
        '------------------------------------------------------------------------------------------------------------------------
        'ImageFelder laden
        '------------------------------------------------------------------------------------------------------------------------
        DataImages.Images.Clear()
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.normeto_016)
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.dat_right_16)
        DataImages.Images.Add(My.Resources.grp_lnk_16k)
        DataImages.Images.Add(My.Resources.all_003)
        DataImages.Images.Add(My.Resources.grp_lnk_16k)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)

        ' Index 23 holds ImgRegA(2) and index 24 holds the folder image.
        DataImages.Images.Add(Grund.ImgRegA(2))         'Location/Article
        DataImages.Images.Add(My.Resources.folder_16)   'Foldername
        ' Count is 25 here, so RegImageInd becomes 24, the folder image just added. The value
        ' stays right only while no image is inserted above this point.
        RegImageInd = DataImages.Images.Count - 1

        ' Indices 25 to 34 hold ImgRegA(1) to ImgRegA(10), and index 35 holds the error-details
        ' image.
        DataImages.Images.Add(Grund.ImgRegA(1))
        DataImages.Images.Add(Grund.ImgRegA(2))
        DataImages.Images.Add(Grund.ImgRegA(3))
        DataImages.Images.Add(Grund.ImgRegA(4))
        DataImages.Images.Add(Grund.ImgRegA(5))
        DataImages.Images.Add(Grund.ImgRegA(6))
        DataImages.Images.Add(Grund.ImgRegA(7))
        DataImages.Images.Add(Grund.ImgRegA(8))
        DataImages.Images.Add(Grund.ImgRegA(9))
        DataImages.Images.Add(Grund.ImgRegA(10))
        DataImages.Images.Add(My.Resources._list_err_details)

        ' Index i for 1..10 holds ImgRegA(i), so a register number can be used directly as an
        ' image index, with rgb_000 at 0 and all_003 at 11 around them.
        RegisterImages.Images.Clear()
        RegisterImages.Images.Add(My.Resources.rgb_000)           '0
        RegisterImages.Images.Add(Grund.ImgRegA(1)) '1
        RegisterImages.Images.Add(Grund.ImgRegA(2)) '2
        RegisterImages.Images.Add(Grund.ImgRegA(3)) '3
        RegisterImages.Images.Add(Grund.ImgRegA(4)) '4
        RegisterImages.Images.Add(Grund.ImgRegA(5)) '5
        RegisterImages.Images.Add(Grund.ImgRegA(6)) '6
        RegisterImages.Images.Add(Grund.ImgRegA(7)) '7
        RegisterImages.Images.Add(Grund.ImgRegA(8)) '8
        RegisterImages.Images.Add(Grund.ImgRegA(9)) '9
        RegisterImages.Images.Add(Grund.ImgRegA(10)) '10
        RegisterImages.Images.Add(My.Resources.all_003)                '11

        ContextA_Edit.Image = Grund.ImgOrd16(0)
    End Sub

    ''' <summary>
    ''' Copies the tooltip switch from the settings, then picks a colour table and renderer by
    ''' f1_DarkMode. ToolS and MenuS take TSRendererD in both branches, fed with whichever colour
    ''' table that branch built.
    ''' </summary>
    Private Sub Set_Color()
        '------------------------------------------------------------------------------------------------------------------------
        'Herrausragende Farbzuweisungen
        '------------------------------------------------------------------------------------------------------------------------
        MenuS.ShowItemToolTips = ASet.f7_chkQuickInfo
        ToolS.ShowItemToolTips = ASet.f7_chkQuickInfo
        ListSet.ShowItemToolTips = ASet.f7_chkQuickInfo
        If ASet.f1_DarkMode = True Then
            SetContextDColor = New Grund.ContextDColorTable With {.UseSystemColors = False}
            ContextA.Renderer = New Grund.TSRendererD(SetContextDColor)
            ContextB.Renderer = New Grund.TSRendererD(SetContextDColor)
            ToolS.Renderer = New Grund.TSRendererD(SetContextDColor)
            MenuS.Renderer = New Grund.TSRendererD(SetContextDColor)
            MenuS.BackColor = ASet.f7_Color3
            MenuS.ForeColor = Color.FromArgb(192, 192, 192)
            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_OK.ForeColor = Color.White
        Else
            SetContextBColor = New Grund.ContextBColorTable With {.UseSystemColors = False}
            ContextA.Renderer = New Grund.TSRendererB(SetContextBColor)
            ContextB.Renderer = New Grund.TSRendererB(SetContextBColor)
            ToolS.Renderer = New Grund.TSRendererD(SetContextBColor)
            MenuS.Renderer = New Grund.TSRendererD(SetContextBColor)
            MenuS.BackColor = Color.White
            MenuS.ForeColor = Color.Black
        End If
        ' The context menus and LabStart use the f7_Color0 and f7_Color1 settings in both modes,
        ' after the renderer has been set.
        ContextA.BackColor = ASet.f7_Color0
        ContextA.ForeColor = ASet.f7_Color1
        ContextB.BackColor = ASet.f7_Color0
        ContextB.ForeColor = ASet.f7_Color1
        LabStart.BackColor = ASet.f7_Color0
        LabStart.ForeColor = ASet.f7_Color1

        SplitC.BackColor = ASet.f7_Color3
        If ASet.f1_DarkMode = True Then
            ListSet.BackColor = Color.FromArgb(10, 10, 10)
            ListSet.ForeColor = Color.White
            ListSetInfo.BackColor = Color.FromArgb(10, 10, 10)
            ListSetInfo.ForeColor = Color.White
            ListSetLab.BackColor = Color.FromArgb(77, 77, 77)
            ' In database-details mode the photo box gets the same light grey in both colour
            ' modes. Only single-entry mode switches between black and white.
            If Form21View = True Then
                FotoBox.BackColor = Color.FromArgb(229, 229, 229)
            Else
                FotoBox.BackColor = Color.FromArgb(0, 0, 0)
            End If
            SplitC.BackColor = Color.FromArgb(77, 77, 77)
            SplitC.Panel1.BackColor = Color.FromArgb(77, 77, 77)
            ToolS_Label.ForeColor = Color.White
            LabInfo.ForeColor = Color.FromArgb(142, 142, 142)
            LabDetails_No.ForeColor = Color.White
            PanelB.BackColor = Color.FromArgb(30, 30, 30)
            LabAdress.ForeColor = Color.Silver
        Else
            ListSet.BackColor = ASet.f7_Color0
            ListSet.ForeColor = ASet.f7_Color1
            ListSetInfo.BackColor = ASet.f7_Color0
            ListSetInfo.ForeColor = ASet.f7_Color1
            If Form21View = True Then
                FotoBox.BackColor = Color.FromArgb(229, 229, 229)
            Else
                FotoBox.BackColor = Color.White
            End If
            SplitC.BackColor = Color.WhiteSmoke
            SplitC.Panel1.BackColor = Color.White
            ToolS_Label.ForeColor = Color.Gray
            LabInfo.ForeColor = Color.DarkGray
            LabDetails_No.ForeColor = Color.Black
            LabAdress.ForeColor = Color.DimGray
        End If
        ' These run after both branches, so ToolS and MenuS always end with f7_Color3 whatever the
        ' mode.
        ToolS.BackColor = ASet.f7_Color3
        MenuS.BackColor = ASet.f7_Color3
    End Sub


#End Region

#Region "Aktionen"
    ''' <summary>
    ''' Reacts only in single-entry mode: it marks the form result with ANT21 and DataTag "FotoName"
    ''' and closes, the same hand-back used by the "Fo"/"F-" branch of Intern_Edit.
    ''' </summary>
    Private Sub FotoBox_DoubleClick(sender As Object, e As EventArgs) Handles FotoBox.DoubleClick
        If Form21View = False Then
            ANT21 = True
            DataTag = "FotoName"
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation unless f7_chkNoInfo is set, and a NEIN answer stops before
    ''' Database_Reparatur. The same prompt guards the "R-" branch in Intern_Edit.
    ''' </summary>
    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        Me.Cursor = Cursors.Default
        If ASet.f7_chkNoInfo = False Then
            If MSG_SHOW(Me, 3, 2, 4, "Möchten Sie wirklich die automatische Reparatur der Datenbank starten?" & vbCrLf & vbCrLf &
                "Verknüpfungen zu Ordnern in der Datenbank, die jetzt nicht existieren oder jetzt kein Zugriff besteht, werden gelöscht und überflüssige Dateien werden aus dem Datenbankordner gelöscht.", "") = NEIN Then Exit Sub
        End If
        Database_Reparatur()
    End Sub

    ''' <summary>
    ''' ListSet.Tag works as a mode switch between the file view (False, loaded by
    ''' Read_Settings_File) and the database check view (True, loaded by Read_Settings_Bank).
    ''' Intern_Edit reads the same Tag to decide how to act on a selection.
    ''' </summary>
    Private Sub Intern_Bank()
        If ListSet.Tag Then
            ListSet.Tag = False
            Read_Settings_File(False)
            Me.Text = "Datenbank Details ..."
        Else
            ' Read_Settings_Bank can take a while, so the wait cursor and a temporary title are
            ' shown until it returns.
            Me.Cursor = Cursors.WaitCursor
            Me.Text = "Datenbank prüfen - Einen Moment bitte ..."
            ListSet.Tag = True
            Read_Settings_Bank()
            Me.Text = "Datenbank Details ..."
            Me.Cursor = Cursors.Default
        End If
        ' Selecting, focusing and scrolling to the first row puts keyboard navigation at the top.
        ' The count check is needed because Items(0) does not exist in an empty list.
        If ListSet.Items.Count > 0 Then
            ListSet.Focus()
            ListSet.Items(0).Selected = True
            ListSet.Items(0).Focused = True
            ListSet.EnsureVisible(0)
            ListSet.Select()
        End If
    End Sub


#Disable Warning BC42105 ' Funktion kann kein Funktionsergebnis bereitstellen
#Disable Warning BC42106 ' Funktion kann keinen Wert zurückgeben
    ''' <summary>
    ''' With On Error Resume Next, a failing step such as CInt on a non-numeric suffix moves on to
    ''' the next line. For "O-" that leaves DataTXX at 0 while DataTag still becomes "Ordner" and
    ''' the form still closes.
    ''' </summary>
    Private Sub Intern_Edit()
        On Error Resume Next
        ' Reset so that every branch that does not assign DataTXX leaves it at 0.
        DataTXX = 0
        If ListSet.Tag Then
            Me.Cursor = Cursors.WaitCursor
            ' Exact matches against DataFile, ExeFile and DataFolder & CalFile are tested before
            ' the prefix dispatch, so a tag equal to one of them never reaches the two-character
            ' checks. DataFile and ExeFile are compared as bare names but opened with their folder
            ' prepended.
            Select Case DataTag
                Case DataFile
                    OpenDocument_Mark(DataFolder & DataFile)
                Case ExeFile
                    OpenDocument_Mark(ExeFolder & ExeFile)
                Case DataFolder & CalFile
                    OpenDocument_Mark(DataFolder & CalFile)
                Case "Backup"

                    OpenDocument(ASet.f7_BackupFolder, False)

                Case Else
                    ' The first two characters select the action, and Mid(DataTag, 3, Length - 2)
                    ' is everything after them. For example, "O-12" gives "12", so DataTXX = 12
                    ' and DataTag = "Ordner". "F-7" gives DataTXX = 7 and DataTag = "FotoName".
                    Select Case Mid$(DataTag, 1, 2)
                        Case "GP"
                            OpenDocument(Mid(DataTag, 3, DataTag.Length - 2), False)
                        Case "L-"
                            OpenDocument(Mid(DataTag, 3, DataTag.Length - 2), False)
                        Case "O-"
                            DataTXX = CInt(Mid(DataTag, 3, DataTag.Length - 2))
                            DataTag = "Ordner"
                            ANT21 = True
                            Me.Close()
                        Case "Fo", "F-"
                            DataTXX = CInt((Mid(DataTag, 3, DataTag.Length - 2)))
                            DataTag = "FotoName"
                            ANT21 = True
                            Me.Close()
                        Case "G-"
                            OpenDocument_Mark(Mid(DataTag, 3, DataTag.Length - 2))
                        Case "B-"
                            ' The text after "B-" is appended to f7_BackupFolder without a
                            ' separator, so it must already fit that folder string.
                            OpenDocument_Mark(ASet.f7_BackupFolder & Mid(DataTag, 3, DataTag.Length - 2))
                        Case "R-"
                            ' The cursor is reset before the prompt because an answer of NEIN
                            ' leaves the sub at once and skips the reset further down.
                            Me.Cursor = Cursors.Default
                            If ASet.f7_chkNoInfo = False Then
                                If MSG_SHOW(Me, 3, 2, 4, "Möchten Sie wirklich die automatische Reparatur der Datenbank starten?" & vbCrLf & vbCrLf &
                                    "Verknüpfungen zu Ordnern in der Datenbank, die jetzt nicht existieren oder jetzt kein Zugriff besteht, werden gelöscht und überflüssige Dateien werden aus dem Datenbankordner gelöscht.", "") = NEIN Then Exit Sub
                            End If
                            Database_Reparatur()
                        ' An unknown prefix clears both DataTag and DataTXX, so nothing stale is
                        ' left for whatever reads them after the form closes.
                        Case Else
                            DataTag = ""
                            DataTXX = 0
                    End Select
            End Select

            Me.Cursor = Cursors.Default
        Else
            ' In the file view any edit request just closes the form with ANT21 set.
            ANT21 = True
            Me.Close()
        End If

        On Error GoTo 0
        Exit Sub

    End Sub
#Enable Warning BC42105 ' Funktion kann kein Funktionsergebnis bereitstellen
#Enable Warning BC42106 ' Funktion kann keinen Wert zurückgeben
    ''' <summary>
    ''' Starts in f2_FotoFolder, or in WinFotoFolder when that folder no longer exists, and proposes
    ''' the entry's BEZ after FileExactName as the file name. On OK the chosen folder is stored
    ''' before writing, so it is remembered even if the save fails.
    ''' </summary>
    Private Sub Intern_Save_Foto()
        On Error Resume Next
        If Directory.Exists(ASet.f2_FotoFolder) = False Then
            SaveDialog.InitialDirectory = WinFotoFolder
        Else
            SaveDialog.InitialDirectory = ASet.f2_FotoFolder
        End If
        Dim ExpTyp As String = ".jpg"
        SaveDialog.Filter = "Bilddateien (*.jpg)|*.jpg"
        SaveDialog.FileName = FileExactName(DATA(DataIndex).BEZ) & ExpTyp
        SaveDialog.FilterIndex = 1
        SaveDialog.RestoreDirectory = True
        SaveDialog.Title = "Foto speichern ..."
        SaveDialog.ValidateNames = False
        If SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ASet.f2_FotoFolder = Path.GetDirectoryName(SaveDialog.FileName)
            ' FotoBytes is decoded and re-encoded as JPEG whatever its stored format. The stream
            ' is disposed only after Save because an image from Image.FromStream needs its stream
            ' open for its whole lifetime.
            Dim FotoStream As New MemoryStream(DATA(DataIndex).FotoBytes)
            Dim Img As Image = Image.FromStream(FotoStream)
            Img.Save(SaveDialog.FileName, Imaging.ImageFormat.Jpeg)
            Img.Dispose()
            FotoStream.Dispose()
            If ASet.f7_chkMarkExplorer = True Then OpenDocument_Mark(SaveDialog.FileName)
        End If
        ' Under Resume Next any failure in the steps above shows up only here, through Err.Number.
        ' A cancelled dialog raises nothing and shows no message.
        If Err.Number > 0 Then
            MSG_SHOW(Me, 1, 3, 1, "Das Foto " & ANF & SaveDialog.FileName & ANF & " konnte nicht korrekt gespeichert werden.", "")
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds fCopy as plain text from all ListSet rows. Intern_Save_TXT calls it with ToClipboard
    ''' False and then writes fCopy, so fCopy is shared state between the two.
    ''' </summary>
    Private Sub Intern_CopyAll(Optional ToClipboard As Boolean = True)
        On Error Resume Next
        fCopy = ""
        Dim F, FMax As Integer

        ' FMax is the longest first-column text. It is used to pad the indented rows so their
        ' details start in one column.
        FMax = 0
        For F = 0 To ListSet.Items.Count - 1
            If FMax < ListSet.Items(F).SubItems(0).Text.Length Then FMax = ListSet.Items(F).SubItems(0).Text.Length
        Next
        For F = 0 To ListSet.Items.Count - 1
            'Art Anzeige (Summen Anzeige)
            If Form21View = True Then
                Dim ItemDetails As String
                If ListSet.Items(F).SubItems(1).Text <> "" Then
                    ' Replace makes one pass over the text, so four spaces in a row become two,
                    ' not one.
                    ItemDetails = " " & ListSet.Items(F).SubItems(1).Text.Replace("  ", " ")
                Else
                    ItemDetails = ""
                End If
                ' Rows with image index 0 are indented by four spaces and padded to FMax. With
                ' FMax = 10, "Pfad" and details "C:\x" give four spaces, "Pfad", six spaces of
                ' padding and then " C:\x". All other rows are written unpadded.
                If ListSet.Items(F).ImageIndex = 0 Then
                    'zweiten Wert einschieben 
                    fCopy = fCopy & "    " & ListSet.Items(F).SubItems(0).Text.PadRight(FMax, " "c) & ItemDetails & vbCrLf
                Else
                    fCopy = fCopy & ListSet.Items(F).SubItems(0).Text & ItemDetails & vbCrLf
                End If

            Else
                ' In single-entry mode, rows tagged "Zeichen" are left out and the "Bemerkung" row
                ' is replaced by the contents of RtfCSV. These checks read Tag.ToString, which
                ' database-details mode never does.
                If ListSet.Items(F).Tag.ToString <> "Bemerkung" Then
                    If ListSet.Items(F).Tag.ToString <> "Zeichen" Then
                        Dim ItemDetails As String
                        If ListSet.Items(F).SubItems(1).Text <> "" Then
                            ' When the first column is empty, the details are written without a
                            ' leading space so the line does not start with a blank.
                            If ListSet.Items(F).SubItems(0).Text <> "" Then
                                ItemDetails = " " & ListSet.Items(F).SubItems(1).Text.Replace("  ", " ")
                            Else
                                ItemDetails = ListSet.Items(F).SubItems(1).Text.Replace("  ", " ")
                            End If
                        Else
                            ItemDetails = ""
                        End If
                        If ListSet.Items(F).ImageIndex = 0 Then
                            'zweiten Wert einschieben 
                            fCopy = fCopy & "    " & ListSet.Items(F).SubItems(0).Text.PadRight(FMax, " "c) & ItemDetails & vbCrLf
                        Else
                            fCopy = fCopy & ListSet.Items(F).SubItems(0).Text & ItemDetails & vbCrLf
                        End If
                    End If
                Else
                    Dim ItemDetails As String = "Bemerkung" & vbCrLf & vbTab
                    If RtfCSV.Text <> "" Then
                        ' Walks the remark one character at a time. Tabs become ">>>", each LF
                        ' becomes CRLF plus a tab so every remark line is indented, and CR is
                        ' dropped so CRLF input does not double the line breaks.
                        For index As Integer = 1 To RtfCSV.TextLength
                            Dim eingabe As String = Mid(RtfCSV.Text, index, 1)
                            Select Case eingabe
                                Case vbTab
                                    ItemDetails = ItemDetails & ">>>"
                                Case vbLf
                                    ItemDetails = ItemDetails & vbCrLf & vbTab
                                Case vbCr
                                    ItemDetails = ItemDetails & ""
                                Case Else
                                    ItemDetails = ItemDetails & eingabe
                            End Select
                        Next
                    End If
                    fCopy = fCopy & vbTab & vbCrLf & ItemDetails & vbCrLf
                End If
            End If
        Next
        ' The clipboard is cleared before SetText. With ToClipboard False, only fCopy is filled,
        ' for the caller to use.
        If ToClipboard = True Then
            Clipboard.Clear()
            Clipboard.SetText(fCopy)
        End If
        ' Debug.Print has an effect only in builds where DEBUG is defined.
        Debug.Print(fCopy)

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Starts in f1_ExportFolder, or in WinDocFolder when that folder is missing. The proposed name
    ''' is fixed in database-details mode and taken from the entry's BEZ in single-entry mode.
    ''' </summary>
    Private Sub Intern_Save_TXT()
        On Error Resume Next
        If Directory.Exists(ASet.f1_ExportFolder) = False Then
            SaveDialog.InitialDirectory = WinDocFolder
        Else
            SaveDialog.InitialDirectory = ASet.f1_ExportFolder
        End If
        Dim ExpTyp As String = ".txt"
        SaveDialog.Filter = "Textdateien (*.txt)|*.txt"
        If Form21View Then
            SaveDialog.FileName = "Datenbank - Details" & ExpTyp
        Else
            SaveDialog.FileName = FileExactName(DATA(DataIndex).BEZ) & ExpTyp
        End If
        SaveDialog.FilterIndex = 1
        SaveDialog.RestoreDirectory = True
        SaveDialog.Title = "Liste als Textdatei speichern ..."
        SaveDialog.ValidateNames = False
        If SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Must run before FilePut, since fCopy is filled by this call.
            Intern_CopyAll(False)
            ' Deleting an existing file first means no bytes of an older, longer file can remain
            ' after the new text is written in binary mode.
            If IO.File.Exists(SaveDialog.FileName) Then IO.File.Delete(SaveDialog.FileName)
            Dim fnr As Integer = FreeFile()
            FileOpen(fnr, SaveDialog.FileName, OpenMode.Binary, OpenAccess.Write)
            FilePut(fnr, fCopy)
            FileClose(fnr)
            If ASet.f7_chkMarkExplorer = True Then OpenDocument_Mark(SaveDialog.FileName)
        End If
        If Err.Number > 0 Then
            MSG_SHOW(Me, 1, 3, 1, "Die Liste " & ANF & SaveDialog.FileName & ANF & " konnte nicht korrekt gespeichert werden.", "")
        End If

        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Shows "DataIndex / DataSumme" and enables First/Back and Next/Last on the toolbar and the
    ''' menu alike. Case 1 is tested before Case DataSumme, so with DataSumme = 1 the label reads "1
    ''' / 1" and Next/Last stay enabled, while the Next handlers keep DataIndex at 1 because 1 + 1
    ''' &gt; 1.
    ''' </summary>
    Private Sub Navigation()

        ToolS_Label.Text = DataIndex.ToString & " / " & DataSumme.ToString
        Select Case DataIndex
            Case 1
                ToolS_First.Enabled = False
                ToolS_Back.Enabled = False
                ToolS_Next.Enabled = True
                ToolS_Last.Enabled = True
                MenuS_First.Enabled = False
                MenuS_Back.Enabled = False
                MenuS_Next.Enabled = True
                MenuS_Last.Enabled = True
            Case DataSumme
                ToolS_First.Enabled = True
                ToolS_Back.Enabled = True
                ToolS_Next.Enabled = False
                ToolS_Last.Enabled = False
                MenuS_First.Enabled = True
                MenuS_Back.Enabled = True
                MenuS_Next.Enabled = False
                MenuS_Last.Enabled = False
            Case Else
                ToolS_First.Enabled = True
                ToolS_Back.Enabled = True
                ToolS_Next.Enabled = True
                ToolS_Last.Enabled = True
                MenuS_First.Enabled = True
                MenuS_Back.Enabled = True
                MenuS_Next.Enabled = True
                MenuS_Last.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Like every navigation handler here, it does nothing in database-details mode. In
    ''' single-entry mode it sets DataIndex, reloads the entry and then refreshes the buttons, in
    ''' that order, so the buttons match the new index.
    ''' </summary>
    Private Sub ToolS_First_Click(sender As Object, e As EventArgs) Handles ToolS_First.Click
        If Form21View = False Then
            'Ersten Eintrag anzeigen
            DataIndex = 1
            Read_Settings_File(False)
            Navigation()
        End If
    End Sub

    ''' <summary>
    ''' Never lets DataIndex fall below 1, but it still reloads and refreshes when the index is
    ''' already at 1.
    ''' </summary>
    Private Sub ToolS_Back_Click(sender As Object, e As EventArgs) Handles ToolS_Back.Click
        If Form21View = False Then
            'Vorherigen Eintrag anzeigen
            If DataIndex - 1 >= 1 Then DataIndex -= 1
            Read_Settings_File(False)
            Navigation()
        End If

    End Sub

    ''' <summary>
    ''' Never lets DataIndex go above DataSumme. At the last entry it only reloads the same entry.
    ''' </summary>
    Private Sub ToolS_Next_Click(sender As Object, e As EventArgs) Handles ToolS_Next.Click
        If Form21View = False Then
            'Nächsten Eintrag anzeigen
            If DataIndex + 1 <= DataSumme Then DataIndex += 1
            Read_Settings_File(False)
            Navigation()
        End If
    End Sub

    ''' <summary>
    ''' Sets DataIndex straight to DataSumme. If DataSumme were 0, the label would read "0 / 0".
    ''' </summary>
    Private Sub ToolS_Last_Click(sender As Object, e As EventArgs) Handles ToolS_Last.Click
        If Form21View = False Then
            'Letzten Eintrag anzeigen
            DataIndex = DataSumme
            Read_Settings_File(False)
            Navigation()
        End If
    End Sub
    ''' <summary>
    ''' The MenuS handlers repeat the matching ToolS handlers step for step, so a change to one pair
    ''' has to be made to the other as well.
    ''' </summary>
    Private Sub MenuS_First_Click(sender As Object, e As EventArgs) Handles MenuS_First.Click
        If Form21View = False Then
            'Ersten Eintrag anzeigen
            DataIndex = 1
            Read_Settings_File(False)
            Navigation()
        End If

    End Sub

    Private Sub MenuS_Back_Click(sender As Object, e As EventArgs) Handles MenuS_Back.Click
        If Form21View = False Then
            'Vorherigen Eintrag anzeigen
            If DataIndex - 1 >= 1 Then DataIndex -= 1
            Read_Settings_File(False)
            Navigation()
        End If

    End Sub

    Private Sub MenuS_Next_Click(sender As Object, e As EventArgs) Handles MenuS_Next.Click
        If Form21View = False Then
            'Nächsten Eintrag anzeigen
            If DataIndex + 1 <= DataSumme Then DataIndex += 1
            Read_Settings_File(False)
            Navigation()
        End If

    End Sub

    Private Sub MenuS_Last_Click(sender As Object, e As EventArgs) Handles MenuS_Last.Click
        If Form21View = False Then
            'Letzten Eintrag anzeigen
            DataIndex = DataSumme
            Read_Settings_File(False)
            Navigation()
        End If

    End Sub
    ''' <summary>
    ''' Closes without setting ANT21, unlike the photo and edit paths, which set it before closing.
    ''' </summary>
    Private Sub MenuS_Close_Click_1(sender As Object, e As EventArgs) Handles MenuS_Close.Click
        Me.Close()
    End Sub

#End Region

End Class
#Enable Warning BC42105 ' Funktion kann kein Funktionsergebnis bereitstellen
#Enable Warning BC42106 ' Funktion kann keinen Wert zurückgeben
#Enable Warning BC42353 ' Funktion ist kein Werttyp
