<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.DataImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTippN = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_PanelLeg = New System.Windows.Forms.Button()
        Me.LabInfoAni = New System.Windows.Forms.Label()
        Me.ComboEX = New System.Windows.Forms.ComboBox()
        Me.But_View = New System.Windows.Forms.Button()
        Me.But_Safe = New System.Windows.Forms.Button()
        Me.ComboVcf_ID = New System.Windows.Forms.ComboBox()
        Me.But_Ad3 = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.But_SET = New System.Windows.Forms.Button()
        Me.But_SetAll = New System.Windows.Forms.Button()
        Me.But_SetXor = New System.Windows.Forms.Button()
        Me.TimerStart = New System.Windows.Forms.Timer(Me.components)
        Me.PanelLeg = New System.Windows.Forms.Panel()
        Me.Bez10 = New System.Windows.Forms.Label()
        Me.PanelLeg_Bez3 = New System.Windows.Forms.Label()
        Me.PanelLeg_Pic3 = New System.Windows.Forms.PictureBox()
        Me.PanelLeg_Bez2 = New System.Windows.Forms.Label()
        Me.PanelLeg_Pic2 = New System.Windows.Forms.PictureBox()
        Me.PanelLeg_Bez1 = New System.Windows.Forms.Label()
        Me.PanelLeg_Pic1 = New System.Windows.Forms.PictureBox()
        Me.ComboTrenner = New System.Windows.Forms.ComboBox()
        Me.CheckUnder = New System.Windows.Forms.CheckBox()
        Me.ListData = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Bez02 = New System.Windows.Forms.Label()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.CheckVcf_OneFile = New System.Windows.Forms.CheckBox()
        Me.LabLine1 = New System.Windows.Forms.Label()
        Me.LabAll = New System.Windows.Forms.Label()
        Me.Mad22 = New System.Windows.Forms.PictureBox()
        Me.LabTyp = New System.Windows.Forms.PictureBox()
        Me.LabAllDown = New System.Windows.Forms.Label()
        Me.PanelLeg.SuspendLayout()
        CType(Me.PanelLeg_Pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelLeg_Pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelLeg_Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mad22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataImages
        '
        Me.DataImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.DataImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'But_PanelLeg
        '
        Me.But_PanelLeg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_PanelLeg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_PanelLeg.BackgroundImage = My.Resources.Resources.dat_left_info16
        Me.But_PanelLeg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_PanelLeg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_PanelLeg.FlatAppearance.BorderSize = 0
        Me.But_PanelLeg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_PanelLeg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_PanelLeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_PanelLeg.ForeColor = System.Drawing.Color.Black
        Me.But_PanelLeg.Location = New System.Drawing.Point(730, 16)
        Me.But_PanelLeg.Name = "But_PanelLeg"
        Me.But_PanelLeg.Size = New System.Drawing.Size(33, 24)
        Me.But_PanelLeg.TabIndex = 11
        Me.ToolTippN.SetToolTip(Me.But_PanelLeg, "Legende ein- bzw. ausblenden ...")
        Me.But_PanelLeg.UseVisualStyleBackColor = False
        '
        'LabInfoAni
        '
        Me.LabInfoAni.Image = My.Resources.Resources.dat_left_info16_full
        Me.LabInfoAni.Location = New System.Drawing.Point(199, 4)
        Me.LabInfoAni.Name = "LabInfoAni"
        Me.LabInfoAni.Size = New System.Drawing.Size(16, 16)
        Me.LabInfoAni.TabIndex = 32
        Me.ToolTippN.SetToolTip(Me.LabInfoAni, "Informationen ausblenden ...")
        '
        'ComboEX
        '
        Me.ComboEX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboEX.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboEX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboEX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboEX.ForeColor = System.Drawing.Color.Black
        Me.ComboEX.FormattingEnabled = True
        Me.ComboEX.Location = New System.Drawing.Point(306, 16)
        Me.ComboEX.MaxDropDownItems = 16
        Me.ComboEX.Name = "ComboEX"
        Me.ComboEX.Size = New System.Drawing.Size(459, 24)
        Me.ComboEX.TabIndex = 0
        Me.ToolTippN.SetToolTip(Me.ComboEX, "Hier können Sie schnell die Datensätze nach " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gruppenbezeichnung auswählen.")
        '
        'But_View
        '
        Me.But_View.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_View.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_View.BackgroundImage = My.Resources.Resources.view4_16
        Me.But_View.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_View.FlatAppearance.BorderSize = 0
        Me.But_View.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_View.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_View.Location = New System.Drawing.Point(740, 306)
        Me.But_View.Name = "But_View"
        Me.But_View.Size = New System.Drawing.Size(22, 21)
        Me.But_View.TabIndex = 10
        Me.But_View.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_View.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolTippN.SetToolTip(Me.But_View, "Umschalten der Listenansicht zwischen ""Details"" und ""Liste"" ...")
        Me.But_View.UseVisualStyleBackColor = False
        '
        'But_Safe
        '
        Me.But_Safe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Safe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Safe.Enabled = False
        Me.But_Safe.FlatAppearance.BorderSize = 0
        Me.But_Safe.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Safe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Safe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Safe.ForeColor = System.Drawing.Color.Black
        Me.But_Safe.Location = New System.Drawing.Point(347, 368)
        Me.But_Safe.Name = "But_Safe"
        Me.But_Safe.Size = New System.Drawing.Size(155, 26)
        Me.But_Safe.TabIndex = 7
        Me.But_Safe.Text = "&Mit Passwort exportieren"
        Me.ToolTippN.SetToolTip(Me.But_Safe, "Export als *.alrx Datei mit einer Passwort-Verschlüsselung ...")
        Me.But_Safe.UseVisualStyleBackColor = False
        Me.But_Safe.Visible = False
        '
        'ComboVcf_ID
        '
        Me.ComboVcf_ID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboVcf_ID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboVcf_ID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboVcf_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboVcf_ID.ForeColor = System.Drawing.Color.Black
        Me.ComboVcf_ID.FormattingEnabled = True
        Me.ComboVcf_ID.Location = New System.Drawing.Point(9, 348)
        Me.ComboVcf_ID.Name = "ComboVcf_ID"
        Me.ComboVcf_ID.Size = New System.Drawing.Size(253, 21)
        Me.ComboVcf_ID.TabIndex = 8
        Me.ToolTippN.SetToolTip(Me.ComboVcf_ID, "Speicheroption für die VCard-Datei ...")
        Me.ComboVcf_ID.Visible = False
        '
        'But_Ad3
        '
        Me.But_Ad3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.But_Ad3.BackColor = System.Drawing.Color.SteelBlue
        Me.But_Ad3.FlatAppearance.BorderSize = 0
        Me.But_Ad3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkOrange
        Me.But_Ad3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Ad3.ForeColor = System.Drawing.Color.White
        Me.But_Ad3.Location = New System.Drawing.Point(9, 368)
        Me.But_Ad3.Name = "But_Ad3"
        Me.But_Ad3.Size = New System.Drawing.Size(181, 26)
        Me.But_Ad3.TabIndex = 9
        Me.But_Ad3.Text = "Aktuelle Datenbank &ersetzen"
        Me.ToolTippN.SetToolTip(Me.But_Ad3, "Die aktuelle Datenbank wird mit allen hier " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "angezeigten Datensätzen ersetzt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ve" &
        "rwenden Sie diese Funktion nur, wenn " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sie sich absolut sicher sind.")
        Me.But_Ad3.UseVisualStyleBackColor = False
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
        Me.But_ESC.Location = New System.Drawing.Point(665, 368)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 6
        Me.But_ESC.Text = "A&bbrechen"
        Me.ToolTippN.SetToolTip(Me.But_ESC, "Export der Datensätze wird abgebrochen ...")
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'But_SET
        '
        Me.But_SET.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_SET.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_SET.FlatAppearance.BorderSize = 0
        Me.But_SET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SET.ForeColor = System.Drawing.Color.Black
        Me.But_SET.Location = New System.Drawing.Point(554, 368)
        Me.But_SET.Name = "But_SET"
        Me.But_SET.Size = New System.Drawing.Size(101, 26)
        Me.But_SET.TabIndex = 5
        Me.But_SET.Text = "&OK"
        Me.ToolTippN.SetToolTip(Me.But_SET, "Export als *.alrx Datei mit einer Standard-Verschlüsselung ...")
        Me.But_SET.UseVisualStyleBackColor = False
        '
        'But_SetAll
        '
        Me.But_SetAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_SetAll.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_SetAll.BackgroundImage = My.Resources.Resources.f04_alledit
        Me.But_SetAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_SetAll.FlatAppearance.BorderSize = 0
        Me.But_SetAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SetAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SetAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SetAll.ForeColor = System.Drawing.Color.Black
        Me.But_SetAll.Location = New System.Drawing.Point(687, 306)
        Me.But_SetAll.Name = "But_SetAll"
        Me.But_SetAll.Size = New System.Drawing.Size(22, 21)
        Me.But_SetAll.TabIndex = 90
        Me.ToolTippN.SetToolTip(Me.But_SetAll, "Alle Datensätze auswählen ...")
        Me.But_SetAll.UseVisualStyleBackColor = False
        '
        'But_SetXor
        '
        Me.But_SetXor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_SetXor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_SetXor.BackgroundImage = My.Resources.Resources.f04_noedit
        Me.But_SetXor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_SetXor.FlatAppearance.BorderSize = 0
        Me.But_SetXor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SetXor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SetXor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SetXor.ForeColor = System.Drawing.Color.Black
        Me.But_SetXor.Location = New System.Drawing.Point(712, 306)
        Me.But_SetXor.Name = "But_SetXor"
        Me.But_SetXor.Size = New System.Drawing.Size(22, 21)
        Me.But_SetXor.TabIndex = 91
        Me.ToolTippN.SetToolTip(Me.But_SetXor, "Die Markierung der Datensätze umgekehrt setzen ...")
        Me.But_SetXor.UseVisualStyleBackColor = False
        '
        'TimerStart
        '
        '
        'PanelLeg
        '
        Me.PanelLeg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelLeg.BackColor = System.Drawing.Color.Ivory
        Me.PanelLeg.Controls.Add(Me.LabInfoAni)
        Me.PanelLeg.Controls.Add(Me.Bez10)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Bez3)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Pic3)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Bez2)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Pic2)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Bez1)
        Me.PanelLeg.Controls.Add(Me.PanelLeg_Pic1)
        Me.PanelLeg.ForeColor = System.Drawing.Color.Black
        Me.PanelLeg.Location = New System.Drawing.Point(361, 116)
        Me.PanelLeg.Name = "PanelLeg"
        Me.PanelLeg.Size = New System.Drawing.Size(220, 143)
        Me.PanelLeg.TabIndex = 85
        Me.PanelLeg.Visible = False
        '
        'Bez10
        '
        Me.Bez10.AutoSize = True
        Me.Bez10.BackColor = System.Drawing.Color.Transparent
        Me.Bez10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez10.Location = New System.Drawing.Point(3, 4)
        Me.Bez10.Name = "Bez10"
        Me.Bez10.Size = New System.Drawing.Size(156, 13)
        Me.Bez10.TabIndex = 31
        Me.Bez10.Text = "Symbole und deren Bedeutung:"
        '
        'PanelLeg_Bez3
        '
        Me.PanelLeg_Bez3.AutoSize = True
        Me.PanelLeg_Bez3.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Bez3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Bez3.ForeColor = System.Drawing.Color.Black
        Me.PanelLeg_Bez3.Location = New System.Drawing.Point(38, 33)
        Me.PanelLeg_Bez3.Name = "PanelLeg_Bez3"
        Me.PanelLeg_Bez3.Size = New System.Drawing.Size(131, 13)
        Me.PanelLeg_Bez3.TabIndex = 21
        Me.PanelLeg_Bez3.Text = "Datensatz wird neu erstellt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'PanelLeg_Pic3
        '
        Me.PanelLeg_Pic3.Image = My.Resources.Resources.file_new
        Me.PanelLeg_Pic3.Location = New System.Drawing.Point(16, 33)
        Me.PanelLeg_Pic3.Name = "PanelLeg_Pic3"
        Me.PanelLeg_Pic3.Size = New System.Drawing.Size(16, 16)
        Me.PanelLeg_Pic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanelLeg_Pic3.TabIndex = 20
        Me.PanelLeg_Pic3.TabStop = False
        '
        'PanelLeg_Bez2
        '
        Me.PanelLeg_Bez2.AutoSize = True
        Me.PanelLeg_Bez2.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Bez2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Bez2.ForeColor = System.Drawing.Color.Black
        Me.PanelLeg_Bez2.Location = New System.Drawing.Point(38, 55)
        Me.PanelLeg_Bez2.Name = "PanelLeg_Bez2"
        Me.PanelLeg_Bez2.Size = New System.Drawing.Size(133, 26)
        Me.PanelLeg_Bez2.TabIndex = 19
        Me.PanelLeg_Bez2.Text = "Datensatz wird aktualisiert " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "und überschrieben"
        '
        'PanelLeg_Pic2
        '
        Me.PanelLeg_Pic2.Image = My.Resources.Resources.import_a16
        Me.PanelLeg_Pic2.Location = New System.Drawing.Point(16, 55)
        Me.PanelLeg_Pic2.Name = "PanelLeg_Pic2"
        Me.PanelLeg_Pic2.Size = New System.Drawing.Size(16, 16)
        Me.PanelLeg_Pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanelLeg_Pic2.TabIndex = 18
        Me.PanelLeg_Pic2.TabStop = False
        '
        'PanelLeg_Bez1
        '
        Me.PanelLeg_Bez1.AutoSize = True
        Me.PanelLeg_Bez1.BackColor = System.Drawing.Color.Transparent
        Me.PanelLeg_Bez1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLeg_Bez1.ForeColor = System.Drawing.Color.Black
        Me.PanelLeg_Bez1.Location = New System.Drawing.Point(38, 89)
        Me.PanelLeg_Bez1.Name = "PanelLeg_Bez1"
        Me.PanelLeg_Bez1.Size = New System.Drawing.Size(143, 26)
        Me.PanelLeg_Bez1.TabIndex = 17
        Me.PanelLeg_Bez1.Text = "Datensatz aktuell vorhanden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Kein Import möglich)"
        '
        'PanelLeg_Pic1
        '
        Me.PanelLeg_Pic1.Image = My.Resources.Resources.import_c16
        Me.PanelLeg_Pic1.Location = New System.Drawing.Point(16, 89)
        Me.PanelLeg_Pic1.Name = "PanelLeg_Pic1"
        Me.PanelLeg_Pic1.Size = New System.Drawing.Size(16, 16)
        Me.PanelLeg_Pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PanelLeg_Pic1.TabIndex = 16
        Me.PanelLeg_Pic1.TabStop = False
        '
        'ComboTrenner
        '
        Me.ComboTrenner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboTrenner.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboTrenner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboTrenner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTrenner.ForeColor = System.Drawing.Color.Black
        Me.ComboTrenner.FormattingEnabled = True
        Me.ComboTrenner.Location = New System.Drawing.Point(477, 306)
        Me.ComboTrenner.Name = "ComboTrenner"
        Me.ComboTrenner.Size = New System.Drawing.Size(204, 21)
        Me.ComboTrenner.TabIndex = 2
        Me.ComboTrenner.Visible = False
        '
        'CheckUnder
        '
        Me.CheckUnder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckUnder.AutoSize = True
        Me.CheckUnder.BackColor = System.Drawing.Color.Transparent
        Me.CheckUnder.ForeColor = System.Drawing.Color.Black
        Me.CheckUnder.Location = New System.Drawing.Point(511, 309)
        Me.CheckUnder.Name = "CheckUnder"
        Me.CheckUnder.Size = New System.Drawing.Size(144, 17)
        Me.CheckUnder.TabIndex = 83
        Me.CheckUnder.Text = "Untergeordnete Gruppen"
        Me.CheckUnder.UseVisualStyleBackColor = False
        Me.CheckUnder.Visible = False
        '
        'ListData
        '
        Me.ListData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListData.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListData.CheckBoxes = True
        Me.ListData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListData.ForeColor = System.Drawing.Color.Black
        Me.ListData.FullRowSelect = True
        Me.ListData.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListData.HideSelection = False
        Me.ListData.Location = New System.Drawing.Point(24, 56)
        Me.ListData.Name = "ListData"
        Me.ListData.Size = New System.Drawing.Size(738, 243)
        Me.ListData.SmallImageList = Me.DataImages
        Me.ListData.TabIndex = 1
        Me.ListData.UseCompatibleStateImageBehavior = False
        Me.ListData.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Datensatz:"
        Me.ColumnHeader1.Width = 152
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Gruppe:"
        Me.ColumnHeader2.Width = 107
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Import:"
        Me.ColumnHeader3.Width = 0
        '
        'Bez02
        '
        Me.Bez02.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Bez02.AutoSize = True
        Me.Bez02.BackColor = System.Drawing.Color.Transparent
        Me.Bez02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez02.Location = New System.Drawing.Point(21, 305)
        Me.Bez02.Name = "Bez02"
        Me.Bez02.Size = New System.Drawing.Size(130, 13)
        Me.Bez02.TabIndex = 81
        Me.Bez02.Text = "Datensätze ausgewählt ..."
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(673, 343)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 73
        Me.LabCopyright.Text = "© kontakte-software.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckVcf_OneFile
        '
        Me.CheckVcf_OneFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckVcf_OneFile.AutoSize = True
        Me.CheckVcf_OneFile.BackColor = System.Drawing.Color.Transparent
        Me.CheckVcf_OneFile.Location = New System.Drawing.Point(9, 377)
        Me.CheckVcf_OneFile.Name = "CheckVcf_OneFile"
        Me.CheckVcf_OneFile.Size = New System.Drawing.Size(327, 17)
        Me.CheckVcf_OneFile.TabIndex = 72
        Me.CheckVcf_OneFile.Text = "Alle ausgewählten Datensätze in einer &VCard-Datei speichern ..."
        Me.CheckVcf_OneFile.UseVisualStyleBackColor = False
        Me.CheckVcf_OneFile.Visible = False
        '
        'LabLine1
        '
        Me.LabLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabLine1.BackColor = System.Drawing.Color.Gainsboro
        Me.LabLine1.Location = New System.Drawing.Point(10, 340)
        Me.LabLine1.Name = "LabLine1"
        Me.LabLine1.Size = New System.Drawing.Size(755, 2)
        Me.LabLine1.TabIndex = 87
        '
        'LabAll
        '
        Me.LabAll.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.LabAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAll.ForeColor = System.Drawing.Color.White
        Me.LabAll.Location = New System.Drawing.Point(12, 12)
        Me.LabAll.Name = "LabAll"
        Me.LabAll.Size = New System.Drawing.Size(181, 28)
        Me.LabAll.TabIndex = 88
        Me.LabAll.Text = "Export *.alrx"
        '
        'Mad22
        '
        Me.Mad22.BackColor = System.Drawing.Color.Transparent
        Me.Mad22.Image = My.Resources.Resources.mad_22
        Me.Mad22.Location = New System.Drawing.Point(237, 13)
        Me.Mad22.Name = "Mad22"
        Me.Mad22.Size = New System.Drawing.Size(28, 28)
        Me.Mad22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Mad22.TabIndex = 89
        Me.Mad22.TabStop = False
        '
        'LabTyp
        '
        Me.LabTyp.BackColor = System.Drawing.Color.Transparent
        Me.LabTyp.Image = My.Resources.Resources.adrx_16
        Me.LabTyp.Location = New System.Drawing.Point(199, 2)
        Me.LabTyp.Name = "LabTyp"
        Me.LabTyp.Size = New System.Drawing.Size(32, 32)
        Me.LabTyp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.LabTyp.TabIndex = 92
        Me.LabTyp.TabStop = False
        '
        'LabAllDown
        '
        Me.LabAllDown.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.LabAllDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAllDown.ForeColor = System.Drawing.Color.White
        Me.LabAllDown.Location = New System.Drawing.Point(12, 36)
        Me.LabAllDown.Name = "LabAllDown"
        Me.LabAllDown.Size = New System.Drawing.Size(250, 5)
        Me.LabAllDown.TabIndex = 93
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(773, 406)
        Me.Controls.Add(Me.Mad22)
        Me.Controls.Add(Me.LabAllDown)
        Me.Controls.Add(Me.LabTyp)
        Me.Controls.Add(Me.But_SetAll)
        Me.Controls.Add(Me.But_SetXor)
        Me.Controls.Add(Me.But_Ad3)
        Me.Controls.Add(Me.LabAll)
        Me.Controls.Add(Me.But_PanelLeg)
        Me.Controls.Add(Me.PanelLeg)
        Me.Controls.Add(Me.ComboTrenner)
        Me.Controls.Add(Me.CheckUnder)
        Me.Controls.Add(Me.ListData)
        Me.Controls.Add(Me.Bez02)
        Me.Controls.Add(Me.But_View)
        Me.Controls.Add(Me.But_Safe)
        Me.Controls.Add(Me.ComboVcf_ID)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.CheckVcf_OneFile)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.But_SET)
        Me.Controls.Add(Me.ComboEX)
        Me.Controls.Add(Me.LabLine1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Datensätze exportieren ..."
        Me.PanelLeg.ResumeLayout(False)
        Me.PanelLeg.PerformLayout()
        CType(Me.PanelLeg_Pic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelLeg_Pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelLeg_Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mad22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabTyp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataImages As ImageList
    Friend WithEvents ToolTippN As ToolTip
    Friend WithEvents TimerStart As System.Windows.Forms.Timer
    Friend WithEvents But_PanelLeg As Button
    Friend WithEvents PanelLeg As Panel
    Friend WithEvents LabInfoAni As Label
    Friend WithEvents Bez10 As Label
    Friend WithEvents PanelLeg_Bez3 As Label
    Friend WithEvents PanelLeg_Pic3 As PictureBox
    Friend WithEvents PanelLeg_Bez2 As Label
    Friend WithEvents PanelLeg_Pic2 As PictureBox
    Friend WithEvents PanelLeg_Bez1 As Label
    Friend WithEvents PanelLeg_Pic1 As PictureBox
    Friend WithEvents ComboTrenner As ComboBox
    Friend WithEvents CheckUnder As CheckBox
    Friend WithEvents ComboEX As ComboBox
    Friend WithEvents ListData As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents Bez02 As Label
    Friend WithEvents But_View As Button
    Friend WithEvents But_Safe As Button
    Friend WithEvents ComboVcf_ID As ComboBox
    Friend WithEvents But_Ad3 As Button
    Friend WithEvents LabCopyright As Label
    Friend WithEvents CheckVcf_OneFile As CheckBox
    Friend WithEvents But_ESC As Button
    Friend WithEvents But_SET As Button
    Friend WithEvents LabLine1 As Label
    Friend WithEvents LabAll As Label
    Friend WithEvents Mad22 As PictureBox
    Friend WithEvents But_SetAll As Button
    Friend WithEvents But_SetXor As Button
    Friend WithEvents LabTyp As PictureBox
    Friend WithEvents LabAllDown As Label
End Class
