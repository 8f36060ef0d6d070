' Reacts to edits on the tabs of Form2: most handlers just forward each text or check change to
' But_OK_AN, and a few also switch helper buttons on or off depending on which fields are filled.
' On the bank tab, IBAN_CHECK cleans the IBAN, clears the other bank fields, validates it with
' IBANOK (mod-97 via the digit-chunk division in IBANOK_ModulBig), splits it into bank code and
' account number, and lets Get_BicName fill bank name and BIC from a semicolon list unpacked from
' an embedded zip into TempFolder. The context-menu part shares the field code MarkContextC:
' Menu_Set enables Copy, Cut, Paste and Undo from it, the clipboard and the selection, and
' ContextC_Undo_Click uses the same code to pick the control to undo.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO
Imports System.IO.Compression

Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports SHDocVw

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    '*************************************************************************************************************************************** TAB02 EIGENECHAFTEN

    Private Sub Text04_TextChanged(sender As Object, e As EventArgs) Handles Text04.TextChanged
        ' The PLZ button needs both Text04 and Text07; the Text07 handler repeats this test so the
        ' button follows whichever of the two fields changes last.
        If Text04.Text = "" Or Text07.Text = "" Then
            But_PLZ.Visible = False
        Else
            But_PLZ.Visible = True
        End If
        ' The PlusCode button is shown only while Text04, Text06 and Text07 hold text and Text08
        ' is still empty, so it disappears once Text08 gets a value.
        If Text04.Text <> "" And Text06.Text <> "" And Text07.Text <> "" And Text08.Text = ""
            But_PlusCodeView.Visible = True
        Else
            But_PlusCodeView.Visible = False
        End If
        But_OK_AN()
    End Sub
    Private Sub Text06_TextChanged(sender As Object, e As EventArgs) Handles Text06.TextChanged
        If Text04.Text <> "" And Text06.Text <> "" And Text07.Text <> "" And Text08.Text = ""
            But_PlusCodeView.Visible = True
        Else
            But_PlusCodeView.Visible = False
        End If
        But_OK_AN()
    End Sub
    Private Sub Text07_TextChanged(sender As Object, e As EventArgs) Handles Text07.TextChanged
        If Text04.Text = "" Or Text07.Text = "" Then
            But_PLZ.Visible = False
        Else
            But_PLZ.Visible = True
        End If
        If Text04.Text <> "" And Text06.Text <> "" And Text07.Text <> "" And Text08.Text = "" Then
            But_PlusCodeView.Visible = True
        Else
            But_PlusCodeView.Visible = False
        End If
        But_OK_AN()
    End Sub
    Private Sub Text08_TextChanged(sender As Object, e As EventArgs) Handles Text08.TextChanged
        ' The PlusCode rule here is the same as in the Text04, Text06 and Text07 handlers.
        If Text04.Text <> "" And Text06.Text <> "" And Text07.Text <> "" And Text08.Text = "" Then
            But_PlusCodeView.Visible = True
        Else
            But_PlusCodeView.Visible = False
        End If
        But_OK_AN()
    End Sub

	''' <summary>
	''' The handlers from here on that only call But_OK_AN exist just to route that field's change
	''' into it, so a new field on these tabs needs its own handler of this kind to take part.
	''' </summary>
	Private Sub ComboBox4_TextChanged(sender As Object, e As EventArgs) Handles ComboBox4.TextChanged
		But_OK_AN()
	End Sub

	Private Sub ComboPTelefon_TextChanged(sender As Object, e As EventArgs) Handles ComboPTelefon.TextChanged
		But_OK_AN()
	End Sub
	Private Sub ComboPMobil_TextChanged(sender As Object, e As EventArgs) Handles ComboPMobil.TextChanged
		But_OK_AN()
	End Sub
	Private Sub ComboPMail_TextChanged(sender As Object, e As EventArgs) Handles ComboPMail.TextChanged
		But_OK_AN()
	End Sub
	Private Sub ComboPWeb_TextChanged(sender As Object, e As EventArgs) Handles ComboPWeb.TextChanged
		But_OK_AN()
	End Sub

	Private Sub Text21_TextChanged(sender As Object, e As EventArgs) Handles Text21.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text40_TextChanged(sender As Object, e As EventArgs) Handles Text40.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text41_TextChanged(sender As Object, e As EventArgs) Handles Text41.TextChanged
		But_OK_AN()
	End Sub

	Private Sub ComboGTelefon_TextChanged(sender As Object, e As EventArgs) Handles ComboGTelefon.TextChanged
		But_OK_AN()
	End Sub
	Private Sub ComboGMobil_TextChanged(sender As Object, e As EventArgs) Handles ComboGMobil.TextChanged
		But_OK_AN()
	End Sub
	Private Sub ComboGMail_TextChanged(sender As Object, e As EventArgs) Handles ComboGMail.TextChanged
		But_OK_AN()
	End Sub
	Private Sub ComboGWeb_TextChanged(sender As Object, e As EventArgs) Handles ComboGWeb.TextChanged
		But_OK_AN()
	End Sub

	Private Sub Text43_TextChanged(sender As Object, e As EventArgs) Handles Text43.TextChanged
		But_OK_AN()
	End Sub
    Private Sub Text45_TextChanged(sender As Object, e As EventArgs) Handles Text45.TextChanged
        But_OK_AN()
    End Sub
    Private Sub Text46_TextChanged(sender As Object, e As EventArgs) Handles Text46.TextChanged
        But_OK_AN()
    End Sub
    Private Sub Text47_TextChanged(sender As Object, e As EventArgs) Handles Text47.TextChanged
        But_OK_AN()
    End Sub
    Private Sub Text48_TextChanged(sender As Object, e As EventArgs) Handles Text48.TextChanged
        But_OK_AN()
    End Sub

	'*************************************************************************************************************************************** TAB03 AKTIVITÄTEN

	Private Sub RtfBox_TextChanged(sender As Object, e As EventArgs) Handles RtfBox.TextChanged
		' Bem_SetProzent runs on each change of the rich text, and the ButD button stays visible
		' only while the box is not empty.
		But_OK_AN()
		Bem_SetProzent()
		If RtfBox.Text <> "" Then
			ButD.Visible = True
		Else
			ButD.Visible = False
		End If
	End Sub

	'*************************************************************************************************************************************** TAB04 (E)DITIONEN

	Private Sub Text61_TextChanged(sender As Object, e As EventArgs) Handles Text61.TextChanged
		' The first delete button is usable only when Text61 has content.
		If Text61.Text <> "" Then
			But_Del1.Enabled = True
		Else
			But_Del1.Enabled = False
		End If
		But_OK_AN()
	End Sub
	Private Sub Text62_TextChanged(sender As Object, e As EventArgs) Handles Text62.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text65_TextChanged(sender As Object, e As EventArgs) Handles Text65.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text63_TextChanged(sender As Object, e As EventArgs) Handles Text63.TextChanged
		' The folder button is enabled only when Text63 holds a path; its icon then shows
		' folder_16 if the directory exists, delete_16 if not, and ImgOrd16(0) when the field is
		' empty.
		If Text63.Text <> "" Then
			But_TFolder.Enabled = True
		Else
			But_TFolder.Enabled = False
		End If
		' In portable mode the stored path may begin with "Portable:\", which is swapped for
		' DataPortableLnk only for the existence test; e.g. "Portable:\Docs" is checked as
		' DataPortableLnk followed by "Docs", while Text63 itself keeps the prefixed form.
		If DataPortable = True Then
			If Text63.Text <> "" Then
				Dim newT As String = Replace(Text63.Text, "Portable:\", DataPortableLnk)
				If System.IO.Directory.Exists(newT) Then
					But_TFolder.BackgroundImage = My.Resources.folder_16
				Else
					But_TFolder.BackgroundImage = My.Resources.delete_16
				End If
			Else
				But_TFolder.BackgroundImage = ImgOrd16(0)
			End If
		Else
			If Text63.Text <> "" Then
				If System.IO.Directory.Exists(Text63.Text) Then
					But_TFolder.BackgroundImage = My.Resources.folder_16
				Else
					But_TFolder.BackgroundImage = My.Resources.delete_16
				End If
			Else
				But_TFolder.BackgroundImage = ImgOrd16(0)
			End If
		End If
		But_OK_AN()
	End Sub
	Private Sub Text64_TextChanged(sender As Object, e As EventArgs) Handles Text64.TextChanged
		If Text64.Text <> "" Then
			But_Del4.Enabled = True
		Else
			But_Del4.Enabled = False
		End If
		But_OK_AN()
	End Sub
	Private Sub Text66_TextChanged(sender As Object, e As EventArgs) Handles Text66.TextChanged
		But_OK_AN()
	End Sub

	'*************************************************************************************************************************************** TAB05 BANKDATEN

	Private Sub Text70_TextChanged(sender As Object, e As EventArgs) Handles Text70.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text71_TextChanged(sender As Object, e As EventArgs) Handles Text71.TextChanged
		' Any edit of the IBAN resets the check result: the button comes back (a successful check
		' hides it), the tick image is removed and the colour returns to ASet.f7_Color1.
		' IBAN_CHECK rewrites Text71 before colouring it, so this reset runs first and the check's
		' green or red stays.
		If Text71.Text <> "" Then But_IBAN.Enabled = True Else But_IBAN.Enabled = False
		But_IBAN.Visible = True
		Pic_IBAN_Go.Image = Nothing
		But_OK_AN()
		Text71.ForeColor = ASet.f7_Color1
	End Sub
	Private Sub Text72_TextChanged(sender As Object, e As EventArgs) Handles Text72.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text73_TextChanged(sender As Object, e As EventArgs) Handles Text73.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text74_TextChanged(sender As Object, e As EventArgs) Handles Text74.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text75_TextChanged(sender As Object, e As EventArgs) Handles Text75.TextChanged
		But_OK_AN()
	End Sub

	'*************************************************************************************************************************************** TAB06 PARTNER

	Private Sub Text80_TextChanged(sender As Object, e As EventArgs) Handles Text80.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text81_TextChanged(sender As Object, e As EventArgs) Handles Text81.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text82_TextChanged(sender As Object, e As EventArgs) Handles Text82.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text83_TextChanged(sender As Object, e As EventArgs) Handles Text83.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text84_TextChanged(sender As Object, e As EventArgs) Handles Text84.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text85_TextChanged(sender As Object, e As EventArgs) Handles Text85.TextChanged
		But_OK_AN()
	End Sub

	Private Sub Text90_TextChanged(sender As Object, e As EventArgs) Handles Text90.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text91_TextChanged(sender As Object, e As EventArgs) Handles Text91.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text92_TextChanged(sender As Object, e As EventArgs) Handles Text92.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text93_TextChanged(sender As Object, e As EventArgs) Handles Text93.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text94_TextChanged(sender As Object, e As EventArgs) Handles Text94.TextChanged
		But_OK_AN()
	End Sub
	Private Sub Text95_TextChanged(sender As Object, e As EventArgs) Handles Text95.TextChanged
		But_OK_AN()
	End Sub

	Private Sub CheckGebOFF_CheckedChanged(sender As Object, e As EventArgs) Handles CheckGebOFF.CheckedChanged
		But_OK_AN()
	End Sub
	Private Sub EditText1_TextChanged(sender As Object, e As EventArgs) Handles EditText1.TextChanged
		But_OK_AN()
	End Sub
	Private Sub EditText2_TextChanged(sender As Object, e As EventArgs) Handles EditText2.TextChanged
		But_OK_AN()
	End Sub
	Private Sub EditText3_TextChanged(sender As Object, e As EventArgs) Handles EditText3.TextChanged
		But_OK_AN()
	End Sub
	Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
		' Copying the picker value into EditText3 fires that field's TextChanged handler, which
		' calls But_OK_AN, so no direct call is needed here; But_Uhr1 is enabled only once
		' But_Start is True.
		EditText3.Text = DateTimePicker2.Text
		If But_Start = True Then But_Uhr1.Enabled = True
	End Sub
	Private Sub EditText4_TextChanged(sender As Object, e As EventArgs) Handles EditText4.TextChanged
		But_OK_AN()
	End Sub
	Private Sub DateTimePicker3_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker3.ValueChanged
		EditText4.Text = DateTimePicker3.Text
		If But_Start = True Then But_Uhr2.Enabled = True
	End Sub
	Private Sub EditText5_TextChanged(sender As Object, e As EventArgs) Handles EditText5.TextChanged
		But_OK_AN()
	End Sub
	Private Sub EditText6_TextChanged(sender As Object, e As EventArgs) Handles EditText6.TextChanged
		But_OK_AN()
	End Sub

	Private Sub But_IBAN_Click(sender As Object, e As EventArgs) Handles But_IBAN.Click
		' The question is asked only if a bank field other than the IBAN already holds text,
		' because IBAN_CHECK empties all of them; answering NEIN leaves the tab as it is.
		If Text70.Text <> "" Or Text72.Text <> "" Or Text73.Text <> "" Or Text74.Text <> "" Or Text75.Text <> "" Then
			Dim MNR As Integer = MSG_SHOW(Me, 3, 2, 1, "Die Funktion überschreibt die aktuellen Datenfelder. Möchten Sie fortfahren?", "")
			If MNR = NEIN Then Exit Sub
		End If
		IBAN_CHECK()
	End Sub

	Private Sub But_BankDel_Click(sender As Object, e As EventArgs) Handles But_BankDel.Click
		' Clearing Text71 here also fires its handler, which disables But_IBAN because the field
		' is now empty.
		Dim MNR As Integer = MSG_SHOW(Me, 3, 2, 4, "Soll der Inhalt der Registerkarte gelöscht werden?", "")
		If MNR = JA Then
			Text70.Text = ""
			Text71.Text = ""
			Text72.Text = ""
			Text73.Text = ""
			Text74.Text = ""
			Text75.Text = ""
			But_OK_AN()
		End If
	End Sub

	Private Sub IBAN_CHECK()
		' With On Error Resume Next a runtime error does not stop the check; the statement is
		' skipped and Err.Number is tested at the end to show a general failure message.
		On Error Resume Next
		Text71.Text = Text71.Text.Replace(" ", "")
		' Spaces are removed first and all derived fields are emptied, so the split and the lookup
		' below always start from blank bank code, account, BIC and name.
		Text70.Text = "" : Text72.Text = "" : Text73.Text = "" : Text74.Text = "" : Text75.Text = ""
		If Text71.Text <> "" Then
			Cursor = Cursors.WaitCursor
			If Text71.Text.Contains(" ") Then Text71.Text = Replace(Text71.Text, " ", "")
			If Text72.Text.Contains(" ") Then Text72.Text = Replace(Text72.Text, " ", "")
			' A failed check colours the IBAN red, empties the derived fields again and shows a
			' message; a passed check colours it green, tags it "Green" and hides the check
			' button.
			If IBANOK(Text71.Text) = True Then
				But_IBAN.Visible = False
				Text71.Tag = "Green"
				Text71.ForeColor = Color.Green
				If Text74.Text = "" And Text75.Text = "" Then
					' The bank code is taken from positions 5 to 12 and the account number from
					' position 13 to the end; e.g. DE89370400440532013000 gives bank code 37040044
					' and account 0532013000.
					Text74.Text = Text71.Text.Substring(4, 8)
					Text75.Text = Text71.Text.Substring(12, Text71.Text.Length - 12)
				End If
				' Text72 was cleared above, so this condition holds and the lookup by bank code
				' runs, filling bank name and BIC.
				If Text74.Text <> "" Or Text72.Text = "" Then Get_BicName(0)
				Pic_IBAN_Go.Image = My.Resources.check_yes
				Cursor = Cursors.Default
				Text70.Focus()
			Else
				Text71.Tag = "Red"
				Text71.ForeColor = Color.Red
				Text70.Text = "" : Text72.Text = "" : Text73.Text = "" : Text74.Text = "" : Text75.Text = ""
				Pic_IBAN_Go.Image = Nothing
				Cursor = Cursors.Default
				MSG_SHOW(Me, 1, 4, 1, "Die Überprüfung der IBAN war NICHT erfolgreich!", "")
				Text70.Focus()
			End If
		End If
		' Err.Number is set only if a statement above failed and was skipped; the cursor is reset
		' and the user told that the check could not be completed.
		If Err.Number > 0 Then
			Pic_IBAN_Go.Image = Nothing
			Cursor = Cursors.Default
			MSG_SHOW(Me, 1, 4, 1, "Die Überprüfung der IBAN konnte nicht korrekt durchgeführt werden!", "")
		End If
		Cursor = Cursors.Default
		On Error GoTo 0
	End Sub
	''' <summary>
	''' Mod-97 test: the first four characters move to the end, each letter A to Z becomes 10 to 35
	''' (A = 65 - 64 + 9 = 10), and the resulting digit string must leave remainder 1 when divided
	''' by 97. E.g. DE89370400440532013000 becomes 370400440532013000131489, whose remainder is 1,
	''' so it passes. Inputs shorter than five characters return False, and any error also gives
	''' False.
	''' </summary>
	Public Function IBANOK(IBAN As String) As Boolean
		On Error Resume Next
		Dim i As Long
		Dim tIBAN As String = Replace(IBAN, " ", "")
		If Len(tIBAN) < 5 Then Return False
		tIBAN = Mid(tIBAN, 5) & Mid(tIBAN, 1, 4)
		For i = 65 To 90 ' A-Z DEZ: 65-90
			' CompareMethod.Text makes the replacement case-insensitive, so lower-case letters are
			' converted as well.
			tIBAN = Replace(tIBAN, Chr(i), i - 64 + 9, 1, -1, CompareMethod.Text)
		Next i
		IBANOK = (IBANOK_ModulBig(tIBAN, 97) = 1) ' True: OK - False: NOK
		If Err.Number > 0 Then IBANOK = False
		On Error GoTo 0
	End Function

	''' <summary>
	''' Computes the remainder of an arbitrarily long digit string by a divisor using schoolbook
	''' long division, so the number never has to fit in a Long. Digits from position step up to
	''' step1 are appended to the previous remainder alt until the value reaches the divisor; then
	''' it is divided, the remainder kept in alt and step moved past the used digits. Each zu stays
	''' below ten times the divisor. Only alt is returned; nummer collects quotient digits but is
	''' not used for the result.
	''' </summary>
	Public Function IBANOK_ModulBig(ZahlString As String, Divisor As Long) As Long
		On Error Resume Next
		Dim step1, [step], alt, neu, zu As Long
		Dim nummer As String
		nummer = "" : [step] = 1 : step1 = 1
		While step1 <= Len(ZahlString)
			' alt starts at 0, so the first chunk reads as "0" followed by digits; e.g. for "200"
			' and 97 the values 2, 20 and 200 are tried, and 200 gives quotient 2 and alt 6.
			zu = Val(alt & Mid(ZahlString, [step], step1 - [step] + 1))
			If zu >= Divisor Then
				neu = Int(zu / Divisor)
				alt = zu - (neu * Divisor)
				nummer = nummer & neu
				step1 = step1 + 1
				[step] = step1
			Else
				If nummer <> "" Then nummer += "0"
				step1 = step1 + 1
			End If
		End While
		' Digits left over that never reached the divisor are appended to the remainder once more;
		' e.g. "1000" leaves alt 3 after "100", then "30" is the final value, which is 1000 mod
		' 97.
		If [step] <= Len(ZahlString) Then alt = Val(alt & Mid(ZahlString, [step]))
		IBANOK_ModulBig = alt
		On Error GoTo 0
	End Function

	''' <summary>
	''' Looks up one bank in the semicolon list whose columns are bank code, BIC and bank name. With
	''' BicOnly 0 it matches the bank code in Text74 and fills name and BIC; with 1 it matches the
	''' BIC in Text72 and fills name and bank code. Only empty fields are filled, and the first
	''' matching line ends the search.
	''' </summary>
	Private Sub Get_BicName(BicOnly As Integer)
		On Error Resume Next
		Cursor = Cursors.WaitCursor
		Dim ProcessStart As DateTime = DateTime.Now()
		Dim BicZip As String = TempFolder & "normeto-bic.zip"
		Dim BicTXT As String = TempFolder & "normeto-bic.txt"
		' The text file is reused once it exists in TempFolder; otherwise the embedded resource is
		' written out as a zip and extracted there, so the zip is needed only on the first lookup.
		If Not System.IO.File.Exists(BicTXT) Then
			If System.IO.File.Exists(BicZip) Then System.IO.File.Delete(BicZip)
			Dim objWriter As New System.IO.BinaryWriter(New System.IO.FileStream(BicZip, System.IO.FileMode.Create))
			objWriter.Write(My.Resources.normeto_bic)
			objWriter.Close()
			ZipFile.ExtractToDirectory(BicZip, TempFolder)
		End If
		If System.IO.File.Exists(BicTXT) Then
			' The temporary zip is removed once the text file is present.
			If System.IO.File.Exists(BicZip) Then System.IO.File.Delete(BicZip)
			Dim BicDatei As New StreamReader(BicTXT, System.Text.Encoding.UTF8) : Dim regelnr As Integer : Dim zeilentext As String
			Do
				regelnr = regelnr + 1
				' ReadLine returns Nothing at the end of the file, which both skips the processing
				' and ends the loop when no line matches.
				zeilentext = BicDatei.ReadLine()
				If zeilentext IsNot Nothing Then
					Dim BicZeile() As String = Split(zeilentext, ";")
					Select Case BicOnly
						Case 0
							If BicZeile(0) = Text74.Text Then
								If Text70.Text = "" Then Text70.Text = BicZeile(2) 'Bank
								If Text72.Text = "" Then Text72.Text = BicZeile(1) 'BIC
								Exit Do
							End If
						Case 1
							If BicZeile(1) = Text72.Text Then
								If Text70.Text = "" Then Text70.Text = BicZeile(2) 'Bank
								If Text74.Text = "" Then Text74.Text = BicZeile(0) 'BLZ
								Exit Do
							End If
					End Select
				End If
			Loop Until zeilentext Is Nothing
			BicDatei.Close()
			' The list file is marked hidden after reading.
			File.SetAttributes(BicTXT, IO.FileAttributes.Hidden)
		End If
		Cursor = Cursors.Default
		On Error GoTo 0
	End Sub

	'*************************************************************************************************************************************** CONTEXTMENU

	Private Sub PanelI_Click(sender As Object, e As EventArgs) Handles Panel_Info.Click
		' A click on the info panel or its label replaces the hint label with TextB, filled with
		' the clipboard text and focused; nothing happens when the clipboard holds no text.
		If System.Windows.Forms.Clipboard.ContainsText Then
			LabelI.Visible = False : But_ClipBoard.Visible = True
			TextB.Text = System.Windows.Forms.Clipboard.GetText()
			TextB.Visible = True : TextB.Focus()
		End If
	End Sub
	Private Sub LabelI_Click(sender As Object, e As EventArgs) Handles LabelI.Click
		If System.Windows.Forms.Clipboard.ContainsText Then
			LabelI.Visible = False : But_ClipBoard.Visible = True
			TextB.Text = System.Windows.Forms.Clipboard.GetText()
			TextB.Visible = True : TextB.Focus()
		End If
	End Sub

	''' <summary>
	''' Selecting the whole combo text and passing it as SelMark makes Menu_Set enable Copy and Cut;
	''' an empty combo disables them.
	''' </summary>
	Private Sub Menu_Combo(CBX As ComboBox, Optional RightBut As Boolean = False)
		On Error Resume Next
		If CBX.Text <> "" Then
			CBX.SelectionStart = 0 : CBX.SelectionLength = CBX.Text.Length
			Menu_Set(CBX.Text)
		Else
			Menu_Set()
		End If
		On Error GoTo 0
	End Sub

	''' <summary>
	''' Paste is enabled only when the clipboard holds non-empty text, Copy and Cut only when
	''' SelMark is non-empty, and Undo only when MarkContextC equals MarkIndex, then following
	''' MarkSet. The field-specific overrides below run after these general rules and can only
	''' disable items.
	''' </summary>
	Private Sub Menu_Set(Optional SelMark As String = "")
		On Error Resume Next
		If System.Windows.Forms.Clipboard.ContainsText Then
			If System.Windows.Forms.Clipboard.GetText <> "" Then ContextC_Paste.Enabled = True Else ContextC_Paste.Enabled = False
		Else
			ContextC_Paste.Enabled = False
		End If
		If SelMark <> "" Then
			ContextC_Copy.Enabled = True : ContextC_Cut.Enabled = True
		Else
			ContextC_Copy.Enabled = False : ContextC_Cut.Enabled = False
		End If
		If MarkContextC = MarkIndex Then ContextC_Undo.Enabled = MarkSet Else ContextC_Undo.Enabled = False
		Select Case MarkContextC
			' For fields 20 to 23 and 42 to 45 Cut is always off and Paste is turned off once the
			' matching count in DATA(DataIndex) is 10 or more; fields 74 and 75 allow neither Cut
			' nor Paste.
			Case 20, 21, 22, 23, 42, 43, 44, 45, 74, 75
				ContextC_Cut.Enabled = False
				Select Case MarkContextC
					Case 20
						If DATA(DataIndex).pTANZ > 9 Then ContextC_Paste.Enabled = False
					Case 21
						If DATA(DataIndex).pMANZ > 9 Then ContextC_Paste.Enabled = False
					Case 22
						If DATA(DataIndex).pEANZ > 9 Then ContextC_Paste.Enabled = False
					Case 23
						If DATA(DataIndex).pWANZ > 9 Then ContextC_Paste.Enabled = False
					Case 42
						If DATA(DataIndex).gTANZ > 9 Then ContextC_Paste.Enabled = False
					Case 43
						If DATA(DataIndex).gMANZ > 9 Then ContextC_Paste.Enabled = False
					Case 44
						If DATA(DataIndex).gEANZ > 9 Then ContextC_Paste.Enabled = False
					Case 45
						If DATA(DataIndex).gWANZ > 9 Then ContextC_Paste.Enabled = False
					Case 74, 75
						ContextC_Paste.Enabled = False
				End Select
			Case 200, 900
				' For codes 200 and 900 only Paste is blocked; Copy and Cut keep the state set
				' above.
				ContextC_Paste.Enabled = False
		End Select
		On Error GoTo 0
	End Sub
	Private Sub ContextC_Opening(sender As Object, e As CancelEventArgs) Handles ContextC.Opening
		' The flag is reset each time the context menu opens.
		MerkListIndex = False
	End Sub
	Private Sub ContextC_Undo_Click(sender As Object, e As EventArgs) Handles ContextC_Undo.Click
		' Each context-menu field code maps to one control whose last change is undone; codes not
		' listed here (for example 2, 8, 20 to 23, 61 and 64) do nothing, so a new code must be
		' added both here and, where needed, in Menu_Set.
		Select Case MarkContextC
			Case 1 : SelUndoTextBox(FileText)
			Case 3 : SelUndoComboBox(ComboBox1)
			Case 4 : SelUndoTextBox(Text01)
			Case 5 : SelUndoTextBox(Text02)
			Case 6 : SelUndoTextBox(Text03)
			Case 7 : SelUndoTextBox(Text04)
			Case 9 : SelUndoTextBox(Text06)
			Case 10 : SelUndoTextBox(Text07)
			Case 11 : SelUndoComboBox(ComboBox4)
			Case 12 : SelUndoTextBox(TextB)
			Case 13 : SelUndoTextBox(Text08)
			Case 24 : SelUndoTextBox(Text21)
			Case 40 : SelUndoTextBox(Text40)
			Case 41 : SelUndoTextBox(Text41)
			Case 46 : SelUndoTextBox(Text43)
			Case 49 : SelUndoTextBox(Text45)
			Case 50 : SelUndoTextBox(Text46)
			Case 51 : SelUndoTextBox(Text47)
			Case 52 : SelUndoTextBox(Text48)
			Case 70 : SelUndoTextBox(Text70)
			Case 71 : SelUndoTextBox(Text71)
			Case 72 : SelUndoTextBox(Text72)
			Case 73 : SelUndoTextBox(Text73)
			Case 74 : SelUndoTextBox(Text74)
			Case 75 : SelUndoTextBox(Text75)
			Case 60 : SelUndoRichBox(RtfBox)
			Case 62 : SelUndoTextBox(Text62)
			Case 63 : SelUndoTextBox(Text63)
			Case 65 : SelUndoTextBox(Text65)
			Case 66 : SelUndoTextBox(Text66)
			Case 100 : SelUndoTextBox(EditText1)
			Case 101 : SelUndoTextBox(EditText2)
			Case 102 : SelUndoTextBox(EditText3)
			Case 103 : SelUndoTextBox(EditText4)
			Case 104 : SelUndoTextBox(EditText5)
			Case 105 : SelUndoTextBox(EditText6)
			Case 80 : SelUndoTextBox(Text80)
			Case 81 : SelUndoTextBox(Text81)
			Case 82 : SelUndoTextBox(Text82)
			Case 83 : SelUndoTextBox(Text83)
			Case 84 : SelUndoTextBox(Text84)
			Case 85 : SelUndoTextBox(Text85)
			Case 90 : SelUndoTextBox(Text90)
			Case 91 : SelUndoTextBox(Text91)
			Case 92 : SelUndoTextBox(Text92)
			Case 93 : SelUndoTextBox(Text93)
			Case 94 : SelUndoTextBox(Text94)
			Case 95 : SelUndoTextBox(Text95)
			Case 200 : SelUndoComboBox(ComboBox5)
		End Select
	End Sub

End Class
