' Builds the data tree of Form1 from the DATA records and reacts to selections in it. Tree_Load
' first fills the TreeU array with one entry per distinct group path, then adds every missing
' ancestor group and sorts these entries by SortPath. It then appends one entry per record and
' turns all entries into TreeView nodes, each placed under the node that GetNode returns for its
' SmallPath. The selection routines read a node's Tag and branch on its range: 1 to 9999 is a
' record, 10000 to 19999 a group and 20000 the root, matching the TagIndex values Tree_Load hands
' to AddNode. They share DataIndex, DataWhat and the TreeWorks, TreeNoSelect and TreeDragIsRun
' flags, and the key lookups scan TreeU, so Tree_Load must run before them.
#Region "Imports"

Imports NORMETO.GRUND
#End Region ' Imports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "TREE"

    ''' <summary>
    ''' Rebuilds the whole tree from scratch. Every statement runs under On Error Resume Next, so a
    ''' failing step does not stop the load. Errors are only noticed by the Err.Number check at the
    ''' end, which then empties the data list and shows a message.
    ''' </summary>
    Private Sub Tree_Load()
        On Error Resume Next
        Dim startTime As DateTime = DateTime.Now

        ' With no records the tree is not rebuilt at all, and only the data list is cleared.
        If DataSumme > 0 Then
            TreeLinks = 0
            TreeView1.ShowLines = ASet.f7_chkLines
            TreeView1.ShowPlusMinus = ASet.f7_ChkPlusMinus
            TreeView1.LabelEdit = ASet.f7_RenameNode
            ' BeginUpdate suppresses repainting while the nodes are added. Because execution
            ' resumes after any error, the matching EndUpdate below is still reached.
            TreeView1.BeginUpdate()

            Treekeys.Clear()
            TreeView1.Nodes.Clear()
            TAnz = 0
            ' TreeU is used from index 1: slot 0 exists but is never filled, and TAnz always holds
            ' the last used index.
            ReDim TreeU(TAnz)

            Dim I, X As Integer
            Dim Y As String
            Dim TreeCol As TreeNodeCollection
            Dim max As Integer

            For I = 1 To DataSumme
                ' Only the first record of each group path creates a group entry. Later records
                ' with the same GRA find that entry through the linear scan in Tree_OpenExistNode.
                If Tree_OpenExistNode(DATA(I).GRA) = False Then
                    ' Writes the trimmed group name back into DATA, so the record itself is
                    ' changed, not only the tree entry. This happens only for the record that
                    ' creates the group.
                    DATA(I).GRP = TreePath_RemBackS(DATA(I).GRP)

                    ' Construct Tree new
                    TAnz += 1
                    ReDim Preserve TreeU(TAnz)
                    TreeU(TAnz).FullPath = DATA(I).GRA.Trim
                    TreeU(TAnz).Text = DATA(I).GRP.Trim
                    TreeU(TAnz).Quickinfo = Nothing
                    ' Smallpath
                    Dim SP As String = TreePath_RemBackS(TreeU(TAnz).FullPath)
                    ' SmallPath is the parent path. For FullPath "Kunden\Nord\", TreePath_RemBackS
                    ' gives "Kunden\Nord" and Split yields two segments, of which only "Kunden"
                    ' goes through AddBackS. A single-segment path gets an empty SmallPath.
                    Dim tSP As String() = Split(SP, "\")
                    If tSP.Length - 1 > 0 Then
                        Dim ttSPs As String = ""
                        For J As Integer = 0 To UBound(tSP) - 1
                            ttSPs = ttSPs & AddBackS(tSP(J))
                        Next
                        TreeU(TAnz).SmallPath = ttSPs
                    Else
                        TreeU(TAnz).SmallPath = ""
                    End If

                    ' Group tags start at 10000 so the selection code can tell groups from
                    ' records. The offset here is the DATA index of the record that first named
                    ' the group.
                    TreeU(TAnz).TagIndex = 10000 + I
                    ' Papierkorb groups get image 12 and a "B" sort prefix, while all other groups
                    ' get an "A" prefix. After sorting, every normal group therefore comes before
                    ' the Papierkorb branch.
                    If DATA(I).GRA.StartsWith("Papierkorb\") = True Then
                        TreeU(TAnz).Image = 12
                        TreeU(TAnz).SortPath = "B" & TreePath_RemBackS(TreeU(TAnz).FullPath)
                    Else
                        ' With tCOL at zero, groups use the plain image 10. Otherwise
                        ' Tree_NodeColor picks the image for the collapsed state, passed as second
                        ' argument 0.
                        If tCOL > 0 Then
                            TreeU(TAnz).Image = Tree_NodeColor(DATA(I).GRA, 0)
                        Else
                            TreeU(TAnz).Image = 10
                        End If
                        TreeU(TAnz).SortPath = "A" & TreePath_RemBackS(TreeU(TAnz).FullPath)
                    End If
                    TreeU(TAnz).Foto = False
                End If
                ' MARK is cleared for every record, not only for those that create a group.
                DATA(I).MARK = False
            Next I

            ' The bound is fixed before the loop, so ancestor entries appended inside it are not
            ' walked again. Their own ancestors are prefixes of the same path and are created in
            ' this pass anyway.
            max = TAnz
            For I = 1 To max
                ' The path is split on backslashes, and the inner loop stops one segment before
                ' the end. zs grows one segment at a time through AddBackS. A prefix equal to the
                ' entry's own FullPath is skipped, so only ancestor groups without an entry are
                ' created.
                Dim zp() As String = Split(TreeU(I).FullPath, "\")
                Dim zs As String = ""
                For X = 0 To UBound(zp) - 1
                    zs += AddBackS(zp(X))
                    If zs <> "" And zs <> TreeU(I).FullPath Then
                        If Tree_OpenExistNode(zs) = False Then
                            ' Construct Tree new
                            TAnz += 1
                            ReDim Preserve TreeU(TAnz)
                            TreeU(TAnz).Text = zp(X)
                            TreeU(TAnz).Quickinfo = Nothing
                            TreeU(TAnz).FullPath = zs
                            ' Smallpath
                            Dim SP1 As String = TreePath_RemBackS(TreeU(TAnz).FullPath)
                            Dim tSP1 As String() = Split(SP1, "\")
                            If tSP1.Length - 1 > 0 Then
                                Dim tSP1s As String = ""
                                For J As Integer = 0 To UBound(tSP1) - 1
                                    tSP1s = tSP1s & AddBackS(tSP1(J))
                                Next
                                TreeU(TAnz).SmallPath = tSP1s
                            Else
                                TreeU(TAnz).SmallPath = ""
                            End If

                            TreeU(TAnz).TagIndex = 10000 + I
                            If TreeU(TAnz).FullPath.StartsWith("Papierkorb\") = True Then
                                TreeU(TAnz).Image = 12
                                TreeU(TAnz).SortPath = "B" & TreePath_RemBackS(zs)
                            Else
                                ' Ancestor groups always take their collapsed-state image from
                                ' Tree_NodeColor.
                                TreeU(TAnz).Image = Tree_NodeColor(TreeU(TAnz).FullPath, 0)
                                TreeU(TAnz).SortPath = "A" & TreePath_RemBackS(zs)
                            End If
                            TreeU(TAnz).Foto = False
                        End If
                    End If
                Next
            Next

            ' SortString(0) stays Nothing, and Array.Sort orders a null key before every string.
            ' Slot 0 of TreeU therefore stays at index 0, while entries 1 to TAnz are reordered
            ' together with their keys.
            Dim SortString(TAnz) As String
            For I = 1 To TAnz
                SortString(I) = TreeU(I).SortPath
            Next
            ' Sorting by path puts a parent such as "AKunden" before "AKunden\Nord", because a
            ' shorter prefix sorts first. Each parent node therefore exists before its children
            ' are attached in the AddNode loop below.
            Global.System.Array.Sort(SortString, TreeU)
            ' Sonderbehandlung Quickinfo
            If ASet.f7_chkQuickInfo = True Then
                ' At this point TreeU holds only groups. Each group entry counts the records whose
                ' GRA starts with its FullPath, so records in subgroups are included, and it picks
                ' singular or plural wording. This scans all records once per group.
                For X = 1 To TAnz
                    If TreeU(X).TagIndex > 9999 And TreeU(X).TagIndex < 20000 Then
                        Dim iCount As Integer = 0
                        For I = 1 To DataSumme
                            If DATA(I).GRA.StartsWith(TreeU(X).FullPath) Then
                                iCount += 1
                            End If
                        Next
                        If iCount = 1 Then
                            TreeU(X).Quickinfo = CStr(iCount) & " Datensatz" & vbCrLf & TreeU(X).Text
                        Else
                            TreeU(X).Quickinfo = CStr(iCount) & " Datensätze" & vbCrLf & TreeU(X).Text
                        End If
                    End If
                Next
            End If

            ' Record entries are appended after the sort, in DATA order, so they follow all
            ' groups. Their "C" SortPath is stored but not used for sorting here.
            TagsON = False
            For I = 1 To DataSumme
                If DATA(I).TAGS <> "" Then TagsON = True
                TAnz += 1
                ReDim Preserve TreeU(TAnz)
                TreeU(TAnz).Text = DATA(I).BEZ
                TreeU(TAnz).Quickinfo = Nothing
                ' A record entry uses its DATA index as TagIndex, which the selection code reads
                ' back as DataIndex. Its SmallPath is the record's group path, so each record is
                ' placed under its group node.
                TreeU(TAnz).FullPath = AddBackS(DATA(I).GRA & DATA(I).BEZ)
                TreeU(TAnz).SmallPath = DATA(I).GRA
                TreeU(TAnz).SortPath = "C" & RemBackS(TreeU(TAnz).FullPath)
                TreeU(TAnz).TagIndex = I
                TreeU(TAnz).LnkAnz = DATA(I).iLNK
                ' TreeLinks counts records with at least one link. It was reset to zero at the
                ' start of the load.
                If DATA(I).iLNK > 0 Then TreeLinks += 1
                ' Records in the Papierkorb branch use image 47, and all others use the image
                ' given by their ART value.
                If DATA(I).GRA.StartsWith("Papierkorb\") = True Then
                    TreeU(TAnz).Image = 47
                Else
                    TreeU(TAnz).Image = DATA(I).ART
                End If
                If DATA(I).FotoBytes Is Nothing = False Then
                    TreeU(TAnz).Foto = True
                Else
                    TreeU(TAnz).Foto = False
                End If
            Next I

            ' The tag toolbar is shown only if at least one record has a non-empty TAGS value.
            ToolV_Tags.Visible = TagsON
            TreeCol = TreeView1.Nodes

            ' The root is added first, with tag 20000 and image 9. Its tooltip shows the total
            ' record count.
            AddNode(ROOTDB, "", CStr(DataSumme) & " Datensätze" & vbCrLf & "Datenbank", 20000, 9, TreeCol)
            ' Entries are added in TreeU order: groups sorted parent-first, then records. Each
            ' parent lookup through GetNode therefore targets a node that was added earlier.
            For I = 1 To TAnz
                ' TreeCol as NODES
                Y = AddBackS(TreeU(I).SmallPath)
                TreeCol = GetNode(Y).Nodes
                If TreeCol Is Nothing = False Then
                    AddNode(TreeU(I).Text, TreeU(I).FullPath, TreeU(I).Quickinfo, TreeU(I).TagIndex, TreeU(I).Image, TreeCol)
                End If
            Next I
            TreeView1.EndUpdate()
            If TreeView1.Nodes.Count > 0 Then
                ' GetTree_NodeList receives the root after EndUpdate, so it works on the finished
                ' tree. The root is then expanded if it is still collapsed.
                GetTree_NodeList(TreeView1.Nodes(0))
                If TreeView1.Nodes(0).IsExpanded = False Then TreeView1.Nodes(0).Expand()
            End If
        Else
            Zero_ListData()
        End If
        ' Writes the load time in milliseconds to the debug output, padded into columns.
        Debug.Print(" |Struktur geladen".PadRight(30, " "c) & CStr(CInt(DateTime.Now.Subtract(startTime).TotalMilliseconds)).PadLeft(4, " "c) & " ms")

        ' An error raised anywhere in the load is handled here: the data list is reset, and a
        ' message with the error code is shown.
        If Err.Number > 0 Then
            Zero_ListData()
            MSG_SHOW(Me, 1, 3, 1, "Die Datenbankstruktur konnte nicht geladen werden. Bitte starten Sie Adress Little neu. Errorcode = " & Err.Number, "")
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Selects the node that fits the current state. That is the record at DataIndex when it is in
    ''' range; otherwise the group saved in ASet.f1_DataTree, if it still has an entry; otherwise
    ''' the first record.
    ''' </summary>
    Private Sub Tree_Select()
        On Error Resume Next
        ' TreeWorks is cleared first, so the selection handlers triggered below are not blocked.
        TreeWorks = False
        If DataSumme > 0 Then
            Dim cFail As Boolean = False
            If DataIndex > 0 And DataIndex <= DataSumme Then
                Tree_SelectbyKEY(AddBackS(DATA(DataIndex).GRA) & AddBackS(DATA(DataIndex).BEZ))
                If TreeView1.CanFocus = True Then TreeView1.Focus()
                TreeView1.Select()
            Else
                If ASet.f1_DataTree <> "" Then
                    If Tree_ExistNode(ASet.f1_DataTree) = True Then
                        Tree_SelectbyKEY(AddBackS(ASet.f1_DataTree))
                        If TreeView1.CanFocus = True Then
                            If TreeView1.CanFocus = True Then TreeView1.Focus()
                            TreeView1.Select()
                        End If
                    Else
                        cFail = True
                    End If
                Else
                    cFail = True
                End If
            End If
            ' A run-time error in the lookups above also falls back to the first record. DATA(1)
            ' exists because DataSumme is above zero in this branch.
            If Err.Number > 0 Then cFail = True
            If cFail = True Then
                Tree_SelectbyKEY(AddBackS(DATA(1).GRA) & AddBackS(DATA(1).BEZ))
                If TreeView1.CanFocus = True Then
                    If TreeView1.CanFocus = True Then TreeView1.Focus()
                    TreeView1.Select()
                End If
            End If
        Else
            Zero_ListData()
            Zero_ListFile()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Central handler for a node selection, called from MouseDown and AfterSelect. TreeNoSelect is
    ''' raised while it works, because setting SelectedNode can fire AfterSelect, which calls back
    ''' in. The nested call then does nothing. The flag is lowered at the end, or before the early
    ''' exit for the root.
    ''' </summary>
    Private Sub Tree_SelectbyNODE(EE As TreeNode)
        On Error Resume Next
        If TreeWorks = False And TreeNoSelect = False Then
            If EE Is Nothing = False Then
                TreeNoSelect = True
                TreeView1.SelectedNode = EE
                But_ESC.Visible = False
                But_ESC.Text = "Abbrechen"
                GRPBez01.ForeColor = ASet.f7_Color1
                Status1_Info.Text = ""
                Status1_File.Text = ""
                Status1_FileDate.Text = ""
                Status1_File.Image = Nothing
                GetNode_Info(EE)
                ' The Tag range decides the kind of node: records carry their DATA index, groups
                ' 10000 to 19999, and the root 20000.
                Select Case CInt(EE.Tag)
                    Case 1 To 9999 ' SUBFILE
                        If DataSumme > 0 Then
                            ASet.f1_DataTree = ""
                            DataIndex = CInt(EE.Tag)
                            ' GrpDataString holds the record name with every asterisk removed.
                            GrpDataString = Replace(DATA(DataIndex).BEZ, "*", "")
                            DataWhat = 2
                            If TNavMark = False Then TNav = DATA(DataIndex).TreeNav

                            ' The selected image is set to the record's normal image, so selecting
                            ' a record does not change its icon.
                            If DATA(DataIndex).GRA.StartsWith("Papierkorb\") = True Then
                                If EE.SelectedImageIndex <> 47 Then EE.SelectedImageIndex = 47
                            Else
                                If EE.SelectedImageIndex <> DATA(DataIndex).ART Then EE.SelectedImageIndex = DATA(DataIndex).ART
                            End If

                            ' While a drag is running, only the index and the image are updated.
                            ' The file list, group list and menus are left alone.
                            If TreeDragIsRun = False Then
                                But_ESC.Tag = ""
                                TreeGRP = DATA(DataIndex).GRP
                                TreeGRA = DATA(DataIndex).GRA
                                TreePAR = ""
                                If DataIndex > 0 Then
                                    ListGrpAllID = DATA(DataIndex).PosListGrp
                                    ListFile_Load(DataIndex, False)
                                    Dim X As Integer
                                    Dim iColX As Integer
                                    ' When several rows of the group list are selected, all are
                                    ' cleared, and only the row whose Tag equals the record index
                                    ' is selected again. iColX stores that row plus one, so zero
                                    ' means no row matched.
                                    If ListGrpAll.SelectedItems.Count > 1 Then
                                        Dim iCol As Integer = DataIndex
                                        For X = 0 To ListGrpAll.Items.Count - 1
                                            ListGrpAll.Items(X).Selected = False
                                            ListGrpAll.Items(X).Focused = False
                                            If CInt(ListGrpAll.Items(X).Tag) = iCol Then
                                                iColX = X + 1
                                            End If
                                        Next X
                                        ' Korrektur DataIndex
                                        If iColX > 0 Then ListGrpAll.Items(iColX - 1).Selected = True
                                        ' DataIndex is set back to the saved record index after
                                        ' the list rows were changed.
                                        DataIndex = iCol
                                    End If
                                Else
                                    ListGrpAllID = 0
                                    Zero_ListFile()
                                End If

                                Menu_File()
                            End If
                        Else
                            DataIndex = 0
                            ListGrpAllID = 0
                        End If
                        Menu_GRP.Visible = False
                    Case 10000 To 19999 ' Gruppen
                        ' The unselected image is saved first. If the selected image chosen below
                        ' differs, ImageIndex is set back to this value.
                        Dim ImgIndex As Integer = EE.ImageIndex
                        Dim NodeFullPath As String = Tree_NoBez(EE.FullPath, False)
                        Dim cColIn As Integer
                        ' Papierkorb ?
                        If NodeFullPath.StartsWith("Papierkorb\") = True Then
                            If EE.IsExpanded = True Then
                                If EE.SelectedImageIndex <> 13 Then EE.SelectedImageIndex = 13
                            Else
                                If EE.SelectedImageIndex <> 12 Then EE.SelectedImageIndex = 12
                            End If
                        Else
                            ' No Colors
                            If tCOL = 0 Then
                                If EE.IsExpanded = True Then
                                    If EE.SelectedImageIndex <> 11 Then EE.SelectedImageIndex = 11
                                Else
                                    If EE.SelectedImageIndex <> 10 Then EE.SelectedImageIndex = 10
                                End If
                            Else
                                If EE.IsExpanded = True Then
                                    cColIn = Tree_NodeColor(NodeFullPath, 1)
                                Else
                                    cColIn = Tree_NodeColor(NodeFullPath, 0)
                                End If
                                If EE.SelectedImageIndex <> cColIn Then EE.SelectedImageIndex = cColIn
                            End If
                        End If
                        If ImgIndex <> EE.SelectedImageIndex Then EE.ImageIndex = ImgIndex
                        DataIndex = 0
                        DataWhat = 1
                        ' During a drag, or while GrpRun is set, the group state, the group list
                        ' and the menus are left unchanged.
                        If TreeDragIsRun = False And GrpRun = False Then
                            TreeGRP = EE.Text
                            TreeGRA = Tree_NoBez(EE.FullPath, False)
                            TreePAR = AddBackS(EE.Parent.Text)
                            ' The group path is saved in ASet.f1_DataTree, which Tree_Select uses
                            ' to restore the selection later.
                            ASet.f1_DataTree = TreeGRA
                            ProPanel.Visible = False

                            ' ListGrpAll.Tag holds the group whose rows are loaded. The list is
                            ' reloaded only when GrpEdit is set or the group changed; selecting
                            ' the same group again only reselects a row.
                            If ListGrpAll.Tag Is Nothing Then ListGrpAll.Tag = TreeGRA
                            If GrpEdit = True Then
                                ListGrpAll.Tag = TreeGRA
                                But_ESC.Tag = TreeGRA
                                ListGrpAll_Load(TreeGRA)
                            Else
                                If CStr(ListGrpAll.Tag) <> TreeGRA Then
                                    But_ESC.Tag = TreeGRA
                                    ListGrpAll.Tag = TreeGRA
                                    ListGrpAll_Load(TreeGRA)
                                Else
                                    ListGrpAll_Select()
                                End If
                            End If
                            Menu_Folder()
                            ContextG_GRP_New.Enabled = False
                            Menu_GRP_New.Enabled = False
                            ' A new subgroup may be created only below node level 11 and outside
                            ' the Papierkorb branch.
                            If GetNodeLevel(TreeView1.SelectedNode) < 11 Then
                                If TreeView1.SelectedNode.FullPath.StartsWith(ROOTBEZ & "Papierkorb") = False Then
                                    ContextG_GRP_New.Enabled = True
                                    Menu_GRP_New.Enabled = True
                                End If
                            End If
                            ' A group without child nodes gets its delete, rename, move and colour
                            ' commands disabled.
                            If EE.FirstNode Is Nothing Then
                                Menu_GRP_Delete.Enabled = False
                                Menu_GRP_Rename.Enabled = False
                                Menu_GRP_Move.Enabled = False
                                ContextG_GRP_Delete.Enabled = False
                                ContextG_GRP_Delete_Trash.Enabled = False
                                ContextG_GRP_Rename.Enabled = False
                                ContextG_GRP_Move.Enabled = False
                                ContextG_GRP_Color.Enabled = False
                                ContextG_STA_Color.Enabled = False
                            End If
                        End If
                        If Schreibschutz = False Then Menu_GRP.Visible = True
                    Case 20000 ' ROOT
                        ' Without tree rights the root is not handled. TreeNoSelect is reset here
                        ' because the exit skips the reset at the end.
                        If NoTreeRight = True Then TreeNoSelect = False : Exit Sub
                        If EE.IsExpanded = False Then EE.Expand()
                        If EE.SelectedImageIndex <> 9 Then EE.SelectedImageIndex = 9
                        DataIndex = 0
                        DataWhat = 0

                        ' Selecting the root clears the saved group and shows all data, marked by
                        ' "*" in But_ESC.Tag and in the list loading calls.
                        If TreeDragIsRun = False And GrpRun = False Then
                            ASet.f1_DataTree = ""
                            TreeGRP = ""
                            TreeGRA = ""
                            TreePAR = ""
                            ProPanel.Visible = False
                            If ListGrpAll.Tag Is Nothing Then ListGrpAll.Tag = ""
                            But_ESC.Tag = "*"
                            ' Auf alle Daten
                            ListGrpAll_Text("*", False)
                            If GrpEdit = True Then
                                ListGrpAll_Load("*")
                            Else
                                If CStr(ListGrpAll.Tag) <> "*" Then
                                    ListGrpAll_Load("*")
                                Else
                                    ListGrpAll_Select()
                                End If
                            End If
                            Menu_Root()
                        End If
                        If Schreibschutz = False Then Menu_GRP.Visible = True
                End Select
                Status_Set()
                ProPanel.Visible = False
                TreeNoSelect = False
            End If
        End If

        ' These two lines run on every call, also when the guards skipped the work.
        Ani_InfoNull()
        Me.Cursor = Cursors.Default

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Selects a node by its path key. An empty or "*" key, a lookup that returns Nothing, or any
    ''' run-time error selects the root instead. A key without a TreeU entry leaves the selection
    ''' unchanged, and nothing happens while TreeU is empty.
    ''' </summary>
    Private Sub Tree_SelectbyKEY(ByVal iKey As String)
        On Error Resume Next
        If TAnz > 0 Then
            Dim tKey As String = Tree_NoBez(iKey, False)
            If tKey = "*" Or tKey = "" Then
                If TreeView1.Nodes.Count > 0 Then
                    TreeView1.SelectedNode = TreeView1.Nodes(0)
                    TreeView1.SelectedNode.EnsureVisible()
                    TreeView1.SelectedNode.Expand()
                End If
            Else
                Dim pKey As String = AddBackS(tKey)
                If Tree_ExistNode(pKey) = True Then
                    Dim TreeNodes As TreeNode = GetNode(pKey)
                    If TreeNodes Is Nothing = False Then
                        TreeView1.SelectedNode = TreeNodes
                        TreeView1.SelectedNode.EnsureVisible()
                        TreeView1.SelectedNode.Expand()
                    Else
                        TreeView1.SelectedNode = TreeView1.Nodes(0)
                        TreeView1.SelectedNode.EnsureVisible()
                        TreeView1.SelectedNode.Expand()
                    End If
                End If
            End If
            If Err.Number > 0 Then
                TreeView1.SelectedNode = TreeView1.Nodes(0)
                TreeView1.SelectedNode.EnsureVisible()
                TreeView1.SelectedNode.Expand()
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Linear search of TreeU(1..TAnz) for an entry whose FullPath equals the key after AddBackS. X
    ''' stays 0 when nothing matches, because slot 0 is never searched. The result is True only for
    ''' a match without a run-time error.
    ''' </summary>
    Private Function Tree_OpenExistNode(ByVal nKey As String) As Boolean
        On Error Resume Next
        Tree_OpenExistNode = False
        Dim I, X As Integer
        Dim pKey As String = AddBackS(nKey)
        For I = 1 To TAnz
            If pKey = TreeU(I).FullPath Then
                X = I : Exit For
            End If
        Next I
        If Err.Number = 0 And X > 0 Then
            Tree_OpenExistNode = True
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Uses the same scan as Tree_OpenExistNode, but the key is normalised with Tree_NoBez instead
    ''' of AddBackS. After a full load TreeU also holds record entries, so record keys can match as
    ''' well.
    ''' </summary>
    Private Function Tree_ExistNode(ByVal nKey As String) As Boolean
        On Error Resume Next
        Tree_ExistNode = False
        Dim I, X As Integer
        Dim pKey As String = Tree_NoBez(nKey, False)
        For I = 1 To TAnz
            If pKey = TreeU(I).FullPath Then
                X = I : Exit For
            End If
        Next I
        If Err.Number = 0 And X > 0 Then
            Tree_ExistNode = True
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Removes at most one trailing backslash. "A\B\" becomes "A\B", "A\B\\" loses only the last
    ''' backslash, and an empty string is returned unchanged.
    ''' </summary>
    Private Function TreePath_RemBackS(ByVal mPath As String) As String
        If mPath <> "" Then
            If mPath.Length > 0 Then
                If mPath.EndsWith("\") Then Return mPath.Remove(mPath.Length - 1, 1) Else Return mPath
            Else
                Return mPath
            End If
        Else
            Return mPath
        End If
    End Function


#End Region ' TREE

#Region "TREE CONTEXT"


#End Region ' TREE CONTEXT

#Region "TREE EVENTS"

    ''' <summary>
    ''' Finds the clicked node, sets DataWhat from its Tag range and runs the selection itself, so a
    ''' right click selects the node before the context menu opens. Groups and the root share
    ''' ContextG, and records get XMenu unless ContextNull is set. After an error, TreeDragNode is
    ''' cleared.
    ''' </summary>
    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
        On Error Resume Next
        ' The old ContextMenu is removed, so only the ContextMenuStrip chosen below is attached.
        TreeView1.ContextMenu = Nothing
        TreeDragNode = TreeView1.GetNodeAt(e.X, e.Y)
        If TreeDragNode Is Nothing = False Then
            Select Case CInt(TreeDragNode.Tag)
                Case 1 To 9999 ' SUBFILE
                    DataWhat = 2
                Case 10000 To 19999 ' Gruppen
                    ListFileLoad_MerkIndex = 0
                    DataWhat = 1
                Case 20000 ' ROOT
                    ListFileLoad_MerkIndex = 0
                    DataWhat = 0
                    If TreeView1.Nodes(0).IsExpanded = False Then TreeView1.Nodes(0).Expand()
            End Select
            Tree_SelectbyNODE(TreeDragNode)
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Select Case DataWhat
                    Case 0 ' Auch Root.
                        TreeView1.ContextMenuStrip = ContextG
                        ContextG.Show(TreeView1, e.X, e.Y)
                    Case 1
                        TreeView1.ContextMenuStrip = ContextG
                        ContextG.Show(TreeView1, e.X, e.Y)
                    Case 2
                        If ContextNull = False Then
                            TreeView1.ContextMenuStrip = XMenu
                            XMenu.Show(TreeView1, e.X, e.Y)
                        End If
                End Select
            End If
        End If
        If Err.Number > 0 Then
            TreeDragNode = Nothing
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Runs the selection handler, then switches the panels: groups and the root bring PanelGRP
    ''' forward, while records show Split2. Label text, colour, picture and tooltip are rewritten
    ''' only when the label differs. The whole block is skipped during a drag or while TreeWorks is
    ''' set.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        On Error Resume Next

        If TreeDragIsRun = False And TreeWorks = False Then
            Tree_SelectbyNODE(e.Node)
            Select Case CInt(e.Node.Tag)
                Case 20000 ' ROOT
                    ListFileLoad_MerkIndex = 0
                    DataWhat = 0
                    PanelGRP.BringToFront()
                    PanelALL.SendToBack()
                    PanelGRP.Visible = True
                    If TreeView1.Nodes(0).IsExpanded = False Then TreeView1.Nodes(0).Expand()

                    If PanelBLab.Text <> "Gruppenindex" Then
                        PanelBLab.Text = "Gruppenindex"
                        PanelBLab.BackColor = Color.CadetBlue
                        PanelBPic.Image = My.Resources.panel_green
                        ToolTippN.SetToolTip(PanelBLab, "Gruppenindex einrichten ...")
                        PanelB.Refresh()
                    End If

                Case 10000 To 19999 ' Gruppen
                    ListFileLoad_MerkIndex = 0
                    DataWhat = 1
                    PanelGRP.BringToFront()
                    PanelALL.SendToBack()
                    PanelGRP.Visible = True
                    If PanelBLab.Text <> "Gruppenindex" Then
                        PanelBLab.Text = "Gruppenindex"
                        PanelBLab.BackColor = Color.CadetBlue
                        PanelBPic.Image = My.Resources.panel_green
                        ToolTippN.SetToolTip(PanelBLab, "Gruppenindex einrichten ...")
                        PanelB.Refresh()
                    End If

                Case 1 To 9999 ' SUBFILE
                    DataWhat = 2
                    PanelGRP.Visible = False
                    PanelGRP.SendToBack()
                    PanelALL.SendToBack()
                    Split2.Visible = True
                    Split2.BringToFront()
                    If PanelBLab.Text <> "Datenblatt" Then
                        PanelBLab.Text = "Datenblatt"
                        PanelBLab.BackColor = Color.CornflowerBlue
                        PanelBPic.Image = My.Resources.panel_blue
                        ToolTippN.SetToolTip(PanelBLab, "Datensatz Details anzeigen (F9) ...")
                        PanelB.Refresh()
                    End If
            End Select
        End If
        ' A selection change while GrpRun is set raises GrpBreak.
        If GrpRun = True Then GrpBreak = True
        WorkLabelEdit_Node = False
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Does the same panel switching as AfterSelect, but before the selection changes and without
    ''' touching the label. It neither calls the selection handler nor cancels the selection.
    ''' </summary>
    Private Sub TreeView1_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect
        On Error Resume Next
        If TreeDragIsRun = False And TreeWorks = False Then
            Select Case CInt(e.Node.Tag)
                Case 20000 ' ROOT
                    ListFileLoad_MerkIndex = 0
                    DataWhat = 0
                    PanelGRP.BringToFront()
                    PanelALL.SendToBack()
                    PanelGRP.Visible = True
                    If TreeView1.Nodes(0).IsExpanded = False Then TreeView1.Nodes(0).Expand()
                Case 10000 To 19999 ' Gruppen
                    ListFileLoad_MerkIndex = 0
                    DataWhat = 1
                    PanelGRP.BringToFront()
                    PanelALL.SendToBack()
                    PanelGRP.Visible = True
                Case 1 To 9999 ' SUBFILE
                    DataWhat = 2
                    PanelGRP.Visible = False
                    PanelGRP.SendToBack()
                    PanelALL.SendToBack()
                    Split2.Visible = True
                    Split2.BringToFront()
            End Select
        End If
        WorkLabelEdit_Node = False
        On Error GoTo 0
    End Sub

#End Region

End Class
