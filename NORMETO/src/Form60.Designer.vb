<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form60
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form60))
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.LabTitle = New System.Windows.Forms.Label()
        Me.But_Write = New System.Windows.Forms.Button()
        Me.But_SET = New System.Windows.Forms.Button()
        Me.But_View = New System.Windows.Forms.Button()
        Me.Textbox1 = New System.Windows.Forms.TextBox()
        Me.ContextM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextM_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextM_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabInfo = New System.Windows.Forms.Label()
        Me.PicKey = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuX = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.But_USB = New System.Windows.Forms.Button()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        Me.LabUSB1 = New System.Windows.Forms.Label()
        Me.LabUSB2 = New System.Windows.Forms.Label()
        Me.LabPanel = New System.Windows.Forms.Label()
        Me.LabEB = New System.Windows.Forms.Label()
        Me.LabInfoLine = New System.Windows.Forms.Label()
        Me.LabTime = New System.Windows.Forms.Label()
        Me.ContextM.SuspendLayout()
        CType(Me.PicKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.White
        Me.But_ESC.FlatAppearance.BorderSize = 0
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Location = New System.Drawing.Point(390, 223)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(104, 26)
        Me.But_ESC.TabIndex = 6
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'LabTitle
        '
        Me.LabTitle.AutoSize = True
        Me.LabTitle.BackColor = System.Drawing.Color.White
        Me.LabTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTitle.ForeColor = System.Drawing.Color.Black
        Me.LabTitle.Location = New System.Drawing.Point(25, 9)
        Me.LabTitle.Name = "LabTitle"
        Me.LabTitle.Size = New System.Drawing.Size(197, 16)
        Me.LabTitle.TabIndex = 9
        Me.LabTitle.Text = "Bitte geben Sie Ihr Passwort ein:"
        '
        'But_Write
        '
        Me.But_Write.BackColor = System.Drawing.Color.DarkOrange
        Me.But_Write.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Write.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Write.ForeColor = System.Drawing.Color.White
        Me.But_Write.Location = New System.Drawing.Point(358, 66)
        Me.But_Write.Name = "But_Write"
        Me.But_Write.Size = New System.Drawing.Size(136, 43)
        Me.But_Write.TabIndex = 2
        Me.But_Write.Text = "&Schreibgeschützt öffnen"
        Me.But_Write.UseVisualStyleBackColor = False
        '
        'But_SET
        '
        Me.But_SET.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_SET.BackColor = System.Drawing.Color.White
        Me.But_SET.Enabled = False
        Me.But_SET.FlatAppearance.BorderSize = 0
        Me.But_SET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SET.Location = New System.Drawing.Point(307, 223)
        Me.But_SET.Name = "But_SET"
        Me.But_SET.Size = New System.Drawing.Size(77, 26)
        Me.But_SET.TabIndex = 5
        Me.But_SET.Text = "&OK"
        Me.But_SET.UseVisualStyleBackColor = False
        '
        'But_View
        '
        Me.But_View.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_View.BackgroundImage = My.Resources.Resources.auge1
        Me.But_View.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_View.FlatAppearance.BorderSize = 0
        Me.But_View.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_View.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_View.Location = New System.Drawing.Point(459, 36)
        Me.But_View.Name = "But_View"
        Me.But_View.Size = New System.Drawing.Size(35, 22)
        Me.But_View.TabIndex = 1
        Me.But_View.UseVisualStyleBackColor = False
        '
        'Textbox1
        '
        Me.Textbox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Textbox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Textbox1.ContextMenuStrip = Me.ContextM
        Me.Textbox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textbox1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Textbox1.Location = New System.Drawing.Point(75, 36)
        Me.Textbox1.MaxLength = 256
        Me.Textbox1.Multiline = False
        Me.Textbox1.Name = "Textbox1"
        Me.Textbox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Textbox1.ShortcutsEnabled = False
        Me.Textbox1.Size = New System.Drawing.Size(375, 20)
        Me.Textbox1.TabIndex = 0
        Me.Textbox1.WordWrap = False
        '
        'ContextM
        '
        Me.ContextM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextM_Paste, Me.ContextM_Copy})
        Me.ContextM.Name = "ContextM"
        Me.ContextM.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextM.ShowImageMargin = False
        Me.ContextM.ShowItemToolTips = False
        Me.ContextM.Size = New System.Drawing.Size(147, 48)
        '
        'ContextM_Paste
        '
        Me.ContextM_Paste.Name = "ContextM_Paste"
        Me.ContextM_Paste.ShortcutKeyDisplayString = "Strg + V"
        Me.ContextM_Paste.Size = New System.Drawing.Size(146, 22)
        Me.ContextM_Paste.Text = "Einfügen"
        '
        'ContextM_Copy
        '
        Me.ContextM_Copy.Name = "ContextM_Copy"
        Me.ContextM_Copy.ShortcutKeyDisplayString = "Strg + C"
        Me.ContextM_Copy.Size = New System.Drawing.Size(146, 22)
        Me.ContextM_Copy.Text = "Kopieren"
        '
        'LabInfo
        '
        Me.LabInfo.BackColor = System.Drawing.Color.White
        Me.LabInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabInfo.Location = New System.Drawing.Point(72, 66)
        Me.LabInfo.Name = "LabInfo"
        Me.LabInfo.Size = New System.Drawing.Size(392, 37)
        Me.LabInfo.TabIndex = 12
        Me.LabInfo.Text = "Die Datenbank ist mit AES-256 verschlüsselt worden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sie kann nur mit Ihrem Passw" & _
    "ort geöffnet werden."
        '
        'PicKey
        '
        Me.PicKey.Image = My.Resources.Resources.key
        Me.PicKey.Location = New System.Drawing.Point(28, 28)
        Me.PicKey.Name = "PicKey"
        Me.PicKey.Size = New System.Drawing.Size(38, 38)
        Me.PicKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicKey.TabIndex = 55
        Me.PicKey.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuX})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(508, 24)
        Me.MenuStrip1.TabIndex = 56
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'MenuX
        '
        Me.MenuX.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Paste, Me.Menu_Copy})
        Me.MenuX.Name = "MenuX"
        Me.MenuX.Size = New System.Drawing.Size(50, 20)
        Me.MenuX.Text = "Menü"
        '
        'Menu_Paste
        '
        Me.Menu_Paste.Name = "Menu_Paste"
        Me.Menu_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.Menu_Paste.Size = New System.Drawing.Size(165, 22)
        Me.Menu_Paste.Text = "&Einfügen"
        '
        'Menu_Copy
        '
        Me.Menu_Copy.Name = "Menu_Copy"
        Me.Menu_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.Menu_Copy.Size = New System.Drawing.Size(165, 22)
        Me.Menu_Copy.Text = "Kopieren"
        '
        'But_USB
        '
        Me.But_USB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_USB.BackgroundImage = My.Resources.Resources.normeto_usb_16
        Me.But_USB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_USB.FlatAppearance.BorderSize = 0
        Me.But_USB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_USB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_USB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_USB.Location = New System.Drawing.Point(456, 140)
        Me.But_USB.Name = "But_USB"
        Me.But_USB.Size = New System.Drawing.Size(35, 22)
        Me.But_USB.TabIndex = 4
        Me.But_USB.UseVisualStyleBackColor = False
        Me.But_USB.Visible = False
        '
        'OpenDialog
        '
        Me.OpenDialog.FileName = "OpenFileDialog1"
        '
        'LabUSB1
        '
        Me.LabUSB1.AutoSize = True
        Me.LabUSB1.BackColor = System.Drawing.Color.White
        Me.LabUSB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabUSB1.ForeColor = System.Drawing.Color.Black
        Me.LabUSB1.Location = New System.Drawing.Point(25, 114)
        Me.LabUSB1.Name = "LabUSB1"
        Me.LabUSB1.Size = New System.Drawing.Size(123, 16)
        Me.LabUSB1.TabIndex = 58
        Me.LabUSB1.Text = "Ihre Schlüsseldatei:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabUSB1.Visible = False
        '
        'LabUSB2
        '
        Me.LabUSB2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabUSB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabUSB2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabUSB2.Location = New System.Drawing.Point(75, 140)
        Me.LabUSB2.Name = "LabUSB2"
        Me.LabUSB2.Size = New System.Drawing.Size(375, 22)
        Me.LabUSB2.TabIndex = 3
        Me.LabUSB2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabUSB2.Visible = False
        '
        'LabPanel
        '
        Me.LabPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.LabPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabPanel.Location = New System.Drawing.Point(0, 208)
        Me.LabPanel.Name = "LabPanel"
        Me.LabPanel.Size = New System.Drawing.Size(508, 53)
        Me.LabPanel.TabIndex = 60
        '
        'LabEB
        '
        Me.LabEB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabEB.AutoSize = True
        Me.LabEB.BackColor = System.Drawing.Color.Gray
        Me.LabEB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEB.ForeColor = System.Drawing.Color.White
        Me.LabEB.Location = New System.Drawing.Point(25, 193)
        Me.LabEB.Name = "LabEB"
        Me.LabEB.Size = New System.Drawing.Size(98, 13)
        Me.LabEB.TabIndex = 61
        Me.LabEB.Text = "Sicherheitsebene 1"
        '
        'LabInfoLine
        '
        Me.LabInfoLine.BackColor = System.Drawing.Color.Gray
        Me.LabInfoLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabInfoLine.ForeColor = System.Drawing.Color.White
        Me.LabInfoLine.Location = New System.Drawing.Point(0, 191)
        Me.LabInfoLine.Name = "LabInfoLine"
        Me.LabInfoLine.Size = New System.Drawing.Size(508, 17)
        Me.LabInfoLine.TabIndex = 62
        Me.LabInfoLine.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabTime
        '
        Me.LabTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabTime.BackColor = System.Drawing.Color.Gray
        Me.LabTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTime.ForeColor = System.Drawing.Color.White
        Me.LabTime.Location = New System.Drawing.Point(272, 193)
        Me.LabTime.Name = "LabTime"
        Me.LabTime.Size = New System.Drawing.Size(224, 13)
        Me.LabTime.TabIndex = 63
        Me.LabTime.Text = "60 Sekunden verbleibend"
        Me.LabTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Form60
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(508, 261)
        Me.Controls.Add(Me.LabTime)
        Me.Controls.Add(Me.LabEB)
        Me.Controls.Add(Me.But_SET)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.LabInfoLine)
        Me.Controls.Add(Me.LabTitle)
        Me.Controls.Add(Me.LabUSB2)
        Me.Controls.Add(Me.LabUSB1)
        Me.Controls.Add(Me.But_USB)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PicKey)
        Me.Controls.Add(Me.Textbox1)
        Me.Controls.Add(Me.But_View)
        Me.Controls.Add(Me.But_Write)
        Me.Controls.Add(Me.LabPanel)
        Me.Controls.Add(Me.LabInfo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form60"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zugriff verweigert!"
        Me.ContextM.ResumeLayout(False)
        CType(Me.PicKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents LabTitle As System.Windows.Forms.Label
    Friend WithEvents But_SET As System.Windows.Forms.Button
    Friend WithEvents But_Write As System.Windows.Forms.Button
    Friend WithEvents But_View As System.Windows.Forms.Button
    Friend WithEvents Textbox1 As System.Windows.Forms.TextBox
    Friend WithEvents LabInfo As System.Windows.Forms.Label
    Friend WithEvents PicKey As System.Windows.Forms.PictureBox
    Friend WithEvents ContextM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextM_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextM_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Paste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents But_USB As System.Windows.Forms.Button
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabUSB1 As System.Windows.Forms.Label
    Friend WithEvents LabUSB2 As System.Windows.Forms.Label
    Friend WithEvents LabPanel As System.Windows.Forms.Label
    Friend WithEvents LabEB As System.Windows.Forms.Label
    Friend WithEvents LabInfoLine As System.Windows.Forms.Label
    Friend WithEvents LabTime As System.Windows.Forms.Label
End Class
