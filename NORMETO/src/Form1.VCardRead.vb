' Imports one vCard file into the form's import array IMPO, one record per BEGIN:VCARD…END:VCARD
' block. A first pass reads the whole file upper-cased, only to confirm the card markers and a
' 2.1, 3.0 or 4.0 version. A second pass reads the file line by line. While a card is open, every
' line is appended to the shared vcLine buffer and recognised properties are parsed into the
' shared record VCF, with marker prefixes tagging note and photo continuation lines. At END:VCARD
' the buffer is scanned to assemble the note and photo, fallbacks fill the name and dates, and VCF
' is appended to IMPO. After the loop, an error clears IMPO, and a result within the 8192 limit is
' passed with the file name to VCard_AddFiles.
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the vCard file at vcffile and leaves its cards in IMPO(1..IMPOAnz); IMPO(0) is never
    ''' written here. With On Error Resume Next active, a runtime error does not stop the method:
    ''' execution continues with the next statement, and the Err check at the end then discards
    ''' every card and shows the invalid-file message. The file is opened twice, so it must still be
    ''' readable when the second pass starts.
    ''' </summary>
    Private Sub VCard_ReadData(vcffile As String)
        '------------------------------------------------------------------------------------
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        '------------------------------------------------------------------------------------

        On Error Resume Next

        ' The status panel is set before any file access, so it already shows the import when an
        ' invalid file is reported at the end.
        Status_PanelInfo("VCard Kontakte importieren", 0)
        Status_SetInfo("Vorbereiten ...", "")
        ' The encoding is chosen once and reused for both passes. When IsUTF8_File returns False,
        ' the text is decoded with the platform's default encoding.
        Dim ENC As System.Text.Encoding
        If IsUTF8_File(vcffile) Then
            ENC = System.Text.Encoding.UTF8
        Else
            ENC = System.Text.Encoding.Default
        End If
        Dim sReader As New System.IO.StreamReader(vcffile, ENC)
        ' The first pass upper-cases the whole text, so the marker and version checks below ignore
        ' case. The second pass works on the raw lines, so its tests, such as
        ' "TYPE=JPEG;ENCODING=b" or "image/png;base64,", are case-sensitive.
        Dim BinText As String = sReader.ReadToEnd.ToUpper
        sReader.Close()

        Dim x, vcLesen As Boolean
        Dim vcVersion As Integer
        ' Both markers must occur somewhere in the file. The three version checks then run in
        ' order, and each match overwrites vcVersion, so the last one wins: a file containing both
        ' VERSION:2.1 and VERSION:4.0 gets vcVersion 40, and the 4.0 photo rules apply to all of
        ' its cards. Without any of the three versions, x stays False and nothing is imported.
        If BinText.Contains("BEGIN:VCARD") And BinText.Contains("END:VCARD") Then
            If BinText.Contains("VERSION:2.1") Then
                x = True
                vcVersion = 21
            End If
            If BinText.Contains("VERSION:3.0") Then
                x = True
                vcVersion = 30
            End If
            If BinText.Contains("VERSION:4.0") Then
                x = True
                vcVersion = 40
            End If
        End If
        ' The upper-cased copy is needed only for the checks above. Clearing it drops the full
        ' text before the second pass reads the file again.
        BinText = ""

        If x = True Then
            ' IMPO is reset to a single slot at index 0. Each finished card is appended at the new
            ' IMPOAnz, so IMPOAnz is both the card count and the highest used index.
            IMPOAnz = 0
            ReDim IMPO(IMPOAnz)
            Dim zeile As String
            ' These flags carry state from one line to the next. vcNichtEndenderZeile marks that
            ' the following line continues a multi-line NOTE, vcLesenVB64 that it continues base64
            ' photo data, and vcAnl, set by a NOTE header, selects quoted-printable decoding of
            ' the note at END:VCARD.
            Dim vcNichtEndenderZeile As Boolean
            Dim vcAnl, vcLesenVB64 As Boolean
            ' STrange receives the colon position of a NOTE header and is zeroed at each
            ' BEGIN:VCARD. TELDBA holds the colon position of the current TEL line. Strasse counts
            ' how many of PREF, HOME and WORK a cell entry without VOICE matched.
            Dim STrange As Integer
            Dim TELDBA, Strasse As Integer
            ' The loop reads one line per pass and leaves only after handling the line at which
            ' the stream reports its end, so the last line is processed too.
            Dim sReader2 As New System.IO.StreamReader(vcffile, ENC)
            Do
                zeile = sReader2.ReadLine
                ' A Nothing result or an empty line is skipped without touching any flag, so a
                ' blank line inside base64 or note data does not end that continuation.
                If zeile IsNot Nothing Then
                    If zeile <> "" Then
                        ' A BEGIN:VCARD line starts a new card. VCard_Null is called before any
                        ' property of the card is parsed, and the reading and continuation flags
                        ' start cleared, even when a previous card never reached END:VCARD.
                        ' Because vcLesen is now True, the BEGIN line itself is then stored in
                        ' vcLine like any other card line.
                        If zeile.Contains("BEGIN:VCARD") Then
                            Call VCard_Null() : vcLesen = True : STrange = 0 : vcNichtEndenderZeile = False : vcLesenVB64 = False
                        End If

                        ' vcLesen is cleared before the block below runs, so the END:VCARD line
                        ' itself is never stored in vcLine. The rest of this block turns the
                        ' buffered and parsed data into the final record and appends it.
                        If zeile.Contains("END:VCARD") Then
                            vcLesen = False

                            ' BEZ precedence. An X-NORMETO-FILE value set during the card is kept.
                            ' Otherwise the order is "Nachname - Vorname", then Vorname alone,
                            ' then Nachname alone, then the file name, then FN. Example: Doe and
                            ' Jane give "Doe - Jane".
                            If VCF.BEZ = "" Then ' SPECIAL FORMAT: Nachname - Vorname
                                If VCF.Vorname <> "" Then
                                    If VCF.Nachname <> "" Then
                                        VCF.BEZ = VCF.Nachname & " - " & VCF.Vorname
                                    Else
                                        VCF.BEZ = VCF.Vorname
                                    End If
                                Else ' NUR NACHNAME VORHANDEN
                                    VCF.BEZ = VCF.Nachname
                                End If
                            End If

                            If VCF.BEZ = "" Then
                                ' 14.10.2023
                                VCF.BEZ = GetFileNameofPathwithoutExt(vcffile)
                            End If
                            If VCF.BEZ = "" And vcNameFN <> "" Then
                                ' Falls FN existiert
                                ' 13.10.2023
                                VCF.BEZ = vcNameFN
                            End If
                            ' Independently of BEZ, a card without a family name takes the FN text
                            ' as Nachname. A card holding only "FN:Acme Support" therefore gets
                            ' "Acme Support" as Nachname.
                            If VCF.Nachname = "" And vcNameFN <> "" Then
                                ' Falls FN existiert
                                ' 13.10.2023
                                VCF.Nachname = vcNameFN
                            End If

                            ' These locals are rebuilt for each card. vcBemerkung collects the
                            ' note text and vcFoto the base64 photo text from the tagged vcLine
                            ' entries.
                            Dim vcBemerkung, vcFoto As String
                            Dim vcSonst As String

                            ' When no REV line filled DAT, the file's last write time is used in
                            ' the same 14-digit yyyyMMddHHmmss form that the REV parsing produces.
                            If VCF.DAT = "" Then
                                Dim FI As New System.IO.FileInfo(vcffile)
                                VCF.DAT = Format(FI.LastWriteTime, "yyyyMMddHHmmss")
                                FI = Nothing
                            End If

                            ' GRE records the moment of import in the same 14-digit form and is
                            ' set for every card, whatever the file contains.
                            VCF.GRE = Format(Now, "yyyyMMddHHmmss")

                            vcBemerkung = "" : vcFoto = "" : vcSonst = ""

                            ' Entries 1 to vcAnz of the line buffer are scanned in file order.
                            ' Only entries beginning with "--0--" (note text) or "--1--" (photo
                            ' data) contribute; the marker is removed and the pieces are joined
                            ' without separators, apart from the line-break handling below.
                            For i = 1 To vcAnz
                                If vcLine(i).StartsWith("--0--") = True Then
                                    ' BEMERKUNG
                                    If vcAnl = True Then
                                        ' UTF8
                                        ' QUOTED-PRINTABLE
                                        ' 21.11.2023
                                        ' SONDERZEICHEN DECODIEREN
                                        Dim BT As String = vcLine(i).Replace("--0--", "").Replace("=0D=0A=", "XX")
                                        ' In quoted-printable mode, each encoded break ("=0D=0A="
                                        ' with its trailing soft-break "=", or a bare "=0A")
                                        ' becomes the placeholder "XX" before decoding, so the
                                        ' note line "Hallo=0D=0A=" contributes "HalloXX". In plain
                                        ' mode, "=0D=0A=" is turned into vbNewLine directly.
                                        BT = BT.Replace("=0A", "XX")
                                        vcBemerkung = vcBemerkung & BT
                                    Else
                                        ' NORMAL TEXT
                                        vcBemerkung = vcBemerkung & vcLine(i).Replace("--0--", "").Replace("=0D=0A=", vbNewLine)
                                    End If
                                End If
                                ' Photo pieces are joined with no separator, so the base64 chunks
                                ' from consecutive lines form one continuous string.
                                If vcLine(i).StartsWith("--1--") = True Then
                                    ' FOTO
                                    vcFoto = vcFoto & vcLine(i).Replace("--1--", "")
                                End If
                            Next

                            ' Notes flagged as UTF-8 quoted-printable by the last NOTE header are
                            ' decoded; other notes are stored as plain text.
                            If vcAnl = True Then
                                ' Decoding runs only when note text was collected; an empty note
                                ' leaves VCF.Bemerkung unchanged.
                                If vcBemerkung <> "" Then
                                    ' Doubled "=" signs are collapsed to one before
                                    ' VCard_Utf8_String decodes the text. The "XX" placeholders
                                    ' become line breaks only as the last step, after decoding.
                                    vcBemerkung = vcBemerkung.Replace("==", "=")
                                    vcBemerkung = VCard_Utf8_String(vcBemerkung)
                                    VCF.Bemerkung = vcBemerkung.Replace("XX", vbNewLine)
                                End If
                            Else
                                If vcBemerkung <> "" Then
                                    VCF.Bemerkung = vcBemerkung
                                End If
                            End If

                            ' The joined photo text is trimmed and converted by
                            ' VCard_Base64ToBytes. FotoTyp, set when the PHOTO header was parsed,
                            ' tells whether the header named JPEG (1) or PNG (2).
                            If vcFoto <> "" Then ' ---> VCF.FotoBytes = ...
                                VCF.FotoBytes = VCard_Base64ToBytes(vcFoto.Trim)
                            End If

                            ' IMPO grows by one slot with its contents preserved. Since the count
                            ' is raised first, the first card lands at index 1.
                            IMPOAnz = IMPOAnz + 1
                            ReDim Preserve IMPO(IMPOAnz)
                            IMPO(IMPOAnz) = VCF
                        End If

                        ' Lines from BEGIN:VCARD up to the line before END:VCARD reach this block.
                        ' Every such line gets its own vcLine slot before any property is parsed.
                        If vcLesen = True Then
                            ' ANFANG UND ENDE DER DATEI VORHANDEN

                            If vcLesenVB64 = True Then
                                ' Photo continuation stops at the first line containing ":", which
                                ' starts a new property; base64 text never contains a colon.
                                If zeile = "" Or zeile.Contains(":") Then vcLesenVB64 = False
                            End If

                            ' vcLine is used from index 1 and grows by one slot per stored line,
                            ' keeping earlier entries. Because vcAnz is raised first, it always
                            ' points at the slot just written, which the NOTE branch below relies
                            ' on.
                            vcAnz += 1 : ReDim Preserve vcLine(vcAnz)
                            ' A continuation line is tagged instead of stored plain: "--0--" while
                            ' a note runs, "--1--" while photo data runs. The flags still hold the
                            ' values left by the previous line here, so the last line of a run is
                            ' also tagged before the checks below clear the flag.
                            If vcLesenVB64 = True Or vcNichtEndenderZeile = True Then
                                ' SONDERFALL für BASE64C, PNG, JPEG
                                If vcNichtEndenderZeile = True Then vcLine(vcAnz) = "--0--" & zeile.Trim()
                                If vcLesenVB64 = True Then vcLine(vcAnz) = "--1--" & zeile.Trim()
                                ' A photo chunk ending in "=" is taken as the final one, since
                                ' base64 padding appears only at the end. A chunk ending in "AA=="
                                ' stops the photo run, and the next line is stored plain.
                                If zeile.EndsWith("=") = True Then vcLesenVB64 = False ' 20.10.2023
                            Else
                                vcLine(vcAnz) = zeile.Trim()
                            End If
                            ' A note run continues only while each line ends with "=0D=0A="; a
                            ' line containing ":" also ends it. For a NOTE header ending in
                            ' "A=0D=0A=" followed by "B=0D=0A=" and "C=0D=0A", both B and C are
                            ' tagged "--0--", C clears the flag, and the line after C is handled
                            ' normally.
                            If vcNichtEndenderZeile = True And zeile.EndsWith("=0D=0A=") = False Then vcNichtEndenderZeile = False
                            If vcNichtEndenderZeile = True And zeile.Contains(":") Then vcNichtEndenderZeile = False

                            ' Only lines with a colon are parsed as properties; colon-free
                            ' continuation lines were already stored and stop here. Every test
                            ' below is checked on each such line, and each takes its value from
                            ' after the first colon unless noted otherwise.
                            If zeile.Contains(":") Then

                                Dim sin As String = zeile

                                ' InStr is 1-based and Substring 0-based, so Substring(ypf) starts
                                ' right after ":". For "X-NORMETO-FILE:Abc", ypf is 12 and the value
                                ' is "Abc". "> 2" demands at least two characters before the
                                ' colon.
                                If sin.StartsWith("X-NORMETO-FILE") = True Then
                                    Dim ypf As Integer = InStr(1, sin, ":")
                                    Dim vcbin_utf8 As Boolean = False
                                    ' The value is passed through VCard_Utf8_String only when the
                                    ' line carries both CHARSET=UTF-8 and
                                    ' ENCODING=QUOTED-PRINTABLE. The same pair test recurs for the
                                    ' other text properties below.
                                    If sin.Contains("CHARSET=UTF-8") Then
                                        If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                            vcbin_utf8 = True
                                        End If
                                    End If
                                    If ypf > 2 Then
                                        VCF.BEZ = zeile.Substring(ypf, zeile.Length - ypf)
                                        If vcbin_utf8 = True Then
                                            VCF.BEZ = VCard_Utf8_String(VCF.BEZ)
                                        End If
                                    End If
                                End If

                                If sin.StartsWith("X-NORMETO-CATEGORIES") = True Then
                                    Dim ypk As Integer = InStr(1, zeile, ":")
                                    Dim vcbin_utf8 As Boolean = False
                                    If sin.Contains("CHARSET=UTF-8") Then
                                        If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                            vcbin_utf8 = True
                                        End If
                                    End If
                                    If ypk > 2 Then
                                        Dim vkat As String = zeile.Substring(ypk, sin.Length - ypk)
                                        If vcbin_utf8 = True Then
                                            vkat = VCard_Utf8_String(vkat)
                                        End If
                                        ' The category value is a path split at "\". For "A\B\C",
                                        ' the last segment "C" becomes GRP and the whole string
                                        ' goes through AddBackS into GRA.
                                        Dim ks() As String = Split(vkat, "\")
                                        If Not ks(UBound(ks)) Is Nothing Then
                                            VCF.GRA = AddBackS(vkat)
                                            VCF.GRP = ks(UBound(ks))
                                        End If
                                    End If
                                End If

                                ' X-NORMETO-STATUS fills STA with the text after the first colon,
                                ' decoded when the UTF-8 pair is present, and only when the colon
                                ' lies past the second character.
                                If sin.StartsWith("X-NORMETO-STATUS") = True Then
                                    Dim ypi As Integer = InStr(1, sin, ":")
                                    Dim vcbin_utf8 As Boolean = False
                                    If sin.Contains("CHARSET=UTF-8") Then
                                        If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                            vcbin_utf8 = True
                                        End If
                                    End If
                                    If ypi > 2 Then
                                        VCF.STA = zeile.Substring(ypi, zeile.Length - ypi)
                                        If vcbin_utf8 = True Then
                                            VCF.STA = VCard_Utf8_String(VCF.STA)
                                        End If
                                    End If
                                End If

                                If sin.StartsWith("TEL") = True Then
                                    ' TELEFON
                                    ' 11.10.2023
                                    ' Private Telefon
                                    ' Geschäftliche Telefon
                                    ' Private Mobilnummer 1
                                    ' Private Mobilnummer 2
                                    ' Geschäftliche Mobilnummer 1
                                    ' Geschäftliche Mobilnummer 2
                                    ' Privates Fax
                                    ' Geschäftliches Fax
                                    ' 12.10.2023
                                    ' XXXX.TEL;TYPE=WORK,VOICE:...   (15 Zeichen)
                                    ' XXXX.TEL;TYPE=HOME,VOICE:...   (15 Zeichen)
                                    ' XXXX.TEL;TYPE=CELL,WORK,PREF,VOICE:...  (19 Zeichen)
                                    ' XXXX.TEL;TYPE=CELL,HOME,PREF,VOICE:...  (19 Zeichen)
                                    ' XXXX.TEL;TYPE=CELL:...                  (16 Zeichen)
                                    ' XXXX.TEL;TYPE=WORK,FAX:...     (14 Zeichen)
                                    ' XXXX.TEL;TYPE=HOME,FAX:...     (14 Zeichen)
                                    ' 03.02.2024
                                    ' 06.06.2024
                                    ' HHXX.TEL;TYPE=HOME:...   (14 ZEICHEN)

                                    TELDBA = InStr(1, sin, ":") ' VOR DEM ":" EINE LÄNGE VON > 2 Zeichen.
                                    ' TELDBA is the 1-based colon position, which equals the
                                    ' 0-based index just after the colon. For "TEL;TYPE=HOME:123"
                                    ' it is 14, so everything after it, "123", is the number.
                                    If TELDBA > 2 Then

                                        ' sTANZ is the header part including the colon,
                                        ' "TEL;TYPE=HOME:" in the example. Type words are searched
                                        ' only there, so text in the number cannot affect the
                                        ' classification.
                                        Dim sTANZ As String = sin.Substring(0, TELDBA)

                                        ' Lines naming none of VOICE, CELL or FAX are sorted only
                                        ' by HOME and WORK. A line with both words is added to
                                        ' both lists, and a bare "TEL:123" with neither is not
                                        ' stored.
                                        If Not sTANZ.Contains("VOICE") And Not sTANZ.Contains("CELL") And Not sTANZ.Contains("FAX") Then

                                            ' 03.02.2024
                                            ' "Privat" und "Geschäftlich"
                                            ' + "Festnetz" (nur "TEL", keine Zusätze ODER TYPE=VOICE,...
                                            ' ANMERKUNG: Prüfung muss auf "Festnetz" im Format VOICE erfolgen
                                            '             (GOOGLE und APPLE kennt kein FESTNETZ)

                                            If sTANZ.Contains("HOME") Then
                                                ' WHOIS PRIVAT 
                                                VCF.pTANZ += 1
                                                ' Each list grows by one entry with ReDim Preserve
                                                ' after its counter is raised, so entries sit at
                                                ' indexes 1 to the counter value. The same append
                                                ' pattern is used for every phone, mobile, mail and
                                                ' web list below.
                                                ReDim Preserve VCF.pPTelefon(VCF.pTANZ)
                                                VCF.pPTelefon(VCF.pTANZ).Whois = sin.Substring(TELDBA, sin.Length - TELDBA)
                                            End If

                                            If sTANZ.Contains("WORK") Then
                                                ' WHOIS GESCHÄFTLICH
                                                VCF.gTANZ += 1
                                                ReDim Preserve VCF.gGTelefon(VCF.gTANZ)
                                                VCF.gGTelefon(VCF.gTANZ).Whois = sin.Substring(TELDBA, sin.Length - TELDBA)
                                            End If

                                        Else

                                            ' In this branch the VOICE, CELL and FAX tests are
                                            ' independent, so one line can be filed by more than
                                            ' one of them. VOICE with HOME or WORK files the
                                            ' number as a private or business landline.
                                            If sTANZ.Contains("VOICE") Then
                                                ' Festnetztelefon
                                                If sTANZ.Contains("HOME") Then
                                                    ' WHOIS PRIVAT 
                                                    VCF.pTANZ += 1
                                                    ReDim Preserve VCF.pPTelefon(VCF.pTANZ)
                                                    VCF.pPTelefon(VCF.pTANZ).Whois = sin.Substring(TELDBA, sin.Length - TELDBA)
                                                End If

                                                If sTANZ.Contains("WORK") Then
                                                    ' WHOIS GESCHÄFTLICH
                                                    VCF.gTANZ += 1
                                                    ReDim Preserve VCF.gGTelefon(VCF.gTANZ)
                                                    VCF.gGTelefon(VCF.gTANZ).Whois = sin.Substring(TELDBA, sin.Length - TELDBA)
                                                End If
                                            End If

                                            ' CELL with VOICE goes to the private phone list.
                                            ' Without VOICE, PREF adds the number to private
                                            ' phones, HOME to private mobiles and WORK to business
                                            ' mobiles, and each match raises Strasse.
                                            If sTANZ.Contains("CELL") Then
                                                If sTANZ.Contains("VOICE") Then
                                                    ' WHOIS PRIVAT MOBIL 1
                                                    ' 03.02.2024
                                                    VCF.pTANZ += 1
                                                    ReDim Preserve VCF.pPTelefon(VCF.pTANZ)
                                                    VCF.pPTelefon(VCF.pTANZ).Whois = sin.Substring(TELDBA, sin.Length - TELDBA)
                                                Else
                                                    ' Strasse is reset for every cell line, so the
                                                    ' fallback depends only on the current line.
                                                    ' "TYPE=CELL,WORK" ends at 1 and is stored once as a
                                                    ' business mobile, while "TEL;TYPE=CELL:123" matches
                                                    ' nothing and reaches private mobiles through the
                                                    ' Strasse = 0 case.
                                                    Strasse = 0
                                                    If sTANZ.Contains("PREF") Then
                                                        ' WHOIS PRIVAT MOBIL 1
                                                        VCF.pTANZ += 1
                                                        ReDim Preserve VCF.pPTelefon(VCF.pTANZ)
                                                        VCF.pPTelefon(VCF.pTANZ).Whois = sin.Substring(TELDBA, sin.Length - TELDBA)
                                                        Strasse += 1
                                                    End If

                                                    If sTANZ.Contains("HOME") Then
                                                        ' WHOIS PRIVAT MOBIL 2
                                                        VCF.pMANZ += 1
                                                        ReDim Preserve VCF.pPMobil(VCF.pMANZ)
                                                        VCF.pPMobil(VCF.pMANZ).Whois = sin.Substring(TELDBA, sin.Length - TELDBA)
                                                        Strasse += 1
                                                    End If

                                                    If sTANZ.Contains("WORK") Then
                                                        ' WHOIS GESCHÄFTLICH MOBIL 2
                                                        VCF.gMANZ += 1
                                                        ReDim Preserve VCF.gGMobil(VCF.gMANZ)
                                                        VCF.gGMobil(VCF.gMANZ).Whois = sin.Substring(TELDBA, sin.Length - TELDBA)
                                                        Strasse += 1
                                                    End If
                                                    If Strasse = 0 Then
                                                        ' 26.06.2024
                                                        VCF.pMANZ += 1
                                                        ReDim Preserve VCF.pPMobil(VCF.pMANZ)
                                                        VCF.pPMobil(VCF.pMANZ).Whois = sin.Substring(TELDBA, sin.Length - TELDBA)
                                                    End If
                                                End If
                                            End If

                                            ' Fax numbers are single fields rather than lists, so
                                            ' a later HOME or WORK fax in the same card replaces
                                            ' an earlier one. A FAX line naming neither word is
                                            ' not stored.
                                            If sTANZ.Contains("FAX") Then

                                                If sTANZ.Contains("HOME") Then
                                                    ' PRIVATES FAX
                                                    VCF.pFax = sin.Substring(TELDBA, sin.Length - TELDBA)
                                                End If

                                                If sTANZ.Contains("WORK") Then
                                                    ' GESCHÄFTLICHES FAX
                                                    VCF.gFax = sin.Substring(TELDBA, sin.Length - TELDBA)
                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                                If sin.StartsWith("EMAIL") = True Then
                                    ' E-MAIL
                                    ' XXXX.EMAIL;TYPE=INTERNET:xxxxx@xxxx.de  (17 Zeichen)
                                    ' XXXX.EMAIL;TYPE=INTERNET,HOME:xxxxx@xxxx.de  (20 Zeichen)
                                    ' XXXX.EMAIL;TYPE=INTERNET,WORK:xxxxx@xxxxxx.de
                                    Dim MAILDBA As Integer = InStr(1, sin, ":")
                                    ' HOME or INTERNET puts the address in the private list and
                                    ' WORK puts it in the business list. Both tests run, so
                                    ' "EMAIL;TYPE=INTERNET,WORK:..." is added to both lists, and
                                    ' an EMAIL line without any of the three words is not stored.
                                    If MAILDBA > 2 Then
                                        Dim sMANZ As String = sin.Substring(0, MAILDBA)
                                        If sMANZ.Contains("HOME") = True Or sMANZ.Contains("INTERNET") = True Then
                                            ' EMAIL PRIVAT
                                            VCF.pEANZ += 1
                                            ReDim Preserve VCF.pPEMail(VCF.pEANZ)
                                            VCF.pPEMail(VCF.pEANZ).Whois = sin.Substring(MAILDBA, sin.Length - MAILDBA)
                                        End If
                                        If sMANZ.Contains("WORK") = True Then
                                            ' EMAIL GESCHÄFTLICH
                                            VCF.gEANZ += 1
                                            ReDim Preserve VCF.gGEmail(VCF.gEANZ)
                                            VCF.gGEmail(VCF.gEANZ).Whois = sin.Substring(MAILDBA, sin.Length - MAILDBA)
                                        End If
                                    End If
                                End If

                                If sin.StartsWith("URL") = True Then
                                    ' WEBSEITEN
                                    ' XXXX.URL:https://...
                                    ' XXXX.URL;TYPE=HOME:https://...
                                    Dim WEBDBA As Integer = InStr(1, sin, ":")
                                    If WEBDBA > 2 Then
                                        Dim wArt As String = sin.Substring(0, WEBDBA)
                                        If wArt.Contains("HOME") = True Then
                                            ' WEBSEITE PRIVAT
                                            VCF.pWANZ += 1
                                            ReDim Preserve VCF.pPWeb(VCF.pWANZ)
                                            VCF.pPWeb(VCF.pWANZ).Whois = sin.Substring(WEBDBA, sin.Length - WEBDBA)
                                        End If
                                        If wArt.Contains("WORK") = True Then
                                            ' WEBSEITE GESCHÄFTLICH
                                            VCF.gWANZ += 1
                                            ReDim Preserve VCF.gGWEB(VCF.gWANZ)
                                            VCF.gGWEB(VCF.gWANZ).Whois = sin.Substring(WEBDBA, sin.Length - WEBDBA)
                                        End If
                                    End If
                                End If

                                If sin.StartsWith("ADR") = True Then
                                    ' ADRESSE
                                    ' ADR;TYPE=HOME;ENCODING=QUOTED-PRINTABLE;CHARSET=UTF-8:;;Strasse;Ort;Ortsteil;PLZ;
                                    Dim ADRDBA As Integer = InStr(1, sin, ":")
                                    ' HOME and WORK are searched in the whole line, value
                                    ' included. The value is split at ";" and used only when it
                                    ' yields exactly seven parts (UBound 6); parts 0 and 1 are
                                    ' skipped. For ";;Street 1;Town;District;12345;Region" the
                                    ' private fields get StrasseNr "Street 1", Wohnort "Town",
                                    ' Ortsteil "District", PLZ_Wohnort "12345" and Region
                                    ' "Region".
                                    If ADRDBA > 2 Then
                                        If sin.Contains("HOME") Then
                                            ' ADRESSE PRIVAT
                                            Dim PriArray() As String = Split(zeile.Substring(ADRDBA, zeile.Length - ADRDBA), ";")
                                            ' Address decoding depends only on
                                            ' ENCODING=QUOTED-PRINTABLE, without the CHARSET test
                                            ' used elsewhere, and each part is decoded separately
                                            ' after splitting.
                                            If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                                If UBound(PriArray) = 6 Then
                                                    VCF.StrasseNr = VCard_Utf8_String(PriArray(2))
                                                    VCF.Wohnort = VCard_Utf8_String(PriArray(3))
                                                    VCF.Ortsteil = VCard_Utf8_String(PriArray(4))
                                                    VCF.PLZ_Wohnort = VCard_Utf8_String(PriArray(5))
                                                    VCF.Region = VCard_Utf8_String(PriArray(6))
                                                End If
                                            Else
                                                If UBound(PriArray) = 6 Then
                                                    VCF.StrasseNr = PriArray(2)
                                                    VCF.Wohnort = PriArray(3)
                                                    VCF.Ortsteil = PriArray(4)
                                                    VCF.PLZ_Wohnort = PriArray(5)
                                                    VCF.Region = PriArray(6)
                                                End If
                                            End If
                                        End If
                                        ' The business address takes parts 2 to 5 into gStrasseNr,
                                        ' gORT, gPost and gPLZ; part 6 is not read. A line naming
                                        ' both HOME and WORK fills both addresses from the same
                                        ' value.
                                        If sin.Contains("WORK") Then
                                            ' ADRESSE GESCHÄFTLICH
                                            Dim GeschArray() As String = Split(zeile.Substring(ADRDBA, zeile.Length - ADRDBA), ";")
                                            If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                                If UBound(GeschArray) = 6 Then
                                                    VCF.gStrasseNr = VCard_Utf8_String(GeschArray(2))
                                                    VCF.gORT = VCard_Utf8_String(GeschArray(3))
                                                    VCF.gPost = VCard_Utf8_String(GeschArray(4))
                                                    VCF.gPLZ = VCard_Utf8_String(GeschArray(5))
                                                End If
                                            Else
                                                If UBound(GeschArray) = 6 Then
                                                    VCF.gStrasseNr = GeschArray(2)
                                                    VCF.gORT = GeschArray(3)
                                                    VCF.gPost = GeschArray(4)
                                                    VCF.gPLZ = GeschArray(5)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' The text after the first colon of a UID line becomes KEY.
                                If sin.StartsWith("UID") = True Then
                                    Dim ymz As Integer = InStr(1, zeile, ":")
                                    If ymz > 2 Then
                                        VCF.KEY = zeile.Substring(ymz, sin.Length - ymz)
                                    End If
                                End If

                                ' N is matched only as "N:" or "N;", so NOTE and NICKNAME lines
                                ' are not read as names.
                                If sin.StartsWith("N:") Or sin.StartsWith("N;") Then
                                    ' Nachname;Vorname;Title\Rank;Position
                                    Dim ynz As Integer = InStr(1, sin, ":")
                                    Dim Vkat_utf8 As Boolean = False
                                    If sin.Contains("CHARSET=UTF-8") Then
                                        If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                            Vkat_utf8 = True
                                        End If
                                    End If
                                    ' The threshold here is 1 rather than 2 because in "N:..." the
                                    ' colon sits at position 2.
                                    If ynz > 1 Then
                                        Dim sN() As String = Split(zeile.Substring(ynz, zeile.Length - ynz), ";")
                                        ' The value needs at least one ";" (UBound above 0);
                                        ' otherwise no name field is set. Part 0 is the family
                                        ' name and part 1 the given name.
                                        If UBound(sN) > 0 Then
                                            If Vkat_utf8 = True Then
                                                VCF.Nachname = VCard_Utf8_String(sN(0))
                                            Else
                                                VCF.Nachname = sN(0)
                                            End If
                                            If Vkat_utf8 = True Then
                                                VCF.Vorname = VCard_Utf8_String(sN(1))
                                            Else
                                                VCF.Vorname = sN(1)
                                            End If
                                            ' Only with exactly five parts is part 2 merged and
                                            ' part 3 read as Anrede. "N:Doe;Jane;Ann;Dr.;" gives
                                            ' Vorname "Jane Ann" and Anrede "Dr."; when part 1 or
                                            ' part 2 is empty they are concatenated, so
                                            ' "N:Doe;;Ann;;" gives Vorname "Ann". Other part
                                            ' counts keep only the family and given names.
                                            If UBound(sN) = 4 Then
                                                If sN(1) <> "" And sN(2) <> "" Then
                                                    If VCF.Vorname <> "" Then
                                                        If Vkat_utf8 = True Then
                                                            VCF.Vorname &= " " & VCard_Utf8_String(sN(2))
                                                        Else
                                                            VCF.Vorname &= " " & sN(2)
                                                        End If
                                                    End If
                                                Else
                                                    If Vkat_utf8 = True Then
                                                        VCF.Vorname = VCard_Utf8_String(sN(1) & sN(2))
                                                    Else
                                                        VCF.Vorname = sN(1) & sN(2)
                                                    End If
                                                End If
                                                If Vkat_utf8 = True Then
                                                    VCF.Anrede = VCard_Utf8_String(sN(3))
                                                Else
                                                    VCF.Anrede = sN(3)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                                ' FN is kept in vcNameFN, not in VCF, and is read only at
                                ' END:VCARD as the fallback for BEZ and Nachname.
                                If sin.StartsWith("FN") Then
                                    ' FORMATTED NAME
                                    Dim imFN As Integer = InStr(1, sin, ":")
                                    Dim VkatFN_utf8 As Boolean = False
                                    If sin.Contains("CHARSET=UTF-8") Then
                                        If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                            VkatFN_utf8 = True
                                        End If
                                    End If
                                    If imFN > 2 Then
                                        vcNameFN = zeile.Substring(imFN, zeile.Length - imFN)
                                        If VkatFN_utf8 = True Then
                                            vcNameFN = VCard_Utf8_String(vcNameFN)
                                        End If
                                    End If
                                End If

                                ' REV must be followed directly by the colon. Every "T" and "Z" is
                                ' removed, so a timestamp of the form yyyyMMddTHHmmssZ becomes the
                                ' 14-digit form also used for the file-date fallback of DAT.
                                If sin.StartsWith("REV:") Then
                                    VCF.DAT = sin.Replace("REV:", "").Replace("T", "").Replace("Z", "")
                                End If

                                If sin.StartsWith("BDAY") Then
                                    ' Erster Geburtstag
                                    Dim ymz As Integer = InStr(1, sin, ":")
                                    If ymz > 2 Then
                                        ' Dashes and dots are removed first. A value of the form
                                        ' YYYY-MM-DD becomes the eight characters YYYYMMDD and is
                                        ' stored as DD.MM.YYYY; a 10-character remainder takes
                                        ' characters 8–9, 5–6 and 0–3, and any other length leaves
                                        ' Geburtstag unchanged.
                                        Dim jsu As String = zeile.Substring(ymz, zeile.Length - ymz).Replace("-", "").Replace(".", "")
                                        If jsu <> "" Then
                                            If jsu.Length = 10 Then
                                                VCF.Geburtstag = jsu.Substring(8, 2) & "." & jsu.Substring(5, 2) & "." & jsu.Substring(0, 4)
                                            Else
                                                If jsu.Length = 8 Then
                                                    VCF.Geburtstag = jsu.Substring(6, 2) & "." & jsu.Substring(4, 2) & "." & jsu.Substring(0, 4)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                If sin.StartsWith("BIRTHPLACE") Then
                                    Dim ymz As Integer = InStr(1, zeile, ":")
                                    If ymz > 2 Then
                                        ' The birthplace is the raw text after the first colon,
                                        ' with no decoding.
                                        VCF.Geburtsort = zeile.Substring(ymz, sin.Length - ymz)
                                    End If
                                End If

                                If sin.StartsWith("DEATHDATE") Then
                                    Dim ymz As Integer = InStr(1, sin, ":")
                                    If ymz > 2 Then
                                        ' Separators are not removed here, so only an
                                        ' eight-character YYYYMMDD value is converted to
                                        ' DD.MM.YYYY; a dashed date is ignored.
                                        Dim jsu As String = zeile.Substring(ymz, zeile.Length - ymz)
                                        If jsu <> "" Then
                                            If jsu.Length = 8 Then
                                                VCF.TodesTag = jsu.Substring(6, 2) & "." & jsu.Substring(4, 2) & "." & jsu.Substring(0, 4)
                                            End If
                                        End If
                                    End If
                                End If

                                If sin.StartsWith("ORG") = True Then
                                    ' FIRMA
                                    Dim ymz As Integer = InStr(1, zeile, ":")
                                    Dim Vkat_utf8 As Boolean = False
                                    If sin.Contains("CHARSET=UTF-8") Then
                                        If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                            Vkat_utf8 = True
                                        End If
                                    End If
                                    If ymz > 2 Then
                                        ' The organisation keeps the whole text after the first
                                        ' colon, including any ";" between units, and is decoded
                                        ' as one string when the UTF-8 pair is present.
                                        VCF.gFirma = zeile.Substring(ymz, zeile.Length - ymz)
                                        If Vkat_utf8 = True Then
                                            VCF.gFirma = VCard_Utf8_String(VCF.gFirma)
                                        End If
                                    End If
                                End If

                                If sin.StartsWith("TITLE") = True Then
                                    ' ABTEILUNG (FIRMA)
                                    Dim ymz As Integer = InStr(1, zeile, ":")
                                    Dim Vkat_utf8 As Boolean = False
                                    If sin.Contains("CHARSET=UTF-8") Then
                                        If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                            Vkat_utf8 = True
                                        End If
                                    End If
                                    If ymz > 2 Then
                                        ' TITLE is stored in gAbteilung, decoded when the UTF-8
                                        ' pair is present.
                                        VCF.gAbteilung = zeile.Substring(ymz, zeile.Length - ymz)
                                        If Vkat_utf8 = True Then
                                            VCF.gAbteilung = VCard_Utf8_String(VCF.gAbteilung)
                                        End If
                                    End If
                                End If

                                If sin.StartsWith("GENDER") = True Then
                                    Dim ymz As Integer = InStr(1, sin, ":")
                                    If ymz > 2 Then
                                        ' The value must be exactly one of the upper-case letters
                                        ' M, F or X, which map to the German words. Anything else,
                                        ' including lower case or a trailing component as in
                                        ' "GENDER:M;", clears Geschlecht.
                                        Select Case zeile.Substring(ymz, sin.Length - ymz)
                                            Case "M"
                                                VCF.Geschlecht = "Männlich"
                                            Case "F"
                                                VCF.Geschlecht = "Weiblich"
                                            Case "X"
                                                VCF.Geschlecht = "Divers"
                                            Case Else
                                                VCF.Geschlecht = ""
                                        End Select
                                    End If
                                End If

                                ' Photo headers are recognised by the version found in the first
                                ' pass. On a match, the text after the separator goes into an
                                ' extra vcLine slot as the first "--1--" chunk, next to the plain
                                ' copy of the header already stored, and vcLesenVB64 makes the
                                ' following colon-free lines further chunks.
                                Select Case vcVersion
                                    Case 30
                                        ' V3.0 ---> PNG BASE64='-1-'  
                                        ' 25.10.2023
                                        ' X-NORMETO-FILE;TYPE=IMAGE/TIFF;ENCODING=BASE64:
                                        ' V3.0 ---> JPEG
                                        ' X-NORMETO-FILE; TYPE=IMAGE/JPEG; ENCODING=BASE64: /9j/
                                        If sin.Contains("PHOTO") Then
                                            ' JPEG (BASE64CODIERT)
                                            ' PHOTO;TYPE=JPEG;ENCODING=b:
                                            If sin.Contains("TYPE=JPEG;ENCODING=b") = True Then
                                                ' Version 3.0 needs the exact, case-sensitive text
                                                ' "TYPE=JPEG;ENCODING=b" or "TYPE=PNG;ENCODING=b",
                                                ' and the data starts after the first colon. An
                                                ' empty remainder adds no chunk but still turns
                                                ' photo reading on.
                                                Dim FDBA As Integer = InStr(1, sin, ":")
                                                If sin.Length > FDBA Then
                                                    Dim vB64C As String = sin.Substring(FDBA, sin.Length - FDBA)
                                                    If vB64C IsNot Nothing Then
                                                        If vB64C <> "" Then
                                                            vcAnz += 1 : ReDim Preserve vcLine(vcAnz)
                                                            vcLine(vcAnz) = "--1--" & sin.Substring(FDBA, sin.Length - FDBA)
                                                        End If
                                                    End If
                                                End If
                                                VCF.FotoTyp = 1
                                                vcLesenVB64 = True
                                            End If
                                            ' PNG (BASE64CODIERT)
                                            ' PHOTO;TYPE=PNG;ENCODING=b:
                                            If sin.Contains("TYPE=PNG;ENCODING=b") = True Then
                                                Dim FDBA As Integer = InStr(1, sin, ":")
                                                If sin.Length > FDBA Then
                                                    Dim vB64C As String = sin.Substring(FDBA, sin.Length - FDBA)
                                                    If vB64C IsNot Nothing Then
                                                        If vB64C <> "" Then
                                                            vcAnz += 1 : ReDim Preserve vcLine(vcAnz)
                                                            vcLine(vcAnz) = "--1--" & sin.Substring(FDBA, sin.Length - FDBA)
                                                        End If
                                                    End If
                                                End If
                                                VCF.FotoTyp = 2
                                                vcLesenVB64 = True
                                            End If
                                        End If
                                    Case 40

                                        ' 23.02.2024
                                        ' VCARD 4.0
                                        ' FOTO (BASE64-codiert)
                                        ' PHOTO:data:image/png;base64,iVBORw0........J....UTF-8.QUOTED.PRINTABLE.........
                                        ' PHOTO:data:image/jpeg;base64,iVBORw0......
                                        '
                                        If sin.Contains("PHOTO") Then
                                            ' Version 4.0 photos are data URIs, so the chunk
                                            ' starts after the first comma, which follows "base64"
                                            ' in "PHOTO:data:image/png;base64,...".
                                            If sin.Contains("image/jpeg;base64,") = True Then
                                                Dim FDBA As Integer = InStr(1, sin, ",")
                                                If sin.Length > FDBA Then
                                                    Dim vB64C As String = sin.Substring(FDBA, sin.Length - FDBA)
                                                    If vB64C IsNot Nothing Then
                                                        If vB64C <> "" Then
                                                            vcAnz += 1 : ReDim Preserve vcLine(vcAnz)
                                                            vcLine(vcAnz) = "--1--" & sin.Substring(FDBA, sin.Length - FDBA)
                                                        End If
                                                    End If
                                                End If
                                                VCF.FotoTyp = 1
                                                vcLesenVB64 = True
                                            End If
                                            If sin.Contains("image/png;base64,") = True Then
                                                Dim FDBA As Integer = InStr(1, sin, ",")
                                                If sin.Length > FDBA Then
                                                    Dim vB64C As String = sin.Substring(FDBA, sin.Length - FDBA)
                                                    If vB64C IsNot Nothing Then
                                                        If vB64C <> "" Then
                                                            vcAnz += 1 : ReDim Preserve vcLine(vcAnz)
                                                            vcLine(vcAnz) = "--1--" & sin.Substring(FDBA, sin.Length - FDBA)
                                                        End If
                                                    End If
                                                End If
                                                VCF.FotoTyp = 2
                                                vcLesenVB64 = True
                                            End If
                                        End If
                                    Case Else
                                        ' The remaining case, version 2.1, needs PHOTO and
                                        ' ENCODING=BASE64 on the line and then looks for the words
                                        ' JPEG or PNG anywhere in it.
                                        If sin.Contains("PHOTO") And sin.Contains("ENCODING=BASE64") Then
                                            ' JPEG (BASE64CODIERT)
                                            If sin.Contains("JPEG") = True Then
                                                Dim FDBA As Integer = InStr(1, sin, ":")
                                                If sin.Length > FDBA Then
                                                    Dim vB64C As String = sin.Substring(FDBA, sin.Length - FDBA)
                                                    If vB64C IsNot Nothing Then
                                                        If vB64C <> "" Then
                                                            vcAnz += 1 : ReDim Preserve vcLine(vcAnz)
                                                            vcLine(vcAnz) = "--1--" & sin.Substring(FDBA, sin.Length - FDBA)
                                                        End If
                                                    End If
                                                End If
                                                VCF.FotoTyp = 1
                                                vcLesenVB64 = True
                                            End If
                                            If sin.Contains("PNG") = True Then
                                                Dim FDBA As Integer = InStr(1, sin, ":")
                                                If sin.Length > FDBA Then
                                                    Dim vB64C As String = sin.Substring(FDBA, sin.Length - FDBA)
                                                    If vB64C IsNot Nothing Then
                                                        If vB64C <> "" Then
                                                            vcAnz += 1 : ReDim Preserve vcLine(vcAnz)
                                                            vcLine(vcAnz) = "--1--" & sin.Substring(FDBA, sin.Length - FDBA)
                                                        End If
                                                    End If
                                                End If
                                                VCF.FotoTyp = 2
                                                vcLesenVB64 = True
                                            End If
                                        End If
                                End Select

                                ' The slot just filled by the generic store is overwritten with
                                ' the text after ":" marked "--0--". A header ending in "=0D=0A="
                                ' raises the flag, which marks the following lines as note text
                                ' until the run ends.
                                If sin.StartsWith("NOTE") Then
                                    ' ANMERKUNG
                                    ' NOTE;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:...=0D=0A=
                                    ' ...=0D=0A=
                                    ' ...=0D=0A (mehrere Zeilen)
                                    Dim ymz As Integer = InStr(1, sin, ":")
                                    ' vcAnl is set only when both CHARSET=UTF-8 and
                                    ' ENCODING=QUOTED-PRINTABLE appear; a NOTE with just one of
                                    ' them is collected as plain text.
                                    vcAnl = False
                                    If sin.Contains("CHARSET=UTF-8") Then
                                        If sin.Contains("ENCODING=QUOTED-PRINTABLE") Then
                                            vcAnl = True
                                        End If
                                    End If
                                    If ymz > 2 Then
                                        STrange = ymz
                                        vcLine(vcAnz) = "--0--" & zeile.Substring(ymz, sin.Length - ymz).Trim()
                                        ' This flag is set after the continuation checks for the
                                        ' header line have already run, so it affects only the
                                        ' following lines. "NOTE:Hello" is stored as "--0--Hello",
                                        ' and no continuation follows.
                                        vcNichtEndenderZeile = zeile.EndsWith("=0D=0A=")
                                    End If
                                End If

                            End If

                        Else
                            ' - KEIN ENDE IN DER DATEI
                            vcNichtEndenderZeile = False : vcLesenVB64 = False
                        End If
                    End If
                End If
                ' 15.02.2024
                If sReader2.EndOfStream() = True Then Exit Do
            Loop
            ' A card whose END:VCARD never appears before the end of the stream is not appended to
            ' IMPO.
            sReader2.Close()
        End If
        ' An error recorded at any point since On Error Resume Next, or a file lacking the markers
        ' or a version, discards all cards read and reports the file as invalid, with ANF placed
        ' around the path.
        If Err.Number > 0 Or x = False Then
            IMPOAnz = 0 : ReDim IMPO(IMPOAnz)
            MSG_SHOW(Me, 1, 3, 1, "Die Datei " & ANF & vcffile & ANF & " ist keine gültige VCard-Datei.", "")
        Else
            ' The cards are passed on only if at least one was read, there are at most 8192, and
            ' together with DataSumme they stay below 8192. With DataSumme at 8000, 191 cards pass
            ' but 192 do not; otherwise the method ends without a message and the cards remain in
            ' IMPO.
            If IMPOAnz > 0 And IMPOAnz <= 8192 And DataSumme + IMPOAnz < 8192 Then Call VCard_AddFiles(vcffile)
        End If
        On Error GoTo 0
    End Sub

End Class
