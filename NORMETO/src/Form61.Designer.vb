<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form61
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form61))
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.Bez02 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.But_View = New System.Windows.Forms.Button()
        Me.Lab_PassSend = New System.Windows.Forms.Label()
        Me.But_Gen = New System.Windows.Forms.Button()
        Me.ToolTipN = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lab_PassForget = New System.Windows.Forms.Label()
        Me.LabBottom = New System.Windows.Forms.Label()
        Me.PicKey = New System.Windows.Forms.PictureBox()
        CType(Me.PicKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Bez01
        '
        Me.Bez01.AutoSize = True
        Me.Bez01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez01.Location = New System.Drawing.Point(53, 9)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.Size = New System.Drawing.Size(113, 15)
        Me.Bez01.TabIndex = 0
        Me.Bez01.Text = "Passwort festlegen:"
        '
        'Bez02
        '
        Me.Bez02.AutoSize = True
        Me.Bez02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez02.Location = New System.Drawing.Point(53, 65)
        Me.Bez02.Name = "Bez02"
        Me.Bez02.Size = New System.Drawing.Size(176, 15)
        Me.Bez02.TabIndex = 1
        Me.Bez02.Text = "Passworteingabe wiederholen:"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(56, 27)
        Me.TextBox1.MaxLength = 256
        Me.TextBox1.Multiline = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox1.Size = New System.Drawing.Size(342, 20)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.WordWrap = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(56, 83)
        Me.TextBox2.MaxLength = 256
        Me.TextBox2.Multiline = False
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox2.Size = New System.Drawing.Size(342, 20)
        Me.TextBox2.TabIndex = 1
        Me.TextBox2.WordWrap = False
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.White
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderSize = 0
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Location = New System.Drawing.Point(320, 198)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(119, 26)
        Me.But_ESC.TabIndex = 1
        Me.But_ESC.Text = "&Abbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'But_OK
        '
        Me.But_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OK.BackColor = System.Drawing.Color.White
        Me.But_OK.FlatAppearance.BorderSize = 0
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Location = New System.Drawing.Point(246, 198)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(68, 26)
        Me.But_OK.TabIndex = 0
        Me.But_OK.Text = "&OK"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(14, 211)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 53
        Me.LabCopyright.Text = "© Example-Software.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'But_View
        '
        Me.But_View.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_View.BackgroundImage = My.Resources.Resources.auge1
        Me.But_View.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_View.FlatAppearance.BorderSize = 0
        Me.But_View.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_View.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_View.Location = New System.Drawing.Point(404, 27)
        Me.But_View.Name = "But_View"
        Me.But_View.Size = New System.Drawing.Size(35, 22)
        Me.But_View.TabIndex = 2
        Me.ToolTipN.SetToolTip(Me.But_View, "Passwörter anzeigen ...")
        Me.But_View.UseVisualStyleBackColor = False
        '
        'Lab_PassSend
        '
        Me.Lab_PassSend.AutoSize = True
        Me.Lab_PassSend.Location = New System.Drawing.Point(243, 11)
        Me.Lab_PassSend.Name = "Lab_PassSend"
        Me.Lab_PassSend.Size = New System.Drawing.Size(155, 13)
        Me.Lab_PassSend.TabIndex = 54
        Me.Lab_PassSend.Text = "Passwortlänge mind. 8 Zeichen"
        Me.Lab_PassSend.Visible = False
        '
        'But_Gen
        '
        Me.But_Gen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Gen.BackgroundImage = My.Resources.Resources.passg_16
        Me.But_Gen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Gen.FlatAppearance.BorderSize = 0
        Me.But_Gen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Gen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Gen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Gen.Location = New System.Drawing.Point(404, 55)
        Me.But_Gen.Name = "But_Gen"
        Me.But_Gen.Size = New System.Drawing.Size(35, 22)
        Me.But_Gen.TabIndex = 55
        Me.ToolTipN.SetToolTip(Me.But_Gen, "Passwort-Generator starten ...")
        Me.But_Gen.UseVisualStyleBackColor = False
        '
        'Lab_PassForget
        '
        Me.Lab_PassForget.ForeColor = System.Drawing.Color.DarkOrange
        Me.Lab_PassForget.Location = New System.Drawing.Point(56, 133)
        Me.Lab_PassForget.Name = "Lab_PassForget"
        Me.Lab_PassForget.Size = New System.Drawing.Size(328, 38)
        Me.Lab_PassForget.TabIndex = 56
        Me.Lab_PassForget.Text = "Wenn Sie Ihr Passwort vergessen, können Sie die exportierten Datensätze nicht meh" &
    "r öffnen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Es gibt keine Hintertür."
        '
        'LabBottom
        '
        Me.LabBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabBottom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabBottom.Location = New System.Drawing.Point(0, 180)
        Me.LabBottom.Name = "LabBottom"
        Me.LabBottom.Size = New System.Drawing.Size(473, 56)
        Me.LabBottom.TabIndex = 57
        '
        'PicKey
        '
        Me.PicKey.Image = My.Resources.Resources.key
        Me.PicKey.Location = New System.Drawing.Point(9, 9)
        Me.PicKey.Name = "PicKey"
        Me.PicKey.Size = New System.Drawing.Size(38, 38)
        Me.PicKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicKey.TabIndex = 58
        Me.PicKey.TabStop = False
        '
        'Form61
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.But_ESC
        Me.ClientSize = New System.Drawing.Size(456, 236)
        Me.Controls.Add(Me.PicKey)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.Lab_PassForget)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.But_Gen)
        Me.Controls.Add(Me.Lab_PassSend)
        Me.Controls.Add(Me.But_View)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Bez02)
        Me.Controls.Add(Me.Bez01)
        Me.Controls.Add(Me.LabBottom)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form61"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export mit Passwort schützen ..."
        CType(Me.PicKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Bez01 As System.Windows.Forms.Label
    Friend WithEvents Bez02 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents But_View As System.Windows.Forms.Button
    Friend WithEvents LabCopyright As System.Windows.Forms.Label
    Friend WithEvents Lab_PassSend As System.Windows.Forms.Label
    Friend WithEvents But_Gen As System.Windows.Forms.Button
    Friend WithEvents ToolTipN As System.Windows.Forms.ToolTip
    Friend WithEvents Lab_PassForget As Label
    Friend WithEvents LabBottom As Label
    Friend WithEvents PicKey As PictureBox
End Class
