' Adds the private contact section of one record, chosen by its index into DATA, to the ListFile
' list view. A header row comes first when DataSumme is positive. Rows for phone numbers, mobile
' numbers, fax, e-mail addresses and web pages follow in that fixed order, each kind wrapped by
' ListFile_FeldVor and ListFile_FeldNach calls numbered 1 to 5. The counts pTANZ, pMANZ, pEANZ and
' pWANZ decide how many entries of each array are read, starting at index 1, and the row colours
' come from the ASet settings. The whole routine runs under On Error Resume Next, so a failing
' statement is skipped instead of stopping the load.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Expects ID to be an index into DATA; the record is only read, except that pFax is written
    ''' when it is Nothing.
    ''' </summary>
    Private Sub ListFile_Load_Privat(ByVal ID As Integer)
        ' Any runtime error makes execution continue with the next statement, so a row can end up
        ' added with only part of its styling, or not added at all.
        On Error Resume Next
        'Telefonnummern, E-Mailadressen und Webadressen untereinander addieren
        If DATA(ID).pFax Is Nothing Then DATA(ID).pFax = ""
        ' pANZ is only tested for being above zero, so the fax adds its character count; e.g. a
        ' record with no phones, mobiles, mails or web pages and a 10-character fax gives 10, and
        ' the section is still built.
        Dim pANZ As Integer = DATA(ID).pTANZ + DATA(ID).pMANZ + DATA(ID).pEANZ + DATA(ID).pWANZ + DATA(ID).pFax.Length
        '--------------------------------------------------------------------------------------------------------------
        Dim IcoID As Integer
        '--------------------------------------------------------------------------------------------------------------
        'Gesetzte Zusatzfelder zählen...
        Dim pFSET As Integer
        ' An extra field counts only when its setting lies between 1 and 5, the same numbers
        ' passed to ListFile_FeldVor and ListFile_FeldNach below, and its text is not empty. And
        ' does not short-circuit, so all three parts are always evaluated.
        If DataFeldSet1 > 0 And DataFeldSet1 < 6 And DATA(ID).Feld1 <> "" Then pFSET += 1
        If DataFeldSet2 > 0 And DataFeldSet2 < 6 And DATA(ID).Feld2 <> "" Then pFSET += 1
        If DataFeldSet3 > 0 And DataFeldSet3 < 6 And DATA(ID).Feld3 <> "" Then pFSET += 1
        If DataFeldSet4 > 0 And DataFeldSet4 < 6 And DATA(ID).Feld4 <> "" Then pFSET += 1
        If DataFeldSet5 > 0 And DataFeldSet5 < 6 And DATA(ID).Feld5 <> "" Then pFSET += 1
        If DataFeldSet6 > 0 And DataFeldSet6 < 6 And DATA(ID).Feld6 <> "" Then pFSET += 1
        If DataFeldSet7 > 0 And DataFeldSet7 < 6 And DATA(ID).Feld7 <> "" Then pFSET += 1
        If DataFeldSet8 > 0 And DataFeldSet8 < 6 And DATA(ID).Feld8 <> "" Then pFSET += 1
        If DataFeldSet9 > 0 And DataFeldSet9 < 6 And DATA(ID).Feld9 <> "" Then pFSET += 1
        If DataFeldSet10 > 0 And DataFeldSet10 < 6 And DATA(ID).Feld10 <> "" Then pFSET += 1
        If DataFeldSet11 > 0 And DataFeldSet11 < 6 And DATA(ID).Feld11 <> "" Then pFSET += 1
        If DataFeldSet12 > 0 And DataFeldSet12 < 6 And DATA(ID).Feld12 <> "" Then pFSET += 1
        ' One counted extra field turns the section on even when the record has no private contact
        ' entries; the value 1 only matters for the greater-than-zero test.
        If pFSET > 0 Then pANZ = 1
        '--------------------------------------------------------------------------------------------------------------
        If pANZ > 0 Then
            Dim lvMain As ListViewItem
            'Header "Privat"...
            If DataSumme > 0 Then
                ' Image index 3 marks the header row; the contact rows below use index 0.
                IcoID = 3
                lvMain = New ListViewItem(New String() {"Privat:", "", ""}, IcoID)
                lvMain.Tag = "Privat"
                ' Without this, the list view would paint every cell with the item's own colours
                ' and ignore the per-cell colours set next.
                lvMain.UseItemStyleForSubItems = False
                Dim lvSub As ListViewItem
                ' lvSub refers to the same item object as lvMain, so changes made through either
                ' name affect the one row.
                lvSub = lvMain
                ' With the colour setting on, the header row gets a fixed shade that matches dark
                ' or light mode; otherwise it takes the list's background.
                If ASet.f7_chkColorReg = True Then
                    If ASet.f1_DarkMode = True Then
                        lvSub.SubItems(0).BackColor = Color.FromArgb(90, 90, 90)
                        lvSub.SubItems(1).BackColor = Color.FromArgb(90, 90, 90)
                        lvSub.SubItems(2).BackColor = Color.FromArgb(90, 90, 90)
                    Else
                        lvSub.SubItems(0).BackColor = Color.WhiteSmoke
                        lvSub.SubItems(1).BackColor = Color.WhiteSmoke
                        lvSub.SubItems(2).BackColor = Color.WhiteSmoke
                    End If
                Else
                    lvSub.SubItems(0).BackColor = ListFile.BackColor
                    lvSub.SubItems(1).BackColor = ListFile.BackColor
                    lvSub.SubItems(2).BackColor = ListFile.BackColor
                End If
                lvSub.SubItems(0).ForeColor = ASet.f7_Color2
                lvSub.SubItems(1).ForeColor = ASet.f7_Color2
                lvSub.SubItems(2).ForeColor = ASet.f7_Color2

                ListFile.Items.AddRange(New ListViewItem() {lvMain})
            End If
            'TelefonNr...
            ListFile_FeldVor(1, ID)
            ' Entries are read from index 1 up to pTANZ; a count of zero skips the loop, so no
            ' phone rows are added.
            If DATA(ID).pTANZ > 0 Then
                Dim v As Integer
                For v = 1 To DATA(ID).pTANZ
                    lvMain = New ListViewItem(New String() {"Privat:", "Telefon:", DATA(ID).pPTelefon(v).Whois}, 0, ListFile.Groups("Privat"))
                    ' Format pads the total count to three digits, e.g. 3 numbers give
                    ' "+#pTelefon003".
                    lvMain.Tag = "+#pTelefon" & Format(DATA(ID).pTANZ, "000")
                    lvMain.UseItemStyleForSubItems = False
                    Dim lvSub As ListViewItem
                    lvSub = lvMain
                    ' Only the first row of a kind shows its label in colour 4. Later rows use
                    ' colour 0 for both of the first two columns.
                    If v = 1 Then
                        lvSub.SubItems(0).ForeColor = ASet.f7_Color0
                        lvSub.SubItems(1).ForeColor = ASet.f7_Color4
                    Else
                        lvSub.SubItems(0).ForeColor = ASet.f7_Color0
                        lvSub.SubItems(1).ForeColor = ASet.f7_Color0
                    End If
                    lvSub.SubItems(2).ForeColor = ASet.f7_Color5
                    ' Because lvSub is the same object, this replaces the tag set above, so the
                    ' second phone row ends up tagged "pTANZ2".
                    lvSub.Tag = "pTANZ" & v.ToString
                    ListFile.Items.AddRange(New ListViewItem() {lvSub})
                Next
            End If
            '----------------------------------------------------
            ListFile_FeldNach(1, ID)
            '----------------------------------------------------
            'Mobiltelefonnummer...
            ListFile_FeldVor(2, ID)
            ' Follows the same pattern as the phone block, reading pPMobil from index 1 to pMANZ.
            If DATA(ID).pMANZ > 0 Then
                Dim v As Integer
                For v = 1 To DATA(ID).pMANZ
                    lvMain = New ListViewItem(New String() {"Privat:", "Mobil:", DATA(ID).pPMobil(v).Whois}, 0, ListFile.Groups("Privat"))
                    lvMain.Tag = "+#pMobil" & Format(DATA(ID).pMANZ, "000")
                    lvMain.UseItemStyleForSubItems = False
                    Dim lvSub As ListViewItem
                    lvSub = lvMain
                    If v = 1 Then
                        lvSub.SubItems(0).ForeColor = ASet.f7_Color0
                        lvSub.SubItems(1).ForeColor = ASet.f7_Color4
                    Else
                        lvSub.SubItems(0).ForeColor = ASet.f7_Color0
                        lvSub.SubItems(1).ForeColor = ASet.f7_Color0
                    End If
                    lvSub.SubItems(2).ForeColor = ASet.f7_Color5
                    lvSub.Tag = "pMANZ" & v.ToString
                    ListFile.Items.AddRange(New ListViewItem() {lvSub})
                Next
            End If
            '----------------------------------------------------
            ListFile_FeldNach(2, ID)
            '----------------------------------------------------
            'Fax...
            ListFile_FeldVor(3, ID)
            ' Fax is a single value, not a counted list, so at most one row is added and it always
            ' uses the first-row colours.
            If DATA(ID).pFax <> "" Then
                lvMain = New ListViewItem(New String() {"Privat:", "Fax:", DATA(ID).pFax}, 0, ListFile.Groups("Privat"))
                lvMain.Tag = "pFax"
                lvMain.UseItemStyleForSubItems = False
                Dim lvSub As ListViewItem
                lvSub = lvMain
                lvSub.SubItems(0).ForeColor = ASet.f7_Color0
                lvSub.SubItems(1).ForeColor = ASet.f7_Color4
                lvSub.SubItems(2).ForeColor = ASet.f7_Color5
                lvSub.Tag = "pFax"
                ListFile.Items.AddRange(New ListViewItem() {lvSub})
            End If
            '----------------------------------------------------
            ListFile_FeldNach(3, ID)
            '----------------------------------------------------
            'E-Mail...
            ListFile_FeldVor(4, ID)
            If DATA(ID).pEANZ > 0 Then
                Dim v As Integer
                For v = 1 To DATA(ID).pEANZ
                    lvMain = New ListViewItem(New String() {"Privat:", "E-Mail:", DATA(ID).pPEMail(v).Whois}, 0, ListFile.Groups("Privat"))
                    lvMain.Tag = "+#pEmail" & Format(DATA(ID).pEANZ, "000")
                    lvMain.UseItemStyleForSubItems = False
                    Dim lvSub As ListViewItem
                    lvSub = lvMain
                    If v = 1 Then
                        lvSub.SubItems(0).ForeColor = ASet.f7_Color0
                        lvSub.SubItems(1).ForeColor = ASet.f7_Color4
                    Else
                        lvSub.SubItems(0).ForeColor = ASet.f7_Color0
                        lvSub.SubItems(1).ForeColor = ASet.f7_Color0
                    End If
                    ' For e-mail, the value column uses colour 7 when f7_chkClient is set and
                    ' colour 5 otherwise.
                    If ASet.f7_chkClient = True Then
                        lvSub.SubItems(2).ForeColor = ASet.f7_Color7
                    Else
                        lvSub.SubItems(2).ForeColor = ASet.f7_Color5
                    End If
                    lvSub.Tag = "pEANZ" & v.ToString
                    ListFile.Items.AddRange(New ListViewItem() {lvSub})
                Next
            End If
            '----------------------------------------------------
            ListFile_FeldNach(4, ID)
            '----------------------------------------------------
            'Webseite...
            ListFile_FeldVor(5, ID)
            If DATA(ID).pWANZ > 0 Then
                Dim v As Integer
                For v = 1 To DATA(ID).pWANZ
                    Dim whois As String = DATA(ID).pPWeb(v).Whois
                    ' Shortening happens only with f7_chkUrlShort on; it changes the displayed
                    ' text, while DATA keeps the full address.
                    If DATA(ID).pPWeb(v).Whois <> "" And ASet.f7_chkUrlShort = True Then
                        ' Addresses longer than 50 characters are cut to 46 characters plus "
                        ' ...", so a 60-character address shows as exactly 50 characters; one of
                        ' exactly 50 stays whole.
                        If DATA(ID).pPWeb(v).Whois.Length > 50 Then
                            whois = DATA(ID).pPWeb(v).Whois.Substring(0, 46) & " ..."
                        End If
                    End If
                    '---------------------------------------------------------------------------------------------------
                    lvMain = New ListViewItem(New String() {"Privat:", "Webseite:", whois}, 0, ListFile.Groups("Privat"))
                    lvMain.Tag = "+#pWebL" & Format(DATA(ID).pWANZ, "000")
                    lvMain.UseItemStyleForSubItems = False
                    Dim lvSub As ListViewItem
                    lvSub = lvMain
                    ' Both branches colour the value column the same way; only the label colour
                    ' differs between the first and later rows.
                    If v = 1 Then
                        lvSub.SubItems(0).ForeColor = ASet.f7_Color0
                        lvSub.SubItems(1).ForeColor = ASet.f7_Color4
                        If ASet.f7_chkClient = True Then
                            lvSub.SubItems(2).ForeColor = ASet.f7_Color7
                        Else
                            lvSub.SubItems(2).ForeColor = ASet.f7_Color5
                        End If
                    Else
                        lvSub.SubItems(0).ForeColor = ASet.f7_Color0
                        lvSub.SubItems(1).ForeColor = ASet.f7_Color0
                        If ASet.f7_chkClient = True Then
                            lvSub.SubItems(2).ForeColor = ASet.f7_Color7
                        Else
                            lvSub.SubItems(2).ForeColor = ASet.f7_Color5
                        End If
                    End If
                    lvSub.Tag = "pWANZ" & v.ToString
                    ListFile.Items.AddRange(New ListViewItem() {lvSub})
                Next
            End If
            '----------------------------------------------------
            ListFile_FeldNach(5, ID)
            '----------------------------------------------------
        End If
        ' Turns off the resume-next error handling before the method returns.
        On Error GoTo 0
    End Sub

End Class
