Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolPrint_Page3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents XMenu_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolPrintCO_Printer As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolPrint_Zoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolPrint_ZoomSplit As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolPrint_ZoomSplit100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolPrint_ZoomSplit125 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolPrint_ZoomSplit150 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolPrint_ZoomSplitAuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolPrintCO_Page As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolPrint_Page_Plus As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolPrint_Settings As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolPrint_Page4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolPrint_Page_Minus As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolPrint_ZoomSplit175 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolPrint_ZoomSplit200 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ_Null As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextZ_NullSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_FavAddFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KurzSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BMenu_CSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BMenu_GoogleSearch As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents Menu_NextID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_BackID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_SepID2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BMenu_Screenshot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Kurz0 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Kurz1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Kurz2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Kurz3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Kurz4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Kurz5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Kurz6 As System.Windows.Forms.ToolStripButton
End Class
