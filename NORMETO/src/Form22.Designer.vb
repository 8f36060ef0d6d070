<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form22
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form22))
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.But_SET = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.IconGRP = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.TextGRP = New System.Windows.Forms.TextBox()
        Me.ContextC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextC_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextC_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Bez02 = New System.Windows.Forms.Label()
        Me.GrpImage24 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuS = New System.Windows.Forms.MenuStrip()
        Me.MenuS_Text = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Text_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Text_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuS_Text_Paste = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.IconGRP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ContextC.SuspendLayout()
        Me.MenuS.SuspendLayout()
        Me.SuspendLayout()
        '
        'Bez01
        '
        Me.Bez01.AutoSize = True
        Me.Bez01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez01.Location = New System.Drawing.Point(42, 9)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.Size = New System.Drawing.Size(127, 15)
        Me.Bez01.TabIndex = 1
        Me.Bez01.Text = "Neuer Gruppenname:"
        '
        'But_SET
        '
        Me.But_SET.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.But_SET.BackColor = System.Drawing.Color.White
        Me.But_SET.Enabled = False
        Me.But_SET.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_SET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SET.Location = New System.Drawing.Point(192, 12)
        Me.But_SET.Name = "But_SET"
        Me.But_SET.Size = New System.Drawing.Size(79, 26)
        Me.But_SET.TabIndex = 1
        Me.But_SET.Text = "&OK"
        Me.But_SET.UseVisualStyleBackColor = False
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.White
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.Location = New System.Drawing.Point(277, 12)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 2
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'IconGRP
        '
        Me.IconGRP.Location = New System.Drawing.Point(12, 28)
        Me.IconGRP.Name = "IconGRP"
        Me.IconGRP.Size = New System.Drawing.Size(24, 24)
        Me.IconGRP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.IconGRP.TabIndex = 6
        Me.IconGRP.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.But_ESC)
        Me.Panel1.Controls.Add(Me.But_SET)
        Me.Panel1.Controls.Add(Me.LabCopyright)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 124)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(389, 52)
        Me.Panel1.TabIndex = 7
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(12, 30)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 52
        Me.LabCopyright.Text = "© example-software.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextGRP
        '
        Me.TextGRP.BackColor = System.Drawing.Color.Gainsboro
        Me.TextGRP.ContextMenuStrip = Me.ContextC
        Me.TextGRP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGRP.Location = New System.Drawing.Point(42, 28)
        Me.TextGRP.Name = "TextGRP"
        Me.TextGRP.ShortcutsEnabled = False
        Me.TextGRP.Size = New System.Drawing.Size(332, 22)
        Me.TextGRP.TabIndex = 0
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
        'Bez02
        '
        Me.Bez02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez02.Location = New System.Drawing.Point(42, 53)
        Me.Bez02.Name = "Bez02"
        Me.Bez02.Size = New System.Drawing.Size(332, 53)
        Me.Bez02.TabIndex = 8
        Me.Bez02.Text = "(Bleibt die neue Gruppe leer, wird sie beim nächsten " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aktualisieren der Datenstruktu" & _
    "r gelöscht.)"
        '
        'GrpImage24
        '
        Me.GrpImage24.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.GrpImage24.ImageSize = New System.Drawing.Size(24, 24)
        Me.GrpImage24.TransparentColor = System.Drawing.Color.Transparent
        '
        'MenuS
        '
        Me.MenuS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuS_Text})
        Me.MenuS.Location = New System.Drawing.Point(0, 0)
        Me.MenuS.Name = "MenuS"
        Me.MenuS.Size = New System.Drawing.Size(389, 24)
        Me.MenuS.TabIndex = 53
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
        'Form22
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.But_ESC
        Me.ClientSize = New System.Drawing.Size(389, 176)
        Me.Controls.Add(Me.MenuS)
        Me.Controls.Add(Me.Bez02)
        Me.Controls.Add(Me.TextGRP)
        Me.Controls.Add(Me.IconGRP)
        Me.Controls.Add(Me.Bez01)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form22"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gruppe umbenennen ..."
        CType(Me.IconGRP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextC.ResumeLayout(False)
        Me.MenuS.ResumeLayout(False)
        Me.MenuS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Bez01 As Label
    Friend WithEvents But_SET As Button
    Friend WithEvents But_ESC As Button
    Friend WithEvents IconGRP As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TextGRP As TextBox
    Friend WithEvents Bez02 As Label
    Friend WithEvents GrpImage24 As ImageList
    Friend WithEvents LabCopyright As Label
    Friend WithEvents ContextC As ContextMenuStrip
    Friend WithEvents ContextC_Cut As ToolStripMenuItem
    Friend WithEvents ContextC_Copy As ToolStripMenuItem
    Friend WithEvents ContextC_Paste As ToolStripMenuItem
    Friend WithEvents MenuS As MenuStrip
    Friend WithEvents MenuS_Text As ToolStripMenuItem
    Friend WithEvents MenuS_Text_Cut As ToolStripMenuItem
    Friend WithEvents MenuS_Text_Copy As ToolStripMenuItem
    Friend WithEvents MenuS_Text_Paste As ToolStripMenuItem
End Class
