Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListData As System.Windows.Forms.ListView
    Friend WithEvents ListLnk As System.Windows.Forms.ListView
    Friend WithEvents LNK01 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButSet_Folder As System.Windows.Forms.Button
    Friend WithEvents ButDel_Folder As System.Windows.Forms.Button
    Friend WithEvents Text63 As System.Windows.Forms.TextBox
    Friend WithEvents FotoDrop As System.Windows.Forms.TextBox
    Friend WithEvents But_LnkRen As System.Windows.Forms.Button
    Friend WithEvents Lnk_Extern As System.Windows.Forms.Label
    Friend WithEvents Lnk_Intern As System.Windows.Forms.Label
    Friend WithEvents But_Unten As System.Windows.Forms.Button
    Friend WithEvents But_Oben As System.Windows.Forms.Button
    Friend WithEvents But_Uhr1 As System.Windows.Forms.Button
    Friend WithEvents But_Uhr2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents But_IBAN As System.Windows.Forms.Button
    Friend WithEvents Bez61 As System.Windows.Forms.Label
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents RegisterImages As System.Windows.Forms.ImageList
    Friend WithEvents RtfBox As System.Windows.Forms.RichTextBox
    Friend WithEvents CoSize As System.Windows.Forms.ComboBox
    Friend WithEvents ButU As System.Windows.Forms.Button
    Friend WithEvents ButK As System.Windows.Forms.Button
    Friend WithEvents ButF As System.Windows.Forms.Button
    Friend WithEvents ButC As System.Windows.Forms.Button
    Friend WithEvents ButZ As System.Windows.Forms.Button
    Friend WithEvents ComboPMail As System.Windows.Forms.ComboBox
    Friend WithEvents But_PMail As System.Windows.Forms.Button
    Friend WithEvents But_PWeb As System.Windows.Forms.Button
    Friend WithEvents ComboPWeb As System.Windows.Forms.ComboBox
    Friend WithEvents ComboGWeb As System.Windows.Forms.ComboBox
End Class
