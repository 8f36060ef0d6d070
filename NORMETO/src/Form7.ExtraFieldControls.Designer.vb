Partial Class Form7
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBlatt As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMini As System.Windows.Forms.CheckBox
    Friend WithEvents Panel71 As System.Windows.Forms.Panel
    Friend WithEvents CheckSymReg2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBank As System.Windows.Forms.CheckBox
    Friend WithEvents CheckClient As System.Windows.Forms.CheckBox
    Friend WithEvents Text55 As System.Windows.Forms.TextBox
    Friend WithEvents CheckCol11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCol9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckGebOut As System.Windows.Forms.CheckBox
    Friend WithEvents Bez48 As System.Windows.Forms.Label
    Friend WithEvents ComboFeld1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFeld6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFeld5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFeld4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFeld3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboFeld2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckZusatz As System.Windows.Forms.CheckBox
    Friend WithEvents ComboPos6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPos5 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPos4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPos3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPos2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPos1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabGrpI As System.Windows.Forms.TabPage
    Friend WithEvents CoArt1 As System.Windows.Forms.ComboBox
    Friend WithEvents CoFeld1 As System.Windows.Forms.ComboBox
    Friend WithEvents CoArt3 As System.Windows.Forms.ComboBox
    Friend WithEvents CoArt2 As System.Windows.Forms.ComboBox
    Friend WithEvents CoFeld3 As System.Windows.Forms.ComboBox
    Friend WithEvents CoFeld2 As System.Windows.Forms.ComboBox
    Friend WithEvents Bez203 As System.Windows.Forms.Label
    Friend WithEvents Bez202 As System.Windows.Forms.Label
    Friend WithEvents Bez209 As System.Windows.Forms.Label
    Friend WithEvents Bez208 As System.Windows.Forms.Label
    Friend WithEvents Bez207 As System.Windows.Forms.Label
End Class
