' Partial form that replaces a search text with a replacement text in the data fields the user has
' checked in a result list, and then reports how many were changed. The replacement text is typed
' into ComboE, which rejects a few separator characters, and every text change re-checks whether
' ButE may be used. A click on ButE first backs up the database and closes printing, then
' Replace_Start runs Replace_DataSet and reselects the current record in the tree on Form1.
' Replace_DataSet walks the found-field table FoundFL, which runs in step with the list rows. For
' each checked row it edits the matching field of the in-memory record array DATA, counts the
' records that changed in DataErg, and highlights those rows.
Partial Public Class Form99
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any edit of the replacement text re-evaluates whether the replace button may be used.
    ''' </summary>
    Private Sub ComboE_TextChanged(sender As Object, e As EventArgs) Handles ComboE.TextChanged
        ButE_Enabled()
    End Sub
    Private Sub ComboE_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboE.KeyDown
        ' Enter starts the replacement only while ButE is enabled, so the keyboard path keeps the
        ' same preconditions as a mouse click.
        If e.KeyCode = Keys.Enter Then
            If ButE.Enabled = True Then
                ButE_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub ComboE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboE.KeyPress
        Debug.Print("Asc(e.KeyChar) " & Asc(e.KeyChar))
        ' Setting Handled swallows the typed character, so slash, backslash, double quote, comma
        ' and semicolon cannot be typed into the replacement text.
        If Asc(e.KeyChar) = &H2F Then e.Handled = True '/
        If Asc(e.KeyChar) = &H5C Then e.Handled = True '\
        If Asc(e.KeyChar) = &H22 Then e.Handled = True  '"
        If Asc(e.KeyChar) = &H2C Then e.Handled = True    ','
        If Asc(e.KeyChar) = &H3B Then e.Handled = True    ';
    End Sub

    ''' <summary>
    ''' The button and the print tool are hidden and the input is locked first, so the replacement
    ''' cannot be started a second time from this form.
    ''' </summary>
    Private Sub ButE_Click(sender As Object, e As EventArgs) Handles ButE.Click
        ButE.Visible = False
        ToolS_Print.Visible = False
        ComboE.Enabled = False
        ' The backup only runs while backups are on. The replacement text is stored in Form99eTXT
        ' before Form1 makes the backup.
        If ASet.f7_BackNO = False Then
            Form99eTXT = ComboE.Text
            Form1.DataBase_Backup_Form99()
        End If
        ' An active print view is closed before any record is changed.
        If PrintON = True Then
            Form1.Print_Close()
        End If
        System.Threading.Thread.Sleep(200)
        Replace_Start()
        ' The column header changes only when at least one record was actually changed.
        If DataErg > 0 Then
            ColumnH3.Text = "Bearbeitet"
        End If
        ' The count shown is the number of checked rows, not DataErg. The singular wording is used
        ' for exactly one row.
        If ListE.CheckedItems.Count = 1 Then
            MSG_SHOW(Me, 1, 1, 1, "Es wurde 1 Datenfeld bearbeitet.", "")
        Else
            MSG_SHOW(Me, 1, 1, 1, "Es wurden " & ListE.CheckedItems.Count & " Datenfelder bearbeitet.", "")
        End If
        ' Marks the in-memory data as needing to be saved.
        DataSave = True
    End Sub
    Private Sub ButE_Enabled()
        ' The button is enabled only when the list has rows, at least one is checked, the
        ' replacement text is not empty and backups are on.
        If ListE.Items.Count > 0 And ListE.CheckedItems.Count > 0 And ComboE.Text <> "" Then
            ' With backups off, the button stays disabled even when all other conditions hold, and
            ' the label explains why.
            If ASet.f7_BackNO = True Then
                ButE.Enabled = False
                LabEBkp.Text = "Ein Ersetzen ist nur möglich, wenn die Backup-Funktion aktiviert ist."
            Else
                ButE.Enabled = True
                LabEBkp.Text = "Vor dem Ersetzen wird immer ein Backup der Datenbank erstellt."
            End If
        Else
            ButE.Enabled = False
        End If
        ' Print tool visibility is refreshed on every evaluation, whichever branch was taken.
        ToolS_Print_Visible()
    End Sub
    ''' <summary>
    ''' ComboS holds the search text and ComboE the replacement. Afterwards the tree on Form1 is
    ''' reselected by a key built from the current record DataIndex.
    ''' </summary>
    Private Sub Replace_Start()
        Replace_DataSet(ComboS.Text, ComboE.Text)
        Dim SNN As String = DATA(DataIndex).GRA & AddBackS(DATA(DataIndex).BEZ)
        Form1.Tree_SelectbyKEY_Form99(SNN, "", "Nachnahme")
    End Sub
    ''' <summary>
    ''' Edits one field per checked list row. List row i1-1 belongs to FoundFL(i1), because FoundFL
    ''' is indexed from 1 up to FFAnz.
    ''' </summary>
    Private Sub Replace_DataSet(ByVal STXT As String, ByVal ETXT As String)
        '--- Datafeld Werte übertrage
        Dim T1 As Integer, T2, T3 As String, i1, i11, i12, i15 As Integer
        ' From here on, any runtime error skips only the failing statement and the loop goes on,
        ' so one bad entry does not stop the other rows.
        On Error Resume Next
        ' DataErg counts the records changed in this run.
        DataErg = 0
        '----- Datensatz ---------------------------------------------------------------
        For i1 = 1 To FFAnz 'Listview

            If ListE.Items(i1 - 1).Checked = True Then
                ' Cleared for every row, so a value left over from an earlier row cannot mark this
                ' row as changed.
                DataErgebnis = ""

                ' T1 is the index of the record in DATA that this found field belongs to.
                T1 = FoundFL(i1).ID
                ' TFeld holds either a plain field name or "name|n", where n picks one entry of a
                ' multi-entry field. Example: "pTelefon|2" gives i15 = 9, T2 = Substring(0, 8) =
                ' "pTelefon" and i11 = CInt(Substring(9, 1)) = 2.
                i15 = InStr(FoundFL(i1).TFeld, "|", CompareMethod.Text)
                If i15 > 0 Then
                    T2 = FoundFL(i1).TFeld.Substring(0, i15 - 1)
                    i11 = CInt(FoundFL(i1).TFeld.Substring(i15, FoundFL(i1).TFeld.Length - i15))
                Else
                    T2 = FoundFL(i1).TFeld
                End If
                Debug.Print("Replace_DataSet " & T2 & " - " & i11 & " - " & FFAnz)

                ' T2 must equal a case label exactly. A name that matches no case leaves the
                ' record's fields unchanged, though its DAT is still updated below.
                Select Case T2
                    Case "Nachname" : DATA(T1).Nachname = Replace_TXT(DATA(T1).Nachname, STXT, ETXT)
                    Case "Vorname" : DATA(T1).Vorname = Replace_TXT(DATA(T1).Vorname, STXT, ETXT)
                    Case "Anrede" : DATA(T1).Anrede = Replace_TXT(DATA(T1).Anrede, STXT, ETXT)
                    Case "Ortsteil" : DATA(T1).Ortsteil = Replace_TXT(DATA(T1).Ortsteil, STXT, ETXT)

                    ' The label text "StraßeNr" differs from the member StrasseNr, so the label
                    ' must match the text stored in TFeld, not the member name.
                    Case "StraßeNr" : DATA(T1).StrasseNr = Replace_TXT(DATA(T1).StrasseNr, STXT, ETXT)
                    Case "PLZ_Wohnort" : DATA(T1).PLZ_Wohnort = Replace_TXT(DATA(T1).PLZ_Wohnort, STXT, ETXT)
                    Case "Wohnort" : DATA(T1).Wohnort = Replace_TXT(DATA(T1).Wohnort, STXT, ETXT)
                    Case "Region" : DATA(T1).Region = Replace_TXT(DATA(T1).Region, STXT, ETXT)

                    Case "Ordner" : DATA(T1).DatOrdner = Replace_TXT(DATA(T1).DatOrdner, STXT, ETXT)
                    Case "Tags" : DATA(T1).TAGS = Replace_TXT(DATA(T1).TAGS, STXT, ETXT)

                    ' For the multi-entry fields, the loop runs over the record's entry count and
                    ' edits only entry i11. An index of 0 or above the count changes nothing.
                    Case "pTelefon"
                        If i11 > 0 Then
                            For i12 = 1 To DATA(T1).pTANZ
                                If i12 = i11 Then
                                    DATA(T1).pPTelefon(i12).Whois = Replace_TXT(DATA(T1).pPTelefon(i12).Whois, STXT, ETXT)
                                End If
                            Next
                        End If

                    Case "pMobil"
                        If i11 > 0 Then
                            For i12 = 1 To DATA(T1).pMANZ
                                If i12 = i11 Then
                                    DATA(T1).pPMobil(i12).Whois = Replace_TXT(DATA(T1).pPMobil(i12).Whois, STXT, ETXT)
                                End If
                            Next
                        End If
                    Case "pFax" : DATA(T1).pFax = Replace_TXT(DATA(T1).pFax, STXT, ETXT)

                    Case "pEmail"
                        If i11 > 0 Then
                            For i12 = 1 To DATA(T1).pEANZ
                                If i12 = i11 Then
                                    DATA(T1).pPEMail(i12).Whois = Replace_TXT(DATA(T1).pPEMail(i12).Whois, STXT, ETXT)
                                End If
                            Next
                        End If
                    Case "pWebsite"
                        If i11 > 0 Then
                            For i12 = 1 To DATA(T1).pWANZ
                                If i12 = i11 Then
                                    DATA(T1).pPWeb(i12).Whois = Replace_TXT(DATA(T1).pPWeb(i12).Whois, STXT, ETXT)
                                End If
                            Next
                        End If

                    Case "gFirma" : DATA(T1).gFirma = Replace_TXT(DATA(T1).gFirma, STXT, ETXT)
                    Case "gAbteilung" : DATA(T1).gAbteilung = Replace_TXT(DATA(T1).gAbteilung, STXT, ETXT)
                    Case "gStrasseNr" : DATA(T1).gStrasseNr = Replace_TXT(DATA(T1).gStrasseNr, STXT, ETXT)
                    ' The Postfach labels map to the g-prefixed members gPost, gPLZ and gORT.
                    Case "Postfach" : DATA(T1).gPost = Replace_TXT(DATA(T1).gPost, STXT, ETXT)

                    Case "Postfach_PLZ" : DATA(T1).gPLZ = Replace_TXT(DATA(T1).gPLZ, STXT, ETXT)
                    Case "Postfach_ORT" : DATA(T1).gORT = Replace_TXT(DATA(T1).gORT, STXT, ETXT)

                    Case "gTelefon"
                        If i11 > 0 Then
                            For i12 = 1 To DATA(T1).gTANZ
                                If i12 = i11 Then
                                    DATA(T1).gGTelefon(i12).Whois = Replace_TXT(DATA(T1).gGTelefon(i12).Whois, STXT, ETXT)
                                End If
                            Next
                        End If

                    Case "gMobil"
                        If i11 > 0 Then
                            For i12 = 1 To DATA(T1).gMANZ
                                If i12 = i11 Then
                                    DATA(T1).gGMobil(i12).Whois = Replace_TXT(DATA(T1).gGMobil(i12).Whois, STXT, ETXT)
                                End If
                            Next
                        End If
                    Case "gFax" : DATA(T1).gFax = Replace_TXT(DATA(T1).gFax, STXT, ETXT)

                    Case "gEmail"
                        If i11 > 0 Then
                            For i12 = 1 To DATA(T1).gEANZ
                                If i12 = i11 Then
                                    DATA(T1).gGEmail(i12).Whois = Replace_TXT(DATA(T1).gGEmail(i12).Whois, STXT, ETXT)
                                End If
                            Next
                        End If
                    Case "gWebsite"
                        If i11 > 0 Then
                            For i12 = 1 To DATA(T1).gWANZ
                                If i12 = i11 Then
                                    DATA(T1).gGWEB(i12).Whois = Replace_TXT(DATA(T1).gGWEB(i12).Whois, STXT, ETXT)
                                End If
                            Next
                        End If

                    ' The bank fields are held encrypted: they are decrypted with SecureToString,
                    ' the replacement runs on the plain text, and the result is encrypted again
                    ' with StringToSecure.
                    Case "IBAN"
                        T3 = SecureToString(DATA(T1).IBAN, 0)
                        DATA(T1).IBAN = StringToSecure(Replace_TXT(T3, STXT, ETXT)) 'IBAN nur verschlüsselt
                    Case "BIC"
                        T3 = SecureToString(DATA(T1).BIC, 0)
                        DATA(T1).BIC = StringToSecure(Replace_TXT(T3, STXT, ETXT)) 'BIC nur verschlüsselt
                    Case "Geldinstitut" : DATA(T1).Bank = Replace_TXT(DATA(T1).Bank, STXT, ETXT)
                    Case "Mandat" : DATA(T1).Mandat = Replace_TXT(DATA(T1).Mandat, STXT, ETXT)
                    Case "BLZ"
                        T3 = SecureToString(DATA(T1).BLZ, 0)
                        DATA(T1).BLZ = StringToSecure(Replace_TXT(T3, STXT, ETXT)) 'BLZ nur verschlüsselt
                    Case "Konto"
                        T3 = SecureToString(DATA(T1).Konto, 0)
                        DATA(T1).Konto = StringToSecure(Replace_TXT(T3, STXT, ETXT)) 'Konto nur verschlüsselt
                    Case "Geburtsname" : DATA(T1).Geburtsname = Replace_TXT(DATA(T1).Geburtsname, STXT, ETXT)
                    Case "Geburtsort" : DATA(T1).Geburtsort = Replace_TXT(DATA(T1).Geburtsort, STXT, ETXT)
                    Case "Geburtstag" : DATA(T1).Geburtstag = Replace_TXT(DATA(T1).Geburtstag, STXT, ETXT)
                    Case "Geschlecht" : DATA(T1).Geschlecht = Replace_TXT(DATA(T1).Geschlecht, STXT, ETXT)
                    Case "Todestag" : DATA(T1).TodesTag = Replace_TXT(DATA(T1).TodesTag, STXT, ETXT)
                    Case "Bemerkung" : DATA(T1).Bemerkung = Replace_TXT(DATA(T1).Bemerkung, STXT, ETXT)

                    Case "Feld1" : DATA(T1).Feld1 = Replace_TXT(DATA(T1).Feld1, STXT, ETXT)
                    Case "Feld2" : DATA(T1).Feld2 = Replace_TXT(DATA(T1).Feld2, STXT, ETXT)
                    Case "Feld3" : DATA(T1).Feld3 = Replace_TXT(DATA(T1).Feld3, STXT, ETXT)
                    Case "Feld4" : DATA(T1).Feld4 = Replace_TXT(DATA(T1).Feld4, STXT, ETXT)
                    Case "Feld5" : DATA(T1).Feld5 = Replace_TXT(DATA(T1).Feld5, STXT, ETXT)
                    Case "Feld6" : DATA(T1).Feld6 = Replace_TXT(DATA(T1).Feld6, STXT, ETXT)
                    Case "Feld7" : DATA(T1).Feld7 = Replace_TXT(DATA(T1).Feld7, STXT, ETXT)
                    Case "Feld8" : DATA(T1).Feld8 = Replace_TXT(DATA(T1).Feld8, STXT, ETXT)
                    Case "Feld9" : DATA(T1).Feld9 = Replace_TXT(DATA(T1).Feld9, STXT, ETXT)
                    Case "Feld10" : DATA(T1).Feld10 = Replace_TXT(DATA(T1).Feld10, STXT, ETXT)
                    Case "Feld11" : DATA(T1).Feld11 = Replace_TXT(DATA(T1).Feld11, STXT, ETXT)
                    Case "Feld12" : DATA(T1).Feld12 = Replace_TXT(DATA(T1).Feld12, STXT, ETXT)
                    Case "Feld13" : DATA(T1).Feld13 = Replace_TXT(DATA(T1).Feld13, STXT, ETXT)
                    Case "Feld14" : DATA(T1).Feld14 = Replace_TXT(DATA(T1).Feld14, STXT, ETXT)
                    Case "Feld15" : DATA(T1).Feld15 = Replace_TXT(DATA(T1).Feld15, STXT, ETXT)
                    Case "Feld16" : DATA(T1).Feld16 = Replace_TXT(DATA(T1).Feld16, STXT, ETXT)
                    Case "Feld17" : DATA(T1).Feld17 = Replace_TXT(DATA(T1).Feld17, STXT, ETXT)
                    Case "Feld18" : DATA(T1).Feld18 = Replace_TXT(DATA(T1).Feld18, STXT, ETXT)
                End Select
                ' The change stamp is set for every checked row, whether or not its text actually
                ' changed.
                DATA(T1).DAT = Format(Now(), "yyyyMMddHHmmss") 'mit aktuellem Datum updaten.
                ' Only a non-empty DataErgebnis counts the record and writes that text into the
                ' third column (SubItems(2)), on a yellow background.
                If DataErgebnis <> "" Then 'Datensatz MUSS geändert sein
                    DataErg += 1
                    ListE.Items(i1 - 1).SubItems(2).Text = DataErgebnis
                    ListE.Items(i1 - 1).SubItems(2).BackColor = Color.Yellow
                    ListE.Items(i1 - 1).SubItems(2).ForeColor = Color.Black
                End If
            End If
        Next
        ' Restores normal error handling, so errors after this method are raised again.
        On Error GoTo 0
    End Sub

End Class
