<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form11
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
        Me.LabInfo = New System.Windows.Forms.Label()
        Me.But_New = New System.Windows.Forms.Button()
        Me.But_Import = New System.Windows.Forms.Button()
        Me.But_Restore = New System.Windows.Forms.Button()
        Me.But_Folder = New System.Windows.Forms.Button()
        Me.But_Sample = New System.Windows.Forms.Button()
        Me.LabFolder = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabInfo
        '
        Me.LabInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabInfo.Location = New System.Drawing.Point(12, 12)
        Me.LabInfo.Name = "LabInfo"
        Me.LabInfo.Size = New System.Drawing.Size(396, 36)
        Me.LabInfo.TabIndex = 0
        Me.LabInfo.Text = "Es ist noch keine Datenbank vorhanden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wie möchten Sie beginnen?"
        '
        'But_New
        '
        Me.But_New.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_New.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_New.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_New.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_New.Location = New System.Drawing.Point(12, 56)
        Me.But_New.Name = "But_New"
        Me.But_New.Size = New System.Drawing.Size(396, 30)
        Me.But_New.TabIndex = 1
        Me.But_New.Tag = "1"
        Me.But_New.Text = "Ersten &Datensatz anlegen"
        Me.But_New.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_New.UseVisualStyleBackColor = False
        '
        'But_Import
        '
        Me.But_Import.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Import.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Import.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Import.Location = New System.Drawing.Point(12, 92)
        Me.But_Import.Name = "But_Import"
        Me.But_Import.Size = New System.Drawing.Size(396, 30)
        Me.But_Import.TabIndex = 2
        Me.But_Import.Tag = "2"
        Me.But_Import.Text = "Adressen aus einer Datei &importieren"
        Me.But_Import.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Import.UseVisualStyleBackColor = False
        '
        'But_Restore
        '
        Me.But_Restore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Restore.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Restore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Restore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Restore.Location = New System.Drawing.Point(12, 128)
        Me.But_Restore.Name = "But_Restore"
        Me.But_Restore.Size = New System.Drawing.Size(396, 30)
        Me.But_Restore.TabIndex = 3
        Me.But_Restore.Tag = "3"
        Me.But_Restore.Text = "Eine Datensicherung &wiederherstellen"
        Me.But_Restore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Restore.UseVisualStyleBackColor = False
        '
        'But_Folder
        '
        Me.But_Folder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Folder.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Folder.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Folder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Folder.Location = New System.Drawing.Point(12, 164)
        Me.But_Folder.Name = "But_Folder"
        Me.But_Folder.Size = New System.Drawing.Size(396, 30)
        Me.But_Folder.TabIndex = 4
        Me.But_Folder.Tag = "4"
        Me.But_Folder.Text = "Datenbank-&Ordner wählen"
        Me.But_Folder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Folder.UseVisualStyleBackColor = False
        '
        'But_Sample
        '
        Me.But_Sample.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Sample.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Sample.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Sample.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Sample.Location = New System.Drawing.Point(12, 200)
        Me.But_Sample.Name = "But_Sample"
        Me.But_Sample.Size = New System.Drawing.Size(396, 30)
        Me.But_Sample.TabIndex = 5
        Me.But_Sample.Tag = "100"
        Me.But_Sample.Text = "&Test-Datenbank mit Beispieladressen anlegen"
        Me.But_Sample.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Sample.UseVisualStyleBackColor = False
        '
        'LabFolder
        '
        Me.LabFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabFolder.Location = New System.Drawing.Point(12, 236)
        Me.LabFolder.Name = "LabFolder"
        Me.LabFolder.Size = New System.Drawing.Size(396, 30)
        Me.LabFolder.TabIndex = 6
        Me.LabFolder.Text = "Datenbank-Ordner:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.But_ESC)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 274)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 46)
        Me.Panel1.TabIndex = 7
        '
        'But_ESC
        '
        Me.But_ESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Location = New System.Drawing.Point(308, 10)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 0
        Me.But_ESC.Text = "&Schließen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'Form11
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(420, 320)
        Me.Controls.Add(Me.LabFolder)
        Me.Controls.Add(Me.But_Sample)
        Me.Controls.Add(Me.But_Folder)
        Me.Controls.Add(Me.But_Restore)
        Me.Controls.Add(Me.But_Import)
        Me.Controls.Add(Me.But_New)
        Me.Controls.Add(Me.LabInfo)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form11"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Willkommen ..."
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabInfo As Label
    Friend WithEvents But_New As Button
    Friend WithEvents But_Import As Button
    Friend WithEvents But_Restore As Button
    Friend WithEvents But_Folder As Button
    Friend WithEvents But_Sample As Button
    Friend WithEvents LabFolder As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents But_ESC As Button
End Class
