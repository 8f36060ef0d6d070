' Declares the controls and shared form-level state of a Windows Forms form. The controls include
' a date picker, check boxes, combo boxes, labels, a panel and a picture box, each a Friend
' WithEvents field, beside a component container. The private flags, counters, strings and string
' arrays that follow give this class's own members one set of values to share between calls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing until assigned; as an IContainer it can gather components so they are disposed
    ''' together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets this class's methods bind to the controls' events through Handles clauses,
    ''' and assigning a different control to a field moves those bindings from the old control to
    ''' the new one.
    ''' </summary>
    Friend WithEvents CalDateTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckTermin As System.Windows.Forms.CheckBox
    Friend WithEvents CheckGeb As System.Windows.Forms.CheckBox
    Friend WithEvents Lab_Unten As System.Windows.Forms.Label
    Friend WithEvents ComboCalWidth As System.Windows.Forms.ComboBox
    Friend WithEvents LabCalWidth As System.Windows.Forms.Label
    Friend WithEvents CheckGitter As System.Windows.Forms.CheckBox
    Friend WithEvents LabComboAnzDays As System.Windows.Forms.Label
    Friend WithEvents ComboSkin As System.Windows.Forms.ComboBox
    Friend WithEvents LabSymbole As System.Windows.Forms.Label
    Friend WithEvents SkinView As System.Windows.Forms.PictureBox
    Friend WithEvents CheckRenameNode As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOffline As System.Windows.Forms.CheckBox
    Friend WithEvents Bez15 As System.Windows.Forms.Label
    Friend WithEvents PanelOff As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckSuperStart As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSetDetail As System.Windows.Forms.CheckBox
    Friend WithEvents Bez198 As System.Windows.Forms.Label
    Friend WithEvents CheckFavView As System.Windows.Forms.CheckBox
    Friend WithEvents LabPic3 As System.Windows.Forms.Label
    Friend WithEvents CheckTextAdapt As System.Windows.Forms.CheckBox
    Friend WithEvents TextExt401 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckTitleDB As System.Windows.Forms.CheckBox
    Friend WithEvents LabBkpInfo As System.Windows.Forms.Label
    Friend WithEvents ViewLab5 As System.Windows.Forms.Label
    Friend WithEvents LabFunk2 As System.Windows.Forms.Label
    Friend WithEvents LabFunk1 As System.Windows.Forms.Label
    Friend WithEvents CheckTitleExe As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTitleBkp As System.Windows.Forms.CheckBox
    Friend WithEvents LabTitle As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private; Booleans start False, Integers 0 and Strings
    ''' Nothing until assigned.
    ''' </summary>
    Dim But_Start As Boolean
    Dim LabXStr As String
    Dim noClick As Boolean
    Dim NoStartCheck As Boolean

    'COMBO 27
    Dim ComboDay As Integer

    Dim CHK_TrashItem As Boolean

    'Gruppe 6
    Dim GrpAnz As Integer
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is given a size or assigned, and
    ''' indexing it before then throws.
    ''' </summary>
    Dim GrpFeld() As String
    ''' <summary>
    ''' Each of these six Integer fields starts at 0.
    ''' </summary>
    Dim GrpFeld1 As Integer
    Dim GrpFeld2 As Integer
    Dim GrpFeld3 As Integer
    Dim GrpFeld4 As Integer
    Dim GrpFeld5 As Integer
    Dim GrpFeld6 As Integer
    Dim GrpFeldArt1 As Integer
    Dim GrpFeldArt2 As Integer
    Dim GrpFeldArt3 As Integer
    Dim GrpFeldArt4 As Integer
    Dim GrpFeldArt5 As Integer
    Dim GrpFeldArt6 As Integer

    Dim NoSelectGRP As Boolean
    Dim ButOK_Reihe As Boolean
    ''' <summary>
    ''' Like the other unsized arrays here, it is Nothing until assigned.
    ''' </summary>
    Dim BezN() As String

    Dim ZZZ_Mark As Integer
    Dim NoEnter As Boolean

    Private ZAA As ZZZZW
    Private ZBB As ZZZZW
    Private ZCC As ZZZZW

    Private MAA As ZZZZW
    Private MBB As ZZZZW
    Private MCC As ZZZZW

    Dim Status_AN As Boolean
    Dim NoSelectItem As Boolean

    Dim MerkText70 As String

    Dim DeleteOld_USBFile As String

    'PassGen
    Dim PassAnzPlay As Boolean
    Dim PassAniZZ As Integer
    Dim PassWho As Integer
    Dim PassSet As Integer
    Dim PassESC As Boolean
    Dim AniStop As Boolean

    Dim MerkBackupFolder As String

    Dim CheckNoItem As Boolean

    'Combolisten
    Dim ComAnzItem As Integer
    Dim ComMarkList As Integer
    Dim ComboSave As Boolean

    Dim Com1anz As Integer
    ''' <summary>
    ''' Each count field is declared beside its array, but nothing in these declarations keeps the
    ''' count equal to the array's length, so code changing one must update the other.
    ''' </summary>
    Dim Com1() As String
    Dim Com4anz As Integer
    Dim Com4() As String
    Dim Com7anz As Integer
    Dim Com7() As String
    Dim Com8anz As Integer
    Dim Com8() As String

    'BTN_DeleteTop
    Dim ButDeleteTopOrg As Integer

    'ComboAnzHeute
    Dim vTagsSave As Boolean
    Dim vTags As Integer
    ''' <summary>
    ''' Nothing until sized; vTags is a separate Integer that starts at 0.
    ''' </summary>
    Dim TagsVV() As String

    Dim dTagsSave As Boolean
    Dim dTags As Integer
    Dim TagsDD() As String

    Dim ExtAnzPlay As Boolean
    Dim ExtAniZZ As Integer
    Dim ExtWho As Integer
    Dim ExtSet As Integer

    ''' <summary>
    ''' Starts False, like every Boolean field in this class.
    ''' </summary>
    Dim NoCheckbox As Boolean

End Class
