<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form33
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form33))
        Me.ButESC = New System.Windows.Forms.Button()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.TB1 = New System.Windows.Forms.TextBox()
        Me.ContextC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextC_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextC_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.TB2 = New System.Windows.Forms.TextBox()
        Me.TB3 = New System.Windows.Forms.TextBox()
        Me.TB4 = New System.Windows.Forms.TextBox()
        Me.TB5 = New System.Windows.Forms.TextBox()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.Lab4 = New System.Windows.Forms.Label()
        Me.Lab5 = New System.Windows.Forms.Label()
        Me.But_View = New System.Windows.Forms.Button()
        Me.Lab6 = New System.Windows.Forms.Label()
        Me.TB6 = New System.Windows.Forms.ComboBox()
        Me.But_Gen = New System.Windows.Forms.Button()
        Me.TB7 = New System.Windows.Forms.ComboBox()
        Me.Lab7 = New System.Windows.Forms.Label()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.PicLnk = New System.Windows.Forms.PictureBox()
        Me.MenuS = New System.Windows.Forms.MenuStrip()
        Me.MenuS_Text = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Text_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Text_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Text_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.But_Edit = New System.Windows.Forms.Button()
        Me.But_Del = New System.Windows.Forms.Button()
        Me.ToolTipN = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_More = New System.Windows.Forms.Button()
        Me.ImageListK = New System.Windows.Forms.ImageList(Me.components)
        Me.ListK = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PanelK = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PicFol = New System.Windows.Forms.PictureBox()
        Me.LabStern = New System.Windows.Forms.Label()
        Me.ContextC.SuspendLayout()
        CType(Me.PicLnk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuS.SuspendLayout()
        Me.PanelK.SuspendLayout()
        CType(Me.PicFol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButESC
        '
        Me.ButESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButESC.FlatAppearance.BorderSize = 0
        Me.ButESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButESC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButESC.Location = New System.Drawing.Point(383, 334)
        Me.ButESC.Name = "ButESC"
        Me.ButESC.Size = New System.Drawing.Size(127, 26)
        Me.ButESC.TabIndex = 15
        Me.ButESC.Text = "A&bbrechen"
        Me.ToolTipN.SetToolTip(Me.ButESC, "Alle Änderungen verwerfen ...")
        Me.ButESC.UseVisualStyleBackColor = False
        '
        'ButOK
        '
        Me.ButOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButOK.Enabled = False
        Me.ButOK.FlatAppearance.BorderSize = 0
        Me.ButOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButOK.Location = New System.Drawing.Point(286, 334)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(91, 26)
        Me.ButOK.TabIndex = 14
        Me.ButOK.Text = "&OK"
        Me.ToolTipN.SetToolTip(Me.ButOK, "Alle Änderungen übernehmen ...")
        Me.ButOK.UseVisualStyleBackColor = False
        '
        'TB1
        '
        Me.TB1.AcceptsReturn = True
        Me.TB1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB1.ForeColor = System.Drawing.Color.Black
        Me.TB1.Location = New System.Drawing.Point(114, 20)
        Me.TB1.Name = "TB1"
        Me.TB1.ShortcutsEnabled = False
        Me.TB1.Size = New System.Drawing.Size(392, 22)
        Me.TB1.TabIndex = 0
        Me.TB1.WordWrap = False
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
        Me.ContextC_Undo.Text = "Rückgängig"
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
        Me.ContextC_Cut.ShortcutKeyDisplayString = ""
        Me.ContextC_Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ContextC_Cut.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Cut.Text = "&Ausschneiden"
        '
        'ContextC_Copy
        '
        Me.ContextC_Copy.Image = My.Resources.Resources.default_copy_16
        Me.ContextC_Copy.Name = "ContextC_Copy"
        Me.ContextC_Copy.ShortcutKeyDisplayString = ""
        Me.ContextC_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ContextC_Copy.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Copy.Text = "&Kopieren"
        '
        'ContextC_Paste
        '
        Me.ContextC_Paste.Image = My.Resources.Resources.default_paste_16
        Me.ContextC_Paste.Name = "ContextC_Paste"
        Me.ContextC_Paste.ShortcutKeyDisplayString = ""
        Me.ContextC_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ContextC_Paste.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Paste.Text = "&Einfügen"
        '
        'TB2
        '
        Me.TB2.AcceptsReturn = True
        Me.TB2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB2.ForeColor = System.Drawing.Color.Black
        Me.TB2.Location = New System.Drawing.Point(114, 48)
        Me.TB2.Name = "TB2"
        Me.TB2.ShortcutsEnabled = False
        Me.TB2.Size = New System.Drawing.Size(392, 22)
        Me.TB2.TabIndex = 1
        Me.TB2.WordWrap = False
        '
        'TB3
        '
        Me.TB3.AcceptsReturn = True
        Me.TB3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB3.ForeColor = System.Drawing.Color.Black
        Me.TB3.Location = New System.Drawing.Point(114, 76)
        Me.TB3.Name = "TB3"
        Me.TB3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TB3.ShortcutsEnabled = False
        Me.TB3.Size = New System.Drawing.Size(286, 22)
        Me.TB3.TabIndex = 2
        Me.TB3.WordWrap = False
        '
        'TB4
        '
        Me.TB4.AcceptsReturn = True
        Me.TB4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB4.ForeColor = System.Drawing.Color.Black
        Me.TB4.Location = New System.Drawing.Point(113, 104)
        Me.TB4.Name = "TB4"
        Me.TB4.ShortcutsEnabled = False
        Me.TB4.Size = New System.Drawing.Size(287, 22)
        Me.TB4.TabIndex = 5
        Me.TB4.WordWrap = False
        '
        'TB5
        '
        Me.TB5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB5.ForeColor = System.Drawing.Color.Black
        Me.TB5.Location = New System.Drawing.Point(114, 141)
        Me.TB5.Multiline = True
        Me.TB5.Name = "TB5"
        Me.TB5.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TB5.ShortcutsEnabled = False
        Me.TB5.Size = New System.Drawing.Size(392, 97)
        Me.TB5.TabIndex = 9
        Me.TB5.WordWrap = False
        '
        'Lab1
        '
        Me.Lab1.AutoSize = True
        Me.Lab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab1.Location = New System.Drawing.Point(12, 20)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(52, 16)
        Me.Lab1.TabIndex = 14
        Me.Lab1.Text = "Name*:"
        '
        'Lab2
        '
        Me.Lab2.AutoSize = True
        Me.Lab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab2.Location = New System.Drawing.Point(12, 48)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(90, 16)
        Me.Lab2.TabIndex = 15
        Me.Lab2.Text = "Nutzer/E-Mail:"
        '
        'Lab3
        '
        Me.Lab3.AutoSize = True
        Me.Lab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab3.Location = New System.Drawing.Point(12, 76)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(65, 16)
        Me.Lab3.TabIndex = 16
        Me.Lab3.Text = "Passwort:"
        '
        'Lab4
        '
        Me.Lab4.AutoSize = True
        Me.Lab4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab4.Location = New System.Drawing.Point(12, 104)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Size = New System.Drawing.Size(27, 16)
        Me.Lab4.TabIndex = 17
        Me.Lab4.Text = "Url:"
        '
        'Lab5
        '
        Me.Lab5.AutoSize = True
        Me.Lab5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab5.Location = New System.Drawing.Point(12, 141)
        Me.Lab5.Name = "Lab5"
        Me.Lab5.Size = New System.Drawing.Size(31, 16)
        Me.Lab5.TabIndex = 18
        Me.Lab5.Text = "Info:"
        '
        'But_View
        '
        Me.But_View.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_View.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_View.BackgroundImage = My.Resources.Resources.auge1
        Me.But_View.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_View.FlatAppearance.BorderSize = 0
        Me.But_View.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_View.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_View.Location = New System.Drawing.Point(406, 76)
        Me.But_View.Name = "But_View"
        Me.But_View.Size = New System.Drawing.Size(35, 22)
        Me.But_View.TabIndex = 3
        Me.ToolTipN.SetToolTip(Me.But_View, "Passwort ein-bzw. ausblenden ...")
        Me.But_View.UseVisualStyleBackColor = False
        '
        'Lab6
        '
        Me.Lab6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lab6.AutoSize = True
        Me.Lab6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab6.Location = New System.Drawing.Point(12, 284)
        Me.Lab6.Name = "Lab6"
        Me.Lab6.Size = New System.Drawing.Size(78, 16)
        Me.Lab6.TabIndex = 21
        Me.Lab6.Text = "Verknüpfen:"
        '
        'TB6
        '
        Me.TB6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB6.DropDownHeight = 240
        Me.TB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB6.ForeColor = System.Drawing.Color.Black
        Me.TB6.FormattingEnabled = True
        Me.TB6.IntegralHeight = False
        Me.TB6.Location = New System.Drawing.Point(114, 284)
        Me.TB6.Name = "TB6"
        Me.TB6.Size = New System.Drawing.Size(392, 24)
        Me.TB6.TabIndex = 11
        '
        'But_Gen
        '
        Me.But_Gen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Gen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Gen.BackgroundImage = My.Resources.Resources.passg_16
        Me.But_Gen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Gen.FlatAppearance.BorderSize = 0
        Me.But_Gen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Gen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Gen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Gen.Location = New System.Drawing.Point(447, 76)
        Me.But_Gen.Name = "But_Gen"
        Me.But_Gen.Size = New System.Drawing.Size(59, 22)
        Me.But_Gen.TabIndex = 4
        Me.ToolTipN.SetToolTip(Me.But_Gen, "Passwort - Generator starten ...")
        Me.But_Gen.UseVisualStyleBackColor = False
        '
        'TB7
        '
        Me.TB7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TB7.DropDownHeight = 240
        Me.TB7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB7.ForeColor = System.Drawing.Color.Black
        Me.TB7.FormattingEnabled = True
        Me.TB7.IntegralHeight = False
        Me.TB7.Location = New System.Drawing.Point(114, 254)
        Me.TB7.Name = "TB7"
        Me.TB7.Size = New System.Drawing.Size(392, 24)
        Me.TB7.TabIndex = 10
        '
        'Lab7
        '
        Me.Lab7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lab7.AutoSize = True
        Me.Lab7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab7.Location = New System.Drawing.Point(12, 254)
        Me.Lab7.Name = "Lab7"
        Me.Lab7.Size = New System.Drawing.Size(68, 16)
        Me.Lab7.TabIndex = 25
        Me.Lab7.Text = "Kategorie:"
        '
        'OpenDialog
        '
        Me.OpenDialog.FileName = "OpenFileDialog1"
        '
        'PicLnk
        '
        Me.PicLnk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicLnk.Image = My.Resources.Resources.safe_16_lnk
        Me.PicLnk.Location = New System.Drawing.Point(92, 284)
        Me.PicLnk.Name = "PicLnk"
        Me.PicLnk.Size = New System.Drawing.Size(16, 16)
        Me.PicLnk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicLnk.TabIndex = 46
        Me.PicLnk.TabStop = False
        '
        'MenuS
        '
        Me.MenuS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuS_Text})
        Me.MenuS.Location = New System.Drawing.Point(0, 0)
        Me.MenuS.Name = "MenuS"
        Me.MenuS.Size = New System.Drawing.Size(557, 24)
        Me.MenuS.TabIndex = 47
        Me.MenuS.Text = "MenuStrip1"
        Me.MenuS.Visible = False
        '
        'MenuS_Text
        '
        Me.MenuS_Text.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuS_Text_Cut, Me.MenuS_Text_Copy, Me.MenuS_Text_Paste})
        Me.MenuS_Text.Name = "MenuS_Text"
        Me.MenuS_Text.Size = New System.Drawing.Size(40, 20)
        Me.MenuS_Text.Text = "Text"
        '
        'MenuS_Text_Cut
        '
        Me.MenuS_Text_Cut.Name = "MenuS_Text_Cut"
        Me.MenuS_Text_Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.MenuS_Text_Cut.Size = New System.Drawing.Size(191, 22)
        Me.MenuS_Text_Cut.Text = "Ausschneiden"
        '
        'MenuS_Text_Copy
        '
        Me.MenuS_Text_Copy.Name = "MenuS_Text_Copy"
        Me.MenuS_Text_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MenuS_Text_Copy.Size = New System.Drawing.Size(191, 22)
        Me.MenuS_Text_Copy.Text = "Kopieren"
        '
        'MenuS_Text_Paste
        '
        Me.MenuS_Text_Paste.Name = "MenuS_Text_Paste"
        Me.MenuS_Text_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.MenuS_Text_Paste.Size = New System.Drawing.Size(191, 22)
        Me.MenuS_Text_Paste.Text = "Einfügen"
        '
        'But_Edit
        '
        Me.But_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Edit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Edit.BackgroundImage = My.Resources.Resources.safe_Null
        Me.But_Edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Edit.FlatAppearance.BorderSize = 0
        Me.But_Edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Edit.Location = New System.Drawing.Point(406, 104)
        Me.But_Edit.Name = "But_Edit"
        Me.But_Edit.Size = New System.Drawing.Size(35, 22)
        Me.But_Edit.TabIndex = 6
        Me.ToolTipN.SetToolTip(Me.But_Edit, "Eigenes Symbol aus Datei laden ...")
        Me.But_Edit.UseVisualStyleBackColor = False
        '
        'But_Del
        '
        Me.But_Del.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Del.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Del.BackgroundImage = My.Resources.Resources.remove_16
        Me.But_Del.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Del.FlatAppearance.BorderSize = 0
        Me.But_Del.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Del.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Del.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Del.Location = New System.Drawing.Point(447, 104)
        Me.But_Del.Name = "But_Del"
        Me.But_Del.Size = New System.Drawing.Size(20, 22)
        Me.But_Del.TabIndex = 7
        Me.ToolTipN.SetToolTip(Me.But_Del, "Symbol entfernen ...")
        Me.But_Del.UseVisualStyleBackColor = False
        '
        'But_More
        '
        Me.But_More.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_More.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_More.BackgroundImage = My.Resources.Resources.dat_down_16
        Me.But_More.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_More.FlatAppearance.BorderSize = 0
        Me.But_More.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_More.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_More.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_More.Location = New System.Drawing.Point(473, 104)
        Me.But_More.Name = "But_More"
        Me.But_More.Size = New System.Drawing.Size(33, 22)
        Me.But_More.TabIndex = 8
        Me.But_More.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipN.SetToolTip(Me.But_More, "Mehr Symbole laden ...")
        Me.But_More.UseVisualStyleBackColor = False
        '
        'ImageListK
        '
        Me.ImageListK.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListK.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListK.TransparentColor = System.Drawing.Color.Transparent
        '
        'ListK
        '
        Me.ListK.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListK.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListK.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListK.ForeColor = System.Drawing.Color.Gray
        Me.ListK.FullRowSelect = True
        Me.ListK.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListK.HideSelection = False
        Me.ListK.LabelWrap = False
        Me.ListK.Location = New System.Drawing.Point(16, 22)
        Me.ListK.MultiSelect = False
        Me.ListK.Name = "ListK"
        Me.ListK.RightToLeftLayout = True
        Me.ListK.ShowGroups = False
        Me.ListK.Size = New System.Drawing.Size(299, 157)
        Me.ListK.SmallImageList = Me.ImageListK
        Me.ListK.TabIndex = 48
        Me.ListK.UseCompatibleStateImageBehavior = False
        Me.ListK.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 40
        '
        'PanelK
        '
        Me.PanelK.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelK.Controls.Add(Me.Label1)
        Me.PanelK.Controls.Add(Me.ListK)
        Me.PanelK.Location = New System.Drawing.Point(200, 132)
        Me.PanelK.Name = "PanelK"
        Me.PanelK.Size = New System.Drawing.Size(321, 185)
        Me.PanelK.TabIndex = 13
        Me.PanelK.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Bekannte Symbole ..."
        '
        'PicFol
        '
        Me.PicFol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PicFol.Image = My.Resources.Resources.folder_db
        Me.PicFol.Location = New System.Drawing.Point(92, 254)
        Me.PicFol.Name = "PicFol"
        Me.PicFol.Size = New System.Drawing.Size(16, 16)
        Me.PicFol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicFol.TabIndex = 51
        Me.PicFol.TabStop = False
        '
        'LabStern
        '
        Me.LabStern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabStern.AutoSize = True
        Me.LabStern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabStern.Location = New System.Drawing.Point(12, 344)
        Me.LabStern.Name = "LabStern"
        Me.LabStern.Size = New System.Drawing.Size(278, 13)
        Me.LabStern.TabIndex = 52
        Me.LabStern.Text = "* muss ausgefüllt werden, um ein neues Login zu erstellen"
        '
        'Form33
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(525, 372)
        Me.Controls.Add(Me.LabStern)
        Me.Controls.Add(Me.PanelK)
        Me.Controls.Add(Me.PicFol)
        Me.Controls.Add(Me.But_More)
        Me.Controls.Add(Me.But_Del)
        Me.Controls.Add(Me.But_Edit)
        Me.Controls.Add(Me.MenuS)
        Me.Controls.Add(Me.PicLnk)
        Me.Controls.Add(Me.TB7)
        Me.Controls.Add(Me.Lab7)
        Me.Controls.Add(Me.But_Gen)
        Me.Controls.Add(Me.TB6)
        Me.Controls.Add(Me.Lab6)
        Me.Controls.Add(Me.But_View)
        Me.Controls.Add(Me.Lab5)
        Me.Controls.Add(Me.Lab4)
        Me.Controls.Add(Me.Lab3)
        Me.Controls.Add(Me.Lab2)
        Me.Controls.Add(Me.Lab1)
        Me.Controls.Add(Me.TB5)
        Me.Controls.Add(Me.TB4)
        Me.Controls.Add(Me.TB3)
        Me.Controls.Add(Me.TB2)
        Me.Controls.Add(Me.TB1)
        Me.Controls.Add(Me.ButESC)
        Me.Controls.Add(Me.ButOK)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuS
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(541, 411)
        Me.Name = "Form33"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Login erstellen und bearbeiten ..."
        Me.ContextC.ResumeLayout(False)
        CType(Me.PicLnk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuS.ResumeLayout(False)
        Me.MenuS.PerformLayout()
        Me.PanelK.ResumeLayout(False)
        Me.PanelK.PerformLayout()
        CType(Me.PicFol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButESC As Button
    Friend WithEvents ButOK As Button
    Friend WithEvents TB1 As TextBox
    Friend WithEvents TB2 As TextBox
    Friend WithEvents TB3 As TextBox
    Friend WithEvents TB4 As TextBox
    Friend WithEvents TB5 As TextBox
    Friend WithEvents Lab1 As Label
    Friend WithEvents Lab2 As Label
    Friend WithEvents Lab3 As Label
    Friend WithEvents Lab4 As Label
    Friend WithEvents Lab5 As Label
    Friend WithEvents But_View As Button
    Friend WithEvents ContextC As ContextMenuStrip
    Friend WithEvents ContextC_Cut As ToolStripMenuItem
    Friend WithEvents ContextC_Copy As ToolStripMenuItem
    Friend WithEvents ContextC_Undo As ToolStripMenuItem
    Friend WithEvents ContextC_Sep1 As ToolStripSeparator
    Friend WithEvents Lab6 As Label
    Friend WithEvents TB6 As ComboBox
    Friend WithEvents ContextC_Paste As ToolStripMenuItem
    Friend WithEvents But_Gen As Button
    Friend WithEvents TB7 As ComboBox
    Friend WithEvents Lab7 As Label
    Friend WithEvents OpenDialog As OpenFileDialog
    Friend WithEvents PicLnk As PictureBox
    Friend WithEvents MenuS As MenuStrip
    Friend WithEvents MenuS_Text As ToolStripMenuItem
    Friend WithEvents MenuS_Text_Cut As ToolStripMenuItem
    Friend WithEvents MenuS_Text_Copy As ToolStripMenuItem
    Friend WithEvents MenuS_Text_Paste As ToolStripMenuItem
    Friend WithEvents But_Edit As Button
    Friend WithEvents But_Del As Button
    Friend WithEvents ToolTipN As ToolTip
    Friend WithEvents ImageListK As ImageList
    Friend WithEvents ListK As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents PanelK As Panel
    Friend WithEvents But_More As Button
    Friend WithEvents PicFol As PictureBox
    Friend WithEvents LabStern As Label
    Friend WithEvents Label1 As Label
End Class
