Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ListGrpAll.UseCompatibleStateImageBehavior = False
        Me.ListGrpAll.View = System.Windows.Forms.View.Details
        Me.ColGrpAll0.Text = "Datensatz:"
        Me.ColGrpAll0.Width = 300
        Me.ColGrpAll1.Text = "Zusatz1:"
        Me.ColGrpAll2.Text = "Zusatz2:"
        Me.ColGrpAll2.Width = 0
        Me.ColGrpAll3.Text = "Zusatz3:"
        Me.ColGrpAll3.Width = 0
        Me.ColGrpAll4.Text = "Zusatz4:"
        Me.ColGrpAll4.Width = 0
        Me.ColGrpAll5.Text = "Zusatz5:"
        Me.ColGrpAll5.Width = 0
        Me.ColGrpAll6.Text = "Zusatz6:"
        Me.ColGrpAll6.Width = 0
        Me.ColGrpAll7.Text = "Geburtstag:"
        Me.ColGrpAll7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColGrpAll7.Width = 0
        Me.ColGrpAll8.Text = "Alter:"
        Me.ColGrpAll8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColGrpAll8.Width = 0
        Me.ColGrpAll9.Text = "Geändert:"
        Me.ColGrpAll9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColGrpAll9.Width = 0
        Me.ColGrpAll10.Text = "Erstellt:"
        Me.ColGrpAll10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColGrpAll10.Width = 0
        Me.ColGrpAll11.Text = "Ordner:"
        Me.ColGrpAll12.Text = "Bytes:"
        Me.ColGrpAll12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColGrpAll12.Width = 0
        Me.ColGrpAll13.Text = " "
        Me.ColGrpAll13.Width = 0
        Me.DataImagesBig.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataImagesBig.ImageSize = New System.Drawing.Size(256, 256)
        Me.DataImagesBig.TransparentColor = System.Drawing.Color.Transparent
        Me.PanelB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelB.Controls.Add(Me.SymbolBlatt)
        Me.PanelB.Controls.Add(Me.PanelBPic)
        Me.PanelB.Controls.Add(Me.PanelBLab)
        Me.PanelB.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelB.Location = New System.Drawing.Point(0, 0)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(502, 23)
        Me.PanelB.TabIndex = 42
        '
        'SymbolBlatt
        '
        Me.SymbolBlatt.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.SymbolBlatt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SymbolBlatt.AutoSize = False
        Me.SymbolBlatt.BackColor = System.Drawing.SystemColors.Control
        Me.SymbolBlatt.CanOverflow = False
        Me.SymbolBlatt.Dock = System.Windows.Forms.DockStyle.None
        Me.SymbolBlatt.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.SymbolBlatt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SymbolBlatt_File, Me.SymbolBlatt_GoFolder, Me.SymbolBlatt_GoData, Me.SymbolBlatt_SepT7, Me.SymbolBlatt_GoNext, Me.SymbolBlatt_GoBack, Me.SymbolBlatt_SepT6, Me.SymbolBlatt_GoLast, Me.SymbolBlatt_SepT8, Me.SymbolBlatt_KurzFav, Me.SymbolBlatt_Fav, Me.SymbolBlatt_SepT4, Me.SymbolBlatt_GooglePlusCode, Me.SymbolBlatt_Google, Me.SymbolBlatt_Ordner, Me.SymbolBlatt_Lnk, Me.SymbolBlatt_Print, Me.SymbolBlatt_SepT2, Me.SymbolBlatt_IsFav, Me.SymbolBlatt_GrpLeg, Me.SymbolBlatt_Bem, Me.SymbolBlatt_CopyAll, Me.SymbolGrpPrint})
        Me.SymbolBlatt.Location = New System.Drawing.Point(132, -1)
        Me.SymbolBlatt.Name = "SymbolBlatt"
        Me.SymbolBlatt.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.SymbolBlatt.Size = New System.Drawing.Size(370, 25)
        Me.SymbolBlatt.TabIndex = 9
        Me.SymbolBlatt.Text = "ToolStrip1"
        '
        'SymbolBlatt_File
        '
        Me.SymbolBlatt_File.Image = CType(resources.GetObject("SymbolBlatt_File.Image"), System.Drawing.Image)
        Me.SymbolBlatt_File.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SymbolBlatt_File.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_File.Name = "SymbolBlatt_File"
        Me.SymbolBlatt_File.Size = New System.Drawing.Size(30, 22)
        Me.SymbolBlatt_File.Text = " "
        Me.SymbolBlatt_File.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SymbolBlatt_File.ToolTipText = "Datensatz bearbeiten ..."
        '
        'SymbolBlatt_GoFolder
        '
        Me.SymbolBlatt_GoFolder.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_GoFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_GoFolder.Image = My.Resources.Resources.dat_top_folder16
        Me.SymbolBlatt_GoFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_GoFolder.Name = "SymbolBlatt_GoFolder"
        Me.SymbolBlatt_GoFolder.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_GoFolder.Text = "Index"
        Me.SymbolBlatt_GoFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SymbolBlatt_GoFolder.ToolTipText = "Öffnet den Gruppenindex und markiert " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "diesen Datensatz ..."
        '
        'SymbolBlatt_GoData
        '
        Me.SymbolBlatt_GoData.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_GoData.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_GoData.Image = My.Resources.Resources.dat_dataopen_16
        Me.SymbolBlatt_GoData.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_GoData.Name = "SymbolBlatt_GoData"
        Me.SymbolBlatt_GoData.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_GoData.Text = "ToolStripButton1"
        Me.SymbolBlatt_GoData.ToolTipText = "Datensatz öffnen ..."
        '
        'SymbolBlatt_SepT7
        '
        Me.SymbolBlatt_SepT7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_SepT7.Name = "SymbolBlatt_SepT7"
        Me.SymbolBlatt_SepT7.Size = New System.Drawing.Size(6, 25)
        '
        'SymbolBlatt_GoNext
        '
        Me.SymbolBlatt_GoNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_GoNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_GoNext.Image = My.Resources.Resources.datnavright_16
        Me.SymbolBlatt_GoNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_GoNext.Name = "SymbolBlatt_GoNext"
        Me.SymbolBlatt_GoNext.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_GoNext.Text = "Vor"
        Me.SymbolBlatt_GoNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SymbolBlatt_GoNext.ToolTipText = "Nächsten Datensatz " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anzeigen (Strg+Rechts) ..."
        '
        'SymbolBlatt_GoBack
        '
        Me.SymbolBlatt_GoBack.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_GoBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_GoBack.Image = My.Resources.Resources.datnavleft_16
        Me.SymbolBlatt_GoBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_GoBack.Name = "SymbolBlatt_GoBack"
        Me.SymbolBlatt_GoBack.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_GoBack.Text = "Zu."
        Me.SymbolBlatt_GoBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SymbolBlatt_GoBack.ToolTipText = "Vorherigen Datensatz " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anzeigen (Strg+Links) ..."
        '
        'SymbolBlatt_SepT6
        '
        Me.SymbolBlatt_SepT6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_SepT6.Name = "SymbolBlatt_SepT6"
        Me.SymbolBlatt_SepT6.Size = New System.Drawing.Size(6, 25)
        '
        'SymbolBlatt_GoLast
        '
        Me.SymbolBlatt_GoLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_GoLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_GoLast.Image = My.Resources.Resources.datnavlast_16
        Me.SymbolBlatt_GoLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_GoLast.Name = "SymbolBlatt_GoLast"
        Me.SymbolBlatt_GoLast.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_GoLast.Text = "ToolStripButton1"
        Me.SymbolBlatt_GoLast.ToolTipText = "Zuvor angezeigten Datensatz " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wieder öffnen (Rücktaste) ..."
        '
        'SymbolBlatt_SepT8
        '
        Me.SymbolBlatt_SepT8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_SepT8.Name = "SymbolBlatt_SepT8"
        Me.SymbolBlatt_SepT8.Size = New System.Drawing.Size(6, 25)
        '
        'SymbolBlatt_KurzFav
        '
        Me.SymbolBlatt_KurzFav.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_KurzFav.Image = CType(resources.GetObject("SymbolBlatt_KurzFav.Image"), System.Drawing.Image)
        Me.SymbolBlatt_KurzFav.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_KurzFav.Name = "SymbolBlatt_KurzFav"
        Me.SymbolBlatt_KurzFav.Size = New System.Drawing.Size(63, 22)
        Me.SymbolBlatt_KurzFav.Text = "Verlauf"
        Me.SymbolBlatt_KurzFav.ToolTipText = "Verlauf anzeigen ..."
        '
        'SymbolBlatt_Fav
        '
        Me.SymbolBlatt_Fav.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_Fav.Image = My.Resources.Resources.fav_16c
        Me.SymbolBlatt_Fav.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_Fav.Name = "SymbolBlatt_Fav"
        Me.SymbolBlatt_Fav.Size = New System.Drawing.Size(76, 22)
        Me.SymbolBlatt_Fav.Text = "Favoriten"
        Me.SymbolBlatt_Fav.ToolTipText = "Favoriten anzeigen ..."
        '
        'SymbolBlatt_SepT4
        '
        Me.SymbolBlatt_SepT4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_SepT4.Name = "SymbolBlatt_SepT4"
        Me.SymbolBlatt_SepT4.Size = New System.Drawing.Size(6, 25)
        '
        'SymbolBlatt_GooglePlusCode
        '
        Me.SymbolBlatt_GooglePlusCode.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_GooglePlusCode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_GooglePlusCode.Image = My.Resources.Resources.pluscode24
        Me.SymbolBlatt_GooglePlusCode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_GooglePlusCode.Name = "SymbolBlatt_GooglePlusCode"
        Me.SymbolBlatt_GooglePlusCode.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_GooglePlusCode.Text = "ToolStripButton1"
        Me.SymbolBlatt_GooglePlusCode.ToolTipText = "Standort mit Plus Code im Browser anzeigen ..."
        '
        'SymbolBlatt_Google
        '
        Me.SymbolBlatt_Google.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_Google.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_Google.Image = CType(resources.GetObject("SymbolBlatt_Google.Image"), System.Drawing.Image)
        Me.SymbolBlatt_Google.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_Google.Name = "SymbolBlatt_Google"
        Me.SymbolBlatt_Google.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_Google.Text = "Karte"
        Me.SymbolBlatt_Google.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SymbolBlatt_Google.ToolTipText = "Aktuelle Adresse in Karte anzeigen ..."
        '
        'SymbolBlatt_Ordner
        '
        Me.SymbolBlatt_Ordner.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_Ordner.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_Ordner.Image = CType(resources.GetObject("SymbolBlatt_Ordner.Image"), System.Drawing.Image)
        Me.SymbolBlatt_Ordner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_Ordner.Name = "SymbolBlatt_Ordner"
        Me.SymbolBlatt_Ordner.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_Ordner.Text = "ToolStripButton1"
        Me.SymbolBlatt_Ordner.ToolTipText = "Ordner öffnen ..."
        '
        'SymbolBlatt_Lnk
        '
        Me.SymbolBlatt_Lnk.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_Lnk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_Lnk.Image = CType(resources.GetObject("SymbolBlatt_Lnk.Image"), System.Drawing.Image)
        Me.SymbolBlatt_Lnk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_Lnk.Name = "SymbolBlatt_Lnk"
        Me.SymbolBlatt_Lnk.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_Lnk.ToolTipText = "Desktopverknüpfung für Datensatz anlegen ..."
        '
        'SymbolBlatt_Print
        '
        Me.SymbolBlatt_Print.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_Print.Image = My.Resources.Resources.print_16_white
        Me.SymbolBlatt_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_Print.Name = "SymbolBlatt_Print"
        Me.SymbolBlatt_Print.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_Print.Text = "ToolStripButton1"
        Me.SymbolBlatt_Print.ToolTipText = "Datensatz drucken ..."
        '
        'SymbolBlatt_SepT2
        '
        Me.SymbolBlatt_SepT2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_SepT2.Name = "SymbolBlatt_SepT2"
        Me.SymbolBlatt_SepT2.Size = New System.Drawing.Size(6, 25)
        '
        'SymbolBlatt_IsFav
        '
        Me.SymbolBlatt_IsFav.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_IsFav.Image = My.Resources.Resources.fav_16d
        Me.SymbolBlatt_IsFav.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_IsFav.Name = "SymbolBlatt_IsFav"
        Me.SymbolBlatt_IsFav.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_IsFav.Text = "ToolStripButton1"
        Me.SymbolBlatt_IsFav.ToolTipText = "Der Datensatz wurde von Ihnen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "als Favorit gekennzeichnet ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'SymbolBlatt_GrpLeg
        '
        Me.SymbolBlatt_GrpLeg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_GrpLeg.Image = My.Resources.Resources.dat_left_info16_full
        Me.SymbolBlatt_GrpLeg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_GrpLeg.Name = "SymbolBlatt_GrpLeg"
        Me.SymbolBlatt_GrpLeg.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_GrpLeg.Text = "ToolStripButton1"
        Me.SymbolBlatt_GrpLeg.ToolTipText = "Symbole und deren Bedeutung im Gruppenindex ..."
        '
        'SymbolBlatt_Bem
        '
        Me.SymbolBlatt_Bem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_Bem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolBlatt_Bem.Image = My.Resources.Resources.grp_bem_view16
        Me.SymbolBlatt_Bem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_Bem.Name = "SymbolBlatt_Bem"
        Me.SymbolBlatt_Bem.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_Bem.Text = "ToolStripButton1"
        Me.SymbolBlatt_Bem.ToolTipText = "Bemerkung einblenden ..."
        '
        'SymbolBlatt_CopyAll
        '
        Me.SymbolBlatt_CopyAll.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolBlatt_CopyAll.Image = My.Resources.Resources.copy_a16
        Me.SymbolBlatt_CopyAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolBlatt_CopyAll.Name = "SymbolBlatt_CopyAll"
        Me.SymbolBlatt_CopyAll.Size = New System.Drawing.Size(23, 22)
        Me.SymbolBlatt_CopyAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SymbolBlatt_CopyAll.ToolTipText = "Anschrift in die Zwischenablage kopieren ..."
        '
        'SymbolGrpPrint
        '
        Me.SymbolGrpPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolGrpPrint.Image = My.Resources.Resources.print_16_white
        Me.SymbolGrpPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolGrpPrint.Name = "SymbolGrpPrint"
        Me.SymbolGrpPrint.Size = New System.Drawing.Size(23, 22)
        Me.SymbolGrpPrint.Text = "Drucken"
        Me.SymbolGrpPrint.ToolTipText = "Gruppenindex ausdrucken ..."
        '
        'PanelBPic
        '
        Me.PanelBPic.Image = My.Resources.Resources.panel_blue
        Me.PanelBPic.Location = New System.Drawing.Point(110, 0)
        Me.PanelBPic.Name = "PanelBPic"
        Me.PanelBPic.Size = New System.Drawing.Size(17, 17)
        Me.PanelBPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanelBPic.TabIndex = 34
        Me.PanelBPic.TabStop = False
        '
        'PanelBLab
        '
        Me.PanelBLab.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PanelBLab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelBLab.ForeColor = System.Drawing.Color.Honeydew
        Me.PanelBLab.Location = New System.Drawing.Point(0, 0)
        Me.PanelBLab.Name = "PanelBLab"
        Me.PanelBLab.Size = New System.Drawing.Size(110, 17)
        Me.PanelBLab.TabIndex = 0
        Me.PanelBLab.Text = "Datenblatt"
        Me.PanelBLab.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Split2
        '
        Me.Split2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Split2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Split2.Location = New System.Drawing.Point(0, 0)
        Me.Split2.Name = "Split2"
        Me.Split2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'Split2.Panel1
        '
        Me.Split2.Panel1.Controls.Add(Me.PanelALL)
        Me.Split2.Panel1MinSize = 246
        '
        'Split2.Panel2
        '
        Me.Split2.Panel2.BackColor = System.Drawing.Color.White
        Me.Split2.Panel2.Controls.Add(Me.PicBem)
        Me.Split2.Panel2.Controls.Add(Me.MarkBem)
        Me.Split2.Panel2.Controls.Add(Me.InfoBox)
        Me.Split2.Panel2Collapsed = True
        Me.Split2.Size = New System.Drawing.Size(502, 570)
        Me.Split2.SplitterDistance = 246
        Me.Split2.TabIndex = 10
        Me.Split2.Visible = False
        '
        'PanelALL
        '
        Me.PanelALL.BackColor = System.Drawing.SystemColors.Window
        Me.PanelALL.Controls.Add(Me.PicL)
        Me.PanelALL.Controls.Add(Me.PictureSTA)
        Me.PanelALL.Controls.Add(Me.Mark)
        Me.PanelALL.Controls.Add(Me.GSP)
        Me.PanelALL.Controls.Add(Me.FotoYear)
        Me.PanelALL.Controls.Add(Me.FotoBox)
        Me.PanelALL.Controls.Add(Me.TextAdress)
        Me.PanelALL.Controls.Add(Me.PictureOben)
        Me.PanelALL.Controls.Add(Me.ListFile)
        Me.PanelALL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelALL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PanelALL.Location = New System.Drawing.Point(0, 0)
        Me.PanelALL.Name = "PanelALL"
        Me.PanelALL.Size = New System.Drawing.Size(502, 570)
        Me.PanelALL.TabIndex = 6
        '
        'PicL
        '
        Me.PicL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicL.BackColor = System.Drawing.Color.LightGray
        Me.PicL.Image = My.Resources.Resources.rgb_099
        Me.PicL.Location = New System.Drawing.Point(645, 231)
        Me.PicL.Name = "PicL"
        Me.PicL.Size = New System.Drawing.Size(16, 156)
        Me.PicL.TabIndex = 17
        Me.PicL.TabStop = False
        Me.ToolTippN.SetToolTip(Me.PicL, "Direktauswahl Registerkarten ...")
        Me.PicL.Visible = False
        '
        'PictureSTA
        '
        Me.PictureSTA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureSTA.BackColor = System.Drawing.Color.White
        Me.PictureSTA.BackgroundImage = CType(resources.GetObject("PictureSTA.BackgroundImage"), System.Drawing.Image)
        Me.PictureSTA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureSTA.Location = New System.Drawing.Point(486, 10)
        Me.PictureSTA.Name = "PictureSTA"
        Me.PictureSTA.Size = New System.Drawing.Size(15, 37)
        Me.PictureSTA.TabIndex = 16
        Me.PictureSTA.TabStop = False
        Me.ToolTippN.SetToolTip(Me.PictureSTA, "Status ändern ...")
        Me.PictureSTA.Visible = False
        '
        'Mark
        '
        Me.Mark.BackColor = System.Drawing.Color.Gray
        Me.Mark.Location = New System.Drawing.Point(8, 14)
        Me.Mark.Name = "Mark"
        Me.Mark.Size = New System.Drawing.Size(2, 116)
        Me.Mark.TabIndex = 9
        Me.Mark.TabStop = False
        Me.Mark.Visible = False
        '
        'GSP
        '
        Me.GSP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GSP.Image = CType(resources.GetObject("GSP.Image"), System.Drawing.Image)
        Me.GSP.Location = New System.Drawing.Point(293, 5)
        Me.GSP.Name = "GSP"
        Me.GSP.Size = New System.Drawing.Size(32, 32)
        Me.GSP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GSP.TabIndex = 15
        Me.GSP.TabStop = False
        Me.ToolTippN.SetToolTip(Me.GSP, "Geschlecht auswählen ...")
        Me.GSP.Visible = False
        '
        'FotoYear
        '
        Me.FotoYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FotoYear.BackColor = System.Drawing.Color.White
        Me.FotoYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FotoYear.ForeColor = System.Drawing.Color.Gray
        Me.FotoYear.Location = New System.Drawing.Point(332, 119)
        Me.FotoYear.Name = "FotoYear"
        Me.FotoYear.Size = New System.Drawing.Size(31, 18)
        Me.FotoYear.TabIndex = 13
        Me.FotoYear.Text = "000"
        Me.FotoYear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.FotoYear.Visible = False
        '
        'FotoBox
        '
        Me.FotoBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FotoBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FotoBox.ContextMenuStrip = Me.BMenu
        Me.FotoBox.Location = New System.Drawing.Point(283, 10)
        Me.FotoBox.Name = "FotoBox"
        Me.FotoBox.Size = New System.Drawing.Size(219, 228)
        Me.FotoBox.TabIndex = 4
        Me.FotoBox.TabStop = False
        Me.FotoBox.Visible = False
        '
        'BMenu
        '
        Me.BMenu.BackColor = System.Drawing.Color.White
        Me.BMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BMenu_CopyFormat, Me.BMenu_Copy, Me.BMenu_FotoSave, Me.BMenu_FotoAni, Me.BMenu_FotoSep, Me.BMenu_CopyText, Me.BMenu_CopyAll, Me.BMenu_PostfachCopy, Me.BMenu_GoogleSearch, Me.BMenu_Reihenfolge, Me.BMenu_Sep0E, Me.BMenu_Edit, Me.BMenu_GoFolder, Me.BMenu_Sep01, Me.BMenu_Fav, Me.BMenu_LNK, Me.BMenu_Ordner, Me.BMenu_Google, Me.BMenu_PlusCode, Me.BMenu_TelFind, Me.BMenu_Tel, Me.BMenu_Sep04, Me.BMenu_ADRX, Me.BMenu_CSV, Me.BMenu_VCard, Me.BMenu_Sep05, Me.BMenu_Screenshot, Me.BMenu_Print})
        Me.BMenu.Name = "ContextB"
        Me.BMenu.Size = New System.Drawing.Size(303, 540)
        '
        'BMenu_CopyFormat
        '
        Me.BMenu_CopyFormat.Name = "BMenu_CopyFormat"
        Me.BMenu_CopyFormat.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_CopyFormat.Text = "Markiertes mit &Leerzeichen kopieren"
        Me.BMenu_CopyFormat.Visible = False
        '
        'BMenu_Copy
        '
        Me.BMenu_Copy.Image = My.Resources.Resources.copy_16
        Me.BMenu_Copy.Name = "BMenu_Copy"
        Me.BMenu_Copy.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_Copy.Text = "&Markiertes kopieren"
        '
        'BMenu_FotoSave
        '
        Me.BMenu_FotoSave.Image = CType(resources.GetObject("BMenu_FotoSave.Image"), System.Drawing.Image)
        Me.BMenu_FotoSave.Name = "BMenu_FotoSave"
        Me.BMenu_FotoSave.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_FotoSave.Text = "&Foto speichern"
        Me.BMenu_FotoSave.Visible = False
        '
        'BMenu_FotoAni
        '
        Me.BMenu_FotoAni.Name = "BMenu_FotoAni"
        Me.BMenu_FotoAni.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_FotoAni.Text = "F&oto animiert anzeigen"
        '
        'BMenu_FotoSep
        '
        Me.BMenu_FotoSep.Name = "BMenu_FotoSep"
        Me.BMenu_FotoSep.Size = New System.Drawing.Size(299, 6)
        '
        'BMenu_CopyText
        '
        Me.BMenu_CopyText.Image = My.Resources.Resources.copy_a16
        Me.BMenu_CopyText.Name = "BMenu_CopyText"
        Me.BMenu_CopyText.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_CopyText.Text = "An&schrift kopieren"
        '
        'BMenu_CopyAll
        '
        Me.BMenu_CopyAll.Image = My.Resources.Resources.copy_text_16
        Me.BMenu_CopyAll.Name = "BMenu_CopyAll"
        Me.BMenu_CopyAll.ShortcutKeyDisplayString = "Strg+C"
        Me.BMenu_CopyAll.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_CopyAll.Text = "Kompletten Text &kopieren"
        '
        'BMenu_PostfachCopy
        '
        Me.BMenu_PostfachCopy.Name = "BMenu_PostfachCopy"
        Me.BMenu_PostfachCopy.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_PostfachCopy.Text = "&Firmenanschrift kopieren"
        '
        'BMenu_GoogleSearch
        '
        Me.BMenu_GoogleSearch.Image = CType(resources.GetObject("BMenu_GoogleSearch.Image"), System.Drawing.Image)
        Me.BMenu_GoogleSearch.Name = "BMenu_GoogleSearch"
        Me.BMenu_GoogleSearch.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_GoogleSearch.Text = "Inter&netsuche mit markierten Text starten ..."
        '
        'BMenu_Reihenfolge
        '
        Me.BMenu_Reihenfolge.Image = My.Resources.Resources.editopt_16w
        Me.BMenu_Reihenfolge.Name = "BMenu_Reihenfolge"
        Me.BMenu_Reihenfolge.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_Reihenfolge.Text = "&Reihenfolge einrichten"
        '
        'BMenu_Sep0E
        '
        Me.BMenu_Sep0E.Name = "BMenu_Sep0E"
        Me.BMenu_Sep0E.Size = New System.Drawing.Size(299, 6)
        '
        'BMenu_Edit
        '
        Me.BMenu_Edit.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BMenu_Edit.Image = CType(resources.GetObject("BMenu_Edit.Image"), System.Drawing.Image)
        Me.BMenu_Edit.Name = "BMenu_Edit"
        Me.BMenu_Edit.ShortcutKeyDisplayString = "Strg+B"
        Me.BMenu_Edit.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_Edit.Text = "&Bearbeiten"
        '
        'BMenu_GoFolder
        '
        Me.BMenu_GoFolder.Image = My.Resources.Resources.dat_top_folder16
        Me.BMenu_GoFolder.Name = "BMenu_GoFolder"
        Me.BMenu_GoFolder.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_GoFolder.Text = "Im &Gruppenindex anzeigen"
        '
        'BMenu_Sep01
        '
        Me.BMenu_Sep01.Name = "BMenu_Sep01"
        Me.BMenu_Sep01.Size = New System.Drawing.Size(299, 6)
        '
        'BMenu_Fav
        '
        Me.BMenu_Fav.Image = My.Resources.Resources.fav_16a
        Me.BMenu_Fav.Name = "BMenu_Fav"
        Me.BMenu_Fav.ShortcutKeyDisplayString = "Strg+F"
        Me.BMenu_Fav.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_Fav.Text = "Zu Favoriten &hinzufügen"
        '
        'BMenu_LNK
        '
        Me.BMenu_LNK.Image = CType(resources.GetObject("BMenu_LNK.Image"), System.Drawing.Image)
        Me.BMenu_LNK.Name = "BMenu_LNK"
        Me.BMenu_LNK.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_LNK.Text = "Verknü&pfung auf dem Desktop erstellen"
        '
        'BMenu_Ordner
        '
        Me.BMenu_Ordner.Image = CType(resources.GetObject("BMenu_Ordner.Image"), System.Drawing.Image)
        Me.BMenu_Ordner.Name = "BMenu_Ordner"
        Me.BMenu_Ordner.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_Ordner.Text = "&Ordner öffnen"
        '
        'BMenu_Google
        '
        Me.BMenu_Google.Image = CType(resources.GetObject("BMenu_Google.Image"), System.Drawing.Image)
        Me.BMenu_Google.Name = "BMenu_Google"
        Me.BMenu_Google.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_Google.Text = "K&arte anzeigen"
        '
        'BMenu_PlusCode
        '
        Me.BMenu_PlusCode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BMenu_PlusCode_View, Me.BMenu_PlusCode_Copy})
        Me.BMenu_PlusCode.Image = My.Resources.Resources.pluscode24
        Me.BMenu_PlusCode.Name = "BMenu_PlusCode"
        Me.BMenu_PlusCode.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_PlusCode.Text = "&Plus Code"
        '
        'BMenu_PlusCode_View
        '
        Me.BMenu_PlusCode_View.Image = My.Resources.Resources.pluscode24
        Me.BMenu_PlusCode_View.Name = "BMenu_PlusCode_View"
        Me.BMenu_PlusCode_View.Size = New System.Drawing.Size(169, 22)
        Me.BMenu_PlusCode_View.Text = "&Standort anzeigen"
        '
        'BMenu_PlusCode_Copy
        '
        Me.BMenu_PlusCode_Copy.Image = My.Resources.Resources.copy_text_16
        Me.BMenu_PlusCode_Copy.Name = "BMenu_PlusCode_Copy"
        Me.BMenu_PlusCode_Copy.Size = New System.Drawing.Size(169, 22)
        Me.BMenu_PlusCode_Copy.Text = "&Kopieren"
        '
        'BMenu_TelFind
        '
        Me.BMenu_TelFind.Image = CType(resources.GetObject("BMenu_TelFind.Image"), System.Drawing.Image)
        Me.BMenu_TelFind.Name = "BMenu_TelFind"
        Me.BMenu_TelFind.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_TelFind.Text = "Mit Adresse die Telefonnummer &ermitteln"
        '
        'BMenu_Tel
        '
        Me.BMenu_Tel.Image = CType(resources.GetObject("BMenu_Tel.Image"), System.Drawing.Image)
        Me.BMenu_Tel.Name = "BMenu_Tel"
        Me.BMenu_Tel.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_Tel.Text = "Rück&wärtssuche mit Telefonnummer"
        '
        'BMenu_Sep04
        '
        Me.BMenu_Sep04.Name = "BMenu_Sep04"
        Me.BMenu_Sep04.Size = New System.Drawing.Size(299, 6)
        Me.BMenu_Sep04.Visible = False
        '
        'BMenu_ADRX
        '
        Me.BMenu_ADRX.Image = CType(resources.GetObject("BMenu_ADRX.Image"), System.Drawing.Image)
        Me.BMenu_ADRX.Name = "BMenu_ADRX"
        Me.BMenu_ADRX.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_ADRX.Text = "als &Datensatz (*.alrx) exportieren"
        Me.BMenu_ADRX.Visible = False
        '
        'BMenu_CSV
        '
        Me.BMenu_CSV.Name = "BMenu_CSV"
        Me.BMenu_CSV.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_CSV.Text = "als &Text (*.csv) für Excel etc. exportieren"
        '
        'BMenu_VCard
        '
        Me.BMenu_VCard.Image = CType(resources.GetObject("BMenu_VCard.Image"), System.Drawing.Image)
        Me.BMenu_VCard.Name = "BMenu_VCard"
        Me.BMenu_VCard.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_VCard.Text = "als &VCard (*.vcf) exportieren"
        Me.BMenu_VCard.Visible = False
        '
        'BMenu_Sep05
        '
        Me.BMenu_Sep05.Name = "BMenu_Sep05"
        Me.BMenu_Sep05.Size = New System.Drawing.Size(299, 6)
        '
        'BMenu_Screenshot
        '
        Me.BMenu_Screenshot.Image = CType(resources.GetObject("BMenu_Screenshot.Image"), System.Drawing.Image)
        Me.BMenu_Screenshot.Name = "BMenu_Screenshot"
        Me.BMenu_Screenshot.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_Screenshot.Text = "als S&creenshot speichern ..."
        '
        'BMenu_Print
        '
        Me.BMenu_Print.Image = My.Resources.Resources.print_16_white
        Me.BMenu_Print.Name = "BMenu_Print"
        Me.BMenu_Print.ShortcutKeyDisplayString = ""
        Me.BMenu_Print.Size = New System.Drawing.Size(302, 22)
        Me.BMenu_Print.Text = "Datensat&z drucken"
        '
        'TextAdress
        '
        Me.TextAdress.AllowDrop = True
        Me.TextAdress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAdress.BackColor = System.Drawing.Color.White
        Me.TextAdress.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextAdress.ContextMenuStrip = Me.BMenu
        Me.TextAdress.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAdress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextAdress.Location = New System.Drawing.Point(16, 10)
        Me.TextAdress.Multiline = True
        Me.TextAdress.Name = "TextAdress"
        Me.TextAdress.ReadOnly = True
        Me.TextAdress.ShortcutsEnabled = False
        Me.TextAdress.Size = New System.Drawing.Size(474, 196)
        Me.TextAdress.TabIndex = 1
        Me.ToolTippN.SetToolTip(Me.TextAdress, "Doppelklick auf den Text startet die Bearbeitung (Standard)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ziehen S" &
        "ie eine Bilddatei aus dem Explorer auf dieses Textfeld," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "um das Foto des Kontakts zu ändern.")
        Me.TextAdress.WordWrap = False
        '
        'PictureOben
        '
        Me.PictureOben.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureOben.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.PictureOben.Location = New System.Drawing.Point(0, 1000)
        Me.PictureOben.Name = "PictureOben"
        Me.PictureOben.Size = New System.Drawing.Size(515, 2)
        Me.PictureOben.TabIndex = 7
        Me.PictureOben.TabStop = False
        Me.PictureOben.Visible = False
        '
        'ListFile
        '
        Me.ListFile.AllowDrop = True
        Me.ListFile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListFile.BackColor = System.Drawing.SystemColors.Window
        Me.ListFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListFile.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListFile.ContextMenuStrip = Me.BMenu
        Me.ListFile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListFile.FullRowSelect = True
        Me.ListFile.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListFile.HideSelection = False
        Me.ListFile.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ListFile.LabelWrap = False
        Me.ListFile.Location = New System.Drawing.Point(16, 148)
        Me.ListFile.MultiSelect = False
        Me.ListFile.Name = "ListFile"
        Me.ListFile.ShowGroups = False
        Me.ListFile.Size = New System.Drawing.Size(465, 339)
        Me.ListFile.TabIndex = 2
        Me.ListFile.UseCompatibleStateImageBehavior = False
        Me.ListFile.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Berabeiten"
        Me.ColumnHeader1.Width = 166
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Datenfeld:"
        Me.ColumnHeader2.Width = 10
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Wert:"
        Me.ColumnHeader3.Width = 10
        '
        'PicBem
        '
        Me.PicBem.Image = My.Resources.Resources.rgb_006p
        Me.PicBem.Location = New System.Drawing.Point(20, 3)
        Me.PicBem.Name = "PicBem"
        Me.PicBem.Size = New System.Drawing.Size(16, 16)
        Me.PicBem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBem.TabIndex = 19
        Me.PicBem.TabStop = False
        Me.ToolTippN.SetToolTip(Me.PicBem, "Bemerkung bearbeiten ...")
        '
        'MarkBem
        '
        Me.MarkBem.BackColor = System.Drawing.Color.Gray
        Me.MarkBem.Location = New System.Drawing.Point(8, 13)
        Me.MarkBem.Name = "MarkBem"
        Me.MarkBem.Size = New System.Drawing.Size(2, 116)
        Me.MarkBem.TabIndex = 17
        Me.MarkBem.TabStop = False
        Me.MarkBem.Visible = False
        '
        'InfoBox
        '
        Me.InfoBox.AcceptsTab = True
        Me.InfoBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoBox.AutoWordSelection = True
        Me.InfoBox.BackColor = System.Drawing.Color.White
        Me.InfoBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoBox.ContextMenuStrip = Me.BMenu
        Me.InfoBox.DetectUrls = False
        Me.InfoBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoBox.ForeColor = System.Drawing.Color.Gray
        Me.InfoBox.Location = New System.Drawing.Point(41, 4)
        Me.InfoBox.MaxLength = 2500
        Me.InfoBox.Name = "InfoBox"
        Me.InfoBox.ReadOnly = True
        Me.InfoBox.ShortcutsEnabled = False
        Me.InfoBox.Size = New System.Drawing.Size(574, 160)
        Me.InfoBox.TabIndex = 16
        Me.InfoBox.Text = ""
        '
        'RtfCSV
        '
        Me.RtfCSV.AcceptsTab = True
        Me.RtfCSV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtfCSV.DetectUrls = False
        Me.RtfCSV.Location = New System.Drawing.Point(189, 0)
        Me.RtfCSV.Name = "RtfCSV"
        Me.RtfCSV.Size = New System.Drawing.Size(100, 96)
        Me.RtfCSV.TabIndex = 11
        Me.RtfCSV.TabStop = False
        Me.RtfCSV.Text = ""
        Me.RtfCSV.Visible = False
        '
        'FotoBig
        '
        Me.FotoBig.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FotoBig.BackColor = System.Drawing.Color.Gainsboro
        Me.FotoBig.Location = New System.Drawing.Point(-101, 0)
        Me.FotoBig.Name = "FotoBig"
        Me.FotoBig.Size = New System.Drawing.Size(320, 320)
        Me.FotoBig.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.FotoBig.TabIndex = 11
        Me.FotoBig.TabStop = False
        Me.FotoBig.Visible = False
        Me.FotoBig.WaitOnLoad = True
        '
        'ContextLnk
        '
        Me.ContextLnk.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextLnk_Close, Me.ContextLnk_Open})
        Me.ContextLnk.Name = "ContextLnk"
        Me.ContextLnk.Size = New System.Drawing.Size(175, 48)
        '
        'ContextLnk_Close
        '
        Me.ContextLnk_Close.Image = My.Resources.Resources.dat_top_16
        Me.ContextLnk_Close.Name = "ContextLnk_Close"
        Me.ContextLnk_Close.Size = New System.Drawing.Size(174, 22)
        Me.ContextLnk_Close.Text = "Struktur reduzieren"
        '
        'ContextLnk_Open
        '
        Me.ContextLnk_Open.Image = My.Resources.Resources.dat_down_16
        Me.ContextLnk_Open.Name = "ContextLnk_Open"
        Me.ContextLnk_Open.Size = New System.Drawing.Size(174, 22)
        Me.ContextLnk_Open.Text = "Struktur erweitern"
        '
        'Kurz
        '
        Me.Kurz.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Kurz.ContextMenuStrip = Me.ContextZ
        Me.Kurz.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Kurz.Enabled = False
        Me.Kurz.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Kurz.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KurzLupe, Me.KurzLupeLab, Me.KurzFind, Me.KurzSep2, Me.KurzAll, Me.KurzNew, Me.KurzLnk, Me.KurzOrt, Me.KurzSep1, Me.Kurz0, Me.Kurz1, Me.Kurz2, Me.Kurz3, Me.Kurz4, Me.Kurz5, Me.Kurz6, Me.Kurz7, Me.Kurz8, Me.Kurz9, Me.KurzA, Me.KurzB, Me.KurzC, Me.KurzD, Me.KurzE, Me.KurzF, Me.KurzG, Me.KurzH, Me.KurzI, Me.KurzJ, Me.KurzK, Me.KurzL, Me.KurzM, Me.KurzN, Me.KurzO, Me.KurzP, Me.KurzQ, Me.KurzR, Me.KurzS, Me.KurzT, Me.KurzU, Me.KurzV, Me.KurzW, Me.KurzX, Me.KurzY, Me.KurzZ, Me.KurzAE, Me.KurzOE, Me.KurzUE})
        Me.Kurz.Location = New System.Drawing.Point(0, 594)
        Me.Kurz.Name = "Kurz"
        Me.Kurz.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.Kurz.Size = New System.Drawing.Size(984, 25)
        Me.Kurz.TabIndex = 5
        Me.Kurz.Text = "ToolStrip1"
        '
        'ContextZ
        '
        Me.ContextZ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextZ01, Me.ContextZ02, Me.ContextZ03, Me.ContextZ04, Me.ContextZ05, Me.ContextZ06, Me.ContextZ07, Me.ContextZ08, Me.ContextZ09, Me.ContextZ10, Me.ContextZ11, Me.ContextZ12, Me.ContextZ13, Me.ContextZ14, Me.ContextZ15, Me.ContextZ16, Me.ContextZ_NullSep, Me.ContextZ_Null})
        Me.ContextZ.Name = "ContextZ"
        Me.ContextZ.Size = New System.Drawing.Size(146, 384)
        '
        'ContextZ01
        '
        Me.ContextZ01.Name = "ContextZ01"
        Me.ContextZ01.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ01.Text = "#"
        '
        'ContextZ02
        '
        Me.ContextZ02.Name = "ContextZ02"
        Me.ContextZ02.ShortcutKeyDisplayString = ""
        Me.ContextZ02.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ02.Text = "#"
        '
        'ContextZ03
        '
        Me.ContextZ03.Name = "ContextZ03"
        Me.ContextZ03.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ03.Text = "#"
        '
        'ContextZ04
        '
        Me.ContextZ04.Name = "ContextZ04"
        Me.ContextZ04.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ04.Text = "#"
        '
        'ContextZ05
        '
        Me.ContextZ05.Name = "ContextZ05"
        Me.ContextZ05.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ05.Text = "#"
        '
        'ContextZ06
        '
        Me.ContextZ06.Name = "ContextZ06"
        Me.ContextZ06.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ06.Text = "#"
        '
        'ContextZ07
        '
        Me.ContextZ07.Name = "ContextZ07"
        Me.ContextZ07.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ07.Text = "#"
        '
        'ContextZ08
        '
        Me.ContextZ08.Name = "ContextZ08"
        Me.ContextZ08.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ08.Text = "#"
        '
        'ContextZ09
        '
        Me.ContextZ09.Name = "ContextZ09"
        Me.ContextZ09.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ09.Text = "#"
        '
        'ContextZ10
        '
        Me.ContextZ10.Name = "ContextZ10"
        Me.ContextZ10.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ10.Text = "#"
        '
        'ContextZ11
        '
        Me.ContextZ11.Name = "ContextZ11"
        Me.ContextZ11.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ11.Text = "#"
        '
        'ContextZ12
        '
        Me.ContextZ12.Name = "ContextZ12"
        Me.ContextZ12.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ12.Text = "#"
        '
        'ContextZ13
        '
        Me.ContextZ13.Name = "ContextZ13"
        Me.ContextZ13.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ13.Text = "#"
        '
        'ContextZ14
        '
        Me.ContextZ14.Name = "ContextZ14"
        Me.ContextZ14.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ14.Text = "#"
        '
        'ContextZ15
        '
        Me.ContextZ15.Name = "ContextZ15"
        Me.ContextZ15.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ15.Text = "#"
        '
        'ContextZ16
        '
        Me.ContextZ16.Name = "ContextZ16"
        Me.ContextZ16.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ16.Text = "#"
        '
        'ContextZ_NullSep
        '
        Me.ContextZ_NullSep.Name = "ContextZ_NullSep"
        Me.ContextZ_NullSep.Size = New System.Drawing.Size(142, 6)
        '
        'ContextZ_Null
        '
        Me.ContextZ_Null.Image = My.Resources.Resources.remove_16
        Me.ContextZ_Null.Name = "ContextZ_Null"
        Me.ContextZ_Null.Size = New System.Drawing.Size(145, 22)
        Me.ContextZ_Null.Text = "&Verlauf leeren"
        '
        'KurzLupe
        '
        Me.KurzLupe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.KurzLupe.Image = My.Resources.Resources.search_16b
        Me.KurzLupe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzLupe.Name = "KurzLupe"
        Me.KurzLupe.Size = New System.Drawing.Size(16, 22)
        Me.KurzLupe.Text = "ToolStripButton1"
        Me.KurzLupe.ToolTipText = "Schnellsuche" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'KurzLupeLab
        '
        Me.KurzLupeLab.Name = "KurzLupeLab"
        Me.KurzLupeLab.Size = New System.Drawing.Size(10, 22)
        Me.KurzLupeLab.Text = " "
        '
        'KurzFind
        '
        Me.KurzFind.BackColor = System.Drawing.Color.White
        Me.KurzFind.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.KurzFind.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KurzFind.ForeColor = System.Drawing.Color.Gray
        Me.KurzFind.Name = "KurzFind"
        Me.KurzFind.Size = New System.Drawing.Size(100, 25)
        Me.KurzFind.Text = "Schnellsuche"
        Me.KurzFind.ToolTipText = "Start der Suche erfolgt mit der Eingabetaste." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Der Datensatzname wird mit dem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "angegebenen Suchbe" &
    "griff durchsucht."
        '
        'KurzSep2
        '
        Me.KurzSep2.Name = "KurzSep2"
        Me.KurzSep2.Size = New System.Drawing.Size(6, 25)
        Me.KurzSep2.Visible = False
        '
        'KurzAll
        '
        Me.KurzAll.Image = My.Resources.Resources.dat_top_16
        Me.KurzAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzAll.Name = "KurzAll"
        Me.KurzAll.Size = New System.Drawing.Size(76, 22)
        Me.KurzAll.Text = "Komplett"
        Me.KurzAll.ToolTipText = "Die komplette Datenbank als Liste anzeigen ..."
        Me.KurzAll.Visible = False
        '
        'KurzNew
        '
        Me.KurzNew.Image = CType(resources.GetObject("KurzNew.Image"), System.Drawing.Image)
        Me.KurzNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzNew.Name = "KurzNew"
        Me.KurzNew.Size = New System.Drawing.Size(75, 22)
        Me.KurzNew.Text = "Geändert"
        Me.KurzNew.ToolTipText = "Die letzten zehn geänderten Datensätze anzeigen ..."
        Me.KurzNew.Visible = False
        '
        'KurzLnk
        '
        Me.KurzLnk.Image = My.Resources.Resources.dat_top_16
        Me.KurzLnk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzLnk.Name = "KurzLnk"
        Me.KurzLnk.Size = New System.Drawing.Size(54, 22)
        Me.KurzLnk.Text = "Links"
        Me.KurzLnk.ToolTipText = "Übersicht der verlinkten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datensätze untereinander ..."
        Me.KurzLnk.Visible = False
        '
        'KurzOrt
        '
        Me.KurzOrt.Image = CType(resources.GetObject("KurzOrt.Image"), System.Drawing.Image)
        Me.KurzOrt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzOrt.Name = "KurzOrt"
        Me.KurzOrt.Size = New System.Drawing.Size(74, 22)
        Me.KurzOrt.Text = "Wohnort"
        Me.KurzOrt.ToolTipText = "Alle Datensätze mit genanntem Wohnort auflisten ..."
        Me.KurzOrt.Visible = False
        '
        'KurzSep1
        '
        Me.KurzSep1.Name = "KurzSep1"
        Me.KurzSep1.Size = New System.Drawing.Size(6, 25)
        Me.KurzSep1.Visible = False
        '
        'Kurz0
        '
        Me.Kurz0.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz0.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz0.Name = "Kurz0"
        Me.Kurz0.Size = New System.Drawing.Size(23, 22)
        Me.Kurz0.Text = "0"
        Me.Kurz0.ToolTipText = "Taste 0"
        Me.Kurz0.Visible = False
        '
        'Kurz1
        '
        Me.Kurz1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz1.Name = "Kurz1"
        Me.Kurz1.Size = New System.Drawing.Size(23, 22)
        Me.Kurz1.Text = "1"
        Me.Kurz1.ToolTipText = "Taste 1"
        Me.Kurz1.Visible = False
        '
        'Kurz2
        '
        Me.Kurz2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz2.Name = "Kurz2"
        Me.Kurz2.Size = New System.Drawing.Size(23, 22)
        Me.Kurz2.Text = "2"
        Me.Kurz2.ToolTipText = "Taste 2"
        Me.Kurz2.Visible = False
        '
        'Kurz3
        '
        Me.Kurz3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz3.Name = "Kurz3"
        Me.Kurz3.Size = New System.Drawing.Size(23, 22)
        Me.Kurz3.Text = "3"
        Me.Kurz3.ToolTipText = "Taste 3"
        Me.Kurz3.Visible = False
        '
        'Kurz4
        '
        Me.Kurz4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz4.Name = "Kurz4"
        Me.Kurz4.Size = New System.Drawing.Size(23, 22)
        Me.Kurz4.Text = "4"
        Me.Kurz4.ToolTipText = "Taste 4"
        Me.Kurz4.Visible = False
        '
        'Kurz5
        '
        Me.Kurz5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz5.Name = "Kurz5"
        Me.Kurz5.Size = New System.Drawing.Size(23, 22)
        Me.Kurz5.Text = "5"
        Me.Kurz5.ToolTipText = "Taste 5"
        Me.Kurz5.Visible = False
        '
        'Kurz6
        '
        Me.Kurz6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz6.Name = "Kurz6"
        Me.Kurz6.Size = New System.Drawing.Size(23, 22)
        Me.Kurz6.Text = "6"
        Me.Kurz6.ToolTipText = "Taste 6"
        Me.Kurz6.Visible = False
        '
        'Kurz7
        '
        Me.Kurz7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz7.Name = "Kurz7"
        Me.Kurz7.Size = New System.Drawing.Size(23, 22)
        Me.Kurz7.Text = "7"
        Me.Kurz7.ToolTipText = "Taste 7"
        Me.Kurz7.Visible = False
        '
        'Kurz8
        '
        Me.Kurz8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz8.Name = "Kurz8"
        Me.Kurz8.Size = New System.Drawing.Size(23, 22)
        Me.Kurz8.Text = "8"
        Me.Kurz8.ToolTipText = "Taste 8"
        Me.Kurz8.Visible = False
        '
        'Kurz9
        '
        Me.Kurz9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Kurz9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Kurz9.Name = "Kurz9"
        Me.Kurz9.Size = New System.Drawing.Size(23, 22)
        Me.Kurz9.Text = "9"
        Me.Kurz9.ToolTipText = "Taste 9"
        Me.Kurz9.Visible = False
        '
        'KurzA
        '
        Me.KurzA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzA.Name = "KurzA"
        Me.KurzA.Size = New System.Drawing.Size(23, 22)
        Me.KurzA.Text = "A"
        Me.KurzA.ToolTipText = "Taste A"
        Me.KurzA.Visible = False
        '
        'KurzB
        '
        Me.KurzB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzB.Image = CType(resources.GetObject("KurzB.Image"), System.Drawing.Image)
        Me.KurzB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzB.Name = "KurzB"
        Me.KurzB.Size = New System.Drawing.Size(23, 22)
        Me.KurzB.Text = "B"
        Me.KurzB.ToolTipText = "Taste B"
        Me.KurzB.Visible = False
        '
        'KurzC
        '
        Me.KurzC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzC.Image = CType(resources.GetObject("KurzC.Image"), System.Drawing.Image)
        Me.KurzC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzC.Name = "KurzC"
        Me.KurzC.Size = New System.Drawing.Size(23, 22)
        Me.KurzC.Text = "C"
        Me.KurzC.ToolTipText = "Taste C"
        Me.KurzC.Visible = False
        '
        'KurzD
        '
        Me.KurzD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzD.Image = CType(resources.GetObject("KurzD.Image"), System.Drawing.Image)
        Me.KurzD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzD.Name = "KurzD"
        Me.KurzD.Size = New System.Drawing.Size(23, 22)
        Me.KurzD.Text = "D"
        Me.KurzD.ToolTipText = "Taste D"
        Me.KurzD.Visible = False
        '
        'KurzE
        '
        Me.KurzE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzE.Image = CType(resources.GetObject("KurzE.Image"), System.Drawing.Image)
        Me.KurzE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzE.Name = "KurzE"
        Me.KurzE.Size = New System.Drawing.Size(23, 22)
        Me.KurzE.Text = "E"
        Me.KurzE.ToolTipText = "Taste E"
        Me.KurzE.Visible = False
        '
        'KurzF
        '
        Me.KurzF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzF.Image = CType(resources.GetObject("KurzF.Image"), System.Drawing.Image)
        Me.KurzF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzF.Name = "KurzF"
        Me.KurzF.Size = New System.Drawing.Size(23, 22)
        Me.KurzF.Text = "F"
        Me.KurzF.ToolTipText = "Taste F"
        Me.KurzF.Visible = False
        '
        'KurzG
        '
        Me.KurzG.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzG.Image = CType(resources.GetObject("KurzG.Image"), System.Drawing.Image)
        Me.KurzG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzG.Name = "KurzG"
        Me.KurzG.Size = New System.Drawing.Size(23, 22)
        Me.KurzG.Text = "G"
        Me.KurzG.ToolTipText = "Taste G"
        Me.KurzG.Visible = False
        '
        'KurzH
        '
        Me.KurzH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzH.Image = CType(resources.GetObject("KurzH.Image"), System.Drawing.Image)
        Me.KurzH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzH.Name = "KurzH"
        Me.KurzH.Size = New System.Drawing.Size(23, 22)
        Me.KurzH.Text = "H"
        Me.KurzH.ToolTipText = "Taste H"
        Me.KurzH.Visible = False
        '
        'KurzI
        '
        Me.KurzI.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzI.Image = CType(resources.GetObject("KurzI.Image"), System.Drawing.Image)
        Me.KurzI.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzI.Name = "KurzI"
        Me.KurzI.Size = New System.Drawing.Size(23, 22)
        Me.KurzI.Text = "I"
        Me.KurzI.ToolTipText = "Taste I"
        Me.KurzI.Visible = False
        '
        'KurzJ
        '
        Me.KurzJ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzJ.Image = CType(resources.GetObject("KurzJ.Image"), System.Drawing.Image)
        Me.KurzJ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzJ.Name = "KurzJ"
        Me.KurzJ.Size = New System.Drawing.Size(23, 22)
        Me.KurzJ.Text = "J"
        Me.KurzJ.ToolTipText = "Taste J"
        Me.KurzJ.Visible = False
        '
        'KurzK
        '
        Me.KurzK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzK.Image = CType(resources.GetObject("KurzK.Image"), System.Drawing.Image)
        Me.KurzK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzK.Name = "KurzK"
        Me.KurzK.Size = New System.Drawing.Size(23, 22)
        Me.KurzK.Text = "K"
        Me.KurzK.ToolTipText = "Taste K"
        Me.KurzK.Visible = False
        '
        'KurzL
        '
        Me.KurzL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzL.Image = CType(resources.GetObject("KurzL.Image"), System.Drawing.Image)
        Me.KurzL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzL.Name = "KurzL"
        Me.KurzL.Size = New System.Drawing.Size(23, 22)
        Me.KurzL.Text = "L"
        Me.KurzL.ToolTipText = "Taste L"
        Me.KurzL.Visible = False
        '
        'KurzM
        '
        Me.KurzM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzM.Image = CType(resources.GetObject("KurzM.Image"), System.Drawing.Image)
        Me.KurzM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzM.Name = "KurzM"
        Me.KurzM.Size = New System.Drawing.Size(23, 22)
        Me.KurzM.Text = "M"
        Me.KurzM.ToolTipText = "Taste M"
        Me.KurzM.Visible = False
        '
        'KurzN
        '
        Me.KurzN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzN.Image = CType(resources.GetObject("KurzN.Image"), System.Drawing.Image)
        Me.KurzN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzN.Name = "KurzN"
        Me.KurzN.Size = New System.Drawing.Size(23, 22)
        Me.KurzN.Text = "N"
        Me.KurzN.ToolTipText = "Taste N"
        Me.KurzN.Visible = False
        '
        'KurzO
        '
        Me.KurzO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzO.Image = CType(resources.GetObject("KurzO.Image"), System.Drawing.Image)
        Me.KurzO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzO.Name = "KurzO"
        Me.KurzO.Size = New System.Drawing.Size(23, 22)
        Me.KurzO.Text = "O"
        Me.KurzO.ToolTipText = "Taste O"
        Me.KurzO.Visible = False
        '
        'KurzP
        '
        Me.KurzP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzP.Image = CType(resources.GetObject("KurzP.Image"), System.Drawing.Image)
        Me.KurzP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzP.Name = "KurzP"
        Me.KurzP.Size = New System.Drawing.Size(23, 22)
        Me.KurzP.Text = "P"
        Me.KurzP.ToolTipText = "Taste P"
        Me.KurzP.Visible = False
        '
        'KurzQ
        '
        Me.KurzQ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzQ.Image = CType(resources.GetObject("KurzQ.Image"), System.Drawing.Image)
        Me.KurzQ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzQ.Name = "KurzQ"
        Me.KurzQ.Size = New System.Drawing.Size(23, 22)
        Me.KurzQ.Text = "Q"
        Me.KurzQ.ToolTipText = "Taste Q"
        Me.KurzQ.Visible = False
        '
        'KurzR
        '
        Me.KurzR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzR.Image = CType(resources.GetObject("KurzR.Image"), System.Drawing.Image)
        Me.KurzR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzR.Name = "KurzR"
        Me.KurzR.Size = New System.Drawing.Size(23, 22)
        Me.KurzR.Text = "R"
        Me.KurzR.ToolTipText = "Taste R"
        Me.KurzR.Visible = False
        '
        'KurzS
        '
        Me.KurzS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzS.Image = CType(resources.GetObject("KurzS.Image"), System.Drawing.Image)
        Me.KurzS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzS.Name = "KurzS"
        Me.KurzS.Size = New System.Drawing.Size(23, 22)
        Me.KurzS.Text = "S"
        Me.KurzS.ToolTipText = "Taste S"
        Me.KurzS.Visible = False
        '
        'KurzT
        '
        Me.KurzT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzT.Image = CType(resources.GetObject("KurzT.Image"), System.Drawing.Image)
        Me.KurzT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzT.Name = "KurzT"
        Me.KurzT.Size = New System.Drawing.Size(23, 22)
        Me.KurzT.Text = "T"
        Me.KurzT.ToolTipText = "Taste T"
        Me.KurzT.Visible = False
        '
        'KurzU
        '
        Me.KurzU.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzU.Image = CType(resources.GetObject("KurzU.Image"), System.Drawing.Image)
        Me.KurzU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzU.Name = "KurzU"
        Me.KurzU.Size = New System.Drawing.Size(23, 22)
        Me.KurzU.Text = "U"
        Me.KurzU.ToolTipText = "Taste U"
        Me.KurzU.Visible = False
        '
        'KurzV
        '
        Me.KurzV.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzV.Image = CType(resources.GetObject("KurzV.Image"), System.Drawing.Image)
        Me.KurzV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzV.Name = "KurzV"
        Me.KurzV.Size = New System.Drawing.Size(23, 22)
        Me.KurzV.Text = "V"
    End Sub

End Class
