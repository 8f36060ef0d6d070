' Searches one record of the shared DATA array for a text and appends every hit to the shared
' FoundFL result list, whose last used index is FFAnz. The fields to search come from the checked
' items of ListFeld, whose Tag holds a field key before a "|". Single-valued fields are copied
' into one string and tested once, case-sensitively or not depending on CheckKlein. Numbered
' multi-entry fields (phones, mobiles, emails, websites) are tested entry by entry and produce one
' result per matching entry. FFAnz is never reset here, so results accumulate across calls for
' different record IDs.
Partial Public Class Form99
    Inherits System.Windows.Forms.Form

    Private Sub Search_DataSet(ByVal ID As Integer, ByVal STXT As String)
        Dim i As Integer
        Dim iPos As Integer
        Dim s As Integer
        ' When CheckKlein is checked, single-valued fields are matched with String.Contains, which
        ' is ordinal and case-sensitive; otherwise InStr with CompareMethod.Text ignores case.
        Dim cClear As Boolean = CheckKlein.Checked
        ' Each checked ListFeld item selects one field to search; unchecked items are skipped
        ' entirely.
        For i = 0 To ListFeld.Items.Count - 1
            If ListFeld.Items(i).Checked = True Then
                Dim ss As String = ""
                ' InStr is 1-based, so iPos is the position of the first "|" counted from 1, or 0
                ' if there is none.
                iPos = InStr(ListFeld.Items(i).Tag.ToString, "|", CompareMethod.Text)
                ' Items whose Tag has no "|" carry no field key and are ignored.
                If iPos > 0 Then
                    ' For a Tag such as "Nachname|x", iPos is 9 and Substring(0, 8) yields the key
                    ' "Nachname".
                    Dim t As String = ListFeld.Items(i).Tag.ToString.Substring(0, iPos - 1)
                    ' anz only ever goes from 0 to 1, so each single-valued field gives at most
                    ' one result per record.
                    Dim anz As Integer = 0
                    ' Maps the field key to the matching record member; a key not listed here
                    ' matches no member and ss keeps its initial value.
                    Select Case t
                        Case "Nachname" : ss = DATA(ID).Nachname
                        Case "Vorname" : ss = DATA(ID).Vorname
                        Case "Anrede" : ss = DATA(ID).Anrede
                        Case "Ortsteil" : ss = DATA(ID).Ortsteil
                        Case "StraßeNr" : ss = DATA(ID).StrasseNr
                        Case "PLZ_Wohnort" : ss = DATA(ID).PLZ_Wohnort
                        Case "Wohnort" : ss = DATA(ID).Wohnort
                        Case "Region" : ss = DATA(ID).Region
                        Case "Ordner" : ss = DATA(ID).DatOrdner
                        Case "Tags" : ss = DATA(ID).TAGS
                        ' Multi-entry case: entries 1 to pTANZ are checked one by one, each Whois
                        ' text tested case-insensitively regardless of CheckKlein. A result is
                        ' added per matching entry, and ss is left untouched.
                        Case "pTelefon"
                            If DATA(ID).pTANZ > 0 Then
                                For s = 1 To DATA(ID).pTANZ
                                    iPos = InStr(DATA(ID).pPTelefon(s).Whois, STXT, CompareMethod.Text)
                                    If iPos > 0 Then
                                        ' FFAnz is raised before ReDim Preserve, so results sit at
                                        ' indices 1 to FFAnz; the array grows by one element per
                                        ' hit and keeps the earlier entries.
                                        FFAnz += 1 : ReDim Preserve FoundFL(FFAnz)
                                        FoundFL(FFAnz).ID = ID
                                        FoundFL(FFAnz).TData = DATA(ID).pPTelefon(s).Whois
                                        ' With list text "Telefon" and s = 2, the label reads
                                        ' "Telefon Nr.2 (Privat)".
                                        FoundFL(FFAnz).SFeld = ListFeld.Items(i).Text & " Nr." & s & " (Privat)"
                                        ' TFeld keeps both the key and the entry number, e.g.
                                        ' "pTelefon|2", so the hit can be traced to the exact
                                        ' entry.
                                        FoundFL(FFAnz).TFeld = t & "|" & s
                                    End If
                                Next
                            End If
                        ' Same per-entry pattern as pTelefon, over the pMANZ private mobile
                        ' entries.
                        Case "pMobil"
                            If DATA(ID).pMANZ > 0 Then
                                For s = 1 To DATA(ID).pMANZ
                                    iPos = InStr(DATA(ID).pPMobil(s).Whois, STXT, CompareMethod.Text)
                                    If iPos > 0 Then
                                        FFAnz += 1 : ReDim Preserve FoundFL(FFAnz)
                                        FoundFL(FFAnz).ID = ID
                                        FoundFL(FFAnz).TData = DATA(ID).pPMobil(s).Whois
                                        FoundFL(FFAnz).SFeld = ListFeld.Items(i).Text & " Nr." & s & " (Privat)"
                                        FoundFL(FFAnz).TFeld = t & "|" & s
                                    End If
                                Next
                            End If
                        Case "pFax" : ss = DATA(ID).pFax
                        ' Same per-entry pattern, over the pEANZ private email entries.
                        Case "pEmail"
                            If DATA(ID).pEANZ > 0 Then
                                For s = 1 To DATA(ID).pEANZ
                                    iPos = InStr(DATA(ID).pPEMail(s).Whois, STXT, CompareMethod.Text)
                                    If iPos > 0 Then
                                        FFAnz += 1 : ReDim Preserve FoundFL(FFAnz)
                                        FoundFL(FFAnz).ID = ID
                                        FoundFL(FFAnz).TData = DATA(ID).pPEMail(s).Whois
                                        FoundFL(FFAnz).SFeld = ListFeld.Items(i).Text & " Nr." & s & " (Privat)"
                                        FoundFL(FFAnz).TFeld = t & "|" & s
                                    End If
                                Next
                            End If
                        ' Same per-entry pattern, over the pWANZ private website entries.
                        Case "pWebsite"
                            If DATA(ID).pWANZ > 0 Then
                                For s = 1 To DATA(ID).pWANZ
                                    iPos = InStr(DATA(ID).pPWeb(s).Whois, STXT, CompareMethod.Text)
                                    If iPos > 0 Then
                                        FFAnz += 1 : ReDim Preserve FoundFL(FFAnz)
                                        FoundFL(FFAnz).ID = ID
                                        FoundFL(FFAnz).TData = DATA(ID).pPWeb(s).Whois
                                        FoundFL(FFAnz).SFeld = ListFeld.Items(i).Text & " Nr." & s & " (Privat)"
                                        FoundFL(FFAnz).TFeld = t & "|" & s
                                    End If
                                Next
                            End If
                        Case "gFirma" : ss = DATA(ID).gFirma
                        Case "gAbteilung" : ss = DATA(ID).gAbteilung
                        Case "gStrasseNr" : ss = DATA(ID).gStrasseNr
                        Case "Postfach" : ss = DATA(ID).gPost
                        Case "Postfach_PLZ" : ss = DATA(ID).gPLZ
                        Case "Postfach_ORT" : ss = DATA(ID).gORT
                        ' Business phone entries follow the private pattern, but their labels end
                        ' in "(Geschäftlich)".
                        Case "gTelefon"
                            If DATA(ID).gTANZ > 0 Then
                                For s = 1 To DATA(ID).gTANZ
                                    iPos = InStr(DATA(ID).gGTelefon(s).Whois, STXT, CompareMethod.Text)
                                    If iPos > 0 Then
                                        FFAnz += 1 : ReDim Preserve FoundFL(FFAnz)
                                        FoundFL(FFAnz).ID = ID
                                        FoundFL(FFAnz).TData = DATA(ID).gGTelefon(s).Whois
                                        FoundFL(FFAnz).SFeld = ListFeld.Items(i).Text & " Nr." & s & " (Geschäftlich)"
                                        FoundFL(FFAnz).TFeld = t & "|" & s
                                    End If
                                Next
                            End If
                        ' Same business pattern, over the gMANZ mobile entries.
                        Case "gMobil"
                            If DATA(ID).gMANZ > 0 Then
                                For s = 1 To DATA(ID).gMANZ
                                    iPos = InStr(DATA(ID).gGMobil(s).Whois, STXT, CompareMethod.Text)
                                    If iPos > 0 Then
                                        FFAnz += 1 : ReDim Preserve FoundFL(FFAnz)
                                        FoundFL(FFAnz).ID = ID
                                        FoundFL(FFAnz).TData = DATA(ID).gGMobil(s).Whois
                                        FoundFL(FFAnz).SFeld = ListFeld.Items(i).Text & " Nr." & s & " (Geschäftlich)"
                                        FoundFL(FFAnz).TFeld = t & "|" & s
                                    End If
                                Next
                            End If
                        Case "gFax" : ss = DATA(ID).gFax
                        ' Same business pattern, over the gEANZ email entries.
                        Case "gEmail"
                            If DATA(ID).gEANZ > 0 Then
                                For s = 1 To DATA(ID).gEANZ
                                    iPos = InStr(DATA(ID).gGEmail(s).Whois, STXT, CompareMethod.Text)
                                    If iPos > 0 Then
                                        FFAnz += 1 : ReDim Preserve FoundFL(FFAnz)
                                        FoundFL(FFAnz).ID = ID
                                        FoundFL(FFAnz).TData = DATA(ID).gGEmail(s).Whois
                                        FoundFL(FFAnz).SFeld = ListFeld.Items(i).Text & " Nr." & s & " (Geschäftlich)"
                                        FoundFL(FFAnz).TFeld = t & "|" & s
                                    End If
                                Next
                            End If
                        ' Same business pattern, over the gWANZ website entries.
                        Case "gWebsite"
                            If DATA(ID).gWANZ > 0 Then
                                For s = 1 To DATA(ID).gWANZ
                                    iPos = InStr(DATA(ID).gGWEB(s).Whois, STXT, CompareMethod.Text)
                                    If iPos > 0 Then
                                        FFAnz += 1 : ReDim Preserve FoundFL(FFAnz)
                                        FoundFL(FFAnz).ID = ID
                                        FoundFL(FFAnz).TData = DATA(ID).gGWEB(s).Whois
                                        FoundFL(FFAnz).SFeld = ListFeld.Items(i).Text & " Nr." & s & " (Geschäftlich)"
                                        FoundFL(FFAnz).TFeld = t & "|" & s
                                    End If
                                Next
                            End If
                        ' IBAN, BIC, BLZ and Konto pass through SecureToString with 0 before
                        ' matching, so the search sees that string result rather than the stored
                        ' member.
                        Case "IBAN" : ss = SecureToString(DATA(ID).IBAN, 0)
                        Case "BIC" : ss = SecureToString(DATA(ID).BIC, 0)
                        Case "Geldinstitut" : ss = DATA(ID).Bank
                        Case "Mandat" : ss = DATA(ID).Mandat
                        Case "BLZ" : ss = SecureToString(DATA(ID).BLZ, 0)
                        Case "Konto" : ss = SecureToString(DATA(ID).Konto, 0)
                        Case "Geburtsname" : ss = DATA(ID).Geburtsname
                        Case "Geburtsort" : ss = DATA(ID).Geburtsort
                        Case "Geburtstag" : ss = DATA(ID).Geburtstag
                        Case "Geschlecht" : ss = DATA(ID).Geschlecht
                        Case "Todestag" : ss = DATA(ID).TodesTag
                        Case "Bemerkung"
                            ' Empty notes are skipped, leaving ss at its initial value.
                            If DATA(ID).Bemerkung <> "" Then
                                ' Notes stored as RTF are loaded into RtfCSV and read back as
                                ' plain Text, so the search text is compared against the visible
                                ' words rather than the formatting codes.
                                If DATA(ID).Bemerkung.StartsWith("{\rtf1\") = True Then
                                    RtfCSV.Rtf = DATA(ID).Bemerkung
                                    ss = RtfCSV.Text
                                Else
                                    ' Notes without the RTF header are searched as stored.
                                    ss = DATA(ID).Bemerkung
                                End If
                            End If
                        Case "Feld1" : ss = DATA(ID).Feld1
                        Case "Feld2" : ss = DATA(ID).Feld2
                        Case "Feld3" : ss = DATA(ID).Feld3
                        Case "Feld4" : ss = DATA(ID).Feld4
                        Case "Feld5" : ss = DATA(ID).Feld5
                        Case "Feld6" : ss = DATA(ID).Feld6
                        Case "Feld7" : ss = DATA(ID).Feld7
                        Case "Feld8" : ss = DATA(ID).Feld8
                        Case "Feld9" : ss = DATA(ID).Feld9
                        Case "Feld10" : ss = DATA(ID).Feld10
                        Case "Feld11" : ss = DATA(ID).Feld11
                        Case "Feld12" : ss = DATA(ID).Feld12
                        Case "Feld13" : ss = DATA(ID).Feld13
                        Case "Feld14" : ss = DATA(ID).Feld14
                        Case "Feld15" : ss = DATA(ID).Feld15
                        Case "Feld16" : ss = DATA(ID).Feld16
                        Case "Feld17" : ss = DATA(ID).Feld17
                        Case "Feld18" : ss = DATA(ID).Feld18
                    End Select
                    ' The shared match test for single-valued fields, using the case mode chosen
                    ' from CheckKlein above.
                    If cClear = True Then
                        If ss.Contains(STXT) Then anz += 1
                    Else
                        If InStr(ss, STXT, CompareMethod.Text) > 0 Then anz += 1
                    End If
                    ' A single-valued hit stores the bare key in TFeld, with no entry number, and
                    ' the whole field text in TData.
                    If anz > 0 Then
                        FFAnz += 1 : ReDim Preserve FoundFL(FFAnz)
                        FoundFL(FFAnz).ID = ID
                        FoundFL(FFAnz).SFeld = ListFeld.Items(i).Text
                        FoundFL(FFAnz).TFeld = t
                        FoundFL(FFAnz).TData = ss
                        ' Marks the whole record as matched; the per-entry cases above add results
                        ' without setting this flag.
                        DATA(ID).MARK = True
                    End If
                End If

            End If
        Next
    End Sub

End Class
