Partial Class Form2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.TabOffice = New System.Windows.Forms.TabPage()
        Me.IconMail2 = New System.Windows.Forms.PictureBox()
        Me.IconWeb2 = New System.Windows.Forms.PictureBox()
        Me.LabGWeb = New System.Windows.Forms.Label()
        Me.LabGMail = New System.Windows.Forms.Label()
        Me.LabGMobil = New System.Windows.Forms.Label()
        Me.LabGTelefon = New System.Windows.Forms.Label()
        Me.Text45 = New System.Windows.Forms.TextBox()
        Me.ContextC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextC_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextC_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Text48 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Text47 = New System.Windows.Forms.TextBox()
        Me.IconFaxG = New System.Windows.Forms.PictureBox()
        Me.IconTelefonG = New System.Windows.Forms.PictureBox()
        Me.IconMobilG = New System.Windows.Forms.PictureBox()
        Me.But_GMobil = New System.Windows.Forms.Button()
        Me.But_GTelefon = New System.Windows.Forms.Button()
        Me.ComboGMobil = New System.Windows.Forms.ComboBox()
        Me.ComboGTelefon = New System.Windows.Forms.ComboBox()
        Me.But_GWeb = New System.Windows.Forms.Button()
        Me.But_GMail = New System.Windows.Forms.Button()
        Me.ComboGWeb = New System.Windows.Forms.ComboBox()
        Me.ComboGMail = New System.Windows.Forms.ComboBox()
        Me.Bez06 = New System.Windows.Forms.Label()
        Me.Bez40 = New System.Windows.Forms.Label()
        Me.Bez41 = New System.Windows.Forms.Label()
        Me.Bez42 = New System.Windows.Forms.Label()
        Me.Bez43 = New System.Windows.Forms.Label()
        Me.Text46 = New System.Windows.Forms.TextBox()
        Me.Bez44 = New System.Windows.Forms.Label()
        Me.Bez45 = New System.Windows.Forms.Label()
        Me.Bez46 = New System.Windows.Forms.Label()
        Me.Text40 = New System.Windows.Forms.TextBox()
        Me.Text41 = New System.Windows.Forms.TextBox()
        Me.Text43 = New System.Windows.Forms.TextBox()
        Me.Lab_Office = New System.Windows.Forms.Label()
        Me.TabPrivat = New System.Windows.Forms.TabPage()
        Me.IconMail = New System.Windows.Forms.PictureBox()
        Me.IconWeb = New System.Windows.Forms.PictureBox()
        Me.LabPWeb = New System.Windows.Forms.Label()
        Me.LabPMail = New System.Windows.Forms.Label()
        Me.LabPMobil = New System.Windows.Forms.Label()
        Me.LabPTelefon = New System.Windows.Forms.Label()
        Me.IconFaxP = New System.Windows.Forms.PictureBox()
        Me.IconTelefonP = New System.Windows.Forms.PictureBox()
        Me.IconMobilP = New System.Windows.Forms.PictureBox()
        Me.But_PMobil = New System.Windows.Forms.Button()
        Me.But_PTelefon = New System.Windows.Forms.Button()
        Me.ComboPMobil = New System.Windows.Forms.ComboBox()
        Me.ComboPTelefon = New System.Windows.Forms.ComboBox()
        Me.But_PWeb = New System.Windows.Forms.Button()
        Me.ComboPWeb = New System.Windows.Forms.ComboBox()
        Me.But_PMail = New System.Windows.Forms.Button()
        Me.ComboPMail = New System.Windows.Forms.ComboBox()
        Me.Bez20 = New System.Windows.Forms.Label()
        Me.Bez21 = New System.Windows.Forms.Label()
        Me.Bez22 = New System.Windows.Forms.Label()
        Me.Bez23 = New System.Windows.Forms.Label()
        Me.Bez25 = New System.Windows.Forms.Label()
        Me.Text21 = New System.Windows.Forms.TextBox()
        Me.Lab_Privat = New System.Windows.Forms.Label()
        Me.TabFoto = New System.Windows.Forms.TabPage()
        Me.LabInfoLoad = New System.Windows.Forms.Label()
        Me.But_Pic_Edit = New System.Windows.Forms.Button()
        Me.LabProY1 = New System.Windows.Forms.Label()
        Me.PanelPro = New System.Windows.Forms.Panel()
        Me.ListPro = New System.Windows.Forms.ListView()
        Me.Col4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Col5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Col6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextFO = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Foto_FileSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Foto_FileToExplorer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Foto_FileSortName = New System.Windows.Forms.ToolStripMenuItem()
        Me.Foto_FileSortByte = New System.Windows.Forms.ToolStripMenuItem()
        Me.Foto_FileSortDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabPro = New System.Windows.Forms.Label()
        Me.IconShow = New System.Windows.Forms.PictureBox()
        Me.But_Pic_Save = New System.Windows.Forms.Button()
        Me.But_Pic_Add = New System.Windows.Forms.Button()
        Me.But_Pic_No = New System.Windows.Forms.Button()
        Me.FotoDrop = New System.Windows.Forms.TextBox()
        Me.FotoBox = New System.Windows.Forms.PictureBox()
        Me.BezPX = New System.Windows.Forms.Label()
        Me.LabProY = New System.Windows.Forms.Label()
        Me.LabLeft = New System.Windows.Forms.Label()
        Me.RegisterImages = New System.Windows.Forms.ImageList(Me.components)
        Me.TabOther = New System.Windows.Forms.TabPage()
        Me.LabProRtf = New System.Windows.Forms.Label()
        Me.LabEdit2 = New System.Windows.Forms.Label()
        Me.LabEdit1 = New System.Windows.Forms.Label()
        Me.Bez65 = New System.Windows.Forms.Label()
        Me.Text65 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.LabBez60 = New System.Windows.Forms.Label()
        Me.PicBez60 = New System.Windows.Forms.PictureBox()
        Me.Text64 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.But_Del4 = New System.Windows.Forms.Button()
        Me.Text61 = New System.Windows.Forms.Label()
        Me.ButZ = New System.Windows.Forms.Button()
        Me.ButC = New System.Windows.Forms.Button()
        Me.CoSize = New System.Windows.Forms.ComboBox()
        Me.ButU = New System.Windows.Forms.Button()
        Me.ButK = New System.Windows.Forms.Button()
        Me.ButF = New System.Windows.Forms.Button()
        Me.RtfBox = New System.Windows.Forms.RichTextBox()
        Me.CheckGebOFF = New System.Windows.Forms.CheckBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Bez60 = New System.Windows.Forms.Label()
        Me.Bez61 = New System.Windows.Forms.Label()
        Me.Bez62 = New System.Windows.Forms.Label()
        Me.Bez63 = New System.Windows.Forms.Label()
        Me.Text62 = New System.Windows.Forms.TextBox()
        Me.But_Del1 = New System.Windows.Forms.Button()
        Me.Lab_Other = New System.Windows.Forms.Label()
        Me.Lab_Other2 = New System.Windows.Forms.Label()
        Me.ButD = New System.Windows.Forms.Button()
        Me.TabPost = New System.Windows.Forms.TabPage()
        Me.But_Taf = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.But_PlusCodeView = New System.Windows.Forms.Button()
        Me.Text08 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Bez0H = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Text02 = New System.Windows.Forms.TextBox()
        Me.But_PLZ = New System.Windows.Forms.Button()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.Bez02 = New System.Windows.Forms.Label()
        Me.Bez03 = New System.Windows.Forms.Label()
        Me.Bez04 = New System.Windows.Forms.Label()
        Me.Bez05 = New System.Windows.Forms.Label()
        Me.Bez07 = New System.Windows.Forms.Label()
        Me.Bez08 = New System.Windows.Forms.Label()
        Me.Text01 = New System.Windows.Forms.TextBox()
        Me.Text03 = New System.Windows.Forms.TextBox()
        Me.Text04 = New System.Windows.Forms.TextBox()
        Me.Text06 = New System.Windows.Forms.TextBox()
        Me.Text07 = New System.Windows.Forms.TextBox()
        Me.Lab_Post = New System.Windows.Forms.Label()
        Me.Bez090 = New System.Windows.Forms.Label()
        Me.Bez092 = New System.Windows.Forms.Label()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabLnk = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBoxTags = New System.Windows.Forms.ComboBox()
        Me.Text66 = New System.Windows.Forms.TextBox()
        Me.Lnk_Tags = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.But_TFolder = New System.Windows.Forms.Button()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.But_Unten = New System.Windows.Forms.Button()
        Me.But_Oben = New System.Windows.Forms.Button()
        Me.Lnk_Extern = New System.Windows.Forms.Label()
        Me.Lnk_Intern = New System.Windows.Forms.Label()
        Me.LNK01 = New System.Windows.Forms.Label()
        Me.ListData = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.But_LnkAdd = New System.Windows.Forms.Button()
        Me.ListLnk = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.But_LnkRen = New System.Windows.Forms.Button()
        Me.But_LnkDel = New System.Windows.Forms.Button()
        Me.Text63 = New System.Windows.Forms.TextBox()
        Me.ButDel_Folder = New System.Windows.Forms.Button()
        Me.ButSet_Folder = New System.Windows.Forms.Button()
        Me.Lab_Lnk = New System.Windows.Forms.Label()
        Me.TabBank = New System.Windows.Forms.TabPage()
        Me.But_BankDel = New System.Windows.Forms.Button()
        Me.Pic_IBAN_Go = New System.Windows.Forms.PictureBox()
        Me.But_IBAN = New System.Windows.Forms.Button()
        Me.Bez71 = New System.Windows.Forms.Label()
        Me.Bez72 = New System.Windows.Forms.Label()
        Me.Bez73 = New System.Windows.Forms.Label()
        Me.Bez74 = New System.Windows.Forms.Label()
        Me.Bez75 = New System.Windows.Forms.Label()
        Me.Text71 = New System.Windows.Forms.TextBox()
        Me.Text72 = New System.Windows.Forms.TextBox()
        Me.Text73 = New System.Windows.Forms.TextBox()
        Me.Text74 = New System.Windows.Forms.TextBox()
        Me.Text75 = New System.Windows.Forms.TextBox()
        Me.Bez70 = New System.Windows.Forms.Label()
        Me.Text70 = New System.Windows.Forms.TextBox()
        Me.Lab_Bank = New System.Windows.Forms.Label()
        Me.TabZA = New System.Windows.Forms.TabPage()
        Me.EditText2 = New System.Windows.Forms.TextBox()
        Me.EditText1 = New System.Windows.Forms.TextBox()
        Me.PicZA = New System.Windows.Forms.PictureBox()
        Me.But_Uhr2 = New System.Windows.Forms.Button()
        Me.But_Uhr1 = New System.Windows.Forms.Button()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.Lab4 = New System.Windows.Forms.Label()
        Me.Lab5 = New System.Windows.Forms.Label()
        Me.Lab6 = New System.Windows.Forms.Label()
        Me.LabelUser1 = New System.Windows.Forms.Label()
        Me.LabelUser2 = New System.Windows.Forms.Label()
        Me.LabelUser3 = New System.Windows.Forms.Label()
        Me.LabelUser4 = New System.Windows.Forms.Label()
        Me.LabelUser5 = New System.Windows.Forms.Label()
        Me.LabelUser6 = New System.Windows.Forms.Label()
        Me.EditText3 = New System.Windows.Forms.TextBox()
        Me.EditText4 = New System.Windows.Forms.TextBox()
        Me.EditText5 = New System.Windows.Forms.TextBox()
        Me.EditText6 = New System.Windows.Forms.TextBox()
        Me.Lab_ZA = New System.Windows.Forms.Label()
        Me.TabZB = New System.Windows.Forms.TabPage()
        Me.PicZB = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelUser7 = New System.Windows.Forms.Label()
        Me.LabelUser8 = New System.Windows.Forms.Label()
        Me.LabelUser9 = New System.Windows.Forms.Label()
        Me.LabelUser10 = New System.Windows.Forms.Label()
        Me.LabelUser11 = New System.Windows.Forms.Label()
        Me.LabelUser12 = New System.Windows.Forms.Label()
        Me.Text80 = New System.Windows.Forms.TextBox()
        Me.Text81 = New System.Windows.Forms.TextBox()
        Me.Text82 = New System.Windows.Forms.TextBox()
        Me.Text83 = New System.Windows.Forms.TextBox()
        Me.Text84 = New System.Windows.Forms.TextBox()
        Me.Text85 = New System.Windows.Forms.TextBox()
        Me.Lab_ZB = New System.Windows.Forms.Label()
        Me.TabZC = New System.Windows.Forms.TabPage()
        Me.PicZC = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LabelUser13 = New System.Windows.Forms.Label()
        Me.LabelUser14 = New System.Windows.Forms.Label()
        Me.LabelUser15 = New System.Windows.Forms.Label()
        Me.LabelUser16 = New System.Windows.Forms.Label()
        Me.LabelUser17 = New System.Windows.Forms.Label()
        Me.LabelUser18 = New System.Windows.Forms.Label()
        Me.Text90 = New System.Windows.Forms.TextBox()
        Me.Text91 = New System.Windows.Forms.TextBox()
        Me.Text92 = New System.Windows.Forms.TextBox()
        Me.Text93 = New System.Windows.Forms.TextBox()
        Me.Text94 = New System.Windows.Forms.TextBox()
        Me.Text95 = New System.Windows.Forms.TextBox()
        Me.Lab_ZC = New System.Windows.Forms.Label()
        Me.FileText = New System.Windows.Forms.TextBox()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.But_SET = New System.Windows.Forms.Button()
        Me.ToolTippN = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_ClipBoard = New System.Windows.Forms.Button()
        Me.ListFeld = New System.Windows.Forms.ListView()
        Me.Fe2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fe4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FileTextLab = New System.Windows.Forms.Label()
        Me.But_Direkt = New System.Windows.Forms.Button()
        Me.PictureSTA = New System.Windows.Forms.Label()
        Me.PanelReg = New System.Windows.Forms.Label()
        Me.TextB = New System.Windows.Forms.TextBox()
        Me.Panel_Info = New System.Windows.Forms.Panel()
        Me.LabelI = New System.Windows.Forms.Label()
        Me.DataImages24 = New System.Windows.Forms.ImageList(Me.components)
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.TimerStart = New System.Windows.Forms.Timer(Me.components)
        Me.ContextS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextS_Null = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_Red = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_Yellow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_Green = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_Orange = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_Violett = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_Blau = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_Eisblau = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_Beige = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextS_Rename = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelReg3b = New System.Windows.Forms.Label()
        Me.LabDirect = New System.Windows.Forms.Label()
        Me.PanNull = New System.Windows.Forms.Panel()
        Me.PanNullLab = New System.Windows.Forms.Label()
        Me.LabFile_Under = New System.Windows.Forms.Label()
        Me.CheckUpper = New System.Windows.Forms.CheckBox()
        Me.FotoBoxSmall = New System.Windows.Forms.PictureBox()
        Me.Bez094 = New System.Windows.Forms.Label()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.LabAll = New System.Windows.Forms.Label()
        Me.ToolDataView = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolDataView3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolDataView2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolDataView1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolDataViewI = New System.Windows.Forms.ToolStripLabel()
        Me.LabDirectLine = New System.Windows.Forms.Label()
        Me.LabDirectAnz = New System.Windows.Forms.Label()
        Me.Mad40 = New System.Windows.Forms.PictureBox()
        Me.PanelDirekt = New System.Windows.Forms.Panel()
        Me.TabOffice.SuspendLayout()
        CType(Me.IconMail2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconWeb2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextC.SuspendLayout()
        CType(Me.IconFaxG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconTelefonG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconMobilG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPrivat.SuspendLayout()
        CType(Me.IconMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconFaxP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconTelefonP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconMobilP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFoto.SuspendLayout()
        Me.PanelPro.SuspendLayout()
        Me.ContextFO.SuspendLayout()
        CType(Me.IconShow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FotoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOther.SuspendLayout()
        CType(Me.PicBez60, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPost.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabLnk.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabBank.SuspendLayout()
        CType(Me.Pic_IBAN_Go, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabZA.SuspendLayout()
        CType(Me.PicZA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabZB.SuspendLayout()
        CType(Me.PicZB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabZC.SuspendLayout()
        CType(Me.PicZC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Info.SuspendLayout()
        Me.ContextS.SuspendLayout()
        Me.PanNull.SuspendLayout()
        CType(Me.FotoBoxSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolDataView.SuspendLayout()
        CType(Me.Mad40, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDirekt.SuspendLayout()
        Me.SuspendLayout()
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.Location = New System.Drawing.Point(837, 533)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 5
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'TabOffice
        '
        Me.TabOffice.BackColor = System.Drawing.Color.White
        Me.TabOffice.Controls.Add(Me.IconMail2)
        Me.TabOffice.Controls.Add(Me.IconWeb2)
        Me.TabOffice.Controls.Add(Me.LabGWeb)
        Me.TabOffice.Controls.Add(Me.LabGMail)
        Me.TabOffice.Controls.Add(Me.LabGMobil)
        Me.TabOffice.Controls.Add(Me.LabGTelefon)
        Me.TabOffice.Controls.Add(Me.Text45)
        Me.TabOffice.Controls.Add(Me.Label17)
        Me.TabOffice.Controls.Add(Me.Label16)
        Me.TabOffice.Controls.Add(Me.Text48)
        Me.TabOffice.Controls.Add(Me.Label14)
        Me.TabOffice.Controls.Add(Me.Text47)
        Me.TabOffice.Controls.Add(Me.IconFaxG)
        Me.TabOffice.Controls.Add(Me.IconTelefonG)
        Me.TabOffice.Controls.Add(Me.IconMobilG)
        Me.TabOffice.Controls.Add(Me.But_GMobil)
        Me.TabOffice.Controls.Add(Me.But_GTelefon)
        Me.TabOffice.Controls.Add(Me.ComboGMobil)
        Me.TabOffice.Controls.Add(Me.ComboGTelefon)
        Me.TabOffice.Controls.Add(Me.But_GWeb)
        Me.TabOffice.Controls.Add(Me.But_GMail)
        Me.TabOffice.Controls.Add(Me.ComboGWeb)
        Me.TabOffice.Controls.Add(Me.ComboGMail)
        Me.TabOffice.Controls.Add(Me.Bez06)
        Me.TabOffice.Controls.Add(Me.Bez40)
        Me.TabOffice.Controls.Add(Me.Bez41)
        Me.TabOffice.Controls.Add(Me.Bez42)
        Me.TabOffice.Controls.Add(Me.Bez43)
        Me.TabOffice.Controls.Add(Me.Text46)
        Me.TabOffice.Controls.Add(Me.Bez44)
        Me.TabOffice.Controls.Add(Me.Bez45)
        Me.TabOffice.Controls.Add(Me.Bez46)
        Me.TabOffice.Controls.Add(Me.Text40)
        Me.TabOffice.Controls.Add(Me.Text41)
        Me.TabOffice.Controls.Add(Me.Text43)
        Me.TabOffice.Controls.Add(Me.Lab_Office)
        Me.TabOffice.ForeColor = System.Drawing.Color.Black
        Me.TabOffice.ImageIndex = 3
        Me.TabOffice.Location = New System.Drawing.Point(4, 23)
        Me.TabOffice.Name = "TabOffice"
        Me.TabOffice.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOffice.Size = New System.Drawing.Size(726, 399)
        Me.TabOffice.TabIndex = 7
        Me.TabOffice.Text = "Geschäftlich"
        '
        'IconMail2
        '
        Me.IconMail2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IconMail2.Image = My.Resources.Resources.support
        Me.IconMail2.Location = New System.Drawing.Point(108, 316)
        Me.IconMail2.Name = "IconMail2"
        Me.IconMail2.Size = New System.Drawing.Size(16, 16)
        Me.IconMail2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconMail2.TabIndex = 51
        Me.IconMail2.TabStop = False
        Me.ToolTippN.SetToolTip(Me.IconMail2, "E-Mail schreiben ...")
        '
        'IconWeb2
        '
        Me.IconWeb2.Image = My.Resources.Resources.online
        Me.IconWeb2.Location = New System.Drawing.Point(109, 349)
        Me.IconWeb2.Name = "IconWeb2"
        Me.IconWeb2.Size = New System.Drawing.Size(16, 16)
        Me.IconWeb2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconWeb2.TabIndex = 52
        Me.IconWeb2.TabStop = False
        Me.ToolTippN.SetToolTip(Me.IconWeb2, "Webseite öffnen ...")
        '
        'LabGWeb
        '
        Me.LabGWeb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabGWeb.AutoSize = True
        Me.LabGWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGWeb.ForeColor = System.Drawing.Color.Silver
        Me.LabGWeb.Location = New System.Drawing.Point(681, 349)
        Me.LabGWeb.Name = "LabGWeb"
        Me.LabGWeb.Size = New System.Drawing.Size(32, 16)
        Me.LabGWeb.TabIndex = 50
        Me.LabGWeb.Text = "0/10"
        '
        'LabGMail
        '
        Me.LabGMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabGMail.AutoSize = True
        Me.LabGMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGMail.ForeColor = System.Drawing.Color.Silver
        Me.LabGMail.Location = New System.Drawing.Point(681, 316)
        Me.LabGMail.Name = "LabGMail"
        Me.LabGMail.Size = New System.Drawing.Size(32, 16)
        Me.LabGMail.TabIndex = 49
        Me.LabGMail.Text = "0/10"
        '
        'LabGMobil
        '
        Me.LabGMobil.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabGMobil.AutoSize = True
        Me.LabGMobil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGMobil.ForeColor = System.Drawing.Color.Silver
        Me.LabGMobil.Location = New System.Drawing.Point(383, 219)
        Me.LabGMobil.Name = "LabGMobil"
        Me.LabGMobil.Size = New System.Drawing.Size(32, 16)
        Me.LabGMobil.TabIndex = 48
        Me.LabGMobil.Text = "0/10"
        '
        'LabGTelefon
        '
        Me.LabGTelefon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabGTelefon.AutoSize = True
        Me.LabGTelefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabGTelefon.ForeColor = System.Drawing.Color.Silver
        Me.LabGTelefon.Location = New System.Drawing.Point(383, 184)
        Me.LabGTelefon.Name = "LabGTelefon"
        Me.LabGTelefon.Size = New System.Drawing.Size(32, 16)
        Me.LabGTelefon.TabIndex = 47
        Me.LabGTelefon.Text = "0/10"
        '
        'Text45
        '
        Me.Text45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text45.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text45.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text45.ContextMenuStrip = Me.ContextC
        Me.Text45.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text45.ForeColor = System.Drawing.Color.Black
        Me.Text45.Location = New System.Drawing.Point(131, 92)
        Me.Text45.MaxLength = 1000
        Me.Text45.Multiline = True
        Me.Text45.Name = "Text45"
        Me.Text45.ShortcutsEnabled = False
        Me.Text45.Size = New System.Drawing.Size(544, 20)
        Me.Text45.TabIndex = 2
        Me.Text45.WordWrap = False
        '
        'ContextC
        '
        Me.ContextC.BackColor = System.Drawing.Color.White
        Me.ContextC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextC_Undo, Me.ContextC_Sep1, Me.ContextC_Cut, Me.ContextC_Copy, Me.ContextC_Paste})
        Me.ContextC.Name = "ContextC"
        Me.ContextC.Size = New System.Drawing.Size(192, 98)
        '
        'ContextC_Undo
        '
        Me.ContextC_Undo.Image = My.Resources.Resources.default_undo_16
        Me.ContextC_Undo.Name = "ContextC_Undo"
        Me.ContextC_Undo.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Undo.Text = "&Rückgängig"
        '
        'ContextC_Sep1
        '
        Me.ContextC_Sep1.Name = "ContextC_Sep1"
        Me.ContextC_Sep1.Size = New System.Drawing.Size(188, 6)
        '
        'ContextC_Cut
        '
        Me.ContextC_Cut.Image = My.Resources.Resources.default_cut_16
        Me.ContextC_Cut.Name = "ContextC_Cut"
        Me.ContextC_Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ContextC_Cut.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Cut.Text = "&Ausschneiden"
        '
        'ContextC_Copy
        '
        Me.ContextC_Copy.Image = My.Resources.Resources.default_copy_16
        Me.ContextC_Copy.Name = "ContextC_Copy"
        Me.ContextC_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ContextC_Copy.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Copy.Text = "&Kopieren"
        '
        'ContextC_Paste
        '
        Me.ContextC_Paste.Image = My.Resources.Resources.default_paste_16
        Me.ContextC_Paste.Name = "ContextC_Paste"
        Me.ContextC_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ContextC_Paste.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Paste.Text = "&Einfügen"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label17.Location = New System.Drawing.Point(29, 94)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 15)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "Straße, Nr.:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label16.Location = New System.Drawing.Point(451, 127)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 16)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Ort:"
        '
        'Text48
        '
        Me.Text48.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text48.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text48.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text48.ContextMenuStrip = Me.ContextC
        Me.Text48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text48.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text48.ForeColor = System.Drawing.Color.Black
        Me.Text48.Location = New System.Drawing.Point(484, 127)
        Me.Text48.MaxLength = 1000
        Me.Text48.Multiline = True
        Me.Text48.Name = "Text48"
        Me.Text48.ShortcutsEnabled = False
        Me.Text48.Size = New System.Drawing.Size(191, 20)
        Me.Text48.TabIndex = 5
        Me.Text48.WordWrap = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(269, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 16)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "PLZ:"
        '
        'Text47
        '
        Me.Text47.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text47.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text47.ContextMenuStrip = Me.ContextC
        Me.Text47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text47.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text47.ForeColor = System.Drawing.Color.Black
        Me.Text47.Location = New System.Drawing.Point(309, 127)
        Me.Text47.MaxLength = 1000
        Me.Text47.Multiline = True
        Me.Text47.Name = "Text47"
        Me.Text47.ShortcutsEnabled = False
        Me.Text47.Size = New System.Drawing.Size(121, 20)
        Me.Text47.TabIndex = 4
        Me.Text47.WordWrap = False
        '
        'IconFaxG
        '
        Me.IconFaxG.Image = My.Resources.Resources.fax_16
        Me.IconFaxG.Location = New System.Drawing.Point(108, 251)
        Me.IconFaxG.Name = "IconFaxG"
        Me.IconFaxG.Size = New System.Drawing.Size(16, 16)
        Me.IconFaxG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconFaxG.TabIndex = 41
        Me.IconFaxG.TabStop = False
        '
        'IconTelefonG
        '
        Me.IconTelefonG.Image = My.Resources.Resources.telefonb_16
        Me.IconTelefonG.Location = New System.Drawing.Point(108, 184)
        Me.IconTelefonG.Name = "IconTelefonG"
        Me.IconTelefonG.Size = New System.Drawing.Size(16, 16)
        Me.IconTelefonG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconTelefonG.TabIndex = 40
        Me.IconTelefonG.TabStop = False
        '
        'IconMobilG
        '
        Me.IconMobilG.Image = My.Resources.Resources.handy
        Me.IconMobilG.Location = New System.Drawing.Point(108, 218)
        Me.IconMobilG.Name = "IconMobilG"
        Me.IconMobilG.Size = New System.Drawing.Size(16, 16)
        Me.IconMobilG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconMobilG.TabIndex = 39
        Me.IconMobilG.TabStop = False
        '
        'But_GMobil
        '
        Me.But_GMobil.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_GMobil.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_GMobil.BackgroundImage = My.Resources.Resources.file_edit
        Me.But_GMobil.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_GMobil.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_GMobil.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_GMobil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_GMobil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_GMobil.Location = New System.Drawing.Point(351, 214)
        Me.But_GMobil.Name = "But_GMobil"
        Me.But_GMobil.Size = New System.Drawing.Size(26, 26)
        Me.But_GMobil.TabIndex = 12
        Me.But_GMobil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_GMobil, "Liste bearbeiten ...")
        Me.But_GMobil.UseVisualStyleBackColor = False
        '
        'But_GTelefon
        '
        Me.But_GTelefon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_GTelefon.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_GTelefon.BackgroundImage = My.Resources.Resources.file_edit
        Me.But_GTelefon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_GTelefon.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_GTelefon.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_GTelefon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_GTelefon.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_GTelefon.Location = New System.Drawing.Point(351, 180)
        Me.But_GTelefon.Name = "But_GTelefon"
        Me.But_GTelefon.Size = New System.Drawing.Size(26, 26)
        Me.But_GTelefon.TabIndex = 11
        Me.But_GTelefon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_GTelefon, "Liste bearbeiten ...")
        Me.But_GTelefon.UseVisualStyleBackColor = False
        '
        'ComboGMobil
        '
        Me.ComboGMobil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboGMobil.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboGMobil.ContextMenuStrip = Me.ContextC
        Me.ComboGMobil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGMobil.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGMobil.ForeColor = System.Drawing.Color.Black
        Me.ComboGMobil.FormattingEnabled = True
        Me.ComboGMobil.Location = New System.Drawing.Point(131, 214)
        Me.ComboGMobil.Name = "ComboGMobil"
        Me.ComboGMobil.Size = New System.Drawing.Size(214, 26)
        Me.ComboGMobil.TabIndex = 7
        '
        'ComboGTelefon
        '
        Me.ComboGTelefon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboGTelefon.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboGTelefon.ContextMenuStrip = Me.ContextC
        Me.ComboGTelefon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGTelefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGTelefon.ForeColor = System.Drawing.Color.Black
        Me.ComboGTelefon.FormattingEnabled = True
        Me.ComboGTelefon.Location = New System.Drawing.Point(131, 180)
        Me.ComboGTelefon.Name = "ComboGTelefon"
        Me.ComboGTelefon.Size = New System.Drawing.Size(214, 26)
        Me.ComboGTelefon.TabIndex = 6
        '
        'But_GWeb
        '
        Me.But_GWeb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_GWeb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_GWeb.BackgroundImage = My.Resources.Resources.file_edit
        Me.But_GWeb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_GWeb.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_GWeb.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_GWeb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_GWeb.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_GWeb.Location = New System.Drawing.Point(649, 346)
        Me.But_GWeb.Name = "But_GWeb"
        Me.But_GWeb.Size = New System.Drawing.Size(26, 26)
        Me.But_GWeb.TabIndex = 14
        Me.But_GWeb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_GWeb, "Liste bearbeiten ...")
        Me.But_GWeb.UseVisualStyleBackColor = False
        '
        'But_GMail
        '
        Me.But_GMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_GMail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_GMail.BackgroundImage = My.Resources.Resources.file_edit
        Me.But_GMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_GMail.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_GMail.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_GMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_GMail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_GMail.Location = New System.Drawing.Point(649, 312)
        Me.But_GMail.Name = "But_GMail"
        Me.But_GMail.Size = New System.Drawing.Size(26, 26)
        Me.But_GMail.TabIndex = 13
        Me.But_GMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_GMail, "Liste bearbeiten ...")
        Me.But_GMail.UseVisualStyleBackColor = False
        '
        'ComboGWeb
        '
        Me.ComboGWeb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboGWeb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboGWeb.ContextMenuStrip = Me.ContextC
        Me.ComboGWeb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGWeb.ForeColor = System.Drawing.Color.Black
        Me.ComboGWeb.FormattingEnabled = True
        Me.ComboGWeb.Location = New System.Drawing.Point(131, 345)
        Me.ComboGWeb.Name = "ComboGWeb"
        Me.ComboGWeb.Size = New System.Drawing.Size(512, 26)
        Me.ComboGWeb.TabIndex = 10
        '
        'ComboGMail
        '
        Me.ComboGMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboGMail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboGMail.ContextMenuStrip = Me.ContextC
        Me.ComboGMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGMail.ForeColor = System.Drawing.Color.Black
        Me.ComboGMail.FormattingEnabled = True
        Me.ComboGMail.Location = New System.Drawing.Point(131, 312)
        Me.ComboGMail.Name = "ComboGMail"
        Me.ComboGMail.Size = New System.Drawing.Size(512, 26)
        Me.ComboGMail.TabIndex = 9
        '
        'Bez06
        '
        Me.Bez06.AutoSize = True
        Me.Bez06.BackColor = System.Drawing.Color.Transparent
        Me.Bez06.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez06.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez06.Location = New System.Drawing.Point(29, 127)
        Me.Bez06.Name = "Bez06"
        Me.Bez06.Size = New System.Drawing.Size(57, 15)
        Me.Bez06.TabIndex = 13
        Me.Bez06.Text = "Postfach:"
        '
        'Bez40
        '
        Me.Bez40.AutoSize = True
        Me.Bez40.BackColor = System.Drawing.Color.Transparent
        Me.Bez40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez40.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez40.Location = New System.Drawing.Point(29, 21)
        Me.Bez40.Name = "Bez40"
        Me.Bez40.Size = New System.Drawing.Size(42, 15)
        Me.Bez40.TabIndex = 3
        Me.Bez40.Text = "Firma:"
        '
        'Bez41
        '
        Me.Bez41.AutoSize = True
        Me.Bez41.BackColor = System.Drawing.Color.Transparent
        Me.Bez41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez41.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez41.Location = New System.Drawing.Point(29, 55)
        Me.Bez41.Name = "Bez41"
        Me.Bez41.Size = New System.Drawing.Size(90, 15)
        Me.Bez41.TabIndex = 14
        Me.Bez41.Text = "Abteilung/Büro:"
        '
        'Bez42
        '
        Me.Bez42.AutoSize = True
        Me.Bez42.BackColor = System.Drawing.Color.Transparent
        Me.Bez42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez42.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez42.Location = New System.Drawing.Point(29, 180)
        Me.Bez42.Name = "Bez42"
        Me.Bez42.Size = New System.Drawing.Size(51, 15)
        Me.Bez42.TabIndex = 8
        Me.Bez42.Text = "Telefon:"
        '
        'Bez43
        '
        Me.Bez43.AutoSize = True
        Me.Bez43.BackColor = System.Drawing.Color.Transparent
        Me.Bez43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez43.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez43.Location = New System.Drawing.Point(29, 248)
        Me.Bez43.Name = "Bez43"
        Me.Bez43.Size = New System.Drawing.Size(30, 15)
        Me.Bez43.TabIndex = 12
        Me.Bez43.Text = "Fax:"
        '
        'Text46
        '
        Me.Text46.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text46.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text46.ContextMenuStrip = Me.ContextC
        Me.Text46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text46.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text46.ForeColor = System.Drawing.Color.Black
        Me.Text46.Location = New System.Drawing.Point(131, 127)
        Me.Text46.MaxLength = 1000
        Me.Text46.Multiline = True
        Me.Text46.Name = "Text46"
        Me.Text46.ShortcutsEnabled = False
        Me.Text46.Size = New System.Drawing.Size(121, 20)
        Me.Text46.TabIndex = 3
        Me.Text46.WordWrap = False
        '
        'Bez44
        '
        Me.Bez44.AutoSize = True
        Me.Bez44.BackColor = System.Drawing.Color.Transparent
        Me.Bez44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez44.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez44.Location = New System.Drawing.Point(29, 214)
        Me.Bez44.Name = "Bez44"
        Me.Bez44.Size = New System.Drawing.Size(41, 15)
        Me.Bez44.TabIndex = 10
        Me.Bez44.Text = "Mobil:"
        '
        'Bez45
        '
        Me.Bez45.AutoSize = True
        Me.Bez45.BackColor = System.Drawing.Color.Transparent
        Me.Bez45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez45.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez45.Location = New System.Drawing.Point(29, 312)
        Me.Bez45.Name = "Bez45"
        Me.Bez45.Size = New System.Drawing.Size(46, 15)
        Me.Bez45.TabIndex = 18
        Me.Bez45.Text = "E-Mail:"
        '
        'Bez46
        '
        Me.Bez46.AutoSize = True
        Me.Bez46.BackColor = System.Drawing.Color.Transparent
        Me.Bez46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez46.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez46.Location = New System.Drawing.Point(29, 345)
        Me.Bez46.Name = "Bez46"
        Me.Bez46.Size = New System.Drawing.Size(61, 15)
        Me.Bez46.TabIndex = 20
        Me.Bez46.Text = "Webseite:"
        '
        'Text40
        '
        Me.Text40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text40.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text40.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text40.ContextMenuStrip = Me.ContextC
        Me.Text40.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text40.ForeColor = System.Drawing.Color.Black
        Me.Text40.Location = New System.Drawing.Point(131, 21)
        Me.Text40.MaxLength = 1000
        Me.Text40.Multiline = True
        Me.Text40.Name = "Text40"
        Me.Text40.ShortcutsEnabled = False
        Me.Text40.Size = New System.Drawing.Size(544, 20)
        Me.Text40.TabIndex = 0
        Me.Text40.WordWrap = False
        '
        'Text41
        '
        Me.Text41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text41.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text41.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text41.ContextMenuStrip = Me.ContextC
        Me.Text41.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text41.ForeColor = System.Drawing.Color.Black
        Me.Text41.Location = New System.Drawing.Point(131, 53)
        Me.Text41.MaxLength = 1000
        Me.Text41.Multiline = True
        Me.Text41.Name = "Text41"
        Me.Text41.ShortcutsEnabled = False
        Me.Text41.Size = New System.Drawing.Size(544, 20)
        Me.Text41.TabIndex = 1
        Me.Text41.WordWrap = False
        '
        'Text43
        '
        Me.Text43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text43.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text43.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text43.ContextMenuStrip = Me.ContextC
        Me.Text43.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text43.ForeColor = System.Drawing.Color.Black
        Me.Text43.Location = New System.Drawing.Point(131, 248)
        Me.Text43.MaxLength = 1000
        Me.Text43.Multiline = True
        Me.Text43.Name = "Text43"
        Me.Text43.ShortcutsEnabled = False
        Me.Text43.Size = New System.Drawing.Size(214, 20)
        Me.Text43.TabIndex = 8
        Me.Text43.WordWrap = False
        '
        'Lab_Office
        '
        Me.Lab_Office.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_Office.Location = New System.Drawing.Point(532, 385)
        Me.Lab_Office.Name = "Lab_Office"
        Me.Lab_Office.Size = New System.Drawing.Size(34, 10)
        Me.Lab_Office.TabIndex = 38
        Me.Lab_Office.Visible = False
        '
        'TabPrivat
        '
        Me.TabPrivat.BackColor = System.Drawing.Color.White
        Me.TabPrivat.Controls.Add(Me.IconMail)
        Me.TabPrivat.Controls.Add(Me.IconWeb)
        Me.TabPrivat.Controls.Add(Me.LabPWeb)
        Me.TabPrivat.Controls.Add(Me.LabPMail)
        Me.TabPrivat.Controls.Add(Me.LabPMobil)
        Me.TabPrivat.Controls.Add(Me.LabPTelefon)
        Me.TabPrivat.Controls.Add(Me.IconFaxP)
        Me.TabPrivat.Controls.Add(Me.IconTelefonP)
        Me.TabPrivat.Controls.Add(Me.IconMobilP)
        Me.TabPrivat.Controls.Add(Me.But_PMobil)
        Me.TabPrivat.Controls.Add(Me.But_PTelefon)
        Me.TabPrivat.Controls.Add(Me.ComboPMobil)
        Me.TabPrivat.Controls.Add(Me.ComboPTelefon)
        Me.TabPrivat.Controls.Add(Me.But_PWeb)
        Me.TabPrivat.Controls.Add(Me.ComboPWeb)
        Me.TabPrivat.Controls.Add(Me.But_PMail)
        Me.TabPrivat.Controls.Add(Me.ComboPMail)
        Me.TabPrivat.Controls.Add(Me.Bez20)
        Me.TabPrivat.Controls.Add(Me.Bez21)
        Me.TabPrivat.Controls.Add(Me.Bez22)
        Me.TabPrivat.Controls.Add(Me.Bez23)
        Me.TabPrivat.Controls.Add(Me.Bez25)
        Me.TabPrivat.Controls.Add(Me.Text21)
        Me.TabPrivat.Controls.Add(Me.Lab_Privat)
        Me.TabPrivat.ImageIndex = 2
        Me.TabPrivat.Location = New System.Drawing.Point(4, 23)
        Me.TabPrivat.Name = "TabPrivat"
        Me.TabPrivat.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPrivat.Size = New System.Drawing.Size(726, 399)
        Me.TabPrivat.TabIndex = 6
        Me.TabPrivat.Text = "Privat"
        '
        'IconMail
        '
        Me.IconMail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IconMail.Image = My.Resources.Resources.support
        Me.IconMail.Location = New System.Drawing.Point(108, 158)
        Me.IconMail.Name = "IconMail"
        Me.IconMail.Size = New System.Drawing.Size(16, 16)
        Me.IconMail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconMail.TabIndex = 45
        Me.IconMail.TabStop = False
        Me.ToolTippN.SetToolTip(Me.IconMail, "E-Mail schreiben ...")
        '
        'IconWeb
        '
        Me.IconWeb.Image = My.Resources.Resources.online
        Me.IconWeb.Location = New System.Drawing.Point(107, 192)
        Me.IconWeb.Name = "IconWeb"
        Me.IconWeb.Size = New System.Drawing.Size(16, 16)
        Me.IconWeb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconWeb.TabIndex = 46
        Me.IconWeb.TabStop = False
        Me.ToolTippN.SetToolTip(Me.IconWeb, "Webseite öffnen ...")
        '
        'LabPWeb
        '
        Me.LabPWeb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabPWeb.AutoSize = True
        Me.LabPWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPWeb.ForeColor = System.Drawing.Color.Silver
        Me.LabPWeb.Location = New System.Drawing.Point(442, 192)
        Me.LabPWeb.Name = "LabPWeb"
        Me.LabPWeb.Size = New System.Drawing.Size(32, 16)
        Me.LabPWeb.TabIndex = 44
        Me.LabPWeb.Text = "0/10"
        '
        'LabPMail
        '
        Me.LabPMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabPMail.AutoSize = True
        Me.LabPMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPMail.ForeColor = System.Drawing.Color.Silver
        Me.LabPMail.Location = New System.Drawing.Point(442, 158)
        Me.LabPMail.Name = "LabPMail"
        Me.LabPMail.Size = New System.Drawing.Size(32, 16)
        Me.LabPMail.TabIndex = 43
        Me.LabPMail.Text = "0/10"
        '
        'LabPMobil
        '
        Me.LabPMobil.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabPMobil.AutoSize = True
        Me.LabPMobil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPMobil.ForeColor = System.Drawing.Color.Silver
        Me.LabPMobil.Location = New System.Drawing.Point(421, 59)
        Me.LabPMobil.Name = "LabPMobil"
        Me.LabPMobil.Size = New System.Drawing.Size(32, 16)
        Me.LabPMobil.TabIndex = 42
        Me.LabPMobil.Text = "0/10"
        '
        'LabPTelefon
        '
        Me.LabPTelefon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabPTelefon.AutoSize = True
        Me.LabPTelefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPTelefon.ForeColor = System.Drawing.Color.Silver
        Me.LabPTelefon.Location = New System.Drawing.Point(421, 24)
        Me.LabPTelefon.Name = "LabPTelefon"
        Me.LabPTelefon.Size = New System.Drawing.Size(32, 16)
        Me.LabPTelefon.TabIndex = 41
        Me.LabPTelefon.Text = "0/10"
        '
        'IconFaxP
        '
        Me.IconFaxP.Image = My.Resources.Resources.fax_16
        Me.IconFaxP.Location = New System.Drawing.Point(108, 92)
        Me.IconFaxP.Name = "IconFaxP"
        Me.IconFaxP.Size = New System.Drawing.Size(16, 16)
        Me.IconFaxP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconFaxP.TabIndex = 40
        Me.IconFaxP.TabStop = False
        '
        'IconTelefonP
        '
        Me.IconTelefonP.Image = My.Resources.Resources.telefonb_16
        Me.IconTelefonP.Location = New System.Drawing.Point(108, 24)
        Me.IconTelefonP.Name = "IconTelefonP"
        Me.IconTelefonP.Size = New System.Drawing.Size(16, 16)
        Me.IconTelefonP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconTelefonP.TabIndex = 39
        Me.IconTelefonP.TabStop = False
        '
        'IconMobilP
        '
        Me.IconMobilP.Image = My.Resources.Resources.handy
        Me.IconMobilP.Location = New System.Drawing.Point(107, 59)
        Me.IconMobilP.Name = "IconMobilP"
        Me.IconMobilP.Size = New System.Drawing.Size(16, 16)
        Me.IconMobilP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconMobilP.TabIndex = 38
        Me.IconMobilP.TabStop = False
        '
        'But_PMobil
        '
        Me.But_PMobil.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_PMobil.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_PMobil.BackgroundImage = My.Resources.Resources.file_edit
        Me.But_PMobil.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_PMobil.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_PMobil.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_PMobil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_PMobil.ForeColor = System.Drawing.Color.Black
        Me.But_PMobil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_PMobil.Location = New System.Drawing.Point(389, 55)
        Me.But_PMobil.Name = "But_PMobil"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
