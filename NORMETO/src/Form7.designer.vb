Partial Class Form7
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        Me.TabControl7 = New System.Windows.Forms.TabControl()
        Me.TabDefault = New System.Windows.Forms.TabPage()
        Me.CheckSuperStart = New System.Windows.Forms.CheckBox()
        Me.PanelOff = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Bez15 = New System.Windows.Forms.Label()
        Me.CheckFotoAni = New System.Windows.Forms.CheckBox()
        Me.CheckStartAni = New System.Windows.Forms.CheckBox()
        Me.CheckMarkExplorer = New System.Windows.Forms.CheckBox()
        Me.CheckUpdate = New System.Windows.Forms.CheckBox()
        Me.Check7DayStart = New System.Windows.Forms.CheckBox()
        Me.CheckWav = New System.Windows.Forms.CheckBox()
        Me.CheckSuspend = New System.Windows.Forms.CheckBox()
        Me.ComboGeb = New System.Windows.Forms.ComboBox()
        Me.Bez11 = New System.Windows.Forms.Label()
        Me.CheckNetInfo = New System.Windows.Forms.CheckBox()
        Me.CheckUpper = New System.Windows.Forms.CheckBox()
        Me.CheckPaste = New System.Windows.Forms.CheckBox()
        Me.CheckLastFile = New System.Windows.Forms.CheckBox()
        Me.CheckZufall = New System.Windows.Forms.CheckBox()
        Me.Bez12 = New System.Windows.Forms.Label()
        Me.CheckGebOut = New System.Windows.Forms.CheckBox()
        Me.CheckMini = New System.Windows.Forms.CheckBox()
        Me.Bez10 = New System.Windows.Forms.Label()
        Me.CheckInfo = New System.Windows.Forms.CheckBox()
        Me.CheckGeburt = New System.Windows.Forms.CheckBox()
        Me.CheckTrash = New System.Windows.Forms.CheckBox()
        Me.CheckTask = New System.Windows.Forms.CheckBox()
        Me.CheckNoInfo = New System.Windows.Forms.CheckBox()
        Me.CheckTrashNO = New System.Windows.Forms.CheckBox()
        Me.CheckOffline = New System.Windows.Forms.CheckBox()
        Me.ViewLab20 = New System.Windows.Forms.Label()
        Me.TabView = New System.Windows.Forms.TabPage()
        Me.LabTitle = New System.Windows.Forms.Label()
        Me.CheckTitleExe = New System.Windows.Forms.CheckBox()
        Me.CheckTitleBkp = New System.Windows.Forms.CheckBox()
        Me.LabFunk2 = New System.Windows.Forms.Label()
        Me.LabFunk1 = New System.Windows.Forms.Label()
        Me.CheckFilter = New System.Windows.Forms.CheckBox()
        Me.CheckRgbBar = New System.Windows.Forms.CheckBox()
        Me.CheckDirekt = New System.Windows.Forms.CheckBox()
        Me.CheckTitleDB = New System.Windows.Forms.CheckBox()
        Me.ComboSkin = New System.Windows.Forms.ComboBox()
        Me.CheckTextAdapt = New System.Windows.Forms.CheckBox()
        Me.CheckRenameNode = New System.Windows.Forms.CheckBox()
        Me.SkinView = New System.Windows.Forms.PictureBox()
        Me.LabSymbole = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Lab_DB = New System.Windows.Forms.Label()
        Me.CoFont = New System.Windows.Forms.ComboBox()
        Me.BezFont = New System.Windows.Forms.Label()
        Me.CheckDeathYear = New System.Windows.Forms.CheckBox()
        Me.CheckPlusMinus = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckMenu = New System.Windows.Forms.CheckBox()
        Me.TreeText = New System.Windows.Forms.TextBox()
        Me.CheckLines = New System.Windows.Forms.CheckBox()
        Me.CheckBem = New System.Windows.Forms.CheckBox()
        Me.CheckBlatt = New System.Windows.Forms.CheckBox()
        Me.CheckGS = New System.Windows.Forms.CheckBox()
        Me.CheckDragDrop = New System.Windows.Forms.CheckBox()
        Me.CheckClient = New System.Windows.Forms.CheckBox()
        Me.CheckSymbol = New System.Windows.Forms.CheckBox()
        Me.CheckClip = New System.Windows.Forms.CheckBox()
        Me.CheckUrlShort = New System.Windows.Forms.CheckBox()
        Me.CheckStatus = New System.Windows.Forms.CheckBox()
        Me.CheckStern = New System.Windows.Forms.CheckBox()
        Me.CheckAge = New System.Windows.Forms.CheckBox()
        Me.CheckBank = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckFastMouse = New System.Windows.Forms.CheckBox()
        Me.ViewLab5 = New System.Windows.Forms.Label()
        Me.TabGrpI = New System.Windows.Forms.TabPage()
        Me.Panel202 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabPic3 = New System.Windows.Forms.Label()
        Me.CheckFavView = New System.Windows.Forms.CheckBox()
        Me.Bez198 = New System.Windows.Forms.Label()
        Me.CheckSetDetail = New System.Windows.Forms.CheckBox()
        Me.CheckGitter = New System.Windows.Forms.CheckBox()
        Me.Bez214 = New System.Windows.Forms.Label()
        Me.LabPic2 = New System.Windows.Forms.Label()
        Me.LabPic1 = New System.Windows.Forms.Label()
        Me.CheckMark = New System.Windows.Forms.CheckBox()
        Me.CheckFolUnder = New System.Windows.Forms.CheckBox()
        Me.CheckRowColor = New System.Windows.Forms.CheckBox()
        Me.CheckFeld4b = New System.Windows.Forms.Label()
        Me.Bez201 = New System.Windows.Forms.Label()
        Me.CheckFeld4 = New System.Windows.Forms.Label()
        Me.Bez199 = New System.Windows.Forms.Label()
        Me.Bez200 = New System.Windows.Forms.Label()
        Me.CheckHeader = New System.Windows.Forms.CheckBox()
        Me.CheckCol12 = New System.Windows.Forms.CheckBox()
        Me.CheckCol11 = New System.Windows.Forms.CheckBox()
        Me.Bez202 = New System.Windows.Forms.Label()
        Me.CheckCol9 = New System.Windows.Forms.CheckBox()
        Me.Bez203 = New System.Windows.Forms.Label()
        Me.CheckCol8 = New System.Windows.Forms.CheckBox()
        Me.Bez204 = New System.Windows.Forms.Label()
        Me.CoArt6 = New System.Windows.Forms.ComboBox()
        Me.Bez205 = New System.Windows.Forms.Label()
        Me.CoArt5 = New System.Windows.Forms.ComboBox()
        Me.Bez206 = New System.Windows.Forms.Label()
        Me.CoArt4 = New System.Windows.Forms.ComboBox()
        Me.Bez207 = New System.Windows.Forms.Label()
        Me.CoArt3 = New System.Windows.Forms.ComboBox()
        Me.Bez208 = New System.Windows.Forms.Label()
        Me.CoArt2 = New System.Windows.Forms.ComboBox()
        Me.Bez209 = New System.Windows.Forms.Label()
        Me.CoArt1 = New System.Windows.Forms.ComboBox()
        Me.Bez210 = New System.Windows.Forms.Label()
        Me.CoFeld6 = New System.Windows.Forms.ComboBox()
        Me.Bez211 = New System.Windows.Forms.Label()
        Me.CoFeld5 = New System.Windows.Forms.ComboBox()
        Me.CoFeld1 = New System.Windows.Forms.ComboBox()
        Me.CoFeld4 = New System.Windows.Forms.ComboBox()
        Me.CoFeld2 = New System.Windows.Forms.ComboBox()
        Me.CoFeld3 = New System.Windows.Forms.ComboBox()
        Me.ViewLab80 = New System.Windows.Forms.Label()
        Me.Bez212 = New System.Windows.Forms.Label()
        Me.TabReg = New System.Windows.Forms.TabPage()
        Me.RegBez01 = New System.Windows.Forms.Label()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RegisterImages = New System.Windows.Forms.ImageList(Me.components)
        Me.But_Oben = New System.Windows.Forms.Button()
        Me.But_Unten = New System.Windows.Forms.Button()
        Me.CheckSymReg2 = New System.Windows.Forms.CheckBox()
        Me.CheckColorReg = New System.Windows.Forms.CheckBox()
        Me.ViewLab50 = New System.Windows.Forms.Label()
        Me.TabZA = New System.Windows.Forms.TabPage()
        Me.ButZC = New System.Windows.Forms.Button()
        Me.ButZB = New System.Windows.Forms.Button()
        Me.ButZA = New System.Windows.Forms.Button()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.PicAC = New System.Windows.Forms.PictureBox()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.Bez60 = New System.Windows.Forms.Label()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.Lab4 = New System.Windows.Forms.Label()
        Me.Lab5 = New System.Windows.Forms.Label()
        Me.Lab6 = New System.Windows.Forms.Label()
        Me.RegBez1 = New System.Windows.Forms.Label()
        Me.Text55 = New System.Windows.Forms.TextBox()
        Me.Text54 = New System.Windows.Forms.TextBox()
        Me.Text53 = New System.Windows.Forms.TextBox()
        Me.Text52 = New System.Windows.Forms.TextBox()
        Me.Text51 = New System.Windows.Forms.TextBox()
        Me.RegName1 = New System.Windows.Forms.TextBox()
        Me.Text50 = New System.Windows.Forms.TextBox()
        Me.Bez56 = New System.Windows.Forms.Label()
        Me.Bez48 = New System.Windows.Forms.Label()
        Me.Bez49 = New System.Windows.Forms.Label()
        Me.ComboPos6 = New System.Windows.Forms.ComboBox()
        Me.ComboFeld1 = New System.Windows.Forms.ComboBox()
        Me.ComboFeld2 = New System.Windows.Forms.ComboBox()
        Me.ComboFeld3 = New System.Windows.Forms.ComboBox()
        Me.CheckZusatz = New System.Windows.Forms.CheckBox()
        Me.ComboPos5 = New System.Windows.Forms.ComboBox()
        Me.ComboFeld4 = New System.Windows.Forms.ComboBox()
        Me.ComboFeld5 = New System.Windows.Forms.ComboBox()
        Me.ComboPos4 = New System.Windows.Forms.ComboBox()
        Me.ComboFeld6 = New System.Windows.Forms.ComboBox()
        Me.ComboPos1 = New System.Windows.Forms.ComboBox()
        Me.ComboPos2 = New System.Windows.Forms.ComboBox()
        Me.ComboPos3 = New System.Windows.Forms.ComboBox()
        Me.Ab6 = New System.Windows.Forms.Label()
        Me.Ab5 = New System.Windows.Forms.Label()
        Me.Ab4 = New System.Windows.Forms.Label()
        Me.Ab3 = New System.Windows.Forms.Label()
        Me.Ab2 = New System.Windows.Forms.Label()
        Me.Ab1 = New System.Windows.Forms.Label()
        Me.TabPass = New System.Windows.Forms.TabPage()
        Me.PicLengend = New System.Windows.Forms.Panel()
        Me.LabLeg5 = New System.Windows.Forms.Label()
        Me.LabLeg0 = New System.Windows.Forms.Label()
        Me.LabLegNR5 = New System.Windows.Forms.Label()
        Me.LabLegNR4 = New System.Windows.Forms.Label()
        Me.LabLegNR3 = New System.Windows.Forms.Label()
        Me.LabLegNR2 = New System.Windows.Forms.Label()
        Me.LabLegNR1 = New System.Windows.Forms.Label()
        Me.LabLeg4 = New System.Windows.Forms.Label()
        Me.LabLeg3 = New System.Windows.Forms.Label()
        Me.LabLeg2 = New System.Windows.Forms.Label()
        Me.LabLeg1 = New System.Windows.Forms.Label()
        Me.But_Leg = New System.Windows.Forms.Button()
        Me.Panel71 = New System.Windows.Forms.Panel()
        Me.BezSafe = New System.Windows.Forms.Label()
        Me.CheckSafeAll = New System.Windows.Forms.CheckBox()
        Me.LabSafeStateColor = New System.Windows.Forms.Label()
        Me.LabSaveLevel = New System.Windows.Forms.Label()
        Me.Lab_ButUSB = New System.Windows.Forms.Button()
        Me.But_USBFile = New System.Windows.Forms.Button()
        Me.But_PassCopy = New System.Windows.Forms.Button()
        Me.LabPass = New System.Windows.Forms.Label()
        Me.But_PassGen = New System.Windows.Forms.Button()
        Me.Bez73 = New System.Windows.Forms.Label()
        Me.Bez78 = New System.Windows.Forms.Label()
        Me.But_View = New System.Windows.Forms.Button()
        Me.CheckWriteOff = New System.Windows.Forms.CheckBox()
        Me.Bez71 = New System.Windows.Forms.Label()
        Me.Text70 = New System.Windows.Forms.TextBox()
        Me.Text71 = New System.Windows.Forms.TextBox()
        Me.Bez70 = New System.Windows.Forms.Label()
        Me.But_USBDEL = New System.Windows.Forms.Button()
        Me.PicSave = New System.Windows.Forms.PictureBox()
        Me.Bez72 = New System.Windows.Forms.Label()
        Me.LabBorder = New System.Windows.Forms.Label()
        Me.TabBkp = New System.Windows.Forms.TabPage()
        Me.LabBkpInfo = New System.Windows.Forms.Label()
        Me.LabBackNO = New System.Windows.Forms.Label()
        Me.CheckBackNO = New System.Windows.Forms.CheckBox()
        Me.LabNetBKPDrive = New System.Windows.Forms.Label()
        Me.But_ShowBackup = New System.Windows.Forms.Button()
        Me.ComboAnz = New System.Windows.Forms.ComboBox()
        Me.Bez504 = New System.Windows.Forms.Label()
        Me.Bez503 = New System.Windows.Forms.Label()
        Me.Bez502 = New System.Windows.Forms.Label()
        Me.TextBackup = New System.Windows.Forms.TextBox()
        Me.But_Dialog = New System.Windows.Forms.Button()
        Me.PicBkp = New System.Windows.Forms.PictureBox()
        Me.Bez501 = New System.Windows.Forms.Label()
        Me.ViewLab400 = New System.Windows.Forms.Label()
        Me.TabList = New System.Windows.Forms.TabPage()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.BezInfo = New System.Windows.Forms.Label()
        Me.LabMaxList = New System.Windows.Forms.Label()
        Me.But_Delete_All = New System.Windows.Forms.Button()
        Me.ComboB1 = New System.Windows.Forms.ComboBox()
        Me.Bez40 = New System.Windows.Forms.Label()
        Me.TextEdit = New System.Windows.Forms.TextBox()
        Me.Bez41 = New System.Windows.Forms.Label()
        Me.CheckMaske = New System.Windows.Forms.CheckBox()
        Me.But_Save = New System.Windows.Forms.Button()
        Me.But_Add = New System.Windows.Forms.Button()
        Me.But_Delete = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ViewLab40 = New System.Windows.Forms.Label()
        Me.TabExt = New System.Windows.Forms.TabPage()
        Me.RtfBox = New System.Windows.Forms.RichTextBox()
        Me.TextExt401 = New System.Windows.Forms.ComboBox()
        Me.But_Ext = New System.Windows.Forms.Button()
        Me.Bez400 = New System.Windows.Forms.Label()
        Me.Picture400 = New System.Windows.Forms.PictureBox()
        Me.TextExt400 = New System.Windows.Forms.TextBox()
        Me.Bez401 = New System.Windows.Forms.Label()
        Me.Picture401 = New System.Windows.Forms.PictureBox()
        Me.Bez402 = New System.Windows.Forms.Label()
        Me.Picture402 = New System.Windows.Forms.PictureBox()
        Me.TextExt402 = New System.Windows.Forms.TextBox()
        Me.Bez403 = New System.Windows.Forms.Label()
        Me.Picture403 = New System.Windows.Forms.PictureBox()
        Me.TextExt403 = New System.Windows.Forms.TextBox()
        Me.Bez404 = New System.Windows.Forms.Label()
        Me.TextExt404 = New System.Windows.Forms.TextBox()
        Me.Picture404 = New System.Windows.Forms.PictureBox()
        Me.PanelExt = New System.Windows.Forms.Label()
        Me.TabCal = New System.Windows.Forms.TabPage()
        Me.CheckCalView = New System.Windows.Forms.CheckBox()
        Me.LabComboAnzDays = New System.Windows.Forms.Label()
        Me.LabCalWidth = New System.Windows.Forms.Label()
        Me.ComboCalWidth = New System.Windows.Forms.ComboBox()
        Me.CheckMoon = New System.Windows.Forms.CheckBox()
        Me.CheckGeb = New System.Windows.Forms.CheckBox()
        Me.ComboAnzDays = New System.Windows.Forms.ComboBox()
        Me.CheckMonatTagEnde = New System.Windows.Forms.CheckBox()
        Me.CheckFest = New System.Windows.Forms.CheckBox()
        Me.CheckTermin = New System.Windows.Forms.CheckBox()
        Me.CheckSym = New System.Windows.Forms.CheckBox()
        Me.ComboAnzHeute = New System.Windows.Forms.ComboBox()
        Me.Bez03 = New System.Windows.Forms.Label()
        Me.CalDateTime = New System.Windows.Forms.DateTimePicker()
        Me.CheckKW = New System.Windows.Forms.CheckBox()
        Me.CheckMonatTag = New System.Windows.Forms.CheckBox()
        Me.CheckUserStartDate = New System.Windows.Forms.CheckBox()
        Me.Bez02 = New System.Windows.Forms.Label()
        Me.CheckErster = New System.Windows.Forms.CheckBox()
        Me.Lab_Pic4 = New System.Windows.Forms.Label()
        Me.Lab_Pic2 = New System.Windows.Forms.Label()
        Me.CheckHeute = New System.Windows.Forms.CheckBox()
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.Lab_Pic3 = New System.Windows.Forms.Label()
        Me.Lab_Unten = New System.Windows.Forms.Label()
        Me.GruppenImages = New System.Windows.Forms.ImageList(Me.components)
        Me.But_OK = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTippN = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_OK_Settings = New System.Windows.Forms.Button()
        Me.Mad1 = New System.Windows.Forms.Label()
        Me.Mad2 = New System.Windows.Forms.Label()
        Me.Mad3 = New System.Windows.Forms.Label()
        Me.Mad4 = New System.Windows.Forms.Label()
        Me.Mad5 = New System.Windows.Forms.Label()
        Me.Mad6 = New System.Windows.Forms.Label()
        Me.Mad7 = New System.Windows.Forms.Label()
        Me.Mad8 = New System.Windows.Forms.Label()
        Me.Mad9 = New System.Windows.Forms.Label()
        Me.Mad10 = New System.Windows.Forms.Label()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.But_Standard = New System.Windows.Forms.Button()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.PanelT_White = New System.Windows.Forms.Panel()
        Me.MadPoint20 = New System.Windows.Forms.Label()
        Me.LabF1 = New System.Windows.Forms.Label()
        Me.LabF2 = New System.Windows.Forms.Label()
        Me.LabF3 = New System.Windows.Forms.Label()
        Me.LabF4 = New System.Windows.Forms.Label()
        Me.LabF5 = New System.Windows.Forms.Label()
        Me.LabF6 = New System.Windows.Forms.Label()
        Me.LabF7 = New System.Windows.Forms.Label()
        Me.LabF8 = New System.Windows.Forms.Label()
        Me.LabF9 = New System.Windows.Forms.Label()
        Me.MenuF = New System.Windows.Forms.MenuStrip()
        Me.MenuF_Start = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuF_F10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabBottom = New System.Windows.Forms.Label()
        Me.LabTabAll = New System.Windows.Forms.Label()
        Me.PanelB_White = New System.Windows.Forms.Panel()
        Me.PanelR_White = New System.Windows.Forms.Panel()
        Me.MadPoint34 = New System.Windows.Forms.PictureBox()
        Me.LabF10 = New System.Windows.Forms.Label()
        Me.LineMenu = New System.Windows.Forms.Label()
        Me.TabControl7.SuspendLayout()
        Me.TabDefault.SuspendLayout()
        Me.PanelOff.SuspendLayout()
        Me.TabView.SuspendLayout()
        CType(Me.SkinView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGrpI.SuspendLayout()
        Me.Panel202.SuspendLayout()
        Me.TabReg.SuspendLayout()
        Me.TabZA.SuspendLayout()
        Me.PanelA.SuspendLayout()
        CType(Me.PicAC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPass.SuspendLayout()
        Me.PicLengend.SuspendLayout()
        Me.Panel71.SuspendLayout()
        CType(Me.PicSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabBkp.SuspendLayout()
        CType(Me.PicBkp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabList.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        Me.TabExt.SuspendLayout()
        CType(Me.Picture400, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture401, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture402, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture403, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture404, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCal.SuspendLayout()
        Me.MenuF.SuspendLayout()
        CType(Me.MadPoint34, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl7
        '
        Me.TabControl7.Controls.Add(Me.TabDefault)
        Me.TabControl7.Controls.Add(Me.TabView)
        Me.TabControl7.Controls.Add(Me.TabGrpI)
        Me.TabControl7.Controls.Add(Me.TabReg)
        Me.TabControl7.Controls.Add(Me.TabZA)
        Me.TabControl7.Controls.Add(Me.TabPass)
        Me.TabControl7.Controls.Add(Me.TabBkp)
        Me.TabControl7.Controls.Add(Me.TabList)
        Me.TabControl7.Controls.Add(Me.TabExt)
        Me.TabControl7.Controls.Add(Me.TabCal)
        Me.TabControl7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl7.Location = New System.Drawing.Point(-14, 0)
        Me.TabControl7.Multiline = True
        Me.TabControl7.Name = "TabControl7"
        Me.TabControl7.Padding = New System.Drawing.Point(6, 4)
        Me.TabControl7.SelectedIndex = 0
        Me.TabControl7.Size = New System.Drawing.Size(700, 493)
        Me.TabControl7.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl7.TabIndex = 0
        Me.TabControl7.Visible = False
        '
        'TabDefault
        '
        Me.TabDefault.BackColor = System.Drawing.Color.White
        Me.TabDefault.Controls.Add(Me.CheckSuperStart)
        Me.TabDefault.Controls.Add(Me.PanelOff)
        Me.TabDefault.Controls.Add(Me.Bez15)
        Me.TabDefault.Controls.Add(Me.CheckFotoAni)
        Me.TabDefault.Controls.Add(Me.CheckStartAni)
        Me.TabDefault.Controls.Add(Me.CheckMarkExplorer)
        Me.TabDefault.Controls.Add(Me.CheckUpdate)
        Me.TabDefault.Controls.Add(Me.Check7DayStart)
        Me.TabDefault.Controls.Add(Me.CheckWav)
        Me.TabDefault.Controls.Add(Me.CheckSuspend)
        Me.TabDefault.Controls.Add(Me.ComboGeb)
        Me.TabDefault.Controls.Add(Me.Bez11)
        Me.TabDefault.Controls.Add(Me.CheckNetInfo)
        Me.TabDefault.Controls.Add(Me.CheckUpper)
        Me.TabDefault.Controls.Add(Me.CheckPaste)
        Me.TabDefault.Controls.Add(Me.CheckLastFile)
        Me.TabDefault.Controls.Add(Me.CheckZufall)
        Me.TabDefault.Controls.Add(Me.Bez12)
        Me.TabDefault.Controls.Add(Me.CheckGebOut)
        Me.TabDefault.Controls.Add(Me.CheckMini)
        Me.TabDefault.Controls.Add(Me.Bez10)
        Me.TabDefault.Controls.Add(Me.CheckInfo)
        Me.TabDefault.Controls.Add(Me.CheckGeburt)
        Me.TabDefault.Controls.Add(Me.CheckTrash)
        Me.TabDefault.Controls.Add(Me.CheckTask)
        Me.TabDefault.Controls.Add(Me.CheckNoInfo)
        Me.TabDefault.Controls.Add(Me.CheckTrashNO)
        Me.TabDefault.Controls.Add(Me.CheckOffline)
        Me.TabDefault.Controls.Add(Me.ViewLab20)
        Me.TabDefault.Location = New System.Drawing.Point(4, 24)
        Me.TabDefault.Name = "TabDefault"
        Me.TabDefault.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDefault.Size = New System.Drawing.Size(692, 465)
        Me.TabDefault.TabIndex = 1
        Me.TabDefault.Text = "All"
        '
        'CheckSuperStart
        '
        Me.CheckSuperStart.AutoSize = True
        Me.CheckSuperStart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckSuperStart.Location = New System.Drawing.Point(47, 242)
        Me.CheckSuperStart.Name = "CheckSuperStart"
        Me.CheckSuperStart.Size = New System.Drawing.Size(249, 17)
        Me.CheckSuperStart.TabIndex = 10
        Me.CheckSuperStart.Text = "Versuche Start und Beenden zu beschleunigen"
        Me.ToolTippN.SetToolTip(Me.CheckSuperStart, "Hier mit erreichen Sie eventuell einen schnellen Start und " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ein schnelles Beeenden von " &
                "Adress Little. Dies kommt auf" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die Konfiguration von Adress Little an.")
        Me.CheckSuperStart.UseVisualStyleBackColor = False
        Me.CheckSuperStart.Visible = False
        '
        'PanelOff
        '
        Me.PanelOff.AutoScroll = True
        Me.PanelOff.BackColor = System.Drawing.Color.Ivory
        Me.PanelOff.Controls.Add(Me.Label4)
        Me.PanelOff.Location = New System.Drawing.Point(47, 335)
        Me.PanelOff.Name = "PanelOff"
        Me.PanelOff.Size = New System.Drawing.Size(323, 103)
        Me.PanelOff.TabIndex = 42
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(275, 156)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Bez15
        '
        Me.Bez15.AutoSize = True
        Me.Bez15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez15.Location = New System.Drawing.Point(44, 277)
        Me.Bez15.Name = "Bez15"
        Me.Bez15.Size = New System.Drawing.Size(117, 13)
        Me.Bez15.TabIndex = 39
        Me.Bez15.Text = "Internet und Sicherheit:"
        '
        'CheckFotoAni
        '
        Me.CheckFotoAni.AutoSize = True
        Me.CheckFotoAni.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckFotoAni.ForeColor = System.Drawing.Color.Black
        Me.CheckFotoAni.Location = New System.Drawing.Point(404, 275)
        Me.CheckFotoAni.Name = "CheckFotoAni"
        Me.CheckFotoAni.Size = New System.Drawing.Size(137, 17)
        Me.CheckFotoAni.TabIndex = 28
        Me.CheckFotoAni.Text = "&Fotos animiert anzeigen"
        Me.ToolTippN.SetToolTip(Me.CheckFotoAni, "Bei Aktivierung der Funktion wird das Foto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "im Datenblatt langs" &
                "am eingeblendet.")
        Me.CheckFotoAni.UseVisualStyleBackColor = False
        '
        'CheckStartAni
        '
        Me.CheckStartAni.AutoSize = True
        Me.CheckStartAni.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckStartAni.Location = New System.Drawing.Point(47, 222)
        Me.CheckStartAni.Name = "CheckStartAni"
        Me.CheckStartAni.Size = New System.Drawing.Size(168, 17)
        Me.CheckStartAni.TabIndex = 9
        Me.CheckStartAni.Text = "Animation beim &Start anzeigen"
        Me.CheckStartAni.UseVisualStyleBackColor = False
        '
        'CheckMarkExplorer
        '
        Me.CheckMarkExplorer.AutoSize = True
        Me.CheckMarkExplorer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckMarkExplorer.Location = New System.Drawing.Point(404, 242)
        Me.CheckMarkExplorer.Name = "CheckMarkExplorer"
        Me.CheckMarkExplorer.Size = New System.Drawing.Size(203, 17)
        Me.CheckMarkExplorer.TabIndex = 27
        Me.CheckMarkExplorer.Text = "Erstellte Dateien im E&xplorer anzeigen"
        Me.CheckMarkExplorer.UseVisualStyleBackColor = False
        '
        'CheckUpdate
        '
        Me.CheckUpdate.AutoSize = True
        Me.CheckUpdate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckUpdate.Location = New System.Drawing.Point(47, 292)
        Me.CheckUpdate.Name = "CheckUpdate"
        Me.CheckUpdate.Size = New System.Drawing.Size(237, 17)
        Me.CheckUpdate.TabIndex = 11
        Me.CheckUpdate.Text = "Automatisch beim Start nach &Update suchen"
        Me.ToolTippN.SetToolTip(Me.CheckUpdate, "Bei Aktivierung wird bei jedem Programmstart" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "im Hintergrund nach eine" &
                "m Update gesucht." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ist ein Update vorhanden werden Sie darauf" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "hingewiese" &
                "n, ansonsten erfolgt kein Hinweis.")
        Me.CheckUpdate.UseVisualStyleBackColor = False
        '
        'Check7DayStart
        '
        Me.Check7DayStart.AutoSize = True
        Me.Check7DayStart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Check7DayStart.Location = New System.Drawing.Point(47, 71)
        Me.Check7DayStart.Name = "Check7DayStart"
        Me.Check7DayStart.Size = New System.Drawing.Size(290, 17)
        Me.Check7DayStart.TabIndex = 0
        Me.Check7DayStart.Text = "Beim Start die Ereignisse der nächsten &7 Tage anzeigen"
        Me.ToolTippN.SetToolTip(Me.Check7DayStart, "Adress Little informiert Sie beim Start über alle Ereignisse, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die in den näch" &
                "sten 7 Tagen anstehen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Der Kalender wird aktiviert ...")
        Me.Check7DayStart.UseVisualStyleBackColor = False
        '
        'CheckWav
        '
        Me.CheckWav.AutoSize = True
        Me.CheckWav.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckWav.Location = New System.Drawing.Point(404, 295)
        Me.CheckWav.Name = "CheckWav"
        Me.CheckWav.Size = New System.Drawing.Size(147, 17)
        Me.CheckWav.TabIndex = 29
        Me.CheckWav.Text = "So&undausgabe aktivieren"
        Me.ToolTippN.SetToolTip(Me.CheckWav, "Hiermit wird die Soundausgabe komplett aktiviert.")
        Me.CheckWav.UseVisualStyleBackColor = False
        '
        'CheckSuspend
        '
        Me.CheckSuspend.AutoSize = True
        Me.CheckSuspend.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckSuspend.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckSuspend.Location = New System.Drawing.Point(47, 202)
        Me.CheckSuspend.Name = "CheckSuspend"
        Me.CheckSuspend.Size = New System.Drawing.Size(283, 17)
        Me.CheckSuspend.TabIndex = 8
        Me.CheckSuspend.Text = "Energiesparmodus von &Windows beendet Adress Little"
        Me.ToolTippN.SetToolTip(Me.CheckSuspend, "Es ist sinnvoll, wenn die Datenbank mit einem Passwort" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gesichert wurde," &
                " Adress Little zu beenden, wenn" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Windows in den Energiesparmodus geht.")
        Me.CheckSuspend.UseVisualStyleBackColor = False
        '
        'ComboGeb
        '
        Me.ComboGeb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboGeb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGeb.ForeColor = System.Drawing.Color.Black
        Me.ComboGeb.FormattingEnabled = True
        Me.ComboGeb.Location = New System.Drawing.Point(260, 86)
        Me.ComboGeb.Name = "ComboGeb"
        Me.ComboGeb.Size = New System.Drawing.Size(110, 21)
        Me.ComboGeb.TabIndex = 2
        Me.ComboGeb.Text = "3 Tage ermitteln"
        Me.ToolTippN.SetToolTip(Me.ComboGeb, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Bez11
        '
        Me.Bez11.AutoSize = True
        Me.Bez11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez11.Location = New System.Drawing.Point(401, 55)
        Me.Bez11.Name = "Bez11"
        Me.Bez11.Size = New System.Drawing.Size(141, 13)
        Me.Bez11.TabIndex = 31
        Me.Bez11.Text = "Papierkorb (der Datenbank):"
        '
        'CheckNetInfo
        '
        Me.CheckNetInfo.AutoSize = True
        Me.CheckNetInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckNetInfo.Location = New System.Drawing.Point(404, 152)
        Me.CheckNetInfo.Name = "CheckNetInfo"
        Me.CheckNetInfo.Size = New System.Drawing.Size(264, 17)
        Me.CheckNetInfo.TabIndex = 23
        Me.CheckNetInfo.Text = "&Nachrichten auf einem Netzlaufwerk unterdrücken"
        Me.ToolTippN.SetToolTip(Me.CheckNetInfo, "Nachricht für Freigabe der Datenbank im" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Netzwerk unterbinden.")
        Me.CheckNetInfo.UseVisualStyleBackColor = False
        '
        'CheckUpper
        '
        Me.CheckUpper.AutoSize = True
        Me.CheckUpper.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckUpper.Location = New System.Drawing.Point(404, 222)
        Me.CheckUpper.Name = "CheckUpper"
        Me.CheckUpper.Size = New System.Drawing.Size(238, 17)
        Me.CheckUpper.TabIndex = 26
        Me.CheckUpper.Text = "Immer &große Anfangsbuchstaben verwenden"
        Me.ToolTippN.SetToolTip(Me.CheckUpper, "In der Datenmaske erhält jedes Wort im Datenfeld " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "einen großen Anfang" &
                "sbuchstaben.")
        Me.CheckUpper.UseVisualStyleBackColor = False
        '
        'CheckPaste
        '
        Me.CheckPaste.AutoSize = True
        Me.CheckPaste.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckPaste.Location = New System.Drawing.Point(404, 202)
        Me.CheckPaste.Name = "CheckPaste"
        Me.CheckPaste.Size = New System.Drawing.Size(233, 17)
        Me.CheckPaste.TabIndex = 25
        Me.CheckPaste.Text = "&Automatisches Aufteilen von Text aktivieren" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTippN.SetToolTip(Me.CheckPaste, "Beim Einfügen von Adressdaten, werden diese für die Datenfelder " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """Vornam" &
                "e/Name"" und ""PLZ/Wohnort"" automatisch aufgeteilt.")
        Me.CheckPaste.UseVisualStyleBackColor = False
        '
        'CheckLastFile
        '
        Me.CheckLastFile.AutoSize = True
        Me.CheckLastFile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckLastFile.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckLastFile.Location = New System.Drawing.Point(404, 171)
        Me.CheckLastFile.Name = "CheckLastFile"
        Me.CheckLastFile.Size = New System.Drawing.Size(183, 17)
        Me.CheckLastFile.TabIndex = 24
        Me.CheckLastFile.Text = "&Verlauf der Datensätze speichern"
        Me.ToolTippN.SetToolTip(Me.CheckLastFile, "Die letzten sechzehn angezeigten Datensätze, stehen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "auch nach dem Beenden" &
                " von Adress Little beim nächsten " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Start wieder zur Verfügung.")
        Me.CheckLastFile.UseVisualStyleBackColor = False
        '
        'CheckZufall
        '
        Me.CheckZufall.AutoSize = True
        Me.CheckZufall.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckZufall.Location = New System.Drawing.Point(47, 152)
        Me.CheckZufall.Name = "CheckZufall"
        Me.CheckZufall.Size = New System.Drawing.Size(229, 17)
        Me.CheckZufall.TabIndex = 6
        Me.CheckZufall.Text = "&Zufälligen Datensatz beim Öffnen anzeigen"
        Me.ToolTippN.SetToolTip(Me.CheckZufall, "Beim Öffnen der Datenbank wird als ""Start""- Datensatz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ein zufällige" &
                "r Datensatz ausgewählt.")
        Me.CheckZufall.UseVisualStyleBackColor = False
        '
        'Bez12
        '
        Me.Bez12.AutoSize = True
        Me.Bez12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez12.Location = New System.Drawing.Point(401, 116)
        Me.Bez12.Name = "Bez12"
        Me.Bez12.Size = New System.Drawing.Size(56, 13)
        Me.Bez12.TabIndex = 30
        Me.Bez12.Text = "Sonstiges:"
        '
        'CheckGebOut
        '
        Me.CheckGebOut.AutoSize = True
        Me.CheckGebOut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckGebOut.Location = New System.Drawing.Point(47, 105)
        Me.CheckGebOut.Name = "CheckGebOut"
        Me.CheckGebOut.Size = New System.Drawing.Size(283, 17)
        Me.CheckGebOut.TabIndex = 3
        Me.CheckGebOut.Text = "Geburtstage der vergangenen &5 Tage berücksichtigen"
        Me.ToolTippN.SetToolTip(Me.CheckGebOut, "Bei der Überprüfung der Geburtstage werden auch" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die letzten 5 Tage ber" &
                "ücksichtigt.")
        Me.CheckGebOut.UseVisualStyleBackColor = False
        '
        'CheckMini
        '
        Me.CheckMini.AutoSize = True
        Me.CheckMini.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckMini.Location = New System.Drawing.Point(47, 132)
        Me.CheckMini.Name = "CheckMini"
        Me.CheckMini.Size = New System.Drawing.Size(161, 17)
        Me.CheckMini.TabIndex = 5
        Me.CheckMini.Text = "Adress Little &minimiert starten"
        Me.ToolTippN.SetToolTip(Me.CheckMini, "Adress Little wird beim Starten minimiert ausgeführt.")
        Me.CheckMini.UseVisualStyleBackColor = False
        '
        'Bez10
        '
        Me.Bez10.AutoSize = True
        Me.Bez10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez10.Location = New System.Drawing.Point(44, 55)
        Me.Bez10.Name = "Bez10"
        Me.Bez10.Size = New System.Drawing.Size(99, 13)
        Me.Bez10.TabIndex = 24
        Me.Bez10.Text = "Start und Beenden:"
        '
        'CheckInfo
        '
        Me.CheckInfo.AutoSize = True
        Me.CheckInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckInfo.Location = New System.Drawing.Point(404, 315)
        Me.CheckInfo.Name = "CheckInfo"
        Me.CheckInfo.Size = New System.Drawing.Size(125, 17)
        Me.CheckInfo.TabIndex = 30
        Me.CheckInfo.Text = "&Quickinfos aktivieren"
        Me.ToolTippN.SetToolTip(Me.CheckInfo, "Diese Informationen anzeigen, wenn der Mauszeiger über einem  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Steuerel" &
                "ement (Schaltfläche, Menü etc.) stehen bleibt.")
        Me.CheckInfo.UseVisualStyleBackColor = False
        '
        'CheckGeburt
        '
        Me.CheckGeburt.AutoSize = True
        Me.CheckGeburt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckGeburt.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckGeburt.Location = New System.Drawing.Point(47, 88)
        Me.CheckGeburt.Name = "CheckGeburt"
        Me.CheckGeburt.Size = New System.Drawing.Size(220, 17)
        Me.CheckGeburt.TabIndex = 1
        Me.CheckGeburt.Text = "Beim Start die &Geburtstage der nächsten "
        Me.ToolTippN.SetToolTip(Me.CheckGeburt, "Adress Little informiert Sie beim Start über Geburtstage, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die in den nä" &
                "chsten X-Tagen anstehen.")
        Me.CheckGeburt.UseVisualStyleBackColor = False
        '
        'CheckTrash
        '
        Me.CheckTrash.AutoSize = True
        Me.CheckTrash.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckTrash.Location = New System.Drawing.Point(404, 90)
        Me.CheckTrash.Name = "CheckTrash"
        Me.CheckTrash.Size = New System.Drawing.Size(208, 17)
        Me.CheckTrash.TabIndex = 21
        Me.CheckTrash.Text = "Beim Beenden von Adress Little &leeren"
        Me.ToolTippN.SetToolTip(Me.CheckTrash, "Beim Beenden von Adress Little wird der Papierkorb automatisch " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ge" &
                "leert und die darin enthaltenen Datensätze endgültig gelöscht.")
        Me.CheckTrash.UseVisualStyleBackColor = False
        '
        'CheckTask
        '
        Me.CheckTask.AutoSize = True
        Me.CheckTask.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckTask.Location = New System.Drawing.Point(47, 171)
        Me.CheckTask.Name = "CheckTask"
        Me.CheckTask.Size = New System.Drawing.Size(227, 17)
        Me.CheckTask.TabIndex = 7
        Me.CheckTask.Text = "Symbol im &Infobereich mit Verlauf anzeigen"
        Me.ToolTippN.SetToolTip(Me.CheckTask, "Bei Aktivierung wird ein Symbol für " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Adress Little im Infobereich" &
                " angezeigt.")
        Me.CheckTask.UseVisualStyleBackColor = False
        '
        'CheckNoInfo
        '
        Me.CheckNoInfo.AutoSize = True
        Me.CheckNoInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckNoInfo.Location = New System.Drawing.Point(404, 132)
        Me.CheckNoInfo.Name = "CheckNoInfo"
        Me.CheckNoInfo.Size = New System.Drawing.Size(210, 17)
        Me.CheckNoInfo.TabIndex = 22
        Me.CheckNoInfo.Text = "&Hinweise des Programms unterdrücken"
        Me.ToolTippN.SetToolTip(Me.CheckNoInfo, "Ist diese Funktion aktiviert, werden nur die wichtigsten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hinweise ange" &
                "zeigt. Dies ist sinnvoll, wenn Sie sich in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "diesem Programm schon gut " &
                "auskennen und über" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gute PC-Kenntnisse verfügen.")
        Me.CheckNoInfo.UseVisualStyleBackColor = False
        '
        'CheckTrashNO
        '
        Me.CheckTrashNO.AutoSize = True
        Me.CheckTrashNO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckTrashNO.Location = New System.Drawing.Point(404, 71)
        Me.CheckTrashNO.Name = "CheckTrashNO"
        Me.CheckTrashNO.Size = New System.Drawing.Size(217, 17)
        Me.CheckTrashNO.TabIndex = 20
        Me.CheckTrashNO.Text = "&Deaktivieren (es wird endgültig gelöscht)"
        Me.ToolTippN.SetToolTip(Me.CheckTrashNO, "Eine Gruppe mit Datensätzen oder ein Datensatz wird " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nach einer Abfr" &
                "age endgültig gelöscht." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.CheckTrashNO.UseVisualStyleBackColor = False
        '
        'CheckOffline
        '
        Me.CheckOffline.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckOffline.ForeColor = System.Drawing.Color.Black
        Me.CheckOffline.Image = My.Resources.Resources.net_workoff
        Me.CheckOffline.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckOffline.Location = New System.Drawing.Point(47, 307)
        Me.CheckOffline.Name = "CheckOffline"
        Me.CheckOffline.Size = New System.Drawing.Size(125, 22)
        Me.CheckOffline.TabIndex = 12
        Me.CheckOffline.Text = "&Offline arbeiten:"
        Me.CheckOffline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckOffline.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckOffline.UseVisualStyleBackColor = False
        '
        'ViewLab20
        '
        Me.ViewLab20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ViewLab20.Location = New System.Drawing.Point(32, 44)
        Me.ViewLab20.Name = "ViewLab20"
        Me.ViewLab20.Size = New System.Drawing.Size(637, 406)
        Me.ViewLab20.TabIndex = 34
        '
        'TabView
        '
        Me.TabView.BackColor = System.Drawing.Color.White
        Me.TabView.Controls.Add(Me.LabTitle)
        Me.TabView.Controls.Add(Me.CheckTitleExe)
        Me.TabView.Controls.Add(Me.CheckTitleBkp)
        Me.TabView.Controls.Add(Me.LabFunk2)
        Me.TabView.Controls.Add(Me.LabFunk1)
        Me.TabView.Controls.Add(Me.CheckFilter)
        Me.TabView.Controls.Add(Me.CheckRgbBar)
        Me.TabView.Controls.Add(Me.CheckDirekt)
        Me.TabView.Controls.Add(Me.CheckTitleDB)
        Me.TabView.Controls.Add(Me.ComboSkin)
        Me.TabView.Controls.Add(Me.CheckTextAdapt)
        Me.TabView.Controls.Add(Me.CheckRenameNode)
        Me.TabView.Controls.Add(Me.SkinView)
        Me.TabView.Controls.Add(Me.LabSymbole)
        Me.TabView.Controls.Add(Me.Label17)
        Me.TabView.Controls.Add(Me.Label16)
        Me.TabView.Controls.Add(Me.Lab_DB)
        Me.TabView.Controls.Add(Me.CoFont)
        Me.TabView.Controls.Add(Me.BezFont)
        Me.TabView.Controls.Add(Me.CheckDeathYear)
        Me.TabView.Controls.Add(Me.CheckPlusMinus)
        Me.TabView.Controls.Add(Me.Label2)
        Me.TabView.Controls.Add(Me.CheckMenu)
        Me.TabView.Controls.Add(Me.TreeText)
        Me.TabView.Controls.Add(Me.CheckLines)
        Me.TabView.Controls.Add(Me.CheckBem)
        Me.TabView.Controls.Add(Me.CheckBlatt)
        Me.TabView.Controls.Add(Me.CheckGS)
        Me.TabView.Controls.Add(Me.CheckDragDrop)
        Me.TabView.Controls.Add(Me.CheckClient)
        Me.TabView.Controls.Add(Me.CheckSymbol)
        Me.TabView.Controls.Add(Me.CheckClip)
        Me.TabView.Controls.Add(Me.CheckUrlShort)
        Me.TabView.Controls.Add(Me.CheckStatus)
        Me.TabView.Controls.Add(Me.CheckStern)
        Me.TabView.Controls.Add(Me.CheckAge)
        Me.TabView.Controls.Add(Me.CheckBank)
        Me.TabView.Controls.Add(Me.Label1)
        Me.TabView.Controls.Add(Me.CheckFastMouse)
        Me.TabView.Controls.Add(Me.ViewLab5)
        Me.TabView.Location = New System.Drawing.Point(4, 24)
        Me.TabView.Name = "TabView"
        Me.TabView.Padding = New System.Windows.Forms.Padding(3)
        Me.TabView.Size = New System.Drawing.Size(692, 465)
        Me.TabView.TabIndex = 9
        Me.TabView.Text = "Ans"
        '
        'LabTitle
        '
        Me.LabTitle.AutoSize = True
        Me.LabTitle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTitle.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabTitle.Location = New System.Drawing.Point(30, 52)
        Me.LabTitle.Name = "LabTitle"
        Me.LabTitle.Size = New System.Drawing.Size(107, 13)
        Me.LabTitle.TabIndex = 76
        Me.LabTitle.Text = "Text in der Titelleiste:"
        '
        'CheckTitleExe
        '
        Me.CheckTitleExe.AutoSize = True
        Me.CheckTitleExe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckTitleExe.ForeColor = System.Drawing.Color.Black
        Me.CheckTitleExe.Location = New System.Drawing.Point(350, 51)
        Me.CheckTitleExe.Name = "CheckTitleExe"
        Me.CheckTitleExe.Size = New System.Drawing.Size(73, 17)
        Me.CheckTitleExe.TabIndex = 2
        Me.CheckTitleExe.Text = "Programm"
        Me.ToolTippN.SetToolTip(Me.CheckTitleExe, "Zeigt in der Titelleiste den" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Programm-Ordner an ...")
        Me.CheckTitleExe.UseVisualStyleBackColor = False
        '
        'CheckTitleBkp
        '
        Me.CheckTitleBkp.AutoSize = True
        Me.CheckTitleBkp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckTitleBkp.ForeColor = System.Drawing.Color.Black
        Me.CheckTitleBkp.Location = New System.Drawing.Point(281, 51)
        Me.CheckTitleBkp.Name = "CheckTitleBkp"
        Me.CheckTitleBkp.Size = New System.Drawing.Size(63, 17)
        Me.CheckTitleBkp.TabIndex = 1
        Me.CheckTitleBkp.Text = "Backup"
        Me.ToolTippN.SetToolTip(Me.CheckTitleBkp, "Zeigt in der Titelleiste den" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Backup-Ordner an ...")
        Me.CheckTitleBkp.UseVisualStyleBackColor = False
        '
        'LabFunk2
        '
        Me.LabFunk2.AutoSize = True
        Me.LabFunk2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabFunk2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFunk2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabFunk2.Location = New System.Drawing.Point(317, 291)
        Me.LabFunk2.Name = "LabFunk2"
        Me.LabFunk2.Size = New System.Drawing.Size(63, 13)
        Me.LabFunk2.TabIndex = 71
        Me.LabFunk2.Text = "Funktionen:"
        '
        'LabFunk1
        '
        Me.LabFunk1.AutoSize = True
        Me.LabFunk1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabFunk1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFunk1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabFunk1.Location = New System.Drawing.Point(32, 291)
        Me.LabFunk1.Name = "LabFunk1"
        Me.LabFunk1.Size = New System.Drawing.Size(63, 13)
        Me.LabFunk1.TabIndex = 70
        Me.LabFunk1.Text = "Funktionen:"
        '
        'CheckFilter
        '
        Me.CheckFilter.AutoSize = True
        Me.CheckFilter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckFilter.ForeColor = System.Drawing.Color.Black
        Me.CheckFilter.Location = New System.Drawing.Point(317, 406)
        Me.CheckFilter.Name = "CheckFilter"
        Me.CheckFilter.Size = New System.Drawing.Size(72, 17)
        Me.CheckFilter.TabIndex = 41
        Me.CheckFilter.Text = "&Filterleiste"
        Me.ToolTippN.SetToolTip(Me.CheckFilter, "Zeigt die Filterleiste unterhalb des Datenblatts" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "an oder blendet sie" &
                " aus.")
        Me.CheckFilter.UseVisualStyleBackColor = False
        '
        'CheckRgbBar
        '
        Me.CheckRgbBar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckRgbBar.Location = New System.Drawing.Point(35, 430)
        Me.CheckRgbBar.Name = "CheckRgbBar"
        Me.CheckRgbBar.Size = New System.Drawing.Size(71, 17)
        Me.CheckRgbBar.TabIndex = 51
        Me.CheckRgbBar.Text = "Farb&leiste"
        Me.ToolTippN.SetToolTip(Me.CheckRgbBar, "Zeigt die Farbleiste über der Statuszeile an oder blendet sie aus." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Durch die Farbauswahl " &
                "unterscheiden Sie Ihre Portable-Versionen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und die Setup-Version voneinander.")
        Me.CheckRgbBar.UseVisualStyleBackColor = False
        '
        'CheckDirekt
        '
        Me.CheckDirekt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckDirekt.Location = New System.Drawing.Point(35, 412)
        Me.CheckDirekt.Name = "CheckDirekt"
        Me.CheckDirekt.Size = New System.Drawing.Size(78, 17)
        Me.CheckDirekt.TabIndex = 50
        Me.CheckDirekt.Text = "D&irektleiste"
        Me.ToolTippN.SetToolTip(Me.CheckDirekt, "Zeigt die Direktleiste über der Statuszeile " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und Farbleiste an oder ble" &
                "ndet sie aus.")
        Me.CheckDirekt.UseVisualStyleBackColor = False
        '
        'CheckTitleDB
        '
        Me.CheckTitleDB.AutoSize = True
        Me.CheckTitleDB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckTitleDB.ForeColor = System.Drawing.Color.Black
        Me.CheckTitleDB.Location = New System.Drawing.Point(144, 51)
        Me.CheckTitleDB.Name = "CheckTitleDB"
        Me.CheckTitleDB.Size = New System.Drawing.Size(131, 17)
        Me.CheckTitleDB.TabIndex = 0
        Me.CheckTitleDB.Text = "Name und Datenbank"
        Me.ToolTippN.SetToolTip(Me.CheckTitleDB, "Zeigt in der Titelleiste den Namen der Datenbank" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und den Datenbank" &
                "-Ordner an ...")
        Me.CheckTitleDB.UseVisualStyleBackColor = False
        '
        'ComboSkin
        '
        Me.ComboSkin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboSkin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboSkin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboSkin.ForeColor = System.Drawing.Color.Black
        Me.ComboSkin.FormattingEnabled = True
        Me.ComboSkin.Items.AddRange(New Object() {"Standard*", "Doppelpfeil", "Geometrie", "Klassisch", "Quadrat", "Windows", "Zwei Blätter"})
        Me.ComboSkin.Location = New System.Drawing.Point(35, 192)
        Me.ComboSkin.Name = "ComboSkin"
        Me.ComboSkin.Size = New System.Drawing.Size(155, 23)
        Me.ComboSkin.TabIndex = 12
        Me.ToolTippN.SetToolTip(Me.ComboSkin, "Hier können Sie das Aussehen der Symbole" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "für die Datenstruktur anpass" &
                "en ...")
        '
        'CheckTextAdapt
        '
        Me.CheckTextAdapt.AutoSize = True
        Me.CheckTextAdapt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckTextAdapt.ForeColor = System.Drawing.Color.Black
        Me.CheckTextAdapt.Location = New System.Drawing.Point(316, 131)
        Me.CheckTextAdapt.Name = "CheckTextAdapt"
        Me.CheckTextAdapt.Size = New System.Drawing.Size(226, 17)
        Me.CheckTextAdapt.TabIndex = 21
        Me.CheckTextAdapt.Text = "Grö&ße der Anschrift automatisch anpassen"
        Me.ToolTippN.SetToolTip(Me.CheckTextAdapt, "Die Größe der Anschrift wird" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "auf dem Inhalt angepasst.")
        Me.CheckTextAdapt.UseVisualStyleBackColor = False
        '
        'CheckRenameNode
        '
        Me.CheckRenameNode.AutoSize = True
        Me.CheckRenameNode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckRenameNode.ForeColor = System.Drawing.Color.Black
        Me.CheckRenameNode.Location = New System.Drawing.Point(33, 324)
        Me.CheckRenameNode.Name = "CheckRenameNode"
        Me.CheckRenameNode.Size = New System.Drawing.Size(149, 17)
        Me.CheckRenameNode.TabIndex = 16
        Me.CheckRenameNode.Text = """&Umbenennen"" aktivieren"
        Me.ToolTippN.SetToolTip(Me.CheckRenameNode, "In der Datenbankstruktur und im Gruppenindex können Sie " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gruppen bzw. Datensä" &
                "tze wie im Explorer umbenennen.")
        Me.CheckRenameNode.UseVisualStyleBackColor = False
        '
        'SkinView
        '
        Me.SkinView.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SkinView.Location = New System.Drawing.Point(198, 196)
        Me.SkinView.Name = "SkinView"
        Me.SkinView.Size = New System.Drawing.Size(96, 16)
        Me.SkinView.TabIndex = 60
        Me.SkinView.TabStop = False
        Me.ToolTippN.SetToolTip(Me.SkinView, "Vorschau ...")
        '
        'LabSymbole
        '
        Me.LabSymbole.AutoSize = True
        Me.LabSymbole.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabSymbole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSymbole.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabSymbole.Location = New System.Drawing.Point(32, 176)
        Me.LabSymbole.Name = "LabSymbole"
        Me.LabSymbole.Size = New System.Drawing.Size(50, 13)
        Me.LabSymbole.TabIndex = 59
        Me.LabSymbole.Text = "Symbole:"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(317, 220)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 17)
        Me.Label17.TabIndex = 58
        Me.Label17.Text = "Datenblatt"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.CadetBlue
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(317, 103)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 17)
        Me.Label16.TabIndex = 57
        Me.Label16.Text = "Gruppenindex"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_DB
        '
        Me.Lab_DB.AutoSize = True
        Me.Lab_DB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Lab_DB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_DB.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Lab_DB.Location = New System.Drawing.Point(30, 131)
        Me.Lab_DB.Name = "Lab_DB"
        Me.Lab_DB.Size = New System.Drawing.Size(89, 13)
        Me.Lab_DB.TabIndex = 56
        Me.Lab_DB.Text = "Datenbankname:"
        '
        'CoFont
        '
        Me.CoFont.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CoFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoFont.ForeColor = System.Drawing.Color.Black
        Me.CoFont.FormattingEnabled = True
        Me.CoFont.Items.AddRange(New Object() {"Klein", "Standard", "Groß"})
        Me.CoFont.Location = New System.Drawing.Point(572, 219)
        Me.CoFont.Name = "CoFont"
        Me.CoFont.Size = New System.Drawing.Size(80, 21)
        Me.CoFont.TabIndex = 27
        Me.CoFont.Text = "Standard"
        Me.ToolTippN.SetToolTip(Me.CoFont, "Die Schriftgröße des Datenblatts festlegen ...")
        '
        'BezFont
        '
        Me.BezFont.AutoSize = True
        Me.BezFont.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezFont.ForeColor = System.Drawing.Color.Black
        Me.BezFont.Location = New System.Drawing.Point(499, 222)
        Me.BezFont.Name = "BezFont"
        Me.BezFont.Size = New System.Drawing.Size(67, 13)
        Me.BezFont.TabIndex = 54
        Me.BezFont.Text = "Schriftgröße:"
        Me.ToolTippN.SetToolTip(Me.BezFont, "Die Schriftgröße des Datenblatts festlegen ...")
        '
        'CheckDeathYear
        '
        Me.CheckDeathYear.AutoSize = True
        Me.CheckDeathYear.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckDeathYear.ForeColor = System.Drawing.Color.Black
        Me.CheckDeathYear.Location = New System.Drawing.Point(410, 169)
        Me.CheckDeathYear.Name = "CheckDeathYear"
        Me.CheckDeathYear.Size = New System.Drawing.Size(91, 17)
        Me.CheckDeathYear.TabIndex = 26
        Me.CheckDeathYear.Text = "† Alter (&heute)"
        Me.ToolTippN.SetToolTip(Me.CheckDeathYear, "Bei Aktivierung dieser Funktion wird unter dem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Foto und im Gruppeninde" &
                "x auch das Alter von " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "heute bei einer verstorbenen Person angezeig" &
                "t.")
        Me.CheckDeathYear.UseVisualStyleBackColor = False
        '
        'CheckPlusMinus
        '
        Me.CheckPlusMinus.AutoSize = True
        Me.CheckPlusMinus.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckPlusMinus.ForeColor = System.Drawing.Color.Black
        Me.CheckPlusMinus.Location = New System.Drawing.Point(35, 238)
        Me.CheckPlusMinus.Name = "CheckPlusMinus"
        Me.CheckPlusMinus.Size = New System.Drawing.Size(77, 17)
        Me.CheckPlusMinus.TabIndex = 14
        Me.CheckPlusMinus.Text = "&Plus-Minus"
        Me.ToolTippN.SetToolTip(Me.CheckPlusMinus, "Die Gruppenknoten werden mit Plus oder Minus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gekennzeichnet ...")
        Me.CheckPlusMinus.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(407, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 30
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()

    End Sub

End Class
