<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form31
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form31))
        Me.ButOK = New System.Windows.Forms.Button()
        Me.ButESC = New System.Windows.Forms.Button()
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.Bez03 = New System.Windows.Forms.Label()
        Me.Co_PassEX = New System.Windows.Forms.ComboBox()
        Me.ButPass = New System.Windows.Forms.Button()
        Me.But_Copy = New System.Windows.Forms.Button()
        Me.ToolTipN = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPassEx = New System.Windows.Forms.Label()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButOK
        '
        Me.ButOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButOK.Enabled = False
        Me.ButOK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButOK.Location = New System.Drawing.Point(315, 183)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(98, 26)
        Me.ButOK.TabIndex = 5
        Me.ButOK.Text = "&Übernehmen"
        Me.ButOK.UseVisualStyleBackColor = False
        '
        'ButESC
        '
        Me.ButESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButESC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButESC.Location = New System.Drawing.Point(419, 183)
        Me.ButESC.Name = "ButESC"
        Me.ButESC.Size = New System.Drawing.Size(127, 26)
        Me.ButESC.TabIndex = 6
        Me.ButESC.Text = "A&bbrechen"
        Me.ButESC.UseVisualStyleBackColor = False
        '
        'Bez01
        '
        Me.Bez01.AutoSize = True
        Me.Bez01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Bez01.Location = New System.Drawing.Point(9, 9)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.Size = New System.Drawing.Size(87, 13)
        Me.Bez01.TabIndex = 12
        Me.Bez01.Text = "Neues Passwort:"
        '
        'Bez03
        '
        Me.Bez03.AutoSize = True
        Me.Bez03.BackColor = System.Drawing.Color.Transparent
        Me.Bez03.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez03.Location = New System.Drawing.Point(154, 113)
        Me.Bez03.Name = "Bez03"
        Me.Bez03.Size = New System.Drawing.Size(49, 13)
        Me.Bez03.TabIndex = 14
        Me.Bez03.Text = "Zeichen:"
        '
        'Co_PassEX
        '
        Me.Co_PassEX.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Co_PassEX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Co_PassEX.ForeColor = System.Drawing.Color.Black
        Me.Co_PassEX.FormattingEnabled = True
        Me.Co_PassEX.ItemHeight = 13
        Me.Co_PassEX.Items.AddRange(New Object() {"16", "32", "64"})
        Me.Co_PassEX.Location = New System.Drawing.Point(206, 110)
        Me.Co_PassEX.Name = "Co_PassEX"
        Me.Co_PassEX.Size = New System.Drawing.Size(54, 21)
        Me.Co_PassEX.TabIndex = 0
        Me.ToolTipN.SetToolTip(Me.Co_PassEX, "Passwortlänge festlegen ...")
        '
        'ButPass
        '
        Me.ButPass.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButPass.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButPass.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButPass.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButPass.Image = My.Resources.Resources.passg_16
        Me.ButPass.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButPass.Location = New System.Drawing.Point(335, 110)
        Me.ButPass.Name = "ButPass"
        Me.ButPass.Size = New System.Drawing.Size(125, 25)
        Me.ButPass.TabIndex = 1
        Me.ButPass.Text = "Neu &generieren"
        Me.ButPass.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipN.SetToolTip(Me.ButPass, "Neues Passwort generieren ...")
        Me.ButPass.UseVisualStyleBackColor = False
        '
        'But_Copy
        '
        Me.But_Copy.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Copy.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Copy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Copy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Copy.Image = My.Resources.Resources.default_copy_16_gray
        Me.But_Copy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Copy.Location = New System.Drawing.Point(466, 110)
        Me.But_Copy.Name = "But_Copy"
        Me.But_Copy.Size = New System.Drawing.Size(80, 25)
        Me.But_Copy.TabIndex = 2
        Me.But_Copy.Text = "&Kopieren"
        Me.But_Copy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipN.SetToolTip(Me.But_Copy, "Passwort in die Zwischenablage kopieren ...")
        Me.But_Copy.UseVisualStyleBackColor = False
        '
        'txtPassEx
        '
        Me.txtPassEx.BackColor = System.Drawing.Color.Gainsboro
        Me.txtPassEx.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassEx.ForeColor = System.Drawing.Color.Black
        Me.txtPassEx.Location = New System.Drawing.Point(8, 22)
        Me.txtPassEx.Name = "txtPassEx"
        Me.txtPassEx.Size = New System.Drawing.Size(538, 69)
        Me.txtPassEx.TabIndex = 19
        Me.txtPassEx.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(12, 200)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 52
        Me.LabCopyright.Text = "© software-home.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form31
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(555, 222)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.txtPassEx)
        Me.Controls.Add(Me.But_Copy)
        Me.Controls.Add(Me.Bez01)
        Me.Controls.Add(Me.ButESC)
        Me.Controls.Add(Me.ButPass)
        Me.Controls.Add(Me.ButOK)
        Me.Controls.Add(Me.Bez03)
        Me.Controls.Add(Me.Co_PassEX)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form31"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Generator"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButOK As Button
    Friend WithEvents ButESC As Button
    Friend WithEvents Bez01 As Label
    Friend WithEvents Bez03 As Label
    Friend WithEvents Co_PassEX As ComboBox
    Friend WithEvents ButPass As Button
    Friend WithEvents But_Copy As Button
    Friend WithEvents ToolTipN As ToolTip
    Friend WithEvents txtPassEx As Label
    Friend WithEvents LabCopyright As Label
End Class
