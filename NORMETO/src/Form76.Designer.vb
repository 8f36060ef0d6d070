<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form76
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form76))
        Me.LabFile = New System.Windows.Forms.Label()
        Me.LabInfo = New System.Windows.Forms.Label()
        Me.ChkSET = New System.Windows.Forms.CheckBox()
        Me.ChkCal = New System.Windows.Forms.CheckBox()
        Me.ChkKey = New System.Windows.Forms.CheckBox()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabFile
        '
        Me.LabFile.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LabFile.Location = New System.Drawing.Point(12, 12)
        Me.LabFile.Name = "LabFile"
        Me.LabFile.Size = New System.Drawing.Size(377, 40)
        Me.LabFile.TabIndex = 0
        '
        'LabInfo
        '
        Me.LabInfo.Location = New System.Drawing.Point(12, 60)
        Me.LabInfo.Name = "LabInfo"
        Me.LabInfo.Size = New System.Drawing.Size(377, 30)
        Me.LabInfo.TabIndex = 1
        Me.LabInfo.Text = "Die Datenbank wird immer wiederhergestellt." & vbCrLf & "Zusätzlich aus dem Backup übernehmen:"
        '
        'ChkSET
        '
        Me.ChkSET.AutoSize = True
        Me.ChkSET.Checked = True
        Me.ChkSET.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSET.Location = New System.Drawing.Point(15, 96)
        Me.ChkSET.Name = "ChkSET"
        Me.ChkSET.TabIndex = 2
        Me.ChkSET.Text = "&Einstellungen"
        '
        'ChkCal
        '
        Me.ChkCal.AutoSize = True
        Me.ChkCal.Checked = True
        Me.ChkCal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCal.Location = New System.Drawing.Point(15, 119)
        Me.ChkCal.Name = "ChkCal"
        Me.ChkCal.TabIndex = 3
        Me.ChkCal.Text = "&Kalender"
        '
        'ChkKey
        '
        Me.ChkKey.AutoSize = True
        Me.ChkKey.Checked = True
        Me.ChkKey.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkKey.Location = New System.Drawing.Point(15, 142)
        Me.ChkKey.Name = "ChkKey"
        Me.ChkKey.TabIndex = 4
        Me.ChkKey.Text = "&Spenderschlüssel"
        '
        'But_OK
        '
        Me.But_OK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Location = New System.Drawing.Point(145, 180)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(119, 26)
        Me.But_OK.TabIndex = 5
        Me.But_OK.Text = "&Wiederherstellen"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'But_ESC
        '
        Me.But_ESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Location = New System.Drawing.Point(270, 180)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(119, 26)
        Me.But_ESC.TabIndex = 6
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'Form76
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(401, 218)
        Me.Controls.Add(Me.LabFile)
        Me.Controls.Add(Me.LabInfo)
        Me.Controls.Add(Me.ChkSET)
        Me.Controls.Add(Me.ChkCal)
        Me.Controls.Add(Me.ChkKey)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.But_ESC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form76"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Backup wiederherstellen ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabFile As Label
    Friend WithEvents LabInfo As Label
    Friend WithEvents ChkSET As CheckBox
    Friend WithEvents ChkCal As CheckBox
    Friend WithEvents ChkKey As CheckBox
    Friend WithEvents But_OK As Button
    Friend WithEvents But_ESC As Button
End Class
