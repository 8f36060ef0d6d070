Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolPrint_ZoomSplit200.Size = New System.Drawing.Size(102, 22)
        Me.ToolPrint_ZoomSplit200.Text = "200%"
        '
        'ToolPrint_ZoomSplitAuto
        '
        Me.ToolPrint_ZoomSplitAuto.Name = "ToolPrint_ZoomSplitAuto"
        Me.ToolPrint_ZoomSplitAuto.Size = New System.Drawing.Size(102, 22)
        Me.ToolPrint_ZoomSplitAuto.Text = "Auto"
        '
        'ToolPrint_Zoom
        '
        Me.ToolPrint_Zoom.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolPrint_Zoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolPrint_Zoom.Image = CType(resources.GetObject("ToolPrint_Zoom.Image"), System.Drawing.Image)
        Me.ToolPrint_Zoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrint_Zoom.Name = "ToolPrint_Zoom"
        Me.ToolPrint_Zoom.Size = New System.Drawing.Size(43, 22)
        Me.ToolPrint_Zoom.Text = "Zoom"
        Me.ToolPrint_Zoom.ToolTipText = "Zoom wechseln ..."
        '
        'ToolPrint_SEP12
        '
        Me.ToolPrint_SEP12.Name = "ToolPrint_SEP12"
        Me.ToolPrint_SEP12.Size = New System.Drawing.Size(13, 22)
        Me.ToolPrint_SEP12.Text = "  "
        '
        'ToolPrint_Size
        '
        Me.ToolPrint_Size.Name = "ToolPrint_Size"
        Me.ToolPrint_Size.Size = New System.Drawing.Size(58, 22)
        Me.ToolPrint_Size.Text = " 210 x 297"
        Me.ToolPrint_Size.ToolTipText = "Größe des bedruckbaren Bereichs ..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Vorgabe durch" &
    " Ihre" &
    " Hardware)"
        '
        'PanelCal
        '
        Me.PanelCal.BackColor = System.Drawing.Color.White
        Me.PanelCal.Controls.Add(Me.LabCalNameTopSize)
        Me.PanelCal.Controls.Add(Me.ListCal)
        Me.PanelCal.Controls.Add(Me.SymbolCal)
        Me.PanelCal.Controls.Add(Me.PanelLab)
        Me.PanelCal.Controls.Add(Me.LabCalNameTop)
        Me.PanelCal.Controls.Add(Me.CalSplitter)
        Me.PanelCal.Controls.Add(Me.CalSplitterPic)
        Me.PanelCal.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelCal.Location = New System.Drawing.Point(761, 24)
        Me.PanelCal.Name = "PanelCal"
        Me.PanelCal.Size = New System.Drawing.Size(223, 570)
        Me.PanelCal.TabIndex = 31
        '
        'LabCalNameTopSize
        '
        Me.LabCalNameTopSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabCalNameTopSize.BackColor = System.Drawing.Color.LightGray
        Me.LabCalNameTopSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCalNameTopSize.ForeColor = System.Drawing.Color.White
        Me.LabCalNameTopSize.Location = New System.Drawing.Point(117, 0)
        Me.LabCalNameTopSize.Name = "LabCalNameTopSize"
        Me.LabCalNameTopSize.Size = New System.Drawing.Size(105, 17)
        Me.LabCalNameTopSize.TabIndex = 6
        Me.LabCalNameTopSize.Text = "3 Monate"
        Me.LabCalNameTopSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListCal
        '
        Me.ListCal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ListCal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListCal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Cal1, Me.Cal2, Me.Cal3, Me.Col4})
        Me.ListCal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListCal.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListCal.ForeColor = System.Drawing.Color.Black
        Me.ListCal.FullRowSelect = True
        Me.ListCal.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListCal.HideSelection = False
        Me.ListCal.Location = New System.Drawing.Point(9, 66)
        Me.ListCal.MultiSelect = False
        Me.ListCal.Name = "ListCal"
        Me.ListCal.ShowGroups = False
        Me.ListCal.ShowItemToolTips = True
        Me.ListCal.Size = New System.Drawing.Size(214, 504)
        Me.ListCal.SmallImageList = Me.ImageListCal
        Me.ListCal.TabIndex = 1
        Me.ListCal.UseCompatibleStateImageBehavior = False
        Me.ListCal.View = System.Windows.Forms.View.Details
        '
        'Cal1
        '
        Me.Cal1.Text = "C1"
        Me.Cal1.Width = 10
        '
        'Cal2
        '
        Me.Cal2.Text = "C2"
        Me.Cal2.Width = 10
        '
        'Cal3
        '
        Me.Cal3.Text = "C3"
        Me.Cal3.Width = 200
        '
        'Col4
        '
        Me.Col4.Text = "C4"
        Me.Col4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Col4.Width = 10
        '
        'ImageListCal
        '
        Me.ImageListCal.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListCal.ImageSize = New System.Drawing.Size(4, 16)
        Me.ImageListCal.TransparentColor = System.Drawing.Color.Transparent
        '
        'SymbolCal
        '
        Me.SymbolCal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SymbolCal.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.SymbolCal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SymbolCal7, Me.SymbolCalHeute, Me.SymbolCalEdit, Me.SymbolCalNew, Me.SymbolCal_Leer, Me.SymbolCal_T, Me.SymbolCal_F, Me.SymbolCal_G})
        Me.SymbolCal.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.SymbolCal.Location = New System.Drawing.Point(9, 41)
        Me.SymbolCal.Name = "SymbolCal"
        Me.SymbolCal.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.SymbolCal.Size = New System.Drawing.Size(214, 25)
        Me.SymbolCal.TabIndex = 0
        Me.SymbolCal.Text = "ToolStrip1"
        '
        'SymbolCal7
        '
        Me.SymbolCal7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SymbolCal7.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolCal7.Image = My.Resources.Resources.clock_167
        Me.SymbolCal7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolCal7.Name = "SymbolCal7"
        Me.SymbolCal7.Size = New System.Drawing.Size(57, 22)
        Me.SymbolCal7.Text = "Übersicht"
        Me.SymbolCal7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SymbolCal7.ToolTipText = "Übersicht aller Ereignisse in den" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nächsten 7 Tagen (Strg+T)" &
    " ..."
        '
        'SymbolCalHeute
        '
        Me.SymbolCalHeute.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolCalHeute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolCalHeute.Image = My.Resources.Resources.imgcal04
        Me.SymbolCalHeute.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolCalHeute.Name = "SymbolCalHeute"
        Me.SymbolCalHeute.Size = New System.Drawing.Size(23, 22)
        Me.SymbolCalHeute.Text = "ToolStripButton1"
        Me.SymbolCalHeute.ToolTipText = """Heute"" und Monate direkt auswählen ..."
        '
        'SymbolCalEdit
        '
        Me.SymbolCalEdit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolCalEdit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolCalEdit.Image = CType(resources.GetObject("SymbolCalEdit.Image"), System.Drawing.Image)
        Me.SymbolCalEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolCalEdit.Name = "SymbolCalEdit"
        Me.SymbolCalEdit.Size = New System.Drawing.Size(23, 22)
        Me.SymbolCalEdit.Text = "Bearbeiten"
        Me.SymbolCalEdit.ToolTipText = "Termin oder Serie bearbeiten ..."
        Me.SymbolCalEdit.Visible = False
        '
        'SymbolCalNew
        '
        Me.SymbolCalNew.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.SymbolCalNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SymbolCalNew.Image = My.Resources.Resources.imgcal10
        Me.SymbolCalNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolCalNew.Name = "SymbolCalNew"
        Me.SymbolCalNew.Size = New System.Drawing.Size(23, 22)
        Me.SymbolCalNew.Text = "Erstellen"
        Me.SymbolCalNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SymbolCalNew.ToolTipText = "Neuen Termin erstellen ..."
        Me.SymbolCalNew.Visible = False
        '
        'SymbolCal_Leer
        '
        Me.SymbolCal_Leer.Name = "SymbolCal_Leer"
        Me.SymbolCal_Leer.Size = New System.Drawing.Size(6, 25)
        '
        'SymbolCal_T
        '
        Me.SymbolCal_T.BackgroundImage = My.Resources.Resources.clock_16o
        Me.SymbolCal_T.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SymbolCal_T.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SymbolCal_T.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolCal_T.ForeColor = System.Drawing.Color.Gray
        Me.SymbolCal_T.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolCal_T.Name = "SymbolCal_T"
        Me.SymbolCal_T.Size = New System.Drawing.Size(23, 22)
        Me.SymbolCal_T.Text = "T"
        Me.SymbolCal_T.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SymbolCal_T.ToolTipText = "Termine ein- bzw. ausblenden ..."
        '
        'SymbolCal_F
        '
        Me.SymbolCal_F.BackgroundImage = My.Resources.Resources.clock_16o
        Me.SymbolCal_F.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SymbolCal_F.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SymbolCal_F.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolCal_F.ForeColor = System.Drawing.Color.Gray
        Me.SymbolCal_F.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolCal_F.Name = "SymbolCal_F"
        Me.SymbolCal_F.Size = New System.Drawing.Size(23, 22)
        Me.SymbolCal_F.Text = "F"
        Me.SymbolCal_F.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SymbolCal_F.ToolTipText = "Feiertage und zusätzliche Informationen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ein- bzw. aus" &
    "blenden ..."
        '
        'SymbolCal_G
        '
        Me.SymbolCal_G.BackgroundImage = My.Resources.Resources.clock_16o
        Me.SymbolCal_G.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SymbolCal_G.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SymbolCal_G.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolCal_G.ForeColor = System.Drawing.Color.Gray
        Me.SymbolCal_G.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SymbolCal_G.Name = "SymbolCal_G"
        Me.SymbolCal_G.Size = New System.Drawing.Size(23, 22)
        Me.SymbolCal_G.Text = "G"
        Me.SymbolCal_G.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.SymbolCal_G.ToolTipText = "Geburtstage ein- bzw. ausblenden ..."
        '
        'PanelLab
        '
        Me.PanelLab.BackColor = System.Drawing.Color.White
        Me.PanelLab.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLab.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLab.ForeColor = System.Drawing.Color.Gray
        Me.PanelLab.Location = New System.Drawing.Point(9, 17)
        Me.PanelLab.Name = "PanelLab"
        Me.PanelLab.Size = New System.Drawing.Size(214, 24)
        Me.PanelLab.TabIndex = 3
        Me.PanelLab.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabCalNameTop
        '
        Me.LabCalNameTop.BackColor = System.Drawing.Color.LightGray
        Me.LabCalNameTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabCalNameTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCalNameTop.ForeColor = System.Drawing.Color.White
        Me.LabCalNameTop.Location = New System.Drawing.Point(9, 0)
        Me.LabCalNameTop.Name = "LabCalNameTop"
        Me.LabCalNameTop.Size = New System.Drawing.Size(214, 17)
        Me.LabCalNameTop.TabIndex = 4
        Me.LabCalNameTop.Text = "Kalender"
        Me.LabCalNameTop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CalSplitterPic
        '
        Me.CalSplitterPic.Dock = System.Windows.Forms.DockStyle.Left
        Me.CalSplitterPic.Location = New System.Drawing.Point(0, 0)
        Me.CalSplitterPic.Name = "CalSplitterPic"
        Me.CalSplitterPic.Size = New System.Drawing.Size(6, 570)
        Me.CalSplitterPic.TabIndex = 7
        '
        'ContextC
        '
        Me.ContextC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextC_ShowGebData, Me.ContextC_CalTerNew, Me.ContextC_CalTerEdit, Me.ContextC_CalTerDelete, Me.ContextC_CalTerDeleteOld, Me.ContextS_CalSep1, Me.ContextC_CalTerTable, Me.ContextC_CalSep2, Me.ContextC_ExportCSV, Me.ContextS_CalSep3, Me.ContextC_CalSet, Me.ContextC_Geburt, Me.ContextS_CalSep4, Me.ContextC_CalOff})
        Me.ContextC.Name = "ContextC"
        Me.ContextC.Size = New System.Drawing.Size(224, 248)
        '
        'ContextC_ShowGebData
        '
        Me.ContextC_ShowGebData.Image = CType(resources.GetObject("ContextC_ShowGebData.Image"), System.Drawing.Image)
        Me.ContextC_ShowGebData.Name = "ContextC_ShowGebData"
        Me.ContextC_ShowGebData.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_ShowGebData.Text = "Datensatz anzeigen"
        Me.ContextC_ShowGebData.Visible = False
        '
        'ContextC_CalTerNew
        '
        Me.ContextC_CalTerNew.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextC_CalTerNew.Image = My.Resources.Resources.imgcal10
        Me.ContextC_CalTerNew.Name = "ContextC_CalTerNew"
        Me.ContextC_CalTerNew.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_CalTerNew.Text = "Neuen Termin erstellen"
        Me.ContextC_CalTerNew.Visible = False
        '
        'ContextC_CalTerEdit
        '
        Me.ContextC_CalTerEdit.Image = CType(resources.GetObject("ContextC_CalTerEdit.Image"), System.Drawing.Image)
        Me.ContextC_CalTerEdit.Name = "ContextC_CalTerEdit"
        Me.ContextC_CalTerEdit.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_CalTerEdit.Text = "Bearbeiten"
        '
        'ContextC_CalTerDelete
        '
        Me.ContextC_CalTerDelete.Image = My.Resources.Resources.delete_16
        Me.ContextC_CalTerDelete.Name = "ContextC_CalTerDelete"
        Me.ContextC_CalTerDelete.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_CalTerDelete.Text = "Löschen"
        '
        'ContextC_CalTerDeleteOld
        '
        Me.ContextC_CalTerDeleteOld.Name = "ContextC_CalTerDeleteOld"
        Me.ContextC_CalTerDeleteOld.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_CalTerDeleteOld.Text = "Alte Termine löschen"
        '
        'ContextS_CalSep1
        '
        Me.ContextS_CalSep1.Name = "ContextS_CalSep1"
        Me.ContextS_CalSep1.Size = New System.Drawing.Size(220, 6)
        '
        'ContextC_CalTerTable
        '
        Me.ContextC_CalTerTable.Image = My.Resources.Resources.clock_167
        Me.ContextC_CalTerTable.Name = "ContextC_CalTerTable"
        Me.ContextC_CalTerTable.ShortcutKeyDisplayString = "Strg+T"
        Me.ContextC_CalTerTable.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_CalTerTable.Text = "Übersicht"
        '
        'ContextC_CalSep2
        '
        Me.ContextC_CalSep2.Name = "ContextC_CalSep2"
        Me.ContextC_CalSep2.Size = New System.Drawing.Size(220, 6)
        '
        'ContextC_ExportCSV
        '
        Me.ContextC_ExportCSV.Name = "ContextC_ExportCSV"
        Me.ContextC_ExportCSV.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_ExportCSV.Text = "Termine als (*.csv) speichern"
        '
        'ContextS_CalSep3
        '
        Me.ContextS_CalSep3.Name = "ContextS_CalSep3"
        Me.ContextS_CalSep3.Size = New System.Drawing.Size(220, 6)
        '
        'ContextC_CalSet
        '
        Me.ContextC_CalSet.Image = My.Resources.Resources.editopt_16w
        Me.ContextC_CalSet.Name = "ContextC_CalSet"
        Me.ContextC_CalSet.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_CalSet.Text = "Einrichten"
        '
        'ContextC_Geburt
        '
        Me.ContextC_Geburt.Image = My.Resources.Resources.clock_16
        Me.ContextC_Geburt.Name = "ContextC_Geburt"
        Me.ContextC_Geburt.ShortcutKeyDisplayString = "F5"
        Me.ContextC_Geburt.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_Geburt.Text = "Geburtstage prüfen"
        '
        'ContextS_CalSep4
        '
        Me.ContextS_CalSep4.Name = "ContextS_CalSep4"
        Me.ContextS_CalSep4.Size = New System.Drawing.Size(220, 6)
        '
        'ContextC_CalOff
        '
        Me.ContextC_CalOff.Name = "ContextC_CalOff"
        Me.ContextC_CalOff.Size = New System.Drawing.Size(223, 22)
        Me.ContextC_CalOff.Text = "Kalender ausblenden"
        '
        'ContextCCal
        '
        Me.ContextCCal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextCCal_Heute, Me.ContextCCal_Sep1, Me.ContextCCal_01, Me.ContextCCal_02, Me.ContextCCal_03, Me.ContextCCal_04, Me.ContextCCal_05, Me.ContextCCal_06, Me.ContextCCal_07, Me.ContextCCal_08, Me.ContextCCal_09, Me.ContextCCal_10, Me.ContextCCal_11, Me.ContextCCal_12})
        Me.ContextCCal.Name = "ContextCCal"
        Me.ContextCCal.Size = New System.Drawing.Size(107, 296)
        '
        'ContextCCal_Heute
        '
        Me.ContextCCal_Heute.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextCCal_Heute.Image = My.Resources.Resources.imgcal04
        Me.ContextCCal_Heute.Name = "ContextCCal_Heute"
        Me.ContextCCal_Heute.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_Heute.Text = "Heute"
        '
        'ContextCCal_Sep1
        '
        Me.ContextCCal_Sep1.Name = "ContextCCal_Sep1"
        Me.ContextCCal_Sep1.Size = New System.Drawing.Size(103, 6)
        '
        'ContextCCal_01
        '
        Me.ContextCCal_01.Name = "ContextCCal_01"
        Me.ContextCCal_01.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_01.Text = "Leer"
        '
        'ContextCCal_02
        '
        Me.ContextCCal_02.Name = "ContextCCal_02"
        Me.ContextCCal_02.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_02.Text = "Leer"
        '
        'ContextCCal_03
        '
        Me.ContextCCal_03.Name = "ContextCCal_03"
        Me.ContextCCal_03.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_03.Text = "Leer"
        '
        'ContextCCal_04
        '
        Me.ContextCCal_04.Name = "ContextCCal_04"
        Me.ContextCCal_04.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_04.Text = "Leer"
        Me.ContextCCal_04.Visible = False
        '
        'ContextCCal_05
        '
        Me.ContextCCal_05.Name = "ContextCCal_05"
        Me.ContextCCal_05.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_05.Text = "Leer"
        Me.ContextCCal_05.Visible = False
        '
        'ContextCCal_06
        '
        Me.ContextCCal_06.Name = "ContextCCal_06"
        Me.ContextCCal_06.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_06.Text = "Leer"
        Me.ContextCCal_06.Visible = False
        '
        'ContextCCal_07
        '
        Me.ContextCCal_07.Name = "ContextCCal_07"
        Me.ContextCCal_07.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_07.Text = "Leer"
        Me.ContextCCal_07.Visible = False
        '
        'ContextCCal_08
        '
        Me.ContextCCal_08.Name = "ContextCCal_08"
        Me.ContextCCal_08.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_08.Text = "Leer"
        Me.ContextCCal_08.Visible = False
        '
        'ContextCCal_09
        '
        Me.ContextCCal_09.Name = "ContextCCal_09"
        Me.ContextCCal_09.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_09.Text = "Leer"
        Me.ContextCCal_09.Visible = False
        '
        'ContextCCal_10
        '
        Me.ContextCCal_10.Name = "ContextCCal_10"
        Me.ContextCCal_10.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_10.Text = "Leer"
        Me.ContextCCal_10.Visible = False
        '
        'ContextCCal_11
        '
        Me.ContextCCal_11.Name = "ContextCCal_11"
        Me.ContextCCal_11.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_11.Text = "Leer"
        Me.ContextCCal_11.Visible = False
        '
        'ContextCCal_12
        '
        Me.ContextCCal_12.Name = "ContextCCal_12"
        Me.ContextCCal_12.Size = New System.Drawing.Size(106, 22)
        Me.ContextCCal_12.Text = "Leer"
        Me.ContextCCal_12.Visible = False
        '
        'PanelStart
        '
        Me.PanelStart.BackColor = System.Drawing.Color.White
        Me.PanelStart.Controls.Add(Me.PanelStartLab)
        Me.PanelStart.Controls.Add(Me.PanelStartPic)
        Me.PanelStart.Location = New System.Drawing.Point(0, 200)
        Me.PanelStart.Name = "PanelStart"
        Me.PanelStart.Size = New System.Drawing.Size(243, 200)
        Me.PanelStart.TabIndex = 32
        Me.PanelStart.Visible = False
        '
        'PanelStartLab
        '
        Me.PanelStartLab.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelStartLab.Location = New System.Drawing.Point(0, 178)
        Me.PanelStartLab.Name = "PanelStartLab"
        Me.PanelStartLab.Size = New System.Drawing.Size(178, 21)
        Me.PanelStartLab.TabIndex = 1
        Me.PanelStartLab.Text = "Einen Moment bitte ..."
        Me.PanelStartLab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelStartPic
        '
        Me.PanelStartPic.BackColor = System.Drawing.Color.FromArgb(CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.PanelStartPic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PanelStartPic.Location = New System.Drawing.Point(0, 0)
        Me.PanelStartPic.Name = "PanelStartPic"
        Me.PanelStartPic.Size = New System.Drawing.Size(200, 200)
        Me.PanelStartPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PanelStartPic.TabIndex = 0
        Me.PanelStartPic.TabStop = False
        '
        'TimerDateCal
        '
        Me.TimerDateCal.Interval = 250
        '
        'UpdateWorker
        '
        Me.UpdateWorker.WorkerReportsProgress = True
        Me.UpdateWorker.WorkerSupportsCancellation = True
        '
        'ContextL
        '
        Me.ContextL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextL00, Me.ContextLSep1, Me.ContextL01, Me.ContextL02, Me.ContextL03, Me.ContextL04, Me.ContextL05, Me.ContextL06, Me.ContextL07, Me.ContextL08, Me.ContextL09, Me.ContextL10, Me.ContextLSep2, Me.ContextL_Set})
        Me.ContextL.Name = "ContextL"
        Me.ContextL.Size = New System.Drawing.Size(185, 280)
        '
        'ContextL00
        '
        Me.ContextL00.Image = My.Resources.Resources.file_edit
        Me.ContextL00.Name = "ContextL00"
        Me.ContextL00.Size = New System.Drawing.Size(184, 22)
        Me.ContextL00.Text = "&Datensatz bearbeiten"
        '
        'ContextLSep1
        '
        Me.ContextLSep1.Name = "ContextLSep1"
        Me.ContextLSep1.Size = New System.Drawing.Size(181, 6)
        '
        'ContextL01
        '
        Me.ContextL01.Name = "ContextL01"
        Me.ContextL01.Size = New System.Drawing.Size(184, 22)
        Me.ContextL01.Text = "An&schrift"
        '
        'ContextL02
        '
        Me.ContextL02.Name = "ContextL02"
        Me.ContextL02.Size = New System.Drawing.Size(184, 22)
        Me.ContextL02.Text = "&Links"
        '
        'ContextL03
        '
        Me.ContextL03.Name = "ContextL03"
        Me.ContextL03.Size = New System.Drawing.Size(184, 22)
        Me.ContextL03.Text = "&Privat"
        '
        'ContextL04
        '
        Me.ContextL04.Name = "ContextL04"
        Me.ContextL04.Size = New System.Drawing.Size(184, 22)
        Me.ContextL04.Text = "&Geschäftlich"
        '
        'ContextL05
        '
        Me.ContextL05.Name = "ContextL05"
        Me.ContextL05.Size = New System.Drawing.Size(184, 22)
        Me.ContextL05.Text = "&Bank"
        '
        'ContextL06
        '
        Me.ContextL06.Name = "ContextL06"
        Me.ContextL06.Size = New System.Drawing.Size(184, 22)
        Me.ContextL06.Text = "&Sonstiges"
        '
        'ContextL07
        '
        Me.ContextL07.Name = "ContextL07"
        Me.ContextL07.Size = New System.Drawing.Size(184, 22)
        Me.ContextL07.Text = "Zusatz-&A"
        '
        'ContextL08
        '
        Me.ContextL08.Name = "ContextL08"
        Me.ContextL08.Size = New System.Drawing.Size(184, 22)
        Me.ContextL08.Text = "Zusatz-&B"
        '
        'ContextL09
        '
        Me.ContextL09.Name = "ContextL09"
        Me.ContextL09.Size = New System.Drawing.Size(184, 22)
        Me.ContextL09.Text = "Zusatz-&C"
        '
        'ContextL10
        '
        Me.ContextL10.Name = "ContextL10"
        Me.ContextL10.Size = New System.Drawing.Size(184, 22)
        Me.ContextL10.Text = "&Foto"
        '
        'ContextLSep2
        '
        Me.ContextLSep2.Name = "ContextLSep2"
        Me.ContextLSep2.Size = New System.Drawing.Size(181, 6)
        '
        'ContextL_Set
        '
        Me.ContextL_Set.Image = My.Resources.Resources.editopt_16w
        Me.ContextL_Set.Name = "ContextL_Set"
        Me.ContextL_Set.Size = New System.Drawing.Size(184, 22)
        Me.ContextL_Set.Text = "&Optionen anzeigen"
        '
        'TimerTestversion
        '
        Me.TimerTestversion.Interval = 500
        '
        'ContextFSize
        '
        Me.ContextFSize.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextFSize_Min, Me.ContextFSize_Def, Me.ContextFSize_Big, Me.ContextFSize_Max})
        Me.ContextFSize.Name = "ContextFSize"
        Me.ContextFSize.Size = New System.Drawing.Size(122, 92)
        '
        'ContextFSize_Min
        '
        Me.ContextFSize_Min.Name = "ContextFSize_Min"
        Me.ContextFSize_Min.Size = New System.Drawing.Size(121, 22)
        Me.ContextFSize_Min.Text = "Klein"
        '
        'ContextFSize_Def
        '
        Me.ContextFSize_Def.Name = "ContextFSize_Def"
        Me.ContextFSize_Def.Size = New System.Drawing.Size(121, 22)
        Me.ContextFSize_Def.Text = "Standard"
        '
        'ContextFSize_Big
        '
        Me.ContextFSize_Big.Name = "ContextFSize_Big"
        Me.ContextFSize_Big.Size = New System.Drawing.Size(121, 22)
        Me.ContextFSize_Big.Text = "Groß"
        '
        'ContextFSize_Max
        '
        Me.ContextFSize_Max.Name = "ContextFSize_Max"
        Me.ContextFSize_Max.Size = New System.Drawing.Size(121, 22)
        Me.ContextFSize_Max.Text = "Maximal"
        '
        'TimerForm6Close
        '
        Me.TimerForm6Close.Interval = 250
        '
        'TimerConnect
        '
        Me.TimerConnect.Interval = 20000
        '
        'Timer_NormetoStart
        '
        Me.Timer_NormetoStart.Interval = 500
        '
        'LabelNet
        '
        Me.LabelNet.BackColor = System.Drawing.Color.DarkOrange
        Me.LabelNet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelNet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelNet.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNet.ForeColor = System.Drawing.Color.White
        Me.LabelNet.Location = New System.Drawing.Point(0, 0)
        Me.LabelNet.Name = "LabelNet"
        Me.LabelNet.Size = New System.Drawing.Size(984, 0)
        Me.LabelNet.TabIndex = 0
        Me.LabelNet.Text = "Die Datenbank ist schreibgeschützt. Es können keine Änderungen vorgenommen werden." &
    ""
        Me.LabelNet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelNet.Visible = False
        '
        'PanelWriteOnly
        '
        Me.PanelWriteOnly.BackColor = System.Drawing.Color.Orange
        Me.PanelWriteOnly.Controls.Add(Me.LabelNet)
        Me.PanelWriteOnly.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelWriteOnly.ForeColor = System.Drawing.Color.DarkOrange
        Me.PanelWriteOnly.Location = New System.Drawing.Point(0, 651)
        Me.PanelWriteOnly.Name = "PanelWriteOnly"
        Me.PanelWriteOnly.Size = New System.Drawing.Size(984, 0)
        Me.PanelWriteOnly.TabIndex = 27
        Me.PanelWriteOnly.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(984, 651)
        Me.Controls.Add(Me.PanelStart)
        Me.Controls.Add(Me.Split1)
        Me.Controls.Add(Me.PanelCal)
        Me.Controls.Add(Me.PanelPrint)
        Me.Controls.Add(Me.Kurz)
        Me.Controls.Add(Me.DMenu)
        Me.Controls.Add(Me.PanelColor)
        Me.Controls.Add(Me.Status1)
        Me.Controls.Add(Me.PanelWriteOnly)
        Me.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.DMenu
        Me.MinimumSize = New System.Drawing.Size(1000, 690)
        Me.Name = "Form1"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Adress Little"
        Me.Split1.Panel1.ResumeLayout(False)
        Me.Split1.Panel2.ResumeLayout(False)
        CType(Me.Split1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split1.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.PanelA.PerformLayout()
        CType(Me.PanelAPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Symbol.ResumeLayout(False)
        Me.Symbol.PerformLayout()
        Me.XMenu.ResumeLayout(False)
        Me.PanelKurz.ResumeLayout(False)
        Me.PanelLogo.ResumeLayout(False)
        CType(Me.PanelLogo_Pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelGRP.ResumeLayout(False)
        Me.PanelGRP.PerformLayout()
        Me.ContextP.ResumeLayout(False)
        Me.PanelLeg.ResumeLayout(False)
        Me.PanelLeg.PerformLayout()
        CType(Me.PanLeg_Pic12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanLeg_Pic11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanLeg_Pic10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanLeg_Pic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanLeg_Pic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanLeg_Pic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanLeg_Pic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanLeg_Pic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanLeg_Pic4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelToolV.ResumeLayout(False)
        Me.PanelToolV.PerformLayout()
        Me.ToolV.ResumeLayout(False)
        Me.ToolV.PerformLayout()
        Me.ProPanel.ResumeLayout(False)
        Me.ContextG.ResumeLayout(False)
        CType(Me.GRPPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelB.ResumeLayout(False)
        Me.PanelB.PerformLayout()
        Me.SymbolBlatt.ResumeLayout(False)
        Me.SymbolBlatt.PerformLayout()
        CType(Me.PanelBPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split2.Panel1.ResumeLayout(False)
        Me.Split2.Panel2.ResumeLayout(False)
        Me.Split2.Panel2.PerformLayout()
        CType(Me.Split2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Split2.ResumeLayout(False)
        Me.PanelALL.ResumeLayout(False)
        Me.PanelALL.PerformLayout()
        CType(Me.PicL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureSTA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GSP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FotoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BMenu.ResumeLayout(False)
        CType(Me.PictureOben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarkBem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FotoBig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextLnk.ResumeLayout(False)
        Me.Kurz.ResumeLayout(False)
        Me.Kurz.PerformLayout()
        Me.ContextZ.ResumeLayout(False)
        Me.DMenu.ResumeLayout(False)
        Me.DMenu.PerformLayout()
        Me.Status1.ResumeLayout(False)
        Me.Status1.PerformLayout()
        Me.Cont_Fav.ResumeLayout(False)
        Me.ContextS.ResumeLayout(False)
        Me.PanelPrint.ResumeLayout(False)
        Me.PanelPrint.PerformLayout()
        Me.ToolPrint.ResumeLayout(False)
        Me.ToolPrint.PerformLayout()
        Me.PanelCal.ResumeLayout(False)
        Me.PanelCal.PerformLayout()
        Me.SymbolCal.ResumeLayout(False)
        Me.SymbolCal.PerformLayout()
        Me.ContextC.ResumeLayout(False)
        Me.ContextCCal.ResumeLayout(False)
        Me.PanelStart.ResumeLayout(False)
        CType(Me.PanelStartPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextL.ResumeLayout(False)
        Me.ContextFSize.ResumeLayout(False)
        Me.PanelWriteOnly.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
