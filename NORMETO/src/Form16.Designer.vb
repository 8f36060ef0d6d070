<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form16
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form16))
        Me.PicColor = New System.Windows.Forms.PictureBox()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.But_Def = New System.Windows.Forms.Button()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.CheckRgb = New System.Windows.Forms.CheckBox()
        CType(Me.PicColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicColor
        '
        Me.PicColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicColor.Image = My.Resources.Resources.all_color
        Me.PicColor.Location = New System.Drawing.Point(9, 7)
        Me.PicColor.Name = "PicColor"
        Me.PicColor.Size = New System.Drawing.Size(254, 114)
        Me.PicColor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicColor.TabIndex = 0
        Me.PicColor.TabStop = False
        '
        'But_ESC
        '
        Me.But_ESC.BackColor = System.Drawing.Color.White
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.Location = New System.Drawing.Point(189, 173)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(74, 22)
        Me.But_ESC.TabIndex = 0
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'But_Def
        '
        Me.But_Def.BackColor = System.Drawing.Color.White
        Me.But_Def.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Def.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Def.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Def.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Def.Location = New System.Drawing.Point(9, 173)
        Me.But_Def.Name = "But_Def"
        Me.But_Def.Size = New System.Drawing.Size(74, 22)
        Me.But_Def.TabIndex = 1
        Me.But_Def.Text = "&Standard"
        Me.But_Def.UseVisualStyleBackColor = False
        '
        'LabCopyright
        '
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(171, 135)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 52
        Me.LabCopyright.Text = "© Beispielsoft.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckRgb
        '
        Me.CheckRgb.AutoSize = True
        Me.CheckRgb.Location = New System.Drawing.Point(9, 137)
        Me.CheckRgb.Name = "CheckRgb"
        Me.CheckRgb.Size = New System.Drawing.Size(117, 17)
        Me.CheckRgb.TabIndex = 53
        Me.CheckRgb.Text = "Farbleiste anzeigen"
        Me.CheckRgb.UseVisualStyleBackColor = True
        '
        'Form16
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(269, 207)
        Me.Controls.Add(Me.CheckRgb)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.But_Def)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.PicColor)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form16"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Farbauswahl"
        CType(Me.PicColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PicColor As PictureBox
    Friend WithEvents But_ESC As Button
    Friend WithEvents But_Def As Button
    Friend WithEvents LabCopyright As Label
    Friend WithEvents CheckRgb As CheckBox
End Class
