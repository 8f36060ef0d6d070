Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents XMenuSep7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMenu_Setting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMenuSep8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMenu_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMenu_Geburt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMenuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_CopyZ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextZ01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ06 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMenuSep9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents XMenu_Rename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMenu_Move As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ExportAd3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_ExportCsv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BMenu_CopyAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FotoBig As System.Windows.Forms.PictureBox
End Class
