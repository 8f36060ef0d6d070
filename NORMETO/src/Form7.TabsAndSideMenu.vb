' Settings dialog logic that links a side menu of labels (Mad1–Mad10) to the pages of TabControl7
' and drives one shared reset button, But_Standard. Tab_Set picks the start page from Form7SetTab
' or the remembered ASet.f7_TabShow and hands it to MenuSetTop, which restyles the labels and
' selects the page. That selection raises SelectedIndexChanged, whose handler calls Tab_Load.
' Tab_Load stores a numeric key for the page in But_Standard.Tag, and But_Standard_Click reads
' that key to restore the matching page's defaults. LabXStr and But_Start are shared with
' MenuSet_MouseEnter: the first marks the active label, the second turns hover colouring on and
' off.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores defaults only for the page whose key Tab_Load last put in the Tag: 1, 7, 50, 11, 4,
    ''' 5, 24, 28 or 100. Any other key matches no case, so the click does nothing. An example is 0,
    ''' which TabList sets, or 2, which TabSort sets. Every case except 100 asks first through
    ''' Grund.MSG_SHOW and returns on Grund.NEIN, so cancelling leaves every control as it was.
    ''' </summary>
    Private Sub But_Standard_Click(sender As Object, e As EventArgs) Handles But_Standard.Click
        'Standard
        If But_Standard.Tag Is Nothing = False Then
            Select Case CInt(But_Standard.Tag)
                Case 1 'Allgemein
                    If Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Registerkarte " & Grund.ANF & "Allgemein" & Grund.ANF & " auf die Standardeinstellung zurücksetzen?", "") = Grund.NEIN Then Exit Sub

                    CheckGeburt.Checked = True
                    ComboGeb.Text = "7"
                    CheckTask.Checked = False
                    CheckNoInfo.Checked = False
                    CheckMini.Checked = False
                    CheckGebOut.Checked = True
                    CheckZufall.Checked = False
                    CheckPaste.Checked = True
                    CheckNetInfo.Checked = False
                    CheckLastFile.Checked = True
                    CheckUpper.Checked = False
                    CheckTrash.Checked = False
                    CheckTrashNO.Checked = False
                    CheckWav.Checked = True
                    Check7DayStart.Checked = False
                    CheckUpdate.Checked = True
                    CheckStartAni.Checked = True

                    ' Runs once after every default of this page is in place, not after each
                    ' single assignment.
                    But_OK_Enabled()

                Case 7 'Ansicht

                    If Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Registerkarte " & Grund.ANF & "Ansicht" & Grund.ANF & " auf die Standardeinstellung zurücksetzen?", "") = Grund.NEIN Then Exit Sub

                    CheckDirekt.Checked = True

                    CheckInfo.Checked = True
                    CheckUpper.Checked = True
                    CheckSymbol.Checked = True
                    CheckMenu.Checked = True
                    CheckBlatt.Checked = True
                    CheckDragDrop.Checked = False
                    CheckLines.Checked = True
                    CheckPlusMinus.Checked = False
                    CheckBank.Checked = True
                    CheckBem.Checked = True
                    CheckClient.Checked = True
                    CheckClip.Checked = True
                    CheckStern.Checked = True
                    CheckAge.Checked = True
                    CheckCalView.Checked = False
                    CheckPlusMinus.Checked = True
                    CheckDeathYear.Checked = True
                    CheckTitleDB.Checked = True
                    ' The defaults depend on the install type: a portable data setup turns the RGB
                    ' bar on and labels the tree "Portable Version", any other setup turns it off
                    ' and uses "Setup Version".
                    If Grund.DataPortable Then
                        CheckRgbBar.Checked = True
                    Else
                        CheckRgbBar.Checked = False
                    End If
                    CheckFotoAni.Checked = True

                    If Grund.DataPortable Then
                        TreeText.Text = "Portable Version"
                    Else
                        TreeText.Text = "Setup Version"
                    End If
                    ' Index 0 picks the first entry in the skin list.
                    ComboSkin.SelectedIndex = 0

                Case 50 'Reihenfolge
                    If Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Registerkarte " & Grund.ANF & "Reihenfolge" & Grund.ANF & " auf die Standardeinstellung zurücksetzen?", "") = Grund.NEIN Then Exit Sub

                    CheckSymReg2.Checked = True

                    CheckColorReg.Checked = False
                    CoFont.Text = "Standard"

                    'die Image Liste neu aufbauen
                    RegisterImages.Images.Clear()
                    RegisterImages.Images.Add(Grund.ImgRegA(1))
                    RegisterImages.Images.Add(Grund.ImgRegA(2))
                    RegisterImages.Images.Add(Grund.ImgRegA(3))
                    RegisterImages.Images.Add(Grund.ImgRegA(4))
                    RegisterImages.Images.Add(Grund.ImgRegA(5))
                    RegisterImages.Images.Add(Grund.ImgRegA(6))
                    RegisterImages.Images.Add(Grund.ImgRegA(7))
                    RegisterImages.Images.Add(Grund.ImgRegA(8))
                    RegisterImages.Images.Add(Grund.ImgRegA(9))
                    RegisterImages.Images.Add(Grund.ImgRegA(10))

                    ' BeginUpdate/EndUpdate wraps the 32 item assignments so the list redraws once
                    ' at the end. ListView2 must already hold at least eight items, because
                    ' indexes 0–7 are addressed directly.
                    ListView2.BeginUpdate()

                    ListView2.Items(0).Text = "Links"
                    ListView2.Items(1).Text = "Privat"
                    ListView2.Items(2).Text = "Geschäftlich"
                    ListView2.Items(3).Text = "Bank"
                    ListView2.Items(4).Text = "Sonstiges"
                    ListView2.Items(5).Text = "Zusatz-A"
                    ListView2.Items(6).Text = "Zusatz-B"
                    ListView2.Items(7).Text = "Zusatz-C"

                    ' Each Tag gets back its default position, from 1 for "Links" to 8 for
                    ' "Zusatz-C", matching the text order set above.
                    ListView2.Items(0).Tag = 1
                    ListView2.Items(1).Tag = 2
                    ListView2.Items(2).Tag = 3
                    ListView2.Items(3).Tag = 4
                    ListView2.Items(4).Tag = 5
                    ListView2.Items(5).Tag = 6
                    ListView2.Items(6).Tag = 7
                    ListView2.Items(7).Tag = 8

                    ListView2.Items(0).ImageIndex = 1
                    ListView2.Items(1).ImageIndex = 2
                    ListView2.Items(2).ImageIndex = 3
                    ListView2.Items(3).ImageIndex = 4
                    ListView2.Items(4).ImageIndex = 5
                    ListView2.Items(5).ImageIndex = 6
                    ListView2.Items(6).ImageIndex = 7
                    ListView2.Items(7).ImageIndex = 8

                    ' The default shows the first six entries and hides Zusatz-B and Zusatz-C.
                    ListView2.Items(0).Checked = True
                    ListView2.Items(1).Checked = True
                    ListView2.Items(2).Checked = True
                    ListView2.Items(3).Checked = True
                    ListView2.Items(4).Checked = True
                    ListView2.Items(5).Checked = True
                    ListView2.Items(6).Checked = False
                    ListView2.Items(7).Checked = False

                    ListView2.EndUpdate()

                    'Buttons reseten
                    But_Oben.Tag = 0
                    But_Unten.Tag = 0
                    But_Oben.Enabled = False
                    But_Unten.Enabled = False
                    But_OK.Visible = True
                    But_OK_Settings.Visible = True

                Case 11 'GrpIndex

                    If Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Registerkarte " & Grund.ANF & "Gruppenindex" & Grund.ANF & " auf die Standardeinstellung zurücksetzen?", "") = Grund.NEIN Then Exit Sub

                    CoFeld1.Text = "Ausblenden"
                    CoFeld2.Text = "Ausblenden"
                    CoFeld3.Text = "Ausblenden"
                    CoFeld4.Text = "Ausblenden"
                    CoFeld5.Text = "Ausblenden"
                    CoFeld6.Text = "Ausblenden"

                    CoArt1.Text = "Text"
                    CoArt2.Text = "Text"
                    CoArt3.Text = "Text"
                    CoArt4.Text = "Text"
                    CoArt5.Text = "Text"
                    CoArt6.Text = "Text"

                    CheckCol9.Checked = True
                    CheckCol11.Checked = False
                    CheckCol8.Checked = True
                    CheckCol12.Checked = True

                    ' The form fields GrpFeld1–6 and GrpFeldArt1–6 are reset to 1 next to the
                    ' combo texts, so the stored values and the shown choices are changed
                    ' together.
                    GrpFeld1 = 1
                    GrpFeld2 = 1
                    GrpFeld3 = 1
                    GrpFeld4 = 1
                    GrpFeld5 = 1
                    GrpFeld6 = 1

                    GrpFeldArt1 = 1
                    GrpFeldArt2 = 1
                    GrpFeldArt3 = 1
                    GrpFeldArt4 = 1
                    GrpFeldArt5 = 1
                    GrpFeldArt6 = 1

                    CheckHeader.Checked = True
                    CheckFilter.Checked = True
                    CheckRowColor.Checked = True
                    CheckFolUnder.Checked = True
                    CheckMark.Checked = False
                    CheckGitter.Checked = False
                    CheckSetDetail.Checked = False
                    CheckFavView.Checked = True
                    But_OK_Enabled()

                Case 4 'Passwort
                    ' The security reset empties both password boxes, shows level 5 with its
                    ' tooltip, clears the Tag of the key-file button and sets LabPass.Tag to 0.
                    ' Tab_Load shows this button on TabPass only while both password boxes hold
                    ' text.
                    If Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Registerkarte " & Grund.ANF & "Sicherheit" & Grund.ANF & " auf die Sicherheitsebene 5 (Standard) zurücksetzen?", "") = Grund.NEIN Then Exit Sub

                    Text70.Text = ""
                    Text71.Text = ""
                    CheckWriteOff.Checked = False

                    'on 5.4.0
                    BezSafe.Visible = True
                    CheckSafeAll.Visible = True
                    CheckSafeAll.Checked = False
                    CheckSuspend.Checked = False
                    LabSaveLevel.Text = "5"
                    ToolTippN.SetToolTip(LabSaveLevel, "Die Datenbank wird mit einer Standardverschlüsselung gespeichert.")

                    But_USBFile.Tag = ""
                    But_USBFile.Text = "" 'Codewort löschen
                    But_USBFile.Text = "Neue &Schlüsseldatei erstellen und laden"

                    LabPass.Tag = 0 'nicht geprüft
                    But_OK_Enabled()

                Case 5 'Zusatz-Datenfelder
                    ' ZZZ_Mark picks which of the three sets is named in the prompt. A value of 0
                    ' or 1 uses ZAA, 2 uses ZBB, and any other value uses ZCC.
                    Dim RegStrX As String = ""
                    Select Case ZZZ_Mark
                        Case 0, 1 : RegStrX = ZAA.RegN
                        Case 2 : RegStrX = ZBB.RegN
                        Case Else : RegStrX = ZCC.RegN
                    End Select

                    If Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Registerkarte " & Grund.ANF & RegStrX & Grund.ANF & " auf die Standardeinstellung zurücksetzen?", "") = Grund.NEIN Then Exit Sub

                    ' MenuSet_MouseEnter recolours labels only while But_Start is True. It stays
                    ' False for the length of this reset and is set back at the end.
                    But_Start = False

                    ComboFeld1.Text = "Standard"
                    ComboFeld2.Text = "Standard"
                    ComboFeld3.Text = "Standard"
                    ComboFeld4.Text = "Standard"
                    ComboFeld5.Text = "Standard"
                    ComboFeld6.Text = "Standard"

                    ' The position combos ComboPos1-6 are set back to "vor".
                    ComboPos1.Text = "vor"
                    ComboPos2.Text = "vor"
                    ComboPos3.Text = "vor"
                    ComboPos4.Text = "vor"
                    ComboPos5.Text = "vor"
                    ComboPos6.Text = "vor"

                    ComboFeld1.Visible = False
                    ComboFeld2.Visible = False
                    ComboFeld3.Visible = False
                    ComboFeld4.Visible = False
                    ComboFeld5.Visible = False
                    ComboFeld6.Visible = False
                    ComboPos1.Visible = False
                    ComboPos2.Visible = False
                    ComboPos3.Visible = False
                    ComboPos4.Visible = False
                    ComboPos5.Visible = False
                    ComboPos6.Visible = False

                    Select Case ZZZ_Mark
                        Case 0, 1 'zusatz-A
                            RegName1.Text = "Zusatz-A"
                            ' Each set owns six consecutive captions in BezN: A uses 1–6, B uses
                            ' 7–12 and C uses 13–18. For example, ZZZ_Mark 2 puts BezN(7) into
                            ' Text50 and BezN(12) into Text55.
                            Text50.Text = BezN(1)
                            Text51.Text = BezN(2)
                            Text52.Text = BezN(3)
                            Text53.Text = BezN(4)
                            Text54.Text = BezN(5)
                            Text55.Text = BezN(6)
                            CheckZusatz.Checked = False
                            ' Panel_Write and then Panel_Read are called with the same set object
                            ' and key string, in that order.
                            Panel_Write(ZAA, "AAA")
                            Panel_Read(ZAA, "AAA")
                        Case 2 'zusatz-B
                            RegName1.Text = "Zusatz-B"
                            Text50.Text = BezN(7)
                            Text51.Text = BezN(8)
                            Text52.Text = BezN(9)
                            Text53.Text = BezN(10)
                            Text54.Text = BezN(11)
                            Text55.Text = BezN(12)
                            CheckZusatz.Checked = False
                            Panel_Write(ZBB, "BBB")
                            Panel_Read(ZBB, "BBB")
                        Case 3 'zusatz-C
                            RegName1.Text = "Zusatz-C"
                            Text50.Text = BezN(13)
                            Text51.Text = BezN(14)
                            Text52.Text = BezN(15)
                            Text53.Text = BezN(16)
                            Text54.Text = BezN(17)
                            Text55.Text = BezN(18)
                            CheckZusatz.Checked = False
                            Panel_Write(ZCC, "CCC")
                            Panel_Read(ZCC, "CCC")
                    End Select

                    But_Start = True

                    But_OK_Enabled()

                Case 24 'Extern
                    If Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Registerkarte " & Grund.ANF & "Extern" & Grund.ANF & " auf die Standardeinstellung zurücksetzen?", "") = Grund.NEIN Then Exit Sub

                    ' Unlike most cases, this one writes straight into the Grund.ASet settings and
                    ' then copies those values into the text boxes. The stored settings therefore
                    ' change as soon as the reset is confirmed.
                    Grund.ASet.f7_Extern0 = Grund.ExternUrl0
                    Grund.ASet.f7_Extern1 = Grund.ExternUrla
                    Grund.ASet.f7_Extern2 = Grund.ExternUrl2
                    Grund.ASet.f7_Extern3 = Grund.ExternUrl3
                    Grund.ASet.f7_Extern4 = Grund.ExternUrl4

                    TextExt400.Text = Grund.ASet.f7_Extern0
                    TextExt401.Text = Grund.ASet.f7_Extern1
                    TextExt402.Text = Grund.ASet.f7_Extern2
                    TextExt403.Text = Grund.ASet.f7_Extern3
                    TextExt404.Text = Grund.ASet.f7_Extern4

                    But_OK.Visible = True
                    But_OK_Settings.Visible = True

                Case 28 'Backup
                    If Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Registerkarte " & Grund.ANF & "Backup" & Grund.ANF & " auf die Standardeinstellung zurücksetzen?", "") = Grund.NEIN Then Exit Sub

                    ' A portable setup keeps backups in a "bkp\" folder after Grund.ExeFolder with
                    ' a count of 8. Any other setup uses a folder under Grund.WinDocFolder with a
                    ' count of 32.
                    If Grund.DataPortable Then
                        TextBackup.Text = Grund.ExeFolder & "bkp\"
                        ComboAnz.Text = "8"
                    Else
                        TextBackup.Text = Grund.WinDocFolder & "Normeto6 - Backup\"
                        ComboAnz.Text = "32"
                    End If
                    CheckBackNO.Checked = False
                    But_OK_Enabled()

                ' The calendar reset runs without a confirmation prompt. The start date goes back
                ' to the picker's MinDate.
                Case 100 'Cal
                    CheckSym.Checked = True
                    CheckGeb.Checked = True
                    CheckTermin.Checked = True
                    CheckFest.Checked = True
                    CheckKW.Checked = True
                    CheckHeute.Checked = True
                    CheckErster.Checked = False
                    CheckUserStartDate.Checked = False 'on 6.7.3.2
                    CheckMonatTag.Checked = False 'on 6.7.3.2
                    CalDateTime.Value = CalDateTime.MinDate
                    ComboAnzDays.Text = "3 Monate"
                    ComboAnzHeute.Text = "0 Tage"
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Handles TabControl7 despite its name. It runs whenever the page changes, including when
    ''' MenuSetTop assigns SelectedTab. The page's Name drives Tab_Load, which sets up But_Standard,
    ''' before But_Leg_Start and But_Ext_OFF run. The guard skips the work when no page is selected.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl7.SelectedIndexChanged
        If TabControl7.SelectedTab Is Nothing = False Then
            ' Debug.Print is compiled only into debug builds, so release builds skip this trace.
            Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " - " & TabControl7.TabPages(TabControl7.SelectedIndex).Name.ToString)

            Tab_Load(TabControl7.TabPages(TabControl7.SelectedIndex).Name.ToString)

            But_Leg_Start()
            But_Ext_OFF()
        End If
    End Sub

    ''' <summary>
    ''' Chooses the page shown at start. A Form7SetTab value from 1 to 4 overwrites ASet.f7_TabShow,
    ''' so the choice stays in the settings. For example, 3 becomes "TabBkp", which leads to
    ''' MenuSetTop(Mad7, TabBkp). An empty name falls back to TabDefault. A non-empty name outside
    ''' the list selects nothing. On Error Resume Next hides any error raised while the page is
    ''' being set.
    ''' </summary>
    Private Sub Tab_Set()
        On Error Resume Next

        Select Case Form7SetTab
            Case 1 : ASet.f7_TabShow = "TabView"
            Case 2 : ASet.f7_TabShow = "TabPass"
            Case 3 : ASet.f7_TabShow = "TabBkp"
            Case 4 : ASet.f7_TabShow = "TabReg"
        End Select

        If ASet.f7_TabShow <> "" Then
            Select Case ASet.f7_TabShow
                Case "TabDefault" : MenuSetTop(Mad1, Me.TabDefault)
                Case "TabView" : MenuSetTop(Mad2, Me.TabView)
                Case "TabGrpI" : MenuSetTop(Mad3, Me.TabGrpI)
                Case "TabReg" : MenuSetTop(Mad4, Me.TabReg)
                Case "TabZA" : MenuSetTop(Mad5, Me.TabZA)
                Case "TabPass" : MenuSetTop(Mad6, Me.TabPass)
                Case "TabBkp" : MenuSetTop(Mad7, Me.TabBkp)
                Case "TabList" : MenuSetTop(Mad8, Me.TabList)
                Case "TabExt" : MenuSetTop(Mad9, Me.TabExt)
                Case "TabCal" : MenuSetTop(Mad10, Me.TabCal)
            End Select
        Else
            MenuSetTop(Mad1, Me.TabDefault)
        End If
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Maps a page Name to the But_Standard key, visibility and tooltip that But_Standard_Click
    ''' depends on. Case Else covers TabDefault and any unknown name with key 1. The wait cursor
    ''' stays on until the end of the Select.
    ''' </summary>
    Private Sub Tab_Load(ByVal Karte As String)

        Me.Cursor = Cursors.WaitCursor
        Select Case Karte
            Case "TabView"
                But_Standard.Visible = True : But_Standard.Tag = 7 'Show
                ToolTippN.SetToolTip(But_Standard, "Die Standard-Einstellungen wiederherstellen ...")

            Case "TabSort"

                But_Standard.Visible = True : But_Standard.Tag = 2 'Show

                ToolTippN.SetToolTip(But_Standard, "Die Standardreihenfolge wiederherstellen ...")

                ' Selects the second entry and scrolls the third into view, so this branch needs
                ' at least three items in ListView2.
                ListView2.Items(1).Selected = True
                ListView2.Items(1).Focused = True
                ListView2.EnsureVisible(2)
                ListView2.Select()


            Case "TabReg"

                But_Standard.Visible = True 'Show
                ListView2.Items(0).Selected = True
                But_Standard.Tag = 50
                ToolTippN.SetToolTip(But_Standard, "Die Standard-Einstellungen wiederherstellen ...")

            Case "TabPass"
                ' The button to turn off password protection shows only when both password boxes
                ' hold text.
                If Text70.Text <> "" And Text71.Text <> "" Then
                    But_Standard.Visible = True
                Else
                    But_Standard.Visible = False 'Show
                End If
                But_Standard.Tag = 4
                ToolTippN.SetToolTip(But_Standard, "Passwortschutz deaktivieren ...")
                But_Leg_Start()

            Case "TabList"

                But_Standard.Visible = False
                But_Standard.Tag = 0
                ToolTippN.SetToolTip(But_Standard, "")

            Case "TabZA" 'Datenfelder

                ' DummyOK turns True as soon as any of the 18 captions differs from its default
                ' text "Datenfeld Nr.n:". For example, renaming only field 7 makes it True. When
                ' every caption is still at its default, the reset button is hidden because there
                ' is nothing to reset.
                Dim DummyOK As Boolean = False


                'ON 6.0.2 (blind)
                If DataFeldBez1 <> "Datenfeld Nr.1:" Then DummyOK = True
                If DataFeldBez2 <> "Datenfeld Nr.2:" Then DummyOK = True
                If DataFeldBez3 <> "Datenfeld Nr.3:" Then DummyOK = True
                If DataFeldBez4 <> "Datenfeld Nr.4:" Then DummyOK = True
                If DataFeldBez5 <> "Datenfeld Nr.5:" Then DummyOK = True
                If DataFeldBez6 <> "Datenfeld Nr.6:" Then DummyOK = True
                If DataFeldBez7 <> "Datenfeld Nr.7:" Then DummyOK = True
                If DataFeldBez8 <> "Datenfeld Nr.8:" Then DummyOK = True
                If DataFeldBez9 <> "Datenfeld Nr.9:" Then DummyOK = True
                If DataFeldBez10 <> "Datenfeld Nr.10:" Then DummyOK = True
                If DataFeldBez11 <> "Datenfeld Nr.11:" Then DummyOK = True
                If DataFeldBez12 <> "Datenfeld Nr.12:" Then DummyOK = True
                If DataFeldBez13 <> "Datenfeld Nr.13:" Then DummyOK = True
                If DataFeldBez14 <> "Datenfeld Nr.14:" Then DummyOK = True
                If DataFeldBez15 <> "Datenfeld Nr.15:" Then DummyOK = True
                If DataFeldBez16 <> "Datenfeld Nr.16:" Then DummyOK = True
                If DataFeldBez17 <> "Datenfeld Nr.17:" Then DummyOK = True
                If DataFeldBez18 <> "Datenfeld Nr.18:" Then DummyOK = True
                But_Standard.Visible = DummyOK

                But_Standard.Tag = 5
                ToolTippN.SetToolTip(But_Standard, "Zusätzliche Datenfeldbezeichnungen auf Standard zurücksetzen ...")


            Case "TabGrpI"
                But_Standard.Visible = True
                But_Standard.Tag = 11
                ToolTippN.SetToolTip(But_Standard, "Die Standard-Einstellungen wiederherstellen ...")

            Case "TabExt"
                But_Standard.Visible = True
                But_Standard.Tag = 24
                ToolTippN.SetToolTip(But_Standard, "Die Standard-Einstellungen wiederherstellen ...")

            Case "TabBkp"
                But_Standard.Visible = True
                But_Standard.Tag = 28
                ToolTippN.SetToolTip(But_Standard, "Die Standard-Einstellungen wiederherstellen ...")

            Case "TabCal"
                But_Standard.Visible = True
                But_Standard.Tag = 100
                ToolTippN.SetToolTip(But_Standard, "Die Standard-Einstellungen wiederherstellen ...")

            Case Else

                But_Standard.Visible = True
                But_Standard.Tag = 1
                ToolTippN.SetToolTip(But_Standard, "Die Standard-Einstellungen wiederherstellen ...")
        End Select


        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Highlights one menu label and switches TabControl7 to its page. The tab control and marker
    ''' stay hidden while labels are reset and repositioned. LabXStr records the label's text so
    ''' MenuSet_MouseEnter leaves the active label alone. The two 60 ms sleeps block the UI thread
    ''' for about 120 ms on each call.
    ''' </summary>
    Private Sub MenuSetTop(ByVal Labm As Label, ByVal TPage As TabPage)


        TabControl7.Visible = False
        MadPoint20.Visible = False 'wird gebraucht für neue Größe

        MenuSet_RefreshNull()
        LabXStr = Labm.Text

        LabTabAll.Text = Labm.Text
        TabControl7.Refresh()

        System.Threading.Thread.Sleep(60)

        ' The marker sits left of the label and overlaps it by 10 px. For a label at Left 120 and
        ' a marker 24 px wide, Left becomes 120 - 24 + 10 = 106.
        MadPoint20.Left = Labm.Left - MadPoint20.Width + 10
        MadPoint20.Top = Labm.Top

        Labm.BackColor = Color.CornflowerBlue
        Labm.ForeColor = Color.White

        LabTabAll.Left = 6
        LabTabAll.Top = 6
        ' MadPoint34 is placed right after the header label, at the header's right edge.
        MadPoint34.Left = LabTabAll.Left + LabTabAll.Width
        MadPoint34.Top = LabTabAll.Top

        ' Mad3 gets a CadetBlue header and Mad10 a dark-mode-dependent header. Every other label
        ' gets the CornflowerBlue header.
        Select Case Labm.Name
            Case Mad3.Name
                LabTabAll.BackColor = Color.CadetBlue
                MadPoint34.Image = My.Resources.mad_51
            Case Mad10.Name
                If ASet.f1_DarkMode Then
                    LabTabAll.BackColor = Color.SlateGray
                    MadPoint34.Image = My.Resources.mad_101
                Else
                    LabTabAll.BackColor = Color.LightGray
                    MadPoint34.Image = My.Resources.mad_100
                End If
            Case Else
                LabTabAll.BackColor = Color.CornflowerBlue
                MadPoint34.Image = My.Resources.mad_21
        End Select

        ' Assigning SelectedTab raises SelectedIndexChanged only when the page actually changes,
        ' so Tab_Load runs through the handler. Choosing the page that is already shown does not
        ' reload it.
        TabControl7.SelectedTab = TPage 'Default

        TabControl7.Refresh()
        Me.Refresh()

        System.Threading.Thread.Sleep(60)

        TabControl7.Visible = True
        MadPoint20.Visible = True

    End Sub
    ''' <summary>
    ''' Returns all ten menu labels to the unselected look: the form's back colour with RoyalBlue
    ''' text. Refresh repaints each label at once, before MenuSetTop's sleeps hold the UI thread.
    ''' </summary>
    Private Sub MenuSet_RefreshNull()

        Mad1.BackColor = BackColor : Mad1.ForeColor = Color.RoyalBlue
        Mad2.BackColor = BackColor : Mad2.ForeColor = Color.RoyalBlue
        Mad3.BackColor = BackColor : Mad3.ForeColor = Color.RoyalBlue
        Mad4.BackColor = BackColor : Mad4.ForeColor = Color.RoyalBlue
        Mad5.BackColor = BackColor : Mad5.ForeColor = Color.RoyalBlue
        Mad6.BackColor = BackColor : Mad6.ForeColor = Color.RoyalBlue
        Mad7.BackColor = BackColor : Mad7.ForeColor = Color.RoyalBlue
        Mad8.BackColor = BackColor : Mad8.ForeColor = Color.RoyalBlue
        Mad9.BackColor = BackColor : Mad9.ForeColor = Color.RoyalBlue
        Mad10.BackColor = BackColor : Mad10.ForeColor = Color.RoyalBlue

        Mad1.Refresh() : Mad2.Refresh() : Mad3.Refresh() : Mad4.Refresh()
        Mad5.Refresh() : Mad6.Refresh() : Mad7.Refresh() : Mad8.Refresh()
        Mad9.Refresh() : Mad10.Refresh()

    End Sub


    ''' <summary>
    ''' Hover colouring for a menu label. It is skipped while But_Start is False and for the label
    ''' whose text matches LabXStr, so the active label keeps its CornflowerBlue highlight. Because
    ''' the check compares texts, any label sharing the active label's text is skipped as well. Dark
    ''' mode uses gray, otherwise the colour is RGB 41, 61, 120.
    ''' </summary>
    Private Sub MenuSet_MouseEnter(ByVal EnterIDLab As Label)

        If But_Start And LabXStr <> EnterIDLab.Text Then

            If ASet.f1_DarkMode Then
                EnterIDLab.BackColor = Color.Gray
                EnterIDLab.ForeColor = Color.White
            Else
                EnterIDLab.BackColor = Color.FromArgb(41, 61, 120)
                EnterIDLab.ForeColor = Color.White

            End If

        End If

    End Sub

End Class
