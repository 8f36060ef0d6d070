Partial Class Form32
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form32))
        Me.ListSafe = New System.Windows.Forms.ListView()
        Me.Col1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Col2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Col3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Col4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageSafe = New System.Windows.Forms.ImageList(Me.components)
        Me.Tool = New System.Windows.Forms.ToolStrip()
        Me.Tool_New = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Edit = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Del = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Sep1 = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Import = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Sep6 = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Export_Default = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Export_Chrome = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Sep2 = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Delete_All = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Sep3 = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Collaps = New System.Windows.Forms.ToolStripButton()
        Me.Tool_View = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Sep5 = New System.Windows.Forms.ToolStripButton()
        Me.Tool_GetFavNet = New System.Windows.Forms.ToolStripButton()
        Me.ConM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConM_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_Del = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_TSSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConM_TS1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_TS2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_TS3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_TS4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_TS5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_TSSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConM_Sort = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_SortName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_SortCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_SortDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_TSSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConM_GetFavNet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_GetFavNetOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConM_FavSaveAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.But_Url = New System.Windows.Forms.Button()
        Me.PicTB = New System.Windows.Forms.PictureBox()
        Me.TB6 = New System.Windows.Forms.Label()
        Me.But_View = New System.Windows.Forms.Button()
        Me.TB5 = New System.Windows.Forms.TextBox()
        Me.TB4 = New System.Windows.Forms.TextBox()
        Me.TB3 = New System.Windows.Forms.TextBox()
        Me.TB2 = New System.Windows.Forms.TextBox()
        Me.TB1 = New System.Windows.Forms.TextBox()
        Me.LabMark = New System.Windows.Forms.Label()
        Me.Lab6 = New System.Windows.Forms.Label()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.Lab4 = New System.Windows.Forms.Label()
        Me.Lab5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LabAnz = New System.Windows.Forms.Label()
        Me.PanPro = New System.Windows.Forms.Panel()
        Me.LabPro = New System.Windows.Forms.Label()
        Me.TB_Clip = New System.Windows.Forms.TextBox()
        Me.ToolTipN = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabWin = New System.Windows.Forms.Label()
        Me.LabIco1 = New System.Windows.Forms.Label()
        Me.TB7 = New System.Windows.Forms.Label()
        Me.Lab7 = New System.Windows.Forms.Label()
        Me.LabDate = New System.Windows.Forms.Label()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.LabAni = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PicFol = New System.Windows.Forms.PictureBox()
        Me.LabPanel_L = New System.Windows.Forms.Label()
        Me.PicLnk = New System.Windows.Forms.PictureBox()
        Me.LabNoIndex = New System.Windows.Forms.Label()
        Me.Pic_Url = New System.Windows.Forms.PictureBox()
        Me.LabPanel_R = New System.Windows.Forms.Label()
        Me.LabTool = New System.Windows.Forms.Label()
        Me.PanelFav = New System.Windows.Forms.Panel()
        Me.PanelFav_But = New System.Windows.Forms.Button()
        Me.PanelFav_Lab = New System.Windows.Forms.Label()
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.TimerFavList = New System.Windows.Forms.Timer(Me.components)
        Me.ListCat = New System.Windows.Forms.ListView()
        Me.Ca1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageCat = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelStart = New System.Windows.Forms.Panel()
        Me.LabStart3 = New System.Windows.Forms.Label()
        Me.PicStart3 = New System.Windows.Forms.PictureBox()
        Me.LabStart2 = New System.Windows.Forms.Label()
        Me.LabStart1 = New System.Windows.Forms.Label()
        Me.PicStart1 = New System.Windows.Forms.PictureBox()
        Me.LabStart = New System.Windows.Forms.Label()
        Me.PicStart2 = New System.Windows.Forms.PictureBox()
        Me.Tool.SuspendLayout()
        Me.ConM.SuspendLayout()
        CType(Me.PicTB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.PanPro.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PicFol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLnk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Url, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelFav.SuspendLayout()
        Me.PanelStart.SuspendLayout()
        CType(Me.PicStart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicStart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListSafe
        '
        Me.ListSafe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListSafe.BackColor = System.Drawing.Color.LightGray
        Me.ListSafe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListSafe.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col1, Me.Col2, Me.Col3, Me.Col4})
        Me.ListSafe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListSafe.ForeColor = System.Drawing.Color.Black
        Me.ListSafe.FullRowSelect = True
        Me.ListSafe.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListSafe.HideSelection = False
        Me.ListSafe.Location = New System.Drawing.Point(0, 22)
        Me.ListSafe.MultiSelect = False
        Me.ListSafe.Name = "ListSafe"
        Me.ListSafe.ShowGroups = False
        Me.ListSafe.ShowItemToolTips = True
        Me.ListSafe.Size = New System.Drawing.Size(361, 319)
        Me.ListSafe.SmallImageList = Me.ImageSafe
        Me.ListSafe.TabIndex = 0
        Me.ListSafe.UseCompatibleStateImageBehavior = False
        Me.ListSafe.View = System.Windows.Forms.View.List
        Me.ListSafe.Visible = False
        '
        'Col1
        '
        Me.Col1.Text = "Name"
        Me.Col1.Width = 620
        '
        'Col2
        '
        Me.Col2.Text = "Geändert"
        Me.Col2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Col3
        '
        Me.Col3.Text = "Verknüpft"
        '
        'Col4
        '
        Me.Col4.Text = "Kategorie"
        '
        'ImageSafe
        '
        Me.ImageSafe.ImageStream = CType(resources.GetObject("ImageSafe.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageSafe.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageSafe.Images.SetKeyName(0, "safe_16.png")
        '
        'Tool
        '
        Me.Tool.BackColor = System.Drawing.Color.White
        Me.Tool.Dock = System.Windows.Forms.DockStyle.Right
        Me.Tool.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tool_New, Me.Tool_Edit, Me.Tool_Del, Me.Tool_Sep1, Me.Tool_Import, Me.Tool_Sep6, Me.Tool_Export_Default, Me.Tool_Export_Chrome, Me.Tool_Sep2, Me.Tool_Delete_All, Me.Tool_Sep3, Me.Tool_Collaps, Me.Tool_View, Me.Tool_Sep5, Me.Tool_GetFavNet})
        Me.Tool.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.Tool.Location = New System.Drawing.Point(700, 22)
        Me.Tool.Name = "Tool"
        Me.Tool.Size = New System.Drawing.Size(32, 417)
        Me.Tool.TabIndex = 1
        Me.Tool.Text = "ToolStrip1"
        '
        'Tool_New
        '
        Me.Tool_New.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_New.Image = My.Resources.Resources.file_new
        Me.Tool_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_New.Name = "Tool_New"
        Me.Tool_New.Size = New System.Drawing.Size(29, 20)
        Me.Tool_New.Text = "Neu ..."
        '
        'Tool_Edit
        '
        Me.Tool_Edit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Edit.Enabled = False
        Me.Tool_Edit.Image = My.Resources.Resources.file_edit
        Me.Tool_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Edit.Name = "Tool_Edit"
        Me.Tool_Edit.Size = New System.Drawing.Size(29, 20)
        Me.Tool_Edit.Text = "Bearbeiten ..."
        '
        'Tool_Del
        '
        Me.Tool_Del.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Del.Enabled = False
        Me.Tool_Del.Image = My.Resources.Resources.delete_16
        Me.Tool_Del.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Del.Name = "Tool_Del"
        Me.Tool_Del.Size = New System.Drawing.Size(29, 20)
        Me.Tool_Del.Text = "Löschen ..."
        '
        'Tool_Sep1
        '
        Me.Tool_Sep1.BackColor = System.Drawing.Color.White
        Me.Tool_Sep1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Sep1.Enabled = False
        Me.Tool_Sep1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Tool_Sep1.Image = My.Resources.Resources.null_16
        Me.Tool_Sep1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Sep1.Name = "Tool_Sep1"
        Me.Tool_Sep1.Size = New System.Drawing.Size(29, 20)
        '
        'Tool_Import
        '
        Me.Tool_Import.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Import.Image = My.Resources.Resources.file_imp
        Me.Tool_Import.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Import.Name = "Tool_Import"
        Me.Tool_Import.Size = New System.Drawing.Size(29, 20)
        Me.Tool_Import.Text = "Importieren"
        Me.Tool_Import.ToolTipText = "CSV-Datei importieren ..."
        '
        'Tool_Sep6
        '
        Me.Tool_Sep6.BackColor = System.Drawing.Color.White
        Me.Tool_Sep6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Sep6.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Tool_Sep6.Image = My.Resources.Resources.null_16
        Me.Tool_Sep6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Sep6.Name = "Tool_Sep6"
        Me.Tool_Sep6.Size = New System.Drawing.Size(29, 20)
        '
        'Tool_Export_Default
        '
        Me.Tool_Export_Default.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Export_Default.Image = My.Resources.Resources.export_16
        Me.Tool_Export_Default.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Export_Default.Name = "Tool_Export_Default"
        Me.Tool_Export_Default.Size = New System.Drawing.Size(29, 20)
        Me.Tool_Export_Default.Text = "Exportieren mit Symbol ..."
        Me.Tool_Export_Default.ToolTipText = "Exportieren als CSV-Datei ..."
        '
        'Tool_Export_Chrome
        '
        Me.Tool_Export_Chrome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Export_Chrome.Image = My.Resources.Resources.chrome
        Me.Tool_Export_Chrome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Export_Chrome.Name = "Tool_Export_Chrome"
        Me.Tool_Export_Chrome.Size = New System.Drawing.Size(29, 20)
        Me.Tool_Export_Chrome.Text = "ToolStripButton1"
        Me.Tool_Export_Chrome.ToolTipText = "Exportieren als CSV-Datei für Chrome ..."
        '
        'Tool_Sep2
        '
        Me.Tool_Sep2.BackColor = System.Drawing.Color.White
        Me.Tool_Sep2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Sep2.Enabled = False
        Me.Tool_Sep2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Tool_Sep2.Image = My.Resources.Resources.null_16
        Me.Tool_Sep2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Sep2.Name = "Tool_Sep2"
        Me.Tool_Sep2.Size = New System.Drawing.Size(29, 20)
        '
        'Tool_Delete_All
        '
        Me.Tool_Delete_All.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Delete_All.Enabled = False
        Me.Tool_Delete_All.Image = My.Resources.Resources.delete_16_dark
        Me.Tool_Delete_All.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Delete_All.Name = "Tool_Delete_All"
        Me.Tool_Delete_All.Size = New System.Drawing.Size(29, 20)
        Me.Tool_Delete_All.Text = "ToolStripButton2"
        Me.Tool_Delete_All.ToolTipText = "Alle Logins löschen ..."
        '
        'Tool_Sep3
        '
        Me.Tool_Sep3.BackColor = System.Drawing.Color.White
        Me.Tool_Sep3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Sep3.Enabled = False
        Me.Tool_Sep3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Tool_Sep3.Image = My.Resources.Resources.null_16
        Me.Tool_Sep3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Sep3.Name = "Tool_Sep3"
        Me.Tool_Sep3.Size = New System.Drawing.Size(29, 20)
        '
        'Tool_Collaps
        '
        Me.Tool_Collaps.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tool_Collaps.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Collaps.Image = My.Resources.Resources.dat_left_16
        Me.Tool_Collaps.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Collaps.Name = "Tool_Collaps"
        Me.Tool_Collaps.Size = New System.Drawing.Size(29, 20)
        Me.Tool_Collaps.Text = "ToolStripButton1"
        Me.Tool_Collaps.ToolTipText = "Datenblatt ein- bzw. ausblenden ..."
        '
        'Tool_View
        '
        Me.Tool_View.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tool_View.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_View.Image = My.Resources.Resources.view2_16
        Me.Tool_View.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_View.Name = "Tool_View"
        Me.Tool_View.Size = New System.Drawing.Size(29, 20)
        Me.Tool_View.Text = "ToolStripButton1"
        Me.Tool_View.ToolTipText = "Listenansicht ändern ..."
        Me.Tool_View.Visible = False
        '
        'Tool_Sep5
        '
        Me.Tool_Sep5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tool_Sep5.BackColor = System.Drawing.Color.White
        Me.Tool_Sep5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Sep5.Enabled = False
        Me.Tool_Sep5.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Tool_Sep5.Image = My.Resources.Resources.null_16
        Me.Tool_Sep5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_Sep5.Name = "Tool_Sep5"
        Me.Tool_Sep5.Size = New System.Drawing.Size(29, 20)
        '
        'Tool_GetFavNet
        '
        Me.Tool_GetFavNet.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tool_GetFavNet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_GetFavNet.Image = My.Resources.Resources.refresh_16a
        Me.Tool_GetFavNet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool_GetFavNet.Name = "Tool_GetFavNet"
        Me.Tool_GetFavNet.Size = New System.Drawing.Size(29, 20)
        Me.Tool_GetFavNet.Text = "ToolStripButton1"
        Me.Tool_GetFavNet.ToolTipText = "Alle Symbole per Internet aktualisieren (F4) ..."
        Me.Tool_GetFavNet.Visible = False
        '
        'ConM
        '
        Me.ConM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConM_New, Me.ConM_Edit, Me.ConM_Del, Me.ConM_TSSep1, Me.ConM_TS1, Me.ConM_TS2, Me.ConM_TS3, Me.ConM_TS4, Me.ConM_TS5, Me.ConM_TSSep2, Me.ConM_Sort, Me.ConM_TSSep3, Me.ConM_GetFavNet, Me.ConM_GetFavNetOne, Me.ToolStripSeparator1, Me.ConM_FavSaveAll})
        Me.ConM.Name = "ConM"
        Me.ConM.Size = New System.Drawing.Size(296, 292)
        '
        'ConM_New
        '
        Me.ConM_New.Image = My.Resources.Resources.file_new
        Me.ConM_New.Name = "ConM_New"
        Me.ConM_New.ShortcutKeyDisplayString = "Strg+N"
        Me.ConM_New.Size = New System.Drawing.Size(295, 22)
        Me.ConM_New.Text = "Neu"
        '
        'ConM_Edit
        '
        Me.ConM_Edit.Image = My.Resources.Resources.file_edit
        Me.ConM_Edit.Name = "ConM_Edit"
        Me.ConM_Edit.ShortcutKeyDisplayString = "Strg+B"
        Me.ConM_Edit.Size = New System.Drawing.Size(295, 22)
        Me.ConM_Edit.Text = "Bearbeiten"
        '
        'ConM_Del
        '
        Me.ConM_Del.Image = My.Resources.Resources.delete_16
        Me.ConM_Del.Name = "ConM_Del"
        Me.ConM_Del.ShortcutKeyDisplayString = "Entf"
        Me.ConM_Del.Size = New System.Drawing.Size(295, 22)
        Me.ConM_Del.Text = "Löschen"
        '
        'ConM_TSSep1
        '
        Me.ConM_TSSep1.Name = "ConM_TSSep1"
        Me.ConM_TSSep1.Size = New System.Drawing.Size(292, 6)
        '
        'ConM_TS1
        '
        Me.ConM_TS1.Image = My.Resources.Resources.clipboard_32a
        Me.ConM_TS1.Name = "ConM_TS1"
        Me.ConM_TS1.ShortcutKeyDisplayString = "Strg+T"
        Me.ConM_TS1.Size = New System.Drawing.Size(295, 22)
        Me.ConM_TS1.Text = "Titel kopieren"
        '
        'ConM_TS2
        '
        Me.ConM_TS2.Image = My.Resources.Resources.clipboard_32a
        Me.ConM_TS2.Name = "ConM_TS2"
        Me.ConM_TS2.ShortcutKeyDisplayString = "Strg+E"
        Me.ConM_TS2.Size = New System.Drawing.Size(295, 22)
        Me.ConM_TS2.Text = "Nutzer/E-Mail kopieren"
        '
        'ConM_TS3
        '
        Me.ConM_TS3.Image = My.Resources.Resources.clipboard_32a
        Me.ConM_TS3.Name = "ConM_TS3"
        Me.ConM_TS3.ShortcutKeyDisplayString = "Strg+P"
        Me.ConM_TS3.Size = New System.Drawing.Size(295, 22)
        Me.ConM_TS3.Text = "Passwort kopieren"
        '
        'ConM_TS4
        '
        Me.ConM_TS4.Image = My.Resources.Resources.clipboard_32a
        Me.ConM_TS4.Name = "ConM_TS4"
        Me.ConM_TS4.ShortcutKeyDisplayString = "Strg+U"
        Me.ConM_TS4.Size = New System.Drawing.Size(295, 22)
        Me.ConM_TS4.Text = "Url kopieren"
        '
        'ConM_TS5
        '
        Me.ConM_TS5.Image = My.Resources.Resources.clipboard_32a
        Me.ConM_TS5.Name = "ConM_TS5"
        Me.ConM_TS5.ShortcutKeyDisplayString = "Strg+I"
        Me.ConM_TS5.Size = New System.Drawing.Size(295, 22)
        Me.ConM_TS5.Text = "Info kopieren"
        '
        'ConM_TSSep2
        '
        Me.ConM_TSSep2.Name = "ConM_TSSep2"
        Me.ConM_TSSep2.Size = New System.Drawing.Size(292, 6)
        '
        'ConM_Sort
        '
        Me.ConM_Sort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConM_SortName, Me.ConM_SortCat, Me.ConM_SortDate})
        Me.ConM_Sort.Name = "ConM_Sort"
        Me.ConM_Sort.Size = New System.Drawing.Size(295, 22)
        Me.ConM_Sort.Text = "Sortieren"
        '
        'ConM_SortName
        '
        Me.ConM_SortName.Image = My.Resources.Resources.yescheck_white
        Me.ConM_SortName.Name = "ConM_SortName"
        Me.ConM_SortName.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ConM_SortName.Size = New System.Drawing.Size(241, 22)
        Me.ConM_SortName.Text = "Nach Name sortieren"
        '
        'ConM_SortCat
        '
        Me.ConM_SortCat.Name = "ConM_SortCat"
        Me.ConM_SortCat.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.ConM_SortCat.Size = New System.Drawing.Size(241, 22)
        Me.ConM_SortCat.Text = "Nach Kategorie sortieren"
        '
        'ConM_SortDate
        '
        Me.ConM_SortDate.Name = "ConM_SortDate"
        Me.ConM_SortDate.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ConM_SortDate.Size = New System.Drawing.Size(241, 22)
        Me.ConM_SortDate.Text = "Nach Datum sortieren"
        '
        'ConM_TSSep3
        '
        Me.ConM_TSSep3.Name = "ConM_TSSep3"
        Me.ConM_TSSep3.Size = New System.Drawing.Size(292, 6)
        '
        'ConM_GetFavNet
        '
        Me.ConM_GetFavNet.Enabled = False
        Me.ConM_GetFavNet.Image = My.Resources.Resources.refresh_16a
        Me.ConM_GetFavNet.Name = "ConM_GetFavNet"
        Me.ConM_GetFavNet.ShortcutKeyDisplayString = "F4"
        Me.ConM_GetFavNet.Size = New System.Drawing.Size(295, 22)
        Me.ConM_GetFavNet.Text = "Alle Symbole per Internet aktualisieren"
        '
        'ConM_GetFavNetOne
        '
        Me.ConM_GetFavNetOne.Enabled = False
        Me.ConM_GetFavNetOne.Name = "ConM_GetFavNetOne"
        Me.ConM_GetFavNetOne.ShortcutKeyDisplayString = "F5"
        Me.ConM_GetFavNetOne.Size = New System.Drawing.Size(295, 22)
        Me.ConM_GetFavNetOne.Text = "Symbol per Internet aktualisieren"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(292, 6)
        '
        'ConM_FavSaveAll
        '
        Me.ConM_FavSaveAll.Image = My.Resources.Resources.view1_16
        Me.ConM_FavSaveAll.Name = "ConM_FavSaveAll"
        Me.ConM_FavSaveAll.Size = New System.Drawing.Size(295, 22)
        Me.ConM_FavSaveAll.Text = "Alle Symbole exportieren"
        '
        'But_Url
        '
        Me.But_Url.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Url.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.But_Url.Cursor = System.Windows.Forms.Cursors.Default
        Me.But_Url.Enabled = False
        Me.But_Url.FlatAppearance.BorderSize = 0
        Me.But_Url.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Url.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Url.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Url.Location = New System.Drawing.Point(299, 197)
        Me.But_Url.Name = "But_Url"
        Me.But_Url.Size = New System.Drawing.Size(35, 20)
        Me.But_Url.TabIndex = 37
        Me.But_Url.Text = "..."
        Me.ToolTipN.SetToolTip(Me.But_Url, """Url"" im Browser öffnen ...")
        Me.But_Url.UseVisualStyleBackColor = False
        '
        'PicTB
        '
        Me.PicTB.Image = My.Resources.Resources.clipboard_20
        Me.PicTB.Location = New System.Drawing.Point(18, 35)
        Me.PicTB.Name = "PicTB"
        Me.PicTB.Size = New System.Drawing.Size(20, 20)
        Me.PicTB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicTB.TabIndex = 36
        Me.PicTB.TabStop = False
        Me.PicTB.Visible = False
        '
        'TB6
        '
        Me.TB6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TB6.Location = New System.Drawing.Point(39, 302)
        Me.TB6.Name = "TB6"
        Me.TB6.Size = New System.Drawing.Size(290, 20)
        Me.TB6.TabIndex = 34
        Me.ToolTipN.SetToolTip(Me.TB6, """Verknüpft mit"" bearbeiten ...")
        '
        'But_View
        '
        Me.But_View.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_View.BackgroundImage = My.Resources.Resources.auge1
        Me.But_View.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_View.Cursor = System.Windows.Forms.Cursors.Default
        Me.But_View.FlatAppearance.BorderSize = 0
        Me.But_View.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_View.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_View.Location = New System.Drawing.Point(299, 143)
        Me.But_View.Name = "But_View"
        Me.But_View.Size = New System.Drawing.Size(35, 22)
        Me.But_View.TabIndex = 31
        Me.ToolTipN.SetToolTip(Me.But_View, "Passwort anzeigen oder ausblenden ...")
        Me.But_View.UseVisualStyleBackColor = False
        '
        'TB5
        '
        Me.TB5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TB5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB5.Cursor = System.Windows.Forms.Cursors.Default
        Me.TB5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TB5.Location = New System.Drawing.Point(40, 360)
        Me.TB5.Multiline = True
        Me.TB5.Name = "TB5"
        Me.TB5.ReadOnly = True
        Me.TB5.ShortcutsEnabled = False
        Me.TB5.Size = New System.Drawing.Size(290, 37)
        Me.TB5.TabIndex = 25
        Me.TB5.WordWrap = False
        '
        'TB4
        '
        Me.TB4.AcceptsReturn = True
        Me.TB4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB4.Cursor = System.Windows.Forms.Cursors.Default
        Me.TB4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TB4.Location = New System.Drawing.Point(44, 197)
        Me.TB4.Name = "TB4"
        Me.TB4.ReadOnly = True
        Me.TB4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB4.ShortcutsEnabled = False
        Me.TB4.Size = New System.Drawing.Size(249, 20)
        Me.TB4.TabIndex = 24
        '
        'TB3
        '
        Me.TB3.AcceptsReturn = True
        Me.TB3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB3.Cursor = System.Windows.Forms.Cursors.Default
        Me.TB3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TB3.Location = New System.Drawing.Point(44, 143)
        Me.TB3.Name = "TB3"
        Me.TB3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TB3.ReadOnly = True
        Me.TB3.ShortcutsEnabled = False
        Me.TB3.Size = New System.Drawing.Size(249, 20)
        Me.TB3.TabIndex = 23
        Me.TB3.WordWrap = False
        '
        'TB2
        '
        Me.TB2.AcceptsReturn = True
        Me.TB2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TB2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TB2.Location = New System.Drawing.Point(44, 89)
        Me.TB2.Name = "TB2"
        Me.TB2.ReadOnly = True
        Me.TB2.ShortcutsEnabled = False
        Me.TB2.Size = New System.Drawing.Size(290, 20)
        Me.TB2.TabIndex = 22
        Me.TB2.WordWrap = False
        '
        'TB1
        '
        Me.TB1.AcceptsReturn = True
        Me.TB1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TB1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TB1.Location = New System.Drawing.Point(44, 35)
        Me.TB1.Name = "TB1"
        Me.TB1.ReadOnly = True
        Me.TB1.ShortcutsEnabled = False
        Me.TB1.Size = New System.Drawing.Size(290, 20)
        Me.TB1.TabIndex = 21
        Me.TB1.WordWrap = False
        '
        'LabMark
        '
        Me.LabMark.BackColor = System.Drawing.Color.DarkOrange
        Me.LabMark.Location = New System.Drawing.Point(210, 0)
        Me.LabMark.Name = "LabMark"
        Me.LabMark.Size = New System.Drawing.Size(37, 10)
        Me.LabMark.TabIndex = 35
        Me.LabMark.Visible = False
        '
        'Lab6
        '
        Me.Lab6.BackColor = System.Drawing.Color.White
        Me.Lab6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lab6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lab6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lab6.Location = New System.Drawing.Point(42, 279)
        Me.Lab6.Name = "Lab6"
        Me.Lab6.Size = New System.Drawing.Size(287, 20)
        Me.Lab6.TabIndex = 32
        Me.Lab6.Text = "Verknüpft mit:"
        Me.Lab6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipN.SetToolTip(Me.Lab6, """Verknüpft mit"" bearbeiten ...")
        '
        'Lab1
        '
        Me.Lab1.BackColor = System.Drawing.Color.White
        Me.Lab1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lab1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lab1.Location = New System.Drawing.Point(14, 12)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(317, 20)
        Me.Lab1.TabIndex = 26
        Me.Lab1.Text = "Titel:"
        Me.Lab1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipN.SetToolTip(Me.Lab1, """Titel"" bearbeiten ...")
        '
        'Lab2
        '
        Me.Lab2.BackColor = System.Drawing.Color.White
        Me.Lab2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lab2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lab2.Location = New System.Drawing.Point(14, 66)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(317, 20)
        Me.Lab2.TabIndex = 27
        Me.Lab2.Text = "Nutzer/E-Mail:"
        Me.Lab2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipN.SetToolTip(Me.Lab2, """Nutzer/E-Mail"" bearbeiten ...")
        '
        'Lab3
        '
        Me.Lab3.BackColor = System.Drawing.Color.White
        Me.Lab3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lab3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lab3.Location = New System.Drawing.Point(14, 120)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(317, 20)
        Me.Lab3.TabIndex = 28
        Me.Lab3.Text = "Passwort:"
        Me.Lab3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipN.SetToolTip(Me.Lab3, """Passwort"" bearbeiten ...")
        '
        'Lab4
        '
        Me.Lab4.BackColor = System.Drawing.Color.White
        Me.Lab4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lab4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lab4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lab4.Location = New System.Drawing.Point(14, 174)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Size = New System.Drawing.Size(317, 20)
        Me.Lab4.TabIndex = 29
        Me.Lab4.Text = "Url:"
        Me.Lab4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipN.SetToolTip(Me.Lab4, """Url"" bearbeiten ...")
        '
        'Lab5
        '
        Me.Lab5.BackColor = System.Drawing.Color.White
        Me.Lab5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lab5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lab5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lab5.Location = New System.Drawing.Point(13, 337)
        Me.Lab5.Name = "Lab5"
        Me.Lab5.Size = New System.Drawing.Size(317, 20)
        Me.Lab5.TabIndex = 30
        Me.Lab5.Text = "Info:"
        Me.Lab5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipN.SetToolTip(Me.Lab5, """Info"" bearbeiten ...")
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.LabAnz)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(732, 22)
        Me.Panel3.TabIndex = 37
        '
        'LabAnz
        '
        Me.LabAnz.AutoSize = True
        Me.LabAnz.BackColor = System.Drawing.Color.Transparent
        Me.LabAnz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAnz.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabAnz.Location = New System.Drawing.Point(5, 0)
        Me.LabAnz.Name = "LabAnz"
        Me.LabAnz.Size = New System.Drawing.Size(47, 16)
        Me.LabAnz.TabIndex = 0
        Me.LabAnz.Text = "Logins"
        Me.LabAnz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabAnz.Visible = False
        '
        'PanPro
        '
        Me.PanPro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanPro.Controls.Add(Me.LabPro)
        Me.PanPro.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanPro.Location = New System.Drawing.Point(0, 55)
        Me.PanPro.Name = "PanPro"
        Me.PanPro.Size = New System.Drawing.Size(732, 4)
        Me.PanPro.TabIndex = 3
        Me.PanPro.Visible = False
        '
        'LabPro
        '
        Me.LabPro.BackColor = System.Drawing.Color.RoyalBlue
        Me.LabPro.Location = New System.Drawing.Point(3, 0)
        Me.LabPro.Name = "LabPro"
        Me.LabPro.Size = New System.Drawing.Size(0, 13)
        Me.LabPro.TabIndex = 0
        Me.LabPro.Text = "   "
        '
        'TB_Clip
        '
        Me.TB_Clip.AcceptsReturn = True
        Me.TB_Clip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Clip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB_Clip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Clip.Cursor = System.Windows.Forms.Cursors.Default
        Me.TB_Clip.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Clip.ForeColor = System.Drawing.Color.DarkOrange
        Me.TB_Clip.Location = New System.Drawing.Point(43, 24)
        Me.TB_Clip.Name = "TB_Clip"
        Me.TB_Clip.ReadOnly = True
        Me.TB_Clip.ShortcutsEnabled = False
        Me.TB_Clip.Size = New System.Drawing.Size(677, 20)
        Me.TB_Clip.TabIndex = 36
        Me.TB_Clip.TabStop = False
        Me.ToolTipN.SetToolTip(Me.TB_Clip, "Inhalt der Zwischenablage ...")
        Me.TB_Clip.WordWrap = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.LabWin)
        Me.Panel2.Controls.Add(Me.LabIco1)
        Me.Panel2.Controls.Add(Me.TB_Clip)
        Me.Panel2.Controls.Add(Me.PanPro)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 439)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(732, 59)
        Me.Panel2.TabIndex = 1
        Me.ToolTipN.SetToolTip(Me.Panel2, "Inhalt der Zwischenablage ...")
        '
        'LabWin
        '
        Me.LabWin.AutoSize = True
        Me.LabWin.BackColor = System.Drawing.Color.Transparent
        Me.LabWin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWin.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabWin.Location = New System.Drawing.Point(3, 2)
        Me.LabWin.Name = "LabWin"
        Me.LabWin.Size = New System.Drawing.Size(153, 13)
        Me.LabWin.TabIndex = 41
        Me.LabWin.Text = "Zwischenablage von Windows"
        '
        'LabIco1
        '
        Me.LabIco1.Image = My.Resources.Resources.clipboard_32
        Me.LabIco1.Location = New System.Drawing.Point(3, 20)
        Me.LabIco1.Name = "LabIco1"
        Me.LabIco1.Size = New System.Drawing.Size(32, 32)
        Me.LabIco1.TabIndex = 40
        Me.ToolTipN.SetToolTip(Me.LabIco1, "Inhalt der Zwischenablage ...")
        Me.LabIco1.Visible = False
        '
        'TB7
        '
        Me.TB7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TB7.Location = New System.Drawing.Point(42, 248)
        Me.TB7.Name = "TB7"
        Me.TB7.Size = New System.Drawing.Size(290, 20)
        Me.TB7.TabIndex = 39
        Me.ToolTipN.SetToolTip(Me.TB7, """Kategorie"" bearbeiten ...")
        '
        'Lab7
        '
        Me.Lab7.BackColor = System.Drawing.Color.White
        Me.Lab7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lab7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lab7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lab7.Location = New System.Drawing.Point(43, 225)
        Me.Lab7.Name = "Lab7"
        Me.Lab7.Size = New System.Drawing.Size(291, 20)
        Me.Lab7.TabIndex = 38
        Me.Lab7.Text = "Kategorie:"
        Me.Lab7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipN.SetToolTip(Me.Lab7, """Kategorie"" bearbeiten ...")
        '
        'LabDate
        '
        Me.LabDate.ForeColor = System.Drawing.Color.Silver
        Me.LabDate.Location = New System.Drawing.Point(202, 14)
        Me.LabDate.Name = "LabDate"
        Me.LabDate.Size = New System.Drawing.Size(128, 18)
        Me.LabDate.TabIndex = 52
        Me.LabDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipN.SetToolTip(Me.LabDate, "Letzte Änderung ...")
        '
        'OpenDialog
        '
        Me.OpenDialog.FileName = "OpenFileDialog1"
        '
        'LabAni
        '
        Me.LabAni.AutoSize = True
        Me.LabAni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabAni.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAni.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabAni.Location = New System.Drawing.Point(32, 0)
        Me.LabAni.Name = "LabAni"
        Me.LabAni.Size = New System.Drawing.Size(23, 21)
        Me.LabAni.TabIndex = 38
        Me.LabAni.Text = "   "
        Me.LabAni.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.LabDate)
        Me.Panel1.Controls.Add(Me.PicFol)
        Me.Panel1.Controls.Add(Me.LabPanel_L)
        Me.Panel1.Controls.Add(Me.PicLnk)
        Me.Panel1.Controls.Add(Me.TB7)
        Me.Panel1.Controls.Add(Me.Lab7)
        Me.Panel1.Controls.Add(Me.LabMark)
        Me.Panel1.Controls.Add(Me.But_Url)
        Me.Panel1.Controls.Add(Me.Lab1)
        Me.Panel1.Controls.Add(Me.PicTB)
        Me.Panel1.Controls.Add(Me.Lab5)
        Me.Panel1.Controls.Add(Me.TB6)
        Me.Panel1.Controls.Add(Me.Lab4)
        Me.Panel1.Controls.Add(Me.But_View)
        Me.Panel1.Controls.Add(Me.Lab3)
        Me.Panel1.Controls.Add(Me.TB5)
        Me.Panel1.Controls.Add(Me.Lab2)
        Me.Panel1.Controls.Add(Me.TB4)
        Me.Panel1.Controls.Add(Me.Lab6)
        Me.Panel1.Controls.Add(Me.TB3)
        Me.Panel1.Controls.Add(Me.TB1)
        Me.Panel1.Controls.Add(Me.TB2)
        Me.Panel1.Controls.Add(Me.LabNoIndex)
        Me.Panel1.Controls.Add(Me.Pic_Url)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(356, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 417)
        Me.Panel1.TabIndex = 39
        '
        'PicFol
        '
        Me.PicFol.Image = My.Resources.Resources.folder_db
        Me.PicFol.Location = New System.Drawing.Point(17, 229)
        Me.PicFol.Name = "PicFol"
        Me.PicFol.Size = New System.Drawing.Size(16, 16)
        Me.PicFol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicFol.TabIndex = 49
        Me.PicFol.TabStop = False
        '
        'LabPanel_L
        '
        Me.LabPanel_L.BackColor = System.Drawing.Color.Gainsboro
        Me.LabPanel_L.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabPanel_L.Location = New System.Drawing.Point(0, 0)
        Me.LabPanel_L.Name = "LabPanel_L"
        Me.LabPanel_L.Size = New System.Drawing.Size(2, 417)
        Me.LabPanel_L.TabIndex = 47
        '
        'PicLnk
        '
        Me.PicLnk.Image = My.Resources.Resources.safe_16_lnk
        Me.PicLnk.Location = New System.Drawing.Point(17, 283)
        Me.PicLnk.Name = "PicLnk"
        Me.PicLnk.Size = New System.Drawing.Size(16, 16)
        Me.PicLnk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicLnk.TabIndex = 45
        Me.PicLnk.TabStop = False
        '
        'LabNoIndex
        '
        Me.LabNoIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabNoIndex.Location = New System.Drawing.Point(172, 9)
        Me.LabNoIndex.Name = "LabNoIndex"
        Me.LabNoIndex.Size = New System.Drawing.Size(100, 23)
        Me.LabNoIndex.TabIndex = 46
        Me.LabNoIndex.Text = "Kein Login ausgewählt ..."
        Me.LabNoIndex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabNoIndex.Visible = False
        '
        'Pic_Url
        '
        Me.Pic_Url.Location = New System.Drawing.Point(18, 35)
        Me.Pic_Url.Name = "Pic_Url"
        Me.Pic_Url.Size = New System.Drawing.Size(20, 20)
        Me.Pic_Url.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_Url.TabIndex = 48
        Me.Pic_Url.TabStop = False
        '
        'LabPanel_R
        '
        Me.LabPanel_R.BackColor = System.Drawing.Color.Gainsboro
        Me.LabPanel_R.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabPanel_R.Location = New System.Drawing.Point(698, 22)
        Me.LabPanel_R.Name = "LabPanel_R"
        Me.LabPanel_R.Size = New System.Drawing.Size(2, 417)
        Me.LabPanel_R.TabIndex = 40
        '
        'LabTool
        '
        Me.LabTool.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabTool.BackColor = System.Drawing.Color.Black
        Me.LabTool.Location = New System.Drawing.Point(60, 0)
        Me.LabTool.Name = "LabTool"
        Me.LabTool.Size = New System.Drawing.Size(19, 58)
        Me.LabTool.TabIndex = 44
        Me.LabTool.Visible = False
        '
        'PanelFav
        '
        Me.PanelFav.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelFav.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFav.Controls.Add(Me.PanelFav_But)
        Me.PanelFav.Controls.Add(Me.PanelFav_Lab)
        Me.PanelFav.Location = New System.Drawing.Point(26, 43)
        Me.PanelFav.Name = "PanelFav"
        Me.PanelFav.Size = New System.Drawing.Size(267, 96)
        Me.PanelFav.TabIndex = 49
        Me.PanelFav.Visible = False
        '
        'PanelFav_But
        '
        Me.PanelFav_But.BackColor = System.Drawing.Color.White
        Me.PanelFav_But.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PanelFav_But.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelFav_But.FlatAppearance.BorderSize = 0
        Me.PanelFav_But.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.PanelFav_But.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PanelFav_But.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelFav_But.Location = New System.Drawing.Point(176, 65)
        Me.PanelFav_But.Name = "PanelFav_But"
        Me.PanelFav_But.Size = New System.Drawing.Size(80, 20)
        Me.PanelFav_But.TabIndex = 0
        Me.PanelFav_But.Text = "Abbrechen"
        Me.PanelFav_But.UseVisualStyleBackColor = False
        '
        'PanelFav_Lab
        '
        Me.PanelFav_Lab.AutoSize = True
        Me.PanelFav_Lab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelFav_Lab.Location = New System.Drawing.Point(8, 7)
        Me.PanelFav_Lab.Name = "PanelFav_Lab"
        Me.PanelFav_Lab.Size = New System.Drawing.Size(183, 65)
        Me.PanelFav_Lab.TabIndex = 1
        Me.PanelFav_Lab.Text = "Einen Moment bitte ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Symbole (Favicon) werden ermittelt ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Abbruch auch mit ESC."
        '
        'ListCat
        '
        Me.ListCat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListCat.BackColor = System.Drawing.Color.LightGray
        Me.ListCat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListCat.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Ca1})
        Me.ListCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListCat.ForeColor = System.Drawing.Color.Black
        Me.ListCat.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListCat.HideSelection = False
        Me.ListCat.LabelEdit = True
        Me.ListCat.LabelWrap = False
        Me.ListCat.Location = New System.Drawing.Point(0, 344)
        Me.ListCat.MultiSelect = False
        Me.ListCat.Name = "ListCat"
        Me.ListCat.ShowGroups = False
        Me.ListCat.ShowItemToolTips = True
        Me.ListCat.Size = New System.Drawing.Size(361, 94)
        Me.ListCat.TabIndex = 51
        Me.ListCat.UseCompatibleStateImageBehavior = False
        Me.ListCat.View = System.Windows.Forms.View.List
        '
        'Ca1
        '
        Me.Ca1.Text = "Kategorien"
        Me.Ca1.Width = 620
        '
        'ImageCat
        '
        Me.ImageCat.ImageStream = CType(resources.GetObject("ImageCat.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageCat.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageCat.Images.SetKeyName(0, "safe_16.png")
        '
        'PanelStart
        '
        Me.PanelStart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStart.Controls.Add(Me.LabStart3)
        Me.PanelStart.Controls.Add(Me.PicStart3)
        Me.PanelStart.Controls.Add(Me.LabStart2)
        Me.PanelStart.Controls.Add(Me.LabStart1)
        Me.PanelStart.Controls.Add(Me.PicStart1)
        Me.PanelStart.Controls.Add(Me.LabStart)
        Me.PanelStart.Controls.Add(Me.PicStart2)
        Me.PanelStart.Location = New System.Drawing.Point(0, 140)
        Me.PanelStart.Name = "PanelStart"
        Me.PanelStart.Size = New System.Drawing.Size(230, 141)
        Me.PanelStart.TabIndex = 52
        Me.PanelStart.Visible = False
        '
        'LabStart3
        '
        Me.LabStart3.AutoSize = True
        Me.LabStart3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabStart3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabStart3.Location = New System.Drawing.Point(63, 100)
        Me.LabStart3.Name = "LabStart3"
        Me.LabStart3.Size = New System.Drawing.Size(124, 13)
        Me.LabStart3.TabIndex = 6
        Me.LabStart3.Text = "Zurück zur Hauptansicht"
        '
        'PicStart3
        '
        Me.PicStart3.Image = My.Resources.Resources.dat_left_16
        Me.PicStart3.Location = New System.Drawing.Point(41, 100)
        Me.PicStart3.Name = "PicStart3"
        Me.PicStart3.Size = New System.Drawing.Size(16, 16)
        Me.PicStart3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicStart3.TabIndex = 5
        Me.PicStart3.TabStop = False
        '
        'LabStart2
        '
        Me.LabStart2.AutoSize = True
        Me.LabStart2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabStart2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabStart2.Location = New System.Drawing.Point(63, 69)
        Me.LabStart2.Name = "LabStart2"
        Me.LabStart2.Size = New System.Drawing.Size(110, 13)
        Me.LabStart2.TabIndex = 4
        Me.LabStart2.Text = "CSV-Datei importieren"
        '
        'LabStart1
        '
        Me.LabStart1.AutoSize = True
        Me.LabStart1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabStart1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabStart1.Location = New System.Drawing.Point(63, 46)
        Me.LabStart1.Name = "LabStart1"
        Me.LabStart1.Size = New System.Drawing.Size(109, 13)
        Me.LabStart1.TabIndex = 3
        Me.LabStart1.Text = "Neues Login erstellen"
        '
        'PicStart1
        '
        Me.PicStart1.Image = My.Resources.Resources.file_new
        Me.PicStart1.Location = New System.Drawing.Point(41, 46)
        Me.PicStart1.Name = "PicStart1"
        Me.PicStart1.Size = New System.Drawing.Size(16, 16)
        Me.PicStart1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicStart1.TabIndex = 2
        Me.PicStart1.TabStop = False
        '
        'LabStart
        '
        Me.LabStart.AutoSize = True
        Me.LabStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabStart.Location = New System.Drawing.Point(26, 19)
        Me.LabStart.Name = "LabStart"
        Me.LabStart.Size = New System.Drawing.Size(177, 13)
        Me.LabStart.TabIndex = 1
        Me.LabStart.Text = "Was möchten Sie als nächstes tun?"
        '
        'PicStart2
        '
        Me.PicStart2.Image = My.Resources.Resources.file_imp
        Me.PicStart2.Location = New System.Drawing.Point(41, 69)
        Me.PicStart2.Name = "PicStart2"
        Me.PicStart2.Size = New System.Drawing.Size(16, 16)
        Me.PicStart2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicStart2.TabIndex = 0
        Me.PicStart2.TabStop = False
        '
        'Form32
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(732, 498)
        Me.Controls.Add(Me.PanelFav)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ListCat)
        Me.Controls.Add(Me.PanelStart)
        Me.Controls.Add(Me.LabAni)
        Me.Controls.Add(Me.LabTool)
        Me.Controls.Add(Me.LabPanel_R)
        Me.Controls.Add(Me.Tool)
        Me.Controls.Add(Me.ListSafe)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(748, 537)
        Me.Name = "Form32"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Adress Little - Logins"
        Me.Tool.ResumeLayout(False)
        Me.Tool.PerformLayout()
        Me.ConM.ResumeLayout(False)
        CType(Me.PicTB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanPro.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicFol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLnk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Url, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelFav.ResumeLayout(False)
        Me.PanelFav.PerformLayout()
        Me.PanelStart.ResumeLayout(False)
        Me.PanelStart.PerformLayout()
        CType(Me.PicStart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicStart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
