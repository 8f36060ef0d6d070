Partial Class Form99
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form99))
        Me.PanelS = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabSearch = New System.Windows.Forms.Label()
        Me.CheckSearch = New System.Windows.Forms.CheckBox()
        Me.CheckDB = New System.Windows.Forms.CheckBox()
        Me.ListGrp = New System.Windows.Forms.ListView()
        Me.Colu1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Colu2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextG = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextGMarkAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextGMarkUm = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ListFeld = New System.Windows.Forms.ListView()
        Me.Col1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextL01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextL09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextLMarkAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLMarkUm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextLMarkTel = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ComboS = New System.Windows.Forms.ComboBox()
        Me.ContextC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextC_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckUnder = New System.Windows.Forms.CheckBox()
        Me.CheckKlein = New System.Windows.Forms.CheckBox()
        Me.ButS = New System.Windows.Forms.Button()
        Me.LabFeld = New System.Windows.Forms.Label()
        Me.LabS = New System.Windows.Forms.Label()
        Me.RtfCSV = New System.Windows.Forms.RichTextBox()
        Me.LabE = New System.Windows.Forms.Label()
        Me.ButE = New System.Windows.Forms.Button()
        Me.ListE = New System.Windows.Forms.ListView()
        Me.ColumnH1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnH2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnH3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextE = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextEMarkAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextEMarkUm = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabInfo = New System.Windows.Forms.Label()
        Me.PanelE = New System.Windows.Forms.Panel()
        Me.ComboE = New System.Windows.Forms.ComboBox()
        Me.LabEBkp = New System.Windows.Forms.Label()
        Me.LabEDbl = New System.Windows.Forms.Label()
        Me.ButB = New System.Windows.Forms.Button()
        Me.ToolTipN = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolS = New System.Windows.Forms.ToolStrip()
        Me.ToolS_DockDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolS_DockRight = New System.Windows.Forms.ToolStripButton()
        Me.ToolS_DockLeft = New System.Windows.Forms.ToolStripButton()
        Me.ToolS_Back = New System.Windows.Forms.ToolStripButton()
        Me.ToolS_SepLab = New System.Windows.Forms.ToolStripLabel()
        Me.ToolS_Print = New System.Windows.Forms.ToolStripButton()
        Me.PanelS.SuspendLayout()
        Me.ContextG.SuspendLayout()
        Me.ContextL.SuspendLayout()
        Me.ContextC.SuspendLayout()
        Me.ContextE.SuspendLayout()
        Me.PanelE.SuspendLayout()
        Me.ToolS.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelS
        '
        Me.PanelS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelS.BackColor = System.Drawing.Color.White
        Me.PanelS.Controls.Add(Me.Label1)
        Me.PanelS.Controls.Add(Me.LabSearch)
        Me.PanelS.Controls.Add(Me.CheckSearch)
        Me.PanelS.Controls.Add(Me.CheckDB)
        Me.PanelS.Controls.Add(Me.ListGrp)
        Me.PanelS.Controls.Add(Me.ListFeld)
        Me.PanelS.Controls.Add(Me.ComboS)
        Me.PanelS.Controls.Add(Me.CheckUnder)
        Me.PanelS.Controls.Add(Me.CheckKlein)
        Me.PanelS.Controls.Add(Me.ButS)
        Me.PanelS.Controls.Add(Me.LabFeld)
        Me.PanelS.Controls.Add(Me.LabS)
        Me.PanelS.Controls.Add(Me.RtfCSV)
        Me.PanelS.Location = New System.Drawing.Point(0, 24)
        Me.PanelS.MinimumSize = New System.Drawing.Size(390, 436)
        Me.PanelS.Name = "PanelS"
        Me.PanelS.Size = New System.Drawing.Size(390, 473)
        Me.PanelS.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Image = Global.NORMETO.My.Resources.Resources.dat_left_info16
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Location = New System.Drawing.Point(19, 371)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(361, 30)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Klicken Sie mit der rechten Maustaste auf die Listen, um das" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kontextmenü für eine schnelle Auswahl z" &
    "u öffnen."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabSearch
        '
        Me.LabSearch.Image = Global.NORMETO.My.Resources.Resources.search_16
        Me.LabSearch.Location = New System.Drawing.Point(15, 20)
        Me.LabSearch.Name = "LabSearch"
        Me.LabSearch.Size = New System.Drawing.Size(16, 16)
        Me.LabSearch.TabIndex = 14
        '
        'CheckSearch
        '
        Me.CheckSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckSearch.AutoSize = True
        Me.CheckSearch.ForeColor = System.Drawing.Color.Black
        Me.CheckSearch.Location = New System.Drawing.Point(242, 49)
        Me.CheckSearch.Name = "CheckSearch"
        Me.CheckSearch.Size = New System.Drawing.Size(134, 17)
        Me.CheckSearch.TabIndex = 13
        Me.CheckSearch.Text = "&Verlauf nicht speichern"
        Me.CheckSearch.UseVisualStyleBackColor = True
        '
        'CheckDB
        '
        Me.CheckDB.AutoSize = True
        Me.CheckDB.BackColor = System.Drawing.Color.Transparent
        Me.CheckDB.ForeColor = System.Drawing.Color.Black
        Me.CheckDB.Location = New System.Drawing.Point(22, 79)
        Me.CheckDB.Name = "CheckDB"
        Me.CheckDB.Size = New System.Drawing.Size(328, 17)
        Me.CheckDB.TabIndex = 2
        Me.CheckDB.Text = "&Komplette Datenbank oder ausgewählte Gruppen durchsuchen:"
        Me.CheckDB.UseVisualStyleBackColor = False
        '
        'ListGrp
        '
        Me.ListGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListGrp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListGrp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListGrp.CheckBoxes = True
        Me.ListGrp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Colu1, Me.Colu2})
        Me.ListGrp.ContextMenuStrip = Me.ContextG
        Me.ListGrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListGrp.ForeColor = System.Drawing.Color.Black
        Me.ListGrp.FullRowSelect = True
        Me.ListGrp.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListGrp.HideSelection = False
        Me.ListGrp.Location = New System.Drawing.Point(37, 98)
        Me.ListGrp.Name = "ListGrp"
        Me.ListGrp.Size = New System.Drawing.Size(339, 126)
        Me.ListGrp.SmallImageList = Me.DataImages
        Me.ListGrp.TabIndex = 1
        Me.ListGrp.UseCompatibleStateImageBehavior = False
        Me.ListGrp.View = System.Windows.Forms.View.Details
        '
        'Colu1
        '
        Me.Colu1.Width = 300
        '
        'ContextG
        '
        Me.ContextG.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextGMarkAll, Me.ContextGMarkUm})
        Me.ContextG.Name = "ContextG"
        Me.ContextG.ShowImageMargin = False
        Me.ContextG.Size = New System.Drawing.Size(168, 48)
        '
        'ContextGMarkAll
        '
        Me.ContextGMarkAll.Name = "ContextGMarkAll"
        Me.ContextGMarkAll.Size = New System.Drawing.Size(167, 22)
        Me.ContextGMarkAll.Text = "&Alles markieren"
        '
        'ContextGMarkUm
        '
        Me.ContextGMarkUm.Name = "ContextGMarkUm"
        Me.ContextGMarkUm.Size = New System.Drawing.Size(167, 22)
        Me.ContextGMarkUm.Text = "&Markierung umkehren"
        '
        'DataImages
        '
        Me.DataImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.DataImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'ListFeld
        '
        Me.ListFeld.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListFeld.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListFeld.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListFeld.CheckBoxes = True
        Me.ListFeld.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col1})
        Me.ListFeld.ContextMenuStrip = Me.ContextL
        Me.ListFeld.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListFeld.ForeColor = System.Drawing.Color.Black
        Me.ListFeld.HideSelection = False
        Me.ListFeld.Location = New System.Drawing.Point(41, 262)
        Me.ListFeld.Name = "ListFeld"
        Me.ListFeld.Size = New System.Drawing.Size(339, 101)
        Me.ListFeld.SmallImageList = Me.RegisterImages
        Me.ListFeld.TabIndex = 2
        Me.ListFeld.UseCompatibleStateImageBehavior = False
        Me.ListFeld.View = System.Windows.Forms.View.List
        '
        'Col1
        '
        Me.Col1.Width = 300
        '
        'ContextL
        '
        Me.ContextL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextL01, Me.ContextL02, Me.ContextL03, Me.ContextL04, Me.ContextL05, Me.ContextL06, Me.ContextL07, Me.ContextL08, Me.ContextL09, Me.ToolStripSeparator1, Me.ContextLMarkAll, Me.ContextLMarkUm, Me.ToolStripSeparator2, Me.ContextLMarkTel})
        Me.ContextL.Name = "ContextL"
        Me.ContextL.Size = New System.Drawing.Size(244, 280)
        '
        'ContextL01
        '
        Me.ContextL01.Name = "ContextL01"
        Me.ContextL01.Size = New System.Drawing.Size(243, 22)
        Me.ContextL01.Text = "An&schrift"
        '
        'ContextL02
        '
        Me.ContextL02.Name = "ContextL02"
        Me.ContextL02.Size = New System.Drawing.Size(243, 22)
        Me.ContextL02.Text = "&Links"
        '
        'ContextL03
        '
        Me.ContextL03.Name = "ContextL03"
        Me.ContextL03.Size = New System.Drawing.Size(243, 22)
        Me.ContextL03.Text = "&Privat"
        '
        'ContextL04
        '
        Me.ContextL04.Name = "ContextL04"
        Me.ContextL04.Size = New System.Drawing.Size(243, 22)
        Me.ContextL04.Text = "&Geschäftlich"
        '
        'ContextL05
        '
        Me.ContextL05.Name = "ContextL05"
        Me.ContextL05.Size = New System.Drawing.Size(243, 22)
        Me.ContextL05.Text = "&Bank"
        '
        'ContextL06
        '
        Me.ContextL06.Name = "ContextL06"
        Me.ContextL06.Size = New System.Drawing.Size(243, 22)
        Me.ContextL06.Text = "&Sonstiges"
        '
        'ContextL07
        '
        Me.ContextL07.Name = "ContextL07"
        Me.ContextL07.Size = New System.Drawing.Size(243, 22)
        Me.ContextL07.Text = "Zusatz-&A"
        '
        'ContextL08
        '
        Me.ContextL08.Name = "ContextL08"
        Me.ContextL08.Size = New System.Drawing.Size(243, 22)
        Me.ContextL08.Text = "Zusatz-&B"
        '
        'ContextL09
        '
        Me.ContextL09.Name = "ContextL09"
        Me.ContextL09.Size = New System.Drawing.Size(243, 22)
        Me.ContextL09.Text = "Zusatz-&C"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(240, 6)
        '
        'ContextLMarkAll
        '
        Me.ContextLMarkAll.Name = "ContextLMarkAll"
        Me.ContextLMarkAll.Size = New System.Drawing.Size(243, 22)
        Me.ContextLMarkAll.Text = "Alles markieren"
        '
        'ContextLMarkUm
        '
        Me.ContextLMarkUm.Name = "ContextLMarkUm"
        Me.ContextLMarkUm.Size = New System.Drawing.Size(243, 22)
        Me.ContextLMarkUm.Text = "Markierung umkehren"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(240, 6)
        '
        'ContextLMarkTel
        '
        Me.ContextLMarkTel.Name = "ContextLMarkTel"
        Me.ContextLMarkTel.Size = New System.Drawing.Size(243, 22)
        Me.ContextLMarkTel.Text = "Markiere &Telefon, Mobil und Fax"
        '
        'RegisterImages
        '
        Me.RegisterImages.ImageStream = CType(resources.GetObject("RegisterImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.RegisterImages.TransparentColor = System.Drawing.Color.Transparent
        Me.RegisterImages.Images.SetKeyName(0, "rgb-001.png")
        Me.RegisterImages.Images.SetKeyName(1, "rgb-002.png")
        Me.RegisterImages.Images.SetKeyName(2, "rgb-003.png")
        Me.RegisterImages.Images.SetKeyName(3, "rgb-004.png")
        Me.RegisterImages.Images.SetKeyName(4, "rgb-005.png")
        Me.RegisterImages.Images.SetKeyName(5, "rgb-006.png")
        Me.RegisterImages.Images.SetKeyName(6, "rgb-007.png")
        Me.RegisterImages.Images.SetKeyName(7, "rgb-008.png")
        Me.RegisterImages.Images.SetKeyName(8, "rgb-009.png")
        Me.RegisterImages.Images.SetKeyName(9, "rgb-010.png")
        '
        'ComboS
        '
        Me.ComboS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboS.ContextMenuStrip = Me.ContextC
        Me.ComboS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboS.FormattingEnabled = True
        Me.ComboS.Location = New System.Drawing.Point(37, 19)
        Me.ComboS.Name = "ComboS"
        Me.ComboS.Size = New System.Drawing.Size(339, 24)
        Me.ComboS.TabIndex = 0
        '
        'ContextC
        '
        Me.ContextC.BackColor = System.Drawing.Color.White
        Me.ContextC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextC_Cut, Me.ContextC_Copy, Me.ContextC_Paste})
        Me.ContextC.Name = "ContextC"
        Me.ContextC.Size = New System.Drawing.Size(192, 70)
        '
        'ContextC_Cut
        '
        Me.ContextC_Cut.Image = Global.NORMETO.My.Resources.Resources.default_cut_16
        Me.ContextC_Cut.Name = "ContextC_Cut"
        Me.ContextC_Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ContextC_Cut.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Cut.Text = "&Ausschneiden"
        '
        'ContextC_Copy
        '
        Me.ContextC_Copy.Image = Global.NORMETO.My.Resources.Resources.default_copy_16
        Me.ContextC_Copy.Name = "ContextC_Copy"
        Me.ContextC_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ContextC_Copy.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Copy.Text = "&Kopieren"
        '
        'ContextC_Paste
        '
        Me.ContextC_Paste.Image = Global.NORMETO.My.Resources.Resources.default_paste_16
        Me.ContextC_Paste.Name = "ContextC_Paste"
        Me.ContextC_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ContextC_Paste.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Paste.Text = "&Einfügen"
        '
        'CheckUnder
        '
        Me.CheckUnder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckUnder.AutoSize = True
        Me.CheckUnder.BackColor = System.Drawing.Color.Transparent
        Me.CheckUnder.Checked = True
        Me.CheckUnder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckUnder.ForeColor = System.Drawing.Color.Black
        Me.CheckUnder.Location = New System.Drawing.Point(22, 441)
        Me.CheckUnder.Name = "CheckUnder"
        Me.CheckUnder.Size = New System.Drawing.Size(220, 17)
        Me.CheckUnder.TabIndex = 4
        Me.CheckUnder.Text = "&Untergeordnete Gruppen mit einbeziehen"
        Me.CheckUnder.UseVisualStyleBackColor = False
        '
        'CheckKlein
        '
        Me.CheckKlein.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckKlein.AutoSize = True
        Me.CheckKlein.BackColor = System.Drawing.Color.Transparent
        Me.CheckKlein.ForeColor = System.Drawing.Color.Black
        Me.CheckKlein.Location = New System.Drawing.Point(22, 418)
        Me.CheckKlein.Name = "CheckKlein"
        Me.CheckKlein.Size = New System.Drawing.Size(199, 17)
        Me.CheckKlein.TabIndex = 3
        Me.CheckKlein.Text = "&Groß- und Kleinschreibung beachten"
        Me.CheckKlein.UseVisualStyleBackColor = False
        '
        'ButS
        '
        Me.ButS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButS.BackColor = System.Drawing.Color.White
        Me.ButS.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButS.ForeColor = System.Drawing.Color.Black
        Me.ButS.Image = Global.NORMETO.My.Resources.Resources.search_16b
        Me.ButS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButS.Location = New System.Drawing.Point(266, 433)
        Me.ButS.Name = "ButS"
        Me.ButS.Size = New System.Drawing.Size(110, 26)
        Me.ButS.TabIndex = 5
        Me.ButS.Text = "Suche &starten"
        Me.ButS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButS.UseVisualStyleBackColor = False
        '
        'LabFeld
        '
        Me.LabFeld.AutoSize = True
        Me.LabFeld.BackColor = System.Drawing.Color.Transparent
        Me.LabFeld.ForeColor = System.Drawing.Color.Black
        Me.LabFeld.Location = New System.Drawing.Point(19, 246)
        Me.LabFeld.Name = "LabFeld"
        Me.LabFeld.Size = New System.Drawing.Size(185, 13)
        Me.LabFeld.TabIndex = 9
        Me.LabFeld.Text = "Datenfelder für die Suche auswählen:"
        '
        'LabS
        '
        Me.LabS.AutoSize = True
        Me.LabS.BackColor = System.Drawing.Color.Transparent
        Me.LabS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabS.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabS.Location = New System.Drawing.Point(15, 1)
        Me.LabS.Name = "LabS"
        Me.LabS.Size = New System.Drawing.Size(164, 16)
        Me.LabS.TabIndex = 2
        Me.LabS.Text = "Gesucht wird (Suchbegriff):"
        '
        'RtfCSV
        '
        Me.RtfCSV.AcceptsTab = True
        Me.RtfCSV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtfCSV.DetectUrls = False
        Me.RtfCSV.Location = New System.Drawing.Point(43, 94)
        Me.RtfCSV.Name = "RtfCSV"
        Me.RtfCSV.Size = New System.Drawing.Size(56, 50)
        Me.RtfCSV.TabIndex = 12
        Me.RtfCSV.TabStop = False
        Me.RtfCSV.Text = ""
        Me.RtfCSV.Visible = False
        '
        'LabE
        '
        Me.LabE.AutoSize = True
        Me.LabE.BackColor = System.Drawing.Color.Transparent
        Me.LabE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabE.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabE.Location = New System.Drawing.Point(13, 1)
        Me.LabE.Name = "LabE"
        Me.LabE.Size = New System.Drawing.Size(93, 16)
        Me.LabE.TabIndex = 24
        Me.LabE.Text = "Suchergebnis:"
        '
        'ButE
        '
        Me.ButE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButE.BackColor = System.Drawing.Color.White
        Me.ButE.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButE.ForeColor = System.Drawing.Color.Black
        Me.ButE.Image = Global.NORMETO.My.Resources.Resources.searchreplace_16
        Me.ButE.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButE.Location = New System.Drawing.Point(259, 429)
        Me.ButE.Name = "ButE"
        Me.ButE.Size = New System.Drawing.Size(119, 26)
        Me.ButE.TabIndex = 3
        Me.ButE.Text = "&Ersetzen starten"
        Me.ButE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButE.UseVisualStyleBackColor = False
        '
        'ListE
        '
        Me.ListE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListE.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListE.CheckBoxes = True
        Me.ListE.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnH1, Me.ColumnH2, Me.ColumnH3})
        Me.ListE.ContextMenuStrip = Me.ContextE
        Me.ListE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListE.ForeColor = System.Drawing.Color.Black
        Me.ListE.FullRowSelect = True
        Me.ListE.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListE.HideSelection = False
        Me.ListE.Location = New System.Drawing.Point(16, 20)
        Me.ListE.MultiSelect = False
        Me.ListE.Name = "ListE"
        Me.ListE.Size = New System.Drawing.Size(362, 292)
        Me.ListE.SmallImageList = Me.DataImages
        Me.ListE.TabIndex = 0
        Me.ListE.UseCompatibleStateImageBehavior = False
        Me.ListE.View = System.Windows.Forms.View.Details
        '
        'ColumnH1
        '
        Me.ColumnH1.Text = "Datensatz"
        Me.ColumnH1.Width = 300
        '
        'ColumnH2
        '
        Me.ColumnH2.Text = "Datenfeld"
        Me.ColumnH2.Width = 100
        '
        'ColumnH3
        '
        Me.ColumnH3.Text = "Inhalt"
        '
        'ContextE
        '
        Me.ContextE.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextEMarkAll, Me.ContextEMarkUm})
        Me.ContextE.Name = "ContextG"
        Me.ContextE.ShowImageMargin = False
        Me.ContextE.Size = New System.Drawing.Size(168, 48)
        '
        'ContextEMarkAll
        '
        Me.ContextEMarkAll.Name = "ContextEMarkAll"
        Me.ContextEMarkAll.Size = New System.Drawing.Size(167, 22)
        Me.ContextEMarkAll.Text = "&Alles markieren"
        '
        'ContextEMarkUm
        '
        Me.ContextEMarkUm.Name = "ContextEMarkUm"
        Me.ContextEMarkUm.Size = New System.Drawing.Size(167, 22)
        Me.ContextEMarkUm.Text = "&Markierung umkehren"
        '
        'LabInfo
        '
        Me.LabInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabInfo.AutoSize = True
        Me.LabInfo.BackColor = System.Drawing.Color.Transparent
        Me.LabInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabInfo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabInfo.Location = New System.Drawing.Point(13, 343)
        Me.LabInfo.Name = "LabInfo"
        Me.LabInfo.Size = New System.Drawing.Size(98, 16)
        Me.LabInfo.TabIndex = 3
        Me.LabInfo.Text = "Ersetzen durch:"
        '
        'PanelE
        '
        Me.PanelE.BackColor = System.Drawing.Color.White
        Me.PanelE.Controls.Add(Me.ComboE)
        Me.PanelE.Controls.Add(Me.LabEBkp)
        Me.PanelE.Controls.Add(Me.LabEDbl)
        Me.PanelE.Controls.Add(Me.ButB)
        Me.PanelE.Controls.Add(Me.LabE)
        Me.PanelE.Controls.Add(Me.LabInfo)
        Me.PanelE.Controls.Add(Me.ButE)
        Me.PanelE.Controls.Add(Me.ListE)
        Me.PanelE.Location = New System.Drawing.Point(460, 24)
        Me.PanelE.Name = "PanelE"
        Me.PanelE.Size = New System.Drawing.Size(390, 473)
        Me.PanelE.TabIndex = 1
        Me.PanelE.Visible = False
        '
        'ComboE
        '
        Me.ComboE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboE.ContextMenuStrip = Me.ContextC
        Me.ComboE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboE.FormattingEnabled = True
        Me.ComboE.Location = New System.Drawing.Point(16, 362)
        Me.ComboE.Name = "ComboE"
        Me.ComboE.Size = New System.Drawing.Size(362, 24)
        Me.ComboE.TabIndex = 27
        '
        'LabEBkp
        '
        Me.LabEBkp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabEBkp.AutoSize = True
        Me.LabEBkp.BackColor = System.Drawing.Color.Transparent
        Me.LabEBkp.ForeColor = System.Drawing.Color.Black
        Me.LabEBkp.Location = New System.Drawing.Point(13, 389)
        Me.LabEBkp.Name = "LabEBkp"
        Me.LabEBkp.Size = New System.Drawing.Size(309, 13)
        Me.LabEBkp.TabIndex = 26
        Me.LabEBkp.Text = "Vor dem Ersetzen wird immer ein Backup der Datenbank erstellt."
        '
        'LabEDbl
        '
        Me.LabEDbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabEDbl.AutoSize = True
        Me.LabEDbl.BackColor = System.Drawing.Color.Transparent
        Me.LabEDbl.ForeColor = System.Drawing.Color.Black
        Me.LabEDbl.Location = New System.Drawing.Point(13, 315)
        Me.LabEDbl.Name = "LabEDbl"
        Me.LabEDbl.Size = New System.Drawing.Size(308, 13)
        Me.LabEDbl.TabIndex = 25
        Me.LabEDbl.Text = "Ein Klick auf einen Eintrag zeigt das Datenfeld im Datenblatt an."
        '
        'ButB
        '
        Me.ButB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButB.BackColor = System.Drawing.Color.White
        Me.ButB.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButB.ForeColor = System.Drawing.Color.Black
        Me.ButB.Image = Global.NORMETO.My.Resources.Resources.searchback
        Me.ButB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButB.Location = New System.Drawing.Point(16, 429)
        Me.ButB.Name = "ButB"
        Me.ButB.Size = New System.Drawing.Size(105, 26)
        Me.ButB.TabIndex = 4
        Me.ButB.Text = "&Neue Suche"
        Me.ButB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButB.UseVisualStyleBackColor = False
        '
        'ToolS
        '
        Me.ToolS.BackColor = System.Drawing.Color.White
        Me.ToolS.CanOverflow = False
        Me.ToolS.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolS_DockDel, Me.ToolS_DockRight, Me.ToolS_DockLeft, Me.ToolS_Back, Me.ToolS_SepLab, Me.ToolS_Print})
        Me.ToolS.Location = New System.Drawing.Point(0, 0)
        Me.ToolS.Name = "ToolS"
        Me.ToolS.Size = New System.Drawing.Size(388, 25)
        Me.ToolS.TabIndex = 25
        Me.ToolS.Text = "ToolStrip1"
        '
        'ToolS_DockDel
        '
        Me.ToolS_DockDel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_DockDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolS_DockDel.Image = Global.NORMETO.My.Resources.Resources.dock_16_on
        Me.ToolS_DockDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolS_DockDel.Name = "ToolS_DockDel"
        Me.ToolS_DockDel.Size = New System.Drawing.Size(23, 22)
        Me.ToolS_DockDel.Text = "ToolStripButton1"
        Me.ToolS_DockDel.ToolTipText = "Vom Hauptfenster lösen ..."
        '
        'ToolS_DockRight
        '
        Me.ToolS_DockRight.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_DockRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolS_DockRight.Image = Global.NORMETO.My.Resources.Resources.dock_right_16
        Me.ToolS_DockRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolS_DockRight.Name = "ToolS_DockRight"
        Me.ToolS_DockRight.Size = New System.Drawing.Size(23, 22)
        Me.ToolS_DockRight.Text = "ToolStripButton2"
        Me.ToolS_DockRight.ToolTipText = "Am Hauptfenster rechts ausrichten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und andocken ..."
        '
        'ToolS_DockLeft
        '
        Me.ToolS_DockLeft.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_DockLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolS_DockLeft.Image = Global.NORMETO.My.Resources.Resources.dock_left_16
        Me.ToolS_DockLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolS_DockLeft.Name = "ToolS_DockLeft"
        Me.ToolS_DockLeft.Size = New System.Drawing.Size(23, 22)
        Me.ToolS_DockLeft.Text = "ToolStripButton1"
        Me.ToolS_DockLeft.ToolTipText = "Am Hauptfenster links ausrichten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und andocken ..."
        '
        'ToolS_Back
        '
        Me.ToolS_Back.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolS_Back.ForeColor = System.Drawing.Color.Red
        Me.ToolS_Back.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolS_Back.Name = "ToolS_Back"
        Me.ToolS_Back.Size = New System.Drawing.Size(225, 22)
        Me.ToolS_Back.Text = "Bitte aktivieren Sie die Backupfunktion !!!"
        Me.ToolS_Back.ToolTipText = "Ein Ersetzen ist nur mit aktivierte " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Backupfunktion möglich." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Jetzt ak" &
    "tivieren ..."
        Me.ToolS_Back.Visible = False
        '
        'ToolS_SepLab
        '
        Me.ToolS_SepLab.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_SepLab.Name = "ToolS_SepLab"
        Me.ToolS_SepLab.Size = New System.Drawing.Size(16, 22)
        Me.ToolS_SepLab.Text = "   "
        '
        'ToolS_Print
        '
        Me.ToolS_Print.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolS_Print.Image = Global.NORMETO.My.Resources.Resources.print_16_white
        Me.ToolS_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolS_Print.Name = "ToolS_Print"
        Me.ToolS_Print.Size = New System.Drawing.Size(23, 22)
        Me.ToolS_Print.Text = "ToolStripButton1"
        Me.ToolS_Print.ToolTipText = "Ergebnisse ausdrucken ..."
        '
        'Form99
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(388, 494)
        Me.Controls.Add(Me.PanelE)
        Me.Controls.Add(Me.PanelS)
        Me.Controls.Add(Me.ToolS)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(404, 533)
        Me.Name = "Form99"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Daten suchen und ersetzen ..."
        Me.PanelS.ResumeLayout(False)
        Me.PanelS.PerformLayout()
        Me.ContextG.ResumeLayout(False)
        Me.ContextL.ResumeLayout(False)
        Me.ContextC.ResumeLayout(False)
        Me.ContextE.ResumeLayout(False)
        Me.PanelE.ResumeLayout(False)
        Me.PanelE.PerformLayout()
        Me.ToolS.ResumeLayout(False)
        Me.ToolS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
