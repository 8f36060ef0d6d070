' Lets the user edit three registers of six extra data fields each on one shared panel, and copies
' them into Grund. Register A holds fields 1–6, register B holds 7–12 and register C holds 13–18.
' A click on ButZA, ButZB or ButZC goes through GET_Auswahl_But. It first saves the panel into the
' register named by ZZZ_Mark with Panel_Write, then loads the chosen register with Panel_Read,
' which updates ZZZ_Mark for the next switch. On write RegIndex turns field types into integers,
' and on read Panel_Read uses those integers as ComboBox item indices. Settings_WriteABC then
' normalises the three register objects and copies their labels, types, positions and check flags
' into Grund's numbered fields.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

#Region "Register"

    ''' <summary>
    ''' Copies ZAA, ZBB and ZCC into Grund's numbered fields in order: A fills slots 1–6, B fills
    ''' 7–12 and C fills 13–18. It also changes the labels inside the register objects themselves.
    ''' It does not read the panel, so what is shown there reaches Grund only if Panel_Write has
    ''' already stored it.
    ''' </summary>
    Private Sub Settings_WriteABC()
        Grund.DataRegNameA = ZAA.RegN
        ' An empty label gets a numbered default; VB's = treats a Nothing string as equal to "",
        ' so an unset label is replaced too.
        If ZAA.Dat1 = "" Then ZAA.Dat1 = "Datenfeld Nr.1:"
        If ZAA.Dat2 = "" Then ZAA.Dat2 = "Datenfeld Nr.2:"
        If ZAA.Dat3 = "" Then ZAA.Dat3 = "Datenfeld Nr.3:"
        If ZAA.Dat4 = "" Then ZAA.Dat4 = "Datenfeld Nr.4:"
        If ZAA.Dat5 = "" Then ZAA.Dat5 = "Datenfeld Nr.5:"
        If ZAA.Dat6 = "" Then ZAA.Dat6 = "Datenfeld Nr.6:"
        ' Adds a trailing colon to labels that lack one, so "Hobby" becomes "Hobby:", while the
        ' defaults above already end in one. This must run after the default step: otherwise an
        ' empty label would first become ":" and would no longer match the empty check.
        If Not ZAA.Dat1.EndsWith(":") Then ZAA.Dat1 &= ":"
        If Not ZAA.Dat2.EndsWith(":") Then ZAA.Dat2 &= ":"
        If Not ZAA.Dat3.EndsWith(":") Then ZAA.Dat3 &= ":"
        If Not ZAA.Dat4.EndsWith(":") Then ZAA.Dat4 &= ":"
        If Not ZAA.Dat5.EndsWith(":") Then ZAA.Dat5 &= ":"
        If Not ZAA.Dat6.EndsWith(":") Then ZAA.Dat6 &= ":"
        Grund.DataFeldBez1 = ZAA.Dat1
        Grund.DataFeldBez2 = ZAA.Dat2
        Grund.DataFeldBez3 = ZAA.Dat3
        Grund.DataFeldBez4 = ZAA.Dat4
        Grund.DataFeldBez5 = ZAA.Dat5
        Grund.DataFeldBez6 = ZAA.Dat6
        ' Set values are the type numbers produced by RegIndex, and Pos values are 0 for "vor" and
        ' 1 otherwise, as Panel_Write stores them.
        Grund.DataFeldSet1 = ZAA.Set1
        Grund.DataFeldSet2 = ZAA.Set2
        Grund.DataFeldSet3 = ZAA.Set3
        Grund.DataFeldSet4 = ZAA.Set4
        Grund.DataFeldSet5 = ZAA.Set5
        Grund.DataFeldSet6 = ZAA.Set6
        Grund.DataFeldPos1 = ZAA.Pos1
        Grund.DataFeldPos2 = ZAA.Pos2
        Grund.DataFeldPos3 = ZAA.Pos3
        Grund.DataFeldPos4 = ZAA.Pos4
        Grund.DataFeldPos5 = ZAA.Pos5
        Grund.DataFeldPos6 = ZAA.Pos6
        ' The register's check flag goes into Grund.ASet instead of a DataFeld field.
        Grund.ASet.f7_chkZA = ZAA.Chk

        ' Register B repeats the same steps, with its slots shifted to 7–12 and its defaults
        ' numbered Nr.7 to Nr.12.
        Grund.DataRegNameB = ZBB.RegN
        If ZBB.Dat1 = "" Then ZBB.Dat1 = "Datenfeld Nr.7:"
        If ZBB.Dat2 = "" Then ZBB.Dat2 = "Datenfeld Nr.8:"
        If ZBB.Dat3 = "" Then ZBB.Dat3 = "Datenfeld Nr.9:"
        If ZBB.Dat4 = "" Then ZBB.Dat4 = "Datenfeld Nr.10:"
        If ZBB.Dat5 = "" Then ZBB.Dat5 = "Datenfeld Nr.11:"
        If ZBB.Dat6 = "" Then ZBB.Dat6 = "Datenfeld Nr.12:"
        If Not ZBB.Dat1.EndsWith(":") Then ZBB.Dat1 &= ":"
        If Not ZBB.Dat2.EndsWith(":") Then ZBB.Dat2 &= ":"
        If Not ZBB.Dat3.EndsWith(":") Then ZBB.Dat3 &= ":"
        If Not ZBB.Dat4.EndsWith(":") Then ZBB.Dat4 &= ":"
        If Not ZBB.Dat5.EndsWith(":") Then ZBB.Dat5 &= ":"
        If Not ZBB.Dat6.EndsWith(":") Then ZBB.Dat6 &= ":"
        Grund.DataFeldBez7 = ZBB.Dat1
        Grund.DataFeldBez8 = ZBB.Dat2
        Grund.DataFeldBez9 = ZBB.Dat3
        Grund.DataFeldBez10 = ZBB.Dat4
        Grund.DataFeldBez11 = ZBB.Dat5
        Grund.DataFeldBez12 = ZBB.Dat6
        Grund.DataFeldSet7 = ZBB.Set1
        Grund.DataFeldSet8 = ZBB.Set2
        Grund.DataFeldSet9 = ZBB.Set3
        Grund.DataFeldSet10 = ZBB.Set4
        Grund.DataFeldSet11 = ZBB.Set5
        Grund.DataFeldSet12 = ZBB.Set6
        Grund.DataFeldPos7 = ZBB.Pos1
        Grund.DataFeldPos8 = ZBB.Pos2
        Grund.DataFeldPos9 = ZBB.Pos3
        Grund.DataFeldPos10 = ZBB.Pos4
        Grund.DataFeldPos11 = ZBB.Pos5
        Grund.DataFeldPos12 = ZBB.Pos6
        Grund.ASet.f7_chkZB = ZBB.Chk

        ' Register C fills slots 13–18 the same way.
        Grund.DataRegNameC = ZCC.RegN
        If ZCC.Dat1 = "" Then ZCC.Dat1 = "Datenfeld Nr.13:"
        If ZCC.Dat2 = "" Then ZCC.Dat2 = "Datenfeld Nr.14:"
        If ZCC.Dat3 = "" Then ZCC.Dat3 = "Datenfeld Nr.15:"
        If ZCC.Dat4 = "" Then ZCC.Dat4 = "Datenfeld Nr.16:"
        If ZCC.Dat5 = "" Then ZCC.Dat5 = "Datenfeld Nr.17:"
        If ZCC.Dat6 = "" Then ZCC.Dat6 = "Datenfeld Nr.18:"
        If Not ZCC.Dat1.EndsWith(":") Then ZCC.Dat1 &= ":"
        If Not ZCC.Dat2.EndsWith(":") Then ZCC.Dat2 &= ":"
        If Not ZCC.Dat3.EndsWith(":") Then ZCC.Dat3 &= ":"
        If Not ZCC.Dat4.EndsWith(":") Then ZCC.Dat4 &= ":"
        If Not ZCC.Dat5.EndsWith(":") Then ZCC.Dat5 &= ":"
        If Not ZCC.Dat6.EndsWith(":") Then ZCC.Dat6 &= ":"
        Grund.DataFeldBez13 = ZCC.Dat1
        Grund.DataFeldBez14 = ZCC.Dat2
        Grund.DataFeldBez15 = ZCC.Dat3
        Grund.DataFeldBez16 = ZCC.Dat4
        Grund.DataFeldBez17 = ZCC.Dat5
        Grund.DataFeldBez18 = ZCC.Dat6
        Grund.DataFeldSet13 = ZCC.Set1
        Grund.DataFeldSet14 = ZCC.Set2
        Grund.DataFeldSet15 = ZCC.Set3
        Grund.DataFeldSet16 = ZCC.Set4
        Grund.DataFeldSet17 = ZCC.Set5
        Grund.DataFeldSet18 = ZCC.Set6
        Grund.DataFeldPos13 = ZCC.Pos1
        Grund.DataFeldPos14 = ZCC.Pos2
        Grund.DataFeldPos15 = ZCC.Pos3
        Grund.DataFeldPos16 = ZCC.Pos4
        Grund.DataFeldPos17 = ZCC.Pos5
        Grund.DataFeldPos18 = ZCC.Pos6
        Grund.ASet.f7_chkZC = ZCC.Chk

    End Sub
    ''' <summary>
    ''' Switches the panel to register uID, where 0 or 1 means A, 2 means B and 3 means C. If WriteP
    ''' is set and another register is requested, the panel is first saved into the register named
    ''' by ZZZ_Mark, so edits survive the overwrite; a mark of 0 counts as A. WriteP = False loads
    ''' without saving. Any other uID may still save, loads nothing, and shows PanelA anyway.
    ''' </summary>
    Private Sub GET_Auswahl_But(uID As Integer, Optional WriteP As Boolean = True)
        ' NoEnter blocks re-entry: a nested call made while this one runs returns at once, and the
        ' flag is cleared only at the end.
        If NoEnter Then Exit Sub
        NoEnter = True
        If WriteP Then
            ' Example: the panel shows B (ZZZ_Mark = 2) and C is clicked, so the panel is written
            ' to ZBB and then ZCC is read. Requesting B again would skip the write, because the
            ' marks match.
            If Not (ZZZ_Mark = uID) Then
                Select Case ZZZ_Mark
                    Case 0, 1 : Panel_Write(ZAA, "AAA")
                    Case 2 : Panel_Write(ZBB, "BBB")
                    Case 3 : Panel_Write(ZCC, "CCC")
                End Select
            End If
        End If
        Select Case uID
            ' The chosen register's button is coloured and disabled, and the others are grey and
            ' enabled, so only a switch to another register can be clicked.
            Case 0, 1
                Grund.ASet.f7_ABC_Mark = 1
                PicAC.Image = My.Resources.za
                PicAC.BackColor = Grund.RegColor_ZA
                ButZA.BackColor = Grund.RegColor_ZA
                ButZB.BackColor = Color.LightGray
                ButZC.BackColor = Color.LightGray
                ButZA.Enabled = False
                ButZB.Enabled = True
                ButZC.Enabled = True
                ' Panel_Read sets ZZZ_Mark to the register's zID, which the next switch uses to
                ' decide where to save.
                Panel_Read(ZAA, "AAA")
            Case 2
                Grund.ASet.f7_ABC_Mark = 2
                PicAC.Image = My.Resources.zb
                PicAC.BackColor = Grund.RegColor_ZB
                ButZA.BackColor = Color.LightGray
                ButZB.BackColor = Grund.RegColor_ZB
                ButZC.BackColor = Color.LightGray
                ButZA.Enabled = True
                ButZB.Enabled = False
                ButZC.Enabled = True
                Panel_Read(ZBB, "BBB")
            Case 3
                Grund.ASet.f7_ABC_Mark = 3
                PicAC.Image = My.Resources.zc
                PicAC.BackColor = Grund.RegColor_ZC
                ButZA.BackColor = Color.LightGray
                ButZB.BackColor = Color.LightGray
                ButZC.BackColor = Grund.RegColor_ZC
                ButZA.Enabled = True
                ButZB.Enabled = True
                ButZC.Enabled = False
                Panel_Read(ZCC, "CCC")
        End Select
        PanelA.Visible = True
        ' The caret goes to the end of the register name so typing appends; with an empty name the
        ' focus is left where it is.
        If RegName1.Text <> "" Then
            RegName1.SelectionStart = RegName1.Text.Length
            RegName1.SelectionLength = 0
            RegName1.Focus()
        End If
        NoEnter = False
    End Sub

#Region "Register: ZZZZW"
    ''' <summary>
    ''' Fills the panel from register ZZZ and records ZZZ.zID in ZZZ_Mark. Depending on zID, the
    ''' number labels show 1–6, 7–12 or 13–18. Bez56 is shown only for register A, and all type and
    ''' position ComboBoxes are hidden on each load.
    ''' </summary>
    Private Sub Panel_Read(ZZZ As ZZZZW, uInfo As String)
        ZZZ_Mark = ZZZ.zID
        Bez56.Visible = False
        Select Case ZZZ.zID
            Case 0, 1
                Lab1.Text = "1"
                Lab2.Text = "2"
                Lab3.Text = "3"
                Lab4.Text = "4"
                Lab5.Text = "5"
                Lab6.Text = "6"
                Bez56.Visible = True
            Case 2
                Lab1.Text = "7"
                Lab2.Text = "8"
                Lab3.Text = "9"
                Lab4.Text = "10"
                Lab5.Text = "11"
                Lab6.Text = "12"
            Case 3
                Lab1.Text = "13"
                Lab2.Text = "14"
                Lab3.Text = "15"
                Lab4.Text = "16"
                Lab5.Text = "17"
                Lab6.Text = "18"
        End Select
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

        RegName1.Text = ZZZ.RegN
        Text50.Text = ZZZ.Dat1
        Text51.Text = ZZZ.Dat2
        Text52.Text = ZZZ.Dat3
        Text53.Text = ZZZ.Dat4
        Text54.Text = ZZZ.Dat5
        Text55.Text = ZZZ.Dat6

        ' Type numbers above 20 are reset to 0, in ZZZ itself, before they index ComboFeld items.
        ' Example: Set1 = 4 shows ComboFeld1.Items(4), and Set1 = 25 becomes 0 and shows Items(0).
        If ZZZ.Set1 > 20 Then ZZZ.Set1 = 0
        If ZZZ.Set2 > 20 Then ZZZ.Set2 = 0
        If ZZZ.Set3 > 20 Then ZZZ.Set3 = 0
        If ZZZ.Set4 > 20 Then ZZZ.Set4 = 0
        If ZZZ.Set5 > 20 Then ZZZ.Set5 = 0
        If ZZZ.Set6 > 20 Then ZZZ.Set6 = 0

        ComboFeld1.Text = CStr(ComboFeld1.Items(ZZZ.Set1))
        ComboFeld2.Text = CStr(ComboFeld2.Items(ZZZ.Set2))
        ComboFeld3.Text = CStr(ComboFeld3.Items(ZZZ.Set3))
        ComboFeld4.Text = CStr(ComboFeld4.Items(ZZZ.Set4))
        ComboFeld5.Text = CStr(ComboFeld5.Items(ZZZ.Set5))
        ComboFeld6.Text = CStr(ComboFeld6.Items(ZZZ.Set6))

        ' Position 0 shows "vor" and any other number shows "nach", the inverse of Panel_Write
        ' storing 0 only for "vor".
        If ZZZ.Pos1 = 0 Then ComboPos1.Text = "vor" Else ComboPos1.Text = "nach"
        If ZZZ.Pos2 = 0 Then ComboPos2.Text = "vor" Else ComboPos2.Text = "nach"
        If ZZZ.Pos3 = 0 Then ComboPos3.Text = "vor" Else ComboPos3.Text = "nach"
        If ZZZ.Pos4 = 0 Then ComboPos4.Text = "vor" Else ComboPos4.Text = "nach"
        If ZZZ.Pos5 = 0 Then ComboPos5.Text = "vor" Else ComboPos5.Text = "nach"
        If ZZZ.Pos6 = 0 Then ComboPos6.Text = "vor" Else ComboPos6.Text = "nach"

        CheckZusatz.Checked = ZZZ.Chk

        ' Each text box is compared with the default label BezN for its slot number, which decides
        ' whether its type and position choices stay enabled.
        Select Case ZZZ.zID
            Case 0, 1
                Panel_Read_SetText(Text50, ComboFeld1, ComboPos1, BezN(1))
                Panel_Read_SetText(Text51, ComboFeld2, ComboPos2, BezN(2))
                Panel_Read_SetText(Text52, ComboFeld3, ComboPos3, BezN(3))
                Panel_Read_SetText(Text53, ComboFeld4, ComboPos4, BezN(4))
                Panel_Read_SetText(Text54, ComboFeld5, ComboPos5, BezN(5))
                Panel_Read_SetText(Text55, ComboFeld6, ComboPos6, BezN(6))
            Case 2
                Panel_Read_SetText(Text50, ComboFeld1, ComboPos1, BezN(7))
                Panel_Read_SetText(Text51, ComboFeld2, ComboPos2, BezN(8))
                Panel_Read_SetText(Text52, ComboFeld3, ComboPos3, BezN(9))
                Panel_Read_SetText(Text53, ComboFeld4, ComboPos4, BezN(10))
                Panel_Read_SetText(Text54, ComboFeld5, ComboPos5, BezN(11))
                Panel_Read_SetText(Text55, ComboFeld6, ComboPos6, BezN(12))
            Case 3
                Panel_Read_SetText(Text50, ComboFeld1, ComboPos1, BezN(13))
                Panel_Read_SetText(Text51, ComboFeld2, ComboPos2, BezN(14))
                Panel_Read_SetText(Text52, ComboFeld3, ComboPos3, BezN(15))
                Panel_Read_SetText(Text53, ComboFeld4, ComboPos4, BezN(16))
                Panel_Read_SetText(Text54, ComboFeld5, ComboPos5, BezN(17))
                Panel_Read_SetText(Text55, ComboFeld6, ComboPos6, BezN(18))
        End Select

    End Sub
    ''' <summary>
    ''' Enables the type (CF) and position (CP) choices only for a label that is non-empty and
    ''' differs from the default uInfo. Otherwise it resets them to "Standard" and "vor" and
    ''' disables them. Through RegIndex and Panel_Write, such a field is then saved with type 0 and
    ''' position 0.
    ''' </summary>
    Private Sub Panel_Read_SetText(TT As TextBox, CF As ComboBox, CP As ComboBox, uInfo As String)
        If TT.Text.Length > 0 And TT.Text <> uInfo And TT.Text <> "" Then
            CF.Enabled = True
            CP.Enabled = True
        Else
            CF.Text = "Standard"
            CF.Enabled = False
            CP.Text = "vor"
            CP.Enabled = False
        End If
        ' The tooltip names the default label with every colon removed, e.g. "Feld Nr.7:" shows as
        ' "Bezeichnung für Feld Nr.7".
        ToolTippN.SetToolTip(TT, "Bezeichnung für " & uInfo.Replace(":", ""))
    End Sub
    ''' <summary>
    ''' Saves the panel into register ZZZ, the reverse of Panel_Read. ZZZ is ByRef so the
    ''' assignments reach the caller's ZAA, ZBB or ZCC even if ZZZZW is a value type. Texts are
    ''' trimmed, so a label of only spaces is stored empty and later gets its default in
    ''' Settings_WriteABC.
    ''' </summary>
    Private Sub Panel_Write(ByRef ZZZ As ZZZZW, uInfo As String)
        ZZZ.RegN = RegName1.Text.Trim
        ZZZ.Dat1 = Text50.Text.Trim
        ZZZ.Dat2 = Text51.Text.Trim
        ZZZ.Dat3 = Text52.Text.Trim
        ZZZ.Dat4 = Text53.Text.Trim
        ZZZ.Dat5 = Text54.Text.Trim
        ZZZ.Dat6 = Text55.Text.Trim
        ' RegIndex turns each type name into a number; "Standard" or any unlisted text is stored
        ' as 0.
        ZZZ.Set1 = RegIndex(ComboFeld1.Text)
        ZZZ.Set2 = RegIndex(ComboFeld2.Text)
        ZZZ.Set3 = RegIndex(ComboFeld3.Text)
        ZZZ.Set4 = RegIndex(ComboFeld4.Text)
        ZZZ.Set5 = RegIndex(ComboFeld5.Text)
        ZZZ.Set6 = RegIndex(ComboFeld6.Text)
        ' Only the exact text "vor" stores 0; anything else, including an empty box, stores 1.
        If ComboPos1.Text = "vor" Then ZZZ.Pos1 = 0 Else ZZZ.Pos1 = 1
        If ComboPos2.Text = "vor" Then ZZZ.Pos2 = 0 Else ZZZ.Pos2 = 1
        If ComboPos3.Text = "vor" Then ZZZ.Pos3 = 0 Else ZZZ.Pos3 = 1
        If ComboPos4.Text = "vor" Then ZZZ.Pos4 = 0 Else ZZZ.Pos4 = 1
        If ComboPos5.Text = "vor" Then ZZZ.Pos5 = 0 Else ZZZ.Pos5 = 1
        If ComboPos6.Text = "vor" Then ZZZ.Pos6 = 0 Else ZZZ.Pos6 = 1
        ZZZ.Chk = CheckZusatz.Checked
    End Sub

    ''' <summary>
    ''' Maps a displayed type name to its stored number 1–21, grouped as private, business, bank and
    ''' other entries. Any other text, "Standard" included, returns 0. These strings must equal the
    ''' ComboBox item texts, or the selection is saved as 0.
    ''' </summary>
    Private Function RegIndex(Position As String) As Integer
        Select Case Position
            Case "Privat | Telefon" : Return 1
            Case "Privat | Mobil" : Return 2
            Case "Privat | Fax" : Return 3
            Case "Privat | E-Mail" : Return 4
            Case "Privat | Webseite" : Return 5
            Case "Geschäftlich | Firma" : Return 6
            Case "Geschäftlich | Abteilung/Büro" : Return 7
            Case "Geschäftlich | Telefon" : Return 8
            Case "Geschäftlich | Mobil" : Return 9
            Case "Geschäftlich | Fax" : Return 10
            Case "Geschäftlich | E-Mail" : Return 11
            Case "Geschäftlich | Webseite" : Return 12
            Case "Bank | Geldinstitut" : Return 13
            Case "Bank | IBAN" : Return 14
            Case "Bank | BIC" : Return 15
            Case "Bank | Mandat" : Return 16
            Case "Bank | BLZ" : Return 17
            Case "Bank | Konto-Nr." : Return 18
            Case "Sonstiges | Geburtsdatum" : Return 19
            Case "Sonstiges | Geburtsort" : Return 20
            Case "Sonstiges | Ordner" : Return 21
            Case Else : Return 0
        End Select
    End Function
    ''' <summary>
    ''' Maps "vor" to 0 and "nach" to 1; unknown text falls back to 0, whereas Panel_Write's inline
    ''' checks treat it as 1.
    ''' </summary>
    Private Function VorIndex(vPosition As String) As Integer
        Select Case vPosition
            Case "vor" : Return 0
            Case "nach" : Return 1
            Case Else : Return 0
        End Select
    End Function

#End Region
#End Region

#Region "Handles"

    ''' <summary>
    ''' Each register button leaves WriteP at its default True, so the register currently shown is
    ''' saved before switching.
    ''' </summary>
    Private Sub ButZA_Click(sender As Object, e As EventArgs) Handles ButZA.Click
        GET_Auswahl_But(1)
    End Sub
    Private Sub ButZB_Click(sender As Object, e As EventArgs) Handles ButZB.Click
        GET_Auswahl_But(2)
    End Sub
    Private Sub ButZC_Click(sender As Object, e As EventArgs) Handles ButZC.Click
        GET_Auswahl_But(3)
    End Sub

    ''' <summary>
    ''' Enter moves the focus to the first label box instead of inserting a character, and the key
    ''' is marked handled. Code 59 is the semicolon, which is suppressed so it can never enter the
    ''' register name.
    ''' </summary>
    Private Sub RegName1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RegName1.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Text50.CanFocus Then Text50.Focus()
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 59 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same Enter and semicolon handling as the register name, chained Text50 → Text51 → … → Text55
    ''' → But_OK. CanFocus skips the jump when the next control is hidden or disabled. Every key
    ''' press, suppressed or not, also calls Read_GrpIndex_Stop.
    ''' </summary>
    Private Sub Text50_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text50.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Text51.CanFocus Then Text51.Focus()
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 59 Then e.Handled = True
        Read_GrpIndex_Stop()
    End Sub
    Private Sub Text51_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text51.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Text52.CanFocus Then Text52.Focus()
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 59 Then e.Handled = True
        Read_GrpIndex_Stop()
    End Sub
    Private Sub Text52_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text52.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Text53.CanFocus Then Text53.Focus()
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 59 Then e.Handled = True
        Read_GrpIndex_Stop()
    End Sub
    Private Sub Text53_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text53.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Text54.CanFocus Then Text54.Focus()
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 59 Then e.Handled = True
        Read_GrpIndex_Stop()
    End Sub
    Private Sub Text54_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text54.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Text55.CanFocus Then Text55.Focus()
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 59 Then e.Handled = True
        Read_GrpIndex_Stop()
    End Sub
    Private Sub Text55_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text55.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            ' The last label box hands the focus on to the OK button.
            If But_OK.CanFocus Then But_OK.Focus()
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 59 Then e.Handled = True
        Read_GrpIndex_Stop()
    End Sub

    ''' <summary>
    ''' Marking every key press handled stops typed characters, so this type ComboBox changes only
    ''' through list selection or code.
    ''' </summary>
    Private Sub ComboFeld1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboFeld1.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboFeld2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboFeld2.KeyPress
        e.Handled = True
    End Sub

#End Region

End Class
