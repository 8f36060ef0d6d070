' Moves the form's view and grouping options between its controls and the shared settings object
' Grund.ASet. Save_View and Save_GrpIndex copy control state into the settings, each value only
' where it differs. Read_GrpIndex fills the grouping controls from the settings, with
' Read_GrpIndex_Feld and Read_GrpIndex_FeldArt loading the six field and type combos. While it
' runs, Read_GrpIndex holds NoSelectGRP at True. The chosen fields and types live in the form
' fields GrpFeld1..6 and GrpFeldArt1..6 between reading and saving, so the read must come before
' Save_GrpIndex. Almost every control event here does nothing but refresh the OK button through
' But_OK_Enabled.
Option Strict Off
Option Explicit On

Partial Public Class Form7
	Inherits System.Windows.Forms.Form

#Region "Einstellungen"

#Region "Speichern"

 	''' <summary>
 	''' Writes the view tab back into Grund.ASet. Each flag is compared with its checkbox and
 	''' assigned only when they differ, so unchanged settings are never reassigned. The root-name
 	''' block below is the exception and is assigned on every call.
 	''' </summary>
 	Private Sub Save_View()
		
		If Grund.ASet.f7_chkMenu <> CheckMenu.Checked Then Grund.ASet.f7_chkMenu = CheckMenu.Checked
		If Grund.ASet.f7_chkSymbol <> CheckSymbol.Checked Then Grund.ASet.f7_chkSymbol = CheckSymbol.Checked
		If Grund.ASet.f7_chkBlatt <> CheckBlatt.Checked Then Grund.ASet.f7_chkBlatt = CheckBlatt.Checked
		If Grund.ASet.f7_chkSymReg2 <> CheckSymReg2.Checked Then Grund.ASet.f7_chkSymReg2 = CheckSymReg2.Checked
		If Grund.ASet.f7_chkBank <> CheckBank.Checked Then Grund.ASet.f7_chkBank = CheckBank.Checked
		If Grund.ASet.f7_chkClient <> CheckClient.Checked Then Grund.ASet.f7_chkClient = CheckClient.Checked
		If Grund.ASet.f7_chkDirekt <> CheckDirekt.Checked Then Grund.ASet.f7_chkDirekt = CheckDirekt.Checked
		If Grund.ASet.f7_chkDragDrop <> CheckDragDrop.Checked Then Grund.ASet.f7_chkDragDrop = CheckDragDrop.Checked
		If Grund.ASet.f7_chkLines <> CheckLines.Checked Then Grund.ASet.f7_chkLines = CheckLines.Checked
		If Grund.ASet.f7_ChkPlusMinus <> CheckPlusMinus.Checked Then Grund.ASet.f7_ChkPlusMinus = CheckPlusMinus.Checked
		If Grund.ASet.f7_ChkUpdate <> CheckUpdate.Checked Then Grund.ASet.f7_ChkUpdate = CheckUpdate.Checked
		If Grund.ASet.f7_ChkMark <> CheckMark.Checked Then Grund.ASet.f7_ChkMark = CheckMark.Checked
		If Grund.ASet.f7_chkMarkExplorer <> CheckMarkExplorer.Checked Then Grund.ASet.f7_chkMarkExplorer = CheckMarkExplorer.Checked
		If Grund.ASet.f7_chkUrlShort <> CheckUrlShort.Checked Then Grund.ASet.f7_chkUrlShort = CheckUrlShort.Checked
		If Grund.ASet.f7_chkWav <> CheckWav.Checked Then Grund.ASet.f7_chkWav = CheckWav.Checked
		If Grund.ASet.f7_chkClip <> CheckClip.Checked Then Grund.ASet.f7_chkClip = CheckClip.Checked
		If Grund.ASet.f7_ChkRowColor <> CheckRowColor.Checked Then Grund.ASet.f7_ChkRowColor = CheckRowColor.Checked
		If Grund.ASet.f7_chkStatus <> CheckStatus.Checked Then Grund.ASet.f7_chkStatus = CheckStatus.Checked
		If Grund.ASet.f7_chkAge <> CheckAge.Checked Then Grund.ASet.f7_chkAge = CheckAge.Checked
		If Grund.ASet.f7_chkStern <> CheckStern.Checked Then Grund.ASet.f7_chkStern = CheckStern.Checked
		If Grund.ASet.f7_DeathYear <> CheckDeathYear.Checked Then Grund.ASet.f7_DeathYear = CheckDeathYear.Checked
		If Grund.ASet.f7_chkGS <> CheckGS.Checked Then Grund.ASet.f7_chkGS = CheckGS.Checked
		If Grund.ASet.f7_chkFastMouse <> CheckFastMouse.Checked Then Grund.ASet.f7_chkFastMouse = CheckFastMouse.Checked
		If Grund.ASet.f7_chkColorReg <> CheckColorReg.Checked Then Grund.ASet.f7_chkColorReg = CheckColorReg.Checked
		If Grund.ASet.f7_chkBem <> CheckBem.Checked Then Grund.ASet.f7_chkBem = CheckBem.Checked
		
		' Keeps the font name as the combo's text, not its index. CoFont_KeyPress swallows typed
		' characters, so the text normally comes from a list choice.
		If Grund.ASet.f7_chkCoFont <> CoFont.Text Then Grund.ASet.f7_chkCoFont = CoFont.Text
			
		' An empty tree text falls back to the name "Datenbank". ROOTDB and ROOTBEZ are then
		' rebuilt from f1_NameBezDB, with ROOTBEZ always derived from ROOTDB through AddBackS, so
		' the two stay in step.
		If TreeText.Text = "" Then
			Grund.ASet.f1_NameBezDB = "Datenbank"
			Grund.ROOTDB = Grund.ASet.f1_NameBezDB
			Grund.ROOTBEZ = Grund.AddBackS(Grund.ROOTDB)
		Else
			Grund.ASet.f1_NameBezDB = TreeText.Text
			' A typed name goes through Grund.FileExactName. If that yields an empty string, the
			' check below falls back to "Datenbank" just as for an empty box.
			Grund.ROOTDB = Grund.FileExactName(Grund.ASet.f1_NameBezDB)
			Grund.ROOTBEZ = Grund.AddBackS(Grund.ROOTDB)
			If Grund.ROOTDB = "" Then
				Grund.ASet.f1_NameBezDB = "Datenbank"
				Grund.ROOTDB = Grund.ASet.f1_NameBezDB
				Grund.ROOTBEZ = Grund.AddBackS(Grund.ROOTDB)
			End If
		End If
		
		If Grund.ASet.f7_CalView <> CheckCalView.Checked Then Grund.ASet.f7_CalView = CheckCalView.Checked
		If Grund.ASet.f7_RgbBar <> CheckRgbBar.Checked Then Grund.ASet.f7_RgbBar = CheckRgbBar.Checked
		If Grund.ASet.f7_RenameNode <> CheckRenameNode.Checked Then Grund.ASet.f7_RenameNode = CheckRenameNode.Checked
		If Grund.ASet.f1_TextAdapt <> CheckTextAdapt.Checked Then Grund.ASet.f1_TextAdapt = CheckTextAdapt.Checked
		
		If Grund.ASet.f1_TitleDB <> CheckTitleDB.Checked Then Grund.ASet.f1_TitleDB = CheckTitleDB.Checked
		If Grund.ASet.f1_TitleBkp <> CheckTitleBkp.Checked Then Grund.ASet.f1_TitleBkp = CheckTitleBkp.Checked
		If Grund.ASet.f1_TitleExe <> CheckTitleExe.Checked Then Grund.ASet.f1_TitleExe = CheckTitleExe.Checked
		' Stores the skin as a list position rather than its label, so reordering ComboSkin's
		' items would change which skin a saved number selects. With nothing selected this is -1.
		If Grund.ASet.f7_Skin <> ComboSkin.SelectedIndex Then Grund.ASet.f7_Skin = ComboSkin.SelectedIndex
		
	End Sub
#End Region

#Region "Details"
	
	'SkinView - Detailansicht oberen Reiter
	Private Sub ShowSkinSetting(ByVal SkinID As Integer)
		' x is the row of the preview strip and starts at 0. A label not matched below therefore
		' shows the first strip.
		Dim x As Integer
		
		' Any failure from here on, such as a SkinID outside the list, does not stop the method.
		' It is detected through Err.Number before the picture is swapped.
		On Error Resume Next
		
		Select Case ComboSkin.Items.Item(SkinID).ToString
			Case "Standard*"
				x = 0
			Case "Doppelpfeil"
				x = 1
			Case "Zwei Blätter"
				x = 2
			Case "Quadrat"
				x = 3
			Case "Klassisch"
				x = 4
			Case "Windows"
				x = 5
			Case "Geometrie"
				x = 6
				
		End Select
		
		' The resource allsetf7 holds the previews as 96x16 strips stacked vertically, one per
		' skin. For example, "Klassisch" gives x = 4, so the source rectangle starts at y = 64.
		Dim r As New Rectangle(0, x * 16, 96, 16)
		Dim bmp As New Bitmap(r.Width, r.Height)
		' The Graphics object and the source resource image are disposed at the end of the block.
		' bmp is kept because it becomes the PictureBox image.
		Using G As Graphics = Graphics.FromImage(bmp), src As Image = My.Resources.allsetf7
			With G
				Dim rdest As New Rectangle(0, 0, r.Width, r.Height)
				Dim rsrc As Rectangle = r
				
				.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
				.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
				.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
				' Source and destination rectangles have the same size, so the strip is copied
				' pixel for pixel. The quality modes only matter if the sizes ever differ.
				.DrawImage(src, rdest, rsrc, GraphicsUnit.Pixel)
				
			End With
		End Using
		
		' The previous image is captured before the PictureBox is pointed at the new one, so it
		' can be disposed only once the control no longer uses it.
		Dim oldImg As Image = SkinView.Image
		' A nonzero Err.Number means some step above failed. The new bitmap is then discarded and
		' a cross image is shown in its place.
		If Err.Number = 0 Then
			SkinView.Image = bmp
		Else
			bmp.Dispose()
			SkinView.Image = My.Resources.null_16_kreuz
		End If
		If oldImg IsNot Nothing Then oldImg.Dispose()
		' Ends the Resume Next scope so later errors in the caller are raised normally.
		On Error GoTo 0
	End Sub
	
	''' <summary>
	''' Like the other change handlers in this region, it only recomputes whether the OK button is
	''' enabled. No setting is written until a save method runs.
	''' </summary>
	Private Sub TreeText_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TreeText.TextChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckMenu_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckMenu.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckTitleDb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckTitleDB.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckTitleBkp_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckTitleBkp.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckTitleExe_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckTitleExe.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckSymbol_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckSymbol.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckBlatt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBlatt.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckSymReg1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckMaus_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckDragDrop_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckDragDrop.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckLines_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckLines.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckPlusMinus_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckPlusMinus.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckTreeRight_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckList_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		But_OK_Enabled()
	End Sub
	
	Private Sub ComboS_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckStatus_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles CheckStatus.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CoFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CoFont.SelectedIndexChanged
		But_OK_Enabled()
	End Sub
	
	''' <summary>
	''' Marking every key press as handled stops typing in the font combo, so its text can only be
	''' changed by picking from the list.
	''' </summary>
	Private Sub CoFont_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CoFont.KeyPress
		e.Handled = True
	End Sub
	
	Private Sub ComboSkin_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboSkin.SelectedIndexChanged
		
		' The skin preview is redrawn only while But_Start is True. Otherwise only the OK button
		' state is refreshed.
		If But_Start = True Then
			ShowSkinSetting(ComboSkin.SelectedIndex)
		End If
		
		But_OK_Enabled()
	End Sub
	
	''' <summary>
	''' Blocks typed input for the same reason as CoFont_KeyPress. It keeps SelectedIndex tied to a
	''' real list entry for ShowSkinSetting and Save_View.
	''' </summary>
	Private Sub ComboSkin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboSkin.KeyPress
		e.Handled = True
	End Sub
	
	Private Sub CheckRenameNode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckRenameNode.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckTextAdapt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckTextAdapt.CheckedChanged
		But_OK_Enabled()
	End Sub

	Private Sub CheckSymReg2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckSymReg2.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckColorReg_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckColorReg.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub Check_FastMouse_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckFastMouse.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckClient_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckClient.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckBank_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBank.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckBem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBem.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckFolUnder_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckFolUnder.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckMark_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckMark.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckFilter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckFilter.CheckedChanged
		But_OK_Enabled()
	End Sub

	Private Sub CheckRowColor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckRowColor.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckGitter_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckGitter.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckGrpAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckNav_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckDirekt_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckDirekt.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckRgbBar_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckRgbBar.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckStatus_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckAge_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckAge.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckDeathYear_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckDeathYear.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckStern_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckStern.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CeckGS_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckGS.CheckedChanged
		But_OK_Enabled()
	End Sub
	
	Private Sub CheckBemerkung_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
		But_OK_Enabled()
	End Sub
	
#End Region
	
#End Region
	
	
#Region "Gruppierung einstellen"
 	
	''' <summary>
	''' Loads the grouping tab from the settings. The field and type combos are filled first, then
	''' the column, filter, grid, detail, favourite and header checkboxes. NoSelectGRP stays True
	''' for the whole fill and is reset before a single final But_OK_Enabled call. Setting
	''' CheckFilter, CheckFolUnder and CheckGitter here also raises their CheckedChanged handlers.
	''' </summary>
	Private Sub Read_GrpIndex()
		'GrpIndex
		NoSelectGRP = True
		
		Read_GrpIndex_Feld()
		Read_GrpIndex_FeldArt()
		
		CheckCol8.Checked = Grund.ASet.f7_chk_Col8
		CheckCol9.Checked = Grund.ASet.f7_chk_Col9
		CheckCol11.Checked = Grund.ASet.f7_chk_Col11
		CheckCol12.Checked = Grund.ASet.f7_chk_Col12
		
		CheckFilter.Checked = Grund.ASet.f7_chkFilter
		CheckFolUnder.Checked = Grund.ASet.f7_chkFolUnder
		CheckGitter.Checked = Grund.ASet.f7_Gitter
		
		CheckSetDetail.Checked = Grund.ASet.f7_SetDetail
		CheckFavView.Checked = Grund.ASet.f7_FavView
		
		' f7_chkHeader uses 0 for unchecked and 2 for checked. Any other stored value leaves
		' CheckHeader as it was, and Save_GrpIndex only ever writes back 0 or 2.
		Select Case Grund.ASet.f7_chkHeader
			Case 0
				CheckHeader.Checked = False
			Case 2
				CheckHeader.Checked = True
		End Select
		
		NoSelectGRP = False
		But_OK_Enabled()
	End Sub
	
	''' <summary>
	''' Builds the list of groupable fields, loads it into the six field combos and selects each
	''' stored choice. It also seeds GrpFeld1..6, which Save_GrpIndex later writes back.
	''' </summary>
	Private Sub Read_GrpIndex_Feld()
		'GrpFeldSet
		On Error Resume Next
		
		Dim i As Integer
		
		' GrpAnz also sets the valid range 1..GrpAnz that the clamps here and in Save_GrpIndex
		' use. ReDim gives indexes 0..29, and slot 0 is never filled.
		GrpAnz = 29
		ReDim GrpFeld(GrpAnz)
		
		' Entry 1, "Ausblenden", is the fallback that every out-of-range stored field is reset to.
		GrpFeld(1) = "Ausblenden"
		GrpFeld(2) = "Vorname"
		GrpFeld(3) = "Name"
		GrpFeld(4) = "Ortsteil"
		GrpFeld(5) = "Straße, Nr."
		GrpFeld(6) = "PLZ"
		GrpFeld(7) = "Wohnort"
		GrpFeld(8) = "Land/Region"
		GrpFeld(9) = "Firma"
		GrpFeld(10) = "Abteilung/Büro"
		GrpFeld(11) = "Geldinstitut"
		' Entries 12 to 29 take their labels from Grund.DataFeldBez1..18, so the combos always
		' match the field names currently defined in Grund.
		GrpFeld(12) = Grund.DataFeldBez1
		GrpFeld(13) = Grund.DataFeldBez2
		GrpFeld(14) = Grund.DataFeldBez3
		GrpFeld(15) = Grund.DataFeldBez4
		GrpFeld(16) = Grund.DataFeldBez5
		GrpFeld(17) = Grund.DataFeldBez6
		GrpFeld(18) = Grund.DataFeldBez7
		GrpFeld(19) = Grund.DataFeldBez8
		GrpFeld(20) = Grund.DataFeldBez9
		GrpFeld(21) = Grund.DataFeldBez10
		GrpFeld(22) = Grund.DataFeldBez11
		GrpFeld(23) = Grund.DataFeldBez12
		GrpFeld(24) = Grund.DataFeldBez13
		GrpFeld(25) = Grund.DataFeldBez14
		GrpFeld(26) = Grund.DataFeldBez15
		GrpFeld(27) = Grund.DataFeldBez16
		GrpFeld(28) = Grund.DataFeldBez17
		GrpFeld(29) = Grund.DataFeldBez18
		
		CoFeld1.Items.Clear()
		CoFeld2.Items.Clear()
		CoFeld3.Items.Clear()
		CoFeld4.Items.Clear()
		CoFeld5.Items.Clear()
		CoFeld6.Items.Clear()
		
		For i = 1 To GrpAnz
			' Trailing colons are trimmed from labels, so a label such as "Feld:" appears as
			' "Feld". Because the loop starts at 1, combo position i-1 holds GrpFeld(i).
			CoFeld1.Items.Add(GrpFeld(i).TrimEnd(":"))
			CoFeld2.Items.Add(GrpFeld(i).TrimEnd(":"))
			CoFeld3.Items.Add(GrpFeld(i).TrimEnd(":"))
			CoFeld4.Items.Add(GrpFeld(i).TrimEnd(":"))
			CoFeld5.Items.Add(GrpFeld(i).TrimEnd(":"))
			CoFeld6.Items.Add(GrpFeld(i).TrimEnd(":"))
		Next 
		
		' Stored choices outside 1..GrpAnz are reset to 1 before they index GrpFeld. For example,
		' a stored 35 becomes 1 and the combo shows "Ausblenden".
		If Grund.ASet.f7_Field1 > GrpAnz Or Grund.ASet.f7_Field1 < 1 Then Grund.ASet.f7_Field1 = 1
		If Grund.ASet.f7_Field2 > GrpAnz Or Grund.ASet.f7_Field2 < 1 Then Grund.ASet.f7_Field2 = 1
		If Grund.ASet.f7_Field3 > GrpAnz Or Grund.ASet.f7_Field3 < 1 Then Grund.ASet.f7_Field3 = 1
		If Grund.ASet.f7_Field4 > GrpAnz Or Grund.ASet.f7_Field4 < 1 Then Grund.ASet.f7_Field4 = 1
		If Grund.ASet.f7_Field5 > GrpAnz Or Grund.ASet.f7_Field5 < 1 Then Grund.ASet.f7_Field5 = 1
		If Grund.ASet.f7_Field6 > GrpAnz Or Grund.ASet.f7_Field6 < 1 Then Grund.ASet.f7_Field6 = 1
		
		CoFeld1.Text = GrpFeld(Grund.ASet.f7_Field1).TrimEnd(":")
		CoFeld2.Text = GrpFeld(Grund.ASet.f7_Field2).TrimEnd(":")
		CoFeld3.Text = GrpFeld(Grund.ASet.f7_Field3).TrimEnd(":")
		CoFeld4.Text = GrpFeld(Grund.ASet.f7_Field4).TrimEnd(":")
		CoFeld5.Text = GrpFeld(Grund.ASet.f7_Field5).TrimEnd(":")
		CoFeld6.Text = GrpFeld(Grund.ASet.f7_Field6).TrimEnd(":")
		
		' GrpFeld1..6 hold the 1-based field numbers, not the combo positions, matching the
		' numbering of f7_Field1..6.
		GrpFeld1 = Grund.ASet.f7_Field1
		GrpFeld2 = Grund.ASet.f7_Field2
		GrpFeld3 = Grund.ASet.f7_Field3
		GrpFeld4 = Grund.ASet.f7_Field4
		GrpFeld5 = Grund.ASet.f7_Field5
		GrpFeld6 = Grund.ASet.f7_Field6
		
		' After any error in this method, the range clamps on the stored fields are applied a
		' second time.
		If Err.Number > 0 Then
			If Grund.ASet.f7_Field1 > GrpAnz Or Grund.ASet.f7_Field1 < 1 Then Grund.ASet.f7_Field1 = 1
			If Grund.ASet.f7_Field2 > GrpAnz Or Grund.ASet.f7_Field2 < 1 Then Grund.ASet.f7_Field2 = 1
			If Grund.ASet.f7_Field3 > GrpAnz Or Grund.ASet.f7_Field3 < 1 Then Grund.ASet.f7_Field3 = 1
			If Grund.ASet.f7_Field4 > GrpAnz Or Grund.ASet.f7_Field4 < 1 Then Grund.ASet.f7_Field4 = 1
			If Grund.ASet.f7_Field5 > GrpAnz Or Grund.ASet.f7_Field5 < 1 Then Grund.ASet.f7_Field5 = 1
			If Grund.ASet.f7_Field6 > GrpAnz Or Grund.ASet.f7_Field6 < 1 Then Grund.ASet.f7_Field6 = 1
		End If
		On Error GoTo 0
	End Sub
	
	''' <summary>
	''' Fills the six type combos with Text, Zahl and Datum and selects the stored type. The types
	''' are numbered 1, 2 and 3 in f7_FieldTyp1..6 and in GrpFeldArt1..6.
	''' </summary>
	Private Sub Read_GrpIndex_FeldArt()
		'CoArt1..
		On Error Resume Next
		
		CoArt1.Items.Clear()
		CoArt2.Items.Clear()
		CoArt3.Items.Clear()
		CoArt4.Items.Clear()
		CoArt5.Items.Clear()
		CoArt6.Items.Clear()
		
		CoArt1.Items.Add("Text")
		CoArt1.Items.Add("Zahl")
		CoArt1.Items.Add("Datum")
		
		CoArt2.Items.Add("Text")
		CoArt2.Items.Add("Zahl")
		CoArt2.Items.Add("Datum")
		
		CoArt3.Items.Add("Text")
		CoArt3.Items.Add("Zahl")
		CoArt3.Items.Add("Datum")
		
		CoArt4.Items.Add("Text")
		CoArt4.Items.Add("Zahl")
		CoArt4.Items.Add("Datum")
		
		CoArt5.Items.Add("Text")
		CoArt5.Items.Add("Zahl")
		CoArt5.Items.Add("Datum")
		
		CoArt6.Items.Add("Text")
		CoArt6.Items.Add("Zahl")
		CoArt6.Items.Add("Datum")
		
		' A stored type outside 1..3 matches no case and leaves the combo text unset. The same
		' value is still copied into GrpFeldArt below.
		Select Case Grund.ASet.f7_FieldTyp1
			Case 1 : CoArt1.Text = "Text"
			Case 2 : CoArt1.Text = "Zahl"
			Case 3 : CoArt1.Text = "Datum"
		End Select
		
		Select Case Grund.ASet.f7_FieldTyp2
			Case 1 : CoArt2.Text = "Text"
			Case 2 : CoArt2.Text = "Zahl"
			Case 3 : CoArt2.Text = "Datum"
		End Select
		
		Select Case Grund.ASet.f7_FieldTyp3
			Case 1 : CoArt3.Text = "Text"
			Case 2 : CoArt3.Text = "Zahl"
			Case 3 : CoArt3.Text = "Datum"
		End Select
		
		Select Case Grund.ASet.f7_FieldTyp4
			Case 1 : CoArt4.Text = "Text"
			Case 2 : CoArt4.Text = "Zahl"
			Case 3 : CoArt4.Text = "Datum"
		End Select
		
		Select Case Grund.ASet.f7_FieldTyp5
			Case 1 : CoArt5.Text = "Text"
			Case 2 : CoArt5.Text = "Zahl"
			Case 3 : CoArt5.Text = "Datum"
		End Select
		
		Select Case Grund.ASet.f7_FieldTyp6
			Case 1 : CoArt6.Text = "Text"
			Case 2 : CoArt6.Text = "Zahl"
			Case 3 : CoArt6.Text = "Datum"
		End Select
		
		GrpFeldArt1 = Grund.ASet.f7_FieldTyp1
		GrpFeldArt2 = Grund.ASet.f7_FieldTyp2
		GrpFeldArt3 = Grund.ASet.f7_FieldTyp3
		GrpFeldArt4 = Grund.ASet.f7_FieldTyp4
		GrpFeldArt5 = Grund.ASet.f7_FieldTyp5
		GrpFeldArt6 = Grund.ASet.f7_FieldTyp6
		
		' If anything above failed, all six types are forced to 1 and every combo shows "Text", so
		' the tab never keeps a half-applied state.
		If Err.Number > 0 Then
			GrpFeldArt1 = 1
			GrpFeldArt2 = 1
			GrpFeldArt3 = 1
			GrpFeldArt4 = 1
			GrpFeldArt5 = 1
			GrpFeldArt6 = 1
			
			CoArt1.Text = "Text"
			CoArt2.Text = "Text"
			CoArt3.Text = "Text"
			CoArt4.Text = "Text"
			CoArt5.Text = "Text"
			CoArt6.Text = "Text"
		End If
		On Error GoTo 0
	End Sub
	
	''' <summary>
	''' Lays Panel202 over the grouping tab by giving it TabGrpI's location, width and height, then
	''' makes it visible.
	''' </summary>
	Private Sub Read_GrpIndex_Stop()
		Panel202.Location = TabGrpI.Location
		Panel202.Width = TabGrpI.Width
		Panel202.Height = TabGrpI.Height
		Panel202.Visible = True
	End Sub
	
	''' <summary>
	''' Writes the grouping tab back to Grund.ASet. It depends on GrpAnz being set by
	''' Read_GrpIndex_Feld first: with GrpAnz still 0, every stored field above 0 would be clamped
	''' to 1.
	''' </summary>
	Private Sub Save_GrpIndex()
		
		If Grund.ASet.f7_Field1 > GrpAnz Or Grund.ASet.f7_Field1 < 1 Then Grund.ASet.f7_Field1 = 1
		If Grund.ASet.f7_Field2 > GrpAnz Or Grund.ASet.f7_Field2 < 1 Then Grund.ASet.f7_Field2 = 1
		If Grund.ASet.f7_Field3 > GrpAnz Or Grund.ASet.f7_Field3 < 1 Then Grund.ASet.f7_Field3 = 1
		If Grund.ASet.f7_Field4 > GrpAnz Or Grund.ASet.f7_Field4 < 1 Then Grund.ASet.f7_Field4 = 1
		If Grund.ASet.f7_Field5 > GrpAnz Or Grund.ASet.f7_Field5 < 1 Then Grund.ASet.f7_Field5 = 1
		If Grund.ASet.f7_Field6 > GrpAnz Or Grund.ASet.f7_Field6 < 1 Then Grund.ASet.f7_Field6 = 1
		
		
		' The values in GrpFeld1..6 and GrpFeldArt1..6 replace the stored ones wherever they
		' differ. Whatever those fields hold at save time is what gets kept.
		If GrpFeld1 <> Grund.ASet.f7_Field1 Then Grund.ASet.f7_Field1 = GrpFeld1
		If GrpFeld2 <> Grund.ASet.f7_Field2 Then Grund.ASet.f7_Field2 = GrpFeld2
		If GrpFeld3 <> Grund.ASet.f7_Field3 Then Grund.ASet.f7_Field3 = GrpFeld3
		If GrpFeld4 <> Grund.ASet.f7_Field4 Then Grund.ASet.f7_Field4 = GrpFeld4
		If GrpFeld5 <> Grund.ASet.f7_Field5 Then Grund.ASet.f7_Field5 = GrpFeld5
		If GrpFeld6 <> Grund.ASet.f7_Field6 Then Grund.ASet.f7_Field6 = GrpFeld6
		
		If GrpFeldArt1 <> Grund.ASet.f7_FieldTyp1 Then Grund.ASet.f7_FieldTyp1 = GrpFeldArt1
		If GrpFeldArt2 <> Grund.ASet.f7_FieldTyp2 Then Grund.ASet.f7_FieldTyp2 = GrpFeldArt2
		If GrpFeldArt3 <> Grund.ASet.f7_FieldTyp3 Then Grund.ASet.f7_FieldTyp3 = GrpFeldArt3
		If GrpFeldArt4 <> Grund.ASet.f7_FieldTyp4 Then Grund.ASet.f7_FieldTyp4 = GrpFeldArt4
		If GrpFeldArt5 <> Grund.ASet.f7_FieldTyp5 Then Grund.ASet.f7_FieldTyp5 = GrpFeldArt5
		If GrpFeldArt6 <> Grund.ASet.f7_FieldTyp6 Then Grund.ASet.f7_FieldTyp6 = GrpFeldArt6
		
		If Grund.ASet.f7_chk_Col12 <> CheckCol12.Checked Then Grund.ASet.f7_chk_Col12 = CheckCol12.Checked
		If Grund.ASet.f7_chk_Col8 <> CheckCol8.Checked Then Grund.ASet.f7_chk_Col8 = CheckCol8.Checked
		If Grund.ASet.f7_chk_Col9 <> CheckCol9.Checked Then Grund.ASet.f7_chk_Col9 = CheckCol9.Checked
		If Grund.ASet.f7_chk_Col11 <> CheckCol11.Checked Then Grund.ASet.f7_chk_Col11 = CheckCol11.Checked
		
		If Grund.ASet.f7_chkFilter <> CheckFilter.Checked Then Grund.ASet.f7_chkFilter = CheckFilter.Checked
		If Grund.ASet.f7_chkFolUnder <> CheckFolUnder.Checked Then Grund.ASet.f7_chkFolUnder = CheckFolUnder.Checked
		If Grund.ASet.f7_Gitter <> CheckGitter.Checked Then Grund.ASet.f7_Gitter = CheckGitter.Checked
		
		If Grund.ASet.f7_SetDetail <> CheckSetDetail.Checked Then Grund.ASet.f7_SetDetail = CheckSetDetail.Checked
		If Grund.ASet.f7_FavView <> CheckFavView.Checked Then Grund.ASet.f7_FavView = CheckFavView.Checked
		
		
		' Writes the header flag as 2 or 0, the same encoding Read_GrpIndex reads back into
		' CheckHeader.
		Select Case CheckHeader.Checked
			Case True : Grund.ASet.f7_chkHeader = 2
			Case Else : Grund.ASet.f7_chkHeader = 0
		End Select
		
	End Sub
	
#End Region
	
	
	
End Class
