<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form81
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.TB1 = New System.Windows.Forms.TextBox()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.DTP1 = New System.Windows.Forms.DateTimePicker()
        Me.ChkOneDay = New System.Windows.Forms.CheckBox()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.TB2 = New System.Windows.Forms.TextBox()
        Me.But_Time = New System.Windows.Forms.Button()
        Me.Lab4 = New System.Windows.Forms.Label()
        Me.CB1 = New System.Windows.Forms.ComboBox()
        Me.NUD1 = New System.Windows.Forms.NumericUpDown()
        Me.Lab5 = New System.Windows.Forms.Label()
        Me.Lab6 = New System.Windows.Forms.Label()
        Me.CB2 = New System.Windows.Forms.ComboBox()
        Me.PicFarbe = New System.Windows.Forms.PictureBox()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.ButESC = New System.Windows.Forms.Button()
        CType(Me.NUD1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFarbe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lab1
        '
        Me.Lab1.AutoSize = True
        Me.Lab1.Location = New System.Drawing.Point(12, 15)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Text = "Bezeichnung: *"
        '
        'TB1
        '
        Me.TB1.Location = New System.Drawing.Point(110, 12)
        Me.TB1.MaxLength = 200
        Me.TB1.Name = "TB1"
        Me.TB1.Size = New System.Drawing.Size(258, 20)
        Me.TB1.TabIndex = 0
        '
        'Lab2
        '
        Me.Lab2.AutoSize = True
        Me.Lab2.Location = New System.Drawing.Point(12, 45)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Text = "Datum:"
        '
        'DTP1
        '
        Me.DTP1.CustomFormat = "dd.MM.yyyy"
        Me.DTP1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP1.Location = New System.Drawing.Point(110, 42)
        Me.DTP1.Name = "DTP1"
        Me.DTP1.Size = New System.Drawing.Size(110, 20)
        Me.DTP1.TabIndex = 1
        '
        'ChkOneDay
        '
        Me.ChkOneDay.AutoSize = True
        Me.ChkOneDay.Location = New System.Drawing.Point(232, 44)
        Me.ChkOneDay.Name = "ChkOneDay"
        Me.ChkOneDay.TabIndex = 2
        Me.ChkOneDay.Text = "&Ganztägig"
        '
        'Lab3
        '
        Me.Lab3.AutoSize = True
        Me.Lab3.Location = New System.Drawing.Point(12, 75)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Text = "Uhrzeit:"
        '
        'TB2
        '
        Me.TB2.Location = New System.Drawing.Point(110, 72)
        Me.TB2.Name = "TB2"
        Me.TB2.ReadOnly = True
        Me.TB2.Size = New System.Drawing.Size(60, 20)
        Me.TB2.TabStop = False
        '
        'But_Time
        '
        Me.But_Time.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Time.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Time.Location = New System.Drawing.Point(176, 70)
        Me.But_Time.Name = "But_Time"
        Me.But_Time.Size = New System.Drawing.Size(91, 24)
        Me.But_Time.TabIndex = 3
        Me.But_Time.Text = "&Uhrzeit ..."
        Me.But_Time.UseVisualStyleBackColor = False
        '
        'Lab4
        '
        Me.Lab4.AutoSize = True
        Me.Lab4.Location = New System.Drawing.Point(12, 105)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Text = "Wiederholung:"
        '
        'CB1
        '
        Me.CB1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB1.Items.AddRange(New Object() {"Keine", "Jährlich", "Wöchentlich", "Alle 14 Tage", "Alle 3 Wochen", "Alle 4 Wochen", "Monatlich", "Monatlich, am Monatsletzten", "Alle x Monate"})
        Me.CB1.Location = New System.Drawing.Point(110, 102)
        Me.CB1.Name = "CB1"
        Me.CB1.Size = New System.Drawing.Size(160, 21)
        Me.CB1.TabIndex = 4
        '
        'NUD1
        '
        Me.NUD1.Location = New System.Drawing.Point(276, 103)
        Me.NUD1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD1.Name = "NUD1"
        Me.NUD1.Size = New System.Drawing.Size(42, 20)
        Me.NUD1.TabIndex = 5
        Me.NUD1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Lab5
        '
        Me.Lab5.AutoSize = True
        Me.Lab5.Location = New System.Drawing.Point(322, 105)
        Me.Lab5.Name = "Lab5"
        Me.Lab5.Text = "Monate"
        '
        'Lab6
        '
        Me.Lab6.AutoSize = True
        Me.Lab6.Location = New System.Drawing.Point(12, 135)
        Me.Lab6.Name = "Lab6"
        Me.Lab6.Text = "Farbe:"
        '
        'CB2
        '
        Me.CB2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB2.Items.AddRange(New Object() {"Farbe 1", "Farbe 2", "Farbe 3", "Farbe 4", "Farbe 5", "Farbe 6", "Farbe 7"})
        Me.CB2.Location = New System.Drawing.Point(110, 132)
        Me.CB2.Name = "CB2"
        Me.CB2.Size = New System.Drawing.Size(110, 21)
        Me.CB2.TabIndex = 6
        '
        'PicFarbe
        '
        Me.PicFarbe.Location = New System.Drawing.Point(226, 132)
        Me.PicFarbe.Name = "PicFarbe"
        Me.PicFarbe.Size = New System.Drawing.Size(6, 21)
        Me.PicFarbe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ButOK
        '
        Me.ButOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButOK.Enabled = False
        Me.ButOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButOK.Location = New System.Drawing.Point(180, 178)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(91, 26)
        Me.ButOK.TabIndex = 7
        Me.ButOK.Text = "&OK"
        Me.ButOK.UseVisualStyleBackColor = False
        '
        'ButESC
        '
        Me.ButESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButESC.Location = New System.Drawing.Point(277, 178)
        Me.ButESC.Name = "ButESC"
        Me.ButESC.Size = New System.Drawing.Size(91, 26)
        Me.ButESC.TabIndex = 8
        Me.ButESC.Text = "A&bbrechen"
        Me.ButESC.UseVisualStyleBackColor = False
        '
        'Form81
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(380, 216)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Lab1, Me.TB1, Me.Lab2, Me.DTP1, Me.ChkOneDay, Me.Lab3, Me.TB2, Me.But_Time, Me.Lab4, Me.CB1, Me.NUD1, Me.Lab5, Me.Lab6, Me.CB2, Me.PicFarbe, Me.ButOK, Me.ButESC})
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form81"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Termin erstellen und bearbeiten ..."
        CType(Me.NUD1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFarbe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lab1 As Label
    Friend WithEvents TB1 As TextBox
    Friend WithEvents Lab2 As Label
    Friend WithEvents DTP1 As DateTimePicker
    Friend WithEvents ChkOneDay As CheckBox
    Friend WithEvents Lab3 As Label
    Friend WithEvents TB2 As TextBox
    Friend WithEvents But_Time As Button
    Friend WithEvents Lab4 As Label
    Friend WithEvents CB1 As ComboBox
    Friend WithEvents NUD1 As NumericUpDown
    Friend WithEvents Lab5 As Label
    Friend WithEvents Lab6 As Label
    Friend WithEvents CB2 As ComboBox
    Friend WithEvents PicFarbe As PictureBox
    Friend WithEvents ButOK As Button
    Friend WithEvents ButESC As Button
End Class
