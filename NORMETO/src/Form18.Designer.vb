<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form18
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form18))
        Me.But_SET_Info = New System.Windows.Forms.Button()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.But_No = New System.Windows.Forms.Button()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'But_SET_Info
        '
        Me.But_SET_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_SET_Info.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_SET_Info.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_SET_Info.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SET_Info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SET_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SET_Info.ForeColor = System.Drawing.Color.Black
        Me.But_SET_Info.Image = My.Resources.Resources.dat_left_info16_full
        Me.But_SET_Info.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_SET_Info.Location = New System.Drawing.Point(372, 282)
        Me.But_SET_Info.Name = "But_SET_Info"
        Me.But_SET_Info.Size = New System.Drawing.Size(122, 26)
        Me.But_SET_Info.TabIndex = 1
        Me.But_SET_Info.Text = "Mehr Informationen"
        Me.But_SET_Info.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_SET_Info.UseVisualStyleBackColor = False
        '
        'PicLogo
        '
        Me.PicLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicLogo.Image = My.Resources.Resources.normeto_256_donate
        Me.PicLogo.Location = New System.Drawing.Point(12, 11)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(256, 256)
        Me.PicLogo.TabIndex = 1
        Me.PicLogo.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.vorteile1
        Me.PictureBox1.Location = New System.Drawing.Point(274, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(303, 256)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'But_No
        '
        Me.But_No.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_No.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_No.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_No.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_No.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_No.ForeColor = System.Drawing.Color.Black
        Me.But_No.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_No.Location = New System.Drawing.Point(500, 282)
        Me.But_No.Name = "But_No"
        Me.But_No.Size = New System.Drawing.Size(77, 26)
        Me.But_No.TabIndex = 2
        Me.But_No.Text = "Jetzt nicht!"
        Me.But_No.UseVisualStyleBackColor = False
        '
        'Form18
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(589, 320)
        Me.Controls.Add(Me.But_No)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.But_SET_Info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form18"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Hinweis"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents But_SET_Info As Button
    Friend WithEvents PicLogo As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents But_No As Button
End Class
