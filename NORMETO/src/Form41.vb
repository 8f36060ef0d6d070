<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form41
    Inherits System.Windows.Forms.Form

    Dim StartDataSumme As Integer
    Dim fIndex As Integer
    Dim rAnz As Integer
    Dim wAnz As Integer
    Dim fRead() As DVVVA
    Dim fWrite() As String
    Dim TrennZeichen As String
    Dim FirstLine As String
    Dim RowAnz As Integer

    Public Sub New()
        InitializeComponent()
        ' KeyPreview lets the form see key presses before the focused control does, so
        ' Form41_KeyDown catches Escape wherever the focus is, including inside ListCSV or
        ' TextFeld.
        Me.KeyPreview = True
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In the Finally block the base dispose still runs if disposing the components throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form41))
        Me.ListCSV = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Bez04 = New System.Windows.Forms.Label()
        Me.TextFeld = New System.Windows.Forms.TextBox()
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.ComboFeld = New System.Windows.Forms.ComboBox()
        Me.BezInfo = New System.Windows.Forms.Label()
        Me.LabCopyright = New System.Windows.Forms.Label()
        Me.Text_CSVdat = New System.Windows.Forms.TextBox()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.Dunkel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Bez05 = New System.Windows.Forms.Label()
        Me.Dunkel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListCSV
        '
        Me.ListCSV.BackColor = System.Drawing.Color.Gainsboro
        Me.ListCSV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListCSV.ForeColor = System.Drawing.Color.Black
        Me.ListCSV.FullRowSelect = True
        Me.ListCSV.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListCSV.HideSelection = False
        Me.ListCSV.LabelWrap = False
        Me.ListCSV.Location = New System.Drawing.Point(23, 85)
        Me.ListCSV.Name = "ListCSV"
        Me.ListCSV.Size = New System.Drawing.Size(368, 198)
        Me.ListCSV.TabIndex = 0
        Me.ListCSV.UseCompatibleStateImageBehavior = False
        Me.ListCSV.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "CSV - Datei:"
        Me.ColumnHeader1.Width = 88
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Adress Little:"
        Me.ColumnHeader2.Width = 98
        '
        'Bez04
        '
        Me.Bez04.AutoSize = True
        Me.Bez04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez04.Location = New System.Drawing.Point(397, 85)
        Me.Bez04.Name = "Bez04"
        Me.Bez04.Size = New System.Drawing.Size(50, 13)
        Me.Bez04.TabIndex = 10
        Me.Bez04.Text = "Auswahl:"
        '
        'TextFeld
        '
        Me.TextFeld.BackColor = System.Drawing.Color.Gainsboro
        Me.TextFeld.ForeColor = System.Drawing.Color.Black
        Me.TextFeld.Location = New System.Drawing.Point(400, 101)
        Me.TextFeld.Name = "TextFeld"
        Me.TextFeld.Size = New System.Drawing.Size(204, 20)
        Me.TextFeld.TabIndex = 1
        '
        'Bez01
        '
        Me.Bez01.AutoSize = True
        Me.Bez01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez01.Location = New System.Drawing.Point(397, 137)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.Size = New System.Drawing.Size(116, 13)
        Me.Bez01.TabIndex = 7
        Me.Bez01.Text = "Zuordnung ändern auf:"
        '
        'ComboFeld
        '
        Me.ComboFeld.BackColor = System.Drawing.Color.Gainsboro
        Me.ComboFeld.Enabled = False
        Me.ComboFeld.ForeColor = System.Drawing.Color.Black
        Me.ComboFeld.FormattingEnabled = True
        Me.ComboFeld.Location = New System.Drawing.Point(400, 153)
        Me.ComboFeld.Name = "ComboFeld"
        Me.ComboFeld.Size = New System.Drawing.Size(204, 21)
        Me.ComboFeld.TabIndex = 2
        '
        'BezInfo
        '
        Me.BezInfo.AutoSize = True
        Me.BezInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BezInfo.Location = New System.Drawing.Point(20, 286)
        Me.BezInfo.Name = "BezInfo"
        Me.BezInfo.Size = New System.Drawing.Size(520, 13)
        Me.BezInfo.TabIndex = 0
        Me.BezInfo.Text = "Das Datenfeld ""Name"" in der Spalte ""Adress Little"" muss zugeordnet werden, damit ei" & _
    "n Import erfolgen kann."
        Me.BezInfo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.BezInfo.Visible = False
        '
        'LabCopyright
        '
        Me.LabCopyright.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCopyright.AutoSize = True
        Me.LabCopyright.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCopyright.ForeColor = System.Drawing.Color.Silver
        Me.LabCopyright.Location = New System.Drawing.Point(23, 23)
        Me.LabCopyright.Name = "LabCopyright"
        Me.LabCopyright.Size = New System.Drawing.Size(105, 15)
        Me.LabCopyright.TabIndex = 53
        Me.LabCopyright.Text = "© Software.example"
        Me.LabCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text_CSVdat
        '
        Me.Text_CSVdat.BackColor = System.Drawing.Color.Gainsboro
        Me.Text_CSVdat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_CSVdat.Location = New System.Drawing.Point(23, 30)
        Me.Text_CSVdat.Name = "Text_CSVdat"
        Me.Text_CSVdat.ReadOnly = True
        Me.Text_CSVdat.ShortcutsEnabled = False
        Me.Text_CSVdat.Size = New System.Drawing.Size(581, 20)
        Me.Text_CSVdat.TabIndex = 3
        Me.Text_CSVdat.TabStop = False
        '
        'But_ESC
        '
        Me.But_ESC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_ESC.BackColor = System.Drawing.Color.White
        Me.But_ESC.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_ESC.FlatAppearance.BorderSize = 0
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ESC.ForeColor = System.Drawing.Color.Black
        Me.But_ESC.Location = New System.Drawing.Point(513, 9)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 5
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'But_OK
        '
        Me.But_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OK.BackColor = System.Drawing.Color.White
        Me.But_OK.Enabled = False
        Me.But_OK.FlatAppearance.BorderSize = 0
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.ForeColor = System.Drawing.Color.Black
        Me.But_OK.Location = New System.Drawing.Point(426, 9)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(81, 26)
        Me.But_OK.TabIndex = 4
        Me.But_OK.Text = "&OK"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'Dunkel
        '
        Me.Dunkel.BackColor = System.Drawing.Color.Gainsboro
        Me.Dunkel.Controls.Add(Me.But_ESC)
        Me.Dunkel.Controls.Add(Me.But_OK)
        Me.Dunkel.Controls.Add(Me.LabCopyright)
        Me.Dunkel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Dunkel.Location = New System.Drawing.Point(0, 325)
        Me.Dunkel.Name = "Dunkel"
        Me.Dunkel.Size = New System.Drawing.Size(625, 47)
        Me.Dunkel.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(20, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 15)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "CSV - Text mit Trennzeichen:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(20, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 15)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Datenfelder zuordnen:"
        '
        'Bez05
        '
        Me.Bez05.AutoSize = True
        Me.Bez05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bez05.Location = New System.Drawing.Point(190, 14)
        Me.Bez05.Name = "Bez05"
        Me.Bez05.Size = New System.Drawing.Size(16, 13)
        Me.Bez05.TabIndex = 56
        Me.Bez05.Text = "   "
        '
        'Form41
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(625, 372)
        Me.Controls.Add(Me.Bez05)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListCSV)
        Me.Controls.Add(Me.Bez04)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextFeld)
        Me.Controls.Add(Me.Text_CSVdat)
        Me.Controls.Add(Me.Bez01)
        Me.Controls.Add(Me.ComboFeld)
        Me.Controls.Add(Me.BezInfo)
        Me.Controls.Add(Me.Dunkel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form41"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importiere Datensätze aus CSV-Datei ..."
        Me.Dunkel.ResumeLayout(False)
        Me.Dunkel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents is what allows the Handles clauses below, such as But_OK.Click, to bind to these
    ''' designer controls.
    ''' </summary>
    Friend WithEvents ListCSV As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Text_CSVdat As System.Windows.Forms.TextBox
    Friend WithEvents ComboFeld As System.Windows.Forms.ComboBox
    Friend WithEvents TextFeld As System.Windows.Forms.TextBox
    Friend WithEvents Bez01 As System.Windows.Forms.Label
    Friend WithEvents But_ESC As System.Windows.Forms.Button
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents Dunkel As System.Windows.Forms.Panel
    Friend WithEvents BezInfo As System.Windows.Forms.Label
    Friend WithEvents Bez04 As System.Windows.Forms.Label
    Friend WithEvents LabCopyright As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Bez05 As System.Windows.Forms.Label

    ''' <summary>
    ''' Load picks one of two import modes from Grund.Form41Typ. Both modes do the same steps in the
    ''' same order: set the caption, capture DataSumme, show the file path in Bez05, get the
    ''' first-line string, check it, and call BUT_OK_AN.
    ''' </summary>
    Private Sub Form41_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Grund.Form41Pos Then
            ' Must be Manual before Left and Top are set, or the CenterParent position from the
            ' designer would replace them.
            StartPosition = FormStartPosition.Manual
            Me.Left = My.Forms.Form32.Left
            ' PointToScreen(0,0).Y minus Location.Y is the title bar and border height. If
            ' Form32.Top is 200 and that height is 31, this form's top lands at 231.
            Me.Top = My.Forms.Form32.Top + (Me.PointToScreen(New Point(0, 0)).Y - Location.Y)
        End If

        ' Stays True until FormClosing resets it, whichever way the dialog is closed.
        Grund.InWork = True
        ' Cleared on every load, so no value left from an earlier opening of the dialog survives
        ' into this one.
        Grund.Form41Data = ""

        ' Colours are applied before the mode branch, so a message box raised in the branch
        ' already appears over the themed form.
        Call Set_Color()

        Grund.sAnzImpo = 0
        ' With sAnzImpo at 0 this leaves SafeImpo with one element, index 0, before any import
        ' runs.
        ReDim Grund.SafeImpo(Grund.sAnzImpo)
        ' Form41Typ is a Boolean, so these two cases cover every value. False reads
        ' Grund.ImportDefault_CSVfile, and True reads Grund.ImportSafe_CSVfile.
        Select Case Grund.Form41Typ
            Case False 'Datenbank

                Me.Text = "Importiere Datensätze aus CSV-Datei ..."
                ' Holds the record count as it was before the import.
                StartDataSumme = DataSumme

                '---------------------------------
                Bez05.Text = Grund.ImportDefault_CSVfile
                ' The string returned for the file is kept in FirstLine and is then passed,
                ' unchanged, to FirstLineSet_CSV_Default for the delimiter check.
                FirstLine = FristLineGetString_CSV_Default(Grund.ImportDefault_CSVfile, 1)

                ' A failed delimiter check only shows a message, and the dialog stays open.
                If FirstLineSet_CSV_Default(FirstLine) = False Then
                    Call MSG_SHOW(Me, 1, 1, 1, "Die Datei kann nicht mit dem aktuellen Trennzeichen importiert werden!", "")
                End If
                Debug.Print("ImportCSVfile " & Grund.ImportDefault_CSVfile)

                ' Runs whether or not the delimiter check passed, because the failed check only
                ' shows a message.
                Call BUT_OK_AN()

            Case True 'Safe

                Me.Text = "Importiere aus CSV-Datei ..."
                ' In safe mode the second column lists login fields rather than address fields.
                ListCSV.Columns(1).Text = "Logins"
                StartDataSumme = DataSumme

                Bez05.Text = Grund.ImportSafe_CSVfile
                FirstLine = FristLineGetString_CSV_Safe(Grund.ImportSafe_CSVfile, 1)

                If FirstLineSet_CSV_Safe(FirstLine) = False Then
                    Call MSG_SHOW(Me, 1, 1, 1, "Die Datei kann nicht mit dem aktuellen Trennzeichen importiert werden!", "")
                End If
                Debug.Print("ImportSafe_CSVfile " & Grund.ImportSafe_CSVfile)

                Call BUT_OK_AN()

        End Select
    End Sub

    Private Sub Form41_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the dialog without any import. The close still goes through FormClosing,
        ' which resets InWork and Form41Pos.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' FormClosing runs on every way out of the dialog: OK, Abbrechen, Escape and the title bar.
    ''' </summary>
    Private Sub Form41_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Resetting this makes the next opening use the designer's CenterParent position unless
        ' Form41Pos is set again.
        Grund.Form41Pos = False
        Grund.InWork = False
    End Sub

    ''' <summary>
    ''' Colours come from Grund.ASet. f7_Color0 is the background of the form and the list,
    ''' f7_Color3 is the background of the panel and the input fields, f7_Color1 is the list text,
    ''' and f7_Color2 is the input text.
    ''' </summary>
    Private Sub Set_Color()
        Me.BackColor = Grund.ASet.f7_Color0

        Dunkel.BackColor = Grund.ASet.f7_Color3
        ListCSV.BackColor = Grund.ASet.f7_Color0
        ListCSV.ForeColor = Grund.ASet.f7_Color1

        TextFeld.BackColor = Grund.ASet.f7_Color3
        TextFeld.ForeColor = Grund.ASet.f7_Color2

        Text_CSVdat.BackColor = Grund.ASet.f7_Color3
        Text_CSVdat.ForeColor = Grund.ASet.f7_Color2

        ComboFeld.BackColor = Grund.ASet.f7_Color3
        ComboFeld.ForeColor = Grund.ASet.f7_Color2

        ' Only dark mode changes the buttons, so light mode keeps the white and black set in the
        ' designer.
        If Grund.ASet.f1_DarkMode Then
            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_OK.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' But_OK starts disabled in the designer, so this handler runs only after the button has been
    ''' enabled. It reads the file with the CSV_ReadFile function that matches the mode chosen at
    ''' load time.
    ''' </summary>
    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        Select Case Grund.Form41Typ
            Case False 'Datenbank

                If CSV_ReadFile_Default(Grund.ImportDefault_CSVfile) = False Then
                    ' Only the database-mode failure message asks the user to quit the program.
                    ' The safe-mode message below does not.
                    Call MSG_SHOW(Me, 1, 4, 1, "Die Daten konnten nicht korrekt importiert werden! Bitte beenden Sie Adress Little.", "")
                    ' ANT41 tells the caller whether the import succeeded, and the dialog closes
                    ' either way.
                    Grund.ANT41 = False
                Else
                    Grund.ANT41 = True
                End If

            Case True 'Safe

                If CSV_ReadFile_Safe(Grund.ImportSafe_CSVfile) = False Then
                    Call MSG_SHOW(Me, 1, 4, 1, "Die Daten konnten nicht korrekt importiert werden!", "")
                    Grund.ANT41 = False
                Else
                    Grund.ANT41 = True
                End If
        End Select
        ' But_OK sets no DialogResult, so the outcome of the import is carried only by ANT41.
        Me.Close()
    End Sub

End Class
