' Imports CSV address rows into the shared DATA record array. CSV_ReadFile_Default reads the whole
' file and drops the header line. It then walks the text one character at a time, splitting cells
' on TrennZeichen and rows on CR, while text between ANF characters is taken literally, and stores
' each cell in fRead at its column number. At every row end it calls CSVReadFile_SetData_Default,
' which appends one record at DataSumme + 1, copies each cell to the field chosen by that column's
' IND code, fills in names, groups, stamps and a GUID, and clears fRead for the next row. Reading
' stops at the first row whose call returns False.
Imports System.Drawing.Color
Imports System.Resources
Imports System.Security.Cryptography.X509Certificates

Partial Public Class Form41
    Inherits System.Windows.Forms.Form

#Region "Form41 CSV Import"

    ''' <summary>
    ''' One CSV column: BEZ receives the cell text of the current row and IND is the field code that
    ''' CSVReadFile_SetData_Default maps it to; a column with IND 0 or below is not stored. fRead is
    ''' indexed by column number, 1 to rAnz.
    ''' </summary>
    Private Structure DVVVA
        Dim BEZ As String
        Dim IND As Integer
    End Structure

    ''' <summary>
    ''' Under On Error Resume Next a failing statement is skipped, so a False result comes either
    ''' from a row that could not be stored or from the Err check after the loop.
    ''' </summary>
    Private Function CSV_ReadFile_Default(ByVal cfilename As String) As Boolean
        On Error Resume Next
        Dim j As Integer
        Dim i As Integer
        Dim rREST As String = ""
        Dim rX As String = ""
        Dim rR As String
        Dim rWert As String = ""
        Dim rLaenge As Integer
        Dim rBreak As Boolean = False
        Dim rANF As Boolean

        rLaenge = 0
        CSV_ReadFile_Default = True
        Cursor = Cursors.WaitCursor
        ' IMPO is reset to one element, and cell texts left in fRead by an earlier import are
        ' cleared before the first row.
        IMPOAnz = 0
        ReDim IMPO(IMPOAnz)
        For i = 1 To rAnz
            fRead(i).BEZ = ""
        Next i

        rR = My.Computer.FileSystem.ReadAllText(cfilename, System.Text.Encoding.Default)
        If rR.Length > FirstLine.Length + 2 And Not (rR.EndsWith(vbCr) Or rR.EndsWith(vbLf)) Then rR = rR & vbCrLf

        ' Removes the header plus its CR LF and also the last character. Example: FirstLine "a;b"
        ' and text "a;b" CR LF "x;y" CR LF (10 chars) give Mid(rR, 6, 4) = "x;y" CR, so every row,
        ' including the last, ends in a CR.
        rR = Mid(rR, FirstLine.Length + 3, rR.Length - FirstLine.Length - 3) 'Ueberschrift Weg

        rLaenge = rR.Length
        For i = 1 To rLaenge
            rX = ""
            rX = Mid(rR, i, 1)
            rREST = ""
            If i < rLaenge Then rREST = Mid(rR, i + 1, 1)

            ' Each ANF toggles quoted mode and is never added to the value. A doubled ANF toggles
            ' off and on again, so it adds nothing.
            If rX = ANF Then
                If rANF = True Then
                    rANF = False
                Else
                    rANF = True
                End If
            Else
                If rANF = True Then
                    rWert = rWert & rX
                Else
                    ' Only a CR ends a row. A file without a closing line break gets a CR LF
                    ' appended on reading, so its last row is passed to CSVReadFile_SetData_Default.
                    If rX = vbCr Then 'ENTER
                        j += 1
                        ' Stores the last cell of the row. Cells beyond column rAnz are not
                        ' stored, and the row is handed on even when it has fewer columns than
                        ' rAnz.
                        If j <= rAnz Or i = rLaenge Then
                            If fRead(j).IND > 0 Then fRead(j).BEZ = rWert
                        End If
                        rWert = ""
                        ' Restarts the column count so the next row begins again at column 1.
                        j = 0
                        For z As Integer = 0 To UBound(fRead)
                        Next
                        ' fRead is passed as the row data; the callee empties its BEZ values after
                        ' storing them.
                        If CSVReadFile_SetData_Default(fRead) = False Then
                            CSV_ReadFile_Default = False
                            Exit For
                        End If
                    Else
                        If rX = TrennZeichen Then
                            ' A separator directly before CR is ignored, and the value stays in
                            ' rWert for the CR branch. For example, "a;b;" CR yields two cells,
                            ' not an empty third one.
                            If rREST = vbCr Then
                            Else
                                j += 1
                                If j <= rAnz Then
                                    If fRead(j).IND > 0 Then fRead(j).BEZ = rWert
                                End If
                                rWert = ""
                            End If
                        Else
                            ' An LF is dropped outside quotes but kept inside them.
                            If rX = vbLf Then
                            Else
                                rWert = rWert & rX
                            End If
                        End If
                    End If
                End If
            End If
            If rBreak = True Then Exit For
        Next i

        Cursor = Cursors.Default
        If Err.Number > 0 Then
            CSV_ReadFile_Default = False
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Appends one DATA record from the cells in fdata and returns False if any statement raised an
    ''' error while doing so.
    ''' </summary>
    Private Function CSVReadFile_SetData_Default(ByVal fdata() As DVVVA) As Boolean
        On Error Resume Next
        Dim i As Integer
        Dim j As Integer
        Dim rGeb As String
        Dim ooo As String
        CSVReadFile_SetData_Default = True


        For i = 1 To rAnz
            If fdata(i).IND = 58 Then
            End If
        Next i

        ' The new record takes the slot after DataSumme. DataID_Null runs on it before any field
        ' is set.
        j = DataSumme + 1
        ReDim Preserve DATA(j)
        DataID_Null(j)


        ' Columns are applied in ascending order. When two columns share a code, the later one
        ' overwrites the earlier (as with codes 9 and 39, which both set TAGS). The list fields
        ' below append instead.
        For i = 1 To rAnz
            Select Case fdata(i).IND
                Case 0 '
                Case 1 'Anrede
                    DATA(j).Anrede = fdata(i).BEZ
                Case 2 'Vorname
                    DATA(j).Vorname = fdata(i).BEZ
                Case 3 'Nachname
                    DATA(j).Nachname = fdata(i).BEZ
                Case 4 'Ortsteil
                    DATA(j).Ortsteil = fdata(i).BEZ
                Case 5 'Strasse
                    DATA(j).StrasseNr = fdata(i).BEZ
                Case 6 'PLZ
                    DATA(j).PLZ_Wohnort = fdata(i).BEZ
                Case 7 'Ort
                    DATA(j).Wohnort = fdata(i).BEZ
                Case 8 'Region
                    DATA(j).Region = fdata(i).BEZ
                Case 9 'TAGS
                    DATA(j).TAGS = fdata(i).BEZ

                Case 10 'Telefon
                    ' Pattern for every list field: the count is raised first, then the array is
                    ' resized to it, so entries sit at 1..count. An empty cell adds no entry.
                    If fdata(i).BEZ <> "" Then DATA(j).pTANZ = DATA(j).pTANZ + 1 : ReDim Preserve DATA(j).pPTelefon(DATA(j).pTANZ) : DATA(j).pPTelefon(DATA(j).pTANZ).Whois = fdata(i).BEZ

                Case 11 'Mobiltelefon
                    If fdata(i).BEZ <> "" Then DATA(j).pMANZ = DATA(j).pMANZ + 1 : ReDim Preserve DATA(j).pPMobil(DATA(j).pMANZ) : DATA(j).pPMobil(DATA(j).pMANZ).Whois = fdata(i).BEZ

                Case 12 'Email
                    If fdata(i).BEZ <> "" Then DATA(j).pEANZ = DATA(j).pEANZ + 1 : ReDim Preserve DATA(j).pPEMail(DATA(j).pEANZ) : DATA(j).pPEMail(DATA(j).pEANZ).Whois = fdata(i).BEZ

                Case 13 'Web
                    If fdata(i).BEZ <> "" Then DATA(j).pWANZ = DATA(j).pWANZ + 1 : ReDim Preserve DATA(j).pPWeb(DATA(j).pWANZ) : DATA(j).pPWeb(DATA(j).pWANZ).Whois = fdata(i).BEZ


                Case 14 'FAX
                    DATA(j).pFax = fdata(i).BEZ
                Case 15 'GFirma
                    DATA(j).gFirma = fdata(i).BEZ 'Firma
                Case 16 'GAbteilung
                    DATA(j).gAbteilung = fdata(i).BEZ 'Abteilung
                Case 17 'GStrasse
                    DATA(j).gStrasseNr = fdata(i).BEZ 'Strasse u Nr
                Case 18 'GPost
                    DATA(j).gPost = fdata(i).BEZ 'Postfach
                Case 19 'GPLZ
                    DATA(j).gPLZ = fdata(i).BEZ 'PLZ
                Case 20 'GORT
                    DATA(j).gORT = fdata(i).BEZ 'ORT


                Case 21 'GTelefon
                    If fdata(i).BEZ <> "" Then DATA(j).gTANZ = DATA(j).gTANZ + 1 : ReDim Preserve DATA(j).gGTelefon(DATA(j).gTANZ) : DATA(j).gGTelefon(DATA(j).gTANZ).Whois = fdata(i).BEZ
                Case 22 'GMobilTelefon
                    If fdata(i).BEZ <> "" Then DATA(j).gMANZ = DATA(j).gMANZ + 1 : ReDim Preserve DATA(j).gGMobil(DATA(j).gMANZ) : DATA(j).gGMobil(DATA(j).gMANZ).Whois = fdata(i).BEZ
                Case 23 'GEmail
                    If fdata(i).BEZ <> "" Then DATA(j).gEANZ = DATA(j).gEANZ + 1 : ReDim Preserve DATA(j).gGEmail(DATA(j).gEANZ) : DATA(j).gGEmail(DATA(j).gEANZ).Whois = fdata(i).BEZ
                Case 24 'GWEB
                    If fdata(i).BEZ <> "" Then DATA(j).gWANZ = DATA(j).gWANZ + 1 : ReDim Preserve DATA(j).gGWEB(DATA(j).gWANZ) : DATA(j).gGWEB(DATA(j).gWANZ).Whois = fdata(i).BEZ
                Case 25 'GFAX
                    DATA(j).gFax = fdata(i).BEZ

                Case 26 'BANK
                    DATA(j).Bank = fdata(i).BEZ
                Case 27 'IBAN
                    ' IBAN, BIC, BLZ and Konto are stored only after passing through
                    ' StringToSecure.
                    DATA(j).IBAN = StringToSecure(fdata(i).BEZ)
                Case 28 'BIC
                    DATA(j).BIC = StringToSecure(fdata(i).BEZ)
                Case 29 'Mandat
                    DATA(j).Mandat = fdata(i).BEZ
                Case 30 'BLZ
                    DATA(j).BLZ = StringToSecure(fdata(i).BEZ)
                Case 31 'KONTO
                    DATA(j).Konto = StringToSecure(fdata(i).BEZ)

                Case 32 'Geburtstag
                    DATA(j).Geburtstag = fdata(i).BEZ
                Case 33 'Geburtsname
                    DATA(j).Geburtsname = fdata(i).BEZ
                Case 34 'Geburtsort
                    DATA(j).Geburtsort = fdata(i).BEZ

                Case 35 'Bemerkung
                    DATA(j).Bemerkung = fdata(i).BEZ
                Case 36 'DatOrdner
                    DATA(j).DatOrdner = fdata(i).BEZ
                Case 37 'Geschlecht
                    DATA(j).Geschlecht = fdata(i).BEZ
                Case 38 'TodesTag
                    DATA(j).TodesTag = fdata(i).BEZ
                Case 39 'TAGS
                    DATA(j).TAGS = fdata(i).BEZ

                Case 40 'Feld1
                    DATA(j).Feld1 = fdata(i).BEZ
                Case 41 'Feld2
                    DATA(j).Feld2 = fdata(i).BEZ
                Case 42 'Feld3
                    DATA(j).Feld3 = fdata(i).BEZ
                Case 43 'Feld4
                    DATA(j).Feld4 = fdata(i).BEZ
                Case 44 'Feld5
                    DATA(j).Feld5 = fdata(i).BEZ
                Case 45 'Feld6
                    DATA(j).Feld6 = fdata(i).BEZ
                Case 46 'Feld7
                    DATA(j).Feld7 = fdata(i).BEZ
                Case 47 'Feld8
                    DATA(j).Feld8 = fdata(i).BEZ
                Case 48 'Feld9
                    DATA(j).Feld9 = fdata(i).BEZ
                Case 49 'Feld10
                    DATA(j).Feld10 = fdata(i).BEZ
                Case 50 'Feld11
                    DATA(j).Feld11 = fdata(i).BEZ
                Case 51 'Feld12
                    DATA(j).Feld12 = fdata(i).BEZ
                Case 52 'Feld13
                    DATA(j).Feld13 = fdata(i).BEZ
                Case 53 'Feld14
                    DATA(j).Feld14 = fdata(i).BEZ
                Case 54 'Feld15
                    DATA(j).Feld15 = fdata(i).BEZ
                Case 55 'Feld16
                    DATA(j).Feld16 = fdata(i).BEZ
                Case 56 'Feld17
                    DATA(j).Feld17 = fdata(i).BEZ
                Case 57 'Feld18
                    DATA(j).Feld18 = fdata(i).BEZ

                Case 58 'Name
                    DATA(j).BEZ = fdata(i).BEZ
                Case 59 'Absolute Verzeichnis
                    ' All backslashes are removed from the group name. "#Papierkorb" is then
                    ' stored as "Papierkorb".
                    DATA(j).GRP = Replace(fdata(i).BEZ, "\", "") 'GruppeAllgmein
                    If DATA(j).GRP = "#Papierkorb" Then DATA(j).GRP = "Papierkorb"
                Case 60 'Relative Verzeichnis
                    ' Only the first nonempty value mapped to code 60 is kept.
                    If DATA(j).GRA = "" Then DATA(j).GRA = fdata(i).BEZ  'GruppeAlle
                Case 61 'STATUS
                    DATA(j).STA = fdata(i).BEZ
                    ' An empty status becomes "Neutral", but only when some column is mapped to
                    ' code 61.
                    If DATA(j).STA = "" Then DATA(j).STA = "Neutral"

            End Select
        Next i


        ' Example: with no last name and no name column, record 7 gets Nachname "Unbekannt 007".
        ' After this line Nachname is never empty.
        If DATA(j).Nachname = "" Then DATA(j).Nachname = DATA(j).BEZ
        If DATA(j).Nachname = "" Then DATA(j).Nachname = "Unbekannt " & Format(j, "000")

        ' Since Nachname is set by now, the else branch always ends with BEZ = Nachname. With a
        ' first name the result is, for example, "Meier - Hans".
        If DATA(j).BEZ = "" Then
            If DATA(j).Vorname.Length > 0 And DATA(j).Nachname.Length > 0 Then
                DATA(j).BEZ = DATA(j).Nachname & " - " & DATA(j).Vorname
            Else
                If DATA(j).Vorname.Length > 0 Then DATA(j).BEZ = DATA(j).Vorname
                If DATA(j).Nachname.Length > 0 Then DATA(j).BEZ = DATA(j).Nachname
            End If
        End If
        ' Form41Data takes the name of the first record stored while it is empty.
        If Form41Data = "" Then Form41Data = DATA(j).BEZ

        ' Every record's GRA begins with AddBackS("#Importiert CSV\"). Records without a group
        ' also get GRP built from "#Importiert CSV".
        If DATA(j).GRP = "" Then
            DATA(j).GRP = "#Importiert CSV"
            DATA(j).GRP = FileExactName(DATA(j).GRP)
            DATA(j).GRA = AddBackS(FileExactName(DATA(j).GRP))
        Else

            DATA(j).GRP = FileExactName(DATA(j).GRP)

            If DATA(j).GRA = "" Then
                DATA(j).GRA = AddBackS("#Importiert CSV\") & AddBackS(DATA(j).GRP)
            Else
                DATA(j).GRA = AddBackS(DATA(j).GRA)
                DATA(j).GRA = AddBackS("#Importiert CSV\") & AddBackS(DATA(j).GRA)
            End If
        End If
        DATA(j).BEZ = FileExactName(DATA(j).BEZ)

        ' For a name already in use, suffixes " (Kopie 001)" up to " (Kopie 2048)" are tried, and
        ' the first free one is taken. If all are taken, the name stays as it is.
        If Data_Exists(DATA(j).BEZ, j) = True Then  'doppelte kopie namen
            DATA(j).BEZ = FileExactName(DATA(j).BEZ)
            If Data_Exists(DATA(j).BEZ, j) = True Then
                For i = 1 To 2048
                    ooo = DATA(j).BEZ & " (Kopie " & Format(i, "000") & ")"
                    If Data_Exists(ooo, j) = False Then DATA(j).BEZ = ooo : Exit For
                Next i
            End If
        End If


        ' A birthday is kept only if it has exactly 10 characters, such as "01.02.1990", and
        ' passes NurZahlenPunkt; otherwise it is left empty.
        rGeb = DATA(j).Geburtstag
        DATA(j).Geburtstag = ""
        If rGeb.Length = 10 Then
            If NurZahlenPunkt(rGeb) = True Then DATA(j).Geburtstag = rGeb
        End If

        ' USE holds the upper-cased login name. DAT and GRE both hold the same 14-digit timestamp,
        ' such as "20240131235959".
        DATA(j).USE = Environment.UserName.ToString.ToUpper
        DATA(j).DAT = Format(Now, "yyyyMMddHHmmss")
        DATA(j).GRE = DATA(j).DAT

        ' GetDataSymbol runs after all fields are filled, so it sees the finished record. KEY gets
        ' a new GUID string per record.
        DATA(j).ART = GetDataSymbol(DATA, j)
        DATA(j).KEY = System.Guid.NewGuid.ToString()

        ' fdata refers to the caller's fRead array, so this clearing stops values from carrying
        ' into the next row.
        For i = 1 To rAnz
            fdata(i).BEZ = ""
        Next i

        ' The record is counted before the error check, so a row that raised an error stays in
        ' DATA even though the function returns False.
        DataSumme = j


        If Err.Number > 0 Then
            CSVReadFile_SetData_Default = False
        End If
        On Error GoTo 0
    End Function

#End Region


End Class
