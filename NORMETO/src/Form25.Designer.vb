<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form25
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form25))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BezM55 = New System.Windows.Forms.Label()
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.Text_Time = New System.Windows.Forms.TextBox()
        Me.BezM50 = New System.Windows.Forms.Label()
        Me.BezM45 = New System.Windows.Forms.Label()
        Me.BezM40 = New System.Windows.Forms.Label()
        Me.BezM35 = New System.Windows.Forms.Label()
        Me.BezM30 = New System.Windows.Forms.Label()
        Me.BezM25 = New System.Windows.Forms.Label()
        Me.BezM20 = New System.Windows.Forms.Label()
        Me.BezM15 = New System.Windows.Forms.Label()
        Me.BezM10 = New System.Windows.Forms.Label()
        Me.BezM05 = New System.Windows.Forms.Label()
        Me.BezM00 = New System.Windows.Forms.Label()
        Me.BezS23 = New System.Windows.Forms.Label()
        Me.BezS22 = New System.Windows.Forms.Label()
        Me.BezS21 = New System.Windows.Forms.Label()
        Me.BezS20 = New System.Windows.Forms.Label()
        Me.BezS19 = New System.Windows.Forms.Label()
        Me.BezS18 = New System.Windows.Forms.Label()
        Me.BezS17 = New System.Windows.Forms.Label()
        Me.BezS16 = New System.Windows.Forms.Label()
        Me.BezS15 = New System.Windows.Forms.Label()
        Me.BezS14 = New System.Windows.Forms.Label()
        Me.BezS13 = New System.Windows.Forms.Label()
        Me.BezS12 = New System.Windows.Forms.Label()
        Me.BezS11 = New System.Windows.Forms.Label()
        Me.BezS10 = New System.Windows.Forms.Label()
        Me.BezS09 = New System.Windows.Forms.Label()
        Me.BezS08 = New System.Windows.Forms.Label()
        Me.BezS07 = New System.Windows.Forms.Label()
        Me.BezS06 = New System.Windows.Forms.Label()
        Me.BezS05 = New System.Windows.Forms.Label()
        Me.BezS04 = New System.Windows.Forms.Label()
        Me.BezS03 = New System.Windows.Forms.Label()
        Me.BezS02 = New System.Windows.Forms.Label()
        Me.BezS01 = New System.Windows.Forms.Label()
        Me.BezS00 = New System.Windows.Forms.Label()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.BezM55)
        Me.Panel1.Controls.Add(Me.Bez01)
        Me.Panel1.Controls.Add(Me.Text_Time)
        Me.Panel1.Controls.Add(Me.BezM50)
        Me.Panel1.Controls.Add(Me.BezM45)
        Me.Panel1.Controls.Add(Me.BezM40)
        Me.Panel1.Controls.Add(Me.BezM35)
        Me.Panel1.Controls.Add(Me.BezM30)
        Me.Panel1.Controls.Add(Me.BezM25)
        Me.Panel1.Controls.Add(Me.BezM20)
        Me.Panel1.Controls.Add(Me.BezM15)
        Me.Panel1.Controls.Add(Me.BezM10)
        Me.Panel1.Controls.Add(Me.BezM05)
        Me.Panel1.Controls.Add(Me.BezM00)
        Me.Panel1.Controls.Add(Me.BezS23)
        Me.Panel1.Controls.Add(Me.BezS22)
        Me.Panel1.Controls.Add(Me.BezS21)
        Me.Panel1.Controls.Add(Me.BezS20)
        Me.Panel1.Controls.Add(Me.BezS19)
        Me.Panel1.Controls.Add(Me.BezS18)
        Me.Panel1.Controls.Add(Me.BezS17)
        Me.Panel1.Controls.Add(Me.BezS16)
        Me.Panel1.Controls.Add(Me.BezS15)
        Me.Panel1.Controls.Add(Me.BezS14)
        Me.Panel1.Controls.Add(Me.BezS13)
        Me.Panel1.Controls.Add(Me.BezS12)
        Me.Panel1.Controls.Add(Me.BezS11)
        Me.Panel1.Controls.Add(Me.BezS10)
        Me.Panel1.Controls.Add(Me.BezS09)
        Me.Panel1.Controls.Add(Me.BezS08)
        Me.Panel1.Controls.Add(Me.BezS07)
        Me.Panel1.Controls.Add(Me.BezS06)
        Me.Panel1.Controls.Add(Me.BezS05)
        Me.Panel1.Controls.Add(Me.BezS04)
        Me.Panel1.Controls.Add(Me.BezS03)
        Me.Panel1.Controls.Add(Me.BezS02)
        Me.Panel1.Controls.Add(Me.BezS01)
        Me.Panel1.Controls.Add(Me.BezS00)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(415, 197)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 15)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "Minute:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Stunde:"
        '
        'BezM55
        '
        Me.BezM55.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM55.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM55.Location = New System.Drawing.Point(339, 113)
        Me.BezM55.Name = "BezM55"
        Me.BezM55.Size = New System.Drawing.Size(25, 20)
        Me.BezM55.TabIndex = 43
        Me.BezM55.Text = "55"
        Me.BezM55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bez01
        '
        Me.Bez01.AutoSize = True
        Me.Bez01.BackColor = System.Drawing.Color.Transparent
        Me.Bez01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez01.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez01.Location = New System.Drawing.Point(246, 166)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.Size = New System.Drawing.Size(43, 13)
        Me.Bez01.TabIndex = 6
        Me.Bez01.Text = "Uhrzeit:"
        '
        'Text_Time
        '
        Me.Text_Time.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Text_Time.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_Time.ForeColor = System.Drawing.Color.Black
        Me.Text_Time.Location = New System.Drawing.Point(298, 166)
        Me.Text_Time.Name = "Text_Time"
        Me.Text_Time.ReadOnly = True
        Me.Text_Time.ShortcutsEnabled = False
        Me.Text_Time.Size = New System.Drawing.Size(97, 15)
        Me.Text_Time.TabIndex = 0
        Me.Text_Time.TabStop = False
        Me.Text_Time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BezM50
        '
        Me.BezM50.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM50.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM50.Location = New System.Drawing.Point(308, 113)
        Me.BezM50.Name = "BezM50"
        Me.BezM50.Size = New System.Drawing.Size(25, 20)
        Me.BezM50.TabIndex = 42
        Me.BezM50.Text = "50"
        Me.BezM50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM45
        '
        Me.BezM45.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM45.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM45.Location = New System.Drawing.Point(277, 113)
        Me.BezM45.Name = "BezM45"
        Me.BezM45.Size = New System.Drawing.Size(25, 20)
        Me.BezM45.TabIndex = 41
        Me.BezM45.Text = "45"
        Me.BezM45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM40
        '
        Me.BezM40.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM40.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM40.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM40.Location = New System.Drawing.Point(246, 113)
        Me.BezM40.Name = "BezM40"
        Me.BezM40.Size = New System.Drawing.Size(25, 20)
        Me.BezM40.TabIndex = 40
        Me.BezM40.Text = "40"
        Me.BezM40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM35
        '
        Me.BezM35.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM35.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM35.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM35.Location = New System.Drawing.Point(215, 113)
        Me.BezM35.Name = "BezM35"
        Me.BezM35.Size = New System.Drawing.Size(25, 20)
        Me.BezM35.TabIndex = 39
        Me.BezM35.Text = "35"
        Me.BezM35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM30
        '
        Me.BezM30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM30.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM30.Location = New System.Drawing.Point(168, 113)
        Me.BezM30.Name = "BezM30"
        Me.BezM30.Size = New System.Drawing.Size(25, 20)
        Me.BezM30.TabIndex = 38
        Me.BezM30.Text = "30"
        Me.BezM30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM25
        '
        Me.BezM25.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM25.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM25.Location = New System.Drawing.Point(137, 113)
        Me.BezM25.Name = "BezM25"
        Me.BezM25.Size = New System.Drawing.Size(25, 20)
        Me.BezM25.TabIndex = 37
        Me.BezM25.Text = "25"
        Me.BezM25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM20
        '
        Me.BezM20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM20.Location = New System.Drawing.Point(106, 113)
        Me.BezM20.Name = "BezM20"
        Me.BezM20.Size = New System.Drawing.Size(25, 20)
        Me.BezM20.TabIndex = 36
        Me.BezM20.Text = "20"
        Me.BezM20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM15
        '
        Me.BezM15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM15.Location = New System.Drawing.Point(75, 113)
        Me.BezM15.Name = "BezM15"
        Me.BezM15.Size = New System.Drawing.Size(25, 20)
        Me.BezM15.TabIndex = 35
        Me.BezM15.Text = "15"
        Me.BezM15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM10
        '
        Me.BezM10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM10.Location = New System.Drawing.Point(44, 113)
        Me.BezM10.Name = "BezM10"
        Me.BezM10.Size = New System.Drawing.Size(25, 20)
        Me.BezM10.TabIndex = 34
        Me.BezM10.Text = "10"
        Me.BezM10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM05
        '
        Me.BezM05.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM05.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM05.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM05.Location = New System.Drawing.Point(13, 113)
        Me.BezM05.Name = "BezM05"
        Me.BezM05.Size = New System.Drawing.Size(25, 20)
        Me.BezM05.TabIndex = 33
        Me.BezM05.Text = "05"
        Me.BezM05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezM00
        '
        Me.BezM00.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezM00.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezM00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezM00.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezM00.Location = New System.Drawing.Point(370, 113)
        Me.BezM00.Name = "BezM00"
        Me.BezM00.Size = New System.Drawing.Size(25, 20)
        Me.BezM00.TabIndex = 32
        Me.BezM00.Text = "00"
        Me.BezM00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS23
        '
        Me.BezS23.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS23.Location = New System.Drawing.Point(342, 58)
        Me.BezS23.Name = "BezS23"
        Me.BezS23.Size = New System.Drawing.Size(25, 20)
        Me.BezS23.TabIndex = 30
        Me.BezS23.Text = "23"
        Me.BezS23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS22
        '
        Me.BezS22.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS22.Location = New System.Drawing.Point(311, 58)
        Me.BezS22.Name = "BezS22"
        Me.BezS22.Size = New System.Drawing.Size(25, 20)
        Me.BezS22.TabIndex = 29
        Me.BezS22.Text = "22"
        Me.BezS22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS21
        '
        Me.BezS21.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS21.Location = New System.Drawing.Point(280, 58)
        Me.BezS21.Name = "BezS21"
        Me.BezS21.Size = New System.Drawing.Size(25, 20)
        Me.BezS21.TabIndex = 28
        Me.BezS21.Text = "21"
        Me.BezS21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS20
        '
        Me.BezS20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS20.Location = New System.Drawing.Point(249, 58)
        Me.BezS20.Name = "BezS20"
        Me.BezS20.Size = New System.Drawing.Size(25, 20)
        Me.BezS20.TabIndex = 27
        Me.BezS20.Text = "20"
        Me.BezS20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS19
        '
        Me.BezS19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS19.Location = New System.Drawing.Point(218, 58)
        Me.BezS19.Name = "BezS19"
        Me.BezS19.Size = New System.Drawing.Size(25, 20)
        Me.BezS19.TabIndex = 26
        Me.BezS19.Text = "19"
        Me.BezS19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS18
        '
        Me.BezS18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS18.Location = New System.Drawing.Point(171, 58)
        Me.BezS18.Name = "BezS18"
        Me.BezS18.Size = New System.Drawing.Size(25, 20)
        Me.BezS18.TabIndex = 25
        Me.BezS18.Text = "18"
        Me.BezS18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS17
        '
        Me.BezS17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS17.Location = New System.Drawing.Point(140, 58)
        Me.BezS17.Name = "BezS17"
        Me.BezS17.Size = New System.Drawing.Size(25, 20)
        Me.BezS17.TabIndex = 24
        Me.BezS17.Text = "17"
        Me.BezS17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS16
        '
        Me.BezS16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS16.Location = New System.Drawing.Point(109, 58)
        Me.BezS16.Name = "BezS16"
        Me.BezS16.Size = New System.Drawing.Size(25, 20)
        Me.BezS16.TabIndex = 23
        Me.BezS16.Text = "16"
        Me.BezS16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS15
        '
        Me.BezS15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS15.Location = New System.Drawing.Point(78, 58)
        Me.BezS15.Name = "BezS15"
        Me.BezS15.Size = New System.Drawing.Size(25, 20)
        Me.BezS15.TabIndex = 22
        Me.BezS15.Text = "15"
        Me.BezS15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS14
        '
        Me.BezS14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS14.Location = New System.Drawing.Point(47, 58)
        Me.BezS14.Name = "BezS14"
        Me.BezS14.Size = New System.Drawing.Size(25, 20)
        Me.BezS14.TabIndex = 21
        Me.BezS14.Text = "14"
        Me.BezS14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS13
        '
        Me.BezS13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS13.Location = New System.Drawing.Point(16, 58)
        Me.BezS13.Name = "BezS13"
        Me.BezS13.Size = New System.Drawing.Size(25, 20)
        Me.BezS13.TabIndex = 20
        Me.BezS13.Text = "13"
        Me.BezS13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS12
        '
        Me.BezS12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS12.Location = New System.Drawing.Point(373, 33)
        Me.BezS12.Name = "BezS12"
        Me.BezS12.Size = New System.Drawing.Size(25, 20)
        Me.BezS12.TabIndex = 19
        Me.BezS12.Text = "12"
        Me.BezS12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS11
        '
        Me.BezS11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS11.Location = New System.Drawing.Point(342, 33)
        Me.BezS11.Name = "BezS11"
        Me.BezS11.Size = New System.Drawing.Size(25, 20)
        Me.BezS11.TabIndex = 18
        Me.BezS11.Text = "11"
        Me.BezS11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS10
        '
        Me.BezS10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS10.Location = New System.Drawing.Point(311, 33)
        Me.BezS10.Name = "BezS10"
        Me.BezS10.Size = New System.Drawing.Size(25, 20)
        Me.BezS10.TabIndex = 17
        Me.BezS10.Text = "10"
        Me.BezS10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS09
        '
        Me.BezS09.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS09.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS09.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS09.Location = New System.Drawing.Point(280, 33)
        Me.BezS09.Name = "BezS09"
        Me.BezS09.Size = New System.Drawing.Size(25, 20)
        Me.BezS09.TabIndex = 16
        Me.BezS09.Text = "09"
        Me.BezS09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS08
        '
        Me.BezS08.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS08.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS08.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS08.Location = New System.Drawing.Point(249, 33)
        Me.BezS08.Name = "BezS08"
        Me.BezS08.Size = New System.Drawing.Size(25, 20)
        Me.BezS08.TabIndex = 15
        Me.BezS08.Text = "08"
        Me.BezS08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS07
        '
        Me.BezS07.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS07.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS07.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS07.Location = New System.Drawing.Point(218, 33)
        Me.BezS07.Name = "BezS07"
        Me.BezS07.Size = New System.Drawing.Size(25, 20)
        Me.BezS07.TabIndex = 14
        Me.BezS07.Text = "07"
        Me.BezS07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS06
        '
        Me.BezS06.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS06.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS06.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS06.Location = New System.Drawing.Point(171, 33)
        Me.BezS06.Name = "BezS06"
        Me.BezS06.Size = New System.Drawing.Size(25, 20)
        Me.BezS06.TabIndex = 13
        Me.BezS06.Text = "06"
        Me.BezS06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS05
        '
        Me.BezS05.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS05.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS05.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS05.Location = New System.Drawing.Point(140, 33)
        Me.BezS05.Name = "BezS05"
        Me.BezS05.Size = New System.Drawing.Size(25, 20)
        Me.BezS05.TabIndex = 12
        Me.BezS05.Text = "05"
        Me.BezS05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS04
        '
        Me.BezS04.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS04.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS04.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS04.Location = New System.Drawing.Point(109, 33)
        Me.BezS04.Name = "BezS04"
        Me.BezS04.Size = New System.Drawing.Size(25, 20)
        Me.BezS04.TabIndex = 11
        Me.BezS04.Text = "04"
        Me.BezS04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS03
        '
        Me.BezS03.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS03.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS03.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS03.Location = New System.Drawing.Point(78, 33)
        Me.BezS03.Name = "BezS03"
        Me.BezS03.Size = New System.Drawing.Size(25, 20)
        Me.BezS03.TabIndex = 10
        Me.BezS03.Text = "03"
        Me.BezS03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS02
        '
        Me.BezS02.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS02.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS02.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS02.Location = New System.Drawing.Point(47, 33)
        Me.BezS02.Name = "BezS02"
        Me.BezS02.Size = New System.Drawing.Size(25, 20)
        Me.BezS02.TabIndex = 9
        Me.BezS02.Text = "02"
        Me.BezS02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS01
        '
        Me.BezS01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS01.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS01.Location = New System.Drawing.Point(16, 33)
        Me.BezS01.Name = "BezS01"
        Me.BezS01.Size = New System.Drawing.Size(25, 20)
        Me.BezS01.TabIndex = 8
        Me.BezS01.Text = "01"
        Me.BezS01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BezS00
        '
        Me.BezS00.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BezS00.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BezS00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BezS00.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezS00.Location = New System.Drawing.Point(373, 58)
        Me.BezS00.Name = "BezS00"
        Me.BezS00.Size = New System.Drawing.Size(25, 20)
        Me.BezS00.TabIndex = 7
        Me.BezS00.Text = "00"
        Me.BezS00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'But_OK
        '
        Me.But_OK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.ForeColor = System.Drawing.Color.Black
        Me.But_OK.Location = New System.Drawing.Point(242, 225)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(79, 26)
        Me.But_OK.TabIndex = 0
        Me.But_OK.Text = "&OK"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'But_ESC
        '
        Me.But_ESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.ForeColor = System.Drawing.Color.Black
        Me.But_ESC.Location = New System.Drawing.Point(327, 225)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 1
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 8.25!)
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(12, 238)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(92, 13)
        Me.LabCopyright.TabIndex = 53
        Me.LabCopyright.Text = "© Kontaktverwaltung.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form25
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(439, 263)
        Me.Controls.Add(Me.LabCopyright)
        Me.Controls.Add(Me.But_ESC)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form25"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Uhrzeit hinzufügen ..."
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Text_Time As TextBox
    Friend WithEvents But_OK As Button
    Friend WithEvents But_ESC As Button
    Friend WithEvents Bez01 As Label
    Friend WithEvents BezS23 As Label
    Friend WithEvents BezS22 As Label
    Friend WithEvents BezS21 As Label
    Friend WithEvents BezS20 As Label
    Friend WithEvents BezS19 As Label
    Friend WithEvents BezS18 As Label
    Friend WithEvents BezS17 As Label
    Friend WithEvents BezS16 As Label
    Friend WithEvents BezS15 As Label
    Friend WithEvents BezS14 As Label
    Friend WithEvents BezS13 As Label
    Friend WithEvents BezS12 As Label
    Friend WithEvents BezS11 As Label
    Friend WithEvents BezS10 As Label
    Friend WithEvents BezS09 As Label
    Friend WithEvents BezS08 As Label
    Friend WithEvents BezS07 As Label
    Friend WithEvents BezS06 As Label
    Friend WithEvents BezS05 As Label
    Friend WithEvents BezS04 As Label
    Friend WithEvents BezS03 As Label
    Friend WithEvents BezS02 As Label
    Friend WithEvents BezS01 As Label
    Friend WithEvents BezS00 As Label
    Friend WithEvents BezM55 As Label
    Friend WithEvents BezM50 As Label
    Friend WithEvents BezM45 As Label
    Friend WithEvents BezM40 As Label
    Friend WithEvents BezM35 As Label
    Friend WithEvents BezM30 As Label
    Friend WithEvents BezM25 As Label
    Friend WithEvents BezM20 As Label
    Friend WithEvents BezM15 As Label
    Friend WithEvents BezM10 As Label
    Friend WithEvents BezM05 As Label
    Friend WithEvents BezM00 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents LabCopyright As Label
End Class
