Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.But_PMobil.Size = New System.Drawing.Size(26, 26)
        Me.But_PMobil.TabIndex = 3
        Me.But_PMobil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_PMobil, "Liste bearbeiten ...")
        Me.But_PMobil.UseVisualStyleBackColor = False
        '
        'But_PTelefon
        '
        Me.But_PTelefon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_PTelefon.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_PTelefon.BackgroundImage = My.Resources.Resources.file_edit
        Me.But_PTelefon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_PTelefon.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_PTelefon.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_PTelefon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_PTelefon.ForeColor = System.Drawing.Color.Black
        Me.But_PTelefon.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_PTelefon.Location = New System.Drawing.Point(389, 21)
        Me.But_PTelefon.Name = "But_PTelefon"
        Me.But_PTelefon.Size = New System.Drawing.Size(26, 26)
        Me.But_PTelefon.TabIndex = 1
        Me.But_PTelefon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_PTelefon, "Liste bearbeiten ...")
        Me.But_PTelefon.UseVisualStyleBackColor = False
        '
        'ComboPMobil
        '
        Me.ComboPMobil.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboPMobil.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboPMobil.ContextMenuStrip = Me.ContextC
        Me.ComboPMobil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPMobil.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPMobil.ForeColor = System.Drawing.Color.Black
        Me.ComboPMobil.FormattingEnabled = True
        Me.ComboPMobil.Location = New System.Drawing.Point(130, 55)
        Me.ComboPMobil.Name = "ComboPMobil"
        Me.ComboPMobil.Size = New System.Drawing.Size(253, 26)
        Me.ComboPMobil.TabIndex = 2
        '
        'ComboPTelefon
        '
        Me.ComboPTelefon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboPTelefon.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboPTelefon.ContextMenuStrip = Me.ContextC
        Me.ComboPTelefon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPTelefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPTelefon.ForeColor = System.Drawing.Color.Black
        Me.ComboPTelefon.FormattingEnabled = True
        Me.ComboPTelefon.Location = New System.Drawing.Point(130, 21)
        Me.ComboPTelefon.Name = "ComboPTelefon"
        Me.ComboPTelefon.Size = New System.Drawing.Size(253, 26)
        Me.ComboPTelefon.TabIndex = 0
        '
        'But_PWeb
        '
        Me.But_PWeb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_PWeb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_PWeb.BackgroundImage = My.Resources.Resources.file_edit
        Me.But_PWeb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_PWeb.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_PWeb.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_PWeb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_PWeb.ForeColor = System.Drawing.Color.Black
        Me.But_PWeb.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_PWeb.Location = New System.Drawing.Point(410, 188)
        Me.But_PWeb.Name = "But_PWeb"
        Me.But_PWeb.Size = New System.Drawing.Size(26, 26)
        Me.But_PWeb.TabIndex = 8
        Me.But_PWeb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_PWeb, "Liste bearbeiten ...")
        Me.But_PWeb.UseVisualStyleBackColor = False
        '
        'ComboPWeb
        '
        Me.ComboPWeb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboPWeb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboPWeb.ContextMenuStrip = Me.ContextC
        Me.ComboPWeb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPWeb.ForeColor = System.Drawing.Color.Black
        Me.ComboPWeb.FormattingEnabled = True
        Me.ComboPWeb.Location = New System.Drawing.Point(130, 188)
        Me.ComboPWeb.Name = "ComboPWeb"
        Me.ComboPWeb.Size = New System.Drawing.Size(274, 26)
        Me.ComboPWeb.TabIndex = 7
        '
        'But_PMail
        '
        Me.But_PMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_PMail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_PMail.BackgroundImage = My.Resources.Resources.file_edit
        Me.But_PMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_PMail.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_PMail.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_PMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_PMail.ForeColor = System.Drawing.Color.Black
        Me.But_PMail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_PMail.Location = New System.Drawing.Point(410, 154)
        Me.But_PMail.Name = "But_PMail"
        Me.But_PMail.Size = New System.Drawing.Size(26, 26)
        Me.But_PMail.TabIndex = 6
        Me.But_PMail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_PMail, "Liste bearbeiten ...")
        Me.But_PMail.UseVisualStyleBackColor = False
        '
        'ComboPMail
        '
        Me.ComboPMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboPMail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboPMail.ContextMenuStrip = Me.ContextC
        Me.ComboPMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPMail.ForeColor = System.Drawing.Color.Black
        Me.ComboPMail.FormattingEnabled = True
        Me.ComboPMail.Location = New System.Drawing.Point(129, 154)
        Me.ComboPMail.Name = "ComboPMail"
        Me.ComboPMail.Size = New System.Drawing.Size(275, 26)
        Me.ComboPMail.TabIndex = 5
        '
        'Bez20
        '
        Me.Bez20.AutoSize = True
        Me.Bez20.BackColor = System.Drawing.Color.Transparent
        Me.Bez20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez20.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez20.Location = New System.Drawing.Point(29, 21)
        Me.Bez20.Name = "Bez20"
        Me.Bez20.Size = New System.Drawing.Size(51, 15)
        Me.Bez20.TabIndex = 2
        Me.Bez20.Text = "Telefon:"
        '
        'Bez21
        '
        Me.Bez21.AutoSize = True
        Me.Bez21.BackColor = System.Drawing.Color.Transparent
        Me.Bez21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez21.Location = New System.Drawing.Point(28, 55)
        Me.Bez21.Name = "Bez21"
        Me.Bez21.Size = New System.Drawing.Size(41, 15)
        Me.Bez21.TabIndex = 4
        Me.Bez21.Text = "Mobil:"
        '
        'Bez22
        '
        Me.Bez22.AutoSize = True
        Me.Bez22.BackColor = System.Drawing.Color.Transparent
        Me.Bez22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez22.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez22.Location = New System.Drawing.Point(29, 89)
        Me.Bez22.Name = "Bez22"
        Me.Bez22.Size = New System.Drawing.Size(30, 15)
        Me.Bez22.TabIndex = 6
        Me.Bez22.Text = "Fax:"
        '
        'Bez23
        '
        Me.Bez23.AutoSize = True
        Me.Bez23.BackColor = System.Drawing.Color.Transparent
        Me.Bez23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez23.Location = New System.Drawing.Point(29, 154)
        Me.Bez23.Name = "Bez23"
        Me.Bez23.Size = New System.Drawing.Size(46, 15)
        Me.Bez23.TabIndex = 8
        Me.Bez23.Text = "E-Mail:"
        '
        'Bez25
        '
        Me.Bez25.AutoSize = True
        Me.Bez25.BackColor = System.Drawing.Color.Transparent
        Me.Bez25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez25.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez25.Location = New System.Drawing.Point(28, 188)
        Me.Bez25.Name = "Bez25"
        Me.Bez25.Size = New System.Drawing.Size(61, 15)
        Me.Bez25.TabIndex = 12
        Me.Bez25.Text = "Webseite:"
        '
        'Text21
        '
        Me.Text21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text21.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text21.ContextMenuStrip = Me.ContextC
        Me.Text21.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text21.ForeColor = System.Drawing.Color.Black
        Me.Text21.Location = New System.Drawing.Point(129, 87)
        Me.Text21.MaxLength = 40
        Me.Text21.Multiline = True
        Me.Text21.Name = "Text21"
        Me.Text21.ShortcutsEnabled = False
        Me.Text21.Size = New System.Drawing.Size(190, 22)
        Me.Text21.TabIndex = 4
        Me.Text21.WordWrap = False
        '
        'Lab_Privat
        '
        Me.Lab_Privat.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_Privat.Location = New System.Drawing.Point(651, 287)
        Me.Lab_Privat.Name = "Lab_Privat"
        Me.Lab_Privat.Size = New System.Drawing.Size(28, 10)
        Me.Lab_Privat.TabIndex = 37
        Me.Lab_Privat.Visible = False
        '
        'TabFoto
        '
        Me.TabFoto.BackColor = System.Drawing.Color.White
        Me.TabFoto.Controls.Add(Me.LabInfoLoad)
        Me.TabFoto.Controls.Add(Me.But_Pic_Edit)
        Me.TabFoto.Controls.Add(Me.LabProY1)
        Me.TabFoto.Controls.Add(Me.PanelPro)
        Me.TabFoto.Controls.Add(Me.But_Pic_Save)
        Me.TabFoto.Controls.Add(Me.But_Pic_Add)
        Me.TabFoto.Controls.Add(Me.But_Pic_No)
        Me.TabFoto.Controls.Add(Me.FotoDrop)
        Me.TabFoto.Controls.Add(Me.FotoBox)
        Me.TabFoto.Controls.Add(Me.BezPX)
        Me.TabFoto.Controls.Add(Me.LabProY)
        Me.TabFoto.Controls.Add(Me.LabLeft)
        Me.TabFoto.ImageIndex = 9
        Me.TabFoto.Location = New System.Drawing.Point(4, 23)
        Me.TabFoto.Name = "TabFoto"
        Me.TabFoto.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFoto.Size = New System.Drawing.Size(726, 399)
        Me.TabFoto.TabIndex = 5
        Me.TabFoto.Text = "Foto"
        '
        'LabInfoLoad
        '
        Me.LabInfoLoad.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabInfoLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabInfoLoad.Location = New System.Drawing.Point(113, 86)
        Me.LabInfoLoad.Name = "LabInfoLoad"
        Me.LabInfoLoad.Size = New System.Drawing.Size(120, 23)
        Me.LabInfoLoad.TabIndex = 69
        Me.LabInfoLoad.Text = "Fotoliste laden ..."
        Me.LabInfoLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabInfoLoad.Visible = False
        '
        'But_Pic_Edit
        '
        Me.But_Pic_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Pic_Edit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Pic_Edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Pic_Edit.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Pic_Edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Pic_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Pic_Edit.ForeColor = System.Drawing.Color.Black
        Me.But_Pic_Edit.Image = My.Resources.Resources.file_edit_view
        Me.But_Pic_Edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Pic_Edit.Location = New System.Drawing.Point(133, 341)
        Me.But_Pic_Edit.Name = "But_Pic_Edit"
        Me.But_Pic_Edit.Size = New System.Drawing.Size(88, 24)
        Me.But_Pic_Edit.TabIndex = 1
        Me.But_Pic_Edit.Text = "Bearbeiten"
        Me.But_Pic_Edit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_Pic_Edit, "Foto bearbeiten ...")
        Me.But_Pic_Edit.UseVisualStyleBackColor = False
        '
        'LabProY1
        '
        Me.LabProY1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabProY1.BackColor = System.Drawing.Color.DarkOrange
        Me.LabProY1.Location = New System.Drawing.Point(24, 24)
        Me.LabProY1.Name = "LabProY1"
        Me.LabProY1.Size = New System.Drawing.Size(337, 6)
        Me.LabProY1.TabIndex = 66
        '
        'PanelPro
        '
        Me.PanelPro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPro.AutoSize = True
        Me.PanelPro.BackColor = System.Drawing.Color.Transparent
        Me.PanelPro.Controls.Add(Me.ListPro)
        Me.PanelPro.Controls.Add(Me.LabPro)
        Me.PanelPro.Controls.Add(Me.IconShow)
        Me.PanelPro.ForeColor = System.Drawing.Color.White
        Me.PanelPro.Location = New System.Drawing.Point(402, 21)
        Me.PanelPro.Name = "PanelPro"
        Me.PanelPro.Size = New System.Drawing.Size(296, 399)
        Me.PanelPro.TabIndex = 61
        Me.PanelPro.Visible = False
        '
        'ListPro
        '
        Me.ListPro.AllowDrop = True
        Me.ListPro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListPro.AutoArrange = False
        Me.ListPro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListPro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListPro.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col4, Me.Col5, Me.Col6})
        Me.ListPro.ContextMenuStrip = Me.ContextFO
        Me.ListPro.ForeColor = System.Drawing.Color.Black
        Me.ListPro.FullRowSelect = True
        Me.ListPro.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListPro.HideSelection = False
        Me.ListPro.LabelWrap = False
        Me.ListPro.Location = New System.Drawing.Point(0, 149)
        Me.ListPro.MultiSelect = False
        Me.ListPro.Name = "ListPro"
        Me.ListPro.ShowGroups = False
        Me.ListPro.ShowItemToolTips = True
        Me.ListPro.Size = New System.Drawing.Size(296, 230)
        Me.ListPro.TabIndex = 0
        Me.ListPro.UseCompatibleStateImageBehavior = False
        Me.ListPro.View = System.Windows.Forms.View.Details
        '
        'Col5
        '
        Me.Col5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col5.Width = 40
        '
        'Col6
        '
        Me.Col6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ContextFO
        '
        Me.ContextFO.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Foto_FileSystem, Me.Foto_FileToExplorer, Me.ToolStripSeparator2, Me.Foto_FileSortName, Me.Foto_FileSortByte, Me.Foto_FileSortDate})
        Me.ContextFO.Name = "ContextFO"
        Me.ContextFO.ShowItemToolTips = False
        Me.ContextFO.Size = New System.Drawing.Size(212, 120)
        '
        'Foto_FileSystem
        '
        Me.Foto_FileSystem.Name = "Foto_FileSystem"
        Me.Foto_FileSystem.Size = New System.Drawing.Size(211, 22)
        Me.Foto_FileSystem.Text = "Foto öffnen (&System)"
        '
        'Foto_FileToExplorer
        '
        Me.Foto_FileToExplorer.Name = "Foto_FileToExplorer"
        Me.Foto_FileToExplorer.Size = New System.Drawing.Size(211, 22)
        Me.Foto_FileToExplorer.Text = "Foto im &Explorer anzeigen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(208, 6)
        '
        'Foto_FileSortName
        '
        Me.Foto_FileSortName.Image = My.Resources.Resources.yescheck_white
        Me.Foto_FileSortName.Name = "Foto_FileSortName"
        Me.Foto_FileSortName.Size = New System.Drawing.Size(211, 22)
        Me.Foto_FileSortName.Text = "Sortieren nach &Name"
        '
        'Foto_FileSortByte
        '
        Me.Foto_FileSortByte.Name = "Foto_FileSortByte"
        Me.Foto_FileSortByte.Size = New System.Drawing.Size(211, 22)
        Me.Foto_FileSortByte.Text = "Sortieren nach &Größe"
        '
        'Foto_FileSortDate
        '
        Me.Foto_FileSortDate.Name = "Foto_FileSortDate"
        Me.Foto_FileSortDate.Size = New System.Drawing.Size(211, 22)
        Me.Foto_FileSortDate.Text = "Sortieren nach &Datum"
        '
        'LabPro
        '
        Me.LabPro.BackColor = System.Drawing.Color.Gainsboro
        Me.LabPro.ContextMenuStrip = Me.ContextFO
        Me.LabPro.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabPro.ForeColor = System.Drawing.Color.Black
        Me.LabPro.Location = New System.Drawing.Point(0, 379)
        Me.LabPro.Name = "LabPro"
        Me.LabPro.Size = New System.Drawing.Size(296, 20)
        Me.LabPro.TabIndex = 1
        Me.LabPro.Text = "Anzahl"
        Me.LabPro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTippN.SetToolTip(Me.LabPro, "Ordner im Explorer öffnen ...")
        '
        'IconShow
        '
        Me.IconShow.BackColor = System.Drawing.Color.Gainsboro
        Me.IconShow.ContextMenuStrip = Me.ContextFO
        Me.IconShow.Dock = System.Windows.Forms.DockStyle.Top
        Me.IconShow.Location = New System.Drawing.Point(0, 0)
        Me.IconShow.Name = "IconShow"
        Me.IconShow.Size = New System.Drawing.Size(296, 149)
        Me.IconShow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.IconShow.TabIndex = 63
        Me.IconShow.TabStop = False
        Me.ToolTippN.SetToolTip(Me.IconShow, "Nur ein Klick, um dieses " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Foto hinzufügen ...")
        '
        'But_Pic_Save
        '
        Me.But_Pic_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.But_Pic_Save.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Pic_Save.BackgroundImage = CType(resources.GetObject("But_Pic_Save.BackgroundImage"), System.Drawing.Image)
        Me.But_Pic_Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Pic_Save.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Pic_Save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Pic_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Pic_Save.ForeColor = System.Drawing.Color.Black
        Me.But_Pic_Save.Location = New System.Drawing.Point(55, 338)
        Me.But_Pic_Save.Name = "But_Pic_Save"
        Me.But_Pic_Save.Size = New System.Drawing.Size(28, 24)
        Me.But_Pic_Save.TabIndex = 2
        Me.ToolTippN.SetToolTip(Me.But_Pic_Save, "Foto speichern ...")
        Me.But_Pic_Save.UseVisualStyleBackColor = False
        Me.But_Pic_Save.Visible = False
        '
        'But_Pic_Add
        '
        Me.But_Pic_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Pic_Add.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Pic_Add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.But_Pic_Add.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Pic_Add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Pic_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Pic_Add.ForeColor = System.Drawing.Color.Black
        Me.But_Pic_Add.Image = My.Resources.Resources.drop_white
        Me.But_Pic_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Pic_Add.Location = New System.Drawing.Point(227, 340)
        Me.But_Pic_Add.Name = "But_Pic_Add"
        Me.But_Pic_Add.Size = New System.Drawing.Size(138, 24)
        Me.But_Pic_Add.TabIndex = 0
        Me.But_Pic_Add.Text = "Datei &öffnen"
        Me.But_Pic_Add.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_Pic_Add, "Datei für Foto des Datensatzes auswählen ...")
        Me.But_Pic_Add.UseVisualStyleBackColor = False
        '
        'But_Pic_No
        '
        Me.But_Pic_No.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.But_Pic_No.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Pic_No.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Pic_No.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Pic_No.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Pic_No.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Pic_No.ForeColor = System.Drawing.Color.Black
        Me.But_Pic_No.Image = My.Resources.Resources.remove_16
        Me.But_Pic_No.Location = New System.Drawing.Point(21, 338)
        Me.But_Pic_No.Name = "But_Pic_No"
        Me.But_Pic_No.Size = New System.Drawing.Size(28, 24)
        Me.But_Pic_No.TabIndex = 3
        Me.ToolTippN.SetToolTip(Me.But_Pic_No, "Foto entfernen ...")
        Me.But_Pic_No.UseVisualStyleBackColor = False
        '
        'FotoDrop
        '
        Me.FotoDrop.AllowDrop = True
        Me.FotoDrop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FotoDrop.BackColor = System.Drawing.Color.Ivory
        Me.FotoDrop.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FotoDrop.Cursor = System.Windows.Forms.Cursors.Default
        Me.FotoDrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FotoDrop.ForeColor = System.Drawing.Color.Black
        Me.FotoDrop.Location = New System.Drawing.Point(402, 24)
        Me.FotoDrop.Margin = New System.Windows.Forms.Padding(10)
        Me.FotoDrop.Multiline = True
        Me.FotoDrop.Name = "FotoDrop"
        Me.FotoDrop.ReadOnly = True
        Me.FotoDrop.ShortcutsEnabled = False
        Me.FotoDrop.Size = New System.Drawing.Size(296, 338)
        Me.FotoDrop.TabIndex = 23
        Me.FotoDrop.TabStop = False
        '
        'FotoBox
        '
        Me.FotoBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FotoBox.BackColor = System.Drawing.Color.White
        Me.FotoBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.FotoBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.FotoBox.Location = New System.Drawing.Point(24, 33)
        Me.FotoBox.Name = "FotoBox"
        Me.FotoBox.Size = New System.Drawing.Size(337, 265)
        Me.FotoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.FotoBox.TabIndex = 17
        Me.FotoBox.TabStop = False
        Me.FotoBox.WaitOnLoad = True
        '
        'BezPX
        '
        Me.BezPX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BezPX.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezPX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezPX.Location = New System.Drawing.Point(24, 302)
        Me.BezPX.Name = "BezPX"
        Me.BezPX.Size = New System.Drawing.Size(337, 23)
        Me.BezPX.TabIndex = 60
        Me.BezPX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTippN.SetToolTip(Me.BezPX, "Abmessung in Pixel und " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dateigröße in Bytes ...")
        '
        'LabProY
        '
        Me.LabProY.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabProY.BackColor = System.Drawing.Color.Gainsboro
        Me.LabProY.Location = New System.Drawing.Point(21, 21)
        Me.LabProY.Name = "LabProY"
        Me.LabProY.Size = New System.Drawing.Size(344, 309)
        Me.LabProY.TabIndex = 62
        '
        'LabLeft
        '
        Me.LabLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabLeft.Image = My.Resources.Resources.file_edit_c
        Me.LabLeft.Location = New System.Drawing.Point(370, 47)
        Me.LabLeft.Name = "LabLeft"
        Me.LabLeft.Size = New System.Drawing.Size(26, 275)
        Me.LabLeft.TabIndex = 64
        Me.LabLeft.Visible = False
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
        'TabOther
        '
        Me.TabOther.BackColor = System.Drawing.Color.White
        Me.TabOther.Controls.Add(Me.LabProRtf)
        Me.TabOther.Controls.Add(Me.LabEdit2)
        Me.TabOther.Controls.Add(Me.LabEdit1)
        Me.TabOther.Controls.Add(Me.Bez65)
        Me.TabOther.Controls.Add(Me.Text65)
        Me.TabOther.Controls.Add(Me.DateTimePicker4)
        Me.TabOther.Controls.Add(Me.DateTimePicker1)
        Me.TabOther.Controls.Add(Me.LabBez60)
        Me.TabOther.Controls.Add(Me.PicBez60)
        Me.TabOther.Controls.Add(Me.Text64)
        Me.TabOther.Controls.Add(Me.Label15)
        Me.TabOther.Controls.Add(Me.But_Del4)
        Me.TabOther.Controls.Add(Me.Text61)
        Me.TabOther.Controls.Add(Me.ButZ)
        Me.TabOther.Controls.Add(Me.ButC)
        Me.TabOther.Controls.Add(Me.CoSize)
        Me.TabOther.Controls.Add(Me.ButU)
        Me.TabOther.Controls.Add(Me.ButK)
        Me.TabOther.Controls.Add(Me.ButF)
        Me.TabOther.Controls.Add(Me.RtfBox)
        Me.TabOther.Controls.Add(Me.CheckGebOFF)
        Me.TabOther.Controls.Add(Me.ComboBox9)
        Me.TabOther.Controls.Add(Me.Bez60)
        Me.TabOther.Controls.Add(Me.Bez61)
        Me.TabOther.Controls.Add(Me.Bez62)
        Me.TabOther.Controls.Add(Me.Bez63)
        Me.TabOther.Controls.Add(Me.Text62)
        Me.TabOther.Controls.Add(Me.But_Del1)
        Me.TabOther.Controls.Add(Me.Lab_Other)
        Me.TabOther.Controls.Add(Me.Lab_Other2)
        Me.TabOther.Controls.Add(Me.ButD)
        Me.TabOther.ImageIndex = 5
        Me.TabOther.Location = New System.Drawing.Point(4, 23)
        Me.TabOther.Name = "TabOther"
        Me.TabOther.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOther.Size = New System.Drawing.Size(726, 399)
        Me.TabOther.TabIndex = 4
        Me.TabOther.Text = "Sonstiges"
        '
        'LabProRtf
        '
        Me.LabProRtf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabProRtf.AutoSize = True
        Me.LabProRtf.Location = New System.Drawing.Point(37, 306)
        Me.LabProRtf.Name = "LabProRtf"
        Me.LabProRtf.Size = New System.Drawing.Size(0, 13)
        Me.LabProRtf.TabIndex = 52
        '
        'LabEdit2
        '
        Me.LabEdit2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabEdit2.Image = My.Resources.Resources.dat_left_16
        Me.LabEdit2.Location = New System.Drawing.Point(557, 111)
        Me.LabEdit2.Name = "LabEdit2"
        Me.LabEdit2.Size = New System.Drawing.Size(10, 23)
        Me.LabEdit2.TabIndex = 51
        '
        'LabEdit1
        '
        Me.LabEdit1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabEdit1.Image = My.Resources.Resources.dat_left_16
        Me.LabEdit1.Location = New System.Drawing.Point(557, 40)
        Me.LabEdit1.Name = "LabEdit1"
        Me.LabEdit1.Size = New System.Drawing.Size(10, 23)
        Me.LabEdit1.TabIndex = 50
        '
        'Bez65
        '
        Me.Bez65.AutoSize = True
        Me.Bez65.BackColor = System.Drawing.Color.Transparent
        Me.Bez65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez65.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez65.Location = New System.Drawing.Point(30, 21)
        Me.Bez65.Name = "Bez65"
        Me.Bez65.Size = New System.Drawing.Size(85, 15)
        Me.Bez65.TabIndex = 49
        Me.Bez65.Text = "Geburtsname:"
        '
        'Text65
        '
        Me.Text65.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text65.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text65.ContextMenuStrip = Me.ContextC
        Me.Text65.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text65.ForeColor = System.Drawing.Color.Black
        Me.Text65.Location = New System.Drawing.Point(50, 41)
        Me.Text65.MaxLength = 500
        Me.Text65.Multiline = True
        Me.Text65.Name = "Text65"
        Me.Text65.Size = New System.Drawing.Size(188, 20)
        Me.Text65.TabIndex = 0
        Me.ToolTippN.SetToolTip(Me.Text65, "Geben Sie hier den Geburtsnamen an.")
        Me.Text65.WordWrap = False
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker4.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker4.Location = New System.Drawing.Point(573, 111)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(110, 24)
        Me.DateTimePicker4.TabIndex = 6
        Me.ToolTippN.SetToolTip(Me.DateTimePicker4, "Todestag festlegen ...")
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(573, 40)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 24)
        Me.DateTimePicker1.TabIndex = 2
        Me.ToolTippN.SetToolTip(Me.DateTimePicker1, "Geburtstag festlegen ...")
        '
        'LabBez60
        '
        Me.LabBez60.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabBez60.AutoSize = True
        Me.LabBez60.BackColor = System.Drawing.Color.Transparent
        Me.LabBez60.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabBez60.ForeColor = System.Drawing.Color.Black
        Me.LabBez60.Location = New System.Drawing.Point(266, 361)
        Me.LabBez60.Name = "LabBez60"
        Me.LabBez60.Size = New System.Drawing.Size(449, 13)
        Me.LabBez60.TabIndex = 47
        Me.LabBez60.Text = "Markieren Sie den gesamten Text oder einzelne Textfragmente um die Bearbeitung zu" &
    " starten." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTippN.SetToolTip(Me.LabBez60, "Alles zum Bearbeiten markieren ...")
        '
        'PicBez60
        '
        Me.PicBez60.BackColor = System.Drawing.Color.Transparent
        Me.PicBez60.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicBez60.Image = My.Resources.Resources.rgb_006p
        Me.PicBez60.Location = New System.Drawing.Point(14, 156)
        Me.PicBez60.Name = "PicBez60"
        Me.PicBez60.Size = New System.Drawing.Size(16, 16)
        Me.PicBez60.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicBez60.TabIndex = 46
        Me.PicBez60.TabStop = False
        Me.ToolTippN.SetToolTip(Me.PicBez60, "Alles zum Bearbeiten markieren ...")
        '
        'Text64
        '
        Me.Text64.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text64.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text64.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text64.ForeColor = System.Drawing.Color.Black
        Me.Text64.Location = New System.Drawing.Point(419, 111)
        Me.Text64.Name = "Text64"
        Me.Text64.Size = New System.Drawing.Size(127, 20)
        Me.Text64.TabIndex = 6
        Me.Text64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label15.Location = New System.Drawing.Point(399, 92)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 15)
        Me.Label15.TabIndex = 45
        Me.Label15.Text = "Verstorben †:"
        '
        'But_Del4
        '
        Me.But_Del4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Del4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Del4.BackgroundImage = CType(resources.GetObject("But_Del4.BackgroundImage"), System.Drawing.Image)
        Me.But_Del4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Del4.Enabled = False
        Me.But_Del4.FlatAppearance.BorderSize = 0
        Me.But_Del4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Del4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Del4.ForeColor = System.Drawing.Color.Transparent
        Me.But_Del4.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.But_Del4.Location = New System.Drawing.Point(689, 111)
        Me.But_Del4.Name = "But_Del4"
        Me.But_Del4.Size = New System.Drawing.Size(26, 26)
        Me.But_Del4.TabIndex = 7
        Me.ToolTippN.SetToolTip(Me.But_Del4, "Todestag entfernen ...")
        Me.But_Del4.UseVisualStyleBackColor = False
        '
        'Text61
        '
        Me.Text61.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text61.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text61.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text61.ForeColor = System.Drawing.Color.Black
        Me.Text61.Location = New System.Drawing.Point(419, 40)
        Me.Text61.Name = "Text61"
        Me.Text61.Size = New System.Drawing.Size(127, 20)
        Me.Text61.TabIndex = 41
        Me.Text61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButZ
        '
        Me.ButZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButZ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButZ.Enabled = False
        Me.ButZ.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButZ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButZ.ForeColor = System.Drawing.Color.Black
        Me.ButZ.Location = New System.Drawing.Point(372, 306)
        Me.ButZ.Name = "ButZ"
        Me.ButZ.Size = New System.Drawing.Size(93, 24)
        Me.ButZ.TabIndex = 13
        Me.ButZ.Text = "Zurücksetzen"
        Me.ToolTippN.SetToolTip(Me.ButZ, "Formatierung entfernen ...")
        Me.ButZ.UseVisualStyleBackColor = False
        '
        'ButC
        '
        Me.ButC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButC.Enabled = False
        Me.ButC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButC.ForeColor = System.Drawing.Color.Black
        Me.ButC.Location = New System.Drawing.Point(656, 306)
        Me.ButC.Name = "ButC"
        Me.ButC.Size = New System.Drawing.Size(59, 25)
        Me.ButC.TabIndex = 8
        Me.ButC.Text = "Farbe"
        Me.ToolTippN.SetToolTip(Me.ButC, "Schriftfarbe bestimmen ...")
        Me.ButC.UseVisualStyleBackColor = False
        '
        'CoSize
        '
        Me.CoSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CoSize.Enabled = False
        Me.CoSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoSize.FormattingEnabled = True
        Me.CoSize.Location = New System.Drawing.Point(584, 306)
        Me.CoSize.Name = "CoSize"
        Me.CoSize.Size = New System.Drawing.Size(61, 24)
        Me.CoSize.TabIndex = 9
        Me.CoSize.Text = "Größe"
        Me.ToolTippN.SetToolTip(Me.CoSize, "Hier können Sie die Schriftgröße ändern.")
        '
        'ButU
        '
        Me.ButU.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButU.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButU.Enabled = False
        Me.ButU.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButU.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButU.ForeColor = System.Drawing.Color.Black
        Me.ButU.Location = New System.Drawing.Point(536, 306)
        Me.ButU.Name = "ButU"
        Me.ButU.Size = New System.Drawing.Size(25, 24)
        Me.ButU.TabIndex = 10
        Me.ButU.Text = "U"
        Me.ToolTippN.SetToolTip(Me.ButU, "Unterstrichen")
        Me.ButU.UseVisualStyleBackColor = False
        '
        'ButK
        '
        Me.ButK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButK.Enabled = False
        Me.ButK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButK.ForeColor = System.Drawing.Color.Black
        Me.ButK.Location = New System.Drawing.Point(505, 306)
        Me.ButK.Name = "ButK"
        Me.ButK.Size = New System.Drawing.Size(25, 24)
        Me.ButK.TabIndex = 11
        Me.ButK.Text = "K"
        Me.ToolTippN.SetToolTip(Me.ButK, "Kursiv")
        Me.ButK.UseVisualStyleBackColor = False
        '
        'ButF
        '
        Me.ButF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButF.Enabled = False
        Me.ButF.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButF.ForeColor = System.Drawing.Color.Black
        Me.ButF.Location = New System.Drawing.Point(474, 306)
        Me.ButF.Name = "ButF"
        Me.ButF.Size = New System.Drawing.Size(25, 24)
        Me.ButF.TabIndex = 12
        Me.ButF.TabStop = False
        Me.ButF.Text = "F"
        Me.ToolTippN.SetToolTip(Me.ButF, "Fett")
        Me.ButF.UseVisualStyleBackColor = False
        '
        'RtfBox
        '
        Me.RtfBox.AcceptsTab = True
        Me.RtfBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RtfBox.AutoWordSelection = True
        Me.RtfBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RtfBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RtfBox.ContextMenuStrip = Me.ContextC
        Me.RtfBox.DetectUrls = False
        Me.RtfBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RtfBox.ForeColor = System.Drawing.Color.Black
        Me.RtfBox.HideSelection = False
        Me.RtfBox.Location = New System.Drawing.Point(42, 178)
        Me.RtfBox.MaxLength = 20000
        Me.RtfBox.Name = "RtfBox"
        Me.RtfBox.ShortcutsEnabled = False
        Me.RtfBox.ShowSelectionMargin = True
        Me.RtfBox.Size = New System.Drawing.Size(670, 122)
        Me.RtfBox.TabIndex = 7
        Me.RtfBox.Text = ""
        '
        'CheckGebOFF
        '
        Me.CheckGebOFF.AutoSize = True
        Me.CheckGebOFF.Location = New System.Drawing.Point(50, 72)
        Me.CheckGebOFF.Name = "CheckGebOFF"
        Me.CheckGebOFF.Size = New System.Drawing.Size(280, 17)
        Me.CheckGebOFF.TabIndex = 4
        Me.CheckGebOFF.Text = "Diesen Geburtstag von der Überprüfung ausschließen"
        Me.ToolTippN.SetToolTip(Me.CheckGebOFF, "Ist diese Funktion aktiviert wird bei diesem Datensatz die " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Überprüfung nicht durchgeführt.")
        Me.CheckGebOFF.UseVisualStyleBackColor = True
        Me.CheckGebOFF.Visible = False
        '
        'ComboBox9
        '
        Me.ComboBox9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox9.ContextMenuStrip = Me.ContextC
        Me.ComboBox9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox9.ForeColor = System.Drawing.Color.Black
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(50, 111)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(162, 26)
        Me.ComboBox9.TabIndex = 5
        Me.ComboBox9.Text = "Keine Angabe"
        '
        'Bez60
        '
        Me.Bez60.AutoSize = True
        Me.Bez60.BackColor = System.Drawing.Color.Transparent
        Me.Bez60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez60.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez60.Location = New System.Drawing.Point(30, 155)
        Me.Bez60.Name = "Bez60"
        Me.Bez60.Size = New System.Drawing.Size(74, 15)
        Me.Bez60.TabIndex = 12
        Me.Bez60.Text = "Bemerkung:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTippN.SetToolTip(Me.Bez60, "Alles zum Bearbeiten markieren ...")
        '
        'Bez61
        '
        Me.Bez61.AutoSize = True
        Me.Bez61.BackColor = System.Drawing.Color.Transparent
        Me.Bez61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez61.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez61.Location = New System.Drawing.Point(30, 92)
        Me.Bez61.Name = "Bez61"
        Me.Bez61.Size = New System.Drawing.Size(71, 15)
        Me.Bez61.TabIndex = 24
        Me.Bez61.Text = "Geschlecht:"
        '
        'Bez62
        '
        Me.Bez62.AutoSize = True
        Me.Bez62.BackColor = System.Drawing.Color.Transparent
        Me.Bez62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez62.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez62.Location = New System.Drawing.Point(242, 21)
        Me.Bez62.Name = "Bez62"
        Me.Bez62.Size = New System.Drawing.Size(67, 15)
        Me.Bez62.TabIndex = 16
        Me.Bez62.Text = "Geburtsort:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Bez63
        '
        Me.Bez63.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bez63.AutoSize = True
        Me.Bez63.BackColor = System.Drawing.Color.Transparent
        Me.Bez63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez63.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez63.Location = New System.Drawing.Point(399, 21)
        Me.Bez63.Name = "Bez63"
        Me.Bez63.Size = New System.Drawing.Size(70, 15)
        Me.Bez63.TabIndex = 18
        Me.Bez63.Text = "Geburtstag:"
        '
        'Text62
        '
        Me.Text62.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text62.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text62.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text62.ContextMenuStrip = Me.ContextC
        Me.Text62.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text62.ForeColor = System.Drawing.Color.Black
        Me.Text62.Location = New System.Drawing.Point(262, 40)
        Me.Text62.MaxLength = 500
        Me.Text62.Multiline = True
        Me.Text62.Name = "Text62"
        Me.Text62.Size = New System.Drawing.Size(130, 20)
        Me.Text62.TabIndex = 1
        Me.ToolTippN.SetToolTip(Me.Text62, "Geben Sie hier den Geburtsort an.")
        Me.Text62.WordWrap = False
        '
        'But_Del1
        '
        Me.But_Del1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Del1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Del1.BackgroundImage = CType(resources.GetObject("But_Del1.BackgroundImage"), System.Drawing.Image)
        Me.But_Del1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Del1.Enabled = False
        Me.But_Del1.FlatAppearance.BorderSize = 0
        Me.But_Del1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Del1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Del1.ForeColor = System.Drawing.Color.Transparent
        Me.But_Del1.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.But_Del1.Location = New System.Drawing.Point(689, 40)
        Me.But_Del1.Name = "But_Del1"
        Me.But_Del1.Size = New System.Drawing.Size(26, 26)
        Me.But_Del1.TabIndex = 3
        Me.ToolTippN.SetToolTip(Me.But_Del1, "Geburtstag entfernen ...")
        Me.But_Del1.UseVisualStyleBackColor = False
        '
        'Lab_Other
        '
        Me.Lab_Other.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_Other.Location = New System.Drawing.Point(6, 405)
        Me.Lab_Other.Name = "Lab_Other"
        Me.Lab_Other.Size = New System.Drawing.Size(21, 10)
        Me.Lab_Other.TabIndex = 40
        Me.Lab_Other.Visible = False
        '
        'Lab_Other2
        '
        Me.Lab_Other2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lab_Other2.BackColor = System.Drawing.Color.LightGray
        Me.Lab_Other2.Location = New System.Drawing.Point(37, 172)
        Me.Lab_Other2.Name = "Lab_Other2"
        Me.Lab_Other2.Size = New System.Drawing.Size(678, 121)
        Me.Lab_Other2.TabIndex = 42
        Me.Lab_Other2.Visible = False
        '
        'ButD
        '
        Me.ButD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButD.BackColor = System.Drawing.Color.Gainsboro
        Me.ButD.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButD.ForeColor = System.Drawing.Color.Black
        Me.ButD.Location = New System.Drawing.Point(372, 306)
        Me.ButD.Name = "ButD"
        Me.ButD.Size = New System.Drawing.Size(93, 24)
        Me.ButD.TabIndex = 13
        Me.ButD.TabStop = False
        Me.ButD.Text = "Zurücksetzen"
        Me.ToolTippN.SetToolTip(Me.ButD, "Nur reinen Text ohne Formatierung anzeigen ...")
        Me.ButD.UseVisualStyleBackColor = False
        '
        'TabPost
        '
        Me.TabPost.BackColor = System.Drawing.Color.White
        Me.TabPost.Controls.Add(Me.But_Taf)
        Me.TabPost.Controls.Add(Me.PictureBox2)
        Me.TabPost.Controls.Add(Me.But_PlusCodeView)
        Me.TabPost.Controls.Add(Me.Text08)
        Me.TabPost.Controls.Add(Me.Label13)
        Me.TabPost.Controls.Add(Me.Bez0H)
        Me.TabPost.Controls.Add(Me.ComboBox4)
        Me.TabPost.Controls.Add(Me.ComboBox1)
        Me.TabPost.Controls.Add(Me.Text02)
        Me.TabPost.Controls.Add(Me.But_PLZ)
        Me.TabPost.Controls.Add(Me.ComboBox5)
        Me.TabPost.Controls.Add(Me.Bez01)
        Me.TabPost.Controls.Add(Me.Bez02)
        Me.TabPost.Controls.Add(Me.Bez03)
        Me.TabPost.Controls.Add(Me.Bez04)
        Me.TabPost.Controls.Add(Me.Bez05)
        Me.TabPost.Controls.Add(Me.Bez07)
        Me.TabPost.Controls.Add(Me.Bez08)
        Me.TabPost.Controls.Add(Me.Text01)
        Me.TabPost.Controls.Add(Me.Text03)
        Me.TabPost.Controls.Add(Me.Text04)
        Me.TabPost.Controls.Add(Me.Text06)
        Me.TabPost.Controls.Add(Me.Text07)
        Me.TabPost.Controls.Add(Me.Lab_Post)
        Me.TabPost.Controls.Add(Me.Bez090)
        Me.TabPost.ImageIndex = 0
        Me.TabPost.Location = New System.Drawing.Point(4, 23)
        Me.TabPost.Name = "TabPost"
        Me.TabPost.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPost.Size = New System.Drawing.Size(726, 399)
        Me.TabPost.TabIndex = 0
        Me.TabPost.Text = "Anschrift"
        '
        'But_Taf
        '
        Me.But_Taf.BackgroundImage = My.Resources.Resources.all_order
        Me.But_Taf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Taf.FlatAppearance.BorderSize = 0
        Me.But_Taf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Taf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Taf.Location = New System.Drawing.Point(110, 38)
        Me.But_Taf.Name = "But_Taf"
        Me.But_Taf.Size = New System.Drawing.Size(23, 23)
        Me.But_Taf.TabIndex = 41
        Me.ToolTippN.SetToolTip(Me.But_Taf, "Vorname und Name tauschen ...")
        Me.But_Taf.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.pluscode24
        Me.PictureBox2.Location = New System.Drawing.Point(113, 337)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 40
        Me.PictureBox2.TabStop = False
        '
        'But_PlusCodeView
        '
        Me.But_PlusCodeView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_PlusCodeView.AutoSize = True
        Me.But_PlusCodeView.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_PlusCodeView.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_PlusCodeView.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_PlusCodeView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_PlusCodeView.ForeColor = System.Drawing.Color.Black
        Me.But_PlusCodeView.Image = My.Resources.Resources.google_16
        Me.But_PlusCodeView.Location = New System.Drawing.Point(520, 337)
        Me.But_PlusCodeView.Name = "But_PlusCodeView"
        Me.But_PlusCodeView.Size = New System.Drawing.Size(134, 26)
        Me.But_PlusCodeView.TabIndex = 12
        Me.But_PlusCodeView.Text = " Plus &Code ermitteln"
        Me.But_PlusCodeView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTippN.SetToolTip(Me.But_PlusCodeView, "Plus Code mit aktueller Adresse mit Google ermitteln ...")
        Me.But_PlusCodeView.UseVisualStyleBackColor = False
        Me.But_PlusCodeView.Visible = False
        '
        'Text08
        '
        Me.Text08.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text08.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text08.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text08.ContextMenuStrip = Me.ContextC
        Me.Text08.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text08.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text08.ForeColor = System.Drawing.Color.Black
        Me.Text08.Location = New System.Drawing.Point(138, 337)
        Me.Text08.MaxLength = 1000
        Me.Text08.Multiline = True
        Me.Text08.Name = "Text08"
        Me.Text08.ShortcutsEnabled = False
        Me.Text08.Size = New System.Drawing.Size(376, 20)
        Me.Text08.TabIndex = 11
        Me.Text08.WordWrap = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label13.Location = New System.Drawing.Point(29, 337)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 15)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "Plus Code:"
        '
        'Bez0H
        '
        Me.Bez0H.AutoSize = True
        Me.Bez0H.BackColor = System.Drawing.Color.Transparent
        Me.Bez0H.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez0H.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez0H.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez0H.Location = New System.Drawing.Point(29, 242)
        Me.Bez0H.Name = "Bez0H"
        Me.Bez0H.Size = New System.Drawing.Size(56, 15)
        Me.Bez0H.TabIndex = 32
        Me.Bez0H.Text = "Wohnort:"
        '
    End Sub

End Class
