' Copies the contact editor's controls into the shared DATA record array, picks group icons,
' collects tags, and handles adding, editing, saving and previewing the contact photo. The photo
' handlers fill shared Form28* values and show Form28 as a dialog. When it returns OK, Foto_PicAdd
' turns the resulting bytes into the TempFoto* fields, the preview and the thumbnails.
' Datensatz_SAVE later copies those TempFoto* fields into DATA(ID). DataIndex names the current
' record and is shared by the photo handlers. Datensatz_SAVE sets DataIndex at its end.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports NORMETO.Grund

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds record ID from scratch, first resetting it through DataID_Null and then refilling
    ''' every section from the form. Because On Error Resume Next is active, a failing step is
    ''' skipped and the rest of the record is still written. List sections are stored 1-based: the
    ''' array is ReDim'd to the item count, so three items give indices 0..3, with slots 1..3 used
    ''' and slot 0 left empty.
    ''' </summary>
    Private Sub Datensatz_SAVE(ID As Integer)

        On Error Resume Next
        '
        Grund.DataID_Null(ID) ' Auf Null den Satz zurück stellen
        '
        DATA(ID).STA = MerkSta ' aktualisiert
        ' GRE and KEY are restored from values kept outside the record, because the reset above
        ' would otherwise lose them. A new timestamp or GUID is made only when the kept value is
        ' empty.
        DATA(ID).GRE = MerkGREATE ' Erstell Datum
        DATA(ID).KEY = MerkKey ' eindeutiger Key
        DATA(ID).BEZ = FileText.Text
        ' The "yyyyMMddHHmmss" pattern produces a 14-digit stamp that sorts correctly as plain
        ' text.
        DATA(ID).DAT = Format(Now, "yyyyMMddHHmmss") ' Edit Datum aktualisiert
        DATA(ID).STA = MerkSta ' aktualisiert
        DATA(ID).USE = Environment.UserName.ToString.ToUpper ' User
        If DATA(ID).GRE = "" Then DATA(ID).GRE = Format(Now, "yyyyMMddHHmmss") ' CREATE Datum/Zeit
        If DATA(ID).KEY = "" Then DATA(ID).KEY = Guid.NewGuid.ToString ' Zufallsgenerator,eindeutiger Key
        DATA(ID).GRP = OldGRP ' GRC der Hauptgruppe
        DATA(ID).GRA = OldGRA ' GRC der Untergruppe der Hauptgruppe

        ''
        ''GRUND
        ''
        DATA(ID).Anrede = ComboBox1.Text.Trim ' Anrede
        DATA(ID).Vorname = Text01.Text.Trim ' Vorname
        DATA(ID).Nachname = Text02.Text.Trim ' Nachname
        DATA(ID).Ortsteil = Text03.Text.Trim ' Ortsteil
        DATA(ID).StrasseNr = Text04.Text.Trim ' Strasse und Hausnr.
        DATA(ID).PLZ_Wohnort = Text06.Text.Trim ' Postleitzahl
        DATA(ID).Wohnort = Text07.Text.Trim ' Wohnort
        DATA(ID).Region = ComboBox4.Text.Trim ' Region oder Bundesland
        DATA(ID).PlusCode = Text08.Text.Trim ' Google+ Code

        ''
        ''Link
        ''

        If ListLnk.Items.Count > 0 Then
            DATA(ID).iLNK = ListLnk.Items.Count ' Anzahl der Links
            ReDim DATA(ID).ILINK(DATA(ID).iLNK)
            For i = 1 To DATA(ID).iLNK
                DATA(ID).ILINK(i).Whois = ListLnk.Items(i - 1).SubItems(0).Text ' Interne Nummer
                DATA(ID).ILINK(i).Name = ListLnk.Items(i - 1).SubItems(1).Text ' gesicherter Name
            Next
        End If

        DATA(ID).DatOrdner = Text63.Text.Trim ' Daten/Ordnerverzeichnis
        ' Kommaseparierte Tags-Liste zusammenstellen:
        Dim Tagss As String = Text66.Text.Trim ' Tags-Liste
        ' from end, '-' wird getrimt
        Tagss = Tagss.TrimEnd(CType("-", Char()))
        ' from beginning, '-' wird getrimt
        Tagss = Tagss.TrimStart(CType("-", Char()))
        DATA(ID).TAGS = Tagss ' Tags/Aufgaben

        ' In portable mode a folder starting with "Portable:\" is mapped onto DataPortableLnk and
        ' created on disk. If the folder still does not exist afterwards, the stored folder is
        ' cleared.
        If DataPortable Then
            If Not Directory.Exists(DataPortableLnk) Then Directory.CreateDirectory(DataPortableLnk)
            Dim LnkPath As String = Replace(DATA(ID).DatOrdner, "Portable:\", DataPortableLnk)
            If LnkPath <> "" Then
                If Not Directory.Exists(LnkPath) Then Directory.CreateDirectory(LnkPath)
                If Not Directory.Exists(LnkPath) Then DATA(ID).DatOrdner = ""
            End If

        End If

        ''
        ''Private Kontakte
        ''

        If ComboPTelefon.Items.Count > 0 Then
            DATA(ID).pTANZ = ComboPTelefon.Items.Count ' Anzahl der Rufnummern
            ReDim DATA(ID).pPTelefon(DATA(ID).pTANZ)
            For i = 0 To ComboPTelefon.Items.Count - 1
                DATA(ID).pPTelefon(i + 1).Whois = ComboPTelefon.Items(i).ToString ' Name
            Next
        End If

        If ComboPMobil.Items.Count > 0 Then
            DATA(ID).pMANZ = ComboPMobil.Items.Count ' Anzahl der Rufnummern
            ReDim DATA(ID).pPMobil(DATA(ID).pMANZ)
            For i = 0 To ComboPMobil.Items.Count - 1
                DATA(ID).pPMobil(i + 1).Whois = ComboPMobil.Items(i).ToString ' Name
            Next
        End If

        If ComboPMail.Items.Count > 0 Then
            DATA(ID).pEANZ = ComboPMail.Items.Count ' Anzahl der E-Mail-Adressen
            ReDim DATA(ID).pPEMail(DATA(ID).pEANZ)
            For i = 0 To ComboPMail.Items.Count - 1
                ' "(at)" written in the combo is turned back into "@" before storing.
                DATA(ID).pPEMail(i + 1).Whois = Replace(ComboPMail.Items(i).ToString, "(at)", "@") ' Name
            Next
        End If

        If ComboPWeb.Items.Count > 0 Then
            DATA(ID).pWANZ = ComboPWeb.Items.Count ' Anzahl der Web-Adressen
            ReDim DATA(ID).pPWeb(DATA(ID).pWANZ)
            For i = 0 To ComboPWeb.Items.Count - 1
                DATA(ID).pPWeb(i + 1).Whois = ComboPWeb.Items(i).ToString ' Name
            Next
        End If

        ''
        ''Private Kontakte Suchbox
        ''
        DATA(ID).pFax = Text21.Text.Trim ' Telefon-Faxnummer privat

        ''
        ''Ortunabhängigen Daten
        ''
        DATA(ID).gFirma = Text40.Text.Trim ' Organisation
        DATA(ID).gAbteilung = Text41.Text.Trim ' Abteilung
        DATA(ID).gFax = Text43.Text.Trim ' Firma Telefon-Faxnummer

        ''
        ''Firma Kontakte
        ''

        If ComboGTelefon.Items.Count > 0 Then
            DATA(ID).gTANZ = ComboGTelefon.Items.Count ' Anzahl der Rufnummern
            ReDim DATA(ID).gGTelefon(DATA(ID).gTANZ)
            For i = 0 To ComboGTelefon.Items.Count - 1
                DATA(ID).gGTelefon(i + 1).Whois = ComboGTelefon.Items(i).ToString ' Name
            Next
        End If

        If ComboGMobil.Items.Count > 0 Then
            DATA(ID).gMANZ = ComboGMobil.Items.Count ' Anzahl der Rufnummern
            ReDim DATA(ID).gGMobil(DATA(ID).gMANZ)
            For i = 0 To ComboGMobil.Items.Count - 1
                DATA(ID).gGMobil(i + 1).Whois = ComboGMobil.Items(i).ToString ' Name
            Next
        End If

        If ComboGMail.Items.Count > 0 Then
            DATA(ID).gEANZ = ComboGMail.Items.Count ' Anzahl der E-Mail-Adressen
            ReDim DATA(ID).gGEmail(DATA(ID).gEANZ)
            For i = 0 To ComboGMail.Items.Count - 1
                DATA(ID).gGEmail(i + 1).Whois = Replace(ComboGMail.Items(i).ToString, "(at)", "@") ' Name
            Next
        End If

        If ComboGWeb.Items.Count > 0 Then
            DATA(ID).gWANZ = ComboGWeb.Items.Count ' Anzahl der Web-Adressen
            ReDim DATA(ID).gGWEB(DATA(ID).gWANZ)
            For i = 0 To ComboGWeb.Items.Count - 1
                DATA(ID).gGWEB(i + 1).Whois = ComboGWeb.Items(i).ToString ' Name
            Next
        End If

        ''
        ''Firma Anschrift
        ''
        DATA(ID).gStrasseNr = Text45.Text.Trim ' Strasse und Hausnr.

        ' Spaces are removed first, then a space is inserted after positions sL-2, sL-4 and sL-6,
        ' grouping the last six characters in pairs from the right. For example "1234567" (sL=7)
        ' gets spaces after characters 1, 3 and 5 and becomes "1 23 45 67". A blank field leaves
        ' gPost untouched after the reset.
        If Text46.Text.Trim <> "" Then
            Dim sR As String = Text46.Text.Replace(" ", "")
            Dim sL As Integer = sR.Length
            If sL > 0 Then
                Dim sRNew As String = ""
                For i = 1 To sL
                    sRNew += sR.Substring(i - 1, 1)
                    If i = sL - 2 Or i = sL - 4 Or i = sL - 6 Then sRNew += " "
                Next
                DATA(ID).gPost = sRNew
            End If
        End If

        DATA(ID).gPLZ = Text47.Text.Trim ' Postleitzahl
        DATA(ID).gORT = Text48.Text.Trim ' Wohnort

        ''
        ''FOTO
        ''
        If TempFotoBytes IsNot Nothing Then
            If TempFotoName <> "" Then
                DATA(ID).FotoName = TempFotoName ' Name des Fotos
            Else
                DATA(ID).FotoName = Guid.NewGuid.ToString ' Zufallsgenerator,eindeutiger Key
            End If
            DATA(ID).FotoTyp = TempFotoTyp ' Typ des Fotos
            DATA(ID).FotoBytes = TempFotoBytes  ' Foto als byte
            DATA(ID).FotoOrgDate = TempFotoOrgDate  ' Original Foto Datum
            DATA(ID).FotoDateEdit = TempFotoDateEdit  ' Date letzte Änderung
            DATA(ID).FotoOrgFile = TempFotoOrgFile  ' Original Foto Datei
        Else
            DATA(ID).FotoTyp = 0 ' Typ des Fotos
            DATA(ID).FotoBytes = Nothing ' Foto als byte
            DATA(ID).FotoName = "" ' Name des Fotos
            DATA(ID).FotoOrgDate = "" ' Original Foto Datum
            DATA(ID).FotoDateEdit = "" ' Date letzte Änderung
            DATA(ID).FotoOrgFile = "" ' Original Foto Datei
        End If

        ''
        ''Bankverbindung
        ''

        DATA(ID).Bank = Text70.Text.Trim ' Bank
        ' Each bank field is stored only when the untrimmed text is longer than 3 characters;
        ' otherwise the value from the reset stays. IBAN, BIC, BLZ and account number pass through
        ' StringToSecure, while Mandat is stored as plain text.
        If Text71.Text.Length > 3 Then DATA(ID).IBAN = StringToSecure(Text71.Text.Trim.ToUpper) ' IBAN
        If Text72.Text.Length > 3 Then DATA(ID).BIC = StringToSecure(Text72.Text.Trim.ToUpper) ' BIC
        If Text73.Text.Length > 3 Then DATA(ID).Mandat = Text73.Text.Trim ' Mandat
        If Text74.Text.Length > 3 Then DATA(ID).BLZ = StringToSecure(Text74.Text.Trim) ' BLZ
        If Text75.Text.Length > 3 Then DATA(ID).Konto = StringToSecure(Text75.Text.Trim) ' Kontonummer

        ''
        ''Bemerkung
        ''
        If RtfBox.Text.Trim <> "" Then
            ' The RTF markup is stored, but only when the visible text is not blank, so formatting
            ' without text is not kept.
            DATA(ID).Bemerkung = RtfBox.Rtf ' Freientext Bemerkung
        Else
            DATA(ID).Bemerkung = ""
        End If

        ''
        ''PERSÖNLICHE DATEN
        ''
        DATA(ID).TodesTag = Text64.Text ' Todestag
        DATA(ID).Geburtstag = Text61.Text ' Geburtstag
        DATA(ID).Geburtsname = Text65.Text.Trim ' Geburtsname
        DATA(ID).Geburtsort = Text62.Text.Trim ' Geburtsort
        ' The placeholder "Keine Angabe" is stored as an empty string, the same as no choice.
        If ComboBox9.Text = "Keine Angabe" Or ComboBox9.Text = "" Then
            DATA(ID).Geschlecht = ""
        Else
            DATA(ID).Geschlecht = ComboBox9.Text
        End If

        ' Optionskästchen bei Geburtstag
        If DATA(ID).Geburtstag <> "" Then
            If CheckGebOFF.Checked Then
                DATA(ID).GebChkOFF = "Y"
            Else
                DATA(ID).GebChkOFF = ""
            End If
        Else
            DATA(ID).GebChkOFF = ""
        End If

        ''
        ''Editierbare Felder
        ''
        DATA(ID).Feld1 = EditText1.Text.Trim
        DATA(ID).Feld2 = EditText2.Text.Trim
        DATA(ID).Feld3 = EditText3.Text.Trim
        DATA(ID).Feld4 = EditText4.Text.Trim
        DATA(ID).Feld5 = EditText5.Text.Trim
        DATA(ID).Feld6 = EditText6.Text.Trim
        DATA(ID).Feld7 = Text80.Text.Trim
        DATA(ID).Feld8 = Text81.Text.Trim
        DATA(ID).Feld9 = Text82.Text.Trim
        DATA(ID).Feld10 = Text83.Text.Trim
        DATA(ID).Feld11 = Text84.Text.Trim
        DATA(ID).Feld12 = Text85.Text.Trim
        DATA(ID).Feld13 = Text90.Text.Trim
        DATA(ID).Feld14 = Text91.Text.Trim
        DATA(ID).Feld15 = Text92.Text.Trim
        DATA(ID).Feld16 = Text93.Text.Trim
        DATA(ID).Feld17 = Text94.Text.Trim
        DATA(ID).Feld18 = Text95.Text.Trim

        ' Both values are computed only after every field is filled, so they are based on the
        ' record as just built.
        DATA(ID).ART = GetDataSymbol(DATA, ID) ' Ermittelt das Symbol der Verschlüsselung
        DATA(ID).PRO = GetDataByteFile(ID)  ' Ermittelt den Status der Verschlüsselung
        '
        Form2New = DATA(ID).BEZ ' Suchbegriff
        '
        Combo_Save_Anrede()
        Combo_Save_Gesammelt()
        Combo_Save_Land()
        Combo_Save_Links()
        Call Database_SetLnk(ID) ' String in Verschlüsselte LNK Datei schreiben
        '
        If DATA(ID).BEZ.Trim = "" Then DATA(ID).BEZ = "Unbekannt Nr.:" & ID
        ' EDI marks the record as changed, and DataIndex is pointed at it so the photo handlers
        ' work on this record.
        DATA(ID).EDI = True
        DataIndex = ID

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Searches tColor entries 1..tCOL for the first iName equal to TreeGRC. T starts at 0, so no
    ''' match, or tCOL = 0, returns ImgOrd24(0). Image codes 19..26 select a fixed ImgOrd24 slot
    ''' (for example 23 gives slot 1); any other code keeps the default.
    ''' </summary>
    Private Function Datensatz_READ_GRP24(ByVal TreeGRC As String) As Image

        ' Gibt die zugeordneten Icons für die Hauptgruppen aus
        '
        Dim Bild As Image = Grund.ImgOrd24(0)
        '
        If tCOL > 0 Then

            Dim i, T As Integer
            For i = 1 To tCOL
                If TreeGRC = tColor(i).iName Then
                    T = i ' Datensatz gefunden
                    Exit For ' Datensatz gefunden
                End If
            Next
            ''
            If T > 0 Then
                Select Case tColor(T).Image
                    Case 19 : Bild = Grund.ImgOrd24(5)  ' Grün private Kontakte
                    Case 20 : Bild = Grund.ImgOrd24(2)  ' Yellow sonstiges
                    Case 21 : Bild = Grund.ImgOrd24(3)  ' LightBlue Arbeit/Firma
                    Case 22 : Bild = Grund.ImgOrd24(4)  ' DarkBlue Geld/Konto
                    Case 23 : Bild = Grund.ImgOrd24(1)  ' Red-Important Wichtig
                    Case 24 : Bild = Grund.ImgOrd24(6)  'Blau eigene Haupt-Gruppe
                    Case 25 : Bild = Grund.ImgOrd24(7)  'Blau eigene Haupt-Gruppe
                    Case 26 : Bild = Grund.ImgOrd24(8)  'Blau eigene Haupt-Gruppe
                End Select
            End If
        End If
        ''
        Return Bild

    End Function

    ''' <summary>
    ''' Uses the same search as Datensatz_READ_GRP24 but returns the index arithmetically as
    ''' Image-18, so code 19 gives 1 and 26 gives 8. No match gives 0. The numbering differs from
    ''' the slot table used for the 24-pixel images.
    ''' </summary>
    Private Function Get_GrpIcon(ByVal TreeGRC As String) As Integer

        ' Gibt die zugeordneten Icons für die Hauptgruppen aus Color/Icon List liegen erstes Bild = 19
        '
        Get_GrpIcon = 0
        '
        If tCOL > 0 Then

            Dim i, T As Integer
            For i = 1 To tCOL
                If TreeGRC = tColor(i).iName Then
                    T = i ' Datensatz gefunden
                    Exit For ' Datensatz gefunden
                End If
            Next
            ''
            If T > 0 Then Get_GrpIcon = tColor(T).Image - 18 ' Gibt den Image index aus
        End If
        ''

    End Function

    ''' <summary>
    ''' Shows each contact combo's item count against 10, for example "3/10". The labels only
    ''' display the count and do not limit it.
    ''' </summary>
    Private Sub Number_Read()
        Me.LabPTelefon.Text = CStr(ComboPTelefon.Items.Count) & "/10"
        Me.LabPMobil.Text = CStr(ComboPMobil.Items.Count) & "/10"
        Me.LabPMail.Text = CStr(ComboPMail.Items.Count) & "/10"
        Me.LabPWeb.Text = CStr(ComboPWeb.Items.Count) & "/10"
        Me.LabGTelefon.Text = CStr(ComboGTelefon.Items.Count) & "/10"
        Me.LabGMobil.Text = CStr(ComboGMobil.Items.Count) & "/10"
        Me.LabGMail.Text = CStr(ComboGMail.Items.Count) & "/10"
        Me.LabGWeb.Text = CStr(ComboGWeb.Items.Count) & "/10"
    End Sub

    ''' <summary>
    ''' Appends the chosen tag to Text66 with "-" as separator, which is the format Datensatz_SAVE
    ''' trims. Contains is a substring test, so a tag already present as part of a longer tag is not
    ''' added again; for example "Arb" is skipped when "Arbeit" is already listed.
    ''' </summary>
    Private Sub ComboBoxTags_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxTags.SelectedIndexChanged

        On Error Resume Next
        '
        Dim Tag As String = CStr(ComboBoxTags.SelectedItem)
        If Tag <> "" Then
            If Not Text66.Text.Contains(Tag) Then
                If Text66.Text = "" Then
                    Text66.Text = Tag
                Else
                    Text66.Text = Text66.Text & "-" & Tag
                End If
            End If
        End If
        ''

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Load_AllTags fills AllTags(1..AnzTags), and each entry is appended to the combo. The combo
    ''' is not cleared here first.
    ''' </summary>
    Private Sub List_AllTags()

        Call Load_AllTags()
        '
        If AnzTags > 0 Then
            For i = 1 To AnzTags
                ComboBoxTags.Items.Add(AllTags(i))
            Next
        End If

    End Sub

#Region "FOTO bearbeitung"

    ''' <summary>
    ''' The dialog opens in the last-used photo folder if it still exists, otherwise in
    ''' WinFotoFolder. sFolder remembers the old folder so the photo list is refreshed only when the
    ''' folder actually changes.
    ''' </summary>
    Private Sub But_Pic_Add_Click(sender As Object, e As EventArgs) Handles But_Pic_Add.Click

        On Error Resume Next
        '
        Me.Cursor = Cursors.WaitCursor
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then Call ListFeld_Item("FotoName") ' Listen-Eintrag erstellen
        DataTag = "FotoName"
        Call ListFeld_Load(True)
        If Directory.Exists(ASet.f2_FotoFolder) Then
            OpenDialog.InitialDirectory = ASet.f2_FotoFolder
        Else
            OpenDialog.InitialDirectory = WinFotoFolder
        End If
        OpenDialog.FileName = ""
        OpenDialog.Filter = "Bilddateien *.jpg, *.jpeg, *.png, *.bmp, *.tif" & "|" &
                       "*.jpg;*.jpeg;*.png;*.bmp;*.tif"
        OpenDialog.FilterIndex = 1
        OpenDialog.RestoreDirectory = True
        OpenDialog.CheckFileExists = True
        OpenDialog.Title = "Foto hinzufügen oder ändern ..."
        '
        Dim sFolder As String = ASet.f2_FotoFolder
        If OpenDialog.ShowDialog = DialogResult.OK Then
            '
            Err.Clear()
            Form28FotoByte = File.ReadAllBytes(OpenDialog.FileName)  ' Read the file to a byte array
            If Err.Number <> 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Form28 takes its position, size and image bytes from these shared values. PixelSet
            ' is True only on this path, where the image comes from a new file.
            Form28Left = Me.Left ' Form-Left setzen
            Form28Top = Me.Top ' Form-Top setzen
            Form28Width = Me.Width ' Form-Width setzen
            Form28Height = Me.Height ' Form-Height setzen
            Form28Winstate = Me.WindowState ' Form-Winstate setzen
            Form28PixelSet = True ' Setzt die Frage, Pixel-Kontrolle durchführen ab
            Form28FileName = GetFileNameOfPath(OpenDialog.FileName)
            Form28.ShowDialog() ' Rufe Einstellungen Formular auf
            ' Setting the default form instance to Nothing makes the next ShowDialog start with a
            ' fresh Form28.
            Form28 = Nothing
            If Form28OK Then
                ' Only an accepted dialog updates the record's source path and the remembered
                ' folder. Foto_PicAdd then receives the file name, so it can read the type and
                ' file date.
                DATA(DataIndex).FotoOrgPath = AddBackS(FolderPathOnly(OpenDialog.FileName))
                ASet.f2_FotoFolder = DATA(DataIndex).FotoOrgPath
                Foto_PicAdd(OpenDialog.FileName)
                '
                If sFolder <> ASet.f2_FotoFolder Then
                    ListFoto_Folder()
                End If

            End If
        End If
        Me.Cursor = Cursors.Default
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Re-edits the photo already shown by sending its bytes to Form28 without a file name.
    ''' Foto_PicAdd("") then skips the file block, so the type, original date and original file keep
    ''' their earlier values.
    ''' </summary>
    Private Sub But_Pic_Edit_Click(sender As Object, e As EventArgs) Handles But_Pic_Edit.Click

        On Error Resume Next
        '
        If FotoBox.Image IsNot Nothing Then
            Form28FotoByte = Convert_ImageToByte(FotoBox.Image)
            Form28Left = Me.Left ' Form-Left setzen
            Form28Top = Me.Top ' Form-Top setzen
            Form28Width = Me.Width ' Form-Width setzen
            Form28Height = Me.Height ' Form-Height setzen
            Form28Winstate = Me.WindowState ' Form-Winstate setzen
            Form28PixelSet = False ' Setzt die Frage, Pixel-Kontrolle durchführen ab
            Form28FileName = ""
            Form28.ShowDialog() ' Rufe Einstellungen Formular auf
            Form28 = Nothing

            If Form28OK Then
                Foto_PicAdd("")
            End If
        End If
        ''
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Exports the pending photo as JPEG whatever its stored type. The default file name is the
    ''' record's BEZ passed through FileExactName. A file locked by another process only produces a
    ''' message.
    ''' </summary>
    Private Sub But_Pic_Save_Click(sender As Object, e As EventArgs) Handles But_Pic_Save.Click

        On Error Resume Next
        '
        If Directory.Exists(ASet.f2_FotoFolder) Then
            SaveDialog.InitialDirectory = ASet.f2_FotoFolder
        Else
            SaveDialog.InitialDirectory = WinDocFolder
        End If
        Dim FExt As String = ".jpg"
        SaveDialog.Filter = "Foto (*.jpg)|*.jpg"
        SaveDialog.FileName = FileExactName(DATA(DataIndex).BEZ) & FExt
        SaveDialog.FilterIndex = 1
        SaveDialog.RestoreDirectory = True
        SaveDialog.Title = "Foto speichern ..."
        SaveDialog.ValidateNames = True
        If SaveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If FileInUse(SaveDialog.FileName) Then
                MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & SaveDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
            Else
                ' Nothing is written when there are no pending bytes. Both folder paths go through
                ' AddBackS before comparing, so a trailing backslash does not stop the photo list
                ' from refreshing.
                If TempFotoBytes IsNot Nothing Then
                    Dim img As Image = Image.FromStream(New MemoryStream(TempFotoBytes))
                    img.Save(SaveDialog.FileName, Imaging.ImageFormat.Jpeg)
                    img.Dispose()
                    '
                    Call OpenDocument_Mark(SaveDialog.FileName) ' Datei markieren
                    Dim sFolder As String = AddBackS(FolderPathOnly(SaveDialog.FileName))
                    If sFolder = AddBackS(ASet.f2_FotoFolder) Then
                        ListFoto_Folder()
                    End If
                End If
            End If
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same flow as But_Pic_Edit_Click, but it also requires that the current record already holds
    ''' saved photo bytes.
    ''' </summary>
    Private Sub BezPX_Click(sender As Object, e As EventArgs) Handles BezPX.Click

        On Error Resume Next
        '
        If DATA(DataIndex).FotoBytes IsNot Nothing And FotoBox.Image IsNot Nothing Then
            Form28FotoByte = Convert_ImageToByte(FotoBox.Image)
            Form28Left = Me.Left ' Form-Left setzen
            Form28Top = Me.Top ' Form-Top setzen
            Form28Width = Me.Width ' Form-Width setzen
            Form28Height = Me.Height ' Form-Height setzen
            Form28Winstate = Me.WindowState ' Form-Winstate setzen
            Form28PixelSet = False ' Setzt die Frage, Pixel-Kontrolle durchführen ab

            Form28FileName = ""
            Form28.ShowDialog() ' Rufe Einstellungen Formular auf
            Form28 = Nothing

            If Form28OK Then Foto_PicAdd("")

        End If
        ''
        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Builds the pending photo from Form28FotoByte as left by the dialog. Only when pFilename is
    ''' an existing file are the type (jpg/jpeg gives 1, png gives 2, anything else 4), the
    ''' last-write date and the file name refreshed. Every call creates a new GUID name, including
    ''' edits. The new name also goes into FotoBox.Tag, which FotoBox_Click checks.
    ''' </summary>
    Private Sub Foto_PicAdd(ByVal pFilename As String)

        On Error Resume Next
        '
        If IO.File.Exists(pFilename) Then
            Select Case ExtOnly(pFilename, True)
                Case "jpg", "jpeg" : TempFotoTyp = 1
                Case "png" : TempFotoTyp = 2
                Case Else : TempFotoTyp = 4
            End Select
            Dim myFile As New System.IO.FileInfo(pFilename)
            TempFotoOrgDate = Format(myFile.LastWriteTime, "dd.MM.yyyy")
            TempFotoOrgFile = GetFileNameOfPath(pFilename)
        End If
        ' TempFotoDateEdit is always set here, so the " vom ..." suffix always appears in the
        ' caption.
        TempFotoDateEdit = Format(Now, "dd.MM.yyyy")
        TempFotoName = Guid.NewGuid.ToString  ' Zufallsgenerator,eindeutiger Key
        TempFotoBytes = Foto_ResizeAs_TYP(Form28FotoByte, TempFotoTyp)
        Dim FotoImg As Image = Image.FromStream(New MemoryStream(TempFotoBytes))
        FotoBox.Image = FotoImg
        FotoBox.Tag = TempFotoName
        '
        Dim DateString As String = TempFotoDateEdit
        If DateString <> "" Then
            DateString = " vom " & TempFotoDateEdit
        End If
        '
        BezPX.Text = FotoBox.Image.Width & " x " & FotoBox.Image.Height & " Pixel mit " & ByteToString(TempFotoBytes.Length, True, True) & DateString
        ' Two thumbnails with different background colours are kept in Foto1 and Foto2, and the
        ' Gainsboro one is shown first. Without bytes, the edit and remove buttons are hidden.
        If TempFotoBytes IsNot Nothing Then
            Foto1 = Foto_LoadSmall(TempFotoBytes, Color.Gainsboro)
            Foto2 = Foto_LoadSmall(TempFotoBytes, Color.RoyalBlue)
            FotoBoxSmall.Image = Foto1
            But_Pic_Edit.Visible = True
            But_Pic_No.Visible = True
        Else
            But_Pic_Edit.Visible = False
            But_Pic_No.Visible = False
        End If
        '
        Call Form2_HeadLine()

        ' These calls run after the new image is in place, so the headline, OK button and list
        ' entry reflect the new photo.
        Call But_OK_AN()

        Call ListFeld_Item("FotoName") ' Listen-Eintrag erstellen
        ''
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Returns False when the bytes cannot be decoded into an image, as detected through Err. On
    ''' success the image goes straight into FotoBox.
    ''' </summary>
    Private Function Foto_Load(ByVal FotoBytes As Byte()) As Boolean

        On Error Resume Next
        '
        Foto_Load = True

        FotoBox.Image = Image.FromStream(New MemoryStream(FotoBytes))
        ''
        If Err().Number > 0 Then Foto_Load = False
        ''
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Clicking the thumbnail switches to the photo tab unless that tab is already selected.
    ''' </summary>
    Private Sub FotoBoxSmall_Click(sender As Object, e As EventArgs) Handles FotoBoxSmall.Click
        If TabControl1.SelectedTab IsNot Nothing Then
            If TabControl1.TabPages(TabControl1.SelectedIndex).Name.ToString <> "TabFoto" Then
                TabControl1.SelectedTab = Me.TabFoto
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fits the image into FotoBoxSmall while keeping its aspect ratio, scaling up or down; both
    ''' branches compute the same result. It centres the image on a background of the given colour
    ''' and draws a 2-pixel border. For a 100x50 box and a 300x300 image, Size 1 ≤ Sbox 2, so w =
    ''' 300/(300/50) = 50 and h = 50, drawn at x = 25, y = 0.
    ''' </summary>
    Private Function Foto_LoadSmall(ByVal FotoBytes As Byte(), ByVal xBackground As Color) As Image

        On Error Resume Next
        '
        Dim IMG As Image = Image.FromStream(New MemoryStream(FotoBytes))
        ' Read the size of the original image
        Dim w As Integer = IMG.Width
        Dim h As Integer = IMG.Height
        '
        ' Calculate the new size based on % of original size
        Dim aw As Integer = FotoBoxSmall.Width
        Dim ah As Integer = FotoBoxSmall.Height
        Dim Sbox As Single = aw / ah
        Dim Size As Single = w / h
        If w <= aw Or h <= ah Then ' Test ob größer als PictureBox
            If Size <= Sbox Then
                w = w / (h / ah)
                h = ah
            Else
                h = h / (w / aw)
                w = aw
            End If
        Else
            If Size <= Sbox Then
                w = w / (h / ah)
                h = ah
            Else
                h = h / (w / aw)
                w = aw
            End If
        End If
        '
        Dim Bm As New Bitmap(aw, ah)
        Using Gr As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(Bm)
            Gr.Clear(xBackground)
            Gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            Gr.DrawImage(IMG, New Rectangle(aw / 2 - w / 2, ah / 2 - h / 2, w, h))
            Dim myPen As Pen
            myPen = New Pen(ASet.f7_Color0, 2)
            Gr.DrawRectangle(myPen, 1, -1, aw - 2, ah)
            myPen.Dispose()

        End Using
        IMG.Dispose()

        ''
        If Err().Number = 0 Then
            ' Any error during decoding or drawing makes the function return Nothing instead of a
            ' partial bitmap.
            Foto_LoadSmall = Bm
        Else
            Foto_LoadSmall = Nothing
        End If
        ''
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' A non-empty Tag, which Foto_PicAdd sets to the photo name, means a photo is present and
    ''' opens the edit path; otherwise the add path runs.
    ''' </summary>
    Private Sub FotoBox_Click(sender As Object, e As EventArgs) Handles FotoBox.Click
        If isStartFull Then TabRegIcon_ColorNoImage()
        If isStart Then Call ListFeld_Item("FotoName") ' Listen-Eintrag erstellen
        Debug.Print("FotoBox.Tag " & CStr(FotoBox.Tag))

        If FotoBox.Tag IsNot Nothing Then
            But_Pic_Edit_Click(sender, e)
        Else
            But_Pic_Add_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the remembered photo folder through OpenDocument, but only if that
    ''' folder still exists.
    ''' </summary>
    Private Sub LabPro_DoubleClick(sender As Object, e As EventArgs) Handles LabPro.DoubleClick

        ' Öffnen den Foto Ordner
        If Directory.Exists(ASet.f2_FotoFolder) Then
            If isStartFull Then TabRegIcon_ColorNoImage()
            If isStart Then Call ListFeld_Item("FotoName") ' Listen-Eintrag erstellen
            OpenDocument(ASet.f2_FotoFolder, False)
        End If

    End Sub

    Private Sub FotoDrop_Click(sender As Object, e As EventArgs) Handles FotoDrop.Click
        If isStart Then Call ListFeld_Item("FotoName") ' Listen-Eintrag erstellen
    End Sub

    ''' <summary>
    ''' Moving focus to the add button fires its GotFocus handler, which creates the list entry for
    ''' the photo field.
    ''' </summary>
    Private Sub FotoDrop_MouseUp(sender As Object, e As MouseEventArgs) Handles FotoDrop.MouseUp
        Me.But_Pic_Add.Focus()
    End Sub

    Private Sub But_Pic_GotFocus(sender As Object, e As EventArgs) Handles But_Pic_Add.GotFocus
        If isStartFull Then TabRegIcon_ColorNoImage()
        Call ListFeld_Item("FotoName") ' Listen-Eintrag erstellen
    End Sub

    Private Sub But_Pic_No_GotFocus(sender As Object, e As EventArgs) Handles But_Pic_No.GotFocus
        Call ListFeld_Item("FotoName") ' Listen-Eintrag erstellen
    End Sub

#End Region

End Class
