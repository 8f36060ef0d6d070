Partial Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents TabOffice As System.Windows.Forms.TabPage
    Friend WithEvents TabPrivat As System.Windows.Forms.TabPage
    Friend WithEvents TabFoto As System.Windows.Forms.TabPage
    Friend WithEvents TabOther As System.Windows.Forms.TabPage
    Friend WithEvents Text62 As System.Windows.Forms.TextBox
    Friend WithEvents Bez62 As System.Windows.Forms.Label
    Friend WithEvents Bez60 As System.Windows.Forms.Label
    Friend WithEvents TabPost As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Text01 As System.Windows.Forms.TextBox
    Friend WithEvents Bez03 As System.Windows.Forms.Label
    Friend WithEvents Bez01 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TabZA As System.Windows.Forms.TabPage
    Friend WithEvents Bez07 As System.Windows.Forms.Label
    Friend WithEvents Bez05 As System.Windows.Forms.Label
    Friend WithEvents Text03 As System.Windows.Forms.TextBox
    Friend WithEvents Bez02 As System.Windows.Forms.Label
    Friend WithEvents Text02 As System.Windows.Forms.TextBox
    Friend WithEvents Bez08 As System.Windows.Forms.Label
    Friend WithEvents Bez06 As System.Windows.Forms.Label
    Friend WithEvents Bez25 As System.Windows.Forms.Label
    Friend WithEvents Bez23 As System.Windows.Forms.Label
    Friend WithEvents Bez22 As System.Windows.Forms.Label
    Friend WithEvents Bez21 As System.Windows.Forms.Label
    Friend WithEvents Text21 As System.Windows.Forms.TextBox
    Friend WithEvents Bez20 As System.Windows.Forms.Label
    Friend WithEvents FotoBox As System.Windows.Forms.PictureBox
    Friend WithEvents Bez40 As System.Windows.Forms.Label
    Friend WithEvents Bez41 As System.Windows.Forms.Label
    Friend WithEvents Text41 As System.Windows.Forms.TextBox
    Friend WithEvents Bez43 As System.Windows.Forms.Label
    Friend WithEvents Text43 As System.Windows.Forms.TextBox
    Friend WithEvents Bez44 As System.Windows.Forms.Label
    Friend WithEvents Bez42 As System.Windows.Forms.Label
    Friend WithEvents Text40 As System.Windows.Forms.TextBox
    Friend WithEvents Bez46 As System.Windows.Forms.Label
    Friend WithEvents Bez45 As System.Windows.Forms.Label
    Friend WithEvents But_Pic_Add As System.Windows.Forms.Button
    Friend WithEvents EditText5 As System.Windows.Forms.TextBox
    Friend WithEvents EditText4 As System.Windows.Forms.TextBox
End Class
