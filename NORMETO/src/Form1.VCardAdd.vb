' Merges contacts from a vCard file into the in-memory contact list DATA, and holds three helper
' routines. VCard_AddFiles passes the file to the Form4 dialog through shared fields. Once the
' dialog returns with ANT4 set, it reads each marked entry of the IMPO buffer. An entry either
' updates the matching DATA record or is appended as a new one. The list is then sorted, the tree
' rebuilt and the first contact it touched is selected. VCard_Base64ToBytes turns a base64 photo
' into size-limited JPEG bytes, VCard_Null clears the shared VCF record and line buffer, and
' IsUTF8_File guesses whether a file is UTF-8 from its content.
Imports System.IO
Imports System.IO.Compression
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports one vCard file by showing Form4 modally with the file name and the multi-vCard and
    ''' view flags set, then merging every IMPO entry whose MARK is True. An existing contact,
    ''' looked up by BEZ, receives the non-empty imported values, and a new one is appended at
    ''' DATA(DataSumme). All changes stay in memory; the routine only sets DataSave.
    ''' </summary>
    Private Sub VCard_AddFiles(vcffile As String)

        ' From here on any runtime error is skipped and execution goes on with the next statement,
        ' so a failing step does not stop the remaining contacts from being merged.
        On Error Resume Next

        Cursor = Cursors.WaitCursor

        ' VCard Datei einlesen

        Form4FileImport = vcffile
        Form4MultiVCF = True
        Form4View = True
        Form4.ShowDialog()
        ' The dialog reference is released and multi-vCard mode is switched off again, so later
        ' uses of Form4 do not inherit this import's settings.
        Form4 = Nothing
        Form4MultiVCF = False

        ' ANT4 is only read after the dialog has closed; when it is False nothing is imported and
        ' only the status panel is switched off.
        If ANT4 = True Then

            ' Daten einlesen

            Status_PanelInfo("VCard Kontakte importieren", 0)
            Status_SetInfo("VCard Kontakte übernehmen ...", "")

            ' 1. Daten vorbereiten und - wenn notwendig - anpassen

            Dim iMARKc As Integer = 0
            ' The marked entries are counted first, so the backup decision below is made before
            ' any record is changed.
            For i As Integer = 1 To IMPOAnz
                If IMPO(i).MARK = True Then iMARKc += 1
            Next
            ' The database write and backup run only when the list already holds contacts and more
            ' than one entry is marked. Example: 3 of 5 entries marked with DataSumme 120 triggers
            ' them, while a single marked entry or an empty list does not.
            If DataSumme > 0 And iMARKc > 1 Then
                DataBase_Write6400(True)
                DataBase_Backup(False, False)
            End If

            ' Holds the group path plus name of the first marked contact processed. A path is kept
            ' instead of a DATA index because the list is sorted and the tree rebuilt before the
            ' contact is selected.
            Dim SelNodePath As String = ""
            ' imp counts the changes made to the current contact; the update branch resets it to 0
            ' for each contact.
            Dim imp As Integer = 0

            For i As Integer = 1 To IMPOAnz

                If IMPO(i).MARK = True Then

                    ' An index above 0 selects the update branch for that DATA record; any other
                    ' result sends the entry to the append branch.
                    Dim id As Integer = DataExists_VCardID(IMPO(i).BEZ)

                    ' VCard - Kontakt ist schon in der Datanbank ? ----------------------------------------------------------

                    If id > 0 Then

                        imp = 0

                        ' Key rule: a stored key is never replaced. An empty key takes the
                        ' import's key, and only if that is empty too is a new GUID created, so a
                        ' merged contact always ends up with a non-empty KEY.
                        If DATA(id).KEY = "" And IMPO(i).KEY <> "" Then
                            DATA(id).KEY = IMPO(i).KEY
                            imp += 1
                        End If

                        If DATA(id).KEY = "" Then
                            DATA(id).KEY = Guid.NewGuid.ToString
                            imp += 1
                        End If

                        ' All text fields follow one rule: an empty imported value never clears
                        ' stored data, and a different non-empty value overwrites it and counts as
                        ' one change. Example: with Wohnort stored as Bonn, an empty import keeps
                        ' Bonn, while an import of Köln replaces it and raises imp by 1.
                        If IMPO(i).Anrede <> "" And DATA(id).Anrede <> IMPO(i).Anrede Then
                            DATA(id).Anrede = IMPO(i).Anrede
                            imp += 1
                        End If

                        If IMPO(i).Nachname <> "" And DATA(id).Nachname <> IMPO(i).Nachname Then
                            DATA(id).Nachname = IMPO(i).Nachname
                            imp += 1
                        End If

                        If IMPO(i).Vorname <> "" And DATA(id).Vorname <> IMPO(i).Vorname Then
                            DATA(id).Vorname = IMPO(i).Vorname
                            imp += 1
                        End If

                        If IMPO(i).Ortsteil <> "" And DATA(id).Ortsteil <> IMPO(i).Ortsteil Then
                            DATA(id).Ortsteil = IMPO(i).Ortsteil
                            imp += 1
                        End If

                        If IMPO(i).StrasseNr <> "" And DATA(id).StrasseNr <> IMPO(i).StrasseNr Then
                            DATA(id).StrasseNr = IMPO(i).StrasseNr
                            imp += 1
                        End If

                        If IMPO(i).PLZ_Wohnort <> "" And DATA(id).PLZ_Wohnort <> IMPO(i).PLZ_Wohnort Then
                            DATA(id).PLZ_Wohnort = IMPO(i).PLZ_Wohnort
                            imp += 1
                        End If

                        If IMPO(i).Wohnort <> "" And DATA(id).Wohnort <> IMPO(i).Wohnort Then
                            DATA(id).Wohnort = IMPO(i).Wohnort
                            imp += 1
                        End If

                        If IMPO(i).Region <> "" And DATA(id).Region <> IMPO(i).Region Then
                            DATA(id).Region = IMPO(i).Region
                            imp += 1
                        End If

                        If IMPO(i).gAbteilung <> "" And DATA(id).gAbteilung <> IMPO(i).gAbteilung Then
                            DATA(id).gAbteilung = IMPO(i).gAbteilung
                            imp += 1
                        End If

                        If IMPO(i).gFirma <> "" And DATA(id).gFirma <> IMPO(i).gFirma Then
                            DATA(id).gFirma = IMPO(i).gFirma
                            imp += 1
                        End If

                        If IMPO(i).gStrasseNr <> "" And DATA(id).gStrasseNr <> IMPO(i).gStrasseNr Then
                            DATA(id).gStrasseNr = IMPO(i).gStrasseNr
                            imp += 1
                        End If

                        If IMPO(i).gORT <> "" And DATA(id).gORT <> IMPO(i).gORT Then
                            DATA(id).gORT = IMPO(i).gORT
                            imp += 1
                        End If

                        If IMPO(i).gPost <> "" And DATA(id).gPost <> IMPO(i).gPost Then
                            DATA(id).gPost = IMPO(i).gPost
                            imp += 1
                        End If

                        If IMPO(i).gPLZ <> "" And DATA(id).gPLZ <> IMPO(i).gPLZ Then
                            DATA(id).gPLZ = IMPO(i).gPLZ
                            imp += 1
                        End If

                        If IMPO(i).Geburtstag <> "" And DATA(id).Geburtstag <> IMPO(i).Geburtstag Then
                            DATA(id).Geburtstag = IMPO(i).Geburtstag
                            imp += 1
                        End If

                        If IMPO(i).TodesTag <> "" And DATA(id).TodesTag <> IMPO(i).TodesTag Then
                            DATA(id).TodesTag = IMPO(i).TodesTag
                            imp += 1
                        End If

                        If IMPO(i).Bemerkung <> "" And DATA(id).Bemerkung <> IMPO(i).Bemerkung Then
                            DATA(id).Bemerkung = IMPO(i).Bemerkung
                            imp += 1
                        End If

                        ' Foto ----------------------------------------------------------------------------------------------

                        If IMPO(i).FotoBytes IsNot Nothing Then

                            ' An imported photo replaces a stored one only when its byte array is
                            ' longer. Example: 40000 imported bytes over 25000 stored replace it,
                            ' but 20000 leave it as it is. Each stored photo gets a new GUID as
                            ' FotoName.
                            If DATA(id).FotoBytes IsNot Nothing Then

                                ' FOTO vorhanden und Größer als vorhander File

                                If IMPO(i).FotoBytes.Length > DATA(id).FotoBytes.Length Then

                                    DATA(id).FotoBytes = IMPO(i).FotoBytes

                                    ' On replacement the original date is taken from the import
                                    ' and the edit date is today. A first photo instead gets today
                                    ' as its original date and an empty edit date.
                                    DATA(id).FotoName = Guid.NewGuid.ToString
                                    DATA(id).FotoOrgDate = IMPO(i).FotoOrgDate
                                    DATA(id).FotoDateEdit = Format(Now, "dd.MM.yyyy")
                                    DATA(id).FotoTyp = IMPO(i).FotoTyp

                                    imp += 1

                                End If

                            Else

                                ' Neues Foto in DATA speichern

                                DATA(id).FotoBytes = IMPO(i).FotoBytes

                                DATA(id).FotoName = Guid.NewGuid.ToString
                                DATA(id).FotoOrgDate = Format(Now, "dd.MM.yyyy")
                                DATA(id).FotoDateEdit = ""
                                DATA(id).FotoTyp = IMPO(i).FotoTyp

                                imp += 1

                            End If

                        End If

                        ' pPTelefon ------------------------------------------------------------------------------------

                        If IMPO(i).pTANZ > 0 Then

                            ' The phone, e-mail and web lists share one merge rule. Lists are
                            ' 1-based with slot 0 unused, and an imported item is appended only if
                            ' no stored item has the same Whois, up to 10 items. Example: with
                            ' stored Whois A and B, an import of B and C adds only C, as item 3.
                            ' With 10 items stored nothing is added, and a stored item keeps its
                            ' old value when the Whois matches.
                            For n As Integer = 1 To IMPO(i).pTANZ

                                Dim pexist As Integer = 0

                                For t As Integer = 1 To DATA(id).pTANZ
                                    If DATA(id).pPTelefon(t).Whois = IMPO(i).pPTelefon(n).Whois Then
                                        ' pexist only has to be non-zero to mark a match, and n is
                                        ' at least 1 here.
                                        pexist = n : Exit For
                                    End If
                                Next

                                If pexist = 0 And DATA(id).pTANZ + 1 <= 10 Then
                                    DATA(id).pTANZ += 1
                                    ' ReDim Preserve grows the array so that its last index equals
                                    ' the new count, keeping the earlier items.
                                    ReDim Preserve DATA(id).pPTelefon(DATA(id).pTANZ)
                                    DATA(id).pPTelefon(DATA(id).pTANZ) = IMPO(i).pPTelefon(n)
                                    imp += 1
                                End If

                            Next

                        End If

                        ' gGTelefon ------------------------------------------------------------------------------------

                        If IMPO(i).gTANZ > 0 Then

                            ' Business phones use the same Whois match and the same limit of 10
                            ' items.
                            For n As Integer = 1 To IMPO(i).gTANZ

                                Dim pexist As Integer = 0

                                For t As Integer = 1 To DATA(id).gTANZ
                                    If DATA(id).gGTelefon(t).Whois = IMPO(i).gGTelefon(n).Whois Then
                                        pexist = n : Exit For
                                    End If
                                Next

                                If pexist = 0 And DATA(id).gTANZ + 1 <= 10 Then
                                    DATA(id).gTANZ += 1
                                    ReDim Preserve DATA(id).gGTelefon(DATA(id).gTANZ)
                                    DATA(id).gGTelefon(DATA(id).gTANZ) = IMPO(i).gGTelefon(n)
                                    imp += 1
                                End If

                            Next

                        End If

                        ' pPEMail ------------------------------------------------------------------------------------

                        If IMPO(i).pEANZ > 0 Then

                            ' Private e-mail addresses use the same Whois match and the same limit
                            ' of 10 items.
                            For n As Integer = 1 To IMPO(i).pEANZ

                                Dim pexist As Integer = 0

                                For t As Integer = 1 To DATA(id).pEANZ
                                    If DATA(id).pPEMail(t).Whois = IMPO(i).pPEMail(n).Whois Then
                                        pexist = n : Exit For
                                    End If
                                Next

                                If pexist = 0 And DATA(id).pEANZ + 1 <= 10 Then
                                    DATA(id).pEANZ += 1
                                    ReDim Preserve DATA(id).pPEMail(DATA(id).pEANZ)
                                    DATA(id).pPEMail(DATA(id).pEANZ) = IMPO(i).pPEMail(n)
                                    imp += 1
                                End If

                            Next

                        End If

                        ' gGEmail ------------------------------------------------------------------------------------

                        If IMPO(i).gEANZ > 0 Then

                            ' Business e-mail addresses use the same Whois match and the same
                            ' limit of 10 items.
                            For n As Integer = 1 To IMPO(i).gEANZ

                                Dim pexist As Integer = 0

                                For t As Integer = 1 To DATA(id).gEANZ
                                    If DATA(id).gGEmail(t).Whois = IMPO(i).gGEmail(n).Whois Then
                                        pexist = n : Exit For
                                    End If
                                Next

                                If pexist = 0 And DATA(id).gEANZ + 1 <= 10 Then
                                    DATA(id).gEANZ += 1
                                    ReDim Preserve DATA(id).gGEmail(DATA(id).gEANZ)
                                    DATA(id).gGEmail(DATA(id).gEANZ) = IMPO(i).gGEmail(n)
                                    imp += 1
                                End If

                            Next

                        End If

                        ' pPWeb ------------------------------------------------------------------------------------

                        If IMPO(i).pWANZ > 0 Then

                            ' Private web addresses use the same Whois match and the same limit of
                            ' 10 items.
                            For n As Integer = 1 To IMPO(i).pWANZ

                                Dim pexist As Integer = 0

                                For t As Integer = 1 To DATA(id).pWANZ
                                    If DATA(id).pPWeb(t).Whois = IMPO(i).pPWeb(n).Whois Then
                                        pexist = n : Exit For
                                    End If
                                Next

                                If pexist = 0 And DATA(id).pWANZ + 1 <= 10 Then
                                    DATA(id).pWANZ += 1
                                    ReDim Preserve DATA(id).pPWeb(DATA(id).pWANZ)
                                    DATA(id).pPWeb(DATA(id).pWANZ) = IMPO(i).pPWeb(n)
                                    imp += 1
                                End If

                            Next

                        End If

                        ' gWANZ ------------------------------------------------------------------------------------

                        If IMPO(i).gWANZ > 0 Then

                            ' Business web addresses use the same Whois match and the same limit
                            ' of 10 items.
                            For n As Integer = 1 To IMPO(i).gWANZ

                                Dim pexist As Integer = 0

                                For t As Integer = 1 To DATA(id).gWANZ
                                    If DATA(id).gGWEB(t).Whois = IMPO(i).gGWEB(n).Whois Then
                                        pexist = n : Exit For
                                    End If
                                Next

                                If pexist = 0 And DATA(id).gWANZ + 1 <= 10 Then
                                    DATA(id).gWANZ += 1
                                    ReDim Preserve DATA(id).gGWEB(DATA(id).gWANZ)
                                    DATA(id).gGWEB(DATA(id).gWANZ) = IMPO(i).gGWEB(n)
                                    imp += 1
                                End If

                            Next

                        End If

                        ' Fax numbers are single values, so they follow the text-field rule rather
                        ' than the list rule.
                        If IMPO(i).pFax <> "" And DATA(id).pFax <> IMPO(i).pFax Then
                            DATA(id).pFax = IMPO(i).pFax
                            imp += 1
                        End If

                        If IMPO(i).gFax <> "" And DATA(id).gFax <> IMPO(i).gFax Then
                            DATA(id).gFax = IMPO(i).gFax
                            imp += 1
                        End If

                        ' ART and PRO are recomputed from the updated record on every merge, even
                        ' when imp stays 0.
                        DATA(id).ART = GetDataSymbol(DATA, id)
                        DATA(id).PRO = GetDataByteFile(id)

                        ' imp counts changes for this contact only. The change
                        ' stamp is written as 14 digits (year, month, day, hour, minute, second),
                        ' so it sorts correctly as text.
                        If imp > 0 Then
                            DATA(id).DAT = Format(Now, "yyyyMMddHHmmss")
                            DataSave = True
                        End If

                        ' Only the first marked contact sets the path; contacts processed later
                        ' leave it unchanged.
                        If SelNodePath = "" Then SelNodePath = DATA(id).GRA & AddBackS(DATA(id).BEZ)

                    Else

                        ' VCard Kontakt NOCH NICHT in der Datanbank -------------------------------------------------------

                        imp += 1

                        ' The array grows by one, and DataID_Null resets the new slot before the
                        ' whole IMPO record is copied into it.
                        DataSumme += 1
                        ReDim Preserve DATA(DataSumme)
                        DataID_Null(DataSumme)

                        DATA(DataSumme) = IMPO(i)

                        ' Contacts without a group are placed under #VCard Import\, and GRA and
                        ' GRP are set to that same path together.
                        If DATA(DataSumme).GRA = "" Then
                            DATA(DataSumme).GRA = "#VCard Import\"
                            DATA(DataSumme).GRP = "#VCard Import\"
                        End If

                        ' A fresh GUID replaces any key the import brought, unlike the update
                        ' branch, which keeps an imported key.
                        DATA(DataSumme).KEY = Guid.NewGuid.ToString

                        DATA(DataSumme).ART = GetDataSymbol(DATA, DataSumme)
                        DATA(DataSumme).PRO = GetDataByteFile(DataSumme)

                        ' GRE and DAT keep the values the import brought and receive the current
                        ' 14-digit stamp only when they are empty.
                        If DATA(DataSumme).GRE = "" Then
                            DATA(DataSumme).GRE = Format(Now, "yyyyMMddHHmmss")
                        End If

                        If DATA(DataSumme).DAT = "" Then
                            DATA(DataSumme).DAT = Format(Now, "yyyyMMddHHmmss")
                        End If

                        If SelNodePath = "" Then SelNodePath = DATA(DataSumme).GRA & AddBackS(DATA(DataSumme).BEZ)

                        ' Every appended contact marks the data as changed.
                        DataSave = True

                    End If

                End If

            Next

            ' The IMPO buffer is cut back to a single unused slot, so a later import starts with
            ' no leftover entries.
            IMPOAnz = 0
            ReDim IMPO(IMPOAnz)

            ListGrpAll.Tag = ""


            ' Sorting and the tree rebuild run once, after all contacts have been merged, not once
            ' per contact.
            Data_Sort()
            Tree_Load()

            If SelNodePath <> "" Then

                ' The saved path is looked up in the rebuilt tree; if no node matches, the first
                ' root node is selected instead.
                Dim node As TreeNode = GetNode(SelNodePath)

                If node IsNot Nothing Then

                    TreeView1.SelectedNode = node
                    TreeView1.SelectedNode.ExpandAll()
                    TreeView1.SelectedNode.EnsureVisible()
                    ' The file list is loaded and selected for the found node, and focus then
                    ' returns to the tree.
                    ListFile_Load(DataIndex, True)
                    ListFile_Select()

                    TreeView1.Focus()

                Else

                    TreeView1.SelectedNode = TreeView1.Nodes(0)

                End If

            Else

                TreeView1.SelectedNode = TreeView1.Nodes(0)

            End If

        End If

        ' The status panel is switched off on both paths, including when the dialog was cancelled.
        Status_PanelInfo_Off(0, False)

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Decodes a base64 photo and returns it re-encoded as JPEG bytes, or Nothing. ImageConverter
    ''' turns the decoded bytes into an Image, which is saved as JPEG to a memory stream. The bytes
    ''' are returned only if the image is at most 1024 pixels wide and 768 high. Example: 800 by 600
    ''' returns bytes, but 1200 by 700 returns Nothing.
    ''' </summary>
    Public Function VCard_Base64ToBytes(sData As String) As Byte()

        On Error Resume Next

        ' Nothing remains the result for an empty string, an oversized image and any error.
        VCard_Base64ToBytes = Nothing

        If sData.Length > 0 Then

            Dim bArr() As Byte
            ' Invalid base64 raises an error here; execution goes on, and the error check at the
            ' end forces the result to Nothing.
            bArr = Convert.FromBase64String(sData)

            If bArr IsNot Nothing Then

                If bArr.Length > 0 Then

                    Dim VCimage As Image
                    Dim Converter As System.Drawing.ImageConverter = New System.Drawing.ImageConverter
                    VCimage = Converter.ConvertFrom(bArr)
                    Converter = Nothing
                    Dim ms As MemoryStream = New MemoryStream
                    ' The result is always JPEG, whatever format the embedded picture had.
                    VCimage.Save(ms, Imaging.ImageFormat.Jpeg)

                    ' Both limits must hold; an image that exceeds either one is dropped entirely,
                    ' not scaled down.
                    If VCimage.Width <= 1024 And VCimage.Height <= 768 Then
                        VCard_Base64ToBytes = ms.ToArray
                    End If

                    ms.Dispose()
                    VCimage.Dispose()

                End If

            End If

        End If

        ' An error raised anywhere above, in decoding or in image conversion, overrides a result
        ' that was already set.
        If Err.Number > 0 Then
            VCard_Base64ToBytes = Nothing
        End If

        On Error GoTo 0

    End Function
    ''' <summary>
    ''' Resets the shared vCard state: the line buffer vcLine with its count vcAnz, vcNameFN, and
    ''' every field of the VCF record. Each list array is redimensioned to index 0 with its count
    ''' set to 0, which matches the 1-based lists where slot 0 is unused. STA starts as Neutral, and
    ''' BLZ, Konto, IBAN and BIC are set to Nothing instead of an empty string.
    ''' </summary>
    Private Sub VCard_Null()

        On Error Resume Next

        vcAnz = 0
        ReDim vcLine(vcAnz)

        vcNameFN = ""

        VCF.BEZ = ""
        VCF.DAT = ""
        VCF.GRP = ""
        VCF.GRE = ""
        VCF.GRA = ""
        VCF.ART = 0
        VCF.STA = "Neutral"
        VCF.USE = ""
        VCF.Anrede = ""
        VCF.Nachname = ""
        VCF.Vorname = ""
        VCF.Ortsteil = ""
        VCF.StrasseNr = ""
        VCF.PLZ_Wohnort = ""
        VCF.Wohnort = ""
        VCF.Region = ""
        VCF.iLNK = 0
        ReDim VCF.ILINK(VCF.iLNK)
        VCF.DatOrdner = ""
        VCF.TAGS = ""
        VCF.pTANZ = 0
        ReDim VCF.pPTelefon(0)
        VCF.pMANZ = 0
        ReDim VCF.pPMobil(0)
        VCF.pEANZ = 0
        ReDim VCF.pPEMail(0)
        VCF.pWANZ = 0
        ReDim VCF.pPWeb(0)
        VCF.pFax = ""
        VCF.gFirma = ""
        VCF.gAbteilung = ""
        VCF.gStrasseNr = ""
        VCF.gPost = ""
        VCF.gPLZ = ""
        VCF.gORT = ""
        VCF.gTANZ = 0
        ReDim VCF.gGTelefon(0)
        VCF.gMANZ = 0
        ReDim VCF.gGMobil(0)
        VCF.gEANZ = 0
        ReDim VCF.gGEmail(0)
        VCF.gWANZ = 0
        ReDim VCF.gGWEB(0)
        VCF.gFax = ""
        VCF.Bank = ""
        VCF.BLZ = Nothing
        VCF.Konto = Nothing
        VCF.IBAN = Nothing
        VCF.BIC = Nothing
        VCF.Mandat = ""
        VCF.Geburtstag = ""
        VCF.Geburtsort = ""
        VCF.Geburtsname = ""
        VCF.Bemerkung = ""
        VCF.GebChkOFF = ""
        VCF.Geschlecht = ""
        VCF.TodesTag = ""
        VCF.Feld1 = ""
        VCF.Feld2 = ""
        VCF.Feld3 = ""
        VCF.Feld4 = ""
        VCF.Feld5 = ""
        VCF.Feld6 = ""
        VCF.Feld7 = ""
        VCF.Feld8 = ""
        VCF.Feld9 = ""
        VCF.Feld10 = ""
        VCF.Feld11 = ""
        VCF.Feld12 = ""
        VCF.Feld13 = ""
        VCF.Feld14 = ""
        VCF.Feld15 = ""
        VCF.Feld16 = ""
        VCF.Feld17 = ""
        VCF.Feld18 = ""
        VCF.FotoTyp = 0
        VCF.FotoZipSize = 0
        VCF.FotoName = ""
        VCF.FotoBytes = Nothing
        VCF.FotoOrgFile = ""
        VCF.FotoOrgDate = ""
        VCF.FotoDateEdit = ""
        VCF.FotoExportName = ""
        VCF.FotoOrgPath = ""

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Guesses whether a vCard file is UTF-8 encoded. It reads the whole file into one string and
    ''' checks the charset declaration and a fixed set of German letters and symbols.
    ''' </summary>
    Private Function IsUTF8_File(ufilePath As String) As Boolean

        On Error Resume Next

        Dim fLen, fNo As Integer
        Dim fStr As String

        ' The result starts as True but only stays True if the file contains "CHARSET=utf-8"
        ' (in any case) and none of the listed characters; an explicit Windows-1252 charset
        ' returns False at once.
        IsUTF8_File = True

        ' The whole file is read at once in binary mode; an empty file gives an empty string and
        ' therefore False, because no charset is found.
        fLen = FileLen(ufilePath)
        fNo = FreeFile()
        FileOpen(fNo, ufilePath, OpenMode.Binary, OpenAccess.Read)
        fStr = InputString(fNo, fLen)
        ' The file is closed even if reading fails, since execution continues with the next
        ' statement after an error.
        FileClose(fNo)

        ' The Windows-1252 test is case-sensitive, while the UTF-8 test is not. Example:
        ' CHARSET=UTF-8 still counts as UTF-8, and charset=windows-1252 misses the first test but
        ' then fails the UTF-8 test, which also gives False.
        If fStr.Contains("CHARSET=Windows-1252") Then
            IsUTF8_File = False
        Else
            If fStr.IndexOf("CHARSET=utf-8", StringComparison.OrdinalIgnoreCase) < 0 Then IsUTF8_File = False
            ' Each character is checked as it appears in the string that was read, and finding any
            ' one of them marks the file as not UTF-8, even when a UTF-8 charset is declared.
            If fStr.Contains("Ü") Then IsUTF8_File = False
            If fStr.Contains("Ö") Then IsUTF8_File = False
            If fStr.Contains("Ä") Then IsUTF8_File = False
            If fStr.Contains("ü") Then IsUTF8_File = False
            If fStr.Contains("ö") Then IsUTF8_File = False
            If fStr.Contains("ä") Then IsUTF8_File = False
            If fStr.Contains("ß") Then IsUTF8_File = False
            If fStr.Contains("§") Then IsUTF8_File = False
            If fStr.Contains("€") Then IsUTF8_File = False
        End If

        fStr = ""

        ' A missing or unreadable file raises an error, and the result is then False.
        If Err.Number > 0 Then
            IsUTF8_File = False
        End If

        On Error GoTo 0

    End Function
End Class
