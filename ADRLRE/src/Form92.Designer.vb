<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form92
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form92))
        Me.But_OK = New System.Windows.Forms.Button()
        Me.But_ABBRUCH = New System.Windows.Forms.Button()
        Me.But_NEIN = New System.Windows.Forms.Button()
        Me.But_JA = New System.Windows.Forms.Button()
        Me.IcoBox = New System.Windows.Forms.PictureBox()
        Me.InfoBox = New System.Windows.Forms.TextBox()
        Me.Pos1 = New System.Windows.Forms.Label()
        Me.Pos2 = New System.Windows.Forms.Label()
        Me.Pos3 = New System.Windows.Forms.Label()
        Me.Pan_Unten = New System.Windows.Forms.Panel()
        CType(Me.IcoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_Unten.SuspendLayout()
        Me.SuspendLayout()
        '
        'But_OK
        '
        Me.But_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OK.BackColor = System.Drawing.Color.White
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.Location = New System.Drawing.Point(167, 7)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(95, 26)
        Me.But_OK.TabIndex = 0
        Me.But_OK.Text = "&OK"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'But_ABBRUCH
        '
        Me.But_ABBRUCH.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ABBRUCH.BackColor = System.Drawing.Color.White
        Me.But_ABBRUCH.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ABBRUCH.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ABBRUCH.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ABBRUCH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ABBRUCH.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ABBRUCH.Location = New System.Drawing.Point(268, 7)
        Me.But_ABBRUCH.Name = "But_ABBRUCH"
        Me.But_ABBRUCH.Size = New System.Drawing.Size(95, 26)
        Me.But_ABBRUCH.TabIndex = 1
        Me.But_ABBRUCH.Text = "A&bbrechen"
        Me.But_ABBRUCH.UseVisualStyleBackColor = False
        '
        'But_NEIN
        '
        Me.But_NEIN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_NEIN.BackColor = System.Drawing.Color.White
        Me.But_NEIN.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_NEIN.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_NEIN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_NEIN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_NEIN.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_NEIN.Location = New System.Drawing.Point(66, 7)
        Me.But_NEIN.Name = "But_NEIN"
        Me.But_NEIN.Size = New System.Drawing.Size(95, 26)
        Me.But_NEIN.TabIndex = 3
        Me.But_NEIN.Text = "&Nein"
        Me.But_NEIN.UseVisualStyleBackColor = False
        '
        'But_JA
        '
        Me.But_JA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_JA.BackColor = System.Drawing.Color.White
        Me.But_JA.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_JA.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_JA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_JA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_JA.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_JA.Location = New System.Drawing.Point(66, 7)
        Me.But_JA.Name = "But_JA"
        Me.But_JA.Size = New System.Drawing.Size(95, 26)
        Me.But_JA.TabIndex = 2
        Me.But_JA.Text = "&Ja"
        Me.But_JA.UseVisualStyleBackColor = False
        '
        'IcoBox
        '
        Me.IcoBox.BackColor = System.Drawing.Color.White
        Me.IcoBox.Location = New System.Drawing.Point(8, 12)
        Me.IcoBox.Name = "IcoBox"
        Me.IcoBox.Size = New System.Drawing.Size(46, 46)
        Me.IcoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.IcoBox.TabIndex = 10
        Me.IcoBox.TabStop = False
        '
        'InfoBox
        '
        Me.InfoBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoBox.BackColor = System.Drawing.Color.White
        Me.InfoBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoBox.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoBox.ForeColor = System.Drawing.Color.Black
        Me.InfoBox.Location = New System.Drawing.Point(62, 12)
        Me.InfoBox.Multiline = True
        Me.InfoBox.Name = "InfoBox"
        Me.InfoBox.ShortcutsEnabled = False
        Me.InfoBox.Size = New System.Drawing.Size(301, 50)
        Me.InfoBox.TabIndex = 12
        Me.InfoBox.TabStop = False
        '
        'Pos1
        '
        Me.Pos1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pos1.AutoSize = True
        Me.Pos1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pos1.Location = New System.Drawing.Point(265, 7)
        Me.Pos1.Name = "Pos1"
        Me.Pos1.Size = New System.Drawing.Size(31, 13)
        Me.Pos1.TabIndex = 13
        Me.Pos1.Text = "Pos1"
        Me.Pos1.Visible = False
        '
        'Pos2
        '
        Me.Pos2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pos2.AutoSize = True
        Me.Pos2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pos2.Location = New System.Drawing.Point(164, 7)
        Me.Pos2.Name = "Pos2"
        Me.Pos2.Size = New System.Drawing.Size(31, 13)
        Me.Pos2.TabIndex = 14
        Me.Pos2.Text = "Pos2"
        Me.Pos2.Visible = False
        '
        'Pos3
        '
        Me.Pos3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pos3.AutoSize = True
        Me.Pos3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pos3.Location = New System.Drawing.Point(63, 7)
        Me.Pos3.Name = "Pos3"
        Me.Pos3.Size = New System.Drawing.Size(31, 13)
        Me.Pos3.TabIndex = 15
        Me.Pos3.Text = "Pos3"
        Me.Pos3.Visible = False
        '
        'Pan_Unten
        '
        Me.Pan_Unten.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Pan_Unten.Controls.Add(Me.Pos3)
        Me.Pan_Unten.Controls.Add(Me.Pos2)
        Me.Pan_Unten.Controls.Add(Me.Pos1)
        Me.Pan_Unten.Controls.Add(Me.But_ABBRUCH)
        Me.Pan_Unten.Controls.Add(Me.But_OK)
        Me.Pan_Unten.Controls.Add(Me.But_NEIN)
        Me.Pan_Unten.Controls.Add(Me.But_JA)
        Me.Pan_Unten.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pan_Unten.Location = New System.Drawing.Point(0, 93)
        Me.Pan_Unten.Name = "Pan_Unten"
        Me.Pan_Unten.Size = New System.Drawing.Size(375, 45)
        Me.Pan_Unten.TabIndex = 0
        '
        'Form92
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(375, 138)
        Me.ControlBox = False
        Me.Controls.Add(Me.Pan_Unten)
        Me.Controls.Add(Me.InfoBox)
        Me.Controls.Add(Me.IcoBox)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form92"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Hinweis"
        CType(Me.IcoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_Unten.ResumeLayout(False)
        Me.Pan_Unten.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents But_ABBRUCH As System.Windows.Forms.Button
    Friend WithEvents But_NEIN As System.Windows.Forms.Button
    Friend WithEvents But_JA As System.Windows.Forms.Button
    Friend WithEvents IcoBox As System.Windows.Forms.PictureBox
    Friend WithEvents InfoBox As System.Windows.Forms.TextBox
    Friend WithEvents Pos1 As System.Windows.Forms.Label
    Friend WithEvents Pos2 As System.Windows.Forms.Label
    Friend WithEvents Pos3 As System.Windows.Forms.Label
    Friend WithEvents Pan_Unten As System.Windows.Forms.Panel
End Class
