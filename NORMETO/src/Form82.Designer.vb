<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form82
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form82))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.KwLab1 = New System.Windows.Forms.Label()
        Me.LabW1 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.KwLab2 = New System.Windows.Forms.Label()
        Me.LabW2 = New System.Windows.Forms.Label()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.KwLab3 = New System.Windows.Forms.Label()
        Me.LabW3 = New System.Windows.Forms.Label()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageListCal = New System.Windows.Forms.ImageList(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.KwLab4 = New System.Windows.Forms.Label()
        Me.LabW4 = New System.Windows.Forms.Label()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.KwLab5 = New System.Windows.Forms.Label()
        Me.LabW5 = New System.Windows.Forms.Label()
        Me.ListView5 = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.KwLab6 = New System.Windows.Forms.Label()
        Me.LabW6 = New System.Windows.Forms.Label()
        Me.ListView6 = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.KwLab7 = New System.Windows.Forms.Label()
        Me.LabW7 = New System.Windows.Forms.Label()
        Me.ListView7 = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.KwLab8 = New System.Windows.Forms.Label()
        Me.LabW8 = New System.Windows.Forms.Label()
        Me.ListView8 = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.But_SET = New System.Windows.Forms.Button()
        Me.Lab1 = New System.Windows.Forms.Label()
        Me.LabInfo = New System.Windows.Forms.Label()
        Me.Check7Days = New System.Windows.Forms.CheckBox()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.KwLab1)
        Me.Panel1.Controls.Add(Me.LabW1)
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(180, 119)
        Me.Panel1.TabIndex = 0
        '
        'KwLab1
        '
        Me.KwLab1.AutoSize = True
        Me.KwLab1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KwLab1.Location = New System.Drawing.Point(137, 4)
        Me.KwLab1.Name = "KwLab1"
        Me.KwLab1.Size = New System.Drawing.Size(43, 15)
        Me.KwLab1.TabIndex = 3
        Me.KwLab1.Text = "KW 00"
        '
        'LabW1
        '
        Me.LabW1.AutoSize = True
        Me.LabW1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabW1.Location = New System.Drawing.Point(-1, 0)
        Me.LabW1.Name = "LabW1"
        Me.LabW1.Size = New System.Drawing.Size(28, 19)
        Me.LabW1.TabIndex = 2
        Me.LabW1.Text = "Do"
        Me.LabW1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.DarkOrange
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.LabelWrap = False
        Me.ListView1.Location = New System.Drawing.Point(0, 30)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(180, 89)
        Me.ListView1.TabIndex = 1
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "00.00.0000"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.KwLab2)
        Me.Panel2.Controls.Add(Me.LabW2)
        Me.Panel2.Controls.Add(Me.ListView2)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(198, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(180, 119)
        Me.Panel2.TabIndex = 7
        '
        'KwLab2
        '
        Me.KwLab2.AutoSize = True
        Me.KwLab2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KwLab2.Location = New System.Drawing.Point(137, 3)
        Me.KwLab2.Name = "KwLab2"
        Me.KwLab2.Size = New System.Drawing.Size(43, 15)
        Me.KwLab2.TabIndex = 4
        Me.KwLab2.Text = "KW 00"
        '
        'LabW2
        '
        Me.LabW2.AutoSize = True
        Me.LabW2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabW2.Location = New System.Drawing.Point(0, 0)
        Me.LabW2.Name = "LabW2"
        Me.LabW2.Size = New System.Drawing.Size(28, 19)
        Me.LabW2.TabIndex = 3
        Me.LabW2.Text = "Do"
        Me.LabW2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.ForeColor = System.Drawing.Color.DarkOrange
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView2.HideSelection = False
        Me.ListView2.LabelWrap = False
        Me.ListView2.Location = New System.Drawing.Point(0, 30)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.ShowItemToolTips = True
        Me.ListView2.Size = New System.Drawing.Size(180, 89)
        Me.ListView2.TabIndex = 2
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Width = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(34, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "00.00.0000"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.KwLab3)
        Me.Panel3.Controls.Add(Me.LabW3)
        Me.Panel3.Controls.Add(Me.ListView3)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(384, 28)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(180, 119)
        Me.Panel3.TabIndex = 7
        '
        'KwLab3
        '
        Me.KwLab3.AutoSize = True
        Me.KwLab3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KwLab3.Location = New System.Drawing.Point(137, 4)
        Me.KwLab3.Name = "KwLab3"
        Me.KwLab3.Size = New System.Drawing.Size(43, 15)
        Me.KwLab3.TabIndex = 4
        Me.KwLab3.Text = "KW 00"
        '
        'LabW3
        '
        Me.LabW3.AutoSize = True
        Me.LabW3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabW3.Location = New System.Drawing.Point(-1, 0)
        Me.LabW3.Name = "LabW3"
        Me.LabW3.Size = New System.Drawing.Size(28, 19)
        Me.LabW3.TabIndex = 3
        Me.LabW3.Text = "Do"
        Me.LabW3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListView3
        '
        Me.ListView3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListView3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView3.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView3.ForeColor = System.Drawing.Color.DarkOrange
        Me.ListView3.FullRowSelect = True
        Me.ListView3.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView3.HideSelection = False
        Me.ListView3.LabelWrap = False
        Me.ListView3.Location = New System.Drawing.Point(0, 30)
        Me.ListView3.MultiSelect = False
        Me.ListView3.Name = "ListView3"
        Me.ListView3.ShowItemToolTips = True
        Me.ListView3.Size = New System.Drawing.Size(180, 89)
        Me.ListView3.SmallImageList = Me.ImageListCal
        Me.ListView3.TabIndex = 2
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Width = 20
        '
        'ImageListCal
        '
        Me.ImageListCal.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListCal.ImageSize = New System.Drawing.Size(4, 16)
        Me.ImageListCal.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(33, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "00.00.0000"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.KwLab4)
        Me.Panel4.Controls.Add(Me.LabW4)
        Me.Panel4.Controls.Add(Me.ListView4)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Location = New System.Drawing.Point(570, 28)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(180, 119)
        Me.Panel4.TabIndex = 7
        '
        'KwLab4
        '
        Me.KwLab4.AutoSize = True
        Me.KwLab4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KwLab4.Location = New System.Drawing.Point(137, 4)
        Me.KwLab4.Name = "KwLab4"
        Me.KwLab4.Size = New System.Drawing.Size(43, 15)
        Me.KwLab4.TabIndex = 4
        Me.KwLab4.Text = "KW 00"
        '
        'LabW4
        '
        Me.LabW4.AutoSize = True
        Me.LabW4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabW4.Location = New System.Drawing.Point(0, -1)
        Me.LabW4.Name = "LabW4"
        Me.LabW4.Size = New System.Drawing.Size(28, 19)
        Me.LabW4.TabIndex = 3
        Me.LabW4.Text = "Do"
        Me.LabW4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListView4
        '
        Me.ListView4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView4.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView4.ForeColor = System.Drawing.Color.DarkOrange
        Me.ListView4.FullRowSelect = True
        Me.ListView4.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView4.HideSelection = False
        Me.ListView4.LabelWrap = False
        Me.ListView4.Location = New System.Drawing.Point(0, 30)
        Me.ListView4.MultiSelect = False
        Me.ListView4.Name = "ListView4"
        Me.ListView4.ShowItemToolTips = True
        Me.ListView4.Size = New System.Drawing.Size(180, 89)
        Me.ListView4.TabIndex = 2
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Width = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(38, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "00.00.0000"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.KwLab5)
        Me.Panel5.Controls.Add(Me.LabW5)
        Me.Panel5.Controls.Add(Me.ListView5)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Location = New System.Drawing.Point(12, 153)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(180, 119)
        Me.Panel5.TabIndex = 7
        '
        'KwLab5
        '
        Me.KwLab5.AutoSize = True
        Me.KwLab5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KwLab5.Location = New System.Drawing.Point(137, 4)
        Me.KwLab5.Name = "KwLab5"
        Me.KwLab5.Size = New System.Drawing.Size(43, 15)
        Me.KwLab5.TabIndex = 4
        Me.KwLab5.Text = "KW 00"
        '
        'LabW5
        '
        Me.LabW5.AutoSize = True
        Me.LabW5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabW5.Location = New System.Drawing.Point(-1, 0)
        Me.LabW5.Name = "LabW5"
        Me.LabW5.Size = New System.Drawing.Size(28, 19)
        Me.LabW5.TabIndex = 3
        Me.LabW5.Text = "Do"
        Me.LabW5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListView5
        '
        Me.ListView5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView5.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.ListView5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView5.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView5.ForeColor = System.Drawing.Color.DarkOrange
        Me.ListView5.FullRowSelect = True
        Me.ListView5.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView5.HideSelection = False
        Me.ListView5.LabelWrap = False
        Me.ListView5.Location = New System.Drawing.Point(0, 31)
        Me.ListView5.MultiSelect = False
        Me.ListView5.Name = "ListView5"
        Me.ListView5.ShowItemToolTips = True
        Me.ListView5.Size = New System.Drawing.Size(180, 88)
        Me.ListView5.TabIndex = 2
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Width = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(33, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "00.00.0000"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel6.Controls.Add(Me.KwLab6)
        Me.Panel6.Controls.Add(Me.LabW6)
        Me.Panel6.Controls.Add(Me.ListView6)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Location = New System.Drawing.Point(198, 153)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(180, 119)
        Me.Panel6.TabIndex = 7
        '
        'KwLab6
        '
        Me.KwLab6.AutoSize = True
        Me.KwLab6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KwLab6.Location = New System.Drawing.Point(137, 4)
        Me.KwLab6.Name = "KwLab6"
        Me.KwLab6.Size = New System.Drawing.Size(43, 15)
        Me.KwLab6.TabIndex = 4
        Me.KwLab6.Text = "KW 00"
        '
        'LabW6
        '
        Me.LabW6.AutoSize = True
        Me.LabW6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabW6.Location = New System.Drawing.Point(0, 0)
        Me.LabW6.Name = "LabW6"
        Me.LabW6.Size = New System.Drawing.Size(28, 19)
        Me.LabW6.TabIndex = 3
        Me.LabW6.Text = "Do"
        Me.LabW6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListView6
        '
        Me.ListView6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView6.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12})
        Me.ListView6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView6.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView6.ForeColor = System.Drawing.Color.DarkOrange
        Me.ListView6.FullRowSelect = True
        Me.ListView6.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView6.HideSelection = False
        Me.ListView6.LabelWrap = False
        Me.ListView6.Location = New System.Drawing.Point(0, 31)
        Me.ListView6.MultiSelect = False
        Me.ListView6.Name = "ListView6"
        Me.ListView6.ShowItemToolTips = True
        Me.ListView6.Size = New System.Drawing.Size(180, 88)
        Me.ListView6.TabIndex = 2
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Width = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(34, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "00.00.0000"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel7.Controls.Add(Me.KwLab7)
        Me.Panel7.Controls.Add(Me.LabW7)
        Me.Panel7.Controls.Add(Me.ListView7)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Location = New System.Drawing.Point(384, 153)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(180, 119)
        Me.Panel7.TabIndex = 8
        '
        'KwLab7
        '
        Me.KwLab7.AutoSize = True
        Me.KwLab7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KwLab7.Location = New System.Drawing.Point(137, 4)
        Me.KwLab7.Name = "KwLab7"
        Me.KwLab7.Size = New System.Drawing.Size(43, 15)
        Me.KwLab7.TabIndex = 4
        Me.KwLab7.Text = "KW 00"
        '
        'LabW7
        '
        Me.LabW7.AutoSize = True
        Me.LabW7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabW7.Location = New System.Drawing.Point(-1, 0)
        Me.LabW7.Name = "LabW7"
        Me.LabW7.Size = New System.Drawing.Size(28, 19)
        Me.LabW7.TabIndex = 3
        Me.LabW7.Text = "Do"
        Me.LabW7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListView7
        '
        Me.ListView7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView7.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14})
        Me.ListView7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView7.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView7.ForeColor = System.Drawing.Color.DarkOrange
        Me.ListView7.FullRowSelect = True
        Me.ListView7.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView7.HideSelection = False
        Me.ListView7.LabelWrap = False
        Me.ListView7.Location = New System.Drawing.Point(0, 31)
        Me.ListView7.MultiSelect = False
        Me.ListView7.Name = "ListView7"
        Me.ListView7.ShowItemToolTips = True
        Me.ListView7.Size = New System.Drawing.Size(180, 88)
        Me.ListView7.TabIndex = 2
        Me.ListView7.UseCompatibleStateImageBehavior = False
        Me.ListView7.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Width = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(33, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "00.00.0000"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel8.Controls.Add(Me.KwLab8)
        Me.Panel8.Controls.Add(Me.LabW8)
        Me.Panel8.Controls.Add(Me.ListView8)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Location = New System.Drawing.Point(570, 153)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(180, 119)
        Me.Panel8.TabIndex = 9
        '
        'KwLab8
        '
        Me.KwLab8.AutoSize = True
        Me.KwLab8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KwLab8.Location = New System.Drawing.Point(137, 4)
        Me.KwLab8.Name = "KwLab8"
        Me.KwLab8.Size = New System.Drawing.Size(43, 15)
        Me.KwLab8.TabIndex = 4
        Me.KwLab8.Text = "KW 00"
        '
        'LabW8
        '
        Me.LabW8.AutoSize = True
        Me.LabW8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabW8.Location = New System.Drawing.Point(0, 0)
        Me.LabW8.Name = "LabW8"
        Me.LabW8.Size = New System.Drawing.Size(28, 19)
        Me.LabW8.TabIndex = 3
        Me.LabW8.Text = "Do"
        Me.LabW8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListView8
        '
        Me.ListView8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListView8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView8.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader16})
        Me.ListView8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ListView8.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView8.ForeColor = System.Drawing.Color.DarkOrange
        Me.ListView8.FullRowSelect = True
        Me.ListView8.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView8.HideSelection = False
        Me.ListView8.LabelWrap = False
        Me.ListView8.Location = New System.Drawing.Point(0, 31)
        Me.ListView8.MultiSelect = False
        Me.ListView8.Name = "ListView8"
        Me.ListView8.ShowItemToolTips = True
        Me.ListView8.Size = New System.Drawing.Size(180, 88)
        Me.ListView8.TabIndex = 2
        Me.ListView8.UseCompatibleStateImageBehavior = False
        Me.ListView8.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Width = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(34, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 15)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "00.00.0000"
        '
        'But_SET
        '
        Me.But_SET.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_SET.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_SET.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_SET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_SET.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_SET.Location = New System.Drawing.Point(641, 321)
        Me.But_SET.Name = "But_SET"
        Me.But_SET.Size = New System.Drawing.Size(104, 26)
        Me.But_SET.TabIndex = 0
        Me.But_SET.Text = "&Schließen"
        Me.But_SET.UseVisualStyleBackColor = False
        '
        'Lab1
        '
        Me.Lab1.BackColor = System.Drawing.Color.DarkOrange
        Me.Lab1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab1.Location = New System.Drawing.Point(9, 5)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(186, 145)
        Me.Lab1.TabIndex = 11
        Me.Lab1.Text = "Heute"
        '
        'LabInfo
        '
        Me.LabInfo.AutoSize = True
        Me.LabInfo.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabInfo.Location = New System.Drawing.Point(9, 293)
        Me.LabInfo.Name = "LabInfo"
        Me.LabInfo.Size = New System.Drawing.Size(342, 26)
        Me.LabInfo.TabIndex = 12
        Me.LabInfo.Text = "Es konnten keine Termine oder Geburstage für den oben dargestellten " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zeitraum ermittelt w" & _
    "erden."
        Me.LabInfo.Visible = False
        '
        'Check7Days
        '
        Me.Check7Days.AutoSize = True
        Me.Check7Days.Location = New System.Drawing.Point(9, 330)
        Me.Check7Days.Name = "Check7Days"
        Me.Check7Days.Size = New System.Drawing.Size(272, 17)
        Me.Check7Days.TabIndex = 13
        Me.Check7Days.Text = "&Beim Start von Adress Little dieses Fenster anzeigen"
        Me.Check7Days.UseVisualStyleBackColor = True
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(658, 293)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 52
        Me.LabCopyright.Text = "© kontaktverwaltung.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form82
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(761, 363)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.Check7Days)
        Me.Controls.Add(Me.LabInfo)
        Me.Controls.Add(Me.But_SET)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Lab1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form82"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Übersicht aller Ereignisse in den nächsten 7 Tagen ..."
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents But_SET As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Lab1 As Label
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ListView2 As ListView
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ListView3 As ListView
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ListView4 As ListView
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents ListView5 As ListView
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents ColumnHeader10 As ColumnHeader
    Friend WithEvents ListView6 As ListView
    Friend WithEvents ColumnHeader11 As ColumnHeader
    Friend WithEvents ColumnHeader12 As ColumnHeader
    Friend WithEvents ListView7 As ListView
    Friend WithEvents ColumnHeader13 As ColumnHeader
    Friend WithEvents ColumnHeader14 As ColumnHeader
    Friend WithEvents ListView8 As ListView
    Friend WithEvents ColumnHeader15 As ColumnHeader
    Friend WithEvents ColumnHeader16 As ColumnHeader
    Friend WithEvents LabW1 As Label
    Friend WithEvents LabW2 As Label
    Friend WithEvents LabW3 As Label
    Friend WithEvents LabW4 As Label
    Friend WithEvents LabW5 As Label
    Friend WithEvents LabW6 As Label
    Friend WithEvents LabW7 As Label
    Friend WithEvents LabW8 As Label
    Friend WithEvents ImageListCal As ImageList
    Friend WithEvents LabInfo As Label
    Friend WithEvents Check7Days As CheckBox
    Friend WithEvents LabCopyright As Label
    Friend WithEvents KwLab1 As Label
    Friend WithEvents KwLab2 As Label
    Friend WithEvents KwLab3 As Label
    Friend WithEvents KwLab4 As Label
    Friend WithEvents KwLab5 As Label
    Friend WithEvents KwLab6 As Label
    Friend WithEvents KwLab7 As Label
    Friend WithEvents KwLab8 As Label
End Class
