' Declares a designer-generated Windows Forms window and the per-window state it keeps. The
' controls include list views, picture boxes, a split container, a rich text box, context menus, a
' main menu, a save dialog and a status strip with first, back, next and last buttons. The
' constructor builds these controls through InitializeComponent, and Dispose releases the
' components container before the base form tears itself down. Each control sits in a WithEvents
' field, so any handler declared with Handles on that field is attached when the field is
' assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form21
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run first, because until then every WithEvents control field is
    ''' Nothing and no Handles-based handler is attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the components
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed objects are
            ' left alone. The Nothing check skips the call when the container was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, reassigning one of these fields detaches its Handles handlers from the old
    ''' object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ListSet As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DataImages As System.Windows.Forms.ImageList
    Friend WithEvents ContextA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextA_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextA_CopyAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextA_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextA_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FotoBox As System.Windows.Forms.PictureBox
    Friend WithEvents SplitC As System.Windows.Forms.SplitContainer
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextB As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextB_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextB_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuS As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuS_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuS_First As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuS_Back As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuS_Next As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuS_Last As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuS_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuS_Close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RtfCSV As System.Windows.Forms.RichTextBox
    Friend WithEvents LabInfo As System.Windows.Forms.Label
    Friend WithEvents ToolS As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolS_First As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolS_Back As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolS_Next As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolS_Label As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolS_Last As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolS_Sep1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PanDetails_No As System.Windows.Forms.Panel
    Friend WithEvents LabDetails_No As System.Windows.Forms.Label
    Friend WithEvents PicDetails_No As System.Windows.Forms.PictureBox
    Friend WithEvents Lab_STA As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuS_GrpData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabStart As System.Windows.Forms.Label
    ''' <summary>
    ''' These unqualified types resolve through the project's imported namespaces to the same
    ''' Windows Forms types that are spelled out in full above.
    ''' </summary>
    Friend WithEvents RegisterImages As ImageList
    Friend WithEvents ListSetInfo As ListView
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents But_OK As Button
    Friend WithEvents ListSetLab As Label
    Friend WithEvents PanelB As Panel
    Friend WithEvents PanelBPic As PictureBox
    Friend WithEvents PanelBLab As Label
    Friend WithEvents LabAdress As Label
    Friend WithEvents ContextA_SaveTXT As ToolStripMenuItem

    ''' <summary>
    ''' Like the other private fields, this starts at its default: False for Boolean, 0 for Integer,
    ''' and Nothing for arrays and Image.
    ''' </summary>
    Private IsStart As Boolean

    ''' <summary>
    ''' Each array is paired with a separate Integer count. The language does not tie that count to
    ''' the array's length, so the two must be updated together.
    ''' </summary>
    Private GetFiles() As String
    Private GetFilesAnz As Integer

    Private DelFiles() As String
    Private DelFilesAnz As Integer

    Private LnkFiles() As TTXX
    Private LnkFilesAnz As Integer

    Private DataindexOld As Integer

    Private ResizeW, ResizeH As Integer

    Private RegImageInd As Integer

    Private fCopy As String

    ''' <summary>
    ''' A single As clause gives every name in this statement the Integer type.
    ''' </summary>
    Private FotoX, FotoY, FotoW, FotoH As Integer
    Private FotoB, OpenImage As Image

    ''' <summary>
    ''' Both flags start as False.
    ''' </summary>
    Private Foto_AniRun As Boolean
    Private Foto_AniESC As Boolean

    '============================================================ FormTool

    Dim DFT As Integer

End Class
