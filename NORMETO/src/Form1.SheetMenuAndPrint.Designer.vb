Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuSep24 As ToolStripSeparator
    Friend WithEvents MenuSep20 As ToolStripSeparator
    Friend WithEvents BMenu_LNK As ToolStripMenuItem
    Friend WithEvents Menu_Win As ToolStripMenuItem
    Friend WithEvents BMenu_Sep0E As ToolStripSeparator
    Friend WithEvents BMenu_VCard As ToolStripMenuItem
    Friend WithEvents BMenu_Sep04 As ToolStripSeparator
    Friend WithEvents Menu_ExportVcf As ToolStripMenuItem
    Friend WithEvents ContextS_Sep1 As ToolStripSeparator
    Friend WithEvents ContextG_GRP_Blau As ToolStripMenuItem
    Friend WithEvents ContextG_GRP_Eisblau As ToolStripMenuItem
    Friend WithEvents ContextG_GRP_Beige As ToolStripMenuItem
    Friend WithEvents Menu_EditDatabaseFolder As ToolStripMenuItem
    Friend WithEvents BMenu_ADRX As ToolStripMenuItem
    Friend WithEvents BMenu_FotoSave As ToolStripMenuItem
    Friend WithEvents Menu_ExportImage As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents XMenu_Lnk As ToolStripMenuItem
    Friend WithEvents Menu_KeySep As ToolStripSeparator
    Friend WithEvents BMenu_Fav As ToolStripMenuItem
    Friend WithEvents Status1_Level As ToolStripStatusLabel
    Friend WithEvents XMenu_Fav As ToolStripMenuItem
    Friend WithEvents KurzOrt As ToolStripButton
    Friend WithEvents KurzNew As ToolStripButton
    Friend WithEvents KurzSep2 As ToolStripSeparator
    Friend WithEvents BMenu_PostfachCopy As ToolStripMenuItem
    Friend WithEvents ContextP_Default As ToolStripMenuItem
    Friend WithEvents ContextG_Default As ToolStripMenuItem
    Friend WithEvents ContextP_Sep2 As ToolStripSeparator
    Friend WithEvents ContextP_Sep1 As ToolStripSeparator
    Friend WithEvents Contx_Sep1 As ToolStripSeparator
    Friend WithEvents Contx_FavEdit As ToolStripMenuItem
    Friend WithEvents ContextS_Rename As ToolStripMenuItem
    Friend WithEvents PrintDoc As Printing.PrintDocument
    Friend WithEvents Menu_Print As ToolStripMenuItem
    Friend WithEvents BMenu_Print As ToolStripMenuItem
    Friend WithEvents PrintCon As PrintPreviewControl
    Friend WithEvents PanelPrint As Panel
    Friend WithEvents ToolPrint As ToolStrip
    Friend WithEvents ToolPrint_ESC As ToolStripButton
    Friend WithEvents ToolPrint_OK As ToolStripButton
    Friend WithEvents ToolPrint_SEP1 As ToolStripLabel
    Friend WithEvents ToolPrint_Page1 As ToolStripButton
    Friend WithEvents ToolPrint_Page2 As ToolStripButton
End Class
