' Writes the marked records of the shared DATA array into an encrypted export file, and saves the
' photos of marked records as JPEG files. ExportAlrx_File first gathers the tree colours in use,
' then streams a header, field labels, register and colour lists and every marked record, field by
' field, into a temporary file. It encrypts that file with the Form61 password or the default key
' and copies the result over the target path. Both methods select records by MARK within
' DataSumme, and ExportAlrx_File clears every MARK when it ends, so any later call finds no record
' marked.
Imports System.IO
Imports NORMETO.Grund

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Returns True unless encryption fails, the encrypted file is missing, or any error is raised
    ''' along the way. When Stream_NoOpenWrite is already set, the whole export is skipped and the
    ''' result stays True, but the marks are still cleared.
    ''' </summary>
    Private Function ExportAlrx_File(ByVal SaveAlrxFile As String) As Boolean
        ' With On Error Resume Next, a failing statement does not stop the export; the Err.Number
        ' check near the end is what turns such a failure into a False result.
        On Error Resume Next : Dim msg, tmp, iFEHLER As String : Dim Option1, Option2 As Boolean : Dim s, x, y, z, a, b As Integer
        ExportAlrx_File = True
        ' Stream_NoOpenWrite is held for the whole export and cleared only at the end of this
        ' block, so a second export started meanwhile does nothing but clear the marks.
        If Stream_NoOpenWrite = False Then
            Stream_NoOpenWrite = True
            Dim tTEXT11 As String = "" ' LöschText
            Dim tDON As Boolean
            Dim DBF30000, DBF30099, tTEMP As String

            tDON = False

            Status_PanelInfo("Daten werden exportiert.", 0)

            Status_SetInfo("Datensätze exportieren ... Vorbereiten", "")
            Me.Cursor = Cursors.WaitCursor
            ' DBF30000 receives the plain stream and DBF30099 the encrypted output; both get fresh
            ' GUID names in the temp folder and are deleted after the copy.
            DBF30000 = Grund.TempFolder & System.Guid.NewGuid.ToString()
            DBF30099 = Grund.TempFolder & System.Guid.NewGuid.ToString()

            ' The colour list is rebuilt from scratch on every export, so iCOL counts only the
            ' entries gathered by the loop below.
            ReDim iColor(0 To 0)
            iCOL = 0

            ' x counts the marked records for the header and for progress. For each marked record,
            ' every tree node is checked against tColor by its Tree_NoBez path, and each matching
            ' colour is added to iColor once. For example, nodes A, B, A with colours gives iColor
            ' A, B and iCOL 2.
            For z = 1 To DataSumme
                If DATA(z).MARK = True Then
                    x += 1
                    For a = 1 To TAnz
                        If tCOL > 0 Then
                            Dim KQ1 As Integer = 0
                            For s = 1 To tCOL
                                ' The lookup takes the first tColor entry whose iName equals the
                                ' node path; KQ1 stays 0 when none matches, and the node is
                                ' skipped.
                                tmp = Tree_NoBez(TreeU(a).FullPath, False)
                                If tmp = tColor(s).iName Then
                                    KQ1 = s : Exit For
                                End If
                            Next
                            If KQ1 > 0 Then
                                Dim iFIND As Integer = 0
                                For y = 1 To Me.iCOL
                                    If Me.iColor(y).iName = tColor(KQ1).iName Then
                                        iFIND = y
                                        Exit For
                                    End If
                                Next
                                ' The search over iColor keeps each colour name once, however many
                                ' nodes or records repeat it.
                                If iFIND = 0 Then
                                    Me.iCOL += 1
                                    ReDim Preserve Me.iColor(0 To Me.iCOL)
                                    Me.iColor(Me.iCOL) = tColor(KQ1)
                                End If
                            End If
                        End If
                    Next
                End If
                Database_Progress(DataSumme, z, "")
            Next
            Database_Progress(-1, 0, " ")

            ' tDON is True only when every record is marked; for example, 10 of 10 gives True and
            ' 9 of 10 gives False. It decides whether the lists and settings file are appended
            ' after the records.
            If x = DataSumme Then
                tDON = True
            End If

            Status_SetInfo("Datensätze exportieren ...", "")
            ' Everything from here to Close goes into this stream in a fixed order. The constant
            ' empty strings and 99 values hold positions in the layout, so dropping or reordering
            ' any write shifts every field after it.
            Stream_WRITE = New FileStream(DBF30000, FileMode.Create, FileAccess.Write)

            If DBF30000 <> "" Then
                ' The header starts with the "6400" marker, then the marked count, database name,
                ' colour count, user and export time. tDON is written here too, so the file states
                ' whether the closing lists are present.
                SaveID_STR_KENN("6400")
                SaveID_INT(x)
                SaveID_STR(ASet.f1_NameBezDB)
                SaveID_INT(Me.iCOL)
                SaveID_INT(99)
                SaveID_STR(DataLastUser)
                ' DataLastDate is updated on the form itself as a side effect of exporting, not
                ' just written to the file.
                DataLastDate = Format(Now(), "dd.MM.yyyy HH:mm:ss")
                SaveID_STR(DataLastDate)
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_BOL(True)
                SaveID_INT(99)
                SaveID_BOL(tDON)
                SaveID_INT(99)
            End If

            If DBF30000 <> "" Then
                ' Empty labels are replaced with numbered defaults before writing, and the
                ' replacement stays in the form's fields after the export.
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

                ' The 18 labels, then the 18 DataFeldSet values, then the 18 DataFeldPos values
                ' are written in blocks, each in field order 1 to 18.
                SaveID_STR(DataFeldBez1)
                SaveID_STR(DataFeldBez2)
                SaveID_STR(DataFeldBez3)
                SaveID_STR(DataFeldBez4)
                SaveID_STR(DataFeldBez5)

                SaveID_STR(DataFeldBez6)
                SaveID_STR(DataFeldBez7)
                SaveID_STR(DataFeldBez8)
                SaveID_STR(DataFeldBez9)
                SaveID_STR(DataFeldBez10)

                SaveID_STR(DataFeldBez11)
                SaveID_STR(DataFeldBez12)
                SaveID_STR(DataFeldBez13)
                SaveID_STR(DataFeldBez14)
                SaveID_STR(DataFeldBez15)

                SaveID_STR(DataFeldBez16)
                SaveID_STR(DataFeldBez17)
                SaveID_STR(DataFeldBez18)

                SaveID_INT(DataFeldSet1)
                SaveID_INT(DataFeldSet2)
                SaveID_INT(DataFeldSet3)
                SaveID_INT(DataFeldSet4)
                SaveID_INT(DataFeldSet5)

                SaveID_INT(DataFeldSet6)
                SaveID_INT(DataFeldSet7)
                SaveID_INT(DataFeldSet8)
                SaveID_INT(DataFeldSet9)
                SaveID_INT(DataFeldSet10)

                SaveID_INT(DataFeldSet11)
                SaveID_INT(DataFeldSet12)
                SaveID_INT(DataFeldSet13)
                SaveID_INT(DataFeldSet14)
                SaveID_INT(DataFeldSet15)

                SaveID_INT(DataFeldSet16)
                SaveID_INT(DataFeldSet17)
                SaveID_INT(DataFeldSet18)


                SaveID_INT(DataFeldPos1)
                SaveID_INT(DataFeldPos2)
                SaveID_INT(DataFeldPos3)
                SaveID_INT(DataFeldPos4)
                SaveID_INT(DataFeldPos5)

                SaveID_INT(DataFeldPos6)
                SaveID_INT(DataFeldPos7)
                SaveID_INT(DataFeldPos8)
                SaveID_INT(DataFeldPos9)
                SaveID_INT(DataFeldPos10)

                SaveID_INT(DataFeldPos11)
                SaveID_INT(DataFeldPos12)
                SaveID_INT(DataFeldPos13)
                SaveID_INT(DataFeldPos14)
                SaveID_INT(DataFeldPos15)

                SaveID_INT(DataFeldPos16)
                SaveID_INT(DataFeldPos17)
                SaveID_INT(DataFeldPos18)


                SaveID_INT(ASet.f7_chkZA)
                SaveID_INT(ASet.f7_chkZB)
                SaveID_INT(ASet.f7_chkZC)
                SaveID_STR(DataRegNameA)
                SaveID_STR(DataRegNameB)
                SaveID_STR(DataRegNameC)
                ' WRITE RKarte

            End If

            ' The register count comes first so the entries that follow can be counted off. Each
            ' entry is name, image, check state, then an empty string and 99.
            SaveID_INT(iREG)
            For y = 1 To iREG
                SaveID_STR(RKarte(y).iName)
                SaveID_INT(RKarte(y).Image)
                SaveID_INT(RKarte(y).iCheck)
                SaveID_STR("")
                SaveID_INT(99)
            Next

            ' The colour entries carry no count of their own here, because iCOL was already
            ' written in the header. With iCOL 0, nothing is written.
            If iCOL > 0 Then
                For y = 1 To iCOL
                    SaveID_STR(Me.iColor(y).iName)
                    SaveID_INT(Me.iColor(y).Image)

                    SaveID_STR("")
                    SaveID_INT(99)
                Next
            End If


            For y = 1 To DataSumme
                If DATA(y).MARK = True Then
                    b += 1
                    ' Each record begins with its DataSeek value and a "+" separator, followed by
                    ' the basic fields in fixed order.
                    SaveID_INT(DATA(y).DataSeek)
                    SaveID_STR("+")

                    SaveID_STR(DATA(y).BEZ)

                    SaveID_STR(DATA(y).DAT)
                    SaveID_STR(DATA(y).GRA)
                    SaveID_STR(DATA(y).GRP)
                    SaveID_STR(DATA(y).STA)

                    SaveID_STR(DATA(y).USE)
                    SaveID_STR(DATA(y).GRE)
                    SaveID_STR(DATA(y).KEY)
                    SaveID_INT(DATA(y).ART)
                    SaveID_STR(DATA(y).TAGS)
                    SaveID_STR("")
                    SaveID_INT(99)
                    SaveID_INT(99)


                    SaveID_STR(DATA(y).Nachname)
                    SaveID_STR(DATA(y).Vorname)
                    SaveID_STR(DATA(y).Anrede)
                    SaveID_STR(DATA(y).Ortsteil)
                    SaveID_STR(DATA(y).StrasseNr)
                    SaveID_STR(DATA(y).PLZ_Wohnort)
                    SaveID_STR(DATA(y).Wohnort)
                    SaveID_STR(DATA(y).Region)
                    SaveID_STR(DATA(y).PlusCode)
                    SaveID_STR("")
                    SaveID_INT(99)
                    SaveID_INT(99)


                    ' The link count precedes the links, so with iLNK 0 only the count is written.
                    ' Each link adds two strings, two empty strings and two 99s.
                    SaveID_INT(DATA(y).iLNK)
                    If DATA(y).iLNK > 0 Then
                        For z = 1 To DATA(y).iLNK
                            SaveID_STR(DATA(y).ILINK(z).Name)
                            SaveID_STR(DATA(y).ILINK(z).Whois)
                            SaveID_STR("")
                            SaveID_STR("")
                            SaveID_INT(99)
                            SaveID_INT(99)
                        Next
                    End If


                    SaveID_STR(DATA(y).DatOrdner)

                    ' All four private counts are written before any of their lists, and the lists
                    ' then follow in the same order: phone, mobile, email, web. For example,
                    ' counts 2, 0, 1, 0 write two phone entries and then one email entry.
                    SaveID_INT(DATA(y).pTANZ)
                    SaveID_INT(DATA(y).pMANZ)
                    SaveID_INT(DATA(y).pEANZ)
                    SaveID_INT(DATA(y).pWANZ)
                    If DATA(y).pTANZ > 0 Then
                        For z = 1 To DATA(y).pTANZ
                            SaveID_STR(DATA(y).pPTelefon(z).Whois)
                        Next
                    End If
                    If DATA(y).pMANZ > 0 Then
                        For z = 1 To DATA(y).pMANZ
                            SaveID_STR(DATA(y).pPMobil(z).Whois)
                        Next
                    End If
                    If DATA(y).pEANZ > 0 Then
                        For z = 1 To DATA(y).pEANZ
                            SaveID_STR(DATA(y).pPEMail(z).Whois)
                        Next
                    End If
                    If DATA(y).pWANZ > 0 Then
                        For z = 1 To DATA(y).pWANZ
                            SaveID_STR(DATA(y).pPWeb(z).Whois)
                        Next
                    End If
                    SaveID_STR(DATA(y).pFax)

                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_INT(99)
                    SaveID_INT(99)
                    ' The business block repeats the private layout: four counts first, then
                    ' phone, mobile, email and web entries in that order.
                    SaveID_INT(DATA(y).gTANZ)
                    SaveID_INT(DATA(y).gMANZ)
                    SaveID_INT(DATA(y).gEANZ)
                    SaveID_INT(DATA(y).gWANZ)
                    If DATA(y).gTANZ > 0 Then
                        For z = 1 To DATA(y).gTANZ
                            SaveID_STR(DATA(y).gGTelefon(z).Whois)
                        Next
                    End If
                    If DATA(y).gMANZ > 0 Then
                        For z = 1 To DATA(y).gMANZ
                            SaveID_STR(DATA(y).gGMobil(z).Whois)
                        Next
                    End If
                    If DATA(y).gEANZ > 0 Then
                        For z = 1 To DATA(y).gEANZ
                            SaveID_STR(DATA(y).gGEmail(z).Whois)
                        Next
                    End If
                    If DATA(y).gWANZ > 0 Then
                        For z = 1 To DATA(y).gWANZ
                            SaveID_STR(DATA(y).gGWEB(z).Whois)
                        Next
                    End If

                    SaveID_STR(DATA(y).gFirma)
                    SaveID_STR(DATA(y).gAbteilung)
                    SaveID_STR(DATA(y).gStrasseNr)
                    SaveID_STR(DATA(y).gPost)
                    SaveID_STR(DATA(y).gPLZ)
                    SaveID_STR(DATA(y).gORT)
                    SaveID_STR(DATA(y).gFax)

                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_INT(99)
                    SaveID_INT(99)
                    SaveID_STR(DATA(y).Bank)
                    ' The bank identifiers are SecureString values; SecureToString turns them into
                    ' plain text so they can be written. They sit unencrypted in DBF30000 until
                    ' the temp file is deleted.
                    SaveID_STR(SecureToString(DATA(y).BLZ, 0))
                    SaveID_STR(SecureToString(DATA(y).Konto, 0))
                    SaveID_STR(SecureToString(DATA(y).BIC, 0))
                    SaveID_STR(SecureToString(DATA(y).IBAN, 0))
                    SaveID_STR(DATA(y).Mandat)
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_INT(99)
                    SaveID_INT(99)


                    SaveID_STR(DATA(y).Geburtstag)
                    SaveID_STR(DATA(y).Geburtsname)
                    SaveID_STR(DATA(y).Geburtsort)
                    SaveID_STR(DATA(y).Geschlecht)
                    SaveID_STR(DATA(y).Bemerkung)
                    SaveID_STR(DATA(y).GebChkOFF)
                    SaveID_STR(DATA(y).TodesTag)
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_INT(99)
                    SaveID_INT(99)

                    ' The 18 free fields are followed by six empty strings and six 99s, then a "+"
                    ' that opens the photo metadata.
                    SaveID_STR(DATA(y).Feld1)
                    SaveID_STR(DATA(y).Feld2)
                    SaveID_STR(DATA(y).Feld3)
                    SaveID_STR(DATA(y).Feld4)
                    SaveID_STR(DATA(y).Feld5)
                    SaveID_STR(DATA(y).Feld6)
                    SaveID_STR(DATA(y).Feld7)
                    SaveID_STR(DATA(y).Feld8)
                    SaveID_STR(DATA(y).Feld9)
                    SaveID_STR(DATA(y).Feld10)
                    SaveID_STR(DATA(y).Feld11)
                    SaveID_STR(DATA(y).Feld12)
                    SaveID_STR(DATA(y).Feld13)
                    SaveID_STR(DATA(y).Feld14)
                    SaveID_STR(DATA(y).Feld15)
                    SaveID_STR(DATA(y).Feld16)
                    SaveID_STR(DATA(y).Feld17)
                    SaveID_STR(DATA(y).Feld18)


                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_INT(99)
                    SaveID_INT(99)
                    SaveID_INT(99)
                    SaveID_INT(99)
                    SaveID_INT(99)
                    SaveID_INT(99)

                    SaveID_STR("+")
                    SaveID_STR(DATA(y).FotoName)
                    SaveID_STR(DATA(y).FotoExportName)
                    SaveID_STR(DATA(y).FotoOrgDate)
                    SaveID_STR(DATA(y).FotoOrgFile)
                    SaveID_INT(DATA(y).FotoTyp)
                    SaveID_STR(DATA(y).FotoOrgPath)
                    SaveID_STR(DATA(y).FotoDateEdit)

                    SaveID_INT(99)
                    SaveID_INT(99)


                    ' DataSeekFoto is set to the stream position before its own value is written,
                    ' so it points at where the photo block starts in this file. It overwrites the
                    ' value the record held before.
                    DATA(y).DataSeekFoto = Stream_WRITE.Position
                    SaveID_INT(DATA(y).DataSeekFoto)
                    SaveID_STR("+")

                    Dim iLoad As Integer = 0
                    ' The integer written before the photo bytes is the length minus one; a
                    ' 500-byte photo writes 499 and then all 500 bytes. A missing or empty photo
                    ' writes 0 and no bytes.
                    If DATA(y).FotoBytes IsNot Nothing Then
                        If DATA(y).FotoBytes.Length > 0 Then
                            iLoad = DATA(y).FotoBytes.Length - 1
                            SaveID_INT(iLoad)
                            Stream_WRITE.Write(DATA(y).FotoBytes, 0, DATA(y).FotoBytes.Length)
                        Else
                            SaveID_INT(iLoad)
                        End If
                    Else
                        SaveID_INT(iLoad)
                    End If

                    ' Progress uses the marked count x as the total and b, the records written so
                    ' far, as the position.
                    Database_Progress(x, b, "exportiert ...")
                End If
            Next

            ' The favourite, backup and approval lists and the settings file are appended only for
            ' a full export, matching the tDON flag in the header.
            If tDON = True Then
                SaveID_STR("+")
                DataBase_Write6400_ZulList()
                DataBase_Write6400_FavList()
                DataBase_Write6400_BkpList()
                SaveID_STR("1")
                SaveID_FilebyByte(SettingsFolder & SettingsFile)
            End If
            ' The stream is flushed and closed before encryption, so Database_Crypt reads the
            ' complete file.
            SaveID_INT(99)
            Stream_WRITE.Flush()
            Stream_WRITE.Close()

            Database_Progress(-1, 0, "exportiert ...")

            ' A confirmed Form61 password encrypts with AES_ExportUser and that password;
            ' otherwise AES_Export and DefaultAESPass are used. Either branch returns False if
            ' encryption fails or produces no output file.
            If Form61PassOK = True Then
                If Database_Crypt(AES_ExportUser, SecureToString(Form61Pass, 0), True, DBF30000, DBF30099) = True Then
                    If System.IO.File.Exists(DBF30099) = True Then
                        ' The old target file is removed before File.Copy, which would otherwise
                        ' fail on an existing file.
                        SafeDelete(SaveAlrxFile)
                        File.Copy(DBF30099, SaveAlrxFile)
                        If File.Exists(SaveAlrxFile) = True Then
                            File.SetAttributes(SaveAlrxFile, FileAttributes.Archive)
                        End If
                    Else
                        ExportAlrx_File = False
                    End If
                Else
                    ExportAlrx_File = False
                End If
            Else
                If Database_Crypt(AES_Export, DefaultAESPass, True, DBF30000, DBF30099) = True Then
                    If System.IO.File.Exists(DBF30099) = True Then
                        SafeDelete(SaveAlrxFile)
                        File.Copy(DBF30099, SaveAlrxFile)
                        If File.Exists(SaveAlrxFile) = True Then
                            File.SetAttributes(SaveAlrxFile, FileAttributes.Archive)
                        End If
                    Else
                        ExportAlrx_File = False
                    End If
                Else
                    ExportAlrx_File = False
                End If
            End If

            ' The password is disposed after this single use, and the next export without Form61
            ' goes without it.
            If Form61Pass IsNot Nothing Then Form61Pass.Dispose()
            Form61PassOK = False

            Status_Set()
            Status_PanelInfo_Off(0, False)

            ' Both temp files are removed whether or not the export succeeded.
            If System.IO.File.Exists(DBF30000) = True Then System.IO.File.Delete(DBF30000)
            If System.IO.File.Exists(DBF30099) = True Then System.IO.File.Delete(DBF30099)

            TempFolder_END_LOCK()
            TempFolder_START_LOCK()

            Me.Cursor = Cursors.Default
            ' Any error swallowed since On Error Resume Next makes the result False, even if the
            ' encrypted file was copied.
            If Err.Number > 0 Then
                ExportAlrx_File = False
            End If
            Stream_NoOpenWrite = False
        End If

        ' The marks are cleared on every path, including when the export was skipped, so the
        ' selection never carries over to the next action.
        For z = 1 To DataSumme
            DATA(z).MARK = False
        Next
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Returns True when the folder is missing or read-only, because nothing is attempted.
    ''' Otherwise it returns False after showing a message once the first photo fails.
    ''' </summary>
    Private Function ExportImageAll(ByVal tFolder As String) As Boolean
        On Error Resume Next
        Dim FEHLER As Boolean : FEHLER = False
        ExportImageAll = True

        If Directory.Exists(tFolder) = True Then
            If FolderIsReadOnly(tFolder) = False Then
                Dim tmp As String = Me.Text

                Status_SetInfo("Ausgewählte Fotos werden gespeichert ...", "")
                Me.Cursor = Cursors.WaitCursor

                Dim i As Integer

                For i = 1 To DataSumme
                    ' Only marked records that have photo bytes are saved; each photo is decoded
                    ' from memory and written as JPEG, whatever format it had.
                    If DATA(i).FotoBytes IsNot Nothing And DATA(i).MARK = True Then
                        Dim MS1 As New MemoryStream(DATA(i).FotoBytes)
                        Dim Image1 As Image = Image.FromStream(MS1)
                        ' The file name comes from FileExactName applied to BEZ, so two records
                        ' that map to the same name leave only the later photo.
                        Dim tPath As String = AddBackS(tFolder) & FileExactName(DATA(i).BEZ) & ".jpg"
                        ' An existing file of that name is deleted first, so an earlier export is
                        ' overwritten without asking.
                        If File.Exists(tPath) Then File.Delete(tPath)
                        ' GDI+ takes the path as it is, so the separator is the system's own.
                        Image1.Save(tPath.Replace("\", IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)
                        File.SetAttributes(tPath, FileAttributes.Archive)
                        Image1.Dispose()
                        MS1.Dispose()
                    End If
                    ' The error check after each record stops the loop at the first failure;
                    ' photos saved before it stay in the folder.
                    If Err.Number > 0 Then
                        FEHLER = True : Exit For
                    End If
                Next

                ' The window title saved at the start is restored, in case the status calls
                ' changed it during the loop.
                Me.Text = tmp
                Me.Cursor = Cursors.Default
            End If
        End If

        ' A single message covers both a flagged loop failure and an error raised outside the
        ' loop.
        If Err.Number > 0 Or FEHLER = True Then MSG_SHOW(Me, 1, 3, 1, "Die Foto-Dateien konnten nicht korrekt erstellt werden.", "") : ExportImageAll = False
        On Error GoTo 0
    End Function

End Class
