Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Menu_KeyRegDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_KeyRegSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelStart As System.Windows.Forms.Panel
    Friend WithEvents PanelStartLab As System.Windows.Forms.Label
    Friend WithEvents PanelStartPic As System.Windows.Forms.PictureBox
    Friend WithEvents ContextC_CalTerDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolCal7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextC_CalTerTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSep10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BMenu_Sep05 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextC_ExportCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextS_CalSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KurzLupe As System.Windows.Forms.ToolStripLabel
    Friend WithEvents KurzLupeLab As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SymbolCal_Leer As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PanelLab As System.Windows.Forms.Label
    Friend WithEvents TimerDateCal As System.Windows.Forms.Timer
    Friend WithEvents KurzAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents Menu_Aktuell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_GRP_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextG_GRP_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_GRP_DeleteSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextG_Sep11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Cal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Status1_Sec As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Menu_Refresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_FavAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_LNK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BMenu_PlusCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BMenu_PlusCode_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BMenu_PlusCode_View As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Status1_Sep21 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolPrint_SEP9 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolPrint_SEP12 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolPrint_Size As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolPrint_PageAll As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Status1_Sep20 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Menu_PassGen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSep41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Backup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicBem As System.Windows.Forms.PictureBox
    Friend WithEvents Menu_HelpMore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_History As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Typ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Taste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BMenu_Reihenfolge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMenu_PlusCode As System.Windows.Forms.ToolStripMenuItem

End Class
