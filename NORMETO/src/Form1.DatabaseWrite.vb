Imports System
Imports System.IO
Imports System.IO.Compression
Imports System.Security
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography


Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the database header section value by value through SaveID_INT, SaveID_STR and
    ''' SaveID_BOL, so the order of calls is the file layout and any reader must consume the values
    ''' in exactly this order. It returns True unless an error was raised while writing.
    ''' </summary>
    Private Function DataBase_Write6400_Header() As Boolean

        ' Under Resume Next a failing write does not stop the method; the later writes still run,
        ' and the error is only detected by the Err.Number check at the end.
        On Error Resume Next
        ' The return value is set to True here and only changed at the end, so the three If blocks
        ' below that test it always run.
        DataBase_Write6400_Header = True

#Region "ALLGEMEIN"

#Region "Header Beschreibung Datei"

        'SPEICHERN ALLGEMEIN
        SaveID_INT(DataSumme) 'ANZAHL DER DATENSÄTZE
        ' A constant "+" value follows the record count in the header.
        SaveID_STR("+") 'ERWEITERUNG
        SaveID_STR(SpenderName) 'SPENDER NAME
        SaveID_STR(SpenderKurz) 'SPENDER KURZ
        ' The timestamp is taken at save time and written further down as the last-edit field;
        ' DataLastDate keeps this new value in memory as well.
        DataLastDate = Format(Now, "dd.MM.yyyy HH:mm:ss") 'LETZTE BEARBEITUNG
        SaveID_INT(DataPassArt) 'PASS ART
        ' A Nothing or empty pass value still writes one empty string, so the number of header
        ' values and the positions of every later value stay the same.
        If DataPassPP Is Nothing = False Then
            If DataPassPP.Length > 0 Then
                SaveID_STR(SecureToString(DataPassPP, 0)) 'PASS PP
            Else
                SaveID_STR("")
            End If
        Else
            SaveID_STR("")
        End If
        SaveID_STR(DataLastUser) 'LETZTER BEARBEITER
        SaveID_STR("") 'SERIENNUMMER
        SaveID_STR(DataLastDate) 'LETZTE BEARBEITUNG
        SaveID_INT(ASet.f1_DataEditID) 'EDITID
        SaveID_STR(ASet.f1_NameBezDB) 'NAME.KURZ.BEZ BEZEICHNUNG (LEER LASSEN)
        ' tCOL is written now, but the tColor entries it counts are written only at the very end
        ' of this method.
        SaveID_INT(tCOL)

#End Region


        'CODE STEHT OBEN (IN DATEN_SUMMEN = KOMPLETT)
        If DataBase_Write6400_Header = True Then '1. LEERER ZAEHLER (12)
            ' Twelve empty strings fill fixed slots in the layout; they carry no data but must be
            ' kept for the positions to match.
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
        End If
        ' Fixed filler block: four True flags, eight Integers of 99, twelve empty strings and
        ' twelve more Integers of 99, a constant 36 values on every save.
        If DataBase_Write6400_Header = True Then '2.GENUTZTE SCHALTER (4)
            SaveID_BOL(True)
            SaveID_BOL(True)
            SaveID_BOL(True)
            SaveID_BOL(True)
            'SCHALTER ZÄHLER
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            'FEHL ZÄHLER
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            'WEITERE ZÄHLER
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
        End If

        ' Writes the settings for the 18 data fields: all labels, then all Set values, then all
        ' Pos values, then three check flags and three register names.
        If DataBase_Write6400_Header = True Then
            'SPEICHERN JEDES DATENFELD MIT NAMEN UND POSITION
            ' --- NORMETO.6400 ---
            '[B] SPEICHERN ALLGEMEIN ab 6400
            '[Hier die Anzahl der MAX möglichen Datenfeldern eintragen]
            If DataFeldBez1 = "" Then DataFeldBez1 = "Datenfeld Nr.1:"
            ' An empty label is replaced by its numbered default before saving, so the in-memory
            ' label is changed too; for example an empty DataFeldBez2 becomes "Datenfeld Nr.2:".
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
            '
            SaveID_STR(DataFeldBez1)
            ' Labels 1 to 18 are written as one block, before any Set or Pos value.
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
            '
            SaveID_INT(DataFeldSet1)
            ' The 18 Set values follow the labels, in the same field order.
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
            '
            SaveID_INT(DataFeldPos1)
            ' The 18 Pos values follow the Set values, in the same field order.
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
            '
            SaveID_BOL(ASet.f7_chkZA)
            SaveID_BOL(ASet.f7_chkZB)
            SaveID_BOL(ASet.f7_chkZC)

            ' The three register names close the fixed field block.
            SaveID_STR(DataRegNameA)
            SaveID_STR(DataRegNameB)
            SaveID_STR(DataRegNameC)
            '[E] SPEICHERN ALLGEMEIN ab 6400
        End If

        'ANZAHL DER HAUPT REG 
        SaveID_INT(iREG)
        ' The iREG count is written first, then five values per main register: name, image, check,
        ' an empty string and 99. For example, iREG = 3 adds 15 values.
        For z = 1 To iREG
            SaveID_STR(RKarte(z).iName)
#Disable Warning BC42016 ' Konvertierung von "Boolean" in "Integer".
#Disable Warning BC42016 ' Konvertierung von "Boolean" in "Integer".
            ' The BC42016 warning suppression covers a Boolean-to-Integer conversion here; in VB a
            ' converted True becomes -1 and False becomes 0.
            SaveID_INT(RKarte(z).Image)
            SaveID_INT(RKarte(z).iCheck)
#Enable Warning BC42016 ' Konvertierung von "Boolean" in "Integer".
#Enable Warning BC42016 ' Konvertierung von "Boolean" in "Integer".
            SaveID_STR("")
            SaveID_INT(99)
        Next z

        ' Colour entries are written only when tCOL > 0, four values each (name, image, empty
        ' string, 99), matching the count saved earlier; tCOL = 2 adds 8 values.
        If tCOL > 0 Then
            ' --- NORMETO.6400 ---
            '[B] Neue Farb Verwaltung (Feldfarben / Icons)
            'Speichern beliebige Anzahl
            For z = 1 To tCOL
                SaveID_STR(tColor(z).iName)
                SaveID_INT(tColor(z).Image)
                SaveID_STR("")
                SaveID_INT(99)
            Next z
            '[E] Neue Farb Verwaltung (Feldfarben / Icons)
        End If

        'ERROR ABFRAGE
#End Region

#Region "Fehler abfrage"
        ' Any error raised during the writes above turns the result into False, although the
        ' writes made before and after the error have already gone out.
        If Err.Number > 0 Then DataBase_Write6400_Header = False
        ' Restores normal error handling so that errors in the caller are no longer skipped.
        On Error GoTo 0
    End Function
#End Region

    ''' <summary>
    ''' Writes the favourites section: a "+" marker and then ten favourite strings, with fav1 to
    ''' fav9 first and fav0 last. The result is False if any write raised an error.
    ''' </summary>
    Private Function DataBase_Write6400_FavList() As Boolean


        On Error Resume Next
        DataBase_Write6400_FavList = True

        'SPEICHERN FAV LISTE 1-10 ERWEITERUNG = +|0|
        SaveID_STR("+")
        SaveID_STR(ASet.f1_fav1)
        SaveID_STR(ASet.f1_fav2)
        SaveID_STR(ASet.f1_fav3)
        SaveID_STR(ASet.f1_fav4)
        SaveID_STR(ASet.f1_fav5)
        SaveID_STR(ASet.f1_fav6)
        SaveID_STR(ASet.f1_fav7)
        SaveID_STR(ASet.f1_fav8)
        SaveID_STR(ASet.f1_fav9)
        SaveID_STR(ASet.f1_fav0)

#Region "Fehler abfrage"
        If Err.Number > 0 Then DataBase_Write6400_FavList = False
        On Error GoTo 0
    End Function
#End Region

    ''' <summary>
    ''' Writes the combo-box lists. A fixed header holds the counts of four lists, then each of
    ''' those lists follows with three values per entry, then exactly ten Combo6 strings and a
    ''' closing empty string.
    ''' </summary>
    Private Function DataBase_Write6400_VerList() As Boolean


        On Error Resume Next
        DataBase_Write6400_VerList = True

#Region "SPEICHERN ALLGEMEIN Combobox Werte ab 6400"
        '1 * COMBO-1 Ortsverzeichnis 
        '2 * COMBO-7 Land-Code 
        '3 * COMBO-4 Mailadressen 
        '4 * COMBO-8 Telefonnummern 
        '5 * COMBO-6 Fahrzeug 
#End Region

#Region "SPEICHERN ALLGEMEIN Combobox Werte ab 6400  = +|0|"
        '1. SPEICHERN ALLGEMEIN Combobox Werte ab 6400

        SaveID_STR("+") 'EIGENE ERWEITERUNG
        SaveID_INT(99) 'DATENSAETZE ALT-VER (FUER SPAETER)
        SaveID_INT(99) 'MAX 10 ANZAHL DER VERLAENGERUNGEN

        SaveID_STR("")

        SaveID_STR("")

        ' The counts are written in the order Combo1, Combo7, Combo4, Combo8, and the entry loops
        ' below use the same order; a reader relies on both orders matching.
        SaveID_INT(Combo1Anz)
        SaveID_INT(Combo7Anz)
        SaveID_INT(Combo4Anz)
        SaveID_INT(Combo8Anz)
        SaveID_STR("")
        SaveID_STR("")
        SaveID_INT(99)
        SaveID_INT(99)

        'Combo 1 Ortsverzeichnisse 
        For z = 1 To Combo1Anz
            ' Each entry takes three values: the text, an empty string and 99. Combo1Anz = 4
            ' therefore adds 12 values.
            SaveID_STR(Combo1(z))
            SaveID_STR("")
            SaveID_INT(99)
        Next z

        'Combo 7 Landkennzeichen 
        For z = 1 To Combo7Anz
            SaveID_STR(Combo7(z))
            SaveID_STR("")
            SaveID_INT(99)
        Next z

        'Combo 4 eMail-Adresse
        For z = 1 To Combo4Anz
            SaveID_STR(Combo4(z))
            SaveID_STR("")
            SaveID_INT(99)
        Next z

        'Combo 8 Telefonnummern
        For z = 1 To Combo8Anz
            SaveID_STR(Combo8(z))
            SaveID_STR("")
            SaveID_INT(99)
        Next z

        'Combo 6 Fahrzeug
        If Combo6 Is Nothing = True Then
            'NEU ANLEGEN
            ReDim Combo6(10)
            ' When Combo6 was never allocated, it gets 11 slots (0 to 10), and slots 1 to 10 are
            ' filled with empty strings so that the write loop has values to save.
            For z = 1 To 10
                Combo6(z) = ""
            Next
        End If
        ' Combo6 has no count in the file: slots 1 to 10 are always written, and slot 0 never is.
        For z = 1 To 10
            SaveID_STR(Combo6(z))
        Next
        ' A trailing empty string ends the combo section.
        SaveID_STR("")

#End Region

        'ERROR ABFRAGE
#Region "Fehler abfrage"
        If Err.Number > 0 Then DataBase_Write6400_VerList = False
        On Error GoTo 0
    End Function
#End Region

    ''' <summary>
    ''' Writes the backup section as a "+" marker followed by sixteen placeholder values,
    ''' alternating pairs of 99 and empty strings; no live data goes into it.
    ''' </summary>
    Private Function DataBase_Write6400_BkpList() As Boolean


        On Error Resume Next
        DataBase_Write6400_BkpList = True

#Region "SPEICHERN JEDER BACKUP REG = +|0|"
        'SPEICHER ALLGEMEIN BACKUP LISTE ab 6400 
        SaveID_STR("+")
        SaveID_INT(99)
        SaveID_INT(99)
        SaveID_STR("")
        SaveID_STR("")
        SaveID_INT(99)
        SaveID_INT(99)
        SaveID_STR("")
        SaveID_STR("")
        SaveID_INT(99)
        SaveID_INT(99)
        SaveID_STR("")
        SaveID_STR("")
        SaveID_INT(99)
        SaveID_STR("")
        SaveID_INT(99)
        SaveID_STR("")
#End Region

        'ERROR ABFRAGE
#Region "Fehler abfrage"
        If Err.Number > 0 Then DataBase_Write6400_BkpList = False
        On Error GoTo 0
    End Function
#End Region

    ''' <summary>
    ''' Writes the additional registers: the ZuAnz count, then six values per register (BEZ, two
    ''' empty strings, ART, 99, 99).
    ''' </summary>
    Private Function DataBase_Write6400_ZulList() As Boolean

        On Error Resume Next
        DataBase_Write6400_ZulList = True

#Region "SPEICHERN JEDER ZUSATZ REG = +|0|return| |BEZ|NAME|INFO|PRIO|BT|STATUS"
        'Beliebige Anzahl Speichern
        'ERWEITERUNG = +|0|return| |BEZ|NAME|INFO|PRIO|BT|STATUS

        SaveID_INT(ZuAnz) 'ANZAHL DER ZUSATZ REG

        For z = 1 To ZuAnz
            ' In VB a Nothing string compares equal to "", so a missing BEZ is written as an empty
            ' string as well.
            If ZuVer(z).BEZ <> "" Then SaveID_STR(ZuVer(z).BEZ) Else SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_INT(ZuVer(z).ART)
            SaveID_INT(99)
            SaveID_INT(99)
        Next z
#End Region

        'ERROR ABFRAGE
#Region "Fehler abfrage"
        If Err.Number > 0 Then DataBase_Write6400_ZulList = False
        On Error GoTo 0
    End Function
#End Region

    ''' <summary>
    ''' Writes the safe entries. The count always comes first; the header fields and the entries
    ''' follow only when the count is above zero. Each entry ends with an optional block of raw
    ''' bytes that is written straight to Stream_WRITE.
    ''' </summary>
    Private Function DataBase_Write6400_LogList() As Boolean


        On Error Resume Next
        DataBase_Write6400_LogList = True

#Region "ERWEITERUNG = +|0|"

#Disable Warning BC42016 ' Konvertierung von "Integer" in "String".
        ' The count is passed to SaveID_STR through an implicit Integer-to-String conversion, so
        ' it is stored as text, unlike the counts that other sections write with SaveID_INT.
        SaveID_STR(sAnz) 'SICHERER ANZAHL
#Enable Warning BC42016 ' Konvertierung von "Integer" in "String".
        If sAnz > 0 Then
            ' Safe_LastEdit and four empty strings are written once, before the first entry.
            SaveID_STR(Safe_LastEdit) 'LETZTE BEARBEITUNG
            'WEITERE LEERE FELDER SPEICHERN
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")

            'ANZAHL EINTRAEGE SPEICHERN
            For z = 1 To sAnz
                'SPEICHERN ERWEITERUNG PASS
                SaveID_STR("+") 'ERWEITERUNG
                ' Each entry starts with its own "+" marker, followed by twelve data fields and
                ' seven empty strings.
                SaveID_STR(Safe(z).KEY) 'KEY
                SaveID_STR(Safe(z).sGDate) 'BEARBEITUNG
                SaveID_STR(Safe(z).sName) 'BEZEICHNUNG
                SaveID_STR(Safe(z).SUser) 'BENUTZERNAME
                ' The password is turned back into a plain string with SecureToString only for
                ' this write.
                SaveID_STR(SecureToString(Safe(z).sPass, 0)) 'PASSWORT
                SaveID_STR(Safe(z).sUrl) 'WEB SITE
                SaveID_STR(Safe(z).sInfo) 'INFO
                SaveID_STR(Safe(z).sSort) 'SORTIERUNG
                SaveID_STR(Safe(z).sLnk) 'LINK
                SaveID_STR(Safe(z).sCat) 'KATEGORIE
                SaveID_STR(Safe(z).FavNET) 'Favoriten
                SaveID_STR(Safe(z).sEDate) 'ENDE
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                ' iLaenge stays 0 when the entry has no bytes, so a 0 is written and no raw bytes
                ' follow.
                Dim iLaenge As Integer = 0
                If Safe(z).sBytes Is Nothing = False Then
                    If Safe(z).sBytes.Length > 0 Then
                        ' The stored value is the byte count minus one; a 500-byte array is stored
                        ' as 499.
                        iLaenge = Safe(z).sBytes.Length - 1 'LAENGE SPEICHERN
                        ' The bytes follow directly after the length value and bypass the SaveID
                        ' helpers. A reader must read the stored length plus one bytes at this
                        ' point.
                        SaveID_INT(iLaenge)
                        'BILD BYTE SPEICHERN
                        Stream_WRITE.Write(Safe(z).sBytes, 0, Safe(z).sBytes.Length)
                    Else
                        SaveID_INT(iLaenge)
                    End If
                Else
                    SaveID_INT(iLaenge)
                End If
            Next z
        End If

        'ERROR ABFRAGE
#End Region

#Region "Fehler abfrage"
        If Err.Number > 0 Then DataBase_Write6400_LogList = False
        On Error GoTo 0
    End Function
#End Region

    ''' <summary>
    ''' Writes the closing marker string "NORMETO" as the last value of the file; it returns False
    ''' only if that write raised an error.
    ''' </summary>
    Private Function DataBase_Write6400_SafeIT() As Boolean


        On Error Resume Next
        DataBase_Write6400_SafeIT = True

#Region "ENDE DATEI KENNZEICHEN"
        SaveID_STR("NORMETO")
#End Region

#Region "Fehler abfrage"
        If Err.Number > 0 Then DataBase_Write6400_SafeIT = False
        On Error GoTo 0
    End Function
#End Region

    ''' <summary>
    ''' Tells whether a file starts with the header string for FileKenn. It reads as many bytes as
    ''' the header has characters and compares their text with the expected header. An unknown
    ''' FileKenn, a missing file or any error gives False.
    ''' </summary>
    Private Function Database_Crypt_IsAESFile(ByVal FileKenn As Integer, ByVal AesFile As String) As Boolean

        On Error Resume Next

        Dim Header_data As String
        Dim name_data As String = ""

        Select Case FileKenn

            Case AES_User
                name_data = HeaderUser
            Case AES_Default
                name_data = HeaderDefault
            Case AES_Export
                name_data = HeaderExport
            Case AES_ExportUser
                name_data = HeaderExportUser
            Case AES_Calender
                name_data = HeaderCalender
            Case AES_Backup
                name_data = HeaderBackup
            Case AES_Setting
                name_data = HeaderSettings
            Case AES_USB_DB
                name_data = HeaderUSB_DB
            Case AES_USB_KEY
                name_data = HeaderUSB_Key

        End Select
        If System.IO.File.Exists(AesFile) Then

            Dim DBVerschluesseln As New FileStream(AesFile, FileMode.Open, FileAccess.Read)
            ' When name_data is empty, New Byte(-1) creates a zero-length array, so nothing is
            ' read.
            Dim aHeaderFileText As Byte() = New Byte(name_data.Length() - 1) {}
            DBVerschluesseln.Read(aHeaderFileText, 0, aHeaderFileText.Length)
            Header_data = BytesToString(aHeaderFileText)
            DBVerschluesseln.Flush()
            DBVerschluesseln.Close()

        Else

            Header_data = ""

        End If

        ' Both strings must be non-empty and equal, and no error may have occurred while reading;
        ' files encrypted by Database_Crypt start with these same header strings.
        If Header_data <> "" And name_data <> "" And Header_data = name_data And Err.Number = 0 Then
            Database_Crypt_IsAESFile = True
        Else
            Database_Crypt_IsAESFile = False
        End If

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Encrypts (AesAction True) or decrypts AesFile into OutPutFile with RijndaelManaged, using
    ''' its default 128-bit block, CBC mode and PKCS7 padding. Key and IV come from the password. An
    ''' encrypted file is the plain header string of FileKenn followed by the ciphertext. The result
    ''' is True only when no error occurred and the output file exists.
    ''' </summary>
    Private Function Database_Crypt(ByVal FileKenn As Integer, ByVal AESPass As String, ByVal AesAction As Boolean, ByVal AesFile As String, ByVal OutPutFile As String) As Boolean


        On Error Resume Next

        Dim iDebug As String

        If System.IO.File.Exists(AesFile) Then

#Region "Alle Dateien"

            'Sichern
            SafeDelete(OutPutFile)

            'Key erstellen
            aBytKey = CreateKey(AESPass)
            'IV erstellen
            aBytIV = CreateIV(AESPass)

            '---
            Dim DBVerschluesseln As New FileStream(AesFile, FileMode.Open, FileAccess.Read)
            Dim VerschluesseltneDB As New FileStream(OutPutFile, FileMode.OpenOrCreate, FileAccess.Write)
            ' Input is processed in chunks of up to 16384 bytes; the buffer holds one more byte
            ' than is ever read into it.
            Dim lengthDB As Long = FileLen(AesFile), PositionWrittenDB As Long = 0, nBytesReadDB As Integer, BufferLengthDB As Integer = 16384
            Dim aClearBytesDB As Byte() = New Byte(BufferLengthDB) {}

            Dim cryptoStreamDB As CryptoStream
            Dim objAESDB As New System.Security.Cryptography.RijndaelManaged()

#Region "Header erstellern"
            'Header Kennung
            Dim HeadString() As Byte = Nothing
            ' Any FileKenn value other than these nine leaves HeadString as Nothing.
            Select Case FileKenn
                Case AES_User
                    HeadString = StringToBytes(HeaderUser)
                Case AES_Default
                    HeadString = StringToBytes(HeaderDefault)
                Case AES_Export
                    HeadString = StringToBytes(HeaderExport)
                Case AES_ExportUser
                    HeadString = StringToBytes(HeaderExportUser)
                Case AES_Calender
                    HeadString = StringToBytes(HeaderCalender)
                Case AES_Setting
                    HeadString = StringToBytes(HeaderSettings)
                Case AES_Backup
                    HeadString = StringToBytes(HeaderBackup)
                Case AES_USB_DB
                    HeadString = StringToBytes(HeaderUSB_DB)
                Case AES_USB_KEY
                    HeadString = StringToBytes(HeaderUSB_Key)
            End Select

#End Region

            ' When encrypting, the header is written unencrypted, and SetLength then cuts the
            ' output at the header's end. OpenOrCreate does not truncate, so any bytes left over
            ' from an earlier file at that path are removed.
            If AesAction = True Then 'JA-VER  (verschluesseln )

                '1. Header sichern
                VerschluesseltneDB.Write(HeadString, 0, HeadString.Length)
                '2.LANGE Header
                VerschluesseltneDB.SetLength(VerschluesseltneDB.Position)
                '3. Cryptostream 
                cryptoStreamDB = New CryptoStream(VerschluesseltneDB, objAESDB.CreateEncryptor(aBytKey, aBytIV), CryptoStreamMode.Write)

                ' The loop runs until the bytes read reach FileLen; a 40000-byte input is read as
                ' 16384, 16384 and 7232 bytes.
                While PositionWrittenDB < lengthDB
                    nBytesReadDB = DBVerschluesseln.Read(aClearBytesDB, 0, BufferLengthDB)
                    cryptoStreamDB.Write(aClearBytesDB, 0, nBytesReadDB)
                    PositionWrittenDB += nBytesReadDB
                End While

            Else 'NEIN-ENT

                '1. laenge
                VerschluesseltneDB.SetLength(0)
                '2. Streamer
                cryptoStreamDB = New CryptoStream(VerschluesseltneDB, objAESDB.CreateDecryptor(aBytKey, aBytIV), CryptoStreamMode.Write)

                ' When decrypting, reading starts after the header bytes, and only lengthDB minus
                ' the header length bytes are fed to the decryptor.
                DBVerschluesseln.Seek(HeadString.Length, SeekOrigin.Begin)
                While PositionWrittenDB < (lengthDB - HeadString.Length)
                    nBytesReadDB = DBVerschluesseln.Read(aClearBytesDB, 0, BufferLengthDB)
                    cryptoStreamDB.Write(aClearBytesDB, 0, nBytesReadDB)
                    PositionWrittenDB += nBytesReadDB
                End While
            End If

            'close streams for db
            cryptoStreamDB.Flush()
            ' Closing the CryptoStream writes or checks the final padded block and also closes the
            ' output stream it wraps. A padding failure while decrypting raises an error here,
            ' which the check below turns into a deleted output and False.
            DBVerschluesseln.Flush()
            VerschluesseltneDB.Flush()
            cryptoStreamDB.Close()
            DBVerschluesseln.Close()
            VerschluesseltneDB.Close()

            If System.IO.File.Exists(OutPutFile) Then
                ' Setting only Archive replaces every other attribute the output file had.
                System.IO.File.SetAttributes(OutPutFile, FileAttributes.Archive)
            End If
#End Region

        End If

        If Err.Number = 0 Then
            If System.IO.File.Exists(OutPutFile) Then
                Database_Crypt = True
            Else
                Database_Crypt = False
            End If
        Else
            SafeDelete(OutPutFile)
            Database_Crypt = False
        End If

        iDebug = "+ENT "
        If AesAction = True Then
            iDebug = "+VER "
        End If

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Builds a 256-bit AES key from the password: each character is turned into a byte with Asc,
    ''' the bytes are hashed with SHA-512, and the first 32 of the 64 hash bytes are kept. An empty
    ''' password hashes an empty array.
    ''' </summary>
    Private Function CreateKey(ByVal strPassword As String) As Byte()

        '  klassische Methode mit SHA512
        Dim chars As Char() = strPassword.ToCharArray()
        Dim iUB As Integer = chars.GetUpperBound(0)
        Dim bytes As Byte() = New Byte(iUB) {}

        For i As Integer = 0 To chars.GetUpperBound(0)
            bytes(i) = CByte(Asc(chars(i)))
        Next

        Using sha512 As New System.Security.Cryptography.SHA512Managed()
            Dim hash As Byte() = sha512.ComputeHash(bytes) 'Hash mit 64 Byte
            Dim keyAES As Byte() = New Byte(31) {} 'Key mir 32Byte erstellen

            'Key auf Hash aufbauen 
            For i2 As Integer = 0 To 31
                keyAES(i2) = hash(i2)
            Next

            Return keyAES
        End Using

    End Function

    ''' <summary>
    ''' Builds the 16-byte IV from the same SHA-512 hash as CreateKey, but from bytes 32 to 47, so
    ''' key and IV come from separate parts of one hash. The same password always yields the same
    ''' key and IV.
    ''' </summary>
    Private Function CreateIV(ByVal strPassword As String) As Byte()

        '  klassische Methode mit SHA512
        Dim chars As Char() = strPassword.ToCharArray()
        Dim iUB As Integer = chars.GetUpperBound(0)
        Dim bytes As Byte() = New Byte(iUB) {}

        For i As Integer = 0 To chars.GetUpperBound(0)
            bytes(i) = CByte(Asc(chars(i)))
        Next

        Using sha512 As New System.Security.Cryptography.SHA512Managed()
            Dim hash As Byte() = sha512.ComputeHash(bytes) 'Hash mit 64 Byte
            Dim keyAES As Byte() = New Byte(15) {} 'Key mir 16Byte erstellen

            'Key auf Hash aufbauen
            For i2 As Integer = 32 To 47
                keyAES(i2 - 32) = hash(i2)
            Next

            Return keyAES
        End Using

    End Function

    ''' <summary>
    ''' Shows the measured open or save time in the status bar and then resets the timers. EndZeit
    ''' values are in milliseconds; EndZeit2 = 2500 and EndZeit1 = 1200 show "2.5 (1.2) sek." with
    ''' the culture's decimal separator.
    ''' </summary>
    Private Sub Messung_StartZeit(ByVal Art As Integer, Optional iSilent As [Boolean] = False)

        Status1_Sec.Text = ""
        Status1_Sec.ToolTipText = Nothing

        ' The label was cleared first, so when Art is 99 or more, DataSumme is 0, or iSilent is
        ' True, it stays empty.
        If Art < 99 Then

            ' --- NORMETO.6400 ---
            '[B] Messung der Zeit beim Start 
            If DataSumme > 0 And iSilent = False Then
                On Error Resume Next

                If Art = 0 Then
                    Status1_Sec.ToolTipText = "Öffnen der Datenbank (Komplett) in ..."
                    Status1_Sec.Text = EndZeit2 / 1000 & " (" & EndZeit1 / 1000 & ") sek."
                    DataBaseOpenInMS = Status1_Sec.Text
                Else

                    Status1_Sec.ToolTipText = "Speichern der Datenbank in ..."
                    Status1_Sec.Text = EndZeit2 / 1000 & " (" & EndZeit1 / 1000 & ") sek."

                End If

                On Error GoTo 0
            End If
            '[E] Messung der Zeit beim Start 

        Else

            'Aufruf von Pass Progress Start => 99
            'Kein Prozess Anzeige 

        End If

        ' The timers are reset on every call, whether or not a time was shown, so the next
        ' measurement starts from zero.
        StartZeit1 = Nothing
        StartZeit2 = Nothing
        EndZeit1 = 0
        EndZeit2 = 0
    End Sub

    ''' <summary>
    ''' Updates the progress text while limiting how often the status bar redraws. pMax is the total
    ''' and pMin the current item. A pMax of 0 or less marks the end: it shows 100%, resets the
    ''' counters and pauses 100 ms.
    ''' </summary>
    Private Sub Database_Progress(ByVal pMax As Integer, ByVal pMin As Integer, ByVal pText As String)

        If pMax > 0 Then

            If ZufallRnd = 0 Then
                Dim R As New Random
                Randomize()
                Dim i2 As Integer = pMax
                ' The redraw interval is picked once per run from the size of pMax; pMax = 500
                ' gives 60 to 79 calls between redraws (Random.Next excludes its upper bound).
                ' Totals up to 30 or above 10000 use 6.
                If i2 >= 31 And i2 <= 300 Then
                    ZufallRnd = R.Next(20, 30)
                ElseIf i2 >= 301 And i2 <= 800 Then
                    ZufallRnd = R.Next(60, 80)
                ElseIf i2 >= 801 And i2 <= 1400 Then
                    ZufallRnd = R.Next(120, 140)
                ElseIf i2 >= 1401 And i2 <= 2000 Then
                    ZufallRnd = R.Next(160, 200)
                ElseIf i2 >= 2001 And i2 <= 10000 Then
                    ZufallRnd = R.Next(600, 1000)
                Else
                    ZufallRnd = 6
                End If
            End If

            If pMin > 0 Then

                Dim iResult As Single
                Dim ilock As Boolean = False

                Zaehler += 1
                ' Every branch applies the same test: a redraw happens when Zaehler reaches
                ' ZufallRnd, and the counter then restarts. Calls with pMin = 0 are not counted.
                Select Case pMax 'ZUFALL WIE OFT UPDATE 
                    Case 31 To 300  'Verschluesseln
                        If Zaehler = ZufallRnd Then ilock = True : Zaehler = 0
                    Case 301 To 800 'Verschluesseln
                        If Zaehler = ZufallRnd Then ilock = True : Zaehler = 0
                    Case 801 To 1400 'Verschluesseln
                        If Zaehler = ZufallRnd Then ilock = True : Zaehler = 0
                    Case 1401 To 2000 'Verschluesseln
                        If Zaehler = ZufallRnd Then ilock = True : Zaehler = 0
                    Case Else
                        If Zaehler = ZufallRnd Then Zaehler = 0 : ilock = True 'UPDATE FALSCH WIEDER AUFLOESEN
                End Select

                If ilock = True Then

                    ' Percentage as 100 / pMax * pMin; pMax = 500 and pMin = 125 give "25.0% ".
                    iResult = CSng(100 / pMax * pMin)
                    Status1_Info.Text = Format(iResult, "#0.0") & "% " & pText
                    Status1.Refresh()

                End If

            End If
        Else

            Status1_Info.Text = Format(100, "#0.0") & "% " & pText
            Status1.Refresh()
            Zaehler = 0
            ZufallRnd = 0
            Threading.Thread.Sleep(100)
        End If

    End Sub

    ''' <summary>
    ''' Sorts DATA by BEZ, using a parallel key array and Array.Sort(keys, items) with the default
    ''' culture-aware string comparison. DATA must have at least DataSumme + 1 elements. Index 0
    ''' gets a Nothing key, which sorts before any string.
    ''' </summary>
    Private Sub Data_Sort()

        Dim s(DataSumme) As String
        Dim i As Integer
        For i = 1 To DataSumme
            s(i) = DATA(i).BEZ
        Next
        System.Array.Sort(s, DATA)
        Erase s

    End Sub


    ''' <summary>
    ''' Creates a USB key file. It builds a long random string, encrypts it with the SecurePP
    ''' password, decrypts it again and checks that two 64-character markers survived the round
    ''' trip. Only then is the encrypted file moved to AesFilePathUSB and DataPassUSB set to the
    ''' markers. It requires a SecurePP of at least 8 characters and a non-empty path.
    ''' </summary>
    Private Function FileUSB_Save(ByVal AesFilePathUSB As String) As Boolean

        Debug.Print(" |" & Reflection.MethodBase.GetCurrentMethod.Name)

        On Error Resume Next

        'DB PROFILE DATEI KEY VOM PASSWORT SCHUTZ DATEI HOLEN
        FileUSB_Save = False

        If SecurePP Is Nothing = False And AesFilePathUSB <> "" Then

            If SecurePP.Length > 7 Then

                DataPassUSB = Nothing
                'Neue generierter PASS DAS IN DER DB Profile WEITERE 2*64 Zeichen KEY PASS IST
                Dim n As Integer
                Dim rd As RandomNumberGenerator = RandomNumberGenerator.Create()
                Dim rndBytes(3) As Byte
                Dim validChars As Char() = "ABCDEFGHIJKLOMNOPQRSTUVWXYZabcdefghijkmnopqrstuvwxyz0123456789!§$%&/()=?}{[]€@".ToCharArray()
                Dim s As String = String.Empty
                Dim s1 As String = String.Empty
                ' The loop runs 3097 times, one character each, which is enough for the substrings
                ' taken at offsets 512 and 1024.
                For n = 0 To 3096
                    Randomize()
                    rd.GetBytes(rndBytes)
                    ' Each character index comes from four random bytes read as a UInt32 and
                    ' reduced with Mod.
                    s = validChars(CInt(BitConverter.ToUInt32(rndBytes, 0) Mod CUInt(validChars.Length - 1)))
                    s1 += s
                Next
                'KEY KENNZEICHNUNGEN
                Dim sUsbKey1 As SecureString = StringToSecure(s1.Substring(512, 64))
                Dim sUsbKey2 As SecureString = StringToSecure(s1.Substring(1024, 64))

                'Pfade sichern
                Dim TmpFile1 As String = TempFolder & Guid.NewGuid.ToString
                Dim TmpFile2 As String = TempFolder & Guid.NewGuid.ToString
                Dim TmpFile3 As String = TempFolder & Guid.NewGuid.ToString

                'Text generierung + inhalt
                For n = 0 To 10904
                    Randomize()
                    rd.GetBytes(rndBytes)
                    s = validChars(CInt(BitConverter.ToUInt32(rndBytes, 0) Mod CUInt(validChars.Length - 1)))
                    s1 += s
                Next
                rd.Dispose()
                'PASS BESTIMMUNG FERTIG !!

                'TMP DATEI1 SCHREIBEN
                Dim Writer As System.IO.StreamWriter
                ' Writing and reading the temporary text with Encoding.Default keeps characters
                ' such as § and € consistent between this file and the read-back below.
                Writer = New System.IO.StreamWriter(TmpFile1, False, Encoding.Default)
                Writer.WriteLine(s1)
                Writer.Close()

                'VERSCHLÜSSELN DB PROFILE
                Database_Crypt(AES_USB_KEY, SecureToString(SecurePP, 0), True, TmpFile1, TmpFile3)

                'ENTSCHLÜSSELN DB PROFILE
                Database_Crypt(AES_USB_KEY, SecureToString(SecurePP, 0), False, TmpFile3, TmpFile2)

                'DB PROFILE DATEI KEY VOM PASSWORT SCHUTZ DATEI HOLEN
                Dim reader2 As System.IO.StreamReader
                reader2 = New System.IO.StreamReader(TmpFile2, Encoding.Default)
                Dim sUsb As String = reader2.ReadToEnd
                reader2.Close()
                reader2.Dispose()

                'TESTEN OB AES KEY IN DER DATEI STEHT 
                If sUsb.Contains(SecureToString(sUsbKey1, 0)) = True And sUsb.Contains(SecureToString(sUsbKey2, 0)) = True Then

                    'PASS AUF DATEI SETZEN  (READ ONLY)
                    If IO.File.Exists(TmpFile3) = True Then
                        ' File.Move fails when the destination already exists, so any earlier file
                        ' at the target path is removed first.
                        SafeDelete(AesFilePathUSB) 'DAFUER SORGEN DAS DATEI LOESCHBAR IST
                        IO.File.Move(TmpFile3, AesFilePathUSB)
                        'PASS AUF DATEI SETZEN  (READ ONLY)
                        IO.File.SetAttributes(AesFilePathUSB, FileAttributes.ReadOnly Or FileAttributes.Archive)
                        ' DataPassUSB becomes the two markers joined together, 128 characters in
                        ' all.
                        DataPassUSB = StringToSecure(SecureToString(sUsbKey1, 0) & SecureToString(sUsbKey2, 0))
                        FileUSB_Save = True
                    End If

                End If

                'ASPEICHER FREIGEBEN
                If sUsbKey1 Is Nothing = False Then sUsbKey1.Dispose()
                ' Both marker SecureStrings are disposed whether or not the check succeeded.
                If sUsbKey2 Is Nothing = False Then sUsbKey2.Dispose()

                'Variablen löschen
                s1 = Nothing
                s = Nothing

                'TMP DATEIEN LOESCHEN
                SafeDelete(TmpFile1)
                ' All three temporary paths are removed on every path that reaches this point;
                ' after a successful move, TmpFile3 no longer exists at its temporary path.
                SafeDelete(TmpFile2)
                SafeDelete(TmpFile3)

            End If

        End If

        ' Any error raised during the method clears DataPassUSB, even if it was set above.
        If Err.Number > 0 Then
            DataPassUSB = Nothing
        End If

        On Error GoTo 0
    End Function

End Class
