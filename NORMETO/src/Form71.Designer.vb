<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form71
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form71))
        Me.But_Daten = New System.Windows.Forms.Button()
        Me.TextDaten = New System.Windows.Forms.TextBox()
        Me.Bez1 = New System.Windows.Forms.Label()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.ToolTippN = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.But_Default = New System.Windows.Forms.Button()
        Me.Bez2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.Bez10 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'But_Daten
        '
        Me.But_Daten.BackColor = System.Drawing.Color.White
        Me.But_Daten.FlatAppearance.BorderSize = 0
        Me.But_Daten.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Daten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Daten.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.But_Daten.Location = New System.Drawing.Point(368, 62)
        Me.But_Daten.Name = "But_Daten"
        Me.But_Daten.Size = New System.Drawing.Size(100, 24)
        Me.But_Daten.TabIndex = 0
        Me.But_Daten.Text = "&Durchsuchen"
        Me.ToolTippN.SetToolTip(Me.But_Daten, "Zielordner für Datenbank ändern ...")
        Me.But_Daten.UseVisualStyleBackColor = False
        '
        'TextDaten
        '
        Me.TextDaten.BackColor = System.Drawing.Color.White
        Me.TextDaten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextDaten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDaten.ForeColor = System.Drawing.Color.Black
        Me.TextDaten.Location = New System.Drawing.Point(82, 30)
        Me.TextDaten.Name = "TextDaten"
        Me.TextDaten.ReadOnly = True
        Me.TextDaten.ShortcutsEnabled = False
        Me.TextDaten.Size = New System.Drawing.Size(386, 22)
        Me.TextDaten.TabIndex = 0
        Me.TextDaten.TabStop = False
        '
        'Bez1
        '
        Me.Bez1.AutoSize = True
        Me.Bez1.BackColor = System.Drawing.Color.Transparent
        Me.Bez1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez1.Location = New System.Drawing.Point(15, 9)
        Me.Bez1.Name = "Bez1"
        Me.Bez1.Size = New System.Drawing.Size(98, 13)
        Me.Bez1.TabIndex = 20
        Me.Bez1.Text = "Datenbank-Ordner:"
        '
        'But_OK
        '
        Me.But_OK.BackColor = System.Drawing.Color.White
        Me.But_OK.Enabled = False
        Me.But_OK.FlatAppearance.BorderSize = 0
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.ForeColor = System.Drawing.Color.Black
        Me.But_OK.Location = New System.Drawing.Point(182, 186)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(147, 26)
        Me.But_OK.TabIndex = 5
        Me.But_OK.Text = "Änderung über&nehmen"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'But_ESC
        '
        Me.But_ESC.BackColor = System.Drawing.Color.White
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderSize = 0
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.ForeColor = System.Drawing.Color.Black
        Me.But_ESC.Location = New System.Drawing.Point(335, 186)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(133, 26)
        Me.But_ESC.TabIndex = 6
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'But_Default
        '
        Me.But_Default.BackColor = System.Drawing.Color.White
        Me.But_Default.FlatAppearance.BorderSize = 0
        Me.But_Default.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Default.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Default.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Default.ForeColor = System.Drawing.Color.Black
        Me.But_Default.Location = New System.Drawing.Point(18, 186)
        Me.But_Default.Name = "But_Default"
        Me.But_Default.Size = New System.Drawing.Size(73, 26)
        Me.But_Default.TabIndex = 4
        Me.But_Default.Text = "&Standard"
        Me.But_Default.UseVisualStyleBackColor = False
        '
        'Bez2
        '
        Me.Bez2.BackColor = System.Drawing.Color.Transparent
        Me.Bez2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez2.ForeColor = System.Drawing.Color.Black
        Me.Bez2.Location = New System.Drawing.Point(79, 62)
        Me.Bez2.Name = "Bez2"
        Me.Bez2.Size = New System.Drawing.Size(283, 51)
        Me.Bez2.TabIndex = 25
        Me.Bez2.Text = "Enthält der Zielordner bereits eine Datenbank wird diese geladen. Es werden keine " &
    "Daten durch das Ändern des Datenbank-Ordners gelöscht."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.normeto_064
        Me.PictureBox1.Location = New System.Drawing.Point(18, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(337, -76)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 59
        Me.LabCopyright.Text = "© beispiel-software.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Bez10
        '
        Me.Bez10.BackColor = System.Drawing.Color.Transparent
        Me.Bez10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez10.ForeColor = System.Drawing.Color.Firebrick
        Me.Bez10.Location = New System.Drawing.Point(79, 113)
        Me.Bez10.Name = "Bez10"
        Me.Bez10.Size = New System.Drawing.Size(389, 23)
        Me.Bez10.TabIndex = 32
        Me.Bez10.Text = "Änderungen sind hier ""normalerweise"" nicht nötig!"
        '
        'Form71
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(482, 224)
        Me.Controls.Add(Me.Bez1)
        Me.Controls.Add(Me.Bez2)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextDaten)
        Me.Controls.Add(Me.Bez10)
        Me.Controls.Add(Me.But_Daten)
        Me.Controls.Add(Me.But_Default)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.But_ESC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form71"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datenbankordner ändern ..."
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents But_Daten As System.Windows.Forms.Button
    Friend WithEvents TextDaten As System.Windows.Forms.TextBox
    Friend WithEvents Bez1 As System.Windows.Forms.Label
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents ToolTippN As System.Windows.Forms.ToolTip
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents But_Default As System.Windows.Forms.Button
    Friend WithEvents Bez2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Bez10 As Label
    Friend WithEvents LabCopyright As Label
End Class
