<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form20
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form20))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextLW = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextLW_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLW_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextLW_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.But_Oben = New System.Windows.Forms.Button()
        Me.But_Unten = New System.Windows.Forms.Button()
        Me.But_Edit = New System.Windows.Forms.Button()
        Me.TextEdit = New System.Windows.Forms.TextBox()
        Me.ContextC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextC_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextC_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.But_Add = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.LabelEdit = New System.Windows.Forms.Label()
        Me.LabelWhat = New System.Windows.Forms.Label()
        Me.LabelVor = New System.Windows.Forms.Label()
        Me.Lab_Mark = New System.Windows.Forms.Label()
        Me.LabelList = New System.Windows.Forms.Label()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.ToolTipN = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_Delete = New System.Windows.Forms.Button()
        Me.LabMax = New System.Windows.Forms.Label()
        Me.LabEin = New System.Windows.Forms.Label()
        Me.ContextLW.SuspendLayout()
        Me.ContextC.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.ContextMenuStrip = Me.ContextLW
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.Black
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(25, 207)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(8)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(571, 219)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ContextLW
        '
        Me.ContextLW.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextLW_Copy, Me.ContextLW_Sep1, Me.ContextLW_Delete})
        Me.ContextLW.Name = "ContextLW"
        Me.ContextLW.Size = New System.Drawing.Size(122, 54)
        '
        'ContextLW_Copy
        '
        Me.ContextLW_Copy.Image = My.Resources.Resources.default_copy_16
        Me.ContextLW_Copy.Name = "ContextLW_Copy"
        Me.ContextLW_Copy.Size = New System.Drawing.Size(121, 22)
        Me.ContextLW_Copy.Text = "Kopieren"
        '
        'ContextLW_Sep1
        '
        Me.ContextLW_Sep1.Name = "ContextLW_Sep1"
        Me.ContextLW_Sep1.Size = New System.Drawing.Size(118, 6)
        '
        'ContextLW_Delete
        '
        Me.ContextLW_Delete.Image = My.Resources.Resources.default_delete_16
        Me.ContextLW_Delete.Name = "ContextLW_Delete"
        Me.ContextLW_Delete.Size = New System.Drawing.Size(121, 22)
        Me.ContextLW_Delete.Text = "Löschen"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'But_Oben
        '
        Me.But_Oben.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Oben.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Oben.Enabled = False
        Me.But_Oben.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Oben.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Oben.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Oben.ForeColor = System.Drawing.Color.Black
        Me.But_Oben.Image = My.Resources.Resources.dat_top_blue16
        Me.But_Oben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Oben.Location = New System.Drawing.Point(603, 207)
        Me.But_Oben.Name = "But_Oben"
        Me.But_Oben.Size = New System.Drawing.Size(99, 26)
        Me.But_Oben.TabIndex = 6
        Me.But_Oben.Text = "Nac&h oben"
        Me.But_Oben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipN.SetToolTip(Me.But_Oben, "Markierten Eintrag nach oben verschieben ...")
        Me.But_Oben.UseVisualStyleBackColor = False
        '
        'But_Unten
        '
        Me.But_Unten.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Unten.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Unten.Enabled = False
        Me.But_Unten.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Unten.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Unten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Unten.ForeColor = System.Drawing.Color.Black
        Me.But_Unten.Image = My.Resources.Resources.dat_down_blue16
        Me.But_Unten.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Unten.Location = New System.Drawing.Point(603, 239)
        Me.But_Unten.Name = "But_Unten"
        Me.But_Unten.Size = New System.Drawing.Size(99, 26)
        Me.But_Unten.TabIndex = 7
        Me.But_Unten.Text = "Nach &unten"
        Me.But_Unten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipN.SetToolTip(Me.But_Unten, "Markierten Eintrag nach unten verschieben ...")
        Me.But_Unten.UseVisualStyleBackColor = False
        '
        'But_Edit
        '
        Me.But_Edit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Edit.Enabled = False
        Me.But_Edit.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Edit.ForeColor = System.Drawing.Color.Black
        Me.But_Edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Edit.Location = New System.Drawing.Point(25, 117)
        Me.But_Edit.Name = "But_Edit"
        Me.But_Edit.Size = New System.Drawing.Size(206, 26)
        Me.But_Edit.TabIndex = 2
        Me.But_Edit.Text = "&Änderung für Auswahl übernehmen"
        Me.ToolTipN.SetToolTip(Me.But_Edit, "Für ausgewählten Eintrag die Änderungen übernehmen ...")
        Me.But_Edit.UseVisualStyleBackColor = False
        '
        'TextEdit
        '
        Me.TextEdit.BackColor = System.Drawing.Color.White
        Me.TextEdit.ContextMenuStrip = Me.ContextC
        Me.TextEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit.ForeColor = System.Drawing.Color.Black
        Me.TextEdit.Location = New System.Drawing.Point(25, 85)
        Me.TextEdit.Name = "TextEdit"
        Me.TextEdit.ShortcutsEnabled = False
        Me.TextEdit.Size = New System.Drawing.Size(677, 26)
        Me.TextEdit.TabIndex = 0
        Me.ToolTipN.SetToolTip(Me.TextEdit, "Neuer oder augewählter Eintrag ...")
        '
        'ContextC
        '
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
        Me.ContextC_Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ContextC_Cut.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Cut.Text = "Ausschneiden"
        '
        'ContextC_Copy
        '
        Me.ContextC_Copy.Image = My.Resources.Resources.default_copy_16
        Me.ContextC_Copy.Name = "ContextC_Copy"
        Me.ContextC_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ContextC_Copy.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Copy.Text = "Kopieren"
        '
        'ContextC_Paste
        '
        Me.ContextC_Paste.Image = My.Resources.Resources.default_paste_16
        Me.ContextC_Paste.Name = "ContextC_Paste"
        Me.ContextC_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ContextC_Paste.Size = New System.Drawing.Size(191, 22)
        Me.ContextC_Paste.Text = "Einfügen"
        '
        'But_Add
        '
        Me.But_Add.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Add.Enabled = False
        Me.But_Add.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Add.ForeColor = System.Drawing.Color.Black
        Me.But_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Add.Location = New System.Drawing.Point(603, 117)
        Me.But_Add.Name = "But_Add"
        Me.But_Add.Size = New System.Drawing.Size(99, 26)
        Me.But_Add.TabIndex = 1
        Me.But_Add.Text = "&Neu erstellen"
        Me.ToolTipN.SetToolTip(Me.But_Add, "Eintrag zur Liste hinzufügen ...")
        Me.But_Add.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.But_ESC)
        Me.Panel1.Controls.Add(Me.But_OK)
        Me.Panel1.Controls.Add(Me.LabCopyright)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 459)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(722, 51)
        Me.Panel1.TabIndex = 10
        '
        'But_ESC
        '
        Me.But_ESC.BackColor = System.Drawing.Color.White
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Location = New System.Drawing.Point(610, 13)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 1
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'But_OK
        '
        Me.But_OK.BackColor = System.Drawing.Color.White
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Location = New System.Drawing.Point(517, 13)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(79, 26)
        Me.But_OK.TabIndex = 0
        Me.But_OK.Text = "&OK"
        Me.But_OK.UseVisualStyleBackColor = False
        Me.But_OK.Visible = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(22, 24)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 51
        Me.LabCopyright.Text = "© Kontaktliste.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelEdit
        '
        Me.LabelEdit.BackColor = System.Drawing.Color.Transparent
        Me.LabelEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEdit.Location = New System.Drawing.Point(22, 181)
        Me.LabelEdit.Name = "LabelEdit"
        Me.LabelEdit.Size = New System.Drawing.Size(680, 18)
        Me.LabelEdit.TabIndex = 11
        Me.LabelEdit.Text = "Kein Eintrag für Auswahl vorhanden."
        Me.LabelEdit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelWhat
        '
        Me.LabelWhat.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelWhat.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelWhat.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold)
        Me.LabelWhat.ForeColor = System.Drawing.Color.Black
        Me.LabelWhat.Location = New System.Drawing.Point(0, 0)
        Me.LabelWhat.Name = "LabelWhat"
        Me.LabelWhat.Size = New System.Drawing.Size(722, 25)
        Me.LabelWhat.TabIndex = 0
        Me.LabelWhat.Text = "Datensatzname"
        Me.LabelWhat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVor
        '
        Me.LabelVor.AutoSize = True
        Me.LabelVor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVor.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelVor.Location = New System.Drawing.Point(22, 165)
        Me.LabelVor.Name = "LabelVor"
        Me.LabelVor.Size = New System.Drawing.Size(50, 13)
        Me.LabelVor.TabIndex = 13
        Me.LabelVor.Text = "Auswahl:"
        Me.LabelVor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lab_Mark
        '
        Me.Lab_Mark.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_Mark.Location = New System.Drawing.Point(515, 414)
        Me.Lab_Mark.Name = "Lab_Mark"
        Me.Lab_Mark.Size = New System.Drawing.Size(28, 10)
        Me.Lab_Mark.TabIndex = 38
        Me.Lab_Mark.Visible = False
        '
        'LabelList
        '
        Me.LabelList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelList.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelList.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelList.ForeColor = System.Drawing.Color.Black
        Me.LabelList.Location = New System.Drawing.Point(0, 25)
        Me.LabelList.Name = "LabelList"
        Me.LabelList.Size = New System.Drawing.Size(722, 26)
        Me.LabelList.TabIndex = 39
        Me.LabelList.Text = "Art"
        Me.LabelList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicLogo
        '
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.Location = New System.Drawing.Point(3, 88)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(16, 16)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo.TabIndex = 41
        Me.PicLogo.TabStop = False
        '
        'But_Delete
        '
        Me.But_Delete.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Delete.Enabled = False
        Me.But_Delete.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Delete.ForeColor = System.Drawing.Color.Black
        Me.But_Delete.Image = My.Resources.Resources.remove_16
        Me.But_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Delete.Location = New System.Drawing.Point(603, 288)
        Me.But_Delete.Name = "But_Delete"
        Me.But_Delete.Size = New System.Drawing.Size(99, 26)
        Me.But_Delete.TabIndex = 54
        Me.But_Delete.Text = "&Entfernen"
        Me.But_Delete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipN.SetToolTip(Me.But_Delete, "Markierten Eintrag löschen ...")
        Me.But_Delete.UseVisualStyleBackColor = False
        '
        'LabMax
        '
        Me.LabMax.AutoSize = True
        Me.LabMax.Location = New System.Drawing.Point(22, 430)
        Me.LabMax.Name = "LabMax"
        Me.LabMax.Size = New System.Drawing.Size(153, 13)
        Me.LabMax.TabIndex = 52
        Me.LabMax.Text = "Maximal 10 Einträge verfügbar."
        '
        'LabEin
        '
        Me.LabEin.AutoSize = True
        Me.LabEin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEin.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabEin.Location = New System.Drawing.Point(22, 66)
        Me.LabEin.Name = "LabEin"
        Me.LabEin.Size = New System.Drawing.Size(43, 13)
        Me.LabEin.TabIndex = 53
        Me.LabEin.Text = "Eintrag:"
        Me.LabEin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form20
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(722, 510)
        Me.Controls.Add(Me.But_Delete)
        Me.Controls.Add(Me.LabEin)
        Me.Controls.Add(Me.LabMax)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.LabelVor)
        Me.Controls.Add(Me.LabelEdit)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.But_Add)
        Me.Controls.Add(Me.TextEdit)
        Me.Controls.Add(Me.But_Edit)
        Me.Controls.Add(Me.But_Oben)
        Me.Controls.Add(Me.But_Unten)
        Me.Controls.Add(Me.LabelList)
        Me.Controls.Add(Me.Lab_Mark)
        Me.Controls.Add(Me.LabelWhat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form20"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bearbeiten"
        Me.ContextLW.ResumeLayout(False)
        Me.ContextC.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents But_Oben As System.Windows.Forms.Button
    Friend WithEvents But_Unten As System.Windows.Forms.Button
    Friend WithEvents But_Edit As System.Windows.Forms.Button
    Friend WithEvents TextEdit As System.Windows.Forms.TextBox
    Friend WithEvents But_Add As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents LabelEdit As System.Windows.Forms.Label
    Friend WithEvents ContextC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextC_Undo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextC_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextC_Cut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextC_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextC_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelWhat As System.Windows.Forms.Label
    Friend WithEvents LabelVor As System.Windows.Forms.Label
    Friend WithEvents Lab_Mark As System.Windows.Forms.Label
    Friend WithEvents LabelList As System.Windows.Forms.Label
    Friend WithEvents LabCopyright As System.Windows.Forms.Label
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipN As System.Windows.Forms.ToolTip
    Friend WithEvents ContextLW As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextLW_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextLW_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextLW_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabMax As System.Windows.Forms.Label
    Friend WithEvents LabEin As System.Windows.Forms.Label
    Friend WithEvents But_Delete As System.Windows.Forms.Button
End Class
