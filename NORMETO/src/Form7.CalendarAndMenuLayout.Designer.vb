Partial Class Form7
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        Me.TabExt.Controls.Add(Me.But_Ext)
        Me.TabExt.Controls.Add(Me.Bez400)
        Me.TabExt.Controls.Add(Me.Picture400)
        Me.TabExt.Controls.Add(Me.TextExt400)
        Me.TabExt.Controls.Add(Me.Bez401)
        Me.TabExt.Controls.Add(Me.Picture401)
        Me.TabExt.Controls.Add(Me.Bez402)
        Me.TabExt.Controls.Add(Me.Picture402)
        Me.TabExt.Controls.Add(Me.TextExt402)
        Me.TabExt.Controls.Add(Me.Bez403)
        Me.TabExt.Controls.Add(Me.Picture403)
        Me.TabExt.Controls.Add(Me.TextExt403)
        Me.TabExt.Controls.Add(Me.Bez404)
        Me.TabExt.Controls.Add(Me.TextExt404)
        Me.TabExt.Controls.Add(Me.Picture404)
        Me.TabExt.Controls.Add(Me.PanelExt)
        Me.TabExt.Location = New System.Drawing.Point(4, 24)
        Me.TabExt.Name = "TabExt"
        Me.TabExt.Size = New System.Drawing.Size(692, 465)
        Me.TabExt.TabIndex = 13
        Me.TabExt.Text = "Ext"
        '
        'RtfBox
        '
        Me.RtfBox.BackColor = System.Drawing.Color.Ivory
        Me.RtfBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RtfBox.ForeColor = System.Drawing.Color.Black
        Me.RtfBox.Location = New System.Drawing.Point(480, 377)
        Me.RtfBox.Name = "RtfBox"
        Me.RtfBox.ReadOnly = True
        Me.RtfBox.ShortcutsEnabled = False
        Me.RtfBox.Size = New System.Drawing.Size(84, 42)
        Me.RtfBox.TabIndex = 44
        Me.RtfBox.Text = ""
        Me.RtfBox.Visible = False
        '
        'TextExt401
        '
        Me.TextExt401.BackColor = System.Drawing.Color.Gainsboro
        Me.TextExt401.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextExt401.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextExt401.ForeColor = System.Drawing.Color.Black
        Me.TextExt401.FormattingEnabled = True
        Me.TextExt401.Location = New System.Drawing.Point(100, 159)
        Me.TextExt401.Name = "TextExt401"
        Me.TextExt401.Size = New System.Drawing.Size(514, 25)
        Me.TextExt401.TabIndex = 1
        '
        'But_Ext
        '
        Me.But_Ext.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Ext.BackgroundImage = My.Resources.Resources.dat_left_info16_full
        Me.But_Ext.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Ext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_Ext.FlatAppearance.BorderSize = 0
        Me.But_Ext.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Ext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Ext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Ext.ForeColor = System.Drawing.Color.Black
        Me.But_Ext.Location = New System.Drawing.Point(637, 21)
        Me.But_Ext.Name = "But_Ext"
        Me.But_Ext.Size = New System.Drawing.Size(32, 18)
        Me.But_Ext.TabIndex = 41
        Me.ToolTippN.SetToolTip(Me.But_Ext, "Informationen einblenden ...")
        Me.But_Ext.UseVisualStyleBackColor = False
        '
        'Bez400
        '
        Me.Bez400.AutoSize = True
        Me.Bez400.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez400.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez400.Location = New System.Drawing.Point(97, 73)
        Me.Bez400.Name = "Bez400"
        Me.Bez400.Size = New System.Drawing.Size(72, 13)
        Me.Bez400.TabIndex = 38
        Me.Bez400.Text = "PLZ ermitteln:"
        '
        'Picture400
        '
        Me.Picture400.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Picture400.Image = My.Resources.Resources.plz_16
        Me.Picture400.Location = New System.Drawing.Point(78, 92)
        Me.Picture400.Name = "Picture400"
        Me.Picture400.Size = New System.Drawing.Size(16, 16)
        Me.Picture400.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture400.TabIndex = 39
        Me.Picture400.TabStop = False
        '
        'TextExt400
        '
        Me.TextExt400.BackColor = System.Drawing.Color.Gainsboro
        Me.TextExt400.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextExt400.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextExt400.ForeColor = System.Drawing.Color.Black
        Me.TextExt400.Location = New System.Drawing.Point(100, 92)
        Me.TextExt400.MaxLength = 1000
        Me.TextExt400.Multiline = True
        Me.TextExt400.Name = "TextExt400"
        Me.TextExt400.Size = New System.Drawing.Size(514, 20)
        Me.TextExt400.TabIndex = 0
        Me.TextExt400.WordWrap = False
        '
        'Bez401
        '
        Me.Bez401.AutoSize = True
        Me.Bez401.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez401.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez401.Location = New System.Drawing.Point(97, 142)
        Me.Bez401.Name = "Bez401"
        Me.Bez401.Size = New System.Drawing.Size(133, 13)
        Me.Bez401.TabIndex = 16
        Me.Bez401.Text = "Adresse in Karte anzeigen:"
        '
        'Picture401
        '
        Me.Picture401.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Picture401.Image = My.Resources.Resources.google_16
        Me.Picture401.Location = New System.Drawing.Point(78, 161)
        Me.Picture401.Name = "Picture401"
        Me.Picture401.Size = New System.Drawing.Size(16, 16)
        Me.Picture401.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture401.TabIndex = 19
        Me.Picture401.TabStop = False
        '
        'Bez402
        '
        Me.Bez402.AutoSize = True
        Me.Bez402.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez402.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez402.Location = New System.Drawing.Point(97, 280)
        Me.Bez402.Name = "Bez402"
        Me.Bez402.Size = New System.Drawing.Size(289, 13)
        Me.Bez402.TabIndex = 17
        Me.Bez402.Text = "Mit Telefonnummer die Adresse ermitteln (Rückwärtssuche):"
        '
        'Picture402
        '
        Me.Picture402.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Picture402.Image = My.Resources.Resources.telefonc_16
        Me.Picture402.Location = New System.Drawing.Point(78, 299)
        Me.Picture402.Name = "Picture402"
        Me.Picture402.Size = New System.Drawing.Size(16, 16)
        Me.Picture402.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture402.TabIndex = 20
        Me.Picture402.TabStop = False
        '
        'TextExt402
        '
        Me.TextExt402.BackColor = System.Drawing.Color.Gainsboro
        Me.TextExt402.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextExt402.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextExt402.ForeColor = System.Drawing.Color.Black
        Me.TextExt402.Location = New System.Drawing.Point(100, 299)
        Me.TextExt402.MaxLength = 1000
        Me.TextExt402.Multiline = True
        Me.TextExt402.Name = "TextExt402"
        Me.TextExt402.Size = New System.Drawing.Size(514, 20)
        Me.TextExt402.TabIndex = 3
        Me.TextExt402.WordWrap = False
        '
        'Bez403
        '
        Me.Bez403.AutoSize = True
        Me.Bez403.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez403.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez403.Location = New System.Drawing.Point(97, 211)
        Me.Bez403.Name = "Bez403"
        Me.Bez403.Size = New System.Drawing.Size(200, 13)
        Me.Bez403.TabIndex = 21
        Me.Bez403.Text = "Mit Adresse die Telefonnummer ermitteln:"
        '
        'Picture403
        '
        Me.Picture403.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Picture403.Image = My.Resources.Resources.telefona_16
        Me.Picture403.Location = New System.Drawing.Point(78, 230)
        Me.Picture403.Name = "Picture403"
        Me.Picture403.Size = New System.Drawing.Size(16, 16)
        Me.Picture403.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture403.TabIndex = 23
        Me.Picture403.TabStop = False
        '
        'TextExt403
        '
        Me.TextExt403.BackColor = System.Drawing.Color.Gainsboro
        Me.TextExt403.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextExt403.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextExt403.ForeColor = System.Drawing.Color.Black
        Me.TextExt403.Location = New System.Drawing.Point(100, 230)
        Me.TextExt403.MaxLength = 1000
        Me.TextExt403.Multiline = True
        Me.TextExt403.Name = "TextExt403"
        Me.TextExt403.Size = New System.Drawing.Size(514, 20)
        Me.TextExt403.TabIndex = 2
        Me.TextExt403.WordWrap = False
        '
        'Bez404
        '
        Me.Bez404.AutoSize = True
        Me.Bez404.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez404.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez404.Location = New System.Drawing.Point(97, 350)
        Me.Bez404.Name = "Bez404"
        Me.Bez404.Size = New System.Drawing.Size(254, 13)
        Me.Bez404.TabIndex = 47
        Me.Bez404.Text = "Internetsuche mit markiertem Text (Anschrift) starten:"
        '
        'TextExt404
        '
        Me.TextExt404.BackColor = System.Drawing.Color.Gainsboro
        Me.TextExt404.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextExt404.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextExt404.ForeColor = System.Drawing.Color.Black
        Me.TextExt404.Location = New System.Drawing.Point(100, 368)
        Me.TextExt404.MaxLength = 1000
        Me.TextExt404.Multiline = True
        Me.TextExt404.Name = "TextExt404"
        Me.TextExt404.Size = New System.Drawing.Size(514, 20)
        Me.TextExt404.TabIndex = 4
        Me.TextExt404.WordWrap = False
        '
        'Picture404
        '
        Me.Picture404.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Picture404.Image = My.Resources.Resources.w_16
        Me.Picture404.Location = New System.Drawing.Point(78, 368)
        Me.Picture404.Name = "Picture404"
        Me.Picture404.Size = New System.Drawing.Size(16, 16)
        Me.Picture404.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture404.TabIndex = 48
        Me.Picture404.TabStop = False
        '
        'PanelExt
        '
        Me.PanelExt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelExt.Location = New System.Drawing.Point(32, 44)
        Me.PanelExt.Name = "PanelExt"
        Me.PanelExt.Size = New System.Drawing.Size(637, 406)
        Me.PanelExt.TabIndex = 43
        '
        'TabCal
        '
        Me.TabCal.Controls.Add(Me.CheckCalView)
        Me.TabCal.Controls.Add(Me.LabComboAnzDays)
        Me.TabCal.Controls.Add(Me.LabCalWidth)
        Me.TabCal.Controls.Add(Me.ComboCalWidth)
        Me.TabCal.Controls.Add(Me.CheckMoon)
        Me.TabCal.Controls.Add(Me.CheckGeb)
        Me.TabCal.Controls.Add(Me.ComboAnzDays)
        Me.TabCal.Controls.Add(Me.CheckMonatTagEnde)
        Me.TabCal.Controls.Add(Me.CheckFest)
        Me.TabCal.Controls.Add(Me.CheckTermin)
        Me.TabCal.Controls.Add(Me.CheckSym)
        Me.TabCal.Controls.Add(Me.ComboAnzHeute)
        Me.TabCal.Controls.Add(Me.Bez03)
        Me.TabCal.Controls.Add(Me.CalDateTime)
        Me.TabCal.Controls.Add(Me.CheckKW)
        Me.TabCal.Controls.Add(Me.CheckMonatTag)
        Me.TabCal.Controls.Add(Me.CheckUserStartDate)
        Me.TabCal.Controls.Add(Me.Bez02)
        Me.TabCal.Controls.Add(Me.CheckErster)
        Me.TabCal.Controls.Add(Me.Lab_Pic4)
        Me.TabCal.Controls.Add(Me.Lab_Pic2)
        Me.TabCal.Controls.Add(Me.CheckHeute)
        Me.TabCal.Controls.Add(Me.Bez01)
        Me.TabCal.Controls.Add(Me.Lab_Pic3)
        Me.TabCal.Controls.Add(Me.Lab_Unten)
        Me.TabCal.Location = New System.Drawing.Point(4, 24)
        Me.TabCal.Name = "TabCal"
        Me.TabCal.Size = New System.Drawing.Size(692, 465)
        Me.TabCal.TabIndex = 16
        Me.TabCal.Text = "Cal"
        Me.TabCal.UseVisualStyleBackColor = True
        '
        'CheckCalView
        '
        Me.CheckCalView.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckCalView.ForeColor = System.Drawing.Color.Black
        Me.CheckCalView.Location = New System.Drawing.Point(368, 358)
        Me.CheckCalView.Name = "CheckCalView"
        Me.CheckCalView.Size = New System.Drawing.Size(114, 17)
        Me.CheckCalView.TabIndex = 50
        Me.CheckCalView.Text = "&Kalender anzeigen"
        Me.ToolTippN.SetToolTip(Me.CheckCalView, "Zeigt den Kalender an oder blendet ihn aus.")
        Me.CheckCalView.UseVisualStyleBackColor = False
        '
        'LabComboAnzDays
        '
        Me.LabComboAnzDays.AutoSize = True
        Me.LabComboAnzDays.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabComboAnzDays.ForeColor = System.Drawing.Color.Black
        Me.LabComboAnzDays.Location = New System.Drawing.Point(55, 79)
        Me.LabComboAnzDays.Name = "LabComboAnzDays"
        Me.LabComboAnzDays.Size = New System.Drawing.Size(52, 13)
        Me.LabComboAnzDays.TabIndex = 82
        Me.LabComboAnzDays.Text = "Kalender:"
        '
        'LabCalWidth
        '
        Me.LabCalWidth.AutoSize = True
        Me.LabCalWidth.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabCalWidth.ForeColor = System.Drawing.Color.Black
        Me.LabCalWidth.Location = New System.Drawing.Point(188, 78)
        Me.LabCalWidth.Name = "LabCalWidth"
        Me.LabCalWidth.Size = New System.Drawing.Size(40, 13)
        Me.LabCalWidth.TabIndex = 81
        Me.LabCalWidth.Text = "Schrift:"
        '
        'ComboCalWidth
        '
        Me.ComboCalWidth.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboCalWidth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboCalWidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboCalWidth.ForeColor = System.Drawing.Color.Black
        Me.ComboCalWidth.FormattingEnabled = True
        Me.ComboCalWidth.Items.AddRange(New Object() {"Standard", "Maximal"})
        Me.ComboCalWidth.Location = New System.Drawing.Point(191, 95)
        Me.ComboCalWidth.Name = "ComboCalWidth"
        Me.ComboCalWidth.Size = New System.Drawing.Size(97, 23)
        Me.ComboCalWidth.TabIndex = 11
        Me.ComboCalWidth.Text = "Standard"
        '
        'CheckMoon
        '
        Me.CheckMoon.AutoSize = True
        Me.CheckMoon.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckMoon.Location = New System.Drawing.Point(368, 198)
        Me.CheckMoon.Name = "CheckMoon"
        Me.CheckMoon.Size = New System.Drawing.Size(88, 17)
        Me.CheckMoon.TabIndex = 45
        Me.CheckMoon.Text = "Mond&phasen"
        Me.CheckMoon.UseVisualStyleBackColor = False
        '
        'CheckGeb
        '
        Me.CheckGeb.AutoSize = True
        Me.CheckGeb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckGeb.Location = New System.Drawing.Point(368, 289)
        Me.CheckGeb.Name = "CheckGeb"
        Me.CheckGeb.Size = New System.Drawing.Size(84, 17)
        Me.CheckGeb.TabIndex = 62
        Me.CheckGeb.Text = "&Geburtstage"
        Me.CheckGeb.UseVisualStyleBackColor = False
        '
        'ComboAnzDays
        '
        Me.ComboAnzDays.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboAnzDays.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboAnzDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAnzDays.ForeColor = System.Drawing.Color.Black
        Me.ComboAnzDays.FormattingEnabled = True
        Me.ComboAnzDays.Items.AddRange(New Object() {"3 Monate", "6 Monate", "1 Jahr", "2 Jahre"})
        Me.ComboAnzDays.Location = New System.Drawing.Point(58, 95)
        Me.ComboAnzDays.Name = "ComboAnzDays"
        Me.ComboAnzDays.Size = New System.Drawing.Size(114, 23)
        Me.ComboAnzDays.TabIndex = 10
        Me.ComboAnzDays.Text = "3 Monate"
        '
        'CheckMonatTagEnde
        '
        Me.CheckMonatTagEnde.AutoSize = True
        Me.CheckMonatTagEnde.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckMonatTagEnde.Location = New System.Drawing.Point(368, 159)
        Me.CheckMonatTagEnde.Name = "CheckMonatTagEnde"
        Me.CheckMonatTagEnde.Size = New System.Drawing.Size(129, 17)
        Me.CheckMonatTagEnde.TabIndex = 44
        Me.CheckMonatTagEnde.Text = "Tage b&is Monatsende"
        Me.CheckMonatTagEnde.UseVisualStyleBackColor = False
        '
        'CheckFest
        '
        Me.CheckFest.AutoSize = True
        Me.CheckFest.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckFest.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckFest.Location = New System.Drawing.Point(368, 266)
        Me.CheckFest.Name = "CheckFest"
        Me.CheckFest.Size = New System.Drawing.Size(158, 17)
        Me.CheckFest.TabIndex = 61
        Me.CheckFest.Text = "&Feiertage und Informationen"
        Me.CheckFest.UseVisualStyleBackColor = False
        '
        'CheckTermin
        '
        Me.CheckTermin.AutoSize = True
        Me.CheckTermin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckTermin.Location = New System.Drawing.Point(368, 243)
        Me.CheckTermin.Name = "CheckTermin"
        Me.CheckTermin.Size = New System.Drawing.Size(64, 17)
        Me.CheckTermin.TabIndex = 60
        Me.CheckTermin.Text = "&Termine"
        Me.CheckTermin.UseVisualStyleBackColor = False
        '
        'CheckSym
        '
        Me.CheckSym.AutoSize = True
        Me.CheckSym.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckSym.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckSym.ForeColor = System.Drawing.Color.Black
        Me.CheckSym.Location = New System.Drawing.Point(368, 79)
        Me.CheckSym.Name = "CheckSym"
        Me.CheckSym.Size = New System.Drawing.Size(84, 17)
        Me.CheckSym.TabIndex = 41
        Me.CheckSym.Text = "&Symbolleiste"
        Me.CheckSym.UseVisualStyleBackColor = False
        '
        'ComboAnzHeute
        '
        Me.ComboAnzHeute.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboAnzHeute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboAnzHeute.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAnzHeute.ForeColor = System.Drawing.Color.Black
        Me.ComboAnzHeute.FormattingEnabled = True
        Me.ComboAnzHeute.Items.AddRange(New Object() {"0 Tage", "3 Tage", "7 Tage", "14 Tage", "21 Tage", "28 Tage"})
        Me.ComboAnzHeute.Location = New System.Drawing.Point(191, 178)
        Me.ComboAnzHeute.Name = "ComboAnzHeute"
        Me.ComboAnzHeute.Size = New System.Drawing.Size(97, 23)
        Me.ComboAnzHeute.TabIndex = 14
        Me.ComboAnzHeute.Text = "3 Tage"
        '
        'Bez03
        '
        Me.Bez03.AutoSize = True
        Me.Bez03.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez03.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez03.Location = New System.Drawing.Point(365, 55)
        Me.Bez03.Name = "Bez03"
        Me.Bez03.Size = New System.Drawing.Size(45, 13)
        Me.Bez03.TabIndex = 72
        Me.Bez03.Text = "Ansicht:"
        '
        'CalDateTime
        '
        Me.CalDateTime.CalendarForeColor = System.Drawing.Color.Black
        Me.CalDateTime.CalendarMonthBackground = System.Drawing.Color.WhiteSmoke
        Me.CalDateTime.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.CalDateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalDateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CalDateTime.Location = New System.Drawing.Point(191, 205)
        Me.CalDateTime.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.CalDateTime.Name = "CalDateTime"
        Me.CalDateTime.Size = New System.Drawing.Size(97, 22)
        Me.CalDateTime.TabIndex = 16
        '
        'CheckKW
        '
        Me.CheckKW.AutoSize = True
        Me.CheckKW.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckKW.Location = New System.Drawing.Point(368, 115)
        Me.CheckKW.Name = "CheckKW"
        Me.CheckKW.Size = New System.Drawing.Size(106, 17)
        Me.CheckKW.TabIndex = 42
        Me.CheckKW.Text = "&Kalenderwochen"
        Me.CheckKW.UseVisualStyleBackColor = False
        '
        'CheckMonatTag
        '
        Me.CheckMonatTag.AutoSize = True
        Me.CheckMonatTag.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckMonatTag.Location = New System.Drawing.Point(368, 137)
        Me.CheckMonatTag.Name = "CheckMonatTag"
        Me.CheckMonatTag.Size = New System.Drawing.Size(99, 17)
        Me.CheckMonatTag.TabIndex = 43
        Me.CheckMonatTag.Text = "T&ag und Monat"
        Me.CheckMonatTag.UseVisualStyleBackColor = False
        '
        'CheckUserStartDate
        '
        Me.CheckUserStartDate.AutoSize = True
        Me.CheckUserStartDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckUserStartDate.Location = New System.Drawing.Point(58, 205)
        Me.CheckUserStartDate.Name = "CheckUserStartDate"
        Me.CheckUserStartDate.Size = New System.Drawing.Size(64, 17)
        Me.CheckUserStartDate.TabIndex = 15
        Me.CheckUserStartDate.Text = "&Eigenes"
        Me.CheckUserStartDate.UseVisualStyleBackColor = False
        '
        'Bez02
        '
        Me.Bez02.AutoSize = True
        Me.Bez02.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez02.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez02.Location = New System.Drawing.Point(43, 135)
        Me.Bez02.Name = "Bez02"
        Me.Bez02.Size = New System.Drawing.Size(61, 13)
        Me.Bez02.TabIndex = 62
        Me.Bez02.Text = "Startdatum:"
        '
        'CheckErster
        '
        Me.CheckErster.AutoSize = True
        Me.CheckErster.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckErster.Location = New System.Drawing.Point(58, 160)
        Me.CheckErster.Name = "CheckErster"
        Me.CheckErster.Size = New System.Drawing.Size(94, 17)
        Me.CheckErster.TabIndex = 12
        Me.CheckErster.Text = "&Monatsanfang"
        Me.CheckErster.UseVisualStyleBackColor = False
        '
        'Lab_Pic4
        '
        Me.Lab_Pic4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Pic4.ForeColor = System.Drawing.Color.Gray
        Me.Lab_Pic4.Image = CType(resources.GetObject("Lab_Pic4.Image"), System.Drawing.Image)
        Me.Lab_Pic4.Location = New System.Drawing.Point(533, 289)
        Me.Lab_Pic4.Name = "Lab_Pic4"
        Me.Lab_Pic4.Size = New System.Drawing.Size(22, 18)
        Me.Lab_Pic4.TabIndex = 76
        Me.Lab_Pic4.Text = "G"
        Me.Lab_Pic4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Lab_Pic2
        '
        Me.Lab_Pic2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Pic2.ForeColor = System.Drawing.Color.Gray
        Me.Lab_Pic2.Image = CType(resources.GetObject("Lab_Pic2.Image"), System.Drawing.Image)
        Me.Lab_Pic2.Location = New System.Drawing.Point(533, 243)
        Me.Lab_Pic2.Name = "Lab_Pic2"
        Me.Lab_Pic2.Size = New System.Drawing.Size(22, 18)
        Me.Lab_Pic2.TabIndex = 74
        Me.Lab_Pic2.Text = "T"
        Me.Lab_Pic2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckHeute
        '
        Me.CheckHeute.AutoSize = True
        Me.CheckHeute.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckHeute.Location = New System.Drawing.Point(58, 182)
        Me.CheckHeute.Name = "CheckHeute"
        Me.CheckHeute.Size = New System.Drawing.Size(127, 17)
        Me.CheckHeute.TabIndex = 13
        Me.CheckHeute.Text = "&Heute und die letzten"
        Me.CheckHeute.UseVisualStyleBackColor = False
        '
        'Bez01
        '
        Me.Bez01.AutoSize = True
        Me.Bez01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez01.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez01.Location = New System.Drawing.Point(43, 55)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.Size = New System.Drawing.Size(39, 13)
        Me.Bez01.TabIndex = 69
        Me.Bez01.Text = "Größe:"
        '
        'Lab_Pic3
        '
        Me.Lab_Pic3.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Pic3.ForeColor = System.Drawing.Color.Gray
        Me.Lab_Pic3.Image = CType(resources.GetObject("Lab_Pic3.Image"), System.Drawing.Image)
        Me.Lab_Pic3.Location = New System.Drawing.Point(533, 266)
        Me.Lab_Pic3.Name = "Lab_Pic3"
        Me.Lab_Pic3.Size = New System.Drawing.Size(22, 18)
        Me.Lab_Pic3.TabIndex = 75
        Me.Lab_Pic3.Text = "F"
        Me.Lab_Pic3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Lab_Unten
        '
        Me.Lab_Unten.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Lab_Unten.Location = New System.Drawing.Point(32, 44)
        Me.Lab_Unten.Name = "Lab_Unten"
        Me.Lab_Unten.Size = New System.Drawing.Size(637, 406)
        Me.Lab_Unten.TabIndex = 79
        '
        'GruppenImages
        '
        Me.GruppenImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.GruppenImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.GruppenImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'But_OK
        '
        Me.But_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OK.BackColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.BorderSize = 0
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.ForeColor = System.Drawing.Color.Black
        Me.But_OK.Location = New System.Drawing.Point(653, 492)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(111, 26)
        Me.But_OK.TabIndex = 1
        Me.But_OK.Text = "&Übernehmen"
        Me.ToolTippN.SetToolTip(Me.But_OK, "Einstellungen übernehmen ...")
        Me.But_OK.UseVisualStyleBackColor = False
        Me.But_OK.Visible = False
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderSize = 0
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.ForeColor = System.Drawing.Color.Black
        Me.But_ESC.Location = New System.Drawing.Point(770, 492)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 2
        Me.But_ESC.Text = "A&bbrechen"
        Me.ToolTippN.SetToolTip(Me.But_ESC, "Ohne Änderung der Einstellungen fortfahren ...")
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'ToolTippN
        '
        Me.ToolTippN.AutoPopDelay = 10000
        Me.ToolTippN.InitialDelay = 500
        Me.ToolTippN.ReshowDelay = 100
        '
        'But_OK_Settings
        '
        Me.But_OK_Settings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OK_Settings.BackColor = System.Drawing.Color.Gainsboro
        Me.But_OK_Settings.FlatAppearance.BorderSize = 0
        Me.But_OK_Settings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK_Settings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK_Settings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK_Settings.ForeColor = System.Drawing.Color.Black
        Me.But_OK_Settings.Location = New System.Drawing.Point(420, 492)
        Me.But_OK_Settings.Name = "But_OK_Settings"
        Me.But_OK_Settings.Size = New System.Drawing.Size(193, 26)
        Me.But_OK_Settings.TabIndex = 3
        Me.But_OK_Settings.Text = "Übernehmen und speichern"
        Me.ToolTippN.SetToolTip(Me.But_OK_Settings, "Einstellungen werden übernommen und in einer Datei gespeichert," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die Sie einfach " &
        "wieder öffnen und übernehmen können ...")
        Me.But_OK_Settings.UseVisualStyleBackColor = False
        Me.But_OK_Settings.Visible = False
        '
        'Mad1
        '
        Me.Mad1.BackColor = System.Drawing.Color.Transparent
        Me.Mad1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad1.Location = New System.Drawing.Point(715, 50)
        Me.Mad1.Name = "Mad1"
        Me.Mad1.Size = New System.Drawing.Size(128, 20)
        Me.Mad1.TabIndex = 52
        Me.Mad1.Text = "Allgemein"
        Me.ToolTippN.SetToolTip(Me.Mad1, "Hier können Sie allgemeine Programmeinstellungen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vornehmen.")
        '
        'Mad2
        '
        Me.Mad2.BackColor = System.Drawing.Color.Transparent
        Me.Mad2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad2.Location = New System.Drawing.Point(715, 93)
        Me.Mad2.Name = "Mad2"
        Me.Mad2.Size = New System.Drawing.Size(128, 20)
        Me.Mad2.TabIndex = 53
        Me.Mad2.Text = "Ansicht"
        Me.ToolTippN.SetToolTip(Me.Mad2, "Hier können Sie das Aussehen und einige" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Funktionen des Pogramms anpassen.")
        '
        'Mad3
        '
        Me.Mad3.BackColor = System.Drawing.Color.Transparent
        Me.Mad3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad3.Location = New System.Drawing.Point(715, 136)
        Me.Mad3.Name = "Mad3"
        Me.Mad3.Size = New System.Drawing.Size(128, 20)
        Me.Mad3.TabIndex = 54
        Me.Mad3.Text = "Gruppenindex"
        Me.ToolTippN.SetToolTip(Me.Mad3, resources.GetString("Mad3.ToolTip"))
        '
        'Mad4
        '
        Me.Mad4.BackColor = System.Drawing.Color.Transparent
        Me.Mad4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad4.Location = New System.Drawing.Point(715, 179)
        Me.Mad4.Name = "Mad4"
        Me.Mad4.Size = New System.Drawing.Size(128, 20)
        Me.Mad4.TabIndex = 55
        Me.Mad4.Text = "Registerkarten"
        Me.ToolTippN.SetToolTip(Me.Mad4, resources.GetString("Mad4.ToolTip"))
        '
        'Mad5
        '
        Me.Mad5.BackColor = System.Drawing.Color.Transparent
        Me.Mad5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad5.Location = New System.Drawing.Point(715, 222)
        Me.Mad5.Name = "Mad5"
        Me.Mad5.Size = New System.Drawing.Size(128, 20)
        Me.Mad5.TabIndex = 56
        Me.Mad5.Text = "Zusatz"
        Me.ToolTippN.SetToolTip(Me.Mad5, "Hier können Sie die Bezeichnungen der " & Global.Microsoft.VisualBasic.ChrW(34) & "zusätzlichen" & Global.Microsoft.VisualBasic.ChrW(34) & " Datenfelder " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ändern und deren Pos" &
        "ition im Datenblatt bestimmen.")
        '
        'Mad6
        '
        Me.Mad6.BackColor = System.Drawing.Color.Transparent
        Me.Mad6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad6.Location = New System.Drawing.Point(715, 265)
        Me.Mad6.Name = "Mad6"
        Me.Mad6.Size = New System.Drawing.Size(128, 20)
        Me.Mad6.TabIndex = 57
        Me.Mad6.Text = "Sicherheit"
        Me.ToolTippN.SetToolTip(Me.Mad6, "Geben Sie hier ein Passwort ein, um den Zugriff auf die " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datenbank einzuschränken. Bei allen Si" &
        "cherheitsebenen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wird die Datenbank mit AES256 verschlüsselt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Mad7
        '
        Me.Mad7.BackColor = System.Drawing.Color.Transparent
        Me.Mad7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad7.Location = New System.Drawing.Point(715, 308)
        Me.Mad7.Name = "Mad7"
        Me.Mad7.Size = New System.Drawing.Size(128, 20)
        Me.Mad7.TabIndex = 58
        Me.Mad7.Text = "Backup"
        Me.ToolTippN.SetToolTip(Me.Mad7, "Hier können Sie die Einstellungen für das " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "automatische Backup festlegen.")
        '
        'Mad8
        '
        Me.Mad8.BackColor = System.Drawing.Color.Transparent
        Me.Mad8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad8.Location = New System.Drawing.Point(715, 351)
        Me.Mad8.Name = "Mad8"
        Me.Mad8.Size = New System.Drawing.Size(128, 20)
        Me.Mad8.TabIndex = 59
        Me.Mad8.Text = "Verlauf"
        Me.ToolTippN.SetToolTip(Me.Mad8, "Hier können Sie die Verlaufslisten der " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datenmaske bearbeiten. ")
        '
        'Mad9
        '
        Me.Mad9.BackColor = System.Drawing.Color.Transparent
        Me.Mad9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad9.Location = New System.Drawing.Point(715, 394)
        Me.Mad9.Name = "Mad9"
        Me.Mad9.Size = New System.Drawing.Size(128, 20)
        Me.Mad9.TabIndex = 60
        Me.Mad9.Text = "Extern"
        Me.ToolTippN.SetToolTip(Me.Mad9, "Hier können Sie die Adressen der externen Anbieter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ändern, wenn Sie bessere Alter" &
        "nativen gefunden haben." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bitte teilen Sie mir Ihre Alternative mit, so haben alle " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "was davon." & Global.Microsoft.VisualBasic.ChrW(13) &
        Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Mad10
        '
        Me.Mad10.BackColor = System.Drawing.Color.Transparent
        Me.Mad10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mad10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Mad10.Location = New System.Drawing.Point(714, 437)
        Me.Mad10.Name = "Mad10"
        Me.Mad10.Size = New System.Drawing.Size(128, 20)
        Me.Mad10.TabIndex = 76
        Me.Mad10.Text = "Kalender"
        Me.ToolTippN.SetToolTip(Me.Mad10, "Hier können Sie die Adressen der externen Anbieter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ändern, wenn Sie bessere Alter" &
        "nativen gefunden haben." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bitte teilen Sie mir Ihre Alternative mit, so haben alle " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "was davon." & Global.Microsoft.VisualBasic.ChrW(13) &
        Global.Microsoft.VisualBasic.ChrW(10))
        '
        'OpenDialog
        '
        Me.OpenDialog.FileName = "OpenFileDialog1"
        '
        'But_Standard
        '
        Me.But_Standard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.But_Standard.BackColor = System.Drawing.Color.Gainsboro
        Me.But_Standard.FlatAppearance.BorderSize = 0
        Me.But_Standard.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Standard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Standard.ForeColor = System.Drawing.Color.Black
        Me.But_Standard.Location = New System.Drawing.Point(12, 492)
        Me.But_Standard.Name = "But_Standard"
        Me.But_Standard.Size = New System.Drawing.Size(100, 26)
        Me.But_Standard.TabIndex = 4
        Me.But_Standard.Text = "&Standard"
        Me.But_Standard.UseVisualStyleBackColor = False
        Me.But_Standard.Visible = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(121, 492)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 51
        Me.LabCopyright.Text = "© software-site.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelT_White
        '
        Me.PanelT_White.Location = New System.Drawing.Point(0, -20)
        Me.PanelT_White.Name = "PanelT_White"
        Me.PanelT_White.Size = New System.Drawing.Size(700, 28)
        Me.PanelT_White.TabIndex = 61
        '
        'MadPoint20
        '
        Me.MadPoint20.Image = My.Resources.Resources.mad_20
        Me.MadPoint20.Location = New System.Drawing.Point(732, 9)
        Me.MadPoint20.Name = "MadPoint20"
        Me.MadPoint20.Size = New System.Drawing.Size(32, 20)
        Me.MadPoint20.TabIndex = 62
        '
        'LabF1
        '
        Me.LabF1.BackColor = System.Drawing.Color.Transparent
        Me.LabF1.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF1.Location = New System.Drawing.Point(849, 52)
        Me.LabF1.Name = "LabF1"
        Me.LabF1.Size = New System.Drawing.Size(19, 18)
        Me.LabF1.TabIndex = 63
        Me.LabF1.Text = "F1"
        Me.LabF1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabF2
        '
        Me.LabF2.BackColor = System.Drawing.Color.Transparent
        Me.LabF2.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF2.Location = New System.Drawing.Point(849, 93)
        Me.LabF2.Name = "LabF2"
        Me.LabF2.Size = New System.Drawing.Size(19, 20)
        Me.LabF2.TabIndex = 64
        Me.LabF2.Text = "F2"
        Me.LabF2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabF3
        '
        Me.LabF3.BackColor = System.Drawing.Color.Transparent
        Me.LabF3.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF3.Location = New System.Drawing.Point(849, 136)
        Me.LabF3.Name = "LabF3"
        Me.LabF3.Size = New System.Drawing.Size(19, 20)
        Me.LabF3.TabIndex = 65
        Me.LabF3.Text = "F3"
        Me.LabF3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabF4
        '
        Me.LabF4.BackColor = System.Drawing.Color.Transparent
        Me.LabF4.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF4.Location = New System.Drawing.Point(849, 179)
        Me.LabF4.Name = "LabF4"
        Me.LabF4.Size = New System.Drawing.Size(19, 20)
        Me.LabF4.TabIndex = 66
        Me.LabF4.Text = "F4"
        Me.LabF4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabF5
        '
        Me.LabF5.BackColor = System.Drawing.Color.Transparent
        Me.LabF5.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF5.Location = New System.Drawing.Point(849, 222)
        Me.LabF5.Name = "LabF5"
        Me.LabF5.Size = New System.Drawing.Size(19, 20)
        Me.LabF5.TabIndex = 67
        Me.LabF5.Text = "F5"
        Me.LabF5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabF6
        '
        Me.LabF6.BackColor = System.Drawing.Color.Transparent
        Me.LabF6.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF6.Location = New System.Drawing.Point(849, 265)
        Me.LabF6.Name = "LabF6"
        Me.LabF6.Size = New System.Drawing.Size(19, 20)
        Me.LabF6.TabIndex = 68
        Me.LabF6.Text = "F6"
        Me.LabF6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabF7
        '
        Me.LabF7.BackColor = System.Drawing.Color.Transparent
        Me.LabF7.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF7.Location = New System.Drawing.Point(849, 308)
        Me.LabF7.Name = "LabF7"
        Me.LabF7.Size = New System.Drawing.Size(19, 18)
        Me.LabF7.TabIndex = 69
        Me.LabF7.Text = "F7"
        Me.LabF7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabF8
        '
        Me.LabF8.BackColor = System.Drawing.Color.Transparent
        Me.LabF8.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF8.Location = New System.Drawing.Point(849, 349)
        Me.LabF8.Name = "LabF8"
        Me.LabF8.Size = New System.Drawing.Size(19, 20)
        Me.LabF8.TabIndex = 70
        Me.LabF8.Text = "F8"
        Me.LabF8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabF9
        '
        Me.LabF9.BackColor = System.Drawing.Color.Transparent
        Me.LabF9.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF9.Location = New System.Drawing.Point(849, 392)
        Me.LabF9.Name = "LabF9"
        Me.LabF9.Size = New System.Drawing.Size(19, 20)
        Me.LabF9.TabIndex = 71
        Me.LabF9.Text = "F9"
        Me.LabF9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuF
        '
        Me.MenuF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuF_Start})
        Me.MenuF.Location = New System.Drawing.Point(0, 0)
        Me.MenuF.Name = "MenuF"
        Me.MenuF.Size = New System.Drawing.Size(882, 24)
        Me.MenuF.TabIndex = 72
        Me.MenuF.Text = "MenuStrip1"
        Me.MenuF.Visible = False
        '
        'MenuF_Start
        '
        Me.MenuF_Start.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuF_F1, Me.MenuF_F2, Me.MenuF_F3, Me.MenuF_F4, Me.MenuF_F5, Me.MenuF_F6, Me.MenuF_F7, Me.MenuF_F8, Me.MenuF_F9, Me.MenuF_F10})
        Me.MenuF_Start.Name = "MenuF_Start"
        Me.MenuF_Start.Size = New System.Drawing.Size(56, 20)
        Me.MenuF_Start.Text = "Starten"
        '
        'MenuF_F1
        '
        Me.MenuF_F1.Name = "MenuF_F1"
        Me.MenuF_F1.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuF_F1.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F1.Text = "F1"
        '
        'MenuF_F2
        '
        Me.MenuF_F2.Name = "MenuF_F2"
        Me.MenuF_F2.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MenuF_F2.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F2.Text = "F2"
        '
        'MenuF_F3
        '
        Me.MenuF_F3.Name = "MenuF_F3"
        Me.MenuF_F3.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuF_F3.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F3.Text = "F3"
        '
        'MenuF_F4
        '
        Me.MenuF_F4.Name = "MenuF_F4"
        Me.MenuF_F4.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MenuF_F4.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F4.Text = "F4"
        '
        'MenuF_F5
        '
        Me.MenuF_F5.Name = "MenuF_F5"
        Me.MenuF_F5.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MenuF_F5.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F5.Text = "F5"
        '
        'MenuF_F6
        '
        Me.MenuF_F6.Name = "MenuF_F6"
        Me.MenuF_F6.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.MenuF_F6.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F6.Text = "F6"
        '
        'MenuF_F7
        '
        Me.MenuF_F7.Name = "MenuF_F7"
        Me.MenuF_F7.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.MenuF_F7.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F7.Text = "F7"
        '
        'MenuF_F8
        '
        Me.MenuF_F8.Name = "MenuF_F8"
        Me.MenuF_F8.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.MenuF_F8.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F8.Text = "F8"
        '
        'MenuF_F9
        '
        Me.MenuF_F9.Name = "MenuF_F9"
        Me.MenuF_F9.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.MenuF_F9.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F9.Text = "F9"
        '
        'MenuF_F10
        '
        Me.MenuF_F10.Name = "MenuF_F10"
        Me.MenuF_F10.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.MenuF_F10.Size = New System.Drawing.Size(117, 22)
        Me.MenuF_F10.Text = "F10"
        '
        'LabBottom
        '
        Me.LabBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabBottom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabBottom.ForeColor = System.Drawing.Color.Black
        Me.LabBottom.Location = New System.Drawing.Point(0, 480)
        Me.LabBottom.Name = "LabBottom"
        Me.LabBottom.Size = New System.Drawing.Size(882, 50)
        Me.LabBottom.TabIndex = 73
        '
        'LabTabAll
        '
        Me.LabTabAll.BackColor = System.Drawing.Color.CornflowerBlue
        Me.LabTabAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTabAll.ForeColor = System.Drawing.Color.White
        Me.LabTabAll.Location = New System.Drawing.Point(4, 30)
        Me.LabTabAll.Name = "LabTabAll"
        Me.LabTabAll.Size = New System.Drawing.Size(209, 34)
        Me.LabTabAll.TabIndex = 74
        Me.LabTabAll.Text = "Willkommen"
        '
        'PanelB_White
        '
        Me.PanelB_White.BackColor = System.Drawing.Color.White
        Me.PanelB_White.Location = New System.Drawing.Point(0, 495)
        Me.PanelB_White.Name = "PanelB_White"
        Me.PanelB_White.Size = New System.Drawing.Size(700, 14)
        Me.PanelB_White.TabIndex = 62
        '
        'PanelR_White
        '
        Me.PanelR_White.Location = New System.Drawing.Point(688, -20)
        Me.PanelR_White.Name = "PanelR_White"
        Me.PanelR_White.Size = New System.Drawing.Size(12, 499)
        Me.PanelR_White.TabIndex = 63
        '
        'MadPoint34
        '
        Me.MadPoint34.BackColor = System.Drawing.Color.Transparent
        Me.MadPoint34.Image = My.Resources.Resources.mad_21
        Me.MadPoint34.Location = New System.Drawing.Point(718, 9)
        Me.MadPoint34.Name = "MadPoint34"
        Me.MadPoint34.Size = New System.Drawing.Size(34, 34)
        Me.MadPoint34.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.MadPoint34.TabIndex = 75
        Me.MadPoint34.TabStop = False
        '
        'LabF10
        '
        Me.LabF10.BackColor = System.Drawing.Color.Transparent
        Me.LabF10.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabF10.Location = New System.Drawing.Point(841, 435)
        Me.LabF10.Name = "LabF10"
        Me.LabF10.Size = New System.Drawing.Size(27, 20)
        Me.LabF10.TabIndex = 77
        Me.LabF10.Text = "F10"
        Me.LabF10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LineMenu
        '
        Me.LineMenu.BackColor = System.Drawing.Color.Silver
        Me.LineMenu.Location = New System.Drawing.Point(706, 52)
        Me.LineMenu.Name = "LineMenu"
        Me.LineMenu.Size = New System.Drawing.Size(2, 406)
        Me.LineMenu.TabIndex = 78
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.But_ESC
        Me.ClientSize = New System.Drawing.Size(882, 530)
        Me.Controls.Add(Me.LineMenu)
        Me.Controls.Add(Me.LabF10)
        Me.Controls.Add(Me.Mad10)
        Me.Controls.Add(Me.MadPoint34)
        Me.Controls.Add(Me.LabTabAll)
        Me.Controls.Add(Me.PanelT_White)
        Me.Controls.Add(Me.PanelB_White)
        Me.Controls.Add(Me.PanelR_White)
        Me.Controls.Add(Me.But_Standard)
        Me.Controls.Add(Me.But_OK_Settings)
        Me.Controls.Add(Me.LabF9)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.LabF8)
        Me.Controls.Add(Me.LabF7)
        Me.Controls.Add(Me.LabF6)
        Me.Controls.Add(Me.LabF5)
        Me.Controls.Add(Me.LabF4)
        Me.Controls.Add(Me.LabF3)
        Me.Controls.Add(Me.LabF2)
        Me.Controls.Add(Me.LabF1)
        Me.Controls.Add(Me.Mad9)
        Me.Controls.Add(Me.Mad8)
        Me.Controls.Add(Me.Mad7)
        Me.Controls.Add(Me.Mad6)
        Me.Controls.Add(Me.Mad5)
        Me.Controls.Add(Me.Mad4)
        Me.Controls.Add(Me.Mad3)
        Me.Controls.Add(Me.Mad2)
        Me.Controls.Add(Me.Mad1)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.TabControl7)
        Me.Controls.Add(Me.MadPoint20)
        Me.Controls.Add(Me.LabBottom)
        Me.Controls.Add(Me.MenuF)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuF
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Einstellungen"
        Me.TabControl7.ResumeLayout(False)
        Me.TabDefault.ResumeLayout(False)
        Me.TabDefault.PerformLayout()
        Me.PanelOff.ResumeLayout(False)
        Me.PanelOff.PerformLayout()
        Me.TabView.ResumeLayout(False)
        Me.TabView.PerformLayout()
        CType(Me.SkinView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGrpI.ResumeLayout(False)
        Me.TabGrpI.PerformLayout()
        Me.Panel202.ResumeLayout(False)
        Me.TabReg.ResumeLayout(False)
        Me.TabReg.PerformLayout()
        Me.TabZA.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.PanelA.PerformLayout()
        CType(Me.PicAC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPass.ResumeLayout(False)
        Me.PicLengend.ResumeLayout(False)
        Me.PicLengend.PerformLayout()
        Me.Panel71.ResumeLayout(False)
        Me.Panel71.PerformLayout()
        CType(Me.PicSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabBkp.ResumeLayout(False)
        Me.TabBkp.PerformLayout()
        CType(Me.PicBkp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabList.ResumeLayout(False)
        Me.TabList.PerformLayout()
        Me.PanelInfo.ResumeLayout(False)
        Me.PanelInfo.PerformLayout()
        Me.TabExt.ResumeLayout(False)
        Me.TabExt.PerformLayout()
        CType(Me.Picture400, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture401, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture402, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture403, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture404, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCal.ResumeLayout(False)
        Me.TabCal.PerformLayout()
        Me.MenuF.ResumeLayout(False)
        Me.MenuF.PerformLayout()
        CType(Me.MadPoint34, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
