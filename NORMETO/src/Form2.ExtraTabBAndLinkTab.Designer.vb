Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents But_PLZ As System.Windows.Forms.Button
    Friend WithEvents LabelUser6 As System.Windows.Forms.Label
    Friend WithEvents EditText6 As System.Windows.Forms.TextBox
    Friend WithEvents Bez04 As System.Windows.Forms.Label
    Friend WithEvents Text46 As System.Windows.Forms.TextBox
    Friend WithEvents Lab1 As System.Windows.Forms.Label
    Friend WithEvents Lab2 As System.Windows.Forms.Label
    Friend WithEvents Lab3 As System.Windows.Forms.Label
    Friend WithEvents Lab4 As System.Windows.Forms.Label
    Friend WithEvents Lab5 As System.Windows.Forms.Label
    Friend WithEvents Lab6 As System.Windows.Forms.Label
    Friend WithEvents Bez090 As System.Windows.Forms.Label
    Friend WithEvents Text75 As System.Windows.Forms.TextBox
    Friend WithEvents TabZB As System.Windows.Forms.TabPage
    Friend WithEvents Text85 As System.Windows.Forms.TextBox
    Friend WithEvents Text84 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelUser7 As System.Windows.Forms.Label
    Friend WithEvents LabelUser8 As System.Windows.Forms.Label
    Friend WithEvents LabelUser9 As System.Windows.Forms.Label
    Friend WithEvents LabelUser10 As System.Windows.Forms.Label
    Friend WithEvents LabelUser11 As System.Windows.Forms.Label
    Friend WithEvents LabelUser12 As System.Windows.Forms.Label
    Friend WithEvents Text80 As System.Windows.Forms.TextBox
    Friend WithEvents Text81 As System.Windows.Forms.TextBox
    Friend WithEvents Text82 As System.Windows.Forms.TextBox
    Friend WithEvents Text83 As System.Windows.Forms.TextBox
    Friend WithEvents Text06 As System.Windows.Forms.TextBox
    Friend WithEvents Text07 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TabLnk As System.Windows.Forms.TabPage
    Friend WithEvents But_LnkDel As System.Windows.Forms.Button
    Friend WithEvents But_LnkAdd As System.Windows.Forms.Button
End Class
