Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32
Public Class FormRE

    '------------------------------
    'Backup
    Public Structure FFXT
        ''' <summary>
        ''' One backup entry: the file name without its folder and the file's last-write time.
        ''' BackupFolderList sorts on this time so the newest backup is listed first.
        ''' </summary>
        Public fName As String
        Public fDate As Date
    End Structure
    ''' <summary>
    ''' Folder of the running executable, ending in a separator through AddBackS. It is compared
    ''' with the registry's App value to pick the database entry that belongs to this program
    ''' folder.
    ''' </summary>
    Private ExeFolder As String
    Private ExeFile As String
    ''' <summary>
    ''' Database folder taken from the matching registry entry. The restore copies DataFile and
    ''' CalFile back into it.
    ''' </summary>
    Private Datafolder As String
    Private DataFile As String = "normeto.adbx"
    Private SettingsFolder As String
    Private SettingsFile As String = "normeto.dat"
    ''' <summary>
    ''' Set when the matching registry entry has AppBkpSet true. FormRE_Read then tells the user
    ''' that backups are switched off for this database.
    ''' </summary>
    Private NoBackup As Boolean
    ''' <summary>
    ''' Backup folder read from the registry. File names are appended to it directly, both to list
    ''' the backups and to build the path of the file to restore.
    ''' </summary>
    Private BackupFolder As String
    Private CalFile As String = "normeto.akal"

    ''' <summary>
    ''' Per-run scratch folder under the system temp folder. TempFolder_START_LOCK creates it, it is
    ''' deleted with its contents when the form closes, and the restore unpacks into its restore
    ''' subfolder.
    ''' </summary>
    Private TempFolder As String
    ''' <summary>
    ''' File number of the lock file that stays open for the whole session; zero means no lock was
    ''' taken.
    ''' </summary>
    Private TempFolder_FREE As Integer
    Private TempFolder_Lock As String
    ''' <summary>
    ''' Stays true when the temp folder could not be created or is read-only.
    ''' </summary>
    Private TempFolder_NOWRITE As Boolean

    ''' <summary>
    ''' True when a marker file sits beside the executable. Settings are then kept in the program
    ''' folder.
    ''' </summary>
    Private DataPortable As Boolean
    ''' <summary>
    ''' One-based index of the selected row; 0 means nothing is selected, and both restore triggers
    ''' then do nothing.
    ''' </summary>
    Private BKPindex As Integer
    ''' <summary>
    ''' Reader over the decrypted temp file. Every OpenID_ helper reads from its current position,
    ''' so the order of calls must follow the file layout exactly.
    ''' </summary>
    Private Stream_OPEN As FileStream
    Private Stream_WRITE As FileStream
    Private Stream_NoOpenWrite As Boolean

    '---------------------------------
    '-------------------------------------------------------------------------
    'AES
    Private Const CryptAesAction_Read As Boolean = False
    ''' <summary>
    ''' Key and IV built from the password by CreateKey and CreateIV, recomputed on each
    ''' Database_Crypt call.
    ''' </summary>
    Private aBytKey As Byte()
    Private aBytIV As Byte()
    '-------------------------------------------------------------------------
    'RegKey
    Public RegistryKey_NORMETO As String = "SOFTWARE\Normeto\"

    ''' <summary>
    ''' A subkey of the dbopen registry key: its bare name and its full path below CurrentUser,
    ''' ending in a backslash.
    ''' </summary>
    Private Structure RRRKeys
        Dim rrName As String
        Dim rrKey As String
    End Structure
    ''' <summary>
    ''' Number of RKeys entries. The array is one-based and slot 0 stays unused.
    ''' </summary>
    Private RAnz As Integer
    Private RKeys() As RRRKeys

    ''' <summary>
    ''' Per-database registry data; only AppBkp is filled in this form.
    ''' </summary>
    Private Structure RXXX
        Dim App As String
        Dim AppBkp As String
        Dim AppBkpSet As String
        Dim XName As String
    End Structure
    Private RXX() As RXXX
    Private RXXAnz As Integer

    ''' <summary>
    ''' Found backups, one-based like RKeys, with FXAnz real entries in slots 1..FXAnz.
    ''' </summary>
    Public FX() As FFXT
    Public FXAnz As Integer

    Private DBUser As String
    ''' <summary>
    ''' Blocks a second restore from starting while the dialog or the restore of the first one is
    ''' still running.
    ''' </summary>
    Private ResRun As Boolean
    Private ResFolder As String
    ''' <summary>
    ''' Set by OpenID_FilebyByte when an error happens during a write pass. Database_Restore checks
    ''' it before any live file is replaced.
    ''' </summary>
    Private Restore_WriteFailed As Boolean
    ''' <summary>
    ''' The order matters: SettingsFolder must be set and the temp folder locked before FormRE_Read
    ''' lists the backups, because the restore uses both later.
    ''' </summary>
    Private Sub FormRE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Debug.Print("FormRE_load -------------------------------------")
        ExeFolder = AddBackS(My.Application.Info.DirectoryPath)
        ExeFile = "normeto.exe"
        ' A file beside the executable marks a portable setup, so settings come from the program
        ' folder instead of the per-user application data folder.
        If File.Exists(ExeFolder & "normeto.pdf") Then
            DataPortable = True
            SettingsFolder = ExeFolder
        Else
            SettingsFolder = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & "Normeto6\"
            DataPortable = False
        End If
        TempFolder_START_LOCK()
        FormRE_Read()
    End Sub
    Private Sub FormRE_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Releasing the lock file lets the whole temp folder, including any leftover restore
        ' files, be deleted.
        TempFolder_END_LOCK()
    End Sub
    ''' <summary>
    ''' Fills the backup list. When there is nothing to restore, PanelE covers the list and shows
    ''' the reason.
    ''' </summary>
    Private Sub FormRE_Read()
        ' Stays true only if the executable exists, backups are not disabled and at least one
        ' backup was listed.
        Dim nokb As Boolean = True

        NoBackup = False

        If File.Exists(ExeFolder & ExeFile) Then
            Debug.Print(ExeFolder & ExeFile)
            ' The function returns the backup folder of the last matching registry entry, or an
            ' empty string. BackupFolderList fills the list only when that folder exists.
            BackupFolderList(Registry_ListDatabases_DB())
            If NoBackup = True Then
                nokb = False
            Else
                If ListBkpV.Items.Count = 0 Then
                    nokb = False
                End If
            End If
        Else
            nokb = False
        End If
        If nokb = False Then
            If NoBackup = True Then
                LabE.Text = "Leider konnten keine Backups" & vbNewLine & "gefunden werden." & vbNewLine & vbNewLine & "Die Backupfunktion wurde" & vbNewLine & "für diese Datenbank deaktiviert."
            Else
                LabE.Text = "Leider konnten keine Backups" & vbNewLine & "gefunden werden."
            End If
            ' The panel takes the exact bounds of the list so that it hides the list completely.
            PanelE.Location = ListBkpV.Location
            PanelE.Size = ListBkpV.Size
            PanelE.Visible = True
            PanelE.BringToFront()
        End If

    End Sub
    Private Sub ButESC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButESC.Click
        Close()
    End Sub
    Private Sub ButRun_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButRun.Click
        If (BKPindex > 0) Then
            If ResRun = False Then Restore_Start()
        End If
    End Sub
    Private Sub ListBkp_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListBkpV.ItemSelectionChanged, ListBkpV.ItemSelectionChanged
        If e.IsSelected Then
            ' Stored one-based so that zero can mean no selection. For example, row index 0 gives
            ' 1, and Restore_Start subtracts 1 again to find the row.
            BKPindex = e.ItemIndex + 1
            ButRun.Visible = True
        Else
            BKPindex = 0
            ButRun.Visible = False
        End If
    End Sub
    Private Sub ListBkp_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBkpV.DoubleClick, ListBkpV.DoubleClick
        ' Also requires the run button to be visible; ItemSelectionChanged keeps the button in
        ' step with the selection.
        If (BKPindex > 0) And (ButRun.Visible = True) Then
            If ResRun = False Then Restore_Start()
        End If
    End Sub
    '------------------------------------------------
    'SysFunc
    Private Sub PicNormeto_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicNormeto.DoubleClick
        OpenDocument(INET_URL_ROOT, False)
    End Sub
    Private Sub LabCopy_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabCopy.DoubleClick
        OpenDocument(INET_URL_ROOT, False)
    End Sub
    Private Sub LabBkp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabBkp.Click
        OpenDocument(LabBkp.Text, False)
    End Sub
    'Lesen direkt
    Private Function OpenID_STR() As String
        On Error Resume Next
        Dim soE As Integer
        Dim soDAt() As Byte = New Byte(3) {}
        Dim en As String
        Stream_OPEN.Read(soDAt, 0, soDAt.Length)
        soE = ConvertByteArrayToInt32(soDAt)
        ' A prefix of zero or less gives an empty string, and nothing after the prefix is read.
        If soE > 0 Then
            Dim txtToWrite As Byte() = New Byte(soE) {}
            Stream_OPEN.Read(txtToWrite, 0, txtToWrite.Length)
            en = ConvertBytesToStringUTF8(txtToWrite)
            If en Is Nothing Then en = ""
            OpenID_STR = en.Replace("|>-", "")
        Else
            OpenID_STR = ""
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Reads exactly kINT bytes with no length prefix, since New Byte(kINT - 1) has kINT slots. It
    ''' is used for a header tag whose length is known in advance.
    ''' </summary>
    Private Function OpenID_STR_KENN(ByVal kINT As Integer) As String
        On Error Resume Next
        Dim en As String
        If kINT > 0 Then
            Dim txtToWrite As Byte() = New Byte(kINT - 1) {}
            Stream_OPEN.Read(txtToWrite, 0, txtToWrite.Length)
            en = ConvertBytesToStringUTF8(txtToWrite)
            OpenID_STR_KENN = en
        Else
            OpenID_STR_KENN = ""
        End If
        On Error GoTo 0
    End Function
    Private Function OpenID_INT() As Integer
        On Error Resume Next
        Dim soDAt() As Byte = New Byte(3) {}
        Stream_OPEN.Read(soDAt, 0, soDAt.Length)
        OpenID_INT = ConvertByteArrayToInt32(soDAt)
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Reads a 4-byte integer as a flag: 99 and 0 give False, and any other value gives True.
    ''' </summary>
    Private Function OpenID_BOL() As Boolean
        On Error Resume Next
        Dim soDAt() As Byte = New Byte(3) {}
        Dim soE As Integer
        Stream_OPEN.Read(soDAt, 0, soDAt.Length)
        soE = ConvertByteArrayToInt32(soDAt)
        If soE = 99 Then
            OpenID_BOL = False
        Else
            OpenID_BOL = CBool(soE)
        End If
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Reads one embedded-file record: a kind string, a payload length, and for kind "+" a name,
    ''' four integers and four strings read only to move the stream forward, then the payload. The
    ''' payload is written under oPath only when oWrite is true. With oWrite false the record is
    ''' still read fully, so the next record starts at the right place.
    ''' </summary>
    Private Sub OpenID_FilebyByte(ByVal oWrite As Boolean, ByVal oPath As String)
        On Error Resume Next
        Dim iKind As String = OpenID_STR()
        Dim iLen As Integer = OpenID_INT()
        Dim txtToWrite As Byte()
        ' Other kinds, or lengths of 0 or below -1, have no body read. A length of -1 passes the
        ' test and gives an empty array through New Byte(-1), so the named file is created empty.
        If iKind = "+" And (iLen > 0 Or iLen = -1) Then
            Dim iDName As String = OpenID_STR()
            Dim iDLen As Integer = OpenID_INT()
            iDLen = OpenID_INT()
            iDLen = OpenID_INT()
            iDLen = OpenID_INT()
            Dim iDKey As String = OpenID_STR()
            iDKey = OpenID_STR()
            iDKey = OpenID_STR()
            iDKey = OpenID_STR()

            ' New Byte(iLen) holds iLen + 1 bytes, so that many are read. A short read raises
            ' error 62, and the failure flag below is then set.
            txtToWrite = New Byte(iLen) {}
            If Stream_OPEN.Read(txtToWrite, 0, txtToWrite.Length) < txtToWrite.Length Then Err.Raise(62)
            Dim iDInside As Boolean = False
            Dim iDBase As String = ""
            Dim iDTarget As String = ""
            If oWrite = True Then
                ' The name comes from the backup, so the target is resolved to a full path first.
                ' It must start with the base folder plus a separator and be longer than it. For
                ' example, base C:\T\restore\ with name ..\x resolves to C:\T\x, which fails the
                ' test, and nothing is written.
                iDBase = Path.GetFullPath(oPath)
                If Not iDBase.EndsWith(Path.DirectorySeparatorChar) Then iDBase = iDBase & Path.DirectorySeparatorChar
                iDTarget = Path.GetFullPath(oPath & iDName)
                iDInside = iDTarget.StartsWith(iDBase, StringComparison.OrdinalIgnoreCase) AndAlso iDTarget.Length > iDBase.Length
            End If
            If oWrite = True And iDInside = True Then
                If File.Exists(iDTarget) Then File.Delete(iDTarget)
                Dim outStream As FileStream
                outStream = New FileStream(iDTarget, FileMode.Create, FileAccess.Write)
                outStream.Write(txtToWrite, 0, txtToWrite.Length)
                outStream.Flush()
                outStream.Close()
            End If
        End If
        ' Any error in a write pass marks the whole restore as failed; errors in read-only passes
        ' are ignored.
        If Err.Number <> 0 And oWrite = True Then Restore_WriteFailed = True
        On Error GoTo 0
    End Sub
    Private Function ConvertStringToBytesUTF8(ByVal str As String) As Byte()
        Return Encoding.UTF8.GetBytes(str)
    End Function
    Private Function ConvertBytesToStringUTF8(ByVal bytes As Byte()) As String
        ' Arrays over 5,000,000 bytes are replaced by two zero bytes, so such input decodes to two
        ' NUL characters instead of being converted.
        If bytes.Length > 5000000 Then
            bytes = New Byte(1) {}
        End If
        Return Encoding.UTF8.GetString(bytes)
    End Function
    Private Function ConvertIntToByteArray(ByVal int As Integer) As Byte()
        Return BitConverter.GetBytes(int)
    End Function
    ''' <summary>
    ''' Uses the first four bytes in the machine's byte order; a shorter array raises an error.
    ''' </summary>
    Private Function ConvertByteArrayToInt32(ByVal byteArray As Byte()) As Integer
        Return BitConverter.ToInt32(byteArray, 0)
    End Function

    '-----------------------------
    'AES
    Private Function Database_Crypt(ByVal FileKenn As Integer, ByVal AESPass As String, ByVal AesAction As Boolean, ByVal AesFile As String, ByVal OutPutFile As String) As Boolean
        On Error Resume Next
        Dim xRet As Boolean
        Dim xtxt As String

        If File.Exists(AesFile) Then
            ' OpenOrCreate does not truncate. Deleting the old output first, together with
            ' SetLength below, keeps leftover bytes of an earlier, longer file out of the result.
            If File.Exists(OutPutFile) Then File.Delete(OutPutFile)
            aBytKey = CreateKey(AESPass)
            aBytIV = CreateIV(AESPass)
            Dim fInputStream As FileStream = New FileStream(AesFile, FileMode.Open, FileAccess.Read)
            Dim fOutputStream As FileStream = New FileStream(OutPutFile, FileMode.OpenOrCreate, FileAccess.Write)
            Dim xLength As Long = FileLen(AesFile)
            Dim xBsum As Long = 0
            Dim bsize As Integer = 16384
            Dim bytesRead(bsize) As Byte
            Dim numBytesRead As Integer
            Dim rmCryptoStream As CryptoStream
            Dim rm As RijndaelManaged = New RijndaelManaged
            Dim txtToWrite As Byte() = Nothing
            'KEY
            txtToWrite = ConvertStringToBytesUTF8(CryptBackup)

            If AesAction = True Then
                fOutputStream.Write(txtToWrite, 0, txtToWrite.Length)
                fOutputStream.SetLength(fOutputStream.Position)
                rmCryptoStream = New CryptoStream(fOutputStream, rm.CreateEncryptor(aBytKey, aBytIV), CryptoStreamMode.Write)
                ' Loops until the counted bytes reach the length measured before reading. For
                ' example, a 40,000-byte file is read as 16384, 16384 and 7232 bytes.
                While xBsum < xLength
                    numBytesRead = fInputStream.Read(bytesRead, 0, bsize)
                    rmCryptoStream.Write(bytesRead, 0, numBytesRead)
                    xBsum = xBsum + numBytesRead
                End While
            Else
                fOutputStream.SetLength(0)
                rmCryptoStream = New CryptoStream(fOutputStream, rm.CreateDecryptor(aBytKey, aBytIV), CryptoStreamMode.Write)
                ' Seeking past the header, and stopping the loop short by its length, means only
                ' ciphertext reaches the decryptor.
                fInputStream.Seek(txtToWrite.Length, SeekOrigin.Begin)
                While xBsum < (xLength - txtToWrite.Length)
                    numBytesRead = fInputStream.Read(bytesRead, 0, bsize)
                    rmCryptoStream.Write(bytesRead, 0, numBytesRead)
                    xBsum = xBsum + numBytesRead
                End While
            End If

            rmCryptoStream.Flush()
            fInputStream.Flush()
            fOutputStream.Flush()
            ' Closing the CryptoStream writes the final padded block when encrypting, and checks
            ' and removes the padding when decrypting. A padding error there, as with a wrong key,
            ' shows up in Err.Number because of On Error Resume Next.
            rmCryptoStream.Close()
            fInputStream.Close()
            fOutputStream.Close()
            If File.Exists(OutPutFile) Then File.SetAttributes(OutPutFile, FileAttributes.Archive)
        End If
        If Err.Number = 0 Then
            If File.Exists(OutPutFile) Then
                xRet = True
            Else
                xRet = False
            End If
        Else
            If File.Exists(OutPutFile) Then File.Delete(OutPutFile)
            xRet = False
        End If
        xtxt = "+ENT "
        If AesAction = True Then xtxt = "+VER "
        On Error GoTo 0
        Return xRet
    End Function
    ''' <summary>
    ''' Hashes the password with SHA-512 and keeps bytes 0 to 31 as a 256-bit key. Each character
    ''' becomes one byte through Asc, so the hash input has one byte per character.
    ''' </summary>
    Private Function CreateKey(ByVal strPassword As String) As Byte()
        Dim chrData() As Char = strPassword.ToCharArray
        Dim intLength As Integer = chrData.GetUpperBound(0)
        Dim bytDataToHash(intLength) As Byte
        For i As Integer = 0 To chrData.GetUpperBound(0)
            bytDataToHash(i) = CByte(Asc(chrData(i)))
        Next
        Using SHA512 As New System.Security.Cryptography.SHA512Managed
            Dim bytResult As Byte() = SHA512.ComputeHash(bytDataToHash)
            Dim bytKey(31) As Byte
            For i As Integer = 0 To 31
                bytKey(i) = bytResult(i)
            Next
            Return bytKey
        End Using
    End Function
    ''' <summary>
    ''' Uses the same hash as CreateKey but takes bytes 32 to 47 as the 16-byte IV. Key and IV
    ''' therefore come from separate parts of the hash, and both change with the password.
    ''' </summary>
    Private Function CreateIV(ByVal strPassword As String) As Byte()
        Dim chrData() As Char = strPassword.ToCharArray
        Dim intLength As Integer = chrData.GetUpperBound(0)
        Dim bytDataToHash(intLength) As Byte
        For i As Integer = 0 To chrData.GetUpperBound(0)
            bytDataToHash(i) = CByte(Asc(chrData(i)))
        Next
        Using SHA512 As New System.Security.Cryptography.SHA512Managed
            Dim bytResult As Byte() = SHA512.ComputeHash(bytDataToHash)
            Dim bytIV(15) As Byte
            For i As Integer = 32 To 47
                bytIV(i - 32) = bytResult(i)
            Next
            Return bytIV
        End Using
    End Function
    '---------------------------------------------------------------
    'REG
    Private Function Registry_ListDatabases_DB() As String
        On Error Resume Next
        Dim xACT As String = ""
        RXXAnz = 0
        ReDim RXX(RXXAnz)

        Registry_KeyAnz_DB()
        If RAnz > 0 Then
            Dim rln As Integer
            For rln = 1 To RAnz
                Dim xKeys As String
                xKeys = RKeys(rln).rrKey
                If Reg_KeyExists(xKeys) Then
                    Dim regKey As RegistryKey
                    regKey = Registry.CurrentUser.OpenSubKey(xKeys, False)
                    If Not regKey Is Nothing Then
                        Dim xkk As String = regKey.GetValue("App", "")
                        ' The key for these registry values is the 16 characters of DataCryptReg
                        ' starting at offset 4; AppBkp below uses the same slice.
                        Dim xkdb As String = Text_AES_Decodieren(regKey.GetValue("AppDB", ""), DataCryptReg.Substring(4, 16))
                        Debug.Print("KK  " & xkk)
                        Debug.Print("DB  " & xkdb)
                        If File.Exists(xkk & ExeFile) And File.Exists(xkdb & DataFile) Then
                            ' Comparing full executable paths skips database entries registered
                            ' from other program folders.
                            If ExeFolder & ExeFile = xkk & ExeFile Then
                                Dim xkbkp As String = Text_AES_Decodieren(regKey.GetValue("AppBkp", ""), DataCryptReg.Substring(4, 16))
                                Dim xkbkpset As String = regKey.GetValue("AppBkpSet", "")
                                ' An empty AppBkpSet leaves the entry unused. False means backups
                                ' are active, and True turns them off and sets NoBackup.
                                If xkbkpset <> "" Then
                                    If CBool(xkbkpset) = False Then
                                        LabBkp.Text = xkbkp
                                        BackupFolder = xkbkp
                                        xACT = xkbkp
                                        RXXAnz += 1
                                        ReDim Preserve RXX(RXXAnz)
                                        RXX(RXXAnz).AppBkp = xkbkp
                                        DBUser = regKey.GetValue("Name", "")
                                        LabBkpBez.Text = "Vorhandene Backups der Datenbank """ & DBUser & """:"
                                        Debug.Print("DB  " & xkdb)
                                        Datafolder = xkdb
                                    Else
                                        NoBackup = True
                                    End If
                                End If
                            End If
                        End If
                        regKey.Close()
                    End If
                End If
            Next
        End If
        On Error GoTo 0
        Return xACT
    End Function
    ''' <summary>
    ''' Rebuilds RKeys as a one-based list of every subkey under dbopen; RAnz stays 0 when the key
    ''' is missing.
    ''' </summary>
    Private Sub Registry_KeyAnz_DB()

        On Error Resume Next
        Dim RegKey As String = RegistryKey_NORMETO & "dbopen\"
        Dim dbOpenKey As RegistryKey = Registry.CurrentUser.OpenSubKey(RegKey, False)
        RAnz = 0
        ReDim RKeys(RAnz)
        If Not dbOpenKey Is Nothing Then
            Dim xkinK As Integer
            For xkinK = 0 To dbOpenKey.SubKeyCount - 1
                RAnz += 1
                ReDim Preserve RKeys(RAnz)
                RKeys(RAnz).rrKey = RegKey & dbOpenKey.GetSubKeyNames()(xkinK) & "\"
                RKeys(RAnz).rrName = dbOpenKey.GetSubKeyNames()(xkinK)
            Next
            dbOpenKey.Close()
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns False when the key cannot be opened or opening raises an error. An opened key is
    ''' closed again at once.
    ''' </summary>
    Private Function Reg_KeyExists(ByVal RegKey As String) As Boolean
        On Error Resume Next
        Dim xBESt As Boolean = True
        Dim xKey As RegistryKey = Registry.CurrentUser.OpenSubKey(RegKey, False)
        If xKey Is Nothing Or Err.Number > 0 Then
            xBESt = False
        End If
        If Not xKey Is Nothing Then xKey.Close()
        On Error GoTo 0
        Return xBESt
    End Function
    '--------------------------------------
    'Backup
    Private Sub BackupFolderList(ByVal BkpFolder As String)
        On Error Resume Next
        If Directory.Exists(BkpFolder) Then
            FXAnz = 0
            ReDim FX(FXAnz)
            Dim xBpFolder As String = RemBackS(BkpFolder)
            Dim kfdate As String
            Dim dINFOrm As DateTime
            Dim dir_FileInfo As New DirectoryInfo(xBpFolder)
            Dim dir_FileInfos As FileInfo() = dir_FileInfo.GetFiles("*" & BackupFileTyp)
            Dim sglFileInfo As FileInfo
            For Each sglFileInfo In dir_FileInfos
                If Database_Crypt_IsAESFile(40, sglFileInfo.FullName) Then
                    dINFOrm = sglFileInfo.LastWriteTime
                    kfdate = Format(dINFOrm, "dd.MM.yyyy HH:mm")
                    FXAnz += 1
                    ReDim Preserve FX(FXAnz)
                    FX(FXAnz).fName = sglFileInfo.Name
                    FX(FXAnz).fDate = dINFOrm
                End If
            Next
            If FXAnz > 0 Then
                Dim dds(FXAnz) As Date
                Dim rln As Integer
                For rln = 1 To FXAnz
                    dds(rln) = FX(rln).fDate
                Next
                ' Array.Sort orders FX by the parallel dds dates, oldest first. Slot 0 holds the
                ' default date, the earliest possible, so it stays at index 0. Reversing slots
                ' 1..FXAnz then puts the newest first: 1 Mar, 3 Mar, 2 Mar becomes 3 Mar, 2 Mar, 1
                ' Mar.
                Array.Sort(dds, FX)
                Array.Reverse(FX, 1, FXAnz)
                ListBkpV.Items.Clear()
                ListBkpV.BeginUpdate()
                Dim lvi As ListViewItem
                For rln = 1 To FXAnz
                    Dim nnz As String = (ByteToString(FileLen(BackupFolder & FX(rln).fName), True, False))
                    ' The Tag keeps the full file name, but Restore_Start rebuilds the path from
                    ' the shown text plus BackupFileTyp.
                    lvi = New ListViewItem(New String() {FX(rln).fName.Replace(BackupFileTyp, ""), Format(FX(rln).fDate, "dd.MM.yyyy HH:mm"), nnz}, 0)
                    lvi.Tag = FX(rln).fName
                    ListBkpV.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi})
                Next
                ListBkpV.EndUpdate()
                If FXAnz > 0 Then
                    ' A width of -1 sizes each column to its longest item.
                    ListBkpV.Columns(0).Width = -1
                    ListBkpV.Columns(1).Width = -1
                    ListBkpV.Columns(2).Width = -1
                    ListBkpV.Items(0).Selected = True
                    ListBkpV.Items(0).Focused = True
                    ListBkpV.Items(0).EnsureVisible()
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Reads as many leading bytes as CryptBackup has characters and decodes them as UTF-8. Returns
    ''' True only on an exact, nonempty match with no error. A missing file gives False.
    ''' </summary>
    Private Function Database_Crypt_IsAESFile(ByVal FileKenn As Integer, ByVal AesFile As String) As Boolean
        On Error Resume Next
        Dim intext As String
        Dim cTxt As String = CryptBackup
        If File.Exists(AesFile) Then
            'Bytes Lesen
            Dim fInputStream As FileStream = New FileStream(AesFile, FileMode.Open, FileAccess.Read)
            Dim txtToWrite As Byte() = New Byte(cTxt.Length - 1) {}
            fInputStream.Read(txtToWrite, 0, txtToWrite.Length)
            intext = ConvertBytesToStringUTF8(txtToWrite)
            fInputStream.Flush()
            fInputStream.Close()
        Else
            intext = ""
        End If
        If intext <> "" And cTxt <> "" And intext = cTxt And Err.Number = 0 Then
            Database_Crypt_IsAESFile = True
        Else
            Database_Crypt_IsAESFile = False
        End If
        On Error GoTo 0
    End Function
    'RESTORE
    'Select >>> Check Passwort >>> Do Restore
    Private Sub Restore_Start()
        If ResRun = False Then
            ResRun = True
            Form76File = ListBkpV.Items(BKPindex - 1).Text & vbNewLine & ListBkpV.Items(BKPindex - 1).SubItems(1).Text
            Form76.ShowDialog()
            ' Setting the default instance to Nothing makes the next use of Form76 create a fresh
            ' dialog.
            Form76 = Nothing
            If Form76OK = True Then
                Dim xASK As Integer
                xASK = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Wiederherstellung jetzt starten?", "")
                If xASK = NEIN Then
                    BKPindex = 0
                    ResRun = False
                    ButRun.Visible = False
                    Exit Sub
                End If
                ResFolder = TempFolder & "restore\"
                ' The name column had BackupFileTyp removed, so the extension is appended again to
                ' get the file name.
                Database_Restore(BackupFolder & ListBkpV.Items(BKPindex - 1).Text & BackupFileTyp)
            End If
            BKPindex = 0
            ResRun = False
            ButRun.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Decrypts the backup into a temp file, then reads it in a fixed order: a fixed-length tag,
    ''' six integers and three strings that are skipped, a key name kept in Form76KeyName, then six
    ''' file records. The first three records are unpacked into ResFolder; the other three are only
    ''' read past. Live files change only if parsing and writing succeeded and all four target
    ''' folders exist.
    ''' </summary>
    Private Sub Database_Restore(ByVal BpFile As String)
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        On Error Resume Next
        If Directory.Exists(ResFolder) = False Then
            Directory.CreateDirectory(ResFolder)
        End If
        Dim bpTemp As String
        ' A GUID name keeps the decrypted copy from colliding with other files in the temp folder.
        bpTemp = TempFolder & Guid.NewGuid().ToString
        If File.Exists(bpTemp) Then File.Delete(bpTemp)
        Form76KeyName = ""
        ' CryptAesAction_Read is False, so this call decrypts.
        If Database_Crypt(40, DefaultAESPass, CryptAesAction_Read, BpFile, bpTemp) = False Then
            Cursor = Cursors.Default
            MSG_SHOW(Me, 1, 3, 1, "Das Backup """ & GetFileNameOfPath(BpFile) & """ konnte nicht wiederhergestellt werden." & vbNewLine & "Das Format der Datei ist nicht bekannt oder das verwendete Passwort ist nicht korrekt." & vbNewLine & "An Ihrer Datenbank wurden keine Änderungen vorgenommen.", "")
        Else
            Cursor = Cursors.WaitCursor
            Stream_OPEN = New FileStream(bpTemp, FileMode.Open, FileAccess.Read)

            Dim xtFileSNAME As String
            Dim xtFileS As Integer
            Dim xtKenn As String
            ' Only the read position matters for the skipped values. Each call must stay even
            ' though its result is unused, or every later field would be read from the wrong
            ' place.
            xtKenn = OpenID_STR_KENN(Normeto6400Pass.Length)
            xtFileS = OpenID_INT()
            xtFileS = OpenID_INT()
            xtFileS = OpenID_INT()
            xtFileS = OpenID_INT()
            xtFileS = OpenID_INT()
            xtFileS = OpenID_INT()
            xtFileSNAME = OpenID_STR()
            xtFileSNAME = OpenID_STR()
            xtFileSNAME = OpenID_STR()
            Form76KeyName = OpenID_STR()
            Restore_WriteFailed = False
            OpenID_FilebyByte(True, ResFolder)
            OpenID_FilebyByte(True, ResFolder)
            OpenID_FilebyByte(True, ResFolder)
            OpenID_FilebyByte(False, "")
            OpenID_FilebyByte(False, "")
            OpenID_FilebyByte(False, "")
            Stream_OPEN.Flush()
            Stream_OPEN.Close()
            ' xfe counts missing folders; any missing folder stops the restore before any file is
            ' replaced.
            If Err.Number = 0 And Restore_WriteFailed = False Then
                Dim xfe As Integer
                If Directory.Exists(Datafolder) = False Then xfe += 1
                If Directory.Exists(SettingsFolder) = False Then xfe += 1
                If Directory.Exists(BackupFolder) = False Then xfe += 1
                If Directory.Exists(ExeFolder) = False Then xfe += 1
                If xfe = 0 Then
                    Database_Restore_FormClose(BpFile)
                Else
                    MSG_SHOW(Me, 1, 1, 1, "Die Wiederherstellung ist fehlgeschlagen, es wurden keine Dateien geändert!", "")
                End If
            Else
                MSG_SHOW(Me, 1, 1, 1, "Die Wiederherstellung ist fehlgeschlagen, es wurden keine Dateien geändert!", "")
            End If
            Cursor = Cursors.Default
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Ends one running process with the program's name, waits one second, and continues only if no
    ''' such process remains. It then copies back the database file if it was unpacked, CalFile and
    ''' the settings file only when Form76Cal and Form76SET are set, deletes the restore folder and
    ''' records the backup used. On success it restarts the program and closes this form.
    ''' </summary>
    Private Sub Database_Restore_FormClose(ByVal BpFile As String)
        On Error Resume Next
        Dim normetoRun As Boolean
        Dim xCopyErr As Integer
        Dim rprocesses As Process() = Process.GetProcesses()
        Dim rprocess As Process
        ' Only the first matching process is ended; a second instance would still be found below
        ' and stop the restore.
        For Each rprocess In rprocesses
            If rprocess.ProcessName = "normeto" Then
                rprocess.Kill()
                Exit For
            End If
        Next
        System.Threading.Thread.Sleep(1000)
        Dim nprocesses As Process() = Process.GetProcesses()
        For Each nprocess As Process In nprocesses
            If nprocess.ProcessName = "normeto" Then
                normetoRun = True
                Exit For
            End If
        Next

        If normetoRun = False Then
            'Kopieren

            If File.Exists(ResFolder & DataFile) Then
                ' The target is removed first because File.Copy without overwrite fails when the
                ' file already exists.
                SafeDelete(Datafolder & DataFile)
                File.Copy(ResFolder & DataFile, Datafolder & DataFile)
                ' xCopyErr keeps the error code of a failed copy, so success is reported only if
                ' every copy worked.
                If Err.Number <> 0 Then xCopyErr = Err.Number
            End If
            If File.Exists(ResFolder & CalFile) = True And Form76Cal = True Then
                SafeDelete(Datafolder & CalFile)
                File.Copy(ResFolder & CalFile, Datafolder & CalFile)
                If Err.Number <> 0 Then xCopyErr = Err.Number
            End If
            If File.Exists(ResFolder & SettingsFile) = True And Form76SET = True Then
                SafeDelete(SettingsFolder & SettingsFile)
                File.Copy(ResFolder & SettingsFile, SettingsFolder & SettingsFile)
                If Err.Number <> 0 Then xCopyErr = Err.Number
            End If
            SafeDelete_FolderInAll(ResFolder)
            Database_Restore_SaveBkpfile(BpFile)
            If Err.Number = 0 And xCopyErr = 0 Then
                MSG_SHOW(Me, 1, 1, 1, "Die Wiederherstellung wurde erfolgreich abgeschlossen!", "")
                ' Mono finds normeto.exe.config only beside a path with the system's separators.
                OpenDocument((ExeFolder & ExeFile).Replace("\"c, Path.DirectorySeparatorChar), False)
                Close()
            End If
        Else
            MSG_SHOW(Me, 1, 1, 1, "Die Wiederherstellung ist fehlgeschlagen, es wurden keine Dateien geändert!", "")
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Writes a hidden info file into the backup folder holding the full path of the restored
    ''' backup. It contains a 4-byte Integer length, then the path text with no length descriptor,
    ''' because of the False argument.
    ''' </summary>
    Private Function Database_Restore_SaveBkpfile(ByVal BackupSetFile As String) As Boolean
        On Error Resume Next
        Dim bkpFileinfo As String = BackupFolder & "info.xbkp"
        ' Binary mode writes over existing bytes without truncating, so the old file is deleted
        ' first to keep a longer old path from remaining.
        If File.Exists(bkpFileinfo) Then File.Delete(bkpFileinfo)
        Dim fnum As Integer
        fnum = FreeFile()
        FileOpen(fnum, bkpFileinfo, OpenMode.Binary, OpenAccess.Write)
        Dim AESLen As Integer = BackupSetFile.Length
        FilePut(fnum, AESLen)
        FilePut(fnum, BackupSetFile, , False)
        FileClose(fnum)
        File.SetAttributes(bkpFileinfo, FileAttributes.Hidden)
        Database_Restore_SaveBkpfile = True
        On Error GoTo 0
    End Function
    '--------------------------------------
    'TempFolder
    Private Sub TempFolder_START_LOCK()
        On Error Resume Next
        TempFolder_NOWRITE = True
        Dim xtGuid As String = Guid.NewGuid().ToString.ToUpper
        Dim xtGuidFree As String = "{A" & xtGuid.Substring(0, xtGuid.Length - 2) & "L}"
        TempFolder = AddBackS(My.Computer.FileSystem.SpecialDirectories.Temp) & AddBackS(xtGuidFree)
        TempFolder_Lock = TempFolder
        If Not Directory.Exists(TempFolder) Then Directory.CreateDirectory(TempFolder)
        ' If the folder is still missing after 50 ms, creation is tried once more.
        System.Threading.Thread.Sleep(50)
        If Not Directory.Exists(TempFolder) Then Directory.CreateDirectory(TempFolder)
        If Directory.Exists(TempFolder) Then
            If FolderIsReadOnly(TempFolder) = False Then
                Dim xTmpLock As String = TempFolder & "normeto.lock"
                If File.Exists(xTmpLock) Then File.Delete(xTmpLock)
                TempFolder_FREE = FreeFile()
                ' This first open uses LockReadWrite only to write the marker. After closing, the
                ' file is reopened with LockWrite and kept open.
                FileOpen(TempFolder_FREE, xTmpLock, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)
                FilePut(TempFolder_FREE, "Von Adress Little gesperrter Ordner.", , False)
                FileClose(TempFolder_FREE)
                File.SetAttributes(xTmpLock, FileAttributes.Hidden)
                TempFolder_FREE = FreeFile()
                FileOpen(TempFolder_FREE, xTmpLock, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
                TempFolder_NOWRITE = False
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub TempFolder_END_LOCK()
        On Error Resume Next
        ' The held file number is closed first so that the lock file can be deleted along with the
        ' folder.
        If TempFolder_FREE > 0 Then FileClose(TempFolder_FREE)
        SafeDelete_FolderInAll(TempFolder)
        On Error GoTo 0
    End Sub

End Class
