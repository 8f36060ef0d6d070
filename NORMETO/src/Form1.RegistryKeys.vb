Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Threading
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Manifest"
#Disable Warning BC42105 'Funktion ohne Auswirkung zurück gegeben
#Disable Warning BC42105 'Funktion ohne Auswirkung für ein Verfahren
#End Region

#Region "Steuerelemente"
#End Region

#Region "Programmlauf"
#End Region

#Region "Database Registry - 1 SET Schluessel"
#End Region

#Region "Konstante"
#End Region

#Region "NEdC - Registry"

    ''' <summary>
    ''' Saves the app-wide state under RegistryKey_NORMETO in the current user's registry. When
    ''' there are records and NormetoDebug is off, it also registers the open database under
    ''' dbopen\. It reuses the subkey whose decoded AppDB equals DataFolder, or creates a new
    ''' GUID-named one. An empty New_DataFolder means the current DataFolder is stored as
    ''' LastFolder.
    ''' </summary>
    Private Sub AutoStartRegistry_Save(New_DataFolder As String)
        ' Every failing registry call is skipped from here on, so a missing or unwritable key
        ' leaves the remaining values unwritten without any message.
        On Error Resume Next
        'Verzeichnishinweis merken ...

        Dim zWert As String = ""
        Dim A As Integer

        Dim aKey As Microsoft.Win32.RegistryKey
        Dim rKey As String
        Dim key1 As Microsoft.Win32.RegistryKey
        Dim xKey As String
        Dim aIDX As Integer
        Dim NewDataFolder As String

        ' This only opens the key and does not create it. OpenSubKey returns Nothing for a missing
        ' key, and then every aKey.SetValue below fails and is skipped.
        aKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO, True)
        ' Portable runs never record LastFolder, so a stored folder always comes from an installed
        ' run.
        If Not DataPortable Then
            If New_DataFolder = "" Then
                NewDataFolder = DataFolder
            Else
                NewDataFolder = New_DataFolder
            End If
            ' The same 16-character slice of zDataRegistry from position 4 is used with TextShow
            ' when AppDB and AppBkp are read back. Changing the slice on one side makes stored
            ' paths unreadable on the other.
            aKey.SetValue("LastFolder", TextHide(NewDataFolder, zDataRegistry.Substring(4, 16)), Microsoft.Win32.RegistryValueKind.String)
        End If
        ' Numbers are written with RegistryValueKind.String, so readers get text, for example
        ' "12", and must convert it themselves.
        aKey.SetValue("LastIndex", DataIndex, Microsoft.Win32.RegistryValueKind.String)
        aKey.SetValue("LastTotal", DataSumme, Microsoft.Win32.RegistryValueKind.String)

        'Versiondaten eintragen ...
        aKey.SetValue("App", ExeFolder & ExeFile, Microsoft.Win32.RegistryValueKind.String)
        aKey.SetValue("AppAutor", "Max Mustermann", Microsoft.Win32.RegistryValueKind.String)
        aKey.SetValue("AppName", My.Application.Info.ProductName, Microsoft.Win32.RegistryValueKind.String)
        ' DataMax is set by Intern_KeyMenu to 8192 or 2048, so the value written reflects the key
        ' state from the last check.
        aKey.SetValue("AppMax", DataMax, Microsoft.Win32.RegistryValueKind.String)
        aKey.SetValue("AppVersion", My.Application.Info.Version.ToString, Microsoft.Win32.RegistryValueKind.String)

        ' The stamp uses the dd.MM.yyyy HH:mm text format, so its text order does not match time
        ' order.
        aKey.SetValue("AppDate", Format(File.GetLastWriteTime(ExeFolder & ExeFile), "dd.MM.yyyy HH:mm"), Microsoft.Win32.RegistryValueKind.String)
        aKey.SetValue("AppStarts", ASet.f1_Startup, Microsoft.Win32.RegistryValueKind.String)
        If DataPortable Then
            aKey.SetValue("AppArt", "Portable", Microsoft.Win32.RegistryValueKind.String)
        Else
            aKey.SetValue("AppArt", "Setup", Microsoft.Win32.RegistryValueKind.String)
        End If
        'Citrix prüfen ...
        If FolderIsNet(ExeFolder) Then
            ' Network folders are stored as "-1" and local ones as "0", and the database key below
            ' uses the same convention.
            aKey.SetValue("AppNetWork", "-1", Microsoft.Win32.RegistryValueKind.String)
        Else
            aKey.SetValue("AppNetWork", "0", Microsoft.Win32.RegistryValueKind.String)
        End If

        'Alter Wert Löschen
        If aKey.GetValue("LastNumber") IsNot Nothing Then
            ' GetValue returns Nothing for a missing value, so LastNumber is deleted only when
            ' present.
            aKey.DeleteValue("LastNumber")
        End If
        ' These two FileReg256 entries are also copied into the database subkey further down.
        aKey.SetValue("AppKey", FileReg256(0), Microsoft.Win32.RegistryValueKind.String)
        aKey.SetValue("AppKeyUSB", FileReg256(1), Microsoft.Win32.RegistryValueKind.String)

        ' DateDiff with "d" counts day boundaries crossed rather than full 24-hour spans. For
        ' example, 23:00 on one day to 01:00 on the next gives 1.
        Dim k2 As Long = DateDiff("d", CDate(DatumUpdateExeStart), Now)
        aKey.SetValue("AppAgeDay", k2.ToString, Microsoft.Win32.RegistryValueKind.String)

        'Datenbank eintragen ...
        If DataSumme > 0 And Not NormetoDebug Then

            ' A = 0 means that no dbopen subkey for the current DataFolder has been found yet.
            A = 0
            ' RKeys is the list last filled by Registry_KeyAnz_DB and is not refreshed here. A
            ' subkey added since then is not searched, and the same folder would get another GUID
            ' subkey.
            For aIDX = 1 To RAnz
                'Schlüssel prüfen ...
                xKey = RKeys(aIDX).rrKey
                key1 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(xKey)
                If key1 IsNot Nothing Then
                    ' The comparison uses the decoded path, so a match needs TextShow with the
                    ' same slice used for writing at 682.
                    zWert = TextShow(key1.GetValue("AppDB", ""), zDataRegistry.Substring(4, 16))
                    If zWert IsNot Nothing Then
                        If zWert <> "" Then
                            If zWert = DataFolder Then
                                A = aIDX
                                key1.Close()
                                ' The key is closed before the jump, and the search stops at the
                                ' first subkey with the same folder.
                                GoTo XEND
                            End If
                        End If
                    End If
                    key1.Close()
                End If
            Next aIDX
XEND:
            ' A new GUID is made on every call but used only when no subkey matched. It is shaped
            ' as "{guid}\".
            Dim CLoite As String = "{" & Guid.NewGuid.ToString & "}\"
            If A = 0 Then
                rKey = AddBackS(RegistryKey_NORMETO & "dbopen\" & CLoite)
            Else
                rKey = RKeys(A).rrKey
            End If

            ' CreateSubKey opens an existing key for writing or creates it, so both the reuse and
            ' the new case go through this call.
            Dim dbKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(rKey)
            If Not A = 0 Then
                ' A reused subkey stores its bare name as AppID. A new one stores CLoite, which
                ' keeps the braces and the trailing backslash.
                dbKey.SetValue("AppID", RKeys(A).rrName, Microsoft.Win32.RegistryValueKind.String)
            Else
                dbKey.SetValue("AppID", CLoite, Microsoft.Win32.RegistryValueKind.String)
            End If

            'Programme Version ...
            dbKey.SetValue("App", ExeFolder, Microsoft.Win32.RegistryValueKind.String)
            If DataPortable Then
                dbKey.SetValue("AppArt", "Portable", Microsoft.Win32.RegistryValueKind.String)
            Else
                dbKey.SetValue("AppArt", "Setup", Microsoft.Win32.RegistryValueKind.String)
            End If
            dbKey.SetValue("AppKey", FileReg256(0), Microsoft.Win32.RegistryValueKind.String)
            dbKey.SetValue("AppKeyUSB", FileReg256(1), Microsoft.Win32.RegistryValueKind.String)

            'Datenbank ...
            dbKey.SetValue("AppBkp", TextHide(ASet.f7_BackupFolder, zDataRegistry.Substring(4, 16)), Microsoft.Win32.RegistryValueKind.String)
            ' CStr of the Boolean gives "True" or "False", and Registry_ListDatabases_DB reads
            ' that back with CBool.
            dbKey.SetValue("AppBkpSet", CStr(ASet.f7_BackNO), Microsoft.Win32.RegistryValueKind.String)
            dbKey.SetValue("AppDB", TextHide(DataFolder, zDataRegistry.Substring(4, 16)), Microsoft.Win32.RegistryValueKind.String)
            If File.Exists(DataFolder & DataFile) Then
                ' Size and date are only written when the data file exists, so otherwise any
                ' earlier values stay in the key.
                dbKey.SetValue("AppByte", FileLen(DataFolder & DataFile), Microsoft.Win32.RegistryValueKind.String)
                dbKey.SetValue("Date", Format(File.GetLastWriteTime(DataFolder & DataFile), "dd.MM.yyyy HH:mm"), Microsoft.Win32.RegistryValueKind.String)
            End If
            dbKey.SetValue("AppRun", ASet.f1_Startup, Microsoft.Win32.RegistryValueKind.String)
            If FolderIsNet(DataFolder) Then
                dbKey.SetValue("AppNetWork", "-1", Microsoft.Win32.RegistryValueKind.String)
            Else
                dbKey.SetValue("AppNetWork", "0", Microsoft.Win32.RegistryValueKind.String)
            End If
            ' Index, Name and Total are read back into XIndex, XName and XTotal when the database
            ' list is built.
            dbKey.SetValue("Index", DataIndex, Microsoft.Win32.RegistryValueKind.String)
            dbKey.SetValue("Name", ASet.f1_NameBezDB, Microsoft.Win32.RegistryValueKind.String)
            dbKey.SetValue("Total", DataSumme, Microsoft.Win32.RegistryValueKind.String)
            dbKey.Close()
        End If

        aKey.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Loads ASet.f14_View from AppAllViewOpen under dbopen\, and falls back to 0 when the value is
    ''' missing, not numeric, or any registry call failed.
    ''' </summary>
    Private Sub AutoStartRegistry_OpenAllVersion()
        On Error Resume Next
        'Angaben laden ...
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryKey_NORMETO & "dbopen\").Close()
        Dim aKey_Init As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO & "dbopen\", True)
        Dim zWert As String = ""
        zWert = aKey_Init.GetValue("AppAllViewOpen", "")
        ' Only a value that IsZahl accepts is converted with CInt, and every other value leaves
        ' the view at 0.
        If zWert IsNot Nothing And IsZahl(zWert) Then
            ASet.f14_View = CInt(zWert)
            aKey_Init.Close()
        Else
            ASet.f14_View = 0
            aKey_Init.Close()
        End If
        ' Any error in the reads above, such as a Nothing key, forces the default view.
        If Err().Number > 0 Then ASet.f14_View = 0
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Writes the save stamp and ASet.f14_View under dbopen\, then adds ten new named values under
    ''' aes256\. Registry_KeyAnz_AES deletes that subkey once it holds more than 128 values, so it
    ''' is cleared after about thirteen saves.
    ''' </summary>
    Private Sub AutoStartRegistry_SaveAllVersion()
        On Error Resume Next
        'Letzte Speicherung ...
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryKey_NORMETO & "dbopen\").Close()
        Dim xKey_Init As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO & "dbopen\", True)
        xKey_Init.SetValue("LastRegKeySave", Format(Now, "dd.MM.yyyy HH:mm"), Microsoft.Win32.RegistryValueKind.String)
        xKey_Init.Close()

        Dim yKey_Init As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO & "dbopen\", True)
        yKey_Init.SetValue("AppAllViewOpen", ASet.f14_View, Microsoft.Win32.RegistryValueKind.String)
        'Ansichtmodus
        yKey_Init.Close()

        'NEdC - Schlüsselzeiten vom Anwendername ...
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryKey_NORMETO & "aes256\").Close()
        ' Each of the ten values is named by two six-digit strings joined together. A name that
        ' happens to repeat overwrites the earlier value.
        Dim J As Integer
        Dim aKey_aes As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO & "aes256\", True)
        Dim Random1 As New Random()
        For J = 1 To 10
            Randomize()
            ' Next(1000000, 1999999) yields 1000000 to 1999998, and Substring(1, 6) drops the
            ' leading 1. For example, 1234567 gives "234567", so each half always has six digits,
            ' leading zeros included.
            Dim aAnf As String = Random1.Next(1000000, 1999999).ToString.Substring(1, 6)
            ' Random2 refers to the same Random object, so the two halves are successive draws
            ' from one sequence.
            Dim Random2 As Random = Random1
            Dim aEnd As String = Random2.Next(1000000, 1999999).ToString.Substring(1, 6)
            ' The stored value is an upper-case GUID passed through TextHide with the 14-character
            ' slice from position 2, which differs from the slice used for paths.
            Dim aKey As String = TextHide(Guid.NewGuid.ToString.ToUpper, zDataRegistry.Substring(2, 14))
            'Schlüssel eintragen ...
            aKey_aes.SetValue(aAnf & aEnd, aKey, Microsoft.Win32.RegistryValueKind.String)
        Next J
        aKey_aes.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds RXX, the list of other databases found under dbopen\, for the Menu_Open entry. It
    ''' refreshes RKeys and prunes aes256\ first. It deletes a subkey whose program or data file no
    ''' longer exists, and skips duplicates and the current DataFolder.
    ''' </summary>
    Private Sub Registry_ListDatabases_DB()
        On Error Resume Next

        'Starten Datenbanklisten erstellen + laden ...
        Menu_Open.Visible = False
        ' RXX slot 0 stays unused, so entries run from 1 to RXXAnz.
        RXXAnz = 0 : ReDim RXX(RXXAnz)
        ' This must run before the loop, because the loop walks RKeys and RAnz as filled here.
        Registry_KeyAnz_DB()
        Registry_KeyAnz_AES()
        If RAnz > 0 Then
            Dim aIDX As Integer
            Dim aKey As String
            Dim key1 As Microsoft.Win32.RegistryKey
            For aIDX = 1 To RAnz
                aKey = RKeys(aIDX).rrKey
                If Reg_KeyExists(aKey) = True Then
                    key1 = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(aKey)
                    If key1 IsNot Nothing Then
                        Dim aPath As String = key1.GetValue("App", "")
                        Dim zWert As String = TextShow(key1.GetValue("AppDB", ""), zDataRegistry.Substring(4, 16))
                        ' A subkey is kept only when both adrlon.exe in its App folder and
                        ' DataFile in its decoded AppDB folder exist. Otherwise it is deleted at
                        ' the Else branch.
                        If File.Exists(aPath & "adrlon.exe") And File.Exists(zWert & DataFile) Then
                            Dim A As Integer
                            Dim SUSB_A As Integer = 0
                            If RXXAnz > 0 Then
                                For A = 1 To RXXAnz
                                    ' Entries are de-duplicated by the decoded database folder,
                                    ' and the first subkey found for a folder wins.
                                    If zWert = RXX(A).AppDB Then
                                        SUSB_A = A
                                        Exit For
                                    End If
                                Next A
                            End If
                            If SUSB_A = 0 Then
                                ' The database that is open right now is never listed.
                                If Not zWert = DataFolder Then
                                    RXXAnz = RXXAnz + 1
                                    ReDim Preserve RXX(RXXAnz)
                                    RXX(RXXAnz).AppID = key1.GetValue("AppID", "")
                                    RXX(RXXAnz).App = aPath
                                    RXX(RXXAnz).AppArt = key1.GetValue("AppArt", "")
                                    RXX(RXXAnz).AppDB = zWert
                                    RXX(RXXAnz).AppBkp = TextShow(key1.GetValue("AppBkp", ""), zDataRegistry.Substring(4, 16))
                                    RXX(RXXAnz).AppBkpSet = key1.GetValue("AppBkpSet", "")
                                    If RXX(RXXAnz).AppBkpSet <> "" Then
                                        ' AppBkpSet "True" and a missing AppBkpSet both show the
                                        ' backup as "Deaktiviert". "False" keeps the decoded
                                        ' backup folder.
                                        If CBool(RXX(RXXAnz).AppBkpSet) Then RXX(RXXAnz).AppBkp = "Deaktiviert"
                                    Else
                                        RXX(RXXAnz).AppBkp = "Deaktiviert"
                                    End If
                                    RXX(RXXAnz).AppByte = key1.GetValue("AppByte", "")
                                    RXX(RXXAnz).AppRun = key1.GetValue("AppRun", "")
                                    RXX(RXXAnz).AppNetwork = key1.GetValue("AppNetWork", "")

                                    RXX(RXXAnz).XTotal = key1.GetValue("Total", "")
                                    RXX(RXXAnz).XName = key1.GetValue("Name", "")
                                    RXX(RXXAnz).XDate = key1.GetValue("Date", "")
                                    RXX(RXXAnz).XTotal = key1.GetValue("Total", "")
                                    RXX(RXXAnz).XIndex = key1.GetValue("Index", "")
                                End If
                            End If
                        Else
                            Microsoft.Win32.Registry.CurrentUser.DeleteSubKey(aKey)
                        End If
                        key1.Close()
                    End If
                End If
            Next aIDX
            'Ausgabe Sortieren nach App ...
            If RXXAnz > 0 Then
                ' The sort keys line up with RXX by index.
                Dim RXXSort(RXXAnz) As String
                Dim A As Integer
                For A = 1 To RXXAnz
                    RXXSort(A) = RXX(A).XName
                Next A
                ' Array.Sort moves each RXX entry with its XName key. Slot 0 has a Nothing key,
                ' which sorts before every string, so it stays at 0 while entries 1 to RXXAnz end
                ' up in name order.
                Array.Sort(RXXSort, RXX)
                RXXSort = Nothing
                ' The menu appears only when at least one other database was listed and
                ' Schreibschutz is off.
                If Not Schreibschutz Then Menu_Open.Visible = True
            End If
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills RKeys from the subkeys of dbopen\. RAnz stays 0 when dbopen\ does not exist.
    ''' </summary>
    Private Sub Registry_KeyAnz_DB()
        On Error Resume Next
        'Anzahl der Datenbanksicherungen feststellen ...
        Dim aKey As String = RegistryKey_NORMETO & "dbopen\"
        Dim key1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(aKey)
        RAnz = 0 : ReDim RKeys(RAnz)
        If key1 IsNot Nothing Then
            Dim idx As Integer
            ' Each subkey name gives two forms. rrKey is the full path with a trailing backslash
            ' for opening, and rrName is the bare name stored as AppID.
            For idx = 0 To key1.SubKeyCount - 1
                RAnz += 1 : ReDim Preserve RKeys(RAnz)
                RKeys(RAnz).rrKey = aKey & key1.GetSubKeyNames()(idx) & "\"
                RKeys(RAnz).rrName = key1.GetSubKeyNames()(idx)
            Next idx
            key1.Close()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Deletes the whole aes256\ subkey once it holds more than 128 values, so
    ''' AutoStartRegistry_SaveAllVersion starts it again from empty.
    ''' </summary>
    Private Sub Registry_KeyAnz_AES()
        On Error Resume Next
        'Mehr als 128 Schlüssel löschen ... ?
        Dim aKey As String = RegistryKey_NORMETO & "aes256\"
        Dim key1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(aKey)
        If key1 IsNot Nothing Then
            If key1.ValueCount > 128 Then
                key1.Close()
                ' With False, a subkey that is already missing raises no error.
                Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(aKey, False)
            Else
                key1.Close()
            End If
        End If
        On Error GoTo 0
    End Sub

#End Region

#Region "NEdC - Registry - Check Database ..."

    ''' <summary>
    ''' Returns True only when the key under the current user opens for writing without error. A key
    ''' that exists but cannot be opened writable counts as missing.
    ''' </summary>
    Private Function Reg_KeyExists(RegKey As String) As Boolean
        'TRUE = Schlüssel vorhanden!!! 
        'FALSE = Schlüsel nicht vorhanden
        On Error Resume Next

        Dim aRetOut As Boolean = True 'TRUE = Schlüssel vorhanden!!! 
        'FALSE = Schlüsel nicht vorhanden
        Dim key1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegKey, True)
        If key1 Is Nothing Or Err().Number > 0 Then
            aRetOut = False
        End If
        If key1 IsNot Nothing Then key1.Close()

        On Error GoTo 0
        Return aRetOut

    End Function

    ''' <summary>
    ''' Returns True only when the value exists and is not empty. GetValue with the default "" turns
    ''' a missing value into "", which gives False.
    ''' </summary>
    Private Function Reg_KeyExistsValue(RegKey As String, RegValue As String) As Boolean
        On Error Resume Next
        'Prüft ob der genannte Wert vorhanden ist ! ! !
        'Gibt true zurück => Wert vorhanden!
        Dim zWert As String
        Dim aRetOut As Boolean = False
        Dim key1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegKey, True)
        If key1 IsNot Nothing Or Err().Number = 0 Then
            zWert = key1.GetValue(RegValue, "")
            If Not zWert Is Nothing Then
                If Not zWert = "" Then
                    aRetOut = True
                End If
            End If
        End If

        On Error GoTo 0
        Return aRetOut

    End Function

    ''' <summary>
    ''' Sets the donation state at start-up. Spender becomes True only when the stored DonateKey,
    ''' decoded with the 20-character slice from position 20, contains "NORMETO|||". SpenderName is
    ''' then that text with the marker and all asterisks removed. Intern_KeyMenu then applies the
    ''' state to the menu and DataMax.
    ''' </summary>
    Private Sub Intern_KeyCheck()
        'Schlüssel für Programmversion prüfen ... 
        On Error Resume Next
        Spender = False
        SpenderKeyName = ""
        ' Creating the key first makes sure the writable OpenSubKey on the next line finds it.
        Dim CreateSubKeyNormeto As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryKey_NORMETO)
        Dim aKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO, True)
        SpenderKeyName = aKey.GetValue("DonateKey", "")
        aKey.Close()
        If SpenderKeyName <> "" Then

            Dim x As String = TextShow(SpenderKeyName, zDataRegistry.Substring(20, 20))
            If x.Contains("NORMETO|||") Then
                Spender = True
                SpenderName = x.Replace("NORMETO|||", "").Replace("*", "") : Debug.Print(" |SpenderName " & SpenderName)
            End If

        End If
        ' This is called even without a key, so the freeware menu and DataMax 2048 are set on that
        ' path too.
        Intern_KeyMenu(SpenderName)
        If Err().Number > 0 Then
            Spender = False
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Applies Spender to the menu. With a key, the menu shows the part of the name before the
    ''' first "|", for example "ABC|XYZ" shows "ABC", and DataMax becomes 8192. Without a key,
    ''' DataMax is 2048 and Menu_KeyRegSave is hidden.
    ''' </summary>
    Private Sub Intern_KeyMenu(NameUser As String)
        If Spender Then
            Dim aPos As Integer = InStr(NameUser, "|", CompareMethod.Text)
            If aPos > 0 Then
                SpenderKurz = Mid(NameUser, 1, aPos - 1)
            Else
                SpenderKurz = NameUser
            End If

            Menu_Spende_Right.Text = SpenderKurz
            Menu_Spende_Right.ToolTipText = "Spenderversion für ..."
            Menu_Spende_Right.Alignment = ToolStripItemAlignment.Right
            DataMax = 8192
            Menu_KeyRegSave.Visible = True
        Else
            Menu_Spende_Right.Text = "Bitte unterstützen Sie Adress Little"
            Menu_Spende_Right.ToolTipText = "Bitte seien Sie fair und spenden" & vbCrLf &
                                            "Sie für Adress Little, damit ich" & vbCrLf &
                                            "auch zukünftig das Programm weiter" & vbCrLf &
                                            "kostenlos anbieten kann." & vbCrLf &
                                            "Vielen Dank :-)"
            DataMax = 2048
            Menu_KeyRegSave.Visible = False
        End If
        Menu_Spende_Right.Visible = True
        ' The key-creation entry is only shown when XUSER is set.
        If XUSER Then Menu_KeyGreate.Visible = True Else Menu_KeyGreate.Visible = False
    End Sub

    ''' <summary>
    ''' Stores a donation key. With NoFile, it takes Form76KeyName, set before the call, and stores
    ''' it only when it differs from the current key and decodes to text containing the marker.
    ''' Spender is not changed on that path. Otherwise it reads the chosen file, checks it the same
    ''' way, stores it, and updates the menu.
    ''' </summary>
    Private Sub Intern_KeyDialog(Optional NoFile As Boolean = False)
        'Verschlüsselungs-Dialog Anzeigen ...
        On Error Resume Next
        If Schreibschutz Then Exit Sub

        If NoFile Then
            ' A key equal to the one already stored is not written again.
            If Form76KeyName <> "" And Not Form76KeyName = SpenderKeyName Then

                Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name & " - NoFile")

                Dim x As String = TextShow(Form76KeyName, zDataRegistry.Substring(20, 20))
                If x.Contains("NORMETO|||") Then
                    Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryKey_NORMETO)
                    Dim aKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO, True)
                    aKey.SetValue("User", Environment.UserName, Microsoft.Win32.RegistryValueKind.String)
                    aKey.SetValue("DonateKey", Form76KeyName, Microsoft.Win32.RegistryValueKind.String)
                    aKey.SetValue("DonateGreate", Now, Microsoft.Win32.RegistryValueKind.String)
                    ' On this path no file is involved, so DonateFile is cleared.
                    aKey.SetValue("DonateFile", "", Microsoft.Win32.RegistryValueKind.String)
                    aKey.Close()

                End If
            End If
        Else

            OpenDialog.InitialDirectory = WinDocFolder
            Dim SaveFolder As String = SaveKeyFolderNormeto
            ' The key folder is preferred when it exists, and the documents folder is used
            ' otherwise.
            If Directory.Exists(SaveFolder) Then OpenDialog.InitialDirectory = SaveFolder
            OpenDialog.FileName = ""
            Dim aRowTotal As Integer = DataSumme

            OpenDialog.Filter = "Alle Formate (*.adrlkey, *.allkey, *.txt)|*.adrlkey;*.allkey;*.txt"
            OpenDialog.FilterIndex = 1
            OpenDialog.RestoreDirectory = True
            OpenDialog.CheckFileExists = True
            OpenDialog.Title = "Geben Sie die Datei aus dem E-Mail Anhang vom Support an ..."
            If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then  'Einlesen der Datei ...

                Status_SetInfo("Schlüssel laden ...", "") : Status_PanelInfo("Schlüssel laden ...", 0) : Thread.Sleep(600)

                Dim K2 As String = ""
                Dim xFile As String = OpenDialog.FileName
                If File.Exists(xFile) Then
                    ' The whole file is read as one string of FileLen characters and used as the
                    ' key text.
                    Dim Klength As Integer = FileLen(xFile)
                    Dim F As Integer = FreeFile()
                    FileOpen(F, OpenDialog.FileName, OpenMode.Binary, OpenAccess.Read)
                    K2 = InputString(F, Klength) : FileClose(F)
                    ' Spender is reset before the check, so a rejected or empty file leaves the
                    ' freeware state.
                    Spender = False
                    If Not K2 = "" Then
                        Dim x As String = TextShow(K2, zDataRegistry.Substring(20, 20))
                        If x.Contains("NORMETO|||") Then

                            Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryKey_NORMETO)
                            Dim aKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO, True)
                            aKey.SetValue("User", Environment.UserName, Microsoft.Win32.RegistryValueKind.String)
                            aKey.SetValue("DonateKey", K2, Microsoft.Win32.RegistryValueKind.String)
                            aKey.SetValue("DonateGreate", Now, Microsoft.Win32.RegistryValueKind.String)
                            ' Unlike the key itself, the file path is hidden with the whole of
                            ' zDataRegistry rather than a slice.
                            aKey.SetValue("DonateFile", TextHide(OpenDialog.FileName, zDataRegistry), Microsoft.Win32.RegistryValueKind.String)
                            aKey.Close()

                            Spender = True
                            SpenderName = x.Replace("NORMETO|||", "")
                            If SpenderName.Contains("|") Then SpenderName.Replace("|", vbCrLf)
                        End If
                    End If
                    ' SpenderKeyName takes the file content even when it was rejected.
                    SpenderKeyName = K2
                    If Spender Then 'Info Nachricht
                        MSG_SHOW(Me, 1, 6, 1, "Ihr Schlüssel wurde akzeptiert und ist dauerhaft gültig! Sichern Sie Ihren Schlüssel " & ANF & GetFileNameOfPath(xFile) & ANF & " an einem sicheren Ort." & vbCrLf & vbCrLf & "Alle Versionen von Adress Little auf diesem Benutzerkonto von Windows sind als Spenderversion freigeschaltet worden.", "")
                        Intern_KeyMenu(SpenderName)
                        Me.Cursor = Cursors.WaitCursor : PanelLogo.Visible = False
                        ' Form21Key is True only while the dialog after an accepted key is shown.
                        Form21Key = True : Form21View = True : Form21Data = True : ANT21 = False
                        Form21.ShowDialog() : Form21 = Nothing : Form21Key = False
                    Else
                        MSG_SHOW(Me, 1, 1, 1, "Ihr Schlüssel wurde nicht akzeptiert und konnte nicht geladen werden.", "")
                    End If
                End If
                Status_PanelInfo_Off(0, False)
            End If
            'Zurücksetzen ...
            Intern_KeyMenu(SpenderName) : Form1_WindowTitle(0)
            If Err().Number > 0 Then MSG_SHOW(Me, 1, 3, 1, "Der Schüssel konnte nicht korrekt geladen werden.", "")
            Status_Set()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Writes a key file for the text entered in Form93, which is prefilled from clipboard text.
    ''' The text gets the "NORMETO|||" prefix and is hidden with the 20-character slice from
    ''' position 20. That is the same marker and slice Intern_KeyCheck and Intern_KeyDialog test, so
    ''' files made here pass their check.
    ''' </summary>
    Private Sub Intern_KeyGreateUser()
        On Error Resume Next
        Dim RetStr As String
        Dim Kr2 As String
        Dim aKey As String = ""
        Dim SaveFolder As String = SaveKeyFolderNormeto
        Dim KFile As String
        Dim xUser As String
        Dim aPos As Integer

        If Clipboard.ContainsText Then
            'Text
            aKey = Clipboard.GetText : ANT93Bez = aKey
        End If
        Form93.ShowDialog() : Form93 = Nothing

        RetStr = ANT93Bez
        If RetStr <> "" Then

            xUser = "NORMETO|||" & RetStr
            Kr2 = TextHide(xUser, zDataRegistry.Substring(20, 20))
            ' The clipboard is emptied once the key text has been taken.
            Clipboard.Clear()

            If Not Directory.Exists(SaveFolder) Then Directory.CreateDirectory(SaveFolder)
            RetStr.Replace(vbCrLf, "")
            aPos = InStr(RetStr, "|", CompareMethod.Text)
            ' The file name uses only the text before the first "|", for example "ABC|XYZ" gives
            ' "ABC" plus ".adrlkey".
            If aPos > 0 Then RetStr = Mid(RetStr, 1, aPos - 1)
            KFile = FileExactName(RetStr) & ".adrlkey"
            ' An existing file with that name is deleted first, so it is replaced rather than
            ' written into.
            If File.Exists(SaveFolder & KFile) Then
                File.Delete(SaveFolder & KFile)
            End If

            'UserKey Schreiben ...
            Dim F As Integer = FreeFile()
            FileOpen(F, SaveFolder & KFile, OpenMode.Binary, OpenAccess.Write)
            ' FilePut writes the hidden text, and Intern_KeyDialog later reads the whole file back
            ' as the key.
            FilePut(F, Kr2) : FileClose(F)

            Kr2 = TextShow(Kr2, zDataRegistry.Substring(20, 20))

            OpenDocument_Mark(SaveFolder & KFile)

            MSG_SHOW(Me, 1, 1, 1, ANF & KFile & ANF & " korrekt erstellt!", "")
        End If
        If Err().Number > 0 Then
            If File.Exists(KFile) Then File.Delete(KFile)
            MSG_SHOW(Me, 1, 1, 1, "Fehler!!!", "")
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' After a confirmation, removes the three Donate values and sets Neustart before closing, so
    ''' the next start runs Intern_KeyCheck without a key.
    ''' </summary>
    Private Sub Intern_KeyDelete()
        On Error Resume Next
        Dim Antwort As Integer = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie wirklich die Angaben zur Spenderversion löschen? Adress Little wird auf die Freeware-Version zurückgesetzt.", "")
        If Antwort = NEIN Then Exit Sub
        Dim aKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO, True)
        ' Under Resume Next each DeleteValue runs on its own, so a missing value does not stop the
        ' other deletes.
        aKey.DeleteValue("DonateKey")
        aKey.DeleteValue("DonateGreate")
        aKey.DeleteValue("DonateFile")
        aKey.Close()
        Neustart = True : Me.Close()
        On Error GoTo 0
    End Sub

#End Region

#Enable Warning BC42105 'Funktion ohne Auswirkung zurück gegeben
#Enable Warning BC42105 'Funktion ohne Auswirkung für ein Verfahren
End Class
