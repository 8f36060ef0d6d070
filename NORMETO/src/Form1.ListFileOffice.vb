Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the business rows of record ID to ListFile. The list is not cleared first, so rows
    ''' follow whatever is already there.
    ''' </summary>
    Private Sub ListFile_Load_Office(ID As Integer)
        ' Any failing statement, such as an index past the end of DATA or of a phone, e-mail or
        ' web array, is skipped and the next one runs, so rows can silently be left out.
        On Error Resume Next
        ' These fields are read with Length when SUM is built, so an unset field would fail there.
        ' The empty strings are written back into DATA(ID) itself.
        If DATA(ID).gFax Is Nothing Then DATA(ID).gFax = ""
        If DATA(ID).gFirma Is Nothing Then DATA(ID).gFirma = ""
        If DATA(ID).gAbteilung Is Nothing Then DATA(ID).gAbteilung = ""
        If DATA(ID).gPost Is Nothing Then DATA(ID).gPost = ""
        If DATA(ID).gPLZ Is Nothing Then DATA(ID).gPLZ = ""
        If DATA(ID).gORT Is Nothing Then DATA(ID).gORT = ""
        If DATA(ID).gStrasseNr Is Nothing Then DATA(ID).gStrasseNr = ""

        ' Userfeld
        Dim SUM As Integer = DATA(ID).gFirma.Length + DATA(ID).gAbteilung.Length + DATA(ID).gStrasseNr.Length + DATA(ID).gFax.Length + DATA(ID).gPost.Length + DATA(ID).gPLZ.Length + DATA(ID).gORT.Length + DATA(ID).gTANZ + DATA(ID).gMANZ + DATA(ID).gEANZ + DATA(ID).gWANZ
        ' Counts the filled user fields assigned to this section's slots. It starts at 0, and only
        ' whether it ends above 0 is used.
        Dim zANZ As Integer

        ' Only user fields set to 6 through 12 count. These are the slot numbers passed to
        ' ListFile_FeldVor and ListFile_FeldNach below. And does not short-circuit, so every test
        ' is evaluated.
        If Grund.DataFeldSet1 > 5 And Grund.DataFeldSet1 < 13 And DATA(ID).Feld1 <> "" Then zANZ += 1
        If Grund.DataFeldSet2 > 5 And Grund.DataFeldSet2 < 13 And DATA(ID).Feld2 <> "" Then zANZ += 1
        If Grund.DataFeldSet3 > 5 And Grund.DataFeldSet3 < 13 And DATA(ID).Feld3 <> "" Then zANZ += 1
        If Grund.DataFeldSet4 > 5 And Grund.DataFeldSet4 < 13 And DATA(ID).Feld4 <> "" Then zANZ += 1
        If Grund.DataFeldSet5 > 5 And Grund.DataFeldSet5 < 13 And DATA(ID).Feld5 <> "" Then zANZ += 1
        If Grund.DataFeldSet6 > 5 And Grund.DataFeldSet6 < 13 And DATA(ID).Feld6 <> "" Then zANZ += 1

        ' Feld7 to Feld12 repeat the same test, each FeldN paired with its own DataFeldSetN, so
        ' all twelve user fields are checked.
        If Grund.DataFeldSet7 > 5 And Grund.DataFeldSet7 < 13 And DATA(ID).Feld7 <> "" Then zANZ += 1
        If Grund.DataFeldSet8 > 5 And Grund.DataFeldSet8 < 13 And DATA(ID).Feld8 <> "" Then zANZ += 1
        If Grund.DataFeldSet9 > 5 And Grund.DataFeldSet9 < 13 And DATA(ID).Feld9 <> "" Then zANZ += 1
        If Grund.DataFeldSet10 > 5 And Grund.DataFeldSet10 < 13 And DATA(ID).Feld10 <> "" Then zANZ += 1
        If Grund.DataFeldSet11 > 5 And Grund.DataFeldSet11 < 13 And DATA(ID).Feld11 <> "" Then zANZ += 1
        If Grund.DataFeldSet12 > 5 And Grund.DataFeldSet12 < 13 And DATA(ID).Feld12 <> "" Then zANZ += 1
        ' A filled user field in this range forces the section even when every business field is
        ' empty.
        If zANZ > 0 Then SUM = 1

        ' With nothing to show, no row at all is added, not even the header.
        If SUM > 0 Then
            ' Image index for the header row. It stays 0 unless the header branch below sets it.
            Dim CR As Integer = 0
            ' One variable is reused for every row. Each row is a new ListViewItem, so reassigning
            ' the variable does not touch rows already in the list.
            Dim LI As ListViewItem
            ' The phone, mobile, e-mail and web loops share this counter, and each For starts it
            ' again at 1.
            Dim X As Integer
            '==========================================
            ' Office_1 Geschäftlich
            '==========================================
            If DataSumme > 0 Then
                ' The header takes image index 4 when f7_chkSymReg2 is set and 0 otherwise. The
                ' data rows below always use 0.
                If ASet.f7_chkSymReg2 = True Then
                    CR = 4
                Else
                    CR = 0
                End If
                ' Column 0 carries the section title and the other two columns stay empty, so the
                ' header row shows only the title.
                LI = New ListViewItem(New String() {"Geschäftlich:", "", ""}, CR)
                ' The Tag marks this row as the section header rather than a data row.
                LI.Tag = "Geschäftlich"
                ' Without this, the item's own colours override the per-column colours set below.
                LI.UseItemStyleForSubItems = False
                If ASet.f7_chkColorReg = True Then
                    If ASet.f1_DarkMode = True Then
                        ' With f7_chkColorReg set, the header gets a band across all three
                        ' columns: grey 90,90,90 in dark mode, WhiteSmoke otherwise.
                        LI.SubItems(0).BackColor = Color.FromArgb(90, 90, 90)
                        LI.SubItems(1).BackColor = Color.FromArgb(90, 90, 90)
                        LI.SubItems(2).BackColor = Color.FromArgb(90, 90, 90)
                    Else
                        LI.SubItems(0).BackColor = Color.WhiteSmoke
                        LI.SubItems(1).BackColor = Color.WhiteSmoke
                        LI.SubItems(2).BackColor = Color.WhiteSmoke
                    End If
                Else
                    ' With header colouring off, the header takes the list's own background, so
                    ' only its text colour sets it apart.
                    LI.SubItems(0).BackColor = ListFile.BackColor
                    LI.SubItems(1).BackColor = ListFile.BackColor
                    LI.SubItems(2).BackColor = ListFile.BackColor
                End If

                ' The header uses f7_Color2 in all three columns. Data rows instead split their
                ' colours into f7_Color0, f7_Color4 and f7_Color5.
                LI.SubItems(0).ForeColor = ASet.f7_Color2
                LI.SubItems(1).ForeColor = ASet.f7_Color2
                LI.SubItems(2).ForeColor = ASet.f7_Color2
                ' AddRange with a one-element array appends the row at the end, so rows appear in
                ' the order this method adds them.
                ListFile.Items.AddRange(New ListViewItem() {LI})
            End If
            ' ListFile_FeldVor(6) runs just before the company row and ListFile_FeldNach(6) just
            ' after it, so whatever those calls add for slot 6 ends up around that row. Each slot
            ' number fixes a place within the section.
            ListFile_FeldVor(6, ID)
            If DATA(ID).gFirma <> "" Then
                LI = New ListViewItem(New String() {"Geschäftlich", "Firma:", DATA(ID).gFirma}, 0)
                LI.Tag = "gFirma"
                LI.UseItemStyleForSubItems = False
                LI.SubItems(0).ForeColor = ASet.f7_Color0
                LI.SubItems(1).ForeColor = ASet.f7_Color4
                LI.SubItems(2).ForeColor = ASet.f7_Color5
                ListFile.Items.AddRange(New ListViewItem() {LI})
            End If
            ' This call is outside the gFirma check, so slot 6 still runs when there is no company
            ' row.
            ListFile_FeldNach(6, ID)
            '==========================================
            ListFile_FeldVor(7, ID)
            ' Slot 7 wraps the whole address block, from department through postal code and city.
            ' Its ListFile_FeldNach call comes only after the PLZ/Ort rows.
            If DATA(ID).gAbteilung <> "" Then
                LI = New ListViewItem(New String() {"Geschäftlich", "Abt./Büro:", DATA(ID).gAbteilung}, 0)
                LI.Tag = "gAbteilung"
                LI.UseItemStyleForSubItems = False
                LI.SubItems(0).ForeColor = ASet.f7_Color0
                LI.SubItems(1).ForeColor = ASet.f7_Color4
                LI.SubItems(2).ForeColor = ASet.f7_Color5
                ListFile.Items.AddRange(New ListViewItem() {LI})
            End If
            '==========================================
            If DATA(ID).gStrasseNr <> "" Then
                ' Street and house number come from one stored string and are shown unsplit.
                LI = New ListViewItem(New String() {"Geschäftlich", "Straße, Nr.:", DATA(ID).gStrasseNr}, 0)
                LI.Tag = "gStrasseNr"
                LI.UseItemStyleForSubItems = False
                LI.SubItems(0).ForeColor = ASet.f7_Color0
                LI.SubItems(1).ForeColor = ASet.f7_Color4
                LI.SubItems(2).ForeColor = ASet.f7_Color5
                ListFile.Items.AddRange(New ListViewItem() {LI})
            End If
            '==========================================
            If DATA(ID).gPost <> "" Then
                LI = New ListViewItem(New String() {"Geschäftlich", "Postfach:", DATA(ID).gPost}, 0)
                ' This Tag is "Postfach", not the field name gPost, unlike the company,
                ' department, street and fax rows, whose tags match their fields.
                LI.Tag = "Postfach"
                LI.UseItemStyleForSubItems = False
                LI.SubItems(0).ForeColor = ASet.f7_Color0
                LI.SubItems(1).ForeColor = ASet.f7_Color4
                LI.SubItems(2).ForeColor = ASet.f7_Color5
                ListFile.Items.AddRange(New ListViewItem() {LI})
            End If
            '==========================================
            If DATA(ID).gPLZ <> "" And DATA(ID).gORT <> "" Then
                ' When both are filled, one combined row joins them with a single space. Example:
                ' gPLZ "12345" and gORT "Town" show "12345 Town".
                LI = New ListViewItem(New String() {"Geschäftlich", "PLZ/Ort:", DATA(ID).gPLZ & " " & DATA(ID).gORT}, 0)
                ' This combined row and the PLZ-only row below share the tag "Postfach_PLZ", so
                ' the tag alone does not tell them apart.
                LI.Tag = "Postfach_PLZ"
                LI.UseItemStyleForSubItems = False
                LI.SubItems(0).ForeColor = ASet.f7_Color0
                LI.SubItems(1).ForeColor = ASet.f7_Color4
                LI.SubItems(2).ForeColor = ASet.f7_Color5
                ListFile.Items.AddRange(New ListViewItem() {LI})
            Else
                ' Reached when at least one of the two is empty. Each filled one gets its own row,
                ' and with both empty neither row is added.
                If DATA(ID).gPLZ <> "" Then
                    LI = New ListViewItem(New String() {"Geschäftlich", "PLZ:", DATA(ID).gPLZ}, 0)
                    LI.Tag = "Postfach_PLZ"
                    LI.UseItemStyleForSubItems = False
                    LI.SubItems(0).ForeColor = ASet.f7_Color0
                    LI.SubItems(1).ForeColor = ASet.f7_Color4
                    LI.SubItems(2).ForeColor = ASet.f7_Color5
                    ListFile.Items.AddRange(New ListViewItem() {LI})
                End If
                '==========================================
                If DATA(ID).gORT <> "" Then
                    LI = New ListViewItem(New String() {"Geschäftlich", "Ort:", DATA(ID).gORT}, 0)
                    LI.Tag = "Postfach_ORT"
                    LI.UseItemStyleForSubItems = False
                    LI.SubItems(0).ForeColor = ASet.f7_Color0
                    LI.SubItems(1).ForeColor = ASet.f7_Color4
                    LI.SubItems(2).ForeColor = ASet.f7_Color5
                    ListFile.Items.AddRange(New ListViewItem() {LI})
                End If
            End If
            ' Closes slot 7 after the address rows, whichever of them were actually added.
            ListFile_FeldNach(7, ID)
            '==========================================
            ListFile_FeldVor(8, ID)
            ' A count of 0 or less skips the loop. Only the count decides how many rows appear,
            ' not the length of the array.
            If DATA(ID).gTANZ > 0 Then
                ' Entries are read from index 1 up to the count, so the array needs at least gTANZ
                ' + 1 elements.
                For X = 1 To DATA(ID).gTANZ
                    ' The first column here reads "Geschäftlich:" with a colon, while the
                    ' single-value rows use "Geschäftlich" without one.
                    LI = New ListViewItem(New String() {"Geschäftlich:", "Telefon:", DATA(ID).gGTelefon(X).Whois}, 0)
                    ' This tag is replaced before the row is added. The row keeps "gTANZ" followed
                    ' by its position, such as gTANZ2.
                    LI.Tag = "+#gTelefon" & Format(DATA(ID).gTANZ, "000")
                    LI.UseItemStyleForSubItems = False
                    ' Only the first row of a group shows its label in f7_Color4. Later rows use
                    ' f7_Color0, so a group reads as one block.
                    If X = 1 Then
                        LI.SubItems(0).ForeColor = ASet.f7_Color0
                        LI.SubItems(1).ForeColor = ASet.f7_Color4
                    Else
                        LI.SubItems(0).ForeColor = ASet.f7_Color0
                        LI.SubItems(1).ForeColor = ASet.f7_Color0
                    End If
                    LI.SubItems(2).ForeColor = ASet.f7_Color5
                    LI.Tag = "gTANZ" & X.ToString
                    ListFile.Items.AddRange(New ListViewItem() {LI})
                Next
            End If
            ' Slot 8 wraps the phone rows and still runs when gTANZ is 0.
            ListFile_FeldNach(8, ID)
            '==========================================
            ListFile_FeldVor(9, ID)
            ' Mobile numbers follow the phone layout: one row per entry, from index 1 to gMANZ.
            If DATA(ID).gMANZ > 0 Then
                For X = 1 To DATA(ID).gMANZ
                    LI = New ListViewItem(New String() {"Geschäftlich:", "Mobil:", DATA(ID).gGMobil(X).Whois}, 0)
                    ' Overwritten by the gMANZ tag below before the row is added.
                    LI.Tag = "+#gMobil" & Format(DATA(ID).gMANZ, "000")
                    LI.UseItemStyleForSubItems = False
                    If X = 1 Then
                        LI.SubItems(0).ForeColor = ASet.f7_Color0
                        LI.SubItems(1).ForeColor = ASet.f7_Color4
                    Else
                        LI.SubItems(0).ForeColor = ASet.f7_Color0
                        LI.SubItems(1).ForeColor = ASet.f7_Color0
                    End If
                    LI.SubItems(2).ForeColor = ASet.f7_Color5
                    ' Final tag with the entry's position. Example: the third mobile row gets
                    ' "gMANZ3".
                    LI.Tag = "gMANZ" & X.ToString
                    ListFile.Items.AddRange(New ListViewItem() {LI})
                Next
            End If
            ListFile_FeldNach(9, ID)
            '==========================================
            ListFile_FeldVor(10, ID)
            ' Fax is a single string, so it gets at most one row, unlike phone and mobile.
            If DATA(ID).gFax <> "" Then
                LI = New ListViewItem(New String() {"Geschäftlich", "Fax:", DATA(ID).gFax}, 0)
                LI.Tag = "gFax"
                LI.UseItemStyleForSubItems = False
                LI.SubItems(0).ForeColor = ASet.f7_Color0
                LI.SubItems(1).ForeColor = ASet.f7_Color4
                LI.SubItems(2).ForeColor = ASet.f7_Color5
                ListFile.Items.AddRange(New ListViewItem() {LI})
            End If
            ListFile_FeldNach(10, ID)
            '==========================================
            ListFile_FeldVor(11, ID)
            ' E-mail rows repeat the phone layout and add the f7_chkClient colour choice for the
            ' value column.
            If DATA(ID).gEANZ > 0 Then
                For X = 1 To DATA(ID).gEANZ
                    LI = New ListViewItem(New String() {"Geschäftlich:", "E-Mail:", DATA(ID).gGEmail(X).Whois}, 0)
                    ' Overwritten by the gEANZ tag below before the row is added.
                    LI.Tag = "+#gEmail" & Format(DATA(ID).gEANZ, "000")
                    LI.UseItemStyleForSubItems = False
                    If X = 1 Then
                        LI.SubItems(0).ForeColor = ASet.f7_Color0
                        LI.SubItems(1).ForeColor = ASet.f7_Color4
                        ' When f7_chkClient is set, addresses take f7_Color7 instead of the normal
                        ' value colour.
                        If ASet.f7_chkClient = True Then
                            LI.SubItems(2).ForeColor = ASet.f7_Color7
                        Else
                            LI.SubItems(2).ForeColor = ASet.f7_Color5
                        End If
                    Else
                        LI.SubItems(0).ForeColor = ASet.f7_Color0
                        LI.SubItems(1).ForeColor = ASet.f7_Color0
                        If ASet.f7_chkClient = True Then
                            LI.SubItems(2).ForeColor = ASet.f7_Color7
                        Else
                            LI.SubItems(2).ForeColor = ASet.f7_Color5
                        End If
                    End If
                    ' Final tag with the position. Example: the first address gets "gEANZ1".
                    LI.Tag = "gEANZ" & X.ToString
                    ListFile.Items.AddRange(New ListViewItem() {LI})
                Next
            End If
            ListFile_FeldNach(11, ID)
            '==========================================
            ListFile_FeldVor(12, ID)

            ' Web rows are the last data rows of this section.
            If DATA(ID).gWANZ > 0 Then
                For X = 1 To DATA(ID).gWANZ
                    ' Starts as the full address, so short addresses, or any address while
                    ' f7_chkUrlShort is off, show unchanged.
                    Dim URL As String = DATA(ID).gGWEB(X).Whois
                    ' The AndAlso keeps Length from being read when there is no address. Longer
                    ' than 50 characters shows the first 46 plus " ...", so an
                    ' 80-character address displays as exactly 50. Only the shown text is cut, not
                    ' the stored address.
                    If DATA(ID).gGWEB(X).Whois <> "" And ASet.f7_chkUrlShort = True AndAlso DATA(ID).gGWEB(X).Whois.Length > 50 Then
                        URL = DATA(ID).gGWEB(X).Whois.Substring(0, 46) & " ..."
                    End If
                    ' The value column gets the display text in URL, which may be shortened.
                    LI = New ListViewItem(New String() {"Geschäftlich:", "Webseite:", URL}, 0)
                    ' Overwritten by the gWANZ tag below before the row is added.
                    LI.Tag = "+#gWeb" & Format(DATA(ID).gEANZ, "000")
                    LI.UseItemStyleForSubItems = False
                    If X = 1 Then
                        LI.SubItems(0).ForeColor = ASet.f7_Color0
                        LI.SubItems(1).ForeColor = ASet.f7_Color4
                        If ASet.f7_chkClient = True Then
                            LI.SubItems(2).ForeColor = ASet.f7_Color7
                        Else
                            LI.SubItems(2).ForeColor = ASet.f7_Color5
                        End If
                    Else
                        LI.SubItems(0).ForeColor = ASet.f7_Color0
                        LI.SubItems(1).ForeColor = ASet.f7_Color0
                        If ASet.f7_chkClient = True Then
                            LI.SubItems(2).ForeColor = ASet.f7_Color7
                        Else
                            LI.SubItems(2).ForeColor = ASet.f7_Color5
                        End If
                    End If
                    ' Final tag with the position in gGWEB. Example: the second web address gets
                    ' "gWANZ2".
                    LI.Tag = "gWANZ" & X.ToString
                    ListFile.Items.AddRange(New ListViewItem() {LI})
                Next
            End If

            ' Runs after the web rows, even when there are none, so anything it adds for slot 12
            ' follows them and ends the section.
            ListFile_FeldNach(12, ID)
        End If
        ' Restores normal error handling. With Resume Next active, this line is always reached.
        On Error GoTo 0
    End Sub

End Class
