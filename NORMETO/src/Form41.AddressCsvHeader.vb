Imports System.IO.Compression
Imports Microsoft

Partial Public Class Form41
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the CSV header line csvZeile and fills fRead with one entry per column: BEZ is the
    ''' header text, and IND is the proposed fWrite index, or 0 for none. It then lists the
    ''' proposals in ListCSV. The result is True only when the header yields at least two columns
    ''' and Err.Number is not above zero at the end. The function also rewrites rAnz, fRead, wAnz,
    ''' fWrite and the items of ComboFeld and ListCSV, and it may store default labels in Grund.
    ''' </summary>
    Private Function FirstLineSet_CSV_Default(ByVal csvZeile As String) As Boolean

        ' With Resume Next, a failing statement is skipped and the next one runs. A fault halfway
        ' through therefore leaves fRead and ListCSV partly built instead of aborting. The only
        ' trace is Err.Number, checked just before returning.
        On Error Resume Next

        ' Reused by every loop with a different meaning: the character position in csvZeile, then
        ' the fWrite slot while filling the combo, then the fRead column while matching, and last
        ' the 0-based list position in the duplicate pass. Each loop sets it afresh, so no value
        ' carries over from one loop to the next.
        Dim n As Integer
        ' Holds the match result of the exact-match scan, 0 for none or the matched slot
        ' otherwise. Later it is the inner 0-based list position in the duplicate pass.
        Dim k As Integer
        ' The fWrite slot under test in the exact-match scan. After a match, the list item built
        ' below reads fWrite at this index.
        Dim m As Integer
        ' A local column counter that restarts at 0 on every call. The column-count test reads it
        ' together with rAnz.
        Dim nz As Integer
        ' Holds one character of csvZeile at a time as a String, so it can be appended to spalte
        ' and compared with TrennZeichen directly.
        Dim original As String = ""
        ' Collects the characters of the column being read. It starts empty on each call and is
        ' emptied after every stored column, so text never carries over from one column into the
        ' next.
        Dim spalte As String = ""
        Dim bestanden As Boolean

        ' bestanden is cleared only by the column-count check or by a recorded error.
        bestanden = True
        ' The text box shows the field FirstLine, not the parameter csvZeile, with every
        ' TrennZeichen widened to three spaces. The parsing below reads only csvZeile.
        Text_CSVdat.Text = FirstLine.Replace(TrennZeichen, "   ")
        ' The field editor is emptied and left disabled; nothing in this function enables
        ' ComboFeld again.
        ComboFeld.Enabled = False
        ' Cleared together with ComboFeld so that no value from an earlier header stays visible
        ' while the new columns are loaded.
        TextFeld.Text = ""
        ' Only the text is cleared here, not ComboFeld's items. They are replaced further down if
        ' the header passes the column-count check, and emptied in the rejection branch otherwise.
        ComboFeld.Text = ""
        ' rAnz is not declared in this function, so it keeps the column count after the function
        ' returns. Resetting it first makes the growth below start again at slot 1.
        rAnz = 0
        ' This discards the columns of any earlier header. Element 0 stays unused: columns are
        ' stored from index 1, and rAnz always equals the highest filled index.
        ReDim fRead(0)

        ' nz is already 0 from its declaration. Setting it again keeps the counter's start next to
        ' the loop that raises it.
        nz = 0
        ' The header is walked one character at a time with the 1-based Mid. Because Mid returns a
        ' single character, only a one-character TrennZeichen can ever split a column. Quotes are
        ' not handled: a separator inside quotes still splits, and quote characters stay part of
        ' BEZ. A header written as "Name" with its quotes therefore matches nothing. For an empty
        ' csvZeile the loop body never runs, rAnz stays 0, and the function returns False.
        For n = 1 To csvZeile.Length
            ' Worked example: with TrennZeichen ";" and csvZeile "Name;PLZ", positions 1 to 4
            ' build "Name" and position 5 closes column 1. Positions 6 and 7 add "PL", and
            ' position 8, the last, appends "Z" and closes column 2 as "PLZ", which leaves rAnz =
            ' 2.
            original = Mid(csvZeile, n, 1)
            ' Every character except the last either extends the current column or, if it is the
            ' separator, closes it. The last character is handled separately so the final column
            ' is closed even without a trailing separator.
            If n < csvZeile.Length Then
                ' Any character other than the separator extends the current column, spaces and
                ' quote characters included.
                If original <> TrennZeichen Then
                    ' The column text is kept exactly as read, with no trimming. A header " PLZ"
                    ' with a leading space therefore matches neither the fWrite names nor any Case
                    ' below and ends with no proposal.
                    spalte = spalte & original
                Else
                    ' nz and rAnz are always raised together, so both end equal to the column
                    ' count.
                    nz += 1
                    ' Raising rAnz first makes it the index of the new slot, so the following
                    ' ReDim grows fRead by exactly one element.
                    rAnz += 1
                    ' Preserve keeps the columns already read while the array grows by one slot.
                    ReDim Preserve fRead(rAnz)
                    ' Only BEZ is written during parsing. IND is filled later by the matching
                    ' pass, once fWrite has been built.
                    fRead(rAnz).BEZ = spalte
                    ' An empty spalte is stored as it is, so "a;;b" yields the three columns "a",
                    ' "" and "b".
                    spalte = ""
                End If
            Else
                ' A trailing separator is not appended and opens no extra column. "Name;PLZ;" and
                ' "Name;PLZ" both give two columns. "a;;" gives "a" plus an empty second column.
                If original <> TrennZeichen Then
                    ' On the last position a separator character is dropped, and any other
                    ' character completes the column text.
                    spalte = spalte & original
                End If
                ' The final column is closed unconditionally, so a header ending in text still
                ' produces its last entry.
                nz += 1
                ' For a one-character header such as "X", the loop runs once and goes straight to
                ' this branch. It produces a single column "X", which the count check then
                ' rejects.
                rAnz += 1
                ' The final column grows fRead by one element, the same as every column closed by
                ' a separator.
                ReDim Preserve fRead(rAnz)
                fRead(rAnz).BEZ = spalte
                spalte = ""
            End If
        Next

        ' Since nz always equals rAnz, this requires at least two columns. A header with no
        ' separator, such as "Name", gives one column and is rejected. So is ";", which yields a
        ' single empty column.
        If rAnz > 0 And nz > 1 Then

            ' wAnz must equal the highest index assigned in fWrite below. The ReDim, the combo
            ' fill and the exact-match loop all run up to it.
            wAnz = 61

            ' The previous target list is discarded. Element 0 stays unused, so slots run from 1
            ' to wAnz.
            ReDim fWrite(wAnz)
            ' Slots 1..39 are fixed target names. Their positions are the numbers stored in IND
            ' and hard-coded in the synonym table below. They also fix each name's position in
            ' ComboFeld. Inserting or reordering a slot shifts all three out of step.
            fWrite(1) = "Anrede"
            ' "Vorname" in slot 2 is also the target of the table entry "Vornamen", so a header
            ' with either spelling proposes this slot.
            fWrite(2) = "Vorname"
            ' Slot 3 receives the headers "Name", "Namen" and "Nachname". Because "Name" is not an
            ' exempt target, a header "Name;Nachname" keeps "Name" for the first column only, and
            ' the duplicate pass blanks the second.
            fWrite(3) = "Name"
            ' Besides an exact "Ortsteil" header, the table sends "OT" to this slot.
            fWrite(4) = "Ortsteil"
            ' The exact name includes the hyphen and dot, so a header "Straße-Nr." matches here
            ' directly. "Straße", "Strasse" and "Straße (privat)" reach this slot only through the
            ' synonym table.
            fWrite(5) = "Straße-Nr."
            ' The exact-match scan claims a header reading exactly "PLZ" here. "Postleitzahl" and
            ' "Postleitzahl (privat)" reach the same slot through the table.
            fWrite(6) = "PLZ"
            ' Only a header spelled "Wohnort" matches this slot directly. The table sends "Ort"
            ' and "Ort (privat)" here, so the list shows "Wohnort" as their target.
            fWrite(7) = "Wohnort"
            ' "Land/Region" is not exempt from duplicate removal. A header containing both a
            ' "Land" and a "Region" column keeps this target only on the leftmost of them.
            fWrite(8) = "Land/Region"
            ' Both "Plus Code" with a space and "PlusCode" without one end at slot 9.
            fWrite(9) = "Plus Code"
            ' "Telefon" in slot 10 is one of the exempt names, so every column that proposes it
            ' keeps the proposal. The table routes "Rufnummer", "Tel.", "Tel.:", "Tel. privat",
            ' "Telefon (privat)" and the numbered forms here.
            fWrite(10) = "Telefon"
            ' "Mobil" in slot 11 is exempt as well. "Handy", "Mobiltelefon", "Mobilfunknummer" and
            ' the numbered "Mobil 2" to "Mobil 10" all propose it, and every one of them is kept.
            fWrite(11) = "Mobil"
            ' "E-Mail" in slot 12 is exempt. Primary and secondary address headers and the
            ' numbered forms all land here side by side.
            fWrite(12) = "E-Mail"
            ' "Webseite" in slot 13 is exempt. "Internetseite", "Hompage", "WWW" and the numbered
            ' forms all propose it together.
            fWrite(13) = "Webseite"
            fWrite(14) = "Fax"
            ' Slots 15 to 25 hold the business variants, each named with the suffix
            ' "(geschäftlich)"; the table maps the "(dienstlich)" headers onto them.
            fWrite(15) = "Firma (geschäftlich)"
            fWrite(16) = "Abteilung (geschäftlich)"
            ' Only a header spelled exactly like this name proposes slot 17.
            fWrite(17) = "Straße-Nr. (geschäftlich)"
            fWrite(18) = "Postfach (geschäftlich)"
            fWrite(19) = "PLZ (geschäftlich)"
            fWrite(20) = "Ort (geschäftlich)"
            ' "Telefon (geschäftlich)" in slot 21 is exempt. The "dienstlich" variants and the
            ' numbered business telephone headers therefore all keep their proposal.
            fWrite(21) = "Telefon (geschäftlich)"
            fWrite(22) = "Mobil (geschäftlich)"
            fWrite(23) = "E-Mail (geschäftlich)"
            fWrite(24) = "Webseite (geschäftlich)"
            ' "Fax (geschäftlich)" is not exempt. With both "Fax (dienstlich)" and "Fax
            ' (geschäftlich)" present, only the leftmost of those columns keeps this target.
            fWrite(25) = "Fax (geschäftlich)"
            fWrite(26) = "Geldinstitut"
            ' The headers "IBAN" and "Iban" both end at slot 27.
            fWrite(27) = "IBAN"
            fWrite(28) = "BIC"
            fWrite(29) = "Mandat"
            ' Slot 30 receives "BLZ", "Blz" and "Bankleitzahl". Since it is not exempt, only the
            ' leftmost of them keeps the proposal.
            fWrite(30) = "BLZ"
            fWrite(31) = "Konto-Nr."
            ' "Geburtstag" and "Geb.Datum" propose this slot as well as an exact "Geburtsdatum".
            fWrite(32) = "Geburtsdatum"
            fWrite(33) = "Geburtsname"
            fWrite(34) = "Geburtsort"
            ' "Hinweis", "Notizen" and "Bemerkungen" share slot 35 with "Bemerkung". As a
            ' non-exempt target, it stays only on the leftmost such column.
            fWrite(35) = "Bemerkung"
            fWrite(36) = "Ordner"
            fWrite(37) = "Geschlecht"
            fWrite(38) = "Verstorben"
            ' Slot 39 is the last fixed name before the user labels, which start at slot 40.
            fWrite(39) = "Tags"
            ' Empty labels for the 18 user data fields are filled with defaults on Grund before
            ' being copied into fWrite. This gives the combo a visible name for each slot. It also
            ' keeps those fWrite entries non-empty, so a blank CSV header does not exact-match a
            ' target and instead reaches the table with no proposal.
            If Grund.DataFeldBez1 = "" Then Grund.DataFeldBez1 = "Datenfeld Nr.1:"
            ' Each label is tested on its own, so only blank ones get a default and labels the
            ' user has named stay unchanged. The defaults end in a colon, so an exact header match
            ' needs the colon too, for example "Datenfeld Nr.2:".
            If Grund.DataFeldBez2 = "" Then Grund.DataFeldBez2 = "Datenfeld Nr.2:"
            If Grund.DataFeldBez3 = "" Then Grund.DataFeldBez3 = "Datenfeld Nr.3:"
            If Grund.DataFeldBez4 = "" Then Grund.DataFeldBez4 = "Datenfeld Nr.4:"
            If Grund.DataFeldBez5 = "" Then Grund.DataFeldBez5 = "Datenfeld Nr.5:"
            If Grund.DataFeldBez6 = "" Then Grund.DataFeldBez6 = "Datenfeld Nr.6:"
            If Grund.DataFeldBez7 = "" Then Grund.DataFeldBez7 = "Datenfeld Nr.7:"
            If Grund.DataFeldBez8 = "" Then Grund.DataFeldBez8 = "Datenfeld Nr.8:"
            If Grund.DataFeldBez9 = "" Then Grund.DataFeldBez9 = "Datenfeld Nr.9:"
            If Grund.DataFeldBez10 = "" Then Grund.DataFeldBez10 = "Datenfeld Nr.10:"
            If Grund.DataFeldBez11 = "" Then Grund.DataFeldBez11 = "Datenfeld Nr.11:"
            If Grund.DataFeldBez12 = "" Then Grund.DataFeldBez12 = "Datenfeld Nr.12:"
            If Grund.DataFeldBez13 = "" Then Grund.DataFeldBez13 = "Datenfeld Nr.13:"
            If Grund.DataFeldBez14 = "" Then Grund.DataFeldBez14 = "Datenfeld Nr.14:"
            If Grund.DataFeldBez15 = "" Then Grund.DataFeldBez15 = "Datenfeld Nr.15:"
            If Grund.DataFeldBez16 = "" Then Grund.DataFeldBez16 = "Datenfeld Nr.16:"
            If Grund.DataFeldBez17 = "" Then Grund.DataFeldBez17 = "Datenfeld Nr.17:"
            ' After this block all 18 labels are non-empty, whatever Grund held before the call.
            If Grund.DataFeldBez18 = "" Then Grund.DataFeldBez18 = "Datenfeld Nr.18:"
            ' Slots 40..57 carry the user-defined labels, so their names change with Grund. The
            ' synonym table has no entries for them, so they are reached only by an exact header
            ' match.
            fWrite(40) = Grund.DataFeldBez1
            ' Label number i goes to slot 39 + i: DataFeldBez2 lands in slot 41, DataFeldBez18 in
            ' slot 57.
            fWrite(41) = Grund.DataFeldBez2
            fWrite(42) = Grund.DataFeldBez3
            fWrite(43) = Grund.DataFeldBez4
            fWrite(44) = Grund.DataFeldBez5
            fWrite(45) = Grund.DataFeldBez6
            fWrite(46) = Grund.DataFeldBez7
            fWrite(47) = Grund.DataFeldBez8
            fWrite(48) = Grund.DataFeldBez9
            fWrite(49) = Grund.DataFeldBez10
            fWrite(50) = Grund.DataFeldBez11
            fWrite(51) = Grund.DataFeldBez12
            fWrite(52) = Grund.DataFeldBez13
            fWrite(53) = Grund.DataFeldBez14
            fWrite(54) = Grund.DataFeldBez15
            fWrite(55) = Grund.DataFeldBez16
            fWrite(56) = Grund.DataFeldBez17
            ' Slot 57 is the last user slot. The fixed names continue at slot 58.
            fWrite(57) = Grund.DataFeldBez18
            ' Slots 58..61 are fixed names again. "Ort (Gruppe)" in slot 60 has no synonym and is
            ' proposed only for a header spelled exactly that way.
            fWrite(58) = "Datensatz"
            fWrite(59) = "Gruppe"
            fWrite(60) = "Ort (Gruppe)"
            ' The highest slot is 61 and equals wAnz, so the combo fill and the exact-match scan
            ' both stop here.
            fWrite(61) = "Status"

            ' The combo is rebuilt on every call, so changed user labels appear in it.
            ComboFeld.Items.Clear()
            ' "keine" occupies position 0. As a result, a combo index equals the fWrite index of
            ' the same name, and position 0 lines up with IND = 0, meaning no target.
            ComboFeld.Items.Add("keine")
            ' The loop adds 61 names after "keine", giving 62 combo items.
            For n = 1 To wAnz
                ComboFeld.Items.Add(fWrite(n))
            Next

            ' Redrawing is suspended while one item per column is added. The matching EndUpdate
            ' comes after the duplicate pass.
            ListCSV.BeginUpdate()
            ' The old items are removed only after BeginUpdate, so the emptied list is not redrawn
            ' before the new items arrive.
            ListCSV.Items.Clear()
            ' Exactly one list item is added per column, in column order, whichever branch runs.
            ' The duplicate pass below relies on this: list position i belongs to fRead(i + 1).
            For n = 1 To rAnz
                ' k stays 0 unless a target name equals the header exactly.
                k = 0
                ' Each column is compared against the 61 names in slot order, at most 61 string
                ' comparisons per column. The scan stops at the first equal name.
                For m = 1 To wAnz
                    ' Exact matches are tried before the synonym table and scan the slots in
                    ' ascending order, so the lowest matching slot wins. A user label in slots
                    ' 40..57 that equals a synonym such as "Ort" claims that column before the
                    ' table could map it to slot 7.
                    If fRead(n).BEZ = fWrite(m) Then
                        ' IND holds the fWrite index of the proposed target; 0 means none.
                        fRead(n).IND = m
                        ' k receives the slot so the test after the loop can tell a match (1 to
                        ' 61) from no match (0).
                        k = m
                        Exit For
                    End If
                Next

                ' On this branch the shown target has the same text as the header itself, because
                ' the match required fRead(n).BEZ = fWrite(m).
                If k > 0 Then
                    ' fWrite(m) is read only on this branch. Here Exit For has left m at the
                    ' matching slot, and k equals m. After a full pass with no match, m would be
                    ' wAnz + 1, one past the end of fWrite.
                    Dim lvi As New ListViewItem(New String() {fRead(n).BEZ, fWrite(m)}, 0)
                    ' Tag records the fRead index of the column, so each list item can be traced
                    ' back to its entry.
                    lvi.Tag = n
                    ' AddRange with a one-element array adds just this item. Every branch below
                    ' uses the same pattern.
                    ListCSV.Items.AddRange(New ListViewItem() {lvi})
                Else

                    ' Only headers without an exact fWrite match reach this table. Each Case
                    ' stores an fWrite slot number in IND and shows the name at that slot. These
                    ' numbers are hard-coded, so they must follow any change to the slot order
                    ' above.
                    Select Case fRead(n).BEZ
                        ' Select Case compares the whole header text with each listed value.
                        ' "Telefon 11", or "Ort" with a trailing space, therefore falls through to
                        ' Case Else.
                        Case "Vornamen"
                            ' "Vornamen" proposes slot 2, Vorname. "Namen" and "Nachname" below
                            ' propose slot 3.
                            Dim lvi3 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(2)}, 0)
                            lvi3.Tag = n
                            ' IND and the shown name are written separately, so the number here
                            ' must equal the fWrite index used for the item. The duplicate pass
                            ' reads only the shown text.
                            fRead(n).IND = 2
                            ListCSV.Items.AddRange(New ListViewItem() {lvi3})
                        Case "Namen"
                            ' Each Case block is its own scope, so the same variable name can be
                            ' declared again here. The 0 after the string array is the image
                            ' index, identical in every branch.
                            Dim lvi3 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(3)}, 0)
                            lvi3.Tag = n
                            fRead(n).IND = 3
                            ListCSV.Items.AddRange(New ListViewItem() {lvi3})
                        ' Worked example: for the header "Name;Nachname", column 1 exact-matches
                        ' slot 3 and column 2 reaches slot 3 here. The duplicate pass then blanks
                        ' the second, leaving fRead(2).IND = 0.
                        Case "Nachname"
                            Dim lvi3 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(3)}, 0)
                            lvi3.Tag = n
                            fRead(n).IND = 3
                            ListCSV.Items.AddRange(New ListViewItem() {lvi3})
                        ' "OT" proposes slot 4, "Ortsteil". If a file also has an "Ortsteil"
                        ' column, the leftmost of the two keeps the target.
                        Case "OT"
                            Dim lvi4 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(4)}, 0)
                            lvi4.Tag = n
                            fRead(n).IND = 4
                            ListCSV.Items.AddRange(New ListViewItem() {lvi4})
                        Case "Ortsteil"
                            Dim lvi4 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(4)}, 0)
                            lvi4.Tag = n
                            fRead(n).IND = 4
                            ListCSV.Items.AddRange(New ListViewItem() {lvi4})
                        Case "Straße (privat)"
                            Dim lvi5 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(5)}, 0)
                            lvi5.Tag = n
                            fRead(n).IND = 5
                            ListCSV.Items.AddRange(New ListViewItem() {lvi5})
                        ' "Strasse" and "Straße" are separate entries, so both spellings reach
                        ' slot 5.
                        Case "Strasse"
                            Dim lvi5 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(5)}, 0)
                            lvi5.Tag = n
                            fRead(n).IND = 5
                            ListCSV.Items.AddRange(New ListViewItem() {lvi5})
                        Case "Straße"
                            Dim lvi5 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(5)}, 0)
                            lvi5.Tag = n
                            fRead(n).IND = 5
                            ListCSV.Items.AddRange(New ListViewItem() {lvi5})
                        Case "PLZ"
                            Dim lvi6 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(6)}, 0)
                            lvi6.Tag = n
                            fRead(n).IND = 6
                            ListCSV.Items.AddRange(New ListViewItem() {lvi6})
                        ' With both "PLZ" and "Postleitzahl" in one header, the two propose the
                        ' same non-exempt slot 6, and only the leftmost keeps it.
                        Case "Postleitzahl"
                            Dim lvi6 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(6)}, 0)
                            lvi6.Tag = n
                            fRead(n).IND = 6
                            ListCSV.Items.AddRange(New ListViewItem() {lvi6})
                        Case "Postleitzahl (privat)"
                            Dim lvi6 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(6)}, 0)
                            lvi6.Tag = n
                            fRead(n).IND = 6
                            ListCSV.Items.AddRange(New ListViewItem() {lvi6})
                        ' The list shows "Wohnort" as the target for a header "Ort", not the
                        ' header's own text.
                        Case "Ort"
                            Dim lvi7 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(7)}, 0)
                            lvi7.Tag = n
                            fRead(n).IND = 7
                            ListCSV.Items.AddRange(New ListViewItem() {lvi7})
                        Case "Ort (privat)"
                            Dim lvi7 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(7)}, 0)
                            lvi7.Tag = n
                            fRead(n).IND = 7
                            ListCSV.Items.AddRange(New ListViewItem() {lvi7})
                        ' "Land" and "Region" propose the same slot 8 and compete in the duplicate
                        ' pass.
                        Case "Land"
                            Dim lvi8 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(8)}, 0)
                            lvi8.Tag = n
                            fRead(n).IND = 8
                            ListCSV.Items.AddRange(New ListViewItem() {lvi8})
                        Case "Region"
                            Dim lvi8 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(8)}, 0)
                            lvi8.Tag = n
                            fRead(n).IND = 8
                            ListCSV.Items.AddRange(New ListViewItem() {lvi8})
                        Case "Plus Code"
                            Dim lvi9 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(9)}, 0)
                            lvi9.Tag = n
                            fRead(n).IND = 9
                            ListCSV.Items.AddRange(New ListViewItem() {lvi9})
                        ' The spelling without a space is listed separately and maps to slot 9 as
                        ' well.
                        Case "PlusCode"
                            Dim lvi9 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(9)}, 0)
                            lvi9.Tag = n
                            fRead(n).IND = 9
                            ListCSV.Items.AddRange(New ListViewItem() {lvi9})
                        ' All telephone synonyms from here on propose slot 10. They are kept side
                        ' by side, because "Telefon" is exempt from duplicate removal.
                        Case "Rufnummer"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon (privat)"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        ' "Tel.:" with a colon and "Tel." without one are separate entries, since
                        ' only an exact spelling matches.
                        Case "Tel.:"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Tel."
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Tel. privat"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        ' The numbered headers "Telefon 2" to "Telefon 10" all map to slot 10, so
                        ' several columns can propose the same target. That target is exempt from
                        ' the duplicate removal below, which keeps all of them.
                        Case "Telefon 2"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon 3"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon 4"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon 5"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon 6"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon 7"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon 8"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon 9"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        Case "Telefon 10"
                            Dim lvi10 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(10)}, 0)
                            lvi10.Tag = n
                            fRead(n).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {lvi10})
                        ' "Handy" and the following mobile synonyms propose slot 11, "Mobil".
                        Case "Handy"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobilfunknummer"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil (privat)"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobiltelefon"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil-Tel.-Nr."
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        ' "Mobil 2" to "Mobil 10" all propose slot 11. Since "Mobil" is exempt,
                        ' every such column keeps it.
                        Case "Mobil 2"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil 3"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil 4"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil 5"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil 6"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil 7"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil 8"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil 9"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        Case "Mobil 10"
                            Dim lvi11 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(11)}, 0)
                            lvi11.Tag = n
                            fRead(n).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {lvi11})
                        ' The primary address header maps to slot 12, "E-Mail".
                        Case "Primäre E-Mail-Adresse"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        ' Each capitalisation is its own Case entry, so "EMail" and "eMail" are
                        ' listed separately.
                        Case "EMail"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "eMail"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail (privat)"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "Mail"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail Adresse"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        ' "Sekundäre E-Mail-Adresse" shares slot 12 with the primary address. Both
                        ' proposals survive because "E-Mail" is exempt from duplicate removal.
                        Case "Sekundäre E-Mail-Adresse"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        ' Numbered e-mail headers from 2 to 10 all propose slot 12 and are all
                        ' kept side by side.
                        Case "E-Mail 2"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "EMail 2"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "eMail 2"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        ' "Mail2", written without a space, is a separate entry from "E-Mail 2".
                        Case "Mail2"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail 3"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail 4"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail 5"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail 6"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail 7"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail 8"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail 9"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        Case "E-Mail 10"
                            Dim lvi12 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(12)}, 0)
                            lvi12.Tag = n
                            fRead(n).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {lvi12})
                        ' "Internetseite", "Hompage" and "WWW" propose slot 13, "Webseite", each
                        ' only for that exact spelling.
                        Case "Internetseite"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Hompage"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "WWW"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Webseite"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        ' "Webseite 2" to "Webseite 10" all propose slot 13, and because
                        ' "Webseite" is exempt every such column keeps it.
                        Case "Webseite 2"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Webseite 3"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Webseite 4"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Webseite 5"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Webseite 6"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Webseite 7"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Webseite 8"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Webseite 9"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        Case "Webseite 10"
                            Dim lvi13 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(13)}, 0)
                            lvi13.Tag = n
                            fRead(n).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {lvi13})
                        ' Fax-type headers all map to slot 14, which is not exempt. With both
                        ' "Fax" and "Faxnummer" present, only the leftmost column keeps the
                        ' proposal.
                        Case "Faxnummer"
                            Dim lvi14 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(14)}, 0)
                            lvi14.Tag = n
                            fRead(n).IND = 14
                            ListCSV.Items.AddRange(New ListViewItem() {lvi14})
                        Case "Fax (privat)"
                            Dim lvi14 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(14)}, 0)
                            lvi14.Tag = n
                            fRead(n).IND = 14
                            ListCSV.Items.AddRange(New ListViewItem() {lvi14})
                        Case "Fax"
                            Dim lvi14 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(14)}, 0)
                            lvi14.Tag = n
                            fRead(n).IND = 14
                            ListCSV.Items.AddRange(New ListViewItem() {lvi14})
                        Case "Fax-Nummer"
                            Dim lvi14 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(14)}, 0)
                            lvi14.Tag = n
                            fRead(n).IND = 14
                            ListCSV.Items.AddRange(New ListViewItem() {lvi14})
                        ' "Firma" and "Geschäft" propose the business company slot 15.
                        Case "Firma"
                            Dim lvi15 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(15)}, 0)
                            lvi15.Tag = n
                            fRead(n).IND = 15
                            ListCSV.Items.AddRange(New ListViewItem() {lvi15})
                        Case "Geschäft"
                            Dim lvi15 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(15)}, 0)
                            lvi15.Tag = n
                            fRead(n).IND = 15
                            ListCSV.Items.AddRange(New ListViewItem() {lvi15})
                        Case "Firma (geschäftlich)"
                            Dim lvi15 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(15)}, 0)
                            lvi15.Tag = n
                            fRead(n).IND = 15
                            ListCSV.Items.AddRange(New ListViewItem() {lvi15})
                        ' "Abteilung", "Büro" and "Abt.Büro" share the non-exempt slot 16, so only
                        ' the leftmost of them keeps its proposal.
                        Case "Abteilung"
                            Dim lvi16 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(16)}, 0)
                            lvi16.Tag = n
                            fRead(n).IND = 16
                            ListCSV.Items.AddRange(New ListViewItem() {lvi16})
                        Case "Büro"
                            Dim lvi16 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(16)}, 0)
                            lvi16.Tag = n
                            fRead(n).IND = 16
                            ListCSV.Items.AddRange(New ListViewItem() {lvi16})
                        Case "Abt.Büro"
                            Dim lvi16 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(16)}, 0)
                            lvi16.Tag = n
                            fRead(n).IND = 16
                            ListCSV.Items.AddRange(New ListViewItem() {lvi16})
                        Case "Abteilung (geschäftlich)"
                            Dim lvi16 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(16)}, 0)
                            lvi16.Tag = n
                            fRead(n).IND = 16
                            ListCSV.Items.AddRange(New ListViewItem() {lvi16})
                        Case "Straße-Nr. (geschäftlich)"
                            Dim lvi17 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(17)}, 0)
                            lvi17.Tag = n
                            fRead(n).IND = 17
                            ListCSV.Items.AddRange(New ListViewItem() {lvi17})
                        ' "Postfach" proposes slot 18, the business post-office box.
                        Case "Postfach"
                            Dim lvi18 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(18)}, 0)
                            lvi18.Tag = n
                            fRead(n).IND = 18
                            ListCSV.Items.AddRange(New ListViewItem() {lvi18})
                        Case "Postfach (geschäftlich)"
                            Dim lvi18 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(18)}, 0)
                            lvi18.Tag = n
                            fRead(n).IND = 18
                            ListCSV.Items.AddRange(New ListViewItem() {lvi18})
                        ' "Postfach PLZ" and "Postfach Ort" go to the business postal code and
                        ' town slots, 19 and 20.
                        Case "Postfach PLZ"
                            Dim lvi19 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(19)}, 0)
                            lvi19.Tag = n
                            fRead(n).IND = 19
                            ListCSV.Items.AddRange(New ListViewItem() {lvi19})
                        Case "PLZ (geschäftlich)"
                            Dim lvi19 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(19)}, 0)
                            lvi19.Tag = n
                            fRead(n).IND = 19
                            ListCSV.Items.AddRange(New ListViewItem() {lvi19})
                        Case "Postfach Ort"
                            Dim lvi20 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(20)}, 0)
                            lvi20.Tag = n
                            fRead(n).IND = 20
                            ListCSV.Items.AddRange(New ListViewItem() {lvi20})
                        Case "Ort (geschäftlich)"
                            Dim lvi20 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(20)}, 0)
                            lvi20.Tag = n
                            fRead(n).IND = 20
                            ListCSV.Items.AddRange(New ListViewItem() {lvi20})
                        ' The "dienstlich" telephone headers propose slot 21, "Telefon
                        ' (geschäftlich)", which is exempt from duplicate removal.
                        Case "Telefon (dienstlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Tel. dienstlich"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Tel. geschäftlich"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Telefon (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        ' "Telefon 2 (geschäftlich)" to "Telefon 10 (geschäftlich)" all propose
                        ' slot 21 and are all kept.
                        Case "Telefon 2 (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Telefon 3 (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Telefon 4 (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Telefon 5 (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Telefon 6 (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Telefon 7 (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Telefon 8 (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Telefon 9 (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        Case "Telefon 10 (geschäftlich)"
                            Dim lvi21 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(21)}, 0)
                            lvi21.Tag = n
                            fRead(n).IND = 21
                            ListCSV.Items.AddRange(New ListViewItem() {lvi21})
                        ' The "dienstlich" mobile header and the numbered business mobile headers
                        ' below all propose slot 22, an exempt target.
                        Case "Mobiltelefon (dienstlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil 2 (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil 3 (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil 4 (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil 5 (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil 6 (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil 7 (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil 8 (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil 9 (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        Case "Mobil 10 (geschäftlich)"
                            Dim lvi22 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(22)}, 0)
                            lvi22.Tag = n
                            fRead(n).IND = 22
                            ListCSV.Items.AddRange(New ListViewItem() {lvi22})
                        ' Both "E-Mail (dienstlich)" and the numbered business e-mail headers
                        ' propose slot 23, which is exempt.
                        Case "E-Mail (dienstlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail 2 (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail 3 (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail 4 (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail 5 (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail 6 (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail 7 (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail 8 (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail 9 (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        Case "E-Mail 10 (geschäftlich)"
                            Dim lvi23 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(23)}, 0)
                            lvi23.Tag = n
                            fRead(n).IND = 23
                            ListCSV.Items.AddRange(New ListViewItem() {lvi23})
                        ' Both "Webseite (dienstlich)" and the numbered business web headers
                        ' propose slot 24, which is exempt.
                        Case "Webseite (dienstlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite 2 (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite 3 (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite 4 (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite 5 (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite 6 (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite 7 (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite 8 (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite 9 (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        Case "Webseite 10 (geschäftlich)"
                            Dim lvi24 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(24)}, 0)
                            lvi24.Tag = n
                            fRead(n).IND = 24
                            ListCSV.Items.AddRange(New ListViewItem() {lvi24})
                        ' "Fax (dienstlich)" proposes slot 25, which is not exempt and so competes
                        ' with any other column proposing it.
                        Case "Fax (dienstlich)"
                            Dim lvi25 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(25)}, 0)
                            lvi25.Tag = n
                            fRead(n).IND = 25
                            ListCSV.Items.AddRange(New ListViewItem() {lvi25})
                        Case "Fax (geschäftlich)"
                            Dim lvi25 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(25)}, 0)
                            lvi25.Tag = n
                            fRead(n).IND = 25
                            ListCSV.Items.AddRange(New ListViewItem() {lvi25})
                        Case "Geldinstitut"
                            Dim lvi26 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(26)}, 0)
                            lvi26.Tag = n
                            fRead(n).IND = 26
                            ListCSV.Items.AddRange(New ListViewItem() {lvi26})
                        ' "Bank" proposes slot 26, "Geldinstitut".
                        Case "Bank"
                            Dim lvi26 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(26)}, 0)
                            lvi26.Tag = n
                            fRead(n).IND = 26
                            ListCSV.Items.AddRange(New ListViewItem() {lvi26})
                        Case "IBAN"
                            Dim lvi27 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(27)}, 0)
                            lvi27.Tag = n
                            fRead(n).IND = 27
                            ListCSV.Items.AddRange(New ListViewItem() {lvi27})
                        ' The spelling "Iban" proposes slot 27, the same as "IBAN".
                        Case "Iban"
                            Dim lvi27 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(27)}, 0)
                            lvi27.Tag = n
                            fRead(n).IND = 27
                            ListCSV.Items.AddRange(New ListViewItem() {lvi27})
                        Case "BIC"
                            Dim lvi28 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(28)}, 0)
                            lvi28.Tag = n
                            fRead(n).IND = 28
                            ListCSV.Items.AddRange(New ListViewItem() {lvi28})
                        ' The spelling "Bic" proposes slot 28, the same as "BIC".
                        Case "Bic"
                            Dim lvi28 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(28)}, 0)
                            lvi28.Tag = n
                            fRead(n).IND = 28
                            ListCSV.Items.AddRange(New ListViewItem() {lvi28})
                        Case "Mandat"
                            Dim lvi29 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(29)}, 0)
                            lvi29.Tag = n
                            fRead(n).IND = 29
                            ListCSV.Items.AddRange(New ListViewItem() {lvi29})
                        ' "Bankleitzahl" and "Blz" propose slot 30, "BLZ".
                        Case "Bankleitzahl"
                            Dim lvi30 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(30)}, 0)
                            lvi30.Tag = n
                            fRead(n).IND = 30
                            ListCSV.Items.AddRange(New ListViewItem() {lvi30})
                        Case "BLZ"
                            Dim lvi30 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(30)}, 0)
                            lvi30.Tag = n
                            fRead(n).IND = 30
                            ListCSV.Items.AddRange(New ListViewItem() {lvi30})
                        Case "Blz"
                            Dim lvi30 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(30)}, 0)
                            lvi30.Tag = n
                            fRead(n).IND = 30
                            ListCSV.Items.AddRange(New ListViewItem() {lvi30})
                        ' "Kontonr." and "Konto" propose slot 31, "Konto-Nr.". With both present,
                        ' only the leftmost keeps it.
                        Case "Kontonr."
                            Dim lvi31 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(31)}, 0)
                            lvi31.Tag = n
                            fRead(n).IND = 31
                            ListCSV.Items.AddRange(New ListViewItem() {lvi31})
                        Case "Konto"
                            Dim lvi31 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(31)}, 0)
                            lvi31.Tag = n
                            fRead(n).IND = 31
                            ListCSV.Items.AddRange(New ListViewItem() {lvi31})
                        ' "Geburtstag" and "Geb.Datum" propose slot 32, "Geburtsdatum".
                        Case "Geburtstag"
                            Dim lvi32 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(32)}, 0)
                            lvi32.Tag = n
                            fRead(n).IND = 32
                            ListCSV.Items.AddRange(New ListViewItem() {lvi32})
                        Case "Geb.Datum"
                            Dim lvi32 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(32)}, 0)
                            lvi32.Tag = n
                            fRead(n).IND = 32
                            ListCSV.Items.AddRange(New ListViewItem() {lvi32})
                        Case "Geburtsdatum"
                            Dim lvi32 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(32)}, 0)
                            lvi32.Tag = n
                            fRead(n).IND = 32
                            ListCSV.Items.AddRange(New ListViewItem() {lvi32})
                        Case "Geburtsname"
                            Dim lvi33 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(33)}, 0)
                            lvi33.Tag = n
                            fRead(n).IND = 33
                            ListCSV.Items.AddRange(New ListViewItem() {lvi33})
                        ' "Heimatort" is proposed as the place of birth, slot 34.
                        Case "Heimatort"
                            Dim lvi34 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(34)}, 0)
                            lvi34.Tag = n
                            fRead(n).IND = 34
                            ListCSV.Items.AddRange(New ListViewItem() {lvi34})
                        Case "Geburtsort"
                            Dim lvi34 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(34)}, 0)
                            lvi34.Tag = n
                            fRead(n).IND = 34
                            ListCSV.Items.AddRange(New ListViewItem() {lvi34})
                        ' "Hinweis", "Notizen" and "Bemerkungen" all propose slot 35, "Bemerkung".
                        Case "Hinweis"
                            Dim lvi35 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(35)}, 0)
                            lvi35.Tag = n
                            fRead(n).IND = 35
                            ListCSV.Items.AddRange(New ListViewItem() {lvi35})
                        Case "Notizen"
                            Dim lvi35 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(35)}, 0)
                            lvi35.Tag = n
                            fRead(n).IND = 35
                            ListCSV.Items.AddRange(New ListViewItem() {lvi35})
                        Case "Bemerkung"
                            Dim lvi35 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(35)}, 0)
                            lvi35.Tag = n
                            fRead(n).IND = 35
                            ListCSV.Items.AddRange(New ListViewItem() {lvi35})
                        Case "Bemerkungen"
                            Dim lvi35 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(35)}, 0)
                            lvi35.Tag = n
                            fRead(n).IND = 35
                            ListCSV.Items.AddRange(New ListViewItem() {lvi35})
                        Case "Ordner"
                            Dim lvi36 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(36)}, 0)
                            lvi36.Tag = n
                            fRead(n).IND = 36
                            ListCSV.Items.AddRange(New ListViewItem() {lvi36})
                        Case "Geschlecht"
                            Dim lvi37 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(37)}, 0)
                            lvi37.Tag = n
                            fRead(n).IND = 37
                            ListCSV.Items.AddRange(New ListViewItem() {lvi37})
                        Case "Verstorben"
                            Dim lvi38 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(38)}, 0)
                            lvi38.Tag = n
                            fRead(n).IND = 38
                            ListCSV.Items.AddRange(New ListViewItem() {lvi38})
                        ' "Todestag" and "Gedenktag" map to slot 38, "Verstorben".
                        Case "Todestag"
                            Dim lvi38 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(38)}, 0)
                            lvi38.Tag = n
                            fRead(n).IND = 38
                            ListCSV.Items.AddRange(New ListViewItem() {lvi38})
                        Case "Gedenktag"
                            Dim lvi38 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(38)}, 0)
                            lvi38.Tag = n
                            fRead(n).IND = 38
                            ListCSV.Items.AddRange(New ListViewItem() {lvi38})
                        Case "Tags"
                            Dim lvi39 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(39)}, 0)
                            lvi39.Tag = n
                            fRead(n).IND = 39
                            ListCSV.Items.AddRange(New ListViewItem() {lvi39})
                        ' "Anzeigename" is proposed for slot 58, "Datensatz".
                        Case "Anzeigename"
                            Dim lvi58 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(58)}, 0)
                            lvi58.Tag = n
                            fRead(n).IND = 58
                            ListCSV.Items.AddRange(New ListViewItem() {lvi58})
                        Case "Datensatz"
                            Dim lvi58 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(58)}, 0)
                            lvi58.Tag = n
                            fRead(n).IND = 58
                            ListCSV.Items.AddRange(New ListViewItem() {lvi58})
                        ' "Kategorie" and "Gruppenbezeichnung" map to slot 59, "Gruppe".
                        Case "Kategorie"
                            Dim lvi59 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(59)}, 0)
                            lvi59.Tag = n
                            fRead(n).IND = 59
                            ListCSV.Items.AddRange(New ListViewItem() {lvi59})
                        Case "Gruppenbezeichnung"
                            Dim lvi59 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(59)}, 0)
                            lvi59.Tag = n
                            fRead(n).IND = 59
                            ListCSV.Items.AddRange(New ListViewItem() {lvi59})
                        Case "Gruppe"
                            Dim lvi59 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(59)}, 0)
                            lvi59.Tag = n
                            fRead(n).IND = 59
                            ListCSV.Items.AddRange(New ListViewItem() {lvi59})
                        Case "Status"
                            ' This case stores slot 61, "Status", despite the variable name lvi59.
                            ' Slot 60 has no entry in this table.
                            Dim lvi59 As New ListViewItem(New String() {fRead(n).BEZ, fWrite(61)}, 0)
                            lvi59.Tag = n
                            fRead(n).IND = 61
                            ListCSV.Items.AddRange(New ListViewItem() {lvi59})
                        ' Unknown, empty or quoted headers get IND = 0 and an empty target cell.
                        Case Else
                            Dim lvi As New ListViewItem(New String() {fRead(n).BEZ, ""}, 0)
                            lvi.Tag = n
                            ' IND = 0 is set explicitly, so this entry agrees with its empty
                            ' target cell.
                            fRead(n).IND = 0
                            ListCSV.Items.AddRange(New ListViewItem() {lvi})
                    End Select

                End If
            Next

            ' The pairwise pass and the column sizing run only when the list received items. When
            ' every column added its item, the count equals rAnz.
            If ListCSV.Items.Count > 0 Then
                ' This compares every ordered pair of list items. When a non-exempt target is
                ' shared, the leftmost column keeps it. When n reaches an item, every later item
                ' with the same target is blanked, and a blanked item is skipped when its own turn
                ' as n comes. Cells are only ever cleared here, never set. Example: targets "PLZ",
                ' "Fax", "PLZ" become "PLZ", "Fax", "".
                For n = 0 To ListCSV.Items.Count - 1
                    ' For a header of 20 columns this inner loop runs 20 times per outer step, 400
                    ' pairs in all, of which 380 pass the n <> k test.
                    For k = 0 To ListCSV.Items.Count - 1
                        ' Without this check an item would equal itself and blank its own target.
                        If n <> k Then
                            ' The second-column text is always an fWrite name. Among the fixed
                            ' slots, only the base names Telefon, Mobil, E-Mail and Webseite and
                            ' their "(geschäftlich)" forms can arrive here. A numbered name such
                            ' as "Telefon 2" can match only if a user label in slots 40..57
                            ' carries it.
                            Select Case ListCSV.Items.Item(n).SubItems(1).Text
                                ' VB Case blocks do not fall through, so each empty Case simply
                                ' skips the check. These repeatable phone, mobile, e-mail and web
                                ' targets may therefore stay proposed for several columns at once.
                                Case "Telefon"
                                Case "Telefon 2"
                                Case "Telefon 3"
                                Case "Telefon 4"
                                Case "Telefon 5"
                                Case "Telefon 6"
                                Case "Telefon 7"
                                Case "Telefon 8"
                                Case "Telefon 9"
                                Case "Telefon 10"
                                Case "Mobil"
                                Case "Mobil 2"
                                Case "Mobil 3"
                                Case "Mobil 4"
                                Case "Mobil 5"
                                Case "Mobil 6"
                                Case "Mobil 7"
                                Case "Mobil 8"
                                Case "Mobil 9"
                                Case "Mobil 10"
                                Case "Webseite"
                                Case "Webseite 2"
                                Case "Webseite 3"
                                Case "Webseite 4"
                                Case "Webseite 5"
                                Case "Webseite 6"
                                Case "Webseite 7"
                                Case "Webseite 8"
                                Case "Webseite 9"
                                Case "Webseite 10"
                                Case "E-Mail"
                                Case "E-Mail 2"
                                Case "E-Mail 3"
                                Case "E-Mail 4"
                                Case "E-Mail 5"
                                Case "E-Mail 6"
                                Case "E-Mail 7"
                                Case "E-Mail 8"
                                Case "E-Mail 9"
                                Case "E-Mail 10"
                                ' The business telephone targets are exempt as well, so "Tel.
                                ' dienstlich" and "Telefon (dienstlich)" in one file both keep
                                ' "Telefon (geschäftlich)".
                                Case "Telefon (geschäftlich)"
                                Case "Telefon 2 (geschäftlich)"
                                Case "Telefon 3 (geschäftlich)"
                                Case "Telefon 4 (geschäftlich)"
                                Case "Telefon 5 (geschäftlich)"
                                Case "Telefon 6 (geschäftlich)"
                                Case "Telefon 7 (geschäftlich)"
                                Case "Telefon 8 (geschäftlich)"
                                Case "Telefon 9 (geschäftlich)"
                                Case "Telefon 10 (geschäftlich)"
                                Case "Mobil (geschäftlich)"
                                Case "Mobil 2 (geschäftlich)"
                                Case "Mobil 3 (geschäftlich)"
                                Case "Mobil 4 (geschäftlich)"
                                Case "Mobil 5 (geschäftlich)"
                                Case "Mobil 6 (geschäftlich)"
                                Case "Mobil 7 (geschäftlich)"
                                Case "Mobil 8 (geschäftlich)"
                                Case "Mobil 9 (geschäftlich)"
                                Case "Mobil 10 (geschäftlich)"
                                Case "E-Mail (geschäftlich)"
                                Case "E-Mail 2 (geschäftlich)"
                                Case "E-Mail 3 (geschäftlich)"
                                Case "E-Mail 4 (geschäftlich)"
                                Case "E-Mail 5 (geschäftlich)"
                                Case "E-Mail 6 (geschäftlich)"
                                Case "E-Mail 7 (geschäftlich)"
                                Case "E-Mail 8 (geschäftlich)"
                                Case "E-Mail 9 (geschäftlich)"
                                Case "E-Mail 10 (geschäftlich)"
                                Case "Webseite (geschäftlich)"
                                Case "Webseite 2 (geschäftlich)"
                                Case "Webseite 3 (geschäftlich)"
                                Case "Webseite 4 (geschäftlich)"
                                Case "Webseite 5 (geschäftlich)"
                                Case "Webseite 6 (geschäftlich)"
                                Case "Webseite 7 (geschäftlich)"
                                Case "Webseite 8 (geschäftlich)"
                                Case "Webseite 9 (geschäftlich)"
                                Case "Webseite 10 (geschäftlich)"
                                ' Every other target, including "Fax (geschäftlich)",
                                ' "Land/Region" and the user labels in slots 40 to 57, is checked
                                ' for duplicates here.
                                Case Else
                                    ' An empty target means no proposal. Skipping it stops
                                    ' unmapped columns from being compared with each other.
                                    If ListCSV.Items.Item(n).SubItems(1).Text <> "" Then
                                        ' Example: "Fax" and "Faxnummer" both propose "Fax", so at
                                        ' n = 0 the item at k = 1 is blanked.
                                        If ListCSV.Items.Item(n).SubItems(1).Text = ListCSV.Items.Item(k).SubItems(1).Text Then
                                            ' SubItems(1) is the second column of the list item.
                                            ' Only that cell is cleared, and the header text in
                                            ' the first column stays.
                                            ListCSV.Items.Item(k).SubItems(1).Text = ""
                                            ' This keeps fRead in step with the blanked cell. The
                                            ' offset of one holds because list position k was
                                            ' filled from fRead(k + 1). Any change that skips,
                                            ' reorders or sorts list items breaks that pairing,
                                            ' and then the wrong column loses its target.
                                            fRead(k + 1).IND = 0
                                        End If
                                    End If
                            End Select
                        End If
                    Next
                Next
                ' Column 0 is sized to its header text, not to the longest CSV header name.
                ListCSV.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                ' A width of -2 tells the ListView to size the column to its header text; for the
                ' last column it fills the remaining width.
                ListCSV.Columns(1).Width = -2
            End If
            ' EndUpdate is reached even after a failing statement, because Resume Next continues
            ' with the following line. The list is therefore not left with redrawing suspended.
            ListCSV.EndUpdate()

        Else
            ' With fewer than two columns, both lists are emptied. fRead and rAnz still hold what
            ' was parsed, and fWrite and wAnz keep their earlier contents.
            bestanden = False
            ' Both lists are emptied so no mapping or target from an earlier header remains.
            ' ComboFeld also stays disabled from the start of the function.
            ListCSV.Items.Clear()
            ' With no items left, not even "keine" can be chosen until a later call accepts a
            ' header.
            ComboFeld.Items.Clear()
        End If

        ' A runtime error anywhere above turns the result to False. By then the list may already
        ' show a partial mapping.
        If Err.Number > 0 Then bestanden = False

        ' This restores default error handling before the result is returned.
        On Error GoTo 0
        ' The caller receives only True or False. Whether a False came from too few columns or
        ' from a runtime error is not passed on.
        Return bestanden

    End Function

End Class
