' Declares the shared state of the main window class: the imports it uses, instance fields that
' carry values between the form's members, and fixed codes for file headers, encryption modes,
' open results, window titles and photo sizes. It also imports a shell file-operation function.
' There are no method bodies, so nothing here assigns a field, and every field starts at its
' type's default (False, 0, Nothing or DateTime.MinValue) when the form is constructed. Importing
' the class itself lets its nested types and shared members be named without qualification.
Imports NORMETO.Form1
Imports System.IO
Imports System.Web.Mail
Imports System.Security
Imports Microsoft.Win32
Imports System.Threading
Imports System.IO.Packaging
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO
Imports System.Threading.Timer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Boolean flag is False until assigned, so every mode these flags select begins switched
    ''' off on a fresh form.
    ''' </summary>
    Private Neustart As Boolean
    Private isStart As Boolean
    Private isFullStart As Boolean
    Private PicL_Visible As Boolean
    Private DBWriteOnly As Boolean
    Private WinStartup_AutoStartLnk As String
    Private Database_NoSave As Boolean
    Private Merk_ConnectINet_Status As Boolean
    Private ConINet As Boolean
    ''' <summary>
    ''' The title codes 0, 1 and 9 are all distinct, so one Integer can select exactly one title
    ''' state. Declared without As, they take the Integer type of their literals.
    ''' </summary>
    Private Const WindowsTitleNormal = 0
    Private Const WindowsTitleLaden = 1
    Private Const WindowsTitleBeenden = 9
    Private NoWaitShutdown As Boolean
    Private PortableInfoNotLoad As String
    Private OpenNextInstanz_Autostart_Save As String

#Region "Animationfeld"

    Private AniRun As Boolean
    Private AniLegBB As Boolean
    Private AniLegZZ As Integer
    Private RAnz As Integer
    ''' <summary>
    ''' An array declared without bounds is Nothing until it is allocated with ReDim or assigned.
    ''' Indexing RKeys, or reading its Length, before that throws a NullReferenceException.
    ''' </summary>
    Private RKeys() As RRRKeys

#End Region
#Region "AES"
    Private TempFolder_Lock As String
    Private TempFolder_NOWRITE As Boolean
    Private DataFolder_Lock As String
    Private BackupFolder_Lock As String
    ''' <summary>
    ''' A FileStream held in a field keeps its file handle open across calls until it is closed or
    ''' disposed. While either stream is set, other attempts to open the same file can fail.
    ''' </summary>
    Private Stream_OPEN As FileStream
    Private Stream_WRITE As FileStream
    Private Stream_NoOpenWrite As Boolean
    Private ListFav As Boolean
    Private ListVer As Boolean
    Private ListBkp As Boolean
    Private ListSaf As Boolean
    Private UserBkp As String
    ''' <summary>
    ''' Every header constant is 16 characters long, ends in a space and differs from the others
    ''' only in its twelfth character. A fixed 16-character prefix therefore tells the kinds apart
    ''' by that one letter.
    ''' </summary>
    Private Const HeaderUser As String = "NORMETO6400U-JS "
    Private Const HeaderDefault As String = "NORMETO6400S-JS "
    Private Const HeaderUSB_DB As String = "NORMETO6400F-JS "
    Private Const HeaderExport As String = "NORMETO6400E-JS "
    Private Const HeaderExportUser As String = "NORMETO6400A-JS "
    Private Const HeaderCalender As String = "NORMETO6400C-JS "
    Private Const HeaderSettings As String = "NORMETO6400X-JS "
    Friend Const HeaderBackup As String = "NORMETO6400R-JS "
    ''' <summary>
    ''' The nine mode codes (0, 1, 2, 10, 20, 40, 100, 200, 201) are all distinct, so a single
    ''' Integer parameter names exactly one of them without ambiguity.
    ''' </summary>
    Private Const AES_User As Integer = 0
    Private Const AES_Default As Integer = 1
    Private Const AES_USB_DB As Integer = 200
    Private Const AES_USB_KEY As Integer = 201
    Private Const AES_Export As Integer = 2
    Private Const AES_ExportUser As Integer = 100
    Private Const AES_Calender As Integer = 10
    Private Const AES_Setting As Integer = 20
    Private Const AES_Backup As Integer = 40
    ''' <summary>
    ''' The result codes rise in steps of ten from 0 to 50, which leaves unused values between any
    ''' two codes.
    ''' </summary>
    Private Const OpenResult_READOK As Integer = 0
    Private Const OpenResult_FORMAT As Integer = 10
    Private Const OpenResult_NOPASS As Integer = 20
    Private Const OpenResult_OPENDB As Integer = 30
    Private Const OpenResult_OPENAZ As Integer = 40
    Private Const OpenResult_NETDIR As Integer = 50
    ''' <summary>
    ''' The direction is a Boolean, so True means write and False means read, and no third action
    ''' can be expressed.
    ''' </summary>
    Private Const CryptAesAction_Write As Boolean = True
    Private Const CryptAesAction_Read As Boolean = False
    ''' <summary>
    ''' Both arrays start as Nothing, so anything that builds a cipher from them must assign them
    ''' first.
    ''' </summary>
    Private aBytKey As Byte()
    Private aBytIV As Byte()
#End Region


#Region "Variablen"

    ''' <summary>
    ''' StartZeit1 and StartZeit2 start at DateTime.MinValue, not at the current time. EndZeit1 and
    ''' EndZeit2 are plain Integers rather than DateTime values.
    ''' </summary>
    Private StartZeit1 As DateTime
    Private StartZeit2 As DateTime
    Private EndZeit1 As Integer
    Private EndZeit2 As Integer
    Private ZufallRnd As Integer
    Private Zaehler As Integer
    Private NoSaveSettings As Boolean
    Private ZuVerFile As Boolean
    Private SetForm14 As Boolean
    Private SetForm99 As Boolean
    Private RestoreYet As Boolean

    ''' <summary>
    ''' In a Visual Basic declaration list, names without their own As take the type of the next As
    ''' clause. All 18 FeldBez fields are therefore String, and each FeldInd and FeldPos field below
    ''' is Integer.
    ''' </summary>
    Private FeldBez1,
        FeldBez2,
        FeldBez3,
        FeldBez4,
        FeldBez5,
        FeldBez6,
        FeldBez7,
        FeldBez8,
        FeldBez9,
        FeldBez10,
        FeldBez11,
        FeldBez12,
        FeldBez13,
        FeldBez14,
        FeldBez15,
        FeldBez16,
        FeldBez17,
        FeldBez18 As String
    Private FeldInd1,
        FeldInd2,
        FeldInd3,
        FeldInd4,
        FeldInd5,
        FeldInd6,
        FeldInd7,
        FeldInd8,
        FeldInd9,
        FeldInd10,
        FeldInd11,
        FeldInd12,
        FeldInd13,
        FeldInd14,
        FeldInd15,
        FeldInd16,
        FeldInd17,
        FeldInd18 As Integer
    Private FeldPos1,
        FeldPos2,
        FeldPos3,
        FeldPos4,
        FeldPos5,
        FeldPos6,
        FeldPos7,
        FeldPos8,
        FeldPos9,
        FeldPos10,
        FeldPos11,
        FeldPos12,
        FeldPos13,
        FeldPos14,
        FeldPos15,
        FeldPos16,
        FeldPos17,
        FeldPos18 As Integer

    Private FeldRegNameA As String
    Private FeldRegNameB As String
    Private FeldRegNameC As String
    Private uName As String

    Private ImportFirstItem As String
    Private iCOL As Integer
    Private ExportMax As Integer
    Private ExportMin As Integer
    Private ImportZZ As Integer
    ''' <summary>
    ''' Both structure arrays are Nothing until allocated, so reading their Length first throws.
    ''' </summary>
    Private iColor() As Grund.RRRR
    Private tVergleich() As Grund.RRRR

#End Region

#Region "Alrx"

    ''' <summary>
    ''' Long is a 64-bit type, so a position past 2,147,483,647 (the Integer maximum) still fits.
    ''' </summary>
    Private AlrxPosFiles As Long
    Private AlrxWithFiles As Boolean
    Private AlrxTmpFile As String
    Private AlrxNeustart As Boolean
    Private AlrxUser As String

#End Region
#Region "vCard"
    Private vcFile As String
    Private vcNameFN As String
    Private VCF As Grund.DDXX
    Private vcAnz As Integer
    Private vcLine() As String
#End Region
#Region "Variablen für Navigation TreeView"

    Private TreeWorks As Boolean
    Private TreeNoSelect As Boolean
    Private WorkLabelEdit_Node As Boolean
    Private WhatCopyToClipBoard As Integer
    Private KeyStop As Boolean
    Private NoFastMouse As Boolean
    Private ListFileLoad_MerkIndex As Integer
    Private DonateZZ As Integer
    Private LoadFontSize As Boolean
    Private SubColls As Integer
    ''' <summary>
    ''' A SecureString keeps its characters out of an ordinary String and is disposable. It is
    ''' Nothing here until one is created.
    ''' </summary>
    Private SubPassCol As Security.SecureString

#End Region

#Region "Foto"

    ''' <summary>
    ''' The size codes rise from 1 to 4, so sizes can be compared by order: minimum below default,
    ''' default below big, big below maximum.
    ''' </summary>
    Private Const FotoSizeMin = 1
    Private Const FotoSizeDef = 2
    Private Const FotoSizeBig = 3
    Private Const FotoSizeMax = 4
    Private FotoX As Integer 'Bildposition
    Private FotoY As Integer
    Private FotoW As Integer 'Bildbreite
    Private FotoH As Integer
    Private FotoB As Image
    Private Foto_AniRun As Boolean
    Private Foto_AniESC As Boolean
    Private FotoBig_Run As Boolean
    Private FotoBig_ZZ As Integer
    Private FotoBigMaxSize As Integer
    Private MerkFotoSize As Integer
#End Region

#Region "Variablen für ListView Gruppe"

    Private ListGrpAllID As Integer
    Private GrpBreak As Boolean
    Private GrpRun As Boolean
    Private GrpEdit As Boolean
    Private ShowGroup As Boolean
    Private ButESC As Boolean
    Private ListGrpSort As Integer
    Private ListGrpSortAZ As Boolean
    Private ListGrpStop As Boolean
    Private CoFilterNoSelect As Boolean
    Private CoFilterNoChange As Boolean
    Private SOR() As String
    Private SOI() As Integer
    Private SortInteger As Boolean
    Private SortZahl As Boolean

    ''' <summary>
    ''' Visual Basic names are case-insensitive, so the Datsfeld spelling of 9 to 12 is the same
    ''' style of name, and the digits keep all twelve distinct. All twelve are String by the shared
    ''' As clause.
    ''' </summary>
    Private DatsFeld1,
        DatsFeld2,
        DatsFeld3,
        DatsFeld4,
        DatsFeld5,
        DatsFeld6,
        DatsFeld7,
        DatsFeld8,
        Datsfeld9,
        Datsfeld10,
        Datsfeld11,
        Datsfeld12 As String

#End Region

#Region "Register"

    Private ZAH() As FFXXAI
    Private ZAHAnz As Integer
#End Region
#Region "Kalender"

    Private IsUpdate As Boolean
    Private CalOpenERR As Boolean
    Private CalTerOLD As Boolean
    Private SetHour As Integer
    Private HeuteAniESC As Boolean
    Private HeuteAniRun As Boolean
    Private HeuteCalID As Integer
    Private HeuteAniSet As Boolean
    Private CalDateValue As Boolean
    Private ListTag As String
    Private ListCalIndex As Integer
    Private ListCalFeierTag As String
    Private ListCalAudio As Boolean
    Private ListCalLoad As Boolean
    ''' <summary>
    ''' Declared without As, these four constants are Integer, and their values are fixed literals.
    ''' </summary>
    Private Const PHYSICALOFFSETX = 112
    Private Const PHYSICALOFFSETY = 113
    Private Const HORZSIZE = 4
    Private Const VERTSIZE = 6

#End Region

#Region "Drucken"

    Private PrinterDefault As String
    Private PageID As Integer
    Private PageIDx As Integer
    Private PageSZ As Grund.ZUAA
    Private PageSO As Grund.ZUAA  'Sortierreinfolge für Druck
    Private PageMarginLeft As Integer
    Private PageMarginButtom As Integer
    Private PageDataID As Integer
    Private PageLAnzIL As Integer
    Private PageLAnzNN As Boolean
    Private PageNew As Boolean
    Private PageGray As Boolean
    Private MerkPrintTitle As String
    Private PageLeft As Integer
    Private PageTop As Integer
    Private PrintCancel As Boolean
    Private DatAnz As Integer
    Private DataP() As Grund.DDXX
    Private LAnz As Integer
    Private ListTab() As Grund.ZUZU
    Private Zoom As Integer
    Private NoComboBox As Boolean
    Private OpenDB_Info As Boolean

#End Region

#Region "fur Sub TNavigation"

    Private TNav As Integer
    Private TnAnz As Integer
    Private TNavMark As Boolean
    Private TNodeList() As String
    ''' <summary>
    ''' FN_COPY is an Integer, while FnF_MULTIDESTFILES is a 16-bit Short. Storing the Short in a
    ''' 16-bit field needs no narrowing conversion.
    ''' </summary>
    Private Const FN_COPY As Integer = 2
    Private Const FnF_MULTIDESTFILES As Short = 1

#End Region

    Private ModusMenu As Boolean
    Private PrintListGrpAll As Boolean
    Private NoTreeRight As Boolean
    Private TreeDragIsRun As Boolean
    Private TreeDragNode As TreeNode

    Private NetWork_Free As Integer
    Private NetWork_Info As Boolean
    Private NetWork_Desk As String
    Private NetWork_User As String
    Private NetWork_Time As String
    Private FlipNo As Boolean
    Private NoItemSelect As Boolean

    Private GrpDataString As String
    Private AniSet As Boolean
    Private AniKurzAn As Boolean

#Region "fur Sub Dringlich"

    Private dteAnz As Integer
    Private DTE() As FFXXDS

#End Region

#Region "Variablen für Link Treeview"

    Private TreeLinks As Integer
    Private BTanz As Integer
    Private BETA() As Grund.DDXX
    ''' <summary>
    ''' TreeViweNode aus Register
    ''' </summary>
    Private lNode As TreeNode

#End Region
    Private ContextNull As Boolean

    ''' <summary>
    ''' Under the Windows Forms designer pattern, this container holds components that are disposed
    ''' together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region "Designer"
    ''' <summary>
    ''' WithEvents lets methods attach to this label's events through Handles clauses. Assigning a
    ''' different label to the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel

#End Region

    ''' <summary>
    ''' The "W" alias and Unicode (with the structure's CharSet) marshal every string as UTF-16, so
    ''' any path and the nulls inside a path list pass through unchanged. Each path list in
    ''' SHFILEOPSTRUCT must end with two null characters. The function reports failure through a
    ''' nonzero return value, not an exception, so the result has to be checked. ByRef lets the call
    ''' write fields back into the structure.
    ''' </summary>
    Private Declare Unicode Function SHFileOperation Lib "shell32.dll" Alias "SHFileOperationW" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer

End Class
