<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form24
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form24))
        Me.ListData = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.But_Oben = New System.Windows.Forms.Button()
        Me.But_Unten = New System.Windows.Forms.Button()
        Me.But_Del = New System.Windows.Forms.Button()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.But_DelAll = New System.Windows.Forms.Button()
        Me.LabBottom = New System.Windows.Forms.Label()
        Me.DataImages = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ListData
        '
        Me.ListData.BackColor = System.Drawing.Color.White
        Me.ListData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListData.ForeColor = System.Drawing.Color.Black
        Me.ListData.FullRowSelect = True
        Me.ListData.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListData.HideSelection = False
        Me.ListData.LabelWrap = False
        Me.ListData.Location = New System.Drawing.Point(12, 12)
        Me.ListData.MultiSelect = False
        Me.ListData.Name = "ListData"
        Me.ListData.ShowGroups = False
        Me.ListData.ShowItemToolTips = True
        Me.ListData.Size = New System.Drawing.Size(376, 243)
        Me.ListData.TabIndex = 0
        Me.ListData.UseCompatibleStateImageBehavior = False
        Me.ListData.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Datensatz"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Tastenkürzel"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'But_Oben
        '
        Me.But_Oben.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Oben.Enabled = False
        Me.But_Oben.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Oben.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Oben.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Oben.Image = My.Resources.Resources.dat_top_blue16
        Me.But_Oben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Oben.Location = New System.Drawing.Point(411, 12)
        Me.But_Oben.Name = "But_Oben"
        Me.But_Oben.Size = New System.Drawing.Size(100, 26)
        Me.But_Oben.TabIndex = 3
        Me.But_Oben.Text = "Nac&h oben"
        Me.But_Oben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_Oben.UseVisualStyleBackColor = False
        '
        'But_Unten
        '
        Me.But_Unten.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Unten.Enabled = False
        Me.But_Unten.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Unten.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Unten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Unten.Image = My.Resources.Resources.dat_down_blue16
        Me.But_Unten.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Unten.Location = New System.Drawing.Point(411, 44)
        Me.But_Unten.Name = "But_Unten"
        Me.But_Unten.Size = New System.Drawing.Size(100, 26)
        Me.But_Unten.TabIndex = 4
        Me.But_Unten.Text = "Nach &unten"
        Me.But_Unten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_Unten.UseVisualStyleBackColor = False
        '
        'But_Del
        '
        Me.But_Del.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Del.Enabled = False
        Me.But_Del.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Del.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Del.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Del.Image = My.Resources.Resources.remove_16
        Me.But_Del.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Del.Location = New System.Drawing.Point(411, 197)
        Me.But_Del.Name = "But_Del"
        Me.But_Del.Size = New System.Drawing.Size(100, 26)
        Me.But_Del.TabIndex = 5
        Me.But_Del.Text = "&Entfernen"
        Me.But_Del.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_Del.UseVisualStyleBackColor = False
        '
        'But_OK
        '
        Me.But_OK.BackColor = System.Drawing.Color.White
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.Location = New System.Drawing.Point(298, 300)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(79, 26)
        Me.But_OK.TabIndex = 7
        Me.But_OK.Text = "&OK"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'But_ESC
        '
        Me.But_ESC.BackColor = System.Drawing.Color.White
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.Location = New System.Drawing.Point(383, 300)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(128, 26)
        Me.But_ESC.TabIndex = 8
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(9, 313)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 52
        Me.LabCopyright.Text = "© Beispielfirma.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'But_DelAll
        '
        Me.But_DelAll.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_DelAll.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_DelAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_DelAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_DelAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_DelAll.Location = New System.Drawing.Point(411, 229)
        Me.But_DelAll.Name = "But_DelAll"
        Me.But_DelAll.Size = New System.Drawing.Size(100, 26)
        Me.But_DelAll.TabIndex = 30
        Me.But_DelAll.Text = "&Alle entfernen"
        Me.But_DelAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_DelAll.UseVisualStyleBackColor = False
        '
        'LabBottom
        '
        Me.LabBottom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabBottom.Location = New System.Drawing.Point(-6, 289)
        Me.LabBottom.Name = "LabBottom"
        Me.LabBottom.Size = New System.Drawing.Size(541, 62)
        Me.LabBottom.TabIndex = 53
        '
        'DataImages
        '
        Me.DataImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.DataImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'Form24
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.But_ESC
        Me.ClientSize = New System.Drawing.Size(523, 338)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.But_DelAll)
        Me.Controls.Add(Me.But_Del)
        Me.Controls.Add(Me.But_Oben)
        Me.Controls.Add(Me.But_Unten)
        Me.Controls.Add(Me.ListData)
        Me.Controls.Add(Me.LabBottom)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form24"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Favoriten verwalten ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListData As System.Windows.Forms.ListView
    Friend WithEvents But_Oben As System.Windows.Forms.Button
    Friend WithEvents But_Unten As System.Windows.Forms.Button
    Friend WithEvents But_Del As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents But_DelAll As System.Windows.Forms.Button
    Friend WithEvents LabCopyright As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabBottom As System.Windows.Forms.Label
    Friend WithEvents DataImages As System.Windows.Forms.ImageList
End Class
