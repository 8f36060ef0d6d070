' Windows Forms designer half of Form99, declaring its WithEvents controls and private state
' fields and releasing the designer component container on disposal. The constructor only runs
' InitializeComponent, so every state field except FormMinWidth starts at its type default.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form99
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the managed components are left alone. A Nothing container
            ' is also skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ContextC_Cut As ToolStripMenuItem
    Friend WithEvents ContextC_Copy As ToolStripMenuItem
    Friend WithEvents ContextC_Paste As ToolStripMenuItem
    Friend WithEvents LabSearch As Label
    Friend WithEvents ToolS_SepLab As ToolStripLabel
    Friend WithEvents ToolS_Print As ToolStripButton
    Friend WithEvents ComboE As ComboBox
    Friend WithEvents Label1 As Label

#Region "Deklaration"
    Private IsStart As Boolean
    Private List_Chance As Boolean
    Private SearchRUN As Boolean
    Private SearchESC As Boolean
    Private DataErgebnis As String
    Private DataErg As Integer
    ''' <summary>
    ''' ReadOnly and initialized inline, so it holds 404 before InitializeComponent runs in New.
    ''' </summary>
    Private ReadOnly FormMinWidth As Integer = 404
    Private OldLocation As Point
    Private FoundFL() As FFFP
    Private FFAnz As Integer
    '
    Private No_ButE_Enabled As Boolean
    '
    Private EIndex As Integer
    Private FIndex As Integer
    Private SetMenuC As Integer
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
