Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolTippN As System.Windows.Forms.ToolTip
    Friend WithEvents Menu_Geburt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Kurz As System.Windows.Forms.ToolStrip
    Friend WithEvents KurzA As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzB As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzC As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzD As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzE As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzF As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzG As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzH As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzI As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzJ As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzK As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzL As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzM As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzN As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzO As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzP As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzQ As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzR As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzS As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzT As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzU As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzV As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzW As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzX As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzY As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzZ As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzAE As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzOE As System.Windows.Forms.ToolStripButton
    Friend WithEvents KurzUE As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuSep16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_GeburtShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mark As System.Windows.Forms.PictureBox
    Friend WithEvents XMenu_Ordner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Ordner As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Details As System.Windows.Forms.ToolStripMenuItem
End Class
