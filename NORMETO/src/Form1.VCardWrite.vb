' Exports contact records from the in-memory DATA array as vCard text, and handles renaming of
' tree nodes. VCard_WriteData writes one BEGIN…END block to a StreamWriter that the caller
' supplies. VCard_WriteFile writes one card per file, VCard_WriteAsMultiFiles calls it once for
' each marked record, and VCard_WriteFilesInFile puts all marked records into one file; in UTF-8
' mode the finished file is rewritten by VCard_Handy without a byte order mark. Text that is not
' written raw is escaped through the U8Tab lookup table, which Load_UTF8_Table must fill before
' any export. Errors are trapped with On Error Resume Next and read back from Err.Number, so the
' writers return False instead of throwing.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "VCard-Output"
    ''' <summary>
    ''' ASet.f4_VcfVer picks the version line: 30 gives 3.0, 40 gives 4.0, and any other value gives
    ''' 2.1. When ASet.f4_VcfArt is 1, text values are written raw and tagged Windows-1252. Any
    ''' other value escapes them with VCard_String_Uft8 and tags them as UTF-8 quoted-printable.
    ''' </summary>
    Private Function VCard_WriteData(SWriter As System.IO.StreamWriter, ID As Integer) As Boolean
        ' A failing statement is skipped and writing goes on, so a card with a missing line can
        ' still be written; the raised Err.Number is what makes the function return False.
        On Error Resume Next

        Dim Ok As Boolean = True

        SWriter.WriteLine("BEGIN:VCARD")

        Select Case ASet.f4_VcfVer
            Case 30
                SWriter.WriteLine("VERSION:3.0")
            Case 40
                SWriter.WriteLine("VERSION:4.0")
            Case Else
                SWriter.WriteLine("VERSION:2.1")
        End Select

        'Anrede/Vorname/Nachname
        Dim tFn2 As String
        ' Empty parts are left out so no double spaces appear. For example, Anrede "Dr.", an empty
        ' Vorname and Nachname "Beispiel" give "Dr. Beispiel".
        If DATA(ID).Anrede <> "" Then
            If DATA(ID).Vorname <> "" Then
                tFn2 = DATA(ID).Anrede & " " & DATA(ID).Vorname & " " & DATA(ID).Nachname
            Else
                tFn2 = DATA(ID).Anrede & " " & DATA(ID).Nachname
            End If
        Else
            If DATA(ID).Vorname <> "" Then
                tFn2 = DATA(ID).Vorname & " " & DATA(ID).Nachname
            Else
                tFn2 = DATA(ID).Nachname
            End If
        End If

        If ASet.f4_VcfArt = 1 Then
            SWriter.WriteLine("FN;CHARSET=Windows-1252:" & tFn2)
        Else
            Dim s As String
            s = VCard_String_Uft8(tFn2)
            SWriter.WriteLine("FN;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:" & s)
        End If

        Dim tn As String
        Dim tn2 As String
        Dim oi As Integer

        If ASet.f4_VcfArt = 1 Then
            ' The structured name follows the vCard component order: family name, given name, an
            ' empty additional-names slot, Anrede as the prefix, and an empty suffix.
            tn = DATA(ID).Nachname & ";" & DATA(ID).Vorname & ";;" & DATA(ID).Anrede & ";"
            tn2 = "N;CHARSET=Windows-1252:" & tn
            SWriter.WriteLine(tn2)
        Else
            ' Each component is escaped on its own, so the separating semicolons added here never
            ' pass through the escape table.
            tn = VCard_String_Uft8(DATA(ID).Nachname) & ";" & VCard_String_Uft8(DATA(ID).Vorname) & ";;" & VCard_String_Uft8(DATA(ID).Anrede) & ";"
            tn2 = "N;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:" & tn
            SWriter.WriteLine(tn2)
        End If

        If ASet.f4_VcfArt = 1 Then
            ' Both addresses leave the first two ADR components empty; the work address also ends
            ' with an empty final component.
            SWriter.WriteLine("ADR;TYPE=HOME:;;" & DATA(ID).StrasseNr & ";" & DATA(ID).Wohnort & ";" & DATA(ID).Ortsteil & ";" & DATA(ID).PLZ_Wohnort & ";" & DATA(ID).Region)
            SWriter.WriteLine("ADR;TYPE=WORK:;;" & DATA(ID).gStrasseNr & ";" & DATA(ID).gORT & ";" & DATA(ID).gPost & ";" & DATA(ID).gPLZ & ";")
        Else
            SWriter.WriteLine("ADR;TYPE=HOME;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:;;" & VCard_String_Uft8(DATA(ID).StrasseNr) & ";" & VCard_String_Uft8(DATA(ID).Wohnort) & ";" & VCard_String_Uft8(DATA(ID).Ortsteil) & ";" & VCard_String_Uft8(DATA(ID).PLZ_Wohnort) & ";" & VCard_String_Uft8(DATA(ID).Region))
            SWriter.WriteLine("ADR;TYPE=WORK;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:;;" & VCard_String_Uft8(DATA(ID).gStrasseNr) & ";" & VCard_String_Uft8(DATA(ID).gORT) & ";" & VCard_String_Uft8(DATA(ID).gPost) & ";" & VCard_String_Uft8(DATA(ID).gPLZ) & ";")
        End If

        ' Categories are written without a charset or escaping in both modes, after passing
        ' through RemBackS.
        SWriter.WriteLine("CATEGORIES:" & RemBackS(DATA(ID).GRP))

        If DATA(ID).gFirma <> "" Then
            Dim s As String
            If ASet.f4_VcfArt = 1 Then
                SWriter.WriteLine("ORG;CHARSET=Windows-1252:" & DATA(ID).gFirma)
            Else
                s = VCard_String_Uft8(DATA(ID).gFirma)
                SWriter.WriteLine("ORG;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:" & s)
            End If
        End If

        If DATA(ID).gAbteilung <> "" Then
            Dim s As String
            If ASet.f4_VcfArt = 1 Then
                SWriter.WriteLine("TITLE;CHARSET=Windows-1252:" & DATA(ID).gAbteilung)
            Else
                s = VCard_String_Uft8(DATA(ID).gAbteilung)
                SWriter.WriteLine("TITLE;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:" & s)
            End If
        End If

        ' GENDER and LANG exist only in 4.0. Other versions carry the gender in X-NORMETO-GENDER
        ' instead.
        If ASet.f4_VcfVer = 40 Then
            ' A Geschlecht value other than these three German strings writes no GENDER line. LANG
            ' is always de-DE.
            Select Case DATA(ID).Geschlecht
                Case "Männlich"
                    SWriter.WriteLine("GENDER:M")
                Case "Weiblich"
                    SWriter.WriteLine("GENDER:F")
                Case "Divers"
                    SWriter.WriteLine("GENDER:X")
            End Select
            SWriter.WriteLine("LANG:de-DE")
        End If

        ' KEY is written unescaped as the card's unique identifier.
        SWriter.WriteLine("UID:" & DATA(ID).KEY)


        Dim i As Integer

        'Private E-Mail
        If DATA(ID).pEANZ > 0 Then
            ' The count caps how many of the three slots are read, and empty slots are skipped.
            ' For example, pEANZ = 2 writes slots 1 and 2 only, and a count above 3 still stops at
            ' slot 3.
            For i = 1 To 3
                If Not i > DATA(ID).pEANZ Then
                    If DATA(ID).pPEMail(i).Whois <> "" Then
                        SWriter.WriteLine("EMAIL;HOME:" & DATA(ID).pPEMail(i).Whois)
                    End If
                End If
            Next
        End If

        'Geschäftliche E-Mail
        If DATA(ID).gEANZ > 0 Then
            For i = 1 To 3
                If Not i > DATA(ID).gEANZ Then
                    If DATA(ID).gGEmail(i).Whois <> "" Then
                        SWriter.WriteLine("EMAIL;WORK:" & DATA(ID).gGEmail(i).Whois)
                    End If
                End If
            Next
        End If

        'Private Website
        If DATA(ID).pWANZ > 0 Then
            ' Only the first website slot is exported, whatever the count.
            If DATA(ID).pPWeb(1).Whois <> "" Then
                SWriter.WriteLine("URL;HOME:" & DATA(ID).pPWeb(1).Whois)
            End If
        End If

        'Geschäftliche Website
        If DATA(ID).gWANZ > 0 Then
            If DATA(ID).gGWEB(1).Whois <> "" Then
                SWriter.WriteLine("URL;WORK:" & DATA(ID).gGWEB(1).Whois)
            End If
        End If

        'Private Telefon-Nummer(n)
        For i = 1 To 2
            ' Up to two numbers are written, limited by pTANZ. A count of 0 makes every i exceed
            ' it, so no line is written and no outer guard is needed.
            If Not i > DATA(ID).pTANZ Then
                If DATA(ID).pPTelefon(i).Whois <> "" Then
                    SWriter.WriteLine("TEL;TYPE=VOICE,HOME:" & DATA(ID).pPTelefon(i).Whois)
                End If
            End If
        Next

        'Private Mobil-Nummer(n)
        For i = 1 To 2
            If Not i > DATA(ID).pMANZ Then
                If DATA(ID).pPMobil(i).Whois <> "" Then
                    SWriter.WriteLine("TEL;TYPE=CELL,HOME:" & DATA(ID).pPMobil(i).Whois)
                End If
            End If
        Next

        'Private Fax-Nummer
        If DATA(ID).pFax <> "" Then
            ' Fax numbers are single values written verbatim, with no count field.
            SWriter.WriteLine("TEL;TYPE=FAX;HOME:" & DATA(ID).pFax)
        End If

        'Geschäftliche Telefon-Nummer(n)
        For i = 1 To 2
            If Not i > DATA(ID).gTANZ Then
                If DATA(ID).gGTelefon(i).Whois <> "" Then
                    SWriter.WriteLine("TEL;TYPE=VOICE,WORK:" & DATA(ID).gGTelefon(i).Whois)
                End If
            End If
        Next

        'Geschäftliche Mobil-Nummer(n)
        For i = 1 To 2
            If Not i > DATA(ID).gMANZ Then
                If DATA(ID).gGMobil(i).Whois <> "" Then
                    SWriter.WriteLine("TEL;TYPE=CELL,WORK:" & DATA(ID).gGMobil(i).Whois)
                End If
            End If
        Next

        'Geschäftliche Fax-Nummer
        If DATA(ID).gFax <> "" Then
            SWriter.WriteLine("TEL;TYPE=FAX,WORK:" & DATA(ID).gFax)
        End If

        Dim D1 As DateTime

        'Geburtsdatum/Geburtsort
        If DATA(ID).Geburtstag <> "" Then
            ' CDate parses with the current culture. If the string cannot be parsed, the error is
            ' skipped, BDAY is written from D1's previous value, and the card reports failure.
            D1 = CDate(DATA(ID).Geburtstag)
            SWriter.WriteLine("BDAY:" & Format(D1, "yyyy-MM-dd"))
            If DATA(ID).Geburtsort <> "" Then
                ' The birthplace is only exported when a birthday exists.
                SWriter.WriteLine("BIRTHPLACE;VALUE=text:" & DATA(ID).Geburtsort)
            End If
        End If

        'Todestag
        If DATA(ID).TodesTag <> "" Then
            D1 = CDate(DATA(ID).TodesTag)
            ' BDAY uses the dashed date form, while DEATHDATE uses the compact form without
            ' separators.
            SWriter.Write("DEATHDATE:" & Format(D1, "yyyyMMdd") & vbNewLine)
        End If

        'Notizen
        If DATA(ID).Bemerkung <> "" Then

            ' Notes stored as RTF are loaded through the RtfCSV control so that its Text property
            ' yields plain text; plain notes are assigned directly, and both paths then read
            ' RtfCSV.Text.
            If DATA(ID).Bemerkung.StartsWith("{\rtf1\") Then
                RtfCSV.Rtf = DATA(ID).Bemerkung
            Else
                RtfCSV.Text = DATA(ID).Bemerkung
            End If

            If RtfCSV.Text <> "" Then

                ' The note is split on LF only. Every non-empty line except the last element gets
                ' the quoted-printable CRLF escape plus a trailing "=" soft break, so the next
                ' physical line continues the value. For example, "a" CR LF "b" becomes "a=0D=0A="
                ' CRLF "b" CRLF.
                Dim fLines() As String = RtfCSV.Text.Split(CChar(vbLf))
                Dim cstrLine As String = ""

                For i = 0 To UBound(fLines)
                    If fLines(i) IsNot Nothing And fLines(i) <> "" Then
                        Dim mArt As String
                        If i = UBound(fLines) Then
                            mArt = ""
                        Else
                            mArt = "=0D=0A="
                        End If
                        If ASet.f4_VcfArt = 1 Then
                            ' In Windows-1252 mode the leftover CR from the LF split is removed
                            ' and the line text is kept unescaped.
                            cstrLine = cstrLine & Replace(fLines(i), vbCr, "").Trim & mArt & vbNewLine
                        Else
                            ' In escaped mode the trimmed line is converted by VCard_String_Uft8
                            ' before the break marker is added.
                            cstrLine = cstrLine & VCard_String_Uft8(Replace(fLines(i), vbNewLine, "").Trim()) & mArt & vbNewLine
                        End If
                    End If
                Next

                If ASet.f4_VcfArt = 1 Then
                    SWriter.WriteLine("NOTE;CHARSET=Windows-1252;ENCODING=QUOTED-PRINTABLE:" & cstrLine)
                Else
                    SWriter.WriteLine("NOTE;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:" & cstrLine)
                End If

            End If
        End If

        'Foto
        If ASet.f4_VcfFoto Then
            ' The stored bytes are decoded and re-encoded as JPEG whatever their original format,
            ' which is why every PHOTO variant below declares JPEG. The inner Using disposes the
            ' image before mstream is read.
            If Not DATA(ID).FotoBytes Is Nothing Then

                Using mstream As New MemoryStream

                    Dim fLine As String = ""
                    Dim outLine As String = ""

                    Using fotoStream As New MemoryStream(DATA(ID).FotoBytes), ThisFoto As Image = Image.FromStream(fotoStream)

                        ThisFoto.Save(mstream, System.Drawing.Imaging.ImageFormat.Jpeg)
                    End Using
                    Dim arrImage As Byte() = mstream.ToArray()

                    If arrImage.Length > 0 Then

                        fLine = System.Convert.ToBase64String(arrImage, Base64FormattingOptions.None)
                        ' Each version gets its own property syntax: 3.0 uses ENCODING=b, 4.0 uses
                        ' a data URI, and 2.1 uses the BASE64 parameter.
                        Select Case ASet.f4_VcfVer
                            Case 30
                                fLine = "PHOTO;TYPE=JPEG;ENCODING=b:" & fLine
                            Case 40
                                fLine = "PHOTO:data:image/jpeg;base64," & fLine
                            Case Else
                                fLine = "PHOTO;JPEG;ENCODING=BASE64:" & fLine
                        End Select
                        ' The whole property line is folded: after every 76 characters a line
                        ' break and a leading space start a continuation line, and oi counts
                        ' characters since the last break. A 200-character line becomes chunks of
                        ' 76, 76 and 48. The final line break plus WriteLine leave an empty line
                        ' after the photo.
                        For i = 1 To fLine.Length
                            outLine = outLine & fLine.Substring(i - 1, 1)
                            oi = oi + 1
                            If oi = 76 And i < fLine.Length Then
                                outLine = outLine & vbNewLine & " "
                                oi = 0
                            End If
                            If i = fLine.Length Then
                                outLine = outLine & vbNewLine
                            End If
                        Next
                        SWriter.WriteLine(outLine)

                    End If

                End Using

            End If

        End If

        'Spezial NORMETO
        SWriter.WriteLine("PRODID:Adress Little <contacts.example>")

        ' Custom X- properties carry BEZ (also the per-record file name in multi-file export), GRA
        ' via RemBackS, and STA. Gender is added here only for versions other than 4.0, which
        ' wrote GENDER above.
        If ASet.f4_VcfArt = 1 Then
            SWriter.WriteLine("X-NORMETO-FILE;CHARSET=Windows-1252:" & DATA(ID).BEZ)
            SWriter.WriteLine("X-NORMETO-CATEGORIES;CHARSET=Windows-1252:" & RemBackS(DATA(ID).GRA))
            SWriter.WriteLine("X-NORMETO-STATUS;CHARSET=Windows-1252:" & DATA(ID).STA)
            If ASet.f4_VcfVer <> 40 And DATA(ID).Geschlecht <> "" Then
                SWriter.WriteLine("X-NORMETO-GENDER;CHARSET=Windows-1252:" & DATA(ID).Geschlecht)
            End If
        Else
            Dim s As String
            s = VCard_String_Uft8(DATA(ID).BEZ)
            SWriter.WriteLine("X-NORMETO-FILE;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:" & s)
            s = VCard_String_Uft8(RemBackS(DATA(ID).GRA))
            SWriter.WriteLine("X-NORMETO-CATEGORIES;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:" & s)
            s = VCard_String_Uft8(DATA(ID).STA)
            SWriter.WriteLine("X-NORMETO-STATUS;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:" & s)
            If ASet.f4_VcfVer <> 40 And DATA(ID).Geschlecht <> "" Then
                s = VCard_String_Uft8(DATA(ID).Geschlecht)
                SWriter.WriteLine("X-NORMETO-GENDER;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:" & s)
            End If
        End If

        Dim dt As String
        ' Characters 1–8 of DAT become the part before "T" and characters 9–14 the part after it,
        ' with "Z" appended. A DAT shorter than 14 characters raises an error, so REV is written
        ' empty and the card reports failure.
        dt = DATA(ID).DAT.Substring(0, 8) & "T" & DATA(ID).DAT.Substring(8, 6) & "Z"
        Dim sj As String = "REV:" & dt & vbNewLine
        SWriter.Write(sj)

        SWriter.WriteLine("END:VCARD")

        ' Any error anywhere in the card makes the result False, but END:VCARD has already been
        ' written, so the block stays closed.
        If Err.Number > 0 Then
            Ok = False
        End If

        On Error GoTo 0
        Return Ok

    End Function

    ''' <summary>
    ''' An existing file is deleted first. ASet.f4_VcfArt = 2 writes with Encoding.UTF8, which emits
    ''' a byte order mark; any other value uses Encoding.Default.
    ''' </summary>
    Private Function VCard_WriteFile(FileVCF As String, ID As Integer) As Boolean
        On Error Resume Next

        Dim Ok As Boolean = True

        If System.IO.File.Exists(FileVCF) Then
            System.IO.File.Delete(FileVCF)
        End If

        Dim fs As New System.IO.FileStream(FileVCF, FileMode.Create)

        Dim encd As System.Text.Encoding
        Select Case ASet.f4_VcfArt
            Case 2
                encd = System.Text.Encoding.UTF8
            Case Else
                encd = System.Text.Encoding.Default
        End Select

        Dim sWriter As New System.IO.StreamWriter(fs, encd)

        Ok = VCard_WriteData(sWriter, ID)

        ' The writer must be closed before VCard_Handy reopens the file; closing also flushes the
        ' buffered text to disk.
        sWriter.Close()
        fs.Close()

        If ASet.f4_VcfArt = 2 Then
            'UTF-8 - BOM (EF BB BF) entfernen
            VCard_Handy(FileVCF)
        End If

        ' On any failure the file is deleted so no partial card remains, and a message is shown.
        ' On success the attributes are set to Archive alone, replacing any others.
        If Ok = False Or Err.Number > 0 Then
            Ok = False
            If System.IO.File.Exists(FileVCF) Then
                System.IO.File.Delete(FileVCF)
            End If
            MSG_SHOW(Me, 1, 3, 1, "Die VCard-Datei " & ANF & FileVCF & ANF & "konnte nicht korrekt gespeichert werden.", "")
        Else
            If System.IO.File.Exists(FileVCF) Then
                System.IO.File.SetAttributes(FileVCF, IO.FileAttributes.Archive)
            End If
        End If

        On Error GoTo 0
        Return Ok

    End Function

    ''' <summary>
    ''' Marked records are exported in index order from 1 to DataSumme, each to its BEZ cleaned by
    ''' FileExactName plus ".vcf", and the loop stops at the first file that fails. Two records with
    ''' the same BEZ end up as one file, because VCard_WriteFile deletes the earlier one. A missing
    ''' or read-only folder writes nothing and still returns True.
    ''' </summary>
    Private Function VCard_WriteAsMultiFiles(tFolder As String) As Boolean
        On Error Resume Next

        Dim Ok As Boolean = True
        Dim NotOk As Boolean

        If System.IO.Directory.Exists(tFolder) Then
            If Not FolderIsReadOnly(tFolder) Then

                ' The window title is saved so it can be restored after the loop, which shows
                ' progress in the title bar.
                Dim MyChef As String = Me.Text
                Me.Text = "Exportiere Datensätze als VCard *.vcf - Einen Moment bitte ..."
                Me.Cursor = Cursors.WaitCursor

                Dim VeLoopV As Integer

                For VeLoopV = 1 To DataSumme
                    If DATA(VeLoopV).MARK Then

                        Dim tBEZ As String = DATA(VeLoopV).BEZ   'BEZ +.vcf = Dateiname !

                        If Not VCard_WriteFile(AddBackS(tFolder) & FileExactName(DATA(VeLoopV).BEZ) & ".vcf", VeLoopV) Then
                            NotOk = True
                            Exit For
                        End If

                    End If
                Next

                Me.Text = MyChef
                Me.Cursor = Cursors.Default

            End If
        End If

        If Err.Number > 0 Or NotOk Then
            MSG_SHOW(Me, 1, 3, 1, "Die VCard-Dateien konnten nicht korrekt erstellt werden.", "")
            Ok = False
        End If

        On Error GoTo 0
        Return Ok

    End Function

    ''' <summary>
    ''' All marked records are written one after another into a single file; FileMode.Create
    ''' truncates any existing file. If no record is marked, the file is left without cards.
    ''' </summary>
    Private Function VCard_WriteFilesInFile(FileVCF As String) As Boolean
        Dim NotOk As Boolean

        On Error Resume Next

        Dim Ok As Boolean = True

        Dim fs As New System.IO.FileStream(FileVCF, FileMode.Create)

        Dim encd As System.Text.Encoding
        Select Case ASet.f4_VcfArt
            Case 2
                encd = System.Text.Encoding.UTF8
            Case Else
                encd = System.Text.Encoding.Default
        End Select

        Dim sWriter As New System.IO.StreamWriter(fs, encd)

        Dim MyChef As String = Me.Text
        Me.Text = "Exportiere Datensätze als eine VCard-Datei *.vcf - Einen Moment bitte ..."
        Status_SetInfo("Eine VCard-Datei aus ausgewähleten Datensätzen erstellen ... ", "")
        Status_PanelInfo("Erstelle eine VCard-Datei ...", 0)
        Me.Cursor = Cursors.WaitCursor

        Dim VeLoopV As Integer

        For VeLoopV = 1 To DataSumme
            If DATA(VeLoopV).MARK Then
                ' The first card that reports failure ends the export, and the whole file is
                ' deleted below.
                If Not VCard_WriteData(sWriter, VeLoopV) Then
                    NotOk = True
                    Exit For
                End If
            End If
            ' This also stops the loop on errors raised outside VCard_WriteData, which that
            ' function's own result would not report.
            If Err.Number > 0 Then
                Exit For
            End If
        Next

        sWriter.Close()
        fs.Close()

        ' Closing happens before this call because VCard_Handy reads and rewrites the same path.
        Select Case ASet.f4_VcfArt
            Case 2
                'UTF-8 - BOM (EF BB BF) entfernen
                VCard_Handy(FileVCF)
        End Select

        Me.Text = MyChef

        Status_PanelInfo_Off(0, False)

        Me.Cursor = Cursors.Default

        ' Title, status panel and cursor are restored before this check, so they are reset on both
        ' success and failure.
        If Err.Number > 0 Or NotOk Then
            If System.IO.File.Exists(FileVCF) Then
                System.IO.File.Delete(FileVCF)
            End If
            MSG_SHOW(Me, 1, 3, 1, "Die VCard-Datei " & ANF & FileVCF & ANF & "konnte nicht korrekt erstellt werden.", "")
            Ok = False
        Else
            If System.IO.File.Exists(FileVCF) Then
                System.IO.File.SetAttributes(FileVCF, IO.FileAttributes.Archive)
            End If
        End If

        On Error GoTo 0
        Return Ok

    End Function

    ''' <summary>
    ''' The whole file is read as UTF-8 text and written back through an encoding without a
    ''' preamble, which drops the three-byte mark. An empty file is left untouched, and WriteLine
    ''' adds one more line break at the end.
    ''' </summary>
    Private Sub VCard_Handy(FileVCF As String)

        On Error Resume Next

        Dim LineText As String
        Using rStream As New StreamReader(FileVCF, System.Text.Encoding.UTF8, False)
            LineText = rStream.ReadToEnd()
        End Using

        ' The file is deleted before rewriting, so a write failure here loses the file; this is
        ' reported by the message below.
        If LineText <> "" Then
            If System.IO.File.Exists(FileVCF) Then
                System.IO.File.Delete(FileVCF)
                Dim A As New System.Text.UTF8Encoding(False) 'Kein Preamble
                Using sWriter As New StreamWriter(FileVCF, False, A)
                    sWriter.WriteLine(LineText)
                    sWriter.Close()
                End Using
                If System.IO.File.Exists(FileVCF) Then
                    System.IO.File.SetAttributes(FileVCF, IO.FileAttributes.Archive)
                End If
            End If
        End If

        If Err.Number > 0 Then
            MSG_SHOW(Me, 1, 3, 1, "Die VCard-Datei " & ANF & FileVCF & ANF & "konnte nicht korrekt gespeichert werden.", "")
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The reverse of VCard_String_Uft8: for each table entry the escape form is built (Value "ab
    ''' cd" becomes "=AB=CD") and replaced by its Sign. "=0A" and "=0D=0A=" become line breaks. Any
    ''' "=" left afterwards is removed, including soft breaks and literal equals signs. Entries are
    ''' applied in the descending order set by Load_UTF8_Table.
    ''' </summary>
    Private Function VCard_Utf8_String(utf8Line As String) As String
        On Error Resume Next

        VCard_Utf8_String = ""

        If utf8Line <> "" Then
            Dim VeLoop As Integer
            Dim UTFZ As String

            For VeLoop = 1 To AnzU8

                UTFZ = "=" & U8Tab(VeLoop).Value.Replace(" ", "=").ToUpper

                If UTFZ = "=0A" Or UTFZ = "=0D=0A=" Then
                    If InStr(utf8Line, UTFZ) > 0 Then
                        utf8Line = utf8Line.Replace(UTFZ, vbNewLine)
                    End If
                Else
                    If InStr(utf8Line, UTFZ) > 0 Then
                        utf8Line = utf8Line.Replace(UTFZ, U8Tab(VeLoop).Sign)
                    End If
                End If

            Next

            utf8Line = utf8Line.Replace("=", "")

            VCard_Utf8_String = utf8Line

        End If

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Each character is looked up linearly in U8Tab, and the first entry whose Sign matches
    ''' appends its escape form: Value "ab cd" gives "=AB=CD". A character with no entry adds
    ''' nothing, so it is dropped from the output. An empty input returns "".
    ''' </summary>
    Private Function VCard_String_Uft8(cstrLine As String) As String

        On Error Resume Next

        VCard_String_Uft8 = ""

        If cstrLine <> "" Then

            Dim i As Integer, ii As Integer
            Dim UTFZ As String
            Dim ch As String
            UTFZ = ""

            For i = 1 To cstrLine.Length
                ch = Mid(cstrLine, i, 1)
                For ii = 1 To AnzU8
                    If vbNewLine = ch Then
                        UTFZ = UTFZ & "=0A"
                        Exit For
                    ElseIf U8Tab(ii).Sign = ch Then
                        UTFZ = UTFZ & "=" & U8Tab(ii).Value.Replace(" ", "=").ToUpper
                        Exit For
                    End If
                Next
            Next

            VCard_String_Uft8 = UTFZ

        End If

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Entries come from the utf8vcf resource, which is written to a GUID-named temp file and read
    ''' back line by line. Only lines with exactly three ";"-separated fields (Sign;Value;Name) are
    ''' kept, at indexes 1 to AnzU8; index 0 stays unused.
    ''' </summary>
    Private Sub Load_UTF8_Table()

        On Error Resume Next

        Dim fa As String
        fa = TempFolder & Guid.NewGuid.ToString

        ' SafeDelete runs before and after, so the temp file does not remain once the table is
        ' loaded.
        SafeDelete(fa)
        System.IO.File.WriteAllText(fa, My.Resources.utf8vcf)

        Dim VeLoop As Integer

        AnzU8 = 0 : ReDim U8Tab(AnzU8)

        Dim Zeilen() As String = System.IO.File.ReadAllLines(fa)
        Dim a() As String
        For VeLoop = 0 To UBound(Zeilen)
            If Zeilen(VeLoop) <> "" Then
                a = Split(Zeilen(VeLoop), ";")
                If UBound(a) = 2 Then
                    AnzU8 = AnzU8 + 1
                    ReDim Preserve U8Tab(AnzU8)
                    U8Tab(AnzU8).Sign = a(0)
                    U8Tab(AnzU8).Value = a(1)
                    U8Tab(AnzU8).Name = a(2)
                End If
            End If
        Next

        Dim tStr() As String
        ReDim tStr(AnzU8)
        For VeLoop = 1 To AnzU8 : tStr(VeLoop) = U8Tab(VeLoop).Value : Next
        ' tStr is a parallel key array, so sorting it reorders U8Tab by Value with the default
        ' string comparer. Its Nothing key at index 0 sorts first, which keeps slot 0 in place.
        Array.Sort(tStr, U8Tab)
        ' Reversing 1..AnzU8 gives descending order, so "b", "ab cd", "ab" replaces the longer "ab
        ' cd" sequence before its prefix "ab". For duplicate Signs, the entry with the larger
        ' Value is found first.
        Array.Reverse(U8Tab, 1, AnzU8)


        SafeDelete(fa)

        On Error GoTo 0
    End Sub

#End Region

    ''' <summary>
    ''' Acts only on a completed, non-empty edit while WorkLabelEdit_Node and the rename setting are
    ''' set. An unchanged label arrives as Nothing, which compares equal to "", so it is ignored.
    ''' The node Tag selects the kind: 20000 is the database, 10000–19999 a group, and 1–9999 an
    ''' entry. Setting CancelEdit restores the old label.
    ''' </summary>
    Private Sub TreeView1_AfterLabelEdit(sender As Object, e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit

        On Error Resume Next

        If Not e.CancelEdit And e.Label <> "" And WorkLabelEdit_Node = True And ASet.f7_RenameNode = True Then

            Dim NodeTyp As Integer = CInt(e.Node.Tag)

            Select Case NodeTyp
                Case 20000
                    '==========
                    'Datenbasis
                    '==========
                    Dim neuBEZ As String = FileExactName(e.Label)

                    If neuBEZ <> "" Then
                        DataSave = True
                        Rename_DB(neuBEZ)
                    Else
                        e.CancelEdit = True
                    End If

                Case 10000 To 19999
                    '===============
                    'Ordner Gruppe |
                    '===============
                    Dim nbez As String = FileExactName(e.Label)

                    If nbez <> "" Then
                        Dim spath As String = NodeGetShortPath(e.Node.FullPath)
                        ' A group name already present under the same short path is rejected, so
                        ' two sibling groups cannot share a name.
                        If Not NodeHash_Exist(spath, nbez) Then
                            DataSave = True
                            Rename_GRP(nbez)
                        Else
                            e.CancelEdit = True
                        End If

                    Else
                        e.CancelEdit = True
                    End If

                Case 1 To 9999
                    '=======
                    'Eintrag|
                    '=======
                    Dim neuBEZ As String = FileExactName(e.Label)

                    If neuBEZ <> "" Then
                        ' The entry is renamed only when no record with the cleaned name exists
                        ' yet.
                        If Data_Exists(neuBEZ, 0) = False Then
                            DataSave = True
                            Rename_File(e.Label)
                        Else
                            e.CancelEdit = True
                        End If
                    Else
                        e.CancelEdit = True
                    End If

            End Select

        End If

        ' Clearing the flag after every edit means the next BeforeLabelEdit cancels again until it
        ' is re-armed.
        WorkLabelEdit_Node = False

        On Error GoTo 0
    End Sub

    Private Sub TreeView1_BeforeLabelEdit(sender As Object, e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.BeforeLabelEdit

        ' When the flag is clear, this edit is cancelled and the flag is armed, so only a later
        ' edit attempt, or one begun with the flag already set, actually opens the editor.
        If WorkLabelEdit_Node = False Then

            WorkLabelEdit_Node = True

            e.CancelEdit = True

        End If

    End Sub

End Class
