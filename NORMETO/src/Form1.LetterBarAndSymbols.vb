' Builds a quick-jump bar of character buttons from the loaded records and wires the toolbar
' buttons of the main form. MenuKurz scans DATA(1) to DATA(DataSumme) and shows one button for
' each of 0–9, A–Z, Ä, Ö and Ü that begins at least one record's BEZ. Each button's caption is
' that character, and its click handler passes the caption back to ListKurz_Load with True. The
' quick-search box instead passes its trimmed text with False when Enter is pressed. The search
' box shows the word "Schnellsuche" in gray as a placeholder: LostFocus puts it in and GotFocus
' takes it out, so all three handlers must use the identical string.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Menu ... Kurzmenu"
    ''' <summary>
    ''' Rebuilds the letter bar in place. The bar is shown only when there is at least one record
    ''' and ASet.f7_chkDirekt is set; otherwise it is hidden. KurzSep1 and KurzSep2 are made visible
    ''' at the end on every path, including when the bar is hidden.
    ''' </summary>
    Private Sub MenuKurz()
        If DataSumme > 0 Then
            If ASet.f7_chkDirekt Then
                Dim s, x, y As Integer
                Dim Inhalt As String = ""

                ' Tooltips follow the user setting, so the texts built below are stored on every
                ' visible button even when they will not be displayed.
                Kurz.ShowItemToolTips = ASet.f7_chkQuickInfo

                ' All 39 buttons (10 digits, 26 letters, 3 umlauts) are hidden first, so a
                ' character that no longer begins any record loses its button on a rebuild. Only
                ' characters that are found again are re-shown by the Select Case below.
                Kurz0.Visible = False
                Kurz1.Visible = False
                Kurz2.Visible = False
                Kurz3.Visible = False
                Kurz4.Visible = False
                Kurz5.Visible = False
                Kurz6.Visible = False
                Kurz7.Visible = False
                Kurz8.Visible = False
                Kurz9.Visible = False
                KurzA.Visible = False
                KurzB.Visible = False
                KurzC.Visible = False
                KurzD.Visible = False
                KurzE.Visible = False
                KurzF.Visible = False
                KurzG.Visible = False
                KurzH.Visible = False
                KurzI.Visible = False
                KurzJ.Visible = False
                KurzK.Visible = False
                KurzL.Visible = False
                KurzM.Visible = False
                KurzN.Visible = False
                KurzO.Visible = False
                KurzP.Visible = False
                KurzQ.Visible = False
                KurzR.Visible = False
                KurzS.Visible = False
                KurzT.Visible = False
                KurzU.Visible = False
                KurzV.Visible = False
                KurzW.Visible = False
                KurzX.Visible = False
                KurzY.Visible = False
                KurzZ.Visible = False
                KurzAE.Visible = False
                KurzOE.Visible = False
                KurzUE.Visible = False

                ' The order of this string matters: positions 1 to 10 are the digits and 11 to 39
                ' are letters, and the test s > 10 below relies on that to choose the tooltip
                ' wording. Lowercase and accented-lowercase first characters are covered because
                ' they are upper-cased before the comparison.
                Dim wort As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÜ"
                Dim wortlaenge As Integer = wort.Length

                ' For each candidate character, a linear search runs through all records and stops
                ' at the first match, so the worst case is 39 × DataSumme comparisons when few
                ' characters occur.
                For s = 1 To wortlaenge
                    ' y is reset for every character; it stays 0 if no record matches, and then
                    ' the button stays hidden.
                    y = 0
                    ' Mid is 1-based, so s from 1 to wortlaenge yields each single character of
                    ' wort in turn.
                    Dim del As String = Mid(wort, s, 1)
                    For x = 1 To DataSumme
                        ' Only the first character of BEZ is compared, upper-cased, so "apfel" and
                        ' "Apfel" both count for "A" and "übung" counts for "Ü". An empty BEZ
                        ' yields an empty string, which never equals a character of wort.
                        If del = Mid(DATA(x).BEZ, 1, 1).ToUpper Then
                            y = x
                            ' Example: s = 11 is "A", so the letter wording ("Buchstaben") is
                            ' used; s = 1 is "0", so the digit wording ("Ziffer") is used. In both
                            ' texts, ANF is placed on either side of the character.
                            If s > 10 Then
                                Inhalt = "Alle Datensätze anzeigen, die mit dem" & vbCrLf & "Buchstaben " & ANF & del & ANF & " beginnen ..."
                            Else
                                Inhalt = "Alle Datensätze anzeigen, die mit der" & vbCrLf & "Ziffer " & ANF & del & ANF & " beginnen ..."
                            End If
                            ' One matching record is enough to justify the button, so the search
                            ' stops here and Inhalt keeps the text for this character.
                            Exit For
                        End If
                    Next x
                    If y > 0 Then
                        ' The caption is set to the character itself because each click handler
                        ' reads .Text back as the key for ListKurz_Load. Changing the caption
                        ' would change what is searched.
                        Select Case del
                            Case "0" : Kurz0.Text = del : Kurz0.Visible = True : Kurz0.ToolTipText = Inhalt
                            Case "1" : Kurz1.Text = del : Kurz1.Visible = True : Kurz1.ToolTipText = Inhalt
                            Case "2" : Kurz2.Text = del : Kurz2.Visible = True : Kurz2.ToolTipText = Inhalt
                            Case "3" : Kurz3.Text = del : Kurz3.Visible = True : Kurz3.ToolTipText = Inhalt
                            Case "4" : Kurz4.Text = del : Kurz4.Visible = True : Kurz4.ToolTipText = Inhalt
                            Case "5" : Kurz5.Text = del : Kurz5.Visible = True : Kurz5.ToolTipText = Inhalt
                            Case "6" : Kurz6.Text = del : Kurz6.Visible = True : Kurz6.ToolTipText = Inhalt
                            Case "7" : Kurz7.Text = del : Kurz7.Visible = True : Kurz7.ToolTipText = Inhalt
                            Case "8" : Kurz8.Text = del : Kurz8.Visible = True : Kurz8.ToolTipText = Inhalt
                            Case "9" : Kurz9.Text = del : Kurz9.Visible = True : Kurz9.ToolTipText = Inhalt
                            Case "A" : KurzA.Text = del : KurzA.Visible = True : KurzA.ToolTipText = Inhalt
                            Case "B" : KurzB.Text = del : KurzB.Visible = True : KurzB.ToolTipText = Inhalt
                            Case "C" : KurzC.Text = del : KurzC.Visible = True : KurzC.ToolTipText = Inhalt
                            Case "D" : KurzD.Text = del : KurzD.Visible = True : KurzD.ToolTipText = Inhalt
                            Case "E" : KurzE.Text = del : KurzE.Visible = True : KurzE.ToolTipText = Inhalt
                            Case "F" : KurzF.Text = del : KurzF.Visible = True : KurzF.ToolTipText = Inhalt
                            Case "G" : KurzG.Text = del : KurzG.Visible = True : KurzG.ToolTipText = Inhalt
                            Case "H" : KurzH.Text = del : KurzH.Visible = True : KurzH.ToolTipText = Inhalt
                            Case "I" : KurzI.Text = del : KurzI.Visible = True : KurzI.ToolTipText = Inhalt
                            Case "J" : KurzJ.Text = del : KurzJ.Visible = True : KurzJ.ToolTipText = Inhalt
                            Case "K" : KurzK.Text = del : KurzK.Visible = True : KurzK.ToolTipText = Inhalt
                            Case "L" : KurzL.Text = del : KurzL.Visible = True : KurzL.ToolTipText = Inhalt
                            Case "M" : KurzM.Text = del : KurzM.Visible = True : KurzM.ToolTipText = Inhalt
                            Case "N" : KurzN.Text = del : KurzN.Visible = True : KurzN.ToolTipText = Inhalt
                            Case "O" : KurzO.Text = del : KurzO.Visible = True : KurzO.ToolTipText = Inhalt
                            Case "P" : KurzP.Text = del : KurzP.Visible = True : KurzP.ToolTipText = Inhalt
                            Case "Q" : KurzQ.Text = del : KurzQ.Visible = True : KurzQ.ToolTipText = Inhalt
                            Case "R" : KurzR.Text = del : KurzR.Visible = True : KurzR.ToolTipText = Inhalt
                            Case "S" : KurzS.Text = del : KurzS.Visible = True : KurzS.ToolTipText = Inhalt
                            Case "T" : KurzT.Text = del : KurzT.Visible = True : KurzT.ToolTipText = Inhalt
                            Case "U" : KurzU.Text = del : KurzU.Visible = True : KurzU.ToolTipText = Inhalt
                            Case "V" : KurzV.Text = del : KurzV.Visible = True : KurzV.ToolTipText = Inhalt
                            Case "W" : KurzW.Text = del : KurzW.Visible = True : KurzW.ToolTipText = Inhalt
                            Case "X" : KurzX.Text = del : KurzX.Visible = True : KurzX.ToolTipText = Inhalt
                            Case "Y" : KurzY.Text = del : KurzY.Visible = True : KurzY.ToolTipText = Inhalt
                            Case "Z" : KurzZ.Text = del : KurzZ.Visible = True : KurzZ.ToolTipText = Inhalt
                            Case "Ä" : KurzAE.Text = del : KurzAE.Visible = True : KurzAE.ToolTipText = Inhalt
                            Case "Ö" : KurzOE.Text = del : KurzOE.Visible = True : KurzOE.ToolTipText = Inhalt
                            Case "Ü" : KurzUE.Text = del : KurzUE.Visible = True : KurzUE.ToolTipText = Inhalt
                        End Select
                    End If
                Next s
                ' The bar becomes visible even if no record began with any character of wort; in
                ' that case it shows only its other items.
                Kurz.Visible = True
            Else
                Kurz.Visible = False
            End If
        Else
            Kurz.Visible = False
        End If
        ' These separators are set outside the If blocks, so they appear even when Kurz is hidden.
        KurzSep1.Visible = True
        KurzSep2.Visible = True
    End Sub

    ''' <summary>
    ''' Asc 13 is the Enter key, so the search runs only on Enter and not on each keystroke.
    ''' Whitespace-only input is trimmed to "" and ignored. Unlike the letter buttons, this handler
    ''' passes False to ListKurz_Load.
    ''' </summary>
    Private Sub KurzFind_KeyPress(sender As Object, e As KeyPressEventArgs) Handles KurzFind.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Dim s As String = KurzFind.Text.Trim
            If s <> "" Then
                ListKurz_Load(s, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the theme colors: ASet.f7_Color0 in dark mode, otherwise ASet.f7_Color3, with
    ''' ASet.f7_Color2 as the text color. Real typed text is kept in that color.
    ''' </summary>
    Private Sub KurzFind_LostFocus(sender As Object, e As EventArgs) Handles KurzFind.LostFocus
        If ASet.f1_DarkMode Then
            KurzFind.BackColor = ASet.f7_Color0
        Else
            KurzFind.BackColor = ASet.f7_Color3
        End If
        KurzFind.ForeColor = ASet.f7_Color2
        ' Clearing the placeholder first means the next test also catches it. As a result, an
        ' empty box or a leftover placeholder both end up as the gray "Schnellsuche".
        If KurzFind.Text = "Schnellsuche" Then KurzFind.Text = ""
        If KurzFind.Text = "" Then
            KurzFind.ForeColor = Color.Gray
            KurzFind.Text = "Schnellsuche" '### Text hier nicht ändern! ###
        End If

    End Sub

    ''' <summary>
    ''' Only the placeholder is removed, so text the user typed earlier stays for editing. While
    ''' focused, the box is always black on white, whatever the dark-mode setting.
    ''' </summary>
    Private Sub KurzFind_GotFocus(sender As Object, e As EventArgs) Handles KurzFind.GotFocus
        If KurzFind.Text = "Schnellsuche" Then KurzFind.Text = ""
        KurzFind.ForeColor = Color.Black
        KurzFind.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' The button is disabled for the duration of the synchronous load, so repeated clicks cannot
    ''' start a second load of the same list. The wait cursor is set here and not reset in this
    ''' handler.
    ''' </summary>
    Private Sub Kurz0_Click(sender As Object, e As EventArgs) Handles Kurz0.Click
        Kurz0.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz0.Text, True)
        Kurz0.Enabled = True
    End Sub

    ''' <summary>
    ''' Same pattern as Kurz0_Click. Every character button passes its own caption, which MenuKurz
    ''' set to the matching character.
    ''' </summary>
    Private Sub Kurz1_Click(sender As Object, e As EventArgs) Handles Kurz1.Click
        Kurz1.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz1.Text, True)
        Kurz1.Enabled = True
    End Sub

    Private Sub Kurz2_Click(sender As Object, e As EventArgs) Handles Kurz2.Click
        Kurz2.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz2.Text, True)
        Kurz2.Enabled = True
    End Sub

    Private Sub Kurz3_Click(sender As Object, e As EventArgs) Handles Kurz3.Click
        Kurz3.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz3.Text, True)
        Kurz3.Enabled = True
    End Sub

    Private Sub Kurz4_Click(sender As Object, e As EventArgs) Handles Kurz4.Click
        Kurz4.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz4.Text, True)
        Kurz4.Enabled = True
    End Sub

    Private Sub Kurz5_Click(sender As Object, e As EventArgs) Handles Kurz5.Click
        Kurz5.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz5.Text, True)
        Kurz5.Enabled = True
    End Sub

    Private Sub Kurz6_Click(sender As Object, e As EventArgs) Handles Kurz6.Click
        Kurz6.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz6.Text, True)
        Kurz6.Enabled = True
    End Sub

    Private Sub Kurz7_Click(sender As Object, e As EventArgs) Handles Kurz7.Click
        Kurz7.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz7.Text, True)
        Kurz7.Enabled = True
    End Sub

    Private Sub Kurz8_Click(sender As Object, e As EventArgs) Handles Kurz8.Click
        Kurz8.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz8.Text, True)
        Kurz8.Enabled = True
    End Sub

    ''' <summary>
    ''' Kurz9 is the last digit button. Its caption "9" falls in the digit range of wort (s ≤ 10),
    ''' so its tooltip uses the digit wording.
    ''' </summary>
    Private Sub Kurz9_Click(sender As Object, e As EventArgs) Handles Kurz9.Click
        Kurz9.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(Kurz9.Text, True)
        Kurz9.Enabled = True
    End Sub

    ''' <summary>
    ''' KurzA is the first letter button (s = 11 in MenuKurz), so its tooltip uses the letter
    ''' wording.
    ''' </summary>
    Private Sub KurzA_Click(sender As Object, e As EventArgs) Handles KurzA.Click
        KurzA.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzA.Text, True)
        KurzA.Enabled = True
    End Sub

    Private Sub KurzB_Click(sender As Object, e As EventArgs) Handles KurzB.Click
        KurzB.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzB.Text, True)
        KurzB.Enabled = True
    End Sub

    Private Sub KurzC_Click(sender As Object, e As EventArgs) Handles KurzC.Click
        KurzC.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzC.Text, True)
        KurzC.Enabled = True
    End Sub

    Private Sub KurzD_Click(sender As Object, e As EventArgs) Handles KurzD.Click
        KurzD.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzD.Text, True)
        KurzD.Enabled = True
    End Sub

    Private Sub KurzE_Click(sender As Object, e As EventArgs) Handles KurzE.Click
        KurzE.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzE.Text, True)
        KurzE.Enabled = True
    End Sub

    Private Sub KurzF_Click(sender As Object, e As EventArgs) Handles KurzF.Click
        KurzF.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzF.Text, True)
        KurzF.Enabled = True
    End Sub

    Private Sub KurzG_Click(sender As Object, e As EventArgs) Handles KurzG.Click
        KurzG.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzG.Text, True)
        KurzG.Enabled = True
    End Sub

    Private Sub KurzH_Click(sender As Object, e As EventArgs) Handles KurzH.Click
        KurzH.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzH.Text, True)
        KurzH.Enabled = True
    End Sub

    Private Sub KurzI_Click(sender As Object, e As EventArgs) Handles KurzI.Click
        KurzI.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzI.Text, True)
        KurzI.Enabled = True
    End Sub

    Private Sub KurzJ_Click(sender As Object, e As EventArgs) Handles KurzJ.Click
        KurzJ.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzJ.Text, True)
        KurzJ.Enabled = True
    End Sub

    Private Sub KurzK_Click(sender As Object, e As EventArgs) Handles KurzK.Click
        KurzK.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzK.Text, True)
        KurzK.Enabled = True
    End Sub

    Private Sub KurzL_Click(sender As Object, e As EventArgs) Handles KurzL.Click
        KurzL.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzL.Text, True)
        KurzL.Enabled = True
    End Sub

    Private Sub KurzM_Click(sender As Object, e As EventArgs) Handles KurzM.Click
        KurzM.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzM.Text, True)
        KurzM.Enabled = True
    End Sub

    Private Sub KurzN_Click(sender As Object, e As EventArgs) Handles KurzN.Click
        KurzN.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzN.Text, True)
        KurzN.Enabled = True
    End Sub

    Private Sub KurzO_Click(sender As Object, e As EventArgs) Handles KurzO.Click
        KurzO.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzO.Text, True)
        KurzO.Enabled = True
    End Sub

    Private Sub KurzP_Click(sender As Object, e As EventArgs) Handles KurzP.Click
        KurzP.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzP.Text, True)
        KurzP.Enabled = True
    End Sub

    Private Sub KurzQ_Click(sender As Object, e As EventArgs) Handles KurzQ.Click
        KurzQ.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzQ.Text, True)
        KurzQ.Enabled = True
    End Sub

    Private Sub KurzR_Click(sender As Object, e As EventArgs) Handles KurzR.Click
        KurzR.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzR.Text, True)
        KurzR.Enabled = True
    End Sub

    Private Sub KurzS_Click(sender As Object, e As EventArgs) Handles KurzS.Click
        KurzS.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzS.Text, True)
        KurzS.Enabled = True
    End Sub

    Private Sub KurzT_Click(sender As Object, e As EventArgs) Handles KurzT.Click
        KurzT.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzT.Text, True)
        KurzT.Enabled = True
    End Sub

    Private Sub KurzU_Click(sender As Object, e As EventArgs) Handles KurzU.Click
        KurzU.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzU.Text, True)
        KurzU.Enabled = True
    End Sub

    Private Sub KurzV_Click(sender As Object, e As EventArgs) Handles KurzV.Click
        KurzV.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzV.Text, True)
        KurzV.Enabled = True
    End Sub

    Private Sub KurzW_Click(sender As Object, e As EventArgs) Handles KurzW.Click
        KurzW.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzW.Text, True)
        KurzW.Enabled = True
    End Sub

    Private Sub KurzX_Click(sender As Object, e As EventArgs) Handles KurzX.Click
        KurzX.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzX.Text, True)
        KurzX.Enabled = True
    End Sub

    Private Sub KurzY_Click(sender As Object, e As EventArgs) Handles KurzY.Click
        KurzY.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzY.Text, True)
        KurzY.Enabled = True
    End Sub

    Private Sub KurzZ_Click(sender As Object, e As EventArgs) Handles KurzZ.Click
        KurzZ.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzZ.Text, True)
        KurzZ.Enabled = True
    End Sub

    ''' <summary>
    ''' The caption here is "Ä", which MenuKurz set when a record's BEZ begins with ä or Ä after
    ''' upper-casing.
    ''' </summary>
    Private Sub KurzAE_Click(sender As Object, e As EventArgs) Handles KurzAE.Click
        KurzAE.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzAE.Text, True)
        KurzAE.Enabled = True
    End Sub

    Private Sub KurzOE_Click(sender As Object, e As EventArgs) Handles KurzOE.Click
        KurzOE.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzOE.Text, True)
        KurzOE.Enabled = True
    End Sub

    ''' <summary>
    ''' KurzUE is the last entry of wort, so its button is evaluated last in MenuKurz.
    ''' </summary>
    Private Sub KurzUE_Click(sender As Object, e As EventArgs) Handles KurzUE.Click
        KurzUE.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz_Load(KurzUE.Text, True)
        KurzUE.Enabled = True
    End Sub
#End Region

#Region "Symbolleiste ..."
    ''' <summary>
    ''' The search symbol hands off to Intern_Replace.
    ''' </summary>
    Private Sub SymbolSearch_Click(sender As Object, e As EventArgs) Handles SymbolSearch.Click
        Intern_Replace()
    End Sub

    ''' <summary>
    ''' When Schreibschutz is True, the click does nothing: no message is shown and Intern_New is
    ''' not called.
    ''' </summary>
    Private Sub SymbolNew_Click(sender As Object, e As EventArgs) Handles SymbolNew.Click
        If Schreibschutz = False Then
            Intern_New()
        End If
    End Sub

    Private Sub SymbolSave_Click(sender As Object, e As EventArgs) Handles SymbolSave.Click
        Intern_Save()
    End Sub

    ''' <summary>
    ''' Hands off to Intern_Setting with no arguments or checks.
    ''' </summary>
    Private Sub SymbolSettings_Click(sender As Object, e As EventArgs) Handles SymbolSettings.Click
        Intern_Setting()
    End Sub

    ''' <summary>
    ''' Calls Birthday_ShowTime with False.
    ''' </summary>
    Private Sub SymbolGeb_Click(sender As Object, e As EventArgs) Handles SymbolGeb.Click
        Birthday_ShowTime(False)
    End Sub

    ''' <summary>
    ''' Reacts on MouseDown rather than Click and opens Cont_Fav at Cursor.Position, which is in
    ''' screen coordinates, as ContextMenuStrip.Show(x, y) expects. Show returns without waiting for
    ''' the menu to close, so the button is disabled only while the call itself runs.
    ''' </summary>
    Private Sub SymbolBlatt_Fav_MouseDown(sender As Object, e As MouseEventArgs) Handles SymbolBlatt_Fav.MouseDown
        SymbolBlatt_Fav.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Cont_Fav.Show(Cursor.Position.X, Cursor.Position.Y)
        ' The cursor is reset right after Show, because nothing after that call waits for the
        ' menu.
        Me.Cursor = Cursors.Default
        SymbolBlatt_Fav.Enabled = True
    End Sub

    ''' <summary>
    ''' Hands off directly to Tree_NodeOpen; Symbol_B below calls Tree_NodeClose in the same way.
    ''' </summary>
    Private Sub Symbol_A_Click(sender As Object, e As EventArgs) Handles Symbol_A.Click
        Tree_NodeOpen()
    End Sub

    Private Sub Symbol_B_Click(sender As Object, e As EventArgs) Handles Symbol_B.Click
        Tree_NodeClose()
    End Sub
#End Region

End Class
