Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Split1 As SplitContainer
    Friend WithEvents FotoBox As PictureBox
    Friend WithEvents Status1 As StatusStrip
    Friend WithEvents XMenu As ContextMenuStrip
    Friend WithEvents XMenu_New As ToolStripMenuItem
    Friend WithEvents XMenuSep2 As ToolStripSeparator
    Friend WithEvents XMenu_Edit As ToolStripMenuItem
    Friend WithEvents XMenuSep3 As ToolStripSeparator
    Friend WithEvents XMenu_Delete As ToolStripMenuItem
    Friend WithEvents Status1_Count As ToolStripStatusLabel
    Friend WithEvents Status1_Date As ToolStripStatusLabel
    Friend WithEvents Status1_Info As ToolStripStatusLabel
    Friend WithEvents Status1_Copy As ToolStripStatusLabel
    Friend WithEvents Symbol As ToolStrip
    Friend WithEvents ListFile As ListView
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents OpenDialog As OpenFileDialog
    Friend WithEvents XMenuSep4 As ToolStripSeparator
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents TextAdress As TextBox
    Friend WithEvents DMenu As MenuStrip
    Friend WithEvents MenuDatensatz As ToolStripMenuItem
    Friend WithEvents Menu_New As ToolStripMenuItem
    Friend WithEvents Menu_Copy As ToolStripMenuItem
    Friend WithEvents MenuSep1 As ToolStripSeparator
    Friend WithEvents Menu_Edit As ToolStripMenuItem
    Friend WithEvents MenuSep2 As ToolStripSeparator
    Friend WithEvents Menu_Delete As ToolStripMenuItem
    Friend WithEvents MenuSep3 As ToolStripSeparator
    Friend WithEvents Menu_Move As ToolStripMenuItem
    Friend WithEvents Menu_Rename As ToolStripMenuItem
    Friend WithEvents MenuDatenbank As ToolStripMenuItem
    Friend WithEvents MenuExtras As ToolStripMenuItem
    Friend WithEvents Menu_Import As ToolStripMenuItem
    Friend WithEvents Menu_Export As ToolStripMenuItem
    Friend WithEvents Menu_Empty As ToolStripMenuItem
    Friend WithEvents MenuSep4 As ToolStripSeparator
    Friend WithEvents PanelALL As Panel
    Friend WithEvents PictureOben As PictureBox
    Friend WithEvents BMenu As ContextMenuStrip
    Friend WithEvents Menu_SepID As ToolStripSeparator
    Friend WithEvents BMenu_Copy As ToolStripMenuItem

    Friend WithEvents SaveDialog As SaveFileDialog
End Class
