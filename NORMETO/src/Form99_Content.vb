' Drives the lists and edit menu of Form99. Replace_TXT swaps the first match of a text inside a
' string and leaves the outcome in DataErgebnis. ListGrp offers the Grund.TreeU entries whose
' TagIndex lies between 10000 and 19999, ListFeld offers the data fields of the register cards in
' Grund.RKarte, and selecting a ListE row steers Form1's tree to a found record. The shared flag
' List_Chance is raised while code itself changes check marks, so the ItemChecked handlers skip
' their reactions until it is lowered, and checking CheckDB and checking group rows undo each
' other. SetMenuC, set when ComboS or ComboE gains focus, tells the ContextC menu which combo box
' its cut, copy and paste items act on.
Partial Public Class Form99
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces only the first occurrence of STXT in SData with ETXT and returns the new string;
    ''' the same result goes to DataErgebnis, which is set to "" whenever nothing was replaced.
    ''' Example: SData "Hallo Welt", STXT "Welt", ETXT "Erde" gives IP0 = 7, left part "Hallo ",
    ''' tail length 10 - 7 - 4 + 1 = 0, result "Hallo Erde".
    ''' </summary>
    Private Function Replace_TXT(ByVal SData As String, ByVal STXT As String, ByVal ETXT As String) As String
        Dim IP0, IP1, IP2 As Integer, STR_L, STR_R As String
        STR_L = SData
        ' With CheckKlein checked the search is case-sensitive (binary compare); otherwise InStr
        ' compares as text, so "welt" also finds "Welt".
        If CheckKlein.Checked Then
            ' The Contains test leaves IP0 at 0 when there is no exact match; InStr itself returns
            ' a 1-based position, or 0 when nothing is found.
            If SData.Contains(STXT) Then IP0 = InStr(SData, STXT, CompareMethod.Binary)
        Else
            IP0 = InStr(SData, STXT, CompareMethod.Text)
        End If
        ' InStr finds an empty STXT at position 1, so in that case ETXT is simply put in front of
        ' SData.
        If IP0 > 0 Then
            ' IP0 is 1-based, so IP0 - 1 is both the 0-based start of the match and the length of
            ' the part before it.
            IP1 = IP0 - 1
            STR_L = SData.Substring(0, IP1)
            ' IP2 is the first index after the match; the tail length SData.Length - IP0 -
            ' STXT.Length + 1 equals SData.Length - IP2, so the tail always runs to the end of the
            ' string.
            IP2 = (IP0 - 1) + STXT.Length
            STR_R = SData.Substring(IP2, SData.Length - IP0 - STXT.Length + 1)
            STR_L = STR_L & ETXT & STR_R
        End If
        ' A replacement that leaves an empty string, such as SData equal to STXT with an empty
        ' ETXT, is handled like no match: DataErgebnis becomes "" and SData comes back unchanged.
        If STR_L <> "" And IP0 > 0 Then
            DataErgebnis = STR_L
            Replace_TXT = STR_L
        Else
            DataErgebnis = ""
            Replace_TXT = SData
        End If
        ' Debug.Print writes to the debug output only in debug builds.
        Debug.Print("Replace_TXT " & Replace_TXT)

    End Function

    ''' <summary>
    ''' Fills ListGrp with one unchecked row per qualifying Grund.TreeU entry; the row shows the
    ''' entry's Text and FullPath with its image and keeps the TreeU index in Tag. Afterwards
    ''' CheckDB is checked, which through CheckDB_CheckedChanged unchecks the group rows and
    ''' refreshes the buttons.
    ''' </summary>
    Private Sub ListGrp_Load()
        Dim I As Integer
        ' Any runtime error in the loop or the column sizing is skipped, and execution goes on
        ' with the next statement.
        On Error Resume Next
        ListGrp.Items.Clear()
        ListGrp.BeginUpdate()
        ' TreeU is read from index 1 up to Grund.TAnz, so index 0 is never listed.
        For I = 1 To Grund.TAnz
            ' Both bounds are exclusive, so TagIndex 10000 is listed and 20000 is not.
            If Grund.TreeU(I).TagIndex > 9999 And Grund.TreeU(I).TagIndex < 20000 Then
                Dim LI1 As New ListViewItem(New String() {Grund.TreeU(I).Text, Grund.TreeU(I).FullPath}, Grund.TreeU(I).Image)
                LI1.Tag = I
                LI1.UseItemStyleForSubItems = False
                LI1.Checked = False
                ListGrp.Items.AddRange(New ListViewItem() {LI1})
            End If
        Next
        ListGrp.EndUpdate()
        ' In WinForms a width of -1 sizes the column to its longest item and -2 to its header,
        ' with the last column filling the remaining width.
        ListGrp.Columns.Item(0).Width = -1 ' Auto Max.
        ListGrp.Columns.Item(1).Width = -2 ' Auto Max.
        ' CheckedChanged fires only on a real change, so the handler, and with it ButS_Enabled,
        ' runs here only if CheckDB was unchecked before.
        CheckDB.Checked = True
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Any check change the user makes in ListGrp clears CheckDB, so the whole-database choice and
    ''' a choice of groups do not stay checked together.
    ''' </summary>
    Private Sub ListGrp_ItemChecked(ByVal sender As System.Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListGrp.ItemChecked
        ' List_Chance is True while ListGrp_NoCheck or ListFeld_SelectbyMenu change check marks;
        ' skipping here keeps the unchecking of groups, done because CheckDB was checked, from
        ' switching CheckDB off again.
        If Not List_Chance Then
            Debug.Print("ListGrp_ItemChecked")
            List_Chance = True
            If CheckDB.Checked Then CheckDB.Checked = False
            List_Chance = False
        End If
        ' The button state is refreshed for every change, including changes made by code.
        ButS_Enabled()
    End Sub

    ''' <summary>
    ''' Unchecks every ListGrp row with List_Chance raised, so ListGrp_ItemChecked does not clear
    ''' CheckDB for these changes; each change still refreshes the buttons.
    ''' </summary>
    Private Sub ListGrp_NoCheck()
        Dim I As Integer
        List_Chance = True
        For I = 0 To ListGrp.Items.Count - 1
            ListGrp.Items.Item(I).Checked = False
        Next
        List_Chance = False
    End Sub

    ''' <summary>
    ''' Only checking CheckDB clears the group rows; unchecking it leaves the group checks as they
    ''' are.
    ''' </summary>
    Private Sub CheckDB_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckDB.CheckedChanged
        If CheckDB.Checked Then
            ListGrp_NoCheck()
        End If
        ButS_Enabled()
    End Sub

    ''' <summary>
    ''' Rebuilds ListFeld with one row per data field of each register card in Grund.RKarte (1 to
    ''' Grund.iREG), chosen by the card's iName. A card named "Anschrift" adds its eight fields
    ''' without testing iCheck; the other cards add theirs only when iCheck is set. Each row shows a
    ''' label, uses the card's image and stores "field|card" in Tag, which ListFeld_SelectbyMenu
    ''' matches against. At the end all rows are checked and then narrowed to the Anschrift fields.
    ''' </summary>
    Private Sub ListFeld_Load()
        Dim I, I1 As Integer
        Dim RT, DF1, DF2 As String
        Dim IP As Integer
        ' Errors are skipped statement by statement, including the Items(0) calls below when no
        ' row was created.
        On Error Resume Next
        ListFeld.Items.Clear()
        ListFeld.BeginUpdate()
        Dim LI1 As ListViewItem
        For I = 1 To Grund.iREG
            Select Case Grund.RKarte(I).iName
                Case "Anschrift"
                    ' The counter ranges of each card (1 to 8, 20 to 24, 30 to 40 and so on) only
                    ' pick the Select cases in order; the numbers themselves are never stored.
                    For I1 = 1 To 8
                        RT = ""
                        DF1 = ""
                        DF2 = ""
                        ' All rows of one card share the card's image index.
                        IP = Grund.RKarte(I).Image
                        Select Case I1
                            Case 1
                                RT = "Name"
                                DF1 = "Nachname"
                                DF2 = "Anschrift"
                            Case 2
                                RT = "Vorname"
                                DF1 = "Vorname"
                                DF2 = "Anschrift"
                            Case 3
                                RT = "Anrede"
                                DF1 = "Anrede"
                                DF2 = "Anschrift"
                            Case 4
                                RT = "Ortsteil"
                                DF1 = "Ortsteil"
                                DF2 = "Anschrift"
                            Case 5
                                RT = "Straße, Nr."
                                DF1 = "StraßeNr"
                                DF2 = "Anschrift"
                            Case 6
                                RT = "PLZ"
                                DF1 = "PLZ_Wohnort"
                                DF2 = "Anschrift"
                            Case 7
                                RT = "Wohnort"
                                DF1 = "Wohnort"
                                DF2 = "Anschrift"
                            Case 8
                                RT = "Land/Region"
                                DF1 = "Region"
                                DF2 = "Anschrift"
                        End Select
                        LI1 = New ListViewItem(New String() {RT}, IP)
                        ' Tag example: Nachname|Anschrift; the part after "|" names the card and
                        ' is what ListFeld_SelectbyMenu searches for.
                        LI1.Tag = DF1 & "|" & DF2
                        LI1.UseItemStyleForSubItems = False
                        ListFeld.Items.AddRange(New ListViewItem() {LI1})
                    Next
                Case "Links"
                    If Grund.RKarte(I).iCheck Then
                        ' Counter value 1 has no case, so DF1 stays empty and the test below skips
                        ' it; only the Ordner and Tags rows are added.
                        For I1 = 1 To 3
                            RT = ""
                            DF1 = ""
                            DF2 = ""
                            IP = Grund.RKarte(I).Image
                            Select Case I1
                                Case 2
                                    RT = "Ordner"
                                    DF1 = "Ordner"
                                    DF2 = "Links"
                                Case 3
                                    RT = "Tags"
                                    DF1 = "Tags"
                                    DF2 = "Links"
                            End Select
                            If DF1 <> "" Then
                                LI1 = New ListViewItem(New String() {RT}, IP)
                                LI1.Tag = DF1 & "|" & DF2
                                LI1.UseItemStyleForSubItems = False
                                ListFeld.Items.AddRange(New ListViewItem() {LI1})
                            End If
                        Next
                    End If
                Case "Privat"
                    If Grund.RKarte(I).iCheck Then
                        For I1 = 20 To 24
                            RT = ""
                            DF1 = ""
                            DF2 = ""
                            IP = Grund.RKarte(I).Image
                            Select Case I1
                                Case 20
                                    RT = "Telefon"
                                    DF1 = "pTelefon"
                                    DF2 = "Privat"
                                Case 21
                                    RT = "Mobil"
                                    DF1 = "pMobil"
                                    DF2 = "Privat"
                                Case 22
                                    RT = "Fax"
                                    DF1 = "pFax"
                                    DF2 = "Privat"
                                Case 23
                                    RT = "E-Mail"
                                    DF1 = "pEmail"
                                    DF2 = "Privat"
                                Case 24
                                    RT = "Webseite"
                                    DF1 = "pWebsite"
                                    DF2 = "Privat"
                            End Select
                            LI1 = New ListViewItem(New String() {RT}, IP)
                            LI1.Tag = DF1 & "|" & DF2
                            LI1.UseItemStyleForSubItems = False
                            ListFeld.Items.AddRange(New ListViewItem() {LI1})
                        Next
                    End If
                Case "Geschäftlich"
                    If Grund.RKarte(I).iCheck Then
                        ' Geschäftlich adds eleven rows (30 to 40); the Bank loop below also
                        ' starts at 40, which causes no clash because each card has its own
                        ' Select.
                        For I1 = 30 To 40
                            RT = ""
                            DF1 = ""
                            DF2 = ""
                            IP = Grund.RKarte(I).Image
                            Select Case I1
                                Case 30
                                    RT = "Firma"
                                    DF1 = "gFirma"
                                    DF2 = "Geschäftlich"
                                Case 31
                                    RT = "Abteilung/Büro"
                                    DF1 = "gAbteilung"
                                    DF2 = "Geschäftlich"
                                Case 32
                                    RT = "Straße, Nr."
                                    DF1 = "gStrasseNr"
                                    DF2 = "Geschäftlich"
                                Case 33
                                    RT = "Postfach"
                                    DF1 = "Postfach"
                                    DF2 = "Geschäftlich"
                                Case 34
                                    RT = "PLZ"
                                    DF1 = "Postfach_PLZ"
                                    DF2 = "Geschäftlich"
                                Case 35
                                    RT = "Ort"
                                    DF1 = "Postfach_ORT"
                                    DF2 = "Geschäftlich"
                                Case 36
                                    RT = "Telefon"
                                    DF1 = "gTelefon"
                                    DF2 = "Geschäftlich"
                                Case 37
                                    RT = "Mobil"
                                    DF1 = "gMobil"
                                    DF2 = "Geschäftlich"
                                Case 38
                                    RT = "Fax"
                                    DF1 = "gFax"
                                    DF2 = "Geschäftlich"
                                Case 39
                                    RT = "E-Mail"
                                    DF1 = "gEmail"
                                    DF2 = "Geschäftlich"
                                Case 40
                                    RT = "Webseite"
                                    DF1 = "gWebsite"
                                    DF2 = "Geschäftlich"
                            End Select
                            LI1 = New ListViewItem(New String() {RT}, IP)
                            LI1.Tag = DF1 & "|" & DF2
                            LI1.UseItemStyleForSubItems = False
                            ListFeld.Items.AddRange(New ListViewItem() {LI1})
                        Next
                    End If
                Case "Bank"
                    If Grund.RKarte(I).iCheck Then
                        For I1 = 40 To 45
                            RT = ""
                            DF1 = ""
                            DF2 = ""
                            IP = Grund.RKarte(I).Image
                            Select Case I1
                                Case 40
                                    RT = "IBAN"
                                    DF1 = "IBAN"
                                    DF2 = "Bank"
                                Case 41
                                    RT = "BIC"
                                    DF1 = "BIC"
                                    DF2 = "Bank"
                                Case 42
                                    RT = "Geldinstitut"
                                    DF1 = "Geldinstitut"
                                    DF2 = "Bank"
                                Case 43
                                    RT = "Mandat"
                                    DF1 = "Mandat"
                                    DF2 = "Bank"
                                Case 44
                                    RT = "BLZ"
                                    DF1 = "BLZ"
                                    DF2 = "Bank"
                                Case 45
                                    RT = "Konto Nr."
                                    DF1 = "Konto"
                                    DF2 = "Bank"
                            End Select
                            LI1 = New ListViewItem(New String() {RT}, IP)
                            LI1.Tag = DF1 & "|" & DF2
                            LI1.UseItemStyleForSubItems = False
                            ListFeld.Items.AddRange(New ListViewItem() {LI1})
                        Next
                    End If
                Case "Sonstiges"
                    If Grund.RKarte(I).iCheck Then
                        For I1 = 50 To 55
                            RT = ""
                            DF1 = ""
                            DF2 = ""
                            IP = Grund.RKarte(I).Image
                            Select Case I1
                                Case 50
                                    RT = "Geburtsname"
                                    DF1 = "Geburtsname"
                                    DF2 = "Sonstiges"
                                Case 51
                                    RT = "Geburtsort"
                                    DF1 = "Geburtsort"
                                    DF2 = "Sonstiges"
                                Case 52
                                    RT = "Geburtstag"
                                    DF1 = "Geburtstag"
                                    DF2 = "Sonstiges"
                                Case 53
                                    RT = "Geschlecht"
                                    DF1 = "Geschlecht"
                                    DF2 = "Sonstiges"
                                Case 54
                                    RT = "Verstorben †"
                                    DF1 = "Todestag"
                                    DF2 = "Sonstiges"
                                Case 55
                                    RT = "Bemerkung"
                                    DF1 = "Bemerkung"
                                    DF2 = "Sonstiges"
                            End Select
                            LI1 = New ListViewItem(New String() {RT}, IP)
                            LI1.Tag = DF1 & "|" & DF2
                            LI1.UseItemStyleForSubItems = False
                            ListFeld.Items.AddRange(New ListViewItem() {LI1})
                        Next
                    End If
                ' A card whose iName carries the suffix "(ausgeblendet)" yields the same rows and
                ' the same card name Zusatz-A in Tag as the plain card, so menu selection treats
                ' both alike.
                Case "Zusatz-A", "Zusatz-A (ausgeblendet)"
                    If Grund.RKarte(I).iCheck Then
                        For I1 = 100 To 105
                            RT = ""
                            DF1 = ""
                            DF2 = ""
                            IP = Grund.RKarte(I).Image
                            Select Case I1
                                Case 100
                                    ' The label comes from the configured field name
                                    ' Grund.DataFeldBez1 with trailing colons removed, e.g.
                                    ' "Kundennr.:" becomes "Kundennr."; Feld1 to Feld6 belong to
                                    ' Zusatz-A.
                                    RT = Grund.DataFeldBez1.TrimEnd(":")
                                    DF1 = "Feld1"
                                    DF2 = "Zusatz-A"
                                Case 101
                                    RT = Grund.DataFeldBez2.TrimEnd(":")
                                    DF1 = "Feld2"
                                    DF2 = "Zusatz-A"
                                Case 102
                                    RT = Grund.DataFeldBez3.TrimEnd(":")
                                    DF1 = "Feld3"
                                    DF2 = "Zusatz-A"
                                Case 103
                                    RT = Grund.DataFeldBez4.TrimEnd(":")
                                    DF1 = "Feld4"
                                    DF2 = "Zusatz-A"
                                Case 104
                                    RT = Grund.DataFeldBez5.TrimEnd(":")
                                    DF1 = "Feld5"
                                    DF2 = "Zusatz-A"
                                Case 105
                                    RT = Grund.DataFeldBez6.TrimEnd(":")
                                    DF1 = "Feld6"
                                    DF2 = "Zusatz-A"
                            End Select
                            LI1 = New ListViewItem(New String() {RT}, IP)
                            LI1.Tag = DF1 & "|" & DF2
                            LI1.UseItemStyleForSubItems = False
                            ListFeld.Items.AddRange(New ListViewItem() {LI1})
                        Next

                    End If
                ' Same pattern as Zusatz-A, for Feld7 to Feld12 with labels from DataFeldBez7 to
                ' DataFeldBez12.
                Case "Zusatz-B", "Zusatz-B (ausgeblendet)"
                    If Grund.RKarte(I).iCheck Then
                        For I1 = 200 To 205
                            RT = ""
                            DF1 = ""
                            DF2 = ""
                            IP = Grund.RKarte(I).Image
                            Select Case I1
                                Case 200
                                    RT = Grund.DataFeldBez7.TrimEnd(":")
                                    DF1 = "Feld7"
                                    DF2 = "Zusatz-B"
                                Case 201
                                    RT = Grund.DataFeldBez8.TrimEnd(":")
                                    DF1 = "Feld8"
                                    DF2 = "Zusatz-B"
                                Case 202
                                    RT = Grund.DataFeldBez9.TrimEnd(":")
                                    DF1 = "Feld9"
                                    DF2 = "Zusatz-B"
                                Case 203
                                    RT = Grund.DataFeldBez10.TrimEnd(":")
                                    DF1 = "Feld10"
                                    DF2 = "Zusatz-B"
                                Case 204
                                    RT = Grund.DataFeldBez11.TrimEnd(":")
                                    DF1 = "Feld11"
                                    DF2 = "Zusatz-B"
                                Case 205
                                    RT = Grund.DataFeldBez12.TrimEnd(":")
                                    DF1 = "Feld12"
                                    DF2 = "Zusatz-B"
                            End Select
                            LI1 = New ListViewItem(New String() {RT}, IP)
                            LI1.Tag = DF1 & "|" & DF2
                            LI1.UseItemStyleForSubItems = False
                            ListFeld.Items.AddRange(New ListViewItem() {LI1})
                        Next

                    End If
                ' Same pattern again, for Feld13 to Feld18 with labels from DataFeldBez13 to
                ' DataFeldBez18.
                Case "Zusatz-C", "Zusatz-C (ausgeblendet)"
                    If Grund.RKarte(I).iCheck Then
                        For I1 = 300 To 305
                            RT = ""
                            DF1 = ""
                            DF2 = ""
                            IP = Grund.RKarte(I).Image
                            Select Case I1
                                Case 300
                                    RT = Grund.DataFeldBez13.TrimEnd(":")
                                    DF1 = "Feld13"
                                    DF2 = "Zusatz-C"
                                Case 301
                                    RT = Grund.DataFeldBez14.TrimEnd(":")
                                    DF1 = "Feld14"
                                    DF2 = "Zusatz-C"
                                Case 302
                                    RT = Grund.DataFeldBez15.TrimEnd(":")
                                    DF1 = "Feld15"
                                    DF2 = "Zusatz-C"
                                Case 303
                                    RT = Grund.DataFeldBez16.TrimEnd(":")
                                    DF1 = "Feld16"
                                    DF2 = "Zusatz-C"
                                Case 304
                                    RT = Grund.DataFeldBez17.TrimEnd(":")
                                    DF1 = "Feld17"
                                    DF2 = "Zusatz-C"
                                Case 305
                                    RT = Grund.DataFeldBez18.TrimEnd(":")
                                    DF1 = "Feld18"
                                    DF2 = "Zusatz-C"
                            End Select
                            LI1 = New ListViewItem(New String() {RT}, IP)
                            LI1.Tag = DF1 & "|" & DF2
                            LI1.UseItemStyleForSubItems = False
                            ListFeld.Items.AddRange(New ListViewItem() {LI1})
                        Next

                    End If
            End Select
        Next
        ' The first column gets a fixed width of 120 instead of being sized to its content.
        ListFeld.Columns.Item(0).Width = 120
        ' List_Chance is not raised here, so each newly checked row fires ListFeld_ItemChecked and
        ' with it ButS_Enabled.
        For I = 0 To ListFeld.Items.Count - 1
            ListFeld.Items.Item(I).Checked = True
        Next
        ListFeld.EndUpdate()
        ' Row 0 is an Anschrift row only when the first listed card in Grund.RKarte is Anschrift;
        ' the call below moves the selection to the first Anschrift row anyway.
        ListFeld.Items(0).Selected = True
        ListFeld.Items(0).Focused = True
        ListFeld.Items(0).EnsureVisible()
        ' Leaves checked only rows whose Tag contains "|Anschrift" and selects the first of them.
        ListFeld_SelectbyMenu("Anschrift")
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Check changes made inside ListFeld_SelectbyMenu are ignored here; that method calls
    ''' ButS_Enabled once when it is done.
    ''' </summary>
    Private Sub ListFeld_ItemChecked(ByVal sender As System.Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListFeld.ItemChecked
        If Not List_Chance Then
            ButS_Enabled()
        End If
    End Sub

    ''' <summary>
    ''' Sets the check marks of ListFeld by mode KN and then selects, focuses and scrolls to one
    ''' row: 0 checks only the rows of card RegStr, 1 checks all, 2 inverts all, 3 checks only the
    ''' private and business phone, mobile and fax rows, and any other KN changes no checks. LFS
    ''' holds the 1-based index of the first row concerned, 0 meaning none, in which case row 0 is
    ''' used.
    ''' </summary>
    Private Sub ListFeld_SelectbyMenu(ByVal RegStr As String, Optional KN As Integer = 0)
        Dim I, LFS As Integer
        ' Raised for the whole method so ListFeld_ItemChecked and ListGrp_ItemChecked skip their
        ' work while check marks change; it is lowered only after the final ButS_Enabled.
        List_Chance = True
        Select Case KN
            Case 0
                For I = 0 To ListFeld.Items.Count - 1
                    ' The match is a substring test on "|" plus RegStr, so a prefix such as
                    ' "Zusatz" would match the rows of Zusatz-A, Zusatz-B and Zusatz-C alike.
                    If CStr(ListFeld.Items.Item(I).Tag).Contains("|" & RegStr) Then
                        ListFeld.Items.Item(I).Checked = True
                        ' Example: the first match at index 8 sets LFS to 9, and row 8 is selected
                        ' below.
                        If LFS = 0 Then LFS = I + 1
                    Else
                        ListFeld.Items.Item(I).Checked = False
                    End If
                Next
            Case 1
                For I = 0 To ListFeld.Items.Count - 1
                    ListFeld.Items.Item(I).Checked = True
                    If LFS = 0 Then LFS = I + 1
                Next
            Case 2
                For I = 0 To ListFeld.Items.Count - 1
                    ' Rows are flipped; LFS marks the first row that was checked before and is now
                    ' unchecked.
                    If ListFeld.Items.Item(I).Checked Then
                        ListFeld.Items.Item(I).Checked = False
                        If LFS = 0 Then LFS = I + 1
                    Else
                        ListFeld.Items.Item(I).Checked = True
                    End If
                Next
            Case 3
                For I = 0 To ListFeld.Items.Count - 1
                    Dim TV As Integer
                    TV = 0
                    ' TV counts the matching field names; any count above 0 checks the row, so the
                    ' six tests act as one OR.
                    If CStr(ListFeld.Items.Item(I).Tag).Contains("pTelefon") Then TV = TV + 1
                    If CStr(ListFeld.Items.Item(I).Tag).Contains("pMobil") Then TV = TV + 1
                    If CStr(ListFeld.Items.Item(I).Tag).Contains("pFax") Then TV = TV + 1
                    If CStr(ListFeld.Items.Item(I).Tag).Contains("gTelefon") Then TV = TV + 1
                    If CStr(ListFeld.Items.Item(I).Tag).Contains("gMobil") Then TV = TV + 1
                    If CStr(ListFeld.Items.Item(I).Tag).Contains("gFax") Then TV = TV + 1
                    If TV > 0 Then
                        ListFeld.Items.Item(I).Checked = True
                        If LFS = 0 Then LFS = I + 1
                    Else
                        ListFeld.Items.Item(I).Checked = False
                    End If
                Next
        End Select
        ' Without a hit, the selection falls back to row 0.
        If LFS > 0 Then
            ListFeld.Items.Item(LFS - 1).Selected = True
            ListFeld.Items.Item(LFS - 1).Focused = True
            ListFeld.EnsureVisible(LFS - 1)
        Else
            ListFeld.Items(0).Selected = True
            ListFeld.Items(0).Focused = True
            ListFeld.EnsureVisible(0)
        End If
        ButS_Enabled()
        List_Chance = False
    End Sub

    ''' <summary>
    ''' On selection the row's Tag gives EIndex, the record index into Grund.DATA, and its position
    ''' gives FIndex, the 1-based index into FoundFL. Both are range-checked against FFAnz and
    ''' Grund.DataSumme before Form1 is asked to select the tree node keyed by the record's GRA and
    ''' BEZ, passing the row's third column text and FoundFL(FIndex).TFeld. On deselection both
    ''' indices go back to 0.
    ''' </summary>
    Private Sub ListE_ItemSelectionChanged(ByVal sender As System.Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListE.ItemSelectionChanged
        If e.IsSelected Then
            EIndex = e.Item.Tag
            FIndex = e.ItemIndex + 1
            If FIndex > 0 And FIndex <= FFAnz Then
                If EIndex > 0 And EIndex <= Grund.DataSumme Then
                    If PrintON Then Form1.Print_Close()
                    Dim TREE_Key As String
                    TREE_Key = Grund.DATA(EIndex).GRA & AddBackS(Grund.DATA(EIndex).BEZ)
                    Form1.Tree_SelectbyKEY_Form99(TREE_Key, ListE.Items(FIndex - 1).SubItems(2).Text, FoundFL(FIndex).TFeld)
                End If
            End If
        Else
            EIndex = 0
            FIndex = 0
        End If
        ' Runs on selection and deselection alike, after EIndex and FIndex have been updated.
        ToolS_Print_Visible()
    End Sub

    ''' <summary>
    ''' No_ButE_Enabled lets other code change ListE check marks without a button refresh for each
    ''' row.
    ''' </summary>
    Private Sub ListE_ItemChecked(ByVal sender As System.Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListE.ItemChecked
        If Not No_ButE_Enabled Then ButE_Enabled()
    End Sub

    ''' <summary>
    ''' SetMenuC tells which combo box last had focus: 1 for ComboS, 2 for ComboE. Cut and Copy are
    ''' enabled only while that box has selected text, Paste only while the clipboard holds text;
    ''' for any other SetMenuC value the items keep their last state.
    ''' </summary>
    Private Sub ContextC_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextC.Opening
        Select Case SetMenuC
            Case 1
                If ComboS.SelectedText <> "" Then
                    ContextC_Cut.Enabled = True
                    ContextC_Copy.Enabled = True
                Else
                    ContextC_Cut.Enabled = False
                    ContextC_Copy.Enabled = False
                End If
                If Clipboard.ContainsText Then
                    ContextC_Paste.Enabled = True
                Else
                    ContextC_Paste.Enabled = False
                End If
            Case 2
                If ComboE.SelectedText <> "" Then
                    ContextC_Cut.Enabled = True
                    ContextC_Copy.Enabled = True
                Else
                    ContextC_Cut.Enabled = False
                    ContextC_Copy.Enabled = False
                End If
                If Clipboard.ContainsText Then
                    ContextC_Paste.Enabled = True
                Else
                    ContextC_Paste.Enabled = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' SetMenuC is not reset when focus leaves, so the menu acts on whichever combo box had focus
    ''' last.
    ''' </summary>
    Private Sub ComboS_GotFocus(sender As Object, e As System.EventArgs) Handles ComboS.GotFocus
        SetMenuC = 1
    End Sub

    Private Sub ComboE_GotFocus(sender As Object, e As System.EventArgs) Handles ComboE.GotFocus
        SetMenuC = 2
    End Sub

    ''' <summary>
    ''' Moves the selected text of the target combo box to the clipboard; the non-empty test matters
    ''' because Clipboard.SetText raises an error for an empty string.
    ''' </summary>
    Private Sub ContextC_Cut_Click(sender As System.Object, e As System.EventArgs) Handles ContextC_Cut.Click
        Dim Selected_TXT As String
        ' Clipboard errors, such as the clipboard being held by another program, are skipped.
        On Error Resume Next
        Select Case SetMenuC
            Case 1
                If ComboS.Text <> "" Then
                    Selected_TXT = ComboS.SelectedText
                    If Selected_TXT <> "" Then
                        Clipboard.SetText(Selected_TXT)
                        ' Assigning an empty SelectedText deletes the selection from the box.
                        ComboS.SelectedText = ""
                    End If
                End If
            Case 2
                If ComboE.Text <> "" Then
                    Selected_TXT = ComboE.SelectedText
                    If Selected_TXT <> "" Then
                        Clipboard.SetText(Selected_TXT)
                        ComboE.SelectedText = ""
                    End If
                End If
        End Select
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Copies the selected text, or the whole text of the box when nothing is selected; an empty
    ''' box copies nothing.
    ''' </summary>
    Private Sub ContextC_Copy_Click(sender As System.Object, e As System.EventArgs) Handles ContextC_Copy.Click
        Dim Selected_TXT As String
        On Error Resume Next
        Select Case SetMenuC
            Case 1
                If ComboS.Text <> "" Then
                    Selected_TXT = ComboS.SelectedText
                    If Selected_TXT <> "" Then
                        Clipboard.SetText(Selected_TXT)
                    Else
                        Clipboard.SetText(ComboS.Text)
                    End If
                End If
            Case 2
                If ComboE.Text <> "" Then
                    Selected_TXT = ComboE.SelectedText
                    If Selected_TXT <> "" Then
                        Clipboard.SetText(Selected_TXT)
                    Else
                        Clipboard.SetText(ComboE.Text)
                    End If
                End If
        End Select
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Inserts clipboard text at the caret of the target combo box, or over its selection, and then
    ''' puts the caret right after the inserted text.
    ''' </summary>
    Private Sub ContextC_Paste_Click(sender As System.Object, e As System.EventArgs) Handles ContextC_Paste.Click
        Dim STR_Clipboard, STR_ORG As String
        Dim CURS As Integer
        On Error Resume Next
        Select Case SetMenuC
            Case 1
                If Clipboard.ContainsText Then
                    With ComboS
                        STR_Clipboard = Clipboard.GetText()
                        If STR_Clipboard <> "" Then
                            STR_ORG = .Text
                            ' CURS is the 0-based caret position, or the start of the selection,
                            ' read before .Text changes, because assigning .Text resets the caret.
                            CURS = .SelectionStart
                            If .Text.Length = 0 Then
                                .Text = STR_Clipboard
                            Else
                                If .SelectionLength = 0 Then
                                    If CURS = 0 Then
                                        .Text = STR_Clipboard & .Text
                                    Else
                                        ' Mid is 1-based: Mid(.Text, 1, CURS) takes the first CURS
                                        ' characters and Mid(.Text, CURS + 1, ...) the rest.
                                        ' Example: Text "abcd", CURS 2, clipboard "XY" gives
                                        ' "abXYcd", and the caret is then set to 2 + 2 = 4, right
                                        ' after "XY".
                                        .Text = Mid(.Text, 1, CURS) & STR_Clipboard & Mid(.Text, CURS + 1, .Text.Length - CURS)
                                    End If
                                Else
                                    ' With a selection, assigning SelectedText replaces it; since
                                    ' CURS is the selection start, the caret still ends after the
                                    ' pasted text.
                                    .SelectedText = STR_Clipboard
                                End If
                            End If
                            .SelectionStart = CURS + STR_Clipboard.Length
                        End If
                    End With
                End If
            ' Same steps for ComboE.
            Case 2
                If Clipboard.ContainsText Then
                    With ComboE
                        STR_Clipboard = Clipboard.GetText()
                        If STR_Clipboard <> "" Then
                            STR_ORG = .Text
                            CURS = .SelectionStart
                            If .Text.Length = 0 Then
                                .Text = STR_Clipboard
                            Else
                                If .SelectionLength = 0 Then
                                    If CURS = 0 Then
                                        .Text = STR_Clipboard & .Text
                                    Else
                                        .Text = Mid(.Text, 1, CURS) & STR_Clipboard & Mid(.Text, CURS + 1, .Text.Length - CURS)
                                    End If
                                Else
                                    .SelectedText = STR_Clipboard
                                End If
                            End If
                            .SelectionStart = CURS + STR_Clipboard.Length
                        End If
                    End With
                End If
        End Select
        On Error GoTo 0
    End Sub
End Class
