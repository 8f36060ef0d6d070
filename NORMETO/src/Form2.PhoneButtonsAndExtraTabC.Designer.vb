Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboGMail As System.Windows.Forms.ComboBox
    Friend WithEvents But_GWeb As System.Windows.Forms.Button
    Friend WithEvents But_GMail As System.Windows.Forms.Button
    Friend WithEvents But_PMobil As System.Windows.Forms.Button
    Friend WithEvents But_PTelefon As System.Windows.Forms.Button
    Friend WithEvents ComboPMobil As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPTelefon As System.Windows.Forms.ComboBox
    Friend WithEvents ComboGMobil As System.Windows.Forms.ComboBox
    Friend WithEvents ComboGTelefon As System.Windows.Forms.ComboBox
    Friend WithEvents But_GMobil As System.Windows.Forms.Button
    Friend WithEvents But_GTelefon As System.Windows.Forms.Button
    Friend WithEvents TabZC As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelUser13 As System.Windows.Forms.Label
    Friend WithEvents LabelUser14 As System.Windows.Forms.Label
    Friend WithEvents LabelUser15 As System.Windows.Forms.Label
    Friend WithEvents LabelUser16 As System.Windows.Forms.Label
    Friend WithEvents LabelUser17 As System.Windows.Forms.Label
    Friend WithEvents LabelUser18 As System.Windows.Forms.Label
    Friend WithEvents Text90 As System.Windows.Forms.TextBox
    Friend WithEvents Text91 As System.Windows.Forms.TextBox
    Friend WithEvents Text92 As System.Windows.Forms.TextBox
    Friend WithEvents Text93 As System.Windows.Forms.TextBox
    Friend WithEvents Text94 As System.Windows.Forms.TextBox
    Friend WithEvents Text95 As System.Windows.Forms.TextBox
    Friend WithEvents But_ClipBoard As System.Windows.Forms.Button
    Friend WithEvents Bez0H As System.Windows.Forms.Label
    Friend WithEvents Lab_Bank As System.Windows.Forms.Label
    Friend WithEvents Lab_Other As System.Windows.Forms.Label
    Friend WithEvents Text61 As System.Windows.Forms.Label
    Friend WithEvents PicZA As System.Windows.Forms.PictureBox
End Class
