<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form19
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form19))
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.DataImages = New System.Windows.Forms.ImageList(Me.components)
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.Bez02 = New System.Windows.Forms.Label()
        Me.TextGRP = New System.Windows.Forms.TextBox()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.But_SET = New System.Windows.Forms.Button()
        Me.But_TreeClose = New System.Windows.Forms.Button()
        Me.But_TreeOpen = New System.Windows.Forms.Button()
        Me.IconGRP = New System.Windows.Forms.PictureBox()
        Me.ToolTipE = New System.Windows.Forms.ToolTip(Me.components)
        Me.TextGRA = New System.Windows.Forms.Label()
        Me.Dunkel = New System.Windows.Forms.Label()
        CType(Me.IconGRP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.DataImages
        Me.TreeView1.Indent = 22
        Me.TreeView1.Location = New System.Drawing.Point(8, 8)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(543, 238)
        Me.TreeView1.TabIndex = 0
        '
        'DataImages
        '
        Me.DataImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.DataImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'Bez01
        '
        Me.Bez01.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Bez01.AutoSize = True
        Me.Bez01.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez01.Location = New System.Drawing.Point(5, 262)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.Size = New System.Drawing.Size(50, 13)
        Me.Bez01.TabIndex = 2
        Me.Bez01.Text = "Auswahl:"
        '
        'Bez02
        '
        Me.Bez02.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Bez02.AutoSize = True
        Me.Bez02.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez02.Location = New System.Drawing.Point(147, 312)
        Me.Bez02.Name = "Bez02"
        Me.Bez02.Size = New System.Drawing.Size(74, 13)
        Me.Bez02.TabIndex = 4
        Me.Bez02.Text = "Neue Gruppe:"
        '
        'TextGRP
        '
        Me.TextGRP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextGRP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextGRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextGRP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGRP.Location = New System.Drawing.Point(180, 328)
        Me.TextGRP.Name = "TextGRP"
        Me.TextGRP.ShortcutsEnabled = False
        Me.TextGRP.Size = New System.Drawing.Size(371, 22)
        Me.TextGRP.TabIndex = 2
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(5, 402)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 52
        Me.LabCopyright.Text = "© Beispiel-Software.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.White
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.Location = New System.Drawing.Point(448, 389)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 1
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'But_SET
        '
        Me.But_SET.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_SET.BackColor = System.Drawing.Color.White
        Me.But_SET.Enabled = False
        Me.But_SET.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_SET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SET.Location = New System.Drawing.Point(363, 389)
        Me.But_SET.Name = "But_SET"
        Me.But_SET.Size = New System.Drawing.Size(79, 26)
        Me.But_SET.TabIndex = 0
        Me.But_SET.Text = "&OK"
        Me.But_SET.UseVisualStyleBackColor = False
        '
        'But_TreeClose
        '
        Me.But_TreeClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_TreeClose.BackColor = System.Drawing.Color.Transparent
        Me.But_TreeClose.BackgroundImage = My.Resources.Resources.dat_top_16
        Me.But_TreeClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_TreeClose.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_TreeClose.FlatAppearance.BorderSize = 0
        Me.But_TreeClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_TreeClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_TreeClose.Location = New System.Drawing.Point(497, 252)
        Me.But_TreeClose.Name = "But_TreeClose"
        Me.But_TreeClose.Size = New System.Drawing.Size(24, 23)
        Me.But_TreeClose.TabIndex = 3
        Me.But_TreeClose.UseVisualStyleBackColor = False
        '
        'But_TreeOpen
        '
        Me.But_TreeOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_TreeOpen.BackColor = System.Drawing.Color.Transparent
        Me.But_TreeOpen.BackgroundImage = My.Resources.Resources.dat_down_16
        Me.But_TreeOpen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_TreeOpen.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_TreeOpen.FlatAppearance.BorderSize = 0
        Me.But_TreeOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_TreeOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_TreeOpen.Location = New System.Drawing.Point(527, 252)
        Me.But_TreeOpen.Name = "But_TreeOpen"
        Me.But_TreeOpen.Size = New System.Drawing.Size(24, 23)
        Me.But_TreeOpen.TabIndex = 4
        Me.But_TreeOpen.UseVisualStyleBackColor = False
        '
        'IconGRP
        '
        Me.IconGRP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.IconGRP.BackColor = System.Drawing.Color.Transparent
        Me.IconGRP.Location = New System.Drawing.Point(150, 328)
        Me.IconGRP.Name = "IconGRP"
        Me.IconGRP.Size = New System.Drawing.Size(24, 24)
        Me.IconGRP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconGRP.TabIndex = 17
        Me.IconGRP.TabStop = False
        '
        'TextGRA
        '
        Me.TextGRA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextGRA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextGRA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextGRA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGRA.Location = New System.Drawing.Point(8, 278)
        Me.TextGRA.Name = "TextGRA"
        Me.TextGRA.Size = New System.Drawing.Size(543, 24)
        Me.TextGRA.TabIndex = 18
        Me.TextGRA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dunkel
        '
        Me.Dunkel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dunkel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Dunkel.Location = New System.Drawing.Point(0, 365)
        Me.Dunkel.Name = "Dunkel"
        Me.Dunkel.Size = New System.Drawing.Size(560, 64)
        Me.Dunkel.TabIndex = 53
        '
        'Form19
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(560, 427)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.TextGRA)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.IconGRP)
        Me.Controls.Add(Me.But_SET)
        Me.Controls.Add(Me.But_TreeClose)
        Me.Controls.Add(Me.But_TreeOpen)
        Me.Controls.Add(Me.TextGRP)
        Me.Controls.Add(Me.Bez02)
        Me.Controls.Add(Me.Bez01)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Dunkel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form19"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gruppe für den Datensatz festlegen ..."
        CType(Me.IconGRP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents DataImages As System.Windows.Forms.ImageList
    Friend WithEvents Bez01 As Label
    Friend WithEvents Bez02 As Label
    Friend WithEvents TextGRP As TextBox
    Friend WithEvents But_ESC As Button
    Friend WithEvents But_SET As Button
    Friend WithEvents IconGRP As PictureBox
    Friend WithEvents But_TreeClose As Button
    Friend WithEvents But_TreeOpen As Button
    Friend WithEvents ToolTipE As ToolTip
    Friend WithEvents LabCopyright As Label
    Friend WithEvents TextGRA As Label
    Friend WithEvents Dunkel As Label
End Class
