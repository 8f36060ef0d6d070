' Imports an exported address file in two phases. ImportAlrx_File copies the source to a temporary
' path and decrypts it with one of two AES schemes, or takes it as it is. It then parses a header,
' 18 field labels, a category list, a color list and the record array IMPO from one shared
' FileStream, Stream_OPEN. When the header flag says attached files follow, it keeps the decrypted
' temp file and stores its path and the stream position in AlrxTmpFile and AlrxPosFiles, and
' ImportAlrx_WithFiles must then be called on that path to read the files from that position.
' CountExceedsStream checks every count read from the stream against the bytes left, and both
' functions run under On Error Resume Next and report failure only through their Boolean result.
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form1
    Inherits Form


    ''' <summary>
    ''' Returns True on success, and also when Stream_NoOpenWrite is already set; in that case
    ''' nothing is read, but the Alrx* values below are still reset. Returns False when the source
    ''' is missing, decryption fails, the marker or record count is out of range, a structural check
    ''' fails, or a runtime error occurred. On success the arrays IMPO, imKarte and iColor hold the
    ''' parsed data from index 1 upward.
    ''' </summary>
    Private Function ImportAlrx_File(sOpen As String) As Boolean
        ' Every runtime error is swallowed and execution continues at the next statement. Failures
        ' are detected only at the end through Err.Number and bErr, so the reads after a failing
        ' call still run on whatever state that call left.
        On Error Resume Next
        ImportAlrx_File = True
        ' These four values are reset before the guard, so a previous import's file-section state
        ' never carries over, even when this call does nothing else.
        AlrxPosFiles = 0
        AlrxWithFiles = False
        AlrxTmpFile = ""
        AlrxNeustart = False
        ' Stream_NoOpenWrite is set here and cleared at the end of this branch; a call made while
        ' it is set skips all work.
        If Not Stream_NoOpenWrite Then
            Stream_NoOpenWrite = True
            Dim bErr As Boolean = False
            If System.IO.File.Exists(sOpen) Then
                ' TempDes receives the raw copy and TempDB the decrypted result. Each gets a fresh
                ' GUID name and is deleted first in case a file with that name already exists.
                Dim TempDB = TempFolder & Guid.NewGuid.ToString
                SafeDelete(TempDB)
                Dim TempDes = TempFolder & Guid.NewGuid.ToString
                SafeDelete(TempDes)
                ' The source is copied, so the write-protection removal and the decryption act on
                ' the copy and not on the file the user picked.
                File.Copy(sOpen, TempDes)
                Grund.File_WriteProtectionRemove(TempDes)

                ' The copy is tested first against the export scheme with the built-in password,
                ' then against the user scheme with the password held in SecurePP. A failed
                ' decryption sets the result False, and parsing below runs only if TempDB exists
                ' afterwards.
                If Database_Crypt_IsAESFile(AES_Export, TempDes) Then
                    If Not Database_Crypt(AES_Export, DefaultAESPass, False, TempDes, TempDB) Then
                        ImportAlrx_File = False
                    End If
                Else
                    If Database_Crypt_IsAESFile(AES_ExportUser, TempDes) Then
                        If Not Database_Crypt(AES_ExportUser, SecureToString(SecurePP, 1), False, TempDes, TempDB) Then
                            ImportAlrx_File = False
                        End If
                    Else
                        ' A file matching neither scheme is parsed as it is, so from here on
                        ' TempDB and TempDes name the same file.
                        TempDB = TempDes
                    End If
                End If
                ' The test is for the file's existence, not for the crypt results, so a failed
                ' decryption that wrote no output ends here without parsing.
                If System.IO.File.Exists(TempDB) Then
                    If TempDB <> "" Then
                        ' All field labels, index values, position values and uName are cleared
                        ' before reading, so a header that stops early leaves empty values rather
                        ' than those of a previous import.
                        FeldRegNameA = ""
                        FeldRegNameB = ""
                        FeldRegNameC = ""
                        FeldBez1 = ""
                        FeldBez2 = ""
                        FeldBez3 = ""
                        FeldBez4 = ""
                        FeldBez5 = ""
                        FeldBez6 = ""
                        FeldBez7 = ""
                        FeldBez8 = ""
                        FeldBez9 = ""
                        FeldBez10 = ""
                        FeldBez11 = ""
                        FeldBez12 = ""
                        FeldBez13 = ""
                        FeldBez14 = ""
                        FeldBez15 = ""
                        FeldBez16 = ""
                        FeldBez17 = ""
                        FeldBez18 = ""
                        FeldInd1 = 0
                        FeldInd2 = 0
                        FeldInd3 = 0
                        FeldInd4 = 0
                        FeldInd5 = 0
                        FeldInd6 = 0
                        FeldInd7 = 0
                        FeldInd8 = 0
                        FeldInd9 = 0
                        FeldInd10 = 0
                        FeldInd11 = 0
                        FeldInd12 = 0
                        FeldInd13 = 0
                        FeldInd14 = 0
                        FeldInd15 = 0
                        FeldInd16 = 0
                        FeldInd17 = 0
                        FeldInd18 = 0
                        FeldPos1 = 0
                        FeldPos2 = 0
                        FeldPos3 = 0
                        FeldPos4 = 0
                        FeldPos5 = 0
                        FeldPos6 = 0
                        FeldPos7 = 0
                        FeldPos8 = 0
                        FeldPos9 = 0
                        FeldPos10 = 0
                        FeldPos11 = 0
                        FeldPos12 = 0
                        FeldPos13 = 0
                        FeldPos14 = 0
                        FeldPos15 = 0
                        FeldPos16 = 0
                        FeldPos17 = 0
                        FeldPos18 = 0
                        uName = ""
                    End If
                    ' The three arrays shrink to a single unused element 0. The loops below fill
                    ' them from index 1, which is why each count is used directly as the ReDim
                    ' upper bound.
                    IMPOAnz = 0
                    ReDim IMPO(IMPOAnz)
                    imREG = 0
                    ReDim imKarte(imREG)
                    iCOL = 0
                    ReDim iColor(iCOL)

                    File_WriteProtectionRemove(TempDB)
                    ' Every read below continues where the previous one stopped on this stream.
                    ' Adding, removing or reordering a single read shifts every later field and
                    ' breaks the parse.
                    Stream_OPEN = New FileStream(TempDB, FileMode.Open, FileAccess.Read)
                    ' x2 and hi only absorb fields that are read to move past them and are then
                    ' ignored. x2 is a String even where an integer is read into it.
                    Dim x2, hi As String, i, i2, i3 As Integer
                    Dim BytesAL() As Byte
                    ' Only a marker equal to "6400" leads to parsing. Any other value sets bErr,
                    ' and the stream is just closed.
                    Select Case OpenID_STR_KENN(4)
                        Case "6400"
                            IMPOAnz = OpenID_INT()
                            ' A record count outside 1 to 9999 marks the file as malformed; for
                            ' example, 0 or 10000 sets bErr without reading further.
                            If (IMPOAnz > 0 And IMPOAnz < 10000) Then
                                uName = OpenID_STR()
                                ' iCOL is read here, but its bound check waits until after the
                                ' category list, so it is compared with the bytes remaining at
                                ' that later point.
                                iCOL = OpenID_INT()
                                x2 = OpenID_INT()
                                AlrxUser = OpenID_STR()

                                x2 = OpenID_STR()
                                If TempDB <> "" Then
                                    x2 = OpenID_STR()
                                    x2 = OpenID_STR()
                                    x2 = OpenID_STR()
                                    x2 = OpenID_STR()

                                    x2 = OpenID_BOL()
                                    x2 = OpenID_INT()
                                    ' AlrxWithFiles decides at the end whether the file section is
                                    ' kept for ImportAlrx_WithFiles. The neighbouring values are
                                    ' read only to be skipped.
                                    AlrxWithFiles = OpenID_BOL()
                                    x2 = OpenID_INT()
                                End If

                                If TempDB <> "" Then
                                    ' The file stores three blocks of 18 values: labels, then
                                    ' index values, then position values. These are followed by
                                    ' three checkbox flags and three register names, and this
                                    ' order is the file layout.
                                    FeldBez1 = OpenID_STR()
                                    FeldBez2 = OpenID_STR()
                                    FeldBez3 = OpenID_STR()
                                    FeldBez4 = OpenID_STR()
                                    FeldBez5 = OpenID_STR()

                                    FeldBez6 = OpenID_STR()
                                    FeldBez7 = OpenID_STR()
                                    FeldBez8 = OpenID_STR()
                                    FeldBez9 = OpenID_STR()
                                    FeldBez10 = OpenID_STR()
                                    FeldBez11 = OpenID_STR()
                                    FeldBez12 = OpenID_STR()
                                    FeldBez13 = OpenID_STR()
                                    FeldBez14 = OpenID_STR()
                                    FeldBez15 = OpenID_STR()
                                    FeldBez16 = OpenID_STR()
                                    FeldBez17 = OpenID_STR()
                                    FeldBez18 = OpenID_STR()

                                    FeldInd1 = OpenID_INT()
                                    FeldInd2 = OpenID_INT()
                                    FeldInd3 = OpenID_INT()
                                    FeldInd4 = OpenID_INT()
                                    FeldInd5 = OpenID_INT()
                                    FeldInd6 = OpenID_INT()
                                    FeldInd7 = OpenID_INT()
                                    FeldInd8 = OpenID_INT()
                                    FeldInd9 = OpenID_INT()
                                    FeldInd10 = OpenID_INT()
                                    FeldInd11 = OpenID_INT()
                                    FeldInd12 = OpenID_INT()
                                    FeldInd13 = OpenID_INT()
                                    FeldInd14 = OpenID_INT()
                                    FeldInd15 = OpenID_INT()
                                    FeldInd16 = OpenID_INT()
                                    FeldInd17 = OpenID_INT()
                                    FeldInd18 = OpenID_INT()

                                    FeldPos1 = OpenID_INT()
                                    FeldPos2 = OpenID_INT()
                                    FeldPos3 = OpenID_INT()
                                    FeldPos4 = OpenID_INT()
                                    FeldPos5 = OpenID_INT()
                                    FeldPos6 = OpenID_INT()
                                    FeldPos7 = OpenID_INT()
                                    FeldPos8 = OpenID_INT()
                                    FeldPos9 = OpenID_INT()
                                    FeldPos10 = OpenID_INT()
                                    FeldPos11 = OpenID_INT()
                                    FeldPos12 = OpenID_INT()
                                    FeldPos13 = OpenID_INT()
                                    FeldPos14 = OpenID_INT()
                                    FeldPos15 = OpenID_INT()
                                    FeldPos16 = OpenID_INT()
                                    FeldPos17 = OpenID_INT()
                                    FeldPos18 = OpenID_INT()

                                    ' These flags go straight into ASet rather than into local
                                    ' fields, so they stay changed even if the import fails later.
                                    ASet.f7_chkZA = OpenID_BOL()
                                    ASet.f7_chkZB = OpenID_BOL()
                                    ASet.f7_chkZC = OpenID_BOL()

                                    FeldRegNameA = OpenID_STR()
                                    FeldRegNameB = OpenID_STR()
                                    FeldRegNameC = OpenID_STR()
                                End If

                                ' imREG is checked before the ReDim, so a corrupt count larger
                                ' than the bytes left cannot force a huge allocation. In that case
                                ' it becomes 0, the loop is skipped and bErr marks the import as
                                ' failed.
                                imREG = OpenID_INT()
                                If CountExceedsStream(imREG) Then imREG = 0 : bErr = True
                                ReDim imKarte(imREG)
                                For i = 1 To imREG
                                    imKarte(i).iName = OpenID_STR()
                                    imKarte(i).Image = OpenID_INT()
                                    imKarte(i).iCheck = OpenID_BOL()

                                    ' Each category entry ends with a string and an integer that
                                    ' are read only to stay aligned with the next entry.
                                    hi = OpenID_STR()
                                    i2 = OpenID_INT()
                                Next
                                ' For example, with 500 bytes left an iCOL of 800 is rejected, and
                                ' iColor keeps its single empty element from the reset.
                                If CountExceedsStream(iCOL) Then iCOL = 0 : bErr = True
                                If iCOL > 0 Then
                                    ReDim iColor(iCOL)
                                    For i = 1 To iCOL
                                        iColor(i).iName = OpenID_STR()
                                        iColor(i).Image = OpenID_INT()

                                        hi = OpenID_STR()
                                        i2 = OpenID_INT()
                                    Next
                                End If

                                ' The record array is reallocated to IMPOAnz, which is already
                                ' known to be between 1 and 9999.
                                If TempDB <> "" Then
                                    ReDim IMPO(IMPOAnz)
                                    For i = 1 To IMPOAnz
                                        If TempDB <> "" Then
                                            ' Every field of the record gets a default first,
                                            ' including the list arrays as one-element arrays with
                                            ' zero counts. A record that aborts partway therefore
                                            ' holds defaults in the fields not yet read.
                                            IMPO(i).BEZ = ""
                                            IMPO(i).DAT = ""
                                            IMPO(i).GRA = ""
                                            IMPO(i).GRP = ""
                                            IMPO(i).STA = ""
                                            IMPO(i).USE = ""
                                            IMPO(i).GRE = ""
                                            IMPO(i).KEY = ""
                                            IMPO(i).ART = 0
                                            IMPO(i).DataSeek = 0
                                            IMPO(i).DataSeekFoto = 0

                                            IMPO(i).STA = ""
                                            IMPO(i).GRE = ""

                                            IMPO(i).Anrede = ""
                                            IMPO(i).Nachname = ""
                                            IMPO(i).Vorname = ""
                                            IMPO(i).Ortsteil = ""
                                            IMPO(i).StrasseNr = ""
                                            IMPO(i).PLZ_Wohnort = ""
                                            IMPO(i).Wohnort = ""
                                            IMPO(i).Region = ""
                                            IMPO(i).PlusCode = ""

                                            IMPO(i).iLNK = 0
                                            ReDim IMPO(i).ILINK(IMPO(i).iLNK)
                                            IMPO(i).DatOrdner = ""
                                            IMPO(i).TAGS = ""

                                            IMPO(i).pTANZ = 0
                                            ReDim IMPO(i).pPTelefon(0)
                                            IMPO(i).pMANZ = 0
                                            ReDim IMPO(i).pPMobil(0)
                                            IMPO(i).pEANZ = 0
                                            ReDim IMPO(i).pPEMail(0)
                                            IMPO(i).pWANZ = 0
                                            ReDim IMPO(i).pPWeb(0)
                                            IMPO(i).pFax = ""

                                            IMPO(i).gTANZ = 0
                                            ReDim IMPO(i).gGTelefon(0)
                                            IMPO(i).gMANZ = 0
                                            ReDim IMPO(i).gGMobil(0)
                                            IMPO(i).gEANZ = 0
                                            ReDim IMPO(i).gGEmail(0)
                                            IMPO(i).gWANZ = 0
                                            ReDim IMPO(i).gGWEB(0)
                                            IMPO(i).gFirma = ""
                                            IMPO(i).gAbteilung = ""
                                            IMPO(i).gFax = ""
                                            IMPO(i).gPost = ""
                                            IMPO(i).gPLZ = ""
                                            IMPO(i).gORT = ""
                                            IMPO(i).gStrasseNr = ""

                                            IMPO(i).Bank = ""
                                            ' The four bank values are set to Nothing here rather
                                            ' than an empty string, and are filled through
                                            ' StringToSecure when read.
                                            IMPO(i).BLZ = Nothing
                                            IMPO(i).Konto = Nothing
                                            IMPO(i).IBAN = Nothing
                                            IMPO(i).BIC = Nothing
                                            IMPO(i).Mandat = ""
                                            IMPO(i).Geburtstag = ""
                                            IMPO(i).Geburtsname = ""
                                            IMPO(i).Geburtsort = ""
                                            IMPO(i).Bemerkung = ""
                                            IMPO(i).GebChkOFF = ""
                                            IMPO(i).Geschlecht = ""
                                            IMPO(i).TodesTag = ""
                                            IMPO(i).Feld1 = ""
                                            IMPO(i).Feld2 = ""
                                            IMPO(i).Feld3 = ""
                                            IMPO(i).Feld4 = ""
                                            IMPO(i).Feld5 = ""
                                            IMPO(i).Feld6 = ""
                                            IMPO(i).Feld7 = ""
                                            IMPO(i).Feld8 = ""
                                            IMPO(i).Feld9 = ""
                                            IMPO(i).Feld10 = ""
                                            IMPO(i).Feld11 = ""
                                            IMPO(i).Feld12 = ""
                                            IMPO(i).Feld13 = ""
                                            IMPO(i).Feld14 = ""
                                            IMPO(i).Feld15 = ""
                                            IMPO(i).Feld16 = ""
                                            IMPO(i).Feld17 = ""
                                            IMPO(i).Feld18 = ""

                                            IMPO(i).FotoBytes = Nothing
                                            IMPO(i).FotoDateEdit = ""
                                            IMPO(i).FotoOrgDate = ""
                                            IMPO(i).FotoName = ""
                                            IMPO(i).FotoExportName = ""
                                            IMPO(i).FotoOrgPath = ""
                                            IMPO(i).FotoOrgFile = ""
                                            IMPO(i).FotoTyp = 0
                                            IMPO(i).FotoZipSize = 0
                                        End If

                                        ' DataSeek comes before the "+" marker. Any other marker
                                        ' ends the whole loop with bErr, leaving this record
                                        ' partly read and later records untouched.
                                        IMPO(i).DataSeek = OpenID_INT()
                                        hi = OpenID_STR()
                                        If hi = "+" Then
                                            IMPO(i).BEZ = OpenID_STR()
                                            IMPO(i).DAT = OpenID_STR()
                                            IMPO(i).GRA = OpenID_STR()
                                            IMPO(i).GRP = OpenID_STR()
                                            IMPO(i).STA = OpenID_STR()
                                            IMPO(i).USE = OpenID_STR()
                                            IMPO(i).GRE = OpenID_STR()

                                            IMPO(i).KEY = OpenID_STR()
                                            ' The ART read here is replaced after the record by
                                            ' GetDataSymbol.
                                            IMPO(i).ART = OpenID_INT()
                                            IMPO(i).TAGS = OpenID_STR()
                                            ' Each group of person fields ends with one string and
                                            ' two integers that are skipped.
                                            hi = OpenID_STR()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()

                                            IMPO(i).Nachname = OpenID_STR()
                                            IMPO(i).Vorname = OpenID_STR()
                                            IMPO(i).Anrede = OpenID_STR()
                                            IMPO(i).Ortsteil = OpenID_STR()
                                            IMPO(i).StrasseNr = OpenID_STR()
                                            IMPO(i).PLZ_Wohnort = OpenID_STR()
                                            IMPO(i).Wohnort = OpenID_STR()
                                            IMPO(i).Region = OpenID_STR()
                                            IMPO(i).PlusCode = OpenID_STR()
                                            hi = OpenID_STR()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()

                                            ' A link count above the remaining bytes aborts the
                                            ' whole record loop through Exit For, not just this
                                            ' record. A count of zero keeps the one-element array
                                            ' from the reset.
                                            IMPO(i).iLNK = OpenID_INT()
                                            If CountExceedsStream(IMPO(i).iLNK) Then
                                                bErr = True : Exit For
                                            End If
                                            If IMPO(i).iLNK > 0 Then
                                                ReDim IMPO(i).ILINK(IMPO(i).iLNK)
                                                ' Each link carries a name and a Whois value,
                                                ' followed by two strings and two integers that are
                                                ' skipped.
                                                For i3 = 1 To IMPO(i).iLNK
                                                    IMPO(i).ILINK(i3).Name = OpenID_STR()
                                                    IMPO(i).ILINK(i3).Whois = OpenID_STR()

                                                    hi = OpenID_STR()
                                                    hi = OpenID_STR()
                                                    i2 = OpenID_INT()
                                                    i2 = OpenID_INT()
                                                Next
                                            End If

                                            IMPO(i).DatOrdner = OpenID_STR()

                                            ' All four private contact counts are read before any
                                            ' entries and checked together; then each list is read
                                            ' in turn: telephone, mobile, e-mail, web. For
                                            ' example, counts 2, 1, 0, 1 read two, one, none and
                                            ' one string, and the arrays get upper bounds 2, 1, 0
                                            ' and 1.
                                            IMPO(i).pTANZ = OpenID_INT()
                                            IMPO(i).pMANZ = OpenID_INT()
                                            IMPO(i).pEANZ = OpenID_INT()
                                            IMPO(i).pWANZ = OpenID_INT()
                                            If CountExceedsStream(IMPO(i).pTANZ) Or CountExceedsStream(IMPO(i).pMANZ) Or CountExceedsStream(IMPO(i).pEANZ) Or CountExceedsStream(IMPO(i).pWANZ) Then
                                                bErr = True : Exit For
                                            End If
                                            ReDim IMPO(i).pPTelefon(IMPO(i).pTANZ)
                                            For i2 = 1 To IMPO(i).pTANZ
                                                IMPO(i).pPTelefon(i2).Whois = OpenID_STR()
                                            Next
                                            ReDim IMPO(i).pPMobil(IMPO(i).pMANZ)
                                            For i2 = 1 To IMPO(i).pMANZ
                                                IMPO(i).pPMobil(i2).Whois = OpenID_STR()
                                            Next
                                            ReDim IMPO(i).pPEMail(IMPO(i).pEANZ)
                                            For i2 = 1 To IMPO(i).pEANZ
                                                IMPO(i).pPEMail(i2).Whois = OpenID_STR()
                                            Next
                                            ReDim IMPO(i).pPWeb(IMPO(i).pWANZ)
                                            For i2 = 1 To IMPO(i).pWANZ
                                                IMPO(i).pPWeb(i2).Whois = OpenID_STR()
                                            Next
                                            ' The private block ends with the fax, then two
                                            ' skipped strings and two skipped integers.
                                            IMPO(i).pFax = OpenID_STR()
                                            hi = OpenID_STR()
                                            hi = OpenID_STR()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()

                                            ' Business contacts follow the same count-then-lists
                                            ' pattern. They are followed by firm, department,
                                            ' street, post, postal code, town and fax in that
                                            ' order.
                                            IMPO(i).gTANZ = OpenID_INT()
                                            IMPO(i).gMANZ = OpenID_INT()
                                            IMPO(i).gEANZ = OpenID_INT()
                                            IMPO(i).gWANZ = OpenID_INT()
                                            If CountExceedsStream(IMPO(i).gTANZ) Or CountExceedsStream(IMPO(i).gMANZ) Or CountExceedsStream(IMPO(i).gEANZ) Or CountExceedsStream(IMPO(i).gWANZ) Then
                                                bErr = True : Exit For
                                            End If
                                            ReDim IMPO(i).gGTelefon(IMPO(i).gTANZ)
                                            For i2 = 1 To IMPO(i).gTANZ
                                                IMPO(i).gGTelefon(i2).Whois = OpenID_STR()
                                            Next
                                            ReDim IMPO(i).gGMobil(IMPO(i).gMANZ)
                                            For i2 = 1 To IMPO(i).gMANZ
                                                IMPO(i).gGMobil(i2).Whois = OpenID_STR()
                                            Next
                                            ReDim IMPO(i).gGEmail(IMPO(i).gEANZ)
                                            For i2 = 1 To IMPO(i).gEANZ
                                                IMPO(i).gGEmail(i2).Whois = OpenID_STR()
                                            Next
                                            ReDim IMPO(i).gGWEB(IMPO(i).gWANZ)
                                            For i2 = 1 To IMPO(i).gWANZ
                                                IMPO(i).gGWEB(i2).Whois = OpenID_STR()
                                            Next
                                            IMPO(i).gFirma = OpenID_STR()
                                            IMPO(i).gAbteilung = OpenID_STR()
                                            IMPO(i).gStrasseNr = OpenID_STR()
                                            IMPO(i).gPost = OpenID_STR()
                                            IMPO(i).gPLZ = OpenID_STR()
                                            IMPO(i).gORT = OpenID_STR()
                                            IMPO(i).gFax = OpenID_STR()

                                            hi = OpenID_STR()
                                            hi = OpenID_STR()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()

                                            ' In the stream BIC comes before IBAN. The four bank
                                            ' values pass through StringToSecure, while the
                                            ' mandate stays a plain string.
                                            IMPO(i).Bank = OpenID_STR()
                                            IMPO(i).BLZ = StringToSecure(OpenID_STR())
                                            IMPO(i).Konto = StringToSecure(OpenID_STR())
                                            IMPO(i).BIC = StringToSecure(OpenID_STR())
                                            IMPO(i).IBAN = StringToSecure(OpenID_STR())
                                            IMPO(i).Mandat = OpenID_STR()
                                            hi = OpenID_STR()
                                            hi = OpenID_STR()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()

                                            ' The birth and personal fields and then the 18 free
                                            ' fields follow, each block trailed by skipped
                                            ' padding. The free fields end with six strings and
                                            ' six integers that are skipped.
                                            IMPO(i).Geburtstag = OpenID_STR()
                                            IMPO(i).Geburtsname = OpenID_STR()
                                            IMPO(i).Geburtsort = OpenID_STR()
                                            IMPO(i).Geschlecht = OpenID_STR()
                                            IMPO(i).Bemerkung = OpenID_STR()
                                            IMPO(i).GebChkOFF = OpenID_STR()
                                            IMPO(i).TodesTag = OpenID_STR()
                                            hi = OpenID_STR()
                                            hi = OpenID_STR()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()

                                            IMPO(i).Feld1 = OpenID_STR()
                                            IMPO(i).Feld2 = OpenID_STR()
                                            IMPO(i).Feld3 = OpenID_STR()
                                            IMPO(i).Feld4 = OpenID_STR()
                                            IMPO(i).Feld5 = OpenID_STR()
                                            IMPO(i).Feld6 = OpenID_STR()
                                            IMPO(i).Feld7 = OpenID_STR()
                                            IMPO(i).Feld8 = OpenID_STR()
                                            IMPO(i).Feld9 = OpenID_STR()
                                            IMPO(i).Feld10 = OpenID_STR()
                                            IMPO(i).Feld11 = OpenID_STR()
                                            IMPO(i).Feld12 = OpenID_STR()
                                            IMPO(i).Feld13 = OpenID_STR()
                                            IMPO(i).Feld14 = OpenID_STR()
                                            IMPO(i).Feld15 = OpenID_STR()
                                            IMPO(i).Feld16 = OpenID_STR()
                                            IMPO(i).Feld17 = OpenID_STR()
                                            IMPO(i).Feld18 = OpenID_STR()


                                            hi = OpenID_STR()
                                            hi = OpenID_STR()
                                            hi = OpenID_STR()
                                            hi = OpenID_STR()
                                            hi = OpenID_STR()
                                            hi = OpenID_STR()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()
                                            i2 = OpenID_INT()

                                            ' A second "+" marker must open the photo block; any
                                            ' other value aborts the loop with bErr.
                                            hi = OpenID_STR()
                                            If hi = "+" Then
                                                IMPO(i).FotoName = OpenID_STR()
                                                IMPO(i).FotoExportName = OpenID_STR()
                                                IMPO(i).FotoOrgDate = OpenID_STR()
                                                IMPO(i).FotoOrgFile = OpenID_STR()
                                                IMPO(i).FotoTyp = OpenID_INT()
                                                IMPO(i).FotoOrgPath = OpenID_STR()
                                                IMPO(i).FotoDateEdit = OpenID_STR()
                                                i2 = OpenID_INT()
                                                i2 = OpenID_INT()

                                                ' The photo block carries DataSeekFoto and then a
                                                ' third "+" marker before the length of the image
                                                ' data.
                                                IMPO(i).DataSeekFoto = OpenID_INT()
                                                hi = OpenID_STR()
                                                If hi = "+" Then
                                                    ' The length is checked against the bytes left. Zero
                                                    ' or a negative value leaves FotoBytes as Nothing.
                                                    Dim LLLength As Integer = OpenID_INT
                                                    If CountExceedsStream(LLLength) Then
                                                        bErr = True : Exit For
                                                    ElseIf LLLength > 0 Then
                                                        ' ReDim creates a new array with upper bound
                                                        ' LLLength for each photo, so records never share a
                                                        ' buffer, and LLLength + 1 bytes are read; for
                                                        ' example, 2048 reads 2049 bytes.
                                                        ReDim BytesAL(LLLength)
                                                        ' Read is called directly on Stream_OPEN, so the
                                                        ' position moves past the image bytes and the next
                                                        ' OpenID_* read starts after them.
                                                        Stream_OPEN.Read(BytesAL, 0, BytesAL.Length)
                                                        IMPO(i).FotoBytes = BytesAL
                                                    Else
                                                        IMPO(i).FotoBytes = Nothing
                                                    End If
                                                Else
                                                    bErr = True : Exit For
                                                End If
                                            Else
                                                bErr = True : Exit For
                                            End If
                                        Else
                                            bErr = True : Exit For
                                        End If
                                        ' This line is reached only for records that passed every
                                        ' check, since each failure leaves the loop first.
                                        ' GetDataSymbol then recomputes ART from the completed
                                        ' record.
                                        IMPO(i).ART = GetDataSymbol(IMPO, i)
                                    Next
                                End If

                                ' The position after the last record is where the file section
                                ' starts, and ImportAlrx_WithFiles seeks to it in the kept TempDB.
                                If AlrxWithFiles Then
                                    AlrxTmpFile = TempDB
                                    AlrxPosFiles = Stream_OPEN.Position
                                End If
                            Else
                                bErr = True
                            End If
                        Case Else : bErr = True
                    End Select
                    ' The stream is closed before the deletes below, which act on the file it had
                    ' open.
                    Stream_OPEN.Flush()
                    Stream_OPEN.Close()
                End If
                ' The copy is deleted here. TempDB is kept only when the files step still needs it.
                If System.IO.File.Exists(TempDes) Then System.IO.File.Delete(TempDes)
                ' On any error, failure flag or False result, clearing AlrxTmpFile makes the next
                ' line delete TempDB as well. The file section is therefore offered only after a
                ' complete parse.
                If Err.Number > 0 Or bErr Or Not ImportAlrx_File Then AlrxTmpFile = ""
                ' TempDB survives only when it equals AlrxTmpFile, which means attached files
                ' follow and parsing succeeded.
                If AlrxTmpFile <> TempDB AndAlso System.IO.File.Exists(TempDB) Then System.IO.File.Delete(TempDB)
            Else
                ' A missing source file returns False before any temporary file is created.
                ImportAlrx_File = False
            End If
            ' A set Err.Number or bErr turns the result False here, even when the steps above had
            ' left it True.
            If Err.Number > 0 Or bErr Then ImportAlrx_File = False
            ' The flag is cleared only on this path. The guarded early path never touches it, so
            ' it does not clear a flag set by another call.
            Stream_NoOpenWrite = False

        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' This is the second phase of the import. AlrxPosFiles is an offset into the file kept in
    ''' AlrxTmpFile, so AlrxDeFile must name that file for the seek to land on the file section.
    ''' Returns True when the path does not exist or no "+" marker opens the section. Returns False
    ''' when the file count exceeds the bytes left or a runtime error occurred.
    ''' </summary>
    Private Function ImportAlrx_WithFiles(AlrxDeFile As String) As Boolean
        ' As in ImportAlrx_File, errors are swallowed, and only Err.Number at the end turns them
        ' into a False result.
        On Error Resume Next
        ImportAlrx_WithFiles = True

        If System.IO.File.Exists(AlrxDeFile) Then
            ' Stream_OPEN is replaced by a new read-only stream on the kept file. ImportAlrx_File
            ' has already closed its own stream before this point.
            Stream_OPEN = New FileStream(AlrxDeFile, FileMode.Open, FileAccess.Read)
            ' A freshly opened stream is at position 0, so seeking from Current lands on
            ' AlrxPosFiles as an absolute offset.
            Stream_OPEN.Seek(AlrxPosFiles, SeekOrigin.Current)

            ' A marker other than "+" means no files follow. The result then stays True and
            ' nothing more is read.
            Dim hi = OpenID_STR()
            If hi = "+" Then
                DataBase_Open6400_ZulList()
                DataBase_Open6400_FavList()
                DataBase_Open6400_BkpList()
                ' The file count is stored as a string field and converted to Integer on
                ' assignment. A value that does not convert raises an error that Resume Next
                ' skips, which leaves 0 files and a False result through Err.Number.
                Dim FileAnzahl As Integer = OpenID_STR()
                ' A count above the bytes left reads no files and returns False; for example, 50
                ' files with 30 bytes left is rejected.
                If CountExceedsStream(FileAnzahl) Then FileAnzahl = 0 : ImportAlrx_WithFiles = False

                ' The loop runs FileAnzahl times, and each OpenID_FilebyByte call must consume
                ' exactly one entry so the next call starts on the following one.
                For f = 1 To FileAnzahl
                    OpenID_FilebyByte(True, SettingsFolder)
                Next
            End If

            ' Only the stream is closed here; the file named by AlrxDeFile stays on disk after
            ' this function.
            Stream_OPEN.Flush()
            Stream_OPEN.Close()
        End If
        ' Any swallowed error, including a failed open or seek, turns the result False.
        If Err.Number > 0 Then ImportAlrx_WithFiles = False
        On Error GoTo 0
    End Function




    ''' <summary>
    ''' Rejects a count larger than the bytes between the current position and the end of
    ''' Stream_OPEN, which bounds each ReDim and loop before it runs. For example, with Length 1000
    ''' and Position 400, 600 bytes remain: n = 600 passes and n = 601 is rejected. It reads
    ''' Stream_OPEN, so it must only be called while that stream is open.
    ''' </summary>
    Private Function CountExceedsStream(n As Integer) As Boolean
        Return n > Stream_OPEN.Length - Stream_OPEN.Position
    End Function

End Class
