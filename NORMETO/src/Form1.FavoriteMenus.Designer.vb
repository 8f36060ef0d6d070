Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuFav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fav0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_FavSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_FavEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterImages As System.Windows.Forms.ImageList
    Friend WithEvents Menu_DetailsDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Google As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMenu_Google As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSep17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BMenu_Tel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BMenu_Sep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BMenu_Google As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BMenu_TelFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FotoYear As System.Windows.Forms.Label
    Friend WithEvents Status1_Sep1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Menu_Spende_Right As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColGrpAll12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents KurzFind As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Cont_Fav As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Contx_Fav1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_Fav2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_Fav3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_Fav4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_Fav5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_Fav6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_Fav7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_Fav8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_Fav9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Contx_Fav0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSep8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Close As System.Windows.Forms.ToolStripMenuItem
End Class
