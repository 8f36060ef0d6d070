<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form29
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form29))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.HScrollBar3 = New System.Windows.Forms.HScrollBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HScrollBar2 = New System.Windows.Forms.HScrollBar()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.ButESC = New System.Windows.Forms.Button()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.Lab3 = New System.Windows.Forms.Label()
        Me.Lab2 = New System.Windows.Forms.Label()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.But_DEF = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Gamma"
        Me.Label3.Visible = False
        '
        'HScrollBar3
        '
        Me.HScrollBar3.LargeChange = 100
        Me.HScrollBar3.Location = New System.Drawing.Point(77, 163)
        Me.HScrollBar3.Maximum = 2000
        Me.HScrollBar3.Name = "HScrollBar3"
        Me.HScrollBar3.Size = New System.Drawing.Size(240, 16)
        Me.HScrollBar3.SmallChange = 50
        Me.HScrollBar3.TabIndex = 2
        Me.HScrollBar3.Value = 1000
        Me.HScrollBar3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Kontrast"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Helligkeit"
        '
        'HScrollBar2
        '
        Me.HScrollBar2.LargeChange = 5
        Me.HScrollBar2.Location = New System.Drawing.Point(77, 35)
        Me.HScrollBar2.Minimum = -100
        Me.HScrollBar2.Name = "HScrollBar2"
        Me.HScrollBar2.Size = New System.Drawing.Size(240, 16)
        Me.HScrollBar2.TabIndex = 1
        '
        'HScrollBar1
        '
        Me.HScrollBar1.LargeChange = 5
        Me.HScrollBar1.Location = New System.Drawing.Point(77, 9)
        Me.HScrollBar1.Minimum = -100
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(240, 16)
        Me.HScrollBar1.TabIndex = 0
        '
        'ButESC
        '
        Me.ButESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButESC.ForeColor = System.Drawing.Color.Black
        Me.ButESC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButESC.Location = New System.Drawing.Point(251, 79)
        Me.ButESC.Name = "ButESC"
        Me.ButESC.Size = New System.Drawing.Size(99, 24)
        Me.ButESC.TabIndex = 3
        Me.ButESC.Text = "A&bbrechen"
        Me.ButESC.UseVisualStyleBackColor = False
        '
        'ButOK
        '
        Me.ButOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButOK.Enabled = False
        Me.ButOK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.ButOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButOK.ForeColor = System.Drawing.Color.Black
        Me.ButOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButOK.Location = New System.Drawing.Point(182, 79)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(63, 24)
        Me.ButOK.TabIndex = 2
        Me.ButOK.Text = "&OK"
        Me.ButOK.UseVisualStyleBackColor = False
        '
        'Lab3
        '
        Me.Lab3.BackColor = System.Drawing.Color.Transparent
        Me.Lab3.Location = New System.Drawing.Point(320, 166)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(30, 13)
        Me.Lab3.TabIndex = 20
        Me.Lab3.Text = "0"
        Me.Lab3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lab3.Visible = False
        '
        'Lab2
        '
        Me.Lab2.BackColor = System.Drawing.Color.Transparent
        Me.Lab2.Location = New System.Drawing.Point(320, 38)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(30, 13)
        Me.Lab2.TabIndex = 19
        Me.Lab2.Text = "0"
        Me.Lab2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lab1
        '
        Me.Lab1.BackColor = System.Drawing.Color.Transparent
        Me.Lab1.Location = New System.Drawing.Point(320, 12)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(30, 13)
        Me.Lab1.TabIndex = 18
        Me.Lab1.Text = "0"
        Me.Lab1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'But_DEF
        '
        Me.But_DEF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_DEF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_DEF.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_DEF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_DEF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_DEF.ForeColor = System.Drawing.Color.Black
        Me.But_DEF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_DEF.Location = New System.Drawing.Point(14, 79)
        Me.But_DEF.Name = "But_DEF"
        Me.But_DEF.Size = New System.Drawing.Size(99, 24)
        Me.But_DEF.TabIndex = 4
        Me.But_DEF.Text = "&Zurücksetzen"
        Me.But_DEF.UseVisualStyleBackColor = False
        '
        'Form29
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(360, 117)
        Me.Controls.Add(Me.But_DEF)
        Me.Controls.Add(Me.ButESC)
        Me.Controls.Add(Me.ButOK)
        Me.Controls.Add(Me.Lab3)
        Me.Controls.Add(Me.Lab2)
        Me.Controls.Add(Me.Lab1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.HScrollBar3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HScrollBar2)
        Me.Controls.Add(Me.HScrollBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form29"
        Me.Text = "Fotoeigenschaften ändern ..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As Label
    Friend WithEvents HScrollBar3 As HScrollBar
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents HScrollBar2 As HScrollBar
    Friend WithEvents HScrollBar1 As HScrollBar
    Friend WithEvents ButESC As Button
    Friend WithEvents ButOK As Button
    Friend WithEvents Lab3 As Label
    Friend WithEvents Lab2 As Label
    Friend WithEvents Lab1 As Label
    Friend WithEvents But_DEF As Button
End Class
