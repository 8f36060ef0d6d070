' Handles the tree of groups and records on the form and fills the record detail panel. Each
' node's Tag holds a level code: 20000 for the all-groups node, 10000–19999 for groups, and 1–9999
' for records, where the value is the record's DATA index. The expand and collapse handlers turn
' this code into the shared DataWhat value and pick the node's selected image, and the mouse and
' key handlers then act on DataWhat. AddNode registers every node in Treekeys under ROOTKEY plus a
' key so GetNode can find it again, and the recursive walkers either count groups and records or
' number records in tree order into DATA(...).TreeNav. ListFile_Load rebuilds the whole detail
' panel for one record ID.
Imports NORMETO.GRUND

Partial Public Class Form1

    ''' <summary>
    ''' Recomputes the node's selected image after a collapse. Only group nodes get a new image; the
    ''' all-groups and record levels just update DataWhat. The rules match TreeView1_AfterExpand,
    ''' which reads IsExpanded to choose the expanded or collapsed image of each pair.
    ''' </summary>
    Private Sub TreeView1_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCollapse
        ' Tag is converted implicitly to Integer. Record nodes carry their DATA index, which is
        ' why they fall in 1 To 9999.
        Dim TreeART As Integer = e.Node.Tag
        Dim tNAME As String
        Dim tIMG, tCOLIMG As Integer
        Select Case TreeART
            Case 20000
                ' ** Alle Gruppen -Ebene **
                DataWhat = 0
                ' Expanding again right after the collapse keeps the all-groups node open, and the
                ' first root node is also opened if it is closed.
                Call e.Node.Expand()
                If Not e.Node.SelectedImageIndex = 9 Then e.Node.SelectedImageIndex = 9
                If Not TreeView1.Nodes(0).IsExpanded Then TreeView1.Nodes(0).Expand()
            Case 10000 To 19999
                ' ** Gruppen -Ebene **
                DataWhat = 1
                tIMG = e.Node.ImageIndex
                ' This is the full path with every ROOTBEZ occurrence removed, the same form used
                ' for group names in tColor, so Tree_NodeColor can match it.
                tNAME = Replace(AddBackS(e.Node.FullPath), ROOTBEZ, "")
                ' Groups under "Papierkorb\" use the fixed pair 13 (expanded) / 12 (collapsed) and
                ' ignore colors.
                If tNAME.StartsWith("Papierkorb\") Then
                    If e.Node.IsExpanded Then
                        If Not e.Node.SelectedImageIndex = 13 Then e.Node.SelectedImageIndex = 13
                    Else
                        If Not e.Node.SelectedImageIndex = 12 Then e.Node.SelectedImageIndex = 12
                    End If
                Else
                    ' With no color entries (tCOL = 0), other groups use the default pair 11/10.
                    ' Otherwise Tree_NodeColor looks up the group's image and falls back to the
                    ' same 10/11.
                    If tCOL = 0 Then
                        If e.Node.IsExpanded Then
                            If Not e.Node.SelectedImageIndex = 11 Then e.Node.SelectedImageIndex = 11
                        Else
                            If Not e.Node.SelectedImageIndex = 10 Then e.Node.SelectedImageIndex = 10
                        End If
                    Else
                        If e.Node.IsExpanded Then
                            tCOLIMG = Tree_NodeColor(tNAME, 1)
                        Else
                            tCOLIMG = Tree_NodeColor(tNAME, 0)
                        End If
                        If Not tCOLIMG = e.Node.SelectedImageIndex Then e.Node.SelectedImageIndex = tCOLIMG
                    End If
                End If
                If Not tIMG = e.Node.SelectedImageIndex Then e.Node.ImageIndex = tIMG
            Case 1 To 9999
                ' ** Datensätze - Ebene **
                DataWhat = 2
        End Select
    End Sub
    ''' <summary>
    ''' Runs before the collapse. It sets DataWhat for the level and, for groups, parks the selected
    ''' image at 0 until TreeView1_AfterCollapse assigns the final one.
    ''' </summary>
    Private Sub TreeView1_BeforeCollapse(sender As Object, e As TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse
        Dim TreeART As Integer = e.Node.Tag
        Select Case TreeART
            Case 20000
                ' ** Alle Gruppen -Ebene **
                DataWhat = 0
                Call e.Node.Expand()
                If Not e.Node.SelectedImageIndex = 9 Then e.Node.SelectedImageIndex = 9
                If Not TreeView1.Nodes(0).IsExpanded Then TreeView1.Nodes(0).Expand()
            Case 10000 To 19999
                ' ** Gruppen -Ebene **
                DataWhat = 1
                e.Node.SelectedImageIndex = 0
            Case 1 To 9999
                ' ** Datensätze - Ebene **
                DataWhat = 2
        End Select
    End Sub
    ''' <summary>
    ''' Mirrors TreeView1_AfterCollapse for expansion. The all-groups node only gets image 9, and
    ''' group nodes get the expanded image of their pair because IsExpanded is now True.
    ''' </summary>
    Private Sub TreeView1_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterExpand
        Dim TreeART As Integer = e.Node.Tag
        Dim tNAME As String
        Dim tIMG, tCOLIMG As Integer
        Select Case TreeART
            Case 20000
                ' ** Alle Gruppen -Ebene **
                DataWhat = 0
                If Not e.Node.SelectedImageIndex = 9 Then e.Node.SelectedImageIndex = 9
            Case 10000 To 19999
                ' ** Gruppen -Ebene **
                DataWhat = 1
                tIMG = e.Node.ImageIndex
                tNAME = Replace(AddBackS(e.Node.FullPath), ROOTBEZ, "")
                If tNAME.StartsWith("Papierkorb\") Then
                    If e.Node.IsExpanded Then
                        If Not e.Node.SelectedImageIndex = 13 Then e.Node.SelectedImageIndex = 13
                    Else
                        If Not e.Node.SelectedImageIndex = 12 Then e.Node.SelectedImageIndex = 12
                    End If
                Else
                    If tCOL = 0 Then
                        If e.Node.IsExpanded Then
                            If Not e.Node.SelectedImageIndex = 11 Then e.Node.SelectedImageIndex = 11
                        Else
                            If Not e.Node.SelectedImageIndex = 10 Then e.Node.SelectedImageIndex = 10
                        End If
                    Else
                        If e.Node.IsExpanded Then
                            tCOLIMG = Tree_NodeColor(tNAME, 1)
                        Else
                            tCOLIMG = Tree_NodeColor(tNAME, 0)
                        End If
                        If Not tCOLIMG = e.Node.SelectedImageIndex Then e.Node.SelectedImageIndex = tCOLIMG
                    End If
                End If
                If Not tIMG = e.Node.SelectedImageIndex Then e.Node.ImageIndex = tIMG
            Case 1 To 9999
                ' ** Datensätze - Ebene **
                DataWhat = 2
        End Select
    End Sub
    ''' <summary>
    ''' Sets DataWhat before the node opens and parks a group's selected image at 0.
    ''' TreeView1_AfterExpand replaces it once the node is open.
    ''' </summary>
    Private Sub TreeView1_BeforeExpand(sender As Object, e As TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        Dim TreeART As Integer = e.Node.Tag
        Select Case TreeART
            Case 20000
                ' ** Alle Gruppen -Ebene **
                DataWhat = 0
                If Not e.Node.SelectedImageIndex = 9 Then e.Node.SelectedImageIndex = 9
            Case 10000 To 19999
                ' ** Gruppen -Ebene **
                DataWhat = 1
                e.Node.SelectedImageIndex = 0
            Case 1 To 9999
                ' ** Datensätze - Ebene **
                DataWhat = 2
        End Select
    End Sub

    ''' <summary>
    ''' Any double-click on the control, not only one on a node, opens the first root node if the
    ''' tree has nodes.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(sender As Object, e As EventArgs) Handles TreeView1.DoubleClick
        If TreeView1.Nodes.Count > 0 Then
            TreeView1.Nodes(0).Expand()
        End If
    End Sub
    ''' <summary>
    ''' Acts on DataWhat as last set by the expand and collapse handlers, not on the clicked node's
    ''' Tag. Nothing happens while TreeWorks or TreeNoSelect is set, and a double-click at group
    ''' level (DataWhat 1) does nothing here.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        If TreeWorks = False And TreeNoSelect = False Then
            ' Resets the clipboard mode; ListFile_Load sets it to 1 again when a record is shown.
            WhatCopyToClipBoard = 0
            Select Case DataWhat
                Case 0
                    ' ** Alle Gruppen -Ebene **
                    If Not TreeView1.Nodes(0).IsExpanded Then
                        TreeView1.Nodes(0).Expand()
                    End If
                Case 2
                    ' ** Dateien -Ebene **
                    If Schreibschutz = False Then
                        ' A record is only opened for editing when Schreibschutz is False. DataTag
                        ' "Name" reaches Intern_Edit through shared state.
                        DataTag = "Name"
                        Intern_Edit("")
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Keyboard handling is skipped while TreeWorks is set and when there are no records (DataSumme
    ''' 0). Up and Down are swallowed while TreeNoSelect is set, so the selection cannot move.
    ''' Return edits a record (DataWhat 2, not write-protected) or toggles the selected group
    ''' (DataWhat 1).
    ''' </summary>
    Private Sub TreeView1_KeyDown(sender As Object, e As KeyEventArgs) Handles TreeView1.KeyDown
        If TreeWorks = True Then
            ' ** nur reagieren wenn kein Neuaufbau **
        Else
            If DataSumme = 0 Then
                '   ** nur reagieren wenn Datensätze vorhanden **
                Exit Sub
            End If
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down
                    If TreeNoSelect Then
                        e.Handled = True
                    End If
                Case Keys.Apps

                Case Keys.Return
                    ' KeyStop keeps a repeated Return from entering this block while the first one
                    ' is still being handled. It is cleared at the end here and again in
                    ' TreeView1_KeyUp.
                    If Not KeyStop Then
                        KeyStop = True
                        If e.KeyCode = Keys.Return Then
                            ' ** Datensatz Bearbeitung starten **
                            If DataWhat = 2 And Schreibschutz = False Then
                                Intern_Edit("")
                            End If
                            ' ** Gruppenfunktionen starten **
                            If DataWhat = 1 Then
                                If Not TreeView1.SelectedNode Is Nothing Then
                                    If TreeView1.SelectedNode.IsExpanded Then
                                        TreeView1.SelectedNode.Collapse()
                                    Else
                                        TreeView1.SelectedNode.Expand()
                                    End If
                                End If
                            End If
                        End If
                        KeyStop = False
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Releasing any key clears all three flags, so a TreeWorks or TreeNoSelect state set elsewhere
    ''' ends at the next key release.
    ''' </summary>
    Private Sub TreeView1_KeyUp(sender As Object, e As KeyEventArgs) Handles TreeView1.KeyUp
        KeyStop = False
        TreeWorks = False
        TreeNoSelect = False
    End Sub
    ''' <summary>
    ''' Creates a child in Nodes with the same image for both states and returns it. xIndex becomes
    ''' the Tag, so it must follow the level ranges the handlers test. Name gets the first six
    ''' characters of a new GUID, not xKey. The tooltip is set only when iQuick is not Nothing and
    ''' the quick-info setting is on.
    ''' </summary>
    Private Function AddNode(ByVal xTitle As String, ByVal xKey As String, ByVal iQuick As String, ByVal xIndex As Integer, ByVal ImageIndex As Integer, ByVal Nodes As TreeNodeCollection) As TreeNode
        Dim results As TreeNode = Nodes.Add(xTitle)
        With results
            .Tag = xIndex
            .Name = System.Guid.NewGuid.ToString.Substring(0, 6)   ' 22,02,20
            .ImageIndex = ImageIndex
            .SelectedImageIndex = ImageIndex
            .Text = xTitle
            If Not iQuick Is Nothing And ASet.f7_chkQuickInfo Then
                .ToolTipText = iQuick
            Else
                .ToolTipText = Nothing
            End If
        End With
        ' Lookups go through ROOTKEY & xKey, so GetNode must be called with the same xKey.
        Treekeys.Add(ROOTKEY & xKey, results)
        AddNode = results
    End Function
    ''' <summary>
    ''' Returns the node registered by AddNode for ckey. The ROOTKEY prefix is added here, so
    ''' callers pass the bare key.
    ''' </summary>
    Private Function GetNode(ByVal ckey As String) As TreeNode
        GetNode = CType(Treekeys(ROOTKEY & ckey), TreeNode)
    End Function
    ''' <summary>
    ''' Counts the node itself plus every ancestor, so a top-level node gives 1 and its child gives
    ''' 2. Node must not be Nothing on entry.
    ''' </summary>
    Private Function GetNodeLevel(ByVal Node As TreeNode) As Integer
        Dim NodeCount As Integer = Nothing
        Do
            NodeCount += 1
            Node = Node.Parent
        Loop Until Node Is Nothing
        GetNodeLevel = NodeCount
    End Function
    ''' <summary>
    ''' Returns the image index for a group name. By default this is 10 for ArtC 0 (collapsed) or 11
    ''' for ArtC 1 (expanded); a matching entry in tColor(1 To tCOL) overrides it. Example: if
    ''' tColor(2) matches with Image 20 and ImageCountFolder is 8, ArtC 0 gives 20 and ArtC 1 gives
    ''' 28. An ArtC other than 0 or 1 returns 0.
    ''' </summary>
    Private Function Tree_NodeColor(ByVal TreeGRC As String, ByVal ArtC As Integer) As Integer
        Dim xy As Integer = Nothing
        On Error Resume Next
        Dim results As Integer
        Select Case ArtC
            Case 0
                results = 10
            Case 1
                results = 11
        End Select
        If tCOL > 0 Then
            Dim x As Integer
            ' The first match wins, and index 0 of tColor is never checked.
            For x = 1 To tCOL
                If TreeGRC = tColor(x).iName Then
                    xy = x
                    Exit For
                End If
            Next
            If xy > 0 Then
                Select Case ArtC
                    Case 0
                        results = tColor(xy).Image
                    Case 1
                        results = tColor(xy).Image + ImageCountFolder
                End Select
            End If
        End If
        On Error GoTo 0
        Tree_NodeColor = results
    End Function
    ''' <summary>
    ''' Drops color entries whose group no longer exists in TreeU(1 To TAnz), comparing each iName
    ''' with Tree_NoBez of the group path. Survivors are copied into tVergleich from index 1 in
    ''' their original order, and index 0 stays default. Nothing happens when either count is 0.
    ''' </summary>
    Private Sub Tree_NodeColor_Check()
        ' ** Aktuelle Gruppen abgleichen, und evtl. nicht mehr vorhandene löschen **
        On Error Resume Next
        ' ** 1. Namen aus Tabelle TreeU abgleichen **
        If tCOL > 0 And TAnz > 0 Then
            Dim qS As Integer = 0
            Dim tZ, tz2, tVZ As Integer
            ' ** Setzen **
            ReDim tVergleich(0 To qS)
            For tZ = 1 To tCOL
                tz2 = 0
                For tVZ = 1 To TAnz
                    If Tree_NoBez(TreeU(tVZ).FullPath) = tColor(tZ).iName Then
                        tz2 = tVZ
                        Exit For
                    End If
                Next
                If tz2 > 0 Then
                    qS = qS + 1
                    ReDim Preserve tVergleich(0 To qS)
                    tVergleich(qS) = tColor(tZ)
                End If
            Next
            ' If no entry matches, tColor is emptied and tCOL becomes 0. DataSave is set whenever at
            ' least one entry survives, even if none was removed. Example: tCOL 3 with two groups
            ' still present gives tCOL 2.
            If qS > 0 Then
                tCOL = qS
                ReDim tColor(0 To tCOL)
                ' After this assignment, tColor refers to the tVergleich array. The ReDim of
                ' tVergleich below allocates a new array, so tColor keeps the surviving entries.
                tColor = tVergleich
                DataSave = True
            Else
                tCOL = 0
                ReDim tColor(0)
                DataSave = True
            End If
            qS = 0
            ReDim tVergleich(0)
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Collapses the whole tree, switches the detail area back to the group panel and selects the
    ''' top group: TreeU(1) when XUSER is set, otherwise TreeU(0). On Error Resume Next lets a
    ''' failed lookup or selection continue on to the cursor reset.
    ''' </summary>
    Private Sub Tree_NodeClose()
        ' ** Alle Nodes schließen **
        Dim iNode As TreeNode = Nothing
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        ' BeginUpdate/EndUpdate keep the control from repainting for every collapsed node.
        TreeView1.BeginUpdate()
        TreeView1.CollapseAll()
        TreeView1.EndUpdate()
        DataWhat = 0
        PanelGRP.BringToFront()
        PanelALL.SendToBack()
        PanelGRP.Visible = True
        If XUSER Then
            iNode = GetNode(TreeU(1).FullPath)
        Else
            iNode = GetNode(TreeU(0).FullPath)
        End If
        Call Tree_SelectbyNODE(iNode)
        iNode.Expand()
        Cursor = Cursors.Default
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Expands every node, then selects and reveals the node that was selected before. With no
    ''' selection, nothing is expanded.
    ''' </summary>
    Private Sub Tree_NodeOpen()
        ' ** Alle Nodes öffnen **
        Dim iNode As TreeNode = Nothing
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        If TreeView1.SelectedNode Is Nothing Then
        Else
            iNode = TreeView1.SelectedNode
            TreeView1.BeginUpdate()
            TreeView1.ExpandAll()
            TreeView1.EndUpdate()
            Call Tree_SelectbyNODE(iNode)
            iNode.Expand()
            ' ExpandAll can scroll the view, so EnsureVisible brings the kept node back into
            ' sight.
            iNode.EnsureVisible()
        End If
        Cursor = Cursors.Default
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Collapses the entire tree, not only the selected branch, and then reselects the node that
    ''' was selected. Nothing happens without a selection.
    ''' </summary>
    Private Sub Tree_NodeGRP_Close()
        ' ** Alle Nodes schließen **
        Dim iNode As TreeNode = Nothing
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        If TreeView1.SelectedNode Is Nothing Then
            ' Nix
        Else
            iNode = TreeView1.SelectedNode
            TreeView1.BeginUpdate()
            TreeView1.CollapseAll()
            TreeView1.EndUpdate()
            Call Tree_SelectbyNODE(iNode)
        End If
        Cursor = Cursors.Default
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Expands only the selected node's subtree and leaves the rest of the tree as it is.
    ''' </summary>
    Private Sub Tree_NodeGRP_Open()
        ' ** Alle Nodes öffnen **
        Dim iNode As TreeNode = Nothing
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        If TreeView1.SelectedNode Is Nothing Then
            ' Nix
        Else
            iNode = TreeView1.SelectedNode
            TreeView1.BeginUpdate()
            iNode.ExpandAll()
            TreeView1.EndUpdate()
            Call Tree_SelectbyNODE(iNode)
            iNode.Expand()
            iNode.EnsureVisible()
        End If
        Cursor = Cursors.Default
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Resets the shared counters TreeLEV, TreeFOL and TreeFIL and fills them by walking iNode's
    ''' descendants. iNode itself is not counted.
    ''' </summary>
    Private Sub GetNode_Info(ByVal iNode As TreeNode)
        Dim TmpLEV As Integer = Nothing
        TreeLEV = 0
        TreeFOL = 0
        TreeFIL = 0
        Call GetNode_Info_Recursive(iNode, TreeLEV, TreeFOL, TreeFIL, TmpLEV)
    End Sub
    ''' <summary>
    ''' Depth-first walk that adds every group child (Tag above 9999) to eFolderZZ and every other
    ''' child to eFileZZ. eFolderLEV rises at most once per node, and only when the node's level is
    ''' deeper than eTmpLevel, which then moves to that level; so each nesting depth that holds
    ''' groups is counted once. Example: a start node at level 1 with group G holding group H gives
    ''' eFolderLEV 2 and eFolderZZ 2.
    ''' </summary>
    Private Sub GetNode_Info_Recursive(ByVal nNode As TreeNode, ByRef eFolderLEV As Integer, ByRef eFolderZZ As Integer, ByRef eFileZZ As Integer, ByRef eTmpLevel As Integer)
        Dim xNode As TreeNode
        Dim xon As Boolean = False
        Dim hLev As Integer = 0
        ' This is computed once per call because GetNodeLevel walks up to the root.
        hLev = GetNodeLevel(nNode)
        ' - rekursiver Code:
        For Each xNode In nNode.Nodes
            If CInt(xNode.Tag) > 9999 Then
                eFolderZZ += 1
                If Not xon And eTmpLevel < hLev Then
                    xon = True
                    eFolderLEV += 1
                    eTmpLevel = hLev
                End If
            Else
                eFileZZ += 1
            End If
            ' - und der rekursive Aufruf:
            Call GetNode_Info_Recursive(xNode, eFolderLEV, eFolderZZ, eFileZZ, eTmpLevel)
        Next xNode
    End Sub
    ''' <summary>
    ''' Numbers the records under iNode in depth-first order. TNodeList(1 To TnAnz) gets their full
    ''' paths, and each DATA entry, indexed by the node's Tag, stores its position in TreeNav. Index
    ''' 0 stays unused, and the first record found gets TreeNav 1.
    ''' </summary>
    Private Sub GetTree_NodeList(ByVal iNode As TreeNode)
        ' ** Datensätze der Reihe nach auflisten und Position im Datensatz merken **
        TnAnz = 0
        ReDim TNodeList(0 To TnAnz)
        Call GetTree_NodeList_Recursive(iNode)
    End Sub
    Private Sub GetTree_NodeList_Recursive(ByVal nNode As TreeNode)
        Dim xNode As TreeNode
        ' - rekursiver Code:
        For Each xNode In nNode.Nodes
            ' Group nodes are not listed, but their children are still walked by the recursive
            ' call below.
            If CInt(xNode.Tag) > 9999 Then
                ' Gruppe
            Else
                ' Datensatz
                TnAnz += 1
                ReDim Preserve TNodeList(0 To TnAnz)
                TNodeList(TnAnz) = xNode.FullPath
                DATA(CInt(xNode.Tag)).TreeNav = TnAnz
            End If
            ' - und der rekursive Aufruf:
            Call GetTree_NodeList_Recursive(xNode)
        Next xNode
    End Sub
    ''' <summary>
    ''' Fills the detail panel for record ID, and does nothing when NoTreeRight is set. The panel is
    ''' rebuilt only when ID differs from the last loaded one or NoMerk is True, which is the
    ''' default. The view is cleared first, and only an ID in 1 To DataSumme is filled in. Errors
    ''' from there on are caught and reported once near the end.
    ''' </summary>
    Private Sub ListFile_Load(ByVal ID As Integer, Optional ByVal NoMerk As Boolean = True)
        Dim xFotoOK As Boolean
        Dim AFoto As Boolean
        If NoTreeRight Then
            Exit Sub
        Else
            Dim T1 As Date = Date.Now
            ' ** Eingabeunterbrechung durch F9-ListBL_DoubleClick-PictureB über schnelle Mausbewegung 20,08,10 **
            Foto_AniESC = True      ' ** 21,01,23                                                  ** 
            If ListFileLoad_MerkIndex <> ID Or NoMerk Then
                If Not PanelBLab.Text = "Datenblatt" Then
                    PanelBLab.Text = "Datenblatt"
                    PanelBLab.BackColor = Color.CornflowerBlue
                    PanelBPic.Image = My.Resources.panel_blue
                    ToolTippN.SetToolTip(PanelBLab, "Datensatz Details anzeigen (F9) ...")
                    PanelB.Refresh()
                End If
                ' From here on, errors do not stop the method; Err.Number is checked after loading
                ' to show a single message.
                On Error Resume Next
                ListFileLoad_MerkIndex = ID      ' ** 08,05,20 **
                FotoYear.Visible = False
                PictureSTA.Visible = False
                PicBem.Visible = ASet.f7_chkSymReg2
                SymbolBlatt_IsFav.Visible = False
                SymbolGrpPrint.Visible = False
                SymbolBlatt_GrpLeg.Visible = False     ' ** 07,05,20 ** 
                Split2.Visible = False
                NoFastMouse = True    ' ** 22,02,20 **
                FotoBig.Visible = False
                FotoBox.Visible = False
                FotoBig.Image = Nothing
                FotoBox.Image = Nothing
                TextAdress.Text = ""
                InfoBox.Rtf = Nothing
                PicL.Visible = False
                ListFile.Items.Clear()
                ' Other IDs leave the cleared panel. ID 0 also triggers the message below, while
                ' negative or too-high IDs do so only if an error occurred.
                If ID <= DataSumme And ID > 0 Then
                    DATA(ID).VER = True    ' ** 01,09,23 **
                    BMenu.Enabled = True
                    PanelGRP.Visible = False
                    PanelGRP.SendToBack()
                    PanelALL.Visible = True
                    FotoBox.Enabled = True
                    FotoYear.Visible = False
                    MarkBem.Visible = False
                    GSP.Visible = False
                    FotoBox.Image = Nothing
                    InfoBox.Rtf = Nothing
                    InfoBox.Text = ""
                    SymbolBlatt_GoData.Visible = False
                    SymbolBlatt_SepT8.Visible = True
                    SymbolBlatt_File.Text = DATA(ID).BEZ
                    SymbolBlatt_File.ToolTipText = "Datensatz " & ANF & DATA(ID).BEZ & ANF & " bearbeiten ..."
                    SymbolBlatt_File.Image = DataImages.Images(DATA(ID).ART)
                    SymbolBlatt_File.Visible = True
                    SymbolBlatt.Refresh()
                    ' Maps the record's status name to its color; unknown or empty names use
                    ' STA_Neutral.
                    Select Case DATA(ID).STA
                        Case "Rot"
                            PictureSTA.BackColor = STA_Red
                        Case "Gelb"
                            PictureSTA.BackColor = STA_Yellow
                        Case "Grün"
                            PictureSTA.BackColor = STA_Green
                        Case "Blau"
                            PictureSTA.BackColor = STA_Blau
                        Case "Violett"
                            PictureSTA.BackColor = STA_Violett
                        Case "Eisblau"
                            PictureSTA.BackColor = STA_Eisblau
                        Case "Orange"
                            PictureSTA.BackColor = STA_Orange
                        Case "Beige"
                            PictureSTA.BackColor = STA_Beige
                        Case Else
                            PictureSTA.BackColor = STA_Neutral
                    End Select
                    If ASet.f7_chkStatus = True Then
                        PictureSTA.Visible = True
                    Else
                        PictureSTA.Visible = False
                    End If
                    ' Stacks the layout under the address box: the separator sits one of its own
                    ' heights below TextAdress, and the list sits two heights below the separator.
                    ' Example: TextAdress at 10 with height 40 and a separator height of 2 puts
                    ' the separator at 52 and the list at 56.
                    PictureOben.Top = TextAdress.Top + TextAdress.Height + PictureOben.Height
                    PictureOben.Width = PanelALL.Width
                    Split2.Panel1MinSize = PictureOben.Top
                    ListFile.Top = PictureOben.Top + PictureOben.Height * 2
                    ListFile.Height = PanelALL.Height - ListFile.Top - PictureOben.Height
                    ListFile.Width = PanelALL.Width - ListFile.Left - PicL.Width
                    ' The animation setting is saved here and restored after the photo block, so
                    ' switching it off below only affects this load.
                    AFoto = ASet.f7_ChkFotoAni
                    If DATA(ID).FotoBytes Is Nothing Then
                        ' ** kein Foto **
                    Else
                        ' ** Foto **
                        If Not isFullStart And ASet.f7_CalView Then
                            ASet.f7_ChkFotoAni = False
                        End If
                        ' xFotoOK stays False when there is no photo or loading fails, and the
                        ' block below then lays out the panel without a photo.
                        xFotoOK = Foto_Load(ID, DATA(ID).Geburtstag)
                        If xFotoOK Then
                            Foto_SetView(ID)
                            ' With animation on, the fade path formats the layout first and then
                            ' animates; otherwise the layout is only formatted.
                            If ASet.f7_ChkFotoAni Then
                                Call ListFile_Resize_GS(ID, True)    ' ** 18,02,23 **   RGB-Fade und Formatieren
                                Call Foto_Ani_RGB(ID)
                            Else
                                Call ListFile_Resize_GS(ID, False)    ' ** 18,02,23 **   Nur Formatieren
                            End If
                        End If
                    End If
                    If Not xFotoOK Then
                        ' ** Labels wieder normal **
                        FotoBox.Visible = False
                        FotoBox.Left = PanelALL.Width
                        FotoYear.Visible = False
                        PictureSTA.Left = PanelALL.Width - PictureSTA.Width
                        PictureSTA.Top = TextAdress.Top
                        PictureSTA.Height = TextAdress.Height
                        Call ListFile_Resize_GS(ID, False)
                    End If
                    PictureSTA.Visible = ASet.f7_chkStatus    ' ** 27,03,20 **
                    ASet.f7_ChkFotoAni = AFoto
                    Call Fav_SetBlatt(ID)
                    ' BeginUpdate holds repainting while all sections are added.
                    ListFile.BeginUpdate()
                    ListFile.Items.Clear()
                    Call ListFile_Load_Safe(ID)
                    Dim xR As Integer
                    ' Sections are loaded in RKarte order. "Anschrift" is always loaded, and the
                    ' others only when their iCheck is set. Each of the three extra sections
                    ' matches either its fixed name or its DataRegName value and is loaded only
                    ' when the matching f7_chkZ setting is False.
                    For xR = 1 To iREG
                        Select Case RKarte(xR).iName
                            Case "Anschrift"
                                ' ** auf jeden Fall, weil anzeigen, als Hauptbuch **
                                Call ListFile_Load_Adress(ID)
                            Case "Links"
                                If RKarte(xR).iCheck Then
                                    '  ** noch kein Link, dafür im Grid **
                                    Call ListFile_Load_Link(ID)
                                    ' *** es gibt keine Links als ListFile-Parameter, da 2012-Version ***
                                End If
                            Case "Privat"
                                If RKarte(xR).iCheck Then
                                    Call ListFile_Load_Privat(ID)
                                End If
                            Case "Geschäftlich"
                                If RKarte(xR).iCheck Then
                                    Call ListFile_Load_Office(ID)
                                End If
                            Case "Bank"
                                If RKarte(xR).iCheck Then
                                    Call ListFile_Load_Bank(ID)
                                End If
                            Case "Sonstiges"
                                If RKarte(xR).iCheck Then
                                    Call ListFile_Load_Other(ID)
                                End If
                            Case "Zusatz-A", DataRegNameA
                                If Not ASet.f7_chkZA And RKarte(xR).iCheck Then
                                    Call ListFile_Load_ZusatzA(ID)
                                End If
                            Case "Zusatz-B", DataRegNameB
                                If Not ASet.f7_chkZB And RKarte(xR).iCheck Then
                                    Call ListFile_Load_ZusatzB(ID)
                                End If
                            Case "Zusatz-C", DataRegNameC
                                If Not ASet.f7_chkZC And RKarte(xR).iCheck Then
                                    Call ListFile_Load_ZusatzC(ID)
                                End If
                        End Select
                    Next  ' ** 18,02,23 **
                    ' Columns are sized to their content only when rows exist.
                    If ListFile.Items.Count > 0 Then
                        ListFile.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                        ListFile.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                        ListFile.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)    ' ** 28,10,20 **
                    End If
                    ListFile.EndUpdate()
                    If ListFile.Visible = False Then
                        ListFile.Visible = True
                    End If
                    ' Adds the entry at DataIndex to the recent list; Zuletzt_SET further down
                    ' refreshes it.
                    Call Zuletzt_ADD(DATA(DataIndex).BEZ, DATA(DataIndex).ART)
                    ' Switches clipboard copying to the address; TreeView1_NodeMouseDoubleClick
                    ' sets this back to 0.
                    WhatCopyToClipBoard = 1
                    BMenu_Copy.ToolTipText = "Anschrift in die Zwischenablage kopieren ..."
                    Mark.Left = TextAdress.Left - Mark.Width - 5
                    Mark.Top = FotoBox.Top
                    Mark.Height = TextAdress.Height
                    Mark.Visible = True
                    MarkBem.Visible = False
                    BMenu_Copy.Enabled = True
                    BMenu_CopyFormat.Enabled = True    ' ** 09,03,20 **
                    SymbolBlatt_CopyAll.Enabled = True
                    SymbolBlatt_Print.Enabled = True
                    Menu_CopyZ.Enabled = True
                    Call Zuletzt_SET()
                    ' The shortcut buttons only appear with more than 10 records, and KurzOrt also
                    ' needs a non-empty Wohnort. Their Tags get ID either way, so their handlers
                    ' know the record.
                    If DataSumme > 10 Then
                        If Not DATA(ID).Wohnort = "" Then
                            KurzOrt.Text = DATA(ID).Wohnort
                            KurzOrt.Visible = True
                        Else
                            KurzOrt.Visible = False
                        End If
                        KurzNew.Visible = True
                        KurzAll.Visible = True
                    Else
                        KurzOrt.Visible = False
                        KurzNew.Visible = False
                        KurzAll.Visible = False
                    End If
                    KurzOrt.Tag = ID
                    KurzNew.Tag = ID
                    Mark.Left = TextAdress.Left - Mark.Width - 5
                    Mark.Top = TextAdress.Top
                    Mark.Height = TextAdress.Height
                    Mark.Visible = True
                    Mark.Refresh()
                    Call ListFile_Load_Bem(ID, ASet.f7_chkBem)
                    Split2.Visible = True
                    MenuDatensatz.Visible = True
                    If Not DATA(ID).Geschlecht = "" Then
                        GSP.Visible = ASet.f7_chkGS
                    Else
                        GSP.Visible = False
                    End If
                    ContextNull = False
                    If ASet.f7_ChkMark Then
                        ' ** Gruppen Lesezeichen **
                        Call ListGrpAll_RefreshImage()    ' ** 22,03,23 **
                    End If
                End If
                NoFastMouse = False
                If Split2.Visible Then Split2.BringToFront()
                ' Err.Number reflects any error since On Error Resume Next above. DataIndex is
                ' pulled back to 1 when it is out of range before the message is shown.
                If Err.Number > 0 Or ID = 0 Then
                    If DataIndex < 1 Or DataIndex > DataSumme Then
                        DataIndex = 1
                    End If
                    MSG_SHOW(Me, 1, 3, 1, "Der angeforderte Datensatz konnte nicht korrekt geladen werden!", "")
                End If
                ' Runs even when the record was not loaded, keeping PicL as a strip 4 pixels right
                ' of the list and as tall as it.
                ListFile.Width = PanelALL.Width - ListFile.Left - PicL.Width - 4
                PicL.Top = ListFile.Top
                PicL.Left = ListFile.Left + ListFile.Width + 4
                PicL.Height = ListFile.Height
                PicL.Visible = True
                On Error GoTo 0
            End If
            ' Debug.Print output only appears in debug builds; it reports the load time in
            ' milliseconds.
            Debug.Print(" |Datensatz geladen".PadRight(30, " ") & CStr(CInt(Date.Now.Subtract(T1).TotalMilliseconds)).PadLeft(4, " ") & " ms")
        End If
        ' Runs on every call except when NoTreeRight ends the method early, including calls that
        ' skip the reload.
        If Not Spender Then Zufall_DonateZZZ()   ' ** 09,05,23 **
    End Sub
End Class
