Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.KurzV.ToolTipText = "Taste V"
        Me.KurzV.Visible = False
        Me.KurzW.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzW.Image = CType(resources.GetObject("KurzW.Image"), System.Drawing.Image)
        Me.KurzW.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzW.Name = "KurzW"
        Me.KurzW.Size = New System.Drawing.Size(23, 22)
        Me.KurzW.Text = "W"
        Me.KurzW.ToolTipText = "Taste W"
        Me.KurzW.Visible = False
        Me.KurzX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzX.Image = CType(resources.GetObject("KurzX.Image"), System.Drawing.Image)
        Me.KurzX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzX.Name = "KurzX"
        Me.KurzX.Size = New System.Drawing.Size(23, 22)
        Me.KurzX.Text = "X"
        Me.KurzX.ToolTipText = "Taste X"
        Me.KurzX.Visible = False
        Me.KurzY.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzY.Image = CType(resources.GetObject("KurzY.Image"), System.Drawing.Image)
        Me.KurzY.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzY.Name = "KurzY"
        Me.KurzY.Size = New System.Drawing.Size(23, 22)
        Me.KurzY.Text = "Y"
        Me.KurzY.ToolTipText = "Taste Y"
        Me.KurzY.Visible = False
        Me.KurzZ.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzZ.Image = CType(resources.GetObject("KurzZ.Image"), System.Drawing.Image)
        Me.KurzZ.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzZ.Name = "KurzZ"
        Me.KurzZ.Size = New System.Drawing.Size(23, 22)
        Me.KurzZ.Text = "Z"
        Me.KurzZ.ToolTipText = "Taste Z"
        Me.KurzZ.Visible = False
        Me.KurzAE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzAE.Image = CType(resources.GetObject("KurzAE.Image"), System.Drawing.Image)
        Me.KurzAE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzAE.Name = "KurzAE"
        Me.KurzAE.Size = New System.Drawing.Size(23, 22)
        Me.KurzAE.Text = "Ä"
        Me.KurzAE.ToolTipText = "Taste Ä"
        Me.KurzAE.Visible = False
        Me.KurzOE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzOE.Image = CType(resources.GetObject("KurzOE.Image"), System.Drawing.Image)
        Me.KurzOE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzOE.Name = "KurzOE"
        Me.KurzOE.Size = New System.Drawing.Size(23, 22)
        Me.KurzOE.Text = "Ö"
        Me.KurzOE.ToolTipText = "Taste Ö"
        Me.KurzOE.Visible = False
        Me.KurzUE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.KurzUE.Image = CType(resources.GetObject("KurzUE.Image"), System.Drawing.Image)
        Me.KurzUE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.KurzUE.Name = "KurzUE"
        Me.KurzUE.Size = New System.Drawing.Size(23, 22)
        Me.KurzUE.Text = "Ü"
        Me.KurzUE.ToolTipText = "Taste Ü"
        Me.KurzUE.Visible = False
        '
        'DMenu
        '
        Me.DMenu.AutoSize = False
        Me.DMenu.BackColor = System.Drawing.Color.White
        Me.DMenu.Enabled = False
        Me.DMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDatensatz, Me.Menu_GRP, Me.MenuDatenbank, Me.MenuExtras, Me.Menu_Cal, Me.Menu_Login_Top, Me.Menu_Spende_Right, Me.MenuFav, Me.Menu_Aktuell, Me.Menu_DayNight, Me.ToolStripMenuItem1})
        Me.DMenu.Location = New System.Drawing.Point(0, 0)
        Me.DMenu.Name = "DMenu"
        Me.DMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.DMenu.ShowItemToolTips = True
        Me.DMenu.Size = New System.Drawing.Size(984, 24)
        Me.DMenu.TabIndex = 7
        Me.DMenu.Text = "MenuStrip1"
        '
        'MenuDatensatz
        '
        Me.MenuDatensatz.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuDatensatz.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_New, Me.Menu_Copy, Me.MenuSep1, Me.Menu_Edit, Me.MenuSep2, Me.Menu_CopyZ, Me.MenuSep3, Me.Menu_Rename, Me.Menu_Move, Me.MenuSep4, Me.Menu_Delete, Me.Menu_SepID, Me.Menu_BackID, Me.Menu_NextID, Me.Menu_SepID2, Me.Menu_Details, Me.Menu_Ordner, Me.Menu_Google, Me.MenuSep8, Me.Menu_Close})
        Me.MenuDatensatz.Name = "MenuDatensatz"
        Me.MenuDatensatz.Size = New System.Drawing.Size(70, 20)
        Me.MenuDatensatz.Text = "&Datensatz"
        Me.MenuDatensatz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Menu_New
        '
        Me.Menu_New.Image = CType(resources.GetObject("Menu_New.Image"), System.Drawing.Image)
        Me.Menu_New.Name = "Menu_New"
        Me.Menu_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.Menu_New.Size = New System.Drawing.Size(253, 22)
        Me.Menu_New.Text = "&Neu erstellen"
        '
        'Menu_Copy
        '
        Me.Menu_Copy.Name = "Menu_Copy"
        Me.Menu_Copy.Size = New System.Drawing.Size(253, 22)
        Me.Menu_Copy.Text = "Kopie ers&tellen"
        '
        'MenuSep1
        '
        Me.MenuSep1.Name = "MenuSep1"
        Me.MenuSep1.Size = New System.Drawing.Size(250, 6)
        '
        'Menu_Edit
        '
        Me.Menu_Edit.Image = CType(resources.GetObject("Menu_Edit.Image"), System.Drawing.Image)
        Me.Menu_Edit.Name = "Menu_Edit"
        Me.Menu_Edit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.Menu_Edit.Size = New System.Drawing.Size(253, 22)
        Me.Menu_Edit.Text = "&Bearbeiten"
        '
        'MenuSep2
        '
        Me.MenuSep2.Name = "MenuSep2"
        Me.MenuSep2.Size = New System.Drawing.Size(250, 6)
        '
        'Menu_CopyZ
        '
        Me.Menu_CopyZ.Image = My.Resources.Resources.copy_text_16
        Me.Menu_CopyZ.Name = "Menu_CopyZ"
        Me.Menu_CopyZ.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.Menu_CopyZ.Size = New System.Drawing.Size(253, 22)
        Me.Menu_CopyZ.Text = "Kompletten Text &kopieren"
        '
        'MenuSep3
        '
        Me.MenuSep3.Name = "MenuSep3"
        Me.MenuSep3.Size = New System.Drawing.Size(250, 6)
        '
        'Menu_Rename
        '
        Me.Menu_Rename.Image = My.Resources.Resources.rename
        Me.Menu_Rename.Name = "Menu_Rename"
        Me.Menu_Rename.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.Menu_Rename.Size = New System.Drawing.Size(253, 22)
        Me.Menu_Rename.Text = "U&mbenennen"
        '
        'Menu_Move
        '
        Me.Menu_Move.Image = CType(resources.GetObject("Menu_Move.Image"), System.Drawing.Image)
        Me.Menu_Move.Name = "Menu_Move"
        Me.Menu_Move.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.Menu_Move.Size = New System.Drawing.Size(253, 22)
        Me.Menu_Move.Text = "&Verschieben"
        '
        'MenuSep4
        '
        Me.MenuSep4.Name = "MenuSep4"
        Me.MenuSep4.Size = New System.Drawing.Size(250, 6)
        '
        'Menu_Delete
        '
        Me.Menu_Delete.Image = CType(resources.GetObject("Menu_Delete.Image"), System.Drawing.Image)
        Me.Menu_Delete.Name = "Menu_Delete"
        Me.Menu_Delete.Size = New System.Drawing.Size(253, 22)
        Me.Menu_Delete.Text = "&Löschen"
        '
        'Menu_SepID
        '
        Me.Menu_SepID.Name = "Menu_SepID"
        Me.Menu_SepID.Size = New System.Drawing.Size(250, 6)
        '
        'Menu_BackID
        '
        Me.Menu_BackID.Image = CType(resources.GetObject("Menu_BackID.Image"), System.Drawing.Image)
        Me.Menu_BackID.Name = "Menu_BackID"
        Me.Menu_BackID.ShortcutKeyDisplayString = "Strg+Links"
        Me.Menu_BackID.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.Menu_BackID.Size = New System.Drawing.Size(253, 22)
        Me.Menu_BackID.Text = "Vor&heriger"
        '
        'Menu_NextID
        '
        Me.Menu_NextID.Image = CType(resources.GetObject("Menu_NextID.Image"), System.Drawing.Image)
        Me.Menu_NextID.Name = "Menu_NextID"
        Me.Menu_NextID.ShortcutKeyDisplayString = "Strg+Rechts"
        Me.Menu_NextID.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.Menu_NextID.Size = New System.Drawing.Size(253, 22)
        Me.Menu_NextID.Text = "N&ächster"
        '
        'Menu_SepID2
        '
        Me.Menu_SepID2.Name = "Menu_SepID2"
        Me.Menu_SepID2.Size = New System.Drawing.Size(250, 6)
        '
        'Menu_Details
        '
        Me.Menu_Details.Name = "Menu_Details"
        Me.Menu_Details.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.Menu_Details.Size = New System.Drawing.Size(253, 22)
        Me.Menu_Details.Text = "Details anze&igen"
        '
        'Menu_Ordner
        '
        Me.Menu_Ordner.Image = CType(resources.GetObject("Menu_Ordner.Image"), System.Drawing.Image)
        Me.Menu_Ordner.Name = "Menu_Ordner"
        Me.Menu_Ordner.Size = New System.Drawing.Size(253, 22)
        Me.Menu_Ordner.Text = "&Ordner öffnen"
        '
        'Menu_Google
        '
        Me.Menu_Google.Image = CType(resources.GetObject("Menu_Google.Image"), System.Drawing.Image)
        Me.Menu_Google.Name = "Menu_Google"
        Me.Menu_Google.Size = New System.Drawing.Size(253, 22)
        Me.Menu_Google.Text = "K&arte anzeigen"
        '
        'MenuSep8
        '
        Me.MenuSep8.Name = "MenuSep8"
        Me.MenuSep8.Size = New System.Drawing.Size(250, 6)
        '
        'Menu_Close
        '
        Me.Menu_Close.Name = "Menu_Close"
        Me.Menu_Close.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.Menu_Close.Size = New System.Drawing.Size(253, 22)
        Me.Menu_Close.Text = "Prog&ramm beenden"
        '
        'Menu_GRP
        '
        Me.Menu_GRP.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Menu_GRP.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_GRP_New, Me.Menu_GRP_Rename, Me.Menu_GRP_Move, Me.Menu_GRP_Print, Me.Menu_GRP_DeleteSep, Me.Menu_GRP_Delete})
        Me.Menu_GRP.Name = "Menu_GRP"
        Me.Menu_GRP.Size = New System.Drawing.Size(58, 20)
        Me.Menu_GRP.Text = "&Gruppe"
        '
        'Menu_GRP_New
        '
        Me.Menu_GRP_New.Image = My.Resources.Resources.file_new_grey
        Me.Menu_GRP_New.Name = "Menu_GRP_New"
        Me.Menu_GRP_New.Size = New System.Drawing.Size(146, 22)
        Me.Menu_GRP_New.Text = "&Erstellen"
        '
        'Menu_GRP_Rename
        '
        Me.Menu_GRP_Rename.Image = My.Resources.Resources.rename
        Me.Menu_GRP_Rename.Name = "Menu_GRP_Rename"
        Me.Menu_GRP_Rename.Size = New System.Drawing.Size(146, 22)
        Me.Menu_GRP_Rename.Text = "&Umbenennen"
        '
        'Menu_GRP_Move
        '
        Me.Menu_GRP_Move.Image = My.Resources.Resources.file_move
        Me.Menu_GRP_Move.Name = "Menu_GRP_Move"
        Me.Menu_GRP_Move.Size = New System.Drawing.Size(146, 22)
        Me.Menu_GRP_Move.Text = "&Verschieben"
        '
        'Menu_GRP_Print
        '
        Me.Menu_GRP_Print.Image = My.Resources.Resources.print_16_white
        Me.Menu_GRP_Print.Name = "Menu_GRP_Print"
        Me.Menu_GRP_Print.Size = New System.Drawing.Size(146, 22)
        Me.Menu_GRP_Print.Text = "&Drucken"
        '
        'Menu_GRP_DeleteSep
        '
        Me.Menu_GRP_DeleteSep.Name = "Menu_GRP_DeleteSep"
        Me.Menu_GRP_DeleteSep.Size = New System.Drawing.Size(143, 6)
        '
        'Menu_GRP_Delete
        '
        Me.Menu_GRP_Delete.Image = My.Resources.Resources.delete_16
        Me.Menu_GRP_Delete.Name = "Menu_GRP_Delete"
        Me.Menu_GRP_Delete.Size = New System.Drawing.Size(146, 22)
        Me.Menu_GRP_Delete.Text = "&Löschen"
        '
        'MenuDatenbank
        '
        Me.MenuDatenbank.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Open, Me.Menu_Save, Me.Menu_Refresh, Me.Menu_Settings, Me.Menu_Replace, Me.MenuSep10, Me.Menu_Print, Me.Menu_DetailsDB, Me.Menu_LNK, Me.MenuSep13, Me.Menu_Export, Me.Menu_Import, Me.MenuSep32, Me.Menu_Wartung, Me.Menu_Backup, Me.MenuSep16, Me.Menu_GeburtShow, Me.Menu_Geburt, Me.MenuSep17, Me.Menu_Empty})
        Me.MenuDatenbank.Name = "MenuDatenbank"
        Me.MenuDatenbank.Size = New System.Drawing.Size(76, 20)
        Me.MenuDatenbank.Text = "Daten&bank"
        Me.MenuDatenbank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Menu_Open
        '
        Me.Menu_Open.Image = My.Resources.Resources.folder_db1
        Me.Menu_Open.Name = "Menu_Open"
        Me.Menu_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Menu_Open.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Open.Text = "&Öffnen"
        '
        'Menu_Save
        '
        Me.Menu_Save.Image = CType(resources.GetObject("Menu_Save.Image"), System.Drawing.Image)
        Me.Menu_Save.Name = "Menu_Save"
        Me.Menu_Save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Menu_Save.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Save.Text = "&Speichern"
        '
        'Menu_Refresh
        '
        Me.Menu_Refresh.Image = My.Resources.Resources.refresh_16
        Me.Menu_Refresh.Name = "Menu_Refresh"
        Me.Menu_Refresh.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.Menu_Refresh.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Refresh.Text = "&Neu laden"
        '
        'Menu_Settings
        '
        Me.Menu_Settings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_NormetoSetEdit, Me.Menu_NormetoSep1, Me.Menu_NormetoSetOpen, Me.Menu_NormetoSetSave, Me.Menu_NormetoSep2, Me.Menu_NormetoRefresh})
        Me.Menu_Settings.Image = My.Resources.Resources.editopt_16w
        Me.Menu_Settings.Name = "Menu_Settings"
        Me.Menu_Settings.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Settings.Text = "&Optionen"
        '
        'Menu_NormetoSetEdit
        '
        Me.Menu_NormetoSetEdit.Name = "Menu_NormetoSetEdit"
        Me.Menu_NormetoSetEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Menu_NormetoSetEdit.Size = New System.Drawing.Size(180, 22)
        Me.Menu_NormetoSetEdit.Text = "&Ändern"
        '
        'Menu_NormetoSep1
        '
        Me.Menu_NormetoSep1.Name = "Menu_NormetoSep1"
        Me.Menu_NormetoSep1.Size = New System.Drawing.Size(177, 6)
        '
        'Menu_NormetoSetOpen
        '
        Me.Menu_NormetoSetOpen.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu_NormetoSetOpen.Name = "Menu_NormetoSetOpen"
        Me.Menu_NormetoSetOpen.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.Menu_NormetoSetOpen.Size = New System.Drawing.Size(180, 22)
        Me.Menu_NormetoSetOpen.Text = "&Öffnen"
        '
        'Menu_NormetoSetSave
        '
        Me.Menu_NormetoSetSave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu_NormetoSetSave.Name = "Menu_NormetoSetSave"
        Me.Menu_NormetoSetSave.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.Menu_NormetoSetSave.Size = New System.Drawing.Size(180, 22)
        Me.Menu_NormetoSetSave.Text = "&Speichern"
        '
        'Menu_NormetoSep2
        '
        Me.Menu_NormetoSep2.Name = "Menu_NormetoSep2"
        Me.Menu_NormetoSep2.Size = New System.Drawing.Size(177, 6)
        '
        'Menu_NormetoRefresh
        '
        Me.Menu_NormetoRefresh.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu_NormetoRefresh.Name = "Menu_NormetoRefresh"
        Me.Menu_NormetoRefresh.Size = New System.Drawing.Size(180, 22)
        Me.Menu_NormetoRefresh.Text = "&Zurücksetzen"
        '
        'Menu_Replace
        '
        Me.Menu_Replace.Image = My.Resources.Resources.searchreplace_16
        Me.Menu_Replace.Name = "Menu_Replace"
        Me.Menu_Replace.ShortcutKeyDisplayString = "F2"
        Me.Menu_Replace.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Replace.Text = "Suchen und &Ersetzen"
        '
        'MenuSep10
        '
        Me.MenuSep10.Name = "MenuSep10"
        Me.MenuSep10.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Print
        '
        Me.Menu_Print.Image = CType(resources.GetObject("Menu_Print.Image"), System.Drawing.Image)
        Me.Menu_Print.Name = "Menu_Print"
        Me.Menu_Print.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.Menu_Print.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Print.Text = "&Drucken"
        '
        'Menu_DetailsDB
        '
        Me.Menu_DetailsDB.Name = "Menu_DetailsDB"
        Me.Menu_DetailsDB.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.Menu_DetailsDB.Size = New System.Drawing.Size(282, 22)
        Me.Menu_DetailsDB.Text = "Details an&zeigen"
        '
        'Menu_LNK
        '
        Me.Menu_LNK.Image = My.Resources.Resources.grp_lnk_16k
        Me.Menu_LNK.Name = "Menu_LNK"
        Me.Menu_LNK.Size = New System.Drawing.Size(282, 22)
        Me.Menu_LNK.Text = "Verknü&pfung auf dem Desktop erstellen"
        Me.Menu_LNK.Visible = False
        '
        'MenuSep13
        '
        Me.MenuSep13.Name = "MenuSep13"
        Me.MenuSep13.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Export
        '
        Me.Menu_Export.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_ExportAd3, Me.Menu_ExportCsv, Me.Menu_ExportVcf, Me.ToolStripSeparator3, Me.Menu_ExportImage})
        Me.Menu_Export.Image = CType(resources.GetObject("Menu_Export.Image"), System.Drawing.Image)
        Me.Menu_Export.Name = "Menu_Export"
        Me.Menu_Export.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Export.Text = "E&xportieren"
        '
        'Menu_ExportAd3
        '
        Me.Menu_ExportAd3.Image = CType(resources.GetObject("Menu_ExportAd3.Image"), System.Drawing.Image)
        Me.Menu_ExportAd3.Name = "Menu_ExportAd3"
        Me.Menu_ExportAd3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Menu_ExportAd3.Size = New System.Drawing.Size(213, 22)
        Me.Menu_ExportAd3.Text = "&Datensätze (*.alrx)"
        '
        'Menu_ExportCsv
        '
        Me.Menu_ExportCsv.Name = "Menu_ExportCsv"
        Me.Menu_ExportCsv.Size = New System.Drawing.Size(213, 22)
        Me.Menu_ExportCsv.Text = "&Text (*.csv) für Excel etc."
        '
        'Menu_ExportVcf
        '
        Me.Menu_ExportVcf.Name = "Menu_ExportVcf"
        Me.Menu_ExportVcf.Size = New System.Drawing.Size(213, 22)
        Me.Menu_ExportVcf.Text = "&VCard mit Foto (*.vcf)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(210, 6)
        '
        'Menu_ExportImage
        '
        Me.Menu_ExportImage.Image = CType(resources.GetObject("Menu_ExportImage.Image"), System.Drawing.Image)
        Me.Menu_ExportImage.Name = "Menu_ExportImage"
        Me.Menu_ExportImage.Size = New System.Drawing.Size(213, 22)
        Me.Menu_ExportImage.Text = "&Alle Fotos der Datenbank"
        '
        'Menu_Import
        '
        Me.Menu_Import.Image = My.Resources.Resources.file_imp
        Me.Menu_Import.Name = "Menu_Import"
        Me.Menu_Import.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.Menu_Import.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Import.Text = "&Importieren"
        '
        'MenuSep32
        '
        Me.MenuSep32.Name = "MenuSep32"
        Me.MenuSep32.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Wartung
        '
        Me.Menu_Wartung.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_EditDatabaseFolder, Me.Menu_Restore, Me.Menu_Portable})
        Me.Menu_Wartung.Image = My.Resources.Resources.filex
        Me.Menu_Wartung.Name = "Menu_Wartung"
        Me.Menu_Wartung.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Wartung.Text = "&Weitere Funktionen"
        '
        'Menu_EditDatabaseFolder
        '
        Me.Menu_EditDatabaseFolder.Image = CType(resources.GetObject("Menu_EditDatabaseFolder.Image"), System.Drawing.Image)
        Me.Menu_EditDatabaseFolder.Name = "Menu_EditDatabaseFolder"
        Me.Menu_EditDatabaseFolder.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.Menu_EditDatabaseFolder.Size = New System.Drawing.Size(255, 22)
        Me.Menu_EditDatabaseFolder.Text = "Datenbank - &Ordner festlegen"
        '
        'Menu_Restore
        '
        Me.Menu_Restore.Image = My.Resources.Resources.restore1_16b
        Me.Menu_Restore.Name = "Menu_Restore"
        Me.Menu_Restore.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.Menu_Restore.Size = New System.Drawing.Size(255, 22)
        Me.Menu_Restore.Text = "&Backup wiederherstellen"
        '
        'Menu_Portable
        '
        Me.Menu_Portable.Image = My.Resources.Resources.adrlp_016
        Me.Menu_Portable.Name = "Menu_Portable"
        Me.Menu_Portable.Size = New System.Drawing.Size(255, 22)
        Me.Menu_Portable.Text = "&Portable Version erstellen"
        '
        'Menu_Backup
        '
        Me.Menu_Backup.Image = My.Resources.Resources.folder_bkp
        Me.Menu_Backup.Name = "Menu_Backup"
        Me.Menu_Backup.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.Menu_Backup.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Backup.Text = "&Backup erstellen"
        '
        'MenuSep16
        '
        Me.MenuSep16.Name = "MenuSep16"
        Me.MenuSep16.Size = New System.Drawing.Size(279, 6)
        Me.MenuSep16.Visible = False
        '
        'Menu_GeburtShow
        '
        Me.Menu_GeburtShow.Name = "Menu_GeburtShow"
        Me.Menu_GeburtShow.Size = New System.Drawing.Size(282, 22)
        Me.Menu_GeburtShow.Text = "Alle Geburts&tage anzeigen"
        '
        'Menu_Geburt
        '
        Me.Menu_Geburt.Image = My.Resources.Resources.clock_16
        Me.Menu_Geburt.Name = "Menu_Geburt"
        Me.Menu_Geburt.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.Menu_Geburt.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Geburt.Text = "&Geburtstage prüfen"
        '
        'MenuSep17
        '
        Me.MenuSep17.Name = "MenuSep17"
        Me.MenuSep17.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Empty
        '
        Me.Menu_Empty.Image = My.Resources.Resources.trash_empty
        Me.Menu_Empty.Name = "Menu_Empty"
        Me.Menu_Empty.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.Menu_Empty.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Empty.Text = "Papierkorb &leeren"
        '
        'MenuExtras
        '
        Me.MenuExtras.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MenuExtras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_HelpMore, Me.Menu_Kontakt, Me.MenuSep24, Me.Menu_Data, Me.Menu_Back, Me.MenuSep26, Me.Menu_Modus, Me.Menu_Flip, Me.MenuSep21, Me.Menu_Login_Open, Me.Menu_PassGen, Me.MenuSep41, Me.Menu_Win, Me.MenuSep20, Me.Menu_Info, Me.Menu_KeySep, Me.Menu_Key, Me.Menu_KeyGreate})
        Me.MenuExtras.Name = "MenuExtras"
        Me.MenuExtras.Size = New System.Drawing.Size(50, 20)
        Me.MenuExtras.Text = "&Extras"
        Me.MenuExtras.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Menu_HelpMore
        '
        Me.Menu_HelpMore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Website_Donate, Me.Menu_Website, Me.Menu_Help, Me.Menu_History, Me.Menu_Typ, Me.Menu_Taste})
        Me.Menu_HelpMore.Image = My.Resources.Resources.w_16
        Me.Menu_HelpMore.Name = "Menu_HelpMore"
        Me.Menu_HelpMore.Size = New System.Drawing.Size(282, 22)
        Me.Menu_HelpMore.Text = "Informationen und &Hilfe"
        '
        'Menu_Website_Donate
        '
        Me.Menu_Website_Donate.Image = CType(resources.GetObject("Menu_Website_Donate.Image"), System.Drawing.Image)
        Me.Menu_Website_Donate.Name = "Menu_Website_Donate"
        Me.Menu_Website_Donate.Size = New System.Drawing.Size(177, 22)
        Me.Menu_Website_Donate.Text = "Spenden jetzt ..."
        '
        'Menu_Website
        '
        Me.Menu_Website.Image = My.Resources.Resources.normeto_016
        Me.Menu_Website.Name = "Menu_Website"
        Me.Menu_Website.Size = New System.Drawing.Size(177, 22)
        Me.Menu_Website.Text = "Webseite"
        '
        'Menu_Help
        '
        Me.Menu_Help.Image = My.Resources.Resources.help
        Me.Menu_Help.Name = "Menu_Help"
        Me.Menu_Help.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.Menu_Help.Size = New System.Drawing.Size(177, 22)
        Me.Menu_Help.Text = "Tipps und &Tricks"
        '
        'Menu_History
        '
        Me.Menu_History.Image = My.Resources.Resources.history2
        Me.Menu_History.Name = "Menu_History"
        Me.Menu_History.Size = New System.Drawing.Size(177, 22)
        Me.Menu_History.Text = "&History"
        '
        'Menu_Typ
        '
        Me.Menu_Typ.Image = CType(resources.GetObject("Menu_Typ.Image"), System.Drawing.Image)
        Me.Menu_Typ.Name = "Menu_Typ"
        Me.Menu_Typ.Size = New System.Drawing.Size(177, 22)
        Me.Menu_Typ.Text = "&Dateitypen"
        '
        'Menu_Taste
        '
        Me.Menu_Taste.Image = My.Resources.Resources.tasten
        Me.Menu_Taste.Name = "Menu_Taste"
        Me.Menu_Taste.Size = New System.Drawing.Size(177, 22)
        Me.Menu_Taste.Text = "&Tastenkürzel"
        '
        'Menu_Kontakt
        '
        Me.Menu_Kontakt.Image = My.Resources.Resources.support
        Me.Menu_Kontakt.Name = "Menu_Kontakt"
        Me.Menu_Kontakt.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Kontakt.Text = "E-Mail an den &Support"
        '
        'MenuSep24
        '
        Me.MenuSep24.Name = "MenuSep24"
        Me.MenuSep24.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Data
        '
        Me.Menu_Data.Image = My.Resources.Resources.adb_32
        Me.Menu_Data.Name = "Menu_Data"
        Me.Menu_Data.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.Menu_Data.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Data.Text = "&Datenbank im Explorer anzeigen"
        '
        'Menu_Back
        '
        Me.Menu_Back.Image = My.Resources.Resources.bkp_32
        Me.Menu_Back.Name = "Menu_Back"
        Me.Menu_Back.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.Menu_Back.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Back.Text = "&Backups im Explorer anzeigen"
        '
        'MenuSep26
        '
        Me.MenuSep26.Name = "MenuSep26"
        Me.MenuSep26.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Modus
        '
        Me.Menu_Modus.Image = My.Resources.Resources.modus_w
        Me.Menu_Modus.Name = "Menu_Modus"
        Me.Menu_Modus.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.Menu_Modus.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Modus.Text = "Dunklen &Modus verwenden"
        '
        'Menu_Flip
        '
        Me.Menu_Flip.Image = CType(resources.GetObject("Menu_Flip.Image"), System.Drawing.Image)
        Me.Menu_Flip.Name = "Menu_Flip"
        Me.Menu_Flip.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Flip.Text = "&Horizontal spiegeln"
        '
        'MenuSep21
        '
        Me.MenuSep21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MenuSep21.Name = "MenuSep21"
        Me.MenuSep21.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Login_Open
        '
        Me.Menu_Login_Open.Image = My.Resources.Resources.safe_16
        Me.Menu_Login_Open.Name = "Menu_Login_Open"
        Me.Menu_Login_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.Menu_Login_Open.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Login_Open.Text = "Logins öffnen"
        Me.Menu_Login_Open.Visible = False
        '
        'Menu_PassGen
        '
        Me.Menu_PassGen.Image = My.Resources.Resources.passg_16
        Me.Menu_PassGen.Name = "Menu_PassGen"
        Me.Menu_PassGen.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.Menu_PassGen.Size = New System.Drawing.Size(282, 22)
        Me.Menu_PassGen.Text = "Passwort-&Generator"
        '
        'MenuSep41
        '
        Me.MenuSep41.Name = "MenuSep41"
        Me.MenuSep41.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Win
        '
        Me.Menu_Win.Name = "Menu_Win"
        Me.Menu_Win.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Win.Text = "Mit &Windows starten"
        '
        'MenuSep20
        '
        Me.MenuSep20.Name = "MenuSep20"
        Me.MenuSep20.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Info
        '
        Me.Menu_Info.Image = My.Resources.Resources.dat_left_info16_full
        Me.Menu_Info.Name = "Menu_Info"
        Me.Menu_Info.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.Menu_Info.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Info.Text = "&Info"
        '
        'Menu_KeySep
        '
        Me.Menu_KeySep.Name = "Menu_KeySep"
        Me.Menu_KeySep.Size = New System.Drawing.Size(279, 6)
        '
        'Menu_Key
        '
        Me.Menu_Key.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_KeyReg, Me.Menu_KeyRegSave, Me.Menu_KeyRegDel})
        Me.Menu_Key.Image = My.Resources.Resources.donate
        Me.Menu_Key.Name = "Menu_Key"
        Me.Menu_Key.Size = New System.Drawing.Size(282, 22)
        Me.Menu_Key.Text = "Spender&version"
        '
        'Menu_KeyReg
        '
        Me.Menu_KeyReg.Image = My.Resources.Resources.dat_right_16
        Me.Menu_KeyReg.Name = "Menu_KeyReg"
        Me.Menu_KeyReg.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.Menu_KeyReg.Size = New System.Drawing.Size(176, 22)
        Me.Menu_KeyReg.Text = "&Schlüssel laden"
        '
        'Menu_KeyRegSave
        '
        Me.Menu_KeyRegSave.Image = My.Resources.Resources.save_gray
        Me.Menu_KeyRegSave.Name = "Menu_KeyRegSave"
        Me.Menu_KeyRegSave.Size = New System.Drawing.Size(176, 22)
        Me.Menu_KeyRegSave.Text = "Schlüssel speic&hern"
        Me.Menu_KeyRegSave.Visible = False
        '
        'Menu_KeyRegDel
        '
        Me.Menu_KeyRegDel.Image = My.Resources.Resources.filexgrey
        Me.Menu_KeyRegDel.Name = "Menu_KeyRegDel"
        Me.Menu_KeyRegDel.Size = New System.Drawing.Size(176, 22)
        Me.Menu_KeyRegDel.Text = "Schlüssel &entfernen"
        Me.Menu_KeyRegDel.Visible = False
        '
        'Menu_KeyGreate
        '
        Me.Menu_KeyGreate.Name = "Menu_KeyGreate"
        Me.Menu_KeyGreate.Size = New System.Drawing.Size(282, 22)
        Me.Menu_KeyGreate.Text = "Schlüssel für Spenderversion erstellen"
        '
        'Menu_Cal
        '
        Me.Menu_Cal.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Menu_Cal.Image = My.Resources.Resources.imagecalin
        Me.Menu_Cal.Name = "Menu_Cal"
        Me.Menu_Cal.Size = New System.Drawing.Size(81, 20)
        Me.Menu_Cal.Text = "&Kalender"
        Me.Menu_Cal.ToolTipText = "Kalender ein bzw. ausblenden ..."
        '
        'Menu_Login_Top
        '
        Me.Menu_Login_Top.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Menu_Login_Top.Image = My.Resources.Resources.safe_16
        Me.Menu_Login_Top.Name = "Menu_Login_Top"
        Me.Menu_Login_Top.Size = New System.Drawing.Size(28, 20)
        Me.Menu_Login_Top.ToolTipText = "Logins öffnen (Alt+L) ..."
        '
        'Menu_Spende_Right
        '
        Me.Menu_Spende_Right.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Menu_Spende_Right.Image = My.Resources.Resources.normeto_016
        Me.Menu_Spende_Right.Name = "Menu_Spende_Right"
        Me.Menu_Spende_Right.Size = New System.Drawing.Size(74, 20)
        Me.Menu_Spende_Right.Text = "Spende"
        Me.Menu_Spende_Right.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Menu_Spende_Right.ToolTipText = "Spenderversion ..."
        '
        'MenuFav
        '
        Me.MenuFav.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MenuFav.BackColor = System.Drawing.Color.Transparent
        Me.MenuFav.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Fav1, Me.Menu_Fav2, Me.Menu_Fav3, Me.Menu_Fav4, Me.Menu_Fav5, Me.Menu_Fav6, Me.Menu_Fav7, Me.Menu_Fav8, Me.Menu_Fav9, Me.Menu_Fav0, Me.Menu_FavSep1, Me.Menu_FavAddFile, Me.Menu_FavEdit})
        Me.MenuFav.Image = My.Resources.Resources.fav_16c
        Me.MenuFav.Name = "MenuFav"
        Me.MenuFav.Size = New System.Drawing.Size(84, 20)
        Me.MenuFav.Text = "&Favoriten"
        Me.MenuFav.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MenuFav.ToolTipText = "Ihre Favoriten aufrufen und verwalten ..."
        '
        'Menu_Fav1
        '
        Me.Menu_Fav1.Name = "Menu_Fav1"
        Me.Menu_Fav1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.Menu_Fav1.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav1.Text = "Favorit"
        '
        'Menu_Fav2
        '
        Me.Menu_Fav2.Name = "Menu_Fav2"
        Me.Menu_Fav2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.Menu_Fav2.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav2.Text = "Favorit"
        '
        'Menu_Fav3
        '
        Me.Menu_Fav3.Name = "Menu_Fav3"
        Me.Menu_Fav3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.Menu_Fav3.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav3.Text = "Favorit"
        '
        'Menu_Fav4
        '
        Me.Menu_Fav4.Name = "Menu_Fav4"
        Me.Menu_Fav4.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.Menu_Fav4.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav4.Text = "Favorit"
        '
        'Menu_Fav5
        '
        Me.Menu_Fav5.Name = "Menu_Fav5"
        Me.Menu_Fav5.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.Menu_Fav5.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav5.Text = "Favorit"
        '
        'Menu_Fav6
        '
        Me.Menu_Fav6.Name = "Menu_Fav6"
        Me.Menu_Fav6.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.Menu_Fav6.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav6.Text = "Favorit"
        '
        'Menu_Fav7
        '
        Me.Menu_Fav7.Name = "Menu_Fav7"
        Me.Menu_Fav7.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.Menu_Fav7.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav7.Text = "Favorit"
        '
        'Menu_Fav8
        '
        Me.Menu_Fav8.Name = "Menu_Fav8"
        Me.Menu_Fav8.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D8), System.Windows.Forms.Keys)
        Me.Menu_Fav8.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav8.Text = "Favorit"
        '
        'Menu_Fav9
        '
        Me.Menu_Fav9.Name = "Menu_Fav9"
        Me.Menu_Fav9.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D9), System.Windows.Forms.Keys)
        Me.Menu_Fav9.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav9.Text = "Favorit"
        '
        'Menu_Fav0
        '
        Me.Menu_Fav0.Name = "Menu_Fav0"
        Me.Menu_Fav0.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D0), System.Windows.Forms.Keys)
        Me.Menu_Fav0.Size = New System.Drawing.Size(283, 22)
        Me.Menu_Fav0.Text = "Favorit"
        '
        'Menu_FavSep1
        '
        Me.Menu_FavSep1.Name = "Menu_FavSep1"
        Me.Menu_FavSep1.Size = New System.Drawing.Size(280, 6)
        '
        'Menu_FavAddFile
        '
        Me.Menu_FavAddFile.Name = "Menu_FavAddFile"
        Me.Menu_FavAddFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.Menu_FavAddFile.Size = New System.Drawing.Size(283, 22)
        Me.Menu_FavAddFile.Text = "Aktuellen Datensatz &hinzufügen"
        '
        'Menu_FavEdit
        '
        Me.Menu_FavEdit.Name = "Menu_FavEdit"
        Me.Menu_FavEdit.Size = New System.Drawing.Size(283, 22)
        Me.Menu_FavEdit.Text = "&Verwalten"
        '
        'Menu_Aktuell
        '
        Me.Menu_Aktuell.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu_Aktuell.Image = My.Resources.Resources.update
        Me.Menu_Aktuell.Name = "Menu_Aktuell"
        Me.Menu_Aktuell.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.Menu_Aktuell.Size = New System.Drawing.Size(145, 20)
        Me.Menu_Aktuell.Tag = ""
        Me.Menu_Aktuell.Text = "Auf &Update prüfen ..."
        Me.Menu_Aktuell.ToolTipText = "Auf Update prüfen ..."
        '
        'Menu_DayNight
        '
        Me.Menu_DayNight.Image = My.Resources.Resources.modus_w
        Me.Menu_DayNight.Name = "Menu_DayNight"
        Me.Menu_DayNight.Size = New System.Drawing.Size(28, 20)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'Status1
        '
        Me.Status1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Status1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.Status1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Status1_Level, Me.Status1_Count, Me.Status1_Date, Me.Status1_Info, Me.Status1_Sec, Me.Status1_Sep2, Me.Status1_Sep1, Me.Status1_FileDate, Me.Status1_Sep3, Me.Status1_File, Me.Status1_Sep21, Me.Status1_BackNO, Me.Status1_Sep20, Me.Status1_Sep30, Me.Status1_chkUpdate, Me.ToolStripStatusLabel1, Me.Status1_iNet, Me.Status1_Sep31, Me.Status1_Copy})
        Me.Status1.Location = New System.Drawing.Point(0, 629)
        Me.Status1.Name = "Status1"
        Me.Status1.ShowItemToolTips = True
        Me.Status1.Size = New System.Drawing.Size(984, 22)
        Me.Status1.Stretch = False
        Me.Status1.TabIndex = 6
        '
        'Status1_Level
        '
        Me.Status1_Level.Name = "Status1_Level"
        Me.Status1_Level.Size = New System.Drawing.Size(10, 17)
        Me.Status1_Level.Text = " "
        Me.Status1_Level.ToolTipText = "Sicherheitsebene ändern ..."
        '
        'Status1_Count
        '
        Me.Status1_Count.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.Status1_Count.Name = "Status1_Count"
        Me.Status1_Count.Size = New System.Drawing.Size(13, 17)
        Me.Status1_Count.Text = "  "
        Me.Status1_Count.ToolTipText = "Anzahl der Datensätze ..."
        '
        'Status1_Date
        '
        Me.Status1_Date.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.Status1_Date.Name = "Status1_Date"
        Me.Status1_Date.Size = New System.Drawing.Size(13, 17)
        Me.Status1_Date.Text = "  "
        Me.Status1_Date.ToolTipText = "Letzte Speicherung der Datenbank ..."
        '
        'Status1_Info
        '
        Me.Status1_Info.Name = "Status1_Info"
        Me.Status1_Info.Size = New System.Drawing.Size(13, 17)
        Me.Status1_Info.Text = "  "
        Me.Status1_Info.ToolTipText = "Ihre aktuelle Auswahl ..."
        '
        'Status1_Sec
        '
        Me.Status1_Sec.Name = "Status1_Sec"
        Me.Status1_Sec.Size = New System.Drawing.Size(16, 17)
        Me.Status1_Sec.Text = "   "
        '
        'Status1_Sep2
        '
        Me.Status1_Sep2.Name = "Status1_Sep2"
        Me.Status1_Sep2.Size = New System.Drawing.Size(13, 17)
        Me.Status1_Sep2.Text = "  "
        '
        'Status1_Sep1
        '
        Me.Status1_Sep1.Name = "Status1_Sep1"
        Me.Status1_Sep1.Size = New System.Drawing.Size(656, 17)
        Me.Status1_Sep1.Spring = True
        Me.Status1_Sep1.Text = " "
        '
        'Status1_FileDate
        '
        Me.Status1_FileDate.Name = "Status1_FileDate"
        Me.Status1_FileDate.Size = New System.Drawing.Size(13, 17)
        Me.Status1_FileDate.Text = "  "
        Me.Status1_FileDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Status1_FileDate.ToolTipText = "Letzte Speicherung des Datensatzes ..."
        '
        'Status1_Sep3
        '
        Me.Status1_Sep3.Name = "Status1_Sep3"
        Me.Status1_Sep3.Size = New System.Drawing.Size(13, 17)
        Me.Status1_Sep3.Text = "  "
        Me.Status1_Sep3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Status1_File
        '
        Me.Status1_File.Name = "Status1_File"
        Me.Status1_File.Size = New System.Drawing.Size(13, 17)
        Me.Status1_File.Text = "  "
        Me.Status1_File.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Status1_File.ToolTipText = "Aktueller Datensatz ..."
        '
        'Status1_Sep21
        '
        Me.Status1_Sep21.Name = "Status1_Sep21"
        Me.Status1_Sep21.Size = New System.Drawing.Size(10, 17)
        Me.Status1_Sep21.Text = " "
        '
        'Status1_BackNO
        '
        Me.Status1_BackNO.Image = My.Resources.Resources.folder_bkpNO
        Me.Status1_BackNO.Name = "Status1_BackNO"
        Me.Status1_BackNO.Size = New System.Drawing.Size(16, 17)
        Me.Status1_BackNO.ToolTipText = "Die Backupfunktion wurde deaktiviert ..."
        Me.Status1_BackNO.Visible = False
        '
        'Status1_Sep20
        '
        Me.Status1_Sep20.Name = "Status1_Sep20"
        Me.Status1_Sep20.Size = New System.Drawing.Size(10, 17)
        Me.Status1_Sep20.Text = " "
        '
        'Status1_Sep30
        '
        Me.Status1_Sep30.Name = "Status1_Sep30"
        Me.Status1_Sep30.Size = New System.Drawing.Size(10, 17)
        Me.Status1_Sep30.Text = " "
        '
        'Status1_chkUpdate
        '
        Me.Status1_chkUpdate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Status1_chkUpdate.Image = My.Resources.Resources.update
        Me.Status1_chkUpdate.Name = "Status1_chkUpdate"
        Me.Status1_chkUpdate.Size = New System.Drawing.Size(16, 17)
        Me.Status1_chkUpdate.Text = "ToolStripStatusLabel1"
        Me.Status1_chkUpdate.ToolTipText = "Beim Start von Adress Little wird nach Updates gesucht ..."
        Me.Status1_chkUpdate.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel1.Text = " "
        '
        'Status1_iNet
        '
        Me.Status1_iNet.Image = My.Resources.Resources.net_offline
        Me.Status1_iNet.Name = "Status1_iNet"
        Me.Status1_iNet.Size = New System.Drawing.Size(16, 17)
        Me.Status1_iNet.Visible = False
        '
        'Status1_Sep31
        '
        Me.Status1_Sep31.Name = "Status1_Sep31"
        Me.Status1_Sep31.Size = New System.Drawing.Size(10, 17)
        Me.Status1_Sep31.Text = " "
        '
        'Status1_Copy
        '
        Me.Status1_Copy.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status1_Copy.Image = My.Resources.Resources.normeto_016
        Me.Status1_Copy.Name = "Status1_Copy"
        Me.Status1_Copy.Size = New System.Drawing.Size(146, 17)
        Me.Status1_Copy.Text = "© contacts-app.example 2025"
        Me.Status1_Copy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Status1_Copy.ToolTipText = "Webseite besuchen ..."
        '
        'OpenDialog
        '
        Me.OpenDialog.FileName = "OpenFileDialog1"
        '
        'ToolTippN
        '
        Me.ToolTippN.AutoPopDelay = 6000
        Me.ToolTippN.InitialDelay = 500
        Me.ToolTippN.ReshowDelay = 100
        '
        'CalSplitter
        '
        Me.CalSplitter.BackColor = System.Drawing.Color.LightGray
        Me.CalSplitter.Dock = System.Windows.Forms.DockStyle.Left
        Me.CalSplitter.Location = New System.Drawing.Point(6, 0)
        Me.CalSplitter.Name = "CalSplitter"
        Me.CalSplitter.Size = New System.Drawing.Size(3, 570)
        Me.CalSplitter.TabIndex = 2
        Me.ToolTippN.SetToolTip(Me.CalSplitter, "Die Breite des Kalenders wird" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "automatisch festgelegt ...")
        '
        'PanelColor
        '
        Me.PanelColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelColor.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelColor.Location = New System.Drawing.Point(0, 619)
        Me.PanelColor.Name = "PanelColor"
        Me.PanelColor.Size = New System.Drawing.Size(984, 10)
        Me.PanelColor.TabIndex = 33
        Me.ToolTippN.SetToolTip(Me.PanelColor, "Farbleiste:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hier können Sie gerade bei mehreren Portable-Versionen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ein" &
        "e Farbe auswählen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Damit steigert sich der Wiedererkennungswert für die " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "einzelnen " &
        "Portable-Versionen.")
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextZ
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Adress Little Verlauf"
        '
        'Cont_Fav
        '
        Me.Cont_Fav.BackColor = System.Drawing.Color.White
        Me.Cont_Fav.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Contx_Fav1, Me.Contx_Fav2, Me.Contx_Fav3, Me.Contx_Fav4, Me.Contx_Fav5, Me.Contx_Fav6, Me.Contx_Fav7, Me.Contx_Fav8, Me.Contx_Fav9, Me.Contx_Fav0, Me.Contx_Sep1, Me.Contx_FavAdd, Me.Contx_FavEdit})
        Me.Cont_Fav.Name = "Contx"
        Me.Cont_Fav.Size = New System.Drawing.Size(242, 274)
        '
        'Contx_Fav1
        '
        Me.Contx_Fav1.DoubleClickEnabled = True
        Me.Contx_Fav1.Name = "Contx_Fav1"
        Me.Contx_Fav1.ShortcutKeyDisplayString = "Strg+1"
        Me.Contx_Fav1.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav1.Text = "Favorit"
        '
        'Contx_Fav2
        '
        Me.Contx_Fav2.Name = "Contx_Fav2"
        Me.Contx_Fav2.ShortcutKeyDisplayString = "Strg+2"
        Me.Contx_Fav2.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav2.Text = "Favorit"
        '
        'Contx_Fav3
        '
        Me.Contx_Fav3.Name = "Contx_Fav3"
        Me.Contx_Fav3.ShortcutKeyDisplayString = "Strg+3"
        Me.Contx_Fav3.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav3.Text = "Favorit"
        '
        'Contx_Fav4
        '
        Me.Contx_Fav4.Name = "Contx_Fav4"
        Me.Contx_Fav4.ShortcutKeyDisplayString = "Strg+4"
        Me.Contx_Fav4.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav4.Text = "Favorit"
        '
        'Contx_Fav5
        '
        Me.Contx_Fav5.Name = "Contx_Fav5"
        Me.Contx_Fav5.ShortcutKeyDisplayString = "Strg+5"
        Me.Contx_Fav5.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav5.Text = "Favorit"
        '
        'Contx_Fav6
        '
        Me.Contx_Fav6.Name = "Contx_Fav6"
        Me.Contx_Fav6.ShortcutKeyDisplayString = "Strg+6"
        Me.Contx_Fav6.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav6.Text = "Favorit"
        '
        'Contx_Fav7
        '
        Me.Contx_Fav7.Name = "Contx_Fav7"
        Me.Contx_Fav7.ShortcutKeyDisplayString = "Strg+7"
        Me.Contx_Fav7.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav7.Text = "Favorit"
        '
        'Contx_Fav8
        '
        Me.Contx_Fav8.Name = "Contx_Fav8"
        Me.Contx_Fav8.ShortcutKeyDisplayString = "Strg+8"
        Me.Contx_Fav8.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav8.Text = "Favorit"
        '
        'Contx_Fav9
        '
        Me.Contx_Fav9.Name = "Contx_Fav9"
        Me.Contx_Fav9.ShortcutKeyDisplayString = "Strg+9"
        Me.Contx_Fav9.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav9.Text = "Favorit"
        '
        'Contx_Fav0
        '
        Me.Contx_Fav0.Name = "Contx_Fav0"
        Me.Contx_Fav0.ShortcutKeyDisplayString = "Strg+0"
        Me.Contx_Fav0.Size = New System.Drawing.Size(241, 22)
        Me.Contx_Fav0.Text = "Favorit"
        '
        'Contx_Sep1
        '
        Me.Contx_Sep1.Name = "Contx_Sep1"
        Me.Contx_Sep1.Size = New System.Drawing.Size(238, 6)
        '
        'Contx_FavAdd
        '
        Me.Contx_FavAdd.Name = "Contx_FavAdd"
        Me.Contx_FavAdd.Size = New System.Drawing.Size(241, 22)
        Me.Contx_FavAdd.Text = "Aktuellen Datensatz &hinzufügen"
        '
        'Contx_FavEdit
        '
        Me.Contx_FavEdit.Name = "Contx_FavEdit"
        Me.Contx_FavEdit.ShortcutKeyDisplayString = ""
        Me.Contx_FavEdit.Size = New System.Drawing.Size(241, 22)
        Me.Contx_FavEdit.Text = "&Verwalten"
        '
        'RegisterImages
        '
        Me.RegisterImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.RegisterImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.RegisterImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'ContextS
        '
        Me.ContextS.BackColor = System.Drawing.Color.White
        Me.ContextS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextS_Null, Me.ContextS_Red, Me.ContextS_Yellow, Me.ContextS_Green, Me.ContextS_Orange, Me.ContextS_Violett, Me.ContextS_Blau, Me.ContextS_Eisblau, Me.ContextS_Beige, Me.ContextS_Sep1, Me.ContextS_Rename})
        Me.ContextS.Name = "ContextS"
        Me.ContextS.Size = New System.Drawing.Size(183, 230)
        '
        'ContextS_Null
        '
        Me.ContextS_Null.Name = "ContextS_Null"
        Me.ContextS_Null.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Null.Text = "&Neutral"
        '
        'ContextS_Red
        '
        Me.ContextS_Red.Name = "ContextS_Red"
        Me.ContextS_Red.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Red.Text = "&Rot"
        '
        'ContextS_Yellow
        '
        Me.ContextS_Yellow.Name = "ContextS_Yellow"
        Me.ContextS_Yellow.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Yellow.Text = "&Gelb"
        '
        'ContextS_Green
        '
        Me.ContextS_Green.Name = "ContextS_Green"
        Me.ContextS_Green.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Green.Text = "Gr&ün"
        '
        'ContextS_Orange
        '
        Me.ContextS_Orange.Name = "ContextS_Orange"
        Me.ContextS_Orange.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Orange.Text = "&Orange"
        '
        'ContextS_Violett
        '
        Me.ContextS_Violett.Name = "ContextS_Violett"
        Me.ContextS_Violett.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Violett.Text = "&Violett"
        '
        'ContextS_Blau
        '
        Me.ContextS_Blau.Name = "ContextS_Blau"
        Me.ContextS_Blau.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Blau.Text = "&Blau"
        '
        'ContextS_Eisblau
        '
        Me.ContextS_Eisblau.Name = "ContextS_Eisblau"
        Me.ContextS_Eisblau.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Eisblau.Text = "&Eisblau"
        '
        'ContextS_Beige
        '
        Me.ContextS_Beige.Name = "ContextS_Beige"
        Me.ContextS_Beige.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Beige.Text = "Be&ige"
        '
        'ContextS_Sep1
        '
        Me.ContextS_Sep1.Name = "ContextS_Sep1"
        Me.ContextS_Sep1.Size = New System.Drawing.Size(179, 6)
        '
        'ContextS_Rename
        '
        Me.ContextS_Rename.Name = "ContextS_Rename"
        Me.ContextS_Rename.Size = New System.Drawing.Size(182, 22)
        Me.ContextS_Rename.Text = "Bezeichnung &ändern"
        '
        'TimerNet
        '
        Me.TimerNet.Interval = 2000
        '
        'PrintCon
        '
        Me.PrintCon.BackColor = System.Drawing.Color.LightGray
        Me.PrintCon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintCon.Location = New System.Drawing.Point(0, 25)
        Me.PrintCon.Name = "PrintCon"
        Me.PrintCon.Size = New System.Drawing.Size(982, 53)
        Me.PrintCon.TabIndex = 0
        Me.PrintCon.UseAntiAlias = True
        '
        'PanelPrint
        '
        Me.PanelPrint.Controls.Add(Me.PrintCon)
        Me.PanelPrint.Controls.Add(Me.ToolPrint)
        Me.PanelPrint.Location = New System.Drawing.Point(89, 350)
        Me.PanelPrint.Name = "PanelPrint"
        Me.PanelPrint.Size = New System.Drawing.Size(982, 78)
        Me.PanelPrint.TabIndex = 28
        Me.PanelPrint.Visible = False
        '
        'ToolPrint
        '
        Me.ToolPrint.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolPrint.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolPrint_ESC, Me.ToolPrint_SEP1, Me.ToolPrint_OK, Me.ToolPrintCO_Printer, Me.ToolPrint_Settings, Me.ToolPrint_SEP9, Me.ToolPrint_Page_Plus, Me.ToolPrint_Page_Minus, Me.ToolPrint_PageAll, Me.ToolPrintCO_Page, Me.ToolStripLabel1, Me.ToolPrint_Page4, Me.ToolPrint_Page3, Me.ToolPrint_Page2, Me.ToolPrint_Page1, Me.ToolPrint_ZoomSplit, Me.ToolPrint_Zoom, Me.ToolPrint_SEP12, Me.ToolPrint_Size})
        Me.ToolPrint.Location = New System.Drawing.Point(0, 0)
        Me.ToolPrint.Name = "ToolPrint"
        Me.ToolPrint.Size = New System.Drawing.Size(982, 25)
        Me.ToolPrint.TabIndex = 12
        Me.ToolPrint.Text = "ToolStrip1"
        '
        'ToolPrint_ESC
        '
        Me.ToolPrint_ESC.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_ESC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolPrint_ESC.Image = CType(resources.GetObject("ToolPrint_ESC.Image"), System.Drawing.Image)
        Me.ToolPrint_ESC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint_ESC.Name = "ToolPrint_ESC"
        Me.ToolPrint_ESC.Size = New System.Drawing.Size(112, 22)
        Me.ToolPrint_ESC.Text = "Vorschau &schließen"
        Me.ToolPrint_ESC.ToolTipText = "Druckvorschau schließen ..."
        '
        'ToolPrint_SEP1
        '
        Me.ToolPrint_SEP1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_SEP1.Name = "ToolPrint_SEP1"
        Me.ToolPrint_SEP1.Size = New System.Drawing.Size(10, 22)
        Me.ToolPrint_SEP1.Text = " "
        '
        'ToolPrint_OK
        '
        Me.ToolPrint_OK.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_OK.Image = CType(resources.GetObject("ToolPrint_OK.Image"), System.Drawing.Image)
        Me.ToolPrint_OK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint_OK.Name = "ToolPrint_OK"
        Me.ToolPrint_OK.Size = New System.Drawing.Size(71, 22)
        Me.ToolPrint_OK.Text = "&Drucken"
        Me.ToolPrint_OK.ToolTipText = "Alle Seiten drucken ..."
        '
        'ToolPrintCO_Printer
        '
        Me.ToolPrintCO_Printer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolPrintCO_Printer.Name = "ToolPrintCO_Printer"
        Me.ToolPrintCO_Printer.Size = New System.Drawing.Size(200, 25)
        Me.ToolPrintCO_Printer.ToolTipText = "Drucker auswählen ..."
        '
        'ToolPrint_Settings
        '
        Me.ToolPrint_Settings.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_Settings.Image = CType(resources.GetObject("ToolPrint_Settings.Image"), System.Drawing.Image)
        Me.ToolPrint_Settings.Name = "ToolPrint_Settings"
        Me.ToolPrint_Settings.Size = New System.Drawing.Size(80, 22)
        Me.ToolPrint_Settings.Text = "&Einrichten"
        Me.ToolPrint_Settings.ToolTipText = "Ausdruck einrichten ..."
        '
        'ToolPrint_SEP9
        '
        Me.ToolPrint_SEP9.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_SEP9.Name = "ToolPrint_SEP9"
        Me.ToolPrint_SEP9.Size = New System.Drawing.Size(16, 22)
        Me.ToolPrint_SEP9.Text = "   "
        '
        'ToolPrint_Page_Plus
        '
        Me.ToolPrint_Page_Plus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_Page_Plus.Image = CType(resources.GetObject("ToolPrint_Page_Plus.Image"), System.Drawing.Image)
        Me.ToolPrint_Page_Plus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint_Page_Plus.Name = "ToolPrint_Page_Plus"
        Me.ToolPrint_Page_Plus.Size = New System.Drawing.Size(23, 22)
        Me.ToolPrint_Page_Plus.ToolTipText = "Nächste Seite anzeigen ..."
        '
        'ToolPrint_Page_Minus
        '
        Me.ToolPrint_Page_Minus.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_Page_Minus.Image = CType(resources.GetObject("ToolPrint_Page_Minus.Image"), System.Drawing.Image)
        Me.ToolPrint_Page_Minus.Name = "ToolPrint_Page_Minus"
        Me.ToolPrint_Page_Minus.Size = New System.Drawing.Size(23, 22)
        Me.ToolPrint_Page_Minus.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolPrint_Page_Minus.ToolTipText = "Vorherige Seite anzeigen ..."
        '
        'ToolPrint_PageAll
        '
        Me.ToolPrint_PageAll.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_PageAll.Name = "ToolPrint_PageAll"
        Me.ToolPrint_PageAll.Size = New System.Drawing.Size(36, 22)
        Me.ToolPrint_PageAll.Text = "von 1"
        Me.ToolPrint_PageAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolPrintCO_Page
        '
        Me.ToolPrintCO_Page.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrintCO_Page.AutoSize = False
        Me.ToolPrintCO_Page.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolPrintCO_Page.Name = "ToolPrintCO_Page"
        Me.ToolPrintCO_Page.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolPrintCO_Page.Size = New System.Drawing.Size(65, 23)
        Me.ToolPrintCO_Page.ToolTipText = "Seitenauswahl ..."
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(16, 22)
        Me.ToolStripLabel1.Text = "   "
        '
        'ToolPrint_Page4
        '
        Me.ToolPrint_Page4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_Page4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPrint_Page4.Image = CType(resources.GetObject("ToolPrint_Page4.Image"), System.Drawing.Image)
        Me.ToolPrint_Page4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint_Page4.Name = "ToolPrint_Page4"
        Me.ToolPrint_Page4.Size = New System.Drawing.Size(23, 22)
        Me.ToolPrint_Page4.Text = "ToolStripButton1"
        Me.ToolPrint_Page4.ToolTipText = "Acht Seiten ..."
        '
        'ToolPrint_Page3
        '
        Me.ToolPrint_Page3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_Page3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPrint_Page3.Image = CType(resources.GetObject("ToolPrint_Page3.Image"), System.Drawing.Image)
        Me.ToolPrint_Page3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint_Page3.Name = "ToolPrint_Page3"
        Me.ToolPrint_Page3.Size = New System.Drawing.Size(23, 22)
        Me.ToolPrint_Page3.Text = "ToolStripButton1"
        Me.ToolPrint_Page3.ToolTipText = "Drei Seiten ..."
        '
        'ToolPrint_Page2
        '
        Me.ToolPrint_Page2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_Page2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPrint_Page2.Image = CType(resources.GetObject("ToolPrint_Page2.Image"), System.Drawing.Image)
        Me.ToolPrint_Page2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint_Page2.Name = "ToolPrint_Page2"
        Me.ToolPrint_Page2.Size = New System.Drawing.Size(23, 22)
        Me.ToolPrint_Page2.Text = "ToolStripButton2"
        Me.ToolPrint_Page2.ToolTipText = "Zwei Seiten ..."
        '
        'ToolPrint_Page1
        '
        Me.ToolPrint_Page1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_Page1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolPrint_Page1.Image = CType(resources.GetObject("ToolPrint_Page1.Image"), System.Drawing.Image)
        Me.ToolPrint_Page1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint_Page1.Name = "ToolPrint_Page1"
        Me.ToolPrint_Page1.Size = New System.Drawing.Size(23, 22)
        Me.ToolPrint_Page1.Text = "ToolStripButton1"
        Me.ToolPrint_Page1.ToolTipText = "Eine Seite ..."
        '
        'ToolPrint_ZoomSplit
        '
        Me.ToolPrint_ZoomSplit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_ZoomSplit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolPrint_ZoomSplit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolPrint_ZoomSplit100, Me.ToolPrint_ZoomSplit125, Me.ToolPrint_ZoomSplit150, Me.ToolPrint_ZoomSplit175, Me.ToolPrint_ZoomSplit200, Me.ToolPrint_ZoomSplitAuto})
        Me.ToolPrint_ZoomSplit.Image = CType(resources.GetObject("ToolPrint_ZoomSplit.Image"), System.Drawing.Image)
        Me.ToolPrint_ZoomSplit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint_ZoomSplit.Name = "ToolPrint_ZoomSplit"
        Me.ToolPrint_ZoomSplit.Size = New System.Drawing.Size(13, 22)
        '
        'ToolPrint_ZoomSplit100
        '
        Me.ToolPrint_ZoomSplit100.Name = "ToolPrint_ZoomSplit100"
        Me.ToolPrint_ZoomSplit100.Size = New System.Drawing.Size(102, 22)
        Me.ToolPrint_ZoomSplit100.Text = "100%"
        '
        'ToolPrint_ZoomSplit125
        '
        Me.ToolPrint_ZoomSplit125.Name = "ToolPrint_ZoomSplit125"
        Me.ToolPrint_ZoomSplit125.Size = New System.Drawing.Size(102, 22)
        Me.ToolPrint_ZoomSplit125.Text = "125%"
        '
        'ToolPrint_ZoomSplit150
        '
        Me.ToolPrint_ZoomSplit150.Name = "ToolPrint_ZoomSplit150"
        Me.ToolPrint_ZoomSplit150.Size = New System.Drawing.Size(102, 22)
        Me.ToolPrint_ZoomSplit150.Text = "150%"
        '
        'ToolPrint_ZoomSplit175
        '
        Me.ToolPrint_ZoomSplit175.Name = "ToolPrint_ZoomSplit175"
        Me.ToolPrint_ZoomSplit175.Size = New System.Drawing.Size(102, 22)
        Me.ToolPrint_ZoomSplit175.Text = "175%"
        '
        'ToolPrint_ZoomSplit200
        '
        Me.ToolPrint_ZoomSplit200.Name = "ToolPrint_ZoomSplit200"
    End Sub

End Class
