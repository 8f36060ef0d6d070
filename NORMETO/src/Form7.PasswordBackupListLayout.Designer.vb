Partial Class Form7
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        Me.Text54.Size = New System.Drawing.Size(168, 20)
        Me.Text54.TabIndex = 13
        Me.ToolTippN.SetToolTip(Me.Text54, "Bezeichnung für Datenfeld Nr.5")
        Me.Text54.WordWrap = False
        '
        'Text53
        '
        Me.Text53.BackColor = System.Drawing.Color.Gainsboro
        Me.Text53.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text53.ForeColor = System.Drawing.Color.Black
        Me.Text53.Location = New System.Drawing.Point(135, 215)
        Me.Text53.MaxLength = 200
        Me.Text53.Multiline = True
        Me.Text53.Name = "Text53"
        Me.Text53.Size = New System.Drawing.Size(168, 20)
        Me.Text53.TabIndex = 10
        Me.ToolTippN.SetToolTip(Me.Text53, "Bezeichnung für Datenfeld Nr.4")
        Me.Text53.WordWrap = False
        '
        'Text52
        '
        Me.Text52.BackColor = System.Drawing.Color.Gainsboro
        Me.Text52.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text52.ForeColor = System.Drawing.Color.Black
        Me.Text52.Location = New System.Drawing.Point(135, 187)
        Me.Text52.MaxLength = 200
        Me.Text52.Multiline = True
        Me.Text52.Name = "Text52"
        Me.Text52.Size = New System.Drawing.Size(168, 20)
        Me.Text52.TabIndex = 7
        Me.ToolTippN.SetToolTip(Me.Text52, "Bezeichnung für Datenfeld Nr.3")
        Me.Text52.WordWrap = False
        '
        'Text51
        '
        Me.Text51.BackColor = System.Drawing.Color.Gainsboro
        Me.Text51.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text51.ForeColor = System.Drawing.Color.Black
        Me.Text51.Location = New System.Drawing.Point(135, 133)
        Me.Text51.MaxLength = 200
        Me.Text51.Multiline = True
        Me.Text51.Name = "Text51"
        Me.Text51.Size = New System.Drawing.Size(168, 20)
        Me.Text51.TabIndex = 4
        Me.ToolTippN.SetToolTip(Me.Text51, "Bezeichnung für Datenfeld Nr.2")
        Me.Text51.WordWrap = False
        '
        'RegName1
        '
        Me.RegName1.BackColor = System.Drawing.Color.Gainsboro
        Me.RegName1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RegName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegName1.ForeColor = System.Drawing.Color.Black
        Me.RegName1.Location = New System.Drawing.Point(51, 28)
        Me.RegName1.MaxLength = 200
        Me.RegName1.Multiline = True
        Me.RegName1.Name = "RegName1"
        Me.RegName1.Size = New System.Drawing.Size(167, 20)
        Me.RegName1.TabIndex = 0
        Me.ToolTippN.SetToolTip(Me.RegName1, "Die Bezeichnung sollte sehr kurz sein.")
        Me.RegName1.WordWrap = False
        '
        'Text50
        '
        Me.Text50.BackColor = System.Drawing.Color.Gainsboro
        Me.Text50.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text50.ForeColor = System.Drawing.Color.Black
        Me.Text50.Location = New System.Drawing.Point(135, 105)
        Me.Text50.MaxLength = 200
        Me.Text50.Multiline = True
        Me.Text50.Name = "Text50"
        Me.Text50.Size = New System.Drawing.Size(168, 20)
        Me.Text50.TabIndex = 1
        Me.ToolTippN.SetToolTip(Me.Text50, "Bezeichnung für Datenfeld Nr.1")
        Me.Text50.WordWrap = False
        '
        'Bez56
        '
        Me.Bez56.AutoSize = True
        Me.Bez56.BackColor = System.Drawing.Color.Transparent
        Me.Bez56.ForeColor = System.Drawing.Color.Silver
        Me.Bez56.Location = New System.Drawing.Point(132, 167)
        Me.Bez56.Name = "Bez56"
        Me.Bez56.Size = New System.Drawing.Size(246, 13)
        Me.Bez56.TabIndex = 19
        Me.Bez56.Text = "(Datenfeld Nr.3 und 4 sinnvoll für Datumsangaben)"
        Me.ToolTippN.SetToolTip(Me.Bez56, "Datenfeld Nr.3 und 4 besitzen in der Datenmaske ein " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Datumssteuerelement mit dessen Hilfe Sie schnell" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ein Datum eintragen können.")
        '
        'Bez48
        '
        Me.Bez48.AutoSize = True
        Me.Bez48.BackColor = System.Drawing.Color.Transparent
        Me.Bez48.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez48.Location = New System.Drawing.Point(346, 78)
        Me.Bez48.Name = "Bez48"
        Me.Bez48.Size = New System.Drawing.Size(192, 13)
        Me.Bez48.TabIndex = 14
        Me.Bez48.Text = "Position des Datenfeldes im Datenblatt:"
        '
        'Bez49
        '
        Me.Bez49.AutoSize = True
        Me.Bez49.BackColor = System.Drawing.Color.Transparent
        Me.Bez49.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez49.Location = New System.Drawing.Point(101, 78)
        Me.Bez49.Name = "Bez49"
        Me.Bez49.Size = New System.Drawing.Size(157, 13)
        Me.Bez49.TabIndex = 11
        Me.Bez49.Text = "Ihre Bezeichnung für Datenfeld:"
        '
        'ComboPos6
        '
        Me.ComboPos6.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboPos6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPos6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPos6.ForeColor = System.Drawing.Color.Black
        Me.ComboPos6.FormattingEnabled = True
        Me.ComboPos6.Location = New System.Drawing.Point(349, 294)
        Me.ComboPos6.Name = "ComboPos6"
        Me.ComboPos6.Size = New System.Drawing.Size(53, 24)
        Me.ComboPos6.TabIndex = 17
        Me.ToolTippN.SetToolTip(Me.ComboPos6, "Position im Register vor oder nach Datenfeld festlegen ...")
        '
        'ComboFeld1
        '
        Me.ComboFeld1.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboFeld1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboFeld1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFeld1.ForeColor = System.Drawing.Color.Black
        Me.ComboFeld1.FormattingEnabled = True
        Me.ComboFeld1.Location = New System.Drawing.Point(402, 105)
        Me.ComboFeld1.Name = "ComboFeld1"
        Me.ComboFeld1.Size = New System.Drawing.Size(172, 24)
        Me.ComboFeld1.TabIndex = 3
        Me.ToolTippN.SetToolTip(Me.ComboFeld1, "Position im Register festlegen ...")
        '
        'ComboFeld2
        '
        Me.ComboFeld2.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboFeld2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboFeld2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFeld2.ForeColor = System.Drawing.Color.Black
        Me.ComboFeld2.FormattingEnabled = True
        Me.ComboFeld2.Location = New System.Drawing.Point(402, 133)
        Me.ComboFeld2.Name = "ComboFeld2"
        Me.ComboFeld2.Size = New System.Drawing.Size(172, 24)
        Me.ComboFeld2.TabIndex = 6
        Me.ToolTippN.SetToolTip(Me.ComboFeld2, "Position im Register festlegen ...")
        '
        'ComboFeld3
        '
        Me.ComboFeld3.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboFeld3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboFeld3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFeld3.ForeColor = System.Drawing.Color.Black
        Me.ComboFeld3.FormattingEnabled = True
        Me.ComboFeld3.Location = New System.Drawing.Point(402, 187)
        Me.ComboFeld3.Name = "ComboFeld3"
        Me.ComboFeld3.Size = New System.Drawing.Size(172, 24)
        Me.ComboFeld3.TabIndex = 9
        Me.ToolTippN.SetToolTip(Me.ComboFeld3, "Position im Register festlegen ...")
        '
        'CheckZusatz
        '
        Me.CheckZusatz.AutoSize = True
        Me.CheckZusatz.BackColor = System.Drawing.Color.Transparent
        Me.CheckZusatz.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckZusatz.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckZusatz.Location = New System.Drawing.Point(135, 327)
        Me.CheckZusatz.Name = "CheckZusatz"
        Me.CheckZusatz.Size = New System.Drawing.Size(335, 30)
        Me.CheckZusatz.TabIndex = 19
        Me.CheckZusatz.Text = "Bei Angabe einer Position können Sie Registerkarte im Datenblatt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ausblenden, um doppe" & _
    "lte Einträge zu verhindern. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CheckZusatz.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckZusatz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTippN.SetToolTip(Me.CheckZusatz, resources.GetString("CheckZusatz.ToolTip"))
        Me.CheckZusatz.UseVisualStyleBackColor = False
        '
        'ComboPos5
        '
        Me.ComboPos5.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboPos5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPos5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPos5.ForeColor = System.Drawing.Color.Black
        Me.ComboPos5.FormattingEnabled = True
        Me.ComboPos5.Location = New System.Drawing.Point(349, 266)
        Me.ComboPos5.Name = "ComboPos5"
        Me.ComboPos5.Size = New System.Drawing.Size(53, 24)
        Me.ComboPos5.TabIndex = 14
        Me.ToolTippN.SetToolTip(Me.ComboPos5, "Position im Register vor oder nach Datenfeld festlegen ...")
        '
        'ComboFeld4
        '
        Me.ComboFeld4.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboFeld4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboFeld4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFeld4.ForeColor = System.Drawing.Color.Black
        Me.ComboFeld4.FormattingEnabled = True
        Me.ComboFeld4.Location = New System.Drawing.Point(402, 215)
        Me.ComboFeld4.Name = "ComboFeld4"
        Me.ComboFeld4.Size = New System.Drawing.Size(172, 24)
        Me.ComboFeld4.TabIndex = 12
        Me.ToolTippN.SetToolTip(Me.ComboFeld4, "Position im Register festlegen ...")
        '
        'ComboFeld5
        '
        Me.ComboFeld5.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboFeld5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboFeld5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFeld5.ForeColor = System.Drawing.Color.Black
        Me.ComboFeld5.FormattingEnabled = True
        Me.ComboFeld5.Location = New System.Drawing.Point(402, 266)
        Me.ComboFeld5.Name = "ComboFeld5"
        Me.ComboFeld5.Size = New System.Drawing.Size(172, 24)
        Me.ComboFeld5.TabIndex = 15
        Me.ToolTippN.SetToolTip(Me.ComboFeld5, "Position im Register festlegen ...")
        '
        'ComboPos4
        '
        Me.ComboPos4.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboPos4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPos4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPos4.ForeColor = System.Drawing.Color.Black
        Me.ComboPos4.FormattingEnabled = True
        Me.ComboPos4.Location = New System.Drawing.Point(349, 215)
        Me.ComboPos4.Name = "ComboPos4"
        Me.ComboPos4.Size = New System.Drawing.Size(53, 24)
        Me.ComboPos4.TabIndex = 11
        Me.ToolTippN.SetToolTip(Me.ComboPos4, "Position im Register vor oder nach Datenfeld festlegen ...")
        '
        'ComboFeld6
        '
        Me.ComboFeld6.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboFeld6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboFeld6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFeld6.ForeColor = System.Drawing.Color.Black
        Me.ComboFeld6.FormattingEnabled = True
        Me.ComboFeld6.Location = New System.Drawing.Point(402, 294)
        Me.ComboFeld6.Name = "ComboFeld6"
        Me.ComboFeld6.Size = New System.Drawing.Size(172, 24)
        Me.ComboFeld6.TabIndex = 18
        Me.ToolTippN.SetToolTip(Me.ComboFeld6, "Position im Register festlegen ...")
        '
        'ComboPos1
        '
        Me.ComboPos1.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboPos1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPos1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPos1.ForeColor = System.Drawing.Color.Black
        Me.ComboPos1.FormattingEnabled = True
        Me.ComboPos1.Location = New System.Drawing.Point(349, 105)
        Me.ComboPos1.Name = "ComboPos1"
        Me.ComboPos1.Size = New System.Drawing.Size(53, 24)
        Me.ComboPos1.TabIndex = 2
        Me.ToolTippN.SetToolTip(Me.ComboPos1, "Position im Register vor oder nach Datenfeld festlegen ...")
        '
        'ComboPos2
        '
        Me.ComboPos2.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboPos2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPos2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPos2.ForeColor = System.Drawing.Color.Black
        Me.ComboPos2.FormattingEnabled = True
        Me.ComboPos2.Location = New System.Drawing.Point(349, 133)
        Me.ComboPos2.Name = "ComboPos2"
        Me.ComboPos2.Size = New System.Drawing.Size(53, 24)
        Me.ComboPos2.TabIndex = 5
        Me.ToolTippN.SetToolTip(Me.ComboPos2, "Position im Register vor oder nach Datenfeld festlegen ...")
        '
        'ComboPos3
        '
        Me.ComboPos3.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboPos3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPos3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPos3.ForeColor = System.Drawing.Color.Black
        Me.ComboPos3.FormattingEnabled = True
        Me.ComboPos3.Location = New System.Drawing.Point(349, 187)
        Me.ComboPos3.Name = "ComboPos3"
        Me.ComboPos3.Size = New System.Drawing.Size(53, 24)
        Me.ComboPos3.TabIndex = 8
        Me.ToolTippN.SetToolTip(Me.ComboPos3, "Position im Register vor oder nach Datenfeld festlegen ...")
        '
        'Ab6
        '
        Me.Ab6.BackColor = System.Drawing.Color.Gainsboro
        Me.Ab6.Location = New System.Drawing.Point(349, 294)
        Me.Ab6.Name = "Ab6"
        Me.Ab6.Size = New System.Drawing.Size(224, 24)
        Me.Ab6.TabIndex = 49
        '
        'Ab5
        '
        Me.Ab5.BackColor = System.Drawing.Color.Gainsboro
        Me.Ab5.Location = New System.Drawing.Point(349, 266)
        Me.Ab5.Name = "Ab5"
        Me.Ab5.Size = New System.Drawing.Size(224, 24)
        Me.Ab5.TabIndex = 48
        '
        'Ab4
        '
        Me.Ab4.BackColor = System.Drawing.Color.Gainsboro
        Me.Ab4.Location = New System.Drawing.Point(349, 215)
        Me.Ab4.Name = "Ab4"
        Me.Ab4.Size = New System.Drawing.Size(224, 24)
        Me.Ab4.TabIndex = 47
        '
        'Ab3
        '
        Me.Ab3.BackColor = System.Drawing.Color.Gainsboro
        Me.Ab3.Location = New System.Drawing.Point(349, 187)
        Me.Ab3.Name = "Ab3"
        Me.Ab3.Size = New System.Drawing.Size(224, 24)
        Me.Ab3.TabIndex = 46
        '
        'Ab2
        '
        Me.Ab2.BackColor = System.Drawing.Color.Gainsboro
        Me.Ab2.Location = New System.Drawing.Point(349, 133)
        Me.Ab2.Name = "Ab2"
        Me.Ab2.Size = New System.Drawing.Size(224, 24)
        Me.Ab2.TabIndex = 45
        '
        'Ab1
        '
        Me.Ab1.BackColor = System.Drawing.Color.Gainsboro
        Me.Ab1.Location = New System.Drawing.Point(349, 105)
        Me.Ab1.Name = "Ab1"
        Me.Ab1.Size = New System.Drawing.Size(224, 24)
        Me.Ab1.TabIndex = 44
        '
        'TabPass
        '
        Me.TabPass.BackColor = System.Drawing.Color.White
        Me.TabPass.Controls.Add(Me.PicLengend)
        Me.TabPass.Controls.Add(Me.But_Leg)
        Me.TabPass.Controls.Add(Me.Panel71)
        Me.TabPass.Location = New System.Drawing.Point(4, 24)
        Me.TabPass.Name = "TabPass"
        Me.TabPass.Size = New System.Drawing.Size(692, 465)
        Me.TabPass.TabIndex = 2
        Me.TabPass.Text = "Sic"
        '
        'PicLengend
        '
        Me.PicLengend.BackColor = System.Drawing.Color.Ivory
        Me.PicLengend.Controls.Add(Me.LabLeg5)
        Me.PicLengend.Controls.Add(Me.LabLeg0)
        Me.PicLengend.Controls.Add(Me.LabLegNR5)
        Me.PicLengend.Controls.Add(Me.LabLegNR4)
        Me.PicLengend.Controls.Add(Me.LabLegNR3)
        Me.PicLengend.Controls.Add(Me.LabLegNR2)
        Me.PicLengend.Controls.Add(Me.LabLegNR1)
        Me.PicLengend.Controls.Add(Me.LabLeg4)
        Me.PicLengend.Controls.Add(Me.LabLeg3)
        Me.PicLengend.Controls.Add(Me.LabLeg2)
        Me.PicLengend.Controls.Add(Me.LabLeg1)
        Me.PicLengend.Location = New System.Drawing.Point(280, 6)
        Me.PicLengend.Name = "PicLengend"
        Me.PicLengend.Size = New System.Drawing.Size(190, 104)
        Me.PicLengend.TabIndex = 23
        Me.PicLengend.Visible = False
        '
        'LabLeg5
        '
        Me.LabLeg5.Location = New System.Drawing.Point(54, 287)
        Me.LabLeg5.Name = "LabLeg5"
        Me.LabLeg5.Size = New System.Drawing.Size(483, 35)
        Me.LabLeg5.TabIndex = 14
        Me.LabLeg5.Text = "LabLeg5"
        '
        'LabLeg0
        '
        Me.LabLeg0.AutoSize = True
        Me.LabLeg0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLeg0.ForeColor = System.Drawing.Color.Black
        Me.LabLeg0.Location = New System.Drawing.Point(24, 17)
        Me.LabLeg0.Name = "LabLeg0"
        Me.LabLeg0.Size = New System.Drawing.Size(146, 20)
        Me.LabLeg0.TabIndex = 13
        Me.LabLeg0.Text = "Sicherheitsebenen:"
        '
        'LabLegNR5
        '
        Me.LabLegNR5.AutoSize = True
        Me.LabLegNR5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLegNR5.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabLegNR5.Location = New System.Drawing.Point(30, 287)
        Me.LabLegNR5.Name = "LabLegNR5"
        Me.LabLegNR5.Size = New System.Drawing.Size(18, 19)
        Me.LabLegNR5.TabIndex = 15
        Me.LabLegNR5.Text = "5"
        Me.LabLegNR5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabLegNR4
        '
        Me.LabLegNR4.AutoSize = True
        Me.LabLegNR4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLegNR4.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabLegNR4.Location = New System.Drawing.Point(30, 229)
        Me.LabLegNR4.Name = "LabLegNR4"
        Me.LabLegNR4.Size = New System.Drawing.Size(18, 19)
        Me.LabLegNR4.TabIndex = 12
        Me.LabLegNR4.Text = "4"
        Me.LabLegNR4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabLegNR3
        '
        Me.LabLegNR3.AutoSize = True
        Me.LabLegNR3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLegNR3.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabLegNR3.Location = New System.Drawing.Point(30, 171)
        Me.LabLegNR3.Name = "LabLegNR3"
        Me.LabLegNR3.Size = New System.Drawing.Size(18, 19)
        Me.LabLegNR3.TabIndex = 11
        Me.LabLegNR3.Text = "3"
        Me.LabLegNR3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabLegNR2
        '
        Me.LabLegNR2.AutoSize = True
        Me.LabLegNR2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLegNR2.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabLegNR2.Location = New System.Drawing.Point(30, 113)
        Me.LabLegNR2.Name = "LabLegNR2"
        Me.LabLegNR2.Size = New System.Drawing.Size(18, 19)
        Me.LabLegNR2.TabIndex = 10
        Me.LabLegNR2.Text = "2"
        Me.LabLegNR2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabLegNR1
        '
        Me.LabLegNR1.AutoSize = True
        Me.LabLegNR1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLegNR1.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabLegNR1.Location = New System.Drawing.Point(30, 55)
        Me.LabLegNR1.Name = "LabLegNR1"
        Me.LabLegNR1.Size = New System.Drawing.Size(18, 19)
        Me.LabLegNR1.TabIndex = 9
        Me.LabLegNR1.Text = "1"
        Me.LabLegNR1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabLeg4
        '
        Me.LabLeg4.Location = New System.Drawing.Point(54, 229)
        Me.LabLeg4.Name = "LabLeg4"
        Me.LabLeg4.Size = New System.Drawing.Size(483, 58)
        Me.LabLeg4.TabIndex = 7
        Me.LabLeg4.Text = "LabLeg4"
        '
        'LabLeg3
        '
        Me.LabLeg3.Location = New System.Drawing.Point(54, 171)
        Me.LabLeg3.Name = "LabLeg3"
        Me.LabLeg3.Size = New System.Drawing.Size(483, 35)
        Me.LabLeg3.TabIndex = 6
        Me.LabLeg3.Text = "LabLeg3"
        '
        'LabLeg2
        '
        Me.LabLeg2.Location = New System.Drawing.Point(51, 113)
        Me.LabLeg2.Name = "LabLeg2"
        Me.LabLeg2.Size = New System.Drawing.Size(483, 35)
        Me.LabLeg2.TabIndex = 5
        Me.LabLeg2.Text = "LabLeg2"
        '
        'LabLeg1
        '
        Me.LabLeg1.Location = New System.Drawing.Point(51, 55)
        Me.LabLeg1.Name = "LabLeg1"
        Me.LabLeg1.Size = New System.Drawing.Size(483, 35)
        Me.LabLeg1.TabIndex = 4
        Me.LabLeg1.Text = "LabLeg1"
        '
        'But_Leg
        '
        Me.But_Leg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Leg.BackgroundImage = My.Resources.Resources.dat_left_info16_full
        Me.But_Leg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Leg.FlatAppearance.BorderSize = 0
        Me.But_Leg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Leg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Leg.Location = New System.Drawing.Point(637, 21)
        Me.But_Leg.Name = "But_Leg"
        Me.But_Leg.Size = New System.Drawing.Size(32, 18)
        Me.But_Leg.TabIndex = 22
        Me.But_Leg.TabStop = False
        Me.ToolTippN.SetToolTip(Me.But_Leg, "Legende einblenden ...")
        Me.But_Leg.UseVisualStyleBackColor = False
        '
        'Panel71
        '
        Me.Panel71.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel71.Controls.Add(Me.BezSafe)
        Me.Panel71.Controls.Add(Me.CheckSafeAll)
        Me.Panel71.Controls.Add(Me.LabSafeStateColor)
        Me.Panel71.Controls.Add(Me.LabSaveLevel)
        Me.Panel71.Controls.Add(Me.Lab_ButUSB)
        Me.Panel71.Controls.Add(Me.But_USBFile)
        Me.Panel71.Controls.Add(Me.But_PassCopy)
        Me.Panel71.Controls.Add(Me.LabPass)
        Me.Panel71.Controls.Add(Me.But_PassGen)
        Me.Panel71.Controls.Add(Me.Bez73)
        Me.Panel71.Controls.Add(Me.Bez78)
        Me.Panel71.Controls.Add(Me.But_View)
        Me.Panel71.Controls.Add(Me.CheckWriteOff)
        Me.Panel71.Controls.Add(Me.Bez71)
        Me.Panel71.Controls.Add(Me.Text70)
        Me.Panel71.Controls.Add(Me.Text71)
        Me.Panel71.Controls.Add(Me.Bez70)
        Me.Panel71.Controls.Add(Me.But_USBDEL)
        Me.Panel71.Controls.Add(Me.PicSave)
        Me.Panel71.Controls.Add(Me.Bez72)
        Me.Panel71.Controls.Add(Me.LabBorder)
        Me.Panel71.Location = New System.Drawing.Point(32, 44)
        Me.Panel71.Name = "Panel71"
        Me.Panel71.Size = New System.Drawing.Size(637, 406)
        Me.Panel71.TabIndex = 21
        '
        'BezSafe
        '
        Me.BezSafe.Image = My.Resources.Resources.safe_16
        Me.BezSafe.Location = New System.Drawing.Point(72, 190)
        Me.BezSafe.Name = "BezSafe"
        Me.BezSafe.Size = New System.Drawing.Size(16, 16)
        Me.BezSafe.TabIndex = 54
        '
        'CheckSafeAll
        '
        Me.CheckSafeAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CheckSafeAll.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckSafeAll.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckSafeAll.Location = New System.Drawing.Point(97, 189)
        Me.CheckSafeAll.Name = "CheckSafeAll"
        Me.CheckSafeAll.Size = New System.Drawing.Size(381, 30)
        Me.CheckSafeAll.TabIndex = 8
        Me.CheckSafeAll.Text = "Die Logins unter allen Sicherheitsebenen nutzen (Sie sollten bei Aktivierung der E" & _
    "inzige sein, der Zugriff auf Ihren Rechner hat)"
        Me.CheckSafeAll.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTippN.SetToolTip(Me.CheckSafeAll, "Sicherheitsstufe 1 und 2 ist bei Nutzung " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der Logins empfohlen !!!")
        Me.CheckSafeAll.UseVisualStyleBackColor = True
        '
        'LabSafeStateColor
        '
        Me.LabSafeStateColor.BackColor = System.Drawing.Color.LemonChiffon
        Me.LabSafeStateColor.Location = New System.Drawing.Point(28, 382)
        Me.LabSafeStateColor.Name = "LabSafeStateColor"
        Me.LabSafeStateColor.Size = New System.Drawing.Size(574, 4)
        Me.LabSafeStateColor.TabIndex = 26
        '
        'LabSaveLevel
        '
        Me.LabSaveLevel.BackColor = System.Drawing.Color.Ivory
        Me.LabSaveLevel.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabSaveLevel.Font = New System.Drawing.Font("Arial", 38.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabSaveLevel.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.LabSaveLevel.Location = New System.Drawing.Point(494, 290)
        Me.LabSaveLevel.Name = "LabSaveLevel"
        Me.LabSaveLevel.Size = New System.Drawing.Size(107, 65)
        Me.LabSaveLevel.TabIndex = 21
        Me.LabSaveLevel.Text = "0"
        Me.LabSaveLevel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTippN.SetToolTip(Me.LabSaveLevel, "Die Sicherheitsebenen von 1-5 sind möglich." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Die Sicherheitsebene " & _
        "1 ist die höchste " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verschlüsselung der Datenbank." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Im Normalfall ist die " & _
        "Sicherheitsebene 5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vollkommen ausreichend.")
        '
        'Lab_ButUSB
        '
        Me.Lab_ButUSB.BackColor = System.Drawing.Color.LightGray
        Me.Lab_ButUSB.BackgroundImage = My.Resources.Resources.normeto_usb
        Me.Lab_ButUSB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Lab_ButUSB.FlatAppearance.BorderSize = 0
        Me.Lab_ButUSB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.Lab_ButUSB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lab_ButUSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_ButUSB.Location = New System.Drawing.Point(75, 113)
        Me.Lab_ButUSB.Name = "Lab_ButUSB"
        Me.Lab_ButUSB.Size = New System.Drawing.Size(35, 22)
        Me.Lab_ButUSB.TabIndex = 5
        Me.Lab_ButUSB.UseVisualStyleBackColor = False
        Me.Lab_ButUSB.Visible = False
        '
        'But_USBFile
        '
        Me.But_USBFile.BackColor = System.Drawing.Color.Gainsboro
        Me.But_USBFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.But_USBFile.FlatAppearance.BorderSize = 0
        Me.But_USBFile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_USBFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_USBFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_USBFile.ForeColor = System.Drawing.Color.Black
        Me.But_USBFile.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_USBFile.Location = New System.Drawing.Point(116, 113)
        Me.But_USBFile.Name = "But_USBFile"
        Me.But_USBFile.Size = New System.Drawing.Size(340, 24)
        Me.But_USBFile.TabIndex = 6
        Me.But_USBFile.Tag = """"""
        Me.But_USBFile.Text = "Neue &Schlüsseldatei erstellen und laden ..."
        Me.But_USBFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_USBFile.UseVisualStyleBackColor = False
        '
        'But_PassCopy
        '
        Me.But_PassCopy.BackColor = System.Drawing.Color.Gainsboro
        Me.But_PassCopy.FlatAppearance.BorderSize = 0
        Me.But_PassCopy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_PassCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_PassCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_PassCopy.ForeColor = System.Drawing.Color.Black
        Me.But_PassCopy.Image = My.Resources.Resources.copy_text_16
        Me.But_PassCopy.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.But_PassCopy.Location = New System.Drawing.Point(462, 74)
        Me.But_PassCopy.Name = "But_PassCopy"
        Me.But_PassCopy.Size = New System.Drawing.Size(35, 22)
        Me.But_PassCopy.TabIndex = 3
        Me.ToolTippN.SetToolTip(Me.But_PassCopy, "Passwort in die Zwischenablage kopieren ...")
        Me.But_PassCopy.UseVisualStyleBackColor = False
        '
        'LabPass
        '
        Me.LabPass.AutoSize = True
        Me.LabPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabPass.ForeColor = System.Drawing.Color.Red
        Me.LabPass.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabPass.Location = New System.Drawing.Point(75, 140)
        Me.LabPass.Name = "LabPass"
        Me.LabPass.Size = New System.Drawing.Size(381, 15)
        Me.LabPass.TabIndex = 25
        Me.LabPass.Text = "Bitte sichern Sie Ihr Passwort und eventuell auch Ihre Schlüsseldatei."
        Me.LabPass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabPass.Visible = False
        '
        'But_PassGen
        '
        Me.But_PassGen.BackColor = System.Drawing.Color.Gainsboro
        Me.But_PassGen.FlatAppearance.BorderSize = 0
        Me.But_PassGen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_PassGen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_PassGen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_PassGen.ForeColor = System.Drawing.Color.Black
        Me.But_PassGen.Image = My.Resources.Resources.passg_16
        Me.But_PassGen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.But_PassGen.Location = New System.Drawing.Point(518, 33)
        Me.But_PassGen.Name = "But_PassGen"
        Me.But_PassGen.Size = New System.Drawing.Size(84, 63)
        Me.But_PassGen.TabIndex = 4
        Me.But_PassGen.Text = "Passwort" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "erstellen"
        Me.But_PassGen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTippN.SetToolTip(Me.But_PassGen, "Passwort-Generator starten ...")
        Me.But_PassGen.UseVisualStyleBackColor = False
        '
        'Bez73
        '
        Me.Bez73.AutoSize = True
        Me.Bez73.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez73.Location = New System.Drawing.Point(25, 263)
        Me.Bez73.Name = "Bez73"
        Me.Bez73.Size = New System.Drawing.Size(90, 13)
        Me.Bez73.TabIndex = 21
        Me.Bez73.Text = "Sicherheitsstatus:"
        '
        'Bez78
        '
        Me.Bez78.AutoSize = True
        Me.Bez78.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez78.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez78.Location = New System.Drawing.Point(492, 263)
        Me.Bez78.Name = "Bez78"
        Me.Bez78.Size = New System.Drawing.Size(110, 13)
        Me.Bez78.TabIndex = 22
        Me.Bez78.Text = "Sicherheitsebene 1-5:"
        Me.ToolTippN.SetToolTip(Me.Bez78, "Die Sicherheitsebenen von 1-5 sind möglich." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Die Sicherheitsebene " & _
        "1 ist die höchste " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verschlüsselung der Datenbank." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Im Normalfall ist die " & _
        "Sicherheitsebene 5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "vollkommen ausreichend.")
        '
        'But_View
        '
        Me.But_View.BackColor = System.Drawing.Color.Gainsboro
        Me.But_View.BackgroundImage = My.Resources.Resources.auge1
        Me.But_View.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_View.FlatAppearance.BorderSize = 0
        Me.But_View.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_View.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_View.ForeColor = System.Drawing.Color.Black
        Me.But_View.Location = New System.Drawing.Point(462, 33)
        Me.But_View.Name = "But_View"
        Me.But_View.Size = New System.Drawing.Size(35, 22)
        Me.But_View.TabIndex = 2
        Me.ToolTippN.SetToolTip(Me.But_View, "Passwörter im Klartext anzeigen ...")
        Me.But_View.UseVisualStyleBackColor = False
        '
        'CheckWriteOff
        '
        Me.CheckWriteOff.AutoSize = True
        Me.CheckWriteOff.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckWriteOff.Location = New System.Drawing.Point(75, 114)
        Me.CheckWriteOff.Name = "CheckWriteOff"
        Me.CheckWriteOff.Size = New System.Drawing.Size(287, 17)
        Me.CheckWriteOff.TabIndex = 5
        Me.CheckWriteOff.Text = "&Schreibgeschütztes Öffnen ohne Passwort ermöglichen"
        Me.ToolTippN.SetToolTip(Me.CheckWriteOff, "Die Datenbank kann schreibgeschützt ohne Passwort " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "geladen werden. Es besteht dann " & _
        "nur ein Lesezugriff.")
        Me.CheckWriteOff.UseVisualStyleBackColor = True
        Me.CheckWriteOff.Visible = False
        '
        'Bez71
        '
        Me.Bez71.AutoSize = True
        Me.Bez71.ForeColor = System.Drawing.Color.Black
        Me.Bez71.Location = New System.Drawing.Point(72, 58)
        Me.Bez71.Name = "Bez71"
        Me.Bez71.Size = New System.Drawing.Size(151, 13)
        Me.Bez71.TabIndex = 13
        Me.Bez71.Text = "Passworteingabe wiederholen:"
        '
        'Text70
        '
        Me.Text70.BackColor = System.Drawing.Color.Gainsboro
        Me.Text70.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text70.ForeColor = System.Drawing.Color.Black
        Me.Text70.Location = New System.Drawing.Point(75, 33)
        Me.Text70.MaxLength = 256
        Me.Text70.Multiline = False
        Me.Text70.Name = "Text70"
        Me.Text70.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Text70.Size = New System.Drawing.Size(381, 20)
        Me.Text70.TabIndex = 0
        Me.Text70.WordWrap = False
        '
        'Text71
        '
        Me.Text71.BackColor = System.Drawing.Color.Gainsboro
        Me.Text71.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text71.ForeColor = System.Drawing.Color.Black
        Me.Text71.Location = New System.Drawing.Point(75, 74)
        Me.Text71.MaxLength = 256
        Me.Text71.Multiline = False
        Me.Text71.Name = "Text71"
        Me.Text71.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Text71.Size = New System.Drawing.Size(381, 20)
        Me.Text71.TabIndex = 1
        Me.Text71.WordWrap = False
        '
        'Bez70
        '
        Me.Bez70.AutoSize = True
        Me.Bez70.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez70.Location = New System.Drawing.Point(25, 17)
        Me.Bez70.Name = "Bez70"
        Me.Bez70.Size = New System.Drawing.Size(99, 13)
        Me.Bez70.TabIndex = 12
        Me.Bez70.Text = "Passwort festlegen:"
        '
        'But_USBDEL
        '
        Me.But_USBDEL.BackColor = System.Drawing.Color.Gainsboro
        Me.But_USBDEL.BackgroundImage = My.Resources.Resources.remove_16
        Me.But_USBDEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_USBDEL.FlatAppearance.BorderSize = 0
        Me.But_USBDEL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_USBDEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_USBDEL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_USBDEL.ForeColor = System.Drawing.Color.Black
        Me.But_USBDEL.Location = New System.Drawing.Point(462, 115)
        Me.But_USBDEL.Name = "But_USBDEL"
        Me.But_USBDEL.Size = New System.Drawing.Size(35, 22)
        Me.But_USBDEL.TabIndex = 7
        Me.ToolTippN.SetToolTip(Me.But_USBDEL, "Schlüsseldatei entfernen ...")
        Me.But_USBDEL.UseVisualStyleBackColor = False
        Me.But_USBDEL.Visible = False
        '
        'PicSave
        '
        Me.PicSave.Image = My.Resources.Resources.key
        Me.PicSave.Location = New System.Drawing.Point(28, 28)
        Me.PicSave.Name = "PicSave"
        Me.PicSave.Size = New System.Drawing.Size(38, 38)
        Me.PicSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicSave.TabIndex = 23
        Me.PicSave.TabStop = False
        '
        'Bez72
        '
        Me.Bez72.BackColor = System.Drawing.Color.Ivory
        Me.Bez72.Location = New System.Drawing.Point(40, 290)
        Me.Bez72.Name = "Bez72"
        Me.Bez72.Size = New System.Drawing.Size(398, 90)
        Me.Bez72.TabIndex = 18
        Me.Bez72.Text = "Schutz nicht aktiv!"
        '
        'LabBorder
        '
        Me.LabBorder.BackColor = System.Drawing.Color.Ivory
        Me.LabBorder.Location = New System.Drawing.Point(28, 282)
        Me.LabBorder.Name = "LabBorder"
        Me.LabBorder.Size = New System.Drawing.Size(574, 104)
        Me.LabBorder.TabIndex = 53
        '
        'TabBkp
        '
        Me.TabBkp.Controls.Add(Me.LabBkpInfo)
        Me.TabBkp.Controls.Add(Me.LabBackNO)
        Me.TabBkp.Controls.Add(Me.CheckBackNO)
        Me.TabBkp.Controls.Add(Me.LabNetBKPDrive)
        Me.TabBkp.Controls.Add(Me.But_ShowBackup)
        Me.TabBkp.Controls.Add(Me.ComboAnz)
        Me.TabBkp.Controls.Add(Me.Bez504)
        Me.TabBkp.Controls.Add(Me.Bez503)
        Me.TabBkp.Controls.Add(Me.Bez502)
        Me.TabBkp.Controls.Add(Me.TextBackup)
        Me.TabBkp.Controls.Add(Me.But_Dialog)
        Me.TabBkp.Controls.Add(Me.PicBkp)
        Me.TabBkp.Controls.Add(Me.Bez501)
        Me.TabBkp.Controls.Add(Me.ViewLab400)
        Me.TabBkp.Location = New System.Drawing.Point(4, 24)
        Me.TabBkp.Name = "TabBkp"
        Me.TabBkp.Size = New System.Drawing.Size(692, 465)
        Me.TabBkp.TabIndex = 14
        Me.TabBkp.Text = "Bac"
        Me.TabBkp.UseVisualStyleBackColor = True
        '
        'LabBkpInfo
        '
        Me.LabBkpInfo.AutoSize = True
        Me.LabBkpInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabBkpInfo.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabBkpInfo.ForeColor = System.Drawing.Color.Brown
        Me.LabBkpInfo.Location = New System.Drawing.Point(92, 298)
        Me.LabBkpInfo.Name = "LabBkpInfo"
        Me.LabBkpInfo.Size = New System.Drawing.Size(430, 30)
        Me.LabBkpInfo.TabIndex = 48
        Me.LabBkpInfo.Text = "Nur mit einem Backup können Sie alle Programmeinstellungen, den Kalender," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die Logins und Ihre Datenbank bei Pr" & _
    "oblemen wieder komplett herstellen!"
        '
        'LabBackNO
        '
        Me.LabBackNO.AutoSize = True
        Me.LabBackNO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabBackNO.ForeColor = System.Drawing.Color.Orange
        Me.LabBackNO.Location = New System.Drawing.Point(92, 368)
        Me.LabBackNO.Name = "LabBackNO"
        Me.LabBackNO.Size = New System.Drawing.Size(330, 13)
        Me.LabBackNO.TabIndex = 47
        Me.LabBackNO.Text = "Es werden keine Backups erstellt, da die Funktion deaktiviert wurde."
        Me.LabBackNO.Visible = False
        '
        'CheckBackNO
        '
        Me.CheckBackNO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBackNO.ForeColor = System.Drawing.Color.Black
        Me.CheckBackNO.Image = My.Resources.Resources.folder_bkpNO
        Me.CheckBackNO.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBackNO.Location = New System.Drawing.Point(95, 399)
        Me.CheckBackNO.Name = "CheckBackNO"
        Me.CheckBackNO.Size = New System.Drawing.Size(368, 21)
        Me.CheckBackNO.TabIndex = 4
        Me.CheckBackNO.Text = "&Backup deaktivieren"
        Me.CheckBackNO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBackNO.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTippN.SetToolTip(Me.CheckBackNO, "Das Deaktivieren der Backupfunktion löscht alle " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bereits erstellten Backups!")
        Me.CheckBackNO.UseVisualStyleBackColor = False
        '
        'LabNetBKPDrive
        '
        Me.LabNetBKPDrive.AutoSize = True
        Me.LabNetBKPDrive.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabNetBKPDrive.ForeColor = System.Drawing.Color.Orange
        Me.LabNetBKPDrive.Location = New System.Drawing.Point(93, 368)
        Me.LabNetBKPDrive.Name = "LabNetBKPDrive"
        Me.LabNetBKPDrive.Size = New System.Drawing.Size(483, 13)
        Me.LabNetBKPDrive.TabIndex = 46
        Me.LabNetBKPDrive.Text = "Sie sollten als Ziel kein Netzlaufwerk angeben, da sich die Verarbeitung der Backu" & _
    "ps stark verzögert."
        Me.LabNetBKPDrive.Visible = False
        '
        'But_ShowBackup
        '
        Me.But_ShowBackup.BackColor = System.Drawing.Color.Gainsboro
        Me.But_ShowBackup.FlatAppearance.BorderSize = 0
        Me.But_ShowBackup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ShowBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ShowBackup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_ShowBackup.Location = New System.Drawing.Point(96, 101)
        Me.But_ShowBackup.Name = "But_ShowBackup"
        Me.But_ShowBackup.Size = New System.Drawing.Size(100, 24)
        Me.But_ShowBackup.TabIndex = 2
        Me.But_ShowBackup.Text = "&Anzeigen"
        Me.ToolTippN.SetToolTip(Me.But_ShowBackup, "Backup-Ordner im Explorer anzeigen ...")
        Me.But_ShowBackup.UseVisualStyleBackColor = False
        '
        'ComboAnz
        '
        Me.ComboAnz.BackColor = System.Drawing.Color.White
        Me.ComboAnz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboAnz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAnz.ForeColor = System.Drawing.Color.Black
        Me.ComboAnz.FormattingEnabled = True
        Me.ComboAnz.Location = New System.Drawing.Point(568, 154)
        Me.ComboAnz.Name = "ComboAnz"
        Me.ComboAnz.Size = New System.Drawing.Size(68, 24)
        Me.ComboAnz.TabIndex = 3
        '
        'Bez504
        '
        Me.Bez504.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez504.Location = New System.Drawing.Point(92, 196)
        Me.Bez504.Name = "Bez504"
        Me.Bez504.Size = New System.Drawing.Size(372, 93)
        Me.Bez504.TabIndex = 45
        Me.Bez504.Text = resources.GetString("Bez504.Text")
        '
        'Bez503
        '
        Me.Bez503.AutoSize = True
        Me.Bez503.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez503.Location = New System.Drawing.Point(514, 157)
        Me.Bez503.Name = "Bez503"
        Me.Bez503.Size = New System.Drawing.Size(48, 13)
        Me.Bez503.TabIndex = 44
        Me.Bez503.Text = "Maximal:"
        '
        'Bez502
        '
        Me.Bez502.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez502.Location = New System.Drawing.Point(93, 157)
        Me.Bez502.Name = "Bez502"
        Me.Bez502.Size = New System.Drawing.Size(388, 39)
        Me.Bez502.TabIndex = 40
        Me.Bez502.Text = "Geben Sie an, wie viele Backups maximal behalten werden sollen. Ältere Backups wer" & _
    "den automatisch beim Anlegen eines neuen Backups gelöscht."
        '
        'TextBackup
        '
        Me.TextBackup.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBackup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBackup.ForeColor = System.Drawing.Color.Black
        Me.TextBackup.Location = New System.Drawing.Point(96, 73)
        Me.TextBackup.MaxLength = 500
        Me.TextBackup.Multiline = True
        Me.TextBackup.Name = "TextBackup"
        Me.TextBackup.ReadOnly = True
        Me.TextBackup.ShortcutsEnabled = False
        Me.TextBackup.Size = New System.Drawing.Size(540, 20)
        Me.TextBackup.TabIndex = 1
        Me.TextBackup.TabStop = False
        Me.TextBackup.WordWrap = False
        '
        'But_Dialog
        '
        Me.But_Dialog.BackColor = System.Drawing.Color.Gainsboro
        Me.But_Dialog.FlatAppearance.BorderSize = 0
        Me.But_Dialog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Dialog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Dialog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Dialog.Location = New System.Drawing.Point(536, 101)
        Me.But_Dialog.Name = "But_Dialog"
        Me.But_Dialog.Size = New System.Drawing.Size(100, 24)
        Me.But_Dialog.TabIndex = 0
        Me.But_Dialog.Text = "&Durchsuchen"
        Me.ToolTippN.SetToolTip(Me.But_Dialog, "Zielordner für Backup ändern ...")
        Me.But_Dialog.UseVisualStyleBackColor = False
        '
        'PicBkp
        '
        Me.PicBkp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PicBkp.Image = My.Resources.Resources.bkp_32
        Me.PicBkp.Location = New System.Drawing.Point(58, 67)
        Me.PicBkp.Name = "PicBkp"
        Me.PicBkp.Size = New System.Drawing.Size(32, 32)
        Me.PicBkp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBkp.TabIndex = 39
        Me.PicBkp.TabStop = False
        '
        'Bez501
        '
        Me.Bez501.AutoSize = True
        Me.Bez501.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez501.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez501.Location = New System.Drawing.Point(93, 57)
        Me.Bez501.Name = "Bez501"
        Me.Bez501.Size = New System.Drawing.Size(191, 13)
        Me.Bez501.TabIndex = 38
        Me.Bez501.Text = "Backups in folgendem Ordner ablegen:"
        '
        'ViewLab400
        '
        Me.ViewLab400.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ViewLab400.Location = New System.Drawing.Point(32, 44)
        Me.ViewLab400.Name = "ViewLab400"
        Me.ViewLab400.Size = New System.Drawing.Size(637, 406)
        Me.ViewLab400.TabIndex = 42
        '
        'TabList
        '
        Me.TabList.BackColor = System.Drawing.Color.White
        Me.TabList.Controls.Add(Me.PanelInfo)
        Me.TabList.Controls.Add(Me.LabMaxList)
        Me.TabList.Controls.Add(Me.But_Delete_All)
        Me.TabList.Controls.Add(Me.ComboB1)
        Me.TabList.Controls.Add(Me.Bez40)
        Me.TabList.Controls.Add(Me.TextEdit)
        Me.TabList.Controls.Add(Me.Bez41)
        Me.TabList.Controls.Add(Me.CheckMaske)
        Me.TabList.Controls.Add(Me.But_Save)
        Me.TabList.Controls.Add(Me.But_Add)
        Me.TabList.Controls.Add(Me.But_Delete)
        Me.TabList.Controls.Add(Me.ListBox1)
        Me.TabList.Controls.Add(Me.ViewLab40)
        Me.TabList.Location = New System.Drawing.Point(4, 24)
        Me.TabList.Name = "TabList"
        Me.TabList.Padding = New System.Windows.Forms.Padding(3)
        Me.TabList.Size = New System.Drawing.Size(692, 465)
        Me.TabList.TabIndex = 8
        Me.TabList.Text = "Ver"
        '
        'PanelInfo
        '
        Me.PanelInfo.Controls.Add(Me.BezInfo)
        Me.PanelInfo.Location = New System.Drawing.Point(523, 338)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(83, 65)
        Me.PanelInfo.TabIndex = 28
        Me.PanelInfo.Visible = False
        '
        'BezInfo
        '
        Me.BezInfo.AutoSize = True
        Me.BezInfo.ForeColor = System.Drawing.Color.Blue
        Me.BezInfo.Location = New System.Drawing.Point(122, 130)
        Me.BezInfo.Name = "BezInfo"
        Me.BezInfo.Size = New System.Drawing.Size(327, 78)
        Me.BezInfo.TabIndex = 28
        Me.BezInfo.Text = resources.GetString("BezInfo.Text")
        '
        'LabMaxList
        '
        Me.LabMaxList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabMaxList.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMaxList.ForeColor = System.Drawing.Color.Black
        Me.LabMaxList.Location = New System.Drawing.Point(65, 422)
        Me.LabMaxList.Name = "LabMaxList"
        Me.LabMaxList.Size = New System.Drawing.Size(277, 16)
        Me.LabMaxList.TabIndex = 31
        Me.LabMaxList.Text = "  "
        '
        'But_Delete_All
        '
        Me.But_Delete_All.BackColor = System.Drawing.Color.Gainsboro
        Me.But_Delete_All.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Delete_All.FlatAppearance.BorderSize = 0
        Me.But_Delete_All.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Delete_All.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Delete_All.ForeColor = System.Drawing.Color.Black
        Me.But_Delete_All.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_Delete_All.Location = New System.Drawing.Point(541, 179)
        Me.But_Delete_All.Name = "But_Delete_All"
        Me.But_Delete_All.Size = New System.Drawing.Size(102, 23)
        Me.But_Delete_All.TabIndex = 5
        Me.But_Delete_All.Text = "&Alle löschen"
        Me.But_Delete_All.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTippN.SetToolTip(Me.But_Delete_All, "Alle Einträge aus der Liste entfernen ...")
        Me.But_Delete_All.UseVisualStyleBackColor = False
        Me.But_Delete_All.Visible = False
        '
        'ComboB1
        '
        Me.ComboB1.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboB1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboB1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboB1.ForeColor = System.Drawing.Color.Black
        Me.ComboB1.FormattingEnabled = True
        Me.ComboB1.Location = New System.Drawing.Point(68, 71)
        Me.ComboB1.MaxDropDownItems = 12
        Me.ComboB1.Name = "ComboB1"
        Me.ComboB1.Size = New System.Drawing.Size(275, 23)
        Me.ComboB1.TabIndex = 0
        Me.ToolTippN.SetToolTip(Me.ComboB1, "Verlaufsliste für die Bearbeitung auswählen ...")
        '
        'Bez40
        '
        Me.Bez40.AutoSize = True
        Me.Bez40.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez40.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez40.Location = New System.Drawing.Point(48, 55)
        Me.Bez40.Name = "Bez40"
        Me.Bez40.Size = New System.Drawing.Size(109, 13)
        Me.Bez40.TabIndex = 18
        Me.Bez40.Text = "Auswahl Verlaufsliste:"
        '
        'TextEdit
        '
        Me.TextEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.TextEdit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit.ForeColor = System.Drawing.Color.Black
        Me.TextEdit.Location = New System.Drawing.Point(387, 71)
        Me.TextEdit.MaxLength = 500
        Me.TextEdit.Multiline = True
        Me.TextEdit.Name = "TextEdit"
        Me.TextEdit.Size = New System.Drawing.Size(256, 20)
        Me.TextEdit.TabIndex = 2
        Me.ToolTippN.SetToolTip(Me.TextEdit, "Ausgewählten Eintrag hinzufügen, ändern oder löschen ...")
        Me.TextEdit.WordWrap = False
        '
        'Bez41
        '
        Me.Bez41.AutoSize = True
        Me.Bez41.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez41.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez41.Location = New System.Drawing.Point(371, 55)
        Me.Bez41.Name = "Bez41"
        Me.Bez41.Size = New System.Drawing.Size(71, 13)
        Me.Bez41.TabIndex = 25
        Me.Bez41.Text = "Ihre Auswahl:"
        '
        'CheckMaske
        '
        Me.CheckMaske.AutoSize = True
        Me.CheckMaske.ForeColor = System.Drawing.Color.Black
        Me.CheckMaske.Location = New System.Drawing.Point(414, 20)
        Me.CheckMaske.Name = "CheckMaske"
        Me.CheckMaske.Size = New System.Drawing.Size(255, 17)
        Me.CheckMaske.TabIndex = 6
        Me.CheckMaske.Text = "Alle &Verlaufslisten der Datenmaske zurücksetzen"
        Me.ToolTippN.SetToolTip(Me.CheckMaske, "Alle Verlaufslisten in der Datenmaske werden zurückgesetzt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Die Auswahlliste ""Tags"" wird nicht zurückgesetzt.")
        Me.CheckMaske.UseVisualStyleBackColor = True
        '
        'But_Save
        '
        Me.But_Save.BackColor = System.Drawing.Color.Gainsboro
        Me.But_Save.Enabled = False
        Me.But_Save.FlatAppearance.BorderSize = 0
        Me.But_Save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Save.ForeColor = System.Drawing.Color.Black
        Me.But_Save.Image = My.Resources.Resources.file_edit
        Me.But_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_Save.Location = New System.Drawing.Point(387, 101)
        Me.But_Save.Name = "But_Save"
        Me.But_Save.Size = New System.Drawing.Size(102, 23)
        Me.But_Save.TabIndex = 2
        Me.But_Save.Text = "&Ändern"
        Me.But_Save.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTippN.SetToolTip(Me.But_Save, "Änderung ""Ihre Auswahl"" übernehmen ...")
        Me.But_Save.UseVisualStyleBackColor = False
        '
        'But_Add
        '
        Me.But_Add.BackColor = System.Drawing.Color.Gainsboro
        Me.But_Add.Enabled = False
        Me.But_Add.FlatAppearance.BorderSize = 0
        Me.But_Add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Add.ForeColor = System.Drawing.Color.Black
        Me.But_Add.Image = My.Resources.Resources.file_new
        Me.But_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_Add.Location = New System.Drawing.Point(541, 101)
        Me.But_Add.Name = "But_Add"
        Me.But_Add.Size = New System.Drawing.Size(102, 23)
        Me.But_Add.TabIndex = 3
        Me.But_Add.Text = "&Hinzufügen"
        Me.But_Add.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTippN.SetToolTip(Me.But_Add, """Ihre Auswahl"" als neuen Eintrag übernehmen ...")
        Me.But_Add.UseVisualStyleBackColor = False
        '
        'But_Delete
        '
        Me.But_Delete.BackColor = System.Drawing.Color.Gainsboro
        Me.But_Delete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Delete.Enabled = False
        Me.But_Delete.FlatAppearance.BorderSize = 0
        Me.But_Delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Delete.ForeColor = System.Drawing.Color.Black
        Me.But_Delete.Image = My.Resources.Resources.delete_16
        Me.But_Delete.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.But_Delete.Location = New System.Drawing.Point(541, 150)
        Me.But_Delete.Name = "But_Delete"
        Me.But_Delete.Size = New System.Drawing.Size(102, 23)
        Me.But_Delete.TabIndex = 4
        Me.But_Delete.Text = "&Löschen"
        Me.But_Delete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTippN.SetToolTip(Me.But_Delete, """Ihre Auswahl"" aus der Liste entfernen ...")
        Me.But_Delete.UseVisualStyleBackColor = False
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.ForeColor = System.Drawing.Color.Black
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(68, 101)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(275, 318)
        Me.ListBox1.TabIndex = 1
        Me.ToolTippN.SetToolTip(Me.ListBox1, "Einträge der Verlaufsliste ...")
        '
        'ViewLab40
        '
        Me.ViewLab40.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ViewLab40.Location = New System.Drawing.Point(32, 44)
        Me.ViewLab40.Name = "ViewLab40"
        Me.ViewLab40.Size = New System.Drawing.Size(637, 406)
        Me.ViewLab40.TabIndex = 30
        '
        'TabExt
        '
        Me.TabExt.BackColor = System.Drawing.Color.White
        Me.TabExt.Controls.Add(Me.RtfBox)
        Me.TabExt.Controls.Add(Me.TextExt401)
    End Sub
End Class
