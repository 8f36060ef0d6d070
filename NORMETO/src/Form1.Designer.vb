Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Split1 = New System.Windows.Forms.SplitContainer()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.PanelAPic = New System.Windows.Forms.PictureBox()
        Me.PanelALab = New System.Windows.Forms.Label()
        Me.Symbol = New System.Windows.Forms.ToolStrip()
        Me.XMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.XMenu_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMenu_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMenu_Rename = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_Move = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenuSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMenu_Delete_Trash = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenuSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMenu_Fav = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_Lnk = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_Ordner = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_Google = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_PlusCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenuSep7 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMenu_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_ExportAd3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_ExportCsv = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_ExportVcf = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenuSep8 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMenu_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenu_Setting = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMenuSep9 = New System.Windows.Forms.ToolStripSeparator()
        Me.XMenu_Geburt = New System.Windows.Forms.ToolStripMenuItem()
        Me.SymbolNew = New System.Windows.Forms.ToolStripButton()
        Me.SymbolSave = New System.Windows.Forms.ToolStripButton()
        Me.SymbolSettings = New System.Windows.Forms.ToolStripButton()
        Me.SymbolSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SymbolSearch = New System.Windows.Forms.ToolStripButton()
        Me.SymbolSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SymbolGeb = New System.Windows.Forms.ToolStripButton()
        Me.Schrott = New System.Windows.Forms.ToolStripLabel()
        Me.Symbol_A = New System.Windows.Forms.ToolStripButton()
        Me.Symbol_B = New System.Windows.Forms.ToolStripButton()
        Me.PanelKurz = New System.Windows.Forms.Panel()
        Me.TreeLnk = New System.Windows.Forms.TreeView()
        Me.ListKurz = New System.Windows.Forms.ListView()
        Me.KurzHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.KurzHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.DataImages = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTaste = New System.Windows.Forms.Label()
        Me.PanelSplitKurz = New System.Windows.Forms.Label()
        Me.PanelLogo = New System.Windows.Forms.Panel()
        Me.PanelLogo_Pic = New System.Windows.Forms.PictureBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.PanelGRP = New System.Windows.Forms.Panel()
        Me.GrpBezSort = New System.Windows.Forms.Label()
        Me.ContextP = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextP_Default = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextP_Sort00 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sort12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextP_SortT1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextP_SortT2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelLeg = New System.Windows.Forms.Panel()
        Me.PanLeg_Pic12 = New System.Windows.Forms.PictureBox()
        Me.PanelLeg_Lab12 = New System.Windows.Forms.Label()
        Me.PanLeg_Pic11 = New System.Windows.Forms.PictureBox()
        Me.PanelLeg_Lab11 = New System.Windows.Forms.Label()
        Me.PanLeg_Pic10 = New System.Windows.Forms.PictureBox()
        Me.PanelLeg_Lab10 = New System.Windows.Forms.Label()
        Me.PanLeg_Pic9 = New System.Windows.Forms.PictureBox()
        Me.PanelLeg_Lab9 = New System.Windows.Forms.Label()
        Me.PanLeg_Pic8 = New System.Windows.Forms.PictureBox()
        Me.PanelLeg_Lab8 = New System.Windows.Forms.Label()
        Me.PanLeg_Pic7 = New System.Windows.Forms.PictureBox()
        Me.PanelLeg_Lab7 = New System.Windows.Forms.Label()
        Me.LabInfoAni = New System.Windows.Forms.Label()
        Me.Bez10 = New System.Windows.Forms.Label()
        Me.PanLeg_Pic6 = New System.Windows.Forms.PictureBox()
        Me.PanLeg_Pic5 = New System.Windows.Forms.PictureBox()
        Me.PanLeg_Pic4 = New System.Windows.Forms.PictureBox()
        Me.PanelLeg_Lab6 = New System.Windows.Forms.Label()
        Me.PanelLeg_Lab5 = New System.Windows.Forms.Label()
        Me.PanelLeg_Lab4 = New System.Windows.Forms.Label()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.LabFilter = New System.Windows.Forms.Label()
        Me.PanelToolV = New System.Windows.Forms.Panel()
        Me.ToolV = New System.Windows.Forms.ToolStrip()
        Me.ToolV_View_Details = New System.Windows.Forms.ToolStripButton()
        Me.ToolV_View_Liste = New System.Windows.Forms.ToolStripButton()
        Me.ToolV_FotoSize = New System.Windows.Forms.ToolStripButton()
        Me.ToolV_View_LargeIcon = New System.Windows.Forms.ToolStripButton()
        Me.ToolV_View_Kachel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolV_CoFilter = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolV_BezOnFilter = New System.Windows.Forms.ToolStripLabel()
        Me.ToolV_FilterDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolV_BezFilter = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolV_Tags = New System.Windows.Forms.ToolStripButton()
        Me.LineBottom = New System.Windows.Forms.Label()
        Me.ProPanel = New System.Windows.Forms.Panel()
        Me.ProLab = New System.Windows.Forms.Label()
        Me.LineTop = New System.Windows.Forms.Label()
        Me.GrpText = New System.Windows.Forms.Label()
        Me.ContextG = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextG_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextG_GRP_Color = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Neutral = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Red = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Yellow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Green = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Orange = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Violett = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Blau = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Eisblau = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Beige = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextG_GRP_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Rename = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Move = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sep11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextG_Empty = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Delete_Trash = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_GRP_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextG_TreeClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_TreeOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextG_Sort = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Default = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort00 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Sort12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_SortT1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_SortT2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_View = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_View_Details = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_View_List = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_View_Icon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_View_Tile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Foto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Foto_096 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Foto_128 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Foto_192 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_Foto_256 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_ColorSep = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextG_STA_Color = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_Neutral = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_Red = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_Yellow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_Green = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_Orange = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_Violett = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_Blau = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_Eisblau = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextG_STA_Beige = New System.Windows.Forms.ToolStripMenuItem()
        Me.GRPPicture = New System.Windows.Forms.PictureBox()
        Me.GRPBez01 = New System.Windows.Forms.Label()
        Me.ListGrpAll = New System.Windows.Forms.ListView()
        Me.ColGrpAll0 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll1 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll2 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll3 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll4 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll5 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll6 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll7 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll8 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll9 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll10 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll11 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll12 = New System.Windows.Forms.ColumnHeader()
        Me.ColGrpAll13 = New System.Windows.Forms.ColumnHeader()
        Me.DataImagesBig = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.SymbolBlatt = New System.Windows.Forms.ToolStrip()
        Me.SymbolBlatt_File = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_GoFolder = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_GoData = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_SepT7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SymbolBlatt_GoNext = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_GoBack = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_SepT6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SymbolBlatt_GoLast = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_SepT8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SymbolBlatt_KurzFav = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_Fav = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_SepT4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SymbolBlatt_GooglePlusCode = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_Google = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_Ordner = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_Lnk = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_Print = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_SepT2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SymbolBlatt_IsFav = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_GrpLeg = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_Bem = New System.Windows.Forms.ToolStripButton()
        Me.SymbolBlatt_CopyAll = New System.Windows.Forms.ToolStripButton()
        Me.SymbolGrpPrint = New System.Windows.Forms.ToolStripButton()
        Me.PanelBPic = New System.Windows.Forms.PictureBox()
        Me.PanelBLab = New System.Windows.Forms.Label()
        Me.Split2 = New System.Windows.Forms.SplitContainer()
        Me.PanelALL = New System.Windows.Forms.Panel()
        Me.PicL = New System.Windows.Forms.PictureBox()
        Me.PictureSTA = New System.Windows.Forms.PictureBox()
        Me.Mark = New System.Windows.Forms.PictureBox()
        Me.GSP = New System.Windows.Forms.PictureBox()
        Me.FotoYear = New System.Windows.Forms.Label()
        Me.FotoBox = New System.Windows.Forms.PictureBox()
        Me.BMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BMenu_CopyFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_FotoSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_FotoAni = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_FotoSep = New System.Windows.Forms.ToolStripSeparator()
        Me.BMenu_CopyText = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_CopyAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_PostfachCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_GoogleSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Reihenfolge = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Sep0E = New System.Windows.Forms.ToolStripSeparator()
        Me.BMenu_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_GoFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Sep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.BMenu_Fav = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_LNK = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Ordner = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Google = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_PlusCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_PlusCode_View = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_PlusCode_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_TelFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Tel = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Sep04 = New System.Windows.Forms.ToolStripSeparator()
        Me.BMenu_ADRX = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_CSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_VCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Sep05 = New System.Windows.Forms.ToolStripSeparator()
        Me.BMenu_Screenshot = New System.Windows.Forms.ToolStripMenuItem()
        Me.BMenu_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextAdress = New System.Windows.Forms.TextBox()
        Me.PictureOben = New System.Windows.Forms.PictureBox()
        Me.ListFile = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.PicBem = New System.Windows.Forms.PictureBox()
        Me.MarkBem = New System.Windows.Forms.PictureBox()
        Me.InfoBox = New System.Windows.Forms.RichTextBox()
        Me.RtfCSV = New System.Windows.Forms.RichTextBox()
        Me.FotoBig = New System.Windows.Forms.PictureBox()
        Me.ContextLnk = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextLnk_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLnk_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Kurz = New System.Windows.Forms.ToolStrip()
        Me.ContextZ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextZ01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextZ_NullSep = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextZ_Null = New System.Windows.Forms.ToolStripMenuItem()
        Me.KurzLupe = New System.Windows.Forms.ToolStripLabel()
        Me.KurzLupeLab = New System.Windows.Forms.ToolStripLabel()
        Me.KurzFind = New System.Windows.Forms.ToolStripTextBox()
        Me.KurzSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.KurzAll = New System.Windows.Forms.ToolStripButton()
        Me.KurzNew = New System.Windows.Forms.ToolStripButton()
        Me.KurzLnk = New System.Windows.Forms.ToolStripButton()
        Me.KurzOrt = New System.Windows.Forms.ToolStripButton()
        Me.KurzSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Kurz0 = New System.Windows.Forms.ToolStripButton()
        Me.Kurz1 = New System.Windows.Forms.ToolStripButton()
        Me.Kurz2 = New System.Windows.Forms.ToolStripButton()
        Me.Kurz3 = New System.Windows.Forms.ToolStripButton()
        Me.Kurz4 = New System.Windows.Forms.ToolStripButton()
        Me.Kurz5 = New System.Windows.Forms.ToolStripButton()
        Me.Kurz6 = New System.Windows.Forms.ToolStripButton()
        Me.Kurz7 = New System.Windows.Forms.ToolStripButton()
        Me.Kurz8 = New System.Windows.Forms.ToolStripButton()
        Me.Kurz9 = New System.Windows.Forms.ToolStripButton()
        Me.KurzA = New System.Windows.Forms.ToolStripButton()
        Me.KurzB = New System.Windows.Forms.ToolStripButton()
        Me.KurzC = New System.Windows.Forms.ToolStripButton()
        Me.KurzD = New System.Windows.Forms.ToolStripButton()
        Me.KurzE = New System.Windows.Forms.ToolStripButton()
        Me.KurzF = New System.Windows.Forms.ToolStripButton()
        Me.KurzG = New System.Windows.Forms.ToolStripButton()
        Me.KurzH = New System.Windows.Forms.ToolStripButton()
        Me.KurzI = New System.Windows.Forms.ToolStripButton()
        Me.KurzJ = New System.Windows.Forms.ToolStripButton()
        Me.KurzK = New System.Windows.Forms.ToolStripButton()
        Me.KurzL = New System.Windows.Forms.ToolStripButton()
        Me.KurzM = New System.Windows.Forms.ToolStripButton()
        Me.KurzN = New System.Windows.Forms.ToolStripButton()
        Me.KurzO = New System.Windows.Forms.ToolStripButton()
        Me.KurzP = New System.Windows.Forms.ToolStripButton()
        Me.KurzQ = New System.Windows.Forms.ToolStripButton()
        Me.KurzR = New System.Windows.Forms.ToolStripButton()
        Me.KurzS = New System.Windows.Forms.ToolStripButton()
        Me.KurzT = New System.Windows.Forms.ToolStripButton()
        Me.KurzU = New System.Windows.Forms.ToolStripButton()
        Me.KurzV = New System.Windows.Forms.ToolStripButton()
        Me.KurzW = New System.Windows.Forms.ToolStripButton()
        Me.KurzX = New System.Windows.Forms.ToolStripButton()
        Me.KurzY = New System.Windows.Forms.ToolStripButton()
        Me.KurzZ = New System.Windows.Forms.ToolStripButton()
        Me.KurzAE = New System.Windows.Forms.ToolStripButton()
        Me.KurzOE = New System.Windows.Forms.ToolStripButton()
        Me.KurzUE = New System.Windows.Forms.ToolStripButton()
        Me.DMenu = New System.Windows.Forms.MenuStrip()
        Me.MenuDatensatz = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_CopyZ = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Rename = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Move = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_SepID = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_BackID = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_NextID = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_SepID2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Details = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Ordner = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Google = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_GRP = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_GRP_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_GRP_Rename = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_GRP_Move = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_GRP_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_GRP_DeleteSep = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_GRP_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDatenbank = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Settings = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_NormetoSetEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_NormetoSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_NormetoSetOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_NormetoSetSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_NormetoSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_NormetoRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_DetailsDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_LNK = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep13 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ExportAd3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ExportCsv = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_ExportVcf = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_ExportImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep32 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Wartung = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_EditDatabaseFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Restore = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Portable = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Backup = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep16 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_GeburtShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Geburt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep17 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Empty = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuExtras = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_HelpMore = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Website_Donate = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Website = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_History = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Typ = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Taste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Kontakt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep24 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Data = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Back = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep26 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Modus = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Flip = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep21 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Login_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_PassGen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep41 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Win = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSep20 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Info = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_KeySep = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Key = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_KeyReg = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_KeyRegSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_KeyRegDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_KeyGreate = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Cal = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Login_Top = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Spende_Right = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFav = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Fav0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_FavSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_FavAddFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_FavEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Aktuell = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_DayNight = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Status1 = New System.Windows.Forms.StatusStrip()
        Me.Status1_Level = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Count = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Date = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Info = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Sec = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Sep2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Sep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_FileDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Sep3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_File = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Sep21 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_BackNO = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Sep20 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Sep30 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_chkUpdate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_iNet = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Sep31 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status1_Copy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTippN = New System.Windows.Forms.ToolTip(Me.components)
        Me.CalSplitter = New System.Windows.Forms.Label()
        Me.PanelColor = New System.Windows.Forms.Panel()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Cont_Fav = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Contx_Fav1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Fav2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Fav3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Fav4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Fav5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Fav6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Fav7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Fav8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Fav9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Fav0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Contx_FavAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.Contx_FavEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterImages = New System.Windows.Forms.ImageList(Me.components)
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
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
        Me.ContextS_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextS_Rename = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDia = New System.Windows.Forms.ColorDialog()
        Me.TimerNet = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrintCon = New System.Windows.Forms.PrintPreviewControl()
        Me.PanelPrint = New System.Windows.Forms.Panel()
        Me.ToolPrint = New System.Windows.Forms.ToolStrip()
        Me.ToolPrint_ESC = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrint_SEP1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolPrint_OK = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrintCO_Printer = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolPrint_Settings = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrint_SEP9 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolPrint_Page_Plus = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrint_Page_Minus = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrint_PageAll = New System.Windows.Forms.ToolStripLabel()
        Me.ToolPrintCO_Page = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolPrint_Page4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrint_Page3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrint_Page2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrint_Page1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrint_ZoomSplit = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolPrint_ZoomSplit100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolPrint_ZoomSplit125 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolPrint_ZoomSplit150 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolPrint_ZoomSplit175 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolPrint_ZoomSplit200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolPrint_ZoomSplitAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolPrint_Zoom = New System.Windows.Forms.ToolStripButton()
        Me.ToolPrint_SEP12 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolPrint_Size = New System.Windows.Forms.ToolStripLabel()
        Me.PanelCal = New System.Windows.Forms.Panel()
        Me.LabCalNameTopSize = New System.Windows.Forms.Label()
        Me.ListCal = New System.Windows.Forms.ListView()
        Me.Cal1 = New System.Windows.Forms.ColumnHeader()
        Me.Cal2 = New System.Windows.Forms.ColumnHeader()
        Me.Cal3 = New System.Windows.Forms.ColumnHeader()
        Me.Col4 = New System.Windows.Forms.ColumnHeader()
        Me.ImageListCal = New System.Windows.Forms.ImageList(Me.components)
        Me.SymbolCal = New System.Windows.Forms.ToolStrip()
        Me.SymbolCal7 = New System.Windows.Forms.ToolStripButton()
        Me.SymbolCalHeute = New System.Windows.Forms.ToolStripButton()
        Me.SymbolCalEdit = New System.Windows.Forms.ToolStripButton()
        Me.SymbolCalNew = New System.Windows.Forms.ToolStripButton()
        Me.SymbolCal_Leer = New System.Windows.Forms.ToolStripSeparator()
        Me.SymbolCal_T = New System.Windows.Forms.ToolStripButton()
        Me.SymbolCal_F = New System.Windows.Forms.ToolStripButton()
        Me.SymbolCal_G = New System.Windows.Forms.ToolStripButton()
        Me.PanelLab = New System.Windows.Forms.Label()
        Me.LabCalNameTop = New System.Windows.Forms.Label()
        Me.CalSplitterPic = New System.Windows.Forms.Panel()
        Me.ContextC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextC_ShowGebData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_CalTerNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_CalTerEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_CalTerDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_CalTerDeleteOld = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_CalSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextC_CalTerTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_CalSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextC_ExportCSV = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_CalSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextC_CalSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Geburt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextS_CalSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextC_CalOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextCCal_Heute = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextCCal_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextCCal_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelStart = New System.Windows.Forms.Panel()
        Me.PanelStartLab = New System.Windows.Forms.Label()
        Me.PanelStartPic = New System.Windows.Forms.PictureBox()
        Me.TimerDateCal = New System.Windows.Forms.Timer(Me.components)
        Me.UpdateWorker = New System.ComponentModel.BackgroundWorker()
        Me.ContextL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextL00 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextL01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextL_Set = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerTestversion = New System.Windows.Forms.Timer(Me.components)
        Me.ContextFSize = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextFSize_Min = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextFSize_Def = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextFSize_Big = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextFSize_Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerForm6Close = New System.Windows.Forms.Timer(Me.components)
        Me.TimerConnect = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_NormetoStart = New System.Windows.Forms.Timer(Me.components)
        Me.LabelNet = New System.Windows.Forms.Label()
        Me.PanelWriteOnly = New System.Windows.Forms.Panel()
        CType(Me.Split1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split1.Panel1.SuspendLayout()
        Me.Split1.Panel2.SuspendLayout()
        Me.Split1.SuspendLayout()
        Me.PanelA.SuspendLayout()
        CType(Me.PanelAPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Symbol.SuspendLayout()
        Me.XMenu.SuspendLayout()
        Me.PanelKurz.SuspendLayout()
        Me.PanelLogo.SuspendLayout()
        CType(Me.PanelLogo_Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelGRP.SuspendLayout()
        Me.ContextP.SuspendLayout()
        Me.PanelLeg.SuspendLayout()
        CType(Me.PanLeg_Pic12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanLeg_Pic11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanLeg_Pic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanLeg_Pic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanLeg_Pic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanLeg_Pic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanLeg_Pic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanLeg_Pic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanLeg_Pic4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelToolV.SuspendLayout()
        Me.ToolV.SuspendLayout()
        Me.ProPanel.SuspendLayout()
        Me.ContextG.SuspendLayout()
        CType(Me.GRPPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelB.SuspendLayout()
        Me.SymbolBlatt.SuspendLayout()
        CType(Me.PanelBPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Split2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Split2.Panel1.SuspendLayout()
        Me.Split2.Panel2.SuspendLayout()
        Me.Split2.SuspendLayout()
        Me.PanelALL.SuspendLayout()
        CType(Me.PicL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureSTA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GSP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FotoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BMenu.SuspendLayout()
        CType(Me.PictureOben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarkBem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FotoBig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextLnk.SuspendLayout()
        Me.Kurz.SuspendLayout()
        Me.ContextZ.SuspendLayout()
        Me.DMenu.SuspendLayout()
        Me.Status1.SuspendLayout()
        Me.Cont_Fav.SuspendLayout()
        Me.ContextS.SuspendLayout()
        Me.PanelPrint.SuspendLayout()
        Me.ToolPrint.SuspendLayout()
        Me.PanelCal.SuspendLayout()
        Me.SymbolCal.SuspendLayout()
        Me.ContextC.SuspendLayout()
        Me.ContextCCal.SuspendLayout()
        Me.PanelStart.SuspendLayout()
        CType(Me.PanelStartPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextL.SuspendLayout()
        Me.ContextFSize.SuspendLayout()
        Me.PanelWriteOnly.SuspendLayout()
        Me.SuspendLayout()
        '
        'Split1
        '
        Me.Split1.BackColor = System.Drawing.Color.White
        Me.Split1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Split1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.Split1.Location = New System.Drawing.Point(0, 24)
        Me.Split1.Name = "Split1"
        '
        'Split1.Panel1
        '
        Me.Split1.Panel1.Controls.Add(Me.PanelA)
        Me.Split1.Panel1.Controls.Add(Me.PanelKurz)
        Me.Split1.Panel1.Controls.Add(Me.PanelLogo)
        Me.Split1.Panel1.Controls.Add(Me.TreeView1)
        Me.Split1.Panel1MinSize = 250
        '
        'Split1.Panel2
        '
        Me.Split1.Panel2.BackColor = System.Drawing.Color.White
        Me.Split1.Panel2.Controls.Add(Me.PanelGRP)
        Me.Split1.Panel2.Controls.Add(Me.PanelB)
        Me.Split1.Panel2.Controls.Add(Me.Split2)
        Me.Split1.Panel2.Controls.Add(Me.RtfCSV)
        Me.Split1.Panel2.Controls.Add(Me.FotoBig)
        Me.Split1.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Split1.Size = New System.Drawing.Size(761, 570)
        Me.Split1.SplitterDistance = 253
        Me.Split1.SplitterIncrement = 4
        Me.Split1.SplitterWidth = 6
        Me.Split1.TabIndex = 5
        Me.Split1.TabStop = False
        '
        'PanelA
        '
        Me.PanelA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelA.Controls.Add(Me.PanelAPic)
        Me.PanelA.Controls.Add(Me.PanelALab)
        Me.PanelA.Controls.Add(Me.Symbol)
        Me.PanelA.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelA.Location = New System.Drawing.Point(0, 0)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(253, 23)
        Me.PanelA.TabIndex = 43
        '
        'PanelAPic
        '
        Me.PanelAPic.Image = My.Resources.Resources.panel_slate
        Me.PanelAPic.Location = New System.Drawing.Point(90, 0)
        Me.PanelAPic.Name = "PanelAPic"
        Me.PanelAPic.Size = New System.Drawing.Size(17, 17)
        Me.PanelAPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanelAPic.TabIndex = 34
        Me.PanelAPic.TabStop = False
        '
        'PanelALab
        '
        Me.PanelALab.BackColor = System.Drawing.Color.LightSlateGray
        Me.PanelALab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelALab.ForeColor = System.Drawing.Color.White
        Me.PanelALab.Location = New System.Drawing.Point(0, 0)
        Me.PanelALab.Name = "PanelALab"
        Me.PanelALab.Size = New System.Drawing.Size(90, 17)
        Me.PanelALab.TabIndex = 0
        Me.PanelALab.Text = "Datenstruktur"
        Me.PanelALab.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTippN.SetToolTip(Me.PanelALab, "Datenbank Details anzeigen (F8) ...")
        '
        'Symbol
        '
        Me.Symbol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Symbol.AutoSize = False
        Me.Symbol.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Symbol.CanOverflow = False
        Me.Symbol.ContextMenuStrip = Me.XMenu
        Me.Symbol.Dock = System.Windows.Forms.DockStyle.None
        Me.Symbol.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Symbol.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SymbolNew, Me.SymbolSave, Me.SymbolSettings, Me.SymbolSep1, Me.SymbolSearch, Me.SymbolSep2, Me.SymbolGeb, Me.Schrott, Me.Symbol_A, Me.Symbol_B})
        Me.Symbol.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Symbol.Location = New System.Drawing.Point(110, -1)
        Me.Symbol.Name = "Symbol"
        Me.Symbol.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.Symbol.ShowItemToolTips = False
        Me.Symbol.Size = New System.Drawing.Size(146, 25)
        Me.Symbol.TabIndex = 4
        Me.Symbol.Text = "ToolStrip1"
        '
        'XMenu
        '
        Me.XMenu.BackColor = System.Drawing.Color.White
        Me.XMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XMenu_New, Me.XMenu_Copy, Me.XMenu_All, Me.XMenuSep1, Me.XMenu_Edit, Me.XMenuSep2, Me.XMenu_Rename, Me.XMenu_Move, Me.XMenuSep3, Me.XMenu_Delete_Trash, Me.XMenu_Delete, Me.XMenuSep4, Me.XMenu_Fav, Me.XMenu_Lnk, Me.XMenu_Ordner, Me.XMenu_Google, Me.XMenu_PlusCode, Me.XMenuSep7, Me.XMenu_Save, Me.XMenu_Export, Me.XMenuSep8, Me.XMenu_Print, Me.XMenu_Setting, Me.XMenuSep9, Me.XMenu_Geburt})
        Me.XMenu.Name = "ContextM"
        Me.XMenu.Size = New System.Drawing.Size(283, 442)
        '
        'XMenu_New
        '
        Me.XMenu_New.Name = "XMenu_New"
        Me.XMenu_New.ShortcutKeyDisplayString = "Strg+N"
        Me.XMenu_New.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_New.Text = "&Neu"
        Me.XMenu_New.ToolTipText = "Neuen Datensatz erstellen ..."
        '
        'XMenu_Copy
        '
        Me.XMenu_Copy.Name = "XMenu_Copy"
        Me.XMenu_Copy.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Copy.Text = "&Kopie erstellen"
        '
        'XMenu_All
        '
        Me.XMenu_All.Name = "XMenu_All"
        Me.XMenu_All.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_All.Text = "Men&ü einblenden"
        Me.XMenu_All.Visible = False
        '
        'XMenuSep1
        '
        Me.XMenuSep1.Name = "XMenuSep1"
        Me.XMenuSep1.Size = New System.Drawing.Size(279, 6)
        '
        'XMenu_Edit
        '
        Me.XMenu_Edit.Name = "XMenu_Edit"
        Me.XMenu_Edit.ShortcutKeyDisplayString = "Strg+B"
        Me.XMenu_Edit.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Edit.Text = "&Bearbeiten"
        Me.XMenu_Edit.ToolTipText = "Datensatz bearbeiten ..."
        '
        'XMenuSep2
        '
        Me.XMenuSep2.Name = "XMenuSep2"
        Me.XMenuSep2.Size = New System.Drawing.Size(279, 6)
        '
        'XMenu_Rename
        '
        Me.XMenu_Rename.Name = "XMenu_Rename"
        Me.XMenu_Rename.ShortcutKeyDisplayString = "Strg+R"
        Me.XMenu_Rename.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Rename.Text = "U&mbenennen"
        '
        'XMenu_Move
        '
        Me.XMenu_Move.Name = "XMenu_Move"
        Me.XMenu_Move.ShortcutKeyDisplayString = "Strg+M"
        Me.XMenu_Move.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Move.Text = "&Verschieben"
        '
        'XMenuSep3
        '
        Me.XMenuSep3.Name = "XMenuSep3"
        Me.XMenuSep3.Size = New System.Drawing.Size(279, 6)
        '
        'XMenu_Delete_Trash
        '
        Me.XMenu_Delete_Trash.Name = "XMenu_Delete_Trash"
        Me.XMenu_Delete_Trash.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Delete_Trash.Text = "In den &Papierkorb verschieben"
        '
        'XMenu_Delete
        '
        Me.XMenu_Delete.Name = "XMenu_Delete"
        Me.XMenu_Delete.ShortcutKeyDisplayString = ""
        Me.XMenu_Delete.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Delete.Text = "&Löschen"
        Me.XMenu_Delete.ToolTipText = "Datensatz in den Papierkorb verschieben ..."
        '
        'XMenuSep4
        '
        Me.XMenuSep4.Name = "XMenuSep4"
        Me.XMenuSep4.Size = New System.Drawing.Size(279, 6)
        '
        'XMenu_Fav
        '
        Me.XMenu_Fav.Name = "XMenu_Fav"
        Me.XMenu_Fav.ShortcutKeyDisplayString = "Strg+F"
        Me.XMenu_Fav.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Fav.Text = "Zu Favoriten &hinzufügen"
        '
        'XMenu_Lnk
        '
        Me.XMenu_Lnk.Name = "XMenu_Lnk"
        Me.XMenu_Lnk.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Lnk.Text = "&Verknüpfung auf dem Desktop erstellen"
        '
        'XMenu_Ordner
        '
        Me.XMenu_Ordner.Name = "XMenu_Ordner"
        Me.XMenu_Ordner.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Ordner.Text = "&Ordner öffnen"
        '
        'XMenu_Google
        '
        Me.XMenu_Google.Name = "XMenu_Google"
        Me.XMenu_Google.ShortcutKeyDisplayString = ""
        Me.XMenu_Google.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Google.Text = "K&arte anzeigen"
        '
        'XMenu_PlusCode
        '
        Me.XMenu_PlusCode.Name = "XMenu_PlusCode"
        Me.XMenu_PlusCode.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_PlusCode.Text = "&Plus Code anzeigen"
        '
        'XMenuSep7
        '
        Me.XMenuSep7.Name = "XMenuSep7"
        Me.XMenuSep7.Size = New System.Drawing.Size(279, 6)
        '
        'XMenu_Save
        '
        Me.XMenu_Save.Name = "XMenu_Save"
        Me.XMenu_Save.ShortcutKeyDisplayString = "Strg+S"
        Me.XMenu_Save.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Save.Text = "&Speichern"
        '
        'XMenu_Export
        '
        Me.XMenu_Export.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XMenu_ExportAd3, Me.XMenu_ExportCsv, Me.XMenu_ExportVcf})
        Me.XMenu_Export.Name = "XMenu_Export"
        Me.XMenu_Export.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Export.Text = "E&xportieren"
        '
        'XMenu_ExportAd3
        '
        Me.XMenu_ExportAd3.Image = My.Resources.Resources.adrx_16
        Me.XMenu_ExportAd3.Name = "XMenu_ExportAd3"
        Me.XMenu_ExportAd3.ShortcutKeyDisplayString = "Strg+A"
        Me.XMenu_ExportAd3.Size = New System.Drawing.Size(213, 22)
        Me.XMenu_ExportAd3.Text = "&Datensätze (*.alrx)"
        '
        'XMenu_ExportCsv
        '
        Me.XMenu_ExportCsv.Name = "XMenu_ExportCsv"
        Me.XMenu_ExportCsv.Size = New System.Drawing.Size(213, 22)
        Me.XMenu_ExportCsv.Text = "&Text (*.csv) für Excel etc."
        '
        'XMenu_ExportVcf
        '
        Me.XMenu_ExportVcf.Name = "XMenu_ExportVcf"
        Me.XMenu_ExportVcf.Size = New System.Drawing.Size(213, 22)
        Me.XMenu_ExportVcf.Text = "&VCard mit Foto (*.vcf)"
        '
        'XMenuSep8
        '
        Me.XMenuSep8.Name = "XMenuSep8"
        Me.XMenuSep8.Size = New System.Drawing.Size(279, 6)
        '
        'XMenu_Print
        '
        Me.XMenu_Print.Name = "XMenu_Print"
        Me.XMenu_Print.ShortcutKeyDisplayString = "Strg+P"
        Me.XMenu_Print.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Print.Text = "&Drucken"
        '
        'XMenu_Setting
        '
        Me.XMenu_Setting.Name = "XMenu_Setting"
        Me.XMenu_Setting.ShortcutKeyDisplayString = "Strg+O"
        Me.XMenu_Setting.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Setting.Text = "&Optionen"
        '
        'XMenuSep9
        '
        Me.XMenuSep9.Name = "XMenuSep9"
        Me.XMenuSep9.Size = New System.Drawing.Size(279, 6)
        '
        'XMenu_Geburt
        '
        Me.XMenu_Geburt.Name = "XMenu_Geburt"
        Me.XMenu_Geburt.ShortcutKeyDisplayString = ""
        Me.XMenu_Geburt.Size = New System.Drawing.Size(282, 22)
        Me.XMenu_Geburt.Text = "&Geburtstage prüfen"
        '
        'SymbolNew
        '
        Me.SymbolNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
