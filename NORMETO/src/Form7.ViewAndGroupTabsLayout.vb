Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        Me.Label2.Text = "Datenblatt"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckMenu.AutoSize = True
        Me.CheckMenu.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckMenu.ForeColor = System.Drawing.Color.Black
        Me.CheckMenu.Location = New System.Drawing.Point(35, 74)
        Me.CheckMenu.Name = "CheckMenu"
        Me.CheckMenu.Size = New System.Drawing.Size(77, 17)
        Me.CheckMenu.TabIndex = 3
        Me.CheckMenu.Text = "Men&üleiste"
        Me.ToolTippN.SetToolTip(Me.CheckMenu, "Zeigt die Menüleiste an oder blendet sie aus.")
        Me.CheckMenu.UseVisualStyleBackColor = False
        Me.TreeText.BackColor = System.Drawing.Color.Gainsboro
        Me.TreeText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeText.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeText.ForeColor = System.Drawing.Color.Black
        Me.TreeText.Location = New System.Drawing.Point(33, 146)
        Me.TreeText.Name = "TreeText"
        Me.TreeText.Size = New System.Drawing.Size(261, 17)
        Me.TreeText.TabIndex = 11
        Me.TreeText.Text = "Datenbank"
        Me.ToolTippN.SetToolTip(Me.TreeText, "Datenbankname der oberhalb der Datenstruktur angezeigt wird ...")
        Me.TreeText.Visible = False
        Me.CheckLines.AutoSize = True
        Me.CheckLines.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckLines.ForeColor = System.Drawing.Color.Black
        Me.CheckLines.Location = New System.Drawing.Point(35, 220)
        Me.CheckLines.Name = "CheckLines"
        Me.CheckLines.Size = New System.Drawing.Size(54, 17)
        Me.CheckLines.TabIndex = 13
        Me.CheckLines.Text = "&Linien"
        Me.ToolTippN.SetToolTip(Me.CheckLines, "Die Linien der Gruppenknoten werden " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "angezeigt oder ausgeblendet ...")
        Me.CheckLines.UseVisualStyleBackColor = False
        Me.CheckBem.AutoSize = True
        Me.CheckBem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBem.ForeColor = System.Drawing.Color.Black
        Me.CheckBem.Location = New System.Drawing.Point(317, 386)
        Me.CheckBem.Name = "CheckBem"
        Me.CheckBem.Size = New System.Drawing.Size(80, 17)
        Me.CheckBem.TabIndex = 40
        Me.CheckBem.Text = "&Bemerkung"
        Me.ToolTippN.SetToolTip(Me.CheckBem, "Hiermit wird die Bemerkung im Datenblatt (unten), " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "falls vorhanden, angezeigt.")
        Me.CheckBem.UseVisualStyleBackColor = False
        Me.CheckBlatt.AutoSize = True
        Me.CheckBlatt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBlatt.ForeColor = System.Drawing.Color.Black
        Me.CheckBlatt.Location = New System.Drawing.Point(571, 105)
        Me.CheckBlatt.Name = "CheckBlatt"
        Me.CheckBlatt.Size = New System.Drawing.Size(84, 17)
        Me.CheckBlatt.TabIndex = 20
        Me.CheckBlatt.Text = "Sy&mbolleiste"
        Me.ToolTippN.SetToolTip(Me.CheckBlatt, "Zeigt die Datenblattleiste oberhalb des Datenblatts" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "an oder blendet sie aus.")
        Me.CheckBlatt.UseVisualStyleBackColor = False
        Me.CheckGS.AutoSize = True
        Me.CheckGS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckGS.ForeColor = System.Drawing.Color.Black
        Me.CheckGS.Location = New System.Drawing.Point(316, 169)
        Me.CheckGS.Name = "CheckGS"
        Me.CheckGS.Size = New System.Drawing.Size(80, 17)
        Me.CheckGS.TabIndex = 23
        Me.CheckGS.Text = "&Geschlecht"
        Me.ToolTippN.SetToolTip(Me.CheckGS, "Bei Aktivierung dieser Funktion wird links neben " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dem Foto das Geschlecht angezeigt.")
        Me.CheckGS.UseVisualStyleBackColor = False
        Me.CheckDragDrop.AutoSize = True
        Me.CheckDragDrop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckDragDrop.ForeColor = System.Drawing.Color.Black
        Me.CheckDragDrop.Location = New System.Drawing.Point(33, 307)
        Me.CheckDragDrop.Name = "CheckDragDrop"
        Me.CheckDragDrop.Size = New System.Drawing.Size(155, 17)
        Me.CheckDragDrop.TabIndex = 15
        Me.CheckDragDrop.Text = """&Drag and Drop"" aktivieren"
        Me.ToolTippN.SetToolTip(Me.CheckDragDrop, "In der Datenbankstruktur können Sie Datensätze und Gruppen einfach" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit der Maus in der Datenbank verschieben.")
        Me.CheckDragDrop.UseVisualStyleBackColor = False
        Me.CheckClient.AutoSize = True
        Me.CheckClient.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckClient.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckClient.ForeColor = System.Drawing.Color.Black
        Me.CheckClient.Location = New System.Drawing.Point(316, 327)
        Me.CheckClient.Name = "CheckClient"
        Me.CheckClient.Size = New System.Drawing.Size(178, 17)
        Me.CheckClient.TabIndex = 31
        Me.CheckClient.Text = "Doppelklick startet &Verknüpfung"
        Me.ToolTippN.SetToolTip(Me.CheckClient, "Ein Doppelklick auf eine E-Mail- bzw. Internetadresse oder Ordner im Datenblatt startet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "den Internetbrowser (Blauer Text), Ihren E-Mail Client oder den Explorer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit der ange" &
        "gebenen Adresse.")
        Me.CheckClient.UseVisualStyleBackColor = False
        Me.CheckSymbol.AutoSize = True
        Me.CheckSymbol.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckSymbol.ForeColor = System.Drawing.Color.Black
        Me.CheckSymbol.Location = New System.Drawing.Point(210, 105)
        Me.CheckSymbol.Name = "CheckSymbol"
        Me.CheckSymbol.Size = New System.Drawing.Size(84, 17)
        Me.CheckSymbol.TabIndex = 10
        Me.CheckSymbol.Text = "S&ymbolleiste"
        Me.ToolTippN.SetToolTip(Me.CheckSymbol, "Zeigt die Symbolleiste an oder blendet sie aus.")
        Me.CheckSymbol.UseVisualStyleBackColor = False
        Me.CheckClip.AutoSize = True
        Me.CheckClip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckClip.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckClip.ForeColor = System.Drawing.Color.Black
        Me.CheckClip.Location = New System.Drawing.Point(316, 307)
        Me.CheckClip.Name = "CheckClip"
        Me.CheckClip.Size = New System.Drawing.Size(317, 17)
        Me.CheckClip.TabIndex = 30
        Me.CheckClip.Text = "Doppelklick auf Anschrift oder Beme&rkung startet Bearbeitung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ToolTippN.SetToolTip(Me.CheckClip, "Mit einem Doppelklick auf Anschrift oder Bemerkung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wird die Datenmaske für die Bearbe" &
        "itung angezeigt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ansonsten wird der Text in die Zwischenablage kopiert.")
        Me.CheckClip.UseVisualStyleBackColor = False
        Me.CheckUrlShort.AutoSize = True
        Me.CheckUrlShort.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckUrlShort.ForeColor = System.Drawing.Color.Black
        Me.CheckUrlShort.Location = New System.Drawing.Point(316, 240)
        Me.CheckUrlShort.Name = "CheckUrlShort"
        Me.CheckUrlShort.Size = New System.Drawing.Size(253, 17)
        Me.CheckUrlShort.TabIndex = 28
        Me.CheckUrlShort.Text = "Anzeige von URLs (&Webseitenadressen) kürzen"
        Me.ToolTippN.SetToolTip(Me.CheckUrlShort, "Hiermit wird die Angabe der Webseite bei der Anzeige " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "des Datensatzes auf dem Datenb" &
        "latt gekürzt. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Die Funktion des Datenblatts wird nicht beeinflusst.")
        Me.CheckUrlShort.UseVisualStyleBackColor = False
        Me.CheckStatus.AutoSize = True
        Me.CheckStatus.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckStatus.ForeColor = System.Drawing.Color.Black
        Me.CheckStatus.Location = New System.Drawing.Point(316, 187)
        Me.CheckStatus.Name = "CheckStatus"
        Me.CheckStatus.Size = New System.Drawing.Size(56, 17)
        Me.CheckStatus.TabIndex = 24
        Me.CheckStatus.Text = "&Status"
        Me.ToolTippN.SetToolTip(Me.CheckStatus, "Bei Aktivierung dieser Funktion wird die Statusanzeige eingeblendet.")
        Me.CheckStatus.UseVisualStyleBackColor = False
        Me.CheckStern.AutoSize = True
        Me.CheckStern.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckStern.ForeColor = System.Drawing.Color.Black
        Me.CheckStern.Location = New System.Drawing.Point(316, 151)
        Me.CheckStern.Name = "CheckStern"
        Me.CheckStern.Size = New System.Drawing.Size(88, 17)
        Me.CheckStern.TabIndex = 22
        Me.CheckStern.Text = "Stern&zeichen"
        Me.ToolTippN.SetToolTip(Me.CheckStern, "Bei Aktivierung dieser Funktion wird unter dem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Foto das Sternzeichen angezeigt.")
        Me.CheckStern.UseVisualStyleBackColor = False
        Me.CheckAge.AutoSize = True
        Me.CheckAge.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckAge.ForeColor = System.Drawing.Color.Black
        Me.CheckAge.Location = New System.Drawing.Point(410, 151)
        Me.CheckAge.Name = "CheckAge"
        Me.CheckAge.Size = New System.Drawing.Size(47, 17)
        Me.CheckAge.TabIndex = 25
        Me.CheckAge.Text = "&Alter"
        Me.ToolTippN.SetToolTip(Me.CheckAge, "Bei Aktivierung dieser Funktion wird unter dem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Foto das Alter angezeigt.")
        Me.CheckAge.UseVisualStyleBackColor = False
        Me.CheckBank.AutoSize = True
        Me.CheckBank.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckBank.ForeColor = System.Drawing.Color.Black
        Me.CheckBank.Location = New System.Drawing.Point(316, 258)
        Me.CheckBank.Name = "CheckBank"
        Me.CheckBank.Size = New System.Drawing.Size(205, 17)
        Me.CheckBank.TabIndex = 29
        Me.CheckBank.Text = "Bankverbindung &teilweise ausblenden"
        Me.ToolTippN.SetToolTip(Me.CheckBank, "Hiermit wird die Bankverbindung bei der Anzeige " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "des Datensatzes auf dem Datenb" &
        "latt teilweise " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "unkenntlich gemacht.")
        Me.CheckBank.UseVisualStyleBackColor = False
        Me.Label1.BackColor = System.Drawing.Color.LightSlateGray
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(32, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 17)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Datenbankstruktur"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckFastMouse.AutoSize = True
        Me.CheckFastMouse.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckFastMouse.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckFastMouse.ForeColor = System.Drawing.Color.Black
        Me.CheckFastMouse.Location = New System.Drawing.Point(316, 347)
        Me.CheckFastMouse.Name = "CheckFastMouse"
        Me.CheckFastMouse.Size = New System.Drawing.Size(227, 17)
        Me.CheckFastMouse.TabIndex = 32
        Me.CheckFastMouse.Text = "Automatische Auswa&hl mit Maus aktivieren"
        Me.ToolTippN.SetToolTip(Me.CheckFastMouse, "Beim Ziehen mit der Maus über das Datenblatt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "werden die jeweiligen Abschnitt" &
        "e automatisch " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aktiviert.")
        Me.CheckFastMouse.UseVisualStyleBackColor = False
        Me.ViewLab5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ViewLab5.Location = New System.Drawing.Point(32, 44)
        Me.ViewLab5.Name = "ViewLab5"
        Me.ViewLab5.Size = New System.Drawing.Size(637, 406)
        Me.ViewLab5.TabIndex = 66
        Me.TabGrpI.BackColor = System.Drawing.Color.White
        Me.TabGrpI.Controls.Add(Me.Panel202)
        Me.TabGrpI.Controls.Add(Me.LabPic3)
        Me.TabGrpI.Controls.Add(Me.CheckFavView)
        Me.TabGrpI.Controls.Add(Me.Bez198)
        Me.TabGrpI.Controls.Add(Me.CheckSetDetail)
        Me.TabGrpI.Controls.Add(Me.CheckGitter)
        Me.TabGrpI.Controls.Add(Me.Bez214)
        Me.TabGrpI.Controls.Add(Me.LabPic2)
        Me.TabGrpI.Controls.Add(Me.LabPic1)
        Me.TabGrpI.Controls.Add(Me.CheckMark)
        Me.TabGrpI.Controls.Add(Me.CheckFolUnder)
        Me.TabGrpI.Controls.Add(Me.CheckRowColor)
        Me.TabGrpI.Controls.Add(Me.CheckFeld4b)
        Me.TabGrpI.Controls.Add(Me.Bez201)
        Me.TabGrpI.Controls.Add(Me.CheckFeld4)
        Me.TabGrpI.Controls.Add(Me.Bez199)
        Me.TabGrpI.Controls.Add(Me.Bez200)
        Me.TabGrpI.Controls.Add(Me.CheckHeader)
        Me.TabGrpI.Controls.Add(Me.CheckCol12)
        Me.TabGrpI.Controls.Add(Me.CheckCol11)
        Me.TabGrpI.Controls.Add(Me.Bez202)
        Me.TabGrpI.Controls.Add(Me.CheckCol9)
        Me.TabGrpI.Controls.Add(Me.Bez203)
        Me.TabGrpI.Controls.Add(Me.CheckCol8)
        Me.TabGrpI.Controls.Add(Me.Bez204)
        Me.TabGrpI.Controls.Add(Me.CoArt6)
        Me.TabGrpI.Controls.Add(Me.Bez205)
        Me.TabGrpI.Controls.Add(Me.CoArt5)
        Me.TabGrpI.Controls.Add(Me.Bez206)
        Me.TabGrpI.Controls.Add(Me.CoArt4)
        Me.TabGrpI.Controls.Add(Me.Bez207)
        Me.TabGrpI.Controls.Add(Me.CoArt3)
        Me.TabGrpI.Controls.Add(Me.Bez208)
        Me.TabGrpI.Controls.Add(Me.CoArt2)
        Me.TabGrpI.Controls.Add(Me.Bez209)
        Me.TabGrpI.Controls.Add(Me.CoArt1)
        Me.TabGrpI.Controls.Add(Me.Bez210)
        Me.TabGrpI.Controls.Add(Me.CoFeld6)
        Me.TabGrpI.Controls.Add(Me.Bez211)
        Me.TabGrpI.Controls.Add(Me.CoFeld5)
        Me.TabGrpI.Controls.Add(Me.CoFeld1)
        Me.TabGrpI.Controls.Add(Me.CoFeld4)
        Me.TabGrpI.Controls.Add(Me.CoFeld2)
        Me.TabGrpI.Controls.Add(Me.CoFeld3)
        Me.TabGrpI.Controls.Add(Me.ViewLab80)
        Me.TabGrpI.Controls.Add(Me.Bez212)
        Me.TabGrpI.Location = New System.Drawing.Point(4, 24)
        Me.TabGrpI.Name = "TabGrpI"
        Me.TabGrpI.Size = New System.Drawing.Size(692, 465)
        Me.TabGrpI.TabIndex = 11
        Me.TabGrpI.Text = "Gru"
        Me.Panel202.BackColor = System.Drawing.Color.White
        Me.Panel202.Controls.Add(Me.Label3)
        Me.Panel202.Location = New System.Drawing.Point(203, 331)
        Me.Panel202.Name = "Panel202"
        Me.Panel202.Size = New System.Drawing.Size(135, 119)
        Me.Panel202.TabIndex = 32
        Me.Panel202.Visible = False
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 119)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Der Gruppenindex kann erst wieder beim nächsten Aufruf der ""Optionen"" geändert wer" &
    "den." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Die Änderungen unter ""Zusatz"" müssen erst übernommen werden."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabPic3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabPic3.Image = My.Resources.Resources.fav_16d
        Me.LabPic3.Location = New System.Drawing.Point(565, 331)
        Me.LabPic3.Name = "LabPic3"
        Me.LabPic3.Size = New System.Drawing.Size(8, 10)
        Me.LabPic3.TabIndex = 52
        Me.CheckFavView.AutoSize = True
        Me.CheckFavView.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckFavView.ForeColor = System.Drawing.Color.Black
        Me.CheckFavView.Location = New System.Drawing.Point(369, 328)
        Me.CheckFavView.Name = "CheckFavView"
        Me.CheckFavView.Size = New System.Drawing.Size(196, 17)
        Me.CheckFavView.TabIndex = 31
        Me.CheckFavView.Text = "&Favoriten nutzen und kennzeichnen"
        Me.ToolTippN.SetToolTip(Me.CheckFavView, "Aktiviert die Funktion ""Favoriten"" im Programm und" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kennzeichnet die Datensätze im Gruppe" &
        "nindex," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "die von Ihnen als Favoriten deklariert wurden.")
        Me.CheckFavView.UseVisualStyleBackColor = False
        Me.Bez198.AutoSize = True
        Me.Bez198.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez198.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez198.Location = New System.Drawing.Point(366, 303)
        Me.Bez198.Name = "Bez198"
        Me.Bez198.Size = New System.Drawing.Size(77, 13)
        Me.Bez198.TabIndex = 51
        Me.Bez198.Text = "Alle Ansichten:"
        Me.CheckSetDetail.AutoSize = True
        Me.CheckSetDetail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckSetDetail.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckSetDetail.ForeColor = System.Drawing.Color.Black
        Me.CheckSetDetail.Location = New System.Drawing.Point(372, 241)
        Me.CheckSetDetail.Name = "CheckSetDetail"
        Me.CheckSetDetail.Size = New System.Drawing.Size(263, 30)
        Me.CheckSetDetail.TabIndex = 30
        Me.CheckSetDetail.Text = "Automatisches &Umschalten auf die ""Detailansicht""" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aktivieren"
        Me.ToolTippN.SetToolTip(Me.CheckSetDetail, resources.GetString("CheckSetDetail.ToolTip"))
        Me.CheckSetDetail.UseVisualStyleBackColor = False
        Me.CheckGitter.AutoSize = True
        Me.CheckGitter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckGitter.ForeColor = System.Drawing.Color.Black
        Me.CheckGitter.Location = New System.Drawing.Point(372, 119)
        Me.CheckGitter.Name = "CheckGitter"
        Me.CheckGitter.Size = New System.Drawing.Size(141, 17)
        Me.CheckGitter.TabIndex = 22
        Me.CheckGitter.Text = "Gitter&netzlinien anzeigen"
        Me.CheckGitter.UseVisualStyleBackColor = False
        Me.Bez214.AutoSize = True
        Me.Bez214.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez214.ForeColor = System.Drawing.Color.Black
        Me.Bez214.Location = New System.Drawing.Point(36, 76)
        Me.Bez214.Name = "Bez214"
        Me.Bez214.Size = New System.Drawing.Size(40, 13)
        Me.Bez214.TabIndex = 50
        Me.Bez214.Text = "Spalte:"
        Me.LabPic2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabPic2.Image = My.Resources.Resources.fileedit_18
        Me.LabPic2.Location = New System.Drawing.Point(584, 354)
        Me.LabPic2.Name = "LabPic2"
        Me.LabPic2.Size = New System.Drawing.Size(8, 10)
        Me.LabPic2.TabIndex = 45
        Me.LabPic1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabPic1.Image = My.Resources.Resources.fileopen_18
        Me.LabPic1.Location = New System.Drawing.Point(574, 354)
        Me.LabPic1.Name = "LabPic1"
        Me.LabPic1.Size = New System.Drawing.Size(8, 10)
        Me.LabPic1.TabIndex = 44
        Me.CheckMark.AutoSize = True
        Me.CheckMark.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckMark.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckMark.ForeColor = System.Drawing.Color.Black
        Me.CheckMark.Location = New System.Drawing.Point(369, 351)
        Me.CheckMark.Name = "CheckMark"
        Me.CheckMark.Size = New System.Drawing.Size(202, 30)
        Me.CheckMark.TabIndex = 32
        Me.CheckMark.Text = "G&eöffnete und geänderte Datensätze" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kennzeichnen"
        Me.ToolTippN.SetToolTip(Me.CheckMark, "Kennzeichnet die Datensätze als " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "geöffnet und geändert.")
        Me.CheckMark.UseVisualStyleBackColor = False
        Me.CheckFolUnder.AutoSize = True
        Me.CheckFolUnder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckFolUnder.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CheckFolUnder.ForeColor = System.Drawing.Color.Black
        Me.CheckFolUnder.Location = New System.Drawing.Point(369, 387)
        Me.CheckFolUnder.Name = "CheckFolUnder"
        Me.CheckFolUnder.Size = New System.Drawing.Size(269, 17)
        Me.CheckFolUnder.TabIndex = 33
        Me.CheckFolUnder.Text = "Datensätze der unterge&ordneten Gruppen anzeigen"
        Me.ToolTippN.SetToolTip(Me.CheckFolUnder, "Hiermit werden alle Datensätze in einer Gruppe einschließlich " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "der untergeordnet" &
        "en Gruppen angezeigt.")
        Me.CheckFolUnder.UseVisualStyleBackColor = False
        Me.CheckRowColor.AutoSize = True
        Me.CheckRowColor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckRowColor.ForeColor = System.Drawing.Color.Black
        Me.CheckRowColor.Location = New System.Drawing.Point(372, 97)
        Me.CheckRowColor.Name = "CheckRowColor"
        Me.CheckRowColor.Size = New System.Drawing.Size(228, 17)
        Me.CheckRowColor.TabIndex = 21
        Me.CheckRowColor.Text = "&Zeilen abwechselnd farblich kennzeichnen"
        Me.CheckRowColor.UseVisualStyleBackColor = False
        Me.CheckFeld4b.BackColor = System.Drawing.Color.Transparent
        Me.CheckFeld4b.Enabled = False
        Me.CheckFeld4b.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFeld4b.ForeColor = System.Drawing.Color.Black
        Me.CheckFeld4b.Location = New System.Drawing.Point(272, 95)
        Me.CheckFeld4b.Name = "CheckFeld4b"
        Me.CheckFeld4b.Size = New System.Drawing.Size(66, 21)
        Me.CheckFeld4b.TabIndex = 43
        Me.CheckFeld4b.Text = "Text"
        Me.CheckFeld4b.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bez201.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez201.ForeColor = System.Drawing.Color.Gray
        Me.Bez201.Location = New System.Drawing.Point(36, 99)
        Me.Bez201.Name = "Bez201"
        Me.Bez201.Size = New System.Drawing.Size(49, 13)
        Me.Bez201.TabIndex = 42
        Me.Bez201.Text = "1."
        Me.Bez201.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CheckFeld4.BackColor = System.Drawing.Color.Transparent
        Me.CheckFeld4.Enabled = False
        Me.CheckFeld4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFeld4.ForeColor = System.Drawing.Color.Black
        Me.CheckFeld4.Location = New System.Drawing.Point(91, 95)
        Me.CheckFeld4.Name = "CheckFeld4"
        Me.CheckFeld4.Size = New System.Drawing.Size(175, 21)
        Me.CheckFeld4.TabIndex = 41
        Me.CheckFeld4.Text = "Datensatzname"
        Me.CheckFeld4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bez199.AutoSize = True
        Me.Bez199.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez199.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez199.Location = New System.Drawing.Point(369, 218)
        Me.Bez199.Name = "Bez199"
        Me.Bez199.Size = New System.Drawing.Size(65, 13)
        Me.Bez199.TabIndex = 40
        Me.Bez199.Text = "Fotoansicht:"
        Me.Bez200.AutoSize = True
        Me.Bez200.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez200.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez200.Location = New System.Drawing.Point(36, 49)
        Me.Bez200.Name = "Bez200"
        Me.Bez200.Size = New System.Drawing.Size(162, 13)
        Me.Bez200.TabIndex = 39
        Me.Bez200.Text = "Detailansicht und Kachelansicht:"
        Me.CheckHeader.AutoSize = True
        Me.CheckHeader.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckHeader.ForeColor = System.Drawing.Color.Black
        Me.CheckHeader.Location = New System.Drawing.Point(372, 75)
        Me.CheckHeader.Name = "CheckHeader"
        Me.CheckHeader.Size = New System.Drawing.Size(169, 17)
        Me.CheckHeader.TabIndex = 20
        Me.CheckHeader.Text = "&Spaltenüberschriften anzeigen"
        Me.CheckHeader.UseVisualStyleBackColor = False
        Me.CheckCol12.AutoSize = True
        Me.CheckCol12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckCol12.ForeColor = System.Drawing.Color.Black
        Me.CheckCol12.Location = New System.Drawing.Point(91, 387)
        Me.CheckCol12.Name = "CheckCol12"
        Me.CheckCol12.Size = New System.Drawing.Size(90, 17)
        Me.CheckCol12.TabIndex = 15
        Me.CheckCol12.Text = "&Größe (Bytes)"
        Me.ToolTippN.SetToolTip(Me.CheckCol12, "Spalte ""Größe"" ein bzw. ausblenden ...")
        Me.CheckCol12.UseVisualStyleBackColor = False
        Me.CheckCol11.AutoSize = True
        Me.CheckCol11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckCol11.ForeColor = System.Drawing.Color.Black
        Me.CheckCol11.Location = New System.Drawing.Point(91, 408)
        Me.CheckCol11.Name = "CheckCol11"
        Me.CheckCol11.Size = New System.Drawing.Size(58, 17)
        Me.CheckCol11.TabIndex = 16
        Me.CheckCol11.Text = "&Ordner"
        Me.ToolTippN.SetToolTip(Me.CheckCol11, "Spalte ""Ordner"" ein bzw. ausblenden ...")
        Me.CheckCol11.UseVisualStyleBackColor = False
        Me.Bez202.AutoSize = True
        Me.Bez202.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez202.ForeColor = System.Drawing.Color.Black
        Me.Bez202.Location = New System.Drawing.Point(88, 76)
        Me.Bez202.Name = "Bez202"
        Me.Bez202.Size = New System.Drawing.Size(56, 13)
        Me.Bez202.TabIndex = 20
        Me.Bez202.Text = "Datenfeld:"
        Me.CheckCol9.AutoSize = True
        Me.CheckCol9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckCol9.ForeColor = System.Drawing.Color.Black
        Me.CheckCol9.Location = New System.Drawing.Point(91, 366)
        Me.CheckCol9.Name = "CheckCol9"
        Me.CheckCol9.Size = New System.Drawing.Size(57, 17)
        Me.CheckCol9.TabIndex = 14
        Me.CheckCol9.Text = "&Datum"
        Me.ToolTippN.SetToolTip(Me.CheckCol9, "Spalte ""Geändert"" und ""Erstellt"" ein bzw. ausblenden ...")
        Me.CheckCol9.UseVisualStyleBackColor = False
        Me.Bez203.AutoSize = True
        Me.Bez203.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez203.ForeColor = System.Drawing.Color.Black
        Me.Bez203.Location = New System.Drawing.Point(269, 75)
        Me.Bez203.Name = "Bez203"
        Me.Bez203.Size = New System.Drawing.Size(28, 13)
        Me.Bez203.TabIndex = 21
        Me.Bez203.Text = "Typ:"
        Me.CheckCol8.AutoSize = True
        Me.CheckCol8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckCol8.ForeColor = System.Drawing.Color.Black
        Me.CheckCol8.Location = New System.Drawing.Point(91, 345)
        Me.CheckCol8.Name = "CheckCol8"
        Me.CheckCol8.Size = New System.Drawing.Size(47, 17)
        Me.CheckCol8.TabIndex = 13
        Me.CheckCol8.Text = "&Alter"
        Me.ToolTippN.SetToolTip(Me.CheckCol8, "Spalte ""Alter"" ein bzw. ausblenden ...")
        Me.CheckCol8.UseVisualStyleBackColor = False
        Me.Bez204.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez204.ForeColor = System.Drawing.Color.Black
        Me.Bez204.Location = New System.Drawing.Point(36, 130)
        Me.Bez204.Name = "Bez204"
        Me.Bez204.Size = New System.Drawing.Size(49, 13)
        Me.Bez204.TabIndex = 23
        Me.Bez204.Text = "2."
        Me.Bez204.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CoArt6.BackColor = System.Drawing.Color.White
        Me.CoArt6.Enabled = False
        Me.CoArt6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoArt6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoArt6.ForeColor = System.Drawing.Color.Black
        Me.CoArt6.FormattingEnabled = True
        Me.CoArt6.Location = New System.Drawing.Point(272, 284)
        Me.CoArt6.Name = "CoArt6"
        Me.CoArt6.Size = New System.Drawing.Size(66, 25)
        Me.CoArt6.TabIndex = 12
        Me.ToolTippN.SetToolTip(Me.CoArt6, "Datenfeldtyp für Spalte 7 bestimmen ...")
        Me.Bez205.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez205.ForeColor = System.Drawing.Color.Black
        Me.Bez205.Location = New System.Drawing.Point(36, 161)
        Me.Bez205.Name = "Bez205"
        Me.Bez205.Size = New System.Drawing.Size(49, 13)
        Me.Bez205.TabIndex = 24
        Me.Bez205.Text = "3."
        Me.Bez205.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CoArt5.BackColor = System.Drawing.Color.White
        Me.CoArt5.Enabled = False
        Me.CoArt5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoArt5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoArt5.ForeColor = System.Drawing.Color.Black
        Me.CoArt5.FormattingEnabled = True
        Me.CoArt5.Location = New System.Drawing.Point(272, 252)
        Me.CoArt5.Name = "CoArt5"
        Me.CoArt5.Size = New System.Drawing.Size(66, 25)
        Me.CoArt5.TabIndex = 10
        Me.ToolTippN.SetToolTip(Me.CoArt5, "Datenfeldtyp für Spalte 6 bestimmen ...")
        Me.Bez206.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez206.ForeColor = System.Drawing.Color.Black
        Me.Bez206.Location = New System.Drawing.Point(36, 193)
        Me.Bez206.Name = "Bez206"
        Me.Bez206.Size = New System.Drawing.Size(49, 13)
        Me.Bez206.TabIndex = 25
        Me.Bez206.Text = "4."
        Me.Bez206.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CoArt4.BackColor = System.Drawing.Color.White
        Me.CoArt4.Enabled = False
        Me.CoArt4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoArt4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoArt4.ForeColor = System.Drawing.Color.Black
        Me.CoArt4.FormattingEnabled = True
        Me.CoArt4.Location = New System.Drawing.Point(272, 220)
        Me.CoArt4.Name = "CoArt4"
        Me.CoArt4.Size = New System.Drawing.Size(66, 25)
        Me.CoArt4.TabIndex = 8
        Me.ToolTippN.SetToolTip(Me.CoArt4, "Datenfeldtyp für Spalte 5 bestimmen ...")
        Me.Bez207.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez207.ForeColor = System.Drawing.Color.Black
        Me.Bez207.Location = New System.Drawing.Point(36, 225)
        Me.Bez207.Name = "Bez207"
        Me.Bez207.Size = New System.Drawing.Size(49, 13)
        Me.Bez207.TabIndex = 26
        Me.Bez207.Text = "5."
        Me.Bez207.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CoArt3.BackColor = System.Drawing.Color.White
        Me.CoArt3.Enabled = False
        Me.CoArt3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoArt3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoArt3.ForeColor = System.Drawing.Color.Black
        Me.CoArt3.FormattingEnabled = True
        Me.CoArt3.Location = New System.Drawing.Point(272, 188)
        Me.CoArt3.Name = "CoArt3"
        Me.CoArt3.Size = New System.Drawing.Size(66, 25)
        Me.CoArt3.TabIndex = 6
        Me.ToolTippN.SetToolTip(Me.CoArt3, "Datenfeldtyp für Spalte 4 bestimmen ...")
        Me.Bez208.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez208.ForeColor = System.Drawing.Color.Black
        Me.Bez208.Location = New System.Drawing.Point(36, 257)
        Me.Bez208.Name = "Bez208"
        Me.Bez208.Size = New System.Drawing.Size(49, 13)
        Me.Bez208.TabIndex = 27
        Me.Bez208.Text = "6."
        Me.Bez208.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CoArt2.BackColor = System.Drawing.Color.White
        Me.CoArt2.Enabled = False
        Me.CoArt2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoArt2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoArt2.ForeColor = System.Drawing.Color.Black
        Me.CoArt2.FormattingEnabled = True
        Me.CoArt2.Location = New System.Drawing.Point(272, 156)
        Me.CoArt2.Name = "CoArt2"
        Me.CoArt2.Size = New System.Drawing.Size(66, 25)
        Me.CoArt2.TabIndex = 4
        Me.ToolTippN.SetToolTip(Me.CoArt2, "Datenfeldtyp für Spalte 3 bestimmen ...")
        Me.Bez209.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez209.ForeColor = System.Drawing.Color.Black
        Me.Bez209.Location = New System.Drawing.Point(36, 289)
        Me.Bez209.Name = "Bez209"
        Me.Bez209.Size = New System.Drawing.Size(49, 13)
        Me.Bez209.TabIndex = 28
        Me.Bez209.Text = "7."
        Me.Bez209.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CoArt1.BackColor = System.Drawing.Color.White
        Me.CoArt1.Enabled = False
        Me.CoArt1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoArt1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoArt1.ForeColor = System.Drawing.Color.Black
        Me.CoArt1.FormattingEnabled = True
        Me.CoArt1.Location = New System.Drawing.Point(272, 124)
        Me.CoArt1.Name = "CoArt1"
        Me.CoArt1.Size = New System.Drawing.Size(66, 25)
        Me.CoArt1.TabIndex = 2
        Me.ToolTippN.SetToolTip(Me.CoArt1, "Datenfeldtyp für Spalte 2 bestimmen ...")
        Me.Bez210.AutoSize = True
        Me.Bez210.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez210.ForeColor = System.Drawing.Color.Black
        Me.Bez210.Location = New System.Drawing.Point(36, 324)
        Me.Bez210.Name = "Bez210"
        Me.Bez210.Size = New System.Drawing.Size(86, 13)
        Me.Bez210.TabIndex = 29
        Me.Bez210.Text = "Weitere Spalten:"
        Me.CoFeld6.BackColor = System.Drawing.Color.White
        Me.CoFeld6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoFeld6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoFeld6.ForeColor = System.Drawing.Color.Black
        Me.CoFeld6.FormattingEnabled = True
        Me.CoFeld6.Location = New System.Drawing.Point(91, 284)
        Me.CoFeld6.Name = "CoFeld6"
        Me.CoFeld6.Size = New System.Drawing.Size(175, 25)
        Me.CoFeld6.TabIndex = 11
        Me.ToolTippN.SetToolTip(Me.CoFeld6, "Datenfeld für Spalte 7 bestimmen ...")
        Me.Bez211.AutoSize = True
        Me.Bez211.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez211.ForeColor = System.Drawing.Color.DarkOrange
        Me.Bez211.Location = New System.Drawing.Point(369, 148)
        Me.Bez211.Name = "Bez211"
        Me.Bez211.Size = New System.Drawing.Size(204, 26)
        Me.Bez211.TabIndex = 30
        Me.Bez211.Text = "Spalten die keinen Inhalt besitzen werden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "automatisch ausgeblendet."
        Me.CoFeld5.BackColor = System.Drawing.Color.White
        Me.CoFeld5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoFeld5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoFeld5.ForeColor = System.Drawing.Color.Black
        Me.CoFeld5.FormattingEnabled = True
        Me.CoFeld5.Location = New System.Drawing.Point(91, 252)
        Me.CoFeld5.Name = "CoFeld5"
        Me.CoFeld5.Size = New System.Drawing.Size(175, 25)
        Me.CoFeld5.TabIndex = 9
        Me.ToolTippN.SetToolTip(Me.CoFeld5, "Datenfeld für Spalte 6 bestimmen ...")
        Me.CoFeld1.BackColor = System.Drawing.Color.White
        Me.CoFeld1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoFeld1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoFeld1.ForeColor = System.Drawing.Color.Black
        Me.CoFeld1.FormattingEnabled = True
        Me.CoFeld1.Location = New System.Drawing.Point(91, 124)
        Me.CoFeld1.Name = "CoFeld1"
        Me.CoFeld1.Size = New System.Drawing.Size(175, 25)
        Me.CoFeld1.TabIndex = 1
        Me.CoFeld1.Text = "Ausblenden"
        Me.ToolTippN.SetToolTip(Me.CoFeld1, "Datenfeld für Spalte 2 bestimmen ...")
        Me.CoFeld4.BackColor = System.Drawing.Color.White
        Me.CoFeld4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoFeld4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoFeld4.ForeColor = System.Drawing.Color.Black
        Me.CoFeld4.FormattingEnabled = True
        Me.CoFeld4.Location = New System.Drawing.Point(91, 220)
        Me.CoFeld4.Name = "CoFeld4"
        Me.CoFeld4.Size = New System.Drawing.Size(175, 25)
        Me.CoFeld4.TabIndex = 7
        Me.ToolTippN.SetToolTip(Me.CoFeld4, "Datenfeld für Spalte 5 bestimmen ...")
        Me.CoFeld2.BackColor = System.Drawing.Color.White
        Me.CoFeld2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoFeld2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoFeld2.ForeColor = System.Drawing.Color.Black
        Me.CoFeld2.FormattingEnabled = True
        Me.CoFeld2.Location = New System.Drawing.Point(91, 156)
        Me.CoFeld2.Name = "CoFeld2"
        Me.CoFeld2.Size = New System.Drawing.Size(175, 25)
        Me.CoFeld2.TabIndex = 3
        Me.ToolTippN.SetToolTip(Me.CoFeld2, "Datenfeld für Spalte 3 bestimmen ...")
        Me.CoFeld3.BackColor = System.Drawing.Color.White
        Me.CoFeld3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CoFeld3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoFeld3.ForeColor = System.Drawing.Color.Black
        Me.CoFeld3.FormattingEnabled = True
        Me.CoFeld3.Location = New System.Drawing.Point(91, 188)
        Me.CoFeld3.Name = "CoFeld3"
        Me.CoFeld3.Size = New System.Drawing.Size(175, 25)
        Me.CoFeld3.TabIndex = 5
        Me.ToolTippN.SetToolTip(Me.CoFeld3, "Datenfeld für Spalte 4 bestimmen ...")
        Me.ViewLab80.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ViewLab80.Location = New System.Drawing.Point(32, 44)
        Me.ViewLab80.Name = "ViewLab80"
        Me.ViewLab80.Size = New System.Drawing.Size(637, 406)
        Me.ViewLab80.TabIndex = 31
        Me.Bez212.AutoSize = True
        Me.Bez212.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Bez212.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Bez212.Location = New System.Drawing.Point(369, 49)
        Me.Bez212.Name = "Bez212"
        Me.Bez212.Size = New System.Drawing.Size(91, 13)
        Me.Bez212.TabIndex = 48
        Me.Bez212.Text = "Nur Detailansicht:"
        Me.TabReg.BackColor = System.Drawing.Color.White
        Me.TabReg.Controls.Add(Me.RegBez01)
        Me.TabReg.Controls.Add(Me.ListView2)
        Me.TabReg.Controls.Add(Me.But_Oben)
        Me.TabReg.Controls.Add(Me.But_Unten)
        Me.TabReg.Controls.Add(Me.CheckSymReg2)
        Me.TabReg.Controls.Add(Me.CheckColorReg)
        Me.TabReg.Controls.Add(Me.ViewLab50)
        Me.TabReg.ForeColor = System.Drawing.Color.Black
        Me.TabReg.Location = New System.Drawing.Point(4, 24)
        Me.TabReg.Name = "TabReg"
        Me.TabReg.Size = New System.Drawing.Size(692, 465)
        Me.TabReg.TabIndex = 15
        Me.TabReg.Text = "Rei"
        Me.RegBez01.AutoSize = True
        Me.RegBez01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RegBez01.ForeColor = System.Drawing.Color.RoyalBlue
        Me.RegBez01.Location = New System.Drawing.Point(148, 57)
        Me.RegBez01.Name = "RegBez01"
        Me.RegBez01.Size = New System.Drawing.Size(216, 13)
        Me.RegBez01.TabIndex = 48
        Me.RegBez01.Text = "Reihenfolge und Ansicht der Registerkarten:"
        Me.ListView2.BackColor = System.Drawing.Color.White
        Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.ListView2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.ForeColor = System.Drawing.Color.Black
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView2.HideSelection = False
        Me.ListView2.LabelWrap = False
        Me.ListView2.Location = New System.Drawing.Point(151, 77)
        Me.ListView2.Margin = New System.Windows.Forms.Padding(16)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(304, 257)
        Me.ListView2.SmallImageList = Me.RegisterImages
        Me.ListView2.TabIndex = 0
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        Me.RegisterImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.RegisterImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.RegisterImages.TransparentColor = System.Drawing.Color.Transparent
        Me.But_Oben.BackColor = System.Drawing.Color.Gainsboro
        Me.But_Oben.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Oben.Enabled = False
        Me.But_Oben.FlatAppearance.BorderSize = 0
        Me.But_Oben.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Oben.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Oben.ForeColor = System.Drawing.Color.Black
        Me.But_Oben.Image = My.Resources.Resources.dat_top_blue16
        Me.But_Oben.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Oben.Location = New System.Drawing.Point(462, 77)
        Me.But_Oben.Name = "But_Oben"
        Me.But_Oben.Size = New System.Drawing.Size(90, 26)
        Me.But_Oben.TabIndex = 1
        Me.But_Oben.Text = "Nac&h oben"
        Me.But_Oben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_Oben, "Markiertes Element eine Position weiter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nach oben verschieben.")
        Me.But_Oben.UseVisualStyleBackColor = False
        Me.But_Unten.BackColor = System.Drawing.Color.Gainsboro
        Me.But_Unten.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.But_Unten.Enabled = False
        Me.But_Unten.FlatAppearance.BorderSize = 0
        Me.But_Unten.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSkyBlue
        Me.But_Unten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Unten.ForeColor = System.Drawing.Color.Black
        Me.But_Unten.Image = My.Resources.Resources.dat_down_blue16
        Me.But_Unten.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Unten.Location = New System.Drawing.Point(462, 109)
        Me.But_Unten.Name = "But_Unten"
        Me.But_Unten.Size = New System.Drawing.Size(90, 26)
        Me.But_Unten.TabIndex = 2
        Me.But_Unten.Text = "Nach &unten"
        Me.But_Unten.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTippN.SetToolTip(Me.But_Unten, "Markiertes Element eine Position weiter " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nach unten verschieben.")
        Me.But_Unten.UseVisualStyleBackColor = False
        Me.CheckSymReg2.AutoSize = True
        Me.CheckSymReg2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckSymReg2.ForeColor = System.Drawing.Color.Black
        Me.CheckSymReg2.Location = New System.Drawing.Point(151, 353)
        Me.CheckSymReg2.Name = "CheckSymReg2"
        Me.CheckSymReg2.Size = New System.Drawing.Size(267, 17)
        Me.CheckSymReg2.TabIndex = 3
        Me.CheckSymReg2.Text = "S&ymbole der Registerkarten im Datenblatt anzeigen"
        Me.ToolTippN.SetToolTip(Me.CheckSymReg2, "Änderung erfordert Neustart.")
        Me.CheckSymReg2.UseVisualStyleBackColor = False
        Me.CheckColorReg.AutoSize = True
        Me.CheckColorReg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckColorReg.ForeColor = System.Drawing.Color.Black
        Me.CheckColorReg.Location = New System.Drawing.Point(151, 376)
        Me.CheckColorReg.Name = "CheckColorReg"
        Me.CheckColorReg.Size = New System.Drawing.Size(243, 17)
        Me.CheckColorReg.TabIndex = 4
        Me.CheckColorReg.Text = "&Zeilen der Register im Datenblatt hervorheben"
        Me.CheckColorReg.UseVisualStyleBackColor = False
        Me.ViewLab50.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ViewLab50.Location = New System.Drawing.Point(32, 44)
        Me.ViewLab50.Name = "ViewLab50"
        Me.ViewLab50.Size = New System.Drawing.Size(637, 406)
        Me.ViewLab50.TabIndex = 40
        Me.TabZA.BackColor = System.Drawing.Color.White
        Me.TabZA.Controls.Add(Me.ButZC)
        Me.TabZA.Controls.Add(Me.ButZB)
        Me.TabZA.Controls.Add(Me.ButZA)
        Me.TabZA.Controls.Add(Me.PanelA)
        Me.TabZA.Location = New System.Drawing.Point(4, 24)
        Me.TabZA.Name = "TabZA"
        Me.TabZA.Padding = New System.Windows.Forms.Padding(3)
        Me.TabZA.Size = New System.Drawing.Size(692, 465)
        Me.TabZA.TabIndex = 4
        Me.TabZA.Text = "Zus"
        Me.ButZC.BackColor = System.Drawing.Color.Silver
        Me.ButZC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButZC.FlatAppearance.BorderSize = 0
        Me.ButZC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.CornflowerBlue
        Me.ButZC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButZC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButZC.ForeColor = System.Drawing.Color.White
        Me.ButZC.Location = New System.Drawing.Point(456, 44)
        Me.ButZC.Name = "ButZC"
        Me.ButZC.Size = New System.Drawing.Size(213, 24)
        Me.ButZC.TabIndex = 2
        Me.ButZC.Text = "Zusatz - C"
        Me.ButZC.UseVisualStyleBackColor = False
        Me.ButZB.BackColor = System.Drawing.Color.Silver
        Me.ButZB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButZB.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButZB.FlatAppearance.BorderSize = 0
        Me.ButZB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.CornflowerBlue
        Me.ButZB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButZB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButZB.ForeColor = System.Drawing.Color.White
        Me.ButZB.Location = New System.Drawing.Point(244, 44)
        Me.ButZB.Name = "ButZB"
        Me.ButZB.Size = New System.Drawing.Size(212, 24)
        Me.ButZB.TabIndex = 1
        Me.ButZB.Text = "Zusatz - B"
        Me.ButZB.UseVisualStyleBackColor = False
        Me.ButZA.BackColor = System.Drawing.Color.Silver
        Me.ButZA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButZA.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.ButZA.FlatAppearance.BorderSize = 0
        Me.ButZA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.CornflowerBlue
        Me.ButZA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButZA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButZA.ForeColor = System.Drawing.Color.White
        Me.ButZA.Location = New System.Drawing.Point(32, 44)
        Me.ButZA.Name = "ButZA"
        Me.ButZA.Size = New System.Drawing.Size(212, 24)
        Me.ButZA.TabIndex = 0
        Me.ButZA.Text = "Zusatz - A"
        Me.ButZA.UseVisualStyleBackColor = False
        Me.PanelA.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelA.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PanelA.Controls.Add(Me.PicAC)
        Me.PanelA.Controls.Add(Me.Lab1)
        Me.PanelA.Controls.Add(Me.Lab2)
        Me.PanelA.Controls.Add(Me.Bez60)
        Me.PanelA.Controls.Add(Me.Lab3)
        Me.PanelA.Controls.Add(Me.Lab4)
        Me.PanelA.Controls.Add(Me.Lab5)
        Me.PanelA.Controls.Add(Me.Lab6)
        Me.PanelA.Controls.Add(Me.RegBez1)
        Me.PanelA.Controls.Add(Me.Text55)
        Me.PanelA.Controls.Add(Me.Text54)
        Me.PanelA.Controls.Add(Me.Text53)
        Me.PanelA.Controls.Add(Me.Text52)
        Me.PanelA.Controls.Add(Me.Text51)
        Me.PanelA.Controls.Add(Me.RegName1)
        Me.PanelA.Controls.Add(Me.Text50)
        Me.PanelA.Controls.Add(Me.Bez56)
        Me.PanelA.Controls.Add(Me.Bez48)
        Me.PanelA.Controls.Add(Me.Bez49)
        Me.PanelA.Controls.Add(Me.ComboPos6)
        Me.PanelA.Controls.Add(Me.ComboFeld1)
        Me.PanelA.Controls.Add(Me.ComboFeld2)
        Me.PanelA.Controls.Add(Me.ComboFeld3)
        Me.PanelA.Controls.Add(Me.CheckZusatz)
        Me.PanelA.Controls.Add(Me.ComboPos5)
        Me.PanelA.Controls.Add(Me.ComboFeld4)
        Me.PanelA.Controls.Add(Me.ComboFeld5)
        Me.PanelA.Controls.Add(Me.ComboPos4)
        Me.PanelA.Controls.Add(Me.ComboFeld6)
        Me.PanelA.Controls.Add(Me.ComboPos1)
        Me.PanelA.Controls.Add(Me.ComboPos2)
        Me.PanelA.Controls.Add(Me.ComboPos3)
        Me.PanelA.Controls.Add(Me.Ab6)
        Me.PanelA.Controls.Add(Me.Ab5)
        Me.PanelA.Controls.Add(Me.Ab4)
        Me.PanelA.Controls.Add(Me.Ab3)
        Me.PanelA.Controls.Add(Me.Ab2)
        Me.PanelA.Controls.Add(Me.Ab1)
        Me.PanelA.ForeColor = System.Drawing.Color.Black
        Me.PanelA.Location = New System.Drawing.Point(32, 74)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(637, 376)
        Me.PanelA.TabIndex = 25
        Me.PanelA.Visible = False
        Me.PicAC.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PicAC.Dock = System.Windows.Forms.DockStyle.Left
        Me.PicAC.Image = My.Resources.Resources.za
        Me.PicAC.Location = New System.Drawing.Point(0, 0)
        Me.PicAC.Name = "PicAC"
        Me.PicAC.Size = New System.Drawing.Size(32, 376)
        Me.PicAC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicAC.TabIndex = 43
        Me.PicAC.TabStop = False
        Me.Lab1.BackColor = System.Drawing.Color.Transparent
        Me.Lab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab1.ForeColor = System.Drawing.Color.Black
        Me.Lab1.Location = New System.Drawing.Point(100, 104)
        Me.Lab1.Name = "Lab1"
        Me.Lab1.Size = New System.Drawing.Size(29, 22)
        Me.Lab1.TabIndex = 33
        Me.Lab1.Text = "1"
        Me.Lab1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lab2.BackColor = System.Drawing.Color.Transparent
        Me.Lab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab2.ForeColor = System.Drawing.Color.Black
        Me.Lab2.Location = New System.Drawing.Point(100, 132)
        Me.Lab2.Name = "Lab2"
        Me.Lab2.Size = New System.Drawing.Size(29, 22)
        Me.Lab2.TabIndex = 34
        Me.Lab2.Text = "2"
        Me.Lab2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Bez60.BackColor = System.Drawing.Color.Transparent
        Me.Bez60.ForeColor = System.Drawing.Color.DarkOrange
        Me.Bez60.Location = New System.Drawing.Point(346, 18)
        Me.Bez60.Name = "Bez60"
        Me.Bez60.Size = New System.Drawing.Size(286, 34)
        Me.Bez60.TabIndex = 13
        Me.Bez60.Text = "Die Länge der Bezeichnungen für die Registerkarten und Datenfelder sollten Sie so " &
    "kurz wie möglich gestalten."
        Me.Bez60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lab3.BackColor = System.Drawing.Color.Transparent
        Me.Lab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab3.ForeColor = System.Drawing.Color.Black
        Me.Lab3.Location = New System.Drawing.Point(100, 186)
        Me.Lab3.Name = "Lab3"
        Me.Lab3.Size = New System.Drawing.Size(29, 22)
        Me.Lab3.TabIndex = 35
        Me.Lab3.Text = "3"
        Me.Lab3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lab4.BackColor = System.Drawing.Color.Transparent
        Me.Lab4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab4.ForeColor = System.Drawing.Color.Black
        Me.Lab4.Location = New System.Drawing.Point(100, 214)
        Me.Lab4.Name = "Lab4"
        Me.Lab4.Size = New System.Drawing.Size(29, 22)
        Me.Lab4.TabIndex = 36
        Me.Lab4.Text = "4"
        Me.Lab4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lab5.BackColor = System.Drawing.Color.Transparent
        Me.Lab5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab5.ForeColor = System.Drawing.Color.Black
        Me.Lab5.Location = New System.Drawing.Point(100, 265)
        Me.Lab5.Name = "Lab5"
        Me.Lab5.Size = New System.Drawing.Size(29, 22)
        Me.Lab5.TabIndex = 37
        Me.Lab5.Text = "5"
        Me.Lab5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lab6.BackColor = System.Drawing.Color.Transparent
        Me.Lab6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab6.ForeColor = System.Drawing.Color.Black
        Me.Lab6.Location = New System.Drawing.Point(100, 293)
        Me.Lab6.Name = "Lab6"
        Me.Lab6.Size = New System.Drawing.Size(29, 22)
        Me.Lab6.TabIndex = 38
        Me.Lab6.Text = "6"
        Me.Lab6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RegBez1.AutoSize = True
        Me.RegBez1.BackColor = System.Drawing.Color.Transparent
        Me.RegBez1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegBez1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.RegBez1.Location = New System.Drawing.Point(48, 8)
        Me.RegBez1.Name = "RegBez1"
        Me.RegBez1.Size = New System.Drawing.Size(164, 17)
        Me.RegBez1.TabIndex = 21
        Me.RegBez1.Text = "Bezeichnung Registerkarte:"
        Me.Text55.BackColor = System.Drawing.Color.Gainsboro
        Me.Text55.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text55.ForeColor = System.Drawing.Color.Black
        Me.Text55.Location = New System.Drawing.Point(135, 294)
        Me.Text55.MaxLength = 200
        Me.Text55.Multiline = True
        Me.Text55.Name = "Text55"
        Me.Text55.Size = New System.Drawing.Size(168, 20)
        Me.Text55.TabIndex = 16
        Me.ToolTippN.SetToolTip(Me.Text55, "Bezeichnung für Datenfeld Nr.6")
        Me.Text55.WordWrap = False
        Me.Text54.BackColor = System.Drawing.Color.Gainsboro
        Me.Text54.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text54.ForeColor = System.Drawing.Color.Black
        Me.Text54.Location = New System.Drawing.Point(135, 266)
        Me.Text54.MaxLength = 200
        Me.Text54.Multiline = True
        Me.Text54.Name = "Text54"
    End Sub

End Class
