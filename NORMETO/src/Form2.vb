' Declares the fields of a Windows Forms window class whose designer-generated part is marked
' DesignerGenerated. Controls are held in WithEvents fields so that handlers can attach to them
' with Handles clauses. The private fields keep flags, indexes, text and image buffers that the
' form's members share between separate events.
Imports System.Data.SqlClient
Imports System.CodeDom
Imports System.IO
Imports System.Windows.Forms.ComboBox
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Text.Encoding
Imports Microsoft.VisualBasic.Filesystem


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    'required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A WithEvents field lets methods subscribe with Handles clauses; assigning a new control to
    ''' the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents ToolDataView1 As ToolStripButton
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents Mad40 As PictureBox
    Friend WithEvents But_Direkt As Button
    Friend WithEvents PanelDirekt As Panel
    Friend WithEvents ContextS_Blau As ToolStripMenuItem
    Friend WithEvents ContextS_Eisblau As ToolStripMenuItem
    Friend WithEvents ContextS_Beige As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ContextS_Rename As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents Foto_FileSortName As ToolStripMenuItem
    Friend WithEvents Foto_FileSortByte As ToolStripMenuItem
    Friend WithEvents Foto_FileSortDate As ToolStripMenuItem
    Friend WithEvents IconMail2 As PictureBox
    Friend WithEvents IconWeb2 As PictureBox
    Friend WithEvents IconMail As PictureBox
    Friend WithEvents IconWeb As PictureBox
    Friend WithEvents LabProRtf As Label

    ''' <summary>
    ''' Until assigned, every field holds its type default: Boolean False, Integer 0, and String,
    ''' array and object fields Nothing, so readers must allow for unset values.
    ''' </summary>
    Private isStart As Boolean
    Private isStartFull As Boolean
    ''' <summary>
    ''' Dim at class level declares a Private field, so these have the same access as the Private
    ''' lines around them.
    ''' </summary>
    Dim But_Start As Boolean
    Dim Combo_Edit As Boolean

    Dim TempFotoName As String
    Dim TempFotoTyp As Integer
    ''' <summary>
    ''' The array is declared without a size, so it is Nothing until it is assigned or ReDim'd.
    ''' </summary>
    Dim TempFotoBytes() As Byte
    Dim TempFotoOrgDate As String
    Dim TempFotoDateEdit As String
    Dim TempFotoOrgFile As String

    Dim But_NoQuestion_Closing As Boolean
    Dim zzName As Boolean
    Private AniBreakESC As Boolean
    Private AniBreakRun As Boolean
    Private AniBreakItem As Boolean
    Private AniZZ As Integer
    Private AniF_Exit As Boolean
    Private AniF_ZZ As Boolean
    Private ListFeldIndex As Integer
    Private DataMerk As String
    Private MerkListFeld As String

    Private LinkEdit As Boolean
    Private LinkRen As String
    Private AIndex As Integer
    Private EIndex As Integer
    Private TempAnz As Integer
    ''' <summary>
    ''' Like the byte buffer above, this array has no elements until it is assigned or ReDim'd.
    ''' </summary>
    Private TempLnk() As LLLLL

    Private TabEditRegister As Boolean
    Private TabListFeldNoMark As Boolean
    Private RegON_Tablnk As Boolean
    Private RegON_TabPrivat As Boolean
    Private RegON_TabOffice As Boolean
    Private RegON_TabBank As Boolean
    Private RegON_TabOther As Boolean

    Private RegON_TabZA As Boolean
    Private RegON_TabZB As Boolean
    Private RegON_TabZC As Boolean


    Private OldGRP As String
    Private OldGRA As String
    Private MerkGREATE As String
    Private MerkKey As String
    Private MerkSta As String
    Private Foto1 As System.Drawing.Image
    Private Foto2 As System.Drawing.Image
    Private LoadFoto As Boolean
    Private FotoListFolderESC As Boolean
    Private FotoIndex As Integer
    Private FFAnz As Integer
    Private FF() As FOTZZ
    Private ItemIndex As Integer
    Private ButOK_Reihe As Boolean
    ''' <summary>
    ''' A StreamReader kept in a field stays open across calls until it is closed or disposed.
    ''' </summary>
    Private myReader As System.IO.StreamReader
    Private MarkContextC As Integer
    Private MarkSet As Boolean
    Private MarkIndex As Integer
    Private MarkTextUndo As String
    Private MarkSelStart As Integer
    Private MarkSelLength As Integer
    Private FileTextNoAuto As Boolean
    Private MarkSizeA As Integer
    Private MarkSizeB As Integer
    ''' <summary>
    ''' Color is a structure, so this starts as Color.Empty rather than Nothing until it is
    ''' assigned.
    ''' </summary>
    Private EditColor As Color
    Private MerkListIndex As Boolean

    Private NoComboSelect As Boolean
End Class
