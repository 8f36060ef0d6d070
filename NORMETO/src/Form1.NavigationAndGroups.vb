' Runs the main window's internal commands: importing records, creating a portable copy of the
' program, jumping between a record and its group list, history navigation in the group tree, a
' birthday view, emptying the trash, and creating, renaming and moving groups. Every command works
' on shared form state: the 1-based DATA array with DataSumme entries, the current record
' DataIndex, the TreeU group table and TreeView1, and the DataSave flag that marks pending
' changes. Groups are path strings in each record's GRA field, and paths starting with
' "Papierkorb\" count as the trash. Most commands that change data follow the same order: change
' DATA, sort it, rebuild the tree with Tree_Load, select a node, then refresh the menus and the
' status bar.
#Region "Imports"
Imports System.Data
Imports System.IO
Imports System.Threading
Imports Microsoft.VisualBasic
#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form1 - Deklarationsteil"
#Region "AES Modus : Universalflag"
#End Region
#Region "Me"
#End Region
#Region "Steuerelemente"
#End Region
#End Region
#Region "Intern"
    ''' <summary>
    ''' FirstStart is True when import is offered before any data exists. If records were imported
    ''' in that case, the window closes with Neustart set. The import folder is remembered only when
    ''' a file is chosen. The file's extension then picks one of three import paths.
    ''' </summary>
    Private Sub Intern_Import(ByVal FirstStart As Boolean)
        Dim ir As Integer
        Dim acSum As Integer
        Grund.Ant4All = False
        ' A write-protected database imports nothing, so it also never reaches the restart at the
        ' end.
        If Schreibschutz = True Then Exit Sub
        ' The dialog starts in the last import folder only if that folder is set and still exists,
        ' and otherwise in the documents folder.
        If ASet.f1_ImportFolder <> "" Then
            If Directory.Exists(ASet.f1_ImportFolder) = True Then
                OpenDialog.InitialDirectory = ASet.f1_ImportFolder
            Else
                OpenDialog.InitialDirectory = WinDocFolder
            End If
        Else
            OpenDialog.InitialDirectory = WinDocFolder
        End If
        OpenDialog.FileName = ""
        OpenDialog.Filter = "Alle Formate (*.alrx, *.csv, *.vcf)|*.alrx;*.csv;*.vcf"
        OpenDialog.FilterIndex = 1
        OpenDialog.RestoreDirectory = True
        OpenDialog.CheckFileExists = True
        OpenDialog.Title = "Datei für den Import auswählen ..."
        OpenDialog.AutoUpgradeEnabled = True
        If OpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ASet.f1_ImportFolder = AddBackS(FolderPathOnly(OpenDialog.FileName))

            ' The cases compare against the bare extensions "alrx", "csv" and "vcf". Any other
            ' extension matches no case, and only the status reset and the FirstStart check run.
            Select Case ExtOnly(OpenDialog.FileName, True)

                Case "alrx"
                    Status_PanelInfo("Datensätze importieren ...", 0)
                    Thread.Sleep(100)
                    ImportAlrx(OpenDialog.FileName)
                    Status_PanelInfo_Off(0, False)

                Case "csv"
                    ' The record count is saved before the CSV import so the code can later tell
                    ' whether records were added.
                    acSum = DataSumme
                    If FileInUse(OpenDialog.FileName) = True Then
                        MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & OpenDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
                    Else
                        Status_PanelInfo("Datensätze importieren ...", 0)
                        Thread.Sleep(100)
                        ' An empty database is reset before the import dialog adds to it.
                        If DataSumme = 0 Then Call Zero_Database()
                        ImportDefault_CSVfile = OpenDialog.FileName
                        ANT41 = False
                        Form41Typ = False
                        ' Form41 does the CSV import and reports success through ANT41. Only on
                        ' success is the database written, backed up, re-sorted and shown again.
                        Form41.ShowDialog()
                        If ANT41 = True Then
                            Call DataBase_Write6400(True)
                            Call DataBase_Backup(False, False)
                            DataIndex = 1
                            Call Data_Sort()
                            Call Tree_Load()
                            Call Tree_Select()
                            DataSave = True
                            Call Menu_ON()
                            Call Menu_Set()
                            Call Status_Set()
                            If ASet.f8_CalGeb = True Then Call ListCal_Load(False)
                            ' Clears the MARK flag on every record, the new ones included, after a
                            ' successful import.
                            For ir = 1 To DataSumme
                                DATA(ir).MARK = False
                            Next ir
                            If ASet.f7_chkNoInfo = False Then
                                MSG_SHOW(Me, 1, 1, 1, "Der Import der Datensätze wurde erfolgreich abgeschlossen.", "")
                            End If
                        End If
                        Status_PanelInfo_Off(200, False)
                    End If
                    ' This also runs when the file was locked, but then acSum equals DataSumme and
                    ' nothing happens. Example: 10 records before and 12 after leads to a search
                    ' for the first record whose BEZ equals Form41Data, which becomes current if
                    ' found.
                    If acSum < DataSumme Then
                        Dim acIndex As Integer
                        For ir = 1 To DataSumme
                            If DATA(ir).BEZ = Form41Data Then
                                acIndex = ir
                                Exit For
                            End If
                        Next ir
                        If acIndex > 0 Then DataIndex = acIndex
                        Call Tree_Load()
                        Call Tree_Select()
                    End If

                Case "vcf"
                    If FileInUse(OpenDialog.FileName) = True Then
                        MSG_SHOW(Me, 1, 3, 1, "Der Zugriff auf die Datei " & ANF & OpenDialog.FileName & ANF & " wurde verweigert! Der Zugriff wird durch ein anderes Programm gesperrt.", "")
                    Else
                        Call VCard_ReadData(OpenDialog.FileName)
                    End If

            End Select
        End If
        ' Runs on every path, including a cancelled dialog.
        Status_PanelInfo_STARTNULL()
        If FirstStart = True And DataSumme > 0 Then
            Neustart = True
            Close()
        End If
    End Sub
    ''' <summary>
    ''' Creates a portable copy in a folder the user picks. The folder must be empty and must not
    ''' already hold normeto.exe. The data file goes into an "adb\" subfolder. The calendar file,
    ''' the executables, the libraries and the settings go into the folder itself.
    ''' </summary>
    Private Sub Intern_Make_Portable()
        Dim answer As DialogResult
        FolderDialog.SelectedPath = WinDocFolder
        FolderDialog.Description = "Geben Sie einen LEEREN Ordner an, der für Adress Little als Portable-Version verwendet werden soll."
        FolderDialog.ShowNewFolderButton = True
        answer = FolderDialog.ShowDialog()
        If answer = Windows.Forms.DialogResult.OK Then
            ' From here on, errors do not stop the method. Each failing step is skipped, and
            ' Err().Number is checked once after all copies.
            On Error Resume Next
            If FolderIsEmpty(FolderDialog.SelectedPath) = True Then
                If File.Exists(AddBackS(FolderDialog.SelectedPath) & "normeto.exe") = False Then
                    Dim NewFolder As String
                    Dim NewDataFolder As String
                    Me.Cursor = Cursors.WaitCursor
                    NewFolder = AddBackS(FolderDialog.SelectedPath)
                    NewDataFolder = AddBackS(FolderDialog.SelectedPath) & "adb\"
                    ' The data subfolder is created if needed, and copying runs only if it exists
                    ' afterwards.
                    If Directory.Exists(NewDataFolder) = False Then
                        Directory.CreateDirectory(NewDataFolder)
                    End If
                    If Directory.Exists(NewDataFolder) = True Then
                        If File.Exists(DataFolder & DataFile) = True Then
                            ' File.Copy without an overwrite flag throws if the target exists, so
                            ' each target is deleted first. The same pattern repeats for every
                            ' file below, and a missing source file is simply skipped.
                            If File.Exists(NewDataFolder & DataFile) = True Then File.Delete(NewDataFolder & DataFile)
                            File.Copy(DataFolder & DataFile, NewDataFolder & DataFile)
                        End If
                        If File.Exists(DataFolder & CalFile) = True Then
                            If File.Exists(NewFolder & CalFile) = True Then File.Delete(NewFolder & CalFile)
                            File.Copy(DataFolder & CalFile, NewFolder & CalFile)
                        End If
                        If File.Exists(ExeFolder & ExeFile) = True Then
                            If File.Exists(NewFolder & ExeFile) = True Then File.Delete(NewFolder & ExeFile)
                            File.Copy(ExeFolder & ExeFile, NewFolder & ExeFile)
                        End If
                        If File.Exists(ExeFolder & "adrlon.exe") = True Then
                            If File.Exists(NewFolder & "adrlon.exe") = True Then File.Delete(NewFolder & "adrlon.exe")
                            File.Copy(ExeFolder & "adrlon.exe", NewFolder & "adrlon.exe")
                        End If
                        If File.Exists(ExeFolder & "adrlre.exe") = True Then
                            If File.Exists(NewFolder & "adrlre.exe") = True Then File.Delete(NewFolder & "adrlre.exe")
                            File.Copy(ExeFolder & "adrlre.exe", NewFolder & "adrlre.exe")
                        End If
                        If File.Exists(ExeFolder & "normeto.dll") = True Then
                            If File.Exists(NewFolder & "normeto.dll") = True Then File.Delete(NewFolder & "normeto.dll")
                            File.Copy(ExeFolder & "normeto.dll", NewFolder & "normeto.dll")
                        End If
                        ' What the build puts beside normeto.exe for it to run (dllmap, binding redirects).
                        For Each PFile As String In {"normeto.exe.config", "adrlre.exe.config", "libwinapi.so", "System.Resources.Extensions.dll", "System.Memory.dll", "System.Buffers.dll", "System.Numerics.Vectors.dll", "System.Runtime.CompilerServices.Unsafe.dll"}
                            If File.Exists(ExeFolder & PFile) = True Then
                                If File.Exists(NewFolder & PFile) = True Then File.Delete(NewFolder & PFile)
                                File.Copy(ExeFolder & PFile, NewFolder & PFile)
                            End If
                        Next
                        ' FileMode.Create overwrites any existing normeto.pdf.
                        Dim bw2 As New BinaryWriter(New FileStream(NewFolder & "normeto.pdf", FileMode.Create))
                        bw2.Write(My.Resources.normeto)
                        bw2.Close()
                    End If
                    ' The cursor is reset before the error check, so it returns to normal on both
                    ' outcomes.
                    Me.Cursor = Cursors.Default
                    ' Zero means every step since On Error Resume Next succeeded. Only then is the
                    ' new normeto.exe marked and this window closed.
                    If Err().Number = 0 Then
                        ' Settings are written into the new folder, with "bkp\" under it passed as
                        ' the second argument, before the user is told to start the copy.
                        Setting_SaveAsByte(NewFolder & SettingsFile, NewFolder & "bkp\")
                        MSG_SHOW(Me, 1, 1, 1, "Starten Sie bitte die Datei " & ANF & "normeto.exe" & ANF & " mit einem Doppelklick im folgenden Ordner.", "")
                        OpenDocument_Mark(NewFolder & "normeto.exe")
                        Close()
                    Else
                        MSG_SHOW(Me, 1, 3, 1, "Die Portable-Version konnte nicht im angegebenen Ordner erstellt werden! Fehlercode " & Err().Number, "")
                    End If
                    On Error GoTo 0
                Else
                    MSG_SHOW(Me, 1, 1, 1, "Es existiert bereits eine Portable-Version von Adress Little im angegebenen Ordner!", "")
                End If
            Else
                MSG_SHOW(Me, 1, 1, 1, "Der Ordner enthält bereits Daten und kann nicht für das Erstellen einer Portable-Version verwendet werden!", "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the current record inside its group. The record's GRA path is selected in the tree,
    ''' which reloads ListGrpAll. The matching list row is then found by its Tag and selected.
    ''' Nothing happens unless DataIndex points at an existing record.
    ''' </summary>
    Private Sub Intern_GoFolder()
        On Error Resume Next
        If DataIndex > 0 And DataIndex <= DataSumme Then
            Dim tempID As Integer = DataIndex
            Dim ir As Integer
            Dim select_index As Integer = 0
            ListFileLoad_MerkIndex = 0
            ' The path is read before the tree selection, because selecting a node can change
            ' DataIndex.
            Dim tempPath As String = DATA(DataIndex).GRA
            Tree_SelectbyNODE(GetNode(tempPath))
            ' The list is searched only if the node selection left a row selected. All rows are
            ' first cleared so only the target row ends up selected.
            If ListGrpAll.SelectedItems.Count > 0 Then
                For ir = 0 To ListGrpAll.Items.Count - 1
                    ListGrpAll.Items(ir).Selected = False
                    ListGrpAll.Items(ir).Focused = False
                Next ir
                ' DataIndex is restored to the record that was current on entry, since the tree
                ' selection may have moved it.
                DataIndex = tempID
                For ir = 0 To ListGrpAll.Items.Count - 1
                    ' Each row's Tag holds the DATA index of its record. select_index is one more
                    ' than the row number, so 0 means no row was found.
                    If CInt(ListGrpAll.Items(ir).Tag) = DataIndex Then
                        select_index = ir + 1
                        Exit For
                    End If
                Next ir
                If select_index > 0 Then
                    Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " - " & DataIndex & " - " & DATA(DataIndex).BEZ)
                    ListGrpAll.Items(select_index - 1).Selected = True
                    ListGrpAll.Items(select_index - 1).Focused = True
                    ListGrpAll.Items(select_index - 1).EnsureVisible()
                End If
            End If
            ' The list is made visible and focused even when no matching row was found.
            ListGrpAll.Visible = True
            If ListGrpAll.CanFocus = True Then ListGrpAll.Focus()
            ListGrpAll.Select()
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' The reverse of Intern_GoFolder. The first selected row of ListGrpAll becomes the current
    ''' record through its Tag, and the tree selection, menus and status bar are refreshed for it.
    ''' </summary>
    Private Sub Intern_GoData()
        On Error Resume Next
        If ListGrpAll.SelectedItems.Count > 0 Then
            Dim tempID As Integer = DataIndex
            Dim ir As Integer
            Dim select_index As Integer = 0
            For ir = 0 To ListGrpAll.Items.Count - 1
                If ListGrpAll.Items(ir).Selected = True Then
                    select_index = ir + 1
                    Exit For
                End If
            Next ir
            If select_index > 0 Then
                DataIndex = ListGrpAll.Items(select_index - 1).Tag
                ListGrpAll.Items(select_index - 1).EnsureVisible()
                ' GrpDataString takes the record's BEZ with every "*" removed.
                GrpDataString = Replace(DATA(DataIndex).BEZ, "*", "")
                ListFileLoad_MerkIndex = 0
                Tree_Select()
                Call Menu_Set()
                Call Status_Set()
            End If
        End If
        On Error GoTo 0
    End Sub
#Region "Intern : MenuNavigation"
    ''' <summary>
    ''' Steps forward in the node history. TNodeList holds TnAnz node paths and TNav is the 1-based
    ''' position of the one shown. Example: with TnAnz = 3 and TNav = 2, TNav becomes 3 and
    ''' TNodeList(3) is selected. At TNav = 3 nothing changes.
    ''' </summary>
    Private Sub Intern_Menu_DataNext()
        On Error Resume Next
        Dim ir As Integer
        ' TNavMark stays True only while the history step selects a node, so code reacting to that
        ' selection can tell it apart from a normal click.
        TNavMark = True
        If TNav + 1 <= TnAnz Then
            TNav += 1
            ' The loop only finds the entry at position TNav. Its path, with "*" removed, is
            ' selected in the tree.
            For ir = 1 To TnAnz
                If ir = TNav Then
                    ListFileLoad_MerkIndex = 0
                    Dim NodePath As String = Tree_NoBez(TNodeList(ir), False)
                    NodePath = Replace(NodePath, "*", "")
                    Tree_SelectbyNODE(GetNode(NodePath))
                    Exit For
                End If
            Next ir
        End If
        TNavMark = False
        ' The back and next controls are updated after every step, even when the position did not
        ' change.
        Call Intern_Menu_SymboleNav()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Mirrors Intern_Menu_DataNext one step backward. Position 1 is the lower limit, so TNav never
    ''' drops below 1 here.
    ''' </summary>
    Private Sub Intern_Menu_DataBack()
        On Error Resume Next
        Dim ir As Integer
        TNavMark = True
        If TNav - 1 > 0 Then
            TNav -= 1
            For ir = 1 To TnAnz
                If ir = TNav Then
                    ListFileLoad_MerkIndex = 0
                    Dim NodePath As String = Tree_NoBez(TNodeList(ir), False)
                    NodePath = Replace(NodePath, "*", "")
                    Tree_SelectbyNODE(GetNode(NodePath))
                    Exit For
                End If
            Next ir
        End If
        TNavMark = False
        Call Intern_Menu_SymboleNav()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Back is enabled only above position 1, and next only below TnAnz. Example: TNav = 1 and
    ''' TnAnz = 1 disables both, and TNav = 2 and TnAnz = 3 enables both.
    ''' </summary>
    Private Sub Intern_Menu_SymboleNav()
        If TNav > 1 Then
            SymbolBlatt_GoBack.Enabled = True
            Menu_BackID.Enabled = True
        Else
            SymbolBlatt_GoBack.Enabled = False
            Menu_BackID.Enabled = False
        End If
        If TNav < TnAnz Then
            SymbolBlatt_GoNext.Enabled = True
            Menu_NextID.Enabled = True
        Else
            SymbolBlatt_GoNext.Enabled = False
            Menu_NextID.Enabled = False
        End If
    End Sub
    Private Sub Intern_Menu_DataLast()
        Call Zuletzt_VIEW(ContextZ02.Text)
    End Sub
#End Region
    ''' <summary>
    ''' Opens Form51 only if at least one record outside the trash has a birthday. The tree, and the
    ''' calendar list when enabled, are reloaded only if Form51 reports a change through ANT51.
    ''' </summary>
    Private Sub Intern_GebView()
        On Error Resume Next
        Dim ir As Integer
        Dim acSum As Integer = 0
        For ir = 1 To DataSumme
            If DATA(ir).Geburtstag <> "" And DATA(ir).GRA.StartsWith("Papierkorb\") = False Then
                acSum += 1
            End If
        Next ir
        If acSum > 0 Then
            Me.Cursor = Cursors.WaitCursor
            ANT51 = False
            Form51.ShowDialog()
            ' The form reference is cleared after the modal dialog closes.
            Form51 = Nothing
            If ANT51 = True Then
                Call Tree_Load()
                Call Tree_Select()
                If ASet.f8_CalGeb = True Then Call ListCal_Load(False)
            End If
        Else
            MSG_SHOW(Me, 1, 1, 1, "Keine Einträge mit der Angabe eines Geburtstages gefunden!", "")
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Asks the user to confirm permanent deletion of every record under the "Papierkorb\" prefix,
    ''' with wording that depends on the count. It then removes them, writes the database, and
    ''' either reloads the view or restarts when no records remain.
    ''' </summary>
    Private Sub Intern_Empty()
        On Error Resume Next
        Dim ir, acSum As Integer
        For ir = 1 To DataSumme
            If DATA(ir).GRA.StartsWith("Papierkorb\") = True Then
                acSum += 1
            End If
        Next ir
        ' Only a count of exactly 1 uses the singular text. A count of 0 still goes to the plural
        ' question, and confirming it rewrites an unchanged database.
        If acSum = 1 Then
            If MSG_SHOW(Me, 3, 3, 3, "Es wird ein Datensatz ENDGÜLTIG gelöscht. Möchten Sie den Papierkorb jetzt leeren?", "") = NEIN Then Exit Sub
        Else
            If MSG_SHOW(Me, 3, 3, 3, "Es werden " & acSum.ToString & " Datensätze ENDGÜLTIG gelöscht. Möchten Sie den Papierkorb jetzt leeren?", "") = NEIN Then Exit Sub
        End If
        Call Status_PanelInfo("Papierkorb leeren ...", 0)
        Call Status_SetInfo("Papierkorb leeren ...", "")
        Me.Cursor = Cursors.WaitCursor
        Call Intern_EmptyTrash()
        Call DataBase_Write6400(True)
        ' Clearing the list's Tag and setting GrpEdit come before the reload, so the group list is
        ' rebuilt afterwards.
        ListGrpAll.Tag = ""
        GrpEdit = True
        If DataSumme > 0 Then
            If ASet.f8_CalGeb = True Then Call ListCal_Load(False)
            DataIndex = 1
            Call Tree_Load()
            Call Tree_Select()
            DataSave = True
            Call Menu_Set()
            Call Status_Set()
        Else
            ' With no records left, the network lock is ended and the window closes with Neustart
            ' set instead of showing an empty tree.
            Call NetWork_END_LOCK()
            Neustart = True
            Close()
        End If
        Call Status_PanelInfo_Off(0, False)
        Me.Cursor = Cursors.Default
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Removes trash records from DATA by copying every other record, in order, into a new 1-based
    ''' array that then replaces DATA. Example: with 5 records where 2 and 4 are in the trash, old
    ''' records 1, 3 and 5 become 1, 2 and 3, and DataSumme becomes 3.
    ''' </summary>
    Private Sub Intern_EmptyTrash()
        On Error Resume Next
        Dim ir, acLNK, acSum As Integer
        For ir = 1 To DataSumme
            If DATA(ir).GRA.StartsWith("Papierkorb\") = True Then
                acSum += 1
                ' Counts trash records with an iLNK value above zero, because only then must the
                ' links of the remaining records be checked again.
                If DATA(ir).iLNK > 0 Then acLNK += 1
            End If
        Next ir
        If acSum > 0 Then
            Dim acSaveCount As Integer = 0
            Dim acSaveData() As DDXX
            ' Index 0 of the new array is never filled, which keeps the 1-based layout that DATA
            ' uses.
            ReDim acSaveData(acSaveCount)
            For ir = 1 To DataSumme
                If DATA(ir).GRA.StartsWith("Papierkorb\") = False Then
                    acSaveCount += 1
                    ReDim Preserve acSaveData(acSaveCount)
                    acSaveData(acSaveCount) = DATA(ir)
                End If
            Next ir
            DataSumme = acSaveCount
            ReDim DATA(DataSumme)
            DATA = acSaveData
            acSaveData = Nothing
            If acLNK > 0 Then
                Call Database_CheckLnk()
            End If
            If DataSumme > 0 Then
                DataIndex = 1
            Else
                DataIndex = 0
            End If
            DataSave = True
        End If
        On Error GoTo 0
    End Sub
#Region "Intern : Mappen"
    ''' <summary>
    ''' Adds a child group under the selected tree node after Form22 (mode 1) confirms through
    ''' ANT22. The new name is taken from TreeGRP. The node is added to the tree directly and
    ''' recorded in TreeU, and the tree is not reloaded.
    ''' </summary>
    Private Sub Intern_GRP_New()
        On Error Resume Next
        If TreeView1.SelectedNode Is Nothing = False Then
            Dim newGroup As String = Tree_NoBez(TreeView1.SelectedNode.FullPath, False)
            Form22View = 1
            Form22.ShowDialog()
            Form22 = Nothing
            If ANT22 = True Then
                Call Status_SetInfo("Gruppe erstellen ...", "")
                Me.Cursor = Cursors.WaitCursor
                TreeWorks = True
                With GetNode(newGroup)
                    ' The node tag DataSumme + 10000 is also stored as the TagIndex in TreeU.
                    AddNode(TreeGRP, newGroup & AddBackS(TreeGRP), "Neue Gruppe ...", (DataSumme + 10000), 10, .Nodes)
                End With
                TAnz += 1
                ReDim Preserve TreeU(TAnz)
                TreeU(TAnz).Text = TreeGRP
                TreeU(TAnz).FullPath = newGroup & AddBackS(TreeGRP)
                TreeU(TAnz).SmallPath = newGroup
                TreeU(TAnz).TagIndex = DataSumme + 10000
                ' SortPath gets "A" before normal groups and "B" before trash groups, so sorting
                ' puts all trash groups after the others.
                If TreeU(TAnz).FullPath.StartsWith("Papierkorb\") = True Then
                    TreeU(TAnz).Image = 12
                    TreeU(TAnz).SortPath = "B" & RemBackS(TreeU(TAnz).FullPath)
                Else
                    TreeU(TAnz).Image = 10
                    TreeU(TAnz).SortPath = "A" & RemBackS(TreeU(TAnz).FullPath)
                End If
                TreeU(TAnz).Foto = False
                Dim ir As Integer
                ' Array.Sort with a key array reorders TreeU in the same way as its SortPath
                ' copies, so each entry stays with its own key.
                Dim TreeSort(TAnz) As String
                For ir = 1 To TAnz
                    TreeSort(ir) = TreeU(ir).SortPath
                Next ir
                Array.Sort(TreeSort, TreeU)
                ' The delete, trash, rename and move entries of the context menu are disabled
                ' after a group is created.
                ContextG_GRP_Delete.Enabled = False
                ContextG_GRP_Delete_Trash.Enabled = False
                ContextG_GRP_Rename.Enabled = False
                ContextG_GRP_Move.Enabled = False
                TreeWorks = False
                TreeView1.SelectedNode = GetNode(newGroup & AddBackS(TreeGRP))
                If Form99ON = True Then
                    Form99.Close()
                    Form99 = Nothing
                    Form99.Show()
                End If
                Me.Cursor = Cursors.Default
                DataSave = True
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Renames the selected group to TreeGRP. The new name comes either from an in-place label edit
    ''' or from Form22 in mode 2. Every record and color entry whose path starts with the old group
    ''' path is rewritten, including those in subgroups.
    ''' </summary>
    Private Sub Intern_GRP_Rename(Optional ByVal LabelEditName As String = "")
        Dim xGra As String
        Dim xBez As String
        Dim ir As Integer
        Dim za As Integer
        If TreeGRP <> "" And TreeGRA <> "" Then
            xGra = TreeGRA
            xBez = TreeGRP
            If LabelEditName <> "" Then
                ANT22 = True
                TreeGRP = LabelEditName
            Else
                Form22View = 2
                Form22.ShowDialog()
                Form22 = Nothing
            End If
            If ANT22 = True Then
                If xBez <> TreeGRP Then
                    Call Status_SetInfo("Gruppe umbenennen ...", "")
                    Me.Cursor = Cursors.WaitCursor
                    TreeWorks = True
                    ' Cuts the old name and the one separator after it from the end of the old
                    ' path, then appends the new name. Example: "Privat\Freunde\" with name
                    ' "Freunde" and new name "Kollegen" keeps the first 15 - 7 - 1 = 7 characters
                    ' "Privat\" and gives "Privat\Kollegen\".
                    Dim GraNew As String = xGra.Substring(0, xGra.Length - xBez.Length - 1) & AddBackS(TreeGRP)
                    If tCOL > 0 Then
                        For ir = 1 To tCOL
                            ' The trailing separator in xGra makes the prefix match exact.
                            ' "Privat\Freunde\" does not match a sibling such as
                            ' "Privat\Freunde2\".
                            If tColor(ir).iName.StartsWith(xGra) = True Then
                                tColor(ir).iName = GraNew & tColor(ir).iName.Substring(xGra.Length, tColor(ir).iName.Length - xGra.Length)
                            End If
                        Next ir
                    End If
                    For ir = 1 To DataSumme
                        If DATA(ir).GRA.StartsWith(xGra) = True Then
                            Dim ss1 As String = xGra.Substring(0, xGra.Length - xBez.Length - 1)
                            Dim ss2 As String = ""
                            ' Only records directly in the group get the new GRP name. Records in
                            ' subgroups keep the part after the old path in ss2, so
                            ' "Privat\Freunde\Schule\" becomes "Privat\Kollegen\Schule\".
                            If DATA(ir).GRA = xGra Then
                                DATA(ir).GRP = TreeGRP
                            Else
                                ss2 = DATA(ir).GRA.Substring(xGra.Length, DATA(ir).GRA.Length - xGra.Length)
                            End If
                            DATA(ir).GRA = ss1 & AddBackS(TreeGRP) & AddBackS(ss2)
                            ' Every moved record gets a new change stamp and a symbol recalculated
                            ' from its new path.
                            DATA(ir).DAT = Format(Now, "yyyyMMddHHmmss")
                            DATA(ir).ART = GetDataSymbol(DATA, ir)
                            ' The first matching record becomes the current record.
                            If za = 0 Then
                                DataIndex = ir
                                za = ir
                            End If
                        End If
                    Next ir
                    Call Data_Sort()
                    Call Tree_Load()
                    TreeWorks = False
                    If GraNew <> "" Then
                        TreeView1.SelectedNode = GetNode(GraNew)
                    Else
                        Call Tree_Select()
                    End If
                    DataSave = True
                    Call Menu_Trash()
                    Call Status_Set()
                    If ASet.f8_CalGeb = True Then Call ListCal_Load(False)
                    If Form99ON = True Then
                        Form99.Close()
                        Form99 = Nothing
                        Form99.Show()
                    End If
                    Me.Cursor = Cursors.Default
                End If
                ' ANT22 is reset so a later label edit or dialog starts from a clean answer.
                ANT22 = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves the selected group, with its subgroups, records and color entries, under the target
    ''' path chosen in Form19. A target under the trash prefix is reported as deleting. Choosing the
    ''' same path as the current one changes nothing.
    ''' </summary>
    Private Sub Intern_GRP_Move()
        Dim ir As Integer
        If TreeGRA <> "" And TreeGRP <> "" Then
            Form19View = True
            Form19.ShowDialog()
            Form19 = Nothing
            If Form19Ant = True Then
                If TreeGRA <> Form19GRA Then
                    If Form19GRA.StartsWith("Papierkorb\") = True Then
                        Call Status_SetInfo("Gruppe löschen ...", "")
                    Else
                        Call Status_SetInfo("Gruppe verschieben ...", "")
                    End If
                    Me.Cursor = Cursors.WaitCursor
                    TreeWorks = True
                    ' Example: group "Freunde" at "Privat\Freunde\" moved to target "Archiv\" is
                    ' selected afterwards as "Archiv\Freunde\". A color entry at
                    ' "Privat\Freunde\Schule\" becomes "Archiv\Freunde\Schule\".
                    Dim GraNew As String = Form19GRA & AddBackS(TreeGRP)
                    If tCOL > 0 Then
                        For ir = 1 To tCOL
                            If tColor(ir).iName.StartsWith(TreeGRA) = True Then
                                tColor(ir).iName = GraNew & tColor(ir).iName.Substring(TreeGRA.Length, tColor(ir).iName.Length - TreeGRA.Length)
                            End If
                        Next ir
                    End If
                    For ir = 1 To DataSumme
                        If DATA(ir).GRA.StartsWith(TreeGRA) = True Then
                            ' Record paths are built from Tree_NoBez of the target, the group
                            ' name, and the remainder after the old path, so subgroups keep their
                            ' place below the moved group.
                            DATA(ir).GRA = Tree_NoBez(Form19GRA, False) & AddBackS(TreeGRP) & DATA(ir).GRA.Substring(TreeGRA.Length, DATA(ir).GRA.Length - TreeGRA.Length)
                            DATA(ir).DAT = Format(Now, "yyyyMMddHHmmss")
                            DATA(ir).ART = GetDataSymbol(DATA, ir)
                        End If
                    Next ir
                    Call Data_Sort()
                    Call Tree_Load()
                    TreeWorks = False
                    If GraNew <> "" Then
                        TreeView1.SelectedNode = GetNode(GraNew)
                    Else
                        Call Tree_Select()
                    End If
                    DataSave = True
                    Call Menu_Trash()
                    Call Status_Set()
                    If ASet.f8_CalGeb = True Then Call ListCal_Load(False)
                    If Form99ON = True Then
                        Form99.Close()
                        Form99 = Nothing
                        Form99.Show()
                    End If
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub
#End Region
#End Region
End Class
