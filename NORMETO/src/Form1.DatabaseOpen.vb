' Loads an encrypted or plain database file into the in-memory record array DATA and the
' form-level settings, working on a temporary copy so the source file is only read.
' DataBase_Open6400 copies the file, decrypts it if needed into a second temporary file, then
' opens Stream_OPEN on that file and reads it strictly in sequence. It reads the header through
' DataBase_Open6400_Header, then each record, then the optional lists, and finally a trailing
' position value. Every count read from the file is checked with OpenID_CountFits before an array
' is sized from it. The outcome is reported through the Boolean result, the first failure reason
' stored in Database_OpenRESULT, status texts and an error message box.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Normeto6400: Datenbank öffnen"

    ''' <summary>
    ''' Returns True unless the open fails, and also returns True when another open is already
    ''' running, because the guard flag is set. It reports why an open failed through
    ''' Database_OpenRESULT. Each of those assignments only replaces OpenResult_READOK, so the first
    ''' reason recorded is kept. Both temporary files are deleted before it returns, whatever the
    ''' outcome.
    ''' </summary>
    Private Function DataBase_Open6400(ByVal sOpen As String) As Boolean

        ' Runtime errors do not stop the method. Execution continues on the next line, and
        ' Err.Number is checked inside the record loop and again before the final error report.
        On Error Resume Next

        Dim StartZeit As Date = Date.Now
        ' Defaults to success, so every failure path below must set the result to False
        ' explicitly.
        DataBase_Open6400 = True

        Dim Result As Boolean = True
        Dim iData As Integer

        ' Stream_NoOpenWrite is a reentrancy guard shared with other stream code. It is reset at
        ' the end of this block, so a nested call skips the whole load.
        If Stream_NoOpenWrite = False Then
            Stream_NoOpenWrite = True

            ' A read-only data folder does not stop the load. It only sets Schreibschutz for the
            ' rest of the program.
            If FolderIsReadOnly(DataFolder) = True Then
                Schreibschutz = True
            End If

            ' Without the temporary folder nothing is loaded, and the method still returns True.
            If Directory.Exists(TempFolder) Then

                StartZeit2 = Date.Now

                ' TagsON is cleared here and set again only if some record read below has a
                ' non-empty TAGS value.
                TagsON = False
                ASet.f1_Startup += 1
                ' Two GUID-named temporary paths are used. The first receives the raw copy of the
                ' source file, and the second receives the readable (decrypted) content that the
                ' parser opens.
                Dim PFAD_DateiEntschluesselt As String = TempFolder & Guid.NewGuid.ToString
                Dim PFAD_DateiEntschluesselt_Anhang As String = TempFolder & Guid.NewGuid.ToString

                ' File.Copy at the copy step is called without overwrite, so a leftover file at
                ' either path would make the copy raise an error.
                If File.Exists(PFAD_DateiEntschluesselt) Then File.Delete(PFAD_DateiEntschluesselt)
                If File.Exists(PFAD_DateiEntschluesselt_Anhang) Then File.Delete(PFAD_DateiEntschluesselt_Anhang)

                Zero_Database()

                ' On a network drive the status text is set before the copy, which can take
                ' noticeable time there.
                If DataNetDrive Then
                    Status_PanelInfo("Datenbank wird geöffnet ...", 2)
                    Status_SetInfo("Datenbank wird geöffnet ... Warte auf Netzlaufwerk ...", "")
                End If

                ' From here on, the source file is never touched again; all reading is done on the
                ' temporary copy.
                File.Copy(sOpen, PFAD_DateiEntschluesselt)

                ' A file in the default AES format is decrypted with the built-in password into
                ' the second temporary file. If decryption fails, NOPASS is recorded, and that
                ' file may then be missing, which leads to the branch at the end of this block.
                If Database_Crypt_IsAESFile(AES_Default, PFAD_DateiEntschluesselt) Then
                    If Not Database_Crypt(AES_Default, DefaultAESPass, False, PFAD_DateiEntschluesselt, PFAD_DateiEntschluesselt_Anhang) Then
                        If Database_OpenRESULT = OpenResult_READOK Then Database_OpenRESULT = OpenResult_NOPASS
                    End If
                    'nicht AES DB.dat verschlüsselt
                Else
                    ' Any file that is not in the default format switches f7_chkAES256 on before
                    ' the user and USB checks run.
                    ASet.f7_chkAES256 = True

                    ' The user-password and USB checks are separate If blocks, not ElseIf, so a
                    ' file matching both headers is offered to both prompts in that order.
                    If Database_Crypt_IsAESFile(AES_User, PFAD_DateiEntschluesselt) Then
                        If Not Database_Open6400_UserPassQuestion(HeaderUser, PFAD_DateiEntschluesselt_Anhang, False) Then
                            If Database_OpenRESULT = OpenResult_READOK Then Database_OpenRESULT = OpenResult_NOPASS
                        End If
                    End If

                    If Database_Crypt_IsAESFile(AES_USB_DB, PFAD_DateiEntschluesselt) Then
                        If Not Database_Open6400_UserPassQuestion(HeaderUSB_DB, PFAD_DateiEntschluesselt_Anhang, False) Then
                            If Database_OpenRESULT = OpenResult_READOK Then Database_OpenRESULT = OpenResult_NOPASS
                        End If
                    End If
                End If

                ' Parsing happens only when some branch above produced the decrypted file.
                ' Otherwise the open fails with NOPASS.
                If File.Exists(PFAD_DateiEntschluesselt_Anhang) Then

                    Stream_OPEN = New FileStream(PFAD_DateiEntschluesselt_Anhang, FileMode.Open, FileAccess.Read)
                    ' The identifier is read first, with the length of Normeto6400Header, and
                    ' compared only after the header has been parsed.
                    Dim STR_KENN As String = OpenID_STR_KENN(Normeto6400Header.Length)
                    ' The header reader returns the record count, or 0 when the header marker is
                    ' wrong, a count in the header does not fit, or a runtime error occurred.
                    Dim iSumme As Integer = DataBase_Open6400_Header()

                    ' DATA is resized only when the count fits in the remaining bytes. For
                    ' example, a count of 2,000,000 with 50,000 bytes left leaves DATA untouched,
                    ' and the check on the next condition rejects the file.
                    If OpenID_CountFits(iSumme) Then ReDim DATA(iSumme)
                    DataSumme = iSumme

                    ' Three conditions must all hold before any record is read: the identifier
                    ' must match, the count must be positive, and the count must fit in the
                    ' remaining bytes.
                    If STR_KENN = Normeto6400Header And DataSumme > 0 And OpenID_CountFits(DataSumme) Then

                        Status_PanelInfo("Datenbank wird geöffnet ...", 2)
                        Status_SetInfo("Datenbank wird geöffnet ...", "")

                        ' Form6 shows the record count and the data folder only when ten or more
                        ' records are loaded. The documents path prefix is shortened to
                        ' "Dokumente\".
                        If Form6ON And iSumme >= 10 Then
                            Form6.LabDonate.Text &= vbNewLine & vbNewLine & CStr(iSumme) & " Datensätze werden geladen ..."
                            Form6.LabDonate.Text &= vbNewLine & DataFolder.Replace(WinDocFolder, "Dokumente\")
                            Form6.LabDonate.Refresh()
                        End If

                        ' Records are 1-based. ReDim DATA(iSumme) creates indices 0 to iSumme, and
                        ' slot 0 is never filled here.
                        For iData = 1 To iSumme

                            ' DataID_Null resets the slot before it is filled, so fields not
                            ' present in the stream start from that reset state.
                            DataID_Null(iData)
                            DATA(iData).DataSeek = OpenID_INT()
                            ' Each record must continue with a "+" marker after its seek value.
                            ' Any other string marks the file as damaged and stops the loop with
                            ' Result False.
                            Select Case OpenID_STR()
                                Case "+"
                                    DATA(iData).BEZ = OpenID_STR()
                                    DATA(iData).DAT = OpenID_STR()
                                    DATA(iData).GRA = OpenID_STR()
                                    DATA(iData).GRP = OpenID_STR()
                                    DATA(iData).STA = OpenID_STR()
                                    DATA(iData).USE = OpenID_STR()
                                    DATA(iData).GRE = OpenID_STR()
                                    DATA(iData).KEY = OpenID_STR()
                                    DATA(iData).ART = OpenID_INT()
                                    DATA(iData).TAGS = OpenID_STR()
                                    If DATA(iData).TAGS <> "" Then TagsON = True

                                    Dim STR As String
                                    Dim INT As Integer

                                    ' Values read into STR or INT here and below are positions in
                                    ' the record layout that this loader does not keep. They must
                                    ' still be read, in exactly this order, so every following
                                    ' field lines up.
                                    STR = OpenID_STR()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()

                                    DATA(iData).Nachname = OpenID_STR()
                                    DATA(iData).Vorname = OpenID_STR()
                                    DATA(iData).Anrede = OpenID_STR()
                                    DATA(iData).Ortsteil = OpenID_STR()
                                    DATA(iData).StrasseNr = OpenID_STR()
                                    DATA(iData).PLZ_Wohnort = OpenID_STR()
                                    DATA(iData).Wohnort = OpenID_STR()
                                    DATA(iData).Region = OpenID_STR()
                                    DATA(iData).PlusCode = OpenID_STR()

                                    STR = OpenID_STR()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()

                                    ' The link count is validated before it sizes ILINK. A count
                                    ' larger than the remaining bytes stops the loop rather than
                                    ' allocating a huge array.
                                    DATA(iData).iLNK = OpenID_INT()
                                    If Not OpenID_CountFits(DATA(iData).iLNK) Then
                                        Result = False
                                        Exit For
                                    End If
                                    If DATA(iData).iLNK > 0 Then
                                        ReDim DATA(iData).ILINK(DATA(iData).iLNK)
                                        ' Each link entry takes six values, two kept and four
                                        ' skipped. The per-entry layout must stay in this order.
                                        For i = 1 To DATA(iData).iLNK
                                            DATA(iData).ILINK(i).Name = OpenID_STR()
                                            DATA(iData).ILINK(i).Whois = OpenID_STR()
                                            STR = OpenID_STR()
                                            STR = OpenID_STR()
                                            INT = OpenID_INT()
                                            INT = OpenID_INT()
                                        Next
                                    End If

                                    DATA(iData).DatOrdner = OpenID_STR()

                                    DATA(iData).pTANZ = OpenID_INT()
                                    DATA(iData).pMANZ = OpenID_INT()
                                    DATA(iData).pEANZ = OpenID_INT()
                                    DATA(iData).pWANZ = OpenID_INT()

                                    ' All four private contact counts are checked before any of
                                    ' the four arrays is sized. A single bad count rejects the
                                    ' whole file.
                                    If Not (OpenID_CountFits(DATA(iData).pTANZ) And OpenID_CountFits(DATA(iData).pMANZ) And OpenID_CountFits(DATA(iData).pEANZ) And OpenID_CountFits(DATA(iData).pWANZ)) Then
                                        Result = False
                                        Exit For
                                    End If

                                    ' ReDim with a count of 0 still creates a one-element array
                                    ' (index 0), and the For loop then runs no times. Filled
                                    ' entries start at index 1.
                                    ReDim DATA(iData).pPTelefon(DATA(iData).pTANZ)
                                    For I = 1 To DATA(iData).pTANZ
                                        DATA(iData).pPTelefon(I).Whois = OpenID_STR()
                                    Next
                                    ReDim DATA(iData).pPMobil(DATA(iData).pMANZ)
                                    For I = 1 To DATA(iData).pMANZ
                                        DATA(iData).pPMobil(I).Whois = OpenID_STR()
                                    Next
                                    ReDim DATA(iData).pPEMail(DATA(iData).pEANZ)
                                    For I = 1 To DATA(iData).pEANZ
                                        DATA(iData).pPEMail(I).Whois = OpenID_STR()
                                    Next
                                    ReDim DATA(iData).pPWeb(DATA(iData).pWANZ)
                                    For I = 1 To DATA(iData).pWANZ
                                        DATA(iData).pPWeb(I).Whois = OpenID_STR()
                                    Next

                                    DATA(iData).pFax = OpenID_STR()

                                    STR = OpenID_STR()
                                    STR = OpenID_STR()

                                    INT = OpenID_INT()
                                    INT = OpenID_INT()

                                    ' The business contact block repeats the private pattern: four
                                    ' counts, a joint check, then four 1-based arrays.
                                    DATA(iData).gTANZ = OpenID_INT()
                                    DATA(iData).gMANZ = OpenID_INT()
                                    DATA(iData).gEANZ = OpenID_INT()
                                    DATA(iData).gWANZ = OpenID_INT()

                                    If Not (OpenID_CountFits(DATA(iData).gTANZ) And OpenID_CountFits(DATA(iData).gMANZ) And OpenID_CountFits(DATA(iData).gEANZ) And OpenID_CountFits(DATA(iData).gWANZ)) Then
                                        Result = False
                                        Exit For
                                    End If

                                    ReDim DATA(iData).gGTelefon(DATA(iData).gTANZ)
                                    For I = 1 To DATA(iData).gTANZ
                                        DATA(iData).gGTelefon(I).Whois = OpenID_STR()
                                    Next
                                    ReDim DATA(iData).gGMobil(DATA(iData).gMANZ)
                                    For I = 1 To DATA(iData).gMANZ
                                        DATA(iData).gGMobil(I).Whois = OpenID_STR()
                                    Next
                                    ReDim DATA(iData).gGEmail(DATA(iData).gEANZ)
                                    For I = 1 To DATA(iData).gEANZ
                                        DATA(iData).gGEmail(I).Whois = OpenID_STR()
                                    Next
                                    ReDim DATA(iData).gGWEB(DATA(iData).gWANZ)
                                    For I = 1 To DATA(iData).gWANZ
                                        DATA(iData).gGWEB(I).Whois = OpenID_STR()
                                    Next

                                    DATA(iData).gFirma = OpenID_STR()
                                    DATA(iData).gAbteilung = OpenID_STR()
                                    DATA(iData).gStrasseNr = OpenID_STR()
                                    DATA(iData).gPost = OpenID_STR()
                                    DATA(iData).gPLZ = OpenID_STR()
                                    DATA(iData).gORT = OpenID_STR()
                                    DATA(iData).gFax = OpenID_STR()

                                    STR = OpenID_STR()
                                    STR = OpenID_STR()

                                    INT = OpenID_INT()
                                    INT = OpenID_INT()

                                    DATA(iData).Bank = OpenID_STR()
                                    ' The bank identifiers are passed through StringToSecure as
                                    ' soon as they are read. The other bank fields stay plain
                                    ' strings.
                                    DATA(iData).BLZ = StringToSecure(OpenID_STR())
                                    DATA(iData).Konto = StringToSecure(OpenID_STR())
                                    DATA(iData).BIC = StringToSecure(OpenID_STR())
                                    DATA(iData).IBAN = StringToSecure(OpenID_STR())
                                    DATA(iData).Mandat = OpenID_STR()

                                    STR = OpenID_STR()
                                    STR = OpenID_STR()

                                    INT = OpenID_INT()
                                    INT = OpenID_INT()

                                    DATA(iData).Geburtstag = OpenID_STR()
                                    DATA(iData).Geburtsname = OpenID_STR()
                                    DATA(iData).Geburtsort = OpenID_STR()
                                    DATA(iData).Geschlecht = OpenID_STR()
                                    DATA(iData).Bemerkung = OpenID_STR()
                                    DATA(iData).GebChkOFF = OpenID_STR()
                                    DATA(iData).TodesTag = OpenID_STR()

                                    STR = OpenID_STR()
                                    STR = OpenID_STR()

                                    INT = OpenID_INT()
                                    INT = OpenID_INT()

                                    ' The eighteen free fields pair by number with the labels
                                    ' DataFeldBez1 to DataFeldBez18 read in the header.
                                    DATA(iData).Feld1 = OpenID_STR()
                                    DATA(iData).Feld2 = OpenID_STR()
                                    DATA(iData).Feld3 = OpenID_STR()
                                    DATA(iData).Feld4 = OpenID_STR()
                                    DATA(iData).Feld5 = OpenID_STR()
                                    DATA(iData).Feld6 = OpenID_STR()
                                    DATA(iData).Feld7 = OpenID_STR()
                                    DATA(iData).Feld8 = OpenID_STR()
                                    DATA(iData).Feld9 = OpenID_STR()
                                    DATA(iData).Feld10 = OpenID_STR()
                                    DATA(iData).Feld11 = OpenID_STR()
                                    DATA(iData).Feld12 = OpenID_STR()
                                    DATA(iData).Feld13 = OpenID_STR()
                                    DATA(iData).Feld14 = OpenID_STR()
                                    DATA(iData).Feld15 = OpenID_STR()
                                    DATA(iData).Feld16 = OpenID_STR()
                                    DATA(iData).Feld17 = OpenID_STR()
                                    DATA(iData).Feld18 = OpenID_STR()

                                    ' Four blocks of six values follow: strings, integers,
                                    ' strings, integers. They are read only to keep the stream
                                    ' aligned with the photo section after them.
                                    STR = OpenID_STR()
                                    STR = OpenID_STR()
                                    STR = OpenID_STR()
                                    STR = OpenID_STR()
                                    STR = OpenID_STR()
                                    STR = OpenID_STR()

                                    INT = OpenID_INT()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()

                                    STR = OpenID_STR()
                                    STR = OpenID_STR()
                                    STR = OpenID_STR()
                                    STR = OpenID_STR()
                                    STR = OpenID_STR()
                                    STR = OpenID_STR()

                                    INT = OpenID_INT()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()
                                    INT = OpenID_INT()

                                    ' A nested "+" marker opens the photo section. Without it the
                                    ' file is treated as damaged.
                                    Select Case OpenID_STR()
                                        Case "+"

                                            DATA(iData).FotoName = OpenID_STR()
                                            DATA(iData).FotoExportName = OpenID_STR()
                                            DATA(iData).FotoOrgDate = OpenID_STR()
                                            DATA(iData).FotoOrgFile = OpenID_STR()
                                            DATA(iData).FotoTyp = OpenID_INT()
                                            DATA(iData).FotoOrgPath = OpenID_STR()
                                            DATA(iData).FotoDateEdit = OpenID_STR()

                                            INT = OpenID_INT()
                                            INT = OpenID_INT()

                                            DATA(iData).DataSeekFoto = OpenID_INT()

                                            Dim iRD As Integer
                                            Dim Bytes() As Byte

                                            ' A third marker precedes the raw image bytes, and the
                                            ' byte count after it is validated like every other
                                            ' count.
                                            Select Case OpenID_STR()
                                                Case "+"

                                                    iRD = OpenID_INT()

                                                    If Not OpenID_CountFits(iRD) Then
                                                        Result = False
                                                        Exit For
                                                    End If

                                                    If iRD > 0 Then
                                                        ' ReDim Bytes(iRD) creates iRD + 1 elements, and
                                                        ' Read requests Bytes.Length bytes. With iRD = 100,
                                                        ' for example, 101 bytes are consumed from the
                                                        ' stream.
                                                        ReDim Bytes(iRD)
                                                        Stream_OPEN.Read(Bytes, 0, Bytes.Length) 'Bytes
                                                        DATA(iData).FotoBytes = Bytes
                                                    Else
                                                        ' A byte count of 0 stores Nothing, so callers must
                                                        ' handle a record without image data.
                                                        DATA(iData).FotoBytes = Nothing
                                                    End If

                                                Case Else
                                                    Result = False
                                                    Exit For
                                            End Select

                                        Case Else
                                            Result = False
                                            Exit For
                                    End Select

                                Case Else
                                    Result = False
                                    Exit For

                            End Select

                            ' Because errors are resumed, this check is what stops the loop after
                            ' a failed read. The loop ends on the first record that raised any
                            ' error.
                            If Err.Number > 0 Then Exit For

                            ' ART read from the file is replaced here by the value GetDataSymbol
                            ' derives from the loaded record.
                            DATA(iData).ART = GetDataSymbol(DATA, iData)
                            ' Progress is reported as records done against DataSumme, for example
                            ' 250 of 1000.
                            Database_Progress(DataSumme, iData, "geöffnet ...")
                        Next

                        ' The four optional lists follow the records in the stream, in this fixed
                        ' order. Each is read only if its flag from the header is set, so the
                        ' flags and the stream content must agree.
                        If ListFav Then DataBase_Open6400_FavList()
                        If ListVer Then DataBase_Open6400_VerList()
                        If ListBkp Then DataBase_Open6400_BkpList()
                        If ListSaf Then DataBase_Open6400_LogList()

                        ' The file ends with the byte position the writer reached. It must equal
                        ' the reader's current position, otherwise something was skipped or
                        ' over-read. For example, a stored 52340 against Position 52336 sets
                        ' Result False.
                        Dim STR_POS As Integer = OpenID_INT()

                        If STR_POS <> Stream_OPEN.Position Then Result = False

                    Else
                        ' A wrong identifier, a zero count or a count that does not fit only
                        ' clears the return value here. Result may still be True, and the count
                        ' check after closing decides whether a message appears.
                        DataBase_Open6400 = False
                    End If

                    ' The stream is closed before the temporary files are deleted further down;
                    ' deleting an open file would fail.
                    Stream_OPEN.Flush()
                    Stream_OPEN.Close()

                    ' More than 8192 records is reported as its own reason (OPENAZ), but only if
                    ' no earlier reason was recorded.
                    If DataSumme > 8192 Then
                        If Database_OpenRESULT = OpenResult_READOK Then
                            DataBase_Open6400 = False
                            Database_OpenRESULT = OpenResult_OPENAZ
                        End If
                    End If

                    ' A count of -1 is passed to Database_Progress as the final call, after all
                    ' records and lists.
                    Database_Progress(-1, 0, "geöffnet ...")

                    ' Counts outside 1 to 8192 always count as a format failure and produce the
                    ' error message below.
                    If DataSumme < 1 Or DataSumme > 8192 Then Result = False

                    ' Err.Number is captured before the status and message calls, which run under
                    ' Resume Next and could change it.
                    Dim ErrNum As Integer = Err.Number

                    If ErrNum > 0 Or Result = False Then
                        Status_SetInfo("Die Datenbank ist fehlerhaft ... ", "")
                        Status_PanelInfo("Datenbankfehler ...", 0)
                        DataBase_Open6400 = False
                        Dim i As Integer
                        ' The error code adds 10000 for a structural failure. For example, a
                        ' position mismatch alone shows R-10000, a runtime error 5 alone shows
                        ' R-5, and both together show R-10005.
                        If Result = False Then i = 10000
                        MSG_SHOW(Me, 1, 4, 1, "Die Datenbank " & ANF & DataFolder & DataFile & ANF & " konnte nicht geöffnet werden." & vbNewLine & vbNewLine & "Errorcode R-" & ErrNum + i, "")
                        ' FORMAT is recorded only if decryption and the count limit left the
                        ' result at READOK.
                        If Database_OpenRESULT = OpenResult_READOK Then Database_OpenRESULT = OpenResult_FORMAT
                    End If
                Else
                    ' Reached when no decrypted file exists, for example after a failed password
                    ' prompt.
                    DataBase_Open6400 = False
                    If Database_OpenRESULT = OpenResult_READOK Then Database_OpenRESULT = OpenResult_NOPASS
                End If

                ' EndZeit2 holds the load time in milliseconds, measured from just before the copy
                ' to here.
                EndZeit2 = CInt(Date.Now.Subtract(StartZeit2).TotalMilliseconds)
                ' Both temporary files are deleted on every path through this block, after the
                ' stream has been closed.
                If File.Exists(PFAD_DateiEntschluesselt_Anhang) Then File.Delete(PFAD_DateiEntschluesselt_Anhang)
                If File.Exists(PFAD_DateiEntschluesselt) Then File.Delete(PFAD_DateiEntschluesselt)

                ' Called in this order, end first and then start, after the temporary files have
                ' been removed.
                TempFolder_END_LOCK()
                TempFolder_START_LOCK()

            End If

            ' The guard is released only by the call that set it, so a skipped nested call never
            ' clears it.
            Stream_NoOpenWrite = False

        End If

        ' Normal error handling is restored before the timing output, so an error there would
        ' propagate.
        On Error GoTo 0

        'StartZeit berechnen
        Debug.Print("       ")
        ' The label is padded to 30 columns and the milliseconds to 4, so the
        ' debug lines stay aligned.
        Debug.Print(" |DB-Datei geöffnet".PadRight(30, " "c) & CStr(CInt(Date.Now.Subtract(StartZeit).TotalMilliseconds)).PadLeft(4, " "c) & " ms")

    End Function

    ''' <summary>
    ''' Reads the database header from Stream_OPEN and returns the record count, or 0 when the file
    ''' must be rejected. The header also sets a number of form-level settings: passwords, the
    ''' database name, field labels, list flags, register cards and colour entries.
    ''' DataBase_Open6400 relies on it leaving the stream positioned at the first record.
    ''' </summary>
    Private Function DataBase_Open6400_Header() As Integer

        ' Errors are resumed, and a single check at the end turns any error into a return value of
        ' 0.
        On Error Resume Next

        Dim Daten As Integer

        Dim STR As String
        Dim Check As Boolean

        ' The record count comes first. It serves as the return value and also decides, on the
        ' next tests, whether the reserved and field-label blocks are present.
        DataBase_Open6400_Header = OpenID_INT()

        ' The header must continue with a "+" marker after the count. Any other string returns 0
        ' and reads nothing further.
        Select Case OpenID_STR()
            Case "+"

                STR = OpenID_STR() 'AKTIVATION
                STR = OpenID_STR() 'Normeto - Programm
                DataPassArt = OpenID_INT()      'Datenbank-Passwortart (0)ohne Pass (1)mit Pass (2)mit User und Pass
                STR = OpenID_STR()
                ' The password value is kept only in the StringToSecure form.
                DataPassPP = StringToSecure(STR)
                UserBkp = OpenID_STR()
                STR = OpenID_STR() 'Datenbank Datum
                DataLastDate = OpenID_STR() '6400 Datenbank-Datum (ungültig)
                ASet.f1_DataEditID = OpenID_INT()
                ' An empty name, or one that is empty after trimming and FileExactName, falls back
                ' to "Meine Datenbank". ROOTBEZ is always derived from ROOTDB with AddBackS.
                ASet.f1_NameBezDB = FileExactName(OpenID_STR()) 'DataName
                If ASet.f1_NameBezDB = "" Then
                    ASet.f1_NameBezDB = "Meine Datenbank"
                    ROOTDB = ASet.f1_NameBezDB
                    ROOTBEZ = AddBackS(ROOTDB)
                Else
                    ROOTDB = FileExactName(ASet.f1_NameBezDB.Trim)
                    ROOTBEZ = AddBackS(ROOTDB)
                    If ROOTDB = "" Then
                        ASet.f1_NameBezDB = "Meine Datenbank"
                        ROOTDB = ASet.f1_NameBezDB
                        ROOTBEZ = AddBackS(ROOTDB)
                    End If
                End If

                ' The colour list count is read here, but its entries come last, after the
                ' register cards.
                tCOL = OpenID_INT() ' 6400 Ikonen/Bemerkungen-Liste
                ' The reserved block of twelve strings, four flags, eight integers, twelve strings
                ' and twelve integers is read only for a positive count. Its values are skipped,
                ' except the four list flags.
                If DataBase_Open6400_Header > 0 Then
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()

                    ' These four flags decide which optional lists DataBase_Open6400 reads after
                    ' the records.
                    ListFav = OpenID_BOL()
                    ListVer = OpenID_BOL()
                    ListBkp = OpenID_BOL()
                    ListSaf = OpenID_BOL()

                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT() '(FUTURE)

                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()
                    STR = OpenID_STR()

                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    Daten = OpenID_INT()
                    '(FUTURE)
                End If

                If DataBase_Open6400_Header > 0 Then

                    DataFeldBez1 = OpenID_STR()
                    DataFeldBez2 = OpenID_STR()
                    DataFeldBez3 = OpenID_STR()
                    DataFeldBez4 = OpenID_STR()
                    DataFeldBez5 = OpenID_STR()
                    DataFeldBez6 = OpenID_STR()
                    DataFeldBez7 = OpenID_STR()
                    DataFeldBez8 = OpenID_STR()
                    DataFeldBez9 = OpenID_STR()
                    DataFeldBez10 = OpenID_STR()
                    DataFeldBez11 = OpenID_STR()
                    DataFeldBez12 = OpenID_STR()
                    DataFeldBez13 = OpenID_STR()
                    DataFeldBez14 = OpenID_STR()
                    DataFeldBez15 = OpenID_STR()
                    DataFeldBez16 = OpenID_STR()
                    DataFeldBez17 = OpenID_STR()
                    DataFeldBez18 = OpenID_STR()

                    ' Empty labels fall back to a numbered default, for example "Datenfeld Nr.7:"
                    ' for field 7.
                    If DataFeldBez1 = "" Then DataFeldBez1 = "Datenfeld Nr.1:"
                    If DataFeldBez2 = "" Then DataFeldBez2 = "Datenfeld Nr.2:"
                    If DataFeldBez3 = "" Then DataFeldBez3 = "Datenfeld Nr.3:"
                    If DataFeldBez4 = "" Then DataFeldBez4 = "Datenfeld Nr.4:"
                    If DataFeldBez5 = "" Then DataFeldBez5 = "Datenfeld Nr.5:"
                    If DataFeldBez6 = "" Then DataFeldBez6 = "Datenfeld Nr.6:"
                    If DataFeldBez7 = "" Then DataFeldBez7 = "Datenfeld Nr.7:"
                    If DataFeldBez8 = "" Then DataFeldBez8 = "Datenfeld Nr.8:"
                    If DataFeldBez9 = "" Then DataFeldBez9 = "Datenfeld Nr.9:"
                    If DataFeldBez10 = "" Then DataFeldBez10 = "Datenfeld Nr.10:"
                    If DataFeldBez11 = "" Then DataFeldBez11 = "Datenfeld Nr.11:"
                    If DataFeldBez12 = "" Then DataFeldBez12 = "Datenfeld Nr.12:"
                    If DataFeldBez13 = "" Then DataFeldBez13 = "Datenfeld Nr.13:"
                    If DataFeldBez14 = "" Then DataFeldBez14 = "Datenfeld Nr.14:"
                    If DataFeldBez15 = "" Then DataFeldBez15 = "Datenfeld Nr.15:"
                    If DataFeldBez16 = "" Then DataFeldBez16 = "Datenfeld Nr.16:"
                    If DataFeldBez17 = "" Then DataFeldBez17 = "Datenfeld Nr.17:"
                    If DataFeldBez18 = "" Then DataFeldBez18 = "Datenfeld Nr.18:"

                    DataFeldSet1 = OpenID_INT()
                    DataFeldSet2 = OpenID_INT()
                    DataFeldSet3 = OpenID_INT()
                    DataFeldSet4 = OpenID_INT()
                    DataFeldSet5 = OpenID_INT()
                    DataFeldSet6 = OpenID_INT()
                    DataFeldSet7 = OpenID_INT()
                    DataFeldSet8 = OpenID_INT()
                    DataFeldSet9 = OpenID_INT()
                    DataFeldSet10 = OpenID_INT()
                    DataFeldSet11 = OpenID_INT()
                    DataFeldSet12 = OpenID_INT()
                    DataFeldSet13 = OpenID_INT()
                    DataFeldSet14 = OpenID_INT()
                    DataFeldSet15 = OpenID_INT()
                    DataFeldSet16 = OpenID_INT()
                    DataFeldSet17 = OpenID_INT()
                    DataFeldSet18 = OpenID_INT()

                    DataFeldPos1 = OpenID_INT()
                    DataFeldPos2 = OpenID_INT()
                    DataFeldPos3 = OpenID_INT()
                    DataFeldPos4 = OpenID_INT()
                    DataFeldPos5 = OpenID_INT()
                    DataFeldPos6 = OpenID_INT()
                    DataFeldPos7 = OpenID_INT()
                    DataFeldPos8 = OpenID_INT()
                    DataFeldPos9 = OpenID_INT()
                    DataFeldPos10 = OpenID_INT()
                    DataFeldPos11 = OpenID_INT()
                    DataFeldPos12 = OpenID_INT()
                    DataFeldPos13 = OpenID_INT()
                    DataFeldPos14 = OpenID_INT()
                    DataFeldPos15 = OpenID_INT()
                    DataFeldPos16 = OpenID_INT()
                    DataFeldPos17 = OpenID_INT()
                    DataFeldPos18 = OpenID_INT()

                    ASet.f7_chkZA = OpenID_BOL()
                    ASet.f7_chkZB = OpenID_BOL()
                    ASet.f7_chkZC = OpenID_BOL()

                    DataRegNameA = OpenID_STR()
                    DataRegNameB = OpenID_STR()
                    DataRegNameC = OpenID_STR()

                End If

                ' If the register card count does not fit in the remaining bytes, the header is
                ' rejected and RKarte keeps its previous size.
                iREG = OpenID_INT()
                If OpenID_CountFits(iREG) Then
                    ReDim RKarte(iREG)
                    For I = 1 To iREG
                        RKarte(I).iName = OpenID_STR()
                        RKarte(I).Image = OpenID_INT()
                        ' Any nonzero integer counts as checked.
                        RKarte(I).iCheck = OpenID_INT() <> 0
                        STR = OpenID_STR()
                        Daten = OpenID_INT()
                        ' If the first card is unchecked, Check becomes True and every card from
                        ' the first onward is forced checked. With three cards and card 1
                        ' unchecked, all three end up checked. If card 1 is checked, the stored
                        ' flags are kept.
                        If I = 1 And RKarte(I).iCheck = False Then Check = True
                        If Check Then RKarte(I).iCheck = True
                    Next
                Else
                    DataBase_Open6400_Header = 0
                End If

                ' Colour entries are read only for a positive count that fits. A count of 0 or
                ' less leaves tColor unchanged, and a count that does not fit rejects the header.
                If tCOL > 0 And Not OpenID_CountFits(tCOL) Then
                    DataBase_Open6400_Header = 0
                ElseIf tCOL > 0 Then
                    ReDim tColor(tCOL)
                    For I = 1 To tCOL
                        tColor(I).iName = OpenID_STR()
                        tColor(I).Image = OpenID_INT()
                        STR = OpenID_STR()
                        Daten = OpenID_INT()
                    Next
                End If

            Case Else

                DataBase_Open6400_Header = 0

        End Select

        ' Any error swallowed above makes the header invalid, even after a full read.
        If Err.Number > 0 Then DataBase_Open6400_Header = 0

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' A count of n items needs at least n bytes, so a larger value means a damaged file. For
    ''' example, with Length 1000 and Position 900, a count of 150 fails and 100 passes. A count of
    ''' 0 always passes.
    ''' </summary>
    Private Function OpenID_CountFits(ByVal Count As Integer) As Boolean
        Return Count <= Stream_OPEN.Length - Stream_OPEN.Position
    End Function

#End Region

End Class
