Partial Class Form32
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListSafe As System.Windows.Forms.ListView
    Friend WithEvents Col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tool As System.Windows.Forms.ToolStrip
    Friend WithEvents Tool_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents ConM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConM_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_Del As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_TS1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_TS2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_TS3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_TS4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_TS5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_TSSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents But_View As System.Windows.Forms.Button
    Friend WithEvents Lab5 As System.Windows.Forms.Label
    Friend WithEvents Lab4 As System.Windows.Forms.Label
    Friend WithEvents Lab3 As System.Windows.Forms.Label
    Friend WithEvents Lab2 As System.Windows.Forms.Label
    Friend WithEvents Lab1 As System.Windows.Forms.Label
    Friend WithEvents TB5 As System.Windows.Forms.TextBox
    Friend WithEvents TB4 As System.Windows.Forms.TextBox
    Friend WithEvents TB3 As System.Windows.Forms.TextBox
    Friend WithEvents TB2 As System.Windows.Forms.TextBox
    Friend WithEvents TB1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTipN As System.Windows.Forms.ToolTip
    Friend WithEvents TB_Clip As System.Windows.Forms.TextBox
    Friend WithEvents PanPro As System.Windows.Forms.Panel
    Friend WithEvents LabPro As System.Windows.Forms.Label
    Friend WithEvents Tool_Import As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LabAnz As System.Windows.Forms.Label
    Friend WithEvents LabAni As System.Windows.Forms.Label
    Friend WithEvents Tool_Export_Default As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool_Export_Chrome As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabIco1 As System.Windows.Forms.Label
    Friend WithEvents Tool_Sep1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Lab6 As System.Windows.Forms.Label
    Friend WithEvents TB6 As System.Windows.Forms.Label
    Friend WithEvents LabMark As System.Windows.Forms.Label
    Friend WithEvents Tool_Sep2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool_Delete_All As System.Windows.Forms.ToolStripButton
    Friend WithEvents PicTB As System.Windows.Forms.PictureBox

End Class
