Partial Class Form2
    Inherits System.Windows.Forms.Form
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.   
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.DateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(453, 140)
        Me.DateTimePicker2.MinDate = New Date(1770, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(131, 24)
        Me.DateTimePicker2.TabIndex = 4
        Me.ToolTippN.SetToolTip(Me.DateTimePicker2, "Dieses Datenfeld können Sie für " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "eine Datumsangabe verwenden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(z" & _
    ".B. ""Letzter Kontakt am:"").")
        '
        'Lab1
        '
        Me.Lab1.BackColor = System.Drawing.Color.White
        Me.Lab1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab1.ForeColor = System.Drawing.Color.Black
        Me.Lab1.Location = New System.Drawing.Point(120, 40)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(29, 26)
        Me.Lab1.TabIndex = 27
        Me.Lab1.Text = "1"
        Me.Lab1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab2
        '
        Me.Lab2.BackColor = System.Drawing.Color.White
        Me.Lab2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab2.ForeColor = System.Drawing.Color.Black
        Me.Lab2.Location = New System.Drawing.Point(120, 91)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(29, 26)
        Me.Lab2.TabIndex = 28
        Me.Lab2.Text = "2"
        Me.Lab2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab3
        '
        Me.Lab3.BackColor = System.Drawing.Color.White
        Me.Lab3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab3.ForeColor = System.Drawing.Color.Black
        Me.Lab3.Location = New System.Drawing.Point(121, 142)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(29, 26)
        Me.Lab3.TabIndex = 29
        Me.Lab3.Text = "3"
        Me.Lab3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab4
        '
        Me.Lab4.BackColor = System.Drawing.Color.White
        Me.Lab4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lab4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab4.ForeColor = System.Drawing.Color.Black
        Me.Lab4.Location = New System.Drawing.Point(121, 193)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Size = New System.Drawing.Size(29, 26)
        Me.Lab4.TabIndex = 30
        Me.Lab4.Text = "4"
        Me.Lab4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab5
        '
        Me.Lab5.BackColor = System.Drawing.Color.White
        Me.Lab5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lab5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab5.ForeColor = System.Drawing.Color.Black
        Me.Lab5.Location = New System.Drawing.Point(121, 244)
        Me.Lab5.Name = "Lab5"
        Me.Lab5.Size = New System.Drawing.Size(29, 26)
        Me.Lab5.TabIndex = 31
        Me.Lab5.Text = "5"
        Me.Lab5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab6
        '
        Me.Lab6.BackColor = System.Drawing.Color.White
        Me.Lab6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lab6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab6.ForeColor = System.Drawing.Color.Black
        Me.Lab6.Location = New System.Drawing.Point(121, 295)
        Me.Lab6.Name = "Lab6"
        Me.Lab6.Size = New System.Drawing.Size(29, 26)
        Me.Lab6.TabIndex = 32
        Me.Lab6.Text = "6"
        Me.Lab6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelUser1
        '
        Me.LabelUser1.AutoSize = True
        Me.LabelUser1.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser1.Location = New System.Drawing.Point(100, 22)
        Me.LabelUser1.Name = "LabelUser1"
        Me.LabelUser1.Size = New System.Drawing.Size(89, 15)
        Me.LabelUser1.TabIndex = 20
        Me.LabelUser1.Text = "Datenfeld Nr.1:"
        '
        'LabelUser2
        '
        Me.LabelUser2.AutoSize = True
        Me.LabelUser2.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser2.Location = New System.Drawing.Point(100, 73)
        Me.LabelUser2.Name = "LabelUser2"
        Me.LabelUser2.Size = New System.Drawing.Size(89, 15)
        Me.LabelUser2.TabIndex = 21
        Me.LabelUser2.Text = "Datenfeld Nr.2:"
        '
        'LabelUser3
        '
        Me.LabelUser3.AutoSize = True
        Me.LabelUser3.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser3.Location = New System.Drawing.Point(100, 124)
        Me.LabelUser3.Name = "LabelUser3"
        Me.LabelUser3.Size = New System.Drawing.Size(89, 15)
        Me.LabelUser3.TabIndex = 22
        Me.LabelUser3.Text = "Datenfeld Nr.3:"
        '
        'LabelUser4
        '
        Me.LabelUser4.AutoSize = True
        Me.LabelUser4.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser4.Location = New System.Drawing.Point(100, 175)
        Me.LabelUser4.Name = "LabelUser4"
        Me.LabelUser4.Size = New System.Drawing.Size(89, 15)
        Me.LabelUser4.TabIndex = 23
        Me.LabelUser4.Text = "Datenfeld Nr.4:"
        '
        'LabelUser5
        '
        Me.LabelUser5.AutoSize = True
        Me.LabelUser5.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser5.Location = New System.Drawing.Point(100, 226)
        Me.LabelUser5.Name = "LabelUser5"
        Me.LabelUser5.Size = New System.Drawing.Size(89, 15)
        Me.LabelUser5.TabIndex = 24
        Me.LabelUser5.Text = "Datenfeld Nr.5:"
        '
        'LabelUser6
        '
        Me.LabelUser6.AutoSize = True
        Me.LabelUser6.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser6.Location = New System.Drawing.Point(100, 277)
        Me.LabelUser6.Name = "LabelUser6"
        Me.LabelUser6.Size = New System.Drawing.Size(89, 15)
        Me.LabelUser6.TabIndex = 26
        Me.LabelUser6.Text = "Datenfeld Nr.6:"
        '
        'EditText3
        '
        Me.EditText3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditText3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EditText3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EditText3.ContextMenuStrip = Me.ContextC
        Me.EditText3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditText3.ForeColor = System.Drawing.Color.Black
        Me.EditText3.Location = New System.Drawing.Point(155, 142)
        Me.EditText3.MaxLength = 1000
        Me.EditText3.Multiline = True
        Me.EditText3.Name = "EditText3"
        Me.EditText3.ShortcutsEnabled = False
        Me.EditText3.Size = New System.Drawing.Size(292, 20)
        Me.EditText3.TabIndex = 3
        Me.EditText3.WordWrap = False
        '
        'EditText4
        '
        Me.EditText4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditText4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EditText4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EditText4.ContextMenuStrip = Me.ContextC
        Me.EditText4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditText4.ForeColor = System.Drawing.Color.Black
        Me.EditText4.Location = New System.Drawing.Point(155, 193)
        Me.EditText4.MaxLength = 1000
        Me.EditText4.Multiline = True
        Me.EditText4.Name = "EditText4"
        Me.EditText4.ShortcutsEnabled = False
        Me.EditText4.Size = New System.Drawing.Size(292, 20)
        Me.EditText4.TabIndex = 6
        Me.EditText4.WordWrap = False
        '
        'EditText5
        '
        Me.EditText5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditText5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EditText5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EditText5.ContextMenuStrip = Me.ContextC
        Me.EditText5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditText5.ForeColor = System.Drawing.Color.Black
        Me.EditText5.Location = New System.Drawing.Point(156, 244)
        Me.EditText5.MaxLength = 1000
        Me.EditText5.Multiline = True
        Me.EditText5.Name = "EditText5"
        Me.EditText5.ShortcutsEnabled = False
        Me.EditText5.Size = New System.Drawing.Size(509, 20)
        Me.EditText5.TabIndex = 9
        Me.EditText5.WordWrap = False
        '
        'EditText6
        '
        Me.EditText6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.EditText6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EditText6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EditText6.ContextMenuStrip = Me.ContextC
        Me.EditText6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditText6.ForeColor = System.Drawing.Color.Black
        Me.EditText6.Location = New System.Drawing.Point(155, 295)
        Me.EditText6.MaxLength = 1000
        Me.EditText6.Multiline = True
        Me.EditText6.Name = "EditText6"
        Me.EditText6.ShortcutsEnabled = False
        Me.EditText6.Size = New System.Drawing.Size(509, 20)
        Me.EditText6.TabIndex = 10
        Me.EditText6.WordWrap = False
        '
        'Lab_ZA
        '
        Me.Lab_ZA.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_ZA.Location = New System.Drawing.Point(117, 12)
        Me.Lab_ZA.Name = "Lab_ZA"
        Me.Lab_ZA.Size = New System.Drawing.Size(27, 10)
        Me.Lab_ZA.TabIndex = 41
        Me.Lab_ZA.Visible = False
        '
        'TabZB
        '
        Me.TabZB.BackColor = System.Drawing.Color.White
        Me.TabZB.Controls.Add(Me.PicZB)
        Me.TabZB.Controls.Add(Me.Label1)
        Me.TabZB.Controls.Add(Me.Label2)
        Me.TabZB.Controls.Add(Me.Label3)
        Me.TabZB.Controls.Add(Me.Label4)
        Me.TabZB.Controls.Add(Me.Label5)
        Me.TabZB.Controls.Add(Me.Label6)
        Me.TabZB.Controls.Add(Me.LabelUser7)
        Me.TabZB.Controls.Add(Me.LabelUser8)
        Me.TabZB.Controls.Add(Me.LabelUser9)
        Me.TabZB.Controls.Add(Me.LabelUser10)
        Me.TabZB.Controls.Add(Me.LabelUser11)
        Me.TabZB.Controls.Add(Me.LabelUser12)
        Me.TabZB.Controls.Add(Me.Text80)
        Me.TabZB.Controls.Add(Me.Text81)
        Me.TabZB.Controls.Add(Me.Text82)
        Me.TabZB.Controls.Add(Me.Text83)
        Me.TabZB.Controls.Add(Me.Text84)
        Me.TabZB.Controls.Add(Me.Text85)
        Me.TabZB.Controls.Add(Me.Lab_ZB)
        Me.TabZB.ImageIndex = 7
        Me.TabZB.Location = New System.Drawing.Point(4, 23)
        Me.TabZB.Name = "TabZB"
        Me.TabZB.Padding = New System.Windows.Forms.Padding(3)
        Me.TabZB.Size = New System.Drawing.Size(726, 399)
        Me.TabZB.TabIndex = 10
        Me.TabZB.Text = "Zusatz-B"
        '
        'PicZB
        '
        Me.PicZB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PicZB.Image = My.Resources.Resources.zb
        Me.PicZB.Location = New System.Drawing.Point(29, 22)
        Me.PicZB.Name = "PicZB"
        Me.PicZB.Size = New System.Drawing.Size(64, 302)
        Me.PicZB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicZB.TabIndex = 57
        Me.PicZB.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(120, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 26)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "7"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(120, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 26)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "8"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(120, 142)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 26)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "9"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(120, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 26)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "10"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(120, 244)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 26)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "11"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(120, 295)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 26)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "12"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelUser7
        '
        Me.LabelUser7.AutoSize = True
        Me.LabelUser7.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser7.Location = New System.Drawing.Point(100, 22)
        Me.LabelUser7.Name = "LabelUser7"
        Me.LabelUser7.Size = New System.Drawing.Size(89, 15)
        Me.LabelUser7.TabIndex = 40
        Me.LabelUser7.Text = "Datenfeld Nr.7:"
        '
        'LabelUser8
        '
        Me.LabelUser8.AutoSize = True
        Me.LabelUser8.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser8.Location = New System.Drawing.Point(100, 73)
        Me.LabelUser8.Name = "LabelUser8"
        Me.LabelUser8.Size = New System.Drawing.Size(89, 15)
        Me.LabelUser8.TabIndex = 41
        Me.LabelUser8.Text = "Datenfeld Nr.8:"
        '
        'LabelUser9
        '
        Me.LabelUser9.AutoSize = True
        Me.LabelUser9.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser9.Location = New System.Drawing.Point(100, 124)
        Me.LabelUser9.Name = "LabelUser9"
        Me.LabelUser9.Size = New System.Drawing.Size(89, 15)
        Me.LabelUser9.TabIndex = 42
        Me.LabelUser9.Text = "Datenfeld Nr.9:"
        '
        'LabelUser10
        '
        Me.LabelUser10.AutoSize = True
        Me.LabelUser10.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser10.Location = New System.Drawing.Point(100, 175)
        Me.LabelUser10.Name = "LabelUser10"
        Me.LabelUser10.Size = New System.Drawing.Size(96, 15)
        Me.LabelUser10.TabIndex = 43
        Me.LabelUser10.Text = "Datenfeld Nr.10:"
        '
        'LabelUser11
        '
        Me.LabelUser11.AutoSize = True
        Me.LabelUser11.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser11.Location = New System.Drawing.Point(100, 226)
        Me.LabelUser11.Name = "LabelUser11"
        Me.LabelUser11.Size = New System.Drawing.Size(96, 15)
        Me.LabelUser11.TabIndex = 44
        Me.LabelUser11.Text = "Datenfeld Nr.11:"
        '
        'LabelUser12
        '
        Me.LabelUser12.AutoSize = True
        Me.LabelUser12.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser12.Location = New System.Drawing.Point(100, 277)
        Me.LabelUser12.Name = "LabelUser12"
        Me.LabelUser12.Size = New System.Drawing.Size(96, 15)
        Me.LabelUser12.TabIndex = 45
        Me.LabelUser12.Text = "Datenfeld Nr.12:"
        '
        'Text80
        '
        Me.Text80.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text80.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text80.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text80.ContextMenuStrip = Me.ContextC
        Me.Text80.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text80.ForeColor = System.Drawing.Color.Black
        Me.Text80.Location = New System.Drawing.Point(155, 40)
        Me.Text80.MaxLength = 1000
        Me.Text80.Multiline = True
        Me.Text80.Name = "Text80"
        Me.Text80.ShortcutsEnabled = False
        Me.Text80.Size = New System.Drawing.Size(509, 20)
        Me.Text80.TabIndex = 0
        Me.Text80.WordWrap = False
        '
        'Text81
        '
        Me.Text81.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text81.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text81.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text81.ContextMenuStrip = Me.ContextC
        Me.Text81.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text81.ForeColor = System.Drawing.Color.Black
        Me.Text81.Location = New System.Drawing.Point(155, 91)
        Me.Text81.MaxLength = 1000
        Me.Text81.Multiline = True
        Me.Text81.Name = "Text81"
        Me.Text81.ShortcutsEnabled = False
        Me.Text81.Size = New System.Drawing.Size(509, 20)
        Me.Text81.TabIndex = 1
        Me.Text81.WordWrap = False
        '
        'Text82
        '
        Me.Text82.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text82.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text82.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text82.ContextMenuStrip = Me.ContextC
        Me.Text82.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text82.ForeColor = System.Drawing.Color.Black
        Me.Text82.Location = New System.Drawing.Point(155, 142)
        Me.Text82.MaxLength = 1000
        Me.Text82.Multiline = True
        Me.Text82.Name = "Text82"
        Me.Text82.ShortcutsEnabled = False
        Me.Text82.Size = New System.Drawing.Size(357, 20)
        Me.Text82.TabIndex = 2
        Me.Text82.WordWrap = False
        '
        'Text83
        '
        Me.Text83.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text83.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text83.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text83.ContextMenuStrip = Me.ContextC
        Me.Text83.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text83.ForeColor = System.Drawing.Color.Black
        Me.Text83.Location = New System.Drawing.Point(155, 193)
        Me.Text83.MaxLength = 1000
        Me.Text83.Multiline = True
        Me.Text83.Name = "Text83"
        Me.Text83.ShortcutsEnabled = False
        Me.Text83.Size = New System.Drawing.Size(357, 20)
        Me.Text83.TabIndex = 3
        Me.Text83.WordWrap = False
        '
        'Text84
        '
        Me.Text84.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text84.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text84.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text84.ContextMenuStrip = Me.ContextC
        Me.Text84.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text84.ForeColor = System.Drawing.Color.Black
        Me.Text84.Location = New System.Drawing.Point(155, 244)
        Me.Text84.MaxLength = 1000
        Me.Text84.Multiline = True
        Me.Text84.Name = "Text84"
        Me.Text84.ShortcutsEnabled = False
        Me.Text84.Size = New System.Drawing.Size(509, 20)
        Me.Text84.TabIndex = 4
        Me.Text84.WordWrap = False
        '
        'Text85
        '
        Me.Text85.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text85.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text85.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text85.ContextMenuStrip = Me.ContextC
        Me.Text85.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text85.ForeColor = System.Drawing.Color.Black
        Me.Text85.Location = New System.Drawing.Point(155, 295)
        Me.Text85.MaxLength = 1000
        Me.Text85.Multiline = True
        Me.Text85.Name = "Text85"
        Me.Text85.ShortcutsEnabled = False
        Me.Text85.Size = New System.Drawing.Size(509, 20)
        Me.Text85.TabIndex = 5
        Me.Text85.WordWrap = False
        '
        'Lab_ZB
        '
        Me.Lab_ZB.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_ZB.Location = New System.Drawing.Point(581, 392)
        Me.Lab_ZB.Name = "Lab_ZB"
        Me.Lab_ZB.Size = New System.Drawing.Size(37, 10)
        Me.Lab_ZB.TabIndex = 56
        Me.Lab_ZB.Visible = False
        '
        'TabZC
        '
        Me.TabZC.BackColor = System.Drawing.Color.White
        Me.TabZC.Controls.Add(Me.PicZC)
        Me.TabZC.Controls.Add(Me.Label7)
        Me.TabZC.Controls.Add(Me.Label8)
        Me.TabZC.Controls.Add(Me.Label9)
        Me.TabZC.Controls.Add(Me.Label10)
        Me.TabZC.Controls.Add(Me.Label11)
        Me.TabZC.Controls.Add(Me.Label12)
        Me.TabZC.Controls.Add(Me.LabelUser13)
        Me.TabZC.Controls.Add(Me.LabelUser14)
        Me.TabZC.Controls.Add(Me.LabelUser15)
        Me.TabZC.Controls.Add(Me.LabelUser16)
        Me.TabZC.Controls.Add(Me.LabelUser17)
        Me.TabZC.Controls.Add(Me.LabelUser18)
        Me.TabZC.Controls.Add(Me.Text90)
        Me.TabZC.Controls.Add(Me.Text91)
        Me.TabZC.Controls.Add(Me.Text92)
        Me.TabZC.Controls.Add(Me.Text93)
        Me.TabZC.Controls.Add(Me.Text94)
        Me.TabZC.Controls.Add(Me.Text95)
        Me.TabZC.Controls.Add(Me.Lab_ZC)
        Me.TabZC.ImageIndex = 8
        Me.TabZC.Location = New System.Drawing.Point(4, 23)
        Me.TabZC.Name = "TabZC"
        Me.TabZC.Padding = New System.Windows.Forms.Padding(3)
        Me.TabZC.Size = New System.Drawing.Size(726, 399)
        Me.TabZC.TabIndex = 12
        Me.TabZC.Text = "Zusatz-C"
        '
        'PicZC
        '
        Me.PicZC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PicZC.Image = My.Resources.Resources.zc
        Me.PicZC.Location = New System.Drawing.Point(29, 22)
        Me.PicZC.Name = "PicZC"
        Me.PicZC.Size = New System.Drawing.Size(64, 302)
        Me.PicZC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicZC.TabIndex = 58
        Me.PicZC.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(121, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 26)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "13"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(121, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 26)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "14"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(121, 142)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 26)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "15"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(121, 193)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 26)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "16"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(121, 244)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 26)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "17"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(121, 295)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 26)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "18"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelUser13
        '
        Me.LabelUser13.AutoSize = True
        Me.LabelUser13.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser13.Location = New System.Drawing.Point(100, 22)
        Me.LabelUser13.Name = "LabelUser13"
        Me.LabelUser13.Size = New System.Drawing.Size(96, 15)
        Me.LabelUser13.TabIndex = 40
        Me.LabelUser13.Text = "Datenfeld Nr.13:"
        '
        'LabelUser14
        '
        Me.LabelUser14.AutoSize = True
        Me.LabelUser14.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser14.Location = New System.Drawing.Point(100, 73)
        Me.LabelUser14.Name = "LabelUser14"
        Me.LabelUser14.Size = New System.Drawing.Size(96, 15)
        Me.LabelUser14.TabIndex = 41
        Me.LabelUser14.Text = "Datenfeld Nr.14:"
        '
        'LabelUser15
        '
        Me.LabelUser15.AutoSize = True
        Me.LabelUser15.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser15.Location = New System.Drawing.Point(100, 124)
        Me.LabelUser15.Name = "LabelUser15"
        Me.LabelUser15.Size = New System.Drawing.Size(96, 15)
        Me.LabelUser15.TabIndex = 42
        Me.LabelUser15.Text = "Datenfeld Nr.15:"
        '
        'LabelUser16
        '
        Me.LabelUser16.AutoSize = True
        Me.LabelUser16.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser16.Location = New System.Drawing.Point(100, 175)
        Me.LabelUser16.Name = "LabelUser16"
        Me.LabelUser16.Size = New System.Drawing.Size(96, 15)
        Me.LabelUser16.TabIndex = 43
        Me.LabelUser16.Text = "Datenfeld Nr.16:"
        '
        'LabelUser17
        '
        Me.LabelUser17.AutoSize = True
        Me.LabelUser17.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser17.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser17.Location = New System.Drawing.Point(100, 226)
        Me.LabelUser17.Name = "LabelUser17"
        Me.LabelUser17.Size = New System.Drawing.Size(96, 15)
        Me.LabelUser17.TabIndex = 44
        Me.LabelUser17.Text = "Datenfeld Nr.17:"
        '
        'LabelUser18
        '
        Me.LabelUser18.AutoSize = True
        Me.LabelUser18.BackColor = System.Drawing.Color.Transparent
        Me.LabelUser18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser18.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabelUser18.Location = New System.Drawing.Point(100, 277)
        Me.LabelUser18.Name = "LabelUser18"
        Me.LabelUser18.Size = New System.Drawing.Size(96, 15)
        Me.LabelUser18.TabIndex = 45
        Me.LabelUser18.Text = "Datenfeld Nr.18:"
        '
        'Text90
        '
        Me.Text90.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text90.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text90.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text90.ContextMenuStrip = Me.ContextC
        Me.Text90.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text90.ForeColor = System.Drawing.Color.Black
        Me.Text90.Location = New System.Drawing.Point(156, 41)
        Me.Text90.MaxLength = 1000
        Me.Text90.Multiline = True
        Me.Text90.Name = "Text90"
        Me.Text90.ShortcutsEnabled = False
        Me.Text90.Size = New System.Drawing.Size(509, 20)
        Me.Text90.TabIndex = 0
        Me.Text90.WordWrap = False
        '
        'Text91
        '
        Me.Text91.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text91.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text91.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text91.ContextMenuStrip = Me.ContextC
        Me.Text91.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text91.ForeColor = System.Drawing.Color.Black
        Me.Text91.Location = New System.Drawing.Point(156, 91)
        Me.Text91.MaxLength = 1000
        Me.Text91.Multiline = True
        Me.Text91.Name = "Text91"
        Me.Text91.ShortcutsEnabled = False
        Me.Text91.Size = New System.Drawing.Size(509, 20)
        Me.Text91.TabIndex = 1
        Me.Text91.WordWrap = False
        '
        'Text92
        '
        Me.Text92.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text92.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text92.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text92.ContextMenuStrip = Me.ContextC
        Me.Text92.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text92.ForeColor = System.Drawing.Color.Black
        Me.Text92.Location = New System.Drawing.Point(156, 142)
        Me.Text92.MaxLength = 1000
        Me.Text92.Multiline = True
        Me.Text92.Name = "Text92"
        Me.Text92.ShortcutsEnabled = False
        Me.Text92.Size = New System.Drawing.Size(512, 20)
        Me.Text92.TabIndex = 2
        Me.Text92.WordWrap = False
        '
        'Text93
        '
        Me.Text93.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text93.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text93.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text93.ContextMenuStrip = Me.ContextC
        Me.Text93.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text93.ForeColor = System.Drawing.Color.Black
        Me.Text93.Location = New System.Drawing.Point(156, 193)
        Me.Text93.MaxLength = 1000
        Me.Text93.Multiline = True
        Me.Text93.Name = "Text93"
        Me.Text93.ShortcutsEnabled = False
        Me.Text93.Size = New System.Drawing.Size(512, 20)
        Me.Text93.TabIndex = 3
        Me.Text93.WordWrap = False
        '
        'Text94
        '
        Me.Text94.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text94.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text94.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text94.ContextMenuStrip = Me.ContextC
        Me.Text94.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text94.ForeColor = System.Drawing.Color.Black
        Me.Text94.Location = New System.Drawing.Point(156, 244)
        Me.Text94.MaxLength = 1000
        Me.Text94.Multiline = True
        Me.Text94.Name = "Text94"
        Me.Text94.ShortcutsEnabled = False
        Me.Text94.Size = New System.Drawing.Size(400, 20)
        Me.Text94.TabIndex = 4
        Me.Text94.WordWrap = False
        '
        'Text95
        '
        Me.Text95.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text95.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text95.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text95.ContextMenuStrip = Me.ContextC
        Me.Text95.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text95.ForeColor = System.Drawing.Color.Black
        Me.Text95.Location = New System.Drawing.Point(156, 295)
        Me.Text95.MaxLength = 1000
        Me.Text95.Multiline = True
        Me.Text95.Name = "Text95"
        Me.Text95.ShortcutsEnabled = False
        Me.Text95.Size = New System.Drawing.Size(401, 20)
        Me.Text95.TabIndex = 5
        Me.Text95.WordWrap = False
        '
        'Lab_ZC
        '
        Me.Lab_ZC.BackColor = System.Drawing.Color.DodgerBlue
        Me.Lab_ZC.Location = New System.Drawing.Point(508, 348)
        Me.Lab_ZC.Name = "Lab_ZC"
        Me.Lab_ZC.Size = New System.Drawing.Size(29, 10)
        Me.Lab_ZC.TabIndex = 57
        Me.Lab_ZC.Visible = False
        '
        'FileText
        '
        Me.FileText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FileText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FileText.ContextMenuStrip = Me.ContextC
        Me.FileText.Cursor = System.Windows.Forms.Cursors.Default
        Me.FileText.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileText.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.FileText.Location = New System.Drawing.Point(281, 14)
        Me.FileText.Name = "FileText"
        Me.FileText.ShortcutsEnabled = False
        Me.FileText.Size = New System.Drawing.Size(585, 28)
        Me.FileText.TabIndex = 0
        Me.ToolTippN.SetToolTip(Me.FileText, "Der Name des Datensatzes ...")
        Me.FileText.WordWrap = False
        '
        'OpenDialog
        '
        Me.OpenDialog.FileName = "OpenFileDialog1"
        '
        'But_SET
        '
        Me.But_SET.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_SET.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_SET.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_SET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SET.Location = New System.Drawing.Point(752, 533)
        Me.But_SET.Name = "But_SET"
        Me.But_SET.Size = New System.Drawing.Size(79, 26)
        Me.But_SET.TabIndex = 4
        Me.But_SET.Text = "&OK"
        Me.But_SET.UseVisualStyleBackColor = False
        Me.But_SET.Visible = False
        '
        'ToolTippN
        '
        Me.ToolTippN.AutoPopDelay = 12000
        Me.ToolTippN.InitialDelay = 500
        Me.ToolTippN.ReshowDelay = 100
        '
        'But_ClipBoard
        '
        Me.But_ClipBoard.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ClipBoard.BackgroundImage = My.Resources.Resources.dat_left_16
        Me.But_ClipBoard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_ClipBoard.Dock = System.Windows.Forms.DockStyle.Right
        Me.But_ClipBoard.FlatAppearance.BorderSize = 0
        Me.But_ClipBoard.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ClipBoard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ClipBoard.ForeColor = System.Drawing.Color.Black
        Me.But_ClipBoard.Location = New System.Drawing.Point(694, 0)
        Me.But_ClipBoard.Name = "But_ClipBoard"
        Me.But_ClipBoard.Size = New System.Drawing.Size(20, 57)
        Me.But_ClipBoard.TabIndex = 30
        Me.ToolTippN.SetToolTip(Me.But_ClipBoard, "Textfeld mit Inhalt der Zwischenablage aktualisieren ...")
        Me.But_ClipBoard.UseVisualStyleBackColor = False
        Me.But_ClipBoard.Visible = False
        '
        'ListFeld
        '
        Me.ListFeld.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListFeld.BackColor = System.Drawing.Color.White
        Me.ListFeld.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListFeld.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Fe2, Me.Fe4})
        Me.ListFeld.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListFeld.FullRowSelect = True
        Me.ListFeld.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListFeld.HideSelection = False
        Me.ListFeld.LabelWrap = False
        Me.ListFeld.Location = New System.Drawing.Point(2, 42)
        Me.ListFeld.Margin = New System.Windows.Forms.Padding(16)
        Me.ListFeld.MultiSelect = False
        Me.ListFeld.Name = "ListFeld"
        Me.ListFeld.ShowItemToolTips = True
        Me.ListFeld.Size = New System.Drawing.Size(187, 407)
        Me.ListFeld.SmallImageList = Me.RegisterImages
        Me.ListFeld.TabIndex = 24
        Me.ListFeld.TabStop = False
        Me.ToolTippN.SetToolTip(Me.ListFeld, "Direktauswahl der Datensätze ...")
        Me.ListFeld.UseCompatibleStateImageBehavior = False
        Me.ListFeld.View = System.Windows.Forms.View.Details
        Me.ListFeld.Visible = False
        '
        'Fe2
        '
        Me.Fe2.Text = "C1"
        Me.Fe2.Width = 100
        '
        'Fe4
        '
        Me.Fe4.Text = "C2"
        Me.Fe4.Width = 10
        '
        'FileTextLab
        '
        Me.FileTextLab.AutoSize = True
        Me.FileTextLab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FileTextLab.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileTextLab.ForeColor = System.Drawing.Color.Silver
        Me.FileTextLab.Location = New System.Drawing.Point(281, 16)
        Me.FileTextLab.Name = "FileTextLab"
        Me.FileTextLab.Size = New System.Drawing.Size(521, 19)
        Me.FileTextLab.TabIndex = 47
        Me.FileTextLab.Text = "Der Datensatzname wird automatisch ausgefüllt, kann aber bearbeitet werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTippN.SetToolTip(Me.FileTextLab, "Der Name des Datensatzes ...")
        Me.FileTextLab.Visible = False
        '
        'But_Direkt
        '
        Me.But_Direkt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_Direkt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Direkt.BackgroundImage = My.Resources.Resources.dat_left_16
        Me.But_Direkt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Direkt.FlatAppearance.BorderSize = 0
        Me.But_Direkt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Direkt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Direkt.Location = New System.Drawing.Point(912, 18)
        Me.But_Direkt.Name = "But_Direkt"
        Me.But_Direkt.Size = New System.Drawing.Size(19, 28)
        Me.But_Direkt.TabIndex = 212
        Me.ToolTippN.SetToolTip(Me.But_Direkt, "Direktauswahl ein- bzw. ausblenden ...")
        Me.But_Direkt.UseVisualStyleBackColor = False
        '
        'PictureSTA
        '
        Me.PictureSTA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureSTA.BackColor = System.Drawing.Color.DarkGray
        Me.PictureSTA.Location = New System.Drawing.Point(891, 18)
        Me.PictureSTA.Name = "PictureSTA"
        Me.PictureSTA.Size = New System.Drawing.Size(40, 28)
        Me.PictureSTA.TabIndex = 204
        Me.ToolTippN.SetToolTip(Me.PictureSTA, "Status ändern ...")
        '
        'PanelReg
        '
        Me.PanelReg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelReg.BackColor = System.Drawing.Color.LemonChiffon
        Me.PanelReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelReg.ForeColor = System.Drawing.Color.Black
        Me.PanelReg.Location = New System.Drawing.Point(4, 59)
        Me.PanelReg.Name = "PanelReg"
        Me.PanelReg.Size = New System.Drawing.Size(731, 16)
        Me.PanelReg.TabIndex = 42
        Me.PanelReg.Text = "Anschrift"
        Me.PanelReg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextB
        '
        Me.TextB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextB.ContextMenuStrip = Me.ContextC
        Me.TextB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextB.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextB.ForeColor = System.Drawing.Color.Black
        Me.TextB.Location = New System.Drawing.Point(0, 0)
        Me.TextB.Multiline = True
        Me.TextB.Name = "TextB"
        Me.TextB.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextB.Size = New System.Drawing.Size(694, 57)
        Me.TextB.TabIndex = 29
        Me.TextB.Visible = False
        '
        'Panel_Info
        '
        Me.Panel_Info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Info.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Info.Controls.Add(Me.TextB)
        Me.Panel_Info.Controls.Add(Me.But_ClipBoard)
        Me.Panel_Info.Controls.Add(Me.LabelI)
        Me.Panel_Info.ForeColor = System.Drawing.Color.White
        Me.Panel_Info.Location = New System.Drawing.Point(12, 451)
        Me.Panel_Info.Name = "Panel_Info"
        Me.Panel_Info.Size = New System.Drawing.Size(714, 57)
        Me.Panel_Info.TabIndex = 30
        '
        'LabelI
        '
        Me.LabelI.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelI.ForeColor = System.Drawing.Color.Black
        Me.LabelI.Location = New System.Drawing.Point(0, 0)
        Me.LabelI.Name = "LabelI"
        Me.LabelI.Size = New System.Drawing.Size(714, 57)
        Me.LabelI.TabIndex = 0
        Me.LabelI.Text = resources.GetString("LabelI.Text")
        Me.LabelI.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DataImages24
        '
        Me.DataImages24.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.DataImages24.ImageSize = New System.Drawing.Size(24, 24)
        Me.DataImages24.TransparentColor = System.Drawing.Color.Transparent
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.BackColor = System.Drawing.Color.Transparent
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(4, 551)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 50
        Me.LabCopyright.Text = "© contacts-app.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextS
        '
        Me.ContextS.BackColor = System.Drawing.Color.White
        Me.ContextS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextS_Null, Me.ContextS_Red, Me.ContextS_Yellow, Me.ContextS_Green, Me.ContextS_Orange, Me.ContextS_Violett, Me.ContextS_Blau, Me.ContextS_Eisblau, Me.ContextS_Beige, Me.ToolStripSeparator1, Me.ContextS_Rename})
        Me.ContextS.Name = "ContextS"
        Me.ContextS.ShowItemToolTips = False
        Me.ContextS.Size = New System.Drawing.Size(183, 230)
        '
        'ContextS_Null
        '
        Me.ContextS_Null.Name = "ContextS_Null"
        Me.ContextS_Null.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Null.Text = "&Neutral"
        '
        'ContextS_Red
        '
        Me.ContextS_Red.Name = "ContextS_Red"
        Me.ContextS_Red.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Red.Text = "&Rot"
        '
        'ContextS_Yellow
        '
        Me.ContextS_Yellow.Name = "ContextS_Yellow"
        Me.ContextS_Yellow.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Yellow.Text = "&Gelb"
        '
        'ContextS_Green
        '
        Me.ContextS_Green.Name = "ContextS_Green"
        Me.ContextS_Green.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Green.Text = "Gr&ün"
        '
        'ContextS_Orange
        '
        Me.ContextS_Orange.Name = "ContextS_Orange"
        Me.ContextS_Orange.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Orange.Text = "&Orange"
        '
        'ContextS_Violett
        '
        Me.ContextS_Violett.Name = "ContextS_Violett"
        Me.ContextS_Violett.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Violett.Text = "&Violett"
        '
        'ContextS_Blau
        '
        Me.ContextS_Blau.Name = "ContextS_Blau"
        Me.ContextS_Blau.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Blau.Text = "&Blau"
        '
        'ContextS_Eisblau
        '
        Me.ContextS_Eisblau.Name = "ContextS_Eisblau"
        Me.ContextS_Eisblau.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Eisblau.Text = "&Eisblau"
        '
        'ContextS_Beige
        '
        Me.ContextS_Beige.Name = "ContextS_Beige"
        Me.ContextS_Beige.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Beige.Text = "Be&ige"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(179, 6)
        '
        'ContextS_Rename
        '
        Me.ContextS_Rename.Name = "ContextS_Rename"
        Me.ContextS_Rename.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Rename.Text = "Bezeichnung &ändern"
        '
        'PanelReg3b
        '
        Me.PanelReg3b.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelReg3b.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelReg3b.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelReg3b.Location = New System.Drawing.Point(0, 519)
        Me.PanelReg3b.Name = "PanelReg3b"
        Me.PanelReg3b.Size = New System.Drawing.Size(944, 4)
        Me.PanelReg3b.TabIndex = 55
        '
        'LabDirect
        '
        Me.LabDirect.BackColor = System.Drawing.Color.DarkGray
        Me.LabDirect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDirect.ForeColor = System.Drawing.Color.White
    End Sub
End Class
