' Tracks whether the record shown in the form has unsaved edits, and which save, photo, folder and
' bank buttons to show. But_OK_AN is the central check, and nearly every text and selection
' handler below calls it after each change. In new-entry mode (Grund.Form2View False) it only
' gates the save button on FileText and Text02 and toggles the photo and folder buttons. In edit
' mode it compares the controls of the selected tab with the stored record
' Grund.DATA(Grund.DataIndex), counts differences in Nummer and colors changed controls with
' EditColor. The Text01 and Text02 handlers also build FileText from the two name fields, which
' raises FileText_TextChanged and runs the check again.
Imports System.IO.Directory
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the edit state from scratch on every call, so it can run any number of times in a
    ''' row with the same result. It keeps no count between calls, and colors are reset before each
    ''' comparison, so a field edited back to its stored value loses the EditColor highlight on the
    ''' next pass.
    ''' </summary>
    Private Sub But_OK_AN()
        ' va is only compared with Form2View below, and the False case is handled first, so the
        ' ElseIf branch runs exactly when Form2View is True.
        Dim va As Boolean = True

        ' Until But_Start is True, every handler call ends here, so text changes made before then
        ' neither count as edits nor toggle any button.
        If But_Start = False Then Exit Sub
        If Grund.Form2View = False Then
            ' NEW
            If FileText.Text <> "" And Text02.Text <> "" Then
                LabelInfo.Visible = False
                But_SET.Visible = True
            Else
                LabelInfo.Visible = True
                But_SET.Visible = False
            End If

            But_Pic_Add.Enabled = True
            If FileText.Text <> "" Then But_Pic_No.Visible = True Else But_Pic_No.Visible = False
            ' FotoBox.Tag holds the chosen photo's name (it is compared with FotoName further
            ' down); Nothing means no photo is selected, so the remove and save buttons are
            ' hidden.
            If FotoBox.Tag IsNot Nothing Then
                But_Pic_No.Visible = True
                But_Pic_Save.Visible = True
            Else
                But_Pic_No.Visible = False
                But_Pic_Save.Visible = False
            End If
            ' Deleting the folder is allowed only while Text63 holds a path; the edit branch
            ' applies the same rule on TabLnk.
            If Text63.Text <> "" Then ButDel_Folder.Enabled = True Else ButDel_Folder.Enabled = False

            ' In new-entry mode ListFeld_Load runs on every pass and nothing is counted. In edit
            ' mode it runs only when there are counted changes and both names are filled.
            ListFeld_Load(True) : Exit Sub
        ElseIf Grund.Form2View = va Then

            ' Nummer counts differences between controls and the stored record. An Index of 0 or
            ' less skips every comparison, so Nummer stays 0 and But_SET stays hidden.
            Dim Index As Integer = Grund.DataIndex
            Dim Nummer As Integer = 0

            ' FileText is reset to its normal colors on each pass, so its EditColor highlight
            ' lasts only while its trimmed text differs from BEZ.
            FileText.BackColor = Grund.ASet.f7_Color0
            FileText.ForeColor = Grund.ASet.f7_Color1

            If Index > 0 Then
                ' The STA check adds to the count but colors no control.
                If Grund.DATA(Index).STA <> MerkSta Then Nummer += 1

                If Grund.DATA(Index).BEZ <> FileText.Text.Trim Then
                    Nummer += 1
                    If Grund.Form2View Then FileText.ForeColor = EditColor
                End If

                ' Only the selected tab's fields are compared, so Nummer covers FileText, STA and
                ' that tab alone. For example, after Text01 is edited on TabPost and the user
                ' switches to an unchanged TabBank, Nummer is 0 and But_SET hides.
                Dim eee As String = TabControl1.TabPages.Item(TabControl1.SelectedIndex).Name.ToString

                Select Case eee
                    Case "TabPost"
                        ' Every field on this tab is first reset to the normal color, then
                        ' recolored below only if it still differs.
                        If Grund.Form2View Then
                            ComboBox1.ForeColor = Grund.ASet.f7_Color2
                            Text01.ForeColor = Grund.ASet.f7_Color2
                            Text02.ForeColor = Grund.ASet.f7_Color2
                            Text03.ForeColor = Grund.ASet.f7_Color2
                            Text04.ForeColor = Grund.ASet.f7_Color2
                            Text06.ForeColor = Grund.ASet.f7_Color2
                            Text07.ForeColor = Grund.ASet.f7_Color2
                            Text08.ForeColor = Grund.ASet.f7_Color2
                            ComboBox4.ForeColor = Grund.ASet.f7_Color2
                        End If

                        ' The combo boxes are compared as typed, while text boxes are trimmed
                        ' first, so trailing spaces in a text box alone never count as a change.
                        If Grund.DATA(Index).Anrede <> ComboBox1.Text Then
                            Nummer += 1
                            If Grund.Form2View Then ComboBox1.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Vorname <> Text01.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text01.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Nachname <> Text02.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text02.ForeColor = EditColor
                        End If

                        If Grund.DATA(Index).Ortsteil <> Text03.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text03.ForeColor = EditColor
                        End If


                        If Grund.DATA(Index).StrasseNr <> Text04.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text04.ForeColor = EditColor
                        End If

                        If Grund.DATA(Index).PLZ_Wohnort <> Text06.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text06.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Wohnort <> Text07.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text07.ForeColor = EditColor
                        End If


                        If Grund.DATA(Index).Region <> ComboBox4.Text Then
                            Nummer += 1
                            If Grund.Form2View Then ComboBox4.ForeColor = EditColor
                        End If

                        If Grund.DATA(Index).PlusCode <> Text08.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text08.ForeColor = EditColor
                        End If


                    Case "TabLnk"
                        ' LinkEdit and ButOK_Reihe are flags set outside this method; each adds
                        ' one change while it is True.
                        If Grund.Form2View Then Text63.ForeColor = Grund.ASet.f7_Color2 : Text66.ForeColor = Grund.ASet.f7_Color2
                        If LinkEdit Then Nummer += 1
                        If ButOK_Reihe = True Then Nummer += 1

                        If Grund.DATA(Index).DatOrdner <> Text63.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text63.ForeColor = EditColor
                        End If
                        ' Same folder-button rule as in new-entry mode, re-evaluated while the
                        ' link tab is visible.
                        If Text63.Text <> "" Then ButDel_Folder.Enabled = True Else ButDel_Folder.Enabled = False

                        If Grund.DATA(Index).TAGS <> Text66.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text66.ForeColor = EditColor
                        End If

                    ' Only Text21 is compared directly here. The four private combo boxes count
                    ' through the Combo_Edit flag instead.
                    Case "TabPrivat"
                        If Grund.Form2View Then
                            ComboPTelefon.ForeColor = Grund.ASet.f7_Color2
                            ComboPMobil.ForeColor = Grund.ASet.f7_Color2
                            Text21.ForeColor = Grund.ASet.f7_Color2
                            ComboPMail.ForeColor = Grund.ASet.f7_Color2
                            ComboPWeb.ForeColor = Grund.ASet.f7_Color2
                        End If


                        If Grund.DATA(Index).pFax <> Text21.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text21.ForeColor = EditColor
                        End If


                        ' Combo_Edit adds one change, and Form20View picks which combo to
                        ' highlight: 1 to 4 are the private ones. Any other value still counts the
                        ' change but colors nothing on this tab.
                        If Combo_Edit Then
                            Nummer += 1

                            Select Case Grund.Form20View
                                Case 1 : ComboPTelefon.ForeColor = EditColor
                                Case 2 : ComboPMobil.ForeColor = EditColor
                                Case 3 : ComboPMail.ForeColor = EditColor
                                Case 4 : ComboPWeb.ForeColor = EditColor
                            End Select

                        End If


                    ' The office tab mirrors the private one: text fields are compared one by one,
                    ' and the four combo boxes go through Combo_Edit with Form20View values 5 to
                    ' 8.
                    Case "TabOffice"
                        If Grund.Form2View Then
                            Text40.ForeColor = Grund.ASet.f7_Color2
                            Text41.ForeColor = Grund.ASet.f7_Color2
                            ComboGTelefon.ForeColor = Grund.ASet.f7_Color2
                            ComboGMobil.ForeColor = Grund.ASet.f7_Color2
                            Text43.ForeColor = Grund.ASet.f7_Color2
                            Text45.ForeColor = Grund.ASet.f7_Color2
                            ComboGMail.ForeColor = Grund.ASet.f7_Color2
                            ComboGWeb.ForeColor = Grund.ASet.f7_Color2

                            Text46.ForeColor = Grund.ASet.f7_Color2
                            Text47.ForeColor = Grund.ASet.f7_Color2
                            Text48.ForeColor = Grund.ASet.f7_Color2
                        End If


                        If Grund.DATA(Index).gFirma <> Text40.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text40.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).gAbteilung <> Text41.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text41.ForeColor = EditColor
                        End If


                        If Grund.DATA(Index).gFax <> Text43.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text43.ForeColor = EditColor
                        End If

                        If Grund.DATA(Index).gStrasseNr <> Text45.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text45.ForeColor = EditColor
                        End If

                        If Grund.DATA(Index).gPost <> Text46.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text46.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).gPLZ <> Text47.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text47.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).gORT <> Text48.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text48.ForeColor = EditColor
                        End If

                        ' For example, Form20View 7 with Combo_Edit True adds one to Nummer and
                        ' colors ComboGMail.
                        If Combo_Edit Then
                            Nummer += 1
                            Select Case Grund.Form20View
                                Case 5 : ComboGTelefon.ForeColor = EditColor
                                Case 6 : ComboGMobil.ForeColor = EditColor
                                Case 7 : ComboGMail.ForeColor = EditColor
                                Case 8 : ComboGWeb.ForeColor = EditColor
                            End Select
                        End If


                    Case "TabBank"

                        If Grund.Form2View Then
                            Text70.ForeColor = Grund.ASet.f7_Color2
                            Text71.ForeColor = Grund.ASet.f7_Color2
                            Text72.ForeColor = Grund.ASet.f7_Color2
                            Text73.ForeColor = Grund.ASet.f7_Color2
                            Text74.ForeColor = Grund.ASet.f7_Color2
                            Text75.ForeColor = Grund.ASet.f7_Color2
                        End If


                        ' Text71.Tag must hold a string here, since calling ToString on Nothing
                        ' throws. "Red" and "Green" only set a color and skip the comparison; only
                        ' "Normal" compares the IBAN and may highlight it.
                        Select Case Text71.Tag.ToString
                            Case "Red" : Text71.ForeColor = Color.Red
                            Case "Green" : Text71.ForeColor = Color.Green
                            Case "Normal"
                                ' The stored IBAN, BIC, BLZ and Konto are passed through
                                ' Grund.SecureToString with argument 0, and the result is compared
                                ' as plain text.
                                If Grund.SecureToString(Grund.DATA(Index).IBAN, 0) <> Text71.Text Then
                                    Nummer += 1
                                    If Grund.Form2View Then Text71.ForeColor = EditColor
                                Else
                                    Text71.ForeColor = Grund.ASet.f7_Color2
                                End If
                        End Select
                        ' This check runs whatever the tag says, so a changed IBAN with tag
                        ' "Normal" adds 2. Since Nummer is only tested for being above 0, the
                        ' double count does not change the outcome.
                        If Grund.SecureToString(Grund.DATA(Index).IBAN, 0) <> Text71.Text.Trim Then Nummer += 1

                        If Grund.DATA(Index).Bank <> Text70.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text70.ForeColor = EditColor
                        End If
                        If Grund.SecureToString(Grund.DATA(Index).BIC, 0) <> Text72.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text72.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Mandat <> Text73.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text73.ForeColor = EditColor
                        End If

                        If Grund.SecureToString(Grund.DATA(Index).BLZ, 0) <> Text74.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text74.ForeColor = EditColor
                        End If
                        If Grund.SecureToString(Grund.DATA(Index).Konto, 0) <> Text75.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text75.ForeColor = EditColor
                        End If

                        ' The bank delete button is enabled as soon as any one of the six bank
                        ' fields holds text, changed or not.
                        If Text70.Text <> "" Or Text71.Text <> "" Or Text72.Text <> "" Or Text73.Text <> "" Or Text74.Text <> "" Or Text75.Text <> "" Then
                            But_BankDel.Enabled = True
                        Else
                            But_BankDel.Enabled = False
                        End If

                    ' TabOther also resets Text63, although Text63 is compared and highlighted
                    ' only on TabLnk.
                    Case "TabOther"
                        If Grund.Form2View Then
                            Text61.ForeColor = Grund.ASet.f7_Color2
                            Text62.ForeColor = Grund.ASet.f7_Color2
                            Text63.ForeColor = Grund.ASet.f7_Color2
                            Text64.ForeColor = Grund.ASet.f7_Color2
                            Text65.ForeColor = Grund.ASet.f7_Color2
                            ComboBox9.ForeColor = Grund.ASet.f7_Color2

                        End If


                        ' Bemerkung is compared with the raw RTF markup of RtfBox, not its plain
                        ' text, and no control is colored for it.
                        If Grund.DATA(Index).Bemerkung <> RtfBox.Rtf Then
                            Nummer += 1

                        End If

                        ' The date texts are compared untrimmed, and the highlight goes on the
                        ' DateTimePickers rather than on Text64 and Text61.
                        If Grund.DATA(Index).TodesTag <> Text64.Text Then
                            Nummer += 1
                            If Grund.Form2View Then DateTimePicker4.ForeColor = EditColor
                        End If

                        If Grund.DATA(Index).Geburtstag <> Text61.Text Then
                            Nummer += 1
                            If Grund.Form2View Then DateTimePicker1.ForeColor = EditColor
                        End If

                        If Grund.DATA(Index).Geburtsort <> Text62.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text62.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Geburtsname <> Text65.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text65.ForeColor = EditColor
                        End If


                        ' The birthday checkbox counts only when a birthday is stored. An empty
                        ' GebChkOFF means the box should be unchecked and any other value means
                        ' checked. For example, GebChkOFF "" with the box checked adds 1.
                        If Grund.DATA(Index).Geburtstag <> "" Then
                            If Grund.DATA(Index).GebChkOFF = "" Then
                                If CheckGebOFF.Checked = True Then Nummer += 1
                            Else
                                If CheckGebOFF.Checked = False Then Nummer += 1
                            End If
                        End If

                        ' The placeholder "Keine Angabe" is mapped to an empty string so it
                        ' matches a record with no stored Geschlecht.
                        Dim ssw As String = ComboBox9.Text
                        If ssw = "Keine Angabe" Then ssw = ""
                        If Grund.DATA(Index).Geschlecht <> ssw Then
                            Nummer += 1
                            If Grund.Form2View Then ComboBox9.ForeColor = EditColor
                        End If

                    ' The three extra-field tabs follow one pattern: TabZA maps Feld1 to Feld6
                    ' onto EditText1 to EditText6, TabZB maps Feld7 to Feld12 onto Text80 to
                    ' Text85, and TabZC maps Feld13 to Feld18 onto Text90 to Text95.
                    Case "TabZA"

                        If Grund.Form2View Then
                            EditText1.ForeColor = Grund.ASet.f7_Color2
                            EditText2.ForeColor = Grund.ASet.f7_Color2
                            EditText3.ForeColor = Grund.ASet.f7_Color2
                            EditText4.ForeColor = Grund.ASet.f7_Color2
                            EditText5.ForeColor = Grund.ASet.f7_Color2
                            EditText6.ForeColor = Grund.ASet.f7_Color2

                        End If

                        If Grund.DATA(Index).Feld1 <> EditText1.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then EditText1.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld2 <> EditText2.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then EditText2.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld3 <> EditText3.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then EditText3.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld4 <> EditText4.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then EditText4.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld5 <> EditText5.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then EditText5.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld6 <> EditText6.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then EditText6.ForeColor = EditColor
                        End If
                    Case "TabZB"

                        If Grund.Form2View Then
                            Text80.ForeColor = Grund.ASet.f7_Color2
                            Text81.ForeColor = Grund.ASet.f7_Color2
                            Text82.ForeColor = Grund.ASet.f7_Color2
                            Text83.ForeColor = Grund.ASet.f7_Color2
                            Text84.ForeColor = Grund.ASet.f7_Color2
                            Text85.ForeColor = Grund.ASet.f7_Color2

                        End If


                        If Grund.DATA(Index).Feld7 <> Text80.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text80.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld8 <> Text81.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text81.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld9 <> Text82.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text82.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld10 <> Text83.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text83.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld11 <> Text84.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text84.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld12 <> Text85.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text85.ForeColor = EditColor
                        End If
                    Case "TabZC"

                        If Grund.Form2View Then
                            Text90.ForeColor = Grund.ASet.f7_Color2
                            Text91.ForeColor = Grund.ASet.f7_Color2
                            Text92.ForeColor = Grund.ASet.f7_Color2
                            Text93.ForeColor = Grund.ASet.f7_Color2
                            Text94.ForeColor = Grund.ASet.f7_Color2
                            Text95.ForeColor = Grund.ASet.f7_Color2

                        End If


                        If Grund.DATA(Index).Feld13 <> Text90.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text90.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld14 <> Text91.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text91.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld15 <> Text92.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text92.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld16 <> Text93.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text93.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld17 <> Text94.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text94.ForeColor = EditColor
                        End If
                        If Grund.DATA(Index).Feld18 <> Text95.Text.Trim Then
                            Nummer += 1
                            If Grund.Form2View Then Text95.ForeColor = EditColor
                        End If
                    ' The photo buttons start hidden and reappear only when the selected photo
                    ' name differs from the stored FotoName.
                    Case "TabFoto"
                        But_Pic_No.Visible = False
                        But_Pic_Save.Visible = False
                        But_Pic_Edit.Visible = False

                        If FotoBox.Tag IsNot Nothing Then
                            If Grund.DATA(Index).FotoName <> FotoBox.Tag.ToString Then
                                Nummer += 1
                                But_Pic_No.Visible = True
                                But_Pic_Save.Visible = True
                                But_Pic_Edit.Visible = True
                            End If
                        Else
                            ' A stored FotoName with no photo selected counts as a change. For
                            ' example, FotoName "x.jpg" with FotoBox.Tag Nothing adds 1, so
                            ' removing a photo can still be saved.
                            If Grund.DATA(Index).FotoName <> "" Then Nummer += 1
                            But_Pic_No.Visible = False
                        End If
                        ' A photo can only be added while FileText is non-empty.
                        If FileText.Text <> "" Then But_Pic_Add.Enabled = True Else But_Pic_Add.Enabled = False

                End Select
            End If

            ' Final gate for edit mode: the save button shows only with both FileText and Text02
            ' filled and at least one counted difference. Otherwise it is hidden even if fields
            ' differ.
            If FileText.Text <> "" And Text02.Text <> "" Then
                If Nummer > 0 Then
                    ListFeld_Load(True)
                    But_SET.Visible = True
                Else
                    But_SET.Visible = False
                End If
            Else
                But_SET.Visible = False
            End If


        End If

    End Sub

    ''' <summary>
    ''' Fires both for user typing and for the automatic FileText built by the Text01 and Text02
    ''' handlers.
    ''' </summary>
    Private Sub FileText_TextChanged(sender As Object, e As EventArgs) Handles FileText.TextChanged
        Me.Cursor = Cursors.Default


        But_OK_AN()
    End Sub


    ''' <summary>
    ''' Clicking the label moves focus into FileText.
    ''' </summary>
    Private Sub FileTextLab_MouseDown(sender As Object, e As MouseEventArgs) Handles FileTextLab.MouseDown
        FileText.Focus()
    End Sub


    ''' <summary>
    ''' This handler and the next have no Handles clause, so they run only if attached at run time
    ''' with AddHandler.
    ''' </summary>
    Private Sub FileGrp_KeyUp(sender As Object, e As KeyEventArgs)
        But_OK_AN()
    End Sub

    Private Sub FileGrp_TextChanged(sender As Object, e As EventArgs)

        Me.Cursor = Cursors.Default
        But_OK_AN()
    End Sub


    ''' <summary>
    ''' Gender is filled from the salutation only while ComboBox9 is empty or "Keine Angabe", so a
    ''' gender already chosen is kept. If the text contains both words, "Frau" is tested second and
    ''' wins.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox9.Text = "Keine Angabe" Or ComboBox9.Text = "" Then
            If ComboBox1.Text.Contains("Herr") Then ComboBox9.Text = "Männlich"
            If ComboBox1.Text.Contains("Frau") Then ComboBox9.Text = "Weiblich"
        End If

        But_OK_AN()
    End Sub
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        But_OK_AN()
    End Sub

    ''' <summary>
    ''' KeyUp and TextChanged both call the check, so typing into ComboBox1 runs it twice per key.
    ''' The result is the same each time.
    ''' </summary>
    Private Sub ComboBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyUp
        But_OK_AN()
    End Sub
    ''' <summary>
    ''' Like the FileGrp handlers, the ComboBox6 handlers have no Handles clause and need AddHandler
    ''' to run.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs)
        But_OK_AN()
    End Sub
    Private Sub ComboBox6_KeyUp(sender As Object, e As KeyEventArgs)
        But_OK_AN()
    End Sub
    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged
        But_OK_AN()
    End Sub
    Private Sub ComboBox1_TextChanged(sender As Object, e As EventArgs) Handles ComboBox1.TextChanged
        But_OK_AN()
    End Sub

    ''' <summary>
    ''' FileText is built automatically only for a new entry and only while FileTextNoAuto is False.
    ''' Setting it raises FileText_TextChanged, so But_OK_AN runs once there and once more below.
    ''' </summary>
    Private Sub Text01_TextChanged(sender As Object, e As EventArgs) Handles Text01.TextChanged

        If isStartFull Then FileTextLab.Visible = False

        If Grund.Form2View = False And FileTextNoAuto = False Then
            ' With both fields filled the name is "Text02 - Text01", trimmed: " Ab " and "Cd" give
            ' "Cd - Ab". If either field is only whitespace, FileText is cleared.
            If Text01.Text.Length > 0 And Text02.Text.Length > 0 Then
                If Trim(Text01.Text) <> "" And Trim(Text02.Text) <> "" Then FileText.Text = Trim(Text02.Text) & " - " & Trim(Text01.Text) Else FileText.Text = ""
            Else
                ' With one field empty, FileText takes the other trimmed field. With both empty,
                ' neither line runs and FileText keeps its last value.
                If Text01.Text.Length > 0 Then FileText.Text = Trim(Text01.Text)
                If Text02.Text.Length > 0 Then FileText.Text = Trim(Text02.Text)
            End If
        End If

        But_OK_AN()

    End Sub

    ''' <summary>
    ''' Swaps only when both name fields are filled. Each assignment raises TextChanged, so FileText
    ''' is rebuilt twice. For example, "Ab" and "Cd" first give "Cd - Cd" after the first
    ''' assignment, then "Ab - Cd".
    ''' </summary>
    Private Sub But_Taf_Click(sender As Object, e As EventArgs) Handles But_Taf.Click
        If Text01.Text <> "" And Text02.Text <> "" Then
            Dim TEXM As String = Text01.Text
            Text01.Text = Text02.Text
            Text02.Text = TEXM
        End If
    End Sub


    ''' <summary>
    ''' Same composition rule as Text01_TextChanged, so FileText comes out the same whichever name
    ''' field was edited last.
    ''' </summary>
    Private Sub Text02_TextChanged(sender As Object, e As EventArgs) Handles Text02.TextChanged
        If isStartFull Then FileTextLab.Visible = False

        If Grund.Form2View = False And FileTextNoAuto = False Then
            If Text01.Text.Length > 0 And Text02.Text.Length > 0 Then
                If Trim(Text01.Text) <> "" And Trim(Text02.Text) <> "" Then FileText.Text = Trim(Text02.Text) & " - " & Trim(Text01.Text) Else FileText.Text = ""
            Else
                If Text01.Text.Length > 0 Then FileText.Text = Trim(Text01.Text)
                If Text02.Text.Length > 0 Then FileText.Text = Trim(Text02.Text)
            End If
        End If
        But_OK_AN()
    End Sub

    ''' <summary>
    ''' Text03 has no side effect of its own and only refreshes the edit state.
    ''' </summary>
    Private Sub Text03_TextChanged(sender As Object, e As EventArgs) Handles Text03.TextChanged
        But_OK_AN()
    End Sub

End Class
