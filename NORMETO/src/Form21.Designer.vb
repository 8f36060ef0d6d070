Partial Class Form21
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form21))
        Me.ContextA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextA_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextA_CopyAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextA_SaveTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextA_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextA_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListSet = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DataImages = New System.Windows.Forms.ImageList(Me.components)
        Me.FotoBox = New System.Windows.Forms.PictureBox()
        Me.ContextB = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextB_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextB_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitC = New System.Windows.Forms.SplitContainer()
        Me.LabInfo = New System.Windows.Forms.Label()
        Me.Lab_STA = New System.Windows.Forms.Label()
        Me.PanDetails_No = New System.Windows.Forms.Panel()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.LabDetails_No = New System.Windows.Forms.Label()
        Me.PicDetails_No = New System.Windows.Forms.PictureBox()
        Me.ToolS = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolS_First = New System.Windows.Forms.ToolStripButton()
        Me.ToolS_Back = New System.Windows.Forms.ToolStripButton()
        Me.ToolS_Next = New System.Windows.Forms.ToolStripButton()
        Me.ToolS_Last = New System.Windows.Forms.ToolStripButton()
        Me.ToolS_Sep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolS_Label = New System.Windows.Forms.ToolStripLabel()
        Me.ListSetLab = New System.Windows.Forms.Label()
        Me.ListSetInfo = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RtfCSV = New System.Windows.Forms.RichTextBox()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.MenuS = New System.Windows.Forms.MenuStrip()
        Me.MenuS_View = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_First = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Last = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Back = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Next = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuS_Close = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_GrpData = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabStart = New System.Windows.Forms.Label()
        Me.RegisterImages = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.LabAdress = New System.Windows.Forms.Label()
        Me.PanelBPic = New System.Windows.Forms.PictureBox()
        Me.PanelBLab = New System.Windows.Forms.Label()
        Me.ContextA.SuspendLayout()
        CType(Me.FotoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextB.SuspendLayout()
        CType(Me.SplitC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitC.Panel1.SuspendLayout()
        Me.SplitC.Panel2.SuspendLayout()
        Me.SplitC.SuspendLayout()
        Me.PanDetails_No.SuspendLayout()
        CType(Me.PicDetails_No, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolS.SuspendLayout()
        Me.MenuS.SuspendLayout()
        Me.PanelB.SuspendLayout()
        CType(Me.PanelBPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextA
        '
        Me.ContextA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextA_Edit, Me.ContextA_CopyAll, Me.ContextA_SaveTXT, Me.ContextA_Sep1, Me.ContextA_Close})
        Me.ContextA.Name = "ContextMenuStrip1"
        Me.ContextA.Size = New System.Drawing.Size(221, 120)
        '
        'ContextA_Edit
        '
        Me.ContextA_Edit.Name = "ContextA_Edit"
        Me.ContextA_Edit.Size = New System.Drawing.Size(220, 22)
        Me.ContextA_Edit.Text = "&Öffnen"
        '
        'ContextA_CopyAll
        '
        Me.ContextA_CopyAll.Image = My.Resources.Resources.copy_16
        Me.ContextA_CopyAll.Name = "ContextA_CopyAll"
        Me.ContextA_CopyAll.Size = New System.Drawing.Size(220, 22)
        Me.ContextA_CopyAll.Text = "Alles &kopieren"
        '
        'ContextA_SaveTXT
        '
        Me.ContextA_SaveTXT.Image = My.Resources.Resources.txt
        Me.ContextA_SaveTXT.Name = "ContextA_SaveTXT"
        Me.ContextA_SaveTXT.Size = New System.Drawing.Size(220, 22)
        Me.ContextA_SaveTXT.Text = "Alles als Textdatei speichern"
        '
        'ContextA_Sep1
        '
        Me.ContextA_Sep1.Name = "ContextA_Sep1"
        Me.ContextA_Sep1.Size = New System.Drawing.Size(217, 6)
        '
        'ContextA_Close
        '
        Me.ContextA_Close.Name = "ContextA_Close"
        Me.ContextA_Close.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ContextA_Close.Size = New System.Drawing.Size(220, 22)
        Me.ContextA_Close.Text = "Details schlie&ßen"
        '
        'ListSet
        '
        Me.ListSet.BackColor = System.Drawing.SystemColors.Window
        Me.ListSet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListSet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListSet.ContextMenuStrip = Me.ContextA
        Me.ListSet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListSet.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListSet.ForeColor = System.Drawing.Color.Black
        Me.ListSet.FullRowSelect = True
        Me.ListSet.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListSet.HideSelection = False
        Me.ListSet.Location = New System.Drawing.Point(0, 0)
        Me.ListSet.MultiSelect = False
        Me.ListSet.Name = "ListSet"
        Me.ListSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListSet.ShowItemToolTips = True
        Me.ListSet.Size = New System.Drawing.Size(473, 338)
        Me.ListSet.SmallImageList = Me.DataImages
        Me.ListSet.TabIndex = 1
        Me.ListSet.UseCompatibleStateImageBehavior = False
        Me.ListSet.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Datenfeld"
        Me.ColumnHeader1.Width = 190
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Wert"
        Me.ColumnHeader2.Width = 132
        '
        'DataImages
        '
        Me.DataImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.DataImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'FotoBox
        '
        Me.FotoBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.FotoBox.ContextMenuStrip = Me.ContextB
        Me.FotoBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.FotoBox.Location = New System.Drawing.Point(0, 0)
        Me.FotoBox.Name = "FotoBox"
        Me.FotoBox.Size = New System.Drawing.Size(320, 256)
        Me.FotoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.FotoBox.TabIndex = 4
        Me.FotoBox.TabStop = False
        Me.FotoBox.WaitOnLoad = True
        '
        'ContextB
        '
        Me.ContextB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextB_Copy, Me.ContextB_Save})
        Me.ContextB.Name = "ContextB"
        Me.ContextB.Size = New System.Drawing.Size(182, 48)
        '
        'ContextB_Copy
        '
        Me.ContextB_Copy.Image = My.Resources.Resources.copy_16
        Me.ContextB_Copy.Name = "ContextB_Copy"
        Me.ContextB_Copy.ShortcutKeyDisplayString = ""
        Me.ContextB_Copy.Size = New System.Drawing.Size(181, 22)
        Me.ContextB_Copy.Text = "Alles &kopieren"
        '
        'ContextB_Save
        '
        Me.ContextB_Save.Image = My.Resources.Resources.f04_png24
        Me.ContextB_Save.Name = "ContextB_Save"
        Me.ContextB_Save.ShortcutKeyDisplayString = ""
        Me.ContextB_Save.Size = New System.Drawing.Size(181, 22)
        Me.ContextB_Save.Text = "Foto &speichern als ..."
        '
        'SplitC
        '
        Me.SplitC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitC.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitC.ForeColor = System.Drawing.Color.LightGray
        Me.SplitC.IsSplitterFixed = True
        Me.SplitC.Location = New System.Drawing.Point(0, 24)
        Me.SplitC.Name = "SplitC"
        '
        'SplitC.Panel1
        '
        Me.SplitC.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitC.Panel1.Controls.Add(Me.LabInfo)
        Me.SplitC.Panel1.Controls.Add(Me.Lab_STA)
        Me.SplitC.Panel1.Controls.Add(Me.PanDetails_No)
        Me.SplitC.Panel1.Controls.Add(Me.ToolS)
        Me.SplitC.Panel1.Controls.Add(Me.FotoBox)
        Me.SplitC.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitC.Panel1MinSize = 100
        '
        'SplitC.Panel2
        '
        Me.SplitC.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.SplitC.Panel2.Controls.Add(Me.ListSet)
        Me.SplitC.Panel2.Controls.Add(Me.ListSetLab)
        Me.SplitC.Panel2.Controls.Add(Me.ListSetInfo)
        Me.SplitC.Panel2.Controls.Add(Me.RtfCSV)
        Me.SplitC.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitC.Panel2MinSize = 1
        Me.SplitC.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitC.Size = New System.Drawing.Size(797, 459)
        Me.SplitC.SplitterDistance = 320
        Me.SplitC.TabIndex = 6
        '
        'LabInfo
        '
        Me.LabInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabInfo.ForeColor = System.Drawing.Color.DarkGray
        Me.LabInfo.Location = New System.Drawing.Point(0, 314)
        Me.LabInfo.Name = "LabInfo"
        Me.LabInfo.Size = New System.Drawing.Size(320, 123)
        Me.LabInfo.TabIndex = 6
        Me.LabInfo.Text = resources.GetString("LabInfo.Text")
        Me.LabInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_STA
        '
        Me.Lab_STA.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lab_STA.Location = New System.Drawing.Point(0, 256)
        Me.Lab_STA.Name = "Lab_STA"
        Me.Lab_STA.Size = New System.Drawing.Size(320, 6)
        Me.Lab_STA.TabIndex = 64
        '
        'PanDetails_No
        '
        Me.PanDetails_No.Controls.Add(Me.But_OK)
        Me.PanDetails_No.Controls.Add(Me.LabDetails_No)
        Me.PanDetails_No.Controls.Add(Me.PicDetails_No)
        Me.PanDetails_No.Location = New System.Drawing.Point(0, 275)
        Me.PanDetails_No.Name = "PanDetails_No"
        Me.PanDetails_No.Size = New System.Drawing.Size(320, 93)
        Me.PanDetails_No.TabIndex = 63
        '
        'But_OK
        '
        Me.But_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OK.BackColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.ForeColor = System.Drawing.Color.Black
        Me.But_OK.Location = New System.Drawing.Point(68, 62)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.But_OK.Size = New System.Drawing.Size(228, 26)
        Me.But_OK.TabIndex = 2
        Me.But_OK.Text = "Datenbank reparieren"
        Me.But_OK.UseVisualStyleBackColor = False
        Me.But_OK.Visible = False
        '
        'LabDetails_No
        '
        Me.LabDetails_No.BackColor = System.Drawing.Color.Transparent
        Me.LabDetails_No.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabDetails_No.ForeColor = System.Drawing.Color.Black
        Me.LabDetails_No.Location = New System.Drawing.Point(65, 8)
        Me.LabDetails_No.Name = "LabDetails_No"
        Me.LabDetails_No.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabDetails_No.Size = New System.Drawing.Size(244, 40)
        Me.LabDetails_No.TabIndex = 1
        Me.LabDetails_No.Text = "Die Überprüfung der Datenbank war nicht erfolgreich."
        Me.LabDetails_No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicDetails_No
        '
        Me.PicDetails_No.BackColor = System.Drawing.Color.Transparent
        Me.PicDetails_No.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicDetails_No.Location = New System.Drawing.Point(11, 4)
        Me.PicDetails_No.Name = "PicDetails_No"
        Me.PicDetails_No.Size = New System.Drawing.Size(256, 256)
        Me.PicDetails_No.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicDetails_No.TabIndex = 0
        Me.PicDetails_No.TabStop = False
        '
        'ToolS
        '
        Me.ToolS.BackColor = System.Drawing.Color.White
        Me.ToolS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolS_First, Me.ToolS_Back, Me.ToolS_Next, Me.ToolS_Last, Me.ToolS_Sep1, Me.ToolS_Label})
        Me.ToolS.Location = New System.Drawing.Point(0, 437)
        Me.ToolS.Name = "ToolS"
        Me.ToolS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolS.Size = New System.Drawing.Size(320, 22)
        Me.ToolS.TabIndex = 8
        Me.ToolS.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.DarkGray
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(173, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "© software-vendor.example"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolS_First
        '
        Me.ToolS_First.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_First.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolS_First.Image = My.Resources.Resources.dat_left_all_16
        Me.ToolS_First.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolS_First.Name = "ToolS_First"
        Me.ToolS_First.Size = New System.Drawing.Size(23, 20)
        Me.ToolS_First.Text = "ToolStripButton1"
        Me.ToolS_First.ToolTipText = "Ersten Datensatz anzeigen (F1) ..."
        '
        'ToolS_Back
        '
        Me.ToolS_Back.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_Back.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolS_Back.Image = My.Resources.Resources.dat_left_16
        Me.ToolS_Back.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolS_Back.Name = "ToolS_Back"
        Me.ToolS_Back.Size = New System.Drawing.Size(23, 20)
        Me.ToolS_Back.Text = "ToolStripButton2"
        Me.ToolS_Back.ToolTipText = "Vorherigen Datensatz anzeigen (F4) ..."
        '
        'ToolS_Next
        '
        Me.ToolS_Next.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_Next.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolS_Next.Image = My.Resources.Resources.dat_right_16
        Me.ToolS_Next.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolS_Next.Name = "ToolS_Next"
        Me.ToolS_Next.Size = New System.Drawing.Size(23, 20)
        Me.ToolS_Next.Text = "ToolStripButton3"
        Me.ToolS_Next.ToolTipText = "Nächsten Datensatz anzeigen (F5) ..."
        '
        'ToolS_Last
        '
        Me.ToolS_Last.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_Last.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolS_Last.Image = My.Resources.Resources.dat_right_all_16
        Me.ToolS_Last.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolS_Last.Name = "ToolS_Last"
        Me.ToolS_Last.Size = New System.Drawing.Size(23, 20)
        Me.ToolS_Last.Text = "ToolStripButton4"
        Me.ToolS_Last.ToolTipText = "Letzten Datensatz anzeigen (F12) ..."
        '
        'ToolS_Sep1
        '
        Me.ToolS_Sep1.Name = "ToolS_Sep1"
        Me.ToolS_Sep1.Size = New System.Drawing.Size(10, 17)
        Me.ToolS_Sep1.Text = " "
        '
        'ToolS_Label
        '
        Me.ToolS_Label.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolS_Label.ForeColor = System.Drawing.Color.Black
        Me.ToolS_Label.Name = "ToolS_Label"
        Me.ToolS_Label.Size = New System.Drawing.Size(30, 20)
        Me.ToolS_Label.Text = "0 / 0"
        '
        'ListSetLab
        '
        Me.ListSetLab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListSetLab.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListSetLab.Location = New System.Drawing.Point(0, 338)
        Me.ListSetLab.Name = "ListSetLab"
        Me.ListSetLab.Size = New System.Drawing.Size(473, 4)
        Me.ListSetLab.TabIndex = 3
        '
        'ListSetInfo
        '
        Me.ListSetInfo.BackColor = System.Drawing.Color.Cornsilk
        Me.ListSetInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListSetInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListSetInfo.ContextMenuStrip = Me.ContextA
        Me.ListSetInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListSetInfo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListSetInfo.ForeColor = System.Drawing.Color.Black
        Me.ListSetInfo.FullRowSelect = True
        Me.ListSetInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListSetInfo.HideSelection = False
        Me.ListSetInfo.Location = New System.Drawing.Point(0, 342)
        Me.ListSetInfo.MultiSelect = False
        Me.ListSetInfo.Name = "ListSetInfo"
        Me.ListSetInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListSetInfo.ShowItemToolTips = True
        Me.ListSetInfo.Size = New System.Drawing.Size(473, 117)
        Me.ListSetInfo.SmallImageList = Me.DataImages
        Me.ListSetInfo.TabIndex = 13
        Me.ListSetInfo.UseCompatibleStateImageBehavior = False
        Me.ListSetInfo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Datenfeld"
        Me.ColumnHeader3.Width = 190
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Wert"
        Me.ColumnHeader4.Width = 132
        '
        'RtfCSV
        '
        Me.RtfCSV.AcceptsTab = True
        Me.RtfCSV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtfCSV.DetectUrls = False
        Me.RtfCSV.Location = New System.Drawing.Point(162, 119)
        Me.RtfCSV.Name = "RtfCSV"
        Me.RtfCSV.Size = New System.Drawing.Size(100, 96)
        Me.RtfCSV.TabIndex = 12
        Me.RtfCSV.TabStop = False
        Me.RtfCSV.Text = ""
        Me.RtfCSV.Visible = False
        '
        'MenuS
        '
        Me.MenuS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuS.AutoSize = False
        Me.MenuS.BackColor = System.Drawing.Color.Gainsboro
        Me.MenuS.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuS.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuS_View, Me.MenuS_GrpData})
        Me.MenuS.Location = New System.Drawing.Point(300, 0)
        Me.MenuS.Name = "MenuS"
        Me.MenuS.ShowItemToolTips = True
        Me.MenuS.Size = New System.Drawing.Size(115, 24)
        Me.MenuS.TabIndex = 7
        Me.MenuS.Text = "MenuStrip1"
        '
        'MenuS_View
        '
        Me.MenuS_View.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuS_View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuS_First, Me.MenuS_Last, Me.MenuS_Back, Me.MenuS_Next, Me.MenuS_Sep1, Me.MenuS_Close})
        Me.MenuS_View.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuS_View.Name = "MenuS_View"
        Me.MenuS_View.Size = New System.Drawing.Size(70, 20)
        Me.MenuS_View.Text = "&Datensatz"
        Me.MenuS_View.ToolTipText = "Schnellauswahl ..."
        '
        'MenuS_First
        '
        Me.MenuS_First.Image = My.Resources.Resources.dat_left_all_16
        Me.MenuS_First.Name = "MenuS_First"
        Me.MenuS_First.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuS_First.Size = New System.Drawing.Size(204, 22)
        Me.MenuS_First.Text = "&Erster"
        '
        'MenuS_Last
        '
        Me.MenuS_Last.Image = My.Resources.Resources.dat_right_all_16
        Me.MenuS_Last.Name = "MenuS_Last"
        Me.MenuS_Last.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.MenuS_Last.Size = New System.Drawing.Size(204, 22)
        Me.MenuS_Last.Text = "&Letzter"
        '
        'MenuS_Back
        '
        Me.MenuS_Back.Image = My.Resources.Resources.dat_left_16
        Me.MenuS_Back.Name = "MenuS_Back"
        Me.MenuS_Back.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MenuS_Back.Size = New System.Drawing.Size(204, 22)
        Me.MenuS_Back.Text = "&Vorheriger"
        '
        'MenuS_Next
        '
        Me.MenuS_Next.Image = My.Resources.Resources.dat_right_16
        Me.MenuS_Next.Name = "MenuS_Next"
        Me.MenuS_Next.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MenuS_Next.Size = New System.Drawing.Size(204, 22)
        Me.MenuS_Next.Text = "&Nächster"
        '
        'MenuS_Sep1
        '
        Me.MenuS_Sep1.Name = "MenuS_Sep1"
        Me.MenuS_Sep1.Size = New System.Drawing.Size(201, 6)
        '
        'MenuS_Close
        '
        Me.MenuS_Close.Name = "MenuS_Close"
        Me.MenuS_Close.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.MenuS_Close.Size = New System.Drawing.Size(204, 22)
        Me.MenuS_Close.Text = "Details schließen"
        '
        'MenuS_GrpData
        '
        Me.MenuS_GrpData.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuS_GrpData.Name = "MenuS_GrpData"
        Me.MenuS_GrpData.Size = New System.Drawing.Size(28, 20)
        Me.MenuS_GrpData.Text = "   "
        Me.MenuS_GrpData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuS_GrpData.ToolTipText = "Datensatzposition in der Datenbank ..."
        '
        'LabStart
        '
        Me.LabStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabStart.Location = New System.Drawing.Point(0, 100)
        Me.LabStart.Name = "LabStart"
        Me.LabStart.Size = New System.Drawing.Size(163, 77)
        Me.LabStart.TabIndex = 8
        Me.LabStart.Text = "Überprüfe Datenbank ..."
        Me.LabStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabStart.Visible = False
        '
        'RegisterImages
        '
        Me.RegisterImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.RegisterImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.RegisterImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'PanelB
        '
        Me.PanelB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelB.Controls.Add(Me.LabAdress)
        Me.PanelB.Controls.Add(Me.PanelBPic)
        Me.PanelB.Controls.Add(Me.PanelBLab)
        Me.PanelB.Controls.Add(Me.MenuS)
        Me.PanelB.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelB.Location = New System.Drawing.Point(0, 0)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(797, 24)
        Me.PanelB.TabIndex = 43
        '
        'LabAdress
        '
        Me.LabAdress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabAdress.AutoSize = True
        Me.LabAdress.BackColor = System.Drawing.Color.Transparent
        Me.LabAdress.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAdress.ForeColor = System.Drawing.Color.DimGray
        Me.LabAdress.Location = New System.Drawing.Point(776, 2)
        Me.LabAdress.Name = "LabAdress"
        Me.LabAdress.Size = New System.Drawing.Size(18, 15)
        Me.LabAdress.TabIndex = 44
        Me.LabAdress.Text = "ID"
        Me.LabAdress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBPic
        '
        Me.PanelBPic.Image = My.Resources.Resources.panel_kaki
        Me.PanelBPic.Location = New System.Drawing.Point(130, 0)
        Me.PanelBPic.Name = "PanelBPic"
        Me.PanelBPic.Size = New System.Drawing.Size(17, 17)
        Me.PanelBPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanelBPic.TabIndex = 34
        Me.PanelBPic.TabStop = False
        '
        'PanelBLab
        '
        Me.PanelBLab.BackColor = System.Drawing.Color.DarkKhaki
        Me.PanelBLab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelBLab.ForeColor = System.Drawing.Color.Honeydew
        Me.PanelBLab.Location = New System.Drawing.Point(0, 0)
        Me.PanelBLab.Name = "PanelBLab"
        Me.PanelBLab.Size = New System.Drawing.Size(130, 17)
        Me.PanelBLab.TabIndex = 0
        Me.PanelBLab.Text = "Details - Datenbank"
        Me.PanelBLab.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Form21
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(797, 483)
        Me.Controls.Add(Me.LabStart)
        Me.Controls.Add(Me.SplitC)
        Me.Controls.Add(Me.PanelB)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuS
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form21"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Informationen"
        Me.ContextA.ResumeLayout(False)
        CType(Me.FotoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextB.ResumeLayout(False)
        Me.SplitC.Panel1.ResumeLayout(False)
        Me.SplitC.Panel1.PerformLayout()
        Me.SplitC.Panel2.ResumeLayout(False)
        CType(Me.SplitC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitC.ResumeLayout(False)
        Me.PanDetails_No.ResumeLayout(False)
        Me.PanDetails_No.PerformLayout()
        CType(Me.PicDetails_No, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolS.ResumeLayout(False)
        Me.ToolS.PerformLayout()
        Me.MenuS.ResumeLayout(False)
        Me.MenuS.PerformLayout()
        Me.PanelB.ResumeLayout(False)
        Me.PanelB.PerformLayout()
        CType(Me.PanelBPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
