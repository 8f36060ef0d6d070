' Holds the program-wide state of a Windows Forms record manager together with the helpers that
' work on it: public fields that forms read and write to pass values, record structures such as
' DDXX kept in DATA, and functions for images, tree paths, files, numbers, dates, calendar labels,
' colors and menu color tables. Arrays such as DATA, AllTags, CatAdd and the combo lists keep slot
' 0 allocated but unused, hold their count in a separate Integer, and are looped from 1 to that
' count. Many helpers use On Error Resume Next, so a failing statement is skipped and the routine
' ends by returning a default, a resource image or a partial result instead of throwing.
' Record-based routines such as Load_AllTags, Zero_Combo and GetDataByteFile expect DATA and
' DataSumme to be filled first, and several image, calendar and donation helpers read ASet, so the
' settings must be loaded before they run.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Members of a VB module are shared and reachable from any form without qualification; calls
''' written as Grund.AddBackS name the same members.
''' </summary>
Module Grund
    'Öffentliche Objekte
#Region "Öffentliche Grundinfos"

    Public ReadOnly DatumUpdateExeStart As String = "14.06.2025"

    Public ReadOnly Autor As String = "Lukas Vogelsang"

    ''' <summary>
    ''' A single double-quote character, used to wrap paths and arguments in quotes, as in ANF_ALL,
    ''' OpenDocument and OpenDocument_Mark.
    ''' </summary>
    Public ReadOnly ANF As String = Chr(34)

    ''' <summary>
    ''' JA, NEIN, OK and ABBRUCH carry the same numbers as the DialogResult values Yes, No, OK and
    ''' Cancel, so answers stored in MSG.Answer can be compared with either.
    ''' </summary>
    Public ReadOnly JA As Integer = 6
    Public ReadOnly NEIN As Integer = 7
    Public ReadOnly OK As Integer = 1
    Public ReadOnly ABBRUCH As Integer = 2

    Public XUSER As Boolean

    ''' <summary>
    ''' Parameter block for MSG_SHOW: the caller's arguments go into Parent, Button, IcoArt, Focus,
    ''' Info and Title, and the result is read back from Answer after the modal dialog has closed.
    ''' </summary>
    Public Structure MSSS
        Dim Parent As Form
        Dim Button As Integer
        Dim IcoArt As Integer
        Dim Focus As Integer
        Dim Info As String
        Dim Title As String
        Dim Answer As Integer
    End Structure
    ''' <summary>
    ''' There is one shared instance, so a second MSG_SHOW started while a dialog is still open
    ''' overwrites the fields of the first.
    ''' </summary>
    Public MSG As MSSS

    ''' <summary>
    ''' Copies its arguments into MSG, presets Answer to ABBRUCH (2), shows Form92 modally and
    ''' returns MSG.Answer once the dialog has closed. The return value therefore stays 2 unless
    ''' something changes MSG.Answer while Form92 is open; mTitle defaults to an empty string.
    ''' </summary>
    Public Function MSG_SHOW(ByVal mParent As Form, ByVal mButton As Integer, ByVal mIcoArt As Integer, ByVal mFocus As Integer, ByVal mInfo As String, Optional ByVal mTitle As String = "") As Integer
        MSG.Info = mInfo
        MSG.Button = mButton
        MSG.IcoArt = mIcoArt
        MSG.Focus = mFocus
        MSG.Parent = mParent
        MSG.Answer = ABBRUCH 'ESC!!!!!!!
        MSG.Title = mTitle
        Form92.ShowDialog()
        ' Assigning Nothing to the default form instance disposes it, so the next call gets a
        ' fresh Form92 instead of a closed one.
        Form92 = Nothing
        Return MSG.Answer
    End Function

    Public Database_OpenRESULT As Integer
    ''' <summary>
    ''' Zufall_DonateZZZ also compares DataSumme with this constant, so changing it moves the record
    ''' count at which the donation counter starts running.
    ''' </summary>
    Public Const OpenResult_ESC As Integer = 60  'Bei Demo ist es auch #60 - Vergleichen = UNSINN >>> wegen Demo

    Public NormetoDebug As Boolean
    Public Normeto_ExeStringDate As String

    ''' <summary>
    ''' Builds AllTags, the distinct tag strings of all records, from DATA(1..DataSumme).TAGS split
    ''' at each dash, and sets TagsON when at least one record has non-empty TAGS. Duplicate
    ''' detection is a linear, case-sensitive scan of the tags found so far. Example: TAGS
    ''' "Golf-Verein" on one record and "Verein-Chor" on another give AnzTags 3 and, after sorting,
    ''' Chor, Golf and Verein in slots 1 to 3.
    ''' </summary>
    Public Sub Load_AllTags()
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name)
        ' Errors such as a DATA array shorter than DataSumme are skipped statement by statement,
        ' so the tag list can come out partial instead of the call failing.
        On Error Resume Next
        TagsON = False
        ' When DataSumme is 0 the block is skipped entirely: TagsON is False, but AnzTags and
        ' AllTags keep whatever the previous call left.
        If DataSumme > 0 Then
            AnzTags = 0
            ' Resets the list to slot 0 only; slot 0 stays Nothing and real tags start at index 1.
            ReDim AllTags(AnzTags)
            Dim tt, u, i, o As Integer
            For tt = 1 To DataSumme
                If Not DATA(tt).TAGS Is Nothing Then
                    If DATA(tt).TAGS <> "" Then
                        TagsON = True
                        Dim aTAGS() As String = Split(DATA(tt).TAGS, "-")
                        If Not aTAGS Is Nothing Then
                            For u = 0 To UBound(aTAGS)
                                i = 0
                                For o = 1 To AnzTags
                                    ' i works as a found flag: any non-zero value (100) means the
                                    ' tag is already stored and must not be appended again.
                                    If aTAGS(u) = AllTags(o).ToString Then i = 100
                                Next
                                If i = 0 Then
                                    AnzTags += 1
                                    ReDim Preserve AllTags(AnzTags)
                                    AllTags(AnzTags) = aTAGS(u)
                                    Debug.Print(" |" & AllTags(AnzTags) & " (" & DATA(tt).BEZ & ")")
                                End If
                            Next
                        End If
                    End If
                End If
            Next
            ' Array.Sort orders Nothing before every string, so the unused slot 0 stays first and
            ' slots 1 to AnzTags hold the tags in current-culture order.
            If AnzTags > 0 Then Array.Sort(AllTags)
        End If
        On Error GoTo 0
    End Sub

#End Region

    'Öffentliche Variablen
#Region "Öffentliche Variablen"

    ''' <summary>
    ''' OpenDocument starts a web address only while this is True; with it False such a call does
    ''' nothing.
    ''' </summary>
    Public ConnectINet_Status As Boolean
    Public Spender As Boolean
    Public SpenderName As String
    Public SpenderKurz As String
    Public SpenderKeyName As String
    Public IsUpdateEXE As Boolean
    Public PrintON As Boolean
    Public UserCommand As String
    Public DataBaseOpenInMS As String
    Public Dateikennung As String
    Public DataPortable As Boolean
    Public DataPortableLnk As String
    Public DataNetDriveExe As Boolean
    Public DataNetDrive As Boolean
    Public DataNetBkpDrive As Boolean
    Public ExeFolder As String
    Public ExeFile As String
    Public SettingsFolder As String
    Public SettingsFolderInf As String
    Public WinStartupFolder As String
    Public SettingsFile As String
    Public NetWorkFile As String
    Public WinDocFolder As String
    Public WinFotoFolder As String
    Public TempFolder As String
    Public DataFolder As String
    Public DataFile As String
    Public DataCal_Edit As Boolean
    Public CalFile As String
    Public SafeEdit As Boolean
    Public SafeIndex As Integer
    Public SafeKeyIndex As String
    Public DataLastUser As String
    Public InWork As Boolean
    Public DataMax As Integer
    Public DataZugriff As String
    Public DataWhat As Integer
    Public DataFeld As Integer
    Public DataTag As String
    Public DataTXX As Integer
    Public Schreibschutz As Boolean
    Public SchreibschutzForm6 As Boolean
    Public AesOpenForm6 As Boolean
    Public TreeGRA As String
    Public TreeGRP As String
    Public TreePAR As String
    Public TreeLEV As Integer
    Public TreeFOL As Integer
    Public TreeFIL As Integer
    Public Form11Ant As Integer
    Public Form12OK As Boolean
    Public Form14OK As Boolean
    Public Form14Exe As String
    Public Form16OK As Boolean
    Public Form16View As Integer
    Public Form16ColorLeft As Integer
    Public Form19GRA As String
    Public Form19GRP As String
    Public Form19View As Boolean
    Public Form19Ant As Boolean
    Public Form19All As Boolean
    Public Form2Text As String
    Public Form2TextSel As String
    Public Form2TextPos As Integer
    Public Form2Art As Integer
    Public Form2DblRtf As String
    Public Form2View As Boolean
    Public Form2New As String
    Public Form2ListView As Integer
    Public Form2Image As Image
    Public Form20View As Integer
    Public Form20ID As Integer
    Public Form20OK As Boolean
    Public Form21View As Boolean
    Public Form21Data As Boolean
    Public Form21Key As Boolean
    Public Form22View As Integer
    Public Form22Cat As String
    Public Form26OK As Boolean
    Public Form26Multi As Boolean
    Public Form24_Edit As String
    Public Form28OK As Boolean
    Public Form28Left As Integer
    Public Form28Top As Integer
    Public Form28Width As Integer
    Public Form28Height As Integer
    Public Form28Winstate As FormWindowState
    Public Form28FotoByte As Byte()
    Public Form28PixelSet As Boolean
    Public Form28FileName As String
    Public Form29OK As Boolean
    Public Form31OK As Boolean
    Public Form31What As Boolean
    Public Form31Pass As String
    Public Form32SafeKey As String
    Public Form33OK As Boolean
    Public Form33View As Boolean
    Public Form33CatNew As String
    Public Form4View As Boolean
    Public Form4Export As Integer
    Public Form4NumImport As Boolean
    Public Form4FileImport As String
    Public Form4GrpFile As String
    Public Form4MultiVCF As Boolean
    Public Form42OK As Boolean
    Public Form41Typ As Boolean
    Public Form41Data As String
    Public Form41Pos As Boolean
    Public Form60File As String
    Public Form60PassOK As Boolean
    Public Form60ViewImmport As Boolean
    Public Form60USBKeyFile As Boolean
    Public Form60Neustart As Boolean
    Public Form6ON As Boolean
    Public Form6ID As Integer
    ''' <summary>
    ''' Kept as a SecureString; SecureToString turns it into plain text where a String is needed.
    ''' </summary>
    Public Form61Pass As SecureString
    Public Form61PassOK As Boolean
    Public Form7OK As Boolean
    Public Form7SetTab As Integer
    Public Form7SaveSettings As Boolean
    Public Form71Database As String
    Public Form74OK As Boolean
    Public Form76OK As Boolean
    Public Form76File As String
    Public Form76SET As Boolean
    Public Form76Cal As Boolean
    Public Form76Key As Boolean
    Public Form76KeyName As String
    Public Form81_OK As Boolean
    Public Form81_Index As Integer
    Public Form81_View As Boolean
    Public Form81_Date As String
    Public Form81_KEY As String
    Public CalMaxWidth As Integer
    Public CalMinWidth As Integer
    Public Form90Update As Boolean
    Public Form92On As Boolean
    Public Form94Check As Boolean
    Public Form99ON As Boolean
    Public Form99Backupname As String
    Public Form99eTXT As String
    Public Form99Dock As Integer
    Public Form99DockLeft As Integer
    Public Form99DockTop As Integer
    Public Form99Move As Boolean
    Public ANT2 As Boolean
    Public ANT2ListBU As String
    Public ANT20 As Boolean
    Public ANT22 As Boolean
    Public ANT23 As Boolean
    Public ANT24 As Boolean
    Public ANT24B As Boolean
    Public ANT3 As Boolean
    Public ANT4 As Boolean
    Public Ant4All As Boolean
    Public ANT41 As Boolean
    Public ANT44 As Boolean
    Public ANT5 As Integer
    Public ANT51 As Boolean
    Public ANT61 As Boolean
    Public ANT61A As Boolean
    Public ANT62 As Boolean
    Public ANT21 As Boolean
    Public ANT21I As Boolean
    Public ANT71 As Boolean
    Public ANT25 As Boolean
    Public ANT25Time As String
    Public ANT25Bez As String
    Public ANT93Bez As String
    Public AntList As Boolean

    Public BefoSumme As Integer
    Public DataLastDate As String
    Public DataPassUSB As SecureString
    Public DataPassArt As Integer
    Public OLD_NoPassReadOnlyButton As Boolean
    Public DataRegNameA As String
    Public DataRegNameB As String
    Public DataRegNameC As String

    ''' <summary>
    ''' Three parallel sets of 18 numbered fields; the count matches the Feld1 to Feld18 members of
    ''' DDXX.
    ''' </summary>
    Public DataFeldBez1, DataFeldBez2, DataFeldBez3, DataFeldBez4, DataFeldBez5, DataFeldBez6 As String
    Public DataFeldBez7, DataFeldBez8, DataFeldBez9, DataFeldBez10, DataFeldBez11, DataFeldBez12 As String
    Public DataFeldBez13, DataFeldBez14, DataFeldBez15, DataFeldBez16, DataFeldBez17, DataFeldBez18 As String
    Public DataFeldSet1, DataFeldSet2, DataFeldSet3, DataFeldSet4, DataFeldSet5, DataFeldSet6 As Integer
    Public DataFeldSet7, DataFeldSet8, DataFeldSet9, DataFeldSet10, DataFeldSet11, DataFeldSet12 As Integer
    Public DataFeldSet13, DataFeldSet14, DataFeldSet15, DataFeldSet16, DataFeldSet17, DataFeldSet18 As Integer
    Public DataFeldPos1, DataFeldPos2, DataFeldPos3, DataFeldPos4, DataFeldPos5, DataFeldPos6 As Integer
    Public DataFeldPos7, DataFeldPos8, DataFeldPos9, DataFeldPos10, DataFeldPos11, DataFeldPos12 As Integer
    Public DataFeldPos13, DataFeldPos14, DataFeldPos15, DataFeldPos16, DataFeldPos17, DataFeldPos18 As Integer

    ''' <summary>
    ''' Lists filled by the Zero_Combo routines: slot 0 is unused and each Anz field holds the
    ''' highest filled index. Combo6 has no count field and is always sized to 10 by
    ''' Zero_Combo_Termine.
    ''' </summary>
    Public Combo1() As String
    Public Combo1Anz As Integer
    Public Combo4() As String
    Public Combo4Anz As Integer
    Public Combo6() As String
    Public Combo7() As String
    Public Combo7Anz As Integer
    Public Combo8() As String
    Public Combo8Anz As Integer

    Public DataSetFile As String
    Public DataAlrxFile As String
    Public imREG As Integer
    Public imKarte() As RRRR
    Public ImportDefault_CSVfile As String
    Public ImportSafe_CSVfile As String
    Public Image_ExportCsv As Image
    Public Image_ExportVcf As Image
    Public CalStartDate As Date
    Public ImportAllItems As Boolean
    Public DataFolder_FREE As Integer
    Public BackupFolder_FREE As Integer
    Public TempFolder_FREE As Integer
    Public OpenFileNextInstanz As String
    ''' <summary>
    ''' The loaded settings record of type XMLUU. It is a structure, so assigning ASet to another
    ''' variable copies all fields, and changes made to the copy do not reach ASet.
    ''' </summary>
    Public ASet As XMLUU

    Public PLZAnz As Integer
    ''' <summary>
    ''' PLZ runs from 1 to PLZAnz, following the same count-plus-slot-0 convention.
    ''' </summary>
    Public PLZ() As PLZZ
    Public Info_Color As Color
    Public Info_ColorLab As Color
    Public Info_Name As String
    Public Info_Align As Integer
    Public Info_Net As Boolean
    Public TPAnz As Integer
    Public TER() As TERM
    Public CatAlleText As String

    Public SafeImgMyListCount As Integer
    Public SafeImgAnz As Integer
    Public SafeImg() As Image

    Public Form22ImageCount As Integer
    Public ImageCountNull As Integer
    Public ImageCountOpen As Integer
    ''' <summary>
    ''' GetDataSymbol adds 1 to 9 to this base to form a status symbol index, so it has to be set
    ''' before symbols are requested.
    ''' </summary>
    Public ImageCountStart As Integer
    Public ImageCountFolder As Integer

    Public InternetStatus As Boolean
    Public Url_Book As String

#End Region

    'SecureString
#Region "Umwandeln von SecureString <> normalerText"

    ''' <summary>
    ''' Copies the SecureString into unmanaged Unicode memory, builds a managed String from it, and
    ''' zeroes and frees the unmanaged copy in Finally, which runs after the return value has been
    ''' built and also when the conversion throws. Nothing gives an empty string. HH has no effect
    ''' on the result; a positive value is only printed to the debug output.
    ''' </summary>
    Public Function SecureToString(ByVal bsource As SecureString, Optional ByVal HH As Integer = 0) As String
        If HH > 0 Then Debug.Print(HH.ToString)
        If Not bsource Is Nothing Then
            Dim ptr As IntPtr = IntPtr.Zero
            Try
                ptr = Marshal.SecureStringToGlobalAllocUnicode(bsource)
                Return Marshal.PtrToStringUni(ptr)
            Finally
                Marshal.ZeroFreeGlobalAllocUnicode(ptr)
            End Try
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Whitespace-only, empty and Nothing input all return Nothing rather than an empty
    ''' SecureString, so SecureToString of the result gives an empty string and callers test for
    ''' Nothing, not Length 0. Other text is appended character by character, and the SecureString
    ''' is left writable.
    ''' </summary>
    Public Function StringToSecure(ByVal bsource As String) As SecureString
        If String.IsNullOrWhiteSpace(bsource) Then
            Return Nothing
        Else
            Dim result As New SecureString()
            For Each c As Char In bsource
                result.AppendChar(c)
            Next
            Return result
        End If
    End Function
#End Region

    'IMAGE
#Region "Foto resize/Anpassen/Convert/Icons generierung"


    ''' <summary>
    ''' Decodes the photo bytes and, if either side exceeds 800 pixels, scales the picture to fit an
    ''' 800 by 800 box with its aspect ratio kept and re-encodes it as JPEG. Smaller pictures are
    ''' returned as the very same byte array, not re-encoded. If any step failed, including
    ''' decoding, the result is the null_256 resource saved as JPEG.
    ''' </summary>
    Public Function Foto_ResizeAs_TYP(ByVal Normeto_Bild As Byte(), ByVal TTyp As Integer) As Byte()
        On Error Resume Next
        'TTyp - 0 = Normal - NORMETO Ordner 
        'TTyp - 1 = Normal - NORMETO Ordner 

        Dim msOld As New IO.MemoryStream(Normeto_Bild)
        ' Image.FromStream needs its stream to stay open while the image is in use, which is why
        ' msOld is disposed only after oldBild at the end.
        Dim oldBild As Image = Image.FromStream(msOld)
        Dim newW As Integer
        Dim newH As Integer

        ' The box is 800 by 800 for large pictures; otherwise it is a square as wide as the longer
        ' side, so the size test below is false and no scaling happens. Example: 600 by 400 gives
        ' a 600 box and the bytes come back unchanged.
        If oldBild.Width > 800 Or oldBild.Height > 800 Then
            newW = 800
            newH = 800
        Else
            If oldBild.Width >= oldBild.Height Then
                newW = oldBild.Width
                newH = oldBild.Width
            Else
                newW = oldBild.Height
                newH = oldBild.Height
            End If
        End If

        Dim NewImageWidth As Integer = oldBild.Width
        Dim NewImageHeight As Integer = oldBild.Height

        If NewImageWidth > newW Or NewImageHeight > newH Then
            ' HTemp4 is the box ratio (1 for the square box) and HTemp3 the picture ratio. A ratio
            ' at or below the box's means height is the limiting side: 1000 by 2000 gives width
            ' 1000 / (2000 / 800) = 400 and height 800, while 1600 by 1200 (ratio 1.33) gives
            ' height 1200 / (1600 / 800) = 600 and width 800.
            Dim HTemp4 As Single = newW / newH
            Dim HTemp3 As Single = NewImageWidth / NewImageHeight
            ' Both branches of this test apply the same formulas, so the new size depends only on
            ' how HTemp3 compares with HTemp4.
            If NewImageWidth <= newW Or NewImageHeight <= newH Then
                If HTemp3 <= HTemp4 Then
                    NewImageWidth = CInt(NewImageWidth / (NewImageHeight / newH))
                    NewImageHeight = newH
                Else
                    NewImageHeight = CInt(NewImageHeight / (NewImageWidth / newW))
                    NewImageWidth = newW
                End If
            Else
                If HTemp3 <= HTemp4 Then
                    NewImageWidth = CInt(NewImageWidth / (NewImageHeight / newH))
                    NewImageHeight = newH
                Else
                    NewImageHeight = CInt(NewImageHeight / (NewImageWidth / newW))
                    NewImageWidth = newW
                End If
            End If

            Dim bmPhoto As New Bitmap(NewImageWidth, NewImageHeight)
            Using grPhoto As Graphics = Graphics.FromImage(bmPhoto)
                grPhoto.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                grPhoto.DrawImage(oldBild, New Rectangle(0, 0, NewImageWidth, NewImageHeight))
            End Using
            Dim msBild As New IO.MemoryStream
            ' JPEG drops any transparency and uses the encoder's default quality; these bytes
            ' replace the input in the result.
            bmPhoto.Save(msBild, Imaging.ImageFormat.Jpeg)
            Foto_ResizeAs_TYP = msBild.ToArray
            msBild.Close()
            msBild.Dispose()
            bmPhoto.Dispose()
        Else
            Foto_ResizeAs_TYP = Normeto_Bild
        End If

        oldBild.Dispose()
        msOld.Dispose()
        ' Err keeps the first error raised anywhere above, so a failure at any step, even after a
        ' result was assigned, replaces the result with the placeholder picture.
        If Err.Number > 0 Then
            Dim msBild As New IO.MemoryStream
            My.Resources.null_256.Save(msBild, Imaging.ImageFormat.Jpeg)
            Foto_ResizeAs_TYP = msBild.ToArray
            msBild.Close()
            msBild.Dispose()
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Scales an image down to fit an XY_Size square with its aspect ratio kept. The result is not
    ''' padded to a square: with XY_Size 32, a 64 by 48 image has ratio 1.33, above the box ratio 1,
    ''' so its height becomes 48 / (64 / 32) = 24 and the result is 32 by 24. An image that already
    ''' fits is returned as the same object, so disposing the result also disposes the input. If a
    ''' step fails before the result is assigned, Nothing comes back.
    ''' </summary>
    Public Function ImageResizeToIconSize(ByVal PoBitmap As Image, ByVal XY_Size As Integer, Optional ByVal xTrans As Boolean = False) As Image
        On Error Resume Next
        Dim newW As Integer
        Dim newH As Integer
        ' Same box rule as Foto_ResizeAs_TYP, with XY_Size in place of 800.
        If PoBitmap.Width > XY_Size Or PoBitmap.Height > XY_Size Then
            newW = XY_Size
            newH = XY_Size
        Else
            If PoBitmap.Width >= PoBitmap.Height Then
                newW = PoBitmap.Width
                newH = PoBitmap.Width
            Else
                newW = PoBitmap.Height
                newH = PoBitmap.Height
            End If
        End If
        Dim NewImageWidth As Integer = PoBitmap.Width
        Dim NewImageHeight As Integer = PoBitmap.Height
        If NewImageWidth > newW Or NewImageHeight > newH Then
            Dim tftTemp4 As Single = newW / newH
            Dim tftTemp3 As Single = NewImageWidth / NewImageHeight

            If tftTemp3 <= tftTemp4 Then
                NewImageWidth = CType(NewImageWidth / (NewImageHeight / newH), Integer)
                NewImageHeight = newH
            Else
                NewImageHeight = CType(NewImageHeight / (NewImageWidth / newW), Integer)
                NewImageWidth = newW
            End If

            Dim bmPhoto As New Bitmap(NewImageWidth, NewImageHeight)
            Using grPhoto As Graphics = Graphics.FromImage(bmPhoto)

                ' The cleared background, transparent with xTrans and otherwise dark gray in dark
                ' mode or white, shows only where the source has transparent or semi-transparent
                ' pixels, because DrawImage covers the whole target rectangle.
                If xTrans Then
                    grPhoto.Clear(Color.Transparent)
                Else
                    If ASet.f1_DarkMode Then
                        grPhoto.Clear(Color.FromArgb(77, 77, 77))
                    Else
                        grPhoto.Clear(Color.White)
                    End If
                End If

                grPhoto.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                grPhoto.DrawImage(PoBitmap, New Rectangle(0, 0, NewImageWidth, NewImageHeight))
            End Using
            ImageResizeToIconSize = bmPhoto
        Else
            ImageResizeToIconSize = PoBitmap
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Returns the null_128 resource for images whose sides are both 16 pixels or less, and Nothing
    ''' for Nothing input. Any larger image is fitted to a 320 by 320 box on a white or dark-mode
    ''' gray background, and images smaller than the box are scaled up as well. Example: 100 by 50
    ''' has ratio 2, above the box ratio 1, so the height becomes 50 / (100 / 320) = 160 and the
    ''' result is 320 by 160.
    ''' </summary>
    Public Function ImageResizeToPrintSize(ByVal PoBitmap As Image) As Image
        On Error Resume Next
        If Not PoBitmap Is Nothing Then
            ' The placeholder is assigned first, so it stays the result when the size test below
            ' is false or a later step fails before bmPhoto is assigned.
            ImageResizeToPrintSize = My.Resources.null_128
            Dim ImageMaxSize As Integer = 320
            Dim newW As Integer
            Dim newH As Integer
            If PoBitmap.Width > 16 Or PoBitmap.Height > 16 Then
                newW = ImageMaxSize
                newH = ImageMaxSize
            Else
                If PoBitmap.Width >= PoBitmap.Height Then
                    newW = PoBitmap.Width
                    newH = PoBitmap.Width
                Else
                    newW = PoBitmap.Height
                    newH = PoBitmap.Height
                End If
            End If
            Dim NewImageWidth As Integer = PoBitmap.Width
            Dim NewImageHeight As Integer = PoBitmap.Height
            If NewImageWidth > 16 Or NewImageHeight > 16 Then
                Dim tftTemp4 As Single = newW / newH
                Dim tftTemp3 As Single = NewImageWidth / NewImageHeight
                If NewImageWidth <= newW Or NewImageHeight <= newH Then
                    If tftTemp3 <= tftTemp4 Then
                        NewImageWidth = CType(NewImageWidth / (NewImageHeight / newH), Integer)
                        NewImageHeight = newH
                    Else
                        NewImageHeight = CType(NewImageHeight / (NewImageWidth / newW), Integer)
                        NewImageWidth = newW
                    End If
                Else
                    If tftTemp3 <= tftTemp4 Then
                        NewImageWidth = CType(NewImageWidth / (NewImageHeight / newH), Integer)
                        NewImageHeight = newH
                    Else
                        NewImageHeight = CType(NewImageHeight / (NewImageWidth / newW), Integer)
                        NewImageWidth = newW
                    End If
                End If

                Dim bmPhoto As New Bitmap(NewImageWidth, NewImageHeight)
                Using grPhoto As Graphics = Graphics.FromImage(bmPhoto)
                    If ASet.f1_DarkMode Then
                        grPhoto.Clear(Color.FromArgb(77, 77, 77))
                    Else
                        grPhoto.Clear(Color.White)
                    End If
                    grPhoto.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    grPhoto.DrawImage(PoBitmap, New Rectangle(0, 0, NewImageWidth, NewImageHeight))
                End Using
                ImageResizeToPrintSize = bmPhoto
            End If
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Draws the image through a color matrix whose first three rows give each output channel 0.299
    ''' R + 0.587 G + 0.114 B, turning it gray while alpha passes through unchanged. Pure red (255,
    ''' 0, 0) becomes about (76, 76, 76). The result is a new 32-bit ARGB bitmap of the same size;
    ''' on any error the null_256 resource is returned instead.
    ''' </summary>
    Public Function Image_GrayScale(ByVal GImage As Image) As Image
        On Error Resume Next
        Dim ia As New ImageAttributes
        Dim cm As New Imaging.ColorMatrix(New Single()() _
              {New Single() {0.299, 0.299, 0.299, 0, 0},
               New Single() {0.587, 0.587, 0.587, 0, 0},
               New Single() {0.114, 0.114, 0.114, 0, 0},
               New Single() {0, 0, 0, 1, 0},
               New Single() {0, 0, 0, 0, 1}})
        ia.SetColorMatrix(cm)
        Dim GF_Image As Image = New Bitmap(GImage.Width, GImage.Height, PixelFormat.Format32bppArgb)
        Dim grPhoto As Graphics = Graphics.FromImage(GF_Image)
        grPhoto.DrawImage(GImage, New Rectangle(0, 0, GF_Image.Width, GF_Image.Height), 0, 0, GImage.Width, GImage.Height, GraphicsUnit.Pixel, ia)
        grPhoto.Dispose()
        ia.Dispose()
        If Err.Number = 0 Then
            Return GF_Image
        Else
            Return My.Resources.null_256
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Decodes image bytes. The MemoryStream is not closed here, because an image made by
    ''' Image.FromStream needs its stream for its whole lifetime. Nothing or undecodable bytes give
    ''' the null_16_kreuz resource instead.
    ''' </summary>
    Public Function Convert_ByteToImage(ByVal xxxBytes As Byte()) As Image
        On Error Resume Next
        Dim Pfoto As Image = Nothing
        If Not xxxBytes Is Nothing Then Pfoto = Image.FromStream(New MemoryStream(xxxBytes))
        If Err.Number = 0 And Not Pfoto Is Nothing Then
            Convert_ByteToImage = Pfoto
        Else
            Convert_ByteToImage = My.Resources.null_16_kreuz
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Serialises an image to bytes with ImageConverter. If the converter yields Nothing, or any
    ''' statement raised an error, the null_16_kreuz resource is returned as PNG bytes instead.
    ''' </summary>
    Public Function Convert_ImageToByte(ByVal bImage As Image) As Byte()
        On Error Resume Next
        Dim Pimg As New ImageConverter
        Dim Xbyte As Byte() = DirectCast(Pimg.ConvertTo(bImage, GetType(Byte())), Byte())
        If Xbyte Is Nothing = False Then
            Convert_ImageToByte = Xbyte
        Else
            Dim xMem As New IO.MemoryStream
            My.Resources.null_16_kreuz.Save(xMem, ImageFormat.Png)
            Convert_ImageToByte = xMem.ToArray
            xMem.Close()
        End If
        If Err.Number > 0 Then
            Dim xMem As New IO.MemoryStream
            My.Resources.null_16_kreuz.Save(xMem, ImageFormat.Png)
            Convert_ImageToByte = xMem.ToArray
            xMem.Close()
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Makes a menu image showing the icon the system associates with a file name's extension.
    ''' ExtractAssociatedIcon needs an existing file, so a throwaway file called hsFile is written
    ''' into TempFolder first and removed afterwards. TempFolder must end with a backslash because
    ''' the name is appended directly. The null_32 resource is returned when no icon was obtained or
    ''' any step failed.
    ''' </summary>
    Public Function Set_IcoExportMenu(ByVal hsFile As String, Optional ByVal xSize As Integer = 32) As Image
        On Error Resume Next
        Dim IcoSize As Size
        Dim FileIco As Icon
        If Not IO.File.Exists(TempFolder & hsFile) Then
            Dim ff As Integer = FreeFile()
            ' FilePut writes the name string itself as the content; for the icon lookup only the
            ' file's existence and extension matter.
            FileOpen(ff, TempFolder & hsFile, OpenMode.Binary, OpenAccess.Write)
            FilePut(ff, hsFile)
            FileClose(ff)
        End If
        IcoSize = New Size(xSize, xSize)
        ' The Icon constructor with a Size picks the icon image closest to that size, and the
        ' bitmap below then redraws it to exactly xSize by xSize.
        FileIco = New Icon(Icon.ExtractAssociatedIcon(TempFolder & hsFile), IcoSize)
        If Not FileIco Is Nothing Then
            Dim IcoImage As Image = FileIco.ToBitmap
            Dim bmIco As New Bitmap(xSize, xSize)
            Using grIco As Graphics = Graphics.FromImage(bmIco)
                grIco.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                grIco.DrawImage(IcoImage, 0, 0, xSize, xSize)
            End Using
            Set_IcoExportMenu = bmIco
        Else
            Set_IcoExportMenu = My.Resources.null_32
        End If
        ' The file is deleted whether this call created it or it was already there, so TempFolder
        ' should hold no file of that name that needs to survive.
        If IO.File.Exists(TempFolder & hsFile) Then IO.File.Delete(TempFolder & hsFile)
        If Err.Number > 0 Then Set_IcoExportMenu = My.Resources.null_32
        On Error GoTo 0
    End Function

#End Region

    'TREE Node
#Region "Tree - Routinen / Folder Get -Add -Path"

    ''' <summary>
    ''' Maps full node keys, ROOTKEY followed by a relative path with trailing backslash, to
    ''' TreeNode objects; NodeHash_Exist looks keys up here.
    ''' </summary>
    Public TreekeysHash As New System.Collections.Hashtable

    ''' <summary>
    ''' Turns a path under ROOTBEZ into the relative form used for tree keys, always ending in a
    ''' backslash. Example: "Datenbank\Büro\Team" gives tx 10 and pt 19, so Substring(10, 9) yields
    ''' "Büro\Team" and the result is "Büro\Team\". The root itself gives an empty string, and a
    ''' path not starting with ROOTBEZ comes back with just a backslash appended. The prefix test is
    ''' case-sensitive.
    ''' </summary>
    Public Function Tree_NoBez(ByVal sKey As String, Optional ByVal xDebug As Boolean = False) As String
        On Error Resume Next
        Dim pt, tx As Integer
        Dim sHole As String
        sHole = Grund.AddBackS(sKey)
        tx = ROOTBEZ.Length
        ' pt uses the original length, so a key that already ends in a backslash keeps it in the
        ' substring and AddBackS then leaves it as it is.
        pt = sKey.Length
        Dim tname As String = ""
        If sHole.StartsWith(ROOTBEZ) Then
            If pt > tx Then
                tname = Grund.AddBackS(sHole.Substring(tx, pt - tx))
            End If
        End If
        If tname <> "" Then
            Tree_NoBez = tname
        Else
            If sHole = ROOTBEZ Then
                Tree_NoBez = ""
            Else
                Tree_NoBez = sHole
            End If
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Looks up ROOTKEY &amp; relative path &amp; optional child name, with a trailing backslash.
    ''' "Datenbank\Familie" with zBez "Kinder" gives "NORMETO\Familie\Kinder\". Keys must be stored in
    ''' this exact form.
    ''' </summary>
    Public Function NodeHash_Exist(ByVal zPath As String, ByVal zBez As String) As Boolean
        On Error Resume Next
        Dim SerachFullPath As String
        If zBez <> "" Then
            SerachFullPath = Tree_NoBez(zPath) & Grund.AddBackS(zBez)
        Else
            SerachFullPath = Tree_NoBez(zPath)
        End If
        Dim trn As TreeNode
        NodeHash_Exist = False
        ' Hashtable.Item returns Nothing for a missing key instead of throwing, so the Nothing
        ' test is what decides the result.
        trn = TreekeysHash.Item(ROOTKEY & SerachFullPath)
        If Not trn Is Nothing And Err.Number = 0 Then
            NodeHash_Exist = True
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Returns the index of the first record whose BEZ equals DataBez ignoring case, or 0 when
    ''' DataBez is empty or nothing matches. Records with an empty BEZ are skipped, and since
    ''' records start at index 1, callers can treat 0 as not found.
    ''' </summary>
    Public Function DataExists_VCardID(ByVal DataBez As String) As Integer
        On Error Resume Next
        DataExists_VCardID = 0
        If DataBez <> "" Then
            Dim qq As Integer
            For qq = 1 To DataSumme
                If DATA(qq).BEZ <> "" Then
                    If DATA(qq).BEZ.ToLower = DataBez.ToLower Then DataExists_VCardID = qq : Exit For
                End If
            Next
        End If
        On Error GoTo 0
    End Function


    ''' <summary>
    ''' Returns the parent of a path, with a trailing backslash, by dropping the last segment:
    ''' "A\B\C\" becomes "A\B\", and a single segment such as "A" gives an empty string. Because
    ''' RemBackS keeps the trailing backslash of strings of three characters or fewer, an input like
    ''' "A\" splits into "A" and an empty segment and comes back as "A\".
    ''' </summary>
    Public Function NodeGetShortPath(ByVal bigPath As String) As String
        On Error Resume Next
        If bigPath = "" Then Return ""
        Dim tsTemp() As String = Split(Grund.RemBackS(bigPath), "\")
        If tsTemp.Length - 1 > 0 Then
            Dim i As Integer
            Dim rName As String = ""
            For i = 0 To UBound(tsTemp) - 1
                rName &= Grund.AddBackS(tsTemp(i))
            Next
            Return Grund.AddBackS(rName)
        Else
            Return ""
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Linear scan of TreeU(1 to TAnz) comparing GrpFullPath with each node's FullPath after
    ''' Tree_NoBez, so GrpFullPath must already be in that relative form with a trailing backslash;
    ''' the comparison is case-sensitive. GrpID stays 0 when no node matches.
    ''' </summary>
    Public Function GRP_Exists(ByVal GrpFullPath As String) As Boolean
        Dim i, GrpID As Integer
        For i = 1 To TAnz
            If GrpFullPath = Tree_NoBez(TreeU(i).FullPath) Then GrpID = i : Exit For
        Next
        If GrpID = 0 Then Return False Else Return True
    End Function

#End Region

    'Donaten
#Region "Acrob & Donate"

    Private DonateRnd As Integer
    Private DonateZZ As Integer
    ''' <summary>
    ''' Counts calls made while the database holds more than OpenResult_ESC records and f1_Startup
    ''' exceeds 50, and shows Form18 modally when the count reaches DonateRnd. DonateRnd starts at 0
    ''' while the counter is at least 1 after its first increment, so Form18 can only appear after
    ''' Zufall_DonateRND has set a threshold; that routine also restarts the count.
    ''' </summary>
    Public Sub Zufall_DonateZZZ()
        If DataSumme > OpenResult_ESC And ASet.f1_Startup > 50 Then  'darf nicht unmittelbar zum Systemstart aufgehen
            DonateZZ += 1
            Debug.Print(" |DonateZZ " & DonateZZ)
            If DonateZZ = DonateRnd Then
                Zufall_DonateRND()
                Form18.ShowDialog()
                Form18 = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restarts the call counter and picks the next threshold, alternating between two ranges by
    ''' toggling ASet.f18_DonateRndZZ on every call. Random.Next excludes its upper bound, so the
    ''' threshold is 20 to 29 on one call and 31 to 39 on the next. Randomize seeds only the VB Rnd
    ''' function and has no effect on the System.Random instance used here.
    ''' </summary>
    Public Sub Zufall_DonateRND()
        Dim rnd As New Random
        Randomize()
        DonateZZ = 0
        If ASet.f18_DonateRndZZ = 0 Then
            ASet.f18_DonateRndZZ = 1
        Else
            ASet.f18_DonateRndZZ = 0
        End If
        If ASet.f18_DonateRndZZ = 0 Then
            DonateRnd = rnd.Next(20, 30)
            Debug.Print(" |DonateRND 1 " & DonateRnd)
        Else
            DonateRnd = rnd.Next(31, 40)
            Debug.Print(" |DonateRND 2 " & DonateRnd)
        End If
    End Sub

#End Region

    'SYMBOLS etc
#Region "Get saveLevel Symbol etc."

    ''' <summary>
    ''' Maps the password state to a level code. Without a password, DataPassPP being Nothing or
    ''' empty, the code is S5. With PassC 0, the AES-256 setting together with a password of 8 or
    ''' more characters gives S1 when SecurePP is set and a USB file is configured, otherwise S2; a
    ''' shorter password or AES off gives S3. PassC 1 gives S4 and any other value S5.
    ''' </summary>
    Public Function Get_SaveLevelString(ByVal PassC As Integer) As String
        If SecureToString(DataPassPP) <> "" Then
            Select Case PassC
                Case 0
                    ' And does not short-circuit in VB, so DataPassPP.Length is read even when AES
                    ' is off; DataPassPP is known to be non-empty at this point.
                    If ASet.f7_chkAES256 And DataPassPP.Length > 7 Then
                        If SecurePP IsNot Nothing And ASet.f7_DataUSBFile <> "" Then
                            Get_SaveLevelString = "S1"
                        Else
                            Get_SaveLevelString = "S2"
                        End If
                    Else
                        Get_SaveLevelString = "S3"
                    End If
                Case 1
                    Get_SaveLevelString = "S4"
                Case Else
                    Get_SaveLevelString = "S5"
            End Select
        Else
            Get_SaveLevelString = "S5"
        End If
    End Function

    Public Sub Form6_Shutdown()
        ' Opacity is a fraction from 0 to 1 and the value 100 is clamped to 1, so Form1 is made
        ' fully opaque whether or not Form6 was open.
        Form1.Opacity = 100
        If Form6ON = True Then
            Form6 = Nothing
            Form6.Close()
            Form1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Counts the files matching *.abkp directly in ASet.f7_BackupFolder, without subfolders, when
    ''' that folder exists and f7_BackNO is not set; otherwise, or on any error, the count is 0. The
    ''' pattern is written out here, so changing BackupFileTyp does not change what is counted.
    ''' </summary>
    Public Function BackupFileAnz() As Integer
        On Error Resume Next
        Dim anz As Integer
        If IO.Directory.Exists(ASet.f7_BackupFolder) = True And ASet.f7_BackNO = False Then
            Dim qFolder As String = RemBackS(ASet.f7_BackupFolder)
            Dim mFolder As New IO.DirectoryInfo(qFolder)
            For Each DateiN As IO.FileInfo In mFolder.GetFiles("*.abkp")
                anz += 1
            Next
        End If
        If Err.Number > 0 Then
            BackupFileAnz = 0
        Else
            BackupFileAnz = anz
        End If
        Debug.Print(" |BackupFileAnz " & BackupFileAnz)
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Reads the pixel of PB.Image at bPoint when the point lies within 1..PB.Width and
    ''' 1..PB.Height, which are the bounds of the control, not of the image. Any error, such as a
    ''' point past the image's edge or no image, returns gray (50, 50, 50) in dark mode or (229,
    ''' 229, 229) otherwise, because the second error test overrides the Black set just before. A
    ''' point outside the bounds returns an empty Color, since nothing is assigned.
    ''' </summary>
    Public Function GetColorFromBitmap(ByVal PB As PictureBox, ByRef bPoint As Point) As Color
        On Error Resume Next
        'Color.Transparent Damit kann man Fehler erzeugen
        Dim ColorIm As Color
        If bPoint.X > 0 And bPoint.X <= PB.Width And bPoint.Y > 0 And bPoint.Y <= PB.Height Then
            Dim bmpTemp As Bitmap = PB.Image
            ColorIm = bmpTemp.GetPixel(bPoint.X, bPoint.Y)
            If Err.Number > 0 Then
                GetColorFromBitmap = Color.Black
            Else
                GetColorFromBitmap = ColorIm
            End If
        End If
        If Err.Number > 0 Then
            If ASet.f1_DarkMode Then
                ColorIm = Color.FromArgb(50, 50, 50)
            Else
                ColorIm = Color.FromArgb(229, 229, 229)
            End If
            GetColorFromBitmap = ColorIm
        End If
        On Error GoTo 0
    End Function


    Public CatAnz As Integer
    Public CatAdd() As String

    ''' <summary>
    ''' Rebuilds CatAdd as the distinct non-empty sCat values of Safe(1 to sAnz) in sorted order,
    ''' with CatAnz as their count; duplicates are found by exact, case-sensitive comparison. With
    ''' sAnz 0 the list is just emptied, and any error also resets it to empty instead of leaving it
    ''' half built.
    ''' </summary>
    Public Sub Cat_ListRefresh()
        On Error Resume Next
        Dim i, i1, KXE, KYE As Integer
        Dim KCC() As String
        CatAnz = 0
        ReDim CatAdd(CatAnz)
        If sAnz > 0 Then
            For i = 1 To sAnz
                If Safe(i).sCat <> "" Then
                    KXE = 0
                    For i1 = 1 To CatAnz
                        If Safe(i).sCat = CatAdd(i1) And CatAdd(i1) <> "" Then KXE = i : Exit For
                    Next
                    If KXE = 0 Then
                        CatAnz += 1
                        ReDim Preserve CatAdd(CatAnz)
                        CatAdd(CatAnz) = Safe(i).sCat
                    End If
                End If
            Next
            ' KCC copies the categories to serve as sort keys; Array.Sort with keys and items
            ' reorders CatAdd in step with it. Slot 0 holds Nothing in both arrays and sorts
            ' first, so the categories stay in slots 1 to CatAnz.
            ReDim KCC(CatAnz)
            For KYE = 1 To CatAnz
                KCC(KYE) = CatAdd(KYE)
            Next
            Array.Sort(KCC, CatAdd)
        End If
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name & " - " & CatAnz)
        If Err.Number > 0 Then
            CatAnz = 0
            ReDim CatAdd(CatAnz)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Chooses an image index for record WWE(sIndex): 47 when its GRA starts with "Papierkorb\",
    ''' otherwise ImageCountStart plus 2 to 9 for the known STA names and plus 1 for any other or
    ''' empty STA. Example: with ImageCountStart 50, STA "Blau" gives 57. Names match
    ''' case-sensitively. An error, such as sIndex outside the array or GRA being Nothing, gives 39.
    ''' </summary>
    Public Function GetDataSymbol(ByVal WWE() As DDXX, ByVal sIndex As Integer) As Integer
        On Error Resume Next
        Dim SymbolIndex As Integer
        If WWE(sIndex).GRA.StartsWith("Papierkorb\") Then
            SymbolIndex = 47
        Else
            SymbolIndex = 2
            Select Case WWE(sIndex).STA
                Case "Rot" : SymbolIndex = ImageCountStart + 2
                Case "Gelb" : SymbolIndex = ImageCountStart + 3
                Case "Grün" : SymbolIndex = ImageCountStart + 4
                Case "Violett" : SymbolIndex = ImageCountStart + 5
                Case "Orange" : SymbolIndex = ImageCountStart + 6
                Case "Blau" : SymbolIndex = ImageCountStart + 7
                Case "Eisblau" : SymbolIndex = ImageCountStart + 8
                Case "Beige" : SymbolIndex = ImageCountStart + 9
                Case Else : SymbolIndex = ImageCountStart + 1
            End Select
        End If
        If Err.Number = 0 Then
            GetDataSymbol = SymbolIndex
        Else
            GetDataSymbol = 39
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Estimates the stored size of record ID: the character length of every non-empty string
    ''' field, the element count of FotoBytes and the Length of the SecureString fields, plus 4 for
    ''' each counted field. Twelve entries are added to the field count whatever the record holds.
    ''' Example: a record whose only filled field is BEZ "Anna" gives 4 + (1 + 12) * 4 = 56. IDs
    ''' outside 1 to DataSumme give 0.
    ''' </summary>
    Public Function GetDataByteFile(ByVal ID As Integer) As Integer
        On Error Resume Next
        Dim ByteSum, FieldCount As Integer
        If ID > 0 And ID <= DataSumme Then
            ' In a single-line If every statement after Then, including the one after the colon,
            ' runs only when the condition holds, so a field adds to both totals or to neither.
            If DATA(ID).BEZ <> "" Then ByteSum += DATA(ID).BEZ.Length : FieldCount += 1
            If DATA(ID).DAT <> "" Then ByteSum += DATA(ID).DAT.Length : FieldCount += 1
            If DATA(ID).GRP <> "" Then ByteSum += DATA(ID).GRP.Length : FieldCount += 1
            If DATA(ID).GRA <> "" Then ByteSum += DATA(ID).GRA.Length : FieldCount += 1
            If DATA(ID).USE <> "" Then ByteSum += DATA(ID).USE.Length : FieldCount += 1
            If DATA(ID).STA <> "" Then ByteSum += DATA(ID).STA.Length : FieldCount += 1
            If DATA(ID).GRE <> "" Then ByteSum += DATA(ID).GRE.Length : FieldCount += 1
            If DATA(ID).KEY <> "" Then ByteSum += DATA(ID).KEY.Length : FieldCount += 1
            ' This and the other bare FieldCount additions below add 12 in total for every record,
            ' independent of its content.
            FieldCount += 1
            If DATA(ID).Anrede <> "" Then ByteSum += DATA(ID).Anrede.Length : FieldCount += 1
            If DATA(ID).Nachname <> "" Then ByteSum += DATA(ID).Nachname.Length : FieldCount += 1
            If DATA(ID).Vorname <> "" Then ByteSum += DATA(ID).Vorname.Length : FieldCount += 1
            If DATA(ID).Ortsteil <> "" Then ByteSum += DATA(ID).Ortsteil.Length : FieldCount += 1
            If DATA(ID).StrasseNr <> "" Then ByteSum += DATA(ID).StrasseNr.Length : FieldCount += 1
            If DATA(ID).PLZ_Wohnort <> "" Then ByteSum += DATA(ID).PLZ_Wohnort.Length : FieldCount += 1
            If DATA(ID).Wohnort <> "" Then ByteSum += DATA(ID).Wohnort.Length : FieldCount += 1
            If DATA(ID).Region <> "" Then ByteSum += DATA(ID).Region.Length : FieldCount += 1
            If DATA(ID).PlusCode <> "" Then ByteSum += DATA(ID).PlusCode.Length : FieldCount += 1
            Dim i As Integer
            If DATA(ID).iLNK > 0 Then
                For i = 1 To DATA(ID).iLNK
                    ' Links add both Whois and Name, while the phone, mobile, mail and web lists
                    ' below add only Whois.
                    If DATA(ID).ILINK(i).Whois <> "" Then ByteSum += DATA(ID).ILINK(i).Whois.Length : FieldCount += 1
                    If DATA(ID).ILINK(i).Name <> "" Then ByteSum += DATA(ID).ILINK(i).Name.Length : FieldCount += 1
                Next
            End If
            FieldCount += 1
            If DATA(ID).DatOrdner <> "" Then ByteSum += DATA(ID).DatOrdner.Length : FieldCount += 1
            If DATA(ID).TAGS <> "" Then ByteSum += DATA(ID).TAGS.Length : FieldCount += 1
            If DATA(ID).pTANZ > 0 Then
                For i = 1 To DATA(ID).pTANZ
                    If DATA(ID).pPTelefon(i).Whois <> "" Then ByteSum += DATA(ID).pPTelefon(i).Whois.Length : FieldCount += 1
                Next
            End If
            If DATA(ID).pMANZ > 0 Then
                For i = 1 To DATA(ID).pMANZ
                    If DATA(ID).pPMobil(i).Whois <> "" Then ByteSum += DATA(ID).pPMobil(i).Whois.Length : FieldCount += 1
                Next
            End If
            If DATA(ID).pEANZ > 0 Then
                For i = 1 To DATA(ID).pEANZ
                    If DATA(ID).pPEMail(i).Whois <> "" Then ByteSum += DATA(ID).pPEMail(i).Whois.Length : FieldCount += 1
                Next
            End If
            If DATA(ID).pWANZ > 0 Then
                For i = 1 To DATA(ID).pWANZ
                    If DATA(ID).pPWeb(i).Whois <> "" Then ByteSum += DATA(ID).pPWeb(i).Whois.Length : FieldCount += 1
                Next
            End If
            If DATA(ID).pFax <> "" Then ByteSum += DATA(ID).pFax.Length : FieldCount += 1
            FieldCount += 4
            If DATA(ID).gFirma <> "" Then ByteSum += DATA(ID).gFirma.Length : FieldCount += 1
            If DATA(ID).gAbteilung <> "" Then ByteSum += DATA(ID).gAbteilung.Length : FieldCount += 1
            If DATA(ID).gStrasseNr <> "" Then ByteSum += DATA(ID).gStrasseNr.Length : FieldCount += 1
            If DATA(ID).gPost <> "" Then ByteSum += DATA(ID).gPost.Length : FieldCount += 1
            If DATA(ID).gPLZ <> "" Then ByteSum += DATA(ID).gPLZ.Length : FieldCount += 1
            If DATA(ID).gORT <> "" Then ByteSum += DATA(ID).gORT.Length : FieldCount += 1
            If DATA(ID).gTANZ > 0 Then
                For i = 1 To DATA(ID).gTANZ
                    If DATA(ID).gGTelefon(i).Whois <> "" Then ByteSum += DATA(ID).gGTelefon(i).Whois.Length : FieldCount += 1
                Next
            End If
            If DATA(ID).gMANZ > 0 Then
                For i = 1 To DATA(ID).gMANZ
                    If DATA(ID).gGMobil(i).Whois <> "" Then ByteSum += DATA(ID).gGMobil(i).Whois.Length : FieldCount += 1
                Next
            End If
            If DATA(ID).gEANZ > 0 Then
                For i = 1 To DATA(ID).gEANZ
                    If DATA(ID).gGEmail(i).Whois <> "" Then ByteSum += DATA(ID).gGEmail(i).Whois.Length : FieldCount += 1
                Next
            End If
            If DATA(ID).gWANZ > 0 Then
                For i = 1 To DATA(ID).gWANZ
                    If DATA(ID).gGWEB(i).Whois <> "" Then ByteSum += DATA(ID).gGWEB(i).Whois.Length : FieldCount += 1
                Next
            End If
            If DATA(ID).gFax <> "" Then ByteSum += DATA(ID).gFax.Length : FieldCount += 1
            FieldCount += 4
            If DATA(ID).FotoName <> "" Then ByteSum += DATA(ID).FotoName.Length : FieldCount += 1
            If DATA(ID).FotoOrgDate <> "" Then ByteSum += DATA(ID).FotoOrgDate.Length : FieldCount += 1
            If DATA(ID).FotoDateEdit <> "" Then ByteSum += DATA(ID).FotoDateEdit.Length : FieldCount += 1
            If DATA(ID).FotoOrgFile <> "" Then ByteSum += DATA(ID).FotoOrgFile.Length : FieldCount += 1
            ' FotoBytes adds its byte count and the bank SecureStrings below add their character
            ' Length; fields that are Nothing add nothing.
            If Not DATA(ID).FotoBytes Is Nothing Then ByteSum += DATA(ID).FotoBytes.Length : FieldCount += 1
            FieldCount += 1
            FieldCount += 1
            If DATA(ID).Bank <> "" Then ByteSum += DATA(ID).Bank.Length : FieldCount += 1
            If Not DATA(ID).IBAN Is Nothing Then ByteSum += DATA(ID).IBAN.Length : FieldCount += 1
            If Not DATA(ID).BIC Is Nothing Then ByteSum += DATA(ID).BIC.Length : FieldCount += 1
            If DATA(ID).Mandat <> "" Then ByteSum += DATA(ID).Mandat.Length : FieldCount += 1
            If Not DATA(ID).BLZ Is Nothing Then ByteSum += DATA(ID).BLZ.Length : FieldCount += 1
            If Not DATA(ID).Konto Is Nothing Then ByteSum += DATA(ID).Konto.Length : FieldCount += 1
            If DATA(ID).Bemerkung <> "" Then ByteSum += DATA(ID).Bemerkung.Length : FieldCount += 1
            If DATA(ID).TodesTag <> "" Then ByteSum += DATA(ID).TodesTag.Length : FieldCount += 1
            If DATA(ID).Geburtstag <> "" Then ByteSum += DATA(ID).Geburtstag.Length : FieldCount += 1
            If DATA(ID).Geburtsname <> "" Then ByteSum += DATA(ID).Geburtsname.Length : FieldCount += 1
            If DATA(ID).Geburtsort <> "" Then ByteSum += DATA(ID).Geburtsort.Length : FieldCount += 1
            If DATA(ID).Geschlecht <> "" Then ByteSum += DATA(ID).Geschlecht.Length : FieldCount += 1
            If DATA(ID).GebChkOFF <> "" Then ByteSum += DATA(ID).GebChkOFF.Length : FieldCount += 1
            If DATA(ID).Feld1 <> "" Then ByteSum += DATA(ID).Feld1.Length : FieldCount += 1
            If DATA(ID).Feld2 <> "" Then ByteSum += DATA(ID).Feld2.Length : FieldCount += 1
            If DATA(ID).Feld3 <> "" Then ByteSum += DATA(ID).Feld3.Length : FieldCount += 1
            If DATA(ID).Feld4 <> "" Then ByteSum += DATA(ID).Feld4.Length : FieldCount += 1
            If DATA(ID).Feld5 <> "" Then ByteSum += DATA(ID).Feld5.Length : FieldCount += 1
            If DATA(ID).Feld6 <> "" Then ByteSum += DATA(ID).Feld6.Length : FieldCount += 1
            If DATA(ID).Feld7 <> "" Then ByteSum += DATA(ID).Feld7.Length : FieldCount += 1
            If DATA(ID).Feld8 <> "" Then ByteSum += DATA(ID).Feld8.Length : FieldCount += 1
            If DATA(ID).Feld9 <> "" Then ByteSum += DATA(ID).Feld9.Length : FieldCount += 1
            If DATA(ID).Feld10 <> "" Then ByteSum += DATA(ID).Feld10.Length : FieldCount += 1
            If DATA(ID).Feld11 <> "" Then ByteSum += DATA(ID).Feld11.Length : FieldCount += 1
            If DATA(ID).Feld12 <> "" Then ByteSum += DATA(ID).Feld12.Length : FieldCount += 1
            If DATA(ID).Feld13 <> "" Then ByteSum += DATA(ID).Feld13.Length : FieldCount += 1
            If DATA(ID).Feld14 <> "" Then ByteSum += DATA(ID).Feld14.Length : FieldCount += 1
            If DATA(ID).Feld15 <> "" Then ByteSum += DATA(ID).Feld15.Length : FieldCount += 1
            If DATA(ID).Feld16 <> "" Then ByteSum += DATA(ID).Feld16.Length : FieldCount += 1
            If DATA(ID).Feld17 <> "" Then ByteSum += DATA(ID).Feld17.Length : FieldCount += 1
            If DATA(ID).Feld18 <> "" Then ByteSum += DATA(ID).Feld18.Length : FieldCount += 1
            GetDataByteFile = ByteSum + FieldCount * 4
        Else
            GetDataByteFile = 0
        End If
        ' Because each failing statement is skipped, an error leaves a partial sum as the result;
        ' it is only reported to the debug output.
        If Err.Number > 0 Then Debug.Print(" |GetDataByteFile - FEHLER!")
        On Error GoTo 0
    End Function

#End Region

    'Zahlen / Datum
#Region "Zahlen / Datum / Alter / Sternzeichen"

    ''' <summary>
    ''' Wraps text in double quotes; an empty string or Nothing gives an empty string without
    ''' quotes, so an empty argument vanishes instead of becoming a pair of quotes.
    ''' </summary>
    Public Function ANF_ALL(ByVal AnfString As String) As String
        If AnfString <> "" Then Return ANF & AnfString & ANF Else Return ""
    End Function

    ''' <summary>
    ''' True only for a non-empty string made entirely of the ASCII digits 0 to 9: "0042" passes,
    ''' while "-5", "1.5" and " 7" are rejected by the digit loop even where IsNumeric accepts them.
    ''' The value is never converted, so very long digit strings still pass.
    ''' </summary>
    Public Function IsZahl(ByVal Checkzahl As String) As Boolean
        On Error Resume Next
        If Checkzahl Is Nothing Then Return False
        If Checkzahl.Length = 0 Then Return False
        If Not IsNumeric(Checkzahl) Then Return False
        Dim i As Integer
        For i = 0 To Checkzahl.Length - 1
            If Not "0123456789".Contains(CStr(Checkzahl(i))) Then Return False
        Next
        Return True
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' True when some record's BEZ equals DataFullPath ignoring case. With NotIndex set, that
    ''' record is left out of the comparison, so a record is not reported as a duplicate of itself.
    ''' An empty DataFullPath always gives False.
    ''' </summary>
    Public Function Data_Exists(ByVal DataFullPath As String, Optional ByVal NotIndex As Integer = 0) As Boolean
        On Error Resume Next
        Data_Exists = False
        If DataFullPath <> "" Then
            Dim i As Integer
            If NotIndex = 0 Then
                For i = 1 To DataSumme
                    If DATA(i).BEZ.ToLower = DataFullPath.ToLower Then Data_Exists = True : Exit For
                Next
            Else
                For i = 1 To DataSumme
                    If DATA(i).BEZ.ToLower = DataFullPath.ToLower And Not i = NotIndex Then Data_Exists = True : Exit For
                Next
            End If
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Week number of Datum under the current culture's week rule and first day of week.
    ''' GetWeekOfYear counts weeks inside the date's own year, so the last days of a year can come
    ''' out as week 53; when the date one week later already lies in week 2, the date is reported as
    ''' week 1 instead, matching the new year's count.
    ''' </summary>
    Public Function DatumToKWInt(ByVal Datum As Date) As Integer
        ' A CultureInfo built from the current culture's name supplies both the week rule and the
        ' first weekday, so results differ between cultures, for instance Sunday-first against
        ' Monday-first.
        Dim CultInfo As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)
        If CultInfo.Calendar.GetWeekOfYear(Datum.AddDays(7), CultInfo.DateTimeFormat.CalendarWeekRule, CultInfo.DateTimeFormat.FirstDayOfWeek) = 2 Then
            Return 1
        Else
            Return CultInfo.Calendar.GetWeekOfYear(Datum, CultInfo.DateTimeFormat.CalendarWeekRule, CultInfo.DateTimeFormat.FirstDayOfWeek)
        End If
    End Function

    ''' <summary>
    ''' Expects a "dd.MM" start and returns the zodiac sign name. Month and day digits are joined
    ''' behind a leading 1, which keeps a leading zero of the month, into a five-digit number read
    ''' as 1MMdd: month digits 08 and day digits 15 give 10815, inside 10723 to 10823, so the result
    ''' is "Löwe". Anything not matched, including the gap 10220 to 10320, falls to "Fische".
    ''' Non-digit text there makes CInt throw, and there is no handler here.
    ''' </summary>
    Public Function GetSternZ(ByVal GebDateZ As String) As String
        If GebDateZ <> "" Then
            Dim SternInt As Integer = CInt("1" & Mid(GebDateZ, 4, 2) & Mid(GebDateZ, 1, 2))
            Select Case SternInt
                Case 10321 To 10420 : Return "Widder"
                Case 10421 To 10520 : Return "Stier"
                Case 10521 To 10621 : Return "Zwillinge"
                Case 10622 To 10722 : Return "Krebs"
                Case 10723 To 10823 : Return "Löwe"
                Case 10824 To 10923 : Return "Jungfrau"
                Case 10924 To 11023 : Return "Waage"
                Case 11024 To 11122 : Return "Skorpion"
                Case 11123 To 11221 : Return "Schütze"
                Case 11222 To 11231, 10101 To 10120 : Return "Steinbock"
                Case 10121 To 10219 : Return "Wassermann"
                Case Else : Return "Fische"
            End Select
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' True only for a 10-character string of digits and dots with dots at positions 3 and 6, the
    ''' shape of dd.MM.yyyy. Only the shape is tested: day and month ranges are not, and the other
    ''' positions may be dots as well. Nothing makes .Length throw, as there is no error handler.
    ''' </summary>
    Public Function NurZahlenPunkt(ByVal nText As String) As Boolean
        NurZahlenPunkt = False
        If nText.Length = 10 Then
            Dim i As Integer
            Dim sZeichen As String
            For i = 1 To nText.Length
                sZeichen = Mid(nText, i, 1)
                Select Case sZeichen
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."
                        NurZahlenPunkt = True
                    Case Else
                        NurZahlenPunkt = False
                        Exit For
                End Select
            Next
            If NurZahlenPunkt Then
                If Mid(nText, 3, 1) <> "." Then NurZahlenPunkt = False
                If Mid(nText, 6, 1) <> "." Then NurZahlenPunkt = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Whole years between the birthday and TodesTag, or now when TodesTag is empty. DateDiff by
    ''' month ignores days, so the month count divided by 12 and floored is the age, reduced by one
    ''' when the end date is in the birth month but on an earlier day. Example: born on day 20 of
    ''' month 6, end date 30 years later on day 10 of month 6: 360 / 12 = 30, and 20 &gt; 10 gives
    ''' 29. An unparsable TodesTag leaves EndDate at Now but sets Err, so the result is 0.
    ''' </summary>
    Public Function Get_ExactAge(ByVal Geburtstag As String, ByVal TodesTag As String) As Integer
        On Error Resume Next
        Dim GebMonth, AgeYears As Integer
        Dim DateFormat As String = "dd.MM.yyyy"
        Dim GebDate As Date
        Dim EndDate As Date = Now
        ' CDate reads TodesTag with the current culture's date rules, unlike the exact dd.MM.yyyy
        ' parse applied to the birthday below.
        If TodesTag <> "" Then EndDate = CDate(TodesTag)
        ' Geburtstag must be exactly dd.MM.yyyy after trimming. If parsing fails, the age is
        ' 0.
        If Not Date.TryParseExact(Geburtstag.Trim, DateFormat, Nothing, Globalization.DateTimeStyles.None, GebDate) Then Return 0
        AgeYears = CInt(Math.Floor(DateDiff(DateInterval.Month, GebDate, EndDate) / 12))
        GebMonth = DatePart(DateInterval.Month, GebDate)
        If GebMonth = DatePart(DateInterval.Month, EndDate) Then
            If DatePart(DateInterval.Day, GebDate) > DatePart(DateInterval.Day, EndDate) Then AgeYears -= 1
        End If
        If Err.Number = 0 Then
            Get_ExactAge = AgeYears
        Else
            Get_ExactAge = 0
        End If
        On Error GoTo 0
    End Function

#End Region

    'Farben
#Region "Color <> String"

    Private ccvConverter As ColorConverter

    ''' <summary>
    ''' Creates the shared ColorConverter on first use and returns the same instance afterwards.
    ''' </summary>
    Public ReadOnly Property Converter As ColorConverter
        Get
            If ccvConverter Is Nothing Then ccvConverter = New ColorConverter
            Return ccvConverter
        End Get
    End Property

    ''' <summary>
    ''' Named colors become their name, others a list of components joined with the current
    ''' culture's list separator; StringToColor reads the same forms back.
    ''' </summary>
    Public Function ColorToString(ByVal color As Color) As String
        Return Converter.ConvertToString(color)
    End Function

    ''' <summary>
    ''' Text the converter cannot read makes ConvertFromString throw; there is no handler, so
    ''' callers must pass a string produced by ColorToString or a known color name.
    ''' </summary>
    Public Function StringToColor(ByVal stringValue As String) As Color
        Return CType(Converter.ConvertFromString(stringValue), Color)
    End Function

#End Region

    'Ordner und Dateien
#Region "Folder / File Routinen"

    ''' <summary>
    ''' Removes a folder with everything in it: top-level files are deleted one by one first, then
    ''' Directory.Delete with recursive True removes the folder and whatever remains. A trailing
    ''' backslash is stripped before the existence check, and a failing step is skipped silently.
    ''' </summary>
    Public Sub SafeDelete_FolderInAll(ByVal sxxPath As String)
        On Error Resume Next
        sxxPath = RemBackS(sxxPath)
        If IO.Directory.Exists(sxxPath) Then
            Dim DelFolder As New IO.DirectoryInfo(sxxPath)
            Dim DelFiles() As IO.FileInfo = DelFolder.GetFiles()
            Dim DelFile As IO.FileInfo
            For Each DelFile In DelFiles
                If IO.File.Exists(DelFile.FullName) Then IO.File.Delete(DelFile.FullName)
            Next
            IO.Directory.Delete(sxxPath, True)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' True when the folder exists and lies on a drive of type Network. The drive is taken from the
    ''' first three characters, such as "N:\", so the folder must be given with a drive letter; any
    ''' error gives False.
    ''' </summary>
    Public Function FolderIsNet(ByVal uFolder As String) As Boolean
        On Error Resume Next
        FolderIsNet = False
        If uFolder <> "" Then
            If IO.Directory.Exists(uFolder) Then
                Dim dInfo As IO.DriveInfo = My.Computer.FileSystem.GetDriveInfo(uFolder.Substring(0, 3))
                If dInfo.DriveType = IO.DriveType.Network Then FolderIsNet = True
            End If
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Appends one backslash unless the path already ends with one; empty and Nothing give an empty
    ''' string, so no lone backslash is produced.
    ''' </summary>
    Public Function AddBackS(ByVal mPath As String) As String
        If mPath <> "" Then
            If mPath.EndsWith("\") Then
                Return mPath
            Else
                If mPath.Length = 0 Then Return mPath Else Return mPath & "\"
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Removes one trailing backslash, but only from paths longer than three characters, so a drive
    ''' root such as "C:\" keeps it, while "D:\Daten\" becomes "D:\Daten". Only a single backslash
    ''' is removed per call.
    ''' </summary>
    Public Function RemBackS(ByVal mPath As String) As String
        If mPath <> "" Then
            If mPath.Length > 3 Then
                If mPath.EndsWith("\") Then
                    Return mPath.Remove(mPath.Length - 1, 1)
                Else
                    Return mPath
                End If
            Else
                Return mPath
            End If
        Else
            Return ""
        End If
    End Function

    Public Function IsFolder(ByVal PathOrFile As String) As Boolean
        Try
            ' DirectoryExists returns False for a file path or an empty string, so the Catch is
            ' only reached on unexpected exceptions.
            IsFolder = My.Computer.FileSystem.DirectoryExists(PathOrFile)
        Catch ex As Exception
            IsFolder = False
        End Try
    End Function

    ''' <summary>
    ''' GetDirectoryName returns the folder without a trailing backslash, and Nothing for a root
    ''' such as "C:\".
    ''' </summary>
    Public Function FolderPathOnly(ByVal mPath As String) As String
        Return IO.Path.GetDirectoryName(mPath)
    End Function

    ''' <summary>
    ''' Last folder name of a path: "C:\a\b\" loses its backslash in RemBackS and gives "b"; a drive
    ''' root keeps its backslash and gives an empty string.
    ''' </summary>
    Public Function FolderPathOnlyName(ByVal mPath As String) As String
        Return IO.Path.GetFileName(RemBackS(mPath))
    End Function

    ''' <summary>
    ''' Tests writability by creating a file with a GUID name in the folder, writing an 8-byte Long
    ''' into it and deleting it; any error in that sequence makes the result True. A folder that
    ''' does not exist gives False because no probe is made.
    ''' </summary>
    Public Function FolderIsReadOnly(ByVal wFolder As String) As Boolean
        On Error Resume Next
        FolderIsReadOnly = False
        If IO.Directory.Exists(wFolder) Then
            Dim TestFolder As String = AddBackS(wFolder)
            Dim TestFile As String = Guid.NewGuid.ToString
            Dim TestValue As Long = 10000
            Dim ff As Integer = FreeFile()
            FileOpen(ff, TestFolder & TestFile, OpenMode.Binary, OpenAccess.ReadWrite)
            FilePut(ff, TestValue)
            FileClose(ff)
            If IO.File.Exists(TestFolder & TestFile) Then IO.File.Delete(TestFolder & TestFile)
        End If
        If Err.Number > 0 Then
            FolderIsReadOnly = True
            Debug.Print(" |ReadOnly - " & wFolder)
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Empty means no subfolders and no files other than those whose name contains "desktop.ini", a
    ''' case-sensitive test. A missing or unreadable folder gives False.
    ''' </summary>
    Public Function FolderIsEmpty(ByVal uOrdner As String) As Boolean
        On Error Resume Next
        Dim eFolder As String = RemBackS(uOrdner)
        Dim eAnz As Integer
        Dim eInfo As New IO.DirectoryInfo(eFolder)
        Dim eFiles() As IO.FileInfo = eInfo.GetFiles()
        Dim eFile As IO.FileInfo
        Dim eDirs As New List(Of String)(IO.Directory.GetDirectories(eFolder))
        If eDirs.Count > 0 Then eAnz = 1
        If eAnz = 0 Then
            For Each eFile In eFiles
                If Not eFile.Name.Contains("desktop.ini") Then eAnz += 1
            Next
        End If
        If eAnz = 0 Then
            FolderIsEmpty = True
        Else
            FolderIsEmpty = False
        End If
        If Err.Number > 0 Then FolderIsEmpty = False
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Overwrites a file in place three times, with 'Z', 'X' and then 'A' bytes over its full
    ''' length, flushing after each pass, deletes it, recreates it with the same length of '0'
    ''' characters and deletes it again. Each of these ASCII characters is one byte in UTF-8, so
    ''' every pass covers exactly the original length. The result is True whenever no error
    ''' occurred, which includes a file that does not exist or is in use; in those cases nothing is
    ''' deleted.
    ''' </summary>
    Public Function SafeDelete(ByVal OverFile As String) As Boolean
        On Error Resume Next
        If IO.File.Exists(OverFile) Then
            ' The read-only flag is cleared first because FileInUse opens the file for read and
            ' write and would report a read-only file as in use.
            File_WriteProtectionRemove(OverFile)
            If Not FileInUse(OverFile) Then
                Dim Durchgang As Integer
                Dim OverBytes() As Byte
                Dim OverInfo As New IO.FileInfo(OverFile)
                Dim OverSize As Integer = CInt(OverInfo.Length)
                Dim OverStream As New IO.FileStream(OverFile, IO.FileMode.Open, IO.FileAccess.Write)
                For Durchgang = 1 To 3
                    Select Case Durchgang
                        Case 1
                            Dim sZ As String = ""
                            sZ = sZ.PadRight(OverSize, "Z"c)
                            OverBytes = Encoding.UTF8.GetBytes(sZ)
                        Case 2
                            Dim sX As String = ""
                            sX = sX.PadRight(OverSize, "X"c)
                            OverBytes = Encoding.UTF8.GetBytes(sX)
                        Case Else
                            Dim sA As String = ""
                            sA = sA.PadRight(OverSize, "A"c)
                            OverBytes = Encoding.UTF8.GetBytes(sA)
                    End Select
                    ' Each pass seeks back to the start so it overwrites the same bytes instead of
                    ' appending after the previous pass.
                    OverStream.Seek(0, IO.SeekOrigin.Begin)
                    OverStream.Write(OverBytes, 0, OverBytes.Length)
                    OverStream.Flush()
                Next
                OverStream.Close()
                IO.File.Delete(OverFile)
                ' FileMode.Create makes a new file of the same name, which is filled with '0'
                ' characters of the original length and then deleted as well.
                Dim NullStream As New IO.FileStream(OverFile, IO.FileMode.Create, IO.FileAccess.Write)
                Dim sNull As String = ""
                sNull = sNull.PadRight(OverSize, "0"c)
                OverBytes = Encoding.UTF8.GetBytes(sNull)
                NullStream.Seek(0, IO.SeekOrigin.Begin)
                NullStream.Write(OverBytes, 0, OverBytes.Length)
                NullStream.Flush()
                NullStream.Close()
                IO.File.Delete(OverFile)
            End If
        End If
        If Err.Number = 0 Then
            SafeDelete = True
        Else
            SafeDelete = False
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' True when the file exists but cannot be opened for read and write; a lock held by another
    ''' process, a read-only attribute or missing rights all count. A missing file gives False.
    ''' </summary>
    Public Function FileInUse(ByVal suFile As String) As Boolean
        On Error Resume Next
        FileInUse = False
        If IO.File.Exists(suFile) Then
            Dim ff As Integer = FreeFile()
            FileOpen(ff, suFile, OpenMode.Binary, OpenAccess.ReadWrite)
            FileClose(ff)
        End If
        If Err.Number > 0 Then FileInUse = True
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Turns a Win32 attribute bit mask into letters in the order D, T, R, H, S, N, C, A; the
    ''' constants have the same values as the matching FileAttributes members. Example: 33 (archive
    ''' 32 plus read-only 1) gives "RA". A mask with none of these bits gives a single space rather
    ''' than an empty string.
    ''' </summary>
    Public Function GetFile_AttribString(ByVal Attu As Long) As String
        On Error Resume Next
        Dim FILE_ATTRIBUTE_ARCHIVE As Long = 32
        Dim FILE_ATTRIBUTE_COMPRESSED As Long = 2048
        Dim FILE_ATTRIBUTE_DIRECTORY As Long = 16
        Dim FILE_ATTRIBUTE_HIDDEN As Long = 2
        Dim FILE_ATTRIBUTE_NORMAL As Long = 128
        Dim FILE_ATTRIBUTE_READONLY As Long = 1
        Dim FILE_ATTRIBUTE_SYSTEM As Long = 4
        Dim FILE_ATTRIBUTE_TEMPORARY As Long = 256
        Dim AttStr As String = ""
        If (Attu And FILE_ATTRIBUTE_DIRECTORY) <> 0 Then AttStr &= "D"
        If (Attu And FILE_ATTRIBUTE_TEMPORARY) <> 0 Then AttStr &= "T"
        If (Attu And FILE_ATTRIBUTE_READONLY) <> 0 Then AttStr &= "R"
        If (Attu And FILE_ATTRIBUTE_HIDDEN) <> 0 Then AttStr &= "H"
        If (Attu And FILE_ATTRIBUTE_SYSTEM) <> 0 Then AttStr &= "S"
        If (Attu And FILE_ATTRIBUTE_NORMAL) <> 0 Then AttStr &= "N"
        If (Attu And FILE_ATTRIBUTE_COMPRESSED) <> 0 Then AttStr &= "C"
        If (Attu And FILE_ATTRIBUTE_ARCHIVE) <> 0 Then AttStr &= "A"
        If AttStr = "" Then AttStr &= " "
        GetFile_AttribString = AttStr
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Reads the whole file into memory and returns its MD5 as 32 lowercase hex digits without
    ''' dashes. A missing file returns the literal "Error MD5", not an empty string, so callers have
    ''' to compare with that text.
    ''' </summary>
    Public Function MD5hash(ByVal xFile As String) As String
        If IO.File.Exists(xFile) Then
            Dim fBytes() As Byte = IO.File.ReadAllBytes(xFile)
            Dim md5Provider As New MD5CryptoServiceProvider
            Dim hBytes() As Byte = md5Provider.ComputeHash(fBytes)
            Return BitConverter.ToString(hBytes).Replace("-", "").ToLower
        Else
            Return "Error MD5"
        End If
    End Function

    ''' <summary>
    ''' True only when the file exists and has the ReadOnly attribute; an error reading the
    ''' attributes gives False.
    ''' </summary>
    Public Function File_WriteProtection(ByVal xxxFile As String) As Boolean
        If Not IO.File.Exists(xxxFile) Then
            File_WriteProtection = False
        Else
            Dim fInfo As New IO.FileInfo(xxxFile)
            With fInfo
                Try
                    If (.Attributes And IO.FileAttributes.ReadOnly) <> 0 Then
                        File_WriteProtection = True
                    Else
                        File_WriteProtection = False
                    End If
                Catch ex As Exception
                    File_WriteProtection = False
                End Try
            End With
        End If
    End Function

    ''' <summary>
    ''' Xor clears the ReadOnly bit; it runs only after the bit was seen set, so it cannot switch
    ''' the bit on.
    ''' </summary>
    Public Sub File_WriteProtectionRemove(ByVal xuFile As String)
        On Error Resume Next
        If IO.File.Exists(xuFile) Then
            Dim fInfo As New IO.FileInfo(xuFile)
            With fInfo
                If (.Attributes And IO.FileAttributes.ReadOnly) <> 0 Then
                    .Attributes = .Attributes Xor IO.FileAttributes.ReadOnly
                End If
            End With
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Extension in lower case, with its dot unless WithoutDot: "a.TXT" gives ".txt" or "txt". A
    ''' name without an extension gives an empty string.
    ''' </summary>
    Public Function ExtOnly(ByVal mPath As String, Optional ByVal WithoutDot As Boolean = False) As String
        Dim sExt As String = IO.Path.GetExtension(mPath)
        If WithoutDot Then sExt = sExt.TrimStart("."c)
        sExt = sExt.ToLower
        Return sExt
    End Function

    ''' <summary>
    ''' Text after the last backslash or slash. "C:\a\b.txt" has iPos 5, and Mid(…, 6, 5) gives "b.txt". A
    ''' path ending in "\" gives "", and one without a separator comes back unchanged.
    ''' </summary>
    Public Function GetFileNameOfPath(ByVal Fullpathfile As String) As String
        Dim iPos As Integer = Math.Max(InStrRev(Fullpathfile, "\"), InStrRev(Fullpathfile, "/"))
        If iPos > 0 Then Return Mid(Fullpathfile, iPos + 1, Fullpathfile.Length - iPos) Else Return Fullpathfile
    End Function

    ''' <summary>
    ''' When GetFileNameWithoutExtension gives an empty string, as for a name like ".abkp" or a path
    ''' ending in a separator, the input is returned unchanged.
    ''' </summary>
    Public Function GetFileNameofPathwithoutExt(ByVal vbName As String) As String
        Debug.Print(vbName)
        Dim sName As String = IO.Path.GetFileNameWithoutExtension(vbName)
        If sName <> "" Then Return sName Else Return vbName
    End Function

    ''' <summary>
    ''' Text after the last forward slash only: "dir/file.pdf" gives "file.pdf", a string ending in
    ''' "/" gives an empty string, and backslashes are not treated as separators.
    ''' </summary>
    Public Function GetFileNameOfINetPath(ByVal Fullpathfile As String) As String
        Dim iPos As Integer = InStrRev(Fullpathfile, "/")
        If iPos > 0 Then Return Mid(Fullpathfile, iPos + 1, Fullpathfile.Length - iPos) Else Return Fullpathfile
    End Function

    ''' <summary>
    ''' Starts a document or web address with the shell verb open. A web address is started only
    ''' while ConnectINet_Status is True; when it is False nothing runs and no error is raised, so
    ''' the fallback below does not run either.
    ''' </summary>
    Public Sub OpenDocument(ByVal DocumentFile As String, Optional ByVal webAdress As Boolean = False)
        On Error Resume Next
        If webAdress Then
            If ConnectINet_Status Then
                Dim psiWeb As New ProcessStartInfo
                With psiWeb
                    .FileName = DocumentFile
                    .Verb = "open"
                End With
                Process.Start(psiWeb)
            End If
        Else
            Dim psiDoc As New ProcessStartInfo
            With psiDoc
                .FileName = DocumentFile
                .Verb = "open"
            End With
            Process.Start(psiDoc)
        End If
        ' Mono's Process.Start does not hand a document to the desktop's opener; xdg-open is asked here.
        If Err.Number <> 0 Then Process.Start("xdg-open", ANF & DocumentFile.Replace("\", "/") & ANF)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' With the f7_chkMarkExplorer setting on, starts explorer.exe with /e,/select and the quoted
    ''' path, which opens a window with that file selected; otherwise it does nothing.
    ''' </summary>
    Public Sub OpenDocument_Mark(ByVal sPathFile As String)
        On Error Resume Next
        If ASet.f7_chkMarkExplorer Then
            Dim psiMark As New ProcessStartInfo With {.Arguments = "/e,/select," & ANF & sPathFile & ANF, .FileName = "explorer.exe"}
            Process.Start(psiMark)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Formats a byte count. Zero and negative sizes give "0", OnlyBytes gives the full count with
    ''' group separators and " Bytes", and sizes under 1024 give "n Byte" or "n Bytes". Larger sizes
    ''' choose the unit from the size in KB: below 1000 KB stays KB, below 1,000,000 KB uses MB,
    ''' below 1,000,000,000 KB uses GB, and fewer decimals are shown as the number grows. Example:
    ''' 1536 bytes is 1.5 KB, below 10, so "1.50 KB"; 5,000,000 bytes is 4882.8 KB, so "4.77 MB".
    ''' Separators follow the current culture.
    ''' </summary>
    Public Function ByteToString(ByVal xSize As Long, Optional ByVal LongDisplay As Boolean = False, Optional ByVal OnlyBytes As Boolean = False) As String
        Dim [sByte] As String = "0"
        If xSize > 0 Then
            If OnlyBytes Then
                [sByte] = Format(xSize, "###,###,###,##0") & " Bytes"
            Else
                If xSize < 1024.0F Then
                    [sByte] = Format(xSize, "#,##0") & " Byte"
                    If Not xSize = 1 Then [sByte] &= "s"
                    If xSize = 0 Then [sByte] = "-"
                Else
                    Select Case xSize / 1024.0F
                        Case Is < 10 : [sByte] = Format(xSize / 1024.0F, "0.00") & " KB"
                        Case Is < 100 : [sByte] = Format(xSize / 1024.0F, "0.0") & " KB"
                        Case Is < 1000 : [sByte] = Format(xSize / 1024.0F, "0") & " KB"
                        ' Between 1000 and 1024 KB the MB branch already applies, so 1,040,000
                        ' bytes (1015.6 KB) shows as "0.99 MB".
                        Case Is < 10000 : [sByte] = Format(xSize / 1048576.0F, "0.00") & " MB"
                        Case Is < 100000 : [sByte] = Format(xSize / 1048576.0F, "0.0") & " MB"
                        Case Is < 1000000 : [sByte] = Format(xSize / 1048576.0F, "0") & " MB"
                        Case Is < 10000000 : [sByte] = Format(xSize / 1048576.0F / 1024.0F, "0.00") & " GB"
                        Case Is < 100000000 : [sByte] = Format(xSize / 1048576.0F / 1024.0F, "0.0") & " GB"
                        Case Is < 1000000000 : [sByte] = Format(xSize / 1048576.0F / 1024.0F, "0") & " GB"
                        ' The earlier cases take everything under 1,000,000,000 KB, so this case
                        ' is reached only from about a terabyte upward.
                        Case Is >= 100000000 : [sByte] = Format(xSize / 1099511627776.0F, "0.000") & " TB"
                    End Select
                End If
                ' LongDisplay appends the exact count in parentheses, for example "1.50 KB  (1,536
                ' Bytes)", but only for sizes of 1024 bytes or more.
                If LongDisplay Then
                    If xSize >= 1024.0F Then [sByte] = [sByte] & "  (" & Format(xSize, "###,###,###,##0") & " Bytes)"
                End If
            End If
        End If
        Return [sByte]
    End Function

    ''' <summary>
    ''' Truncating integer division: 1023 bytes gives "0 KB", 1536 gives "1 KB" and 5,000,000 gives
    ''' 4882 with group separators.
    ''' </summary>
    Public Function ByteToKB(ByVal xSize As Long) As String
        If xSize = 0 Then
            Return "0 KB"
        Else
            Dim kSize As Long = xSize \ 1024
            Return String.Format("{0:#,0} KB", kSize)
        End If
    End Function

    ''' <summary>
    ''' Makes text usable as a file name: backslash, slash, colon, asterisk, question mark, double
    ''' quote, angle brackets and bar are removed, while comma and semicolon become dashes. Example:
    ''' "a/b, c?" gives "ab- c". Other characters, including control characters and trailing dots or
    ''' spaces, are kept.
    ''' </summary>
    Public Function FileExactName(ByVal OrgFile As String) As String
        Dim sName As String = OrgFile
        sName = Replace(sName, "\", "")
        sName = Replace(sName, "/", "")
        sName = Replace(sName, ":", "")
        sName = Replace(sName, ",", "-")
        sName = Replace(sName, ";", "-")
        sName = Replace(sName, "*", "")
        sName = Replace(sName, "?", "")
        sName = Replace(sName, ANF, "")
        sName = Replace(sName, "<", "")
        sName = Replace(sName, ">", "")
        sName = Replace(sName, "|", "")
        Return sName
    End Function

    ''' <summary>
    ''' Creates a shell shortcut. An empty file is written at sLinkFile first so that the shell
    ''' folder of its directory has an item by that name, whose link object is then filled in and
    ''' saved. sLinkFile must contain a backslash, and the icon path is IconFolder followed by
    ''' sIconFile, so IconFolder needs a trailing backslash; empty optional strings leave their
    ''' properties unset. If any step raised an error the file is deleted, so no partly written
    ''' shortcut remains.
    ''' </summary>
    Public Sub CreateShortcut(ByVal sLinkFile As String, ByVal sTargetFile As String, ByVal sIconFile As String, ByVal sArguments As String, ByVal sDescription As String, ByVal sWorkingDir As String)
        On Error Resume Next
        Dim oShell As New Shell32.Shell
        Dim oFolder As Shell32.Folder
        Dim oLink As Shell32.ShellLinkObject
        ' sPath and sFile split the link path at its last backslash; the shell namespace is opened
        ' on sPath and the item is looked up by sFile.
        Dim sPath As String = sLinkFile.Substring(0, sLinkFile.LastIndexOf("\"))
        Dim sFile As String = sLinkFile.Substring(sLinkFile.LastIndexOf("\") + 1)
        Dim ff As Integer = FreeFile()
        FileOpen(ff, sLinkFile, OpenMode.Output)
        FileClose(ff)
        oFolder = oShell.NameSpace(sPath)
        oLink = oFolder.Items().Item(sFile).GetLink
        With oLink
            If sIconFile.Length > 0 Then .SetIconLocation(IconFolder & sIconFile, 0)
            If sArguments.Length > 0 Then .Arguments = sArguments
            If sDescription.Length > 0 Then .Description = sDescription
            If sWorkingDir.Length > 0 Then .WorkingDirectory = sWorkingDir
            .Path = sTargetFile
            .Save()
        End With
        oLink = Nothing
        oFolder = Nothing
        oShell = Nothing
        If Err.Number > 0 Then
            If IO.File.Exists(sLinkFile) Then IO.File.Delete(sLinkFile)
        End If
        On Error GoTo 0
    End Sub

#End Region

    'EMail / Web
#Region "EMail / Web"

    ''' <summary>
    ''' Opens the mail handler with a mailto string built from the recipient and the optional
    ''' subject and body. Email_Parameter joins the parts, the first with "?" and later ones with
    ''' "&amp;". In the body LF is replaced before CR, so a CRLF pair becomes "%0d%0a": subject "Hi"
    ''' and body "a" CRLF "b" give "?subject=Hi&amp;body=a%0d%0ab". No other characters are encoded.
    ''' </summary>
    Public Sub EMail_Starten(ByVal sRecipient As String, Optional ByVal sSubject As String = "", Optional ByVal sBody As String = "")
        On Error Resume Next
        Dim sParams As String = ""
        If sSubject.Length > 0 Then Email_Parameter(sParams, "subject=" & sSubject)
        If sBody.Length > 0 Then Email_Parameter(sParams, "body=" & sBody.Replace(vbLf, "%0a").Replace(vbCr, "%0d"))
        Process.Start("mailto: " & sRecipient & sParams)
        If Err.Number <> 0 Then Process.Start("xdg-open", ANF & "mailto: " & sRecipient & sParams & ANF)
        On Error GoTo 0
    End Sub

    Private Sub Email_Parameter(ByRef sAllParam As String, ByVal sParam As String)
        If sAllParam = String.Empty Then
            sAllParam = "?" & sParam
        Else
            sAllParam = sAllParam & "&" & sParam
        End If
    End Sub

    Public Function Intern_WebCheck(ByVal wLink As String) As Boolean
        Intern_WebCheck = False
        If wLink <> "" Then
            If Not wLink.Contains("@") Then
                Dim wCount As Integer = 0
                If wLink.Contains("http://") Then wCount += 1
                If wLink.Contains("https://") Then wCount += 1
                If wLink.Contains("www.") Then wCount += 1
                If wLink.Contains(".htm") Then wCount += 1
                If wLink.Contains(".html") Then wCount += 1
                If wLink.Contains(".php") Then wCount += 1
                If wLink.Contains(".de") Then wCount += 1
                If wLink.Contains(".com") Then wCount += 1
                If wLink.Contains(".one") Then wCount += 1
                If wLink.Contains(".eu") Then wCount += 1
                If wLink.Contains(".net") Then wCount += 1
                If wLink.Contains(".org") Then wCount += 1
                If wLink.Contains(".info") Then wCount += 1
                If wCount > 0 Then Intern_WebCheck = True
            End If
        End If
    End Function

#End Region

    'Feiertage
#Region "Feiertage / Mond"

    ''' <summary>
    ''' Looks up calendar labels for RunDate, which must start with a "dd.MM.yyyy" date of at least
    ''' 10 characters or Substring throws; there is no handler here. Nothing happens unless
    ''' ASet.f8_CalFest is set. The checks run in order and each match overwrites BezDayFest, so
    ''' when two entries share a date the later line wins. BezDayFest and BezDayFestOut are only
    ''' ever set, never cleared, so callers pass them in empty and False.
    ''' </summary>
    Public Sub Get_Feiertag(ByVal RunDate As String, ByRef BezDayFest As String, ByRef BezDayFestOut As Boolean, ByRef WA As Integer)
        Dim sDay, sDate As String
        Dim FixFest As Boolean
        If ASet.f8_CalFest Then
            ' sDay holds the "dd.MM" part for the yearly entries and sDate the full date for the
            ' year tables.
            sDay = RunDate.Substring(0, 5)
            sDate = RunDate.Substring(0, 10)
            ' Entries that set FixFest keep the moon checks of the year blocks from replacing
            ' their name on that day.
            If sDay = "01.01" Then BezDayFest = "Neujahr" : FixFest = True
            If sDay = "06.01" Then BezDayFest = "Heilige drei Könige" : FixFest = True : BezDayFestOut = True
            If sDay = "14.02" Then BezDayFest = "Valentinstag"
            If sDay = "01.04" Then BezDayFest = "April, April :-)" : FixFest = True : BezDayFestOut = True
            If sDay = "30.04" Then BezDayFest = "Walpurgisnacht" : FixFest = True : BezDayFestOut = True
            If sDay = "01.05" Then BezDayFest = "Tag der Arbeit" : FixFest = True
            If sDay = "03.10" Then BezDayFest = "Tag der Deutschen Einheit" : FixFest = True
            If sDay = "31.10" Then BezDayFest = "(Reformationstag)" : FixFest = True
            If sDay = "01.11" Then BezDayFest = "Allerheiligen" : FixFest = True
            If sDay = "06.12" Then BezDayFest = "Nikolaustag" : FixFest = True : BezDayFestOut = True
            If sDay = "24.12" Then BezDayFest = "Heiligabend" : FixFest = True : BezDayFestOut = True
            If sDay = "25.12" Then BezDayFest = "Weihnachten" : FixFest = True
            If sDay = "26.12" Then BezDayFest = "2. Weihnachtsfeiertag" : FixFest = True
            If sDay = "31.12" Then BezDayFest = "Silvester" : FixFest = True : BezDayFestOut = True

            '2023
            If sDate = "07.04.2023" Then BezDayFest = "Karfreitag"
            ' Year blocks key their entries by full date, so each applies to one year only, and
            ' years without a block get only the yearly entries. Since a year block runs after the
            ' yearly lines, its name replaces a yearly name on the same day.
            If sDate = "09.04.2023" Then BezDayFest = "Ostersonntag" : BezDayFestOut = True
            If sDate = "10.04.2023" Then BezDayFest = "Ostermontag"
            If sDate = "18.05.2023" Then BezDayFest = "Christi Himmelfahrt"
            If sDate = "28.05.2023" Then BezDayFest = "Pfingstsonntag" : BezDayFestOut = True
            If sDate = "29.05.2023" Then BezDayFest = "Pfingstmontag"
            If sDate = "08.06.2023" Then BezDayFest = "(Fronleichnam)"
            If sDate = "20.02.2023" Then BezDayFest = "Rosenmontag" : BezDayFestOut = True
            If sDate = "26.03.2023" Then BezDayFest = "Zeitumstellung (+1Std.)" : BezDayFestOut = True
            If sDate = "29.10.2023" Then BezDayFest = "Zeitumstellung (-1Std.)" : BezDayFestOut = True
            If sDate = "20.03.2023" Then BezDayFest = "Frühlingsanfang" : BezDayFestOut = True
            If sDate = "21.06.2023" Then BezDayFest = "Sommeranfang" : BezDayFestOut = True
            If sDate = "23.09.2023" Then BezDayFest = "Herbstanfang" : BezDayFestOut = True
            If sDate = "22.12.2023" Then BezDayFest = "Winteranfang" : BezDayFestOut = True
            If sDate = "14.05.2023" Then BezDayFest = "Muttertag" : BezDayFestOut = True
            ' Moon entries are checked only with ASet.f8_Moon set and when no FixFest entry
            ' matched this day.
            If ASet.f8_Moon And Not FixFest Then
                If sDate = "07.01.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "05.02.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "07.03.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "06.04.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "05.05.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "04.06.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "05.05.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "03.07.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "01.08.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "31.08.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "01.08.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "29.09.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "28.10.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "27.11.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "27.12.2023" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "21.01.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "20.02.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "21.03.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "20.04.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "19.05.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "18.06.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "17.07.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "16.08.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "15.09.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "14.10.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "13.11.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "13.12.2023" Then BezDayFest = "Neumond" : BezDayFestOut = True
            End If

            '2024
            If sDate = "29.03.2024" Then BezDayFest = "Karfreitag"
            If sDate = "31.03.2024" Then BezDayFest = "Ostersonntag" : BezDayFestOut = True
            If sDate = "01.04.2024" Then BezDayFest = "Ostermontag"
            If sDate = "09.05.2024" Then BezDayFest = "Christi Himmelfahrt"
            If sDate = "19.05.2024" Then BezDayFest = "Pfingstsonntag" : BezDayFestOut = True
            If sDate = "20.05.2024" Then BezDayFest = "Pfingstmontag"
            If sDate = "30.05.2024" Then BezDayFest = "(Fronleichnam)"
            If sDate = "12.02.2024" Then BezDayFest = "Rosenmontag" : BezDayFestOut = True
            If sDate = "31.03.2024" Then BezDayFest = "Zeitumstellung (+1Std.)" : BezDayFestOut = True
            If sDate = "27.10.2024" Then BezDayFest = "Zeitumstellung (-1Std.)" : BezDayFestOut = True
            If sDate = "20.03.2024" Then BezDayFest = "Frühlingsanfang" : BezDayFestOut = True
            If sDate = "20.06.2024" Then BezDayFest = "Sommeranfang" : BezDayFestOut = True
            If sDate = "22.09.2024" Then BezDayFest = "Herbstanfang" : BezDayFestOut = True
            If sDate = "21.12.2024" Then BezDayFest = "Winteranfang" : BezDayFestOut = True
            If sDate = "12.05.2024" Then BezDayFest = "Muttertag" : BezDayFestOut = True
            If ASet.f8_Moon And Not FixFest Then
                If sDate = "25.01.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "24.02.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "25.03.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "24.04.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "23.05.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "22.06.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "21.07.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "19.08.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "18.09.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "17.11.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "15.12.2024" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "11.01.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "09.02.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "10.03.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "08.04.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "08.05.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "06.06.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "05.07.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "04.08.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "03.09.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "02.10.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "01.11.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "01.12.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "30.12.2024" Then BezDayFest = "Neumond" : BezDayFestOut = True
            End If

            '2025
            If sDate = "18.04.2025" Then BezDayFest = "Karfreitag"
            If sDate = "20.04.2025" Then BezDayFest = "Ostersonntag" : BezDayFestOut = True
            If sDate = "21.04.2025" Then BezDayFest = "Ostermontag"
            If sDate = "29.05.2025" Then BezDayFest = "Christi Himmelfahrt"
            If sDate = "08.06.2025" Then BezDayFest = "Pfingstsonntag" : BezDayFestOut = True
            If sDate = "09.06.2025" Then BezDayFest = "Pfingstmontag"
            If sDate = "19.06.2025" Then BezDayFest = "(Fronleichnam)"
            If sDate = "03.03.2025" Then BezDayFest = "Rosenmontag" : BezDayFestOut = True
            If sDate = "30.03.2025" Then BezDayFest = "Zeitumstellung (+1Std.)" : BezDayFestOut = True
            If sDate = "26.10.2025" Then BezDayFest = "Zeitumstellung (-1Std.)" : BezDayFestOut = True
            If sDate = "20.03.2025" Then BezDayFest = "Frühlingsanfang" : BezDayFestOut = True
            If sDate = "21.06.2025" Then BezDayFest = "Sommeranfang" : BezDayFestOut = True
            If sDate = "23.09.2025" Then BezDayFest = "Herbstanfang" : BezDayFestOut = True
            If sDate = "22.12.2025" Then BezDayFest = "Winteranfang" : BezDayFestOut = True
            If sDate = "11.05.2025" Then BezDayFest = "Muttertag" : BezDayFestOut = True
            If ASet.f8_Moon And Not FixFest Then
                If sDate = "13.01.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "12.02.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "14.03.2025" Then BezDayFest = "Mondfinsternis" : BezDayFestOut = True
                If sDate = "13.04.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "12.05.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "11.06.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "10.07.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "09.08.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "07.09.2025" Then BezDayFest = "Mondfinsternis" : BezDayFestOut = True
                If sDate = "07.10.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "05.11.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "03.12.2025" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "29.01.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "28.02.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "29.03.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "27.04.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "27.05.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "25.06.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "24.07.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "23.08.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "21.09.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "21.10.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "20.11.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "20.12.2025" Then BezDayFest = "Neumond" : BezDayFestOut = True
            End If

            '2026
            If sDate = "03.04.2026" Then BezDayFest = "Karfreitag"
            If sDate = "05.04.2026" Then BezDayFest = "Ostersonntag" : BezDayFestOut = True
            If sDate = "06.04.2026" Then BezDayFest = "Ostermontag"
            If sDate = "14.05.2026" Then BezDayFest = "Christi Himmelfahrt"
            If sDate = "24.05.2026" Then BezDayFest = "Pfingstsonntag" : BezDayFestOut = True
            If sDate = "25.05.2026" Then BezDayFest = "Pfingstmontag"
            If sDate = "04.06.2026" Then BezDayFest = "(Fronleichnam)"
            If sDate = "16.02.2026" Then BezDayFest = "Rosenmontag" : BezDayFestOut = True
            If sDate = "29.03.2026" Then BezDayFest = "Zeitumstellung (+1Std.)" : BezDayFestOut = True
            If sDate = "25.10.2026" Then BezDayFest = "Zeitumstellung (-1Std.)" : BezDayFestOut = True
            If sDate = "20.03.2026" Then BezDayFest = "Frühlingsanfang" : BezDayFestOut = True
            If sDate = "21.06.2026" Then BezDayFest = "Sommeranfang" : BezDayFestOut = True
            If sDate = "23.09.2026" Then BezDayFest = "Herbstanfang" : BezDayFestOut = True
            If sDate = "22.12.2026" Then BezDayFest = "Winteranfang" : BezDayFestOut = True
            If sDate = "10.05.2026" Then BezDayFest = "Muttertag" : BezDayFestOut = True
            If ASet.f8_Moon And Not FixFest Then
                If sDate = "03.01.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "01.02.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "03.03.2026" Then BezDayFest = "Mondfinsternis" : BezDayFestOut = True
                If sDate = "02.04.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "01.05.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "30.06.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "29.07.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "28.08.2026" Then BezDayFest = "Mondfinsternis" : BezDayFestOut = True
                If sDate = "26.09.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "26.10.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "24.11.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "24.12.2026" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "16.01.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "17.02.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "19.03.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "17.04.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "16.05.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "15.06.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "14.07.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "12.08.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "11.09.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "10.10.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "09.11.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "09.12.2026" Then BezDayFest = "Neumond" : BezDayFestOut = True
            End If

            '2027
            If sDate = "26.03.2027" Then BezDayFest = "Karfreitag"
            If sDate = "28.03.2027" Then BezDayFest = "Ostersonntag" : BezDayFestOut = True
            If sDate = "29.03.2027" Then BezDayFest = "Ostermontag"
            If sDate = "06.05.2027" Then BezDayFest = "Christi Himmelfahrt"
            If sDate = "16.05.2027" Then BezDayFest = "Pfingstsonntag" : BezDayFestOut = True
            If sDate = "17.05.2027" Then BezDayFest = "Pfingstmontag"
            If sDate = "27.05.2027" Then BezDayFest = "(Fronleichnam)"
            If sDate = "08.02.2027" Then BezDayFest = "Rosenmontag" : BezDayFestOut = True
            If sDate = "28.03.2027" Then BezDayFest = "Zeitumstellung (+1Std.)" : BezDayFestOut = True
            If sDate = "31.10.2027" Then BezDayFest = "Zeitumstellung (-1Std.)" : BezDayFestOut = True
            If sDate = "20.03.2027" Then BezDayFest = "Frühlingsanfang" : BezDayFestOut = True
            If sDate = "21.06.2027" Then BezDayFest = "Sommeranfang" : BezDayFestOut = True
            If sDate = "23.09.2027" Then BezDayFest = "Herbstanfang" : BezDayFestOut = True
            If sDate = "22.12.2027" Then BezDayFest = "Winteranfang" : BezDayFestOut = True
            If sDate = "09.05.2027" Then BezDayFest = "Muttertag" : BezDayFestOut = True
            If ASet.f8_Moon And Not FixFest Then
                If sDate = "22.01.2027" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "20.02.2027" Then BezDayFest = "Mondfinsternis" : BezDayFestOut = True
                If sDate = "22.03.2027" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "20.04.2027" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "20.05.2027" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "19.06.2027" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "18.07.2027" Then BezDayFest = "Mondfinsternis" : BezDayFestOut = True
                If sDate = "17.08.2027" Then BezDayFest = "Mondfinsternis" : BezDayFestOut = True
                If sDate = "15.09.2027" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "14.10.2027" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "14.11.2027" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "13.12.2027" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "07.01.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "06.02.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "08.03.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "06.04.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "06.05.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "04.06.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "04.07.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "02.08.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "30.09.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "29.10.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "28.11.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "28.12.2027" Then BezDayFest = "Neumond" : BezDayFestOut = True
            End If

            '2028
            If sDate = "14.04.2028" Then BezDayFest = "Karfreitag"
            If sDate = "16.04.2028" Then BezDayFest = "Ostersonntag" : BezDayFestOut = True
            If sDate = "17.04.2028" Then BezDayFest = "Ostermontag"
            If sDate = "25.05.2028" Then BezDayFest = "Christi Himmelfahrt"
            If sDate = "04.06.2028" Then BezDayFest = "Pfingstsonntag" : BezDayFestOut = True
            If sDate = "05.06.2028" Then BezDayFest = "Pfingstmontag"
            If sDate = "15.06.2028" Then BezDayFest = "(Fronleichnam)"
            If sDate = "28.02.2028" Then BezDayFest = "Rosenmontag" : BezDayFestOut = True
            If sDate = "26.03.2028" Then BezDayFest = "Zeitumstellung (+1Std.)" : BezDayFestOut = True
            If sDate = "29.10.2028" Then BezDayFest = "Zeitumstellung (-1Std.)" : BezDayFestOut = True
            If sDate = "20.03.2028" Then BezDayFest = "Frühlingsanfang" : BezDayFestOut = True
            If sDate = "21.06.2028" Then BezDayFest = "Sommeranfang" : BezDayFestOut = True
            If sDate = "23.09.2028" Then BezDayFest = "Herbstanfang" : BezDayFestOut = True
            If sDate = "22.12.2028" Then BezDayFest = "Winteranfang" : BezDayFestOut = True
            If sDate = "14.05.2028" Then BezDayFest = "Muttertag" : BezDayFestOut = True
            If ASet.f8_Moon And Not FixFest Then
                If sDate = "12.01.2028" Then BezDayFest = "Mondfinsternis" : BezDayFestOut = True
                If sDate = "10.02.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "11.03.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "09.04.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "08.05.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "07.06.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "06.07.2028" Then BezDayFest = "Mondfinsternis" : BezDayFestOut = True
                If sDate = "05.08.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "03.09.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "03.10.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "02.11.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "02.12.2028" Then BezDayFest = "Vollmond" : BezDayFestOut = True
                If sDate = "26.01.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "25.02.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "26.03.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "24.04.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "24.05.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "22.06.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "22.07.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "20.08.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "18.09.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "16.10.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "16.11.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
                If sDate = "16.12.2028" Then BezDayFest = "Neumond" : BezDayFestOut = True
            End If

            ' WA is set only when some label was found: 20 when a matching entry set
            ' BezDayFestOut, else 1; with no label it keeps the caller's value.
            If BezDayFest <> "" Then
                If BezDayFestOut Then
                    WA = 20
                Else
                    WA = 1
                End If
            End If
        End If
    End Sub

#End Region


    Public ExternUrl0 As String = "https://www.dastelefonbuch.de/Postleitzahlen/Suche/#Extern0#"
    Public ExternUrla As String = "https://maps.google.com/maps?q=#Extern1#"
    Public ExternUrlb As String = "https://www.openstreetmap.org/search?query=#Extern1#"
    Public ExternUrl2 As String = "https://www.dastelefonbuch.de/R%C3%BCckw%C3%A4rts-Suche/#Extern2#"
    Public ExternUrl3 As String = "https://www.dastelefonbuch.de/Personen/#Extern3#/#Extern4#"
    Public ExternUrl4 As String = "https://www.google.de/search?q=#Extern0#"

#Region "Öffentliche Strings"

    Public RegistryKey_NORMETO As String = "SOFTWARE\Normeto6400\"
    ''' <summary>
    ''' Prefix of every key stored in TreekeysHash; NodeHash_Exist puts it in front of the relative
    ''' path from Tree_NoBez.
    ''' </summary>
    Public Readonly ROOTKEY As String = "NORMETO\"
    Public Readonly HeaderUSB_Key As String = "NORMETO6644K-JS "
    Public Readonly Data6000Kenn As String = "NORMETO6000"
    Public Readonly Data6200Kenn As String = "NORMETO6200"
    Public Readonly DataSKenn As String = "-"

    ''' <summary>
    ''' Root prefix stripped by Tree_NoBez, whose length serves as the substring offset; it must end
    ''' with a backslash, and ROOTDB is the same name without it. Being a writable field, changing
    ''' it changes how every tree path is made relative.
    ''' </summary>
    Public ROOTBEZ As String = "Datenbank\"
    Public ROOTDB As String = "Datenbank"

    Public BackupFileTyp As String = ".abkp"
    Public DataSave As Boolean = False

#End Region

    'Öffentliche Loads etc
#Region "Öffentliche Loads etc"

    Public ReadOnly Url_Version25 As String = "https://www.kontaktbuch-app.example/download/version25.txt"
    Public ReadOnly Url_NormetoStart As String = "https://www.kontaktbuch-app.example/download/adrlstart.txt"
    Public ReadOnly Url_Normeto As String = "https://www.kontaktbuch-app.example/index.html"
    Public ReadOnly Url_History As String = "https://www.kontaktbuch-app.example/history.htm"
    Public ReadOnly Url_Help As String = "https://www.kontaktbuch-app.example/tipp.htm"
    Public ReadOnly Url_Donate As String = "https://www.kontaktbuch-app.example/spenden.htm"
    Public ReadOnly Url_Contact As String = "https://www.kontaktbuch-app.example/contact.htm"
    Public ReadOnly Url_Update As String = "https://www.kontaktbuch-app.example/download.htm#version"

    Public ReadOnly Url_Taste As String = "https://www.kontaktbuch-app.example/extern/normeto-tasten.pdf"
    Public ReadOnly Url_FileTyp As String = "https://www.kontaktbuch-app.example/extern/normeto-filetyps.pdf"

    Public ReadOnly Url_GooglePlusCode As String = "https://plus.codes/map/"

#End Region


    'TREE - RECHTE KLICK MENU
#Region "Color - Kontext menu TreeView1_right"

    Public Readonly RegColor_FileGrp As Color = Color.LightGray
    Public Readonly RegColor_Post As Color = Color.FromArgb(204, 214, 232)
    Public Readonly RegColor_Lnk As Color = Color.FromArgb(212, 144, 144)
    Public Readonly RegColor_Privat As Color = Color.FromArgb(152, 179, 230)
    Public Readonly RegColor_Office As Color = Color.FromArgb(242, 232, 121)
    Public Readonly RegColor_Bank As Color = Color.FromArgb(203, 222, 189)
    Public Readonly RegColor_Other As Color = Color.FromArgb(191, 170, 215)
    Public Readonly RegColor_ZA As Color = Color.FromArgb(235, 171, 76)
    Public Readonly RegColor_ZB As Color = Color.FromArgb(214, 182, 94)
    Public Readonly RegColor_ZC As Color = Color.FromArgb(215, 215, 97)
    Public Readonly RegColor_Foto As Color = Color.FromArgb(207, 199, 178)

    Public Readonly STA_Red As Color = Color.FromArgb(255, 145, 145)
    Public Readonly STA_Yellow As Color = Color.FromArgb(255, 255, 153)
    Public Readonly STA_Green As Color = Color.FromArgb(168, 208, 141)
    Public Readonly STA_Violett As Color = Color.FromArgb(227, 199, 255)
    Public Readonly STA_Orange As Color = Color.FromArgb(255, 204, 153)
    Public Readonly STA_Blau As Color = Color.FromArgb(142, 170, 219)
    Public Readonly STA_Eisblau As Color = Color.FromArgb(189, 215, 238)
    Public Readonly STA_Beige As Color = Color.FromArgb(196, 186, 145)
    Public Readonly STA_Neutral As Color = Color.FromArgb(240, 240, 240)

    ''' <summary>
    ''' Menu renderer that sets the submenu arrow of every ToolStripMenuItem to gray before the base
    ''' class draws it; all other colors come from the table passed to the constructor, such as
    ''' ContextBColorTable.
    ''' </summary>
    Public Class TSRendererB
        Inherits Windows.Forms.ToolStripProfessionalRenderer
        Protected Overrides Sub OnRenderArrow(ByVal e As System.Windows.Forms.ToolStripArrowRenderEventArgs)
            Dim item As ToolStripMenuItem = TryCast(e.Item, ToolStripMenuItem)
            If Not item Is Nothing Then e.ArrowColor = Color.Gray
            MyBase.OnRenderArrow(e)
        End Sub

        Public Sub New(ByVal PCT As Windows.Forms.ProfessionalColorTable)
            MyBase.New(PCT)
        End Sub
    End Class

    Public SetContextBColor As ContextBColorTable
    ''' <summary>
    ''' Light color table: overrides borders, selection, separators, check marks and the image
    ''' margin; every property not overridden keeps the ProfessionalColorTable default.
    ''' </summary>
    Public Class ContextBColorTable
        Inherits Windows.Forms.ProfessionalColorTable

        Public Overrides ReadOnly Property ToolStripBorder As Color
            Get
                Return Color.DarkGray
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemBorder As Color
            Get
                Return Color.DarkGray
            End Get
        End Property
        Public Overrides ReadOnly Property MenuBorder As Color
            Get
                Return Color.LightGray
            End Get
        End Property

        ''' <summary>
        ''' Menu items and buttons share the same light gray for the selected state, and the three
        ''' gradient stops are equal, so the highlight is a flat color.
        ''' </summary>
        Public Overrides ReadOnly Property MenuItemSelected As Color
            Get
                Return Color.FromArgb(212, 212, 212)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientBegin As Color
            Get
                Return Color.FromArgb(212, 212, 212)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientMiddle As Color
            Get
                Return Color.FromArgb(212, 212, 212)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientEnd As Color
            Get
                Return Color.FromArgb(212, 212, 212)
            End Get
        End Property
        Public Overrides ReadOnly Property SeparatorLight As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property SeparatorDark As Color
            Get
                Return Color.DarkGray
            End Get
        End Property
        Public Overrides ReadOnly Property CheckBackground As Color
            Get
                Return Color.White
            End Get
        End Property
        Public Overrides ReadOnly Property CheckPressedBackground As Color
            Get
                Return Color.SteelBlue
            End Get
        End Property
        Public Overrides ReadOnly Property CheckSelectedBackground As Color
            Get
                Return Color.WhiteSmoke
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
            Get
                Return Color.FromArgb(244, 244, 244)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
            Get
                Return Color.FromArgb(244, 244, 244)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
            Get
                Return Color.FromArgb(244, 244, 244)
            End Get
        End Property
    End Class

    'DUNKEL
    Public Class TSRendererD
        Inherits Windows.Forms.ToolStripProfessionalRenderer
        ''' <summary>
        ''' Same arrow handling as TSRendererB; the two renderer classes differ only in name.
        ''' </summary>
        Protected Overrides Sub OnRenderArrow(ByVal e As System.Windows.Forms.ToolStripArrowRenderEventArgs)
            Dim item As ToolStripMenuItem = TryCast(e.Item, ToolStripMenuItem)
            If Not item Is Nothing Then e.ArrowColor = Color.Gray
            MyBase.OnRenderArrow(e)
        End Sub

        Public Sub New(ByVal PCT As Windows.Forms.ProfessionalColorTable)
            MyBase.New(PCT)
        End Sub
    End Class
    Public SetContextDColor As ContextDColorTable
    ''' <summary>
    ''' Dark color table: panels and tool strips use (25, 25, 25), buttons and checked states (38,
    ''' 38, 38), selection (128, 128, 128) and the image margin (55, 55, 55); other properties keep
    ''' the ProfessionalColorTable defaults.
    ''' </summary>
    Public Class ContextDColorTable
        Inherits Windows.Forms.ProfessionalColorTable

        Public Overrides ReadOnly Property ToolStripContentPanelGradientBegin As Color
            Get
                Return Color.FromArgb(25, 25, 25)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripContentPanelGradientEnd As Color
            Get
                Return Color.FromArgb(25, 25, 25)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripPanelGradientBegin As Color
            Get
                Return Color.FromArgb(25, 25, 25)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripPanelGradientEnd As Color
            Get
                Return Color.FromArgb(25, 25, 25)
            End Get
        End Property

        Public Overrides ReadOnly Property ToolStripGradientBegin As Color
            Get
                Return Color.FromArgb(25, 25, 25)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
            Get
                Return Color.FromArgb(25, 25, 25)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripGradientEnd As Color
            Get
                Return Color.FromArgb(25, 25, 25)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedGradientMiddle As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedHighlight As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonCheckedHighlightBorder As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedHighlight As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedHighlightBorder As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property ToolStripBorder As Color
            Get
                Return Color.FromArgb(25, 25, 25)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuItemBorder As Color
            Get
                Return Color.FromArgb(25, 25, 25)
            End Get
        End Property
        Public Overrides ReadOnly Property MenuBorder As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemSelected As Color
            Get
                Return Color.FromArgb(128, 128, 128)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientBegin As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientMiddle As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property ButtonSelectedGradientEnd As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property SeparatorLight As Color
            Get
                Return Color.FromArgb(40, 40, 40)
            End Get
        End Property
        Public Overrides ReadOnly Property SeparatorDark As Color
            Get
                Return Color.FromArgb(128, 128, 128)
            End Get
        End Property
        Public Overrides ReadOnly Property CheckBackground As Color
            Get
                Return Color.FromArgb(38, 38, 38)
            End Get
        End Property
        Public Overrides ReadOnly Property CheckPressedBackground As Color
            Get
                Return Color.FromArgb(255, 255, 255)
            End Get
        End Property
        Public Overrides ReadOnly Property CheckSelectedBackground As Color
            Get
                Return Color.FromArgb(128, 128, 128)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
            Get
                Return Color.FromArgb(55, 55, 55)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
            Get
                Return Color.FromArgb(55, 55, 55)
            End Get
        End Property
        Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
            Get
                Return Color.FromArgb(55, 55, 55)
            End Get
        End Property
    End Class
#End Region

    'Systemtypen und PDF etc
#Region "UC1muster / Icons - Types etc"

    ''' <summary>
    ''' Folder prefix for icon files; CreateShortcut appends the icon file name to it directly, so
    ''' it needs a trailing backslash.
    ''' </summary>
    Public IconFolder As String

    Public Readonly MinIconByte As Integer = 100

    Public Structure AAXX
        Dim PLZ As String
        Dim ORT As String
        Dim TEI As String
        Dim LAN As String 'Bundesland
        Dim REG As String 'REgion Land
    End Structure
    Public F20 As AAXX

    ''' <summary>
    ''' Element type of the PLZ array, which runs from 1 to PLZAnz.
    ''' </summary>
    Public Structure PLZZ
        Dim sPLZ As String
        Dim sOrt As String
    End Structure

    Public Structure DDGG
        Dim BEZ As String
        Dim TAG As String
        Dim BIS As Long
        Dim ART As Integer
        Dim IND As Integer 'wegen Sortierung
        Dim WID As Integer
        Dim HAP As String
        Dim TOD As String
    End Structure

    Public Structure RXXX
        Dim AppID As String
        Dim App As String
        Dim AppArt As String   'AppArt exPortable 'AppPortable'AppNetwork
        Dim AppBkp As String 'War ein Pfad  statt Value ein Value string= 0,6 GB  ->Value ist Bytesize>Grösse MB/GB
        Dim AppBkpSet As String
        Dim AppByte As String
        Dim AppDB As String
        Dim AppRun As String
        Dim AppNetwork As String
        Dim XName As String
        Dim XDate As String
        Dim XTotal As String
        Dim XIndex As String
    End Structure

    ''' <summary>
    ''' Element type of TER, counted by TPAnz.
    ''' </summary>
    Public Structure TERM
        Dim GKEY As String
        Dim KeyOne As String
        Dim Name As String
        Dim Datum As String
        Dim Time As String
        Dim SortT As String
        Dim OneDay As Boolean
        Dim Interval As Integer
        Dim IntervalMonth As Integer
        Dim Farbe As Integer
        Dim Temp As Boolean
    End Structure

    Public Structure ZUAA
        Dim Left As Integer
        Dim Top As Integer
        Dim Width As Integer
        Dim Height As Integer
    End Structure

    Public Structure ZUZU
        Dim Art As Integer
        Dim Col As SizeF
        Dim Row1 As String
        Dim Row2 As String
        Dim Row3 As String
    End Structure

#End Region

    'DATA SET KARTEI TREE ETC
#Region "Definition ReDim structure"

    Public iREG As Integer 'Reg Anzahl gemerkt
    Public RKarte() As RRRR    'Reg Karteikarten Color etc.

    Public RXXAnz As Integer
    Public RXX() As RXXX

    ''' <summary>
    ''' Shared record type of RKarte, imKarte and tColor.
    ''' </summary>
    Public Structure RRRR
        Dim iName As String
        Dim Image As Integer
        Dim iCheck As Boolean
    End Structure

    Public tCOL As Integer               'TreeView GIF Color max Anzahl
    Public tColor() As RRRR    'TreeView GIF Color

    ''' <summary>
    ''' TreeU runs from 1 to TAnz; GRP_Exists scans it by FullPath.
    ''' </summary>
    Public TAnz As Integer
    Public TreeU() As TREETMP

    Public Structure TREETMP
        Dim Text As String
        Dim Title As String
        Dim Quickinfo As String
        Dim FullPath As String
        Dim SmallPath As String
        Dim SortPath As String
        Dim TagIndex As Integer
        Dim LnkAnz As Integer
        Dim Image As Integer
        Dim Foto As Boolean
        Dim Mark As Integer
    End Structure

    Public DataIndex As Integer
    ''' <summary>
    ''' DataSumme is the number of records in DATA, stored in slots 1 to DataSumme; every record
    ''' loop in this module relies on DATA being at least that long.
    ''' </summary>
    Public DataSumme As Integer
    Public DATA() As DDXX

    Public CAnz As Integer
    Public CInd As Integer
    Public CItem() As LLLLL
    ''' <summary>
    ''' Name and Whois pair used for the link, phone, mobile, mail and web lists of DDXX and for
    ''' CItem.
    ''' </summary>
    Public Structure LLLLL
        Dim Name As String
        Dim Whois As String
    End Structure

    Public ImgRegA() As Image
    Public ImgRegB() As Image
    Public ImgOrd16() As Image
    Public ImgOrd24() As Image
    Public ImgSTA() As Image
    Public ImgCC() As Image

#End Region

    'IMPORT
#Region "Import Name Image etc."

    Public IMPOAnz As Integer
    ''' <summary>
    ''' IMPO holds records of the same DDXX shape as DATA, counted by IMPOAnz.
    ''' </summary>
    Public IMPO() As DDXX

#End Region

    'SYNC
#Region "Sync"

    Public SYNC() As DDXX
    Public SYNCAnz As Integer

#End Region

    'SYNC
#Region "Sync"

    Public SYNCPassArt As Integer

#End Region

    'GEBURTSTAG VON HEUTE
#Region "Geburtstag von heute ..."

    Public iGEB As Integer
    Public GEB() As DDGG

#End Region

    'DATA Info etc.
#Region "Datenbank Infos etc"

    ''' <summary>
    ''' Element type of ZuVer, counted by ZuAnz.
    ''' </summary>
    Public Structure FAVCC
        Dim BEZ As String
        Dim ART As Integer
    End Structure

#End Region

    'Komplexen Struktur zu EINFACHEN
#Region "Info String Farben etc etc"

    ''' <summary>
    ''' Resets record IDD to empty: strings to "", counts to 0, the SecureString bank fields and
    ''' FotoBytes to Nothing, and every sub-list to a single unused slot 0 so loops from 1 to the
    ''' count do nothing. MARK, IsNEW, lID, GebSort, TreeNav, PosListGrp, VER, EDI, PRO and
    ''' FotoOrgPath are not touched and keep their values. An IDD outside DATA makes each statement
    ''' fail and be skipped, leaving everything unchanged.
    ''' </summary>
    Public Sub DataID_Null(ByVal IDD As Integer)
        On Error Resume Next
        '------------------------------------------------------- ------------   
        'Info Strings         
        DATA(IDD).BEZ = "" 'sum post lnK
        DATA(IDD).DAT = ""
        DATA(IDD).GRP = ""
        DATA(IDD).GRA = ""
        DATA(IDD).USE = ""
        DATA(IDD).ART = 0
        DATA(IDD).STA = ""
        DATA(IDD).GRE = ""
        DATA(IDD).KEY = ""
        '------------------------------------------------------- ------------
        'Zusatzstrings        
        DATA(IDD).DataSeek = 0
        DATA(IDD).DataSeekFoto = 0
        '------------------------------------------------------- ------------
        '------------------------------------------------------- ------------ 
        'STRING
        DATA(IDD).Anrede = ""
        DATA(IDD).Nachname = ""
        DATA(IDD).Vorname = ""
        DATA(IDD).Ortsteil = ""
        DATA(IDD).StrasseNr = ""
        DATA(IDD).PLZ_Wohnort = ""
        DATA(IDD).Wohnort = ""
        DATA(IDD).Region = ""
        DATA(IDD).PlusCode = ""
        '------------------------------------------------------- ------------
        'Integer und Class
        DATA(IDD).iLNK = 0
        ' iLNK was just set to 0, so this ReDim leaves ILINK with slot 0 only, matching the other
        ' lists below.
        ReDim DATA(IDD).ILINK(DATA(IDD).iLNK)
        'STRING
        DATA(IDD).DatOrdner = ""
        DATA(IDD).TAGS = ""
        '------------------------------------------------------- ------------ 
        'Integer und Class
        DATA(IDD).pTANZ = 0
        ReDim DATA(IDD).pPTelefon(0)
        DATA(IDD).pMANZ = 0
        ReDim DATA(IDD).pPMobil(0)
        DATA(IDD).pEANZ = 0
        ReDim DATA(IDD).pPEMail(0)
        DATA(IDD).pWANZ = 0
        ReDim DATA(IDD).pPWeb(0)
        DATA(IDD).pFax = ""
        '------------------------------------------------------- ------------ 
        'Integer und Class
        DATA(IDD).gTANZ = 0
        ReDim DATA(IDD).gGTelefon(0)
        DATA(IDD).gMANZ = 0
        ReDim DATA(IDD).gGMobil(0)
        DATA(IDD).gEANZ = 0
        ReDim DATA(IDD).gGEmail(0)
        DATA(IDD).gWANZ = 0
        ReDim DATA(IDD).gGWEB(0)
        'STRING
        DATA(IDD).gFirma = ""
        DATA(IDD).gAbteilung = ""
        DATA(IDD).gFax = ""
        DATA(IDD).gPost = ""
        DATA(IDD).gPLZ = ""
        DATA(IDD).gORT = ""
        DATA(IDD).gStrasseNr = ""
        '------------------------------------------------------- ------------ 
        'STRING
        DATA(IDD).Bank = "" 'bank
        DATA(IDD).BLZ = Nothing      '-----------------------------Securestring
        DATA(IDD).Konto = Nothing    '-----------------------------Securestring
        DATA(IDD).IBAN = Nothing      '-----------------------------Securestring
        DATA(IDD).BIC = Nothing       '-----------------------------Securestring
        DATA(IDD).Mandat = ""
        '------------------------------------------------------- ------------ 
        'STRING bem Bemerkung
        DATA(IDD).Bemerkung = ""
        '------------------------------------------------------- ------------ 
        'STRING Gebcheck
        DATA(IDD).Geburtstag = ""
        DATA(IDD).Geburtsname = ""
        DATA(IDD).Geburtsort = ""
        DATA(IDD).GebChkOFF = ""
        DATA(IDD).Geschlecht = ""
        DATA(IDD).TodesTag = ""
        '------------------------------------------------------- ------------ 
        'STRING Feld 1-18
        DATA(IDD).Feld1 = ""
        DATA(IDD).Feld2 = ""
        DATA(IDD).Feld3 = ""
        DATA(IDD).Feld4 = ""
        DATA(IDD).Feld5 = ""
        DATA(IDD).Feld6 = ""
        DATA(IDD).Feld7 = ""
        DATA(IDD).Feld8 = ""
        DATA(IDD).Feld9 = ""
        DATA(IDD).Feld10 = ""
        DATA(IDD).Feld11 = ""
        DATA(IDD).Feld12 = ""
        DATA(IDD).Feld13 = ""
        DATA(IDD).Feld14 = ""
        DATA(IDD).Feld15 = ""
        DATA(IDD).Feld16 = ""
        DATA(IDD).Feld17 = ""
        DATA(IDD).Feld18 = ""
        '------------------------------------------------------- ------------ 
        'STRING FOTO
        DATA(IDD).FotoBytes = Nothing
        DATA(IDD).FotoOrgDate = ""
        DATA(IDD).FotoDateEdit = ""
        DATA(IDD).FotoName = ""
        DATA(IDD).FotoExportName = ""
        DATA(IDD).FotoOrgFile = ""
        DATA(IDD).FotoTyp = 0  'IntBig
        DATA(IDD).FotoZipSize = 0
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Record held in DATA, IMPO and SYNC. Members of a new array element start as Nothing;
    ''' comparisons with "" treat Nothing as empty, but .Length and .ToLower throw on it, which is
    ''' why DataID_Null sets strings to "". Copying a DDXX copies its array members by reference, so
    ''' the copy and the original share ILINK and the phone, mail and web lists until one of them is
    ''' ReDim'd.
    ''' </summary>
    Public Structure DDXX
        Dim MARK As Boolean
        Dim IsNEW As Integer
        Dim lID As Integer   'muss gehen
        Dim GebSort As String

        Dim TreeNav As Integer 'long
        Dim DataSeek As Integer            'Data Seek 'LongBig
        Dim DataSeekFoto As Integer        'Data Seek Foto 'long
        Dim PosListGrp As Integer

        Dim VER As Boolean
        Dim EDI As Boolean

        'strings
        Dim BEZ As String 'sum post lnK
        Dim DAT As String
        Dim GRP As String
        Dim GRA As String
        Dim STA As String
        Dim GRE As String
        Dim KEY As String
        Dim USE As String
        Dim ART As Integer
        Dim PRO As Integer
        ' Strings
        Dim Anrede As String
        Dim Nachname As String
        Dim Vorname As String
        Dim Ortsteil As String
        Dim StrasseNr As String
        Dim PLZ_Wohnort As String
        Dim Wohnort As String
        Dim Region As String
        Dim PlusCode As String

        'Zug - Info
        Dim iLNK As Integer
        Dim ILINK() As LLLLL

        'prtiv
        Dim DatOrdner As String
        Dim TAGS As String

        Dim pTANZ As Integer
        Dim pPTelefon() As LLLLL
        Dim pMANZ As Integer
        Dim pPMobil() As LLLLL
        Dim pEANZ As Integer
        Dim pPEMail() As LLLLL
        Dim pWANZ As Integer
        Dim pPWeb() As LLLLL
        Dim pFax As String

        ' GESCHAEFT Firmenkopf
        Dim gFirma As String
        Dim gAbteilung As String
        Dim gStrasseNr As String
        Dim gPost As String 'Postfach
        Dim gPLZ As String
        Dim gORT As String

        Dim gTANZ As Integer
        Dim gGTelefon() As LLLLL
        Dim gMANZ As Integer
        Dim gGMobil() As LLLLL
        Dim gEANZ As Integer
        Dim gGEmail() As LLLLL
        Dim gWANZ As Integer
        Dim gGWEB() As LLLLL
        Dim gFax As String

        Dim Bank As String
        Dim IBAN As SecureString
        Dim BIC As SecureString
        Dim Mandat As String
        Dim BLZ As SecureString
        Dim Konto As SecureString

        Dim Bemerkung As String
        Dim Geburtstag As String
        Dim Geburtsname As String
        Dim Geburtsort As String
        Dim GebChkOFF As String
        Dim Geschlecht As String
        Dim TodesTag As String

        Dim Feld1 As String
        Dim Feld2 As String
        Dim Feld3 As String
        Dim Feld4 As String
        Dim Feld5 As String
        Dim Feld6 As String
        Dim Feld7 As String
        Dim Feld8 As String
        Dim Feld9 As String
        Dim Feld10 As String
        Dim Feld11 As String
        Dim Feld12 As String
        Dim Feld13 As String
        Dim Feld14 As String
        Dim Feld15 As String
        Dim Feld16 As String
        Dim Feld17 As String
        Dim Feld18 As String

        'Foto
        Dim FotoTyp As Integer
        Dim FotoName As String
        Dim FotoBytes() As Byte
        Dim FotoZipSize As Integer
        Dim FotoOrgDate As String
        Dim FotoDateEdit As String
        Dim FotoOrgFile As String
        Dim FotoExportName As String
        Dim FotoOrgPath As String

    End Structure

#End Region

    'Combo Vorgaben
#Region "Combo Vorgaben"

    ''' <summary>
    ''' Refills all five combo lists. Zero_Combo_Gesammelt and Zero_Combo_Links read DATA, so
    ''' records should be loaded before this runs.
    ''' </summary>
    Public Sub Zero_Combo()
        Zero_Combo_Anrede()
        Zero_Combo_Gesammelt()
        Zero_Combo_Land()
        Zero_Combo_Links()
        Zero_Combo_Termine()
    End Sub

    ''' <summary>
    ''' Twenty slots with fourteen preset salutations; slots 15 to 20 are empty strings, and
    ''' Combo1Anz still counts all 20.
    ''' </summary>
    Private Sub Zero_Combo_Anrede()
        Combo1Anz = 20
        ReDim Combo1(Combo1Anz)
        Combo1(1) = "Frau"
        Combo1(2) = "Herr"
        Combo1(3) = "Dr."
        Combo1(4) = "Frau Dr."
        Combo1(5) = "Herr Dr."
        Combo1(6) = "Frau Dr. med."
        Combo1(7) = "Herr Dr. med."
        Combo1(8) = "Prof."
        Combo1(9) = "Frau Prof."
        Combo1(10) = "Herr Prof."
        Combo1(11) = "Frau Prof. Dr."
        Combo1(12) = "Herr Prof. Dr."
        Combo1(13) = "Firma"
        Combo1(14) = "Familie"
        Combo1(15) = ""
        Combo1(16) = ""
        Combo1(17) = ""
        Combo1(18) = ""
        Combo1(19) = ""
        Combo1(20) = ""
    End Sub

    ''' <summary>
    ''' Collects the distinct "PLZ - Wohnort" strings of all records that have both fields filled,
    ''' then sorts them. Each record matches at least itself in the nested loop, so every record
    ''' with both fields contributes its own pair, and the nested loops run DataSumme squared times.
    ''' Example: two records with postcodes 11111 and 22222 for the same place give two entries.
    ''' </summary>
    Private Sub Zero_Combo_Gesammelt()
        Combo7Anz = 0
        ReDim Combo7(Combo7Anz)
        If DataSumme > 0 Then
            Dim i, i2, i3, iFound As Integer
            Dim sPlzOrt As String
            For i = 1 To DataSumme
                For i2 = 1 To DataSumme
                    ' Wohnort and PLZ_Wohnort must not be Nothing here: .Length throws on Nothing
                    ' and this routine has no error handler.
                    If DATA(i).Wohnort.Length > 0 And DATA(i).PLZ_Wohnort.Length > 0 And DATA(i2).Wohnort.Length > 0 And DATA(i2).PLZ_Wohnort.Length > 0 Then
                        If DATA(i).Wohnort = DATA(i2).Wohnort Then
                            sPlzOrt = DATA(i2).PLZ_Wohnort & " - " & DATA(i2).Wohnort
                            iFound = 0
                            For i3 = 1 To Combo7Anz
                                If Combo7(i3) = sPlzOrt Then iFound = i3 : Exit For
                            Next
                            If iFound = 0 Then
                                Combo7Anz += 1
                                ReDim Preserve Combo7(Combo7Anz)
                                Combo7(Combo7Anz) = sPlzOrt
                            End If
                        End If
                    End If
                Next
            Next
            Zero_Combo_Sort(Combo7)
        End If
    End Sub

    ''' <summary>
    ''' Thirty slots with 28 names and two empty strings. After Zero_Combo_Sort the two empty
    ''' strings sort to slots 1 and 2, ahead of the names, and slot 0 stays Nothing.
    ''' </summary>
    Private Sub Zero_Combo_Land()
        Combo4Anz = 30
        ReDim Combo4(Combo4Anz)
        Combo4(1) = "Deutschland / Baden-Württemberg"
        Combo4(2) = "Deutschland / Bayern"
        Combo4(3) = "Deutschland / Berlin"
        Combo4(4) = "Deutschland / Brandenburg"
        Combo4(5) = "Deutschland / Bremen"
        Combo4(6) = "Deutschland / Hamburg"
        Combo4(7) = "Deutschland / Hessen"
        Combo4(8) = "Deutschland / Mecklenburg-Vorpommern"
        Combo4(9) = "Deutschland / Niedersachsen"
        Combo4(10) = "Deutschland / Nordrhein-Westfalen"
        Combo4(11) = "Deutschland / Rheinland-Pfalz"
        Combo4(12) = "Deutschland / Saarland"
        Combo4(13) = "Deutschland / Sachsen"
        Combo4(14) = "Deutschland / Sachsen-Anhalt"
        Combo4(15) = "Deutschland / Schleswig-Holstein"
        Combo4(16) = "Deutschland / Thüringen"
        Combo4(17) = "Schweiz"
        Combo4(18) = "Österreich"
        Combo4(19) = "Frankreich"
        Combo4(20) = "Dänemark"
        Combo4(21) = "Niederlande"
        Combo4(22) = "Belgien"
        Combo4(23) = "Luxemburg"
        Combo4(24) = "Tschechien"
        Combo4(25) = "Polen"
        Combo4(26) = "Norwegen"
        Combo4(27) = "Schweden"
        Combo4(28) = "Italien"
        Combo4(29) = ""
        Combo4(30) = ""
        Zero_Combo_Sort(Combo4)
    End Sub

    ''' <summary>
    ''' Fills Combo8 with link names from DATA. For each of the 20 slots all links of all records
    ''' are scanned, and every Whois that is not the literal "&gt;&gt;&gt;&gt;&gt;&gt;" and not yet
    ''' in any slot is written into the current slot, so the last such name in scan order wins that
    ''' slot. Example: links "Sohn" then "Tochter" give slot 1 "Tochter", slot 2 "Sohn", and the
    ''' remaining slots stay empty. The list is not sorted.
    ''' </summary>
    Private Sub Zero_Combo_Links()
        Combo8Anz = 20
        ReDim Combo8(Combo8Anz)
        Dim i, i2, i3, iFound, iLnk, iAdd As Integer
        iAdd = 0
        If DataSumme > 0 Then
            For i = 1 To Combo8Anz
                Combo8(i) = ""
                For i2 = 1 To DataSumme
                    For iLnk = 1 To DATA(i2).iLNK
                        If DATA(i2).ILINK(iLnk).Whois <> ">>>>>>" Then
                            iFound = 0
                            For i3 = 1 To Combo8Anz
                                If DATA(i2).ILINK(iLnk).Whois = Combo8(i3) Then iFound = i3
                            Next
                            If iFound = 0 Then
                                Combo8(i) = DATA(i2).ILINK(iLnk).Whois
                                iAdd += 1
                            End If
                        End If
                    Next
                Next
            Next
        End If
        ' iAdd counts the names added over all passes, so the defaults apply only when none was
        ' found.
        If DataSumme = 0 Or iAdd = 0 Then
            Combo8(1) = "Bruder"
            Combo8(2) = "Schwester"
            Combo8(3) = "Sohn"
            Combo8(4) = "Tochter"
            Combo8(5) = "Mutter"
            Combo8(6) = "Vater"
            Combo8(7) = "Großvater"
            Combo8(8) = "Großmutter"
            Combo8(9) = "Enkel"
            Combo8(10) = "Enkelin"
            Combo8(11) = "Freund"
            Combo8(12) = "Freundin"
            Combo8(13) = "Ehemann"
            Combo8(14) = "Ehefrau"
            Combo8(15) = "Kollege"
            Combo8(16) = "Kollegin"
            Combo8(17) = "Verein"
            Combo8(18) = "Club"
            Combo8(19) = ""
            Combo8(20) = ""
        End If
    End Sub

    ''' <summary>
    ''' Ten empty entries; no count field tracks Combo6.
    ''' </summary>
    Private Sub Zero_Combo_Termine()
        ReDim Combo6(10)
        Dim i As Integer
        For i = 1 To 10
            Combo6(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' Sorts ListA in place from slot 1 upward: SortKeys copies the entries and Array.Sort reorders
    ''' ListA in step with its keys under the current culture. SortKeys(0) stays Nothing and sorts
    ''' first, so slot 0 keeps its place.
    ''' </summary>
    Private Sub Zero_Combo_Sort(ByRef ListA() As String)
        Dim SortKeys(UBound(ListA)) As String
        Dim i As Integer
        For i = 1 To UBound(ListA)
            SortKeys(i) = ListA(i)
        Next
        Array.Sort(SortKeys, ListA)
        SortKeys = Nothing
    End Sub

#End Region

    'SAFE ETC
#Region "SAFE"

    ''' <summary>
    ''' Filled by Load_AllTags: AllTags holds AnzTags tags from slot 1 onward, and TagsON tells
    ''' whether any record has tags.
    ''' </summary>
    Public TagsON As Boolean
    Public AnzTags As Integer
    Public AllTags() As String

    ''' <summary>
    ''' Get_SaveLevelString counts a set SecurePP, together with a configured USB file path, toward
    ''' the S1 level.
    ''' </summary>
    Public SecurePP As SecureString

    ''' <summary>
    ''' Safe runs from 1 to sAnz; Cat_ListRefresh reads the sCat of each entry.
    ''' </summary>
    Public sAnz As Integer
    Public Safe() As TRES
    Public SafeO As TRES

    Public sAnzImpo As Integer
    Public Safe_LastEdit As String
    Public SafeImpo() As TRES

    ''' <summary>
    ''' Entry type of Safe, SafeO and SafeImpo; sPass is kept as a SecureString.
    ''' </summary>
    Public Structure TRES
        Dim KEY As String
        Dim DateString As Long
        Dim FavNET As Integer
        Dim sCat As String
        Dim sGDate As String
        Dim sEDate As String
        Dim sName As String
        Dim sSort As String
        Dim SUser As String
        Dim sPass As SecureString
        Dim sUrl As String
        Dim sInfo As String
        Dim sBytes As Byte()
        Dim sLnk As String
        Dim sNoPicNet As String
    End Structure

    Public ZuAnz As Integer
    Public ZuVer() As FAVCC


#End Region

    'Internet ETC
#Region "Internet String Browser Anzahl"

    Public BAnzTags As Integer
    Public BAllTags() As String

#End Region

    'StÖR-String-Zeichen-Causing
#Region "Umlaute ersetzen? // Sonderzeichen ersetzen ?? // Html UTF-8 Sonderzeichen"

    Public AnzU8 As Integer
    Public U8Tab() As UTF8TAB
    ''' <summary>
    ''' Element type of U8Tab, counted by AnzU8.
    ''' </summary>
    Public Structure UTF8TAB
        Dim Sign As String
        Dim Value As String
        Dim Name As String
    End Structure

#End Region

    'PASSWORT
#Region "PasWort"

    ''' <summary>
    ''' Get_SaveLevelString reads this through SecureToString, so Nothing and an empty password are
    ''' treated alike.
    ''' </summary>
    Public DataPassPP As SecureString

#End Region

    'Einstellungen
#Region "Einstellungen XML"

    ''' <summary>
    ''' Settings record held in ASet. This module reads f1_DarkMode, f1_Startup, f7_chkAES256,
    ''' f7_DataUSBFile, f7_BackupFolder, f7_BackNO, f7_chkMarkExplorer, f8_CalFest and f8_Moon, and
    ''' Zufall_DonateRND writes f18_DonateRndZZ.
    ''' </summary>
    Public Structure XMLUU
        Dim f1_NameBezDB As String
        Dim f1_ToOld As Boolean
        Dim f1_NormetoStringDate As String
        Dim f1_DataEditID As Integer
        Dim f1_DataEditXml As Integer
        Dim f1_DataIndex As Integer
        Dim f1_DataTree As String
        Dim f1_ExportFolder As String
        Dim f1_fav0, f1_fav1, f1_fav2, f1_fav3, f1_fav4, f1_fav5, f1_fav6, f1_fav7, f1_fav8, f1_fav9 As String
        Dim f1_Filter00, f1_Filter01, f1_Filter02, f1_Filter03, f1_Filter04 As String
        Dim f1_Filter05, f1_Filter06, f1_Filter07, f1_Filter08, f1_Filter09 As String
        Dim f1_FristStart As Boolean
        Dim f1_GrpAllView As Integer
        Dim f1_GrpIndFilter As Integer
        Dim f1_GuideFile As String
        Dim f1_Height As Integer
        Dim f1_ImportFolder As String
        Dim f1_LastFileSet As String
        Dim f1_Left As Integer
        Dim f1_ListGrpIconSize As Integer
        Dim f1_ListGrpSort As Integer
        Dim f1_ListGrpSortAZ As Boolean
        Dim f1_ScreenFolder As String
        Dim f1_Split1 As Integer
        Dim f1_Split2 As Integer
        Dim f1_Top As Integer
        Dim f1_TreeDetails As Boolean
        Dim f1_Width As Integer
        Dim f1_WindowState As Integer
        Dim f1_WindowMax As Boolean
        Dim f1_DarkMode As Boolean
        Dim f1_Printer As String
        Dim f1_Startup As Integer
        Dim f1_FotoExpoFolder As String
        Dim f1_DialogLastFile As String
        Dim f1_LastOpenDate As String
        Dim f1_OldVersion As String
        Dim f1_PortabePanel As String
        Dim f1_Direkt As Boolean
        Dim f1_TextAdapt As Boolean
        Dim f1_TitleDB As Boolean
        Dim f1_TitleBkp As Boolean
        Dim f1_TitleExe As Boolean
        Dim f2_DocsFolder As String
        Dim f2_FotoFolder As String
        Dim f2_Width As Integer
        Dim f2_Height As Integer
        Dim f2_FotoListSort As Integer
        Dim f14_View As Integer
        Dim f14_Width As Integer
        Dim f14_Height As Integer
        Dim f16_Color As String
        Dim f18_DonateRndZZ As Integer
        Dim f21_Height As Integer
        Dim f21_Width As Integer
        Dim f26_Head As String
        Dim f26_Data, f26_Grp, f26_Links, f26_Bank, f26_Bem, f26_Foto, f26_Office, f26_Other, f26_Privat As Boolean
        Dim f26_ZA, f26_ZB, f26_ZC, f26_BigFont, f26_Sort, f26_Gray, f26_Sta, f26_Alias, f26_Date, f26_Page As Boolean
        Dim f26_Water As String
        Dim f26_Water45 As Boolean
        Dim f28_Width As Integer
        Dim f28_Height As Integer
        Dim f3_chkSearch As Boolean
        Dim f3_search00, f3_search01, f3_search02, f3_search03, f3_search04 As String
        Dim f3_search05, f3_search06, f3_search07, f3_search08, f3_search09 As String
        Dim f3_SearchString As String
        Dim f3_printsearch As Boolean
        Dim f32_Left As Integer
        Dim f32_Top As Integer
        Dim f32_Width As Integer
        Dim f32_Height As Integer
        Dim f32_SplitterDistance As Integer
        Dim f32_Collaps As Boolean
        Dim f32_ViewList As Integer
        Dim f32_CSVFolder As String
        Dim f32_FavFolder As String
        Dim f32_Sort As Integer
        Dim f33_MarkItemEdit As Integer
        Dim f33_Width As Integer
        Dim f33_Height As Integer
        Dim f4_Height As Integer
        Dim f4_ListView As Integer
        Dim f4_Under As Boolean
        Dim f4_Width As Integer
        Dim f4_VcfArt As Integer
        Dim f4_VcfFoto As Boolean
        Dim f4_VcfVer As Integer
        Dim f4_VcfOne As Boolean
        Dim f4_CsvTrenner As String
        Dim f42_Bank, f42_DataGrp, f42_Foto, f42_Links, f42_Office, f42_Other, f42_Privat, f42_ZA, f42_ZB, f42_ZC As Boolean
        Dim f44_Width As Integer
        Dim f44_height As Integer
        Dim f5_Height As Integer
        Dim f5_Width As Integer
        Dim f51_Height As Integer
        Dim f51_Row6 As Integer
        Dim f51_SortList As Integer
        Dim f51_SortAs As Boolean
        Dim f51_Width As Integer
        Dim f7_chkAES256, f7_chkAge, f7_chkBank, f7_chkBem, f7_chkBlatt, f7_chkClient, f7_chkClip As Boolean
        Dim f7_chkColorReg, f7_chkDirekt, f7_chkDragDrop, f7_chkFastMouse, f7_chkFilter As Boolean
        Dim f7_chkCoFont As String
        Dim f7_chkGebOut, f7_chkGeburt, f7_chk_Col8, f7_chk_Col9, f7_chk_Col11, f7_chk_Col12, f7_chkGS As Boolean
        Dim f7_chkHeader As Integer
        Dim f7_chkQuickInfo, f7_chkLastFile, f7_chkList, f7_chkMenu, f7_chkLines, f7_chkMini, f7_chkNetInfo As Boolean
        Dim f7_chkNoInfo, f7_chkPaste, f7_ChkRowColor, f7_chkStatus, f7_chkStern, f7_chkSuspend, f7_chkSymbol As Boolean
        Dim f7_chkSymReg2, f7_chkTask, f7_chkTrash, f7_chkTrashNO, f7_chkTreeRight, f7_chkUpper, f7_chkUrlShort As Boolean
        Dim f7_chkWav, f7_chkZA, f7_chkZB, f7_chkZC, f7_chkZufall As Boolean
        Dim f7_Color0, f7_Color1, f7_Color2, f7_Color3, f7_Color4, f7_Color5, f7_Color6, f7_Color7, f7_Color8 As Color
        Dim f7_Extern0, f7_Extern1, f7_Extern2, f7_Extern3, f7_Extern4 As String
        Dim f7_Field1, f7_Field2, f7_Field3, f7_Field4, f7_Field5, f7_Field6 As Integer
        Dim f7_FieldTyp1, f7_FieldTyp2, f7_FieldTyp3, f7_FieldTyp4, f7_FieldTyp5, f7_FieldTyp6 As Integer
        Dim f7_GebTage As Integer
        Dim f7_SetRows As Integer
        Dim f7_TabShow As String
        Dim f7_Status0, f7_Status1, f7_Status2, f7_Status3, f7_Status4, f7_Status5, f7_Status6, f7_Status7, f7_Status8 As String
        Dim f7_chkFolUnder, f7_CalView, f7_Cal7DaysStart, f7_ChkPlusMinus, f7_ChkFotoAni, f7_ChkUpdate, f7_ChkMark As Boolean
        Dim f7_chkMarkExplorer As Boolean
        Dim f7_DataUSBFile As String
        Dim f7_USBKeyFolder As String
        Dim f7_BackupAnz As Integer
        Dim f7_BackupFolder As String
        Dim f7_BackNO, f7_SafeAll, f7_StartAni, f7_SuperStart, f7_DeathYear, f7_RgbBar, f7_Gitter As Boolean
        Dim f7_Skin As Integer
        Dim f7_RenameNode, f7_OFFLINE, f7_SetDetail, f7_FavView As Boolean
        Dim f7_ABC_Mark As Integer
        Dim f8_CalGeb, f8_CalFest, f8_CalKW As Boolean
        Dim f8_CalStartDate As String
        Dim f8_CalTermin, f8_CalHeute, f8_CalErster, f8_CalUserStartDate As Boolean
        Dim f8_CalAnzDays As Integer
        Dim f8_CalAnzHeute As Integer
        Dim f8_CalSymbol, f8_MonatTag, f8_MonatTagEnde, f8_AlleXXMonate, f8_Moon As Boolean
        Dim f8_CalWidth As String
        Dim f92_Height As Integer
        Dim f92_Left As Integer
        Dim f92_Top As Integer
        Dim f92_Width As Integer
        Dim f99_Left As Integer
        Dim f99_Top As Integer
        Dim f99_Width As Integer
        Dim f99_Height As Integer
        Dim f99_Dock As Integer
    End Structure

#End Region

End Module
