Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents XMenu_Copy As ToolStripMenuItem
    Friend WithEvents Status1_BackNO As ToolStripStatusLabel
    Friend WithEvents Menu_NormetoSetOpen As ToolStripMenuItem
    Friend WithEvents Menu_NormetoSetSave As ToolStripMenuItem
    Friend WithEvents Menu_NormetoRefresh As ToolStripMenuItem
    Friend WithEvents Menu_NormetoSetEdit As ToolStripMenuItem
    Friend WithEvents Menu_NormetoSep1 As ToolStripSeparator
    Friend WithEvents Menu_NormetoSep2 As ToolStripSeparator
    Friend WithEvents ContextL As ContextMenuStrip
    Friend WithEvents ContextL01 As ToolStripMenuItem
    Friend WithEvents ContextL02 As ToolStripMenuItem
    Friend WithEvents ContextL03 As ToolStripMenuItem
    Friend WithEvents ContextL04 As ToolStripMenuItem
    Friend WithEvents ContextL05 As ToolStripMenuItem
    Friend WithEvents ContextL06 As ToolStripMenuItem
    Friend WithEvents ContextL07 As ToolStripMenuItem
    Friend WithEvents ContextL08 As ToolStripMenuItem
    Friend WithEvents ContextL09 As ToolStripMenuItem
    Friend WithEvents ContextL10 As ToolStripMenuItem
    Friend WithEvents PicL As PictureBox
    Friend WithEvents ContextLSep2 As ToolStripSeparator
    Friend WithEvents ContextL_Set As ToolStripMenuItem
    Friend WithEvents Menu_Website As ToolStripMenuItem
    Friend WithEvents ContextL00 As ToolStripMenuItem
    Friend WithEvents Menu_Open As ToolStripMenuItem
    Friend WithEvents BMenu_FotoAni As ToolStripMenuItem
    Friend WithEvents BMenu_FotoSep As ToolStripSeparator
    Friend WithEvents ContextG_View_List As ToolStripMenuItem
    Friend WithEvents XMenu_Export As ToolStripMenuItem
    Friend WithEvents XMenu_ExportAd3 As ToolStripMenuItem
    Friend WithEvents XMenu_ExportCsv As ToolStripMenuItem
    Friend WithEvents XMenu_ExportVcf As ToolStripMenuItem
    Friend WithEvents ContextLSep1 As ToolStripSeparator
    Friend WithEvents SymbolBlatt As ToolStrip
    Friend WithEvents SymbolBlatt_File As ToolStripButton
    Friend WithEvents SymbolBlatt_GoData As ToolStripButton
    Friend WithEvents SymbolBlatt_GoFolder As ToolStripButton
End Class
