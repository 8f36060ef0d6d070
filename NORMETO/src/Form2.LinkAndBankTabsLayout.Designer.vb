Partial Class Form2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ComboBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox4.ContextMenuStrip = Me.ContextC
        Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.ForeColor = System.Drawing.Color.Black
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(138, 274)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(265, 26)
        Me.ComboBox4.TabIndex = 10
        Me.ComboBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox1.ContextMenuStrip = Me.ContextC
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.Black
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(440, 53)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(214, 26)
        Me.ComboBox1.TabIndex = 2
        Me.Text02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text02.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text02.ContextMenuStrip = Me.ContextC
        Me.Text02.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text02.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text02.ForeColor = System.Drawing.Color.Black
        Me.Text02.Location = New System.Drawing.Point(138, 21)
        Me.Text02.MaxLength = 1000
        Me.Text02.Multiline = True
        Me.Text02.Name = "Text02"
        Me.Text02.ShortcutsEnabled = False
        Me.Text02.Size = New System.Drawing.Size(516, 20)
        Me.Text02.TabIndex = 0
        Me.Text02.WordWrap = False
        Me.But_PLZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_PLZ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_PLZ.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_PLZ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_PLZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_PLZ.ForeColor = System.Drawing.Color.Black
        Me.But_PLZ.Image = My.Resources.Resources.support
        Me.But_PLZ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_PLZ.Location = New System.Drawing.Point(549, 242)
        Me.But_PLZ.Name = "But_PLZ"
        Me.But_PLZ.Size = New System.Drawing.Size(105, 26)
        Me.But_PLZ.TabIndex = 9
        Me.But_PLZ.Text = "&PLZ ermitteln"
        Me.But_PLZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_PLZ, "PLZ im Internet mit Wohnort und Straße ermitteln oder überprüfen ...")
        Me.But_PLZ.UseVisualStyleBackColor = False
        Me.But_PLZ.Visible = False
        Me.ComboBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox5.ContextMenuStrip = Me.ContextC
        Me.ComboBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox5.ForeColor = System.Drawing.Color.Black
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(302, 210)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(352, 24)
        Me.ComboBox5.TabIndex = 7
        Me.ComboBox5.Text = "Gesammelt  ..."
        Me.ComboBox5.Visible = False
        Me.Bez01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bez01.AutoSize = True
        Me.Bez01.BackColor = System.Drawing.Color.Transparent
        Me.Bez01.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez01.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez01.Location = New System.Drawing.Point(380, 53)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.Size = New System.Drawing.Size(49, 15)
        Me.Bez01.TabIndex = 1
        Me.Bez01.Text = "Anrede:"
        Me.Bez02.AutoSize = True
        Me.Bez02.BackColor = System.Drawing.Color.Transparent
        Me.Bez02.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez02.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez02.Location = New System.Drawing.Point(29, 53)
        Me.Bez02.Name = "Bez02"
        Me.Bez02.Size = New System.Drawing.Size(60, 15)
        Me.Bez02.TabIndex = 5
        Me.Bez02.Text = "Vorname:"
        Me.Bez03.AutoSize = True
        Me.Bez03.BackColor = System.Drawing.Color.Transparent
        Me.Bez03.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez03.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez03.Location = New System.Drawing.Point(29, 21)
        Me.Bez03.Name = "Bez03"
        Me.Bez03.Size = New System.Drawing.Size(44, 15)
        Me.Bez03.TabIndex = 2
        Me.Bez03.Text = "Name:"
        Me.Bez04.AutoSize = True
        Me.Bez04.BackColor = System.Drawing.Color.Transparent
        Me.Bez04.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez04.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez04.Location = New System.Drawing.Point(29, 123)
        Me.Bez04.Name = "Bez04"
        Me.Bez04.Size = New System.Drawing.Size(48, 15)
        Me.Bez04.TabIndex = 19
        Me.Bez04.Text = "Ortsteil:"
        Me.Bez05.AutoSize = True
        Me.Bez05.BackColor = System.Drawing.Color.Transparent
        Me.Bez05.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez05.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez05.Location = New System.Drawing.Point(29, 155)
        Me.Bez05.Name = "Bez05"
        Me.Bez05.Size = New System.Drawing.Size(68, 15)
        Me.Bez05.TabIndex = 7
        Me.Bez05.Text = "Straße, Nr.:"
        Me.Bez07.AutoSize = True
        Me.Bez07.BackColor = System.Drawing.Color.Transparent
        Me.Bez07.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez07.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez07.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez07.Location = New System.Drawing.Point(29, 210)
        Me.Bez07.Name = "Bez07"
        Me.Bez07.Size = New System.Drawing.Size(32, 15)
        Me.Bez07.TabIndex = 10
        Me.Bez07.Text = "PLZ:"
        Me.Bez08.AutoSize = True
        Me.Bez08.BackColor = System.Drawing.Color.Transparent
        Me.Bez08.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez08.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez08.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez08.Location = New System.Drawing.Point(29, 274)
        Me.Bez08.Name = "Bez08"
        Me.Bez08.Size = New System.Drawing.Size(81, 15)
        Me.Bez08.TabIndex = 15
        Me.Bez08.Text = "Land/Region:"
        Me.Text01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text01.ContextMenuStrip = Me.ContextC
        Me.Text01.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text01.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text01.ForeColor = System.Drawing.Color.Black
        Me.Text01.Location = New System.Drawing.Point(138, 53)
        Me.Text01.MaxLength = 1000
        Me.Text01.Multiline = True
        Me.Text01.Name = "Text01"
        Me.Text01.ShortcutsEnabled = False
        Me.Text01.Size = New System.Drawing.Size(225, 20)
        Me.Text01.TabIndex = 1
        Me.Text01.WordWrap = False
        Me.Text03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text03.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text03.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text03.ContextMenuStrip = Me.ContextC
        Me.Text03.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text03.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text03.ForeColor = System.Drawing.Color.Black
        Me.Text03.Location = New System.Drawing.Point(138, 123)
        Me.Text03.MaxLength = 1000
        Me.Text03.Multiline = True
        Me.Text03.Name = "Text03"
        Me.Text03.ShortcutsEnabled = False
        Me.Text03.Size = New System.Drawing.Size(420, 20)
        Me.Text03.TabIndex = 3
        Me.Text03.WordWrap = False
        Me.Text04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text04.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text04.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text04.ContextMenuStrip = Me.ContextC
        Me.Text04.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text04.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text04.ForeColor = System.Drawing.Color.Black
        Me.Text04.Location = New System.Drawing.Point(138, 155)
        Me.Text04.MaxLength = 1000
        Me.Text04.Multiline = True
        Me.Text04.Name = "Text04"
        Me.Text04.ShortcutsEnabled = False
        Me.Text04.Size = New System.Drawing.Size(516, 20)
        Me.Text04.TabIndex = 4
        Me.Text04.WordWrap = False
        Me.Text06.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text06.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text06.ContextMenuStrip = Me.ContextC
        Me.Text06.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text06.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text06.ForeColor = System.Drawing.Color.Black
        Me.Text06.Location = New System.Drawing.Point(138, 210)
        Me.Text06.MaxLength = 1000
        Me.Text06.Multiline = True
        Me.Text06.Name = "Text06"
        Me.Text06.ShortcutsEnabled = False
        Me.Text06.Size = New System.Drawing.Size(158, 20)
        Me.Text06.TabIndex = 6
        Me.Text06.WordWrap = False
        Me.Text07.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text07.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text07.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text07.ContextMenuStrip = Me.ContextC
        Me.Text07.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text07.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text07.ForeColor = System.Drawing.Color.Black
        Me.Text07.Location = New System.Drawing.Point(138, 242)
        Me.Text07.MaxLength = 1000
        Me.Text07.Multiline = True
        Me.Text07.Name = "Text07"
        Me.Text07.ShortcutsEnabled = False
        Me.Text07.Size = New System.Drawing.Size(405, 20)
        Me.Text07.TabIndex = 8
        Me.Text07.WordWrap = False
        Me.Lab_Post.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_Post.Location = New System.Drawing.Point(643, 304)
        Me.Lab_Post.Name = "Lab_Post"
        Me.Lab_Post.Size = New System.Drawing.Size(25, 10)
        Me.Lab_Post.TabIndex = 37
        Me.Lab_Post.Visible = False
        Me.Bez090.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bez090.AutoSize = True
        Me.Bez090.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez090.Location = New System.Drawing.Point(653, 16)
        Me.Bez090.Name = "Bez090"
        Me.Bez090.Size = New System.Drawing.Size(23, 29)
        Me.Bez090.TabIndex = 17
        Me.Bez090.Text = "*"
        Me.Bez090.Visible = False
        Me.Bez092.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bez092.AutoSize = True
        Me.Bez092.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez092.Location = New System.Drawing.Point(862, 14)
        Me.Bez092.Name = "Bez092"
        Me.Bez092.Size = New System.Drawing.Size(23, 29)
        Me.Bez092.TabIndex = 38
        Me.Bez092.Text = "*"
        Me.Bez092.Visible = False
        Me.LabelInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelInfo.BackColor = System.Drawing.Color.Transparent
        Me.LabelInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo.ForeColor = System.Drawing.Color.Black
        Me.LabelInfo.Location = New System.Drawing.Point(294, 526)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(385, 36)
        Me.LabelInfo.TabIndex = 12
        Me.LabelInfo.Text = "Die mit einem Stern gekennzeichneten Felder sollten eine Inhalt besitzen, damit S" &
    "ie einen neuen Datensatz erstellen können."""
        Me.LabelInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelInfo.Visible = False
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPost)
        Me.TabControl1.Controls.Add(Me.TabLnk)
        Me.TabControl1.Controls.Add(Me.TabPrivat)
        Me.TabControl1.Controls.Add(Me.TabOffice)
        Me.TabControl1.Controls.Add(Me.TabBank)
        Me.TabControl1.Controls.Add(Me.TabOther)
        Me.TabControl1.Controls.Add(Me.TabZA)
        Me.TabControl1.Controls.Add(Me.TabZB)
        Me.TabControl1.Controls.Add(Me.TabZC)
        Me.TabControl1.Controls.Add(Me.TabFoto)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ImageList = Me.RegisterImages
        Me.TabControl1.Location = New System.Drawing.Point(4, 82)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(734, 426)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.Visible = False
        Me.TabLnk.BackColor = System.Drawing.Color.White
        Me.TabLnk.Controls.Add(Me.Label18)
        Me.TabLnk.Controls.Add(Me.ComboBoxTags)
        Me.TabLnk.Controls.Add(Me.Text66)
        Me.TabLnk.Controls.Add(Me.Lnk_Tags)
        Me.TabLnk.Controls.Add(Me.PictureBox1)
        Me.TabLnk.Controls.Add(Me.But_TFolder)
        Me.TabLnk.Controls.Add(Me.ComboBox8)
        Me.TabLnk.Controls.Add(Me.But_Unten)
        Me.TabLnk.Controls.Add(Me.But_Oben)
        Me.TabLnk.Controls.Add(Me.Lnk_Extern)
        Me.TabLnk.Controls.Add(Me.Lnk_Intern)
        Me.TabLnk.Controls.Add(Me.LNK01)
        Me.TabLnk.Controls.Add(Me.ListData)
        Me.TabLnk.Controls.Add(Me.But_LnkAdd)
        Me.TabLnk.Controls.Add(Me.ListLnk)
        Me.TabLnk.Controls.Add(Me.But_LnkRen)
        Me.TabLnk.Controls.Add(Me.But_LnkDel)
        Me.TabLnk.Controls.Add(Me.Text63)
        Me.TabLnk.Controls.Add(Me.ButDel_Folder)
        Me.TabLnk.Controls.Add(Me.ButSet_Folder)
        Me.TabLnk.Controls.Add(Me.Lab_Lnk)
        Me.TabLnk.ForeColor = System.Drawing.Color.Black
        Me.TabLnk.ImageIndex = 1
        Me.TabLnk.Location = New System.Drawing.Point(4, 23)
        Me.TabLnk.Name = "TabLnk"
        Me.TabLnk.Size = New System.Drawing.Size(726, 399)
        Me.TabLnk.TabIndex = 11
        Me.TabLnk.Text = "Links"
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label18.Location = New System.Drawing.Point(552, 334)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 16)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Auswahl:"
        Me.ToolTippN.SetToolTip(Me.Label18, "Hier finden Sie die bereits verwendeten Tags (Stichwörter)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der Datenbank." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.ComboBoxTags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxTags.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBoxTags.ContextMenuStrip = Me.ContextC
        Me.ComboBoxTags.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxTags.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxTags.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxTags.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxTags.FormattingEnabled = True
        Me.ComboBoxTags.Location = New System.Drawing.Point(555, 354)
        Me.ComboBoxTags.Name = "ComboBoxTags"
        Me.ComboBoxTags.Size = New System.Drawing.Size(149, 24)
        Me.ComboBoxTags.Sorted = True
        Me.ComboBoxTags.TabIndex = 40
        Me.ComboBoxTags.Text = "Tags ..."
        Me.ToolTippN.SetToolTip(Me.ComboBoxTags, "Hier finden Sie die bereits verwendeten Tags (Stichwörter)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der Datenbank.")
        Me.Text66.AllowDrop = True
        Me.Text66.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text66.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text66.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text66.ContextMenuStrip = Me.ContextC
        Me.Text66.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text66.ForeColor = System.Drawing.Color.Black
        Me.Text66.Location = New System.Drawing.Point(47, 354)
        Me.Text66.MaxLength = 1000
        Me.Text66.Multiline = True
        Me.Text66.Name = "Text66"
        Me.Text66.ShortcutsEnabled = False
        Me.Text66.Size = New System.Drawing.Size(502, 20)
        Me.Text66.TabIndex = 9
        Me.Text66.TabStop = False
        Me.ToolTippN.SetToolTip(Me.Text66, "Hier können Sie festlegen, welche Tags (Stichwörter)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der Datensatz erhält. Dies ist für de" &
        "n Filter im " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gruppenindex nützlich." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Text66.WordWrap = False
        Me.Lnk_Tags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lnk_Tags.AutoSize = True
        Me.Lnk_Tags.BackColor = System.Drawing.Color.Transparent
        Me.Lnk_Tags.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lnk_Tags.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Lnk_Tags.Location = New System.Drawing.Point(16, 335)
        Me.Lnk_Tags.Name = "Lnk_Tags"
        Me.Lnk_Tags.Size = New System.Drawing.Size(177, 15)
        Me.Lnk_Tags.TabIndex = 39
        Me.Lnk_Tags.Text = "Tags (mit Bindestrich getrennt):"
        Me.ToolTippN.SetToolTip(Me.Lnk_Tags, "Hier können Sie festlegen, welche Tags (Stichwörter)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der Datensatz erhält. Dies ist für de" &
        "n Filter im " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gruppenindex nützlich.")
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Image = My.Resources.Resources.grp_lnk_16
        Me.PictureBox1.Location = New System.Drawing.Point(156, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        Me.But_TFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.But_TFolder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_TFolder.BackgroundImage = My.Resources.Resources.folder_16
        Me.But_TFolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_TFolder.Enabled = False
        Me.But_TFolder.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_TFolder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_TFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_TFolder.Location = New System.Drawing.Point(47, 290)
        Me.But_TFolder.Name = "But_TFolder"
        Me.But_TFolder.Size = New System.Drawing.Size(35, 24)
        Me.But_TFolder.TabIndex = 9
        Me.But_TFolder.TabStop = False
        Me.ToolTippN.SetToolTip(Me.But_TFolder, "Ordner im Explorer anzeigen ...")
        Me.But_TFolder.UseVisualStyleBackColor = False
        Me.ComboBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboBox8.ContextMenuStrip = Me.ContextC
        Me.ComboBox8.DropDownWidth = 187
        Me.ComboBox8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox8.ForeColor = System.Drawing.Color.Black
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(47, 217)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(180, 26)
        Me.ComboBox8.TabIndex = 7
        Me.ToolTippN.SetToolTip(Me.ComboBox8, "Art der Verlinkung festlegen ...")
        Me.But_Unten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Unten.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Unten.BackgroundImage = My.Resources.Resources.dat_down_blue16
        Me.But_Unten.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Unten.Enabled = False
        Me.But_Unten.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Unten.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Unten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Unten.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Unten.Location = New System.Drawing.Point(374, 177)
        Me.But_Unten.Name = "But_Unten"
        Me.But_Unten.Size = New System.Drawing.Size(25, 26)
        Me.But_Unten.TabIndex = 5
        Me.ToolTippN.SetToolTip(Me.But_Unten, "Markierten Link eine Position " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nach unten verschieben ...")
        Me.But_Unten.UseVisualStyleBackColor = False
        Me.But_Oben.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Oben.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Oben.BackgroundImage = My.Resources.Resources.dat_top_blue16
        Me.But_Oben.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Oben.Enabled = False
        Me.But_Oben.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Oben.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Oben.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Oben.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Oben.Location = New System.Drawing.Point(374, 145)
        Me.But_Oben.Name = "But_Oben"
        Me.But_Oben.Size = New System.Drawing.Size(25, 26)
        Me.But_Oben.TabIndex = 4
        Me.ToolTippN.SetToolTip(Me.But_Oben, "Markierten Link eine Position " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nach oben verschieben ...")
        Me.But_Oben.UseVisualStyleBackColor = False
        Me.Lnk_Extern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lnk_Extern.AutoSize = True
        Me.Lnk_Extern.BackColor = System.Drawing.Color.Transparent
        Me.Lnk_Extern.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lnk_Extern.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Lnk_Extern.Location = New System.Drawing.Point(16, 271)
        Me.Lnk_Extern.Name = "Lnk_Extern"
        Me.Lnk_Extern.Size = New System.Drawing.Size(427, 15)
        Me.Lnk_Extern.TabIndex = 33
        Me.Lnk_Extern.Text = "Ordner für diesen Kontakt auf Ihrer Festplatte, um weitere Dateien abzulegen:"
        Me.ToolTippN.SetToolTip(Me.Lnk_Extern, "Hier können Sie festlegen, in welchem Ordner" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "auf Ihrer Festplatte, Dokumente für de" &
        "n Kontakt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gespeichert sind.")
        Me.Lnk_Intern.AutoSize = True
        Me.Lnk_Intern.BackColor = System.Drawing.Color.Transparent
        Me.Lnk_Intern.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lnk_Intern.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Lnk_Intern.Location = New System.Drawing.Point(16, 17)
        Me.Lnk_Intern.Name = "Lnk_Intern"
        Me.Lnk_Intern.Size = New System.Drawing.Size(122, 15)
        Me.Lnk_Intern.TabIndex = 32
        Me.Lnk_Intern.Text = "Verlinkte Datensätze:"
        Me.ToolTippN.SetToolTip(Me.Lnk_Intern, "Hier können Sie den Datensatz mit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "anderen Datensätzen verlinken.")
        Me.LNK01.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LNK01.BackColor = System.Drawing.Color.Transparent
        Me.LNK01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNK01.Location = New System.Drawing.Point(554, 217)
        Me.LNK01.Name = "LNK01"
        Me.LNK01.Size = New System.Drawing.Size(150, 19)
        Me.LNK01.TabIndex = 8
        Me.LNK01.Text = "Auswahl:"
        Me.LNK01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ListData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListData.BackColor = System.Drawing.Color.White
        Me.ListData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListData.ForeColor = System.Drawing.Color.Black
        Me.ListData.FullRowSelect = True
        Me.ListData.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListData.HideSelection = False
        Me.ListData.LabelWrap = False
        Me.ListData.Location = New System.Drawing.Point(409, 36)
        Me.ListData.Margin = New System.Windows.Forms.Padding(16)
        Me.ListData.MultiSelect = False
        Me.ListData.Name = "ListData"
        Me.ListData.ShowGroups = False
        Me.ListData.Size = New System.Drawing.Size(295, 172)
        Me.ListData.TabIndex = 0
        Me.ListData.UseCompatibleStateImageBehavior = False
        Me.ListData.View = System.Windows.Forms.View.Details
        Me.ColumnHeader1.Text = "Datensatz"
        Me.But_LnkAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_LnkAdd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_LnkAdd.BackgroundImage = My.Resources.Resources.dat_left_blue16
        Me.But_LnkAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_LnkAdd.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_LnkAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_LnkAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_LnkAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_LnkAdd.Location = New System.Drawing.Point(374, 36)
        Me.But_LnkAdd.Name = "But_LnkAdd"
        Me.But_LnkAdd.Size = New System.Drawing.Size(25, 26)
        Me.But_LnkAdd.TabIndex = 2
        Me.But_LnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_LnkAdd, "Mit Auswahl verlinken ...")
        Me.But_LnkAdd.UseVisualStyleBackColor = False
        Me.ListLnk.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListLnk.BackColor = System.Drawing.Color.White
        Me.ListLnk.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListLnk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListLnk.ForeColor = System.Drawing.Color.Black
        Me.ListLnk.FullRowSelect = True
        Me.ListLnk.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListLnk.HideSelection = False
        Me.ListLnk.LabelEdit = True
        Me.ListLnk.LabelWrap = False
        Me.ListLnk.Location = New System.Drawing.Point(47, 36)
        Me.ListLnk.Margin = New System.Windows.Forms.Padding(16)
        Me.ListLnk.MultiSelect = False
        Me.ListLnk.Name = "ListLnk"
        Me.ListLnk.ShowGroups = False
        Me.ListLnk.Size = New System.Drawing.Size(319, 172)
        Me.ListLnk.TabIndex = 4
        Me.ListLnk.UseCompatibleStateImageBehavior = False
        Me.ListLnk.View = System.Windows.Forms.View.Details
        Me.ColumnHeader2.Text = "Art:"
        Me.ColumnHeader3.Text = "Datensatz:"
        Me.But_LnkRen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_LnkRen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_LnkRen.Enabled = False
        Me.But_LnkRen.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_LnkRen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_LnkRen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_LnkRen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_LnkRen.Location = New System.Drawing.Point(233, 217)
        Me.But_LnkRen.Name = "But_LnkRen"
        Me.But_LnkRen.Size = New System.Drawing.Size(133, 24)
        Me.But_LnkRen.TabIndex = 6
        Me.But_LnkRen.Text = "&Umbenennen"
        Me.ToolTippN.SetToolTip(Me.But_LnkRen, "Markierten Link umbenennen ...")
        Me.But_LnkRen.UseVisualStyleBackColor = False
        Me.But_LnkDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_LnkDel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_LnkDel.BackgroundImage = My.Resources.Resources.remove_16
        Me.But_LnkDel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_LnkDel.Enabled = False
        Me.But_LnkDel.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_LnkDel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_LnkDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_LnkDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_LnkDel.Location = New System.Drawing.Point(374, 68)
        Me.But_LnkDel.Name = "But_LnkDel"
        Me.But_LnkDel.Size = New System.Drawing.Size(25, 26)
        Me.But_LnkDel.TabIndex = 3
        Me.ToolTippN.SetToolTip(Me.But_LnkDel, "Markierten Link entfernen ...")
        Me.But_LnkDel.UseVisualStyleBackColor = False
        Me.Text63.AllowDrop = True
        Me.Text63.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text63.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text63.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text63.ContextMenuStrip = Me.ContextC
        Me.Text63.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text63.ForeColor = System.Drawing.Color.Black
        Me.Text63.Location = New System.Drawing.Point(88, 290)
        Me.Text63.MaxLength = 1000
        Me.Text63.Multiline = True
        Me.Text63.Name = "Text63"
        Me.Text63.ShortcutsEnabled = False
        Me.Text63.Size = New System.Drawing.Size(461, 20)
        Me.Text63.TabIndex = 10
        Me.Text63.TabStop = False
        Me.ToolTippN.SetToolTip(Me.Text63, resources.GetString("Text63.ToolTip"))
        Me.Text63.WordWrap = False
        Me.ButDel_Folder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButDel_Folder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButDel_Folder.BackgroundImage = My.Resources.Resources.remove_16
        Me.ButDel_Folder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButDel_Folder.Enabled = False
        Me.ButDel_Folder.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButDel_Folder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButDel_Folder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButDel_Folder.Location = New System.Drawing.Point(555, 290)
        Me.ButDel_Folder.Name = "ButDel_Folder"
        Me.ButDel_Folder.Size = New System.Drawing.Size(35, 24)
        Me.ButDel_Folder.TabIndex = 11
        Me.ToolTippN.SetToolTip(Me.ButDel_Folder, "Verweis auf Ordner entfernen ...")
        Me.ButDel_Folder.UseVisualStyleBackColor = False
        Me.ButSet_Folder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButSet_Folder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButSet_Folder.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButSet_Folder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButSet_Folder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButSet_Folder.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButSet_Folder.Location = New System.Drawing.Point(598, 290)
        Me.ButSet_Folder.Name = "ButSet_Folder"
        Me.ButSet_Folder.Size = New System.Drawing.Size(106, 24)
        Me.ButSet_Folder.TabIndex = 8
        Me.ButSet_Folder.Text = "&Durchsuchen"
        Me.ToolTippN.SetToolTip(Me.ButSet_Folder, "Ordner suchen ...")
        Me.ButSet_Folder.UseVisualStyleBackColor = False
        Me.Lab_Lnk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lab_Lnk.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_Lnk.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Lab_Lnk.Location = New System.Drawing.Point(617, 297)
        Me.Lab_Lnk.Name = "Lab_Lnk"
        Me.Lab_Lnk.Size = New System.Drawing.Size(22, 10)
        Me.Lab_Lnk.TabIndex = 37
        Me.Lab_Lnk.Visible = False
        Me.TabBank.BackColor = System.Drawing.Color.White
        Me.TabBank.Controls.Add(Me.But_BankDel)
        Me.TabBank.Controls.Add(Me.Pic_IBAN_Go)
        Me.TabBank.Controls.Add(Me.But_IBAN)
        Me.TabBank.Controls.Add(Me.Bez71)
        Me.TabBank.Controls.Add(Me.Bez72)
        Me.TabBank.Controls.Add(Me.Bez73)
        Me.TabBank.Controls.Add(Me.Bez74)
        Me.TabBank.Controls.Add(Me.Bez75)
        Me.TabBank.Controls.Add(Me.Text71)
        Me.TabBank.Controls.Add(Me.Text72)
        Me.TabBank.Controls.Add(Me.Text73)
        Me.TabBank.Controls.Add(Me.Text74)
        Me.TabBank.Controls.Add(Me.Text75)
        Me.TabBank.Controls.Add(Me.Bez70)
        Me.TabBank.Controls.Add(Me.Text70)
        Me.TabBank.Controls.Add(Me.Lab_Bank)
        Me.TabBank.ImageIndex = 4
        Me.TabBank.Location = New System.Drawing.Point(4, 23)
        Me.TabBank.Name = "TabBank"
        Me.TabBank.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBank.Size = New System.Drawing.Size(726, 399)
        Me.TabBank.TabIndex = 9
        Me.TabBank.Text = "Bank"
        Me.But_BankDel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_BankDel.Enabled = False
        Me.But_BankDel.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_BankDel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_BankDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_BankDel.ForeColor = System.Drawing.Color.Black
        Me.But_BankDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_BankDel.Location = New System.Drawing.Point(169, 269)
        Me.But_BankDel.Name = "But_BankDel"
        Me.But_BankDel.Size = New System.Drawing.Size(134, 26)
        Me.But_BankDel.TabIndex = 43
        Me.But_BankDel.Text = "Alles &löschen"
        Me.ToolTippN.SetToolTip(Me.But_BankDel, "Alle Angaben in dieser Registerkarte werden gelöscht ...")
        Me.But_BankDel.UseVisualStyleBackColor = False
        Me.Pic_IBAN_Go.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic_IBAN_Go.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Pic_IBAN_Go.Location = New System.Drawing.Point(602, 23)
        Me.Pic_IBAN_Go.Name = "Pic_IBAN_Go"
        Me.Pic_IBAN_Go.Size = New System.Drawing.Size(16, 16)
        Me.Pic_IBAN_Go.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_IBAN_Go.TabIndex = 42
        Me.Pic_IBAN_Go.TabStop = False
        Me.But_IBAN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_IBAN.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_IBAN.Enabled = False
        Me.But_IBAN.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_IBAN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_IBAN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_IBAN.ForeColor = System.Drawing.Color.Black
        Me.But_IBAN.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_IBAN.Location = New System.Drawing.Point(628, 18)
        Me.But_IBAN.Name = "But_IBAN"
        Me.But_IBAN.Size = New System.Drawing.Size(60, 26)
        Me.But_IBAN.TabIndex = 1
        Me.But_IBAN.Text = "&Prüfen"
        Me.ToolTippN.SetToolTip(Me.But_IBAN, "IBAN überprüfen ...")
        Me.But_IBAN.UseVisualStyleBackColor = False
        Me.Bez71.AutoSize = True
        Me.Bez71.BackColor = System.Drawing.Color.Transparent
        Me.Bez71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez71.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez71.Location = New System.Drawing.Point(29, 21)
        Me.Bez71.Name = "Bez71"
        Me.Bez71.Size = New System.Drawing.Size(37, 15)
        Me.Bez71.TabIndex = 2
        Me.Bez71.Text = "IBAN:"
        Me.Bez72.AutoSize = True
        Me.Bez72.BackColor = System.Drawing.Color.Transparent
        Me.Bez72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez72.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez72.Location = New System.Drawing.Point(74, 87)
        Me.Bez72.Name = "Bez72"
        Me.Bez72.Size = New System.Drawing.Size(29, 15)
        Me.Bez72.TabIndex = 4
        Me.Bez72.Text = "BIC:"
        Me.Bez73.AutoSize = True
        Me.Bez73.BackColor = System.Drawing.Color.Transparent
        Me.Bez73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez73.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez73.Location = New System.Drawing.Point(74, 165)
        Me.Bez73.Name = "Bez73"
        Me.Bez73.Size = New System.Drawing.Size(52, 15)
        Me.Bez73.TabIndex = 8
        Me.Bez73.Text = "Mandat:"
        Me.Bez74.AutoSize = True
        Me.Bez74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez74.ForeColor = System.Drawing.Color.DarkGray
        Me.Bez74.Location = New System.Drawing.Point(166, 204)
        Me.Bez74.Name = "Bez74"
        Me.Bez74.Size = New System.Drawing.Size(34, 16)
        Me.Bez74.TabIndex = 6
        Me.Bez74.Text = "BLZ:"
        Me.Bez75.AutoSize = True
        Me.Bez75.BackColor = System.Drawing.Color.Transparent
        Me.Bez75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez75.ForeColor = System.Drawing.Color.DarkGray
        Me.Bez75.Location = New System.Drawing.Point(365, 204)
        Me.Bez75.Name = "Bez75"
        Me.Bez75.Size = New System.Drawing.Size(65, 16)
        Me.Bez75.TabIndex = 10
        Me.Bez75.Text = "Konto-Nr.:"
        Me.Text71.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text71.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text71.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text71.ContextMenuStrip = Me.ContextC
        Me.Text71.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text71.ForeColor = System.Drawing.Color.Black
        Me.Text71.Location = New System.Drawing.Point(77, 21)
        Me.Text71.Multiline = True
        Me.Text71.Name = "Text71"
        Me.Text71.ShortcutsEnabled = False
        Me.Text71.Size = New System.Drawing.Size(545, 20)
        Me.Text71.TabIndex = 0
        Me.Text71.Tag = "Normal"
        Me.Text71.WordWrap = False
        Me.Text72.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text72.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text72.ContextMenuStrip = Me.ContextC
        Me.Text72.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text72.ForeColor = System.Drawing.Color.Black
        Me.Text72.Location = New System.Drawing.Point(169, 87)
        Me.Text72.Multiline = True
        Me.Text72.Name = "Text72"
        Me.Text72.ShortcutsEnabled = False
        Me.Text72.Size = New System.Drawing.Size(242, 20)
        Me.Text72.TabIndex = 2
        Me.Text72.WordWrap = False
        Me.Text73.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text73.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text73.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text73.ContextMenuStrip = Me.ContextC
        Me.Text73.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text73.ForeColor = System.Drawing.Color.Black
        Me.Text73.Location = New System.Drawing.Point(169, 165)
        Me.Text73.Multiline = True
        Me.Text73.Name = "Text73"
        Me.Text73.ShortcutsEnabled = False
        Me.Text73.Size = New System.Drawing.Size(453, 20)
        Me.Text73.TabIndex = 4
        Me.Text73.WordWrap = False
        Me.Text74.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text74.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text74.ContextMenuStrip = Me.ContextC
        Me.Text74.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text74.ForeColor = System.Drawing.Color.Black
        Me.Text74.Location = New System.Drawing.Point(169, 223)
        Me.Text74.Multiline = True
        Me.Text74.Name = "Text74"
        Me.Text74.ShortcutsEnabled = False
        Me.Text74.Size = New System.Drawing.Size(177, 20)
        Me.Text74.TabIndex = 5
        Me.Text74.WordWrap = False
        Me.Text75.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text75.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text75.ContextMenuStrip = Me.ContextC
        Me.Text75.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text75.ForeColor = System.Drawing.Color.Black
        Me.Text75.Location = New System.Drawing.Point(368, 223)
        Me.Text75.Multiline = True
        Me.Text75.Name = "Text75"
        Me.Text75.ShortcutsEnabled = False
        Me.Text75.Size = New System.Drawing.Size(177, 20)
        Me.Text75.TabIndex = 6
        Me.Text75.WordWrap = False
        Me.Bez70.AutoSize = True
        Me.Bez70.BackColor = System.Drawing.Color.Transparent
        Me.Bez70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez70.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez70.Location = New System.Drawing.Point(74, 118)
        Me.Bez70.Name = "Bez70"
        Me.Bez70.Size = New System.Drawing.Size(71, 15)
        Me.Bez70.TabIndex = 0
        Me.Bez70.Text = "Geldinstitut:"
        Me.Text70.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text70.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text70.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text70.ContextMenuStrip = Me.ContextC
        Me.Text70.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text70.ForeColor = System.Drawing.Color.Black
        Me.Text70.Location = New System.Drawing.Point(169, 118)
        Me.Text70.Multiline = True
        Me.Text70.Name = "Text70"
        Me.Text70.ShortcutsEnabled = False
        Me.Text70.Size = New System.Drawing.Size(453, 20)
        Me.Text70.TabIndex = 3
        Me.Text70.WordWrap = False
        Me.Lab_Bank.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_Bank.Location = New System.Drawing.Point(661, 270)
        Me.Lab_Bank.Name = "Lab_Bank"
        Me.Lab_Bank.Size = New System.Drawing.Size(37, 10)
        Me.Lab_Bank.TabIndex = 39
        Me.Lab_Bank.Visible = False
        Me.TabZA.BackColor = System.Drawing.Color.White
        Me.TabZA.Controls.Add(Me.EditText2)
        Me.TabZA.Controls.Add(Me.EditText1)
        Me.TabZA.Controls.Add(Me.PicZA)
        Me.TabZA.Controls.Add(Me.But_Uhr2)
        Me.TabZA.Controls.Add(Me.But_Uhr1)
        Me.TabZA.Controls.Add(Me.DateTimePicker3)
        Me.TabZA.Controls.Add(Me.DateTimePicker2)
        Me.TabZA.Controls.Add(Me.Lab1)
        Me.TabZA.Controls.Add(Me.Lab2)
        Me.TabZA.Controls.Add(Me.Lab3)
        Me.TabZA.Controls.Add(Me.Lab4)
        Me.TabZA.Controls.Add(Me.Lab5)
        Me.TabZA.Controls.Add(Me.Lab6)
        Me.TabZA.Controls.Add(Me.LabelUser1)
        Me.TabZA.Controls.Add(Me.LabelUser2)
        Me.TabZA.Controls.Add(Me.LabelUser3)
        Me.TabZA.Controls.Add(Me.LabelUser4)
        Me.TabZA.Controls.Add(Me.LabelUser5)
        Me.TabZA.Controls.Add(Me.LabelUser6)
        Me.TabZA.Controls.Add(Me.EditText3)
        Me.TabZA.Controls.Add(Me.EditText4)
        Me.TabZA.Controls.Add(Me.EditText5)
        Me.TabZA.Controls.Add(Me.EditText6)
        Me.TabZA.Controls.Add(Me.Lab_ZA)
        Me.TabZA.ImageIndex = 6
        Me.TabZA.Location = New System.Drawing.Point(4, 23)
        Me.TabZA.Name = "TabZA"
        Me.TabZA.Padding = New System.Windows.Forms.Padding(3)
        Me.TabZA.Size = New System.Drawing.Size(726, 399)
        Me.TabZA.TabIndex = 8
        Me.TabZA.Text = "Zusatz-A"
        Me.EditText2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditText2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EditText2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EditText2.ContextMenuStrip = Me.ContextC
        Me.EditText2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditText2.ForeColor = System.Drawing.Color.Black
        Me.EditText2.Location = New System.Drawing.Point(155, 91)
        Me.EditText2.MaxLength = 1000
        Me.EditText2.Multiline = True
        Me.EditText2.Name = "EditText2"
        Me.EditText2.ShortcutsEnabled = False
        Me.EditText2.Size = New System.Drawing.Size(509, 20)
        Me.EditText2.TabIndex = 1
        Me.EditText2.WordWrap = False
        Me.EditText1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditText1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EditText1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EditText1.ContextMenuStrip = Me.ContextC
        Me.EditText1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditText1.ForeColor = System.Drawing.Color.Black
        Me.EditText1.Location = New System.Drawing.Point(155, 40)
        Me.EditText1.MaxLength = 1000
        Me.EditText1.Multiline = True
        Me.EditText1.Name = "EditText1"
        Me.EditText1.ShortcutsEnabled = False
        Me.EditText1.Size = New System.Drawing.Size(509, 20)
        Me.EditText1.TabIndex = 0
        Me.EditText1.WordWrap = False
        Me.PicZA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PicZA.Image = My.Resources.Resources.za
        Me.PicZA.Location = New System.Drawing.Point(29, 22)
        Me.PicZA.Name = "PicZA"
        Me.PicZA.Size = New System.Drawing.Size(64, 302)
        Me.PicZA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicZA.TabIndex = 42
        Me.PicZA.TabStop = False
        Me.But_Uhr2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Uhr2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Uhr2.Enabled = False
        Me.But_Uhr2.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Uhr2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Uhr2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Uhr2.ForeColor = System.Drawing.Color.Black
        Me.But_Uhr2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Uhr2.Location = New System.Drawing.Point(590, 190)
        Me.But_Uhr2.Name = "But_Uhr2"
        Me.But_Uhr2.Size = New System.Drawing.Size(74, 27)
        Me.But_Uhr2.TabIndex = 8
        Me.But_Uhr2.Text = "+ Uhrzeit"
        Me.ToolTippN.SetToolTip(Me.But_Uhr2, "Uhrzeit zum Datum hinzufügen")
        Me.But_Uhr2.UseVisualStyleBackColor = False
        Me.But_Uhr2.Visible = False
        Me.But_Uhr1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Uhr1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Uhr1.Enabled = False
        Me.But_Uhr1.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Uhr1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Uhr1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Uhr1.ForeColor = System.Drawing.Color.Black
        Me.But_Uhr1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Uhr1.Location = New System.Drawing.Point(590, 140)
        Me.But_Uhr1.Name = "But_Uhr1"
        Me.But_Uhr1.Size = New System.Drawing.Size(74, 26)
        Me.But_Uhr1.TabIndex = 5
        Me.But_Uhr1.Text = "+ Uhrzeit"
        Me.ToolTippN.SetToolTip(Me.But_Uhr1, "Uhrzeit zum Datum hinzufügen")
        Me.But_Uhr1.UseVisualStyleBackColor = False
        Me.But_Uhr1.Visible = False
        Me.DateTimePicker3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker3.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker3.Location = New System.Drawing.Point(453, 191)
        Me.DateTimePicker3.MinDate = New Date(1770, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(131, 24)
        Me.DateTimePicker3.TabIndex = 7
        Me.ToolTippN.SetToolTip(Me.DateTimePicker3, "Dieses Datenfeld können Sie für " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "eine Datumsangabe verwenden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(z.B. ""Nächster Termin a" &
        "m:"").")
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
