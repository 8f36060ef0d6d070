Partial Class Form2
	Inherits System.Windows.Forms.Form
	
	Friend WithEvents EditText3 As System.Windows.Forms.TextBox
	Friend WithEvents FileText As System.Windows.Forms.TextBox
	Friend WithEvents But_Del1 As System.Windows.Forms.Button
	Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
	Friend WithEvents But_Pic_No As System.Windows.Forms.Button
	Friend WithEvents TabBank As System.Windows.Forms.TabPage
	Friend WithEvents Bez70 As System.Windows.Forms.Label
	Friend WithEvents Bez71 As System.Windows.Forms.Label
	Friend WithEvents Bez72 As System.Windows.Forms.Label
	Friend WithEvents Bez73 As System.Windows.Forms.Label
	Friend WithEvents Bez74 As System.Windows.Forms.Label
	Friend WithEvents Bez75 As System.Windows.Forms.Label
	Friend WithEvents Text70 As System.Windows.Forms.TextBox
	Friend WithEvents Text71 As System.Windows.Forms.TextBox
	Friend WithEvents Text72 As System.Windows.Forms.TextBox
	Friend WithEvents Text73 As System.Windows.Forms.TextBox
	Friend WithEvents Text74 As System.Windows.Forms.TextBox
	Friend WithEvents But_SET As System.Windows.Forms.Button
	Friend WithEvents LabelInfo As System.Windows.Forms.Label
	Friend WithEvents LabelUser5 As System.Windows.Forms.Label
	Friend WithEvents LabelUser4 As System.Windows.Forms.Label
	Friend WithEvents LabelUser3 As System.Windows.Forms.Label
	Friend WithEvents LabelUser2 As System.Windows.Forms.Label
	Friend WithEvents LabelUser1 As System.Windows.Forms.Label
	Friend WithEvents ToolTippN As System.Windows.Forms.ToolTip
	Friend WithEvents Bez63 As System.Windows.Forms.Label
	Friend WithEvents Text04 As System.Windows.Forms.TextBox
	Friend WithEvents TextB As System.Windows.Forms.TextBox
	Friend WithEvents Panel_Info As System.Windows.Forms.Panel
	Friend WithEvents LabelI As System.Windows.Forms.Label
	Friend WithEvents DataImages24 As System.Windows.Forms.ImageList
	Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
	Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
	Friend WithEvents ContextC As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents ContextC_Cut As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ContextC_Copy As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ContextC_Paste As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ContextC_Sep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents ContextC_Undo As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CheckGebOFF As System.Windows.Forms.CheckBox
End Class
