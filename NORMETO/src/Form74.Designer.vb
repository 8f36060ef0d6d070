<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form74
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form74))
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.ListSet = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageSTA = New System.Windows.Forms.ImageList(Me.components)
        Me.But_Rename = New System.Windows.Forms.Button()
        Me.But_Def = New System.Windows.Forms.Button()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'But_ESC
        '
        Me.But_ESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Location = New System.Drawing.Point(270, 246)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(119, 26)
        Me.But_ESC.TabIndex = 3
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'But_OK
        '
        Me.But_OK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_OK.Enabled = False
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Location = New System.Drawing.Point(183, 246)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(81, 26)
        Me.But_OK.TabIndex = 2
        Me.But_OK.Text = "&OK"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'ListSet
        '
        Me.ListSet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListSet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListSet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListSet.ForeColor = System.Drawing.Color.Black
        Me.ListSet.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListSet.HideSelection = False
        Me.ListSet.LabelEdit = True
        Me.ListSet.Location = New System.Drawing.Point(12, 12)
        Me.ListSet.Name = "ListSet"
        Me.ListSet.Size = New System.Drawing.Size(271, 205)
        Me.ListSet.TabIndex = 0
        Me.ListSet.UseCompatibleStateImageBehavior = False
        Me.ListSet.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Ihr Name"
        Me.ColumnHeader1.Width = 200
        '
        'ImageSTA
        '
        Me.ImageSTA.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageSTA.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageSTA.TransparentColor = System.Drawing.Color.Transparent
        '
        'But_Rename
        '
        Me.But_Rename.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Rename.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Rename.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Rename.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Rename.Location = New System.Drawing.Point(289, 12)
        Me.But_Rename.Name = "But_Rename"
        Me.But_Rename.Size = New System.Drawing.Size(100, 26)
        Me.But_Rename.TabIndex = 1
        Me.But_Rename.Text = "&Umbenennen"
        Me.But_Rename.UseVisualStyleBackColor = False
        '
        'But_Def
        '
        Me.But_Def.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Def.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Def.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Def.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Def.Location = New System.Drawing.Point(12, 246)
        Me.But_Def.Name = "But_Def"
        Me.But_Def.Size = New System.Drawing.Size(77, 26)
        Me.But_Def.TabIndex = 4
        Me.But_Def.Text = "&Standard"
        Me.But_Def.UseVisualStyleBackColor = False
        '
        'LabCopyright
        '
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(12, 220)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 60
        Me.LabCopyright.Text = "© Beispiel-Software.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form74
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(401, 284)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.But_Def)
        Me.Controls.Add(Me.But_Rename)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.ListSet)
        Me.Controls.Add(Me.But_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form74"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Status - Bezeichnung ändern ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents But_ESC As Button
    Friend WithEvents But_OK As Button
    Friend WithEvents ListSet As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ImageSTA As ImageList
    Friend WithEvents But_Rename As Button
    Friend WithEvents But_Def As Button
    Friend WithEvents LabCopyright As Label
End Class
