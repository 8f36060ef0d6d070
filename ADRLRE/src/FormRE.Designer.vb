Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRE))
        Me.LabBkpBez = New System.Windows.Forms.Label()
        Me.ListBkpV = New System.Windows.Forms.ListView()
        Me.Col1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Col2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Col3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageBkp = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelE = New System.Windows.Forms.Panel()
        Me.LabE = New System.Windows.Forms.Label()
        Me.ButRun = New System.Windows.Forms.Button()
        Me.ButESC = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabCopy = New System.Windows.Forms.Label()
        Me.LabBkp = New System.Windows.Forms.Label()
        Me.PicNormeto = New System.Windows.Forms.PictureBox()
        Me.PanelE.SuspendLayout()
        CType(Me.PicNormeto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabBkpBez
        '
        Me.LabBkpBez.AutoSize = True
        Me.LabBkpBez.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBkpBez.Location = New System.Drawing.Point(113, 47)
        Me.LabBkpBez.Name = "LabBkpBez"
        Me.LabBkpBez.Size = New System.Drawing.Size(122, 17)
        Me.LabBkpBez.TabIndex = 2
        Me.LabBkpBez.Text = "Enthaltene Backups:"
        '
        'ListBkpV
        '
        Me.ListBkpV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBkpV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListBkpV.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBkpV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col1, Me.Col2, Me.Col3})
        Me.ListBkpV.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBkpV.ForeColor = System.Drawing.Color.Black
        Me.ListBkpV.FullRowSelect = True
        Me.ListBkpV.HideSelection = False
        Me.ListBkpV.Location = New System.Drawing.Point(116, 103)
        Me.ListBkpV.MultiSelect = False
        Me.ListBkpV.Name = "ListBkpV"
        Me.ListBkpV.Size = New System.Drawing.Size(514, 324)
        Me.ListBkpV.SmallImageList = Me.ImageBkp
        Me.ListBkpV.TabIndex = 3
        Me.ListBkpV.UseCompatibleStateImageBehavior = False
        Me.ListBkpV.View = System.Windows.Forms.View.Details
        '
        'Col1
        '
        Me.Col1.Text = "Backup:"
        '
        'Col2
        '
        Me.Col2.Text = "Erstellt:"
        '
        'Col3
        '
        Me.Col3.Text = "Größe:"
        '
        'ImageBkp
        '
        Me.ImageBkp.ImageStream = CType(resources.GetObject("ImageBkp.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageBkp.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageBkp.Images.SetKeyName(0, "backup.png")
        '
        'PanelE
        '
        Me.PanelE.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelE.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelE.Controls.Add(Me.LabE)
        Me.PanelE.Location = New System.Drawing.Point(601, 69)
        Me.PanelE.Name = "PanelE"
        Me.PanelE.Size = New System.Drawing.Size(547, 369)
        Me.PanelE.TabIndex = 7
        Me.PanelE.Visible = False
        '
        'LabE
        '
        Me.LabE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabE.Location = New System.Drawing.Point(0, 0)
        Me.LabE.Name = "LabE"
        Me.LabE.Size = New System.Drawing.Size(545, 367)
        Me.LabE.TabIndex = 0
        Me.LabE.Text = "Leider konnten keine Backups" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gefunden werden."
        Me.LabE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButRun
        '
        Me.ButRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButRun.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButRun.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButRun.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButRun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButRun.Location = New System.Drawing.Point(397, 457)
        Me.ButRun.Name = "ButRun"
        Me.ButRun.Size = New System.Drawing.Size(132, 23)
        Me.ButRun.TabIndex = 9
        Me.ButRun.Text = "Restore starten"
        Me.ButRun.UseVisualStyleBackColor = False
        Me.ButRun.Visible = False
        '
        'ButESC
        '
        Me.ButESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButESC.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButESC.Location = New System.Drawing.Point(535, 457)
        Me.ButESC.Name = "ButESC"
        Me.ButESC.Size = New System.Drawing.Size(95, 23)
        Me.ButESC.TabIndex = 10
        Me.ButESC.Text = "Schließen"
        Me.ButESC.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(643, 24)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Bitte verwenden Sie diese App nur, wenn Adress Little Ihre Datenbank nicht laden k" & _
    "ann!"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabCopy
        '
        Me.LabCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopy.AutoSize = True
        Me.LabCopy.BackColor = System.Drawing.Color.Transparent
        Me.LabCopy.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCopy.ForeColor = System.Drawing.Color.DarkGray
        Me.LabCopy.Location = New System.Drawing.Point(10, 467)
        Me.LabCopy.Name = "LabCopy"
        Me.LabCopy.Size = New System.Drawing.Size(83, 13)
        Me.LabCopy.TabIndex = 12
        Me.LabCopy.Text = "Homepage.example"
        '
        'LabBkp
        '
        Me.LabBkp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabBkp.BackColor = System.Drawing.Color.White
        Me.LabBkp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBkp.ForeColor = System.Drawing.Color.DimGray
        Me.LabBkp.Location = New System.Drawing.Point(113, 67)
        Me.LabBkp.Name = "LabBkp"
        Me.LabBkp.Size = New System.Drawing.Size(517, 19)
        Me.LabBkp.TabIndex = 14
        Me.LabBkp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicNormeto
        '
        Me.PicNormeto.Image = My.Resources.Resources.normeto_064
        Me.PicNormeto.Location = New System.Drawing.Point(12, 47)
        Me.PicNormeto.Name = "PicNormeto"
        Me.PicNormeto.Size = New System.Drawing.Size(64, 64)
        Me.PicNormeto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicNormeto.TabIndex = 8
        Me.PicNormeto.TabStop = False
        '
        'FormRE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(643, 492)
        Me.Controls.Add(Me.LabBkp)
        Me.Controls.Add(Me.LabCopy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButESC)
        Me.Controls.Add(Me.ButRun)
        Me.Controls.Add(Me.PicNormeto)
        Me.Controls.Add(Me.ListBkpV)
        Me.Controls.Add(Me.LabBkpBez)
        Me.Controls.Add(Me.PanelE)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(580, 447)
        Me.Name = "FormRE"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adress Little Restore - Backup wiederherstellen"
        Me.PanelE.ResumeLayout(False)
        CType(Me.PicNormeto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabBkpBez As System.Windows.Forms.Label
    Friend WithEvents ListBkpV As System.Windows.Forms.ListView
    Friend WithEvents Col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageBkp As System.Windows.Forms.ImageList
    Friend WithEvents PanelE As System.Windows.Forms.Panel
    Friend WithEvents PicNormeto As System.Windows.Forms.PictureBox
    Friend WithEvents ButRun As System.Windows.Forms.Button
    Friend WithEvents ButESC As System.Windows.Forms.Button
    Friend WithEvents Col3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabE As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabCopy As System.Windows.Forms.Label
    Friend WithEvents LabBkp As System.Windows.Forms.Label

End Class
