' Loads the list sections of the database file from the shared input stream and writes the whole
' database back through a temporary file. The loaders read values one after another through
' OpenID_STR and OpenID_INT, so they must be called in the same order the sections were written,
' and each must consume every field even when it keeps none. Each loader runs under On Error
' Resume Next and reports only afterwards whether an error was raised. The writer serializes every
' record, then the list sections, then a position value and the SafeIT section. It then encrypts
' the temporary file with one of three keys chosen from the settings and moves the result over the
' data file. A separate routine asks for a password or USB key through Form60 according to the
' file header and decrypts the data file into a given path.
Option Strict Off
Imports System.IO
Imports System.IO.Compression
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ten favourites are cleared first, so a section without the "+" marker leaves them empty
    ''' instead of keeping values from a previously loaded file. The ten strings are read in the
    ''' order 1 to 9 and then 0. Under Resume Next an error part way through does not stop the
    ''' remaining reads; the False result only flags that an error occurred.
    ''' </summary>
    Private Function DataBase_Open6400_FavList() As Boolean
        On Error Resume Next
        DataBase_Open6400_FavList = True
        Grund.ASet.f1_fav1 = ""
        Grund.ASet.f1_fav2 = ""
        Grund.ASet.f1_fav3 = ""
        Grund.ASet.f1_fav4 = ""
        Grund.ASet.f1_fav5 = ""
        Grund.ASet.f1_fav6 = ""
        Grund.ASet.f1_fav7 = ""
        Grund.ASet.f1_fav8 = ""
        Grund.ASet.f1_fav9 = ""
        Grund.ASet.f1_fav0 = ""
        ' The first string is a presence marker and is consumed either way. Anything other than
        ' "+" means the section holds no further values, so nothing else is read.
        If OpenID_STR() = "+" Then
            Grund.ASet.f1_fav1 = OpenID_STR()
            Grund.ASet.f1_fav2 = OpenID_STR()
            Grund.ASet.f1_fav3 = OpenID_STR()
            Grund.ASet.f1_fav4 = OpenID_STR()
            Grund.ASet.f1_fav5 = OpenID_STR()
            Grund.ASet.f1_fav6 = OpenID_STR()
            Grund.ASet.f1_fav7 = OpenID_STR()
            Grund.ASet.f1_fav8 = OpenID_STR()
            Grund.ASet.f1_fav9 = OpenID_STR()
            Grund.ASet.f1_fav0 = OpenID_STR()
        End If
        If Err.Number > 0 Then
            DataBase_Open6400_FavList = False
        End If
        On Error GoTo 0
    End Function
    Private Function DataBase_Open6400_VerList() As Boolean
        On Error Resume Next
        DataBase_Open6400_VerList = True
        ' The combo lists are reset before reading, so a missing section leaves them empty rather
        ' than stale.
        Grund.Zero_Combo()
        If OpenID_STR() = "+" Then
            Dim X As Integer
            Dim XV As Integer
            Dim TXV As String
            Dim TXV1 As String
            ' These header values are read into throwaway variables only to advance the stream
            ' past them. Removing a read would shift every later field.
            XV = OpenID_INT()
            XV = OpenID_INT()
            TXV = OpenID_STR()
            TXV = OpenID_STR()
            ' The four counts size the arrays below. ReDim with a count N gives indices 0 to N,
            ' and the loops fill 1 to N, so index 0 stays empty. A count of 0 gives a one-element
            ' array and the loop does not run.
            Grund.Combo1Anz = OpenID_INT()
            Grund.Combo7Anz = OpenID_INT()
            Grund.Combo4Anz = OpenID_INT()
            Grund.Combo8Anz = OpenID_INT()
            TXV = OpenID_STR()
            TXV1 = OpenID_STR()
            XV = OpenID_INT()
            XV = OpenID_INT()
            ReDim Grund.Combo1(Grund.Combo1Anz)
            ReDim Grund.Combo7(Grund.Combo7Anz)
            ReDim Grund.Combo4(Grund.Combo4Anz)
            ReDim Grund.Combo8(Grund.Combo8Anz)
            ReDim Grund.Combo6(10)
            ' Each entry in the file has three values: a kept string, a skipped string and a
            ' skipped integer. For example, Combo1Anz = 3 means nine reads in this loop.
            For X = 1 To Grund.Combo1Anz
                Grund.Combo1(X) = OpenID_STR()
                TXV = OpenID_STR()
                XV = OpenID_INT()
            Next
            For X = 1 To Grund.Combo7Anz
                Grund.Combo7(X) = OpenID_STR()
                TXV = OpenID_STR()
                XV = OpenID_INT()
            Next
            For X = 1 To Grund.Combo4Anz
                Grund.Combo4(X) = OpenID_STR()
                TXV = OpenID_STR()
                XV = OpenID_INT()
            Next
            For X = 1 To Grund.Combo8Anz
                Grund.Combo8(X) = OpenID_STR()
                TXV = OpenID_STR()
                XV = OpenID_INT()
            Next
            ' Combo6 has no count in the file. It always takes exactly ten plain strings, with no
            ' extra values per entry.
            For X = 1 To 10
                Grund.Combo6(X) = OpenID_STR()
            Next
            ' A trailing string closes the section. It is read only to keep the stream aligned for
            ' the next loader.
            TXV = OpenID_STR()
        End If

        If Err.Number > 0 Then
            DataBase_Open6400_VerList = False
        End If
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' None of the values read here are kept. After the "+" marker the routine consumes a fixed run
    ''' of sixteen integers and strings, purely so that the loaders called after it start at the
    ''' right position. The order of integer and string reads must match the writer exactly.
    ''' </summary>
    Private Function DataBase_Open6400_BkpList() As Boolean
        On Error Resume Next
        DataBase_Open6400_BkpList = True
        If OpenID_STR() = "+" Then
            Dim XV As Integer
            Dim TXV As String
            XV = OpenID_INT()
            XV = OpenID_INT()
            TXV = OpenID_STR()
            TXV = OpenID_STR()
            XV = OpenID_INT()
            XV = OpenID_INT()
            TXV = OpenID_STR()
            TXV = OpenID_STR()
            XV = OpenID_INT()
            XV = OpenID_INT()
            TXV = OpenID_STR()
            TXV = OpenID_STR()
            XV = OpenID_INT()
            TXV = OpenID_STR()
            XV = OpenID_INT()
            TXV = OpenID_STR()
        End If
        If Err.Number > 0 Then
            DataBase_Open6400_BkpList = False
        End If
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' This section is read only when ZuVerFile is True, and unlike the others it has no "+"
    ''' marker. Each entry has six values: the name string, two skipped strings, the type integer
    ''' and two skipped integers. ZuVer is not resized here, so it must already have room for ZuAnz
    ''' entries. An index beyond its bounds raises an error, which turns the result into False.
    ''' </summary>
    Private Function DataBase_Open6400_ZulList() As Boolean
        On Error Resume Next
        DataBase_Open6400_ZulList = True
        If ZuVerFile = True Then
            Grund.ZuAnz = OpenID_INT()
            If Grund.ZuAnz > 0 Then
                Dim TXV As String
                Dim X As Integer
                Dim Y As Integer
                For Y = 1 To Grund.ZuAnz
                    Grund.ZuVer(Y).BEZ = OpenID_STR()
                    TXV = OpenID_STR()
                    TXV = OpenID_STR()
                    Grund.ZuVer(Y).ART = OpenID_INT()
                    X = OpenID_INT()
                    X = OpenID_INT()
                Next
            End If
        End If
        If Err.Number > 0 Then

            DataBase_Open6400_ZulList = False
        End If
        On Error GoTo 0

    End Function

    Private Function DataBase_Open6400_LogList() As Boolean
        On Error Resume Next
        DataBase_Open6400_LogList = True
        Dim LogAnz As String
        ' The count arrives as a string. An empty string leaves Grund.sAnz at whatever value it
        ' already held, and a non-empty one goes through CInt.
        LogAnz = OpenID_STR()
        If LogAnz <> "" Then Grund.sAnz = CInt(LogAnz)
        If Grund.sAnz > 0 Then
            Dim XV As Integer
            Dim TXV As String
            Dim Y As Integer
            ' The section header holds the last-edit string followed by four strings that are read
            ' only to advance the stream. It is present only when the count is above zero.
            Grund.Safe_LastEdit = OpenID_STR()
            TXV = OpenID_STR()
            TXV = OpenID_STR()
            TXV = OpenID_STR()
            TXV = OpenID_STR()
            ' Safe is sized to the count, so entries 1 to sAnz are used. Index 0 stays at its
            ' default.
            ReDim Grund.Safe(Grund.sAnz)
            For Y = 1 To Grund.sAnz
                ' Each entry starts with its own marker. Without "+" only the marker is consumed,
                ' and Safe(Y) keeps the default values from the ReDim.
                TXV = OpenID_STR()
                If TXV = "+" Then
                    Grund.Safe(Y).KEY = OpenID_STR()
                    Grund.Safe(Y).sGDate = OpenID_STR()
                    Grund.Safe(Y).sName = OpenID_STR()
                    Grund.Safe(Y).SUser = OpenID_STR()
                    ' The password field is converted with StringToSecure as soon as it is read,
                    ' so the entry holds it in the secure form rather than as a plain string.
                    Grund.Safe(Y).sPass = StringToSecure(OpenID_STR())
                    Grund.Safe(Y).sUrl = OpenID_STR()
                    Grund.Safe(Y).sInfo = OpenID_STR()
                    Grund.Safe(Y).sSort = OpenID_STR()
                    Grund.Safe(Y).sLnk = OpenID_STR()
                    Grund.Safe(Y).sCat = OpenID_STR()
                    ' An empty value means FavNET 2. Any other text goes through CInt, so "0"
                    ' gives 0.
                    TXV = OpenID_STR()
                    If TXV = "" Then
                        Grund.Safe(Y).FavNET = 2
                    Else
                        Grund.Safe(Y).FavNET = CInt(TXV)
                    End If
                    Grund.Safe(Y).sEDate = OpenID_STR()
                    ' These seven strings are read only to keep the stream aligned before the byte
                    ' count.
                    TXV = OpenID_STR()
                    TXV = OpenID_STR()
                    TXV = OpenID_STR()
                    TXV = OpenID_STR()
                    TXV = OpenID_STR()
                    TXV = OpenID_STR()
                    TXV = OpenID_STR()
                    ' XV is a byte count. ReDim TxCurData(XV) creates XV + 1 bytes, and the whole
                    ' array is filled, so a stored 99 reads 100 bytes. A count of 0 or less reads
                    ' no bytes and sets the field to Nothing.
                    XV = OpenID_INT()
                    If XV > 0 Then
                        Dim TxCurData As Byte()
                        ReDim TxCurData(XV)
                        ' The blob is read straight from Stream_OPEN, bypassing the OpenID
                        ' helpers. The next OpenID read therefore continues directly after these
                        ' bytes.
                        Stream_OPEN.Read(TxCurData, 0, TxCurData.Length)
                        Grund.Safe(Y).sBytes = TxCurData
                    Else
                        Grund.Safe(Y).sBytes = Nothing
                    End If
                End If
            Next
        End If
        If Err.Number > 0 Then
            DataBase_Open6400_LogList = False
        End If
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Only the first 21 bytes are read, because ReDim(20) gives indices 0 to 20. They are turned
    ''' into a string and searched for the three header constants. The result is True if any one of
    ''' them occurs; sC counts matches, but only whether it is above zero matters. A missing file
    ''' returns False without opening anything.
    ''' </summary>
    Private Function DataBase_IsFileAES_ALL(ByVal sOpen As String) As Boolean
        On Error Resume Next
        DataBase_IsFileAES_ALL = False
        If File.Exists(sOpen) = True Then
            Dim sC As Integer
            Dim i As Byte()
            Dim X As String
            Dim FS0 As New IO.FileStream(sOpen, FileMode.Open, FileAccess.Read)
            ReDim i(20)
            FS0.Read(i, 0, i.Length)
            X = BytesToString(i)
            ' The stream is closed right after the read, so the file is not held open while the
            ' header is compared.
            FS0.Flush()
            FS0.Close()
            If X.Contains(HeaderDefault) Then sC += 1
            If X.Contains(HeaderUser) Then sC += 1
            If X.Contains(HeaderUSB_DB) Then sC += 1
            If sC > 0 Then DataBase_IsFileAES_ALL = True
        End If
        On Error GoTo 0
    End Function
    Private Function Database_Open6400_UserPassQuestion(ByVal FileKenn As String, ByVal tOpen As String, Optional ByVal iSilent As Boolean = False) As Boolean
        Debug.Print(" |" & Reflection.MethodBase.GetCurrentMethod.Name & " - " & FileKenn)
        On Error Resume Next
        Database_Open6400_UserPassQuestion = False
        ' Nothing happens unless the data file exists and FileInUse reports it free. In that case,
        ' and for any FileKenn other than the two handled headers, the result stays False.
        If File.Exists(DataFolder & DataFile) Then
            If FileInUse(DataFolder & DataFile) = False Then
                Status_PanelInfo("Passwort erforderlich ...", 0)
                Status_SetInfo("Bitte geben Sie Ihr Passwort ein ...", "")
                ' The main form's panels and tool areas are hidden while the password dialog is
                ' shown modally.
                DMenu.Visible = False
                Symbol.Visible = False
                SymbolBlatt.Visible = False
                PanelCal.Visible = False
                PanelToolV.Visible = False
                Kurz.Visible = False
                PanelColor.Visible = False
                PictureSTA.Visible = False
                ' Both dialog mode flags are reset before the Select. Each case then sets the pair
                ' it needs: user password (USB False, AES True) or USB key (both True).
                Form60USBKeyFile = False
                AesOpenForm6 = False
                Select Case FileKenn
                    Case HeaderUser
                        Debug.Print(" |Database_Open6400_UserPassQuestion USER")
                        Form60USBKeyFile = False
                        AesOpenForm6 = True
                        Form60.ShowDialog()
                        Form60 = Nothing
                        ' If the dialog asked for a restart, the form is closed with Neustart set
                        ' and no decryption is attempted.
                        If Form60Neustart Then
                            Neustart = True
                            Me.Close()
                        Else
                            If SecurePP IsNot Nothing Then
                                Status_SetInfo("Einen Moment bitte ...", "")
                                ' SecurePP is expected to be filled by the dialog. The False flag
                                ' runs Database_Crypt in the opposite direction to the True used
                                ' when writing, from the stored data file into tOpen. Only a
                                ' successful call makes the result True.
                                If Database_Crypt(AES_User, SecureToString(SecurePP, 0), False, DataFolder & DataFile, tOpen) = True Then
                                    Database_Open6400_UserPassQuestion = True
                                End If
                            End If
                        End If
                    Case HeaderUSB_DB
                        Debug.Print(" |Database_Open6400_UserPassQuestion USB")
                        Form60USBKeyFile = True
                        AesOpenForm6 = True
                        Form60.ShowDialog()
                        Form60 = Nothing
                        If Form60Neustart Then
                            Neustart = True
                            Me.Close()
                        Else
                            ' A previous READOK result is lowered to NOPASS before the USB
                            ' attempt. A failure anywhere below then leaves NOPASS, and only a
                            ' successful decrypt restores READOK.
                            If Database_OpenRESULT = OpenResult_READOK Then Database_OpenRESULT = OpenResult_NOPASS
                            Debug.Print(" |ASet.f7_DataUSBFile " & ASet.f7_DataUSBFile)
                            ' FileUSB_Open loads the key from the USB file named in the settings.
                            ' DataPassUSB must be set afterwards for decryption to go ahead.
                            If FileUSB_Open(ASet.f7_DataUSBFile) Then
                                Debug.Print(" |DataPassUSB " & (DataPassUSB IsNot Nothing).ToString)
                                If DataPassUSB IsNot Nothing Then
                                    ' The AES256 setting is switched on here, so the next call to
                                    ' DataBase_Write6400 again chooses an encrypted branch based
                                    ' on the password.
                                    ASet.f7_chkAES256 = True
                                    Status_SetInfo("Einen Moment bitte ...", "")
                                    If Database_Crypt(AES_USB_DB, SecureToString(DataPassUSB, 0), False, DataFolder & DataFile, tOpen) = True Then
                                        Database_OpenRESULT = OpenResult_READOK
                                        Database_Open6400_UserPassQuestion = True
                                    End If
                                End If
                            End If
                        End If
                End Select
            End If
        End If
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Serializes the database to a GUID-named temporary file, encrypts it into a second temporary
    ''' file and moves that over DataFolder &amp; DataFile. Stream_NoOpenWrite guards against
    ''' overlapping calls: if it is already set, nothing happens. The result is only ever set to
    ''' True. Failure shows up through a message, when Silent is False, and through DataSave staying
    ''' True.
    ''' </summary>
    Private Function DataBase_Write6400(Optional ByVal Silent As Boolean = False) As Boolean
        DataBase_Write6400 = True
        If Stream_NoOpenWrite = False Then
            Dim StartZeit As DateTime = DateTime.Now
            Dim FeErrCode As Boolean
            Dim X As Integer
            Dim XAnzTel As Integer
            Dim XAnzMob As Integer
            Dim XAnzEma As Integer
            Dim XAnzWeb As Integer
            Dim XAnzTelG As Integer
            Dim XAnzMobG As Integer
            Dim XAnzEmaG As Integer
            Dim XAnzWebG As Integer
            Dim XAnzLnk As Integer
            Dim XFotSL As Integer

            StartZeit1 = DateTime.Now
            ' The guard is set before error trapping begins. Because Resume Next keeps execution
            ' going, the reset at the end is reached even after errors.
            Stream_NoOpenWrite = True
            On Error Resume Next
            If Silent = False Then
                If DataSave = True Then
                    Status_SetInfo("Datenbank wird gespeichert ...", "")
                End If
            End If
            ' Writing happens only when there are unsaved changes, at least one record, TAnz above
            ' zero and an existing temp folder.
            If DataSave = True And DataSumme > 0 And TAnz > 0 And Directory.Exists(TempFolder) Then
                StartZeit2 = DateTime.Now
                ' Two temporary files are used: one holds the plain serialized data and the other
                ' receives the encrypted output. GUID names keep them from clashing with earlier
                ' runs, and any existing file is deleted first.
                Dim sTempDataName As String = TempFolder & Guid.NewGuid.ToString
                Dim sTempALLName As String = TempFolder & Guid.NewGuid.ToString
                If File.Exists(sTempDataName) = True Then File.Delete(sTempDataName)
                If File.Exists(sTempALLName) = True Then File.Delete(sTempALLName)
                ' The records are sorted before writing, so the stored order and the DataSeek
                ' offsets recorded below match the sorted DATA array.
                Data_Sort()
                Tree_NodeColor_Check()
                Stream_WRITE = New FileStream(sTempDataName, FileMode.Create, FileAccess.Write)
                SaveID_STR_KENN(Normeto6400Header)
                DataBase_Write6400_Header()
                For X = 1 To DataSumme
                    ' Records missing a creation stamp or a key get one here, so every stored
                    ' record has both.
                    If DATA(X).GRE = "" Then DATA(X).GRE = Format(Now(), "yyyyMMddHHmmss")
                    If DATA(X).KEY = "" Then DATA(X).KEY = Guid.NewGuid.ToString
                    ' The record's starting byte offset is kept in DataSeek and written as its
                    ' first field. This lets a reader jump straight to any record.
                    DATA(X).DataSeek = CInt(Stream_WRITE.Position)
                    SaveID_INT(DATA(X).DataSeek) 'Position in Datei Anfang
                    ' Every field below is written by position only. The reader must consume them
                    ' in the same order, including each fixed "" and 99 slot; removing or
                    ' reordering one shifts all later fields.
                    SaveID_STR("+")
                    SaveID_STR(DATA(X).BEZ)
                    SaveID_STR(DATA(X).DAT)
                    SaveID_STR(DATA(X).GRA)
                    SaveID_STR(DATA(X).GRP)
                    SaveID_STR(DATA(X).STA)
                    SaveID_STR(DATA(X).USE)
                    SaveID_STR(DATA(X).GRE)
                    SaveID_STR(DATA(X).KEY)
                    SaveID_INT(DATA(X).ART)
                    SaveID_STR(DATA(X).TAGS)
                    SaveID_STR("")      'Leer 1
                    SaveID_INT(99)    'Leer 2
                    SaveID_INT(99)     'Leer 3
                    'Neu in 6.4.0
                    SaveID_STR(DATA(X).Nachname) 'ab Version 6.4.0 Webfelder
                    SaveID_STR(DATA(X).Vorname) 'ab Version 6.4.0 Webfelder
                    SaveID_STR(DATA(X).Anrede) 'ab Version 6.4.0 Webfelder
                    SaveID_STR(DATA(X).Ortsteil) 'ab Version 6.4.0 Webfelder
                    SaveID_STR(DATA(X).StrasseNr) 'ab Version 6.4.0 Webfelder
                    SaveID_STR(DATA(X).PLZ_Wohnort) 'ab Version 6.4.0 Webfelder
                    SaveID_STR(DATA(X).Wohnort) 'ab Version 6.4.0 Webfelder
                    SaveID_STR(DATA(X).Region) 'ab Version 6.4.0 Webfelder
                    SaveID_STR(DATA(X).PlusCode) 'ab Version 6.4.0 Webfelder
                    SaveID_STR("") 'ab Version 6.4.0 Webfelder
                    SaveID_INT(99) 'ab Version 6.4.0 Webfelder
                    SaveID_INT(99) 'ab Version 6.4.0 Webfelder
                    'LNK
                    SaveID_INT(DATA(X).iLNK) 'ab Version 5.5.4 iLink ILINK

                    ' Each link writes six values: name, whois, two empty strings and two 99s. For
                    ' example, iLNK = 2 writes twelve values after the count.
                    If DATA(X).iLNK > 0 Then
                        For XAnzLnk = 1 To DATA(X).iLNK
                            SaveID_STR(DATA(X).ILINK(XAnzLnk).Name) 'ILINK(Y).Name
                            SaveID_STR(DATA(X).ILINK(XAnzLnk).Whois) 'ILINK(Y).Whois
                            SaveID_STR("") 'ab Version 6.4.0 Webfelder
                            SaveID_STR("") 'ab Version 6.4.0 Webfelder
                            SaveID_INT(99) 'ab Version 6.4.0 Webfelder
                            SaveID_INT(99) 'ab Version 6.4.0 Webfelder
                        Next
                    End If

                    SaveID_STR(DATA(X).DatOrdner)
                    ' All four private counts are written before any of their lists. The lists
                    ' then follow in telephone, mobile, mail, web order, and only the Whois text
                    ' of each entry is stored. The business block below uses the same layout.
                    SaveID_INT(DATA(X).pTANZ) '=iPrivTel
                    SaveID_INT(DATA(X).pMANZ) '=iPrivMob
                    SaveID_INT(DATA(X).pEANZ) '=iPrivMail
                    SaveID_INT(DATA(X).pWANZ) '=iPrivWeb
                    If DATA(X).pTANZ > 0 Then
                        For XAnzTel = 1 To DATA(X).pTANZ
                            SaveID_STR(DATA(X).pPTelefon(XAnzTel).Whois)  '=PrivTel(
                        Next
                    End If
                    If DATA(X).pMANZ > 0 Then
                        For XAnzMob = 1 To DATA(X).pMANZ
                            SaveID_STR(DATA(X).pPMobil(XAnzMob).Whois)  '=PrivMobil(
                        Next
                    End If
                    If DATA(X).pEANZ > 0 Then
                        For XAnzEma = 1 To DATA(X).pEANZ
                            SaveID_STR(DATA(X).pPEMail(XAnzEma).Whois)  '=PrivMail(
                        Next
                    End If
                    If DATA(X).pWANZ > 0 Then
                        For XAnzWeb = 1 To DATA(X).pWANZ
                            SaveID_STR(DATA(X).pPWeb(XAnzWeb).Whois)   '=PrivWeb(
                        Next
                    End If
                    SaveID_STR(DATA(X).pFax)
                    SaveID_STR("") 'ab Version 6.4.0 Webfelder
                    SaveID_STR("") 'ab Version 6.4.0 Webfelder
                    SaveID_INT(99) 'ab Version 6.4.0 Webfelder
                    SaveID_INT(99) 'ab Version 6.4.0 Webfelder
                    SaveID_INT(DATA(X).gTANZ)     '=GeschTel(X)
                    SaveID_INT(DATA(X).gMANZ)     '=GeschMob(X)
                    SaveID_INT(DATA(X).gEANZ)     '=GeschMail(X)
                    SaveID_INT(DATA(X).gWANZ)     '=GeschWeb(X)
                    If DATA(X).gTANZ > 0 Then
                        For XAnzTelG = 1 To DATA(X).gTANZ
                            SaveID_STR(DATA(X).gGTelefon(XAnzTelG).Whois)  '=GeschTel(X)
                        Next
                    End If
                    If DATA(X).gMANZ > 0 Then
                        For XAnzMobG = 1 To DATA(X).gMANZ
                            SaveID_STR(DATA(X).gGMobil(XAnzMobG).Whois)  '=GeschMob(X)
                        Next
                    End If
                    If DATA(X).gEANZ > 0 Then
                        For XAnzEmaG = 1 To DATA(X).gEANZ
                            SaveID_STR(DATA(X).gGEmail(XAnzEmaG).Whois)  '=GeschMail(X)
                        Next
                    End If
                    If DATA(X).gWANZ > 0 Then
                        For XAnzWebG = 1 To DATA(X).gWANZ
                            SaveID_STR(DATA(X).gGWEB(XAnzWebG).Whois)   '=GeschWeb(X)
                        Next
                    End If
                    SaveID_STR(DATA(X).gFirma)    '=GeschFirm(X)
                    SaveID_STR(DATA(X).gAbteilung)    '=GeschAbte(X)
                    SaveID_STR(DATA(X).gStrasseNr)
                    SaveID_STR(DATA(X).gPost)
                    SaveID_STR(DATA(X).gPLZ)
                    SaveID_STR(DATA(X).gORT)
                    SaveID_STR(DATA(X).gFax)    '=GeschFaxx(X)
                    SaveID_STR("") 'Ab 6.3.8.0
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    'NEU 6.1.5
                    SaveID_STR(DATA(X).Bank)
                    ' The secure bank fields are turned into plain strings with SecureToString
                    ' before writing. They stay readable in the temporary data file until
                    ' Database_Crypt produces the encrypted copy, and that file is deleted after
                    ' the save.
                    SaveID_STR(SecureToString(DATA(X).BLZ, 0))
                    SaveID_STR(SecureToString(DATA(X).Konto, 0))
                    SaveID_STR(SecureToString(DATA(X).BIC, 0))
                    SaveID_STR(SecureToString(DATA(X).IBAN, 0))
                    SaveID_STR(DATA(X).Mandat)
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    'NEU 6.2.2.0
                    SaveID_STR(DATA(X).Geburtstag)
                    SaveID_STR(DATA(X).Geburtsname)
                    SaveID_STR(DATA(X).Geburtsort)
                    SaveID_STR(DATA(X).Geschlecht)
                    SaveID_STR(DATA(X).Bemerkung)
                    SaveID_STR(DATA(X).GebChkOFF)
                    SaveID_STR(DATA(X).TodesTag)
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    'NEU 6.3.0
                    SaveID_STR(DATA(X).Feld1)
                    SaveID_STR(DATA(X).Feld2)
                    SaveID_STR(DATA(X).Feld3)
                    SaveID_STR(DATA(X).Feld4)
                    SaveID_STR(DATA(X).Feld5)
                    SaveID_STR(DATA(X).Feld6)
                    SaveID_STR(DATA(X).Feld7)
                    SaveID_STR(DATA(X).Feld8)
                    SaveID_STR(DATA(X).Feld9)
                    SaveID_STR(DATA(X).Feld10)
                    SaveID_STR(DATA(X).Feld11)
                    SaveID_STR(DATA(X).Feld12)
                    SaveID_STR(DATA(X).Feld13)
                    SaveID_STR(DATA(X).Feld14)
                    SaveID_STR(DATA(X).Feld15)
                    SaveID_STR(DATA(X).Feld16)
                    SaveID_STR(DATA(X).Feld17)
                    SaveID_STR(DATA(X).Feld18)
                    SaveID_STR("")
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_STR("") 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    SaveID_INT(99) 'ab 6.3.7.6 Für Zukunftsfelder
                    'ab 6.5.0.2
                    SaveID_STR("+")
                    SaveID_STR(DATA(X).FotoName)
                    SaveID_STR(DATA(X).FotoExportName)
                    SaveID_STR(DATA(X).FotoOrgDate)
                    SaveID_STR(DATA(X).FotoOrgFile)
                    SaveID_INT(DATA(X).FotoTyp)
                    SaveID_STR(DATA(X).FotoOrgPath)
                    SaveID_STR(DATA(X).FotoDateEdit)
                    SaveID_INT(99)
                    SaveID_INT(99)
                    '~~~~Foto
                    DATA(X).DataSeekFoto = CInt(Stream_WRITE.Position)
                    SaveID_INT(DATA(X).DataSeekFoto) 'Position in Datei Anfang
                    SaveID_STR("+")
                    ' The stored count is the array length minus one, and all the bytes follow it.
                    ' For example, 5000 bytes write 4999 and then 5000 bytes. A Nothing or empty
                    ' array writes 0 and no bytes.
                    XFotSL = 0
                    If DATA(X).FotoBytes IsNot Nothing Then
                        If DATA(X).FotoBytes.Length > 0 Then
                            XFotSL = DATA(X).FotoBytes.Length - 1
                            SaveID_INT(XFotSL)
                            Stream_WRITE.Write(DATA(X).FotoBytes, 0, DATA(X).FotoBytes.Length)
                        Else
                            SaveID_INT(XFotSL)
                        End If
                    Else
                        SaveID_INT(XFotSL)
                    End If
                    '~~~~Foto
                    If Silent = False Then
                        Database_Progress(DataSumme, X, "gespeichert ...")
                    End If
                Next
                ' The list sections follow the records in the order favourites, combo lists,
                ' backup, log. The Open6400 loaders must be called in this same order.
                DataBase_Write6400_FavList()
                DataBase_Write6400_VerList()
                DataBase_Write6400_BkpList()
                DataBase_Write6400_LogList()
                ' The stored value is the current position plus 4. This is the offset just after
                ' this integer, where the SafeIT section begins, provided SaveID_INT writes four
                ' bytes.
                Dim PosWriten As Integer = CInt(Stream_WRITE.Position)
                SaveID_INT(PosWriten + 4)
                DataBase_Write6400_SafeIT()
                ' The stream is flushed and closed before the existence check and encryption, so
                ' Database_Crypt reads a complete file.
                Stream_WRITE.Flush()
                Stream_WRITE.Close()
                If Silent = False Then
                    If DataNetDrive Then
                        Status1_Info.Text = Format(100, "#0.0") & "% gespeichert ... Warte auf Netzlaufwerk ..."
                    Else
                        Status1_Info.Text = Format(100, "#0.0") & "% gespeichert ... Warte auf Laufwerk ..."
                    End If
                    Status1.Refresh()
                End If
                ' Encryption is attempted only if the plain temporary file exists and no error has
                ' been raised so far; otherwise the save is marked as failed.
                If File.Exists(sTempDataName) And Err.Number = 0 Then
                    If DataSumme > 0 Then
                        ' A password counts as usable only with eight or more characters, that is,
                        ' a length above 7.
                        Dim PassAESStatus As Boolean = False
                        If DataPassPP IsNot Nothing Then
                            If DataPassPP.Length > 7 Then PassAESStatus = True
                        End If
                        ' The key is chosen as follows. With AES256 on and a usable password, the
                        ' USB key is used if it is loaded and its file exists; otherwise the user
                        ' password SecurePP is used. In every other case the default key is used.
                        ' Each branch deletes the old data file before File.Move, because
                        ' File.Move does not overwrite an existing target.
                        If ASet.f7_chkAES256 = True And PassAESStatus = True Then
                            If DataPassUSB IsNot Nothing And File.Exists(ASet.f7_DataUSBFile) Then
                                If Database_Crypt(AES_USB_DB, SecureToString(DataPassUSB, 0), True, sTempDataName, sTempALLName) Then
                                    If File.Exists(sTempALLName) Then
                                        If File.Exists(DataFolder & DataFile) Then File.Delete(DataFolder & DataFile)
                                        File.Move(sTempALLName, DataFolder & DataFile)
                                        ' SetAttributes replaces the whole attribute set, so the
                                        ' data file ends up with only Archive.
                                        If File.Exists(DataFolder & DataFile) Then File.SetAttributes(DataFolder & DataFile, FileAttributes.Archive)
                                    Else
                                        FeErrCode = True
                                    End If
                                Else
                                    FeErrCode = True
                                End If
                            Else
                                If Database_Crypt(AES_User, SecureToString(SecurePP, 0), True, sTempDataName, sTempALLName) Then
                                    If File.Exists(sTempALLName) Then
                                        If File.Exists(DataFolder & DataFile) Then File.Delete(DataFolder & DataFile)
                                        File.Move(sTempALLName, DataFolder & DataFile)
                                        If File.Exists(DataFolder & DataFile) Then File.SetAttributes(DataFolder & DataFile, FileAttributes.Archive)
                                    Else
                                        FeErrCode = True
                                    End If
                                Else
                                    FeErrCode = True
                                End If
                            End If
                        Else
                            ' Without AES256 or a usable password, the database is still
                            ' encrypted, using the default key.
                            If Database_Crypt(AES_Default, DefaultAESPass, True, sTempDataName, sTempALLName) Then
                                If File.Exists(sTempALLName) Then
                                    If File.Exists(DataFolder & DataFile) Then File.Delete(DataFolder & DataFile)
                                    File.Move(sTempALLName, DataFolder & DataFile)
                                    If File.Exists(DataFolder & DataFile) Then File.SetAttributes(DataFolder & DataFile, FileAttributes.Archive)
                                Else
                                    FeErrCode = True
                                End If
                            Else
                                FeErrCode = True
                            End If
                        End If
                    End If
                    ' The lock calls below clear Err, so an error here is kept in FeErrCode.
                    If Err.Number <> 0 Then FeErrCode = True
                Else
                    ' If the plain file is missing or an error is pending, the save is treated as
                    ' failed.
                    FeErrCode = True
                End If
                If Silent = False Then
                    Database_Progress(-1, 0, "gespeichert ...")
                    Status_SetInfo("Datenbank wurde gespeichert ...", "")
                End If
                ' The plain temporary file is deleted whether the save succeeded or not.
                EndZeit2 = CInt(DateTime.Now.Subtract(StartZeit2).TotalMilliseconds)
                If File.Exists(sTempDataName) = True Then File.Delete(sTempDataName)
                TempFolder_END_LOCK()
                TempFolder_START_LOCK()
            End If
            ' DataSave is cleared only when there is no error and no failure flag, so a failed
            ' save stays pending for the next attempt.
            If Err.Number = 0 And FeErrCode = False Then DataSave = False
            Me.Cursor = Cursors.Default
            If Err.Number > 0 Or FeErrCode = True Then
                Messung_StartZeit(99, False)
                Dim ErrSu As Integer
                ' Adding 10000 separates failures detected by the file and crypt checks from
                ' runtime errors. For example, a missing encrypted output with Err.Number 0 shows
                ' as W-10000.
                If FeErrCode = True Then
                    ErrSu = 10000
                End If
                If Silent = False Then
                    MSG_SHOW(Me, 1, 4, 1, "Die Datenbank " & ANF & DataFolder & DataFile & ANF & " konnte nicht gespeichert werden." & vbNewLine & "Errorcode W-" & Err.Number + ErrSu, "")
                End If
            Else
                ' Total duration is recorded only on success. The failure path instead passes 99
                ' to Messung_StartZeit.
                EndZeit1 = CInt(DateTime.Now.Subtract(StartZeit1).TotalMilliseconds)
                Messung_StartZeit(1, Silent)
            End If

            Debug.Print("           ")
            Debug.Print(" |DB-Datei gespeichert".PadRight(30, " "c) & CInt(DateTime.Now.Subtract(StartZeit).TotalMilliseconds).ToString.PadLeft(4, " "c) & " ms")

            On Error GoTo 0
            ' The guard is released last, so a new save can start only after this one has fully
            ' finished.
            Stream_NoOpenWrite = False
        End If
    End Function

End Class
