<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form28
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form28))
        Me.FotoBox = New System.Windows.Forms.PictureBox()
        Me.But_Cut = New System.Windows.Forms.Button()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.But_Org = New System.Windows.Forms.Button()
        Me.Bez_Pixel = New System.Windows.Forms.Label()
        Me.ToolTippN = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_FlipH = New System.Windows.Forms.Button()
        Me.But_Rotate = New System.Windows.Forms.Button()
        Me.But_FlipV = New System.Windows.Forms.Button()
        Me.But_Gamma = New System.Windows.Forms.Button()
        Me.But_CutEsc = New System.Windows.Forms.Button()
        Me.Bez_Info = New System.Windows.Forms.Label()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.LabCut = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.FotoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FotoBox
        '
        Me.FotoBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FotoBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FotoBox.Location = New System.Drawing.Point(12, 12)
        Me.FotoBox.Name = "FotoBox"
        Me.FotoBox.Size = New System.Drawing.Size(622, 457)
        Me.FotoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.FotoBox.TabIndex = 5
        Me.FotoBox.TabStop = False
        Me.FotoBox.WaitOnLoad = True
        '
        'But_Cut
        '
        Me.But_Cut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Cut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Cut.Enabled = False
        Me.But_Cut.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Cut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Cut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Cut.ForeColor = System.Drawing.Color.Black
        Me.But_Cut.Image = My.Resources.Resources.pic_cut_16
        Me.But_Cut.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Cut.Location = New System.Drawing.Point(655, 12)
        Me.But_Cut.Name = "But_Cut"
        Me.But_Cut.Size = New System.Drawing.Size(164, 26)
        Me.But_Cut.TabIndex = 0
        Me.But_Cut.Text = "&Zuschneiden"
        Me.But_Cut.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_Cut, "Foto auf Auswahl zuschneiden ...")
        Me.But_Cut.UseVisualStyleBackColor = False
        '
        'But_OK
        '
        Me.But_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.ForeColor = System.Drawing.Color.Black
        Me.But_OK.Location = New System.Drawing.Point(655, 469)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(95, 28)
        Me.But_OK.TabIndex = 6
        Me.But_OK.Text = "&Übernehmen"
        Me.ToolTippN.SetToolTip(Me.But_OK, "Änderung des Fotos übernehmen und verwenden ...")
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.ForeColor = System.Drawing.Color.Black
        Me.But_ESC.Location = New System.Drawing.Point(756, 469)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(95, 28)
        Me.But_ESC.TabIndex = 7
        Me.But_ESC.Text = "A&bbrechen"
        Me.ToolTippN.SetToolTip(Me.But_ESC, "Änderungen verwerfen ...")
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'But_Org
        '
        Me.But_Org.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Org.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Org.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Org.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Org.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Org.ForeColor = System.Drawing.Color.Black
        Me.But_Org.Image = My.Resources.Resources.pic_undo_16
        Me.But_Org.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Org.Location = New System.Drawing.Point(733, 389)
        Me.But_Org.Name = "But_Org"
        Me.But_Org.Size = New System.Drawing.Size(118, 26)
        Me.But_Org.TabIndex = 5
        Me.But_Org.Text = "Zurück&setzen"
        Me.But_Org.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_Org, "Rückgängig (Original) ...")
        Me.But_Org.UseVisualStyleBackColor = False
        '
        'Bez_Pixel
        '
        Me.Bez_Pixel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bez_Pixel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez_Pixel.ForeColor = System.Drawing.Color.Black
        Me.Bez_Pixel.Location = New System.Drawing.Point(9, 476)
        Me.Bez_Pixel.Name = "Bez_Pixel"
        Me.Bez_Pixel.Size = New System.Drawing.Size(625, 21)
        Me.Bez_Pixel.TabIndex = 7
        Me.Bez_Pixel.Text = "   "
        Me.Bez_Pixel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'But_FlipH
        '
        Me.But_FlipH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_FlipH.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_FlipH.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_FlipH.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_FlipH.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_FlipH.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_FlipH.ForeColor = System.Drawing.Color.Black
        Me.But_FlipH.Image = My.Resources.Resources.pic_fliph
        Me.But_FlipH.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_FlipH.Location = New System.Drawing.Point(700, 195)
        Me.But_FlipH.Name = "But_FlipH"
        Me.But_FlipH.Size = New System.Drawing.Size(151, 26)
        Me.But_FlipH.TabIndex = 1
        Me.But_FlipH.Text = "Horizontal spiegeln"
        Me.But_FlipH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_FlipH, "Foto horizontal spiegeln ...")
        Me.But_FlipH.UseVisualStyleBackColor = False
        '
        'But_Rotate
        '
        Me.But_Rotate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Rotate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Rotate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Rotate.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Rotate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Rotate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Rotate.ForeColor = System.Drawing.Color.Black
        Me.But_Rotate.Image = My.Resources.Resources.pic_rotate_16
        Me.But_Rotate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Rotate.Location = New System.Drawing.Point(700, 275)
        Me.But_Rotate.Name = "But_Rotate"
        Me.But_Rotate.Size = New System.Drawing.Size(151, 26)
        Me.But_Rotate.TabIndex = 3
        Me.But_Rotate.Text = "90° nach rechts drehen "
        Me.But_Rotate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_Rotate, "Foto um 90° nach rechts drehen ...")
        Me.But_Rotate.UseVisualStyleBackColor = False
        '
        'But_FlipV
        '
        Me.But_FlipV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_FlipV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_FlipV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_FlipV.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_FlipV.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_FlipV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_FlipV.ForeColor = System.Drawing.Color.Black
        Me.But_FlipV.Image = My.Resources.Resources.pic_flipv
        Me.But_FlipV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_FlipV.Location = New System.Drawing.Point(700, 227)
        Me.But_FlipV.Name = "But_FlipV"
        Me.But_FlipV.Size = New System.Drawing.Size(151, 26)
        Me.But_FlipV.TabIndex = 2
        Me.But_FlipV.Text = "Vertikal spiegeln"
        Me.But_FlipV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_FlipV, "Foto vertikal spiegeln ...")
        Me.But_FlipV.UseVisualStyleBackColor = False
        '
        'But_Gamma
        '
        Me.But_Gamma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Gamma.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Gamma.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Gamma.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_Gamma.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Gamma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Gamma.ForeColor = System.Drawing.Color.Black
        Me.But_Gamma.Image = My.Resources.Resources.pic_gamma_16
        Me.But_Gamma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Gamma.Location = New System.Drawing.Point(700, 325)
        Me.But_Gamma.Name = "But_Gamma"
        Me.But_Gamma.Size = New System.Drawing.Size(151, 26)
        Me.But_Gamma.TabIndex = 4
        Me.But_Gamma.Text = "Helligkeit und Kontrast"
        Me.But_Gamma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_Gamma, "Helligkeit und Kontrast des Fotos anpassen ...")
        Me.But_Gamma.UseVisualStyleBackColor = False
        '
        'But_CutEsc
        '
        Me.But_CutEsc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_CutEsc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_CutEsc.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_CutEsc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_CutEsc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_CutEsc.ForeColor = System.Drawing.Color.Black
        Me.But_CutEsc.Image = My.Resources.Resources.pic_cutdel_16
        Me.But_CutEsc.Location = New System.Drawing.Point(825, 12)
        Me.But_CutEsc.Name = "But_CutEsc"
        Me.But_CutEsc.Size = New System.Drawing.Size(26, 26)
        Me.But_CutEsc.TabIndex = 63
        Me.But_CutEsc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_CutEsc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTippN.SetToolTip(Me.But_CutEsc, "Zuschneiden abbrechen (ESC) ...")
        Me.But_CutEsc.UseVisualStyleBackColor = False
        '
        'Bez_Info
        '
        Me.Bez_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bez_Info.BackColor = System.Drawing.Color.Transparent
        Me.Bez_Info.ForeColor = System.Drawing.Color.DarkOrange
        Me.Bez_Info.Location = New System.Drawing.Point(655, 51)
        Me.Bez_Info.Name = "Bez_Info"
        Me.Bez_Info.Size = New System.Drawing.Size(196, 119)
        Me.Bez_Info.TabIndex = 8
        Me.Bez_Info.Text = resources.GetString("Bez_Info.Text")
        Me.Bez_Info.Visible = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(753, 453)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 59
        Me.LabCopyright.Text = "© Beispiel-Programm.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabCut
        '
        Me.LabCut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCut.BackColor = System.Drawing.Color.Transparent
        Me.LabCut.Image = My.Resources.Resources.dat_right_blue16
        Me.LabCut.Location = New System.Drawing.Point(640, 17)
        Me.LabCut.Name = "LabCut"
        Me.LabCut.Size = New System.Drawing.Size(16, 16)
        Me.LabCut.TabIndex = 61
        Me.LabCut.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkOrange
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(863, 6)
        Me.Label1.TabIndex = 62
        '
        'Form28
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(863, 509)
        Me.Controls.Add(Me.But_CutEsc)
        Me.Controls.Add(Me.But_Gamma)
        Me.Controls.Add(Me.But_FlipV)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.Bez_Info)
        Me.Controls.Add(Me.But_Rotate)
        Me.Controls.Add(Me.But_FlipH)
        Me.Controls.Add(Me.Bez_Pixel)
        Me.Controls.Add(Me.But_Org)
        Me.Controls.Add(Me.But_Cut)
        Me.Controls.Add(Me.FotoBox)
        Me.Controls.Add(Me.LabCut)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form28"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Foto hinzufügen oder bearbeiten ..."
        CType(Me.FotoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FotoBox As PictureBox
    Friend WithEvents But_Cut As Button
    Friend WithEvents But_OK As Button
    Friend WithEvents But_ESC As Button
    Friend WithEvents But_Org As Button
    Friend WithEvents Bez_Pixel As Label
    Friend WithEvents ToolTippN As ToolTip
    Friend WithEvents But_FlipH As Button
    Friend WithEvents But_Rotate As Button
    Friend WithEvents Bez_Info As Label
    Friend WithEvents LabCopyright As Label
    Friend WithEvents LabCut As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents But_FlipV As Button
    Friend WithEvents But_Gamma As Button
    Friend WithEvents But_CutEsc As Button
End Class
