<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form26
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GrpPage = New System.Windows.Forms.GroupBox()
        Me.GrpData = New System.Windows.Forms.GroupBox()
        Me.Bez01 = New System.Windows.Forms.Label()
        Me.Bez02 = New System.Windows.Forms.Label()
        Me.TextHead = New System.Windows.Forms.TextBox()
        Me.TextWater = New System.Windows.Forms.TextBox()
        Me.Chk_Water45 = New System.Windows.Forms.CheckBox()
        Me.Chk_Date = New System.Windows.Forms.CheckBox()
        Me.Chk_Page = New System.Windows.Forms.CheckBox()
        Me.Chk_Sort = New System.Windows.Forms.CheckBox()
        Me.Chk_Gray = New System.Windows.Forms.CheckBox()
        Me.Chk_BigFont = New System.Windows.Forms.CheckBox()
        Me.Chk_Alias = New System.Windows.Forms.CheckBox()
        Me.Chk_Data = New System.Windows.Forms.CheckBox()
        Me.Chk_Grp = New System.Windows.Forms.CheckBox()
        Me.Chk_Sta = New System.Windows.Forms.CheckBox()
        Me.Chk_Foto = New System.Windows.Forms.CheckBox()
        Me.Chk_Links = New System.Windows.Forms.CheckBox()
        Me.Chk_Privat = New System.Windows.Forms.CheckBox()
        Me.Chk_Office = New System.Windows.Forms.CheckBox()
        Me.Chk_Bank = New System.Windows.Forms.CheckBox()
        Me.Chk_Other = New System.Windows.Forms.CheckBox()
        Me.Chk_ZA = New System.Windows.Forms.CheckBox()
        Me.Chk_ZB = New System.Windows.Forms.CheckBox()
        Me.Chk_ZC = New System.Windows.Forms.CheckBox()
        Me.Chk_Bem = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.But_ESC = New System.Windows.Forms.Button()
        Me.GrpPage.SuspendLayout()
        Me.GrpData.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpPage
        '
        Me.GrpPage.Controls.Add(Me.Bez01)
        Me.GrpPage.Controls.Add(Me.Bez02)
        Me.GrpPage.Controls.Add(Me.TextHead)
        Me.GrpPage.Controls.Add(Me.TextWater)
        Me.GrpPage.Controls.Add(Me.Chk_Water45)
        Me.GrpPage.Controls.Add(Me.Chk_Date)
        Me.GrpPage.Controls.Add(Me.Chk_Page)
        Me.GrpPage.Controls.Add(Me.Chk_Sort)
        Me.GrpPage.Controls.Add(Me.Chk_Gray)
        Me.GrpPage.Controls.Add(Me.Chk_BigFont)
        Me.GrpPage.Controls.Add(Me.Chk_Alias)
        Me.GrpPage.Location = New System.Drawing.Point(12, 12)
        Me.GrpPage.Name = "GrpPage"
        Me.GrpPage.Size = New System.Drawing.Size(320, 296)
        Me.GrpPage.TabIndex = 0
        Me.GrpPage.TabStop = False
        Me.GrpPage.Text = "Seite"
        '
        'GrpData
        '
        Me.GrpData.Controls.Add(Me.Chk_Data)
        Me.GrpData.Controls.Add(Me.Chk_Grp)
        Me.GrpData.Controls.Add(Me.Chk_Sta)
        Me.GrpData.Controls.Add(Me.Chk_Foto)
        Me.GrpData.Controls.Add(Me.Chk_Links)
        Me.GrpData.Controls.Add(Me.Chk_Privat)
        Me.GrpData.Controls.Add(Me.Chk_Office)
        Me.GrpData.Controls.Add(Me.Chk_Bank)
        Me.GrpData.Controls.Add(Me.Chk_Other)
        Me.GrpData.Controls.Add(Me.Chk_ZA)
        Me.GrpData.Controls.Add(Me.Chk_ZB)
        Me.GrpData.Controls.Add(Me.Chk_ZC)
        Me.GrpData.Controls.Add(Me.Chk_Bem)
        Me.GrpData.Location = New System.Drawing.Point(344, 12)
        Me.GrpData.Name = "GrpData"
        Me.GrpData.Size = New System.Drawing.Size(200, 296)
        Me.GrpData.TabIndex = 1
        Me.GrpData.TabStop = False
        Me.GrpData.Text = "Inhalt je Eintrag"
        '
        'Bez01
        '
        Me.Bez01.AutoSize = True
        Me.Bez01.Location = New System.Drawing.Point(10, 22)
        Me.Bez01.Name = "Bez01"
        Me.Bez01.TabIndex = 0
        Me.Bez01.Text = "Seiten&titel:"
        '
        'Bez02
        '
        Me.Bez02.AutoSize = True
        Me.Bez02.Location = New System.Drawing.Point(10, 68)
        Me.Bez02.Name = "Bez02"
        Me.Bez02.TabIndex = 2
        Me.Bez02.Text = "&Wasserzeichen:"
        '
        'TextHead
        '
        Me.TextHead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextHead.Location = New System.Drawing.Point(10, 40)
        Me.TextHead.Name = "TextHead"
        Me.TextHead.Size = New System.Drawing.Size(300, 20)
        Me.TextHead.TabIndex = 1
        '
        'TextWater
        '
        Me.TextWater.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextWater.Location = New System.Drawing.Point(10, 86)
        Me.TextWater.Name = "TextWater"
        Me.TextWater.Size = New System.Drawing.Size(300, 20)
        Me.TextWater.TabIndex = 3
        '
        'Chk_Water45
        '
        Me.Chk_Water45.Location = New System.Drawing.Point(10, 110)
        Me.Chk_Water45.Name = "Chk_Water45"
        Me.Chk_Water45.Size = New System.Drawing.Size(300, 20)
        Me.Chk_Water45.TabIndex = 4
        Me.Chk_Water45.Text = "Wasserzeichen ansteigend (links unten nach rechts oben)"
        '
        'Chk_Date
        '
        Me.Chk_Date.Location = New System.Drawing.Point(10, 140)
        Me.Chk_Date.Name = "Chk_Date"
        Me.Chk_Date.Size = New System.Drawing.Size(300, 20)
        Me.Chk_Date.TabIndex = 5
        Me.Chk_Date.Text = "&Datum in der Fußzeile"
        '
        'Chk_Page
        '
        Me.Chk_Page.Location = New System.Drawing.Point(10, 162)
        Me.Chk_Page.Name = "Chk_Page"
        Me.Chk_Page.Size = New System.Drawing.Size(300, 20)
        Me.Chk_Page.TabIndex = 6
        Me.Chk_Page.Text = "&Seitenzahl in der Fußzeile"
        '
        'Chk_Sort
        '
        Me.Chk_Sort.Location = New System.Drawing.Point(10, 184)
        Me.Chk_Sort.Name = "Chk_Sort"
        Me.Chk_Sort.Size = New System.Drawing.Size(300, 20)
        Me.Chk_Sort.TabIndex = 7
        Me.Chk_Sort.Text = "&Reihenfolge der Liste (sonst nach Nachnamen)"
        '
        'Chk_Gray
        '
        Me.Chk_Gray.Location = New System.Drawing.Point(10, 206)
        Me.Chk_Gray.Name = "Chk_Gray"
        Me.Chk_Gray.Size = New System.Drawing.Size(300, 20)
        Me.Chk_Gray.TabIndex = 8
        Me.Chk_Gray.Text = "&Graustufen"
        '
        'Chk_BigFont
        '
        Me.Chk_BigFont.Location = New System.Drawing.Point(10, 228)
        Me.Chk_BigFont.Name = "Chk_BigFont"
        Me.Chk_BigFont.Size = New System.Drawing.Size(300, 20)
        Me.Chk_BigFont.TabIndex = 9
        Me.Chk_BigFont.Text = "Große Sc&hrift"
        '
        'Chk_Alias
        '
        Me.Chk_Alias.Location = New System.Drawing.Point(10, 250)
        Me.Chk_Alias.Name = "Chk_Alias"
        Me.Chk_Alias.Size = New System.Drawing.Size(300, 20)
        Me.Chk_Alias.TabIndex = 10
        Me.Chk_Alias.Text = "&Kantenglättung in der Vorschau"
        '
        'Chk_Data
        '
        Me.Chk_Data.Location = New System.Drawing.Point(10, 20)
        Me.Chk_Data.Name = "Chk_Data"
        Me.Chk_Data.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Data.TabIndex = 0
        Me.Chk_Data.Text = "&Name als Überschrift"
        '
        'Chk_Grp
        '
        Me.Chk_Grp.Location = New System.Drawing.Point(10, 41)
        Me.Chk_Grp.Name = "Chk_Grp"
        Me.Chk_Grp.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Grp.TabIndex = 1
        Me.Chk_Grp.Text = "Gr&uppe"
        '
        'Chk_Sta
        '
        Me.Chk_Sta.Location = New System.Drawing.Point(10, 62)
        Me.Chk_Sta.Name = "Chk_Sta"
        Me.Chk_Sta.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Sta.TabIndex = 2
        Me.Chk_Sta.Text = "Status&farbe"
        '
        'Chk_Foto
        '
        Me.Chk_Foto.Location = New System.Drawing.Point(10, 83)
        Me.Chk_Foto.Name = "Chk_Foto"
        Me.Chk_Foto.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Foto.TabIndex = 3
        Me.Chk_Foto.Text = "F&oto"
        '
        'Chk_Links
        '
        Me.Chk_Links.Location = New System.Drawing.Point(10, 104)
        Me.Chk_Links.Name = "Chk_Links"
        Me.Chk_Links.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Links.TabIndex = 4
        Me.Chk_Links.Text = "&Links"
        '
        'Chk_Privat
        '
        Me.Chk_Privat.Location = New System.Drawing.Point(10, 125)
        Me.Chk_Privat.Name = "Chk_Privat"
        Me.Chk_Privat.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Privat.TabIndex = 5
        Me.Chk_Privat.Text = "&Privat"
        '
        'Chk_Office
        '
        Me.Chk_Office.Location = New System.Drawing.Point(10, 146)
        Me.Chk_Office.Name = "Chk_Office"
        Me.Chk_Office.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Office.TabIndex = 6
        Me.Chk_Office.Text = "Ges&chäftlich"
        '
        'Chk_Bank
        '
        Me.Chk_Bank.Location = New System.Drawing.Point(10, 167)
        Me.Chk_Bank.Name = "Chk_Bank"
        Me.Chk_Bank.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Bank.TabIndex = 7
        Me.Chk_Bank.Text = "&Bank"
        '
        'Chk_Other
        '
        Me.Chk_Other.Location = New System.Drawing.Point(10, 188)
        Me.Chk_Other.Name = "Chk_Other"
        Me.Chk_Other.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Other.TabIndex = 8
        Me.Chk_Other.Text = "Sons&tiges"
        '
        'Chk_ZA
        '
        Me.Chk_ZA.Location = New System.Drawing.Point(10, 209)
        Me.Chk_ZA.Name = "Chk_ZA"
        Me.Chk_ZA.Size = New System.Drawing.Size(180, 20)
        Me.Chk_ZA.TabIndex = 9
        Me.Chk_ZA.Text = "Zusatz-A"
        '
        'Chk_ZB
        '
        Me.Chk_ZB.Location = New System.Drawing.Point(10, 230)
        Me.Chk_ZB.Name = "Chk_ZB"
        Me.Chk_ZB.Size = New System.Drawing.Size(180, 20)
        Me.Chk_ZB.TabIndex = 10
        Me.Chk_ZB.Text = "Zusatz-B"
        '
        'Chk_ZC
        '
        Me.Chk_ZC.Location = New System.Drawing.Point(10, 251)
        Me.Chk_ZC.Name = "Chk_ZC"
        Me.Chk_ZC.Size = New System.Drawing.Size(180, 20)
        Me.Chk_ZC.TabIndex = 11
        Me.Chk_ZC.Text = "Zusatz-C"
        '
        'Chk_Bem
        '
        Me.Chk_Bem.Location = New System.Drawing.Point(10, 272)
        Me.Chk_Bem.Name = "Chk_Bem"
        Me.Chk_Bem.Size = New System.Drawing.Size(180, 20)
        Me.Chk_Bem.TabIndex = 12
        Me.Chk_Bem.Text = "Be&merkung"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.But_OK)
        Me.Panel1.Controls.Add(Me.But_ESC)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 320)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(556, 46)
        Me.Panel1.TabIndex = 2
        '
        'But_OK
        '
        Me.But_OK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_OK.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_OK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_OK.Location = New System.Drawing.Point(358, 10)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(80, 26)
        Me.But_OK.TabIndex = 0
        Me.But_OK.Text = "&OK"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'But_ESC
        '
        Me.But_ESC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.But_ESC.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.But_ESC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_ESC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_ESC.Location = New System.Drawing.Point(444, 10)
        Me.But_ESC.Name = "But_ESC"
        Me.But_ESC.Size = New System.Drawing.Size(100, 26)
        Me.But_ESC.TabIndex = 1
        Me.But_ESC.Text = "A&bbrechen"
        Me.But_ESC.UseVisualStyleBackColor = False
        '
        'Form26
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(556, 366)
        Me.Controls.Add(Me.GrpData)
        Me.Controls.Add(Me.GrpPage)
        Me.Controls.Add(Me.Panel1)
        Me.AcceptButton = Me.But_OK
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form26"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Druckeinstellungen ..."
        Me.GrpPage.ResumeLayout(False)
        Me.GrpPage.PerformLayout()
        Me.GrpData.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GrpPage As GroupBox
    Friend WithEvents GrpData As GroupBox
    Friend WithEvents Bez01 As Label
    Friend WithEvents Bez02 As Label
    Friend WithEvents TextHead As TextBox
    Friend WithEvents TextWater As TextBox
    Friend WithEvents Chk_Water45 As CheckBox
    Friend WithEvents Chk_Date As CheckBox
    Friend WithEvents Chk_Page As CheckBox
    Friend WithEvents Chk_Sort As CheckBox
    Friend WithEvents Chk_Gray As CheckBox
    Friend WithEvents Chk_BigFont As CheckBox
    Friend WithEvents Chk_Alias As CheckBox
    Friend WithEvents Chk_Data As CheckBox
    Friend WithEvents Chk_Grp As CheckBox
    Friend WithEvents Chk_Sta As CheckBox
    Friend WithEvents Chk_Foto As CheckBox
    Friend WithEvents Chk_Links As CheckBox
    Friend WithEvents Chk_Privat As CheckBox
    Friend WithEvents Chk_Office As CheckBox
    Friend WithEvents Chk_Bank As CheckBox
    Friend WithEvents Chk_Other As CheckBox
    Friend WithEvents Chk_ZA As CheckBox
    Friend WithEvents Chk_ZB As CheckBox
    Friend WithEvents Chk_ZC As CheckBox
    Friend WithEvents Chk_Bem As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents But_OK As Button
    Friend WithEvents But_ESC As Button
End Class
