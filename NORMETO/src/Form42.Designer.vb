<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form42 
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form42))
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.But_Ansi = New System.Windows.Forms.Button()
        Me.But_Utf8 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Lab_Set = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CheckFoto = New System.Windows.Forms.CheckBox()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(14, 261)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 54
        Me.LabCopyright.Text = "© Sample-Software.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'But_Ansi
        '
        Me.But_Ansi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Ansi.FlatAppearance.BorderSize = 0
        Me.But_Ansi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Ansi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Ansi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Ansi.ForeColor = System.Drawing.Color.Black
        Me.But_Ansi.Location = New System.Drawing.Point(299, 79)
        Me.But_Ansi.Name = "But_Ansi"
        Me.But_Ansi.Size = New System.Drawing.Size(165, 43)
        Me.But_Ansi.TabIndex = 0
        Me.But_Ansi.Text = "&ANSI"
        Me.But_Ansi.UseVisualStyleBackColor = False
        '
        'But_Utf8
        '
        Me.But_Utf8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Utf8.FlatAppearance.BorderSize = 0
        Me.But_Utf8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Utf8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Utf8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Utf8.ForeColor = System.Drawing.Color.Black
        Me.But_Utf8.Location = New System.Drawing.Point(299, 137)
        Me.But_Utf8.Name = "But_Utf8"
        Me.But_Utf8.Size = New System.Drawing.Size(165, 43)
        Me.But_Utf8.TabIndex = 1
        Me.But_Utf8.Text = "&UTF8"
        Me.But_Utf8.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(279, 57)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Hier werden Ihre Adressen mit dem Standard von Windows gespeichert (ANSI Windows-" & _
    "1252). " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dies ist für Outlook und andere Programme sinnvoll."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(14, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(279, 55)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Hier werden Ihre Adressen mit UTF-8 gespeichert. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dies ist für " & _
    "Android (Handy) sinnvoll. Hier gibt es keine Probleme mit Sonderzeichen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Lab_Set
        '
        Me.Lab_Set.BackColor = System.Drawing.Color.RoyalBlue
        Me.Lab_Set.Location = New System.Drawing.Point(12, 341)
        Me.Lab_Set.Name = "Lab_Set"
        Me.Lab_Set.Size = New System.Drawing.Size(52, 10)
        Me.Lab_Set.TabIndex = 57
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label3.Location = New System.Drawing.Point(14, 211)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(412, 13)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "Sie sollten wissen, dass eine VCard nicht alle Datenfelder von Adress Little unte" & _
    "rstützt."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(169, 13)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Version der VCard-Datei festlegen:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Version 2.1 (empfohlen)", "Version 3.0", "Version 4.0"})
        Me.ComboBox1.Location = New System.Drawing.Point(189, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(275, 24)
        Me.ComboBox1.TabIndex = 4
        '
        'CheckFoto
        '
        Me.CheckFoto.AutoSize = True
        Me.CheckFoto.Location = New System.Drawing.Point(17, 48)
        Me.CheckFoto.Name = "CheckFoto"
        Me.CheckFoto.Size = New System.Drawing.Size(107, 17)
        Me.CheckFoto.TabIndex = 2
        Me.CheckFoto.Text = "Foto einbeziehen"
        Me.CheckFoto.UseVisualStyleBackColor = True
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
        Me.But_ESC.Location = New System.Drawing.Point(364, 250)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 3
        Me.But_ESC.Text = "A&brechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'Form42
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(479, 285)
        Me.ControlBox = False
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.CheckFoto)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.But_Utf8)
        Me.Controls.Add(Me.But_Ansi)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.Lab_Set)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form42"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Format der VCard festlegen ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabCopyright As System.Windows.Forms.Label
    Friend WithEvents But_Ansi As System.Windows.Forms.Button
    Friend WithEvents But_Utf8 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lab_Set As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckFoto As System.Windows.Forms.CheckBox
    Friend WithEvents But_ESC As System.Windows.Forms.Button
End Class
