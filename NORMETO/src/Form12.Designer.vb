<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form12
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form12))
        Me.But_SET = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.ListViewTags = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.Lab_ListView = New System.Windows.Forms.Label()
        Me.LabTags = New System.Windows.Forms.Label()
        Me.But_All = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'But_SET
        '
        Me.But_SET.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_SET.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_SET.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_SET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SET.ForeColor = System.Drawing.Color.Black
        Me.But_SET.Location = New System.Drawing.Point(201, 230)
        Me.But_SET.Name = "But_SET"
        Me.But_SET.Size = New System.Drawing.Size(118, 26)
        Me.But_SET.TabIndex = 1
        Me.But_SET.Text = "&Filter übernehmen"
        Me.ToolTip1.SetToolTip(Me.But_SET, "Übernimmt die markierten Tags und " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "erstellt einen Filter für den Gruppenin" &
        "dex ...")
        Me.But_SET.UseVisualStyleBackColor = False
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.ForeColor = System.Drawing.Color.Black
        Me.But_ESC.Location = New System.Drawing.Point(325, 230)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 2
        Me.But_ESC.Text = "&Deaktivieren"
        Me.ToolTip1.SetToolTip(Me.But_ESC, "Deaktiviert alle Filter ...")
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'ListViewTags
        '
        Me.ListViewTags.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewTags.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListViewTags.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListViewTags.CheckBoxes = True
        Me.ListViewTags.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListViewTags.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewTags.ForeColor = System.Drawing.Color.Black
        Me.ListViewTags.FullRowSelect = True
        Me.ListViewTags.HideSelection = False
        Me.ListViewTags.Location = New System.Drawing.Point(16, 17)
        Me.ListViewTags.Name = "ListViewTags"
        Me.ListViewTags.Size = New System.Drawing.Size(402, 165)
        Me.ListViewTags.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListViewTags.TabIndex = 0
        Me.ListViewTags.UseCompatibleStateImageBehavior = False
        Me.ListViewTags.View = System.Windows.Forms.View.List
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 140
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(331, 198)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 51
        Me.LabCopyright.Text = "© Adress-Little.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lab_ListView
        '
        Me.Lab_ListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lab_ListView.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Lab_ListView.Location = New System.Drawing.Point(11, 12)
        Me.Lab_ListView.Name = "Lab_ListView"
        Me.Lab_ListView.Size = New System.Drawing.Size(412, 175)
        Me.Lab_ListView.TabIndex = 52
        '
        'LabTags
        '
        Me.LabTags.BackColor = System.Drawing.Color.Transparent
        Me.LabTags.Location = New System.Drawing.Point(16, 17)
        Me.LabTags.Name = "LabTags"
        Me.LabTags.Size = New System.Drawing.Size(319, 23)
        Me.LabTags.TabIndex = 53
        Me.LabTags.Text = "Es konnten keine Tags in der Datenbank ermittelt werden."
        Me.LabTags.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabTags.Visible = False
        '
        'But_All
        '
        Me.But_All.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.But_All.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_All.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_All.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_All.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_All.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_All.ForeColor = System.Drawing.Color.Black
        Me.But_All.Location = New System.Drawing.Point(14, 230)
        Me.But_All.Name = "But_All"
        Me.But_All.Size = New System.Drawing.Size(56, 26)
        Me.But_All.TabIndex = 54
        Me.But_All.Text = "&Alle"
        Me.ToolTip1.SetToolTip(Me.But_All, "Alle Tags markieren ...")
        Me.But_All.UseVisualStyleBackColor = False
        '
        'Form12
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(436, 268)
        Me.Controls.Add(Me.But_All)
        Me.Controls.Add(Me.LabTags)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.ListViewTags)
        Me.Controls.Add(Me.But_SET)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.Lab_ListView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form12"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tags für Filter des Gruppenindex auswählen ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents But_SET As System.Windows.Forms.Button
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents ListViewTags As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabCopyright As System.Windows.Forms.Label
    Friend WithEvents Lab_ListView As System.Windows.Forms.Label
    Friend WithEvents LabTags As System.Windows.Forms.Label
    Friend WithEvents But_All As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
