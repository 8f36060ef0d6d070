<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabForm6 = New System.Windows.Forms.Label()
        Me.IconBox = New System.Windows.Forms.PictureBox()
        Me.LabStart = New System.Windows.Forms.Label()
        Me.TimerStart = New System.Windows.Forms.Timer(Me.components)
        Me.LabDonate = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LabForm6)
        Me.Panel1.Controls.Add(Me.IconBox)
        Me.Panel1.Location = New System.Drawing.Point(118, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(279, 223)
        Me.Panel1.TabIndex = 0
        '
        'LabForm6
        '
        Me.LabForm6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabForm6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabForm6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabForm6.Location = New System.Drawing.Point(0, 193)
        Me.LabForm6.Name = "LabForm6"
        Me.LabForm6.Size = New System.Drawing.Size(279, 30)
        Me.LabForm6.TabIndex = 1
        Me.LabForm6.Text = "Einen Moment bitte ..."
        Me.LabForm6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IconBox
        '
        Me.IconBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.IconBox.Location = New System.Drawing.Point(49, 8)
        Me.IconBox.Name = "IconBox"
        Me.IconBox.Size = New System.Drawing.Size(180, 180)
        Me.IconBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.IconBox.TabIndex = 0
        Me.IconBox.TabStop = False
        '
        'LabStart
        '
        Me.LabStart.AutoSize = True
        Me.LabStart.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabStart.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LabStart.Location = New System.Drawing.Point(21, 20)
        Me.LabStart.Name = "LabStart"
        Me.LabStart.Size = New System.Drawing.Size(252, 25)
        Me.LabStart.TabIndex = 1
        Me.LabStart.Text = "Adress Little wird gestartet ..."
        '
        'TimerStart
        '
        Me.TimerStart.Interval = 250
        '
        'LabDonate
        '
        Me.LabDonate.AutoSize = True
        Me.LabDonate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDonate.ForeColor = System.Drawing.Color.DarkGray
        Me.LabDonate.Location = New System.Drawing.Point(21, 46)
        Me.LabDonate.Name = "LabDonate"
        Me.LabDonate.Size = New System.Drawing.Size(60, 17)
        Me.LabDonate.TabIndex = 2
        Me.LabDonate.Text = "Spender:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabDonate.Visible = False
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(541, 413)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabDonate)
        Me.Controls.Add(Me.LabStart)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form6"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        CType(Me.IconBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabForm6 As System.Windows.Forms.Label
    Friend WithEvents IconBox As System.Windows.Forms.PictureBox
    Friend WithEvents LabStart As System.Windows.Forms.Label
    Friend WithEvents TimerStart As System.Windows.Forms.Timer
    Friend WithEvents LabDonate As System.Windows.Forms.Label
End Class
