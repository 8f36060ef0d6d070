<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form14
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form14))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.ImageList64 = New System.Windows.Forms.ImageList(Me.components)
        Me.But_View = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_OK = New System.Windows.Forms.Button()
        Me.ContextE = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextE_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextE_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextE_ViewDB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextE_ViewBKP = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabMaxList = New System.Windows.Forms.Label()
        Me.ContextE.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.Color.White
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.ListView1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.Black
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 13)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(625, 227)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 120
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Width = 120
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 120
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 120
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Width = 120
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Width = 120
        '
        'ImageList16
        '
        Me.ImageList16.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList16.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList16.TransparentColor = System.Drawing.Color.Transparent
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
        Me.But_ESC.Location = New System.Drawing.Point(491, 252)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(107, 26)
        Me.But_ESC.TabIndex = 2
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(9, 268)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 52
        Me.LabCopyright.Text = "© Kontakte.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList64
        '
        Me.ImageList64.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList64.ImageSize = New System.Drawing.Size(64, 64)
        Me.ImageList64.TransparentColor = System.Drawing.Color.Transparent
        '
        'But_View
        '
        Me.But_View.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_View.BackColor = System.Drawing.Color.White
        Me.But_View.BackgroundImage = My.Resources.view4_16
        Me.But_View.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_View.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_View.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_View.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_View.Location = New System.Drawing.Point(609, 252)
        Me.But_View.Name = "But_View"
        Me.But_View.Size = New System.Drawing.Size(28, 26)
        Me.But_View.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.But_View, "Ansicht ändern ...")
        Me.But_View.UseVisualStyleBackColor = False
        '
        'But_OK
        '
        Me.But_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OK.BackColor = System.Drawing.Color.White
        Me.But_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_OK.Enabled = False
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.Location = New System.Drawing.Point(419, 252)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(66, 26)
        Me.But_OK.TabIndex = 1
        Me.But_OK.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.But_OK, "Ausgewählte Datenbank öffnen ...")
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'ContextE
        '
        Me.ContextE.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextE_Open, Me.ContextE_Sep1, Me.ContextE_ViewDB, Me.ContextE_ViewBKP})
        Me.ContextE.Name = "ContextE"
        Me.ContextE.Size = New System.Drawing.Size(245, 76)
        '
        'ContextE_Open
        '
        Me.ContextE_Open.Image = My.Resources.folder_db1
        Me.ContextE_Open.Name = "ContextE_Open"
        Me.ContextE_Open.Size = New System.Drawing.Size(244, 22)
        Me.ContextE_Open.Text = "&Öffnen"
        '
        'ContextE_Sep1
        '
        Me.ContextE_Sep1.Name = "ContextE_Sep1"
        Me.ContextE_Sep1.Size = New System.Drawing.Size(241, 6)
        '
        'ContextE_ViewDB
        '
        Me.ContextE_ViewDB.Image = My.Resources.datafolder_16_open
        Me.ContextE_ViewDB.Name = "ContextE_ViewDB"
        Me.ContextE_ViewDB.Size = New System.Drawing.Size(244, 22)
        Me.ContextE_ViewDB.Text = "Datenbank im Explorer anzeigen"
        '
        'ContextE_ViewBKP
        '
        Me.ContextE_ViewBKP.Image = My.Resources.folder_bkp
        Me.ContextE_ViewBKP.Name = "ContextE_ViewBKP"
        Me.ContextE_ViewBKP.Size = New System.Drawing.Size(244, 22)
        Me.ContextE_ViewBKP.Text = "Backup im Explorer anzeigen"
        '
        'LabMaxList
        '
        Me.LabMaxList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabMaxList.AutoSize = True
        Me.LabMaxList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabMaxList.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMaxList.ForeColor = System.Drawing.Color.Silver
        Me.LabMaxList.Location = New System.Drawing.Point(10, 243)
        Me.LabMaxList.Name = "LabMaxList"
        Me.LabMaxList.Size = New System.Drawing.Size(106, 12)
        Me.LabMaxList.TabIndex = 53
        Me.LabMaxList.Text = "  1 Datensatz ermittelt ..."
        '
        'Form14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.But_ESC
        Me.ClientSize = New System.Drawing.Size(649, 290)
        Me.Controls.Add(Me.LabMaxList)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.But_View)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.ListView1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form14"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Datenbank öffnen ..."
        Me.ContextE.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList16 As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents LabCopyright As System.Windows.Forms.Label
    Friend WithEvents ImageList64 As System.Windows.Forms.ImageList
    Friend WithEvents But_View As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents ContextE As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextE_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextE_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabMaxList As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextE_ViewDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextE_ViewBKP As System.Windows.Forms.ToolStripMenuItem
End Class
