<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form51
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form51))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ConM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConM_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_Xor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConM_Tod = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConM_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConM_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataImages = New System.Windows.Forms.ImageList(Me.components)
        Me.BEZ02 = New System.Windows.Forms.Label()
        Me.BEZ01 = New System.Windows.Forms.Label()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.LabDunkel = New System.Windows.Forms.Label()
        Me.ConM.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListView1.ContextMenuStrip = Me.ConM
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.Black
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.LabelWrap = False
        Me.ListView1.LargeImageList = Me.DataImages
        Me.ListView1.Location = New System.Drawing.Point(15, 30)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowGroups = False
        Me.ListView1.Size = New System.Drawing.Size(611, 310)
        Me.ListView1.SmallImageList = Me.DataImages
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Datensatz:"
        Me.ColumnHeader1.Width = 121
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Name:"
        Me.ColumnHeader2.Width = 121
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Vorname:"
        Me.ColumnHeader3.Width = 99
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Geburtstag:"
        Me.ColumnHeader4.Width = 90
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Monat:"
        Me.ColumnHeader5.Width = 80
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Alter:"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ConM
        '
        Me.ConM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConM_All, Me.ConM_Xor, Me.ConM_Sep1, Me.ConM_Tod, Me.ConM_Sep2, Me.ConM_Save})
        Me.ConM.Name = "ConM"
        Me.ConM.ShowImageMargin = False
        Me.ConM.Size = New System.Drawing.Size(179, 104)
        '
        'ConM_All
        '
        Me.ConM_All.Name = "ConM_All"
        Me.ConM_All.Size = New System.Drawing.Size(178, 22)
        Me.ConM_All.Text = "Alle aktivieren"
        '
        'ConM_Xor
        '
        Me.ConM_Xor.Name = "ConM_Xor"
        Me.ConM_Xor.Size = New System.Drawing.Size(178, 22)
        Me.ConM_Xor.Text = "Markierung umkehren"
        '
        'ConM_Sep1
        '
        Me.ConM_Sep1.Name = "ConM_Sep1"
        Me.ConM_Sep1.Size = New System.Drawing.Size(175, 6)
        '
        'ConM_Tod
        '
        Me.ConM_Tod.Name = "ConM_Tod"
        Me.ConM_Tod.Size = New System.Drawing.Size(178, 22)
        Me.ConM_Tod.Text = "Verstorbene deaktivieren"
        '
        'ConM_Sep2
        '
        Me.ConM_Sep2.Name = "ConM_Sep2"
        Me.ConM_Sep2.Size = New System.Drawing.Size(175, 6)
        '
        'ConM_Save
        '
        Me.ConM_Save.Name = "ConM_Save"
        Me.ConM_Save.Size = New System.Drawing.Size(178, 22)
        Me.ConM_Save.Text = "Liste exportieren"
        '
        'DataImages
        '
        Me.DataImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.DataImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'BEZ02
        '
        Me.BEZ02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BEZ02.AutoSize = True
        Me.BEZ02.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BEZ02.Location = New System.Drawing.Point(12, 346)
        Me.BEZ02.Name = "BEZ02"
        Me.BEZ02.Size = New System.Drawing.Size(557, 13)
        Me.BEZ02.TabIndex = 10
        Me.BEZ02.Text = "Deaktivieren Sie hier die Datensätze, die Sie von der Überprüfung der Geburtstage" & _
            " dauerhaft ausschließen möchten."
        '
        'BEZ01
        '
        Me.BEZ01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BEZ01.AutoSize = True
        Me.BEZ01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BEZ01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BEZ01.Location = New System.Drawing.Point(12, 9)
        Me.BEZ01.Name = "BEZ01"
        Me.BEZ01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BEZ01.Size = New System.Drawing.Size(166, 15)
        Me.BEZ01.TabIndex = 9
        Me.BEZ01.Text = "0 von 0 Datensätze gefunden"
        Me.BEZ01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'But_OK
        '
        Me.But_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_OK.Enabled = False
        Me.But_OK.FlatAppearance.BorderSize = 0
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.ForeColor = System.Drawing.Color.Black
        Me.But_OK.Location = New System.Drawing.Point(441, 397)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(79, 26)
        Me.But_OK.TabIndex = 1
        Me.But_OK.Text = "&OK"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'SaveDialog
        '
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderSize = 0
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.ForeColor = System.Drawing.Color.Black
        Me.But_ESC.Location = New System.Drawing.Point(526, 397)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 2
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(12, 408)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 53
        Me.LabCopyright.Text = "© beispielsoftware.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabDunkel
        '
        Me.LabDunkel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabDunkel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabDunkel.Location = New System.Drawing.Point(1, 1)
        Me.LabDunkel.Name = "LabDunkel"
        Me.LabDunkel.Size = New System.Drawing.Size(638, 371)
        Me.LabDunkel.TabIndex = 54
        '
        'Form51
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.But_ESC
        Me.ClientSize = New System.Drawing.Size(638, 435)
        Me.Controls.Add(Me.BEZ02)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.BEZ01)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.LabDunkel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form51"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Übersicht aller vorhandenen Geburtstage"
        Me.ConM.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents SaveDialog As SaveFileDialog
    Friend WithEvents BEZ02 As Label
    Friend WithEvents BEZ01 As Label
    Friend WithEvents But_ESC As Button
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabCopyright As System.Windows.Forms.Label
    Friend WithEvents DataImages As System.Windows.Forms.ImageList
    Friend WithEvents ConM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConM_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_Xor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConM_Tod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConM_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConM_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabDunkel As System.Windows.Forms.Label
End Class
