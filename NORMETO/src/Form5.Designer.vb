<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form5))
        Me.But_SET = New System.Windows.Forms.Button()
        Me.ListGeb = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DataLight = New System.Windows.Forms.ImageList(Me.components)
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.ToolTipN = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckGeb = New System.Windows.Forms.CheckBox()
        Me.BEZ = New System.Windows.Forms.Label()
        Me.But_SAVE = New System.Windows.Forms.Button()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.BezDate = New System.Windows.Forms.Label()
        Me.LabDunkel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'But_SET
        '
        Me.But_SET.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_SET.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_SET.Enabled = False
        Me.But_SET.FlatAppearance.BorderSize = 0
        Me.But_SET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SET.ForeColor = System.Drawing.Color.Black
        Me.But_SET.Location = New System.Drawing.Point(459, 409)
        Me.But_SET.Name = "But_SET"
        Me.But_SET.Size = New System.Drawing.Size(95, 26)
        Me.But_SET.TabIndex = 8
        Me.But_SET.Text = "An&zeigen"
        Me.But_SET.UseVisualStyleBackColor = False
        '
        'ListGeb
        '
        Me.ListGeb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListGeb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListGeb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListGeb.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListGeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListGeb.ForeColor = System.Drawing.Color.Black
        Me.ListGeb.FullRowSelect = True
        Me.ListGeb.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListGeb.HideSelection = False
        Me.ListGeb.Location = New System.Drawing.Point(12, 31)
        Me.ListGeb.Name = "ListGeb"
        Me.ListGeb.Size = New System.Drawing.Size(648, 336)
        Me.ListGeb.SmallImageList = Me.DataLight
        Me.ListGeb.TabIndex = 10
        Me.ListGeb.UseCompatibleStateImageBehavior = False
        Me.ListGeb.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Datensatz:"
        Me.ColumnHeader1.Width = 153
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Geburtstag:"
        Me.ColumnHeader2.Width = 108
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Wochentag (Geburt):"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Zeitpunkt:                   "
        Me.ColumnHeader4.Width = 211
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Hinweis:"
        '
        'DataLight
        '
        Me.DataLight.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataLight.ImageSize = New System.Drawing.Size(16, 16)
        Me.DataLight.TransparentColor = System.Drawing.Color.Transparent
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
        Me.But_ESC.Location = New System.Drawing.Point(560, 409)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 13
        Me.But_ESC.Text = "&Schließen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'CheckGeb
        '
        Me.CheckGeb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckGeb.AutoSize = True
        Me.CheckGeb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckGeb.Location = New System.Drawing.Point(12, 373)
        Me.CheckGeb.Name = "CheckGeb"
        Me.CheckGeb.Size = New System.Drawing.Size(272, 17)
        Me.CheckGeb.TabIndex = 52
        Me.CheckGeb.Text = "&Beim Start von Adress Little dieses Fenster anzeigen"
        Me.CheckGeb.UseVisualStyleBackColor = False
        '
        'BEZ
        '
        Me.BEZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BEZ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BEZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BEZ.ForeColor = System.Drawing.Color.Black
        Me.BEZ.Location = New System.Drawing.Point(427, 374)
        Me.BEZ.Name = "BEZ"
        Me.BEZ.Size = New System.Drawing.Size(233, 16)
        Me.BEZ.TabIndex = 30
        Me.BEZ.Text = "100 von 100 Datensätze gefunden"
        Me.BEZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'But_SAVE
        '
        Me.But_SAVE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.But_SAVE.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_SAVE.FlatAppearance.BorderSize = 0
        Me.But_SAVE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SAVE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SAVE.ForeColor = System.Drawing.Color.Black
        Me.But_SAVE.Location = New System.Drawing.Point(12, 409)
        Me.But_SAVE.Name = "But_SAVE"
        Me.But_SAVE.Size = New System.Drawing.Size(115, 26)
        Me.But_SAVE.TabIndex = 30
        Me.But_SAVE.Text = "Speichern &als ..."
        Me.But_SAVE.UseVisualStyleBackColor = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.White
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(133, 420)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 51
        Me.LabCopyright.Text = "© produktseite.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BezDate
        '
        Me.BezDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BezDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezDate.Location = New System.Drawing.Point(12, 8)
        Me.BezDate.Name = "BezDate"
        Me.BezDate.Size = New System.Drawing.Size(648, 20)
        Me.BezDate.TabIndex = 53
        Me.BezDate.Text = "     "
        Me.BezDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabDunkel
        '
        Me.LabDunkel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabDunkel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabDunkel.Location = New System.Drawing.Point(0, 0)
        Me.LabDunkel.Name = "LabDunkel"
        Me.LabDunkel.Size = New System.Drawing.Size(673, 392)
        Me.LabDunkel.TabIndex = 54
        '
        'Form5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.But_ESC
        Me.ClientSize = New System.Drawing.Size(673, 447)
        Me.Controls.Add(Me.CheckGeb)
        Me.Controls.Add(Me.BEZ)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.But_SAVE)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.ListGeb)
        Me.Controls.Add(Me.But_SET)
        Me.Controls.Add(Me.BezDate)
        Me.Controls.Add(Me.LabDunkel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form5"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Geburtstage prüfen ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents But_SET As System.Windows.Forms.Button
    Friend WithEvents ListGeb As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents DataLight As System.Windows.Forms.ImageList
    Friend WithEvents ToolTipN As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BEZ As System.Windows.Forms.Label
    Friend WithEvents But_SAVE As System.Windows.Forms.Button
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LabCopyright As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckGeb As System.Windows.Forms.CheckBox
    Friend WithEvents BezDate As System.Windows.Forms.Label
    Friend WithEvents LabDunkel As System.Windows.Forms.Label
End Class
