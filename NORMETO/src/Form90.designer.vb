<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form90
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form90))
        Me.PictureNORMETO = New System.Windows.Forms.PictureBox()
        Me.Bez04 = New System.Windows.Forms.Label()
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.TimerStart = New System.Windows.Forms.Timer(Me.components)
        Me.Bez06 = New System.Windows.Forms.Label()
        Me.Normeto = New System.Windows.Forms.Label()
        Me.But_Update = New System.Windows.Forms.Button()
        Me.LabAutor = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BkUpdate = New System.ComponentModel.BackgroundWorker()
        Me.ProPanel = New System.Windows.Forms.Panel()
        Me.ProLab = New System.Windows.Forms.Label()
        Me.Bez100 = New System.Windows.Forms.Label()
        Me.PanelLoad = New System.Windows.Forms.Panel()
        Me.LabLoad = New System.Windows.Forms.Label()
        Me.ListD = New System.Windows.Forms.ListView()
        Me.Col1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BkDownload = New System.ComponentModel.BackgroundWorker()
        Me.LabSize = New System.Windows.Forms.Label()
        CType(Me.PictureNORMETO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProPanel.SuspendLayout()
        Me.PanelLoad.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureNORMETO
        '
        Me.PictureNORMETO.Image = My.Resources.normeto_064
        Me.PictureNORMETO.Location = New System.Drawing.Point(12, 7)
        Me.PictureNORMETO.Name = "PictureNORMETO"
        Me.PictureNORMETO.Size = New System.Drawing.Size(64, 64)
        Me.PictureNORMETO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureNORMETO.TabIndex = 0
        Me.PictureNORMETO.TabStop = False
        '
        'Bez04
        '
        Me.Bez04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez04.Location = New System.Drawing.Point(83, 167)
        Me.Bez04.Name = "Bez04"
        Me.Bez04.Size = New System.Drawing.Size(203, 13)
        Me.Bez04.TabIndex = 12
        Me.Bez04.Text = "Max. Datensätze:"
        '
        'Bez01
        '
        Me.Bez01.AutoSize = True
        Me.Bez01.Cursor = System.Windows.Forms.Cursors.Default
        Me.Bez01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez01.Location = New System.Drawing.Point(83, 32)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.Size = New System.Drawing.Size(53, 16)
        Me.Bez01.TabIndex = 13
        Me.Bez01.Text = "Version"
        '
        'TimerStart
        '
        Me.TimerStart.Interval = 500
        '
        'Bez06
        '
        Me.Bez06.AutoSize = True
        Me.Bez06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez06.Location = New System.Drawing.Point(319, 14)
        Me.Bez06.Name = "Bez06"
        Me.Bez06.Size = New System.Drawing.Size(145, 13)
        Me.Bez06.TabIndex = 32
        Me.Bez06.Text = "Vielen Dank an alle Spender:"
        '
        'Normeto
        '
        Me.Normeto.AutoSize = True
        Me.Normeto.Cursor = System.Windows.Forms.Cursors.Default
        Me.Normeto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Normeto.Location = New System.Drawing.Point(82, 9)
        Me.Normeto.Name = "Normeto"
        Me.Normeto.Size = New System.Drawing.Size(110, 20)
        Me.Normeto.TabIndex = 36
        Me.Normeto.Text = "Adress Little"
        '
        'But_Update
        '
        Me.But_Update.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.But_Update.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.But_Update.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gainsboro
        Me.But_Update.FlatAppearance.MouseOverBackColor = System.Drawing.Color.WhiteSmoke
        Me.But_Update.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Update.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Update.ForeColor = System.Drawing.Color.DarkOrange
        Me.But_Update.Location = New System.Drawing.Point(0, 206)
        Me.But_Update.Name = "But_Update"
        Me.But_Update.Size = New System.Drawing.Size(492, 30)
        Me.But_Update.TabIndex = 1
        Me.But_Update.Text = "Vorbereiten ..."
        Me.But_Update.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.But_Update.UseVisualStyleBackColor = True
        '
        'LabAutor
        '
        Me.LabAutor.AutoSize = True
        Me.LabAutor.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabAutor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAutor.Location = New System.Drawing.Point(83, 54)
        Me.LabAutor.Name = "LabAutor"
        Me.LabAutor.Size = New System.Drawing.Size(157, 13)
        Me.LabAutor.TabIndex = 38
        Me.LabAutor.Text = "© Max Mustermann 1994 - 2025"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(312, -32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1, 300)
        Me.Label1.TabIndex = 44
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 236)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(492, 1)
        Me.Label2.TabIndex = 47
        '
        'BkUpdate
        '
        Me.BkUpdate.WorkerSupportsCancellation = True
        '
        'ProPanel
        '
        Me.ProPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ProPanel.Controls.Add(Me.ProLab)
        Me.ProPanel.Location = New System.Drawing.Point(86, 183)
        Me.ProPanel.Name = "ProPanel"
        Me.ProPanel.Size = New System.Drawing.Size(200, 10)
        Me.ProPanel.TabIndex = 0
        '
        'ProLab
        '
        Me.ProLab.BackColor = System.Drawing.Color.Gray
        Me.ProLab.Location = New System.Drawing.Point(-30, -4)
        Me.ProLab.Name = "ProLab"
        Me.ProLab.Size = New System.Drawing.Size(1, 23)
        Me.ProLab.TabIndex = 0
        '
        'Bez100
        '
        Me.Bez100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez100.Location = New System.Drawing.Point(83, 97)
        Me.Bez100.Name = "Bez100"
        Me.Bez100.Size = New System.Drawing.Size(203, 50)
        Me.Bez100.TabIndex = 50
        Me.Bez100.Text = "Spenderversion:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Unbekannt"
        '
        'PanelLoad
        '
        Me.PanelLoad.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelLoad.Controls.Add(Me.LabLoad)
        Me.PanelLoad.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelLoad.Location = New System.Drawing.Point(0, 202)
        Me.PanelLoad.Name = "PanelLoad"
        Me.PanelLoad.Size = New System.Drawing.Size(492, 4)
        Me.PanelLoad.TabIndex = 51
        '
        'LabLoad
        '
        Me.LabLoad.BackColor = System.Drawing.Color.SandyBrown
        Me.LabLoad.Location = New System.Drawing.Point(-55, -12)
        Me.LabLoad.Name = "LabLoad"
        Me.LabLoad.Size = New System.Drawing.Size(41, 38)
        Me.LabLoad.TabIndex = 0
        '
        'ListD
        '
        Me.ListD.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListD.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Col1})
        Me.ListD.ForeColor = System.Drawing.Color.Black
        Me.ListD.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListD.HideSelection = False
        Me.ListD.LabelWrap = False
        Me.ListD.Location = New System.Drawing.Point(322, 32)
        Me.ListD.MultiSelect = False
        Me.ListD.Name = "ListD"
        Me.ListD.Size = New System.Drawing.Size(153, 161)
        Me.ListD.TabIndex = 0
        Me.ListD.TabStop = False
        Me.ListD.UseCompatibleStateImageBehavior = False
        Me.ListD.View = System.Windows.Forms.View.Details
        '
        'Col1
        '
        Me.Col1.Text = "Co"
        Me.Col1.Width = 120
        '
        'BkDownload
        '
        Me.BkDownload.WorkerSupportsCancellation = True
        '
        'LabSize
        '
        Me.LabSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabSize.AutoSize = True
        Me.LabSize.Location = New System.Drawing.Point(83, 180)
        Me.LabSize.Name = "LabSize"
        Me.LabSize.Size = New System.Drawing.Size(19, 13)
        Me.LabSize.TabIndex = 54
        Me.LabSize.Text = "    "
        '
        'Form90
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(492, 237)
        Me.Controls.Add(Me.ListD)
        Me.Controls.Add(Me.Bez100)
        Me.Controls.Add(Me.ProPanel)
        Me.Controls.Add(Me.Bez04)
        Me.Controls.Add(Me.PictureNORMETO)
        Me.Controls.Add(Me.LabAutor)
        Me.Controls.Add(Me.Normeto)
        Me.Controls.Add(Me.Bez01)
        Me.Controls.Add(Me.Bez06)
        Me.Controls.Add(Me.PanelLoad)
        Me.Controls.Add(Me.But_Update)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabSize)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form90"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Informationen"
        CType(Me.PictureNORMETO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProPanel.ResumeLayout(False)
        Me.PanelLoad.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureNORMETO As System.Windows.Forms.PictureBox
    Friend WithEvents Bez04 As System.Windows.Forms.Label
    Friend WithEvents Bez01 As System.Windows.Forms.Label
    Friend WithEvents TimerStart As System.Windows.Forms.Timer
    Friend WithEvents Bez06 As System.Windows.Forms.Label
    Friend WithEvents Normeto As System.Windows.Forms.Label
    Friend WithEvents LabAutor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents But_Update As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BkUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProPanel As System.Windows.Forms.Panel
    Friend WithEvents ProLab As System.Windows.Forms.Label
    Friend WithEvents Bez100 As System.Windows.Forms.Label
    Friend WithEvents PanelLoad As System.Windows.Forms.Panel
    Friend WithEvents LabLoad As System.Windows.Forms.Label
    Friend WithEvents ListD As ListView
    Friend WithEvents Col1 As ColumnHeader
    Friend WithEvents BkDownload As System.ComponentModel.BackgroundWorker
    Friend WithEvents LabSize As Label
End Class
