' Fills a two-column ListView with the details of the record at DataIndex in the shared DATA
' array. Rows are grouped into general data, photo, address and the register sections listed in
' RKarte, in that list's order. Read_Settings_File also sets the window title, the address label
' and a status colour swatch. For records whose group starts with "Papierkorb\" it paints the
' menu, tool strip and form grey, and MenuS_NormalColor keeps the previous menu colour between
' calls so a later record outside that group can undo the grey. Each row's Tag holds a field key
' string, and section header and spacer rows reuse a key from their own section.
Partial Public Class Form21
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu colour saved just before the grey is applied. It stays Color.Empty until the first
    ''' "Papierkorb\" record is shown, and while it is empty the grey is never reverted.
    ''' </summary>
    Private MenuS_NormalColor As Color = Color.Empty

    ''' <summary>
    ''' Rebuilds the whole detail list for DATA(DataIndex). The list is cleared first, so calling
    ''' this again for another record replaces every row. ShowDetails only decides whether the form
    ''' is made visible; False leaves the current visibility as it is.
    ''' </summary>
    Private Sub Read_Settings_File(Optional ByVal ShowDetails As Boolean = False)
        ' --> Datensatz-Details

        ' bei "Umschau_feld_lesen" wurde der Datensatz bereits gelesen

        On Error Resume Next
        If ShowDetails = True Then
            Visible = True
        End If

        ' Both controls are hidden on every call, whatever the record contains.
        ListSetInfo.Visible = False
        PanDetails_No.Visible = False

        Dim i, NR As Integer
        ' NR is taken once from DataIndex and used for every read below, so DataIndex must point
        ' at a valid entry of DATA before the call.
        NR = DataIndex


        ' The title shows the record name alone, while the menu item and the label below show
        ' group plus name.
        Text = DATA(NR).BEZ ' Fenster-Titel ändern

        ' Wait cursor for the duration of the rebuild; it is set back to the default at the end of
        ' the method.
        Cursor = Cursors.WaitCursor

        ' GRA and BEZ are joined without a separator. For example, GRA "Gruppe\" and BEZ "Eintrag"
        ' give "Gruppe\Eintrag".
        MenuS_GrpData.Text = DATA(NR).GRA & DATA(NR).BEZ
        LabAdress.Text = DATA(NR).GRA & DATA(NR).BEZ
        ' Right-aligns the label with a 2-pixel margin. A client width of 800 and a label width of
        ' 200 give Left = 598.
        LabAdress.Left = ClientSize.Width - LabAdress.Width - 2

        ' Sets the record's VER flag in the shared array; nothing in this method clears it again.
        DATA(NR).VER = True ' in meiner ZwischenAblage auch verraten

        Lab_STA.Visible = True
        ' Maps the status name to a swatch colour. "Neutral", an empty string and "Null" all give
        ' WhiteSmoke. Any other value matches no case and leaves the colour from the previous call
        ' unchanged.
        Select Case DATA(NR).STA
            Case "Neutral", "", "Null"
                Lab_STA.BackColor = Color.WhiteSmoke
            Case "Rot"
                Lab_STA.BackColor = STA_Red
            Case "Gelb"
                Lab_STA.BackColor = STA_Yellow
            Case "Grün"
                Lab_STA.BackColor = STA_Green
            Case "Orange"
                Lab_STA.BackColor = STA_Orange
            Case "Violett"
                Lab_STA.BackColor = STA_Violett
            Case "Blau"
                Lab_STA.BackColor = STA_Blau
            Case "Eisblau"
                Lab_STA.BackColor = STA_Eisblau
            Case "Beige"
                Lab_STA.BackColor = STA_Beige
        End Select

        ' Only records whose group starts with "Papierkorb\" set the grey. Otherwise MenuS gets
        ' back the colour it had before the grey, and the next two lines copy that colour to the
        ' tool strip and the form.
        If DATA(NR).GRA.StartsWith("Papierkorb\") Then
            ' The current colour is saved only when it is not already the grey. This way, showing
            ' two such records in a row does not overwrite the saved colour with grey.
            If MenuS.BackColor <> Color.FromArgb(204, 204, 204) Then MenuS_NormalColor = MenuS.BackColor
            MenuS.BackColor = Color.FromArgb(204, 204, 204)
        ElseIf Not MenuS_NormalColor.IsEmpty AndAlso MenuS.BackColor = Color.FromArgb(204, 204, 204) Then
            ' Restores only when a colour was saved earlier and the menu is still grey. A menu
            ' colour that was changed elsewhere in the meantime is kept.
            MenuS.BackColor = MenuS_NormalColor
        End If
        ' Runs in every case, so the tool strip and the form always follow the menu colour, grey
        ' or not.
        ToolS.BackColor = MenuS.BackColor
        BackColor = MenuS.BackColor

        ' Blue foreground used for the header row of every section.
        Dim Farbe As Color = Color.FromArgb(86, 156, 214)


        ' BeginUpdate suspends repainting while many rows are added. Because of Resume Next, the
        ' matching EndUpdate near the end is reached even after errors.
        ListSet.BeginUpdate()
        ListSet.Items.Clear()
        ListSet.Groups.Clear()

        ' Image indexes below refer to RegisterImages. Index 0 is used for every data row. Each
        ' section header has its own index: Allgemein 11, Foto 10, Anschrift 1, and Links 2 up to
        ' Zusatz-C 9.
        ListSet.SmallImageList = RegisterImages

        ' nur, wenn Daten vorhanden ist
        If DataSumme > 0 Then
            ' -- "Allgemein"
            Dim intAll0 As New ListViewItem(New String() {"Datensatz", ""}, 11, ListSet.Groups("Allgemein"))
            ' Header row pattern: with UseItemStyleForSubItems False, the blue ForeColor applies
            ' to the first column only, not the empty second one. The same pattern opens every
            ' section below.
            intAll0.Tag = ""
            intAll0.UseItemStyleForSubItems = False
            intAll0.ForeColor = Farbe
            ListSet.Items.AddRange(New ListViewItem() {intAll0})
            ' Name and location rows are always present when DataSumme is positive. Only the
            ' location row, which shows GRA after RemBackS, carries the Tag "Gruppe".
            Dim intAll As New ListViewItem(New String() {"Name:", DATA(NR).BEZ}, 0, ListSet.Groups("Allgemein"))
            intAll.Tag = ""
            ListSet.Items.AddRange(New ListViewItem() {intAll})
            Dim intAll1 As New ListViewItem(New String() {"Ort:", RemBackS(DATA(NR).GRA)}, 0, ListSet.Groups("Allgemein"))
            intAll1.Tag = "Gruppe"
            ListSet.Items.AddRange(New ListViewItem() {intAll1})

            ' nur, wenn "geänderte" Zeit vorhanden ist …
            If DATA(NR).DAT <> "" Then

                ' nur, wenn es einen User gab ..
                If DATA(NR).USE <> "Unbekannt" And DATA(NR).USE <> "" Then
                    ' Shown only when USE is neither "Unbekannt" nor empty. Because it sits inside
                    ' the DAT check, a user is never shown for a record without a change time.
                    Dim intAll1a As New ListViewItem(New String() {"Geändert von:", DATA(NR).USE}, 0, ListSet.Groups("Allgemein"))
                    intAll1a.Tag = ""
                    ListSet.Items.AddRange(New ListViewItem() {intAll1a})
                End If

                Dim ge As String
                ge = DATA(NR).DAT
                ' Reorders a date stored as YYYYMMDD into DD.MM.YYYY by slicing: characters 7-8
                ' become the day, 5-6 the month and 1-4 the year. On a shorter string, Mid returns
                ' only what exists, so the pieces come out shorter or empty.
                ge = Mid(ge, 7, 2) & "." & Mid(ge, 5, 2) & "." & Mid(ge, 1, 4)
                Dim intAll2 As New ListViewItem(New String() {"Geändert am:", ge}, 0, ListSet.Groups("Allgemein"))
                intAll2.Tag = ""
                ListSet.Items.AddRange(New ListViewItem() {intAll2})
            End If


            ' nur, wenn "erstellte" Zeit vorhanden ist …
            If DATA(NR).GRE <> "" Then
                Dim er As String
                er = DATA(NR).GRE
                ' Uses the same slicing as the change date, so GRE must follow the same YYYYMMDD
                ' layout.
                er = Mid(er, 7, 2) & "." & Mid(er, 5, 2) & "." & Mid(er, 1, 4)
                Dim intAll3 As New ListViewItem(New String() {"Erstellt am:", er}, 0, ListSet.Groups("Allgemein"))
                intAll3.Tag = ""
                ListSet.Items.AddRange(New ListViewItem() {intAll3})
            End If

            ' The size row is always added. Its value comes from GetDataByteFile for this record
            ' index and is formatted by ByteToString.
            Dim intAll4 As New ListViewItem(New String() {"Größe:", ByteToString(GetDataByteFile(NR), True, False)}, 0, ListSet.Groups("Allgemein"))
            intAll4.Tag = ""
            ListSet.Items.AddRange(New ListViewItem() {intAll4})

            ' Needs both a positive DataSeek and Spender True. The format "0,0" has two digit
            ' places plus grouping, so 1234567 shows as 1,234,567 (separator from the current
            ' culture) and 5 shows as 05.
            If DATA(NR).DataSeek > 0 And Spender = True Then
                Dim intAll4a As New ListViewItem(New String() {"Position:", String.Format("{0:0,0}", DATA(NR).DataSeek)}, 0, ListSet.Groups("Allgemein"))
                intAll4a.Tag = ""
                ListSet.Items.AddRange(New ListViewItem() {intAll4a})
            End If


            ' Empty spacer row closing the section; every section below ends the same way.
            Dim intAll5 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Allgemein"))
            intAll5.Tag = ""
            ListSet.Items.AddRange(New ListViewItem() {intAll5})

        End If

        ' --------- Foto
        If DATA(NR).FotoBytes IsNot Nothing Then
            ' Decodes the stored bytes into OpenImage. The dimensions shown below come from this
            ' decoded image, not from the resized FotoB.
            OpenImage = Image.FromStream(New System.IO.MemoryStream(DATA(NR).FotoBytes))
            ' The photo section is built whenever photo bytes exist, whether or not DataSumme is
            ' positive.
            FotoB = Foto_Resize(OpenImage)
            Foto_AniStart()
            ' -- "Foto"
            Dim intAll0 As New ListViewItem(New String() {"Foto", ""}, 10, ListSet.Groups("Foto"))
            ' Every row of the photo section shares the Tag "FotoName".
            intAll0.Tag = "FotoName"
            intAll0.UseItemStyleForSubItems = False
            intAll0.ForeColor = Farbe
            ListSet.Items.AddRange(New ListViewItem() {intAll0})
            ' Width x height of the decoded image, for example "640 x 480 Pixel".
            Dim intAll1 As New ListViewItem(New String() {"Abmessung:", OpenImage.Width & " x " & OpenImage.Height & " Pixel"}, 0, ListSet.Groups("Foto"))
            intAll1.Tag = "FotoName"
            ListSet.Items.AddRange(New ListViewItem() {intAll1})
            ' The size here is the length of the stored photo byte array.
            Dim intAll3 As New ListViewItem(New String() {"Größe:", ByteToString(DATA(NR).FotoBytes.Length, True, False)}, 0, ListSet.Groups("Foto"))
            intAll3.Tag = "FotoName"
            ListSet.Items.AddRange(New ListViewItem() {intAll3})
            If DATA(NR).FotoDateEdit <> "" Then
                ' Only the first ten characters are shown, so a non-empty FotoDateEdit must be at
                ' least ten characters long.
                Dim intAll4 As New ListViewItem(New String() {"Geändert am:", DATA(NR).FotoDateEdit.Substring(0, 10)}, 0, ListSet.Groups("Foto"))
                intAll4.Tag = "FotoName"
                ListSet.Items.AddRange(New ListViewItem() {intAll4})
            End If
            ' The original-file row needs a non-empty FotoOrgDate, a non-empty FotoOrgFile and a
            ' dot in that file name. The "vom" row needs only FotoOrgDate.
            If DATA(NR).FotoOrgDate <> "" Then
                If DATA(NR).FotoOrgFile <> "" Then
                    If DATA(NR).FotoOrgFile.Contains(".") Then
                        Dim intAll6 As New ListViewItem(New String() {"Originaldatei:", DATA(NR).FotoOrgFile}, 0, ListSet.Groups("Foto"))
                        intAll6.Tag = "FotoName"
                        ListSet.Items.AddRange(New ListViewItem() {intAll6})
                    End If
                End If
                ' First ten characters of FotoOrgDate with an empty label column, so it reads as a
                ' continuation of the row above.
                Dim intAll5 As New ListViewItem(New String() {"", "vom " & DATA(NR).FotoOrgDate.Substring(0, 10)}, 0, ListSet.Groups("Foto"))
                intAll5.Tag = "FotoName"
                ListSet.Items.AddRange(New ListViewItem() {intAll5})
            End If
            ' While a photo is shown, FotoBox.Tag holds the photo name and ContextB is attached as
            ' the context menu. The no-photo branch clears both.
            FotoBox.Tag = DATA(NR).FotoName
            FotoBox.ContextMenuStrip = ContextB
            ' Normal draws the image unscaled from the top-left corner; the placeholder branch
            ' uses CenterImage instead.
            FotoBox.SizeMode = PictureBoxSizeMode.Normal
            ContextB.RightToLeft = RightToLeft.No

            Dim intAll2 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Foto"))
            intAll2.Tag = "FotoName"
            ListSet.Items.AddRange(New ListViewItem() {intAll2})
        Else ' kein Foto
            ' The placeholder picture is chosen by the dark-mode setting.
            If ASet.f1_DarkMode = True Then
                FotoBox.Image = My.Resources.NoFoto2
            Else
                FotoBox.Image = My.Resources.NoFoto1
            End If
            ' The Tag is cleared so no photo name remains attached while the placeholder is shown.
            FotoBox.Tag = Nothing
            FotoBox.SizeMode = PictureBoxSizeMode.CenterImage
            FotoBox.ContextMenuStrip = Nothing
        End If

        ' --------- Anschrift
        ' nur, wenn Daten vorhanden ist
        If DataSumme > 0 Then
            ' Address section, again gated on DataSumme being positive. Its header and closing
            ' spacer both carry the Tag "Nachname".
            Dim intAll0 As New ListViewItem(New String() {"Anschrift", ""}, 1, ListSet.Groups("Anschrift"))
            intAll0.Tag = "Nachname"
            intAll0.UseItemStyleForSubItems = False
            intAll0.ForeColor = Farbe
            ListSet.Items.AddRange(New ListViewItem() {intAll0})
            ' Each address row carries its own field key as Tag.
            Dim intAll01 As New ListViewItem(New String() {"Name:", DATA(NR).Nachname}, 0, ListSet.Groups("Anschrift"))
            intAll01.Tag = "Nachname"
            ListSet.Items.AddRange(New ListViewItem() {intAll01})
            Dim intAll0x As New ListViewItem(New String() {"Vorname:", DATA(NR).Vorname}, 0, ListSet.Groups("Anschrift"))
            intAll0x.Tag = "Vorname"
            ListSet.Items.AddRange(New ListViewItem() {intAll0x})
            Dim intAll02 As New ListViewItem(New String() {"Anrede:", DATA(NR).Anrede}, 0, ListSet.Groups("Anschrift"))
            intAll02.Tag = "Anrede"
            ListSet.Items.AddRange(New ListViewItem() {intAll02})
            Dim intAll1 As New ListViewItem(New String() {"Ortsteil:", DATA(NR).Ortsteil}, 0, ListSet.Groups("Anschrift"))
            intAll1.Tag = "Ortsteil"
            ListSet.Items.AddRange(New ListViewItem() {intAll1})
            Dim intAll2 As New ListViewItem(New String() {"Straße, Nr.:", DATA(NR).StrasseNr}, 0, ListSet.Groups("Anschrift"))
            intAll2.Tag = "StraßeNr"
            ListSet.Items.AddRange(New ListViewItem() {intAll2})
            Dim intAll3 As New ListViewItem(New String() {"PLZ:", DATA(NR).PLZ_Wohnort}, 0, ListSet.Groups("Anschrift"))
            intAll3.Tag = "PLZ_Wohnort"
            ListSet.Items.AddRange(New ListViewItem() {intAll3})
            Dim intAll4 As New ListViewItem(New String() {"Wohnort:", DATA(NR).Wohnort}, 0, ListSet.Groups("Anschrift"))
            intAll4.Tag = "Wohnort"
            ListSet.Items.AddRange(New ListViewItem() {intAll4})
            Dim intAll5 As New ListViewItem(New String() {"Land/Region:", DATA(NR).Region}, 0, ListSet.Groups("Anschrift"))
            intAll5.Tag = "Region"
            ListSet.Items.AddRange(New ListViewItem() {intAll5})
            Dim intAll5x As New ListViewItem(New String() {"Plus Code:", DATA(NR).PlusCode}, 0, ListSet.Groups("Anschrift"))
            intAll5x.Tag = "PlusCode"
            ListSet.Items.AddRange(New ListViewItem() {intAll5x})
            Dim intAll6 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Anschrift"))
            intAll6.Tag = "Nachname"
            ListSet.Items.AddRange(New ListViewItem() {intAll6})
        End If


        ' --------- Daten
        For i = 1 To iREG
            ' Although i runs from 1 to iREG, only entries 2 to iREG-1 are handled, so the first
            ' and last RKarte entries never produce rows. For example, with iREG = 9 entries 2 to
            ' 8 are checked. Sections appear in RKarte order.
            If i > 1 And i < iREG Then
                ' A name that matches none of the cases adds nothing.
                Select Case RKarte(i).iName
                    Case "Links" ' -- "Links"
                        ' Each register section first calls Read_RegCheck with its own name and
                        ' adds rows only when it returns True.
                        If Read_RegCheck("Links") = True Then
                            Dim intAll0 As New ListViewItem(New String() {"Links", ""}, 2, ListSet.Groups("Links"))
                            intAll0.Tag = "Links"
                            intAll0.UseItemStyleForSubItems = False
                            intAll0.ForeColor = Farbe
                            ListSet.Items.AddRange(New ListViewItem() {intAll0})
                            ' One row per link from 1 to iLNK, so ILINK is read as 1-based. With
                            ' no links, a single empty "Links:" row stands in.
                            If DATA(NR).iLNK > 0 Then
                                For n = 1 To DATA(NR).iLNK
                                    Dim nnk As String
                                    nnk = DATA(NR).ILINK(n).Whois
                                    ' The label gets a colon unless it already contains one or is
                                    ' exactly ">>>>>>". For example, "Web" becomes "Web:".
                                    If nnk <> ">>>>>>" And Not nnk.Contains(":") Then nnk = nnk & ":"
                                    Dim intAllL As New ListViewItem(New String() {nnk, DATA(NR).ILINK(n).Name}, 0, ListSet.Groups("Links"))
                                    intAllL.Tag = "Links"
                                    ListSet.Items.AddRange(New ListViewItem() {intAllL})
                                Next
                            Else
                                Dim intAll01 As New ListViewItem(New String() {"Links:", ""}, 0, ListSet.Groups("Links"))
                                intAll01.Tag = "Links"
                                ListSet.Items.AddRange(New ListViewItem() {intAll01})
                            End If
                            ' The folder and tags rows are added whether or not any links exist.
                            Dim intAllLo As New ListViewItem(New String() {"Ordner:", RemBackS(DATA(NR).DatOrdner)}, 0, ListSet.Groups("Links"))
                            intAllLo.Tag = "Ordner"
                            ListSet.Items.AddRange(New ListViewItem() {intAllLo})
                            Dim intAllLT As New ListViewItem(New String() {"Tags:", DATA(NR).TAGS}, 0, ListSet.Groups("Links"))
                            intAllLT.Tag = "Tags"
                            ListSet.Items.AddRange(New ListViewItem() {intAllLT})
                            Dim intAll2 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Links"))
                            intAll2.Tag = "Links"
                            ListSet.Items.AddRange(New ListViewItem() {intAll2})
                        End If

                    Case "Privat" ' -- "Privat"
                        If Read_RegCheck("Privat") = True Then
                            ' The private header row carries the Tag "pTelefon".
                            Dim intAll0 As New ListViewItem(New String() {"Privat", ""}, 3, ListSet.Groups("Privat"))
                            intAll0.Tag = "pTelefon"
                            intAll0.UseItemStyleForSubItems = False
                            intAll0.ForeColor = Farbe
                            ListSet.Items.AddRange(New ListViewItem() {intAll0})
                            ' .pTANZ
                            If DATA(NR).pTANZ > 0 Then
                                ' Phone rows run from 1 to pTANZ, so pPTelefon is read as 1-based.
                                ' Each row's Tag appends the number, e.g. "pTANZ2" for the second
                                ' phone.
                                For n = 1 To DATA(NR).pTANZ
                                    Dim nnk As String = "Tel. Nr." & n.ToString & ":"
                                    Dim intAlltf As New ListViewItem(New String() {nnk, DATA(NR).pPTelefon(n).Whois}, 0, ListSet.Groups("Privat"))
                                    intAlltf.Tag = "pTANZ" & n.ToString
                                    ListSet.Items.AddRange(New ListViewItem() {intAlltf})
                                Next
                            Else
                                ' With a count of zero, a single empty "Tel.:" row appears, tagged
                                ' "pTelefon" instead of a numbered key. The mobile, e-mail and web
                                ' lists below follow the same rule.
                                Dim intAlltf As New ListViewItem(New String() {"Tel.:", ""}, 0, ListSet.Groups("Privat"))
                                intAlltf.Tag = "pTelefon"
                                ListSet.Items.AddRange(New ListViewItem() {intAlltf})
                            End If
                            ' .pMANZ
                            If DATA(NR).pMANZ > 0 Then
                                ' Mobile rows 1 to pMANZ, tagged "pMANZ1", "pMANZ2" and so on.
                                For n = 1 To DATA(NR).pMANZ
                                    Dim nnk As String = "Mobil Nr." & n.ToString & ":"
                                    Dim intAllmf As New ListViewItem(New String() {nnk, DATA(NR).pPMobil(n).Whois}, 0, ListSet.Groups("Privat"))
                                    intAllmf.Tag = "pMANZ" & n.ToString
                                    ListSet.Items.AddRange(New ListViewItem() {intAllmf})
                                Next
                            Else
                                Dim intAllmf As New ListViewItem(New String() {"Mobil:", ""}, 0, ListSet.Groups("Privat"))
                                intAllmf.Tag = "pMobil"
                                ListSet.Items.AddRange(New ListViewItem() {intAllmf})
                            End If
                            ' .pFax
                            Dim intAllx As New ListViewItem(New String() {"Fax:", DATA(NR).pFax}, 0, ListSet.Groups("Privat"))
                            intAllx.Tag = "pFax"
                            ListSet.Items.AddRange(New ListViewItem() {intAllx})
                            ' .pEANZ
                            If DATA(NR).pEANZ > 0 Then
                                ' E-mail rows 1 to pEANZ, each tagged "pEANZ" plus its number.
                                For n = 1 To DATA(NR).pEANZ
                                    Dim nnk As String = "E-Mail Nr." & n.ToString & ":"
                                    Dim intAlltx As New ListViewItem(New String() {nnk, DATA(NR).pPEMail(n).Whois}, 0, ListSet.Groups("Privat"))
                                    intAlltx.Tag = "pEANZ" & n.ToString
                                    ListSet.Items.AddRange(New ListViewItem() {intAlltx})
                                Next
                            Else
                                Dim intAllmx As New ListViewItem(New String() {"E-Mail:", ""}, 0, ListSet.Groups("Privat"))
                                intAllmx.Tag = "pEmail"
                                ListSet.Items.AddRange(New ListViewItem() {intAllmx})
                            End If
                            ' .pWANZ
                            If DATA(NR).pWANZ > 0 Then
                                ' Web rows 1 to pWANZ, each tagged "pWANZ" plus its number.
                                For n = 1 To DATA(NR).pWANZ
                                    Dim nnk As String = "Webseite Nr." & n.ToString & ":"
                                    Dim intAllv As New ListViewItem(New String() {nnk, DATA(NR).pPWeb(n).Whois}, 0, ListSet.Groups("Privat"))
                                    intAllv.Tag = "pWANZ" & n.ToString
                                    ListSet.Items.AddRange(New ListViewItem() {intAllv})
                                Next
                            Else
                                Dim intAllv As New ListViewItem(New String() {"Webseite:", ""}, 0, ListSet.Groups("Privat"))
                                intAllv.Tag = "pWebseite"
                                ListSet.Items.AddRange(New ListViewItem() {intAllv})
                            End If
                            Dim intAll2 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Privat"))
                            intAll2.Tag = "pTelefon"
                            ListSet.Items.AddRange(New ListViewItem() {intAll2})
                        End If

                    Case "Geschäftlich" ' -- "Geschäftlich"
                        If Read_RegCheck("Geschäftlich") = True Then
                            ' .gFirma
                            Dim intAll0 As New ListViewItem(New String() {"Geschäftlich", ""}, 4, ListSet.Groups("Geschäftlich"))
                            intAll0.Tag = "gFirma"
                            intAll0.UseItemStyleForSubItems = False
                            intAll0.ForeColor = Farbe
                            ListSet.Items.AddRange(New ListViewItem() {intAll0})
                            ' Single-value rows for company, department, street, PO box, postcode
                            ' and place come first. Then come the same count-driven lists as in
                            ' the private section, keyed with "g".
                            Dim intAll1 As New ListViewItem(New String() {"Firma:", DATA(NR).gFirma}, 0, ListSet.Groups("Geschäftlich"))
                            intAll1.Tag = "gFirma"
                            ListSet.Items.AddRange(New ListViewItem() {intAll1})
                            ' .gAbteilung
                            Dim intAll2 As New ListViewItem(New String() {"Abteilung:", DATA(NR).gAbteilung}, 0, ListSet.Groups("Geschäftlich"))
                            intAll2.Tag = "gAbteilung"
                            ListSet.Items.AddRange(New ListViewItem() {intAll2})
                            ' .gStrasse,Nr
                            Dim intAll2g As New ListViewItem(New String() {"Straße, Nr:", DATA(NR).gStrasseNr}, 0, ListSet.Groups("Geschäftlich"))
                            intAll2g.Tag = "gAbteilung"
                            ListSet.Items.AddRange(New ListViewItem() {intAll2g})
                            ' .gPost
                            Dim intAll3 As New ListViewItem(New String() {"Postfach:", DATA(NR).gPost}, 0, ListSet.Groups("Geschäftlich"))
                            intAll3.Tag = "Postfach"
                            ListSet.Items.AddRange(New ListViewItem() {intAll3})
                            Dim intAllp As New ListViewItem(New String() {"PLZ:", DATA(NR).gPLZ}, 0, ListSet.Groups("Geschäftlich"))
                            intAllp.Tag = "Postfach_PLZ"
                            ListSet.Items.AddRange(New ListViewItem() {intAllp})
                            ' .gORT
                            Dim intAll4 As New ListViewItem(New String() {"Ort:", DATA(NR).gORT}, 0, ListSet.Groups("Geschäftlich"))
                            intAll4.Tag = "Postfach_ORT"
                            ListSet.Items.AddRange(New ListViewItem() {intAll4})

                            ' .gTANZ
                            If DATA(NR).gTANZ > 0 Then
                                ' Tags such as "gTANZ1" mirror the private keys with a "g" prefix.
                                For n = 1 To DATA(NR).gTANZ
                                    Dim nnk As String = "Tel. Nr." & n.ToString & ":"
                                    Dim intAlltf As New ListViewItem(New String() {nnk, DATA(NR).gGTelefon(n).Whois}, 0, ListSet.Groups("Geschäftlich"))
                                    intAlltf.Tag = "gTANZ" & n.ToString
                                    ListSet.Items.AddRange(New ListViewItem() {intAlltf})
                                Next
                            Else
                                Dim intAlltf As New ListViewItem(New String() {"Tel.:", ""}, 0, ListSet.Groups("Geschäftlich"))
                                intAlltf.Tag = "gTelefon"
                                ListSet.Items.AddRange(New ListViewItem() {intAlltf})
                            End If
                            ' .gMANZ
                            If DATA(NR).gMANZ > 0 Then
                                For n = 1 To DATA(NR).gMANZ
                                    Dim nnk As String = "Mobil Nr." & n.ToString & ":"
                                    Dim intAllmf As New ListViewItem(New String() {nnk, DATA(NR).gGMobil(n).Whois}, 0, ListSet.Groups("Geschäftlich"))
                                    intAllmf.Tag = "gMANZ" & n.ToString
                                    ListSet.Items.AddRange(New ListViewItem() {intAllmf})
                                Next
                            Else
                                Dim intAllmf As New ListViewItem(New String() {"Mobil:", ""}, 0, ListSet.Groups("Geschäftlich"))
                                intAllmf.Tag = "gMobil"
                                ListSet.Items.AddRange(New ListViewItem() {intAllmf})
                            End If
                            ' .gFax
                            Dim intAllx As New ListViewItem(New String() {"Fax:", DATA(NR).gFax}, 0, ListSet.Groups("Geschäftlich"))
                            intAllx.Tag = "gFax"
                            ListSet.Items.AddRange(New ListViewItem() {intAllx})
                            ' .gEANZ
                            If DATA(NR).gEANZ > 0 Then
                                ' E-mail rows 1 to gEANZ; a count of zero gives one empty
                                ' "E-Mail:" row tagged "gEmail".
                                For n = 1 To DATA(NR).gEANZ
                                    Dim nnk As String = "E-Mail Nr." & n.ToString & ":"
                                    Dim intAlltx As New ListViewItem(New String() {nnk, DATA(NR).gGEmail(n).Whois}, 0, ListSet.Groups("Geschäftlich"))
                                    intAlltx.Tag = "gEANZ" & n.ToString
                                    ListSet.Items.AddRange(New ListViewItem() {intAlltx})
                                Next
                            Else
                                Dim intAllmx As New ListViewItem(New String() {"E-Mail:", ""}, 0, ListSet.Groups("Geschäftlich"))
                                intAllmx.Tag = "gEmail"
                                ListSet.Items.AddRange(New ListViewItem() {intAllmx})
                            End If
                            ' .gWANZ
                            If DATA(NR).gWANZ > 0 Then
                                ' Web rows 1 to gWANZ; a count of zero gives one empty "Webseite:"
                                ' row tagged "gWebseite".
                                For n = 1 To DATA(NR).gWANZ
                                    Dim nnk As String = "Webseite Nr." & n.ToString & ":"
                                    Dim intAllv As New ListViewItem(New String() {nnk, DATA(NR).gGWEB(n).Whois}, 0, ListSet.Groups("Geschäftlich"))
                                    intAllv.Tag = "gWANZ" & n.ToString
                                    ListSet.Items.AddRange(New ListViewItem() {intAllv})
                                Next
                            Else
                                Dim intAllv As New ListViewItem(New String() {"Webseite:", ""}, 0, ListSet.Groups("Geschäftlich"))
                                intAllv.Tag = "gWebseite"
                                ListSet.Items.AddRange(New ListViewItem() {intAllv})
                            End If


                            ' The business spacer carries "gFirma", the same Tag as its header.
                            Dim intAll5 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Geschäftlich"))
                            intAll5.Tag = "gFirma"
                            ListSet.Items.AddRange(New ListViewItem() {intAll5})
                        End If

                    Case "Bank" ' -- "Bank"
                        If Read_RegCheck("Bank") = True Then
                            ' The bank header row carries the Tag "IBAN".
                            Dim intAll0xc As New ListViewItem(New String() {"Bank", ""}, 5, ListSet.Groups("Bank"))
                            intAll0xc.Tag = "IBAN"
                            intAll0xc.UseItemStyleForSubItems = False
                            intAll0xc.ForeColor = Farbe
                            ListSet.Items.AddRange(New ListViewItem() {intAll0xc})
                            Dim intAll0xcc As New ListViewItem(New String() {"Geldinstitut:", DATA(NR).Bank}, 0, ListSet.Groups("Bank"))
                            intAll0xcc.Tag = "Bank"
                            ListSet.Items.AddRange(New ListViewItem() {intAll0xcc})
                            ' IBAN, BIC, BLZ and account number pass through SecureToString with 0
                            ' before display, while the bank name and mandate are shown as stored.
                            Dim intAll1 As New ListViewItem(New String() {"IBAN:", SecureToString(DATA(NR).IBAN, 0)}, 0, ListSet.Groups("Bank"))
                            intAll1.Tag = "IBAN"
                            ListSet.Items.AddRange(New ListViewItem() {intAll1})
                            Dim intAll1a As New ListViewItem(New String() {"BIC:", SecureToString(DATA(NR).BIC, 0)}, 0, ListSet.Groups("Bank"))
                            intAll1a.Tag = "BIC"
                            ListSet.Items.AddRange(New ListViewItem() {intAll1a})
                            Dim intAllx As New ListViewItem(New String() {"Mandat:", DATA(NR).Mandat}, 0, ListSet.Groups("Bank"))
                            intAllx.Tag = "Mandat"
                            ListSet.Items.AddRange(New ListViewItem() {intAllx})
                            Dim intAll2 As New ListViewItem(New String() {"BLZ:", SecureToString(DATA(NR).BLZ, 0)}, 0, ListSet.Groups("Bank"))
                            intAll2.Tag = "BLZ"
                            ListSet.Items.AddRange(New ListViewItem() {intAll2})
                            Dim intAll3 As New ListViewItem(New String() {"Konto-Nr.:", SecureToString(DATA(NR).Konto, 0)}, 0, ListSet.Groups("Bank"))
                            intAll3.Tag = "Konto"
                            ListSet.Items.AddRange(New ListViewItem() {intAll3})
                            Dim intAll4 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Bank"))
                            intAll4.Tag = "IBAN"
                            ListSet.Items.AddRange(New ListViewItem() {intAll4})
                        End If

                    Case "Sonstiges" ' -- "Sonstiges"
                        If Read_RegCheck("Sonstiges") = True Then
                            ' The header of this section carries the Tag "Geburtsname".
                            Dim intAll0xcb As New ListViewItem(New String() {"Sonstiges", ""}, 6, ListSet.Groups("Sonstiges"))
                            intAll0xcb.Tag = "Geburtsname"
                            intAll0xcb.UseItemStyleForSubItems = False
                            intAll0xcb.ForeColor = Farbe
                            ListSet.Items.AddRange(New ListViewItem() {intAll0xcb})
                            Dim intAll1 As New ListViewItem(New String() {"Geburtsname:", DATA(NR).Geburtsname}, 0, ListSet.Groups("Sonstiges"))
                            intAll1.Tag = "Geburtsname"
                            ListSet.Items.AddRange(New ListViewItem() {intAll1})
                            Dim intAll2 As New ListViewItem(New String() {"Geburtsort:", DATA(NR).Geburtsort}, 0, ListSet.Groups("Sonstiges"))
                            intAll2.Tag = "Geburtsort"
                            ListSet.Items.AddRange(New ListViewItem() {intAll2})
                            ' The birthday is shown as stored; the age and zodiac rows are derived
                            ' from it below.
                            Dim intAll3 As New ListViewItem(New String() {"Geburtstag:", DATA(NR).Geburtstag}, 0, ListSet.Groups("Sonstiges"))
                            intAll3.Tag = "Geburtstag"
                            ListSet.Items.AddRange(New ListViewItem() {intAll3})

                            'Alter und Sternzeichen
                            If DATA(NR).Geburtstag <> "" Then
                                Dim alter As Integer
                                ' Get_ExactAge also receives the death date. The age and zodiac
                                ' rows appear only when the result is above zero, so an age of 0
                                ' hides both.
                                alter = Get_ExactAge(DATA(NR).Geburtstag, DATA(NR).TodesTag)
                                If alter > 0 Then
                                    Dim intAll4 As New ListViewItem(New String() {"Alter:", alter.ToString & " Jahre"}, 0, ListSet.Groups("Sonstiges"))
                                    intAll4.Tag = "Geburtstag"
                                    ListSet.Items.AddRange(New ListViewItem() {intAll4})
                                    Dim intAll5 As New ListViewItem(New String() {"Sternzeichen:", GetSternZ(DATA(NR).Geburtstag)}, 0, ListSet.Groups("Sonstiges"))
                                    intAll5.Tag = "Geburtstag"
                                    ListSet.Items.AddRange(New ListViewItem() {intAll5})
                                End If
                            End If


                            ' The death-date row is always added in this section, even when empty.
                            Dim intAll6 As New ListViewItem(New String() {"Verstorben †:", DATA(NR).TodesTag}, 0, ListSet.Groups("Sonstiges"))
                            intAll6.Tag = "Todestag"
                            ListSet.Items.AddRange(New ListViewItem() {intAll6})

                            Dim Info As String
                            ' Remarks stored as RTF are turned into plain text through the RtfCSV
                            ' control; any other remark is used as is.
                            If DATA(NR).Bemerkung.StartsWith("{\rtf1\") Then
                                RtfCSV.Rtf = DATA(NR).Bemerkung
                                Info = RtfCSV.Text
                            Else
                                Info = DATA(NR).Bemerkung
                            End If
                            ' The text is cut to 25 characters plus "..." before line breaks are
                            ' replaced, so each CRLF counts as two of the 25. A 30-character
                            ' remark without line breaks becomes 28 characters.
                            If Len(Info) > 25 Then
                                Info = Mid(Info, 1, 25) & "..."
                                Info = Replace(Info, vbCrLf, " ")
                            Else
                                ' Short remarks keep their full length; only line breaks become
                                ' spaces.
                                Info = Replace(Info, vbCrLf, " ")
                            End If

                            Dim intAll7 As New ListViewItem(New String() {"Bemerkung:", Info}, 0, ListSet.Groups("Sonstiges"))
                            intAll7.Tag = "Bemerkung"
                            ListSet.Items.AddRange(New ListViewItem() {intAll7})

                            Dim intAll8 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Sonstiges"))
                            intAll8.Tag = "Geburtsname"
                            ListSet.Items.AddRange(New ListViewItem() {intAll8})
                        End If

                    Case "Zusatz-A" ' -- "Zusatz-A"
                        If Read_RegCheck("Zusatz-A") = True Then
                            Dim Txt As String = "Zusatz-A"
                            ' The header falls back to "Zusatz-A" when DataRegNameA is empty.
                            If DataRegNameA <> "" Then Txt = DataRegNameA

                            Dim intAll0 As New ListViewItem(New String() {Txt, ""}, 7, ListSet.Groups("Zusatz-A"))
                            intAll0.Tag = "Feld1"
                            intAll0.UseItemStyleForSubItems = False
                            intAll0.ForeColor = Farbe
                            ListSet.Items.AddRange(New ListViewItem() {intAll0})
                            ' The label column shows the configurable DataFeldBez1 to 6 and the
                            ' value column Feld1 to Feld6; an empty label leaves the first column
                            ' blank.
                            Dim intAll1 As New ListViewItem(New String() {DataFeldBez1, DATA(NR).Feld1}, 0, ListSet.Groups("Zusatz-A"))
                            intAll1.Tag = "Feld1"
                            ListSet.Items.AddRange(New ListViewItem() {intAll1})
                            Dim intAll2 As New ListViewItem(New String() {DataFeldBez2, DATA(NR).Feld2}, 0, ListSet.Groups("Zusatz-A"))
                            intAll2.Tag = "Feld2"
                            ListSet.Items.AddRange(New ListViewItem() {intAll2})
                            Dim intAll3 As New ListViewItem(New String() {DataFeldBez3, DATA(NR).Feld3}, 0, ListSet.Groups("Zusatz-A"))
                            intAll3.Tag = "Feld3"
                            ListSet.Items.AddRange(New ListViewItem() {intAll3})
                            Dim intAll4 As New ListViewItem(New String() {DataFeldBez4, DATA(NR).Feld4}, 0, ListSet.Groups("Zusatz-A"))
                            intAll4.Tag = "Feld4"
                            ListSet.Items.AddRange(New ListViewItem() {intAll4})
                            Dim intAll5 As New ListViewItem(New String() {DataFeldBez5, DATA(NR).Feld5}, 0, ListSet.Groups("Zusatz-A"))
                            intAll5.Tag = "Feld5"
                            ListSet.Items.AddRange(New ListViewItem() {intAll5})
                            Dim intAll6 As New ListViewItem(New String() {DataFeldBez6, DATA(NR).Feld6}, 0, ListSet.Groups("Zusatz-A"))
                            intAll6.Tag = "Feld6"
                            ListSet.Items.AddRange(New ListViewItem() {intAll6})
                            Dim intAll7 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Zusatz-A"))
                            intAll7.Tag = "Feld1"
                            ListSet.Items.AddRange(New ListViewItem() {intAll7})
                        End If

                    Case "Zusatz-B" ' -- "Zusatz-B"
                        If Read_RegCheck("Zusatz-B") = True Then
                            Dim Txt As String = "Zusatz-B"
                            ' Same pattern for fields 7 to 12, using DataRegNameB and DataFeldBez7
                            ' to 12.
                            If DataRegNameB <> "" Then Txt = DataRegNameB

                            Dim intAll0 As New ListViewItem(New String() {Txt, ""}, 8, ListSet.Groups("Zusatz-B"))
                            intAll0.Tag = "Feld7"
                            intAll0.UseItemStyleForSubItems = False
                            intAll0.ForeColor = Farbe
                            ListSet.Items.AddRange(New ListViewItem() {intAll0})
                            Dim intAll1 As New ListViewItem(New String() {DataFeldBez7, DATA(NR).Feld7}, 0, ListSet.Groups("Zusatz-B"))
                            intAll1.Tag = "Feld7"
                            ListSet.Items.AddRange(New ListViewItem() {intAll1})
                            Dim intAll2 As New ListViewItem(New String() {DataFeldBez8, DATA(NR).Feld8}, 0, ListSet.Groups("Zusatz-B"))
                            intAll2.Tag = "Feld8"
                            ListSet.Items.AddRange(New ListViewItem() {intAll2})
                            Dim intAll3 As New ListViewItem(New String() {DataFeldBez9, DATA(NR).Feld9}, 0, ListSet.Groups("Zusatz-B"))
                            intAll3.Tag = "Feld9"
                            ListSet.Items.AddRange(New ListViewItem() {intAll3})
                            Dim intAll4 As New ListViewItem(New String() {DataFeldBez10, DATA(NR).Feld10}, 0, ListSet.Groups("Zusatz-B"))
                            intAll4.Tag = "Feld10"
                            ListSet.Items.AddRange(New ListViewItem() {intAll4})
                            Dim intAll5 As New ListViewItem(New String() {DataFeldBez11, DATA(NR).Feld11}, 0, ListSet.Groups("Zusatz-B"))
                            intAll5.Tag = "Feld11"
                            ListSet.Items.AddRange(New ListViewItem() {intAll5})
                            Dim intAll6 As New ListViewItem(New String() {DataFeldBez12, DATA(NR).Feld12}, 0, ListSet.Groups("Zusatz-B"))
                            intAll6.Tag = "Feld12"
                            ListSet.Items.AddRange(New ListViewItem() {intAll6})
                            Dim intAll7 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Zusatz-B"))
                            intAll7.Tag = "Feld7"
                            ListSet.Items.AddRange(New ListViewItem() {intAll7})
                        End If

                    Case "Zusatz-C" ' -- "Zusatz-C"
                        If Read_RegCheck("Zusatz-C") = True Then
                            Dim Txt As String = "Zusatz-C"
                            ' Same pattern for fields 13 to 18, using DataRegNameC and
                            ' DataFeldBez13 to 18.
                            If DataRegNameC <> "" Then Txt = DataRegNameC

                            Dim intAll0 As New ListViewItem(New String() {Txt, ""}, 9, ListSet.Groups("Zusatz-C"))
                            intAll0.Tag = "Feld13"
                            intAll0.UseItemStyleForSubItems = False
                            intAll0.ForeColor = Farbe
                            ListSet.Items.AddRange(New ListViewItem() {intAll0})
                            Dim intAll1 As New ListViewItem(New String() {DataFeldBez13, DATA(NR).Feld13}, 0, ListSet.Groups("Zusatz-C"))
                            intAll1.Tag = "Feld13"
                            ListSet.Items.AddRange(New ListViewItem() {intAll1})
                            Dim intAll2 As New ListViewItem(New String() {DataFeldBez14, DATA(NR).Feld14}, 0, ListSet.Groups("Zusatz-C"))
                            intAll2.Tag = "Feld14"
                            ListSet.Items.AddRange(New ListViewItem() {intAll2})
                            Dim intAll3 As New ListViewItem(New String() {DataFeldBez15, DATA(NR).Feld15}, 0, ListSet.Groups("Zusatz-C"))
                            intAll3.Tag = "Feld15"
                            ListSet.Items.AddRange(New ListViewItem() {intAll3})
                            Dim intAll4 As New ListViewItem(New String() {DataFeldBez16, DATA(NR).Feld16}, 0, ListSet.Groups("Zusatz-C"))
                            intAll4.Tag = "Feld16"
                            ListSet.Items.AddRange(New ListViewItem() {intAll4})
                            Dim intAll5 As New ListViewItem(New String() {DataFeldBez17, DATA(NR).Feld17}, 0, ListSet.Groups("Zusatz-C"))
                            intAll5.Tag = "Feld17"
                            ListSet.Items.AddRange(New ListViewItem() {intAll5})
                            Dim intAll6 As New ListViewItem(New String() {DataFeldBez18, DATA(NR).Feld18}, 0, ListSet.Groups("Zusatz-C"))
                            intAll6.Tag = "Feld18"
                            ListSet.Items.AddRange(New ListViewItem() {intAll6})
                            Dim intAll7 As New ListViewItem(New String() {"", ""}, 0, ListSet.Groups("Zusatz-C"))
                            intAll7.Tag = "Feld13"
                            ListSet.Items.AddRange(New ListViewItem() {intAll7})
                        End If
                End Select
            End If


        Next

        ' Columns are resized only when at least one row exists.
        If ListSet.Items.Count > 0 Then
            ListSet.Columns(0).Width = -1 ' ColumnHeaderAutoResizeStyle.ColumnContent
            ListSet.Columns(1).Width = -2 ' ColumnHeaderAutoResizeStyle.HeaderSize
        End If

        ' Ends the update block opened before the list was cleared, so all rows appear in one
        ' repaint.
        ListSet.EndUpdate()

        ' Turns off error skipping before the cursor reset, so an error on that last line would be
        ' raised normally.
        On Error GoTo 0
        ' Restores the default cursor after the wait cursor set near the start.
        Cursor = Cursors.Default

    End Sub

End Class
