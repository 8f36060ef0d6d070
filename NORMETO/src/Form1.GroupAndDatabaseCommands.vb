' Handles the tree and database commands of the main form: deleting a group or moving it into the
' Papierkorb group, renaming the database, reloading the tree, switching between dark and light
' mode, taking a panel screenshot, printing the group list, moving the database folder, mirroring
' the layout, creating desktop and autostart shortcuts, and starting tree drag and drop. All of
' them work on the shared 1-based record array DATA(1..DataSumme) and on selection state such as
' TreeGRA, TreeGRP and DataIndex. After a change they rebuild the view in a fixed order:
' Data_Sort, Tree_Load, reselect a node, then refresh menus and status. Several methods use On
' Error Resume Next and then check Err.Number to decide whether to report a failure.
Imports System.IO
Imports System.Security.Cryptography
Imports NORMETO.Win32Api        '=== API Import in Flicker_API_Start und Flicker_API_ END
Imports System.Globalization  '  für CalendarWeek
Imports System.Math           'für ext Mathematic

Partial Public Class Form1
	Inherits System.Windows.Forms.Form


#Region "TREE_ GRP, REN , DEL , DLG , SortI , Trash_Delete , Dropdown"

	''' <summary>
	''' DeleteDirect forces permanent deletion even when the trash option is off. The group is taken
	''' from TreeGRA/TreeGRP, so the caller must set them first.
	''' </summary>
	Private Sub Intern_GRP_Delete(Optional DeleteDirect As Boolean = False)
		'----------------------------------------------------------------------------------
		'unter Win8 geht das Löschen einer Gruppe schief, wenn öfters Datensätze als TextBox hinzugefügt wurden
		'hier löscht er immer die Datensätze auf der linken Seite, texte aber übernimmt er ein wenig anders.
		'----------------------------------------------------------------------------------
		On Error Resume Next
		' Tui is shared by both branches as the record loop index.
		Dim Tui As Integer

		' Does nothing with write protection or when no group is selected.
		If Schreibschutz Then Exit Sub
		If TreeGRA = "" Then Exit Sub
		If TreeGRP = "" Then Exit Sub

		'--- Papierkorb offen ---
		If ASet.f7_chkTrashNO Or DeleteDirect Then
			If MSG_SHOW(Me, 3, 3, 4, "Möchten Sie wirklich die Gruppe " & ANF & TreeGRP & ANF & " mit dem kompletten Inhalt endgültig löschen?", "") = NEIN Then Exit Sub
			' The database keeps at least one record, so a group that holds every record stays,
			' and so do the favourites and safe slots naming its records.
			If DATA.Skip(1).Take(DataSumme).All(Function(d) d.GRA.StartsWith(TreeGRA)) Then Exit Sub
		End If

		Dim TreeSort As String
		' In the permanent branch TreeCounts counts the records that are kept; in the trash branch
		' it counts the records that are moved.
		Dim TreeCounts As Integer
		Dim TreeFirst As Integer
		TreeSort = ""
		TreeCounts = 0
		Status_SetInfo("Gruppe löschen ...", "")
		Cursor = Cursors.WaitCursor
		TreeWorks = True

		'--- Papierkorb offen ---
		If ASet.f7_chkTrashNO Or DeleteDirect Then
			Dim DataNew() As DDXX
			' Slot 0 of DataNew stays empty, so the new array keeps the 1-based layout of DATA.
			ReDim DataNew(TreeCounts)

			'--- color tColor array von color entfernen ---
			Dim tcdel As Integer
			Dim tcol_i As Integer
			Dim tcolNew() As RRRR
			' tcol_i starts at 0, so tcolNew begins with only the unused slot 0.
			ReDim tcolNew(tcol_i)
			Dim tcx As Integer
			Dim tca As Integer
			' Copies only those tColor entries whose iName equals no record's GRA & GRP; entries
			' that match a record are left out of tcolNew.
			For tcdel = 1 To tCOL
				tcx = 0
				For tca = 1 To DataSumme
					If DATA(tca).GRA & DATA(tca).GRP = tColor(tcdel).iName Then
						tcx = tca
						Exit For
					End If
				Next
				If tcx = 0 Then
					tcol_i += 1
					ReDim Preserve tcolNew(tcol_i)
					tcolNew(tcol_i) = tColor(tcdel)
				End If
			Next
			'---
			tCOL = tcol_i
			ReDim tColor(tCOL)
			' tColor and tCOL are replaced together, so tCOL again equals the last valid index.
			tColor = tcolNew
			'---

			Dim DB_Lnk As Integer = 0
			' Each record under TreeGRA (by string prefix, so subgroups too) is dropped from the
			' favourites and the Safe slots; all other records are copied into DataNew.
			For Tui = 1 To DataSumme
				If DATA(Tui).GRA.StartsWith(TreeGRA) Then
					If DATA(Tui).iLNK > 0 Then DB_Lnk += 1

					'--- Triff den Datensatz aus der Schublade löschen ---
					Fav_Trash(DATA(Tui).BEZ)

					'--- SafeBtn ---
					Dim x As Integer
					For x = 1 To sAnz
						If Safe(x).sLnk = DATA(Tui).BEZ Then
							Safe(x).sLnk = ""
						End If
					Next

				Else
					TreeCounts += 1
					ReDim Preserve DataNew(TreeCounts)
					DataNew(TreeCounts) = DATA(Tui)
				End If
				' MARK is cleared on every record visited, whether kept or removed.
				DATA(Tui).MARK = False
			Next

			'Änderung in der Datenbank?
			If TreeCounts < DataSumme And TreeCounts > 0 And Not (TreeCounts = DataSumme) Then
				' DataIndex is reset to 1 because the old index may point past the shortened
				' array.
				DataIndex = 1
				DataSumme = TreeCounts
				ReDim DATA(DataSumme)
				DATA = DataNew
				DataNew = Nothing

				'--- Datenbankverknüpfungen von Lnk auf Datei überprüfen ---
				If DB_Lnk > 0 Then
					' The link check runs only when a removed record had iLNK > 0.
					Database_CheckLnk()
				End If

			End If
		Else
			'--- Gruppe in den Papierkorb verschieben ---
			TreeSort = "Papierkorb\" & AddBackS(TreeGRP)
			For Tui = 1 To DataSumme
				If DATA(Tui).GRA.StartsWith(TreeGRA) Then
					TreeCounts += 1
					' Keeps the part of GRA that follows the TreeGRA prefix. A record whose GRA is
					' TreeGRA followed by "Alt\" becomes "Papierkorb\" & AddBackS(TreeGRP) &
					' "Alt\", so the subgroup structure survives inside the trash.
					DATA(Tui).GRA = "Papierkorb\" & AddBackS(TreeGRP) & DATA(Tui).GRA.Substring(TreeGRA.Length, DATA(Tui).GRA.Length - TreeGRA.Length)
					' The record is stamped with the current time as a 14-digit yyyyMMddHHmmss
					' string.
					DATA(Tui).DAT = Format(Now, "yyyyMMddHHmmss")
					DATA(Tui).ART = 47
					' DataIndex points to the first record moved, so the selection has a valid
					' record afterwards.
					If TreeFirst = 0 Then
						DataIndex = Tui
						TreeFirst = Tui
					End If

					'--- Triff den Datensatz aus der Schublade löschen ---
					Fav_Trash(DATA(Tui).BEZ)

				End If
			Next

		End If

		GrpEdit = True
		TreeWorks = False

		'postiv
		If TreeCounts > 0 Then
			Data_Sort()
			Tree_Load()
			GrpEdit = True
			If TreeSort <> "" Then
				' Under On Error Resume Next, a failed GetNode lookup makes the Expand and
				' EnsureVisible lines fail silently.
				TreeView1.SelectedNode = GetNode(TreeSort)
				TreeView1.SelectedNode.Expand()
				TreeView1.SelectedNode.EnsureVisible()
			Else
				TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
			End If

			Menu_Trash()
			Menu_Set()
			Status_Set()
		End If
		DataSave = True
		If ASet.f8_CalGeb Then
			ListCal_Load(False)
		End If
		' Closing Form99, setting it to Nothing and showing it again opens that window anew after
		' the data change.
		If Form99ON Then
			Form99.Close()
			Form99 = Nothing
			Form99.Show()
		End If

		Cursor = Cursors.Default
		On Error GoTo 0

	End Sub

	''' <summary>
	''' Ignores an empty name or the current name. Otherwise it stores the name, derives ROOTDB and
	''' ROOTBEZ from it, rebuilds the tree so the root node shows the new name, and updates the
	''' window title.
	''' </summary>
	Private Sub Intern_DB_Rename(LabelEdit As String)

		If LabelEdit = "" Then Exit Sub
		If LabelEdit = ASet.f1_NameBezDB Then Exit Sub

		ASet.f1_NameBezDB = LabelEdit
		ROOTDB = FileExactName(LabelEdit)
		ROOTBEZ = AddBackS(ROOTDB)
		Tree_Load()
		Form1_WindowTitle(WindowsTitleNormal)
		TreeView1.SelectedNode = TreeView1.Nodes.Item(0)

	End Sub

	''' <summary>
	''' Runs only with records loaded and no tree operation in progress (TreeWorks). It saves the
	''' selected node's path without the record part, rebuilds the tree and node colours, then
	''' selects that path again.
	''' </summary>
	Private Sub Intern_Refresh()
		On Error Resume Next
		If DataSumme > 0 And TreeWorks = False Then
			If TreeView1.SelectedNode IsNot Nothing Then

				Cursor = Cursors.WaitCursor
				Status_SetInfo("Einen Moment bitte ...", "")
				Status_PanelInfo("Datenbank neu laden", 0)
				Threading.Thread.Sleep(500)
				Cursor = Cursors.WaitCursor
				Dim GetNow As String = Tree_NoBez(TreeView1.SelectedNode.FullPath, False)
				'Panel1_ListSort kann man so nicht machen
				Split1.Visible = False
				Kurz.Visible = False
				If ASet.f8_CalGeb Then
					ListCal_Load(False)
				End If
				Tree_Load()
				'---
				Tree_NodeColor_Check()
				' If the saved path no longer exists, the following lines fail silently under On
				' Error Resume Next.
				TreeView1.SelectedNode = GetNode(GetNow)
				TreeView1.SelectedNode.EnsureVisible()
				If TreeView1.SelectedNode.IsExpanded = False Then TreeView1.SelectedNode.Expand()
				'---
				Status_PanelInfo_Off(0, False)
				Cursor = Cursors.Default
			End If
		End If
		Cursor = Cursors.Default
		On Error GoTo 0

	End Sub

	''' <summary>
	''' ModusMenu blocks a second switch while one is running and is cleared at the end on every
	''' path. TrueSetting lets the Select Case toggle f1_DarkMode between its two values.
	''' </summary>
	Private Sub Intern_Modus()
		Dim TrueSetting As Boolean = True
		On Error Resume Next
		If DataSumme > 0 And TreeWorks = False And ModusMenu = False Then
			ModusMenu = True
			If TreeView1.SelectedNode IsNot Nothing Then
				Cursor = Cursors.WaitCursor
				Status_PanelInfo("Modus umschalten ...", 0)
				Threading.Thread.Sleep(400)
				HeuteAniESC = True
				Dim Node As TreeNode
				Node = TreeView1.SelectedNode
				Dim LTAG As String
				' The ListGrpAll tag and DataIndex are saved before the colours and lists are
				' rebuilt, so the same list can be reloaded afterwards.
				LTAG = ListGrpAll.Tag.ToString
				Dim ListMod As Integer
				ListMod = DataIndex
				Dim GRPMOD As Boolean
				' A selected node tag of 10000 or more decides that the group list, not a single
				' record, is reloaded.
				If CInt(TreeView1.SelectedNode.Tag) >= 10000 Then GRPMOD = True

				' DataIndex 0 is replaced by 1 so ListFile_Load gets a valid record index.
				If ListMod = 0 Then ListMod = 1

				Split1.Visible = False
				PanelCal.Visible = False

				Kurz.Visible = False

				Dim X As Integer
				For X = 1 To DataSumme
					DATA(X).MARK = False
				Next
				'Panel1_ListSort kann man so nicht machen

				Select Case ASet.f1_DarkMode
					Case False
						ASet.f1_DarkMode = True
					Case TrueSetting
						ASet.f1_DarkMode = False
				End Select

				If ASet.f1_DarkMode Then
					'===> Dark Modus
					Menu_Modus.Text = "Hellen &Modus verwenden ..."
					Menu_Modus.Image = My.Resources.modus_d
					Menu_DayNight.ToolTipText = "Hellen Modus verwenden ..."
					Menu_DayNight.Image = My.Resources.modus_d

				Else
					'===> White Modus
					Menu_Modus.Text = "Dunklen &Modus verwenden ..."
					Menu_Modus.Image = My.Resources.modus_w
					Menu_DayNight.ToolTipText = "Dunklen Modus verwenden ..."
					Menu_DayNight.Image = My.Resources.modus_w
				End If

				' Colours, splitter, image list and calendar are all reapplied so every control
				' uses the new mode.
				Set_Color()
				PanelStart.Refresh()
				Set_SplitterColor_WhiteOrDark(1)
				DataBase_Imagelist()
				ListCal_Load(False)
				' The tag is emptied before the reload and then restored through
				' ListGrpAll_Load(LTAG).
				ListGrpAll.Tag = ""
				GrpEdit = True
				TreeView1.SelectedNode = Node
				TreeView1.SelectedNode.EnsureVisible()
				If GRPMOD Then
					ListGrpAll_Load(LTAG)
				Else
					ListFile_Load(ListMod, True)
				End If
				Status_PanelInfo_Off(0, False)
				HeuteAni_Start()

				If Form99ON Then
					Form99.Close()
					Form99 = Nothing
					Form99.Show()
				End If

				Cursor = Cursors.Default
			End If
		End If
		ModusMenu = False
		On Error GoTo 0
	End Sub

	''' <summary>
	''' Copies the visible pixels of oPanel from the form with BitBlt and offers to save them as
	''' JPEG, named after the current record.
	''' </summary>
	Private Sub Intern_ScreenShot_Panel(oPanel As Panel)
		On Error Resume Next
		' The overlays are hidden and the form is repainted, with pauses, before the copy so they
		' do not appear in the picture.
		SymbolBlatt.Visible = False
		Mark.Visible = False
		MarkBem.Visible = False

		Threading.Thread.Sleep(500)
		Me.Refresh()
		Threading.Thread.Sleep(500)
		Dim graphics1 As Graphics = Me.CreateGraphics()
		' One pixel is trimmed from each edge. A 400x300 panel at (10,20) with SymbolBlatt 25 high
		' gives a 398x298 copy taken from form point (11,46).
		Dim image1 As Bitmap = New Bitmap(oPanel.Width - 2, oPanel.Height - 2, graphics1)
		Dim memoryGraphics As Graphics = Graphics.FromImage(image1)
		Dim dc1 As IntPtr = graphics1.GetHdc
		Dim dc2 As IntPtr = memoryGraphics.GetHdc
		Win32Api.BitBlt(dc2, 0, 0, oPanel.Width - 2, oPanel.Height - 2, dc1, oPanel.Location.X + 1, oPanel.Location.Y + 1 + SymbolBlatt.Height, Win32Api.SRCCOPY)
		graphics1.ReleaseHdc(dc1)
		graphics1.Dispose()
		memoryGraphics.ReleaseHdc(dc2)
		memoryGraphics.Dispose()
		' SymbolBlatt returns according to its setting; Mark returns after saving.
		SymbolBlatt.Visible = ASet.f7_chkBlatt
		Me.Refresh()
		' Err.Number is checked because On Error Resume Next lets a failed capture continue
		' silently.
		If Err.Number = 0 Then
			If Directory.Exists(ASet.f1_ScreenFolder) = False Then
				' Falls back to the Windows picture folder when the last used screenshot folder no
				' longer exists.
				SaveDialog.InitialDirectory = WinFotoFolder
			Else
				SaveDialog.InitialDirectory = ASet.f1_ScreenFolder
			End If
			SaveDialog.FileName = DATA(DataIndex).BEZ & " - Screenshot.jpg"
			SaveDialog.Filter = "Screenshot (*.jpg)|*.jpg"
			SaveDialog.FilterIndex = 1
			SaveDialog.RestoreDirectory = True
			SaveDialog.Title = "Screenshot speichern ..."
			SaveDialog.ValidateNames = False
			If SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
				ASet.f1_ScreenFolder = AddBackS(FolderPathOnly(SaveDialog.FileName))
				' An existing file is deleted first, so Save always writes a new file.
				If File.Exists(SaveDialog.FileName) Then File.Delete(SaveDialog.FileName)
				image1.Save(SaveDialog.FileName, Imaging.ImageFormat.Jpeg)
				If Err.Number = 0 Then
					OpenDocument_Mark(SaveDialog.FileName)
				End If
			End If
		End If
		image1.Dispose()
		Mark.Visible = True
		If Err.Number > 0 Then MSG_SHOW(Me, 1, 3, 1, "Der Screenshot des Datenblatts " & ANF & DATA(DataIndex).BEZ & ANF & " konnte nicht erstellt werden.", "")
		On Error GoTo 0
	End Sub

	''' <summary>
	''' Marks exactly the records listed in ListGrpAll (item Tag holds the DATA index), then sets
	''' PrintListGrpAll and prints with mode 6.
	''' </summary>
	Private Sub Intern_PrintListGrpAll()

		Dim i As Integer
		For i = 1 To DataSumme
			DATA(i).MARK = False
		Next
		For i = 0 To ListGrpAll.Items.Count - 1
			DATA(CInt(ListGrpAll.Items(i).Tag)).MARK = True
		Next
		PrintListGrpAll = True
		Intern_Print(6)


	End Sub

	''' <summary>
	''' Not available in portable mode. Form71 returns the chosen folder in Form71Database and the
	''' confirmation in ANT71.
	''' </summary>
	Private Sub Intern_DataBaseFolder()

		If DataPortable Then Exit Sub
		Dim temp As String = DataFolder
		Form71Database = ""
		Form71.ShowDialog()
		Form71 = Nothing

		If ANT71 Then
			If temp <> Form71Database And Form71Database <> "" Then
				NetWork_END_LOCK()
				' The database is written before DataFolder changes, so it is saved into the old
				' folder.
				If DataSumme > 0 Then DataBase_Write6400(True)
				If Directory.Exists(Form71Database) = False Then
					Directory.CreateDirectory(Form71Database)
				End If

				DataFolder = Form71Database
				'---
				AutoStartRegistry_Save(OpenNextInstanz_Autostart_Save)
				'---
				Symbol.Visible = False
				SymbolBlatt.Visible = False
				PanelCal.Visible = False
				DMenu.Visible = False
				Menu_GRP.Visible = False
				PanelColor.Visible = False
				' Neustart and Database_NoSave are set before Me.Close, so the closing code sees
				' them and restarts.
				Database_NoSave = True
				Desktop_IconResource_INI()
				Menu_ON()
				Menu_Set()
				Status_Set()
				Kurz.Visible = False
				MSG_SHOW(Me, 1, 1, 1, "Der Datenbank-Ordner wurde korrekt " & ANF & DataFolder & ANF & " geändert." & vbCrLf & vbCrLf &
				 "Adress Little wird jetzt neu gestartet.", "")
				Neustart = True
				Me.Close()
			Else
				' An unchanged or empty folder only resets the status panel.
				Status_PanelInfo_STARTNULL()
			End If
		End If

	End Sub

	''' <summary>
	''' Mirrors the layout: f7_chkTreeRight sets right-to-left on the split container and swaps the
	''' alignment of the menu and Kurz toolbar items. NoTreeRight is true while this runs.
	''' </summary>
	Private Sub Intern_TreeRight()
		Dim TextWas As String = Text
		NoTreeRight = True
		' Only when isStart is true is the user shown a wait state with Split1 and the calendar
		' hidden; the title text is restored at the end.
		If isStart = True Then
			Text = "Adress Little - Ansicht horizontal spiegeln ..."
			Split1.Visible = False
			PanelCal.Visible = False
			Cursor = Cursors.WaitCursor
			Threading.Thread.Sleep(500)
		End If

		If ASet.f7_chkTreeRight Then
			'===> Treeview auf Rechte Seite
			Split1.RightToLeft = RightToLeft.Yes
			Split1.Panel1.RightToLeft = RightToLeft.No
			Split1.Panel2.RightToLeft = RightToLeft.No
			' The two search icons differ with the side; every Kurz item is given the alignment of
			' its side.
			Symbol.RightToLeft = RightToLeft.Yes
			SymbolBlatt.RightToLeft = RightToLeft.No
			PanelCal.Dock = DockStyle.Left

			'---
			MenuDatensatz.Alignment = ToolStripItemAlignment.Right
			MenuDatenbank.Alignment = ToolStripItemAlignment.Right
			MenuFav.Alignment = ToolStripItemAlignment.Left
			Menu_Cal.Alignment = ToolStripItemAlignment.Left
			Menu_GRP.Alignment = ToolStripItemAlignment.Right
			MenuExtras.Alignment = ToolStripItemAlignment.Right
			Menu_Aktuell.Alignment = ToolStripItemAlignment.Right
			Menu_Spende_Right.Alignment = ToolStripItemAlignment.Left
			Menu_DayNight.Alignment = ToolStripItemAlignment.Right
			KurzSep2.Alignment = ToolStripItemAlignment.Right
			KurzLupe.Image = My.Resources.search_16c
			KurzLupe.Alignment = ToolStripItemAlignment.Right
			KurzLupeLab.Alignment = ToolStripItemAlignment.Right
			KurzFind.Alignment = ToolStripItemAlignment.Right
			KurzSep1.Alignment = ToolStripItemAlignment.Right
			KurzNew.Alignment = ToolStripItemAlignment.Right
			KurzAll.Alignment = ToolStripItemAlignment.Right
			KurzOrt.Alignment = ToolStripItemAlignment.Right

		Else
			'===> Treeview auf Linke Seite
			Split1.RightToLeft = RightToLeft.No
			Split1.Panel1.RightToLeft = RightToLeft.No
			Split1.Panel2.RightToLeft = RightToLeft.No
			Symbol.RightToLeft = RightToLeft.No
			SymbolBlatt.RightToLeft = RightToLeft.No
			PanelCal.Dock = DockStyle.Right

			'---
			MenuDatensatz.Alignment = ToolStripItemAlignment.Left
			MenuDatenbank.Alignment = ToolStripItemAlignment.Left
			MenuFav.Alignment = ToolStripItemAlignment.Right
			Menu_Cal.Alignment = ToolStripItemAlignment.Right
			Menu_GRP.Alignment = ToolStripItemAlignment.Left
			MenuExtras.Alignment = ToolStripItemAlignment.Left
			Menu_Aktuell.Alignment = ToolStripItemAlignment.Left
			Menu_Spende_Right.Alignment = ToolStripItemAlignment.Right
			Menu_DayNight.Alignment = ToolStripItemAlignment.Left
			KurzSep2.Alignment = ToolStripItemAlignment.Left
			KurzSep1.Alignment = ToolStripItemAlignment.Left
			KurzLupe.Image = My.Resources.search_16b
			KurzLupe.Alignment = ToolStripItemAlignment.Left
			KurzLupeLab.Alignment = ToolStripItemAlignment.Left
			KurzFind.Alignment = ToolStripItemAlignment.Left
			KurzOrt.Alignment = ToolStripItemAlignment.Left
			KurzNew.Alignment = ToolStripItemAlignment.Left
			KurzAll.Alignment = ToolStripItemAlignment.Left
		End If
		NoTreeRight = False
		Text = TextWas
		If isStart = True Then
			Split1.Visible = True
			If isStart = True Then '<-- unnötig
				PanelCal.Visible = ASet.f7_CalView
			Else
				PanelCal.Visible = False
			End If
			Cursor = Cursors.Default
		End If

	End Sub

	''' <summary>
	''' LnkArt 0 creates a desktop shortcut for the current record, 1 the autostart shortcut, 2 a
	''' desktop shortcut that loads the database. Any error is reported once at the end.
	''' </summary>
	Private Sub Intern_LNK(LnkArt As Integer)
		Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name)
		On Error Resume Next
		Dim LabelEdit As String
		Dim DesktopDir As String
		Dim AC As String
		Dim TG As String
		Dim CHPHOTO_ID As String
		Dim DATVName As String

		Select Case LnkArt
			Case 0
				' ---
				' --- Datensatz
				' ---
				' Alte Symbole Löschen?

				If DataSumme <= 0 Then Exit Sub
				If DataIndex <= 0 Then Exit Sub
				Dim BEZNAME As String = DATA(DataIndex).BEZ

				DesktopDir = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))

				'--- LabelEdit ---
				LabelEdit = Replace(BEZNAME, ", ", " - ")
				' The shortcut name is the record name with ", " replaced by " - " and passed
				' through FileExactName.
				LabelEdit = FileExactName(LabelEdit) & ".lnk"

				' A new GUID file name gives each record shortcut its own icon file.
				CHPHOTO_ID = Guid.NewGuid.ToString() & ".ico"
				AC = AddBackS(My.Application.Info.DirectoryPath) & "adrlon.exe"
				'--- Ordner anlegen ---
				If Directory.Exists(IconFolder) = False Then Directory.CreateDirectory(IconFolder)

				'--- Lösche mal das Bild ---
				If File.Exists(IconFolder & CHPHOTO_ID) Then File.Delete(IconFolder & CHPHOTO_ID)

				'--- Bild Datei? Nein = normeto_lnk48 ---
				Dim img As System.Drawing.Image
				Dim imgStream As System.IO.MemoryStream = Nothing

				' Uses the record photo if there is one, otherwise a built-in 48 px image.
				If DATA(DataIndex).FotoBytes IsNot Nothing Then
					'--- Ja ---
					imgStream = New System.IO.MemoryStream(DATA(DataIndex).FotoBytes)
					img = System.Drawing.Image.FromStream(imgStream)
				Else
					img = My.Resources.normeto_lnk48
				End If

				'--- Panel (ist immer quadrat) ---
				'--- Bild (wird mit Quadraten verglichen, ist aber keine) ---

				Dim iWidth As Integer = 48
				Dim iHeigth As Integer = 48

				Dim oWidth As Integer = img.Width
				Dim oHeigth As Integer = img.Height

				Dim RatioPanel As Single = iWidth / iHeigth
				Dim RatioPic As Single = oWidth / oHeigth

				' Both branches scale the same way, so small images are enlarged as well to fill
				' the 48x48 box. A 96x64 image (ratio 1.5) becomes 48x32; a 60x120 image (ratio
				' 0.5) becomes 24x48.
				If oWidth <= iWidth Or oHeigth <= iHeigth Then
					If RatioPic <= RatioPanel Then
						'senkrecht
						oWidth = oWidth / (oHeigth / iHeigth)
						oHeigth = iHeigth
					Else
						'waagerecht
						oHeigth = oHeigth / (oWidth / iWidth)
						oWidth = iWidth
					End If

				Else

					If RatioPic <= RatioPanel Then
						'senkrecht
						oWidth = oWidth / (oHeigth / iHeigth)
						oHeigth = iHeigth
					Else
						'waagerecht
						oHeigth = oHeigth / (oWidth / iWidth)
						oWidth = iWidth
					End If
				End If

				Dim icon20 As Bitmap = My.Resources.normeto_lnk20

				Dim newBMP As New Bitmap(iWidth, iHeigth)

				Using g = Graphics.FromImage(newBMP)
					If ASet.f1_DarkMode Then
						g.Clear(Color.FromArgb(110, 110, 100))
					Else
						g.Clear(Color.WhiteSmoke)
					End If
					g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

					' The image is centred horizontally and aligned to the top: 24x48 is drawn at
					' x = 24 - 12 = 12.
					g.DrawImage(img, New Rectangle((iWidth / 2) - (oWidth / 2), 0, oWidth, oHeigth))
					'---
					If DATA(DataIndex).FotoBytes IsNot Nothing Then
						' The small badge goes to the bottom-right corner, and only for photo
						' icons.
						g.DrawImage(icon20, New Rectangle(iWidth - icon20.Width, iHeigth - icon20.Height, icon20.Width, icon20.Height))
					End If
				End Using
				IconLnk.ConvertPNGtoICO(newBMP, IconFolder & CHPHOTO_ID)
				If newBMP IsNot Nothing Then newBMP.Dispose()
				If icon20 IsNot Nothing Then icon20.Dispose()
				If img IsNot Nothing Then img.Dispose()
				If imgStream IsNot Nothing Then imgStream.Dispose()

				If Err.Number = 0 Then
					' The shortcut starts adrlon.exe from the program folder with the quoted
					' record name as its argument.
					CreateShortcut(DesktopDir & LabelEdit, ANF & AC & ANF, CHPHOTO_ID, ANF & BEZNAME & ANF, "Adress Little Verknüpfung", AddBackS(My.Application.Info.DirectoryPath))
					If File.Exists(DesktopDir & LabelEdit) Then
						File.SetAttributes(DesktopDir & LabelEdit, FileAttributes.Archive)
					End If

				Else
					' If the icon step failed, the icon file is removed and no shortcut is
					' created.
					If File.Exists(IconFolder & CHPHOTO_ID) Then
						File.Delete(IconFolder & CHPHOTO_ID)
					End If
				End If

				If Err.Number = 0 And ASet.f7_chkNoInfo = False Then MSG_SHOW(Me, 1, 1, 1, "Die angeforderte Verknüpfung wurde korrekt auf Ihrem Desktop angelegt.", "")

			Case 1
				' ---
				' --- Autostart Lnk
				' ---
				If DataPortable = True Then Exit Sub '---> Kann beendet werden.
				'--- LabelEdit ---
				LabelEdit = WinStartup_AutoStartLnk

				' The autostart shortcut points to the running program, found through ExeFolder
				' and ExeFile.
				AC = ExeFolder & ExeFile

				CreateShortcut(LabelEdit, ANF & AC & ANF, "", "", "Adress Little Autostart", AddBackS(My.Application.Info.DirectoryPath))

			Case 2
				' ---
				' --- Datenbank Datei
				' ---
				' Alte Symbole Löschen?
				If ASet.f1_NameBezDB = "" Then
					' The shortcut is named after the database title, otherwise after the data
					' folder name, with "Unbekannt" as the last fallback.
					DATVName = FolderPathOnlyName(DataFolder)
				Else
					DATVName = ASet.f1_NameBezDB
				End If

				If DATVName = "" Then DATVName = "Unbekannt"
				DesktopDir = AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))

				'--- LabelEdit ---
				LabelEdit = DATVName & ".lnk"

				If File.Exists(DesktopDir & LabelEdit) Then File.Delete(DesktopDir & LabelEdit)

				AC = DataFolder & DataFile

				' For the standard layout, for example C:\Daten\adb\normeto.adbx, the shortcut
				' targets C:\Daten\adrlon.exe, but only if that file exists. Otherwise it targets
				' the database file directly.
				If AC.Contains("\adb\normeto.adbx") Then
					TG = AC.Replace("\adb\normeto.adbx", "\adrlon.exe")
					If File.Exists(TG) Then CreateShortcut(DesktopDir & LabelEdit, ANF & TG & ANF, "", "", "Adress Little Datenbank laden", AddBackS(DataFolder))
				Else
					CreateShortcut(DesktopDir & LabelEdit, ANF & AC & ANF, "", "", "Adress Little Datenbank laden", AddBackS(DataFolder))
				End If

		End Select
		If Err.Number > 0 Then MSG_SHOW(Me, 1, 3, 1, "Die angeforderte Verknüpfung könnte nicht angelegt werden.", "")
		On Error GoTo 0

	End Sub


#End Region

#Region "TREE Drag und Drop von Elementen "
	''' <summary>
	''' Starts a drag only with the left button, without write protection, with drag and drop
	''' enabled and no drag already running. It uses TreeDragNode, which is set outside this method.
	''' </summary>
	Private Sub TreeView1_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles TreeView1.ItemDrag
		On Error Resume Next

		'--- Left oder Right? ---
		If e.Button = MouseButtons.Left Then

			If Not Schreibschutz And ASet.f7_chkDragDrop And Not TreeDragIsRun Then

				TreeView1.SelectedNode = TreeDragNode

				If TreeDragNode IsNot Nothing Then
					' DataWhat 1 drags a group node and stores its name, path and parent. DataWhat
					' 2 drags a record whose DATA index is in the node tag.
					Select Case DataWhat
						Case 1
							' ---
							' --- TreeView Order
							' ---
							If TreeGRP <> "Papierkorb" Then
								GrpEdit = True
								DataWhat = 1
								DataIndex = 0

								TreeGRP = TreeDragNode.Text
								TreeGRA = Tree_NoBez(TreeDragNode.FullPath, False)
								TreePAR = AddBackS(TreeDragNode.Parent.Text)

								ASet.f1_DataTree = TreeGRA

								DoDragDrop(TreeDragNode, DragDropEffects.Move)
							End If

						Case 2
							' ---
							' --- ListView Item
							' ---
							GrpEdit = True
							DataWhat = 2
							DataIndex = CInt(TreeDragNode.Tag)

							TreeGRP = DATA(DataIndex).GRP
							TreeGRA = DATA(DataIndex).GRA
							TreePAR = ""

							ASet.f1_DataTree = TreeGRA

							DoDragDrop(TreeDragNode, DragDropEffects.Move)
					End Select
				End If
			Else
				'--- Kein verschieben möglich, auf None setzen ---
				DoDragDrop(e.Item, DragDropEffects.None)
			End If
		End If
		On Error GoTo 0

	End Sub

	''' <summary>
	''' Accepts only TreeNode data, under the same conditions that allow the drag to start.
	''' </summary>
	Private Sub TreeView1_DragEnter(sender As Object, e As DragEventArgs) Handles TreeView1.DragEnter
		If Not Schreibschutz And ASet.f7_chkDragDrop And Not TreeDragIsRun Then
			If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = True Then
				e.Effect = DragDropEffects.Move
			Else
				e.Effect = DragDropEffects.None
			End If
		Else
			e.Effect = DragDropEffects.None
		End If
	End Sub
#End Region

End Class
