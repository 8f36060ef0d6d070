<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form32
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field below is declared WithEvents, so methods of the class can bind to its
    ''' events with a Handles clause, and assigning a new object to the field moves those handlers
    ''' to that object; Friend lets any code in the same assembly reach the control.
    ''' </summary>
    Friend WithEvents But_Url As Button
    Friend WithEvents Tool_Sep3 As ToolStripButton
    Friend WithEvents Tool_View As ToolStripButton
    Friend WithEvents Tool_Collaps As ToolStripButton
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LabPanel_R As Label
    Friend WithEvents TB7 As Label
    Friend WithEvents Lab7 As Label
    Friend WithEvents LabTool As Label
    Friend WithEvents PicLnk As PictureBox
    Friend WithEvents ConM_TSSep2 As ToolStripSeparator
    Friend WithEvents LabNoIndex As Label
    Friend WithEvents LabPanel_L As Label
    Friend WithEvents ConM_TSSep3 As ToolStripSeparator
    Friend WithEvents ConM_GetFavNet As ToolStripMenuItem
    Friend WithEvents Pic_Url As PictureBox
    Friend WithEvents Tool_Sep5 As ToolStripButton
    Friend WithEvents Tool_GetFavNet As ToolStripButton
    Friend WithEvents PanelFav As Panel
    Friend WithEvents PanelFav_Lab As Label
    Friend WithEvents PanelFav_But As Button
    Friend WithEvents ConM_GetFavNetOne As ToolStripMenuItem
    Friend WithEvents ConM_Sort As ToolStripMenuItem
    Friend WithEvents ConM_SortName As ToolStripMenuItem
    Friend WithEvents ConM_SortCat As ToolStripMenuItem
    ''' <summary>
    ''' ShowDialog on a FolderBrowserDialog blocks until the user closes it and returns a
    ''' DialogResult, and the chosen folder is read from SelectedPath.
    ''' </summary>
    Friend WithEvents FolderDialog As FolderBrowserDialog
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ConM_FavSaveAll As ToolStripMenuItem
    Friend WithEvents TimerFavList As Timer
    Friend WithEvents ListCat As ListView
    ''' <summary>
    ''' A ColumnHeader shows only after it is added to a ListView's Columns collection, and its
    ''' position there, not the order of these declarations, decides the column order.
    ''' </summary>
    Friend WithEvents Ca1 As ColumnHeader
    Friend WithEvents PicFol As PictureBox
    Friend WithEvents Col2 As ColumnHeader
    Friend WithEvents ConM_SortDate As ToolStripMenuItem
    Friend WithEvents LabDate As Label
    Friend WithEvents Col3 As ColumnHeader
    Friend WithEvents Tool_Sep6 As ToolStripButton
    Friend WithEvents Col4 As ColumnHeader
    Friend WithEvents PanelStart As Panel
    Friend WithEvents LabStart As Label
    Friend WithEvents PicStart2 As PictureBox
    Friend WithEvents LabStart2 As Label
    Friend WithEvents LabStart1 As Label
    Friend WithEvents PicStart1 As PictureBox
    Friend WithEvents LabStart3 As Label
    Friend WithEvents PicStart3 As PictureBox
    Friend WithEvents LabWin As Label


    ''' <summary>
    ''' None of these fields is initialised here, so until they are assigned the Booleans are False,
    ''' the numbers are 0 and StartDate is Date.MinValue. KeyD, eFilter and CatLabel start as
    ''' Nothing rather than an empty string.
    ''' </summary>
    Private IsStart As Boolean
    Private CollapsData As Boolean
    ''' <summary>
    ''' MerkDataIndex, eIndex and cIndex start at 0 rather than -1, so before assignment they cannot
    ''' be told apart from an index of the first item.
    ''' </summary>
    Private MerkDataIndex As Integer

    Private StartDate As Date
    ''' <summary>
    ''' A Date cannot be assigned to this Long directly; it has to be turned into a number first,
    ''' for example through its Ticks property.
    ''' </summary>
    Private MerkDate As Long
    Private Timer_ESC As Boolean
    Private Timer_RUN As Boolean

    Private AniPlay_Clipboard_ESC As Boolean
    Private AniPlay_Clipboard_RUN As Boolean


    Private FavAni_ESC As Boolean
    Private FavAni_RUN As Boolean


    ''' <summary>
    ''' Unlike the Timer, AniPlay_Clipboard and FavAni fields, this _ESC flag has no matching _RUN
    ''' field.
    ''' </summary>
    Private Favicon_ESC As Boolean

    Private KeyD As String


    Private eIndex As Integer
    Private eFilter As String


    Private ListLoadRun As Boolean


    ' Kategorie
    Private Cat_ItemSetNoListLoad As Boolean
    Private cIndex As Integer


    Private CatLabel As String


End Class
