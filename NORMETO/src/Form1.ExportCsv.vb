' Exports the contact records held in DATA(1..DataSumme) to a delimited text file: one header row,
' then one row per marked record, or per record when tAll is set. ExportCSV builds the header
' first and calls ExportCSV_AnzCols for each of the eight multi-value groups (private and business
' phone, mobile, e-mail, web). ExportCSV_AnzCols returns that group's header columns and, through
' its ByRef argument, the column count, so every row can be padded to the same width. Both methods
' rely on the MARK flags, which must be set before the header is built and are cleared as rows are
' written. Errors do not stop either method; they are checked through Err once processing has
' finished.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "CSV-Export"

    ''' <summary>
    ''' Returns True on success, and False when the file is locked or any error was raised. Every
    ''' record's MARK flag is cleared whether or not its row was written, so after the call no
    ''' record remains selected.
    ''' </summary>
    Private Function ExportCSV(tPathFile As String, Optional tAll As Boolean = False) As Boolean
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " - " & CStr(DataSumme))

        ' With Resume Next a failing statement is skipped and the export goes on; the single Err
        ' check at the end decides the result and the message.
        On Error Resume Next
        Dim ss As String, tTANZ As Integer, tMANZ As Integer, tEANZ As Integer, tWANZ As Integer
        Dim gTANZ As Integer, gMANZ As Integer, gEANZ As Integer, gWANZ As Integer, bBemerkung As String
        Dim msFMT As String
        ' The separator is read once from the settings and used for the header, the data rows, the
        ' padding and the cleaning of the note text.
        ss = ASet.f4_CsvTrenner
        ' The result starts as True and is set to False only on the locked-file path or when Err
        ' reports an error.
        ExportCSV = True

        ' If the file is in use, nothing is written and the function returns False.
        If FileInUse(tPathFile) = True Then
            MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & tPathFile & ANF & " wurde verweigert!" & " Der Zugriff wird durch ein anderes Programm gesperrt.", "")
            ExportCSV = False
        Else
            ' Any existing file is deleted first, so a failed export does not leave the old
            ' content behind under the same name.
            If IO.File.Exists(tPathFile) Then
                IO.File.Delete(tPathFile)
            End If

            Dim fileStreamCSV As New IO.FileStream(tPathFile, IO.FileMode.Create)
            Dim myStreamWriterCSVTelefon As New IO.StreamWriter(fileStreamCSV, System.Text.Encoding.Default)
            ' The CSV import (Form41) splits rows at CR, so rows end in CR LF on every system.
            myStreamWriterCSVTelefon.NewLine = vbCrLf

            ' Marking every record must happen before the ExportCSV_AnzCols calls, because those
            ' count only marked records; without it the column counts for an all-records export
            ' would reflect only a partial selection.
            If tAll = True Then
                For z = 1 To DataSumme
                    DATA(z).MARK = True
                Next
            End If
            ' The header column order must match, field for field, the order in which each row is
            ' built below, or values shift under the wrong captions.
            msFMT = "Datensatz" & ss & "Gruppe" & ss & "Ort (Gruppe)" & ss & "Status" & ss
            msFMT = msFMT & "Anrede" & ss & "Vorname" & ss & "Name" & ss & "Ortsteil" & ss & "Straße-Nr." & ss
            msFMT = msFMT & "PLZ" & ss & "Wohnort" & ss & "Land/Region" & ss & "Plus Code" & ss
            ' Each call fills its ByRef count (tTANZ and so on) with the largest number of entries
            ' any marked record has in that group; the row loop uses that count as the fixed
            ' width.
            msFMT = msFMT & ExportCSV_AnzCols(1, "Telefon", tTANZ)
            msFMT = msFMT & ExportCSV_AnzCols(2, "Mobil", tMANZ)
            msFMT = msFMT & ExportCSV_AnzCols(3, "E-Mail", tEANZ)
            msFMT = msFMT & ExportCSV_AnzCols(4, "Webseite", tWANZ)
            msFMT = msFMT & "Fax" & ss

            msFMT = msFMT & "Firma (geschäftlich)" & ss & "Abteilung (geschäftlich)" & ss & "Straße-Nr. (geschäftlich)" & ss & "Postfach (geschäftlich)" & ss & "PLZ (geschäftlich)" & ss & "Ort (geschäftlich)" & ss
            msFMT = msFMT & ExportCSV_AnzCols(5, "Telefon", gTANZ, "(geschäftlich)")
            msFMT = msFMT & ExportCSV_AnzCols(6, "Mobil", gMANZ, "(geschäftlich)")
            msFMT = msFMT & ExportCSV_AnzCols(7, "E-Mail", gEANZ, "(geschäftlich)")
            msFMT = msFMT & ExportCSV_AnzCols(8, "Webseite", gWANZ, "(geschäftlich)")
            msFMT = msFMT & "Fax (geschäftlich)" & ss

            msFMT = msFMT & "Geldinstitut" & ss & "IBAN" & ss & "BIC" & ss & "Mandat" & ss & "BLZ" & ss & "Konto-Nr." & ss
            msFMT = msFMT & "Geburtsdatum" & ss & "Geburtsort" & ss & "Geburtsname" & ss & "Geschlecht" & ss & "Verstorben" & ss
            msFMT = msFMT & "Bemerkung" & ss & "Ordner" & ss & "Tags" & ss
            ' The captions of the eighteen free fields come from DataFeldBez1 to DataFeldBez18 and
            ' line up with Feld1 to Feld18 at the end of each row.
            msFMT = msFMT & DataFeldBez1 & ss & DataFeldBez2 & ss & DataFeldBez3 & ss & DataFeldBez4 & ss & DataFeldBez5 & ss & DataFeldBez6 & ss & DataFeldBez7 & ss & DataFeldBez8 & ss & DataFeldBez9 & ss & DataFeldBez10 & ss
            msFMT = msFMT & DataFeldBez11 & ss & DataFeldBez12 & ss & DataFeldBez13 & ss & DataFeldBez14 & ss & DataFeldBez15 & ss & DataFeldBez16 & ss & DataFeldBez17 & ss & DataFeldBez18 & ss
            ' Every header piece ends in a separator, so the last one is removed; data rows end
            ' with Feld18 and no trailing separator, keeping the column counts equal.
            If msFMT.EndsWith(ss) Then msFMT = msFMT.Substring(0, msFMT.Length - ss.Length)

            myStreamWriterCSVTelefon.WriteLine(msFMT)

            For z = 1 To DataSumme
                If DATA(z).MARK = True Or tAll = True Then
                    ' A note stored as RTF is loaded through the RtfCSV control's Rtf property so
                    ' that only its plain text is exported; other notes are taken as text.
                    If DATA(z).Bemerkung.StartsWith("{\rtf1\") Then
                        RtfCSV.Rtf = DATA(z).Bemerkung
                    Else
                        RtfCSV.Text = DATA(z).Bemerkung
                    End If
                    ' The separator, ANF and semicolons are removed from the note so that its text
                    ' cannot open an extra column or end the surrounding ANF wrapping early.
                    bBemerkung = Replace(RtfCSV.Text, ss, "")
                    bBemerkung = Replace(bBemerkung, ANF, "")
                    bBemerkung = Replace(bBemerkung, ";", "")

                    msFMT = DATA(z).BEZ & ss & DATA(z).GRP & ss & DATA(z).GRA & ss & DATA(z).STA & ss
                    msFMT = msFMT & DATA(z).Anrede & ss & DATA(z).Vorname & ss & DATA(z).Nachname & ss & DATA(z).Ortsteil & ss & DATA(z).StrasseNr & ss
                    ' The postal code is wrapped in ANF like the phone and fax values; the other
                    ' address fields are written as they are.
                    msFMT = msFMT & ANF & DATA(z).PLZ_Wohnort & ANF & ss & DATA(z).Wohnort & ss & DATA(z).Region & ss & DATA(z).PlusCode & ss

                    ' A group with a width of zero has no header columns, so nothing is written
                    ' for it. Otherwise the record's values are written and the remaining width is
                    ' filled with empty fields. Example: tTANZ = 3 and pTANZ = 1 give the value
                    ' plus a separator, followed by two separators, which makes three columns.
                    If tTANZ > 0 Then
                        If DATA(z).pTANZ > 0 Then
                            For t1 = 1 To DATA(z).pTANZ
                                msFMT = msFMT & ANF & DATA(z).pPTelefon(t1).Whois & ANF & ss
                            Next t1
                            msFMT = msFMT & StrDup(tTANZ - DATA(z).pTANZ, CChar(ss))
                        Else
                            msFMT = msFMT & StrDup(tTANZ, CChar(ss))
                        End If
                    End If

                    If tMANZ > 0 Then
                        If DATA(z).pMANZ > 0 Then
                            For m1 = 1 To DATA(z).pMANZ
                                msFMT = msFMT & ANF & DATA(z).pPMobil(m1).Whois & ANF & ss
                            Next m1
                            msFMT = msFMT & StrDup(tMANZ - DATA(z).pMANZ, CChar(ss))
                        Else
                            msFMT = msFMT & StrDup(tMANZ, CChar(ss))
                        End If
                    End If

                    ' E-mail and web addresses are written without ANF wrapping, unlike phone and
                    ' mobile numbers; the padding rule is the same as for phones.
                    If tEANZ > 0 Then
                        If DATA(z).pEANZ > 0 Then
                            For m1 = 1 To DATA(z).pEANZ
                                msFMT = msFMT & DATA(z).pPEMail(m1).Whois & ss
                            Next m1
                            msFMT = msFMT & StrDup(tEANZ - DATA(z).pEANZ, CChar(ss))
                        Else
                            msFMT = msFMT & StrDup(tEANZ, CChar(ss))
                        End If
                    End If

                    If tWANZ > 0 Then
                        If DATA(z).pWANZ > 0 Then
                            For m1 = 1 To DATA(z).pWANZ
                                msFMT = msFMT & DATA(z).pPWeb(m1).Whois & ss
                            Next m1
                            msFMT = msFMT & StrDup(tWANZ - DATA(z).pWANZ, CChar(ss))
                        Else
                            msFMT = msFMT & StrDup(tWANZ, CChar(ss))
                        End If
                    End If

                    ' The private fax is a single fixed column, so it needs no padding.
                    msFMT = msFMT & ANF & DATA(z).pFax & ANF & ss

                    msFMT = msFMT & DATA(z).gFirma & ss
                    msFMT = msFMT & DATA(z).gAbteilung & ss
                    msFMT = msFMT & DATA(z).gStrasseNr & ss
                    msFMT = msFMT & ANF & DATA(z).gPost & ANF & ss
                    msFMT = msFMT & ANF & DATA(z).gPLZ & ANF & ss
                    msFMT = msFMT & DATA(z).gORT & ss

                    ' The business groups use the widths gTANZ to gWANZ from the header calls with
                    ' IDx 5 to 8 and pad each row in the same way as the private groups.
                    If gTANZ > 0 Then
                        If DATA(z).gTANZ > 0 Then
                            For m1 = 1 To DATA(z).gTANZ
                                msFMT = msFMT & ANF & DATA(z).gGTelefon(m1).Whois & ANF & ss
                            Next m1
                            msFMT = msFMT & StrDup(gTANZ - DATA(z).gTANZ, CChar(ss))
                        Else
                            msFMT = msFMT & StrDup(gTANZ, CChar(ss))
                        End If
                    End If

                    If gMANZ > 0 Then
                        If DATA(z).gMANZ > 0 Then
                            For m1 = 1 To DATA(z).gMANZ
                                msFMT = msFMT & ANF & DATA(z).gGMobil(m1).Whois & ANF & ss
                            Next m1
                            msFMT = msFMT & StrDup(gMANZ - DATA(z).gMANZ, CChar(ss))
                        Else
                            msFMT = msFMT & StrDup(gMANZ, CChar(ss))
                        End If
                    End If

                    If gEANZ > 0 Then
                        If DATA(z).gEANZ > 0 Then
                            For m1 = 1 To DATA(z).gEANZ
                                msFMT = msFMT & DATA(z).gGEmail(m1).Whois & ss
                            Next m1
                            msFMT = msFMT & StrDup(gEANZ - DATA(z).gEANZ, CChar(ss))
                        Else
                            msFMT = msFMT & StrDup(gEANZ, CChar(ss))
                        End If
                    End If

                    If gWANZ > 0 Then
                        If DATA(z).gWANZ > 0 Then
                            For m1 = 1 To DATA(z).gWANZ
                                msFMT = msFMT & DATA(z).gGWEB(m1).Whois & ss
                            Next m1
                            msFMT = msFMT & StrDup(gWANZ - DATA(z).gWANZ, CChar(ss))
                        Else
                            msFMT = msFMT & StrDup(gWANZ, CChar(ss))
                        End If
                    End If

                    msFMT = msFMT & ANF & DATA(z).gFax & ANF & ss

                    msFMT = msFMT & DATA(z).Bank & ss
                    ' The bank identifiers go through SecureToString with argument 0 before they
                    ' are written; the bank name and the mandate are written directly.
                    msFMT = msFMT & SecureToString(DATA(z).IBAN, 0) & ss
                    msFMT = msFMT & SecureToString(DATA(z).BIC, 0) & ss
                    msFMT = msFMT & DATA(z).Mandat & ss
                    msFMT = msFMT & SecureToString(DATA(z).BLZ, 0) & ss
                    msFMT = msFMT & SecureToString(DATA(z).Konto, 0) & ss

                    msFMT = msFMT & DATA(z).Geburtstag & ss
                    msFMT = msFMT & DATA(z).Geburtsort & ss
                    msFMT = msFMT & DATA(z).Geburtsname & ss
                    msFMT = msFMT & DATA(z).Geschlecht & ss
                    msFMT = msFMT & DATA(z).TodesTag & ss
                    msFMT = msFMT & ANF & bBemerkung & ANF & ss
                    msFMT = msFMT & DATA(z).DatOrdner & ss
                    msFMT = msFMT & DATA(z).TAGS & ss

                    msFMT = msFMT & DATA(z).Feld1 & ss & DATA(z).Feld2 & ss & DATA(z).Feld3 & ss & DATA(z).Feld4 & ss & DATA(z).Feld5 & ss & DATA(z).Feld6 & ss & DATA(z).Feld7 & ss & DATA(z).Feld8 & ss & DATA(z).Feld9 & ss & DATA(z).Feld10 & ss
                    msFMT = msFMT & DATA(z).Feld11 & ss & DATA(z).Feld12 & ss & DATA(z).Feld13 & ss & DATA(z).Feld14 & ss & DATA(z).Feld15 & ss & DATA(z).Feld16 & ss & DATA(z).Feld17 & ss & DATA(z).Feld18

                    myStreamWriterCSVTelefon.WriteLine(msFMT)
                End If
                ' Clearing the flag here, outside the If, ends the selection for every record in
                ' one pass.
                DATA(z).MARK = False
            Next

            ' Closing the writer flushes its buffered text and also closes the underlying
            ' FileStream.
            myStreamWriterCSVTelefon.Close()

            If IO.File.Exists(tPathFile) Then
                ' SetAttributes replaces all of the file's attributes, so afterwards the file
                ' carries only Archive.
                IO.File.SetAttributes(tPathFile, IO.FileAttributes.Archive)
            End If

            ' The error message appears only on the write path; the locked-file path has already
            ' shown its own message.
            If Err.Number > 0 Then
                MSG_SHOW(Me, 1, 3, 1, "Der Export konnte nicht korrekt abgeschlossen werden.", "")
            End If
        End If
        If Err.Number > 0 Then ExportCSV = False
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Scans the marked records for the largest entry count in the group chosen by IDx (1 to 4
    ''' private, 5 to 8 business). It stores that count in NNN and returns one caption per column,
    ''' each followed by the separator. An IDx outside 1 to 8, or a group where no marked record has
    ''' entries, gives NNN = 0 and an empty string.
    ''' </summary>
    Private Function ExportCSV_AnzCols(ByVal IDx As Integer, ByVal AString As String, ByRef NNN As Integer, Optional ByVal GString As String = "") As String
        On Error Resume Next
        Dim z As Integer, aa As Integer, ee As String
        ee = ASet.f4_CsvTrenner

        aa = 0
        Select Case IDx
            Case 1
                For z = 1 To DataSumme
                    ' Only records with MARK = True count here; the caller marks all records first
                    ' when it exports all records.
                    If DATA(z).MARK = True And aa < DATA(z).pTANZ Then aa = DATA(z).pTANZ
                Next
            Case 2
                For z = 1 To DataSumme
                    If DATA(z).MARK = True And aa < DATA(z).pMANZ Then aa = DATA(z).pMANZ
                Next
            Case 3
                For z = 1 To DataSumme
                    If DATA(z).MARK = True And aa < DATA(z).pEANZ Then aa = DATA(z).pEANZ
                Next
            Case 4
                For z = 1 To DataSumme
                    If DATA(z).MARK = True And aa < DATA(z).pWANZ Then aa = DATA(z).pWANZ
                Next
            Case 5
                For z = 1 To DataSumme
                    If DATA(z).MARK = True And aa < DATA(z).gTANZ Then aa = DATA(z).gTANZ
                Next
            Case 6
                For z = 1 To DataSumme
                    If DATA(z).MARK = True And aa < DATA(z).gMANZ Then aa = DATA(z).gMANZ
                Next
            Case 7
                For z = 1 To DataSumme
                    If DATA(z).MARK = True And aa < DATA(z).gEANZ Then aa = DATA(z).gEANZ
                Next
            Case 8
                For z = 1 To DataSumme
                    If DATA(z).MARK = True And aa < DATA(z).gWANZ Then aa = DATA(z).gWANZ
                Next
        End Select

        ExportCSV_AnzCols = ""
        NNN = aa
        If aa > 0 Then
            ' Only the first column keeps the bare caption; later ones are numbered. Example: with
            ' three columns, "Telefon" gives "Telefon", "Telefon 2" and "Telefon 3", and with a
            ' GString the suffix follows, as in "Telefon 2 (geschäftlich)".
            If GString = "" Then
                For z = 1 To aa
                    If z = 1 Then
                        ExportCSV_AnzCols = ExportCSV_AnzCols & AString & ee
                    Else
                        ExportCSV_AnzCols = ExportCSV_AnzCols & AString & " " & z & ee
                    End If
                Next
            Else
                For z = 1 To aa
                    If z = 1 Then
                        ExportCSV_AnzCols = ExportCSV_AnzCols & AString & " " & GString & ee
                    Else
                        ExportCSV_AnzCols = ExportCSV_AnzCols & AString & " " & z & " " & GString & ee
                    End If
                Next
            End If
        Else
            ExportCSV_AnzCols = ""
        End If
        ' On an error the captions are dropped, but NNN keeps whatever count was already set, so
        ' the caller's padding can then differ from the header.
        If Err.Number > 0 Then ExportCSV_AnzCols = ""
        On Error GoTo 0
    End Function

#End Region

End Class
