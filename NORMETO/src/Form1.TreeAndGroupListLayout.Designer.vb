Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents SymbolNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents SymbolSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents SymbolSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents SymbolSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SymbolSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents SymbolSep2 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents SymbolGeb As System.Windows.Forms.ToolStripButton
    Friend WithEvents Schrott As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Symbol_A As System.Windows.Forms.ToolStripButton
    Friend WithEvents Symbol_B As System.Windows.Forms.ToolStripButton

    'Kurzfenster
    Friend WithEvents PanelKurz As System.Windows.Forms.Panel
    Friend WithEvents TreeLnk As System.Windows.Forms.TreeView
    Friend WithEvents ListKurz As System.Windows.Forms.ListView
    Friend WithEvents KurzHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents KurzHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DataImages As System.Windows.Forms.ImageList
    Friend WithEvents PanelTaste As System.Windows.Forms.Label
    Friend WithEvents PanelSplitKurz As System.Windows.Forms.Label

    Friend WithEvents PanelLogo As System.Windows.Forms.Panel
    Friend WithEvents PanelLogo_Pic As System.Windows.Forms.PictureBox

    'Treeview
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView

    '[GRP_Uebersicht]
    Friend WithEvents PanelGRP As System.Windows.Forms.Panel
    Friend WithEvents GrpBezSort As System.Windows.Forms.Label
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents LabFilter As System.Windows.Forms.Label
    Friend WithEvents PanelToolV As System.Windows.Forms.Panel
    Friend WithEvents ToolV As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolV_View_Details As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolV_View_Liste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolV_FotoSize As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolV_View_LargeIcon As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolV_View_Kachel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolV_Tags As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolV_CoFilter As System.Windows.Forms.ToolStripComboBox

    Friend WithEvents ToolV_BezOnFilter As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolV_FilterDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolV_BezFilter As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LineBottom As System.Windows.Forms.Label
    Friend WithEvents LineTop As System.Windows.Forms.Label
    Friend WithEvents LineLeft As System.Windows.Forms.Panel

    Friend WithEvents ProPanel As System.Windows.Forms.Panel
    Friend WithEvents ProLab As System.Windows.Forms.Label
    Friend WithEvents GrpText As System.Windows.Forms.Label
    Friend WithEvents GRPPicture As System.Windows.Forms.PictureBox
    Friend WithEvents GRPBez01 As System.Windows.Forms.Label
    Friend WithEvents ListGrpAll As System.Windows.Forms.ListView
    Friend WithEvents DataImagesBig As System.Windows.Forms.ImageList
    Friend WithEvents ColGrpAll0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColGrpAll11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents PanelLeg As System.Windows.Forms.Panel
    Friend WithEvents PanLeg_Pic12 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelLeg_Lab12 As System.Windows.Forms.Label
    Friend WithEvents PanLeg_Pic11 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelLeg_Lab11 As System.Windows.Forms.Label
    Friend WithEvents PanLeg_Pic10 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelLeg_Lab10 As System.Windows.Forms.Label
    Friend WithEvents PanLeg_Pic9 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelLeg_Lab9 As System.Windows.Forms.Label
    Friend WithEvents PanLeg_Pic8 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelLeg_Lab8 As System.Windows.Forms.Label
    Friend WithEvents PanLeg_Pic7 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelLeg_Lab7 As System.Windows.Forms.Label
    Friend WithEvents LabInfoAni As System.Windows.Forms.Label
    Friend WithEvents Bez10 As System.Windows.Forms.Label
    Friend WithEvents PanLeg_Pic6 As System.Windows.Forms.PictureBox
    Friend WithEvents PanLeg_Pic5 As System.Windows.Forms.PictureBox
    Friend WithEvents PanLeg_Pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelLeg_Lab6 As System.Windows.Forms.Label
    Friend WithEvents PanelLeg_Lab5 As System.Windows.Forms.Label
    Friend WithEvents PanelLeg_Lab4 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SymbolNew.Image = CType(resources.GetObject("SymbolNew.Image"), System.Drawing.Image)
        Me.SymbolNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolNew.Name = "SymbolNew"
        Me.SymbolNew.Size = New System.Drawing.Size(23, 22)
        Me.SymbolNew.Text = "Neu"
        Me.SymbolNew.ToolTipText = "Neuen Datensatz anlegen (Strg+N) ..."
        Me.SymbolSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolSave.Image = CType(resources.GetObject("SymbolSave.Image"), System.Drawing.Image)
        Me.SymbolSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolSave.Name = "SymbolSave"
        Me.SymbolSave.Size = New System.Drawing.Size(23, 22)
        Me.SymbolSave.Text = "Speichern"
        Me.SymbolSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SymbolSave.ToolTipText = "Datenbank speichern und Backup erstellen (Strg+S) ..."
        Me.SymbolSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolSettings.Image = My.Resources.editopt_16w
        Me.SymbolSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolSettings.Name = "SymbolSettings"
        Me.SymbolSettings.Size = New System.Drawing.Size(23, 22)
        Me.SymbolSettings.Text = "Optionen"
        Me.SymbolSettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SymbolSettings.ToolTipText = "Datenbank einrichten (Strg+E) ..."
        Me.SymbolSep1.Name = "SymbolSep1"
        Me.SymbolSep1.Size = New System.Drawing.Size(6, 25)
        Me.SymbolSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolSearch.Image = My.Resources.searchreplace_16
        Me.SymbolSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolSearch.Name = "SymbolSearch"
        Me.SymbolSearch.Size = New System.Drawing.Size(23, 22)
        Me.SymbolSearch.Text = "Suche"
        Me.SymbolSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SymbolSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.SymbolSearch.ToolTipText = "Suche und Ersetzen starten (F2) ..."
        Me.SymbolSep2.Name = "SymbolSep2"
        Me.SymbolSep2.Size = New System.Drawing.Size(6, 25)
        Me.SymbolGeb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolGeb.Image = My.Resources.clock_16
        Me.SymbolGeb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolGeb.Name = "SymbolGeb"
        Me.SymbolGeb.Size = New System.Drawing.Size(23, 22)
        Me.SymbolGeb.Text = "Geburtstage"
        Me.SymbolGeb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SymbolGeb.ToolTipText = "Geburtstage prüfen (Strg+G) ..."
        Me.Schrott.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Schrott.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Schrott.Name = "Schrott"
        Me.Schrott.Size = New System.Drawing.Size(10, 22)
        Me.Schrott.Text = " "
        Me.Symbol_A.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Symbol_A.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Symbol_A.Image = My.Resources.dat_down_16
        Me.Symbol_A.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Symbol_A.Name = "Symbol_A"
        Me.Symbol_A.Size = New System.Drawing.Size(23, 22)
        Me.Symbol_A.Text = "ToolStripButton2"
        Me.Symbol_A.ToolTipText = "Struktur erweitern ..."
        Me.Symbol_B.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Symbol_B.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Symbol_B.Image = My.Resources.dat_top_16
        Me.Symbol_B.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Symbol_B.Name = "Symbol_B"
        Me.Symbol_B.Size = New System.Drawing.Size(23, 22)
        Me.Symbol_B.Text = "ToolStripButton1"
        Me.Symbol_B.ToolTipText = "Struktur reduzieren ..."
        Me.PanelKurz.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelKurz.Controls.Add(Me.TreeLnk)
        Me.PanelKurz.Controls.Add(Me.ListKurz)
        Me.PanelKurz.Controls.Add(Me.PanelTaste)
        Me.PanelKurz.Controls.Add(Me.PanelSplitKurz)
        Me.PanelKurz.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelKurz.Location = New System.Drawing.Point(0, 360)
        Me.PanelKurz.Name = "PanelKurz"
        Me.PanelKurz.Size = New System.Drawing.Size(253, 183)
        Me.PanelKurz.TabIndex = 9
        Me.ToolTippN.SetToolTip(Me.PanelKurz, "Direktfenster")
        Me.PanelKurz.Visible = False
        Me.TreeLnk.BackColor = System.Drawing.Color.White
        Me.TreeLnk.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeLnk.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeLnk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeLnk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeLnk.ForeColor = System.Drawing.Color.Black
        Me.TreeLnk.LineColor = System.Drawing.Color.DarkGray
        Me.TreeLnk.Location = New System.Drawing.Point(0, 25)
        Me.TreeLnk.Name = "TreeLnk"
        Me.TreeLnk.ShowNodeToolTips = True
        Me.TreeLnk.ShowRootLines = False
        Me.TreeLnk.Size = New System.Drawing.Size(253, 158)
        Me.TreeLnk.TabIndex = 11
        Me.ListKurz.BackColor = System.Drawing.Color.White
        Me.ListKurz.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListKurz.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.KurzHeader1, Me.KurzHeader2})
        Me.ListKurz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListKurz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListKurz.ForeColor = System.Drawing.Color.Black
        Me.ListKurz.FullRowSelect = True
        Me.ListKurz.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListKurz.HideSelection = False
        Me.ListKurz.LabelWrap = False
        Me.ListKurz.Location = New System.Drawing.Point(0, 25)
        Me.ListKurz.MultiSelect = False
        Me.ListKurz.Name = "ListKurz"
        Me.ListKurz.Size = New System.Drawing.Size(253, 158)
        Me.ListKurz.SmallImageList = Me.DataImages
        Me.ListKurz.TabIndex = 8
        Me.ListKurz.UseCompatibleStateImageBehavior = False
        Me.ListKurz.View = System.Windows.Forms.View.Details
        Me.KurzHeader1.Text = "Datensatz:"
        Me.KurzHeader1.Width = 40
        Me.KurzHeader2.Text = "Datum"
        Me.KurzHeader2.Width = 40
        Me.DataImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.DataImages.TransparentColor = System.Drawing.Color.Transparent
        Me.PanelTaste.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTaste.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelTaste.ForeColor = System.Drawing.Color.Black
        Me.PanelTaste.Location = New System.Drawing.Point(0, 3)
        Me.PanelTaste.Name = "PanelTaste"
        Me.PanelTaste.Size = New System.Drawing.Size(253, 22)
        Me.PanelTaste.TabIndex = 9
        Me.PanelTaste.Text = "X"
        Me.PanelTaste.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PanelSplitKurz.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelSplitKurz.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSplitKurz.Location = New System.Drawing.Point(0, 0)
        Me.PanelSplitKurz.Name = "PanelSplitKurz"
        Me.PanelSplitKurz.Size = New System.Drawing.Size(253, 3)
        Me.PanelSplitKurz.TabIndex = 10
        Me.PanelLogo.BackColor = System.Drawing.Color.FromArgb(229, 229, 229)
        Me.PanelLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PanelLogo.Controls.Add(Me.PanelLogo_Pic)
        Me.PanelLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelLogo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelLogo.Location = New System.Drawing.Point(0, 543)
        Me.PanelLogo.Name = "PanelLogo"
        Me.PanelLogo.Size = New System.Drawing.Size(253, 27)
        Me.PanelLogo.TabIndex = 30
        Me.PanelLogo.Visible = False
        Me.PanelLogo_Pic.BackColor = System.Drawing.Color.FromArgb(229, 229, 229)
        Me.PanelLogo_Pic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PanelLogo_Pic.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelLogo_Pic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLogo_Pic.Image = My.Resources.logo
        Me.PanelLogo_Pic.Location = New System.Drawing.Point(0, 0)
        Me.PanelLogo_Pic.Name = "PanelLogo_Pic"
        Me.PanelLogo_Pic.Size = New System.Drawing.Size(253, 27)
        Me.PanelLogo_Pic.TabIndex = 0
        Me.PanelLogo_Pic.TabStop = False
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TreeView1.ForeColor = System.Drawing.Color.Black
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.DataImages
        Me.TreeView1.Indent = 24
        Me.TreeView1.ItemHeight = 20
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 43)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(273, 130)
        Me.TreeView1.TabIndex = 0
        Me.TreeView1.Visible = False
        Me.PanelGRP.BackColor = System.Drawing.Color.White
        Me.PanelGRP.Controls.Add(Me.GrpBezSort)
        Me.PanelGRP.Controls.Add(Me.PanelLeg)
        Me.PanelGRP.Controls.Add(Me.But_ESC)
        Me.PanelGRP.Controls.Add(Me.LabFilter)
        Me.PanelGRP.Controls.Add(Me.PanelToolV)
        Me.PanelGRP.Controls.Add(Me.ProPanel)
        Me.PanelGRP.Controls.Add(Me.LineTop)
        Me.PanelGRP.Controls.Add(Me.GrpText)
        Me.PanelGRP.Controls.Add(Me.GRPPicture)
        Me.PanelGRP.Controls.Add(Me.GRPBez01)
        Me.PanelGRP.Controls.Add(Me.ListGrpAll)
        Me.PanelGRP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGRP.ForeColor = System.Drawing.Color.Black
        Me.PanelGRP.Location = New System.Drawing.Point(0, 23)
        Me.PanelGRP.Name = "PanelGRP"
        Me.PanelGRP.Size = New System.Drawing.Size(502, 547)
        Me.PanelGRP.TabIndex = 8
        Me.PanelGRP.Visible = False
        Me.GrpBezSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpBezSort.AutoSize = True
        Me.GrpBezSort.ContextMenuStrip = Me.ContextP
        Me.GrpBezSort.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GrpBezSort.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpBezSort.ForeColor = System.Drawing.Color.Gray
        Me.GrpBezSort.Location = New System.Drawing.Point(477, 34)
        Me.GrpBezSort.Name = "GrpBezSort"
        Me.GrpBezSort.Size = New System.Drawing.Size(19, 13)
        Me.GrpBezSort.TabIndex = 11
        Me.GrpBezSort.Text = "    "
        Me.GrpBezSort.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ToolTippN.SetToolTip(Me.GrpBezSort, "Aktuelle Sortierung ...")
        Me.ContextP.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextP_Default, Me.ContextP_Sep1, Me.ContextP_Sort00, Me.ContextP_Sort01, Me.ContextP_Sort02, Me.ContextP_Sort03, Me.ContextP_Sort04, Me.ContextP_Sort05, Me.ContextP_Sort06, Me.ContextP_Sort07, Me.ContextP_Sort08, Me.ContextP_Sort09, Me.ContextP_Sort10, Me.ContextP_Sort11, Me.ContextP_Sort12, Me.ContextP_Sep2, Me.ContextP_SortT1, Me.ContextP_SortT2})
        Me.ContextP.Name = "Context"
        Me.ContextP.Size = New System.Drawing.Size(146, 368)
        Me.ContextP_Default.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextP_Default.Name = "ContextP_Default"
        Me.ContextP_Default.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Default.Text = "&Standard A-Z"
        Me.ContextP_Sep1.Name = "ContextP_Sep1"
        Me.ContextP_Sep1.Size = New System.Drawing.Size(142, 6)
        Me.ContextP_Sort00.Name = "ContextP_Sort00"
        Me.ContextP_Sort00.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort00.Text = "Feld0"
        Me.ContextP_Sort01.Name = "ContextP_Sort01"
        Me.ContextP_Sort01.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort01.Text = "Feld1"
        Me.ContextP_Sort02.Name = "ContextP_Sort02"
        Me.ContextP_Sort02.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort02.Text = "Feld2"
        Me.ContextP_Sort03.Name = "ContextP_Sort03"
        Me.ContextP_Sort03.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort03.Text = "Feld3"
        Me.ContextP_Sort04.Name = "ContextP_Sort04"
        Me.ContextP_Sort04.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort04.Text = "Feld4"
        Me.ContextP_Sort05.Name = "ContextP_Sort05"
        Me.ContextP_Sort05.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort05.Text = "Feld5"
        Me.ContextP_Sort06.Name = "ContextP_Sort06"
        Me.ContextP_Sort06.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort06.Text = "Feld6"
        Me.ContextP_Sort07.Name = "ContextP_Sort07"
        Me.ContextP_Sort07.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort07.Text = "Feld7"
        Me.ContextP_Sort08.Name = "ContextP_Sort08"
        Me.ContextP_Sort08.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort08.Text = "Feld8"
        Me.ContextP_Sort09.Name = "ContextP_Sort09"
        Me.ContextP_Sort09.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort09.Text = "Feld9"
        Me.ContextP_Sort10.Name = "ContextP_Sort10"
        Me.ContextP_Sort10.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort10.Text = "Feld10"
        Me.ContextP_Sort11.Name = "ContextP_Sort11"
        Me.ContextP_Sort11.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort11.Text = "Feld11"
        Me.ContextP_Sort12.Name = "ContextP_Sort12"
        Me.ContextP_Sort12.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_Sort12.Text = "Feld12"
        Me.ContextP_Sep2.Name = "ContextP_Sep2"
        Me.ContextP_Sep2.Size = New System.Drawing.Size(142, 6)
        Me.ContextP_SortT1.Name = "ContextP_SortT1"
        Me.ContextP_SortT1.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_SortT1.Text = "A&ufsteigend"
        Me.ContextP_SortT2.Name = "ContextP_SortT2"
        Me.ContextP_SortT2.Size = New System.Drawing.Size(145, 22)
        Me.ContextP_SortT2.Text = "A&bsteigend"
        Me.PanelLeg.BackColor = System.Drawing.Color.Ivory
        Me.PanelLeg.Controls.Add(Me.PanLeg_Pic12)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Lab12)
        Me.PanelLeg.Controls.Add(Me.PanLeg_Pic11)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Lab11)
        Me.PanelLeg.Controls.Add(Me.PanLeg_Pic10)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Lab10)
        Me.PanelLeg.Controls.Add(Me.PanLeg_Pic9)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Lab9)
        Me.PanelLeg.Controls.Add(Me.PanLeg_Pic8)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Lab8)
        Me.PanelLeg.Controls.Add(Me.PanLeg_Pic7)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Lab7)
        Me.PanelLeg.Controls.Add(Me.LabInfoAni)
        Me.PanelLeg.Controls.Add(Me.Bez10)
        Me.PanelLeg.Controls.Add(Me.PanLeg_Pic6)
        Me.PanelLeg.Controls.Add(Me.PanLeg_Pic5)
        Me.PanelLeg.Controls.Add(Me.PanLeg_Pic4)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Lab6)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Lab5)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Lab4)
        Me.PanelLeg.Location = New System.Drawing.Point(60, 100)
        Me.PanelLeg.Name = "PanelLeg"
        Me.PanelLeg.Size = New System.Drawing.Size(384, 222)
        Me.PanelLeg.TabIndex = 38
        Me.ToolTippN.SetToolTip(Me.PanelLeg, "Informationen ausblenden ...")
        Me.PanelLeg.Visible = False
        Me.PanLeg_Pic12.Image = My.Resources.grp_log
        Me.PanLeg_Pic12.Location = New System.Drawing.Point(18, 170)
        Me.PanLeg_Pic12.Name = "PanLeg_Pic12"
        Me.PanLeg_Pic12.Size = New System.Drawing.Size(15, 16)
        Me.PanLeg_Pic12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanLeg_Pic12.TabIndex = 42
        Me.PanLeg_Pic12.TabStop = False
        Me.PanelLeg_Lab12.AutoSize = True
        Me.PanelLeg_Lab12.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Lab12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Lab12.Location = New System.Drawing.Point(36, 171)
        Me.PanelLeg_Lab12.Name = "PanelLeg_Lab12"
        Me.PanelLeg_Lab12.Size = New System.Drawing.Size(195, 13)
        Me.PanelLeg_Lab12.TabIndex = 43
        Me.PanelLeg_Lab12.Text = "Datensatz enthält ein verknüpftes Login"
        Me.ToolTippN.SetToolTip(Me.PanelLeg_Lab12, "Informationen ausblenden ...")
        Me.PanLeg_Pic11.Image = My.Resources.grp_tags
        Me.PanLeg_Pic11.Location = New System.Drawing.Point(14, 150)
        Me.PanLeg_Pic11.Name = "PanLeg_Pic11"
        Me.PanLeg_Pic11.Size = New System.Drawing.Size(16, 16)
        Me.PanLeg_Pic11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanLeg_Pic11.TabIndex = 40
        Me.PanLeg_Pic11.TabStop = False
        Me.PanelLeg_Lab11.AutoSize = True
        Me.PanelLeg_Lab11.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Lab11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Lab11.Location = New System.Drawing.Point(36, 154)
        Me.PanelLeg_Lab11.Name = "PanelLeg_Lab11"
        Me.PanelLeg_Lab11.Size = New System.Drawing.Size(127, 13)
        Me.PanelLeg_Lab11.TabIndex = 41
        Me.PanelLeg_Lab11.Text = "Datensatz enthält ""Tags"""
        Me.ToolTippN.SetToolTip(Me.PanelLeg_Lab11, "Informationen ausblenden ...")
        Me.PanLeg_Pic10.Image = My.Resources.fav_16b
        Me.PanLeg_Pic10.Location = New System.Drawing.Point(18, 70)
        Me.PanLeg_Pic10.Name = "PanLeg_Pic10"
        Me.PanLeg_Pic10.Size = New System.Drawing.Size(16, 16)
        Me.PanLeg_Pic10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanLeg_Pic10.TabIndex = 38
        Me.PanLeg_Pic10.TabStop = False
        Me.PanelLeg_Lab10.AutoSize = True
        Me.PanelLeg_Lab10.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Lab10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Lab10.Location = New System.Drawing.Point(36, 70)
        Me.PanelLeg_Lab10.Name = "PanelLeg_Lab10"
        Me.PanelLeg_Lab10.Size = New System.Drawing.Size(178, 13)
        Me.PanelLeg_Lab10.TabIndex = 39
        Me.PanelLeg_Lab10.Text = "Datensatz wurde als Favorit markiert"
        Me.ToolTippN.SetToolTip(Me.PanelLeg_Lab10, "Informationen ausblenden ...")
        Me.PanLeg_Pic9.Image = My.Resources.fileedit_18
        Me.PanLeg_Pic9.Location = New System.Drawing.Point(18, 50)
        Me.PanLeg_Pic9.Name = "PanLeg_Pic9"
        Me.PanLeg_Pic9.Size = New System.Drawing.Size(16, 16)
        Me.PanLeg_Pic9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanLeg_Pic9.TabIndex = 36
        Me.PanLeg_Pic9.TabStop = False
        Me.PanelLeg_Lab9.AutoSize = True
        Me.PanelLeg_Lab9.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Lab9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Lab9.Location = New System.Drawing.Point(36, 50)
        Me.PanelLeg_Lab9.Name = "PanelLeg_Lab9"
        Me.PanelLeg_Lab9.Size = New System.Drawing.Size(132, 13)
        Me.PanelLeg_Lab9.TabIndex = 37
        Me.PanelLeg_Lab9.Text = "Datensatz wurde geändert"
        Me.ToolTippN.SetToolTip(Me.PanelLeg_Lab9, "Informationen ausblenden ...")
        Me.PanLeg_Pic8.Image = My.Resources.fileopen_18
        Me.PanLeg_Pic8.Location = New System.Drawing.Point(18, 30)
        Me.PanLeg_Pic8.Name = "PanLeg_Pic8"
        Me.PanLeg_Pic8.Size = New System.Drawing.Size(16, 16)
        Me.PanLeg_Pic8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanLeg_Pic8.TabIndex = 34
        Me.PanLeg_Pic8.TabStop = False
        Me.PanelLeg_Lab8.AutoSize = True
        Me.PanelLeg_Lab8.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Lab8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Lab8.Location = New System.Drawing.Point(36, 30)
        Me.PanelLeg_Lab8.Name = "PanelLeg_Lab8"
        Me.PanelLeg_Lab8.Size = New System.Drawing.Size(129, 13)
        Me.PanelLeg_Lab8.TabIndex = 35
        Me.PanelLeg_Lab8.Text = "Datensatz wurde geöffnet"
        Me.ToolTippN.SetToolTip(Me.PanelLeg_Lab8, "Informationen ausblenden ...")
        Me.PanLeg_Pic7.Image = CType(resources.GetObject("PanLeg_Pic7.Image"), System.Drawing.Image)
        Me.PanLeg_Pic7.Location = New System.Drawing.Point(16, 187)
        Me.PanLeg_Pic7.Name = "PanLeg_Pic7"
        Me.PanLeg_Pic7.Size = New System.Drawing.Size(16, 16)
        Me.PanLeg_Pic7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanLeg_Pic7.TabIndex = 32
        Me.PanLeg_Pic7.TabStop = False
        Me.PanelLeg_Lab7.AutoSize = True
        Me.PanelLeg_Lab7.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Lab7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Lab7.Location = New System.Drawing.Point(36, 188)
        Me.PanelLeg_Lab7.Name = "PanelLeg_Lab7"
        Me.PanelLeg_Lab7.Size = New System.Drawing.Size(185, 13)
        Me.PanelLeg_Lab7.TabIndex = 33
        Me.PanelLeg_Lab7.Text = "Datensatz befindet sich im Papierkorb"
        Me.ToolTippN.SetToolTip(Me.PanelLeg_Lab7, "Informationen ausblenden ...")
        Me.LabInfoAni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabInfoAni.Image = My.Resources.dat_left_info16_full
        Me.LabInfoAni.Location = New System.Drawing.Point(359, 5)
        Me.LabInfoAni.Name = "LabInfoAni"
        Me.LabInfoAni.Size = New System.Drawing.Size(16, 16)
        Me.LabInfoAni.TabIndex = 31
        Me.ToolTippN.SetToolTip(Me.LabInfoAni, "Informationen ausblenden ...")
        Me.Bez10.AutoSize = True
        Me.Bez10.BackColor = System.Drawing.Color.Transparent
        Me.Bez10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez10.Location = New System.Drawing.Point(14, 8)
        Me.Bez10.Name = "Bez10"
        Me.Bez10.Size = New System.Drawing.Size(156, 13)
        Me.Bez10.TabIndex = 30
        Me.Bez10.Text = "Symbole und deren Bedeutung:"
        Me.PanLeg_Pic6.Image = My.Resources.grp_folder_16
        Me.PanLeg_Pic6.Location = New System.Drawing.Point(17, 119)
        Me.PanLeg_Pic6.Name = "PanLeg_Pic6"
        Me.PanLeg_Pic6.Size = New System.Drawing.Size(16, 16)
        Me.PanLeg_Pic6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanLeg_Pic6.TabIndex = 28
        Me.PanLeg_Pic6.TabStop = False
        Me.PanLeg_Pic5.Image = CType(resources.GetObject("PanLeg_Pic5.Image"), System.Drawing.Image)
        Me.PanLeg_Pic5.Location = New System.Drawing.Point(17, 102)
        Me.PanLeg_Pic5.Name = "PanLeg_Pic5"
        Me.PanLeg_Pic5.Size = New System.Drawing.Size(16, 16)
        Me.PanLeg_Pic5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanLeg_Pic5.TabIndex = 26
        Me.PanLeg_Pic5.TabStop = False
        Me.PanLeg_Pic4.Image = My.Resources.grp_bem_16
        Me.PanLeg_Pic4.Location = New System.Drawing.Point(17, 136)
        Me.PanLeg_Pic4.Name = "PanLeg_Pic4"
        Me.PanLeg_Pic4.Size = New System.Drawing.Size(16, 16)
        Me.PanLeg_Pic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanLeg_Pic4.TabIndex = 24
        Me.PanLeg_Pic4.TabStop = False
        Me.PanelLeg_Lab6.AutoSize = True
        Me.PanelLeg_Lab6.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Lab6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Lab6.Location = New System.Drawing.Point(36, 120)
        Me.PanelLeg_Lab6.Name = "PanelLeg_Lab6"
        Me.PanelLeg_Lab6.Size = New System.Drawing.Size(313, 13)
        Me.PanelLeg_Lab6.TabIndex = 29
        Me.PanelLeg_Lab6.Text = "Datensatz enthält einen Link zu einem Ordner auf Ihrer Festplatte"
        Me.ToolTippN.SetToolTip(Me.PanelLeg_Lab6, "Informationen ausblenden ...")
        Me.PanelLeg_Lab5.AutoSize = True
        Me.PanelLeg_Lab5.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Lab5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Lab5.Location = New System.Drawing.Point(36, 103)
        Me.PanelLeg_Lab5.Name = "PanelLeg_Lab5"
        Me.PanelLeg_Lab5.Size = New System.Drawing.Size(237, 13)
        Me.PanelLeg_Lab5.TabIndex = 27
        Me.PanelLeg_Lab5.Text = "Datensatz enthält Links zu anderen Datensätzen"
        Me.ToolTippN.SetToolTip(Me.PanelLeg_Lab5, "Informationen ausblenden ...")
        Me.PanelLeg_Lab4.AutoSize = True
        Me.PanelLeg_Lab4.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Lab4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Lab4.Location = New System.Drawing.Point(36, 137)
        Me.PanelLeg_Lab4.Name = "PanelLeg_Lab4"
        Me.PanelLeg_Lab4.Size = New System.Drawing.Size(170, 13)
        Me.PanelLeg_Lab4.TabIndex = 25
        Me.PanelLeg_Lab4.Text = "Datensatz enthält eine Bemerkung"
        Me.ToolTippN.SetToolTip(Me.PanelLeg_Lab4, "Informationen ausblenden ...")
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.BorderSize = 0
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.Location = New System.Drawing.Point(422, 4)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(74, 23)
        Me.But_ESC.TabIndex = 41
        Me.But_ESC.Text = "Abbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        Me.But_ESC.Visible = False
        Me.LabFilter.AutoSize = True
        Me.LabFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFilter.ForeColor = System.Drawing.Color.DarkRed
        Me.LabFilter.Location = New System.Drawing.Point(123, 7)
        Me.LabFilter.Name = "LabFilter"
        Me.LabFilter.Size = New System.Drawing.Size(77, 18)
        Me.LabFilter.TabIndex = 40
        Me.LabFilter.Text = "Filter aktiv!"
        Me.ToolTippN.SetToolTip(Me.LabFilter, "Filter deaktivieren ...")
        Me.LabFilter.Visible = False
        Me.PanelToolV.Controls.Add(Me.ToolV)
        Me.PanelToolV.Controls.Add(Me.LineBottom)
        Me.PanelToolV.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelToolV.Location = New System.Drawing.Point(0, 522)
        Me.PanelToolV.Name = "PanelToolV"
        Me.PanelToolV.Size = New System.Drawing.Size(502, 25)
        Me.PanelToolV.TabIndex = 39
        Me.ToolV.BackColor = System.Drawing.Color.Transparent
        Me.ToolV.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolV.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolV_View_Details, Me.ToolV_View_Liste, Me.ToolV_FotoSize, Me.ToolV_View_LargeIcon, Me.ToolV_View_Kachel, Me.ToolStripLabel2, Me.ToolV_CoFilter, Me.ToolV_BezOnFilter, Me.ToolV_FilterDel, Me.ToolV_BezFilter, Me.ToolStripSeparator2, Me.ToolV_Tags})
        Me.ToolV.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolV.Location = New System.Drawing.Point(0, 1)
        Me.ToolV.Name = "ToolV"
        Me.ToolV.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolV.Size = New System.Drawing.Size(502, 25)
        Me.ToolV.TabIndex = 13
        Me.ToolV.Text = "ToolStrip1"
        Me.ToolV_View_Details.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolV_View_Details.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolV_View_Details.Image = My.Resources.view4_16
        Me.ToolV_View_Details.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolV_View_Details.Name = "ToolV_View_Details"
        Me.ToolV_View_Details.Size = New System.Drawing.Size(23, 22)
        Me.ToolV_View_Details.Text = "Detailansicht anzeigen ..."
        Me.ToolV_View_Details.ToolTipText = "Zur Detailsansicht wechseln ..."
        Me.ToolV_View_Liste.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolV_View_Liste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolV_View_Liste.Image = My.Resources.view2_16
        Me.ToolV_View_Liste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolV_View_Liste.Name = "ToolV_View_Liste"
        Me.ToolV_View_Liste.Size = New System.Drawing.Size(23, 22)
        Me.ToolV_View_Liste.Text = "Listenansicht anzeigen ..."
        Me.ToolV_View_Liste.ToolTipText = "Zur Listenansicht wechseln ..."
        Me.ToolV_FotoSize.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolV_FotoSize.BackColor = System.Drawing.Color.White
        Me.ToolV_FotoSize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolV_FotoSize.Image = My.Resources.viewsize
        Me.ToolV_FotoSize.Name = "ToolV_FotoSize"
        Me.ToolV_FotoSize.Size = New System.Drawing.Size(23, 22)
        Me.ToolV_FotoSize.Text = "     "
        Me.ToolV_FotoSize.ToolTipText = "Fotogröße ändern ..."
        Me.ToolV_View_LargeIcon.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolV_View_LargeIcon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolV_View_LargeIcon.Image = My.Resources.view1_16
        Me.ToolV_View_LargeIcon.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolV_View_LargeIcon.Name = "ToolV_View_LargeIcon"
        Me.ToolV_View_LargeIcon.Size = New System.Drawing.Size(23, 22)
        Me.ToolV_View_LargeIcon.Text = "Foto"
        Me.ToolV_View_LargeIcon.ToolTipText = "Fotoansicht anzeigen ..."
        Me.ToolV_View_Kachel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolV_View_Kachel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolV_View_Kachel.Image = My.Resources.view_all
        Me.ToolV_View_Kachel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolV_View_Kachel.Name = "ToolV_View_Kachel"
        Me.ToolV_View_Kachel.Size = New System.Drawing.Size(23, 22)
        Me.ToolV_View_Kachel.Text = "Kachel"
        Me.ToolV_View_Kachel.ToolTipText = "Kachelansicht anzeigen ..."
        Me.ToolStripLabel2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(13, 22)
        Me.ToolStripLabel2.Text = "  "
        Me.ToolV_CoFilter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolV_CoFilter.DropDownWidth = 120
        Me.ToolV_CoFilter.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolV_CoFilter.Name = "ToolV_CoFilter"
        Me.ToolV_CoFilter.Size = New System.Drawing.Size(140, 25)
        Me.ToolV_CoFilter.ToolTipText = "Filter auswählen ..."
        Me.ToolV_BezOnFilter.ActiveLinkColor = System.Drawing.Color.Red
        Me.ToolV_BezOnFilter.ForeColor = System.Drawing.Color.DarkRed
        Me.ToolV_BezOnFilter.Name = "ToolV_BezOnFilter"
        Me.ToolV_BezOnFilter.Size = New System.Drawing.Size(64, 22)
        Me.ToolV_BezOnFilter.Text = "Filter aktiv!"
        Me.ToolV_BezOnFilter.ToolTipText = "Aktiver Filter ..."
        Me.ToolV_FilterDel.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolV_FilterDel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolV_FilterDel.Image = CType(resources.GetObject("ToolV_FilterDel.Image"), System.Drawing.Image)
        Me.ToolV_FilterDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolV_FilterDel.Name = "ToolV_FilterDel"
        Me.ToolV_FilterDel.Size = New System.Drawing.Size(23, 22)
        Me.ToolV_FilterDel.Text = "ToolStripButton1"
        Me.ToolV_FilterDel.ToolTipText = "Aktuellen Filter deaktivieren ..."
        Me.ToolV_FilterDel.Visible = False
        Me.ToolV_BezFilter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolV_BezFilter.Name = "ToolV_BezFilter"
        Me.ToolV_BezFilter.Size = New System.Drawing.Size(36, 22)
        Me.ToolV_BezFilter.Text = "Filter:"
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        Me.ToolV_Tags.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolV_Tags.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolV_Tags.Image = My.Resources.tags_16
        Me.ToolV_Tags.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolV_Tags.Name = "ToolV_Tags"
        Me.ToolV_Tags.Size = New System.Drawing.Size(23, 22)
        Me.ToolV_Tags.Text = "Schnellauswahl für Filter ""Tags"" ..."
        Me.ToolV_Tags.ToolTipText = "Schnellauswahl für Filter ""Tags"" ..." & vbCrLf & "(Vorhandene Tags in der Datenbank)"
        Me.ToolV_Tags.Visible = False
        Me.LineBottom.BackColor = System.Drawing.Color.LightGray
        Me.LineBottom.Dock = System.Windows.Forms.DockStyle.Top
        Me.LineBottom.Location = New System.Drawing.Point(0, 0)
        Me.LineBottom.Name = "LineBottom"
        Me.LineBottom.Size = New System.Drawing.Size(502, 1)
        Me.LineBottom.TabIndex = 26
        Me.ProPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ProPanel.Controls.Add(Me.ProLab)
        Me.ProPanel.Location = New System.Drawing.Point(0, 54)
        Me.ProPanel.Name = "ProPanel"
        Me.ProPanel.Size = New System.Drawing.Size(502, 2)
        Me.ProPanel.TabIndex = 28
        Me.ProPanel.Visible = False
        Me.ProLab.BackColor = System.Drawing.Color.Gray
        Me.ProLab.ForeColor = System.Drawing.Color.Black
        Me.ProLab.Location = New System.Drawing.Point(-50, -6)
        Me.ProLab.Name = "ProLab"
        Me.ProLab.Size = New System.Drawing.Size(18, 23)
        Me.ProLab.TabIndex = 1
        Me.LineTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineTop.BackColor = System.Drawing.Color.LightGray
        Me.LineTop.Location = New System.Drawing.Point(0, 54)
        Me.LineTop.Name = "LineTop"
        Me.LineTop.Size = New System.Drawing.Size(502, 3)
        Me.LineTop.TabIndex = 27
        Me.GrpText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpText.AutoSize = True
        Me.GrpText.ContextMenuStrip = Me.ContextG
        Me.GrpText.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpText.Location = New System.Drawing.Point(31, 5)
        Me.GrpText.Name = "GrpText"
        Me.GrpText.Size = New System.Drawing.Size(24, 20)
        Me.GrpText.TabIndex = 24
        Me.GrpText.Text = "   "
        Me.GrpText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTippN.SetToolTip(Me.GrpText, "Name der Gruppe ...")
        Me.ContextG.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextG_New, Me.ContextG_All, Me.ContextG_Sep1, Me.ContextG_GRP_Color, Me.ContextG_Sep2, Me.ContextG_GRP_New, Me.ContextG_GRP_Rename, Me.ContextG_GRP_Move, Me.ContextG_GRP_Print, Me.ContextG_Sep11, Me.ContextG_Empty, Me.ContextG_GRP_Delete_Trash, Me.ContextG_GRP_Delete, Me.ContextG_Sep3, Me.ContextG_TreeClose, Me.ContextG_TreeOpen, Me.ContextG_Sep4, Me.ContextG_Sort, Me.ContextG_View, Me.ContextG_Foto, Me.ContextG_STA_ColorSep, Me.ContextG_STA_Color})
        Me.ContextG.Name = "ContextG"
        Me.ContextG.Size = New System.Drawing.Size(256, 392)
        Me.ContextG_New.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextG_New.Image = CType(resources.GetObject("ContextG_New.Image"), System.Drawing.Image)
        Me.ContextG_New.Name = "ContextG_New"
        Me.ContextG_New.ShortcutKeyDisplayString = "Strg+N"
        Me.ContextG_New.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_New.Text = "&Neuen Datensatz erstellen"
        Me.ContextG_All.Name = "ContextG_All"
        Me.ContextG_All.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_All.Text = "Menü &einblenden"
        Me.ContextG_Sep1.Name = "ContextG_Sep1"
        Me.ContextG_Sep1.Size = New System.Drawing.Size(252, 6)
        Me.ContextG_GRP_Color.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextG_GRP_Neutral, Me.ContextG_GRP_Red, Me.ContextG_GRP_Yellow, Me.ContextG_GRP_Green, Me.ContextG_GRP_Orange, Me.ContextG_GRP_Violett, Me.ContextG_GRP_Blau, Me.ContextG_GRP_Eisblau, Me.ContextG_GRP_Beige})
        Me.ContextG_GRP_Color.Image = CType(resources.GetObject("ContextG_GRP_Color.Image"), System.Drawing.Image)
        Me.ContextG_GRP_Color.Name = "ContextG_GRP_Color"
        Me.ContextG_GRP_Color.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_GRP_Color.Text = "&Gruppenfarbe"
        Me.ContextG_GRP_Neutral.Name = "ContextG_GRP_Neutral"
        Me.ContextG_GRP_Neutral.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_GRP_Neutral.Text = "&Neutral"
        Me.ContextG_GRP_Red.Name = "ContextG_GRP_Red"
        Me.ContextG_GRP_Red.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_GRP_Red.Text = "&Rot"
        Me.ContextG_GRP_Yellow.Name = "ContextG_GRP_Yellow"
        Me.ContextG_GRP_Yellow.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_GRP_Yellow.Text = "&Gelb"
        Me.ContextG_GRP_Green.Name = "ContextG_GRP_Green"
        Me.ContextG_GRP_Green.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_GRP_Green.Text = "Gr&ün"
        Me.ContextG_GRP_Orange.Name = "ContextG_GRP_Orange"
        Me.ContextG_GRP_Orange.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_GRP_Orange.Text = "&Orange"
        Me.ContextG_GRP_Violett.Name = "ContextG_GRP_Violett"
        Me.ContextG_GRP_Violett.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_GRP_Violett.Text = "&Violett"
        Me.ContextG_GRP_Blau.Name = "ContextG_GRP_Blau"
        Me.ContextG_GRP_Blau.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_GRP_Blau.Text = "&Blau"
        Me.ContextG_GRP_Eisblau.Name = "ContextG_GRP_Eisblau"
        Me.ContextG_GRP_Eisblau.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_GRP_Eisblau.Text = "&Eisblau"
        Me.ContextG_GRP_Beige.Name = "ContextG_GRP_Beige"
        Me.ContextG_GRP_Beige.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_GRP_Beige.Text = "Be&ige"
        Me.ContextG_Sep2.Name = "ContextG_Sep2"
        Me.ContextG_Sep2.Size = New System.Drawing.Size(252, 6)
        Me.ContextG_GRP_New.Image = My.Resources.file_new_grey
        Me.ContextG_GRP_New.Name = "ContextG_GRP_New"
        Me.ContextG_GRP_New.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_GRP_New.Text = "Gruppe ers&tellen"
        Me.ContextG_GRP_Rename.Image = My.Resources.rename
        Me.ContextG_GRP_Rename.Name = "ContextG_GRP_Rename"
        Me.ContextG_GRP_Rename.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_GRP_Rename.Text = "U&mbenennen"
        Me.ContextG_GRP_Move.Image = CType(resources.GetObject("ContextG_GRP_Move.Image"), System.Drawing.Image)
        Me.ContextG_GRP_Move.Name = "ContextG_GRP_Move"
        Me.ContextG_GRP_Move.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_GRP_Move.Text = "&Verschieben"
        Me.ContextG_GRP_Print.Image = My.Resources.print_16_white
        Me.ContextG_GRP_Print.Name = "ContextG_GRP_Print"
        Me.ContextG_GRP_Print.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_GRP_Print.Text = "&Drucken"
        Me.ContextG_Sep11.Name = "ContextG_Sep11"
        Me.ContextG_Sep11.Size = New System.Drawing.Size(252, 6)
        Me.ContextG_Empty.Image = My.Resources.trash_empty
        Me.ContextG_Empty.Name = "ContextG_Empty"
        Me.ContextG_Empty.ShortcutKeyDisplayString = "Strg+L"
        Me.ContextG_Empty.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_Empty.Text = "Papierkorb &leeren"
        Me.ContextG_GRP_Delete_Trash.Image = My.Resources.trash_del_white
        Me.ContextG_GRP_Delete_Trash.Name = "ContextG_GRP_Delete_Trash"
        Me.ContextG_GRP_Delete_Trash.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_GRP_Delete_Trash.Text = "In den &Papierkorb verschieben"
        Me.ContextG_GRP_Delete.Image = My.Resources.delete_16
        Me.ContextG_GRP_Delete.Name = "ContextG_GRP_Delete"
        Me.ContextG_GRP_Delete.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_GRP_Delete.Text = "&Löschen"
        Me.ContextG_Sep3.Name = "ContextG_Sep3"
        Me.ContextG_Sep3.Size = New System.Drawing.Size(252, 6)
        Me.ContextG_TreeClose.Image = CType(resources.GetObject("ContextG_TreeClose.Image"), System.Drawing.Image)
        Me.ContextG_TreeClose.Name = "ContextG_TreeClose"
        Me.ContextG_TreeClose.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_TreeClose.Text = "Struktur &reduzieren"
        Me.ContextG_TreeOpen.Image = CType(resources.GetObject("ContextG_TreeOpen.Image"), System.Drawing.Image)
        Me.ContextG_TreeOpen.Name = "ContextG_TreeOpen"
        Me.ContextG_TreeOpen.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_TreeOpen.Text = "Struktur er&weitern"
        Me.ContextG_Sep4.Name = "ContextG_Sep4"
        Me.ContextG_Sep4.Size = New System.Drawing.Size(252, 6)
        Me.ContextG_Sort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextG_Default, Me.ContextG_Sort00, Me.ContextG_Sort01, Me.ContextG_Sort02, Me.ContextG_Sort03, Me.ContextG_Sort04, Me.ContextG_Sort05, Me.ContextG_Sort06, Me.ContextG_Sort07, Me.ContextG_Sort08, Me.ContextG_Sort09, Me.ContextG_Sort10, Me.ContextG_Sort11, Me.ContextG_Sort12, Me.ContextG_SortT1, Me.ContextG_SortT2})
        Me.ContextG_Sort.Name = "ContextG_Sort"
        Me.ContextG_Sort.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_Sort.Text = "Sortieren &nach"
        Me.ContextG_Default.Name = "ContextG_Default"
        Me.ContextG_Default.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Default.Text = "&Standard A-Z"
        Me.ContextG_Sort00.Name = "ContextG_Sort00"
        Me.ContextG_Sort00.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort00.Text = "Feld 0"
        Me.ContextG_Sort01.Name = "ContextG_Sort01"
        Me.ContextG_Sort01.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort01.Text = "Feld 1"
        Me.ContextG_Sort02.Name = "ContextG_Sort02"
        Me.ContextG_Sort02.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort02.Text = "Feld 2"
        Me.ContextG_Sort03.Name = "ContextG_Sort03"
        Me.ContextG_Sort03.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort03.Text = "Feld 3"
        Me.ContextG_Sort04.Name = "ContextG_Sort04"
        Me.ContextG_Sort04.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort04.Text = "Feld 4"
        Me.ContextG_Sort05.Name = "ContextG_Sort05"
        Me.ContextG_Sort05.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort05.Text = "Feld 5"
        Me.ContextG_Sort06.Name = "ContextG_Sort06"
        Me.ContextG_Sort06.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort06.Text = "Feld 6"
        Me.ContextG_Sort07.Name = "ContextG_Sort07"
        Me.ContextG_Sort07.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort07.Text = "Feld 7"
        Me.ContextG_Sort08.Name = "ContextG_Sort08"
        Me.ContextG_Sort08.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort08.Text = "Feld 8"
        Me.ContextG_Sort09.Name = "ContextG_Sort09"
        Me.ContextG_Sort09.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort09.Text = "Feld 9"
        Me.ContextG_Sort10.Name = "ContextG_Sort10"
        Me.ContextG_Sort10.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort10.Text = "Feld 10"
        Me.ContextG_Sort11.Name = "ContextG_Sort11"
        Me.ContextG_Sort11.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort11.Text = "Feld 11"
        Me.ContextG_Sort12.Name = "ContextG_Sort12"
        Me.ContextG_Sort12.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_Sort12.Text = "Feld 12"
        Me.ContextG_SortT1.Name = "ContextG_SortT1"
        Me.ContextG_SortT1.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_SortT1.Text = "Aufsteigend"
        Me.ContextG_SortT2.Name = "ContextG_SortT2"
        Me.ContextG_SortT2.Size = New System.Drawing.Size(144, 22)
        Me.ContextG_SortT2.Text = "Absteigend"
        Me.ContextG_View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextG_View_Details, Me.ContextG_View_List, Me.ContextG_View_Icon, Me.ContextG_View_Tile})
        Me.ContextG_View.Image = My.Resources.view2_16
        Me.ContextG_View.Name = "ContextG_View"
        Me.ContextG_View.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_View.Text = "An&sicht"
        Me.ContextG_View_Details.Name = "ContextG_View_Details"
        Me.ContextG_View_Details.Size = New System.Drawing.Size(116, 22)
        Me.ContextG_View_Details.Text = "&Details"
        Me.ContextG_View_List.Name = "ContextG_View_List"
        Me.ContextG_View_List.Size = New System.Drawing.Size(116, 22)
        Me.ContextG_View_List.Text = "&Liste"
        Me.ContextG_View_Icon.Name = "ContextG_View_Icon"
        Me.ContextG_View_Icon.Size = New System.Drawing.Size(116, 22)
        Me.ContextG_View_Icon.Text = "&Foto"
        Me.ContextG_View_Tile.Name = "ContextG_View_Tile"
        Me.ContextG_View_Tile.Size = New System.Drawing.Size(116, 22)
        Me.ContextG_View_Tile.Text = "&Kacheln"
        Me.ContextG_Foto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextG_Foto_096, Me.ContextG_Foto_128, Me.ContextG_Foto_192, Me.ContextG_Foto_256})
        Me.ContextG_Foto.Image = CType(resources.GetObject("ContextG_Foto.Image"), System.Drawing.Image)
        Me.ContextG_Foto.Name = "ContextG_Foto"
        Me.ContextG_Foto.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_Foto.Text = "&Fotogröße"
        Me.ContextG_Foto_096.Name = "ContextG_Foto_096"
        Me.ContextG_Foto_096.Size = New System.Drawing.Size(121, 22)
        Me.ContextG_Foto_096.Text = "&Klein"
        Me.ContextG_Foto_128.Name = "ContextG_Foto_128"
        Me.ContextG_Foto_128.Size = New System.Drawing.Size(121, 22)
        Me.ContextG_Foto_128.Text = "&Standard"
        Me.ContextG_Foto_192.Name = "ContextG_Foto_192"
        Me.ContextG_Foto_192.Size = New System.Drawing.Size(121, 22)
        Me.ContextG_Foto_192.Text = "&Groß"
        Me.ContextG_Foto_256.Name = "ContextG_Foto_256"
        Me.ContextG_Foto_256.Size = New System.Drawing.Size(121, 22)
        Me.ContextG_Foto_256.Text = "&Maximal"
        Me.ContextG_STA_ColorSep.Name = "ContextG_STA_ColorSep"
        Me.ContextG_STA_ColorSep.Size = New System.Drawing.Size(252, 6)
        Me.ContextG_STA_Color.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextG_STA_Neutral, Me.ContextG_STA_Red, Me.ContextG_STA_Yellow, Me.ContextG_STA_Green, Me.ContextG_STA_Orange, Me.ContextG_STA_Violett, Me.ContextG_STA_Blau, Me.ContextG_STA_Eisblau, Me.ContextG_STA_Beige})
        Me.ContextG_STA_Color.Image = My.Resources.sta_color
        Me.ContextG_STA_Color.Name = "ContextG_STA_Color"
        Me.ContextG_STA_Color.Size = New System.Drawing.Size(255, 22)
        Me.ContextG_STA_Color.Text = "&Status aller Datensätze (Gruppe)"
        Me.ContextG_STA_Neutral.Name = "ContextG_STA_Neutral"
        Me.ContextG_STA_Neutral.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_STA_Neutral.Text = "&Neutral"
        Me.ContextG_STA_Red.Name = "ContextG_STA_Red"
        Me.ContextG_STA_Red.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_STA_Red.Text = "&Rot"
        Me.ContextG_STA_Yellow.Name = "ContextG_STA_Yellow"
        Me.ContextG_STA_Yellow.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_STA_Yellow.Text = "&Gelb"
        Me.ContextG_STA_Green.Name = "ContextG_STA_Green"
        Me.ContextG_STA_Green.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_STA_Green.Text = "Gr&ün"
        Me.ContextG_STA_Orange.Name = "ContextG_STA_Orange"
        Me.ContextG_STA_Orange.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_STA_Orange.Text = "&Orange"
        Me.ContextG_STA_Violett.Name = "ContextG_STA_Violett"
        Me.ContextG_STA_Violett.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_STA_Violett.Text = "&Violett"
        Me.ContextG_STA_Blau.Name = "ContextG_STA_Blau"
        Me.ContextG_STA_Blau.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_STA_Blau.Text = "&Blau"
        Me.ContextG_STA_Eisblau.Name = "ContextG_STA_Eisblau"
        Me.ContextG_STA_Eisblau.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_STA_Eisblau.Text = "&Eisblau"
        Me.ContextG_STA_Beige.Name = "ContextG_STA_Beige"
        Me.ContextG_STA_Beige.Size = New System.Drawing.Size(113, 22)
        Me.ContextG_STA_Beige.Text = "&Beige"
        Me.GRPPicture.ContextMenuStrip = Me.ContextG
        Me.GRPPicture.Image = CType(resources.GetObject("GRPPicture.Image"), System.Drawing.Image)
        Me.GRPPicture.Location = New System.Drawing.Point(3, 5)
        Me.GRPPicture.Name = "GRPPicture"
        Me.GRPPicture.Size = New System.Drawing.Size(24, 24)
        Me.GRPPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GRPPicture.TabIndex = 0
        Me.GRPPicture.TabStop = False
        Me.ToolTippN.SetToolTip(Me.GRPPicture, "Symbol der Gruppe ...")
        Me.GRPBez01.AutoSize = True
        Me.GRPBez01.ContextMenuStrip = Me.ContextG
        Me.GRPBez01.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRPBez01.Location = New System.Drawing.Point(3, 34)
        Me.GRPBez01.Name = "GRPBez01"
        Me.GRPBez01.Size = New System.Drawing.Size(16, 13)
        Me.GRPBez01.TabIndex = 3
        Me.GRPBez01.Text = "   "
        Me.ListGrpAll.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListGrpAll.BackColor = System.Drawing.Color.White
        Me.ListGrpAll.BackgroundImageTiled = True
        Me.ListGrpAll.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListGrpAll.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColGrpAll0, Me.ColGrpAll1, Me.ColGrpAll2, Me.ColGrpAll3, Me.ColGrpAll4, Me.ColGrpAll5, Me.ColGrpAll6, Me.ColGrpAll7, Me.ColGrpAll8, Me.ColGrpAll9, Me.ColGrpAll10, Me.ColGrpAll11, Me.ColGrpAll12, Me.ColGrpAll13})
        Me.ListGrpAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListGrpAll.ForeColor = System.Drawing.Color.Black
        Me.ListGrpAll.FullRowSelect = True
        Me.ListGrpAll.GridLines = True
        Me.ListGrpAll.HideSelection = False
        Me.ListGrpAll.LabelEdit = True
        Me.ListGrpAll.LargeImageList = Me.DataImagesBig
        Me.ListGrpAll.Location = New System.Drawing.Point(3, 56)
        Me.ListGrpAll.Name = "ListGrpAll"
        Me.ListGrpAll.ShowGroups = False
        Me.ListGrpAll.ShowItemToolTips = True
        Me.ListGrpAll.Size = New System.Drawing.Size(498, 466)
        Me.ListGrpAll.SmallImageList = Me.DataImages
        Me.ListGrpAll.TabIndex = 0
        Me.ListGrpAll.Tag = " "
    End Sub
End Class
