Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents SymbolBlatt_GoNext As ToolStripButton
    Friend WithEvents SymbolBlatt_GoBack As ToolStripButton
    Friend WithEvents SymbolBlatt_SepT8 As ToolStripSeparator
    Friend WithEvents SymbolBlatt_KurzFav As ToolStripButton
    Friend WithEvents SymbolBlatt_Fav As ToolStripButton
    Friend WithEvents SymbolBlatt_SepT4 As ToolStripSeparator
    Friend WithEvents SymbolBlatt_GooglePlusCode As ToolStripButton
    Friend WithEvents SymbolBlatt_Google As ToolStripButton
    Friend WithEvents SymbolBlatt_Ordner As ToolStripButton
    Friend WithEvents SymbolBlatt_Lnk As ToolStripButton
    Friend WithEvents SymbolBlatt_SepT2 As ToolStripSeparator
    Friend WithEvents SymbolBlatt_Print As ToolStripButton
    Friend WithEvents SymbolBlatt_GrpLeg As ToolStripButton
    Friend WithEvents SymbolBlatt_CopyAll As ToolStripButton
    Friend WithEvents SymbolGrpPrint As ToolStripButton
    Friend WithEvents SymbolBlatt_IsFav As ToolStripButton
    Friend WithEvents PanelColor As Panel
    Friend WithEvents Menu_Portable As ToolStripMenuItem
    Friend WithEvents Menu_Login_Open As ToolStripMenuItem
    Friend WithEvents TimerTestversion As Timer
    Friend WithEvents ContextG_View_Tile As ToolStripMenuItem
    Friend WithEvents Menu_DayNight As ToolStripMenuItem
    Friend WithEvents ColGrpAll13 As ColumnHeader
    Friend WithEvents ContextFSize As ContextMenuStrip
    Friend WithEvents ContextFSize_Min As ToolStripMenuItem
    Friend WithEvents ContextFSize_Def As ToolStripMenuItem
    Friend WithEvents ContextFSize_Big As ToolStripMenuItem
    Friend WithEvents ContextFSize_Max As ToolStripMenuItem
    Friend WithEvents PanelB As Panel
    Friend WithEvents PanelBLab As Label
    Friend WithEvents PanelBPic As PictureBox
    Friend WithEvents PanelA As Panel
    Friend WithEvents PanelAPic As PictureBox
    Friend WithEvents PanelALab As Label
    Friend WithEvents Menu_Kontakt As ToolStripMenuItem
    Friend WithEvents MenuSep32 As ToolStripSeparator
    Friend WithEvents ContextS_Blau As ToolStripMenuItem
End Class
